' Shows one support message as a row of labels, either filled from a data row or switched into
' entry mode with a text box.
Imports System.Windows.Forms

Public Class SupportGridRowUC

    Private Sub SupportGridRowUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub fill(ByVal data As DataRow)
        labNombre.Text = data.Item("name")
        labFecha.Text = data.Item("timestamp")
        labMensaje.Text = data.Item("response")
    End Sub

    Public Sub enableResponse(ByVal name As String)
        labMensaje.Visible = False
        txtMensaje.Visible = True
        labNombre.Text = name
        ' The date is built as day/month/year without zero padding, so day 5 of month 3 gives 5/3/
        ' followed by the year.
        labFecha.Text = Date.Now.Day & "/" & Date.Now.Month & "/" & Date.Now.Year

    End Sub

End Class
