Imports System.Globalization
Imports System.Threading

' The fiscal printer jobs (invoice at the end of a sale, X and Z reports of the printer console)
' through the printer drivers, against the stand-ins in stubs/ (libvmax3fpi.so for 006).
Public Class FiscalTests
    <Fact>
    Public Sub VmaxInvoiceAdvancesTheCounterAndZClosesTheDay()
        ' The driver reads "2.000" as 2 units and "10.00" as 10 in the printer's own culture.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-VE")
        Dim vmax As New VmaxComVe.VmaxComClass
        Assert.Equal(0UI, vmax.AbrirPuerto("COM3"))
        Assert.Equal(0UI, vmax.ObtenerContadores())
        Dim ultima As UInteger = vmax.RetornoContadores.uiUltFacturaAbierta
        Assert.Equal(0UI, vmax.ObtenerReporteMf(""))
        Dim ultimaZ As UInteger = vmax.RetornoMF.uiUltNumZ

        Assert.Equal(0UI, vmax.AbrirCF("CLIENTE DE CONTADO", "V12345678", "1", "", "", "", ""))
        Assert.Equal(ultima + 1UI, vmax.RetornoAbrirFactura.uiNumeroFactura)
        Assert.Equal(0UI, vmax.Item("PRODUCTO", "2.000", "10.00", "1", "1"))
        Assert.Equal(0UI, vmax.Subtotal())
        Assert.Equal(2000UI, vmax.RetornoSubtotal.uiSubtotal)
        ' Closing before the document is paid is refused.
        Assert.NotEqual(0UI, vmax.Cerrar())
        Assert.Equal(0US, vmax.PagoCF("2000", "EFECTIVO", 1))
        Assert.Equal(0UI, vmax.Cerrar())

        Assert.Equal(0UI, vmax.ObtenerContadores())
        Assert.Equal(ultima + 1UI, vmax.RetornoContadores.uiUltFacturaAbierta)
        Assert.Equal(0UI, vmax.ObtenerReporteMf(""))
        Assert.Equal(2000UI, vmax.RetornoMF.uiTotVenta_G)
        Assert.Equal(0UI, vmax.ReporteX())
        Assert.Equal(0UI, vmax.ReporteZ())
        Assert.Equal(0UI, vmax.ObtenerReporteMf(""))
        Assert.Equal(ultimaZ + 1UI, vmax.RetornoMF.uiUltNumZ)
        Assert.Equal(0UI, vmax.RetornoMF.uiTotVenta_G)

        ' With the port closed, no printer answers.
        vmax.CerrarPuerto()
        Assert.NotEqual(0UI, vmax.ObtenerContadores())
    End Sub

    <Fact>
    Public Sub TheFactoryInvoiceTakesTheNextNumberAndZClosesTheDay()
        Dim tf As New Selvitix.FiscalPrinters_TheFactory
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM3")
        tf.BIO_func(0)
        Assert.False(ModMain.PFNerror)
        Dim factura As String = ModMain.NFacturaGeneral
        Dim z As String = ModMain.lAZz
        ' An item of 10.00 x 1.000 with tax code " ", then "101" pays the rest in cash and closes it.
        Assert.True(tf.BIO_Enviar(" " & "0000001000" & "00001000" & "PRODUCTO"))
        Assert.True(tf.BIO_Enviar("101"))
        tf.BIO_func(0)
        Assert.Equal(CStr(Val(factura) + 1), ModMain.NFacturaGeneral)
        Assert.Equal(z, ModMain.lAZz)
        Assert.True(tf.BIO_CierreZ())
        tf.BIO_func(0)
        Assert.Equal(CStr(Val(z) + 1), ModMain.lAZz)

        ' No printer answers on COM0.
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM0")
        Assert.False(tf.BIO_CheckPrinter())
        Assert.True(ModMain.PFNerror)
    End Sub
End Class
