''' <summary>
''' Holds process-wide shared settings: commissions, volatility inputs, binomial nodes, the futures
''' contract and ticker in use, and a lazily grown list of yield-curve scenarios. getTasasEscenario
''' indexes from 1 on indiceTasaEscenario and appends one scenario built from yield only when the
''' index is past the list end. An index below 1, or more than one past the end, fails when
''' indexing.
''' </summary>
Public Class Broker
    Shared tasasEscenario As New ArrayList
    Shared Function getTasasEscenario() As escenarioYieldCurve
        If indiceTasaEscenario > tasasEscenario.Count Then
            tasasEscenario.Add(New escenarioYieldCurve(indiceTasaEscenario, False, yield))
        End If
        Return tasasEscenario(indiceTasaEscenario - 1)
    End Function
    Public Shared comisionEjercicioMinima As Double
    Public Shared comisionEjercicioXinstrumento As Double
    Public Shared comisionOpcionMinima As Double
    Public Shared comisionOpcionXinstrumento As Double
    Public Shared indiceTasaEscenario As Integer
    Public Shared yield As New yieldCurve(True, Nothing)
    Public Shared volatilidadAUsar As Double = 0
    Public Shared volSmile As ArrayList
    Public Shared volSmilePrice As Double
    Public Shared binomialNodes As New ArrayList
    Public Shared futuroAUsar As Futuro
    Public Shared tickerEnUso As String
End Class
