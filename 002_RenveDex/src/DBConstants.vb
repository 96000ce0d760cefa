''' <summary>Column names of the portfolios table.</summary>
Public Class PortfoliosListFields
    Public Const portfolioName As String = "name"
    Public Const description As String = "description"
    Public Const benchmarkTicker As String = "benchmarkId"
End Class

''' <summary>
''' Portfolio metrics: MARKET_CAP / NET_CAP are grouping columns of operationsInstrumentVw;
''' the rest are historico type / subtype values.
''' </summary>
Public Class metrics
    Public Const MARKET_CAP As String = "marketCap"
    Public Const NET_CAP As String = "netCap"
    Public Const NET_CAP_TITLE As String = "netCapTitle"
    Public Const VALUATION_RATIOS As String = "Ratio"
    Public Const BALANCE_SHEET As String = "Balance"
    Public Const EV_CAP As String = "EVCap"
    Public Const PRICE_CAP As String = "PriceCap"
    Public Const PRICE_EARNINGS As String = "PE"
    Public Const DIVIDEND_YIELD As String = "DividendYield"
End Class

''' <summary>historico.type values.</summary>
Public Class snapixDataObjConstants
    Public Const balances As String = "Balance"
    Public Const cashflows As String = "Cashflow"
    Public Const earnings As String = "Income"
    Public Const ratios As String = "Ratio"
End Class

Public Class DefinedDataTypes
    Public Const AnnualStandardizedBalance As String = "Balance"
End Class

Public Class TInterest
    Public Const IncomeStatement As String = "Income"
End Class

''' <summary>Ticker column of tickerDAL.getTickersWithReturns and the correlation-table columns.</summary>
Public Class DBFields
    Public Const FIELD_TICKER_NAME As String = "ticker"
    Public Const FIELD_TICKER_CORRELATION As String = "correlation"
    Public Const FIELD_TICKER_COVARIANCE As String = "covariance"
    Public Const FIELD_TICKER_FIABILIDAD As String = "mediaCorrelacion"
End Class
