''' <summary>
''' Exercises sign-up and log-in through the real screens, then reads back what they stored through
''' the fixture's service client. The first test registers a company with its first user and checks
''' the stored user row and the main form's four navigation groups. The second test registers one
''' company name twice and expects the second attempt to be refused.
''' </summary>
<Collection("IxriNo")>
Public Class RegFormTests
    Private ReadOnly fx As ServiceFixture

    Public Sub New(ByVal fx As ServiceFixture)
        Me.fx = fx
    End Sub

    <Fact>
    Public Sub SignUpThenLogInOpensMainFormWithMenus()
        Dim main As MainForm = fx.LogIn("注册测试公司", "张三", "pw1")
        Try
            Dim cid As String = fx.Client.CompanysGetIDByName("注册测试公司")
            Dim users As DataTable = fx.Client.UsersGet("cid='" & cid & "'")
            Assert.Equal(1, users.Rows.Count)
            Assert.Equal("张三", users.Rows(0)("name"))
            Assert.Equal(1, users.Rows(0)("isman"))
            Dim nav As DevExpress.XtraNavBar.NavBarControl = main.Controls.Find("NavBarControl1", True)(0)
            Assert.Equal({"基础信息管理", "仓库管理", "数据管理", "条码管理"}, nav.Groups.Cast(Of DevExpress.XtraNavBar.NavBarGroup)().Select(Function(g) g.Caption))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TakenCompanyNameIsRefused()
        Using box As New MsgBoxWatcher, reg As New RegForm
            ServiceFixture.SetText(reg, "TextEdit3", "重名公司")
            ServiceFixture.SetText(reg, "TextEdit1", "a")
            ServiceFixture.SetText(reg, "TextEdit2", "1")
            reg.reg()
            ServiceFixture.SetText(reg, "TextEdit1", "b")
            ServiceFixture.SetText(reg, "TextEdit2", "2")
            reg.reg()
            ' Messages are collected in the order they appear. The first reg call succeeds, and
            ' the second, with another user, is refused on the company name alone.
            Assert.Equal({"用户注册成功！", "重名公司已经被注册！"}, box.Texts)
        End Using
        Dim cid As String = fx.Client.CompanysGetIDByName("重名公司")
        ' The refused sign-up added no user to the company.
        Assert.Equal(1, fx.Client.UsersGet("cid='" & cid & "'").Rows.Count)
    End Sub
End Class
