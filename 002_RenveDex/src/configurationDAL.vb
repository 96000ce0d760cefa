Public Class configurationDAL
    ''' <summary>
    ''' Whether intraday quotes are kept in the database: the &lt;useDB&gt; tag of config.xml
    ''' (True / False). False when the file or the tag is missing or unreadable; never throws.
    ''' </summary>
    Public Shared Function getDr() As Boolean
        Try
            Dim xmlFile As New System.Xml.XmlDocument
            xmlFile.Load(System.AppDomain.CurrentDomain.BaseDirectory & "config.xml")
            Return Boolean.Parse(xmlFile.GetElementsByTagName("useDB").Item(0).InnerText.Trim())
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
