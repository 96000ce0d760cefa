' A row control that shows one DataRow in one of several layouts chosen by type: a portfolio
' component, a stock ticker, an operation entry form, an index, a portfolio summary or a free
' layout of up to four columns. Callers set type, data and, where needed, columns, widths and
' parentId, then call configureControl, which moves the matching panel to the top-left corner,
' fills it and collapses the row to 26 pixels. Expanding the row to 239 loads the chart for the
' selected tab. doSearch recolours matching labels, and buttons raise showItem or saveItem for the
' host. A portfolio row starts a background thread that refreshes its result every minute until
' close sets stopRefresh.
Imports DortaRio
Imports SelbeNorUtils.SelbeNorUtils

Public Class TickersRowUC

    ''' <summary>
    ''' Selects the branch taken by configureControl and doSearch, so it must be set before either
    ''' is called.
    ''' </summary>
    Public type As rowType
    ''' <summary>
    ''' The record being shown; for the operation layout Nothing means a new, editable operation.
    ''' </summary>
    Public data As DataRow
    Public Event showItem(ByVal item As String)
    ''' <summary>
    ''' Raised by cmdGuardar_Click with the operation it built, whether or not it was saved to the
    ''' database.
    ''' </summary>
    Public Event saveItem(ByVal oper As PortfolioOperation)

    ''' <summary>
    ''' Column names or indexes into data for the free layout; only the first four are shown, and
    ''' its Count is read without a Nothing check when type is free.
    ''' </summary>
    Public columns As ArrayList

    ''' <summary>
    ''' Created in the portfolio branch of configureControl and read only by the refresh thread.
    ''' </summary>
    Private VarPortfolio As Portfolio
    Private th As System.Threading.Thread
    ''' <summary>
    ''' Set by close and read by refreshPortfolio at the start of each pass, so the thread may sleep
    ''' up to a minute before it notices.
    ''' </summary>
    Private stopRefresh As Boolean = False

    ''' <summary>
    ''' Passed as the first argument of the PortfolioOperation built when saving.
    ''' </summary>
    Public parentId As String
    ''' <summary>
    ''' Left positions for labData1 to labData3 in the free layout; entry 0 is never read, so
    ''' labData0 keeps its designer position.
    ''' </summary>
    Public widths As ArrayList
    Public titles As ArrayList

#Region "Load"

    ''' <summary>
    ''' Carga del control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TickersRowUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


    End Sub
    ''' <summary>
    ''' Cambia el color de fondo según el estado del chk.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub chkTickerCheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTicker.CheckedChanged
        ' Beige is the same tint doSearch uses for matches, so unchecking a row also clears a
        ' search highlight.
        If chkTicker.Checked = True Then
            Me.BackColor = Color.Beige
        Else
            Me.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Muestra los gráficos
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdAbrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAbrir.Click
        ' 239 is the expanded height that shows the chart tabs; 26 is the collapsed height.
        ' Expanding also loads the chart for the tab already selected.
        Me.Size = New Size(Me.Width, 239)
        chkTickerCheckedChanged()
    End Sub
    ''' <summary>
    ''' Oculta los gráficos
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdOcultar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOcultar.Click
        ' Collapsing keeps the images already loaded.
        Me.Size = New Size(Me.Width, 26)
    End Sub
    ''' <summary>
    ''' Controla el click de graficos
    ''' </summary>
    Private Sub tabGraphics_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabGraphics.SelectedIndexChanged
        ' Every tab switch rebuilds the chart for the new tab; nothing is cached.
        chkTickerCheckedChanged()
    End Sub
    ''' <summary>
    ''' Carga los gráficos.
    ''' </summary>
    Private Sub chkTickerCheckedChanged()

        ' Tabs are matched by lowercased Name. The first four need a "tab" prefix, the others the
        ' bare name, and a tab matching none loads no image.
        Dim raiz As String = LCase(Me.tabGraphics.SelectedTab.Name)

        If raiz = LCase("tabPE") Then
            ' The ticker comes from chkTicker.Text, which configureControl sets for component and
            ' ticker rows. The result is passed to PictureBox.Load as an image location.
            picPE.Load(SelbeNorBuildedGraphs.BuildedGraphs.getBarOneVariableGraphByTicker(Me.chkTicker.Text, "P/E", "PE", 149))
        ElseIf raiz = LCase("tabPB") Then
            picPB.Load(SelbeNorBuildedGraphs.BuildedGraphs.getBarOneVariableGraphByTicker(Me.chkTicker.Text, "P/E", "PB", 149))
        ElseIf raiz = LCase("tabPS") Then
            picPS.Load(SelbeNorBuildedGraphs.BuildedGraphs.getBarOneVariableGraphByTicker(Me.chkTicker.Text, "P/E", "PS", 149))
        ElseIf raiz = LCase("tabPCF") Then
            picCF.Load(SelbeNorBuildedGraphs.BuildedGraphs.getBarOneVariableGraphByTicker(Me.chkTicker.Text, "P/E", "PCF", 149))
        ElseIf raiz = LCase("Assets") Then
            picAssets.Load(SelbeNorBuildedGraphs.BuildedGraphs.getBarOneVariableGraphByTicker(Me.chkTicker.Text, "P/E", "PCF_Assets", 149))
        ElseIf raiz = LCase("Liabilities") Then
            picLiabilities.Load(SelbeNorBuildedGraphs.BuildedGraphs.getBarOneVariableGraphByTicker(Me.chkTicker.Text, "P/E", "PCF_Liabilities", 149))
        ElseIf raiz = LCase("CashFromOperations") Then
            picOperations.Load(SelbeNorBuildedGraphs.BuildedGraphs.getBarOneVariableGraphByTicker(Me.chkTicker.Text, "PCF", "CashFromOperations", 149))
        ElseIf raiz = LCase("CashFromInvesting") Then
            picInvesting.Load(SelbeNorBuildedGraphs.BuildedGraphs.getBarOneVariableGraphByTicker(Me.chkTicker.Text, "PCF", "CashFromInvesting", 149))
        ElseIf raiz = LCase("CashFromFinancing") Then
            picFinancing.Load(SelbeNorBuildedGraphs.BuildedGraphs.getBarOneVariableGraphByTicker(Me.chkTicker.Text, "PCF", "CashFromFinancing", 149))
        ElseIf raiz = LCase("Revenue") Then
            picRevenue.Load(SelbeNorBuildedGraphs.BuildedGraphs.getBarOneVariableGraphByTicker(Me.chkTicker.Text, "Valores Estados Financieros", "Revenue", 149))
        ElseIf raiz = LCase("historicPrices") Then
            ' Returns come from the data layer, and the config sets the start and end coordinates
            ' of the volatility area, with the grid shown and the axes hidden.
            Dim temp As DataTable = RenveDex.tickerDAL.getReturns(Me.chkTicker.Text)
            Dim conf As New BrateBex.ReturnsConfig
            conf.EndXVolatilidades = 882
            conf.EndXVolatilidadesCuadricula = 882
            conf.EndYVolatilidades = 140
            conf.StartXVolatilidades = 10
            conf.StartYVolatilidades = 10
            conf.showEjes = False
            conf.showCuadricula = True

            picReturns.Load(BrateBex.dibujar.dibujarRetornos(temp, conf))
        ElseIf raiz = LCase("ReturnsDistribution") Then
            picDistribution.Load(SelbeNorBuildedGraphs.BuildedGraphs.getHistogramReturnsByTicker(Me.chkTicker.Text, 149))
        ElseIf raiz = LCase("tabGauss") Then
            Dim config As New BrateBex.gaussChartConfig
            config.desplazamientoX = 350
            config.x = 880
            config.y = 140

            ' The Gaussian is drawn with fixed arguments that do not depend on the ticker.
            picGauss.Load(BrateBex.dibujar.dibujarGaussiana(1.3, 0, config))
        End If

        ' Runs after every branch, even when no tab matched. PictureBox.Load reads the image
        ' synchronously, so it has already loaded by this point.
        BrateBex.dibujar.deleteLastFile()

    End Sub

    ''' <summary>
    ''' Always returns True. Height is reset to 26 at the end, so every layout starts collapsed.
    ''' </summary>
    Public Function configureControl()

        Select Case type
            Case rowType.componentPortfolio
                ' chkTicker is filled even though PanComponents is the panel shown, because the
                ' chart loader reads the ticker from chkTicker.
                Me.chkTicker.Text = Me.data("Ticker")

                Me.PanComponents.Location = New Point(0, 0)
                Me.labTickerComponents.Text = Me.data("Ticker")

                ' The custom format rounds to whole units with a thousands separator and two
                ' trailing spaces: 1234.56 becomes "1,235  " with a comma separator.
                labPrecioComponents.Text = Format(CDbl(Me.data("Precio")), "#0,###  ")

                labCantComponents.Text = data("Cantidad")


                labPorcentajeComponents.Text = Format(CDbl(Me.data("Ponderacion")), "#0,###  ")

                ' If either value is null, these labels keep their designer text. Ganancia is
                ' read only inside this branch.
                If Not IsDBNull(data("Valor")) And Not IsDBNull(data("Chg%")) Then
                    labPrecioActual.Text = Format(CDbl(Me.data("Valor")), "#0,###  ")

                    labChange.Text = Format(CDbl(Me.data("Chg%")), "#0,###  ") & " %"

                    setColorByPositiveOrNegative(Me.data("Chg%"), Me.labChange)


                    ' Only positive values get a "+", since Format already adds a minus: 3.4
                    ' becomes "+3  %" and -2 becomes "-2  %".
                    labRenta.Text = CType(IIf(Me.data("Ganancia") > 0, "+", String.Empty), String) & Format(CDbl(Me.data("Ganancia")), "#0,###  ") & " %"

                    setColorByPositiveOrNegative(Me.data("Ganancia"), Me.labRenta)

                End If

            Case rowType.ticker
                Me.panStocks.Location = New Point(0, 0)
                Me.chkTicker.Text = Me.data("Ticker")
                Me.labName.Text = dbNullToEmpty(data("Name"))
                Me.labSector1.Text = dbNullToEmpty(data("Sector"))
                Me.labSector2.Text = dbNullToEmpty(data("Sector2"))
            Case rowType.operation
                ' A new selector is created on each call and added to panTickerSelection. doSearch
                ' and cmdGuardar_Click read it back as Controls(0), so the first one added is the
                ' one they use.
                Dim tsUC As New tickerSelectionUC

                If Not (Me.data Is Nothing) Then

                    ' An existing operation is shown read-only, with the save button hidden and
                    ' every field disabled.
                    Me.cmdGuardar.Visible = False
                    tsUC.ticker.Enabled = False
                    tsUC.Enabled = False
                    tsUC.ticker.Text = Me.data("Ticker")
                    tsUC.doSearch = False

                    txtCantidadOper.Text = Me.data("Cantidad")
                    txtPrecioOper.Text = Me.data("Precio")
                    ' Filling the quantity and price boxes fires their TextChanged handlers. When
                    ' the commission box is filled below, calculaTotalOperation overwrites this
                    ' total with one that includes the commission.
                    txtTotalOper.Text = Me.data("Cantidad") * Me.data("Precio")
                    txtFechaOper.Text = dateToyyyymmdd(Me.data("Fecha"))
                    txtComisionOper.Text = Me.data("Comision")
                    cmbOperacion.SelectedItem = Me.data("Tipo")

                    Me.cmbOperacion.Enabled = False
                    Me.txtFechaOper.Enabled = False
                    Me.txtComisionOper.Enabled = False
                    Me.txtCantidadOper.Enabled = False
                    Me.txtPrecioOper.Enabled = False
                    Me.txtTotalOper.Enabled = False

                Else
                    tsUC.doSearch = True
                    ' Pads to two digits, so month 3 gives "03" and day 7 gives "07", which yields
                    ' a year/month/day text.
                    Dim txtMonth As String = Strings.Right("0" & Now.Month, 2)
                    Dim txtDay As String = Strings.Right("0" & Now.Day, 2)

                    txtFechaOper.Text = Now.Year & "/" & txtMonth & "/" & txtDay

                End If


                Me.panTickerSelection.Controls.Add(tsUC)
                Me.panOperation.Location = New Point(0, 0)

            Case rowType.index
                Me.labNombreIndex.Text = data("Name")
                Me.labTickerIndex.Text = LCase(data("Ticker"))
                Me.panIndex.Location = New Point(0, 0)
            Case rowType.portfolio
                Me.labPortfolioName.Text = data("Name")
                Me.panPortfolio.Location = New Point(0, 0)
                ' Built before the thread starts, so the first refresh pass always has a portfolio
                ' to query.
                VarPortfolio = New DortaRio.Portfolio(Me.data("idPortfolio"))
                ' refreshPortfolio runs until close is called or the row is disposed, so this
                ' thread keeps updating the row once a minute until then.
                th = New System.Threading.Thread(AddressOf Me.refreshPortfolio)
                ' A background thread does not keep the process alive when the application exits.
                th.IsBackground = True
                th.Start()

            Case rowType.free
                Me.panFree.Location = New Point(0, 0)
                Dim ishasWidths As Boolean = False

                ' Widths are applied only when the list is non-empty. It then needs an entry for
                ' each shown column after the first.
                If Not widths Is Nothing Then
                    If widths.Count > 0 Then
                        ishasWidths = True
                    End If
                End If

                Me.labData0.Visible = False
                Me.labData1.Visible = False
                Me.labData2.Visible = False
                Me.labData3.Visible = False

                ' Each label is shown only when enough columns exist. With two columns, labData0
                ' and labData1 are shown and labData2 and labData3 stay hidden.
                If Me.columns.Count > 0 Then
                    Me.labData0.Text = Me.data(Me.columns(0))
                    Me.labData0.Visible = True

                    If Me.columns.Count > 1 Then
                        Me.labData1.Text = Me.data(Me.columns(1))
                        Me.labData1.Visible = True

                        If ishasWidths Then
                            Me.labData1.Left = Me.widths(1)
                        End If

                        If Me.columns.Count > 2 Then
                            Me.labData2.Text = Me.data(Me.columns(2))
                            Me.labData2.Visible = True

                            If ishasWidths Then
                                Me.labData2.Left = Me.widths(2)

                            End If

                            If Me.columns.Count > 3 Then
                                Me.labData3.Text = Me.data(Me.columns(3))
                                Me.labData3.Visible = True


                                If ishasWidths Then
                                    Me.labData3.Left = Me.widths(3)

                                End If

                            End If
                        End If
                    End If
                End If

        End Select
        Me.Height = 26
        Return True
    End Function


    ''' <summary>
    ''' Realiza la busqueda por el parámetro.
    ''' </summary>
    ''' <param name="search"></param>
    ''' <returns>Retorno</returns>
    ''' <remarks>True</remarks>
    Public Function doSearch(ByVal search As String)

        ' Always returns True. Ticker and index rows end beige when any of their controls matched.
        Select Case Me.type


            Case rowType.ticker
                ' Each SeatchInControl call sets the row background, so the row is highlighted
                ' again when any of its controls matched. Or calls all four, so each is coloured.
                If CBool(SeatchInControl(Me.labName, search)) Or CBool(SeatchInControl(Me.labSector1, search)) Or _
                    CBool(SeatchInControl(Me.labSector2, search)) Or CBool(SeatchInControl(Me.chkTicker, search)) Then
                    Me.BackColor = Color.Beige
                End If
            Case rowType.index
                If CBool(SeatchInControl(Me.labNombreIndex, search)) Or CBool(SeatchInControl(Me.labTickerIndex, search)) Then
                    Me.BackColor = Color.Beige
                End If
            Case rowType.portfolio
                ' For these layouts, the single search call alone decides the colours of the text
                ' and the row.
                SeatchInControl(Me.labPortfolioName, search)

            Case rowType.operation
                SeatchInControl(CType(Me.panTickerSelection.Controls(0), tickerSelectionUC).ticker, search)


            Case rowType.componentPortfolio
                SeatchInControl(Me.labTickerComponents, search)
        End Select

        Return True

    End Function
    ''' <summary>
    ''' Realiza la busqueda por el parámetro y resalta el control si lo encuentra.
    ''' </summary>
    ''' <param name="ControlToSearch">Control sobre el que se busca</param>
    ''' <param name="SearchText">Texto a buscar</param>
    ''' <returns>Retorno</returns>
    ''' <remarks></remarks>
    Private Function SeatchInControl(ByVal ControlToSearch As Object, ByVal SearchText As String)
        ' Late-bound, so ControlToSearch needs Text and ForeColor members. Searching "ener" in
        ' "Energy" turns its text red, and an empty search text matches any non-empty text.
        Dim retorno

        SearchText = LCase(SearchText)

        If InStr(LCase(ControlToSearch.Text), SearchText) > 0 Then
            ControlToSearch.ForeColor = Color.Red
            Me.BackColor = Color.Beige
            retorno = True
        Else
            ControlToSearch.ForeColor = Color.Black
            Me.BackColor = Color.White
            retorno = False
        End If

        Return retorno
    End Function
#End Region

#Region "componentes"

    Private Sub cmdShowIndex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowIndex.Click
        ' Sends the ticker so the host can open that item.
        RaiseEvent showItem(data("Ticker"))
    End Sub

    ''' <summary>
    ''' Actualzia los datos
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub refreshPortfolio()
        ' The label updates are marshalled to the thread that owns the control.
        Do
            If stopRefresh OrElse Me.IsDisposed Then Exit Do

            ' getResult runs on the worker thread, so only the label updates go back to the UI
            ' thread.
            Dim renta As Double = VarPortfolio.getResult

            Try
                If Me.InvokeRequired Then
                    ' Invoke blocks until showResult has finished on the UI thread.
                    Me.Invoke(New Action(Of Double)(AddressOf showResult), renta)
                Else
                    showResult(renta)
                End If
            Catch ex As InvalidOperationException
                ' If Invoke throws InvalidOperationException, such as when the control has no
                ' window handle, the thread ends.
                Exit Do
            End Try

            ' The pass repeats after 60000 milliseconds, one minute.
            Threading.Thread.Sleep(60000)

        Loop

    End Sub

    Private Sub showResult(ByVal renta As Double)
        If renta < 0 Then
            Me.labResult.ForeColor = Color.Red
        ElseIf renta > 0 Then
            Me.labResult.ForeColor = Color.Green
        Else
            Me.labResult.ForeColor = Color.Black
        End If

        ' The value is shown at full precision in the current culture: 1.5 becomes "+1.5 %", and
        ' -0.25 becomes "-0.25 %".
        Me.labResult.Text = CType(IIf(renta > 0, "+", String.Empty), String) & CType(renta, String) & " %"

        ' Parts are not zero-padded, so 9:05 is shown as "9:5".
        Me.labLastRefresh.Text = Now.Day & "/" & Now.Month & "/" & Now.Year & "-" & Now.Hour & ":" & Now.Minute
End Sub
    Public Sub close()
        ' The refresh thread ends on its next pass after this flag is set.
        stopRefresh = True
        Me.Finalize()
    End Sub
#End Region

    Private Sub cmdShowPortfolio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShowPortfolio.Click
        RaiseEvent showItem(Me.data("idPortfolio"))
    End Sub

    Private Sub cmdMostrarFree_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrarFree.Click
        ' Sends the first column of the record, whatever it holds.
        RaiseEvent showItem(Me.data(0))
    End Sub


#Region "Operation Form"
    Private Sub panPortfolio_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panPortfolio.Paint

    End Sub

    Private Sub PanComponents_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PanComponents.Paint

    End Sub
    ''' <summary>
    ''' Muestra los gráficos
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdMostrarComp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMostrarComp.Click
        ' Expands the component row and loads the chart for the selected tab, like cmdAbrir.
        Me.Size = New Size(Me.Width, 239)
        chkTickerCheckedChanged()
    End Sub

    Private Sub panFree_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panFree.Paint

    End Sub

    Private Sub panOperation_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panOperation.Paint

    End Sub
    ''' <summary>
    ''' Manda a fuego la operacion
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmdGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGuardar.Click

        ' Needs a ticker, a date, a numeric quantity and price, and a selected operation. And
        ' evaluates every condition, so all of them are checked.
        If Not (CType(Me.panTickerSelection.Controls(0), tickerSelectionUC).ticker.Text = String.Empty) And _
            Not (Me.txtFechaOper.Text = String.Empty) And _
            IsNumeric(Me.txtCantidadOper.Text) And _
            IsNumeric((Me.txtPrecioOper.Text)) And Me.cmbOperacion.SelectedItem <> String.Empty Then


            ' CInt rounds half to even, so a quantity of "2.5" becomes 2. Val turns a non-numeric
            ' commission into 0, and the date stays as text.
            Dim oper As New DortaRio.PortfolioOperation(Me.parentId, CType(Me.panTickerSelection.Controls(0), tickerSelectionUC).ticker.Text, Me.txtFechaOper.Text, CInt(Me.txtCantidadOper.Text), CDbl(Me.txtPrecioOper.Text), Val((Me.txtComisionOper.Text)), Me.cmbOperacion.SelectedItem)
            ' Saving is skipped when no database is used, but saveItem is raised either way.
            If config.useDB() Then
                oper.save()
            End If

            RaiseEvent saveItem(oper)
        Else
            MessageBox.Show("Complete los datos antes de guardar.")
        End If

    End Sub
    ''' <summary>
    ''' Al modificar el precio
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtPrecioOper_textchanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrecioOper.TextChanged
        calculaTotalOperation()
    End Sub
    ''' <summary>
    ''' Al modificar la cantidad
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtCantidadOper_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidadOper.TextChanged
        calculaTotalOperation()
    End Sub
    ''' <summary>
    ''' Al modificar la comisión
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub txtComisionOper_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComisionOper.TextChanged
        calculaTotalOperation()
    End Sub
    ''' <summary>
    ''' Calcula el total de la operación
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub calculaTotalOperation()

        ' Val reads the leading number and gives 0 for empty text, so "10abc" counts as 10.
        Dim participacion As Double = Val(Me.txtCantidadOper.Text) * Val(Me.txtPrecioOper.Text)
        ' Commission is applied as a rate on the amount: quantity 100, price 5 and commission 0.01
        ' give 500 + 5 = 505.
        Dim comision As Double = Val(Me.txtComisionOper.Text) * participacion
        Me.txtTotalOper.Text = participacion + comision

    End Sub
#End Region

    Private Sub picReturns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picReturns.Click

    End Sub
    ''' <summary>
    ''' Mueve el gráfico
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub picReturns_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picReturns.MouseDown
        ' Drag data carries the file location of the returns chart under file-name formats, so a
        ' target can accept it as a file.
        Dim _Data As New DataObject
        Dim FileList As String() = {picReturns.ImageLocation}
        Dim FileList2 As String() = {picReturns.ImageLocation}
        Dim FileList3 As String() = {picReturns.ImageLocation}

        _Data.SetData("FileNameW", FileList)
        _Data.SetData("FileName", FileList2)
        _Data.SetData("FileNameW", FileList3)

        ' DoDragDrop blocks until the drop is finished or cancelled.
        picReturns.DoDragDrop(_Data, DragDropEffects.Move)
    End Sub

    Private Sub picGauss_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picGauss.Click

    End Sub
End Class
