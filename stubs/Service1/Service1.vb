' Stand-in for the WCF service behind ServiceReference1.Service1Client. One DataSet holds every
' table; it is saved as XML (with its schema) after each change and read back at start, and a new
' store is seeded from seed.xml (the menus and a first notice). ids are given by the store.
Imports System.IO
Imports System.ServiceModel

<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple, UseSynchronizationContext:=False)>
Public Class Service1
    Implements IService1

    Private ds As New DataSet("store")
    Private storepath As String

    ' Table:columns. id, cid, pid, wid, aid, type, num, nonum, isman, mark, sort and companyid are
    ' integers, basemoney and salemoney doubles, tm a time, the rest strings. lastid keeps the highest
    ' id each table has given, so that the id of a deleted row is not given again.
    Private Shared ReadOnly tables() As String = {
        "companys:id,companyname,tm",
        "users:id,cid,name,pwd,isman,typestr,tm",
        "menus:id,gname,name,ShortcutKey",
        "news:id,title,content,tm",
        "producttype:id,cid,name,pid,sort,mark",
        "allbarcode:id,cid,uid,code,name,model,until,type,basemoney,salemoney,num,nonum,state,companyid,tm",
        "until:id,cid,until",
        "supplier:id,cid,companyname,phone,fax,username,email,address",
        "warehouse:id,cid,name,phone,fax,username,address",
        "wstock:id,cid,pid,wid,num",
        "wmaps:id,cid,pid,wid,num,uid,tm",
        "woutmaps:id,cid,pid,wid,num,uid,tm",
        "putin:id,cid,uid,code,aid,num,tm",
        "putout:id,cid,uid,code,aid,num,tm",
        "userlog:id,cid,uid,msg,mark,ip,tm",
        "lastid:name,id"}
    Private Const intcols As String = ",id,cid,pid,wid,aid,type,num,nonum,isman,mark,sort,companyid,"

    Public Sub New(ByVal storepath As String)
        Me.storepath = storepath
        For Each t As String In tables
            Dim parts() As String = t.Split(":"c)
            Dim tb As DataTable = ds.Tables.Add(parts(0))
            For Each c As String In parts(1).Split(","c)
                Dim coltype As Type = GetType(String)
                If intcols.Contains("," & c & ",") Then
                    coltype = GetType(Integer)
                ElseIf c.EndsWith("money") Then
                    coltype = GetType(Double)
                ElseIf c = "tm" Then
                    coltype = GetType(Date)
                End If
                tb.Columns.Add(c, coltype)
            Next
        Next
        If File.Exists(storepath) Then
            ds.ReadXml(storepath, XmlReadMode.IgnoreSchema)
        Else
            ds.ReadXml(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "seed.xml"), XmlReadMode.IgnoreSchema)
            Save()
        End If
        ds.AcceptChanges()
    End Sub

