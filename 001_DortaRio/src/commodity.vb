' Prices a commodity future with storage cost given either as a present-value amount or as an
' annual percentage, with -1 marking a field as unset. Each setter clears the other mode, so at
' most one applies. The theoretical price gives an implied convenience yield against the market
' price, and scenario pricing reprices under a new curve while holding that yield fixed.
Imports SelbeNorUtils
Public Class Commodity
    Inherits Futuro
    Private _almacenamientoPorcentaje As Double = -1
    Private _almacenamientoVP As Double = -1
    Public Sub New(ByVal count As Object)
        MyBase.New(count)
    End Sub
#Region "Properties"
    Public Property almacenamientoVP() As Double
        Get
            Return _almacenamientoVP
        End Get
        Set(ByVal value As Double)
            _almacenamientoVP = value
            _almacenamientoPorcentaje = -1
        End Set
    End Property
    Public Property almacenamientoPorcentaje() As Double
        Get
            Return _almacenamientoPorcentaje
        End Get
        Set(ByVal value As Double)
            _almacenamientoPorcentaje = value
            _almacenamientoVP = -1
        End Set
    End Property
#End Region
#Region "Methods"
    Public Function getPrecioTeoricoConAlmacenamiento(ByVal tasas As yieldCurve) As Double
        Dim tasaCurva As Double = tasas.getTasaInterpolacionLineal(Me.vencimiento)
        ' A value of 0 counts as set; only -1 or below falls through. With spot 100, VP 2, curve
        ' rate 10 and 180 days, the result is 102 × e^0.05 ≈ 107.23.
        If Me.almacenamientoVP > -1 Then
            Return (Me.spot + Me.almacenamientoVP) * Math.Exp((tasaCurva / 100) * (Me.vencimiento / 360))
        ElseIf Me.almacenamientoPorcentaje > -1 Then
            Return (Me.spot) * Math.Exp((Me.almacenamientoPorcentaje / 100 + tasaCurva / 100) * (Me.vencimiento / 360))
        End If
        Return Me.getPrecioTeorico(tasas)
    End Function
    Public Function getConvenienceYield(ByVal tasas As Object) As Double
        Dim Fteo As Double = Me.getPrecioTeoricoConAlmacenamiento(tasas)
        ' Annualised on a 360-day basis: a theoretical 107.23 against a price of 105 over 180 days
        ' gives ln(1.0212)/0.5 ≈ 0.042, returned as 4.2.
        Dim tasa As Double = Math.Log(Fteo / Me.precio) / (Me.vencimiento / 360)
        Return tasa * 100
    End Function
    Public Function getPrecioTeoricoConAlmacenamientoAOtraTasa(ByVal tasasOriginales As yieldCurve, ByVal nuevasTasas As yieldCurve) As Double
        Dim tasaCurva As Double = tasasOriginales.getTasaInterpolacionLineal(Me.vencimiento)
        ' The yield comes from the original curve, and the storage-adjusted price under
        ' nuevasTasas is then discounted by it.
        Dim tasaConvenienceYield As Double = Me.getConvenienceYield(tasasOriginales)
        Dim spot As Double = Me.getPrecioTeoricoConAlmacenamiento(nuevasTasas)
        Return spot * Math.Exp(-(tasaConvenienceYield / 100) * (Me.vencimiento / 360))
    End Function
    Public Overrides Function getPrecioEscenario(ByVal tasasOriginales As yieldCurve, ByVal tasas As yieldCurve) As Double
        Return getPrecioTeoricoConAlmacenamientoAOtraTasa(tasasOriginales, tasas)
    End Function
#End Region
End Class
