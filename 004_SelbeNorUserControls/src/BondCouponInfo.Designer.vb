<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BondCouponInfo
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
        Me.picCupones = New System.Windows.Forms.PictureBox
        Me.labDatePrice = New System.Windows.Forms.Label
        Me.labPrecio = New System.Windows.Forms.Label
        Me.labTicker = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.grdCupones = New System.Windows.Forms.DataGridView
        Me.chkDescontar = New System.Windows.Forms.CheckBox
        Me.txtTasa = New System.Windows.Forms.TextBox
        CType(Me.picCupones, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grdCupones, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picCupones
        '
        Me.picCupones.Location = New System.Drawing.Point(4, 235)
        Me.picCupones.Name = "picCupones"
        Me.picCupones.Size = New System.Drawing.Size(685, 247)
        Me.picCupones.TabIndex = 0
        Me.picCupones.TabStop = False
        '
        'labDatePrice
        '
        Me.labDatePrice.AutoSize = True
        Me.labDatePrice.Location = New System.Drawing.Point(375, 29)
        Me.labDatePrice.Name = "labDatePrice"
        Me.labDatePrice.Size = New System.Drawing.Size(47, 13)
        Me.labDatePrice.TabIndex = 28
        Me.labDatePrice.Text = "29/1/199"
        '
        'labPrecio
        '
        Me.labPrecio.AutoSize = True
        Me.labPrecio.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labPrecio.Location = New System.Drawing.Point(371, -5)
        Me.labPrecio.Name = "labPrecio"
        Me.labPrecio.Size = New System.Drawing.Size(97, 37)
        Me.labPrecio.TabIndex = 27
        Me.labPrecio.Text = "13.56"
        '
        'labTicker
        '
        Me.labTicker.AutoSize = True
        Me.labTicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTicker.Location = New System.Drawing.Point(119, -5)
        Me.labTicker.Name = "labTicker"
        Me.labTicker.Size = New System.Drawing.Size(97, 37)
        Me.labTicker.TabIndex = 26
        Me.labTicker.Text = "13.56"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(303, 4)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(71, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "Fecha precio"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(82, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Ticker"
        '
        'grdCupones
        '
        Me.grdCupones.AllowUserToAddRows = False
        Me.grdCupones.AllowUserToDeleteRows = False
        Me.grdCupones.AllowUserToResizeColumns = False
        Me.grdCupones.AllowUserToResizeRows = False
        Me.grdCupones.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdCupones.Location = New System.Drawing.Point(4, 80)
        Me.grdCupones.Name = "grdCupones"
        Me.grdCupones.RowHeadersVisible = False
        Me.grdCupones.Size = New System.Drawing.Size(685, 150)
        Me.grdCupones.TabIndex = 29
        '
        'chkDescontar
        '
        Me.chkDescontar.AutoSize = True
        Me.chkDescontar.Location = New System.Drawing.Point(4, 57)
        Me.chkDescontar.Name = "chkDescontar"
        Me.chkDescontar.Size = New System.Drawing.Size(86, 17)
        Me.chkDescontar.TabIndex = 30
        Me.chkDescontar.Text = "Descontar a"
        Me.chkDescontar.UseVisualStyleBackColor = True
        '
        'txtTasa
        '
        Me.txtTasa.Location = New System.Drawing.Point(93, 54)
        Me.txtTasa.Name = "txtTasa"
        Me.txtTasa.Size = New System.Drawing.Size(68, 20)
        Me.txtTasa.TabIndex = 31
        '
        'BondCouponInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.txtTasa)
        Me.Controls.Add(Me.chkDescontar)
        Me.Controls.Add(Me.grdCupones)
        Me.Controls.Add(Me.labDatePrice)
        Me.Controls.Add(Me.labPrecio)
        Me.Controls.Add(Me.labTicker)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picCupones)
        Me.Name = "BondCouponInfo"
        Me.Size = New System.Drawing.Size(700, 515)
        CType(Me.picCupones, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grdCupones, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picCupones As System.Windows.Forms.PictureBox
    Friend WithEvents labDatePrice As System.Windows.Forms.Label
    Friend WithEvents labPrecio As System.Windows.Forms.Label
    Friend WithEvents labTicker As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grdCupones As System.Windows.Forms.DataGridView
    Friend WithEvents chkDescontar As System.Windows.Forms.CheckBox
    Friend WithEvents txtTasa As System.Windows.Forms.TextBox
End Class
