' Shows a DataTable as a paged stack of TickersRowUC row controls inside panTickers. fillGrid
' disposes the current rows, works out the page count and builds one row control per table row in
' the current page window, each placed below the last by its height. The row controls' events are
' raised again as this control's own showItem and saveItem. The paging buttons change page and
' call fillGrid again with the stored table, so a table must be filled before paging. selectedRows
' and the search button act on the row controls in panTickers.
Imports DortaRio

Public Class TickersGridUC

    Public type As tickerGridType
    ''' <summary>
    ''' One-based page number. fillGrid shows rows (page - 1) * pageSize through page * pageSize -
    ''' 1.
    ''' </summary>
    Public page As Integer = 1
    ''' <summary>
    ''' Set by fillGrid. For example, 120 rows with pageSize 50 gives Ceiling(2.4) = 3, and an empty
    ''' table gives 0.
    ''' </summary>
    Public pageCount As Integer
    Public pageSize As Integer = 50
    Event showItem(ByVal item As String)
    Event saveItem(ByVal oper As PortfolioOperation)
    Dim _showHeader As Boolean
    Dim ddata As DataTable
    Public columns As ArrayList
    Public widths As ArrayList
    Public id As String

    Public Property showHeader() As Boolean
        Get
            Return _showHeader
        End Get
        Set(ByVal value As Boolean)
            ' Hiding the header moves the rows panel up to y 1, and showing it moves the panel
            ' back to y 44, below the header.
            panHeader.Visible = value
            _showHeader = value
            If Not value Then
                panTickers.Location = New Point(3, 1)
            Else
                panTickers.Location = New Point(3, 44)
            End If
        End Set
    End Property
    Public Property data() As DataTable
        Get
            Return Me.ddata
        End Get
        Set(ByVal value As DataTable)
            Me.ddata = value
        End Set
    End Property

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub TickersGridUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Function fillGrid(ByVal _dt As DataTable)
        ddata = _dt

        ' Disposing a child removes it from panTickers.Controls, so index 0 moves on to the next
        ' row and the loop ends when the panel is empty.
        Do While panTickers.Controls.Count > 0
            panTickers.Controls(0).Dispose()
        Loop
        panTickers.Controls.Clear()

        pageCount = Math.Ceiling(_dt.Rows.Count / pageSize)
        Dim x As Integer = 1

        Me.labCantResultados.Text = _dt.Rows.Count

        ' This only shows the header. Nothing here hides it again when the table is empty.
        If _dt.Rows.Count > 0 And Me.showHeader Then
            panHeader.Visible = True
        End If

        ' For page 3 of 120 rows, x runs from 100, and Exit For stops it at 120. After the loop, x
        ' is the slot just past the last shown row, which showAddIcon uses.
        For x = (page - 1) * pageSize To page * pageSize - 1

            If _dt.Rows.Count <= x Then Exit For
            Dim row As DataRow = _dt.Rows(x)

            Dim t As New TickersRowUC
            AddHandler t.showItem, AddressOf showRow

            t.type = Me.type
            t.data = row
            t.columns = columns
            t.widths = widths
            t.configureControl()
            ' The offset within the page puts the first row of each page at Top 0.
            t.Top = ((x - (page - 1) * pageSize) * t.Height)

            panTickers.Controls.Add(t)


        Next

        showAddIcon(x)

        Me.labPagina.Text = page
        Me.labPaginas.Text = pageCount


        ' The buttons are enabled or disabled here on every refill, which keeps the click
        ' handlers' page changes between 1 and pageCount.
        bDerecha.Enabled = page < pageCount
        bIzquierda.Enabled = Not page = 1

        Return True

    End Function
    ''' <summary>
    ''' For operations grids only, this adds a beige blank row with no data after the shown rows.
    ''' Only this row has saveItem wired, and it also gets parentId.
    ''' </summary>
    Private Sub showAddIcon(ByVal row As Integer) 'codigo usado para agregar una fila de ADD en operaciones
        If Me.type = tickerGridType.operations Then

            Dim t As New TickersRowUC
            AddHandler t.showItem, AddressOf showRow
            AddHandler t.saveItem, AddressOf saveRow
            t.parentId = Me.id
            t.type = Me.type
            t.widths = Me.widths
            t.data = Nothing
            t.configureControl()
            t.Top = ((row - (page - 1) * pageSize) * t.Height)
            t.BackColor = Color.Beige
            panTickers.Controls.Add(t)

        End If
    End Sub
    Private Sub showRow(ByVal item As String)

        RaiseEvent showItem(item)

    End Sub
    Private Sub saveRow(ByVal oper As PortfolioOperation)

        RaiseEvent saveItem(oper)

    End Sub
    ''' <summary>
    ''' Returns the checkbox text of every checked row control on the current page.
    ''' </summary>
    Public Function selectedRows() As ArrayList
        Dim lista As New ArrayList


        For Each t As TickersRowUC In panTickers.Controls
            If t.chkTicker.Checked Then lista.Add(t.chkTicker.Text)
        Next

        Return lista


    End Function
    Public Function configureControl()

        Select Case Me.type
            Case tickerGridType.portfolioComponents

        End Select

    End Function

    Private Sub bIzquierda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bIzquierda.Click
        ' Lowers the page, then refills from the stored table.
        page -= 1
        fillGrid(ddata)
    End Sub

    Private Sub bDerecha_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDerecha.Click
        page += 1
        fillGrid(ddata)
    End Sub

    Private Sub panTickers_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panTickers.Paint

    End Sub

    Private Sub panHeader_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panHeader.Paint

    End Sub

    Public Sub hideSearch()
        labSearch.Visible = False
        txtSearch.Visible = False
        cmdSearch.Visible = False
    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' Each row control does its own search on the entered text.
        For Each t As TickersRowUC In panTickers.Controls
            t.doSearch(txtSearch.Text)
        Next
    End Sub

    Public Sub close()

        Me.Dispose()

    End Sub


End Class
