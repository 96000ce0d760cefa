Imports RenveDex

Public Class RenveDexTests
    <Fact>
    Public Sub ConnectsThroughConfigXml()
        NortavikDataFunctions.ejecucion("DELETE FROM tickers WHERE tick = 'CONN'")
        NortavikDataFunctions.ejecucion("INSERT INTO tickers (tick, name) VALUES ('CONN', 'Connection test')")
        Dim ds As DataSet = NortavikDataFunctions.consulta("SELECT name FROM tickers WHERE tick = 'CONN'")
        Assert.Equal("Connection test", ds.Tables(0).Rows(0)("name"))
    End Sub
End Class
