Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid

<Collection("IxriNo")>
Public Class StockListTests
    Private ReadOnly fx As ServiceFixture

    Public Sub New(ByVal fx As ServiceFixture)
        Me.fx = fx
    End Sub

    <Fact>
    Public Sub BookedStockShowsInItsWarehouseAndPeriodOnly()
        Dim main As MainForm = fx.LogIn("出入库查看公司")
        Using box As New MsgBoxWatcher
            Try
                fx.Client.WarehouseInsert(Module1.cid, "一号仓", "", "", "", "")
                fx.Client.WarehouseInsert(Module1.cid, "二号仓", "", "", "", "")
                fx.Client.AllBarCodeInsert(Module1.cid, Module1.uid, "6901", "矿泉水", "", "", 0, 0, 0, 0, 0, "", 0)

                ' Books 5 of 6901 into 一号仓 on the stock-in screen, then takes 2 out again on the
                ' stock-out screen, both today.
                main.clickitem("入库操作")
                Choose(Module1.wmapsf, "ComboBoxEdit2", "一号仓")
                Choose(Module1.wmapsf, "ComboBoxEdit1", "全部产品")
                AddLine(Module1.wmapsf, "6901", 5)
                Click(Module1.wmapsf, "SimpleButton1")
                main.clickitem("出库操作")
                Choose(Module1.woutmapsf, "ComboBoxEdit2", "一号仓")
                AddLine(Module1.woutmapsf, "6901", 2)
                Click(Module1.woutmapsf, "SimpleButton1")

                ' With no warehouse chosen, the query shows 请选择仓库！ and the grid is left without a
                ' data source.
                Assert.Null(List(main, "入库查看", "", Today))
                Assert.Equal({"请选择仓库！"}, box.Texts)
                ' Each list shows only its own movement: one row under 一号仓 for today (5 in, 2
                ' out), none under 二号仓, and none for yesterday.
                For Each c In {("入库查看", 5), ("出库查看", 2)}
                    Dim rows As DataTable = List(main, c.Item1, "一号仓", Today)
                    Assert.Equal(1, rows.Rows.Count)
                    Dim r As DataRow = rows.Rows(0)
                    Assert.Equal({"6901", "矿泉水", CStr(c.Item2), "admin"}, {r("code"), r("name"), r("num"), r("uname")}.Select(Function(v) CStr(v)))
                    Assert.Equal(Today, CDate(r("tm")).Date)
                    Assert.Equal(0, List(main, c.Item1, "二号仓", Today).Rows.Count)
                    Assert.Equal(0, List(main, c.Item1, "一号仓", Today.AddDays(-1)).Rows.Count)
                Next
            Finally
                main.Close()
            End Try
        End Using
    End Sub

    ''' <summary>Opens the list through the main menu, picks warehouse and days, clicks 查询 and returns the grid's rows.</summary>
    Private Shared Function List(ByVal main As MainForm, ByVal caption As String, ByVal warehouse As String, ByVal day As Date) As DataTable
        main.clickitem(caption)
        ' The menu item opens an MDI child whose Text equals the caption, and First throws if no
        ' such child opened.
        Dim f As Form = main.MdiChildren.First(Function(c) c.Text = caption)
        If warehouse <> "" Then Choose(f, "ComboBoxEdit1", warehouse)
        ' Both pickers get the same day, so the query spans that single day.
        CType(f.Controls.Find("DateTimePicker1", True)(0), DateTimePicker).Value = day
        CType(f.Controls.Find("DateTimePicker2", True)(0), DateTimePicker).Value = day
        Click(f, "SimpleButton1")
        Return CType(f.Controls.Find("GridControl1", True)(0), GridControl).DataSource
    End Function

    Friend Shared Sub Choose(ByVal f As Form, ByVal combo As String, ByVal item As String)
        ' Setting Text picks the entry with that caption.
        CType(f.Controls.Find(combo, True)(0), ComboBox).Text = item
    End Sub

    Friend Shared Sub Click(ByVal f As Form, ByVal button As String)
        ' PerformClick runs the button's Click handlers before returning, so their effects can be
        ' checked right after.
        CType(f.Controls.Find(button, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>Types a line into the grid's new-item row: its code (or product) cell, then its number.</summary>
    Friend Shared Sub AddLine(ByVal f As Form, ByVal code As String, ByVal num As Integer, Optional ByVal field As String = "code")
        Dim view As GridView = CType(f.Controls.Find("GridControl1", True)(0), GridControl).MainView
        ' AddNewRow focuses the new row, so the two cell writes fill it, and UpdateCurrentRow
        ' posts it into the data source.
        view.AddNewRow()
        view.SetFocusedRowCellValue(field, code)
        view.SetFocusedRowCellValue("num", num)
        view.UpdateCurrentRow()
    End Sub

    Friend Shared Function Rows(ByVal f As Form) As DataTable
        ' This is the screen's own table, so callers that clear its rows empty the screen's grid.
        Return CType(f.Controls.Find("GridControl1", True)(0), GridControl).DataSource
    End Function
End Class
