''' <summary>
''' Wraps one ServiceModel client and sets fixed user-name credentials in the constructor and again
''' in sendUserName. open opens the channel only when its state is not Opened, while close closes it
''' every time it is called.
''' </summary>
Public Class WebClass

    Public myclient As ServiceReference1.Service1Client

    Public Sub New()
        myclient = New ServiceReference1.Service1Client
        myclient.ClientCredentials.UserName.UserName = "service_user"
        myclient.ClientCredentials.UserName.Password = "PASSWORD_PLACEHOLDER"
    End Sub

    ''' <summary>
    ''' 更新用户名和密码
    ''' </summary>
    Sub sendUserName()
        myclient.ClientCredentials.UserName.UserName = "service_user"
        myclient.ClientCredentials.UserName.Password = "PASSWORD_PLACEHOLDER"
    End Sub

    Sub open()
        If myclient.State <> ServiceModel.CommunicationState.Opened Then
            myclient.Open()
        End If
    End Sub


    Sub close()
        myclient.Close()
    End Sub

End Class
