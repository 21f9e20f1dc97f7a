Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar

<Collection("IxriNo")>
Public Class BaseDataTests
    Private ReadOnly fx As ServiceFixture

    Public Sub New(ByVal fx As ServiceFixture)
        Me.fx = fx
    End Sub

    ''' <summary>
    ''' Clicks the menu's link in MainForm's nav bar and returns the grid view of the screen that opens.
    ''' </summary>
    Friend Shared Function OpenGrid(ByVal main As MainForm, ByVal menu As String) As GridView
        ' Find searches every nested control because of True, and (0) takes the first match. A
        ' screen without a control of that name throws here.
        Dim nav As NavBarControl = main.Controls.Find("NavBarControl1", True)(0)
        ' Looks through every nav-bar group for the first link whose caption equals menu. First
        ' throws when no link matches. The click is what makes the new screen the active MDI
        ' child, which the next line reads.
        nav.Groups.SelectMany(Function(g) g.ItemLinks).First(Function(l) l.Caption = menu).PerformClick()
        Dim grid As GridControl = main.ActiveMdiChild.Controls.Find("GridControl1", True)(0)
        Return grid.MainView
    End Function

    ''' <summary>
    ''' Types the field values (name, value, name, value ...) into a row (the new-item row for
    ''' GridControl.NewItemRowHandle) and leaves it, as a user does.
    ''' </summary>
    Friend Shared Sub EditRow(ByVal view As GridView, ByVal rowHandle As Integer, ByVal ParamArray fieldvalues() As Object)
        ' For the new-item row, AddNewRow starts a blank row. Otherwise the given handle is
        ' focused, so the SetFocusedRowCellValue calls below write into that existing row.
        If rowHandle = GridControl.NewItemRowHandle Then view.AddNewRow() Else view.FocusedRowHandle = rowHandle
        ' The values come in pairs: index i is a field name and i + 1 is its value. For example,
        ' ("code", "F01", "name", "苹果") sets two cells. An odd count throws on the last name.
        For i As Integer = 0 To fieldvalues.Length - 1 Step 2
            view.SetFocusedRowCellValue(fieldvalues(i), fieldvalues(i + 1))
        Next
        ' Commits the focused row as leaving it would. Any check or save the screen does on a
        ' committed row therefore happens before the caller goes on to read the service.
        view.UpdateCurrentRow()
    End Sub

    ''' <summary>
    ''' Presses a key in the grid, as a user does.
    ''' </summary>
    Friend Shared Sub PressKey(ByVal view As GridView, ByVal key As Keys)
        ' The key goes to the first DataGridView among the grid control's own child controls.
        Dim surface As DataGridView = view.GridControl.Controls.OfType(Of DataGridView)().First()
        ' OnKeyDown is protected, so it is reached by reflection. Calling it raises the key
        ' handling directly, with no need for focus or a message loop.
        GetType(DataGridView).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(surface, {New KeyEventArgs(key)})
    End Sub

    ''' <summary>
    ''' Runs once for each InlineData. Each one gives the menu caption, the field the screen
    ''' requires, and the message it shows when that field is left empty.
    ''' </summary>
    <Theory>
    <InlineData("计量单位", "until", "请填写单位名称！")>
    <InlineData("供应商管理", "companyname", "请填写供应商名称！")>
    <InlineData("仓库管理", "name", "请填写仓库名称！")>
    Public Sub RowsAddedChangedAndDeletedReachTheService(ByVal menu As String, ByVal field As String, ByVal refusal As String)
        ' Each menu logs into a company named after it, so rows stored in one run never show in
        ' another.
        Dim main As MainForm = fx.LogIn(menu & "测试公司")
        Dim cid As String = fx.Client.CompanysGetIDByName(menu & "测试公司")
        Try
            Dim view As GridView = OpenGrid(main, menu)
            ' read fetches this company's table from the service again on every call. The menu
            ' caption picks which service call is used.
            Dim read As Func(Of DataTable) = Function()
                                                 Select Case menu
                                                     Case "计量单位" : Return fx.Client.UntilTableGet(cid)
                                                     Case "供应商管理" : Return fx.Client.SupplierTableGet(cid)
                                                     Case Else : Return fx.Client.WarehouseGet(cid)
                                                 End Select
                                             End Function
            ' Every column the screen shows gets a value of its own.
            Dim typed As New List(Of Object)
            ' Only visible columns are typed. The required field gets "甲" and every other field
            ' gets its own name plus "1", so a column "tel" would get "tel1".
            For Each c In view.Columns.Where(Function(col) col.Visible)
                typed.AddRange({c.FieldName, If(c.FieldName = field, "甲", c.FieldName & "1")})
            Next
            Using box As New MsgBoxWatcher
                EditRow(view, GridControl.NewItemRowHandle, typed.ToArray())
                Dim tb As DataTable = read()
                ' Exactly one stored row, and every typed value reached the service unchanged.
                Assert.Equal(1, tb.Rows.Count)
                For i As Integer = 0 To typed.Count - 1 Step 2
                    Assert.Equal(typed(i + 1), tb.Rows(0)(typed(i)))
                Next

                ' A new row with the required field set to Nothing is refused with the refusal
                ' text, and the table still holds one row.
                EditRow(view, GridControl.NewItemRowHandle, field, Nothing)
                Assert.Equal(1, read().Rows.Count)

                ' Editing handle 0 changes the stored row in place; it does not add a second one.
                EditRow(view, 0, field, "乙")
                tb = read()
                Assert.Equal({"乙"}, tb.Rows.Cast(Of DataRow)().Select(Function(r) r(field)))
                Assert.Equal("乙", view.GetDataRow(0)(field))

                ' Delete asks "确定要删除?". The watcher answers Yes by default, so the row is removed
                ' from the service.
                PressKey(view, Keys.Delete)
                Assert.Equal(0, read().Rows.Count)
                ' Exactly two boxes appeared, in order: the refusal from the empty row, then the
                ' delete confirmation.
                Assert.Equal({refusal, "确定要删除?"}, box.Texts)
            End Using
        Finally
            ' The main form is closed even when an assert fails, so later tests in the collection
            ' do not find it open.
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ReturnInACellEditorAddsTheNewRow()
        Dim main As MainForm = fx.LogIn("回车测试公司")
        Try
            Dim view As GridView = OpenGrid(main, "计量单位")
            Dim surface As DataGridView = view.GridControl.Controls.OfType(Of DataGridView)().First()
            ' surface(0, 0) is column 0 of row 0. BeginEdit(False) opens its text editor without
            ' selecting the text.
            surface.CurrentCell = surface(0, 0)
            surface.BeginEdit(False)
            surface.EditingControl.Text = "箱"
            ' The key as it comes to the cell's text editor.
            Dim key As Message = Message.Create(surface.EditingControl.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
            ' PreProcessMessage sends the key through the editor's own key handling, which is
            ' where a real Enter would arrive.
            surface.EditingControl.PreProcessMessage(key)
            Application.DoEvents()
            ' Enter alone, with no UpdateCurrentRow, must have stored the typed unit.
            Assert.Equal({"箱"}, fx.Client.UntilTableGet(Module1.cid).Rows.Cast(Of DataRow)().Select(Function(r) r("until")))
        Finally
            main.Close()
        End Try
    End Sub
End Class
