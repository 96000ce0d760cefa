<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DataImporterFieldRowUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DataImporterFieldRowUC))
        Me.butHistoEx = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'butHistoEx
        '
        Me.butHistoEx.BackgroundImage = CType(resources.GetObject("butHistoEx.BackgroundImage"), System.Drawing.Image)
        Me.butHistoEx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butHistoEx.Location = New System.Drawing.Point(38, 0)
        Me.butHistoEx.Name = "butHistoEx"
        Me.butHistoEx.Size = New System.Drawing.Size(40, 25)
        Me.butHistoEx.TabIndex = 0
        Me.butHistoEx.UseVisualStyleBackColor = True
        Me.butHistoEx.Visible = False
        '
        'DataImporterFieldRowUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.butHistoEx)
        Me.Name = "DataImporterFieldRowUC"
        Me.Size = New System.Drawing.Size(830, 26)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butHistoEx As System.Windows.Forms.Button

End Class
