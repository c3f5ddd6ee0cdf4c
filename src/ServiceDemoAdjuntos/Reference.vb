' Holds the reply data of a remote service call and the client proxy that makes that call. A
' caller builds a ServiceClient, either from application configuration or from an explicit binding
' and address, then calls CargarAdjuntos with two token strings and an argument object. The call
' runs through the channel that ClientBase supplies. The XML reply is deserialized into
' UploadAttachmentResponse, whose setters raise PropertyChanged only when the stored value or
' reference changes.
Option Strict On
Option Explicit On


Namespace ServiceDemoAdjuntos
    
    ''' <summary>
    ''' The contract name and namespace must match the elements the service sends; if either
    ''' differs, the serializer matches no members and every property keeps its default.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="UploadAttachmentResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Response"),  _
     System.SerializableAttribute()>  _
    Public Class UploadAttachmentResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from binary serialization; it is used only by the data contract serializer,
        ''' through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets older binary-serialized instances load without these fields; codigo
        ''' then stays 0 and the references stay Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajesValidacionField() As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private resultadoField As String
        
        ''' <summary>
        ''' On read, the serializer stores here any elements this contract does not declare, and
        ''' writes them back on write, so a round trip keeps them.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As Integer
            Get
                Return Me.codigoField
            End Get
            Set
                ' Integers compare by value, so setting the same code again raises no event.
                If (Me.codigoField.Equals(value) <> true) Then
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mensaje() As String
            Get
                Return Me.mensajeField
            End Get
            Set
                ' The check is by reference, not by content: assigning an equal string that is a
                ' different instance, such as "ok" read twice, still raises PropertyChanged.
                If (Object.ReferenceEquals(Me.mensajeField, value) <> true) Then
                    Me.mensajeField = value
                    Me.RaisePropertyChanged("mensaje")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mensajesValidacion() As String()
            Get
                Return Me.mensajesValidacionField
            End Get
            Set
                ' Changing elements inside the current array raises nothing; only assigning a
                ' different array instance notifies listeners.
                If (Object.ReferenceEquals(Me.mensajesValidacionField, value) <> true) Then
                    Me.mensajesValidacionField = value
                    Me.RaisePropertyChanged("mensajesValidacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property resultado() As String
            Get
                Return Me.resultadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.resultadoField, value) <> true) Then
                    Me.resultadoField = value
                    Me.RaisePropertyChanged("resultado")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name is passed as given, so it must match the property name exactly for bound
        ''' listeners to refresh.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ServiceClient
        Inherits System.ServiceModel.ClientBase(Of Global.Colegios.ServiceDemoAdjuntos.IService)
        Implements Global.Colegios.ServiceDemoAdjuntos.IService
        
        ''' <summary>
        ''' Uses the endpoint configured for this contract in the application configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file; the binding and address fully describe the endpoint.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Forwards the arguments unchanged and blocks until the reply arrives. ClientBase opens
        ''' the channel on first use. Service faults and communication errors surface as exceptions,
        ''' and a faulted client must be aborted and recreated before it can be used again.
        ''' </summary>
        Public Function CargarAdjuntos(ByVal tokenEmpresa As String, ByVal tokenPassword As String, ByVal adjunto As Global.Colegios.ServiceDemoAdjuntos.CargarAdjuntos) As Global.Colegios.ServiceDemoAdjuntos.UploadAttachmentResponse Implements Global.Colegios.ServiceDemoAdjuntos.IService.CargarAdjuntos
            Return MyBase.Channel.CargarAdjuntos(tokenEmpresa, tokenPassword, adjunto)
        End Function
    End Class
End Namespace
