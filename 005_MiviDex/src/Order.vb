''' <summary>
''' The buy / sell dialog of a tile: 004's order form, titled with the tile's ticker and last price.
''' </summary>
Public Class Order
    Inherits SelbeNorUserControls.tradingOrder

    Public Sub configureOrder(item As SelbeNorUserControls.panelStocksItemUC)
        Text = item.ticker & " " & item.lastPrice
    End Sub
End Class
