' Stand-in for the fiscal printer driver DFiscalCOM (a COM device driver that can't be had).
' It holds no device: it answers from what it was sent, through MemoriaFiscal. Each method
' returns 0 when done and 1 when no printer answers (port not open) or the call is out of turn.
Namespace DFiscalCOM

    Public Class DFiscalCOMClass
        Private ReadOnly Mem As New MemoriaFiscal("DFiscal")

        Public Class stAbrirCF : Public uiNumeroDocumento As UInteger : End Class
        Public Class stEstado : Public iEstado As Integer : End Class
        Public Class stFechaHora : Public sFecha, shora As String : End Class
        Public Class stSerializacion : Public sSerialFiscal As String : End Class
        Public Class stFiscalizacion : Public sRifContribuyente As String : End Class
        Public Class stContadores : Public uiUltimaFactura, uiUltimaNotaCredito As UInteger : End Class
        Public Class stJornada : Public usNumeroZ As UShort : End Class

        Public ReadOnly RetornoAbrirCF As New stAbrirCF
        Public ReadOnly RetornoObtenerEstado As New stEstado
        Public ReadOnly RetornoObtenerFechaHora As New stFechaHora
        Public ReadOnly RetornoObtenerDatosSerializacion As New stSerializacion
        Public ReadOnly RetornoObtenerDatosFiscalizacion As New stFiscalizacion
        Public ReadOnly RetornoObtenerContadores As New stContadores
        Public ReadOnly RetornoDatosJornada As New stJornada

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
        Public ReadOnly Property isPuertoSerialAbierto As Boolean
            Get
                Return Mem.Abierto
            End Get
        End Property

        Public Function ObtenerEstado() As Integer
            RetornoObtenerEstado.iEstado = If(Mem.Abierto, 0, 1)
            Return R(True)
        End Function
        Public Function ObtenerFechaHora() As Integer
            ' In this stub the date and time come from the computer's clock, and ObtenerFechaHora
            ' fails only when the port is not open, whereas a fiscal printer driver reports the
            ' printer's own clock.
            RetornoObtenerFechaHora.sFecha = Now.ToString("dd/MM/yyyy")
            RetornoObtenerFechaHora.shora = Now.ToString("HH:mm")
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
            RetornoObtenerContadores.uiUltimaFactura = Mem.UltimaFactura
            RetornoObtenerContadores.uiUltimaNotaCredito = Mem.UltimaNotaCredito
            Return R(True)
        End Function
        Public Function ObtenerReporteZElectronico(ByVal numero As Integer) As Integer
            RetornoDatosJornada.usNumeroZ = Mem.NumeroZ
            Return R(True)
        End Function

        ''' <summary>tipo 0 opens an invoice, any other a credit note.</summary>
        Public Function AbrirCF(ByVal tipo As Integer, ByVal cliente As String, ByVal rif As String, ByVal factura As String, ByVal fecha As String, ByVal serial As String) As Integer
            If Not Mem.Abierto Or Mem.Documento <> "" Then Return 1
            Mem.Iniciar(If(tipo = 0, "F", "NC"))
            RetornoAbrirCF.uiNumeroDocumento = If(tipo = 0, Mem.UltimaFactura, Mem.UltimaNotaCredito) + 1
            Return 0
        End Function
        ''' <summary>tipo 0 sells, 2 takes off (a discount); monto has 2 implied decimals.</summary>
        Public Function ItemFactura(ByVal tipo As Integer, ByVal descripcion As String, ByVal monto As String, ByVal tasa As Integer) As Integer
            If Mem.Documento <> "F" Then Return 1
            Mem.Item(descripcion, If(tipo = 2, -1, 1) * MemoriaFiscal.Monto(monto))
            Return R(True)
        End Function
        Public Function ItemNotaCredito(ByVal tipo As Integer, ByVal descripcion As String, ByVal monto As String, ByVal tasa As Integer) As Integer
            If Mem.Documento <> "NC" Then Return 1
            Mem.Item(descripcion, If(tipo = 2, -1, 1) * MemoriaFiscal.Monto(monto))
            Return R(True)
        End Function
        Public Function LineaComentarioCF(ByVal texto As String) As Integer
            Return R(Mem.Documento = "F" Or Mem.Documento = "NC")
        End Function
        Public Function DescuentoGlobal(ByVal texto As String, ByVal porcentaje As String) As Integer
            Mem.Item(texto, -Mem.Subtotal * Val(porcentaje) / 100)
            Return R(True)
        End Function
        Public Function RecargoGlobal(ByVal texto As String, ByVal porcentaje As String) As Integer
            Mem.Item(texto, Mem.Subtotal * Val(porcentaje) / 100)
            Return R(True)
        End Function
        Public Function SubtotalCF(ByVal igtf As Object) As Integer
            Return R(Mem.Documento <> "")
        End Function
        Public Function PagoCF(ByVal tipo As Integer, ByVal medio As String, ByVal monto As String, ByVal divisa As Boolean) As Integer
            If Mem.Documento = "" Then Return 1
            Mem.Pagar(MemoriaFiscal.Monto(monto))
            Return R(True)
        End Function
        Public Function CerrarCF() As Integer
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
        Public Function LineaDNF(ByVal texto As String) As Integer
            Return R(Mem.Documento = "DNF")
        End Function
        Public Function LineaDNF_TextoEnriquecido(ByVal texto As String, ParamArray formato() As Object) As Integer
            Return R(Mem.Documento = "DNF")
        End Function
        Public Function CerrarDNF() As Integer
            If Mem.Documento <> "DNF" Then Return 1
            Mem.Cancelar()
            Return R(True)
        End Function

        Public Function ReporteX() As Integer
            Return R(Mem.Documento = "")
        End Function
        Public Function ReporteZ() As Integer
            Return R(Mem.Abierto AndAlso Mem.ReporteZ())
        End Function
        Public Function ReporteMF(ByVal desde As Integer, ByVal hasta As Integer) As Integer
            Return R(desde <= hasta And hasta <= Mem.NumeroZ)
        End Function
        Public Function ReporteMF(ByVal tipo As Integer, ByVal desde As String, ByVal hasta As String) As Integer
            Return R(True)
        End Function
        Public Function BusquedaReimpresionMa(ByVal modo As Integer, ByVal tipo As Integer, ByVal desde As String) As Integer
            Return R(True)
        End Function
        Public Function AbrirCajonDinero(ByVal cajon As Integer) As Integer
            Return R(True)
        End Function
        Public Function ConfigurarFechaHora(ByVal fecha As String, ByVal hora As String) As Integer
            ' This stub ignores the date and time it is given and stores nothing, so a later
            ' ObtenerFechaHora still gives the computer's clock, whereas a driver would set the
            ' printer's clock.
            Return R(True)
        End Function
        Public Function ConfigurarLineasEncabezado(ByVal linea As Integer, ByVal texto As String) As Integer
            Return R(True)
        End Function
        Public Function ConfigurarLineasCola(ByVal linea As Integer, ByVal texto As String) As Integer
            Return R(True)
        End Function
        Public Function ConfigurarTasa(ByVal tasas As String) As Integer
            Return R(True)
        End Function
    End Class

End Namespace
