<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ForexReturnsUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ForexReturnsUC))
        Me.cmdAplicarDate = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtEndDate = New System.Windows.Forms.TextBox
        Me.txtStartDate = New System.Windows.Forms.TextBox
        Me.picRetornos = New System.Windows.Forms.PictureBox
        Me.panToolboxAT = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbPeriodicidad = New System.Windows.Forms.ComboBox
        Me.picOscilator = New System.Windows.Forms.PictureBox
        Me.BarTickers = New SelbeNorUserControls.BarTickersHeaderUC
        CType(Me.picRetornos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picOscilator, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAplicarDate
        '
        Me.cmdAplicarDate.BackgroundImage = CType(resources.GetObject("cmdAplicarDate.BackgroundImage"), System.Drawing.Image)
        Me.cmdAplicarDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAplicarDate.Location = New System.Drawing.Point(795, 522)
        Me.cmdAplicarDate.Name = "cmdAplicarDate"
        Me.cmdAplicarDate.Size = New System.Drawing.Size(75, 17)
        Me.cmdAplicarDate.TabIndex = 125
        Me.cmdAplicarDate.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(378, 524)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 13)
        Me.Label4.TabIndex = 123
        Me.Label4.Text = "Desde"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(487, 525)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 122
        Me.Label3.Text = "hasta"
        '
        'txtEndDate
        '
        Me.txtEndDate.Location = New System.Drawing.Point(528, 521)
        Me.txtEndDate.Name = "txtEndDate"
        Me.txtEndDate.Size = New System.Drawing.Size(63, 20)
        Me.txtEndDate.TabIndex = 121
        Me.txtEndDate.Text = "20121112"
        '
        'txtStartDate
        '
        Me.txtStartDate.Location = New System.Drawing.Point(419, 521)
        Me.txtStartDate.Name = "txtStartDate"
        Me.txtStartDate.Size = New System.Drawing.Size(62, 20)
        Me.txtStartDate.TabIndex = 120
        Me.txtStartDate.Text = "20100101"
        '
        'picRetornos
        '
        Me.picRetornos.Location = New System.Drawing.Point(3, 45)
        Me.picRetornos.Name = "picRetornos"
        Me.picRetornos.Size = New System.Drawing.Size(910, 208)
        Me.picRetornos.TabIndex = 119
        Me.picRetornos.TabStop = False
        '
        'panToolboxAT
        '
        Me.panToolboxAT.Location = New System.Drawing.Point(4, 361)
        Me.panToolboxAT.Name = "panToolboxAT"
        Me.panToolboxAT.Size = New System.Drawing.Size(762, 156)
        Me.panToolboxAT.TabIndex = 127
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(597, 524)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 128
        Me.Label1.Text = "periodicidad"
        '
        'cmbPeriodicidad
        '
        Me.cmbPeriodicidad.FormattingEnabled = True
        Me.cmbPeriodicidad.Location = New System.Drawing.Point(668, 520)
        Me.cmbPeriodicidad.Name = "cmbPeriodicidad"
        Me.cmbPeriodicidad.Size = New System.Drawing.Size(121, 21)
        Me.cmbPeriodicidad.TabIndex = 129
        '
        'picOscilator
        '
        Me.picOscilator.Location = New System.Drawing.Point(4, 259)
        Me.picOscilator.Name = "picOscilator"
        Me.picOscilator.Size = New System.Drawing.Size(910, 94)
        Me.picOscilator.TabIndex = 130
        Me.picOscilator.TabStop = False
        '
        'BarTickers
        '
        Me.BarTickers.AllowDrop = True
        Me.BarTickers.Location = New System.Drawing.Point(3, 13)
        Me.BarTickers.Name = "BarTickers"
        Me.BarTickers.Size = New System.Drawing.Size(910, 26)
        Me.BarTickers.TabIndex = 124
        Me.BarTickers.tickers = Nothing
        '
        'ForexReturnsUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.picOscilator)
        Me.Controls.Add(Me.cmbPeriodicidad)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.panToolboxAT)
        Me.Controls.Add(Me.cmdAplicarDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtEndDate)
        Me.Controls.Add(Me.txtStartDate)
        Me.Controls.Add(Me.picRetornos)
        Me.Controls.Add(Me.BarTickers)
        Me.Name = "ForexReturnsUC"
        Me.Size = New System.Drawing.Size(1114, 549)
        CType(Me.picRetornos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picOscilator, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdAplicarDate As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtEndDate As System.Windows.Forms.TextBox
    Friend WithEvents txtStartDate As System.Windows.Forms.TextBox
    Friend WithEvents picRetornos As System.Windows.Forms.PictureBox
    Friend WithEvents BarTickers As BarTickersHeaderUC
    Friend WithEvents panToolboxAT As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbPeriodicidad As System.Windows.Forms.ComboBox
    Friend WithEvents picOscilator As System.Windows.Forms.PictureBox

End Class
