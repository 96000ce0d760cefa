''' <summary>
''' A layout of Main's window. Main reads the first set of names, ConfigTray the second (the
''' functions below, aliases of the first). Colours are "r,g,b". New() is the start layout (the home
''' layout 1), New(layout) the layouts 1-4 of the F-keys and the tray menu.
''' </summary>
Public Class Config
    Public backColor As String = "255,255,255", header As String = "254,141,3", newsColor As String = "144,128,58"
    Public labTitle As String = "SelbeNor", pathImage As String, LogoMini As String = ""
    Public Property width As Integer = 325
    Public height As Integer = 452, borderWidth As Integer = 5, type As Integer = 0, headerSize As Integer = 1, alwaysOnTop As Integer = 1
    Public colsPerRow As Byte = 2
    Public headerActive As Boolean = True, logo As Boolean = True, tray_position_top As Boolean = False, tray_position_right As Boolean = True
    Public panelLeftRightBottomVisible As Boolean = True, panelAutoScroll As Boolean = True

    Public Sub New()
        Me.New(1)
    End Sub

    ''' <summary>
    ''' 1 home (2 columns of tiles), 2 a wide strip without logo, 3 one column of list rows without
    ''' header search, 4 a large workspace of 5 columns at the top of the screen.
    ''' </summary>
    Public Sub New(layout As Integer)
        pathImage = AppDomain.CurrentDomain.BaseDirectory & "logo" & layout & ".png"
        Select Case layout
            Case 2 : width = 650 : height = 260 : colsPerRow = 4 : logo = False
            Case 3 : type = 1 : colsPerRow = 1 : headerSize = 0
            Case 4 : width = 800 : height = 560 : colsPerRow = 5 : tray_position_top = True : alwaysOnTop = 0
        End Select
    End Sub

    ''' <summary>
    ''' The order in which ConfigTray's Apply passes its fields (SiempreVisible before
    ''' MostrarBuscador).
    ''' </summary>
    Public Sub New(back As String, head As String, news As String, imageLogo As String, mini As String, titulo As String,
                   ancho As String, alto As String, columnas As String, typeView As Integer, collapseRight As Integer,
                   collapseTop As Integer, margen As String, mostrarBotonera As String, mostrarTitulo As String,
                   siempreVisible As String, mostrarBuscador As String)
        backColor = back : header = head : newsColor = news : pathImage = imageLogo : LogoMini = mini : labTitle = titulo
        width = ancho : height = alto : colsPerRow = columnas : type = typeView
        tray_position_right = collapseRight <> 0 : tray_position_top = collapseTop <> 0 : borderWidth = margen
        panelLeftRightBottomVisible = Boolean.Parse(mostrarBotonera) : headerActive = Boolean.Parse(mostrarTitulo)
        alwaysOnTop = IIf(Boolean.Parse(siempreVisible), 1, 0) : headerSize = IIf(Boolean.Parse(mostrarBuscador), 1, 0)
    End Sub

    Public Function HeaderColor() As String
        Return header
    End Function
    Public Function ImageLogo() As String
        Return pathImage
    End Function
    Public Function Titulo() As String
        Return labTitle
    End Function
    Public Function Ancho() As Integer
        Return width
    End Function
    Public Function Alto() As Integer
        Return height
    End Function
    Public Function ColumnsPerPage() As Byte
        Return colsPerRow
    End Function
    Public Function TypeView() As Integer
        Return type
    End Function
    Public Function collapseTabRight() As Integer
        Return IIf(tray_position_right, 1, 0)
    End Function
    Public Function collapseTabTop() As Integer
        Return IIf(tray_position_top, 1, 0)
    End Function
    Public Function MargenControl() As Integer
        Return borderWidth
    End Function
    Public Function MostrarBotonera() As String
        Return panelLeftRightBottomVisible.ToString()
    End Function
    Public Function MostrarTitulo() As String
        Return headerActive.ToString()
    End Function
    Public Function SiempreVisible() As String
        Return (alwaysOnTop <> 0).ToString()
    End Function
    Public Function MostrarBuscador() As String
        Return (headerSize <> 0).ToString()
    End Function
End Class
