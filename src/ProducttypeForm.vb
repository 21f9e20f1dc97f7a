''' <summary>
''' Shows the product categories for the current cid as a tree and lets the user add, rename and
''' delete them through the web client. bindtree rebuilds TreeList1 from the table it keeps in tb,
''' which the rename handler later queries for a row's mark. Selecting a node copies its id and
''' parent column into labels, and the add-child, rename and delete handlers read their ids back
''' from those labels. Each successful change reloads the whole tree.
''' </summary>
Public Class ProducttypeForm
    Dim tb As DataTable
    Private Sub ProducttypeForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        bindtree() ' 绑定树结构
    End Sub
    '绑定树数据
    Sub bindtree()
        TreeList1.Nodes.Clear()  ' 清空数据
        tb = web.myclient.ProducttypeGet(cid) ' 获取所有分类
        Dim topMark As Integer = 0
        If tb.Rows.Count > 0 Then
            ' Levels 0 up to the last row's mark are read, so if the last row has mark 2, levels
            ' 0, 1 and 2 are loaded and any higher mark is not.
            topMark = tb.Rows(tb.Rows.Count - 1).Item("mark") ' 最高的等级
        End If

        ' Levels go in ascending order so that a parent node already exists when
        ' FindNodeByFieldValue looks for it while its children are added.
        For i = 0 To topMark
            Dim b As DataRow() = tb.Select("mark='" & i & "'", "sort,name")
            For j = 0 To b.Length - 1
                Dim typeId As Integer = b(j).Item("id") ' id
                Dim name As String = b(j).Item("name")  ' 名称
                Dim mark As Integer = b(j).Item("mark")  '  等级
                Dim pid As Integer = b(j).Item("pid")  ' 上级
                Dim sort As Integer = b(j).Item("sort")  '  排序
                If pid > 0 Then '非顶级

                    ' The value order name, id, pid, sort fixes columns 0 to 3, which the other
                    ' handlers read with GetValue.
                    TreeList1.AppendNode(New Object() {name, typeId, pid, sort}, TreeList1.FindNodeByFieldValue("id", pid))
                Else '顶级
                    ' A parent of -1 appends the node at root level.
                    TreeList1.AppendNode(New Object() {name, typeId, pid, sort}, -1)
                End If
            Next
        Next
        TreeList1.ExpandAll()
    End Sub
    ' 增加为顶级菜单
    Private Sub SimpleButton1_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton1.Click
        Dim name As String = TextEdit1.Text
        If name = "" Then
            MsgBox("请填写完整！", MsgBoxStyle.Information, "提示")
        Else
            ' A pid of 0 makes the new row a root, since bindtree treats only pid > 0 as having a
            ' parent.
            web.myclient.producttypeInsert(cid, name, 0, 10, 0)
            bindtree()
        End If
    End Sub
    ' 点击改变信息
    Private Sub TreeList1_FocusedNodeChanged(sender As System.Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles TreeList1.FocusedNodeChanged
        If (e.Node Is Nothing) Then Exit Sub ' 结束事件
        Dim s As String
        Dim tn As DevExpress.XtraTreeList.Nodes.TreeListNode
        tn = e.Node
        s = tn.GetValue(0)

        ' Walks up to the root, prefixing each ancestor's name, so a child B under A gives "A-B".
        Do While (Not tn.ParentNode Is Nothing)
            s = tn.ParentNode.GetValue(0) & "-" & s
            tn = tn.ParentNode
        Loop

        LabelControl3.Text = s ' 输出结果类型的层级关系
        LabelControl4.Text = e.Node.GetValue(1) '当前菜单的 id
        LabelControl5.Text = e.Node.GetValue(2)  '当前的上级菜单
        ' This is the tree's own node id, not the category id.
        LabelControl6.Text = e.Node.Id
    End Sub
    '增加当前位置子项目
    Private Sub SimpleButton2_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton2.Click
        Dim name As String = TextEdit1.Text
        If name = "" Then
            MsgBox("请填写完整！", MsgBoxStyle.Information, "提示")
        Else
            Dim pid As Integer = LabelControl4.Text '上级菜单ID
            ' LabelControl5 holds the focused node's pid, so a focused node with pid 3 gives sort
            ' 4.
            Dim sort As Integer = LabelControl5.Text + 1 ' 要插入的排序为 上级菜单位置 加1
            If Not (web.myclient.producttypeInsert(cid, name, pid, 10, sort)) Then
                MsgBox("增加失败！", MsgBoxStyle.Information, "提示")
            Else  '增加成功
                bindtree()
                Dim s = LabelControl4.Text ' 当前所选项id
                If s <> "" Then
                    ' The tree was rebuilt with new nodes, so the focused node is looked up again
                    ' by its category id before it is expanded.
                    TreeList1.FindNodeByFieldValue("id", CInt(s)).Expanded = True ' 默认展开所选项
                End If
            End If
        End If
    End Sub

    Private Sub SimpleButton3_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton3.Click
        If TreeList1.FocusedNode Is Nothing Then Exit Sub
        Dim name As String = TextEdit1.Text
        If name = "" Then
            MsgBox("请填写完整！", MsgBoxStyle.Information, "提示")
        Else
            Dim id As Integer = LabelControl4.Text '获取当前ID
            Dim pid As Integer = LabelControl5.Text '上级id
            ' Sort comes from column 3 of the focused node and is sent back unchanged.
            Dim sort As Integer = TreeList1.FocusedNode.GetValue(3) ' 获取排序
            ' Column 2 holds the parent id, so the level is read from the loaded rows and kept.
            Dim mark As Integer = tb.Select("id='" & id & "'")(0).Item("mark") '获取等级

            ' Only the name comes from the user; id, pid, sort and mark are passed back as they
            ' were loaded.
            If Not (web.myclient.ProducttypeUpdate(id, name, pid, sort, mark)) Then
                MsgBox("修改失败！", MsgBoxStyle.Information, "提示")
            Else
                bindtree()
                Dim s = LabelControl4.Text ' 当前所选项id
                If s <> "" Then
                    TreeList1.FindNodeByFieldValue("id", CInt(s)).Expanded = True ' 默认展开所选项
                End If
            End If
        End If
    End Sub

    Private Sub SimpleButton4_Click(sender As System.Object, e As System.EventArgs) Handles SimpleButton4.Click
        Dim id As Integer = LabelControl4.Text ' 当前的id
        If TreeList1.FocusedNode Is Nothing Then Exit Sub
        ' Only a node with children asks for confirmation, and answering No deletes nothing; a
        ' leaf is deleted without a prompt.
        If TreeList1.FocusedNode.HasChildren = True Then
            If MsgBox("该节点下所有类型将被删除！", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                If Not (web.myclient.ProducttypeDel(id)) Then
                    MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                Else
                    bindtree()
                End If
            End If
        Else
            If Not (web.myclient.ProducttypeDel(id)) Then
                MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
                Exit Sub
            Else
                bindtree()
            End If
        End If

    End Sub
End Class
