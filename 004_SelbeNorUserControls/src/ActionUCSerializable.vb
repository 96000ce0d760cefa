' Serializable data record that adds an action type and two string fields to its base object.
Imports SelbeNorOperatorManager

<Serializable()> Public Class ActionUCSerializable
    Inherits EquationConstructorObjectSerializable
    Public type As NortavikActionType
    Public ticker As String
    Public cant As String
End Class
