' Test infrastructure: hosts the service stand-in (stubs/Service1) once per test run, on the
' address of this project's App.config, with a fresh store. Tests that use it (and the forms) go in
' the collection "IxriNo" and run one at a time.
Imports System.IO
Imports System.ServiceModel

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

<CollectionDefinition("IxriNo")>
Public Class IxriNoCollection
    Implements ICollectionFixture(Of ServiceFixture)
End Class

Public Class ServiceFixture
    Implements IDisposable

    Private ReadOnly storepath As String = Path.Combine(Path.GetTempPath(), "IxriNo.Tests." & Guid.NewGuid().ToString("N") & ".xml")
    Private ReadOnly host As ServiceHost
    ''' <summary>
    ''' A client of the tests' own, on the program's endpoint, to read back what a screen wrote.
    ''' </summary>
    Public ReadOnly Client As New ServiceReference1.Service1Client

    Public Sub New()
        ' As the program's start does: under Mono the client stalls on a thread that has a Windows
        ' Forms synchronization context, and it lets go of an idle connection before the host drops it.
        WindowsFormsSynchronizationContext.AutoInstall = False
        Net.ServicePointManager.MaxServicePointIdleTime = 10000
        host = Service1.Program.Start(Client.Endpoint.Address.Uri.ToString(), storepath)
    End Sub

    ''' <summary>
    ''' Signs the company and its first user up through RegForm and logs in through LoginForm, as a
    ''' user does; returns the MainForm that opens. Module1.cid, uid and uname are then set.
    ''' </summary>
    Public Function LogIn(ByVal company As String, Optional ByVal user As String = "admin", Optional ByVal pwd As String = "123") As MainForm
        Using box As New MsgBoxWatcher
            Using reg As New RegForm
                SetText(reg, "TextEdit3", company)
                SetText(reg, "TextEdit1", user)
                SetText(reg, "TextEdit2", pwd)
                reg.reg()
            End Using
            Dim f As New LoginForm
            f.Show()
            SetText(f, "TextEdit1", company)
            SetText(f, "TextEdit2", user)
            SetText(f, "TextEdit3", pwd)
            f.login()
            Assert.True(f.IsDisposed, "log-in refused: " & String.Join(" ", box.Texts))
        End Using
        Return Application.OpenForms.OfType(Of MainForm)().Last()
    End Function

    ''' <summary>
    ''' Types text into the form's control of that name, as a user does.
    ''' </summary>
    Public Shared Sub SetText(ByVal f As Form, ByVal name As String, ByVal text As String)
        f.Controls.Find(name, True)(0).Text = text
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        host.Close()
        File.Delete(storepath)
    End Sub
End Class
