''' <summary>
''' Loads a defined variable's name, type and id through RenveDex.VariablesDefinidasDal, either by
''' id or by name. It then serves that variable's stored data as returns or as ranges. When the
''' lookup finds nothing, the fields keep their defaults of Nothing.
''' </summary>
Public Class variableDefinida
  Public nombre As String
  Public tipo As String
  Public Id As String

  Sub New(ByVal id As Integer)

    Me.cargarvariable(id)

  End Sub

  Sub New(ByVal nombre As String)

    ' A numeric-looking name is taken as an id, so "42" loads id 42 rather than a variable named
    ' "42".
    If IsNumeric(nombre) Then
      Me.cargarvariable(CInt(nombre))
    Else
      Dim idTmp As Integer = RenveDex.VariablesDefinidasDal.getIdByNombreVariable(nombre)
      If idTmp > -1 Then
        cargarvariable(idTmp)
      End If
    End If

  End Sub

  Private Sub cargarvariable(ByVal id As Integer)

    ' Ids below zero skip the query and leave every field empty.
    If id > -1 Then
      Dim dt As DataTable = RenveDex.VariablesDefinidasDal.getVariableDefinida(id)
      If Not dt Is Nothing Then
        ' Only the first row is read, so an empty table throws here.
        Me.nombre = dt.Rows(0)("NombreVariable")
        Me.tipo = dt.Rows(0)("TipoVariable")
        ' Id is a String, so the integer is stored as its text.
        Me.Id = id
      End If
    End If

  End Sub

  ReadOnly Property ticker()
    Get
      Return Me.nombre
    End Get
  End Property

  Public Shared Function existe(ByVal nombre As String)

    Dim tmp As New variableDefinida(nombre)
    ' An unloaded variable has ticker Nothing, which VB compares equal to String.Empty, so existe
    ' returns False.
    Return tmp.ticker <> String.Empty

  End Function

  Function getRetornosBase100(ByVal startDate, ByVal endDate) As DataTable
    Return Nothing
  End Function

  ''' <summary>
  ''' The variable's data from startDate to endDate, newest first, in the columns of a stock's
  ''' returns for the returns chart.
  ''' </summary>
  Function getReturns(ByVal startDate As String, ByVal endDate As String) As DataTable
    Return stock.betweenDates(RenveDex.VariablesDefinidasDal.getVariableDefinidaData(Me.Id), "FechaDato", "Valor", startDate, endDate)
  End Function

  Function getData()
    Return Nothing
  End Function

  Function getMean() As Double
    Return Nothing
  End Function

  Function getStDev() As Double
    Return Nothing
  End Function


  Function getRangos() As DataTable

    ' Only a tipo of RANGO, after trimming, yields a table; any other tipo returns Nothing.
    If Trim(Me.tipo) = "RANGO" Then
      Dim dt As New DataTable
      Dim col As DataColumn = dt.Columns.Add("fecha")
      dt.Columns.Add("nivel")
      dt.Columns.Add("kReal")
      Dim dtRangos As DataTable = RenveDex.VariablesDefinidasDal.getVariableDefinidaData(Me.Id)
      Dim fechaAnterior As String = String.Empty
      For i As Integer = 0 To dtRangos.Rows.Count - 1
        Dim row As DataRow = dt.NewRow
        ' Source rows are walked from last to first, so the output is reversed.
        row("fecha") = dtRangos.Rows(dtRangos.Rows.Count - 1 - i)("FechaDato")
        row("kReal") = dtRangos.Rows(dtRangos.Rows.Count - 1 - i)("Valor")
        ' nivel takes the previous output row's fecha. For source dates D1, D2, D3, the output is
        ' D3 with no nivel, then D2 with nivel D3, then D1 with nivel D2.
        If fechaAnterior <> String.Empty Then
          row("nivel") = fechaAnterior
        End If
        fechaAnterior = row("fecha")
        dt.Rows.Add(row)
      Next
      Return dt
    End If

    Return Nothing

  End Function

End Class
