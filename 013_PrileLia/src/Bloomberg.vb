''' <summary>
''' Rates and futures boards. getDataRates and getDataFutures each download their board once and
''' replace mdTbl; getPrice, getChange and getDate then look the ticker up in the table stored last.
''' </summary>
Public Class Bloomberg
    Private mcDataRates, mcDataFutures As String
    Private mdTbl As System.Data.DataTable

    Sub getDataRates(ByVal key As String)
        checkKey(key)
        mcDataRates = nortavikHttpDataUtils.getWeb("http://www.bloomberg.com/markets/rates.html")
        mdTbl = getRates(key)
    End Sub

    Function getRates(ByVal key As String) As System.Data.DataTable
        checkKey(key)
        Return readBoard(mcDataRates)
    End Function

    Sub getDataFutures(ByVal key As String)
        checkKey(key)
        mcDataFutures = nortavikHttpDataUtils.getWeb("http://www.bloomberg.com/markets/futures.html")
        mdTbl = getFutures(key)
    End Sub

    Function getFutures(ByVal key As String) As System.Data.DataTable
        checkKey(key)
        Return readBoard(mcDataFutures)
    End Function

    Function getPrice(ByVal ticker As String, ByVal key As String) As String
        Return lookUp(mdTbl, ticker, "price", key)
    End Function

    Function getChange(ByVal ticker As String, ByVal key As String) As String
        Return lookUp(mdTbl, ticker, "change", key)
    End Function

    Function getDate(ByVal ticker As String, ByVal key As String) As String
        Return lookUp(mdTbl, ticker, "date", key)
    End Function

    Friend Shared Sub checkKey(ByVal key As String)
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception("The licence key does not match.")
        End If
    End Sub

    ''' <summary>
    ''' The column of the first row with this ticker, or Nothing when no row has it.
    ''' </summary>
    Friend Shared Function lookUp(ByVal tbl As System.Data.DataTable, ByVal ticker As String, ByVal column As String, ByVal key As String) As String
        checkKey(key)
        Dim mdrow() As System.Data.DataRow = tbl.Select("ticker = '" & Replace(ticker, "'", "''") & "'")
        If mdrow.Length > 0 Then
            Return mdrow(0)(column)
        End If
        Return Nothing
    End Function

    ' One row per <tr>…</tr> of the page, each cell read as <td class="COLUMN">VALUE</td>
    ' (columns ticker, price, change, date); a cell missing from a row gives "".
    Friend Shared Function readBoard(ByVal data As String) As System.Data.DataTable
        Dim tbl As New System.Data.DataTable
        For Each c As String In {"ticker", "price", "change", "date"}
            tbl.Columns.Add(c)
        Next
        Dim pos As Integer = nortavikHttpDataUtils.getPosLabel(data, "<tr>", 1)
        While pos > 0
            Dim posEnd As Integer = nortavikHttpDataUtils.getPosLabel(data, "</tr>", pos)
            Dim cxRow As String = Mid(data, pos, posEnd - pos)
            Dim mdrow As System.Data.DataRow = tbl.NewRow
            For Each c As System.Data.DataColumn In tbl.Columns
                mdrow(c) = nortavikHttpDataUtils.getValue(cxRow, "<td class=""" & c.ColumnName & """>", 0, "</td>", True)
            Next
            tbl.Rows.Add(mdrow)
            pos = nortavikHttpDataUtils.getPosLabel(data, "<tr>", posEnd)
        End While
        Return tbl
    End Function
End Class
