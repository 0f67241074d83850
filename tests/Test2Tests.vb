Public Class Test2Tests
    Const DateTime = "\d+\W\d+\W\d+ \d+:\d\d:\d\d"
    Shared ReadOnly Client As New HttpClient With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}

    ' Waits for the servers to start; the first request compiles the page.
    Shared Function GetPage() As String
        For i = 1 To 60
            Try
                Dim response = Client.GetAsync("Test2.aspx").Result
                If response.IsSuccessStatusCode Then Return response.Content.ReadAsStringAsync().Result
            Catch ex As AggregateException
            End Try
            Threading.Thread.Sleep(1000)
        Next
        Return Client.GetStringAsync("Test2.aspx").Result
    End Function

    <Fact>
    Sub OpeningThePageShowsTheLoadTime()
        Dim page = GetPage()
        Assert.Matches("<span id=""lblLoaded"">" & DateTime, page)
        Assert.Contains("<span id=""lblRefreshed""></span>", page)
    End Sub
End Class
