' Defines five data contract classes that carry text values between this client and a remote
' service: Extras, FacturaImpuestos, ImpuestosTotales, MediosDePago and OrdenDeCompra. Each class
' keeps its values in private fields and exposes them through public properties marked as data
' members. A DataContractSerializer reads and writes those properties by their exact names, inside
' the contract name and namespace fixed on each class. Every setter stores a value only when it is
' a different reference from the current one, and then raises PropertyChanged so bound views can
' refresh. Four classes nest arrays of Extensible, and OrdenDeCompra also nests a
' DocumentoReferenciado, so one message carries the whole object graph. Elements the service sends
' that match no member are kept in ExtensionData, so a read, modify and write round trip keeps
' them.
Imports System.Runtime.Serialization

Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' Holds two control values, nombre, valor, and the pdf and xml strings. Unlike the other four
    ''' classes here, it has no nested types. The serializer matches the contract Name and Namespace
    ''' strings in this attribute, not the VB class name. Renaming the class leaves the wire format
    ''' alone, but editing either string stops messages matching the service. The namespace literal
    ''' is split across two lines only by concatenation, and the pieces join into one unbroken
    ''' string. DebuggerStepThrough makes the debugger step over these members instead of into them.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Extras", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Obj"& _ 
        "ect")>  _
    Public Class Extras
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements from an incoming message that matched no data member, so they can be
        ''' written back out unchanged. It is NonSerialized because it serves only the data contract
        ''' round trip, not the field-based serialization that the Serializable attribute enables.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets field-based deserialization succeed when a stream lacks this field,
        ''' and the field is then left as Nothing. The same holds for every other field marked this
        ''' way in the file.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private controlInterno1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private controlInterno2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private pdfField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private valorField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private xmlField As String
        
        ''' <summary>
        ''' Browsable(false) hides this plumbing property from property grids and designers. Its
        ''' setter, unlike those of the data properties, raises no PropertyChanged, because the
        ''' value is state for the serializer rather than user data.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Stays Nothing until a deserialization fills it or a caller assigns it.
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property, not the field, is the data member, so the element name is exactly
        ''' controlInterno1, and the match is case-sensitive. Renaming the property changes the wire
        ''' format. With no Order given, the serializer writes members in name order, so Extras
        ''' emits controlInterno1, controlInterno2, nombre, pdf, valor and then xml.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property controlInterno1() As String
            Get
                Return Me.controlInterno1Field
            End Get
            Set
                ' The guard compares references, not text. Assigning the same string instance
                ' again does nothing. Assigning Nothing when the field is already Nothing also
                ' does nothing, because ReferenceEquals(Nothing, Nothing) is True. A string built
                ' at run time with the same characters as the stored one is a different instance,
                ' so it passes the check, is stored and raises the event.
                If (Object.ReferenceEquals(Me.controlInterno1Field, value) <> true) Then
                    Me.controlInterno1Field = value
                    ' The name must match the property name exactly, because listeners find the
                    ' property by this string. A misspelling still compiles but quietly stops
                    ' refreshes for this property.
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
        
        ''' <summary>
        ''' Nothing is an accepted value here and in every other setter; no setter rejects or trims
        ''' its input.
        ''' </summary>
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
        Public Property pdf() As String
            Get
                Return Me.pdfField
            End Get
            Set
                ' No format check is made on pdf or on xml; whatever text is assigned is sent as
                ' is, and the other setters behave the same way.
                If (Object.ReferenceEquals(Me.pdfField, value) <> true) Then
                    Me.pdfField = value
                    Me.RaisePropertyChanged("pdf")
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
                    Me.valorField = value
                    Me.RaisePropertyChanged("valor")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property xml() As String
            Get
                Return Me.xmlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.xmlField, value) <> true) Then
                    Me.xmlField = value
                    Me.RaisePropertyChanged("xml")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Declaring the event makes VB create a hidden delegate field named PropertyChangedEvent,
        ''' and RaisePropertyChanged reads that field directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so a subclass can raise notifications for properties it adds.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The delegate is copied into a local before the test. If a handler is removed on
            ' another thread between the test and the call, the local still holds a delegate, so
            ' no Nothing is invoked.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                ' Handlers run synchronously on the setter's thread after the field is updated, so
                ' a handler that reads the property sees the new value. An exception thrown by a
                ' handler escapes from the setter, but the new value has already been stored.
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Has nine data members: baseImponibleTOTALImp, codigoTOTALImp, porcentajeTOTALImp,
    ''' valorTOTALImp, controlInterno, unidadMedida, unidadMedidaTributo, valorTributoUnidad and an
    ''' extras array. Numeric-looking values are plain strings that are never parsed here. A value
    ''' such as "19.00" or "19,00" therefore reaches the service exactly as assigned, so the caller
    ''' owns any number formatting.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FacturaImpuestos", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.O"& _ 
        "bject")>  _
    Public Class FacturaImpuestos
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private baseImponibleTOTALImpField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoTOTALImpField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private controlInternoField As String
        
        ''' <summary>
        ''' Nothing and a zero-length array are distinct states, and the serializer writes them
        ''' differently: Nothing as a nil element, an empty array as an empty element. Choose
        ''' deliberately between leaving this unset and assigning an empty array.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As ServiceDemoEnviarArchivo.Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private porcentajeTOTALImpField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private unidadMedidaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private unidadMedidaTributoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private valorTOTALImpField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private valorTributoUnidadField As String
        
        ''' <summary>
        ''' Each instance keeps its own extension data, so unknown elements found on a nested object
        ''' stay with that object rather than its parent.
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
        ''' Because members are written in name order, any property added to this class takes its
        ''' place in the sequence by name, not by where it is declared.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property baseImponibleTOTALImp() As String
            Get
                Return Me.baseImponibleTOTALImpField
            End Get
            Set
                If (Object.ReferenceEquals(Me.baseImponibleTOTALImpField, value) <> true) Then
                    Me.baseImponibleTOTALImpField = value
                    Me.RaisePropertyChanged("baseImponibleTOTALImp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoTOTALImp() As String
            Get
                Return Me.codigoTOTALImpField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoTOTALImpField, value) <> true) Then
                    Me.codigoTOTALImpField = value
                    Me.RaisePropertyChanged("codigoTOTALImp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property controlInterno() As String
            Get
                Return Me.controlInternoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.controlInternoField, value) <> true) Then
                    Me.controlInternoField = value
                    Me.RaisePropertyChanged("controlInterno")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As ServiceDemoEnviarArchivo.Extensible()
            Get
                Return Me.extrasField
            End Get
            Set
                ' For an array the reference test means that replacing an element inside the
                ' existing array, for example extras(0) = other, changes the data without raising
                ' PropertyChanged. Only assigning a different array object notifies listeners.
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property porcentajeTOTALImp() As String
            Get
                Return Me.porcentajeTOTALImpField
            End Get
            Set
                If (Object.ReferenceEquals(Me.porcentajeTOTALImpField, value) <> true) Then
                    Me.porcentajeTOTALImpField = value
                    Me.RaisePropertyChanged("porcentajeTOTALImp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property unidadMedida() As String
            Get
                Return Me.unidadMedidaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.unidadMedidaField, value) <> true) Then
                    Me.unidadMedidaField = value
                    Me.RaisePropertyChanged("unidadMedida")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property unidadMedidaTributo() As String
            Get
                Return Me.unidadMedidaTributoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.unidadMedidaTributoField, value) <> true) Then
                    Me.unidadMedidaTributoField = value
                    Me.RaisePropertyChanged("unidadMedidaTributo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property valorTOTALImp() As String
            Get
                Return Me.valorTOTALImpField
            End Get
            Set
                If (Object.ReferenceEquals(Me.valorTOTALImpField, value) <> true) Then
                    Me.valorTOTALImpField = value
                    Me.RaisePropertyChanged("valorTOTALImp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property valorTributoUnidad() As String
            Get
                Return Me.valorTributoUnidadField
            End Get
            Set
                If (Object.ReferenceEquals(Me.valorTributoUnidadField, value) <> true) Then
                    Me.valorTributoUnidadField = value
                    Me.RaisePropertyChanged("valorTributoUnidad")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each class declares its own event and helper, because the classes share no base type
        ''' other than Object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Same local copy of the delegate as in Extras, guarding against a handler removed
            ' between the test and the call.
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' The smallest contract in the file, with codigoTOTALImp, montoTotal and an extras array. It
    ''' shares the member name codigoTOTALImp with FacturaImpuestos, but the two are unrelated
    ''' types. Setting one never changes the other, so any value they should share must be copied by
    ''' the caller.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ImpuestosTotales", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Mod"& _ 
        "els.Object")>  _
    Public Class ImpuestosTotales
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoTOTALImpField As String
        
        ''' <summary>
        ''' Same array semantics as FacturaImpuestos.extras: a stored reference, with changes to
        ''' elements going unannounced.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As ServiceDemoEnviarArchivo.Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private montoTotalField As String
        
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
        Public Property codigoTOTALImp() As String
            Get
                Return Me.codigoTOTALImpField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoTOTALImpField, value) <> true) Then
                    Me.codigoTOTALImpField = value
                    Me.RaisePropertyChanged("codigoTOTALImp")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As ServiceDemoEnviarArchivo.Extensible()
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
        
        ''' <summary>
        ''' Nothing is written as a nil element rather than left out, because the data member keeps
        ''' the default EmitDefaultValue of True. The same holds for every member in the file.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property montoTotal() As String
            Get
                Return Me.montoTotalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.montoTotalField, value) <> true) Then
                    Me.montoTotalField = value
                    Me.RaisePropertyChanged("montoTotal")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises the event only when at least one handler is attached; with none, a setter simply
        ''' stores the value.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' The largest contract here, with eleven data members: ten strings and an extras array.
    ''' fechaDeVencimiento and numeroDias are both plain text, so nothing in this class checks or
    ''' links them. Any agreement between them is left to the caller or to the service.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="MediosDePago", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Mod"& _ 
        "els.Object")>  _
    Public Class MediosDePago
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoBancoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoCanalPagoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoReferenciaField As String
        
        ''' <summary>
        ''' The array is stored by reference, so the caller and this object share it, and edits made
        ''' through either are visible to both.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As ServiceDemoEnviarArchivo.Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaDeVencimientoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private medioPagoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private metodoDePagoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreBancoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroDeReferenciaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroDiasField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroTransferenciaField As String
        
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
        Public Property codigoBanco() As String
            Get
                Return Me.codigoBancoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoBancoField, value) <> true) Then
                    Me.codigoBancoField = value
                    Me.RaisePropertyChanged("codigoBanco")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoCanalPago() As String
            Get
                Return Me.codigoCanalPagoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoCanalPagoField, value) <> true) Then
                    Me.codigoCanalPagoField = value
                    Me.RaisePropertyChanged("codigoCanalPago")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A separate element from numeroDeReferencia; setting one leaves the other untouched.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoReferencia() As String
            Get
                Return Me.codigoReferenciaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoReferenciaField, value) <> true) Then
                    Me.codigoReferenciaField = value
                    Me.RaisePropertyChanged("codigoReferencia")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As ServiceDemoEnviarArchivo.Extensible()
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
        
        ''' <summary>
        ''' No date format is imposed, and the text is sent verbatim, so the caller must supply the
        ''' format the service accepts.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaDeVencimiento() As String
            Get
                Return Me.fechaDeVencimientoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaDeVencimientoField, value) <> true) Then
                    Me.fechaDeVencimientoField = value
                    Me.RaisePropertyChanged("fechaDeVencimiento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property medioPago() As String
            Get
                Return Me.medioPagoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.medioPagoField, value) <> true) Then
                    Me.medioPagoField = value
                    Me.RaisePropertyChanged("medioPago")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property metodoDePago() As String
            Get
                Return Me.metodoDePagoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.metodoDePagoField, value) <> true) Then
                    Me.metodoDePagoField = value
                    Me.RaisePropertyChanged("metodoDePago")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombreBanco() As String
            Get
                Return Me.nombreBancoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreBancoField, value) <> true) Then
                    Me.nombreBancoField = value
                    Me.RaisePropertyChanged("nombreBanco")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroDeReferencia() As String
            Get
                Return Me.numeroDeReferenciaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroDeReferenciaField, value) <> true) Then
                    Me.numeroDeReferenciaField = value
                    Me.RaisePropertyChanged("numeroDeReferencia")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A count held as text. If the field holds "30" and "030" is assigned, the new value is a
        ''' different reference, so it is stored and raises PropertyChanged. The service then
        ''' receives "030" exactly as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroDias() As String
            Get
                Return Me.numeroDiasField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroDiasField, value) <> true) Then
                    Me.numeroDiasField = value
                    Me.RaisePropertyChanged("numeroDias")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroTransferencia() As String
            Get
                Return Me.numeroTransferenciaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroTransferenciaField, value) <> true) Then
                    Me.numeroTransferenciaField = value
                    Me.RaisePropertyChanged("numeroTransferencia")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Identical in behavior to the helpers above, with handlers called synchronously and in
        ''' subscription order.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    ''' <summary>
    ''' Has nine data members. It is the only class here with a single nested object,
    ''' documentoReferencia of type DocumentoReferenciado, alongside the extras array. Serializing
    ''' an OrdenDeCompra writes that nested object too, so its contract must also be known to the
    ''' serializer.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="OrdenDeCompra", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Mod"& _ 
        "els.Object")>  _
    Public Class OrdenDeCompra
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoClienteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private documentoReferenciaField As ServiceDemoEnviarArchivo.DocumentoReferenciado
        
        ''' <summary>
        ''' Shared by reference with whoever assigned it, like the extras arrays in the other
        ''' classes.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As ServiceDemoEnviarArchivo.Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroOrdenField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroPedidoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoCUFEField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoOrdenField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private uuidField As String
        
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
        Public Property codigoCliente() As String
            Get
                Return Me.codigoClienteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoClienteField, value) <> true) Then
                    Me.codigoClienteField = value
                    Me.RaisePropertyChanged("codigoCliente")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Appears on the wire as an element named documentoReferencia. Leaving it Nothing sends a
        ''' nil element rather than omitting it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property documentoReferencia() As ServiceDemoEnviarArchivo.DocumentoReferenciado
            Get
                Return Me.documentoReferenciaField
            End Get
            Set
                ' The setter compares with ReferenceEquals as the string setters do, so it
                ' notifies only when a different object is assigned.
                If (Object.ReferenceEquals(Me.documentoReferenciaField, value) <> true) Then
                    Me.documentoReferenciaField = value
                    Me.RaisePropertyChanged("documentoReferencia")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As ServiceDemoEnviarArchivo.Extensible()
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
        
        ''' <summary>
        ''' Free text with no date parsing; fecha is sent exactly as assigned.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fecha() As String
            Get
                Return Me.fechaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaField, value) <> true) Then
                    Me.fechaField = value
                    Me.RaisePropertyChanged("fecha")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroOrden() As String
            Get
                Return Me.numeroOrdenField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroOrdenField, value) <> true) Then
                    Me.numeroOrdenField = value
                    Me.RaisePropertyChanged("numeroOrden")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroPedido() As String
            Get
                Return Me.numeroPedidoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroPedidoField, value) <> true) Then
                    Me.numeroPedidoField = value
                    Me.RaisePropertyChanged("numeroPedido")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoCUFE() As String
            Get
                Return Me.tipoCUFEField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoCUFEField, value) <> true) Then
                    Me.tipoCUFEField = value
                    Me.RaisePropertyChanged("tipoCUFE")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoOrden() As String
            Get
                Return Me.tipoOrdenField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoOrdenField, value) <> true) Then
                    Me.tipoOrdenField = value
                    Me.RaisePropertyChanged("tipoOrden")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Accepts any string, and nothing here creates or checks its format. An empty string and
        ''' Nothing are both accepted but serialize differently: the first as an empty element, the
        ''' second as nil.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property uuid() As String
            Get
                Return Me.uuidField
            End Get
            Set
                If (Object.ReferenceEquals(Me.uuidField, value) <> true) Then
                    Me.uuidField = value
                    Me.RaisePropertyChanged("uuid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Listeners attached here are not serialized data and play no part in what is sent.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            ' Skips the call when no handler is attached, so setting a property on an object with
            ' no subscribers only stores the value.
            If (Not (propertyChanged) Is Nothing) Then
                propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
End Namespace
