' Declares the client-side WCF contract for calling a remote service about barcoded items, units,
' stock-in and stock-out records, warehouses and their movement records, users and their log,
' menus, companies, product types and suppliers. Each method is a synchronous request-reply
' operation. It is identified on the wire by its Action URI, and its reply is matched by a
' ReplyAction equal to that URI with Response appended. Most lookups come back as
' System.Data.DataTable. Every insert, update and delete, plus UsersExist, returns a Boolean whose
' meaning the service decides. The interface holds no state, so callers chain operations
' themselves, for example taking a row id from a returned table and passing it to a later update
' or delete.
Namespace ServiceReference1
    
    ''' <summary>
    ''' ConfigurationName links this contract to the client endpoint entry whose contract attribute
    ''' holds the same string. Changing either side alone leaves the channel without a matching
    ''' endpoint.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="ServiceReference1.IService1")>  _
    Public Interface IService1
        
        ''' <summary>
        ''' The service dispatches on the Action string, so each Action must match the server's
        ''' operation name exactly, including case. That is why mixed spellings such as
        ''' AllbarCodeDel and UntiltableInsert must stay as written. The cid parameter is a String
        ''' on the AllBarCode operations but an Integer on most others, so callers convert
        ''' accordingly.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AllBarCodeGet2", ReplyAction:="http://tempuri.org/IService1/AllBarCodeGet2Response")>  _
        Function AllBarCodeGet2(ByVal cid As String, ByVal type As Integer) As System.Data.DataTable
        
        ''' <summary>
        ''' Looks up one code and returns a single String rather than a table. The contract does not
        ''' define what an unknown code yields, so callers check the result before using it.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AllBarCodeGetByCode", ReplyAction:="http://tempuri.org/IService1/AllBarCodeGetByCodeResponse")>  _
        Function AllBarCodeGetByCode(ByVal cid As String, ByVal code As String) As String
        
        ''' <summary>
        ''' Parameter names become element names in the request message, so renaming any of these
        ''' thirteen parameters changes the message the server receives. Here uid is a String, while
        ''' the stock and warehouse operations take it as an Integer.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AllBarCodeInsert", ReplyAction:="http://tempuri.org/IService1/AllBarCodeInsertResponse")>  _
        Function AllBarCodeInsert(ByVal cid As String, ByVal uid As String, ByVal code As String, ByVal name As String, ByVal model As String, ByVal until As String, ByVal type As Integer, ByVal basemoney As Double, ByVal salemoney As Double, ByVal num As Integer, ByVal nonum As Integer, ByVal state As String, ByVal companyid As Integer) As Boolean
        
        ''' <summary>
        ''' Unlike the insert, this update carries no num or nonum, so those two quantities cannot
        ''' be changed through this call. The row is addressed by its Integer id, not by cid and
        ''' code.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AllBarCodeUpdate", ReplyAction:="http://tempuri.org/IService1/AllBarCodeUpdateResponse")>  _
        Function AllBarCodeUpdate(ByVal id As Integer, ByVal code As String, ByVal name As String, ByVal model As String, ByVal until As String, ByVal type As Integer, ByVal basemoney As Double, ByVal salemoney As Double, ByVal state As String, ByVal companyid As Integer) As Boolean
        
        ''' <summary>
        ''' Deletes by Integer id alone; no cid is sent, so the id by itself selects the row.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AllbarCodeDel", ReplyAction:="http://tempuri.org/IService1/AllbarCodeDelResponse")>  _
        Function AllbarCodeDel(ByVal id As Integer) As Boolean
        
        ''' <summary>
        ''' Same String cid as AllBarCodeGet2, filtered by an Integer companyid instead of a type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AllBarCodeGet3", ReplyAction:="http://tempuri.org/IService1/AllBarCodeGet3Response")>  _
        Function AllBarCodeGet3(ByVal cid As String, ByVal companyid As Integer) As System.Data.DataTable
        
        ''' <summary>
        ''' Unit operations take cid as an Integer, unlike the String cid of the AllBarCode
        ''' operations that also carry an until value.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UntilTableGet", ReplyAction:="http://tempuri.org/IService1/UntilTableGetResponse")>  _
        Function UntilTableGet(ByVal cid As Integer) As System.Data.DataTable
        
        ''' <summary>
        ''' The Action spells Untiltable with a lowercase t while the Get and Del operations use
        ''' UntilTable. Each spelling must be kept, or the call will not match its server operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UntiltableInsert", ReplyAction:="http://tempuri.org/IService1/UntiltableInsertResponse")>  _
        Function UntiltableInsert(ByVal cid As Integer, ByVal until As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UntiltableUpdate", ReplyAction:="http://tempuri.org/IService1/UntiltableUpdateResponse")>  _
        Function UntiltableUpdate(ByVal id As Integer, ByVal until As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UntilTableDel", ReplyAction:="http://tempuri.org/IService1/UntilTableDelResponse")>  _
        Function UntilTableDel(ByVal id As Integer) As Boolean
        
        ''' <summary>
        ''' Stock-in record: the caller supplies the time tm, and quantities travel as Integer num,
        ''' so fractional amounts cannot be sent. cid, uid and aid are Integers here.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/putinInsert", ReplyAction:="http://tempuri.org/IService1/putinInsertResponse")>  _
        Function putinInsert(ByVal cid As Integer, ByVal uid As Integer, ByVal code As String, ByVal aid As Integer, ByVal tm As Date, ByVal num As Integer) As Boolean
        
        ''' <summary>
        ''' Filters stock-in rows by the Integer cid and a code String, returning them as a
        ''' DataTable.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/putintableget", ReplyAction:="http://tempuri.org/IService1/putintablegetResponse")>  _
        Function putintableget(ByVal cid As Integer, ByVal code As String) As System.Data.DataTable
        
        ''' <summary>
        ''' Returns a String rather than a Boolean for the existence check, so callers interpret the
        ''' text the service sends back.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/putintableexistcode", ReplyAction:="http://tempuri.org/IService1/putintableexistcodeResponse")>  _
        Function putintableexistcode(ByVal cid As Integer, ByVal code As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/putintableDel", ReplyAction:="http://tempuri.org/IService1/putintableDelResponse")>  _
        Function putintableDel(ByVal id As Integer) As Boolean
        
        ''' <summary>
        ''' Takes exactly the same parameters as putinInsert, so a caller moves between recording
        ''' stock in and stock out by choosing the operation alone.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/PutOutTableInsert", ReplyAction:="http://tempuri.org/IService1/PutOutTableInsertResponse")>  _
        Function PutOutTableInsert(ByVal cid As Integer, ByVal uid As Integer, ByVal code As String, ByVal aid As Integer, ByVal tm As Date, ByVal num As Integer) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/PutOutTableget", ReplyAction:="http://tempuri.org/IService1/PutOutTablegetResponse")>  _
        Function PutOutTableget(ByVal cid As Integer, ByVal code As String) As System.Data.DataTable
        
        ''' <summary>
        ''' Mirrors putintableexistcode for stock-out rows and returns a String in the same way.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/PutOutTableexistcode", ReplyAction:="http://tempuri.org/IService1/PutOutTableexistcodeResponse")>  _
        Function PutOutTableexistcode(ByVal cid As Integer, ByVal code As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/PutOutTableDel", ReplyAction:="http://tempuri.org/IService1/PutOutTableDelResponse")>  _
        Function PutOutTableDel(ByVal id As Integer) As Boolean
        
        ''' <summary>
        ''' Warehouse rows for one Integer cid. Their ids feed the wid parameter of the movement and
        ''' stock operations below.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/WarehouseGet", ReplyAction:="http://tempuri.org/IService1/WarehouseGetResponse")>  _
        Function WarehouseGet(ByVal cid As Integer) As System.Data.DataTable
        
        ''' <summary>
        ''' Insert is scoped by cid, while WarehouseUpdate and WarehouseDel address a row by id
        ''' only.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/WarehouseInsert", ReplyAction:="http://tempuri.org/IService1/WarehouseInsertResponse")>  _
        Function WarehouseInsert(ByVal cid As Integer, ByVal name As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal address As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/WarehouseUpdate", ReplyAction:="http://tempuri.org/IService1/WarehouseUpdateResponse")>  _
        Function WarehouseUpdate(ByVal id As Integer, ByVal name As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal address As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/WarehouseDel", ReplyAction:="http://tempuri.org/IService1/WarehouseDelResponse")>  _
        Function WarehouseDel(ByVal id As Integer) As Boolean
        
        ''' <summary>
        ''' Records a warehouse inbound movement with all-Integer keys: pid, the warehouse wid, the
        ''' quantity num and the user uid.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/wmapsInsert", ReplyAction:="http://tempuri.org/IService1/wmapsInsertResponse")>  _
        Function wmapsInsert(ByVal cid As Integer, ByVal pid As Integer, ByVal wid As Integer, ByVal num As Integer, ByVal uid As Integer) As Boolean
        
        ''' <summary>
        ''' Queries movements for one warehouse between startm and endtm. Whether the bounds are
        ''' inclusive is decided by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/wmapsGet", ReplyAction:="http://tempuri.org/IService1/wmapsGetResponse")>  _
        Function wmapsGet(ByVal cid As Integer, ByVal wid As Integer, ByVal startm As Date, ByVal endtm As Date) As System.Data.DataTable
        
        ''' <summary>
        ''' Outbound counterpart of wmapsInsert with an identical parameter list.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/woutmapsInsert", ReplyAction:="http://tempuri.org/IService1/woutmapsInsertResponse")>  _
        Function woutmapsInsert(ByVal cid As Integer, ByVal pid As Integer, ByVal wid As Integer, ByVal num As Integer, ByVal uid As Integer) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/woutmapsGet", ReplyAction:="http://tempuri.org/IService1/woutmapsGetResponse")>  _
        Function woutmapsGet(ByVal cid As Integer, ByVal wid As Integer, ByVal startm As Date, ByVal endtm As Date) As System.Data.DataTable
        
        ''' <summary>
        ''' Returns stock for one cid and warehouse wid as a DataTable, with no date range.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/wstockGet", ReplyAction:="http://tempuri.org/IService1/wstockGetResponse")>  _
        Function wstockGet(ByVal cid As Integer, ByVal wid As Integer) As System.Data.DataTable
        
        ''' <summary>
        ''' Takes an Integer and returns a String produced by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetData", ReplyAction:="http://tempuri.org/IService1/GetDataResponse")>  _
        Function GetData(ByVal value As Integer) As String
        
        ''' <summary>
        ''' CompositeType is serialized in both directions, so its data contract must match the
        ''' server's for the round trip to succeed.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/GetDataUsingDataContract", ReplyAction:="http://tempuri.org/IService1/GetDataUsingDataContractResponse")>  _
        Function GetDataUsingDataContract(ByVal composite As CompositeType) As CompositeType
        
        ''' <summary>
        ''' Takes no arguments and returns a Date produced by the service, not one read from the
        ''' client's clock.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/BackTm", ReplyAction:="http://tempuri.org/IService1/BackTmResponse")>  _
        Function BackTm() As Date
        
        ''' <summary>
        ''' A single Boolean all is the only filter sent for this query.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/newstableGet", ReplyAction:="http://tempuri.org/IService1/newstableGetResponse")>  _
        Function newstableGet(ByVal all As Boolean) As System.Data.DataTable
        
        ''' <summary>
        ''' Here uid is a String and the caller passes its own ip value; mark is an Integer whose
        ''' meaning the service defines.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/userlogInsert", ReplyAction:="http://tempuri.org/IService1/userlogInsertResponse")>  _
        Function userlogInsert(ByVal cid As Integer, ByVal uid As String, ByVal msg As String, ByVal mark As Integer, ByVal ip As String) As Boolean
        
        ''' <summary>
        ''' Identifies the user by Integer id and sends name and pwd together in one message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UsersUpdate", ReplyAction:="http://tempuri.org/IService1/UsersUpdateResponse")>  _
        Function UsersUpdate(ByVal id As Integer, ByVal name As String, ByVal pwd As String) As Boolean
        
        ''' <summary>
        ''' Changes only the typestr String of the user with this id.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UsersUpdateTypestr", ReplyAction:="http://tempuri.org/IService1/UsersUpdateTypestrResponse")>  _
        Function UsersUpdateTypestr(ByVal id As Integer, ByVal typestr As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UsersDel", ReplyAction:="http://tempuri.org/IService1/UsersDelResponse")>  _
        Function UsersDel(ByVal id As Integer) As Boolean
        
        ''' <summary>
        ''' Lists the users of one Integer cid, while UsersGet below takes a free String instead.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UsersGetCid", ReplyAction:="http://tempuri.org/IService1/UsersGetCidResponse")>  _
        Function UsersGetCid(ByVal cid As Integer) As System.Data.DataTable
        
        ''' <summary>
        ''' isman is an Integer, not a Boolean, so callers pass a number the service interprets.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UsersInsertinto", ReplyAction:="http://tempuri.org/IService1/UsersInsertintoResponse")>  _
        Function UsersInsertinto(ByVal name As String, ByVal cid As Integer, ByVal pwd As String, ByVal isman As Integer) As Boolean
        
        ''' <summary>
        ''' Checks a name within one cid and returns a Boolean, so it can be called before
        ''' UsersInsertinto to look for an existing name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UsersExist", ReplyAction:="http://tempuri.org/IService1/UsersExistResponse")>  _
        Function UsersExist(ByVal name As String, ByVal cid As Integer) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UsersGet", ReplyAction:="http://tempuri.org/IService1/UsersGetResponse")>  _
        Function UsersGet(ByVal str As String) As System.Data.DataTable
        
        ''' <summary>
        ''' Login returns a String rather than a Boolean, leaving the caller to interpret whatever
        ''' the service reports.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/UserLogin", ReplyAction:="http://tempuri.org/IService1/UserLoginResponse")>  _
        Function UserLogin(ByVal name As String, ByVal cid As Integer, ByVal pwd As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/menusGet", ReplyAction:="http://tempuri.org/IService1/menusGetResponse")>  _
        Function menusGet() As System.Data.DataTable
        
        ''' <summary>
        ''' Returns the company id as a String, although CompanysUpdate takes an Integer id, so
        ''' callers convert between the two.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/CompanysGetIDByName", ReplyAction:="http://tempuri.org/IService1/CompanysGetIDByNameResponse")>  _
        Function CompanysGetIDByName(ByVal name As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/CompanysInsert", ReplyAction:="http://tempuri.org/IService1/CompanysInsertResponse")>  _
        Function CompanysInsert(ByVal companyname As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/CompanysUpdate", ReplyAction:="http://tempuri.org/IService1/CompanysUpdateResponse")>  _
        Function CompanysUpdate(ByVal id As Integer, ByVal companyname As String) As Boolean
        
        ''' <summary>
        ''' The product type operations key by a String uid, and their update and delete take a
        ''' String id, unlike the Integer ids used elsewhere.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ProducttypeGet", ReplyAction:="http://tempuri.org/IService1/ProducttypeGetResponse")>  _
        Function ProducttypeGet(ByVal uid As String) As System.Data.DataTable
        
        ''' <summary>
        ''' pid, sort and mark are Integers passed as given; ordering and nesting rules are left to
        ''' the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/producttypeInsert", ReplyAction:="http://tempuri.org/IService1/producttypeInsertResponse")>  _
        Function producttypeInsert(ByVal uid As String, ByVal name As String, ByVal pid As Integer, ByVal sort As Integer, ByVal mark As Integer) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ProducttypeUpdate", ReplyAction:="http://tempuri.org/IService1/ProducttypeUpdateResponse")>  _
        Function ProducttypeUpdate(ByVal id As String, ByVal name As String, ByVal pid As Integer, ByVal sort As Integer, ByVal mark As Integer) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/ProducttypeDel", ReplyAction:="http://tempuri.org/IService1/ProducttypeDelResponse")>  _
        Function ProducttypeDel(ByVal id As String) As Boolean
        
        ''' <summary>
        ''' Supplier operations follow the warehouse pattern: list and insert by Integer cid, update
        ''' and delete by Integer id.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/SupplierTableGet", ReplyAction:="http://tempuri.org/IService1/SupplierTableGetResponse")>  _
        Function SupplierTableGet(ByVal cid As Integer) As System.Data.DataTable
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/SupplierInsert", ReplyAction:="http://tempuri.org/IService1/SupplierInsertResponse")>  _
        Function SupplierInsert(ByVal cid As Integer, ByVal companyname As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal email As String, ByVal address As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/SupplierUpdate", ReplyAction:="http://tempuri.org/IService1/SupplierUpdateResponse")>  _
        Function SupplierUpdate(ByVal id As Integer, ByVal companyname As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal email As String, ByVal address As String) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/SupplierDel", ReplyAction:="http://tempuri.org/IService1/SupplierDelResponse")>  _
        Function SupplierDel(ByVal id As Integer) As Boolean
        
        ''' <summary>
        ''' Changes only the Integer type of one AllBarCode row, leaving the other fields that
        ''' AllBarCodeUpdate sends untouched by this call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AllBarcodeUpdateType", ReplyAction:="http://tempuri.org/IService1/AllBarcodeUpdateTypeResponse")>  _
        Function AllBarcodeUpdateType(ByVal id As Integer, ByVal type As Integer) As Boolean
        
        ''' <summary>
        ''' Several codes are passed as one String str. Its format is whatever the service parses,
        ''' and the matches come back as one DataTable.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AllbarCodeGetBycodeMul", ReplyAction:="http://tempuri.org/IService1/AllbarCodeGetBycodeMulResponse")>  _
        Function AllbarCodeGetBycodeMul(ByVal cid As String, ByVal str As String) As System.Data.DataTable
        
        ''' <summary>
        ''' The simplest AllBarCode query, filtered only by the String cid.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/IService1/AllBarCodeGet", ReplyAction:="http://tempuri.org/IService1/AllBarCodeGetResponse")>  _
        Function AllBarCodeGet(ByVal cid As String) As System.Data.DataTable
    End Interface
End Namespace
