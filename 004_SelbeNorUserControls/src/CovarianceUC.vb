' A user control that compares assets' returns across three buttons. The calculate button gets
' return tables for two tickers over one date range and weekday filter, passes them to
' SelbeNorUtils.Stats.getCovariance with a lag and two variables, and shows covariance,
' correlation, a count breakdown and a point chart. The search button lists tickers returned by
' studyCorrelation. The stats button shows one stock's semideviations and standard deviation.
Imports SelbeNorUtils
Imports BrateBex
Imports RenveDex
Imports DortaRio

Public Class CovarianceUC

    Private Sub cmdCalcular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcular.Click
        Dim cmargin As Integer
        Dim corr As covarianceStructure

        Dim grafStruct As pointChartConfig
        Dim subas As Integer
        Dim bajas As Integer

        Dim ret1, ret2 As DataTable

        SelbeNorUtils.Stats.limpiarMemory()
        Dim variables As New ArrayList
        With Me

            ' The five flags go in chkLunes-to-chkViernes order only when at least one box is
            ' ticked; otherwise both queries get an empty list.
            If .chkLunes.Checked Or .chkMartes.Checked Or .chkMiercoles.Checked Or .chkJueves.Checked Or .chkViernes.Checked Then
                variables.Add(.chkLunes.Checked)
                variables.Add(.chkMartes.Checked)
                variables.Add(.chkMiercoles.Checked)
                variables.Add(.chkJueves.Checked)
                variables.Add(.chkViernes.Checked)
            End If


            ' Both tickers use the same dates and weekday list.
            ret1 = CovarianceDAL.getReturnsByTicker(.TickerSelectionUC1.ticker.Text, .txtFechaComienzo.Text, .txtFechaFin.Text, variables)
            ret2 = CovarianceDAL.getReturnsByTicker(.TickerSelectionUC2.ticker.Text, .txtFechaComienzo.Text, .txtFechaFin.Text, variables)

            ' se calcula la covarianza
            corr = New covarianceStructure
            ' Val yields 0 for a blank or non-numeric box, so the lag becomes 0.
            corr.rezago = Val(.txtRezago.Text)
            corr.variable1 = .cmbVariable1.SelectedItem
            corr.variable2 = .cmbVariable2.SelectedItem
            ' getCovariance fills corr's covariance, correlation and matrixSubas, which the rest
            ' of this handler reads.
            SelbeNorUtils.Stats.getCovariance(ret1, ret2, corr)

            .labCovarianza.Text = corr.covariance
            .labCorrelacion.Text = corr.correlation

            ' se crea la estructura para pasar informacion para el grafico.

            grafStruct = New pointChartConfig
            grafStruct.eje = 150
            grafStruct.corr = corr
            grafStruct.maxValue = 0.1

            ' matrixSubas is read as a 2x2 count table: cmargin sums all four cells, subas sums
            ' row 1 and bajas sums row 0.
            cmargin = corr.matrixSubas(1, 1) + corr.matrixSubas(1, 0) + corr.matrixSubas(0, 1) + corr.matrixSubas(0, 0)
            subas = corr.matrixSubas(1, 1) + corr.matrixSubas(1, 0)
            bajas = corr.matrixSubas(0, 1) + corr.matrixSubas(0, 0)

            ' Row totals are shown as a share of cmargin, and cells as a share of their row. For
            ' example, cells (1,1)=30, (1,0)=10, (0,1)=15 and (0,0)=45 give cmargin 100 and subas
            ' 40, shown as "40 40.00%", with (1,1) shown as "30 75.00%".
            .labSubasActivo1.Text = subas & " " & Format((((subas) / cmargin) * 100), "0.00") & "%"
            .labSubas1Subas2.Text = corr.matrixSubas(1, 1) & " " & Format((((corr.matrixSubas(1, 1)) / subas) * 100), "0.00") & "%"
            .labSubas1Bajas2.Text = corr.matrixSubas(1, 0) & " " & Format((((corr.matrixSubas(1, 0)) / subas) * 100), "0.00") & "%"

            .labBajasActivo1.Text = bajas & " " & Format((((bajas) / cmargin) * 100), "0.00") & "%"
            .labBajas1Subas2.Text = corr.matrixSubas(0, 1) & " " & Format((((corr.matrixSubas(0, 1)) / bajas) * 100), "0.00") & "%"
            .labBajas1Bajas2.Text = corr.matrixSubas(0, 0) & " " & Format((((corr.matrixSubas(0, 0)) / bajas) * 100), "0.00") & "%"

            ' se dibuja el grafico
            .picCorr.Load(BrateBex.dibujar.dibujarPointGraph(ret1, ret2, "Gris", grafStruct, Nothing, Nothing))
            ' picCorr loads the file path returned by dibujarPointGraph before deleteLastFile
            ' runs, so the image is read before the file goes.
            BrateBex.dibujar.deleteLastFile()
        End With

    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Dim myStruct As covarianceStructure

        myStruct = New covarianceStructure
        ' txtRezagoSearch later replaces this lag, so only the search lag reaches
        ' getTickersByCorrelation.
        myStruct.rezago = Val(txtRezago.Text)
        myStruct.variable1 = cmbVariable1.SelectedItem
        myStruct.variable2 = cmbVariable2.SelectedItem
        myStruct.days = New ArrayList

        ' Each bound is set only when its box has text.
        If Not txtCotaCorrelacion.Text = String.Empty Then
            myStruct.cotaCorrelacion = txtCotaCorrelacion.Text
        End If
        If Not txtCotaNortavik.Text = String.Empty Then
            myStruct.cotaNortavik = txtCotaNortavik.Text
        End If

        myStruct.rezago = Val(txtRezagoSearch.Text)
        myStruct.startDate = txtFechaComienzo.Text
        myStruct.endDate = txtFechaFin.Text

        ' The flags are only set to True, for "sup"; any other choice keeps the new structure's
        ' starting value.
        If cmbCorrelacionNortavik.SelectedItem = "sup" Then
            myStruct.operatorTypeNortavik = True
        End If
        If cmbMMCorrelacion.SelectedItem = "sup" Then
            myStruct.operatorTypeCorrelacion = True
        End If


        'se procede a buscar:

        Dim dt As DataTable
        dt = studyCorrelation.getTickersByCorrelation(TickerSelectionUC3.ticker.Text, myStruct)

        ' The grid type and its four columns are set before fillGrid gets the result.
        grdTickers.type = tickerGridType.free
        Dim columns As New ArrayList
        columns.Add("ticker")
        columns.Add("correlation")
        columns.Add("covariance")
        columns.Add("mediaCorrelacion")
        grdTickers.columns = columns
        grdTickers.fillGrid(dt)

    End Sub

    ''' <summary>
    ''' These handlers have empty bodies and do nothing when their events fire.
    ''' </summary>
    Private Sub grdTickers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grdTickers.Load

    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    Private Sub TabPage4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage4.Click

    End Sub

    Private Sub cmdCalcularStats_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalcularStats.Click
        Dim statsRange As covarianceStructure
        Dim _elStock As stock

        statsRange = New covarianceStructure

        statsRange.startDate = Me.txtFechaStartStats.Text
        statsRange.endDate = Me.txtFechaEndStats.Text
        ' The ticker is set on _elStock before the three statistic calls, and each call takes
        ' statsRange for its dates.
        _elStock = New stock(0)
        _elStock.ticker = Me.tickerStats.ticker.Text
        Me.labSemidesviacion0.Text = _elStock.getSemiDesviacion0(statsRange)

        ' The benchmark is set after the zero-based semideviation. Because statsRange is reused, the
        ' market semideviation and getStDev both see it.
        statsRange.benchMarkIndex = Me.tickerIndex.ticker.Text
        Me.labSemidesviacionMarket.Text = _elStock.getSemiDesviacionMarket(statsRange)

        Me.labStdDev.Text = _elStock.getStDev(statsRange)
    End Sub


End Class
