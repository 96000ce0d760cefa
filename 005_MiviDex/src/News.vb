''' <summary>
''' Dialog that shows one news item, set through setNews, and closes when the delete button is
''' clicked.
''' </summary>
Public Class News

    Private Sub labNews_Click(ByVal sender As Object, ByVal e As EventArgs) Handles labNews.Click

    End Sub

    Public Sub setNews(ByVal text As String)
        labNews.Text = text

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Me.Close()
    End Sub
End Class
