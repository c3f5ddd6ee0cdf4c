' Defines three data-contract classes, Autorizado, Cliente and Entrega, that carry party and
' delivery data to and from a service through WCF's DataContractSerializer. Each class pairs
' private backing fields with public properties marked as data members, so the wire element names
' come from the property names, and the contract name and namespace come from the class
' attributes. Every setter compares the old and new reference, and only when they differ does it
' store the value and raise PropertyChanged through the class's own RaisePropertyChanged. Each
' class also keeps an ExtensionData slot, so members the contract does not declare are held and
' written back out on the next send. Beyond the contract types used as property types, the classes
' share no state and need no call order.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization
Imports System.ServiceModel
Imports System.Xml.Serialization


Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' The Name and Namespace in the DataContract attribute fix the XML element name and namespace
    ''' this type has on the wire, and they must match what the service expects. Renaming the VB
    ''' class does not change the contract, but editing these strings does. SerializableAttribute
    ''' also allows formatter-based serialization, which works on fields rather than properties.
    ''' DebuggerStepThrough makes the debugger step over these members.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Autorizado", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class Autorizado
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds members received in a message that this contract does not declare, so they survive
        ''' a read-modify-send round trip. NonSerialized keeps it out of field-based formatter
        ''' serialization. The data contract serializer reaches it through the ExtensionData
        ''' property instead.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a formatter read an older stream that lacks this field without
        ''' failing, and the field is then left Nothing. The same tolerance holds on the wire: the
        ''' DataMember on the property is not marked required, so an absent element also leaves the
        ''' field Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private direccionField As Direccion
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private emailField As String
        
        ''' <summary>
        ''' Holds an array reference stored exactly as given, and the class never copies it. A
        ''' caller that keeps the array and changes its elements therefore alters what this object
        ''' will send.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreComercialField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreContactoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaField As String
        
        ''' <summary>
        ''' numeroDocumento and numeroDocumentoDV are stored and sent independently. Nothing in this
        ''' class checks that one agrees with the other or that either has any particular format.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroDocumentoDVField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private razonSocialField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private telefaxField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private telefonoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoIdentificacionField As String
        
        ''' <summary>
        ''' Backs IExtensibleDataObject, and Browsable(False) hides it from property grids and
        ''' designers. Unlike the other properties, its setter raises no PropertyChanged and stores
        ''' whatever it is given. Assigning Nothing drops any unknown members held so far.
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
        
        ''' <summary>
        ''' With no Name argument, the DataMember takes the property name, so the element is written
        ''' as direccion, lower case as declared. Renaming the property renames the element and
        ''' breaks agreement with the service; renaming the backing field does not. No Order is
        ''' given, so the serializer writes members in alphabetical order of these names, which here
        ''' matches the order the fields are declared in.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property direccion() As Direccion
            Get
                Return Me.direccionField
            End Get
            Set
                ' The guard compares references, not contents. Setting Nothing when the field is
                ' already Nothing does nothing, and so does setting the very same Direccion
                ' instance again. Setting a different instance raises PropertyChanged even if its
                ' contents are identical.
                If (Object.ReferenceEquals(Me.direccionField, value) <> true) Then
                    Me.direccionField = value
                    ' The field is assigned before the event is raised, so a handler that reads
                    ' direccion sees the new value.
                    Me.RaisePropertyChanged("direccion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                ' For strings, the reference check means equal text is not always treated as
                ' unchanged. If email holds "a" and a separately built string with the text "a" is
                ' assigned, the two are different objects, so the field is replaced and
                ' PropertyChanged fires again. Assigning the same string instance back does not
                ' fire.
                If (Object.ReferenceEquals(Me.emailField, value) <> true) Then
                    Me.emailField = value
                    Me.RaisePropertyChanged("email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As Extensible()
            Get
                Return Me.extrasField
            End Get
            Set
                ' Only replacing the whole array reaches this setter. Changing an element in
                ' place, such as extras(0) = x, leaves the reference unchanged and raises no
                ' PropertyChanged, so listeners do not hear about it.
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' nombreComercial, nombreContacto and razonSocial are separate free-text members, and none
        ''' is derived from another. Updating one leaves the others as they were.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombreComercial() As String
            Get
                Return Me.nombreComercialField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreComercialField, value) <> true) Then
                    Me.nombreComercialField = value
                    Me.RaisePropertyChanged("nombreComercial")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombreContacto() As String
            Get
                Return Me.nombreContactoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreContactoField, value) <> true) Then
                    Me.nombreContactoField = value
                    Me.RaisePropertyChanged("nombreContacto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nota() As String
            Get
                Return Me.notaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.notaField, value) <> true) Then
                    Me.notaField = value
                    Me.RaisePropertyChanged("nota")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroDocumento() As String
            Get
                Return Me.numeroDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroDocumentoField, value) <> true) Then
                    Me.numeroDocumentoField = value
                    Me.RaisePropertyChanged("numeroDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroDocumentoDV() As String
            Get
                Return Me.numeroDocumentoDVField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroDocumentoDVField, value) <> true) Then
                    Me.numeroDocumentoDVField = value
                    Me.RaisePropertyChanged("numeroDocumentoDV")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property razonSocial() As String
            Get
                Return Me.razonSocialField
            End Get
            Set
                If (Object.ReferenceEquals(Me.razonSocialField, value) <> true) Then
                    Me.razonSocialField = value
                    Me.RaisePropertyChanged("razonSocial")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property telefax() As String
            Get
                Return Me.telefaxField
            End Get
            Set
                If (Object.ReferenceEquals(Me.telefaxField, value) <> true) Then
                    Me.telefaxField = value
                    Me.RaisePropertyChanged("telefax")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property telefono() As String
            Get
                Return Me.telefonoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.telefonoField, value) <> true) Then
                    Me.telefonoField = value
                    Me.RaisePropertyChanged("telefono")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoIdentificacion() As String
            Get
                Return Me.tipoIdentificacionField
            End Get
            Set
                ' tipoIdentificacion sorts last among Autorizado's member names, so it is the
                ' final element written for this type.
                If (Object.ReferenceEquals(Me.tipoIdentificacionField, value) <> true) Then
                    Me.tipoIdentificacionField = value
                    Me.RaisePropertyChanged("tipoIdentificacion")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Serves as the single change notification for all twelve data properties of this class.
        ''' Handlers receive the property name as declared, such as "email". The object holds a
        ''' reference to every subscribed handler until that handler is removed.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a subclass can raise the same notification. The name is passed through
        ''' unchecked, and each setter here passes the literal name of its own property.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setting properties on an
            ' object with no subscribers only updates fields.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Uses the same contract namespace as Autorizado but a wider shape. Besides contact strings,
    ''' it holds two addresses, arrays of Destinatario, Tributos, Obligaciones and Extensible, and
    ''' an InformacionLegal reference. The DataContract Name and Namespace fix its wire identity.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Cliente", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class Cliente
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' actividadEconomicaCIIU is plain text. No format or length is enforced here, so whatever
        ''' string is set is sent as is.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private actividadEconomicaCIIUField As String
        
        ''' <summary>
        ''' apellido, segundoNombre and nombreRazonSocial are stored separately, and no combined
        ''' name is composed from them anywhere in this class.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private apellidoField As String
        
        ''' <summary>
        ''' Four fields here are arrays: destinatario, detallesTributarios, extras and
        ''' responsabilidadesRut. Each is held by reference and may be Nothing, which is a different
        ''' value from an empty array and serializes differently. Code reading them must check for
        ''' Nothing before using Length or iterating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private destinatarioField() As Destinatario
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private detallesTributariosField() As Tributos
        
        ''' <summary>
        ''' direccionCliente and direccionFiscal are separate references. If the same Direccion
        ''' instance is assigned to both, a change made through one is visible through the other,
        ''' and the instance is serialized under both element names.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private direccionClienteField As Direccion
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private direccionFiscalField As Direccion
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private emailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private informacionLegalClienteField As InformacionLegal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreComercialField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreContactoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreRazonSocialField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaField As String
        
        ''' <summary>
        ''' notificar is a String, not a Boolean, so no conversion or validation happens here. Any
        ''' text set is sent unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notificarField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroDocumentoField As String
        
        ''' <summary>
        ''' This member is named numeroIdentificacionDV here but numeroDocumentoDV in Autorizado,
        ''' and the element names differ accordingly. Copying values between the two classes has to
        ''' map these names explicitly.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroIdentificacionDVField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private responsabilidadesRutField() As Obligaciones
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private segundoNombreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private telefaxField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private telefonoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoIdentificacionField As String
        
        ''' <summary>
        ''' tipoPersona, like tipoIdentificacion, is a free string. No list of allowed values is
        ''' checked in this class.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoPersonaField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No Order or IsRequired is given on any member, so elements are written alphabetically,
        ''' from actividadEconomicaCIIU first to tipoPersona last. Any of them may be missing on
        ''' read, which leaves the property Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property actividadEconomicaCIIU() As String
            Get
                Return Me.actividadEconomicaCIIUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.actividadEconomicaCIIUField, value) <> true) Then
                    Me.actividadEconomicaCIIUField = value
                    Me.RaisePropertyChanged("actividadEconomicaCIIU")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property apellido() As String
            Get
                Return Me.apellidoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.apellidoField, value) <> true) Then
                    Me.apellidoField = value
                    Me.RaisePropertyChanged("apellido")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property destinatario() As Destinatario()
            Get
                Return Me.destinatarioField
            End Get
            Set
                ' Arrays have fixed length, so growing the destinatario list means building a new
                ' array, for example with ReDim Preserve on a local copy. Assigning that new array
                ' back passes the reference check and raises the event; changing elements of the
                ' held array does not.
                If (Object.ReferenceEquals(Me.destinatarioField, value) <> true) Then
                    Me.destinatarioField = value
                    Me.RaisePropertyChanged("destinatario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property detallesTributarios() As Tributos()
            Get
                Return Me.detallesTributariosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.detallesTributariosField, value) <> true) Then
                    Me.detallesTributariosField = value
                    Me.RaisePropertyChanged("detallesTributarios")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property direccionCliente() As Direccion
            Get
                Return Me.direccionClienteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.direccionClienteField, value) <> true) Then
                    Me.direccionClienteField = value
                    Me.RaisePropertyChanged("direccionCliente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property direccionFiscal() As Direccion
            Get
                Return Me.direccionFiscalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.direccionFiscalField, value) <> true) Then
                    Me.direccionFiscalField = value
                    Me.RaisePropertyChanged("direccionFiscal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.emailField, value) <> true) Then
                    Me.emailField = value
                    Me.RaisePropertyChanged("email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As Extensible()
            Get
                Return Me.extrasField
            End Get
            Set
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property informacionLegalCliente() As InformacionLegal
            Get
                Return Me.informacionLegalClienteField
            End Get
            Set
                ' InformacionLegal is a reference type, so the guard compares instances. Editing
                ' members of the object already held raises nothing here, while assigning a
                ' different object does.
                If (Object.ReferenceEquals(Me.informacionLegalClienteField, value) <> true) Then
                    Me.informacionLegalClienteField = value
                    Me.RaisePropertyChanged("informacionLegalCliente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombreComercial() As String
            Get
                Return Me.nombreComercialField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreComercialField, value) <> true) Then
                    Me.nombreComercialField = value
                    Me.RaisePropertyChanged("nombreComercial")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombreContacto() As String
            Get
                Return Me.nombreContactoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreContactoField, value) <> true) Then
                    Me.nombreContactoField = value
                    Me.RaisePropertyChanged("nombreContacto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombreRazonSocial() As String
            Get
                Return Me.nombreRazonSocialField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreRazonSocialField, value) <> true) Then
                    Me.nombreRazonSocialField = value
                    Me.RaisePropertyChanged("nombreRazonSocial")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nota() As String
            Get
                Return Me.notaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.notaField, value) <> true) Then
                    Me.notaField = value
                    Me.RaisePropertyChanged("nota")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property notificar() As String
            Get
                Return Me.notificarField
            End Get
            Set
                ' For example, with notificar set to a string instance s, assigning s again leaves
                ' the field alone and raises nothing. Assigning Nothing replaces it and raises
                ' PropertyChanged with "notificar". Assigning Nothing a second time raises
                ' nothing.
                If (Object.ReferenceEquals(Me.notificarField, value) <> true) Then
                    Me.notificarField = value
                    Me.RaisePropertyChanged("notificar")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroDocumento() As String
            Get
                Return Me.numeroDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroDocumentoField, value) <> true) Then
                    Me.numeroDocumentoField = value
                    Me.RaisePropertyChanged("numeroDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroIdentificacionDV() As String
            Get
                Return Me.numeroIdentificacionDVField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroIdentificacionDVField, value) <> true) Then
                    Me.numeroIdentificacionDVField = value
                    Me.RaisePropertyChanged("numeroIdentificacionDV")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property responsabilidadesRut() As Obligaciones()
            Get
                Return Me.responsabilidadesRutField
            End Get
            Set
                If (Object.ReferenceEquals(Me.responsabilidadesRutField, value) <> true) Then
                    Me.responsabilidadesRutField = value
                    Me.RaisePropertyChanged("responsabilidadesRut")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property segundoNombre() As String
            Get
                Return Me.segundoNombreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.segundoNombreField, value) <> true) Then
                    Me.segundoNombreField = value
                    Me.RaisePropertyChanged("segundoNombre")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property telefax() As String
            Get
                Return Me.telefaxField
            End Get
            Set
                If (Object.ReferenceEquals(Me.telefaxField, value) <> true) Then
                    Me.telefaxField = value
                    Me.RaisePropertyChanged("telefax")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property telefono() As String
            Get
                Return Me.telefonoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.telefonoField, value) <> true) Then
                    Me.telefonoField = value
                    Me.RaisePropertyChanged("telefono")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoIdentificacion() As String
            Get
                Return Me.tipoIdentificacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoIdentificacionField, value) <> true) Then
                    Me.tipoIdentificacionField = value
                    Me.RaisePropertyChanged("tipoIdentificacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoPersona() As String
            Get
                Return Me.tipoPersonaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoPersonaField, value) <> true) Then
                    Me.tipoPersonaField = value
                    Me.RaisePropertyChanged("tipoPersona")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers see names such as "direccionFiscal" exactly as each setter passes them, so a
        ''' handler can switch on the name to react to one member.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Shared by all 22 data-property setters of Cliente. The ExtensionData setter bypasses it,
        ''' so changes to unknown members are never reported.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Delivery data contract in the same namespace as Autorizado and Cliente. It holds a transport
    ''' record, dispatch and delivery addresses, four date strings and transport identifiers. Like
    ''' the others, it tolerates contract differences on both paths: through ExtensionData for the
    ''' serializer and OptionalField for formatters.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Entrega", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class Entrega
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Holds a single DatosDelTransportista reference, not an array, even though the property
        ''' and wire element are named datosTransportistas.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private datosTransportistasField As DatosDelTransportista
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private direccionDespachoField As Direccion
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private direccionEntregaField As Direccion
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        ''' <summary>
        ''' All four date members are Strings, and the class neither parses them nor checks their
        ''' format. No rule between fechaSolicitada, fechaEstimada, fechaReal and
        ''' fechaEfectivaSalida is enforced here; any text set is sent as is.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaEfectivaSalidaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaEstimadaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaRealField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaSolicitadaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private identificacionTransporteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private matriculaTransporteField As String
        
        ''' <summary>
        ''' Copying ExtensionData from one Entrega to another carries the unknown members across,
        ''' since only the reference is assigned and both objects then share it.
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
        Public Property datosTransportistas() As DatosDelTransportista
            Get
                Return Me.datosTransportistasField
            End Get
            Set
                If (Object.ReferenceEquals(Me.datosTransportistasField, value) <> true) Then
                    Me.datosTransportistasField = value
                    Me.RaisePropertyChanged("datosTransportistas")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property direccionDespacho() As Direccion
            Get
                Return Me.direccionDespachoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.direccionDespachoField, value) <> true) Then
                    Me.direccionDespachoField = value
                    Me.RaisePropertyChanged("direccionDespacho")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property direccionEntrega() As Direccion
            Get
                Return Me.direccionEntregaField
            End Get
            Set
                ' direccionDespacho and direccionEntrega are independent slots. Setting one never
                ' touches or raises notification for the other.
                If (Object.ReferenceEquals(Me.direccionEntregaField, value) <> true) Then
                    Me.direccionEntregaField = value
                    Me.RaisePropertyChanged("direccionEntrega")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As Extensible()
            Get
                Return Me.extrasField
            End Get
            Set
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaEfectivaSalida() As String
            Get
                Return Me.fechaEfectivaSalidaField
            End Get
            Set
                ' Because the guard compares references, rewriting a date into a new string with
                ' the same text still counts as a change and raises fechaEfectivaSalida.
                If (Object.ReferenceEquals(Me.fechaEfectivaSalidaField, value) <> true) Then
                    Me.fechaEfectivaSalidaField = value
                    Me.RaisePropertyChanged("fechaEfectivaSalida")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaEstimada() As String
            Get
                Return Me.fechaEstimadaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaEstimadaField, value) <> true) Then
                    Me.fechaEstimadaField = value
                    Me.RaisePropertyChanged("fechaEstimada")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaReal() As String
            Get
                Return Me.fechaRealField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaRealField, value) <> true) Then
                    Me.fechaRealField = value
                    Me.RaisePropertyChanged("fechaReal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaSolicitada() As String
            Get
                Return Me.fechaSolicitadaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaSolicitadaField, value) <> true) Then
                    Me.fechaSolicitadaField = value
                    Me.RaisePropertyChanged("fechaSolicitada")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property identificacionTransporte() As String
            Get
                Return Me.identificacionTransporteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.identificacionTransporteField, value) <> true) Then
                    Me.identificacionTransporteField = value
                    Me.RaisePropertyChanged("identificacionTransporte")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property matriculaTransporte() As String
            Get
                Return Me.matriculaTransporteField
            End Get
            Set
                ' matriculaTransporte is the last member alphabetically, so it is the final
                ' element written for Entrega.
                If (Object.ReferenceEquals(Me.matriculaTransporteField, value) <> true) Then
                    Me.matriculaTransporteField = value
                    Me.RaisePropertyChanged("matriculaTransporte")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Notifies for any of the ten data properties of Entrega. ExtensionData changes are never
        ''' reported.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called by each setter only after the reference check passes and the field has been
        ''' replaced, so one assignment produces at most one event, carrying that property's name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
