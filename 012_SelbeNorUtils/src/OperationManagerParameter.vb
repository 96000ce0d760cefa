''' <summary>
''' Holds one parameter's type, name and description, and converts its type into a short string tag.
''' </summary>
Public Class OperationManagerParameter

    Public _type As OperationManagerParameterTypes
    Public _name As String
    Public _description As String

    Public Sub New(ByVal type As OperationManagerParameterTypes, ByVal name As String, ByVal description As String)
        MyBase.New()

        _type = type
        _name = name
        _description = description
    End Sub

    ''' <summary>
    ''' Maps each of the four handled types to a tag, for example IntValue to "_int" and number to
    ''' "_double"; any other type value returns an empty string.
    ''' </summary>
    Function getStrType() As String
        Select Case Me._type
            Case OperationManagerParameterTypes._date
                Return "_date"
            Case OperationManagerParameterTypes.IntValue
                Return "_int"
            Case OperationManagerParameterTypes._string
                Return "_string"
            Case OperationManagerParameterTypes.number
                Return "_double"
        End Select
        Return String.Empty
    End Function

End Class
