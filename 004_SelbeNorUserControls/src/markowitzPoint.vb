''' <summary>
''' Floating, draggable box that describes one clicked frontier point: its mean, its deviation and
''' the per-ticker weights parsed from the row's texto field. Its close button raises close with the
''' label the box was built for, so the owner can tell which point to drop. Dragging panMove moves
''' the box by the mouse's offset from where it was grabbed.
''' </summary>
Public Class markowitzPoint
    Public Event close(ByVal obj As markowitzPoint, ByVal reference As Label)
    Private referencia As Label
    Public Sub New(ByVal name As String, ByVal tickers As ArrayList, ByVal dr As DataRow, ByVal _top As Integer, ByVal _left As Integer, ByVal referenceLabel As Label)
        InitializeComponent()
        referencia = referenceLabel
        panMove.Text = name
        Me.Top = _top
        Me.Left = _left
        ' The clicked point's text holds the frontier row: weights ("60;40;"), deviation, mean.
        Dim str() As String = Split(dr("texto"), vbCrLf)
        labMedia.Text = Format(CDbl(str(2)), "0.00")
        labDesvio.Text = Format(CDbl(str(1)), "0.00")
        ' Weights pair with tickers by position, and the empty entry after a trailing semicolon is
        ' skipped, so "60;40;" gives two labels at tops 0 and 20.
        Dim arr() As String = str(0).Split(";")
        Dim x As Integer
        For x = 0 To arr.Length - 1
            If Not arr(x) = String.Empty Then
                Dim lab As New Label
                lab.AutoSize = True
                lab.Text = tickers(x) & " = " & arr(x)
                lab.Top = x * 20
                panPonderadores.Controls.Add(lab)
            End If
        Next
    End Sub

    Private Sub markowitzPoint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdCerrar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCerrar.Click
        RaiseEvent close(Me, referencia)
    End Sub
    Private isMoving As Boolean
    Private xPos, yPos As Integer

    Private Sub panMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseDown
        Me.isMoving = True
        Me.xPos = e.Location.X
        Me.yPos = e.Location.Y
    End Sub

    Private Sub panMove_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseMove
        If Me.isMoving = True Then
            ' If the box was grabbed at (10, 5) and the mouse is now at (15, 5), the box shifts 5
            ' to the right; an axis that would go negative is left unchanged.
            Dim ypos2 As Integer = Me.Top + e.Location.Y - Me.yPos
            Dim xpos2 As Integer = Me.Left + e.Location.X - Me.xPos
            If xpos2 >= 0 Then Me.Left = xpos2
            If ypos2 >= 0 Then Me.Top = ypos2
        End If
    End Sub

    Private Sub panMove_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseUp
        Me.isMoving = False
    End Sub
End Class
