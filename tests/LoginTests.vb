Imports DevExpress.XtraNavBar

<Collection("IxriNo")>
Public Class LoginTests
    Private ReadOnly fx As ServiceFixture

    Public Sub New(ByVal fx As ServiceFixture)
        Me.fx = fx
    End Sub

    ''' <summary>
    ''' Fills LoginForm's fields and presses 登录, as a user does.
    ''' </summary>
    Private Shared Function TryLogIn(ByVal company As String, ByVal user As String, ByVal pwd As String) As LoginForm
        Dim login As New LoginForm
        login.Show()
        ServiceFixture.SetText(login, "TextEdit1", company)
        ServiceFixture.SetText(login, "TextEdit2", user)
        ServiceFixture.SetText(login, "TextEdit3", pwd)
        login.login()
        Return login
    End Function

    ''' <summary>
    ''' The side bar as "group:item,item" lines.
    ''' </summary>
    Private Shared Function NavLines(ByVal main As MainForm) As String()
        Dim nav As NavBarControl = main.Controls.Find("NavBarControl1", True)(0)
        Return nav.Groups.Cast(Of NavBarGroup)().Select(Function(g) g.Caption & ":" & String.Join(",", g.ItemLinks.Cast(Of NavBarItemLink)().Select(Function(l) l.Caption))).ToArray()
    End Function

    ''' <summary>
    ''' The menu bar as "menu:item,item" lines.
    ''' </summary>
    Private Shared Function MenuLines(ByVal main As MainForm) As String()
        Return main.MainMenuStrip.Items.Cast(Of ToolStripMenuItem)().Select(Function(m) m.Text & ":" & String.Join(",", m.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))).ToArray()
    End Function

    Private Shared Function UnitsShown(ByVal main As MainForm) As String()
        Dim f As UntilForm = main.MdiChildren.OfType(Of UntilForm)().Single()
        Dim grid As DevExpress.XtraGrid.GridControl = f.Controls.Find("GridControl1", True)(0)
        Return CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("until"))).ToArray()
    End Function

    <Fact>
    Public Sub EmptyFieldUnknownCompanyAndWrongPasswordAreRefused()
        fx.LogIn("密码公司", "王五", "right").Close()
        Using box As New MsgBoxWatcher
            Dim forms As New List(Of LoginForm)
            forms.Add(TryLogIn("密码公司", "王五", ""))
            forms.Add(TryLogIn("没有的公司", "王五", "right"))
            forms.Add(TryLogIn("密码公司", "王五", "wrong"))
            Assert.Equal({"请填写完整！", "没有的公司还没有注册！", "用户名或密码错误！"}, box.Texts)
            Assert.Empty(Application.OpenForms.OfType(Of MainForm)())
            For Each f As LoginForm In forms
                Assert.False(f.IsDisposed)
                f.Close()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SecondCompanyDoesNotSeeFirstCompanysUnits()
        Dim first As MainForm = fx.LogIn("甲公司")
        Try
            fx.Client.UntiltableInsert(fx.Client.CompanysGetIDByName("甲公司"), "箱")
            ' A side-bar link opens its screen once; a second click brings the same one back.
            Dim link As NavBarItemLink = CType(first.Controls.Find("NavBarControl1", True)(0), NavBarControl).Groups(0).ItemLinks.Cast(Of NavBarItemLink)().First(Function(l) l.Caption = "计量单位")
            link.PerformClick()
            link.PerformClick()
            Assert.Equal({"箱"}, UnitsShown(first))
        Finally
            first.Close()
        End Try

        Dim second As MainForm = fx.LogIn("乙公司")
        Try
            Assert.Equal(4 + 1, MenuLines(second).Length)
            Assert.Equal("关于:关于,帮助", MenuLines(second).Last())
            Dim item As ToolStripMenuItem = second.MainMenuStrip.Items.Cast(Of ToolStripMenuItem)().First(Function(m) m.Text = "基础信息管理")
            item.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "计量单位").PerformClick()
            Assert.Empty(UnitsShown(second))
        Finally
            second.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NonAdminSeesOnlyTheMenusOfItsTypestr()
        fx.LogIn("丙公司").Close()
        Dim cid As String = fx.Client.CompanysGetIDByName("丙公司")
        Assert.True(fx.Client.UsersInsertinto("李四", cid, "456", 0))
        Dim id As Integer = fx.Client.UsersGet("cid='" & cid & "' and name='李四'").Rows(0)("id")
        Dim menus As DataTable = fx.Client.menusGet()
        Dim ids As String = String.Join(",", {"计量单位", "仓库查看"}.Select(Function(n) menus.Select("name='" & n & "'")(0)("id")))
        Assert.True(fx.Client.UsersUpdateTypestr(id, ids))

        Using box As New MsgBoxWatcher
            Dim login As LoginForm = TryLogIn("丙公司", "李四", "456")
            Assert.True(login.IsDisposed, String.Join(" ", box.Texts))
        End Using
        Dim main As MainForm = Application.OpenForms.OfType(Of MainForm)().Single()
        Try
            Assert.Equal({"基础信息管理:计量单位", "仓库管理:仓库查看"}, NavLines(main))
            Assert.Equal({"基础信息管理:计量单位", "仓库管理:仓库查看", "关于:关于,帮助"}, MenuLines(main))
        Finally
            main.Close()
        End Try
    End Sub
End Class
