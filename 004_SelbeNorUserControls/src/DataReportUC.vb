' Shows record counts from tickerDAL in labels and starts data loads. Some buttons only raise
' events for the host to handle. Others run DataRefresher methods, mostly on new threads. The
' refresher reports back through its doRefresh event, which calls fill with a refresh type so that
' only the matching labels are re-read. The stop button sets the refresher's detener flag, which
' the running job is expected to watch.
Imports RenveDex
Imports SelbeNorUtils

Public Class DataReportUC

    ''' <summary>
    ''' Passing ALL runs every block in fill, so each label gets its first count when the control
    ''' loads.
    ''' </summary>
    Private Sub DataReportUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fill(refreshType.ALL)
    End Sub

    ''' <summary>
    ''' The host handles these events; the control itself only gathers the button press or the date
    ''' and ticker inputs.
    ''' </summary>
    Public Event loadEmpresas()
    Public Event loadRetornos()
    Public Event loadNews(ByVal datStart As Date, ByVal datEnd As Date, ByVal ticker As String)

    ''' <summary>
    ''' All threads started here share this one refresher instance. WithEvents lets the Handles
    ''' clause on doRefresh wire up its event.
    ''' </summary>
    Dim WithEvents dref As New SelbeNorDataRefresher.DataRefresher

    Public Sub fill(ByVal refType As refreshType)
        ' fill also runs from dref's doRefresh event, which can fire on the worker threads started
        ' below, so such calls are passed to the UI thread.
        ' Any exception skips the remaining counts and is swallowed, so those labels keep their
        ' previous text.
        Try
            If Me.InvokeRequired Then
                Me.Invoke(New fillDelegate(AddressOf fill), refType)
                Return
            End If
            ' Each block checks its own type or ALL. For example, BALANCES updates only
            ' labBalances. EMPRESAS also re-reads the news count.
            If refType = refreshType.EMPRESAS Or refType = refreshType.ALL Then
                labEmpresas.Text = RenveDex.tickerDAL.getTickersCountByCountry("", 0)
                labNoticias.Text = RenveDex.tickerDAL.getNewsCount()
            End If
            If refType = refreshType.BALANCES Or refType = refreshType.ALL Then
                labBalances.Text = RenveDex.tickerDAL.getDataCountByType(snapixDataObjConstants.balances)
            End If
            If refType = refreshType.CASHFLOWS Or refType = refreshType.ALL Then
                labCashflows.Text = RenveDex.tickerDAL.getDataCountByType(snapixDataObjConstants.cashflows)
            End If
            If refType = refreshType.ERESULTADOS Or refType = refreshType.ALL Then
                labEResult.Text = RenveDex.tickerDAL.getDataCountByType(snapixDataObjConstants.earnings)
            End If
            If refType = refreshType.RATIOS Or refType = refreshType.ALL Then
                labRatios.Text = RenveDex.tickerDAL.getDataCountByType(snapixDataObjConstants.ratios)
            End If
            If refType = refreshType.RETORNOS_DIARIOS Or refType = refreshType.ALL Then
                labRetornosDiarios.Text = RenveDex.tickerDAL.getDailyReturnsCount()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Matches fill's signature so that Invoke can call fill again on the UI thread with the same
    ''' argument.
    ''' </summary>
    Private Delegate Sub fillDelegate(ByVal refType As refreshType)

    Private Sub cmdLoadRetornos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadRetornos.Click
        RaiseEvent loadRetornos()
    End Sub

    Private Sub cmdNewsComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNewsComplete.Click
        Dim ini As Date
        Dim fin As Date
        Try
            ' CInt or the Date constructor throws on non-numeric text or an impossible date, such
            ' as month 13 or day 30 in February. The handler then exits and no event is raised.
            ini = New Date(CInt(txtYear.Text), CInt(txtMonth.Text), CInt(txtDay.Text))
            fin = New Date(CInt(txtYearEnd.Text), CInt(txtMonthEnd.Text), CInt(txtDayEnd.Text))
        Catch ex As Exception
            Exit Sub
        End Try
        ' The ticker text is passed exactly as typed, including when it is empty.
        RaiseEvent loadNews(ini, fin, txtTicker.Text)
    End Sub

    ''' <summary>
    ''' Runs on whichever thread raised the event; fill moves the work to the UI thread when needed.
    ''' </summary>
    Public Sub doRefresh(ByVal refType As SelbeNorUtils.refreshType) Handles dref.doRefresh
        fill(refType)
    End Sub

    Private Sub cmdIndice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIndice.Click
        ' Unlike the other refresh buttons, this call runs on the UI thread, so the control is
        ' blocked until it returns.
        dref.refreshIndexes(txtIndice.Text)
    End Sub

    Private Sub cmdNombresYSectores_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNombresYSectores.Click
        ' Each click starts a new thread, so repeated clicks can run several refreshes on the
        ' shared refresher at the same time.
        Dim thr As New Threading.Thread(AddressOf refreshNombres)
        thr.Start()
    End Sub
    Private Sub refreshNombres()
        dref.refreshTickersWithoutName()
    End Sub

    Private Sub cmdRefreshCashflows_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshCashflows.Click
        Dim thr As New Threading.Thread(AddressOf refreshCashflows)
        thr.Start()
    End Sub

    Private Sub cmdRefreshBalances_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshBalances.Click
        Dim thr As New Threading.Thread(AddressOf refreshBalances)
        thr.Start()
    End Sub

    Private Sub cmdRefreshRatios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshRatios.Click
        Dim thr As New Threading.Thread(AddressOf refreshRatios)
        thr.Start()
    End Sub

    Private Sub cmdRefreshEstResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefreshEstResult.Click
        Dim thr As New Threading.Thread(AddressOf refreshEstResult)
        thr.Start()
    End Sub

    ''' <summary>
    ''' These parameterless wrappers exist because a Thread's start delegate takes no arguments;
    ''' each one fixes the data type to refresh.
    ''' </summary>
    Private Sub refreshCashflows()
        dref.refreshTickersWithout(snapixDataObjConstants.cashflows)
    End Sub
    Private Sub refreshBalances()
        dref.refreshTickersWithout(snapixDataObjConstants.balances)
    End Sub
    Private Sub refreshRatios()
        dref.refreshTickersWithout(snapixDataObjConstants.ratios)
    End Sub
    Private Sub refreshEstResult()
        dref.refreshTickersWithout(snapixDataObjConstants.earnings)
    End Sub

    Private Sub bDetener_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDetener.Click
        If Not dref Is Nothing Then
            ' Only sets the flag; nothing here resets it to False, and stopping depends on the
            ' refresher reading it.
            dref.detener = True
        End If
    End Sub

    Private Sub cmdLoadRetornosIndices_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadRetornosIndices.Click
        Dim thr As New Threading.Thread(AddressOf refreshReturns)
        thr.Start()
    End Sub
    ''' <summary>
    ''' Thread entry point for the returns refresh, kept parameterless so that Thread can start it.
    ''' </summary>
    Private Sub refreshReturns()
        dref.refreshTickersWithoutReturns(True)
    End Sub

End Class
