' Shows a stock ticker control in a small, movable window that stays on top of other windows.
' setControl places the ticker in the window and sizes the window to fit it. Double-clicking the
' ticker opens or closes a detail panel below it. Two sets of mouse handlers, one on the form and
' one on the header strip, share the same drag state, so the window can be dragged from either
' surface.
Imports System.Windows.Forms
Imports System.Drawing
Imports SelbeNorUserControls
Imports SelbeNorUserControlsC.MiviDex
Imports DortaRio

Public Class desktopTicker

    ''' <summary>
    ''' Declared WithEvents so that the double-click handler attaches to whatever control setControl
    ''' assigns here.
    ''' </summary>
    Private WithEvents _ctrl As panelStocksItemUC

    ''' <summary>
    ''' Tracks whether the detail panel is open, so each double-click switches between opening and
    ''' closing it.
    ''' </summary>
    Private _isExpanded As Boolean
    Private _mouseDown As Boolean               'set to TRUE when the cursor is down
    Private _offsetX As Integer                'X,Y - Offset into the drag
    Private _offsetY As Integer


    Sub New()
        _isExpanded = False
        InitializeComponent()
    End Sub

    
    Public Sub setControl(ByVal ctrl As Windows.Forms.Control)
        ' DirectCast throws if the control is not a panelStocksItemUC, because the double-click
        ' logic reads its instrument, ticker and lastPrice.
        _ctrl = DirectCast(ctrl, panelStocksItemUC)
        panTicker.Width = ctrl.Width
        panTicker.Height = ctrl.Height
        panTicker.Controls.Add(ctrl)
        ctrl.Visible = True
        ' The window width is the header strip plus the ticker, so a 30-wide header and a 200-wide
        ' ticker give a 230-wide window.
        Me.Width = panHeader.Width + panTicker.Width

    End Sub

    ''' <summary>
    ''' Shows the ticker on the desktop (the tutorial's setNewTicker); showTitle shows or hides the side strip.
    ''' </summary>
    Public Sub desktopMode()
        Me.Show()
    End Sub

    Public WriteOnly Property showTitle As Boolean
        Set(value As Boolean)
            panHeader.Visible = value
        End Set
    End Property

    Private Sub _ctrl_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ctrl.DoubleClick
        If Not _isExpanded Then
            ' Opening: the detail object for this instrument is widened to match the ticker, and
            ' the window grows by its height. For example, a 40-high window with a 120-high detail
            ' object becomes 160 high.
            _isExpanded = True
            'expand
            'get the trayinfoObject
            Dim trayInfoObject As iTrayBarInfoObject = SelbeNorUserControlsC.MiviDex.TrayBarInfoObjectUtils.getTrayBarObject(_ctrl.instrument)
            'change its size 
            CType(trayInfoObject, System.Windows.Forms.UserControl).Width = _ctrl.Width
            'change the form size
            Me.Height = Me.Height + CType(trayInfoObject, System.Windows.Forms.UserControl).Height
            'add the object to the upopuppanel
            Dim _stock As Object = instrumento.getInstrumentByInstrumentType(_ctrl.instrument, _ctrl.ticker, _ctrl.lastPrice)
            ' The detail object is refreshed with an instrument built from the ticker's instrument
            ' type, symbol and last price before it is shown.
            trayInfoObject.refresh(_stock)

            panInfoObject.Controls.Add(trayInfoObject)
            panInfoObject.Width = CType(trayInfoObject, System.Windows.Forms.UserControl).Width
            panInfoObject.Height = CType(trayInfoObject, System.Windows.Forms.UserControl).Height
        Else
            'contract
            _isExpanded = False
            ' Closing sets the window height to the ticker panel's height rather than subtracting
            ' the height that was added.
            Me.Height = panTicker.Height
            panInfoObject.Controls.Clear()
        End If
    End Sub


    Private Sub desktopTicker_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        ' On Deactivate and on Leave the window stays on top without taking focus back from
        ' the window that now has it.
        Me.TopMost = True
    End Sub

    Private Sub desktopTicker_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        Me.TopMost = True
    End Sub

    Private Sub desktopTicker_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.TopMost = True
    End Sub

    Private Sub desktopTicker_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        _mouseDown = True
        ' The offset is the cursor position inside the form at the moment of the press, and
        ' MouseMove measures movement from this point.
        _offsetX = e.Location.X
        _offsetY = e.Location.Y

    End Sub

    Private Sub desktopTicker_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If _mouseDown Then
            ' The new position is the current position plus how far the cursor moved from the
            ' pressed point. With Left at 100, an X offset of 10 and the cursor at 25, Left
            ' becomes 115.
            Dim newTop As Integer = Me.Top + e.Location.Y - _offsetY
            Dim newLeft As Integer = Me.Left + e.Location.X - _offsetX
            ' Each axis moves only when its new value is zero or more, so the window stops at the
            ' left and top screen edges while the other axis can still move.
            If newLeft >= 0 Then
                Me.Left = newLeft
            End If
            If newTop >= 0 Then
                Me.Top = newTop
            End If
        End If
    End Sub

    Private Sub desktopTicker_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        _mouseDown = False
    End Sub

    Private Sub panHeader_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panHeader.MouseDown
        ' Uses the same flag and offsets as the form handlers, with positions measured inside the
        ' header strip.
        _mouseDown = True
        _offsetX = e.Location.X
        _offsetY = e.Location.Y

    End Sub

    Private Sub panHeader_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panHeader.MouseMove
        If _mouseDown Then
            Dim newTop As Integer = Me.Top + e.Location.Y - _offsetY
            Dim newLeft As Integer = Me.Left + e.Location.X - _offsetX
            If newLeft >= 0 Then
                Me.Left = newLeft
            End If
            If newTop >= 0 Then
                Me.Top = newTop
            End If
        End If
    End Sub

    Private Sub panHeader_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panHeader.MouseUp
        _mouseDown = False
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        ' Hides the window instead of closing it, so the form and its ticker remain and
        ' desktopMode can show them again.
        Me.Hide()

    End Sub

    Private Sub cmdDelete_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

    End Sub

    Private Sub panTicker_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panTicker.Paint

    End Sub

    

    Private Sub panInfoObject_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panInfoObject.Paint

    End Sub
End Class
