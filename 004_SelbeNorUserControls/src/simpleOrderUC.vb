Imports DortaRio

''' <summary>
''' The simple-order page of tradingOrder: a new operation row of TickersRowUC (operation, ticker,
''' quantity, price and commission with the total). configure presets the ticker and the price; the
''' saved operation is booked in Portfolio.xml, the portfolio that MiviDex's portfolio window reads.
''' </summary>
Public Class simpleOrderUC
    Inherits UserControl

    Private WithEvents row As New TickersRowUC

    Public Sub New()
        row.type = rowType.operation
        row.configureControl()
        Me.AutoSize = True
        Me.Controls.Add(row)
    End Sub

    Public Sub configure(ByVal ticker As String, ByVal price As Double)
        CType(row.panTickerSelection.Controls(0), tickerSelectionUC).ticker.Text = ticker
        row.txtPrecioOper.Text = price
    End Sub

    ''' <summary>
    ''' The operation is added to the operations read from Portfolio.xml and the file is written back;
    ''' then the order dialog closes.
    ''' </summary>
    Private Sub book(ByVal oper As PortfolioOperation) Handles row.saveItem
        Dim p As New Portfolio
        p.getOperations.Tables(0).Merge(oper.getDt)
        p.saveAsXML()
        Me.FindForm.Close()
    End Sub
End Class
