Imports System.Globalization
Imports System.IO
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports Selvitix

' The start: the Center\eLoad.ini the program ships, read by LeerInicio, then the
' database checks of the splash, VerificarVerDB and CargarSetupValues, on the schema and start
' rows the program ships (Database/selvitix.sql and seed.sql) loaded into selvitix_start_db.
Public Class StartTests
    ''' <summary>
    ''' Name of the throwaway database that the constructor drops and rebuilds.
    ''' </summary>
    Private Const Base As String = "selvitix_start_db"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts on a freshly recreated
    ''' database loaded from the shipped scripts, with ModMain's connection globals set again.
    ''' </summary>
    Public Sub New()
        ' The program ends at the start unless the short date reads dd/MM/yyyy (Mono's es-VE reads d/M/yyyy).
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        ' Point ModMain's server, credentials and database at the test database, because the start
        ' checks read these globals and LeerInicioTakesTheConnectionAndFoldersFromTheShippedFile
        ' overwrites them.
        ModMain.Ser_localHost = "localhost"
        ModMain.UserDordaBexRoot = "root_admin"
        ModMain.PassDordaBexRoot = "secret"
        ModMain.DBGlobal = Base
        ' Runs without a database in the connection string, since Base does not exist yet when
        ' this runs.
        Ejecutar("DROP DATABASE IF EXISTS " & Base & "; CREATE DATABASE " & Base, False)
        ' Order matters: selvitix.sql creates the schema that the rows in seed.sql go into.
        For Each archivo In {"selvitix.sql", "seed.sql"}
            Using con As New MySqlConnection(Cadena(True))
                ' MySqlScript is used because each file holds many statements, which one
                ' MySqlCommand would not split.
                Call New MySqlScript(con, File.ReadAllText(Path.Combine(Fuente(), "Database", archivo))).Execute()
            End Using
        Next
    End Sub

    ''' <summary>
    ''' For example, False gives "server=localhost;user id=root_admin;password=secret", and True
    ''' appends ";database=selvitix_start_db".
    ''' </summary>
    Private Shared Function Cadena(conBase As Boolean) As String
        Return "server=localhost;user id=root_admin;password=secret" & If(conBase, ";database=" & Base, "")
    End Function

    ''' <summary>
    ''' Opens a new connection per call and returns the first column of the first row, or Nothing
    ''' when no row comes back.
    ''' </summary>
    Private Shared Function Ejecutar(sql As String, Optional conBase As Boolean = True) As Object
        Using con As New MySqlConnection(Cadena(conBase))
            con.Open()
            Return New MySqlCommand(sql, con).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub LeerInicioTakesTheConnectionAndFoldersFromTheShippedFile()
        ' A unique temp folder per run keeps tests apart, and the trailing slash lets the paths
        ' below be built by plain concatenation.
        Dim exe As String = Path.Combine(Path.GetTempPath(), "selvitix_start_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(exe & "Center")
        ' RutaLocal is the folder where LeerInicio and ConfRut look for Center/eLoad.ini.
        ModMain.RutaLocal.Length = 0 : ModMain.RutaLocal.Append(exe)
        ' Cleared so that the check on PassDordaBexRoot below proves LeerInicio set it from the
        ' file.
        ModMain.PassDordaBexRoot = ""
        ' With no file the splash shows ConfRut.
        Assert.False(ModMain.LeerInicio())

        ' Replacing @EXE@ with the temp folder makes RutaMain come out as exe & "Datos\".
        File.WriteAllText(exe & "Center/eLoad.ini", File.ReadAllText(Path.Combine(Fuente(), "Center", "eLoad.ini")).Replace("@EXE@", exe))
        Assert.True(ModMain.LeerInicio())
        Assert.Equal("localhost", ModMain.Ser_localHost)
        Assert.Equal("dordabex_dbase", ModMain.DBGlobal)
        ' UDBMN and PSDBM are stored through Correo.EncriptarCadena.
        Assert.Equal("root_admin", ModMain.UserDordaBexRoot)
        Assert.Equal("secret", ModMain.PassDordaBexRoot)
        Assert.Equal(exe & "Datos\", ModMain.RutaMain.ToString)
        Assert.Equal("Base\", ModMain.EmpFolder)
        Assert.Equal("EMPRESA DEMO", ModMain.Fantasia.ToString)
    End Sub

    <Fact>
    Public Sub TheShippedDatabasePassesTheStartChecks()
        ' Relies on the connection globals that the constructor set.
        Assert.True(ModMain.VerificarVerDB())
        Assert.True(ModMain.CargarSetupValues())
        ' Expected values come from the fijos row with hdecov=10, the same row whose removal makes
        ' the setup fail below.
        Assert.Equal(CShort(Ejecutar("select hndect from fijos where hdecov=10")), ModMain.DecTot)
        Assert.Equal(CStr(Ejecutar("select hfmone1 from fijos where hdecov=10")), ModMain.Mone.ToString)
        ' Every '?' is dropped from the stored name before comparing it with NombreEmpresa.
        Assert.Equal(CStr(Ejecutar("select hempresaf from fijos where hdecov=10")).Replace("?", ""), ModMain.NombreEmpresa.ToString)
    End Sub

    <Fact>
    Public Sub WithoutTheMainRowTheSetupIsRefused()
        ' Without this row, CargarSetupValues must return False.
        Ejecutar("DELETE FROM fijos WHERE hdecov=10")
        Assert.False(ModMain.CargarSetupValues())
    End Sub

    <Fact>
    Public Sub ThePasswordFormRefusesAWrongPasswordAndHandsTheRightOneToSeguridad()
        ' Button1_Click is not public, so reflection is the only way to press the button without
        ' showing the form.
        Dim entrar = GetType(Password).GetMethod("Button1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Using f As New Password
            ' As Seguro opens it for action 1 (Configuración).
            f.Tag = 1 : f.lblpasw.Tag = "Configuración"
            f.txtUser.Text = "admin" : f.txtpasword.Text = "1234"
            ModMain.HrespA = False
            entrar.Invoke(f, {Nothing, EventArgs.Empty})
            ' The label counts failed tries, and HrespA stays False after a refused password.
            Assert.Equal("Datos invalidos de acceso (1 de 3)", f.lblpasw.Text)
            Assert.False(ModMain.HrespA)
            ' The second try uses this password and must set HrespA and record the user.
            f.txtpasword.Text = "0000"
            entrar.Invoke(f, {Nothing, EventArgs.Empty})
            Assert.True(ModMain.HrespA)
            Assert.Equal("admin", ModMain.UsuarioEnMemoriaTemporal)
        End Using
    End Sub

    <Fact>
    Public Sub ConfRutWritesTheFileThatLeerInicioThenReads()
        Dim exe As String = Path.Combine(Path.GetTempPath(), "selvitix_confrut_" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(exe)
        ModMain.RutaLocal.Length = 0 : ModMain.RutaLocal.Append(exe)
        Using f As New ConfRut
            f.txtnombre.Text = "EMPRESA PRUEBA" : f.txtserver.Text = "localhost" : f.txtdbase.Text = "selvitix_prueba"
            f.txtuser.Text = "root_admin" : f.txtpass.Text = "secret" : f.txtruta.Text = exe & "Datos\" : f.txtbackup.Text = exe & "Respaldos\"
            ' Invokes the non-public save handler, which must both write eLoad.ini under RutaLocal
            ' and update the globals checked below.
            GetType(ConfRut).GetMethod("btnsave_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
        End Using
        Assert.True(File.Exists(exe & "Center/eLoad.ini"))
        Assert.Equal("selvitix_prueba", ModMain.DBGlobal)
        Assert.Equal("secret", ModMain.PassDordaBexRoot)
        Assert.Equal("EMPRESA PRUEBA", ModMain.Fantasia.ToString)
    End Sub
End Class
