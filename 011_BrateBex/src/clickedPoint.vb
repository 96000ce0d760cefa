' Pairs a chart point with an instrument and a drawn flag, all four set by the constructor. view
' and viewY start at zero, and realXY stays unset.
Imports System.Drawing
Imports DortaRio

Public Class clickedPoint

    Public x As Integer
    Public y As Integer
    Public inst As instrumento
    Public dibujado As Boolean
    Public view As Integer = 0
    Public viewY As Integer = 0
    Public realXY As PointF
    Public Sub New(ByVal _x As Integer, ByVal _y As Integer, ByVal _inst As Object, ByVal _dibujado As Boolean)
        MyBase.New()
        x = _x
        y = _y
        inst = _inst
        dibujado = _dibujado
    End Sub

End Class
