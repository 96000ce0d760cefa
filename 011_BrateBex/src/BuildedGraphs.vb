Namespace Global.SelbeNorBuildedGraphs
    ''' <summary>
    ''' Charts of one ticker drawn from the database; each returns the path of the bitmap drawn
    ''' (dibujar keeps it for deleteLastFile).
    ''' </summary>
    Public Class BuildedGraphs
        ''' <summary>
        ''' Bars by year of the historico rows whose type is group and subtype is field.
        ''' </summary>
        Public Shared Function getBarOneVariableGraphByTicker(ByVal ticker As String, ByVal group As String, ByVal field As String, ByVal height As Integer) As String
            Dim years As New ArrayList, values As New ArrayList
            For Each r As DataRow In RenveDex.tickerDAL.getData(ticker, group, field).Rows
                years.Add(r("ano"))
                values.Add(If(IsDBNull(r("valor")), 0.0, CDbl(r("valor"))))
            Next
            Dim config As New BrateBex.BarChartConfig
            config.maxHeight = height
            config.showVariablesOut = False
            Return BrateBex.dibujar.dibujarGraficoBarras(New ArrayList({field}), New ArrayList({ticker}), years, New ArrayList({New ArrayList({values})}), New ArrayList({Brushes.CadetBlue}), config)
        End Function

        ''' <summary>
        ''' The stock's return distribution (stock.getRetornosHistogramDistribution: count of daily
        ''' returns per whole percent).
        ''' </summary>
        Public Shared Function getHistogramReturnsByTicker(ByVal ticker As String, ByVal height As Integer) As String
            Dim s As New DortaRio.stock()
            s.ticker = ticker
            Dim config As New BrateBex.histogramChartConfig
            config.codeField = "bin"
            config.valueField = "count"
            config.maxBarHeight = Math.Min(height, 100)
            Return BrateBex.dibujar.dibujarHistograma(s.getRetornosHistogramDistribution(), config)
        End Function
    End Class
End Namespace
