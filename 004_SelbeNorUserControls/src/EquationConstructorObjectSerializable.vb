''' <summary>
''' Holds a screen position (x, y) and a type name; getControl finds that type's assembly and
''' creates an instance, matching the name case-insensitively and passing getParams as constructor
''' arguments, which derived classes can override.
''' </summary>
Public Class EquationConstructorObjectSerializable
    Public x As Integer
    Public y As Integer

    Public typename As String
    Public Function getControl() As Object
        Dim typeAssembly As System.Reflection.Assembly
        typeAssembly = System.Reflection.Assembly.GetAssembly(System.Type.GetType(typename))
        Return typeAssembly.CreateInstance(typename, True, Reflection.BindingFlags.CreateInstance, Nothing, getParams, Nothing, Nothing)
    End Function

    Public Overridable Function getParams() As Object()
        Return Nothing
    End Function
End Class
