' Defines the TasaDeCambioAlternativa data contract, with the same eight optional strings and
' Extensible array as TasaDeCambio under a different contract name. Each setter compares by
' reference, stores the new value and then raises PropertyChanged. Unknown incoming members are
' parked in ExtensionData and re-emitted on the next serialization.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' The contract name alone separates this type's XML from TasaDeCambio's. A peer expecting one
    ''' element name will not accept the other even though the members are identical.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="TasaDeCambioAlternativa", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Mo"& _ 
        "dels.Object")>  _
    Public Class TasaDeCambioAlternativa
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Left out of binary serialization. Only the data-contract serializer uses it, for
        ''' round-tripping unknown members.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets older binary payloads lacking this field deserialize, leaving it
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private baseMonedaDestinoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private baseMonedaOrigenField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaDeTasaDeCambioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private indicadorDeTasaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private monedaDestinoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private monedaOrigenField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private operadorCalculoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tasaDeCambioField As String
        
        ''' <summary>
        ''' Not shown in property grids. The setter bypasses change notification.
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
        ''' No DataMember here sets Name, IsRequired or Order. Each element is named after its
        ''' property, may be absent on input, and is emitted in alphabetical order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property baseMonedaDestino() As String
            Get
                Return Me.baseMonedaDestinoField
            End Get
            Set
                ' The reference test means two distinct string objects holding the same text count
                ' as different. Assigning a freshly built copy of the current value still notifies
                ' listeners.
                If (Object.ReferenceEquals(Me.baseMonedaDestinoField, value) <> true) Then
                    Me.baseMonedaDestinoField = value
                    Me.RaisePropertyChanged("baseMonedaDestino")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property baseMonedaOrigen() As String
            Get
                Return Me.baseMonedaOrigenField
            End Get
            Set
                If (Object.ReferenceEquals(Me.baseMonedaOrigenField, value) <> true) Then
                    Me.baseMonedaOrigenField = value
                    Me.RaisePropertyChanged("baseMonedaOrigen")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As Extensible()
            Get
                Return Me.extrasField
            End Get
            Set
                ' In-place edits of the array's elements bypass this setter and raise no event.
                ' Assign a new array to notify.
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaDeTasaDeCambio() As String
            Get
                Return Me.fechaDeTasaDeCambioField
            End Get
            Set
                ' Dates, like every other value here, are plain strings. No parsing or validation
                ' happens, so any text is accepted and stored.
                If (Object.ReferenceEquals(Me.fechaDeTasaDeCambioField, value) <> true) Then
                    Me.fechaDeTasaDeCambioField = value
                    Me.RaisePropertyChanged("fechaDeTasaDeCambio")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property indicadorDeTasa() As String
            Get
                Return Me.indicadorDeTasaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.indicadorDeTasaField, value) <> true) Then
                    Me.indicadorDeTasaField = value
                    Me.RaisePropertyChanged("indicadorDeTasa")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property monedaDestino() As String
            Get
                Return Me.monedaDestinoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.monedaDestinoField, value) <> true) Then
                    Me.monedaDestinoField = value
                    Me.RaisePropertyChanged("monedaDestino")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property monedaOrigen() As String
            Get
                Return Me.monedaOrigenField
            End Get
            Set
                If (Object.ReferenceEquals(Me.monedaOrigenField, value) <> true) Then
                    Me.monedaOrigenField = value
                    Me.RaisePropertyChanged("monedaOrigen")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property operadorCalculo() As String
            Get
                Return Me.operadorCalculoField
            End Get
            Set
                ' Nothing over Nothing is reference-equal, so clearing an already empty value
                ' raises no event.
                If (Object.ReferenceEquals(Me.operadorCalculoField, value) <> true) Then
                    Me.operadorCalculoField = value
                    Me.RaisePropertyChanged("operadorCalculo")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tasaDeCambio() As String
            Get
                Return Me.tasaDeCambioField
            End Get
            Set
                ' The property name differs from the contract name only in case. XML names are
                ' case-sensitive, so the element and the type stay distinct on the wire.
                If (Object.ReferenceEquals(Me.tasaDeCambioField, value) <> true) Then
                    Me.tasaDeCambioField = value
                    Me.RaisePropertyChanged("tasaDeCambio")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Handlers run synchronously before the setter returns and see the updated field. An
        ''' exception in a handler propagates out of the property assignment.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
