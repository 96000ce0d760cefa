<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BondGeneralInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BondGeneralInfo))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.labFechaemision = New System.Windows.Forms.Label()
        Me.labTipo = New System.Windows.Forms.Label()
        Me.labTasa = New System.Windows.Forms.Label()
        Me.labCuponesXAno = New System.Windows.Forms.Label()
        Me.labFechasPago = New System.Windows.Forms.Label()
        Me.labAmortizacion = New System.Windows.Forms.Label()
        Me.labTIR = New System.Windows.Forms.Label()
        Me.labTicker = New System.Windows.Forms.Label()
        Me.labPrecio = New System.Windows.Forms.Label()
        Me.labDatePrice = New System.Windows.Forms.Label()
        Me.cmdCupones = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.labMDuration = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.labIntCorridos = New System.Windows.Forms.Label()
        Me.labValoTecnico = New System.Windows.Forms.Label()
        Me.labPrecioClean = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.labMoneda = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.picReturns = New System.Windows.Forms.PictureBox()
        Me.optPrecios = New System.Windows.Forms.RadioButton()
        Me.optInteresesCorridos = New System.Windows.Forms.RadioButton()
        Me.optRendimiento = New System.Windows.Forms.RadioButton()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.labParidad = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.labPorcAmortizado = New System.Windows.Forms.Label()
        Me.labCuponCorriente = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        CType(Me.picReturns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(82, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fecha:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Fecha Emision:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(121, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Informacion Emision: "
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(82, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Tipo:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(303, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Cupones x Año"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(79, 129)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Tasa:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(288, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Fechas de pago"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(282, 86)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(87, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Tabla de Pagos:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(299, 108)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(70, 13)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Amortizacion"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(83, 191)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "TIR:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(43, 214)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 13)
        Me.Label13.TabIndex = 12
        Me.Label13.Text = "Modif.Duration:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(42, 237)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(66, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "Mac. Duration"
        '
        'labFechaemision
        '
        Me.labFechaemision.AutoSize = True
        Me.labFechaemision.Location = New System.Drawing.Point(120, 63)
        Me.labFechaemision.Name = "labFechaemision"
        Me.labFechaemision.Size = New System.Drawing.Size(32, 13)
        Me.labFechaemision.TabIndex = 14
        Me.labFechaemision.Text = "label"
        '
        'labTipo
        '
        Me.labTipo.AutoSize = True
        Me.labTipo.Location = New System.Drawing.Point(120, 106)
        Me.labTipo.Name = "labTipo"
        Me.labTipo.Size = New System.Drawing.Size(32, 13)
        Me.labTipo.TabIndex = 15
        Me.labTipo.Text = "label"
        '
        'labTasa
        '
        Me.labTasa.AutoSize = True
        Me.labTasa.Location = New System.Drawing.Point(120, 129)
        Me.labTasa.Name = "labTasa"
        Me.labTasa.Size = New System.Drawing.Size(32, 13)
        Me.labTasa.TabIndex = 16
        Me.labTasa.Text = "label"
        '
        'labCuponesXAno
        '
        Me.labCuponesXAno.AutoSize = True
        Me.labCuponesXAno.Location = New System.Drawing.Point(376, 62)
        Me.labCuponesXAno.Name = "labCuponesXAno"
        Me.labCuponesXAno.Size = New System.Drawing.Size(32, 13)
        Me.labCuponesXAno.TabIndex = 17
        Me.labCuponesXAno.Text = "label"
        '
        'labFechasPago
        '
        Me.labFechasPago.AutoSize = True
        Me.labFechasPago.Location = New System.Drawing.Point(376, 86)
        Me.labFechasPago.Name = "labFechasPago"
        Me.labFechasPago.Size = New System.Drawing.Size(32, 13)
        Me.labFechasPago.TabIndex = 18
        Me.labFechasPago.Text = "label"
        '
        'labAmortizacion
        '
        Me.labAmortizacion.AutoSize = True
        Me.labAmortizacion.Location = New System.Drawing.Point(376, 108)
        Me.labAmortizacion.Name = "labAmortizacion"
        Me.labAmortizacion.Size = New System.Drawing.Size(32, 13)
        Me.labAmortizacion.TabIndex = 19
        Me.labAmortizacion.Text = "label"
        '
        'labTIR
        '
        Me.labTIR.AutoSize = True
        Me.labTIR.Location = New System.Drawing.Point(120, 190)
        Me.labTIR.Name = "labTIR"
        Me.labTIR.Size = New System.Drawing.Size(32, 13)
        Me.labTIR.TabIndex = 20
        Me.labTIR.Text = "label"
        '
        'labTicker
        '
        Me.labTicker.AutoSize = True
        Me.labTicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTicker.Location = New System.Drawing.Point(119, -5)
        Me.labTicker.Name = "labTicker"
        Me.labTicker.Size = New System.Drawing.Size(97, 37)
        Me.labTicker.TabIndex = 21
        Me.labTicker.Text = "label"
        '
        'labPrecio
        '
        Me.labPrecio.AutoSize = True
        Me.labPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPrecio.Location = New System.Drawing.Point(371, -5)
        Me.labPrecio.Name = "labPrecio"
        Me.labPrecio.Size = New System.Drawing.Size(97, 37)
        Me.labPrecio.TabIndex = 22
        Me.labPrecio.Text = "label"
        '
        'labDatePrice
        '
        Me.labDatePrice.AutoSize = True
        Me.labDatePrice.Location = New System.Drawing.Point(375, 29)
        Me.labDatePrice.Name = "labDatePrice"
        Me.labDatePrice.Size = New System.Drawing.Size(47, 13)
        Me.labDatePrice.TabIndex = 23
        Me.labDatePrice.Text = "FECHA:"
        '
        'cmdCupones
        '
        Me.cmdCupones.BackgroundImage = CType(resources.GetObject("cmdCupones.BackgroundImage"), System.Drawing.Image)
        Me.cmdCupones.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCupones.Location = New System.Drawing.Point(414, 85)
        Me.cmdCupones.Name = "cmdCupones"
        Me.cmdCupones.Size = New System.Drawing.Size(75, 19)
        Me.cmdCupones.TabIndex = 24
        Me.cmdCupones.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Location = New System.Drawing.Point(414, 106)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 19)
        Me.Button2.TabIndex = 25
        Me.Button2.UseVisualStyleBackColor = True
        '
        'labMDuration
        '
        Me.labMDuration.AutoSize = True
        Me.labMDuration.Location = New System.Drawing.Point(119, 214)
        Me.labMDuration.Name = "labMDuration"
        Me.labMDuration.Size = New System.Drawing.Size(32, 13)
        Me.labMDuration.TabIndex = 27
        Me.labMDuration.Text = "label"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(417, 190)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(63, 13)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Paridad:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(408, 214)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(72, 13)
        Me.Label16.TabIndex = 29
        Me.Label16.Text = "Int. Corridos:"
        '
        'labIntCorridos
        '
        Me.labIntCorridos.AutoSize = True
        Me.labIntCorridos.Location = New System.Drawing.Point(486, 190)
        Me.labIntCorridos.Name = "labIntCorridos"
        Me.labIntCorridos.Size = New System.Drawing.Size(32, 13)
        Me.labIntCorridos.TabIndex = 30
        Me.labIntCorridos.Text = "label"
        '
        'labValoTecnico
        '
        Me.labValoTecnico.AutoSize = True
        Me.labValoTecnico.Location = New System.Drawing.Point(486, 214)
        Me.labValoTecnico.Name = "labValoTecnico"
        Me.labValoTecnico.Size = New System.Drawing.Size(32, 13)
        Me.labValoTecnico.TabIndex = 31
        Me.labValoTecnico.Text = "label"
        '
        'labPrecioClean
        '
        Me.labPrecioClean.AutoSize = True
        Me.labPrecioClean.Location = New System.Drawing.Point(486, 237)
        Me.labPrecioClean.Name = "labPrecioClean"
        Me.labPrecioClean.Size = New System.Drawing.Size(32, 13)
        Me.labPrecioClean.TabIndex = 33
        Me.labPrecioClean.Text = "label"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(411, 237)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(69, 13)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "Precio Clean"
        '
        'labMoneda
        '
        Me.labMoneda.AutoSize = True
        Me.labMoneda.Location = New System.Drawing.Point(120, 84)
        Me.labMoneda.Name = "labMoneda"
        Me.labMoneda.Size = New System.Drawing.Size(32, 13)
        Me.labMoneda.TabIndex = 35
        Me.labMoneda.Text = "label"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(59, 84)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(49, 13)
        Me.Label18.TabIndex = 34
        Me.Label18.Text = "Moneda:"
        '
        'picReturns
        '
        Me.picReturns.Location = New System.Drawing.Point(4, 336)
        Me.picReturns.Name = "picReturns"
        Me.picReturns.Size = New System.Drawing.Size(868, 300)
        Me.picReturns.TabIndex = 36
        Me.picReturns.TabStop = False
        '
        'optPrecios
        '
        Me.optPrecios.AutoSize = True
        Me.optPrecios.Checked = True
        Me.optPrecios.Location = New System.Drawing.Point(4, 313)
        Me.optPrecios.Name = "optPrecios"
        Me.optPrecios.Size = New System.Drawing.Size(128, 17)
        Me.optPrecios.TabIndex = 37
        Me.optPrecios.TabStop = True
        Me.optPrecios.Text = "Precios Sucio - Limpio"
        Me.optPrecios.UseVisualStyleBackColor = True
        '
        'optInteresesCorridos
        '
        Me.optInteresesCorridos.AutoSize = True
        Me.optInteresesCorridos.Location = New System.Drawing.Point(158, 313)
        Me.optInteresesCorridos.Name = "optInteresesCorridos"
        Me.optInteresesCorridos.Size = New System.Drawing.Size(108, 17)
        Me.optInteresesCorridos.TabIndex = 38
        Me.optInteresesCorridos.Text = "Intereses Corridos"
        Me.optInteresesCorridos.UseVisualStyleBackColor = True
        '
        'optRendimiento
        '
        Me.optRendimiento.AutoSize = True
        Me.optRendimiento.Location = New System.Drawing.Point(294, 313)
        Me.optRendimiento.Name = "optRendimiento"
        Me.optRendimiento.Size = New System.Drawing.Size(84, 17)
        Me.optRendimiento.TabIndex = 39
        Me.optRendimiento.Text = "Rendimiento"
        Me.optRendimiento.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(-2, 278)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(1000, 2)
        Me.Label12.TabIndex = 40
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(41, 162)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(81, 13)
        Me.Label10.TabIndex = 41
        Me.Label10.Text = "Mas datos de:"
        '
        'labParidad
        '
        Me.labParidad.AutoSize = True
        Me.labParidad.Location = New System.Drawing.Point(822, 237)
        Me.labParidad.Name = "labParidad"
        Me.labParidad.Size = New System.Drawing.Size(32, 13)
        Me.labParidad.TabIndex = 47
        Me.labParidad.Text = "label"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(770, 237)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(46, 13)
        Me.Label20.TabIndex = 46
        Me.Label20.Text = "Paridad:"
        '
        'labPorcAmortizado
        '
        Me.labPorcAmortizado.AutoSize = True
        Me.labPorcAmortizado.Location = New System.Drawing.Point(822, 214)
        Me.labPorcAmortizado.Name = "labPorcAmortizado"
        Me.labPorcAmortizado.Size = New System.Drawing.Size(32, 13)
        Me.labPorcAmortizado.TabIndex = 45
        Me.labPorcAmortizado.Text = "label"
        '
        'labCuponCorriente
        '
        Me.labCuponCorriente.AutoSize = True
        Me.labCuponCorriente.Location = New System.Drawing.Point(822, 190)
        Me.labCuponCorriente.Name = "labCuponCorriente"
        Me.labCuponCorriente.Size = New System.Drawing.Size(32, 13)
        Me.labCuponCorriente.TabIndex = 44
        Me.labCuponCorriente.Text = "label"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(786, 214)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(30, 13)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "%  A:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(730, 191)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(86, 13)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "cupón corriente:"
        '
        'BondGeneralInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.labParidad)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.labPorcAmortizado)
        Me.Controls.Add(Me.labCuponCorriente)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.optRendimiento)
        Me.Controls.Add(Me.optInteresesCorridos)
        Me.Controls.Add(Me.optPrecios)
        Me.Controls.Add(Me.picReturns)
        Me.Controls.Add(Me.labMoneda)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.labPrecioClean)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.labValoTecnico)
        Me.Controls.Add(Me.labIntCorridos)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.labMDuration)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmdCupones)
        Me.Controls.Add(Me.labDatePrice)
        Me.Controls.Add(Me.labPrecio)
        Me.Controls.Add(Me.labTicker)
        Me.Controls.Add(Me.labTIR)
        Me.Controls.Add(Me.labAmortizacion)
        Me.Controls.Add(Me.labFechasPago)
        Me.Controls.Add(Me.labCuponesXAno)
        Me.Controls.Add(Me.labTasa)
        Me.Controls.Add(Me.labTipo)
        Me.Controls.Add(Me.labFechaemision)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "BondGeneralInfo"
        Me.Size = New System.Drawing.Size(909, 723)
        CType(Me.picReturns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents labFechaemision As System.Windows.Forms.Label
    Friend WithEvents labTipo As System.Windows.Forms.Label
    Friend WithEvents labTasa As System.Windows.Forms.Label
    Friend WithEvents labCuponesXAno As System.Windows.Forms.Label
    Friend WithEvents labFechasPago As System.Windows.Forms.Label
    Friend WithEvents labAmortizacion As System.Windows.Forms.Label
    Friend WithEvents labTIR As System.Windows.Forms.Label
    Friend WithEvents labTicker As System.Windows.Forms.Label
    Friend WithEvents labPrecio As System.Windows.Forms.Label
    Friend WithEvents labDatePrice As System.Windows.Forms.Label
    Friend WithEvents cmdCupones As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents labMDuration As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents labIntCorridos As System.Windows.Forms.Label
    Friend WithEvents labValoTecnico As System.Windows.Forms.Label
    Friend WithEvents labPrecioClean As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents labMoneda As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents picReturns As System.Windows.Forms.PictureBox
    Friend WithEvents optPrecios As System.Windows.Forms.RadioButton
    Friend WithEvents optInteresesCorridos As System.Windows.Forms.RadioButton
    Friend WithEvents optRendimiento As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents labParidad As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents labPorcAmortizado As System.Windows.Forms.Label
    Friend WithEvents labCuponCorriente As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label

End Class
