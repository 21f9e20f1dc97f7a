''' <summary>
''' Signs a user in. It turns the company name into a company id through the service, checks the
''' user name and password against that id, and stores the ids and names in Module1's shared fields.
''' It then writes a login record and opens MainForm. The order matters: the password check needs
''' the company id, and MainForm reads the Module1 fields as it loads. A backinfoclass started on
''' load reports text that is shown in a label.
''' </summary>
Public Class LoginForm
    Dim WithEvents backinfo As New backinfoclass

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        login()
    End Sub

    Public Sub login()
        Dim companyname As String = TextEdit1.Text
        Dim UserName As String = TextEdit2.Text
        Dim UserPassWord As String = TextEdit3.Text
        If companyname = "" Or UserName = "" Or UserPassWord = "" Then
            MsgBox("请填写完整！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim CompanysID As String = Module1.web.myclient.CompanysGetIDByName(companyname)
        ' An empty id means no company has that name, so the password is never checked.
        If CompanysID = "" Then
            MsgBox(companyname & "还没有注册！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim UserID As String = Module1.web.myclient.UserLogin(UserName, CompanysID, UserPassWord)
        If UserID = "" Then
            MsgBox("用户名或密码错误！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Module1.cid = CompanysID
        Module1.uid = UserID
        Module1.uname = UserName
        Module1.Bar_companystr = companyname
        Module1.web.myclient.userlogInsert(Module1.cid, Module1.uname, "", 1, "")
        ' MainForm_Load closes this window through Module1.loginf.
        Module1.loginf = Me
        Dim f As New MainForm
        f.Show()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        Dim f As New RegForm
        f.ShowDialog()
    End Sub

    Private Sub backinfo_backstr(ByVal str As String) Handles backinfo.backstr
        LabelControl4.Text = str
    End Sub

    Private Sub LoginForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextEdit1.Select()
        backinfo.start()
    End Sub
End Class
