<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarTickersHeaderRowUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(BarTickersHeaderRowUC))
        Me.cmdCerrar = New System.Windows.Forms.Button
        Me.labTicker = New System.Windows.Forms.Label
        Me.labColor = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdCerrar
        '
        Me.cmdCerrar.BackgroundImage = CType(resources.GetObject("cmdCerrar.BackgroundImage"), System.Drawing.Image)
        Me.cmdCerrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCerrar.Location = New System.Drawing.Point(3, 0)
        Me.cmdCerrar.Name = "cmdCerrar"
        Me.cmdCerrar.Size = New System.Drawing.Size(22, 18)
        Me.cmdCerrar.TabIndex = 78
        Me.cmdCerrar.UseVisualStyleBackColor = True
        '
        'labTicker
        '
        Me.labTicker.AutoSize = True
        Me.labTicker.Location = New System.Drawing.Point(24, 4)
        Me.labTicker.Name = "labTicker"
        Me.labTicker.Size = New System.Drawing.Size(36, 13)
        Me.labTicker.TabIndex = 79
        Me.labTicker.Text = "Label1"
        '
        'labColor
        '
        Me.labColor.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labColor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.labColor.Location = New System.Drawing.Point(64, 7)
        Me.labColor.Name = "labColor"
        Me.labColor.Size = New System.Drawing.Size(8, 8)
        Me.labColor.TabIndex = 80
        '
        'BarTickersHeaderRowUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Controls.Add(Me.labColor)
        Me.Controls.Add(Me.labTicker)
        Me.Controls.Add(Me.cmdCerrar)
        Me.Name = "BarTickersHeaderRowUC"
        Me.Size = New System.Drawing.Size(92, 21)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCerrar As System.Windows.Forms.Button
    Friend WithEvents labTicker As System.Windows.Forms.Label
    Friend WithEvents labColor As System.Windows.Forms.Label

End Class
