' Defines the TerminosDeEntrega data contract. It holds five optional strings, one Direccion, and
' arrays of CargosDescuentos and Extensible items. Each property setter stores a new value only
' when it is a different reference and then raises PropertyChanged with the property's name.
' Nested objects and arrays are held by reference, so changes made inside them raise no event on
' this object. ExtensionData keeps unrecognised members across deserialize-and-serialize cycles.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' The Name and Namespace here fix the wire identity of the type. Changing them breaks exchange
    ''' with any peer using the existing contract.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="TerminosDeEntrega", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Mo"& _ 
        "dels.Object")>  _
    Public Class TerminosDeEntrega
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps the unknown-member store out of binary serialization. Only the
        ''' data-contract serializer fills it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField keeps binary deserialization working when the stream has no value for this
        ''' array.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cargosDescuentosField() As CargosDescuentos
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoCondicionEntregaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private costoTransporteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private direccionEntregaField As Direccion
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private identificacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private montoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private responsableEntregaField As String
        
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
        Public Property cargosDescuentos() As CargosDescuentos()
            Get
                Return Me.cargosDescuentosField
            End Get
            Set
                ' Replacing entries inside the current array goes unnoticed here. Only assigning a
                ' different array raises PropertyChanged.
                If (Object.ReferenceEquals(Me.cargosDescuentosField, value) <> true) Then
                    Me.cargosDescuentosField = value
                    Me.RaisePropertyChanged("cargosDescuentos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoCondicionEntrega() As String
            Get
                Return Me.codigoCondicionEntregaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoCondicionEntregaField, value) <> true) Then
                    Me.codigoCondicionEntregaField = value
                    Me.RaisePropertyChanged("codigoCondicionEntrega")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property costoTransporte() As String
            Get
                Return Me.costoTransporteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.costoTransporteField, value) <> true) Then
                    Me.costoTransporteField = value
                    Me.RaisePropertyChanged("costoTransporte")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property direccionEntrega() As Direccion
            Get
                Return Me.direccionEntregaField
            End Get
            Set
                ' Direccion is held by reference. Changing its members directly raises nothing on
                ' this object; only assigning another instance or Nothing does.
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
        Public Property identificacion() As String
            Get
                Return Me.identificacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.identificacionField, value) <> true) Then
                    Me.identificacionField = value
                    Me.RaisePropertyChanged("identificacion")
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
                    ' Amounts are plain strings. No numeric parsing or range check happens here,
                    ' and the reference test treats a separately built equal string as a change.
                    Me.RaisePropertyChanged("monto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property responsableEntrega() As String
            Get
                Return Me.responsableEntregaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.responsableEntregaField, value) <> true) Then
                    Me.responsableEntregaField = value
                    Me.RaisePropertyChanged("responsableEntrega")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Called only after the new value is stored. It is Protected so subclasses can reuse it,
        ''' and it does nothing when no handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
