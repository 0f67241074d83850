''' <summary>
''' Stamps the current time on every load, postbacks included; on a button click it also stamps a
''' refresh time and binds the integers 0 through 9 to the grid.
''' </summary>
Public Class Test2
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        lblLoaded.Text = Now.ToString
    End Sub

    Protected Sub btnRefreshUpdatePanel_Click(sender As Object, e As System.EventArgs) Handles btnRefreshUpdatePanel.Click
        lblRefreshed.Text = Now.ToString

        Dim lValues() As Integer
        Dim lItems As ArrayList

        lItems = New ArrayList

        ' The upper bound 10 makes eleven slots, but the loop fills and adds only indexes 0 to 9.
        ReDim lValues(10)

        For i As Integer = 0 To 9
            lValues(i) = i
            lItems.Add(lValues(i))
        Next
        ' The grid gets ten rows.
        GridView1.DataSource = lItems
        GridView1.DataBind()
    End Sub
End Class
