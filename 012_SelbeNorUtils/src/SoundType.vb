''' <summary>
''' Three event kinds: order entered, order executed, SMS received.
''' </summary>
Public Enum SoundType
    orderEntered
    orderExecuted
    smsReceived
End Enum
