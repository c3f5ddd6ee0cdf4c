' Four data-contract classes carry values between this program and a service through the .NET data
' contract serializer. Direccion holds address text plus arrays of Extensible and Coordenadas
' objects, while Extensible, Coordenadas and InformacionLegal hold only strings. Every class
' follows one pattern: a setter compares the old and new values by reference, stores the new one
' only when the references differ, and then calls that class's own RaisePropertyChanged so
' listeners hear of it. Each class keeps unrecognised incoming members in ExtensionData, so data
' read from a newer contract survives being sent back. No state is shared between instances or
' classes.
Imports System.Runtime.Serialization

Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' The name and namespace in DataContractAttribute decide the element names the serializer
    ''' reads and writes, not the VB class name or namespace. They must match what the service
    ''' expects: renaming the class is harmless, but changing these strings breaks the exchange.
    ''' DebuggerStepThrough makes the debugger step over these members. SerializableAttribute also
    ''' exposes the private fields to formatter-based serialization.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Extensible", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class Extensible
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds members the data contract serializer met but could not map to a property. It is
        ''' marked NonSerialized so formatter-based serialization skips it, and only the data
        ''' contract path fills and replays it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets formatter-based deserialization succeed when an older stream lacks
        ''' this field, leaving it Nothing instead of failing. The data contract serializer ignores
        ''' this attribute and goes through the DataMember property instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private controlInterno1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private controlInterno2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private valorField As String
        
        ''' <summary>
        ''' Browsable(false) hides this from property grids and designers. Unlike the other setters,
        ''' this one stores unconditionally and raises no PropertyChanged, so listeners are not told
        ''' when the serializer fills it during a read.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Overwriting this with Nothing drops the leftover members, so they would not be
                ' written out again on the next serialization of this object.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember without a Name uses the property name as the element name, so renaming
        ''' controlInterno1 changes the wire format. The serializer reads and writes through this
        ''' property, so deserialization also runs the setter below.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property controlInterno1() As String
            Get
                Return Me.controlInterno1Field
            End Get
            Set
                ' The check compares references, not text. A distinct String with the same
                ' characters as the current one still counts as a change, while assigning Nothing
                ' over Nothing, or the very same instance, is skipped. For example, a current "A"
                ' (instance x) and a new "A" built at run time (instance y) give ReferenceEquals
                ' False, so the field is replaced and listeners are notified.
                If (Object.ReferenceEquals(Me.controlInterno1Field, value) <> true) Then
                    Me.controlInterno1Field = value
                    ' The event fires after the field is already written, so a handler reading
                    ' controlInterno1 sees the new value. If a handler throws, the exception
                    ' leaves the setter with the new value kept.
                    Me.RaisePropertyChanged("controlInterno1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property controlInterno2() As String
            Get
                Return Me.controlInterno2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.controlInterno2Field, value) <> true) Then
                    Me.controlInterno2Field = value
                    Me.RaisePropertyChanged("controlInterno2")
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
        Public Property valor() As String
            Get
                Return Me.valorField
            End Get
            Set
                If (Object.ReferenceEquals(Me.valorField, value) <> true) Then
                    ' No trimming or normalisation is applied, so valor holds exactly the string
                    ' assigned, leading or trailing spaces included.
                    Me.valorField = value
                    Me.RaisePropertyChanged("valor")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers attach here. In VB, RaiseEvent with no subscribers does nothing, so
        ''' RaisePropertyChanged needs no null check.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class can announce its own properties. The caller passes the
        ''' exact property name, and a misspelt name reaches handlers unchanged, since nothing
        ''' checks it.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run synchronously on the thread that called the setter, in subscription
            ' order, before the setter returns. A new PropertyChangedEventArgs is built for each
            ' call.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    
    ''' <summary>
    ''' Direccion groups many optional address strings with two arrays of nested contract objects.
    ''' Every member is optional, so an instance with all fields Nothing is acceptable to this
    ''' class, and it performs no validation on any value.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Direccion", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class Direccion
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Plays the same role as in Extensible: unknown incoming members are kept here and written
        ''' back on the next serialization of this object.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' All string fields start as Nothing. Because no DataMember is marked required, the
        ''' serializer leaves a field Nothing when its element is absent from the incoming data.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private aCuidadoDeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private aLaAtencionDeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private bloqueField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private buzonField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private calleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private calleAdicionalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ciudadField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoDepartamentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private correccionHusoHorarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private departamentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private departamentoOrgField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private direccionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private distritoField As String
        
        ''' <summary>
        ''' Holds the array instance the caller assigned, by reference, and the class never copies
        ''' it. A caller that keeps the array can change its contents without this object or its
        ''' listeners noticing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private habitacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private lenguajeField As String
        
        ''' <summary>
        ''' Follows the same array semantics as extrasField, with each element a Coordenadas
        ''' contract. The array may be Nothing, empty, or hold Nothing elements, and none of these
        ''' cases is checked here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private localizacionField() As Coordenadas
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private municipioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreEdificioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroEdificioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroParcelaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private paisField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private pisoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private regionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private subDivisionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ubicacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private zonaPostalField As String
        
        ''' <summary>
        ''' Stored without comparison or notification, unlike every data member below.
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
        ''' The data contract serializer writes members that have no explicit Order alphabetically
        ''' by member name, so the wire order follows the property names, not the order of these
        ''' declarations.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property aCuidadoDe() As String
            Get
                Return Me.aCuidadoDeField
            End Get
            Set
                ' Uses the same reference comparison as in Extensible: an equal-text string from a
                ' different instance still replaces the field and raises
                ' PropertyChanged("aCuidadoDe").
                If (Object.ReferenceEquals(Me.aCuidadoDeField, value) <> true) Then
                    Me.aCuidadoDeField = value
                    Me.RaisePropertyChanged("aCuidadoDe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property aLaAtencionDe() As String
            Get
                Return Me.aLaAtencionDeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.aLaAtencionDeField, value) <> true) Then
                    Me.aLaAtencionDeField = value
                    Me.RaisePropertyChanged("aLaAtencionDe")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property bloque() As String
            Get
                Return Me.bloqueField
            End Get
            Set
                If (Object.ReferenceEquals(Me.bloqueField, value) <> true) Then
                    Me.bloqueField = value
                    Me.RaisePropertyChanged("bloque")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property buzon() As String
            Get
                Return Me.buzonField
            End Get
            Set
                If (Object.ReferenceEquals(Me.buzonField, value) <> true) Then
                    Me.buzonField = value
                    Me.RaisePropertyChanged("buzon")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property calle() As String
            Get
                Return Me.calleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.calleField, value) <> true) Then
                    Me.calleField = value
                    Me.RaisePropertyChanged("calle")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property calleAdicional() As String
            Get
                Return Me.calleAdicionalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.calleAdicionalField, value) <> true) Then
                    Me.calleAdicionalField = value
                    Me.RaisePropertyChanged("calleAdicional")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ciudad() As String
            Get
                Return Me.ciudadField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ciudadField, value) <> true) Then
                    Me.ciudadField = value
                    Me.RaisePropertyChanged("ciudad")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoDepartamento() As String
            Get
                Return Me.codigoDepartamentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoDepartamentoField, value) <> true) Then
                    Me.codigoDepartamentoField = value
                    Me.RaisePropertyChanged("codigoDepartamento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property correccionHusoHorario() As String
            Get
                Return Me.correccionHusoHorarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.correccionHusoHorarioField, value) <> true) Then
                    Me.correccionHusoHorarioField = value
                    Me.RaisePropertyChanged("correccionHusoHorario")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property departamento() As String
            Get
                Return Me.departamentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.departamentoField, value) <> true) Then
                    Me.departamentoField = value
                    Me.RaisePropertyChanged("departamento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property departamentoOrg() As String
            Get
                Return Me.departamentoOrgField
            End Get
            Set
                If (Object.ReferenceEquals(Me.departamentoOrgField, value) <> true) Then
                    Me.departamentoOrgField = value
                    Me.RaisePropertyChanged("departamentoOrg")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property direccion() As String
            Get
                Return Me.direccionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.direccionField, value) <> true) Then
                    Me.direccionField = value
                    Me.RaisePropertyChanged("direccion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property distrito() As String
            Get
                Return Me.distritoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.distritoField, value) <> true) Then
                    Me.distritoField = value
                    Me.RaisePropertyChanged("distrito")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Exposes the stored array itself. Callers reading it get the same instance and may change
        ''' elements in place without any PropertyChanged being raised.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As Extensible()
            Get
                Return Me.extrasField
            End Get
            Set
                ' For arrays, the reference check means only replacing the whole array notifies
                ' listeners. Assigning a new array with identical elements raises the event.
                ' Setting extras(0) on the current array does not, because that path never reaches
                ' this setter.
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property habitacion() As String
            Get
                Return Me.habitacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.habitacionField, value) <> true) Then
                    Me.habitacionField = value
                    Me.RaisePropertyChanged("habitacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property lenguaje() As String
            Get
                Return Me.lenguajeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.lenguajeField, value) <> true) Then
                    Me.lenguajeField = value
                    Me.RaisePropertyChanged("lenguaje")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' When the element is absent from incoming data the property stays Nothing, so callers
        ''' reading localizacion must allow for Nothing as well as for an empty array.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property localizacion() As Coordenadas()
            Get
                Return Me.localizacionField
            End Get
            Set
                ' Follows the same whole-array rule as extras. Updating a value inside an element
                ' raises that element's own PropertyChanged, not this one, so a listener on
                ' Direccion alone misses it.
                If (Object.ReferenceEquals(Me.localizacionField, value) <> true) Then
                    Me.localizacionField = value
                    Me.RaisePropertyChanged("localizacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property municipio() As String
            Get
                Return Me.municipioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.municipioField, value) <> true) Then
                    Me.municipioField = value
                    Me.RaisePropertyChanged("municipio")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombreEdificio() As String
            Get
                Return Me.nombreEdificioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreEdificioField, value) <> true) Then
                    Me.nombreEdificioField = value
                    Me.RaisePropertyChanged("nombreEdificio")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroEdificio() As String
            Get
                Return Me.numeroEdificioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroEdificioField, value) <> true) Then
                    Me.numeroEdificioField = value
                    Me.RaisePropertyChanged("numeroEdificio")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroParcela() As String
            Get
                Return Me.numeroParcelaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroParcelaField, value) <> true) Then
                    Me.numeroParcelaField = value
                    Me.RaisePropertyChanged("numeroParcela")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property pais() As String
            Get
                Return Me.paisField
            End Get
            Set
                If (Object.ReferenceEquals(Me.paisField, value) <> true) Then
                    Me.paisField = value
                    Me.RaisePropertyChanged("pais")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property piso() As String
            Get
                Return Me.pisoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.pisoField, value) <> true) Then
                    Me.pisoField = value
                    Me.RaisePropertyChanged("piso")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property region() As String
            Get
                Return Me.regionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.regionField, value) <> true) Then
                    Me.regionField = value
                    Me.RaisePropertyChanged("region")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property subDivision() As String
            Get
                Return Me.subDivisionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.subDivisionField, value) <> true) Then
                    Me.subDivisionField = value
                    Me.RaisePropertyChanged("subDivision")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ubicacion() As String
            Get
                Return Me.ubicacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ubicacionField, value) <> true) Then
                    Me.ubicacionField = value
                    Me.RaisePropertyChanged("ubicacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property zonaPostal() As String
            Get
                Return Me.zonaPostalField
            End Get
            Set
                ' Like the other setters, this raises the event with the property name written as
                ' a literal. That literal must be kept in step if the property is renamed, since
                ' nothing ties the two together.
                If (Object.ReferenceEquals(Me.zonaPostalField, value) <> true) Then
                    Me.zonaPostalField = value
                    Me.RaisePropertyChanged("zonaPostal")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event and there is no shared base. A listener must therefore
        ''' subscribe to every nested Extensible or Coordenadas separately to hear their changes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Identical in body to Extensible's helper, but the two are unrelated methods, so changing
        ''' one does not affect the other.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    
    ''' <summary>
    ''' Coordenadas keeps its six values as strings. The class does no numeric parsing, range
    ''' checking or pairing of related members, and any string, or Nothing, is stored as given.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Coordenadas", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class Coordenadas
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Unknown members in an incoming Coordenadas element land here, so each element of
        ''' Direccion.localizacion keeps its own extension data.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Optional for formatter-based reads, like the other fields. The data contract serializer
        ''' instead treats the DataMember as not required, so an absent element leaves this Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private gradosLatitudField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private gradosLongitudField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private minutosLatitudField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private minutosLongitudField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private orientacionLatitudField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private orientacionLongitudField As String
        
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
        ''' Notifying per member means that setting all six values one after another fires six
        ''' separate PropertyChanged events, each of which sees the earlier assignments already
        ''' applied.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property gradosLatitud() As String
            Get
                Return Me.gradosLatitudField
            End Get
            Set
                ' A value set to Nothing when the field already holds Nothing is skipped, so
                ' clearing a member that was never set raises nothing.
                If (Object.ReferenceEquals(Me.gradosLatitudField, value) <> true) Then
                    Me.gradosLatitudField = value
                    Me.RaisePropertyChanged("gradosLatitud")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property gradosLongitud() As String
            Get
                Return Me.gradosLongitudField
            End Get
            Set
                If (Object.ReferenceEquals(Me.gradosLongitudField, value) <> true) Then
                    Me.gradosLongitudField = value
                    Me.RaisePropertyChanged("gradosLongitud")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property minutosLatitud() As String
            Get
                Return Me.minutosLatitudField
            End Get
            Set
                If (Object.ReferenceEquals(Me.minutosLatitudField, value) <> true) Then
                    Me.minutosLatitudField = value
                    Me.RaisePropertyChanged("minutosLatitud")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property minutosLongitud() As String
            Get
                Return Me.minutosLongitudField
            End Get
            Set
                If (Object.ReferenceEquals(Me.minutosLongitudField, value) <> true) Then
                    Me.minutosLongitudField = value
                    Me.RaisePropertyChanged("minutosLongitud")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property orientacionLatitud() As String
            Get
                Return Me.orientacionLatitudField
            End Get
            Set
                If (Object.ReferenceEquals(Me.orientacionLatitudField, value) <> true) Then
                    Me.orientacionLatitudField = value
                    Me.RaisePropertyChanged("orientacionLatitud")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property orientacionLongitud() As String
            Get
                Return Me.orientacionLongitudField
            End Get
            Set
                If (Object.ReferenceEquals(Me.orientacionLongitudField, value) <> true) Then
                    Me.orientacionLongitudField = value
                    Me.RaisePropertyChanged("orientacionLongitud")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Instances held in Direccion.localizacion raise this event themselves, and the owning
        ''' Direccion does not forward it.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers receive this Coordenadas as sender, which lets one handler shared by
            ' several array elements tell them apart.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    
    ''' <summary>
    ''' InformacionLegal holds seven string members and is not referenced by the other classes here.
    ''' As with the rest, every member is optional and none is validated, so values such as
    ''' numeroIdentificacion and numeroIdentificacionDV are stored independently with no check
    ''' between them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="InformacionLegal", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class InformacionLegal
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps members the current contract does not know, so if the same received instance is
        ''' serialized again they are carried back unchanged.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Like every field in these classes, this begins as Nothing, so setting the property to
        ''' Nothing on a fresh instance raises no event.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoEstablecimientoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreRegistroRUTField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroIdentificacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroIdentificacionDVField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroMatriculaMercantilField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private prefijoFacturacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoIdentificacionField As String
        
        ''' <summary>
        ''' A plain pass-through: whatever ExtensionDataObject is assigned, including Nothing, is
        ''' kept and returned as is.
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
        ''' The serializer and any binding read through this getter, which returns the field
        ''' directly with no default substituted for Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoEstablecimiento() As String
            Get
                Return Me.codigoEstablecimientoField
            End Get
            Set
                ' Two separately built strings with equal text still count as different here and
                ' trigger PropertyChanged("codigoEstablecimiento").
                If (Object.ReferenceEquals(Me.codigoEstablecimientoField, value) <> true) Then
                    Me.codigoEstablecimientoField = value
                    Me.RaisePropertyChanged("codigoEstablecimiento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombreRegistroRUT() As String
            Get
                Return Me.nombreRegistroRUTField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreRegistroRUTField, value) <> true) Then
                    Me.nombreRegistroRUTField = value
                    Me.RaisePropertyChanged("nombreRegistroRUT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroIdentificacion() As String
            Get
                Return Me.numeroIdentificacionField
            End Get
            Set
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
        
        ''' <summary>
        ''' Subscribers see changes made through the seven data-member setters only; changes to
        ''' ExtensionData do not raise this event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Not Overridable, so a derived class can call it but cannot change how the event is
        ''' raised.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace
