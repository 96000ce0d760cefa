Imports System.Collections

Public Class EquationConstructor

    ''' <summary>
    ''' Builds operations from the innermost bracket outward and returns the last one, renamed
    ''' to the first token of the equation. With conservative, plain operands are wrapped in
    ''' evaluar operations, so both sides of a comparison are operations.
    ''' </summary>
    Public Shared Function getOperationByEquation(ByVal strEquation As String, Optional ByVal conservative As Boolean = False) As NortavikOperation
        '---------------------------------------------------------------------
        'Esta funcion construyo el arbol de objetos necesario para evaluar 
        'la ecuacion de la variable de salida.
        '---------------------------------------------------------------------
        'Su resultado es un NortavikOperation s dentro del cual se puede realizar
        's.evaluar() y el resultado sera true o false.
        '---------------------------------------------------------------------
        Dim resultado As String
        ' Each "!" expands to ">0; AND", and a terminator token is appended before the other
        ' rewrites.
        strEquation = strEquation.Replace("!", ">0; AND") + StringTable.z(523059580)

        ' These rewrites run in sequence, each on the output of the one before, so reordering
        ' them changes the result. "!" is brought back only after this chain.
        strEquation = strEquation.Replace("!", StringTable.z(523059460)).Replace("+", StringTable.z(523059482)).Replace("[", "{").Replace(StringTable.z(523059580), "}").Replace(">", StringTable.z(523059652)).Replace("<", StringTable.z(523059674)).Replace(StringTable.z(523059680), StringTable.z(523059688))
        strEquation = strEquation.Replace(StringTable.z(523059702), StringTable.z(523059708)).Replace(StringTable.z(523059588), StringTable.z(523059708))
        strEquation = strEquation.Replace(StringTable.z(523059597), "!")
        strEquation = strEquation.Replace(StringTable.z(523059610), StringTable.z(523059680))
        ' Token 0 is the output name, and the bracket scan starts at token 2.
        Dim strSplitParentesis() As String = Split(strEquation, StringTable.z(523059708))


        resultado = strSplitParentesis(0)

        Dim parents As New ArrayList
        Dim operations As New ArrayList
        ''''''''''''''''''''''''''''''''''''''''
        'Leyendo la estructura de parentesis'
        ''''''''''''''''''''''''''''''''''''''''
        For i = 2 To strSplitParentesis.GetUpperBound(0)
            'Cuando encuentre una sentencia con ( lo guardo.
            If strSplitParentesis(i) = "[" Then
                ' codigo embeds the token index, so names are unique within one equation.
                parents.Add(New parentesis("parent" + CStr(i) + StringTable.z(523059628), i, 0, strSplitParentesis))
            End If
            If strSplitParentesis(i) = StringTable.z(523059580) Then
                ' A close pops the latest open span. A close with no open span left throws,
                ' and opens that are never closed do not become operations.
                Dim auxObject As parentesis = CType(parents(parents.Count - 1), parentesis)
                auxObject._end = i
                'Me voy dando cuenta que el operador ha llegado a su fin.
                parents.RemoveAt(parents.Count - 1)
                'Como ya se cerro el parentesis lo agrego a los operadores ultimos agregados
                operations.Add(auxObject)
            End If
        Next i

        'Inicializo el arreglo de operaciones.
        Dim operacionesNortavik As New ArrayList
        ' operations is in closing order, so inner spans come first and "#" operands resolve
        ' to operations already in operacionesNortavik. With no closed span the list stays empty,
        ' and the final indexing throws.
        For i = 0 To operations.Count - 1
            'Obtengo la siguiente sentencia.
            Dim readString As parentesis = CType(operations(i), parentesis)

            'Creo la operacion.
            Dim operationEvaluar As String = readString.getString(operations)
            Dim op1 As Object = readString.getOperando(1, operations, operacionesNortavik)
            Dim op2 As Object = readString.getOperando(2, operations, operacionesNortavik)
            Dim Operacion As NortavikOperation
            If Not conservative Then
                Operacion = New NortavikOperation(readString.codigo, readString.getOperando(1, operations, operacionesNortavik), _
                                                                                   readString.getOperando(2, operations, operacionesNortavik), _
                                                                                   readString.getOperador(operations))
            Else
                'Si se produce una comparacion del tipo Operacion Operador (Const o Variable).
                Dim oper1 As Object
                ' TypeName of a Nothing operand is "Nothing", so a missing operand is also
                ' wrapped as an evaluar operation.
                If TypeName(op1).ToLower = "nortavikoperation" Then
                    'Se trata como una variable.
                    oper1 = op1
                Else
                    'Se trata como una constante
                    oper1 = New NortavikOperation(readString.codigo, op1, Nothing, TEIOperadorOperacion.evaluar)
                End If

                Dim oper2 As Object
                If TypeName(op2).ToLower = "nortavikoperation" Then
                    'Se trata como una variable.
                    oper2 = op2
                Else
                    'Se trata como una constante
                    oper2 = New NortavikOperation(readString.codigo, op2, Nothing, TEIOperadorOperacion.evaluar)
                End If
                ' Operand order is kept: oper1 is the left side of the operator, oper2 the
                ' right.
                Operacion = New NortavikOperation(readString.codigo, oper1, oper2, readString.getOperador(operations))

            End If

            operacionesNortavik.Add(Operacion)

        Next i
        'Retorno, el resultado viene a ser la ultima operacion.
        'Pues opera todo
        operacionesNortavik(operacionesNortavik.Count - 1).oname = resultado
        Return operacionesNortavik(operacionesNortavik.Count - 1)
    End Function

    ''' <summary>
    ''' Same pipeline with one extra rewrite into "-". Here both operands are always wrapped in
    ''' evaluar operations, even when they resolved to earlier operations.
    ''' </summary>
    Public Shared Function getOperationByEquationConservative(ByVal strEquation As String) As NortavikOperation
        '---------------------------------------------------------------------
        'Esta funcion construyo el arbol de objetos necesario para evaluar 
        'la ecuacion de la variable de salida.
        '---------------------------------------------------------------------
        'Su resultado es un NortavikOperation s dentro del cual se puede realizar
        's.evaluar() y el resultado sera true o false.
        '---------------------------------------------------------------------
        Dim resultado As String
        strEquation = strEquation.Replace("!", ">0; AND") + StringTable.z(523059580)

        ' The added step rewrites into "-" before brackets and comparison signs are rewritten.
        strEquation = strEquation.Replace("!", StringTable.z(523059460)).Replace("+", StringTable.z(523059482)).Replace(StringTable.z(523059299), "-").Replace("[", "{").Replace(StringTable.z(523059580), "}").Replace(">", StringTable.z(523059652)).Replace("<", StringTable.z(523059674)).Replace(StringTable.z(523059680), StringTable.z(523059688))
        strEquation = strEquation.Replace(StringTable.z(523059702), StringTable.z(523059708)).Replace(StringTable.z(523059588), StringTable.z(523059708))
        strEquation = strEquation.Replace(StringTable.z(523059597), "!")
        strEquation = strEquation.Replace(StringTable.z(523059610), StringTable.z(523059680))
        Dim strSplitParentesis() As String = Split(strEquation, StringTable.z(523059708))


        resultado = strSplitParentesis(0)

        Dim parents As New ArrayList
        Dim operations As New ArrayList
        ''''''''''''''''''''''''''''''''''''''''
        'Leyendo la estructura de parentesis'
        ''''''''''''''''''''''''''''''''''''''''
        For i = 2 To strSplitParentesis.GetUpperBound(0)
            'Cuando encuentre una sentencia con ( lo guardo.
            If strSplitParentesis(i) = "[" Then
                parents.Add(New parentesis("parent" + CStr(i) + StringTable.z(523059628), i, 0, strSplitParentesis))
            End If
            If strSplitParentesis(i) = StringTable.z(523059580) Then
                Dim auxObject As parentesis = CType(parents(parents.Count - 1), parentesis)
                auxObject._end = i
                'Me voy dando cuenta que el operador ha llegado a su fin.
                parents.RemoveAt(parents.Count - 1)
                'Como ya se cerro el parentesis lo agrego a los operadores ultimos agregados
                operations.Add(auxObject)
            End If
        Next i

        'Inicializo el arreglo de operaciones.
        Dim operacionesNortavik As New ArrayList
        For i = 0 To operations.Count - 1
            'Obtengo la siguiente sentencia.
            Dim readString As parentesis = CType(operations(i), parentesis)

            'Creo la operacion.
            Dim operationEvaluar As String = readString.getString(operations)

            'Si se produce una comparacion del tipo Operacion Operador (Const o Variable).
            Dim oper1 As NortavikOperation

            'Se trata como una constante
            oper1 = New NortavikOperation(readString.codigo, readString.getOperando(1, operations, operacionesNortavik), Nothing, TEIOperadorOperacion.evaluar)

            Dim oper2 As NortavikOperation

            'Se trata como una constante
            oper2 = New NortavikOperation(readString.codigo, readString.getOperando(2, operations, operacionesNortavik), Nothing, TEIOperadorOperacion.evaluar)
            ' Operations carry the span codigo, so "#" lookups in later spans find them by
            ' name.
            Dim Operacion As NortavikOperation = New NortavikOperation(readString.codigo, oper1, oper2, readString.getOperador(operations))

            operacionesNortavik.Add(Operacion)

        Next i
        'Retorno, el resultado viene a ser la ultima operacion.
        'Pues opera todo
        operacionesNortavik(operacionesNortavik.Count - 1).oname = resultado
        Return operacionesNortavik(operacionesNortavik.Count - 1)
    End Function

    ''' <summary>
    ''' Splits "Type.Func[k1:v1|k2:v2]". For example, "Ticker.avg[n:5|f:x]" gives tipoObjeto
    ''' "Ticker", func "avg" and htParameters {n: "5", f: "x"}. htParameters is always a new
    ''' table, empty when there is no "[".
    ''' </summary>
    Public Shared Sub getValuesByFunc(ByVal value As String, ByRef tipoObjeto As String, ByRef htParameters As Hashtable, ByRef func As String)

        Dim colParameters() As String
        Dim tParameters As String
        Dim tFunc As String
        ' Only the first two dot-separated parts are read, and a value without "." throws.
        Dim vecInterlined() As String = value.Split(".")

        tipoObjeto = vecInterlined(0)
        func = vecInterlined(1)

        htParameters = New Hashtable
        If func.Contains("[") Then
            tParameters = func
            func = tParameters.Split("[")(0)
            tFunc = tParameters.Split("[")(1).Replace("]", String.Empty)
            ' Each "|" part must hold "key:value". A part without ":" or a repeated key
            ' throws.
            colParameters = tFunc.Split("|")
            Dim i As Integer
            For i = 0 To colParameters.Length - 1
                htParameters.Add(colParameters(i).Split(":")(0), colParameters(i).Split(":")(1))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Late-bound comparison that matches "+" and the same entry the conservative builder
    ''' rewrites to "-".
    ''' </summary>
    Private Shared Function isOperador(ByVal o) As Boolean
        Return (o = "+" Or o = StringTable.z(523059299))
    End Function

End Class
