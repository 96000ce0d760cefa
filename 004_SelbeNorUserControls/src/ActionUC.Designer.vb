<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActionUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActionUC))
        Me.picType = New System.Windows.Forms.PictureBox()
        Me.labTicker = New System.Windows.Forms.Label()
        Me.txtCant = New System.Windows.Forms.TextBox()
        Me.panMove = New System.Windows.Forms.Panel()
        Me.picError = New System.Windows.Forms.PictureBox()
        Me.cmdDelete = New System.Windows.Forms.Button()
        Me.panAction = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtComision = New System.Windows.Forms.TextBox()
        Me.panOper = New System.Windows.Forms.Panel()
        Me.panSMS = New System.Windows.Forms.Panel()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panMail = New System.Windows.Forms.Panel()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.panSonido = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtSound = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.picType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMove.SuspendLayout()
        CType(Me.picError, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panAction.SuspendLayout()
        Me.panOper.SuspendLayout()
        Me.panSMS.SuspendLayout()
        Me.panMail.SuspendLayout()
        Me.panSonido.SuspendLayout()
        Me.SuspendLayout()
        '
        'picType
        '
        Me.picType.Image = CType(resources.GetObject("picType.Image"), System.Drawing.Image)
        Me.picType.Location = New System.Drawing.Point(1, 1)
        Me.picType.Name = "picType"
        Me.picType.Size = New System.Drawing.Size(31, 40)
        Me.picType.TabIndex = 0
        Me.picType.TabStop = False
        '
        'labTicker
        '
        Me.labTicker.AllowDrop = True
        Me.labTicker.AutoSize = True
        Me.labTicker.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labTicker.Location = New System.Drawing.Point(3, 0)
        Me.labTicker.Name = "labTicker"
        Me.labTicker.Size = New System.Drawing.Size(52, 13)
        Me.labTicker.TabIndex = 1
        Me.labTicker.Text = "Comprar"
        '
        'txtCant
        '
        Me.txtCant.Location = New System.Drawing.Point(87, 19)
        Me.txtCant.Name = "txtCant"
        Me.txtCant.Size = New System.Drawing.Size(49, 20)
        Me.txtCant.TabIndex = 2
        '
        'panMove
        '
        Me.panMove.BackColor = System.Drawing.SystemColors.GrayText
        Me.panMove.Controls.Add(Me.picError)
        Me.panMove.Controls.Add(Me.cmdDelete)
        Me.panMove.Location = New System.Drawing.Point(-2, -4)
        Me.panMove.Name = "panMove"
        Me.panMove.Size = New System.Drawing.Size(21, 79)
        Me.panMove.TabIndex = 3
        '
        'picError
        '
        Me.picError.Image = CType(resources.GetObject("picError.Image"), System.Drawing.Image)
        Me.picError.Location = New System.Drawing.Point(3, 4)
        Me.picError.Name = "picError"
        Me.picError.Size = New System.Drawing.Size(19, 18)
        Me.picError.TabIndex = 8
        Me.picError.TabStop = False
        Me.picError.Visible = False
        '
        'cmdDelete
        '
        Me.cmdDelete.BackgroundImage = CType(resources.GetObject("cmdDelete.BackgroundImage"), System.Drawing.Image)
        Me.cmdDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdDelete.Location = New System.Drawing.Point(1, 58)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(20, 20)
        Me.cmdDelete.TabIndex = 6
        Me.cmdDelete.UseVisualStyleBackColor = True
        '
        'panAction
        '
        Me.panAction.AllowDrop = True
        Me.panAction.Controls.Add(Me.picType)
        Me.panAction.Location = New System.Drawing.Point(26, 2)
        Me.panAction.Name = "panAction"
        Me.panAction.Size = New System.Drawing.Size(31, 40)
        Me.panAction.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AllowDrop = True
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Numero de Acciones"
        '
        'Label2
        '
        Me.Label2.AllowDrop = True
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(3, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Cota Comision"
        '
        'txtComision
        '
        Me.txtComision.Location = New System.Drawing.Point(87, 43)
        Me.txtComision.Name = "txtComision"
        Me.txtComision.Size = New System.Drawing.Size(49, 20)
        Me.txtComision.TabIndex = 7
        Me.txtComision.Text = "0"
        '
        'panOper
        '
        Me.panOper.Controls.Add(Me.labTicker)
        Me.panOper.Controls.Add(Me.txtComision)
        Me.panOper.Controls.Add(Me.txtCant)
        Me.panOper.Controls.Add(Me.Label2)
        Me.panOper.Controls.Add(Me.Label1)
        Me.panOper.Location = New System.Drawing.Point(59, 2)
        Me.panOper.Name = "panOper"
        Me.panOper.Size = New System.Drawing.Size(156, 72)
        Me.panOper.TabIndex = 8
        '
        'panSMS
        '
        Me.panSMS.Controls.Add(Me.txtPhone)
        Me.panSMS.Controls.Add(Me.Label3)
        Me.panSMS.Location = New System.Drawing.Point(59, 1)
        Me.panSMS.Name = "panSMS"
        Me.panSMS.Size = New System.Drawing.Size(156, 72)
        Me.panSMS.TabIndex = 9
        Me.panSMS.Visible = False
        '
        'txtPhone
        '
        Me.txtPhone.Location = New System.Drawing.Point(6, 34)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(130, 20)
        Me.txtPhone.TabIndex = 8
        '
        'Label3
        '
        Me.Label3.AllowDrop = True
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Telefono :"
        '
        'panMail
        '
        Me.panMail.Controls.Add(Me.txtMail)
        Me.panMail.Controls.Add(Me.Label4)
        Me.panMail.Location = New System.Drawing.Point(59, 1)
        Me.panMail.Name = "panMail"
        Me.panMail.Size = New System.Drawing.Size(156, 72)
        Me.panMail.TabIndex = 10
        Me.panMail.Visible = False
        '
        'txtMail
        '
        Me.txtMail.Location = New System.Drawing.Point(6, 34)
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(130, 20)
        Me.txtMail.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AllowDrop = True
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(3, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Mail"
        '
        'panSonido
        '
        Me.panSonido.Controls.Add(Me.Button1)
        Me.panSonido.Controls.Add(Me.txtSound)
        Me.panSonido.Controls.Add(Me.Label5)
        Me.panSonido.Location = New System.Drawing.Point(59, 1)
        Me.panSonido.Name = "panSonido"
        Me.panSonido.Size = New System.Drawing.Size(156, 72)
        Me.panSonido.TabIndex = 11
        Me.panSonido.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(123, 34)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(19, 23)
        Me.Button1.TabIndex = 9
        Me.Button1.UseVisualStyleBackColor = True
        '
        'txtSound
        '
        Me.txtSound.Location = New System.Drawing.Point(6, 34)
        Me.txtSound.Name = "txtSound"
        Me.txtSound.Size = New System.Drawing.Size(110, 20)
        Me.txtSound.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AllowDrop = True
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(3, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Sonido"
        '
        'ActionUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.panMail)
        Me.Controls.Add(Me.panSMS)
        Me.Controls.Add(Me.panOper)
        Me.Controls.Add(Me.panAction)
        Me.Controls.Add(Me.panMove)
        Me.Controls.Add(Me.panSonido)
        Me.Name = "ActionUC"
        Me.Size = New System.Drawing.Size(215, 75)
        CType(Me.picType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMove.ResumeLayout(False)
        CType(Me.picError, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panAction.ResumeLayout(False)
        Me.panOper.ResumeLayout(False)
        Me.panOper.PerformLayout()
        Me.panSMS.ResumeLayout(False)
        Me.panSMS.PerformLayout()
        Me.panMail.ResumeLayout(False)
        Me.panMail.PerformLayout()
        Me.panSonido.ResumeLayout(False)
        Me.panSonido.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picType As System.Windows.Forms.PictureBox
    Friend WithEvents labTicker As System.Windows.Forms.Label
    Friend WithEvents txtCant As System.Windows.Forms.TextBox
    Friend WithEvents panMove As System.Windows.Forms.Panel
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents panAction As System.Windows.Forms.Panel
    Friend WithEvents picError As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtComision As System.Windows.Forms.TextBox
    Friend WithEvents panOper As System.Windows.Forms.Panel
    Friend WithEvents panSMS As System.Windows.Forms.Panel
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents panMail As System.Windows.Forms.Panel
    Friend WithEvents txtMail As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents panSonido As System.Windows.Forms.Panel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtSound As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
