''' <summary>
''' The simple-order page of tradingOrder: an empty page (no caller reads anything from it).
''' </summary>
Public Class simpleOrderUC
    Inherits UserControl
End Class
