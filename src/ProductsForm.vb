' Manages the product list for one cid. bindgrid loads products, suppliers and units from
' web.myclient into the grid and its combo boxes, and bindtree builds a category tree from
' ProducttypeGet. Focusing a node reloads the grid with that category's products, dragging a grid
' row onto a node moves the product to that category, the Delete key removes the focused product,
' and finishing a row edit saves it at once. addorupdate is a batch path that sends alltb's
' pending changes to the server. bindgrid must run before bindtree and before any save, because
' those read alltb and stb.
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils
Public Class ProductsForm

    '商品资料
    Dim alltb As DataTable
    '供应商
    Dim stb As DataTable

    ''' <summary>
    ''' bindtree reads alltb, which bindgrid fills, so the grid must be bound first.
    ''' </summary>
    Private Sub ProductsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '绑定商品列表
        bindgrid()
        '绑定产品列表
        bindtree()

    End Sub


    '整表保存
    Public Sub addorupdate()
        Dim icount As Integer = 0
        ' GetChanges returns Nothing when no row is in the requested state, which is why each
        ' batch is guarded.
        Dim aa As DataTable = alltb.GetChanges(DataRowState.Added)
        If aa Is Nothing = False Then
            For i As Integer = 0 To aa.Rows.Count - 1
                Dim code As String = "" '条码
                ' Every field falls back to an empty string or 0 when the cell is DBNull, so the
                ' server never receives a null.
                If IsDBNull(aa.Rows(i).Item("code")) = False Then code = aa.Rows(i).Item("code")

                Dim name As String = "" '商品名称
                If IsDBNull(aa.Rows(i).Item("name")) = False Then name = aa.Rows(i).Item("name")

                Dim model As String = "" '商品型号
                If IsDBNull(aa.Rows(i).Item("model")) = False Then model = aa.Rows(i).Item("model")

                Dim until As String = "" '商品单位
                If IsDBNull(aa.Rows(i).Item("until")) = False Then until = aa.Rows(i).Item("until")

                Dim basemoney As Double = 0 '采购价
                If IsDBNull(aa.Rows(i).Item("basemoney")) = False Then basemoney = aa.Rows(i).Item("basemoney")

                Dim salemoney As Double = 0 '销售价
                If IsDBNull(aa.Rows(i).Item("salemoney")) = False Then salemoney = aa.Rows(i).Item("salemoney")

                Dim num As Double = 0 '库存
                ' num and nonum are read as Double and narrowed with CInt at the insert, which
                ' rounds half to even: 2.5 becomes 2 and 3.5 becomes 4.
                If IsDBNull(aa.Rows(i).Item("num")) = False Then num = aa.Rows(i).Item("num")

                Dim nonum As Double = 0 '库存告警
                If IsDBNull(aa.Rows(i).Item("nonum")) = False Then nonum = aa.Rows(i).Item("nonum")

                Dim state As String = "" '商品备注
                If IsDBNull(aa.Rows(i).Item("state")) = False Then state = aa.Rows(i).Item("state")


                Dim type As Integer = 0 '产品类别
                If IsDBNull(aa.Rows(i).Item("type")) = False Then type = aa.Rows(i).Item("type")


                Dim companyname As String = "" '供应商
                If IsDBNull(aa.Rows(i).Item("companyname")) = False Then companyname = aa.Rows(i).Item("companyname")

                Dim companyid As Integer = 0
                ' Single quotes are doubled for the Select filter, so A'B is matched as 'A''B'.
                ' When the name is empty or unmatched, companyid stays 0. With duplicate names,
                ' the first row wins.
                Dim dr1() As DataRow = stb.Select("companyname='" & companyname.Replace("'", "''") & "'")
                If dr1.Length > 0 Then
                    companyid = dr1(0).Item("id")
                End If

                ' Only inserts that return True are counted; a failed row is skipped without a
                ' message.
                If web.myclient.AllBarCodeInsert(cid, uid, code, name, model, until, type, basemoney, salemoney, CInt(num), CInt(nonum), state, companyid) Then
                    icount += 1
                End If
            Next
        End If

        ' Modified rows are sent without num and nonum, so this path never changes stock values.
        Dim bb As DataTable = alltb.GetChanges(DataRowState.Modified)
        Dim jcount As Integer = 0
        If bb Is Nothing = False Then
            For i As Integer = 0 To bb.Rows.Count - 1

                Dim code As String = "" '条码
                If IsDBNull(bb.Rows(i).Item("code")) = False Then code = bb.Rows(i).Item("code")

                Dim name As String = "" '商品名称
                If IsDBNull(bb.Rows(i).Item("name")) = False Then name = bb.Rows(i).Item("name")

                Dim model As String = "" '商品型号
                If IsDBNull(bb.Rows(i).Item("model")) = False Then model = bb.Rows(i).Item("model")

                Dim until As String = "" '商品单位
                If IsDBNull(bb.Rows(i).Item("until")) = False Then until = bb.Rows(i).Item("until")

                Dim basemoney As Double = 0 '采购价
                If IsDBNull(bb.Rows(i).Item("basemoney")) = False Then basemoney = bb.Rows(i).Item("basemoney")

                Dim salemoney As Double = 0 '销售价
                If IsDBNull(bb.Rows(i).Item("salemoney")) = False Then salemoney = bb.Rows(i).Item("salemoney")

                Dim num As Double = 0 '库存
                If IsDBNull(bb.Rows(i).Item("num")) = False Then num = bb.Rows(i).Item("num")

                Dim nonum As Double = 0 '库存告警
                If IsDBNull(bb.Rows(i).Item("nonum")) = False Then nonum = bb.Rows(i).Item("nonum")

                Dim state As String = "" '商品备注
                If IsDBNull(bb.Rows(i).Item("state")) = False Then state = bb.Rows(i).Item("state")

                Dim type As Integer = 0 '产品类别
                If IsDBNull(bb.Rows(i).Item("type")) = False Then type = bb.Rows(i).Item("type")

                Dim companyname As String = "" '供应商
                If IsDBNull(bb.Rows(i).Item("companyname")) = False Then companyname = bb.Rows(i).Item("companyname")

                Dim companyid As Integer = 0
                Dim dr1() As DataRow = stb.Select("companyname='" & companyname.Replace("'", "''") & "'")
                If dr1.Length > 0 Then
                    companyid = dr1(0).Item("id")
                End If

                Dim id As Integer = bb.Rows(i)("id")
                If web.myclient.AllBarCodeUpdate(id, code, name, model, until, type, basemoney, salemoney, state, companyid) Then
                    jcount += 1
                End If
            Next
        End If

        Dim kcount As Integer = 0
        ' Deleted rows expose only their Original version, so reading id without
        ' DataRowVersion.Original would throw.
        Dim cc As DataTable = alltb.GetChanges(DataRowState.Deleted)
        If cc Is Nothing = False Then
            For i As Integer = 0 To cc.Rows.Count - 1
                Dim aid As Integer = cc.Rows(i).Item("id", DataRowVersion.Original)
                If web.myclient.AllbarCodeDel(aid) Then
                    kcount += 1
                End If
            Next
        End If
        ' Reports how many calls succeeded in each batch, for example 2 added, 1 updated, 0
        ' deleted.
        Dim result As String = "新增条数：" & icount & "。更新条数：" & jcount & "。删除条数：" & kcount & "。"
        MsgBox(result, MsgBoxStyle.Information, "提示")
        ' Clears every row state, including rows whose call failed, so those rows are not sent
        ' again on the next save.
        alltb.AcceptChanges()

    End Sub


    '绑定表
    Public Sub bindgrid()

        ' Replaces alltb with a fresh copy from the server, dropping any unsaved local changes.
        alltb = web.myclient.AllBarCodeGet(cid)
        GridControl1.DataSource = alltb

        ' The combo boxes are cleared before refilling so that repeated calls do not duplicate
        ' items.
        RepositoryItemComboBox1.Items.Clear()
        stb = web.myclient.SupplierTableGet(cid)
        For i As Integer = 0 To stb.Rows.Count - 1
            Dim companyname As String = stb.Rows(i).Item("companyname")
            RepositoryItemComboBox1.Items.Add(companyname)
        Next

        RepositoryItemComboBox2.Items.Clear()
        Dim btb As DataTable = web.myclient.UntilTableGet(cid)
        For i As Integer = 0 To btb.Rows.Count - 1
            Dim until As String = btb.Rows(i).Item("until")
            RepositoryItemComboBox2.Items.Add(until)
        Next


    End Sub


    '绑定产品分类
    Public Sub bindtree()

        ' Rebuilds the whole tree, so the focused node is lost and FocusedNodeChanged may fire.
        TreeList1.Nodes.Clear()

        Dim maxmark As Integer = 0

        Dim producttb As DataTable = web.myclient.ProducttypeGet(cid)
        If producttb.Rows.Count > 0 Then
            ' The deepest level is taken from the last row's mark, so the table is expected to
            ' arrive ordered by mark. An empty table leaves maxmark at 0.
            maxmark = producttb.Rows(producttb.Rows.Count - 1).Item("mark")
        End If

        ' Levels are walked from mark 0 upward so that every parent is appended before its
        ' children. Within a level, rows are sorted by sort, then name.
        For i As Integer = 0 To maxmark
            Dim dr() As DataRow = producttb.Select("mark='" & i & "'", "sort,name")
            For j As Integer = 0 To dr.Length - 1
                Dim id As Integer = dr(j).Item("id")
                Dim name As String = dr(j).Item("name")
                Dim mark As Integer = dr(j).Item("mark")
                Dim pid As Integer = dr(j).Item("pid")
                Dim sort As Integer = dr(j).Item("sort")
                If pid > 0 Then
                    ' Node values are stored in the order name, id, pid, sort, which is why
                    ' GetValue(1) elsewhere reads the category id. The parent is looked up by id
                    ' among nodes added on earlier levels.
                    TreeList1.AppendNode(New Object() {name, id, pid, sort}, TreeList1.FindNodeByFieldValue("id", pid))
                Else
                    ' A parent of -1 makes the node a root.
                    TreeList1.AppendNode(New Object() {name, id, pid, sort}, -1)
                End If

            Next
        Next

        '未知商品
        Dim otb() As DataRow = alltb.Select("type=0")
        If otb.Length > 0 Then
            ' This extra root has id 0, so focusing it lists the uncategorised products through
            ' AllBarCodeGet2(cid, 0). It appears only if alltb holds a type 0 row.
            TreeList1.AppendNode(New Object() {"[未知商品]", 0, 0, 0}, -1)
        End If

        TreeList1.ExpandAll()

    End Sub


    Private Sub BarButtonItem1_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick

        ' Saves first and then reloads, because reloading first would discard the pending changes.
        addorupdate()
        bindgrid()

    End Sub

    '绑定商品列表
    Public Sub treebindgrid()
        Dim node As TreeListNode = TreeList1.FocusedNode
        ' Clearing the tree focuses no node, and there is no type to list then.
        If node Is Nothing Then Exit Sub
        ' Column 1 holds the category id. The grid gets a new server table, not alltb.
        Dim typeid As Integer = node.GetValue(1)
        GridControl1.DataSource = web.myclient.AllBarCodeGet2(cid, typeid)

    End Sub
    Private Sub TreeList1_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeList1.DragDrop
        ' Drag coordinates are in screen space, so they are converted to tree client coordinates
        ' before the hit test.
        Dim hitInfo As TreeListHitInfo = TreeList1.CalcHitInfo(TreeList1.PointToClient(New Point(e.X, e.Y)))
        Dim node As TreeListNode = hitInfo.Node
        If node Is Nothing Then
            Exit Sub
        End If
        ' The category id of the node under the drop point becomes the products' new type.
        Dim id As Integer = node.GetValue(1)

        ' Only the List(Of DataRowView) that GridView1_MouseMove builds is accepted. Any other
        ' dropped data is ignored.
        Dim dataList As List(Of DataRowView) = TryCast(e.Data.GetData(GetType(List(Of DataRowView))), List(Of DataRowView))
        If dataList IsNot Nothing AndAlso dataList.Count > 0 Then
            For i As Integer = 0 To dataList.Count - 1
                Dim aid As Integer = dataList(i)("id")
                ' The result of each update is not checked. The grid is reloaded once after the
                ' loop.
                web.myclient.AllBarcodeUpdateType(aid, id)
            Next
            treebindgrid()
        End If

    End Sub

    Private Sub TreeList1_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles TreeList1.DragEnter
        ' Any drag entering the tree is shown as a copy; DragDrop decides whether the data is
        ' usable.
        e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub TreeList1_FocusedNodeChanged(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles TreeList1.FocusedNodeChanged
        '变换产品类别
        treebindgrid()
    End Sub

   
    Private Sub GridView1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Any answer other than Yes cancels the delete.
            If MessageBox.Show("确定要删除?", "确认", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            ' The id is read as a String and converted implicitly when passed to AllbarCodeDel.
            Dim aid As String = GridView1.GetDataRow(GridView1.FocusedRowHandle).Item("id")
            If web.myclient.AllbarCodeDel(aid) = False Then
                MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            ' Reloads only after a successful delete, so a failure leaves the row visible.
            treebindgrid()
        End If
    End Sub

    ''' <summary>
    ''' The hit info from the last press is kept here so that MouseMove can measure how far the
    ''' pointer has travelled.
    ''' </summary>
    Private downhitinfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    Private uphitinfo As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo
    Private Sub GridView1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GridView1.MouseDown
        downhitinfo = GridView1.CalcHitInfo(New Point(e.X, e.Y))
    End Sub

    Private Sub GridView1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GridView1.MouseMove
        If downhitinfo Is Nothing Then
            Exit Sub
        End If

        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        ' Builds a DragSize rectangle centred on the press point. With a 4x4 DragSize and a press
        ' at (100,50), it spans from (98,48), and dragging starts only once the pointer leaves it.
        Dim dragrect As New Rectangle(New Point((downhitinfo.HitPoint.X - (SystemInformation.DragSize.Width / 2)), (downhitinfo.HitPoint.Y - (SystemInformation.DragSize.Height / 2))), SystemInformation.DragSize)
        If dragrect.Contains(New Point(e.X, e.Y)) = False Then
            Dim row As DataRowView = GridView1.GetRow(downhitinfo.RowHandle)
            ' A press on the header or an empty area holds no row to drag.
            If row Is Nothing Then Exit Sub
            Dim rowlist As New List(Of DataRowView)() From {row}
            ' The row is wrapped in a list so that the type check in TreeList1_DragDrop matches
            ' it.
            GridControl1.DoDragDrop(rowlist, Windows.Forms.DragDropEffects.Copy)
        End If

    End Sub

    '修改值
    Private Sub GridView1_RowUpdated(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated

        Dim dr As DataRowView = e.Row '修改的行
        ' Name and code are required. Reloading the grid discards the incomplete edit.
        If IsDBNull(dr("name")) = True Then
            MsgBox("请填写商品名称！", MsgBoxStyle.Information, "提示")
            treebindgrid()
            Exit Sub
        End If
        If IsDBNull(dr("code")) = True Then
            MsgBox("请填写商品编码！", MsgBoxStyle.Information, "提示")
            treebindgrid()
            Exit Sub
        End If
        Dim name As String = dr("name")
        Dim code As String = dr("code")
        Dim model As String = ""
        If IsDBNull(dr("model")) = False Then
            model = dr("model")
        End If

        Dim until As String = ""
        If IsDBNull(dr("until")) = False Then
            until = dr("until")
        End If

        ' The category comes from the focused tree node, not from the row's type column, so saving
        ' an edit assigns the row to the selected category; with no types yet it stays 0.
        Dim node As TreeListNode = TreeList1.FocusedNode
        Dim type As Integer = If(node Is Nothing, 0, node.GetValue(1))

        Dim basemoney As Double = 0
        If IsDBNull(dr("basemoney")) = False Then
            basemoney = dr("basemoney")
        End If
        Dim salemoney As Double = 0
        If IsDBNull(dr("salemoney")) = False Then
            salemoney = dr("salemoney")
        End If

        Dim state As String = ""
        If IsDBNull(dr("state")) = False Then
            state = dr("state")
        End If

        Dim companyid As Integer = 0
        If IsDBNull(dr("companyname")) = False Then
            Dim companyname As String = dr("companyname")
            ' Supplier name is resolved to an id the same way as in addorupdate, defaulting to 0.
            Dim dr1() As DataRow = stb.Select("companyname='" & companyname.Replace("'", "''") & "'")
            If dr1.Length > 0 Then
                companyid = dr1(0).Item("id")
            End If
        End If

        ' A negative RowHandle marks the grid's new-item row, so this branch inserts and the other
        ' updates.
        If e.RowHandle < 0 Then '新增
            ' A non-empty result means a product with this code already exists for this cid.
            If web.myclient.AllBarCodeGetByCode(cid, code) <> "" Then
                MsgBox("已经存在编码为" & code & "的商品了！", MsgBoxStyle.Information, "提示")
                treebindgrid()
                Exit Sub
            End If
            ' New rows are inserted with stock and stock alert set to 0, whatever was typed into
            ' those cells.
            If web.myclient.AllBarCodeInsert(cid, uid, code, name, model, until, type, basemoney, salemoney, 0, 0, state, companyid) = False Then
                MsgBox("新增失败！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            treebindgrid()
        Else '修改
            '采购价   销售价   库存   库存告警
            Dim id As Integer = dr("id")
            ' The update sends no stock values, and the grid is not reloaded, so the edited row
            ' stays as typed.
            If web.myclient.AllBarCodeUpdate(id, code, name, model, until, type, basemoney, salemoney, state, companyid) = False Then
                MsgBox("修改失败！", MsgBoxStyle.Information, "提示")
            End If
        End If

    End Sub

   
    Private Sub BarButtonItem3_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        ' Rebuilds the category tree from the server; alltb is not reloaded.
        bindtree()
    End Sub

End Class
