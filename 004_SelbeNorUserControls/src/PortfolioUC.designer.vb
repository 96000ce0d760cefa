<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class PortfolioUC
    Inherits System.Windows.Forms.UserControl

    'UserControl reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PortfolioUC))
Me.Label1 = New System.Windows.Forms.Label()
Me.Label2 = New System.Windows.Forms.Label()
Me.tabPortfolio = New System.Windows.Forms.TabControl()
Me.TabPage1 = New System.Windows.Forms.TabPage()
Me.gridComponents = New SelbeNorUserControls.TickersGridUC()
Me.TabPage2 = New System.Windows.Forms.TabPage()
Me.GridOperaciones = New SelbeNorUserControls.TickersGridUC()
Me.tabMetrics = New System.Windows.Forms.TabPage()
Me.tabControlMetrics = New System.Windows.Forms.TabControl()
Me.tabValuationRatios = New System.Windows.Forms.TabPage()
Me.PortfolioMetrics1 = New SelbeNorUserControls.PortfolioMetrics()
Me.tabBalance = New System.Windows.Forms.TabPage()
Me.metBalance = New SelbeNorUserControls.PortfolioMetrics()
Me.TabPage4 = New System.Windows.Forms.TabPage()
Me.ReturnsGraphUC1 = New SelbeNorUserControls.returnsGraphUC()
Me.TabPage5 = New System.Windows.Forms.TabPage()
Me.TabPage6 = New System.Windows.Forms.TabPage()
Me.cmdSearch = New System.Windows.Forms.Button()
Me.Label5 = New System.Windows.Forms.Label()
Me.cmbMostrar = New System.Windows.Forms.ComboBox()
Me.TabControl2 = New System.Windows.Forms.TabControl()
Me.TabPage7 = New System.Windows.Forms.TabPage()
Me.picPonderacion = New System.Windows.Forms.PictureBox()
Me.TabPage8 = New System.Windows.Forms.TabPage()
Me.picNumeroTickers = New System.Windows.Forms.PictureBox()
Me.Label6 = New System.Windows.Forms.Label()
Me.txtNombre = New System.Windows.Forms.TextBox()
Me.txtDescripcion = New System.Windows.Forms.TextBox()
Me.tickerBenchmark = New SelbeNorUserControls.tickerSelectionUC()
Me.cmdGuardarPortfolio = New System.Windows.Forms.Button()
Me.tabPortfolio.SuspendLayout
Me.TabPage1.SuspendLayout
Me.TabPage2.SuspendLayout
Me.tabMetrics.SuspendLayout
Me.tabControlMetrics.SuspendLayout
Me.tabValuationRatios.SuspendLayout
Me.tabBalance.SuspendLayout
Me.TabPage4.SuspendLayout
Me.TabPage6.SuspendLayout
Me.TabControl2.SuspendLayout
Me.TabPage7.SuspendLayout
CType(Me.picPonderacion,System.ComponentModel.ISupportInitialize).BeginInit
Me.TabPage8.SuspendLayout
CType(Me.picNumeroTickers,System.ComponentModel.ISupportInitialize).BeginInit
Me.SuspendLayout
'
'Label1
'
Me.Label1.AutoSize = true
Me.Label1.Location = New System.Drawing.Point(15, 15)
Me.Label1.Name = "Label1"
Me.Label1.Size = New System.Drawing.Size(44, 13)
Me.Label1.TabIndex = 0
Me.Label1.Text = "Nombre"
'
'Label2
'
Me.Label2.AutoSize = true
Me.Label2.Location = New System.Drawing.Point(15, 39)
Me.Label2.Name = "Label2"
Me.Label2.Size = New System.Drawing.Size(63, 13)
Me.Label2.TabIndex = 1
Me.Label2.Text = "Descripción"
'
'tabPortfolio
'
Me.tabPortfolio.Controls.Add(Me.TabPage1)
Me.tabPortfolio.Controls.Add(Me.TabPage2)
Me.tabPortfolio.Controls.Add(Me.tabMetrics)
Me.tabPortfolio.Controls.Add(Me.TabPage4)
Me.tabPortfolio.Controls.Add(Me.TabPage5)
Me.tabPortfolio.Controls.Add(Me.TabPage6)
Me.tabPortfolio.Location = New System.Drawing.Point(18, 89)
Me.tabPortfolio.Name = "tabPortfolio"
Me.tabPortfolio.SelectedIndex = 0
Me.tabPortfolio.Size = New System.Drawing.Size(978, 423)
Me.tabPortfolio.TabIndex = 5
'
'TabPage1
'
Me.TabPage1.Controls.Add(Me.gridComponents)
Me.TabPage1.Location = New System.Drawing.Point(4, 22)
Me.TabPage1.Name = "TabPage1"
Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
Me.TabPage1.Size = New System.Drawing.Size(970, 397)
Me.TabPage1.TabIndex = 0
Me.TabPage1.Text = "Portfolio list"
Me.TabPage1.UseVisualStyleBackColor = true
'
'gridComponents
'
Me.gridComponents.Location = New System.Drawing.Point(6, 3)
Me.gridComponents.Name = "gridComponents"
Me.gridComponents.Size = New System.Drawing.Size(960, 372)
Me.gridComponents.TabIndex = 0
'
'TabPage2
'
Me.TabPage2.Controls.Add(Me.GridOperaciones)
Me.TabPage2.Location = New System.Drawing.Point(4, 22)
Me.TabPage2.Name = "TabPage2"
Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
Me.TabPage2.Size = New System.Drawing.Size(970, 397)
Me.TabPage2.TabIndex = 1
Me.TabPage2.Text = "Operations List"
Me.TabPage2.UseVisualStyleBackColor = true
'
'GridOperaciones
'
Me.GridOperaciones.Location = New System.Drawing.Point(0, 4)
Me.GridOperaciones.Name = "GridOperaciones"
Me.GridOperaciones.Size = New System.Drawing.Size(960, 372)
Me.GridOperaciones.TabIndex = 1
'
'tabMetrics
'
Me.tabMetrics.Controls.Add(Me.tabControlMetrics)
Me.tabMetrics.Location = New System.Drawing.Point(4, 22)
Me.tabMetrics.Name = "tabMetrics"
Me.tabMetrics.Padding = New System.Windows.Forms.Padding(3)
Me.tabMetrics.Size = New System.Drawing.Size(970, 397)
Me.tabMetrics.TabIndex = 2
Me.tabMetrics.Text = "Metrics"
Me.tabMetrics.UseVisualStyleBackColor = true
'
'tabControlMetrics
'
Me.tabControlMetrics.Controls.Add(Me.tabValuationRatios)
Me.tabControlMetrics.Controls.Add(Me.tabBalance)
Me.tabControlMetrics.Location = New System.Drawing.Point(6, 6)
Me.tabControlMetrics.Name = "tabControlMetrics"
Me.tabControlMetrics.SelectedIndex = 0
Me.tabControlMetrics.Size = New System.Drawing.Size(958, 385)
Me.tabControlMetrics.TabIndex = 1
'
'tabValuationRatios
'
Me.tabValuationRatios.BackColor = System.Drawing.Color.White
Me.tabValuationRatios.Controls.Add(Me.PortfolioMetrics1)
Me.tabValuationRatios.Location = New System.Drawing.Point(4, 22)
Me.tabValuationRatios.Name = "tabValuationRatios"
Me.tabValuationRatios.Padding = New System.Windows.Forms.Padding(3)
Me.tabValuationRatios.Size = New System.Drawing.Size(950, 359)
Me.tabValuationRatios.TabIndex = 0
Me.tabValuationRatios.Text = "Valuation Ratios"
Me.tabValuationRatios.UseVisualStyleBackColor = true
'
'PortfolioMetrics1
'
Me.PortfolioMetrics1.Location = New System.Drawing.Point(0, 3)
Me.PortfolioMetrics1.Name = "PortfolioMetrics1"
Me.PortfolioMetrics1.Size = New System.Drawing.Size(947, 353)
Me.PortfolioMetrics1.TabIndex = 0
'
'tabBalance
'
Me.tabBalance.BackColor = System.Drawing.Color.White
Me.tabBalance.Controls.Add(Me.metBalance)
Me.tabBalance.Location = New System.Drawing.Point(4, 22)
Me.tabBalance.Name = "tabBalance"
Me.tabBalance.Padding = New System.Windows.Forms.Padding(3)
Me.tabBalance.Size = New System.Drawing.Size(950, 359)
Me.tabBalance.TabIndex = 1
Me.tabBalance.Text = "Balance"
Me.tabBalance.UseVisualStyleBackColor = true
'
'metBalance
'
Me.metBalance.Location = New System.Drawing.Point(0, 0)
Me.metBalance.Name = "metBalance"
Me.metBalance.Size = New System.Drawing.Size(947, 359)
Me.metBalance.TabIndex = 1
'
'TabPage4
'
Me.TabPage4.BackColor = System.Drawing.Color.White
Me.TabPage4.Controls.Add(Me.ReturnsGraphUC1)
Me.TabPage4.Location = New System.Drawing.Point(4, 22)
Me.TabPage4.Name = "TabPage4"
Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
Me.TabPage4.Size = New System.Drawing.Size(970, 397)
Me.TabPage4.TabIndex = 3
Me.TabPage4.Text = "Valuation ratios"
'
'ReturnsGraphUC1
'
Me.ReturnsGraphUC1.endDate = "20111228"
Me.ReturnsGraphUC1.Location = New System.Drawing.Point(20, 26)
Me.ReturnsGraphUC1.Name = "ReturnsGraphUC1"
Me.ReturnsGraphUC1.Size = New System.Drawing.Size(925, 327)
Me.ReturnsGraphUC1.startDate = "20111228"
Me.ReturnsGraphUC1.TabIndex = 0
'
'TabPage5
'
Me.TabPage5.Location = New System.Drawing.Point(4, 22)
Me.TabPage5.Name = "TabPage5"
Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
Me.TabPage5.Size = New System.Drawing.Size(970, 397)
Me.TabPage5.TabIndex = 4
Me.TabPage5.Text = "Positions Returns"
Me.TabPage5.UseVisualStyleBackColor = true
'
'TabPage6
'
Me.TabPage6.Controls.Add(Me.cmdSearch)
Me.TabPage6.Controls.Add(Me.Label5)
Me.TabPage6.Controls.Add(Me.cmbMostrar)
Me.TabPage6.Controls.Add(Me.TabControl2)
Me.TabPage6.Location = New System.Drawing.Point(4, 22)
Me.TabPage6.Name = "TabPage6"
Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
Me.TabPage6.Size = New System.Drawing.Size(970, 397)
Me.TabPage6.TabIndex = 5
Me.TabPage6.Text = "Diversification"
Me.TabPage6.UseVisualStyleBackColor = true
'
'cmdSearch
'
Me.cmdSearch.BackgroundImage = CType(resources.GetObject("cmdSearch.BackgroundImage"),System.Drawing.Image)
Me.cmdSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
Me.cmdSearch.Location = New System.Drawing.Point(197, 17)
Me.cmdSearch.Name = "cmdSearch"
Me.cmdSearch.Size = New System.Drawing.Size(68, 23)
Me.cmdSearch.TabIndex = 90
Me.cmdSearch.UseVisualStyleBackColor = true
'
'Label5
'
Me.Label5.AutoSize = true
Me.Label5.Location = New System.Drawing.Point(16, 21)
Me.Label5.Name = "Label5"
Me.Label5.Size = New System.Drawing.Size(42, 13)
Me.Label5.TabIndex = 14
Me.Label5.Text = "Mostrar"
'
'cmbMostrar
'
Me.cmbMostrar.FormattingEnabled = true
Me.cmbMostrar.Items.AddRange(New Object() {"Capital Neto", "Valor Neto"})
Me.cmbMostrar.Location = New System.Drawing.Point(83, 18)
Me.cmbMostrar.Name = "cmbMostrar"
Me.cmbMostrar.Size = New System.Drawing.Size(110, 21)
Me.cmbMostrar.TabIndex = 13
'
'TabControl2
'
Me.TabControl2.Controls.Add(Me.TabPage7)
Me.TabControl2.Controls.Add(Me.TabPage8)
Me.TabControl2.Location = New System.Drawing.Point(15, 48)
Me.TabControl2.Name = "TabControl2"
Me.TabControl2.SelectedIndex = 0
Me.TabControl2.Size = New System.Drawing.Size(893, 315)
Me.TabControl2.TabIndex = 0
'
'TabPage7
'
Me.TabPage7.Controls.Add(Me.picPonderacion)
Me.TabPage7.Location = New System.Drawing.Point(4, 22)
Me.TabPage7.Name = "TabPage7"
Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
Me.TabPage7.Size = New System.Drawing.Size(885, 289)
Me.TabPage7.TabIndex = 0
Me.TabPage7.Text = "Diversificación por Peso"
Me.TabPage7.UseVisualStyleBackColor = true
'
'picPonderacion
'
Me.picPonderacion.Location = New System.Drawing.Point(6, 6)
Me.picPonderacion.Name = "picPonderacion"
Me.picPonderacion.Size = New System.Drawing.Size(863, 300)
Me.picPonderacion.TabIndex = 0
Me.picPonderacion.TabStop = false
'
'TabPage8
'
Me.TabPage8.Controls.Add(Me.picNumeroTickers)
Me.TabPage8.Location = New System.Drawing.Point(4, 22)
Me.TabPage8.Name = "TabPage8"
Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
Me.TabPage8.Size = New System.Drawing.Size(885, 289)
Me.TabPage8.TabIndex = 1
Me.TabPage8.Text = "Numero de Posiciones"
Me.TabPage8.UseVisualStyleBackColor = true
'
'picNumeroTickers
'
Me.picNumeroTickers.Location = New System.Drawing.Point(6, 6)
Me.picNumeroTickers.Name = "picNumeroTickers"
Me.picNumeroTickers.Size = New System.Drawing.Size(863, 300)
Me.picNumeroTickers.TabIndex = 1
Me.picNumeroTickers.TabStop = false
'
'Label6
'
Me.Label6.AutoSize = true
Me.Label6.Location = New System.Drawing.Point(15, 64)
Me.Label6.Name = "Label6"
Me.Label6.Size = New System.Drawing.Size(61, 13)
Me.Label6.TabIndex = 6
Me.Label6.Text = "Benchmark"
'
'txtNombre
'
Me.txtNombre.Location = New System.Drawing.Point(91, 12)
Me.txtNombre.Name = "txtNombre"
Me.txtNombre.Size = New System.Drawing.Size(48, 20)
Me.txtNombre.TabIndex = 9
'
'txtDescripcion
'
Me.txtDescripcion.Location = New System.Drawing.Point(91, 36)
Me.txtDescripcion.Name = "txtDescripcion"
Me.txtDescripcion.Size = New System.Drawing.Size(839, 20)
Me.txtDescripcion.TabIndex = 10
'
'tickerBenchmark
'
Me.tickerBenchmark.BackColor = System.Drawing.Color.Transparent
Me.tickerBenchmark.Location = New System.Drawing.Point(86, 61)
Me.tickerBenchmark.Name = "tickerBenchmark"
Me.tickerBenchmark.Size = New System.Drawing.Size(74, 23)
Me.tickerBenchmark.TabIndex = 11
'
'cmdGuardarPortfolio
'
Me.cmdGuardarPortfolio.BackgroundImage = CType(resources.GetObject("cmdGuardarPortfolio.BackgroundImage"),System.Drawing.Image)
Me.cmdGuardarPortfolio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
Me.cmdGuardarPortfolio.Location = New System.Drawing.Point(855, 66)
Me.cmdGuardarPortfolio.Name = "cmdGuardarPortfolio"
Me.cmdGuardarPortfolio.Size = New System.Drawing.Size(75, 17)
Me.cmdGuardarPortfolio.TabIndex = 119
Me.cmdGuardarPortfolio.UseVisualStyleBackColor = true
'
'PortfolioUC
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
Me.Controls.Add(Me.cmdGuardarPortfolio)
Me.Controls.Add(Me.tickerBenchmark)
Me.Controls.Add(Me.txtDescripcion)
Me.Controls.Add(Me.txtNombre)
Me.Controls.Add(Me.Label6)
Me.Controls.Add(Me.tabPortfolio)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.Label1)
Me.Name = "PortfolioUC"
Me.Size = New System.Drawing.Size(1115, 528)
Me.tabPortfolio.ResumeLayout(false)
Me.TabPage1.ResumeLayout(false)
Me.TabPage2.ResumeLayout(false)
Me.tabMetrics.ResumeLayout(false)
Me.tabControlMetrics.ResumeLayout(false)
Me.tabValuationRatios.ResumeLayout(false)
Me.tabBalance.ResumeLayout(false)
Me.TabPage4.ResumeLayout(false)
Me.TabPage6.ResumeLayout(false)
Me.TabPage6.PerformLayout
Me.TabControl2.ResumeLayout(false)
Me.TabPage7.ResumeLayout(false)
CType(Me.picPonderacion,System.ComponentModel.ISupportInitialize).EndInit
Me.TabPage8.ResumeLayout(false)
CType(Me.picNumeroTickers,System.ComponentModel.ISupportInitialize).EndInit
Me.ResumeLayout(false)
Me.PerformLayout

