Namespace ServiceDemoAdjuntos

    <System.ServiceModel.ServiceContractAttribute()>
    Public Interface IService
        <System.ServiceModel.OperationContractAttribute()>
        Function CargarAdjuntos(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal adjunto As CargarAdjuntos) As UploadAttachmentResponse
    End Interface

    Public Class CargarAdjuntos
    End Class
End Namespace
