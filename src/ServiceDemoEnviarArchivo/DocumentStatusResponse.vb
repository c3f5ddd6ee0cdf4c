' Defines two serializable data contracts, DocumentStatusResponse and Evento, that
' DataContractSerializer maps to and from XML elements named by their DataContract Name and
' Namespace. A DocumentStatusResponse carries scalar status fields plus arrays of Evento,
' HistorialDeEntrega and String, and each Evento carries its own array of ExtrasEvento. Each
' public data property reads and writes a private backing field, and every data setter raises
' PropertyChanged through RaisePropertyChanged only when the new value differs from the stored
' one. XML elements the serializer cannot map are kept in ExtensionData, so they are written back
' when the object is serialized again.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace ServiceDemoEnviarArchivo

    ''' <summary>
    ''' Name and Namespace in DataContractAttribute fix the XML element name and namespace the
    ''' serializer matches against; changing either means incoming elements no longer bind to this
    ''' type. SerializableAttribute also lets formatter-based serializers work on the private fields
    ''' directly, and DebuggerStepThroughAttribute makes the debugger step over these accessors
    ''' instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DocumentStatusResponse", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Response")>  _
    Public Class DocumentStatusResponse
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Filled by DataContractSerializer with any elements it found in the message but could not
        ''' map to a DataMember, so a read-modify-write round trip keeps them.
        ''' NonSerializedAttribute leaves it out of field-based serialization, so only the data
        ''' contract path carries these leftovers.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalFieldAttribute on each backing field lets field-based deserialization succeed
        ''' when a stream lacks that field; the field then keeps its type default, False for
        ''' Boolean, 0 for Integer and Nothing for String or arrays.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private aceptacionFisicaField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ambienteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cadenaCodigoQRField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cadenaCufeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private consecutivoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cufeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descripcionDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descripcionEstatusDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private entregaMetodoDIANField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private esValidoDIANField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private estatusDocumentoField As Integer
        
        ''' <summary>
        ''' Stays Nothing when the message omits the element, so a caller has to test for Nothing as
        ''' well as for zero length before looping over it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private eventosField() As Evento
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaDocumentoField As String
        
        ''' <summary>
        ''' Like the other array fields, this is only ever replaced as a whole by its setter; the
        ''' class has no method that adds to or removes from it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private historialDeEntregasField() As HistorialDeEntrega
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajeDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private poseeAdjuntosField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private poseeRepresentacionGraficaField As Boolean
        
        ''' <summary>
        ''' Entries are not checked for Nothing or duplicates; whatever the serializer or caller
        ''' supplies is kept in the order given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private reglasValidacionDIANField() As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private resultadoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoCufeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private trackIDField As String
        
        ''' <summary>
        ''' Plain get and set with no change check and no PropertyChanged event, so replacing the
        ''' extension data is invisible to listeners. BrowsableAttribute(false) hides it from
        ''' property grids.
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
        ''' DataMemberAttribute without Name makes the XML element name equal the property name,
        ''' casing included, and without Order the serializer writes members alphabetically;
        ''' renaming a property therefore changes the wire format.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property aceptacionFisica() As Boolean
            Get
                Return Me.aceptacionFisicaField
            End Get
            Set
                ' Boolean and Integer setters compare by value with Equals. With the field False,
                ' assigning True stores it and raises PropertyChanged("aceptacionFisica");
                ' assigning True a second time changes nothing and raises nothing.
                If (Me.aceptacionFisicaField.Equals(value) <> true) Then
                    Me.aceptacionFisicaField = value
                    Me.RaisePropertyChanged("aceptacionFisica")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ambiente() As String
            Get
                Return Me.ambienteField
            End Get
            Set
                ' String setters compare references, not text: a different String instance with
                ' the same characters counts as a change and raises the event, while assigning the
                ' very same instance, or Nothing over Nothing, does not.
                If (Object.ReferenceEquals(Me.ambienteField, value) <> true) Then
                    Me.ambienteField = value
                    ' The literal must match the property name exactly, because listeners use it
                    ' to decide which property to read again.
                    Me.RaisePropertyChanged("ambiente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cadenaCodigoQR() As String
            Get
                Return Me.cadenaCodigoQRField
            End Get
            Set
                ' Stored exactly as assigned; the class does no trimming, decoding or length check
                ' on this or any other string.
                If (Object.ReferenceEquals(Me.cadenaCodigoQRField, value) <> true) Then
                    Me.cadenaCodigoQRField = value
                    Me.RaisePropertyChanged("cadenaCodigoQR")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cadenaCufe() As String
            Get
                Return Me.cadenaCufeField
            End Get
            Set
                ' Kept independent of cufe; setting one never updates or checks the other.
                If (Object.ReferenceEquals(Me.cadenaCufeField, value) <> true) Then
                    Me.cadenaCufeField = value
                    Me.RaisePropertyChanged("cadenaCufe")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Left at 0 when the element is absent from the message, which is indistinguishable here
        ''' from a received 0.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As Integer
            Get
                Return Me.codigoField
            End Get
            Set
                ' For example, setting codigo from 0 to 200 raises PropertyChanged("codigo") once;
                ' assigning 200 again is filtered out by this test.
                If (Me.codigoField.Equals(value) <> true) Then
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property consecutivo() As String
            Get
                Return Me.consecutivoField
            End Get
            Set
                ' Held as a String, so leading zeros or non-digit characters in the received value
                ' are preserved as they arrive.
                If (Object.ReferenceEquals(Me.consecutivoField, value) <> true) Then
                    Me.consecutivoField = value
                    Me.RaisePropertyChanged("consecutivo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cufe() As String
            Get
                Return Me.cufeField
            End Get
            Set
                ' Object.ReferenceEquals accepts Nothing on either side, so clearing the value
                ' with Nothing raises the event once and a second clear is ignored.
                If (Object.ReferenceEquals(Me.cufeField, value) <> true) Then
                    Me.cufeField = value
                    Me.RaisePropertyChanged("cufe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property descripcionDocumento() As String
            Get
                Return Me.descripcionDocumentoField
            End Get
            Set
                ' Set independently of tipoDocumento; the class keeps no link between a document's
                ' description and its type.
                If (Object.ReferenceEquals(Me.descripcionDocumentoField, value) <> true) Then
                    Me.descripcionDocumentoField = value
                    Me.RaisePropertyChanged("descripcionDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property descripcionEstatusDocumento() As String
            Get
                Return Me.descripcionEstatusDocumentoField
            End Get
            Set
                ' Text that travels next to the numeric estatusDocumento; the class does not keep
                ' the two consistent, each is assigned on its own.
                If (Object.ReferenceEquals(Me.descripcionEstatusDocumentoField, value) <> true) Then
                    Me.descripcionEstatusDocumentoField = value
                    Me.RaisePropertyChanged("descripcionEstatusDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property entregaMetodoDIAN() As String
            Get
                Return Me.entregaMetodoDIANField
            End Get
            Set
                ' One of several members whose names end in DIAN; they are ordinary data members
                ' with no shared logic or validation between them.
                If (Object.ReferenceEquals(Me.entregaMetodoDIANField, value) <> true) Then
                    Me.entregaMetodoDIANField = value
                    Me.RaisePropertyChanged("entregaMetodoDIAN")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property esValidoDIAN() As Boolean
            Get
                Return Me.esValidoDIANField
            End Get
            Set
                ' Stays False when the element is missing, so a False value alone cannot tell a
                ' received False from an absent element.
                If (Me.esValidoDIANField.Equals(value) <> true) Then
                    Me.esValidoDIANField = value
                    Me.RaisePropertyChanged("esValidoDIAN")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property estatusDocumento() As Integer
            Get
                Return Me.estatusDocumentoField
            End Get
            Set
                ' Same value comparison as codigo: with the field still 0, an incoming 0 leaves it
                ' untouched and raises no event.
                If (Me.estatusDocumentoField.Equals(value) <> true) Then
                    Me.estatusDocumentoField = value
                    Me.RaisePropertyChanged("estatusDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property eventos() As Evento()
            Get
                Return Me.eventosField
            End Get
            Set
                ' Array setters compare the array reference only, so writing into an element of
                ' the array already stored raises no event; assign a new array to notify
                ' listeners.
                If (Object.ReferenceEquals(Me.eventosField, value) <> true) Then
                    Me.eventosField = value
                    Me.RaisePropertyChanged("eventos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaDocumento() As String
            Get
                Return Me.fechaDocumentoField
            End Get
            Set
                ' Dates are held as strings, so no parsing or culture conversion happens here; any
                ' format check belongs to the code that reads the value.
                If (Object.ReferenceEquals(Me.fechaDocumentoField, value) <> true) Then
                    Me.fechaDocumentoField = value
                    Me.RaisePropertyChanged("fechaDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property historialDeEntregas() As HistorialDeEntrega()
            Get
                ' Returns the stored array itself, so a caller that writes into it changes this
                ' object's state without any notification.
                Return Me.historialDeEntregasField
            End Get
            Set
                ' Swapping between Nothing and an empty array counts as a change, because the two
                ' are different references.
                If (Object.ReferenceEquals(Me.historialDeEntregasField, value) <> true) Then
                    Me.historialDeEntregasField = value
                    Me.RaisePropertyChanged("historialDeEntregas")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mensaje() As String
            Get
                Return Me.mensajeField
            End Get
            Set
                ' Separate from mensajeDocumento; each maps to its own XML element and either may
                ' arrive without the other.
                If (Object.ReferenceEquals(Me.mensajeField, value) <> true) Then
                    Me.mensajeField = value
                    Me.RaisePropertyChanged("mensaje")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mensajeDocumento() As String
            Get
                Return Me.mensajeDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.mensajeDocumentoField, value) <> true) Then
                    Me.mensajeDocumentoField = value
                    Me.RaisePropertyChanged("mensajeDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property poseeAdjuntos() As Boolean
            Get
                Return Me.poseeAdjuntosField
            End Get
            Set
                ' Like every Boolean member, only a real flip between False and True passes this
                ' test and notifies listeners.
                If (Me.poseeAdjuntosField.Equals(value) <> true) Then
                    Me.poseeAdjuntosField = value
                    Me.RaisePropertyChanged("poseeAdjuntos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property poseeRepresentacionGrafica() As Boolean
            Get
                Return Me.poseeRepresentacionGraficaField
            End Get
            Set
                ' Independent flag; the class does not relate it to poseeAdjuntos or to any string
                ' member.
                If (Me.poseeRepresentacionGraficaField.Equals(value) <> true) Then
                    Me.poseeRepresentacionGraficaField = value
                    Me.RaisePropertyChanged("poseeRepresentacionGrafica")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property reglasValidacionDIAN() As String()
            Get
                Return Me.reglasValidacionDIANField
            End Get
            Set
                ' Reference comparison here too: an array with identical entries but a different
                ' instance still raises PropertyChanged("reglasValidacionDIAN").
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
                ' Free text with no link to codigo or estatusDocumento; nothing in the class
                ' derives one from another.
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
                ' Shares its element name with Evento.tipoCufe, but the two contracts use
                ' different XML namespaces, so the elements stay distinct on the wire.
                If (Object.ReferenceEquals(Me.tipoCufeField, value) <> true) Then
                    Me.tipoCufeField = value
                    Me.RaisePropertyChanged("tipoCufe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoDocumento() As String
            Get
                Return Me.tipoDocumentoField
            End Get
            Set
                ' Same reference check as the other strings; the class puts no restriction on
                ' which values are allowed.
                If (Object.ReferenceEquals(Me.tipoDocumentoField, value) <> true) Then
                    Me.tipoDocumentoField = value
                    Me.RaisePropertyChanged("tipoDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property trackID() As String
            Get
                Return Me.trackIDField
            End Get
            Set
                ' Stored as received; the class neither generates nor checks this identifier.
                If (Object.ReferenceEquals(Me.trackIDField, value) <> true) Then
                    Me.trackIDField = value
                    Me.RaisePropertyChanged("trackID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With no handler attached, RaiseEvent does nothing, so the setters run without error
        ''' during deserialization before anyone subscribes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Single path for every change notification in this class; it is Protected so a derived
        ''' class can raise the event for its own members. Handlers run synchronously on the
        ''' setter's thread before the setter returns.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Contract for one entry of DocumentStatusResponse.eventos, declared in its own XML namespace,
    ''' so its child elements are qualified differently from the response that contains it. Each
    ''' data member is a String or an ExtrasEvento array; no member holds a typed date or number.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Evento", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.Models.Response")>  _
    Public Class Evento
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept per instance, so each Evento in the parent array carries its own unmapped elements
        ''' through a round trip.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ambienteDIANField As String
        
        ''' <summary>
        ''' A String, unlike DocumentStatusResponse.codigo, so a value such as "02" keeps its
        ''' leading zero.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private comentarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cufeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descripcionEventoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private emisorNumeroDocumentoField As String
        
        ''' <summary>
        ''' Held as a separate string; nothing here computes it or checks it against
        ''' emisorNumeroDocumento.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private emisorNumeroDocumentoDVField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private emisorRazonSocialField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private emisorTipoIdentificacionField As String
        
        ''' <summary>
        ''' Nothing when the event has no extras element; ExtrasEvento is another data contract type
        ''' in this namespace.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As ExtrasEvento
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaEmisionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaRecepcionField As String
        
        ''' <summary>
        ''' Plain text; this class neither computes nor verifies it against xml or any other member.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private hashField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private idPerfilDIANField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mensajeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreArchivoXMLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroDelEventoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private receptorNumeroDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private receptorNumeroDocumentoDVField As String
        
        ''' <summary>
        ''' The receptor members mirror the emisor members one for one, but setting one group never
        ''' touches the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private receptorRazonSocialField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private receptorTipoIdentificacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private resultadoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoCufeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoEventoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private versionUBLField As String
        
        ''' <summary>
        ''' Holds XML as a String, so the serializer escapes it inside the message and the caller
        ''' receives text, not a parsed node.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private xmlField As String
        
        ''' <summary>
        ''' Same contract as in DocumentStatusResponse: no change check and no event when replaced.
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
        ''' Separate from DocumentStatusResponse.ambiente; the two types have their own element
        ''' names and no member copies values between them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ambienteDIAN() As String
            Get
                Return Me.ambienteDIANField
            End Get
            Set
                ' Every Evento setter uses reference comparison because each member is a reference
                ' type; no setter in this class falls back to value equality.
                If (Object.ReferenceEquals(Me.ambienteDIANField, value) <> true) Then
                    Me.ambienteDIANField = value
                    Me.RaisePropertyChanged("ambienteDIAN")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As String
            Get
                Return Me.codigoField
            End Get
            Set
                ' Changing this member does not affect the parent response's codigo; the two live
                ' in different objects and contracts.
                If (Object.ReferenceEquals(Me.codigoField, value) <> true) Then
                    Me.codigoField = value
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property comentario() As String
            Get
                Return Me.comentarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.comentarioField, value) <> true) Then
                    Me.comentarioField = value
                    Me.RaisePropertyChanged("comentario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cufe() As String
            Get
                Return Me.cufeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cufeField, value) <> true) Then
                    Me.cufeField = value
                    Me.RaisePropertyChanged("cufe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property descripcionEvento() As String
            Get
                Return Me.descripcionEventoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descripcionEventoField, value) <> true) Then
                    Me.descripcionEventoField = value
                    Me.RaisePropertyChanged("descripcionEvento")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' emisorNumeroDocumento, emisorNumeroDocumentoDV, emisorRazonSocial and
        ''' emisorTipoIdentificacion form a group of four strings, each set and notified on its own.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property emisorNumeroDocumento() As String
            Get
                Return Me.emisorNumeroDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.emisorNumeroDocumentoField, value) <> true) Then
                    Me.emisorNumeroDocumentoField = value
                    Me.RaisePropertyChanged("emisorNumeroDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property emisorNumeroDocumentoDV() As String
            Get
                Return Me.emisorNumeroDocumentoDVField
            End Get
            Set
                If (Object.ReferenceEquals(Me.emisorNumeroDocumentoDVField, value) <> true) Then
                    Me.emisorNumeroDocumentoDVField = value
                    Me.RaisePropertyChanged("emisorNumeroDocumentoDV")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property emisorRazonSocial() As String
            Get
                Return Me.emisorRazonSocialField
            End Get
            Set
                If (Object.ReferenceEquals(Me.emisorRazonSocialField, value) <> true) Then
                    Me.emisorRazonSocialField = value
                    Me.RaisePropertyChanged("emisorRazonSocial")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property emisorTipoIdentificacion() As String
            Get
                Return Me.emisorTipoIdentificacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.emisorTipoIdentificacionField, value) <> true) Then
                    Me.emisorTipoIdentificacionField = value
                    Me.RaisePropertyChanged("emisorTipoIdentificacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As ExtrasEvento()
            Get
                Return Me.extrasField
            End Get
            Set
                ' Replacing the ExtrasEvento array raises PropertyChanged("extras"), but changes
                ' inside an existing ExtrasEvento object do not reach this class's listeners.
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' fechaEmision and fechaRecepcion are both plain strings, so comparing or ordering them is
        ''' textual unless the caller parses them first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaEmision() As String
            Get
                Return Me.fechaEmisionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaEmisionField, value) <> true) Then
                    Me.fechaEmisionField = value
                    Me.RaisePropertyChanged("fechaEmision")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaRecepcion() As String
            Get
                Return Me.fechaRecepcionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaRecepcionField, value) <> true) Then
                    Me.fechaRecepcionField = value
                    Me.RaisePropertyChanged("fechaRecepcion")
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
        Public Property idPerfilDIAN() As String
            Get
                Return Me.idPerfilDIANField
            End Get
            Set
                If (Object.ReferenceEquals(Me.idPerfilDIANField, value) <> true) Then
                    Me.idPerfilDIANField = value
                    Me.RaisePropertyChanged("idPerfilDIAN")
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
        Public Property nombreArchivoXML() As String
            Get
                Return Me.nombreArchivoXMLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreArchivoXMLField, value) <> true) Then
                    Me.nombreArchivoXMLField = value
                    Me.RaisePropertyChanged("nombreArchivoXML")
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
        
        ''' <summary>
        ''' A String, so sorting events by it is textual: "10" sorts before "9".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroDelEvento() As String
            Get
                Return Me.numeroDelEventoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroDelEventoField, value) <> true) Then
                    Me.numeroDelEventoField = value
                    Me.RaisePropertyChanged("numeroDelEvento")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' First of the four receptor members, which parallel the emisor group in name and type.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property receptorNumeroDocumento() As String
            Get
                Return Me.receptorNumeroDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.receptorNumeroDocumentoField, value) <> true) Then
                    Me.receptorNumeroDocumentoField = value
                    Me.RaisePropertyChanged("receptorNumeroDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property receptorNumeroDocumentoDV() As String
            Get
                Return Me.receptorNumeroDocumentoDVField
            End Get
            Set
                If (Object.ReferenceEquals(Me.receptorNumeroDocumentoDVField, value) <> true) Then
                    Me.receptorNumeroDocumentoDVField = value
                    Me.RaisePropertyChanged("receptorNumeroDocumentoDV")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property receptorRazonSocial() As String
            Get
                Return Me.receptorRazonSocialField
            End Get
            Set
                If (Object.ReferenceEquals(Me.receptorRazonSocialField, value) <> true) Then
                    Me.receptorRazonSocialField = value
                    Me.RaisePropertyChanged("receptorRazonSocial")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property receptorTipoIdentificacion() As String
            Get
                Return Me.receptorTipoIdentificacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.receptorTipoIdentificacionField, value) <> true) Then
                    Me.receptorTipoIdentificacionField = value
                    Me.RaisePropertyChanged("receptorTipoIdentificacion")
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
        
        ''' <summary>
        ''' Stored without checks; the class does not tie tipoEvento to descripcionEvento or codigo.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoEvento() As String
            Get
                Return Me.tipoEventoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoEventoField, value) <> true) Then
                    Me.tipoEventoField = value
                    Me.RaisePropertyChanged("tipoEvento")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a string; nothing in this class changes its behaviour based on the value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property versionUBL() As String
            Get
                Return Me.versionUBLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.versionUBLField, value) <> true) Then
                    Me.versionUBLField = value
                    Me.RaisePropertyChanged("versionUBL")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                ' The check compares references only, so the setter never scans the text and its
                ' cost does not grow with the length of the XML.
                If (Object.ReferenceEquals(Me.xmlField, value) <> true) Then
                    Me.xmlField = value
                    Me.RaisePropertyChanged("xml")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of DocumentStatusResponse.PropertyChanged: a change inside an Evento held in
        ''' eventos is not forwarded to the parent's listeners.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Builds a new PropertyChangedEventArgs on each call; every caller in this class passes
        ''' its own property name as a literal.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
