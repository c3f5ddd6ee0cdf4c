Namespace ServiceDemoEnviarArchivo

    ''' <summary>
    ''' The send-document service: Enviar takes the document and the company tokens and answers
    ''' with DocumentResponse (consecutivoDocumento is the number given to it). adjuntos is "1" when
    ''' an attachment follows through ServiceDemoAdjuntos, else "0".
    ''' </summary>
    <System.ServiceModel.ServiceContractAttribute([Namespace]:="http://tempuri.org/")>
    Public Interface IService
        <System.ServiceModel.OperationContractAttribute()>
        Function Enviar(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal factura As FacturaGeneral, ByVal adjuntos As String) As DocumentResponse
    End Interface

    Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of IService)
        Implements IService

        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Public Function Enviar(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal factura As FacturaGeneral, ByVal adjuntos As String) As DocumentResponse Implements IService.Enviar
            Return MyBase.Channel.Enviar(tokenEmpresa, tokenPassword, factura, adjuntos)
        End Function
    End Class
End Namespace
