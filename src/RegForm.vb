''' <summary>
''' Registers a user together with a new company through the web client in Module1.web.myclient.
''' Clicking SimpleButton1 runs reg, which inserts the company, fetches its new ID, rejects a user
''' name already taken under that ID, then inserts the user with the password and the value 1. The
''' load handler focuses the company name box.
''' </summary>
Public Class RegForm
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        reg()
    End Sub
    Public Sub reg()
        Dim UserName = TextEdit1.Text

        Dim companyname As String = TextEdit3.Text
        Dim CompanysID As String = Module1.web.myclient.CompanysGetIDByName(companyname)
        ' An empty ID means the lookup found no such company; a company that already exists goes
        ' to the Else branch, so registration stops there.
        If CompanysID = "" Then
            Dim CompanysInsert As Boolean = Module1.web.myclient.CompanysInsert(companyname)
            If Not CompanysInsert Then
                MsgBox(UserName & "用户注册失败！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            CompanysID = Module1.web.myclient.CompanysGetIDByName(companyname)
            If Module1.web.myclient.UsersExist(UserName, CompanysID) Then
                MsgBox(UserName & "该用户名已经被注册！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Dim UserPassWord = TextEdit2.Text
            Dim UsersInsertinto As Boolean = Module1.web.myclient.UsersInsertinto(UserName, CompanysID, UserPassWord, 1)
            If UsersInsertinto Then
                MsgBox("用户注册成功！", MsgBoxStyle.Information, "提示")
                TextEdit1.Text = ""
                TextEdit2.Text = ""
            Else
                MsgBox(UserName & "用户注册失败！", MsgBoxStyle.Information, "提示")
            End If
        Else
            MsgBox(companyname & "已经被注册！", MsgBoxStyle.Information, "提示")
        End If
    End Sub

    Private Sub RegForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextEdit3.Select()
    End Sub
End Class
