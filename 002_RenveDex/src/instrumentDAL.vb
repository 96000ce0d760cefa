''' <summary>
''' Looks up display attributes for instrument types and countries through NortavikDataFunctions,
''' and falls back to built-in values when a lookup throws. The colour lookup returns its result
''' through three ByRef parameters. The flag lookup returns an image file name and defaults to
''' noflag.png. getInstruments returns the whole instrumentTypes table that the colour lookup reads.
''' </summary>
Public Class instrumentDAL
    'Obtiene el color caracteristico de cada instrumento

    Public Shared Sub getColorByInstrumentId(ByVal instrumentId As Integer, ByRef r As Integer, ByRef g As Integer, ByRef b As Integer)
        Try
            Dim query As String = "SELECT * FROM instrumentTypes WHERE id=" & instrumentId
            Dim oResultado As DataSet = NortavikDataFunctions.consulta(query)
            ' When no row matches, the three ByRef arguments keep whatever values the caller
            ' passed in.
            If oResultado.Tables(0).Rows.Count > 0 Then
                r = oResultado.Tables(0).Rows(0)("colorR")
                g = oResultado.Tables(0).Rows(0)("colorG")
                b = oResultado.Tables(0).Rows(0)("colorB")
            End If
            oResultado.Dispose()
            oResultado = Nothing

        Catch ex As Exception
            ' Any exception, such as a failed query or a missing colour column, switches to a
            ' fixed table for ids 0 to 7; other ids leave the arguments unchanged.
            Select Case instrumentId
                Case 0
                    r = 224 : g = 223 : b = 122
                Case 1
                    r = 107 : g = 200 : b = 228
                Case 2
                    r = 252 : g = 185 : b = 19
                Case 3
                    r = 179 : g = 202 : b = 170
                Case 4
                    r = 203 : g = 155 : b = 29
                Case 5
                    r = 200 : g = 243 : b = 164
                Case 6
                    r = 251 : g = 217 : b = 83
                Case 7
                    r = 120 : g = 120 : b = 120
            End Select
        End Try
    End Sub

    Public Shared Function getImgNameByCountryId(ByVal countryId As Integer) As String
        Try
            Dim query As String = "SELECT * FROM country WHERE id=" & countryId
            Dim oResultado As DataSet = NortavikDataFunctions.consulta(query)
            Dim img As String
            ' A missing country row gives noflag.png.
            If oResultado.Tables(0).Rows.Count > 0 Then
                img = Trim(oResultado.Tables(0).Rows(0)("imgName"))
            Else
                img = "noflag.png"
            End If
            oResultado.Dispose()
            oResultado = Nothing
            Return img
        Catch ex As Exception
            ' The fallback list is indexed from 1: countryId 3 reads imgNames(2), australia.png;
            ' ids above 20 or not positive give noflag.png.
            If countryId > 0 Then
                Dim imgNames As String() = {"afghanistan.png", "argentina.png", "australia.png", "austria.png", "bahamas.png", "belgium.png", "brazil.png", "canada.png", "denmark.png", "euro.png", "finland.png", "france.png", "germany.png", "greenland.png", "hongKong.png", "korea.png", "Japan.png", "mexico.png", "newZealand.png", "norway.png"}
                Return If(countryId <= imgNames.Length, imgNames(countryId - 1), "noflag.png")
            Else
                Return "noflag.png"
            End If
        End Try
    End Function

    Public Shared Function getInstruments() As DataTable
        Dim query As String = "SELECT * FROM instrumentTypes"
        Return NortavikDataFunctions.consulta(query).Tables(0)
    End Function

End Class
