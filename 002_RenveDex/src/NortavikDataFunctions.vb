Imports System.Data.SqlClient

''' <summary>
''' Opens SQL Server connections and runs SQL text against them, returning results as disconnected
''' in-memory data. conexion builds the connection string from an XML file in the application base
''' directory, or from a conexionData object, and returns the connection already open. consulta,
''' consultaReader and ejecucion each call it and run one statement. Each then closes its own
''' connection in a Finally block, so the results stay usable after the connection is gone.
''' </summary>
Public Class NortavikDataFunctions
    Private Shared conn As System.Data.SqlClient.SqlConnection
    Public Shared newCon As System.Data.SqlClient.SqlConnection
    Public Shared reconectar As Boolean = False

    ''' <summary>
    ''' funcion de conexion
    ''' </summary>
    ''' <param name="getNew">Parametro que determina si es un nuevo recordset </param>
    Public Shared Function conexion(Optional ByVal getNew As Boolean = False, Optional ByVal configFile As String = "config.xml", Optional ByVal confData As conexionData = Nothing) As SqlConnection

        Dim xmlFile As System.Xml.XmlDocument

        Dim baseD As String

        Dim hostName As String

        Dim user As String = String.Empty

        Dim pass As String = String.Empty

        ' Without confData the settings come from the XML file; a confData object bypasses the
        ' file entirely.
        If confData Is Nothing Then

            xmlFile = New System.Xml.XmlDocument

            ' The file name is appended directly to the application base directory, so configFile
            ' is a path relative to it.
            xmlFile.Load(System.AppDomain.CurrentDomain.BaseDirectory & configFile)

            ' Only the first matching element counts; if baseDeDatos or servidor is absent,
            ' Item(0) is Nothing and reading InnerText throws.
            baseD = xmlFile.GetElementsByTagName("baseDeDatos").Item(0).InnerText

            hostName = xmlFile.GetElementsByTagName("servidor").Item(0).InnerText

            ' The server name is compared case-insensitively; for that server fixed SQL
            ' credentials are used and any Usuario or Password elements are ignored.
            If hostName.ToLower = "(localdb)\sapixdb".ToLower Then

                user = "sa"

                pass = "4321"

            Else

                ' Usuario and Password are optional; when absent they stay empty and the
                ' connection falls back to Windows authentication below.
                If xmlFile.GetElementsByTagName("Usuario").Count > 0 Then

                    user = xmlFile.GetElementsByTagName("Usuario").Item(0).InnerText

                End If

                If xmlFile.GetElementsByTagName("Password").Count > 0 Then

                    pass = xmlFile.GetElementsByTagName("Password").Item(0).InnerText

                End If

            End If

            xmlFile = Nothing

        Else

            baseD = confData.baseDeDatos
            hostName = confData.servidor
            user = confData.usuario
            pass = confData.clave

        End If

        Dim xcon As New SqlConnection
        ' Example: servidor srv, baseDeDatos db and no user give 'Data Source=srv;Initial
        ' Catalog=db;Integrated Security=True'. The values are concatenated as they are, without
        ' escaping.
        If user = String.Empty Then

            xcon.ConnectionString = "Data Source=" & hostName & ";Initial Catalog=" & baseD & ";Integrated Security=True"

        Else

            xcon.ConnectionString = "Data Source=" & hostName & ";Initial Catalog=" & baseD & ";User Id=" & user & ";Password=" & pass & ";"

        End If

        ' The connection is returned open; the caller owns it and must close and dispose it, as
        ' the query helpers below do.
        xcon.Open()

        Return xcon

    End Function

    ''' <summary>
    ''' Ejecuta consulta para obtener resultado (SELECT)
    ''' </summary>
    ''' <param name="strConsulta">Consulta a ejecutar </param>
    Public Shared Function consulta(ByVal strConsulta As String, Optional ByVal configFile As String = "config.xml", Optional ByVal confData As conexionData = Nothing) As DataSet
        ' The adapter finds the connection already open, so it leaves it open; the Finally block
        ' is what closes it, even when Fill throws.
        Dim conx As SqlConnection = conexion(False, configFile, confData)
        Dim dt As SqlDataAdapter
        dt = New SqlDataAdapter(strConsulta, conx)
        Dim ds As DataSet = New DataSet
        Try
            dt.Fill(ds)
        Finally
            conx.Close()
            conx.Dispose()
            dt.Dispose()
        End Try
        ' The DataSet is disconnected and stays readable after the connection is closed.
        Return ds
    End Function

    Public Shared Function consultaReader(ByVal strConsulta As String, Optional ByVal configFile As String = "config.xml", Optional ByVal confData As conexionData = Nothing) As DataTableReader
        Dim conx As SqlConnection = conexion(False, configFile, confData)
        Dim dt As SqlDataAdapter
        dt = New SqlDataAdapter(strConsulta, conx)
        Dim ds As New Data.DataTable
        Try
            dt.Fill(ds)
        Finally
            conx.Close()
            conx.Dispose()
            dt.Dispose()
        End Try
        ' The reader walks the in-memory table, not the database, so it works after the connection
        ' is closed.
        Return New DataTableReader(ds)
    End Function

    ''' <summary>
   ''' Ejecuta consulta (INSERT, UPDATE, DELETE)
   ''' </summary>
   ''' <param name="strConsulta">Consulta a ejecutar</param>
    Public Shared Sub ejecucion(ByVal strConsulta As String, Optional ByVal configFile As String = "config.xml", Optional ByVal confData As conexionData = Nothing)
        Dim cn As SqlConnection
        Dim cms As SqlCommand

        cn = conexion(False, configFile, confData)
        cms = New System.Data.SqlClient.SqlCommand(strConsulta, cn)
        Try
            ' The affected-row count is discarded; the Finally block releases the command and the
            ' connection even if execution fails.
            cms.ExecuteNonQuery()
        Finally
            cms.Dispose()
            cms = Nothing
            cn.Dispose()
            cn.Close()
        End Try
    End Sub

    ''' <summary>Number of rows in config_alertas (Alertas.saveConfig keeps one).</summary>
    Public Shared Function regsitrosConfig() As Integer
        ' The second argument is taken as configFile, so settings are read from that file name in
        ' the base directory; the single scalar is returned through implicit conversion to
        ' Integer.
        Return consulta("select count(*) from config_alertas", "NortavikICM").Tables(0).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Reads only servidor from the XML file and returns True when it equals the same server name
    ''' that conexion handles specially, compared case-insensitively.
    ''' </summary>
    Public Shared Function onlineConnection(Optional ByVal configFile As String = "config.xml") As Boolean
        Dim xmlConFile As New System.Xml.XmlDocument
        xmlConFile.Load(System.AppDomain.CurrentDomain.BaseDirectory & configFile)
        Dim hostName As String = xmlConFile.GetElementsByTagName("servidor").Item(0).InnerText
        xmlConFile = Nothing
        Return hostName.ToLower = "(localdb)\sapixdb".ToLower
    End Function

End Class
