''' <summary>
''' Checks the page at the fixed local address: a plain GET shows a load time and an empty refresh
''' label, and an async postback returns only UpdatePanel1 with a refresh time and grid cells 0 to
''' 9. Both tests call GetPage, which polls until the server answers.
''' </summary>
Public Class Test2Tests
    Const DateTime = "\d+\W\d+\W\d+ \d+:\d\d:\d\d"
    Shared ReadOnly Client As New HttpClient With {.BaseAddress = New Uri("http://127.0.0.1:8080/")}

    ' Waits for the servers to start; the first request compiles the page.
    Shared Function GetPage() As String
        ' Tries up to 60 times, a second apart; connection errors arrive as AggregateException
        ' from Result and are ignored.
        For i = 1 To 60
            Try
                Dim response = Client.GetAsync("Test2.aspx").Result
                If response.IsSuccessStatusCode Then Return response.Content.ReadAsStringAsync().Result
            Catch ex As AggregateException
            End Try
            Threading.Thread.Sleep(1000)
        Next
        ' A final attempt outside the loop lets any failure throw and fail the test.
        Return Client.GetStringAsync("Test2.aspx").Result
    End Function

    <Fact>
    Sub OpeningThePageShowsTheLoadTime()
        Dim page = GetPage()
        Assert.Matches("<span id=""lblLoaded"">" & DateTime, page)
        Assert.Contains("<span id=""lblRefreshed""></span>", page)
    End Sub

    <Fact>
    Sub RefreshRedrawsOnlyThePanelWithTimeAndGrid()
        ' The ScriptManager1 value names the panel and trigger button; with __ASYNCPOST and the
        ' header below, the server returns a delta, not a page.
        Dim fields As New Dictionary(Of String, String) From {
            {"ScriptManager1", "UpdatePanel1|btnRefreshUpdatePanel"}, {"__ASYNCPOST", "true"}, {"btnRefreshUpdatePanel", "Refresh UpdatePanel"}}
        ' Copies hidden __ fields from a fresh page so the postback is accepted.
        For Each field As Match In Regex.Matches(GetPage(), "name=""(__\w+)"" id=""\w+"" value=""([^""]*)")
            fields(field.Groups(1).Value) = field.Groups(2).Value
        Next
        Dim request As New HttpRequestMessage(HttpMethod.Post, "Test2.aspx") With {.Content = New FormUrlEncodedContent(fields)}
        request.Headers.Add("X-MicrosoftAjax", "Delta=true")
        Dim delta = Client.SendAsync(request).Result.Content.ReadAsStringAsync().Result
        ' A delta begins with a length, then type and id, then the panel markup.
        Assert.Matches("^\d+\|updatePanel\|UpdatePanel1\|\s*<span id=""lblRefreshed"">" & DateTime, delta)
        Assert.Equal("0123456789", String.Concat(Regex.Matches(delta, "<td>(\d+)</td>").Select(Function(cell) cell.Groups(1).Value)))
        ' Since lblLoaded is outside the panel, its absence shows only the panel was redrawn.
        Assert.DoesNotContain("lblLoaded", delta)
    End Sub
End Class
