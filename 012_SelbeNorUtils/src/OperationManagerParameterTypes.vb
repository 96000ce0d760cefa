''' <summary>
''' Parameter value kinds; the last five members alias earlier values.
''' </summary>
Public Enum OperationManagerParameterTypes
    _string
    IntValue
    _date
    _boolean
    number
    [Double] = number
    decimalType = number
    stringValue = _string
    [Integer] = IntValue
End Enum
