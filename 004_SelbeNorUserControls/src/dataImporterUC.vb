' Loads a comma-separated text file named in txtPath and turns it into a DataTable. The import
' button previews the file's first lines as row controls. The configure button builds one field
' control per column from the first two lines. The finish button collects each panel control's
' Hashtable config in panel order, builds the table through importar and passes it to
' VariablesDefinidasDal.importarDT. Finishing reads whatever controls the panel holds, so
' configuration must fill the panel first.
Imports RenveDex

Public Class dataImporterUC

    Public WithEvents item As DataImporterFieldRowUC

    Public WithEvents itemConfig As dataImporterFieldUC

    Private Sub dataImporterUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdImportar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImportar.Click
        Dim lines() As String = System.IO.File.ReadAllLines(txtPath.Text)
        Me.panFields.Controls.Clear()
        For index As Integer = 0 To IIf(lines.Length > 20, 20, lines.Length - 1)
            Dim line As String = lines(index)
            Dim values As String() = line.Split(",")
            ' Only the first line is flagged as a header, and only when titles are checked.
            item = New DataImporterFieldRowUC(values, chkTitles.Checked And index = 0)
            AddHandler item.clickHistogram, AddressOf clickColumn
            ' Rows are stacked by position, so row 3 sits at three row heights.
            item.Top = index * item.Height
            panFields.Controls.Add(item)
        Next
    End Sub

    Public Sub clickColumn(ByVal index As Integer) Handles item.clickHistogram

    End Sub
    Public Function importar(ByVal config As ArrayList) As DataTable
        Dim lines() As String = System.IO.File.ReadAllLines(txtPath.Text)
        Dim new_dt As New DataTable
        For index As Integer = 0 To lines.Length - 1
            Dim line As String = lines(index)
            Dim values As String() = line.Split(",")
            ' Columns are created once, from the first line's field count. config is read by
            ' position, so it needs an entry for each field.
            If index = 0 Then
                For index_col As Integer = 0 To values.Length - 1
                    Dim item As Object = config.Item(index_col)
                    If item.Item(g.ah(-1628913064)) Then
                        new_dt.Columns.Add(item.Item(g.ah(-1628913114)))
                    End If
                Next
            End If
            ' The first line becomes data too when titles are unchecked.
            If index > 0 Or Not chkTitles.Checked Then
                Dim obj_row As DataRow = new_dt.NewRow()
                For index_col As Integer = 0 To values.Length - 1
                    Dim item As Object = config.Item(index_col)
                    If item.Item(g.ah(-1628913064)) Then
                        ' The cell is addressed by the same column name used when the column was
                        ' added.
                        obj_row.Item(item.Item(g.ah(-1628913114))) = values(index_col)
                    End If
                Next
                new_dt.Rows.Add(obj_row)
            End If
        Next
        Return new_dt
    End Function

    Private Sub cmdConfigurar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConfigurar.Click
        Dim lines() As String = System.IO.File.ReadAllLines(txtPath.Text)
        Me.panFields.Controls.Clear()

        Dim line_title As String = lines(0)
        ' Needs at least two lines. The second line supplies the sample values, and the header
        ' line must have as many fields.
        Dim line_values As String = lines(1)
        Dim values_title As String() = line_title.Split(",")
        Dim values_role As String() = line_values.Split(",")

        For index As Integer = 0 To values_role.Length - 1
            ' The position passed is 1-based.
            itemConfig = New dataImporterFieldUC(If(chkTitles.Checked, values_title(index), String.Empty), values_role(index), index + 1)
            itemConfig.Top = index * itemConfig.Height
            panFields.Controls.Add(itemConfig)
        Next
    End Sub

    Private Sub cmdFinalizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFinalizar.Click
        Dim config As New ArrayList
        Dim index_nombre As Integer = -1
        Dim index As Integer
        For Each control As Object In Me.panFields.Controls
            Dim item As Hashtable = control.getConfig()
            config.Add(item)
            ' If several entries match, the last one wins. If none match, index_nombre stays -1.
            If item.Item(g.ah(-1628913132)) = "Nome" Then
                index_nombre = index
            End If
            index += 1
        Next
        Dim new_dt As DataTable = importar(config)
        VariablesDefinidasDal.importarDT(new_dt, config, index_nombre)
    End Sub
End Class
