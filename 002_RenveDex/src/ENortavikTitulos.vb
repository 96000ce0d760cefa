Imports Nortavik.SelbeNorUtils.Dao
Imports Nortavik.SelbeNorUtils
Public Class ENortavikTitulos

    ''' <summary>
    ''' Inserta un titulo a la lista global
    ''' no hay distincion
    ''' </summary> 
    ''' <param name="idBroker">Id del broker</param>
    ''' <param name="nombre">Nombre empresa</param>
    ''' <param name="descripcion">Descripcion</param>
    ''' <param name="indice">Indice</param>
    ''' <param name="pais">Pais</param>
    ''' <param name="sector">Sector de la empresa</param>
    ''' <param name="activo">Activo (true) / innactivo (false)</param>
    ''' <remarks>Insert global</remarks>
    Public Shared Function insertTitulo(idBroker As Integer, nombre As String, descripcion As String, indice As String, pais As String, sector As String, activo As Boolean, ticker As String) As Integer
        Dim sql As String = "INSERT INTO Tickers (idBroker, ticker, nombre, descripcion, indice, pais, sector, activo) VALUES (" & idBroker & ",'" & Replace(ticker, "'", "''") & "','" & Replace(nombre, "'", "''") & "','" & Replace(descripcion, "'", "''") & "','" & Replace(indice, "'", "''") & "','" & Replace(pais, "'", "''") & "','" & Replace(sector, "'", "''") & "'," & IIf(activo, 1, 0) & ")"
        NortavikDataFunctions.ejecucion(sql)
        sql = "SELECT max(id) from tickers where idBroker = " & idBroker & ";"
        Return NortavikDataFunctions.consulta(sql).Tables(0).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Actualiza el titulo
    ''' </summary>
    ''' <param name="id">Id del titulo</param>
    ''' <param name="nombre">Nombre de la empresa</param>
    ''' <param name="descripcion">Descripcion</param>
    ''' <param name="indice">Indice</param>
    ''' <param name="pais">Pais</param>
    ''' <param name="sector">Sector de la empresa</param>
    ''' <param name="activo">Activo (true) Inactivo (false)</param>
    ''' <remarks>Update global</remarks>
    Public Shared Sub updateTitulo(id As Integer, nombre As String, descripcion As String, indice As String, pais As String, sector As String, activo As Boolean, ticker As String)
        Dim sql As String = "UPDATE Tickers SET ticker='" & Replace(ticker, "'", "''") & "', nombre = '" & Replace(nombre, "'", "''") & "',descripcion='" & Replace(descripcion, "'", "''") & "', indice='" & Replace(indice, "'", "''") & "',pais='" & Replace(pais, "'", "''") & "', sector='" & Replace(sector, "'", "''") & "', activo=" & IIf(activo, 1, 0) & " WHERE id = " & id
        NortavikDataFunctions.ejecucion(sql)
    End Sub

    ''' <summary>
    ''' Elimina el titulo
    ''' </summary>
    ''' <param name="id">Id del titulo</param>
    ''' <remarks>delete global</remarks>
    Public Shared Sub deleteTitulo(id As Integer)
        Dim sql As String = "DELETE FROM Tickers WHERE id = " & id
        NortavikDataFunctions.ejecucion(sql)
    End Sub

    ''' <summary>
    ''' trae todos los titulos de la lista observada de un broker determinado
    ''' </summary>
    ''' <param name="brokerId">id del broker</param>
    ''' <remarks>select</remarks>
    Public Shared Function getTitulosByBrokerId(brokerId As Integer) As Data.DataSet
        Dim sql As String = "SELECT * from Tickers where idBroker = " & brokerId
        Return NortavikDataFunctions.consulta(sql)
    End Function

    ''' <summary>
    ''' trae el titulo por id
    ''' </summary>
    ''' <param name="id">id del titulo</param>
    ''' <remarks>select</remarks>
    Public Shared Function getTituloById(id As Integer) As Data.DataSet
        Dim sql As String = "SELECT * from Tickers where id = " & id
        Return NortavikDataFunctions.consulta(sql)
    End Function


End Class
