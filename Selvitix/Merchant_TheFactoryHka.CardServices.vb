Partial Public Class Merchant_TheFactoryHka

    ''' <summary>
    ''' Servicios de tarjeta del punto, con los códigos 1 a 5 de MerchanServiciosPropiosStr.
    ''' </summary>
    Friend Enum cardservices As Byte
        Tarjeta1000Pagos = 1
        Tarjetalatinpago = 2
        TarjetaBNC = 3
        TarjetaBDT = 4
        TarjetaRapiPago = 5
    End Enum
End Class
