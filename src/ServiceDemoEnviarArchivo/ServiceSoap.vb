' Defines four data contracts that the DataContractSerializer maps to and from elements in the
' ServiceSoap.UBL2._0.Models.Object namespace: a recipient (Destinatario), a tax entry (Tributos),
' obligations with a regime (Obligaciones), and an additional-information line
' (LineaInformacionAdicional). Each class follows the same pattern: a private backing field per
' member, a public property marked DataMember that the serializer reads and writes, and a setter
' that stores the value and raises PropertyChanged only when the reference changes. Each class
' also carries an ExtensionDataObject so that elements it does not recognise are kept and written
' back out. All scalar values are strings, and any numeric or date meaning is parsed elsewhere.
' Three classes hold arrays of Extensible, while LineaInformacionAdicional has only scalar
' strings.
Namespace ServiceDemoEnviarArchivo
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Runtime.Serialization.DataContractAttribute(Name:="Destinatario", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object")> _
Public Class Destinatario
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Destinatario describes who receives a delivery: channel, email list, scheduled date, custom
    ''' message, receiver identifier and phone. This field holds unknown XML members that were read
    ''' during deserialization so they can be emitted again. NonSerialized keeps it out of
    ''' binary/SOAP formatter output, but the DataContractSerializer handles it through
    ''' IExtensibleDataObject instead.
    ''' </summary>
    <System.NonSerializedAttribute()> _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

    ''' <summary>
    ''' OptionalField lets a formatter deserialize older binary payloads that lack this field,
    ''' leaving it Nothing rather than failing. The same applies to each field marked this way
    ''' below.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private canalDeEntregaField As String

    ''' <summary>
    ''' Holds several addresses as one array, so callers must build a new array to change it. See
    ''' the setter note below.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private emailField() As String

    ''' <summary>
    ''' Extras are serialized as a nested array of Extensible contracts. Nothing means the element
    ''' is written as nil, because EmitDefaultValue is left at its default of True.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private extrasField() As Extensible

    ''' <summary>
    ''' The scheduled date is a free string, and no format is checked here. Whatever text the caller
    ''' sets is sent as is.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private fechaProgramadaField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private mensajePersonalizadoField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private nitProveedorReceptorField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private telefonoField As String

    ''' <summary>
    ''' Browsable(False) hides this member from property grids. It carries no DataMember, so it is
    ''' not a wire element itself; the serializer fills and reads it only through the
    ''' IExtensibleDataObject contract.
    ''' </summary>
    <Global.System.ComponentModel.BrowsableAttribute(False)> _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set(value As System.Runtime.Serialization.ExtensionDataObject)
            Me.extensionDataField = value
        End Set
    End Property

    ''' <summary>
    ''' The DataMember has no Name, so the wire element name is the property name exactly,
    ''' "canalDeEntrega". Renaming the property changes the contract. With no Order set, members are
    ''' written alphabetically, which matches the field order.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property canalDeEntrega() As String
        Get
            Return Me.canalDeEntregaField
        End Get
        Set(value As String)
            ' The check compares references, not content. For example, setting "EMAIL" and then a
            ' separately built string "EMAIL" raises the event twice, while assigning the same
            ' instance, or Nothing when the value is already Nothing, raises nothing.
            If (Object.ReferenceEquals(Me.canalDeEntregaField, value) <> True) Then
                Me.canalDeEntregaField = value
                Me.RaisePropertyChanged("canalDeEntrega")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The wire name is "email", and it is serialized as an array of string elements. An empty
    ''' array and Nothing serialize differently: an empty element versus a nil one.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property email() As String()
        Get
            Return Me.emailField
        End Get
        Set(value As String())
            ' Writing into an element of the existing array (email(0) = "x") bypasses this setter,
            ' so no PropertyChanged fires. Only assigning a different array instance notifies
            ' listeners.
            If (Object.ReferenceEquals(Me.emailField, value) <> True) Then
                Me.emailField = value
                Me.RaisePropertyChanged("email")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The wire name is "extras". The same property shape repeats in Tributos and Obligaciones, so
    ''' changes to extras handling should be kept consistent across all three.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property extras() As Extensible()
        Get
            Return Me.extrasField
        End Get
        Set(value As Extensible())
            ' As with the other arrays, replacing items in place does not notify, and the array
            ' reference is stored without a copy.
            If (Object.ReferenceEquals(Me.extrasField, value) <> True) Then
                Me.extrasField = value
                Me.RaisePropertyChanged("extras")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property fechaProgramada() As String
        Get
            Return Me.fechaProgramadaField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.fechaProgramadaField, value) <> True) Then
                Me.fechaProgramadaField = value
                Me.RaisePropertyChanged("fechaProgramada")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property mensajePersonalizado() As String
        Get
            Return Me.mensajePersonalizadoField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.mensajePersonalizadoField, value) <> True) Then
                Me.mensajePersonalizadoField = value
                Me.RaisePropertyChanged("mensajePersonalizado")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property nitProveedorReceptor() As String
        Get
            Return Me.nitProveedorReceptorField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.nitProveedorReceptorField, value) <> True) Then
                Me.nitProveedorReceptorField = value
                Me.RaisePropertyChanged("nitProveedorReceptor")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property telefono() As String
        Get
            Return Me.telefonoField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.telefonoField, value) <> True) Then
                Me.telefonoField = value
                Me.RaisePropertyChanged("telefono")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Listeners subscribe here. The serializer writes the backing fields directly, so
    ''' deserialization raises no events; only code that calls the setters does.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' RaiseEvent does nothing when there are no subscribers, so a setter called on a fresh
    ''' instance is harmless. The property name string must match the public property exactly for
    ''' data binding to refresh the right member.
    ''' </summary>
    Protected Sub RaisePropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Runtime.Serialization.DataContractAttribute(Name:="Tributos", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object")> _
Public Class Tributos
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Tributos pairs a tax code with optional extras. Its unknown-element store works the same way
    ''' as in Destinatario, so round-tripping a newer payload keeps the extra members.
    ''' </summary>
    <System.NonSerializedAttribute()> _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

    ''' <summary>
    ''' The tax code is kept as an opaque string, and no validation or lookup happens in this class.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private codigoImpuestoField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private extrasField() As Extensible

    ''' <summary>
    ''' This is the same extension-data hook as Destinatario, and it also has no DataMember and is
    ''' hidden from designers.
    ''' </summary>
    <Global.System.ComponentModel.BrowsableAttribute(False)> _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set(value As System.Runtime.Serialization.ExtensionDataObject)
            Me.extensionDataField = value
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property codigoImpuesto() As String
        Get
            Return Me.codigoImpuestoField
        End Get
        Set(value As String)
            ' The setter notifies only when the reference differs. Equal text from a different
            ' instance still raises "codigoImpuesto".
            If (Object.ReferenceEquals(Me.codigoImpuestoField, value) <> True) Then
                Me.codigoImpuestoField = value
                Me.RaisePropertyChanged("codigoImpuesto")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The wire name is "extras". It is written after codigoImpuesto because unordered members
    ''' serialize alphabetically.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property extras() As Extensible()
        Get
            Return Me.extrasField
        End Get
        Set(value As Extensible())
            If (Object.ReferenceEquals(Me.extrasField, value) <> True) Then
                Me.extrasField = value
                Me.RaisePropertyChanged("extras")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This event is raised by the two setters above with their exact property names.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' The method is Protected, so a subclass can raise notifications for any members it adds while
    ''' sharing this same event.
    ''' </summary>
    Protected Sub RaisePropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Runtime.Serialization.DataContractAttribute(Name:="Obligaciones", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object")> _
Public Class Obligaciones
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Obligaciones carries an obligations string and a regime string plus extras. Unknown incoming
    ''' members land in this field and are written back on output.
    ''' </summary>
    <System.NonSerializedAttribute()> _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

    ''' <summary>
    ''' The extras array is serialized first here, since "extras" sorts before "obligaciones" and
    ''' "regimen".
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private extrasField() As Extensible

    ''' <summary>
    ''' Obligations arrive as a single string, not a list. Any separator convention inside it is
    ''' handled outside this class.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private obligacionesField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private regimenField As String

    ''' <summary>
    ''' This is the same extension-data pattern as the other contracts and is never written as its
    ''' own element.
    ''' </summary>
    <Global.System.ComponentModel.BrowsableAttribute(False)> _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set(value As System.Runtime.Serialization.ExtensionDataObject)
            Me.extensionDataField = value
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property extras() As Extensible()
        Get
            Return Me.extrasField
        End Get
        Set(value As Extensible())
            If (Object.ReferenceEquals(Me.extrasField, value) <> True) Then
                Me.extrasField = value
                Me.RaisePropertyChanged("extras")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The property shares its name with the class in different case. VB is case-insensitive, but
    ''' the wire element stays "obligaciones" because the DataMember name comes from the property.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property obligaciones() As String
        Get
            Return Me.obligacionesField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.obligacionesField, value) <> True) Then
                Me.obligacionesField = value
                Me.RaisePropertyChanged("obligaciones")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The regime is a plain string. Setting it to Nothing when it already holds Nothing raises no
    ''' event.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property regimen() As String
        Get
            Return Me.regimenField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.regimenField, value) <> True) Then
                Me.regimenField = value
                Me.RaisePropertyChanged("regimen")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This event notifies listeners of changes to extras, obligaciones and regimen made through
    ''' their setters.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Handlers receive Me as the sender, so one handler can watch several instances and tell them
    ''' apart.
    ''' </summary>
    Protected Sub RaisePropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.Runtime.Serialization.DataContractAttribute(Name:="LineaInformacionAdicional", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object")> _
Public Class LineaInformacionAdicional
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' LineaInformacionAdicional describes one additional-information line with eleven string
    ''' members and no nested arrays. Unknown members from the incoming XML are kept here for
    ''' round-tripping.
    ''' </summary>
    <System.NonSerializedAttribute()> _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

    ''' <summary>
    ''' The quantity is carried as text. For example, "2.50" is sent exactly as typed, with no
    ''' culture-specific number conversion in this class.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private cantidadField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private codigoField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private codigoInterno1Field As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private codigoInterno2Field As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private descripcionField As String

    ''' <summary>
    ''' Both the end and start dates are free strings, and nothing here enforces that fechaInicio
    ''' comes before fechaFin.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private fechaFinField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private fechaInicioField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private nombreField As String

    ''' <summary>
    ''' The sequence is text, so ordering lines by it with string comparison would put "10" before
    ''' "2". Parse it first if numeric order matters.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private secuenciaField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private tipoField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()> _
    Private valorField As String

    ''' <summary>
    ''' This is the extension-data hook that the serializer uses to preserve members that this class
    ''' does not define.
    ''' </summary>
    <Global.System.ComponentModel.BrowsableAttribute(False)> _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set(value As System.Runtime.Serialization.ExtensionDataObject)
            Me.extensionDataField = value
        End Set
    End Property

    ''' <summary>
    ''' The wire name is "cantidad". Because members sort alphabetically, it is the first element
    ''' written for this contract.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property cantidad() As String
        Get
            Return Me.cantidadField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.cantidadField, value) <> True) Then
                Me.cantidadField = value
                Me.RaisePropertyChanged("cantidad")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property codigo() As String
        Get
            Return Me.codigoField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.codigoField, value) <> True) Then
                Me.codigoField = value
                Me.RaisePropertyChanged("codigo")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property codigoInterno1() As String
        Get
            Return Me.codigoInterno1Field
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.codigoInterno1Field, value) <> True) Then
                Me.codigoInterno1Field = value
                Me.RaisePropertyChanged("codigoInterno1")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property codigoInterno2() As String
        Get
            Return Me.codigoInterno2Field
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.codigoInterno2Field, value) <> True) Then
                Me.codigoInterno2Field = value
                Me.RaisePropertyChanged("codigoInterno2")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property descripcion() As String
        Get
            Return Me.descripcionField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.descripcionField, value) <> True) Then
                Me.descripcionField = value
                Me.RaisePropertyChanged("descripcion")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property fechaFin() As String
        Get
            Return Me.fechaFinField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.fechaFinField, value) <> True) Then
                Me.fechaFinField = value
                Me.RaisePropertyChanged("fechaFin")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property fechaInicio() As String
        Get
            Return Me.fechaInicioField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.fechaInicioField, value) <> True) Then
                Me.fechaInicioField = value
                Me.RaisePropertyChanged("fechaInicio")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property nombre() As String
        Get
            Return Me.nombreField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.nombreField, value) <> True) Then
                Me.nombreField = value
                Me.RaisePropertyChanged("nombre")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The setter notifies "secuencia" only when a different string instance is assigned.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property secuencia() As String
        Get
            Return Me.secuenciaField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.secuenciaField, value) <> True) Then
                Me.secuenciaField = value
                Me.RaisePropertyChanged("secuencia")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property tipo() As String
        Get
            Return Me.tipoField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.tipoField, value) <> True) Then
                Me.tipoField = value
                Me.RaisePropertyChanged("tipo")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The wire name is "valor", which sorts last alphabetically and is therefore the final element
    ''' written for this contract.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()> _
    Public Property valor() As String
        Get
            Return Me.valorField
        End Get
        Set(value As String)
            If (Object.ReferenceEquals(Me.valorField, value) <> True) Then
                Me.valorField = value
                Me.RaisePropertyChanged("valor")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Eleven setters raise this event, each passing its own property name.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' This method is shared by all eleven setters. If a property is renamed, its string literal
    ''' must be updated too, or bindings will listen for a name that no longer exists.
    ''' </summary>
    Protected Sub RaisePropertyChanged(propertyName As String)
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class

End Namespace
