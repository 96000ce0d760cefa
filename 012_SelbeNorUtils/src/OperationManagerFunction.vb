''' <summary>
''' Holds an operation's name, description and parameter list, stored as an untyped ArrayList that
''' the constructor fills in.
''' </summary>
Public Class OperationManagerFunction

    Public _parameters As ArrayList
    Public _name As String
    Public _description As String

  Public Sub New(ByVal parameters As ArrayList, ByVal name As String, ByVal description As String)
        MyBase.New
        _parameters = parameters
        _name = name
        _description = description
  End Sub
End Class
