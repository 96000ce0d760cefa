<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TickerValueUC
    Inherits System.Windows.Forms.UserControl

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TickerValueUC))
        Me.labTicker = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.labValue = New System.Windows.Forms.Label
        Me.panParameters = New System.Windows.Forms.Panel
        Me.labDescription = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.picError = New System.Windows.Forms.PictureBox
        Me.cmdMinimize = New System.Windows.Forms.Button
        Me.cmdMaximize = New System.Windows.Forms.Button
        CType(Me.picError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'labTicker
        '
        Me.labTicker.AllowDrop = True
        Me.labTicker.AutoSize = True
        Me.labTicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTicker.Location = New System.Drawing.Point(18, 2)
        Me.labTicker.Name = "labTicker"
        Me.labTicker.Size = New System.Drawing.Size(52, 13)
        Me.labTicker.TabIndex = 0
        Me.labTicker.Text = "stockName"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(67, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "-> "
        '
        'labValue
        '
        Me.labValue.AllowDrop = True
        Me.labValue.AutoSize = True
        Me.labValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labValue.Location = New System.Drawing.Point(83, 2)
        Me.labValue.Name = "labValue"
        Me.labValue.Size = New System.Drawing.Size(47, 13)
        Me.labValue.TabIndex = 2
        Me.labValue.Text = "nombreF"
        '
        'panParameters
        '
        Me.panParameters.Location = New System.Drawing.Point(9, 85)
        Me.panParameters.Name = "panParameters"
        Me.panParameters.Size = New System.Drawing.Size(189, 310)
        Me.panParameters.TabIndex = 3
        '
        'labDescription
        '
        Me.labDescription.AllowDrop = True
        Me.labDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labDescription.Location = New System.Drawing.Point(21, 23)
        Me.labDescription.Name = "labDescription"
        Me.labDescription.Size = New System.Drawing.Size(118, 45)
        Me.labDescription.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AllowDrop = True
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(7, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 9)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Description"
        '
        'cmdDelete
        '
        Me.cmdDelete.BackgroundImage = CType(resources.GetObject("cmdDelete.BackgroundImage"), System.Drawing.Image)
        Me.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDelete.Location = New System.Drawing.Point(0, 0)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(20, 20)
        Me.cmdDelete.TabIndex = 7
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'picError
        '
        Me.picError.Image = CType(resources.GetObject("picError.Image"), System.Drawing.Image)
        Me.picError.Location = New System.Drawing.Point(129, 0)
        Me.picError.Name = "picError"
        Me.picError.Size = New System.Drawing.Size(19, 18)
        Me.picError.TabIndex = 8
        Me.picError.TabStop = False
        Me.picError.Visible = False
        '
        'cmdMinimize
        '
        Me.cmdMinimize.BackgroundImage = CType(resources.GetObject("cmdMinimize.BackgroundImage"), System.Drawing.Image)
        Me.cmdMinimize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMinimize.Location = New System.Drawing.Point(0, 23)
        Me.cmdMinimize.Name = "cmdMinimize"
        Me.cmdMinimize.Size = New System.Drawing.Size(20, 20)
        Me.cmdMinimize.TabIndex = 9
        Me.cmdMinimize.UseVisualStyleBackColor = True
        '
        'cmdMaximize
        '
        Me.cmdMaximize.BackgroundImage = CType(resources.GetObject("cmdMaximize.BackgroundImage"), System.Drawing.Image)
        Me.cmdMaximize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMaximize.Location = New System.Drawing.Point(0, 23)
        Me.cmdMaximize.Name = "cmdMaximize"
        Me.cmdMaximize.Size = New System.Drawing.Size(20, 20)
        Me.cmdMaximize.TabIndex = 10
        Me.cmdMaximize.UseVisualStyleBackColor = True
        '
        'TickerValueUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Wheat
        Me.Controls.Add(Me.cmdMaximize)
        Me.Controls.Add(Me.cmdMinimize)
        Me.Controls.Add(Me.picError)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.labDescription)
        Me.Controls.Add(Me.panParameters)
        Me.Controls.Add(Me.labValue)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.labTicker)
        Me.Name = "tickerValueUC"
        Me.Size = New System.Drawing.Size(148, 49)
        CType(Me.picError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labTicker As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labValue As System.Windows.Forms.Label
    Friend WithEvents panParameters As System.Windows.Forms.Panel
    Friend WithEvents labDescription As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents picError As System.Windows.Forms.PictureBox
    Friend WithEvents cmdMinimize As System.Windows.Forms.Button
    Friend WithEvents cmdMaximize As System.Windows.Forms.Button

End Class
