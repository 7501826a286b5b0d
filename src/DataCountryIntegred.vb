''' <summary>
''' Holds a fixed set of per-country text values and one Boolean flag, all filled at once by the
''' single constructor and left as public read-write properties afterwards.
''' </summary>
Class DataCountryIntegred
    ''' <summary>
    ''' Kept as a String, so whatever text the caller passes, leading zeros included, is stored
    ''' unchanged.
    ''' </summary>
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
    ''' Arguments are positional and do not follow the property order: the second is the country
    ''' name and the third the client name, so callers must not swap them.
    ''' </summary>
    Sub New(ByVal xcodigoPais As String, xnombrePais As String, xnombreCliente As String, xnombreImpuesto As String, xmonedaCortoSimboloSTR As String, xmonedaLargoSimboloPaisSTR As String, xnombreIdentificaPaisRifNitSTR As String, xcodigoLargoStrPaisSTR As String, xcodigoCortoStrPaisSTR As String, xtituloInviceDocSTR As String, xnombreBaseTaxSTR As String, xfechaIncorrectaFormatSTR As String, xmontoValorFormatoIncorrectoSTR As String, xdecimalesconPunto As Boolean)
        ' No checks are made here; a Nothing argument simply leaves its property Nothing.
        codigoNumPaisSTR = xcodigoPais
        nombrPaisSTR = xnombrePais
        nombreClienteSTR = xnombreCliente
        nombreIMpuestoSTR = xnombreImpuesto
        monedaSimboloCortoPaisSTR = xmonedaCortoSimboloSTR
        monedaSimboloLargoPaisSTR = xmonedaLargoSimboloPaisSTR
        nombreIdentificaPaisRifNitSTR = xnombreIdentificaPaisRifNitSTR
        codigoLargoStrPaisSTR = xcodigoLargoStrPaisSTR
        codigoCortoStrPaisSTR = xcodigoCortoStrPaisSTR
        tituloInviceDocSTR = xtituloInviceDocSTR
        nombreBaseTaxSTR = xnombreBaseTaxSTR
        fechaIncorrectaFormatSTR = xfechaIncorrectaFormatSTR
        montoValorFormatoIncorrectoSTR = xmontoValorFormatoIncorrectoSTR
        ' The only non-string value, taken from the last argument.
        decimalesconPunto = xdecimalesconPunto
    End Sub


End Class
