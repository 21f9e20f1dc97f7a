''' <summary>
''' Builds a one-column list of barcodes, fills it from the service with the logged-in company's
''' codes or lets the user type them into the grid, and hands the list to Rpt_Createcode for
''' preview. The Load handler must run first, because it creates codetb and binds it to the grid;
''' the loader and preview then work on that same table, and the report receives the table itself
''' along with the label size and the code type picked in the combo box.
''' </summary>
Public Class CreateCodeForm

    '要打印的条码
    Private codetb As DataTable

    Private Sub CreateCodeForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        codetb = New DataTable
        codetb.Columns.Add("code")
        Me.GridControl1.DataSource = codetb
    End Sub

    '读取本公司的全部商品条码
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' cid is the company id stored at login. Only the code column is copied, and Clear runs
        ' after the call, so an exception from the service leaves the old list in place.
        Dim ptb As DataTable = web.myclient.AllBarCodeGet(cid)
        codetb.Rows.Clear()
        For i As Integer = 0 To ptb.Rows.Count - 1
            codetb.Rows.Add(ptb.Rows(i).Item("code"))
        Next
    End Sub

    '预览
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        preview()
    End Sub

    ''' <summary>
    ''' Height and width are whole millimetres, as Rpt_Createcode takes them; rows without a code
    ''' leave their place on the label empty.
    ''' </summary>
    Public Sub preview()
        ' Blank rows added in the grid still count as rows, so the check asks for at least one
        ' code that is neither null nor empty.
        If codetb.Select("code is not null and code<>''").Length = 0 Then
            MsgBox("请输入条码！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim height As Integer
        If Not Integer.TryParse(TextEdit1.Text, height) OrElse height <= 0 Then
            MsgBox("标签高度请输入正整数（毫米）！", MsgBoxStyle.Information, "提示")
            TextEdit1.Focus()
            Exit Sub
        End If
        Dim width As Integer
        If Not Integer.TryParse(TextEdit2.Text, width) OrElse width <= 0 Then
            MsgBox("标签宽度请输入正整数（毫米）！", MsgBoxStyle.Information, "提示")
            TextEdit2.Focus()
            Exit Sub
        End If

        Dim r As New Rpt_Createcode(height, width)
        r.tb = codetb
        r.codetype = ComboBoxEdit1.Text
        r.ShowPreview()
    End Sub

End Class
