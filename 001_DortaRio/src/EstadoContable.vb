''' <summary>
''' Holds one statement as a string grid: column 0 carries row labels, and each later column is a
''' year counted back from lastYear. refresh rebuilds the layout through the subclass's
''' designMatrix, then mapIntoMatrix fills it from the stored DataTable and adds rows for the
''' defined variables below the data. getValueOfVariable and getVariableRow read values back by
''' label and year. processMatrixOperation evaluates an operation cell by cell into
''' matrixOperaciones and keeps the other statements, so lookups by ticker can reach their grids.
''' </summary>
Public MustInherit Class EstadoContable

    ''' <summary>
    ''' Indexed (column, row), 0 to 100 in each dimension. Column k holds the year k - 1 away from
    ''' lastYear.
    ''' </summary>
    Public matrix(100, 100) As String
    Public formatMatrixFont(100, 100)
    Public formatMatrixColor(100, 100)
    Public matrixOperaciones(100, 100) As String
    Public colorStandard As System.Drawing.Pen
    Public fontStandard As System.Drawing.Font
    Public ticker As String
    Public count As Integer
    Public lastYear As Integer
    Protected dt As System.Data.DataTable
    Public variablesDefinidas As ArrayList
    Public variablesDefinidasVerticales As ArrayList
    Private restoEstadosContables As ArrayList
    ''' <summary>
    ''' Rows of the defined variables as a "!"-delimited list set by mapIntoMatrix, such as "!7!8!".
    ''' </summary>
    Protected iVerVariablesDefinidas As String
    Public anotaciones As New ArrayList
    ''' <summary>
    ''' Highest row and column written by mapIntoMatrix; they bound the loops of
    ''' processMatrixOperation.
    ''' </summary>
    Public maxIVer As Integer = 0
    Public maxIHor As Integer = 0
    Protected MustOverride Function getRowIndexByRowDescription(ByVal description As String)
    Protected MustOverride Function getRowsWithValues() As String
    Protected MustOverride Sub designMatrix(ByVal lastYear As Integer)
    Public MustOverride Function getVariables() As String

    ''' <summary>
    ''' Scans the labels in column 0 across every row. The first match wins, and -1 means no match.
    ''' </summary>
    Protected Function getRowIndexByRowDescriptionVariable(ByVal description As String)

        Dim j As Integer = 0

        With Me

            Dim upperBound As Integer = .matrix.GetUpperBound(1)

            For i As Integer = j To upperBound

                Dim mat As String(,) = .matrix

                If mat(0, i) = description Then Return i

            Next

        End With

        Return -1

    End Function

    Protected Sub mapIntoMatrix(ByVal dt As DataTable, ByVal lastYear As Integer)

        ' The extents restart at zero, so a refresh with fewer rows or years shrinks them.
        maxIVer = 0
        maxIHor = 0

        For Each x As DataRow In dt.Rows

            ' With lastYear 2010, year 2010 lands in column 1 and 2008 in column 3.
            Dim x_ As Integer = CInt(Math.Abs(x.Item("ano") - lastYear) + 1)
            ' Every subtype must resolve to a row. A -1 from the lookup, or a year 100 or more
            ' from lastYear, throws IndexOutOfRangeException.
            Dim y_ As Integer = getRowIndexByRowDescription(x.Item("subtype"))
            matrix(x_, y_) = x.Item("valor")
            If y_ > maxIVer Then maxIVer = y_
            If x_ > maxIHor Then maxIHor = x_

        Next
        If variablesDefinidas Is Nothing = False Then
            Dim j As Integer
            ' Defined variables start two rows below the last data row, leaving one row empty.
            ' With maxIVer 5 and two variables they take rows 7 and 8, and iVerVariablesDefinidas
            ' becomes "!7!8!".
            j = maxIVer + 2
            Dim start As Integer = j
            iVerVariablesDefinidas = "!"
            For Each x As SelbeNorOperatorManager.NortavikOperation In variablesDefinidas
                matrix(0, j) = x.nombreVariable
                iVerVariablesDefinidas = iVerVariablesDefinidas + CStr(j) + "!"
                j = j + 1
            Next
            For i As Integer = 1 To maxIHor
                j = start
                For Each x As SelbeNorOperatorManager.NortavikOperation In variablesDefinidas
                    ' Each variable is evaluated once per year column with the token "i@", and any
                    ' "!" in the result becomes "#".
                    matrix(i, j) = x.operar(Me, Me, CStr(i) + "@", CStr(i) + "@", "!").Replace("!", "#")
                    j = j + 1
                Next
            Next
            ' j ends one past the last variable row (9 in the example above), and that becomes the
            ' row bound used afterwards.
            maxIVer = j
        End If

    End Sub

    Public Function processMatrixOperation(ByVal _restoEstadosContables As ArrayList, ByVal operation As SelbeNorOperatorManager.NortavikOperation) As String(,)

        ' Kept so that getValueOfVariable can resolve a book ticker to another statement's grid
        ' while the operation runs.
        restoEstadosContables = _restoEstadosContables

        Dim i As Integer = 0
        Dim j As Integer = 0

        For j = 1 To maxIHor
            For i = 0 To maxIVer
                ' Only rows listed in getRowsWithValues as "!row!" are computed; other cells keep
                ' whatever matrixOperaciones already held. Each cell is passed as "column@row"
                ' with its numeric value.
                If InStr(getRowsWithValues, "!" + CStr(i) + "!") > 0 Then matrixOperaciones(j, i) = operation.operar(Me, Me, CStr(j) + "@" + CStr(i), CStr(j) + "@" + CStr(i), _
                                                                                                                     CStr(SelbeNorUtils.SelbeNorUtils.convertNumber(matrix(j, i))))
            Next
        Next

        Return matrixOperaciones

    End Function

    ''' <summary>
    ''' Without year or book, tokens are "row name@column". With year, the column is |lastYear - year| + 1
    ''' and the row is token 2. With book, that ticker's grid is read at token 1, token 2. Book wins
    ''' when both are given.
    ''' </summary>
    Public Function getValueOfVariable(ByVal strVariable As String, Optional ByVal year As String = "", Optional ByVal book As String = "") As Object

        Dim i, j As Integer

        Dim tokens As String() = Split(strVariable, "@")

        Dim mat As String(,) = Nothing

        If year = String.Empty And book = String.Empty Then

            i = getRowIndexByRowDescription(tokens(0))
            j = CInt(tokens(1))
            mat = matrix

        Else

            If year <> String.Empty Then

                ' With lastYear 2010 and year "2008", this gives column 3.
                j = Math.Abs(lastYear - CInt(year)) + 1
                i = CInt(tokens(2))
                mat = matrix

            End If

            If book <> String.Empty Then

                mat = getMatrixFromRestoEstadosContables(book)
                j = CInt(tokens(1))
                i = CInt(tokens(2))

            End If

        End If

        Dim sol As String = mat(j, i)

        Return SelbeNorUtils.SelbeNorUtils.convertNumber(sol)

    End Function

    ''' <summary>
    ''' The ticker match ignores case and the first match wins. Returns Nothing when no statement
    ''' matches.
    ''' </summary>
    Private Function getMatrixFromRestoEstadosContables(ByVal ticker As String) As String(,)

        For Each e As EstadoContable In restoEstadosContables

            If LCase(e.ticker) = LCase(ticker) Then Return e.matrix

        Next

        Return Nothing

    End Function

    Public Sub refresh()

        ' The layout for lastYear is rebuilt before the rows of dt are written into it.
        designMatrix(lastYear)
        mapIntoMatrix(dt, lastYear)

    End Sub

    Public Function definirColor() As System.Drawing.Pen

        Return System.Drawing.Pens.Black

    End Function

    ''' <summary>
    ''' Returns this statement first, then the others in their given order, leaving out any that
    ''' Equals this one.
    ''' </summary>
    Public Function comparar(ByVal estadosContables As ArrayList) As ArrayList

        Dim estados As New ArrayList

        estados.Add(Me)

        For Each i In estadosContables

            If i.Equals(Me) = False Then estados.Add(i)

        Next

        Return estados

    End Function

    Public Function getVariableRow(ByVal variable As String, ByVal anos As ArrayList) As ArrayList

        Dim index As Integer = getRowIndexByRowDescription(variable)
        Dim lista As New ArrayList

        For Each strAño As String In anos

            ' Uses the same year-to-column rule as mapIntoMatrix and yields one value per entry of
            ' anos, in order.
            Dim ipos As Integer = Math.Abs(CDbl(strAño) - lastYear) + 1
            lista.Add(SelbeNorUtils.SelbeNorUtils.convertNumber(matrix(ipos, index)))

        Next

        Return lista

    End Function

    Protected Function operationsToNames() As String

        Dim strRta As String = String.Empty

        For Each i As SelbeNorOperatorManager.NortavikOperation In variablesDefinidas

            ' Builds "!a!b" for variables a and b, with no trailing "!". Returns an empty string
            ' when the list is empty.
            strRta = strRta + "!" + i.nombreVariable

        Next

        Return strRta

    End Function

    Public Shared Function getEstadoContableByTicker(ByVal ticker As String, ByVal estados As ArrayList)

        For Each i As EstadoContable In estados

            ' Exact, case-sensitive match, unlike getMatrixFromRestoEstadosContables. Returns
            ' Nothing when absent.
            If i.ticker = ticker Then Return i

        Next

        Return Nothing

    End Function

End Class
