''' <summary>
''' Shows one warehouse's stock as a tree of product types, each labelled with its total quantity,
''' and lists the focused type's stock items in a grid that can be exported to an .xls file. On load
''' the form builds the grid table, fetches suppliers, draws the tree with zero counts and fills the
''' warehouse list. Picking a warehouse fetches its stock rows and tags each with a product type and
''' supplier name taken from one barcode lookup, then redraws the tree with totals. Focusing a node
''' joins that type's stock rows with barcode records into the grid table.
''' </summary>
Public Class WareGridForm
    ''' <summary>
    ''' wtb holds the warehouses, pptb the chosen warehouse's stock (Nothing until a warehouse is
    ''' picked), lasttb the grid rows and stb the suppliers, looked up by id.
    ''' </summary>
    Dim wtb, pptb, lasttb, stb As DataTable
    Private Sub WareGridForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Built once; focusing a node clears its rows instead of recreating it, so the grid keeps
        ' the same columns.
        lasttb = New DataTable
        lasttb.Columns.Add("id", GetType(Integer))
        lasttb.Columns.Add("code")
        lasttb.Columns.Add("name")
        lasttb.Columns.Add("model")
        lasttb.Columns.Add("until")
        lasttb.Columns.Add("basemoney", GetType(Double))
        lasttb.Columns.Add("salemoney", GetType(Double))
        lasttb.Columns.Add("state")
        lasttb.Columns.Add("num", GetType(Double))
        lasttb.Columns.Add("companyid")
        lasttb.Columns.Add("companyname")
        ' Suppliers must be loaded before getpptb runs, since it resolves company names from stb.
        stb = web.myclient.SupplierTableGet(cid)
        ' pptb is still Nothing here, so every type node is drawn with a count of 0.
        bindtree()
        bindcangku()
    End Sub
    Sub getpptb()
        Dim ptext As String
        ptext = ComboBoxEdit1.Text
        Dim pid As Integer
        pid = 0
        Dim wbarr As DataRow()
        ' The warehouse is found by its displayed name; with no match pid stays 0 and stock is
        ' requested for id 0.
        wbarr = wtb.Select("name='" & ptext & "'")
        If wbarr.Length > 0 Then
            pid = wbarr(0).Item("id")
        End If
        pptb = web.myclient.wstockGet(cid, pid)
        pptb.Columns.Add("type", GetType(Integer))
        pptb.Columns.Add("companyname", GetType(String))

        Dim tempstr As String
        tempstr = ""
        Dim pid2 As Integer
        ' Joins every stock row's pid into one OR filter, e.g. pids 5 and 9 give "id='5' or
        ' id='9'", so a single barcode call covers the whole warehouse.
        For i As Integer = 0 To pptb.Rows.Count - 1
            pid2 = pptb.Rows(i).Item("pid")
            If tempstr = "" Then
                tempstr = "id='" & pid2 & "'"
            Else
                tempstr = tempstr & " or id='" & pid2 & "'"
            End If
        Next
        Dim bartb As DataTable
        ' With no stock rows the barcode call is skipped and the added type and companyname
        ' columns stay DBNull.
        If tempstr <> "" Then
            bartb = web.myclient.AllbarCodeGetBycodeMul(cid, tempstr)
            For i As Integer = 0 To pptb.Rows.Count - 1
                pid2 = pptb.Rows(i).Item("pid")
                Dim barr As DataRow() = bartb.Select("id='" & pid2 & "'")
                If barr.Length > 0 Then
                    ' A stock row with no barcode match or a null type keeps a DBNull type, which
                    ' matches no "type='n'" filter, so it is counted under no node.
                    If Not IsDBNull(barr(0).Item("type")) Then
                        pptb.Rows(i).Item("type") = barr(0).Item("type")
                    End If
                    If Not IsDBNull(barr(0).Item("companyid")) Then
                        Dim carr As DataRow() = stb.Select("id='" & barr(0).Item("companyid") & "'")
                        If carr.Length > 0 Then
                            pptb.Rows(i).Item("companyname") = carr(0).Item("companyname")
                        End If
                    End If
                End If
            Next

        End If
        ' Marks the filled-in type and company values as unchanged rows.
        pptb.AcceptChanges()


        ' Redraws the tree so the labels show the new warehouse's totals.
        bindtree()
    End Sub

    Sub bindcangku()
        wtb = web.myclient.WarehouseGet(cid)
        ComboBoxEdit1.Properties.Items.Clear()
        For i As Integer = 0 To wtb.Rows.Count - 1
            Dim name As String
            name = wtb.Rows(i).Item("name")
            ComboBoxEdit1.Properties.Items.Add(name)
        Next
    End Sub
    Sub bindtree()
        TreeList1.Nodes.Clear()
        Dim ptb As DataTable = web.myclient.ProducttypeGet(cid)
        Dim max As Integer
        max = 0
        If ptb.Rows.Count > 0 Then
            ' The highest level is read from the last row's mark, so levels 0 to max are drawn in
            ' order and each parent node exists before FindNodeByFieldValue looks it up for its
            ' children.
            max = ptb.Rows(ptb.Rows.Count - 1).Item("mark")
        End If

        For i As Integer = 0 To max
            Dim parr As DataRow() = ptb.Select("mark='" & i & "'", "sort,name")
            For j As Integer = 0 To parr.Length - 1
                Dim id As Integer = parr(j)("id")
                Dim mark As Integer = parr(j)("mark")
                Dim pid As Integer = parr(j)("pid")
                Dim sort As Integer = parr(j)("sort")

                Dim count As Integer = 0
                If Not pptb Is Nothing Then
                    Dim parr2 As DataRow() = pptb.Select("type='" & id & "'")
                    If parr2.Length > 0 Then

                        For k As Integer = 0 To parr2.Length - 1
                            ' Sums num over this type's stock rows, e.g. quantities 3 and 9 give a
                            ' label like "name[12]".
                            count = count + parr2(k).Item("num")
                        Next
                    End If
                End If

                Dim str As String = parr(j)("name") & "[" & count & "]"
                If pid > 0 Then
                    ' Node values follow column order label, id, pid, sort; FocusedNodeChanged
                    ' reads the id back with GetValue(1).
                    TreeList1.AppendNode(New Object() {str, id, pid, sort}, TreeList1.FindNodeByFieldValue("id", pid))
                Else
                    TreeList1.AppendNode(New Object() {str, id, pid, sort}, -1)
                End If

            Next
        Next

        If Not pptb Is Nothing Then
            ' Stock tagged type 0 is gathered into a root node with id 0, added only when such
            ' rows exist.
            Dim parr2 As DataRow() = pptb.Select("type='0'")
            Dim count As Integer = 0
            If parr2.Length > 0 Then

                For k As Integer = 0 To parr2.Length - 1
                    count = count + parr2(k).Item("num")
                Next
                Dim str As String = "[未知商品]" & "[" & count & "]"
                TreeList1.AppendNode(New Object() {str, 0, 0, 0}, -1)
            End If

        End If

        TreeList1.ExpandAll()
    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged
        getpptb()
    End Sub

    Private Sub TreeList1_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles TreeList1.FocusedNodeChanged
        If e.Node Is Nothing Then Exit Sub
        ' Rows are cleared before the pptb check, so the old list is emptied even when no
        ' warehouse is loaded.
        lasttb.Rows.Clear()
        Dim typeid As Integer = e.Node.GetValue(1)
        If pptb Is Nothing Then Exit Sub
        Dim barr As DataRow() = pptb.Select("type='" & typeid & "'")
        Dim bartb As DataTable = web.myclient.AllBarCodeGet2(cid, typeid)

        For i As Integer = 0 To barr.Length - 1
            Dim pid As Integer = barr(i)("pid")
            Dim stockid As Integer = barr(i)("id")
            ' A stock row is shown only if its product id appears in this type's barcode records.
            Dim larr As DataRow() = bartb.Select("id='" & pid & "'")
            If larr.Length > 0 Then
                Dim ltb As DataRow
                ltb = lasttb.NewRow
                ltb("id") = stockid
                ' Quantity and supplier come from the first stock row with this pid, so rows
                ' sharing a pid all show that first row's values.
                Dim barr3 As DataRow() = pptb.Select("pid='" & pid & "'")
                If barr3.Length > 0 Then
                    If Not IsDBNull(barr3(0).Item("num")) Then
                        ltb("num") = barr3(0).Item("num")
                    End If
                    If Not IsDBNull(barr3(0).Item("companyname")) Then
                        ltb("companyname") = barr3(0).Item("companyname")
                    End If
                End If
                ' Only non-null barcode fields are copied; the rest stay DBNull in the grid row.
                If Not IsDBNull(larr(0).Item("code")) Then
                    ltb("code") = larr(0).Item("code")
                End If
                If Not IsDBNull(larr(0).Item("name")) Then
                    ltb("name") = larr(0).Item("name")
                End If
                If Not IsDBNull(larr(0).Item("model")) Then
                    ltb("model") = larr(0).Item("model")
                End If
                If Not IsDBNull(larr(0).Item("until")) Then
                    ltb("until") = larr(0).Item("until")
                End If
                If Not IsDBNull(larr(0).Item("basemoney")) Then
                    ltb("basemoney") = larr(0).Item("basemoney")
                End If
                If Not IsDBNull(larr(0).Item("salemoney")) Then
                    ltb("salemoney") = larr(0).Item("salemoney")
                End If
                If Not IsDBNull(larr(0).Item("state")) Then
                    ltb("state") = larr(0).Item("state")
                End If

                lasttb.Rows.Add(ltb)
            End If
        Next

        GridControl1.DataSource = lasttb
        GridView1.ViewCaption = ComboBoxEdit1.Text


    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        SaveFileDialog1.Filter = "excel 文件 (*.xls)|*.xls|All files (*.*)|*.*"
        SaveFileDialog1.RestoreDirectory = True
        SaveFileDialog1.Title = "导出文件"

        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            ' Exports exactly what GridControl1 currently shows, that is, the focused type's rows.
            GridControl1.ExportToXls(SaveFileDialog1.FileName)
            MsgBox("导出成功！", MsgBoxStyle.Information, "提示")
        End If
    End Sub
End Class
