<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TimeLineItemUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TimeLineItemUC))
        Me.labLine = New System.Windows.Forms.Label()
        Me.VerticalLine = New System.Windows.Forms.Label()
        Me.labTitle = New System.Windows.Forms.Label()
        Me.panItems = New System.Windows.Forms.Panel()
        Me.cmdCerrar = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'labLine
        '
        Me.labLine.BackColor = System.Drawing.Color.Black
        Me.labLine.Location = New System.Drawing.Point(1, 9)
        Me.labLine.Name = "labLine"
        Me.labLine.Size = New System.Drawing.Size(20, 3)
        Me.labLine.TabIndex = 73
        Me.labLine.Visible = False
        '
        'VerticalLine
        '
        Me.VerticalLine.BackColor = System.Drawing.Color.Black
        Me.VerticalLine.Location = New System.Drawing.Point(1, 1)
        Me.VerticalLine.Name = "VerticalLine"
        Me.VerticalLine.Size = New System.Drawing.Size(3, 150)
        Me.VerticalLine.TabIndex = 74
        '
        'labTitle
        '
        Me.labTitle.BackColor = System.Drawing.Color.White
        Me.labTitle.Location = New System.Drawing.Point(36, 3)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(187, 14)
        Me.labTitle.TabIndex = 75
        Me.labTitle.Text = "labTitle"
        Me.labTitle.Visible = False
        '
        'panItems
        '
        Me.panItems.Location = New System.Drawing.Point(132, 20)
        Me.panItems.Name = "panItems"
        Me.panItems.Size = New System.Drawing.Size(377, 296)
        Me.panItems.TabIndex = 76
        '
        'cmdCerrar
        '
        Me.cmdCerrar.BackgroundImage = CType(resources.GetObject("cmdCerrar.BackgroundImage"), System.Drawing.Image)
        Me.cmdCerrar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdCerrar.Location = New System.Drawing.Point(14, 3)
        Me.cmdCerrar.Name = "cmdCerrar"
        Me.cmdCerrar.Size = New System.Drawing.Size(22, 14)
        Me.cmdCerrar.TabIndex = 77
        Me.cmdCerrar.UseVisualStyleBackColor = True
        Me.cmdCerrar.Visible = False
        '
        'TimeLineItemUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.cmdCerrar)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.VerticalLine)
        Me.Controls.Add(Me.labLine)
        Me.Controls.Add(Me.panItems)
        Me.Name = "TimeLineItemUC"
        Me.Size = New System.Drawing.Size(215, 22)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labLine As System.Windows.Forms.Label
    Friend WithEvents VerticalLine As System.Windows.Forms.Label
    Friend WithEvents labTitle As System.Windows.Forms.Label
    Friend WithEvents panItems As System.Windows.Forms.Panel
    Friend WithEvents cmdCerrar As System.Windows.Forms.Button

End Class
