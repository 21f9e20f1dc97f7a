''' <summary>
''' Manages the company's users and the menus each may open. The menus are loaded once into mtb and
''' listed in the same order, so list index i and mtb row i are the same menu. bindright ticks the
''' boxes from the focused user's typestr, and the save button writes the ticked ids back. User rows
''' are saved through the service and reloaded, and each reload also refreshes the ticks.
''' </summary>
Public Class UserManForm

    '用户
    Dim alltb As DataTable
    '菜单
    Dim mtb As DataTable

    Private Sub UserManForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '绑定菜单列表
        mtb = web.myclient.menusGet()
        For i As Integer = 0 To mtb.Rows.Count - 1
            CheckedListBox1.Items.Add(mtb.Rows(i).Item("gname") & "-" & mtb.Rows(i).Item("name"))
        Next
        '绑定用户列表
        bindgrid()
    End Sub

    '绑定表
    Public Sub bindgrid()
        alltb = web.myclient.UsersGetCid(cid)
        GridControl1.DataSource = alltb
        bindright()
    End Sub

    '显示当前用户的权限
    Public Sub bindright()
        Dim typestr As String = ""
        Dim dr As DataRow = GridView1.GetDataRow(GridView1.FocusedRowHandle)
        ' With no focused row, such as in an empty grid, typestr stays empty and every box is
        ' cleared.
        If dr IsNot Nothing AndAlso IsDBNull(dr("typestr")) = False Then typestr = dr("typestr")
        ' typestr is a comma list of menu ids, as Module1.Menus_backtb2 reads it.
        Dim gs() As String = Split(typestr, ",")
        For i As Integer = 0 To mtb.Rows.Count - 1
            ' A menu is ticked only when its id is a whole entry of the list. For example, typestr
            ' "3,12" ticks ids 3 and 12 but not 1 or 2. An empty typestr splits into one empty
            ' entry, which matches no id.
            CheckedListBox1.SetItemChecked(i, Array.IndexOf(gs, CStr(mtb.Rows(i).Item("id"))) >= 0)
        Next
    End Sub

    ' The rights follow the row the user selects: they are read once the grid has moved its focus.
    Private Sub GridView1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles GridView1.MouseDown
        BeginInvoke(New MethodInvoker(AddressOf bindright))
    End Sub

    '保存权限
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        Dim dr As DataRow = GridView1.GetDataRow(GridView1.FocusedRowHandle)
        If dr Is Nothing Then
            MsgBox("请选择用户！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim typestr As String = ""
        ' CheckedIndices comes in ascending order, so ids are written in menu order. For example,
        ' ticking rows 0 and 2 with ids 5 and 9 gives "5,9".
        For Each i As Integer In CheckedListBox1.CheckedIndices
            If typestr <> "" Then typestr &= ","
            typestr &= mtb.Rows(i).Item("id")
        Next
        Dim id As Integer = dr("id")
        If web.myclient.UsersUpdateTypestr(id, typestr) = False Then
            MsgBox("保存失败！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' After a successful save, the local row takes the new value and AcceptChanges marks it
        ' unchanged, so no reload is needed.
        dr("typestr") = typestr
        dr.AcceptChanges()
        MsgBox("保存成功！", MsgBoxStyle.Information, "提示")
    End Sub

    '修改值
    Private Sub GridView1_RowUpdated(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim dr As DataRowView = e.Row '修改的行
        If IsDBNull(dr("name")) OrElse dr("name") = "" Then
            MsgBox("请填写用户名！", MsgBoxStyle.Information, "提示")
            bindgrid()
            Exit Sub
        End If
        Dim name As String = dr("name")

        Dim pwd As String = "" '密码
        If IsDBNull(dr("pwd")) = False Then pwd = dr("pwd")

        If e.RowHandle < 0 Then '新增
            ' The taken-name check runs only for new users, and isman is sent only on insert.
            ' UsersUpdate receives just the name and password.
            If web.myclient.UsersExist(name, cid) Then
                MsgBox(name & "该用户名已经被注册！", MsgBoxStyle.Information, "提示")
                bindgrid()
                Exit Sub
            End If
            Dim isman As Integer = 0 '管理员
            If IsDBNull(dr("isman")) = False Then isman = dr("isman")
            If web.myclient.UsersInsertinto(name, cid, pwd, isman) = False Then
                MsgBox("新增失败！", MsgBoxStyle.Information, "提示")
            End If
        Else '修改
            Dim id As Integer = dr("id")
            If web.myclient.UsersUpdate(id, name, pwd) = False Then
                MsgBox("修改失败！", MsgBoxStyle.Information, "提示")
            End If
        End If
        bindgrid()
    End Sub

    Private Sub GridView1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        ' Any other key, such as an arrow that moves the focus, refreshes the ticks after the grid
        ' has handled it.
        If e.KeyCode <> Keys.Delete Then BeginInvoke(New MethodInvoker(AddressOf bindright))
        If e.KeyCode = Keys.Delete Then
            If MessageBox.Show("确定要删除?", "确认", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            Dim id As Integer = GridView1.GetDataRow(GridView1.FocusedRowHandle).Item("id")
            If web.myclient.UsersDel(id) = False Then
                MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            bindgrid()
        End If
    End Sub

End Class
