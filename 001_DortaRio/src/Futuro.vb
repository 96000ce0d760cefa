' Models a futures contract as an instrument whose theoretical price is the spot compounded
' continuously at the curve rate for its maturity, on a 360-day year. The scenario price just
' reprices against the scenario curve, so the original curve has no effect on it.
Imports PrileLia
Imports SelbeNorGetDataGateway

Public Class Futuro

    Inherits instrumento

    Public type As FutureType
    Public vencimiento As Integer = 0
    Public spot As Double
    Public tasa As Double
    Public precio As Double
    Public strVencimiento As String

    Public Sub New(ByVal count As Integer)

        MyBase.New(count)

    End Sub

    Public Overrides Function costoInicial() As Double

        Return 0

    End Function

    Public Overrides Function getCashflow(ByVal price As Double, Optional ByVal payoff As Boolean = False, Optional ByVal noContract As Boolean = False) As Double

    End Function

    Public Overrides Function getCashflowNow(Optional ByVal payoff As Boolean = False) As Double

    End Function

    Public Overrides Function getInstrumentReference() As String

        Return "futuros"

    End Function

    Public Overrides Function getInstrumentType() As String

        Return "futuros"

    End Function

    Public Overrides Function getInstrumentTypeCode() As Integer

        Return 4

    End Function

    Public Overrides Function getPointsToEvaluate() As System.Collections.ArrayList

    End Function

    Function getPrecioTeorico(ByVal tasas As yieldCurve)

        ' This local tasa hides the field of the same name. The rate is read from the curve at
        ' vencimiento by linear interpolation.
        Dim tasa As Double = tasas.getTasaInterpolacionLineal(vencimiento)

        ' The rate is in percent: spot 100, rate 5 and vencimiento 180 give 100 × e^(0.05 × 0.5) ≈
        ' 102.53.
        Return spot * Math.Exp(tasa / 100 * (vencimiento / 360))

    End Function

    ''' <summary>Theoretical price under the scenario curve tasas.</summary>
    Public Overridable Function getPrecioEscenario(ByVal tasasOriginales As yieldCurve, ByVal tasas As yieldCurve) As Double
        Return getPrecioTeorico(tasas)
    End Function

    Public Overrides Function getValueOfVariable(ByVal var As SelbeNorUtils.TEIVariable, _
    Optional ByVal parameters As System.Collections.ArrayList = Nothing) As Double

    End Function

End Class
