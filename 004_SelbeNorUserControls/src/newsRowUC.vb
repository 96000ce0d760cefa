''' <summary>
''' Shows one news item as a row that expands to 276 pixels to display either the page text fetched
''' from txtUrl or an embedded browser, and collapses back to 20 pixels. The caller sets the public
''' fields, which cmdGuardar stores together with the fetched text and HTML.
''' </summary>
Public Class newsRowUC
    Public ticker As String
    Public dat As String
    Public source As String
    Public realTitle As String

    Private Sub cmdAbrir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click
        Me.Size = New Size(Me.Width, 276)
        Dim html As String = String.Empty
        ' After the call, html holds whatever the utility left in it, and that value goes to
        ' txtHtml.
        Me.txtTexto.Text = PrileLia.nortavikHttpDataUtils.getWebText(Me.txtUrl.Text, html)
        Me.txtHtml.Text = html
        Me.txtTexto.Visible = True
        Me.web.Visible = False
    End Sub

    Private Sub newsRowUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdOcultar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOcultar.Click
        ' The text boxes are not cleared, so the fetched content is still there on the next
        ' expand.
        Me.Size = New Size(Me.Width, 20)
    End Sub

    Private Sub cmdGuardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGuardar.Click
        ' If the text was never fetched, whatever the text boxes already hold is saved.
        RenveDex.tickerDAL.saveNews(ticker, realTitle, source, dat, Me.txtTexto.Text, Me.txtHtml.Text)
    End Sub

    Private Sub cmdAbrirWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAbrirWeb.Click
        Me.Size = New Size(Me.Width, 276)
        Me.web.Visible = True
        Me.txtTexto.Visible = False
        ' The Uri constructor throws on a malformed or relative URL.
        Me.web.Url = New Uri(Me.txtUrl.Text)
    End Sub
End Class
