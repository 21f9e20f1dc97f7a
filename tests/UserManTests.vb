Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar

<Collection("IxriNo")>
Public Class UserManTests
    Private ReadOnly fx As ServiceFixture

    Public Sub New(ByVal fx As ServiceFixture)
        Me.fx = fx
    End Sub

    <Fact>
    Public Sub UserWithTwoMenusCheckedSeesOnlyThose()
        Dim main As MainForm = fx.LogIn("权限测试公司")
        Try
            Dim view As GridView = BaseDataTests.OpenGrid(main, "用户管理")
            Dim f As UserManForm = main.ActiveMdiChild
            Using box As New MsgBoxWatcher
                ' Two new-item rows are named 李四. The second is refused because the name is taken,
                ' so only the one with pwd 456 and isman 0 is stored.
                BaseDataTests.EditRow(view, GridControl.NewItemRowHandle, "name", "李四", "pwd", "456", "isman", 0)
                BaseDataTests.EditRow(view, GridControl.NewItemRowHandle, "name", "李四", "pwd", "789", "isman", 1)

                ' The user selects 李四's row, checks two menus and saves.
                Dim users As DataTable = fx.Client.UsersGetCid(fx.Client.CompanysGetIDByName("权限测试公司"))
                Assert.Equal(2, users.Rows.Count)
                ' The company holds admin and 李四. The focus goes to whichever of the two grid rows
                ' holds 李四.
                view.FocusedRowHandle = Enumerable.Range(0, 2).First(Function(i) view.GetDataRow(i)("name") = "李四")
                ' bindright loads the focused user's rights into CheckedListBox1, and the new user
                ' starts with none checked.
                f.bindright()
                Dim rights As CheckedListBox = f.Controls.Find("CheckedListBox1", True)(0)
                Assert.Empty(rights.CheckedItems)
                rights.SetItemChecked(rights.Items.IndexOf("基础信息管理-计量单位"), True)
                rights.SetItemChecked(rights.Items.IndexOf("仓库管理-仓库查看"), True)
                CType(f.Controls.Find("SimpleButton1", True)(0), Button).PerformClick()
                Assert.Equal({"李四该用户名已经被注册！", "保存成功！"}, box.Texts)
            End Using
        Finally
            main.Close()
        End Try

        ' Logging in as 李四 shows only the two checked menus in both the navigation bar and the
        ' main menu. 关于 still lists 关于 and 帮助.
        main = fx.LogIn("权限测试公司", "李四", "456")
        Try
            Dim nav As NavBarControl = main.Controls.Find("NavBarControl1", True)(0)
            Assert.Equal({"基础信息管理:计量单位", "仓库管理:仓库查看"}, nav.Groups.SelectMany(Function(g) g.ItemLinks.Select(Function(l) g.Caption & ":" & l.Caption)))
            Dim menus As New List(Of String)
            For Each top As ToolStripMenuItem In main.MainMenuStrip.Items
                menus.Add(top.Text & ":" & String.Join(",", top.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text)))
            Next
            Assert.Equal({"基础信息管理:计量单位", "仓库管理:仓库查看", "关于:关于,帮助"}, menus)
        Finally
            main.Close()
        End Try
    End Sub
End Class
