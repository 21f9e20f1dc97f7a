' Builds a list of product lines in an in-memory table bound to the grid, then books each line
' into the chosen warehouse through web-service calls. Lines come from two places: codes picked in
' the grid, looked up in the product list for the selected supplier, or a text file of codes that
' passes through CacheTable and docachetable. save first registers codes with pid 0 as new
' products. It then resolves the warehouse id from its name, inserts each added row and deletes it
' from the grid once the server accepts it. Closing the form with unsaved added rows offers to
' save, and any rows left unbooked keep the form open.
Imports DevExpress.XtraGrid.Views.Base

Public Class WmapsForm


    ''' <summary>
    ''' wtb holds warehouses (name, id) and stb suppliers (companyname, id), both loaded once for
    ''' cid. ptb is the product list that grid code lookups search, and lasttb holds the grid lines.
    ''' </summary>
    Private wtb As DataTable
    Private stb As DataTable
    Private ptb As DataTable
    Private lasttb As DataTable

    Private Sub WmapsForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' GetChanges returns Nothing when no row is in the Added state. save leaves unbooked rows
        ' Added, so this check sees exactly the lines still pending.
        Dim dt As DataTable = Me.lasttb.GetChanges(DataRowState.Added)
        If dt IsNot Nothing Then
            If MsgBox("数据未保存，是否要保存？", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                save()
                ' Rows that save could not book keep the form open.
                e.Cancel = Me.lasttb.GetChanges(DataRowState.Added) IsNot Nothing
            End If
        End If

    End Sub

    Private Sub WmapsForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lasttb = New DataTable
        lasttb.Columns.Add("id", GetType(Integer))
        lasttb.Columns.Add("code")
        lasttb.Columns.Add("pname")
        lasttb.Columns.Add("pid", GetType(Integer))
        lasttb.Columns.Add("wid", GetType(Integer))
        lasttb.Columns.Add("wname")
        lasttb.Columns.Add("num", GetType(Double))
        ' This local id is the only key save has to map a row of the GetChanges copy back to the
        ' live row in lasttb.
        Me.lasttb.Columns("id").AutoIncrement = True
        Me.lasttb.Columns("id").AutoIncrementSeed = 1
        Me.lasttb.Columns("id").AutoIncrementStep = 1
        bindcombox()
        Me.GridControl1.DataSource = lasttb
    End Sub

    ''' <summary>
    ''' The "全部产品" entry is appended after every supplier, so it is always the last choice and loads
    ''' products of all suppliers.
    ''' </summary>
    Sub bindcombox()
        wtb = web.myclient.WarehouseGet(cid)
        stb = web.myclient.SupplierTableGet(cid)
        '付值下拉框
        ComboBoxEdit2.Properties.Items.Clear()
        For i As Integer = 0 To wtb.Rows.Count - 1
            ComboBoxEdit2.Properties.Items.Add(wtb.Rows(i).Item("name"))
        Next
        ComboBoxEdit1.Properties.Items.Clear()
        For i As Integer = 0 To stb.Rows.Count - 1
            ComboBoxEdit1.Properties.Items.Add(stb.Rows(i).Item("companyname"))
        Next
        ComboBoxEdit1.Properties.Items.Add("全部产品")
    End Sub

    Private Sub ComboBoxEdit1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBoxEdit1.SelectedIndexChanged
        Me.RepositoryItemComboBox1.Items.Clear()
        Me.RepositoryItemComboBox2.Items.Clear()
        Select Case ComboBoxEdit1.Text
            Case "全部产品"
                ptb = web.myclient.AllBarCodeGet(cid)
                For i As Integer = 0 To ptb.Rows.Count - 1
                    Dim scode As String = ptb.Rows(i).Item("code")
                    Me.RepositoryItemComboBox1.Items.Add(scode)
                Next
            Case Else
                ' Quotes are doubled so a name containing an apostrophe still forms a valid Select
                ' filter. With no match the code list stays empty and ptb keeps whatever it held
                ' before.
                Dim sroww() As DataRow = stb.Select("companyname='" & ComboBoxEdit1.Text.Replace("'", "''") & "'")
                If (sroww.Length > 0) Then
                    Dim sid As Integer = sroww(0).Item("id")
                    ptb = web.myclient.AllBarCodeGet3(cid, sid)
                    For i As Integer = 0 To ptb.Rows.Count - 1
                        Dim pcode As String = ptb.Rows(i).Item("code")
                        Me.RepositoryItemComboBox1.Items.Add(pcode)
                    Next
                Else
                End If
        End Select
    End Sub

    Private Sub GridView1_CellValueChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles GridView1.CellValueChanged
        ' ptb stays Nothing until a supplier entry is chosen, so code edits made before that fill
        ' in nothing.
        If ptb Is Nothing Then
            Exit Sub
        End If
        If e.Column.FieldName = "code" Then
            If ptb.Rows.Count <= 0 Then
                MsgBox("请先在商品管理中输入商品，然后才可以在这里选择！", MsgBoxStyle.Information, "提示")
                Exit Sub
            End If
            Dim scode As String = e.Value
            ' A matching code fills pname and pid and resets num to 1. An unmatched code leaves
            ' pid DBNull, and save skips that row.
            If scode <> "" Then
                Dim proww() As DataRow = ptb.Select("code='" & scode.Replace("'", "''") & "'")
                If (proww.Length > 0) Then
                    Me.GridView1.SetFocusedRowCellValue("pname", proww(0).Item("name"))
                    Me.GridView1.SetFocusedRowCellValue("pid", proww(0).Item("id"))
                    Me.GridView1.SetFocusedRowCellValue("num", 1)
                End If
            End If
        End If
    End Sub

    Sub save()
        Dim dt As DataTable
        Dim wid As Integer = 0
        Dim wroww() As DataRow
        Dim sw As String = ComboBoxEdit2.Text
        If sw = "" Then
            MsgBox("请选择收货仓库！", MsgBoxStyle.Information, "提示")
            ComboBoxEdit2.Focus()
            Exit Sub
        End If
        ' Rows with pid 0 are the unknown codes marked by docachetable. Each one is created as a
        ' product under its row's pname, which is the placeholder unless the user edited it, and
        ' the new id is then read back by code.
        Dim ergrr() As DataRow = lasttb.Select("pid=0")
        For i As Integer = 0 To ergrr.Length - 1
            Dim code As String = ergrr(i).Item("code")
            Dim pname As String = ergrr(i).Item("pname")
            web.myclient.AllBarCodeInsert(cid, uid, code, pname, "", "", 0, 0, 0, 0, 0, "", 0)
            Dim id As String = web.myclient.AllBarCodeGetByCode(cid, code)
            ergrr(i).Item("pid") = id
        Next

        ' If no warehouse has that name, wid stays 0 and the lines are still sent with it.
        wroww = wtb.Select("name='" & sw & "'")
        If wroww.Length > 0 Then
            wid = wroww(0).Item("id")
        End If


        ' dt is a separate copy, so deletes must be made on lasttb, found through the
        ' auto-increment id.
        dt = lasttb.GetChanges(DataRowState.Added)
        If dt IsNot Nothing Then
            For i As Integer = 0 To dt.Rows.Count - 1
                ' A typed code that no product has leaves pid empty, and its line is not booked.
                If IsDBNull(dt.Rows(i).Item("pid")) Then
                    MsgBox("请先在商品管理中输入商品，然后才可以在这里选择！", MsgBoxStyle.Information, "提示")
                    Continue For
                End If
                Dim pid As Integer = dt.Rows(i).Item("pid")
                ' num is stored as Double and converted to Integer with banker's rounding, so 2.5
                ' becomes 2 and 3.5 becomes 4.
                Dim num As Integer = dt.Rows(i).Item("num")
                If web.myclient.wmapsInsert(cid, pid, wid, num, uid) = False Then
                    MsgBox(pid & "保存错误!", MsgBoxStyle.Information, "提示")
                Else
                    Dim ida As Integer = dt.Rows(i).Item("id")
                    Dim aroww() As DataRow = lasttb.Select("id='" & ida & "'")
                    ' Deleting a row that is still Added removes it from lasttb outright, so
                    ' booked lines leave the grid at once.
                    aroww(0).Delete()
                End If
            Next
        End If
        ' Booked rows are gone already; rows left were not booked and stay new, so the next save
        ' and the close prompt still see them.
        If lasttb.Rows.Count = 0 Then lasttb.AcceptChanges()
    End Sub

    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton1.Click
        save()

    End Sub

    Private Sub SimpleButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton3.Click
        CacheTableType = 0
        Dim sf As New ScanForm
        sf.ShowDialog()
    End Sub

    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SimpleButton2.Click
        ' A warehouse must be chosen first, because the imported lines are only useful to save
        ' once one is set.
        If ComboBoxEdit2.Text = "" Then
            MsgBox("请先选择收货仓库！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Me.OpenFileDialog1.FileName = ""
        Me.OpenFileDialog1.Filter = "文本 文件 (*.TXT)|*.TXT|All files (*.*)|*.*"
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.Title = "导入文件"
        If Me.OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Importing replaces the current list, because docachetable also clears the grid.
            CacheTable.Rows.Clear()
            Dim str As String
            str = readlog(OpenFileDialog1.FileName)
            ' The file is split on CR LF. Blank lines become empty strings, which compare equal to
            ' Nothing in VB and are therefore skipped.
            Dim arr() As String = Split(str, vbNewLine)
            Dim c As Integer
            Dim drow As DataRow
            For c = 0 To arr.Length - 1
                If arr(c) <> Nothing Then
                    drow = CacheTable.NewRow
                    drow.Item("code") = arr(c)
                    CacheTable.Rows.Add(drow)
                End If
            Next
            docachetable()
        End If
    End Sub

    ''' <summary>
    ''' All codes are joined into one OR filter so the server is queried only once. For example,
    ''' codes A and B give "code='A' or code='B'". Each code is then matched locally, and a code
    ''' repeated in the file yields one line per occurrence, each with num 1.
    ''' </summary>
    Sub docachetable()
        Me.lasttb.Rows.Clear()
        If CacheTable.Rows.Count > 0 Then
            Dim tojtb As String = ""
            For k As Integer = 0 To CacheTable.Rows.Count - 1
                Dim code As String = CacheTable.Rows(k).Item("code")
                If tojtb = "" Then
                    tojtb = "code='" & code.Replace("'", "''") & "'"
                Else
                    tojtb = tojtb & " or code='" & code.Replace("'", "''") & "'"
                End If
            Next
            If tojtb = "" Then
                Exit Sub
            End If
            Dim tmptb As DataTable = web.myclient.AllbarCodeGetBycodeMul(cid, tojtb)
            For k As Integer = 0 To CacheTable.Rows.Count - 1
                Dim code As String = CacheTable.Rows(k).Item("code")
                Dim rr() As DataRow = tmptb.Select("code='" & code.Replace("'", "''") & "'")
                If rr.Length > 0 Then
                    Dim pname As String = rr(0).Item("name")
                    Dim pid As Integer = rr(0).Item("id")
                    Dim ll As DataRow = Me.lasttb.NewRow
                    ll.Item("code") = code
                    ll.Item("pname") = pname
                    ll.Item("pid") = pid
                    ll.Item("num") = 1
                    Me.lasttb.Rows.Add(ll)
                Else
                    ' Unknown codes get pid 0 and a placeholder name. save turns them into new
                    ' products, and CustomDrawCell highlights them.
                    Dim pname As String = "[未知产品]"
                    Dim pid As Integer = 0
                    Dim ll As DataRow = Me.lasttb.NewRow
                    ll.Item("code") = code
                    ll.Item("pname") = pname
                    ll.Item("pid") = pid
                    ll.Item("num") = 1
                    Me.lasttb.Rows.Add(ll)
                End If
            Next
        End If

    End Sub

    Private Sub GridView1_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles GridView1.CustomDrawCell
        If e.Column.FieldName = "pname" Then
            If Not IsDBNull(e.CellValue) Then
                ' Only the exact placeholder text is shaded, with a yellow-to-white gradient, so a
                ' real product name is never highlighted.
                If e.CellValue = "[未知产品]" Then
                    e.Appearance.BackColor = Color.Yellow
                    e.Appearance.BackColor2 = Color.White
                End If
            End If
        End If
    End Sub
End Class
