' Stand-in for the service's contract: the operations that the program calls, with the names and
' types of src/ServiceReference1/IService1.vb, so that it meets the client's contract on the wire
' (default Name IService1, Namespace http://tempuri.org/).
Imports System.ServiceModel

<ServiceContract()>
Public Interface IService1
    <OperationContract()> Function AllBarCodeGet(ByVal cid As String) As DataTable
    <OperationContract()> Function AllBarCodeGet2(ByVal cid As String, ByVal type As Integer) As DataTable
    <OperationContract()> Function AllBarCodeGet3(ByVal cid As String, ByVal companyid As Integer) As DataTable
    <OperationContract()> Function AllBarCodeGetByCode(ByVal cid As String, ByVal code As String) As String
    <OperationContract()> Function AllbarCodeGetBycodeMul(ByVal cid As String, ByVal str As String) As DataTable
    <OperationContract()> Function AllBarCodeInsert(ByVal cid As String, ByVal uid As String, ByVal code As String, ByVal name As String, ByVal model As String, ByVal until As String, ByVal type As Integer, ByVal basemoney As Double, ByVal salemoney As Double, ByVal num As Integer, ByVal nonum As Integer, ByVal state As String, ByVal companyid As Integer) As Boolean
    <OperationContract()> Function AllBarCodeUpdate(ByVal id As Integer, ByVal code As String, ByVal name As String, ByVal model As String, ByVal until As String, ByVal type As Integer, ByVal basemoney As Double, ByVal salemoney As Double, ByVal state As String, ByVal companyid As Integer) As Boolean
    <OperationContract()> Function AllBarcodeUpdateType(ByVal id As Integer, ByVal type As Integer) As Boolean
    <OperationContract()> Function AllbarCodeDel(ByVal id As Integer) As Boolean

    <OperationContract()> Function UntilTableGet(ByVal cid As Integer) As DataTable
    <OperationContract()> Function UntiltableInsert(ByVal cid As Integer, ByVal until As String) As Boolean
    <OperationContract()> Function UntiltableUpdate(ByVal id As Integer, ByVal until As String) As Boolean
    <OperationContract()> Function UntilTableDel(ByVal id As Integer) As Boolean

    <OperationContract()> Function SupplierTableGet(ByVal cid As Integer) As DataTable
    <OperationContract()> Function SupplierInsert(ByVal cid As Integer, ByVal companyname As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal email As String, ByVal address As String) As Boolean
    <OperationContract()> Function SupplierUpdate(ByVal id As Integer, ByVal companyname As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal email As String, ByVal address As String) As Boolean
    <OperationContract()> Function SupplierDel(ByVal id As Integer) As Boolean

    <OperationContract()> Function WarehouseGet(ByVal cid As Integer) As DataTable
    <OperationContract()> Function WarehouseInsert(ByVal cid As Integer, ByVal name As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal address As String) As Boolean
    <OperationContract()> Function WarehouseUpdate(ByVal id As Integer, ByVal name As String, ByVal phone As String, ByVal fax As String, ByVal username As String, ByVal address As String) As Boolean
    <OperationContract()> Function WarehouseDel(ByVal id As Integer) As Boolean

    <OperationContract()> Function wstockGet(ByVal cid As Integer, ByVal wid As Integer) As DataTable
    <OperationContract()> Function wmapsInsert(ByVal cid As Integer, ByVal pid As Integer, ByVal wid As Integer, ByVal num As Integer, ByVal uid As Integer) As Boolean
    <OperationContract()> Function wmapsGet(ByVal cid As Integer, ByVal wid As Integer, ByVal startm As Date, ByVal endtm As Date) As DataTable
    <OperationContract()> Function woutmapsInsert(ByVal cid As Integer, ByVal pid As Integer, ByVal wid As Integer, ByVal num As Integer, ByVal uid As Integer) As Boolean
    <OperationContract()> Function woutmapsGet(ByVal cid As Integer, ByVal wid As Integer, ByVal startm As Date, ByVal endtm As Date) As DataTable

    <OperationContract()> Function putinInsert(ByVal cid As Integer, ByVal uid As Integer, ByVal code As String, ByVal aid As Integer, ByVal tm As Date, ByVal num As Integer) As Boolean
    <OperationContract()> Function putintableget(ByVal cid As Integer, ByVal code As String) As DataTable
    <OperationContract()> Function PutOutTableInsert(ByVal cid As Integer, ByVal uid As Integer, ByVal code As String, ByVal aid As Integer, ByVal tm As Date, ByVal num As Integer) As Boolean
    <OperationContract()> Function PutOutTableget(ByVal cid As Integer, ByVal code As String) As DataTable
    <OperationContract()> Function putintableDel(ByVal id As Integer) As Boolean
    <OperationContract()> Function PutOutTableDel(ByVal id As Integer) As Boolean

    <OperationContract()> Function ProducttypeGet(ByVal uid As String) As DataTable
    <OperationContract()> Function producttypeInsert(ByVal uid As String, ByVal name As String, ByVal pid As Integer, ByVal sort As Integer, ByVal mark As Integer) As Boolean
    <OperationContract()> Function ProducttypeUpdate(ByVal id As String, ByVal name As String, ByVal pid As Integer, ByVal sort As Integer, ByVal mark As Integer) As Boolean
    <OperationContract()> Function ProducttypeDel(ByVal id As String) As Boolean

    <OperationContract()> Function CompanysGetIDByName(ByVal name As String) As String
    <OperationContract()> Function CompanysInsert(ByVal companyname As String) As Boolean

    <OperationContract()> Function UsersGet(ByVal str As String) As DataTable
    <OperationContract()> Function UsersGetCid(ByVal cid As Integer) As DataTable
    <OperationContract()> Function UsersExist(ByVal name As String, ByVal cid As Integer) As Boolean
    <OperationContract()> Function UsersInsertinto(ByVal name As String, ByVal cid As Integer, ByVal pwd As String, ByVal isman As Integer) As Boolean
    <OperationContract()> Function UsersUpdate(ByVal id As Integer, ByVal name As String, ByVal pwd As String) As Boolean
    <OperationContract()> Function UsersUpdateTypestr(ByVal id As Integer, ByVal typestr As String) As Boolean
    <OperationContract()> Function UsersDel(ByVal id As Integer) As Boolean
    <OperationContract()> Function UserLogin(ByVal name As String, ByVal cid As Integer, ByVal pwd As String) As String

    <OperationContract()> Function menusGet() As DataTable
    <OperationContract()> Function newstableGet(ByVal all As Boolean) As DataTable
    <OperationContract()> Function userlogInsert(ByVal cid As Integer, ByVal uid As String, ByVal msg As String, ByVal mark As Integer, ByVal ip As String) As Boolean
    <OperationContract()> Function BackTm() As Date
End Interface
