' Lays out and fills a grid of four ratios per year for one ticker, on top of EstadoContable. The
' constructor loads the ticker's "Ratio" data and sets the fields the layout uses. It then calls
' designMatrix before mapIntoMatrix, so labels and years are in place before values are mapped.
' getRowIndexByRowDescription links each ratio label to its header position.
Imports System.Drawing

Public Class Ratios
    Inherits EstadoContable

    Public Sub New(ByVal _ticker As String, ByVal years As Integer, ByVal _lastYear As Integer, ByVal _count As Integer, Optional ByVal _variablesDefinidas As ArrayList = Nothing)
        dt = RenveDex.tickerDAL.getData(_ticker, "Ratio")
        count = _count
        ticker = _ticker
        Me.lastYear = _lastYear
        Me.variablesDefinidas = _variablesDefinidas

        designMatrix(lastYear)
        mapIntoMatrix(dt, Me.lastYear)
    End Sub
    Protected Overrides Sub designMatrix(ByVal lastYear As Integer)
        fontStandard = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Pixel, 0)
        colorStandard = definirColor()
        Dim colorBorder As System.Drawing.Pen = New Pen(Color.FromArgb(0, 128, 158), 1)
        Dim fontTitulo As New Font(fontStandard.FontFamily, 13, FontStyle.Bold, GraphicsUnit.World)
        Dim fontSubtitulo As New Font(fontStandard.FontFamily, 11, FontStyle.Underline, GraphicsUnit.World)
        matrix(0, 0) = "Ratios"
        Me.formatMatrixFont(0, 0) = fontTitulo
        matrix(0, 1) = String.Empty
        matrix(0, 2) = String.Empty
        matrix(0, 3) = String.Empty
        matrix(0, 4) = String.Empty

        matrix(0, 5) = "PE"
        matrix(0, 6) = "P/BV"
        matrix(0, 7) = "ROE"
        matrix(0, 8) = "ROA"

        ' Years count down from the year before lastYear: with lastYear L, row 1 holds L-1 and row
        ' 11 holds L-11, and column 3 repeats the ticker.
        For i As Integer = 1 To 11
            matrix(i, 2) = lastYear - i
            matrix(i, 3) = Me.ticker

        Next
        For i As Integer = 0 To 10
            Me.formatMatrixColor(0, i) = colorBorder
        Next
    End Sub
    ''' <summary>
    ''' The four labels return the header positions 5 to 8 set in designMatrix; any other
    ''' description is passed to getRowIndexByRowDescriptionVariable.
    ''' </summary>
    Protected Overrides Function getRowIndexByRowDescription(ByVal description As String)
        Dim myIndex As Integer = -1
        Dim desString As String = description
        If desString = "PE" Then
            myIndex = 5
        ElseIf desString = "P/BV" Then
            myIndex = 6
        ElseIf desString = "ROE" Then
            myIndex = 7
        ElseIf desString = "ROA" Then
            myIndex = 8

        End If
        If myIndex = -1 Then
            Dim tmpIndex As Integer = getRowIndexByRowDescriptionVariable(description)
            myIndex = tmpIndex
        End If
        Return myIndex
    End Function
    Protected Overrides Function getRowsWithValues() As String
        Dim str As String = "1,2,3,4"
        ' iVerVariablesDefinidas is appended to the fixed list "1,2,3,4".
        str &= iVerVariablesDefinidas
        Return str
    End Function
    Public Overrides Function getVariables() As String
        Return "peRatio,ROA,ROE,BVPerShare"
    End Function

End Class
