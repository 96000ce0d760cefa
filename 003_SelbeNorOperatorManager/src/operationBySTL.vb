' Builds an AutomatedTraderStrategyItem from a directive string whose entries are separated by
' ";". getStrategyItemBySTL resets the Shared strategyItem and then makes two passes over the
' directives. The first pass collects "<-" variable definitions. The second pass sends "="
' directives to processEquations, which adds actions, and turns each remaining directive into a
' condition through EquationConstructor. processEquations and getTickerByName work on that Shared
' field, so they depend on getStrategyItemBySTL having reset it first.
Imports System.Collections

'NORTAVIK TRADING LANGUAGE (STL)
Public Class operationBySTL
    'Esta clase implementa la capacidad de definir las acciones de nortavik por medio del STL. 

    'input: Lenguaje de definicion 
    'output: Objeta nortavik action.


    Private Shared strategyItem As New AutomatedTraderStrategyItem

    Public Shared Function getStrategyItemBySTL(ByVal strDirectives As String) As AutomatedTraderStrategyItem

        strategyItem = New AutomatedTraderStrategyItem
        '-- Inicializando
        strategyItem.tickers = New ArrayList
        strategyItem.tradingInstructions = New ArrayList
        '-- Creando una isntruccion de trading
        strategyItem.tradingInstructions.Add(New NortavikTradingInstruction)

        ' An exception in either pass is caught and discarded. The function then ends without
        ' reaching a Return, so the caller receives Nothing instead of a partly filled item.
        Try

            Dim tValue As String = String.Empty

            ' The loops below stop at GetUpperBound(0) - 1, which skips the last piece after the
            ' final ";". For "a;b;" the split gives "a", "b" and "", and only "a" and "b" are
            ' read, so a directive that is not followed by ";" is ignored.
            Dim directivas() As String = strDirectives.Split(";")
            Dim d As Integer
            Dim htVariables As New Hashtable
            Dim tVariable As String = String.Empty
            Dim tKey As String = String.Empty
            '-- Leyendo variables e instanciando los tickers
            For d = 0 To directivas.GetUpperBound(0) - 1
                tValue = Replace(directivas(d), " ", String.Empty)
                If (tValue.Contains("<-")) Then
                    ' Spaces are already gone, so once "<-" is removed the text splits at "=" into
                    ' a key (left part) and a value (right part). A repeated key makes
                    ' Hashtable.Add throw.
                    Dim variableReading As String = tValue.Replace("<-", String.Empty)
                    tVariable = Trim(variableReading.Split("=")(1))
                    tKey = Trim(variableReading.Split("=")(0))
                    htVariables.Add(tKey, tVariable)
                End If
            Next

            '-- Leyendo las acciones de Nortavik
            For d = 0 To directivas.GetUpperBound(0) - 1
                tValue = directivas(d)
                tValue = tValue.Replace(" ", String.Empty)
                ' The test runs on the text with spaces removed. processEquations still gets the
                ' trimmed original, because it splits on single spaces.
                If tValue.Contains("=") AndAlso Not tValue.Contains("<-") Then
                    processEquations(Trim(directivas(d)))
                ElseIf Not tValue.Contains("<-") Then
                    'Analizo comparaciones.
                    ' --  Patron a reemplazar
                    Dim INDEX_PATTERN() As String = tValue.Split(" ")
                    ' Spaces were removed at 243, so this split yields the whole directive as one
                    ' element. A substitution therefore happens only when the entire directive
                    ' equals a variable key, and it becomes the stored value wrapped in braces.
                    Dim ID_PATTERN As Integer = 0

                    For ID_PATTERN = 0 To INDEX_PATTERN.Length - 1
                        If htVariables.Contains(INDEX_PATTERN(ID_PATTERN)) Then
                            tValue = tValue.Replace(INDEX_PATTERN(ID_PATTERN), "{" & htVariables(INDEX_PATTERN(ID_PATTERN)) & "}")
                        End If
                    Next

                    ' Conservative mode wraps every operand that is not already an operation in
                    ' its own evaluar operation before it is combined.
                    Dim sOper As NortavikOperation = EquationConstructor.getOperationByEquation(tValue, True)

                    strategyItem.tradingInstructions(0).conditions.Add(sOper)
                End If
            Next

            Return strategyItem

        Catch ex As Exception

        End Try

    End Function

    ''' <summary>
    ''' Splits on single spaces, and piece 1 is always the action variable. With five pieces, for
    ''' example "x v T1 10 2.5", the action gets name "T1", entry 10 and stop 2.5, and the ticker is
    ''' registered once. With any other count the name stays empty and entry and stop stay 0.
    ''' </summary>
    Private Shared Sub processEquations(ByVal tValue As String)
        Dim operData() As String = tValue.Split(" ")
        Dim ope As NortavikOperation
        Dim tVariable As String = String.Empty
        Dim tName As String = String.Empty
        Dim tExpression As String = String.Empty
        Dim tEntry As Integer = 0
        Dim tStop As Double = 0
        Dim equation As String = String.Empty

        ' Fewer than two pieces throws here, and exactly two throws when piece 2 is read.
        ' getStrategyItemBySTL's Try absorbs either error.
        tVariable = operData(1)
        ope = Nothing
        ' Si la equacion original lleva un igual
        Select Case operData.Length
            Case 5
                tName = operData(2)
                If getTickerByName(tName) Is Nothing Then
                    'Lo agrego
                    strategyItem.tickers.Add(tName)
                End If
                ' Non-numeric text makes these conversions throw.
                tEntry = CType(operData(3), Integer)
                tStop = CType(operData(4), Double)
            Case 3
                tExpression = operData(2)
            Case Else
                tExpression = operData(2)
                For i = 3 To operData.Length - 1
                    equation = equation + operData(i) + StringTable.z(523059708)
                Next
                equation = equation + "Lo,UNO"
                ope = EquationConstructor.getOperationByEquation(equation)

        End Select
        Dim sAccion As New NortavikAction(tName, tEntry, tVariable, tStop)
        strategyItem.tradingInstructions(0).actions.Add(sAccion)
    End Sub

    ''' <summary>
    ''' Linear equality search that returns the stored ticker or Nothing, so the ticker list stays
    ''' free of duplicates.
    ''' </summary>
    Private Shared Function getTickerByName(ByVal s As String)
        Dim strTicker As String
        For Each strTicker In strategyItem.tickers
            If strTicker = s Then
                Return strTicker
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' For an operation whose operator is not evaluar, recurses depth-first into both operands. Any
    ''' other value is handled as text.
    ''' </summary>
    Private Shared Function evaluateOpe(ByVal o As Object)

        Dim strategyResult As Object = Nothing
        If LCase(TypeName(o)) = "sapixoperation" Then
            If CType(o, NortavikOperation).getOperador <> TEIOperadorOperacion.evaluar Then

                Dim s As NortavikOperation = CType(o, NortavikOperation)

                Dim s1 As Object = evaluateOpe(s.operando1)
                Dim s2 As Object = evaluateOpe(s.operando2)

                strategyResult.addEventCondition()
                strategyResult.addEventAction()

            End If
        Else
            Dim strValue As String = CStr(o)
            If strValue.Contains(StringTable.z(523060059)) And Not strValue.ToLower.Contains(StringTable.z(523060067)) Then
                Dim tipoObjeto As String = String.Empty
                Dim htParameters As Hashtable = Nothing
                Dim func As String = String.Empty
                ' getValuesByFunc splits "type.func[k:v|k2:v2]" into tipoObjeto "type", func
                ' "func" and a table mapping k to v and k2 to v2.
                EquationConstructor.getValuesByFunc(strValue, tipoObjeto, htParameters, func)
                If tipoObjeto.ToLower = StringTable.z(523060077) Then
                End If
            End If
        End If
        Return strategyResult
    End Function
End Class
