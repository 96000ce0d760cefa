Imports Nortavik.SelbeNorUtils.Dao
Imports Nortavik.SelbeNorUtils
Public Class IndexDAL
    ''' <summary>Column names of the indices table.</summary>
    Public Const colTicker As String = "ticker"
    Public Const colNombre As String = "description"
    ''' <summary>
    ''' Deletes any existing row for the ticker before inserting, so repeated calls replace the
    ''' description rather than adding duplicates. The INSERT gives no column list and so depends on
    ''' the table's column order being ticker and then description.
    ''' </summary>
    Public Shared Sub insertIndex(ByVal ticker As String, ByVal description As String)
        Dim sql As String
        sql = "DELETE FROM indices WHERE ticker = '" + ticker + "';"
        NortavikDataFunctions.ejecucion(sql)

        sql = "INSERT INTO indices VALUES ('" & ticker & "','" & description.Replace("'", "''") & "');"
        NortavikDataFunctions.ejecucion(sql)
    End Sub

    ''' <summary>
    ''' Replaces the whole component list of an index: all of its existing rows are deleted first,
    ''' then one row is inserted for each row of dt, taken from its "Ticker" column. An empty dt
    ''' leaves the index with no components.
    ''' </summary>
    Public Shared Sub insertIndexComponents(ByVal ticker As String, dt As DataTable)
        Dim sql = "DELETE FROM componentesIndice WHERE tickerIndice = '" + ticker + "';"
        NortavikDataFunctions.ejecucion(sql)

        For yr = 0 To dt.Rows.Count - 1
            Dim onerow As DataRow = dt.Rows(yr)
            sql = "INSERT INTO componentesIndice VALUES ('" & ticker & "','" & onerow("Ticker") & "');"
            NortavikDataFunctions.ejecucion(sql)
        Next
    End Sub
    Public Shared Function getIndexes() As Data.DataTable
        Dim sql As String = "select * from indices;"
        getIndexes = NortavikDataFunctions.consulta(sql).Tables(0)
    End Function
    Public Shared Function getIndexByIndexId(ByVal ticker As String) As Data.DataTable
        ' The filter is on the ticker column, so indexes are identified by ticker.
        Dim sql As String = "select * from indices where ticker = '" & ticker & "';"
        getIndexByIndexId = NortavikDataFunctions.consulta(sql).Tables(0)

    End Function

    Public Shared Function getComponentsByIndex(ByVal indexId As String) As Data.DataTable
        Dim sql As String = "select * from componentesIndice where tickerIndice = '" & indexId & "';"
        getComponentsByIndex = NortavikDataFunctions.consulta(sql).Tables(0)
    End Function
    ''' <summary>
    ''' select * from ticker where SIMBOLO in(select tickerSimb from componentesIndice where tickerIndice = '" & indexId & "');
    ''' </summary>
    ''' <param name="indexId"></param>
    Public Shared Function getSectorsByIndexId(ByVal indexId As String) As Data.DataTable
        ' Returns rows of the ticker table whose SIMBOLO appears in the tickerSimb column of this
        ' index's component rows.
        Dim sql As String = "select * from ticker where SIMBOLO in(select tickerSimb from componentesIndice where tickerIndice = '" & indexId & "');"
        getSectorsByIndexId = NortavikDataFunctions.consulta(sql).Tables(0)
    End Function

    Public Shared Function getIndexesWithoutReturns() As Data.DataTable
        ' Returns component rows whose TickerIndice has no matching ticker in the indices table.
        Dim sql As String = "select * from componentesIndice where TickerIndice not in (select ticker from indices);"
        getIndexesWithoutReturns = NortavikDataFunctions.consulta(sql).Tables(0)
    End Function

    Public Shared Function hasTickerReturns(ByVal ticker As String) As Boolean
        Return True
    End Function
End Class
