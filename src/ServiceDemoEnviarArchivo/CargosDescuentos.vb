' Declares two serializable data contracts, CargosDescuentos and CondicionDePago, each holding a
' set of text values plus an array of Extensible items. Each class keeps its values in private
' backing fields. DataContractSerializer reads and writes the public properties marked as data
' members. The OptionalField and NonSerialized markers on the fields matter only to the classic
' formatters enabled by SerializableAttribute. Every data-member setter stores the value and then
' calls the class's RaisePropertyChanged helper, and ExtensionData holds any elements the contract
' does not know about, so they survive a read-then-write round trip.
Option Strict On
Option Explicit On


Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' DataContractSerializer matches the XML element by this Name and Namespace rather than by the
    ''' class name, so renaming the class is harmless but editing either value changes the wire
    ''' format that the other end must agree on. SerializableAttribute also allows formatter
    ''' serialization, and DebuggerStepThrough makes the debugger step over these members.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="CargosDescuentos", Namespace:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class CargosDescuentos
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from formatter serialization. DataContractSerializer reaches the
        ''' unknown-element bag through the IExtensibleDataObject property, not through this field.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a formatter stream that lacks this field still deserialize, leaving
        ''' the value Nothing. The same marker on the following fields gives each of them that
        ''' tolerance.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descripcionField As String
        
        ''' <summary>
        ''' Setting the extras property compares array references only, so changing elements inside
        ''' the same array raises no PropertyChanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private indicadorField As String
        
        ''' <summary>
        ''' Amounts are kept as String here, and nothing in this class parses, rounds or checks
        ''' their format. Text such as "12.50" or "abc" is stored and serialized exactly as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private montoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private montoBaseField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private porcentajeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private secuenciaField As String
        
        ''' <summary>
        ''' Hidden from property grids. Unlike the data properties, this setter raises no
        ''' notification, because the serializer assigns it during deserialization and reads it back
        ''' when writing.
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
        ''' With no Name argument the XML element is named after the property. With no Order,
        ''' DataContractSerializer writes these members alphabetically by name, and IsRequired is
        ''' left false, so a missing element just leaves Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigo() As String
            Get
                Return Me.codigoField
            End Get
            Set
                ' ReferenceEquals checks identity, not text. Assigning the same instance, or
                ' Nothing when the field is already Nothing, does nothing. A separately built
                ' string with equal text, such as "A" & "B" computed at run time against a stored
                ' "AB", counts as a change and raises the event.
                If (Object.ReferenceEquals(Me.codigoField, value) <> true) Then
                    Me.codigoField = value
                    ' Raised after the assignment, so a handler that reads codigo already sees the
                    ' new value.
                    Me.RaisePropertyChanged("codigo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property descripcion() As String
            Get
                Return Me.descripcionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descripcionField, value) <> true) Then
                    Me.descripcionField = value
                    Me.RaisePropertyChanged("descripcion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As Extensible()
            Get
                Return Me.extrasField
            End Get
            Set
                ' An array is equal here only to itself. Assigning a new array with the same items
                ' still raises "extras", and assigning Nothing over Nothing raises nothing.
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property indicador() As String
            Get
                Return Me.indicadorField
            End Get
            Set
                If (Object.ReferenceEquals(Me.indicadorField, value) <> true) Then
                    Me.indicadorField = value
                    Me.RaisePropertyChanged("indicador")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property monto() As String
            Get
                Return Me.montoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.montoField, value) <> true) Then
                    Me.montoField = value
                    Me.RaisePropertyChanged("monto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property montoBase() As String
            Get
                Return Me.montoBaseField
            End Get
            Set
                ' The literal passed to RaisePropertyChanged must match the property name exactly.
                ' Renaming a property without updating its string leaves listeners waiting for a
                ' name that is never raised.
                If (Object.ReferenceEquals(Me.montoBaseField, value) <> true) Then
                    Me.montoBaseField = value
                    Me.RaisePropertyChanged("montoBase")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property porcentaje() As String
            Get
                Return Me.porcentajeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.porcentajeField, value) <> true) Then
                    Me.porcentajeField = value
                    Me.RaisePropertyChanged("porcentaje")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property secuencia() As String
            Get
                Return Me.secuenciaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.secuenciaField, value) <> true) Then
                    Me.secuenciaField = value
                    Me.RaisePropertyChanged("secuencia")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Shared by every data property of this class. Listeners receive only the property name,
        ''' not the old or new value.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that derived classes can raise the same event for their own members. It has
        ''' no guard, so every call raises the event once.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent is a no-op when nothing has subscribed. Any exception a handler throws
            ' propagates back out of the property setter that called this, after the field has
            ' already been changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Uses the same contract Namespace as CargosDescuentos, so both types are resolved in one XML
    ''' namespace and told apart only by their Name values.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="CondicionDePago", Namespace:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class CondicionDePago
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements found on read that match none of this class's data members, so writing
        ''' the object back out keeps them.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' As in the first class, OptionalField applies per field. Each of the fields below may be
        ''' absent from a formatter stream without failing deserialization.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoEventoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private comentarioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private duracionPeriodoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private duracionPeriodoMedidaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        ''' <summary>
        ''' Dates are stored as plain text, so no date parsing or time-zone handling happens here.
        ''' The string is carried in whatever form the caller supplies.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaVencimientoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private identificadorField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private medioPagoAsociadoField As String
        
        ''' <summary>
        ''' Like the other amount fields, this is a String. Numeric checks, and any sums across
        ''' monto, montoMulta and montoPenalidad, are left to whoever uses the values.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private montoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private montoMultaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private montoPenalidadField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private periodoDesdeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private periodoHastaField As String
        
        ''' <summary>
        ''' Percentages are also text. A value such as "15" or "0.15" is stored unchanged, with no
        ''' range or scale enforced by this class.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private porcentajeDescuentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private porcentajePagoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private referenciaAnticipoField As String
        
        ''' <summary>
        ''' Browsable(false) hides it from designers. The bare getter and setter let the serializer
        ''' store and retrieve the unknown-element bag without triggering PropertyChanged.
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
        ''' Element name comes from the property name, and members are written in alphabetical order
        ''' because no Order is set. An element absent on read leaves this property Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoEvento() As String
            Get
                Return Me.codigoEventoField
            End Get
            Set
                ' The identity comparison means assigning an equal but distinct string instance
                ' still notifies, while reassigning the same instance or Nothing over Nothing
                ' stays silent.
                If (Object.ReferenceEquals(Me.codigoEventoField, value) <> true) Then
                    Me.codigoEventoField = value
                    Me.RaisePropertyChanged("codigoEvento")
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
        Public Property duracionPeriodo() As String
            Get
                Return Me.duracionPeriodoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.duracionPeriodoField, value) <> true) Then
                    Me.duracionPeriodoField = value
                    Me.RaisePropertyChanged("duracionPeriodo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property duracionPeriodoMedida() As String
            Get
                Return Me.duracionPeriodoMedidaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.duracionPeriodoMedidaField, value) <> true) Then
                    Me.duracionPeriodoMedidaField = value
                    Me.RaisePropertyChanged("duracionPeriodoMedida")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As Extensible()
            Get
                Return Me.extrasField
            End Get
            Set
                ' Only the array reference is compared. Replacing the whole array notifies, but
                ' editing its items in place does not, so callers that need a notification must
                ' assign a new array.
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaVencimiento() As String
            Get
                Return Me.fechaVencimientoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaVencimientoField, value) <> true) Then
                    Me.fechaVencimientoField = value
                    Me.RaisePropertyChanged("fechaVencimiento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property identificador() As String
            Get
                Return Me.identificadorField
            End Get
            Set
                If (Object.ReferenceEquals(Me.identificadorField, value) <> true) Then
                    Me.identificadorField = value
                    Me.RaisePropertyChanged("identificador")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property medioPagoAsociado() As String
            Get
                Return Me.medioPagoAsociadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.medioPagoAsociadoField, value) <> true) Then
                    Me.medioPagoAsociadoField = value
                    Me.RaisePropertyChanged("medioPagoAsociado")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property monto() As String
            Get
                Return Me.montoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.montoField, value) <> true) Then
                    Me.montoField = value
                    Me.RaisePropertyChanged("monto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property montoMulta() As String
            Get
                Return Me.montoMultaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.montoMultaField, value) <> true) Then
                    Me.montoMultaField = value
                    Me.RaisePropertyChanged("montoMulta")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property montoPenalidad() As String
            Get
                Return Me.montoPenalidadField
            End Get
            Set
                If (Object.ReferenceEquals(Me.montoPenalidadField, value) <> true) Then
                    Me.montoPenalidadField = value
                    Me.RaisePropertyChanged("montoPenalidad")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property periodoDesde() As String
            Get
                Return Me.periodoDesdeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.periodoDesdeField, value) <> true) Then
                    ' The event fires after the field is updated, so handlers reading periodoDesde
                    ' see the new text. A handler that throws leaves the new value stored.
                    Me.periodoDesdeField = value
                    Me.RaisePropertyChanged("periodoDesde")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property periodoHasta() As String
            Get
                Return Me.periodoHastaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.periodoHastaField, value) <> true) Then
                    Me.periodoHastaField = value
                    Me.RaisePropertyChanged("periodoHasta")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property porcentajeDescuento() As String
            Get
                Return Me.porcentajeDescuentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.porcentajeDescuentoField, value) <> true) Then
                    Me.porcentajeDescuentoField = value
                    Me.RaisePropertyChanged("porcentajeDescuento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property porcentajePago() As String
            Get
                Return Me.porcentajePagoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.porcentajePagoField, value) <> true) Then
                    Me.porcentajePagoField = value
                    Me.RaisePropertyChanged("porcentajePago")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property referenciaAnticipo() As String
            Get
                Return Me.referenciaAnticipoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.referenciaAnticipoField, value) <> true) Then
                    Me.referenciaAnticipoField = value
                    ' Last data member in the alphabetical order, which is also the order in which
                    ' DataContractSerializer writes it.
                    Me.RaisePropertyChanged("referenciaAnticipo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' A single event reports changes from every data property of this class. ExtensionData
        ''' changes are not reported.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same helper shape as in CargosDescuentos. Each class keeps its own copy because the two
        ''' types share no base class beyond Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' When no handler is attached, RaiseEvent does nothing, so the setters need no
            ' subscriber check before calling this.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
