Namespace ServiceReference1

    ''' <summary>
    ''' The data contract that GetDataUsingDataContract passes; nothing in the program calls it.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="CompositeType", [Namespace]:="http://schemas.datacontract.org/2004/07/WcfService1")> _
    Public Class CompositeType
    End Class
End Namespace
