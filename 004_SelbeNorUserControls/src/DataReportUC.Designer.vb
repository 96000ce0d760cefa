<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataReportUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataReportUC))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.labEmpresas = New System.Windows.Forms.Label
        Me.labEmpresasArgentinas = New System.Windows.Forms.Label
        Me.labEmpresasEstadounidenses = New System.Windows.Forms.Label
        Me.labEmpresasBrasil = New System.Windows.Forms.Label
        Me.labEmpresasChile = New System.Windows.Forms.Label
        Me.labEmpresasPeru = New System.Windows.Forms.Label
        Me.cmdRefreshCashflows = New System.Windows.Forms.Button
        Me.labBalances = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.labNoticias = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.labEResult = New System.Windows.Forms.Label
        Me.labCashflows = New System.Windows.Forms.Label
        Me.labRatios = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.cmdNewsComplete = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTicker = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtMonth = New System.Windows.Forms.TextBox
        Me.txtDay = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.txtMonthEnd = New System.Windows.Forms.TextBox
        Me.txtDayEnd = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.txtYearEnd = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.cmdLoadRetornos = New System.Windows.Forms.Button
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label25 = New System.Windows.Forms.Label
        Me.Button3 = New System.Windows.Forms.Button
        Me.labRetornosDiarios = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.cmdIndice = New System.Windows.Forms.Button
        Me.txtIndice = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Label30 = New System.Windows.Forms.Label
        Me.cmdNombresYSectores = New System.Windows.Forms.Button
        Me.cmdRefreshBalances = New System.Windows.Forms.Button
        Me.cmdRefreshRatios = New System.Windows.Forms.Button
        Me.cmdRefreshEstResult = New System.Windows.Forms.Button
        Me.bDetener = New System.Windows.Forms.Button
        Me.Label31 = New System.Windows.Forms.Label
        Me.cmdLoadRetornosIndices = New System.Windows.Forms.Button
        Me.Label33 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(141, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Empresas (actualizadas)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(55, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Estados Unidos:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(55, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Argentina:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(55, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Sin actualizar:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(55, 109)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Brasil:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(55, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Chile:"
        '
        'labEmpresas
        '
        Me.labEmpresas.AutoSize = True
        Me.labEmpresas.Location = New System.Drawing.Point(159, 14)
        Me.labEmpresas.Name = "labEmpresas"
        Me.labEmpresas.Size = New System.Drawing.Size(40, 13)
        Me.labEmpresas.TabIndex = 6
        Me.labEmpresas.Text = "Label7"
        '
        'labEmpresasArgentinas
        '
        Me.labEmpresasArgentinas.AutoSize = True
        Me.labEmpresasArgentinas.Location = New System.Drawing.Point(143, 61)
        Me.labEmpresasArgentinas.Name = "labEmpresasArgentinas"
        Me.labEmpresasArgentinas.Size = New System.Drawing.Size(40, 13)
        Me.labEmpresasArgentinas.TabIndex = 7
        Me.labEmpresasArgentinas.Text = "Label7"
        '
        'labEmpresasEstadounidenses
        '
        Me.labEmpresasEstadounidenses.AutoSize = True
        Me.labEmpresasEstadounidenses.Location = New System.Drawing.Point(143, 37)
        Me.labEmpresasEstadounidenses.Name = "labEmpresasEstadounidenses"
        Me.labEmpresasEstadounidenses.Size = New System.Drawing.Size(40, 13)
        Me.labEmpresasEstadounidenses.TabIndex = 8
        Me.labEmpresasEstadounidenses.Text = "Label7"
        '
        'labEmpresasBrasil
        '
        Me.labEmpresasBrasil.AutoSize = True
        Me.labEmpresasBrasil.Location = New System.Drawing.Point(143, 85)
        Me.labEmpresasBrasil.Name = "labEmpresasBrasil"
        Me.labEmpresasBrasil.Size = New System.Drawing.Size(40, 13)
        Me.labEmpresasBrasil.TabIndex = 9
        Me.labEmpresasBrasil.Text = "Label7"
        '
        'labEmpresasChile
        '
        Me.labEmpresasChile.AutoSize = True
        Me.labEmpresasChile.Location = New System.Drawing.Point(143, 108)
        Me.labEmpresasChile.Name = "labEmpresasChile"
        Me.labEmpresasChile.Size = New System.Drawing.Size(40, 13)
        Me.labEmpresasChile.TabIndex = 10
        Me.labEmpresasChile.Text = "Label7"
        '
        'labEmpresasPeru
        '
        Me.labEmpresasPeru.AutoSize = True
        Me.labEmpresasPeru.Location = New System.Drawing.Point(143, 134)
        Me.labEmpresasPeru.Name = "labEmpresasPeru"
        Me.labEmpresasPeru.Size = New System.Drawing.Size(40, 13)
        Me.labEmpresasPeru.TabIndex = 11
        Me.labEmpresasPeru.Text = "Label7"
        '
        'cmdRefreshCashflows
        '
        Me.cmdRefreshCashflows.BackgroundImage = CType(resources.GetObject("cmdRefreshCashflows.BackgroundImage"), System.Drawing.Image)
        Me.cmdRefreshCashflows.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRefreshCashflows.Location = New System.Drawing.Point(358, 169)
        Me.cmdRefreshCashflows.Name = "cmdRefreshCashflows"
        Me.cmdRefreshCashflows.Size = New System.Drawing.Size(75, 23)
        Me.cmdRefreshCashflows.TabIndex = 62
        Me.cmdRefreshCashflows.UseVisualStyleBackColor = True
        '
        'labBalances
        '
        Me.labBalances.AutoSize = True
        Me.labBalances.Location = New System.Drawing.Point(316, 14)
        Me.labBalances.Name = "labBalances"
        Me.labBalances.Size = New System.Drawing.Size(40, 13)
        Me.labBalances.TabIndex = 64
        Me.labBalances.Text = "Label7"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(246, 14)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 13)
        Me.Label8.TabIndex = 63
        Me.Label8.Text = "Balances"
        '
        'labNoticias
        '
        Me.labNoticias.AutoSize = True
        Me.labNoticias.Location = New System.Drawing.Point(316, 37)
        Me.labNoticias.Name = "labNoticias"
        Me.labNoticias.Size = New System.Drawing.Size(40, 13)
        Me.labNoticias.TabIndex = 66
        Me.labNoticias.Text = "Label7"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(246, 37)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(45, 13)
        Me.Label10.TabIndex = 65
        Me.Label10.Text = "Noticias:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(246, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 67
        Me.Label11.Text = "Cashflows"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(246, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 68
        Me.Label12.Text = "Ratios Fi"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(246, 109)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 13)
        Me.Label13.TabIndex = 69
        Me.Label13.Text = "E/Res"
        '
        'labEResult
        '
        Me.labEResult.AutoSize = True
        Me.labEResult.Location = New System.Drawing.Point(316, 107)
        Me.labEResult.Name = "labEResult"
        Me.labEResult.Size = New System.Drawing.Size(40, 13)
        Me.labEResult.TabIndex = 71
        Me.labEResult.Text = "Label7"
        '
        'labCashflows
        '
        Me.labCashflows.AutoSize = True
        Me.labCashflows.Location = New System.Drawing.Point(316, 61)
        Me.labCashflows.Name = "labCashflows"
        Me.labCashflows.Size = New System.Drawing.Size(40, 13)
        Me.labCashflows.TabIndex = 70
        Me.labCashflows.Text = "Label7"
        '
        'labRatios
        '
        Me.labRatios.AutoSize = True
        Me.labRatios.Location = New System.Drawing.Point(316, 84)
        Me.labRatios.Name = "labRatios"
        Me.labRatios.Size = New System.Drawing.Size(40, 13)
        Me.labRatios.TabIndex = 72
        Me.labRatios.Text = "Label7"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(-238, 161)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1160, 3)
        Me.Label32.TabIndex = 74
        '
        'cmdNewsComplete
        '
        Me.cmdNewsComplete.BackgroundImage = CType(resources.GetObject("cmdNewsComplete.BackgroundImage"), System.Drawing.Image)
        Me.cmdNewsComplete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdNewsComplete.Location = New System.Drawing.Point(308, 224)
        Me.cmdNewsComplete.Name = "cmdNewsComplete"
        Me.cmdNewsComplete.Size = New System.Drawing.Size(75, 23)
        Me.cmdNewsComplete.TabIndex = 75
        Me.cmdNewsComplete.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 212)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 76
        Me.Label7.Text = "Noticias completas"
        '
        'txtTicker
        '
        Me.txtTicker.Location = New System.Drawing.Point(99, 209)
        Me.txtTicker.Name = "txtTicker"
        Me.txtTicker.Size = New System.Drawing.Size(38, 20)
        Me.txtTicker.TabIndex = 77
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(143, 212)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 78
        Me.Label9.Text = "Ticker:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(145, 234)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 79
        Me.Label14.Text = "Desde"
        '
        'txtMonth
        '
        Me.txtMonth.Location = New System.Drawing.Point(216, 209)
        Me.txtMonth.Name = "txtMonth"
        Me.txtMonth.Size = New System.Drawing.Size(21, 20)
        Me.txtMonth.TabIndex = 85
        '
        'txtDay
        '
        Me.txtDay.Location = New System.Drawing.Point(181, 209)
        Me.txtDay.Name = "txtDay"
        Me.txtDay.Size = New System.Drawing.Size(21, 20)
        Me.txtDay.TabIndex = 80
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(237, 212)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(12, 13)
        Me.Label16.TabIndex = 84
        Me.Label16.Text = "/"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(202, 213)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(12, 13)
        Me.Label17.TabIndex = 83
        Me.Label17.Text = "/"
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(250, 209)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(33, 20)
        Me.txtYear.TabIndex = 81
        '
        'txtMonthEnd
        '
        Me.txtMonthEnd.Location = New System.Drawing.Point(216, 231)
        Me.txtMonthEnd.Name = "txtMonthEnd"
        Me.txtMonthEnd.Size = New System.Drawing.Size(21, 20)
        Me.txtMonthEnd.TabIndex = 91
        '
        'txtDayEnd
        '
        Me.txtDayEnd.Location = New System.Drawing.Point(181, 231)
        Me.txtDayEnd.Name = "txtDayEnd"
        Me.txtDayEnd.Size = New System.Drawing.Size(21, 20)
        Me.txtDayEnd.TabIndex = 86
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(237, 234)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(12, 13)
        Me.Label18.TabIndex = 90
        Me.Label18.Text = "/"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(202, 235)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(12, 13)
        Me.Label19.TabIndex = 89
        Me.Label19.Text = "/"
        '
        'txtYearEnd
        '
        Me.txtYearEnd.Location = New System.Drawing.Point(250, 231)
        Me.txtYearEnd.Name = "txtYearEnd"
        Me.txtYearEnd.Size = New System.Drawing.Size(33, 20)
        Me.txtYearEnd.TabIndex = 87
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(-238, 255)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(1160, 1)
        Me.Label15.TabIndex = 92
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(3, 175)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(349, 13)
        Me.Label20.TabIndex = 93
        Me.Label20.Text = "Noticias - Noticias de todas las empresas entre fechas determinadas"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(-238, 200)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(1160, 1)
        Me.Label21.TabIndex = 94
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(-238, 327)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(1160, 1)
        Me.Label22.TabIndex = 97
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(3, 265)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(265, 13)
        Me.Label23.TabIndex = 96
        Me.Label23.Text = "Retornos - Retornos diarios de los últimos 5 años"
        '
        'cmdLoadRetornos
        '
        Me.cmdLoadRetornos.BackgroundImage = CType(resources.GetObject("cmdLoadRetornos.BackgroundImage"), System.Drawing.Image)
        Me.cmdLoadRetornos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdLoadRetornos.Location = New System.Drawing.Point(308, 260)
        Me.cmdLoadRetornos.Name = "cmdLoadRetornos"
        Me.cmdLoadRetornos.Size = New System.Drawing.Size(75, 23)
        Me.cmdLoadRetornos.TabIndex = 95
        Me.cmdLoadRetornos.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(-238, 365)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(1160, 1)
        Me.Label24.TabIndex = 100
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(3, 340)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(178, 13)
        Me.Label25.TabIndex = 99
        Me.Label25.Text = "Retornos empresas - Últimos valores"
        '
        'Button3
        '
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.Location = New System.Drawing.Point(308, 335)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 98
        Me.Button3.UseVisualStyleBackColor = True
        '
        'labRetornosDiarios
        '
        Me.labRetornosDiarios.AutoSize = True
        Me.labRetornosDiarios.Location = New System.Drawing.Point(487, 14)
        Me.labRetornosDiarios.Name = "labRetornosDiarios"
        Me.labRetornosDiarios.Size = New System.Drawing.Size(40, 13)
        Me.labRetornosDiarios.TabIndex = 102
        Me.labRetornosDiarios.Text = "Label7"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(396, 14)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(85, 13)
        Me.Label27.TabIndex = 101
        Me.Label27.Text = "Retornos diarios"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(-238, 404)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(1160, 1)
        Me.Label26.TabIndex = 105
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(3, 379)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(73, 13)
        Me.Label28.TabIndex = 104
        Me.Label28.Text = "Retornos D - "
        '
        'cmdIndice
        '
        Me.cmdIndice.BackgroundImage = CType(resources.GetObject("cmdIndice.BackgroundImage"), System.Drawing.Image)
        Me.cmdIndice.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdIndice.Location = New System.Drawing.Point(124, 374)
        Me.cmdIndice.Name = "cmdIndice"
        Me.cmdIndice.Size = New System.Drawing.Size(75, 23)
        Me.cmdIndice.TabIndex = 103
        Me.cmdIndice.UseVisualStyleBackColor = True
        '
        'txtIndice
        '
        Me.txtIndice.Location = New System.Drawing.Point(80, 376)
        Me.txtIndice.Name = "txtIndice"
        Me.txtIndice.Size = New System.Drawing.Size(38, 20)
        Me.txtIndice.TabIndex = 106
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(-238, 438)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(1160, 1)
        Me.Label29.TabIndex = 109
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(3, 413)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(147, 13)
        Me.Label30.TabIndex = 108
        Me.Label30.Text = "Nombres empresas y sectores"
        '
        'cmdNombresYSectores
        '
        Me.cmdNombresYSectores.BackgroundImage = CType(resources.GetObject("cmdNombresYSectores.BackgroundImage"), System.Drawing.Image)
        Me.cmdNombresYSectores.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdNombresYSectores.Location = New System.Drawing.Point(156, 408)
        Me.cmdNombresYSectores.Name = "cmdNombresYSectores"
        Me.cmdNombresYSectores.Size = New System.Drawing.Size(75, 23)
        Me.cmdNombresYSectores.TabIndex = 107
        Me.cmdNombresYSectores.UseVisualStyleBackColor = True
        '
        'cmdRefreshBalances
        '
        Me.cmdRefreshBalances.BackgroundImage = CType(resources.GetObject("cmdRefreshBalances.BackgroundImage"), System.Drawing.Image)
        Me.cmdRefreshBalances.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRefreshBalances.Location = New System.Drawing.Point(434, 169)
        Me.cmdRefreshBalances.Name = "cmdRefreshBalances"
        Me.cmdRefreshBalances.Size = New System.Drawing.Size(75, 23)
        Me.cmdRefreshBalances.TabIndex = 110
        Me.cmdRefreshBalances.UseVisualStyleBackColor = True
        '
        'cmdRefreshRatios
        '
        Me.cmdRefreshRatios.BackgroundImage = CType(resources.GetObject("cmdRefreshRatios.BackgroundImage"), System.Drawing.Image)
        Me.cmdRefreshRatios.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRefreshRatios.Location = New System.Drawing.Point(510, 169)
        Me.cmdRefreshRatios.Name = "cmdRefreshRatios"
        Me.cmdRefreshRatios.Size = New System.Drawing.Size(75, 23)
        Me.cmdRefreshRatios.TabIndex = 111
        Me.cmdRefreshRatios.UseVisualStyleBackColor = True
        '
        'cmdRefreshEstResult
        '
        Me.cmdRefreshEstResult.BackgroundImage = CType(resources.GetObject("cmdRefreshEstResult.BackgroundImage"), System.Drawing.Image)
        Me.cmdRefreshEstResult.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRefreshEstResult.Location = New System.Drawing.Point(587, 169)
        Me.cmdRefreshEstResult.Name = "cmdRefreshEstResult"
        Me.cmdRefreshEstResult.Size = New System.Drawing.Size(75, 23)
        Me.cmdRefreshEstResult.TabIndex = 112
        Me.cmdRefreshEstResult.UseVisualStyleBackColor = True
        '
        'bDetener
        '
        Me.bDetener.BackgroundImage = CType(resources.GetObject("bDetener.BackgroundImage"), System.Drawing.Image)
        Me.bDetener.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bDetener.Location = New System.Drawing.Point(607, 521)
        Me.bDetener.Name = "bDetener"
        Me.bDetener.Size = New System.Drawing.Size(75, 23)
        Me.bDetener.TabIndex = 113
        Me.bDetener.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(3, 303)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(255, 13)
        Me.Label31.TabIndex = 115
        Me.Label31.Text = "Rendimientos - Rendimientos para los últimos 5 años"
        '
        'cmdLoadRetornosIndices
        '
        Me.cmdLoadRetornosIndices.BackgroundImage = CType(resources.GetObject("cmdLoadRetornosIndices.BackgroundImage"), System.Drawing.Image)
        Me.cmdLoadRetornosIndices.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdLoadRetornosIndices.Location = New System.Drawing.Point(308, 298)
        Me.cmdLoadRetornosIndices.Name = "cmdLoadRetornosIndices"
        Me.cmdLoadRetornosIndices.Size = New System.Drawing.Size(75, 23)
        Me.cmdLoadRetornosIndices.TabIndex = 114
        Me.cmdLoadRetornosIndices.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(-238, 290)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(1160, 1)
        Me.Label33.TabIndex = 116
        '
        'DataReportUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.cmdLoadRetornosIndices)
        Me.Controls.Add(Me.bDetener)
        Me.Controls.Add(Me.cmdRefreshEstResult)
        Me.Controls.Add(Me.cmdRefreshRatios)
        Me.Controls.Add(Me.cmdRefreshBalances)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.cmdNombresYSectores)
        Me.Controls.Add(Me.txtIndice)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.cmdIndice)
        Me.Controls.Add(Me.labRetornosDiarios)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.cmdLoadRetornos)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtMonthEnd)
        Me.Controls.Add(Me.txtDayEnd)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtYearEnd)
        Me.Controls.Add(Me.txtMonth)
        Me.Controls.Add(Me.txtDay)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtTicker)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdNewsComplete)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.labRatios)
        Me.Controls.Add(Me.labEResult)
        Me.Controls.Add(Me.labCashflows)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.labNoticias)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.labBalances)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.cmdRefreshCashflows)
        Me.Controls.Add(Me.labEmpresasPeru)
        Me.Controls.Add(Me.labEmpresasChile)
        Me.Controls.Add(Me.labEmpresasBrasil)
        Me.Controls.Add(Me.labEmpresasEstadounidenses)
        Me.Controls.Add(Me.labEmpresasArgentinas)
        Me.Controls.Add(Me.labEmpresas)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "DataReportUC"
        Me.Size = New System.Drawing.Size(685, 547)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents labEmpresas As System.Windows.Forms.Label
    Friend WithEvents labEmpresasArgentinas As System.Windows.Forms.Label
    Friend WithEvents labEmpresasEstadounidenses As System.Windows.Forms.Label
    Friend WithEvents labEmpresasBrasil As System.Windows.Forms.Label
    Friend WithEvents labEmpresasChile As System.Windows.Forms.Label
    Friend WithEvents labEmpresasPeru As System.Windows.Forms.Label
    Friend WithEvents cmdRefreshCashflows As System.Windows.Forms.Button
    Friend WithEvents labBalances As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents labNoticias As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents labEResult As System.Windows.Forms.Label
    Friend WithEvents labCashflows As System.Windows.Forms.Label
    Friend WithEvents labRatios As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents cmdNewsComplete As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTicker As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtMonth As System.Windows.Forms.TextBox
    Friend WithEvents txtDay As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtMonthEnd As System.Windows.Forms.TextBox
    Friend WithEvents txtDayEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents txtYearEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents cmdLoadRetornos As System.Windows.Forms.Button
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents labRetornosDiarios As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cmdIndice As System.Windows.Forms.Button
    Friend WithEvents txtIndice As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents cmdNombresYSectores As System.Windows.Forms.Button
    Friend WithEvents cmdRefreshBalances As System.Windows.Forms.Button
    Friend WithEvents cmdRefreshRatios As System.Windows.Forms.Button
    Friend WithEvents cmdRefreshEstResult As System.Windows.Forms.Button
    Friend WithEvents bDetener As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents cmdLoadRetornosIndices As System.Windows.Forms.Button
    Friend WithEvents Label33 As System.Windows.Forms.Label

End Class
