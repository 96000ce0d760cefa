' Models a stock position and its price history. It values the position's cashflows from a buy
' price, a quantity and a long/short flag, and reads prices, returns and volatility for its ticker
' out of DataTables. Daily history is loaded once from tickerDAL into _returnsOnMemory, and the
' automated trading monitor also pushes rows into that table, newest at row 0. The price getters
' find a row there by date and then by sequence number. A second pair of cached tables, keyed by a
' covarianceStructure's start and end dates, feeds the standard deviation and semideviation calls.
' The simulator side describes the stock's variables as OperationManagerFunction definitions and
' answers them by dispatching on the lower-cased variable name.
Imports RenveDex
Imports PrileLia
Imports System
Imports System.Data
Imports SelbeNorUtils
Imports SelbeNorUtils.SelbeNorUtils
Imports SelbeNorUtils.Stats
Imports SelbeNorOperatorManager

Public Class stock
    Inherits instrumento
    Implements iNortavikSimulatorDefinition

#Region "variables"
    ''' <summary>
    ''' precioCompra is the entry price and cantidad the quantity. The cashflows, the initial cost
    ''' and the reference text all scale by these two values.
    ''' </summary>
    Public precioCompra As Double, cantidad As Double
    ''' <summary>
    ''' Decremented before each monitor row is stamped, so the first pushed row gets
    ''' Integer.MaxValue - 1 and each later row gets a smaller sequence value.
    ''' </summary>
    Private countByDefault As Integer = Integer.MaxValue
    ''' <summary>
    ''' Shared by the daily price path and the monitor. getReturns(False) loads from tickerDAL only
    ''' while this is Nothing, so whichever path fills it first decides what the getters read.
    ''' </summary>
    Public _returnsOnMemory As DataTable
    ''' <summary>
    ''' Holds the stock's returns for covarianceParamsUsed's date range. It is dropped together with
    ''' the benchmark table below when that range changes.
    ''' </summary>
    Private _returnsOnMemoryWithDateParams As DataTable = Nothing
    Private _returnsBenchMarkOnMemoryWithDateParams As DataTable = Nothing
    ''' <summary>
    ''' The parameters of the last date-range load. Only startDate and endDate are compared to
    ''' decide whether the cached tables still apply.
    ''' </summary>
    Private covarianceParamsUsed As covarianceStructure
#End Region

#Region "constructores"
    ''' <summary>
    ''' Hands count to instrumento's constructor. The parameterless overload below implicitly runs
    ''' the base class's parameterless constructor instead.
    ''' </summary>
    Public Sub New(ByVal count As Integer)
        MyBase.New(count)
    End Sub

    Public Sub New()
    End Sub
#End Region

#Region "cashflow"


    ''' <summary>
    ''' Entry leg plus exit leg, each net of commission. Example: long, 10 shares bought at 100, 5
    ''' commission on each leg, exit price 120: -(100+5)*10 + (120-5)*10 = -1050 + 1150 = 100. A
    ''' short gives the mirror value, -100. With payoff True the entry leg is replaced by 0, so the
    ''' same long returns 1150.
    ''' </summary>
    Public Overrides Function getCashflow(ByVal price As Double, Optional ByVal payoff As Boolean = False, Optional ByVal noContract As Boolean = False) As Double
        'Si es accion no aplico ningun contrato
        If Me._long Then
            ' IIf evaluates both of its branches before choosing one, so the entry-leg product is
            ' computed even when payoff is True.
            Return IIf(Not payoff, -(Me.precioCompra + getComision(precioCompra)) * cantidad, 0) + (price - getComision(price)) * cantidad
        Else
            Return IIf(Not payoff, (Me.precioCompra + getComision(precioCompra)) * cantidad, 0) - (price - getComision(price)) * cantidad
        End If
    End Function

    Public Overrides Function getInstrumentType() As String
        Return My.Resources.stockString
    End Function
    Public Overrides Function getInstrumentTypeCode() As Integer
        ' The fixed numeric type code this class reports, next to the text from getInstrumentType.
        Return 1
    End Function

    Public Overrides Function getInstrumentReference() As String
        ' Concatenates ticker, separator, type label, buy price, quantity with its suffix, and the
        ' long or short label. CType is needed because IIf returns Object.
        Return Me.ticker & My.Resources.tickerSeparator & My.Resources.stockString & My.Resources.space & Me.precioCompra & My.Resources.space & My.Resources.initHPR & Me.cantidad & My.Resources.quantitySuffix & My.Resources.space & CType(IIf(Me._long, My.Resources.[long], My.Resources.[short]), String)
    End Function

    ''' <summary>
    ''' The entry leg of getCashflow: the buy price plus commission, paid long and received short.
    ''' Gives 0 when payoff is True.
    ''' </summary>
    Public Overrides Function getCashflowNow(Optional ByVal payoff As Boolean = False) As Double
        Dim A As Double = IIf(Me._long, -1, 1) * (precioCompra + getComision(precioCompra))
        ' Example: long, buy price 100, commission 5, 10 shares gives A = -105 and a result of
        ' -1050. The same position held short gives +1050.
        Return CType(IIf(Not payoff, (A * cantidad), 0), Double)
    End Function

    ''' <summary>
    ''' The two prices handed back are zero and the buy price. The 0 is added as a boxed Integer and
    ''' the price as a Double.
    ''' </summary>
    Public Overrides Function getPointsToEvaluate() As System.Collections.ArrayList
        Dim retorno As New ArrayList
        retorno.Add(0)
        retorno.Add(Me.precioCompra)
        Return retorno
    End Function

