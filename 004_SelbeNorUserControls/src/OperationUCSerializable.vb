''' <summary>
''' Serializable record of one operation (two operands, type, description, function text and name)
''' extending EquationConstructorObjectSerializable.
''' </summary>
<Serializable()> _
Public Class OperationUCSerializable
	Inherits EquationConstructorObjectSerializable
	Public operando1 As Object
	Public operando2 As Object
	Public operationType As Object
	Public operationDescription As String
	Public operationFunction As String
	Public type As operationType
	Public nombre As String
End Class
