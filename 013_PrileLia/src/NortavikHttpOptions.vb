' getOptions returns a DataSet, not a DataTable, and takes a bid/ask filter flag.
Imports System.Data

Public Interface NortavikHttpOptions
    Sub getDataOptions(ByVal ticker As String, ByVal key As String)
    Function getOptions(ByVal filterBidAsk As Boolean, ByVal key As String) As DataSet


End Interface
