' A serializable snapshot of a TickerValueUC's type, labels, position and parameter rows.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.IO.Compression


<Serializable()> _
Public Class tickerValueUCSerializable
    Inherits EquationConstructorObjectSerializable
    Public type As tickerValueType
    Public ticker As String
    Public value As String
    Public parameters As ArrayList


    
    ''' <summary>
    ''' A one-element array that holds only type.
    ''' </summary>
    Public Overrides Function getParams() As Object()
        Dim params(0) As Object
        params(0) = type

        Return params
    End Function
End Class
