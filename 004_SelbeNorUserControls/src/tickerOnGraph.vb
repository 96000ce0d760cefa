''' <summary>
''' Carries one series for graphing: identifying text, the brush it is drawn with, its returns table
''' and an optional defined variable. The constructor copies each argument into the public fields,
''' and selected starts False.
''' </summary>
Public Class tickerOnGraph

    Public portfolioId As Integer
    Public fecha As String
    Public ticker As String
    Public description As String
    Public color As System.Drawing.Brush
    Public retornos As System.Data.DataTable
    Public selected As Boolean = False
    Public variableDefinida As DortaRio.variableDefinida

    Public Sub New(ByVal _portfolioId As Integer, ByVal _fecha As String, ByVal _ticker As String, ByVal _description As String, ByVal _color As System.Drawing.Brush, ByVal _retornos As System.Data.DataTable, Optional ByVal var As DortaRio.variableDefinida = Nothing)
        portfolioId = _portfolioId
        fecha = _fecha
        ticker = _ticker
        description = _description
        color = _color
        retornos = _retornos
        ' When no variable is passed, var defaults to Nothing, so variableDefinida stays Nothing.
        variableDefinida = var
    End Sub

End Class
