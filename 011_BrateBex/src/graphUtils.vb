' Provides helpers for picture-based interfaces: one gives a DataTable the column layout used to
' record clickable objects, and the other makes small colour-swatch images.
Imports System.Drawing

Public Class graphUtils
    ''' <summary>
    ''' dt is ByRef, so a Nothing table is replaced by a new one that the caller receives. Only
    ''' missing columns are added; an existing column of the same name is kept whatever its type.
    ''' </summary>
    Public Shared Sub standarizeClickableObjects(ByRef dt As Data.DataTable)
        If dt Is Nothing Then dt = New Data.DataTable

        If Not dt.Columns.Contains("idObj") Then dt.Columns.Add("idObj", GetType(System.Int32))
        If Not dt.Columns.Contains("idGroup") Then dt.Columns.Add("idGroup", GetType(System.Int32))
        If Not dt.Columns.Contains("tipoObj") Then dt.Columns.Add("tipoObj", GetType(String))
        If Not dt.Columns.Contains("xCoord") Then dt.Columns.Add("xCoord", GetType(System.Int32))
        If Not dt.Columns.Contains("yCoord") Then dt.Columns.Add("yCoord", GetType(System.Int32))
        If Not dt.Columns.Contains("texto") Then dt.Columns.Add("texto", GetType(String))
    End Sub

    ''' <summary>
    ''' Returns a 25x16 bitmap filled with the colour. The Graphics and brush are disposed here, and
    ''' the caller owns the bitmap.
    ''' </summary>
    Public Shared Function getColorImage(ByVal col As Color) As Bitmap
        Dim img As New Bitmap(25, 16)
        Using gr As Graphics = Graphics.FromImage(img), br As New SolidBrush(col)
            gr.FillRectangle(br, 0, 0, 25, 16)
        End Using

        Return img
    End Function
End Class
