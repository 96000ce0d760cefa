Imports DortaRio

Public Class variableDefinidaUC
    ''' <summary>
    ''' varDef must not be Nothing; nombre is copied to the label only here.
    ''' </summary>
    Public Sub New(ByVal varDef As variableDefinida)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.labVariable.Text = varDef.nombre
    End Sub
    Public Sub fill()

    End Sub
    Private Sub variableDefinidaUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
