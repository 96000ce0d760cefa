''' <summary>
''' Numbered variable kinds, some with explicit values; later members alias earlier ones.
''' </summary>
Public Enum TEIVariable
    strike
    vencimiento
    precio
    valorPresente
    colocado
    ''' <summary>
    ''' Explicit 12 leaves 5 to 11 unnamed, and money = 30 skips 28 and 29.
    ''' </summary>
    stDev = 12
    correlation
    change
    open
    close
    volume
    liabilities
    assets
    pcf
    ps
    pb
    pe
    semiDevMkt
    semiDev0
    high
    low
    money = 30
    ponderation
    have
    ret
    ventasAnuales
    strikeLong
    RetornosLog
    VolatilidadHFJ
    Changes
    Valor
    variable_ValueAtRiskOnMoney
    ''' <summary>
    ''' From here on each member reuses an earlier value.
    ''' </summary>
    VolatilidadMFJ = stDev
    variable_stDev = stDev
    CorrRang = correlation
    Retornos = ret
    variable_Returns = ret
    variable_numberOfStocks = have
    variable_weightStock = ponderation
    variable_moneyInvestedOnASpecificStock = money
End Enum
