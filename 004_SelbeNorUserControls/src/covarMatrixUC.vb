' Builds an N-by-N grid of pairwise cells from stock tickers dragged onto the control, for the
' calendar year typed in txtAno, and can plot a mean-variance frontier from that data. fill
' fetches each ticker's return series and computes covariances, means and standard deviations. It
' then hands a data table and optional per-cell pictures to a matrixUC placed in panMatrix. The
' display mode is kept in currType, so drops, loading and year edits redraw in the same mode.
' processMarkowitz reads matCovar and vecMedias as the last fill left them, so a fill must run
' first; clicks on its chart add lettered markers.
Imports SelbeNorUtils

''' <summary>
''' Este grafico calcula dada una serie de tickets y las fechas de inicial y final, una matriz de Covarianza
''' Despues dibuja en grafico
''' </summary>
''' <remarks></remarks>
Public Class covarMatrixUC
    Sub New()
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' Ticker order sets matrix order: ticker i is row and column i of matCovar and index i of
    ''' vecMedias. Drops only append tickers that are not already present.
    ''' </summary>
    Public tickers As New ArrayList
    ''' <summary>
    ''' Starts as covariance, so the first Load draws a covariance grid; processMarkowitz switches
    ''' it to markowitz, which the year handler treats specially.
    ''' </summary>
    Private currType As matrixType = matrixType.covariance

    ''' <summary>
    ''' Rebuilt by fill and read by processMarkowitz; vecMedias holds plain means, not the percent
    ''' values used for drawing.
    ''' </summary>
    Public matCovar(,) As Double
    Public vecMedias() As Double

    Private Sub covarMatrixUC_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop

        ' The ticker must be in the list before fill, which rebuilds the whole matrix from it. The
        ' white background undoes the highlight set on drag enter. A drop without text adds nothing.
        If e.Data.GetData(GetType(String)) Is Nothing Then Exit Sub
        If Not Me.tickers.Contains(e.Data.GetData(GetType(String))) Then Me.tickers.Add(e.Data.GetData(GetType(String)))
        Me.fill(currType)
        Me.BackColor = Color.White
    End Sub

    Private Sub covarMatrixUC_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        ' The beige highlight is reset to white only by the drop handlers.
        e.Effect = DragDropEffects.Move
        Me.BackColor = Color.Beige


    End Sub

    Private Sub covarMatrixUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Draws in the starting mode; with no tickers yet the loops do nothing, and an empty
        ' matrixUC replaces the panel content.
        Me.fill(currType)

    End Sub

    Public Sub fill(ByVal type As matrixType)
        ' Dates are built as yyyy-MM-dd text covering the whole year; "2010" gives 2010-01-01 to
        ' 2010-12-31.
        Dim dtInicio As String = Me.txtAno.Text & "-01-01"
        Dim dtFinal As String = Me.txtAno.Text & "-12-31"

        ' Stored before any work so later refreshes reuse this mode, even when the call came from
        ' a mode button.
        Me.currType = type

        Dim descriptions As New ArrayList

        Dim dt As New DataTable

        ' One row per ticker pair, added row-major with i outer and j inner.
        dt.Columns.Add("Covar")
        Dim row As DataRow
        Dim retornos As New Hashtable
        Dim retornosBase100 As New Hashtable
        Dim medias As New Hashtable
        Dim stdevs As New Hashtable
        Dim estructura As SelbeNorUtils.covarianceStructure
        Dim dr1, dr2 As DataTable
        Dim filtro As New ArrayList
        ' Five True flags, passed unchanged to every returns query.
        filtro.Add(True)
        filtro.Add(True)
        filtro.Add(True)
        filtro.Add(True)
        filtro.Add(True)
        ReDim Preserve Me.vecMedias(Me.tickers.Count)
        ' In returns mode only base-100 series are loaded, so stdevs, medias and vecMedias are not
        ' refreshed by this call.
        For i As Integer = 0 To Me.tickers.Count - 1
            Dim stock As New DortaRio.stock(0) With {.ticker = Me.tickers.Item(i)}
            If type <> matrixType.returns Then
                dr1 = RenveDex.CovarianceDAL.getReturnsByTicker(Me.tickers.Item(i), dtInicio, dtFinal, filtro)
                ' Hashtable.Add throws ArgumentException for a key already present, so a ticker
                ' listed twice makes fill fail here, or on the base-100 table in returns mode.
                retornos.Add(Me.tickers.Item(i), dr1)
                ' Standard deviation and mean run over every row of the Retornos column and are
                ' scaled by 100 into percent for the Gaussian drawing.
                stdevs.Add(Me.tickers.Item(i), SelbeNorUtils.Stats.getStDev(dr1, 0, dr1.Rows.Count - 1, "Retornos") * 100)
                medias.Add(Me.tickers.Item(i), SelbeNorUtils.Stats.getMean(dr1, 0, dr1.Rows.Count - 1, "Retornos") * 100)
                ' Divides the percent back out: a mean of 0.0012 is stored as 0.12 in medias and
                ' as 0.0012 here.
                Me.vecMedias(i) = medias.Item(Me.tickers.Item(i)) / 100
            Else
                dr1 = stock.getRetornosBase100(dtInicio, dtFinal)
                retornosBase100.Add(Me.tickers.Item(i), dr1)

            End If

        Next

        ' One structure serves every pair. getCovariance overwrites it for the current pair before
        ' its covariance is read in the same iteration, and the correlation chart receives this
        ' same object.
        estructura = New SelbeNorUtils.covarianceStructure
        ReDim Me.matCovar(Me.tickers.Count, Me.tickers.Count)
        For i As Integer = 0 To Me.tickers.Count - 1
            For j As Integer = 0 To Me.tickers.Count - 1

                ' Returns mode skips getCovariance, so the covariance written below is whatever
                ' the structure holds without a calculation.
                If type <> matrixType.returns Then
                    dr1 = retornos.Item(Me.tickers.Item(i))
                    dr2 = retornos.Item(Me.tickers.Item(j))
                    SelbeNorUtils.Stats.getCovariance(dr1, dr2, estructura)
                Else
                    dr1 = retornosBase100.Item(Me.tickers.Item(i))
                    dr2 = retornosBase100.Item(Me.tickers.Item(j))
                End If
                row = dt.NewRow
                ' A pair is drawn only when both series have rows. Otherwise covariance mode
                ' writes ACCIDENT into the cell, while the other modes add an empty string to keep
                ' one description per cell.
                If dr1.Rows.Count > 0 And dr2.Rows.Count > 0 Then
                    row.Item("Covar") = estructura.covariance
                    Me.matCovar(i, j) = estructura.covariance
                    Dim pic As New PictureBox

                    pic.Width = 65
                    pic.Height = 65
                    ' Covariance mode adds no picture, so its descriptions list stays empty and
                    ' the grid shows only the Covar values; each other mode adds exactly one entry
                    ' per cell.
                    Select Case type
                        Case matrixType.covariance

                        Case matrixType.correlation

                            Dim config As New BrateBex.pointChartConfig With {.corr = estructura, .eje = 30}
                            pic.Load(BrateBex.dibujar.dibujarPointGraph(dr1, dr2, "Retornos", config))
                            descriptions.Add(pic)
                        Case matrixType.returns
                            Dim config As New BrateBex.ReturnsConfig
                            config.EndXVolatilidades = 62
                            config.EndYVolatilidades = 62
                            config.StartXVolatilidades = 5
                            config.StartYVolatilidades = 5
                            config.priceField = "PrecioActual"
                            config.showEjes = False
                            config.showEjeY = False
                            config.showEjeX = False
                            config.showCuadricula = True

                            Dim list As New ArrayList
                            list.Add(dr1)
                            list.Add(dr2)
                            ' The first call draws ticker i's series. The second draws ticker j's
                            ' series in red onto the returned image. Both tables are passed in the
                            ' list each time.
                            pic.Load(BrateBex.dibujar.dibujarRetornos(dr1, config, list))
                            config.colorReturns = Brushes.Red
                            pic.Load(BrateBex.dibujar.dibujarRetornos(dr2, config, list, pic.Image, True))
                            descriptions.Add(pic)
                        Case matrixType.distribution
                            Dim config As New BrateBex.gaussChartConfig
                            config.x = 60
                            config.y = 60
                            config.factorMultiplicacionY = 1500
                            ' Only the diagonal gets a curve, built from the ticker's percent
                            ' stdev and mean. Off-diagonal cells get a blank PictureBox so
                            ' positions still line up.
                            If i = j Then
                                pic.Load(BrateBex.dibujar.dibujarGaussiana(stdevs.Item(Me.tickers.Item(i)), medias.Item(Me.tickers.Item(i)), config))
                                descriptions.Add(pic)
                            Else
                                descriptions.Add(New PictureBox)
                            End If

                    End Select

                Else
                    Select Case type
                        Case matrixType.covariance
                            row.Item("Covar") = "ACCIDENT"
                        Case Else
                            descriptions.Add(String.Empty)
                    End Select

                End If

                dt.Rows.Add(row)

            Next
        Next

        ' The square root of the row count recovers N: three tickers give nine rows, read back as
        ' 3 rows by 3 columns.
        Dim ctrMat As New matrixUC(Math.Sqrt(dt.Rows.Count), Math.Sqrt(dt.Rows.Count), dt, Me.tickers, descriptions)
        ' Disposing a control removes it from its parent's collection, so the loop ends once the
        ' panel is empty; images are disposed explicitly before each control.
        Do While Me.panMatrix.Controls.Count > 0
            Dim oldCtl As Control = Me.panMatrix.Controls(0)
            Me.disposeImages(oldCtl)
            oldCtl.Dispose()
        Loop
        Me.panMatrix.Controls.Clear()
        Me.panMatrix.Controls.Add(ctrMat)

    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first, disposing the Image of every PictureBox found, including
    ''' nested ones.
    ''' </summary>
    Private Sub disposeImages(ByVal ctl As Control)
        Dim pic As PictureBox = TryCast(ctl, PictureBox)
        If pic IsNot Nothing AndAlso pic.Image IsNot Nothing Then pic.Image.Dispose()
        For Each child As Control In ctl.Controls
            disposeImages(child)
        Next
    End Sub


    ''' <summary>
    ''' Same drop handling as on the control itself, for drops that land on the matrix panel.
    ''' </summary>
    Private Sub panMatrix_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panMatrix.DragDrop
        If e.Data.GetData(GetType(String)) Is Nothing Then Exit Sub
        If Not Me.tickers.Contains(e.Data.GetData(GetType(String))) Then Me.tickers.Add(e.Data.GetData(GetType(String)))
        Me.fill(currType)
        Me.BackColor = Color.White

    End Sub

    Private Sub panMatrix_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles panMatrix.DragEnter
        e.Effect = DragDropEffects.Move
        Me.BackColor = Color.Beige
    End Sub

    Private Sub panMatrix_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub panMarkowitz_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panMatrix.Paint

    End Sub

    ''' <summary>
    ''' Each mode button hides the frontier panel and redraws the grid in its own mode.
    ''' </summary>
    Private Sub cmdCovariance_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCovariance.Click
        Me.panMarkowitz.Visible = False
        Me.fill(matrixType.covariance)
    End Sub


    Private Sub cmdCorrelation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCorrelation.Click
        Me.panMarkowitz.Visible = False
        Me.fill(matrixType.correlation)
    End Sub


    Private Sub cmdReturns_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdReturns.Click
        Me.panMarkowitz.Visible = False

        Me.fill(matrixType.returns)
    End Sub

    Private Sub cmdDistribution_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDistribution.Click
        Me.panMarkowitz.Visible = False

        Me.fill(matrixType.distribution)
    End Sub


    Private Sub cmdMark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdMark.Click
        Me.processMarkowitz()
    End Sub
    Public Sub processMarkowitz()
        Me.currType = matrixType.markowitz

        ' Uses matCovar and vecMedias from the last fill; after a returns-mode fill these were not
        ' recomputed.
        Dim dtCurvaMarkowitz As DataTable = DortaRio.Markowitz.getMarkowitz(Me.matCovar, Me.vecMedias)
        Me.panMarkowitz.Controls.Clear()
        Me.panMarkowitz.Visible = True
        Dim config As New BrateBex.pointChartConfig
        Dim estruct As New SelbeNorUtils.covarianceStructure
        ' Both index ranges span the whole curve table, so every frontier row is plotted against
        ' itself, with desvioonal on X and media on Y.
        estruct.startIndex1 = 0
        estruct.endIndex1 = dtCurvaMarkowitz.Rows.Count - 1
        estruct.startIndex2 = 0
        estruct.endIndex2 = dtCurvaMarkowitz.Rows.Count - 1
        config.ejeCentrado = False
        config.startY = 50
        config.endY = Me.panMarkowitz.Height
        config.ejeYLabel = "Retornos Medios"
        config.ejeXLabel = "Desviacion Estandar"
        config.startX = 0
        config.endX = Me.panMarkowitz.Width
        config.specialField = "valido"
        config.eje = 450

        config.penNormal.Color = Color.FromArgb(0, 121, 158)
        config.factorX = 10
        config.ejeX = 290
        config.ejeY = 50
        config.maxValue = 10
        config.maxValueY = 0.5

        config.corr = estruct
        Dim listaComparacion As New ArrayList
        Dim iGraph As New interactiveGraph
        iGraph.Width = Me.panMarkowitz.Width
        iGraph.Height = Me.panMarkowitz.Height
        iGraph.dibujarPointGraph(dtCurvaMarkowitz, dtCurvaMarkowitz, "desvioonal", "media", config, listaComparacion)
        ' Each click on a plotted point raises clickObject with its row, which processMark
        ' handles.
        AddHandler iGraph.clickObject, AddressOf processMark
        Me.panMarkowitz.Controls.Add(iGraph)
    End Sub
    ''' <summary>
    ''' Counts markers for lettering. It is never reset, so letters continue across redraws of the
    ''' frontier.
    ''' </summary>
    Dim curr As Integer = 0
    Private Sub processMark(ByVal row As DataRow)

        Me.curr += 1

        Dim x As Integer = row.Item("xCoord")
        Dim y As Integer = row.Item("yCoord")

        ' Chr(64 + n) maps the count to capitals: 1 gives A, 2 gives B.
        Dim sLetra As String = Chr(64 + Me.curr)

        Dim lbl As New Label

        ' The point panel and the label share the row's pixel coordinates. The label is passed in
        ' so the close event can hand both back.
        Dim mk As New markowitzPoint(sLetra, Me.tickers, row, y, x, lbl)

        lbl.Text = sLetra
        lbl.Font = New Font(lbl.Font, FontStyle.Bold)
        lbl.BackColor = Color.Khaki
        lbl.AutoSize = True
        lbl.Top = y
        lbl.Left = x

        AddHandler mk.close, AddressOf closeLabel

        Me.panMarkowitz.Controls.Add(mk)
        Me.panMarkowitz.Controls.Add(lbl)
        ' Brought to the front so they sit above the interactive graph added earlier.
        mk.BringToFront()
        lbl.BringToFront()
    End Sub
    Private Sub closeLabel(ByVal mk As markowitzPoint, ByVal lbl As Label)
        ' Hiding leaves both controls in panMarkowitz until the next processMarkowitz clears it;
        ' setting the parameters to Nothing only drops these local references.
        mk.Visible = False
        lbl.Visible = False
        mk = Nothing
        lbl = Nothing
    End Sub

    Private Sub panMarkowitz_Paint_1(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panMarkowitz.Paint

    End Sub

    Private Sub txtAno_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAno.TextChanged
        ' Refreshes only on a full four-digit year after 1900 and up to the current one: 2010
        ' redraws, while 1899 or a partial 201 does nothing.
        If Me.txtAno.Text.Length = 4 AndAlso IsNumeric(Me.txtAno.Text) Then
            If CDbl(Me.txtAno.Text) > 1900 And CDbl(Me.txtAno.Text) <= Date.Now.Year Then
                If Me.currType <> matrixType.markowitz Then
                    Me.fill(Me.currType)
                Else
                    ' The frontier needs fresh matrices for the new year, so a covariance fill
                    ' runs first; processMarkowitz then sets the mode back to markowitz.
                    Me.fill(matrixType.covariance)
                    Me.processMarkowitz()
                End If
            End If
        End If
    End Sub
End Class
