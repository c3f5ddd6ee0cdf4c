Namespace ServiceDemoAdjuntos

    ''' <summary>The attachment service: uploads one file for a document already sent.</summary>
    <System.ServiceModel.ServiceContractAttribute([Namespace]:="http://tempuri.org/")>
    Public Interface IService
        ''' <summary>
        ''' Both tokens travel as plain parameters beside the attachment, and the reply comes back
        ''' as an UploadAttachmentResponse.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute()>
        Function CargarAdjuntos(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal adjunto As CargarAdjuntos) As UploadAttachmentResponse
    End Interface

    ''' <summary>The attachment: the document it belongs to, the file name and format, and its bytes.</summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="CargarAdjuntos", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object")>
    Public Class CargarAdjuntos
        Implements System.Runtime.Serialization.IExtensibleDataObject

        ''' <summary>
        ''' Keeps any elements the service sends that this class does not map, so reading a message
        ''' and writing it back loses nothing.
        ''' </summary>
        Public Property ExtensionData As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        ''' <summary>
        ''' With no Name or Order set, each element takes its property's name and the members go out
        ''' alphabetically. Renaming a property changes its wire element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property archivo As Byte()
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property formato As String
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property nombre As String
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property numeroDocumento As String
    End Class
End Namespace
