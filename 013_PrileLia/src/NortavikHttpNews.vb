' The load Sub also takes a DateTime, and getNews returns a DataTable by key.
Imports System.Data

Public Interface NortavikHttpNews

    Sub getNewsData(ByVal ticker As String, ByVal dat As DateTime, ByVal key As String)
    Function getNews(ByVal key As String) As DataTable

End Interface
