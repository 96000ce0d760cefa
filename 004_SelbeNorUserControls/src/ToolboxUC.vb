''' <summary>
''' Lays out the toolboxItemUC controls held in buttons as a grid of colsPerRow columns inside
''' panItems, and lets the user drag the whole toolbox by its panMove strip. Callers fill buttons
''' and then call fill, which has positionate place each item and then sizes the toolbox from the
''' last item. MOVER, xoff and yoff carry one drag from mouse press to release.
''' </summary>
Public Class ToolboxUC

    Public colsPerRow As Integer = 2
    Public buttons As New ArrayList

    Public Sub New(Optional ByVal title As String = "")

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        labTitle.Text = title

    End Sub

    Private Sub ToolboxUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub fill()
        Dim it As toolboxItemUC = Nothing
        Dim cont As Integer = 0

        For Each it In buttons
            Me.positionate(it, cont)
            cont += 1
            Me.panItems.Controls.Add(it)
        Next
        ' Size assumes every item matches the last one: with panMove 20 high, four items 30 high
        ' and two columns, height is 20 + 5 * 15 + 10 = 105.
        Me.Height = panMove.Height + (cont + 1) * (it.Height / Me.colsPerRow) + 10
        Me.Width = (it.Width) * Me.colsPerRow + 5

        Me.panItems.Width = Me.Width
        Me.panMove.Width = Me.Width

    End Sub

    Public Sub positionate(ByRef itemUC As toolboxItemUC, ByVal _cont As Integer)
        Dim itemX As Byte = 0
        Dim itemY As Byte = 0

        ' Index 5 with two columns gives row 2, column 1; both are Bytes, so rows and columns must
        ' stay within 0 to 255.
        itemY = Math.Floor(_cont / Me.colsPerRow)
        itemX = (_cont Mod Me.colsPerRow)

        itemUC.fill()

        itemUC.Top = itemY * (itemUC.Height + 1)
        itemUC.Left = itemX * (itemUC.Width + 1)
    End Sub

    Dim MOVER As Boolean
    Dim xoff As Integer
    Dim yoff As Integer

    Private Sub panMove_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseDown
        MOVER = True
        xoff = e.Location.X
        yoff = e.Location.Y
    End Sub

    Private Sub panMove_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseMove
        If MOVER = True Then
            Dim ytemp As Integer = Me.Top + e.Location.Y - yoff
            Dim xtemp As Integer = Me.Left + e.Location.X - xoff
            ' Each axis moves only while it stays at or above zero, so the toolbox cannot be
            ' dragged past its parent's top or left edge.
            If xtemp >= 0 Then
                Me.Left = xtemp
            End If
            If ytemp >= 0 Then
                Me.Top = ytemp
            End If
        End If
    End Sub

    Private Sub panMove_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panMove.MouseUp
        MOVER = False
    End Sub

    Private Sub panItems_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panItems.Paint

    End Sub

    Private Sub panMove_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panMove.Paint

    End Sub

    ''' <summary>
    ''' Symbols for the currency and gold buttons; any other id falls through and returns Nothing.
    ''' </summary>
    Public Shared Function getFxPairByToolboxId(ByVal id As buttonToolbox) As String

        Select Case id
            Case buttonToolbox.fxEurUsd
                Return "EURUSD"
            Case buttonToolbox.fxUsdJpy
                Return "USDJPY"
            Case buttonToolbox.fxUsdChf
                Return "USDCHF"
            Case buttonToolbox.fxGbpUsd
                Return "GBPUSD"
            Case buttonToolbox.fxXauUsd
                Return "XAUUSD"
            Case buttonToolbox.fxAudUsd
                Return "AUDUSD"
        End Select

    End Function

End Class
