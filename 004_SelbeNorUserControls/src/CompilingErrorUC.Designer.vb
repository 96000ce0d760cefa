<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompilingErrorUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CompilingErrorUC))
        Me.panMove = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panErrors = New System.Windows.Forms.Panel()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.panMove.SuspendLayout()
        Me.SuspendLayout()
        '
        'panMove
        '
        Me.panMove.BackColor = System.Drawing.Color.Gray
        Me.panMove.Controls.Add(Me.cmdDelete)
        Me.panMove.Controls.Add(Me.Label1)
        Me.panMove.Location = New System.Drawing.Point(0, 0)
        Me.panMove.Name = "panMove"
        Me.panMove.Size = New System.Drawing.Size(682, 26)
        Me.panMove.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(3, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(250, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Compiling error description and basic solution:"
        '
        'panErrors
        '
        Me.panErrors.AutoScroll = True
        Me.panErrors.Location = New System.Drawing.Point(6, 32)
        Me.panErrors.Name = "panErrors"
        Me.panErrors.Size = New System.Drawing.Size(665, 100)
        Me.panErrors.TabIndex = 3
        '
        'cmdDelete
        '
        Me.cmdDelete.BackgroundImage = CType(resources.GetObject("cmdDelete.BackgroundImage"), System.Drawing.Image)
        Me.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDelete.Location = New System.Drawing.Point(651, 3)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(20, 20)
        Me.cmdDelete.TabIndex = 7
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'CompilingErrorUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.panErrors)
        Me.Controls.Add(Me.panMove)
        Me.Name = "CompilingErrorUC"
        Me.Size = New System.Drawing.Size(680, 148)
        Me.panMove.ResumeLayout(False)
        Me.panMove.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panMove As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents panErrors As System.Windows.Forms.Panel
    Friend WithEvents cmdDelete As System.Windows.Forms.Button

End Class
