' Models a portfolio of instruments kept in one untyped list and derives its aggregate figures by
' summing each instrument's own results. Cashflow at a price, current cashflow, initial cost and
' the text description all walk the list, and most of them dispatch on each instrument's type code
' (0, 1 or 2). getAllCashflows sweeps the combined cashflow curve and leaves the extreme profit
' and loss in two shared fields, so getMaxLost, getMaxProfit and AddInstrument rerun it before
' those fields are used. getTramosProfit reuses the exact-breakpoint sweep to split the price axis
' into positive, negative and zero ranges. The two bond helpers balance the net initial cost by
' appending a generated bond.
Imports System.Drawing

Public Class Cartera
    Public instrumentos As New ArrayList
    ''' <summary>
    ''' Extremes found by the last getAllCashflows call; Double.MaxValue for profit or
    ''' Double.MinValue for loss marks the curve as still rising or falling at the right edge of the
    ''' sweep.
    ''' </summary>
    Private _maxProfit As Double = Double.MinValue
    Private _MaxLost As Double = Double.MaxValue
    Public nombreCartera As String
    ''' <summary>
    ''' Created on the first asDataRow call only to supply the schema for the rows it returns.
    ''' </summary>
    Private _asDataRow As DataTable
    ''' <summary>
    ''' Sums every instrument's cashflow at the given price, passing the payoff and noContract flags
    ''' through unchanged; an empty portfolio yields 0.
    ''' </summary>
    Public Function getCashflow(ByVal price As Double, Optional ByVal payoff As Boolean = False, Optional ByVal noContract As Boolean = False) As Double
        For Each item As instrumento In instrumentos
            getCashflow += item.getCashflow(price, payoff, noContract)
        Next
    End Function
    ''' <summary>
    ''' Keeps the first occurrence of each value in input order by a linear Contains check, so cost
    ''' grows with the square of the count; values are compared as boxed Doubles.
    ''' </summary>
    Private Function toUniqueValues(ByVal values As ArrayList) As Object
        Dim exitArray As New ArrayList
        For Each item As Double In values
            If Not exitArray.Contains(item) Then exitArray.Add(item)
        Next
        Return exitArray
    End Function
    ''' <summary>
    ''' Evaluates the portfolio curve either on a fixed grid or at the instruments' own breakpoints,
    ''' recording each point as a PointF and tracking the first index where the lowest and the
    ''' highest Y appear.
    ''' </summary>
    Public Function getAllCashflows(Optional ByVal payoff As Boolean = False, Optional ByVal full As Boolean = False) As ArrayList
        Dim exitArray As New ArrayList
        Me._maxProfit = Double.MinValue
        Me._MaxLost = Double.MaxValue
        Dim maximoProfit As Object = 0
        Dim minimoProfit As Object = 0
        Dim ptAux As PointF
        Dim i As Double = 0
        If Not full Then
            ' Grid mode gives 16001 evenly spaced prices from 0 to twice maxValue; for maxValue
            ' 100, delta is 0.0125 and the last X is 200.
            Dim delta As Double = Me.maxValue() / 8000
            For i = 0 To 16000
                ptAux.X = i * delta
                ptAux.Y = Me.getCashflow(ptAux.X, payoff, False)
                exitArray.Add(ptAux)
                If ptAux.Y < Me._MaxLost Then
                    Me._MaxLost = ptAux.Y
                    minimoProfit = i
                End If
                If ptAux.Y > Me._maxProfit Then
                    Me._maxProfit = ptAux.Y
                    maximoProfit = i
                End If
            Next
        Else
            ' Exact mode samples only the prices each instrument asks to be evaluated, with
            ' duplicates removed before sorting with iOrder.
            Dim allPoints As New ArrayList
            For Each instrmnt As instrumento In instrumentos
                allPoints.AddRange(instrmnt.getPointsToEvaluate)
            Next
            Dim cmpr As New iOrder
            allPoints = toUniqueValues(allPoints)
            allPoints.Sort(0, allPoints.Count, cmpr)
            For Each item As Double In allPoints
                ptAux = New PointF
                ptAux.X = item
                ptAux.Y = Me.getCashflow(ptAux.X, payoff, False)
                exitArray.Add(ptAux)
                If ptAux.Y < Me._MaxLost Then
                    Me._MaxLost = ptAux.Y
                    minimoProfit = i
                End If
                If ptAux.Y > Me._maxProfit Then
                    Me._maxProfit = ptAux.Y
                    maximoProfit = i
                End If
                ' i counts points so that after the loop i - 1 is the index of the last one,
                ' matching the grid loop where the counter ends at 16001.
                i = i + 1
            Next
        End If
        ' An extreme reached first at the final point means the curve was still moving there, so
        ' that bound is treated as unlimited; because the comparisons are strict, a curve that
        ' flattens before the edge keeps its finite extreme.
        If maximoProfit = i - 1 Then
            Me._maxProfit = Double.MaxValue
        End If
        If minimoProfit = i - 1 Then
            Me._MaxLost = Double.MinValue
        End If
        ' Loss is reported as at most 0 and profit as at least 0, so a portfolio that never loses
        ' gets MaxLost 0.
        If Me._MaxLost > 0 Then Me._MaxLost = 0
        If Me._maxProfit < 0 Then Me._maxProfit = 0
        Return exitArray
    End Function
    ''' <summary>
    ''' Largest maxPrice among instruments with type code 0 or 1, read by late binding; bonds and
    ''' other codes are ignored, and with none of those types the result stays 0, which collapses
    ''' the grid onto price 0.
    ''' </summary>
    Public Function maxValue() As Double
        For Each inst As Object In Me.instrumentos
            If inst.getInstrumentTypeCode = 0 Then
                If inst.maxPrice > maxValue Then maxValue = inst.maxPrice
            End If
            If inst.getInstrumentTypeCode = 1 Then
                If inst.maxPrice > maxValue Then maxValue = inst.maxPrice
            End If
        Next
    End Function
    ''' <summary>
    ''' Appends the instrument and, unless told not to, reruns the grid sweep so the stored extremes
    ''' include it.
    ''' </summary>
    Public Sub AddInstrument(ByVal inst As instrumento, Optional ByVal refreshAllCashflows As Boolean = True)
        instrumentos.Add(inst)
        If refreshAllCashflows Then getAllCashflows()
    End Sub
    Public Function getCartera() As ArrayList
        Return instrumentos
    End Function
    ''' <summary>
    ''' Type 0 costs price per contract times contracts times contract size; types 1 and 2 report
    ''' their own costoInicial; any other code adds nothing.
    ''' </summary>
    Public Function getInitialCost() As Double
        For Each inst As instrumento In instrumentos
            Select Case inst.getInstrumentTypeCode
                Case 0
                    getInitialCost += (CType(inst, Derivado).costo * CType(inst, Derivado).contratos * CType(inst, Derivado).tamanoContrato)
                Case 1
                    getInitialCost += CType(inst, stock).costoInicial
                Case 2
                    getInitialCost += CType(inst, Bono).costoInicial
            End Select
        Next
    End Function
    ''' <summary>
    ''' Each call reruns a grid sweep with payoff off, so extremes left by an earlier call with
    ''' other options are overwritten before being returned.
    ''' </summary>
    Public Function getMaxLost() As Double
        Dim tmp As ArrayList = getAllCashflows()
        Return _MaxLost
    End Function
    Public Function getMaxProfit() As Double
        Dim tmp As ArrayList = getAllCashflows()
        Return _maxProfit
    End Function
    ''' <summary>
    ''' Returns 1 when the summed current cashflow is strictly positive, else 0; getSituationPayOff
    ''' does the same with the payoff flag set.
    ''' </summary>
    Public Function getSituationProfit() As Integer
        Dim aux As Double
        For Each inst As instrumento In instrumentos
            aux += inst.getCashflowNow
        Next
        Return IIf(aux > 0, 1, 0)
    End Function
    Public Function getSituationPayOff() As Integer
        Dim aux As Double
        For Each inst As instrumento In instrumentos
            aux += inst.getCashflowNow(True)
        Next
        Return IIf(aux > 0, 1, 0)
    End Function
    ''' <summary>
    ''' Splits the exact-breakpoint curve into runs of positive, negative and zero Y and appends
    ''' each run to the matching list as a PointF whose X is the run's first price and Y its last
    ''' price; the lists are appended to, not cleared.
    ''' </summary>
    Public Sub getTramosProfit(ByRef onTheMoney As ArrayList, ByRef outOfTheMoney As ArrayList, ByRef neutral As ArrayList)
        Dim tmp As ArrayList = getAllCashflows(False, True)
        Dim inicio, fin As PointF
        Dim estado As String = String.Empty
        Dim actCon As ArrayList = Nothing
        For Each item As Object In tmp
            Dim actPtr As PointF = item
            If actPtr.Y > 0 Then
                Select Case estado
                    Case Is = "OnTMoney"
                    Case Else
                        ' On a change of sign the open run is closed at the previous point's X,
                        ' not at the crossing; points at X 0 (-5), 10 (0) and 20 (5) give
                        ' outOfTheMoney (0,0), neutral (10,10) and an open onTheMoney run from 20.
                        If Not actCon Is Nothing Then
                            inicio.Y = fin.X
                            actCon.Add(inicio)
                        End If
                        inicio = New PointF(actPtr.X, 0)
                        estado = "OnTMoney"
                        actCon = onTheMoney
                End Select
            ElseIf actPtr.Y < 0 Then
                Select Case estado
                    Case Is = "OutTMoney"
                    Case Else
                        If Not actCon Is Nothing Then
                            inicio.Y = fin.X
                            actCon.Add(inicio)
                        End If
                        inicio = New PointF(actPtr.X, 0)
                        estado = "OutTMoney"
                        actCon = outOfTheMoney
                End Select
            Else
                Select Case estado
                    Case Is = "NeutralMoney"
                    Case Else
                        If Not actCon Is Nothing Then
                            inicio.Y = fin.X
                            actCon.Add(inicio)
                        End If
                        inicio = New PointF(actPtr.X, 0)
                        estado = "NeutralMoney"
                        actCon = neutral
                End Select
            End If
            fin = actPtr
        Next
        ' The last run has no observed end, so its Y is set to positive infinity.
        If Not actCon Is Nothing Then
            inicio.Y = Double.PositiveInfinity
            actCon.Add(inicio)
        End If
    End Sub
    ''' <summary>
    ''' Builds one entry per instrument; completa adds a running number and price details and ends
    ''' each entry with a break tag or CRLF depending on Brs, otherwise entries are joined with a
    ''' semicolon and space.
    ''' </summary>
    Public Function descripcion(Optional ByVal completa As Boolean = False, Optional ByVal Brs As Boolean = False) As String
        Dim descrip As String = String.Empty
        Dim tmp As String = String.Empty
        Dim bandera As Integer = 1
        For Each item As instrumento In instrumentos
            If completa Then tmp = bandera & ": "
            Select Case item.getInstrumentTypeCode
                Case Is = 0
                    tmp += IIf(item._long, "Compra: ", "Venta: ")
                    tmp += "Stock Directo en " & CType(item, Derivado).contratos & ""
                    tmp += "" & item.ticker
                    If completa Then
                        tmp += " cuyo precio actual es: " & IIf(CType(item, Derivado)._long, "", "") & "" & CType(item, Derivado).xContrato(CType(item, Derivado).costo, False) & ". "
                    End If
                Case Is = 1
                    tmp += IIf(item._long, "Compra: ", "Venta: ")
                    tmp += "Stock Directo en " & CType(item, stock).cantidad & " acciones " & item.ticker
                    tmp += " cuyo precio actual es: " & IIf(CType(item, stock)._long, "", "") & "" & CType(item, stock).precioCompra * CType(item, stock).cantidad & ". "
                Case Is = 2
                    ' The bond value shown is its cashflow at price 0 with payoff on.
                    tmp += "Bono por: " & Format(CType(item, Bono).colocado, "#,##0.00") & " USD al " & CType(item, Bono).tasaContinua & "% durante " & CType(item, Bono).diasColocacion & "días y un valor actual de: " & Format(CType(item, Bono).getCashflow(0, True, False), "#,##0.0000")
            End Select
            bandera += 1
            If completa Then
                If Brs Then tmp &= ";<BR>" Else tmp &= ";" & vbCrLf
            Else
                tmp &= "; "
            End If
            descrip = descrip & tmp
            ' Reset so the next entry starts empty when completa is off.
            tmp = String.Empty
        Next
        Return descrip
    End Function
    ''' <summary>
    ''' Returns a new detached row of the shared table holding the four figures as formatted
    ''' strings; NewRow does not add it to the table's Rows.
    ''' </summary>
    Public Function asDataRow() As DataRow
        If _asDataRow Is Nothing Then
            Me._asDataRow = New DataTable
            Dim nc As New DataColumn
            Me._asDataRow.Columns.Add("InitialCost")
            Me._asDataRow.Columns.Add("MaxLost")
            Me._asDataRow.Columns.Add("MaxProfit")
            Me._asDataRow.Columns.Add("NowCashflow")
        End If
        Dim nr As DataRow = Me._asDataRow.NewRow
        ' The character from Chr(46) is replaced by the current culture's decimal separator.
        ' The two extreme columns each trigger a fresh sweep.
        nr.Item("InitialCost") = Format(getInitialCost, "#,##0.00").Replace(Chr(46), System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        nr.Item("MaxLost") = Format(getMaxLost, "#,##0.00").Replace(Chr(46), System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        nr.Item("MaxProfit") = Format(getMaxProfit, "#,##0.00").Replace(Chr(46), System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        nr.Item("NowCashflow") = Format(getCashflowNow, "#,##0.00").Replace(Chr(46), System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Return nr
    End Function
    ''' <summary>
    ''' Sum of every instrument's current cashflow without the payoff flag.
    ''' </summary>
    Public Function getCashflowNow() As Double
        For Each inst As instrumento In instrumentos
            getCashflowNow += inst.getCashflowNow
        Next
    End Function
    ''' <summary>
    ''' delta is the negated sum of initial costs, so a positive delta means net cash received; for
    ''' costs summing to -300 a generated long bond of 300 is added at the given rate and days.
    ''' Returns True only when a bond is added; its id is the list count plus one, and no sweep is
    ''' rerun.
    ''' </summary>
    Public Function colocarExcedenteATasa(ByVal tasa As Double, ByVal dias As Integer)
        Dim delta As Double = 0
        For Each inst As instrumento In Me.instrumentos
            delta = delta - inst.costoInicial()
        Next
        If delta > 0 Then
            Dim newBono As New Bono(Me.instrumentos.Count + 1)
            newBono.tasaContinua = tasa
            newBono.diasColocacion = dias
            newBono.colocado = delta
            newBono.autogenerado = True
            newBono._long = True
            Me.instrumentos.Add(newBono)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Mirror of colocarExcedenteATasa for a net cost: costs summing to 500 give delta -500 and a
    ''' generated short bond of 500; a zero net cost adds nothing and returns False.
    ''' </summary>
    Public Function financiarATasa(ByVal tasa As Double, ByVal dias As Integer)
        Dim delta As Double = 0
        For Each inst As instrumento In Me.instrumentos
            delta = delta - inst.costoInicial()
        Next
        If delta < 0 Then
            Dim newBono As New Bono(Me.instrumentos.Count + 1)
            newBono.tasaContinua = tasa
            newBono.diasColocacion = dias
            newBono.colocado = -delta
            newBono.autogenerado = True
            newBono._long = False
            Me.instrumentos.Add(newBono)
            Return True
        Else
            Return False
        End If
    End Function
End Class
