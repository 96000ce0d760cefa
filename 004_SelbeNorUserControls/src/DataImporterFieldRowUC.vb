''' <summary>
''' Lays out one row of import-preview cells: each value becomes an auto-sized label at 140 pixels
''' per column, followed by a one-pixel black separator as tall as the control is at construction.
''' When titles is true, the labels are bold and each gets a stretched-image button that copies
''' butHistoEx's image and whose Tag holds the column index; clicking it raises clickHistogram with
''' that index. For column 2, the label sits at 290, its button at 380 and the separator at 420.
''' </summary>
Public Class DataImporterFieldRowUC

    Public Event clickHistogram(ByVal column As Integer)

    Public Sub New(ByVal values() As String, ByVal titles As Boolean)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

        Dim i As Integer
        Dim cont As Label
        Dim boton As Button
        For i = 0 To values.Length() - 1

            cont = New Label
            cont.Text = values(i)
            cont.AutoSize = True
            cont.Left = i * 140 + 10

            If (titles) Then
                cont.Font = New Font(cont.Font, FontStyle.Bold)
                boton = New Button
                boton.Height = 20
                boton.Width = 32

                boton.Top = 0
                boton.Left = cont.Left + 90
                boton.Tag = i
                boton.BackgroundImage = butHistoEx.BackgroundImage()

                boton.BackgroundImageLayout = ImageLayout.Stretch

                boton.Text = String.Empty
                AddHandler boton.Click, AddressOf clickHistograma
                Me.Controls.Add(boton)
            End If
            Me.Controls.Add(cont)

            cont = New Label
            cont.Width = 1
            cont.Top = 0
            cont.Height = Me.Height()
            cont.BackColor = System.Drawing.Color.Black
            cont.Left = i * 140 + 140
            Me.Controls.Add(cont)

        Next i

    End Sub

    Public Sub clickHistograma(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent clickHistogram(sender.Tag)
    End Sub

    Private Sub DataImporterFieldRowUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
