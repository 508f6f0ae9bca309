''' <summary>
''' Splash form that runs the application's startup once it is shown. It first builds the local
''' path, machine name and MySQL directory, and opens ConfRut when LeerInicio fails. It then stops a
''' second running copy unless NroInstancias allows it. Next it checks the database version and
''' setup values, loads the local configuration, checks the license and opens Main. Before each
''' step, Mustradatos writes a status message, repaints and pauses. A failed database check ends the
''' whole process with End.
''' </summary>
Public NotInheritable Class splash

    ' Revisa si es multi-instancia esta Solución
    Private Sub App_Previntanc()
        If NroInstancias = True Then
            UsuarioWin = Environment.UserName.ToString
        Else
            ' GetProcessesByName includes the current process, so a length above 1 means another
            ' copy is already running.
            Dim pro_arr As Process() = Process.GetProcessesByName(Application.ProductName.ToString)
            If pro_arr.Length > 1 Then
                MsgBox("Ya se está ejecutando una instancia de Sistemas DordaBex - Selvitix ", MsgBoxStyle.SystemModal Or MsgBoxStyle.Information, "Sistemas DordaBex - Selvitix ")
                Application.Exit()
                End
            End If
        End If
    End Sub

    Private Sub Mustradatos(ByVal etitulo As String, ByVal eexplica As String, ByVal tim1 As Integer)
        lbltitle.Text = etitulo
        lblexplica.Text = eexplica
        ' Refresh paints the new text now, because Sleep blocks the UI thread and no paint
        ' messages are handled during the pause.
        Me.Refresh()
        Threading.Thread.Sleep(tim1)
    End Sub

    Private Sub SplashScreen_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Establecer la información de la versión para esta aplicación.
        lblVersion.Text = "Versión: 1.1.35"
        lblCopyright.Text = "© 2025 Sistemas DordaBex. Reservados todos los derechos"
        Me.Refresh()
    End Sub

    Private Sub Ifail()
        Dim valres1 As Boolean
        Dim mtore As New ParamOnlyDordaBex
        ' A False result only switches the labels to demo mode, and startup still continues to
        ' Main.
        valres1 = mtore.YesIniciarParamDataD3All(RifEmpresa.ToString, False)
        If valres1 = True Then
            lblstuck.Text = NombreEmpresa.ToString
            lblfecha.Text = "¡Licencia Activada!"
            Mustradatos("Licencia Validada", "Revisado Satisfactoriamente!....", 20)
        Else
            lblstuck.Text = "Licencia sin Activar"
            lblfecha.Text = "¡DEMO!"
            Mustradatos("Licencia sin Validar", "Modo demostrativo!....", 20)
        End If
    End Sub

    Private Sub SIniciar()
        ' The shared StringBuilders are cleared first, so a repeated call rebuilds each path
        ' instead of appending to the old one.
        RutaLocal.Length = 0
        RutaLocal.Append(My.Application.Info.DirectoryPath)
        ' This makes sure the path ends in a separator, for example "C:\App" becomes "C:\App\".
        If Strings.Right(RutaLocal.ToString, 1) <> "\" Then
            RutaLocal.Append("\")
        End If
        YoSoy = (Strings.Left(My.Computer.Name.ToUpper, 50))
        RutaMysqlS.Length = 0
        ' Removing " (x86)" makes a 32-bit process look under the plain Program Files MySQL
        ' folder.
        RutaMysqlS.Append(ApropiateMysqlVersions(Replace((My.Computer.FileSystem.SpecialDirectories.ProgramFiles), " (x86)", "") & "\MySQL\"))

        If LeerInicio() = False Then
            ' The splash is hidden while the modal configuration dialog is open, then shown again.
            Me.Visible = False
            ConfRut.btnexit.Text = "Salir"
            ConfRut.ShowDialog()
            Me.Visible = True
        End If


    End Sub

    Private Sub Splash_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Refresh()
        Mustradatos("Abriendo Configuración de Punto", "Iniciando....>", 100)
        SIniciar()
        Mustradatos("Iniciando Verificación de Instancia", "Revisando....>", 200)
        App_Previntanc()
        Mustradatos("Probando Base de Datos", "Iniciando....>", 100)
        Mustradatos("Validando Base de Datos", "Conectando e Iniciando....>", 100)
        If VerificarVerDB() Then
            Mustradatos("Preparando Servidor", "Iniciando....>", 100)
            If CargarSetupValues() Then
                Mustradatos("Cargando Configuración Local", "Iniciando Configuración....>", 100)
                Conf_Local_OPEN()
                Mustradatos("Revisando Licenciamiento", "Chequeando....>", 200)
                Ifail()
                ' Main opens without a dialog, so the splash form stays loaded.
                Main.Show()
            Else
                MsgBox("¡Existe un error en la tabla principal de la base de Datos!", MsgBoxStyle.Exclamation, "Verifique la versión de la base de datos")
                End
            End If
        Else
            Mustradatos("Cancelando Requerimiento de Servidor", "Reintentando....>", 100)
            End
        End If

    End Sub

End Class
