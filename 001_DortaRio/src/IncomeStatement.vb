' Lays out an income statement as a labelled grid and fills it with one ticker's data. The first
' index of matrix is the column and the second is the row. Column 0 holds the row labels and
' styling, and columns 1 to 11 hold years and the ticker. The constructor sets ticker before
' designMatrix reads it, then maps the loaded data into the grid. getRowIndexByRowDescription
' turns a label back into the row where designMatrix put it. The two query builders return SQL
' text for the base class to run.
Imports RenveDex
Imports System.Drawing
Public Class IncomeStatement
    Inherits EstadoContable

    Public Sub New(ByVal _ticker As String, ByVal years As Integer, ByVal _lastYear As Integer, ByVal _count As Integer, Optional ByVal _variablesDefinidas As ArrayList = Nothing)
        MyBase.New()
        dt = tickerDAL.getData(_ticker, TInterest.IncomeStatement)
        count = _count
        ticker = _ticker
        lastYear = _lastYear
        variablesDefinidas = _variablesDefinidas
        ' designMatrix writes the ticker into row 4, so ticker must already be assigned at this
        ' point.
        designMatrix(lastYear)
        mapIntoMatrix(dt, lastYear)

    End Sub

    Protected Overrides Sub designMatrix(ByVal lastYear As Integer)
        ' The standard font is sized in pixels, while the title and subtitle fonts below use world
        ' units.
        fontStandard = New Font("Verdana", 9, FontStyle.Bold, GraphicsUnit.Pixel, CType(0, Byte))
        colorStandard = definirColor()

        Dim fontTitle As Font = New Font(fontStandard.FontFamily, 13, FontStyle.Bold, GraphicsUnit.World)
        Dim fontSubtitle As Font = New Font(fontStandard.FontFamily, 11, FontStyle.Underline, GraphicsUnit.World)


        Dim colorTitle = New Pen(Color.FromArgb(0, 128, 158), 1)
        matrix(0, 0) = "ESTADO DE RESULTADOS (US $)"

        formatMatrixFont(0, 0) = fontTitle
        formatMatrixColor(0, 0) = colorTitle

        matrix(0, 1) = ""
        matrix(0, 2) = "Ingresos por Ventas"
        formatMatrixFont(0, 2) = fontSubtitle
        matrix(0, 3) = ""
        matrix(0, 4) = ""
        matrix(0, 5) = "Ingresos por Ventas"
        matrix(0, 6) = "Costo de Ventas"
        matrix(0, 7) = "Gross Profit(Loss)"
        matrix(0, 8) = ""
        matrix(0, 9) = ""
        matrix(0, 10) = ""
        formatMatrixFont(0, 10) = fontSubtitle
        matrix(0, 11) = ""
        matrix(0, 12) = ""
        matrix(0, 13) = "Paid In Capital"
        matrix(0, 14) = "Retained Earnings"
        matrix(0, 15) = "Total Stockholders' Equity"
        matrix(0, 16) = "TOTAL LIABILITIES + S.E.¹"
        matrix(0, 17) = ""
        matrix(0, 18) = ""
        matrix(0, 19) = ""
        formatMatrixFont(0, 19) = fontSubtitle
        matrix(0, 20) = ""
        matrix(0, 21) = ""
        matrix(0, 22) = "Total Gastos de Operación"
        matrix(0, 23) = "Operating Earnings(Loss)"
        matrix(0, 24) = "Net Other Income And Expenses"
        matrix(0, 25) = "Before Tax"
        matrix(0, 26) = "Taxes on Profit"
        matrix(0, 27) = "Net Income"
        matrix(0, 28) = "Minority Interest"
        matrix(0, 29) = "Effective of Exchange Increase/(Decrease)"
        matrix(0, 30) = "Dividends Paid"
        matrix(0, 31) = "Other Movements Increase/(Decrease)"
        matrix(0, 32) = "Total Movements Increase/(Decrease)"

        ' Gives column 0 the title pen for rows 0 to 99, including rows with no label.
        For i As Integer = 0 To 99
            formatMatrixColor(0, i) = colorTitle
        Next

        ' Column i carries the year lastYear - i in row 3 and the ticker in row 4. Columns run
        ' from lastYear - 1 down to lastYear - 11.
        For i As Integer = 1 To 11
            matrix(i, 3) = lastYear - i
            matrix(i, 4) = ticker
        Next

    End Sub
    ''' <summary>
    ''' Labels must match the designMatrix strings exactly. "Ingresos por Ventas" is both the
    ''' subtitle at row 2 and a data label at row 5, and it resolves to 5. Any unmatched label falls
    ''' through to the variable lookup.
    ''' </summary>
    Protected Overrides Function getRowIndexByRowDescription(ByVal description As String) As Object
        Dim rd As Integer = -1
        Select Case description
            Case "Ingresos por Ventas"
                rd = 5
            Case "Costo de Ventas"
                rd = 6
            Case "Gross Profit(Loss)"
                rd = 7
            Case "Paid In Capital"
                rd = 13
            Case "Retained Earnings"
                rd = 14
            Case "Total Stockholders' Equity"
                rd = 15
            Case "TOTAL LIABILITIES + S.E.¹"
                rd = 16
            Case "Total Gastos de Operación"
                rd = 22
            Case "Operating Earnings(Loss)"
                rd = 23
            Case "Net Other Income And Expenses"
                rd = 24
            Case "Before Tax"
                rd = 25
            Case "Taxes on Profit"
                rd = 26
            Case "Net Income"
                rd = 27
            Case "Minority Interest"
                rd = 28
            Case "Effective of Exchange Increase/(Decrease)"
                rd = 29
            Case "Dividends Paid"
                rd = 30
            Case "Other Movements Increase/(Decrease)"
                rd = 31
            Case "Total Movements Increase/(Decrease)"
                rd = 32

        End Select
        If rd = -1 Then
            rd = getRowIndexByRowDescriptionVariable(description)
        End If
        Return rd
    End Function


    ''' <summary>
    ''' Marks rows 7, 23 and 27 (gross profit, operating earnings and net income) as rows with
    ''' values. The text from iVerVariablesDefinidas follows the last UNION.
    ''' </summary>
    Protected Overrides Function getRowsWithValues() As String
        Return "SELECT 7 UNION SELECT 23 UNION SELECT 27 UNION" & iVerVariablesDefinidas
    End Function

    Public Overrides Function getVariables() As String
        ' Every series with a non-empty pse_dscopy gets zeroed timing and ponderation columns,
        ' followed by the text from operationsToNames.
        Return "SELECT pse_name, 0 as pri_initialtime, 0 as pri_finaltime, 0 as pce_ponderation from par_series where pse_dscopy <> ''" & operationsToNames()
    End Function
End Class
