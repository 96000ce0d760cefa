' Shows one bond's ticker, price and price date, its cash-flow table in a grid, and a bar chart of
' cash-flow totals for future pay dates. The constructor stores the bond and draws with rate 0,
' and the shared change handler redraws with the typed rate when discounting is checked.
Imports BrateBex
Imports SFO = DortaRio
Public Class BondCouponInfo
    Dim bono As SFO.Bono
    Public Sub New(ByVal _bono As SFO.Bono)
        bono = _bono
        InitializeComponent()
        dibujar(0)
    End Sub

    Private Sub dibujar(ByVal r As Double)
        Me.labTicker.Text = bono.ticker
        Me.labPrecio.Text = bono.price
        Me.labDatePrice.Text = bono.datePrice

        Dim barGraph As New BarChartConfig
        Dim cup As DataTable = bono.cashflows(0, True, r, True)

        Dim fechaDesc As New ArrayList
        Dim valCup As New ArrayList
        Me.grdCupones.DataSource = cup
        For Each cupon As DataRow In cup.Rows
            ' The grid keeps every row, but only pay dates later than now reach the chart.
            If CDate(cupon("Pay date")) > Now Then
                fechaDesc.Add(cupon("Pay date"))
                ' Labels use one decimal, so 2.456 shows as 2.5.
                valCup.Add(Format(CDbl(cupon("Total flows")), "0.0"))
            End If
        Next

        Dim varsOut As New ArrayList
        varsOut.Add("")
        Dim varsOutColor As New ArrayList
        varsOutColor.Add(Brushes.Orange)

        Dim varsIn As New ArrayList
        varsIn.Add(String.Empty)

        Dim series As New ArrayList
        Dim variable As New ArrayList
        variable.Add(valCup)
        ' Holds one variable whose values line up with the fechaDesc dates.
        series.Add(variable)

        barGraph.showVariablesOut = False
        barGraph.maxHeight = Me.picCupones.Height
        barGraph.posXVariablesIn = 10
        barGraph.showTickers = False
        barGraph.showYears = False
        barGraph.espacioEntreVariablesIn = 5
        barGraph.showLines = False
        barGraph.showValues = True
        picCupones.Image = Nothing
        picCupones.Load(BrateBex.dibujar.dibujarGraficoBarras(varsOut, varsIn, fechaDesc, series, varsOutColor, barGraph))

    End Sub
    Private Sub BondCouponInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' If the box is checked and the text is not numeric, neither branch runs and the previous
    ''' drawing stays.
    ''' </summary>
    Private Sub txtTasa_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTasa.TextChanged, chkDescontar.CheckedChanged
        ' Redraws with the typed rate while checked and numeric; with rate 0 when unchecked.
        If Me.chkDescontar.Checked And IsNumeric(Me.txtTasa.Text) Then
            dibujar(CDbl(Me.txtTasa.Text))
        ElseIf Not Me.chkDescontar.Checked Then
            dibujar(0)
        End If
    End Sub
End Class
