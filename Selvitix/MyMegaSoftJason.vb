''' <summary>
''' Holds only public read-write String auto-properties, with no constructor, validation or
''' conversion, so each property is Nothing until set and every value stays text for the caller to
''' parse. With no access modifier, the class is Friend at namespace level.
''' </summary>
Class MyMegaSoftJason
    Public Property codRespuesta As String
    Public Property mensajeRespuesta As String
    Public Property nombreVoucher As String

    Public Property numSeq As String
    Public Property numeroTarjeta As String
    Public Property cedula As String
    ''' <summary>
    ''' The monto properties are strings, so arithmetic needs an explicit conversion, and an unset
    ''' one reads as Nothing, not zero.
    ''' </summary>
    Public Property montoTransaccion As String
    Public Property montoAvance As String
    Public Property montoServicios As String
    Public Property montoServiciosAprobado As String
    Public Property montoDonativo As String
    Public Property tipoCuenta As String
    Public Property tipoTarjeta As String
    Public Property fechaExpiracion As String
    Public Property existeCopiaVoucher As String
    ''' <summary>
    ''' fechaTransaccion and horaTransaccion are separate strings; joining them into one moment is
    ''' left to the caller.
    ''' </summary>
    Public Property fechaTransaccion As String
    Public Property horaTransaccion As String
    Public Property terminalVirtual As String
    Public Property tipoTransaccion As String
    Public Property numeroAutorizacion As String
    Public Property codigoAfiliacion As String
    Public Property tid As String

    Public Property numeroReferencia As String
    Public Property nombreAutorizador As String
    Public Property codigoAdquiriente As String
    Public Property numeroLote As String
    Public Property tipoProducto As String
    Public Property bancoEmisorCheque As String
    Public Property numeroCuenta As String
    Public Property numeroCheque As String
    Public Property tipoMonedaFiat As String
    Public Property descrMonedaFiat As String
    Public Property montoCriptomoneda As String
    Public Property tipoCriptomoneda As String
    Public Property descrCriptomoneda As String
    Public Property tipoMoneda As String
    Public Property montoDivisa As String
    Public Property descrMoneda As String
    Public Property archivoCierre As String
    Public Property flagImpresion As String
    Public Property medioPago As String
    Public Property voucherServicios As String
    ''' <summary>
    ''' listaTransServiciosOLB and listaSaldosPrepago are each a single String, not a collection, so
    ''' any list they carry must be split by the caller.
    ''' </summary>
    Public Property listaTransServiciosOLB As String
    Public Property numeroTarjetaEnmascarado As String
    Public Property listaSaldosPrepago As String
    Public Property saldoDisponible As String
    Public Property numSeqOrden As String
    Public Property idOrden As String
    Public Property montoTransaccionDolares As String
    Public Property montoFinanciado As String
    Public Property montoFinanciadoDolares As String
End Class
