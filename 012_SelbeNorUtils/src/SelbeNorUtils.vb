' Shared, stateless helpers for a forms and data layer: they turn text names into TEIVariable
' members and pick chart pens, convert numbers, DBNull values and dates to and from strings, and
' style or fill controls through late binding. They also upload a file by FTP and reshape
' DataTables into base-100 series or grouped sums. Apart from the public colors array, nothing is
' shared between calls, so they can be made in any order. Hardcodeo adds fixed lookups from small
' ids to country and instrument names.
Imports System.Data
Imports System.Collections
Imports System.Drawing
Imports SelbeNorUtils.Hardcodeo
Public Class SelbeNorUtils
    ''' <summary>
    ''' Public and mutable palette of hex codes and color names, ending with an empty entry; nothing
    ''' in this class reads it.
    ''' </summary>
    Public Shared colors() As String = {"4b95c4", "adb7bd", "14496a", "cb2c45", "RosyBrown", "Navy", "DarkMagenta", "PaleVioletRed", "aaaaaa", "b4b4b4", "bebebe", String.Empty}
    Public Shared Function getTEIVariableByName(ByVal str As String) As TEIVariable
        ' Matching is case-insensitive, and several spellings map to one member. A name that
        ' matches no case reaches End Function and returns the default TEIVariable value, which is
        ' zero.
        Select Case LCase(str)
            Case "strike"
                Return TEIVariable.strike
            Case "vencimiento"
                Return TEIVariable.vencimiento
            Case "precio"
                Return TEIVariable.precio
            Case "valorpresente"
                Return TEIVariable.valorPresente
            Case "colocado"
                Return TEIVariable.colocado
            Case "stdev", "volatilidadmfj", "variable_stdev"
                Return TEIVariable.stDev
            Case "correlation", "corrrang"
                Return TEIVariable.correlation
            Case "change"
                Return TEIVariable.change
            Case "open"
                Return TEIVariable.open
            Case "close"
                Return TEIVariable.close
            Case "volume"
                Return TEIVariable.volume
            Case "liabilities"
                Return TEIVariable.liabilities
            Case "assets"
                Return TEIVariable.assets
            Case "pcf"
                Return TEIVariable.pcf
            Case "ps"
                Return TEIVariable.ps
            Case "pb"
                Return TEIVariable.pb
            Case "pe"
                Return TEIVariable.pe
            Case "semidevmkt"
                Return TEIVariable.semiDevMkt
            Case "semidev0"
                Return TEIVariable.semiDev0
            Case "money", "variable_moneyinvestedonaspecificstock"
                Return TEIVariable.money
            Case "ponderation", "variable_weightstock"
                Return TEIVariable.ponderation
            Case "have", "variable_numberofstocks"
                Return TEIVariable.have
            Case "ret", "retornos", "variable_returns"
                Return TEIVariable.ret
            Case "high"
                Return TEIVariable.high
            Case "low"
                Return TEIVariable.low
            Case "ventasanuales"
                Return TEIVariable.ventasAnuales
            Case "strikelong"
                Return TEIVariable.strikeLong
            Case "retornoslog"
                Return TEIVariable.RetornosLog
            Case "volatilidadhfj"
                Return TEIVariable.VolatilidadHFJ
            Case "changes"
                Return TEIVariable.Changes
            Case "valor"
                Return TEIVariable.Valor
            Case "variable_valueatriskonmoney"
                Return TEIVariable.variable_ValueAtRiskOnMoney
            Case "stdev"
                Return TEIVariable.stDev
            Case Else
        End Select
    End Function
    ''' <summary>
    ''' Indexes 0 to 10 give a fixed color. Any other index, including negatives, gives a random
    ''' color. Each call makes a new Pen that the caller must dispose.
    ''' </summary>
    Public Shared Function definirColor(ByVal var As Integer) As Pen
        Dim colorred As Color
        Dim col As Pen
        ' Randomize reseeds from the system timer on every call, so Rnd feeds the random case
        ' below.
        Randomize()
        Select Case var
            Case 0
                colorred = Color.FromArgb(75, 149, 196)
            Case 1
                colorred = Color.FromArgb(173, 183, 189)
            Case 2
                colorred = Color.FromArgb(20, 73, 106)
            Case 3
                colorred = Color.FromArgb(203, 44, 69)
            Case 4
                colorred = Color.RosyBrown
            Case 5
                colorred = Color.Navy
            Case 6
                colorred = Color.DarkMagenta
            Case 7
                colorred = Color.PaleVioletRed
                'grises
            Case 8
                colorred = Color.FromArgb(170, 170, 170)
            Case 9
                colorred = Color.FromArgb(180, 180, 180)
            Case 10
                colorred = Color.FromArgb(190, 190, 190)
            Case Else
                ' Rnd is below 1, so each channel falls in 0 to 254 after rounding.
                colorred = Color.FromArgb(Rnd() * 255, Rnd() * 255, Rnd() * 255)
        End Select
        col = New Pen(colorred)
        Return col
    End Function
    Public Shared Function convertNumber(ByVal valu As String) As Double
        ' "-" and the empty string both return 0. Any other text goes through the percent handling
        ' and then Val.
        Select Case valu
            Case "-"
                valu = String.Empty
            Case Is = String.Empty
            Case Else
                ' When the second-to-last character is a percent sign, it becomes a point before
                ' the remaining percent signs are stripped, so "12%5" turns into "12.5".
                If Right(valu, 2)(0) = "%" Then
                    valu = Mid(valu, 1, Len(valu) - 2) & "." & valu(valu.Length - 1)
                End If
                ' Val reads only the invariant form with a point, so "45%" becomes 45. The Double
                ' then passes through getNumberInCulture as text, with commas swapped for the
                ' current decimal separator, and is converted back to Double.
                Return getNumberInCulture(Val(Replace(valu, "%", String.Empty, 1, -1, CompareMethod.Binary)))
        End Select
        Return 0D
    End Function

    ''' <summary>
    ''' Both commas and percent signs become the current culture's decimal separator, so "3,5" and
    ''' "3%5" both read as 3.5 in any culture.
    ''' </summary>
    Public Shared Function getNumberInCulture(ByVal number As String) As String
        number = Replace(number, ",", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        number = Replace(number, "%", Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
        Return number
    End Function
    Public Shared Function dbNullToEmpty(ByVal value As Object) As String
        If IsDBNull(value) Then Return String.Empty
        ' Any non-DBNull value goes through implicit late-bound conversion, so a value that cannot
        ' become a String throws.
        Return value
    End Function
    Public Shared Function dbNullToZero(ByVal value As Object) As Double
        If IsDBNull(value) Then Return 0
        Return value
    End Function
    ''' <summary>
    ''' value is compared late-bound, and ForeColor is set on whatever control obj is. Zero, and
    ''' anything neither above nor below zero, leaves it black.
    ''' </summary>
    Public Shared Sub setColorByPositiveOrNegative(ByVal value As Object, ByRef obj As Object)
        If value > 0 Then
            obj.ForeColor = Color.Green
        ElseIf value < 0 Then
            obj.ForeColor = Color.Red
        Else
            obj.ForeColor = Color.Black
        End If
    End Sub
    Public Shared Function dateToyyyymmdd(ByVal dat As Date) As String
        If IsDBNull(dat) Then Return String.Empty
        ' Right("0" & n, 2) pads month and day to two digits, so month 3 gives "03" and day 11
        ' stays "11".
        Return dat.Year & "-" & Right("0" & dat.Month, 2) & "-" & Right("0" & dat.Day, 2)
    End Function
    Public Shared Sub fillCombo(ByVal cmb As Object, ByVal str As String)
        Dim cats As String()
        ' Empty pieces are kept, so "a,,b" adds three items, one of them blank.
        cats = str.Split(New Char() {CChar(",")})
        Dim i As Integer

        cmb.Items.Clear()
        For i = 0 To cats.Length - 1
            cmb.Items.Add(cats(i))
        Next

    End Sub
    ''' <summary>
    ''' Only the column named by value is shown, in the table's row order. Existing items are
    ''' cleared first.
    ''' </summary>
    Public Shared Sub fillCombo(ByVal cmb As Object, ByVal dt As DataTable, ByVal value As String, ByVal id As String)
        cmb.Items.Clear()
        For Each i As DataRow In dt.Rows
            cmb.Items.Add(i(value))
        Next
    End Sub
    Public Shared Function isInArraylist(ByVal arr As ArrayList, ByVal obj As Object)
        For Each x In arr
            ' The comparison is late-bound equality, checked against each element in turn.
            If x = obj Then Return True
        Next
        Return False
    End Function
    Public Shared Function dateYoYYYYMMDDNumber(ByVal dateNow As Date) As Double
        ' The year and the padded month and day are joined as text and then converted to Double.
        ' Month 5 and day 9 add the digits 05 and 09, so the number sorts like the date.
        Return dateNow.Year & Trim(Right("0" & dateNow.Month, 2)) & Trim(Right("0" & dateNow.Day, 2))
    End Function
    Public Shared Function getDateFromString(ByVal str As String) As Date
        If str = String.Empty Then Return Date.MinValue
        ' The string is read as positions 1-4 for the year, 6-7 for the month and 9-10 for the
        ' day, which matches the output of dateToyyyymmdd.
        Dim year As Integer = CType(Mid(str, 1, 4), Integer)
        Dim date1 As Date = New Date(year, CType(Mid(str, 6, 2), Integer), CType(Mid(str, 9, 2), Integer))
        Return date1
    End Function
    Public Shared Sub getLabelEquationConstructorUtils(ByRef label As Object)
        label.BackColor = Color.FromArgb(0, 121, 158)
        ' Alpha 0 makes this white fully transparent.
        label.ForeColor = Color.FromArgb(0, 255, 255, 255)
        label.Font = New Font("Tahoma", 8, FontStyle.Italic)
    End Sub
    Public Shared Function subirArchivoPorFtp(ByVal strFileName As String, ByVal strRemoteFileName As String, ByVal strPath As String, ByVal ftpServer As String, ByVal user As String, ByVal pass As String)
        Dim request As System.Net.FtpWebRequest
        ' The server address and remote name are joined with no separator, so ftpServer must end
        ' with one.
        request = System.Net.WebRequest.Create(ftpServer + strRemoteFileName)
        request.Credentials = New Net.NetworkCredential(user, pass)

        request.Method = System.Net.WebRequestMethods.Ftp.UploadFile
        'obtenemos el contenido KB del archivo
        Dim bFile() As Byte = System.IO.File.ReadAllBytes(strFileName)

        'Obtenemos el stream del request
        Dim strm As System.IO.Stream = request.GetRequestStream()
        ' Try/Finally closes the request stream even when the write fails, before the response is
        ' requested.
        Try
            strm.Write(bFile, 0, bFile.Length)
        Finally
            strm.Close()
            strm.Dispose()
        End Try
        ' The response ends the transfer and throws if the server refused it.
        request.GetResponse().Close()
        ' The return value is the same combined address used for the request.
        Return (ftpServer & strRemoteFileName)
    End Function
    ''' <summary>
    ''' Each price is rescaled against a reference row, which is always 100 in the output. By
    ''' default the reference is the last row and rows keep their order. With reorder it is the
    ''' first row and rows come out last to first.
    ''' </summary>
    Public Shared Function getBase100(ByVal dt As DataTable, ByVal fieldDate As String, ByVal fieldPrice As String, Optional ByVal reorder As Boolean = False)
        Dim dtReturn As DataTable = New DataTable
        Dim row, referenceRow, sourceRow As DataRow
        dtReturn.Columns.Add(fieldDate)
        dtReturn.Columns.Add("precio")
        If Not reorder Then
            referenceRow = dt.Rows(dt.Rows.Count - 1)
        Else
            referenceRow = dt.Rows(0)
        End If
        For x = 0 To dt.Rows.Count - 1
            If Not reorder Then
                sourceRow = dt.Rows(x)
            Else
                sourceRow = dt.Rows(dt.Rows.Count - 1 - x)
            End If
            row = dtReturn.NewRow
            row(fieldDate) = sourceRow.Item(fieldDate)
            ' With a reference price of 50, a price of 60 gives 120. The output column is always
            ' named "precio", whatever fieldPrice is.
            row("precio") = (sourceRow.Item(fieldPrice) / referenceRow.Item(fieldPrice)) * 100
            dtReturn.Rows.Add(row)
        Next
        Return dtReturn
    End Function
    Public Shared Function groupBy(ByVal dt As DataTable, ByVal fieldGroup As String, ByVal fieldValue As String) As DataTable
        Dim dtReturn As DataTable = New DataTable
        Dim x As Integer
        Dim value As String
        Dim row As DataRow
        Dim array As DataRow()
        dtReturn.Columns.Add(fieldGroup)
        dtReturn.Columns.Add(fieldValue)
        value = String.Empty
        ' Sorting by the group column places equal keys next to each other, which the inner loop
        ' relies on to sum each run.
        array = dt.Select(String.Empty, fieldGroup)
        While x < array.Length
            Dim sum As Double = 0
            value = CStr(array(x)(fieldGroup))
            ' Keys A, B, A with values 1, 2, 3 sort to A, A, B and produce A = 4 and B = 2.
            While x < array.Length AndAlso value = array(x)(fieldGroup)
                sum = sum + array(x)(fieldValue)
                x = x + 1
            End While
            row = dtReturn.NewRow
            row(fieldGroup) = value
            ' Both output columns are added without a type, so they default to String and the sum
            ' is stored as text.
            row(fieldValue) = sum
            dtReturn.Rows.Add(row)
        End While
        Return dtReturn
    End Function
End Class
Public Class Hardcodeo
    Public Shared Function getCountryById(ByVal id As Byte) As String
        Dim str As String = String.Empty
        ' Ids 1 to 20 have names. Any other id returns an empty string.
        Select Case id
            Case 1
                str = "Argentina"
            Case 2
                str = "Brasil"
            Case 3
                str = "Chile"
            Case 4
                str = "Colombia"
            Case 5
                str = "Mexico"
            Case 6
                str = "Venezuela"
            Case 7
                str = "USA"
            Case 8
                str = "Canadá"
            Case 9
                str = "UK"
            Case 10
                str = "Alemania"
            Case 11
                str = "China"
            Case 12
                str = "Rusia"
            Case 13
                str = "India"
            Case 14
                str = "Francia"
            Case 15
                str = "Turquía"
            Case 16
                str = "Japón"
            Case 17
                str = "Indonesia"
            Case 18
                str = "Italia"
            Case 19
                str = "Australia"
            Case 20
                str = "España"
        End Select
        Return str
    End Function
    Public Shared Function getInstrumentById(ByVal id As Byte) As String
        Dim str As String = String.Empty
        ' Ids 1 to 7 have names. Any other id returns an empty string.
        Select Case id
            Case 1
                str = "Commodity"
            Case 2
                str = "Currency"
            Case 3
                str = "Equity"
            Case 4
                str = "User's Portfolio"
            Case 5
                str = "Portfolio"
            Case 6
                str = "Indice"
            Case 7
                str = "Referentes"
        End Select
        Return str
    End Function
End Class
