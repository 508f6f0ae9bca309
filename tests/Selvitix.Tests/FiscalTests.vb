Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms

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
    Public Sub VmaxPrintsEachRowOfANameOrDescriptionOnce()
        ' The stand-in puts the document's text lines on the roll this file holds.
        Dim rollo As String = CarpetaDeDatos("vmaxrollo") & "rollo.txt"
        Environment.SetEnvironmentVariable("VMAX3FPI_ROLLO", rollo)
        Dim vmax As New VmaxComVe.VmaxComClass
        Assert.Equal(0UI, vmax.AbrirPuerto("COM3"))
        Try
            ' A name that fills the row after its label's row, and then one that fills the label's row.
            Dim nombre As String = "DISTRIBUIDORA LOS ANDES CA"
            Dim largo As String = nombre & "COMERCIALIZADORA DEL CENTRO Y OCCIDENTE."
            Assert.Equal(0UI, vmax.AbrirCF(largo, "J123456789", "1", "", "", "", ""))
            Assert.Single(File.ReadAllLines(rollo), Mid(largo, 27))
            ' A description exactly one row of 40 long.
            Dim descripcion As String = "PRODUCTO DE CUARENTA CARACTERES DE ANCHO"
            Assert.Equal(0UI, vmax.Item(descripcion, "1.000", "0", "1", "1"))
            Assert.Single(File.ReadAllLines(rollo), descripcion)
            Dim descuento As String = "DESCUENTO DE UN PRODUCTO DE CUARENTA CAR"
            Assert.Equal(0UI, vmax.ItemDesc(descuento, "1.000", "0", "1", "0"))
            Assert.Single(File.ReadAllLines(rollo), descuento)
            Dim devolucion As String = "DEVOLUCION DE UN PRODUCTO DE CUARENTA CA"
            Assert.Equal(0UI, vmax.ItemDev(devolucion, "1.000", "0", "1", "1"))
            Assert.Single(File.ReadAllLines(rollo), devolucion)
            Assert.Equal(0UI, vmax.Cancelar())
            Assert.Equal(0UI, vmax.AbrirCF(nombre, "J123456789", "1", "", "", "", ""))
            Assert.DoesNotContain(nombre, File.ReadAllLines(rollo))
        Finally
            Environment.SetEnvironmentVariable("VMAX3FPI_ROLLO", Nothing)
            vmax.Cancelar()
            vmax.CerrarPuerto()
        End Try
    End Sub

    <Fact>
    Public Sub VmaxTruncatesADiscountOrReturnAmountAsTheSaleAmount()
        ' 1,500 units at 10,33 come to 15,495: the sale takes 15,49, and so does its discount.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-VE")
        Dim vmax As New VmaxComVe.VmaxComClass
        Assert.Equal(0UI, vmax.AbrirPuerto("COM3"))
        Try
            Assert.Equal(0UI, vmax.AbrirCF("CLIENTE DE CONTADO", "V12345678", "1", "", "", "", ""))
            Assert.Equal(0UI, vmax.Item("PRODUCTO", "1.500", "10.33", "0", "1"))
            Assert.Equal(0UI, vmax.ItemDesc("DESCUENTO", "1.500", "10.33", "0", "0"))
            Assert.Equal(0UI, vmax.Subtotal())
            Assert.Equal(0UI, vmax.RetornoSubtotal.uiSubtotal)
            ' Its return on a credit note comes to the same 15,49.
            Assert.Equal(0UI, vmax.Cancelar())
            Assert.Equal(0UI, vmax.AbrirCF("CLIENTE DE CONTADO", "V12345678", "2", "1", "Z1A2345678", "01012026", "12:00"))
            Assert.Equal(0UI, vmax.ItemDev("PRODUCTO", "1.500", "10.33", "0", "1"))
            Assert.Equal(0UI, vmax.Subtotal())
            Assert.Equal(1549UI, vmax.RetornoSubtotal.uiSubtotal)
        Finally
            vmax.Cancelar()
            vmax.CerrarPuerto()
        End Try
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

    <Fact>
    Public Sub TheBarcodeFormatIsStillSavedAfterTheWifiPanelIsOpened()
        Dim carpeta As String = CarpetaDeDatos("pf")
        Directory.CreateDirectory(carpeta & "Center")
        ModMain.RutaLocal.Length = 0 : ModMain.RutaLocal.Append(carpeta)
        ModMain.Fis6 = True : ModMain.CodPartfis = 2
        Using f As New Selvitix.Conffiscal
            GetType(Selvitix.Conffiscal).GetMethod("conffiscal_Load", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f, EventArgs.Empty})
            ' Configurar WiFi: its notice and then Yes to go on.
            Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each m As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                       m.DialogResult = DialogResult.Yes
                                   Next
                               End Sub
            t.Start()
            f.EstablecerConexiónWiFiToolStripMenuItem.PerformClick()
            t.Dispose()
            Assert.True(CBool(GetType(Selvitix.Conffiscal).GetMethod("SaveFiscalSconf", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)))
        End Using
        ' Field 7 of the line is the code format: 2, "Código + Cantidad".
        Assert.Equal("2", File.ReadAllLines(carpeta & "Center/PF.ini")(0).Split("|"c)(7))
    End Sub

    <Fact>
    Public Sub TheFactoryCopyPrintsWithNoCustomerNameOrAddress()
        Dim tf As New Selvitix.FiscalPrinters_TheFactory
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM3") : ModMain.KeepPortFPOpen = False
        Dim hecho As Boolean
        ' A copy of invoice 1 with no items, no name (Nothing) and no address, 40 columns wide.
        Responder(DialogResult.OK, Sub() hecho = tf.BIO_CopiaFull(1, "EFECTIVO", New DataGridView, 10, 10, 0, 0, 0, 0, False, Nothing, "", Nothing, "", "01/12/2026", "01/12/2026", "", "", "",
            {10.0}, {"EFECTIVO"}, 10, "", 1, 0, 0, 0, 0, 10, 0, 0, 0, 40, 0, "", "", "", 0))
        Assert.True(hecho)
    End Sub

    <Fact>
    Public Sub ClickingTheStillCheckedZClosingAgainMakesItTheChosenAction()
        Using f As New Selvitix.FiscalInf
            ' The Z closing on the first tab, then the audit memory search on the second.
            f.RadioButton4.Checked = True
            f.RadioButton9.Checked = True
            f.RadioButton4.PerformClick()
            Assert.Equal("Realizar un Cierre Z", f.LblWhat.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TheFactoryItemDiscountTakesOnlyItsOwnItemInADotCulture()
        ' A country whose amounts read "1500.15": the 5 % of the first item goes out as "p-0500".
        Dim cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Try
            ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM3")
            ModMain.ImpFact.Length = 0 : ModMain.ImpFact.Append("Impresora Fiscal BIXOLON SRP-280")
            ModMain.KeepPortFPOpen = False : ModMain.PFNerror = False : ModMain.FisMsgDynamic.Length = 0
            ModMain.Fis1 = False : ModMain.Fis2 = False : ModMain.Fis3 = False : ModMain.Fis5 = False
            ModMain.Fis7 = False : ModMain.Fis8 = False : ModMain.SIcodigobarra = False
            Dim g As New DataGridView With {.ColumnCount = 20, .AllowUserToAddRows = False}
            g.Rows.Add(1, "A1", "PRODUCTO", 10, Nothing, "EXENTO") : g.Item(16, 0).Value = 5
            g.Rows.Add(1, "A2", "OTRO", 10, Nothing, "EXENTO")
            ModMain.Impr_thfka.OpenFpCtrl("COM3")
            Dim antes As Double = ModMain.Impr_thfka.GetS1PrinterData().TotalDailySales
            ' "109" closes it as a credit sale.
            Assert.True(New Selvitix.FiscalPrinters_TheFactory().BIO_280_Legal("", g, 19.5, 0, 0, 0, 0, True, "", "", "", "", "", "", "", "", "", {}, {}, 0, "", 1))
            ModMain.Impr_thfka.OpenFpCtrl("COM3")
            Assert.Equal(19.5, ModMain.Impr_thfka.GetS1PrinterData().TotalDailySales - antes, 2)
        Finally
            Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    <Fact>
    Public Sub TheFactoryAuditReportTakesTheRangeNineToTen()
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM3")
        ModMain.KeepPortFPOpen = False
        Assert.True(New Selvitix.FiscalPrinters_TheFactory().BIO_RepMemAuditoriaNro("9", "10", "Z"))
    End Sub

    <Fact>
    Public Sub AegInvoiceTakesTheInvoiceNumberAsItsControlNumber()
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM3")
        ModMain.KeepPortFPOpen = False : ModMain.DecTot = 2 : ModMain.FisMsgDynamic.Length = 0
        ModMain.Fis1 = False : ModMain.Fis2 = False : ModMain.Fis5 = False : ModMain.Fis7 = False : ModMain.Fis8 = False : ModMain.PREPARAsERIAL = False
        Dim aeg As New Selvitix.FiscalPrinters_Aeg
        aeg.AEG_func(0)
        Dim factura As String = ModMain.NFacturaGeneral
        ' One exempt item of 12.34 paid in cash.
        Dim grid As New DataGridView With {.AllowUserToAddRows = False}
        For c = 0 To 19 : grid.Columns.Add("c" & c, "") : Next
        grid.Rows.Add(1, "P1", "PRODUCTO", 12.34, "", ModMain.DevTaxNameSTR(0), "UNI", "", "", "", "")
        Dim pagos(10) As Double : pagos(0) = 12.34
        Assert.True(aeg.AEG_Legal("", grid, 12.34, 0, 0, 0, 0, False, "CLIENTE", "V12345678", "CALLE 1", "0212", "", "", "", "", "", pagos, New String(10) {}, 12.34, "", 1))
        ' The next invoice's control number is the invoice number, not the next debit note's.
        aeg.AEG_func(0)
        Assert.Equal(CStr(Val(factura) + 1), ModMain.NFacturaGeneral)
        Assert.Equal(ModMain.NFacturaGeneral, ModMain.NControlft)
        ' A whole price keeps its decimals: 10.00 x 1.000 goes as 1000 and 1000, not as 10 and 1.
        grid.Rows(0).Cells(3).Value = 10.0 : pagos(0) = 10
        Assert.True(aeg.AEG_Legal("", grid, 10, 0, 0, 0, 0, False, "CLIENTE", "V12345678", "CALLE 1", "0212", "", "", "", "", "", pagos, New String(10) {}, 10, "", 1))
        ' The same for a credit note and a debit note on that invoice.
        Assert.True(aeg.AEG_LegNotaCr("", grid, 10, 0, 0, 0, 0, False, "CLIENTE", "V12345678", "CALLE 1", "0212", "", "", "", "", "", pagos, New String(10) {}, 10, "", 1, ModMain.NFacturaGeneral, "01/12/2026", "AEG0000001", 0))
        Assert.True(aeg.AEG_LegNotaDebito("", grid, 10, 0, 0, 0, 0, False, "CLIENTE", "V12345678", "CALLE 1", "0212", "", "", "", "", "", pagos, New String(10) {}, 10, "", 1, ModMain.NFacturaGeneral, "01/12/2026", "AEG0000001", 0))
    End Sub

    <Fact>
    Public Sub BematechXReportPrintsAfterAFailedOperatorReport()
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Dim fiscal As New Selvitix.Fiscales
        Const modelo As String = "Impresora Fiscal Bematech MP-4000"
        ' A blank amount (the float in the second currency) stops the report; the report must be closed.
        Assert.False(fiscal.Set_CierreOperador(modelo, "CAJA 1|ANA|08:00|17:00||||100||", New DataGridView, New DataGridView))
        Assert.True(fiscal.Set_CierreX(modelo))
    End Sub

    ' A credit note of the BIXOLON SRP-280 driver, closed on credit ("109"), against the stand-in:
    ' gives how much it took off the day's sales. Each row is "quantity;price;column 16", the row's
    ' discount in percent.
    Private Function NotaDeCredito280(cultura As String, ParamArray filas() As String) As Double
        Dim antesCultura As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo(cultura)
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM3")
        ModMain.KeepPortFPOpen = False : ModMain.PFNerror = False
        ModMain.Fis1 = False : ModMain.Fis2 = False : ModMain.Fis3 = False : ModMain.Fis5 = False : ModMain.Fis7 = False
        Dim grilla As New DataGridView With {.AllowUserToAddRows = False, .ColumnCount = 20}
        For Each fila As String In filas
            Dim c() As String = fila.Split(";"c)
            grilla.Rows.Add(CDbl(c(0)), "P1", "PRODUCTO", CDbl(c(1)), 1, ModMain.DevTaxNameSTR(1), "", "", "", "", "", "", "", "", "", "", c(2), "", "", "")
        Next
        ModMain.Impr_thfka.OpenFpCtrl("COM3")
        Dim antes As Double = ModMain.Impr_thfka.GetS1PrinterData().TotalDailySales
        Assert.True(New Selvitix.FiscalPrinters_TheFactory().BIO_280_LegNotaCr("", grilla, 0, 0, 0, 0, 0, True, "CLIENTE", "V1", "", "", "", "", "", "", "", New Double(11) {}, New String(11) {}, 0, "", 1, "", "", ""))
        ModMain.Impr_thfka.OpenFpCtrl("COM3")
        Thread.CurrentThread.CurrentCulture = antesCultura
        Return antes - ModMain.Impr_thfka.GetS1PrinterData().TotalDailySales
    End Function

    <Fact>
    Public Sub TheFactoryRowDiscountGoesOnlyToItsOwnItem()
        ' 100 less 10 %, then 50 with an empty discount cell.
        Assert.Equal(140.0, NotaDeCredito280("es-VE", "1;100;10", "1;50;"), 2)
        ' A text row of quantity 0 takes no discount from the item before it.
        Assert.Equal(100.0, NotaDeCredito280("es-VE", "1;100;", "0;0;10"), 2)
    End Sub

    <Fact>
    Public Sub TheFactoryRowDiscountIsSentWholeWhereTheDecimalSeparatorIsADot()
        Assert.Equal(94.5, NotaDeCredito280("en-US", "1;100;5.5"), 2)
    End Sub

    <Fact>
    Public Sub SewooInvoiceTakesTheLineDiscountOnTheWholeQuantity()
        ' 2 x 10.00 at 10 % off is 18.00: paid 18.00, the receipt closes only when the discount is 2.00.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-VE")
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM3")
        ModMain.KeepPortFPOpen = False : ModMain.PFNerror = False : ModMain.DecTot = 2
        ModMain.Fis1 = False : ModMain.Fis2 = False : ModMain.Fis5 = False : ModMain.Fis7 = False : ModMain.Fis8 = False
        ModMain.SIcodigobarra = False : ModMain.FisMsgDynamic.Length = 0
        Dim grid As New DataGridView With {.ColumnCount = 20, .AllowUserToAddRows = False}
        grid.Rows.Add(2, "P1", "PRODUCTO", 10, Nothing, "GENERAL")
        grid(16, 0).Value = 10
        Dim pagos(10) As Double
        Assert.True(New Selvitix.FiscalPrinters_CorpEcrs().QUOLegal("Efectivo", grid, 18, 0, 0, 0, 0, False, "CLIENTE", "V1", "", "", "", "", "", "", "", pagos, New String(10) {}, 18, "", 1))
    End Sub

    <Fact>
    Public Sub DevtechXAndZReportsFailWhenNoPrinterAnswers()
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM0")
        ModMain.KeepPortFPOpen = False
        Dim dtp As New Selvitix.FiscalPrinters_IICorpEcrs
        Responder(DialogResult.OK, Sub()
                                      Assert.False(dtp.QUO_CierreZ())
                                      Assert.False(dtp.QUO_CierreX())
                                  End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptyCardReceiptOnTheVmaxLeavesThePrinterFreeForTheNextDocument()
        Dim vacio As String = CarpetaDeDatos("vmaxpos") & "voucher.txt"
        File.WriteAllText(vacio, "")
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM3")
        Dim vx As New Selvitix.FiscalPrinters_Vmax
        Assert.False(vx.Vx_ReciboPos(vacio, 40))
        ' The non-fiscal document the receipt opened is closed again, so the next one opens.
        Assert.True(vx.Vx_PrintText("PRUEBA"))
    End Sub

    <Fact>
    Public Sub ALatinPagosQrRequestIsSentToTheGateway()
        ' The gateway is reached through a proxy on this machine, which reads the request line and hangs up.
        Dim proxy As New TcpListener(IPAddress.Loopback, 0)
        proxy.Start()
        Dim pedido As String = ""
        Dim atiende As New Thread(Sub()
                                      Try
                                          Using c = proxy.AcceptTcpClient()
                                              pedido = New StreamReader(c.GetStream()).ReadLine()
                                          End Using
                                      Catch ex As SocketException
                                      End Try
                                  End Sub)
        atiende.Start()
        Dim anterior As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:" & CType(proxy.LocalEndpoint, IPEndPoint).Port)
        Try
            ' With no answer there is no QR.
            Assert.Equal("", New Selvitix.Merchan_LatinPagos().ObtenerQR(10, "V12345678", "04145551234", "0102"))
            atiende.Join(5000)
        Finally
            WebRequest.DefaultWebProxy = anterior
            proxy.Stop()
        End Try
        Assert.StartsWith("CONNECT desarrollo.latin-pagos.com:9092", pedido)
    End Sub

    <Fact>
    Public Sub TheFactoryInvoicePrintsAfterAnEarlierFailureWithThePortKeptOpen()
        ' An earlier document failed and left PFNerror set; the printer now reads clean.
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM3")
        ModMain.KeepPortFPOpen = True : ModMain.PFNerror = True : ModMain.FisMsgDynamic.Length = 0
        ModMain.Fis1 = False : ModMain.Fis2 = False : ModMain.Fis3 = False : ModMain.Fis5 = False
        ModMain.Fis7 = False : ModMain.Fis8 = False : ModMain.SIcodigobarra = False
        Dim g As New DataGridView With {.ColumnCount = 20, .AllowUserToAddRows = False}
        g.Rows.Add(1, "A1", "PRODUCTO", 10, Nothing, "EXENTO")
        ModMain.Impr_thfka.OpenFpCtrl("COM3")
        Try
            Assert.True(New Selvitix.FiscalPrinters_TheFactory().BIO_280_Legal("", g, 10, 0, 0, 0, 0, True, "", "", "", "", "", "", "", "", "", {}, {}, 0, "", 1))
        Finally
            ModMain.KeepPortFPOpen = False : ModMain.Impr_thfka.CloseFpCtrl()
        End Try
    End Sub

    <Fact>
    Public Sub PrintedClosingAndAuditReportsAreReportedAsDone()
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM3")
        ModMain.KeepPortFPOpen = False
        Dim fiscal As New Selvitix.Fiscales
        ' The Bematech's Z reports between two dates, and invoice 1 from the Vmax's audit memory.
        Responder(DialogResult.OK, Sub()
                                      Assert.True(fiscal.Get_ReporteZporFechasMF("Impresora Fiscal Bematech MP-4000", "010326", "050326", 0))
                                      Assert.True(fiscal.Get_DOC_FromMemoriaAuditoria("Impresora Fiscal Vmax 280", "1", "1", "Factura", 0))
                                  End Sub)
    End Sub
End Class
