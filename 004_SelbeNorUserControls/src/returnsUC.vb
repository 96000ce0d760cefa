' Turns a ticker and a typed date range into a table of prices, per-period log returns and summary
' statistics. The Get button picks a sampling period and its annualizing factor, then fills the
' shared table. getEstadisticos adds return columns, shows the statistics, binds the grid, draws
' the chart and raises the volatility event. The chart checkboxes redraw from that same table.
Imports BrateBex.dibujar
Imports SelbeNorUtils
Imports PrileLia

Public Class returnsUC

    Private data As DataTable
    Private strPeriod As String
    ''' <summary>
    ''' One period as a fraction of a year, used to scale the period deviation to a yearly one.
    ''' </summary>
    Private pAnualizador As Double = 0.0

    ''' <summary>
    ''' Carries the annualized deviation exactly as its text box shows it.
    ''' </summary>
    Public Event updateVolatilidadAUsar(ByVal strVolatility As String)

    Private Sub cmdGet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGet.Click

        Dim obj As New yahoo
        Dim per As String = "1d"
        Select Case cmbPeriodicidad.SelectedItem
            Case "Diario"
                per = "1d"
                ' Daily data counts calendar days, so the yearly factor is √365.
                pAnualizador = 1 / 365
                strPeriod = "Diaria"
            Case "Semanal"
                per = "1wk"
                pAnualizador = 1 / 52
                strPeriod = "Semanal"
            Case "Mensual"
                per = "1mo"
                pAnualizador = 1 / 12
                strPeriod = "Mensual"
        End Select

        obj.getHistoricReturns(txtDiaDesde.Text, txtMesDesde.Text, txtAnoDesde.Text, txtDiaHasta.Text, txtMesHasta.Text, txtAnoHasta.Text, per, txtTicker.Text, utils.getKey())
        data = obj.getReturns(utils.getKey())
        Me.getEstadisticos()
    End Sub

    Private Sub returnsUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDiaDesde.Text = Date.Now.Day
        txtDiaHasta.Text = Date.Now.Day
        txtMesDesde.Text = Date.Now.Month
        txtMesHasta.Text = Date.Now.Month
        ' Defaults to a one-year window ending today.
        txtAnoDesde.Text = Date.Now.Year - 1
        txtAnoHasta.Text = Date.Now.Year
        cmbPeriodicidad.SelectedIndex = 0
    End Sub

    Private Sub getEstadisticos()
        Dim i As Integer
        Dim retornos As New ArrayList
        ' Row 0 has no previous close, so n rows give n-1 log returns.
        For i = 1 To data.Rows.Count - 1
            ' This Close over the previous Close, so the rows must be in date order.
            data.Rows(i)("Return") = data.Rows(i)("Close") / data.Rows(i - 1)("Close")
            data.Rows(i)("LnReturn") = Math.Log(data.Rows(i)("Close") / data.Rows(i - 1)("Close"))
            retornos.Add(data.Rows(i)("LnReturn"))
        Next

        txtStdDev.Text = Stats.getStDev(retornos)
        txtVariance.Text = Stats.getVariance(retornos)
        txtMedia.Text = Stats.getMean(retornos)
        ' Dividing by √(1/365) multiplies by √365, so a daily deviation of 0.01 becomes about
        ' 0.191.
        txtAnualStdDev.Text = Stats.getStDev(retornos) / Math.Sqrt(pAnualizador)

        txtH.Text = strPeriod
        grdRetornos.DataSource = data
        Call drawReturns()
        RaiseEvent updateVolatilidadAUsar(txtAnualStdDev.Text)
    End Sub

    Private Sub drawReturns()

        Dim params As New BrateBex.ReturnsConfig
        params.showEjes = True
        params.max = chkMax.Checked
        params.min = chkMin.Checked
        params.open = chkOpen.Checked
        params.volumen = chkVolumen.Checked

        ' PictureBox.Load reads the path or URL that dibujarRetornos returns.
        picRetornos.Load(dibujarRetornos(data, params, Nothing, Nothing, False, Nothing, Nothing))

    End Sub

    Private Sub chkVolumen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkVolumen.CheckedChanged
        ' Every checkbox change redraws the whole chart from the current table.
        Call drawReturns()
    End Sub

    Private Sub chkMax_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMax.CheckedChanged
        Call drawReturns()
    End Sub

    Private Sub chkMin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMin.CheckedChanged
        Call drawReturns()
    End Sub

    Private Sub chkOpen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOpen.CheckedChanged
        Call drawReturns()
    End Sub

    Private Sub grdRetornos_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdRetornos.CellContentClick

    End Sub
End Class
