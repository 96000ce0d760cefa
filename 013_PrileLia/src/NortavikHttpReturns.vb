' getHistoricReturns receives the start and end dates as six separate integers, plus a periodicity
' string and a ticker. getReturns yields a DataTable by key.
Imports System.Data

Public Interface NortavikHttpReturns
    Sub getHistoricReturns(ByVal startDay As Integer, ByVal startmonth As Integer, ByVal startyear As Integer, ByVal endday As Integer, ByVal endMonth As Integer, ByVal endYear As Integer, ByVal periodicity As String, ByVal ticker As String, ByVal key As String)


    Function getReturns(ByVal key As String) As DataTable

End Interface
