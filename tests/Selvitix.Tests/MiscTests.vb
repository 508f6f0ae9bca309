Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports Selvitix

' Misceláneos: the dispatch validator, the SMS gateway call and the e-mail with an
' attachment, on the schema the program ships loaded into selvitix_misc_db; the SMS gateway and the
' SMTP server are small stand-ins on loopback that the call is pointed at, as the settings would.
Public Class MiscTests
    ''' <summary>
    ''' Every test works on this one database, which the constructor drops and rebuilds, so rows
    ''' inserted by one test never reach another.
    ''' </summary>
    Private Const Base As String = "selvitix_misc_db"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so this runs before every test: it points the
    ''' program's connection settings at the local server and loads the shipped schema into an empty
    ''' database.
    ''' </summary>
    Public Sub New()
        ' Spanish culture gives the decimal comma the assertions expect, as in "134,56" or "6,00",
        ' and the dd/MM/yyyy dates written into the labels.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        ModMain.Ser_localHost = "localhost"
        ModMain.UserDordaBexRoot = "root_admin"
        ModMain.PassDordaBexRoot = "secret"
        ' DBGlobal names the database that the program's own connections use; it must match Base,
        ' or the forms would read a different schema from the one rebuilt here.
        ModMain.DBGlobal = Base
        ' This runs without a database in the connection string, because the database does not
        ' exist yet when CREATE DATABASE is sent.
        Ejecutar("DROP DATABASE IF EXISTS " & Base & "; CREATE DATABASE " & Base, False)
        Using con As New MySqlConnection(Cadena(True))
            ' MySqlScript runs the file as a series of statements, so a schema file with many
            ' CREATE statements loads in one call.
            Call New MySqlScript(con, File.ReadAllText(Path.Combine(Fuente(), "Database", "selvitix.sql"))).Execute()
        End Using
    End Sub

    ''' <summary>
    ''' The credentials must match the ModMain values set in the constructor. conBase False leaves
    ''' the database out, which is needed only while the database is being created.
    ''' </summary>
    Private Shared Function Cadena(conBase As Boolean) As String
        Return "server=localhost;user id=root_admin;password=secret" & If(conBase, ";database=" & Base, "")
    End Function

    ''' <summary>
    ''' Runs one statement on its own connection and returns the first column of the first row.
    ''' Inserts and updates return Nothing, and count(*) comes back as a 64-bit integer, hence the
    ''' 1L and CLng in the assertions.
    ''' </summary>
    Private Shared Function Ejecutar(sql As String, Optional conBase As Boolean = True) As Object
        Using con As New MySqlConnection(Cadena(conBase))
            con.Open()
            Return New MySqlCommand(sql, con).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub TheValidatorValidatesTheDaysOrderOnceAndRefusesItAgain()
        ' The order below is dated on the same day as the cash date in this label.
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "14/12/2026"
        Ejecutar("INSERT INTO ventas(fpedid,fdate,ftipo) VALUES(5,'2026-12-14','FCT')")
        Using f As New ValidadorDocumentos
            ' The scanned code ends in a check digit: "55" is order 5.
            Assert.True(f.FindCode("55"))
            Assert.Equal("Documento Validado Ok", f.LblDiga.Text)
            ' One checkinvoice row for order 5 is what lets the second scan be refused as already
            ' validated.
            Assert.Equal(1L, CLng(Ejecutar("select count(*) from checkinvoice where cpedid=5")))
            Assert.False(f.FindCode("55"))
            Assert.Equal("Documento Previamente validado", f.LblDiga.Text)
            Assert.False(f.FindCode("66"))
            Assert.Equal("Documento No encontrado", f.LblDiga.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnSmsReachesTheGatewayAndItsAnswerIsRead()
        ' The port is free at this moment, but it is released before the listener below claims it.
        Dim puerto As Integer = PuertoLibre()
        Dim recibido As String = ""
        Using gateway As New HttpListener
            gateway.Prefixes.Add("http://127.0.0.1:" & puerto & "/sms/")
            gateway.Start()
            ' GetContext blocks until one request arrives, so this thread serves exactly one SMS
            ' call and then ends.
            Dim atiende As New Thread(Sub()
                                          Dim ctx = gateway.GetContext()
                                          recibido = New StreamReader(ctx.Request.InputStream).ReadToEnd()
                                          ' The gateway's reply body; the test expects
                                          ' EnviarSMSDone to read it as a successful send.
                                          Dim cuerpo = Text.Encoding.UTF8.GetBytes("200 / 1")
                                          ctx.Response.OutputStream.Write(cuerpo, 0, cuerpo.Length)
                                          ctx.Response.Close()
                                      End Sub)
            atiende.Start()
            ' Provider index 1 is the one whose requests go to the URL given; index 0 is used
            ' below as a provider that sends nothing.
            Dim proveedor As String = New Prod_listados().DevSMSProvidersSTR(1)
            ' The number is passed with a comma and a semicolon in it; the body check below
            ' expects only its digits, "04145551234".
            Assert.True(New SmsSMsg().EnviarSMSDone("Su pedido está listo", proveedor, "tienda", "http://127.0.0.1:" & puerto & "/sms/", "clave", "0414,555;1234"))
            ' Join waits at most five seconds, so a call that never arrives lets the assertions
            ' fail instead of hanging the test.
            atiende.Join(5000)
        End Using
        ' recibido is read only after Join, once the listener thread has written it.
        Assert.StartsWith("phonenumber=04145551234&Text=", recibido)
        Assert.EndsWith("&user=tienda&password=clave", recibido)
        ' Another provider name sends nothing.
        Assert.False(New SmsSMsg().EnviarSMSDone("x", New Prod_listados().DevSMSProvidersSTR(0), "u", "http://127.0.0.1:" & puerto & "/sms/", "p", "1"))
    End Sub

    <Fact>
    Public Sub AnEmailWithAnAttachmentReachesTheSmtpServerOfTheMailSetupAndNoneGoesWithoutRecipient()
        ' A unique folder per run, with a trailing "/" because the paths below are joined by plain
        ' concatenation.
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "selvitix_misc_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(carpeta & "Base/Data")
        ' RutaMain is a StringBuilder shared by the program, so it is emptied before the new
        ' folder is appended.
        ModMain.RutaMain.Length = 0 : ModMain.RutaMain.Append(carpeta)
        ModMain.EmpFolder = "Base\"
        File.WriteAllText(carpeta & "factura5.txt", "Factura 5")
        ' Port 0 lets the system pick a free port. The listener stays open, so the port cannot be
        ' taken before the mail is sent.
        Dim servidor As New TcpListener(IPAddress.Loopback, 0)
        servidor.Start()
        Dim puerto As Integer = CType(servidor.LocalEndpoint, IPEndPoint).Port
        Dim correo As New Correo
        ' As the mail setup saves it: sender|server|port|user|password|default recipient|SSL.
        Assert.True(correo.Save_Correo("ventas@empresa.example|127.0.0.1|" & puerto & "|u|p|gerencia@empresa.example|False"))
        Dim recibido As New Text.StringBuilder
        ' The thread accepts one connection only, so it must still be waiting when the second
        ' click sends the mail.
        Dim atiende As New Thread(Sub() SmtpUnMensaje(servidor, recibido))
        atiende.Start()
        Using f As New enviarcorreo
            f.TextBox1.Text = "Factura 5" : f.TextBox2.Text = carpeta & "factura5.txt" : f.TextBox3.Text = "Adjunto su factura"
            ' Without a recipient the form refuses: nothing reaches the server, not even for the setup's recipient.
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.btnenviar.PerformClick())
            ' The first click is expected to leave the buffer empty, meaning no SMTP session was
            ' opened at all.
            Assert.Equal("", recibido.ToString)
            f.txtrecip.Text = "cliente@correo.example"
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.btnenviar.PerformClick())
        End Using
        ' The server thread ends after QUIT or when the client closes; the join bounds that wait
        ' to five seconds.
        atiende.Join(5000)
        servidor.Stop()
        Dim texto As String = recibido.ToString
        ' These lines are the client's own SMTP commands, recorded word for word by SmtpUnMensaje.
        Assert.Contains("MAIL FROM:<ventas@empresa.example>", texto)
        Assert.Contains("RCPT TO:<cliente@correo.example>", texto)
        ' The attachment's file name appears in the recorded DATA section among the MIME headers.
        Assert.Contains("factura5.txt", texto)
    End Sub

    ' The SMTP stand-in: answers one session and keeps what the client wrote.
    Private Shared Sub SmtpUnMensaje(servidor As TcpListener, recibido As Text.StringBuilder)
        ' One client, one session: after this connection closes, the sub returns and the thread
        ' ends.
        Using cliente = servidor.AcceptTcpClient(), flujo = cliente.GetStream()
            ' AutoFlush sends each reply at once, since the client waits for it before writing
            ' again, and SMTP lines end in CRLF.
            Dim lector As New StreamReader(flujo), escritor As New StreamWriter(flujo) With {.AutoFlush = True, .NewLine = vbCrLf}
            ' The client waits for a 220 greeting before sending its first command.
            escritor.WriteLine("220 stand-in")
            ' True between DATA and the lone "." that ends the message, while lines are message
            ' content and get no reply.
            Dim enDatos As Boolean = False
            Do
                ' Nothing means the client closed the connection without QUIT, which also ends the
                ' loop.
                Dim linea As String = lector.ReadLine()
                If linea Is Nothing Then Exit Do
                ' Every line is kept, commands and message body alike, which is how the
                ' attachment's name can be found afterwards.
                recibido.AppendLine(linea)
                If enDatos Then
                    ' Only a line holding just "." ends the message body; the client expects 250
                    ' after it.
                    If linea = "." Then enDatos = False : escritor.WriteLine("250 queued")
                ElseIf linea.StartsWith("DATA") Then
                    ' 354 tells the client to start sending the message body.
                    enDatos = True : escritor.WriteLine("354 go on")
                ElseIf linea.StartsWith("QUIT") Then
                    ' QUIT is answered with 221, then the loop ends and the connection is closed.
                    escritor.WriteLine("221 bye") : Exit Do
                Else
                    ' Every other command, such as EHLO, MAIL FROM or RCPT TO, gets a plain 250. A
                    ' one-line EHLO reply lists no extensions.
                    escritor.WriteLine("250 ok")
                End If
            Loop
        End Using
    End Sub

    <Fact>
    Public Sub ACouponAppliedAtPaymentReachesTheStoredSaleAndIsUsedOnce()
        ' The order numbers come from seed.sql's rows.
        Sembrar()
        ' Price 10 with tax code 1, and stock 10 so the sale can take the product.
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pexiste,pventa1,piva,pden) VALUES('100','CABLE UTP CAT6',10,10,1,0)")
        ' As CuponOferta saves it: a single-use coupon of 10 % for March.
        Ejecutar("INSERT INTO promoting(ppcod,ppromo,ppcount,pdateini,pdateend,ppclass,ppmount) VALUES('PROMO10','Marzo',0,'2026-03-01','2026-03-31',0,10)")
        ' The cash date set here falls inside the coupon's validity window.
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Selvitix.My.MyProject.Forms.Main.lblhora.Text = "10:30:00"
        ' The coupon form writes into the sales screen the program keeps open.
        Dim f As ventas = Selvitix.My.MyProject.Forms.ventas
        ' The sales screen changes DecTot when it loads, so the value is saved here and restored
        ' at the end.
        Dim decimales = ModMain.DecTot
        f.Show()
        f.txtsearch.Text = "100"
        Assert.True(f.BuscaPorProductos("100"))
        f.ProMaked()
        ' The order number the screen opened for this sale, used below to find the stored row.
        Dim pedido As Integer = Val(f.lblpedido.Text)
        Dim cupon As New CuponOferAction
        cupon.TxtCupon.Text = "PROMO10"
        Responder(System.Windows.Forms.DialogResult.OK, Sub() cupon.btnaplicar.PerformClick())
        ' lbldpor is where the applied coupon's percentage appears on the sales screen.
        Assert.Equal(10.0, CDbl(f.lbldpor.Text))
        ' The invoice number ListoII will give the stored sale.
        ModMain.NFacturaGeneral = "42"
        f.ListoII("FCT", "CONTADO", 0, "05/03/2026", 0, "", "0", False)
        ' fpdesc keeps the coupon's percentage with the stored sale.
        Assert.Equal(10.0, CDbl(Ejecutar("select fpdesc from ventas where fpedid=" & pedido)))
        ' 10 less 10 %, and the tax of piva 1 (16 %).
        Assert.Equal(10.44, CDbl(Ejecutar("select ftotal from ventas where fpedid=" & pedido)), 2)
        ' Used once, it is refused.
        cupon = New CuponOferAction
        cupon.TxtCupon.Text = "PROMO10"
        Responder(System.Windows.Forms.DialogResult.OK, Sub() cupon.btnaplicar.PerformClick())
        ' A refused coupon leaves the discount label at 0.
        Assert.Equal(0.0, CDbl(f.lbldpor.Text))
        cupon.Dispose()
        f.Dispose()
        ' The sales screen loaded the decimals of seed.sql's setup; the other tests start from none.
        ModMain.DecTot = decimales
    End Sub

    <Fact>
    Public Sub AMerchantBatchCloseIsSentToTheVposServiceAndItsAnswerRead()
        Dim puerto As Integer = PuertoLibre()
        Dim recibido As String = ""
        Using vpos As New HttpListener
            ' The listener is bound to localhost on the port the merchant class is given below.
            vpos.Prefixes.Add("http://localhost:" & puerto & "/vpos/")
            vpos.Start()
            ' The stand-in of the card terminal's local service answers the close it was sent.
            Dim atiende As New Thread(Sub()
                                          Dim ctx = vpos.GetContext()
                                          recibido = New StreamReader(ctx.Request.InputStream).ReadToEnd()
                                          ' The answer carries a response code, a message and a
                                          ' batch number, which Cierre_Caja is expected to place
                                          ' in its pipe-separated result.
                                          Dim cuerpo = Text.Encoding.UTF8.GetBytes("{""codRespuesta"":""00"",""mensajeRespuesta"":""LOTE CERRADO"",""numeroLote"":""17""}")
                                          ctx.Response.OutputStream.Write(cuerpo, 0, cuerpo.Length)
                                          ctx.Response.Close()
                                      End Sub)
            atiende.Start()
            ' The port as the merchant setup file gives it.
            Dim respuesta() As String = Split(New Merchan_megasoft With {.MypuertoVpos = puerto}.Cierre_Caja(), "|")
            atiende.Join(5000)
            ' The request body must be exactly this JSON, the close action.
            Assert.Equal("{""accion"":""cierre""}", recibido)
            ' The result's first field is 200 on success, not the "00" of the JSON answer.
            Assert.Equal("200", respuesta(0))
            Assert.Equal("LOTE CERRADO", respuesta(1))
            ' The batch number is expected in field 25 of the split result.
            Assert.Equal("17", respuesta(25))
        End Using
        ' No service answering: the close is refused with the communication error, after its message box.
        Dim fallo As String = ""
        ' The listener was disposed when its Using block ended, so this second call finds no
        ' service on the port.
        Responder(System.Windows.Forms.DialogResult.OK, Sub() fallo = New Merchan_megasoft With {.MypuertoVpos = puerto}.Cierre_Caja())
        Assert.StartsWith("199|Error de Comunicación con el Servicio Merchant|", fallo)
    End Sub

    <Fact>
    Public Sub TheBpaidCustomersExportWritesTheCreationDateAsYearMonthDay()
        ' A customer created on 14/12/2012; the export is expected to write that date as 20121214.
        Ejecutar("INSERT INTO clientes(cnombre,crif,cfechainicio) VALUES('FERRETERIA LUZ','J123','2012-12-14')")
        ' A unique name in the temp folder, so each run writes a fresh file.
        Dim archivo As String = Path.Combine(Path.GetTempPath(), "selvitix_bpaid_" & Guid.NewGuid.ToString("N") & ".txt")
        Using f As New bPaid
            Assert.True(f.Customers_file("", "S1", "A1", "1", "VENDEDOR", "R1", "RUTA", archivo))
        End Using
        Assert.Contains(";20121214;", File.ReadAllText(archivo))
    End Sub

    <Fact>
    Public Sub AFormalDutyWithASemicolonIsReadWholeAndARemovalCancelledIsStillSaved()
        Dim carpeta As String = CarpetaDeDatos("deberes", "Data")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        ' The second field is quoted because it contains a semicolon, the same character that
        ' separates fields; it must come back whole.
        Dim linea As String = "False;""Libro de Ventas; Compras"";SENIAT;01/03/2026;31/03/2026;Mensual"
        File.WriteAllText(carpeta & "Base/Data/dfMain.dat", linea & vbCrLf)
        Using f As New CheckListDF
            ' The handlers are private, so they are found through reflection and called with a
            ' Nothing sender and empty arguments.
            Dim Llamar = Sub(nombre As String) GetType(CheckListDF).GetMethod(nombre, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {Nothing, EventArgs.Empty})
            Llamar("CheckListDF_Load")
            ' Cell (1, 0) is the name column of the first row, which holds the whole quoted text
            ' without its quotes.
            Assert.Equal("Libro de Ventas; Compras", CStr(f.DbFact(1, 0).Value))
            ' Remover, Cancelar, Guardar: the duty stays in the file as it was.
            Llamar("TlKill_Click")
            Llamar("TlCancel_Click")
            Llamar("TlSave_Click")
        End Using
        ' The file must still hold exactly the one original line, unchanged by the remove that was
        ' cancelled before the save.
        Assert.Equal({linea}, File.ReadAllLines(carpeta & "Base/Data/dfMain.dat"))
    End Sub

    <Fact>
    Public Sub TheNotificationsPageListsTheOutOfStockAndTheExpiredProducts()
        ' Product 200 has no stock, 300 has 3 and 400 has 9; the test expects only 200 in the
        ' out-of-stock count and 400 nowhere on the page.
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pdepartamento,pexiste,pagotado) VALUES('200','TONER NEGRO','OFICINA',0,5),('300','LECHE UHT','VIVERES',3,0),('400','CAFE','VIVERES',9,2)")
        ' The expiry date is set three days before the day the test runs, so 300 is expired
        ' whenever it runs, and it is written in dd/MM/yyyy.
        Ejecutar("UPDATE productos SET pcahonta=1,pdatevoid='" & Today.AddDays(-3).ToString("dd/MM/yyyy") & "' WHERE pcode='300'")
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "selvitix_misc_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(carpeta & "Update")
        ' RutaLocal is shared StringBuilder state: emptied, then pointed at the new folder, whose
        ' Update folder receives the page.
        ModMain.RutaLocal.Length = 0 : ModMain.RutaLocal.Append(carpeta)
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "14/12/2026"
        ' Writes the notifications page as a tdnw*.htm file in the Update folder.
        Call New Espreports().RepNoticiasfind()
        ' The page was opened in the web1 form, which is closed so it does not stay open for later
        ' tests.
        Selvitix.My.MyProject.Forms.web1.Close()
        ' Single also checks that exactly one page was written.
        Dim pagina As String = File.ReadAllText(Directory.GetFiles(carpeta & "Update", "tdnw*.htm").Single())
        Assert.Contains("Existen 1 Productos que alcanzaron la existencia agotada!", pagina)
        Assert.Contains("TONER NEGRO - OFICINA", pagina)
        Assert.Contains("LECHE UHT - VIVERES", pagina)
        Assert.Contains(">Vencido<", pagina)
        Assert.DoesNotContain("CAFE", pagina)
    End Sub

    <Fact>
    Public Sub ThePriceCheckerShowsAScannedProductInBothCurrencies()
        Sembrar()
        ' Prices shown in the other currency too (hinv19), at 40 a dollar.
        Ejecutar("UPDATE fijos SET hinv19=1 WHERE hdecov=10")
        ' Both rates are set to 40, so a price converts to dollars by dividing by 40.
        Ejecutar("UPDATE otrmoney SET vcambioa1=40,vcambiob1=40 WHERE vdecov=10")
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pventa1,piva) VALUES('7591','ACEITE 1L',116,1)")
        NuevaCarpeta()
        Dim decimales = ModMain.DecTot
        ' Reloads the setup values from the database, so the changes above take effect.
        ModMain.CargarSetupValues()
        Using f As New PriceConsulter
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.Show())
            f.txtsearch.Text = "7591"
            Pulsar(f, "Txtsearch_KeyPress", f.txtsearch)
            Assert.Equal("ACEITE 1L", f.lbldetalle.Text)
            ' 116 and its 16 % tax, and the same in dollars.
            Assert.Equal("134,56", f.lblpvp.Text)
            Assert.Equal("Precio en USD", f.Lblp1.Text)
            ' 134,56 / 40 = 3,364, shown to two decimals as 3,36.
            Assert.Equal("3,36", f.Lblotr1.Text)
        End Using
        ' CargarSetupValues changed these shared values; they are restored so later tests see them
        ' as before.
        ModMain.DecTot = decimales : ModMain.PvpEnOtraMOneda = False
    End Sub

    <Fact>
    Public Sub ADispatchListGathersTheOrdersProductsOnceAndIsSaved()
        ' Two decimals give the "6,00" of the totals line.
        ModMain.DecTot = 2
        Sembrar()
        Venta()
        Dim carpeta As String = NuevaCarpeta()
        Using f As New listadespacho
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.Show())
            f.btnnuevo.PerformClick()
            f.cmbdestino.Text = "VALENCIA" : f.cmbtransporte.Text = "CAMION 01" : f.cmbacargo.Text = "JOSE"
            ' The same order is entered twice; only the first time may it join the list.
            For vez As Integer = 1 To 2
                f.TxtpedidoNro.Text = "7"
                Pulsar(f, "TxtpedidoNro_KeyPress", f.TxtpedidoNro)
                ' The second time the order is in the list already: refused with a message.
                Responder(System.Windows.Forms.DialogResult.OK, Sub() f.btnagree.PerformClick())
            Next
            Assert.Equal(1, f.Dbdocus.Rows.Count)
            ' Cell (0, 0) of the products grid is the quantity of product 300: 1 + 2 from order
            ' 7's two lines.
            Assert.Equal(3.0, CDbl(f.Dbproductos.Item(0, 0).Value))
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.cmdsalvar.PerformClick())
            ' "Exportar" › "Lista" of the saved list: its totals line carries the documents' amount.
            GuardarComo(carpeta & "docs.txt", Sub() f.ListaToolStripMenuItem.PerformClick())
            ' The totals line carries 6, the ftotal of invoice 101, separated by a tab.
            Assert.Equal("TOTALES " & vbTab & "6,00", File.ReadAllLines(carpeta & "docs.txt").Last())
        End Using
        ' The saved list is the one ld*.pp1 file in the Despachos folder under the company folder.
        Dim lista() As String = File.ReadAllLines(Directory.GetFiles(carpeta & "Base/Clientes/Despachos", "ld*.pp1").Single())
        ' The header line: "*", the list number, then destination, person in charge and transport,
        ' joined by "^".
        Assert.Matches("^\*\d+\^VALENCIA\^JOSE\^CAMION 01\^", lista(0))
        ' A document line starts with "{", then the date, the order number and the document as
        ' type and number.
        Assert.StartsWith("{14/12/2026" & vbTab & "7" & vbTab & "FCT-101", lista(1))
        ' A product line starts with "}", then the quantity 3 and the code 300.
        Assert.StartsWith("}3" & vbTab & "300" & vbTab, lista(2))
    End Sub

    <Fact>
    Public Sub ADocumentTakenOffTheDispatchListTakesItsProductsWithIt()
        Sembrar()
        Venta()
        ' A second invoice, order 9, with 4 of product 300.
        Ejecutar("INSERT INTO ventas(fpedid,fnumero,fdate,ftipo,fclienten,ftotal,fameri,fcondicion) VALUES(9,'102','2026-12-14','FCT','JOSE DIAZ',8,1,'CONTADO')")
        Ejecutar("INSERT INTO docventas(dv_idpedido,dv_code,dv_details,dv_qty,dv_dateseals,dv_freenow,dv_cce,dv_priceunit,dv_qtyemp) VALUES(9,'300','LECHE UHT',4,'2026-12-14',0,0,2,1)")
        NuevaCarpeta()
        Using f As New listadespacho
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.Show())
            f.btnnuevo.PerformClick()
            For Each pedido In {"7", "9"}
                f.TxtpedidoNro.Text = pedido
                Pulsar(f, "TxtpedidoNro_KeyPress", f.TxtpedidoNro)
                f.btnagree.PerformClick()
            Next
            Assert.Equal(2, f.Dbdocus.Rows.Count)
            ' Both documents' product 300 is gathered into one row: 3 + 4 = 7.
            Assert.Equal(7.0, CDbl(f.Dbproductos.Item(0, 0).Value))
            ' The second document (FCT-102) picked and taken off: its 4 go with it.
            f.Dbdocus.CurrentCell = f.Dbdocus.Item(0, 1)
            ' Hacer is private, so it is called through reflection after the row has been
            ' selected.
            GetType(listadespacho).GetMethod("Hacer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            f.btndevol1.PerformClick()
            Assert.Equal(1, f.Dbdocus.Rows.Count)
            ' Column 2 holds the document as type and number, so FCT-101 is the one left.
            Assert.Equal("FCT-101", f.Dbdocus.Item(2, 0).Value)
            ' Removing FCT-102 takes its 4 away: 7 − 4 = 3.
            Assert.Equal(3.0, CDbl(f.Dbproductos.Item(0, 0).Value))
        End Using
    End Sub

    <Fact>
    Public Sub ADocumentWhoseLineHasNoQuantityPerPackageJoinsTheDispatchListWithOne()
        Sembrar()
        Ejecutar("INSERT INTO ventas(fpedid,fnumero,fdate,ftipo,fclienten,ftotal,fameri,fcondicion) VALUES(9,'102','2026-12-14','FCT','JOSE DIAZ',8,1,'CONTADO')")
        ' dv_qtyemp is NULL here, the case this test covers.
        Ejecutar("INSERT INTO docventas(dv_idpedido,dv_code,dv_details,dv_qty,dv_dateseals,dv_freenow,dv_cce,dv_priceunit,dv_qtyemp) VALUES(9,'300','LECHE UHT',4,'2026-12-14',0,0,2,NULL)")
        NuevaCarpeta()
        Using f As New listadespacho
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.Show())
            f.btnnuevo.PerformClick()
            f.TxtpedidoNro.Text = "9"
            Pulsar(f, "TxtpedidoNro_KeyPress", f.TxtpedidoNro)
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.btnagree.PerformClick())
            Assert.Equal(1, f.Dbdocus.Rows.Count)
            ' Column 6 of the products grid is expected to show 1 where the line had no quantity
            ' per package.
            Assert.Equal(1.0, CDbl(f.Dbproductos.Item(6, 0).Value))
        End Using
    End Sub

    <Fact>
    Public Sub TheManualCountComparesTheDaysSalesWithTheStockAndIsStored()
        Venta()
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pexiste) VALUES('300','LECHE UHT',3)")
        Dim carpeta As String = NuevaCarpeta()
        Using f As New ContarInventManual
            ' Loads the day's sales and the stock for the count over the dates given.
            f.SetDatosIniciales(0, "Conteo", "14/12/2026", "14/12/2026")
            ' The three lines of product 300 make one row.
            Assert.Equal(1, f.Dbcaja.Rows.Count)
            ' Column 5 is the quantity sold, 3 from order 7's two lines. The line with dv_cce = 1
            ' is left out, or it would read 8.
            Assert.Equal(3.0, CDbl(f.Dbcaja.Item(5, 0).Value))
            ' Column 6 is the stock, the pexiste of 3.
            Assert.Equal(3.0, CDbl(f.Dbcaja.Item(6, 0).Value))
            ' Column 7 takes the counted quantity, typed as the user would.
            f.Dbcaja.Item(7, 0).Value = 1
            f.SumarTodo()
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.TlSalvar.PerformClick())
        End Using
        ' Code, name, ..., sold 3, stock 3, counted 1: 2 missing.
        Dim linea As String = File.ReadAllLines(Directory.GetFiles(carpeta & "Base/Servicios", "contInvres*.dat").Single())(0)
        Assert.StartsWith("300|LECHE UHT|", linea)
        ' 3 in stock, 1 counted: 3 − 1 = 2 missing, marked Faltante.
        Assert.EndsWith("|3|3|1|2|Faltante|", linea)
    End Sub

    <Fact>
    Public Sub AProductLeftUncountedIsStoredAsNotCountedNotAsMissing()
        Venta()
        ' A second product, 400, sold in the same order 7, which will be left uncounted.
        Ejecutar("INSERT INTO docventas(dv_idpedido,dv_code,dv_details,dv_qty,dv_dateseals,dv_freenow,dv_cce,dv_priceunit,dv_qtyemp) VALUES(7,'400','PAN',1,'2026-12-14',0,0,1,1)")
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pexiste) VALUES('300','LECHE UHT',3),('400','PAN',4)")
        Dim carpeta As String = NuevaCarpeta()
        Using f As New ContarInventManual
            f.SetDatosIniciales(0, "Conteo", "14/12/2026", "14/12/2026")
            ' The grid's row order is not fixed, so the milk's row is found by its code in column
            ' 0.
            Dim leche As Integer = If(CStr(f.Dbcaja.Item(0, 0).Value) = "300", 0, 1)
            f.Dbcaja.Item(7, leche).Value = 3
            f.SumarTodo()
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.TlSalvar.PerformClick())
        End Using
        ' Only the milk was counted: the bread keeps its stock and is not reported missing.
        Dim lineas() As String = File.ReadAllLines(Directory.GetFiles(carpeta & "Base/Servicios", "contInvres*.dat").Single())
        ' 3 counted against 3 in stock: difference 0, marked Coincide.
        Assert.EndsWith("|3|3|3|0|Coincide|", lineas.Single(Function(l) l.StartsWith("300|")))
        ' The bread's row has no count entered, so its line ends in No Contabilizado.
        Assert.EndsWith("|No Contabilizado|", lineas.Single(Function(l) l.StartsWith("400|")))
    End Sub

    <Fact>
    Public Sub AnImportCaseNeedsItsCustomerIsSavedAndListed()
        ' In the rebuilt database this is the first client, so its id is 1, which FindCliente is
        ' given below.
        Ejecutar("INSERT INTO clientes(cnombre,crif) VALUES('MARIA PEREZ','V12345678')")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Today.ToString("dd/MM/yyyy")
        Using f As New ExpedientImportation
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.Show())
            ' On the case's page, as the user fills it in.
            f.tbAll.SelectedTab = f.TabPage7
            f.TlNewExp.PerformClick()
            ' Case number and valuer are filled in, but no customer yet.
            f.TxtExpediente.Text = "EXP-001" : f.TxtValorador.Text = "PEDRO GOMEZ"
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.TlSalvar.PerformClick())
            ' The save without a customer must store nothing.
            Assert.Equal(0L, CLng(Ejecutar("select count(*) from expedienteimport")))
            ' Finds customer 1 and attaches them to the case on the form.
            Assert.True(f.FindCliente("1", 0))
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.TlSalvar.PerformClick())
            ' The stored case holds the customer's id 1 in lidcustomer.
            Assert.Equal(1, CInt(Ejecutar("select lidcustomer from expedienteimport where lexpediente='EXP-001' and lvaluador='PEDRO GOMEZ'")))
            ' Column 2 of the history grid shows the customer's name.
            Assert.Equal("MARIA PEREZ", f.DbHisExp.Item(2, 0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub AnImportCaseKeepsItsMinimumPriorityAndTheNextStartsWithoutItsPackages()
        Ejecutar("INSERT INTO clientes(cnombre,crif) VALUES('MARIA PEREZ','V12345678')")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Today.ToString("dd/MM/yyyy")
        Using f As New ExpedientImportation
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.Show())
            f.tbAll.SelectedTab = f.TabPage7
            For Each caso In {"EXP-001", "EXP-002"}
                f.TlNewExp.PerformClick()
                f.TxtExpediente.Text = caso
                ' In a single-line If the statements after ":" are part of Then, so only EXP-001
                ' gets 5 packages and the Minima priority.
                If caso = "EXP-001" Then f.TxtBultos.Text = "5" : f.cmbPrioridad.Text = "Minima"
                Assert.True(f.FindCliente("1", 0))
                Responder(System.Windows.Forms.DialogResult.OK, Sub() f.TlSalvar.PerformClick())
            Next
            ' Minima is stored as priority 4 next to the 5 packages.
            Assert.Equal("4|5", CStr(Ejecutar("select concat(lprioridad,'|',lbultos) from expedienteimport where lexpediente='EXP-001'")))
            ' EXP-002 is expected with no packages, so the form's package box must be cleared when
            ' a new case starts.
            Assert.Equal(0.0, CDbl(Ejecutar("select lbultos from expedienteimport where lexpediente='EXP-002'")))
        End Using
    End Sub

    <Fact>
    Public Sub ThePublicityShowsTheFoldersImagesAndKeepsAValidTime()
        Dim carpeta As String = NuevaCarpeta()
        ' A 4 × 4 image is enough to be found and counted.
        Using imagen As New System.Drawing.Bitmap(4, 4)
            ' The Pub folder is made by NuevaCarpeta; the form is expected to find this image
            ' there.
            imagen.Save(carpeta & "Pub/oferta.png", System.Drawing.Imaging.ImageFormat.Png)
        End Using
        Using f As New Publicidad
            f.Show()
            Assert.StartsWith("1 imágenes en ", f.LblInfo.Text)
            ' A time of 0 is expected to be refused, so no PubX1.DAT is written.
            f.TxtTiempo.Text = "0"
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.BtnGuardar.PerformClick())
            Assert.False(File.Exists(carpeta & "PubX1.DAT"))
            f.TxtTiempo.Text = "3"
            ' A time of 3 is accepted and written to PubX1.DAT.
            f.BtnGuardar.PerformClick()
        End Using
        ' The file the price checker reads too: line 3 the time, line 4 the folder.
        Assert.Equal({"Publicidad", "1", "3", carpeta & "Pub\"}, File.ReadAllLines(carpeta & "PubX1.DAT"))
    End Sub

    ' Order 7, invoice 101 of 14/12/2026, as a sale stores it: two lines of product 300 and a returned one.
    Private Shared Sub Venta()
        ' Invoice 101 of order 7 for 6, which is 3 units at 2.
        Ejecutar("INSERT INTO ventas(fpedid,fnumero,fdate,ftipo,fclienten,ftotal,fameri,fcondicion) VALUES(7,'101','2026-12-14','FCT','MARIA PEREZ',6,1,'CONTADO')")
        ' Order 7 has 1 and 2 units of product 300. Order 8's 5 units carry dv_cce = 1, so the
        ' count and sales checks above see only order 7's 3.
        Ejecutar("INSERT INTO docventas(dv_idpedido,dv_code,dv_details,dv_qty,dv_dateseals,dv_freenow,dv_cce,dv_priceunit,dv_qtyemp) VALUES(7,'300','LECHE UHT',1,'2026-12-14',0,0,2,1),(7,'300','LECHE UHT',2,'2026-12-14',0,0,2,1),(8,'300','LECHE UHT',5,'2026-12-14',0,1,2,1)")
    End Sub

    Private Shared Sub Sembrar()
        ' Runs seed.sql on the database the constructor just built, giving the setup rows and
        ' order numbers some tests need.
        Using con As New MySqlConnection(Cadena(True))
            Call New MySqlScript(con, File.ReadAllText(Path.Combine(Fuente(), "Database", "seed.sql"))).Execute()
        End Using
    End Sub

    ' A new data folder with the company's folders, as RutaMain and EmpFolder point at it.
    Private Shared Function NuevaCarpeta() As String
        ' The data folder, with its Servicios folder, where the manual count writes its files.
        Dim ruta As String = CarpetaDeDatos("misc", "Servicios")
        Directory.CreateDirectory(ruta & "Pub")
        ' RutaLocal is pointed at the same folder, after its old contents are cleared.
        ModMain.RutaLocal.Length = 0 : ModMain.RutaLocal.Append(ruta)
        Return ruta
    End Function

    ' Answers the save dialog that accion opens with the file name ruta, and the message boxes with OK.
    Private Shared Sub GuardarComo(ruta As String, accion As Action)
        ' A Windows Forms timer ticks on the UI thread, so it keeps firing while accion waits in a
        ' modal dialog's message loop.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' ToList takes a copy first, because closing a form while iterating
                               ' would change OpenForms.
                               For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
                                   ' Only modal windows are dialogs or message boxes waiting for
                                   ' an answer.
                                   If Not f.Modal Then Continue For
                                   ' The file name box: the dialog's one plain ComboBox that takes typing.
                                   Dim Nombre = f.Controls.OfType(Of System.Windows.Forms.ComboBox).FirstOrDefault(Function(c) c.GetType() Is GetType(System.Windows.Forms.ComboBox) AndAlso c.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDown)
                                   ' A modal form without such a box is taken for a message box
                                   ' and closed with OK.
                                   If Nombre Is Nothing Then
                                       f.DialogResult = System.Windows.Forms.DialogResult.OK
                                   Else
                                       Nombre.Text = ruta
                                       ' Pressing the dialog's accept button saves under the name
                                       ' typed in.
                                       f.AcceptButton.PerformClick()
                                   End If
                               Next
                           End Sub
        ' The timer starts before accion, because accion does not return until the dialog is
        ' closed.
        t.Start()
        Try
            accion()
        Finally
            ' Disposed in Finally, so the timer stops even when accion throws and cannot answer
            ' another test's dialogs.
            t.Dispose()
        End Try
    End Sub

    ' Enter in a text box of the form, as the scanner or the keyboard ends an entry.
    Private Shared Sub Pulsar(forma As Object, manejador As String, caja As Object)
        ' The KeyPress handlers are private, so they are found by name and called with the text
        ' box as sender and ChrW(13), the Enter key.
        forma.GetType().GetMethod(manejador, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(forma, {caja, New System.Windows.Forms.KeyPressEventArgs(ChrW(13))})
    End Sub

    <Fact>
    Public Sub TheBpaidStockFileAddsTheDepotsOfEachCodedProduct()
        ModMain.DecTot = 2
        ' 100 has a code and stock in two depots; 200 has no code and is expected to be left out
        ' of the file.
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pexiste,pdeposito1,pdeposito2,pcomprometido,pintercode,pcostoreal,pventa1) VALUES('100','CABLE',8,2.5,1,0,'MAT100',3,5.5),('200','CONECTOR',50,0,0,0,'',0.1,0.25)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "14/12/2026"
        Dim archivo As String = Path.Combine(Path.GetTempPath(), "selvitix_bpaid_" & Guid.NewGuid.ToString("N") & ".csv")
        Using f As New bPaid
            Assert.True(f.Stock_file("", "S1", "A1", "1", "R1", archivo))
        End Using
        ' 8 + 2,5 + 1 = 11,5 on hand, written without its decimal comma; cost 3 and price 5,5 with two decimals, as the
        ' Sell Out file writes its prices; the product without a code is left out.
        Assert.Equal({"20261214;S1;A1;MAT100;DISPONIBLE;WS01;115;EA;300;550;100;"}, File.ReadAllLines(archivo))
    End Sub

    <Fact>
    Public Sub TheBpaidSellOutFileListsTheDaysSoldProductsWithTheirQuantitiesAndPrices()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "14/12/2026"
        ' An invoice of the day as the sales screen stores it: two lines of 100 and one of 200; another day's sale stays out.
        Ejecutar("INSERT INTO ventas(fpedid,fdate,fnumero,ftipo,ftotal,fclienten) VALUES(5,'2026-12-14','1','FCT',13.05,''),(6,'2026-12-13','2','FCT',5,'')")
        ' A 10 % discount on the whole invoice.
        Ejecutar("UPDATE ventas SET fpdesc=10 WHERE fpedid=5")
        Ejecutar("INSERT INTO docventas(dv_idpedido,dv_freenow,dv_dateseals,dv_code,dv_details,dv_qty,dv_priceunit,dv_taxid,dv_qtyemp) VALUES" &
                 "(5,0,'2026-12-14','100','CABLE',1,5.5,1,1),(5,0,'2026-12-14','100','CABLE',1,5.5,1,1),(5,0,'2026-12-14','200','CONECTOR',1,0.25,1,1),(6,0,'2026-12-13','300','OTRO',1,5,1,1)")
        Dim archivo As String = Path.Combine(Path.GetTempPath(), "selvitix_bpaid_" & Guid.NewGuid.ToString("N") & ".csv")
        Using f As New bPaid
            Assert.True(f.Sell_Out_file("", "S1", "A1", "V01", "R1", archivo))
        End Using
        ' Each line: code, quantity, unit price, the price after the invoice's 10 % off, the discount and the gross total, written without decimal commas.
        Dim lineas = File.ReadAllLines(archivo).Select(Function(l) l.Split(";"c)).Select(Function(c) String.Join(" ", c(1), c(9), c(11), c(12), c(13), c(14))).ToArray()
        ' 100: 2 at 5,50 is 11,00; 10 % off gives 4,95 and 1,10 of discount. 200: 0,25 less 10 %
        ' is 0,225, written as 023, and its discount as 002.
        Assert.Equal({"100 2 550 495 110 1100", "200 1 025 023 002 025"}, lineas)
    End Sub

    ''' <summary>
    ''' Binding to port 0 makes the system choose a free port, which is read and then released for
    ''' an HttpListener to claim.
    ''' </summary>
    Private Shared Function PuertoLibre() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    <Fact>
    Public Sub TheSiTefLastVoucherIsRefusedWhenTheBridgeGivesNoVoucher()
        NuevaCarpeta()
        ' Ndatamerchant is shared StringBuilder state, emptied so no earlier merchant data is
        ' used.
        ModMain.Ndatamerchant.Length = 0
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "14/12/2026"
        ' The bridge on this machine gives no voucher (nothing listens for it, or it refuses the menu):
        ' no voucher is printed and the print is not reported done.
        Assert.StartsWith("199|", New Merchan_sitef().Imprime_VoucherUltimo())
    End Sub

    <Fact>
    Public Sub AMerchantReportThatCannotBeSavedGivesBackNoVoucherNumber()
        ' corre11 holds the last voucher number taken, 7 here.
        Ejecutar("INSERT INTO correlos(corre11) VALUES(7)")
        ' The SiTef report's temp1.txt cannot be written: a folder stands in its place.
        Dim temporal As String = Path.Combine(Path.GetTempPath(), "vc_i5", "temp1.txt")
        If File.Exists(temporal) Then File.Delete(temporal)
        ' A folder with the file's name makes writing the file fail.
        Directory.CreateDirectory(temporal)
        Try
            ' A report that cannot be saved gives back an empty voucher number.
            Assert.Equal("", New Merchan_sitef().Save_TiquetePos("LOTE CERRADO", 1))
        Finally
            ' The folder is removed in Finally so later runs can write the file.
            Directory.Delete(temporal)
        End Try
        ' Voucher 7 stays the last one taken, so the next voucher is 8 and 7.txt is not overwritten.
        Assert.Equal(7, CInt(Ejecutar("select corre11 from correlos")))
    End Sub

    ' The price checker's product 7591 at 116 and its label layouts.
    Private Shared Sub PrepararConsultor()
        Sembrar()
        ' Product 7591 at 116 with tax code 1, as in the price checker test above.
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pventa1,piva) VALUES('7591','ACEITE 1L',116,1)")
        NuevaCarpeta()
        ' Loads the seeded setup, then the label positions below replace the loaded values.
        ModMain.CargarSetupValues()
        ' Code at 1 (4 digits), then the weight or quantity at 5 (5 digits, the last 3 decimals).
        ModMain.codiDesde = 1 : ModMain.CodiHasta = 4 : ModMain.PesoDesde = 5 : ModMain.PesoHasta = 5
        ' The QR layout uses the same positions as the plain label.
        ModMain.codiDesdeQR = 1 : ModMain.CodiHastaQR = 4 : ModMain.PesoDesdeQR = 5 : ModMain.PesoHastaQR = 5
    End Sub

    <Fact>
    Public Sub AWeightLabelTooShortForItsWeightLeavesThePriceCheckerAsItIs()
        Dim decimales = ModMain.DecTot
        PrepararConsultor()
        Using f As New PriceConsulter
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.Show())
            f.EtiquetasCodiToolStripMenuItem.PerformClick()
            ' "75" is too short to hold a code and a weight; the box is cleared and the form keeps
            ' its previous state.
            f.txtsearch.Text = "75"
            Pulsar(f, "Txtsearch_KeyPress", f.txtsearch)
            Assert.Equal("", f.txtsearch.Text)
            ' Code 7591 at positions 1 to 4, then 01500 at 5: 1,500 with three decimals.
            f.txtsearch.Text = "759101500"
            Pulsar(f, "Txtsearch_KeyPress", f.txtsearch)
            ' The weight is shown as 01,500, zero-padded, before the price.
            Assert.StartsWith("ACEITE 1L Peso: 01,500 x ", f.lbldetalle.Text)
        End Using
        ModMain.DecTot = decimales
    End Sub

    <Fact>
    Public Sub AQrTicketTotalCountsOnlyTheCodesScannedSinceTheLastTotal()
        Dim decimales = ModMain.DecTot
        PrepararConsultor()
        Using f As New PriceConsulter
            Responder(System.Windows.Forms.DialogResult.OK, Sub() f.Show())
            ' Switches the checker into QR ticket mode.
            f.mnuticketqr.PerformClick()
            Dim total As String = ""
            For vez As Integer = 1 To 2
                ' A code followed by an empty entry: the empty Enter is what ends the ticket and
                ' shows its total.
                For Each entrada As String In {"759101000", ""}
                    f.txtsearch.Text = entrada
                    Pulsar(f, "Txtsearch_KeyPress", f.txtsearch)
                Next
                ' Each ticket counts only its own 1 product; a total that kept earlier scans would
                ' show 2 the second time.
                Assert.Equal("Ticket QR con 1 productos", f.lbldetalle.Text)
                If vez = 1 Then total = f.lblpvp.Text
            Next
            ' The second ticket's total equals the first, since both hold the same single product.
            Assert.Equal(total, f.lblpvp.Text)
        End Using
        ModMain.DecTot = decimales
    End Sub

    <Fact>
    Public Sub ANovaredPaymentCheckSendsTheOrderAndThenItsVerificationWithTheirFields()
        NuevaCarpeta()
        ModMain.Ndatamerchant.Length = 0
        Dim gateway As New TcpListener(IPAddress.Loopback, 0)
        gateway.Start()
        Dim puerto As Integer = CType(gateway.LocalEndpoint, IPEndPoint).Port
        ' The gateway's settings line as the merchant setup stores it: URL, token, MID, RQU, phone, RQP.
        Assert.True(New Merchan_novared().CierraConfVpos("http://127.0.0.1:" & puerto & "/nova/|tk1|MID123456|rq1|04141234567|rq2"))
        ' The gateway's stand-in notes each request line, opens the order as E77 and answers its verification.
        Dim pedidos As New List(Of String)
        ' The thread answers exactly two connections: the order, then its verification.
        Dim atiende As New Thread(Sub()
                                      Try
                                          For vez As Integer = 1 To 2
                                              Using cliente = gateway.AcceptTcpClient(), flujo = cliente.GetStream()
                                                  Dim lector As New StreamReader(flujo)
                                                  ' Only the request line, with method, path and
                                                  ' query, is kept.
                                                  pedidos.Add(lector.ReadLine())
                                                  ' Headers are read and dropped up to the blank line
                                                  ' that ends them.
                                                  Do Until lector.ReadLine() = ""
                                                  Loop
                                                  ' A raw HTTP reply: "Connection: close" and the
                                                  ' 3-byte length let the client finish reading "E77".
                                                  Dim cuerpo = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 3" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & "E77")
                                                  flujo.Write(cuerpo, 0, cuerpo.Length)
                                              End Using
                                          Next
                                      Catch ex As Exception
                                      End Try
                                  End Sub) With {.IsBackground = True}
        atiende.Start()
        Dim respuesta As String = New Merchan_novared().VerificarPagosMain(58, 0, "pm", "REF9", "OP1", "00584141234567", "", "", "")
        atiende.Join(5000)
        gateway.Stop()
        ' Two request lines mean both the order and the verification reached the gateway.
        Assert.Equal(2, pedidos.Count)
        ' The order carries its fields in the query, joined by "&".
        Assert.StartsWith("POST /nova/e/compose?mid=MID123456&men=", pedidos(0))
        Assert.Contains("&rqu=rq1&rqp=rq2&amt=", pedidos(0))
        Assert.Contains("&curr=VES&cnt=", pedidos(0))
        ' The verification, sent with its content-type header, names the order it checks.
        Assert.StartsWith("PUT /nova/it/entry?entry=E77&type=pm&ref=REF9&", pedidos(1))
        ' The result starts with 201 and the order id E77 that the gateway gave.
        Assert.StartsWith("201|E77", respuesta)
    End Sub
End Class
