Imports System.IO
Imports System.Reflection
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports NPOI.HSSF.UserModel

<Collection("IxriNo")>
Public Class StockScreensTests
    Private ReadOnly fx As ServiceFixture

    Public Sub New(ByVal fx As ServiceFixture)
        Me.fx = fx
    End Sub

    ''' <summary>Adds a product and returns its id.</summary>
    Private Function AddProduct(ByVal code As String, ByVal name As String, Optional ByVal type As Integer = 0, Optional ByVal supplier As Integer = 0) As Integer
        ' Product fields not under test are passed as empty strings or zero. The id is read back
        ' by code, so each code used in a test is added once.
        fx.Client.AllBarCodeInsert(Module1.cid, Module1.uid, code, name, "", "", type, 0, 0, 0, 0, "", supplier)
        Return fx.Client.AllBarCodeGetByCode(Module1.cid, code)
    End Function

    ''' <summary>Adds a warehouse and returns its id.</summary>
    Private Function AddWarehouse(ByVal name As String) As Integer
        fx.Client.WarehouseInsert(Module1.cid, name, "", "", "", "")
        ' The id is taken from the first row whose name matches.
        Return fx.Client.WarehouseGet(Module1.cid).Select("name='" & name & "'")(0)("id")
    End Function

    ''' <summary>The stock of each product in the warehouse, as "code:num" sorted.</summary>
    Private Function Stock(ByVal wid As Integer) As String()
        Dim products As DataTable = fx.Client.AllBarCodeGet(Module1.cid)
        ' Each stock row's pid is mapped to its product code through the company's product table,
        ' for example A01:1 and B01:4. The strings are sorted, so the comparison does not depend
        ' on the service's row order.
        Return fx.Client.wstockGet(Module1.cid, wid).Rows.Cast(Of DataRow)().Select(Function(r) CStr(products.Select("id=" & r("pid"))(0)("code")) & ":" & CStr(r("num"))).OrderBy(Function(s) s).ToArray()
    End Function

    ''' <summary>The codes the grid's code column offers.</summary>
    Private Shared Function Offered(ByVal item As DevExpress.XtraEditors.Repository.RepositoryItemComboBox) As String()
        ' The repository combo holds its items as objects, so each is converted to a string.
        Return item.Items.Cast(Of Object)().Select(Function(o) CStr(o)).ToArray()
    End Function

    ''' <summary>
    ''' Runs click; when the file dialog it opens is up (Mono's own dialog), types path as the file
    ''' name and presses its Open/Save button. The dialog opens in path's folder, not in the one
    ''' Mono's ~/.mono/mwf_config remembers (which may not exist).
    ''' </summary>
    Private Shared Sub AnswerFileDialog(ByVal dlg As FileDialog, ByVal path As String, ByVal click As Action)
        dlg.InitialDirectory = IO.Path.GetDirectoryName(path)
        ' The dialog's form, file-name box and Open/Save button are non-public fields, read by
        ' reflection by name.
        Dim field As Func(Of String, Object) = Function(n) GetType(FileDialog).GetField(n, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dlg)
        Using t As New Timer With {.Interval = 20}
            AddHandler t.Tick,
                Sub()
                    Dim form As Form = field("form")
                    ' Until the dialog's form exists and is visible, each tick returns and polling
                    ' continues.
                    If form Is Nothing OrElse Not form.Visible Then Return
                    ' The timer is stopped first, so the path is entered only once.
                    t.Stop()
                    CType(field("fileNameComboBox"), ComboBox).Text = path
                    CType(field("openSaveButton"), Button).PerformClick()
                End Sub
            t.Start()
            ' The timer is disposed when click returns, so the dialog must have been answered by
            ' then.
            click()
        End Using
    End Sub

    <Fact>
    Public Sub AWarehouseCountsItsStockByTypeListsItAndExportsIt()
        Dim main As MainForm = fx.LogIn("仓库查看公司")
        Using box As New MsgBoxWatcher
            Try
                ' The company is new, so its only product type and only supplier are Rows(0) of
                ' their tables.
                fx.Client.producttypeInsert(Module1.cid, "食品", 0, 10, 0)
                Dim food As Integer = fx.Client.ProducttypeGet(Module1.cid).Rows(0)("id")
                fx.Client.SupplierInsert(Module1.cid, "甲公司", "", "", "", "", "")
                Dim pid As Integer = AddProduct("F01", "苹果", food, fx.Client.SupplierTableGet(Module1.cid).Rows(0)("id"))
                Dim w1 As Integer = AddWarehouse("一号仓")
                AddWarehouse("二号仓")
                ' Books 7 of F01 into 一号仓 directly through the service, without the stock-in
                ' screen.
                fx.Client.wmapsInsert(Module1.cid, pid, w1, 7, Module1.uid)

                main.clickitem("仓库查看")
                Dim f As WareGridForm = main.ActiveMdiChild
                StockListTests.Choose(f, "ComboBoxEdit1", "一号仓")
                ' The tree node's caption carries the type's stock in brackets, 7 after the
                ' booking above.
                Assert.Equal("食品[7]", ProductScreensTests.Pick(f, "食品[7]").Text)
                Dim r As DataRow = StockListTests.Rows(f).Rows(0)
                Assert.Equal({"F01", "苹果", "7", "甲公司"}, {r("code"), r("name"), r("num"), r("companyname")}.Select(Function(v) CStr(v)))

                Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xls")
                ' The button opens SaveFileDialog1, which is answered with a temporary .xls path;
                ' a successful export reports 导出成功！.
                AnswerFileDialog(f.SaveFileDialog1, path, Sub() StockListTests.Click(f, "SimpleButton1"))
                Assert.Equal({"导出成功！"}, box.Texts)
                Using file As New FileStream(path, FileMode.Open)
                    Dim sheet = New HSSFWorkbook(file).GetSheetAt(0)
                    ' Row 0 of the first sheet is the header and row 1 is the product, so column A
                    ' of each is checked.
                    Assert.Equal({"商品编码", "F01"}, {sheet.GetRow(0).GetCell(0).StringCellValue, sheet.GetRow(1).GetCell(0).StringCellValue})
                End Using
                IO.File.Delete(path)

                StockListTests.Choose(f, "ComboBoxEdit1", "二号仓")
                ' In 二号仓 the same type appears with count 0. Single fails if there are zero such
                ' nodes or more than one.
                Assert.NotNull(CType(f.TreeList1, TreeView).Nodes.Cast(Of TreeNode)().Single(Function(n) n.Text = "食品[0]"))
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub StockInOffersASuppliersCodesAndBooksEveryRow()
        Dim main As MainForm = fx.LogIn("入库公司")
        Using box As New MsgBoxWatcher
            Try
                fx.Client.SupplierInsert(Module1.cid, "甲公司", "", "", "", "", "")
                fx.Client.SupplierInsert(Module1.cid, "乙公司", "", "", "", "", "")
                Dim suppliers As DataTable = fx.Client.SupplierTableGet(Module1.cid)
                AddProduct("A01", "面包", 0, suppliers.Select("companyname='甲公司'")(0)("id"))
                AddProduct("B01", "牛奶", 0, suppliers.Select("companyname='乙公司'")(0)("id"))
                AddWarehouse("一号仓")
                Dim w2 As Integer = AddWarehouse("二号仓")

                main.clickitem("入库操作")
                Dim f As WmapsForm = Module1.wmapsf
                ' A supplier in ComboBoxEdit1 narrows the code column to that supplier's products,
                ' and 全部产品 widens it to all of them.
                StockListTests.Choose(f, "ComboBoxEdit1", "甲公司")
                Assert.Equal({"A01"}, Offered(f.RepositoryItemComboBox1))
                StockListTests.Choose(f, "ComboBoxEdit1", "全部产品")
                Assert.Equal({"A01", "B01"}, Offered(f.RepositoryItemComboBox1))
                StockListTests.Choose(f, "ComboBoxEdit2", "二号仓")

                Dim view As GridView = f.GridView1
                view.AddNewRow()
                ' Setting the code fills pname from the product and starts num at 1, which is then
                ' changed to 4.
                view.SetFocusedRowCellValue("code", "B01")
                Dim row As DataRow = view.GetDataRow(view.FocusedRowHandle)
                Assert.Equal({"牛奶", "1"}, {CStr(row("pname")), CStr(row("num"))})
                view.SetFocusedRowCellValue("num", 4)
                view.UpdateCurrentRow()
                ' A second row with code A01 only is entered through the new-item row, so it keeps
                ' num 1.
                BaseDataTests.EditRow(view, GridControl.NewItemRowHandle, "code", "A01")
                StockListTests.Click(f, "SimpleButton1")

                ' Both rows are booked into 二号仓 (A01:1, B01:4), and a successful save empties the
                ' grid.
                Assert.Equal({"A01:1", "B01:4"}, Stock(w2))
                Assert.Empty(StockListTests.Rows(f).Rows)
                Assert.Empty(box.Texts)

                ' A typed code that is no product is not booked.
                StockListTests.AddLine(f, "X01", 1)
                StockListTests.Click(f, "SimpleButton1")
                ' The unknown code is refused with this message, and the stock is unchanged.
                Assert.Equal({"请先在商品管理中输入商品，然后才可以在这里选择！"}, box.Texts)
                Assert.Equal({"A01:1", "B01:4"}, Stock(w2))
                ' The refused row is cleared, so closing the screen in Finally finds nothing
                ' unsaved.
                StockListTests.Rows(f).Rows.Clear()
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ImportedCodesAreBookedAndUnknownOnesRegisteredAsProducts()
        Dim main As MainForm = fx.LogIn("导入公司")
        Using box As New MsgBoxWatcher
            Try
                AddProduct("K01", "可乐")
                Dim w As Integer = AddWarehouse("一号仓")
                Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".txt")
                ' The file holds K01, an empty line and NEW1. The empty line yields no row, so two
                ' rows are expected.
                IO.File.WriteAllText(path, "K01" & vbCrLf & vbCrLf & "NEW1" & vbCrLf)

                main.clickitem("入库操作")
                Dim f As WmapsForm = Module1.wmapsf
                StockListTests.Choose(f, "ComboBoxEdit2", "一号仓")
                ' SimpleButton2 opens OpenFileDialog1 and turns each code line into a row with num
                ' 1; an unknown code gets pname [未知产品].
                AnswerFileDialog(f.OpenFileDialog1, path, Sub() StockListTests.Click(f, "SimpleButton2"))
                IO.File.Delete(path)
                Assert.Equal({"K01|可乐|1", "NEW1|[未知产品]|1"}, StockListTests.Rows(f).Rows.Cast(Of DataRow)().Select(Function(r) r("code") & "|" & r("pname") & "|" & r("num")))

                StockListTests.Click(f, "SimpleButton1")
                ' Saving registers NEW1 as a product named [未知产品] and books 1 of each code.
                Assert.Equal("[未知产品]", fx.Client.AllBarCodeGet(Module1.cid).Select("code='NEW1'")(0)("name"))
                Assert.Equal({"K01:1", "NEW1:1"}, Stock(w))
                Assert.Empty(box.Texts)
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BookingWithoutAWarehouseIsRefused()
        Dim main As MainForm = fx.LogIn("无仓公司")
        ' The last two answers leave the unsaved rows when the screens close.
        Using box As New MsgBoxWatcher(DialogResult.No, DialogResult.No, DialogResult.OK, DialogResult.No, DialogResult.No)
            Try
                AddProduct("C01", "饼干")
                main.clickitem("入库操作")
                Dim f As WmapsForm = Module1.wmapsf
                StockListTests.Choose(f, "ComboBoxEdit1", "全部产品")
                StockListTests.AddLine(f, "C01", 2)
                ' Saving with no warehouse in ComboBoxEdit2 is refused with 请选择收货仓库！.
                StockListTests.Click(f, "SimpleButton1")
                ' The import button is refused as well, with 请先选择收货仓库！, so no file dialog has to
                ' be answered.
                StockListTests.Click(f, "SimpleButton2")
                main.clickitem("出库操作")
                Dim g As woutmapsform = Module1.woutmapsf
                StockListTests.AddLine(g, "C01", 1)
                ' The stock-out screen refuses the same way, with 请选择出库仓库！.
                StockListTests.Click(g, "SimpleButton1")

                Assert.Equal({"请选择收货仓库！", "请先选择收货仓库！", "请选择出库仓库！"}, box.Texts)
                ' Nothing was booked under warehouse id 0, and the product's own num stays 0.
                Assert.Empty(fx.Client.wstockGet(Module1.cid, 0).Rows)
                Assert.Equal(0, fx.Client.AllBarCodeGet(Module1.cid).Rows(0)("num"))
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ClosingWithUnsavedRowsAsksToSave()
        Dim main As MainForm = fx.LogIn("未保存公司")
        ' The answers go to the seven message boxes in order. Yes saves the stock-in on close and
        ' No drops the stock-out. OK answers the save error and No discards on close. Yes then
        ' tries to save without a warehouse, OK answers that refusal, and No finally discards.
        Using box As New MsgBoxWatcher(DialogResult.Yes, DialogResult.No, DialogResult.OK, DialogResult.No, DialogResult.Yes, DialogResult.OK, DialogResult.No)
            Try
                AddProduct("U01", "纸巾")
                Dim w As Integer = AddWarehouse("一号仓")
                main.clickitem("入库操作")
                StockListTests.Choose(Module1.wmapsf, "ComboBoxEdit1", "全部产品")
                StockListTests.Choose(Module1.wmapsf, "ComboBoxEdit2", "一号仓")
                StockListTests.AddLine(Module1.wmapsf, "U01", 3)
                ' Answering Yes saves the line of 3 while the screen closes, so the stock reads
                ' U01:3.
                Module1.wmapsf.Close()
                Assert.Equal({"U01:3"}, Stock(w))

                main.clickitem("出库操作")
                StockListTests.Choose(Module1.woutmapsf, "ComboBoxEdit2", "一号仓")
                StockListTests.AddLine(Module1.woutmapsf, "U01", 1)
                ' Answering No closes the stock-out screen without booking, so the stock stays at
                ' 3.
                Module1.woutmapsf.Close()
                Assert.Equal({"U01:3"}, Stock(w))

                ' With nothing unsaved a screen closes without asking.
                main.clickitem("入库操作")
                Module1.wmapsf.Close()
                Assert.Equal({"数据未保存，是否要保存？", "数据未保存，是否要保存？"}, box.Texts)

                ' A row whose booking failed (its product is gone) still makes closing ask.
                Dim pid As Integer = AddProduct("U02", "湿巾")
                main.clickitem("入库操作")
                StockListTests.Choose(Module1.wmapsf, "ComboBoxEdit1", "全部产品")
                StockListTests.Choose(Module1.wmapsf, "ComboBoxEdit2", "一号仓")
                StockListTests.AddLine(Module1.wmapsf, "U02", 1)
                ' The product is deleted after its line is typed, so the save fails with the id
                ' followed by 保存错误!.
                fx.Client.AllbarCodeDel(pid)
                StockListTests.Click(Module1.wmapsf, "SimpleButton1")
                ' The failed row still counts as unsaved, so closing asks. No discards it, and the
                ' form is disposed.
                Module1.wmapsf.Close()
                Assert.True(Module1.wmapsf.IsDisposed)
                ' Saving on close without a warehouse keeps the screen open.
                main.clickitem("入库操作")
                StockListTests.Choose(Module1.wmapsf, "ComboBoxEdit1", "全部产品")
                StockListTests.AddLine(Module1.wmapsf, "U01", 1)
                ' Yes tries to save, which is refused for lack of a warehouse, so the screen stays
                ' open.
                Module1.wmapsf.Close()
                Assert.False(Module1.wmapsf.IsDisposed)
                ' Asked again, No lets the screen close.
                Module1.wmapsf.Close()
                Assert.Equal({"数据未保存，是否要保存？", "数据未保存，是否要保存？", pid & "保存错误!", "数据未保存，是否要保存？", "数据未保存，是否要保存？", "请选择收货仓库！", "数据未保存，是否要保存？"}, box.Texts)
                ' None of the later attempts changed the stock of 3.
                Assert.Equal({"U01:3"}, Stock(w))
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub StockOutOffersStockedCodesAndBooksWithinTheStockOnly()
        Dim main As MainForm = fx.LogIn("出库公司")
        Using box As New MsgBoxWatcher
            Try
                ' O01 comes from a supplier, so 全部产品 below lists more than the products of none.
                fx.Client.SupplierInsert(Module1.cid, "甲公司", "", "", "", "", "")
                Dim pid As Integer = AddProduct("O01", "雨伞", 0, fx.Client.SupplierTableGet(Module1.cid).Rows(0)("id"))
                AddProduct("O02", "雨衣")
                Dim w As Integer = AddWarehouse("一号仓")
                Dim w2 As Integer = AddWarehouse("二号仓")
                ' Only O01 has stock, 5 in 一号仓, so the stock-out code column offers O01 alone.
                fx.Client.wmapsInsert(Module1.cid, pid, w, 5, Module1.uid)

                main.clickitem("出库操作")
                Dim f As woutmapsform = Module1.woutmapsf
                StockListTests.Choose(f, "ComboBoxEdit2", "一号仓")
                Assert.Equal({"O01"}, Offered(f.RepositoryItemComboBox1))
                StockListTests.AddLine(f, "O01", 2)
                StockListTests.AddLine(f, "O01", 9)
                ' Each row carries the product name and, in oldnum, the stock of 5 read when the
                ' row was added.
                Assert.Equal({"雨伞|5", "雨伞|5"}, StockListTests.Rows(f).Rows.Cast(Of DataRow)().Select(Function(r) r("pname") & "|" & r("oldnum")))
                ' 2 fits the stock of 5 and is booked. 9 exceeds the 3 left and is refused, so it
                ' stays in the grid.
                StockListTests.Click(f, "SimpleButton1")

                Assert.Equal({"出库数量不能超过库存!"}, box.Texts)
                Assert.Equal({"O01:3"}, Stock(w))
                Assert.Equal({"9"}, StockListTests.Rows(f).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("num"))))
                ' The stock is read again, so a new row shows what is left.
                StockListTests.AddLine(f, "O01", 1)
                Assert.Equal("3", CStr(StockListTests.Rows(f).Rows(1)("oldnum")))

                ' Saved under another warehouse, the rows are checked against its stock (none).
                StockListTests.Choose(f, "ComboBoxEdit2", "二号仓")
                ' Both remaining rows, 9 and 1, exceed 二号仓's empty stock and are refused, which
                ' adds two messages.
                StockListTests.Click(f, "SimpleButton1")
                Assert.Empty(fx.Client.wstockGet(Module1.cid, w2).Rows)
                ' A refused row cut to 3 is saved next time, and the row of 1 no longer fits.
                StockListTests.Choose(f, "ComboBoxEdit2", "一号仓")
                BaseDataTests.EditRow(f.GridView1, 0, "num", 3)
                ' The row cut to 3 uses up the stock and is booked. The row of 1 is then refused,
                ' leaving O01:0.
                StockListTests.Click(f, "SimpleButton1")
                Assert.Equal({"O01:0"}, Stock(w))
                Assert.Equal({"1"}, StockListTests.Rows(f).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("num"))))
                ' A typed code that is no product is not booked.
                StockListTests.Rows(f).Rows.Clear()
                StockListTests.AddLine(f, "X01", 1)
                StockListTests.Click(f, "SimpleButton1")
                ' The count of four refusals comes from one at the first save, two under 二号仓 and
                ' one after the cut; the unknown code adds the last message.
                Assert.Equal({"出库数量不能超过库存!", "出库数量不能超过库存!", "出库数量不能超过库存!", "出库数量不能超过库存!", "请先在商品管理中输入商品，然后才可以在这里选择！"}, box.Texts)
                StockListTests.Rows(f).Rows.Clear()
                StockListTests.Choose(f, "ComboBoxEdit1", "全部产品")
                ' Under 全部产品 the stock-out column still lists only O01, which has a stock row in
                ' 一号仓 (now 0). O02 was never stocked and is left out.
                Assert.Equal({"O01"}, Offered(f.RepositoryItemComboBox1))
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTitleVersionAndInfo()
        Dim main As MainForm = fx.LogIn("关于公司")
        Dim shown As String() = Nothing
        Try
            Using t As New Timer With {.Interval = 20}
                AddHandler t.Tick,
                    Sub()
                        ' The timer reads the labels while the click on 关于 is still showing the
                        ' form. The assertion after the Using depends on that.
                        Dim f As AboutMeForm = Application.OpenForms.OfType(Of AboutMeForm)().FirstOrDefault()
                        If f Is Nothing OrElse Not f.Visible Then Return
                        t.Stop()
                        shown = {f.LabelControl1.Text, f.LabelControl4.Text, f.LabelControl6.Text}
                        f.Close()
                    End Sub
                t.Start()
                main.clickitem("关于")
            End Using
            ' The version expected on LabelControl4 is the AssemblyInformationalVersion of the
            ' assembly that holds AboutMeForm.
            Dim version As String = GetType(AboutMeForm).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion
            Assert.Equal({Module1.titlestr, version, Module1.infostr}, shown)
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HelpHandsItsPageToXdgOpen()
        Dim bin As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "IxriNo.Tests.bin")).FullName
        Dim said As String = Path.Combine(bin, "said.txt")
        ' A shell script named xdg-open is written into a temporary folder. It writes its first
        ' argument into said.txt.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > """ & said & """" & vbLf)
        Process.Start("chmod", "+x """ & Path.Combine(bin, "xdg-open") & """").WaitForExit()
        ' said.txt is removed, so the wait below sees only what this run writes.
        File.Delete(said)
        ' The page as the build puts it beside the program; here the program is the test host.
        Dim page As String = Path.Combine(Application.StartupPath, "help", "帮助文档.htm")
        ' The page is copied only when it is missing beside the test host, and only a copy made
        ' here is deleted afterwards.
        Dim placed As Boolean = Not File.Exists(page)
        If placed Then Directory.CreateDirectory(Path.GetDirectoryName(page)) : File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "help", "帮助文档.htm"), page)
        Dim oldpath As String = Environment.GetEnvironmentVariable("PATH")
        ' Putting the folder first in PATH makes a lookup of xdg-open find this script before any
        ' other.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & oldpath)
        Dim main As MainForm = fx.LogIn("帮助公司")
        Try
            main.clickitem("帮助")
            Dim waited As Stopwatch = Stopwatch.StartNew()
            ' The script may run after clickitem returns, so the test polls for its output for up
            ' to 10 seconds.
            While Not File.Exists(said) AndAlso waited.ElapsedMilliseconds < 10000
                Threading.Thread.Sleep(50)
            End While
            ' The script received the page's full path as its first argument.
            Assert.Equal(page, File.ReadAllText(said))
        Finally
            ' PATH is restored and a copied page is removed even when the assertion fails.
            Environment.SetEnvironmentVariable("PATH", oldpath)
            If placed Then File.Delete(page)
            main.Close()
        End Try
    End Sub
End Class
