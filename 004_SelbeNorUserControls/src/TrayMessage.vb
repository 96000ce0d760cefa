Public Class TrayMessage
    Private Sub TrayMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Dim url As String
    Sub setText(ByVal text As String, ByVal url As String)
        Me.url = url
        Me.labNoticia.Text = text
    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim ancho As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim alto As Integer = Screen.PrimaryScreen.Bounds.Height
        ' Works only because StartPosition is Manual; a borderless 217x132 form on a 1920x1080
        ' screen lands at Left 1693, Top 910.
        Me.Left = ancho - Me.Width - 10
        Me.Top = alto - Me.Height - 38

    End Sub
End Class
