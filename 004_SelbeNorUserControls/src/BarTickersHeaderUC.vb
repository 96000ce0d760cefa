''' <summary>
''' Lays out one page of tickers as a horizontal strip of BarTickersHeaderRowUC rows in panTickers
''' and forwards their clicks. Setting tickers calls fillGrid, which disposes the old rows and sets
''' pageCount to the ceiling of Count / pageSize. It then builds a row for each index from (page -
''' 1) * pageSize to page * pageSize - 1, stopping at the list's end, and starts each row where the
''' previous one ended. With 120 tickers, pageSize 50 and page 3, pageCount is 3 and indexes 100 to
''' 119 appear. A Nothing list leaves the old rows in place, and row events are re-raised unchanged.
''' </summary>
Public Class BarTickersHeaderUC

    Public _tickers As ArrayList
    Public page As Integer = 1
    Public pageCount As Integer
    Public pageSize As Integer = 50

    Private tickerRow As BarTickersHeaderRowUC
    Private tick As tickerOnGraph

    Public Event showItem(ByVal item As tickerOnGraph)
    Public Event deleteItem(ByVal item As tickerOnGraph)

    Public Property tickers() As ArrayList
        Get
            Return _tickers
        End Get
        Set(ByVal value As ArrayList)
            _tickers = value
            Me.fillGrid()
        End Set
    End Property

    Private Sub BarTickersHeaderUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Public Function fillGrid() As Object
        Dim i As Integer = 1
        Dim iLeft As Integer = 0
        If Not Me.tickers Is Nothing Then
            Dim oldRows(Me.panTickers.Controls.Count - 1) As System.Windows.Forms.Control
            Me.panTickers.Controls.CopyTo(oldRows, 0)
            Me.panTickers.Controls.Clear()
            For Each oldRow As System.Windows.Forms.Control In oldRows
                oldRow.Dispose()
            Next
            Me.pageCount = Math.Ceiling(Me.tickers.Count / Me.pageSize)
            For i = (Me.page - 1) * Me.pageSize To Me.page * Me.pageSize - 1

                If Me.tickers.Count <= i Then
                    Exit For
                End If
                tick = CType(Me.tickers(i), tickerOnGraph)
                Me.tickerRow = New BarTickersHeaderRowUC
                AddHandler tickerRow.deleteItem, AddressOf deleteTicker
                AddHandler tickerRow.showItem, AddressOf showTicker
                Me.tickerRow.tick = tick
                Me.tickerRow.Left = iLeft
                iLeft += Me.tickerRow.Width
                Me.panTickers.Controls.Add(Me.tickerRow)
            Next
        End If

        Return True
    End Function



    Private Sub deleteTicker(ByVal e As tickerOnGraph)
        RaiseEvent deleteItem(e)
    End Sub

    Private Sub showTicker(ByVal e As tickerOnGraph)
        RaiseEvent showItem(e)
    End Sub

    Private Sub panTickers_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panTickers.Paint

    End Sub
End Class
