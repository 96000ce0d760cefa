' Shows one index's details: its component tickers, each given a name and sectors, fill a ticker
' grid, and labels show the component count, index name and ticker. A sector pie chart is drawn
' and loaded into a picture box. indexId must be set before fill is called.
Imports System.Windows.Forms

Public Class indexInfo
    Public indexId As String
    Private Sub indexInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Public Sub fill()
        Dim dt As DataTable = RenveDex.IndexDAL.getComponentsByIndex(indexId)
        Dim dtt As DataTable
        dtt = RenveDex.IndexDAL.getIndexByIndexId(indexId)
        ' The grid's ticker rows read Ticker, Name, Sector and Sector2: each component's ticker with
        ' its name and sectors from tickers, where that table holds it.
        dt.Columns("tickerSimb").ColumnName = "Ticker"
        For Each col As String In {"Name", "Sector", "Sector2"} : dt.Columns.Add(col) : Next
        For Each row As DataRow In dt.Rows
            ' Matches the exact tick, with single quotes doubled so they cannot end the filter
            ' string. With no match the added columns stay empty; with several, the last match
            ' wins.
            For Each t As DataRow In RenveDex.tickerDAL.getTickersByTicker(row("Ticker"), String.Empty, String.Empty, False, False, False, False, False).Select("tick = '" & Replace(row("Ticker"), "'", "''") & "'")
                row("Name") = t("name") : row("Sector") = t("sector1") : row("Sector2") = t("sector2")
            Next
        Next
        gridComponents.type = tickerGridType.showTickers
        gridComponents.fillGrid(dt)
        labCant.Text = CStr(dt.Rows.Count)
        ' Assumes the index lookup returns at least one row.
        labName.Text = CStr(dtt.Rows(0)(RenveDex.IndexDAL.colNombre))
        labTicker.Text = CStr(dtt.Rows(0)(RenveDex.IndexDAL.colTicker))
        Dim config As New BrateBex.pieChartConfig
        config.spaceBetweenLabels = 140
        config.spaceBetweenUnits = 60
        config.radio = 350
        Dim dtSec As DataTable = RenveDex.IndexDAL.getSectorsByIndexId(indexId)
        ' PictureBox.Load is synchronous, so the image is read before deleteLastFile runs.
        Me.picSectors.Load(CStr(BrateBex.dibujar.dibujarGraficoTorta(dtSec, config)))
        BrateBex.dibujar.deleteLastFile()

    End Sub
End Class
