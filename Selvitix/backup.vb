Imports System.ComponentModel
Imports System.IO
Imports System.Threading

Public Class backup
    ''' <summary>
    ''' Counts failed dump attempts in Accion: the first and second failures retry after a repair
    ''' pass, and the third reports the error and resets the count to 0.
    ''' </summary>
    Dim veces As Integer
    ''' <summary>
    ''' Selects how support files are handled: 0 copies the whole company folder on the background
    ''' worker, 1 skips support files, and 2 copies only files modified in the current month. The
    ''' chkr1 to chkr3 handlers set it.
    ''' </summary>
    Dim erango As Short = 0
    ''' <summary>
    ''' Copies the full support folder when erango is 0, so the form stays responsive. Its source
    ''' and target paths are passed through the lblorigen and lbldestino labels, not as an argument.
    ''' </summary>
    Private WithEvents ProcesoSegundoPlano As New BackgroundWorker

    ''' <summary>
    ''' Switches the captions to backup wording. tleditc_Click reads rbcopia.Checked to choose
    ''' between backup and restore.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbcopia.CheckedChanged
        GroupBox2.Text = "Destino de la copia de seguridad"
        gp1.Text = "Datos a Respaldar"
        TextBox3.Text = "Realizar Copia ..." & vbNewLine
        lblinforma.Text = "Esperando Datos"
    End Sub

    Private Sub backup_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' BtnSalir is disabled by EBlock(False) while work runs, so the form can't close until
        ' EBlock(True) unlocks it.
        If BtnSalir.Enabled = True Then
            e.Cancel = False
            ' Turns back on the main form's timer, which backup_Load turned off.
            Main.tmrtime.Enabled = True
            Me.Dispose()
        Else
            e.Cancel = True
        End If
    End Sub

    Private Sub backup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows at most 30 characters of the company name, with "..." always appended. Accion and
        ' Desaccion copy this label into their log text.
        lblempresa.Text = Strings.Left(NombreEmpresa.ToString, 30) & "..."
        GroupBox2.Text = "Destino de la copia de seguridad"
        Main.tmrtime.Enabled = False
        ' Clears the placeholder text, because later code treats a non-empty Tx2 as a chosen
        ' folder path.
        If Tx2.Text = "Esperando datos..." Then Tx2.Text = ""
        ' Starting stays disabled until a folder is chosen with Button2.
        BtnIniciar.Enabled = False
        rbcopia.Focus()
    End Sub

    ''' <summary>
    ''' Switches the captions to restore wording. Tx2 then names the folder that holds a backup, not
    ''' a destination.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbrestaura.CheckedChanged
        GroupBox2.Text = "Origen de la copia de seguridad"
        gp1.Text = "Datos a Restaurar"
        TextBox3.Text = "Restaurar desde Copia ..." & vbNewLine
        lblinforma.Text = "Esperando Datos"
    End Sub

    ''' <summary>
    ''' tleditc_Click treats False as missing administrator rights and stops the restore.
    ''' </summary>
    Private Function LTempData() As Boolean
        Return Working_Local()
    End Function

    ''' <summary>
    ''' Locks (False) or unlocks (True) every control a user could change during a run, including
    ''' the exit button that FormClosing checks. BtnIniciar is handled separately by its callers.
    ''' </summary>
    Sub EBlock(ByVal truep As Boolean)
        BtnSalir.Enabled = truep
        Button2.Enabled = truep
        rbcopia.Enabled = truep
        rbrestaura.Enabled = truep
        GroupBox1.Enabled = truep
        GroupBox2.Enabled = truep
        gp1.Enabled = truep
    End Sub

    ''' <summary>
    ''' Checks that a dump file belongs to the current database. It first rejects files smaller than
    ''' 10000 bytes. It then reads at most the first four lines, looking for a mysqldump header such
    ''' as "-- Host: localhost    Database: empresa". Splitting on ":" gives three parts, and the
    ''' third, " empresa", is trimmed and compared case-insensitively with DBGlobal.
    ''' </summary>
    Friend Function A_check(ByVal nfile As String) As Boolean
        Dim comp As String = ""
        Dim lineaT As Short = 0
        Try
            Dim nxt As String
            Dim FGmtF = My.Computer.FileSystem.GetFileInfo(nfile)
            Dim iFlen As Long = CLng(Val(FGmtF.Length))
            If iFlen < 10000 Then
                MsgBox("¡El Archivo de copia de Seguridad esta dañado!", MsgBoxStyle.Critical, "No puede usar este archivo")
                Return False
            End If
            ' Uses legacy file number 1. The Catch and Finally blocks close that same number on
            ' every exit path.
            FileOpen(1, nfile, OpenMode.Input)
            ' The bar moves one step per header line read, so it ends at 4 or less out of 100.
            pb1.Maximum = 100
            pb1.Value = 0
            Do Until EOF(1) Or lineaT = 4
                nxt = LineInput(1)
                If Strings.Left(nxt, 8) = "-- Host:" Then comp = Trim(nxt)
                lineaT = lineaT + 1
                pb1.Value = lineaT
            Loop
            FileClose(1)
            Dim Valor As String() = New String(6) {}
            Valor = Split(comp, ":")
            ' If no "-- Host:" line was found, comp is empty and Valor has fewer than three parts,
            ' so reading Valor(2) throws.
            If Trim(Valor(2).ToUpper) = Trim(DBGlobal.ToUpper) Then
                Return True
            End If
            Return False
        Catch ex As Exception
            FileClose(1)
            ' An exception whose message equals this localized index-out-of-range text counts as a
            ' match. A file without a host line in its first four lines therefore passes, while
            ' any other error rejects it.
            If ex.Message = "Índice fuera de los límites de la matriz." Then
                Return True
            End If
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Runs one backup. It creates a dated folder under Tx2, dumps the database into it as 1.sql
    ''' with mysqldump, checks the size of the result, and then copies support files. If the dump is
    ''' too small, it retries itself up to twice after Reparate.
    ''' </summary>
    Private Sub Accion()
        Dim NFolderF As String
        Dim structBuilder As New System.Text.StringBuilder()
        Try
            ' The folder name is Tx2, then "Respaldo (", five characters from position 17 of a
            ' fixed text, "..) ", the first 15 characters of ReemP(NombreEmpresa) with double
            ' quotes and apostrophes removed, then day-month-year without zero padding. An
            ' existing folder for the same day is reused.
            NFolderF = Tx2.Text & "Respaldo (" & Mid(CStr("Sistemas DordaBex - Selvitix ".ToUpper), 17, 5) & "..) " & Replace(Replace(Strings.Left(ReemP(NombreEmpresa.ToString), 15), Chr(34), ""), "'", "") & " " & Today.Day & "-" & Today.Month & "-" & Today.Year
            If My.Computer.FileSystem.DirectoryExists(NFolderF) = False Then
                My.Computer.FileSystem.CreateDirectory(NFolderF)
            End If
            If My.Computer.FileSystem.DirectoryExists(NFolderF) = True Then
                TextBox3.Text = ("Preparando Destino" & vbNewLine)
                structBuilder.Length = 0
                ' mysqldump receives the path with forward slashes. For example,
                ' "D:\Copias\Respaldo ...\" becomes "D:/Copias/Respaldo .../", and "1.sql" is
                ' appended in the arguments.
                structBuilder.Append(Replace(NFolderF & "\", "\", "/"))
                TextBox3.Text = (TextBox3.Text & "-> Base de Empresa: " & lblempresa.Text & vbNewLine)
                TextBox3.Text = (TextBox3.Text & "-> Respaldando Base de Datos..." & vbNewLine)
                Me.Refresh()
                pb1.Maximum = 100
                pb1.Value = 0
                TrmShowOne.Enabled = True
                Dim comand As New ProcessStartInfo
                comand.FileName = RutaMysqlS.ToString & "mysqldump.exe"
                comand.Arguments = " --opt --user=" & UserDordaBexRoot & " --password=" & PassDordaBexRoot & " --host=" & Ser_localHost & " --databases " & DBGlobal & " -r " & Chr(34) & structBuilder.ToString & "1.sql" & Chr(34)
                comand.WindowStyle = ProcessWindowStyle.Hidden
                ' WaitForExit blocks the UI thread until the dump finishes, so the progress bar
                ' only jumps to 100 afterwards.
                Dim proceso = System.Diagnostics.Process.Start(comand)
                proceso.WaitForExit()
                pb1.Value = pb1.Maximum
                pb1.Value = 100
                TrmShowOne.Enabled = False
                ' A dump counts as good only if 1.sql exists and is at least 1000 bytes. A missing
                ' file or a read error also counts as failure.
                If TryCheck(NFolderF & "\1.sql") = True Then
                    TextBox3.Text = (TextBox3.Text & "-> Base de Datos Respaldada {OK}" & vbNewLine)
                    Me.Refresh()
                    ' Passing True selects the backup branch of OtrosProcesosCopiadeArchivos, with
                    ' the new folder plus a trailing backslash as its target.
                    OtrosProcesosCopiadeArchivos(NFolderF & "\", True)
                    veces = 0
                Else
                    veces += 1
                    If veces < 3 Then
                        ' Retries recursively: veces 1 and 2 each run a repair mode before the
                        ' next attempt. If Reparate returns False, no retry happens and no error
                        ' message is shown.
                        If Reparate() = True Then
                            Accion()
                        End If
                    Else
                        veces = 0
                        TextBox3.Text = (TextBox3.Text & "::: Error ::: -> ¡Fallo al respaldar la Base de Datos!" & vbNewLine)
                        MsgBox("¡No se puede realizar la copia en la ruta especificada!", MsgBoxStyle.Critical, "Error al crear copia")
                    End If
                End If
            Else
                MsgBox("¡No se puede realizar la copia en la ruta especificada!", MsgBoxStyle.Critical, "Error al crear copia")
                Exit Sub
            End If
        Catch ex As Exception
            TextBox3.Text = (TextBox3.Text & "-> Fallo al respaldar Base de Datos {Fallido}" & vbNewLine)
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical, "Error ")
            pb1.Value = 0
        Finally
            ' When erango is 0, OtrosProcesosCopiadeArchivos may have started the worker. The
            ' controls then stay locked until RunWorkerCompleted unlocks them. Every recursive
            ' retry also runs this block.
            If erango > 0 Or Not ProcesoSegundoPlano.IsBusy Then
                EBlock(True)
                Tx2.Text = ""
                TrmShowOne.Enabled = False
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Reports whether the file exists and is at least 1000 bytes. A 999-byte or missing file gives
    ''' False.
    ''' </summary>
    Private Function TryCheck(ByVal rutita As String) As Boolean
        Try
            Dim FGmtF = My.Computer.FileSystem.GetFileInfo(rutita)
            If FGmtF.Length < 1000 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Runs one restore. It validates Tx2\1.sql against the current database and copies it to the
    ''' root of the drive that holds Program Files. It then feeds that copy to the mysql client,
    ''' restores the support files, and reloads the company.
    ''' </summary>
    Private Sub Desaccion()
        If Not A_check(Tx2.Text & "1.sql") Then
            MsgBox("¡El archivo de copia de seguridad no coincide con la Base de datos de la empresa actual!", MsgBoxStyle.Exclamation, "Error en la data")
            EBlock(True)
            Tx2.Text = ""
            Exit Sub
        End If
        ' Keeps only the drive letter of the Program Files path, for example "C" from "C:\Program
        ' Files", so the copy goes to "C:\1.sql".
        Dim NFolderF As String : NFolderF = Strings.Left(My.Computer.FileSystem.SpecialDirectories.ProgramFiles, 1)
        ' If the drive isn't ready, the copy is skipped, and OpenRead below throws. The failure is
        ' then logged by the Catch block.
        If My.Computer.FileSystem.GetDriveInfo(NFolderF).IsReady Then My.Computer.FileSystem.CopyFile(Tx2.Text & "1.sql", NFolderF & ":\1.sql", True)
        ' A False result from Borrate only shows a message; the restore still goes on.
        If Borrate() = False Then MsgBox("¡No se puede Ejecutar el respaldo, debe existir una base de Datos Previa!", vbCritical, "Falta Base de Datos")
        Try
            TextBox3.Text = ("Preparando restauración ..." & vbNewLine)
            TextBox3.Text = (TextBox3.Text & "-> Reescribiendo Base = " & lblempresa.Text & vbNewLine)
            TextBox3.Text = (TextBox3.Text & "-> Generando procesos ..." & vbNewLine)
            pb1.Maximum = 100
            pb1.Value = 0
            TrmShowOne.Enabled = True
            Me.Refresh()
            ' MySql.exe of the configuration's MySQL folder reads the copy on its standard input.
            Dim comand As New ProcessStartInfo
            comand.FileName = RutaMysqlS.ToString & "MySql.exe"
            ' --force makes the mysql client keep executing statements after an SQL error instead
            ' of stopping at the first one.
            comand.Arguments = " --host=" & Ser_localHost & " --user=" & UserDordaBexRoot & " --password=" & PassDordaBexRoot & " --force " & DBGlobal
            comand.WindowStyle = ProcessWindowStyle.Hidden
            ' Redirecting standard input requires UseShellExecute to be False. This lets the dump
            ' be piped in instead of using a shell redirect.
            comand.UseShellExecute = False : comand.RedirectStandardInput = True
            Using proceso As Process = Process.Start(comand)
                Using copia As FileStream = File.OpenRead(NFolderF & ":\1.sql")
                    copia.CopyTo(proceso.StandardInput.BaseStream)
                End Using
                ' Closing standard input signals end of input to mysql. Without it, WaitForExit
                ' would wait indefinitely.
                proceso.StandardInput.Close()
                proceso.WaitForExit()
            End Using
            pb1.Maximum = 100
            pb1.Value = 100
            TrmShowOne.Enabled = False
            Me.Refresh()
            ' Passing False selects the restore branch. Tx2 already ends with a backslash, so
            ' "Base" and "Pub\" are appended directly.
            OtrosProcesosCopiadeArchivos(Tx2.Text, False)
            pb1.Value = pb1.Maximum
            TextBox3.Text = (TextBox3.Text & "-> Restauración Satisfactoria {OK}" & vbNewLine)
            Me.Refresh()
            ReinicioEmpresa()
        Catch ex As Exception
            TextBox3.Text = (TextBox3.Text & "-> Fallo al restaurar Base de Datos {Fallido}" & vbNewLine)
        Finally
            ' Unlocks the controls unconditionally, even if the restore branch has just started
            ' the background worker.
            EBlock(True)
            Tx2.Text = ""
            TrmShowOne.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the Optimizar_Base mode for each retry: mode 1 after the first failure, mode 3 after
    ''' the second, and mode 1 for any other count. It returns that call's result.
    ''' </summary>
    Private Function Reparate() As Boolean
        If veces = 1 Then
            If Optimizar_Base(DBGlobal, 1) = True Then Return True Else Return False
        ElseIf veces = 2 Then
            If Optimizar_Base(DBGlobal, 3) = True Then Return True Else Return False
        Else
            If Optimizar_Base(DBGlobal, 1) = True Then Return True Else Return False
        End If
    End Function
    ''Copia archivos en Segundo Plano
    Private Sub ProcesoSegundoPlano_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ProcesoSegundoPlano.DoWork
        ' Runs on a worker thread. Its paths come from label text that was set on the UI thread
        ' before RunWorkerAsync.
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)
        Dim CFolder As Boolean = False
        If rbcopia.Checked Then CFolder = True
        worker.WorkerReportsProgress = True
        worker.WorkerSupportsCancellation = True
        If worker.CancellationPending Then
            e.Cancel = True
        Else
            ' Any exception thrown by the copy reaches RunWorkerCompleted as e.Error. Completion
            ' handling doesn't read e.Result.
            e.Result = CopiarCarpetas(lblorigen.Text, lbldestino.Text, worker, e)
        End If
    End Sub

    Private Function CopiarCarpetas(ByVal nDesde As String, ByVal nHasta As String, ByVal worker As BackgroundWorker, ByVal e As System.ComponentModel.DoWorkEventArgs) As Boolean
        ' Copies the whole tree and overwrites existing files.
        My.Computer.FileSystem.CopyDirectory(nDesde, nHasta, True)
    End Function

    Private Sub ProcesoSegundoPlano_ProgressChanged(ByVal sender As System.Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles ProcesoSegundoPlano.ProgressChanged
        lblinforma.Text = ("Trbajando ... Esto puede tardar un Poco..." + e.ProgressPercentage)
    End Sub

    ''' <summary>
    ''' Runs back on the UI thread once the folder copy ends. This is where controls stay locked
    ''' until, for the full support-file mode.
    ''' </summary>
    Private Sub ProcesoSegundoPlano_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ProcesoSegundoPlano.RunWorkerCompleted
        ' An error is checked before cancellation, and either one logs a failure. Only a clean
        ' finish logs success.
        If (e.Error IsNot Nothing) Then
            TextBox3.Text = (TextBox3.Text & "-X Proceso cancelado por error ocurrido" & vbNewLine & e.Error.Message)
            lblinforma.Text = ("Proceso detenido por error!")
        ElseIf e.Cancelled Then
            TextBox3.Text = (TextBox3.Text & "-X Proceso cancelado por el susuario" & vbNewLine)
            lblinforma.Text = ("Proceso de archivos fallido!")
        Else
            TextBox3.Text = (TextBox3.Text & "-> Proceso de archivos Satisfactorio (OK)" & vbNewLine)
            lblinforma.Text = ("Proceso de archivos realizado satisfactoriamente")
        End If
        TrmShowOne.Enabled = False
        pb1.Value = 100
        EBlock(True)
    End Sub

    ''' <summary>
    ''' Copies the company support folder and the shared Pub folder. QueHago True copies from
    ''' RutaMain into the backup folder RutaAx; False copies from Tx2 into RutaMain. The erango
    ''' value picks full, skipped or current-month copying.
    ''' </summary>
    Private Function OtrosProcesosCopiadeArchivos(ByVal RutaAx As String, ByVal QueHago As Boolean) As Boolean
        Dim NoArchivos As Long : NoArchivos = 0
        lblinforma.Text = "Obteniendo Info de Archivos - Espere por favor..." : Me.Refresh()
        If Not QueHago Then
            '#####################################################||
            '####### Generando RESTORE total o Parcial ###########||
            '#####################################################||
            TextBox3.Text = (TextBox3.Text & "-> Restaurando Archivos Soporte Completos..." & vbNewLine)
            pb1.Value = 0
            ' Full restore: Base is copied on the background worker while Pub is copied
            ' synchronously on the UI thread. The two copies can therefore overlap.
            If erango = 0 Then ' Ejecutar el generador
                If My.Computer.FileSystem.DirectoryExists(Tx2.Text & "Base") Then
                    ' The count is used only for the status text. If counting fails,
                    ' ContarArchivos reports 1204.
                    NoArchivos = ContarArchivos(Tx2.Text & "Base")
                    lblinforma.Text = "Preparando " & NoArchivos & " Archivos - Espere por favor..."
                    TextBox3.Text = (TextBox3.Text & "-> Archivos Totales " & NoArchivos & "..." & vbNewLine)
                    ' Creates the target company folder first, so the worker copies into an
                    ' existing path.
                    If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder) = False Then My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder)
                    Me.Refresh()
                    pb1.Maximum = 100
                    TrmShowOne.Enabled = True
                    ' Sets the paths the worker reads, which must happen before RunWorkerAsync is
                    ' called.
                    lblorigen.Text = Tx2.Text & "Base\"
                    lbldestino.Text = RutaMain.ToString & EmpFolder
                    ProcesoSegundoPlano.RunWorkerAsync()
                End If
                If My.Computer.FileSystem.DirectoryExists(Tx2.Text & "Pub\") Then My.Computer.FileSystem.CopyDirectory(Tx2.Text & "Pub\", RutaMain.ToString & "Pub\", True)
            ElseIf erango = 1 Then
                TextBox3.Text = (TextBox3.Text & "-> Omitir Archivos de Soporte ..." & vbNewLine)
            ElseIf erango = 2 Then
                TextBox3.Text = (TextBox3.Text & "-> Restaurando Archivos Soporte Mensuales..." & vbNewLine)
                If My.Computer.FileSystem.DirectoryExists(Tx2.Text & "Base") Then
                    lblinforma.Text = ("Preparando " & NoArchivos & " Archivos - Espere por favor...")
                    Me.Refresh()
                    pb1.Maximum = 100
                    TrmShowOne.Enabled = True
                    If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder) = False Then My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder)
                    ' Copies only files whose last-modified month and year equal today's. This
                    ' runs synchronously, so the timer steps happen only when the UI is repainted.
                    Dim copiado As Boolean = Copydata("", Tx2.Text & "Base\", RutaMain.ToString & EmpFolder, CStr(Today.Date))
                    TrmShowOne.Enabled = False
                    pb1.Value = 100
                    TextBox3.Text = (TextBox3.Text & If(copiado, "-> Restauración Archivos (OK)", "-> Fallo al restaurar Archivos {Fallido}") & vbNewLine)
                    lblinforma.Text = ("Restaurados " & NoArchivos & " Archivos...")
                    Me.Refresh()
                End If
            End If
        Else
            '#####################################################||
            '######## Generando Backup total o Parcial ###########||
            '#####################################################||
            If erango = 0 Then ' Ejecutar el generador
                TextBox3.Text = (TextBox3.Text & "-> Respaldando Archivos Soporte Completos..." & vbNewLine)
                If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder) Then
                    NoArchivos = ContarArchivos(RutaMain.ToString & EmpFolder)
                    lblinforma.Text = ("Preparando " & NoArchivos & " Archivos - Espere por favor...")
                    TextBox3.Text = (TextBox3.Text & "-> Archivos Totales " & NoArchivos & "..." & vbNewLine)
                    Me.Refresh()
                    ' Creates RutaAx\Base ahead of the worker start, so the worker's target
                    ' exists.
                    If My.Computer.FileSystem.DirectoryExists(RutaAx & "Base") = False Then My.Computer.FileSystem.CreateDirectory(RutaAx & "Base")
                    Me.Refresh()
                    pb1.Maximum = 100
                    TrmShowOne.Enabled = True
                    lblorigen.Text = RutaMain.ToString & EmpFolder
                    lbldestino.Text = RutaAx & "Base\"
                    ProcesoSegundoPlano.RunWorkerAsync()
                End If
                If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & "Pub\") Then My.Computer.FileSystem.CopyDirectory(RutaMain.ToString & "Pub\", RutaAx & "Pub\", True)
            ElseIf erango = 1 Then
                TextBox3.Text = (TextBox3.Text & "-> Omitir Archivos de Soporte ..." & vbNewLine)
            ElseIf erango = 2 Then
                TextBox3.Text = (TextBox3.Text & "-> Respaldando Archivos Soporte Mensuales..." & vbNewLine)
                If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder) Then
                    If My.Computer.FileSystem.DirectoryExists(RutaAx & "Base") = False Then My.Computer.FileSystem.CreateDirectory(RutaAx & "Base")
                    Me.Refresh()
                    pb1.Maximum = 100
                    TrmShowOne.Enabled = True
                    ' The current-month backup writes under RutaAx\Base\, keeping each file's
                    ' subfolder relative to the company folder.
                    Dim copiado As Boolean = Copydata("", RutaMain.ToString & EmpFolder, RutaAx & "Base\", CStr(Today.Date))
                    TrmShowOne.Enabled = False
                    pb1.Value = 100
                    TextBox3.Text = (TextBox3.Text & If(copiado, "-> Respaldo Archivos (OK)", "-> Fallo al respaldar Archivos {Fallido}") & vbNewLine)
                    lblinforma.Text = ("Respaldados " & NoArchivos & " Archivos...")
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Counts files in the folder and every subfolder. Any failure, such as a missing folder or
    ''' access denied, returns 1204 instead of throwing.
    ''' </summary>
    Private Function ContarArchivos(ByVal nfold As String) As Long
        Try
            Dim w() As String = System.IO.Directory.GetFiles(nfold, "*", IO.SearchOption.AllDirectories)
            Return Convert.ToInt64(w.Length)
        Catch ex As Exception
            Return 1204
        End Try
    End Function
    ''' <summary>
    ''' Copies files modified in the month and year of lbfecha (parsed by EformatTime) from edesde
    ''' to ahasta, keeping relative subfolders. It returns True when the loop finishes. Any
    ''' exception in the listing or copying returns False, the default value for a function without
    ''' an explicit return.
    ''' </summary>
    Private Function Copydata(ByVal RUTAA As String, ByVal edesde As String, ByVal ahasta As String, ByVal lbfecha As String) As Boolean
        Dim info As IO.FileInfo
        Dim work_date As Date = EformatTime(lbfecha)
        Try
            For Each strFile As String In My.Computer.FileSystem.GetFiles(edesde, FileIO.SearchOption.SearchAllSubDirectories)
                ' FileDateTime gives the last-modified time, so the file's creation date plays no
                ' part.
                If FileDateTime(strFile).Month = work_date.Month And FileDateTime(strFile).Year = work_date.Year Then
                    Dim rute1 As String
                    Dim rute2 As String
                    Try
                        info = My.Computer.FileSystem.GetFileInfo(strFile)
                        rute1 = info.Directory.FullName
                        If Strings.Right(rute1, 1) <> "\" Then rute1 = rute1 & "\"
                        ' Strips the source prefix to get the relative folder. For example, edesde
                        ' "D:\B\Base\" (10 characters) and a file in "D:\B\Base\Fact\" give
                        ' "Fact\". This relies on edesde ending with a backslash.
                        rute2 = Mid(rute1, edesde.Length + 1, rute1.Length)
                        If Strings.Right(rute2, 1) <> "\" Then rute2 = rute2 & "\"
                    Catch ex As Exception
                        Return False
                    End Try
                    ' Overwrites an existing file of the same name in the target.
                    My.Computer.FileSystem.CopyFile(strFile, ahasta & rute2 & info.Name, True)
                End If
            Next
            Return True
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Writes strData to FullPath, replacing any existing file. It returns True only when the write
    ''' and close succeed and False on any exception.
    ''' </summary>
    Private Function TextoABat(ByVal strData As String, ByVal FullPath As String, Optional ByVal ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objReader As StreamWriter
        Try
            objReader = New StreamWriter(FullPath)
            objReader.Write(strData)
            objReader.Close()
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try
        Return bAns
    End Function
    ''' <summary>
    ''' The chkr handlers map the last changed control to erango: chkr1 to 0 (full), chkr2 to 1
    ''' (skip) and chkr3 to 2 (current month).
    ''' </summary>
    Private Sub chkr1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkr1.CheckedChanged
        erango = 0
    End Sub

    Private Sub chkr2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkr2.CheckedChanged
        erango = 1
    End Sub

    Private Sub chkr3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkr3.CheckedChanged
        erango = 2
    End Sub

    ''' <summary>
    ''' Fakes progress while a long step runs. The bar rises by 1 per tick and, at 95 or above,
    ''' drops back to 90, so it cycles between 91 and 95 until the caller sets 100. This needs
    ''' pb1.Maximum to be at least 96.
    ''' </summary>
    Private Sub TrmShowOne_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrmShowOne.Tick
        If pb1.Value >= 95 Then
            pb1.Value = 90
        End If
        pb1.Value += 1
        ' Cycles the label's Tag through "|", "/", "--" and "\" to draw a spinner. Any other Tag
        ' value, including an empty one at first, restarts the cycle at "|".
        If lblinforma.Tag = "|" Then
            lblinforma.Tag = "/"
        ElseIf lblinforma.Tag = "/" Then
            lblinforma.Tag = "--"
        ElseIf lblinforma.Tag = "--" Then
            lblinforma.Tag = "\"
        ElseIf lblinforma.Tag = "\" Then
            lblinforma.Tag = "|"
        Else
            lblinforma.Tag = "|"
        End If
        lblinforma.Text = ("Espere, Esto puede tardar un Poco..." + lblinforma.Tag)
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Start button: it checks that a folder and mysqldump.exe exist, locks the UI, and then runs a
    ''' backup (Accion) or a restore (Desaccion). This check also applies to restores, even though
    ''' those run MySql.exe.
    ''' </summary>
    Private Sub tleditc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIniciar.Click
        pb1.Value = 0
        If Tx2.Text = "" Then Exit Sub
        lblinforma.Text = "Esto puede tardar, Por favor espere hasta completar!" : Me.Refresh()
        If My.Computer.FileSystem.FileExists(RutaMysqlS.ToString & "mysqldump.exe") = False Then
            MsgBox("¡No existe Acceso a Protocolo de MySQL Server para realizar copias de seguridad!", vbCritical, "Verifique la Integridad o versión de MySQL Server en este equipo")
            Exit Sub
        End If
        EBlock(False)
        BtnIniciar.Enabled = False
        If rbcopia.Checked Then
            ' A False result from Legaliza only shows a message; the backup still runs.
            If Not Legaliza() Then MsgBox("¡Debe Activar el Programa!", vbExclamation, "Debe activar el programa")
            lblinforma.Text = "Iniciando Respaldo..." : Me.Refresh()
            AuditoriadeCambiosMakes("Copia de Seguridad|Procesada|Realizando copia de seguridad")
            Accion()
            lblinforma.Text = "" : Me.Refresh()
        Else
            ' On failure, the start button and all controls are unlocked again before leaving, so
            ' the user can retry.
            If LTempData() = False Then
                MsgBox("¡No hay Privilegios administrativos en este Equipo!" & vbNewLine & "¡Debe ejecutar este programa como Administrador!")
                BtnIniciar.Enabled = True
                EBlock(True)
                Exit Sub
            End If
            lblinforma.Text = "Iniciando Restauración..." : Me.Refresh()
            ' Takes a safety copy of the current database before overwriting it. The name ends
            ' with the first three digits of the time with its colons removed; for example,
            ' "14:05:09" becomes "140509" and then "140".
            MakeAccionBackup("", DBGlobal, RifEmpresa.ToString & "BEFORE-Restore-at-time-" & Strings.Left(Replace(CStr(TimeOfDay), ":", ""), 3))
            Thread.Sleep(400)
            AuditoriadeCambiosMakes("Copia de Seguridad|Procesada|Restaurando copia de seguridad")
            ' Desaccion needs 1.sql directly inside the chosen folder. Without it, the controls
            ' are unlocked, but BtnIniciar stays disabled until a folder is chosen again.
            If My.Computer.FileSystem.FileExists(Tx2.Text & "1.sql") Then
                Desaccion() : lblinforma.Text = "" : Me.Refresh()
            Else
                MsgBox("¡No existe información de Copia de Seguridad en la Ruta seleccionada!", vbExclamation, "Faltan soportes")
                lblinforma.Text = "En Espera..." : Me.Refresh()
                EBlock(True)
            End If
        End If
    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSalir.Click
        ' Reloads the company and refreshes the main form before closing. FormClosing then allows
        ' the close because BtnSalir is enabled.
        ReinicioEmpresa() : Main.UpdateHeres() : Me.Close() : Me.Dispose()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' A restore asks for confirmation before the folder dialog opens; answering No leaves Tx2
        ' unchanged.
        If rbrestaura.Checked Then
            MsgBox("¡Esta acción puede deteriorar su base de datos actual! " & vbNewLine & _
                   "No ejecute esta acción si no esta completamente seguro!", MsgBoxStyle.Exclamation, "Restaurar desde Copia")
            Dim AnswerA = MsgBox("¿Desea restaurar desde una copia de seguridad previa?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Restaurar Base de Datos")
            If AnswerA = vbNo Then Exit Sub
        End If
        Dim folder As New FolderBrowserDialog
        Dim foldeRResult As DialogResult
        folder.RootFolder = Environment.SpecialFolder.MyComputer
        foldeRResult = folder.ShowDialog()
        ' If the dialog is cancelled, SelectedPath is empty and Tx2 keeps its previous value.
        If folder.SelectedPath <> Nothing Then Tx2.Text = folder.SelectedPath
        If Tx2.Text <> "" Then
            BtnIniciar.Enabled = True
            ' Adds a trailing backslash, because later code appends "1.sql", "Base" and "Pub\"
            ' directly to Tx2.
            If Strings.Right(Tx2.Text, 1) <> "\" Then Tx2.Text = Tx2.Text & "\"
        End If
        TextBox3.Text = ""
        ' Start is enabled even when Tx2 is empty; tleditc_Click then exits early on an empty
        ' path.
        BtnIniciar.Enabled = True
    End Sub

    Private Sub backup_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Focuses the backup option again after the form appears, because focus set during Load
        ' may not stick before the form is shown.
        rbcopia.Focus()
    End Sub

End Class
