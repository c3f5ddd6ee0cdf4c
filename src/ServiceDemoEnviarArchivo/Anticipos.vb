' Defines a serializable data contract holding six optional string values and an array of
' Extensible items. Each public property wraps a private backing field, and its setter stores a
' new value and then raises PropertyChanged with the property's own name. Members the
' data-contract serializer does not recognise are kept in ExtensionData and written back out on
' reserialization, so data from a newer contract survives a read-then-write cycle.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' The contract Name and Namespace set the element name and XML namespace on the wire, not the
    ''' class name. Renaming the class leaves the exchanged XML unchanged, but editing either string
    ''' breaks matching with the peer.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThrough(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Anticipos", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Mo"& _ 
        "dels.Object")>  _
    Public Class Anticipos
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this out of binary serialization. Only the data-contract serializer
        ''' fills it, through IExtensibleDataObject.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization of a stream without this field succeed,
        ''' leaving the field Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaDeRecibidoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechadePagoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private horaDePagoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private idField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private instruccionesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private montoPagadoField As String
        
        ''' <summary>
        ''' Hidden from property grids and designers. Unlike the other properties, its setter raises
        ''' no PropertyChanged.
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
        ''' No Order is set, so the data-contract serializer writes members alphabetically under
        ''' their property names. extras therefore precedes fechaDeRecibido whatever the declaration
        ''' order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As Extensible()
            Get
                Return Me.extrasField
            End Get
            Set
                ' The check is by reference. Putting new elements into the current array raises
                ' nothing, and neither does reassigning the same instance. Only a different array,
                ' or Nothing replacing an array, counts as a change.
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaDeRecibido() As String
            Get
                Return Me.fechaDeRecibidoField
            End Get
            Set
                ' For strings, reference comparison means a separately built "15" replacing a
                ' stored "15" still raises the event. Reassigning the same instance, or Nothing
                ' over Nothing, does not.
                If (Object.ReferenceEquals(Me.fechaDeRecibidoField, value) <> true) Then
                    Me.fechaDeRecibidoField = value
                    ' This string must equal the property name, because listeners filter on it.
                    ' Renaming the property without updating it silently stops their updates.
                    Me.RaisePropertyChanged("fechaDeRecibido")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechadePago() As String
            Get
                Return Me.fechadePagoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechadePagoField, value) <> true) Then
                    Me.fechadePagoField = value
                    Me.RaisePropertyChanged("fechadePago")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property horaDePago() As String
            Get
                Return Me.horaDePagoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.horaDePagoField, value) <> true) Then
                    Me.horaDePagoField = value
                    Me.RaisePropertyChanged("horaDePago")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property id() As String
            Get
                Return Me.idField
            End Get
            Set
                If (Object.ReferenceEquals(Me.idField, value) <> true) Then
                    Me.idField = value
                    Me.RaisePropertyChanged("id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property instrucciones() As String
            Get
                Return Me.instruccionesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.instruccionesField, value) <> true) Then
                    Me.instruccionesField = value
                    Me.RaisePropertyChanged("instrucciones")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property montoPagado() As String
            Get
                Return Me.montoPagadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.montoPagadoField, value) <> true) Then
                    Me.montoPagadoField = value
                    Me.RaisePropertyChanged("montoPagado")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Runs synchronously on the setter's thread after the field already holds the new value,
        ''' so handlers read the new value. With no subscribers, RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
