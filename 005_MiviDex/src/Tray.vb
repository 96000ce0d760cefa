''' <summary>
''' The news list: Monitor adds a line to flowPanel for each alert and the count to labCount.
''' </summary>
Public Class Tray
    Inherits Form
    Friend flowPanel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
    Friend labCount As New Label With {.Dock = DockStyle.Top}

    Public Sub New()
        Text = "Noticias"
        Controls.Add(flowPanel)
        Controls.Add(labCount)
    End Sub
End Class
