Imports System.Drawing
Imports System.Drawing.Drawing2D
Public Class gaussGraph
    Public Shared Function drawGaussFunction(ByVal desv As Double, ByVal mean As Double, ByRef gr As Graphics, ByVal conf As gaussChartConfig)

        Dim alpha As Double = 1.0
        ' Curve height scale; a desv of zero gives an infinite f.
        Dim f As Double = alpha / (desv * Math.Sqrt(360))
        Dim x As Double
        x = -5
        Dim y As Double
        ' The loop runs conf.x + 1 times and x is advanced before use, so with conf.x = 200 the
        ' samples go from -4.95 to 5.05.
        For i As Integer = 0 To conf.x
            ' Step is 10/conf.x per column; conf.x = 200 steps 0.05 from about -5 to 5.
            x = x + 10 / conf.x
            y = f * Math.Exp(-(Math.Pow((x - mean), 2) / (2 * (Math.Pow(desv, 2)))))
            Dim xi As Integer = i + conf.desplazamientoX
            ' Subtracted because screen y grows downward.
            Dim yi As Integer = conf.y - y * conf.factorMultiplicacionY
            ' A 2x2 arc spanning one degree marks each sample as a dot.
            gr.DrawArc(Pens.Black, xi, yi, 2, 2, 1, 1)
        Next

        ' Always returns True.
        Return True

    End Function
End Class
