<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tradingOrder
    Inherits System.Windows.Forms.Form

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
        Me.TabControl1 = New selbeNorTab
        Me.pageSimple = New System.Windows.Forms.TabPage
        Me.pageEcuacion = New System.Windows.Forms.TabPage
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.pageSimple)
        Me.TabControl1.Controls.Add(Me.pageEcuacion)
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.Location = New System.Drawing.Point(13, 13)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1022, 611)
        Me.TabControl1.TabIndex = 0
        '
        'pageSimple
        '
        Me.pageSimple.BackColor = System.Drawing.Color.White
        Me.pageSimple.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pageSimple.Location = New System.Drawing.Point(4, 22)
        Me.pageSimple.Name = "pageSimple"
        Me.pageSimple.Padding = New System.Windows.Forms.Padding(3)
        Me.pageSimple.Size = New System.Drawing.Size(1014, 585)
        Me.pageSimple.TabIndex = 0
        Me.pageSimple.Text = "       Orden Simple       "
        '
        'pageEcuacion
        '
        Me.pageEcuacion.Location = New System.Drawing.Point(4, 22)
        Me.pageEcuacion.Name = "pageEcuacion"
        Me.pageEcuacion.Padding = New System.Windows.Forms.Padding(3)
        Me.pageEcuacion.Size = New System.Drawing.Size(1014, 585)
        Me.pageEcuacion.TabIndex = 1
        Me.pageEcuacion.Text = "Orden Avanzada"
        Me.pageEcuacion.UseVisualStyleBackColor = True
        '
        'tradingOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1047, 636)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "tradingOrder"
        Me.ShowInTaskbar = False
        Me.Text = "tradingOrder"
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As selbeNorTab
    Friend WithEvents pageSimple As System.Windows.Forms.TabPage
    Friend WithEvents pageEcuacion As System.Windows.Forms.TabPage
End Class
