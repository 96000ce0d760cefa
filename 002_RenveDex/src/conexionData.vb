Imports Microsoft.VisualBasic

''' <summary>
''' Holds the settings obtenerConfig reads from config_alertas; campoId, tabla and campoTelefono
''' name the table and columns that Alertas queries.
''' </summary>
Public Class conexionData

    Public servidor As String
    Public baseDeDatos As String
    Public usuario As String
    Public clave As String
    Public campoId As String
    Public tabla As String
    Public campoTelefono As String
End Class
