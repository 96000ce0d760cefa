''' <summary>
''' Underlyings accepted by NortavikHttpFutures.getFuturesData. The 41 members take implicit values
''' 0 to 40 in declared order, so inserting or reordering members shifts those values. _30YRTBOND
''' needs its leading underscore because Visual Basic identifiers cannot start with a digit.
''' </summary>
Public Enum FutureType
    CrudeOil
    HeatingOil
    Silver
    Corn
    Wheat
    Oats
    SOYBEANS
    SOYOIL
    SOYMEAL
    FEEDERCATTLE
    LIVECATTLE
    LEANHOGS
    PORKBELLIES
    COFFEE
    SUGAR
    COCOA
    ORANGEJUICE
    COTTON
    LUMBER
    METALS
    GOLD
    MINIGOLD
    MINISILVER
    COPPER
    PALLADIUM
    LIGHTCRUDEOIL
    UNLEADEDGAS
    NATURALGAS
    USDOLLARINDEX
    AUSSIEDOLLAR
    BRITISHPOUND
    CANADIANDOLLAR
    EUROCURRENCY
    EUROYEN
    JAPANESEYEN
    DOWJONES
    EURODOLLARS
    SP500
    MINISP
    NASDAQ
    _30YRTBOND
End Enum
