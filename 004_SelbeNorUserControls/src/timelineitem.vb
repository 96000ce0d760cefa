''' <summary>
''' A plain data holder with public fields and no behaviour.
''' </summary>
Public Class timeLineItem

    Public title As String
    Public id As Integer
    Public note As String
    Public source As String
    Public link As String
    Public dat As String

End Class