#Region "store"
    Private Sub Save()
        ds.AcceptChanges()
        ds.WriteXml(storepath, XmlWriteMode.WriteSchema)
    End Sub

    ''' <summary>
    ''' The rows of table t whose columns hold the given values, e.g. Pick("users", "cid", 1, "name", "a").
    ''' </summary>
    Private Function Pick(ByVal t As String, ByVal ParamArray pairs() As Object) As List(Of DataRow)
        Dim tb As DataTable = ds.Tables(t)
        Dim found As New List(Of DataRow)
        For Each r As DataRow In tb.Rows
            Dim fits As Boolean = True
            For i As Integer = 0 To pairs.Length - 1 Step 2
                Dim c As DataColumn = tb.Columns(CStr(pairs(i)))
                If Not r(c).Equals(Convert.ChangeType(pairs(i + 1), c.DataType)) Then fits = False
            Next
            If fits Then found.Add(r)
        Next
        Return found
    End Function

    ''' <summary>
    ''' A copy of the rows as a table of their own, named as the store's table.
    ''' </summary>
    Private Function Copy(ByVal t As String, ByVal rows As IEnumerable(Of DataRow)) As DataTable
        Dim tb As DataTable = ds.Tables(t).Clone()
        For Each r As DataRow In rows
            tb.ImportRow(r)
        Next
        tb.AcceptChanges()
        Return tb
    End Function

    Private Function Add(ByVal t As String, ByVal ParamArray pairs() As Object) As Boolean
        Dim tb As DataTable = ds.Tables(t)
        Dim id As Integer = 0
        For Each r As DataRow In tb.Rows
            id = Math.Max(id, CInt(r("id")))
        Next
        Dim last As List(Of DataRow) = Pick("lastid", "name", t)
        If last.Count = 0 Then last.Add(ds.Tables("lastid").Rows.Add(t, 0))
        id = Math.Max(id, CInt(last(0)("id"))) + 1
        last(0)("id") = id
        Dim newrow As DataRow = tb.NewRow()
        newrow("id") = id
        SetValues(newrow, pairs)
        tb.Rows.Add(newrow)
        Save()
        Return True
    End Function

    Private Function Change(ByVal t As String, ByVal id As Integer, ByVal ParamArray pairs() As Object) As Boolean
        Dim rows As List(Of DataRow) = Pick(t, "id", id)
        For Each r As DataRow In rows
            SetValues(r, pairs)
        Next
        Save()
        Return rows.Count > 0
    End Function

    Private Function Remove(ByVal t As String, ByVal id As Integer) As Boolean
        Dim rows As List(Of DataRow) = Pick(t, "id", id)
        For Each r As DataRow In rows
            r.Delete()
        Next
        Save()
        Return rows.Count > 0
    End Function

    Private Shared Sub SetValues(ByVal r As DataRow, ByVal pairs() As Object)
        For i As Integer = 0 To pairs.Length - 1 Step 2
            r(CStr(pairs(i))) = If(pairs(i + 1), DBNull.Value)
        Next
    End Sub

    ''' <summary>
    ''' The company's products with the supplier's companyname and the type's typename joined.
    ''' </summary>
    Private Function Products(ByVal cid As String, ByVal ParamArray pairs() As Object) As DataTable
        Dim where As New List(Of Object)(pairs)
        where.AddRange(New Object() {"cid", cid})
        Dim tb As DataTable = Copy("allbarcode", Pick("allbarcode", where.ToArray()))
        tb.Columns.Add("companyname", GetType(String))
        tb.Columns.Add("typename", GetType(String))
        For Each r As DataRow In tb.Rows
            For Each s As DataRow In Pick("supplier", "id", r("companyid"))
                r("companyname") = s("companyname")
            Next
            For Each p As DataRow In Pick("producttype", "id", r("type"))
                r("typename") = p("name")
            Next
        Next
        tb.AcceptChanges()
        Return tb
    End Function

    ''' <summary>
    ''' Books a stock movement and adds its num (sign 1) to, or takes it (sign -1) from, the
    ''' product's stock in that warehouse and the product's num.
    ''' </summary>
    Private Function Move(ByVal t As String, ByVal sign As Integer, ByVal cid As Integer, ByVal pid As Integer, ByVal wid As Integer, ByVal num As Integer, ByVal uid As Integer) As Boolean
        Dim product As List(Of DataRow) = Pick("allbarcode", "id", pid, "cid", cid)
        If product.Count = 0 Then Return False
        product(0)("num") = product(0)("num") + sign * num
        Dim stock As List(Of DataRow) = Pick("wstock", "cid", cid, "pid", pid, "wid", wid)
        If stock.Count = 0 Then
            Add("wstock", "cid", cid, "pid", pid, "wid", wid, "num", sign * num)
        Else
            stock(0)("num") = stock(0)("num") + sign * num
        End If
        Return Add(t, "cid", cid, "pid", pid, "wid", wid, "num", num, "uid", uid, "tm", Now)
    End Function

    ''' <summary>
    ''' The movements of one warehouse whose day lies in the period, with the product's code and
    ''' name and the name of the user who booked them (uname).
    ''' </summary>
    Private Function Moves(ByVal t As String, ByVal cid As Integer, ByVal wid As Integer, ByVal startm As Date, ByVal endtm As Date) As DataTable
        Dim rows As New List(Of DataRow)
        For Each r As DataRow In Pick(t, "cid", cid, "wid", wid)
            Dim day As Date = CDate(r("tm")).Date
            If startm.Date <= day AndAlso day <= endtm.Date Then rows.Add(r)
        Next
        Dim tb As DataTable = Copy(t, rows)
        tb.Columns.Add("code", GetType(String))
        tb.Columns.Add("name", GetType(String))
        tb.Columns.Add("uname", GetType(String))
        For Each r As DataRow In tb.Rows
            For Each p As DataRow In Pick("allbarcode", "id", r("pid"))
                r("code") = p("code")
                r("name") = p("name")
            Next
            For Each u As DataRow In Pick("users", "id", r("uid"))
                r("uname") = u("name")
            Next
        Next
        tb.AcceptChanges()
        Return tb
    End Function
#End Region

#Region "products"
    Public Function AllBarCodeGet(ByVal cid As String) As DataTable Implements IService1.AllBarCodeGet
        SyncLock ds
            Return Products(cid)
        End SyncLock
    End Function

    Public Function AllBarCodeGet2(ByVal cid As String, ByVal type As Integer) As DataTable Implements IService1.AllBarCodeGet2
        SyncLock ds
            Return Products(cid, "type", type)
        End SyncLock
    End Function

    Public Function AllBarCodeGet3(ByVal cid As String, ByVal companyid As Integer) As DataTable Implements IService1.AllBarCodeGet3
        SyncLock ds
            Return Products(cid, "companyid", companyid)
        End SyncLock
    End Function

    Public Function AllBarCodeGetByCode(ByVal cid As String, ByVal code As String) As String Implements IService1.AllBarCodeGetByCode
        SyncLock ds
            Dim rows As List(Of DataRow) = Pick("allbarcode", "cid", cid, "code", code)
            If rows.Count = 0 Then Return ""
            Return CStr(rows(0)("id"))
        End SyncLock
    End Function

    Public Function AllbarCodeGetBycodeMul(ByVal cid As String, ByVal str As String) As DataTable Implements IService1.AllbarCodeGetBycodeMul
        SyncLock ds
            ' str is a where-string such as "id='5' or id='9'"; an empty one (no stock) finds nothing.
            Dim tb As DataTable = Products(cid)
            Dim found As DataTable = tb.Clone()
            If str <> "" Then
                For Each r As DataRow In tb.Select(str)
                    found.ImportRow(r)
                Next
            End If
            Return found
        End SyncLock
    End Function

    Public Function AllBarCodeInsert(ByVal cid As String, ByVal uid As String, ByVal code As String, ByVal name As String, ByVal model As String, ByVal until As String, ByVal type As Integer, ByVal basemoney As Double, ByVal salemoney As Double, ByVal num As Integer, ByVal nonum As Integer, ByVal state As String, ByVal companyid As Integer) As Boolean Implements IService1.AllBarCodeInsert
        SyncLock ds
            Return Add("allbarcode", "cid", cid, "uid", uid, "code", code, "name", name, "model", model, "until", until, "type", type, "basemoney", basemoney, "salemoney", salemoney, "num", num, "nonum", nonum, "state", state, "companyid", companyid, "tm", Now)
        End SyncLock
    End Function

    Public Function AllBarCodeUpdate(ByVal id As Integer, ByVal code As String, ByVal name As String, ByVal model As String, ByVal until As String, ByVal type As Integer, ByVal basemoney As Double, ByVal salemoney As Double, ByVal state As String, ByVal companyid As Integer) As Boolean Implements IService1.AllBarCodeUpdate
        SyncLock ds
            Return Change("allbarcode", id, "code", code, "name", name, "model", model, "until", until, "type", type, "basemoney", basemoney, "salemoney", salemoney, "state", state, "companyid", companyid)
        End SyncLock
    End Function

    Public Function AllBarcodeUpdateType(ByVal id As Integer, ByVal type As Integer) As Boolean Implements IService1.AllBarcodeUpdateType
        SyncLock ds
            Return Change("allbarcode", id, "type", type)
        End SyncLock
    End Function

    Public Function AllbarCodeDel(ByVal id As Integer) As Boolean Implements IService1.AllbarCodeDel
        SyncLock ds
            Return Remove("allbarcode", id)
        End SyncLock
    End Function

    Public Function ProducttypeGet(ByVal uid As String) As DataTable Implements IService1.ProducttypeGet
        SyncLock ds
            ' uid is the company id; the screens build the tree level by level, so rows come ordered by mark.
            Return Copy("producttype", ds.Tables("producttype").Select("cid=" & CInt(uid), "mark, sort, id"))
        End SyncLock
    End Function

    Public Function producttypeInsert(ByVal uid As String, ByVal name As String, ByVal pid As Integer, ByVal sort As Integer, ByVal mark As Integer) As Boolean Implements IService1.producttypeInsert
        SyncLock ds
            Return Add("producttype", "cid", uid, "name", name, "pid", pid, "sort", sort, "mark", mark)
        End SyncLock
    End Function

    Public Function ProducttypeUpdate(ByVal id As String, ByVal name As String, ByVal pid As Integer, ByVal sort As Integer, ByVal mark As Integer) As Boolean Implements IService1.ProducttypeUpdate
        SyncLock ds
            Return Change("producttype", CInt(id), "name", name, "pid", pid, "sort", sort, "mark", mark)
        End SyncLock
    End Function

    Public Function ProducttypeDel(ByVal id As String) As Boolean Implements IService1.ProducttypeDel
        SyncLock ds
            ' The types under it go with it, as ProducttypeForm warns.
            For Each child As DataRow In Pick("producttype", "pid", id)
                ProducttypeDel(CStr(child("id")))
            Next
            Return Remove("producttype", CInt(id))
        End SyncLock
    End Function
#End Region

#Region "units, suppliers, warehouses"
    Public Function UntilTableGet(ByVal cid As Integer) As DataTable Implements IService1.UntilTableGet
        SyncLock ds
            Return Copy("until", Pick("until", "cid", cid))
        End SyncLock
    End Function

    Public Function UntiltableInsert(ByVal cid As Integer, ByVal until As String) As Boolean Implements IService1.UntiltableInsert
        SyncLock ds
            Return Add("until", "cid", cid, "until", until)
        End SyncLock
    End Function

    Public Function UntiltableUpdate(ByVal id As Integer, ByVal until As String) As Boolean Implements IService1.UntiltableUpdate
        SyncLock ds
            Return Change("until", id, "until", until)
        End SyncLock
    End Function

    Public Function UntilTableDel(ByVal id As Integer) As Boolean Implements IService1.UntilTableDel
        SyncLock ds
            Return Remove("until", id)
        End SyncLock
    End Function

    Public Function SupplierTableGet(ByVal cid As Integer) As DataTable Implements IService1.SupplierTableGet
        SyncLock ds
            Return Copy("supplier", Pick("supplier", "cid", cid))
        End SyncLock
    End Function

    Public Function SupplierInsert(ByVal cid As Integer, ByVal companyname As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal email As String, ByVal address As String) As Boolean Implements IService1.SupplierInsert
        SyncLock ds
            Return Add("supplier", "cid", cid, "companyname", companyname, "phone", phone, "fax", fax, "username", username, "email", email, "address", address)
        End SyncLock
    End Function

    Public Function SupplierUpdate(ByVal id As Integer, ByVal companyname As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal email As String, ByVal address As String) As Boolean Implements IService1.SupplierUpdate
        SyncLock ds
            Return Change("supplier", id, "companyname", companyname, "phone", phone, "fax", fax, "username", username, "email", email, "address", address)
        End SyncLock
    End Function

    Public Function SupplierDel(ByVal id As Integer) As Boolean Implements IService1.SupplierDel
        SyncLock ds
            Return Remove("supplier", id)
        End SyncLock
    End Function

    Public Function WarehouseGet(ByVal cid As Integer) As DataTable Implements IService1.WarehouseGet
        SyncLock ds
            Return Copy("warehouse", Pick("warehouse", "cid", cid))
        End SyncLock
    End Function

    Public Function WarehouseInsert(ByVal cid As Integer, ByVal name As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal address As String) As Boolean Implements IService1.WarehouseInsert
        SyncLock ds
            Return Add("warehouse", "cid", cid, "name", name, "phone", phone, "fax", fax, "username", username, "address", address)
        End SyncLock
    End Function

    Public Function WarehouseUpdate(ByVal id As Integer, ByVal name As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal address As String) As Boolean Implements IService1.WarehouseUpdate
        SyncLock ds
            Return Change("warehouse", id, "name", name, "phone", phone, "fax", fax, "username", username, "address", address)
        End SyncLock
    End Function

    Public Function WarehouseDel(ByVal id As Integer) As Boolean Implements IService1.WarehouseDel
        SyncLock ds
            Return Remove("warehouse", id)
        End SyncLock
    End Function
#End Region

#Region "stock"
    Public Function wstockGet(ByVal cid As Integer, ByVal wid As Integer) As DataTable Implements IService1.wstockGet
        SyncLock ds
            Return Copy("wstock", Pick("wstock", "cid", cid, "wid", wid))
        End SyncLock
    End Function

    Public Function wmapsInsert(ByVal cid As Integer, ByVal pid As Integer, ByVal wid As Integer, ByVal num As Integer, ByVal uid As Integer) As Boolean Implements IService1.wmapsInsert
        SyncLock ds
            Return Move("wmaps", 1, cid, pid, wid, num, uid)
        End SyncLock
    End Function

    Public Function wmapsGet(ByVal cid As Integer, ByVal wid As Integer, ByVal startm As Date, ByVal endtm As Date) As DataTable Implements IService1.wmapsGet
        SyncLock ds
            Return Moves("wmaps", cid, wid, startm, endtm)
        End SyncLock
    End Function

    Public Function woutmapsInsert(ByVal cid As Integer, ByVal pid As Integer, ByVal wid As Integer, ByVal num As Integer, ByVal uid As Integer) As Boolean Implements IService1.woutmapsInsert
        SyncLock ds
            Return Move("woutmaps", -1, cid, pid, wid, num, uid)
        End SyncLock
    End Function

    Public Function woutmapsGet(ByVal cid As Integer, ByVal wid As Integer, ByVal startm As Date, ByVal endtm As Date) As DataTable Implements IService1.woutmapsGet
        SyncLock ds
            Return Moves("woutmaps", cid, wid, startm, endtm)
        End SyncLock
    End Function

    Public Function putinInsert(ByVal cid As Integer, ByVal uid As Integer, ByVal code As String, ByVal aid As Integer, ByVal tm As Date, ByVal num As Integer) As Boolean Implements IService1.putinInsert
        SyncLock ds
            Return Add("putin", "cid", cid, "uid", uid, "code", code, "aid", aid, "tm", tm, "num", num)
        End SyncLock
    End Function

    Public Function putintableget(ByVal cid As Integer, ByVal code As String) As DataTable Implements IService1.putintableget
        SyncLock ds
            Return Copy("putin", Pick("putin", "cid", cid, "code", code))
        End SyncLock
    End Function

    Public Function PutOutTableInsert(ByVal cid As Integer, ByVal uid As Integer, ByVal code As String, ByVal aid As Integer, ByVal tm As Date, ByVal num As Integer) As Boolean Implements IService1.PutOutTableInsert
        SyncLock ds
            Return Add("putout", "cid", cid, "uid", uid, "code", code, "aid", aid, "tm", tm, "num", num)
        End SyncLock
    End Function

    Public Function PutOutTableget(ByVal cid As Integer, ByVal code As String) As DataTable Implements IService1.PutOutTableget
        SyncLock ds
            Return Copy("putout", Pick("putout", "cid", cid, "code", code))
        End SyncLock
    End Function

    Public Function putintableDel(ByVal id As Integer) As Boolean Implements IService1.putintableDel
        SyncLock ds
            Return Remove("putin", id)
        End SyncLock
    End Function

    Public Function PutOutTableDel(ByVal id As Integer) As Boolean Implements IService1.PutOutTableDel
        SyncLock ds
            Return Remove("putout", id)
        End SyncLock
    End Function
#End Region

#Region "companies, users, menus, notices, log"
    Public Function CompanysGetIDByName(ByVal name As String) As String Implements IService1.CompanysGetIDByName
        SyncLock ds
            Dim rows As List(Of DataRow) = Pick("companys", "companyname", name)
            If rows.Count = 0 Then Return ""
            Return CStr(rows(0)("id"))
        End SyncLock
    End Function

    Public Function CompanysInsert(ByVal companyname As String) As Boolean Implements IService1.CompanysInsert
        SyncLock ds
            Return Add("companys", "companyname", companyname, "tm", Now)
        End SyncLock
    End Function

    Public Function UsersGet(ByVal str As String) As DataTable Implements IService1.UsersGet
        SyncLock ds
            ' str is a where-string such as " cid='1' and id='2'".
            Return Copy("users", ds.Tables("users").Select(str))
        End SyncLock
    End Function

    Public Function UsersGetCid(ByVal cid As Integer) As DataTable Implements IService1.UsersGetCid
        SyncLock ds
            Return Copy("users", Pick("users", "cid", cid))
        End SyncLock
    End Function

    Public Function UsersExist(ByVal name As String, ByVal cid As Integer) As Boolean Implements IService1.UsersExist
        SyncLock ds
            Return Pick("users", "name", name, "cid", cid).Count > 0
        End SyncLock
    End Function

    Public Function UsersInsertinto(ByVal name As String, ByVal cid As Integer, ByVal pwd As String, ByVal isman As Integer) As Boolean Implements IService1.UsersInsertinto
        SyncLock ds
            Return Add("users", "name", name, "cid", cid, "pwd", pwd, "isman", isman, "typestr", "", "tm", Now)
        End SyncLock
    End Function

    Public Function UsersUpdate(ByVal id As Integer, ByVal name As String, ByVal pwd As String) As Boolean Implements IService1.UsersUpdate
        SyncLock ds
            Return Change("users", id, "name", name, "pwd", pwd)
        End SyncLock
    End Function

    Public Function UsersUpdateTypestr(ByVal id As Integer, ByVal typestr As String) As Boolean Implements IService1.UsersUpdateTypestr
        SyncLock ds
            Return Change("users", id, "typestr", typestr)
        End SyncLock
    End Function

    Public Function UsersDel(ByVal id As Integer) As Boolean Implements IService1.UsersDel
        SyncLock ds
            Return Remove("users", id)
        End SyncLock
    End Function

    Public Function UserLogin(ByVal name As String, ByVal cid As Integer, ByVal pwd As String) As String Implements IService1.UserLogin
        SyncLock ds
            Dim rows As List(Of DataRow) = Pick("users", "name", name, "cid", cid, "pwd", pwd)
            If rows.Count = 0 Then Return ""
            Return CStr(rows(0)("id"))
        End SyncLock
    End Function

    Public Function menusGet() As DataTable Implements IService1.menusGet
        SyncLock ds
            Return Copy("menus", ds.Tables("menus").Select("", "id"))
        End SyncLock
    End Function

    Public Function newstableGet(ByVal all As Boolean) As DataTable Implements IService1.newstableGet
        SyncLock ds
            ' Newest first; without all only the newest.
            Dim rows As New List(Of DataRow)(ds.Tables("news").Select("", "tm DESC, id DESC"))
            If Not all AndAlso rows.Count > 1 Then rows.RemoveRange(1, rows.Count - 1)
            Return Copy("news", rows)
        End SyncLock
    End Function

    Public Function userlogInsert(ByVal cid As Integer, ByVal uid As String, ByVal msg As String, ByVal mark As Integer, ByVal ip As String) As Boolean Implements IService1.userlogInsert
        SyncLock ds
            Return Add("userlog", "cid", cid, "uid", uid, "msg", msg, "mark", mark, "ip", ip, "tm", Now)
        End SyncLock
    End Function

    Public Function BackTm() As Date Implements IService1.BackTm
        Return Now
    End Function
#End Region
End Class
