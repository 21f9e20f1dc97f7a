Imports System.Reflection
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

<Collection("IxriNo")>
Public Class ScanTests
    Private ReadOnly fx As ServiceFixture

    Public Sub New(ByVal fx As ServiceFixture)
        Me.fx = fx
    End Sub

    <Fact>
    Public Sub ScannedCodesBecomeRowsOfTheScreenThatOpenedTheDialog()
        Dim main As MainForm = fx.LogIn("扫描测试公司")
        Using box As New MsgBoxWatcher
            Try
                ' Warehouse and product are written straight through the service client, using the
                ' Module1.cid and uid that LogIn set.
                fx.Client.WarehouseInsert(Module1.cid, "扫描仓", "", "", "", "")
                fx.Client.AllBarCodeInsert(Module1.cid, Module1.uid, "S01", "面包", "", "", 0, 0, 0, 0, 0, "", 0)

                ' Stock in: a known and an unknown code; the empty Enter between them adds nothing.
                main.clickitem("入库操作")
                ' The stock-in screen opened by the menu item is the one Module1.wmapsf holds, and
                ' its scan dialog feeds this screen's grid.
                Dim win As Form = Module1.wmapsf
                StockListTests.Choose(win, "ComboBoxEdit2", "扫描仓")
                Assert.Equal({"S01", "X99"}, Scan(win, "S01", "", "X99"))
                Dim rows As DataTable = StockListTests.Rows(win)
                Assert.Equal({"S01|面包", "X99|[未知产品]"}, rows.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("code")) & "|" & CStr(r("pname"))))
                ' Books 3 of S01 and 1 of the unknown code, which the save registers as a product.
                Dim view As GridView = CType(win.Controls.Find("GridControl1", True)(0), GridControl).MainView
                ' Row 0 gets 3. Moving the focus to row 1 leaves that edit behind so the save sees
                ' it, while row 1 keeps its 1.
                view.FocusedRowHandle = 0
                view.SetFocusedRowCellValue("num", 3)
                view.FocusedRowHandle = 1
                StockListTests.Click(win, "SimpleButton1")

                ' Stock out: the dialog starts empty again, and each row carries its stock.
                main.clickitem("出库操作")
                Dim wout As Form = Module1.woutmapsf
                StockListTests.Choose(wout, "ComboBoxEdit2", "扫描仓")
                ' Codes are listed in scan order. The oldnum values 1 and 3 below are the stock
                ' the stock-in save just booked.
                Assert.Equal({"X99", "S01"}, Scan(wout, "X99", "S01"))
                rows = StockListTests.Rows(wout)
                Assert.Equal({"X99|1", "S01|3"}, rows.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("code")) & "|" & CStr(r("oldnum"))))
                ' Neither the stock-in nor the stock-out flow raised a message box.
                Assert.Empty(box.Texts)
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Clicks the screen's 开启扫描界面; once the dialog is up, types each code into it ending with Enter,
    ''' then clicks 确定. Returns the codes the dialog listed.
    ''' </summary>
    Private Shared Function Scan(ByVal screen As Form, ByVal ParamArray codes() As String) As String()
        Dim listed As String() = Nothing
        Dim failure As Exception = Nothing
        ' OnKeyDown is not public on Control, so it is fetched by reflection to hand Enter to the
        ' edit as a key press would.
        Dim onKeyDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The 20 ms timer polls for a visible ScanForm, so the codes are typed once the click
        ' below has put the dialog up, while that click is still running.
        Using t As New Timer With {.Interval = 20}
            AddHandler t.Tick,
                Sub()
                    Dim dlg As ScanForm = Application.OpenForms.OfType(Of ScanForm)().FirstOrDefault()
                    ' Until the dialog is shown, each tick just returns and polling continues.
                    If dlg Is Nothing OrElse Not dlg.Visible Then Return
                    ' The timer is stopped before acting, so a later tick cannot type the codes a
                    ' second time.
                    t.Stop()
                    Try
                        Dim edit As Control = dlg.Controls.Find("TextEdit1", True)(0)
                        For Each code As String In codes
                            edit.Text = code
                            onKeyDown.Invoke(edit, {New KeyEventArgs(Keys.Enter)})
                        Next
                        ' The list is read before 确定 is clicked, while the dialog still holds it.
                        listed = CType(dlg.Controls.Find("ListBox1", True)(0), ListBox).Items.Cast(Of String)().ToArray()
                        StockListTests.Click(dlg, "SimpleButton1")
                    Catch ex As Exception
                        failure = ex
                        dlg.Close()
                    End Try
                End Sub
            t.Start()
            StockListTests.Click(screen, "SimpleButton3")
        End Using
        ' The captured exception becomes the inner exception, so the test fails with its original
        ' message and stack.
        If failure IsNot Nothing Then Throw New Exception("scan failed", failure)
        Return listed
    End Function
End Class
