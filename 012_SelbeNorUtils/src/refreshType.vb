''' <summary>
''' Members number from 0 in order; all is 6, not a flag combination.
''' </summary>
Public Enum refreshType
    returns
    ratios
    balance
    estresult
    cashflow
    other
    all
End Enum
