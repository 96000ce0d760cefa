' Models a listed stock option position: strike, call or put, long or short, underlying price,
' premium quotes, and contract count and size. Cash flows combine the premium leg and the
' intrinsic value, each scaled by xContrato and adjusted by broker commissions through the two
' subytovencimiento overloads. Binomial values come from a NodoBinomial root, and getBinomialCurve
' samples them over a price grid.
Imports System.Drawing
Imports SelbeNorUtils
Imports SelbeNorUtils.SelbeNorUtils
Imports SelbeNorGetDataGateway
Imports RenveDex
Public Class Derivado
    Inherits instrumento

    Public strike As Double
    Public _prima As Double
    Public bid As Double
    Public ask As Double
    Public _call As Boolean 'call=true/put=false
    Public subyacente As Double
    Public contratos As Integer = 1
    Public tamanoContrato As Integer = 100
    Public diasVencimiento As Integer = 0
    Sub New(ByVal count As Integer)
        MyBase.New(count)
    End Sub
    Sub New(ByVal _ticker As String)
        MyBase.New(0)
        Me.ticker = _ticker
    End Sub
    Public Overloads Shared Function getDerivadoByTicker(ByVal ticker As String)
        Dim der As New Derivado(0)
        ' The fourth character (index 3) is the call flag, and the four characters from 1-based
        ' position 5 are the strike text.
        der._call = IIf(ticker.Chars(3) = "C", True, False)
        der.strike = convertNumber(Mid(ticker, 5, 4))
        der._long = True
        der.contratos = 1


        Dim pricer As New SelbeNorGetDataGateway.SelbeNorGetDataGateway
        pricer.ticker = Mid(ticker, 1, 3).Replace(".BA", String.Empty)
        ' The same gateway is reused, so the underlying price is read before the second getData
        ' replaces price.
        pricer.getData(pricer.ticker)
        der.subyacente = pricer.price

        pricer.ticker = ticker
        pricer.getData(ticker)
        der.prima = pricer.price

        Return der
    End Function
    Public Property prima() As Double
        Get
            ' Long positions use the ask and short positions use the bid; the setter sets both to
            ' one quote.
            Return IIf(Me._long, Me.ask, Me.bid)
        End Get
        Set(ByVal value As Double)
            Me.ask = value
            Me.bid = value
            _prima = value
        End Set
    End Property
    ''' <summary>
    ''' levels is rounded to Integer, and u is passed before d to NodoBinomial.
    ''' </summary>
    Public Function getBinomialValue(ByVal americano As Boolean, ByVal price As Double, ByVal levels As Double, ByVal d As Double, ByVal u As Double, ByVal rf As Double, ByVal t As Double)
        Dim stockvalue As String = String.Empty
        Dim Text As String = String.Empty
        Dim lev As Integer = levels
        Dim con As Object = Me
        Dim nod As NodoBinomial = New NodoBinomial(stockvalue, Text, americano, lev, con, 0, u, d, rf, t, -1, price, Nothing, Nothing)
        Return nod.NodeValue
    End Function
    Public Function getBinomialCurve(ByVal americano As Boolean, ByVal levels As Double, ByVal d As Double, ByVal u As Double, ByVal rf As Double, ByVal t As Double)
        ' Samples 201 prices i × strike/100 for i = 0 to 200, from 0 up to twice the strike. Each
        ' Add boxes a copy of the PointF, so reusing vector leaves earlier points unchanged.
        Dim vector As New PointF
        Dim Ki As Double = Me.strike / 100
        Dim ar As New ArrayList
        Dim i As Integer = 0
        Do
            Dim stockPrices As Integer = i
            vector.X = stockPrices * Ki
            vector.Y = Me.xContrato(getBinomialValue(americano, vector.X, levels, d, u, rf, t))
            ar.Add(vector)
            i += 1
        Loop Until i > 200
        Return ar
    End Function
    Public Overrides Function getCashflow(ByVal price As Double, Optional ByVal payoff As Boolean = False, Optional ByVal noContract As Boolean = False) As Double
        ' When payoff is True, the premium leg is dropped. A long pays premium plus commission and
        ' receives intrinsic value net of exercise commission, floored at 0. A short receives
        ' premium less commission and takes a non-positive intrinsic loss with no exercise
        ' commission. Example: a long call with strike 100, price 120, premium 5 and one 100-share
        ' contract gives −(500 + commission) + (2000 − exercise commission).
        If Me._long Then
            If Me._call Then
                Return IIf(payoff = False, -subytovencimiento(Me.xContrato(Me.prima, noContract), 0), 0) + Math.Max(Me.subytovencimiento(Me.xContrato(Math.Max(price - Me.strike, 0), noContract)), 0)
            Else
                Return IIf(payoff = False, -subytovencimiento(Me.xContrato(Me.prima, noContract), 0), 0) + Math.Max(Me.subytovencimiento(Me.xContrato(Math.Max(Me.strike - price, 0), noContract)), 0)
            End If
        Else
            If Me._call Then
                Return IIf(payoff = False, subytovencimiento(Me.xContrato(Me.prima, noContract), 1), 0) + Me.subytovencimiento(Me.xContrato(Math.Min(Me.strike - price, 0), noContract))
            Else
                Return IIf(payoff = False, subytovencimiento(Me.xContrato(Me.prima, noContract), 1), 0) + Me.subytovencimiento(Me.xContrato(Math.Min(price - Me.strike, 0), noContract))
            End If
        End If
    End Function
    ''' <summary>
    ''' With one contract of 100, a premium of 5 becomes 500.
    ''' </summary>
    Public Function xContrato(ByVal value As Double, Optional ByVal noContract As Boolean = False) As Double
        Return IIf(noContract = False, value * Me.contratos * Me.tamanoContrato, value)
    End Function
    Private Function subytovencimiento(ByVal d As Double, ByVal i As Integer) As Double
        ' The commission is a rate on the amount with a broker minimum; i = 0 adds it, and any
        ' other i deducts it.
        Dim comision As Double = Math.Max(d * Broker.comisionOpcionXinstrumento, Broker.comisionOpcionMinima)
        Select Case i
            Case 0 'compra
                Return d + comision
            Case Else 'venta
                Return d - comision
        End Select
    End Function
    Private Function subytovencimiento(ByVal d As Double) As Double
        Dim comision As Double
        ' Only a positive amount bears exercise commission.
        If d > 0 Then
            comision = Math.Max(d * Broker.comisionEjercicioXinstrumento, Broker.comisionEjercicioMinima)
        Else
            comision = 0
        End If
        Return d - comision
    End Function
    Public Overrides Function getInstrumentType() As String
        ' A long call struck at 100 with one contract reads "OC 100 p/1c CI".
        Return IIf(Me._call, "OC", "OP") & " " & Me.strike & " " & "p/" & Me.contratos & "c" & " " & IIf(Me._long, "CI", "CV")
    End Function
    Public Overrides Function getInstrumentTypeCode() As Integer
        Return 0
    End Function
    Public Overrides Function getInstrumentReference() As String
        Return Me.ticker & "-/" & IIf(Me._call, "OC", "OP") & " " & Me.strike & " " & "p/" & Me.contratos & "c" & " " & IIf(Me._long, "CI", "CV")
    End Function
    Public Property costo() As Double
        Get
            If Me._long Then
                Return Me.prima
            End If
            Return -Me.prima
        End Get
        Set(ByVal value As Double)
            ' no hago nada porque la prima al costo es igual
        End Set
    End Property
    Public Overrides Function getCashflowNow(Optional ByVal payoff As Boolean = False) As Double
        Return Me.getCashflow(Me.subyacente, payoff)
    End Function
    Public Function cotaMinimaEuropea(ByVal rf As Double) As Double
        If Me._call Then
            ' The call bound discounts over 365 days and may be negative. The put bound discounts
            ' over 360 days and is also floored by strike minus underlying and by 0. rf is a
            ' decimal rate.
            Return subyacente - Me.strike * Math.Exp(-rf * (Me.diasVencimiento / 365))
        Else
            Return Math.Max(0, Math.Max(((Me.strike * Math.Exp(-rf * (Me.diasVencimiento / 360))) - subyacente), Me.strike - subyacente))
        End If
    End Function

    Public Overrides Function getPointsToEvaluate() As System.Collections.ArrayList
        Dim al As New ArrayList
        ' For strike 100, the points are 0, 70, 80, 90, 100, 110, 120, 130, 500 and 501, ordered
        ' by the iOrder comparer.
        al.Add(0)
        al.Add(Me.strike)
        al.Add(Me.strike + 0.1 * Me.strike)
        al.Add(Me.strike - 0.1 * Me.strike)
        al.Add(Me.strike + 0.2 * Me.strike)
        al.Add(Me.strike - 0.2 * Me.strike)
        al.Add(Me.strike + 0.3 * Me.strike)
        al.Add(Me.strike - 0.3 * Me.strike)
        al.Add(Me.strike * 5)
        al.Add(Me.strike * 5 + 1)
        Dim o As New iOrder
        al.Sort(0, al.Count, o)
        Return al
    End Function

    Public Overrides Function costoInicial() As Double
        Return Me.xContrato(Me.costo)
    End Function

    Public Function getTeoricalByPutCallParity(ByVal type As putCallParityType, ByVal der As Derivado, ByVal stock As Double, ByVal tasa As Double) As PutCallParityInterval
        Dim par As New PutCallParityInterval
        ' Only EuropeanProtected is handled, and other types return Nothing. der supplies the
        ' opposite option's premium; a call is that premium plus stock minus the discounted
        ' strike, and a put is the reverse.
        Select Case type
            Case putCallParityType.EuropeanProtected
                If Me._call Then
                    par.cotaMinima = der.prima + stock - Bono.traerAValorPresente(Me.strike, tasa, Me.diasVencimiento)
                Else
                    par.cotaMinima = der.prima - stock + Bono.traerAValorPresente(Me.strike, tasa, Me.diasVencimiento)
                End If
                par.cotaMaxima = par.cotaMinima
                Return par
        End Select
        Return Nothing
    End Function
    Public Overrides Function getValueOfVariable(ByVal var As TEIVariable, Optional ByVal parameters As System.Collections.ArrayList = Nothing) As Double
        ' Codes are 0 for strike, 1 for days to expiry and 2 for premium; any other code reaches
        ' End Function and yields 0.
        Dim v As String = LCase(var)
        Select Case v
            Case 0
                Return Me.strike
            Case 1
                Return Me.diasVencimiento
            Case 2
                Return Me.prima
        End Select
    End Function
End Class
