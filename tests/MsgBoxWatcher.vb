' Test infrastructure: while a MsgBoxWatcher is active, each message box (MsgBox,
' MessageBox.Show) is answered as it opens and its text kept. Its WinForms timer keeps ticking
' inside the box's modal loop; under Mono's WinForms the box is a Form in Application.OpenForms.
Imports System.Reflection

Public Class MsgBoxWatcher
    Implements IDisposable

    ''' <summary>
    ''' The texts of the boxes answered so far, in order.
    ''' </summary>
    Public ReadOnly Texts As New List(Of String)
    ''' <summary>
    ''' The answers to give, in order; when none is left, OK (Yes where the box asks yes or no).
    ''' </summary>
    Public ReadOnly Answers As New Queue(Of DialogResult)
    Private WithEvents timer As New Timer With {.Interval = 20}

    Public Sub New(ByVal ParamArray answers() As DialogResult)
        For Each a As DialogResult In answers
            Me.Answers.Enqueue(a)
        Next
        timer.Start()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f.GetType().Name <> "MessageBoxForm" OrElse Not f.Visible Then Continue For
            Texts.Add(CStr(Field(f, "msgbox_text")))
            Dim buttons As MessageBoxButtons = Field(f, "msgbox_buttons")
            Dim answer As DialogResult = DialogResult.OK
            If buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel Then answer = DialogResult.Yes
            If Answers.Count > 0 Then answer = Answers.Dequeue()
            f.DialogResult = answer
        Next
    End Sub

    Private Shared Function Field(ByVal f As Form, ByVal name As String) As Object
        Return f.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class
