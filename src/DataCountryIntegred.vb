''' <summary>
''' Bundles thirteen string settings and one Boolean flag into a single mutable object: the
''' constructor fills every field in one call, and the public properties let any code in the same
''' assembly read or overwrite them afterwards.
''' </summary>
Friend Class DataCountryIntegred
    Public Property codigoNumPaisSTR As String
    Public Property nombreClienteSTR As String
    Public Property nombrPaisSTR As String
    Public Property nombreIMpuestoSTR As String
    Public Property monedaSimboloCortoPaisSTR As String
    Public Property monedaSimboloLargoPaisSTR As String
    Public Property nombreIdentificaPaisRifNitSTR As String
    Public Property codigoLargoStrPaisSTR As String
    Public Property codigoCortoStrPaisSTR As String
    Public Property tituloInviceDocSTR As String
    Public Property nombreBaseTaxSTR As String
    Public Property fechaIncorrectaFormatSTR As String
    Public Property montoValorFormatoIncorrectoSTR As String
    Public Property decimalesconPunto As Boolean
    ''' <summary>
    ''' Arguments are positional, and their order differs from the property order: the second
    ''' argument goes to nombrPaisSTR and the third to nombreClienteSTR, so swapping them at a call
    ''' site still compiles. No argument is checked, so Nothing or empty strings are stored exactly
    ''' as given.
    ''' </summary>
    Public Sub New(xcodigoPais As String, xnombrePais As String, xnombreCliente As String, xnombreImpuesto As String, xmonedaCortoSimboloSTR As String, xmonedaLargoSimboloPaisSTR As String, xnombreIdentificaPaisRifNitSTR As String, xcodigoLargoStrPaisSTR As String, xcodigoCortoStrPaisSTR As String, xtituloInviceDocSTR As String, xnombreBaseTaxSTR As String, xfechaIncorrectaFormatSTR As String, xmontoValorFormatoIncorrectoSTR As String, xdecimalesconPunto As Boolean)
        ' The country code is kept as a String, so text is stored unchanged and never parsed as a
        ' number.
        Me.codigoNumPaisSTR = xcodigoPais
        Me.nombrPaisSTR = xnombrePais
        Me.nombreClienteSTR = xnombreCliente
        Me.nombreIMpuestoSTR = xnombreImpuesto
        Me.monedaSimboloCortoPaisSTR = xmonedaCortoSimboloSTR
        Me.monedaSimboloLargoPaisSTR = xmonedaLargoSimboloPaisSTR
        Me.nombreIdentificaPaisRifNitSTR = xnombreIdentificaPaisRifNitSTR
        Me.codigoLargoStrPaisSTR = xcodigoLargoStrPaisSTR
        Me.codigoCortoStrPaisSTR = xcodigoCortoStrPaisSTR
        Me.tituloInviceDocSTR = xtituloInviceDocSTR
        Me.nombreBaseTaxSTR = xnombreBaseTaxSTR
        Me.fechaIncorrectaFormatSTR = xfechaIncorrectaFormatSTR
        Me.montoValorFormatoIncorrectoSTR = xmontoValorFormatoIncorrectoSTR
        Me.decimalesconPunto = xdecimalesconPunto

    End Sub

End Class
