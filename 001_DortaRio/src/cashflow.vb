' Builds a cash flow statement grid for one ticker. The constructor loads the ticker's "cashflow"
' table through RenveDex.tickerDAL and stores count, ticker, last year and the optional defined
' variables on inherited fields. It then calls designMatrix, so labels, fonts and year headers are
' in place before mapIntoMatrix runs with the loaded table. getRowIndexByRowDescription maps each
' label text back to the row designMatrix gave it, and hands any other text to the inherited
' variable lookup.
Imports SelbeNorUtils
Imports System.Drawing
Imports System.Data
Imports PrileLia
Public Class Cashflow
    Inherits EstadoContable
    Sub New(ByVal _ticker As String, ByVal years As Integer, ByVal _lastYear As Integer, ByVal _count As Integer, Optional ByVal _variablesDefinidas As ArrayList = Nothing)
        Me.dt = RenveDex.tickerDAL.getData(_ticker, "cashflow")
        Me.count = _count
        Me.ticker = _ticker
        Me.lastYear = _lastYear
        Me.variablesDefinidas = _variablesDefinidas
        Me.designMatrix(Me.lastYear)
        Me.mapIntoMatrix(Me.dt, Me.lastYear)
    End Sub

    ''' <summary>
    ''' Cells are addressed as (column, row), and column 0 holds the row labels. Rows 2, 12 and 21
    ''' are underlined section subtitles, and each is followed by two rows that receive year and
    ''' ticker headers.
    ''' </summary>
    Protected Overrides Sub designMatrix(ByVal lastYear As Integer)
        With Me
            .fontStandard = New Font("Tahoma", 9, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte))
            .colorStandard = .definirColor
            Dim font As Font = New Font(.fontStandard.FontFamily, 13, FontStyle.Bold, GraphicsUnit.World)
            Dim fontSubtitulo As Font = New Font(.fontStandard.FontFamily, 11, FontStyle.Underline, GraphicsUnit.World)
            .matrix(0, 0) = "Cash Flow Statement"
            .formatMatrixFont(0, 0) = font
            Dim pluma As New Pen(Color.FromArgb(0, 128, 158), 1)
            .formatMatrixColor(0, 0) = pluma
            .matrix(0, 1) = String.Empty
            .matrix(0, 2) = "Cash flow from Operations"
            .formatMatrixFont(0, 2) = fontSubtitulo
            .formatMatrixColor(0, 2) = pluma
            .matrix(0, 3) = String.Empty
            .matrix(0, 4) = String.Empty
            .matrix(0, 5) = "Net Income Before Taxes"
            .matrix(0, 6) = "Minority Interest"
            .matrix(0, 7) = "Equity In Affiliates (Pre-Tax)"
            .matrix(0, 8) = "Net Income Before Extra. Items"
            .matrix(0, 9) = "Total Extraordinary Items"
            .matrix(0, 10) = String.Empty
            .matrix(0, 11) = String.Empty
            .matrix(0, 12) = "Non-Cash Items"
            .formatMatrixFont(0, 12) = fontSubtitulo
            .formatMatrixColor(0, 12) = pluma
            .matrix(0, 13) = String.Empty
            .matrix(0, 14) = String.Empty
            .matrix(0, 15) = "Depreciation/Depletion"
            .matrix(0, 16) = "Amortization"
            .matrix(0, 17) = "Deferred Taxes"
            ' Row 18 is the "Non-Cash Items" that getRowIndexByRowDescription returns; the
            ' subtitle with the same text at row 12 is never matched.
            .matrix(0, 18) = "Non-Cash Items"
            .matrix(0, 19) = String.Empty
            .matrix(0, 20) = String.Empty
            .matrix(0, 21) = "Changes in Working Capital"
            .formatMatrixFont(0, 21) = fontSubtitulo
            .formatMatrixColor(0, 21) = pluma
            .matrix(0, 22) = String.Empty
            .matrix(0, 23) = String.Empty
            .matrix(0, 24) = "Cash from Operations"
            .matrix(0, 25) = "Cash from Investing"
            .matrix(0, 26) = "Cash from Financing"
            .matrix(0, 27) = "Net Changes in Cash"
            .matrix(0, 28) = "Issuance of Stock"
            .matrix(0, 29) = "Repurchase of Stock"
            .matrix(0, 30) = "Payment of Dividend"
            .matrix(0, 31) = "Change in Total Debt"
            ' Gives the label column the same pen for rows 0 to 99, including the rows already set
            ' above.
            For j As Integer = 0 To 99
                .formatMatrixColor(0, j) = pluma
            Next
            ' Columns 1 to 11 get descending years and the ticker in each section's two header
            ' rows: column 1 shows lastYear − 1 and column 11 shows lastYear − 11.
            For i As Integer = 1 To 11
                .matrix(i, 3) = lastYear - i
                .matrix(i, 22) = lastYear - i
                .matrix(i, 13) = lastYear - i
                .matrix(i, 23) = .ticker
                .matrix(i, 14) = .ticker
                .matrix(i, 4) = .ticker
            Next


        End With
    End Sub

    ''' <summary>
    ''' Labels not listed here leave i at -1 and go to getRowIndexByRowDescriptionVariable, whose
    ''' result is returned unchanged.
    ''' </summary>
    Protected Overrides Function getRowIndexByRowDescription(ByVal description As String)
        Dim i As Integer = -1
        Select Case description
            Case "Net Income Before Taxes"
                i = 5
            Case "Minority Interest"
                i = 6
            Case "Equity In Affiliates (Pre-Tax)"
                i = 7
            Case "Net Income Before Extra. Items"
                i = 8
            Case "Total Extraordinary Items"
                i = 9
            Case "Depreciation/Depletion"
                i = 15
            Case "Amortization"
                i = 16
            Case "Deferred Taxes"
                i = 17
            Case "Non-Cash Items"
                i = 18
            Case "Cash from Operations"
                i = 24
            Case "Cash from Investing"
                i = 25
            Case "Cash from Financing"
                i = 26
            Case "Net Changes in Cash"
                i = 27
            Case "Issuance of Stock"
                i = 28
            Case "Repurchase of Stock"
                i = 29
            Case "Payment of Dividend"
                i = 30
            Case "Change in Total Debt"
                i = 31
        End Select
        If i = -1 Then
            i = getRowIndexByRowDescriptionVariable(description)
        End If
        Return i
    End Function
    ''' <summary>
    ''' iVerVariablesDefinidas is appended directly after the fixed names, so any separating comma
    ''' must come from that value.
    ''' </summary>
    Protected Overrides Function getRowsWithValues() As String
        Return "Total Cash from Operating Activities,Total Cash from Investing Activities,Total Cash from Financing Activities" & Me.iVerVariablesDefinidas
    End Function

    ''' <summary>
    ''' operationsToNames is appended with no separator added here.
    ''' </summary>
    Public Overrides Function getVariables() As String
        Return "Rate Threshold,Multiple Threshold,Exposure Threshold" & Me.operationsToNames
    End Function

End Class
