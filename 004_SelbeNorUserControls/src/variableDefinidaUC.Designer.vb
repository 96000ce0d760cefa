Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class variableDefinidaUC
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(variableDefinidaUC))
        Me.labVariable = New System.Windows.Forms.Label()
        Me.butHistoEx = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'labVariable
        '
        Me.labVariable.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labVariable.ForeColor = System.Drawing.Color.White
        Me.labVariable.Location = New System.Drawing.Point(4, 4)
        Me.labVariable.Name = "labVariable"
        Me.labVariable.Size = New System.Drawing.Size(106, 48)
        Me.labVariable.TabIndex = 0
        Me.labVariable.Text = "Label1"
        '
        'butHistoEx
        '
        Me.butHistoEx.BackgroundImage = CType(resources.GetObject("butHistoEx.BackgroundImage"), System.Drawing.Image)
        Me.butHistoEx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.butHistoEx.Location = New System.Drawing.Point(7, 41)
        Me.butHistoEx.Name = "butHistoEx"
        Me.butHistoEx.Size = New System.Drawing.Size(26, 18)
        Me.butHistoEx.TabIndex = 1
        Me.butHistoEx.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.Location = New System.Drawing.Point(39, 41)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 18)
        Me.Button1.TabIndex = 2
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.Location = New System.Drawing.Point(71, 41)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 18)
        Me.Button2.TabIndex = 3
        Me.Button2.UseVisualStyleBackColor = True
        '
        'variableDefinidaUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(158, Byte), Integer))
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.butHistoEx)
        Me.Controls.Add(Me.labVariable)
        Me.Name = "variableDefinidaUC"
        Me.Size = New System.Drawing.Size(113, 65)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents labVariable As System.Windows.Forms.Label
    Friend WithEvents butHistoEx As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button

End Class
