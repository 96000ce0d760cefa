<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TickersRowUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TickersRowUC))
        Me.chkTicker = New System.Windows.Forms.CheckBox()
        Me.labName = New System.Windows.Forms.Label()
        Me.labSector1 = New System.Windows.Forms.Label()
        Me.labSector2 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmdAbrir = New System.Windows.Forms.Button()
        Me.tabGraphics = New System.Windows.Forms.TabControl()
        Me.historicPrices = New System.Windows.Forms.TabPage()
        Me.picReturns = New System.Windows.Forms.PictureBox()
        Me.ReturnsDistribution = New System.Windows.Forms.TabPage()
        Me.picDistribution = New System.Windows.Forms.PictureBox()
        Me.tabGauss = New System.Windows.Forms.TabPage()
        Me.picGauss = New System.Windows.Forms.PictureBox()
        Me.tabPE = New System.Windows.Forms.TabPage()
        Me.picPE = New System.Windows.Forms.PictureBox()
        Me.tabPB = New System.Windows.Forms.TabPage()
        Me.picPB = New System.Windows.Forms.PictureBox()
        Me.tabPS = New System.Windows.Forms.TabPage()
        Me.picPS = New System.Windows.Forms.PictureBox()
        Me.tabPCF = New System.Windows.Forms.TabPage()
        Me.picCF = New System.Windows.Forms.PictureBox()
        Me.Assets = New System.Windows.Forms.TabPage()
        Me.picAssets = New System.Windows.Forms.PictureBox()
        Me.Liabilities = New System.Windows.Forms.TabPage()
        Me.picLiabilities = New System.Windows.Forms.PictureBox()
        Me.cashFromOperations = New System.Windows.Forms.TabPage()
        Me.picOperations = New System.Windows.Forms.PictureBox()
        Me.cashFromInvesting = New System.Windows.Forms.TabPage()
        Me.picInvesting = New System.Windows.Forms.PictureBox()
        Me.cashFromFinancing = New System.Windows.Forms.TabPage()
        Me.picFinancing = New System.Windows.Forms.PictureBox()
        Me.Revenue = New System.Windows.Forms.TabPage()
        Me.picRevenue = New System.Windows.Forms.PictureBox()
        Me.cmdOcultar = New System.Windows.Forms.Button()
        Me.panOperation = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panTickerSelection = New System.Windows.Forms.Panel()
        Me.txtFechaOper = New System.Windows.Forms.TextBox()
        Me.cmdGuardar = New System.Windows.Forms.Button()
        Me.txtTotalOper = New System.Windows.Forms.TextBox()
        Me.txtComisionOper = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtPrecioOper = New System.Windows.Forms.TextBox()
        Me.txtCantidadOper = New System.Windows.Forms.TextBox()
        Me.cmbOperacion = New System.Windows.Forms.ComboBox()
        Me.PanComponents = New System.Windows.Forms.Panel()
        Me.cmdMostrarComp = New System.Windows.Forms.Button()
        Me.labRenta = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.labChange = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.labPrecioActual = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.labPorcentajeComponents = New System.Windows.Forms.Label()
        Me.labPrecioComponents = New System.Windows.Forms.Label()
        Me.labCantComponents = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.labTickerComponents = New System.Windows.Forms.Label()
        Me.panIndex = New System.Windows.Forms.Panel()
        Me.labNombreIndex = New System.Windows.Forms.Label()
        Me.labTickerIndex = New System.Windows.Forms.Label()
        Me.cmdShowIndex = New System.Windows.Forms.Button()
        Me.panStocks = New System.Windows.Forms.Panel()
        Me.panPortfolio = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.labLabelLastRefresh = New System.Windows.Forms.Label()
        Me.labPortfolioName = New System.Windows.Forms.Label()
        Me.labLastRefresh = New System.Windows.Forms.Label()
        Me.labResult = New System.Windows.Forms.Label()
        Me.cmdShowPortfolio = New System.Windows.Forms.Button()
        Me.panFree = New System.Windows.Forms.Panel()
        Me.labData3 = New System.Windows.Forms.Label()
        Me.labData2 = New System.Windows.Forms.Label()
        Me.labData1 = New System.Windows.Forms.Label()
        Me.labData0 = New System.Windows.Forms.Label()
        Me.cmdMostrarFree = New System.Windows.Forms.Button()
        Me.tabGraphics.SuspendLayout()
        Me.historicPrices.SuspendLayout()
        CType(Me.picReturns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ReturnsDistribution.SuspendLayout()
        CType(Me.picDistribution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabGauss.SuspendLayout()
        CType(Me.picGauss, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPE.SuspendLayout()
        CType(Me.picPE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPB.SuspendLayout()
        CType(Me.picPB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPS.SuspendLayout()
        CType(Me.picPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabPCF.SuspendLayout()
        CType(Me.picCF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Assets.SuspendLayout()
        CType(Me.picAssets, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Liabilities.SuspendLayout()
        CType(Me.picLiabilities, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cashFromOperations.SuspendLayout()
        CType(Me.picOperations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cashFromInvesting.SuspendLayout()
        CType(Me.picInvesting, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cashFromFinancing.SuspendLayout()
        CType(Me.picFinancing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Revenue.SuspendLayout()
        CType(Me.picRevenue, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panOperation.SuspendLayout()
        Me.PanComponents.SuspendLayout()
        Me.panIndex.SuspendLayout()
        Me.panStocks.SuspendLayout()
        Me.panPortfolio.SuspendLayout()
        Me.panFree.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkTicker
        '
        Me.chkTicker.AutoSize = True
        Me.chkTicker.Location = New System.Drawing.Point(12, 3)
        Me.chkTicker.Name = "chkTicker"
        Me.chkTicker.Size = New System.Drawing.Size(55, 17)
        Me.chkTicker.TabIndex = 0
        Me.chkTicker.Text = "Ticker"
        Me.chkTicker.UseVisualStyleBackColor = True
        '
        'labName
        '
        Me.labName.AutoSize = True
        Me.labName.Location = New System.Drawing.Point(84, 4)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(50, 13)
        Me.labName.TabIndex = 1
        Me.labName.Text = "labName"
        '
        'labSector1
        '
        Me.labSector1.AutoSize = True
        Me.labSector1.Location = New System.Drawing.Point(323, 4)
        Me.labSector1.Name = "labSector1"
        Me.labSector1.Size = New System.Drawing.Size(44, 13)
        Me.labSector1.TabIndex = 2
        Me.labSector1.Text = "Sector1"
        '
        'labSector2
        '
        Me.labSector2.AutoSize = True
        Me.labSector2.Location = New System.Drawing.Point(489, 4)
        Me.labSector2.Name = "labSector2"
        Me.labSector2.Size = New System.Drawing.Size(44, 13)
        Me.labSector2.TabIndex = 3
        Me.labSector2.Text = "Sector1"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(-1, 25)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1200, 1)
        Me.Label32.TabIndex = 82
        '
        'cmdAbrir
        '
        Me.cmdAbrir.BackgroundImage = CType(resources.GetObject("cmdAbrir.BackgroundImage"), System.Drawing.Image)
        Me.cmdAbrir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAbrir.Location = New System.Drawing.Point(858, 2)
        Me.cmdAbrir.Name = "cmdAbrir"
        Me.cmdAbrir.Size = New System.Drawing.Size(75, 17)
        Me.cmdAbrir.TabIndex = 83
        Me.cmdAbrir.UseVisualStyleBackColor = True
        '
        'tabGraphics
        '
        Me.tabGraphics.AllowDrop = True
        Me.tabGraphics.Controls.Add(Me.historicPrices)
        Me.tabGraphics.Controls.Add(Me.ReturnsDistribution)
        Me.tabGraphics.Controls.Add(Me.tabGauss)
        Me.tabGraphics.Controls.Add(Me.tabPE)
        Me.tabGraphics.Controls.Add(Me.tabPB)
        Me.tabGraphics.Controls.Add(Me.tabPS)
        Me.tabGraphics.Controls.Add(Me.tabPCF)
        Me.tabGraphics.Controls.Add(Me.Assets)
        Me.tabGraphics.Controls.Add(Me.Liabilities)
        Me.tabGraphics.Controls.Add(Me.cashFromOperations)
        Me.tabGraphics.Controls.Add(Me.cashFromInvesting)
        Me.tabGraphics.Controls.Add(Me.cashFromFinancing)
        Me.tabGraphics.Controls.Add(Me.Revenue)
        Me.tabGraphics.Location = New System.Drawing.Point(5, 29)
        Me.tabGraphics.Name = "tabGraphics"
        Me.tabGraphics.SelectedIndex = 0
        Me.tabGraphics.Size = New System.Drawing.Size(925, 187)
        Me.tabGraphics.TabIndex = 84
        '
        'historicPrices
        '
        Me.historicPrices.BackColor = System.Drawing.Color.White
        Me.historicPrices.Controls.Add(Me.picReturns)
        Me.historicPrices.Location = New System.Drawing.Point(4, 22)
        Me.historicPrices.Name = "historicPrices"
        Me.historicPrices.Size = New System.Drawing.Size(917, 161)
        Me.historicPrices.TabIndex = 10
        Me.historicPrices.Text = "Returns"
        Me.historicPrices.UseVisualStyleBackColor = True
        '
        'picReturns
        '
        Me.picReturns.Location = New System.Drawing.Point(6, 1)
        Me.picReturns.Name = "picReturns"
        Me.picReturns.Size = New System.Drawing.Size(894, 149)
        Me.picReturns.TabIndex = 1
        Me.picReturns.TabStop = False
        '
        'ReturnsDistribution
        '
        Me.ReturnsDistribution.Controls.Add(Me.picDistribution)
        Me.ReturnsDistribution.Location = New System.Drawing.Point(4, 22)
        Me.ReturnsDistribution.Name = "ReturnsDistribution"
        Me.ReturnsDistribution.Size = New System.Drawing.Size(917, 161)
        Me.ReturnsDistribution.TabIndex = 11
        Me.ReturnsDistribution.Text = "ReturnsHist"
        Me.ReturnsDistribution.UseVisualStyleBackColor = True
        '
        'picDistribution
        '
        Me.picDistribution.Location = New System.Drawing.Point(3, 9)
        Me.picDistribution.Name = "picDistribution"
        Me.picDistribution.Size = New System.Drawing.Size(918, 149)
        Me.picDistribution.TabIndex = 1
        Me.picDistribution.TabStop = False
        '
        'tabGauss
        '
        Me.tabGauss.Controls.Add(Me.picGauss)
        Me.tabGauss.Location = New System.Drawing.Point(4, 22)
        Me.tabGauss.Name = "tabGauss"
        Me.tabGauss.Size = New System.Drawing.Size(917, 161)
        Me.tabGauss.TabIndex = 12
        Me.tabGauss.Text = "tabGauss"
        Me.tabGauss.UseVisualStyleBackColor = True
        '
        'picGauss
        '
        Me.picGauss.Location = New System.Drawing.Point(-1, 6)
        Me.picGauss.Name = "picGauss"
        Me.picGauss.Size = New System.Drawing.Size(918, 149)
        Me.picGauss.TabIndex = 2
        Me.picGauss.TabStop = False
        '
        'tabPE
        '
        Me.tabPE.BackColor = System.Drawing.Color.White
        Me.tabPE.Controls.Add(Me.picPE)
        Me.tabPE.Location = New System.Drawing.Point(4, 22)
        Me.tabPE.Name = "tabPE"
        Me.tabPE.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPE.Size = New System.Drawing.Size(917, 161)
        Me.tabPE.TabIndex = 0
        Me.tabPE.Text = "P/E"
        Me.tabPE.UseVisualStyleBackColor = True
        '
        'picPE
        '
        Me.picPE.Location = New System.Drawing.Point(6, 6)
        Me.picPE.Name = "picPE"
        Me.picPE.Size = New System.Drawing.Size(771, 149)
        Me.picPE.TabIndex = 0
        Me.picPE.TabStop = False
        '
        'tabPB
        '
        Me.tabPB.BackColor = System.Drawing.Color.White
        Me.tabPB.Controls.Add(Me.picPB)
        Me.tabPB.Location = New System.Drawing.Point(4, 22)
        Me.tabPB.Name = "tabPB"
        Me.tabPB.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPB.Size = New System.Drawing.Size(917, 161)
        Me.tabPB.TabIndex = 1
        Me.tabPB.Text = "P/B"
        Me.tabPB.UseVisualStyleBackColor = True
        '
        'picPB
        '
        Me.picPB.Location = New System.Drawing.Point(6, 6)
        Me.picPB.Name = "picPB"
        Me.picPB.Size = New System.Drawing.Size(771, 149)
        Me.picPB.TabIndex = 1
        Me.picPB.TabStop = False
        '
        'tabPS
        '
        Me.tabPS.BackColor = System.Drawing.Color.White
        Me.tabPS.Controls.Add(Me.picPS)
        Me.tabPS.Location = New System.Drawing.Point(4, 22)
        Me.tabPS.Name = "tabPS"
        Me.tabPS.Size = New System.Drawing.Size(917, 161)
        Me.tabPS.TabIndex = 2
        Me.tabPS.Text = "P/S"
        Me.tabPS.UseVisualStyleBackColor = True
        '
        'picPS
        '
        Me.picPS.Location = New System.Drawing.Point(6, 6)
        Me.picPS.Name = "picPS"
        Me.picPS.Size = New System.Drawing.Size(771, 149)
        Me.picPS.TabIndex = 2
        Me.picPS.TabStop = False
        '
        'tabPCF
        '
        Me.tabPCF.BackColor = System.Drawing.Color.White
        Me.tabPCF.Controls.Add(Me.picCF)
        Me.tabPCF.Location = New System.Drawing.Point(4, 22)
        Me.tabPCF.Name = "tabPCF"
        Me.tabPCF.Size = New System.Drawing.Size(917, 161)
        Me.tabPCF.TabIndex = 3
        Me.tabPCF.Text = "P/CF"
        Me.tabPCF.UseVisualStyleBackColor = True
        '
        'picCF
        '
        Me.picCF.Location = New System.Drawing.Point(6, 6)
        Me.picCF.Name = "picCF"
        Me.picCF.Size = New System.Drawing.Size(771, 149)
        Me.picCF.TabIndex = 2
        Me.picCF.TabStop = False
        '
        'Assets
        '
        Me.Assets.BackColor = System.Drawing.Color.White
        Me.Assets.Controls.Add(Me.picAssets)
        Me.Assets.Location = New System.Drawing.Point(4, 22)
        Me.Assets.Name = "Assets"
        Me.Assets.Size = New System.Drawing.Size(917, 161)
        Me.Assets.TabIndex = 4
        Me.Assets.Text = "Assets"
        Me.Assets.UseVisualStyleBackColor = True
        '
        'picAssets
        '
        Me.picAssets.Location = New System.Drawing.Point(6, 6)
        Me.picAssets.Name = "picAssets"
        Me.picAssets.Size = New System.Drawing.Size(771, 149)
        Me.picAssets.TabIndex = 2
        Me.picAssets.TabStop = False
        '
        'Liabilities
        '
        Me.Liabilities.BackColor = System.Drawing.Color.White
        Me.Liabilities.Controls.Add(Me.picLiabilities)
        Me.Liabilities.Location = New System.Drawing.Point(4, 22)
        Me.Liabilities.Name = "Liabilities"
        Me.Liabilities.Size = New System.Drawing.Size(917, 161)
        Me.Liabilities.TabIndex = 5
        Me.Liabilities.Text = "Liabilities"
        Me.Liabilities.UseVisualStyleBackColor = True
        '
        'picLiabilities
        '
        Me.picLiabilities.Location = New System.Drawing.Point(6, 6)
        Me.picLiabilities.Name = "picLiabilities"
        Me.picLiabilities.Size = New System.Drawing.Size(771, 149)
        Me.picLiabilities.TabIndex = 2
        Me.picLiabilities.TabStop = False
        '
        'cashFromOperations
        '
        Me.cashFromOperations.BackColor = System.Drawing.Color.White
        Me.cashFromOperations.Controls.Add(Me.picOperations)
        Me.cashFromOperations.Location = New System.Drawing.Point(4, 22)
        Me.cashFromOperations.Name = "cashFromOperations"
        Me.cashFromOperations.Size = New System.Drawing.Size(917, 161)
        Me.cashFromOperations.TabIndex = 6
        Me.cashFromOperations.Text = "CashFromOperations"
        Me.cashFromOperations.UseVisualStyleBackColor = True
        '
        'picOperations
        '
        Me.picOperations.Location = New System.Drawing.Point(6, 6)
        Me.picOperations.Name = "picOperations"
        Me.picOperations.Size = New System.Drawing.Size(771, 149)
        Me.picOperations.TabIndex = 1
        Me.picOperations.TabStop = False
        '
        'cashFromInvesting
        '
        Me.cashFromInvesting.BackColor = System.Drawing.Color.White
        Me.cashFromInvesting.Controls.Add(Me.picInvesting)
        Me.cashFromInvesting.Location = New System.Drawing.Point(4, 22)
        Me.cashFromInvesting.Name = "cashFromInvesting"
        Me.cashFromInvesting.Size = New System.Drawing.Size(917, 161)
        Me.cashFromInvesting.TabIndex = 7
        Me.cashFromInvesting.Text = "CashFromInvesting"
        Me.cashFromInvesting.UseVisualStyleBackColor = True
        '
        'picInvesting
        '
        Me.picInvesting.Location = New System.Drawing.Point(6, 6)
        Me.picInvesting.Name = "picInvesting"
        Me.picInvesting.Size = New System.Drawing.Size(771, 149)
        Me.picInvesting.TabIndex = 1
        Me.picInvesting.TabStop = False
        '
        'cashFromFinancing
        '
        Me.cashFromFinancing.BackColor = System.Drawing.Color.White
        Me.cashFromFinancing.Controls.Add(Me.picFinancing)
        Me.cashFromFinancing.Location = New System.Drawing.Point(4, 22)
        Me.cashFromFinancing.Name = "cashFromFinancing"
        Me.cashFromFinancing.Size = New System.Drawing.Size(917, 161)
        Me.cashFromFinancing.TabIndex = 8
        Me.cashFromFinancing.Text = "CashFromFinancing"
        Me.cashFromFinancing.UseVisualStyleBackColor = True
        '
        'picFinancing
        '
        Me.picFinancing.Location = New System.Drawing.Point(6, 6)
        Me.picFinancing.Name = "picFinancing"
        Me.picFinancing.Size = New System.Drawing.Size(771, 149)
        Me.picFinancing.TabIndex = 1
        Me.picFinancing.TabStop = False
        '
        'Revenue
        '
        Me.Revenue.BackColor = System.Drawing.Color.White
        Me.Revenue.Controls.Add(Me.picRevenue)
        Me.Revenue.Location = New System.Drawing.Point(4, 22)
        Me.Revenue.Name = "Revenue"
        Me.Revenue.Size = New System.Drawing.Size(917, 161)
        Me.Revenue.TabIndex = 9
        Me.Revenue.Tag = "Revenue"
        Me.Revenue.Text = "Revenue"
        Me.Revenue.UseVisualStyleBackColor = True
        '
        'picRevenue
        '
        Me.picRevenue.Location = New System.Drawing.Point(6, 6)
        Me.picRevenue.Name = "picRevenue"
        Me.picRevenue.Size = New System.Drawing.Size(771, 149)
        Me.picRevenue.TabIndex = 1
        Me.picRevenue.TabStop = False
        '
        'cmdOcultar
        '
        Me.cmdOcultar.BackgroundImage = CType(resources.GetObject("cmdOcultar.BackgroundImage"), System.Drawing.Image)
        Me.cmdOcultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOcultar.Location = New System.Drawing.Point(858, 222)
        Me.cmdOcultar.Name = "cmdOcultar"
        Me.cmdOcultar.Size = New System.Drawing.Size(75, 17)
        Me.cmdOcultar.TabIndex = 85
        Me.cmdOcultar.UseVisualStyleBackColor = True
        '
        'panOperation
        '
        Me.panOperation.Controls.Add(Me.Label1)
        Me.panOperation.Controls.Add(Me.panTickerSelection)
        Me.panOperation.Controls.Add(Me.txtFechaOper)
        Me.panOperation.Controls.Add(Me.cmdGuardar)
        Me.panOperation.Controls.Add(Me.txtTotalOper)
        Me.panOperation.Controls.Add(Me.txtComisionOper)
        Me.panOperation.Controls.Add(Me.Label5)
        Me.panOperation.Controls.Add(Me.Label4)
        Me.panOperation.Controls.Add(Me.Label3)
        Me.panOperation.Controls.Add(Me.Label2)
        Me.panOperation.Controls.Add(Me.txtPrecioOper)
        Me.panOperation.Controls.Add(Me.txtCantidadOper)
        Me.panOperation.Controls.Add(Me.cmbOperacion)
        Me.panOperation.Location = New System.Drawing.Point(0, 268)
        Me.panOperation.Name = "panOperation"
        Me.panOperation.Size = New System.Drawing.Size(680, 22)
        Me.panOperation.TabIndex = 86
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(152, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "Ticker"
        '
        'panTickerSelection
        '
        Me.panTickerSelection.Location = New System.Drawing.Point(193, 1)
        Me.panTickerSelection.Name = "panTickerSelection"
        Me.panTickerSelection.Size = New System.Drawing.Size(79, 22)
        Me.panTickerSelection.TabIndex = 91
        '
        'txtFechaOper
        '
        Me.txtFechaOper.Location = New System.Drawing.Point(5, 1)
        Me.txtFechaOper.Name = "txtFechaOper"
        Me.txtFechaOper.Size = New System.Drawing.Size(70, 20)
        Me.txtFechaOper.TabIndex = 89
        '
        'cmdGuardar
        '
        Me.cmdGuardar.BackgroundImage = CType(resources.GetObject("cmdGuardar.BackgroundImage"), System.Drawing.Image)
        Me.cmdGuardar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdGuardar.Location = New System.Drawing.Point(605, 3)
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(63, 18)
        Me.cmdGuardar.TabIndex = 96
        Me.cmdGuardar.UseVisualStyleBackColor = True
        '
        'txtTotalOper
        '
        Me.txtTotalOper.Location = New System.Drawing.Point(556, 1)
        Me.txtTotalOper.Name = "txtTotalOper"
        Me.txtTotalOper.Size = New System.Drawing.Size(38, 20)
        Me.txtTotalOper.TabIndex = 95
        '
        'txtComisionOper
        '
        Me.txtComisionOper.Location = New System.Drawing.Point(479, 1)
        Me.txtComisionOper.Name = "txtComisionOper"
        Me.txtComisionOper.Size = New System.Drawing.Size(31, 20)
        Me.txtComisionOper.TabIndex = 94
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(519, 5)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(31, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Total"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(429, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Comisión"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(349, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Precio"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(273, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Cant"
        '
        'txtPrecioOper
        '
        Me.txtPrecioOper.Location = New System.Drawing.Point(388, 1)
        Me.txtPrecioOper.Name = "txtPrecioOper"
        Me.txtPrecioOper.Size = New System.Drawing.Size(33, 20)
        Me.txtPrecioOper.TabIndex = 93
        '
        'txtCantidadOper
        '
        Me.txtCantidadOper.Location = New System.Drawing.Point(305, 1)
        Me.txtCantidadOper.Name = "txtCantidadOper"
        Me.txtCantidadOper.Size = New System.Drawing.Size(36, 20)
        Me.txtCantidadOper.TabIndex = 92
        '
        'cmbOperacion
        '
        Me.cmbOperacion.FormattingEnabled = True
        Me.cmbOperacion.ItemHeight = 13
        Me.cmbOperacion.Items.AddRange(New Object() {"compra", "venta"})
        Me.cmbOperacion.Location = New System.Drawing.Point(81, 1)
        Me.cmbOperacion.Name = "cmbOperacion"
        Me.cmbOperacion.Size = New System.Drawing.Size(65, 21)
        Me.cmbOperacion.TabIndex = 90
        '
        'PanComponents
        '
        Me.PanComponents.Controls.Add(Me.cmdMostrarComp)
        Me.PanComponents.Controls.Add(Me.labRenta)
        Me.PanComponents.Controls.Add(Me.Label12)
        Me.PanComponents.Controls.Add(Me.labChange)
        Me.PanComponents.Controls.Add(Me.Label13)
        Me.PanComponents.Controls.Add(Me.labPrecioActual)
        Me.PanComponents.Controls.Add(Me.Label11)
        Me.PanComponents.Controls.Add(Me.labPorcentajeComponents)
        Me.PanComponents.Controls.Add(Me.labPrecioComponents)
        Me.PanComponents.Controls.Add(Me.labCantComponents)
        Me.PanComponents.Controls.Add(Me.Label9)
        Me.PanComponents.Controls.Add(Me.Label8)
        Me.PanComponents.Controls.Add(Me.Label7)
        Me.PanComponents.Controls.Add(Me.labTickerComponents)
        Me.PanComponents.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanComponents.Location = New System.Drawing.Point(0, 301)
        Me.PanComponents.Name = "PanComponents"
        Me.PanComponents.Size = New System.Drawing.Size(930, 22)
        Me.PanComponents.TabIndex = 89
        '
        'cmdMostrarComp
        '
        Me.cmdMostrarComp.BackgroundImage = CType(resources.GetObject("cmdMostrarComp.BackgroundImage"), System.Drawing.Image)
        Me.cmdMostrarComp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMostrarComp.Location = New System.Drawing.Point(851, 3)
        Me.cmdMostrarComp.Name = "cmdMostrarComp"
        Me.cmdMostrarComp.Size = New System.Drawing.Size(75, 17)
        Me.cmdMostrarComp.TabIndex = 101
        Me.cmdMostrarComp.UseVisualStyleBackColor = True
        '
        'labRenta
        '
        Me.labRenta.AutoSize = True
        Me.labRenta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labRenta.Location = New System.Drawing.Point(660, 5)
        Me.labRenta.Name = "labRenta"
        Me.labRenta.Size = New System.Drawing.Size(25, 13)
        Me.labRenta.TabIndex = 100
        Me.labRenta.Text = "dd/m"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(611, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(41, 13)
        Me.Label12.TabIndex = 99
        Me.Label12.Text = "porcent"
        '
        'labChange
        '
        Me.labChange.AutoSize = True
        Me.labChange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labChange.Location = New System.Drawing.Point(567, 5)
        Me.labChange.Name = "labChange"
        Me.labChange.Size = New System.Drawing.Size(25, 13)
        Me.labChange.TabIndex = 98
        Me.labChange.Text = "dd/m"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(513, 5)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 13)
        Me.Label13.TabIndex = 97
        Me.Label13.Text = "Quantity"
        '
        'labPrecioActual
        '
        Me.labPrecioActual.AutoSize = True
        Me.labPrecioActual.Location = New System.Drawing.Point(473, 5)
        Me.labPrecioActual.Name = "labPrecioActual"
        Me.labPrecioActual.Size = New System.Drawing.Size(22, 13)
        Me.labPrecioActual.TabIndex = 96
        Me.labPrecioActual.Text = "dd/m"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(385, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 13)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "PurchasePrice"
        '
        'labPorcentajeComponents
        '
        Me.labPorcentajeComponents.AutoSize = True
        Me.labPorcentajeComponents.Location = New System.Drawing.Point(346, 5)
        Me.labPorcentajeComponents.Name = "labPorcentajeComponents"
        Me.labPorcentajeComponents.Size = New System.Drawing.Size(22, 13)
        Me.labPorcentajeComponents.TabIndex = 94
        Me.labPorcentajeComponents.Text = "dd/m"
        '
        'labPrecioComponents
        '
        Me.labPrecioComponents.AutoSize = True
        Me.labPrecioComponents.Location = New System.Drawing.Point(214, 5)
        Me.labPrecioComponents.Name = "labPrecioComponents"
        Me.labPrecioComponents.Size = New System.Drawing.Size(22, 13)
        Me.labPrecioComponents.TabIndex = 93
        Me.labPrecioComponents.Text = "dd/m"
        '
        'labCantComponents
        '
        Me.labCantComponents.AutoSize = True
        Me.labCantComponents.Location = New System.Drawing.Point(126, 5)
        Me.labCantComponents.Name = "labCantComponents"
        Me.labCantComponents.Size = New System.Drawing.Size(22, 13)
        Me.labCantComponents.TabIndex = 92
        Me.labCantComponents.Text = "dd/m"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(249, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(94, 13)
        Me.Label9.TabIndex = 91
        Me.Label9.Text = "No Change (xx%)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(163, 6)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 13)
        Me.Label8.TabIndex = 90
        Me.Label8.Text = "Precio"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(64, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(57, 13)
        Me.Label7.TabIndex = 89
        Me.Label7.Text = "Date"
        '
        'labTickerComponents
        '
        Me.labTickerComponents.AutoSize = True
        Me.labTickerComponents.Location = New System.Drawing.Point(9, 6)
        Me.labTickerComponents.Name = "labTickerComponents"
        Me.labTickerComponents.Size = New System.Drawing.Size(37, 13)
        Me.labTickerComponents.TabIndex = 4
        Me.labTickerComponents.Text = "Ticker"
        '
        'panIndex
        '
        Me.panIndex.Controls.Add(Me.labNombreIndex)
        Me.panIndex.Controls.Add(Me.labTickerIndex)
        Me.panIndex.Controls.Add(Me.cmdShowIndex)
        Me.panIndex.Location = New System.Drawing.Point(0, 331)
        Me.panIndex.Name = "panIndex"
        Me.panIndex.Size = New System.Drawing.Size(922, 22)
        Me.panIndex.TabIndex = 90
        '
        'labNombreIndex
        '
        Me.labNombreIndex.AutoSize = True
        Me.labNombreIndex.Location = New System.Drawing.Point(72, 6)
        Me.labNombreIndex.Name = "labNombreIndex"
        Me.labNombreIndex.Size = New System.Drawing.Size(50, 13)
        Me.labNombreIndex.TabIndex = 86
        Me.labNombreIndex.Text = "labName"
        '
        'labTickerIndex
        '
        Me.labTickerIndex.AutoSize = True
        Me.labTickerIndex.Location = New System.Drawing.Point(9, 6)
        Me.labTickerIndex.Name = "labTickerIndex"
        Me.labTickerIndex.Size = New System.Drawing.Size(50, 13)
        Me.labTickerIndex.TabIndex = 85
        Me.labTickerIndex.Text = "labName"
        '
        'cmdShowIndex
        '
        Me.cmdShowIndex.BackgroundImage = CType(resources.GetObject("cmdShowIndex.BackgroundImage"), System.Drawing.Image)
        Me.cmdShowIndex.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdShowIndex.Location = New System.Drawing.Point(844, 4)
        Me.cmdShowIndex.Name = "cmdShowIndex"
        Me.cmdShowIndex.Size = New System.Drawing.Size(75, 17)
        Me.cmdShowIndex.TabIndex = 84
        Me.cmdShowIndex.UseVisualStyleBackColor = True
        '
        'panStocks
        '
        Me.panStocks.Controls.Add(Me.labName)
        Me.panStocks.Controls.Add(Me.chkTicker)
        Me.panStocks.Controls.Add(Me.labSector1)
        Me.panStocks.Controls.Add(Me.labSector2)
        Me.panStocks.Controls.Add(Me.cmdAbrir)
        Me.panStocks.Location = New System.Drawing.Point(0, 359)
        Me.panStocks.Name = "panStocks"
        Me.panStocks.Size = New System.Drawing.Size(934, 22)
        Me.panStocks.TabIndex = 91
        '
        'panPortfolio
        '
        Me.panPortfolio.Controls.Add(Me.Label6)
        Me.panPortfolio.Controls.Add(Me.labLabelLastRefresh)
        Me.panPortfolio.Controls.Add(Me.labPortfolioName)
        Me.panPortfolio.Controls.Add(Me.labLastRefresh)
        Me.panPortfolio.Controls.Add(Me.labResult)
        Me.panPortfolio.Controls.Add(Me.cmdShowPortfolio)
        Me.panPortfolio.Location = New System.Drawing.Point(0, 387)
        Me.panPortfolio.Name = "panPortfolio"
        Me.panPortfolio.Size = New System.Drawing.Size(933, 22)
        Me.panPortfolio.TabIndex = 92
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(443, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(47, 13)
        Me.Label6.TabIndex = 85
        Me.Label6.Text = "Portfolio"
        '
        'labLabelLastRefresh
        '
        Me.labLabelLastRefresh.AutoSize = True
        Me.labLabelLastRefresh.Location = New System.Drawing.Point(236, 4)
        Me.labLabelLastRefresh.Name = "labLabelLastRefresh"
        Me.labLabelLastRefresh.Size = New System.Drawing.Size(68, 13)
        Me.labLabelLastRefresh.TabIndex = 84
        Me.labLabelLastRefresh.Text = "LastRefresh"
        '
        'labPortfolioName
        '
        Me.labPortfolioName.AutoSize = True
        Me.labPortfolioName.Location = New System.Drawing.Point(8, 4)
        Me.labPortfolioName.Name = "labPortfolioName"
        Me.labPortfolioName.Size = New System.Drawing.Size(50, 13)
        Me.labPortfolioName.TabIndex = 1
        Me.labPortfolioName.Text = "labName"
        '
        'labLastRefresh
        '
        Me.labLastRefresh.AutoSize = True
        Me.labLastRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labLastRefresh.Location = New System.Drawing.Point(307, 4)
        Me.labLastRefresh.Name = "labLastRefresh"
        Me.labLastRefresh.Size = New System.Drawing.Size(19, 13)
        Me.labLastRefresh.TabIndex = 2
        Me.labLastRefresh.Text = "--"
        '
        'labResult
        '
        Me.labResult.AutoSize = True
        Me.labResult.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labResult.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labResult.Location = New System.Drawing.Point(491, 4)
        Me.labResult.Name = "labResult"
        Me.labResult.Size = New System.Drawing.Size(11, 13)
        Me.labResult.TabIndex = 3
        Me.labResult.Text = "/"
        '
        'cmdShowPortfolio
        '
        Me.cmdShowPortfolio.BackgroundImage = CType(resources.GetObject("cmdShowPortfolio.BackgroundImage"), System.Drawing.Image)
        Me.cmdShowPortfolio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdShowPortfolio.Location = New System.Drawing.Point(858, 2)
        Me.cmdShowPortfolio.Name = "cmdShowPortfolio"
        Me.cmdShowPortfolio.Size = New System.Drawing.Size(75, 17)
        Me.cmdShowPortfolio.TabIndex = 83
        Me.cmdShowPortfolio.UseVisualStyleBackColor = True
        '
        'panFree
        '
        Me.panFree.Controls.Add(Me.labData3)
        Me.panFree.Controls.Add(Me.labData2)
        Me.panFree.Controls.Add(Me.labData1)
        Me.panFree.Controls.Add(Me.labData0)
        Me.panFree.Controls.Add(Me.cmdMostrarFree)
        Me.panFree.Location = New System.Drawing.Point(0, 415)
        Me.panFree.Name = "panFree"
        Me.panFree.Size = New System.Drawing.Size(933, 22)
        Me.panFree.TabIndex = 93
        '
        'labData3
        '
        Me.labData3.AutoSize = True
        Me.labData3.Location = New System.Drawing.Point(497, 5)
        Me.labData3.Name = "labData3"
        Me.labData3.Size = New System.Drawing.Size(34, 13)
        Me.labData3.TabIndex = 88
        Me.labData3.Text = "data3"
        '
        'labData2
        '
        Me.labData2.AutoSize = True
        Me.labData2.Location = New System.Drawing.Point(266, 6)
        Me.labData2.Name = "labData2"
        Me.labData2.Size = New System.Drawing.Size(34, 13)
        Me.labData2.TabIndex = 87
        Me.labData2.Text = "data2"
        '
        'labData1
        '
        Me.labData1.AutoSize = True
        Me.labData1.Location = New System.Drawing.Point(72, 6)
        Me.labData1.Name = "labData1"
        Me.labData1.Size = New System.Drawing.Size(34, 13)
        Me.labData1.TabIndex = 86
        Me.labData1.Text = "data1"
        '
        'labData0
        '
        Me.labData0.AutoSize = True
        Me.labData0.Location = New System.Drawing.Point(9, 6)
        Me.labData0.Name = "labData0"
        Me.labData0.Size = New System.Drawing.Size(34, 13)
        Me.labData0.TabIndex = 85
        Me.labData0.Text = "data0"
        '
        'cmdMostrarFree
        '
        Me.cmdMostrarFree.BackgroundImage = CType(resources.GetObject("cmdMostrarFree.BackgroundImage"), System.Drawing.Image)
        Me.cmdMostrarFree.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMostrarFree.Location = New System.Drawing.Point(858, 3)
        Me.cmdMostrarFree.Name = "cmdMostrarFree"
        Me.cmdMostrarFree.Size = New System.Drawing.Size(75, 17)
        Me.cmdMostrarFree.TabIndex = 84
        Me.cmdMostrarFree.UseVisualStyleBackColor = True
        '
        'TickersRowUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.panFree)
        Me.Controls.Add(Me.panPortfolio)
        Me.Controls.Add(Me.panStocks)
        Me.Controls.Add(Me.panIndex)
        Me.Controls.Add(Me.PanComponents)
        Me.Controls.Add(Me.panOperation)
        Me.Controls.Add(Me.cmdOcultar)
        Me.Controls.Add(Me.tabGraphics)
        Me.Controls.Add(Me.Label32)
        Me.Name = "TickersRowUC"
        Me.Size = New System.Drawing.Size(933, 482)
        Me.tabGraphics.ResumeLayout(False)
        Me.historicPrices.ResumeLayout(False)
        CType(Me.picReturns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ReturnsDistribution.ResumeLayout(False)
        CType(Me.picDistribution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabGauss.ResumeLayout(False)
        CType(Me.picGauss, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPE.ResumeLayout(False)
        CType(Me.picPE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPB.ResumeLayout(False)
        CType(Me.picPB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPS.ResumeLayout(False)
        CType(Me.picPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabPCF.ResumeLayout(False)
        CType(Me.picCF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Assets.ResumeLayout(False)
        CType(Me.picAssets, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Liabilities.ResumeLayout(False)
        CType(Me.picLiabilities, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cashFromOperations.ResumeLayout(False)
        CType(Me.picOperations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cashFromInvesting.ResumeLayout(False)
        CType(Me.picInvesting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cashFromFinancing.ResumeLayout(False)
        CType(Me.picFinancing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Revenue.ResumeLayout(False)
        CType(Me.picRevenue, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panOperation.ResumeLayout(False)
        Me.panOperation.PerformLayout()
        Me.PanComponents.ResumeLayout(False)
        Me.PanComponents.PerformLayout()
        Me.panIndex.ResumeLayout(False)
        Me.panIndex.PerformLayout()
        Me.panStocks.ResumeLayout(False)
        Me.panStocks.PerformLayout()
        Me.panPortfolio.ResumeLayout(False)
        Me.panPortfolio.PerformLayout()
        Me.panFree.ResumeLayout(False)
        Me.panFree.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chkTicker As System.Windows.Forms.CheckBox
    Friend WithEvents labName As System.Windows.Forms.Label
    Friend WithEvents labSector1 As System.Windows.Forms.Label
    Friend WithEvents labSector2 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmdAbrir As System.Windows.Forms.Button
    Friend WithEvents tabGraphics As System.Windows.Forms.TabControl
    Friend WithEvents tabPE As System.Windows.Forms.TabPage
    Friend WithEvents tabPB As System.Windows.Forms.TabPage
    Friend WithEvents cmdOcultar As System.Windows.Forms.Button
    Friend WithEvents picPE As System.Windows.Forms.PictureBox
    Friend WithEvents picPB As System.Windows.Forms.PictureBox
    Friend WithEvents tabPS As System.Windows.Forms.TabPage
    Friend WithEvents tabPCF As System.Windows.Forms.TabPage
    Friend WithEvents Assets As System.Windows.Forms.TabPage
    Friend WithEvents picPS As System.Windows.Forms.PictureBox
    Friend WithEvents picCF As System.Windows.Forms.PictureBox
    Friend WithEvents picAssets As System.Windows.Forms.PictureBox
    Friend WithEvents Liabilities As System.Windows.Forms.TabPage
    Friend WithEvents picLiabilities As System.Windows.Forms.PictureBox
    Friend WithEvents cashFromOperations As System.Windows.Forms.TabPage
    Friend WithEvents cashFromInvesting As System.Windows.Forms.TabPage
    Friend WithEvents cashFromFinancing As System.Windows.Forms.TabPage
    Friend WithEvents Revenue As System.Windows.Forms.TabPage
    Friend WithEvents picOperations As System.Windows.Forms.PictureBox
    Friend WithEvents picInvesting As System.Windows.Forms.PictureBox
    Friend WithEvents picFinancing As System.Windows.Forms.PictureBox
    Friend WithEvents picRevenue As System.Windows.Forms.PictureBox
    Friend WithEvents historicPrices As System.Windows.Forms.TabPage
    Friend WithEvents picReturns As System.Windows.Forms.PictureBox
    Friend WithEvents panOperation As System.Windows.Forms.Panel
    Friend WithEvents txtPrecioOper As System.Windows.Forms.TextBox
    Friend WithEvents txtCantidadOper As System.Windows.Forms.TextBox
    Friend WithEvents cmbOperacion As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGuardar As System.Windows.Forms.Button
    Friend WithEvents txtTotalOper As System.Windows.Forms.TextBox
    Friend WithEvents txtComisionOper As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PanComponents As System.Windows.Forms.Panel
    Friend WithEvents labTickerComponents As System.Windows.Forms.Label
    Friend WithEvents panIndex As System.Windows.Forms.Panel
    Friend WithEvents labNombreIndex As System.Windows.Forms.Label
    Friend WithEvents labTickerIndex As System.Windows.Forms.Label
    Friend WithEvents cmdShowIndex As System.Windows.Forms.Button
    Friend WithEvents panStocks As System.Windows.Forms.Panel
    Friend WithEvents panPortfolio As System.Windows.Forms.Panel
    Friend WithEvents labPortfolioName As System.Windows.Forms.Label
    Friend WithEvents labLastRefresh As System.Windows.Forms.Label
    Friend WithEvents labResult As System.Windows.Forms.Label
    Friend WithEvents cmdShowPortfolio As System.Windows.Forms.Button
    Friend WithEvents labLabelLastRefresh As System.Windows.Forms.Label
    Friend WithEvents labPorcentajeComponents As System.Windows.Forms.Label
    Friend WithEvents labPrecioComponents As System.Windows.Forms.Label
    Friend WithEvents labCantComponents As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents labPrecioActual As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents labChange As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFechaOper As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents labRenta As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdMostrarComp As System.Windows.Forms.Button
    Friend WithEvents panFree As System.Windows.Forms.Panel
    Friend WithEvents labData2 As System.Windows.Forms.Label
    Friend WithEvents labData1 As System.Windows.Forms.Label
    Friend WithEvents labData0 As System.Windows.Forms.Label
    Friend WithEvents cmdMostrarFree As System.Windows.Forms.Button
    Friend WithEvents labData3 As System.Windows.Forms.Label
    Friend WithEvents panTickerSelection As System.Windows.Forms.Panel
    Friend WithEvents ReturnsDistribution As System.Windows.Forms.TabPage
    Friend WithEvents picDistribution As System.Windows.Forms.PictureBox
    Friend WithEvents tabGauss As System.Windows.Forms.TabPage
    Friend WithEvents picGauss As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
