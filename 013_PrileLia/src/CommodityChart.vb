''' <summary>
''' Downloads commodity futures and futures-option pages and turns the raw text into DataTables. The
''' methods work in two pairs that share state through the fields: getFuturesData fills mcDataChart
''' and getContracts parses it, while getDataFutureOptions fills mcDataOptionsChart and
''' getFutureOptions parses it. Each fetch must therefore run before its parser. Parsing scans for
''' marker strings with InStr and Mid, cuts one text block per row, and pulls each column out
''' through nortavikHttpDataUtils.getValue. Both fetches go through nortavikHttpDataUtils.getWeb,
''' and the futures pair rejects any key that differs from nortavikHttpDataUtils.getKey.
''' </summary>
Public Class CommodityChart
    Implements NortavikHttpFutureOptions
    Implements NortavikHttpFutures

    ''' <summary>
    ''' Raw text from the last getFuturesData call; getContracts only reads it and never changes it.
    ''' </summary>
    Private mcDataChart As String
    ''' <summary>
    ''' Raw text from the last getDataFutureOptions call; getFutureOptions writes its replacements
    ''' back into this field, so the stored text changes after each parse.
    ''' </summary>
    Private mcDataOptionsChart As String


    Function getContracts(ByVal key As String) As System.Data.DataTable Implements NortavikHttpFutures.getContracts
        ' The key must equal nortavikHttpDataUtils.getKey; a mismatch throws before any parsing,
        ' and no table is built.
        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If


        Dim ml As Integer
        Dim dr As System.Data.DataRow
        Dim Dt As System.Data.DataTable
        Dim mc As String


        ' InStr is one-based and returns 0 when the marker is absent, so ml stays 0, the loop is
        ' skipped, and an empty three-column table is returned; this also happens before
        ' getFuturesData has run, because InStr treats a Nothing string as empty.
        ml = InStr(1, mcDataChart, EncodedStrings.DecodeString(1589983718))
        If ml > 0 Then
            ' Moves ml past the marker so the block starts at its content; for example, a marker
            ' found at 10 that is 5 characters long sets ml to 15.
            ml = ml + Len(EncodedStrings.DecodeString(1589983718))
        End If
        Dt = New System.Data.DataTable()
        Dt.Columns.Add(EncodedStrings.DecodeString(1589983552))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589983571))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589983585))
        While ml > 0
            dr = Dt.NewRow()
            ' Cuts the block from ml up to the next terminator. Every marker must be followed by
            ' one: a missing terminator makes InStr return 0 and gives Mid a negative length,
            ' which raises an exception.
            mc = Mid(mcDataChart, ml, InStr(ml, mcDataChart, EncodedStrings.DecodeString(1589983602)) - ml)
            ' Each column is read by getValue between a start and an end delimiter; the end
            ' delimiter of this field is reused as the start delimiter of the next one.
            dr(EncodedStrings.DecodeString(1589983571)) = nortavikHttpDataUtils.getValue(mc, EncodedStrings.DecodeString(1589981638), 0, EncodedStrings.DecodeString(1589983497), True)
            dr(EncodedStrings.DecodeString(1589983552)) = nortavikHttpDataUtils.getValue(mc, EncodedStrings.DecodeString(1589983497), 0, EncodedStrings.DecodeString(1589983489), True)
            dr(EncodedStrings.DecodeString(1589983585)) = nortavikHttpDataUtils.getValue(mc, EncodedStrings.DecodeString(1589983513), 0, EncodedStrings.DecodeString(1589983537), True)
            Dt.Rows.Add(dr)
            ' Searching from ml + 1 keeps the same marker from being found again; the result is
            ' then moved past the marker as before.
            ml = InStr(ml + 1, mcDataChart, EncodedStrings.DecodeString(1589983718))
            If ml > 0 Then
                ml = ml + Len(EncodedStrings.DecodeString(1589983718))
            End If
        End While
        Return Dt
    End Function
    ''' <summary>
    ''' Maps the future type to an address string and stores the downloaded text in mcDataChart for
    ''' getContracts.
    ''' </summary>
    Sub getFuturesData(ByVal subyacente As FutureType, ByVal key As String) Implements NortavikHttpFutures.getFuturesData

        If (key = nortavikHttpDataUtils.getKey) = False Then
            Throw New Exception(EncodedStrings.DecodeString(1589981468))
        End If

        Dim mc As String = String.Empty
        Select Case subyacente
            Case FutureType.CrudeOil
                mc = EncodedStrings.DecodeString(1589983437)
            Case FutureType.HeatingOil
                mc = EncodedStrings.DecodeString(1589983479)
            Case FutureType.Silver
                mc = EncodedStrings.DecodeString(1589983417)
            Case FutureType.SOYBEANS
                mc = EncodedStrings.DecodeString(1589983331)
            Case FutureType.SOYMEAL
                mc = EncodedStrings.DecodeString(1589983252)
            Case FutureType.COCOA
            Case FutureType.COFFEE
                mc = EncodedStrings.DecodeString(1589984222)
            Case FutureType.COPPER
            Case FutureType.SUGAR
                mc = EncodedStrings.DecodeString(1589984128)
            Case FutureType.Corn
                mc = EncodedStrings.DecodeString(1589984074)
            Case FutureType.COTTON
                mc = EncodedStrings.DecodeString(1589984127)
            Case FutureType.Wheat
                mc = EncodedStrings.DecodeString(1589984056)
            Case FutureType.Oats
                mc = EncodedStrings.DecodeString(1589983981)
            Case FutureType.SOYOIL
                mc = EncodedStrings.DecodeString(1589983894)
            Case FutureType.FEEDERCATTLE
                mc = EncodedStrings.DecodeString(1589983832)
            Case FutureType.LIVECATTLE
                mc = EncodedStrings.DecodeString(1589983749)
            Case FutureType.LEANHOGS
                mc = EncodedStrings.DecodeString(1589984719)
            Case FutureType.PORKBELLIES
                mc = EncodedStrings.DecodeString(1589984753)
            Case FutureType.GOLD
                mc = EncodedStrings.DecodeString(1589984690)
            Case FutureType.MINIGOLD
                mc = EncodedStrings.DecodeString(1589984639)
            Case FutureType.MINISILVER
                mc = EncodedStrings.DecodeString(1589984545)
            Case FutureType.UNLEADEDGAS
                mc = EncodedStrings.DecodeString(1589984491)
            Case FutureType.NATURALGAS
                mc = EncodedStrings.DecodeString(1589984413)
        End Select

        ' Overwrites any earlier page, so getContracts always parses the most recently fetched
        ' future type.
        mcDataChart = nortavikHttpDataUtils.getWeb(mc)
    End Sub

    ''' <summary>
    ''' The ticker is wrapped between two fixed strings to form the address, and the fetched text
    ''' replaces mcDataOptionsChart for the next getFutureOptions call.
    ''' </summary>
    Sub getDataFutureOptions(ByVal ticker As String, ByVal key As String) Implements NortavikHttpFutureOptions.getDataFutureOptions
        Dim mc As String = EncodedStrings.DecodeString(1589984327) & ticker & EncodedStrings.DecodeString(1589984264)
        mcDataOptionsChart = nortavikHttpDataUtils.getWeb(mc)

    End Sub

    Function getFutureOptions(ByVal key As String) As System.Data.DataTable Implements NortavikHttpFutureOptions.getFutureOptions

        Dim tipo As String
        Dim mdateExpire As Integer
        ' Position of the first row marker; when it is 0 the loop is skipped and only the column
        ' layout is returned.
        Dim ml As Integer = InStr(mcDataOptionsChart, EncodedStrings.DecodeString(1589984282))
        Dim dr As System.Data.DataRow
        Dim dt As System.Data.DataTable
        Dim dc As System.Data.DataColumn
        Dim mc As String
        Dim mcOption As String

        Dt = New System.Data.DataTable
        ' Seventeen columns are defined, but only the type, expiry, value and option columns are
        ' filled below; the rest stay DBNull in every row.
        Dt.Columns.Add(EncodedStrings.DecodeString(1589981262))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589983007))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589983016))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589983014))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589983036))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589982923))
        ' Created as a separate DataColumn so its Caption can differ from its ColumnName.
        dc = New System.Data.DataColumn(EncodedStrings.DecodeString(1589982918))
        dc.Caption = EncodedStrings.DecodeString(1589982958)
        dt.Columns.Add(dc)
        Dt.Columns.Add(EncodedStrings.DecodeString(1589982948))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589984313))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589982963))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589982863))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589982875))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589982871))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589982883))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589982911))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589982795))
        Dt.Columns.Add(EncodedStrings.DecodeString(1589982811))
        ' Both replacements normalise the whole page before any value is read, and the result is
        ' written back to the field.
        mcDataOptionsChart = mcDataOptionsChart.Replace(EncodedStrings.DecodeString(1589985225), EncodedStrings.DecodeString(1589985222))
        mcDataOptionsChart = mcDataOptionsChart.Replace(EncodedStrings.DecodeString(1589985247), EncodedStrings.DecodeString(1589985236))
        ' One expiry value is read for the whole page and copied into every row; it is held as an
        ' Integer, so the returned value is converted on assignment.
        mdateExpire = nortavikHttpDataUtils.getValue(mcDataOptionsChart, EncodedStrings.DecodeString(1589985261), 0, EncodedStrings.DecodeString(1589985171))
        While ml > 0
            dr = Dt.NewRow()
            ' Stops when no row delimiter follows ml, so a final marker with no closing delimiter
            ' adds no rows.
            If (InStr(ml + 1, mcDataOptionsChart, EncodedStrings.DecodeString(1589985198))) <= 0 Then Exit While
            mc = Mid(mcDataOptionsChart, ml, (InStr(ml + 1, mcDataOptionsChart, EncodedStrings.DecodeString(1589985198)) - ml))


            dr(EncodedStrings.DecodeString(1589983036)) = EncodedStrings.DecodeString(1589983723)
            dr(EncodedStrings.DecodeString(1589982923)) = mdateExpire
            ' The type field decides whether the first row gets a value. The value is extracted
            ' only when this field contains the marker string; otherwise it is empty and the row
            ' is dropped by the check further down.
            tipo = nortavikHttpDataUtils.getValue(mc, EncodedStrings.DecodeString(1589985210), 0, EncodedStrings.DecodeString(1589985200), True)
            If InStr(tipo, EncodedStrings.DecodeString(1589985097)) <> 0 Then
                ' Two substrings are removed and a third is replaced with the current culture's
                ' decimal separator, so the number text matches the local number format.
                dr(EncodedStrings.DecodeString(1589983016)) = nortavikHttpDataUtils.getValue(mc, EncodedStrings.DecodeString(1589985093), 0, EncodedStrings.DecodeString(1589985135), True).Replace(EncodedStrings.DecodeString(1589985125), String.Empty).Replace(EncodedStrings.DecodeString(1589985149), String.Empty).Replace(EncodedStrings.DecodeString(1589985141), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            Else
                dr(EncodedStrings.DecodeString(1589983016)) = String.Empty
            End If

            Dim mposIni As Integer
            ' Walks to the fourth occurrence of the delimiter in the block. With fewer than four
            ' occurrences the chain can wrap back to an earlier one or end at 0, and a start of 0
            ' makes Mid raise an exception.
            mposIni = InStr(mc, EncodedStrings.DecodeString(1589985210))
            mposIni = InStr(mposIni + 1, mc, EncodedStrings.DecodeString(1589985210))
            mposIni = InStr(mposIni + 1, mc, EncodedStrings.DecodeString(1589985210))
            mposIni = InStr(mposIni + 1, mc, EncodedStrings.DecodeString(1589985210))
            ' Keeps the text from mposIni to the second-to-last character: with Len(mc) = 100 and
            ' mposIni = 40, Mid takes 60 characters, positions 40 to 99, so the final character is
            ' dropped.
            mc = Mid(mc, mposIni, Len(mc) - mposIni)
            ' The option value is read once and shared by both rows built from this block.
            mcOption = nortavikHttpDataUtils.getValue(mc, EncodedStrings.DecodeString(1589985037), 0, EncodedStrings.DecodeString(1589983537), True).Replace(EncodedStrings.DecodeString(1589985149), String.Empty).Replace(EncodedStrings.DecodeString(1589985141), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            dr(EncodedStrings.DecodeString(1589983007)) = mcOption

            ' Rows with an empty value are discarded, so one block yields zero, one or two rows.
            If dr(EncodedStrings.DecodeString(1589983016)) <> String.Empty Then
                Dt.Rows.Add(dr)
            End If

            dr = Dt.NewRow()
            ' The second row gets the other type constant plus the same expiry and option value.
            dr(EncodedStrings.DecodeString(1589983036)) = EncodedStrings.DecodeString(1589983709)
            dr(EncodedStrings.DecodeString(1589982923)) = mdateExpire
            ' mc now begins at a delimiter, so the first InStr returns 1 and the second finds the
            ' next occurrence; the cut again drops the last character.
            mposIni = InStr(mc, EncodedStrings.DecodeString(1589985210))
            mposIni = InStr(mposIni + 1, mc, EncodedStrings.DecodeString(1589985210))
            mc = Mid(mc, mposIni, Len(mc) - mposIni)
            dr(EncodedStrings.DecodeString(1589983016)) = nortavikHttpDataUtils.getValue(mc, EncodedStrings.DecodeString(1589985037), 0, EncodedStrings.DecodeString(1589983537), True).Replace(EncodedStrings.DecodeString(1589985125), String.Empty).Replace(EncodedStrings.DecodeString(1589985149), String.Empty).Replace(EncodedStrings.DecodeString(1589985141), Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator)
            dr(EncodedStrings.DecodeString(1589983007)) = mcOption

            If dr(EncodedStrings.DecodeString(1589983016)) <> String.Empty Then
                Dt.Rows.Add(dr)
            End If

            ' Looks for the next row marker after the current one in the whole page; 0 ends the
            ' loop.
            ml = InStr(ml + 1, mcDataOptionsChart, EncodedStrings.DecodeString(1589984282))
        End While
        Return Dt

    End Function



End Class
