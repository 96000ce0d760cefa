Public Class matrixItemUC
    Public Sub New(ByVal value As Object, ByVal title As Boolean)
        InitializeComponent()
        ' Plain values become label text; a control (a chart cell) is added as a child at the
        ' top-left.
        If Not TypeOf value Is Control Then
            labValue.Text = value
        Else
            labValue.Visible = False
            value.Top = 0
            value.Left = 0
            Me.Controls.Add(value)
        End If
        If title Then
            Me.BackColor = System.Drawing.Color.FromArgb(0, 121, 158)
        End If
    End Sub

    Private Sub matrixItemUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
End Class
