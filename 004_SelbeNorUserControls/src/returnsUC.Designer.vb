<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class returnsUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(returnsUC))
        Me.chkOpen = New System.Windows.Forms.CheckBox()
        Me.chkMin = New System.Windows.Forms.CheckBox()
        Me.chkMax = New System.Windows.Forms.CheckBox()
        Me.chkVolumen = New System.Windows.Forms.CheckBox()
        Me.txtMedia = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtH = New System.Windows.Forms.TextBox()
        Me.txtVariance = New System.Windows.Forms.TextBox()
        Me.txtAnualStdDev = New System.Windows.Forms.TextBox()
        Me.txtStdDev = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.txtAnoHasta = New System.Windows.Forms.TextBox()
        Me.txtAnoDesde = New System.Windows.Forms.TextBox()
        Me.txtMesHasta = New System.Windows.Forms.TextBox()
        Me.txtMesDesde = New System.Windows.Forms.TextBox()
        Me.txtDiaHasta = New System.Windows.Forms.TextBox()
        Me.txtDiaDesde = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grdRetornos = New System.Windows.Forms.DataGridView()
        Me.cmbPeriodicidad = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.picRetornos = New System.Windows.Forms.PictureBox()
        Me.labInst = New System.Windows.Forms.Label()
        Me.txtTicker = New System.Windows.Forms.TextBox()
        Me.cmdGet = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        CType(Me.grdRetornos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRetornos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkOpen
        '
        Me.chkOpen.AutoSize = True
        Me.chkOpen.Location = New System.Drawing.Point(601, 354)
        Me.chkOpen.Name = "chkOpen"
        Me.chkOpen.Size = New System.Drawing.Size(52, 17)
        Me.chkOpen.TabIndex = 66
        Me.chkOpen.Text = "Open"
        Me.chkOpen.UseVisualStyleBackColor = True
        '
        'chkMin
        '
        Me.chkMin.AutoSize = True
        Me.chkMin.Location = New System.Drawing.Point(552, 354)
        Me.chkMin.Name = "chkMin"
        Me.chkMin.Size = New System.Drawing.Size(43, 17)
        Me.chkMin.TabIndex = 65
        Me.chkMin.Text = "Min"
        Me.chkMin.UseVisualStyleBackColor = True
        '
        'chkMax
        '
        Me.chkMax.AutoSize = True
        Me.chkMax.Location = New System.Drawing.Point(500, 354)
        Me.chkMax.Name = "chkMax"
        Me.chkMax.Size = New System.Drawing.Size(46, 17)
        Me.chkMax.TabIndex = 64
        Me.chkMax.Text = "Max"
        Me.chkMax.UseVisualStyleBackColor = True
        '
        'chkVolumen
        '
        Me.chkVolumen.AutoSize = True
        Me.chkVolumen.Location = New System.Drawing.Point(427, 354)
        Me.chkVolumen.Name = "chkVolumen"
        Me.chkVolumen.Size = New System.Drawing.Size(67, 17)
        Me.chkVolumen.TabIndex = 63
        Me.chkVolumen.Text = "Volumen"
        Me.chkVolumen.UseVisualStyleBackColor = True
        '
        'txtMedia
        '
        Me.txtMedia.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.txtMedia.ForeColor = System.Drawing.Color.White
        Me.txtMedia.Location = New System.Drawing.Point(843, 109)
        Me.txtMedia.Name = "txtMedia"
        Me.txtMedia.Size = New System.Drawing.Size(100, 20)
        Me.txtMedia.TabIndex = 62
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(798, 112)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 61
        Me.Label8.Text = "Media"
        '
        'txtH
        '
        Me.txtH.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.txtH.ForeColor = System.Drawing.Color.White
        Me.txtH.Location = New System.Drawing.Point(843, 205)
        Me.txtH.Name = "txtH"
        Me.txtH.Size = New System.Drawing.Size(100, 20)
        Me.txtH.TabIndex = 60
        '
        'txtVariance
        '
        Me.txtVariance.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.txtVariance.ForeColor = System.Drawing.Color.White
        Me.txtVariance.Location = New System.Drawing.Point(843, 181)
        Me.txtVariance.Name = "txtVariance"
        Me.txtVariance.Size = New System.Drawing.Size(100, 20)
        Me.txtVariance.TabIndex = 59
        '
        'txtAnualStdDev
        '
        Me.txtAnualStdDev.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.txtAnualStdDev.ForeColor = System.Drawing.Color.White
        Me.txtAnualStdDev.Location = New System.Drawing.Point(843, 157)
        Me.txtAnualStdDev.Name = "txtAnualStdDev"
        Me.txtAnualStdDev.Size = New System.Drawing.Size(100, 20)
        Me.txtAnualStdDev.TabIndex = 58
        '
        'txtStdDev
        '
        Me.txtStdDev.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.txtStdDev.ForeColor = System.Drawing.Color.White
        Me.txtStdDev.Location = New System.Drawing.Point(843, 133)
        Me.txtStdDev.Name = "txtStdDev"
        Me.txtStdDev.Size = New System.Drawing.Size(100, 20)
        Me.txtStdDev.TabIndex = 57
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(819, 208)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 13)
        Me.Label7.TabIndex = 56
        Me.Label7.Text = "h="
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(786, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 13)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Variance"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(695, 160)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(142, 13)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "Estimador de anualización"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(747, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 13)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = ""
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(825, 58)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(118, 45)
        Me.TextBox1.TabIndex = 52
        Me.TextBox1.Visible = False
        '
        'txtAnoHasta
        '
        Me.txtAnoHasta.Location = New System.Drawing.Point(148, 62)
        Me.txtAnoHasta.Name = "txtAnoHasta"
        Me.txtAnoHasta.Size = New System.Drawing.Size(48, 20)
        Me.txtAnoHasta.TabIndex = 51
        '
        'txtAnoDesde
        '
        Me.txtAnoDesde.Location = New System.Drawing.Point(148, 37)
        Me.txtAnoDesde.Name = "txtAnoDesde"
        Me.txtAnoDesde.Size = New System.Drawing.Size(48, 20)
        Me.txtAnoDesde.TabIndex = 50
        Me.txtAnoDesde.Text = ""
        '
        'txtMesHasta
        '
        Me.txtMesHasta.Location = New System.Drawing.Point(112, 62)
        Me.txtMesHasta.Name = "txtMesHasta"
        Me.txtMesHasta.Size = New System.Drawing.Size(29, 20)
        Me.txtMesHasta.TabIndex = 49
        '
        'txtMesDesde
        '
        Me.txtMesDesde.Location = New System.Drawing.Point(112, 37)
        Me.txtMesDesde.Name = "txtMesDesde"
        Me.txtMesDesde.Size = New System.Drawing.Size(29, 20)
        Me.txtMesDesde.TabIndex = 48
        Me.txtMesDesde.Text = ""
        '
        'txtDiaHasta
        '
        Me.txtDiaHasta.Location = New System.Drawing.Point(77, 62)
        Me.txtDiaHasta.Name = "txtDiaHasta"
        Me.txtDiaHasta.Size = New System.Drawing.Size(29, 20)
        Me.txtDiaHasta.TabIndex = 47
        '
        'txtDiaDesde
        '
        Me.txtDiaDesde.Location = New System.Drawing.Point(77, 37)
        Me.txtDiaDesde.Name = "txtDiaDesde"
        Me.txtDiaDesde.Size = New System.Drawing.Size(29, 20)
        Me.txtDiaDesde.TabIndex = 46
        Me.txtDiaDesde.Text = ""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = ""
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = ""
        '
        'grdRetornos
        '
        Me.grdRetornos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdRetornos.Location = New System.Drawing.Point(6, 6)
        Me.grdRetornos.Name = "grdRetornos"
        Me.grdRetornos.Size = New System.Drawing.Size(657, 418)
        Me.grdRetornos.TabIndex = 43
        '
        'cmbPeriodicidad
        '
        Me.cmbPeriodicidad.FormattingEnabled = True
        Me.cmbPeriodicidad.Items.AddRange(New Object() {"Diario", "Semanal", "Mensual"})
        Me.cmbPeriodicidad.Location = New System.Drawing.Point(258, 11)
        Me.cmbPeriodicidad.Name = "cmbPeriodicidad"
        Me.cmbPeriodicidad.Size = New System.Drawing.Size(100, 21)
        Me.cmbPeriodicidad.TabIndex = 42
        Me.cmbPeriodicidad.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(190, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 41
        Me.Label1.Text = ""
        '
        'picRetornos
        '
        Me.picRetornos.Location = New System.Drawing.Point(12, 18)
        Me.picRetornos.Name = "picRetornos"
        Me.picRetornos.Size = New System.Drawing.Size(639, 330)
        Me.picRetornos.TabIndex = 40
        Me.picRetornos.TabStop = False
        '
        'labInst
        '
        Me.labInst.AutoSize = True
        Me.labInst.Location = New System.Drawing.Point(9, 15)
        Me.labInst.Name = "labInst"
        Me.labInst.Size = New System.Drawing.Size(62, 13)
        Me.labInst.TabIndex = 39
        Me.labInst.Text = ""
        '
        'txtTicker
        '
        Me.txtTicker.Location = New System.Drawing.Point(77, 12)
        Me.txtTicker.Name = "txtTicker"
        Me.txtTicker.Size = New System.Drawing.Size(100, 20)
        Me.txtTicker.TabIndex = 38
        '
        'cmdGet
        '
        Me.cmdGet.BackgroundImage = CType(resources.GetObject("cmdGet.BackgroundImage"), System.Drawing.Image)
        Me.cmdGet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdGet.Location = New System.Drawing.Point(202, 61)
        Me.cmdGet.Name = "cmdGet"
        Me.cmdGet.Size = New System.Drawing.Size(75, 23)
        Me.cmdGet.TabIndex = 37
        Me.cmdGet.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.picRetornos)
        Me.Panel1.Controls.Add(Me.chkOpen)
        Me.Panel1.Controls.Add(Me.chkMin)
        Me.Panel1.Controls.Add(Me.chkMax)
        Me.Panel1.Controls.Add(Me.chkVolumen)
        Me.Panel1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(660, 390)
        Me.Panel1.TabIndex = 67
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 90)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(680, 456)
        Me.TabControl1.TabIndex = 68
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(672, 430)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = ""
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.grdRetornos)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(672, 430)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = ""
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'returnsUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtAnoHasta)
        Me.Controls.Add(Me.txtAnoDesde)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtMesHasta)
        Me.Controls.Add(Me.txtMesDesde)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtDiaHasta)
        Me.Controls.Add(Me.txtDiaDesde)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtMedia)
        Me.Controls.Add(Me.txtStdDev)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtAnualStdDev)
        Me.Controls.Add(Me.cmbPeriodicidad)
        Me.Controls.Add(Me.txtH)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtVariance)
        Me.Controls.Add(Me.labInst)
        Me.Controls.Add(Me.txtTicker)
        Me.Controls.Add(Me.cmdGet)
        Me.Name = "returnsUC"
        Me.Size = New System.Drawing.Size(1238, 587)
        CType(Me.grdRetornos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRetornos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkOpen As System.Windows.Forms.CheckBox
    Friend WithEvents chkMin As System.Windows.Forms.CheckBox
    Friend WithEvents chkMax As System.Windows.Forms.CheckBox
    Friend WithEvents chkVolumen As System.Windows.Forms.CheckBox
    Friend WithEvents txtMedia As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtH As System.Windows.Forms.TextBox
    Friend WithEvents txtVariance As System.Windows.Forms.TextBox
    Friend WithEvents txtAnualStdDev As System.Windows.Forms.TextBox
    Friend WithEvents txtStdDev As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtAnoHasta As System.Windows.Forms.TextBox
    Friend WithEvents txtAnoDesde As System.Windows.Forms.TextBox
    Friend WithEvents txtMesHasta As System.Windows.Forms.TextBox
    Friend WithEvents txtMesDesde As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaHasta As System.Windows.Forms.TextBox
    Friend WithEvents txtDiaDesde As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grdRetornos As System.Windows.Forms.DataGridView
    Friend WithEvents cmbPeriodicidad As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picRetornos As System.Windows.Forms.PictureBox
    Friend WithEvents labInst As System.Windows.Forms.Label
    Friend WithEvents txtTicker As System.Windows.Forms.TextBox
    Friend WithEvents cmdGet As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage

End Class
