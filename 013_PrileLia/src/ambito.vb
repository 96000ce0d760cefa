''' <summary>
''' Local rates and country-risk boards, read like Bloomberg's (Bloomberg.readBoard): getDataRates
''' and getDataRiesgoPais each download their board once and replace mdTbl, which getPrice and
''' getChange search by ticker. Only getDataRates matches a NortavikHttpEPortal member, so the
''' interface is not implemented.
''' </summary>
Public Class ambito
    Private mdTbl As System.Data.DataTable

    Sub getDataRates(ByVal key As String)
        Bloomberg.checkKey(key)
        mdTbl = Bloomberg.readBoard(nortavikHttpDataUtils.getWeb("http://www.ambito.com/mercados/tasas.html"))
    End Sub

    Sub getDataRiesgoPais(ByVal key As String)
        Bloomberg.checkKey(key)
        mdTbl = Bloomberg.readBoard(nortavikHttpDataUtils.getWeb("http://www.ambito.com/mercados/riesgo-pais.html"))
    End Sub

    Function getPrice(ByVal ticker As String, ByVal key As String) As String
        Return Bloomberg.lookUp(mdTbl, ticker, "price", key)
    End Function

    Function getChange(ByVal ticker As String, ByVal key As String) As String
        Return Bloomberg.lookUp(mdTbl, ticker, "change", key)
    End Function
End Class