End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tabPortfolio As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tabMetrics As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents txtDescripcion As System.Windows.Forms.TextBox
    Friend WithEvents gridComponents As SelbeNorUserControls.TickersGridUC
    Friend WithEvents GridOperaciones As SelbeNorUserControls.TickersGridUC
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage7 As System.Windows.Forms.TabPage
    Friend WithEvents picPonderacion As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage8 As System.Windows.Forms.TabPage
    Friend WithEvents picNumeroTickers As System.Windows.Forms.PictureBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbMostrar As System.Windows.Forms.ComboBox
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents tabControlMetrics As System.Windows.Forms.TabControl
    Friend WithEvents tabValuationRatios As System.Windows.Forms.TabPage
    Friend WithEvents tabBalance As System.Windows.Forms.TabPage
    Friend WithEvents PortfolioMetrics1 As SelbeNorUserControls.PortfolioMetrics
    Friend WithEvents metBalance As SelbeNorUserControls.PortfolioMetrics
    Friend WithEvents ReturnsGraphUC1 As SelbeNorUserControls.returnsGraphUC
    Friend WithEvents tickerBenchmark As SelbeNorUserControls.tickerSelectionUC
    Friend WithEvents cmdGuardarPortfolio As System.Windows.Forms.Button

End Class
