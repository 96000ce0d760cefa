<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CompilingErrorRowUC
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
        Me.labErrDescription = New System.Windows.Forms.Label()
        Me.labAditionalInfo = New System.Windows.Forms.Label()
        Me.panPicture = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'labErrDescription
        '
        Me.labErrDescription.AutoSize = True
        Me.labErrDescription.Location = New System.Drawing.Point(45, 4)
        Me.labErrDescription.Name = "labErrDescription"
        Me.labErrDescription.Size = New System.Drawing.Size(222, 13)
        Me.labErrDescription.TabIndex = 1
        Me.labErrDescription.Text = "Compiling error description and Basic eq.:"
        '
        'labAditionalInfo
        '
        Me.labAditionalInfo.AutoSize = True
        Me.labAditionalInfo.Location = New System.Drawing.Point(45, 28)
        Me.labAditionalInfo.Name = "labAditionalInfo"
        Me.labAditionalInfo.Size = New System.Drawing.Size(364, 13)
        Me.labAditionalInfo.TabIndex = 2
        Me.labAditionalInfo.Text = "the specific info to understand, the kind of evaluation and problem description "
        '
        'panPicture
        '
        Me.panPicture.Location = New System.Drawing.Point(7, 4)
        Me.panPicture.Name = "panPicture"
        Me.panPicture.Size = New System.Drawing.Size(32, 40)
        Me.panPicture.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(800, 1)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Label1"
        '
        'CompilingErrorRowUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.labAditionalInfo)
        Me.Controls.Add(Me.labErrDescription)
        Me.Controls.Add(Me.panPicture)
        Me.Name = "CompilingErrorRowUC"
        Me.Size = New System.Drawing.Size(645, 47)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents labErrDescription As System.Windows.Forms.Label
    Friend WithEvents labAditionalInfo As System.Windows.Forms.Label
    Friend WithEvents panPicture As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