#Region "stock"
    Public Overrides Function costoInicial() As Double
        ' Unlike getCashflowNow, this ignores commission and carries the opposite sign. Example:
        ' 10 shares at 100 give 1000 long and -1000 short.
        Return IIf(Me._long, Me.precioCompra * cantidad, (-precioCompra * cantidad))
    End Function
    Private Function getComision(ByVal d As Double) As Double
        Dim comisionBruta As Double

        ' A proportional commission with a floor. Abs keeps it non-negative. Example: with rate
        ' 0.01 and minimum 5, an amount of 1000 costs 10 and an amount of 100 costs 5.
        comisionBruta = Math.Max(Math.Abs(d * Broker.comisionOpcionXinstrumento), Broker.comisionOpcionMinima)
        Return comisionBruta

    End Function

    ''' <summary>
    ''' Only ventasAnuales is answered, with the buy price. Every other variable reaches End
    ''' Function and yields the Double default, 0.
    ''' </summary>
    Public Overloads Overrides Function getValueOfVariable(ByVal var As TEIVariable, Optional ByVal parameters As System.Collections.ArrayList = Nothing) As Double
        Select Case var
            Case TEIVariable.ventasAnuales
                Return Me.precioCompra
        End Select
    End Function
#End Region

#Region "precios"
    ''' <summary>
    ''' Returns the row lagged by i, or Nothing when no row for the date exists. When intraDay is 0
    ''' it works by date, then by sequence value. Any other intraDay value makes it work by row
    ''' position in the in-memory table.
    ''' </summary>
    Private Function getTasasPreciosRows(ByVal d As DateTime, ByVal i As Integer, ByVal intraDay As Byte) As DataRow
        If intraDay = 0 Then
            Dim FilaActual As DataRow
            Dim IndiceFechaActual As Integer = 0
            Dim IndiceFechaLag As Integer = 0
            Dim fechaOperar As Date = d

            'filtro el datarow con la fecha actual

            Dim filtro As String = My.Resources.filtroCriteriaDate & fechaOperar.Year & My.Resources.filtroCriteriaDelimiter & fechaOperar.Month & My.Resources.filtroCriteriaDelimiter & fechaOperar.Day & My.Resources.filtroCriteriaEnd
            ' The first call loads and caches the daily history through getReturns(False). Later
            ' calls reuse the same table.
            Dim rows As DataRow() = Me.getReturns(False).Select(filtro)
            'obtengo la fila actual
            If rows.Length > 0 Then
                ' The matched row's sequence value becomes the anchor for the lag, so the lag
                ' counts sequence steps rather than calendar days.
                IndiceFechaActual = CType(rows(0)(My.Resources.SequenceField), Integer)
            Else
                Return Nothing
            End If

            'fila del lag
            IndiceFechaLag = CType(IndiceFechaActual - i, Integer)
            ' Example: if the date's row has sequence 50 and i is 3, this selects the row whose
            ' sequence value is 47.
            filtro = My.Resources.filtroCriteriaSequence & CType(IndiceFechaLag, String)
            rows = Me.getReturns(False).Select(filtro)
            FilaActual = rows(0)

            Return FilaActual
        Else
            ' Passing True means getReturns never loads from tickerDAL here. The result is
            ' whatever _returnsOnMemory already holds, possibly Nothing, which is why it is
            ' checked next.
            Dim table As DataTable = Me.getReturns(intraDay <> 0)
            If Not table Is Nothing Then
                'Hoy manana
                'Ultimo dia = 0
                '    1,2,3,4,...
                '-2,-1,0,1,2,3...
                If table.Rows.Count >= -i + 1 Then
                    ' Row -i exists only when the count check above holds. Example: with 3 rows, i
                    ' = -2 needs at least 3 rows and returns row 2. With the monitor's insert-at-0
                    ' order, i = 0 is the newest row.
                    Return Me.getReturns(intraDay <> 0).Rows(-i)
                Else
                    Return Nothing
                End If
            Else
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' True when at least one stored daily row matches the date. The filter ends with
    ''' filtroCriteriaEndExist rather than the filtroCriteriaEnd used by the price lookups.
    ''' </summary>
    Public Function getExistCotization(ByVal dateNow As Date) As Boolean
        Dim table As DataTable = Me.getReturns(False)
        Dim rows As DataRow() = table.Select(My.Resources.filtroCriteriaDate & dateNow.Year & My.Resources.filtroCriteriaDelimiter & dateNow.Month & My.Resources.filtroCriteriaDelimiter & dateNow.Day & My.Resources.filtroCriteriaEndExist)
        Return rows.Length > 0
    End Function

    ''' <summary>
    ''' Gives 0 when no row is found for the date and lag, which is the same value a stored zero
    ''' would give.
    ''' </summary>
    Public Function getVariableReturn(ByVal datenow As Date, ByVal lag As Integer, ByVal [variable] As String, ByVal intraday As Byte) As Double
        Dim row = getTasasPreciosRows(datenow, lag, intraday)
        If Not row Is Nothing Then
            ' The column value is an Object and is converted to Double implicitly on return.
            Return row([variable])
        End If
        Return 0
    End Function


#Region "precios individuales"
    Public Function getOpen(ByVal dateNow As Date, Optional ByVal lag As Integer = 0, Optional intraday As Byte = 0) As Double
        Return getVariableReturn(dateNow, lag, My.Resources.PxOpen, intraday)
    End Function
    ''' <summary>
    ''' High and low take no intraday flag and always read through the daily, date-based path.
    ''' </summary>
    Public Function getHigh(ByVal dateNow As Date, Optional ByVal lag As Integer = 0) As Double
        Return getVariableReturn(dateNow, lag, My.Resources.PxHigh, 0)
    End Function
    Public Function getLow(ByVal dateNow As Date, Optional ByVal lag As Integer = 0) As Double
        Return getVariableReturn(dateNow, lag, My.Resources.PxLow, 0)
    End Function
    Public Function getAdjClose(ByVal dateNow As Date, Optional ByVal lag As Integer = 0, Optional ByVal intraday As Byte = 0) As Double
        Return getVariableReturn(dateNow, lag, My.Resources.PxAdjClose, intraday)
    End Function
    Public Function getVolume(ByVal dateNow As Date, Optional ByVal lag As Integer = 0, Optional ByVal intraday As Byte = 0) As Double
        Return getVariableReturn(dateNow, lag, My.Resources.Volume, intraday)
    End Function

    ''' <summary>
    ''' When intraday is 0 it locates the lagged row and uses its sequence value as the start bound.
    ''' Otherwise the lag itself is the start bound. Either way, lagIndex and lagIndex +
    ''' observations are passed to Stats.getStDev over the return column. Example: sequence 40 with
    ''' 20 observations passes 40 and 60. If no daily row is found, nothing is returned and the
    ''' Double default, 0, results.
    ''' </summary>
    Public Function getStDev(ByVal dateNow As Date, ByVal observations As Integer, Optional ByVal lag As Integer = 0, Optional ByVal intraday As Byte = 0) As Double
        If intraday = 0 Then
            Dim lagRow As DataRow = getTasasPreciosRows(dateNow, lag, intraday)
            If Not lagRow Is Nothing Then
                Dim lagIndex As Integer = lagRow(My.Resources.SequenceField)
                Dim table As DataTable = getReturns(intraday <> 0)
                Return Stats.getStDev(table, lagIndex, lagIndex + observations, My.Resources.returnString)
            End If
        Else
            Dim table As DataTable = getReturns(intraday <> 0)
            Dim lagIndex As Integer = lag
            Return Stats.getStDev(table, lagIndex, lagIndex + observations, My.Resources.returnString)

        End If

    End Function
#End Region

    ''' <summary>
    ''' A ratio of two adjusted closes rather than a percentage. When intraDay is 0 it reads the
    ''' lagged-close column of the row at sequence s - lag over the adjusted close of the row at s -
    ''' lag + 1, where s is the date's sequence value. Otherwise it reads by row position in the
    ''' daily table.
    ''' </summary>
    Public Function getChange(ByVal dateNow As Date, ByVal lag As Integer, ByVal intraDay As Byte) As Double
        Dim lagRow As DataRow()
        Dim plazoInferiorInt As Integer, plazoSuperiorInt As Integer
        Dim fechaOperar As Date = dateNow
        Dim lagValue As Double, lastValue As Double
        If intraDay = 0 Then
            Dim filtro As String
            'filtro el datarow con la fecha actual
            filtro = My.Resources.filtroCriteriaDate & fechaOperar.Year & My.Resources.filtroCriteriaDelimiter & fechaOperar.Month & _
                     My.Resources.filtroCriteriaDelimiter & fechaOperar.Day & My.Resources.filtroCriteriaEnd
            lagRow = Me.getReturns(False).Select(filtro)
            If lagRow.Length > 0 Then
                plazoInferiorInt = CType(lagRow(0)(My.Resources.SequenceField), Integer)
            Else
                Return 0
            End If
            ' Example: if the date's row has sequence 100 and lag is 2, the upper bound is 98 and
            ' the lower bound is 99.
            plazoSuperiorInt = plazoInferiorInt - lag
            plazoInferiorInt = plazoSuperiorInt + 1
            filtro = My.Resources.filtroCriteriaSequence & plazoSuperiorInt.ToString
            lagRow = Me.getReturns(False).Select(filtro)

            If lagRow.Length > 0 Then
                lagValue = CType(lagRow(0)(My.Resources.PxAdjCloseLag), Double)
            End If

            filtro = My.Resources.filtroCriteriaSequence & plazoInferiorInt.ToString
            lagRow = Me.getReturns(False).Select(filtro)
            If lagRow.Length > 0 Then
                lastValue = CType(lagRow(0)(My.Resources.PxAdjClose), Double)
            End If
            ' Either value stays 0 when its row is missing. Returning 0 then avoids dividing by
            ' zero and signals that no ratio could be formed.
            If Not lagValue = 0 And Not lastValue = 0 Then
                Return lagValue / lastValue
            Else
                Return 0
            End If
        Else
            ' This path still calls getReturns(False), so it may load the daily history. It needs
            ' rows -lag and -lag+1. Example: lag 0 divides row 0's close by row 1's close and
            ' needs at least 2 rows.
            If Me.getReturns(False).Rows.Count > -lag + 1 Then
                Return Me.getReturns(False).Rows(0 - lag)(My.Resources.PxAdjClose) / Me.getReturns(False).Rows(-lag + 1)(My.Resources.PxAdjClose)
            Else
                Throw New Exception
            End If
        End If

    End Function

#Region "TeI simulator"
    ''' <summary>
    ''' Builds the monitor table's schema. Columns.Add with only a name creates String columns, so
    ''' stored values are converted back when read.
    ''' </summary>
    Public Sub AutomatedTradingMonitorStart()

        _returnsOnMemory = New DataTable
        _returnsOnMemory.Columns.Add(My.Resources.AdjClose)
        _returnsOnMemory.Columns.Add(My.Resources.PxAdjClose)
        _returnsOnMemory.Columns.Add(My.Resources.PxOpen)
        _returnsOnMemory.Columns.Add(My.Resources.PxHigh)
        _returnsOnMemory.Columns.Add(My.Resources.PxLow)
        _returnsOnMemory.Columns.Add(My.Resources.[date])
        _returnsOnMemory.Columns.Add(My.Resources.Volume)
        _returnsOnMemory.Columns.Add(My.Resources.returnString)
        _returnsOnMemory.Columns.Add(My.Resources.SequenceField)
    End Sub

    ''' <summary>
    ''' Starts the table on first use. Both AdjClose and PxAdjClose receive the same adjusted close,
    ''' and the row's date is the time of the call rather than any time carried by ret.
    ''' </summary>
    Public Sub AutomatedTradingMonitorAddReturn(ByVal [ret] As stockReturn)
        If Me._returnsOnMemory Is Nothing Then
            Me.AutomatedTradingMonitorStart()
        End If
        Dim aux As DataRow = _returnsOnMemory.NewRow
        aux(My.Resources.PxAdjClose) = ret.adjClose
        aux(My.Resources.AdjClose) = ret.adjClose
        aux(My.Resources.returnString) = ret.change
        aux(My.Resources.PxOpen) = ret.open
        aux(My.Resources.Volume) = ret.volume
        aux(My.Resources.PxHigh) = ret.high
        aux(My.Resources.PxLow) = ret.Low
        aux(My.Resources.[date]) = Date.Now
        countByDefault -= 1
        aux(My.Resources.SequenceField) = countByDefault
        ' Inserting at position 0 keeps the newest row first. The positional lookups and
        ' AutomatedTradingMonitorGetLastReturn depend on that order.
        _returnsOnMemory.Rows.InsertAt(aux, 0)
    End Sub

    Public Overloads Function AutomatedTradingMonitorGetLastReturn() As stockReturn
        If Not Me._returnsOnMemory Is Nothing AndAlso Me._returnsOnMemory.Rows.Count > 0 Then
            ' Wraps row 0, which holds the most recently added return. Nothing is returned when
            ' the table was never started or is empty.
            Return New stockReturn(Me._returnsOnMemory.Rows(0))
        End If
        Return Nothing

    End Function

#End Region

#Region "families 1"
    ''' <summary>
    ''' Loads once and adds a return column filled in place. Rows are walked from the last index to
    ''' the first, and each row's return is its adjusted close over the close of the row just below
    ''' it, minus 1. Example: a last row of 100 and the row above it at 110 give that row 0.10. The
    ''' last row, and any row following a zero close, keeps DBNull. A table already started by the
    ''' monitor is returned unchanged.
    ''' </summary>
    Private Function getReturns(ByVal intraday As Boolean) As DataTable
        If Me._returnsOnMemory Is Nothing And Not intraday Then
            Me._returnsOnMemory = tickerDAL.getReturns(Me.ticker)
            Me._returnsOnMemory.Columns.Add(My.Resources.returnString)
            Dim aux As Double = 0
            Dim previousRow As DataRow
            Dim pxValue As Double
            For i = 0 To _returnsOnMemory.Rows.Count - 1
                previousRow = _returnsOnMemory.Rows(_returnsOnMemory.Rows.Count - 1 - i)
                pxValue = previousRow(My.Resources.PxAdjClose)
                If aux <> 0 Then
                    previousRow(My.Resources.returnString) = (pxValue / aux) - 1
                End If
                aux = previousRow(My.Resources.PxAdjClose)
            Next
        End If
        Return Me._returnsOnMemory
    End Function

