''' <summary>
''' Lookup lists of the program: payment categories, taxpayer, identity and legal-person lists per
''' country, the integrated countries, invoice and copy models, fingerprint readers, merchant and
''' SMS providers and retention types. Every STR/INT (or BYTE) pair is the inverse of the other.
''' </summary>
Public Class Prod_listados

    Private Shared ReadOnly CategoriasMedioPago As String() = {"Crédito", "Efectivo", "Tarjeta Débito", "Tarjeta Crédito", "Bancos", "Saldo a Favor", "Criptomonedas", "Documentos", "Apps", "Pasarela de Pago", "Divisas", "Varios Medios", "Caja Chica"}
    Private Shared ReadOnly PaisesIntegrados As String() = {"Venezuela", "Colombia", "Argentina"}
    Private Shared ReadOnly CodigosPaises As Integer() = {862, 170, 32}
    Private Shared ReadOnly ModelosFormaLibre As String() = {"Forma Libre Estandar", "Forma Libre Ticket", "Forma Libre Ticket Mini", "Forma Libre Recucida Doble", "Ticket Extendido SF 40 Car", "Ticket Extendido SF 30 Car"}
    Private Shared ReadOnly ImpresorasFiscales As String() = {"Impresora Fiscal HKA 80", "Impresora Fiscal HKA 112", "Impresora Fiscal BIXOLON SRP-350", "Impresora Fiscal BIXOLON SRP-812", "Impresora Fiscal OKI", "Impresora Fiscal Dascom Tally 1125", "Impresora Fiscal Dascom Tally 1125_OLD", "Impresora Fiscal Dascom DT230", "Impresora Fiscal STAR HSP7000", "Impresora Fiscal Custom Kube", "Impresora Fiscal BIXOLON SRP-280", "Impresora Fiscal Aclas PP9", "Impresora Fiscal Pantum", "Impresora Fiscal TorroBex"}
    Private Shared ReadOnly ModelosCopiaRemota As String() = {"Forma Libre Estandar", "Forma Libre Ticket", "Forma Libre Ticket Mini", "Ticket Extendido SF 40 Car", "Ticket Extendido SF 30 Car"}
    Private Shared ReadOnly LectoresHuella As String() = {"No Definido", "DigitalPersona U.are.U"}
    Private Shared ReadOnly ProveedoresMerchant As String() = {"No Determinado", "Megasoft Vpos"}
    Private Shared ReadOnly ProveedoresSMS As String() = {"No Determinado", "Gateway SMS Web"}

    ''' <summary>
    ''' Name of a payment category 0..12 (0 credit, 1 cash, 2 debit card, 3 credit card, 4 banks,
    ''' 5 credit balance, 6 crypto, 7 documents, 8 apps, 9 gateway, 10 foreign currency, 11 several
    ''' media, 12 petty cash). Any other index gives "".
    ''' </summary>
    Public Function DevCategoriaMedioPagoSTR(ByVal ncat As Integer) As String
        If ncat < 0 Or ncat > UBound(CategoriasMedioPago) Then Return ""
        Return CategoriasMedioPago(ncat)
    End Function

    ''' <summary>
    ''' Inverse of DevCategoriaMedioPagoSTR. A text that names no category gives 255.
    ''' </summary>
    Public Function DevCategoriaMedioPagoBYTE(ByVal ncat As String) As Byte
        Dim i As Integer = Array.IndexOf(CategoriasMedioPago, Convert.ToString(ncat))
        If i < 0 Then Return 255
        Return CByte(i)
    End Function

    ''' <summary>
    ''' Legal person: 0 natural, 1 legal entity.
    ''' </summary>
    Public Function DevJuridicoSTR(ByVal nind As Integer) As String
        If nind = 1 Then Return "Persona Jurídica"
        Return "Persona Natural"
    End Function

    ''' <summary>
    ''' Identity document at the given position of the country's list (MyCodeCountry), as the
    ''' client combos list them; index 0 and unknown positions give the first item.
    ''' </summary>
    Public Function DevIdentificaSTR(ByVal nind As Integer) As String
        Dim lista As String()
        If MyCodeCountry = 170 Then
            lista = {"Registro Civil", "Tarjeta de Identidad", "Cédula de Ciudadanía", "Tarjeta de Extranjería", "Cédula de Extranjería", "NIT", "Pasaporte", "Documento de Identificación Extranjero"}
        ElseIf MyCodeCountry = 862 Then
            lista = {idpais.ToString, "Cédula", "Pasaporte"}
        Else
            lista = {idpais.ToString}
        End If
        If nind < 0 Or nind > UBound(lista) Then nind = 0
        Return lista(nind)
    End Function

    ''' <summary>
    ''' Taxpayer regime at the given position of the country's list (MyCodeCountry); countries
    ''' without a list give "".
    ''' </summary>
    Public Function DevContribuyeSTR(ByVal nind As Integer) As String
        Dim lista As String()
        If MyCodeCountry = 170 Then
            lista = {"Simplificado", "Común"}
        ElseIf MyCodeCountry = 32 Then
            lista = {"I = Responsable Inscripto", "N = No Responsable", "M = Monotributista", "E = Exento", "F = Consumidor Final", "T = Monotributista Social", "P = Monotributo Trabajador Independiente Promovido", "U = No Categorizado"}
        Else
            Return ""
        End If
        If nind < 0 Or nind > UBound(lista) Then nind = 0
        Return lista(nind)
    End Function

    ''' <summary>
    ''' Retention type: 1 IVA, 2 ISLR, 3 municipal.
    ''' </summary>
    Public Function DevTiporetenSTR(ByVal ntipo As Byte) As String
        Select Case ntipo
            Case 1 : Return "Retención IVA"
            Case 2 : Return "Retención ISLR"
            Case 3 : Return "Retención Municipal"
        End Select
        Return ""
    End Function

    Public Function DevSMSProvidersSTR(ByVal nprov As Integer) As String
        If nprov < 0 Or nprov > UBound(ProveedoresSMS) Then Return ProveedoresSMS(0)
        Return ProveedoresSMS(nprov)
    End Function

    ''' <summary>
    ''' Fills the combo with the names of the integrated countries.
    ''' </summary>
    Public Sub Country_list_integred(ByVal cmb As ComboBox)
        cmb.Items.Clear()
        cmb.Items.AddRange(PaisesIntegrados)
    End Sub

    ''' <summary>
    ''' Country code of a country name; a name that is not integrated gives 0.
    ''' </summary>
    Public Function Dev_Code_Countries_IntegratedINT(ByVal npais As String) As Integer
        For i As Integer = 0 To UBound(PaisesIntegrados)
            If String.Compare(Trim(Convert.ToString(npais)), PaisesIntegrados(i), True) = 0 Then Return CodigosPaises(i)
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Data of an integrated country by code; a code that is not integrated gives Venezuela's.
    ''' </summary>
    Friend Function Dev_Data_Integrated_Countries(ByVal ncode As Integer) As DataCountryIntegred
        Select Case ncode
            Case 170
                Return New DataCountryIntegred("170", "Colombia", "Cliente:", "IVA", "$", "COP", "NIT", "COL", "CO", "FACTURA DE VENTA", "Base Gravable", "dd/MM/yyyy", "1500,15", False)
            Case 32
                Return New DataCountryIntegred("32", "Argentina", "Cliente:", "IVA", "$", "ARS", "CUIT", "ARG", "AR", "FACTURA", "Neto Gravado", "dd/MM/yyyy", "1500,15", False)
            Case Else
                Return New DataCountryIntegred("862", "Venezuela", "Razón Social:", "IVA", "Bs.", "VES", "RIF", "VEN", "VE", "FACTURA", "Base Imponible", "dd/MM/yyyy", "1500,15", False)
        End Select
    End Function

    ''' <summary>
    ''' Fills the combo with the invoice models of the country: fiscal printers (862), digital
    ''' invoice (170) and the free-form models every country prints.
    ''' </summary>
    Public Sub Dev_printerInvoice_integred(ByVal cmb As ComboBox, ByVal ncountry As Integer)
        cmb.Items.Clear()
        If ncountry = 862 Then cmb.Items.AddRange(ImpresorasFiscales)
        If ncountry = 170 Then cmb.Items.Add("Factura Digital Dfacture")
        cmb.Items.AddRange(ModelosFormaLibre)
    End Sub

    Public Sub Dev_CopiaRetomaInvoice(ByVal cmb As ComboBox)
        cmb.Items.Clear()
        cmb.Items.AddRange(ModelosCopiaRemota)
    End Sub

    Public Sub Dev_HuellaDigitalIntegreted(ByVal cmb As ComboBox)
        cmb.Items.Clear()
        cmb.Items.AddRange(LectoresHuella)
    End Sub

    Public Sub MerchantServ_list_integred(ByVal cmb As ComboBox)
        cmb.Items.Clear()
        cmb.Items.AddRange(ProveedoresMerchant)
    End Sub

    ''' <summary>
    ''' Number of a merchant provider; "No Determinado" and unknown names give 0.
    ''' </summary>
    Public Function DevMerchanProvidersINT(ByVal nprov As String) As Integer
        Dim i As Integer = Array.IndexOf(ProveedoresMerchant, Convert.ToString(nprov))
        If i < 0 Then Return 0
        Return i
    End Function

    Public Function DevMerchanProvidersSTR(ByVal nprov As Integer) As String
        If nprov < 0 Or nprov > UBound(ProveedoresMerchant) Then Return ProveedoresMerchant(0)
        Return ProveedoresMerchant(nprov)
    End Function

End Class
