Namespace ServiceDemoEnviarArchivo

    ''' <summary>One delivery record of a document status reply (DocumentStatusResponse.historialDeEntregas).</summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="HistorialDeEntrega", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Response")>
    Public Class HistorialDeEntrega
        Implements System.Runtime.Serialization.IExtensibleDataObject

        ''' <summary>
        ''' Holds any members of an incoming reply that this contract does not declare. Data
        ''' contract serialization can then write them back out when the object is serialized again.
        ''' The class declares no other members.
        ''' </summary>
        Public Property ExtensionData As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
    End Class

    ''' <summary>One extra value of an event (Evento.extras).</summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="ExtrasEvento", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.Models.Response")>
    Public Class ExtrasEvento
        Implements System.Runtime.Serialization.IExtensibleDataObject

        ''' <summary>
        ''' Plays the same role as in HistorialDeEntrega: unknown members of an event's extra value
        ''' are kept here instead of being dropped on deserialization.
        ''' </summary>
        Public Property ExtensionData As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
    End Class
End Namespace
