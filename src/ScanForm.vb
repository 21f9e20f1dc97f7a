Public Class ScanForm

    Private Sub ScanForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Each scan session starts from an empty list, as the file import does.
        Module1.CreateCachetable()
        CacheTable.Rows.Clear()
        ListBox1.Items.Clear()
    End Sub

    Private Sub TextEdit1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextEdit1.KeyDown
        ' The scanner types the code and ends it with Enter.
        If e.KeyCode = Keys.Enter Then
            Dim code As String = TextEdit1.Text
            If code <> "" Then
                Dim drow As DataRow = CacheTable.NewRow
                drow.Item("code") = code
                CacheTable.Rows.Add(drow)
                ListBox1.Items.Add(code)
            End If
            TextEdit1.Text = ""
        End If
    End Sub

    Private Sub SimpleButton1_Click(sender As Object, e As EventArgs) Handles SimpleButton1.Click
        ' CacheTableType is set by the screen that opened this dialog: 0 stock in, 1 stock out.
        Select Case CacheTableType
            Case 0
                wmapsf.docachetable()
            Case 1
                woutmapsf.docachetable()
        End Select
        Me.Close()
    End Sub
End Class
