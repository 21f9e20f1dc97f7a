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
        ' The form is shown so its controls exist before they are filled by name. login() is then
        ' called directly and the form is returned still open.
        Dim login As New LoginForm
        login.Show()
        ServiceFixture.SetText(login, "TextEdit1", company)
        ServiceFixture.SetText(login, "TextEdit2", user)
        ServiceFixture.SetText(login, "TextEdit3", pwd)
        login.login()
        Return login
    End Function

    ''' <summary>
    ''' The menu bar as "menu:item,item" lines.
    ''' </summary>
    Private Shared Function MenuLines(ByVal main As MainForm) As String()
        ' Each top-level menu becomes "text:child,child". Cast throws if a top item is not a
        ' ToolStripMenuItem.
        Return main.MainMenuStrip.Items.Cast(Of ToolStripMenuItem)().Select(Function(m) m.Text & ":" & String.Join(",", m.DropDownItems.Cast(Of ToolStripItem)().Select(Function(i) i.Text))).ToArray()
    End Function

    Private Shared Function UnitsShown(ByVal main As MainForm) As String()
        ' Single throws unless exactly one UntilForm is open. That is how the double click below
        ' is checked.
        Dim f As UntilForm = main.MdiChildren.OfType(Of UntilForm)().Single()
        Dim grid As DevExpress.XtraGrid.GridControl = f.Controls.Find("GridControl1", True)(0)
        ' Reads the "until" column of the DataTable bound to the grid, so it shows what the screen
        ' loaded.
        Return CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("until"))).ToArray()
    End Function

    <Fact>
    Public Sub EmptyFieldUnknownCompanyAndWrongPasswordAreRefused()
        ' A successful login, closed at once, comes first so the wrong-password case below is
        ' against an account that does log in.
        fx.LogIn("密码公司", "王五", "right").Close()
        ' Counted now, so the check below can show that the refused logins opened no main form.
        Dim mains As Integer = Application.OpenForms.OfType(Of MainForm)().Count()
        Using box As New MsgBoxWatcher
            Dim forms As New List(Of LoginForm)
            forms.Add(TryLogIn("密码公司", "王五", ""))
            forms.Add(TryLogIn("没有的公司", "王五", "right"))
            forms.Add(TryLogIn("密码公司", "王五", "wrong"))
            ' Each refusal gave its own message, in this order.
            Assert.Equal({"请填写完整！", "没有的公司还没有注册！", "用户名或密码错误！"}, box.Texts)
            Assert.Equal(mains, Application.OpenForms.OfType(Of MainForm)().Count())
            For Each f As LoginForm In forms
                ' A refused login form stays open for another try.
                Assert.False(f.IsDisposed)
                f.Close()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SecondCompanyDoesNotSeeFirstCompanysUnits()
        Dim first As MainForm = fx.LogIn("甲公司")
        Try
            ' The unit is stored for 甲公司 only. The second company below must not see it.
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
            ' Four menus plus the last one, 关于, whose items are 关于 and 帮助.
            Assert.Equal(4 + 1, MenuLines(second).Length)
            Assert.Equal("关于:关于,帮助", MenuLines(second).Last())
            Dim item As ToolStripMenuItem = second.MainMenuStrip.Items.Cast(Of ToolStripMenuItem)().First(Function(m) m.Text = "基础信息管理")
            item.DropDownItems.Cast(Of ToolStripItem)().First(Function(i) i.Text = "计量单位").PerformClick()
            ' 乙公司's unit screen shows an empty table.
            Assert.Empty(UnitsShown(second))
        Finally
            second.Close()
        End Try
    End Sub
End Class
