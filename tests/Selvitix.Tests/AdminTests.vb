Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports Selvitix

' Administration: the configuration read back from fijos, users and their privileges,
' and the exchange rates, on the schema and start rows the program ships (Database/selvitix.sql
' and seed.sql) loaded into selvitix_admin_test.
<Collection("BaseDeDatos")>
Public Class AdminTests
    ''' <summary>
    ''' Name of the scratch database. xUnit builds a new instance of the class for each test method,
    ''' so the constructor drops and rebuilds this database before every test. Module fields in
    ''' ModMain are not rebuilt, so tests that change them set them again themselves.
    ''' </summary>
    Private Const Base As String = "selvitix_admin_test"
    ''' <summary>
    ''' Server-level connection string with no database in it. The constructor uses it as is so it
    ''' can drop and create the database. Consultar appends the database name to it.
    ''' </summary>
    Private Const Servidor As String = "server=127.0.0.1;user id=root_admin;password=secret"

    ''' <summary>
    ''' Runs before each test. It recreates the database, loads the schema and the seed rows, and
    ''' then points the program's own connection fields at it. The order matters: the database must
    ''' exist before ChangeDatabase, and the schema must be loaded before the seed inserts into its
    ''' tables.
    ''' </summary>
    Public Sub New()
        ' Spanish culture makes the comma the decimal separator for both Format and CDbl. For
        ' example, 174.5 becomes "174,50", which is what the consolidated report assertion
        ' expects.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Using cn As New MySqlConnection(Servidor)
            cn.Open()
            ' Two statements in one command. Dropping first means leftovers from an earlier run or
            ' an earlier test never reach the next one.
            Ejecutar(cn, "drop database if exists " & Base & "; create database " & Base & " character set utf8mb4")
            cn.ChangeDatabase(Base)
            ' The files are read from the Database folder beside the test assembly. The schema
            ' comes first because the seed file fills its tables.
            For Each archivo In {"selvitix.sql", "seed.sql"}
                ' MySqlScript splits the file into statements and runs them one after another. A
                ' single MySqlCommand would receive the whole file as one text.
                Call New MySqlScript(cn, File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", archivo))).Execute()
            Next
        End Using
        ' These globals are the connection settings the program's own code reads. Setting them to
        ' the same server, user and scratch database makes every form under test work on the
        ' freshly loaded data.
        ModMain.Ser_localHost = "127.0.0.1"
        ModMain.UserDordaBexRoot = "root_admin"
        ModMain.PassDordaBexRoot = "secret"
        ModMain.DBGlobal = Base
    End Sub

    ''' <summary>
    ''' Runs the SQL on an already open connection and returns the first column of the first row, or
    ''' Nothing when the statement returns no rows. COUNT(*) comes back as a Long, which is why the
    ''' count assertions compare against 1L.
    ''' </summary>
    Private Shared Function Ejecutar(cn As MySqlConnection, sql As String) As Object
        Using cmd As New MySqlCommand(sql, cn)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Opens a fresh connection to the scratch database for each call and closes it on return. Test
    ''' rows are therefore committed before the form under test reads them.
    ''' </summary>
    Private Shared Function Consultar(sql As String) As Object
        Using cn As New MySqlConnection(Servidor & ";database=" & Base)
            cn.Open()
            Return Ejecutar(cn, sql)
        End Using
    End Function

    <Fact>
    Public Sub ConfigurationShowsTheFijosRowItReadsAtTheStart()
        ' No WHERE clause, so every fijos row takes the phone and address. The form must then show
        ' these values, while the RIF is the one the seed rows already hold.
        Consultar("update fijos set htelefono='0212-5551234', hdireccion='VALENCIA'")
        Dim f As New Setup
        ' CargarSetup is a non-public instance method, so it is found with NonPublic and Instance
        ' binding flags and invoked with no arguments.
        GetType(Setup).GetMethod("CargarSetup", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, Nothing)
        Assert.Equal("0212-5551234", f.txttelefonoe.Text)
        Assert.Equal("VALENCIA", f.txtdireccione.Text)
        Assert.Equal("J000000000", f.TxtRifEmpresa.Text)
    End Sub

    <Fact>
    Public Sub ANewUserLogsInWithItsPasswordAndItsRoleIsRefusedTheConfiguration()
        Dim u As New usuariosf
        ' The 200 zeros form the privilege string and 21 is stored as the user's logsg, as the
        ' count query below confirms.
        Assert.True(u.CreateUser("Cajero1", "1234", StrDup(200, "0"), 21, 0))
        Dim p As New Password
        p.txtUser.Text = "cajero1"
        ' A wrong password, so the login is refused and the attempt counter moves to 1.
        p.txtpasword.Text = "9999"
        ' The refused login stays on the form and counts the attempt (Button1 is the form's accept button).
        GetType(Password).GetMethod("Button1_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(p, {p.Button1, EventArgs.Empty})
        Assert.Equal("Datos invalidos de acceso (1 de 3)", p.lblpasw.Text)
        ' The password is stored as a SHA2-256 hash. The query compares it with SHA2 of the plain
        ' text instead of reading it back.
        Assert.Equal(1L, Consultar("select count(*) from usuarios where user='cajero1' and password=SHA2('1234',256) and logsg=21"))
        ' Quien_es is a role prefix followed by the privilege string. With role 21 and all-zero
        ' privileges, privilege 1 is refused; with "25" alone it is granted.
        ModMain.Quien_es = "21" & StrDup(200, "0")
        Assert.False(ModMain.ValidarPrivilegios(1))
        ModMain.Quien_es = "25"
        Assert.True(ModMain.ValidarPrivilegios(1))
    End Sub

    ' Utilidades › Auditoría por Deberes Formales asks for the user's privilege before its audit key:
    ' a cashier who types the key is refused, the admin gets the audit screen.
    <Fact>
    Public Sub TheFiscalAuditOpensOnlyForAUserWithItsPrivilege()
        ' A distinct user name from the other user tests. Its password is the one the timer types
        ' for any user other than admin.
        Assert.True(New usuariosf().CreateUser("Cajero3", "1234", StrDup(200, "0"), 21, 0))
        ' The default Main instance from My.Forms lives for the whole test run, so the fields the
        ' audit handler reads are set again here.
        Dim m = Global.Selvitix.My.MyProject.Forms.Main
        ' The handler reads the cash date from this label in dd/MM/yyyy form.
        m.LblFecaja.Text = Format(Today, "dd/MM/yyyy")
        ModMain.MyCodeCountry = 862
        ' Shared between Abrir and the timer. Abrir sets it before each open so the timer types
        ' the matching user into the password form.
        Dim Usuario As String = ""
        ' A Windows Forms timer ticks through the UI message loop. Modal dialogs opened by the
        ' menu handler keep that loop running, so the ticks can fill in and answer each dialog
        ' while the handler waits on it.
        Dim t As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' The open forms are copied to a list first, because clicking a
                               ' button can close a form and change Application.OpenForms during
                               ' the loop.
                               For Each v In Application.OpenForms.Cast(Of Form).ToList()
                                   ' Posted, so that the denial's message box opens outside this tick and the timer answers it too.
                                   If TypeOf v Is Password AndAlso v.Visible Then CType(v, Password).txtUser.Text = Usuario : CType(v, Password).txtpasword.Text = If(Usuario = "admin", "0000", "1234") : v.BeginInvoke(New MethodInvoker(AddressOf CType(v, Password).Button1.PerformClick))
                                   ' The support form gets its key in its first TextBox, and then
                                   ' its accept button is clicked, as pressing Enter would.
                                   If v.Text = "Función de Soporte" Then v.Controls.OfType(Of TextBox).First().Text = "seniat" & Today.Year : CType(v.AcceptButton, Button).PerformClick()
                                   ' Any message box is dismissed with its first button.
                                   If v.GetType().Name.Contains("MessageBox") Then v.Controls.OfType(Of Button).First().PerformClick()
                               Next
                           End Sub
        t.Start()
        ' Returns whether an AuditoriaFiscal child opened. It closes every such child before
        ' returning, so the next call starts with none and its result depends only on its own
        ' user.
        Dim Abrir = Function(quien As String) As Boolean
                        Usuario = quien
                        ' The menu handler is non-public. A Nothing sender and empty arguments are
                        ' all it is given.
                        GetType(Main).GetMethod("AuditoriaSeniatToolStripMenuItem_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(m, {Nothing, EventArgs.Empty})
                        Dim Abierta = m.MdiChildren.OfType(Of AuditoriaFiscal).Any()
                        For Each a In m.MdiChildren.OfType(Of AuditoriaFiscal).ToList()
                            a.Close()
                        Next
                        Return Abierta
                    End Function
        ' The timer is disposed in Finally so it cannot keep answering forms in later tests, even
        ' when an assertion fails.
        Try
            ' The cashier is tried first. A refused open must leave no audit child behind, and
            ' only then is the admin expected to get one.
            Assert.False(Abrir("cajero3"))
            Assert.True(Abrir("admin"))
        Finally
            t.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub AnExchangeRateIsStoredReloadedAndFollowedByTheLinkedProducts()
        ' A product linked to another currency, with its own rate starting at 1. The second value
        ' passed below must replace that rate.
        Consultar("insert into productos(pcode, pmoneydif, ptasac) values ('P1', 1, 1)")
        ' Loads the currencies from the seed rows. The first one must be USD for the rate lookup
        ' further down.
        ModMain.ReCargarTasasdeCambio()
        Assert.Equal("USD", ModMain.Monex1.ToString)
        ' The first two values are the internal and second rates. The trace is: 36.75 goes to
        ' vcambiob1 of the otrmoney row with vdecov 10 and to the linked product's ptasac, while
        ' 36.5 is what the USD lookup returns.
        Assert.True(ModMain.DefinirTasaCambioAllMonedas(36.5, 36.75, 0, 0, 0, 0, 0, 0, 0, 0, 1))
        Assert.Equal(36.75, CDbl(Consultar("select vcambiob1 from otrmoney where vdecov=10")))
        Assert.Equal(36.5, ModMain.DevMonedaValorcambioInternaDBL("USD"))
        ' The product's rate moves from 1 to 36.75, the second value given, and not to 36.5.
        Assert.Equal(36.75, CDbl(Consultar("select ptasac from productos where pcode='P1'")))
    End Sub

    <Fact>
    Public Sub ASellerIsSavedAndItsMonthCommissionIsComputedWithoutTaxesAndCreditNotes()
        ' Two decimals for totals shown by the form.
        ModMain.DecTot = 2
        Dim f As New Vendedores
        f.TlNuevo.PerformClick()
        f.Txtvendedor.Text = "Ana Perez"
        f.TxtPOrcent.Text = "5"
        ' The name is saved in upper case. As the first seller in an empty table, it gets id 1.
        f.cmdsalvar.PerformClick()
        Assert.Equal(1L, Consultar("select count(*) from vendedores where vidvende=1 and vnombre='ANA PEREZ' and vporcent=5"))
        Dim hoy As String = Format(Today, "yyyy-MM-dd")
        ' Seller 1 has an invoice of 1160 with 160 tax and a credit note of 116 with 16 tax;
        ' seller 2 has 5800. The commission base is (1160 − 160) − (116 − 16) = 900, and 5 % of it
        ' is 45. Seller 2's sale stays out.
        Consultar("insert into ventas(fdate, fnumero, ftipo, fidvende, fvende, ftotal, fiva1) values ('" & hoy & "','1','FCT',1,'ANA PEREZ',1160,160)," &
                  "('" & hoy & "','2','NCD',1,'ANA PEREZ',116,16),('" & hoy & "','3','FCT',2,'OTRO',5800,800)")
        f.ToolStripMenuItem5.PerformClick()
        f.Date1.Value = Today : f.Date2.Value = Today
        f.BtnConsulta.PerformClick()
        ' Both of seller 1's documents are listed: the invoice and the credit note.
        Assert.Equal(2, f.Db2.RowCount)
        Assert.Equal(900.0, CDbl(f.Ltot3.Text))
        Assert.Equal(45.0, CDbl(f.Ltot2.Text))
        ' The payment asks for confirmation and is answered Yes. It writes receipt 1 with the 45
        ' paid and adds one row to the history grid.
        Responder(DialogResult.Yes, Sub() f.TlPagar.PerformClick())
        Assert.Equal(45.0, CDbl(Consultar("select pcpagado from pagocomisiones where pcidvende=1 and pcrecibo=1")))
        Assert.Equal(1, f.DbHist.RowCount)
        ' A paid commission reopens from the history with its period and percent, and is not offered for payment again.
        f.ToolStripButton1.PerformClick()
        ' The double-click handler is non-public. It loads the history row that is current after
        ' the history is shown.
        GetType(Vendedores).GetMethod("DbHist_DoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.DbHist, EventArgs.Empty})
        Assert.Equal(2, f.Db2.RowCount)
        Assert.Equal(45.0, CDbl(f.Ltot2.Text))
        ' The reopened period is already paid, so the pay button stays off and the same commission
        ' cannot be paid twice.
        Assert.False(f.TlPagar.Enabled)
    End Sub

    <Fact>
    Public Sub AnEmployeeIsCreatedOnASalaryProfileWithItsFortnightPay()
        ' The payroll screen takes its dates from the main form's cash date label, so that label
        ' is set first.
        ModMain.DecTot = 2
        Global.Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Format(Today, "dd/MM/yyyy")
        ' A monthly salary of 3000 for 5 days of 8 hours. Its fortnight is 3000 / 2 = 1500.
        Consultar("insert into emprofile(emprdet, emprtotals, emprdiasxsemanas, emprhorasxdia) values ('CAJERO', 3000, 5, 8)")
        Dim f As New Empleados
        ' Mono's date pickers give their Text once they have a window, as on the screen.
        For Each fecha In {f.txtfecini, f.TXTFECHAVACACION, f.deldate, f.aldate, f.date1, f.date2}
            fecha.CreateControl()
            Assert.NotEqual(IntPtr.Zero, fecha.Handle)
        Next
        ' Starts a new employee. The status label confirms the form is in that mode before the
        ' fields are filled.
        f.tlnuevoemp.PerformClick()
        Assert.Equal("Nuevo Empleado", f.lblestado.Text)
        f.txtnombre.Text = "Luis Gil" : f.txtrif.Text = "V-1.234.567" : f.txtdir.Text = "Caracas"
        ' The first salary entry is picked. The saved row must carry 3000 as its base, so this is
        ' the inserted profile.
        f.cmbsueldo.Text = f.cmbsueldo.Items(0)
        ' The salary and period adjustments are called directly in the order the screen runs them.
        ' The fortnight amount is derived only after both are known.
        f.ajustarSueldoI(f.cmbsueldo.Text)
        f.cmbperiodo.Text = "Quincenal"
        f.ajustarPeriodo()
        Assert.Equal(1500.0, CDbl(f.txtquincena.Text))
        Responder(DialogResult.OK, Sub() f.tlsalvar.PerformClick())
        ' The RIF is saved with the hyphen and dots removed ("V-1.234.567" becomes "V1234567") and
        ' the name in upper case. The search and the history file below use the bare RIF.
        Assert.Equal(1L, Consultar("select count(*) from employes where emrif='V1234567' and emnombre='LUIS GIL' and emsueldobase=3000 and emperiod='Quincenal'"))
        ' After a save the button turns off, so the same employee is not saved twice.
        Assert.False(f.tlsalvar.Enabled)
        ' The fortnight is paid with its receipt, kept in the employee's history of payments.
        Dim carpeta As String = CarpetaDeDatos("nomina")
        f.numax1.Value = 44 ' the weekly hours before overtime, from the module's profile (the form's Load)
        ' Moves the form into receipt preparation, as the status label shows, before the period is
        ' set.
        f.tlPrepararpagos.PerformClick()
        Assert.Equal("Preparando Recibo", f.lblestado.Text)
        ' The first to the fifteenth of the current month is one fortnight, the period paid.
        f.deldate.Value = New Date(Today.Year, Today.Month, 1) : f.aldate.Value = New Date(Today.Year, Today.Month, 15)
        ' Btnpagar1 is a button, which clicks only on a shown form: its handler is called as the click calls it.
        Responder(DialogResult.Yes, Sub() GetType(Empleados).GetMethod("Btnpagar1_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.Btnpagar1, EventArgs.Empty}))
        ' The fortnight's 1500 is credited to the employee's balance.
        Assert.Equal(1500.0, CDbl(Consultar("select emafavor from employes where emrif='V1234567'")))
        ' The history file is named after the bare RIF. The paid amount is one tab-separated field
        ' in it.
        Dim historia As String = File.ReadAllText(carpeta & "Base/Cuentas/Employs/EMP_V1234567l.emi")
        Assert.Contains(vbTab & "1500" & vbTab, historia)
        ' Relación de Nómina finds the fortnight's payroll by the period the payment moved its dates to.
        f.dbnomina.Columns.Clear()
        GetType(Empleados).GetMethod("BTNBUSCAR_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.BTNBUSCAR, EventArgs.Empty})
        Assert.Equal(1, f.dbnomina.RowCount)
    End Sub

    <Fact>
    Public Sub OvertimeIsPaidWithTheSurchargePercentOfTheModule()
        ' Same date and decimals setup as the employee test, because the overtime figure depends
        ' on them.
        ModMain.DecTot = 2
        Global.Selvitix.My.MyProject.Forms.Main.LblFecaja.Text = Format(Today, "dd/MM/yyyy")
        CarpetaDeDatos("nomina")
        ' Profile 7 has 6 days of 8 hours, which is 48 weekly hours and above the 44-hour limit
        ' set below.
        Consultar("insert into emprofile(emprid, emprdet, emprtotals, emprdiasxsemanas, emprhorasxdia) values (7, 'VIGILANTE', 3000, 6, 8)")
        ' emsueldotxt starts with the profile id, and that prefix links the employee to profile 7.
        Consultar("insert into employes(emnombre, emrif, emdir, emsueldotxt, emperiod, emotro, emsueldobase) values ('ANA RUIZ', 'V7', 'CARACAS', '7-VIGILANTE', 'Quincenal', 1500, 3000)")
        Dim f As New Empleados
        For Each fecha In {f.deldate, f.aldate}
            fecha.CreateControl()
        Next
        ' Loads the employee by RIF into the form, which is what the payment preparation works on.
        Assert.True(f.FindEmploy("V7"))
        ' numax1 is the weekly hour limit and numax2 the surcharge percent used for the overtime
        ' figure.
        f.numax1.Value = 44 : f.numax2.Value = 100
        f.tlPrepararpagos.PerformClick()
        ' 48 weekly hours over 44 give 8 in the fortnight, at 3000 / 30 / 8 = 12,50 an hour plus 100 %.
        Assert.Equal(200.0, CDbl(f.lbltothorasestrasf.Text))
    End Sub

    <Fact>
    Public Sub TheOlderSalaryFileIsMigratedOnceAndItsEmployeesKeepTheirProfile()
        ' The older profile files live under Base/Data in this folder.
        Dim carpeta As String = CarpetaDeDatos("perfiles", "Data")
        ' Profile 1 of the older file at 3000, with the weekly hours line left blank and the next limit at 44.
        Dim lineas As New List(Of String)
        For i As Integer = 0 To 49
            ' Each line starts with the same leading character. Its content after that follows the
            ' layout given in the comment above.
            lineas.Add("Ü" & If(i = 0, "3000", If(i = 48, "", If(i = 49, "44", "0"))))
        Next
        ' The file name carries the profile number, 01, which the employee's salary text below
        ' refers to.
        File.WriteAllLines(carpeta & "Base/Data/perfilE_01_.dat", lineas)
        ' The employee points to the older profile by text only, before any emprofile row exists.
        Consultar("insert into employes(emnombre, emrif, emsueldotxt) values ('ANA RUIZ', 'V7', 'Sueldo Base 1')")
        Dim f As New Empleados
        Dim abrir = GetType(Empleados).GetMethod("CONF_Perfil_Open", BindingFlags.Instance Or BindingFlags.NonPublic)
        ' The form opens twice: the second open finds nothing left to migrate.
        Responder(DialogResult.OK, Sub() abrir.Invoke(f, Nothing))
        Responder(DialogResult.OK, Sub() abrir.Invoke(f, Nothing))
        Assert.False(File.Exists(carpeta & "Base/Data/perfilE_01_.dat"))
        ' After migration the employee's salary text becomes the new profile id followed by
        ' "-Sueldo Base". The join proves the employee was relinked to the migrated row.
        Assert.Equal(1L, Consultar("select count(*) from employes e join emprofile p on e.emsueldotxt=concat(p.emprid, '-Sueldo Base') where e.emrif='V7'"))
        ' The value on the file's last line ends up in numax2.
        Assert.Equal(44D, f.numax2.Value)
    End Sub

    <Fact>
    Public Sub TheCompanyPickedFromTheLinkedListBecomesTheOneTheProgramRunsOn()
        ' A per-test folder. Its path is written into the ini blocks and into RutaLocal.
        Dim carpeta As String = CarpetaDeDatos("empresas")
        Directory.CreateDirectory(carpeta & "Center")
        ' Builds one company block of the ini file from its fields. The shared folder goes into
        ' PATH1 and PATH2, and the company's own folder suffix goes into PATH5.
        Dim bloque = Function(nombre As String, base As String, pref As Integer, carpetaEmp As String) _
            "[EMP]" & vbCrLf & String.Join(vbCrLf, {"#NAME=" & nombre, "#TYPE=0", "#SERVER=127.0.0.1", "#DBASE=" & base, "#PASSDB=", "#PATH1=" & carpeta, "#PATH2=" & carpeta,
                                                    "#PATH3=/usr/bin/", "#PREF=" & pref, "#PATH4=", "#PATH5=" & carpetaEmp, "#PATH6="}) & vbCrLf & "[/EMP]" & vbCrLf
        ' Two companies. Only the second has PREF=1 and names the scratch database, so starting it
        ' must switch the program onto that database.
        File.WriteAllText(carpeta & "Center/eLoad.ini", bloque("EMPRESA DEMO", "selvitix_uno", 0, "") & bloque("SEGUNDA EMPRESA", Base, 1, "2"))
        ' RutaLocal is a StringBuilder. Clearing it before appending keeps a path left by an
        ' earlier test from prefixing this one.
        ModMain.RutaLocal.Length = 0
        ModMain.RutaLocal.Append(carpeta)
        Dim f As New EmpresaS
        ' The load handler reads Center/eLoad.ini under RutaLocal and fills one grid row per
        ' block.
        GetType(EmpresaS).GetMethod("EmpresaS_Load", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f, EventArgs.Empty})
        Assert.Equal(2, f.db1.RowCount)
        ' The default company (PREF=1) is the current row; a click picks it and Aceptar starts it.
        GetType(EmpresaS).GetMethod("db1_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.db1, EventArgs.Empty})
        Assert.Equal("SEGUNDA EMPRESA", f.lbldefault1.Text)
        ' Set to the other company's database, so that IniciarEmpresa visibly has to change it.
        ModMain.DBGlobal = "selvitix_uno"
        Assert.True(f.IniciarEmpresa())
        Assert.Equal(Base, ModMain.DBGlobal)
        ' PATH5 "2" becomes the company folder "Base2\".
        Assert.Equal("Base2\", ModMain.EmpFolder)
        ' The database check runs against the scratch database that the switch selected.
        Assert.True(ModMain.VerificarVerDB())
    End Sub

    <Fact>
    Public Sub APaymentMethodMadeInTheConfigurationIsStoredWithTheNextCode()
        Dim f As New ConfMediosPagos
        ' The load handler is called directly because the form is never shown.
        GetType(ConfMediosPagos).GetMethod("ConfMediosPagos_Load", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f, EventArgs.Empty})
        Dim antes As Long = CLng(Consultar("select count(*) from fmediospagos"))
        f.tlnew.PerformClick()
        ' The proposed code is one more than the highest stored code, or 1 on an empty table
        ' because of IFNULL.
        Assert.Equal(CStr(CLng(Consultar("select ifnull(max(mpidcode),0)+1 from fmediospagos"))), f.TxtIdCode.Text)
        f.TxtNombre.Text = "ZELLE"
        ' The first category is picked, because the save needs one.
        f.CmbCategoria.Text = f.CmbCategoria.Items(0)
        Responder(DialogResult.OK, Sub() f.tlsave.PerformClick())
        Assert.Equal(antes + 1, CLng(Consultar("select count(*) from fmediospagos")))
        ' The new row keeps the code the form proposed, not another one.
        Assert.Equal(1L, Consultar("select count(*) from fmediospagos where mpnombre='ZELLE' and mpidcode=" & f.TxtIdCode.Text))
    End Sub

    <Fact>
    Public Sub TheLayoutEditorMarksTheSectionsBoxesAndNumbersTheDocumentWithItsDigits()
        Dim f As New PlantilladoSmart
        ' The section boxes are the check boxes placed directly on PHeaders. There must be at
        ' least one, or the All checks below would pass trivially.
        Dim cajas = f.PHeaders.Controls.OfType(Of CheckBox)().ToList()
        Assert.NotEmpty(cajas)
        f.MarcarTodosToolStripMenuItem.PerformClick()
        Assert.True(cajas.All(Function(c) c.Checked))
        f.DesmarcarTodosToolStripMenuItem.PerformClick()
        Assert.True(cajas.All(Function(c) Not c.Checked))
        f.chkDigitosNumberDoc.Checked = True
        f.nuDiditosNUmberDoc.Value = 6
        ' With six digits, the sample number 123 is padded to 000123 in the box's caption.
        Assert.Equal("Nro. Doc 000123", f.ChkNroDocShow.Text)
    End Sub

    <Fact>
    Public Sub TheLayoutEditorPrintsWithTheGridAndItsDefaultRestoreDeletesTheSavedTemplate()
        Dim carpeta As String = CarpetaDeDatos("plantilla", "Servicios")
        Dim f As New PlantilladoSmart
        ' Preparing the template writes its file under Base/Servicios. The name is "LE" followed
        ' by the upper-case template name and ".dll", as the path below shows.
        f.PreparaEntornoPlantilla("Factura", "Forma Libre Custom")
        Dim archivo As String = carpeta & "Base/Servicios/LEFORMA LIBRE CUSTOM.dll"
        Assert.True(File.Exists(archivo))
        f.ImprimirConCuadriculaToolStripMenuItem.PerformClick()
        ' The style label confirms the grid print option was taken.
        Assert.Equal("Cuadricula", f.lblStyle.Text)
        ' Restoring the default is confirmed with Yes and deletes the saved template file.
        Responder(DialogResult.Yes, Sub() f.RestaurarPorDefectoToolStripMenuItem.PerformClick())
        Assert.False(File.Exists(archivo))
    End Sub

    <Fact>
    Public Sub TheCommissionReportIsShownInTheCurrencyPicked()
        ModMain.DecTot = 2
        ModMain.ReCargarTasasdeCambio()
        ' An internal rate of 36.5 for USD, the currency the report converts to.
        Assert.True(ModMain.DefinirTasaCambioAllMonedas(36.5, 36.75, 0, 0, 0, 0, 0, 0, 0, 0, 1))
        ' The sale totals 438 with 73 tax, a base of 365. At 36.5 that is 10 USD, the total
        ' asserted below.
        Consultar("insert into ventas(fdate, fnumero, ftipo, fidvende, fvende, ftotal, fiva1) values ('" & Format(Today, "yyyy-MM-dd") & "','1','FCT',1,'ANA',438,73)")
        Dim f As New Vendedores
        f.ToolStripMenuItem6.PerformClick()
        f.tlmoneb.Text = ModMain.Monex1.ToString
        ' ModMain is shared across tests and is not reset by the constructor. The flag is
        ' therefore cleared in Finally, whatever the click does.
        ModMain.PvpEnOtraMOneda = True
        Try
            ' Clicking the currency button with USD as its text converts the report. The total
            ' column header then names the currency.
            f.tlmoneb.PerformClick()
        Finally
            ModMain.PvpEnOtraMOneda = False
        End Try
        Assert.Equal("Total Vendido USD", f.Db2.Columns(5).HeaderText)
        Assert.Equal(10.0, CDbl(f.Ltot3.Text))
    End Sub
    <Fact>
    Public Sub ASaleIsInvoicedOnTheDigitalPlatformTheSettingsPointAtAndARefusalGivesItsNumberBack()
        ' Each digital invoicing test uses its own data folder under Base/Servicios.
        CarpetaDeDatos("digital", "Servicios")
        ' Starts the platform stub and stores the Smart profile for this issuer RIF. Each test
        ' uses a different RIF.
        PlataformaSmart("J000000000")
        Dim Grid As New DataGridView With {.ColumnCount = 20, .AllowUserToAddRows = False}
        ' One line: 2 units at 10 give 20. At 16 % tax that is 3.2, so the payment and total are
        ' 23.2.
        Grid.Rows.Add(2, "1001", "TORNILLO", 10, 20, "GENERAL")
        ' The full amount is paid in the first payment slot, and the other ten slots are zero.
        Dim Pagos(10) As Double : Pagos(0) = 23.2
        Dim Detalles() As String = Enumerable.Repeat("", 11).ToArray()
        Dim Ceros() As Double = {0, 0, 0, 0, 0, 0}
        ' The lambda lets the same call run twice with identical arguments. Only the grid changes
        ' between the runs.
        Dim Emitir = Function() ModMain.StarInvoiceService(0, False, "Factura Digital Smart", "0", "", "", "", Grid, 20, 23.2, 0, 0, 0, 0, 0, False, "JUAN PEREZ", "V12345678", "CARACAS", "", "juan@example.com", 1, "", "", "", "", "", "", "14/12/2026", "14/12/2026", "10:00",
                                                     "", "", "", "", Pagos, Detalles, 23.2, "", 7, {20.0, 0, 0, 0, 0, 0}, {3.2, 0, 0}, Ceros, Ceros, "Bs", 1, 0, 0, "", "", "", "", "", "", "", 0, 0, 0, False)
        ' The invoice counter before issuing. A successful issue takes the next number.
        Dim Anterior As Integer = ModMain.LoadSecuencial_Numbers("a"c)
        Dim emitida As Boolean
        Responder(DialogResult.OK, Sub() emitida = Emitir())
        Assert.True(emitida)
        Assert.Equal(Anterior + 1, ModMain.LoadSecuencial_Numbers("a"c))
        ' The control number the platform answered is the one the program keeps for the sale.
        Assert.Equal(Format(Anterior + 1, "00000000"), Plataforma.Documentos(ModMain.NControlft)("numerointerno"))
        ' A document the platform refuses (no items) is not issued, and its number goes back to the counter.
        Grid.Rows.Clear()
        Responder(DialogResult.OK, Sub() emitida = Emitir())
        Assert.False(emitida)
        Assert.Equal(Anterior + 1, ModMain.LoadSecuencial_Numbers("a"c))
    End Sub

    <Fact>
    Public Sub ASurchargedSaleSendsEachItemLineToTheDigitalPlatformWithItsSurchargeAdded()
        ' Own folder and own RIF, so this document does not collide with the other Smart tests.
        CarpetaDeDatos("digitalrecargo", "Servicios")
        PlataformaSmart("J000000010")
        Dim Grid As New DataGridView With {.ColumnCount = 20, .AllowUserToAddRows = False}
        Grid.Rows.Add(2, "1001", "TORNILLO", 10, 20, "GENERAL")
        ' A 20 line plus a 10 % surcharge of 2 is 22. 16 % tax on 22 is 3.52, giving 25.52 in all.
        Dim Pagos(10) As Double : Pagos(0) = 25.52
        Dim Ceros() As Double = {0, 0, 0, 0, 0, 0}
        ' A 10% surcharge on the 20 of the line: the platform's log (its console) shows the line sent at 22.
        Dim registro As New StringWriter, consola As TextWriter = Console.Out
        ' The platform stub writes what it receives to the console. Redirecting it lets the test
        ' read the line amount sent.
        Console.SetOut(registro)
        Dim emitida As Boolean
        Try
            Responder(DialogResult.OK, Sub() emitida = ModMain.StarInvoiceService(0, False, "Factura Digital Smart", "0", "", "", "", Grid, 22, 25.52, 0, 0, 0, 10, 2, False, "JUAN PEREZ", "V12345678", "CARACAS", "", "juan@example.com", 1, "", "", "", "", "", "", "14/12/2026", "14/12/2026", "10:00",
                                                     "", "", "", "", Pagos, Enumerable.Repeat("", 11).ToArray(), 25.52, "", 7, {22.0, 0, 0, 0, 0, 0}, {3.52, 0, 0}, Ceros, Ceros, "Bs", 1, 0, 0, "", "", "", "", "", "", "", 0, 0, 0, False))
        Finally
            ' Restored in Finally so a failing call does not leave the console redirected for
            ' later tests.
            Console.SetOut(consola)
        End Try
        Assert.True(emitida)
        ' The line goes out at 22, with the surcharge already added to its 20.
        Assert.Contains("""monto"":""22""", registro.ToString())
    End Sub

    <Fact>
    Public Sub ATypeFiveDocumentThatTheFactoryPlatformRefusesGivesNoInvoiceNumberBack()
        CarpetaDeDatos("tfhka", "Servicios")
        ' Configuración › Factura Digital TheFHKA_VE: user, password, e-mail; 19 the service URL, a port where nothing answers.
        Dim libre As New TcpListener(IPAddress.Loopback, 0)
        ' Binding to port 0 makes the system pick a free port. Stopping the listener at once
        ' leaves a port where nothing answers.
        libre.Start() : Dim puerto As Integer = CType(libre.LocalEndpoint, IPEndPoint).Port : libre.Stop()
        Dim campos(19) As String
        campos(0) = "USUARIO" : campos(1) = "CLAVE" : campos(2) = "ventas@example.com" : campos(19) = "http://127.0.0.1:" & puerto & "/"
        ' The profile fields are joined with "||". Field 19 holds the service address.
        Assert.True(New FctDigital().SaveProfileConFact("TheFHKA_VE", String.Join("||", campos)))
        Dim Grid As New DataGridView With {.ColumnCount = 20, .AllowUserToAddRows = False}
        Grid.Rows.Add(2, "1001", "TORNILLO", 10, 20, "GENERAL")
        Dim Pagos(10) As Double : Pagos(0) = 23.2
        Dim Ceros() As Double = {0, 0, 0, 0, 0, 0}
        Dim Anterior As Integer = ModMain.LoadSecuencial_Numbers("a"c)
        Dim respuesta As String = ""
        ' Document type 4 with the same one-line sale as the other tests. The call cannot reach
        ' the service.
        Responder(DialogResult.OK, Sub() respuesta = New FctDig_TheFhkaVE().ProcesaInvoice(4, "0", "", "", "", Grid, 23.2, 0, 20, 0, 0, 0, 0, False, "JUAN PEREZ", "V12345678", "CARACAS", "", "juan@example.com", "", "",
                                                     "14/12/2026", "14/12/2026", "", "", "", "", Pagos, Enumerable.Repeat("", 11).ToArray(), 23.2, "", 7, {20.0, 0, 0, 0, 0, 0}, {3.2, 0, 0}, Ceros, Ceros, 0, "Bs", 1, "", "", 0, 0, 0))
        ' An unreachable service yields a reply starting with 199.
        Assert.StartsWith("199|", respuesta)
        ' Type "05" takes no invoice number, so none goes back to the counter.
        Assert.Equal(Anterior, ModMain.LoadSecuencial_Numbers("a"c))
    End Sub

    <Fact>
    Public Sub TheFactoryPlatformGetsTheTaxOfTheWholeLineForAnItemOfTwoUnits()
        CarpetaDeDatos("tfhkaiva", "Servicios")
        ' Two decimals and a 16 % rate, which produce the 3.2 tax per line.
        ModMain.DecTot = 2 : ModMain.Iva1 = 16
        Dim cuerpos As New List(Of String)
        Dim campos(19) As String
        campos(0) = "USUARIO" : campos(1) = "CLAVE" : campos(2) = "ventas@example.com"
        ' The stub answers authentication paths with a token and every other path with an accepted
        ' document, recording each request body in cuerpos.
        campos(19) = PlataformaQueAnota(cuerpos, Function(ruta) If(ruta.EndsWith("Autenticacion"), "{""codigo"":200,""mensaje"":""ok"",""token"":""T1"",""expiracion"":""2099-01-01T00:00:00""}",
                                                                   "{""codigo"":""200"",""mensaje"":""ok"",""resultado"":{""numeroControl"":""00-1"",""numeroDocumento"":""1""}}"))
        Assert.True(New FctDigital().SaveProfileConFact("TheFHKA_VE", String.Join("||", campos)))
        Dim Grid As New DataGridView With {.ColumnCount = 20, .AllowUserToAddRows = False}
        Grid.Rows.Add(2, "1001", "TORNILLO", 10, 20, "GENERAL")
        Dim Pagos(10) As Double : Pagos(0) = 23.2
        Dim Ceros() As Double = {0, 0, 0, 0, 0, 0}
        Dim respuesta As String = ""
        Responder(DialogResult.OK, Sub() respuesta = New FctDig_TheFhkaVE().ProcesaInvoice(0, "0", "", "", "", Grid, 23.2, 0, 20, 0, 0, 0, 0, False, "JUAN PEREZ", "V12345678", "CARACAS", "", "juan@example.com", "", "",
                                                     "14/12/2026", "14/12/2026", "", "", "", "", Pagos, Enumerable.Repeat("", 11).ToArray(), 23.2, "", 7, {20.0, 0, 0, 0, 0}, {3.2, 0, 0}, Ceros, Ceros, 0, "Bs", 1, "", "", 0, 0, 0))
        ' A reply starting with "201|true" means the document was accepted.
        Assert.StartsWith("201|true", respuesta)
        ' 2 at 10: the line of 20 carries 3.20 of tax, 23.20 in all.
        Assert.Contains("""precioItem"":""20"",""codigoImpuesto"":""G"",""tasaIVA"":""16"",""valorIVA"":""3.2"",""valorTotalItem"":""23.2""", cuerpos.Last())
    End Sub

    <Fact>
    Public Sub TheFactoryNumberRangesOfAnAccountWithoutAnyAreReportedAsNotObtained()
        CarpetaDeDatos("tfhkarangos", "Servicios")
        Dim campos(19) As String
        campos(0) = "USUARIO" : campos(1) = "CLAVE" : campos(2) = "ventas@example.com"
        ' Authentication succeeds, but the account's list of number ranges is empty.
        campos(19) = PlataformaQueAnota(New List(Of String), Function(ruta) If(ruta.EndsWith("Autenticacion"), "{""codigo"":200,""mensaje"":""ok"",""token"":""T1"",""expiracion"":""2099-01-01T00:00:00""}",
                                                                                  "{""codigo"":""200"",""mensaje"":""ok"",""numeraciones"":[]}"))
        Assert.True(New FctDigital().SaveProfileConFact("TheFHKA_VE", String.Join("||", campos)))
        ' With no ranges returned, the check reports them as not obtained.
        Assert.False(New FctDigital().ValidarCorrelatios("Factura Digital TheFHKA_VE"))
    End Sub

    <Fact>
    Public Sub ACreditNoteGoesToTheCgPlatformWithItsTypeAndTheInvoiceItAffects()
        CarpetaDeDatos("cgnota", "Servicios")
        ' Two decimals and a 16 % tax rate for the line amounts.
        ModMain.DecTot = 2 : ModMain.Iva1 = 16
        Dim cuerpos As New List(Of String)
        ' Configuración › Factura Digital CG: user, password, series; 17 the branch, 19 the service URL.
        Dim campos(19) As String
        campos(0) = "USUARIO" : campos(1) = "CLAVE" : campos(2) = "1" : campos(17) = "PRINCIPAL"
        ' Every path gets the same reply: a token plus one accepted document with its invoice and
        ' control numbers.
        campos(19) = PlataformaQueAnota(cuerpos, Function(ruta) "{""success"":true,""token"":""T1"",""invoice_list_success"":[{""invoice_number"":""00001"",""control_number"":""00-1""}]}")
        Assert.True(New FctDigital().SaveProfileConFact("CG", String.Join("||", campos)))
        Dim Grid As New DataGridView With {.ColumnCount = 20, .AllowUserToAddRows = False}
        Grid.Rows.Add(2, "1001", "TORNILLO", 10, 20, "GENERAL")
        Dim Pagos(10) As Double : Pagos(0) = 23.2
        Dim Ceros() As Double = {0, 0, 0, 0, 0, 0}
        Dim respuesta As String = ""
        ' Document type 1 with "00042" as the third argument: a credit note against invoice 00042.
        Responder(DialogResult.OK, Sub() respuesta = New FctDig_CGImprenta().ProcesaInvoice(1, "0", "00042", "", "", Grid, 23.2, 0, 20, 0, 0, 0, 0, False, "JUAN PEREZ", "V12345678", "CARACAS", "", "juan@example.com", "", "",
                                                     "14/12/2026", "14/12/2026", "", "", "", Pagos, Enumerable.Repeat("", 11).ToArray(), 23.2, "", 7, {20.0, 0, 0, 0, 0}, {3.2, 0, 0}, Ceros, Ceros, "", 0, "Bs", 1))
        Assert.StartsWith("201|true", respuesta)
        ' Type 1 goes out as DocumentType "2" and names the invoice it affects.
        Assert.Contains("""DocumentType"": ""2"",""AffectedDocumentNumber"":""00042"",", cuerpos.Last())
        ' An invoice with 10 of third-party exempt amounts sends them too.
        Responder(DialogResult.OK, Sub() respuesta = New FctDig_CGImprenta().ProcesaInvoice(0, "0", "", "", "", Grid, 23.2, 10, 20, 0, 0, 0, 0, False, "JUAN PEREZ", "V12345678", "CARACAS", "", "juan@example.com", "", "",
                                                     "14/12/2026", "14/12/2026", "", "", "", Pagos, Enumerable.Repeat("", 11).ToArray(), 23.2, "", 7, {20.0, 0, 0, 0, 0}, {3.2, 0, 0}, {0, 0, 0, 0, 10.0}, Ceros, "", 0, "Bs", 1))
        Assert.StartsWith("201|true", respuesta)
        ' The exempt third-party amount reaches the body as a number.
        Assert.Contains("""ExemptAmountThirdVES"":10,", cuerpos.Last())
    End Sub

    ' A platform on a free loopback port: it keeps the body of each request and answers what
    ' respuesta gives for the request's path. Gives its address.
    Private Shared Function PlataformaQueAnota(cuerpos As List(Of String), respuesta As Func(Of String, String)) As String
        ' Binding to port 0 lets the system pick a free port. Stopping that listener frees the
        ' port for the HttpListener below.
        Dim libre As New TcpListener(IPAddress.Loopback, 0)
        libre.Start() : Dim puerto As Integer = CType(libre.LocalEndpoint, IPEndPoint).Port : libre.Stop()
        ' An HttpListener prefix must end in "/". The same address is returned as the service URL
        ' for the profile.
        Dim oyente As New HttpListener : oyente.Prefixes.Add("http://127.0.0.1:" & puerto & "/") : oyente.Start()
        ' A background thread serves one request at a time in an endless loop. Being background,
        ' it does not keep the test process alive.
        Dim servidor As New Thread(Sub()
                                       Do
                                           Dim ctx = oyente.GetContext()
                                           ' cuerpos is read by the test thread as well, so
                                           ' additions are made under a lock on the list.
                                           SyncLock cuerpos : cuerpos.Add(New StreamReader(ctx.Request.InputStream).ReadToEnd()) : End SyncLock
                                           ' The reply depends only on the request path, so one
                                           ' stub can answer both login and document calls.
                                           Dim b = Text.Encoding.UTF8.GetBytes(respuesta(ctx.Request.Url.AbsolutePath))
                                           ' Closing the response sends it. The client waits until
                                           ' then.
                                           ctx.Response.OutputStream.Write(b, 0, b.Length) : ctx.Response.Close()
                                       Loop
                                   End Sub) With {.IsBackground = True}
        servidor.Start()
        Return "http://127.0.0.1:" & puerto & "/"
    End Function

    ' The platform's stand-in on a free loopback port, and Configuración › Factura Digital Smart set up
    ' for the issuer rif: token, RIF, branch, e-mail and items options; 18 the branch address, 19 the
    ' service URL, which names the stand-in's port.
    Private Shared Sub PlataformaSmart(rif As String)
        Dim libre As New TcpListener(IPAddress.Loopback, 0)
        libre.Start() : Dim puerto As Integer = CType(libre.LocalEndpoint, IPEndPoint).Port : libre.Stop()
        ' The stub's serving loop runs on a background thread on the chosen port.
        Dim servidor As New Thread(Sub() Plataforma.Servir(puerto)) With {.IsBackground = True}
        ' The pause gives the stub time to start listening before the first document is sent to
        ' it.
        servidor.Start() : Thread.Sleep(500)
        Dim campos(19) As String
        campos(0) = "TOKEN1" : campos(1) = rif : campos(2) = "PRINCIPAL" : campos(3) = "Enviar Email al cliente" : campos(4) = "Enviar Items del documento"
        campos(18) = "CARACAS" : campos(19) = "http://127.0.0.1:" & puerto & "/"
        ' The fields are joined with "||" and four more separators are appended. The save must
        ' succeed before any document is issued.
        Assert.True(New FctDigital().SaveProfileConFact("Smart", String.Join("||", campos) & "||||"))
    End Sub

    <Fact>
    Public Sub AnAccountCardIsCreatedOnceAndARepeatedNumberIsRefused()
        Dim f As New tarcnt
        ' Sets the form's local actions with argument 0 before any save.
        f.SerieAccionesLocales(0)
        Assert.True(f.GuardarCuenta("1001"))
        Assert.True(f.GuardarCuenta("1002"))
        ' Saving a number that already exists is refused.
        Assert.False(f.GuardarCuenta("1001"))
        ' Only one card row holds 1001 after the repeated save.
        Assert.Equal(1L, Consultar("select count(*) from cards where code15='1001'"))
    End Sub

    <Fact>
    Public Sub TheConsolidatedReportListsTheDaysSalesOfEachCompanyInTheIniFile()
        ModMain.DecTot = 2
        ' A temporary folder with a unique name, so runs never share an ini file.
        Dim carpeta As String = Path.Combine(Path.GetTempPath(), "selvitix_consolidado_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(carpeta & "Center")
        ' The database is DBASE followed by PATH4; the password is the program's connection one, not PASSDB.
        File.WriteAllText(carpeta & "Center/eLoad.ini", "[EMP]" & vbCrLf & String.Join(vbCrLf, {"#NAME=EMPRESA DEMO", "#TYPE=0", "#SERVER=127.0.0.1", "#DBASE=selvitix_admin", "#PASSDB=",
            "#PATH1=" & carpeta, "#PATH2=" & carpeta, "#PATH3=/usr/bin/", "#PREF=1", "#PATH4=_test", "#PATH5=", "#PATH6="}) & vbCrLf & "[/EMP]" & vbCrLf)
        ModMain.RutaLocal.Length = 0
        ModMain.RutaLocal.Append(carpeta)
        Dim hoy As String = Format(Today, "yyyy-MM-dd")
        ' Today has invoices of 116.5 and 58 and a credit note of −10. The older row falls outside
        ' the day and is left out.
        Consultar("insert into ventas(fdate, fnumero, ftipo, ftotal) values ('" & hoy & "','1','FCT',116.5),('" & hoy & "','2','FCT',58),('" & hoy & "','1','NCD',-10),('2001-01-01','9','FCT',500)")
        Dim f As New RepCempresas
        f.Date1.Value = Today : f.Date2.Value = Today
        ' The query button handler is non-public. Any confirmation it shows is answered OK.
        Responder(DialogResult.OK, Sub() GetType(RepCempresas).GetMethod("BtnConsultar_Click", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f.BtnConsultar, EventArgs.Empty}))
        Assert.Equal(1, f.Db1.RowCount)
        ' Two invoices total 174.5, there are no other charges, the credit note is −10, and the
        ' net is 164.5. All figures appear with comma decimals because of the Spanish culture.
        Assert.Equal({"EMPRESA DEMO", Base, "2", "174,50", "0,00", "-10,00", "164,50"}, f.Db1.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value)).ToArray())
    End Sub

    <Fact>
    Public Sub TheFirstCommissionQueryOfTheScreenCoversEverySeller()
        ModMain.DecTot = 2
        Dim hoy As String = Format(Today, "yyyy-MM-dd")
        ' Two sellers with sales today: 100.5 and 50.
        Consultar("insert into ventas(fdate, fnumero, ftipo, fidvende, fvende, ftotal) values ('" & hoy & "','1','FCT',1,'ANA',100.5),('" & hoy & "','2','FCT',2,'LUIS',50)")
        Dim f As New Vendedores
        ' The load handler is called so that the form starts as the screen does, with no seller
        ' picked.
        GetType(Vendedores).GetMethod("Vendedores_Load", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(f, {f, EventArgs.Empty})
        f.Date1.Value = Today : f.Date2.Value = Today
        f.BtnConsulta.PerformClick()
        Assert.Equal(2, f.Db2.RowCount)
        ' The first query covers both sellers: 100.5 + 50 = 150.5.
        Assert.Equal(150.5, CDbl(f.Ltot3.Text))
        ' Paying is for one seller at a time.
        Assert.False(f.TlPagar.Enabled)
    End Sub

    <Fact>
    Public Sub AnEmisionReplyWithAPipeInItsTextStillCountsAsIssued()
        ' The platform's own description of an accepted document may hold a "|".
        Dim Respuesta = "201|{""status"":""success"",""message"":""ok"",""document"":{""statusCode"":""00"",""statusDescription"":""Procesado | Validado"",""number"":""SETP990000001"",""uuid"":""CUFE1""}}"
        ' The reply is a status code and a JSON body separated by "|". The extra "|" inside the
        ' description must not stop it from being read as issued.
        Assert.True(New FctDig_emisionCo().AdministraResultadoX(Respuesta))
    End Sub

    <Fact>
    Public Sub AWithholdingVoucherOfTwoDocumentsIsAcceptedBySerdimpreAndUnidigital()
        Dim carpeta As String = CarpetaDeDatos("serdimpre", "Servicios")
        ' RutaLocal points at this test's folder before the withholding is issued.
        ModMain.RutaLocal.Length = 0 : ModMain.RutaLocal.Append(carpeta)
        ' The handler takes the time from the main form's clock label.
        Selvitix.My.MyProject.Forms.Main.lblhora.Text = "10:30:00"
        ' A platform on a free loopback port: it logs in anyone and refuses a voucher that is not JSON.
        Dim libre As New TcpListener(IPAddress.Loopback, 0)
        libre.Start() : Dim puerto As Integer = CType(libre.LocalEndpoint, IPEndPoint).Port : libre.Stop()
        ' The listener's prefix ends in "/" and the same address goes into both profiles.
        Dim oyente As New HttpListener : oyente.Prefixes.Add("http://127.0.0.1:" & puerto & "/") : oyente.Start()
        Dim servidor As New Thread(Sub()
                                       Try
                                           Do
                                               Dim ctx = oyente.GetContext()
                                               ' The body is read in full before the reply is
                                               ' chosen.
                                               Dim texto = Text.Encoding.UTF8.GetBytes(New StreamReader(ctx.Request.InputStream).ReadToEnd())
                                               Dim respuesta = "{""success"":true,""token"":""T1"",""accessToken"":""T1""}"
                                               ' Only the document-creation paths check the body.
                                               ' Every other path gets the login reply.
                                               If ctx.Request.Url.AbsolutePath.EndsWith("EmitirDocumento") OrElse ctx.Request.Url.AbsolutePath.EndsWith("createandapprove") Then
                                                   Try
                                                       Dim lector = Runtime.Serialization.Json.JsonReaderWriterFactory.CreateJsonReader(texto, Xml.XmlDictionaryReaderQuotas.Max)
                                                       ' Reading to the end makes the JSON reader throw
                                                       ' XmlException on a body that is not valid JSON.
                                                       Do While lector.Read() : Loop
                                                       ' The accepted reply carries control number
                                                       ' 00000051, which the program must keep.
                                                       respuesta = "{""status"":true,""resultado"":{""nroControl"":""00000051""},""hasErrors"":false,""result"":""2026-12-14""}"
                                                   Catch ex As Xml.XmlException
                                                       ' For a body that is not JSON the status becomes
                                                       ' 400, while the login reply is still written.
                                                       ctx.Response.StatusCode = 400
                                                   End Try
                                               End If
                                               Dim b = Text.Encoding.UTF8.GetBytes(respuesta)
                                               ctx.Response.OutputStream.Write(b, 0, b.Length) : ctx.Response.Close()
                                           Loop
                                       Catch ex As HttpListenerException
                                       End Try
                                   End Sub) With {.IsBackground = True}
        servidor.Start()
        ' Configuración › Factura Digital Serdimpre: user, password, series; 17 the branch, 19 the service URL.
        Dim campos(19) As String
        campos(0) = "USUARIO" : campos(1) = "CLAVE" : campos(2) = "1" : campos(17) = "PRINCIPAL" : campos(19) = "http://127.0.0.1:" & puerto & "/"
        Assert.True(New FctDigital().SaveProfileConFact("Serdimpre", String.Join("||", campos)))
        Dim Grid As New DataGridView With {.ColumnCount = 16, .AllowUserToAddRows = False}
        ' Document 00-000101 has base 100 and tax 16, with 12 withheld. Document 00-000102 has
        ' base 50 and tax 8, with 6 withheld.
        Grid.Rows.Add(Nothing, Nothing, New Date(2026, 12, 10), Nothing, "01", "00-000101", Nothing, Nothing, "", 100, 0, 12, 0, 16, 12, 0)
        Grid.Rows.Add(Nothing, Nothing, New Date(2026, 12, 11), Nothing, "01", "00-000102", Nothing, Nothing, "", 50, 0, 6, 0, 8, 6, 0)
        Dim hecha As String = ""
        Try
            ' The totals passed match the two rows: base 150, tax 24 (so 174 in all) and 18
            ' withheld.
            Responder(DialogResult.OK, Sub() hecha = New FctDigital().RealizarRetencioncDig("Factura Digital Serdimpre", 2, 174, 0, 0, 150, 24, 18, "J123456789", "PROVEEDOR, C.A.", "CARACAS", "0212-5551234",
                                                                                        "pagos@example.com", "20261200000001", "14/12/2026", "14/12/2026", "12", "2026", 1, Grid))
            Assert.Equal("True", hecha)
            ' The control number from the stub's accepted reply becomes the current one.
            Assert.Equal("00000051", ModMain.NControlft)
            ' Configuración › Factura Digital Unidigital on the same platform: user, password, series; 19 the service URL.
            Dim uni(19) As String
            ' The second profile reuses the stub's address from campos(19).
            uni(0) = "USUARIO" : uni(1) = "CLAVE" : uni(2) = "1" : uni(19) = campos(19)
            Assert.True(New FctDigital().SaveProfileConFact("Unidigital", String.Join("||", uni)))
            hecha = ""
            Responder(DialogResult.OK, Sub() hecha = New FctDigital().RealizarRetencioncDig("Factura Digital Unidigital", 2, 174, 0, 0, 150, 24, 18, "J123456789", "PROVEEDOR, C.A.", "CARACAS", "0212-5551234",
                                                                                        "pagos@example.com", "20261200000001", "14/12/2026", "14/12/2026", "12", "2026", 1, Grid))
            Assert.Equal("True", hecha)
        Finally
            ' Stopping the listener ends the stub's thread through the exception it catches.
            oyente.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub ACustomerNameWithQuotesIsInvoicedOnTheDigitalPlatform()
        CarpetaDeDatos("digitalcomillas", "Servicios")
        PlataformaSmart("J000000020")
        Dim Grid As New DataGridView With {.ColumnCount = 20, .AllowUserToAddRows = False}
        Grid.Rows.Add(2, "1001", "TORNILLO", 10, 20, "GENERAL")
        Dim Pagos(10) As Double : Pagos(0) = 23.2
        Dim Ceros() As Double = {0, 0, 0, 0, 0, 0}
        Dim emitida As Boolean
        ' Double quotes appear in both the customer name and the address, and the document must
        ' still be issued.
        Responder(DialogResult.OK, Sub() emitida = ModMain.StarInvoiceService(0, False, "Factura Digital Smart", "0", "", "", "", Grid, 20, 23.2, 0, 0, 0, 0, 0, False, "FERRETERIA ""EL TORNILLO""", "J123456789", "AV. ""B"", CARACAS", "", "ventas@example.com", 1, "", "", "", "", "", "", "14/12/2026", "14/12/2026", "10:00",
                                                     "", "", "", "", Pagos, Enumerable.Repeat("", 11).ToArray(), 23.2, "", 7, {20.0, 0, 0, 0, 0, 0}, {3.2, 0, 0}, Ceros, Ceros, "Bs", 1, 0, 0, "", "", "", "", "", "", "", 0, 0, 0, False))
        Assert.True(emitida)
    End Sub

    <Fact>
    Public Sub ADispatchGuideIsVoidedOnTheDigitalPlatformUnderTheTypeItWasIssuedAs()
        CarpetaDeDatos("digitalguia", "Servicios")
        PlataformaSmart("J000000030")
        Dim Grid As New DataGridView With {.ColumnCount = 20, .AllowUserToAddRows = False}
        Grid.Rows.Add(2, "1001", "TORNILLO", 10, 20, "GENERAL")
        Dim Pagos(10) As Double : Pagos(0) = 23.2
        Dim Ceros() As Double = {0, 0, 0, 0, 0, 0}
        Dim registro As New StringWriter, consola As TextWriter = Console.Out
        Console.SetOut(registro)
        Dim emitida, anulada As Boolean
        Try
            ' Type 4 is the dispatch guide. The console is redirected to capture what the stub
            ' receives.
            Responder(DialogResult.OK, Sub() emitida = ModMain.StarInvoiceService(4, False, "Factura Digital Smart", "0", "", "", "", Grid, 20, 23.2, 0, 0, 0, 0, 0, False, "JUAN PEREZ", "V12345678", "CARACAS", "", "juan@example.com", 1, "", "", "", "", "", "", "14/12/2026", "14/12/2026", "10:00",
                                                     "", "", "", "", Pagos, Enumerable.Repeat("", 11).ToArray(), 23.2, "", 7, {20.0, 0, 0, 0, 0, 0}, {3.2, 0, 0}, Ceros, Ceros, "Bs", 1, 0, 0, "", "", "", "", "", "", "", 0, 0, 0, False))
            ' The voiding uses the control number of the guide just issued and the same type 4.
            anulada = New FctDigital().AnularDocumentoDig("Factura Digital Smart", 4, "1", ModMain.NControlft, "Anulación por concepto", "", "14/12/2026", "10:00")
        Finally
            ' Restored in Finally so later tests write to the real console.
            Console.SetOut(consola)
        End Try
        Assert.True(emitida)
        Assert.True(anulada)
        ' The guide went out as type 5, and its voiding names type 5 too.
        Assert.Contains("""idtipodocumento"":""5"",""numerodocumento"":""" & ModMain.NControlft & """", registro.ToString())
    End Sub
    <Fact>
    Public Sub DeletingOneOfTwoUsersShowsTheOneThatRemains()
        Dim u As New usuariosf
        ' A second user besides admin, so deleting it leaves exactly one.
        Assert.True(u.CreateUser("Cajero2", "1234", StrDup(200, "0"), 21, 0))
        ' The form is shown before the delete, because the handler works on the displayed list.
        u.Show()
        ' Both fields point at the new user so the delete acts on it.
        u.Label4.Text = "cajero2" : u.Text1.Text = "cajero2"
        ' The delete asks for confirmation and is answered Yes.
        Responder(DialogResult.Yes, Sub() u.Cddelete.PerformClick())
        u.Close()
        ' After the delete the form moves to the remaining user, admin.
        Assert.Equal("admin", u.Text1.Text)
    End Sub
End Class
