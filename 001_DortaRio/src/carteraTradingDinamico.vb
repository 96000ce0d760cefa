' Tracks a simulated trading portfolio: buy and sell turn each action into a priced stock
' position, add it to the position list, update running counters and log the trade, while closeDay
' marks every position to a closing price and appends one row of daily results. buy and sell both
' go through buySell for pricing, and then through fillDTlog and getDRLog, which write DTlog and
' raise logEvent. calculateResults is the only writer of DTdailyReturns and dtResults, so
' getStDev, getVariable and the getMax/getMin/getAvg helpers see only days already closed.
' getValueDefinition describes the callable variables by name, and getValueOfVariable dispatches
' those same names, compared in lower case, to the matching methods.
Imports SelbeNorGetDataGateway
Imports SelbeNorUtils
Imports SelbeNorOperatorManager

Imports RenveDex

Public Class CarteraTradingDinamico
    Implements iNortavikSimulatorDefinition
    ''' <summary>
    ''' Raised at the end of each calculateResults, after the day's rows have been added, so
    ''' handlers can read the new results.
    ''' </summary>
    Public Event change(ByVal cartera As CarteraTradingDinamico)
    ''' <summary>
    ''' Carries the DTlog row that getDRLog has just added for a trade.
    ''' </summary>
    Public Event logEvent(ByVal dr As DataRow)

    ''' <summary>
    ''' Holds every position created by buy or sell, shorts included, with no netting and no removal
    ''' in this class; haveStock, pondStock and calculateResults all walk this list.
    ''' </summary>
    Dim stocks As New ArrayList
    ''' <summary>
    ''' Gets one row per closeDay; getVariable indexes it from the newest row backwards.
    ''' </summary>
    Dim DTdailyReturns As New DataTable
    ''' <summary>
    ''' Running sum of each day's dollar result from calculateResults; returned by getMoney().
    ''' </summary>
    Dim longOrShortDolars As Double = 0
    Dim DTlog As New DataTable
    Public mustLog As Boolean = True
    ''' <summary>
    ''' Same running sum with each day's commissions subtracted; returned by getMoneyWithComisions.
    ''' </summary>
    Dim moneyAllDollars As Double = 0
    ''' <summary>
    ''' Commissions for the current day only; closeDay clears it after calculateResults has charged
    ''' it.
    ''' </summary>
    Dim withoutComisions As Double = 0
    ''' <summary>
    ''' Compounded index starting at 100; each close multiplies it by one plus the day's weighted
    ''' return.
    ''' </summary>
    Dim investment As Double = 100
    Public dtResults As New DataTable
    Public type As carteraType
    Public longDolars As Double = 0
    Public shortDolars As Double = 0

    ''' <summary>
    ''' These counters are declared Object, so each += is resolved by late binding at run time.
    ''' </summary>
    Public accionesCompradas As Object = 0
    Public accionesVendidas As Object = 0
    Public operacionesCompra As Object = 0
    Public operacionesVenta As Object = 0
    Public tradesRealizados As Object = 0
    Public montoTotalLong As Object = 0
    Public montoTotalShort As Object = 0
    ''' <summary>
    ''' actualLong and actualShort only grow, by the entry dollar value of each buy or sell;
    ''' dtResults copies them every day.
    ''' </summary>
    Public actualLong As Object = 0
    Public actualShort As Object = 0

    ''' <summary>
    ''' Sets the type (automated trading or not)
    ''' </summary>
    ''' <param name="_type"></param>
    ''' <remarks></remarks>
    Public Sub New(Optional ByVal _type As carteraType = carteraType.stockSimulator)
        ' Must run before any trade, because getDRLog writes DTlog cells by column name.
        setDT()
        ' Columns added by name only default to String, so readers convert values back, as CDbl in
        ' varOnMoney or the implicit conversion in getVariable.
        DTdailyReturns.Columns.Add("fecha")
        DTdailyReturns.Columns.Add("change")
        DTdailyReturns.Columns.Add("_return")
        DTdailyReturns.Columns.Add("investment")

        ' dtResults gets one row per closed day; getStDev, getMax, getMin and getAvg read their
        ' columns by these names.
        Me.dtResults.Columns.Add("year")
        Me.dtResults.Columns.Add("mes")
        Me.dtResults.Columns.Add("dia")
        Me.dtResults.Columns.Add("fecha")
        Me.dtResults.Columns.Add("longMenosShort")
        Me.dtResults.Columns.Add("dineroAcumulado")
        Me.dtResults.Columns.Add("comision")

        Me.dtResults.Columns.Add("plantrading")
        Me.dtResults.Columns.Add("investment")
        Me.dtResults.Columns.Add("longDolars")
        Me.dtResults.Columns.Add("shortdolars")
        Me.dtResults.Columns.Add("_return")

        Me.dtResults.Columns.Add("change")
        Me.dtResults.Columns.Add("adjclose")

        Me.type = _type
    End Sub


    Public ReadOnly Property getLog() As DataTable
        Get
            Return Me.DTlog
        End Get
    End Property
    Public ReadOnly Property getLong() As Double
        Get
            Return Me.longDolars
        End Get
    End Property
    Public ReadOnly Property getShort() As Double
        Get
            Return Me.shortDolars
        End Get
    End Property


    'returns the function definition, ready to be parsed by an optimized class
    Public Function getValueDefinition(ByVal var As TEIVariable) As OperationManagerFunction Implements iNortavikSimulatorDefinition.getValueDefinition

        Dim parameters As New ArrayList
        Dim x As OperationManagerFunction = Nothing

        ' Each function name here must match a case label in getValueOfVariable, and each
        ' parameter name must match the Hashtable key that method reads.
        Select Case var
            Case TEIVariable.variable_numberOfStocks
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.stringValue, "ticker", "ticker_description"))
                x = New OperationManagerFunction(parameters, "haveStock", "haveStock_Description")
            Case TEIVariable.variable_weightStock
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.stringValue, "ticker", "ticker"))
                x = New OperationManagerFunction(parameters, "ponderation", "ponderation_description")
            Case TEIVariable.variable_moneyInvestedOnASpecificStock
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.stringValue, "ticker", "ticker"))
                x = New OperationManagerFunction(parameters, "getMoney", "getMoneydescription")

            Case TEIVariable.variable_Returns
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.integer, "lag", "lag_Description"))
                x = New OperationManagerFunction(parameters, "_return", "variable_return_description_short")
            Case TEIVariable.variable_stDev
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.integer, "lag", "lag_Description"))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.stringValue, "variable", "variable_description"))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.integer, "observations", "observations_description"))
                x = New OperationManagerFunction(parameters, "stDev", "stDev_description")
            Case TEIVariable.variable_ValueAtRiskOnMoney
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.integer, "lag", "lag_Description"))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.double, "probability", "probability_description"))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.double, "dineroAcumulado", "dineroAcumulado_description"))
                x = New OperationManagerFunction(parameters, "varOnMoney", "varOnMoneyDescription")

            ' Unknown variables leave x as Nothing, so the caller gets no definition.
            Case Else
                'function not recognized by this class...

        End Select
        Return x

    End Function

    'returns a value given a function
    Public Function getValueOfVariable(ByVal var As String, Optional ByVal parameters As Hashtable = Nothing, Optional ByVal environmentalParameters As Hashtable = Nothing) As Double
        Dim x As Double

        ' Applying LCase to both sides makes the name match case-insensitive.
        Select Case LCase(var)
            Case LCase("stDev")
                Return Me.getStDev(parameters("observations"), parameters("lag"), parameters("variable"))
            Case LCase("getMoney")
                ' The temporary stock carries only a ticker, which is all that haveStock,
                ' pondStock and getMoney compare.
                Dim st As New stock(0)
                st.ticker = parameters("ticker")
                Return Me.getMoney(st)
            Case LCase("ponderation")
                Dim st As New stock(0)
                st.ticker = parameters("ticker")
                Return Me.pondStock(st)
            Case LCase("havestock")
                Dim st As New stock(0)
                st.ticker = parameters("ticker")
                Return Me.haveStock(st)
            Case LCase("change")
                Return Me.getChange(parameters("lag"))
            Case LCase("_return")
                Return Me.getReturn(parameters("lag"))
            Case LCase("varOnMoney")
                ' Parametric value at risk: the money times the deviation of the daily returns up to
                ' lag times the normal quantile of probability, read back from 012's table of
                ' P(Z <= z), whose index i holds z = (i + 1) / 1000. The deviation is the list
                ' one: Stats' table overloads need a "return" column that dtResults lacks.
                If Stats.NormTable.Count = 0 Then Stats.loadNormDist()
                ' Example: if 950 table entries are below the probability, z = (950 + 1) / 1000 =
                ' 0.951.
                Dim z As Double = (Stats.NormTable.Cast(Of Double).Count(Function(p) p < CDbl(parameters("probability"))) + 1) / 1000
                ' Take drops the newest |lag| days, so with 10 rows and lag 2 the first 8 changes
                ' are used; a lag of at least the row count leaves the list empty.
                Dim changes As New ArrayList(Me.dtResults.Rows.Cast(Of DataRow).Take(Me.dtResults.Rows.Count - Math.Abs(CInt(parameters("lag")))).Select(Function(r) CDbl(r("change"))).ToArray())
                Return parameters("dineroAcumulado") * z * Stats.getStDev(changes)
            Case Else
                ' Names not handled here return x, which is 0.
                Return x
        End Select
    End Function

    ''' <summary>
    ''' buys an stock given the literal operations and tickers
    ''' </summary>
    ''' <param name="action"></param>
    ''' <param name="tickers"></param>
    ''' <returns></returns>
    Public Function buy(ByVal action As NortavikAction, ByVal tickers As ArrayList, ByVal datenow As Date, ByVal intraday As Boolean) As stock

        ' buySell prices the new position; buy then records it as a long and updates the purchase
        ' counters.
        Dim st As stock = Me.buySell(action, tickers, datenow, intraday)


        If Not st Is Nothing Then
            ' Positions are appended, not merged, so later queries net them by summing.
            stocks.Add(st)
            Me.accionesCompradas += st.cantidad
            Me.operacionesCompra += 1
            Me.actualLong += (st.cantidad * st.precioCompra)
            Me.montoTotalLong += (st.cantidad * st.precioCompra)

            ' Commission is quantity times price times the action's rate, e.g. 10 shares at 50
            ' with a 0.001 rate give 0.5, added to the day's total.
            Dim dbl As Double = st.cantidad * st.precioCompra * action.comision
            Me.withoutComisions += dbl

            ' buy logs only while mustLog is set; sell logs whatever its value.
            If mustLog Then
                fillDTlog(tickers, st, action, datenow, intraday)
            End If
            Return st
        End If

    End Function

    Public Function sell(ByVal action As NortavikAction, ByVal tickers As ArrayList, ByVal dateNow As Date, ByVal intraday As Boolean) As stock

        Dim st As stock = Me.buySell(action, tickers, dateNow, intraday)

        If Not st Is Nothing Then
            stocks.Add(st)
            ' Counters and commission change only for positive quantities, but the position is
            ' stored and logged in every case.
            If st.cantidad > 0 Then
                Me.accionesVendidas += st.cantidad
                Me.operacionesVenta += 1
                Me.actualShort += (st.cantidad * st.precioCompra)
                Me.montoTotalShort += (st.cantidad * st.precioCompra)

                Dim dbl As Double = st.cantidad * st.precioCompra * action.comision
                Me.withoutComisions += dbl
            End If
            Me.fillDTlog(tickers, st, action, dateNow, intraday)
            Return st
        End If

    End Function

    ''' <summary>
    ''' Builds a fresh position for the action's ticker and quantity, taking its price either from
    ''' stored history or from the supplied ticker list.
    ''' </summary>
    Private Function buySell(ByVal action As NortavikAction, ByVal tickers As ArrayList, ByVal dateNow As Date, ByVal intraday As Boolean) As stock

        Dim st As New stock
        st.ticker = action.ticker

        'bring it from db
        If tickers Is Nothing Then
            Dim dt As DataTable = getMemoryReturnsFromSameTicker(st.ticker)

            If Not dt Is Nothing Then
                st._returnsOnMemory = dt
            End If

            st.precioCompra = st.getOpen(dateNow, 0, 0)
        Else
            ' With a list, the price is row 0 adjclose of the matching ticker's in-memory returns;
            ' a ticker missing from the list makes getstock return Nothing and this line throws.
            st.precioCompra = Me.getstock(tickers, st.ticker)._returnsOnMemory.Rows(0)("adjclose")
        End If
        st.cantidad = action.cant

        ' Only a long operation gives _long True; any other operation is treated as a short.
        st._long = IIf(action.operation = NortavikActionType.long, True, False)

        Return st

    End Function
    Private Sub fillDTlog(ByVal tickers As ArrayList, ByVal i As stock, ByVal action As NortavikAction, ByVal dateNow As Date, ByVal intraday As Boolean)
        Dim dtNow As Date
        ' Intraday trades are stamped with the wall-clock time, others with the simulated date.
        If intraday Then
            dtNow = Date.Now
        Else
            dtNow = dateNow
        End If

        Dim dr As DataRow = Me.getDRLog(dtNow, i.precioCompra, action)
        RaiseEvent logEvent(dr)
    End Sub
    Private Function getDRLog(ByVal d As Date, ByVal precioCompra As Double, ByVal action As NortavikAction) As DataRow
        Dim dr As DataRow = DTlog.NewRow

        dr("fecha") = d
        ' The type column holds "buy" for longs and "_sell" for everything else.
        dr("type") = IIf(action.operation = NortavikActionType.long, "buy", "_sell")
        dr("ticker") = action.ticker
        dr("cantidad") = action.cant
        ' Both columns are per share: the unit price and the rate times the unit price, not
        ' multiplied by the quantity.
        dr("investment") = precioCompra
        dr("comision") = action.comision * precioCompra

        ' The text joins pieces without spaces, e.g. a long of 3 of ABC at 10 ends in "bought" +
        ' "shares_3sharesABCats10".
        Dim volumeString As String = d.Day & "/" & d.Month & "/" & d.Year & "/" & IIf(action.operation = NortavikActionType.long, "bought", "sold")
        volumeString += "shares_" & action.cant & IIf(action.cant > 1, "shares", "share") & action.ticker & "ats" & precioCompra

        dr("commentary") = volumeString

        DTlog.Rows.Add(dr)
        Return dr
    End Function

    Public Sub setDT()
        DTlog.Columns.Add("fecha")
        DTlog.Columns.Add("type")
        DTlog.Columns.Add("ticker")
        DTlog.Columns.Add("cantidad")
        DTlog.Columns.Add("investment")
        DTlog.Columns.Add("commentary")
        DTlog.Columns.Add("comision")
    End Sub
    ''' <summary>
    ''' Returns an ArrayList of all positions whose ticker matches, ignoring case; the return type
    ''' is left as Object.
    ''' </summary>
    Private Function getstock(ByVal ticker As String)
        Dim arr As New ArrayList
        For Each i As stock In stocks
            If LCase(i.ticker) = LCase(ticker) Then
                arr.Add(i)
            End If
        Next i
        Return arr
    End Function
    'returns net contracts
    Public Function haveStock(ByVal st As stock) As Integer
        Dim sum As Integer = 0
        Dim i As stock
        For Each i In stocks
            If i.ticker = st.ticker Then
                If i._long Then
                    sum += i.cantidad
                Else
                    sum -= i.cantidad
                End If
            End If
        Next i
        Return sum
    End Function
    ''' <summary>
    ''' Returns the ticker's signed dollar exposure as a percentage of the whole portfolio's signed
    ''' exposure, all at last marked prices.
    ''' </summary>
    Public Function pondStock(ByVal st As stock) As Double
        Dim pond As Double = 0
        Dim sumPond As Double = 0

        If stocks.Count > 0 Then
            Dim i As stock
            For Each i In stocks
                Dim dolares As Double = i.cantidad * i.precioCompra
                If i.ticker = st.ticker Then
                    If i._long Then
                        sumPond += dolares
                    Else
                        sumPond -= dolares
                    End If
                End If
                If i._long Then
                    pond += dolares
                Else
                    pond -= dolares
                End If
            Next i
            ' Example: longs of 600 in A and 400 in B plus a short of 200 in C give pond 800, so A
            ' scores 75; if longs and shorts cancel, pond is 0 and the Double division yields
            ' infinity or NaN.
            Return sumPond / pond * 100
        End If
        Return 0
    End Function
    Public Function getPonderation(ByVal st As stock) As Double

    End Function
    ''' <summary>
    ''' Adds up costoInicial of every position in the ticker, longs and shorts alike.
    ''' </summary>
    Public Function getMoney(ByVal st As stock) As Double
        Dim arr As ArrayList = Me.getstock(st.ticker)
        Dim dbl As Double
        For Each i As stock In arr
            dbl += i.costoInicial
        Next i
        Return dbl
    End Function

    'retorna dinero disponible
    Public Function getMoneyWithComisions() As Double
        Return Me.moneyAllDollars
    End Function
    'retorna dinero disponible
    Public Function getMoney() As Double
        Return Me.longOrShortDolars
    End Function


    ''' <summary>
    ''' Window of rows lim1..lim2 in dtResults. With 20 rows, lag 0 and 5 observations, it covers
    ''' rows 15 to 19; lag 1 or -1 ends it a row earlier, as the sign of lag is ignored (see
    ''' getVariable). The result is 0 when the window falls outside the rows.
    ''' </summary>
    Public Function getStDev(ByVal observations As Integer, ByVal lag As Integer, ByVal variable As String) As Double
        ' lim2 is the last row of the window and lim1 the first; the guard uses DTdailyReturns,
        ' which calculateResults grows in step with dtResults.
        Dim lim2 As Integer = Me.dtResults.Rows.Count - Math.Abs(lag) - 1
        Dim lim1 As Integer = Me.dtResults.Rows.Count - Math.Abs(lag) - observations

        If Me.DTdailyReturns.Rows.Count > lim2 And lim2 >= 0 And lim1 >= 0 Then
            Return Stats.getStDev(Me.dtResults, lim1, lim2, variable)
        Else
            Return 0
        End If

    End Function
    Public Function getStDevDiariaRetornos() As Double
        ' Using every row with lag 0 makes lim1 zero, so the deviation covers the whole history.
        Return getStDev(Me.dtResults.Rows.Count, 0, "change")
    End Function
    Public Function getStDevDiariaCashflows() As Double
        Return getStDev(Me.dtResults.Rows.Count, 0, "longMenosShort")
    End Function
    Public Function getChange(ByVal lag As Integer) As Double
        Return Me.getVariable("change", lag)
    End Function
    Public Function getReturn(ByVal lag As Integer) As Double
        ' This reads the compounded investment index in DTdailyReturns, not the _return column.
        Return Me.getVariable("investment", lag)
    End Function
    Public Function getVariable(ByVal variable As String, ByVal lag As Integer) As Double
        ' Example: with 5 rows, lag 2 or -2 reads row 2, lag 0 reads the newest row, and a lag of
        ' 5 or more gives 0.
        If lag >= 0 Then
        Else
            lag = lag * -1
        End If
        If Me.DTdailyReturns.Rows.Count > lag Then
            Return DTdailyReturns.Rows(Me.DTdailyReturns.Rows.Count - lag - 1).Item(variable)
        End If
        Return 0

    End Function

    ''' <summary>
    ''' Marks the positions to a closing price for dateNow, works out the day's weighted return and
    ''' dollar result, and appends one row to DTdailyReturns and one to dtResults.
    ''' </summary>
    Private Sub calculateResults(ByVal dateNow As Date)

        Dim periodCapital As Double = 0
        Dim investment As Double = 0
        Dim retorno As Double = 0
        Dim comision As Double = 0
        For Each i As stock In stocks
            ' periodCapital, the total entry cost of all positions, is the denominator of each
            ' long's weight below.
            periodCapital += i.costoInicial
        Next i

        Dim arrall As New ArrayList
        Dim dtClose As New Hashtable

        longDolars = 0
        shortDolars = 0

        Dim st As stock
        For Each st In stocks
            ' A position is valued if in automated mode, if its ticker was already valued in this
            ' pass, or if a quote exists for dateNow; otherwise it keeps its previous price and
            ' adds nothing.
            If type = carteraType.automatedTrading OrElse SelbeNorUtils.SelbeNorUtils.isInArraylist(arrall, st.ticker) OrElse st.getExistCotization(dateNow) Then
                If Not SelbeNorUtils.SelbeNorUtils.isInArraylist(arrall, st.ticker) Then
                    arrall.Add(st.ticker)
                End If

                Dim close As Double
                If Me.type = carteraType.stockSimulator Then
                    ' dtClose caches each ticker's close, so getAdjClose runs once per ticker per
                    ' day.
                    If dtClose.Contains(st.ticker) Then
                        close = dtClose(st.ticker)
                    Else
                        close = st.getAdjClose(dateNow, 0, 0)
                        dtClose.Add(st.ticker, close)
                    End If
                Else
                    ' Automated trading takes the close from row 0 of the position's in-memory
                    ' returns, which tickMonitor refreshes.
                    close = st._returnsOnMemory.Rows(0).Item("adjclose")
                End If

                ' Return since the last mark, e.g. 50 to 55 gives 0.1.
                Dim accionReturn As Double = (close / st.precioCompra - 1)
                If st._long Then
                    ' Only longs feed retorno, weighted by entry cost, e.g. longs of 600 and 400
                    ' returning 0.1 and -0.05 give 0.06 - 0.02 = 0.04; shorts affect only the
                    ' dollar sum.
                    retorno += accionReturn * (st.costoInicial / periodCapital)
                    ' comision accumulates dollars: for a long, close value minus entry cost; for
                    ' a short, minus entry cost minus close value.
                    comision += (close * st.cantidad - st.costoInicial)
                Else
                    comision += ((-1 * st.costoInicial) - (close * st.cantidad))
                End If
                ' Storing the close as the new price makes the next day's return measure only that
                ' day's move.
                st.precioCompra = close
            End If
        Next

        Me.longOrShortDolars += comision
        Me.moneyAllDollars += (comision - Me.withoutComisions)
        ' Example: an index of 100 with a retorno of 0.04 becomes 104.
        Me.investment *= (1 + retorno)

        Dim dr As DataRow = Me.DTdailyReturns.NewRow

        dr("fecha") = SelbeNorUtils.SelbeNorUtils.dateYoYYYYMMDDNumber(dateNow)
        dr("change") = retorno
        dr("_return") = retorno
        dr("investment") = Me.investment
        Me.DTdailyReturns.Rows.Add(dr)

        dr = dtResults.NewRow
        dr("year") = dateNow.Year
        dr("mes") = dateNow.Month
        dr("dia") = dateNow.Day
        dr("fecha") = dateNow.ToString
        dr("longMenosShort") = comision
        dr("dineroAcumulado") = Me.longOrShortDolars
        dr("comision") = Me.withoutComisions
        dr("plantrading") = (comision - Me.withoutComisions)
        dr("investment") = Me.investment
        dr("longDolars") = Me.actualLong
        dr("shortdolars") = Me.actualShort
        ' This second write replaces the index just stored, so the row's investment column holds
        ' long minus short dollars.
        dr("investment") = Me.actualLong - Me.actualShort
        dr("change") = retorno
        dr("_return") = retorno
        dtResults.Rows.Add(dr)
        RaiseEvent change(Me)

    End Sub
    Public Function getPortfolio() As DataTable
        Dim dt As New DataTable
        Return dt
    End Function
    ''' <summary>
    ''' Call once per simulated day after that day's trades, so their commissions are charged in
    ''' calculateResults before the counter is cleared.
    ''' </summary>
    Public Sub closeDay(ByVal dateNow As Date)
        Me.calculateResults(dateNow)
        Me.withoutComisions = 0
    End Sub

    ''' <summary>
    ''' Returns the returns table of the first position with exactly this ticker (case-sensitive),
    ''' or Nothing.
    ''' </summary>
    Public Function getMemoryReturnsFromSameTicker(ByVal ticker As String) As Object
        Dim st As stock
        For Each st In Me.stocks
            If st.ticker = ticker Then
                Return st._returnsOnMemory
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' For each held position, builds a new stockReturn from the latest return of the matching
    ''' stock in tickers and appends it; a ticker absent from the list throws.
    ''' </summary>
    Public Sub tickMonitor(ByVal tickers As ArrayList)
        For Each i As stock In Me.stocks
            Dim x As stockReturn = Me.getstock(tickers, i.ticker).AutomatedTradingMonitorGetLastReturn
            Dim sR As New stockReturn(x.close, x.adjClose, x.open, x.high, x.Low, x.fecha, x.volume, x.change)
            i.AutomatedTradingMonitorAddReturn(sR)
        Next i
    End Sub

    ''' <summary>
    ''' Case-insensitive lookup in the supplied list; returns Nothing when no stock matches.
    ''' </summary>
    Private Function getstock(ByVal tickers As ArrayList, ByVal ticker As String) As stock
        For Each i As stock In tickers
            If i.ticker.ToLower = ticker.ToLower Then Return i
        Next
        Return Nothing
    End Function

    Public Function getMax(ByVal var As String)

        ' With no rows the result stays Double.MinValue; each cell is converted from its stored
        ' string before comparing.
        Dim d As Double = Double.MinValue
        Dim x As DataRow

        For Each x In Me.dtResults.Rows
            If x.Item(var) > d Then
                d = x.Item(var)
            End If
        Next
        Return d

    End Function

    Public Function getMin(ByVal var As String)

        ' With no rows the result stays Double.MaxValue.
        Dim d As Double = Double.MaxValue
        Dim x As DataRow

        For Each x In Me.dtResults.Rows
            If x.Item(var) < d Then
                d = x.Item(var)
            End If
        Next
        Return d

    End Function

    Public Function getAvg(ByVal var As String)

        Dim d As Double
        For Each x As DataRow In Me.dtResults.Rows
            d += x.Item(var)
        Next
        ' With no rows this divides 0 by 0 and returns NaN.
        Return d / Me.dtResults.Rows.Count

    End Function


    Public Function getMinDiario() As Double
        Return Me.getMin("longMenosShort")
    End Function
    Public Function getMaxDiario() As Double
        Return Me.getMax("longMenosShort")
    End Function
    Public Function getMinDineroAcumulado() As Double
        Return Me.getMin("dineroAcumulado")
    End Function
    Public Function getMaxDineroAcumulado() As Double
        Return Me.getMax("dineroAcumulado")
    End Function
    Public Function getMaxDineroInvertido() As Double
        Return Me.getMax("investment")
    End Function
    Public Function getAverageLongDolars() As Double
        Return Me.getAvg("longDolars")
    End Function
    Public Function getAverageShortDolars() As Double
        Return Me.getAvg("shortdolars")
    End Function
    Public Function getAverageLongMenosShort() As Double
        ' The investment column of dtResults holds long minus short dollars, as written last in
        ' calculateResults.
        Return Me.getAvg("investment")
    End Function
    Public Function getAverageRetornoDiario() As Double
        Return Me.getAvg("change")
    End Function
    Public Function getAverageRetornoDiarioDolares() As Double
        Return Me.getAvg("longMenosShort")
    End Function

    Public Function getValueOfVariable1(ByVal var As TEIVariable, Optional ByVal parameters As ArrayList = Nothing, Optional ByVal ht As Hashtable = Nothing) As Double Implements iNortavikSimulatorDefinition.getValueOfVariable
        Dim x As Double
        Return x
    End Function

    ''' <summary>
    ''' One row per position, not netted by ticker, valued at its last marked price.
    ''' </summary>
    Public Function getPortfolioPonderation() As DataTable
        Dim dt As New DataTable
        dt.Columns.Add("ticker")
        dt.Columns.Add("cantidad")
        dt.Columns.Add("usd")

        For Each st As stock In stocks
            Dim dr As DataRow = dt.NewRow
            dr("ticker") = st.ticker
            dr("cantidad") = st.cantidad
            dr("usd") = (st.cantidad * st.precioCompra)

            dt.Rows.Add(dr)
        Next
        Return dt
    End Function
End Class
