' Defines the TasaDeCambio data contract: eight optional string values plus an Extensible array.
' Each is exposed through a property whose setter updates a private field and then announces the
' change through PropertyChanged. The member set matches TasaDeCambioAlternativa exactly, so on
' the wire the two differ only by contract name. Because they share no base type beyond Object,
' moving data between them means copying each property. ExtensionData holds unrecognised members
' so they are not lost on reserialization.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' Serializable enables binary serialization of the fields, while DataContract drives XML
    ''' serialization through the DataMember properties. DebuggerStepThrough makes the debugger step
    ''' over these accessors.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="TasaDeCambio", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Mo"& _ 
        "dels.Object")>  _
    Public Class TasaDeCambio
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from binary serialization. The data-contract serializer reads and writes it
        ''' only through the ExtensionData property.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField tolerates binary streams that lack this field instead of failing
        ''' deserialization.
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
        ''' Browsable(false) hides this from designers. Assigning it never raises PropertyChanged.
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
        ''' With no Order on any member, serialization is alphabetical, so this member is written
        ''' first and tasaDeCambio last.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property baseMonedaDestino() As String
            Get
                Return Me.baseMonedaDestinoField
            End Get
            Set
                ' A new string with the same text but a different instance passes this test and
                ' raises the event. The test therefore filters only exact reassignment, not equal
                ' values.
                If (Object.ReferenceEquals(Me.baseMonedaDestinoField, value) <> true) Then
                    Me.baseMonedaDestinoField = value
                    ' The literal must track the property name. A rename that misses it leaves
                    ' handlers matching on the old name without updates.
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
                ' Replacing an element inside the existing array is invisible here. Only assigning
                ' a different array, or Nothing, triggers the event.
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
                If (Object.ReferenceEquals(Me.operadorCalculoField, value) <> true) Then
                    Me.operadorCalculoField = value
                    Me.RaisePropertyChanged("operadorCalculo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Every value, this one included, is held as text. No numeric format, sign or range is
        ''' checked, so whatever string is assigned is sent unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tasaDeCambio() As String
            Get
                Return Me.tasaDeCambioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tasaDeCambioField, value) <> true) Then
                    Me.tasaDeCambioField = value
                    Me.RaisePropertyChanged("tasaDeCambio")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Fires only after the field update, on the caller's thread. It is Protected so a derived
        ''' class can raise it for its own members, and it is harmless when nobody has subscribed.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
