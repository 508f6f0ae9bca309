' Stand-in for the fiscal printer driver DTPDFiscalCOM (a COM device driver that can't be had).
' It holds no device: it answers from what it was sent, through MemoriaFiscal. Each method
' returns 0 when done and 1 when no printer answers (port not open) or the call is out of turn.
' Amounts arrive as whole numbers with implied decimals.
Namespace DTPDFiscalCOM

    Public Enum IiTYPE_AbrirCF
        IiFiscalTicket = 0
    End Enum
    Public Enum IiTYPE_Itemcf
        IiVenta = 0
        IiDevolucionAnulacion = 1
    End Enum
    Public Enum IiTYPE_ModificacionGlobalcf
        IiModificacionDescuentoGeneral = 0
        IiModificacionRecargoGeneral = 1
    End Enum
    Public Enum SubtotalcfEntidad
        IiMuestraSubtotal = 1
    End Enum

    Public Class DTPDFiscalCOMClass
        Private ReadOnly Mem As New MemoriaFiscal("DTPDFiscal")

        Public Class stAbrirCF : Public iNumeroDocumento As Integer : End Class
        Public Class stEstado : Public iEstado As Integer : End Class
        Public Class stFechaHora : Public sFecha, sHora As String : End Class
        Public Class stSerializacion : Public sSerialFiscal As String : End Class
        Public Class stFiscalizacion : Public sRifContribuyente As String : End Class
        Public Class stContadores : Public iUltimaFactura, iUltimaNotaCredito, iUltimaNotaDebito As Integer : End Class
        Public Class stJornada : Public iNumeroZ As Integer : End Class
        Public Class stIniciarReporte : Public iCantidadRegistros As Integer : End Class
        Public Class stMecanismo : Public iAnchoCarro As Integer = 48 : End Class
        Public Class stWiFi : Public sDireccionIP As String = "", sSSID As String = "" : End Class
        Public Class stPagoCF : Public lMontoPorPagar As Long : End Class

        Public ReadOnly RetornoAbrirCF As New stAbrirCF
        Public ReadOnly RetornoObtenerEstado As New stEstado
        Public ReadOnly RetornoObtenerFechaHora As New stFechaHora
        Public ReadOnly RetornoObtenerDatosSerializacion As New stSerializacion
        Public ReadOnly RetornoObtenerDatosFiscalizacion As New stFiscalizacion
        Public ReadOnly RetornoObtenerContadores As New stContadores
        Public ReadOnly RetornoDatosJornada As New stJornada
        Public ReadOnly RetornoIniciarReporte As New stIniciarReporte
        Public ReadOnly RetornoObtenerEstadoMecanismo As New stMecanismo
        Public ReadOnly RetornoObtenerEstadoWiFi As New stWiFi
        Public ReadOnly RetornoPagoCF As New stPagoCF
        Private Registro As Integer

        Private Function R(ByVal hecho As Boolean) As Integer
            Return If(hecho And Mem.Abierto, 0, 1)
        End Function

        Public Function AbrirPuerto(ByVal puerto As String) As Integer
            Return R(Mem.Abrir(puerto))
        End Function
        Public Function CerrarPuerto() As Integer
            Mem.Puerto = ""
            Return 0
        End Function

        Public Function ObtenerEstado() As Integer
            RetornoObtenerEstado.iEstado = If(Mem.Abierto, 0, 1)
            Return R(True)
        End Function
        Public Function ObtenerEstadoMecanismo() As Integer
            Return R(True)
        End Function
        ''' <summary>No wireless link: the printer answers on its port only.</summary>
        Public Function ObtenerEstadoWiFi() As Integer
            Return R(True)
        End Function
        Public Function ObtenerFechaHora() As Integer
            ' Date and time come from the computer's clock, and ConfigurarFechaHora discards what
            ' it is sent, whereas a fiscal printer keeps, reports and sets its own clock.
            RetornoObtenerFechaHora.sFecha = Now.ToString("dd/MM/yyyy")
            RetornoObtenerFechaHora.sHora = Now.ToString("HH:mm")
            Return R(True)
        End Function
        Public Function ObtenerDatosSerializacion() As Integer
            RetornoObtenerDatosSerializacion.sSerialFiscal = MemoriaFiscal.Serial
            Return R(True)
        End Function
        Public Function ObtenerDatosFiscalizacion() As Integer
            RetornoObtenerDatosFiscalizacion.sRifContribuyente = MemoriaFiscal.Rif
            Return R(True)
        End Function
        Public Function ObtenerContadores() As Integer
            RetornoObtenerContadores.iUltimaFactura = Mem.UltimaFactura
            RetornoObtenerContadores.iUltimaNotaCredito = Mem.UltimaNotaCredito
            RetornoObtenerContadores.iUltimaNotaDebito = Mem.UltimaNotaDebito
            Return R(True)
        End Function
        Public Function InformacionJornadaFiscal() As Integer
            RetornoDatosJornada.iNumeroZ = Mem.NumeroZ
            Return R(True)
        End Function

        Public Function ConfigurarFechaHora(ByVal fecha As String, ByVal hora As String) As Integer
            Return R(True)
        End Function
        Public Function ConfigurarLineasEncabezado(ByVal linea As Integer, ByVal texto As String, ByVal a As Integer, ByVal b As Integer, ByVal c As Integer) As Integer
            Return R(True)
        End Function
        Public Function ConfigurarLineasCola(ByVal linea As Integer, ByVal texto As String, ByVal a As Integer, ByVal b As Integer, ByVal c As Integer) As Integer
            Return R(True)
        End Function
        Public Function ConfigurarFormaPago(ByVal numero As Integer, ByVal descripcion As String) As Integer
            Return R(True)
        End Function
        Public Function ConfigurarConexionWiFi(ByVal ssid As String, ByVal clave As String) As Integer
            Return 1
        End Function

        ''' <summary>tipo 0 opens an invoice, any other a credit note.</summary>
        Public Function AbrirCF(ByVal tipo As Integer, ByVal cliente As String, ByVal rif As String, ByVal factura As Integer, ByVal fecha As String, ByVal serial As String, ByVal b As Boolean, ByVal s As String) As Integer
            If Not Mem.Abierto Or Mem.Documento <> "" Then Return 1
            Mem.Iniciar(If(tipo = 0, "F", "NC"))
            RetornoAbrirCF.iNumeroDocumento = If(tipo = 0, Mem.UltimaFactura, Mem.UltimaNotaCredito) + 1
            Return 0
        End Function
        ''' <summary>tipo 0 sells, 1 takes back; cantidad and precio carry decCantidad and decPrecio decimals.</summary>
        Public Function ItemCF(ByVal tipo As Integer, ByVal descripcion As String, ByVal codigo As String, ByVal cantidad As Long, ByVal unidad As String, ByVal precio As Long, ByVal tasa As Integer, ByVal decPrecio As Integer, ByVal decCantidad As Integer) As Integer
            If Mem.Documento <> "F" And Mem.Documento <> "NC" Then Return 1
            Mem.Item(descripcion, If(tipo = 1, -1, 1) * MemoriaFiscal.Monto(cantidad, decCantidad) * MemoriaFiscal.Monto(precio, decPrecio))
            Return R(True)
        End Function
        Public Function LineaComentarioCF(ByVal texto As String, Optional ByVal a As Integer = 0, Optional ByVal b As Integer = 0, Optional ByVal c As Integer = 0) As Integer
            Return R(Mem.Documento = "F" Or Mem.Documento = "NC")
        End Function
        ''' <summary>porcentaje carries 2 decimals: 550 is 5.50 %.</summary>
        Public Function ModificacionGlobalCF(ByVal tipo As Integer, ByVal texto As String, ByVal porcentaje As Integer) As Integer
            Mem.Item(texto, If(tipo = 0, -1, 1) * Mem.Subtotal * MemoriaFiscal.Monto(porcentaje) / 100)
            Return R(True)
        End Function
        Public Function SubtotalCF(ByVal entidad As Integer, ByVal igtf As Long) As Integer
            Return R(Mem.Documento <> "")
        End Function
        Public Function PagoCF(ByVal tipo As Integer, ByVal codigo As Integer, ByVal descripcion As String, ByVal monto As String) As Integer
            Return Pago(MemoriaFiscal.Monto(monto))
        End Function
        Public Function PagoDivisaCF(ByVal tipo As Integer, ByVal descripcion As String, ByVal monto As String, ByVal tasa As String, ByVal moneda As String, ByVal b As Boolean) As Integer
            Return Pago(MemoriaFiscal.Monto(monto))
        End Function
        Private Function Pago(ByVal monto As Double) As Integer
            If Mem.Documento = "" Then Return 1
            Mem.Pagar(monto)
            RetornoPagoCF.lMontoPorPagar = CLng(Math.Max(0, Mem.Subtotal - Mem.Pagado) * 100)
            Return R(True)
        End Function
        Public Function CerrarCF(Optional ByVal texto As String = "") As Integer
            If Mem.Documento = "" Or Mem.Pagado < Math.Round(Mem.Subtotal, 2) Then Return 1
            Mem.Cerrar()
            Return R(True)
        End Function
        Public Function CancelarCF() As Integer
            Mem.Cancelar()
            Return R(True)
        End Function

        Public Function AbrirDNF() As Integer
            If Mem.Documento <> "" Then Return 1
            Mem.Iniciar("DNF")
            Return R(True)
        End Function
        Public Function LineaDNF(ByVal texto As String, ByVal a As Integer, ByVal b As Integer, ByVal c As Integer) As Integer
            Return R(Mem.Documento = "DNF")
        End Function
        Public Function CerrarDNF() As Integer
            If Mem.Documento <> "DNF" Then Return 1
            Mem.Cancelar()
            Return R(True)
        End Function
        Public Function AbrirCajonDinero(ByVal cajon As Integer) As Integer
            Return R(True)
        End Function

        Public Function ReporteX(ByVal b As Boolean) As Integer
            Return R(Mem.Documento = "")
        End Function
        Public Function ReporteZ(ByVal b As Boolean) As Integer
            Return R(Mem.Abierto AndAlso Mem.ReporteZ())
        End Function
        ''' <summary>One record for each Z closure in the range.</summary>
        Public Function IniciarReporteMfRangoCierresZ(ByVal desde As Integer, ByVal hasta As Integer) As Integer
            Registro = 0
            RetornoIniciarReporte.iCantidadRegistros = Math.Max(0, hasta - desde + 1)
            Return R(desde <= hasta And hasta <= Mem.NumeroZ)
        End Function
        Public Function IniciarReporteMfRangoFechas(ByVal tipo As Integer, ByVal desde As String, ByVal hasta As String) As Integer
            Registro = 0
            RetornoIniciarReporte.iCantidadRegistros = Mem.NumeroZ
            Return R(True)
        End Function
        Public Function ObtenerDatosReporteMf() As Integer
            Registro += 1
            Return R(Registro <= RetornoIniciarReporte.iCantidadRegistros + 1)
        End Function
        Public Function FinalizarReporteMf() As Integer
            Return R(True)
        End Function
        Public Function BusquedaReimpresionMa(ByVal tipo As Integer, ByVal desde As Integer, ByVal b As Boolean) As Integer
            Return R(True)
        End Function
    End Class

End Namespace
