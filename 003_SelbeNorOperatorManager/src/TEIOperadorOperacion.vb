''' <summary>
''' Operator kinds; nada and CALL_FUNCTION both equal evaluar (6), while RAIZ and POW alias
''' raizCuadrada and potencia.
''' </summary>
Public Enum TEIOperadorOperacion
    suma
    resta
    multiplicacion
    division
    concatenacion
    raizCuadrada
    evaluar
    potencia
    mayor
    menor
    igual
    _or
    _and
    indefinido
    nada = evaluar
    CALL_FUNCTION = evaluar
    RAIZ = raizCuadrada
    POW = potencia
End Enum
