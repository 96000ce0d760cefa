' Static helpers that fix the chart's price and cashflow ceilings on shared Graph fields, then
' pass each drawing job to Graph. The first suitable instrument drawn sets those ceilings, guarded
' by seteadas, and setearPropiedades scales them afterwards. Portfolio helpers forward a Cartera's
' cashflows, tickers and summary figures to Graph.
Imports DortaRio

Public Class Options
    ''' <summary>
    ''' Once true, later instruments leave the Graph ceilings as they are.
    ''' </summary>
    Public Shared seteadas As Boolean = False
    Private Shared Sub setGraphProps(ByVal der As Object)
        If Not seteadas Then ' To set once only, because necessary to have a subyacente and just once for empty portfolios
            ' Ceilings are twice the underlying and twice the full-position cashflow: subyacente
            ' 50 with 10 contratos of size 100 gives 100 and 100000.
            If der.subyacente <> 0 Then
                Graph.precioMaximo = der.subyacente * 2
                Graph.cashflowMaximo = obtenerMaxCFEscala(der.subyacente, der) * 2
                seteadas = True
            End If
            ' Runs after the branch above, so for type code 1 these values win.
            If der.getInstrumentTypeCode = 1 Then
                Graph.precioMaximo = der.precio * 2
                Graph.cashflowMaximo = der.cotizacion * der.cantidad * 2
                seteadas = True
            End If
            ' Leaves seteadas false, so this branch reapplies on every later call.
            If der.getInstrumentTypeCode = 2 Then
                Graph.precioMaximo = 1
                Graph.cashflowMaximo = der.nominal
            End If
        End If

    End Sub
    ''' <summary>
    ''' Repeated calls compound: two calls with 2 quadruple the ceilings.
    ''' </summary>
    Public Shared Sub setearPropiedades(ByVal escala As Double)
        'escalamos los máximos
        Graph.precioMaximo *= escala
        Graph.cashflowMaximo *= escala
    End Sub


    Public Shared Function dibujarPrecioSubyacente(ByVal der As Derivado, ByRef gr As Graphics)
        setGraphProps(der)
        Graph.dibujarLineaPunteadaVertical(der.subyacente, gr)
    End Function
    ''' <summary>
    ''' Converts a price into an amount for the whole position.
    ''' </summary>
    Private Shared Function obtenerMaxCFEscala(ByVal cf As Double, ByVal y As Derivado) As Double
        Return cf * y.contratos * y.tamanoContrato
    End Function
    Public Shared Function dibujarCashflow(ByVal inst As instrumento, ByRef gr As Graphics, Optional ByVal payoff As Boolean = False) As Object
        setGraphProps(inst)
        Dim cf As ArrayList = inst.getAllCashflows(payoff)
        Graph.dibujarCashflow(inst.color, cf, gr, inst, payoff)
        Return True
    End Function
    Public Shared Function dibujarCashflow(ByVal cartera As Cartera, ByRef gr As Graphics, Optional ByVal payoff As Boolean = False) As Object
        'dibujamos cashflow
        Dim cf As ArrayList = cartera.getAllCashflows(payoff, False)

        ' The portfolio line gets a thick red pen instead of an instrument colour.
        Dim cartPen As New Pen(Color.Red)
        cartPen.Width = 3

        Graph.dibujarCashflow(cartPen, cf, gr, cartera, payoff)
        Return True
    End Function
    Public Shared Function dibujarTickerReferencia(ByVal cartera As Cartera, ByRef gr As Graphics) As Object
        Dim pos As Integer = 0
        ' pos advances once per instrument, giving each ticker its own legend row.
        For Each inst As instrumento In cartera.getCartera()
            Graph.dibujarTickerReferencia(inst.ticker, inst.color.Brush, pos, gr)
            pos += 1
        Next
        Return True
    End Function
    Public Shared Function dibujarTickerReferencia(ByVal inst As instrumento, ByRef gr As Graphics) As Object
        Dim ticker As String = inst.getInstrumentReference
        Dim brush As Brush = inst.color.Brush
        Graph.dibujarTickerReferencia(ticker, brush, inst.position, gr)
        Return True
    End Function
    Public Shared Function dibujarInfoCartera(ByVal cartera As Cartera, ByRef gr As Graphics)
        Graph.dibujarCostoCartera(cartera.getInitialCost, gr)
        ' MaxValue and MinValue mark an unbounded result and show as n/a.
        Graph.dibujarMaxCartera(IIf(cartera.getMaxProfit = Double.MaxValue, "n/a", Format(cartera.getMaxProfit, "0.00") & " €"), gr)
        Graph.dibujarMinCartera(IIf(cartera.getMaxLost = Double.MinValue, "n/a", Format(cartera.getMaxLost, "0.00") & " €"), gr)
        ' Code 1 reads Dentro; anything else reads Fuera.
        Graph.dibujarSituacionProfit(IIf(cartera.getSituationProfit = 1, "Dentro", "Fuera"), gr)
        Graph.dibujarSituacionPayoff(IIf(cartera.getSituationPayOff = 1, "Dentro", "Fuera"), gr)
        Dim tramos As New ArrayList
        Dim situacion As New ArrayList
        Dim cfvalores As New ArrayList
        ' Fills the three lists in place for Graph.dibujarTramos.
        cartera.getTramosProfit(tramos, situacion, cfvalores)
        Graph.dibujarTramos(cfvalores, tramos, situacion, gr)
        Return True
    End Function
End Class
