''' <summary>
''' Shows a feedback window that stays above other windows once loaded; the delete button hides it
''' and then disposes it, so it cannot be shown again.
''' </summary>
Public Class feedbackUC
    ''' <summary>
    ''' EL NOMBRE DE LA APLICACION
    ''' </summary>
    Public application As String
    Private Sub feedbackUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.TopMost = True
    End Sub
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Me.Hide()
        Me.Dispose()
    End Sub

End Class
