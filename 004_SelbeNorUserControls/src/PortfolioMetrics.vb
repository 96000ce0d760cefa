' Draws one bar chart for each requested portfolio metric into panMetrics. Callers set
' portfolioId, add metric entries to metrics and then call fill. fill loads each metric's history
' and renders it to an image file through dibujarGraficoBarras. It then places that image in a
' two-column grid. After a run, metrics is emptied and filled is set, so later calls do nothing
' until filled is reset to False.
Imports SelbeNorUtils
Imports BrateBex
Public Class PortfolioMetrics
    Public portfolioId As Integer
    Public metrics As New ArrayList
    Public filled As Boolean = False
    Private Sub PortfolioMetrics_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub
    Public Sub fill()
        If Not filled Then
            Dim portfolio As New DortaRio.Portfolio(portfolioId)
            Dim i As Integer = 0
            ' Disposing a child control removes it from the panel's collection, so walking from
            ' the last index down keeps the remaining indexes valid.
            For k As Integer = Me.panMetrics.Controls.Count - 1 To 0 Step -1
                Me.panMetrics.Controls(k).Dispose()
            Next
            Me.panMetrics.Controls.Clear()
            For Each metrica As metric In metrics
                Dim metricData As ArrayList = portfolio.getHistoricMetric(metrica.type, metrica.subtype)
                For kk As Integer = 0 To metricData.Count - 1
                    ' CInt rounds each value to the nearest integer, with halves going to the even
                    ' number, and throws if a value cannot be converted.
                    metricData(kk) = CInt(metricData(kk))
                Next
                Dim rotulos As New ArrayList
                rotulos.Add("rotulo 1")
                Dim rotulos2 As New ArrayList
                rotulos2.Add("sub-rotulo 1")
                Dim xs As New ArrayList
                ' The x axis has six entries: if the current year is Y, they run from Y-5 through
                ' Y.
                For ia As Integer = Date.Now.Year - 5 To Date.Now.Year
                    xs.Add(ia)
                Next
                ' The nesting is one outer list holding one series, the metric data, drawn in the
                ' single color added below.
                Dim liDatas As New ArrayList
                Dim ldata As New ArrayList
                ldata.Add(metricData)
                liDatas.Add(ldata)
                Dim liColors As New ArrayList
                Dim color As Brush = Brushes.CadetBlue
                liColors.Add(color)
                Dim config As New BarChartConfig
                config.showVariablesOut = False
                config.maxHeight = 150
                config.posXVariablesIn = 10
                config.showTickers = False
                config.espacioEntreVariablesIn = 5
                config.showLines = True
                config.title = metrica.title
                config.xTitle = 10
                config.yTitle = 10
                config.titleSpaceVertical = 40
                config.colorTitle = Brushes.Crimson
                Dim miImagen As New PictureBox
                miImagen.Width = 250
                miImagen.Height = 150
                ' The charts form a two-column grid with 150-pixel rows: i=0 is at (10,0), i=1 at
                ' (250,0), i=2 at (10,150) and i=3 at (250,150).
                If i Mod 2 = 0 Then
                    miImagen.Left = 10
                    miImagen.Top = i * 75
                Else
                    miImagen.Left = 250
                    miImagen.Top = (i - 1) * 75
                End If
                ' PictureBox.Load with a path reads the image synchronously, so deleteLastFile
                ' runs only after the image is already in memory.
                miImagen.Load(dibujarGraficoBarras(rotulos, rotulos2, xs, liDatas, liColors, config))
                dibujar.deleteLastFile()
                Me.panMetrics.Controls.Add(miImagen)
                i += 1
            Next
            ' Emptying metrics means the next batch must be added again before fill can draw
            ' anything once filled is reset.
            metrics.Clear()
            filled = True
        End If

    End Sub

   
    Private Sub panMetrics_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panMetrics.Paint

    End Sub
End Class
