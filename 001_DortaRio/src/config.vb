' Reads the useDB flag from config.xml in the application base directory; it throws if the file,
' the node or valid boolean text is missing.
Imports SelbeNorUtils.SelbeNorUtils
Imports System.Xml
Public Class config
    Public Shared Function useDB() As Boolean
        Dim xml As New XmlDocument
        xml.Load(AppDomain.CurrentDomain.BaseDirectory & "config.xml")
        Return Boolean.Parse(xml.SelectNodes("/config/useDB").Item(0).InnerText)
    End Function
End Class
