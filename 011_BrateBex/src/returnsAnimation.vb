' Animates markers that slide along the coloured lines of a chart image and raises each frame
' through animateTic. animate stores the inputs and starts animateThread on a new thread, then
' returns at once. The thread gets the line colours from findColors and, at each step, uses
' findPixelSame to find where each colour's line lies at the current x. It then draws a circle and
' crosshair there. Handlers of animateTic run on that worker thread.
Imports SelbeNorUtils
Imports System.Threading
Public Class returnsAnimation
    Public Event animateTic(ByVal Pic As Bitmap)
    Private FileSource As String
    Private confPF As ReturnsConfig
    Private confA As returnsAnimationConfig
    Public Function animate(ByVal pic As String, ByVal confPic As ReturnsConfig, ByVal confAnim As returnsAnimationConfig)
        Me.FileSource = pic
        Me.confPF = confPic
        confA = confAnim
        Dim t As New Thread(AddressOf animateThread)
        t.Start()
        Return True
    End Function
    Private Sub drawGrillaAnimation(ByRef gr As Graphics)
        For i As Integer = 0 To 200
            gr.DrawLine(Pens.Gray, i * 12, 0, i * 12, 1000)
        Next
        For i As Integer = 0 To 200
            gr.DrawLine(Pens.Gray, 0, i * 12, 1000, i * 12)
        Next
    End Sub
    Public Sub animateThread()
        Dim frame As Bitmap
        Dim sourceImage As Bitmap
        Dim oldImg As Bitmap
        Dim frameGraphics As Graphics
        sourceImage = New Bitmap(Me.FileSource)
        ' All colour lookups read this untouched copy, so markers drawn on frames never affect the
        ' later searches.
        oldImg = sourceImage.Clone
        Dim arrColor As ArrayList
        frameGraphics = Graphics.FromImage(sourceImage)
        arrColor = Me.findColors(oldImg)
        Dim ReturnIncrement = 2
        Dim size = 5
        ' The steps continue until a marker has crossed the whole width, moving two pixels per
        ' step.
        For i As Integer = 1 To sourceImage.Width / ReturnIncrement
            ' A fresh copy is made on odd steps only. The next even step draws onto that same
            ' copy.
            If i Mod 2 = 1 Then
                frame = sourceImage.Clone
                frameGraphics = Graphics.FromImage(frame)
            End If
            Dim colorIndex As Integer = 0
            For Each color As Object In arrColor
                Dim x1, y1 As Integer
                ' Colours at even positions sweep left to right and those at odd positions sweep
                ' right to left. With Width=400 and i=1, they sit at x=2 and x=398.
                If colorIndex Mod 2 = 0 Then
                    x1 = i * ReturnIncrement
                Else
                    x1 = (sourceImage.Width / ReturnIncrement - i) * ReturnIncrement
                End If
                y1 = findPixelSame(oldImg, x1, color)
                ' findPixelSame returns 0 when nothing matches, so a line whose match is at row 0
                ' is skipped as well.
                If y1 > 0 Then
                    Dim markerPen As New Pen(sourceImage.GetPixel(x1, y1))
                    markerPen.Width = 1
                    frameGraphics.DrawEllipse(markerPen, x1, y1 - size, size * 2, size * 2)
                    frameGraphics.DrawLine(markerPen, 0, y1, 1000, y1)
                    frameGraphics.DrawLine(markerPen, x1 + size, 0, x1 + size, 1000)
                End If
                colorIndex += 1
            Next
            ' Each copy is kept for two steps, so the same Bitmap is raised on two tics in a row,
            ' and the second tic carries the markers of both steps.
            RaiseEvent animateTic(frame)
            Thread.Sleep(15)
        Next
    End Sub
    Private Function findPixelSame(ByVal img1 As Bitmap, ByVal width As Integer, ByVal color As Object) As Integer
        'buscamos el punto para poder dibujarlo en la grafica corresponiente
        If width < img1.Width Then
            For i As Integer = 0 To img1.Height - 1
                ' Returns the topmost row whose ARGB value equals the colour. An x at or past the
                ' width returns 0.
                If img1.GetPixel(width, i).ToArgb() = color Then
                    Return i
                End If
            Next
        End If
        Return 0
    End Function
    Private Function findColors(ByVal img1 As Bitmap) As ArrayList
        Dim arr As New ArrayList
        For i As Integer = 0 To img1.Height - 1
            'buscamos los colores en el width indicado aquí es donde se bsucan los puntos
            If Not img1.GetPixel(50, i).Name = "0" And _
            Not img1.GetPixel(50, i).ToArgb = Color.White.ToArgb() And _
            Not img1.GetPixel(50, i).ToArgb = Color.Beige.ToArgb() And _
            Not img1.GetPixel(50, i).ToArgb() = Color.Black.ToArgb() Then
                If Not Me.findInArray(arr, img1.GetPixel(50, i).ToArgb()) Then
                    arr.Add(img1.GetPixel(50, i).ToArgb())
                End If
            End If
        Next
        Return arr
    End Function
    Private Function findInArray(ByVal arr As ArrayList, ByVal value As Object)
        Dim show As Object
        For Each show In arr
            ' Compares with late-bound equality on Object and stops at the first match.
            If show = value Then
                Return True
            End If
        Next
        Return False
    End Function
End Class
Public Class returnsAnimationConfig
End Class
