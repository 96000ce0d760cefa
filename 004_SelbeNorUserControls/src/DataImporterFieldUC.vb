''' <summary>
''' Sets up one source field for import and reports the user's choices. The constructor labels the
''' field with its number and guesses its type from the first value. A date selects optFecha and
''' clears the name, and the optFecha handler then disables the name box; otherwise the original
''' name is kept, and a number also selects optSerie and enables chkRetorno. The date test runs
''' first, so a value passing both tests counts as a date. Unchecking chkImportar disables panField.
''' getConfig returns columnName, columnType, include and doubleLine, giving "fecha" for both name
''' and type on date columns.
''' </summary>
Public Class dataImporterFieldUC

    Private Sub panField_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panField.Paint

    End Sub

    Public Sub New(ByVal fieldNameOriginal As String, ByVal firstValue As String, ByVal fieldNumber As Integer)

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        labFieldName.Text = fieldNameOriginal & "(Campo " & fieldNumber & ")"
        chkRetorno.Enabled = False


        If (IsDate(firstValue)) Then
            optFecha.Checked = True
            txtNombre.Text = String.Empty
        Else
            If (IsNumeric(firstValue)) Then
                optSerie.Checked = True
                chkRetorno.Enabled = True
            End If
            txtNombre.Text = fieldNameOriginal
        End If


    End Sub

    Private Sub optFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFecha.CheckedChanged
        If (optFecha.Checked) Then
            txtNombre.Enabled = False
        Else
            txtNombre.Enabled = True
        End If

    End Sub

    Private Sub dataImporterFieldUC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Function getConfig() As System.Collections.Hashtable
        Dim hash As New System.Collections.Hashtable()
        hash.Add("columnName", IIf(optFecha.Checked, "fecha", txtNombre.Text))
        hash.Add("columnType", IIf(optFecha.Checked, "fecha", IIf(optSerie.Checked, "numerica", "alfanumerica")))
        hash.Add("include", chkImportar.Checked)
        hash.Add("doubleLine", chkRetorno.Checked)

        Return hash
    End Function

    Private Sub chkImportar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImportar.CheckedChanged
        panField.Enabled = chkImportar.Checked
    End Sub
End Class
