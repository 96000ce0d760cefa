''' <summary>
''' Represents one bracketed span of the tokenized equation, recorded as start and end indices into
''' the shared token array. getString rebuilds the span's text and replaces each nested span with
''' that span's codigo. getOperador and getOperando then read the operator and operands from that
''' text. Operands starting with "#" resolve to operations already built, matched by oname.
''' </summary>
Public Class parentesis

    Public codigo As String
    Public start As Integer
    Public _end As Integer
    Public vecOriginal() As String

    Public Sub New(ByVal __codigo As String, ByVal __start As Integer, ByVal __end As Integer, ByVal _vecOriginal() As String)
        codigo = __codigo
        start = __start
        _end = __end
        vecOriginal = _vecOriginal
    End Sub

    Public Function getString(ByVal parents As ArrayList) As String
        Dim i As Integer
        Dim strReturn As String = String.Empty
        ' The range includes both bracket tokens, and each token is followed by the separator.
        For i = Me.start To Me._end
            strReturn += vecOriginal(i) + StringTable.z(523059708)
        Next i
        Return Trim(reemplazarSubparentesis(strReturn, parents))
    End Function

    Public Function reemplazarSubparentesis(ByVal str, ByVal parents) As String
        Dim p As parentesis
        For Each p In parents
            ' Only spans strictly inside are replaced, so the span itself is excluded. For this
            ' span at 2..9, a span at 4..6 qualifies. The list is in closing order, so inner spans
            ' are replaced in str first, and an outer child's substituted text can then match.
            If p.start > start And p._end < _end Then
                'p2 contenido en p1
                'hay q reemplazar
                str = Replace(str, p.getString(parents), p.codigo)
            End If
        Next
        Return CStr(str)
    End Function

    ''' <summary>
    ''' The first match in this order decides the operator. Text containing both "+" and "&gt;"
    ''' yields suma.
    ''' </summary>
    Public Function getOperador(ByVal parents As ArrayList) As TEIOperadorOperacion
        Dim strReturn As String = Me.getString(parents)
        If strReturn.Contains("+") Then Return TEIOperadorOperacion.suma
        If strReturn.Contains("-") Then Return TEIOperadorOperacion.resta
        If strReturn.Contains("/") Then Return TEIOperadorOperacion.division
        If strReturn.Contains("*") Then Return TEIOperadorOperacion.multiplicacion
        If strReturn.Contains("^") Then Return TEIOperadorOperacion.potencia
        If strReturn.Contains("RC") Then Return TEIOperadorOperacion.raizCuadrada

        If strReturn.Contains(">") Then Return TEIOperadorOperacion.mayor
        If strReturn.Contains("<") Then Return TEIOperadorOperacion.menor
        If strReturn.Contains("=") Then Return TEIOperadorOperacion.igual
        If strReturn.Contains("OR") Then Return TEIOperadorOperacion._or
        If strReturn.Contains("AND") Then Return TEIOperadorOperacion._and

        Return TEIOperadorOperacion.evaluar
    End Function

    Public Function getOperando(ByVal nroOperando As Integer, ByVal parents As ArrayList, ByVal operaciones As ArrayList)
        Dim strReturn As String = Me.getString(parents)
        Dim operandos() As String = strReturn.Split(" "c)
        ' With five space-separated pieces, operand 1 is piece 1 and operand 2 is piece 3. With
        ' four pieces, operand 2 is Nothing.
        Dim i As Integer = IIf(nroOperando = 1, 1, 3)
        If operandos.Length > i + 1 Then
            Dim strRead As String = operandos(i)
            ' An empty piece, such as one produced by two adjacent spaces, makes strRead(0) throw.
            If CStr(strRead(0)) = "#" Then
                Return getNortavikOperation(operaciones, strRead)
            Else
                Return strRead
            End If
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Returns the first operation whose oname equals the text, or Nothing if none matches.
    ''' </summary>
    Private Function getNortavikOperation(ByVal opes As ArrayList, ByVal strValue As String) As NortavikOperation
        For i = 0 To opes.Count - 1
            If opes(i).oname = strValue Then
                Return opes(i)
            End If
        Next i
        Return Nothing
    End Function

End Class
