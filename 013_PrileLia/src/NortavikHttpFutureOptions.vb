' Pairs a load Sub taking a ticker and a key with a DataTable getter that takes only the key.
Imports System.Data

Public Interface NortavikHttpFutureOptions

    Sub getDataFutureOptions(ByVal ticker As String, ByVal key As String)

    Function getFutureOptions(ByVal key As String) As DataTable

End Interface
