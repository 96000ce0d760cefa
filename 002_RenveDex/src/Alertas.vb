Imports System.Data.SqlClient
Imports RenveDex.NortavikDataFunctions
Imports RenveDex.conexionData

''' <summary>
''' Keeps alert settings in config_alertas and uses the stored table and column names to read user
''' ids and phone numbers; every query goes through consulta or ejecucion with the NortavikICM name.
''' </summary>
Public Class Alertas

    ''' <summary>
    ''' Each text value has its single quotes doubled before it goes into the literal insert, so
    ''' O'Neil is stored as O''Neil in the statement text and reads back as O'Neil.
    ''' </summary>
    Public Shared Sub saveConfig(ByVal servidor As String, ByVal baseDeDatos As String, ByVal tabla As String, ByVal usuario As String, ByVal clave As String, ByVal campoId As String, ByVal campoTelefono As String)
        Dim borrar As Boolean = RenveDex.NortavikDataFunctions.regsitrosConfig > 0
        Dim sql As String = "insert into config_alertas (servidor,bd,tabla,usuario,clave,campoId,campoTelefono) values ('" &
        Replace(servidor, "'", "''") & "','" & Replace(baseDeDatos, "'", "''") & "','" & Replace(tabla, "'", "''") & "','" & Replace(usuario, "'", "''") & "','" & Replace(clave, "'", "''") & "','" & Replace(campoId, "'", "''") & "','" & Replace(campoTelefono, "'", "''") & "')"
        ' The delete runs before the insert, and only when regsitrosConfig is above zero, so the
        ' new row does not sit beside older ones that obtenerConfig might read first.
        If borrar Then
            ejecucion("delete from config_alertas", "NortavikICM", Nothing)
        End If

        ejecucion(sql, "NortavikICM", Nothing)
    End Sub

    Public Shared Function getConfig() As Data.DataSet
        Dim sql As String = "select * from config_alertas"
        Return consulta(sql, "NortavikICM", Nothing)
    End Function

    ''' <summary>
    ''' Column and table names come from the stored settings and pass through nombreSql; the
    ''' settings themselves are handed to consulta instead of Nothing.
    ''' </summary>
    Public Shared Function getUsuarios() As Data.DataSet
        Dim datosConexion As conexionData = obtenerConfig()
        Dim sql As String = "select " & nombreSql(datosConexion.campoId) & "," & nombreSql(datosConexion.campoTelefono) & " from " & nombreSql(datosConexion.tabla)
        Return consulta(sql, "NortavikICM", datosConexion)
    End Function

    ''' <summary>
    ''' Returns the first column of the first matching row as text, or String.Empty when no row
    ''' matches; with no order by, which row top 1 picks among duplicate phone numbers is not fixed.
    ''' </summary>
    Public Shared Function getIdByNumber(ByVal number As String) As String
        Dim datosConexion As conexionData = obtenerConfig()

        Dim sql As String = "select top 1 " & nombreSql(datosConexion.campoId) & " from " & nombreSql(datosConexion.tabla) & " where " & nombreSql(datosConexion.campoTelefono) & "='" & Replace(number, "'", "''") & "'"

        Dim ds As DataSet = consulta(sql, "NortavikICM", datosConexion)
        If (ds.Tables(0).Rows.Count > 0) Then
            Return ds.Tables(0).Rows(0).Item(0).ToString
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Wraps each dot-separated part in brackets, so dbo.Users becomes [dbo].[Users]; a part
    ''' already bracketed is unwrapped first, e.g. [a]]b] gives a]b and is rewrapped as [a]]b], not
    ''' double-wrapped; empty parts stay empty, so db..t becomes [db]..[t].
    ''' </summary>
    Private Shared Function nombreSql(ByVal nombre As String) As String
        Dim partes As String() = nombre.Split("."c)
        For i As Integer = 0 To partes.Length - 1
            Dim parte As String = partes(i).Trim()
            If parte.Length >= 2 AndAlso parte.StartsWith("[") AndAlso parte.EndsWith("]") Then
                parte = parte.Substring(1, parte.Length - 2).Replace("]]", "]")
            End If
            If parte.Length > 0 Then
                partes(i) = "[" & parte.Replace("]", "]]") & "]"
            Else
                partes(i) = String.Empty
            End If
        Next
        Return String.Join(".", partes)
    End Function

    Private Shared Function obtenerConfig() As conexionData
        Dim s As String = "select * from config_alertas"
        Dim ds As DataSet = consulta(s, "NortavikICM", Nothing)
        ' Only the first row is read, and Rows(0) raises an exception when config_alertas is
        ' empty, so saveConfig must have run before getUsuarios or getIdByNumber.
        Dim dr As DataRow = ds.Tables(0).Rows(0)
        Dim servidor, bd, tabla, usuario, clave, campoId, campoTelefono As String

        ' Each column is converted from Object to String, so a DBNull value in any setting fails
        ' here.
        usuario = dr("usuario")
        clave = dr("clave")
        servidor = dr("servidor")
        bd = dr("bd")
        campoId = dr("campoId")
        tabla = dr("tabla")
        campoTelefono = dr("campoTelefono")

        Dim datosAlertas As New conexionData
        datosAlertas.usuario = usuario
        datosAlertas.clave = clave
        datosAlertas.servidor = servidor
        datosAlertas.baseDeDatos = bd
        datosAlertas.campoId = campoId
        datosAlertas.tabla = tabla
        datosAlertas.campoTelefono = campoTelefono

        Return datosAlertas

    End Function

End Class
