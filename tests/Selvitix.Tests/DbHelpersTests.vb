Imports System.Data
Imports MySql.Data.MySqlClient
Imports Selvitix

' The shared database helpers every screen goes through (Module1 / ModMain): statements, the
' refused connection, the day start and the automatic backup. They run on their own database,
' selvitix_test_db, on the MariaDB at localhost:3306 (user root_admin / secret). The helpers share one
' connection and the module's settings, as in the program, so every test class that uses the
' database joins the collection "BaseDeDatos" and none of them run at the same time.
<Collection("BaseDeDatos")>
Public Class DbHelpersTests
    Private Const Base As String = "selvitix_test_db"

    Public Sub New()
        ModMain.Ser_localHost = "localhost"
        ModMain.UserDordaBexRoot = "root_admin"
        ModMain.PassDordaBexRoot = "secret"
        ModMain.DBGlobal = Base
        Ejecutar("CREATE DATABASE IF NOT EXISTS " & Base, False)
        Ejecutar("CREATE TABLE IF NOT EXISTS dailydat(destadodia INT, ddecovi INT, dotros VARCHAR(255), dfecha1 DATETIME)")
        Ejecutar("CREATE TABLE IF NOT EXISTS prueba_db(pid INT, pnombre VARCHAR(30))")
    End Sub

    Private Shared Function Ejecutar(sql As String, Optional conBase As Boolean = True) As Object
        Using con As New MySqlConnection("server=localhost;user id=root_admin;password=secret" & If(conBase, ";database=" & Base, ""))
            con.Open()
            Return New MySqlCommand(sql, con).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub CrearVariosRunsTheStatementAndReportsAFailure()
        Ejecutar("DELETE FROM prueba_db")
        Assert.True(Module1.CrearVarios("INSERT INTO prueba_db(pid,pnombre) VALUES(7,'Café O\'Neil')", 0))
        Assert.Equal("Café O'Neil", Ejecutar("SELECT pnombre FROM prueba_db WHERE pid=7"))
        ' A statement the server refuses gives False, and the shared connection is closed again.
        Assert.False(Module1.CrearVarios("INSERT INTO tabla_que_no_existe VALUES(1)", 0))
        Assert.NotEqual(ConnectionState.Open, Module1.CoN.State)
    End Sub

    <Fact>
    Public Sub ARefusedConnectionIsFalseForEveryHelper()
        ModMain.PassDordaBexRoot = "clave-incorrecta"
        Try
            Assert.False(Module1.ConectaLe(ModMain.Ser_localHost, ModMain.UserDordaBexRoot, ModMain.PassDordaBexRoot, ModMain.DBGlobal))
            Assert.False(Module1.CrearVarios("DELETE FROM prueba_db", 0))
            Assert.False(ModMain.StarDayInit(New Date(2026, 3, 5)))
        Finally
            ModMain.PassDordaBexRoot = "secret"
        End Try
    End Sub

    <Fact>
    Public Sub StarDayInitOpensTheBusinessDate()
        Ejecutar("DELETE FROM dailydat")
        ' Without the day row there is no day to start.
        Assert.False(ModMain.StarDayInit(New Date(2026, 3, 5)))
        Ejecutar("INSERT INTO dailydat VALUES(1,10,'','2026-03-04')")
        Assert.True(ModMain.StarDayInit(New Date(2026, 3, 5)))
        Assert.Equal(New Date(2026, 3, 5), CDate(Ejecutar("SELECT dfecha1 FROM dailydat WHERE ddecovi=10")))
        Assert.Equal(0, CInt(Ejecutar("SELECT destadodia FROM dailydat WHERE ddecovi=10")))
    End Sub

    <Fact>
    Public Sub MakeAccionBackupWritesTheDumpFile()
        ' The MySQL folder of the configuration holds mysqldump.exe; here it is Debian's mysqldump.
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "selvitix_backup_" & Guid.NewGuid.ToString("N")) & "/"
        IO.Directory.CreateDirectory(carpeta & "bin")
        Process.Start("ln", "-s /usr/bin/mysqldump " & carpeta & "bin/mysqldump.exe").WaitForExit()
        ModMain.RutaMysqlS.Length = 0
        ModMain.RutaMysqlS.Append(carpeta & "bin/")
        Ejecutar("DELETE FROM prueba_db")
        Ejecutar("INSERT INTO prueba_db VALUES(41,'respaldada')")
        ModMain.MakeAccionBackup(carpeta & "respaldos", Base, "J123")
        Dim archivo As String = carpeta & "respaldos/J123 " & Today.Day & "-" & Today.Month & "-" & Today.Year & ".sql"
        Assert.True(IO.File.Exists(archivo))
        Dim texto As String = IO.File.ReadAllText(archivo)
        Assert.Contains("CREATE TABLE `prueba_db`", texto)
        Assert.Contains("'respaldada'", texto)
    End Sub

    <Fact>
    Public Sub TheBackupScreenWaitsForADumpThatTakesSomeSecondsAndGivesItsButtonsBackOrTellsAFailedFileCopy()
        ' A larger database takes its seconds to dump: here mysqldump.exe waits 5 s before it starts.
        Dim carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "selvitix_copia_" & Guid.NewGuid.ToString("N")) & "/"
        IO.Directory.CreateDirectory(carpeta & "bin")
        IO.File.WriteAllText(carpeta & "bin/mysqldump.exe", "#!/bin/sh" & vbLf & "sleep 5" & vbLf & "exec /usr/bin/mysqldump ""$@""" & vbLf)
        Process.Start("chmod", "+x " & carpeta & "bin/mysqldump.exe").WaitForExit()
        ModMain.RutaMysqlS.Length = 0
        ModMain.RutaMysqlS.Append(carpeta & "bin/")
        Ejecutar("DELETE FROM prueba_db")
        Ejecutar("INSERT INTO prueba_db VALUES(42,'copiada')")
        ModMain.NombreEmpresa.Length = 0 : ModMain.NombreEmpresa.Append("EMPRESA")
        Dim f As New backup
        f.Show()
        ' Copia de seguridad, only the database, into the folder picked.
        f.rbcopia.Checked = True : f.chkr2.Checked = True
        f.Tx2.Text = carpeta & "destino/" : f.BtnIniciar.Enabled = True
        Responder(System.Windows.Forms.DialogResult.OK, Sub() f.BtnIniciar.PerformClick())
        Assert.Contains("Base de Datos Respaldada {OK}", f.TextBox3.Text)
        Assert.Contains("'copiada'", IO.File.ReadAllText(IO.Directory.GetFiles(carpeta & "destino", "1.sql", IO.SearchOption.AllDirectories).Single()))
        ' A full copy of a company without its data folder: no file copy runs, and the screen gives its buttons back.
        ModMain.RutaMain.Length = 0 : ModMain.RutaMain.Append(carpeta & "datos/") : ModMain.EmpFolder = "Base\"
        f.chkr1.Checked = True
        f.Tx2.Text = carpeta & "destino/" : f.BtnIniciar.Enabled = True
        Responder(System.Windows.Forms.DialogResult.OK, Sub() f.BtnIniciar.PerformClick())
        Assert.True(f.BtnSalir.Enabled)
        ' A monthly copy of a file of the month that cannot be written, as a folder stands under its name, is told as failed.
        IO.Directory.CreateDirectory(carpeta & "datos/Base")
        IO.File.WriteAllText(carpeta & "datos/Base/dato.txt", "mes")
        IO.Directory.CreateDirectory(IO.Directory.GetDirectories(carpeta & "destino").Single() & "/Base/dato.txt")
        f.chkr3.Checked = True
        f.Tx2.Text = carpeta & "destino/" : f.BtnIniciar.Enabled = True
        Responder(System.Windows.Forms.DialogResult.OK, Sub() f.BtnIniciar.PerformClick())
        Assert.Contains("-> Fallo al respaldar Archivos {Fallido}", f.TextBox3.Text)
        f.Close()
    End Sub
End Class
