''' <summary>
''' Eight distinct values, 0 to 7, followed by four aliases of earlier members.
''' </summary>
Public Enum refreshType
    returns
    ratios
    balance
    estresult
    cashflow
    other
    all
    EMPRESAS
    BALANCES = balance
    CASHFLOWS = cashflow
    ERESULTADOS = estresult
    RETORNOS_DIARIOS = returns
End Enum
