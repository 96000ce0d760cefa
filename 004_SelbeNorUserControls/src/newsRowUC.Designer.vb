<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class newsRowUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(newsRowUC))
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.labTitle = New System.Windows.Forms.Label
        Me.txtTexto = New System.Windows.Forms.TextBox
        Me.cmdAbrirWeb = New System.Windows.Forms.Button
        Me.cmdAbrir = New System.Windows.Forms.Button
        Me.cmdOcultar = New System.Windows.Forms.Button
        Me.txtUrl = New System.Windows.Forms.Label
        Me.cmdGuardar = New System.Windows.Forms.Button
        Me.web = New System.Windows.Forms.WebBrowser
        Me.txtHtml = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(3, 3)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'labTitle
        '
        Me.labTitle.AutoSize = True
        Me.labTitle.Location = New System.Drawing.Point(24, 4)
        Me.labTitle.Name = "labTitle"
        Me.labTitle.Size = New System.Drawing.Size(33, 13)
        Me.labTitle.TabIndex = 1
        Me.labTitle.Text = "Label1"
        '
        'txtTexto
        '
        Me.txtTexto.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtTexto.Location = New System.Drawing.Point(27, 25)
        Me.txtTexto.Multiline = True
        Me.txtTexto.Name = "txtTexto"
        Me.txtTexto.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTexto.Size = New System.Drawing.Size(895, 219)
        Me.txtTexto.TabIndex = 2
        Me.txtTexto.Visible = False
        '
        'cmdAbrirWeb
        '
        Me.cmdAbrirWeb.BackgroundImage = CType(resources.GetObject("cmdAbrirWeb.BackgroundImage"), System.Drawing.Image)
        Me.cmdAbrirWeb.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAbrirWeb.Location = New System.Drawing.Point(766, 2)
        Me.cmdAbrirWeb.Name = "cmdAbrirWeb"
        Me.cmdAbrirWeb.Size = New System.Drawing.Size(75, 17)
        Me.cmdAbrirWeb.TabIndex = 62
        Me.cmdAbrirWeb.UseVisualStyleBackColor = True
        '
        'cmdAbrir
        '
        Me.cmdAbrir.BackgroundImage = CType(resources.GetObject("cmdAbrir.BackgroundImage"), System.Drawing.Image)
        Me.cmdAbrir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAbrir.Location = New System.Drawing.Point(847, 2)
        Me.cmdAbrir.Name = "cmdAbrir"
        Me.cmdAbrir.Size = New System.Drawing.Size(75, 17)
        Me.cmdAbrir.TabIndex = 63
        Me.cmdAbrir.UseVisualStyleBackColor = True
        '
        'cmdOcultar
        '
        Me.cmdOcultar.BackgroundImage = CType(resources.GetObject("cmdOcultar.BackgroundImage"), System.Drawing.Image)
        Me.cmdOcultar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOcultar.Location = New System.Drawing.Point(847, 250)
        Me.cmdOcultar.Name = "cmdOcultar"
        Me.cmdOcultar.Size = New System.Drawing.Size(75, 17)
        Me.cmdOcultar.TabIndex = 64
        Me.cmdOcultar.UseVisualStyleBackColor = True
        '
        'txtUrl
        '
        Me.txtUrl.AutoSize = True
        Me.txtUrl.Location = New System.Drawing.Point(356, 4)
        Me.txtUrl.Name = "txtUrl"
        Me.txtUrl.Size = New System.Drawing.Size(0, 13)
        Me.txtUrl.TabIndex = 65
        Me.txtUrl.Visible = False
        '
        'cmdGuardar
        '
        Me.cmdGuardar.BackgroundImage = CType(resources.GetObject("cmdGuardar.BackgroundImage"), System.Drawing.Image)
        Me.cmdGuardar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdGuardar.Location = New System.Drawing.Point(687, 2)
        Me.cmdGuardar.Name = "cmdGuardar"
        Me.cmdGuardar.Size = New System.Drawing.Size(75, 17)
        Me.cmdGuardar.TabIndex = 66
        Me.cmdGuardar.UseVisualStyleBackColor = True
        '
        'web
        '
        Me.web.Location = New System.Drawing.Point(27, 25)
        Me.web.MinimumSize = New System.Drawing.Size(20, 20)
        Me.web.Name = "web"
        Me.web.Size = New System.Drawing.Size(895, 219)
        Me.web.TabIndex = 67
        '
        'txtHtml
        '
        Me.txtHtml.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.txtHtml.Location = New System.Drawing.Point(27, 211)
        Me.txtHtml.Multiline = True
        Me.txtHtml.Name = "txtHtml"
        Me.txtHtml.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHtml.Size = New System.Drawing.Size(895, 33)
        Me.txtHtml.TabIndex = 68
        Me.txtHtml.Visible = False
        '
        'newsRowUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtHtml)
        Me.Controls.Add(Me.cmdGuardar)
        Me.Controls.Add(Me.txtUrl)
        Me.Controls.Add(Me.cmdOcultar)
        Me.Controls.Add(Me.cmdAbrir)
        Me.Controls.Add(Me.cmdAbrirWeb)
        Me.Controls.Add(Me.txtTexto)
        Me.Controls.Add(Me.labTitle)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.web)
        Me.Name = "newsRowUC"
        Me.Size = New System.Drawing.Size(936, 22)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents labTitle As System.Windows.Forms.Label
    Friend WithEvents txtTexto As System.Windows.Forms.TextBox
    Friend WithEvents cmdAbrirWeb As System.Windows.Forms.Button
    Friend WithEvents cmdAbrir As System.Windows.Forms.Button
    Friend WithEvents cmdOcultar As System.Windows.Forms.Button
    Friend WithEvents txtUrl As System.Windows.Forms.Label
    Friend WithEvents cmdGuardar As System.Windows.Forms.Button
    Friend WithEvents web As System.Windows.Forms.WebBrowser
    Friend WithEvents txtHtml As System.Windows.Forms.TextBox

End Class
