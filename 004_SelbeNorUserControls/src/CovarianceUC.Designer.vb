<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CovarianceUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CovarianceUC))
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbPeriodicity = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.picCorr = New System.Windows.Forms.PictureBox
        Me.cmdCalcular = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtFechaComienzo = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtFechaFin = New System.Windows.Forms.TextBox
        Me.labSubasActivo1 = New System.Windows.Forms.Label
        Me.labCorrelacion = New System.Windows.Forms.Label
        Me.labCovarianza = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Label35 = New System.Windows.Forms.Label
        Me.labBajas1Bajas2 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.labBajas1Subas2 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.labBajasActivo1 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.labSubas1Bajas2 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.labSubas1Subas2 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtRezago = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.chkViernes = New System.Windows.Forms.CheckBox
        Me.chkJueves = New System.Windows.Forms.CheckBox
        Me.chkMiercoles = New System.Windows.Forms.CheckBox
        Me.chkMartes = New System.Windows.Forms.CheckBox
        Me.chkLunes = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmbVariable2 = New System.Windows.Forms.ComboBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmbVariable1 = New System.Windows.Forms.ComboBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.cmbVariable2Search = New System.Windows.Forms.ComboBox
        Me.cmbVariable1Search = New System.Windows.Forms.ComboBox
        Me.txtRezagoSearch = New System.Windows.Forms.TextBox
        Me.optCorrelacionNortavik = New System.Windows.Forms.RadioButton
        Me.optCorrelacion = New System.Windows.Forms.RadioButton
        Me.cmbCorrelacionNortavik = New System.Windows.Forms.ComboBox
        Me.cmbMMCorrelacion = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.txtCotaNortavik = New System.Windows.Forms.TextBox
        Me.txtCotaCorrelacion = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtFecha2Search = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.txtFecha1Search = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.cmdBuscar = New System.Windows.Forms.Button
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.cmdCalcularStats = New System.Windows.Forms.Button
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.txtFechaEndStats = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.txtFechaStartStats = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.labStdDev = New System.Windows.Forms.Label
        Me.labSharpeRatio = New System.Windows.Forms.Label
        Me.labKCapm = New System.Windows.Forms.Label
        Me.labDownsideBeta = New System.Windows.Forms.Label
        Me.labBeta = New System.Windows.Forms.Label
        Me.labSemidesviacionMarket = New System.Windows.Forms.Label
        Me.labSemidesviacion0 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.TickerSelectionUC2 = New SelbeNorUserControls.tickerSelectionUC
        Me.TickerSelectionUC1 = New SelbeNorUserControls.tickerSelectionUC
        Me.TickerSelectionUC3 = New SelbeNorUserControls.tickerSelectionUC
        Me.grdTickers = New SelbeNorUserControls.TickersGridUC
        Me.tickerIndex = New SelbeNorUserControls.tickerSelectionUC
        Me.tickerStats = New SelbeNorUserControls.tickerSelectionUC
        CType(Me.picCorr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(209, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(44, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Activo1"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(32, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Periodicidad"
        '
        'cmbPeriodicity
        '
        Me.cmbPeriodicity.FormattingEnabled = True
        Me.cmbPeriodicity.Location = New System.Drawing.Point(103, 57)
        Me.cmbPeriodicity.Name = "cmbPeriodicity"
        Me.cmbPeriodicity.Size = New System.Drawing.Size(66, 21)
        Me.cmbPeriodicity.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 350)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Covarianza"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 373)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(60, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Correlación"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 429)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Subas activo 1"
        '
        'picCorr
        '
        Me.picCorr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCorr.Location = New System.Drawing.Point(636, 3)
        Me.picCorr.Name = "picCorr"
        Me.picCorr.Size = New System.Drawing.Size(300, 300)
        Me.picCorr.TabIndex = 12
        Me.picCorr.TabStop = False
        '
        'cmdCalcular
        '
        Me.cmdCalcular.BackgroundImage = CType(resources.GetObject("cmdCalcular.BackgroundImage"), System.Drawing.Image)
        Me.cmdCalcular.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCalcular.Location = New System.Drawing.Point(364, 242)
        Me.cmdCalcular.Name = "cmdCalcular"
        Me.cmdCalcular.Size = New System.Drawing.Size(75, 22)
        Me.cmdCalcular.TabIndex = 102
        Me.cmdCalcular.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(11, 85)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 13)
        Me.Label8.TabIndex = 103
        Me.Label8.Text = "Fecha comienzo"
        '
        'txtFechaComienzo
        '
        Me.txtFechaComienzo.Location = New System.Drawing.Point(103, 82)
        Me.txtFechaComienzo.Name = "txtFechaComienzo"
        Me.txtFechaComienzo.Size = New System.Drawing.Size(62, 20)
        Me.txtFechaComienzo.TabIndex = 104
        Me.txtFechaComienzo.Text = "20050401"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(41, 109)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(54, 13)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Fecha fin"
        '
        'txtFechaFin
        '
        Me.txtFechaFin.Location = New System.Drawing.Point(103, 106)
        Me.txtFechaFin.Name = "txtFechaFin"
        Me.txtFechaFin.Size = New System.Drawing.Size(62, 20)
        Me.txtFechaFin.TabIndex = 106
        Me.txtFechaFin.Text = "20110810"
        '
        'labSubasActivo1
        '
        Me.labSubasActivo1.AutoSize = True
        Me.labSubasActivo1.Location = New System.Drawing.Point(192, 429)
        Me.labSubasActivo1.Name = "labSubasActivo1"
        Me.labSubasActivo1.Size = New System.Drawing.Size(22, 13)
        Me.labSubasActivo1.TabIndex = 109
        Me.labSubasActivo1.Text = "0/0"
        '
        'labCorrelacion
        '
        Me.labCorrelacion.AutoSize = True
        Me.labCorrelacion.Location = New System.Drawing.Point(192, 373)
        Me.labCorrelacion.Name = "labCorrelacion"
        Me.labCorrelacion.Size = New System.Drawing.Size(22, 13)
        Me.labCorrelacion.TabIndex = 108
        Me.labCorrelacion.Text = "0/0"
        '
        'labCovarianza
        '
        Me.labCovarianza.AutoSize = True
        Me.labCovarianza.Location = New System.Drawing.Point(192, 350)
        Me.labCovarianza.Name = "labCovarianza"
        Me.labCovarianza.Size = New System.Drawing.Size(22, 13)
        Me.labCovarianza.TabIndex = 107
        Me.labCovarianza.Text = "0/0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(177, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(67, 13)
        Me.Label10.TabIndex = 110
        Me.Label10.Text = "Bajas activo1"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(177, 108)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 13)
        Me.Label11.TabIndex = 111
        Me.Label11.Text = "Bajas activo1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(950, 670)
        Me.TabControl1.TabIndex = 112
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.Label35)
        Me.TabPage1.Controls.Add(Me.TickerSelectionUC2)
        Me.TabPage1.Controls.Add(Me.TickerSelectionUC1)
        Me.TabPage1.Controls.Add(Me.labBajas1Bajas2)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.labBajas1Subas2)
        Me.TabPage1.Controls.Add(Me.Label34)
        Me.TabPage1.Controls.Add(Me.labBajasActivo1)
        Me.TabPage1.Controls.Add(Me.Label36)
        Me.TabPage1.Controls.Add(Me.labSubas1Bajas2)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.labSubas1Subas2)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.txtRezago)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.Label27)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.chkViernes)
        Me.TabPage1.Controls.Add(Me.chkJueves)
        Me.TabPage1.Controls.Add(Me.chkMiercoles)
        Me.TabPage1.Controls.Add(Me.chkMartes)
        Me.TabPage1.Controls.Add(Me.chkLunes)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.cmbVariable2)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.cmbVariable1)
        Me.TabPage1.Controls.Add(Me.picCorr)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.labSubasActivo1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.labCorrelacion)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.labCovarianza)
        Me.TabPage1.Controls.Add(Me.txtFechaFin)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtFechaComienzo)
        Me.TabPage1.Controls.Add(Me.cmbPeriodicity)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.cmdCalcular)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(942, 644)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Varios activos"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(82, 406)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(72, 13)
        Me.Label35.TabIndex = 138
        Me.Label35.Text = "Estadisticas"
        '
        'labBajas1Bajas2
        '
        Me.labBajas1Bajas2.AutoSize = True
        Me.labBajas1Bajas2.Location = New System.Drawing.Point(192, 567)
        Me.labBajas1Bajas2.Name = "labBajas1Bajas2"
        Me.labBajas1Bajas2.Size = New System.Drawing.Size(22, 13)
        Me.labBajas1Bajas2.TabIndex = 135
        Me.labBajas1Bajas2.Text = "0/0"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(86, 567)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(75, 13)
        Me.Label31.TabIndex = 134
        Me.Label31.Text = "Sharpe Ratio"
        '
        'labBajas1Subas2
        '
        Me.labBajas1Subas2.AutoSize = True
        Me.labBajas1Subas2.Location = New System.Drawing.Point(192, 542)
        Me.labBajas1Subas2.Name = "labBajas1Subas2"
        Me.labBajas1Subas2.Size = New System.Drawing.Size(22, 13)
        Me.labBajas1Subas2.TabIndex = 133
        Me.labBajas1Subas2.Text = "0/0"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(86, 542)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(79, 13)
        Me.Label34.TabIndex = 132
        Me.Label34.Text = "Coste Equity"
        '
        'labBajasActivo1
        '
        Me.labBajasActivo1.AutoSize = True
        Me.labBajasActivo1.Location = New System.Drawing.Point(192, 514)
        Me.labBajasActivo1.Name = "labBajasActivo1"
        Me.labBajasActivo1.Size = New System.Drawing.Size(22, 13)
        Me.labBajasActivo1.TabIndex = 131
        Me.labBajasActivo1.Text = "0/0"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(19, 514)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(75, 13)
        Me.Label36.TabIndex = 130
        Me.Label36.Text = "Downside beta"
        '
        'labSubas1Bajas2
        '
        Me.labSubas1Bajas2.AutoSize = True
        Me.labSubas1Bajas2.Location = New System.Drawing.Point(192, 482)
        Me.labSubas1Bajas2.Name = "labSubas1Bajas2"
        Me.labSubas1Bajas2.Size = New System.Drawing.Size(22, 13)
        Me.labSubas1Bajas2.TabIndex = 129
        Me.labSubas1Bajas2.Text = "0/0"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(86, 482)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(75, 13)
        Me.Label32.TabIndex = 128
        Me.Label32.Text = "Sharpe Ratio"
        '
        'labSubas1Subas2
        '
        Me.labSubas1Subas2.AutoSize = True
        Me.labSubas1Subas2.Location = New System.Drawing.Point(192, 457)
        Me.labSubas1Subas2.Name = "labSubas1Subas2"
        Me.labSubas1Subas2.Size = New System.Drawing.Size(22, 13)
        Me.labSubas1Subas2.TabIndex = 127
        Me.labSubas1Subas2.Text = "0/0"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(86, 457)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(79, 13)
        Me.Label30.TabIndex = 126
        Me.Label30.Text = "Coste Equity"
        '
        'txtRezago
        '
        Me.txtRezago.Location = New System.Drawing.Point(255, 34)
        Me.txtRezago.Name = "txtRezago"
        Me.txtRezago.Size = New System.Drawing.Size(46, 20)
        Me.txtRezago.TabIndex = 125
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(11, 251)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(102, 13)
        Me.Label28.TabIndex = 124
        Me.Label28.Text = "Subas 1+ bajas 1+2"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(10, 228)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 13)
        Me.Label27.TabIndex = 123
        Me.Label27.Text = "Subas 1 y subas 2+"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(11, 206)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(57, 13)
        Me.Label26.TabIndex = 122
        Me.Label26.Text = "Subas 1+"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(11, 184)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(61, 13)
        Me.Label23.TabIndex = 121
        Me.Label23.Text = "Bajas 1 "
        '
        'chkViernes
        '
        Me.chkViernes.AutoSize = True
        Me.chkViernes.Location = New System.Drawing.Point(269, 146)
        Me.chkViernes.Name = "chkViernes"
        Me.chkViernes.Size = New System.Drawing.Size(61, 17)
        Me.chkViernes.TabIndex = 120
        Me.chkViernes.Text = "Activo 2"
        Me.chkViernes.UseVisualStyleBackColor = True
        '
        'chkJueves
        '
        Me.chkJueves.AutoSize = True
        Me.chkJueves.Location = New System.Drawing.Point(208, 146)
        Me.chkJueves.Name = "chkJueves"
        Me.chkJueves.Size = New System.Drawing.Size(60, 17)
        Me.chkJueves.TabIndex = 119
        Me.chkJueves.Text = "Activo 1"
        Me.chkJueves.UseVisualStyleBackColor = True
        '
        'chkMiercoles
        '
        Me.chkMiercoles.AutoSize = True
        Me.chkMiercoles.Location = New System.Drawing.Point(136, 146)
        Me.chkMiercoles.Name = "chkMiercoles"
        Me.chkMiercoles.Size = New System.Drawing.Size(71, 17)
        Me.chkMiercoles.TabIndex = 118
        Me.chkMiercoles.Text = ""
        Me.chkMiercoles.UseVisualStyleBackColor = True
        '
        'chkMartes
        '
        Me.chkMartes.AutoSize = True
        Me.chkMartes.Location = New System.Drawing.Point(75, 146)
        Me.chkMartes.Name = "chkMartes"
        Me.chkMartes.Size = New System.Drawing.Size(58, 17)
        Me.chkMartes.TabIndex = 117
        Me.chkMartes.Text = ""
        Me.chkMartes.UseVisualStyleBackColor = True
        '
        'chkLunes
        '
        Me.chkLunes.AutoSize = True
        Me.chkLunes.Location = New System.Drawing.Point(14, 146)
        Me.chkLunes.Name = "chkLunes"
        Me.chkLunes.Size = New System.Drawing.Size(55, 17)
        Me.chkLunes.TabIndex = 116
        Me.chkLunes.Text = ""
        Me.chkLunes.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(348, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 13)
        Me.Label16.TabIndex = 114
        Me.Label16.Text = "Variable"
        '
        'cmbVariable2
        '
        Me.cmbVariable2.FormattingEnabled = True
        Me.cmbVariable2.Items.AddRange(New Object() {"&=", ">=", "<=", "&lt", "&gt"})
        Me.cmbVariable2.Location = New System.Drawing.Point(396, 39)
        Me.cmbVariable2.Name = "cmbVariable2"
        Me.cmbVariable2.Size = New System.Drawing.Size(66, 21)
        Me.cmbVariable2.TabIndex = 115
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(348, 15)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 13)
        Me.Label15.TabIndex = 112
        Me.Label15.Text = "Variable"
        '
        'cmbVariable1
        '
        Me.cmbVariable1.FormattingEnabled = True
        Me.cmbVariable1.Items.AddRange(New Object() {"&=", ">=", "<=", "&lt", "&gt"})
        Me.cmbVariable1.Location = New System.Drawing.Point(396, 12)
        Me.cmbVariable1.Name = "cmbVariable1"
        Me.cmbVariable1.Size = New System.Drawing.Size(66, 21)
        Me.cmbVariable1.TabIndex = 113
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TickerSelectionUC3)
        Me.TabPage2.Controls.Add(Me.cmbVariable2Search)
        Me.TabPage2.Controls.Add(Me.cmbVariable1Search)
        Me.TabPage2.Controls.Add(Me.txtRezagoSearch)
        Me.TabPage2.Controls.Add(Me.optCorrelacionNortavik)
        Me.TabPage2.Controls.Add(Me.optCorrelacion)
        Me.TabPage2.Controls.Add(Me.cmbCorrelacionNortavik)
        Me.TabPage2.Controls.Add(Me.cmbMMCorrelacion)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label20)
        Me.TabPage2.Controls.Add(Me.txtCotaNortavik)
        Me.TabPage2.Controls.Add(Me.txtCotaCorrelacion)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.txtFecha2Search)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.txtFecha1Search)
        Me.TabPage2.Controls.Add(Me.Label22)
        Me.TabPage2.Controls.Add(Me.cmdBuscar)
        Me.TabPage2.Controls.Add(Me.grdTickers)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(942, 644)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Búsqueda"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'cmbVariable2Search
        '
        Me.cmbVariable2Search.FormattingEnabled = True
        Me.cmbVariable2Search.Items.AddRange(New Object() {"&=", ">=", "<=", "&lt", "&gt"})
        Me.cmbVariable2Search.Location = New System.Drawing.Point(350, 33)
        Me.cmbVariable2Search.Name = "cmbVariable2Search"
        Me.cmbVariable2Search.Size = New System.Drawing.Size(66, 21)
        Me.cmbVariable2Search.TabIndex = 154
        '
        'cmbVariable1Search
        '
        Me.cmbVariable1Search.FormattingEnabled = True
        Me.cmbVariable1Search.Items.AddRange(New Object() {"&=", ">=", "<=", "&lt", "&gt"})
        Me.cmbVariable1Search.Location = New System.Drawing.Point(350, 6)
        Me.cmbVariable1Search.Name = "cmbVariable1Search"
        Me.cmbVariable1Search.Size = New System.Drawing.Size(66, 21)
        Me.cmbVariable1Search.TabIndex = 153
        '
        'txtRezagoSearch
        '
        Me.txtRezagoSearch.Location = New System.Drawing.Point(227, 6)
        Me.txtRezagoSearch.Name = "txtRezagoSearch"
        Me.txtRezagoSearch.Size = New System.Drawing.Size(46, 20)
        Me.txtRezagoSearch.TabIndex = 152
        '
        'optCorrelacionNortavik
        '
        Me.optCorrelacionNortavik.AutoSize = True
        Me.optCorrelacionNortavik.Location = New System.Drawing.Point(23, 119)
        Me.optCorrelacionNortavik.Name = "optCorrelacionNortavik"
        Me.optCorrelacionNortavik.Size = New System.Drawing.Size(146, 17)
        Me.optCorrelacionNortavik.TabIndex = 149
        Me.optCorrelacionNortavik.TabStop = True
        Me.optCorrelacionNortavik.Text = "Fecha 2 sup - fech 1 ent"
        Me.optCorrelacionNortavik.UseVisualStyleBackColor = True
        '
        'optCorrelacion
        '
        Me.optCorrelacion.AutoSize = True
        Me.optCorrelacion.Location = New System.Drawing.Point(23, 96)
        Me.optCorrelacion.Name = "optCorrelacion"
        Me.optCorrelacion.Size = New System.Drawing.Size(78, 17)
        Me.optCorrelacion.TabIndex = 148
        Me.optCorrelacion.TabStop = True
        Me.optCorrelacion.Text = "Correlación"
        Me.optCorrelacion.UseVisualStyleBackColor = True
        '
        'cmbCorrelacionNortavik
        '
        Me.cmbCorrelacionNortavik.FormattingEnabled = True
        Me.cmbCorrelacionNortavik.Items.AddRange(New Object() {"sup", "Var 1 %"})
        Me.cmbCorrelacionNortavik.Location = New System.Drawing.Point(176, 116)
        Me.cmbCorrelacionNortavik.Name = "cmbCorrelacionNortavik"
        Me.cmbCorrelacionNortavik.Size = New System.Drawing.Size(49, 21)
        Me.cmbCorrelacionNortavik.TabIndex = 147
        '
        'cmbMMCorrelacion
        '
        Me.cmbMMCorrelacion.FormattingEnabled = True
        Me.cmbMMCorrelacion.Items.AddRange(New Object() {"sup", "Var 1 %"})
        Me.cmbMMCorrelacion.Location = New System.Drawing.Point(176, 92)
        Me.cmbMMCorrelacion.Name = "cmbMMCorrelacion"
        Me.cmbMMCorrelacion.Size = New System.Drawing.Size(49, 21)
        Me.cmbMMCorrelacion.TabIndex = 146
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(299, 35)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(45, 13)
        Me.Label18.TabIndex = 143
        Me.Label18.Text = "Variable"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(299, 8)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(45, 13)
        Me.Label20.TabIndex = 141
        Me.Label20.Text = "Variable"
        '
        'txtCotaNortavik
        '
        Me.txtCotaNortavik.Location = New System.Drawing.Point(231, 116)
        Me.txtCotaNortavik.Name = "txtCotaNortavik"
        Me.txtCotaNortavik.Size = New System.Drawing.Size(46, 20)
        Me.txtCotaNortavik.TabIndex = 140
        '
        'txtCotaCorrelacion
        '
        Me.txtCotaCorrelacion.Location = New System.Drawing.Point(231, 92)
        Me.txtCotaCorrelacion.Name = "txtCotaCorrelacion"
        Me.txtCotaCorrelacion.Size = New System.Drawing.Size(46, 20)
        Me.txtCotaCorrelacion.TabIndex = 139
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(198, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(67, 13)
        Me.Label12.TabIndex = 137
        Me.Label12.Text = "Bajas activo1"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(198, 38)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(67, 13)
        Me.Label14.TabIndex = 136
        Me.Label14.Text = "Bajas activo1"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(162, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 13)
        Me.Label17.TabIndex = 114
        Me.Label17.Text = "Activo1"
        '
        'txtFecha2Search
        '
        Me.txtFecha2Search.Location = New System.Drawing.Point(124, 59)
        Me.txtFecha2Search.Name = "txtFecha2Search"
        Me.txtFecha2Search.Size = New System.Drawing.Size(62, 20)
        Me.txtFecha2Search.TabIndex = 132
        Me.txtFecha2Search.Text = "20110810"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(62, 62)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(54, 13)
        Me.Label21.TabIndex = 131
        Me.Label21.Text = "Fecha fin"
        '
        'txtFecha1Search
        '
        Me.txtFecha1Search.Location = New System.Drawing.Point(124, 35)
        Me.txtFecha1Search.Name = "txtFecha1Search"
        Me.txtFecha1Search.Size = New System.Drawing.Size(62, 20)
        Me.txtFecha1Search.TabIndex = 130
        Me.txtFecha1Search.Text = "20050401"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(32, 38)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(86, 13)
        Me.Label22.TabIndex = 129
        Me.Label22.Text = "Fecha comienzo"
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackgroundImage = CType(resources.GetObject("cmdBuscar.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscar.Location = New System.Drawing.Point(341, 114)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(75, 22)
        Me.cmdBuscar.TabIndex = 128
        Me.cmdBuscar.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(942, 644)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Portafolios"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.tickerIndex)
        Me.TabPage4.Controls.Add(Me.cmdCalcularStats)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.Label43)
        Me.TabPage4.Controls.Add(Me.txtFechaEndStats)
        Me.TabPage4.Controls.Add(Me.Label44)
        Me.TabPage4.Controls.Add(Me.txtFechaStartStats)
        Me.TabPage4.Controls.Add(Me.Label45)
        Me.TabPage4.Controls.Add(Me.labStdDev)
        Me.TabPage4.Controls.Add(Me.labSharpeRatio)
        Me.TabPage4.Controls.Add(Me.labKCapm)
        Me.TabPage4.Controls.Add(Me.labDownsideBeta)
        Me.TabPage4.Controls.Add(Me.labBeta)
        Me.TabPage4.Controls.Add(Me.labSemidesviacionMarket)
        Me.TabPage4.Controls.Add(Me.labSemidesviacion0)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.tickerStats)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(942, 644)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "tab"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'cmdCalcularStats
        '
        Me.cmdCalcularStats.BackgroundImage = CType(resources.GetObject("cmdCalcularStats.BackgroundImage"), System.Drawing.Image)
        Me.cmdCalcularStats.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCalcularStats.Location = New System.Drawing.Point(292, 75)
        Me.cmdCalcularStats.Name = "cmdCalcularStats"
        Me.cmdCalcularStats.Size = New System.Drawing.Size(75, 22)
        Me.cmdCalcularStats.TabIndex = 150
        Me.cmdCalcularStats.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(172, 80)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(67, 13)
        Me.Label33.TabIndex = 148
        Me.Label33.Text = "Bajas activo1"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(172, 57)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(67, 13)
        Me.Label43.TabIndex = 147
        Me.Label43.Text = "Bajas activo1"
        '
        'txtFechaEndStats
        '
        Me.txtFechaEndStats.Location = New System.Drawing.Point(98, 78)
        Me.txtFechaEndStats.Name = "txtFechaEndStats"
        Me.txtFechaEndStats.Size = New System.Drawing.Size(62, 20)
        Me.txtFechaEndStats.TabIndex = 146
        Me.txtFechaEndStats.Text = "20110810"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(36, 81)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(54, 13)
        Me.Label44.TabIndex = 145
        Me.Label44.Text = "Fecha fin"
        '
        'txtFechaStartStats
        '
        Me.txtFechaStartStats.Location = New System.Drawing.Point(98, 54)
        Me.txtFechaStartStats.Name = "txtFechaStartStats"
        Me.txtFechaStartStats.Size = New System.Drawing.Size(62, 20)
        Me.txtFechaStartStats.TabIndex = 144
        Me.txtFechaStartStats.Text = "20050401"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 57)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(86, 13)
        Me.Label45.TabIndex = 143
        Me.Label45.Text = "Fecha comienzo"
        '
        'labStdDev
        '
        Me.labStdDev.AutoSize = True
        Me.labStdDev.Location = New System.Drawing.Point(147, 292)
        Me.labStdDev.Name = "labStdDev"
        Me.labStdDev.Size = New System.Drawing.Size(22, 13)
        Me.labStdDev.TabIndex = 142
        Me.labStdDev.Text = "0/0"
        '
        'labSharpeRatio
        '
        Me.labSharpeRatio.AutoSize = True
        Me.labSharpeRatio.Location = New System.Drawing.Point(147, 263)
        Me.labSharpeRatio.Name = "labSharpeRatio"
        Me.labSharpeRatio.Size = New System.Drawing.Size(22, 13)
        Me.labSharpeRatio.TabIndex = 141
        Me.labSharpeRatio.Text = "0/0"
        '
        'labKCapm
        '
        Me.labKCapm.AutoSize = True
        Me.labKCapm.Location = New System.Drawing.Point(147, 233)
        Me.labKCapm.Name = "labKCapm"
        Me.labKCapm.Size = New System.Drawing.Size(22, 13)
        Me.labKCapm.TabIndex = 140
        Me.labKCapm.Text = "0/0"
        '
        'labDownsideBeta
        '
        Me.labDownsideBeta.AutoSize = True
        Me.labDownsideBeta.Location = New System.Drawing.Point(147, 202)
        Me.labDownsideBeta.Name = "labDownsideBeta"
        Me.labDownsideBeta.Size = New System.Drawing.Size(22, 13)
        Me.labDownsideBeta.TabIndex = 139
        Me.labDownsideBeta.Text = "0/0"
        '
        'labBeta
        '
        Me.labBeta.AutoSize = True
        Me.labBeta.Location = New System.Drawing.Point(147, 177)
        Me.labBeta.Name = "labBeta"
        Me.labBeta.Size = New System.Drawing.Size(22, 13)
        Me.labBeta.TabIndex = 138
        Me.labBeta.Text = "0/0"
        '
        'labSemidesviacionMarket
        '
        Me.labSemidesviacionMarket.AutoSize = True
        Me.labSemidesviacionMarket.Location = New System.Drawing.Point(147, 150)
        Me.labSemidesviacionMarket.Name = "labSemidesviacionMarket"
        Me.labSemidesviacionMarket.Size = New System.Drawing.Size(22, 13)
        Me.labSemidesviacionMarket.TabIndex = 137
        Me.labSemidesviacionMarket.Text = "0/0"
        '
        'labSemidesviacion0
        '
        Me.labSemidesviacion0.AutoSize = True
        Me.labSemidesviacion0.Location = New System.Drawing.Point(147, 127)
        Me.labSemidesviacion0.Name = "labSemidesviacion0"
        Me.labSemidesviacion0.Size = New System.Drawing.Size(22, 13)
        Me.labSemidesviacion0.TabIndex = 136
        Me.labSemidesviacion0.Text = "0/0"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 292)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(37, 13)
        Me.Label29.TabIndex = 6
        Me.Label29.Text = "Bajas1"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 263)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(69, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "Bajas activo 1"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(6, 233)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(52, 13)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "Subas 1+ "
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 202)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Subas activo 1 +1"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 177)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Sum"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 150)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Media > media + 1%"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 127)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Media > media + 5%"
        '
        'TickerSelectionUC2
        '
        Me.TickerSelectionUC2.BackColor = System.Drawing.Color.Transparent
        Me.TickerSelectionUC2.Location = New System.Drawing.Point(18, 33)
        Me.TickerSelectionUC2.Name = "TickerSelectionUC2"
        Me.TickerSelectionUC2.Size = New System.Drawing.Size(160, 22)
        Me.TickerSelectionUC2.TabIndex = 137
        Me.TickerSelectionUC2.widthTicker = 60
        '
        'TickerSelectionUC1
        '
        Me.TickerSelectionUC1.BackColor = System.Drawing.Color.Transparent
        Me.TickerSelectionUC1.Location = New System.Drawing.Point(18, 8)
        Me.TickerSelectionUC1.Name = "TickerSelectionUC1"
        Me.TickerSelectionUC1.Size = New System.Drawing.Size(160, 24)
        Me.TickerSelectionUC1.TabIndex = 136
        Me.TickerSelectionUC1.widthTicker = 60
        '
        'TickerSelectionUC3
        '
        Me.TickerSelectionUC3.BackColor = System.Drawing.Color.Transparent
        Me.TickerSelectionUC3.Location = New System.Drawing.Point(25, 2)
        Me.TickerSelectionUC3.Name = "TickerSelectionUC3"
        Me.TickerSelectionUC3.Size = New System.Drawing.Size(100, 29)
        Me.TickerSelectionUC3.TabIndex = 155
        Me.TickerSelectionUC3.widthTicker = 0
        '
        'grdTickers
        '
        Me.grdTickers.Location = New System.Drawing.Point(0, 228)
        Me.grdTickers.Name = "grdTickers"
        Me.grdTickers.Size = New System.Drawing.Size(961, 387)
        Me.grdTickers.TabIndex = 145
        '
        'tickerIndex
        '
        Me.tickerIndex.BackColor = System.Drawing.Color.Transparent
        Me.tickerIndex.Location = New System.Drawing.Point(38, 30)
        Me.tickerIndex.Name = "tickerIndex"
        Me.tickerIndex.Size = New System.Drawing.Size(100, 24)
        Me.tickerIndex.TabIndex = 151
        Me.tickerIndex.widthTicker = 0
        '
        'tickerStats
        '
        Me.tickerStats.BackColor = System.Drawing.Color.Transparent
        Me.tickerStats.Location = New System.Drawing.Point(38, 6)
        Me.tickerStats.Name = "tickerStats"
        Me.tickerStats.Size = New System.Drawing.Size(100, 24)
        Me.tickerStats.TabIndex = 149
        Me.tickerStats.widthTicker = 0
        '
        'CovarianceUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "CovarianceUC"
        Me.Size = New System.Drawing.Size(1192, 655)
        CType(Me.picCorr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbPeriodicity As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents picCorr As System.Windows.Forms.PictureBox
    Friend WithEvents cmdCalcular As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFechaComienzo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtFechaFin As System.Windows.Forms.TextBox
    Friend WithEvents labSubasActivo1 As System.Windows.Forms.Label
    Friend WithEvents labCorrelacion As System.Windows.Forms.Label
    Friend WithEvents labCovarianza As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmbVariable2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmbVariable1 As System.Windows.Forms.ComboBox
    Friend WithEvents txtCotaNortavik As System.Windows.Forms.TextBox
    Friend WithEvents txtCotaCorrelacion As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtFecha2Search As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtFecha1Search As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents cmbCorrelacionNortavik As System.Windows.Forms.ComboBox
    Friend WithEvents cmbMMCorrelacion As System.Windows.Forms.ComboBox
    Friend WithEvents grdTickers As SelbeNorUserControls.TickersGridUC
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents optCorrelacionNortavik As System.Windows.Forms.RadioButton
    Friend WithEvents optCorrelacion As System.Windows.Forms.RadioButton
    Friend WithEvents chkViernes As System.Windows.Forms.CheckBox
    Friend WithEvents chkJueves As System.Windows.Forms.CheckBox
    Friend WithEvents chkMiercoles As System.Windows.Forms.CheckBox
    Friend WithEvents chkMartes As System.Windows.Forms.CheckBox
    Friend WithEvents chkLunes As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents txtRezago As System.Windows.Forms.TextBox
    Friend WithEvents labSubas1Bajas2 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents labSubas1Subas2 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents labBajas1Bajas2 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents labBajas1Subas2 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents labBajasActivo1 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents cmbVariable2Search As System.Windows.Forms.ComboBox
    Friend WithEvents cmbVariable1Search As System.Windows.Forms.ComboBox
    Friend WithEvents txtRezagoSearch As System.Windows.Forms.TextBox
    Friend WithEvents TickerSelectionUC2 As SelbeNorUserControls.tickerSelectionUC
    Friend WithEvents TickerSelectionUC1 As SelbeNorUserControls.tickerSelectionUC
    Friend WithEvents TickerSelectionUC3 As SelbeNorUserControls.tickerSelectionUC
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents cmdCalcularStats As System.Windows.Forms.Button
    Friend WithEvents tickerStats As SelbeNorUserControls.tickerSelectionUC
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtFechaEndStats As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtFechaStartStats As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents labStdDev As System.Windows.Forms.Label
    Friend WithEvents labSharpeRatio As System.Windows.Forms.Label
    Friend WithEvents labKCapm As System.Windows.Forms.Label
    Friend WithEvents labDownsideBeta As System.Windows.Forms.Label
    Friend WithEvents labBeta As System.Windows.Forms.Label
    Friend WithEvents labSemidesviacionMarket As System.Windows.Forms.Label
    Friend WithEvents labSemidesviacion0 As System.Windows.Forms.Label
    Friend WithEvents tickerIndex As SelbeNorUserControls.tickerSelectionUC
    Friend WithEvents Label35 As System.Windows.Forms.Label

End Class
