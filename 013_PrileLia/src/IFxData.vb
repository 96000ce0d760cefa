''' <summary>
''' Declares a foreign exchange load Sub that takes a pair and a key. Six getters follow; each takes
''' only the key and returns a String.
''' </summary>
Public Interface IFxData


    Sub getFXData(ByVal pair As String, ByVal key As String)

    Function getFXBid(ByVal key As String) As String

    Function getFXAsk(ByVal key As String) As String

    Function getFXPrice(ByVal key As String) As String

    Function getFXDate(ByVal key As String) As String

    Function getFXDayRange(ByVal key As String) As String

    Function getFXChange(ByVal key As String) As String

End Interface
