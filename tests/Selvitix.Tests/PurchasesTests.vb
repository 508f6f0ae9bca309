Imports System.IO
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports Selvitix

' Purchases of products (compraspro) and supplier payments (PagoProveedores): what each screen sets
' up as it opens, through the calls its Load makes; a purchase of one product on a database of its
' own built from Database/selvitix.sql, in the collection "BaseDeDatos" with the other database tests.
<Collection("BaseDeDatos")>
Public Class PurchasesTests
    Private Const Base As String = "selvitix_compras_test"
    Private Const Servidor As String = "server=127.0.0.1;user id=root_admin;password=secret"

    Private Shared Function Consultar(sql As String, Optional conBase As Boolean = True) As Object
        Using cn As New MySqlConnection(Servidor & If(conBase, ";database=" & Base, ""))
            cn.Open()
            Using cmd As New MySqlCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Private Shared Sub CrearBase()
        Consultar("drop database if exists " & Base & "; create database " & Base & " character set utf8mb4", False)
        Consultar(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "selvitix.sql")))
        Consultar("insert into proveedores(sproid,srif,snombre) values(1,'J-1','ALFA'); insert into productos(pcode,pdescribe,pexiste,pcosto,pventa1,pporc1,piva) values('P001','ARROZ',5,10,20,100,1); insert into correlos(corre6,corre23) values(0,0); insert into preten(destadodia,fecha1,fecha2) values(1,date_format(curdate(),'%Y-%m-01'),last_day(curdate()))")
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        ModMain.Ser_localHost = "127.0.0.1" : ModMain.UserDordaBexRoot = "root_admin" : ModMain.PassDordaBexRoot = "secret" : ModMain.DBGlobal = Base
        ModMain.DecTot = 2 : ModMain.Iva1 = 16
    End Sub

    <Fact>
    Public Sub AProductPurchaseRaisesStockIsStoredInTheBookAndLeavesTheDebt()
        CrearBase()
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Today.ToString("dd/MM/yyyy")
        ' The purchase lines are also kept in <data folder>Base\Servicios\<number>.dat.
        CarpetaDeDatos("compras", "Servicios")
        Dim f As New compraspro
        Try
            f.Show()
            f.tlnueva.PerformClick() ' Nueva: a new purchase on the screen's defaults, a Factura
            f.txtidprov.Text = "1" : f.txtprov.Text = "ALFA" : f.txtrifprov.Text = "J-1" : f.txtnumfac.Text = "F100" : f.txtcontrol.Text = "C100"
            f.cmbcondicion.Text = f.LoDevConditionSTR(1)
            f.TabControl1.SelectTab(1)
            ' What "Continuar con los productos" does below its summary, what Enter in the search box
            ' does, then the quantity and prices typed, then "add".
            f.LlamaListas() : f.Siloca()
            Assert.True(f.Buscar_producto_enCompras("P001", 0))
            f.txtexistencia.Text = "3" : f.txtcosto.Text = "10" : f.txtprecio1.Text = "20"
            f.AplicarFormula() : f.CalculoPreciosVenta()
            f.PulsarBotondeAgregar()
            Assert.NotEqual("", f.lblcompran.Text)
            Assert.Equal(Today, CDate(Consultar("select buy_fecha from lista_compras where buy_codigo=" & f.lblcompran.Text & " and buy_numerof='F100' and buy_idprov=1")))
            ' What "Aplicar" does below its two confirmations.
            Assert.True(f.APlicarTe())
            Assert.Equal(8.0, CDbl(Consultar("select pexiste from productos where pcode='P001'")))
            f.AplicaLibroCompras(TipoDocCompraGastosINT(f.cmbtipodoc.Text), 1)
            Assert.Equal(1L, CLng(Consultar("select count(*) from lbcompras where lbnfac='F100' and lbref=" & f.lblcompran.Text)))
            Dim Tx() As Integer = DevIDCreditoSupplierAndMoneda(1, Val(f.lblcompran.Text))
            Assert.True(Inst_CrearEditarDeudaSupplierxDocs(Tx(0), 1, 1, 0, ConvertTipoDocForDeuda(TipoDocCompraGastosINT(f.cmbtipodoc.Text)), "F100", f.txtdateemite.Text, f.txtdatevence.Text, 0, CDbl(f.lbltotalfinal.Text), 0, 1, 0, Val(f.lblcompran.Text), "", 0, "", 0, "Compra"))
            Assert.Equal(CDbl(f.lbltotalfinal.Text), CDbl(Consultar("select ltotaldeuda - ltotalpagado from deudasupplierlist where lidcliente=1 and lfecha=curdate() and lidreferencia=" & f.lblcompran.Text)))
            Assert.True(CDbl(f.lbltotalfinal.Text) > 0)
            ' The payment screen opens on the purchase, as "Aplicar" opens it, with the debt to pay; its
            ' "Retenciones de IVA" opens the withholding sheet on the document: "Comenzar", "Revisar
            ' Documento" and "Ejecutar Retención" there file the voucher and credit the debt with it.
            Using p As New PagoProveedores
                p.PrepararEntorno(1, 1, Val(f.lblcompran.Text), 1, 1, Selvitix.My.MyProject.Forms.Main.LblFecaja.Text)
                Assert.Equal(1, p.Dbh1.Rows.Count)
                Assert.Equal(CDbl(f.lbltotalfinal.Text), CDbl(p.lblTotalRemanenteMain.Text))
                Dim t As Timer = Contestador()
                p.AplicaRetenx(0)
                t.Stop() : t.Dispose()
                ' 3 at 10 on a 16% rate: 4,80 of tax, 75% of it withheld.
                Assert.Equal(3.6, CDbl(Consultar("select pitotret from pivva where pindoc='F100' and pirif='J-1' and piempty=" & f.lblcompran.Text)))
                Assert.Equal(CDbl(f.lbltotalfinal.Text) - 3.6, CDbl(p.lblTotalRemanenteMain.Text), 2)
                ' With an operator on shift and a cash means: "Incluir Pagos" offers the rest, "Registrar"
                ' pays it in cash, "Aplicar Pagos" applies it and the debt is at zero.
                Consultar("insert into fmediospagos(mpnombre,mpmoneda,mpidcode,mptipo,mpdecimales) values('EFECTIVO',0,1,1,2)")
                ModMain.OperadorDiariodeTurno = "admin" : ModMain.EstacionDiarioTurno = "CAJA 1"
                t = Contestador()
                GetType(PagoProveedores).GetMethod("TlIncluirPagos_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p, {Nothing, EventArgs.Empty})
                GetType(PagoProveedores).GetMethod("TlAplicarPagos_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(p, {Nothing, EventArgs.Empty})
                t.Stop() : t.Dispose()
                ModMain.OperadorDiariodeTurno = "" : ModMain.EstacionDiarioTurno = ""
                Assert.Equal(0.0, CDbl(Consultar("select ltotaldeuda - ltotalpagado from deudasupplierlist where lidcliente=1 and lidreferencia=" & f.lblcompran.Text)), 2)
            End Using
        Finally
            f.Close() : f.Dispose()
        End Try
    End Sub

    ' Each message box is answered with its first button (Yes or OK) as it opens.
    Private Shared ReadOnly Mensajes As New List(Of String), Atendidas As New HashSet(Of Form)
    ' What a test does on the payment screen an applied purchase opens, before it is closed.
    Private Shared PagarAlAbrir As Action(Of PagoProveedores)
    Private Shared Function Contestador() As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each v As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If v.GetType().Name.Contains("MessageBox") Then Mensajes.Add(v.Text & ": " & v.Controls.OfType(Of Button).First().Text) : v.Controls.OfType(Of Button).First().PerformClick()
                                   ' The order list: its first order chosen, as a double click on it chooses it; the
                                   ' payment screen that an applied purchase opens: closed.
                                   If (TypeOf v Is ListOc Or TypeOf v Is PagoProveedores) AndAlso v.Visible AndAlso Atendidas.Add(v) Then
                                       Dim l As Form = v
                                       If TypeOf v Is ListOc Then
                                           l.BeginInvoke(Sub() GetType(ListOc).GetMethod("hacer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, Nothing))
                                       Else
                                           l.BeginInvoke(Sub()
                                                             If PagarAlAbrir IsNot Nothing Then PagarAlAbrir(CType(l, PagoProveedores))
                                                             l.Close()
                                                         End Sub)
                                       End If
                                   End If
                                   ' The IVA withholding sheet: "Comenzar", "Revisar Documento", "Ejecutar Retención", closed.
                                   If TypeOf v Is RetencionesIVA AndAlso v.Visible AndAlso Atendidas.Add(v) Then
                                       Dim r As RetencionesIVA = CType(v, RetencionesIVA)
                                       r.BeginInvoke(Sub()
                                                         r.Button5.PerformClick() : r.TlRevisar.PerformClick() : r.TlAplicarReten.PerformClick()
                                                         r.Close()
                                                     End Sub)
                                   End If
                                   ' The payment means list: its first means chosen; the cash amount: "Registrar".
                                   If TypeOf v Is MediosPagosAdd AndAlso v.Visible AndAlso Atendidas.Add(v) Then Dim m As MediosPagosAdd = CType(v, MediosPagosAdd) : m.BeginInvoke(Sub() m.Selecc())
                                   If TypeOf v Is Tpay_Cash AndAlso v.Visible AndAlso Atendidas.Add(v) Then Dim c As Tpay_Cash = CType(v, Tpay_Cash) : c.BeginInvoke(Sub() c.Button1.PerformClick())
                                   If TypeOf v Is Password Then CType(v, Password).txtUser.Text = "admin" : CType(v, Password).txtpasword.Text = "0000" : CType(v, Password).Button1.PerformClick()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    <Fact>
    Public Sub APurchaseOrderOfTwoProductsReceivedInPartIsBoughtIntoStock()
        CrearBase()
        Consultar("insert into productos(pcode,pdescribe,pexiste,pcosto,pventa1,pporc1,piva) values('P002','AZUCAR',0,5,8,60,1); insert into usuarios(user,password,permisos,logsg,logsr) values('admin',sha2('0000',256),repeat('1',200),25,25)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Today.ToString("dd/MM/yyyy")
        CarpetaDeDatos("compras", "Servicios")
        Dim t As Timer = Contestador()
        Try
            ' The order: "Nueva", the supplier, each code and Enter, its cost and quantity and Enter; "Guardar".
            Dim o As OrdenC = Selvitix.My.MyProject.Forms.OrdenC
            o.Show()
            o.tlnew.PerformClick()
            o.txtidprov.Text = "1" : o.txtprov.Text = "ALFA" : o.txtrifprov.Text = "J-1"
            Dim tecla = GetType(OrdenC).GetMethod("Txtsearch_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            For Each linea In {({"P001", "10", "5"}), ({"P002", "5", "4"})}
                o.txtsearch.Text = linea(0)
                tecla.Invoke(o, {o.txtsearch, New KeyPressEventArgs(ChrW(13))})
                o.txtcosto.Text = linea(1) : o.txtcant.Text = linea(2)
                GetType(OrdenC).GetMethod("TextBox3_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o, {o.txtcant, New KeyPressEventArgs(ChrW(13))})
            Next
            Assert.Equal(2, o.db1.RowCount)
            o.tlsave.PerformClick()
            Dim orden As Integer = Val(o.lblordennro.Text)
            Assert.True(orden > 0, String.Join(vbLf, Mensajes))
            o.Close()
            ' The reception: "Nueva con orden de compra", the order chosen in the list, 3 of the 5 of
            ' P001 received, then "Terminar y preparar para la carga por compras".
            Dim r As RecepcInven = Selvitix.My.MyProject.Forms.RecepcInven
            r.Show()
            r.ConOrdenDeCompraToolStripMenuItem.PerformClick()
            Assert.Equal(orden, Val(r.lblordencompra.Text))
            r.txtsearch.Text = "P001"
            r.ValidarCodigoOC()
            r.txtcant.Text = "3"
            GetType(RecepcInven).GetMethod("Txtcant_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(r, {r.txtcant, New KeyPressEventArgs(ChrW(13))})
            r.YPrepararParaCargaPorComprasToolStripMenuItem.PerformClick()
            Dim recepcion As Integer = Val(r.lblrecepnro.Text)
            Assert.True(recepcion > 0, String.Join(vbLf, Mensajes))
            r.Close()
            ' The purchase from that reception: "Recepción previa", its number and Enter, the invoice,
            ' "Continuar con los productos" (its items imported), each line added, then "Aplicar".
            Dim f As New compraspro
            f.Show()
            f.tlnueva.PerformClick()
            f.cmbprotocolo.Text = "Recepción previa" : f.txtnrordene.Text = recepcion
            GetType(compraspro).GetMethod("Txtnrordene_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.txtnrordene, New KeyPressEventArgs(ChrW(13))})
            Assert.Equal("ALFA", f.txtprov.Text)
            f.txtnumfac.Text = "F200" : f.txtcontrol.Text = "C200" : f.cmbcondicion.Text = f.LoDevConditionSTR(1)
            Mensajes.Clear()
            f.btnfinpaso1.PerformClick()
            Assert.Equal("P001", f.txtsearch.Text)
            Assert.Equal(3.0, CDbl(f.txtexistencia.Text))
            f.PulsarBotondeAgregar()
            Dim compra As String = f.lblcompran.Text
            f.AplicarDeInmediatoAlInventarioToolStripMenuItem.PerformClick()
            Assert.Contains("Compras: OK", Mensajes)
            Assert.Equal(8.0, CDbl(Consultar("select pexiste from productos where pcode='P001'")))
            Assert.Equal(0.0, CDbl(Consultar("select pexiste from productos where pcode='P002'")))
            ' 3 at 10 and 16% of tax, all owed.
            Assert.Equal(34.8, CDbl(Consultar("select ltotaldeuda - ltotalpagado from deudasupplierlist where lidcliente=1 and lidreferencia=" & compra)), 2)
            f.Close()
        Finally
            t.Stop() : t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub APurchaseWithNoSupplierIsRefused()
        CrearBase()
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Today.ToString("dd/MM/yyyy")
        Dim t As Timer = Contestador()
        Dim f As New compraspro
        Try
            ' "Nueva", the invoice and its control number but no supplier, then "Continuar con los productos".
            f.Show()
            f.tlnueva.PerformClick()
            f.txtnumfac.Text = "F300" : f.txtcontrol.Text = "C300"
            Mensajes.Clear()
            f.btnfinpaso1.PerformClick()
            Assert.Equal({"Compras: OK"}, Mensajes)
            Assert.Equal(0, f.TabC2.SelectedIndex)
            Assert.False(f.tlsalvar.Enabled)
        Finally
            t.Stop() : t.Dispose()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AMunicipalWithholdingPeriodIsOpenedAfterTheLastOneWithItsOwnEnd()
        CrearBase()
        Consultar("update preten set imcplestadodia=0, imcplfecha1='2026-11-01', imcplfecha2='2026-11-30', isrlestadodia=1, isrlfecha1='2026-11-01', isrlfecha2='2026-11-15'")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "14/12/2026"
        Dim t As Timer = Contestador()
        Dim f As New RetMcpalEmite
        Try
            ' The screen shows the municipal period, not the ISLR one; "Nuevo Periodo" and "Aplicar Periodo".
            f.Show()
            Assert.Equal("30/11/2026", f.lblhasta.Text)
            f.btninicia.PerformClick()
            f.TlAplicar.PerformClick()
            Assert.Equal("Iniciado", f.lblestado.Text)
            Assert.Equal("01/12/2026 31/12/2026", f.lbldesde.Text & " " & f.lblhasta.Text)
            Assert.Equal(New Date(2026, 12, 31), CDate(Consultar("select imcplfecha2 from preten")))
            Assert.Equal(New Date(2026, 11, 15), CDate(Consultar("select isrlfecha2 from preten")))
        Finally
            t.Stop() : t.Dispose()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AMunicipalVoucherCreditsTheSupplierDebtOnlyWhenItIsStored()
        CrearBase()
        Consultar("update preten set imcplestadodia=1, imcplfecha1=date_format(curdate(),'%Y-%m-01'), imcplfecha2=last_day(curdate()); insert into deudasupplierlist(lidcliente,lidreferencia,ltotaldeuda,ltotalpagado,lmonedeuda) values(1,7,1160,0,0)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Today.ToString("dd/MM/yyyy")
        Dim t As Timer = Contestador()
        Dim f As New RetMcpalEmite
        Try
            f.Show()
            ' What the payment screen's "Retenciones Municipales" opens on purchase 7 (1160, base 1000), then 3% and a
            ' concept typed and "Aplicar": the voucher is stored and 30 credited; a second one while the voucher table is
            ' out of reach is refused and credits nothing.
            Dim Aplicar = Sub(documento As String)
                              f.PrepararEntornoRetMcpal("J-1", "ALFA", Today.ToString("dd/MM/yyyy"), documento, "C1", 1160, 1000, 7, 0)
                              f.txtPorcent.Text = "3" : f.TxtConcepto.Text = "SERVICIOS" : f.txtDateEntrega.Value = Today
                              GetType(RetMcpalEmite).GetMethod("MeSumar", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
                              f.TlAplicaRetenc.PerformClick()
                              Assert.Equal(30.0, CDbl(Consultar("select ltotalpagado from deudasupplierlist where lidreferencia=7")))
                          End Sub
            Aplicar("F100")
            Consultar("rename table retmcpal to retmcpal_fuera")
            Mensajes.Clear()
            Aplicar("F200")
            Assert.Contains("Falla al aplicar Retención: OK", Mensajes)
            Assert.Equal("F100", CStr(Consultar("select group_concat(pendoc) from retmcpal_fuera")))
        Finally
            t.Stop() : t.Dispose()
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AMunicipalVoucherExportedToPdfDrawsItsSignatureLinesOutsideItsText()
        Dim Pdf As String = CarpetaDeDatos("retmcpalpdf") & "retencion.pdf"
        ' The fourteen fields that "Exportar a PDF" joins from the voucher on screen.
        Assert.True(New dPdf().RetencionMCPal_PDF(Pdf, "1|J1|ALFA|CALLE 1|01/12/2026|01/12/2026|F100|C100|1160|1000|3|SERVICIOS|30|01/12/2026"))
        Dim Lector As New iTextSharp.text.pdf.PdfReader(Pdf)
        Dim Contenido As String = Text.Encoding.ASCII.GetString(Lector.GetPageContent(1))
        Lector.Close()
        ' The two signature lines (re) and the strokes (S) stand between the text objects (BT … ET), never inside one.
        Dim Textos = Text.RegularExpressions.Regex.Matches(Contenido, "(?s)BT\n.*?\nET").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Value)
        Assert.DoesNotContain(Textos, Function(t) Text.RegularExpressions.Regex.IsMatch(t, "(?m)( re|^S)$"))
        Assert.Equal(2, Text.RegularExpressions.Regex.Matches(Contenido, "(?m) re$").Count)
    End Sub

    <Fact>
    Public Sub AProductCodeTypedInThePurchaseOrderSearchBoxFillsTheLine()
        CrearBase()
        Using f As New OrdenC
            f.Show()
            ' "Nueva" checks "Producto Existente"; then the code and Enter in the search box.
            f.tlnew.PerformClick()
            Assert.Equal(CheckState.Checked, f.chkexiste.CheckState)
            f.txtsearch.Text = "P001"
            GetType(OrdenC).GetMethod("Txtsearch_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.txtsearch, New KeyPressEventArgs(ChrW(13))})
            Assert.Equal("P001", f.lblsearch.Text)
            Assert.Equal("ARROZ", f.txtconcepto.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ThePurchaseDocumentPanelOpensWithItsEightSections()
        Using f As New compraspro
            f.IniciarPpanel1()
            f.Ajustarpanel1()
            Assert.Equal(582, f.TableLayoutPanel6.Height)
        End Using
    End Sub

    <Fact>
    Public Sub TheSupplierPaymentHistoryOpensOnTheMonthOfTheBusinessDate()
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "14/03/2026"
        Using f As New PagoProveedores
            f.InicioReporte()
            Assert.Equal("Mes Actual", f.tlwhere.Text)
            Assert.Equal(New Date(2026, 3, 1), f.date1.Value.Date)
            Assert.Equal(New Date(2026, 3, 14), f.date2.Value.Date)
        End Using
    End Sub

    <Fact>
    Public Sub APurchaseAppliedFromComprasIsPaidInThePaymentScreenItOpens()
        CrearBase()
        Consultar("insert into fmediospagos(mpnombre,mpmoneda,mpidcode,mptipo,mpdecimales) values('EFECTIVO',0,1,1,2)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Today.ToString("dd/MM/yyyy")
        CarpetaDeDatos("compras", "Servicios")
        ModMain.OperadorDiariodeTurno = "admin" : ModMain.EstacionDiarioTurno = "CAJA 1"
        ' The payment screen "Aplicar" opens: a user clicks "Incluir Pagos" and "Aplicar Pagos" only
        ' where they stand enabled on the page it shows, beside the documents grid.
        Selvitix.My.MyProject.Forms.PagoProveedores = Nothing
        Dim alAbrir As String = ""
        PagarAlAbrir = Sub(p)
                           For Each b As ToolStripItem In {p.TlIncluirPagos, p.TlAplicarPagos}
                               alAbrir &= b.Name & "=" & (b.Enabled AndAlso p.tbAll.SelectedTab.Contains(b.Owner) AndAlso p.tbAll.SelectedTab.Contains(p.Dbh1)) & " "
                               If b.Enabled AndAlso p.tbAll.SelectedTab.Contains(b.Owner) Then b.PerformClick()
                           Next
                       End Sub
        Dim t As Timer = Contestador()
        Dim f As New compraspro
        Try
            ' "Nueva", the supplier and invoice, "Continuar con los productos", the code and Enter,
            ' 3 at 10, "add", then "Aplicar de Inmediato al Inventario".
            f.Show()
            f.tlnueva.PerformClick()
            f.txtidprov.Text = "1" : f.txtprov.Text = "ALFA" : f.txtrifprov.Text = "J-1" : f.txtnumfac.Text = "F400" : f.txtcontrol.Text = "C400"
            f.cmbcondicion.Text = f.LoDevConditionSTR(1)
            f.btnfinpaso1.PerformClick()
            f.txtsearch.Text = "P001"
            GetType(compraspro).GetMethod("Txtsearch_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.txtsearch, New KeyPressEventArgs(ChrW(13))})
            f.txtexistencia.Text = "3" : f.txtcosto.Text = "10" : f.txtprecio1.Text = "20"
            f.btnagregaprod.PerformClick()
            Dim compra As String = f.lblcompran.Text
            f.AplicarDeInmediatoAlInventarioToolStripMenuItem.PerformClick()
            Assert.Equal("TlIncluirPagos=True TlAplicarPagos=True ", alAbrir)
            Assert.Equal(0.0, CDbl(Consultar("select ltotaldeuda - ltotalpagado from deudasupplierlist where lidcliente=1 and lidreferencia=" & compra)), 2)
            Assert.Equal(34.8, CDbl(Consultar("select pay_montopago from paysmain where pay_idproveedor=1 and pay_moreinfo=1")), 2)
        Finally
            t.Stop() : t.Dispose()
            PagarAlAbrir = Nothing
            f.Close()
            ModMain.OperadorDiariodeTurno = "" : ModMain.EstacionDiarioTurno = ""
        End Try
    End Sub

    <Fact>
    Public Sub APurchaseOrderOfTwoLinesPrintsBothOnAStationWithNoStationFile()
        CrearBase()
        Consultar("insert into productos(pcode,pdescribe,pexiste,pcosto,pventa1,pporc1,piva) values('P002','AZUCAR',0,5,8,60,1)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Today.ToString("dd/MM/yyyy")
        CarpetaDeDatos("ordenimp", "Data")
        ModMain.YoSoy = "CAJA7"
        ModMain.TipoOrdenCompra.Length = 0
        ' The printer dialog: "OK", the rows whose description is read noted while the order prints.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each v As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If v.GetType().Name.Contains("MessageBox") Then v.Controls.OfType(Of Button).First().PerformClick()
                                   If v.GetType().Name = "DialogForm" AndAlso v.Visible Then
                                       Dim pd As Drawing.Printing.PrintDocument = CType(v.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(v), PrintDialog).Document
                                       AddHandler pd.BeginPrint, Sub() CeldaVigilada.Imprimiendo = True
                                       AddHandler pd.EndPrint, Sub() CeldaVigilada.Imprimiendo = False
                                       v.AcceptButton.PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            ' The station has no <data>\Base\Data\CAJA7_con.ini; "Nueva", two lines, "Guardar", "Imprimir".
            Dim o As OrdenC = Selvitix.My.MyProject.Forms.OrdenC
            o.Show()
            o.db1.Columns(2).CellTemplate = New CeldaVigilada
            o.tlnew.PerformClick()
            o.txtidprov.Text = "1" : o.txtprov.Text = "ALFA" : o.txtrifprov.Text = "J-1"
            For Each linea In {({"P001", "10", "5"}), ({"P002", "5", "4"})}
                o.txtsearch.Text = linea(0)
                GetType(OrdenC).GetMethod("Txtsearch_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o, {o.txtsearch, New KeyPressEventArgs(ChrW(13))})
                o.txtcosto.Text = linea(1) : o.txtcant.Text = linea(2)
                GetType(OrdenC).GetMethod("TextBox3_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(o, {o.txtcant, New KeyPressEventArgs(ChrW(13))})
            Next
            o.tlsave.PerformClick()
            Assert.True(Val(o.lblordennro.Text) > 0)
            Assert.Equal("Estandar", ModMain.TipoOrdenCompra.ToString)
            CeldaVigilada.Leidas.Clear()
            o.ToolStripButton6.PerformClick()
            Assert.Equal({0, 1}, CeldaVigilada.Leidas.Distinct().OrderBy(Function(x) x))
            o.Close()
        Finally
            t.Stop() : t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TwoPriceListsComparedMarkTheCheaperCostOfEachProduct()
        CrearBase()
        Consultar("update productos set pcostoreal=10, pmoneydif=0; insert into productos(pcode,pdescribe,pexiste,pcosto,pcostoreal,pmoneydif,pventa1,pporc1,piva) values('P002','AZUCAR',0,5,5,0,8,60,1)")
        Dim datos As String = CarpetaDeDatos("comparar", "PrCompTr")
        ModMain.Mone.Length = 0 : ModMain.Mone.Append("Bs")
        ' A saved list format "BETA": supplier name in row 1 column 1, products from row 2, description
        ' in column 1, cost in 2, code in 3; and the supplier's list in that format.
        File.WriteAllText(datos & "Base/PrCompTr/ncomPsiz.inf", "*BETA^1^1^2^1^2^0^3^0^BETA^Bs^" & vbCrLf)
        File.WriteAllText(datos & "lista.csv", "PROVEEDOR BETA;;" & vbCrLf & "ARROZ;8;B1" & vbCrLf & "AZUCAR;6;B2" & vbCrLf)
        Dim f As New ComparaPriceList
        Try
            ' "Inventario", the format chosen and the file opened, "Preparar" and "Comparar".
            f.Show()
            f.InventarioToolStripMenuItem.PerformClick()
            f.tllistperfilMain.SelectedIndex = 0
            f.LLenarelTipoordenParametro("BETA")
            Assert.True(CBool(GetType(ComparaPriceList).GetMethod("AbrirArchivo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {datos & "lista.csv"})))
            f.tlsatrtcompare.PerformClick()
            f.TlIniciarCompare.PerformClick()
            ' Inventory: ARROZ 10, AZUCAR 5; the list: ARROZ 8, AZUCAR 6. Each row's cheaper source is "OK".
            Assert.Equal("PROVEEDOR BETA", f.dbmain.Item(6, 0).Value)
            Assert.Equal({"", "OK"}, {f.dbmain.Item(5, 0).Value, f.dbmain.Item(11, 0).Value})
            Assert.Equal({"OK", ""}, {f.dbmain.Item(5, 1).Value, f.dbmain.Item(11, 1).Value})
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub APriceListItemIsMergedBesideTheProductItsDescriptionMatches()
        CrearBase()
        Consultar("insert into productos(pcode,pdescribe,pexiste,pcosto,pcostoreal,pmoneydif,pventa1,pporc1,piva) values('P002','AZUCAR',0,5,5,0,8,60,1)")
        Dim datos As String = CarpetaDeDatos("comparar_orden", "PrCompTr")
        ModMain.Mone.Length = 0 : ModMain.Mone.Append("Bs")
        File.WriteAllText(datos & "Base/PrCompTr/ncomPsiz.inf", "*BETA^1^1^2^1^2^0^3^0^BETA^Bs^" & vbCrLf)
        ' The list holds the products in another order; "ARROZ BLANCO" holds every word of the first
        ' product, ARROZ, but not of the last, AZUCAR.
        File.WriteAllText(datos & "lista.csv", "PROVEEDOR BETA;;" & vbCrLf & "AZUCAR;6;B2" & vbCrLf & "ARROZ BLANCO;8;B1" & vbCrLf)
        Dim f As New ComparaPriceList
        Try
            f.Show()
            f.InventarioToolStripMenuItem.PerformClick()
            f.tllistperfilMain.SelectedIndex = 0
            f.LLenarelTipoordenParametro("BETA")
            Assert.True(CBool(GetType(ComparaPriceList).GetMethod("AbrirArchivo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {datos & "lista.csv"})))
            f.tlsatrtcompare.PerformClick()
            ' Both lines join the products' rows; none becomes a row of its own.
            Assert.Equal(2, f.dbmain.RowCount)
            Assert.Equal({"ARROZ", "ARROZ BLANCO", "8"}, {f.dbmain.Item(1, 0).Value, f.dbmain.Item(7, 0).Value, f.dbmain.Item(10, 0).Value})
            Assert.Equal({"AZUCAR", "AZUCAR", "6"}, {f.dbmain.Item(1, 1).Value, f.dbmain.Item(7, 1).Value, f.dbmain.Item(10, 1).Value})
            ' Closed and opened again, the screen brings back the merged list whole.
            f.Close()
            f = New ComparaPriceList
            f.Show()
            Assert.Equal({2, 12}, {f.dbmain.RowCount, f.dbmain.ColumnCount})
            Assert.Equal({"AZUCAR", "6"}, {f.dbmain.Item(7, 1).Value, f.dbmain.Item(10, 1).Value})
            ' The same list as an analysis result, opened from it ("fc1"), comes in whole too.
            f.Close()
            File.Copy(datos & "Base/PrCompTr/ntempdatlist.dat", datos & "Base/PrCompTr/fromrecanalise.dat")
            f = New ComparaPriceList With {.Tag = "fc1"}
            f.Show()
            Assert.Equal({2, 12}, {f.dbmain.RowCount, f.dbmain.ColumnCount})
            Assert.Equal({"AZUCAR", "6"}, {f.dbmain.Item(7, 1).Value, f.dbmain.Item(10, 1).Value})
        Finally
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AServiceOrderOfTwoLinesIsSavedAndFoundAgain()
        CrearBase()
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Today.ToString("dd/MM/yyyy")
        CarpetaDeDatos("ordenserv", "OrServ")
        Dim o As New OrderServices
        Try
            ' "Nueva", a client, the type "Equipo Electrónico" with its two first fields, two lines, "Guardar".
            o.Show()
            o.tlnew.PerformClick()
            o.txtrifprov.Text = "V-1" : o.txtprov.Text = "TALLER"
            o.cmbtipoorden.Text = "Equipo Electrónico" : o.LLenarelTipoorden(o.cmbtipoorden.Text)
            o.txte1.Text = "SN-1" : o.txte2.Text = "LAPTOP"
            For Each linea In {({"PANTALLA", "120"}), ({"LIMPIEZA", "30"})}
                o.txtconcepto.Text = linea(0) : o.txtcosto.Text = linea(1) : o.btnadd.PerformClick()
            Next
            o.tlsave.PerformClick()
            Assert.Equal("1", o.lblordennro.Text)
            ' "Nueva", "Cancelar" and "Primera": the order comes back whole, its fields under the type's captions.
            o.tlnew.PerformClick() : o.tlcancel.PerformClick()
            o.t1.PerformClick()
            Assert.Equal({"1", "TALLER", "Nro. Serial", "SN-1", "150,00"}, {o.lblordennro.Text, o.txtprov.Text, o.lble1.Text, o.txte1.Text, o.lblfulltotal.Text})
            Assert.Equal(2, o.db1.Rows.Count)
        Finally
            o.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AServiceOrderTemplateDeletedOnANewStationIsGone()
        CrearBase()
        CarpetaDeDatos("plantillas", "OrServ")
        Dim o As New OrderServices
        Dim t As Timer = Contestador()
        Try
            ' The station has no OrServ\CrPlant.Dx2: the screen writes the five templates and lists each once.
            o.Show()
            Assert.Equal(5, o.dbplant.Rows.Count)
            ' Plantillas: "Equipo Electrónico" chosen, "Eliminar Plantilla" answered "Sí".
            o.tlcmbbox.Text = "Equipo Electrónico"
            o.tlkillpr.PerformClick()
            Assert.Equal({"Producto Particular", "Mobiliario y Muebles", "Vehiculo o Transporte", "Talabarteria y Otros"}, o.cmbtipoorden.Items.Cast(Of String))
        Finally
            t.Stop() : t.Dispose()
            o.Close()
        End Try
    End Sub

    <Fact>
    Public Sub APurchaseOrderTicketPrintsItsLastRowWhenAPageFillsJustBeforeIt()
        ' The rows the ticket's first page holds, from an order of 200; then an order of one row more.
        Dim porPagina As Integer = PaginasDeOrden("OrdendeCompraTicket_legal", 200)(0)
        Assert.InRange(porPagina, 5, 199)
        ' Its first page fills one row before the end: the last row goes on a second page.
        Assert.Equal({porPagina, -1}, PaginasDeOrden("OrdendeCompraTicket_legal", porPagina + 1))
    End Sub

    <Fact>
    Public Sub AServiceOrderWithNoLinesPrintsItsTotalsOnOnePage()
        Assert.Equal({-1}, PaginasDeOrden("OrdendeServicio_print", 0))
    End Sub

    ' Sets up a purchase order ("Ticket") or a service order of n lines through its own print call, its
    ' printer dialog cancelled; then prints the named page routine.
    Private Shared Function PaginasDeOrden(rutina As String, n As Integer) As Integer()
        CarpetaDeDatos("paginasorden")
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        ModMain.Mone.Length = 0 : ModMain.Mone.Append("Bs")
        ModMain.DecTot = 2
        Dim db As New DataGridView With {.AllowUserToAddRows = False}
        For c As Integer = 0 To 10
            db.Columns.Add(CStr(c), CStr(c))
        Next
        For i As Integer = 1 To n
            db.Rows.Add("1", "P" & i, "ARROZ", "10", "UND", "10", "10", "", "", "", "16")
        Next
        Dim f As New Facturacion
        If rutina = "OrdendeServicio_print" Then
            ' The type's captions and fields, as the order screen joins its eight of each.
            Dim campos As String = String.Concat(Enumerable.Repeat("|~|", 9))
            Responder(DialogResult.Cancel, Sub() f.OrdendeServicio("1", "Estandar", "", "TALLER", "V-1", "TALLER", "CALLE 1", "0212", "", "", "", "Equipo", campos, campos, db, 0, "Bs", "01/01/2026", False))
        Else
            Responder(DialogResult.Cancel, Sub() f.OrdendeCompra("1", "Ticket", "", db, 10, 10, 0, 0, 0, 0, False, "ALFA", "J-1", "CALLE 1", "0212", "01/01/2026", "01/01/2026", "", "", "", "", 0, "", 1, 0, 0, 0, 0, 0, 0, 0, 0, "Bs", 1, 0, 0, "", False))
        End If
        Return PaginasImpresas(f, rutina)
    End Function

    ' A description cell that notes the rows read from it while a print runs.
    Private Class CeldaVigilada
        Inherits DataGridViewTextBoxCell
        Public Shared Imprimiendo As Boolean, Leidas As New List(Of Integer)
        Protected Overrides Function GetValue(rowIndex As Integer) As Object
            If Imprimiendo Then Leidas.Add(rowIndex)
            Return MyBase.GetValue(rowIndex)
        End Function
    End Class

    <Fact>
    Public Sub AReceptionFindsItsSupplierByATaxIdTypedWithDashes()
        CrearBase()
        Using r As New RecepcInven
            Assert.True(r.LocalProveedores("J-1"))
            Assert.Equal("ALFA", r.txtprov.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ASupplierOrderListPrintsItsLastRowAndALongListsIncidenceSheetEnds()
        CarpetaDeDatos("listaproveedor")
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-ES")
        ModMain.DecTot = 2
        Using f As New FrmProveedor
            f.FindProductosFromdistribuidor(0)
            f.LblIdProveedor.Text = "1"
            ' A page holds 52 rows: a list of 53 puts its last row on a second page.
            For i As Integer = 1 To 53
                f.Db1.Rows.Add("P" & i, "ARROZ", "10", "1", "0", "1", "", "2")
            Next
            Responder(DialogResult.Cancel, Sub() GetType(FrmProveedor).GetMethod("ImprimirListaDePedidosToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty}))
            Assert.Equal({52, -1}, PaginasImpresas(f, "Imprime_Detalle"))
            ' "Hoja de incidencias" alone, for a list of 104: one page.
            For i As Integer = 54 To 104
                f.Db1.Rows.Add("P" & i, "ARROZ", "10", "1", "0", "1", "", "2")
            Next
            Responder(DialogResult.Cancel, Sub() GetType(FrmProveedor).GetMethod("ToolStripMenuItem1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty}))
            Assert.Equal({-1}, PaginasImpresas(f, "Imprime_Detalle"))
        End Using
    End Sub

    <Fact>
    Public Sub AnInventoryListOfTwoPagesIsExportedToPdfInTheFontSizeChosenOnEveryPage()
        Dim Pdf As String = CarpetaDeDatos("listadopdf") & "listado.pdf"
        Dim db As New DataGridView With {.AllowUserToAddRows = False}
        db.Columns.Add("0", "Codigo") : db.Columns.Add("1", "Descripcion")
        For i As Integer = 1 To 80
            db.Rows.Add("P" & i, "PRODUCTO " & i)
        Next
        ' As Expinvent's "Formato PDF" calls it with a font size of 11: rows in 11, column headers in 12.
        Assert.True(New dPdf().PDFListadosFiles(False, Pdf, db, "Listado", "en Moneda: Bs", 11, 12, {0, 1}, {10, 30}, {0, 0}, {0, 60}))
        Dim Lector As New iTextSharp.text.pdf.PdfReader(Pdf)
        Assert.Equal(2, Lector.NumberOfPages)
        Dim Tamaños = Text.RegularExpressions.Regex.Matches(Text.Encoding.ASCII.GetString(Lector.GetPageContent(2)), " (\d+) Tf").Cast(Of Text.RegularExpressions.Match).Select(Function(m) CInt(m.Groups(1).Value))
        Assert.Equal({6, 7, 8, 10, 11, 12, 14}, Tamaños.Distinct().OrderBy(Function(x) x))
        Lector.Close()
    End Sub

    <Fact>
    Public Sub AServiceOrderExportedToPdfIsWrittenWhenALineHasNoDescription()
        Dim Pdf As String = CarpetaDeDatos("ordenpdf") & "orden.pdf"
        ModMain.DecTot = 2
        ' The order's grid of one line, and below it a grid's blank new-entry row, its description cell empty.
        Dim db As New DataGridView
        db.Columns.Add("0", "Descripción") : db.Columns.Add("1", "Moneda") : db.Columns.Add("2", "Costo Estimado") : db.Columns.Add("3", "PR")
        db.Rows.Add("PANTALLA", "Bs", "120,00", "")
        Dim campos As String = String.Concat(Enumerable.Repeat("|~|", 9))
        Assert.True(New dPdf().PDFOrdenServicio(Pdf, "1", "Cliente", "V-1", "TALLER", "CALLE 1", "0212", "", "", "", "Equipo", campos, campos, db, 120, "Bs", "01/01/2026"))
        Assert.True(IO.File.Exists(Pdf))
    End Sub

    <Fact>
    Public Sub ASupplierOrderListReopensOnItsSupplierWhoseIDHasHyphens()
        CrearBase()
        ModMain.RutaLocal.Length = 0 : ModMain.RutaLocal.Append(CarpetaDeDatos("listaproveedor", "Cuentas"))
        ModMain.Mone.Length = 0 : ModMain.Mone.Append("Bs")
        ' The supplier's ID typed without hyphens and Enter, one row, then the screen closed: the list is kept.
        Using f As New FrmProveedor
            f.Show()
            f.TxtRifProveedor.Text = "J1"
            GetType(FrmProveedor).GetMethod("TxtRifProveedor_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.TxtRifProveedor, New KeyPressEventArgs(ChrW(13))})
            Assert.Equal("J-1", f.TxtRifProveedor.Text)
            f.Db1.Rows.Add("P001", "ARROZ", "10", "5", "0", "5", "", "2")
            f.Close()
        End Using
        ' Opened again: the list comes back on its supplier, its cost column in the local currency.
        Using f As New FrmProveedor
            f.Show()
            Assert.Equal({"1", "ALFA", "J-1"}, {f.LblIdProveedor.Text, f.LblProveedorName.Text, f.TxtRifProveedor.Text})
            Assert.Equal(1, f.Db1.Rows.Count)
            Assert.EndsWith(" Bs", f.Db1.Columns(2).HeaderText)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AnExpenseListTotalledByCategoryGivesTheLastRowsCategoryItsOwnTotal()
        CrearBase()
        ModMain.Mone.Length = 0 : ModMain.Mone.Append("Bs")
        Consultar("insert into lista_gastos(gref,gfecha,gfechaa,gstatus,gbtotal,gtasacambio) values(1,'2026-03-02','2026-03-02','3 - ALQUILER',100,1),(2,'2026-03-03','2026-03-03','3 - ALQUILER',50,1),(3,'2026-03-04','2026-03-04','5 - LUZ',20,1)")
        Using f As New Gastos
            Assert.True(f.PreparaCosas("01/03/2026", "31/03/2026", "POR RANGO"))
            Dim lineas = f.DBPrepara.Rows.Cast(Of DataGridViewRow).Where(Function(r) CStr(r.Cells(3).Value).StartsWith("<")).Select(Function(r) CStr(r.Cells(3).Value) & " " & CStr(r.Cells(7).Value))
            Assert.Equal({"<Bfont=5>3 - ALQUILER ", "<Bfont=1>Totales 3 - ALQUILER 150,00", "<Bfont=5>5 - LUZ ", "<Bfont=1>Totales 5 - LUZ 20,00"}, lineas)
        End Using
    End Sub

    <Fact>
    Public Sub TheReferenceCheckRenumbersExpensesAboveTheCounterWithoutRepeatingANumber()
        CrearBase()
        Consultar("insert into usuarios(user,password,permisos,logsg,logsr) values('admin',sha2('0000',256),repeat('1',200),25,25); update correlos set corre6=10;" &
                  "insert into lista_gastos(gref,gfecha) values(11,'2026-03-02'),(12,'2026-03-03'),(14,'2026-03-04')")
        ' Archivo › "Ejecutar una verificación de referencias", confirmed, with admin / 0000 as its password.
        Dim t As Timer = Contestador()
        Try
            Using f As New Gastos
                GetType(Gastos).GetMethod("EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
            End Using
        Finally
            t.Stop() : t.Dispose()
        End Try
        Assert.Equal("11,12,13", CStr(Consultar("select group_concat(gref order by gref) from lista_gastos")))
    End Sub

    <Fact>
    Public Sub APurchaseOrderFoundByItsDateShowsItsStatusUnderStatus()
        CrearBase()
        Consultar("insert into ordencyr(otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea) values(0,1,curdate(),1,'J-1','ALFA',0,1,0)")
        Dim t As Timer = Contestador()
        Try
            Using l As New ListOc
                ' The filter "Por fecha", today's date and Enter: the order, status 1 and currency 0.
                l.lblque.Text = "Por fecha" : l.txtbuscar.Text = Today.ToString("dd/MM/yyyy")
                l.nbuscar()
                Assert.Equal(1, l.dbhistoric.Rows.Count)
                Assert.Equal({"1", "0"}, {CStr(l.dbhistoric.Item(5, 0).Value), CStr(l.dbhistoric.Item(6, 0).Value)})
            End Using
        Finally
            t.Stop() : t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub TheMunicipalWithholdingListsTotalTheWithheldAmountsOfThePeriodAndOfItsHistory()
        CrearBase()
        Consultar("insert into retmcpal(pendice,peperiodo,perecibo,perif,pename,pefecha,pefechret,petotope,peprreten,petotret,pensujeto) values " &
                  "('0111202630112026','202611','1','J-1','ALFA','2026-11-05','2026-11-05',1160,1000,3,30),('0111202630112026','202611','2','J-1','ALFA','2026-11-06','2026-11-06',580,500,4,20)")
        Dim t As Timer = Contestador()
        Try
            Using f As New RetMcpalEmite
                ' The period's list and the same period read as history: each totals its "Total Retenido", 30 + 20.
                Assert.True(f.OpenRelacionesMCples("0111202630112026"))
                Assert.Equal(50.0, CDbl(f.Label12.Text))
                Assert.True(CBool(GetType(RetMcpalEmite).GetMethod("OpenRelacionesMCplesHist", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {"0111202630112026"})))
                Assert.Equal(50.0, CDbl(f.Label25.Text))
            End Using
        Finally
            t.Stop() : t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AnIslrWithholdingIsAnnulledOnlyWhenItsRowIsDeleted()
        CrearBase()
        Consultar("insert into peislr(pendice,perecibo,peperiodo,perif,pendoc,penctrl,petotret,peempty) values('0111202630112026','7','202611','J-1','F1','C1',30,5)")
        Dim eliminar As Reflection.MethodInfo = GetType(RetencionesISLR).GetMethod("EliminarRetencionISLR", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using f As New RetencionesISLR
            ' What "Anular" deletes before it credits the supplier: a total other than the stored one deletes nothing and
            ' is refused; the stored total deletes the row.
            Assert.False(CBool(eliminar.Invoke(f, {"202611", "J-1", "F1", "5", "C1", "40"})))
            Assert.Equal(1L, CLng(Consultar("select count(*) from peislr")))
            Assert.True(CBool(eliminar.Invoke(f, {"202611", "J-1", "F1", "5", "C1", "30"})))
            Assert.Equal(0L, CLng(Consultar("select count(*) from peislr")))
        End Using
    End Sub

    ' A new purchase of 3 of P001 at 10 on the 16% rate, its line added as "add" does.
    Private Shared Function CompraDeTres() As compraspro
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Today.ToString("dd/MM/yyyy")
        CarpetaDeDatos("compras", "Servicios")
        Dim f As New compraspro
        f.Show()
        f.tlnueva.PerformClick()
        f.txtidprov.Text = "1" : f.txtprov.Text = "ALFA" : f.txtrifprov.Text = "J-1" : f.txtnumfac.Text = "F400" : f.txtcontrol.Text = "C400"
        f.TabControl1.SelectTab(1)
        f.LlamaListas() : f.Siloca()
        Assert.True(f.Buscar_producto_enCompras("P001", 0))
        f.txtexistencia.Text = "3" : f.txtcosto.Text = "10" : f.txtprecio1.Text = "20"
        f.AplicarFormula() : f.CalculoPreciosVenta()
        f.PulsarBotondeAgregar()
        Return f
    End Function

    <Fact>
    Public Sub AVoidRunAgainAfterAFailureTakesNothingFromALineThatWasNeverApplied()
        CrearBase()
        Consultar("insert into productos(pcode,pdescribe,pexiste,pcosto,pventa1,pporc1,piva) values('P002','AZUCAR',7,5,8,60,1)")
        Dim f As compraspro = CompraDeTres()
        Try
            Assert.True(f.Buscar_producto_enCompras("P002", 0))
            f.txtexistencia.Text = "2" : f.txtcosto.Text = "5" : f.txtprecio1.Text = "8"
            f.AplicarFormula() : f.CalculoPreciosVenta()
            f.PulsarBotondeAgregar()
            ' The 3 of P001 were applied, the apply of the 2 of P002 failed. The void is run, then run
            ' again, as after a void that failed on another line: P001 loses its 3 once, P002 nothing.
            f.DbProductos.Item(56, 0).Value = "OK" : f.DbProductos.Item(56, 1).Value = "NO"
            f.Des_aplicarTe()
            f.Des_aplicarTe()
            Assert.Equal(2.0, CDbl(Consultar("select pexiste from productos where pcode='P001'")))
            Assert.Equal(7.0, CDbl(Consultar("select pexiste from productos where pcode='P002'")))
        Finally
            f.Close() : f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub ASurchargeTypedOnAPurchaseIsAddedToItsBaseAndTotal()
        CrearBase()
        Dim f As compraspro = CompraDeTres()
        Try
            ' A 10% surcharge: 30 of base and 3 of surcharge, and 16% of tax on the 33.
            f.txtrec.Text = "10"
            f.SumarCompra()
            Assert.Equal(3.0, CDbl(f.LblRecGlobal.Text))
            Assert.Equal(38.28, CDbl(f.lbltotalfinal.Text), 2)
        Finally
            f.Close() : f.Dispose()
        End Try
    End Sub
End Class
