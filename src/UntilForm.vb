''' <summary>
''' Edits the company's units of measure, one name per row, in a grid bound to the table the service
''' returns. A committed row goes to the service as an insert when it is the new-item row and as an
''' update by its id otherwise. Delete removes the focused unit after a confirmation. Each save, and
''' each successful delete, reloads the whole table.
''' </summary>
Public Class UntilForm

    '计量单位
    Dim alltb As DataTable

    Private Sub UntilForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bindgrid()
    End Sub

    '绑定表
    Public Sub bindgrid()
        alltb = web.myclient.UntilTableGet(cid)
        GridControl1.DataSource = alltb
    End Sub

    '修改值
    Private Sub GridView1_RowUpdated(sender As System.Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        Dim dr As DataRowView = e.Row '修改的行
        ' An empty or missing unit name rejects the row, and the reload throws away the edit.
        If IsDBNull(dr("until")) OrElse dr("until") = "" Then
            MsgBox("请填写单位名称！", MsgBoxStyle.Information, "提示")
            bindgrid()
            Exit Sub
        End If
        Dim until As String = dr("until")

        ' A negative handle is the grid's new-item row, which has no id yet.
        If e.RowHandle < 0 Then '新增
            If web.myclient.UntiltableInsert(cid, until) = False Then
                MsgBox("新增失败！", MsgBoxStyle.Information, "提示")
            End If
        Else '修改
            Dim id As Integer = dr("id")
            If web.myclient.UntiltableUpdate(id, until) = False Then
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
            Dim id As Integer = GridView1.GetDataRow(GridView1.FocusedRowHandle).Item("id")
            If web.myclient.UntilTableDel(id) = False Then
                MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            bindgrid()
        End If
    End Sub

End Class
