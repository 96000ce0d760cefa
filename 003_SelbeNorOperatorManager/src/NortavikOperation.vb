' Models one node of an expression tree: two operands (numbers, strings, URLs, nested operations
' or late-bound objects) joined by a TEIOperadorOperacion operator, which it can evaluate,
' describe or serialise. operar with an environment Hashtable resolves each operand through
' getValue, recursing into nested NortavikOperation operands and optionally logging steps into
' results. The other operar overload resolves string operands through getValueOfVariable on
' objects the caller passes in. Placeholder operands are gathered by getInterrogationValues and
' written back by setInterrogationValues, matched by id, so their iterationValue must be filled
' before evaluating. Operand kinds are told apart at run time by TypeName strings and late
' binding.
Imports PrileLia
Public Class NortavikOperation
#Region "Propiedades"
    Private _nombreVariable As String
    Private _operador As TEIOperadorOperacion
    Private _idOperacion As String
    ''' <summary>
    ''' Set by the constructors that take a name; the overload taking two operations sets it to an
    ''' empty string.
    ''' </summary>
    Public nombreVariable As String
    Private _nombreResumen As String
    Private _operando1 As Object
    Private _operando2 As Object
    ''' <summary>
    ''' ToString returns this field unchanged, so it stays Nothing until a caller assigns it.
    ''' </summary>
    Public sourceCode As String
    ''' <summary>
    ''' Per-operand named parameters and function names; they are passed with the operand when it is
    ''' resolved by getValueOfVariable or rendered as text.
    ''' </summary>
    Private _params1 As Hashtable
    Private _params2 As Hashtable
    Private _func1 As String
    Private _func2 As String
#End Region

#Region "Metodos y funciones"
    ''' <summary>
    ''' Leaves func and params Nothing, so a late-bound operand later gets Nothing for them.
    ''' </summary>
    Public Sub New(ByVal _nombreVariable As String, ByVal oper1 As Object, ByVal oper2 As Object, ByVal _operador As TEIOperadorOperacion)
        Me._operador = _operador
        Me.nombreVariable = _nombreVariable
        Me._operando1 = oper1
        Me._operando2 = oper2
    End Sub
    Public Sub New(ByVal _nombreVariable As String, ByVal oper1 As Object, ByVal oper2 As Object, ByVal _operador As TEIOperadorOperacion, ByVal func1 As String, ByVal func2 As String, ByVal params1 As Hashtable, ByVal params2 As Hashtable)
        Me._operador = _operador
        Me.nombreVariable = _nombreVariable
        ' Only this constructor turns "sp|" strings into NortavikInterrogationValue objects. The
        ' four-argument one stores operands as given.
        Me._operando1 = convertToObjectIteracion(oper1)
        Me._operando2 = convertToObjectIteracion(oper2)
        Me._params1 = params1
        Me._params2 = params2
        Me._func1 = func1
        Me._func2 = func2
    End Sub

    ''' <summary>
    ''' Chains to the four-argument constructor, so the name is empty and no placeholder conversion
    ''' takes place.
    ''' </summary>
    Public Sub New(ByVal oper1 As NortavikOperation, ByVal oper2 As NortavikOperation, ByVal _operador As TEIOperadorOperacion)
        Me.New(String.Empty, oper1, oper2, _operador)
    End Sub

#Region "Nortavik objects Encapsulation"
    ''' <summary>
    ''' Read-only views of the per-operand settings; getEnglishDescription reads them late-bound
    ''' from a nested operation.
    ''' </summary>
    Public ReadOnly Property func1
        Get
            Return _func1
        End Get
    End Property
    Public ReadOnly Property func2
        Get
            Return _func2
        End Get
    End Property
    Public ReadOnly Property params1
        Get
            Return _params1
        End Get
    End Property
    Public ReadOnly Property params2
        Get
            Return _params2
        End Get
    End Property

