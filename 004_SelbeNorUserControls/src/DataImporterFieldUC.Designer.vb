<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dataImporterFieldUC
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
        Me.txtNombre = New System.Windows.Forms.TextBox
        Me.labFieldName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.optFecha = New System.Windows.Forms.RadioButton
        Me.optSerie = New System.Windows.Forms.RadioButton
        Me.optRango = New System.Windows.Forms.RadioButton
        Me.chkRetorno = New System.Windows.Forms.CheckBox
        Me.chkImportar = New System.Windows.Forms.CheckBox
        Me.panField = New System.Windows.Forms.Panel
        Me.panField.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(0, 3)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.Size = New System.Drawing.Size(119, 20)
        Me.txtNombre.TabIndex = 0
        Me.txtNombre.Text = "fecha"
        '
        'labFieldName
        '
        Me.labFieldName.AutoSize = True
        Me.labFieldName.Location = New System.Drawing.Point(167, 6)
        Me.labFieldName.Name = "labFieldName"
        Me.labFieldName.Size = New System.Drawing.Size(63, 13)
        Me.labFieldName.TabIndex = 1
        Me.labFieldName.Text = "labFieldName"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(132, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "= A:"
        '
        'optFecha
        '
        Me.optFecha.AutoSize = True
        Me.optFecha.Location = New System.Drawing.Point(246, 4)
        Me.optFecha.Name = "optFecha"
        Me.optFecha.Size = New System.Drawing.Size(55, 17)
        Me.optFecha.TabIndex = 3
        Me.optFecha.TabStop = True
        Me.optFecha.Text = "fecha"
        Me.optFecha.UseVisualStyleBackColor = True
        '
        'optSerie
        '
        Me.optSerie.AutoSize = True
        Me.optSerie.Location = New System.Drawing.Point(307, 4)
        Me.optSerie.Name = "optSerie"
        Me.optSerie.Size = New System.Drawing.Size(98, 17)
        Me.optSerie.TabIndex = 4
        Me.optSerie.TabStop = True
        Me.optSerie.Text = "serie de valores"
        Me.optSerie.UseVisualStyleBackColor = True
        '
        'optRango
        '
        Me.optRango.AutoSize = True
        Me.optRango.Location = New System.Drawing.Point(413, 4)
        Me.optRango.Name = "optRango"
        Me.optRango.Size = New System.Drawing.Size(157, 17)
        Me.optRango.TabIndex = 5
        Me.optRango.TabStop = True
        Me.optRango.Text = "rango de alfanumérico(A-Z)"
        Me.optRango.UseVisualStyleBackColor = True
        '
        'chkRetorno
        '
        Me.chkRetorno.AutoSize = True
        Me.chkRetorno.Location = New System.Drawing.Point(588, 4)
        Me.chkRetorno.Name = "chkRetorno"
        Me.chkRetorno.Size = New System.Drawing.Size(113, 17)
        Me.chkRetorno.TabIndex = 6
        Me.chkRetorno.Text = "no retorno de carro"
        Me.chkRetorno.UseVisualStyleBackColor = True
        '
        'chkImportar
        '
        Me.chkImportar.AutoSize = True
        Me.chkImportar.Checked = True
        Me.chkImportar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkImportar.Location = New System.Drawing.Point(4, 6)
        Me.chkImportar.Name = "chkImportar"
        Me.chkImportar.Size = New System.Drawing.Size(15, 14)
        Me.chkImportar.TabIndex = 7
        Me.chkImportar.UseVisualStyleBackColor = True
        '
        'panField
        '
        Me.panField.Controls.Add(Me.txtNombre)
        Me.panField.Controls.Add(Me.labFieldName)
        Me.panField.Controls.Add(Me.chkRetorno)
        Me.panField.Controls.Add(Me.Label2)
        Me.panField.Controls.Add(Me.optRango)
        Me.panField.Controls.Add(Me.optFecha)
        Me.panField.Controls.Add(Me.optSerie)
        Me.panField.Location = New System.Drawing.Point(22, 0)
        Me.panField.Name = "panField"
        Me.panField.Size = New System.Drawing.Size(719, 27)
        Me.panField.TabIndex = 8
        '
        'dataImporterFieldUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panField)
        Me.Controls.Add(Me.chkImportar)
        Me.Name = "dataImporterFieldUC"
        Me.Size = New System.Drawing.Size(747, 28)
        Me.panField.ResumeLayout(False)
        Me.panField.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents labFieldName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents optFecha As System.Windows.Forms.RadioButton
    Friend WithEvents optSerie As System.Windows.Forms.RadioButton
    Friend WithEvents optRango As System.Windows.Forms.RadioButton
    Friend WithEvents chkRetorno As System.Windows.Forms.CheckBox
    Friend WithEvents chkImportar As System.Windows.Forms.CheckBox
    Friend WithEvents panField As System.Windows.Forms.Panel

End Class
