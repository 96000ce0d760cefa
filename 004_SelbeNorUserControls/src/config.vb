' Reads the boolean useDB setting from SelbeNor.xml in the application's base directory; a missing
' node or non-boolean text throws.
Imports System.Xml
Public Class config

    Public Shared Function useDB() As Boolean
        Dim doc As XmlDocument
        doc = New XmlDocument
        doc.XmlResolver = Nothing
        doc.Load(AppDomain.CurrentDomain.BaseDirectory & "\SelbeNor.xml")
        Return Boolean.Parse(doc.SelectNodes("configFile/useDB").Item(0).InnerText)
    End Function
End Class
