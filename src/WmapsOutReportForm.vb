''' <summary>
''' Shows the records woutmapsGet returns for one warehouse between two picked dates. The combo box
''' lists warehouse names from wtb, and the search maps the chosen name back to its id through that
''' same table before calling the service.
''' </summary>
Public Class WmapsOutReportForm
    Dim wtb As DataTable

    Private Sub WmapsOutReportForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        bindcangku()
    End Sub

    Sub bindcangku()
        wtb = web.myclient.WarehouseGet(cid)
        ComboBoxEdit1.Properties.Items.Clear()
        For i As Integer = 0 To wtb.Rows.Count - 1
            ComboBoxEdit1.Properties.Items.Add(wtb.Rows(i).Item("name"))
        Next
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        If ComboBoxEdit1.Text = "" Then
            MsgBox("请选择仓库！", MsgBoxStyle.Information, "提示")
            ComboBoxEdit1.Focus()
            Exit Sub
        End If
        Dim wid As Integer = 0
        ' If no warehouse has the typed name, wid stays 0 and is passed on as it is.
        Dim wroww() As DataRow = wtb.Select("name='" & ComboBoxEdit1.Text & "'")
        If wroww.Length > 0 Then
            wid = wroww(0).Item("id")
        End If
        ' The service compares whole days, so both picked days are included.
        Dim startm As Date = DateTimePicker1.Value
        Dim endtm As Date = DateTimePicker2.Value
        GridControl1.DataSource = web.myclient.woutmapsGet(cid, wid, startm, endtm)
    End Sub
End Class
