Imports System.IO
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar

''' <summary>
''' Hosts the application's MDI shell: on load it closes the login form, builds the menus from the
''' signed-in user's server record, and starts a clock and a periodic server check. bindnar fills
''' two menus from the same rows: the side navigation bar and the top bar's drop-down submenus.
''' Clicks from both menus pass the item caption to clickitem, which maps each caption to one child
''' form. Each child form is kept in a field, so a second click brings the open instance to the
''' front. Timer2 polls the server, shows the result in a status item and writes failures to a daily
''' log file.
''' </summary>
Public Class MainForm
    ''' <summary>
    ''' Each of these fields holds at most one child form; clickitem creates a new one only when the
    ''' field is Nothing or the form has been disposed, which happens after the user closes it.
    ''' </summary>
    Dim untilf As UntilForm
    Dim supplierf As SupplierForm
    Dim warehousef As WareHouseForm
    Dim producttypef As ProducttypeForm
    Dim productsf As ProductsForm
    Dim waregridf As WareGridForm
    Dim wmapsreportf As WmapsReportForm
    Dim wmapsoutreportf As WmapsOutReportForm
    Dim createcodef As CreateCodeForm
    Dim usermanf As UserManForm
    Dim aboutmef As AboutMeForm
    Dim putinf As PutInForm
    Dim putoutf As PutOutForm
    Private Sub SimpleButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim f As New PutOutForm
        f.Show()
    End Sub
    ''' <summary>
    ''' Clears both menus before rebuilding them, so calling this again does not duplicate groups or
    ''' items.
    ''' </summary>
    Sub bindnar()
        Me.Bar2.ClearLinks()
        Me.NavBarControl1.Groups.Clear()
        ' The filter limits the user table to the row matching the current company id and user id;
        ' only the first returned row is read.
        Dim dt As DataTable = Module1.web.myclient.UsersGet(" cid='" & Module1.cid & "' and id='" & Module1.uid & "'")


        ' If the query returns Nothing or no rows, no groups are built and the menus hold only the
        ' About/Help group added at the end.
        If Not (dt Is Nothing) Then
            If dt.Rows.Count > 0 Then

                Dim ct As String = ""
                If Not (IsDBNull(dt.Rows(0)("typestr"))) Then
                    ct = dt.Rows(0)("typestr")
                End If

                ' A null isman counts as 1, so such a user gets the unfiltered menu branch below.
                Dim isman As Integer = 1
                If Not (IsDBNull(dt.Rows(0)("isman"))) Then
                    isman = dt.Rows(0)("isman")
                End If

                Dim mdt As DataTable = Module1.web.myclient.menusGet()

                ' With isman = 1 every menu row from menusGet is shown; otherwise the rows are
                ' first narrowed by Menus_backtb2 using the user's typestr.
                If isman = 1 Then
                    ' Each row of gdt supplies one group name; each group becomes both a
                    ' NavBarGroup and a top-bar BarSubItem with the same caption.
                    Dim gdt As DataTable = Module1.Menus_backtb(mdt)
                    For gi As Integer = 0 To gdt.Rows.Count - 1
                        Dim gname As String = gdt.Rows(gi).Item("gname")
                        Dim ngroup As New NavBarGroup
                        ngroup.Caption = gname
                        Dim bgroup As New BarSubItem
                        bgroup.Caption = gname
                        Me.Bar2.AddItem(bgroup)
                        ' Rows of the full menu table whose gname equals this group's name become
                        ' the group's items.
                        Dim gdr As DataRow() = mdt.Select("gname='" & gname & "'")
                        For gdri As Integer = 0 To gdr.Length - 1
                            Dim name As String = gdr(gdri).Item("name")
                            ' ShortcutKey only sets the text shown beside the button; it does not
                            ' bind a key.
                            Dim shortkey As String = gdr(gdri).Item("ShortcutKey")
                            Dim navitem As New NavBarItem
                            navitem.Caption = name
                            '菜单字体颜色
                            navitem.Appearance.ForeColor = Color.White
                            navitem.AppearancePressed.ForeColor = Color.Black
                            navitem.AppearanceHotTracked.ForeColor = Color.Black
                            ' The item name encodes its position: for example, the third item of
                            ' the second group is named "g1n2". Only this branch sets it.
                            navitem.Name = "g" & gi & "n" & gdri

                            ngroup.ItemLinks.Add(navitem)


                            Dim barbtn As New BarButtonItem
                            barbtn.Caption = name
                            barbtn.ShortcutKeyDisplayString = shortkey
                            bgroup.ItemLinks.Add(barbtn)
                            ' Every menu button shares one handler, which passes its caption to
                            ' clickitem. A caption must match a Case label there exactly, or the
                            ' click does nothing.
                            AddHandler barbtn.ItemClick, AddressOf BarButtonItem1_ItemClick

                        Next

                        NavBarControl1.Groups.Add(ngroup)
                    Next


                Else

                    ' The group list is built from the narrowed table mdt2, and group items are
                    ' selected from mdt2 as well. Both menus therefore show only what
                    ' Menus_backtb2 kept for this user type.
                    Dim mdt2 As DataTable = Module1.Menus_backtb2(ct, mdt)
                    Dim gdt As DataTable = Module1.Menus_backtb(mdt2)
                    For gi As Integer = 0 To gdt.Rows.Count - 1
                        Dim gname As String = gdt.Rows(gi).Item("gname")

                        Dim ngroup As New NavBarGroup
                        ngroup.Caption = gname
                        Dim bgroup As New BarSubItem
                        bgroup.Caption = gname
                        Me.Bar2.AddItem(bgroup)
                        Dim gdr As DataRow() = mdt2.Select("gname='" & gname & "'")
                        For gdri As Integer = 0 To gdr.Length - 1
                            Dim name As String = gdr(gdri).Item("name")
                            Dim shortkey As String = gdr(gdri).Item("ShortcutKey")
                            Dim navitem As New NavBarItem
                            navitem.Caption = name
                            '菜单字体颜色
                            navitem.Appearance.ForeColor = Color.White
                            navitem.AppearancePressed.ForeColor = Color.Black
                            navitem.AppearanceHotTracked.ForeColor = Color.Black
                            ngroup.ItemLinks.Add(navitem)


                            Dim barbtn As New BarButtonItem
                            barbtn.Caption = name
                            barbtn.ShortcutKeyDisplayString = shortkey
                            bgroup.ItemLinks.Add(barbtn)
                            AddHandler barbtn.ItemClick, AddressOf BarButtonItem1_ItemClick

                        Next

                        NavBarControl1.Groups.Add(ngroup)
                    Next
                End If

            End If

        End If
        ' This group is added after the server-driven groups whatever the user query returned, so
        ' it always appears last in the top bar.
        Dim helper As New BarSubItem
        helper.Caption = "关于"
        Me.Bar2.AddItem(helper)

        Dim bar1 As New BarButtonItem
        bar1.Caption = "关于"
        helper.ItemLinks.Add(bar1)
        AddHandler bar1.ItemClick, AddressOf BarButtonItem1_ItemClick


        Dim bar2 As New BarButtonItem
        bar2.Caption = "帮助"
        helper.ItemLinks.Add(bar2)
        AddHandler bar2.ItemClick, AddressOf BarButtonItem1_ItemClick
    End Sub
    ''' <summary>
    ''' Routes a menu caption to its action. Most cases show a maximized MDI child, either a new one
    ''' or the existing live instance; captions that match no case are ignored.
    ''' </summary>
    Sub clickitem(ByVal capstr As String)
        Select Case capstr
            Case "关于"

                ' About is shown modally with ShowDialog, so execution waits here until the user
                ' closes it.
                If aboutmef Is Nothing OrElse aboutmef.IsDisposed = True Then
                    aboutmef = New AboutMeForm
                    aboutmef.ShowDialog()
                    ' A closed dialog is only hidden, so it is disposed for the next click to open a new one.
                    aboutmef.Dispose()
                Else
                    aboutmef.Activate()
                End If
            Case "帮助"
                ' The help file sits in a help folder under the executable's directory; if it is
                ' missing, the click does nothing.
                Dim si As String = Path.Combine(Application.StartupPath, "help", "帮助文档.htm")
                If File.Exists(si) Then

                    ' On Unix the path goes to xdg-open, wrapped in quotes so spaces stay inside
                    ' one argument; on other platforms the file path is passed straight to
                    ' Process.Start.
                    If Environment.OSVersion.Platform = PlatformID.Unix Then
                        Process.Start("xdg-open", """" & si & """")
                    Else
                        Process.Start(si)
                    End If
                End If
            Case "用户管理"
                ' Setting MdiParent before Show makes the form open inside this window, and it
                ' opens maximized.
                If usermanf Is Nothing OrElse usermanf.IsDisposed = True Then
                    usermanf = New UserManForm
                    usermanf.MdiParent = Me
                    usermanf.WindowState = FormWindowState.Maximized
                    usermanf.Show()
                Else
                    usermanf.Activate()
                End If
            Case "自制条码"
                If createcodef Is Nothing OrElse createcodef.IsDisposed = True Then
                    createcodef = New CreateCodeForm
                    createcodef.MdiParent = Me
                    createcodef.WindowState = FormWindowState.Maximized
                    createcodef.Show()
                Else
                    createcodef.Activate()
                End If
            Case "入库查看"
                If wmapsreportf Is Nothing OrElse wmapsreportf.IsDisposed = True Then
                    wmapsreportf = New WmapsReportForm
                    wmapsreportf.MdiParent = Me
                    wmapsreportf.WindowState = FormWindowState.Maximized
                    wmapsreportf.Show()
                Else
                    wmapsreportf.Activate()
                End If
            Case "出库查看"
                If wmapsoutreportf Is Nothing OrElse wmapsoutreportf.IsDisposed = True Then
                    wmapsoutreportf = New WmapsOutReportForm
                    wmapsoutreportf.MdiParent = Me
                    wmapsoutreportf.WindowState = FormWindowState.Maximized
                    wmapsoutreportf.Show()
                Else
                    wmapsoutreportf.Activate()
                End If
            Case "仓库查看"
                If waregridf Is Nothing OrElse waregridf.IsDisposed = True Then
                    waregridf = New WareGridForm
                    waregridf.MdiParent = Me
                    waregridf.WindowState = FormWindowState.Maximized
                    waregridf.Show()
                Else
                    waregridf.Activate()
                End If
            Case "计量单位"
                If untilf Is Nothing OrElse untilf.IsDisposed = True Then
                    untilf = New UntilForm
                    untilf.MdiParent = Me
                    untilf.WindowState = FormWindowState.Maximized
                    untilf.Show()
                Else
                    untilf.Activate()
                End If
            Case "供应商管理"
                If supplierf Is Nothing OrElse supplierf.IsDisposed = True Then
                    supplierf = New SupplierForm
                    supplierf.MdiParent = Me
                    supplierf.WindowState = FormWindowState.Maximized
                    supplierf.Show()
                Else
                    supplierf.Activate()
                End If
            Case "仓库管理"
                If warehousef Is Nothing OrElse warehousef.IsDisposed = True Then
                    warehousef = New WareHouseForm
                    warehousef.MdiParent = Me
                    warehousef.WindowState = FormWindowState.Maximized
                    warehousef.Show()
                Else
                    warehousef.Activate()
                End If
            Case "商品类型管理"
                If producttypef Is Nothing OrElse producttypef.IsDisposed = True Then
                    producttypef = New ProducttypeForm
                    producttypef.MdiParent = Me
                    producttypef.WindowState = FormWindowState.Maximized
                    producttypef.Show()
                Else
                    producttypef.Activate()
                End If
            Case "商品管理"
                If productsf Is Nothing OrElse productsf.IsDisposed = True Then
                    productsf = New ProductsForm
                    productsf.MdiParent = Me
                    productsf.WindowState = FormWindowState.Maximized
                    productsf.Show()
                Else
                    productsf.Activate()
                End If
            Case "入库操作"
                ' This form is kept in Module1 rather than in a field here, so other code that
                ' reads Module1.wmapsf works with the same instance.
                If Module1.wmapsf Is Nothing OrElse Module1.wmapsf.IsDisposed = True Then
                    Module1.wmapsf = New WmapsForm
                    Module1.wmapsf.MdiParent = Me
                    Module1.wmapsf.WindowState = FormWindowState.Maximized
                    Module1.wmapsf.Show()
                Else
                    Module1.wmapsf.Activate()
                End If
            Case "入库管理"
                If putinf Is Nothing OrElse putinf.IsDisposed = True Then
                    putinf = New PutInForm
                    putinf.MdiParent = Me
                    putinf.WindowState = FormWindowState.Maximized
                    putinf.Show()
                Else
                    putinf.Activate()
                End If
            Case "出库管理"
                If putoutf Is Nothing OrElse putoutf.IsDisposed = True Then
                    putoutf = New PutOutForm
                    putoutf.MdiParent = Me
                    putoutf.WindowState = FormWindowState.Maximized
                    putoutf.Show()
                Else
                    putoutf.Activate()
                End If
            Case "出库操作"
                ' Like the stock-in operation form, the stock-out operation form is shared through
                ' Module1.woutmapsf.
                If Module1.woutmapsf Is Nothing OrElse Module1.woutmapsf.IsDisposed = True Then
                    Module1.woutmapsf = New woutmapsform
                    Module1.woutmapsf.MdiParent = Me
                    Module1.woutmapsf.WindowState = FormWindowState.Maximized
                    Module1.woutmapsf.Show()
                Else
                    Module1.woutmapsf.Activate()
                End If


        End Select
    End Sub
    ''' <summary>
    ''' Navigation-bar clicks go through the same caption dispatch as the top-bar buttons.
    ''' </summary>
    Private Sub NavBarControl1_LinkClicked(sender As Object, e As DevExpress.XtraNavBar.NavBarLinkEventArgs) Handles NavBarControl1.LinkClicked
        clickitem(e.Link.Caption)
    End Sub

    ''' <summary>
    ''' Writes a user log record with the company id, user name and type code 2 when the main window
    ''' closes.
    ''' </summary>
    Private Sub MainForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Module1.web.myclient.userlogInsert(Module1.cid, Module1.uname, "", 2, "")
    End Sub

    Private Sub MainForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' The login form stays open until this window has loaded, then it is closed here.
        If Not (Module1.loginf Is Nothing) Then
            Module1.loginf.Close()
        End If
        BarStaticItem1.Caption = Module1.Bar_companystr
        BarStaticItem2.Caption = "当前用户：" & Module1.uname
        ' The window title is the configured title text followed directly by the assembly's
        ' product version, with no separator between them.
        Me.Text = Module1.titlestr & Application.ProductVersion
        Me.BarStaticItem4.Caption = "版本:" + Application.ProductVersion


        ' The cache table is created before the menus are bound.
        Module1.CreateCachetable()
        bindnar()
        ' The status starts as "network normal"; it is only checked against the server when Timer2
        ' first ticks.
        Me.BarStaticItem5.Caption = "网络正常"
        Me.BarStaticItem5.Appearance.ForeColor = Color.White

        ' Timer intervals are in milliseconds, so 500000 means one server check every 500 seconds
        ' (8 minutes 20 seconds).
        Timer2.Interval = 500000
        Timer2.Enabled = True

    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs)
        clickitem(e.Link.Caption)
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Timer1 refreshes the current-time status item on every tick, in the format
        ' year-month-day hour:minute:second.
        Me.BarStaticItem3.Caption = "当前时间：" + Format(Now(), "yyyy-MM-dd HH:mm:ss")
    End Sub

   
    ''' <summary>
    ''' BackTm is used as a connectivity check. If it returns, the status item shows normal in
    ''' white; if it throws, the item shows a network error in red and the exception is logged.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        Try
            Module1.web.myclient.BackTm()
            Me.BarStaticItem5.Caption = "网络正常"
            Me.BarStaticItem5.Appearance.ForeColor = Color.White

        Catch ex As Exception
            Me.BarStaticItem5.Caption = "网络错误"
            Me.BarStaticItem5.Appearance.ForeColor = Color.Red

            ' Each log line is the timestamp followed immediately by the exception message, with
            ' no separator.
            Dim str As String = Format(Now(), "yyyy-MM-dd HH:mm:ss") & ex.Message
            Dim fc As New Func
            ' One log file is used per day, named by the current date as yyyyMMdd.txt in a log
            ' folder under the executable's directory.
            Dim fpath As String = Application.StartupPath & "\log\" & Format(Now(), "yyyyMMdd") & ".txt"
            ' The log folder is created on first use so writelog has a directory to write into.
            If Not (IO.Directory.Exists(IO.Path.GetDirectoryName(fpath))) Then
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(fpath))
            End If
            fc.writelog(str, fpath)

        End Try

    End Sub
End Class