#End Region

#End Region


#End Region
#Region "Covarianzas c#"
    ''' <summary>
    ''' getBalance, getContableCashflow, getIncomeStatement and getRatios each build their result
    ''' from the same arguments: the ticker, the constant 10, the year before the current one, the
    ''' position and the caller's variable list.
    ''' </summary>
    Public Function getBalance(ByVal varDefinidas As System.Collections.ArrayList) As Balance

        Return New Balance(Me.ticker, 10, Date.Now.Year - 1, Me.position, varDefinidas)
    End Function
    Public Function getContableCashflow(ByVal vardefinidas As System.Collections.ArrayList) As Cashflow

        Return New Cashflow(Me.ticker, 10, Date.Now.Year - 1, Me.position, vardefinidas)
    End Function
    Public Function getIncomeStatement(ByVal vardefinidas As System.Collections.ArrayList) As IncomeStatement

        Return New IncomeStatement(Me.ticker, 10, Date.Now.Year - 1, Me.position, vardefinidas)
    End Function
    Public Function getRatios(ByVal vardefinidas As System.Collections.ArrayList) As Ratios

        Return New Ratios(Me.ticker, 10, Date.Now.Year - 1, Me.position, vardefinidas)
    End Function
    ''' <summary>
    ''' No return type is declared, so the result is an Object. benchMarkValue is set to 0 on the
    ''' caller's own object, and the semideviation is read back from that object after
    ''' Stats.getSemideviation runs.
    ''' </summary>
    Public Function getSemiDesviacion0(ByVal params As covarianceStructure)
        Dim returns As DataTable = Me.getReturns(params, False)
        params.benchMarkValue = 0
        SelbeNorUtils.Stats.getSemideviation(returns, Nothing, params)
        Return params.semideviationBenchMarkValue
    End Function
    ''' <summary>
    ''' Uses the date-range cache, not the daily history used by the date-and-lag overload of
    ''' getStDev above.
    ''' </summary>
    Public Function getStDev(ByVal params As covarianceStructure)
        Dim returns As DataTable = Me.getReturns(params, False)
        Return SelbeNorUtils.Stats.getStDev(returns, params)
    End Function

    ''' <summary>
    ''' Loads both the stock's and the benchmark's returns for the same date range, so both caches
    ''' end up filled. The figure read back is semideviationBenchMarkIndex rather than
    ''' semideviationBenchMarkValue.
    ''' </summary>
    Public Function getSemiDesviacionMarket(ByVal params As covarianceStructure)

        Dim returns As DataTable = Me.getReturns(params, False)
        Dim returnsBenchmark As DataTable = (Me.getReturns(params, True))
        params.benchMarkValue = 0
        SelbeNorUtils.Stats.getSemideviation(returns, returnsBenchmark, params)
        Return params.semideviationBenchMarkIndex

    End Function
    Private Function getReturns(ByVal params As covarianceStructure, ByVal isBenchMark As Boolean) As DataTable
        Return Me.getReturnsbyDateParams(params, isBenchMark)
    End Function
    ''' <summary>
    ''' setParams ends True when the dates are new or when the table asked for is not cached yet.
    ''' Example: a stock call loads the stock table. A following benchmark call with the same dates
    ''' finds that table missing and loads only the benchmark. A third call with new dates clears
    ''' both and reloads just the one requested.
    ''' </summary>
    Private Function getReturnsbyDateParams(ByVal params As covarianceStructure, ByVal isBenchMark As Boolean) As DataTable
        Dim setParams As Boolean = False
        If Me.covarianceParamsUsed Is Nothing Then
            setParams = True
            covarianceParamsUsed = params
        Else
            ' Dates are compared by value, and And evaluates both comparisons. Any other
            ' difference between the two parameter objects leaves the caches in place.
            If Not (covarianceParamsUsed.startDate = params.startDate And covarianceParamsUsed.endDate = params.endDate) Then
                setParams = True
                covarianceParamsUsed = params
                ' Both tables belong to the old dates, so the one not loaded now reloads when asked.
                _returnsOnMemoryWithDateParams = Nothing
                _returnsBenchMarkOnMemoryWithDateParams = Nothing
            End If
        End If

        If Not setParams AndAlso Not isBenchMark AndAlso _returnsOnMemoryWithDateParams Is Nothing Then
            setParams = True
        End If
        If Not setParams AndAlso isBenchMark AndAlso _returnsBenchMarkOnMemoryWithDateParams Is Nothing Then
            setParams = True
        End If
        If setParams Then
            If Not isBenchMark Then
                Me._returnsOnMemoryWithDateParams = CovarianceDAL.getReturnsByTicker(Me.ticker, params.startDate, params.endDate, Nothing)
            Else
                ' The benchmark table is fetched by params.benchMarkIndex through the same DAL
                ' call, with the same dates as the stock table.
                Me._returnsBenchMarkOnMemoryWithDateParams = CovarianceDAL.getReturnsByTicker(params.benchMarkIndex, params.startDate, params.endDate, Nothing)
            End If
        End If
        ' IIf returns Object, which is converted to DataTable on return.
        Return IIf(isBenchMark, Me._returnsBenchMarkOnMemoryWithDateParams, Me._returnsOnMemoryWithDateParams)
    End Function

#End Region

#Region "families 0"
    ''' <summary>
    ''' The stored rows from startDate to endDate, newest first, with the adjusted close as Price
    ''' for the returns chart.
    ''' </summary>
    Public Function getReturns(ByVal startDate As String, ByVal endDate As String) As DataTable
        Return betweenDates(tickerDAL.getReturns(Me.ticker), My.Resources.[date], My.Resources.PxAdjClose, startDate, endDate)
    End Function
    ''' <summary>
    ''' The rows of dt whose date lies from startDate to endDate, newest first, as the returns
    ''' chart's columns fecha and Price. An empty date leaves that end open; a date is either
    ''' yyyyMMdd text, as PortfolioUC's designer gives its chart, or any text CDate reads.
    ''' </summary>
    Friend Shared Function betweenDates(ByVal dt As DataTable, ByVal dateColumn As String, ByVal priceColumn As String, ByVal startDate As String, ByVal endDate As String) As DataTable
        Dim result As New DataTable
        result.Columns.Add(My.Resources.[date], GetType(Date))
        result.Columns.Add("Price", GetType(Double))
        For Each row As DataRow In dt.Rows
            ' CDate throws on a value it cannot read, so a single bad date cell fails the whole
            ' call.
            Dim fecha As Date = CDate(row(dateColumn))
            ' An empty bound skips its comparison. textToDate is called again for each row and
            ' each bound in use.
            If (startDate = String.Empty OrElse fecha >= textToDate(startDate)) AndAlso (endDate = String.Empty OrElse fecha <= textToDate(endDate)) Then
                result.Rows.Add(fecha, CDbl(row(priceColumn)))
            End If
        Next
        ' The sort only orders the view, and ToTable materialises it as a new sorted table.
        result.DefaultView.Sort = My.Resources.[date] & " DESC"
        Return result.DefaultView.ToTable()
    End Function
    Private Shared Function textToDate(ByVal text As String) As Date
        Dim d As Date
        ' Eight-digit yyyyMMdd text is parsed exactly with the invariant culture. Any other text
        ' falls through to CDate, which reads it with the current culture.
        If Date.TryParseExact(text, "yyyyMMdd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
        Return CDate(text)
    End Function
    Public Function getRetornosBase100(Optional ByVal firstDate As String = "", Optional ByVal endDate As String = "") As Object
        Dim simbol As String = Me.ticker
        Dim retornos As DataTable = tickerDAL.getReturns(simbol, firstDate, endDate)
        ' The date filtering happens in tickerDAL.getReturns, and the adjusted close column is
        ' rebased by getBase100.
        Return SelbeNorUtils.SelbeNorUtils.getBase100(retornos, My.Resources.[date], My.Resources.PxAdjClose, False)
    End Function
    Public Function getRetornosHistogramDistribution(Optional ByVal firstDate As String = "", Optional ByVal endDate As String = "") As Object
        Dim criteria As String = String.Empty
        ' Returns are measured over the whole history; only the rows from firstDate to endDate are
        ' counted.
        If firstDate <> String.Empty Then criteria = My.Resources.[date] & " >= #" & SelbeNorUtils.SelbeNorUtils.getDateFromString(firstDate).ToString("yyyy-MM-dd") & "#"
        ' Joins the two bounds with AND only when both are given. If neither is given the criteria
        ' stay empty, and Select returns every row.
        If endDate <> String.Empty Then criteria &= IIf(criteria = String.Empty, "", " AND ") & My.Resources.[date] & " <= #" & SelbeNorUtils.SelbeNorUtils.getDateFromString(endDate).ToString("yyyy-MM-dd") & "#"
        Dim returns As DataTable = Me.getReturns(False)
        Dim rows As DataRow() = returns.Select(criteria)

        Dim auxHash As New Hashtable
        Dim auxBase As String

        For i = 0 To rows.Length - 1
            Dim auxRow As DataRow = rows(i)
            If Not IsDBNull(auxRow(My.Resources.returnString)) Then
                ' Fix truncates toward zero, so each bin is a whole percent. Example: 0.0237 gives
                ' 2 and -0.0237 gives -2. Because of the truncation, bin 0 gathers everything from
                ' just above -1% to just below 1%. The key is stored as text.
                auxBase = Fix(auxRow(My.Resources.returnString) * 100)
                If auxHash.Contains(auxBase) Then
                    auxHash(auxBase) += 1
                Else
                    auxHash.Add(auxBase, 1)
                End If
            End If
        Next

        Dim table As New DataTable
        table.Columns.Add(My.Resources.binFunctionTableBin, GetType(System.Int32))
        table.Columns.Add(My.Resources.binFunctionTableCount)
        ' The keys are text, but the bin column is Int32, so they are converted on assignment.
        ' That makes the sort in fillBinStructure numeric rather than alphabetical.
        For Each i As String In auxHash.Keys
            Dim auxRow As DataRow = table.NewRow
            auxRow(My.Resources.binFunctionTableBin) = i
            auxRow(My.Resources.binFunctionTableCount) = auxHash(i)
            table.Rows.Add(auxRow)
        Next

        Return fillBinStructure(table)

    End Function
    ''' <summary>
    ''' Sorts the bins ascending and inserts a zero-count row for every missing integer bin, so the
    ''' output runs without gaps. count is the last bin written, and Integer.MinValue marks that
    ''' nothing has been written yet. j advances only when a source row is copied. Example: bins -2
    ''' and 1 with counts 3 and 4 become -2:3, -1:0, 0:0, 1:4.
    ''' </summary>
    Private Shared Function fillBinStructure(ByVal table As DataTable) As DataTable
        '    -5,-4,-3,-2,-1,1,2,3,4,5
        Dim rows = table.Select("", My.Resources.binFunctionTableBin)
        Dim binTable As New DataTable

        binTable.Columns.Add(My.Resources.binFunctionTableBin)


        binTable.Columns.Add(My.Resources.binFunctionTableCount)
        Dim count As Integer = Integer.MinValue
        Dim j As Integer = 0
        While (j < rows.Length)
            Dim sourceRow As DataRow = rows(j)
            Dim binRow As DataRow = binTable.NewRow
            ' Or evaluates both sides. While count is still Integer.MinValue, count + 1 does not
            ' overflow, so the first source row is copied whatever its bin.
            If count = Integer.MinValue Or sourceRow(My.Resources.binFunctionTableBin) = count + 1 Then
                binRow(My.Resources.binFunctionTableBin) = sourceRow(My.Resources.binFunctionTableBin)
                binRow(My.Resources.binFunctionTableCount) = sourceRow(My.Resources.binFunctionTableCount)
                count = CType(sourceRow(My.Resources.binFunctionTableBin), Integer)
                j = j + 1
            Else
                binRow(My.Resources.binFunctionTableBin) = count + 1
                binRow(My.Resources.binFunctionTableCount) = 0
                count = count + 1
            End If
            binTable.Rows.Add(binRow)
        End While
        Return binTable
    End Function
#End Region

#Region "IteI simulator"
    Public Function getValueDefinition1(ByVal var As TEIVariable) As OperationManagerFunction Implements iNortavikSimulatorDefinition.getValueDefinition

    End Function

    Public Function getValueOfVariable1(ByVal var As TEIVariable, Optional ByVal parameters As ArrayList = Nothing, Optional ByVal environmentalParameters As Hashtable = Nothing) As Double Implements iNortavikSimulatorDefinition.getValueOfVariable

    End Function
#End Region

    ''' <summary>
    ''' Describes each supported variable as its parameter list plus a name and a description from
    ''' the resources. The volatility variables take three parameters, the range correlation four,
    ''' and Change and Valor one each. Any other variable yields Nothing, which
    ''' getEnglishDescription skips.
    ''' </summary>
    Public Shared Function getValueDefinition(ByVal var As TEIVariable) As OperationManagerFunction
        Dim parameters As New ArrayList
        Dim retorno As OperationManagerFunction = Nothing
        Select Case var
            Case Is = TEIVariable.VolatilidadMFJ
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.numberOfPeriodsString, My.Resources.numberOfPeriodsStringDesc))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaVariable, My.Resources.filtroCriteriaVariableDesc))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaIntraDay, My.Resources.intraDayString))
                retorno = New OperationManagerFunction(parameters, My.Resources.stockDeviationString, My.Resources.stockDeviationEngDescription)
            Case Is = TEIVariable.Retornos
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaVariable, My.Resources.filtroCriteriaVariableDesc))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaIntraDay, My.Resources.intraDayString))
                retorno = New OperationManagerFunction(parameters, My.Resources.stockReturnString, My.Resources.stockReturnEngDescription)
            Case Is = TEIVariable.RetornosLog
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaVariable, My.Resources.filtroCriteriaVariableDesc))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaIntraDay, My.Resources.intraDayString))
                retorno = New OperationManagerFunction(parameters, My.Resources.stockLogReturnString, My.Resources.stockReturnEngDescription)
            Case Is = TEIVariable.VolatilidadHFJ
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.numberOfPeriodsString, My.Resources.numberOfPeriodsStringDesc))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaVariable, My.Resources.filtroCriteriaVariableDesc))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaIntraDay, My.Resources.intraDayString))
                retorno = New OperationManagerFunction(parameters, My.Resources.stockDeviationStringHF, My.Resources.stockDeviationEngDescriptionHF)
            Case Is = TEIVariable.CorrRang
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.numberOfPeriodsString, My.Resources.numberOfPeriodsStringDesc))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaVariable, My.Resources.filtroCriteriaVariableDesc))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaBenchMark, My.Resources.filtroCriteriaBenchMarkDesc))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaIntraDay, My.Resources.intraDayString))
                retorno = New OperationManagerFunction(parameters, My.Resources.stockCorrelationStringRange, My.Resources.stockCorrelationEngDescriptionRange)
            Case Is = TEIVariable.Changes
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaVariable, My.Resources.filtroCriteriaVariableDesc))
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaIntraDay, My.Resources.intraDayString))
                retorno = New OperationManagerFunction(parameters, My.Resources.stockChangeString, My.Resources.stockChangeEngDescription)
            Case Is = TEIVariable.Change
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaVariable, My.Resources.filtroCriteriaVariableDesc))
                retorno = New OperationManagerFunction(parameters, My.Resources.stockChangeStringSimple, My.Resources.stockChangeEngDescriptionSimple)
            Case Is = TEIVariable.Valor
                parameters.Add(New OperationManagerParameter(OperationManagerParameterTypes.number, My.Resources.filtroCriteriaVariable, My.Resources.filtroCriteriaVariableDesc))
                retorno = New OperationManagerFunction(parameters, My.Resources.stockValueStringNULL, My.Resources.stockValueEngDescriptionNULL)
        End Select

        Return retorno
    End Function

    ''' <summary>
    ''' Both tables must be supplied, since indexing Nothing throws. A key missing from the
    ''' Hashtable reads as Nothing, which CInt and CByte turn into 0, so a missing lag means lag 0
    ''' and a missing intraday flag means the daily path. An unmatched name returns 0.
    ''' </summary>
    Public Overloads Function getValueOfVariable(ByVal var As String, Optional ByVal parameters As System.Collections.Hashtable = Nothing, Optional ByVal environmentalParameters As System.Collections.Hashtable = Nothing) As Double
        Select Case LCase(var)
            Case My.Resources.returnString, My.Resources.stockChangeString, My.Resources.stockChangeStringSimple
                ' The return and both change names all route to getChange, which gives a
                ' close-to-close ratio.
                Return Me.getChange(CDate(environmentalParameters(My.Resources.environmentDate)), CInt(parameters(My.Resources.filtroCriteriaVariable)), CByte(parameters(My.Resources.filtroCriteriaIntraDay)))
            Case Is = My.Resources.PxOpen
                Return Me.getOpen(CDate(environmentalParameters(My.Resources.environmentDate)), CInt(parameters(My.Resources.filtroCriteriaVariable)), CByte(parameters(My.Resources.filtroCriteriaIntraDay)))
            Case Is = My.Resources.AdjClose
                Return Me.getAdjClose(CDate(environmentalParameters(My.Resources.environmentDate)), CInt(parameters(My.Resources.filtroCriteriaVariable)), CByte(parameters(My.Resources.filtroCriteriaIntraDay)))
            Case Is = My.Resources.Volume
                Return Me.getVolume(CDate(environmentalParameters(My.Resources.environmentDate)), CInt(parameters(My.Resources.filtroCriteriaVariable)), CByte(parameters(My.Resources.filtroCriteriaIntraDay)))
            Case Is = My.Resources.PxHigh
                Return Me.getHigh(CDate(environmentalParameters(My.Resources.environmentDate)), CInt(parameters(My.Resources.filtroCriteriaVariable)))
            Case Is = My.Resources.PxLow
                Return Me.getLow(CDate(environmentalParameters(My.Resources.environmentDate)), CInt(parameters(My.Resources.filtroCriteriaVariable)))
            Case Is = My.Resources.VolatilidadMFJ, My.Resources.stockDeviationStringHF
                ' Both volatility names route to the same getStDev call, with the period count
                ' read from numberOfPeriodsString.
                Return Me.getStDev(CDate(environmentalParameters(My.Resources.environmentDate)), CInt(parameters(My.Resources.numberOfPeriodsString)), CInt(parameters(My.Resources.filtroCriteriaVariable)), CByte(parameters(My.Resources.filtroCriteriaIntraDay)))
        End Select
    End Function

    ''' <summary>
    ''' Covers fewer names than getValueOfVariable. The change names and the high-frequency
    ''' volatility name, for example, get an empty string rather than help text.
    ''' </summary>
    Public Function getDescOfVariable(ByVal var As String, Optional ByVal parameters As System.Collections.Hashtable = Nothing) As String
        Dim aux As String = String.Empty
        Select Case LCase(var)
            Case My.Resources.returnString
                aux = My.Resources.stockChangeStringHelp
            Case Is = My.Resources.PxOpen
                aux = My.Resources.PxopenHelp
            Case Is = My.Resources.AdjClose
                aux = My.Resources.PxAdjClossHelp
            Case Is = My.Resources.Volume
                aux = My.Resources.VolumeEngHelp
            Case Is = My.Resources.PxHigh
                aux = My.Resources.PxHighMeanHelp
            Case Is = My.Resources.PxLow
                aux = My.Resources.PxLowMeanHelp
            Case Is = My.Resources.VolatilidadMFJ
                aux = My.Resources.estadisticoDeviationEngDescription
        End Select
        If Not aux = String.Empty Then
            Return aux & My.Resources.openclosingBracket & ticker
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' The stock as an operand in 003's English text: the catalogue's English description of the
    ''' function, or else its help text, then the ticker.
    ''' </summary>
    Public Function getEnglishDescription(ByVal func As String, Optional ByVal params As System.Collections.Hashtable = Nothing) As String
        ' Builds every enum value's definition and returns the first whose name equals the
        ' lower-cased func. Example: a func matching Change's name returns that definition's
        ' description, the bracket resource and the ticker. Only when no definition matches does
        ' it fall back to getDescOfVariable.
        For Each v As TEIVariable In [Enum].GetValues(GetType(TEIVariable))
            Dim f As OperationManagerFunction = getValueDefinition(v)
            If Not f Is Nothing AndAlso f._name = LCase(func) Then Return f._description & My.Resources.openclosingBracket & ticker
        Next
        Return getDescOfVariable(func, params)
    End Function


End Class
