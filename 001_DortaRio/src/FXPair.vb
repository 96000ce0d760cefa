' Holds one currency pair and turns its historic prices into indicator tables: a simple moving
' average, an exponential moving average and a relative strength index. Each indicator calls
' getHistoricReturns, which caches the last table loaded through FxDAL along with the start date,
' end date and periodicity used for it. Every indicator walks the history from its last row back
' to its first. So result row k corresponds to history row Count-1-k.
Imports System.Data
Imports System.Math
Imports RenveDex
Imports SelbeNorUtils

Public Class FXPair
    Implements iNortavikSimulatorDefinition

    Public pair As String

    ''' <summary>
    ''' Cache key and value for getHistoricReturns; the table is reused only while all three stored
    ''' arguments match the current call.
    ''' </summary>
    Private storedData As DataTable = Nothing
    Private storedDateStart As String = Nothing
    Private storedDateEnd As String = Nothing
    Private storedPeriodicity As FXPeriodicity
    Public Sub New(ByVal _pair As String)
        pair = _pair
    End Sub

    Public Sub New(ByVal fx1 As String, ByVal fx2 As String)
        pair = fx1 & "/" & fx2
    End Sub

    ''' <summary>
    ''' Reloads only when start, end or periodicity differ from the cached call. Callers with
    ''' matching arguments get the same DataTable instance, so changes made to it by one indicator
    ''' are seen by the next.
    ''' </summary>
    Public Function getHistoricReturns(ByVal startDate As String, ByVal endDate As String, ByVal periodicity As FXPeriodicity) As DataTable
        If storedDateStart <> startDate Or storedDateEnd <> endDate Or storedPeriodicity <> periodicity Then
            storedDateStart = startDate
            storedDateEnd = endDate
            storedPeriodicity = periodicity
            storedData = FxDAL.getReturns(pair, startDate, endDate, periodicity)
        End If
        Return storedData
    End Function


    Public Function filterFxResults(ByVal results As DataTable, ByVal periodicity As FXPeriodicity)
        If results.Rows.Count = 0 Then Exit Function

        Dim MyDatMin As Date
        Dim r As DataRowCollection = results.Rows
        Dim reference As Date
        Dim i As Integer = 0
        Do While i < results.Rows.Count - 1
            reference = r(i).Item("zdatetime")

            i += 1
            MyDatMin = results.Rows(i).Item("zdatetime")
            If DateDiff(DateInterval.Minute, reference, MyDatMin) < periodicity Then
            End If

        Loop

    End Function


    Public Function getValueDefinition(ByVal var As TEIVariable) As SelbeNorUtils.OperationManagerFunction Implements iNortavikSimulatorDefinition.getValueDefinition

    End Function

    Public Function getValueOfVariable(ByVal var As SelbeNorUtils.TEIVariable, Optional ByVal parameters As System.Collections.ArrayList = Nothing, Optional ByVal environmentalParameters As System.Collections.Hashtable = Nothing) As Double Implements iNortavikSimulatorDefinition.getValueOfVariable

    End Function


#Region "SMA EMA RSI"

    ''' <summary>
    ''' The first SMAObservations result rows are 0 while the window sum fills. After that, row x
    ''' holds the mean of the N prices just before it in the backward walk, not including row x.
    ''' Example with N=2 and reverse-order prices 1,2,3,4: the output is 0,0,1.5,2.5. Fewer than N+2
    ''' history rows returns an empty table. The untyped column stores the values as strings.
    ''' </summary>
    Public Function SMA(ByVal startDate As String, ByVal endDate As String, ByVal periodicity As FXPeriodicity, ByVal SMAObservations As Integer) As DataTable
        Dim historico As DataTable = getHistoricReturns(startDate, endDate, periodicity)
        Dim i As DataRow
        Dim result As New DataTable
        result.Columns.Add("pcy_value")
        Dim sum As Double = 0
        Dim subtractedValue As Double = 0
        Dim x As Integer
        If historico.Rows.Count > SMAObservations + 1 Then
            For x = 0 To SMAObservations - 1
                i = result.NewRow
                i("pcy_value") = 0
                result.Rows.Add(i)
                sum += historico.Rows(historico.Rows.Count - x - 1).Item("ppe_price")
                If historico.Rows.Count - x - 1 + SMAObservations < historico.Rows.Count Then
                    subtractedValue = historico.Rows(historico.Rows.Count - x - 1 + SMAObservations).Item("ppe_price")
                Else
                    subtractedValue = 0
                End If
            Next
            ' Writes the current window mean first, then slides the window. It drops the price N
            ' steps back and adds the price at x, so row x never counts its own price.
            For x = SMAObservations To historico.Rows.Count - 1
                i = result.NewRow
                i("pcy_value") = sum / SMAObservations
                If historico.Rows.Count - x - 1 + SMAObservations < historico.Rows.Count Then
                    subtractedValue = historico.Rows(historico.Rows.Count - x - 1 + SMAObservations).Item("ppe_price")
                Else
                    subtractedValue = 0
                End If
                sum = sum - subtractedValue + historico.Rows(historico.Rows.Count - x - 1).Item("ppe_price")
                result.Rows.Add(i)
            Next
        End If
        Return result
    End Function

    ''' <summary>
    ''' Seeds with the oldest price, the last history row, then applies ema = a*price +
    ''' (1-a)*previous. With a=0.5 and reverse-order prices 10,12 the output is 10 then 11. Empty
    ''' history gives an empty table.
    ''' </summary>
    Public Function EMA(ByVal startDate As String, ByVal endDate As String, ByVal periodicity As FXPeriodicity, ByVal smoothingFactorA As Double) As DataTable
        Dim historico As DataTable = getHistoricReturns(startDate, endDate, periodicity)
        Dim result As New DataTable
        result.Columns.Add("pcy_value")
        Dim i As DataRow
        Dim ultimaEMA As Double = 0
        Dim x As Integer
        If historico.Rows.Count > 0 Then
            ultimaEMA = historico.Rows(historico.Rows.Count - 1).Item("ppe_price")
            i = result.NewRow
            i("pcy_value") = ultimaEMA
            result.Rows.Add(i)
            For x = 1 To historico.Rows.Count - 1
                ultimaEMA = smoothingFactorA * historico.Rows(historico.Rows.Count - x - 1).Item("ppe_price") + (1 - smoothingFactorA) * ultimaEMA
                i = result.NewRow
                i("pcy_value") = ultimaEMA
                result.Rows.Add(i)
            Next
        End If
        Return result
    End Function
    ''' <summary>
    ''' Each step compares a price with the one after it in the backward walk: a rise is a gain and
    ''' a fall is a loss. Both are smoothed as EMAs seeded at 0. RSI is 100 - 100/(1 + gain/loss).
    ''' With a=0.5 and reverse-order prices 10,12,11 the RSI goes 100 then 50.
    ''' </summary>
    Public Function RSI(ByVal startDate As String, ByVal endDate As String, ByVal periodicity As FXPeriodicity, ByVal smoothingFactorA As Double)
        Dim result As New DataTable
        result.Columns.Add("pcy_value_gain")
        result.Columns.Add("pcy_value_loss")
        result.Columns.Add("pcy_value")
        result.Columns.Add("zdatetime")
        Dim historico As DataTable = getHistoricReturns(startDate, endDate, periodicity)
        Dim s1, s2, gain, loss As Double
        Dim date1 As Date
        s1 = 0
        s2 = 0
        Dim ema_gain As Double = 0
        Dim ema_loss As Double = 0
        For x As Integer = 0 To historico.Rows.Count - 2
            s2 = historico.Rows(historico.Rows.Count - x - 1).Item("ppe_price")
            s1 = historico.Rows(historico.Rows.Count - x - 2).Item("ppe_price")
            date1 = historico.Rows(historico.Rows.Count - x - 2).Item("zdatetime")
            If s1 > s2 Then
                gain = s1 - s2
                loss = 0
            ElseIf s1 < s2 Then
                loss = s2 - s1
                gain = 0
            Else
                loss = 0
                gain = 0
            End If
            Dim row As DataRow
            row = result.NewRow
            ema_gain = smoothingFactorA * gain + (1 - smoothingFactorA) * ema_gain
            ema_loss = smoothingFactorA * loss + (1 - smoothingFactorA) * ema_loss
            row.Item("pcy_value_gain") = gain
            row.Item("pcy_value_loss") = loss
            ' Equal averages, including both at 0, give 50 and avoid 0/0. A zero loss with a
            ' positive gain divides to Double infinity, which yields 100.
            row.Item("pcy_value") = If(ema_gain = ema_loss, 50.0, 100 - 100 * (1 / (1 + ema_gain / ema_loss)))
            row.Item("zdatetime") = date1

            result.Rows.Add(row)
        Next
        ' Appends one more row that repeats the last step's values, so the table has one row per
        ' history row. With zero or one history row it holds a single row: 50, zero gain and loss,
        ' and a default date.
        Dim ro As DataRow
        ro = result.NewRow
        ro.Item("pcy_value_gain") = gain
        ro.Item("pcy_value_loss") = loss
        ro.Item("pcy_value") = If(ema_gain = ema_loss, 50.0, 100 - 100 * (1 / (1 + ema_gain / ema_loss)))
        ro.Item("zdatetime") = date1

        result.Rows.Add(ro)

        Return result
    End Function
#End Region


End Class
