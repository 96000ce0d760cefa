' Loads by FutureType rather than by ticker string, and the contracts come back as a DataTable.
Imports System.Data

Public Interface NortavikHttpFutures
    Sub getFuturesData(ByVal subyacente As FutureType, ByVal key As String)

    Function getContracts(ByVal key As String) As DataTable


End Interface
