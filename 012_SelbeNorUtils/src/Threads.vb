Public Class Threads
    ''' <summary>
    ''' Arguments are ByRef, so a target may reassign the caller's object and name.
    ''' </summary>
    Public Delegate Sub SetPropertyCallback(ByRef obj As Object, ByRef propName As String, ByVal value As Object)
End Class
