<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class BarTickersHeaderUC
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
        Me.panTickers = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'panTickers
        '
        Me.panTickers.Location = New System.Drawing.Point(0, 0)
        Me.panTickers.Name = "panTickers"
        Me.panTickers.Size = New System.Drawing.Size(907, 26)
        Me.panTickers.TabIndex = 0
        '
        'BarTickersHeaderUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panTickers)
        Me.Name = "BarTickersHeaderUC"
        Me.Size = New System.Drawing.Size(910, 26)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panTickers As System.Windows.Forms.Panel

End Class
