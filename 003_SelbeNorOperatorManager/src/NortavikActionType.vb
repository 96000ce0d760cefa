''' <summary>
''' Values are 0 to 4 in declared order; reordering changes them.
''' </summary>
Public Enum NortavikActionType
    buy
    sell
    sms
    mail
    sound
End Enum
