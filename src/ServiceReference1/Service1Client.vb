' Exposes the remote service's operations to the rest of the program as ordinary synchronous
' method calls on one client object. Each constructor settles how the endpoint is found: from
' configuration, from a named configuration entry with an optional replacement address, or from a
' binding and address given in code. Every operation method passes its arguments unchanged to the
' base class's channel and returns the reply as is, whether a Boolean, a String, a Date or a
' DataTable. The channel is the only state the methods share. It is opened on first use, so the
' endpoint cannot change once any operation has run, and a communication fault on one call leaves
' the whole client unusable until a new one is created.
Option Strict On
Option Explicit On


Namespace ServiceReference1
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over every member of this type, so stepping into
    ''' an operation call never stops inside it. The class both derives from ClientBase over the
    ''' contract and implements that contract, which lets callers hold it as IService1 and
    ''' substitute another implementation.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class Service1Client
        Inherits System.ServiceModel.ClientBase(Of IxriNo.ServiceReference1.IService1)
        Implements IxriNo.ServiceReference1.IService1
        
        ''' <summary>
        ''' Reads the client endpoint for the IService1 contract from the application configuration.
        ''' ClientBase throws if no endpoint, or more than one, is configured for the contract; in
        ''' that case the named overload below is required.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' endpointConfigurationName must match the name of a client endpoint entry in
        ''' configuration, and both the binding and the address are taken from that entry.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the configured binding but replaces its address with remoteAddress. An address
        ''' string that is not a valid URI fails here at construction rather than at the first call.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload but takes a ready EndpointAddress, which can also carry
        ''' identity and headers for the endpoint.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration. Settings such as timeouts and message size limits must already
        ''' be on the binding, because they cannot be changed once the channel opens.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Like every operation below, this blocks until the service replies. The first access to
        ''' MyBase.Channel creates and opens the channel, and communication errors, timeouts and
        ''' service faults surface here as exceptions rather than as an empty or Nothing result.
        ''' Note that cid is a String in the AllBarCode operations but an Integer in most others, so
        ''' callers convert to match each signature.
        ''' </summary>
        Public Function AllBarCodeGet2(ByVal cid As String, ByVal type As Integer) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.AllBarCodeGet2
            Return MyBase.Channel.AllBarCodeGet2(cid, type)
        End Function
        
        ''' <summary>
        ''' The String reply is handed back untouched, and any parsing of it is left to the caller.
        ''' </summary>
        Public Function AllBarCodeGetByCode(ByVal cid As String, ByVal code As String) As String Implements IxriNo.ServiceReference1.IService1.AllBarCodeGetByCode
            Return MyBase.Channel.AllBarCodeGetByCode(cid, code)
        End Function
        
        ''' <summary>
        ''' The thirteen arguments go out positionally in the contract's order. Several neighbours
        ''' share a type, such as basemoney and salemoney or num and nonum, so swapping two of them
        ''' still compiles under Option Strict and nothing here catches it.
        ''' </summary>
        Public Function AllBarCodeInsert(ByVal cid As String, ByVal uid As String, ByVal code As String, ByVal name As String, ByVal model As String, ByVal until As String, ByVal type As Integer, ByVal basemoney As Double, ByVal salemoney As Double, ByVal num As Integer, ByVal nonum As Integer, ByVal state As String, ByVal companyid As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.AllBarCodeInsert
            Return MyBase.Channel.AllBarCodeInsert(cid, uid, code, name, model, until, type, basemoney, salemoney, num, nonum, state, companyid)
        End Function
        
        ''' <summary>
        ''' Unlike the insert, this identifies the record by an Integer id and carries no cid, uid,
        ''' num or nonum, so those values cannot be changed through this call.
        ''' </summary>
        Public Function AllBarCodeUpdate(ByVal id As Integer, ByVal code As String, ByVal name As String, ByVal model As String, ByVal until As String, ByVal type As Integer, ByVal basemoney As Double, ByVal salemoney As Double, ByVal state As String, ByVal companyid As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.AllBarCodeUpdate
            Return MyBase.Channel.AllBarCodeUpdate(id, code, name, model, until, type, basemoney, salemoney, state, companyid)
        End Function
        
        ''' <summary>
        ''' The Implements clause, not the method's own name, ties this method to the contract, so
        ''' the mixed casing must stay exactly as written in the Implements target.
        ''' </summary>
        Public Function AllbarCodeDel(ByVal id As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.AllbarCodeDel
            Return MyBase.Channel.AllbarCodeDel(id)
        End Function
        
        ''' <summary>
        ''' Has the same shape as AllBarCodeGet2, but the second Integer is companyid rather than
        ''' type, and it calls a separate service operation.
        ''' </summary>
        Public Function AllBarCodeGet3(ByVal cid As String, ByVal companyid As Integer) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.AllBarCodeGet3
            Return MyBase.Channel.AllBarCodeGet3(cid, companyid)
        End Function
        
        Public Function UntilTableGet(ByVal cid As Integer) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.UntilTableGet
            Return MyBase.Channel.UntilTableGet(cid)
        End Function
        
        ''' <summary>
        ''' Insert is keyed by cid, while UntiltableUpdate and UntilTableDel take a row id instead.
        ''' </summary>
        Public Function UntiltableInsert(ByVal cid As Integer, ByVal until As String) As Boolean Implements IxriNo.ServiceReference1.IService1.UntiltableInsert
            Return MyBase.Channel.UntiltableInsert(cid, until)
        End Function
        
        Public Function UntiltableUpdate(ByVal id As Integer, ByVal until As String) As Boolean Implements IxriNo.ServiceReference1.IService1.UntiltableUpdate
            Return MyBase.Channel.UntiltableUpdate(id, until)
        End Function
        
        Public Function UntilTableDel(ByVal id As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.UntilTableDel
            Return MyBase.Channel.UntilTableDel(id)
        End Function
        
        ''' <summary>
        ''' tm travels through the contract's serializer, so its Kind (local, UTC or unspecified)
        ''' decides how the time is written on the wire.
        ''' </summary>
        Public Function putinInsert(ByVal cid As Integer, ByVal uid As Integer, ByVal code As String, ByVal aid As Integer, ByVal tm As Date, ByVal num As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.putinInsert
            Return MyBase.Channel.putinInsert(cid, uid, code, aid, tm, num)
        End Function
        
        Public Function putintableget(ByVal cid As Integer, ByVal code As String) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.putintableget
            Return MyBase.Channel.putintableget(cid, code)
        End Function
        
        ''' <summary>
        ''' Returns a String, not a Boolean, so a caller testing for existence must compare against
        ''' whatever text the service sends back.
        ''' </summary>
        Public Function putintableexistcode(ByVal cid As Integer, ByVal code As String) As String Implements IxriNo.ServiceReference1.IService1.putintableexistcode
            Return MyBase.Channel.putintableexistcode(cid, code)
        End Function
        
        Public Function putintableDel(ByVal id As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.putintableDel
            Return MyBase.Channel.putintableDel(id)
        End Function
        
        ''' <summary>
        ''' Mirrors putinInsert argument for argument; only the target operation differs, so the two
        ''' can be called with the same values.
        ''' </summary>
        Public Function PutOutTableInsert(ByVal cid As Integer, ByVal uid As Integer, ByVal code As String, ByVal aid As Integer, ByVal tm As Date, ByVal num As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.PutOutTableInsert
            Return MyBase.Channel.PutOutTableInsert(cid, uid, code, aid, tm, num)
        End Function
        
        Public Function PutOutTableget(ByVal cid As Integer, ByVal code As String) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.PutOutTableget
            Return MyBase.Channel.PutOutTableget(cid, code)
        End Function
        
        Public Function PutOutTableexistcode(ByVal cid As Integer, ByVal code As String) As String Implements IxriNo.ServiceReference1.IService1.PutOutTableexistcode
            Return MyBase.Channel.PutOutTableexistcode(cid, code)
        End Function
        
        Public Function PutOutTableDel(ByVal id As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.PutOutTableDel
            Return MyBase.Channel.PutOutTableDel(id)
        End Function
        
        Public Function WarehouseGet(ByVal cid As Integer) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.WarehouseGet
            Return MyBase.Channel.WarehouseGet(cid)
        End Function
        
        ''' <summary>
        ''' Insert and WarehouseUpdate share the same five text fields, but their first Integer is
        ''' cid here and the row id there. Passing one where the other is expected still compiles.
        ''' </summary>
        Public Function WarehouseInsert(ByVal cid As Integer, ByVal name As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal address As String) As Boolean Implements IxriNo.ServiceReference1.IService1.WarehouseInsert
            Return MyBase.Channel.WarehouseInsert(cid, name, phone, fax, username, address)
        End Function
        
        Public Function WarehouseUpdate(ByVal id As Integer, ByVal name As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal address As String) As Boolean Implements IxriNo.ServiceReference1.IService1.WarehouseUpdate
            Return MyBase.Channel.WarehouseUpdate(id, name, phone, fax, username, address)
        End Function
        
        Public Function WarehouseDel(ByVal id As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.WarehouseDel
            Return MyBase.Channel.WarehouseDel(id)
        End Function
        
        ''' <summary>
        ''' All five arguments are Integers, so any ordering mistake compiles and is passed on as
        ''' sent.
        ''' </summary>
        Public Function wmapsInsert(ByVal cid As Integer, ByVal pid As Integer, ByVal wid As Integer, ByVal num As Integer, ByVal uid As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.wmapsInsert
            Return MyBase.Channel.wmapsInsert(cid, pid, wid, num, uid)
        End Function
        
        ''' <summary>
        ''' startm and endtm are forwarded without checking that startm comes before endtm; any such
        ''' check belongs to the service.
        ''' </summary>
        Public Function wmapsGet(ByVal cid As Integer, ByVal wid As Integer, ByVal startm As Date, ByVal endtm As Date) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.wmapsGet
            Return MyBase.Channel.wmapsGet(cid, wid, startm, endtm)
        End Function
        
        ''' <summary>
        ''' Takes the same five Integers in the same order as wmapsInsert but calls a separate
        ''' operation.
        ''' </summary>
        Public Function woutmapsInsert(ByVal cid As Integer, ByVal pid As Integer, ByVal wid As Integer, ByVal num As Integer, ByVal uid As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.woutmapsInsert
            Return MyBase.Channel.woutmapsInsert(cid, pid, wid, num, uid)
        End Function
        
        Public Function woutmapsGet(ByVal cid As Integer, ByVal wid As Integer, ByVal startm As Date, ByVal endtm As Date) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.woutmapsGet
            Return MyBase.Channel.woutmapsGet(cid, wid, startm, endtm)
        End Function
        
        Public Function wstockGet(ByVal cid As Integer, ByVal wid As Integer) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.wstockGet
            Return MyBase.Channel.wstockGet(cid, wid)
        End Function
        
        Public Function GetData(ByVal value As Integer) As String Implements IxriNo.ServiceReference1.IService1.GetData
            Return MyBase.Channel.GetData(value)
        End Function
        
        ''' <summary>
        ''' CompositeType is sent and returned through data contract serialization, so the returned
        ''' object is a new instance and changes made by the service do not appear in the argument.
        ''' </summary>
        Public Function GetDataUsingDataContract(ByVal composite As CompositeType) As CompositeType Implements IxriNo.ServiceReference1.IService1.GetDataUsingDataContract
            Return MyBase.Channel.GetDataUsingDataContract(composite)
        End Function
        
        ''' <summary>
        ''' Takes no arguments. MyBase.Channel.BackTm is called without parentheses, which Visual
        ''' Basic allows for parameterless members.
        ''' </summary>
        Public Function BackTm() As Date Implements IxriNo.ServiceReference1.IService1.BackTm
            Return MyBase.Channel.BackTm
        End Function
        
        ''' <summary>
        ''' The Boolean all is passed straight through, and how it changes the returned rows is
        ''' decided by the service.
        ''' </summary>
        Public Function newstableGet(ByVal all As Boolean) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.newstableGet
            Return MyBase.Channel.newstableGet(all)
        End Function
        
        ''' <summary>
        ''' uid is a String here, while putinInsert, wmapsInsert and similar operations take uid as
        ''' an Integer.
        ''' </summary>
        Public Function userlogInsert(ByVal cid As Integer, ByVal uid As String, ByVal msg As String, ByVal mark As Integer, ByVal ip As String) As Boolean Implements IxriNo.ServiceReference1.IService1.userlogInsert
            Return MyBase.Channel.userlogInsert(cid, uid, msg, mark, ip)
        End Function
        
        Public Function UsersUpdate(ByVal id As Integer, ByVal name As String, ByVal pwd As String) As Boolean Implements IxriNo.ServiceReference1.IService1.UsersUpdate
            Return MyBase.Channel.UsersUpdate(id, name, pwd)
        End Function
        
        Public Function UsersUpdateTypestr(ByVal id As Integer, ByVal typestr As String) As Boolean Implements IxriNo.ServiceReference1.IService1.UsersUpdateTypestr
            Return MyBase.Channel.UsersUpdateTypestr(id, typestr)
        End Function
        
        Public Function UsersDel(ByVal id As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.UsersDel
            Return MyBase.Channel.UsersDel(id)
        End Function
        
        Public Function UsersGetCid(ByVal cid As Integer) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.UsersGetCid
            Return MyBase.Channel.UsersGetCid(cid)
        End Function
        
        ''' <summary>
        ''' isman is an Integer, not a Boolean, so any Integer value is accepted and forwarded.
        ''' </summary>
        Public Function UsersInsertinto(ByVal name As String, ByVal cid As Integer, ByVal pwd As String, ByVal isman As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.UsersInsertinto
            Return MyBase.Channel.UsersInsertinto(name, cid, pwd, isman)
        End Function
        
        ''' <summary>
        ''' Unlike the existcode lookups, which return text, this returns a Boolean directly.
        ''' </summary>
        Public Function UsersExist(ByVal name As String, ByVal cid As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.UsersExist
            Return MyBase.Channel.UsersExist(name, cid)
        End Function
        
        Public Function UsersGet(ByVal str As String) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.UsersGet
            Return MyBase.Channel.UsersGet(str)
        End Function
        
        ''' <summary>
        ''' The login result comes back as a String whose content is set by the service, so callers
        ''' must interpret that text themselves.
        ''' </summary>
        Public Function UserLogin(ByVal name As String, ByVal cid As Integer, ByVal pwd As String) As String Implements IxriNo.ServiceReference1.IService1.UserLogin
            Return MyBase.Channel.UserLogin(name, cid, pwd)
        End Function
        
        Public Function menusGet() As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.menusGet
            Return MyBase.Channel.menusGet
        End Function
        
        ''' <summary>
        ''' Returns the id as a String, while CompanysUpdate takes an Integer id, so callers must
        ''' convert the reply and handle one that does not parse.
        ''' </summary>
        Public Function CompanysGetIDByName(ByVal name As String) As String Implements IxriNo.ServiceReference1.IService1.CompanysGetIDByName
            Return MyBase.Channel.CompanysGetIDByName(name)
        End Function
        
        Public Function CompanysInsert(ByVal companyname As String) As Boolean Implements IxriNo.ServiceReference1.IService1.CompanysInsert
            Return MyBase.Channel.CompanysInsert(companyname)
        End Function
        
        Public Function CompanysUpdate(ByVal id As Integer, ByVal companyname As String) As Boolean Implements IxriNo.ServiceReference1.IService1.CompanysUpdate
            Return MyBase.Channel.CompanysUpdate(id, companyname)
        End Function
        
        Public Function ProducttypeGet(ByVal uid As String) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.ProducttypeGet
            Return MyBase.Channel.ProducttypeGet(uid)
        End Function
        
        Public Function producttypeInsert(ByVal uid As String, ByVal name As String, ByVal pid As Integer, ByVal sort As Integer, ByVal mark As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.producttypeInsert
            Return MyBase.Channel.producttypeInsert(uid, name, pid, sort, mark)
        End Function
        
        ''' <summary>
        ''' ProducttypeUpdate and ProducttypeDel take id as a String, unlike the Integer ids in the
        ''' Warehouse, Supplier and Users operations.
        ''' </summary>
        Public Function ProducttypeUpdate(ByVal id As String, ByVal name As String, ByVal pid As Integer, ByVal sort As Integer, ByVal mark As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.ProducttypeUpdate
            Return MyBase.Channel.ProducttypeUpdate(id, name, pid, sort, mark)
        End Function
        
        Public Function ProducttypeDel(ByVal id As String) As Boolean Implements IxriNo.ServiceReference1.IService1.ProducttypeDel
            Return MyBase.Channel.ProducttypeDel(id)
        End Function
        
        Public Function SupplierTableGet(ByVal cid As Integer) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.SupplierTableGet
            Return MyBase.Channel.SupplierTableGet(cid)
        End Function
        
        Public Function SupplierInsert(ByVal cid As Integer, ByVal companyname As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal email As String, ByVal address As String) As Boolean Implements IxriNo.ServiceReference1.IService1.SupplierInsert
            Return MyBase.Channel.SupplierInsert(cid, companyname, phone, fax, username, email, address)
        End Function
        
        Public Function SupplierUpdate(ByVal id As Integer, ByVal companyname As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal email As String, ByVal address As String) As Boolean Implements IxriNo.ServiceReference1.IService1.SupplierUpdate
            Return MyBase.Channel.SupplierUpdate(id, companyname, phone, fax, username, email, address)
        End Function
        
        Public Function SupplierDel(ByVal id As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.SupplierDel
            Return MyBase.Channel.SupplierDel(id)
        End Function
        
        ''' <summary>
        ''' Changes only type for the given row id. Unlike AllBarCodeUpdate, it leaves the other
        ''' fields as they are because they are never sent.
        ''' </summary>
        Public Function AllBarcodeUpdateType(ByVal id As Integer, ByVal type As Integer) As Boolean Implements IxriNo.ServiceReference1.IService1.AllBarcodeUpdateType
            Return MyBase.Channel.AllBarcodeUpdateType(id, type)
        End Function
        
        ''' <summary>
        ''' str is forwarded unchanged along with cid, and any splitting or matching of its contents
        ''' happens in the service.
        ''' </summary>
        Public Function AllbarCodeGetBycodeMul(ByVal cid As String, ByVal str As String) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.AllbarCodeGetBycodeMul
            Return MyBase.Channel.AllbarCodeGetBycodeMul(cid, str)
        End Function
        
        ''' <summary>
        ''' Takes only cid. AllBarCodeGet2 and AllBarCodeGet3 add a second Integer argument and call
        ''' separate operations.
        ''' </summary>
        Public Function AllBarCodeGet(ByVal cid As String) As System.Data.DataTable Implements IxriNo.ServiceReference1.IService1.AllBarCodeGet
            Return MyBase.Channel.AllBarCodeGet(cid)
        End Function
    End Class
End Namespace
