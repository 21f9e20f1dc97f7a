' Stand-in for the service's host: `mono Service1.exe [address]` serves Service1 on the address of
' App.config (or the first argument) until the process is ended.
Imports System.Configuration
Imports System.IO
Imports System.ServiceModel

Public Module Program
    Sub Main(ByVal args() As String)
        Dim address As String = ConfigurationManager.AppSettings("address")
        If args.Length > 0 Then address = args(0)
        Dim storepath As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("store"))
        Start(address, storepath)
        Console.WriteLine("Service1 stand-in on " & address & ", data in " & storepath)
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    ''' <summary>
    ''' Opens the service on address (http://127.0.0.1:PORT/Service1.svc) with its data in storepath.
    ''' </summary>
    Public Function Start(ByVal address As String, ByVal storepath As String) As ServiceHost
        Dim binding As New BasicHttpBinding()
        binding.MaxReceivedMessageSize = Integer.MaxValue
        binding.MaxBufferSize = Integer.MaxValue
        binding.ReaderQuotas = Xml.XmlDictionaryReaderQuotas.Max
        binding.HostNameComparisonMode = HostNameComparisonMode.Exact
        Dim host As New ServiceHost(New Service1(storepath), New Uri(address))
        host.AddServiceEndpoint(GetType(IService1), binding, address)
        host.Open()
        Return host
    End Function
End Module
