''' <summary>
''' Represents one automated trading strategy: a list of trading instructions, each with conditions
''' and actions, plus tickers, a date range and optional stop-loss and limit levels. Stop-loss and
''' limit are kept as text, either an absolute price or a percentage, and only become numbers when
''' resolved against a given price. Executions are counted through addEjecucion, which can raise the
''' trade event, while pause and restart switch the active flag and raise their own events.
''' Interrogation values are gathered from every condition, expanded recursively into every
''' combination of sampled values, and handed back to the conditions.
''' </summary>
Public Class AutomatedTraderStrategyItem

    Public fromWeb As Object = False
    Public cartera As Object
    Public tradingInstructions As ArrayList
    Public nombre As String
    Public id As Integer
    Public actions As Integer
    Public conditions As Integer
    Public tickers As ArrayList
    Public startDate As DateTime
    Public endDate As DateTime
    Public maxEjecuciones As Integer = 0

    Public Event trade(ByVal strategy As AutomatedTraderStrategyItem)
    Public Event inactiveEvent()
    Public Event activeEvent()
    ''' <summary>
    ''' Changed only by addEjecucion and read through the ejecuciones property.
    ''' </summary>
    Private cantEjecuciones As Integer = 0
    ''' <summary>
    ''' Empty means no stop-loss is set; otherwise it holds a number or a percentage, already
    ''' checked by setStopLoss.
    ''' </summary>
    Private stopLoss As String = String.Empty
    Private limite As String = String.Empty

    Public raiseEvents As Boolean = True
    Public isStopLoss As Object = False
    Public isLimit As Object = False
    Public active As Boolean = True

    ''' <summary>
    ''' Returns 0 when unset. A percentage is taken below the price, so "5%" at price 200 gives 0.05
    ''' and then 190. An absolute value is converted from text and returned regardless of price.
    ''' </summary>
    Public Function getStopLoss(ByVal price As Double) As Double
        If Me.stopLoss = String.Empty Then
            Return 0
        Else
            If Me.stopLoss.Contains("%") Then
                Dim percent As Double
                percent = Me.stopLoss.Replace("%", String.Empty) / 100
                Return price - (price * percent)
            Else
                Return Me.stopLoss
            End If
        End If
    End Function
    ''' <summary>
    ''' Mirrors getStopLoss but places a percentage above the price, so "5%" at price 200 gives 210.
    ''' </summary>
    Public Function getLimit(ByVal price As Double) As Double
        If Me.limite = String.Empty Then
            Return 0
        Else
            If Me.limite.Contains("%") Then
                Dim percent As Double
                percent = Me.limite.Replace("%", String.Empty) / 100
                Return price + (price * percent)
            Else
                Return Me.limite
            End If
        End If
    End Function
    ''' <summary>
    ''' Empty or non-numeric input leaves the current value in place, so once a stop-loss is set
    ''' this method cannot clear it.
    ''' </summary>
    Public Sub setStopLoss(ByVal stopLoss As String)
        If stopLoss <> String.Empty Then
            If IsNumeric(stopLoss.Replace("%", String.Empty)) Then
                Me.stopLoss = stopLoss
            End If
        End If
    End Sub
    Public Sub setLimit(ByVal limit As String)
        If limit <> String.Empty Then
            If IsNumeric(limit.Replace("%", String.Empty)) Then
                Me.limite = limit
            End If
        End If
    End Sub

    Public Sub pause()
        Me.active = False
        RaiseEvent inactiveEvent()
    End Sub
    Public Sub restart()
        Me.active = True
        RaiseEvent activeEvent()
    End Sub

    ''' <summary>
    ''' The count always increases; raiseEvents only controls whether the trade event fires.
    ''' </summary>
    Public Sub addEjecucion()
        Me.cantEjecuciones = Me.cantEjecuciones + 1
        If Me.raiseEvents Then
            RaiseEvent trade(Me)
        End If

    End Sub
    ''' <summary>
    ''' Returns True as soon as any instruction reports the action, and False when there are no
    ''' instructions.
    ''' </summary>
    Public Function hasAction(ByVal action As NortavikActionType) As Boolean

        For Each ti As NortavikTradingInstruction In Me.tradingInstructions
            If ti.hasAction(action) Then
                Return True
            End If
        Next

        Return False

    End Function
    Public ReadOnly Property ejecuciones() As Integer
        Get
            Return Me.cantEjecuciones
        End Get
    End Property
    Public Shared Function fromSpanish(ByVal str As String) As Object
        Dim obj As New AutomatedTraderStrategyItem
        Return obj
    End Function

    ''' <summary>
    ''' Every condition of every instruction receives the same list, in instruction order and then
    ''' condition order.
    ''' </summary>
    Public Sub getInterrogationValues(ByVal interrogationValues As ArrayList)
        For Each ti As NortavikTradingInstruction In Me.tradingInstructions
            For Each condition As NortavikOperation In ti.conditions
                condition.getInterrogationValues(interrogationValues)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Walks the conditions in the same order as getInterrogationValues, so a list built there
    ''' lines up with them here.
    ''' </summary>
    Public Sub setInterrogationValues(ByVal interrogationValues As ArrayList)
        For Each ti As NortavikTradingInstruction In Me.tradingInstructions
            For Each condition As NortavikOperation In ti.conditions
                condition.setInterrogationValues(interrogationValues)
            Next
        Next
    End Sub
    ''' <summary>
    ''' Builds every combination of sampled values, one value per interrogation value. Each level
    ''' takes cantValues evenly spaced steps from fromValue and never reaches toValue: from 10 to 20
    ''' with 5 values gives 10, 12, 14, 16, 18. Two entries with 2 and 3 values add 6 sets to
    ''' values.
    ''' </summary>
    Public Sub getInterrogationValuesIteration(ByRef interrogationValues As ArrayList, ByVal position As Integer, ByRef values As ArrayList, ByRef valueSet As ArrayList)
        Dim interrogationValue As NortavikInterrogationValue = interrogationValues(position)

        Dim copiaValueSet As ArrayList

        ' Keeps the entries chosen at earlier positions, so each step at this level starts again
        ' from that same prefix.
        If position > 0 Then
            copiaValueSet = valueSet.Clone
        End If
        Dim intervalValue As Double = 0
        For i As Integer = 0 To interrogationValue.cantValues - 1
            intervalValue = interrogationValue.fromValue + (i * ((interrogationValue.toValue - interrogationValue.fromValue) / interrogationValue.cantValues))
            Dim iv As New NortavikInterrogationValue
            iv.id = interrogationValue.id
            iv.iterationValue = intervalValue
            If position = 0 Then
                valueSet = New ArrayList
            Else
                valueSet = copiaValueSet.Clone
            End If
            valueSet.Add(iv)
            If position < interrogationValues.Count - 1 Then
                getInterrogationValuesIteration(interrogationValues, position + 1, values, valueSet)
            End If
            ' Only sets holding one entry for each interrogation value are added.
            If position = interrogationValues.Count - 1 Then
                values.Add(valueSet)
            End If
        Next
    End Sub

    Public Function getEnglish()
        Dim str As String = String.Empty
        For Each ti As NortavikTradingInstruction In Me.tradingInstructions
            For Each condition As NortavikOperation In ti.conditions
                If str <> String.Empty Then str &= " AND "
                If str = String.Empty Then str = "WHEN "
                str += condition.getEnglishDescription(condition, String.Empty, Nothing, False)
            Next
            ' The comma goes before the actions only when text has already been written; actions
            ' are appended with no separator between them.
            If str <> String.Empty Then str += ", "
            For Each action As NortavikAction In ti.actions
                str += action.getEnglishDescription
            Next
        Next
        ' Each later instruction follows after " AND ". With no instructions the result is empty.
        Return str
    End Function

End Class
