' Bundles a returns DataTable with a brush and a description string, all set once by the
' constructor.
Imports System.Drawing

Public Class functionOnGraph

    Public returns As System.Data.DataTable
    Public color As Brush
    Public description As String
    Public Sub New(ByVal _returns As System.Data.DataTable, ByVal _color As Brush, ByVal _description As String)
        MyBase.New()
        color = _color
        returns = _returns
        description = _description

    End Sub
End Class
