''' <summary>
''' Plots paired values from two DataTables as a scatter chart on a supplied Graphics and records
''' each plotted point in the clickable-objects table. drawPointGraph draws the axes first, then
''' walks the row range set in conf.corr and turns each value pair into pixels through
''' calculateGraphPoint. Last, it overlays larger filled markers for hiperSpecialPoints.
''' calculateGraphPoint and drawAxes read the axis settings of pointChartConfig the same way, so the
''' points line up with the drawn axes.
''' </summary>
Public Class pointsGraph
    Public Shared Function drawPointGraph(ByVal dt1 As DataTable, ByVal dt2 As DataTable, ByVal conf As pointChartConfig, ByVal value1 As String, ByVal value2 As String, ByRef gr As Graphics, ByVal hiperSpecialPoints As ArrayList, ByRef clickableObjects As DataTable)
        Dim x As Integer, y As Integer
        Dim pen1 As System.Drawing.Pen
        graphUtils.standarizeClickableObjects(clickableObjects)
        'dibujar el cero y los ejes
        drawAxes(conf, gr)
        Dim i As Integer = 0 ' si esta activa, start y end index marcan los limites del periodo
        For indice As Integer = conf.corr.startIndex1 To conf.corr.endIndex1
            ' The dt2 row is paired with dt1 row indice by the same offset from its start: with
            ' startIndex1=10 and startIndex2=3, row 10 pairs with row 3 and row 11 with row 4.
            Dim dt2IndexStart As Integer = conf.corr.startIndex2 + i
            Dim dtr1 As DataRow = dt1.Rows(indice)
            Dim dtr2 As DataRow = dt2.Rows(dt2IndexStart)
            ' A pair where either value is DBNull is skipped, but i still advances below, so the
            ' rows that follow stay aligned.
            If Not IsDBNull(dtr1(value1)) And Not IsDBNull(dtr2(value2)) Then
                'aqui solo ponemos puntos
                calculateGraphPoint(x, y, CDbl(dtr1(value1)), CDbl(dtr2(value2)), conf)
                'configuramos los colores dl punto
                pen1 = conf.penNormal
                If conf.specialField <> String.Empty Then
                    If dtr1(conf.specialField) = True Then
                        pen1 = conf.penSpecial
                    End If

                End If

                gr.DrawEllipse(pen1, x, y, 1, 1)
                'cargamos los datos a la parte clickable del grafico
                Dim dtr As DataRow = clickableObjects.NewRow
                dtr.Item("xCoord") = x
                dtr.Item("yCoord") = y
                Dim column As DataColumn
                For Each column In dt1.Columns
                    ' The click text is the value of every dt1 column in the row, each followed by
                    ' a line break.
                    dtr.Item("texto") += dtr1(column) & vbCrLf
                Next column
                clickableObjects.Rows.Add(dtr)
            End If
            i += 1
        Next
        'acorde con el indice de correlacion agregamos punto
        If hiperSpecialPoints IsNot Nothing Then
            For Each str As String In hiperSpecialPoints
                ' Each entry holds two numbers joined by "---". The first is plotted on X and the
                ' second on Y, and both must convert with CDbl.
                calculateGraphPoint(x, y, CDbl(Split(str, "---")(0)), CDbl(Split(str, "---")(1)), conf)
                gr.FillEllipse(conf.penPoint.Brush, x, y, 10, 10)
            Next
        End If
        Return True
    End Function
    Private Shared Function calculateGraphPoint(ByRef x As Integer, ByRef y As Integer, ByVal value1 As Double, ByVal value2 As Double, ByVal conf As pointChartConfig)
        ' In centered mode both axes cross at conf.eje. Otherwise ejeY is the pixel column of the
        ' vertical axis and ejeX is the pixel row of the horizontal one.
        Dim ejeY As Double = IIf(conf.ejeCentrado = True, conf.eje, conf.ejeY) ' esto es para los chars de un cuadrante el eje y va siempre a la izquierda
        Dim ejeX As Double = IIf(conf.ejeCentrado = True, conf.eje, conf.ejeX)
        ' Example: eje=200, maxValue=10, factorX=1 and value1=5 give x=300. With maxValueY=10 and
        ' factory=1, value2=5 gives y=100, because screen Y grows downward. Both results are
        ' rounded into the Integer outputs.
        x = ejeY + (value1 / conf.maxValue * ejeY * conf.factorX)
        y = ejeX - (value2 / conf.maxValueY * ejeX * conf.factory)
        Return True
    End Function
    Private Shared Function drawAxes(ByVal x As pointChartConfig, ByRef gr As Graphics)
        Dim tittleX As Integer = 0
        Dim tittleY As Integer = 0
        Dim tittleYPosX As Integer = 0
        Dim tittleYPosY As Integer = 0
        If x.ejeCentrado Then
            ' Centered mode draws a cross through (eje, eje) that spans 0 to 2*eje on both axes,
            ' and draws no titles.
            gr.DrawLine(Pens.Black, 0, x.eje, x.eje * 2, x.eje)
            gr.DrawLine(Pens.Black, x.eje, 0, x.eje, x.eje * 2)
        Else
            gr.DrawLine(Pens.Black, x.startX, x.ejeX, x.endX, x.ejeX) ' eje X
            tittleX = x.endX - 100
            tittleY = x.ejeX + 15
            gr.DrawLine(Pens.Black, x.ejeY, x.startY, x.ejeY, x.endY) 'eje Y
            ' The Y title sits 40 pixels left of the vertical axis, at its top. The X title sits
            ' 100 pixels before the end of the horizontal axis and 15 pixels below it.
            tittleYPosX = x.ejeY - 40
            tittleYPosY = x.startY
            If x.ejeYLabel <> String.Empty Then
                Dim Font As New Font("Tahoma", 12, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel, 0, True)
                Dim pen1 As New Pen(Color.FromArgb(0, 121, 158))
                gr.DrawString(x.ejeYLabel, Font, pen1.Brush, tittleYPosX, tittleYPosY)
                Font.Dispose()
                pen1.Dispose()
            End If
            If x.ejeXLabel <> String.Empty Then
                Dim Font As New Font("Tahoma", 12, System.Drawing.FontStyle.Bold, GraphicsUnit.Pixel, 0, True)
                Dim pen1 As New Pen(Color.FromArgb(0, 121, 158))
                gr.DrawString(x.ejeXLabel, Font, pen1.Brush, tittleX, tittleY)
                Font.Dispose()
                pen1.Dispose()
            End If
        End If
        Return True
    End Function
End Class