#End Region
    ''' <summary>
    ''' Does not build text from the operands; getStl and getDescription do that.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return sourceCode
    End Function
    ''' <summary>
    ''' Wraps the operator symbol in brackets between the operands, e.g. suma on 2 and 3 gives
    ''' "(2[+[3)". For evaluar only the left operand is written. Operators with no symbol leave "[["
    ''' between the operands.
    ''' </summary>
    Public Function getStl() As String
        Dim texto As String = String.Empty

        If Me._operador <> TEIOperadorOperacion.evaluar Then
            texto += "("
            texto += addFuncs(Me._operando1, Me._func1, Me._params1)
            texto += "["
            texto += getStrOperator()
            texto += "["
            texto += addFuncs(Me._operando2, Me._func2, Me._params2)
            texto += ")"
        Else
            texto += addFuncs(Me._operando1, Me._func1, Me._params1)
        End If
        Return texto
    End Function

    ''' <summary>
    ''' Recurses through nested operations and data points, passing accomplished down so the "Only
    ''' the " removal applies at every level. Nothing gives an empty string.
    ''' </summary>
    Public Function getEnglishDescription(ByVal obj As Object, Optional ByVal func As String = "", Optional ByVal params As Hashtable = Nothing, Optional ByVal accomplished As Boolean = False)
        Dim strResult = String.Empty
        If obj Is Nothing Then
            strResult = String.Empty
        Else
            ' A data point is described as its parent with the outer measure unit, then its
            ' operator, then its value with the inside measure unit.
            If TypeName(obj).ToLower = "sapixdatapoint" Then
                Dim d1 As String = getEnglishDescription(obj.getParent, obj.getMeasureUnit, obj.params, accomplished)
                Dim d2 As String = getEnglishDescription(obj.getValue, obj.getInsideMeasureUnit, obj.params, accomplished)
                strResult = d1 & obj.getStrOperator & d2
            Else
                If IsNumeric(obj) Then
                    strResult = obj
                ElseIf TypeName(obj) = "String" AndAlso LCase(Left(obj, 4)) = "http" Then
                    strResult = "Web data"
                ElseIf TypeName(obj) = "NortavikOperation" Then
                    ' As getDescription does in Spanish: the operands' text joined by the operator's.
                    strResult = obj.getEnglishDescription(obj.operando1, obj.func1, obj.params1, accomplished) & obj.getEnglishDescriptionOperator & obj.getEnglishDescription(obj.operando2, obj.func2, obj.params2, accomplished)
                Else
                    ' Any other object supplies its own description from func and params;
                    ' accomplished is then applied below.
                    strResult = obj.getEnglishDescription(func, params)
                End If
            End If
        End If

        If accomplished Then strResult = strResult.Replace("Only the ", "")

        Return strResult
    End Function
    ''' <summary>
    ''' Produces the text for one operand in getStl. Nothing gives an empty string, a data point its
    ''' value, and a calculation "buildFunc.func(params)", e.g. "X.sum(a = { 1 })". Other operands
    ''' use ToString, which for a nested operation is its sourceCode.
    ''' </summary>
    Private Function addFuncs(ByVal oper As Object, ByVal func As String, ByVal params As Hashtable) As String
        Dim chainFuncs As String = String.Empty
        If oper Is Nothing Then Return String.Empty
        If TypeName(oper).ToLower = "sapixdatapoint" Then
            chainFuncs += oper.getValue
        ElseIf TypeName(oper).ToLower = "sapixcalculo" Then
            chainFuncs += _
                oper.buildFunc & "." & func & "(" & getParams(params) & _
                ")"
        Else
            chainFuncs += oper.ToString
        End If
        Return chainFuncs
    End Function
    ''' <summary>
    ''' Hashtable keys come back in hash order, not insertion order, so the parameter order in the
    ''' output is not fixed. A key that is not a String throws InvalidCastException.
    ''' </summary>
    Private Function getParams(ByVal params As Hashtable) As Object
        Dim strParams As String = String.Empty
        Dim strEntreparentesis As String = String.Empty
        If params Is Nothing Then Return String.Empty
        For Each key As String In params.Keys
            strParams += key & " = { " & params.Item(key) & " }, "
        Next
        ' Trims the trailing ", ", so one key gives "a = { 1 }". Empty or missing params give an
        ' empty string.
        If strParams.Length >= 2 Then strEntreparentesis = Left(strParams, strParams.Length - 2)
        Return strEntreparentesis
    End Function
