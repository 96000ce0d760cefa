' Pairs a load Sub with a DataTable getter for each of seven market categories, from stocks
' through futures. None of them takes a ticker, only a key. getOptions here takes just a key,
' unlike NortavikHttpOptions.getOptions, which also takes a filter flag and returns a DataSet.
Imports System.Data

Public Interface NortavikHttpEPortal
    Sub getDataStocks(ByVal key As String)

    Function getStocks(ByVal key As String) As DataTable

    Sub getDataCurrencies(ByVal key As String)

    Function getCurrencies(ByVal key As String) As DataTable

    Sub getDataBonds(ByVal key As String)

    Function getBonds(ByVal key As String) As DataTable

    Sub getDataOptions(ByVal key As String)

    Function getOptions(ByVal key As String) As DataTable

    Sub getDataIndexes(ByVal key As String)

    Function getIndexes(ByVal key As String) As DataTable

    Sub getDataRates(ByVal key As String)

    Function getRates(ByVal key As String) As DataTable


    Sub getDataFutures(ByVal key As String)

    Function getFutures(ByVal key As String) As DataTable


End Interface
