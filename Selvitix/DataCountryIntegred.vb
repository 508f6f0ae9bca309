''' <summary>
''' Holds one set of country-related text values and one Boolean flag as read-write properties,
''' visible only inside its own assembly. The only constructor takes all fourteen values and copies
''' each into its matching property, so an instance cannot be created without supplying every
''' setting. Any caller in the assembly can still overwrite a property afterwards.
''' </summary>
Friend Class DataCountryIntegred

    Property codigoNumPaisSTR As String
    Property nombreClienteSTR As String
    Property nombrPaisSTR As String
    Property nombreIMpuestoSTR As String
    Property monedaSimboloCortoPaisSTR As String
    Property monedaSimboloLargoPaisSTR As String
    Property nombreIdentificaPaisRifNitSTR As String
    Property codigoLargoStrPaisSTR As String
    Property codigoCortoStrPaisSTR As String
    Property tituloInviceDocSTR As String

    Property nombreBaseTaxSTR As String

    Property fechaIncorrectaFormatSTR As String
    Property montoValorFormatoIncorrectoSTR As String

    ''' <summary>
    ''' This is the only non-string setting; the class just stores it and does nothing with it
    ''' itself.
    ''' </summary>
    Property decimalesconPunto As Boolean

    ''' <summary>
    ''' The argument order differs from the property order: the country name comes second and the
    ''' client name third, so positional callers must follow this parameter list.
    ''' </summary>
    Public Sub New(ByVal xcodigoPais As String, ByVal xnombrePais As String, ByVal xnombreCliente As String,
                       ByVal xnombreImpuesto As String,
                       ByVal xmonedaCortoSimboloSTR As String, ByVal xmonedaLargoSimboloPaisSTR As String,
                       ByVal xnombreIdentificaPaisRifNitSTR As String, ByVal xcodigoLargoStrPaisSTR As String,
                       ByVal xcodigoCortoStrPaisSTR As String, ByVal xtituloInviceDocSTR As String,
                       ByVal xnombreBaseTaxSTR As String, ByVal xfechaIncorrectaFormatSTR As String, ByVal xmontoValorFormatoIncorrectoSTR As String, ByVal xdecimalesconPunto As Boolean)

        ' No argument is checked, so Nothing or empty strings are stored exactly as given.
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
        decimalesconPunto = xdecimalesconPunto

    End Sub
End Class
