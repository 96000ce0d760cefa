<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TickersGridUC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TickersGridUC))
        Me.panTickers = New System.Windows.Forms.Panel()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.bDerecha = New System.Windows.Forms.Button()
        Me.bIzquierda = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.labCantResultados = New System.Windows.Forms.Label()
        Me.panHeader = New System.Windows.Forms.Panel()
        Me.cmdSearch = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.labSearch = New System.Windows.Forms.Label()
        Me.labPaginas = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.labPagina = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.panHeader.SuspendLayout()
        Me.SuspendLayout()
        '
        'panTickers
        '
        Me.panTickers.AutoScroll = True
        Me.panTickers.Location = New System.Drawing.Point(3, 44)
        Me.panTickers.Name = "panTickers"
        Me.panTickers.Size = New System.Drawing.Size(955, 535)
        Me.panTickers.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(-201, 33)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(1160, 3)
        Me.Label32.TabIndex = 81
        '
        'bDerecha
        '
        Me.bDerecha.BackgroundImage = CType(resources.GetObject("bDerecha.BackgroundImage"), System.Drawing.Image)
        Me.bDerecha.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bDerecha.Location = New System.Drawing.Point(925, 7)
        Me.bDerecha.Name = "bDerecha"
        Me.bDerecha.Size = New System.Drawing.Size(30, 23)
        Me.bDerecha.TabIndex = 0
        Me.bDerecha.UseVisualStyleBackColor = True
        '
        'bIzquierda
        '
        Me.bIzquierda.BackgroundImage = CType(resources.GetObject("bIzquierda.BackgroundImage"), System.Drawing.Image)
        Me.bIzquierda.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bIzquierda.Location = New System.Drawing.Point(889, 7)
        Me.bIzquierda.Name = "bIzquierda"
        Me.bIzquierda.Size = New System.Drawing.Size(30, 23)
        Me.bIzquierda.TabIndex = 1
        Me.bIzquierda.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(557, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 13)
        Me.Label1.TabIndex = 82
        Me.Label1.Text = "Total resultados:"
        '
        'labCantResultados
        '
        Me.labCantResultados.AutoSize = True
        Me.labCantResultados.Location = New System.Drawing.Point(661, 12)
        Me.labCantResultados.Name = "labCantResultados"
        Me.labCantResultados.Size = New System.Drawing.Size(27, 13)
        Me.labCantResultados.TabIndex = 83
        Me.labCantResultados.Text = "2805"
        '
        'panHeader
        '
        Me.panHeader.Controls.Add(Me.cmdSearch)
        Me.panHeader.Controls.Add(Me.txtSearch)
        Me.panHeader.Controls.Add(Me.labSearch)
        Me.panHeader.Controls.Add(Me.labPaginas)
        Me.panHeader.Controls.Add(Me.Label2)
        Me.panHeader.Controls.Add(Me.labPagina)
        Me.panHeader.Controls.Add(Me.Label3)
        Me.panHeader.Controls.Add(Me.labCantResultados)
        Me.panHeader.Controls.Add(Me.Label1)
        Me.panHeader.Controls.Add(Me.bDerecha)
        Me.panHeader.Controls.Add(Me.bIzquierda)
        Me.panHeader.Controls.Add(Me.Label32)
        Me.panHeader.Location = New System.Drawing.Point(2, -5)
        Me.panHeader.Name = "panHeader"
        Me.panHeader.Size = New System.Drawing.Size(955, 43)
        Me.panHeader.TabIndex = 0
        Me.panHeader.Visible = False
        '
        'cmdSearch
        '
        Me.cmdSearch.BackgroundImage = CType(resources.GetObject("cmdSearch.BackgroundImage"), System.Drawing.Image)
        Me.cmdSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSearch.Location = New System.Drawing.Point(205, 8)
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(68, 23)
        Me.cmdSearch.TabIndex = 89
        Me.cmdSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(59, 10)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(140, 20)
        Me.txtSearch.TabIndex = 0
        '
        'labSearch
        '
        Me.labSearch.AutoSize = True
        Me.labSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labSearch.Location = New System.Drawing.Point(3, 12)
        Me.labSearch.Name = "labSearch"
        Me.labSearch.Size = New System.Drawing.Size(50, 13)
        Me.labSearch.TabIndex = 88
        Me.labSearch.Text = "Buscar:"
        '
        'labPaginas
        '
        Me.labPaginas.AutoSize = True
        Me.labPaginas.Location = New System.Drawing.Point(858, 12)
        Me.labPaginas.Name = "labPaginas"
        Me.labPaginas.Size = New System.Drawing.Size(22, 13)
        Me.labPaginas.TabIndex = 87
        Me.labPaginas.Text = "191"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(821, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 86
        Me.Label2.Text = "de"
        '
        'labPagina
        '
        Me.labPagina.AutoSize = True
        Me.labPagina.Location = New System.Drawing.Point(788, 12)
        Me.labPagina.Name = "labPagina"
        Me.labPagina.Size = New System.Drawing.Size(27, 13)
        Me.labPagina.TabIndex = 85
        Me.labPagina.Text = "2805"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(736, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 13)
        Me.Label3.TabIndex = 84
        Me.Label3.Text = "Página:"
        '
        'TickersGridUC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.panHeader)
        Me.Controls.Add(Me.panTickers)
        Me.Name = "TickersGridUC"
        Me.Size = New System.Drawing.Size(961, 582)
        Me.panHeader.ResumeLayout(False)
        Me.panHeader.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panTickers As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents bIzquierda As System.Windows.Forms.Button
    Friend WithEvents bDerecha As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents labCantResultados As System.Windows.Forms.Label
    Friend WithEvents panHeader As System.Windows.Forms.Panel
    Friend WithEvents cmdSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents labSearch As System.Windows.Forms.Label
    Friend WithEvents labPaginas As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents labPagina As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label

End Class
