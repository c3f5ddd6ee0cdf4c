' Defines two XML data contracts that DataContractSerializer reads and writes.
' DatosDelTransportista holds strings, two Direccion references and arrays of Tributos, Extensible
' and Obligaciones. DocumentResponse holds an Integer, a Boolean, strings and string arrays.
' Neither class validates or transforms anything: each getter returns its backing field, and each
' setter stores the value and raises PropertyChanged only when it differs from the stored one.
' Strings, arrays and objects are compared by reference identity, and the Integer and Boolean
' members by Equals. Both types implement IExtensibleDataObject, so XML elements the contract does
' not declare survive a deserialize-then-serialize round trip.
Option Strict On
Option Explicit On


Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' The DataContract Name and Namespace fix the XML element name and namespace that the
    ''' serializer expects and emits, so changing either stops this type from matching the XML on
    ''' the other side. Serializable matters only to formatters that work on fields.
    ''' DataContractSerializer ignores it for a DataContract type and uses the DataMember properties
    ''' instead.
    ''' </summary>
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="DatosDelTransportista", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Mode"& _
        "ls.Object")>  _
    Public Class DatosDelTransportista
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Receives the XML elements that match no declared DataMember during deserialization, and
        ''' DataContractSerializer writes them back on serialization. NonSerialized keeps
        ''' field-based formatters from trying to persist it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField is on this and on every later backing field of this class. It lets a
        ''' field-based formatter accept a stream that lacks the field, leaving Nothing. For the XML
        ''' contract the properties decide instead: no DataMember sets IsRequired, so a missing
        ''' element also leaves Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private detallesTributariosField() As Global.Colegios.ServiceDemoEnviarArchivo.Tributos
        
        ''' <summary>
        ''' Kept apart from transportadorDireccionField, and the two setters compare and notify
        ''' independently. Assigning one Direccion instance to both raises two events, and later
        ''' edits inside that shared instance reach both properties without this class raising
        ''' anything.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private direccionResponsableEntregaField As Global.Colegios.ServiceDemoEnviarArchivo.Direccion
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private emailField As String
        
        ''' <summary>
        ''' The array is stored as given, without a copy.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Global.Colegios.ServiceDemoEnviarArchivo.Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private indicadordeAtencionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private indicadordeCuidadoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreContactoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreResponsableEntregaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroIdentificacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroIdentificacionDVField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroMatriculaMercantilField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prefijoFacturacionField As String
        
        ''' <summary>
        ''' An absent element leaves Nothing here rather than a zero-length array, so check for
        ''' Nothing before looping over responsabilidadesRut.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private responsabilidadesRutField() As Global.Colegios.ServiceDemoEnviarArchivo.Obligaciones
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private telefaxField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private telefonoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoIdentificacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private transportadorDireccionField As Global.Colegios.ServiceDemoEnviarArchivo.Direccion
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private transportadorNombreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private transportadorNumeroDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private transportadorNumeroDocumentoDVField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private transportadorTipoIdentificacionField As String
        
        ''' <summary>
        ''' Browsable(false) hides this member from designers and property grids. It is not a
        ''' DataMember, so the serializer fills it through IExtensibleDataObject rather than as an
        ''' element. Its setter neither compares nor notifies.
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
        ''' The getter returns the stored array itself, so replacing an element in place changes
        ''' what every holder of the array sees and never raises PropertyChanged. Only assigning a
        ''' different array, or Nothing, does.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property detallesTributarios() As Global.Colegios.ServiceDemoEnviarArchivo.Tributos()
            Get
                Return Me.detallesTributariosField
            End Get
            Set
                ' The comparison is on identity, not content. With the field Nothing, assigning
                ' Nothing finds both references equal and raises nothing. Assigning a new
                ' one-element array stores it and raises PropertyChanged with
                ' "detallesTributarios". Assigning that same array again raises nothing.
                If (Object.ReferenceEquals(Me.detallesTributariosField, value) <> true) Then
                    Me.detallesTributariosField = value
                    Me.RaisePropertyChanged("detallesTributarios")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property direccionResponsableEntrega() As Global.Colegios.ServiceDemoEnviarArchivo.Direccion
            Get
                Return Me.direccionResponsableEntregaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.direccionResponsableEntregaField, value) <> true) Then
                    Me.direccionResponsableEntregaField = value
                    ' The field is assigned before the event is raised, so handlers that read
                    ' direccionResponsableEntrega see the new value. If a handler throws, the
                    ' exception leaves this setter, but the assignment has already happened.
                    Me.RaisePropertyChanged("direccionResponsableEntrega")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property email() As String
            Get
                Return Me.emailField
            End Get
            Set
                ' For strings, ReferenceEquals compares instances, not text. Suppose emailField
                ' holds some text and the caller assigns a separately built string with the same
                ' characters. The check fails, the field is replaced, and PropertyChanged fires
                ' although the text is the same. Handlers cannot take an event as proof of a
                ' changed value.
                If (Object.ReferenceEquals(Me.emailField, value) <> true) Then
                    Me.emailField = value
                    Me.RaisePropertyChanged("email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As Global.Colegios.ServiceDemoEnviarArchivo.Extensible()
            Get
                Return Me.extrasField
            End Get
            Set
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    ' The literal must equal the property name exactly, because listeners look the
                    ' property up by this text. Renaming the property without updating the literal
                    ' leaves bound listeners reacting to a name that no longer exists.
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property indicadordeAtencion() As String
            Get
                Return Me.indicadordeAtencionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.indicadordeAtencionField, value) <> true) Then
                    Me.indicadordeAtencionField = value
                    Me.RaisePropertyChanged("indicadordeAtencion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property indicadordeCuidado() As String
            Get
                Return Me.indicadordeCuidadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.indicadordeCuidadoField, value) <> true) Then
                    Me.indicadordeCuidadoField = value
                    Me.RaisePropertyChanged("indicadordeCuidado")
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
        Public Property nombreResponsableEntrega() As String
            Get
                Return Me.nombreResponsableEntregaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreResponsableEntregaField, value) <> true) Then
                    Me.nombreResponsableEntregaField = value
                    Me.RaisePropertyChanged("nombreResponsableEntrega")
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
        Public Property numeroIdentificacion() As String
            Get
                Return Me.numeroIdentificacionField
            End Get
            Set
                ' numeroIdentificacion and numeroIdentificacionDV are stored and notified
                ' separately, and setting one never touches the other.
                If (Object.ReferenceEquals(Me.numeroIdentificacionField, value) <> true) Then
                    Me.numeroIdentificacionField = value
                    Me.RaisePropertyChanged("numeroIdentificacion")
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
        Public Property numeroMatriculaMercantil() As String
            Get
                Return Me.numeroMatriculaMercantilField
            End Get
            Set
                ' Stored as given with no format or length check. Any text, an empty string or
                ' Nothing is accepted and serialized as is.
                If (Object.ReferenceEquals(Me.numeroMatriculaMercantilField, value) <> true) Then
                    Me.numeroMatriculaMercantilField = value
                    Me.RaisePropertyChanged("numeroMatriculaMercantil")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property prefijoFacturacion() As String
            Get
                Return Me.prefijoFacturacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.prefijoFacturacionField, value) <> true) Then
                    Me.prefijoFacturacionField = value
                    Me.RaisePropertyChanged("prefijoFacturacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property responsabilidadesRut() As Global.Colegios.ServiceDemoEnviarArchivo.Obligaciones()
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
        Public Property transportadorDireccion() As Global.Colegios.ServiceDemoEnviarArchivo.Direccion
            Get
                Return Me.transportadorDireccionField
            End Get
            Set
                ' Same identity rule as direccionResponsableEntrega. Swapping in a different
                ' Direccion object with identical content still raises the event.
                If (Object.ReferenceEquals(Me.transportadorDireccionField, value) <> true) Then
                    Me.transportadorDireccionField = value
                    Me.RaisePropertyChanged("transportadorDireccion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property transportadorNombre() As String
            Get
                Return Me.transportadorNombreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.transportadorNombreField, value) <> true) Then
                    Me.transportadorNombreField = value
                    Me.RaisePropertyChanged("transportadorNombre")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property transportadorNumeroDocumento() As String
            Get
                Return Me.transportadorNumeroDocumentoField
            End Get
            Set
                ' transportadorNumeroDocumento and transportadorNumeroDocumentoDV are independent
                ' fields. Neither setter reads or changes the other.
                If (Object.ReferenceEquals(Me.transportadorNumeroDocumentoField, value) <> true) Then
                    Me.transportadorNumeroDocumentoField = value
                    Me.RaisePropertyChanged("transportadorNumeroDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property transportadorNumeroDocumentoDV() As String
            Get
                Return Me.transportadorNumeroDocumentoDVField
            End Get
            Set
                If (Object.ReferenceEquals(Me.transportadorNumeroDocumentoDVField, value) <> true) Then
                    Me.transportadorNumeroDocumentoDVField = value
                    Me.RaisePropertyChanged("transportadorNumeroDocumentoDV")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property transportadorTipoIdentificacion() As String
            Get
                Return Me.transportadorTipoIdentificacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.transportadorTipoIdentificacionField, value) <> true) Then
                    Me.transportadorTipoIdentificacionField = value
                    Me.RaisePropertyChanged("transportadorTipoIdentificacion")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The event starts with no handlers, and each added handler is held by this object. A
        ''' subscriber therefore stays reachable as long as this instance does, unless it removes
        ''' its handler.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class can notify for its own members. Every setter in this class
        ''' calls it only after storing the new field value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so no Nothing check is needed.
            ' Handlers run synchronously on the thread that called the setter, including the
            ' setters the serializer calls while filling an object from XML.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Same serialization shape as DatosDelTransportista, under its own contract name and
    ''' namespace. It has two value-typed members compared with Equals, and strings and string
    ''' arrays compared by reference.
    ''' </summary>
    <System.SerializableAttribute()>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    <System.Runtime.Serialization.DataContractAttribute(Name:="DocumentResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Respo"& _
        "nse")>  _
    Public Class DocumentResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds undeclared elements of the response so they survive a round trip through
        ''' DataContractSerializer. It is excluded from field-based formatters.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Defaults to 0, so when the element is absent codigo reads 0, which cannot be told apart
        ''' from a received 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private consecutivoDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cufeField As String
        
        ''' <summary>
        ''' Defaults to False, so a missing element cannot be told apart from an explicit False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private esValidoDianField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaRespuestaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private hashField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajeField As String
        
        ''' <summary>
        ''' mensajesValidacion, reglasNotificacionDIAN and reglasValidacionDIAN are String arrays.
        ''' An absent element leaves Nothing, not a zero-length array, so check for Nothing before
        ''' looping.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajesValidacionField() As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private qrField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private reglasNotificacionDIANField() As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private reglasValidacionDIANField() As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private resultadoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoCufeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private xmlField As String
        
        ''' <summary>
        ''' Not a DataMember. The serializer reads and writes it through IExtensibleDataObject, and
        ''' the setter stores any value without comparison or notification.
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
                ' Equals on the Integer compares values, so, unlike the string members, repeating
                ' a value never notifies twice. With codigo at 0, assigning 200 stores 200 and
                ' fires the event. Assigning 200 again does nothing. Assigning 0 fires again.
                If (Me.codigoField.Equals(value) <> true) Then
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property consecutivoDocumento() As String
            Get
                Return Me.consecutivoDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.consecutivoDocumentoField, value) <> true) Then
                    Me.consecutivoDocumentoField = value
                    Me.RaisePropertyChanged("consecutivoDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cufe() As String
            Get
                Return Me.cufeField
            End Get
            Set
                ' Like every String member here, cufe notifies on a new instance even when its
                ' text equals the stored text. Assigning the very same instance, or Nothing over
                ' Nothing, does not notify.
                If (Object.ReferenceEquals(Me.cufeField, value) <> true) Then
                    Me.cufeField = value
                    Me.RaisePropertyChanged("cufe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property esValidoDian() As Boolean
            Get
                Return Me.esValidoDianField
            End Get
            Set
                ' Only the changes from False to True and from True to False notify. Assigning the
                ' current value is ignored.
                If (Me.esValidoDianField.Equals(value) <> true) Then
                    Me.esValidoDianField = value
                    Me.RaisePropertyChanged("esValidoDian")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaRespuesta() As String
            Get
                Return Me.fechaRespuestaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaRespuestaField, value) <> true) Then
                    Me.fechaRespuestaField = value
                    Me.RaisePropertyChanged("fechaRespuesta")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property hash() As String
            Get
                Return Me.hashField
            End Get
            Set
                If (Object.ReferenceEquals(Me.hashField, value) <> true) Then
                    Me.hashField = value
                    Me.RaisePropertyChanged("hash")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mensaje() As String
            Get
                Return Me.mensajeField
            End Get
            Set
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
                ' The array is kept by reference and returned as is. Editing an element in place
                ' changes the stored response without any PropertyChanged, while assigning any
                ' other array, even one with equal elements, raises it.
                If (Object.ReferenceEquals(Me.mensajesValidacionField, value) <> true) Then
                    Me.mensajesValidacionField = value
                    Me.RaisePropertyChanged("mensajesValidacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombre() As String
            Get
                Return Me.nombreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreField, value) <> true) Then
                    Me.nombreField = value
                    Me.RaisePropertyChanged("nombre")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property qr() As String
            Get
                Return Me.qrField
            End Get
            Set
                If (Object.ReferenceEquals(Me.qrField, value) <> true) Then
                    Me.qrField = value
                    Me.RaisePropertyChanged("qr")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property reglasNotificacionDIAN() As String()
            Get
                Return Me.reglasNotificacionDIANField
            End Get
            Set
                If (Object.ReferenceEquals(Me.reglasNotificacionDIANField, value) <> true) Then
                    Me.reglasNotificacionDIANField = value
                    Me.RaisePropertyChanged("reglasNotificacionDIAN")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property reglasValidacionDIAN() As String()
            Get
                Return Me.reglasValidacionDIANField
            End Get
            Set
                If (Object.ReferenceEquals(Me.reglasValidacionDIANField, value) <> true) Then
                    Me.reglasValidacionDIANField = value
                    Me.RaisePropertyChanged("reglasValidacionDIAN")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property resultado() As String
            Get
                Return Me.resultadoField
            End Get
            Set
                ' Stored as plain text with no parsing. Nothing here ties resultado to codigo or
                ' esValidoDian, so each must be read on its own.
                If (Object.ReferenceEquals(Me.resultadoField, value) <> true) Then
                    Me.resultadoField = value
                    Me.RaisePropertyChanged("resultado")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoCufe() As String
            Get
                Return Me.tipoCufeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoCufeField, value) <> true) Then
                    Me.tipoCufeField = value
                    Me.RaisePropertyChanged("tipoCufe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                ' The whole text is held as one String with no size limit or parsing here.
                ' Assigning it neither inspects nor validates its content.
                If (Object.ReferenceEquals(Me.xmlField, value) <> true) Then
                    Me.xmlField = value
                    Me.RaisePropertyChanged("xml")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same behavior as the event in DatosDelTransportista. It is a separate event on each
        ''' instance, with no handlers until one is added.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Each setter above passes its own property name as a literal. That literal must stay
        ''' equal to the property name for listeners that filter by name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is this instance, and each call builds a new PropertyChangedEventArgs.
            ' Any exception from a handler leaves the setter after the field has already changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