#End Region

#Region "Properties"

    Public Property operando1() As Object
        Get
            Return _operando1
        End Get
        Set(ByVal Value As Object)
            _operando1 = Value
        End Set
    End Property
    Public Property operando2() As Object
        Get
            Return _operando2
        End Get
        Set(ByVal Value As Object)
            _operando2 = Value
        End Set
    End Property
    Public ReadOnly Property getOperador() As TEIOperadorOperacion
        Get
            Return _operador
        End Get
    End Property

#End Region

#Region "Metodos para implementar iteración"


    ''' <summary>
    ''' Holds both for a raw "sp|" string and for an already converted object, so callers treat both
    ''' alike. Mid on a string shorter than three characters returns what there is and does not
    ''' throw.
    ''' </summary>
    Private Function isInterrogationValue(ByVal v As Object)
        If LCase(TypeName(v)) = "string" Then
            If Mid(v.ToString, 1, 3) = "sp|" Then Return True
        End If
        If LCase(TypeName(v)) = "nortavikinterrogationvalue" Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Randomize reseeds the generator that supplies the id below.
    ''' </summary>
    Private Function convertToObjectIteracion(ByVal obj As Object) As Object
        Randomize()
        If isInterrogationValue(obj) Then
            Dim nortavikInterrogationV As New NortavikInterrogationValue
            ' Skips the first four characters and drops the last one: "sp|{0|10|5|temp}" gives
            ' "0|10|5|temp", hence from 0, to 10, count 5, name temp. Fewer than four parts throws
            ' IndexOutOfRangeException.
            Dim fullStrValues As String = Mid(obj, 5, obj.ToString.Length - 5)
            Dim arrayValues() As String = fullStrValues.Split("|")
            nortavikInterrogationV.fromValue = arrayValues(0)
            nortavikInterrogationV.toValue = arrayValues(1)
            nortavikInterrogationV.cantValues = arrayValues(2)
            nortavikInterrogationV.name = arrayValues(3)
            ' Rnd gives a value in [0, 1), so the id falls in the range 0 to under 10000;
            ' setIterationObject matches on it.
            nortavikInterrogationV.id = Rnd(1) * 10000
            Return nortavikInterrogationV
        Else
            Return obj
        End If
    End Function
    ''' <summary>
    ''' Copies iterationValue from the first list entry with the same id, then removes that entry so
    ''' each value is consumed once. If nothing matches, obj and the list are left as they were.
    ''' </summary>
    Private Sub setIterationObject(ByRef obj As NortavikInterrogationValue, ByVal arr As ArrayList)
        Dim objADelete As NortavikInterrogationValue = Nothing
        For Each v As NortavikInterrogationValue In arr
            Dim o As NortavikInterrogationValue = v
            If o.id = obj.id Then
                obj.iterationValue = v.iterationValue
                objADelete = v
                Exit For
            End If
        Next
        If Not objADelete Is Nothing Then arr.Remove(objADelete)
    End Sub
    ''' <summary>
    ''' Walks the operands in the same order as getInterrogationValues: left, then right, recursing
    ''' into data points. Nested NortavikOperation operands are not visited.
    ''' </summary>
    Public Sub setInterrogationValues(ByRef arr As ArrayList)
        If Not Me.operando1 Is Nothing Then
            If isInterrogationValue(Me.operando1) Then
                setIterationObject(Me.operando1, arr)
            ElseIf TypeName(Me.operando1).ToLower = "sapixdatapoint" Then
                Me.operando1.setInterrogationValues(arr)
            End If
        End If
        If Not Me.operando2 Is Nothing Then
            If isInterrogationValue(Me.operando2) Then
                setIterationObject(Me.operando2, arr)
            ElseIf TypeName(Me.operando2).ToLower = "sapixdatapoint" Then
                Me.operando2.setInterrogationValues(arr)
            End If
        End If
    End Sub
    ''' <summary>
    ''' ByRef lets a Nothing list be replaced by a new one that the caller then sees. Entries are
    ''' added left operand first.
    ''' </summary>
    Public Sub getInterrogationValues(ByRef arr As ArrayList)
        If arr Is Nothing Then arr = New ArrayList
        If Not Me.operando1 Is Nothing Then
            If isInterrogationValue(Me.operando1) Then
                arr.Add(Me.operando1)
            ElseIf TypeName(Me.operando1).ToLower = "sapixdatapoint" Then
                Me.operando1.getInterrogationValues(arr)
            End If
        End If
        If Not Me.operando2 Is Nothing Then
            If isInterrogationValue(Me.operando2) Then
                arr.Add(Me.operando2)
            ElseIf TypeName(Me.operando2).ToLower = "sapixdatapoint" Then
                Me.operando2.getInterrogationValues(arr)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Used by the four-argument operar. Non-strings evaluate themselves; if obj is a
    ''' NortavikOperation this reaches its four-argument operar, where autoValue falls back to its
    ''' default "0".
    ''' </summary>
    Public Function getValue(ByVal obj As Object, ByVal objetoOperable As Object, ByVal objetoOperable2 As Object, ByVal dynamicOperandos1 As String, ByVal dynamicOperandos2 As String, ByVal autoValue As String) As Object

        Dim value As String
        If obj Is Nothing Then
            value = "no data"
        ElseIf TypeName(obj) <> "String" Then
            value = obj.operar(objetoOperable, objetoOperable2, dynamicOperandos1, dynamicOperandos2)
        Else
            ' The variable name passed on is the operand text with dynamicOperandos1 appended,
            ' e.g. "temp" and "_2" give "temp_2".
            Dim valueString As String = obj & ""
            valueString = valueString + dynamicOperandos1
            If IsNumeric(obj) Then
                value = obj
            ElseIf LCase(Left(obj, 4)) = "http" Then
                value = nortavikHttpDataUtils.getWeb(obj)
            ElseIf obj.Chars(0) = "(" Then
                ' Strips the parentheses and uppercases: "(NO_DATA)" returns autoValue, "(3)"
                ' passes "3" as the second argument, "(abc)" passes "ABC" as the third.
                Dim res As String = UCase(obj.Replace("(", "").Replace(")", ""))
                If res = "NO_DATA" Then
                    value = autoValue
                ElseIf IsNumeric(res) Then
                    value = CDbl(objetoOperable.getValueOfVariable(valueString, res, ""))
                Else
                    value = CDbl(objetoOperable.getValueOfVariable(valueString, "", res))
                End If
            Else
                value = CDbl(objetoOperable.getValueOfVariable(valueString))
            End If
        End If

        Return value
    End Function
    ''' <summary>
    ''' Order of checks matters: an empty string returns before IsNumeric, and a string with no dot
    ''' is returned as a literal before any lookup. Nothing yields "no data", which operar then
    ''' sees.
    ''' </summary>
    Public Function getValue(ByRef obj As Object, ByRef func As String, ByRef params As Hashtable, ByRef environmentParams As Hashtable, Optional ByRef results As ArrayList = Nothing) As Object
        Dim value As String
        If obj Is Nothing Then
            value = "no data"
        ElseIf TypeName(obj) = "NortavikOperation" Then
            value = obj.operar(environmentParams, results)
        ElseIf TypeName(obj).ToLower = "nortavikinterrogationvalue" Then
            ' Reads the value written by setInterrogationValues, so that call must come first.
            value = obj.iterationValue
        ElseIf TypeName(obj) = "String" AndAlso obj = String.Empty Then
            Return String.Empty
        ElseIf IsNumeric(obj) Then
            value = obj
        ElseIf TypeName(obj) = "String" AndAlso LCase(Left(obj, 4)) = "http" Then
            value = nortavikHttpDataUtils.getWeb(obj)
        ElseIf TypeName(obj) = "String" AndAlso Not obj.ToString.Contains(".") Then '//Variable no calculadora
            value = obj
        Else
            ' Anything else, including strings that contain a dot, is handed to late-bound
            ' getValueOfVariable. Only this branch records a step in results.
            value = obj.getValueOfVariable(func, params, environmentParams)
            If Not results Is Nothing Then
                results.Add(Me.getDescription(obj, func, params) & " : " & value)
            End If
        End If
        Return value
    End Function
    ''' <summary>
    ''' The integer argument is not used. Joins the operand descriptions with getStrOperator, e.g.
    ''' suma on 2 and 3 gives "{constant:2}+{constant:3}". Only a Nothing right operand drops the
    ''' operator and right side.
    ''' </summary>
    Public Function getDescription(ByVal oper As Integer) As String
        Dim strOper1 As String = String.Empty
        Dim strOper2 As String = String.Empty
        If Not Me._operando1 Is Nothing Then
            strOper1 = Me.getDescription(Me._operando1, Me._func1, Me._params1)
        End If
        If Not Me._operando2 Is Nothing Then
            strOper2 = Me.getDescription(Me._operando2, Me._func2, Me._params2)
        End If
        If strOper2 <> String.Empty Then
            Return strOper1 & Me.getStrOperator & strOper2
        Else
            Return strOper1
        End If
    End Function
    ''' <summary>
    ''' Renders one operand in braces; nested operations recurse through getDescription(0).
    ''' </summary>
    Public Function getDescription(ByVal obj As Object, ByVal func As String, ByVal params As Hashtable) As String
        Dim strVal As String
        If obj Is Nothing Then
            strVal = "{void}"
        ElseIf IsNumeric(obj) Then
            strVal = "{constant:" & obj & "}"
        ElseIf TypeName(obj) = "String" AndAlso LCase(Left(obj, 4)) = "http" Then
            strVal = "Web data"
        ElseIf TypeName(obj) = "NortavikOperation" Then
            strVal = "{" & obj.getDescription(0) & "}"
        ElseIf TypeName(obj).ToLower = "nortavikinterrogationvalue" Then
            strVal = obj.iterationValue
        Else
            ' Other operands print as name.func(key : value;...), e.g. func avg with {x: 1} gives
            ' "{Func:nortavikWS.getData}.avg(x : 1)". params must not be Nothing here, or the loop
            ' throws NullReferenceException.
            Dim strObj As String = "{Func:nortavikWS.getData}"
            If TypeName(obj) = "sapixcalculo" Then
                strObj = obj.buildFunc
            End If
            strVal = strObj & "." & func & "("
            Dim cont As Integer = 0
            For Each key As String In params.Keys
                cont += 1
                strVal += key + " : " & "" & params.Item(key) & ""
                If cont < params.Keys.Count Then strVal += ";"
            Next
            strVal += ")"
        End If
        Return strVal
    End Function
    ''' <summary>
    ''' Missing operands count as "no data"; arithmetic cases then throw InvalidCastException in
    ''' CDbl, since that text is not numeric.
    ''' </summary>
    Public Function operar(ByVal environmentalParams As Hashtable, Optional ByRef results As ArrayList = Nothing) As String

        Dim strRes As String = String.Empty
        Dim v1 As String = "no data"
        Dim v2 As String = "no data"
        If Not Me._operando1 Is Nothing Then
            v1 = Me.getValue(Me._operando1, Me._func1, Me._params1, environmentalParams, results)
        End If
        If Not Me._operando2 Is Nothing Then
            v2 = Me.getValue(Me._operando2, Me._func2, _params2, environmentalParams, results)
        End If
        Select Case Me._operador
            Case TEIOperadorOperacion.division
                strRes = CDbl(v1) / CDbl(v2)
            Case TEIOperadorOperacion.multiplicacion
                strRes = CDbl(v1) * CDbl(v2)
            Case TEIOperadorOperacion.resta
                strRes = CDbl(v1) - CDbl(v2)
            Case TEIOperadorOperacion.suma
                ' Falls back to text joining when either value is not numeric, e.g. "2" and "x"
                ' give "2x".
                If IsNumeric(v1) And IsNumeric(v2) Then
                    strRes = CDbl(v1) + CDbl(v2)
                Else
                    strRes = v1 & v2
                End If
            Case TEIOperadorOperacion.concatenacion
                strRes = v1 & v2
            Case TEIOperadorOperacion.potencia
                strRes = CDbl(v1) ^ CDbl(v2)
            Case TEIOperadorOperacion.raizCuadrada
                strRes = Math.Sqrt(CDbl(v1))
            Case TEIOperadorOperacion.evaluar
                strRes = v1
            Case TEIOperadorOperacion.mayor
                If CDbl(v1) > CDbl(v2) Then
                    ' Boolean results become the strings "True" or "False". Comparison and logical
                    ' cases also log "description : result" into results.
                    strRes = True
                Else
                    strRes = False
                End If
                If Not results Is Nothing Then
                    results.Add(Me.getDescription(1) & " : " & strRes.ToString)
                End If
            Case TEIOperadorOperacion.menor
                strRes = IIf(CDbl(v1) < CDbl(v2), True, False)
                If Not results Is Nothing Then
                    results.Add(Me.getDescription(1) & " : " & strRes.ToString)
                End If
            Case TEIOperadorOperacion.igual
                strRes = IIf(CDbl(v1) = CDbl(v2), True, False)
                If Not results Is Nothing Then
                    results.Add(Me.getDescription(1) & " : " & strRes.ToString)
                End If
            Case TEIOperadorOperacion._or
                strRes = IIf(CBool(v1) Or CBool(v2), True, False)
                If Not results Is Nothing Then
                    results.Add(Me.getDescription(1) & " : " & strRes.ToString)
                End If
            Case TEIOperadorOperacion._and
                strRes = IIf(CBool(v1) And CBool(v2), True, False)
                If Not results Is Nothing Then
                    results.Add(Me.getDescription(1) & " : " & strRes.ToString)
                End If
        End Select
        ' Numeric results come back with two decimals and group separators, e.g. 1234.5 gives
        ' "1,234.50" under a culture using those marks. An operator matching no case leaves strRes
        ' empty, so an empty string is returned.
        If strRes = "no data" Then Return "no data"
        If strRes = String.Empty Then
            Return String.Empty
        ElseIf strRes = "N/A" Or strRes = "N/E" Then
            Return strRes
        Else
            If IsNumeric(strRes) Then
                Return Format(CDbl(strRes), "#,##0.00")
            Else
                Return strRes
            End If
        End If
    End Function
    ''' <summary>
    ''' Evaluates against caller-supplied objects instead of an environment table; unlike the other
    ''' overload it logs nothing.
    ''' </summary>
    Public Function operar(ByVal objetoOperable As Object, ByVal objetoOperable2 As Object, ByVal dynamicOperandos1 As String, ByVal dynamicOperandos2 As String, Optional ByVal autoValue As String = "0") As String
        Dim v1 As String = String.Empty
        Dim v2 As String = String.Empty
        Dim result As String = String.Empty
        v1 = Me.getValue(Me._operando1, objetoOperable, objetoOperable2, dynamicOperandos1, dynamicOperandos2, autoValue)
        ' A string right operand is resolved with the object pair and dynamic suffixes swapped, so
        ' it reads from objetoOperable2 with dynamicOperandos2. Any other right operand keeps the
        ' original order.
        If TypeName(Me._operando2) = "String" Then
            v2 = Me.getValue(Me._operando2, objetoOperable2, objetoOperable, dynamicOperandos2, dynamicOperandos1, autoValue)
        Else
            v2 = Me.getValue(Me._operando2, objetoOperable, objetoOperable2, dynamicOperandos1, dynamicOperandos2, autoValue)
        End If
        Select Case Me._operador
            Case TEIOperadorOperacion.division
                result = CDbl(v1) / CDbl(v2)
            Case TEIOperadorOperacion.multiplicacion
                result = CDbl(v1) * CDbl(v2)
            Case TEIOperadorOperacion.resta
                result = CDbl(v1) - CDbl(v2)
            Case TEIOperadorOperacion.suma
                ' Always numeric here, so a non-numeric value throws instead of being
                ' concatenated.
                result = CDbl(v1) + CDbl(v2)
            Case TEIOperadorOperacion.concatenacion
                result = v1 & v2
            Case TEIOperadorOperacion.potencia
                result = CDbl(v1) ^ CDbl(v2)
            Case TEIOperadorOperacion.raizCuadrada
                result = Math.Sqrt(CDbl(v1))
            Case TEIOperadorOperacion.evaluar
                result = v1
            Case TEIOperadorOperacion.mayor
                result = IIf(CDbl(v1) > CDbl(v2), "True", "False")
            Case TEIOperadorOperacion.menor
                result = IIf(CDbl(v1) < CDbl(v2), "True", "False")
            Case TEIOperadorOperacion.igual
                result = IIf(CDbl(v1) = CDbl(v2), "True", "False")
            Case TEIOperadorOperacion._or
                result = IIf(CBool(v1) Or CBool(v2), "True", "False")
            Case TEIOperadorOperacion._and
                result = IIf(CBool(v1) And CBool(v2), "True", "False")

        End Select
        ' An empty result, including an operator matching no case, is reported as "no data".
        If result = String.Empty Or result = "no data" Then
            Return "no data"
        ElseIf IsNumeric(result) Then
            ' No decimals, rounded: 1234.5 becomes "1,235". The pattern has one required digit,
            ' so 0 formats as "0".
            Return Format(CDbl(result), "#,##0")
        Else
            Return result
        End If

    End Function
    ''' <summary>
    ''' Symbols shared by getStl and getDescription; potencia, raizCuadrada, concatenacion and
    ''' evaluar give an empty string.
    ''' </summary>
    Public Function getStrOperator()
        Select Case Me._operador
            Case TEIOperadorOperacion.suma
                Return "+"
            Case TEIOperadorOperacion.resta
                Return "-"
            Case TEIOperadorOperacion.multiplicacion
                Return "*"
            Case TEIOperadorOperacion.division
                Return "/"
            Case TEIOperadorOperacion.mayor
                Return "Mayor"
            Case TEIOperadorOperacion.menor
                Return "Menor"
            Case TEIOperadorOperacion.igual
                Return "Igual"
            Case TEIOperadorOperacion._and
                Return "&&"
            Case TEIOperadorOperacion._or
                Return "||"
            Case Else
                Return String.Empty
        End Select
    End Function
    ''' <summary>
    ''' Joining phrases for getEnglishDescription; the same four operators as in getStrOperator give
    ''' an empty string.
    ''' </summary>
    Public Function getEnglishDescriptionOperator()
        Select Case Me._operador
            Case TEIOperadorOperacion.suma
                Return " added to "
            Case TEIOperadorOperacion.resta
                Return " subtracted to "
            Case TEIOperadorOperacion.multiplicacion
                Return " multiplied to "
            Case TEIOperadorOperacion.division
                Return " divided to "
            Case TEIOperadorOperacion.mayor
                Return " greater than "
            Case TEIOperadorOperacion.menor
                Return " smaller than "
            Case TEIOperadorOperacion.igual
                Return " that fulfill how equals "
            Case TEIOperadorOperacion._and
                Return " and "
            Case TEIOperadorOperacion._or
                Return " or "
            Case Else
                Return String.Empty
        End Select
    End Function
#End Region
End Class
