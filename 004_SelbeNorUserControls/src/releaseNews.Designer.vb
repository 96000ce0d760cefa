<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class releaseNews
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(releaseNews))
        Me.tabMain = New SelbeNorUserControls.selbeNorTab()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.panConstructor = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cmdOptimizar = New System.Windows.Forms.Button()
        Me.cmdAgregar = New System.Windows.Forms.Button()
        Me.cmdDatos = New System.Windows.Forms.Button()
        Me.cmdBuscar = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.panReturns = New System.Windows.Forms.Panel()
        Me.labAccionesVendidas = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.labAccionesCompradas = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.labNroVentas = New System.Windows.Forms.Label()
        Me.panResults = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.labVolatilidadRetornosDiaria = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.labReturnStrategy = New System.Windows.Forms.Label()
        Me.labNroCompras = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.labRetornoUSD = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panGrillaResultados = New System.Windows.Forms.Panel()
        Me.cmdSimular = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.labRetornoUSDWithComision = New System.Windows.Forms.Label()
        Me.txtEndDate = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtStartDate = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.labMaxDineroInvertido = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.labVolatilidadCashflowsDiaria = New System.Windows.Forms.Label()
        Me.labAvgRetornoDiario = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.labAvgRetornoDiarioPesos = New System.Windows.Forms.Label()
        Me.labPeorDiaria = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.labAvgDineroColocado = New System.Windows.Forms.Label()
        Me.labMejorDiaria = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.labPeorSituacion = New System.Windows.Forms.Label()
        Me.labMejorSituacion = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.grdOptimizador = New System.Windows.Forms.DataGridView()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.tabBitacora = New SelbeNorUserControls.selbeNorTab()
        Me.tabOperaciones = New System.Windows.Forms.TabPage()
        Me.grdBitacora = New System.Windows.Forms.DataGridView()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.panDatos = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.tabMain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.panConstructor.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        CType(Me.grdOptimizador, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.tabBitacora.SuspendLayout()
        Me.tabOperaciones.SuspendLayout()
        CType(Me.grdBitacora, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.panDatos.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.TabPage1)
        Me.tabMain.Controls.Add(Me.TabPage2)
        Me.tabMain.Controls.Add(Me.TabPage5)
        Me.tabMain.Controls.Add(Me.TabPage3)
        Me.tabMain.Controls.Add(Me.TabPage4)
        Me.tabMain.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tabMain.Location = New System.Drawing.Point(-263, -200)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(1269, 754)
        Me.tabMain.TabIndex = 67
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.panConstructor)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1261, 728)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Constructor"
        '
        'panConstructor
        '
        Me.panConstructor.BackColor = System.Drawing.Color.White
        Me.panConstructor.Controls.Add(Me.TextBox1)
        Me.panConstructor.Controls.Add(Me.Label19)
        Me.panConstructor.Controls.Add(Me.Label16)
        Me.panConstructor.Controls.Add(Me.Label14)
        Me.panConstructor.Controls.Add(Me.cmdOptimizar)
        Me.panConstructor.Controls.Add(Me.cmdAgregar)
        Me.panConstructor.Controls.Add(Me.cmdDatos)
        Me.panConstructor.Controls.Add(Me.cmdBuscar)
        Me.panConstructor.Location = New System.Drawing.Point(6, 6)
        Me.panConstructor.Name = "panConstructor"
        Me.panConstructor.Size = New System.Drawing.Size(1249, 716)
        Me.panConstructor.TabIndex = 70
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Location = New System.Drawing.Point(260, 208)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(850, 410)
        Me.TextBox1.TabIndex = 76
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(258, 211)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(0, 13)
        Me.Label19.TabIndex = 75
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(258, 181)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(103, 13)
        Me.Label16.TabIndex = 74
        Me.Label16.Text = "No hay estrategia"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(359, 182)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(222, 13)
        Me.Label14.TabIndex = 73
        Me.Label14.Text = "No hay estrategia cargada, elija una acción"
        '
        'cmdOptimizar
        '
        Me.cmdOptimizar.BackgroundImage = CType(resources.GetObject("cmdOptimizar.BackgroundImage"), System.Drawing.Image)
        Me.cmdOptimizar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOptimizar.Location = New System.Drawing.Point(941, 667)
        Me.cmdOptimizar.Name = "cmdOptimizar"
        Me.cmdOptimizar.Size = New System.Drawing.Size(75, 23)
        Me.cmdOptimizar.TabIndex = 71
        Me.cmdOptimizar.UseVisualStyleBackColor = True
        '
        'cmdAgregar
        '
        Me.cmdAgregar.BackgroundImage = CType(resources.GetObject("cmdAgregar.BackgroundImage"), System.Drawing.Image)
        Me.cmdAgregar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAgregar.Location = New System.Drawing.Point(1018, 667)
        Me.cmdAgregar.Name = "cmdAgregar"
        Me.cmdAgregar.Size = New System.Drawing.Size(75, 23)
        Me.cmdAgregar.TabIndex = 70
        Me.cmdAgregar.UseVisualStyleBackColor = True
        '
        'cmdDatos
        '
        Me.cmdDatos.BackgroundImage = CType(resources.GetObject("cmdDatos.BackgroundImage"), System.Drawing.Image)
        Me.cmdDatos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDatos.Location = New System.Drawing.Point(1095, 667)
        Me.cmdDatos.Name = "cmdDatos"
        Me.cmdDatos.Size = New System.Drawing.Size(75, 23)
        Me.cmdDatos.TabIndex = 69
        Me.cmdDatos.UseVisualStyleBackColor = True
        '
        'cmdBuscar
        '
        Me.cmdBuscar.BackgroundImage = CType(resources.GetObject("cmdBuscar.BackgroundImage"), System.Drawing.Image)
        Me.cmdBuscar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBuscar.Location = New System.Drawing.Point(1172, 667)
        Me.cmdBuscar.Name = "cmdBuscar"
        Me.cmdBuscar.Size = New System.Drawing.Size(75, 23)
        Me.cmdBuscar.TabIndex = 68
        Me.cmdBuscar.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1261, 728)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Analisis"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.panReturns)
        Me.Panel1.Controls.Add(Me.labAccionesVendidas)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.labAccionesCompradas)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.labNroVentas)
        Me.Panel1.Controls.Add(Me.panResults)
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.labVolatilidadRetornosDiaria)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.labReturnStrategy)
        Me.Panel1.Controls.Add(Me.labNroCompras)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.labRetornoUSD)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.panGrillaResultados)
        Me.Panel1.Controls.Add(Me.cmdSimular)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.labRetornoUSDWithComision)
        Me.Panel1.Controls.Add(Me.txtEndDate)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.txtStartDate)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.labMaxDineroInvertido)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.labVolatilidadCashflowsDiaria)
        Me.Panel1.Controls.Add(Me.labAvgRetornoDiario)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.labAvgRetornoDiarioPesos)
        Me.Panel1.Controls.Add(Me.labPeorDiaria)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.labAvgDineroColocado)
        Me.Panel1.Controls.Add(Me.labMejorDiaria)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.labPeorSituacion)
        Me.Panel1.Controls.Add(Me.labMejorSituacion)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label15)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1255, 710)
        Me.Panel1.TabIndex = 105
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(695, 423)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(98, 13)
        Me.Label27.TabIndex = 104
        Me.Label27.Text = "Plazo de Colocado"
        '
        'panReturns
        '
        Me.panReturns.Location = New System.Drawing.Point(3, 3)
        Me.panReturns.Name = "panReturns"
        Me.panReturns.Size = New System.Drawing.Size(925, 255)
        Me.panReturns.TabIndex = 17
        '
        'labAccionesVendidas
        '
        Me.labAccionesVendidas.AutoSize = True
        Me.labAccionesVendidas.Location = New System.Drawing.Point(803, 423)
        Me.labAccionesVendidas.Name = "labAccionesVendidas"
        Me.labAccionesVendidas.Size = New System.Drawing.Size(22, 13)
        Me.labAccionesVendidas.TabIndex = 103
        Me.labAccionesVendidas.Text = "......"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 268)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Catidad de operaciones:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(695, 398)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(107, 13)
        Me.Label12.TabIndex = 102
        Me.Label12.Text = "Acciones comprados"
        '
        'labAccionesCompradas
        '
        Me.labAccionesCompradas.AutoSize = True
        Me.labAccionesCompradas.Location = New System.Drawing.Point(803, 398)
        Me.labAccionesCompradas.Name = "labAccionesCompradas"
        Me.labAccionesCompradas.Size = New System.Drawing.Size(22, 13)
        Me.labAccionesCompradas.TabIndex = 101
        Me.labAccionesCompradas.Text = "......"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 321)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Datos generales"
        '
        'labNroVentas
        '
        Me.labNroVentas.AutoSize = True
        Me.labNroVentas.Location = New System.Drawing.Point(803, 372)
        Me.labNroVentas.Name = "labNroVentas"
        Me.labNroVentas.Size = New System.Drawing.Size(22, 13)
        Me.labNroVentas.TabIndex = 100
        Me.labNroVentas.Text = "......"
        '
        'panResults
        '
        Me.panResults.Location = New System.Drawing.Point(934, 3)
        Me.panResults.Name = "panResults"
        Me.panResults.Size = New System.Drawing.Size(310, 255)
        Me.panResults.TabIndex = 18
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(695, 372)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(63, 13)
        Me.Label20.TabIndex = 99
        Me.Label20.Text = "Nro. ventas"
        '
        'labVolatilidadRetornosDiaria
        '
        Me.labVolatilidadRetornosDiaria.AutoSize = True
        Me.labVolatilidadRetornosDiaria.Location = New System.Drawing.Point(117, 346)
        Me.labVolatilidadRetornosDiaria.Name = "labVolatilidadRetornosDiaria"
        Me.labVolatilidadRetornosDiaria.Size = New System.Drawing.Size(22, 13)
        Me.labVolatilidadRetornosDiaria.TabIndex = 13
        Me.labVolatilidadRetornosDiaria.Text = "......"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(695, 347)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 13)
        Me.Label23.TabIndex = 98
        Me.Label23.Text = "Retorno total"
        '
        'labReturnStrategy
        '
        Me.labReturnStrategy.AutoSize = True
        Me.labReturnStrategy.Location = New System.Drawing.Point(131, 268)
        Me.labReturnStrategy.Name = "labReturnStrategy"
        Me.labReturnStrategy.Size = New System.Drawing.Size(22, 13)
        Me.labReturnStrategy.TabIndex = 14
        Me.labReturnStrategy.Text = "......"
        '
        'labNroCompras
        '
        Me.labNroCompras.AutoSize = True
        Me.labNroCompras.Location = New System.Drawing.Point(803, 347)
        Me.labNroCompras.Name = "labNroCompras"
        Me.labNroCompras.Size = New System.Drawing.Size(22, 13)
        Me.labNroCompras.TabIndex = 97
        Me.labNroCompras.Text = "......"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 293)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Retorno diario:"
        '
        'labRetornoUSD
        '
        Me.labRetornoUSD.AutoSize = True
        Me.labRetornoUSD.Location = New System.Drawing.Point(92, 293)
        Me.labRetornoUSD.Name = "labRetornoUSD"
        Me.labRetornoUSD.Size = New System.Drawing.Size(22, 13)
        Me.labRetornoUSD.TabIndex = 16
        Me.labRetornoUSD.Text = "......"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(242, 293)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(129, 13)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "Retorno con Comisión (7%)"
        '
        'panGrillaResultados
        '
        Me.panGrillaResultados.Location = New System.Drawing.Point(9, 542)
        Me.panGrillaResultados.Name = "panGrillaResultados"
        Me.panGrillaResultados.Size = New System.Drawing.Size(1122, 151)
        Me.panGrillaResultados.TabIndex = 70
        '
        'cmdSimular
        '
        Me.cmdSimular.BackgroundImage = CType(resources.GetObject("cmdSimular.BackgroundImage"), System.Drawing.Image)
        Me.cmdSimular.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSimular.Location = New System.Drawing.Point(159, 497)
        Me.cmdSimular.Name = "cmdSimular"
        Me.cmdSimular.Size = New System.Drawing.Size(75, 23)
        Me.cmdSimular.TabIndex = 69
        Me.cmdSimular.UseVisualStyleBackColor = True
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(684, 321)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(90, 13)
        Me.Label25.TabIndex = 96
        Me.Label25.Text = "Datos con comisión"
        '
        'labRetornoUSDWithComision
        '
        Me.labRetornoUSDWithComision.AutoSize = True
        Me.labRetornoUSDWithComision.Location = New System.Drawing.Point(377, 293)
        Me.labRetornoUSDWithComision.Name = "labRetornoUSDWithComision"
        Me.labRetornoUSDWithComision.Size = New System.Drawing.Size(22, 13)
        Me.labRetornoUSDWithComision.TabIndex = 72
        Me.labRetornoUSDWithComision.Text = "......"
        '
        'txtEndDate
        '
        Me.txtEndDate.Location = New System.Drawing.Point(53, 499)
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(100, 20)
        Me.txtEndDate.TabIndex = 10
        Me.txtEndDate.Text = "26/06/2011"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(259, 448)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(118, 13)
        Me.Label26.TabIndex = 95
        Me.Label26.Text = "Capital máximo invertido"
        '
        'txtStartDate
        '
        Me.txtStartDate.Location = New System.Drawing.Point(53, 474)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(100, 20)
        Me.txtStartDate.TabIndex = 9
        Me.txtStartDate.Text = "02/02/2002"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 502)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Hasta:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(23, 346)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 73
        Me.Label2.Text = "Volatilidad diaria:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 477)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(41, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Desde:"
        '
        'labMaxDineroInvertido
        '
        Me.labMaxDineroInvertido.AutoSize = True
        Me.labMaxDineroInvertido.Location = New System.Drawing.Point(381, 448)
        Me.labMaxDineroInvertido.Name = "labMaxDineroInvertido"
        Me.labMaxDineroInvertido.Size = New System.Drawing.Size(22, 13)
        Me.labMaxDineroInvertido.TabIndex = 94
        Me.labMaxDineroInvertido.Text = "......"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(23, 371)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "Retorno promedio:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(486, 397)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(92, 13)
        Me.Label18.TabIndex = 91
        Me.Label18.Text = "Peor situación(%):"
        '
        'labVolatilidadCashflowsDiaria
        '
        Me.labVolatilidadCashflowsDiaria.AutoSize = True
        Me.labVolatilidadCashflowsDiaria.Location = New System.Drawing.Point(117, 371)
        Me.labVolatilidadCashflowsDiaria.Name = "labVolatilidadCashflowsDiaria"
        Me.labVolatilidadCashflowsDiaria.Size = New System.Drawing.Size(22, 13)
        Me.labVolatilidadCashflowsDiaria.TabIndex = 75
        Me.labVolatilidadCashflowsDiaria.Text = "......"
        '
        'labAvgRetornoDiario
        '
        Me.labAvgRetornoDiario.AutoSize = True
        Me.labAvgRetornoDiario.Location = New System.Drawing.Point(594, 397)
        Me.labAvgRetornoDiario.Name = "labAvgRetornoDiario"
        Me.labAvgRetornoDiario.Size = New System.Drawing.Size(22, 13)
        Me.labAvgRetornoDiario.TabIndex = 90
        Me.labAvgRetornoDiario.Text = "......"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(242, 321)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(116, 13)
        Me.Label13.TabIndex = 76
        Me.Label13.Text = "Datos sin comisiones"
        '
        'labAvgRetornoDiarioPesos
        '
        Me.labAvgRetornoDiarioPesos.AutoSize = True
        Me.labAvgRetornoDiarioPesos.Location = New System.Drawing.Point(594, 371)
        Me.labAvgRetornoDiarioPesos.Name = "labAvgRetornoDiarioPesos"
        Me.labAvgRetornoDiarioPesos.Size = New System.Drawing.Size(22, 13)
        Me.labAvgRetornoDiarioPesos.TabIndex = 89
        Me.labAvgRetornoDiarioPesos.Text = "......"
        '
        'labPeorDiaria
        '
        Me.labPeorDiaria.AutoSize = True
        Me.labPeorDiaria.Location = New System.Drawing.Point(381, 346)
        Me.labPeorDiaria.Name = "labPeorDiaria"
        Me.labPeorDiaria.Size = New System.Drawing.Size(22, 13)
        Me.labPeorDiaria.TabIndex = 77
        Me.labPeorDiaria.Text = "......"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(486, 371)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(90, 13)
        Me.Label21.TabIndex = 88
        Me.Label21.Text = "Mejor situación(%):"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(259, 346)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(95, 13)
        Me.Label11.TabIndex = 78
        Me.Label11.Text = "Retorno total diario:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(486, 346)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 13)
        Me.Label22.TabIndex = 87
        Me.Label22.Text = "Peor retorno diario"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(259, 371)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 13)
        Me.Label10.TabIndex = 79
        Me.Label10.Text = "Retorno promedio diario:"
        '
        'labAvgDineroColocado
        '
        Me.labAvgDineroColocado.AutoSize = True
        Me.labAvgDineroColocado.Location = New System.Drawing.Point(594, 346)
        Me.labAvgDineroColocado.Name = "labAvgDineroColocado"
        Me.labAvgDineroColocado.Size = New System.Drawing.Size(22, 13)
        Me.labAvgDineroColocado.TabIndex = 86
        Me.labAvgDineroColocado.Text = "......"
        '
        'labMejorDiaria
        '
        Me.labMejorDiaria.AutoSize = True
        Me.labMejorDiaria.Location = New System.Drawing.Point(381, 371)
        Me.labMejorDiaria.Name = "labMejorDiaria"
        Me.labMejorDiaria.Size = New System.Drawing.Size(22, 13)
        Me.labMejorDiaria.TabIndex = 80
        Me.labMejorDiaria.Text = "......"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(478, 321)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(65, 13)
        Me.Label8.TabIndex = 85
        Me.Label8.Text = "Peor dieta"
        '
        'labPeorSituacion
        '
        Me.labPeorSituacion.AutoSize = True
        Me.labPeorSituacion.Location = New System.Drawing.Point(381, 397)
        Me.labPeorSituacion.Name = "labPeorSituacion"
        Me.labPeorSituacion.Size = New System.Drawing.Size(22, 13)
        Me.labPeorSituacion.TabIndex = 81
        Me.labPeorSituacion.Text = "......"
        '
        'labMejorSituacion
        '
        Me.labMejorSituacion.AutoSize = True
        Me.labMejorSituacion.Location = New System.Drawing.Point(381, 422)
        Me.labMejorSituacion.Name = "labMejorSituacion"
        Me.labMejorSituacion.Size = New System.Drawing.Size(22, 13)
        Me.labMejorSituacion.TabIndex = 84
        Me.labMejorSituacion.Text = "......"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(259, 397)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(74, 13)
        Me.Label17.TabIndex = 82
        Me.Label17.Text = "Label17"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(259, 422)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(78, 13)
        Me.Label15.TabIndex = 83
        Me.Label15.Text = "Label15"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.grdOptimizador)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1261, 728)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Optimizacion"
        '
        'grdOptimizador
        '
        Me.grdOptimizador.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdOptimizador.Location = New System.Drawing.Point(9, 8)
        Me.grdOptimizador.Name = "grdOptimizador"
        Me.grdOptimizador.Size = New System.Drawing.Size(1236, 652)
        Me.grdOptimizador.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.tabBitacora)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1261, 728)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Mantenimiento"
        '
        'tabBitacora
        '
        Me.tabBitacora.Controls.Add(Me.tabOperaciones)
        Me.tabBitacora.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tabBitacora.Location = New System.Drawing.Point(7, 7)
        Me.tabBitacora.Name = "tabBitacora"
        Me.tabBitacora.SelectedIndex = 0
        Me.tabBitacora.Size = New System.Drawing.Size(1269, 705)
        Me.tabBitacora.TabIndex = 67
        '
        'tabOperaciones
        '
        Me.tabOperaciones.BackColor = System.Drawing.Color.White
        Me.tabOperaciones.Controls.Add(Me.grdBitacora)
        Me.tabOperaciones.Location = New System.Drawing.Point(4, 22)
        Me.tabOperaciones.Name = "tabOperaciones"
        Me.tabOperaciones.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOperaciones.Size = New System.Drawing.Size(1261, 679)
        Me.tabOperaciones.TabIndex = 0
        Me.tabOperaciones.Text = "Bitácora"
        '
        'grdBitacora
        '
        Me.grdBitacora.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.grdBitacora.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdBitacora.Location = New System.Drawing.Point(14, 18)
        Me.grdBitacora.Name = "grdBitacora"
        Me.grdBitacora.Size = New System.Drawing.Size(1223, 636)
        Me.grdBitacora.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.panDatos)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1261, 728)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Detalles"
        '
        'panDatos
        '
        Me.panDatos.Controls.Add(Me.Button2)
        Me.panDatos.Controls.Add(Me.Button4)
        Me.panDatos.Location = New System.Drawing.Point(6, 6)
        Me.panDatos.Name = "panDatos"
        Me.panDatos.Size = New System.Drawing.Size(1249, 611)
        Me.panDatos.TabIndex = 71
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Location = New System.Drawing.Point(1097, 588)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 69
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.Location = New System.Drawing.Point(1174, 588)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 68
        Me.Button4.UseVisualStyleBackColor = True
        '
        'releaseNews
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(869, 450)
        Me.Controls.Add(Me.tabMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "releaseNews"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Últimas Noticias de Nortavik"
        Me.tabMain.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.panConstructor.ResumeLayout(False)
        Me.panConstructor.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.grdOptimizador, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.tabBitacora.ResumeLayout(False)
        Me.tabOperaciones.ResumeLayout(False)
        CType(Me.grdBitacora, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.panDatos.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabMain As SelbeNorUserControls.selbeNorTab
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents panConstructor As System.Windows.Forms.Panel
    Friend WithEvents cmdOptimizar As System.Windows.Forms.Button
    Friend WithEvents cmdAgregar As System.Windows.Forms.Button
    Friend WithEvents cmdDatos As System.Windows.Forms.Button
    Friend WithEvents cmdBuscar As System.Windows.Forms.Button
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents panReturns As System.Windows.Forms.Panel
    Friend WithEvents labAccionesVendidas As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents labAccionesCompradas As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents labNroVentas As System.Windows.Forms.Label
    Friend WithEvents panResults As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents labVolatilidadRetornosDiaria As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents labReturnStrategy As System.Windows.Forms.Label
    Friend WithEvents labNroCompras As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents labRetornoUSD As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents panGrillaResultados As System.Windows.Forms.Panel
    Friend WithEvents cmdSimular As System.Windows.Forms.Button
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents labRetornoUSDWithComision As System.Windows.Forms.Label
    Friend WithEvents txtEndDate As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents labMaxDineroInvertido As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents labVolatilidadCashflowsDiaria As System.Windows.Forms.Label
    Friend WithEvents labAvgRetornoDiario As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents labAvgRetornoDiarioPesos As System.Windows.Forms.Label
    Friend WithEvents labPeorDiaria As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents labAvgDineroColocado As System.Windows.Forms.Label
    Friend WithEvents labMejorDiaria As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents labPeorSituacion As System.Windows.Forms.Label
    Friend WithEvents labMejorSituacion As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents grdOptimizador As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents tabBitacora As SelbeNorUserControls.selbeNorTab
    Friend WithEvents tabOperaciones As System.Windows.Forms.TabPage
    Friend WithEvents grdBitacora As System.Windows.Forms.DataGridView
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents panDatos As System.Windows.Forms.Panel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
End Class
