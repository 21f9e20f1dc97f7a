''' <summary>
''' Records the items taken out under one slip number and lists them in a grid. A product-type tree
''' is loaded from the web service, and focusing a type fills the product combo list and reloads the
''' slip's rows. bindgrid rebuilds lasttb from the slip's rows and the products they name. A row
''' committed from the grid's new-item row is saved through the service and the grid is reloaded,
''' existing rows cannot be changed, and the Delete key removes the focused row on the server.
''' </summary>
Public Class PutOutForm
    ''' <summary>
    ''' The grid's table; its columns are added once in Load, and bindgrid empties and refills it.
    ''' </summary>
    Dim lasttb As New DataTable

    Private Sub PutOutForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        lasttb.Columns.Add("id", GetType(Int16))
        lasttb.Columns.Add("code", GetType(String))
        lasttb.Columns.Add("pid", GetType(Int32))
        lasttb.Columns.Add("productname", GetType(String))
        lasttb.Columns.Add("num", GetType(Int16))
        ' Minutes are fixed at 00, so entries made within the same hour share one slip number.
        TextEdit1.Text = Format(Now(), "yyyyMMddHH00")
        bindtree()
    End Sub

    ''' <summary>
    ''' 根据单号绑定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub bindgrid()
        lasttb.Rows.Clear()
        Dim putouttablecode As String = TextEdit1.Text
        Dim putouttablef As DataTable = web.myclient.PutOutTableget(cid, putouttablecode)
        ' Builds one OR filter over the slip's product ids, so that the names come in a single
        ' call; aids 3 and 7 give " id='3' or id='7'".
        Dim where As String = ""
        For i = 0 To putouttablef.Rows.Count - 1
            If where = "" Then
                where = " id='" & putouttablef.Rows(i)("aid") & "'"
            Else
                where = where & " or id='" & putouttablef.Rows(i)("aid") & "'"
            End If
        Next
        Dim barf As DataTable
        ' barf is left unset when the slip has no rows, but then the loop below does not run.
        If where <> "" Then barf = web.myclient.AllbarCodeGetBycodeMul(cid, where)
        For j = 0 To putouttablef.Rows.Count - 1
            Dim id As Integer = putouttablef.Rows(j)("id")
            Dim code As String = putouttablef.Rows(j)("code")
            Dim pid As Integer = putouttablef.Rows(j)("aid")
            Dim rows() As DataRow = barf.Select("id='" & pid & "'")
            Dim name As String = ""
            Dim ecode As String = ""
            ' A product with no match leaves name and code empty, so the cell shows "[]".
            If rows.Length > 0 Then
                ecode = rows(0)("code")
                name = rows(0)("name")
            End If
            Dim num As Integer = putouttablef.Rows(j)("num")
            ' The same "name[code]" form as the combo entries, which RowUpdated can parse back.
            Dim productname As String = name & "[" & ecode & "]"
            Dim addrow = lasttb.NewRow
            addrow("id") = id
            addrow("code") = code
            addrow("pid") = pid
            addrow("productname") = productname
            addrow("num") = num
            lasttb.Rows.Add(addrow)
        Next
        GridControl1.DataSource = lasttb
    End Sub


    Public Sub bindtree()
        TreeList1.Nodes.Clear()
        Dim tablef As DataTable = web.myclient.ProducttypeGet(cid)
        Dim maxmark As Integer = 0
        If tablef.Rows.Count > 0 Then
            ' maxmark comes from the last row, and the levels are then walked from 0 up to it.
            maxmark = tablef.Rows(tablef.Rows.Count - 1)("mark")
        End If
        For i As Integer = 0 To maxmark
            ' Each level is appended after the one above it, so FindNodeByFieldValue finds the
            ' parent node already in the tree; rows with pid 0 become roots.
            Dim rows() As DataRow = tablef.Select("mark='" & i & "'", "sort,name")
            For j As Integer = 0 To rows.Length - 1
                Dim id As Integer = rows(j)("id")
                Dim name As String = rows(j)("name")
                Dim mark As Integer = rows(j)("mark")
                Dim pid As Integer = rows(j)("pid")
                Dim sort As Integer = rows(j)("sort")
                If pid > 0 Then
                    TreeList1.AppendNode(New Object() {name, id, pid, sort}, TreeList1.FindNodeByFieldValue("id", pid))
                Else
                    TreeList1.AppendNode(New Object() {name, id, pid, sort}, -1)
                End If
            Next
        Next
        TreeList1.ExpandAll()
    End Sub


    Public Sub bindproname()
        Dim sodnode As DevExpress.XtraTreeList.Nodes.TreeListNode = TreeList1.FocusedNode
        ' Index 1 is the id, the second value appended in bindtree.
        Dim tid As Integer = sodnode.GetValue(1)
        bindgrid()
        Dim barf As DataTable = web.myclient.AllBarCodeGet2(cid, tid)
        ' The 商品名称 list holds the type's products in the "name[code]" format that RowUpdated parses.
        Dim proitem As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = GridColumn4.ColumnEdit
        proitem.Items.Clear()
        For i As Integer = 0 To barf.Rows.Count - 1
            proitem.Items.Add(barf.Rows(i)("name") & "[" & barf.Rows(i)("code") & "]")
        Next
    End Sub
    Private Sub TreeList1_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles TreeList1.FocusedNodeChanged
        bindproname()
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        If e.KeyCode = Keys.Delete Then
            If MessageBox.Show("确定要删除?", "确认", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Return
            ' The id column holds the slip row's own id, not the product's.
            Dim tid As String = GridView1.GetDataRow(GridView1.FocusedRowHandle)("id")
            If Not web.myclient.PutOutTableDel(tid) Then
                MsgBox("删除失败！", MsgBoxStyle.Information, "提示")
                Return
            End If
            bindgrid()
        End If
    End Sub

    ''' <summary>
    ''' Runs when the grid commits a row; a negative handle marks the new-item row.
    ''' </summary>
    Private Sub GridView1_RowUpdated(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowObjectEventArgs) Handles GridView1.RowUpdated
        If TextEdit1.Text = "" Then
            MsgBox("请输入单号！", MsgBoxStyle.Information, "提示")
            ' Reloading drops the typed row, which the view has already added to lasttb.
            bindgrid()
            TextEdit1.Focus()
            Return
        End If
        Dim row As DataRowView = e.Row
        If IsDBNull(row("productname")) Then
            MsgBox("请填写商品名称！", MsgBoxStyle.Information, "提示")
            Return
        End If
        Dim productname As String = row("productname")  '字符串截取  商品名称[编码]
        Dim num As Integer = 0
        ' An empty quantity is saved as 0.
        If Not IsDBNull(row("num")) Then num = row("num")
        ' The product name cell holds "name[code]", and the text between the brackets is the code.
        ' For example, with "Milk[A01]", "[" is at 5 and "]" is at 9, so Mid(p, 6, 3) gives "A01".
        ' A name typed without its bracketed code, or with a code no product has, is refused.
        Dim code As String = ""
        If InStr(productname, "]") > InStr(productname, "[") Then code = Mid(productname, InStr(productname, "[") + 1, InStr(productname, "]") - InStr(productname, "[") - 1) '截取编码
        ' An empty result means no product has that code, including the empty code of a name
        ' without brackets.
        Dim pid As String = web.myclient.AllBarCodeGetByCode(cid, code)
        If pid = "" Then
            MsgBox("请填写商品名称！", MsgBoxStyle.Information, "提示")
            Return
        End If

        If e.RowHandle < 0 Then
            ' The slip number comes from TextEdit1, and the time is the moment of saving.
            If Not web.myclient.PutOutTableInsert(cid, uid, TextEdit1.Text, pid, Now(), num) Then
                MsgBox("新增失败！", MsgBoxStyle.Information, "提示")
                Return
            End If
            ' Reloading replaces the local row with the saved one, which carries its server id.
            bindgrid()
            Return
        End If

        ' Edits to an existing row are not saved, and the reload puts back the stored values.
        MsgBox("不支持修改，请删除之后再增加！", MsgBoxStyle.Information, "提示")
        bindgrid()
        Return
    End Sub

    Private Sub GridView1_CustomDrawRowIndicator(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowIndicatorCustomDrawEventArgs) Handles GridView1.CustomDrawRowIndicator
        If e.Info.IsRowIndicator Then
            If e.RowHandle >= 0 Then
                ' Numbers rows from 1: handle 0 shows "1", and the new-item row keeps its own
                ' mark.
                e.Info.DisplayText = (e.RowHandle + 1).ToString
            End If
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' Reloads the grid for the slip number typed in TextEdit1.
        bindgrid()
    End Sub
End Class
