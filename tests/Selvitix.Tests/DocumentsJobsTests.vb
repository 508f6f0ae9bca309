Imports System.IO
Imports System.Reflection
Imports MySql.Data.MySqlClient
Imports Selvitix

' The document jobs of the Ventas menu (returns and credit notes, documents to invoice, quotes),
' through the forms and helpers the menu opens, on a database of their own built from
' Database/selvitix.sql and seed.sql, holding one product pair, a customer, an issued invoice of
' two lines (order 1) and a delivery note (order 2).
<Collection("BaseDeDatos")>
Public Class DocumentsJobsTests
    Private Const Base As String = "selvitix_docjobs_test"
    Private Const Servidor As String = "server=127.0.0.1;user id=root_admin;password=secret"
    Private Shared ReadOnly Hoy As String = Format(Date.Today, "dd/MM/yyyy")

    Public Sub New()
        Using cn As New MySqlConnection(Servidor)
            cn.Open()
            Ejecutar(cn, "drop database if exists " & Base & "; create database " & Base & " character set utf8mb4")
            cn.ChangeDatabase(Base)
            For Each f In {"selvitix.sql", "seed.sql"}
                Call New MySqlScript(cn, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", f))).Execute()
            Next
            Ejecutar(cn, "insert into productos(pcode,pdescribe,pexiste,pcosto,pventa1,piva) values('1001','TORNILLO',100,5,10,1),('1002','TUERCA',100,2,4,1);" &
                         "insert into clientes(cid,crif,cnombre,cdireccion,ctelefono,cestado) values(1,'V12345678','CLIENTE PRUEBA','CARACAS','0212',0);" &
                         "insert into ventas(fdate,fpedid,fnumero,ftipo,ftotal,fmoneda,fameri,fclienten,fclienterif,fclienteid,fclientetele,fbase1,fiva1,fvaliv1,fcondicion,fvencimiento,fhora,fpdesc,fprec,fespec) values" &
                         "(curdate(),1,'00000001','FCT',34.8,'Bs',1,'CLIENTE PRUEBA','V12345678',1,'0212',30,4.8,16,'CONTADO','','10:00',0,0,0)," &
                         "(curdate(),2,'00000001','NTE',23.2,'Bs',1,'CLIENTE PRUEBA','V12345678',1,'0212',20,3.2,16,'CREDITO','','11:00',0,0,0);" &
                         "insert into docventas(dv_code,dv_details,dv_qty,dv_dateseals,dv_freenow,dv_idpedido,dv_priceunit,dv_taxid,dv_taxvalue,dv_costo,dv_tasac1) values" &
                         "('1001','TORNILLO',2,curdate(),0,1,10,1,0,5,1),('1002','TUERCA',2.5,curdate(),0,1,4,1,0,2,1),('1001','TORNILLO',2,curdate(),3,2,10,1,0,5,1)")
        End Using
        ModMain.Ser_localHost = "127.0.0.1"
        ModMain.UserDordaBexRoot = "root_admin"
        ModMain.PassDordaBexRoot = "secret"
        ModMain.DBGlobal = Base
        Global.Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Hoy
    End Sub

    Private Shared Sub Ejecutar(cn As MySqlConnection, sql As String)
        Using cmd As New MySqlCommand(sql, cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function Leer(sql As String) As Object
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Return New MySqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    Private Shared Function Llamar(objeto As Object, metodo As String, ParamArray args() As Object) As Object
        Return objeto.GetType.GetMethod(metodo, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(objeto, args)
    End Function

    <Fact>
    Public Sub AnInvoiceFoundByItsNumberIsReturnedInPartOnACreditNote()
        ' Devolucion's search by invoice number, then one of the two screws onto the credit note.
        Assert.True(ModMain.MostrarMyDocumento("", "00000001", "FCT", Hoy, True, 0))
        Dim Emite = Global.Selvitix.My.MyProject.Forms.Emisiones
        Assert.Equal(2, Emite.db1.Rows.Count)
        Assert.Equal("FCT", Emite.ltipo.Text)
        Emite.Show()
        Emite.AgregaraNota(0, 1, False)
        Assert.Equal(1, Emite.Db2.Rows.Count)
        Assert.Equal(1.0, CDbl(Emite.Db2.Item(0, 0).Value))
        Assert.Equal(1.0, CDbl(Emite.db1.Item(30, 0).Value))
        ' Two more than the one screw left are refused in the quantity box, and the note stays as it is.
        Dim Caja = Global.Selvitix.My.MyProject.Forms.empaque
        Caja.myWay(1) : Caja.txtexistencia.Tag = 0 : Caja.txtexistencia.Text = 2
        Caja.Show()
        Dim Avisos As List(Of String) = Avisar(Sub() Caja.btnaceptar.PerformClick())
        Caja.Close()
        Assert.Equal({"Cantidad incorrecta"}, Avisos)
        Assert.Equal(1, Emite.Db2.Rows.Count)
        ' The refund's payment slots are laid out before the note is issued.
        Emite.EsquemadePagoDevolAnul()
        Emite.Close()
    End Sub

    <Fact>
    Public Sub AnInvoicesSurchargeIsAddedToItsTotalAndToTheNoteThatReturnsItWhole()
        ' Invoice 00000001 (30 + 16 %) stored with a 10 % surcharge: 33 + 5,28.
        ModMain.DecTot = 2 : ModMain.Iva1 = 16
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "update ventas set fprec=10 where ftipo='FCT'")
        End Using
        Assert.True(ModMain.MostrarMyDocumento("", "00000001", "FCT", Hoy, True, 0))
        Dim Emite = Global.Selvitix.My.MyProject.Forms.Emisiones
        Assert.Equal(38.28, CDbl(Emite.lblTotalVenta.Text), 2)
        Emite.Show()
        Emite.AgregaraNota(0, 0, True)
        Assert.Equal(38.28, CDbl(Emite.LblTotalNota.Text), 2)
        Emite.Close()
    End Sub

    <Fact>
    Public Sub TheReturnSearchByInvoiceNumberOpensTheDocumentScreen()
        ' Devolucion, modal as Seguridad shows it, searches invoice 00000001 and opens Emisiones on it.
        Dim Emite = Global.Selvitix.My.MyProject.Forms.Emisiones
        Dim Abierto As String = ""
        AddHandler Emite.Shown, Sub()
                                    Abierto = Emite.ldoc.Text
                                    Emite.BeginInvoke(New Action(AddressOf Emite.Close))
                                End Sub
        Dim Busca = Global.Selvitix.My.MyProject.Forms.Devolucion
        AddHandler Busca.Shown, Sub()
                                    Busca.RadioButton2.Checked = True
                                    Busca.txtnum.Text = "00000001"
                                    Busca.BeginInvoke(New Action(AddressOf Busca.btnfind.PerformClick))
                                End Sub
        Busca.ShowDialog()
        Assert.Equal("00000001", Abierto)
    End Sub

    <Fact>
    Public Sub ADeliveryNoteToInvoiceIsListedAndOpened()
        Using f As New PorFacturar
            f.Show()
            Assert.Equal(1, f.db1.Rows.Count)
            Assert.Equal(2, CInt(f.db1.Item(5, 0).Value))
            f.Close()
        End Using
        Assert.True(ModMain.MostrarMyDocumento("2", "", "NTE", Hoy, False, 0))
        Dim Emite = Global.Selvitix.My.MyProject.Forms.Emisiones
        Assert.Equal("NTE", Emite.ltipo.Text)
        Assert.Equal(1, Emite.db1.Rows.Count)
        ' Facturar (TofacturarNTE) on the fiscal printer: the invoice takes the number the printer hands.
        ModMain.ImpFact.Length = 0 : ModMain.ImpFact.Append("Impresora Fiscal BIXOLON SRP-350")
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM1")
        ModMain.RifEmpresa.Length = 0 : ModMain.RifEmpresa.Append("J000000000")
        ModMain.Pfiscal = True
        ModMain.NFacturaGeneral = ""
        Dim Ceros As String = String.Join("!->", Enumerable.Repeat("0", 12))
        Try
            Assert.True(Emite.FacturarNTEaFCT(True, "Bs", 1, 1, Ceros, Ceros, Ceros, Ceros))
        Finally
            ModMain.Pfiscal = False : ModMain.ImpFact.Length = 0
        End Try
        Dim Numero As String = ModMain.NFacturaGeneral
        Assert.True(Val(Numero) > 0)
        Assert.Equal(1L, CLng(Leer("select count(*) from ventas where ftipo='FCT' and fnumero='" & Numero & "'")))
        Assert.Equal("DOCUMENTO PROCESADO Factura " & Numero, Leer("select fclientetele from ventas where ftipo='NTE'"))
    End Sub

    <Fact>
    Public Sub AQuoteOfTwoItemsWithADiscountIsSavedAndWrittenToPdf()
        Dim Carpeta As String = CarpetaDeDatos("docjobs", "Presupuestos") & "Base" & Path.DirectorySeparatorChar
        Using f As New Presupuestos
            f.IniciarGrid()
            f.AddGridItem(2, "1001", "TORNILLO", 10, 10, 20, ModMain.DevTaxNameSTR(1), "UNI", 0, "", 1, "", 0, 0, "", "", 0, 0)
            f.AddGridItem(3, "1002", "TUERCA", 4, 4, 12, ModMain.DevTaxNameSTR(1), "UNI", 0, "", 1, "", 0, 0, "", "", 0, 0)
            f.lbldpor.Text = "10"
            f.AutosumaFac()
            Assert.True(CBool(Llamar(f, "GuardarPresup", f.DBItems, 0)))
            Dim Numero As String = f.lblpresupuestonro.Text
            Assert.True(File.Exists(Carpeta & "Presupuestos" & Path.DirectorySeparatorChar & Numero & ".Ste"))
            ' Reopened, the quote keeps its two lines and its discount.
            f.lbldpor.Text = "0"
            Assert.True(CBool(Llamar(f, "AbrirPresupuesto", Numero, False)))
            Assert.Equal(2, f.DBItems.Rows.Count)
            Assert.Equal("10", f.lbldpor.Text)
            Dim Pdf As String = Carpeta & "Presupuesto" & Numero & ".pdf"
            Assert.True(CBool(Llamar(f, "MyPagina_PDF", Pdf)))
            ' Written whole and let go of, so it can be opened or sent at once.
            Dim Texto As String = File.ReadAllText(Pdf)
            Assert.StartsWith("%PDF", Texto)
            Assert.EndsWith("%%EOF" & vbLf, Texto)
        End Using
    End Sub

    <Fact>
    Public Sub AQuoteWhoseFirstPageEndsOnAWrappedDescriptionGoesOnToASecondPage()
        ' Ten lines a page (the default layout); the tenth item's description wraps onto an eleventh
        ' line, so the eleventh item goes on a second page, in both quote layouts.
        CarpetaDeDatos("docjobs", "Servicios")
        For Each Modelo In {"Tipo 1", "Tipo 3"}
            Assert.Equal({10, -1}, PaginasDelPresupuesto(Modelo))
        Next
    End Sub

    ' Prints an eleven-item quote in the given layout through its own page routine.
    Private Shared Function PaginasDelPresupuesto(Modelo As String) As Integer()
        Using f As New Presupuestos
            f.IniciarGrid()
            For i As Integer = 1 To 11
                f.AddGridItem(1, "1001", If(i = 10, StrDup(80, "T"), "TORNILLO"), 10, 10, 10, ModMain.DevTaxNameSTR(1), "UNI", 0, "", 1, "", 0, 0, "", "", 0, 0)
            Next
            Dim Fac As New Facturacion
            ' No printer is assigned: its print dialog is cancelled, and the quote is set up unprinted.
            Responder(System.Windows.Forms.DialogResult.Cancel, Sub() Fac.PresupuestoMake("1", Modelo, "", "", f.DBItems, 110, 110, 0, 0, 0, 0, False, "CLIENTE PRUEBA", "V12345678", "CARACAS", "0212",
                Hoy, Hoy, "", "", "", 0, "", 0, 110, 0, 0, 0, 0, 17.6, 0, 0, "Bs", 1, 1, 0, 0, False))
            Return PaginasImpresas(Fac, If(Modelo = "Tipo 1", "ElpresuPuesto", "ElpresuPuestoB"))
        End Using
    End Function

    <Fact>
    Public Sub TheSerialSheetPutsFiveSerialsOnALineForEachItem()
        ' The first item's three serials take part of a line; the second item's six still go five and one.
        Dim db As New System.Windows.Forms.DataGridView
        For c As Integer = 0 To 10
            db.Columns.Add(CStr(c), CStr(c))
        Next
        db.Rows.Add("2", "1001", "TORNILLO", "", "", "", "", "", "", "", "A1#A2#A3#")
        db.Rows.Add("6", "1002", "TUERCA", "", "", "", "", "", "", "", "B1#B2#B3#B4#B5#B6#")
        Dim Fac As New Facturacion
        Responder(System.Windows.Forms.DialogResult.OK, Sub() Fac.HojadeSeriales("1", "", "", db, "CLIENTE PRUEBA", "V12345678", "CARACAS", "0212", Hoy))
        Dim Hoja = CType(GetType(Facturacion).GetField("Objtt1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Fac), System.Windows.Forms.ListBox)
        Dim Seriales = Hoja.Items.Cast(Of Object).Select(Function(l) Split(l.ToString, "S/N:").Length - 1).Where(Function(n) n > 0)
        Assert.Equal({3, 5, 1}, Seriales)
    End Sub

    <Fact>
    Public Sub ACustomersConsignmentIsFoundWithTheLinesOfItsOrder()
        ' A new consignment's customer, picked in the customers' list, stays on the screen.
        Using l As New listaClientes
            l.chkopcion.Text = "Agregar Resultados a Consignaciones" : l.chkopcion.Checked = True
            l.Show()
            Assert.Equal(1, l.BuscarClientes("CLIENTE"))
            l.btnadd.PerformClick()
        End Using
        Assert.Equal("1", Global.Selvitix.My.MyProject.Forms.Consignac.lblidcliente.Text)
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into listaconsignaciones(c_idpedido,c_custum,c_rifcustum,c_id,c_total,c_fechasince,c_idcustum,c_status) values(5,'CLIENTE PRUEBA','V12345678',1,32,curdate(),1,0);" &
                         "insert into pedidos(jid,jfecha,jcant,jcode,jdescribe,jprecio,jsub_total,jiva,jmedida) values(5,curdate(),2,'1001','TORNILLO',10,20,1,'UNI'),(5,curdate(),3,'1002','TUERCA',4,12,1,'UNI')")
        End Using
        Using f As New Consignac
            Assert.False(f.FindConsignacPorIDcliente(2))
            Assert.True(f.FindConsignacPorIDcliente(1))
            Assert.Equal("5", f.lblpedidoid.Text)
            Assert.Equal("CLIENTE PRUEBA", f.lblcliente.Text)
            Assert.Equal(2, f.Db1.Rows.Count)
            Assert.True(f.TlKillConsigna.Enabled)
        End Using
    End Sub
    <Fact>
    Public Sub PartOfAConsignedLineMovedToTheOrderKeepsItsUnitCost()
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into listaconsignaciones(c_idpedido,c_custum,c_rifcustum,c_id,c_total,c_fechasince,c_idcustum,c_status) values(5,'CLIENTE PRUEBA','V12345678',1,20,curdate(),1,0);" &
                         "insert into pedidos(jid,jfecha,jcant,jcode,jdescribe,jprecio,jsub_total,jiva,jmedida,jcosto) values(5,curdate(),2,'1001','TORNILLO',10,20,1,'UNI',5)")
        End Using
        Using f As New Consignac
            Assert.True(f.FindConsignacPorIDcliente(1))
            ModMain.ELocal_inicia(f.db2)
            ' One of the two screws goes to the sales order; both lines cost 5 a unit.
            f.AgregaraPedido(0, 1, False)
            Assert.Equal(1.0, CDbl(f.Db1.Item(0, 0).Value))
            Assert.Equal(5.0, CDbl(f.Db1.Item(11, 0).Value))
            Assert.Equal(5.0, CDbl(f.db2.Item(11, 0).Value))
        End Using
    End Sub

    <Fact>
    Public Sub ACreditNoteIssuedOnTheFiscalPrinterIsStoredUnderTheNumberItTook()
        ' Devolucion's invoice 00000001 returned whole as a balance in the customer's favour, then Aplicar (NCREDITOLegal).
        Assert.True(ModMain.MostrarMyDocumento("", "00000001", "FCT", Hoy, True, 0))
        Dim Emite = Global.Selvitix.My.MyProject.Forms.Emisiones
        Emite.Show()
        Emite.AgregaraNota(0, 0, True)
        Emite.AutosumaEmisiones()
        Emite.AdjudicarMedio(5, 0)
        Emite.SumaPagos()
        ModMain.ImpFact.Length = 0 : ModMain.ImpFact.Append("Impresora Fiscal BIXOLON SRP-350")
        ModMain.PFpuerto.Length = 0 : ModMain.PFpuerto.Append("COM1")
        ModMain.RifEmpresa.Length = 0 : ModMain.RifEmpresa.Append("J000000000")
        ModMain.prohibirfact = True
        ModMain.NCreditoGeneral = ""
        Dim Avisos As List(Of String)
        Try
            Avisos = Avisar(Sub() Llamar(Emite, "NCREDITOLegal"))
        Finally
            ModMain.ImpFact.Length = 0 : ModMain.prohibirfact = False
        End Try
        Assert.Equal({"Notas de credito"}, Avisos)
        Dim Numero As String = ModMain.NCreditoGeneral
        Assert.True(Val(Numero) > 0)
        Assert.Equal(1L, CLng(Leer("select count(*) from ventas where ftipo='NCD' and fnumero='" & Numero & "'")))
    End Sub

    <Fact>
    Public Sub ALetterOrderWhoseWrappedDescriptionPassesThePageLimitGoesOnToASecondPage()
        Entorno.CarpetaDeDatos("pedido_carta")
        ' A page of two lines; the second row's description wraps and takes the count to three.
        Dim ped As New Facturacion
        ped.Plt_Opciones(42) = 40 : ped.Plt_Opciones(47) = 9 : ped.Plt_Opciones(48) = 8
        Dim db As New System.Windows.Forms.DataGridView
        For c As Integer = 0 To 23
            db.Columns.Add(c.ToString, c.ToString)
        Next
        For Each d In {"TORNILLO", New String("D"c, 50), "TUERCA"}
            db.Rows.Add("1", "1001", d)
        Next
        db.AllowUserToAddRows = False
        Dim Campo = Function(n As String) GetType(Facturacion).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic)
        Campo("MaxItems").SetValue(ped, 2) : Campo("MaximoTotal").SetValue(ped, 2) : Campo("Objtt").SetValue(ped, db)
        ' The first page stops after the wrapped row; the last row goes on a second page.
        Assert.Equal({2, -1}, PaginasImpresas(ped, "PedidoCarta"))
    End Sub

    <Fact>
    Public Sub ALetterOrderWhoseLayoutHoldsNoItemLinesPrintsARowAPageAndEnds()
        Entorno.CarpetaDeDatos("pedido_carta_cero")
        ' A layout saved with 0 item lines a page, as its designer allows: three short rows.
        Dim ped As New Facturacion
        ped.Plt_Opciones(42) = 40 : ped.Plt_Opciones(47) = 9 : ped.Plt_Opciones(48) = 8
        Dim db As New System.Windows.Forms.DataGridView With {.ColumnCount = 24, .AllowUserToAddRows = False}
        For Each d In {"TORNILLO", "TUERCA", "ARANDELA"}
            db.Rows.Add("1", "1001", d)
        Next
        Dim Campo = Function(n As String) GetType(Facturacion).GetField(n, BindingFlags.Instance Or BindingFlags.NonPublic)
        Campo("MaxItems").SetValue(ped, 0) : Campo("MaximoTotal").SetValue(ped, 2) : Campo("Objtt").SetValue(ped, db)
        Assert.Equal({1, 2, -1}, PaginasImpresas(ped, "PedidoCarta"))
    End Sub

    ' The captions of the message boxes that accion opens, each closed as it opens.
    Private Shared Function Avisar(accion As Action) As List(Of String)
        Dim Avisos As New List(Of String)
        Using t As New System.Windows.Forms.Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   For Each f In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
                                       If f.GetType().Name.Contains("MessageBox") Then Avisos.Add(f.Text) : f.Close()
                                   Next
                               End Sub
            t.Start()
            accion()
        End Using
        Return Avisos
    End Function

    <Fact>
    Public Sub AQuoteLineTakenFromADepotGoesOntoItsOrderAndLeavesThatDepot()
        ' The screws stand in depot 1; two of them, quoted from there, go onto order 7.
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "update productos set pdeposito1=50 where pcode='1001'")
        End Using
        Using f As New Presupuestos
            Assert.True(CBool(Llamar(f, "IncluirInProductos", 7, "1001", 10.0, 2.0, 0.0, "", 1.0, "", "", 0, 0, CByte(1))))
        End Using
        Assert.Equal(1L, CLng(Leer("select count(*) from pedidos where jid=7 and jcode='1001'")))
        Assert.Equal(48.0, CDbl(Leer("select pdeposito1 from productos where pcode='1001'")))
    End Sub

    <Fact>
    Public Sub AWebOrderLineAtTheFifthPriceKeepsThatPrice()
        ' The screw's prices are 10 and, fifth, 7, both without tax; a web order line at 7 stays at 7.
        ModMain.YesIva = False : ModMain.PvpEnOtraMOneda = False : ModMain.DecTot = 2
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "update productos set pventa5=7 where pcode='1001'")
        End Using
        Using f As New PedidosRemotos
            Assert.True(CBool(Llamar(f, "Add_productos", 8, "1001", 7.0, 1.0, 0, 1, "", 1.0)))
        End Using
        Assert.Equal(7.0, CDbl(Leer("select jprecio from pedidos where jid=8")))
    End Sub

    <Fact>
    Public Sub AWebOrderLineLargerThanItsStockIsNotCountedAsCovered()
        ' 150 screws against the 100 in stock, 2 nuts against 100: one line of the two is covered,
        ' so processing the order warns that stock falls short.
        Using f As New PedidosRemotos
            f.Db2.ColumnCount = 8
            f.Db2.Rows.Add("1001", "", "", 10, 150)
            f.Db2.Rows.Add("1002", "", "", 4, 2)
            f.SumarPedidos()
            Assert.Equal({"1", "2"}, {f.Tl1.Text, f.Tl2.Text})
        End Using
    End Sub

    <Fact>
    Public Sub AWebOrderLineOfAProductInBatchesTakesTheBatchPicked()
        ' The screw is kept in batches, ten in batch L-001: its window opens, the batch is picked and two of it added.
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "update productos set ploteis=1 where pcode='1001'; insert into lotes(lpcode,lpcombo,lpvence,lexiste) values('1001','L-001','2027-12-31',10)")
        End Using
        Dim Pulsado As Boolean = False
        Dim t As New System.Windows.Forms.Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In System.Windows.Forms.Application.OpenForms.OfType(Of LotesAdd).ToList()
                                   If Pulsado Then f.Close() : Continue For
                                   Pulsado = True
                                   Llamar(f, "LaAccion")
                                   f.txtexist.Text = "2"
                                   f.btnadd.PerformClick()
                               Next
                           End Sub
        t.Start()
        Try
            Assert.True(CBool(Llamar(Global.Selvitix.My.MyProject.Forms.PedidosRemotos, "Add_productos", 9, "1001", 10.0, 1.0, 0, 1, "", 1.0)))
        Finally
            t.Dispose()
        End Try
        Assert.Equal("L-001|2", CStr(Leer("select concat(jlote,'|',jcant) from pedidos where jid=9")))
        Assert.Equal(8.0, CDbl(Leer("select lexiste from lotes where lpcombo='L-001'")))
    End Sub

    <Fact>
    Public Sub ASerialTypedInLowerCaseOnAReturnLeavesOnlyTheOthersUnreturned()
        Dim Emite = Global.Selvitix.My.MyProject.Forms.Emisiones
        Using f As New Seriales
            ' As Emisiones opens it for a returned line of one unit whose sale listed two serials.
            f.Text = "Devolver Seriales Seleccionados"
            f.lblcuantoss.Text = "1"
            f.textbox1.Tag = "SN001#SN002#"
            f.textbox1.Text = "sn001"
            Llamar(f, "Textbox1_KeyPress", f.textbox1, New System.Windows.Forms.KeyPressEventArgs(Chr(13)))
            Llamar(f, "Btnaccetp_Click", f.Btnaccetp, EventArgs.Empty)
        End Using
        Assert.Equal("SN001#", Emite.lblbucleserial.Tag)
        Assert.Equal("SN002#", Emite.lblbucleserial.Text)
    End Sub
End Class
