' Draws a price chart into a caller-supplied Graphics from a table of dated rows:
' dibujarVolatilidades turns each row into PointF values (X counts date intervals back from now, Y
' is a price, volume or overlay value). It then calls dibujarLineaRetornos once per series, and
' that method maps each point to pixels with getXByPointF and getyByPointF. The price tables
' gathered in arrRetornos fix the shared vertical scale, so the close, open, high, low and overlay
' lines all line up. Optional dated ranges are shaded and labelled, and dibujarCuadricula adds a
' grid whose price labels come from getPriceByY. An empty table gets a no-data message instead.
Imports System.Drawing

Public Class graphVolatilidades
    ''' <summary>
    ''' Returns True on every path; the return value carries no status. Point lists are built in one
    ''' pass so that every series gets the same X for a given row.
    ''' </summary>
    Public Shared Function dibujarVolatilidades(ByRef gr As Graphics, retornos As DataTable, config As ReturnsConfig, arrRetornos As ArrayList, functions As ArrayList, dtRangos As DataTable)
        Dim x As Integer
        ' Any value other than asc or desc, in any case, falls back to desc. Later code compares
        ' only against the lowercase forms.
        If LCase(config.orderReturns) <> "asc" And LCase(config.orderReturns) <> "desc" Then config.orderReturns = "desc" Else config.orderReturns = LCase(config.orderReturns)
        If arrRetornos Is Nothing Then
            arrRetornos = New ArrayList()
        End If
        ' If the caller passed a list, the same ArrayList object gets retornos appended, so the
        ' caller sees the added table. Otherwise a new local list holds just this table.
        arrRetornos.Add(retornos)
        Dim contadorArray As Integer = 0
        Dim pointsClose As New ArrayList
        Dim pointsVolumen As New ArrayList
        Dim pointsHigh As New ArrayList
        Dim pointsLow As New ArrayList
        Dim pointsOpen As New ArrayList
        Dim pointsDraw As New ArrayList
        If Not functions Is Nothing Then
            For i = 0 To functions.Count - 1
                pointsDraw.Add(New ArrayList)
            Next
        End If
        Dim maxFecha As Date
        Dim minFecha As Date
        ' An unset Date equals the default Date value. In that case the newest date across all
        ' tables becomes the right edge of the time axis.
        If config.endDate = Nothing Then
            maxFecha = getFechaInicioTraderByArrayList(arrRetornos, config.orderReturns)
        Else
            maxFecha = config.endDate
        End If
        ' The oldest first-traded date across the tables becomes the left edge. Because the scan
        ' starts from now, this date is never later than the current time.
        If config.startDate = Nothing Then
            minFecha = getFechaFinTraderByArrayList(arrRetornos, config.orderReturns)
        Else
            minFecha = config.startDate
        End If
        Dim index As Integer = 0
        If retornos.Rows.Count > 0 Then
            For i = 0 To retornos.Rows.Count - 1
                index = i
                Dim valor As Integer
                ' Under either order, rows are read so that the points run from oldest to newest.
                ' For example, with desc and 3 rows the order of reads is row 2, then row 1, then
                ' row 0.
                If config.orderReturns = "asc" Then
                    valor = i
                Else
                    valor = retornos.Rows.Count - 1 - i
                End If
                ' DateDiff counts the config.dateInterval units from the row date to now, so older
                ' rows get larger X. The left-to-right flip happens later, in getXByPointF.
                pointsClose.Add(New PointF(DateDiff(config.dateInterval, CDate(retornos.Rows(valor)("fecha")), Date.Now), CSng(retornos.Rows(valor)(config.priceField))))
                If config.volumen Then
                    pointsVolumen.Add(New PointF(DateDiff(config.dateInterval, CDate(retornos.Rows(valor)("fecha")), Date.Now), CSng(retornos.Rows(valor)(config.volumeField))))
                End If
                If config.max Then
                    pointsHigh.Add(New PointF(DateDiff(config.dateInterval, CDate(retornos.Rows(valor)("fecha")), Date.Now), CSng(retornos.Rows(valor)(config.highField))))
                End If
                If config.min Then
                    pointsLow.Add(New PointF(DateDiff(config.dateInterval, CDate(retornos.Rows(valor)("fecha")), Date.Now), CSng(retornos.Rows(valor)(config.lowField))))
                End If
                If config.open Then
                    pointsOpen.Add(New PointF(DateDiff(config.dateInterval, CDate(retornos.Rows(valor)("fecha")), Date.Now), CSng(retornos.Rows(valor)(config.openField))))
                End If
                contadorArray = 0
                If Not functions Is Nothing AndAlso functions.Count > 0 Then
                    For Each item As functionOnGraph In functions
                        ' Each overlay reads its own table at position i (unreversed) from column
                        ' precio_cierre_d. That table must have at least as many rows as retornos.
                        pointsDraw.Item(contadorArray).Add(New PointF(DateDiff(config.dateInterval, CDate(retornos.Rows(valor)("fecha")), Date.Now), CSng(item.returns.Rows(index)("precio_cierre_d"))))
                        contadorArray += 1
                    Next
                End If
                x += 1
            Next
            Dim PREN As New Pen(config.colorReturns)
            PREN.Width = config.penWidth
            ' Only the main close line receives dtRangos, so range shading and range labels are
            ' drawn once. It also receives min and max as 0, but these are not used, because
            ' minFecha and maxFecha are always set here.
            dibujarLineaRetornos(pointsLow, pointsHigh, pointsClose, gr, PREN, config, arrRetornos, minFecha, maxFecha, 0, 0, dtRangos)
            contadorArray = 0
            If Not functions Is Nothing Then
                For Each item As functionOnGraph In functions
                    ' The same list is passed for all three point arguments. Passing arrRetornos
                    ' puts the overlay on the price scale rather than on its own.
                    dibujarLineaRetornos(pointsDraw.Item(contadorArray), pointsDraw.Item(contadorArray), pointsDraw.Item(contadorArray), gr, New Pen(item.color), config, arrRetornos, minFecha, maxFecha)
                    contadorArray += 1
                Next
            End If
            ' Volume has no table list, so it scales to its own min and max and fills the full
            ' height, independent of price.
            If config.volumen Then dibujarLineaRetornos(pointsVolumen, pointsVolumen, pointsVolumen, gr, Pens.Gold, config, Nothing, minFecha, maxFecha)
            If config.open Then dibujarLineaRetornos(pointsLow, pointsHigh, pointsOpen, gr, Pens.Blue, config, arrRetornos, minFecha, maxFecha)
            If config.max Then dibujarLineaRetornos(pointsLow, pointsHigh, pointsHigh, gr, Pens.Green, config, arrRetornos, minFecha, maxFecha)
            If config.min Then dibujarLineaRetornos(pointsLow, pointsHigh, pointsLow, gr, Pens.Orange, config, arrRetornos, minFecha, maxFecha)
            If config.showCuadricula Then dibujarCuadricula(False, config, gr, arrRetornos)
        Else
            ponerMascaraSinDatos(gr, config)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Returns the oldest date found: the last row under desc, the first row under asc. Tables with
    ''' no rows are skipped.
    ''' </summary>
    Private Shared Function getFechaFinTraderByArrayList(x As ArrayList, y As String) As Date
        Dim n As Date = Date.Now

        For Each item As DataTable In x
            If item.Rows.Count Then
                If IIf(y = "desc", item.Rows.Item(item.Rows.Count - 1).Item("fecha"), item.Rows.Item(0).Item("fecha")) < n Then
                    If y = "desc" Then
                        n = item.Rows.Item(item.Rows.Count - 1).Item("fecha")
                    Else
                        n = item.Rows.Item(0).Item("fecha")
                    End If
                End If
            End If
        Next
        Return n
    End Function
    ''' <summary>
    ''' The test always reads row 0, but the stored date is row 0 under desc and the last row under
    ''' asc. The result is the latest date, and 1900-01-01 if every table is empty.
    ''' </summary>
    Private Shared Function getFechaInicioTraderByArrayList(x As ArrayList, y As String) As Date
        Dim n As New Date(1900, 1, 1)
        For Each item As DataTable In x
            If item.Rows.Count Then
                If item.Rows.Item(0).Item("fecha") > n Then
                    If y = "desc" Then
                        n = item.Rows.Item(0).Item("fecha")
                    Else
                        n = item.Rows.Item(item.Rows.Count - 1).Item("fecha")
                    End If
                End If
            End If
        Next
        Return n
    End Function
    ''' <summary>
    ''' A non-zero config.minPrice overrides the scan. Otherwise every row of every table is
    ''' checked. With no rows at all the result stays at Double.MaxValue.
    ''' </summary>
    Private Shared Function getMinDoubleInArrayListForColumn(x As ArrayList, y As ReturnsConfig) As Double
        Dim n As Double = Double.MaxValue
        If y.minPrice = 0 Then
            For Each item As DataTable In x
                For Each row As DataRow In item.Rows
                    If row.Item(y.priceField) < n Then
                        n = row.Item(y.priceField)
                    End If
                Next
            Next
        Else
            Return y.minPrice
        End If
        Return n
    End Function
    ''' <summary>
    ''' A non-zero config.maxPrice overrides the scan, in the same way as the minimum. With no rows
    ''' the result stays at Double.MinValue.
    ''' </summary>
    Private Shared Function getMaxDoubleInArrayListForColumn(x As ArrayList, y As ReturnsConfig) As Double
        Dim n As Double = Double.MinValue
        If y.maxPrice = 0 Then
            For Each item As DataTable In x
                For Each row As DataRow In item.Rows
                    If row.Item(y.priceField) > n Then
                        n = row.Item(y.priceField)
                    End If
                Next
            Next
        Else
            Return y.maxPrice
        End If
        Return n
    End Function
    ''' <summary>
    ''' Points are plotted in list order, and each is joined to the previous one. The optional range
    ''' table is changed in place: it gains two numeric date columns.
    ''' </summary>
    Public Shared Function dibujarLineaRetornos(pointsMin As ArrayList, pointsMax As ArrayList, pointsDraw As ArrayList, ByRef gr As Graphics, color As Pen, config As ReturnsConfig, arrRetornos As ArrayList, Optional minFecha As Date = Nothing, Optional maxFecha As Date = Nothing, Optional min As Double = 0, Optional max As Double = 0, Optional dtRangos As DataTable = Nothing)
        If Not dtRangos Is Nothing Then
            ' These columns are added without a type, and they are refilled on every call from
            ' fecha_i and fecha_fin. A range with no end keeps its end column null, which means it
            ' is open-ended.
            If Not dtRangos.Columns.Contains("fecha_numerico") Then
                dtRangos.Columns.Add("fecha_numerico")
            End If
            If Not dtRangos.Columns.Contains("fecha_fin_numerico") Then
                dtRangos.Columns.Add("fecha_fin_numerico")
            End If
            For Each item As DataRow In dtRangos.Rows
                item.Item("fecha_numerico") = DateDiff(config.dateInterval, item.Item("fecha_i"), Date.Now)
                If Not IsDBNull(item.Item("fecha_fin")) Then
                    item.Item("fecha_fin_numerico") = DateDiff(config.dateInterval, item.Item("fecha_fin"), Date.Now)
                End If
            Next
        End If
        Dim lastColor As Integer = -1
        Dim MPrimerLetrero As Integer = 0
        Dim NPrimerLetrero As Integer = 0
        Dim max_y As Double
        Dim min_y As Double
        ' Without a table list the scale comes from the points' own Y values; otherwise it comes
        ' from priceField across every table. Overlays are therefore drawn on the price scale.
        If arrRetornos Is Nothing Then
            min_y = getMaxMinPointF(False, False, pointsDraw) * config.lowerPricePercent
            max_y = getMaxMinPointF(True, False, pointsDraw) * config.upperPricePercent
        Else
            min_y = getMinDoubleInArrayListForColumn(arrRetornos, config) * config.lowerPricePercent
            max_y = getMaxDoubleInArrayListForColumn(arrRetornos, config) * config.upperPricePercent
        End If


        Dim x As Integer = 0
        Dim y As Integer = 0
        Dim lastX As Integer = 0
        Dim lastY As Integer = 0
        Dim contadorArray As Integer = 0, actualX As Integer = 0, indexRango As Integer = -1
        ' contadorArray counts the points drawn so far. It is also used as the row position when
        ' looking up the date label.
        For Each draw In pointsDraw
            Dim point As PointF
            point = draw
            Dim indexDtRango As Integer
            If Not dtRangos Is Nothing Then
                indexRango = -1
                indexDtRango = dtRangos.Rows.Count
                ' indexDtRango counts down, so row r gets Count-1-r. If several ranges match, the
                ' last matching row wins. That same reversed index picks the colour from
                ' config.colorRangos.
                For Each item As DataRow In dtRangos.Rows
                    indexDtRango -= 1
                    ' Larger X means older. So the point is inside a range when the range start is
                    ' older than it and the end is either missing or newer than it.
                    If item.Item("fecha_numerico") > point.X And (IsDBNull(item.Item("fecha_fin_numerico")) OrElse item.Item("fecha_fin_numerico") < point.X) Then
                        indexRango = indexDtRango
                    End If
                Next
            End If

            Dim maxFechaInt As Object = DateDiff(config.dateInterval, maxFecha, Date.Now)
            Dim minFechaint As Object = DateDiff(config.dateInterval, minFecha, Date.Now)
            ' The top bound uses StartXVolatilidades+50 when the Y axis is shown. The bottom bound
            ' is lifted by 30 pixels when the X axis is shown, to leave room for the date labels.
            y = getyByPointF(point, max_y, min_y, IIf(config.showEjeY, config.StartXVolatilidades + 50, config.StartYVolatilidades), IIf(config.showEjeX, config.EndYVolatilidades - 30, config.EndYVolatilidades))
            ' Both dates are unset only for direct callers. The X scale then comes from the min
            ' and max arguments, which default to 0; getXByPointF then falls back to the left
            ' edge.
            If minFecha = Nothing And maxFecha = Nothing Then
                x = getXByPointF(point, max, min, IIf(config.showEjeY, config.StartXVolatilidades + 50, config.StartYVolatilidades), config.EndXVolatilidades)
            Else
                ' Here min is the older date's count and max the newer one's. Example: dates 100
                ' and 0 days back, edges 50 and 650, a point 25 days back gives
                ' 50+(25-100)/(0-100)*600 = 500.
                x = getXByPointF(point, maxFechaInt, minFechaint, IIf(config.showEjeY, config.StartXVolatilidades + 50, config.StartXVolatilidades), config.EndXVolatilidades)
            End If


            Dim PREN As Pen
            ' A date tick and label are drawn only after x has moved more than 150 pixels past the
            ' last label. The first label therefore appears only once x exceeds 150.
            If x - actualX > 150 Then
                If config.showEjeX AndAlso Not arrRetornos Is Nothing Then
                    gr.DrawLine(New Pen(config.colorReturns), x, config.EndYVolatilidades - 15, x, config.EndYVolatilidades - 20)
                    ' The date is read from the last table in the list, which is retornos when
                    ' called from dibujarVolatilidades. The row is converted to asc or desc order
                    ' the same way the points were, so it is the same row as this point.
                    gr.DrawString(Format(CDate(arrRetornos.Item(arrRetornos.Count - 1).Rows(IIf(config.orderReturns = "asc", contadorArray, arrRetornos.Item(arrRetornos.Count - 1).Rows.Count - 1 - contadorArray)).Item("fecha")), config.cFormatDate), New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Pixel), config.colorReturns, x - 24, config.EndYVolatilidades - 10)
                End If
                actualX = x

            End If
            gr.DrawEllipse(color, x, y, 1, 1)
            If indexRango > -1 Then
                ' Drawing a dotted vertical line only at x values divisible by 3 shades the range
                ' with spaced lines rather than a solid fill.
                If x Mod 3 = 0 Then
                    PREN = New Pen(CType(config.colorRangos.Item(indexRango), Color))
                    PREN.DashStyle = Drawing2D.DashStyle.Dot
                    gr.DrawLine(PREN, x, 0, x, config.EndYVolatilidades)
                    ' When the range changes, the name of the previous range is drawn at its saved
                    ' position. Row Count-1-lastColor undoes the reversed index. Position zero on
                    ' either axis means no saved label yet.
                    If lastColor <> indexRango Then
                        If MPrimerLetrero <> 0 And NPrimerLetrero <> 0 Then gr.DrawString(dtRangos.Rows.Item(dtRangos.Rows.Count - 1 - lastColor).Item("nombre"), New Font("Times New Roman", 12, FontStyle.Bold, GraphicsUnit.Pixel), Brushes.Black, MPrimerLetrero, NPrimerLetrero)
                        MPrimerLetrero = x
                        ' The label goes near the top (y=10) when the point lies in the lower
                        ' half, and near the bottom otherwise, so that it does not cover the line.
                        NPrimerLetrero = IIf(y > config.EndYVolatilidades / 2, 10, config.EndYVolatilidades - 20)
                    End If
                    lastColor = indexRango
                End If

            End If

            ' Skips the segment for the first point, and for any segment where either end falls
            ' outside StartY..EndY. Points pushed off-chart by a fixed minPrice or maxPrice
            ' therefore leave gaps instead of stray lines.
            If (lastX <> 0 Or lastY <> 0) And (y >= config.StartYVolatilidades And y <= config.EndYVolatilidades) And (lastY >= config.StartYVolatilidades And lastY <= config.EndYVolatilidades) Then
                gr.DrawLine(color, x, y, lastX, lastY)
            End If
            lastX = x
            lastY = y
            contadorArray += 1
        Next
        ' Writes the name of the last range reached, since the loop only writes a name when the
        ' range changes.
        If MPrimerLetrero <> 0 And NPrimerLetrero <> 0 Then gr.DrawString(dtRangos.Rows.Item(dtRangos.Rows.Count - lastColor - 1).Item("nombre"), New Font("Times New Roman", 12, FontStyle.Bold, GraphicsUnit.Pixel), Brushes.Black, MPrimerLetrero, NPrimerLetrero)
        Return True
    End Function

    ''' <summary>
    ''' Maps price onto the horizontal min..max scale and draws a fixed-height line from y=10 to
    ''' y=200.
    ''' </summary>
    Public Shared Function dibujarLineaVerticalByPrice(price As Double, max As Double, min As Double, ByRef gr As Graphics, config As ReturnsConfig)
        Dim point As New PointF(price, 0)
        Dim x As Integer = getXByPointF(point, max, min, config.StartXVolatilidades, config.EndXVolatilidades)
        gr.DrawLine(Pens.Firebrick, x, 10, x, 200)
        Return True
    End Function
    ''' <summary>
    ''' Linear map from min..max onto start.._end. If max equals min, the Double division gives
    ''' infinity or NaN, CInt throws, and the catch returns start.
    ''' </summary>
    Public Shared Function getXByPointF(point As PointF, max As Double, min As Double, start As Double, _end As Double) As Integer
        Try
            Return CInt((start + (((point.X - min) / (max - min)) * (_end - start))))
        Catch ex As Exception
            Return CInt(start)
        End Try
    End Function
    ''' <summary>
    ''' Same mapping as for X but inverted, because pixel Y grows downward: min goes to _end
    ''' (bottom) and max goes to start (top).
    ''' </summary>
    Public Shared Function getyByPointF(point As PointF, max As Double, min As Double, start As Double, _end As Double) As Integer
        Try
            Return CInt(_end - ((point.Y - min) / (max - min)) * (_end - start))
        Catch ex As Exception
            Return CInt(_end)
        End Try
    End Function
    ''' <summary>
    ''' Inverse of getyByPointF. Example: start 50, end 370, min 100, max 120, y=210 gives
    ''' (370-210)/320*20+100 = 110.
    ''' </summary>
    Public Shared Function getPriceByY(y As Integer, max As Double, min As Double, start As Double, _end As Double) As Double
        Try
            Return ((((0 - y) + _end) / (_end - start)) * (max - min)) + min
        Catch ex As Exception
            Return _end
        End Try
    End Function
    ''' <summary>
    ''' X selects which coordinate is compared. The maximum starts at 0, so if every value is
    ''' negative the result is 0. An empty list returns 0 for a maximum and Double.MaxValue for a
    ''' minimum.
    ''' </summary>
    Public Shared Function getMaxMinPointF(searchMax As Boolean, X As Boolean, points As ArrayList)
        Dim nMax As Double = 0
        Dim nMin As Double = Double.MaxValue
        For Each itemPoint In points
            Dim punto As PointF
            punto = itemPoint
            If searchMax Then
                If X Then
                    If punto.X > nMax Then nMax = punto.X
                Else
                    If punto.Y > nMax Then nMax = punto.Y
                End If
            Else
                If X Then
                    If punto.X < nMin Then nMin = punto.X
                Else
                    If punto.Y < nMin Then nMin = punto.Y
                End If
            End If
        Next
        If searchMax Then
            Return nMax
        Else
            Return nMin
        End If
    End Function
    Private Shared Sub ponerMascaraSinDatos(ByRef x As Graphics, y As ReturnsConfig)
        ' The text is placed about centred, shifted 85 pixels left of the horizontal midpoint.
        x.DrawString("No existe rango de datos", New Font("Microsoft Sans Serif", 12, FontStyle.Bold, GraphicsUnit.Pixel), New Pen(Color.FromArgb(0, 128, 158), 3).Brush, y.EndXVolatilidades / 2 - 85, y.EndYVolatilidades / 2)
    End Sub
    ''' <summary>
    ''' Uses the same price scale, percent factors and pixel bounds as dibujarLineaRetornos, so the
    ''' grid labels match the plotted price lines.
    ''' </summary>
    Public Shared Function dibujarCuadricula(mostrarValores As Boolean, config As ReturnsConfig, ByRef gr As Graphics, ByRef arrRetornos As ArrayList)
        Dim max As Double = getMaxDoubleInArrayListForColumn(arrRetornos, config)
        Dim min As Double = getMinDoubleInArrayListForColumn(arrRetornos, config)
        Dim MAXPrices As Integer = 4
        ' The loop stops 30 pixels higher when the X axis is shown, which matches the bottom edge
        ' of the plot.
        For y As Integer = config.StartYVolatilidades To IIf(config.showEjeX, config.EndYVolatilidades - 30, config.EndYVolatilidades)
            Dim PREN As Pen
            ' Counting from StartYVolatilidades, every 25th pixel gets a black line and, when the
            ' Y axis is on, a price label. The remaining multiples of 5 get fainter beige lines;
            ' for example 0 and 25 are black, while 5 through 20 are beige.
            If (y - config.StartYVolatilidades) Mod 25 = 0 Then
                PREN = New Pen(Color.Black)
                PREN.DashStyle = Drawing2D.DashStyle.Dot
                gr.DrawLine(PREN, IIf(config.showEjeY, config.StartXVolatilidades + 50, config.StartXVolatilidades), y, config.EndXVolatilidadesCuadricula, y)
                If config.showEjeY Then
                    gr.DrawLine(New Pen(config.colorReturns, 3), config.StartXVolatilidades + 40, y, config.StartXVolatilidades + 47, y)
                    Dim valorY As Object = getPriceByY(y, max * config.upperPricePercent, min * config.lowerPricePercent, IIf(config.showEjeY, config.StartXVolatilidades + 50, config.StartYVolatilidades), IIf(config.showEjeX, config.EndYVolatilidades - 30, config.EndYVolatilidades))
                    gr.DrawString("$ " & Format(valorY, config.cFormatPrices), New Font("Microsoft Sans Serif", 10, FontStyle.Bold, GraphicsUnit.Pixel), config.colorReturns, config.StartXVolatilidades, y - 5)
                    MAXPrices -= 1
                End If
            ElseIf (y - config.StartYVolatilidades) Mod 5 = 0 Then
                PREN = New Pen(Color.Beige)
                PREN.DashStyle = Drawing2D.DashStyle.Dot
                gr.DrawLine(PREN, IIf(config.showEjeY, config.StartXVolatilidades + 50, config.StartXVolatilidades), y, config.EndXVolatilidadesCuadricula, y)
            End If
        Next
        Return True
    End Function
End Class
