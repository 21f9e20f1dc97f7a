Imports System.Drawing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports ZXing

<Collection("IxriNo")>
Public Class CreateCodeTests
    Private ReadOnly fx As ServiceFixture

    Public Sub New(ByVal fx As ServiceFixture)
        Me.fx = fx
    End Sub

    <Fact>
    Public Sub ProductCodesPreviewAsBarcodesThatReadBack()
        Dim main As MainForm = fx.LogIn("自制条码公司")
        Try
            Dim cid As String = fx.Client.CompanysGetIDByName("自制条码公司")
            ' Three codes of different shapes: letters with digits, thirteen digits, and lowercase
            ' text with a hyphen. Code128 can carry all of them.
            For Each code As String In {"A1001", "6901234567892", "hello-42"}
                fx.Client.AllBarCodeInsert(cid, "", code, "商品" & code, "", "", 0, 0, 0, 0, 0, "", 0)
            Next
            main.clickitem("自制条码")
            Dim f As CreateCodeForm = main.ActiveMdiChild
            StockListTests.Click(f, "SimpleButton1")
            StockListTests.Choose(f, "ComboBoxEdit1", "Code128")
            StockListTests.Click(f, "SimpleButton2")
            ' All three codes must decode back as CODE_128, one barcode each, in the order they
            ' were inserted.
            Assert.Equal({"A1001", "6901234567892", "hello-42"}, ReadPreview(BarcodeFormat.CODE_128))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CodeThatTheSymbologyCannotCarryIsLeftBlank()
        ' The form is created directly, without logging in, so the grid holds only the rows typed
        ' below.
        Using f As New CreateCodeForm
            f.Show()
            Dim view As GridView = CType(f.Controls.Find("GridControl1", True)(0), GridControl).MainView
            ' This code contains a letter, which EAN-13 cannot carry.
            BaseDataTests.EditRow(view, GridControl.NewItemRowHandle, "code", "12345678901x")
            ' The check digit is 2: odd positions 6+0+2+4+6+8 = 26, even positions (9+1+3+5+7+9) ×
            ' 3 = 102, the total is 128, and 130 − 128 = 2.
            BaseDataTests.EditRow(view, GridControl.NewItemRowHandle, "code", "690123456789")
            StockListTests.Choose(f, "ComboBoxEdit1", "EAN13")
            StockListTests.Click(f, "SimpleButton2")
            ' The check digit is added to the twelve digits; the other code draws nothing.
            Assert.Equal({"6901234567892"}, ReadPreview(BarcodeFormat.EAN_13))
        End Using
    End Sub

    <Fact>
    Public Sub NoCodeOrNoSizeIsRefused()
        ' Both the watcher and the form are disposed at the end of the block.
        Using box As New MsgBoxWatcher, f As New CreateCodeForm
            f.Show()
            ' The first click, with an empty grid, gives "请输入条码！".
            StockListTests.Click(f, "SimpleButton2")
            Dim view As GridView = CType(f.Controls.Find("GridControl1", True)(0), GridControl).MainView
            BaseDataTests.EditRow(view, GridControl.NewItemRowHandle, "code", "A1")
            ' A height of 0 is refused as not a positive integer. The message order shows that
            ' TextEdit1 is the height and TextEdit2 the width.
            ServiceFixture.SetText(f, "TextEdit1", "0")
            StockListTests.Click(f, "SimpleButton2")
            ServiceFixture.SetText(f, "TextEdit1", "15")
            ' "6厘米" is not a bare number, so the third click fails on the width.
            ServiceFixture.SetText(f, "TextEdit2", "6厘米")
            StockListTests.Click(f, "SimpleButton2")
            Assert.Equal({"请输入条码！", "标签高度请输入正整数（毫米）！", "标签宽度请输入正整数（毫米）！"}, box.Texts)
            ' None of the three refused clicks left a preview window open.
            Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(p) p.Text = "打印预览")
        End Using
    End Sub

    ''' <summary>
    ''' Reads the preview window's pages a strip at a time with ZXing's reader and closes the window;
    ''' returns the codes found, top to bottom.
    ''' </summary>
    Private Shared Function ReadPreview(ByVal format As BarcodeFormat) As List(Of String)
        ' Single requires exactly one open preview window and throws otherwise.
        Dim preview As Form = Application.OpenForms.Cast(Of Form)().Single(Function(p) p.Text = "打印预览")
        Dim reader As New BarcodeReader
        ' Limiting the reader to the one expected format keeps other symbologies out of the
        ' results.
        reader.Options.PossibleFormats = {format}
        Dim found As New List(Of String)
        Try
            ' Each child of the preview's first control is read as one page.
            For Each page As Control In preview.Controls(0).Controls
                Using bmp As New Bitmap(page.Width, page.Height)
                    page.DrawToBitmap(bmp, New Rectangle(Point.Empty, page.Size))
                    ' Steps down in 4-pixel strips. The last y is Height − 4, so each Clone stays
                    ' inside the bitmap. With Height 10, strips start at 0 and 4, and rows 8 and 9
                    ' are not read.
                    For y As Integer = 0 To bmp.Height - 4 Step 4
                        Using strip As Bitmap = bmp.Clone(New Rectangle(0, y, bmp.Width, 4), bmp.PixelFormat)
                            Dim result As Result = reader.Decode(strip)
                            ' One barcode spans many strips, so Contains keeps only its first
                            ' read. That leaves each code once, in top-to-bottom order.
                            If result IsNot Nothing AndAlso Not found.Contains(result.Text) Then found.Add(result.Text)
                        End Using
                    Next
                End Using
            Next
        Finally
            ' The preview is closed even if decoding throws, so the next Single finds no leftover
            ' window.
            preview.Close()
        End Try
        Return found
    End Function
End Class
