' Builds SQL text for tickers, yearly figures in historico, daily returns in retornos, intraday
' prices and news, and runs it through NortavikDataFunctions: ejecucion for writes, consulta for
' reads. Text arguments are put between single quotes after any embedded quote is doubled. Numeric
' text goes through numericLiteral, so it appears in invariant-culture form or as the bare word
' null. The array insertData feeds the single-value insertData, and the string-date getReturns
' converts its arguments with SelbeNorUtils before handing off to the Date overload. The class has
' no fields, so each call builds and runs its own statement.
Imports System
Imports System.Data
Imports System.Globalization

''' <summary>
''' Shared data-access methods for tickers, yearly figures, returns and news. SQL is built as text
''' with single quotes doubled and runs through NortavikDataFunctions. Query results are always read
''' from Tables(0).
''' </summary>
Public Class tickerDAL
    ''' <summary>
    ''' Turns numeric text into a SQL literal. The word null, in any case and with surrounding
    ''' spaces ignored, passes through as null. Anything else is parsed as Decimal with the
    ''' invariant culture, which allows sign, decimal point, exponent and parenthesised negatives,
    ''' and is written back out invariantly, so "(12.5)" becomes "-12.5". Nothing or unparseable
    ''' text makes Decimal.Parse throw before any statement is built.
    ''' </summary>
    Private Shared Function numericLiteral(ByVal value As String) As String
        If Not value Is Nothing AndAlso String.Equals(value.Trim(), "null", StringComparison.OrdinalIgnoreCase) Then
            Return "null"
        End If
        Return Decimal.Parse(value, NumberStyles.Float Or NumberStyles.AllowParentheses, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function
    ''' <summary>
    ''' Writes eleven yearly figures, one INSERT per element: index 0 maps to 1999 and index 10 to
    ''' 2009, so values(3) is stored under 2002. A Nothing array writes nothing. An array shorter
    ''' than eleven throws partway through, after the earlier years have already been inserted.
    ''' </summary>
    Public Shared Sub insertData(ByVal ticker As String, ByVal type As String, ByVal subtype As String, ByVal values() As String)
        If Not values Is Nothing Then
            For i As Integer = 0 To 10
                Dim value As String = values(i)
                ' Replacing Nothing with "null" lets numericLiteral emit SQL null instead of
                ' throwing.
                If value Is Nothing Then
                    value = "null"
                End If
                insertData(ticker, 1999 + i, type, subtype, value)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Normalises a scraped figure before inserting it. Every dot is removed, so "1.234" becomes
    ''' "1234", and the "null" text from the array overload survives unchanged.
    ''' </summary>
    Public Shared Sub insertData(ByVal ticker As String, ByVal ano As Integer, ByVal type As String, ByVal subtype As String, ByVal value As String)
        If Not value Is Nothing Then
            value = value.Replace(".", String.Empty)
        End If
        ' VB InStr returns 0 for Nothing, so a Nothing value skips this step and then fails in
        ' numericLiteral. A value such as "--45)" has the dashes and ")" stripped and a single
        ' minus added in front, giving "-45".
        If InStr(value, "--") > 0 Then
            value = value.Replace("--", String.Empty).Replace(")", String.Empty)
            value = "-" & value
        End If
        ' ano and the numeric value are unquoted. Only tick, type and subtype are quoted text.
        Dim strSQL As String = "INSERT INTO historico (tick, ano, type, subtype, valor) VALUES('" & Replace(ticker, "'", "''") & "', " & ano & ", '" & Replace(type, "'", "''") & "', '" & Replace(subtype, "'", "''") & "', " & numericLiteral(value) & ")"
        NortavikDataFunctions.ejecucion(strSQL)
    End Sub
    ''' <summary>
    ''' Rewrites name, sector1 and sector2 of the row whose tick matches. The array alternates fixed
    ''' SQL fragments at even indexes with quote-doubled values at odd ones, and String.Concat joins
    ''' them in index order. name and sector2 must not be Nothing, because String.Replace is called
    ''' on them. The result is True whenever ejecucion returns without throwing.
    ''' </summary>
    Public Shared Function updateTicker(ByVal ticker As String, ByVal name As String, ByVal sector1 As String, ByVal sector2 As String)
        Dim strSQL(8) As String
        strSQL(0) = "UPDATE tickers SET name='"
        For i As Integer = 1 To 1
            strSQL(i) = name.Replace("'", "''")
        Next
        strSQL(2) = "', sector1='"
        strSQL(3) = Replace(sector1, "'", "''")
        strSQL(4) = "', sector2='"
        strSQL(5) = sector2.Replace("'", "''")
        strSQL(6) = "' WHERE tick='"
        strSQL(7) = Replace(ticker, "'", "''")
        strSQL(8) = "'"
        Dim command As String = String.Concat(strSQL)
        NortavikDataFunctions.ejecucion(command)
        Return True
    End Function
    Public Shared Function getSectors() As DataTable
        Dim strSQL As String = "SELECT * FROM sectoresGICS"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return dt
    End Function
    Public Shared Function getCountries() As DataTable
        ' Countries come back sorted by the pais_esp column.
        Dim strSQL As String = "SELECT * FROM paises ORDER BY pais_esp"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return dt
    End Function
    Public Shared Function getEmptyTickers() As DataTable
        ' Reads the ticker column of the vt_tickers_int_emp view as is, with no filter added here.
        Dim strSQL As String = "SELECT ticker FROM vt_tickers_int_emp"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return dt

    End Function
    ''' <summary>
    ''' This and the following getTickersWithout methods share one pattern. Each reads a view and
    ''' keeps tickers whose section column is null and whose matching error flag is not true, here
    ''' balance and errorBalance.
    ''' </summary>
    Public Shared Function getTickersWithoutBalance() As DataTable
        Dim strSQL As String = "SELECT ticker from vt_tickers_int_bal WHERE IsNull(balance) AND Not errorBalance=true"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return dt

    End Function
    Public Shared Function getTickersWithoutCashflow() As DataTable
        Dim strSQL As String = "SELECT ticker from vt_tickers_int_cf WHERE IsNull(cashflow) AND Not errorEF=true"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return dt

    End Function
    Public Shared Function getTickersWithoutIncome() As DataTable
        ' The income section uses the errorEER flag, and the cashflow method above uses errorEF.
        Dim strSQL As String = "SELECT ticker from vt_tickers_int_res WHERE IsNull(income) AND Not errorEER=true"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return dt

    End Function
    Public Shared Function getTickersWithoutValuation() As DataTable
        Dim strSQL As String = "SELECT ticker from vt_tickers_int_val WHERE IsNull(valuation) AND Not errorValuation=true "
        Dim dt As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return dt
    End Function
    Public Shared Function getTickersWithoutReturns() As DataTable
        Dim strSQL As String = "SELECT ticker from vt_tickers_int_ret WHERE IsNull(returns) AND Not errorReturns=true"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return dt
    End Function
    ''' <summary>
    ''' Unlike its siblings, this filters only on the errorName flag and has no null check.
    ''' </summary>
    Public Shared Function getTickersWithoutName() As DataTable
        Dim strSQL As String = "SELECT ticker from vt_tickers_int_name WHERE Not errorName=true"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return dt
    End Function
    ''' <summary>
    ''' Returns every historico row for one ticker and type in ascending ano order, so rows come out
    ''' in the same year order that insertData writes them.
    ''' </summary>
    Public Shared Function getData(ByVal ticker As String, ByVal type As String) As DataTable
        Dim strSQL(4) As String
        strSQL(0) = "SELECT * FROM historico WHERE tick='"
        For i As Integer = 1 To 1
            strSQL(i) = Replace(ticker, "'", "''")
        Next
        strSQL(2) = "' AND type='"
        strSQL(3) = Replace(type, "'", "''")
        strSQL(4) = "' ORDER BY ano"
        Dim dt As DataTable = NortavikDataFunctions.consulta(String.Concat(strSQL)).Tables(0)
        Return dt
    End Function
    ''' <summary>
    ''' Same as the two-argument getData, further narrowed to one subtype.
    ''' </summary>
    Public Shared Function getData(ByVal ticker As String, ByVal type As String, ByVal subtype As String) As DataTable
        Dim strSQL(6) As String
        strSQL(0) = "SELECT * FROM historico WHERE tick='"
        For i As Integer = 1 To 1
            strSQL(i) = Replace(ticker, "'", "''")
        Next
        strSQL(2) = "' AND type='"
        strSQL(3) = Replace(type, "'", "''")
        strSQL(4) = "' AND subtype='"
        strSQL(5) = Replace(subtype, "'", "''")
        strSQL(6) = "' ORDER BY ano"
        Dim dt As DataTable = NortavikDataFunctions.consulta(String.Concat(strSQL)).Tables(0)
        Return dt
    End Function
    ''' <summary>
    ''' Searches tickers by tick prefix, with optional filters joined by AND. Each true option adds
    ''' an EXISTS subquery, so a ticker passes only if it has at least one historico row of every
    ''' selected type (Ratio, Balance, Cashflow, Income) and, for optRetornos, any retornos row.
    ''' Each subquery uses its own alias, so several options can be combined in one statement.
    ''' </summary>
    Public Shared Function getTickersByTicker(ByVal ticker As String, ByVal pais As String, ByVal sector As String, ByVal optRatios As Boolean, ByVal optBalance As Boolean, ByVal optCashflow As Boolean, ByVal optEstResult As Boolean, ByVal optRetornos As Boolean)
        ' The trailing % turns the quote-doubled input into a prefix match, so "AB" matches every
        ' tick starting with AB. % or _ typed by the caller still act as LIKE wildcards.
        Dim strSQL As String = "SELECT tickers.* FROM tickers WHERE tickers.tick LIKE '" & Replace(ticker, "'", "''") & "%' "
        ' In VB a Nothing string equals String.Empty, so both Nothing and "" skip the country
        ' filter, and the same holds for sector.
        If pais <> String.Empty Then
            strSQL = strSQL & " AND tickers.country='" & Replace(pais, "'", "''") & "' "
        End If
        If sector <> String.Empty Then
            strSQL = strSQL & " AND sector1='" & Replace(sector, "'", "''") & "' "
        End If
        If optRatios = True Then
            strSQL = strSQL & " AND EXISTS (SELECT hist2.tick FROM historico as hist2 where hist2.tick=tickers.tick AND hist2.type='Ratio') "
        End If
        If optBalance = True Then
            strSQL = strSQL & " AND EXISTS (SELECT hist.tick FROM historico as hist where hist.tick=tickers.tick AND hist.type='Balance') "
        End If
        If optCashflow = True Then
            strSQL = strSQL & " AND EXISTS (SELECT hist1.tick FROM historico as hist1 where hist1.tick=tickers.tick AND hist1.type='Cashflow') "
        End If
        If optEstResult = True Then
            strSQL = strSQL & " AND EXISTS (SELECT hist3.tick FROM historico as hist3 where hist3.tick=tickers.tick AND hist3.type='Income') "
        End If
        If optRetornos = True Then
            strSQL = strSQL & " AND EXISTS (SELECT retornos.ticker FROM retornos where retornos.ticker=tickers.tick) "
        End If
        Dim resul As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return resul
    End Function
    Public Shared Function saveReturns(ByVal dt As DataTable, ByVal ticker As String)
        Dim strCommand As String = "INSERT INTO retornos (ticker, fecha, close, r1w, r1m, r3m, r6m, r1y, ordenGrupo) VALUES "
        Dim row As DataRow
        Dim i As Integer
        strCommand = strCommand & Replace(ticker, "'", "''") & "'"
        NortavikDataFunctions.ejecucion(strCommand)
        ' i starts at 0 and is bumped before each insert, so ordenGrupo records each row's
        ' position in dt.Rows, starting at 1.
        i = 0
        For Each row In dt.Rows
            i = i + 1
            ' dt must have the columns dat, Last and the five "Total Return" columns. Commas are
            ' turned into dots before numericLiteral, so "1,25" is stored as 1.25. An empty cell
            ' makes the parse throw, which stops the loop after the rows already inserted.
            strCommand = "INSERT INTO retornos (ticker, fecha, close, r1w, r1m, r3m, r6m, r1y, ordenGrupo) VALUES ('" & Replace(ticker, "'", "''") & "', '" & Replace(row("dat") & "", "'", "''") & "', " & numericLiteral(row("Last").ToString.Replace(",", ".")) & "," & numericLiteral(row("1 Week Total Return").ToString.Replace(",", ".")) & "," & numericLiteral(row("1 Month Total Return").ToString.Replace(",", ".")) & "," & numericLiteral(row("3 Month Total Return").ToString.Replace(",", ".")) & "," & numericLiteral(row("6 Month Total Return").ToString.Replace(",", ".")) & "," & numericLiteral(row("1 Year Total Return").ToString.Replace(",", ".")) & "," & i & ")"
            NortavikDataFunctions.ejecucion(strCommand)
        Next
        Return True
    End Function
    ''' <summary>
    ''' All returns for one ticker, newest fecha first.
    ''' </summary>
    Public Shared Function getReturns(ByVal strTicker As String) As DataTable
        Dim strCommand As String = "SELECT * FROM retornos WHERE ticker='"
        strCommand = strCommand & Replace(strTicker, "'", "''") & "' ORDER BY fecha DESC"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strCommand).Tables(0)
        Return dt
    End Function
    ''' <summary>
    ''' Nothing for a Date is DateTime.MinValue, so passing Nothing drops that bound. Each bound is
    ''' written as year-month-day without zero padding and wrapped in double quotes (Chr(34)). Rows
    ''' come back oldest first.
    ''' </summary>
    Public Shared Function getReturns(ByVal strTicker As String, ByVal firstDate As Date, ByVal endDate As Date) As DataTable
        Dim strCommand As String = "SELECT * FROM retornos WHERE ticker='"
        strCommand = strCommand & Replace(strTicker, "'", "''") & "'"
        If firstDate <> Nothing Then
            Dim strdate As String = firstDate.Year & "-" & firstDate.Month & "-" & firstDate.Day
            strCommand = strCommand & " AND fecha>=" & Chr(34) & strdate & Chr(34)
        End If
        If endDate <> Nothing Then
            Dim stredate As String = endDate.Year & "-" & endDate.Month & "-" & endDate.Day
            strCommand = strCommand & " AND fecha<=" & Chr(34) & stredate & Chr(34)
        End If
        strCommand = strCommand + " ORDER BY fecha ASC"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strCommand).Tables(0)
        Return dt
    End Function
    ''' <summary>
    ''' Converts both strings with SelbeNorUtils.getDateFromString, then applies the same range and
    ''' ascending order as the Date overload.
    ''' </summary>
    Public Shared Function getReturns(ByVal strTicker As String, ByVal firstDate As String, ByVal endDate As String) As DataTable
        Dim dFirst As Date = SelbeNorUtils.SelbeNorUtils.getDateFromString(firstDate)
        Dim dEnd As Date = SelbeNorUtils.SelbeNorUtils.getDateFromString(endDate)
        Return getReturns(strTicker, dFirst, dEnd)
    End Function
    ''' <summary>
    ''' Returns up to count rows on or before endDate, newest first, so count 5 yields "SELECT TOP 5
    ''' * FROM retornos ...". count is spliced in as a number.
    ''' </summary>
    Public Shared Function getReturns(ByVal strticker As String, ByVal endDate As Date, ByVal count As Integer)
        Dim strCommand As String = "SELECT TOP "
        Dim strValue As String
        strCommand = strCommand & count & " * FROM retornos WHERE ticker='"
        strCommand = strCommand + Replace(strticker, "'", "''") + "'"
        If endDate <> Nothing Then
            strValue = endDate.Year & "-" & endDate.Month & "-" & endDate.Day
            strCommand = strCommand + " AND fecha<=" + Chr(34) + strValue + Chr(34)
        End If
        strCommand = strCommand + " ORDER BY fecha DESC"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strCommand).Tables(0)
        Return dt
    End Function
    ''' <summary>
    ''' Every row up to Dat inclusive, in ascending order, unlike the newest-first order of the
    ''' count overload.
    ''' </summary>
    Public Shared Function getReturns(ByVal strticker As String, ByVal Dat As Date)
        Dim strCommand As String = "SELECT * FROM retornos WHERE ticker='"
        Dim strValue As String
        strCommand = strCommand + Replace(strticker, "'", "''") + "'"
        If Dat <> Nothing Then
            strValue = Dat.Year & "-" & Dat.Month & "-" & Dat.Day
            strCommand = strCommand + " AND fecha<=" + Chr(34) + strValue + Chr(34)
        End If
        strCommand = strCommand + " ORDER BY fecha ASC"
        Dim dt As DataTable = NortavikDataFunctions.consulta(strCommand).Tables(0)
        Return dt
    End Function
    ''' <summary>
    ''' Returns the first cell of the count query. No return type is declared, so the caller
    ''' receives Object.
    ''' </summary>
    Public Shared Function getTickersCountByCountry(ByVal strCountry As String, ByVal withData As Integer)
        Dim strCommand As String = "SELECT count(*) FROM tickers"
        Dim resul As DataTable = NortavikDataFunctions.consulta(strCommand).Tables(0)
        Return resul.Rows(0).Item(0)
    End Function
    Public Shared Function getNewsCount()
        Dim strSQL As String = "SELECT count(*) from News"
        Dim resul As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return resul.Rows(0).Item(0)
    End Function
    ''' <summary>
    ''' The count cell is converted implicitly to Integer on return.
    ''' </summary>
    Public Shared Function getDailyReturnsCount() As Integer
        Dim strSQL As String = "SELECT count(*) from Retornos"
        Dim resul As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        Return resul.Rows(0).Item(0)
    End Function
    Public Shared Function getDataCountByType(ByVal strType As String) As Integer
        Dim strSQL As String = "SELECT Count(*) from historico WHERE type='" & Replace(strType, "'", "''") & "'"
        Dim resul As DataTable = NortavikDataFunctions.consulta(strSQL).Tables(0)
        ' An empty result table yields 0 instead of an index error.
        If resul.Rows.Count > 0 Then
            Return resul.Rows(0).Item(0)
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Values line up with the column list by position: ticker to Tick, dat to fecha, title to
    ''' cabecera, source to fuente, note to resumen and html to contenido. dat is stored as quoted
    ''' text. Every argument except dat must not be Nothing, because String.Replace is called on it.
    ''' </summary>
    Public Shared Function saveNews(ByVal ticker As String, ByVal title As String, ByVal source As String, ByVal dat As String, ByVal note As String, ByVal html As String)
        Dim strSQL(12) As String
        strSQL(0) = "INSERT INTO news (Tick, fecha, cabecera, fuente, resumen, contenido) VALUES ('"
        For i As Integer = 1 To 1
            strSQL(i) = ticker.Replace("'", "''")
        Next
        strSQL(2) = "', '"
        strSQL(3) = Replace(dat, "'", "''")
        strSQL(4) = "', '"
        strSQL(5) = title.Replace("'", "''")
        strSQL(6) = "', '"
        strSQL(7) = source.Replace("'", "''")
        strSQL(8) = "', '"
        strSQL(9) = note.Replace("'", "''")
        strSQL(10) = "', '"
        strSQL(11) = html.Replace("'", "''")
        strSQL(12) = "')"

        Dim strCommand As String = String.Concat(strSQL)
        NortavikDataFunctions.ejecucion(strCommand)
        Return True
    End Function
    ''' <summary>
    ''' Always filters on ticker. Empty date bounds and empty search text are skipped. Dates are
    ''' compared against quoted text. The text search matches a substring of either contenido or
    ''' resumen.
    ''' </summary>
    Public Shared Function getNews(ByVal ticker As String, ByVal datStart As String, ByVal datEnd As String, ByVal strTxt As String) As DataTable
        Dim strSQL As String = "SELECT Idnews, Tick, cabecera, resumen, fecha, fuente, contenido FROM news WHERE Tick='" & Replace(ticker, "'", "''") & "' "
        If datStart <> String.Empty Then
            strSQL = strSQL & " AND fecha>='" & Replace(datStart, "'", "''") & "' "
        End If
        If datEnd <> String.Empty Then
            strSQL = strSQL & " AND fecha<='" & Replace(datEnd, "'", "''") & "' "
        End If
        If strTxt <> String.Empty Then
            strSQL = strSQL & " AND (contenido LIKE '%" & Replace(strTxt, "'", "''") & "%' OR resumen LIKE '%" & Replace(strTxt, "'", "''") & "%')"
        End If
        Return NortavikDataFunctions.consulta(strSQL).Tables(0)

    End Function
    ''' <summary>
    ''' A count above zero means the ticker exists. If the query throws for any reason,
    ''' FileDAL.getTicker is used instead, and any non-Nothing table counts as existing.
    ''' </summary>
    Public Shared Function existTicker(ByVal ticker As String) As Boolean
        Try
            Return NortavikDataFunctions.consulta("SELECT count(*) as num FROM tickers WHERE tick='" & Replace(ticker, "'", "''") & "'").Tables(0).Rows(0).Item(0) > 0
        Catch ex As Exception
            Dim dt As DataTable = FileDAL.getTicker(ticker)
            Return Not dt Is Nothing
        End Try
    End Function
    ''' <summary>
    ''' Every exception yields False, so a failed query cannot be told apart from a ticker with no
    ''' returns.
    ''' </summary>
    Public Shared Function hasTickerReturns(ByVal ticker As String) As Boolean
        Try
            Return NortavikDataFunctions.consulta("SELECT count(*) as num FROM retornos WHERE ticker='" & ticker.Replace("'", "''") & "'").Tables(0).Rows(0).Item(0) > 0
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' One row per distinct ticker present in retornos.
    ''' </summary>
    Public Shared Function getTickersWithReturns() As DataTable
        Return NortavikDataFunctions.consulta("SELECT DISTINCT ticker FROM retornos").Tables(0)
    End Function
    ''' <summary>
    ''' Writes only when both price and fecha are not Nothing. The price has its comma turned into a
    ''' dot before numericLiteral, so "3,5" is stored as 3.5. Returns True whether or not a row was
    ''' written.
    ''' </summary>
    Public Shared Function insertIntraDayReturn(ByVal ticker As String, ByVal price As String, ByVal fecha As String)
        If Not fecha Is Nothing And Not price Is Nothing Then
            Dim strCom As String = "INSERT INTO intraday_returns (ticker, price, dat) VALUES ("
            strCom = strCom & "'" & Replace(ticker, "'", "''") & "', " & numericLiteral(price.Replace(",", ".")) & ", '" & Replace(fecha, "'", "''") & "')"
            NortavikDataFunctions.ejecucion(strCom)
        End If

        Return True
    End Function
    ''' <summary>
    ''' Fills the ByRef price and fecha from the most recent row by dat. With no rows, the caller's
    ''' variables keep their values and True is still returned, so callers must look at those
    ''' variables rather than the return value. The DataSet is disposed once the values are copied
    ''' out.
    ''' </summary>
    Public Shared Function getIntraDayReturn(ByVal ticker As String, ByRef price As String, ByRef fecha As String)
        Dim strSQL As String = "SELECT price, dat FROM intraday_returns WHERE ticker='" & Replace(ticker, "'", "''") & "' ORDER BY dat DESC"
        Dim dsr As DataSet = NortavikDataFunctions.consulta(strSQL)
        If dsr.Tables.Count > 0 Then
            If dsr.Tables(0).Rows.Count > 0 Then
                price = dsr.Tables(0).Rows(0).Item("price")
                fecha = dsr.Tables(0).Rows(0).Item("dat")
            End If
        End If
        dsr.Dispose()
        dsr = Nothing
        Return True
    End Function
    Public Shared Function getAllTickers(ByVal filter As String, ByVal acciones As Boolean, ByVal bonos As Boolean, ByVal opciones As Boolean, ByVal futuros As Boolean, ByVal tasas As Boolean, ByVal divisas As Boolean, ByVal otros As Boolean, Optional ByVal instrumento As Integer = 0) As DataTable
        ' WHERE (1=1) lets every later condition be appended with a leading AND.
        Dim strSQL As String = "SELECT tickers.* FROM tickers LEFT JOIN tickers_instrument ON tickers.tick=tickers_instrument.ticker LEFT JOIN instruments ON tickers_instrument.instrument=instruments.Idinstrument WHERE (1=1)"
        If filter <> String.Empty Then
            Dim strnt As String
            strnt = " AND tickers.tick LIKE '"
            strSQL = strSQL & strnt & Replace(filter, "'", "''") & "%'"
        End If
        If instrumento <> 0 Then
            ' A nonzero instrumento restricts results to that instrument id, in addition to the
            ' type group below.
            strSQL = strSQL + " AND instruments.Idinstrument=" + CStr(instrumento)
        End If
        ' The OR group is seeded with 1=0, so only the selected types can match. With acciones and
        ' divisas true it reads "(1=0 OR ...='Accion' OR ...='Divisa' OR tickers.tickers_activo =
        ' 0)".
        strSQL = strSQL & " AND (1=0"
        If acciones = True Then
            strSQL = strSQL & " OR instruments.instrument='Accion'"
        End If
        If bonos = True Then
            strSQL = strSQL & " OR instruments.instrument='Bono Soberano'"
        End If
        If opciones = True Then
            strSQL = strSQL & " OR instruments.instrument='Opcion'"
        End If
        If tasas = True Then
            strSQL = strSQL & " OR instruments.instrument='Tasa'"
        End If
        If futuros = True Then
            strSQL = strSQL & " OR instruments.instrument='Futuro'"
        End If
        If divisas = True Then
            strSQL = strSQL & " OR instruments.instrument='Divisa'"
        End If
        If otros = True Then
            strSQL = strSQL & " OR instruments.instrument='Otro'"
        End If
        ' Tickers with tickers_activo = 0 pass the type group whatever flags are set, though the
        ' prefix and instrumento filters still apply.
        strSQL = strSQL + " OR tickers.tickers_activo = 0)"
        ' Ascending tickers_activo puts rows with 0 ahead of higher values.
        strSQL = strSQL & " ORDER BY tickers_activo"
        Return NortavikDataFunctions.consulta(strSQL).Tables(0)

    End Function
    Public Shared Function getTickersInstruments() As DataTable
        ' The inner join keeps only link rows whose instrument id exists in instruments. ID is the
        ' key of the tickers_instrument link row.
        Dim strSQL As String = "SELECT ticker, instruments.instrument, instruments.Idinstrument, tickers_instrument.Idtickers_instrument as ID FROM tickers_instrument INNER JOIN instruments ON tickers_instrument.instrument = instruments.Idinstrument"
        Return NortavikDataFunctions.consulta(strSQL).Tables(0)
    End Function
End Class
