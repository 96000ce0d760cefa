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
        ''' Histogram of the daily returns (from adj_close) counted by whole standard deviations
        ''' from the mean: code -3..3, stdev = the count.
        ''' </summary>
        Public Shared Function getHistogramReturnsByTicker(ByVal ticker As String, ByVal height As Integer) As String
            Dim dt As DataTable = RenveDex.tickerDAL.getReturns(ticker)
            Dim r As New List(Of Double)
            For i As Integer = 0 To dt.Rows.Count - 2
                r.Add(dt.Rows(i)("adj_close") / dt.Rows(i + 1)("adj_close") - 1)
            Next
            Dim mean As Double = If(r.Count > 0, r.Average, 0)
            Dim sd As Double = If(r.Count > 1, Math.Sqrt(r.Sum(Function(x) (x - mean) ^ 2) / (r.Count - 1)), 0)
            Dim hist As New DataTable
            hist.Columns.Add("code", GetType(Integer))
            hist.Columns.Add("stdev", GetType(Double))
            For c As Integer = -3 To 3
                Dim code As Integer = c
                hist.Rows.Add(c, r.LongCount(Function(x) Math.Max(-3, Math.Min(3, If(sd = 0, 0, Math.Round((x - mean) / sd)))) = code))
            Next
            Dim config As New BrateBex.histogramChartConfig
            config.maxBarHeight = Math.Min(height, 100)
            Return BrateBex.dibujar.dibujarHistograma(hist, config)
        End Function
    End Class
End Namespace
