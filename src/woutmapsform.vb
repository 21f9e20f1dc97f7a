' Builds a list of goods to take out of one warehouse and books it. Picking a warehouse in
' ComboBoxEdit2 loads that warehouse's stock into pptb and its stocked products into ptb.
' ComboBoxEdit1 then narrows the grid's code dropdown by supplier. Lines enter lasttb when a code
' is typed in the grid or when codes are imported from a text file through CacheTable, and each
' line gets a product name, an id, quantity 1 and the stock seen at that moment. save posts each
' new line through woutmapsInsert after checking it against freshly read stock and removes the
' booked lines, and closing the form offers to save any lines still left.
Imports DevExpress.XtraEditors

Public Class woutmapsform
    ''' <summary>
    ''' Warehouses with name and id; the name shown in ComboBoxEdit2 is matched against this table
    ''' to get the id, and the first match wins.
    ''' </summary>
    Dim wtb As DataTable
    ''' <summary>
    ''' Suppliers with companyname and id, used to turn the ComboBoxEdit1 text into a companyid.
    ''' </summary>
    Dim stb As DataTable
    ''' <summary>
    ''' Products stocked in the selected warehouse. It stays Nothing until a warehouse is picked,
    ''' and the grid and supplier handlers treat Nothing as "no warehouse yet".
    ''' </summary>
    Dim ptb As DataTable
    ''' <summary>
    ''' The grid's lines. Rows stay Added until every line is booked, so GetChanges(Added) means
    ''' "lines not yet saved".
    ''' </summary>
    Dim lasttb As DataTable
    ''' <summary>
    ''' Stock rows (pid, num) of the selected warehouse, used only for the oldnum shown on new
    ''' lines.
    ''' </summary>
    Dim pptb As DataTable

    Private Sub woutmapsform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' GetChanges returns Nothing when there is no added row; answering No lets the form close
        ' and drops the lines.
        Dim newdt As DataTable = lasttb.GetChanges(DataRowState.Added)
        If Not (newdt Is Nothing) Then
            If (MsgBox("数据未保存，是否要保存？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes) Then
                Call save()
                ' Rows that save could not book keep the form open.
                e.Cancel = lasttb.GetChanges(DataRowState.Added) IsNot Nothing
            End If
        End If
    End Sub

    Private Sub woutmapsform_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lasttb = New DataTable
        lasttb.Columns.Add("id", GetType(Int32))
        lasttb.Columns.Add("code")
        lasttb.Columns.Add("pname")
        lasttb.Columns.Add("pid", GetType(Int32))
        lasttb.Columns.Add("wid", GetType(Int32))
        lasttb.Columns.Add("wname")
        lasttb.Columns.Add("num", GetType(Double))
        lasttb.Columns.Add("oldnum", GetType(Double))

        ' save finds each line again in lasttb by this id, because GetChanges hands back copies of
        ' the rows.
        lasttb.Columns("id").AutoIncrement = True
        lasttb.Columns("id").AutoIncrementSeed = 1
        lasttb.Columns("id").AutoIncrementStep = 1
        Call bindcombox()
        Me.GridControl1.DataSource = lasttb
    End Sub

    Public Sub bindcombox()
        ' The combo items are the names themselves, so later lookups select by the displayed text.
        wtb = web.myclient.WarehouseGet(cid)
        stb = web.myclient.SupplierTableGet(cid)
        ComboBoxEdit2.Properties.Items.Clear()
        For i As Integer = 0 To wtb.Rows.Count - 1
            ComboBoxEdit2.Properties.Items.Add(wtb.Rows(i)("name"))
        Next
        ComboBoxEdit1.Properties.Items.Clear()
        For i As Integer = 0 To stb.Rows.Count - 1
            ComboBoxEdit1.Properties.Items.Add(stb.Rows(i)("companyname"))
        Next
        ' This entry is added after the suppliers and is recognised by its text in
        ' ComboBoxEdit1_SelectedIndexChanged.
        ComboBoxEdit1.Properties.Items.Add("全部产品")
    End Sub

    Private Sub GridView1_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView1.CellValueChanged
        ' Without a warehouse there is no product list, so edits are left as typed.
        If (ptb Is Nothing) Then
        Else
            If (e.Column.FieldName = "code") Then
                If (ptb.Rows.Count <= 0) Then
                    MsgBox("请先在商品管理中输入商品，然后才可以在这里选择！", MsgBoxStyle.Information, "提示")
                    Exit Sub
                End If
                Dim barcode As String = e.Value
                If barcode <> "" Then
                    ' Quotes are doubled so that a code containing an apostrophe still gives a
                    ' valid filter; only the first matching product is used.
                    Dim sparr() As DataRow = ptb.Select("code='" & barcode.Replace("'", "''") & "'")
                    Dim pid As Integer = 0
                    If (sparr.Length > 0) Then
                        GridView1.SetFocusedRowCellValue("pname", sparr(0)("name"))
                        pid = sparr(0)("id")
                        GridView1.SetFocusedRowCellValue("pid", sparr(0)("id"))
                        GridView1.SetFocusedRowCellValue("num", 1)
                    End If
                    '处理库存的情况
                    Dim pparr() As DataRow = pptb.Select("pid='" & pid & "'")
                    If (pparr.Length > 0) Then
                        GridView1.SetFocusedRowCellValue("oldnum", pparr(0)("num"))
                    End If
                End If
            End If
        End If
    End Sub
    Public Sub save()
        Dim newdt As DataTable = lasttb.GetChanges(DataRowState.Added)
        If Not (newdt Is Nothing) Then
            Dim towhstr As String = ComboBoxEdit2.Text
            ' Nothing is booked without a warehouse. If the text matches no warehouse name, whid
            ' stays 0.
            If (towhstr = "") Then
                MsgBox("请选择出库仓库！", MsgBoxStyle.Information, "提示")
                ComboBoxEdit2.Focus()
                Exit Sub
            End If
            Dim whid As Integer = 0
            Dim wha() As DataRow = wtb.Select("name='" & towhstr & "'")
            If wha.Length > 0 Then
                whid = wha(0)("id")
            End If
            Dim id As Integer
            ' The chosen warehouse's stock is read now, not taken from oldnum, which was captured
            ' when the row was filled and may belong to another warehouse or be out of date.
            Dim stock As DataTable = web.myclient.wstockGet(cid, whid)
            ' Example: the warehouse holds 10 of product 7 and two lines ask for 6 each. The first
            ' line sees 10, 10-6=4 is not below 0, so it is booked and the stock becomes 4. The
            ' second line sees 4-6<0 and is refused. A product with no stock row counts as 0, so
            ' any positive quantity is refused.
            For i As Integer = 0 To newdt.Rows.Count - 1
                id = newdt.Rows(i)("id")
                ' A typed code that no product has leaves pid empty, and its line is not booked.
                If IsDBNull(newdt.Rows(i)("pid")) Then
                    MsgBox("请先在商品管理中输入商品，然后才可以在这里选择！", MsgBoxStyle.Information, "提示")
                    Continue For
                End If
                Dim pid As Integer = newdt.Rows(i)("pid")
                Dim num As Double = newdt.Rows(i)("num")
                Dim oldnum As Double = 0
                Dim sarr() As DataRow = stock.Select("pid='" & pid & "'")
                If sarr.Length > 0 Then oldnum = sarr(0)("num")
                If oldnum - num < 0 Then
                    MsgBox("出库数量不能超过库存!", MsgBoxStyle.Information, "提示")
                Else
                    ' The quantity is sent as CInt(num), so 3.0 goes as 3.
                    If Not web.myclient.woutmapsInsert(cid, pid, whid, CInt(num), uid) Then
                        MsgBox(pid & "保存错误!", MsgBoxStyle.Information, "提示")
                    Else
                        ' Later rows for the same product are checked against what is left.
                        If sarr.Length > 0 Then sarr(0)("num") = oldnum - num
                        ' Deleting an Added row takes it out of the table at once, which is why
                        ' Rows.Count below counts only the lines left unbooked.
                        Dim arr() As DataRow = lasttb.Select("id='" & id & "'")
                        If arr.Length > 0 Then
                            arr(0).Delete()
                        End If
                    End If
                End If
            Next
        End If
        ' Booked rows are gone already; rows refused for low stock or a failed insert stay new, so
        ' the next save and the close prompt still see them.
        If lasttb.Rows.Count = 0 Then lasttb.AcceptChanges()
    End Sub


    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        ' The lines are booked before the stock snapshot below is read again.
        Call save()
        Dim whstr As String = ComboBoxEdit2.Text
        Dim wid As Integer = 0
        Dim wa() As DataRow = wtb.Select("name='" & whstr & "'")
        If wa.Length > 0 Then
            wid = wa(0)("id")
        End If
        ' Reloads the stock snapshot after posting so rows added afterwards show the reduced
        ' stock; rows already in the grid keep their old value, and save reads the stock again.
        pptb = web.myclient.wstockGet(cid, wid)
    End Sub

    Private Sub ComboBoxEdit2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxEdit2.SelectedIndexChanged
        Dim whstr As String = ComboBoxEdit2.Text
        Dim wid As Integer = 0
        Dim wa() As DataRow = wtb.Select("name='" & whstr & "'")
        If wa.Length > 0 Then
            wid = wa(0)("id")
        End If

        pptb = web.myclient.wstockGet(cid, wid)


        ' Builds an OR filter of the stocked product ids, for example " id='3' or id='8'", so ptb
        ' and the grid dropdown hold only products that have a stock row here.
        Dim wheres As String = ""
        For i As Integer = 0 To pptb.Rows.Count - 1
            Dim pid As Integer = pptb.Rows(i)("pid")
            If wheres = "" Then
                wheres = " id='" & pid & "'"
            Else
                wheres = wheres & " or id='" & pid & "'"
            End If
        Next

        ptb = web.myclient.AllbarCodeGetBycodeMul(cid, wheres)

        RepositoryItemComboBox1.Items.Clear()

        For i As Integer = 0 To ptb.Rows.Count - 1
            Dim code As String = ptb.Rows(i)("code")
            RepositoryItemComboBox1.Items.Add(code)
        Next

    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged
        If (ptb Is Nothing) Then
            MsgBox("请先选择仓库！", MsgBoxStyle.Information, "提示")
        Else
            ' The added "全部产品" entry is not in stb; it lists every stocked product.
            Dim companyid = 0
            Dim companyname As String = ComboBoxEdit1.Text
            Dim ca() As DataRow = stb.Select("companyname='" & companyname.Replace("'", "''") & "'")
            If ca.Length > 0 Then
                companyid = ca(0)("id")
            End If

            ' An empty filter selects every row. A supplier name that stb lacks leaves companyid
            ' at 0.
            Dim pparr() As DataRow = ptb.Select(If(companyname = "全部产品", "", "companyid='" & companyid & "'"))
            RepositoryItemComboBox1.Items.Clear()

            For i As Integer = 0 To pparr.Length - 1
                Dim code As String = pparr(i)("code")
                RepositoryItemComboBox1.Items.Add(code)
            Next
        End If
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        If ComboBoxEdit2.Text = "" Then
            MsgBox("请先选择收货仓库！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "文本 文件 (*.TXT)|*.TXT|All files (*.*)|*.*"
        OpenFileDialog1.RestoreDirectory = True
        OpenFileDialog1.Title = "导入文件"
        If (OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK) Then
            ' CacheTable is the shared module table and is emptied before each import.
            CacheTable.Rows.Clear()

            Dim fileinfo As String = Module1.readlog(OpenFileDialog1.FileName)
            Dim filearr() As String = Split(fileinfo, vbCrLf)
            For i As Integer = 0 To filearr.Length - 1
                ' A String compared with Nothing counts as empty, so blank lines, such as the one
                ' after a final line break, are skipped.
                If filearr(i) <> Nothing Then
                    Dim drnew As DataRow = Module1.CacheTable.NewRow
                    drnew("code") = filearr(i)
                    Module1.CacheTable.Rows.Add(drnew)
                End If
            Next

            Call docachetable()

        End If
    End Sub

    Public Sub docachetable()
        ' Every current grid line is replaced, unsaved ones included.
        lasttb.Rows.Clear()
        If CacheTable.Rows.Count > 0 Then
            Dim wheres As String = ""
            For i As Integer = 0 To CacheTable.Rows.Count - 1
                Dim code As String = CacheTable.Rows(i)("code")
                code = Replace(code, "'", "''")
                If wheres = "" Then
                    wheres = "code='" & code & "'"
                Else
                    wheres = wheres & " or code='" & code & "'"
                End If
            Next

            If wheres = "" Then
                Exit Sub
            End If

            ' All codes are fetched in one call and then matched locally. A code repeated in the
            ' file gives a separate line each time, each with quantity 1, and codes matching no
            ' product add no line.
            Dim tmptb = Module1.web.myclient.AllbarCodeGetBycodeMul(cid, wheres)

            For i = 0 To Module1.CacheTable.Rows.Count - 1
                Dim code As String = Module1.CacheTable.Rows(i)("code")
                Dim tparr() As DataRow = tmptb.Select("code='" & Replace(code, "'", "''") & "'")
                If tparr.Length > 0 Then
                    Dim pname As String = tparr(0)("name")
                    Dim pid As Integer = tparr(0)("id")
                    Dim drnew As DataRow = lasttb.NewRow
                    drnew("code") = code
                    drnew("pname") = pname
                    drnew("pid") = pid
                    drnew("num") = 1
                    ' The stock shown comes from pptb as it was when the warehouse was picked; it
                    ' is 0 when the warehouse has no row for the product.
                    Dim pparr() As DataRow = pptb.Select("pid='" & pid & "'")
                    If (pparr.Length > 0) Then
                        drnew("oldnum") = pparr(0)("num")
                    Else
                        drnew("oldnum") = 0
                    End If
                    lasttb.Rows.Add(drnew)
                End If
            Next
        End If
    End Sub

    Private Sub GridView1_CustomDrawCell(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridView1.CustomDrawCell
        ' Product-name cells holding the unknown-product marker text are drawn with a
        ' yellow-to-white background.
        If (e.Column.FieldName = "pname") Then
            If Not (IsDBNull(e.CellValue)) Then
                If (e.CellValue = "[未知产品]") Then
                    e.Appearance.BackColor = System.Drawing.Color.Yellow
                    e.Appearance.BackColor2 = System.Drawing.Color.White
                End If
            End If
        End If
    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        If ComboBoxEdit2.Text = "" Then
            MsgBox("请先选择收货仓库！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' Needs a warehouse, like the file import. The shared CacheTableType is set to 1 before
        ' the scan dialog opens modally.
        CacheTableType = 1
        Dim x As New ScanForm
        x.ShowDialog()
    End Sub
End Class
