''' <summary>
''' Builds SQL text for portfolios, operations, instruments and weighted metrics by string
''' concatenation and runs it through NortavikDataFunctions with the default config file. Reads
''' return the first table of the result, while writes go through ejecucion. Text values pass
''' through sqlText to double single quotes. Doubles have their commas turned into periods, so
''' decimal-comma cultures still produce valid SQL numbers.
''' </summary>
Public Class PortfolioDAL
    ''' <summary>ORDER BY text for getOperationsByPortfolioID: newest operation first.</summary>
    Public Const OPERACIONES_VIGENTES As String = "[date] DESC"
    Public Shared Function getPortfolios() As DataTable
        Dim query As String = "SELECT * FROM portfolios ORDER BY name ASC"
        Return NortavikDataFunctions.consulta(query).Tables(0)
    End Function

    Public Shared Function getPortfolioById(ByVal id As Integer) As DataTable
        Dim query As String = "SELECT * FROM portfolios WHERE id = " & id
        Return NortavikDataFunctions.consulta(query).Tables(0)
    End Function

    ''' <summary>
    ''' orderBy is spliced raw into the ORDER BY clause; OPERACIONES_VIGENTES holds the same default
    ''' text.
    ''' </summary>
    Public Shared Function getOperationsByPortfolioID(ByVal id As Integer, ByVal fecha As Date, Optional ByVal orderBy As String = "[date] DESC") As DataTable
        ' Month and day are not zero-padded, so month 3 and day 5 end in '/3/5'; the result is
        ' compared as a quoted string literal.
        Dim oFecha = fecha.Year & "/" & fecha.Month & "/" & fecha.Day
        Dim query As String = "SELECT * FROM operations WHERE id_portfolio = " & id & " AND [date] <= '" & oFecha & "' ORDER BY " & orderBy
        Return NortavikDataFunctions.consulta(query).Tables(0)
    End Function

    Public Shared Function getComponentsSector(ByVal id As Integer, ByVal show As String) As DataTable

        ' An empty show selects and groups by ticker.
        If show = String.Empty Then

            show = "ticker"

        End If

        ' The show text is used unquoted both as the selected column and as the GROUP BY key, so
        ' it must name a column of operationsInstrumentVw.
        Dim query As String = "SELECT " & show & ", SUM(amount*price) as instrumentsPrice"

        query = query & portfolioFilter(id) & " GROUP BY " & show

        Return NortavikDataFunctions.consulta(query).Tables(0)

    End Function

    Public Shared Function getComponentsSectorPonderated(ByVal id As Integer, ByVal show As String) As DataTable

        If show = String.Empty Then

            show = "ticker"

        End If

        ' Works like getComponentsSector but sums ponderated*price instead of amount*price.
        Dim query As String = "SELECT " & show & ", SUM(ponderated*price) as instrumentsPrice"

        query = query & portfolioFilter(id) & " GROUP BY " & show

        Return NortavikDataFunctions.consulta(query).Tables(0)

    End Function

    ''' <summary>
    ''' Returns the shared FROM and WHERE tail for both component queries; rows with an empty sector
    ''' are excluded whatever column is grouped.
    ''' </summary>
    Private Shared Function portfolioFilter(ByVal portfolioId As Integer)

        Dim fromClause As String = " FROM operationsInstrumentVw"
        fromClause = fromClause & " WHERE portfolio = " & portfolioId
        fromClause &= " AND sector <> ''"

        Return fromClause

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal: O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Shared Function sqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    Public Shared Function updateLastPrice(ByVal ticker As String, ByVal price As Double, ByVal change As Double)

        Dim query As String = "SELECT * FROM instrument WHERE ticker = '" & sqlText(ticker) & "'"
        NortavikDataFunctions.ejecucion(query)

        ' Replacing commas keeps the numbers valid in SQL under cultures that format 12.5 as
        ' '12,5'.
        query = "UPDATE instrument SET lastPrice = " & price.ToString.Replace(",", ".") & ", change1=" & change.ToString.Replace(",", ".") & " WHERE ticker ='" & sqlText(ticker) & "'"
        NortavikDataFunctions.ejecucion(query)

        ' Reached only when both statements ran without throwing.
        Return True
    End Function


    Public Shared Function getLastPrice(ByVal ticker As String) As DataTable

        Dim query As String = "SELECT * FROM instrument WHERE ticker ='" & sqlText(ticker) & "'"
        Return NortavikDataFunctions.consulta(query).Tables(0)

    End Function

    Public Shared Sub insertOperation(ByVal _id As Integer, ByVal _ticker As String, ByVal _date As Date, ByVal _cant As Integer, ByVal _price As Double, ByVal _comision As Double)

        ' The ticker is escaped and then upper-cased; _date is inserted in its culture-dependent
        ' default text form, and both doubles get their commas turned into periods.
        Dim query As String = "INSERT INTO operations (id_portfolio, ticker, date, amount, price, comision) VALUES (" & _id & ",'" & UCase(sqlText(_ticker)) & "','" & _date & "'," & _cant & "," & _price.ToString.Replace(",", ".") & "," & _comision.ToString.Replace(",", ".") & ")"
        NortavikDataFunctions.ejecucion(query)

    End Sub

    Public Shared Function getOperationDates(ByVal portfolioId As Integer) As DataTable
        Dim query As String = "SELECT * FROM operationDates WHERE portfolio = " & portfolioId & " ORDER BY dateIndex DESC"
        Return NortavikDataFunctions.consulta(query).Tables(0)
    End Function

    Public Shared Function getReturnsByComponents(ByVal components As DataTable, Optional ByVal startDate As String = "", Optional ByVal endDate As String = "")
        Dim dr As DataRow
        Dim i As Integer
        Dim componentsIN As String = String.Empty

        Dim portfolioTicker As String = String.Empty

        ' The first row's ticker becomes portfolioTicker and seeds the list with a trailing '@';
        ' every row, the first included, then appends its ticker twice. With rows A and B the list
        ' goes 'A@', 'A@AA', 'A@AABB', and the Substring trims the last two characters to 'A@AA'.
        For Each dr In components.Rows
            If componentsIN = String.Empty Then
                portfolioTicker = Trim(dr("ticker"))
                componentsIN = Trim(dr("ticker")) & "@"
            End If
            componentsIN = componentsIN & Trim(dr("ticker")) & "" & Trim(dr("ticker")) & ""
        Next
        ' An empty components table makes this Substring throw, because the requested length would
        ' be negative.
        componentsIN = componentsIN.Substring(0, componentsIN.Length - 2)
        Dim query As String = "SELECT " & componentsIN & ""

        Dim sqlAVG As String = "dbo.avg(" & Trim(components.Rows(0)("ticker"))

        ' With several rows, each later ticker is appended next to its predecessor in the dbo.avg
        ' argument list; with a single row the call is closed with an alias built from that
        ' ticker.
        If components.Rows.Count > 1 Then

            For i = 1 To components.Rows.Count - 1
                sqlAVG &= ", " & Trim(components.Rows(i)("ticker")) & "" & Trim(components.Rows(i - 1)("ticker")) & "" & Trim(components.Rows(i)("ticker")) & "" & Trim(components.Rows(i - 1)("ticker")) & "" & Trim(components.Rows(i - 1)("ticker")) & "" & Trim(components.Rows(i)("ticker")) & "" & Trim(components.Rows(i)("ticker")) & "'"
            Next

            query += sqlAVG
            query += ")"


        Else
            query += sqlAVG
            query = query & ") AS " & Trim(components.Rows(0)("ticker")) & "')"

        End If


        ' The optional start and end dates each add a dbo.getNavIndex column for the first ticker;
        ' empty strings skip them.
        If startDate <> String.Empty Then
            query &= ", dbo.getNavIndex(" & portfolioTicker & ",'" & startDate & "')"
        End If

        If endDate <> String.Empty Then
            query &= ", dbo.getNavIndex(" & portfolioTicker & ",'" & endDate & "')"
        End If


        ' Values come from a subquery over nav, ordered by navIndex descending.
        query &= " FROM (select dbo.getNavIndex(date,'" & portfolioTicker & "') AS navIndex FROM nav) as navDailyReturn ORDER BY navIndex DESC"

        Return NortavikDataFunctions.consulta(query).Tables(0)

    End Function

    Public Shared Function getMetricByPortfolio(ByVal components As DataTable, ByVal strMetricType As String, ByVal strMetricSubType As String, ByVal year As String) As Double
        Dim query As String = "SELECT "
        Dim dr As DataRow
        Dim oTable As DataTable
        ' Each component adds one select column: the metric for its ticker times Ponderacion/100,
        ' so a weight of 25 multiplies by 0.25; when year is given it is appended after the comma.
        For Each dr In components.Rows
            query += "dbo.getMetricbyTicker('" & sqlText(strMetricType) & "','" & sqlText(strMetricSubType) & "','" & dr("ticker") & "')"
            query += ", "
            If year <> String.Empty Then
                query = query & "" & year
            End If
            query += ")"
            query += "*" & (dr("Ponderacion") / 100).ToString.Replace(",", ".") & ", "
        Next

        ' Drops the trailing ', ' left after the last component.
        query = Left(query, query.Length - 2)
        oTable = NortavikDataFunctions.consulta(query).Tables(0)

        Dim total As Double = 0
        Dim i As Integer
        ' The weighted columns of the single result row are added together; with no rows the total
        ' stays 0.
        If oTable.Rows.Count > 0 Then
            For i = 0 To oTable.Columns.Count - 1
                total += oTable.Rows(0)(i)
            Next

        End If

        Return total
    End Function

    Public Shared Sub updatePortfolio(ByVal portfolioId As Integer, ByVal name As String, ByVal description As String, ByVal benchmarkId As String)
        ' benchmarkId is inserted without quotes, so it must already be valid SQL numeric text.
        Dim query As String = "UPDATE portfolios SET [name] = '" & sqlText(name) & "', [description]='" & sqlText(description) & "', benchmarkId=" & benchmarkId & " WHERE id=" & portfolioId
        NortavikDataFunctions.ejecucion(query)
    End Sub

End Class
