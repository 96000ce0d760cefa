<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class indexInfo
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tabGraphics = New System.Windows.Forms.TabControl()
        Me.tabComponents = New System.Windows.Forms.TabPage()
        Me.gridComponents = New SelbeNorUserControls.TickersGridUC()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.picSectors = New System.Windows.Forms.PictureBox()
        Me.labTicker = New System.Windows.Forms.Label()
        Me.labName = New System.Windows.Forms.Label()
        Me.labCant = New System.Windows.Forms.Label()
        Me.tabGraphics.SuspendLayout()
        Me.tabComponents.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.picSectors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ticker:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(47, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Nombre:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 54)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Cantidad de Cias:"
        '
        'tabGraphics
        '
        Me.tabGraphics.Controls.Add(Me.tabComponents)
        Me.tabGraphics.Controls.Add(Me.TabPage2)
        Me.tabGraphics.Location = New System.Drawing.Point(16, 78)
        Me.tabGraphics.Name = "tabGraphics"
        Me.tabGraphics.SelectedIndex = 0
        Me.tabGraphics.Size = New System.Drawing.Size(1055, 572)
        Me.tabGraphics.TabIndex = 3
        '
        'tabComponents
        '
        Me.tabComponents.AutoScroll = True
        Me.tabComponents.Controls.Add(Me.gridComponents)
        Me.tabComponents.Location = New System.Drawing.Point(4, 22)
        Me.tabComponents.Name = "tabComponents"
        Me.tabComponents.Padding = New System.Windows.Forms.Padding(3)
        Me.tabComponents.Size = New System.Drawing.Size(1047, 546)
        Me.tabComponents.TabIndex = 0
        Me.tabComponents.Text = "Componentes"
        Me.tabComponents.UseVisualStyleBackColor = True
        '
        'gridComponents
        '
        Me.gridComponents.Location = New System.Drawing.Point(6, 3)
        Me.gridComponents.Name = "gridComponents"
        Me.gridComponents.Size = New System.Drawing.Size(981, 520)
        Me.gridComponents.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.picSectors)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1047, 546)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Sectores"
        '
        'picSectors
        '
        Me.picSectors.Location = New System.Drawing.Point(21, 22)
        Me.picSectors.Name = "picSectors"
        Me.picSectors.Size = New System.Drawing.Size(876, 499)
        Me.picSectors.TabIndex = 0
        Me.picSectors.TabStop = False
        '
        'labTicker
        '
        Me.labTicker.AutoSize = True
        Me.labTicker.Location = New System.Drawing.Point(58, 12)
        Me.labTicker.Name = "labTicker"
        Me.labTicker.Size = New System.Drawing.Size(37, 13)
        Me.labTicker.TabIndex = 4
        Me.labTicker.Text = "Label4"
        '
        'labName
        '
        Me.labName.AutoSize = True
        Me.labName.Location = New System.Drawing.Point(64, 33)
        Me.labName.Name = "labName"
        Me.labName.Size = New System.Drawing.Size(37, 13)
        Me.labName.TabIndex = 5
        Me.labName.Text = "Label4"
        '
        'labCant
        '
        Me.labCant.AutoSize = True
        Me.labCant.Location = New System.Drawing.Point(101, 54)
        Me.labCant.Name = "labCant"
        Me.labCant.Size = New System.Drawing.Size(37, 13)
        Me.labCant.TabIndex = 6
        Me.labCant.Text = "Label4"
        '
        'indexInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.labCant)
        Me.Controls.Add(Me.labName)
        Me.Controls.Add(Me.labTicker)
        Me.Controls.Add(Me.tabGraphics)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "indexInfo"
        Me.Size = New System.Drawing.Size(1117, 674)
        Me.tabGraphics.ResumeLayout(False)
        Me.tabComponents.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.picSectors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tabGraphics As System.Windows.Forms.TabControl
    Friend WithEvents tabComponents As System.Windows.Forms.TabPage
    Friend WithEvents gridComponents As SelbeNorUserControls.TickersGridUC
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents labTicker As System.Windows.Forms.Label
    Friend WithEvents labName As System.Windows.Forms.Label
    Friend WithEvents labCant As System.Windows.Forms.Label
    Friend WithEvents picSectors As System.Windows.Forms.PictureBox

End Class
