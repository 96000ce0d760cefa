Imports System.ComponentModel
Imports System.Drawing

Public Class Balance
    Inherits EstadoContable

#Region "constructor"
    Public Sub New(ByVal _ticker As String, ByVal years As Integer, ByVal _lastYear As Integer, ByVal _count As Integer, Optional ByVal _variablesDefinidas As ArrayList = Nothing)
        ' The ticker is assigned after this load, but before designMatrix, which copies it
        ' into rows 4 and 18.
        Me.dt = RenveDex.tickerDAL.getData(_ticker, DefinedDataTypes.AnnualStandardizedBalance)
        Me.count = _count
        Me.ticker = _ticker
        Me.lastYear = _lastYear
        Me.variablesDefinidas = _variablesDefinidas
        ' Labels are written before mapIntoMatrix runs; both read lastYear, so it is set
        ' first.
        Me.designMatrix(lastYear)
        Me.mapIntoMatrix(Me.dt, lastYear)
    End Sub
#End Region

#Region "drawing"
    Protected Overrides Sub designMatrix(ByVal lastYear As Integer)
        Me.fontStandard = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Pixel, 0)
        Me.colorStandard = Me.definirColor
        Dim grayPen As New Pen(Color.FromArgb(0, 128, 158), 1)
        Dim headerFont As Font = New Font(Me.fontStandard.FontFamily, 13, FontStyle.Bold, GraphicsUnit.World)
        Dim itemFont As Font = New Font(Me.fontStandard.FontFamily, 11, FontStyle.Underline, GraphicsUnit.World)

        ' Index order is (column, row): column 0 holds labels, and these row numbers must
        ' match getRowIndexByRowDescription and getRowsWithValues.
        Me.matrix(0, 0) = "Concepto" 'etiquetas
        Me.formatMatrixFont(0, 0) = headerFont
        Me.formatMatrixColor(0, 0) = grayPen
        Me.matrix(0, 1) = String.Empty
        Me.matrix(0, 2) = "ACTIVO"
        Me.formatMatrixFont(0, 2) = itemFont
        Me.matrix(0, 3) = String.Empty
        Me.matrix(0, 4) = String.Empty
        Me.matrix(0, 5) = "Activo fijo" 'items de categoría
        Me.matrix(0, 6) = "Depreciación acumulada" 'items de categoría
        Me.matrix(0, 7) = "Activo fijo neto" 'items de categoría
        Me.matrix(0, 8) = "Obras en marcha" 'items de categoría
        Me.matrix(0, 9) = "Inversiones a LP" 'items de categoría
        Me.matrix(0, 10) = "Intangibles fijos" 'items de categoría
        Me.matrix(0, 11) = "Activo Neto" 'subtotal
        Me.matrix(0, 12) = "Inventarios" 'item de categoría
        Me.matrix(0, 13) = "Cuentas por cobrar" 'item de categoría
        Me.matrix(0, 14) = "Otros activos corrientes" 'item de categoría
        Me.matrix(0, 15) = String.Empty
        Me.matrix(0, 16) = "PASIVO"
        Me.formatMatrixFont(0, 16) = itemFont
        Me.matrix(0, 17) = String.Empty
        Me.matrix(0, 18) = String.Empty
        Me.matrix(0, 19) = "Préstamos corto plazo" 'items de categoría
        Me.matrix(0, 20) = "Cuentas por pagar" 'items de categoría
        Me.matrix(0, 21) = "Otros pasivos corrientes" 'items de categoría
        Me.matrix(0, 22) = "Deuda largo plazo" 'items de categoría
        Me.matrix(0, 23) = "Impuestos por pagar DF (L.P.)" 'items de categoría
        Me.matrix(0, 24) = "Otros pasivos no corrientes" 'items de categoría
        Me.matrix(0, 25) = "Patrimonio" 'subsubtotal
        Me.matrix(0, 26) = "Interés minoritario" 'item de categoría
        Me.matrix(0, 27) = "Préstamos convertibles" 'item de categoría
        Me.matrix(0, 28) = "Patrimonio total" 'subtotal
        Me.matrix(0, 29) = "Deuda + Patrimonio" 'subtotal

        ' Columns 1 to 11 run newest first: with lastYear L, column 1 shows L and column 11
        ' shows L - 10. Rows 3 and 17 repeat the year header for the asset and liability
        ' blocks.
        For i As Integer = 1 To 11
            Me.matrix(i, 3) = lastYear - i + 1
            Me.matrix(i, 17) = lastYear - i + 1
            Me.matrix(i, 4) = ticker
            Me.matrix(i, 18) = ticker
        Next

        ' This covers rows 0 to 99 of the label column, so formatMatrixColor must allow row
        ' index 99.
        For i As Integer = 0 To 99
            Me.formatMatrixColor(0, i) = grayPen
        Next
    End Sub
#End Region

#Region "funcionalidad"
    ''' <summary>
    ''' Labels must equal the text written in designMatrix exactly. Headers and blank rows have
    ''' no case here, so they go to the user-variable lookup.
    ''' </summary>
    Protected Overrides Function getRowIndexByRowDescription(ByVal description As String)
        Dim result As Integer = -1
        Dim stringtoEvaluate = description
        Select Case stringtoEvaluate
            Case "Activo fijo" 'items de categoría
                result = 5
            Case "Depreciación acumulada" 'items de categoría
                result = 6
            Case "Activo fijo neto" 'items de categoría
                result = 7
            Case "Obras en marcha" 'items de categoría
                result = 8
            Case "Inversiones a LP" 'items de categoría
                result = 9
            Case "Intangibles fijos" 'items de categoría
                result = 10
            Case "Activo Neto" 'subtotal
                result = 11
            Case "Inventarios" 'item de categoría
                result = 12
            Case "Cuentas por cobrar" 'item de categoría
                result = 13
            Case "Otros activos corrientes" 'item de categoría
                result = 14
            Case "Préstamos corto plazo" 'items de categoría
                result = 19
            Case "Cuentas por pagar" 'items de categoría
                result = 20
            Case "Otros pasivos corrientes" 'items de categoría
                result = 21
            Case "Deuda largo plazo" 'items de categoría
                result = 22
            Case "Impuestos por pagar DF (L.P.)" 'items de categoría
                result = 23
            Case "Otros pasivos no corrientes" 'items de categoría
                result = 24
            Case "Patrimonio" 'subsubtotal
                result = 25
            Case "Interés minoritario" 'item de categoría
                result = 26
            Case "Préstamos convertibles" 'item de categoría
                result = 27
            Case "Patrimonio total" 'subtotal
                result = 28
            Case "Deuda + Patrimonio" 'subtotal
                result = 29
        End Select

        'en caso que sea una variable definida por el usuario, no lo vamos a encontrar en las filas de este kind of estado contable, entonces buscamos si es una variable definida
        If result = -1 Then
            result = Me.getRowIndexByRowDescriptionVariable(description)
        End If
        Return result
    End Function
#End Region

    Public Overrides Function getVariables() As String
        Return "Variables definidas para Balance Anual:" & Me.operationsToNames
    End Function

    Protected Overrides Function getRowsWithValues() As String
        ' These are exactly the mapped rows from designMatrix; header and blank rows 0 to 4
        ' and 15 to 18 are left out. Adding a row means updating this list too.
        Dim result As String = "5,6,7,8,9,10,11,12,13,14,19,20,21,22,23,24,25,26,27,28,29"
        ' Appended as is, with no separator added here.
        result &= Me.iVerVariablesDefinidas
        Return result
    End Function

End Class
