' Builds a tree of tickers for the user to pick from, grouped under top-level nodes that each
' carry an instrument colour swatch, with child entries showing a country flag. The tree is
' rebuilt from scratch by the search button and by every filter checkbox, using the current search
' text and the states of all seven checkboxes. Double-clicking a node raises selectedTicker with
' that node's Name.
Imports RenveDex

Public Class tickerTreeUC


    Public Event selectedTicker(ByVal ticker As String)


    Private Sub tickerTreeUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBuscar.Click
        Me.rellenar_tree()
    End Sub
    Private Sub rellenar_tree()
        Dim dtFiltered As DataTable
        Dim dtDefault As DataTable = tickerDAL.getTickersInstruments()
        tree.Nodes.Clear()
        ' A new ImageList is created on every rebuild, so the colour swatches and flags are
        ' recreated and the flags are read from disk again each time.
        tree.ImageList = New ImageList()
        Dim dtInstruments As DataTable = instrumentDAL.getInstruments
        Dim rv As Integer
        Dim gv As Integer
        Dim bv As Integer
        For Each dr As DataRow In dtInstruments.Rows
            ' After this call rv, gv and bv are used as red, green and blue; Color.FromArgb throws
            ' if any of them is outside 0 to 255.
            instrumentDAL.getColorByInstrumentId(CInt(dr("instrumentId")), rv, gv, bv)
            ' The key is built as "InstrumentId" plus the id, so id 3 gives "InstrumentId3", the
            ' same string that the ImageKey below builds.
            tree.ImageList.Images.Add(CStr("InstrumentId" & dr("instrumentId")), BrateBex.graphUtils.getColorImage(System.Drawing.Color.FromArgb(rv, gv, bv)))
        Next
        For Each drDefault As DataRow In dtDefault.Rows
            Dim nodTemp As New TreeNode(CStr(drDefault("ticker")))
            nodTemp.ImageKey = CStr("InstrumentId" & drDefault("Idinstrument"))
            nodTemp.SelectedImageKey = CStr("InstrumentId" & drDefault("Idinstrument"))

            ' The filtered query runs once per top-level row, limited to that row's instrument id.
            dtFiltered = tickerDAL.getAllTickers(txtTicker.Text, chkAcciones.Checked, chkBonos.Checked, chkOpciones.Checked, chkFuturos.Checked, chkTasas.Checked, chkDivisas.Checked, chkOtros.Checked, CInt(drDefault("Idinstrument")))
            For Each drFiltered As DataRow In dtFiltered.Rows
                'Comprobamos que tenemos la bandera del país
                If Not Me.tree.ImageList.Images.ContainsKey(CStr(drFiltered("countryId"))) Then
                    Dim grDao As New SelbeNorGetDataGateway.SelbeNorGetDataGateway()

                    Dim img As String = grDao.getCountryImageByCountry(CInt(drFiltered("countryId")))
                    If img.ToLower <> "noimage" Then
                        ' The path is written with backslashes and then converted to the
                        ' platform's separator.
                        Me.tree.ImageList.Images.Add(CStr(drFiltered("countryId")), Image.FromFile((System.AppDomain.CurrentDomain.BaseDirectory & "\flags\" & img & ".gif").Replace("\", IO.Path.DirectorySeparatorChar)))
                    End If
                End If
                ' The mnemonic is both the key and the text, so it becomes the Name reported on
                ' double-click.
                nodTemp.Nodes.Add(CStr(drFiltered("mnemonic")), CStr(drFiltered("mnemonic")), drFiltered("countryId").ToString())
            Next
            ' The parent node is added even when the filter returns no children.
            Me.tree.Nodes.Add(nodTemp)
        Next
    End Sub


    ''' <summary>
    ''' All seven checkbox handlers trigger the same full rebuild.
    ''' </summary>
    Private Sub chkAcciones_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAcciones.CheckedChanged
        Me.rellenar_tree()
    End Sub


    Private Sub chkOpciones_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOpciones.CheckedChanged
        Me.rellenar_tree()
    End Sub

    Private Sub chkBonos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBonos.CheckedChanged
        Me.rellenar_tree()
    End Sub


    Private Sub mostrarDatos(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tree.AfterSelect

    End Sub

    Private Sub tree_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tree.DoubleClick
        If tree.SelectedNode IsNot Nothing Then
            RaiseEvent selectedTicker(tree.SelectedNode.Name)
        End If
    End Sub

    Private Sub chkDivisas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDivisas.CheckedChanged
        Me.rellenar_tree()
    End Sub

    Private Sub chkTasas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTasas.CheckedChanged
        Me.rellenar_tree()
    End Sub

    Private Sub chkFuturos_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFuturos.CheckedChanged
        Me.rellenar_tree()
    End Sub

    Private Sub chkOtros_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOtros.CheckedChanged
        Me.rellenar_tree()
    End Sub
End Class
