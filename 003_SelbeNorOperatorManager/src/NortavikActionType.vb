''' <summary>
''' Action kinds an instruction can carry; long shares buy's value 0, so both compare equal.
''' </summary>
Public Enum NortavikActionType
    buy
    sell
    sms
    mail
    sound
    OSCILADORES_CRUCE
    OSCILADORES_HISTOGRAMA_NEGATIVO
    PRICERO_TIPPING_POINT
    NORTAVIK_OPERACION_A_MERCADO
    NORTAVIK_OPERACION_CORBATAS
    [long] = buy
End Enum
