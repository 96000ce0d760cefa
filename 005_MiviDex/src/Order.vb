''' <summary>
''' The buy / sell dialog of a tile: 004's order form, titled with the tile's ticker and last price,
''' which its simple order starts from.
''' </summary>
Public Class Order
    Inherits SelbeNorUserControls.tradingOrder

    Private item As SelbeNorUserControls.panelStocksItemUC

    Public Sub configureOrder(item As SelbeNorUserControls.panelStocksItemUC)
        Text = item.ticker & " " & item.lastPrice
        Me.item = item
    End Sub

    ''' <summary>
    ''' Runs after tradingOrder's Load, which adds the simple order page.
    ''' </summary>
    Private Sub Order_Load(sender As Object, e As EventArgs) Handles Me.Load
        CType(Controls.Find("pageSimple", True)(0).Controls(0), SelbeNorUserControls.simpleOrderUC).configure(item.ticker, item.lastPrice)
    End Sub
End Class
