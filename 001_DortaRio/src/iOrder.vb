''' <summary>
''' Orders two objects ascending with late-bound &gt; and &lt; comparisons.
''' </summary>
Public Class iOrder
    Implements IComparer
    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        If x > y Then
            Return (1)
        ElseIf x < y Then
            Return (-1)
        Else
            Return (0)
        End If
    End Function
End Class
