Public Class Threads
    ''' <summary>
    ''' Arguments are ByRef, so a target may reassign the caller's object and name.
    ''' </summary>
    Public Delegate Sub SetPropertyCallback(ByRef obj As Object, ByRef propName As String, ByVal value As Object)
    Public Const txt As String = "Text"

    ''' <summary>
    ''' Sets a property by name; a control owned by another thread is set on that thread. A control
    ''' without a handle (not shown yet, or closed) is set directly, as .NET's InvokeRequired says.
    ''' </summary>
    Public Shared Sub SetProperty(ByRef obj As Object, ByRef propName As String, ByVal value As Object)
        If TypeOf obj Is System.Windows.Forms.Control AndAlso CType(obj, System.Windows.Forms.Control).IsHandleCreated AndAlso CType(obj, System.Windows.Forms.Control).InvokeRequired Then
            CType(obj, System.Windows.Forms.Control).Invoke(New SetPropertyCallback(AddressOf SetProperty), obj, propName, value)
        Else
            obj.GetType().GetProperty(propName).SetValue(obj, value, Nothing)
        End If
    End Sub
End Class
