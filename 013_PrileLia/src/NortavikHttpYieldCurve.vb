''' <summary>
''' getYieldCurveData takes only a key, with no ticker. Seven getters each return one maturity point
''' as a single String, not an array.
''' </summary>
Public Interface NortavikHttpYieldCurve

    Sub getYieldCurveData(ByVal key As String)

    Function get3Months(ByVal key As String) As String
    Function get6Months(ByVal key As String) As String

    Function get2Years(ByVal key As String) As String
    Function get3Years(ByVal key As String) As String
    Function get5Years(ByVal key As String) As String
    Function get10Years(ByVal key As String) As String
    Function get30Years(ByVal key As String) As String

End Interface
