' Holds program-wide state as module globals. These are the login and map forms, one WebClass
' instance created when the module initializes, the current user fields, a cache table, the INI
' path under the startup folder and display strings. The functions keep no state: file logging
' like Func's, two DataTable builders, and pixel/millimetre conversion.
Imports System.Text
Module Module1
    Public loginf As LoginForm
    Public web As New WebClass
    Public uid As String
    Public uname As String = "admin"
    Public cid As String


    'Mark查询
    Public CacheTable As DataTable '配置缓存
    Public CacheTableType As Integer = 0
    Public wmapsf As WmapsForm
    Public woutmapsf As woutmapsform

    ''' <summary>
    ''' Only the first call creates the table; later calls keep it and its rows. The code column
    ''' gets the default String type.
    ''' </summary>
    Public Sub CreateCachetable()
        If Not CacheTable Is Nothing Then Exit Sub
        CacheTable = New DataTable
        CacheTable.Columns.Add("code")
    End Sub

    'Mark Inifile
    Public inipath As String = Application.StartupPath & "\config\softconfig.ini"

    'Mark 二维码到处
    Public titlestr As String = "星河条码信息化软件"
    Public infostr As String = "软件开发：" & "星河科技有限公司" & vbCrLf & "网址：http://www.software.example" & vbCrLf & "电子邮箱：support@software.example" & vbCrLf & "技术支持QQ:10000"
    'Mark 条形码标签要显示的企业名称
    Public Bar_companystr As String = ""


    Function writelog(ByVal str As String, ByVal filename As String) As Boolean
        Try
            If Not System.IO.File.Exists(filename) Then
                System.IO.File.Create(filename).Close()
            End If
            Dim sw As System.IO.StreamWriter = System.IO.File.AppendText(filename)
            sw.WriteLine(str)
            sw.Flush()
            sw.Close()
            writelog = True
        Catch ex As Exception
            writelog = False
        End Try
    End Function

    Public Function readlog(ByVal filename As String) As String
        Dim sr As New System.IO.StreamReader(filename, System.Text.Encoding.Default)
        Dim txt As String
        txt = sr.ReadToEnd()
        sr.Close()
        Return txt
    End Function

    ''' <summary>
    ''' Returns distinct gname values in first-seen order, with DBNull counted as "": rows A, B, A,
    ''' DBNull give A, B, "". Select compares case-insensitively by default, so "a" after "A" is
    ''' dropped.
    ''' </summary>
    Function Menus_backtb(ByVal mtb As DataTable) As DataTable
        Dim backtb As New DataTable
        backtb.Columns.Add("gname")
        Dim str As String = ""
        Dim seltb() As DataRow

        For i As Integer = 0 To mtb.Rows.Count - 1
            str = ""
            If Not IsDBNull(mtb.Rows(i).Item("gname")) Then
                str = mtb.Rows(i).Item("gname")
            End If

            seltb = backtb.Select("gname='" & str.Replace("'", "''") & "'")
            If seltb.Length > 0 Then
                Continue For
            End If
            Dim mrow As DataRow = backtb.NewRow
            mrow("gname") = str
            backtb.Rows.Add(mrow)
        Next i
        Return backtb
    End Function

    ''' <summary>
    ''' Copies the first mtb row matching each listed id, in list order: "3,,1" gives row 3 then row
    ''' 1. Empty pieces and unmatched ids add nothing, a repeated id repeats its row, and a
    ''' non-numeric piece throws.
    ''' </summary>
    Function Menus_backtb2(ByVal typestr As String, ByVal mtb As DataTable) As DataTable

        Dim gs() As String = Split(typestr, ",")
        Dim backtb As DataTable = mtb.Clone()
        Dim seltb() As DataRow
        Dim id As Integer

        For i As Integer = 0 To gs.Length - 1
            If gs(i) = Nothing Then Continue For
            id = gs(i)

            seltb = mtb.Select("id='" & id & "'")
            If seltb.Length > 0 Then
                Dim mrow As DataRow = backtb.NewRow
                For j As Integer = 0 To mtb.Columns.Count - 1
                    If Not IsDBNull(seltb(0).Item(j)) Then
                        mrow(j) = seltb(0).Item(j)
                    End If
                Next
                backtb.Rows.Add(mrow)
            End If

        Next
        Return backtb

    End Function

    ''' <summary>
    ''' Assumes 100 pixels per inch and rounds: 100 pixels gives 25 mm, but 25 mm converts back to
    ''' 98 pixels.
    ''' </summary>
    Public Function Pixel2Mm(ByVal Pixel As Single) As Integer
        Return CInt(Pixel / 100 * 25.4)
    End Function

    Public Function Mm2Pixel(ByVal Millimeter As Single) As Integer
        Return CInt((Millimeter / 25.4) * 100)
    End Function

End Module
