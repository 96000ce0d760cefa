''' <summary>
''' Shows a tickerTreeUC in a topmost form, stores the ticker it reports in the public field, then
''' closes.
''' </summary>
Public Class tickerTreeForm

    ''' <summary>
    ''' Stays Nothing if the form closes without a selection.
    ''' </summary>
    Public ticker As String

    Public Sub New()

        Me.tree = New tickerTreeUC
        Me.InitializeComponent()

    End Sub

    Protected WithEvents tree As tickerTreeUC

    Private Sub tickerTreeForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Me.TopMost = True
        Me.Controls.Add(tree)

    End Sub

    Private Sub tree_selectedTicker(aticker As String) Handles tree.selectedTicker

        Me.ticker = aticker
        Me.Close()

    End Sub
End Class
