' Stand-in for the card terminal (pinpad) SDK MerchantPOS, which no registry serves. It is a
' device: no pinpad is attached here, so every call answers that it could not reach one.
Namespace MerchantPOS.Objetos

    Public Class Merchant
        Public Property banda As Boolean
        Public Property Expiracion As String
        Public Property Monto As Decimal
        Public Property MontoAdicional As Decimal
        Public Property Operacion As Integer
        Public Property Tarjeta As String
        Public Property Terminal As String
        Public Property TipoCuenta As Integer
    End Class

    Public Class DataBlockInstaPago
        Public Property CodigoRespuesta As String = ""
        Public Property Exito As Boolean
        Public Property Mensaje As String = ""
        Public Property Paquete As String = ""
    End Class
End Namespace

Namespace MerchantPOS.POS

    Public Class Cliente
        Private Function SinPinpad() As MerchantPOS.Objetos.DataBlockInstaPago
            Return New MerchantPOS.Objetos.DataBlockInstaPago With {.CodigoRespuesta = "99", .Exito = False, .Mensaje = "Pinpad no conectado"}
        End Function

        Public Function GenerarPaquetePresente(ByVal merchant As MerchantPOS.Objetos.Merchant) As MerchantPOS.Objetos.DataBlockInstaPago
            Return SinPinpad()
        End Function

        Public Function ProcesarRespuesta(ByVal paquete As String, ByVal respuesta As String) As MerchantPOS.Objetos.DataBlockInstaPago
            Return SinPinpad()
        End Function

        Public Function ObtenerSerial() As MerchantPOS.Objetos.DataBlockInstaPago
            Return SinPinpad()
        End Function

        Public Function TestConexion() As MerchantPOS.Objetos.DataBlockInstaPago
            Return SinPinpad()
        End Function
    End Class
End Namespace
