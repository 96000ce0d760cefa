' Shows a list of compile errors as stacked row controls and lets the user drag the whole control
' by its move strip. fill places row i at i times the row height. The mouse handlers shift the
' control by the pointer's offset from where it was pressed. The delete button raises delete with
' this control so the host can remove it.
Imports SelbeNorOperatorManager
Public Class CompilingErrorUC

    Public Event delete(ByVal uc As Control)

    Private Sub CompilingErrorUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
    Public Sub fill(ByVal errors As ArrayList)
        Dim i As Integer = 0
        For Each er As SelbeNorErrorCompiling In errors
            Dim errorRow As New CompilingErrorRowUC(er)
            errorRow.Top = i * errorRow.Height
            panErrors.Controls.Add(errorRow)
            i = i + 1
        Next
    End Sub
#Region "Moving Control"
    ''' <summary>
    ''' State shared by the three mouse handlers: whether a drag is in progress and the press
    ''' position inside panMove.
    ''' </summary>
    Dim moving As Boolean
    Dim mouseX As Integer
    Dim mouseY As Integer

    Private Sub panMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseDown
        moving = True
        mouseX = e.Location.X
        mouseY = e.Location.Y
    End Sub
    Private Sub panMove_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseMove
        If moving Then
            ' Keeps the grab point under the pointer, e.g. Top 20, pressed at y 5, pointer now at
            ' y 2 gives 17. Each axis is applied only if non-negative, so the control stops at the
            ' parent's left and top edges.
            Dim y As Integer = MyBase.Top + e.Location.Y - mouseY
            Dim x As Integer = MyBase.Left + e.Location.X - mouseX
            If (x >= 0) Then
                MyBase.Left = x
            End If
            If y >= 0 Then
                MyBase.Top = y
            End If


        End If

    End Sub
    Private Sub panMove_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseUp
        moving = False
    End Sub

#End Region


    Private Sub panMove_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panMove.Paint

    End Sub

    Private Sub cmdDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        RaiseEvent delete(Me)
    End Sub
End Class
