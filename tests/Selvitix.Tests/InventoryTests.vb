Imports System.IO
Imports MySql.Data.MySqlClient
Imports Selvitix

' Withholding vouchers (RetencionesIVA) on a database of their own built from Database/selvitix.sql;
' they join the collection "BaseDeDatos" with the other database tests.
<Collection("BaseDeDatos")>
Public Class InventoryTests
    Implements IDisposable
    ''' <summary>
    ''' Name of the throwaway database that the constructor drops and recreates. Each connection the
    ''' tests open points at it, and ModMain.DBGlobal is set to it so the program's own queries land
    ''' there too.
    ''' </summary>
    Private Const Base As String = "selvitix_inv_test"
    ''' <summary>
    ''' Server connection string with no database, so the constructor can drop and create the test
    ''' database before it exists; the helpers append ";database=" and the database name to reach
    ''' it.
    ''' </summary>
    Private Const Servidor As String = "server=127.0.0.1;user id=root_admin;password=secret"

    ''' <summary>
    ''' xUnit builds a new instance of the class for each test, so this runs before every test: the
    ''' schema is rebuilt from the script and no test sees rows left by another. The ModMain values
    ''' are set after the script, so the program connects with the same server and account as the
    ''' helpers here.
    ''' </summary>
    Public Sub New()
        Using cn As New MySqlConnection(Servidor)
            cn.Open()
            ' Both statements go in one command; the drop comes first so a database left by an
            ' interrupted run is removed before the create.
            Ejecutar(cn, "drop database if exists " & Base & "; create database " & Base & " character set utf8mb4")
            ' Switches the open connection to the new database so the script's tables are created
            ' in it and not in the server's default.
            cn.ChangeDatabase(Base)
            ' The schema script is read from the folder the tests run from and sent as one
            ' command, so it has to be a sequence of statements the server accepts in a single
            ' batch.
            Ejecutar(cn, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "selvitix.sql")))
        End Using
        ModMain.Ser_localHost = "127.0.0.1"
        ModMain.UserDordaBexRoot = "root_admin"
        ModMain.PassDordaBexRoot = "secret"
        ModMain.DBGlobal = Base
    End Sub

    ''' <summary>
    ''' Runs one or more SQL statements on a connection the caller has already opened and discards
    ''' any result; the caller keeps ownership of the connection.
    ''' </summary>
    Private Shared Sub Ejecutar(cn As MySqlConnection, sql As String)
        Using cmd As New MySqlCommand(sql, cn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Works a withholding voucher through with the numbers of the asserts: a base of 1000 at 16%
    ''' gives a tax of 160, 75% of it withheld gives 120, and the document totals 1000 + 160 + the
    ''' 100 exempt = 1260.
    ''' </summary>
    <Fact>
    Public Sub AnIvaVoucherWithholdsItsPercentOfTheTaxAndItsCreditNotesSubtract()
        ModMain.DecTot = 2
        Dim f As New RetencionesIVA
        f.txtb1.Text = "1000" : f.lblAlicuotaA1.Text = "16" : f.lblprac.Text = "75" : f.txtex.Text = "100"
        f.SumarCampos()
        Assert.Equal(160.0, CDbl(f.LBLIVA1.Text))
        Assert.Equal(120.0, CDbl(f.lblRetenx1.Text))
        Assert.Equal(1260.0, CDbl(f.lblTotalDoc.Text))

        ' Receipt 7 of index K gets an invoice, a credit note (document type 3) and an invoice
        ' named ANULADO; receipt 8 shows that other receipts of the same index stay out of the
        ' list.
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into pivva(pindice,pirif,pirecibo,pifecha,pifecharet,pitipdoc,pitotaltodo,pitotbase,pitotiva,pitotret,piname) values " &
                     "('K','J1','7','2026-03-05','2026-03-05',1,1160,1000,160,120,'PROV'),('K','J1','7','2026-03-05','2026-03-05',3,116,100,16,12,'PROV')," &
                     "('K','J1','7','2026-03-05','2026-03-05',1,580,500,80,60,'ANULADO'),('K','J1','8','2026-03-05','2026-03-05',1,1160,1000,160,120,'PROV')")
        End Using
        ' The linked-document columns are set up before the receipt is opened, since
        ' OpenRelacionesXVinc fills the DbDocsVinc grid.
        f.InicaColumnasVinculedAll()
        f.OpenRelacionesXVinc("K", "J1", "7")
        ' All three rows of receipt 7 are listed, but the expected totals leave the ANULADO
        ' invoice out and subtract the credit note: 1160 − 116 = 1044 in documents, 120 − 12 = 108
        ' withheld, and 1044 − 108 = 936 to pay.
        Assert.Equal(3, f.DbDocsVinc.RowCount)
        Assert.Equal(1044.0, CDbl(f.lblv1p.Text))
        Assert.Equal(108.0, CDbl(f.lblTotalaretenerFull.Text))
        Assert.Equal(936.0, CDbl(f.lblTotalaPagar.Text))
    End Sub

    ' The program answers with MsgBox; each message box is answered with its first button (Yes or OK) as it opens and its caption kept.
    ' The password dialog (Seguro) gets the first user of seed.sql, admin / 0000; the formula picker, its first formula.
    Private Shared ReadOnly Mensajes As New List(Of String)
    ''' <summary>
    ''' Shared, so CerrarMensajes starts a single timer however often a test calls it; Dispose stops
    ''' it and sets it back to Nothing.
    ''' </summary>
    Private Shared Cerrador As System.Windows.Forms.Timer
    ''' <summary>
    ''' Must run before the UI action that raises a dialog. A Windows Forms timer ticks on the UI
    ''' thread, and its ticks keep arriving while a modal message box runs its own message loop.
    ''' That is how a blocking MsgBox inside a PerformClick gets answered and the click returns.
    ''' </summary>
    Private Shared Sub CerrarMensajes()
        ' Each call empties the captions, so assertions on Mensajes see only the messages raised
        ' after it.
        Mensajes.Clear()
        ' A second call within the same test keeps the running timer instead of adding another
        ' that would answer the same dialogs twice.
        If Cerrador IsNot Nothing Then Exit Sub
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        Cerrador = t
        AddHandler t.Tick, Sub()
                               ' The open forms are copied to a list first, because clicking a
                               ' button closes its form and would change Application.OpenForms
                               ' while it is being enumerated.
                               For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
                                   If TypeOf f Is Password Then
                                       Dim p As Password = CType(f, Password)
                                       p.txtUser.Text = "admin" : p.txtpasword.Text = "0000" : p.Button1.PerformClick()
                                   End If
                                   ' The formula picker is answered only when it is visible and in
                                   ' the ProcesosIN mode. In the Inicio mode a test uses the same
                                   ' form to build a formula, and the timer leaves it alone.
                                   If TypeOf f Is Produceformula AndAlso f.Visible AndAlso CType(f, Produceformula).lblaccion.Text = "ProcesosIN" Then
                                       Dim pf As Produceformula = CType(f, Produceformula)
                                       ' With no formula in the grid there is nothing to pick and
                                       ' reading row 0 would fail, so the picker is left open.
                                       If pf.db1.RowCount = 0 Then Continue For
                                       ' Column 0 of the first row is taken as the formula id and
                                       ' column 2 as the final product code, the two fields filled
                                       ' before the select button is clicked.
                                       pf.lblidformula.Text = pf.db1.Item(0, 0).Value : pf.txtcodfinal.Text = pf.db1.Item(2, 0).Value
                                       pf.btnseleccionar.PerformClick()
                                   End If
                                   ' Message boxes are recognised by the name of their form type,
                                   ' so any other form goes no further in this loop, including the
                                   ' password dialog and the picker handled above.
                                   If Not f.GetType().Name.Contains("MessageBox") Then Continue For
                                   ' The caption (the form's text) is kept, not the message body;
                                   ' tests assert on captions such as "Error en campo".
                                   Mensajes.Add(f.Text)
                                   ' The first button of the box is clicked, so a Yes/No question
                                   ' is answered Yes and a plain notice OK.
                                   f.Controls.OfType(Of System.Windows.Forms.Button).First().PerformClick()
                               Next
                           End Sub
        t.Start()
    End Sub

    ' The answering stops with each test, so no other test class meets it.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' A test that never calls CerrarMensajes leaves no timer, so there is nothing to stop.
        If Cerrador Is Nothing Then Exit Sub
        Cerrador.Stop()
        Cerrador.Dispose()
        ' Cleared so that the next test's CerrarMensajes creates and starts a fresh timer.
        Cerrador = Nothing
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row of a query run on its own connection, so it sees
    ''' what the program has already written. A query with no row gives Nothing.
    ''' </summary>
    Private Function Valor(sql As String) As Object
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Return New MySqlCommand(sql, cn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Adds a user with the login that the password dialog answer types in, the password stored as
    ''' its SHA2 256 hash and a permission string of 200 ones. Tests whose screens ask for the
    ''' password call it first.
    ''' </summary>
    Private Sub ElAdministrador()
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into usuarios(user,password,permisos,logsg,logsr) values('admin',SHA2('0000',256),REPEAT('1',200),25,25)")
        End Using
    End Sub

    ''' <summary>
    ''' A department saved from its form lands in mlinea with ltipolinea 0 under its code, and its
    ''' description is stored in upper case.
    ''' </summary>
    <Fact>
    Public Sub ANewDepartmentIsSavedInMlinea()
        CerrarMensajes()
        Dim f As New Departamentos
        f.tlnew.PerformClick()
        f.txtcode.Text = "7" : f.txtdescribe.Text = "Viveres"
        f.tlsave.PerformClick()
        Assert.Equal("VIVERES", Valor("select llinea from mlinea where ltipolinea=0 and lcodigo=7"))
    End Sub

    ''' <summary>
    ''' First a card with an empty code is saved and refused with an "Error en campo" message. Then
    ''' code "p1" is created and stored as P1, with the apostrophes of both text fields kept as
    ''' typed. Its price is typed with a comma as the decimal mark and read back as 12.5. The edit
    ''' saves over the same row, so the table keeps one product.
    ''' </summary>
    <Fact>
    Public Sub AProductIsCreatedAndEditedOnItsCardAndAnEmptyCodeIsRefused()
        CerrarMensajes()
        ModMain.DecTot = 2
        ' Sets the cashier date on the main form's default instance, which the stock screens read.
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Dim f As New invent
        f.CrearFromCompras("")
        f.txtdescribe.Text = "sin codigo"
        f.GuardarToolStripMenuItem.PerformClick()
        Assert.Contains("Error en campo", Mensajes)
        f.CrearFromCompras("p1")
        f.txtdescribe.Text = "Harina" : f.txtprecio1.Text = "12,5" : f.txtexistencia.Text = "4"
        f.txtintercode.Text = "A'1" : f.txtespecie.Text = "D'ORO"
        f.GuardarToolStripMenuItem.PerformClick()
        Assert.Equal("HARINA", Valor("select pdescribe from productos where pcode='P1'"))
        Assert.Equal("A'1 D'ORO", Valor("select concat(pintercode,' ',pespecie) from productos where pcode='P1'"))
        Assert.Equal(12.5, CDbl(Valor("select pventa1 from productos where pcode='P1'")))
        Assert.Equal(4.0, CDbl(Valor("select pexiste from productos where pcode='P1'")))
        f.ModificarYAgregarToolStripMenuItem.PerformClick()
        f.txtdescribe.Text = "Harina de maiz"
        f.GuardarToolStripMenuItem.PerformClick()
        Assert.Equal("HARINA DE MAIZ", Valor("select pdescribe from productos where pcode='P1'"))
        Assert.Equal(1, CInt(Valor("select count(*) from productos")))
    End Sub
    ''' <summary>
    ''' Inserts a product straight into the table with its stock, its cost as both pcosto and
    ''' pcostoreal, a first sale price of twice the cost and pden 0. The values are concatenated
    ''' into the SQL text, so callers pass plain codes such as P1.
    ''' </summary>
    Private Sub UnProducto(codigo As String, existencia As Double, costo As Double)
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into productos(pcode,pdescribe,pmedida,pexiste,pcosto,pcostoreal,pventa1,pden) values('" & codigo & "','PRODUCTO " & codigo & "','UNI'," & existencia & "," & costo & "," & costo & "," & costo * 2 & ",0)")
        End Using
    End Sub

    ''' <summary>
    ''' An entry adjustment of 3 on a product with 4 in the shop leaves 7 once the grid line is
    ''' processed.
    ''' </summary>
    <Fact>
    Public Sub AnEntryAdjustmentRaisesTheStock()
        CerrarMensajes()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("P1", 4, 10)
        Dim f As New AjustesAll
        f.Show()
        f.txtbuscarajuste.Text = "P1"
        ' Buscar_ProdAjustes loads the product into the form and returns True when it is found;
        ' the fields and the add button that follow work on that loaded product.
        Assert.True(f.Buscar_ProdAjustes("P1"))
        f.cmbtipoajuste.Text = "Entrada" : f.cmborigena.Text = "Existencia Local" : f.txtcant.Text = "3"
        f.btnagrega.PerformClick()
        Assert.Equal(1, f.dbajuste.RowCount)
        f.cmdproceder.PerformClick()
        f.Close()
        Assert.Equal(7.0, CDbl(Valor("select pexiste from productos where pcode='P1'")))
    End Sub
    ''' <summary>
    ''' An entry adjustment is built and then cancelled; the assert checks that no serial file named
    ''' after the product is left in the Data folder.
    ''' </summary>
    <Fact>
    Public Sub CancellingAnAdjustmentReturnsNoUnitAsASerial()
        CerrarMensajes()
        ElAdministrador()
        ModMain.DecTot = 2 : ModMain.YoSoy = "CAJA3"
        Dim ruta = CarpetaDeDatos("ajuste", "Data", "Cuentas")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("P7", 4, 10)
        Dim f As New AjustesAll
        f.Show()
        f.cmdnuevo.PerformClick()
        f.txtbuscarajuste.Text = "P7"
        Assert.True(f.Buscar_ProdAjustes("P7"))
        f.cmbtipoajuste.Text = "Entrada" : f.cmborigena.Text = "Existencia Local" : f.txtcant.Text = "3"
        f.btnagrega.PerformClick()
        ' SerIn is set only around the cancel click and cleared right after, so later tests run
        ' with it off.
        ModMain.SerIn = True
        f.cmdcancel.PerformClick()
        ModMain.SerIn = False
        f.Close()
        Assert.False(File.Exists(ruta & "Base/Data/_P7.dat"))
    End Sub
    ''' <summary>
    ''' Moves 2 of the 5 units in the shop to the first deposit: the shop keeps 3 and pdeposito1
    ''' gets 2.
    ''' </summary>
    <Fact>
    Public Sub ALocalTransferMovesStockFromTheShopToADeposit()
        CerrarMensajes()
        ElAdministrador()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("P2", 5, 10)
        Dim f As New Traslados
        f.Show()
        ' A new transfer is started before its header fields are filled.
        f.NuevoTraslado(0)
        f.txtemisor.Text = "JUAN" : f.cmbmotivotr.Text = "Envio de productos" : f.txtreceptor.Text = "PEDRO"
        f.cmborigena.Text = "Existencia Local" : f.cmbdestino.Text = "Deposito 1"
        f.TxtBuscartraslado.Text = "P2"
        Assert.True(f.Buscar_ProdTraslados("P2"))
        f.Txtcant.Text = "2"
        f.Checkfully()
        f.btnagrega.PerformClick()
        Assert.Equal(1, f.DbTrasl.RowCount)
        f.cmdpr.PerformClick()
        f.Close()
        Assert.Equal(3.0, CDbl(Valor("select pexiste from productos where pcode='P2'")))
        Assert.Equal(2.0, CDbl(Valor("select pdeposito1 from productos where pcode='P2'")))
    End Sub
    ''' <summary>
    ''' The department filter loads P3 and P4 (department 7) but not P5. A 10% rise therefore moves
    ''' 20 to 22 and 40 to 44, and P5 keeps its first price of 60.
    ''' </summary>
    <Fact>
    Public Sub ATenPercentRiseChangesOnlyTheDepartmentsSalePrices()
        CerrarMensajes()
        ModMain.DecTot = 2
        UnProducto("P3", 1, 10) : UnProducto("P4", 1, 20) : UnProducto("P5", 1, 30)
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "update productos set pdepaid=7 where pcode in ('P3','P4')")
        End Using
        Dim f As New Accmore
        f.Show()
        f.lblavise.Text = "Departamento" : f.lbliddepart.Text = "7"
        Assert.True(f.Linkdeacciones("VIVERES"))
        Assert.Equal(2, f.dbchargue.RowCount)
        f.PorcentajeSobrePreciosDeVentaToolStripMenuItem.PerformClick()
        f.txtfilt1.Text = "10"
        f.tlcheck.PerformClick()
        f.tlapplic.PerformClick()
        f.Close()
        Assert.Equal(22.0, CDbl(Valor("select pventa1 from productos where pcode='P3'")))
        Assert.Equal(44.0, CDbl(Valor("select pventa1 from productos where pcode='P4'")))
        Assert.Equal(60.0, CDbl(Valor("select pventa1 from productos where pcode='P5'")))
    End Sub
    ''' <summary>
    ''' A product in department 8 with no first sale price still has its real cost divided: 10 / 2 =
    ''' 5.
    ''' </summary>
    <Fact>
    Public Sub DividingTheCostsKeepsTheBaseOfAProductWithoutAFirstPrice()
        CerrarMensajes()
        ModMain.DecTot = 2
        UnProducto("P6", 1, 10)
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "update productos set pventa1=0, pdepaid=8 where pcode='P6'")
        End Using
        Dim f As New Accmore
        f.Show()
        f.lblavise.Text = "Departamento" : f.lbliddepart.Text = "8"
        Assert.True(f.Linkdeacciones("VIVERES"))
        f.AjustarLosCostosPorRecoversióndividirEntreToolStripMenuItem.PerformClick()
        f.txtfilt1.Text = "2"
        f.tlcheck.PerformClick()
        f.tlapplic.PerformClick()
        f.Close()
        Assert.Equal(5.0, CDbl(Valor("select pcostoreal from productos where pcode='P6'")))
    End Sub
    ''' <summary>
    ''' A formula of 2 M1 and 1 M2 per unit of PF is saved as two formula_prd rows. Starting a run
    ''' of 3 takes 2 × 3 = 6 of M1's 10, leaving 4, and 1 × 3 = 3 of M2's 10, leaving 7. Ending it
    ''' puts 3 of PF in stock and sets the run's status to 4.
    ''' </summary>
    <Fact>
    Public Sub AProductionRunConsumesItsFormulasMaterials()
        CerrarMensajes()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("PF", 0, 0) : UnProducto("M1", 10, 2) : UnProducto("M2", 10, 3)
        ' The default instances of My.Forms are used, so the form the timer answers is the same
        ' instance that Produce shows.
        Dim fo As Produceformula = Selvitix.My.MyProject.Forms.Produceformula
        fo.lblaccion.Text = "Inicio"
        fo.Show()
        fo.txtnombre.Text = "Pan" : fo.txtcodfinal.Text = "PF" : fo.txtqtyfinal.Text = "1"
        fo.txtcodigo.Text = "M1" : fo.txtcant.Text = "2" : fo.btnagregar.PerformClick()
        fo.txtcodigo.Text = "M2" : fo.txtcant.Text = "1" : fo.btnagregar.PerformClick()
        fo.btnguardar.PerformClick()
        fo.Close()
        Assert.Equal(2, CInt(Valor("select count(*) from formula_prd")))
        Dim p As Produce = Selvitix.My.MyProject.Forms.Produce
        CarpetaDeDatos("produce", "Data")
        p.Show()
        ' Opens the formula picker; the timer picks its first formula, which shows up as PF in
        ' lblcodprodfinal.
        p.ToolStripButton5.PerformClick()
        Assert.Equal("PF", p.lblcodprodfinal.Text)
        p.txtnameproduce.Text = "Lote de pan" : p.txtcant.Text = "3" : p.txtlote.Text = "L1"
        ' The run is saved as one produce_list row before it is started.
        p.cmdsalvar.PerformClick()
        Assert.Equal(1, CInt(Valor("select count(*) from produce_list")))
        p.btniniciarproceso.PerformClick()
        Assert.Equal("Iniciada la producción", p.lblstatusprod.Text)
        Assert.Equal(4.0, CDbl(Valor("select pexiste from productos where pcode='M1'")))
        Assert.Equal(7.0, CDbl(Valor("select pexiste from productos where pcode='M2'")))
        p.btnfinalizaproceso.PerformClick()
        p.Close()
        Assert.Contains("Producción finalizada", Mensajes)
        Assert.Equal(3.0, CDbl(Valor("select pexiste from productos where pcode='PF'")))
        Assert.Equal(4, CInt(Valor("select plstatus from produce_list")))
    End Sub
    ''' <summary>
    ''' A service is created by typing its code in the search box and pressing Enter. It is saved
    ''' with its code and description in upper case, then edited in place on the same row.
    ''' </summary>
    <Fact>
    Public Sub AServiceIsCreatedFromItsSearchCode()
        CerrarMensajes()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Dim f As New iServicios
        f.Show()
        f.txtsearch.Text = "s1"
        ' The KeyPress handler is private, so it is reached by reflection with an Enter key
        ' (character 13), just as a key press would call it.
        GetType(iServicios).GetMethod("Txtsearch_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.txtsearch, New System.Windows.Forms.KeyPressEventArgs(ChrW(13))})
        f.txtdescribe.Text = "Instalacion" : f.txtprecio1.Text = "50"
        f.GuardarToolStripMenuItem.PerformClick()
        Assert.Equal("INSTALACION", Valor("select sdescribe from servicios where scode='S1'"))
        Assert.Equal(50.0, CDbl(Valor("select sventa1 from servicios where scode='S1'")))
        f.ModificarYAgregarToolStripMenuItem.PerformClick()
        f.txtdescribe.Text = "Instalacion de red"
        f.GuardarToolStripMenuItem.PerformClick()
        f.Close()
        ' "Producto Guardado" is the caption the service form shows on a save.
        Assert.Contains("Producto Guardado", Mensajes)
        Assert.Equal("INSTALACION DE RED", Valor("select sdescribe from servicios where scode='S1'"))
    End Sub
    ''' <summary>
    ''' Only B1 is sold by the kilo, so the list shows one row. Sending it to the scale writes a PLU
    ''' file with a header line and B1's sale price of 10 (twice its cost of 5) written as 1000, in
    ''' hundredths.
    ''' </summary>
    <Fact>
    Public Sub TheKgProductsListIsSentToAScaleAsItsPluFile()
        CerrarMensajes()
        ModMain.DecTot = 2
        UnProducto("B1", 1, 5) : UnProducto("B2", 1, 5)
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "update productos set pmedida='KG' where pcode='B1'")
        End Using
        Dim carpeta As String = CarpetaDeDatos("balanza")
        ' The export folder is a shared StringBuilder in ModMain; it is emptied before the test
        ' folder is appended, so no earlier path remains.
        ModMain.RutaPlusFromFilesCSV.Length = 0
        ModMain.RutaPlusFromFilesCSV.Append(carpeta)
        Dim f As New BalStreCon
        f.Show()
        f.TodosToolStripMenuItem.PerformClick()
        Assert.Equal(1, f.Db1.RowCount)
        ' The scale row holds the model, an empty second field, the shop stock as origin and two
        ' zeros; the send button writes the file for this row.
        f.Db2.Rows.Add("Balanza XACTA XAC-30E", "", "Existencia Local", 0, 0)
        f.ToolStripButton10.PerformClick()
        f.Db1.Rows.Clear()
        f.Close()
        Assert.Equal({"Numero;Nombre;Precio", "B1;PRODUCTO B1;1000"}, File.ReadAllLines(carpeta & "Datos0PLU.txt"))
    End Sub
    ''' <summary>
    ''' Three small forms each save one row: equipment with its cost, supplies with their quantity,
    ''' and a fixed cost whose amount also shows in the form's total. Lookup by 'ALQUILER' shows the
    ''' fixed cost's description is stored in upper case.
    ''' </summary>
    <Fact>
    Public Sub EquipmentSuppliesAndFixedCostsAreSavedFromTheirForms()
        CerrarMensajes()
        ModMain.DecTot = 2
        Dim m As New muebles
        m.Show()
        m.txtdescribe.Text = "Nevera" : m.txtcosto.Text = "300"
        m.BtnGuardar.PerformClick()
        m.Close()
        Assert.Equal(300.0, CDbl(Valor("select mcosto from muebles")))
        Dim i As New InsumosInv
        i.Show()
        i.txtdescribe.Text = "Bolsas" : i.txtcantidad.Text = "100" : i.txtcosto.Text = "1"
        i.BtnGuardar.PerformClick()
        i.Close()
        Assert.Equal(100.0, CDbl(Valor("select inscantidad from insumos")))
        Dim c As New CostosFijos
        c.Show()
        c.TxtDescribe.Text = "Alquiler" : c.TxtMonto.Text = "500"
        c.BtnGuardar.PerformClick()
        Assert.Contains("500", c.LblTotal.Text)
        c.Close()
        Assert.Equal(500.0, CDbl(Valor("select cmontovalor from costosfijos where ccostodescribe='ALQUILER'")))
    End Sub
    ''' <summary>
    ''' Components C1 × 2 at cost 2 and C2 × 1 at cost 3 are saved as two comboss rows, and the
    ''' combo takes 2 × 2 + 1 × 3 = 7 as its real cost.
    ''' </summary>
    <Fact>
    Public Sub AComboKeepsItsComponentsAndTakesTheirCost()
        CerrarMensajes()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("K1", 0, 0) : UnProducto("C1", 5, 2) : UnProducto("C2", 5, 3)
        Dim f As New frmcombo
        f.Show()
        ' IniciarlosCombos opens the combo card for K1 and returns True when it loads.
        Assert.True(f.IniciarlosCombos("K1", "COMBO", 0, 0, 0, 0))
        f.txtbuscar.Text = "C1" : f.txtcant.Text = "2" : f.btnsearch.PerformClick()
        f.txtbuscar.Text = "C2" : f.txtcant.Text = "1" : f.btnsearch.PerformClick()
        f.btnguardar.PerformClick()
        Assert.Equal(2, CInt(Valor("select count(*) from comboss where ccode1='K1'")))
        Assert.Equal(7.0, CDbl(Valor("select pcostoreal from productos where pcode='K1'")))
    End Sub
    ''' <summary>
    ''' Three labels of E1 are listed and the sheet template is saved, and the save of the settings
    ''' is the only message raised. A second form then opens with the same count of 3, read back
    ''' from the kept list.
    ''' </summary>
    <Fact>
    Public Sub ALabelSheetIsPreparedOnItsSavedTemplate()
        CerrarMensajes()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("E1", 1, 5)
        Dim carpeta As String = CarpetaDeDatos("etiquetas", "Servicios")
        ' RutaLocal is a shared StringBuilder; it is emptied and then set, so the template and the
        ' list are written in the test folder.
        ModMain.RutaLocal.Length = 0
        ModMain.RutaLocal.Append(carpeta)
        Dim f As New Etiquet
        f.Show()
        Assert.True(f.BuscaEnProductos("E1"))
        f.txtcant.Text = "3"
        f.Button1.PerformClick()
        Assert.Equal(1, f.Db1.RowCount)
        Assert.Equal("3", f.lbltotalA.Text)
        f.cmbcombo.Text = "Carta I 30 Etiq. Hoja (5 x 2.5 cm)"
        f.txtw.Text = "5" : f.txth.Text = "2,5"
        f.cmdsalvar.PerformClick()
        f.Close()
        Assert.Equal("Carta I 30 Etiq. Hoja (5 x 2.5 cm)", f.lblplantilla.Text)
        Assert.Equal({"Almacenar configuración"}, Mensajes)
        ' The list kept in Reserva.prc opens with its label count, the count the sheet prints.
        Dim g As New Etiquet
        g.Show()
        Assert.Equal("3", g.lbltotalA.Text)
        g.Close()
    End Sub
    ''' <summary>
    ''' Previews a multi-price roll ticket with YesIva off and expects no message box at all.
    ''' </summary>
    <Fact>
    Public Sub AMultiPriceTicketOfNetPricesIsPreviewedWithoutAnError()
        CerrarMensajes()
        ModMain.DecTot = 2
        ModMain.YesIva = False
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Dim carpeta As String = CarpetaDeDatos("etiquetasmulti", "Servicios")
        ModMain.RutaLocal.Length = 0
        ModMain.RutaLocal.Append(carpeta)
        ' The preview of the sample label ("Vista previa"), closed once its page is drawn; the YesIva off
        ' price line read an empty text as a number and the preview showed that error instead.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 500}
        ' Refresh makes the preview draw its page before the dialog is closed. An error raised
        ' while drawing would then show as a message box that the other timer records.
        AddHandler t.Tick, Sub()
                               For Each v In System.Windows.Forms.Application.OpenForms.OfType(Of System.Windows.Forms.PrintPreviewDialog).ToList()
                                   v.PrintPreviewControl.Refresh()
                                   v.Close()
                               Next
                           End Sub
        Dim f As New Etiquet
        Try
            f.Show()
            f.cmbcombo.Text = "Ticket por Rollo (57 mm) Multi Precio"
            f.txtw.Text = "5,7" : f.txth.Text = "5"
            ' Started just before the preview click, because the preview dialog is modal and the
            ' click returns only after it closes.
            t.Start()
            f.ToolStripButton5.PerformClick()
            Assert.Empty(Mensajes)
        Finally
            ' Stopped and disposed in Finally, so a failed assertion does not leave a timer
            ' closing previews in later tests.
            t.Stop() : t.Dispose()
            f.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Two pending rows of order 9 (ts_tipotras 0), for 3 of R1 and 4 of R2, are applied together.
    ''' R1 goes from 1 to 4, R2 from 2 to 6, and both rows end as type 1.
    ''' </summary>
    <Fact>
    Public Sub AReceivedTransferOfTwoLinesIsAppliedWhole()
        CerrarMensajes()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("R1", 1, 10) : UnProducto("R2", 2, 10)
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into trasladomain(ts_idorder,ts_dateorder,ts_tipotras,ts_code,ts_describe,ts_quanty,ts_costofct,ts_costofull,ts_d0) values " &
                     "(9,'2026-03-05',0,'R1','PRODUCTO R1',3,10,10,3),(9,'2026-03-05',0,'R2','PRODUCTO R2',4,10,10,4)")
        End Using
        Dim f As New TrasladosRecibidos
        f.Show()
        ' The count of rows waiting to be applied, both lines of the order.
        Assert.Equal("2", f.LblQuantyToAplic.Text)
        f.TlAplicar.PerformClick()
        f.Close()
        Assert.Contains("Traslados aplicados", Mensajes)
        Assert.Equal(4.0, CDbl(Valor("select pexiste from productos where pcode='R1'")))
        Assert.Equal(6.0, CDbl(Valor("select pexiste from productos where pcode='R2'")))
        Assert.Equal(2, CInt(Valor("select count(*) from trasladomain where ts_tipotras=1")))
    End Sub
    ''' <summary>
    ''' A mode is picked, one of its fields removed, and then the template restored back to 12
    ''' fields. The mode's settings are kept in a file of their own, CNFexpInv3.dat.
    ''' </summary>
    <Fact>
    Public Sub AnInventoryExportModeIsSavedAndRestoredUnderItsOwnName()
        CerrarMensajes()
        Dim carpeta As String = CarpetaDeDatos("expinvent", "Servicios")
        Dim f As New Expinvent
        f.Show()
        f.BásicoClasificadoPorDepartamentosToolStripMenuItem.PerformClick()
        f.listresult.Items.RemoveAt(0)
        f.RestaurarPlamtillaToolStripMenuItem.PerformClick()
        Assert.Equal(12, f.listresult.Items.Count)
        f.Close()
        Assert.True(File.Exists(Path.Combine(carpeta, "Base", "Servicios", "CNFexpInv3.dat")))
    End Sub
    ''' <summary>
    ''' A1 has 2 in stock with a sold-out level of 5, and A2 has 10. A code filter for A2 lists A2
    ''' alone, and Solo Agotado lists A1 alone.
    ''' </summary>
    <Fact>
    Public Sub AnInventoryListIsFilteredByCodeAndBySoldOutStock()
        CarpetaDeDatos("expinvent", "Servicios")
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into productos(pcode,pdescribe,pexiste,pagotado) values('A1','AZUCAR',2,5),('A2','ARROZ',10,5)")
        End Using
        Dim f As New Expinvent
        f.Show()
        f.BásicoClasificadoPorDepartamentosToolStripMenuItem.PerformClick()
        ' The demo offer is declined, so the list is built as a demo.
        Dim listar = Sub()
                         ' The timer answers each modal form with No while the list button runs.
                         ' The Using disposes it once the click returns, so no answer reaches a
                         ' later step.
                         Using t As New System.Windows.Forms.Timer With {.Interval = 200}
                             AddHandler t.Tick, Sub()
                                                    For Each v In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).Where(Function(x) x.Modal).ToList()
                                                        ' Setting DialogResult on a modal form closes it
                                                        ' with that result.
                                                        v.DialogResult = System.Windows.Forms.DialogResult.No
                                                    Next
                                                End Sub
                             t.Start()
                             f.ToolStripButton1.PerformClick()
                         End Using
                     End Sub
        f.cmbcampofiltra.Text = "Código" : f.txtfiltrar.Text = "A2"
        listar()
        Assert.Equal(1, f.db1.RowCount)
        Assert.Equal("A2", f.db1.Item(0, 0).Value)
        ' Solo Agotado: the stock at or below its sold-out level, 2 of 5.
        f.cmbcampofiltra.Text = "No Filtrar" : f.txtfiltrar.Text = "" : f.cmbtipoeixte.Text = "Solo Agotado"
        listar()
        Assert.Equal(1, f.db1.RowCount)
        Assert.Equal("A1", f.db1.Item(0, 0).Value)
        f.Close()
    End Sub
    ''' <summary>
    ''' The formula holds M1 twice (2 and 1 per unit), and the run of 3 is refused on the second
    ''' line. The 2 × 3 + 1 × 3 = 9 units taken go back, restoring M1's 10; no produce_prd row
    ''' remains and the run keeps status 1.
    ''' </summary>
    <Fact>
    Public Sub AStartRefusedOnARepeatedMaterialGivesItsStockBack()
        CerrarMensajes()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("PF", 0, 0) : UnProducto("M1", 10, 2)
        Dim fo As Produceformula = Selvitix.My.MyProject.Forms.Produceformula
        fo.lblaccion.Text = "Inicio"
        fo.Show()
        fo.txtnombre.Text = "Pan" : fo.txtcodfinal.Text = "PF" : fo.txtqtyfinal.Text = "1"
        fo.txtcodigo.Text = "M1" : fo.txtcant.Text = "2" : fo.btnagregar.PerformClick()
        fo.txtcodigo.Text = "M1" : fo.txtcant.Text = "1" : fo.btnagregar.PerformClick()
        fo.btnguardar.PerformClick()
        fo.Close()
        Dim p As Produce = Selvitix.My.MyProject.Forms.Produce
        CarpetaDeDatos("produce", "Data")
        p.Show()
        p.ToolStripButton5.PerformClick()
        p.txtnameproduce.Text = "Lote de pan" : p.txtcant.Text = "3" : p.txtlote.Text = "L1"
        p.cmdsalvar.PerformClick()
        ' The second M1 line is refused as already in the run: the start fails and all 9 taken go back.
        p.btniniciarproceso.PerformClick()
        p.Close()
        Assert.Contains("Producto existente en producción", Mensajes)
        Assert.Equal(10.0, CDbl(Valor("select pexiste from productos where pcode='M1'")))
        Assert.Equal(0, CInt(Valor("select count(*) from produce_prd")))
        Assert.Equal(1, CInt(Valor("select plstatus from produce_list")))
    End Sub
    ''' <summary>
    ''' Lot A (4) and lot B (6) make up the 10 in stock of L1. Lot A is selected and renamed B; the
    ''' save is refused as a duplicate and lot A stays.
    ''' </summary>
    <Fact>
    Public Sub ALotRenamedToTheNumberOfAnotherLotIsRefused()
        CerrarMensajes()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        CarpetaDeDatos("lotes", "Data")
        UnProducto("L1", 10, 5)
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into lotes(lpcode,lpcombo,lpvence,lexiste,lpprecio) values('L1','A','2026-06-01',4,5),('L1','B','2026-06-01',6,5)")
        End Using
        ' Loads L1 on the invent default instance, which the lots form reads. It is disposed at
        ' the end, so a later use of My.Forms.invent builds a new form.
        Selvitix.My.MyProject.Forms.invent.FindProduct("L1")
        Dim f As New LotesFull
        f.Show()
        ' LOADED fills the lot grid for L1 with a stock of 10 and returns True when it succeeds.
        Assert.True(f.LOADED(0, "L1", "", 10, 0, 0))
        f.dblote.CurrentCell = f.dblote.Item(0, 0)
        ' The grid click handler is private, so it is called by reflection after the current cell
        ' is set to row 0, which loads lot A into the fields.
        GetType(LotesFull).GetMethod("dblote_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.dblote, EventArgs.Empty})
        ' Lot A is edited and given lot B's number.
        f.btnedit.PerformClick()
        f.txtlote.Text = "B"
        f.cmdsalvar.PerformClick()
        f.cmdcancel.PerformClick()
        f.Close()
        Selvitix.My.MyProject.Forms.invent.Dispose()
        Assert.Contains("Lote Duplicado", Mensajes)
        Assert.Equal(1, CInt(Valor("select count(*) from lotes where lpcombo='A'")))
    End Sub
    ''' <summary>
    ''' A start of 0.1 plus entries of 0.2 make the 0.3 in stock. As Doubles, 0.1 + 0.2 is not
    ''' exactly 0.3, yet the audit row of K1 is expected to pass with "Okey" in column 21. The
    ''' report fills the grid of the Lreports default instance.
    ''' </summary>
    <Fact>
    Public Sub TheStockAuditPassesAProductWhoseDecimalQuantitiesBalance()
        ModMain.DecTot = 2
        ModMain.eDec = False
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            ' 0.1 kg at the start and 0.2 kg bought make the 0.3 kg in stock.
            Ejecutar(cn, "insert into productos(pcode,pdescribe,pmedida,pinventarioinicial,pentradasx,pexiste) values('K1','AZUCAR','KG',0.1,0.2,0.3)")
        End Using
        Assert.True(New ReportsAll().Rep_Product_AuditoriaEXT())
        Dim fila = Selvitix.My.MyProject.Forms.Lreports.Dbh.Rows.Cast(Of System.Windows.Forms.DataGridViewRow).First(Function(r) Not r.IsNewRow AndAlso r.Cells(0).Value.ToString = "K1")
        Assert.Equal("Okey", fila.Cells(21).Value.ToString)
    End Sub
    ''' <summary>
    ''' A past voucher at the second rate: 8% on a base of 500 gives a tax of 40 and a total of 540,
    ''' with 75% withheld as 30. Opened from the history, the form must show 500 as the total of
    ''' bases, not that base counted again.
    ''' </summary>
    <Fact>
    Public Sub AHistoricIvaVoucherAtTheSecondRateShowsItsBaseOnce()
        CerrarMensajes()
        ' The three tax rates are set so that the voucher's 8% matches the second one.
        ModMain.DecTot = 2 : ModMain.Iva1 = 16 : ModMain.Iva2 = 8 : ModMain.Iva3 = 31
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into pivva(pindice,pirif,pirecibo,pifecha,pifecharet,pitipdoc,pitotaltodo,pitotbase,pipralicu,pitotiva,piprreten,pitotret,piname) " &
                     "values('H','J1','9','2026-02-05','2026-02-05',1,540,500,8,40,75,30,'PROV')")
        End Using
        Using f As New RetencionesIVA
            ' The history of the period and its voucher opened, as a double click on its row opens it.
            GetType(RetencionesIVA).GetMethod("OpenRelacion_Older", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {"H"})
            f.ClearT()
            f.lblprac.Text = "75"
            GetType(RetencionesIVA).GetMethod("LLenarDatosEnFichaHistoric", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            Assert.Equal(500.0, CDbl(f.lbltotalBases.Text))
            Assert.Equal(540.0, CDbl(f.lblTotalDoc.Text))
        End Using
    End Sub
    ''' <summary>
    ''' Each component enters the combo once. Committing, laying away and then selling from the
    ''' layaway each return 1, and afterwards neither component keeps a unit reserved or committed.
    ''' </summary>
    <Fact>
    Public Sub AComboReservedAndThenSoldLeavesNoUnitOfItsComponentsReserved()
        CerrarMensajes()
        ModMain.DecTot = 2 : ModMain.VenderSinExiste = False
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("K2", 0, 0) : UnProducto("C3", 5, 2) : UnProducto("C4", 5, 3)
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into comboss(ccode1,ccode2,cporc1,ccosto,cventa1,pdepaid) values('K2','C3',1,2,4,0),('K2','C4',1,3,6,0)")
        End Using
        ' The sale commits the combo, the layaway reserves it and paying it off sells it, each on its own screen.
        Assert.Equal(1, New Stock().Set_Combos_Compromete("K2", 1, 0, False))
        Assert.Equal(1, New Stock().Set_Combo_Apartar("K2", 1, 0))
        Assert.Equal(1, New Stock().Set_Combo_VenderDEaPART("K2", 1, 10, "7", 1, 0))
        For Each codigo In {"C3", "C4"}
            Assert.Equal(0.0, CDbl(Valor("select papartado from productos where pcode='" & codigo & "'")))
            Assert.Equal(0.0, CDbl(Valor("select pcomprometido from productos where pcode='" & codigo & "'")))
        Next
    End Sub
    ''' <summary>
    ''' In the first run R3's row is already type 1, so it is not pending, and R4 has nothing short.
    ''' No shortfall adjustment is asked and R4 goes from 2 to 6. In the second run R5 comes with 3,
    ''' of which 2 are received and 1 is short. Its stock goes from 0 to 2, and the single
    ''' adjustment detail file holds one line, for R5.
    ''' </summary>
    <Fact>
    Public Sub AReceivedTransferAdjustsOnlyTheShortfallOfItsPendingRows()
        CerrarMensajes()
        ElAdministrador()
        ModMain.DecTot = 2 : ModMain.YoSoy = "CAJA3"
        Dim ruta = CarpetaDeDatos("recibidos", "Cuentas")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("R3", 1, 10) : UnProducto("R4", 2, 10) : UnProducto("R5", 0, 10)
        ' R3 was applied on an earlier day with 2 short; R4 waits with nothing short.
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into correlos() values()")
            Ejecutar(cn, "insert into trasladomain(ts_idorder,ts_dateorder,ts_tipotras,ts_code,ts_describe,ts_quanty,ts_costofct,ts_costofull,ts_d0,ts_fail) values " &
                     "(8,'2026-03-04',1,'R3','PRODUCTO R3',5,10,10,3,2),(9,'2026-03-05',0,'R4','PRODUCTO R4',4,10,10,4,0)")
        End Using
        Dim f As New TrasladosRecibidos
        f.Show()
        f.TlAplicar.PerformClick()
        Assert.DoesNotContain("Validación de ajuste de faltantes", Mensajes)
        Assert.Equal(6.0, CDbl(Valor("select pexiste from productos where pcode='R4'")))
        ' R5 then comes with 3, 1 of them short: its adjustment holds R5 alone.
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into trasladomain(ts_idorder,ts_dateorder,ts_tipotras,ts_code,ts_describe,ts_quanty,ts_costofct,ts_costofull,ts_d0,ts_fail) values " &
                     "(10,'2026-03-05',0,'R5','PRODUCTO R5',3,10,10,2,1)")
        End Using
        ' Reloads the list so that the new R5 row is read before the second apply.
        f.TodosToolStripMenuItem.PerformClick()
        f.TlAplicar.PerformClick()
        f.Close()
        Assert.Contains("Validación de ajuste de faltantes", Mensajes)
        Assert.Equal(2.0, CDbl(Valor("select pexiste from productos where pcode='R5'")))
        ' Single fails unless exactly one Ar*.dat file was written under Cuentas, and
        ' Assert.Single then requires that file to hold one line.
        Dim detalle = File.ReadAllLines(Directory.GetFiles(ruta & "Base/Cuentas", "Ar*.dat").Single())
        Assert.Single(detalle)
        Assert.StartsWith("R5" & vbTab, detalle(0))
    End Sub
    <Fact>
    Public Sub AServicesRiseInTheBulkEditorKeepsItsTaxAndTakesTheMarginBeforeTax()
        CerrarMensajes()
        ModMain.DecTot = 2
        ' The global tax settings are saved here and restored in Finally, so later tests keep
        ' their own values.
        Dim iva As Boolean = ModMain.YesIva, tasa As Double = ModMain.Iva1
        ModMain.YesIva = True : ModMain.Iva1 = 16
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into servicios(scode,sdescribe,sdepartamento,scosto,scostoreal,sventa1,siva) values('SV1','REVISION','TALLER',100,100,116,1)")
        End Using
        Try
            Dim f As New accservi
            f.Show()
            f.DepartamentoToolStripMenuItem.PerformClick()
            Assert.True(f.Linkdeacciones("TALLER"))
            f.PorcentajeSobrePreciosDeVentaToolStripMenuItem.PerformClick()
            f.txtfilt1.Text = "10"
            f.tlcheck.PerformClick()
            f.tlapplic.PerformClick()
            f.Close()
        Finally
            ModMain.YesIva = iva : ModMain.Iva1 = tasa
        End Try
        ' The tax column holds the service's tax (GENERAL): the rise keeps it, and the margin of
        ' 127,60 is taken on 110 before tax, over a cost of 100.
        Assert.Equal(1, CInt(Valor("select siva from servicios where scode='SV1'")))
        ' The rise traced: 100 × 1.10 = 110 before tax, and 110 × 1.16 = 127.6 with the 16% tax.
        Assert.Equal(127.6, CDbl(Valor("select sventa1 from servicios where scode='SV1'")))
        Assert.Equal(10.0, CDbl(Valor("select sporc1 from servicios where scode='SV1'")))
    End Sub
    <Fact>
    Public Sub AServiceEditedWithAnEmptyPriceBoxIsSavedWithThatPriceAtZero()
        CerrarMensajes()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        Dim f As New iServicios
        f.Show()
        f.txtsearch.Text = "s2"
        GetType(iServicios).GetMethod("Txtsearch_KeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f.txtsearch, New System.Windows.Forms.KeyPressEventArgs(ChrW(13))})
        ' The first save keeps 30 as the second price; after the box is emptied and saved again,
        ' the stored value is 0.
        f.txtdescribe.Text = "Soporte" : f.txtprecio1.Text = "50" : f.txtprecio2.Text = "30"
        f.GuardarToolStripMenuItem.PerformClick()
        Assert.Equal(30.0, CDbl(Valor("select sventa2 from servicios where scode='S2'")))
        ' With no cost the prices are not worked out again, so the emptied box stays empty.
        f.ModificarYAgregarToolStripMenuItem.PerformClick()
        f.txtprecio2.Text = ""
        f.GuardarToolStripMenuItem.PerformClick()
        f.Close()
        Assert.Equal(0.0, CDbl(Valor("select sventa2 from servicios where scode='S2'")))
    End Sub
    ''' <summary>
    ''' Two sales share a number and a day, with serials Z1 and Z2 and vouchers R1 and R2. Searching
    ''' by type, number, date and serial Z1 and then deleting takes the voucher number from sale 1
    ''' only, and sale 2 keeps R2.
    ''' </summary>
    <Fact>
    Public Sub AVoucherRegisteredInTheNextYearIsCancelledOnItsOwnDocumentOnly()
        CerrarMensajes()
        ModMain.DecTot = 2
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        ' Two invoices 100 of the same day, each of its own serial, each with its voucher; the first dated in December, registered in January.
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into ventas(fpedid,fdate,ftipo,fnumero,ffctcontrol,ftotal,fbase1,fiva1,fretiva,fretisrl,fnumret,fdatea) values " &
                     "(1,'2025-12-05','FCT','100','Z1',116,100,16,12,'2025-12-10','R1','2026-01-05'),(2,'2025-12-05','FCT','100','Z2',116,100,16,12,'2025-12-10','R2','2025-12-10')")
        End Using
        Using f As New retener
            f.Show()
            f.cmboperacion.Text = "01 Factura" : f.txtnum.Text = "100" : f.datefecha1.Text = "05/12/2025" : f.txtserial.Text = "Z1"
            f.Button4.PerformClick()
            f.btndel.PerformClick()
        End Using
        Assert.Equal("", Valor("select fnumret from ventas where fpedid=1"))
        Assert.Equal("R2", Valor("select fnumret from ventas where fpedid=2"))
    End Sub
    ''' <summary>
    ''' A collector's count of 7 against 10 in stock sets the stock to 7 and records an adjustment
    ''' with the motive "Ajuste por Recolección".
    ''' </summary>
    <Fact>
    Public Sub ACollectedCountShortOfTheStockMakesItsAutomaticAdjustment()
        CerrarMensajes()
        ModMain.DecTot = 2 : ModMain.YoSoy = "CAJA3"
        Dim ruta = CarpetaDeDatos("recoleccion", "Cuentas", "Servicios/DTColect")
        Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = "05/03/2026"
        UnProducto("P1", 10, 2)
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Ejecutar(cn, "insert into correlos() values()")
        End Using
        ' A data collector's file of the shop (location 0) counts 7 of the 10 in stock.
        File.WriteAllText(ruta & "Base/Servicios/DTColect/Pro1.csa", "P1;PRODUCTO P1;7;0;0;0;x" & vbCrLf)
        Dim f As New scanpalm
        f.Show()
        ' tlstar reads the collector files from the folder, and tlaplicar then applies the counts
        ' it read.
        f.tlstar.PerformClick()
        f.tlaplicar.PerformClick()
        f.Close()
        Assert.Equal(7.0, CDbl(Valor("select pexiste from productos where pcode='P1'")))
        Assert.Equal("Ajuste por Recolección", Valor("select trmotivo from trajustes"))
    End Sub
End Class
