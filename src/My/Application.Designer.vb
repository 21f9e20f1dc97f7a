Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
            ' Under Mono the service client stalls after a few calls made on the UI thread while
            ' a Windows Forms synchronization context is installed there.
            Global.System.Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False
            ' The service stand-in's host (Mono's HttpListener) drops a kept-alive connection after 15 s
            ' idle, while the client keeps it for 100 s: a call sent on it just as it was dropped failed
            ' (ReceiveFailure). The client lets go of an idle connection first.
            Global.System.Net.ServicePointManager.MaxServicePointIdleTime = 10000
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.IxriNo.LoginForm
        End Sub
    End Class
End Namespace
