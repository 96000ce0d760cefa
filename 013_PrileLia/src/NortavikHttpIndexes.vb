' Unlike the other interfaces, a single call takes the ticker and returns the DataTable.
Imports System.Data

Public Interface NortavikHttpIndexes
    Function getIndexesData(ByVal ticker As String, ByVal key As String) As DataTable

End Interface
