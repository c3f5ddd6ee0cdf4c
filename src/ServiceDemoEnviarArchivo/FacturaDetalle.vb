' Holds two serializable data contracts: one for an invoice line's details and one for a document
' that a line references, both written and read as XML by the DataContractSerializer.
' FacturaDetalle carries a line's codes, quantities, prices and descriptions, plus nested arrays,
' one of which holds DocumentoReferenciado entries, so a line and its referenced documents
' serialize as one nested graph. Each class keeps its values in private fields behind DataMember
' properties. Each setter compares references and raises PropertyChanged only when the stored
' reference changes. Both classes implement IExtensibleDataObject, so XML elements they do not
' declare survive a read-then-write round trip. No call order is required, and every member starts
' out as Nothing.
Option Strict On
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' The contract name and namespace given here, not the VB class name or .NET namespace, set the
    ''' XML element name and namespace the serializer reads and writes, so incoming data binds only
    ''' if it uses exactly FacturaDetalle in that namespace. Serializable lets field-based
    ''' formatters work on the same type. DebuggerStepThrough makes the debugger step over these
    ''' accessors instead of into them.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FacturaDetalle", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object")>  _
    Public Class FacturaDetalle
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Marked NonSerialized so field-based formatters skip the unknown-element store. Only the
        ''' DataContractSerializer fills and reads it, through ExtensionData, and it stays Nothing
        ''' until a deserialization meets elements this class does not declare.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a field-based formatter deserialize a stream that lacks this field
        ''' without failing, leaving the field Nothing. The DataContractSerializer ignores it and
        ''' works through the DataMember properties instead.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cantidadPorEmpaqueField As String
        
        ''' <summary>
        ''' Quantities are kept as strings, so this class does no numeric parsing, rounding or range
        ''' checking. A value such as "3.500" is stored and serialized with exactly those
        ''' characters, trailing zeros included.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cantidadRealField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cantidadRealUnidadMedidaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cantidadUnidadesField As String
        
        ''' <summary>
        ''' Array fields like this one start as Nothing rather than as empty arrays, so code reading
        ''' cargosDescuentos must handle Nothing before taking Length or looping over it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cargosDescuentosField() As CargosDescuentos
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoFabricanteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoIdentificadorPaisField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoProductoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoTipoPrecioField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descripcionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descripcionTecnicaField As String
        
        ''' <summary>
        ''' Holds the nested DocumentoReferenciado entries declared later in this file. Each element
        ''' is serialized as a full child contract that carries its own extension data.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private documentosReferenciadosField() As DocumentoReferenciado
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private estandarCodigoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private estandarCodigoIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private estandarCodigoIdentificadorField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private estandarCodigoNombreField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private estandarCodigoProductoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private estandarOrganizacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private estandarSubCodigoProductoField As String
        
        ''' <summary>
        ''' Only the reference to this array is managed here. The contents are serialized according
        ''' to the Extensible contract.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        ''' <summary>
        ''' impuestosDetalles and impuestosTotales are independent arrays, and nothing in this class
        ''' keeps them consistent with each other or with the price fields.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private impuestosDetallesField() As FacturaImpuestos
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private impuestosTotalesField() As ImpuestosTotales
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private informacionAdicionalField() As LineaInformacionAdicional
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mandatorioNumeroIdentificacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mandatorioNumeroIdentificacionDVField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mandatorioTipoIdentificacionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private marcaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private modeloField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private muestraGratisField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private nombreFabricanteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private notaField As String
        
        ''' <summary>
        ''' The price fields below are strings too, so this class never derives precioTotal from
        ''' precioVentaUnitario or precioTotalSinImpuestos. Any arithmetic between them must be done
        ''' by the caller after parsing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private precioReferenciaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private precioTotalField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private precioTotalSinImpuestosField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private precioVentaUnitarioField As String
        
        ''' <summary>
        ''' Because secuencia is text, comparing lines by it follows string rules: "10" sorts before
        ''' "9" ordinally, so lines must be parsed to numbers before ordering by this value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private secuenciaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private serialesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private subCodigoFabricanteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private subCodigoProductoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoAIUField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private unidadMedidaField As String
        
        ''' <summary>
        ''' On deserialization, the serializer stores here every element it cannot map to a
        ''' DataMember, and writes those elements back when this object is serialized again. Unlike
        ''' the data properties, the setter does no comparison and raises no PropertyChanged.
        ''' Browsable(false) hides the property from property grids.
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
        ''' DataMember without a Name makes the XML element name equal the property name, so
        ''' renaming cantidadPorEmpaque changes the wire format. IsRequired defaults to false, so a
        ''' missing element leaves the field Nothing. EmitDefaultValue defaults to true, so a
        ''' Nothing value is still written, as a nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cantidadPorEmpaque() As String
            Get
                Return Me.cantidadPorEmpaqueField
            End Get
            Set
                ' ReferenceEquals checks identity, not text. Assigning the same string instance
                ' again skips the event, but New String("a"c, 3) and a separate "aaa" are
                ' different instances and count as a change. Assigning Nothing when the field is
                ' already Nothing also matches, so no event is raised.
                If (Object.ReferenceEquals(Me.cantidadPorEmpaqueField, value) <> true) Then
                    ' The field is written before the event fires, so a handler that reads
                    ' cantidadPorEmpaque sees the new value.
                    Me.cantidadPorEmpaqueField = value
                    ' The event is raised synchronously on the setting thread. If a handler
                    ' throws, the exception reaches the code that assigned the property, and the
                    ' field has already changed.
                    Me.RaisePropertyChanged("cantidadPorEmpaque")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cantidadReal() As String
            Get
                Return Me.cantidadRealField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cantidadRealField, value) <> true) Then
                    Me.cantidadRealField = value
                    Me.RaisePropertyChanged("cantidadReal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cantidadRealUnidadMedida() As String
            Get
                Return Me.cantidadRealUnidadMedidaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cantidadRealUnidadMedidaField, value) <> true) Then
                    Me.cantidadRealUnidadMedidaField = value
                    Me.RaisePropertyChanged("cantidadRealUnidadMedida")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cantidadUnidades() As String
            Get
                Return Me.cantidadUnidadesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cantidadUnidadesField, value) <> true) Then
                    Me.cantidadUnidadesField = value
                    Me.RaisePropertyChanged("cantidadUnidades")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The getter returns the stored array itself. A change such as cargosDescuentos(0) = other
        ''' edits this object's data without going through the setter, so no PropertyChanged
        ''' notification is raised.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cargosDescuentos() As CargosDescuentos()
            Get
                Return Me.cargosDescuentosField
            End Get
            Set
                ' For arrays, only the array reference is compared. Reassigning the same array
                ' after editing its elements raises no event, while assigning a new array with
                ' identical contents does.
                If (Object.ReferenceEquals(Me.cargosDescuentosField, value) <> true) Then
                    Me.cargosDescuentosField = value
                    Me.RaisePropertyChanged("cargosDescuentos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoFabricante() As String
            Get
                Return Me.codigoFabricanteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoFabricanteField, value) <> true) Then
                    Me.codigoFabricanteField = value
                    Me.RaisePropertyChanged("codigoFabricante")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoIdentificadorPais() As String
            Get
                Return Me.codigoIdentificadorPaisField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoIdentificadorPaisField, value) <> true) Then
                    Me.codigoIdentificadorPaisField = value
                    Me.RaisePropertyChanged("codigoIdentificadorPais")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoProducto() As String
            Get
                Return Me.codigoProductoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoProductoField, value) <> true) Then
                    Me.codigoProductoField = value
                    ' The name passed here is a literal that must match the property name exactly.
                    ' The compiler does not check it, so a listener keyed on "codigoProducto"
                    ' would miss changes after a rename that left this string behind.
                    Me.RaisePropertyChanged("codigoProducto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoTipoPrecio() As String
            Get
                Return Me.codigoTipoPrecioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoTipoPrecioField, value) <> true) Then
                    Me.codigoTipoPrecioField = value
                    Me.RaisePropertyChanged("codigoTipoPrecio")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' An empty string and Nothing are different references, so switching between them raises
        ''' the event. They also serialize differently: an empty element versus a nil element.
        ''' </summary>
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
        Public Property descripcionTecnica() As String
            Get
                Return Me.descripcionTecnicaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.descripcionTecnicaField, value) <> true) Then
                    Me.descripcionTecnicaField = value
                    Me.RaisePropertyChanged("descripcionTecnica")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each DocumentoReferenciado in this array raises its own PropertyChanged, but nothing
        ''' here subscribes to those events, so an edit inside a referenced document raises nothing
        ''' on this FacturaDetalle.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property documentosReferenciados() As DocumentoReferenciado()
            Get
                Return Me.documentosReferenciadosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.documentosReferenciadosField, value) <> true) Then
                    Me.documentosReferenciadosField = value
                    Me.RaisePropertyChanged("documentosReferenciados")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property estandarCodigo() As String
            Get
                Return Me.estandarCodigoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.estandarCodigoField, value) <> true) Then
                    Me.estandarCodigoField = value
                    Me.RaisePropertyChanged("estandarCodigo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With no Order set, the DataContractSerializer writes members in ordinal alphabetical
        ''' order, which matches the declaration order in this class. For example, estandarCodigoID
        ''' comes before estandarCodigoIdentificador because "D" sorts before "d".
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property estandarCodigoID() As String
            Get
                Return Me.estandarCodigoIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.estandarCodigoIDField, value) <> true) Then
                    Me.estandarCodigoIDField = value
                    Me.RaisePropertyChanged("estandarCodigoID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property estandarCodigoIdentificador() As String
            Get
                Return Me.estandarCodigoIdentificadorField
            End Get
            Set
                If (Object.ReferenceEquals(Me.estandarCodigoIdentificadorField, value) <> true) Then
                    Me.estandarCodigoIdentificadorField = value
                    Me.RaisePropertyChanged("estandarCodigoIdentificador")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property estandarCodigoNombre() As String
            Get
                Return Me.estandarCodigoNombreField
            End Get
            Set
                If (Object.ReferenceEquals(Me.estandarCodigoNombreField, value) <> true) Then
                    Me.estandarCodigoNombreField = value
                    Me.RaisePropertyChanged("estandarCodigoNombre")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property estandarCodigoProducto() As String
            Get
                Return Me.estandarCodigoProductoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.estandarCodigoProductoField, value) <> true) Then
                    Me.estandarCodigoProductoField = value
                    Me.RaisePropertyChanged("estandarCodigoProducto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property estandarOrganizacion() As String
            Get
                Return Me.estandarOrganizacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.estandarOrganizacionField, value) <> true) Then
                    Me.estandarOrganizacionField = value
                    Me.RaisePropertyChanged("estandarOrganizacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property estandarSubCodigoProducto() As String
            Get
                Return Me.estandarSubCodigoProductoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.estandarSubCodigoProductoField, value) <> true) Then
                    Me.estandarSubCodigoProductoField = value
                    Me.RaisePropertyChanged("estandarSubCodigoProducto")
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
        Public Property impuestosDetalles() As FacturaImpuestos()
            Get
                Return Me.impuestosDetallesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.impuestosDetallesField, value) <> true) Then
                    Me.impuestosDetallesField = value
                    Me.RaisePropertyChanged("impuestosDetalles")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property impuestosTotales() As ImpuestosTotales()
            Get
                Return Me.impuestosTotalesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.impuestosTotalesField, value) <> true) Then
                    Me.impuestosTotalesField = value
                    Me.RaisePropertyChanged("impuestosTotales")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Replacing a stored array with Nothing raises the event, because Nothing and the array
        ''' are different references. Going from Nothing to an array raises it as well.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property informacionAdicional() As LineaInformacionAdicional()
            Get
                Return Me.informacionAdicionalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.informacionAdicionalField, value) <> true) Then
                    Me.informacionAdicionalField = value
                    Me.RaisePropertyChanged("informacionAdicional")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mandatorioNumeroIdentificacion() As String
            Get
                Return Me.mandatorioNumeroIdentificacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.mandatorioNumeroIdentificacionField, value) <> true) Then
                    Me.mandatorioNumeroIdentificacionField = value
                    Me.RaisePropertyChanged("mandatorioNumeroIdentificacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mandatorioNumeroIdentificacionDV() As String
            Get
                Return Me.mandatorioNumeroIdentificacionDVField
            End Get
            Set
                If (Object.ReferenceEquals(Me.mandatorioNumeroIdentificacionDVField, value) <> true) Then
                    Me.mandatorioNumeroIdentificacionDVField = value
                    Me.RaisePropertyChanged("mandatorioNumeroIdentificacionDV")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property mandatorioTipoIdentificacion() As String
            Get
                Return Me.mandatorioTipoIdentificacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.mandatorioTipoIdentificacionField, value) <> true) Then
                    Me.mandatorioTipoIdentificacionField = value
                    Me.RaisePropertyChanged("mandatorioTipoIdentificacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property marca() As String
            Get
                Return Me.marcaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.marcaField, value) <> true) Then
                    Me.marcaField = value
                    Me.RaisePropertyChanged("marca")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property modelo() As String
            Get
                Return Me.modeloField
            End Get
            Set
                If (Object.ReferenceEquals(Me.modeloField, value) <> true) Then
                    Me.modeloField = value
                    Me.RaisePropertyChanged("modelo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This value is a string rather than a Boolean, and Option Strict On rejects assigning a
        ''' Boolean here without an explicit conversion. Whatever text is assigned is serialized
        ''' unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property muestraGratis() As String
            Get
                Return Me.muestraGratisField
            End Get
            Set
                If (Object.ReferenceEquals(Me.muestraGratisField, value) <> true) Then
                    Me.muestraGratisField = value
                    Me.RaisePropertyChanged("muestraGratis")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property nombreFabricante() As String
            Get
                Return Me.nombreFabricanteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.nombreFabricanteField, value) <> true) Then
                    Me.nombreFabricanteField = value
                    Me.RaisePropertyChanged("nombreFabricante")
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
        Public Property precioReferencia() As String
            Get
                Return Me.precioReferenciaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.precioReferenciaField, value) <> true) Then
                    Me.precioReferenciaField = value
                    Me.RaisePropertyChanged("precioReferencia")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property precioTotal() As String
            Get
                Return Me.precioTotalField
            End Get
            Set
                If (Object.ReferenceEquals(Me.precioTotalField, value) <> true) Then
                    Me.precioTotalField = value
                    Me.RaisePropertyChanged("precioTotal")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property precioTotalSinImpuestos() As String
            Get
                Return Me.precioTotalSinImpuestosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.precioTotalSinImpuestosField, value) <> true) Then
                    Me.precioTotalSinImpuestosField = value
                    Me.RaisePropertyChanged("precioTotalSinImpuestos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property precioVentaUnitario() As String
            Get
                Return Me.precioVentaUnitarioField
            End Get
            Set
                If (Object.ReferenceEquals(Me.precioVentaUnitarioField, value) <> true) Then
                    Me.precioVentaUnitarioField = value
                    Me.RaisePropertyChanged("precioVentaUnitario")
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
        ''' Unlike the array members, seriales is a single string, and this class does no splitting
        ''' or joining of multiple values.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property seriales() As String
            Get
                Return Me.serialesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.serialesField, value) <> true) Then
                    Me.serialesField = value
                    Me.RaisePropertyChanged("seriales")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property subCodigoFabricante() As String
            Get
                Return Me.subCodigoFabricanteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.subCodigoFabricanteField, value) <> true) Then
                    Me.subCodigoFabricanteField = value
                    Me.RaisePropertyChanged("subCodigoFabricante")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property subCodigoProducto() As String
            Get
                Return Me.subCodigoProductoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.subCodigoProductoField, value) <> true) Then
                    Me.subCodigoProductoField = value
                    Me.RaisePropertyChanged("subCodigoProducto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoAIU() As String
            Get
                Return Me.tipoAIUField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoAIUField, value) <> true) Then
                    Me.tipoAIUField = value
                    Me.RaisePropertyChanged("tipoAIU")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Being last in ordinal order, unidadMedida is written after all other declared members of
        ''' this class.
        ''' </summary>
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
        
        ''' <summary>
        ''' The event's backing delegate is Nothing until a handler is added, and RaiseEvent on a
        ''' Nothing delegate does nothing, so setters work with no subscribers.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so a derived class can announce changes to its own members. Every setter above
        ''' goes through this method with its own property name, and a Nothing or empty name passed
        ''' here is forwarded unchanged.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' A new PropertyChangedEventArgs is built on every call, even when nobody listens. Me
            ' is passed as the sender, so a handler attached to several lines can tell which line
            ' changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Uses the same contract namespace as FacturaDetalle, so elements of both types are qualified
    ''' by one XML namespace when a line embeds these documents in documentosReferenciados.
    ''' </summary>
    <System.Serializable(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DocumentoReferenciado", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object")>  _
    Public Class DocumentoReferenciado
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Each referenced document keeps its own unknown elements, separate from those of the
        ''' FacturaDetalle that holds it.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoEstatusDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private codigoInternoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cufeDocReferenciadoField As String
        
        ''' <summary>
        ''' Here descripcion is an array of strings, while FacturaDetalle.descripcion is a single
        ''' string, so copying between the two means joining or splitting.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private descripcionField() As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extensible
        
        ''' <summary>
        ''' Dates are plain strings. This class does no parsing or time-zone handling, and does not
        ''' check that fechaInicioValidez comes before fechaFinValidez.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaFinValidezField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaInicioValidezField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private numeroDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoCUFEField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoDocumentoCodigoField As String
        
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
        Public Property codigoEstatusDocumento() As String
            Get
                Return Me.codigoEstatusDocumentoField
            End Get
            Set
                ' Only references are compared, so the check takes constant time whatever the
                ' string length and never reads the characters.
                If (Object.ReferenceEquals(Me.codigoEstatusDocumentoField, value) <> true) Then
                    Me.codigoEstatusDocumentoField = value
                    Me.RaisePropertyChanged("codigoEstatusDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property codigoInterno() As String
            Get
                Return Me.codigoInternoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.codigoInternoField, value) <> true) Then
                    Me.codigoInternoField = value
                    Me.RaisePropertyChanged("codigoInterno")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cufeDocReferenciado() As String
            Get
                Return Me.cufeDocReferenciadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cufeDocReferenciadoField, value) <> true) Then
                    Me.cufeDocReferenciadoField = value
                    Me.RaisePropertyChanged("cufeDocReferenciado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Assigning an empty array where Nothing was stored raises the event. The serializer then
        ''' writes an empty element instead of a nil one, so a receiver can tell the two cases
        ''' apart.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property descripcion() As String()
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
                If (Object.ReferenceEquals(Me.extrasField, value) <> true) Then
                    Me.extrasField = value
                    Me.RaisePropertyChanged("extras")
                End If
            End Set
        End Property
        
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
        Public Property fechaFinValidez() As String
            Get
                Return Me.fechaFinValidezField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaFinValidezField, value) <> true) Then
                    Me.fechaFinValidezField = value
                    Me.RaisePropertyChanged("fechaFinValidez")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaInicioValidez() As String
            Get
                Return Me.fechaInicioValidezField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaInicioValidezField, value) <> true) Then
                    Me.fechaInicioValidezField = value
                    Me.RaisePropertyChanged("fechaInicioValidez")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property numeroDocumento() As String
            Get
                Return Me.numeroDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.numeroDocumentoField, value) <> true) Then
                    Me.numeroDocumentoField = value
                    Me.RaisePropertyChanged("numeroDocumento")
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
        Public Property tipoDocumento() As String
            Get
                Return Me.tipoDocumentoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoDocumentoField, value) <> true) Then
                    Me.tipoDocumentoField = value
                    Me.RaisePropertyChanged("tipoDocumento")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' tipoDocumento and tipoDocumentoCodigo are stored independently, and setting one neither
        ''' updates nor checks the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoDocumentoCodigo() As String
            Get
                Return Me.tipoDocumentoCodigoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tipoDocumentoCodigoField, value) <> true) Then
                    Me.tipoDocumentoCodigoField = value
                    Me.RaisePropertyChanged("tipoDocumentoCodigo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each instance has its own event, so a listener on one DocumentoReferenciado hears only
        ''' that document's changes.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Mirrors the helper in FacturaDetalle. The two classes share no base type, so any change
        ''' to notification behavior must be made in both.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
End Namespace
