Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports Selvitix

' Selling: the operator who starts a shift, the station setting that allows invoicing, and the
' payments of an order as the payment screens write and read them, on the schema the program
' ships (Database/selvitix.sql, with seed.sql's user admin / 0000) loaded into selvitix_ventas_db.
Public Class SalesTests
    ''' <summary>
    ''' Name of the throwaway database that every test here rebuilds. Both the connection strings
    ''' below and ModMain.DBGlobal use it, so the program's forms and the test's own checks read the
    ''' same rows.
    ''' </summary>
    Private Const Base As String = "selvitix_ventas_db"

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so this runs before each one. It
    ''' drops and recreates the database and reloads the schema and the seed, so a test sees only
    ''' the seeded rows and what it inserts itself. The Spanish culture is set first, so numbers in
    ''' form labels use a comma, as in the "0,3" and "8,33" the tests compare.
    ''' </summary>
    Public Sub New()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        ' Points the program's shared connection settings at the same server and database as
        ' Cadena, so every query the forms run lands in the database built here.
        ModMain.Ser_localHost = "localhost"
        ModMain.UserDordaBexRoot = "root_admin"
        ModMain.PassDordaBexRoot = "secret"
        ModMain.DBGlobal = Base
        ' This runs with conBase False, since the database named in Base may not exist yet. The
        ' drop and the create travel in one command.
        Ejecutar("DROP DATABASE IF EXISTS " & Base & "; CREATE DATABASE " & Base, False)
        Using con As New MySqlConnection(Cadena(True))
            ' MySqlScript splits each file into statements itself. The schema goes first because
            ' the seed inserts into its tables.
            Call New MySqlScript(con, File.ReadAllText(Path.Combine(Fuente(), "Database", "selvitix.sql"))).Execute()
            Call New MySqlScript(con, File.ReadAllText(Path.Combine(Fuente(), "Database", "seed.sql"))).Execute()
        End Using
    End Sub

    ''' <summary>
    ''' Builds the root connection string. With conBase False the database is left out, so the
    ''' server can be reached before the database exists; True adds Base for every other query.
    ''' </summary>
    Private Shared Function Cadena(conBase As Boolean) As String
        Return "server=localhost;user id=root_admin;password=secret" & If(conBase, ";database=" & Base, "")
    End Function

    ''' <summary>
    ''' Opens a fresh connection per call and returns the first column of the first row. A count(*)
    ''' comes back as a Long, which is why the tests compare with 2L; a DROP or an INSERT gives
    ''' Nothing.
    ''' </summary>
    Private Shared Function Ejecutar(sql As String, Optional conBase As Boolean = True) As Object
        Using con As New MySqlConnection(Cadena(conBase))
            con.Open()
            Return New MySqlCommand(sql, con).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub TheOperatorWhoStartsTheShiftIsTheUserWhosePrivilegesAreChecked()
        ' Cleared first, so the check after the failed login shows that a wrong password writes
        ' nothing into it.
        ModMain.Quien_es = ""
        Using f As New SessionsFrm
            ' The seeded user is refused with a wrong password. The next call, with the name in
            ' capitals and the right password, is accepted, so the name is matched without regard
            ' to case.
            Assert.False(f.IngresoSafeKeyPass("admin", "1234"))
            Assert.Equal("", ModMain.Quien_es)
            Assert.True(f.IngresoSafeKeyPass("ADMIN", "0000"))
        End Using
        ' Role 25 followed by the privilege digits, so Seguridad's check of the start passes.
        Assert.StartsWith("25111", ModMain.Quien_es)
        ' The stored user name is the lower-case one, not the "ADMIN" typed at the prompt.
        Assert.Equal("admin", ModMain.UsuarioEnMemoriaTemporal)
        Assert.True(ModMain.ValidarPrivilegios(22))
    End Sub

    <Fact>
    Public Sub TheStationSettingPermitirFacturarAllowsInvoicing()
        ' Base/Data/ is appended to the returned folder, and the file is named after YoSoy, so
        ' station CAJA9 reads CAJA9_con.ini. Its second line drives prohibirfact and its third
        ' SiNoF4ventas.
        Dim carpeta As String = CarpetaDeDatos("ventas", "Data")
        ModMain.YoSoy = "CAJA9"
        ' Lines as Setup writes them: start-day key, "Permitir facturar", F4 search.
        File.WriteAllText(carpeta & "Base/Data/CAJA9_con.ini", "Ü0" & vbCrLf & "Ü1" & vbCrLf & "Ü1" & vbCrLf)
        ' Conf_Local_OPEN reads the file again on each call, so rewriting the file and calling
        ' again shows the new values.
        ModMain.Conf_Local_OPEN()
        ' Whatever its name suggests, prohibirfact is True when invoicing is permitted, as the
        ' test name states. The second line as first written turns it on, and the variant written
        ' next turns it off.
        Assert.True(ModMain.prohibirfact)
        Assert.True(ModMain.SiNoF4ventas)
        File.WriteAllText(carpeta & "Base/Data/CAJA9_con.ini", "Ü0" & vbCrLf & "Ü0" & vbCrLf & "Ü0" & vbCrLf)
        ModMain.Conf_Local_OPEN()
        Assert.False(ModMain.prohibirfact)
    End Sub

    <Fact>
    Public Sub APaymentOfAnOrderKeepsItsTimeAndIsReadBack()
        ' Cash, 10,50 Bs, paid at 15:36 on order 7, as MediosPagosAdd registers it.
        Assert.True(ModMain.Inst_AddEdit_PagosNew(False, 0, 7, 0, 1, 1, 0, 10.5, 10.5, 1, False, "14/12/2026", "14/12/2026", False, False, 0, "", "15:36:00", 0, 0, "EFECTIVO", "EFECTIVO", "", 1, False, 0, 0, "admin", 1))
        ' The payment screens fill a table from these rows; a time that was no date made that fail.
        Dim Filas As New DataTable
        ' A separate connection reads the row straight from ispagos, the way a payment screen
        ' fills its grid. The check therefore doesn't rely on the program's own readers.
        Using con As New MySqlConnection(Cadena(True))
            Call New MySqlDataAdapter("select * from ispagos WHERE sidped=7 and stipodoc=0 and sstatuspayme=0", con).Fill(Filas)
        End Using
        Assert.Equal(1, Filas.Rows.Count)
        ' smontoa holds the 10,50 amount; CDbl turns the column value into a Double for the
        ' comparison.
        Assert.Equal(10.5, CDbl(Filas.Rows(0)("smontoa")))
        ' Connector/NET returns a MySQL TIME column as a TimeSpan, so the stored time is compared
        ' as 15:36:00 and not as a string or a DateTime.
        Assert.Equal(New TimeSpan(15, 36, 0), Filas.Rows(0)("stime_reg"))
    End Sub

    <Fact>
    Public Sub ASaleClosedOnTheSalesScreenIsStoredForTheReportAndLowersTheStock()
        ' Two products, with stock 10 and 50, prices 5,50 and 0,25, and piva 1. The doubled quote
        ' stores an apostrophe in the second description, so the sale also runs with a quote
        ' character in a description.
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pexiste,pventa1,piva,pden) VALUES('100','CABLE UTP CAT6',10,5.5,1,0),('200','CONECTOR D''ORO',50,0.25,1,0)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Selvitix.My.MyProject.Forms.Main.lblhora.Text = "10:30:00"
        Using f As New ventas
            ' Show raises the form's Load event, so whatever the form prepares there is in place
            ' before any code is searched.
            f.Show()
            ' Two codes typed in the search box, one of each (quantity entry is off by default).
            For Each codigo As String In {"100", "200"}
                f.txtsearch.Text = codigo
                ' BuscaPorProductos must return True for a known code. ProMaked then adds it to
                ' db1 as a one-unit line.
                Assert.True(f.BuscaPorProductos(codigo))
                f.ProMaked()
            Next
            Assert.Equal(2, f.db1.Rows.Count)
            ' Val reads the order number from the label; 0 would mean no order was opened, hence
            ' the check that it is positive.
            Dim pedido As Integer = Val(f.lblpedido.Text)
            Assert.True(pedido > 0)
            ' Each line typed is already written to pedidos under that order before the sale is
            ' closed.
            Assert.Equal(2L, Ejecutar("select count(*) from pedidos where jid=" & pedido))
            ' The number the printer handed for the invoice; PagoNew then closes the sale.
            ModMain.NFacturaGeneral = "41"
            ' ListoII closes the sale as an FCT on CONTADO terms. Afterwards the grid is empty and
            ' the ventas and docventas rows checked below exist.
            f.ListoII("FCT", "CONTADO", 0, "05/03/2026", 0, "", "0", False)
            Assert.Equal(0, f.db1.Rows.Count)
            ' fnumero keeps the value set in NFacturaGeneral, so the stored invoice number is the
            ' one given before closing, compared as the string "41".
            Assert.Equal("41", Ejecutar("select fnumero from ventas where ftipo='FCT' and fpedid=" & pedido))
            ' 5,75 and the tax of piva 1 (16 %).
            Assert.Equal(6.67, CDbl(Ejecutar("select ftotal from ventas where fpedid=" & pedido)), 2)
            ' One docventas row for each line sold.
            Assert.Equal(2L, Ejecutar("select count(*) from docventas where dv_idpedido=" & pedido))
            ' Stock drops by one unit of each product: 10 to 9, and 50 to 49.
            Assert.Equal(9.0, CDbl(Ejecutar("select pexiste from productos where pcode='100'")))
            Assert.Equal(49.0, CDbl(Ejecutar("select pexiste from productos where pcode='200'")))
        End Using
    End Sub

    <Fact>
    Public Sub ASurchargeOnTheSaleRaisesItsTotal()
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pexiste,pventa1,piva,pden) VALUES('100','CABLE UTP CAT6',10,5.5,1,0)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Using f As New ventas
            f.Show()
            f.txtsearch.Text = "100"
            Assert.True(f.BuscaPorProductos("100"))
            f.ProMaked()
            ' Pagar's Recargo of 10 %: 5,50 + 0,55 and the tax of piva 1 (16 %).
            f.lblprr.Text = "10"
            ' AutosumaFac recomputes the total labels from the grid and from lblprr, so it is
            ' called after the percentage is set.
            f.AutosumaFac()
            ' 10 % of 5,50 is 0,55.
            Assert.Equal(0.55, CDbl(f.lblrecarga.Text), 2)
            ' (5,50 + 0,55) × 1,16 = 7,018, shown as 7,02, so the tax is taken on the surcharged
            ' amount.
            Assert.Equal(7.02, CDbl(f.Lbltotalventa.Text), 2)
        End Using
    End Sub

    <Fact>
    Public Sub DevolverGivesTheLineBackToStockAndDropsItFromTheOrder()
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pexiste,pventa1,piva,pden) VALUES('100','CABLE UTP CAT6',10,5.5,1,0)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Using f As New ventas
            f.Show()
            f.txtsearch.Text = "100"
            Assert.True(f.BuscaPorProductos("100"))
            f.ProMaked()
            ' The line taken into the order holds its unit.
            Assert.Equal(9.0, CDbl(Ejecutar("select pexiste from productos where pcode='100'")))
            ' PerformClick runs the menu item's click handler as a user's click would.
            f.DevolverToolStripMenuItem.PerformClick()
            Assert.Equal(0, f.db1.Rows.Count)
            ' Back to 10, with no pedidos rows: the unit the line held is returned and the order
            ' row removed.
            Assert.Equal(10.0, CDbl(Ejecutar("select pexiste from productos where pcode='100'")))
            Assert.Equal(0L, Ejecutar("select count(*) from pedidos"))
        End Using
    End Sub

    <Fact>
    Public Sub RepetirUltimoCodigoAndActualizarPreciosEnterTheLinesAgain()
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pexiste,pventa1,piva,pden) VALUES('100','CABLE UTP CAT6',10,5.5,1,0)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Using f As New ventas
            f.Show()
            f.txtsearch.Text = "100"
            Assert.True(f.BuscaPorProductos("100"))
            f.ProMaked()
            ' F3: the code found last is searched and sold again.
            f.RepetirUltimoCódigoToolStripMenuItem.PerformClick()
            ' Repeating adds a second line instead of raising the first line's quantity, and takes
            ' another unit, so stock goes from 10 to 8.
            Assert.Equal(2, f.db1.Rows.Count)
            Assert.Equal(8.0, CDbl(Ejecutar("select pexiste from productos where pcode='100'")))
            ' The catalogue price changes; the order's lines take it, with the stock as it was.
            Ejecutar("UPDATE productos SET pventa1=6 WHERE pcode='100'")
            f.ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.PerformClick()
            Assert.Equal(2, f.db1.Rows.Count)
            ' Column 3 of db1 holds the unit price, and both rows now show 6.
            Assert.Equal(6.0, CDbl(f.db1.Item(3, 0).Value))
            Assert.Equal(6.0, CDbl(f.db1.Item(3, 1).Value))
            ' Stock stays at 8 and pedidos keeps its 2 rows, so updating the prices neither takes
            ' nor returns units.
            Assert.Equal(8.0, CDbl(Ejecutar("select pexiste from productos where pcode='100'")))
            Assert.Equal(2L, Ejecutar("select count(*) from pedidos"))
        End Using
    End Sub

    <Fact>
    Public Sub AConsignmentLeavesTheSaleParkedOnTheStationForTheNextSale()
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pexiste,pventa1,piva,pden) VALUES('100','CABLE UTP CAT6',10,5.5,1,0)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        ' Declared outside the first Using so the order number outlives that form and can be
        ' compared in the third.
        Dim pedido As Integer
        Using f As New ventas
            f.Show()
            f.txtsearch.Text = "100"
            Assert.True(f.BuscaPorProductos("100"))
            f.ProMaked()
            ' The first form is disposed with its one line still in the order, neither closed nor
            ' returned.
            pedido = Val(f.lblpedido.Text)
        End Using
        ' Ventas › Consignaciones sets the caption and the customer before it shows the sales screen.
        Using f As New ventas
            ' The caption and the customer are set before Show, so the form's Load already sees
            ' them.
            f.Text = "Nuevo pedido de Consignación"
            ' The Integer goes into Text through implicit conversion; the label then reads "5".
            f.lblidcl.Text = 5
            f.Show()
            ' The consignment form starts blank, with number 0 and no lines, instead of taking up
            ' the parked order, and it keeps customer 5.
            Assert.Equal(0, Val(f.lblpedido.Text))
            Assert.Equal("5", f.lblidcl.Text)
            Assert.Equal(0, f.db1.Rows.Count)
        End Using
        Using f As New ventas
            f.Show()
            ' A plain sales form opened afterwards takes up the parked order, with the same number
            ' and its one line, so the consignment left it untouched.
            Assert.Equal(pedido, Val(f.lblpedido.Text))
            Assert.Equal(1, f.db1.Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub ACustomerSearchOnThePaymentScreenThatFindsNothingKeepsNoIDOfTheCustomerBefore()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Ejecutar("INSERT INTO clientes(cnombre,crif,cestado) VALUES('MARIA PEREZ','V12345678',1)")
        Using f As New PagoNew
            ' LocalCliente looks the customer up by RIF and shows it in TxtRif when found.
            Assert.True(f.LocalCliente("V12345678", 1))
            Assert.Equal("V12345678", f.TxtRif.Text)
            ' Payments and the sales form then take the ID shown here.
            Assert.False(f.LocalCliente("V87654321", 1))
            Assert.Equal("", f.TxtRif.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AnsweringNoToLeavingAFullyPaidSaleKeepsThePaymentScreenAndTheTaxOnTheSale()
        Dim carpeta As String = CarpetaDeDatos("pagonew")
        ' RutaLocal is a StringBuilder; it is emptied before the append so no folder from an
        ' earlier setting stays in front of this one.
        ModMain.RutaLocal.Length = 0 : ModMain.RutaLocal.Append(carpeta)
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        ' The shared default instance from My.Forms is used instead of a New form, because the
        ' check is on the IGTF label of that instance.
        Dim venta As ventas = Selvitix.My.MyProject.Forms.ventas
        Using f As New PagoNew
            f.Show()
            ' Paid in full, with an IGTF of 0,30 that is also on the sales screen.
            f.LblFinal.Text = "10" : f.LblPagado.Text = "10" : f.lbltotigtf.Text = "0,3"
            venta.lbligtf.Text = "0,3"
            ' Ventas › Regresar a ventas, and No to "¿Desea de igual forma salir ...?".
            Responder(System.Windows.Forms.DialogResult.No, Sub() f.RegresarAVentasToolStripMenuItem.PerformClick())
            ' After No, the payment form is neither closed nor disposed, and the IGTF on the sales
            ' form is left as it was.
            Assert.False(f.IsDisposed)
            Assert.True(f.Visible)
            Assert.Equal("0,3", venta.lbligtf.Text)
        End Using
        ' The default instance outlives this test, so its label is put back to 0 for anything else
        ' in the same run that reads it.
        venta.lbligtf.Text = "0"
    End Sub

    <Fact>
    Public Sub AStationTakenByAnotherOperatorAfterTheSessionScreenOpenedStartsNoSecondSession()
        Ejecutar("INSERT INTO stations(nequipo,nidcaja) VALUES('CAJA1',1)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        ' Fixed values for these globals, so the outcome doesn't depend on what an earlier test
        ' left in them.
        ModMain.UsarBiometricFingerKey = 0 : ModMain.WhitoutSafe = False : ModMain.NoBiometricHere = False
        Using f As New SessionsFrm
            ' With user admin and station CAJA1 filled in, BtnStart is enabled, meaning the
            ' station was free when the screen opened.
            f.PredefinirParametros("admin", "CAJA1", 0)
            Assert.True(f.BtnStart.Enabled)
            ' Another operator starts on the same station before Iniciar is clicked.
            Assert.True(f.CrearSesionOperadorEstacion("otro", "CAJA1", 0, 0, 0, 1, "2026-03-05 08:00:00", "", 0))
            f.TxtPaswword.Text = "0000"
            ' BtnStart_Click is not public, so it is invoked by reflection with the button and
            ' empty event args, as a click would pass them. The call runs inside Responder, which
            ' is given OK.
            Responder(System.Windows.Forms.DialogResult.OK, Sub() GetType(SessionsFrm).GetMethod("BtnStart_Click", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {f.BtnStart, EventArgs.Empty}))
            Assert.Equal("Estación en Uso otro Operador", f.LblStatus.Text)
        End Using
        ' Exactly one active session exists for CAJA1, the other operator's, so the start created
        ' no second one.
        Assert.Equal(1L, CLng(Ejecutar("SELECT count(*) FROM sesions WHERE sestacion='CAJA1' AND sstatus=1")))
    End Sub

    <Fact>
    Public Sub AnOwnConsumptionWhoseAdjustmentFileCannotBeWrittenSaysSo()
        Ejecutar("INSERT INTO productos(pcode,pdescribe,pexiste,pventa1,piva,pden) VALUES('100','CABLE UTP CAT6',10,5.5,1,0)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        ' A data folder without its Cuentas folder, where the adjustment's file goes.
        CarpetaDeDatos("autoconsumo", "Data")
        ' Caption of each modal window the timer closes, in the order they appeared.
        Dim Mensajes As New List(Of String)
        Using f As New ventas, t As New System.Windows.Forms.Timer With {.Interval = 100}
            f.Show()
            f.txtsearch.Text = "100"
            Assert.True(f.BuscaPorProductos("100"))
            f.ProMaked()
            ' The handler runs on the UI thread. A modal dialog keeps pumping messages, so the
            ' timer still fires while ProcesarUnAutoconsumoPorLaTotalidad waits on a message box.
            AddHandler t.Tick, Sub()
                                   ' ToList takes a snapshot, because closing a form changes
                                   ' OpenForms while it is being enumerated.
                                   For Each v As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
                                       ' Setting DialogResult on a modal form closes it, which
                                       ' lets the call continue past each message box.
                                       If v.Modal Then Mensajes.Add(v.Text) : v.DialogResult = System.Windows.Forms.DialogResult.OK
                                   Next
                               End Sub
            ' Started only after the line is in, so no dialog from the search or from line entry
            ' is caught.
            t.Start()
            f.ProcesarUnAutoconsumoPorLaTotalidad("ANA", "PRUEBA", "admin")
        End Using
        ' Exactly one modal window is expected, captioned Ajustes propios, and no other dialog
        ' along the way.
        Assert.Equal({"Ajustes propios"}, Mensajes)
    End Sub

    <Fact>
    Public Sub AServiceSoldAtLevelTwoShowsItsPriceWithTheDecimalsOfTheTotals()
        ' The level 2 price of 8,3333 has four decimals, so rounding to the totals' decimals shows
        ' on screen.
        Ejecutar("INSERT INTO servicios(scode,sdescribe,sventa1,sventa2,siva) VALUES('S1','INSTALACION',10,8.3333,1)")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        ModMain.DecTot = 2
        Using f As New ventas
            f.Show()
            ' The setting that sells at level 2 by default.
            ModMain.PredBs2 = True
            Try
                Assert.True(f.BuscaPorinServicios("S1"))
                ' With DecTot 2 and the comma culture, 8,3333 is shown as 8,33 and not with the
                ' four stored decimals.
                Assert.Equal("8,33", f.txtprecio.Text)
            Finally
                ModMain.PredBs2 = False
            End Try
        End Using
    End Sub
End Class
