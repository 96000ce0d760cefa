' Declares the interface that each equation-constructor block implements: an icon, object lookup,
' error flagging, saving and loading its source, a name, and delete and resize events. It also
' declares the enums that name toolbox buttons, grid rows, matrix kinds and panel kinds.
Imports System.Windows.Forms
Public Interface EquationConstructorObject

    ''' <summary>
    ''' Functions declared without an As clause return Object, so each implementer can return any
    ''' type.
    ''' </summary>
    Function getIcon()
    Function findObject(ByVal obj As Object)
    Sub errorOnMe(ByVal state As Boolean)
    Sub clearErrors()
    Function saveSourceCode()
    Sub loadSourceCode(ByVal obj As Object)
    Event delete(ByVal ctrl As Control)
    Event setSize()
    Property nombre() As String
End Interface

Public Enum buttonToolbox
    menor
    igual
    mayor
    multiplicacion
    division
    potencia
    raiz
    suma
    resta
    constante
    operation
    tickerValue
    stDev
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
    action
    condition
    buy
    sell
    sma
    ema
    boll
    macd
    rsi
    fib
    stoc
    other
    ''' <summary>
    ''' The explicit values skip 38 and 39 after other (37). The _or and _and block starts at 50, so
    ''' sms, sound and mail become 52, 53 and 54.
    ''' </summary>
    fxEurUsd = 40
    fxUsdJpy = 41
    fxUsdChf = 42
    fxGbpUsd = 43
    fxXauUsd = 44
    fxAudUsd = 45
    _or = 50 'or
    _and = 51 'and
    sms
    sound
    mail
End Enum
Public Enum rowType
    ticker
    componentPortfolio
    operation
    index
    portfolio
    free
End Enum
Public Enum operationType
    operation
    condition
End Enum
Public Enum tickerValueType
    ticker
    portfolio
End Enum
Public Enum matrixType
    covariance
    correlation
    returns
    distribution
    markowitz
End Enum
Public Enum panelStockInstrumentType
    stock
    fx
End Enum
Public Enum tickerGridType
    showTickers
    portfolioComponents
    operations
    index
    portfolio
    free
    ''' <summary>
    ''' portfolioactual is an alias with the value 1, shared with portfolioComponents, so the two
    ''' compare equal.
    ''' </summary>
    portfolioactual = portfolioComponents
End Enum
Public Enum panelStockItemType
    detail
    list
    ''' <summary>
    ''' These aliases reuse 0 and 1, so itemWithDialog equals detail and itemWithoutDialog equals
    ''' list.
    ''' </summary>
    itemWithDialog = detail
    itemWithoutDialog = list
End Enum
