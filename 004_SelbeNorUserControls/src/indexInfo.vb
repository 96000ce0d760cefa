Imports System.Windows.Forms

Public Class indexInfo
    Public indexId As String
    Private Sub indexInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    ''' <summary>
    ''' Set indexId before calling; every query is keyed on it.
    ''' </summary>
    Public Sub fill()
        Dim dt As DataTable = RenveDex.IndexDAL.getComponentsByIndex(indexId)
        Dim dtt As DataTable
        dtt = RenveDex.IndexDAL.getIndexByIndexId(indexId)
        gridComponents.type = tickerGridType.showTickers
        gridComponents.fillGrid(dt)
        labCant.Text = CStr(dt.Rows.Count)
        ' Rows(0) throws when the index id matches no row.
        labName.Text = CStr(dtt.Rows(0)(RenveDex.IndexDAL.colNombre))
        labTicker.Text = CStr(dtt.Rows(0)(RenveDex.IndexDAL.colTicker))
        Dim config As New BrateBex.pieChartConfig
        config.spaceBetweenLabels = 140
        config.spaceBetweenUnits = 60
        config.radio = 350
        Dim dtSec As DataTable = RenveDex.IndexDAL.getSectorsByIndexId(indexId)
        ' Keep Load ahead of deleteLastFile: the chart image is read from the returned path.
        Me.picSectors.Load(CStr(BrateBex.dibujar.dibujarGraficoTorta(dtSec, config)))
        BrateBex.dibujar.deleteLastFile()

    End Sub
End Class
