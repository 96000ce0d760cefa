Imports Microsoft.VisualBasic
Imports System.Data

Public Class VariablesDefinidasDal

    ''' <summary>Agrega una variable definida</summary>
    ''' <param name="nombre">Nombre de la variable a agregar</param>
    ''' <param name="tipo">Tipo de la variable a agregar</param>
    ''' <returns>Id de la variable agregada para ser usada en el insert del arraylist de datos de la variable</returns>
    ''' <remarks>Fecha ultima modificacion: 27/04/2007</remarks>
    Public Shared Function addVariableDefinida(ByVal nombre As String, ByVal tipo As String) As Integer

        Dim consulta As String
        ' Quotes are doubled so a name or type containing an apostrophe stays inside its SQL
        ' literal.
        consulta = "INSERT INTO [VariablesDefinidas]([NombreVariable],[TipoVariable]) VALUES ('" & Replace(nombre, "'", "''") & "','" & Replace(tipo, "'", "''") & "')"
        NortavikDataFunctions.ejecucion(consulta)

        ' The id returned is the largest idVariable present right after the insert.
        consulta = "SELECT MAX(idVariable) FROM VariablesDefinidas"

        Return NortavikDataFunctions.consulta(consulta).Tables(0).Rows(0)(0)

    End Function
    Public Shared Sub deleteVariableDefinida()
        Dim consulta As String
        consulta = "BORRAR VARIABLE DEFINIDA"
    End Sub

    ''' <summary>Agrega una registro a una serie de datos ya definida</summary>
    ''' <param name="idVariableDefinida">Id de la serie de datos a la cual se le agregará el registro</param>
    ''' <param name="fecha">Fecha de los datos que se van a guardar</param>
    ''' <param name="valor">Valor de los datos que se van a guardar</param>
    ''' <remarks>Fecha ultima modificacion: 27/04/2007</remarks>
    Public Shared Sub addVariableDefinidaData(ByVal idVariableDefinida As Integer, ByVal fecha As String, ByVal valor As String)

        Dim consulta As String
        ' Date and value are stored as the strings given, with their quotes doubled.
        consulta = "INSERT INTO [DatosVariablesDefinidas]([idVaribleDefinida],[FechaDato],[Valor]) VALUES (" & idVariableDefinida & ",'" & Replace(fecha, "'", "''") & "','" & Replace(valor, "'", "''") & "')"
        NortavikDataFunctions.ejecucion(consulta)

    End Sub

    ''' <summary>Devuelve los datos de una variable definida</summary>
    ''' <param name="id">Id de la variable</param>
    ''' <returns> Un DataTable, null sino hay valores</returns>
    ''' <remarks>Fecha de la ultima modificacion: 27/04/2007</remarks>
    Public Shared Function getVariableDefinida(ByVal id As Integer) As DataTable

        Dim consulta As String
        consulta = "SELECT *" + _
            " FROM VariablesDefinidas" + _
            " WHERE VariablesDefinidas.idVariable = " & id

        Dim ds As DataSet = NortavikDataFunctions.consulta(consulta)

        ' An id with no match gives an empty table; Nothing comes back only when no DataSet or no
        ' table is returned.
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
            Return ds.Tables(0)
        End If

        Return Nothing

    End Function

    ''' <summary>Devuelve los datos de una variable definida</summary>
    ''' <param name="id">Id de la variable</param>
    ''' <returns> Un DataTable, null sino hay valores</returns>
    ''' <remarks>Fecha de la ultima modificacion: 27/04/2007</remarks>
    Public Shared Function getVariableDefinidaData(ByVal id As Integer) As DataTable

        Dim consulta As String
        consulta = "SELECT *" + _
            " FROM VariablesDefinidas" + _
            " INNER JOIN DatosVariablesDefinidas ON VariablesDefinidas.idVariable = DatosVariablesDefinidas.idVaribleDefinida" + _
            " WHERE(VariablesDefinidas.idVariable = " & id & ")" + _
            " ORDER BY FechaDato asc"

        Dim ds As DataSet = NortavikDataFunctions.consulta(consulta)

        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
            Return ds.Tables(0)
        End If

        Return Nothing

    End Function

    Public Shared Sub importarDT(ByVal dt As DataTable, ByVal config As ArrayList, ByVal columnaFecha As Integer)

        Dim columna As DataColumn
        Dim columnaActual As Integer = 0
        For Each columna In dt.Columns
            ' One new variable is created per column, the date column included, all with the type
            ' in config(0); config needs an entry per column, in column order, and each entry
            ' receives the new id under "VariableDefinida".
            config(columnaActual).Add("VariableDefinida", addVariableDefinida(columna.ColumnName, config(0).Item("Tipo")))
            columnaActual += 1
        Next

        Dim fila As DataRow
        For Each fila In dt.Rows
            columnaActual = 0
            Dim fecha As String
            For Each columna In dt.Columns
                ' The date column is not stored as a value; with columnaFecha = -1 every value is
                ' saved with an empty date.
                If Not columnaActual = columnaFecha Then
                    If Not columnaFecha = -1 Then
                        fecha = fila(columnaFecha)
                    Else
                        fecha = String.Empty
                    End If

                    addVariableDefinidaData(config.Item(columnaActual).Item("VariableDefinida"), fecha, fila(columnaActual))
                End If
                columnaActual += 1
            Next
        Next

    End Sub

    Public Shared Function getIdByNombreVariable(ByVal nombre As String) As Integer

        Dim consulta As String

        consulta = "SELECT idVariable FROM VariablesDefinidas WHERE NombreVariable='" & Replace(nombre, "'", "''") & "'"

        Dim ds As DataSet = NortavikDataFunctions.consulta(consulta)

        ' Returns -1 when no variable has that name; if several share it, the first row returned
        ' is used.
        If ds.Tables(0).Rows.Count > 0 Then

            Return ds.Tables(0).Rows(0)(0)

        Else

            Return -1

        End If

    End Function
End Class
