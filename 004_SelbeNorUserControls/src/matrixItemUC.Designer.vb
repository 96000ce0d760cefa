<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class matrixItemUC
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
        Me.labValue = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'labValue
        '
        Me.labValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labValue.Location = New System.Drawing.Point(-1, 27)
        Me.labValue.Name = "labValue"
        Me.labValue.Size = New System.Drawing.Size(67, 11)
        Me.labValue.TabIndex = 0
        Me.labValue.Text = "Label1"
        Me.labValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'matrixItemUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.labValue)
        Me.Name = "matrixItemUC"
        Me.Size = New System.Drawing.Size(65, 65)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labValue As System.Windows.Forms.Label

End Class
