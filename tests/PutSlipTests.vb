Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

<Collection("IxriNo")>
Public Class PutSlipTests
    Private ReadOnly fx As ServiceFixture

    Public Sub New(ByVal fx As ServiceFixture)
        Me.fx = fx
    End Sub

    <Theory>
    <InlineData("入库管理")>
    <InlineData("出库管理")>
    Public Sub SlipLineIsSavedUnderItsNumberAndNeedsOne(ByVal caption As String)
        ' Each caption logs into a company of its own, so slips from the in and out runs never
        ' mix.
        Dim main As MainForm = fx.LogIn("单据测试公司" & caption)
        Using box As New MsgBoxWatcher
            Try
                fx.Client.producttypeInsert(Module1.cid, "零食", 0, 0, 0)
                fx.Client.producttypeInsert(Module1.cid, "饮料", 0, 0, 0)
                Dim types As DataTable = fx.Client.ProducttypeGet(Module1.cid)
                ' Each product's type id is looked up by name, so P01 is under 零食 and P02 under
                ' 饮料.
                fx.Client.AllBarCodeInsert(Module1.cid, Module1.uid, "P01", "饼干", "", "", types.Select("name='零食'")(0)("id"), 0, 0, 0, 0, "", 0)
                fx.Client.AllBarCodeInsert(Module1.cid, Module1.uid, "P02", "可乐", "", "", types.Select("name='饮料'")(0)("id"), 0, 0, 0, 0, "", 0)
                ' P02's id as a string, which the saved line's aid must equal.
                Dim pid As String = fx.Client.AllBarCodeGetByCode(Module1.cid, "P02")
                main.clickitem(caption)
                Dim slip As Form = main.MdiChildren.First(Function(c) c.Text = caption)
                Dim view As GridView = CType(slip.Controls.Find("GridControl1", True)(0), GridControl).MainView

                ' The 商品名称 list holds just the focused type's products.
                Dim tree As DevExpress.XtraTreeList.TreeList = slip.Controls.Find("TreeList1", True)(0)
                ' items is read once. The checks after each focus change show the list being
                ' refilled in place.
                Dim items As IEnumerable(Of Object) = CType(view.Columns.First(Function(c) c.FieldName = "productname").ColumnEdit, DevExpress.XtraEditors.Repository.RepositoryItemComboBox).Items
                tree.FocusedNode = tree.FindNodeByFieldValue("name", "零食")
                ' Entries are written as name[code].
                Assert.Equal({"饼干[P01]"}, items)
                tree.FocusedNode = tree.FindNodeByFieldValue("name", "饮料")
                Assert.Equal({"可乐[P02]"}, items)

                ' Without a slip number the line is refused and nothing is saved.
                Query(slip, "")
                StockListTests.AddLine(slip, "饼干[P01]", 4, "productname")
                Assert.Equal({"请输入单号！"}, box.Texts)
                ' The refused line was not kept anywhere.
                Assert.Equal(0, StockListTests.Rows(slip).Rows.Count)

                Query(slip, "S-1")
                ' A name typed without its [code] is refused.
                StockListTests.AddLine(slip, "饼干", 4, "productname")
                Assert.Equal("请填写商品名称！", box.Texts.Last())
                ' items(0) is now 可乐[P02], because 饮料 is focused.
                StockListTests.AddLine(slip, items(0), 4, "productname")
                ' Lines are kept per slip number: S-2 has none.
                Assert.Equal(0, Query(slip, "S-2").Rows.Count)
                Dim rows As DataTable = Query(slip, "S-1")
                Assert.Equal(1, rows.Rows.Count)
                ' The quantity is compared as a string.
                Assert.Equal({"可乐[P02]", "4"}, {CStr(rows.Rows(0)("productname")), CStr(rows.Rows(0)("num"))})

                ' Each slip kind keeps its own lines.
                Dim isin As Boolean = caption = "入库管理"
                ' The slip kind picks which service table holds its lines; the other one is read
                ' to show it stays empty.
                Dim own As DataTable = If(isin, fx.Client.putintableget(Module1.cid, "S-1"), fx.Client.PutOutTableget(Module1.cid, "S-1"))
                Dim other As DataTable = If(isin, fx.Client.PutOutTableget(Module1.cid, "S-1"), fx.Client.putintableget(Module1.cid, "S-1"))
                Assert.Equal(pid, CStr(own.Rows(0)("aid")))
                Assert.Equal(0, other.Rows.Count)
                ' Only the two refusals appeared; the good line saved without any box.
                Assert.Equal(2, box.Texts.Count)

                ' Delete takes just that line off the slip; the product types stay.
                StockListTests.AddLine(slip, "饼干[P01]", 6, "productname")
                ' Row 0 is the first line, 可乐 with 4, as the remaining {"6"} shows.
                view.FocusedRowHandle = 0
                BaseDataTests.PressKey(view, Keys.Delete)
                Assert.Equal({"6"}, Query(slip, "S-1").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("num"))))
                ' Deleting a slip line leaves both product types in place.
                Assert.Equal(2, fx.Client.ProducttypeGet(Module1.cid).Rows.Count)
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Types the slip number and clicks 查询单号; returns the lines shown.</summary>
    Private Shared Function Query(ByVal slip As Form, ByVal number As String) As DataTable
        ' Types the number, runs the query, and returns the table the grid then shows.
        ServiceFixture.SetText(slip, "TextEdit1", number)
        StockListTests.Click(slip, "SimpleButton1")
        Return StockListTests.Rows(slip)
    End Function
End Class
