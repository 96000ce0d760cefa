' Models a fixed-income instrument built either empty (count passed to the base) or from a ticker
' whose issue conditions and intraday price come from RenveDex data-access calls. The coupon
' schedule from cupones feeds cashflows, which puts a negative price row first and a redemption of
' 100 last. valorPresente discounts that table, getTir searches for the rate that brings it to
' zero, and getMDuration reuses that rate. The placement fields colocado, diasColocacion,
' tasaContinua and [long] separately drive the inherited cashflow, cost and label overrides.
' Non-peso amounts are converted with the tipoCambio field, which the price and accrual methods
' share.
Partial Public Class Bono : Inherits instrumento

    Public Enum bondType
        fijo
        variable
    End Enum

    Public colocado As Double
    Public tasaContinua As Double
    Public diasColocacion As Integer
    Public [long] As Boolean
    Public Sub New(count As Integer)
        MyBase.New(count)
    End Sub
    ''' <summary>
    ''' cashflows and getPriceInCurrency divide by this value, while getPrecioClean and the
    ''' historical methods multiply by it.
    ''' </summary>
    Dim tipoCambio = 3.9415


    ''' <summary>
    ''' Only the first row of the issue-conditions table is read, so an empty table fails at
    ''' Rows(0). ticker, price and datePrice are handed to getIntraDayReturn only after the issue
    ''' fields are set.
    ''' </summary>
    Public Sub New(_ticker As String)
        MyBase.New(0)
        ticker = _ticker
        Dim dt As DataTable = RenveDex.bonoDAL.getCondicionesEmision(ticker)
        cuponesXano = dt.Rows(0)(ResourceLookup.ah(2098137369))
        fechaEmision = dt.Rows(0)(ResourceLookup.ah(2098137387))
        fechaPagoPrimerCupon = dt.Rows(0)(ResourceLookup.ah(2098137404))
        fechaVencimiento = dt.Rows(0)(ResourceLookup.ah(2098137410))
        tasa = dt.Rows(0)(ResourceLookup.ah(2098137451))
        pesos = dt.Rows(0)(ResourceLookup.ah(2098137447))
        RenveDex.tickerDAL.getIntraDayReturn(ticker, price, datePrice)
    End Sub
    Public pesos As Boolean
    Public tipoBono As bondType
    Public cuponesXano As Byte
    Public fechaPagoPrimerCupon As Date
    Public tasa As Double
    Public amortizacion As DataTable
    Public fechaEmision As Date
    Public fechaVencimiento As Date

    Public price As Double
    Public datePrice As String = String.Empty
    ''' <summary>
    ''' The price argument is not used. colocado grows continuously at tasaContinua over
    ''' diasColocacion on a 360-day year, and the sign is +1 when [long] and −1 otherwise. With
    ''' payoff the grown amount is returned, otherwise only the gain: colocado 1000, 36 days and
    ''' rate 0.1 give exp(0.01)≈1.01005, so 1010.05 or 10.05.
    ''' </summary>
    Public Overrides Function getCashflow(ByVal price As Double, Optional ByVal payoff As Boolean = False, Optional ByVal noContract As Boolean = False) As Double
        If payoff Then
            Return IIf([long], 1, -1) * (Me.colocado * Math.Exp((Me.diasColocacion / 360) * Me.tasaContinua))
        End If
        Return IIf([long], 1, -1) * (Me.colocado * (Math.Exp((Me.diasColocacion / 360) * Me.tasaContinua) - 1))

    End Function
    ''' <summary>
    ''' The 0 passed as price has no effect because getCashflow ignores it.
    ''' </summary>
    Public Overrides Function getCashflowNow(Optional ByVal payoff As Boolean = False) As Double
        Return Me.getCashflow(0, payoff)
    End Function

    Public Overrides Function getInstrumentReference() As String
        Return IIf([long], ResourceLookup.ah(2098137198), ResourceLookup.ah(2098137211)) & ResourceLookup.ah(2098137207) & Me.diasColocacion & ResourceLookup.ah(2098137243) & Me.tasaContinua & ResourceLookup.ah(2098137258)
    End Function

    Public Overrides Function getInstrumentType() As String
        Return IIf([long], ResourceLookup.ah(2098137198), ResourceLookup.ah(2098137211)) & ResourceLookup.ah(2098137250) & Me.diasColocacion & ResourceLookup.ah(2098137243) & Me.tasaContinua & ResourceLookup.ah(2098137258)
    End Function

    Public Overrides Function getInstrumentTypeCode() As Integer

        Return 2
    End Function

    Public Overrides Function getPointsToEvaluate() As System.Collections.ArrayList
        Dim ints As New ArrayList
        ints.Add(0)
        ints.Add(1)
        ints.Add(2)
        Return ints
    End Function

    ''' <summary>
    ''' The signed placement amount, positive when [long] and negative otherwise.
    ''' </summary>
    Public Overrides Function costoInicial() As Double
        Return IIf([long], 1, -1) * Me.colocado
    End Function

    ''' <summary>
    ''' Discounts monto continuously over dias on a 360-day year: 1000 at 0.1 over 180 days gives
    ''' 1000·exp(−0.05) ≈ 951.23.
    ''' </summary>
    Shared Function traerAValorPresente(ByVal monto As Double, ByVal tasa As Double, ByVal dias As Integer)
        Dim tc As Double
        tc = dias / 360
        Return monto * Math.Exp(tc * -tasa)
    End Function

    ''' <summary>
    ''' Only strikeLong returns a value (colocado); any other variable falls through to the Double
    ''' default of 0.
    ''' </summary>
    Public Overrides Function getValueOfVariable(ByVal var As SelbeNorUtils.TEIVariable, Optional ByVal parameters As System.Collections.ArrayList = Nothing) As Double
        Select Case var
            Case SelbeNorUtils.TEIVariable.strikeLong
                Return Me.colocado
        End Select
    End Function

    Public ReadOnly Property strType As String
        Get
            Return ResourceLookup.ah(2098137271)
        End Get
    End Property

    Public ReadOnly Property moneda As String
        Get
            Return IIf(pesos, ResourceLookup.ah(2098137298), ResourceLookup.ah(2098137339))
        End Get
    End Property

    ''' <summary>
    ''' The coupon count is the number of year boundaries between issue and maturity times
    ''' cuponesXano, and a count above 255 or below 0 overflows CByte. For example, 5 years with 2
    ''' coupons a year gives 10 rows, at fechaPagoPrimerCupon and then every 6 months, each paying
    ''' tasa/2. The columns are added without a type, so they default to String.
    ''' </summary>
    Public Function cupones() As DataTable
        Dim d As Date = Me.fechaEmision
        Dim diasEntreCupones As Byte = DateDiff(Microsoft.VisualBasic.DateInterval.Year, d, Me.fechaVencimiento)
        Dim q As Object = CByte(diasEntreCupones * cuponesXano)
        Dim dt As New DataTable
        dt.Columns.Add(ResourceLookup.ah(2098137459))
        dt.Columns.Add(ResourceLookup.ah(2098137487))
        addRowCashFlow(dt, Me.fechaPagoPrimerCupon, Me.tasa / cuponesXano)
        Dim f As Integer
        ' When the count is 1 or less this loop does not run, and only the first-coupon row
        ' remains.
        For f = 1 To q - 1
            Me.addRowCashFlow(dt, Microsoft.VisualBasic.DateAdd(DateInterval.Month, 12 / cuponesXano * f, Me.fechaPagoPrimerCupon), Me.tasa / cuponesXano)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Builds a Date/Double table. An optional outflow row dated now holds the negative price
    ''' (Me.price when _precio is 0), divided by tipoCambio for non-peso bonds. Each coupon follows,
    ''' rescaled per 100 and discounted at tasaDescuento with annual compounding over actual
    ''' days/365, and then 100 at maturity, discounted the same way. With the default tasaDescuento
    ''' of 0 nothing is discounted, which is how valorPresente and getMDuration call it.
    ''' </summary>
    Public Function cashflows(Optional ByVal _precio As Double = 0, Optional ByVal withoutPrice As Boolean = False, Optional ByVal tasaDescuento As Double = 0, Optional ByVal soloFuturos As Boolean = False) As DataTable
        Dim dt As New DataTable
        dt.Columns.Add(ResourceLookup.ah(2098137459), GetType(Date))
        dt.Columns.Add(ResourceLookup.ah(2098137487), GetType(Double))
        Dim dr As DataRow
        dr = dt.NewRow
        If Not withoutPrice Then
            dr(ResourceLookup.ah(2098137459)) = Date.Now
            If _precio = 0 Then
                dr(ResourceLookup.ah(2098137487)) = -Me.price
            Else
                dr(ResourceLookup.ah(2098137487)) = -_precio
            End If
            If Not Me.pesos Then
                dr(ResourceLookup.ah(2098137487)) = dr(ResourceLookup.ah(2098137487)) / Me.tipoCambio
            End If
            dt.Rows.Add(dr)
        End If
        For Each dr2 As DataRow In Me.cupones.Rows
            ' With soloFuturos only coupons dated after now are kept; without it every coupon,
            ' past ones included, is added.
            If Not soloFuturos OrElse soloFuturos And [DateTime].Compare(dr2(ResourceLookup.ah(2098137459)), Date.Now) > 0 Then
                ' A coupon of 0.045 becomes 4.5 at a rate of 0, and at 0.1 with 730 days to go it
                ' becomes 4.5/1.21 ≈ 3.72.
                dr2(ResourceLookup.ah(2098137487)) = dr2(ResourceLookup.ah(2098137487)) * 100 / ((1 + tasaDescuento) ^ (DateDiff(Microsoft.VisualBasic.DateInterval.Day, CDate(Date.Now.ToShortDateString), dr2(ResourceLookup.ah(2098137459))) / 365))
                Me.addRowCashFlow(dt, dr2(ResourceLookup.ah(2098137459)), dr2(ResourceLookup.ah(2098137487)))
            End If
        Next
        ' The redemption row is added whatever soloFuturos is.
        Me.addRowCashFlow(dt, Me.fechaVencimiento, 100 / ((1 + tasaDescuento) ^ (DateDiff(Microsoft.VisualBasic.DateInterval.Day, CDate(Date.Now.ToShortDateString), Me.fechaVencimiento) / 365)))
        Return dt
    End Function
    ''' <summary>
    ''' The column names must match those that cupones and cashflows create.
    ''' </summary>
    Private Function addRowCashFlow(ByRef dt As DataTable, ByVal fecha As Date, ByVal cupon As Double)
        Dim dr As DataRow
        dr = dt.NewRow
        dr(ResourceLookup.ah(2098137459)) = fecha
        dr(ResourceLookup.ah(2098137487)) = cupon
        dt.Rows.Add(dr)
    End Function
    ''' <summary>
    ''' Net present value at tasa of every row dated on or after fecha, using actual days from
    ''' today/365; fecha defaults to today. The price row is dated now, so it is included by
    ''' default. For example, price 100 and a single flow of 110 due in 365 days at 0.1 give −100 +
    ''' 100 = 0.
    ''' </summary>
    Private Function valorPresente(ByVal tasa As Double, ByVal precio As Double, ByVal fecha As Date)
        Dim interes As Double
        Dim dt As DataTable = Me.cashflows(precio)
        If fecha = Nothing Then
            fecha = Date.Now.ToShortDateString
        End If
        For f As Short = 0 To dt.Rows.Count - 1
            If dt.Rows(f)(ResourceLookup.ah(2098137459)) >= fecha Then
                interes += dt.Rows(f)(ResourceLookup.ah(2098137487)) / ((1 + tasa) ^ (DateDiff(Microsoft.VisualBasic.DateInterval.Day, CDate(Date.Now.ToShortDateString), dt.Rows(f)(ResourceLookup.ah(2098137459))) / 365))
            End If
        Next
        Return interes
    End Function
    ''' <summary>
    ''' Starts at 1% with a step of 0.01. While the sign of the present value holds, the rate moves
    ''' up if the value is positive and down if it is negative. On a sign change the step becomes
    ''' half the last step and the direction reverses. The search returns -1 when both prices are 0,
    ''' when the rate reaches -1 or lower, or when the step no longer changes the rate.
    ''' </summary>
    Public Function getTir(Optional ByVal _precio As Double = 0, Optional ByVal _fecha As Date = Nothing)
        Dim anterior, interes, intervalo As Double
        anterior = 0
        intervalo = 0.01
        Dim nVeces As Integer = 0
        Dim dt As DataTable
        dt = Me.cashflows(_precio)
        Dim anteriorNegativo As Double

        Dim dat As Object = Date.Now.ToShortDateString
        ' When both prices are 0 the loop is skipped entirely.
        Dim dale As Boolean = (_precio = 0 AndAlso Me.price = 0)
        Dim penultimaVez, desfase As Double
        desfase = 0.01
        penultimaVez = 0
        Do Until dale
            interes = Me.valorPresente(intervalo, _precio, _fecha)
            ' Only a present value strictly between 0 and 1e-6 ends the search; exactly zero or a
            ' tiny negative value keeps it going.
            If interes < 0.000001 And interes > 0 Then
                Return intervalo
            Else
                If anterior * interes < 0 Then
                    desfase = Math.Abs((intervalo - penultimaVez) / 2)
                    penultimaVez = intervalo
                    If (anterior > 0) And (interes < 0) Then
                        intervalo -= desfase
                    Else
                        intervalo += desfase
                    End If

                Else
                    penultimaVez = intervalo
                    If interes > 0 Then
                        intervalo += desfase
                    Else
                        intervalo -= desfase
                    End If
                End If
            End If
            anterior = interes
            interes = 0
            dale = intervalo <= -1 OrElse intervalo = penultimaVez
        Loop
        Return -1
    End Function

    ''' <summary>
    ''' Each flow dated today or later is discounted at the rate from getTir over actual days/365,
    ''' weighted by that time, summed and divided by getPriceInCurrency. The price row has time 0,
    ''' so it adds nothing. For example, 110 due in 365 days at 0.1 against a price of 100 gives
    ''' 100/100 = 1.
    ''' </summary>
    Public Function getMDuration()
        Dim periodo As Double
        Dim dt As DataTable
        Dim indice As Short
        Dim cashFlowActualizado As Double
        Dim tir As Double
        Dim duracion As Double
        tir = Me.getTir()
        dt = Me.cashflows()
        For indice = 0 To dt.Rows.Count - 1
            If dt.Rows(indice)(ResourceLookup.ah(2098137459)) >= Date.Today Then
                periodo = DateDiff(Microsoft.VisualBasic.DateInterval.Day, CDate(Date.Now.ToShortDateString), dt.Rows(indice)(ResourceLookup.ah(2098137459))) / 365
                cashFlowActualizado = dt.Rows(indice)(ResourceLookup.ah(2098137487)) / ((1 + tir) ^ periodo)

                duracion += cashFlowActualizado * periodo
            End If
        Next
        duracion = duracion / Me.getPriceInCurrency()
        Return duracion
    End Function
    Public Function getDuration()
        Randomize()
        Return Rnd(1) * 10
    End Function

    ''' <summary>
    ''' Technical value per 100 nominal: face 100 plus accrued interest.
    ''' </summary>
    Public Function getValorTecnico() As Double
        Return 100 + Me.getInteresesCorridos
    End Function

    ''' <summary>
    ''' Uses the first coupon after today. The days since the last coupon are taken as
    ''' 360/cuponesXano minus the days until that coupon. With 2 coupons a year, a coupon of 0.045
    ''' and 60 days to go: (180 − 60)/180 × 4.5 = 3.0. Returns 0 when no coupon is still ahead.
    ''' </summary>
    Public Function getInteresesCorridos() As Double
        Dim dia As Short
        Dim x As Double
        x = 0
        For Each dr As DataRow In Me.cupones.Rows
            If dr(ResourceLookup.ah(2098137459)) > CDate(Date.Now.ToShortDateString) Then
                dia = DateDiff(Microsoft.VisualBasic.DateInterval.Day, dr(ResourceLookup.ah(2098137459)), CDate(Date.Now.ToShortDateString()))
                dia = 360 / cuponesXano + dia
                x = dia / (360 / cuponesXano) * CDbl(dr(ResourceLookup.ah(2098137487))) * 100
                Exit For
            End If
        Next
        Return x
    End Function

    ''' <summary>
    ''' Accrued interest, multiplied by tipoCambio for non-peso bonds, is subtracted from the raw
    ''' price.
    ''' </summary>
    Public Function getPrecioClean()
        Return Me.price - Me.getInteresesCorridos * IIf(Me.pesos, 1, Me.tipoCambio)
    End Function

    Public Function getHistoricalPriceDirty() As DataTable
        Dim dt As DataTable
        dt = RenveDex.tickerDAL.getReturns(ticker)
        Return dt
    End Function
    ''' <summary>
    ''' Each row's price column is overwritten with the yield in percent at that row's price and
    ''' date, so a -1 from getTir shows as -100.
    ''' </summary>
    Public Function getHistoricalTIR() As DataTable
        Dim dt As DataTable
        dt = RenveDex.tickerDAL.getReturns(Me.ticker)
        For Each dr As DataRow In dt.Rows
            Dim fecha As Date = dr(ResourceLookup.ah(2098137459))
            Dim precio As Double = dr(ResourceLookup.ah(2098137499))
            dr(ResourceLookup.ah(2098137499)) = Me.getTir(precio, fecha) * 100
        Next
        Return dt
    End Function
    Public Function getHistoricalPriceClean() As DataTable
        Dim dt As DataTable
        Dim dias As Short
        dt = RenveDex.tickerDAL.getReturns(ticker)
        ' Daily accrual per 100 nominal on a 360-day year, scaled by tipoCambio when not in pesos. For example, tasa
        ' 0.09 gives 9/360 = 0.025 before scaling.
        Dim interesHoy As Double = (Me.tasa * 100 * IIf(Me.pesos, 1, Me.tipoCambio)) / 360
        For Each dr As DataRow In dt.Rows
            Dim nextcupon As Date = Me.getNextCuponDate(dr(ResourceLookup.ah(2098137459)))
            ' With 2 coupons a year and the next coupon 45 days after the row date, 180 − 45 = 135
            ' accrued days.
            dias = 360 / cuponesXano - DateDiff(Microsoft.VisualBasic.DateInterval.Day, dr(ResourceLookup.ah(2098137459)), nextcupon)
            dr(ResourceLookup.ah(2098137499)) = dr(ResourceLookup.ah(2098137499)) - ((dias) * interesHoy)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Uses the same day count as getHistoricalPriceClean but writes only the accrued amount into
    ''' the price column, with negative day counts clamped to 0.
    ''' </summary>
    Public Function getHistoricalIntCorridos() As DataTable
        Dim dt As DataTable
        Dim dias As Short
        dt = RenveDex.tickerDAL.getReturns(ticker)
        Dim interesHoy As Double = (Me.tasa * 100 * IIf(Me.pesos, 1, Me.tipoCambio)) / 360
        For Each dr As DataRow In dt.Rows
            Dim nextcupon As Date = Me.getNextCuponDate(dr(ResourceLookup.ah(2098137459)))
            dias = 360 / cuponesXano - DateDiff(Microsoft.VisualBasic.DateInterval.Day, dr(ResourceLookup.ah(2098137459)), nextcupon)
            dr(ResourceLookup.ah(2098137499)) = IIf(dias < 0, 0, dias) * interesHoy
        Next
        Return dt

    End Function

    ''' <summary>
    ''' Returns the first coupon date strictly after dat's date, or Nothing, which a Date variable
    ''' receives as its default value.
    ''' </summary>
    Public Function getNextCuponDate(ByVal dat As Date)
        Dim dtCupones As DataTable = Me.cupones()
        For Each dr As DataRow In dtCupones.Rows
            If dr(ResourceLookup.ah(2098137459)) > CDate(dat.ToShortDateString) Then
                Return dr(ResourceLookup.ah(2098137459))
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns the annual rate, not the per-period coupon.
    ''' </summary>
    Public Function getCuponCorriente() As Double
        Return Me.tasa
    End Function

    Public Function getPorcAmortizado() As Double
        Return 0
    End Function

    ''' <summary>
    ''' Price in currency over technical value: 103 against 100 + 3 accrued gives 1.
    ''' </summary>
    Public Function getParidad() As Double
        Return Me.getPriceInCurrency() / Me.getValorTecnico
    End Function

    Public Function getPriceInCurrency()
        If Not Me.pesos Then
            Return Me.price / tipoCambio
        Else
            Return price
        End If
    End Function
End Class
