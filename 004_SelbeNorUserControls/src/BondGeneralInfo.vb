' Shows one bond's figures in labels and charts its history in a picture box. The constructor
' copies the bond's values into the labels and then draws the chart. Each radio button's
' CheckedChanged handler redraws the chart for the chosen series. BrateBex.dibujar.dibujarRetornos
' returns an image file path, and mostrarImagen loads that file into picReturns.
Imports SelbeNorDataRefresher
Imports BrateBex
Public Class BondGeneralInfo
    Dim bono As DortaRio.Bono

    Public Sub New(ByVal bono As DortaRio.Bono)
        MyClass.InitializeComponent()
        ' Inicializamos los valores 
        Me.bono = bono
        Me.labTicker.Text = bono.ticker
        Me.labCuponesXAno.Text = bono.cuponesXano
        Me.labFechaemision.Text = bono.fechaEmision
        Me.labTasa.Text = bono.tasa
        Me.labTipo.Text = bono.strType
        ' The yield is scaled to a percent with two decimals, so 0.0734 becomes "7.34 %".
        Me.labTIR.Text = Format(bono.getTir(0, Date.MinValue) * 100, "0.00") + " %"
        Me.labMDuration.Text = Format(bono.getMDuration(), "0.00")
        Me.labPrecio.Text = bono.price
        Me.labDatePrice.Text = bono.datePrice
        Me.labIntCorridos.Text = Format(bono.getInteresesCorridos, "0.00000")
        Me.labValoTecnico.Text = Format(bono.getValorTecnico(), "0.00000")
        Me.labPrecioClean.Text = Format(bono.getPrecioClean(), "0.00000")


        Me.labMoneda.Text = IIf(bono.pesos, "$", "$usd")
        ' Shows the share still outstanding, so an amortized value of 25 displays as 75.
        Me.labPorcAmortizado.Text = 100 - bono.getPorcAmortizado


        Me.labParidad.Text = bono.getParidad
        Me.labCuponCorriente.Text = bono.getCuponCorriente()

        Me.actualizarCoordenadas()
    End Sub

    Private Sub actualizarCoordenadas()
        If Not bono Is Nothing Then
            ' criterios
            Dim returnsConfig As New ReturnsConfig()
            returnsConfig.EndXVolatilidades = 868
            returnsConfig.EndXVolatilidadesCuadricula = 878 + 4
            returnsConfig.EndYVolatilidades = 230
            returnsConfig.StartXVolatilidades = 10
            returnsConfig.StartYVolatilidades = 10
            returnsConfig.priceField = "price"
            returnsConfig.showEjeY = True
            returnsConfig.showEjeX = True
            returnsConfig.showCuadricula = True


            Dim listadoRetornosSimultaneos As New ArrayList()

            ' If no option is checked, nothing is drawn and the picture stays unchanged.
            If Me.optPrecios.Checked Then
                listadoRetornosSimultaneos.Add(bono.getHistoricalPriceDirty())
                listadoRetornosSimultaneos.Add(bono.getHistoricalPriceClean())

                ' Dirty prices are drawn first with the grid. The clean-price call reads
                ' picReturns.Image as set here, so this order matters.
                Me.mostrarImagen(BrateBex.dibujar.dibujarRetornos(bono.getHistoricalPriceDirty(), returnsConfig, listadoRetornosSimultaneos, Nothing, False, Nothing, Nothing))

                ' With the grid turned off and the colour set to red, the clean series is laid
                ' over the dirty one without drawing a second grid.
                returnsConfig.showCuadricula = False
                returnsConfig.colorReturns = Brushes.Red
                Me.mostrarImagen(BrateBex.dibujar.dibujarRetornos(bono.getHistoricalPriceClean(), returnsConfig, listadoRetornosSimultaneos, Me.picReturns.Image, True, Nothing, Nothing))

            ElseIf Me.optInteresesCorridos.Checked Then
                Me.mostrarImagen(BrateBex.dibujar.dibujarRetornos(bono.getHistoricalIntCorridos(), returnsConfig, Nothing, Nothing, False, Nothing, Nothing))

            ElseIf Me.optRendimiento.Checked Then
                Me.mostrarImagen(BrateBex.dibujar.dibujarRetornos(bono.getHistoricalTIR(), returnsConfig, Nothing, Nothing, False, Nothing, Nothing))
            End If
        End If
    End Sub

    Private Sub mostrarImagen(ByVal ruta As String)
        Dim anterior As Image = Me.picReturns.Image
        ' The file image is copied into a new Bitmap and then disposed, so picReturns does not
        ' keep the file open.
        Using desdeArchivo As Image = Image.FromFile(ruta)
            Me.picReturns.Image = New Bitmap(desdeArchivo)
        End Using
        ' The previous image is disposed only after the new one is assigned, so the control never
        ' shows a disposed image.
        If Not anterior Is Nothing Then anterior.Dispose()
    End Sub

    Private Sub BondGeneralInfo_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub labPrecio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles labPrecio.Click

    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being unchecked as well as the one being checked, so
    ''' switching options can run the redraw twice.
    ''' </summary>
    Private Sub optPrecios_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optPrecios.CheckedChanged
        Me.actualizarCoordenadas()
    End Sub

    Private Sub optInteresesCorridos_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optInteresesCorridos.CheckedChanged
        Me.actualizarCoordenadas()
    End Sub

    Private Sub optRendimiento_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optRendimiento.CheckedChanged
        Me.actualizarCoordenadas()
    End Sub

    Private Sub picReturns_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picReturns.Click

    End Sub
End Class
