Imports System.Reflection
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList.Nodes

<Collection("IxriNo")>
Public Class ProductScreensTests
    Private ReadOnly fx As ServiceFixture

    Public Sub New(ByVal fx As ServiceFixture)
        Me.fx = fx
    End Sub

    ''' <summary>Adds a type through the service and returns its id.</summary>
    Private Function AddType(ByVal name As String, Optional ByVal pid As Integer = 0) As Integer
        ' The last argument is the stored mark: 0 for a top-level type and 1 for one under a
        ' parent, as the name|pid|mark check further down shows.
        fx.Client.producttypeInsert(Module1.cid, name, pid, 10, If(pid = 0, 0, 1))
        ' The id comes from the first row with that name. If a name is added twice, the first one
        ' the table lists wins.
        Return fx.Client.ProducttypeGet(Module1.cid).Select("name='" & name & "'")(0)("id")
    End Function

    ''' <summary>Clicks the type's node in the screen's tree, as a user does.</summary>
    Friend Shared Function Pick(ByVal f As Form, ByVal name As String) As TreeListNode
        Dim tree As DevExpress.XtraTreeList.TreeList = f.Controls.Find("TreeList1", True)(0)
        ' Setting FocusedNode is what a click on the node does. It becomes Nothing when no node
        ' has that name.
        tree.FocusedNode = tree.FindNodeByFieldValue("name", name)
        Return tree.FocusedNode
    End Function

    Private Shared Function Codes(ByVal view As GridView) As String()
        ' Deleted rows are skipped, since their values cannot be read. The codes are sorted so
        ' comparisons do not depend on row order.
        Return CType(view.GridControl.DataSource, DataTable).Rows.Cast(Of DataRow)().Where(Function(r) r.RowState <> DataRowState.Deleted).Select(Function(r) CStr(r("code"))).OrderBy(Function(c) c).ToArray()
    End Function

    <Fact>
    Public Sub ProductsAreListedAddedEditedMovedAndDeletedByType()
        Dim main As MainForm = fx.LogIn("商品管理公司")
        Using box As New MsgBoxWatcher
            Try
                Dim cid As String = Module1.cid
                Dim food As Integer = AddType("食品"), daily As Integer = AddType("日用品")
                fx.Client.SupplierInsert(cid, "甲公司", "", "", "", "", "")
                fx.Client.UntiltableInsert(cid, "箱")
                ' P01 goes under 日用品, so that type already holds one product before the move.
                fx.Client.AllBarCodeInsert(cid, Module1.uid, "P01", "毛巾", "", "", daily, 0, 0, 0, 0, "", 0)
                ' The first supplier's id, which the saved product's companyid must equal.
                Dim sid As Integer = fx.Client.SupplierTableGet(cid).Rows(0)("id")

                Dim view As GridView = BaseDataTests.OpenGrid(main, "商品管理")
                Dim f As ProductsForm = main.ActiveMdiChild
                ' The supplier and unit drop-downs were filled from the service when the screen
                ' opened.
                Assert.Equal({"甲公司"}, f.RepositoryItemComboBox1.Items.Cast(Of String)())
                Assert.Equal({"箱"}, f.RepositoryItemComboBox2.Items.Cast(Of String)())

                ' A row typed under the chosen type is inserted there, with the supplier's id.
                Pick(f, "食品")
                Assert.Empty(Codes(view))
                ' The supplier is chosen by name. The check below shows it is stored as the
                ' supplier's id.
                BaseDataTests.EditRow(view, GridControl.NewItemRowHandle, "code", "F01", "name", "苹果", "until", "箱", "companyname", "甲公司")
                Dim p As DataRow = fx.Client.AllBarCodeGet2(cid, food).Rows(0)
                ' Every value is compared as a string, because companyid comes back as a number.
                Assert.Equal({"F01", "苹果", "箱", CStr(sid)}, {p("code"), p("name"), p("until"), p("companyid")}.Select(Function(v) CStr(v)))
                Assert.Equal({"F01"}, Codes(view))

                ' Handle 0 is F01, the only row shown under 食品.
                BaseDataTests.EditRow(view, 0, "name", "红苹果")
                Assert.Equal("红苹果", fx.Client.AllBarCodeGet2(cid, food).Rows(0)("name"))

                ' Dropping the row (as the grid's drag hands it on) onto 日用品 moves the product there.
                Dim tree As DevExpress.XtraTreeList.TreeList = f.TreeList1
                Dim target As TreeListNode = tree.FindNodeByFieldValue("name", "日用品")
                ' A point just inside the target node's left edge at half its height, turned into
                ' screen coordinates as DragEventArgs carries them.
                Dim pt As Drawing.Point = tree.PointToScreen(New Drawing.Point(target.Bounds.X + 5, target.Bounds.Y + target.Bounds.Height \ 2))
                Dim data As New DataObject(New List(Of DataRowView) From {view.GetRow(0)})
                ' OnDragDrop is protected, so reflection raises the tree's drop handling directly,
                ' without a real drag.
                GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(tree, {New DragEventArgs(data, 0, pt.X, pt.Y, DragDropEffects.Copy, DragDropEffects.Copy)})
                ' 日用品 now holds both the moved F01 and the P01 it already had.
                Assert.Equal({"F01", "P01"}, fx.Client.AllBarCodeGet2(cid, daily).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("code"))).OrderBy(Function(c) c))
                ' F01 also leaves the list for 食品, which is still focused.
                Assert.Empty(Codes(view))

                ' 产品类别 reloads the tree.
                f.BarButtonItem3.PerformClick()
                ' Two top-level nodes after the reload, so reloading does not add the types a
                ' second time.
                Assert.Equal(2, CType(f.TreeList1, TreeView).Nodes.Count)
                Pick(f, "日用品")
                ' The focused handle is F01's position in the bound table.
                view.FocusedRowHandle = Array.IndexOf(CType(view.GridControl.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("code"))).ToArray(), "F01")
                BaseDataTests.PressKey(view, Keys.Delete)
                ' Only the confirmation box appeared. The watcher answered Yes.
                Assert.Equal({"确定要删除?"}, box.Texts)
                Assert.Equal({"P01"}, Codes(view))
                ' The service returns "" for a code that is no longer stored.
                Assert.Equal("", fx.Client.AllBarCodeGetByCode(cid, "F01"))
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub ARowWithATakenCodeIsRefused()
        Dim main As MainForm = fx.LogIn("重码公司")
        Using box As New MsgBoxWatcher
            Try
                AddType("食品")
                ' T01 is stored with type 0, so the clash below does not depend on type.
                fx.Client.AllBarCodeInsert(Module1.cid, Module1.uid, "T01", "毛巾", "", "", 0, 0, 0, 0, 0, "", 0)
                Dim view As GridView = BaseDataTests.OpenGrid(main, "商品管理")
                Pick(main.ActiveMdiChild, "食品")
                ' The same code T01 is typed under 食品 and meets the service's stored T01.
                BaseDataTests.EditRow(view, GridControl.NewItemRowHandle, "code", "T01", "name", "苹果")
                Assert.Equal({"已经存在编码为T01的商品了！"}, box.Texts)
                ' Only the original 毛巾 is stored; the refused row was not added.
                Assert.Equal({"毛巾"}, fx.Client.AllBarCodeGet(Module1.cid).Rows.Cast(Of DataRow)().Select(Function(r) r("name")))
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AProductTypedBeforeAnyTypeIsAddedWithoutOne()
        Dim main As MainForm = fx.LogIn("无类型公司")
        Using box As New MsgBoxWatcher
            Try
                Dim view As GridView = BaseDataTests.OpenGrid(main, "商品管理")
                ' No type exists, so nothing in the tree is focused when the row is typed.
                BaseDataTests.EditRow(view, GridControl.NewItemRowHandle, "code", "F01", "name", "苹果")
                ' The product is stored with type 0, and no message box appeared.
                Assert.Equal("0", CStr(fx.Client.AllBarCodeGet(Module1.cid).Rows(0)("type")))
                Assert.Empty(box.Texts)
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    ''' <summary>A row deleted in the grid is deleted as a product by 保存, and no type goes.</summary>
    <Fact>
    Public Sub SaveSendsEveryPendingChangeAndDeletesTheProductNotAType()
        Dim main As MainForm = fx.LogIn("保存公司")
        Using box As New MsgBoxWatcher
            Try
                Dim cid As String = Module1.cid
                ' The company gets a type and a product with the same id, so a delete sent to the
                ' wrong table shows.
                fx.Client.AllBarCodeInsert(cid, Module1.uid, "D0", "旧", "", "", 0, 0, 0, 0, 0, "", 0)
                fx.Client.AllBarCodeInsert(cid, Module1.uid, "D00", "旧", "", "", 0, 0, 0, 0, 0, "", 0)
                Dim n As Integer = 0
                ' Each pass adds a row to whichever table has the lower highest id, until both are
                ' equal and above 0. For example, products at 8 and types at 3 add types until the
                ' type ids reach 8. Rows are added only while the highest ids keep rising with
                ' each insert.
                Do
                    ' DefaultIfEmpty(0) makes an empty table give 0 instead of Max throwing.
                    Dim tid As Integer = fx.Client.ProducttypeGet(cid).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("id"))).DefaultIfEmpty(0).Max()
                    Dim aid As Integer = fx.Client.AllBarCodeGet(cid).Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("id"))).DefaultIfEmpty(0).Max()
                    If tid = aid AndAlso tid > 0 Then Exit Do
                    n += 1
                    If aid < tid Then fx.Client.AllBarCodeInsert(cid, Module1.uid, "D" & n, "旧" & n, "", "", 0, 0, 0, 0, 0, "", 0) Else fx.Client.producttypeInsert(cid, "类" & n, 0, 10, 0)
                Loop
                ' Baseline counts after the levelling, used for the before-and-after checks below.
                Dim types As Integer = fx.Client.ProducttypeGet(cid).Rows.Count
                Dim products As Integer = fx.Client.AllBarCodeGet(cid).Rows.Count

                Dim view As GridView = BaseDataTests.OpenGrid(main, "商品管理")
                Dim f As ProductsForm = main.ActiveMdiChild
                ' Focusing a type shows its products only; 保存 shows the whole list again.
                f.BarButtonItem1.PerformClick()
                Dim rows As DataTable = view.GridControl.DataSource
                Assert.Equal(products, Codes(view).Length)
                ' The row with the highest id, whose id the loop made equal to the highest type
                ' id.
                Dim last As DataRow = rows.Select("", "id DESC")(0)
                Dim deleted As String = last("code")
                ' Delete only marks the row Deleted, so 保存 still has it to send.
                last.Delete()
                ' The lowest-id row is renamed, which makes the one update.
                rows.Select("", "id")(0)("name") = "改名"
                Dim added As DataRow = rows.NewRow()
                added("code") = "N01"
                added("name") = "新品"
                rows.Rows.Add(added)
                f.BarButtonItem1.PerformClick()

                ' One box for each 保存, with the counts of rows added, updated and deleted.
                Assert.Equal({"新增条数：0。更新条数：0。删除条数：0。", "新增条数：1。更新条数：1。删除条数：1。"}, box.Texts)
                Dim now As DataTable = fx.Client.AllBarCodeGet(cid)
                ' The count is unchanged because one product was added and one deleted.
                Assert.Equal(products, now.Rows.Count)
                Assert.Empty(now.Select("code='" & deleted & "'"))
                Assert.Equal("改名", now.Select("", "id")(0)("name"))
                Assert.Single(now.Select("code='N01' and name='新品'"))
                ' No type went, even though one shares the deleted product's id.
                Assert.Equal(types, fx.Client.ProducttypeGet(cid).Rows.Count)
                Assert.Equal(products, Codes(view).Length)
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub TypesAreAddedNestedRenamedAndDeletedWithTheirChildren()
        Dim main As MainForm = fx.LogIn("类型公司")
        ' The queued answers go to the two delete questions: No first, then Yes.
        Using box As New MsgBoxWatcher(DialogResult.No, DialogResult.Yes)
            Try
                ' A type added and deleted first, so 食品's id is not 1 and a level taken from an id shows.
                fx.Client.producttypeInsert(Module1.cid, "占位", 0, 10, 0)
                ' The placeholder is the only type, so Rows(0) is it.
                fx.Client.ProducttypeDel(fx.Client.ProducttypeGet(Module1.cid).Rows(0)("id"))
                main.clickitem("商品类型管理")
                Dim f As ProducttypeForm = main.ActiveMdiChild
                f.TextEdit1.Text = "食品"
                ' SimpleButton1 adds 食品 at the top level, as its stored pid of 0 shows.
                ' SimpleButton2, below, adds under the picked type.
                f.SimpleButton1.PerformClick()
                Pick(f, "食品")
                f.TextEdit1.Text = "水果"
                f.SimpleButton2.PerformClick()
                Pick(f, "水果")
                ' The label shows the picked type's path, parent first.
                Assert.Equal("食品-水果", f.LabelControl3.Text)
                f.TextEdit1.Text = "鲜果"
                ' Renames the picked 水果 to 鲜果.
                f.SimpleButton3.PerformClick()
                Dim food As Integer = fx.Client.ProducttypeGet(Module1.cid).Select("name='食品'")(0)("id")
                ' The child's pid is 食品's real id with mark 1, and the placeholder is gone.
                Assert.Equal({"食品|0|0", "鲜果|" & food & "|1"}, fx.Client.ProducttypeGet(Module1.cid).Rows.Cast(Of DataRow)().Select(Function(r) r("name") & "|" & r("pid") & "|" & r("mark")))
                ' The renamed child shows under 食品's node in the tree.
                Assert.Equal("鲜果", f.TreeList1.FindNodeByFieldValue("id", food).Nodes(0).Text)

                ' A type with children is deleted only when the question is answered yes (No first, then Yes).
                fx.Client.AllBarCodeInsert(Module1.cid, Module1.uid, "T01", "苹果", "", "", food, 0, 0, 0, 0, "", 0)
                Pick(f, "食品")
                ' Answered No, so both types remain.
                f.SimpleButton4.PerformClick()
                Assert.Equal(2, fx.Client.ProducttypeGet(Module1.cid).Rows.Count)
                ' Answered Yes: 食品 and its child both go, even though product T01 is filed under
                ' 食品.
                f.SimpleButton4.PerformClick()
                Assert.Equal(0, fx.Client.ProducttypeGet(Module1.cid).Rows.Count)
                Assert.Equal(0, CType(f.TreeList1, TreeView).Nodes.Count)
                ' With no type left, 修改名称 and 删除项目 do nothing.
                f.SimpleButton3.PerformClick()
                f.SimpleButton4.PerformClick()
                ' Only the two delete questions were asked; the clicks with no type left showed
                ' nothing.
                Assert.Equal({"该节点下所有类型将被删除！", "该节点下所有类型将被删除！"}, box.Texts)

                ' A type added afterwards gets an id of its own: 食品's product 苹果 does not show under it.
                f.TextEdit1.Text = "饮料"
                f.SimpleButton1.PerformClick()
                Dim view As GridView = BaseDataTests.OpenGrid(main, "商品管理")
                Pick(main.ActiveMdiChild, "饮料")
                ' 饮料 lists nothing. 苹果 would show only if 饮料 had reused 食品's id.
                Assert.Empty(Codes(view))
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    ''' <summary>A top-level type added by a user whose id is not the company's shows.</summary>
    <Fact>
    Public Sub ATopTypeAddedByAClerkShowsForTheCompany()
        ' The first login, closed at once, comes before the clerk is added to the company.
        ' Module1.cid is read only after it.
        fx.LogIn("职员公司").Close()
        fx.Client.UsersInsertinto("职员", Module1.cid, "123", 1)
        Dim main As MainForm = fx.LogIn("职员公司", "职员")
        Try
            ' The logged-in user's id differs from the company id, which is the case under test.
            Assert.NotEqual(Module1.cid, Module1.uid)
            main.clickitem("商品类型管理")
            Dim f As ProducttypeForm = main.ActiveMdiChild
            f.TextEdit1.Text = "饮料"
            f.SimpleButton1.PerformClick()
            ' The type is stored under the company id, not the clerk's.
            Assert.Equal({"饮料"}, fx.Client.ProducttypeGet(Module1.cid).Rows.Cast(Of DataRow)().Select(Function(r) r("name")))
            Assert.NotNull(f.TreeList1.FindNodeByFieldValue("name", "饮料"))
        Finally
            main.Close()
        End Try
    End Sub
End Class
