Option Strict On
Option Explicit On


Namespace ServiceDemoEnviarArchivo
    
    ''' <summary>
    ''' Every member is optional and none sets Order, so the serializer writes them alphabetically,
    ''' the same order the fields are declared in below. EmitDefaultValue is not turned off, so
    ''' members left Nothing are still sent, as nil elements, rather than omitted.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FacturaGeneral", [Namespace]:="http://schemas.datacontract.org/2004/07/ServiceSoap.UBL2._0.Models.Object"),  _
     System.SerializableAttribute()>  _
    Public Class FacturaGeneral
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' This holds elements of a received FacturaGeneral that this class has no member for, so
        ''' they survive a read-modify-send round trip. NonSerialized keeps it out of binary
        ''' serialization only.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField only affects binary deserialization of older data without this field. A
        ''' Nothing array goes out as a nil element and a zero-length array as an empty element, so
        ''' the two are not equivalent on the wire.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private anticiposField() As Anticipos
        
        ''' <summary>
        ''' Composite members are kept by reference. One Autorizado instance assigned to two
        ''' invoices is shared, and edits to it show in both.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private autorizadoField As Autorizado
        
        ''' <summary>
        ''' Like every amount, count and date in this contract, this is a String. Nothing here
        ''' parses, validates or formats it, and the text goes out exactly as assigned.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cantidadDecimalesField As String
        
        ''' <summary>
        ''' Nothing in this class ties this array to totalCargosAplicados or totalDescuentos. Adding
        ''' or removing entries leaves those two strings unchanged, and the serializer sends both as
        ''' assigned even when they disagree with the entries.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cargosDescuentosField() As CargosDescuentos
        
        ''' <summary>
        ''' This holds a single Cliente reference. The cliente getter hands back this same instance,
        ''' so code that reads it and sets its members is editing this invoice's data directly.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private clienteField As Cliente
        
        ''' <summary>
        ''' The outer element takes the member name, condicionPago. Each array item is written under
        ''' the data contract name of CondicionDePago, not under this member's name.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private condicionPagoField() As CondicionDePago
        
        ''' <summary>
        ''' No uniqueness is enforced here, so two FacturaGeneral objects can hold the same
        ''' consecutivoDocumento text. An empty string is kept and sent as an empty element, unlike
        ''' Nothing, which goes out as nil.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private consecutivoDocumentoField As String
        
        ''' <summary>
        ''' The invoice lines and the total fields below are set independently. Nothing in this
        ''' class derives one from the other or checks that they agree.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private detalleDeFacturaField() As FacturaDetalle
        
        ''' <summary>
        ''' Each DocumentoReferenciado in the array is serialized through its own contract. This
        ''' class neither reads nor checks the entries.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private documentosReferenciadosField() As DocumentoReferenciado
        
        ''' <summary>
        ''' This single Entrega reference has no link in code to terminosEntrega. Either one can be
        ''' set while the other stays Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private entregaMercanciaField As Entrega
        
        ''' <summary>
        ''' The extras entries travel as ordinary typed data members. They are separate from
        ''' ExtensionData, which only collects elements this contract does not declare.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private extrasField() As Extras
        
        ''' <summary>
        ''' Dates are plain strings with no parsing. DateTime.ToString() without a format follows
        ''' the current culture, so the same date can produce different text on differently
        ''' configured machines.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaEmisionField As String
        
        ''' <summary>
        ''' Nothing compares the start and end of the period. Because both are strings, any later
        ''' comparison would be textual: "10/01" sorts before "9/30" because '1' precedes '9',
        ''' whatever the dates are.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaFinPeriodoFacturacionField As String
        
        ''' <summary>
        ''' This is assigned independently of fechaFinPeriodoFacturacion. Setting one while leaving
        ''' the other Nothing is accepted and sent as is.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaInicioPeriodoFacturacionField As String
        
        ''' <summary>
        ''' Like the other date strings, this accepts any text, including text that is not a date at
        ''' all. Nothing here rejects it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaPagoImpuestosField As String
        
        ''' <summary>
        ''' fechaVencimiento is not checked against fechaEmision, so a value that reads as earlier
        ''' than the issue date goes out unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fechaVencimientoField As String
        
        ''' <summary>
        ''' impuestosGenerales and impuestosTotales are two separate arrays. Neither is built from
        ''' the other, and the class never checks that their entries correspond.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private impuestosGeneralesField() As FacturaImpuestos
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private impuestosTotalesField() As ImpuestosTotales
        
        ''' <summary>
        ''' This is a plain String array, so each item is written as a string element in the
        ''' serializer's standard arrays namespace rather than under a custom contract.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private informacionAdicionalField() As String
        
        ''' <summary>
        ''' mediosDePago and condicionPago are separate arrays, and no link is kept between their
        ''' entries.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private mediosDePagoField() As MediosDePago
        
        ''' <summary>
        ''' The value is held as given. Letter case and surrounding spaces are not normalized.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private monedaField As String
        
        ''' <summary>
        ''' The array length is the number of OrdenDeCompra items sent. Nothing entries inside the
        ''' array go out as nil items.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ordenDeCompraField() As OrdenDeCompra
        
        ''' <summary>
        ''' propina is a separate string. This class does not add it into totalMonto or any other
        ''' total.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private propinaField As String
        
        ''' <summary>
        ''' consecutivoDocumento is not checked against rangoNumeracion. Any pair of strings is
        ''' accepted together.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private rangoNumeracionField As String
        
        ''' <summary>
        ''' redondeoAplicado is stored as text and never applied. Assigning "0.3" here does not
        ''' change totalMonto or any other total.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private redondeoAplicadoField As String
        
        ''' <summary>
        ''' This TasaDeCambio reference is kept as is. None of the total strings is converted with
        ''' it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tasaDeCambioField As TasaDeCambio
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tasaDeCambioAlternativaField As TasaDeCambioAlternativa
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private terminosEntregaField As TerminosDeEntrega
        
        ''' <summary>
        ''' tipoDocumento and tipoOperacion are free text. Any value is accepted, and nothing in
        ''' this class behaves differently based on them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoDocumentoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private tipoOperacionField As String
        
        ''' <summary>
        ''' Totals are free text. For example, 1234.5D.ToString() under a culture whose decimal
        ''' separator is a comma yields "1234,5", and that is what gets sent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private totalAnticiposField As String
        
        ''' <summary>
        ''' totalBaseImponible is not derived from impuestosGenerales or impuestosTotales. Changing
        ''' those arrays leaves this text unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private totalBaseImponibleField As String
        
        ''' <summary>
        ''' Nothing checks this against totalSinImpuestos or the tax entries. For instance, "100"
        ''' there and "119" here are sent unchanged whatever the tax arrays hold.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private totalBrutoConImpuestoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private totalCargosAplicadosField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private totalDescuentosField As String
        
        ''' <summary>
        ''' totalMonto is pass-through text like the other totals. A value of "" is sent as an empty
        ''' element, which the receiver sees differently from a nil one.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private totalMontoField As String
        
        ''' <summary>
        ''' totalProductos is not computed from detalleDeFactura. With three lines assigned, it
        ''' still keeps whatever text it had before.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private totalProductosField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private totalSinImpuestosField As String
        
        ''' <summary>
        ''' Browsable(False) hides this from property grids. While reading, the serializer fills it
        ''' with unknown elements, and it writes them back on the next serialization of this object.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' This returns Nothing until either a deserialization has stored unknown elements
                ' or a caller has assigned a value.
                Return Me.extensionDataField
            End Get
            Set
                ' Unlike the data members, this setter neither compares references nor raises
                ' PropertyChanged. Copying ExtensionData from one invoice to another carries the
                ' unknown elements along to the second.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The wire element name is the property name, lowercase "anticipos". Renaming the property
        ''' renames the element and stops it matching the service.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property anticipos() As Anticipos()
            Get
                ' This returns the live array, not a copy. Writing anticipos(0) = x changes what
                ' this invoice will send, and raises no event.
                Return Me.anticiposField
            End Get
            Set
                ' Arrays compare by reference. Assigning the same array again after editing its
                ' elements raises no PropertyChanged. The stored array is the caller's own, not a
                ' copy, so later edits to it are what gets serialized.
                If (Object.ReferenceEquals(Me.anticiposField, value) <> true) Then
                    ' The field is assigned before the event is raised, so a handler that reads
                    ' anticipos sees the new array.
                    Me.anticiposField = value
                    ' Assigning Nothing over an existing array also raises the event, because
                    ' Nothing and the array are different references.
                    Me.RaisePropertyChanged("anticipos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property autorizado() As Autorizado
            Get
                ' No constructor or initializer sets any field, so a fresh instance reads Nothing
                ' here.
                Return Me.autorizadoField
            End Get
            Set
                ' Reassigning the same Autorizado instance is ignored. Changes made inside that
                ' instance never raise PropertyChanged on the invoice.
                If (Object.ReferenceEquals(Me.autorizadoField, value) <> true) Then
                    Me.autorizadoField = value
                    Me.RaisePropertyChanged("autorizado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember sets no IsRequired, so it stays false. A received FacturaGeneral that lacks
        ''' this element still deserializes, with the property left Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cantidadDecimales() As String
            Get
                Return Me.cantidadDecimalesField
            End Get
            Set
                ' cantidadDecimales is never applied to the total strings. With "2" here, a
                ' totalMonto of "10.123" is still sent with three decimals.
                If (Object.ReferenceEquals(Me.cantidadDecimalesField, value) <> true) Then
                    Me.cantidadDecimalesField = value
                    Me.RaisePropertyChanged("cantidadDecimales")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cargosDescuentos() As CargosDescuentos()
            Get
                ' This returns the same array instance. Sorting it in place reorders the items
                ' sent, and no event is raised.
                Return Me.cargosDescuentosField
            End Get
            Set
                ' Assigning a new array with identical contents still raises PropertyChanged,
                ' because only the reference is compared.
                If (Object.ReferenceEquals(Me.cargosDescuentosField, value) <> true) Then
                    Me.cargosDescuentosField = value
                    Me.RaisePropertyChanged("cargosDescuentos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cliente() As Cliente
            Get
                Return Me.clienteField
            End Get
            Set
                ' Setting cliente to Nothing when it is already Nothing raises nothing, since
                ' ReferenceEquals(Nothing, Nothing) is True.
                If (Object.ReferenceEquals(Me.clienteField, value) <> true) Then
                    Me.clienteField = value
                    Me.RaisePropertyChanged("cliente")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property condicionPago() As CondicionDePago()
            Get
                Return Me.condicionPagoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.condicionPagoField, value) <> true) Then
                    Me.condicionPagoField = value
                    Me.RaisePropertyChanged("condicionPago")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property consecutivoDocumento() As String
            Get
                Return Me.consecutivoDocumentoField
            End Get
            Set
                ' Strings compare by reference, so an equal string built separately still raises
                ' PropertyChanged. Only reassigning the very same instance is suppressed.
                If (Object.ReferenceEquals(Me.consecutivoDocumentoField, value) <> true) Then
                    Me.consecutivoDocumentoField = value
                    Me.RaisePropertyChanged("consecutivoDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property detalleDeFactura() As FacturaDetalle()
            Get
                ' Editing line items through this returned array leaves every total string as it
                ' was. No recalculation happens on read.
                Return Me.detalleDeFacturaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.detalleDeFacturaField, value) <> true) Then
                    ' Replacing the line array raises PropertyChanged for detalleDeFactura only.
                    ' No event fires for any total, since none of them changes.
                    Me.detalleDeFacturaField = value
                    Me.RaisePropertyChanged("detalleDeFactura")
                End If
            End Set
        End Property
        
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
        Public Property entregaMercancia() As Entrega
            Get
                Return Me.entregaMercanciaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.entregaMercanciaField, value) <> true) Then
                    Me.entregaMercanciaField = value
                    Me.RaisePropertyChanged("entregaMercancia")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property extras() As Extras()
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
        Public Property fechaEmision() As String
            Get
                Return Me.fechaEmisionField
            End Get
            Set
                ' Any date format the caller chose is accepted alike, whether from
                ' DateTime.ToString("o") or hand-typed text. The format is decided entirely
                ' outside this class.
                If (Object.ReferenceEquals(Me.fechaEmisionField, value) <> true) Then
                    Me.fechaEmisionField = value
                    Me.RaisePropertyChanged("fechaEmision")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaFinPeriodoFacturacion() As String
            Get
                Return Me.fechaFinPeriodoFacturacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaFinPeriodoFacturacionField, value) <> true) Then
                    Me.fechaFinPeriodoFacturacionField = value
                    Me.RaisePropertyChanged("fechaFinPeriodoFacturacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaInicioPeriodoFacturacion() As String
            Get
                Return Me.fechaInicioPeriodoFacturacionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaInicioPeriodoFacturacionField, value) <> true) Then
                    Me.fechaInicioPeriodoFacturacionField = value
                    Me.RaisePropertyChanged("fechaInicioPeriodoFacturacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fechaPagoImpuestos() As String
            Get
                Return Me.fechaPagoImpuestosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fechaPagoImpuestosField, value) <> true) Then
                    Me.fechaPagoImpuestosField = value
                    Me.RaisePropertyChanged("fechaPagoImpuestos")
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
        Public Property impuestosGenerales() As FacturaImpuestos()
            Get
                ' The getter never substitutes an empty array, so callers reading
                ' impuestosGenerales must handle Nothing.
                Return Me.impuestosGeneralesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.impuestosGeneralesField, value) <> true) Then
                    Me.impuestosGeneralesField = value
                    Me.RaisePropertyChanged("impuestosGenerales")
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
        ''' Entries are sent in array order, and a Nothing entry inside the array is sent as a nil
        ''' item.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property informacionAdicional() As String()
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
        Public Property mediosDePago() As MediosDePago()
            Get
                Return Me.mediosDePagoField
            End Get
            Set
                ' Arrays cannot grow in place. Adding an entry means building a new array and
                ' assigning it here, and that assignment does raise PropertyChanged.
                If (Object.ReferenceEquals(Me.mediosDePagoField, value) <> true) Then
                    Me.mediosDePagoField = value
                    Me.RaisePropertyChanged("mediosDePago")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The currency code is passed through as given, with no check against any list.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property moneda() As String
            Get
                ' This reads back exactly what was assigned. No default currency is supplied when
                ' the value is Nothing.
                Return Me.monedaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.monedaField, value) <> true) Then
                    Me.monedaField = value
                    Me.RaisePropertyChanged("moneda")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ordenDeCompra() As OrdenDeCompra()
            Get
                Return Me.ordenDeCompraField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ordenDeCompraField, value) <> true) Then
                    Me.ordenDeCompraField = value
                    Me.RaisePropertyChanged("ordenDeCompra")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property propina() As String
            Get
                Return Me.propinaField
            End Get
            Set
                ' This raises PropertyChanged for propina alone. Bindings to totalMonto are not
                ' refreshed, because that value does not change.
                If (Object.ReferenceEquals(Me.propinaField, value) <> true) Then
                    Me.propinaField = value
                    Me.RaisePropertyChanged("propina")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property rangoNumeracion() As String
            Get
                Return Me.rangoNumeracionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.rangoNumeracionField, value) <> true) Then
                    Me.rangoNumeracionField = value
                    Me.RaisePropertyChanged("rangoNumeracion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property redondeoAplicado() As String
            Get
                Return Me.redondeoAplicadoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.redondeoAplicadoField, value) <> true) Then
                    Me.redondeoAplicadoField = value
                    Me.RaisePropertyChanged("redondeoAplicado")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' tasaDeCambio and tasaDeCambioAlternativa are separate members. Setting one neither fills
        ''' nor clears the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tasaDeCambio() As TasaDeCambio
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tasaDeCambioAlternativa() As TasaDeCambioAlternativa
            Get
                Return Me.tasaDeCambioAlternativaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.tasaDeCambioAlternativaField, value) <> true) Then
                    Me.tasaDeCambioAlternativaField = value
                    Me.RaisePropertyChanged("tasaDeCambioAlternativa")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property terminosEntrega() As TerminosDeEntrega
            Get
                Return Me.terminosEntregaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.terminosEntregaField, value) <> true) Then
                    Me.terminosEntregaField = value
                    Me.RaisePropertyChanged("terminosEntrega")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoDocumento() As String
            Get
                Return Me.tipoDocumentoField
            End Get
            Set
                ' Changing tipoDocumento leaves every other member as it was. Nothing is cleared
                ' or checked in response.
                If (Object.ReferenceEquals(Me.tipoDocumentoField, value) <> true) Then
                    Me.tipoDocumentoField = value
                    Me.RaisePropertyChanged("tipoDocumento")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property tipoOperacion() As String
            Get
                Return Me.tipoOperacionField
            End Get
            Set
                ' The value is stored without trimming or case folding, so "10" and " 10" are
                ' different values on the wire.
                If (Object.ReferenceEquals(Me.tipoOperacionField, value) <> true) Then
                    Me.tipoOperacionField = value
                    Me.RaisePropertyChanged("tipoOperacion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property totalAnticipos() As String
            Get
                Return Me.totalAnticiposField
            End Get
            Set
                ' totalAnticipos is set on its own. Adding entries to anticipos does not update
                ' it.
                If (Object.ReferenceEquals(Me.totalAnticiposField, value) <> true) Then
                    Me.totalAnticiposField = value
                    Me.RaisePropertyChanged("totalAnticipos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property totalBaseImponible() As String
            Get
                Return Me.totalBaseImponibleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.totalBaseImponibleField, value) <> true) Then
                    Me.totalBaseImponibleField = value
                    Me.RaisePropertyChanged("totalBaseImponible")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property totalBrutoConImpuesto() As String
            Get
                Return Me.totalBrutoConImpuestoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.totalBrutoConImpuestoField, value) <> true) Then
                    Me.totalBrutoConImpuestoField = value
                    Me.RaisePropertyChanged("totalBrutoConImpuesto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property totalCargosAplicados() As String
            Get
                Return Me.totalCargosAplicadosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.totalCargosAplicadosField, value) <> true) Then
                    Me.totalCargosAplicadosField = value
                    Me.RaisePropertyChanged("totalCargosAplicados")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property totalDescuentos() As String
            Get
                Return Me.totalDescuentosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.totalDescuentosField, value) <> true) Then
                    Me.totalDescuentosField = value
                    Me.RaisePropertyChanged("totalDescuentos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property totalMonto() As String
            Get
                Return Me.totalMontoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.totalMontoField, value) <> true) Then
                    Me.totalMontoField = value
                    Me.RaisePropertyChanged("totalMonto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property totalProductos() As String
            Get
                Return Me.totalProductosField
            End Get
            Set
                If (Object.ReferenceEquals(Me.totalProductosField, value) <> true) Then
                    Me.totalProductosField = value
                    Me.RaisePropertyChanged("totalProductos")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property totalSinImpuestos() As String
            Get
                Return Me.totalSinImpuestosField
            End Get
            Set
                ' This is the last of the declared data members in alphabetical order, so it is
                ' written after the others among the known members.
                If (Object.ReferenceEquals(Me.totalSinImpuestosField, value) <> true) Then
                    Me.totalSinImpuestosField = value
                    Me.RaisePropertyChanged("totalSinImpuestos")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' This event is raised synchronously on whichever thread runs the setter. A handler that
        ''' updates Windows Forms controls therefore runs on that thread too.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The strings passed here must match the property names exactly, or bound controls will
        ''' not refresh.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent checks for subscribers itself, so with none attached the call simply
            ' returns. The serializer runs these setters while reading, but the object it creates
            ' has no handlers yet, so nothing observes those events.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
