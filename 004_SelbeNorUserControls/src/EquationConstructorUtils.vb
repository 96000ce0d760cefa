' Converts a panel of equation-builder controls into a trading instruction, turning each condition
' or operation control into a NortavikOperation tree and each action control into a
' NortavikAction. getTradingInstructions walks the top-level controls. getConditionByControl and
' getOperationByControl read an operation control's two operand panels and its operator panel,
' recursing into nested operations. getOperandoByControl turns leaf controls into a stock,
' portfolio or constant operand. Problems are not thrown: setError appends them to the shared
' errors list, so callers read that list after the call, and tickers met along the way are
' collected without duplicates into the caller's tickersInvolved list.
Imports SelbeNorUtils
Imports SelbeNorOperatorManager
Imports DortaRio
Imports RenveDex

Public Class EquationConstructorUtils

    ''' <summary>
    ''' Shared by every call and every caller, and holds SelbeNorErrorCompiling entries. Only
    ''' getTradingInstructions clears it, so calling getConditionByControl or getOperationByControl
    ''' directly appends to whatever the previous run left behind.
    ''' </summary>
    Public Shared errors As New ArrayList

    ''' <summary>
    ''' Returns a list holding exactly one NortavikTradingInstruction, even when no control matched,
    ''' and every condition and action from the collection goes into that single instance. A
    ''' non-empty nombre overrides the name of every condition.
    ''' </summary>
    Public Shared Function getTradingInstructions(ByVal controls As System.Windows.Forms.Control.ControlCollection, ByRef tickersInvolved As ArrayList, ByVal nombre As String) As ArrayList
        Dim result As New ArrayList
        Dim tradingInstruction As New NortavikTradingInstruction
        ' Reset before the traversal so the list reports only problems found in this build.
        errors.Clear()
        For Each ctrl As Windows.Forms.Control In controls
            ' Only controls whose type name matches case-insensitively and whose type value is
            ' condition or operation are parsed. Any other OperationUC type value is skipped.
            If LCase(TypeName(ctrl)) = LCase(g.ah(-1628908008)) AndAlso (DirectCast(ctrl, OperationUC).type = operationType.condition Or DirectCast(ctrl, OperationUC).type = operationType.operation) Then
                Dim condition As NortavikOperation = getConditionByControl(DirectCast(ctrl, OperationUC), tickersInvolved)
                ' Nothing comes back when either operand panel was empty, and that case has
                ' already been logged, so the control is simply left out of the instruction.
                If Not condition Is Nothing Then
                    condition.nombreVariable = IIf(nombre <> String.Empty, nombre, DirectCast(ctrl, OperationUC).nombre)
                    tradingInstruction.conditions.Add(condition)
                End If
            End If
            If LCase(TypeName(ctrl)) = LCase(g.ah(-1628908022)) Then
                ' Built from the control's getters, after which the fields that depend on the
                ' action type are filled in.
                Dim action As New NortavikAction(DirectCast(ctrl, ActionUC).getTicker, DirectCast(ctrl, ActionUC).getCant, DirectCast(ctrl, ActionUC).getActionType, DirectCast(ctrl, ActionUC).getComision)
                Select Case DirectCast(ctrl, ActionUC).type
                    Case NortavikActionType.Buy, NortavikActionType.Sell
                        ' Only buy and sell actions register their ticker. SMS and mail actions
                        ' copy the phone or address text exactly as typed, with no check here.
                        setTickerInvolved(tickersInvolved, DirectCast(ctrl, ActionUC).getTicker)

                    Case NortavikActionType.Sms
                        action.phoneNumber = DirectCast(ctrl, ActionUC).txtPhone.Text
                    Case NortavikActionType.Mail
                        action.mail = DirectCast(ctrl, ActionUC).txtMail.Text
                End Select
                ' Copied only when set, so otherwise the action keeps whatever value its
                ' constructor gave it.
                If (Not DirectCast(ctrl, ActionUC).oper Is Nothing) Then
                    action.oper = DirectCast(ctrl, ActionUC).oper
                End If
                tradingInstruction.actions.Add(action)
            End If
        Next
        result.Add(tradingInstruction)
        Return result
    End Function

    ''' <summary>
    ''' Appends a stock with the given ticker unless the list already has one with that ticker.
    ''' Returns False for a duplicate and True otherwise, including an empty ticker, which adds
    ''' nothing. Example: with "X" listed, passing "X" returns False and passing "" returns True,
    ''' and the list is unchanged in both cases.
    ''' </summary>
    Private Shared Function setTickerInvolved(ByRef listTickersInvolved As ArrayList, ByVal ticker As String)
        If ticker <> String.Empty Then
            For Each item As stock In listTickersInvolved
                If item.ticker = ticker Then
                    Return False
                End If
            Next
            Dim newStock As New stock
            newStock.ticker = ticker
            listTickersInvolved.Add(newStock)
        End If

        Return True
    End Function

    ''' <summary>
    ''' Entry point for one condition control, whose operand panels each hold their operand as the
    ''' first child. An empty panel logs an error and the method returns Nothing. a and b are typed
    ''' Object, so the calls below bind late and pick the overload by each operand's run-time type.
    ''' A control that is not a TickerValueUC, ConstantUC or OperationUC matches no overload, and
    ''' the call throws.
    ''' </summary>
    Public Shared Function getConditionByControl(ByVal ctrl As OperationUC, ByRef tickersInvolved As ArrayList) As NortavikOperation
        Dim a As Object = Nothing
        Dim b As Object = Nothing
        If ctrl.panOperando1.Controls.Count > 0 Then
            a = ctrl.panOperando1.Controls(0)
        Else
            setError(g.ah(-1628907909), ctrl, String.Empty)
        End If
        If ctrl.panOperando2.Controls.Count > 0 Then
            b = ctrl.panOperando2.Controls(0)
        Else
            setError(g.ah(-1628907909), ctrl, String.Empty)
        End If
        If Not a Is Nothing And Not b Is Nothing Then
            Dim operation1 As NortavikOperation = getOperationByControl(a, tickersInvolved)
            Dim operation2 As NortavikOperation = getOperationByControl(b, tickersInvolved)
            Dim operator1 As TEIOperadorOperacion
            ' A missing operator logs an error, but the operation is still built, with operator1
            ' left at the enum's default value.
            If ctrl.panOperator.Controls.Count > 0 Then
                Select Case DirectCast(ctrl.panOperator.Controls(0), toolboxItemUC).buttonType
                    Case buttonToolbox.mayor
                        operator1 = TEIOperadorOperacion.MAYOR
                    Case buttonToolbox.menor
                        operator1 = TEIOperadorOperacion.MENOR
                    Case buttonToolbox.igual
                        operator1 = TEIOperadorOperacion.Igual
                    Case buttonToolbox._and
                        operator1 = TEIOperadorOperacion._AND
                    Case buttonToolbox._or
                        operator1 = TEIOperadorOperacion._OR
                    Case buttonToolbox.suma
                        operator1 = TEIOperadorOperacion.Suma
                    Case buttonToolbox.division
                        operator1 = TEIOperadorOperacion.Division
                    Case buttonToolbox.multiplicacion
                        operator1 = TEIOperadorOperacion.MULTIPLICACION
                    Case buttonToolbox.resta
                        operator1 = TEIOperadorOperacion.RESTA
                    Case buttonToolbox.raiz
                        operator1 = TEIOperadorOperacion.RAIZ
                    Case buttonToolbox.potencia
                        operator1 = TEIOperadorOperacion.POW
                End Select
            Else
                setError(g.ah(-1628908105), ctrl, String.Empty)
            End If
            Dim retorno As New NortavikOperation(operation1, operation2, operator1)
            Return retorno
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Wraps one leaf control as a CALL_FUNCTION operation with an empty name. The operand (a
    ''' stock, a portfolio or constant text) goes in the first slot, the second slot is Nothing, and
    ''' the method name and parameters come from getOperandoByControl.
    ''' </summary>
    Private Shared Function getFunctionOperation(ByVal ctrl As Control, ByRef tickersInvolved As ArrayList) As Object
        Dim actionName As String = Nothing
        Dim operando As Object = Nothing
        Dim parameters As Hashtable = Nothing
        getOperandoByControl(ctrl, operando, actionName, parameters, tickersInvolved)
        Dim operationResult As New NortavikOperation(String.Empty, operando, Nothing, TEIOperadorOperacion.CALL_FUNCTION, actionName, String.Empty, parameters, Nothing)
        Return operationResult
    End Function

    ''' <summary>
    ''' Ticker and constant controls get identical handling. The separate overloads let the
    ''' late-bound calls resolve on the control's type.
    ''' </summary>
    Public Shared Function getOperationByControl(ByVal ctrl As TickerValueUC, ByRef tickersInvolved As ArrayList) As NortavikOperation
        Return getFunctionOperation(ctrl, tickersInvolved)
    End Function

    Public Shared Function getOperationByControl(ByVal ctrl As ConstantUC, ByRef tickersInvolved As ArrayList) As NortavikOperation
        Return getFunctionOperation(ctrl, tickersInvolved)
    End Function

    ''' <summary>
    ''' Unlike getConditionByControl, leaf operands here stay raw values, each with its own method
    ''' and parameter table, instead of being wrapped as CALL_FUNCTION. The result carries the
    ''' control's nombre. Example: (a+b)*c becomes a MULTIPLICACION node whose first operand is the
    ''' Suma node for a+b.
    ''' </summary>
    Public Shared Function getOperationByControl(ByVal ctrl As OperationUC, ByRef tickersInvolved As ArrayList) As NortavikOperation
        Dim a As Object = Nothing
        Dim b As Object = Nothing
        If ctrl.panOperando1.Controls.Count > 0 Then
            a = ctrl.panOperando1.Controls(0)
        Else
            setError(g.ah(-1628908153), ctrl, String.Empty)
        End If
        If ctrl.panOperando2.Controls.Count > 0 Then
            b = ctrl.panOperando2.Controls(0)
        Else
            setError(g.ah(-1628908084), ctrl, String.Empty)
        End If
        ' A nested operation control recurses into another NortavikOperation. Any other control
        ' becomes an operand with its own method and parameters.
        If Not a Is Nothing And Not b Is Nothing Then
            Dim opertorSapx As TEIOperadorOperacion
            Dim operando1 As Object = Nothing
            Dim method1 As String = Nothing
            Dim params1 As Hashtable = Nothing
            Dim operando2 As Object = Nothing
            Dim method2 As String = Nothing
            Dim params2 As Hashtable = Nothing
            If LCase(TypeName(a)) = LCase(g.ah(-1628908267)) Then
                operando1 = getOperationByControl(a, tickersInvolved)
            Else
                getOperandoByControl(a, operando1, method1, params1, tickersInvolved)
            End If

            If LCase(TypeName(b)) = LCase(g.ah(-1628908267)) Then
                operando2 = getOperationByControl(b, tickersInvolved)
            Else
                getOperandoByControl(b, operando2, method2, params2, tickersInvolved)
            End If

            ' Maps the same operators as getConditionByControl. With no operator present,
            ' opertorSapx keeps the enum default and the node is still returned.
            If ctrl.panOperator.Controls.Count > 0 Then
                Select Case DirectCast(ctrl.panOperator.Controls(0), toolboxItemUC).buttonType
                    Case buttonToolbox.suma
                        opertorSapx = TEIOperadorOperacion.Suma
                    Case buttonToolbox.division
                        opertorSapx = TEIOperadorOperacion.Division
                    Case buttonToolbox.multiplicacion
                        opertorSapx = TEIOperadorOperacion.MULTIPLICACION
                    Case buttonToolbox.resta
                        opertorSapx = TEIOperadorOperacion.RESTA
                    Case buttonToolbox.raiz
                        opertorSapx = TEIOperadorOperacion.RAIZ
                    Case buttonToolbox.potencia
                        opertorSapx = TEIOperadorOperacion.POW
                    Case buttonToolbox._and
                        opertorSapx = TEIOperadorOperacion._AND
                    Case buttonToolbox._or
                        opertorSapx = TEIOperadorOperacion._OR
                    Case buttonToolbox.mayor
                        opertorSapx = TEIOperadorOperacion.MAYOR
                    Case buttonToolbox.menor
                        opertorSapx = TEIOperadorOperacion.MENOR
                    Case buttonToolbox.igual
                        opertorSapx = TEIOperadorOperacion.Igual

                End Select
            Else
                setError(g.ah(-1628908105), ctrl, String.Empty)
            End If
            Dim OperationResult As New NortavikOperation(ctrl.nombre, operando1, operando2, opertorSapx, method1, method2, params1, params2)
            Return OperationResult
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills its ByRef outputs instead of returning a value. A ticker-value control always supplies
    ''' params. Its method is kept only when the label is neither empty nor the placeholder text. A
    ''' constant control sets only operando, leaving method and params as the caller passed them.
    ''' Any other control type leaves every output untouched.
    ''' </summary>
    Public Shared Sub getOperandoByControl(ByVal ctrl As Object, ByRef operando As Object, ByRef method As String, ByRef params As Hashtable, ByRef tickersInvolved As ArrayList)
        Select Case LCase(TypeName(ctrl))
            Case LCase(g.ah(-1628908281))
                If (DirectCast(ctrl, TickerValueUC).labValue.Text <> String.Empty) And (DirectCast(ctrl, TickerValueUC).labValue.Text <> g.ah(-1628908181)) Then
                    method = DirectCast(ctrl, TickerValueUC).labValue.Text
                Else
                    setError(g.ah(-1628908185), ctrl, String.Empty)
                End If
                params = DirectCast(ctrl, TickerValueUC).getParameters()
                Select Case DirectCast(ctrl, TickerValueUC).type
                    Case tickerValueType.ticker
                        operando = New stock
                        ' A missing or placeholder ticker logs an error but still leaves a stock
                        ' with no ticker. Because VB compares a Nothing string as equal to
                        ' String.Empty, setTickerInvolved then skips it.
                        If (DirectCast(ctrl, TickerValueUC).labTicker.Text <> String.Empty) And (DirectCast(ctrl, TickerValueUC).labTicker.Text <> g.ah(-1628905800)) Then
                            DirectCast(operando, DortaRio.instrumento).ticker = DirectCast(ctrl, TickerValueUC).labTicker.Text
                        Else
                            setError(g.ah(-1628908372), ctrl, String.Empty)
                        End If
                        setTickerInvolved(tickersInvolved, DirectCast(operando, DortaRio.instrumento).ticker)
                        ' Runs even when method was rejected above, so parameter errors can sit
                        ' alongside the method error.
                        validateParameters(ctrl, operando, method, params)
                    ' A portfolio operand gets no ticker registration and no parameter validation.
                    Case tickerValueType.portfolio
                        operando = New CarteraTradingDinamico
                End Select
            Case LCase(g.ah(-1628908299))
                ' The constant is kept as the raw text and is not checked for being numeric here.
                operando = DirectCast(ctrl, ConstantUC).txtConstant.Text
                If operando = String.Empty Then setError(g.ah(-1628908316), ctrl, String.Empty)
        End Select
    End Sub

    Public Shared Function getActionByControl(ByVal ctrl As ActionUC) As NortavikAction

    End Function

    ''' <summary>
    ''' Looks up the function definition the operand exposes for the variable named by name, then
    ''' checks each declared parameter against the params table. An empty value logs a "no value"
    ''' error. A decimal-typed parameter whose value is not numeric logs a "not decimal" error. Both
    ''' errors carry the parameter name, and table keys that the definition does not declare are
    ''' ignored. The only return is True, so results come back solely through errors.
    ''' </summary>
    Private Shared Function validateParameters(ByVal ctrl As Object, ByVal operando As Object, ByVal name As String, ByVal [params] As Hashtable) As Object
        If Not operando Is Nothing Then
            Dim functionByOperando As OperationManagerFunction = operando.getValueDefinition(SelbeNorUtils.SelbeNorUtils.getTEIVariableByName(name))
            Dim params1 As New ArrayList
            If Not functionByOperando Is Nothing Then
                For Each parameter As SelbeNorUtils.OperationManagerParameter In functionByOperando._parameters
                    ' The Hashtable indexer yields Nothing for a missing key, and that compares
                    ' equal to String.Empty, so absent and blank parameters both get the "no
                    ' value" error.
                    If [params](parameter._name) <> String.Empty Then
                        If parameter._type = OperationManagerParameterTypes.decimalType Then
                            If Not IsNumeric([params](parameter._name)) Then
                                setError("el parametro '" & parameter._name & "' de la funcion '" & getControlName(operando) & "' no tiene un valor decimal", ctrl, parameter._name)
                            End If
                        End If
                    Else
                        setError("el parametro '" & parameter._name & "' de la funcion '" & getControlName(operando) & "' no tiene ningun valor", ctrl, parameter._name)
                    End If
                Next
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Builds the operand label used in the validation messages from its type name. One type yields
    ''' a prefix joined to a property read by name through CallByName, another yields fixed text,
    ''' and any other type gives an empty string.
    ''' </summary>
    Private Shared Function getControlName(ByVal ctrl As Object) As String
        Select Case LCase(TypeName(ctrl))
            Case g.ah(-1628908639)
                Return g.ah(-1628908643) & CallByName(ctrl, g.ah(-1628906187), CallType.Get)
            Case g.ah(-1628908662)
                Return g.ah(-1628908567)
            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' The offending control is stored as the element of each entry. pestaña carries the parameter
    ''' name for parameter errors and is empty otherwise.
    ''' </summary>
    Private Shared Sub setError(ByVal error1 As String, ByVal element As Object, ByVal pestaña As String)
        errors.Add(New SelbeNorErrorCompiling(error1, element, pestaña))
    End Sub

End Class
