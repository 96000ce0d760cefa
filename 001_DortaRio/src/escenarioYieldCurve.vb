''' <summary>
''' Pairs a scenario yield curve with the label "escenario #n" and a pen for drawing it. The
''' constructor builds the curve from loadOnline and modelo. setColor then picks the pen from count:
''' fixed colors for 1 to 10, with three grey shades among them, and a random color otherwise,
''' always at width 2.
''' </summary>
Public Class escenarioYieldCurve

    Public descripcion As String
    Public tasas As yieldCurve
    Public color As System.Drawing.Pen
    Public count As Integer

    Public Sub New(ByVal count As Integer, Optional ByVal loadOnline As Boolean = True, Optional ByVal modelo As yieldCurve = Nothing)

        tasas = New yieldCurve(loadOnline, modelo)
        setColor(count)
        Me.count = count
        descripcion = "escenario #" + CStr(count)

    End Sub

    ''' <summary>
    ''' count is converted to Byte here, so a count above 255 or below 0 throws OverflowException.
    ''' </summary>
    Private Sub setColor(ByVal num As Byte)

        Dim c As System.Drawing.Color

        ' Reseeds from the system timer on every call.
        Randomize()

        Select Case num

            Case 1
                c = System.Drawing.Color.Blue

            Case 2
                c = System.Drawing.Color.Gold

            Case 3
                c = System.Drawing.Color.Firebrick

            Case 4
                c = System.Drawing.Color.RosyBrown

            Case 5
                c = System.Drawing.Color.Navy

            Case 6
                c = System.Drawing.Color.DarkMagenta

            Case 7
                c = System.Drawing.Color.PaleVioletRed

            Case 8
                c = System.Drawing.Color.FromArgb(170, 170, 170)

            Case 9
                c = System.Drawing.Color.FromArgb(180, 180, 180)

            Case 10
                c = System.Drawing.Color.FromArgb(190, 190, 190)

            Case Else
                c = System.Drawing.Color.FromArgb(CInt(Rnd() * 255), CInt(Rnd() * 255), CInt(Rnd() * 255))

        End Select

        Dim p As New System.Drawing.Pen(c)
        p.Width = 2
        color = p

    End Sub

End Class
