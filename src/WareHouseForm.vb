''' <summary>
''' Keeps the company's warehouses, each with a name, phone, fax, contact and address, in a grid
''' bound to the service's table. Committed rows are inserted when they come from the new-item row
''' and updated by id otherwise. Delete removes the focused warehouse after a confirmation. Each
''' save ends with a full reload, as does a successful delete, so the grid shows the service's data
''' rather than local edits.
''' </summary>
Public Class WareHouseForm

    '仓库
    Dim alltb As DataTable

    Private Sub WareHouseForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bindgrid()
    End Sub

    '绑定表
    Public Sub bindgrid()
        alltb = web.myclient.WarehouseGet(cid)
        GridControl1.DataSource = alltb
    End Sub

    '修改值
    Private Sub GridView1_RowUpdated(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim dr As DataRowView = e.Row '修改的行
        ' A row without a name is refused, and the reload discards it.
        If IsDBNull(dr("name")) OrElse dr("name") = "" Then
            MsgBox("请填写仓库名称！", MsgBoxStyle.Information, "提示")
            bindgrid()
            Exit Sub
        End If
        Dim name As String = dr("name")

        ' Optional columns that are DBNull go to the service as empty strings.
        Dim phone As String = "" '电话
        If IsDBNull(dr("phone")) = False Then phone = dr("phone")

        Dim fax As String = "" '传真
        If IsDBNull(dr("fax")) = False Then fax = dr("fax")

        Dim username As String = "" '联系人
        If IsDBNull(dr("username")) = False Then username = dr("username")

        Dim address As String = "" '地址
        If IsDBNull(dr("address")) = False Then address = dr("address")

        ' The new-item row has a negative handle and no id yet.
        If e.RowHandle < 0 Then '新增
            If web.myclient.WarehouseInsert(cid, name, phone, fax, username, address) = False Then
                MsgBox("新增失败！", MsgBoxStyle.Information, "提示")
            End If
        Else '修改
            Dim id As Integer = dr("id")
            If web.myclient.WarehouseUpdate(id, name, phone, fax, username, address) = False Then
                MsgBox("修改失败！", MsgBoxStyle.Information, "提示")
            End If
        End If
        bindgrid()
    End Sub

    Private Sub GridView1_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            If MessageBox.Show("确定要删除?", "确认", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                Exit Sub
            End If
            ' Delete acts on the focused row, whose id must convert to an integer.
            Dim id As Integer = GridView1.GetDataRow(GridView1.FocusedRowHandle).Item("id")
            If web.myclient.WarehouseDel(id) = False Then
                MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            bindgrid()
        End If
    End Sub

End Class
