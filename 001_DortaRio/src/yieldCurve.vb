' Holds a rate curve at seven tenors, from three months to thirty years. The rates are loaded from
' the PrileLia yahoo source, copied from another curve, or left at zero.
' getTasaInterpolacionLineal reads a rate at any day count by straight-line interpolation between
' tenors. getForward builds a new curve from differences of accumulated rates, each found through
' that interpolation.
Imports PrileLia

Public Class yieldCurve

  Public SixMonths As Double = 0
  Public ThreeMonths As Double = 0
  Public TwoYears As Double = 0
  Public ThreeYears As Double = 0
  Public FiveYears As Double = 0
  Public TenYears As Double = 0
  Public ThirtyYears As Double = 0

  ''' <summary>
  ''' With loadOnline False and no modelo, every tenor stays 0; getForward starts from such a blank
  ''' curve.
  ''' </summary>
  Sub New(Optional ByVal loadOnline As Boolean = True, Optional ByVal modelo As yieldCurve = Nothing)

    If loadOnline Then
      Dim tmpYahoo As New PrileLia.yahoo
      ' getYieldCurveData runs once before the getters, and each getter call builds its own key.
      tmpYahoo.getYieldCurveData(utils.getKey())
      Me.ThreeMonths = tmpYahoo.get3Months(utils.getKey())
      Me.SixMonths = tmpYahoo.get6Months(utils.getKey)
      Me.TwoYears = tmpYahoo.get2Years(utils.getKey)
      Me.ThreeYears = tmpYahoo.get3Years(utils.getKey)
      Me.FiveYears = tmpYahoo.get5Years(utils.getKey)
      Me.TenYears = tmpYahoo.get10Years(utils.getKey)
      Me.ThirtyYears = tmpYahoo.get30Years(utils.getKey)
    ElseIf Not modelo Is Nothing Then
      Me.ThreeMonths = modelo.ThreeMonths
      Me.SixMonths = modelo.SixMonths
      Me.TwoYears = modelo.TwoYears
      Me.ThreeYears = modelo.ThreeYears
      Me.FiveYears = modelo.FiveYears
      Me.TenYears = modelo.TenYears
      Me.ThirtyYears = modelo.ThirtyYears
    End If

  End Sub

  ''' <summary>
  ''' Interpolates between the two tenors around dias, measured in 365-day years. Under 90 days it
  ''' runs from a rate of 0 at day 0. For example, ThreeMonths 2 and SixMonths 3 at 135 days give 2
  ''' + (1/90)*45 = 2.5.
  ''' </summary>
  Function getTasaInterpolacionLineal(ByVal dias As Integer)

    Dim dia1 As Double = 0
    Dim dia2 As Double = 0
    Dim tasa1 As Double = 0
    Dim tasa2 As Double = 0

    If dias <= 90 Then
      dia1 = 0
      dia2 = 90
      tasa1 = 0
      tasa2 = Me.ThreeMonths
    End If

    If (dias > 90) And (dias <= 180) Then
      dia1 = 90
      dia2 = 180
      tasa1 = Me.ThreeMonths
      tasa2 = Me.SixMonths
    End If

    If (dias > 180) And (dias <= 730) Then
      dia1 = 180
      dia2 = 730
      tasa1 = Me.SixMonths
      tasa2 = Me.TwoYears
    End If

    If (dias > 730) And (dias <= 1095) Then
      dia1 = 730
      dia2 = 1095
      tasa1 = Me.TwoYears
      tasa2 = Me.ThreeYears
    End If

    If (dias > 1095) And (dias <= 1825) Then
      dia1 = 1095
      dia2 = 1825
      tasa1 = Me.ThreeYears
      tasa2 = Me.FiveYears
    End If

    If (dias > 1825) And (dias <= 3650) Then
      dia1 = 1825
      dia2 = 3650
      tasa1 = Me.FiveYears
      tasa2 = Me.TenYears
    End If

    If (dias > 3650) And (dias <= 10950) Then
      dia1 = 3650
      dia2 = 10950
      tasa1 = Me.TenYears
      tasa2 = Me.ThirtyYears
    End If

    ' Beyond thirty years the rate is held flat at ThirtyYears.
    If dias > 10950 Then
      Return Me.ThirtyYears
    End If

    Return tasa1 + ((tasa2 - tasa1) / (dia2 - dia1)) * (dias - dia1)

  End Function

  ''' <summary>
  ''' retorna la curva del futuro a un maturity en dias.
  ''' Los maturities tienen que ser multiplo de 365.
  ''' </summary>
  ''' <param name="maturity">Futuro</param>
  ''' <returns></returns>
  ''' <remarks></remarks>
  Function getForward(ByVal maturity As Integer) As yieldCurve

    Dim tmpYieldCurve As New yieldCurve(False)

    ' tasaAcumulada multiplies maturity by 365, so maturity counts years. a1 covers maturity plus
    ' 90 days, and a2 covers maturity alone.
    Dim a1 As Double = CDbl(tasaAcumulada(90, maturity))
    Dim a2 As Double = CDbl(tasaAcumulada(0, maturity))

    ' For example, with maturity 1, a rate of 4 at 455 days and 3.5 at 365 days: a1 is 4*455/365 ≈
    ' 4.986 and a2 is 3.5. The forward is 1.486 / (90/365) ≈ 6.03.
    tmpYieldCurve.ThreeMonths = tasaForward(a1, a2, 90 / 365)

    a1 = CDbl(tasaAcumulada(180, maturity))
    a2 = CDbl(tasaAcumulada(0, maturity))
    tmpYieldCurve.SixMonths = tasaForward(a1, a2, 180 / 365)

    a1 = CDbl(tasaAcumulada(365 * 2, maturity))
    a2 = CDbl(tasaAcumulada(0, maturity))
    ' From two years on, plazo is given in whole years, matching the 365*n days added to a1.
    tmpYieldCurve.TwoYears = tasaForward(a1, a2, 2)

    a1 = CDbl(tasaAcumulada(365 * 3, maturity))
    a2 = CDbl(tasaAcumulada(0, maturity))
    tmpYieldCurve.ThreeYears = tasaForward(a1, a2, 3)

    a1 = CDbl(tasaAcumulada(365 * 5, maturity))
    a2 = CDbl(tasaAcumulada(0, maturity))
    tmpYieldCurve.FiveYears = tasaForward(a1, a2, 5)

    a1 = CDbl(tasaAcumulada(365 * 10, maturity))
    a2 = CDbl(tasaAcumulada(0, maturity))
    tmpYieldCurve.TenYears = tasaForward(a1, a2, 10)

    a1 = CDbl(tasaAcumulada(365 * 30, maturity))
    a2 = CDbl(tasaAcumulada(0, maturity))
    tmpYieldCurve.ThirtyYears = tasaForward(a1, a2, 30)

    Return tmpYieldCurve

  End Function

  ''' <summary>
  ''' Rate at the total day count, times that span in years, gives the accumulated rate.
  ''' </summary>
  Private Function tasaAcumulada(ByVal dias As Integer, ByVal anos As Integer)
    Return getTasaInterpolacionLineal(dias + (anos * 365)) * ((dias + anos * 365) / 365)
  End Function

  ''' <summary>
  ''' The accumulated difference divided by the period length in years gives the forward rate for
  ''' that period.
  ''' </summary>
  Private Function tasaForward(ByVal acumuladaLarga As Double, ByVal acumuladaCorta As Double, ByVal plazo As Double)
    Return (acumuladaLarga - acumuladaCorta) / plazo
  End Function

End Class
