' The main window of a sales application, acting as the parent window that hosts the other
' screens. On load it applies colours, reads the current business day from MySQL, starts a fiscal
' printer when one is configured, and locks or unlocks menus. UpdateHeres is the shared refresher.
' It writes the business date into LblFecaja and the Iniciado/Finalizado status into lblestado.
' The sell and open-day handlers then parse those labels, so they call UpdateHeres first. A clock
' timer also runs one automatic backup per session at a configured hour. Opening a day builds
' month-end and daily reports for the previous date before a final backup.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Text
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Win32
Imports System.Math
Imports MySql.Data.Types
Imports MySql.Data

Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to True after the timed backup so CompararHorasParaBackup stops being called; nothing in
    ''' this class resets it, so the timed backup runs at most once while the form lives.
    ''' </summary>
    Private YahiceElBackUp As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Refuses to close while TipTon is True. Otherwise it asks for confirmation, and on Yes it
    ''' closes the fiscal printer ports, but only if Main_Load set Pfiscal.
    ''' </summary>
    Private Sub Main_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Rito As Int16
        If TipTon = True Then
            MsgBox("¡No puede cerrar, hasta finalizar la operación!", vbExclamation, "Salir del Programa")
            e.Cancel = True
            Exit Sub
        End If
        ' MsgBox returns a MsgBoxResult value, which is stored as Int16 and compared against
        ' vbYes; any other answer cancels the close.
        Rito = MsgBox("¿Desea Salir del Programa?", vbQuestion + vbYesNo, "Cerrar Programa")
        If Rito = vbYes Then
            If Pfiscal Then
                DisplayLCD(IDpais.ToString & " " & RifEmpresa.ToString, NombreEmpresa.ToString)
                Dim Yhice As New Fiscales
                Yhice.Set_CerrarPuertos(ImpFact.ToString)
            End If
            e.Cancel = False
        Else
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the activation menu caption to "Acerca de.." when Ltrue is True or LdemoX is 2, and to
    ''' "Activar Programa" in every other case.
    ''' </summary>
    Friend Sub Check_()
        If Ltrue = True Or LdemoX = 2 Then
            Me.mnuactivarSofware.Text = "Acerca de.."
            Exit Sub
        End If
        Me.mnuactivarSofware.Text = "Activar Programa"
        Exit Sub
    End Sub

    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.LblSuc.Text = ""
        Me.Panel1.BackColor = MyColorDordaBex
        Me.MainMenu1.BackColor = MyColorDordaBex
        Me.lblhora.Text = Format(TimeOfDay, "hh:mm tt")
        Me.Lblfecat.Text = Today.Date
        MyFondoImagen()

        ' UpdateHeres runs before the splash closes; on a serious database error it ends the
        ' application, so the later steps of this load never run.
        UpdateHeres()
        Me.Refresh()

        Check_()

        ' When the MySQL path stops at the bare "\MySQL\" folder, the folder picked by
        ' ApropiateMysqlVersions is appended. mnusavedcopy_Click later appends "mysqldump.exe"
        ' directly to this same builder.
        If Strings.Right(RutaMysqlS.ToString, 7) = "\MySQL\" Then
            RutaMysqlS.Append(ApropiateMysqlVersions(RutaMysqlS.ToString))
        End If

        ' The splash is closed only here, after the database read and the menu caption are done.
        Splash.Close()
        Splash.Dispose()
        HideLMenus(False)
        '---------------------> ¿Verificar todos los permisos de rutas y crearlas en caso de que no las tenga en la unidad C <---------------------
        If VerificarPermisosdeRutasyRed() Then
            DeteneryBloquear(False)
            VerificarModulos()
        Else
            DeteneryBloquear(True)
        End If
        If LoclAllSystesms Then
            DeteneryBloquear(True)
        End If

        ' Only a printer name beginning with the 16 characters "Impresora Fiscal" starts the
        ' fiscal printer and sets Pfiscal, which Main_FormClosing uses to close its ports.
        If Strings.Left(ImpFact.ToString, 16) = "Impresora Fiscal" Then
            Dim iNiciaPrinter As New Fiscales
            iNiciaPrinter.Set_IniciaPF(ImpFact.ToString)
            Pfiscal = True
        End If

        ' With LdemoX equal to 2 the touch menu is enabled, and both Cobremos and the company
        ' dialog are skipped.
        If LdemoX = 2 Then
            PermitirMenuTactil = True
            LimitedLMenus(False)
        Else
            Cobremos()
            If StartEmpresa Then EmpresaS.ShowDialog()
        End If

        IniciaFlagData()

        ' Tlmain is hidden first and shown only when PermitirMenuTactil is True, which the LdemoX
        ' branch above may just have set.
        Me.Tlmain.Visible = False
        Me.Tlmain.BackColor = MyColorDordaBex
        If PermitirMenuTactil Then Me.Tlmain.Visible = True

        DisplayLCD(" Ver. 1.1.35", "Sistemas DordaBex - Selvitix ")
        SetMsgMainTitle()
        '---------------------> ¿No hay Noticias o se salto el Dia, lee y verifica las Noticias <---------------------
        If NotAliniciar = True Or Ltrue = False Then
            Dim N As New Espreports
            N.RepNoticiasfind()
        End If

        '-------------------------------------> Modo desarrollador
        If ModoDeveloper Then
            MsgBox("¡Modo Desarrollador Activado!", vbExclamation, "Programa en Modo de Pruebas")
            Me.Text = "Sistemas DordaBex - Selvitix  Ver.  1.1.35  Modo Desarrollador Activado  "
        End If
    End Sub

    ''' <summary>
    ''' Arms TMRENVOCA with Tag 150 and a 100 ms interval. Tmrtime_Tick hides lblconfiguration once
    ''' TMRENVOCA is disabled, except in a branch (Soy_Sucursal).
    ''' </summary>
    Friend Sub IniciaFlagData()
        TMRENVOCA.Tag = 150
        ' Strings.Left caps the shown company name at 80 characters; shorter names pass through
        ' unchanged.
        Me.lblconfiguration.Text = "Empresa Actual: " & Strings.Left(Fantasia.ToString, 80)
        TMRENVOCA.Interval = 100
        TMRENVOCA.Enabled = True
    End Sub

    ''' <summary>
    ''' Connects with the global server, database and root credentials, using a 240-second timeout,
    ''' and reads dailydat rows where ddecovi is 10.
    ''' </summary>
    Friend Sub UpdateHeres()
        Dim MyCon As New MySqlConnectionStringBuilder
        MyCon.Server = Ser_localHost
        MyCon.Database = DBGlobal
        MyCon.UserID = UserDordaBexRoot
        MyCon.Password = PassDordaBexRoot
        MyCon.ConnectionTimeout = 240
        Try
            Dim estado As String = "Iniciado"
            Using conn As MySqlConnection = New MySqlConnection(MyCon.ToString)
                ''APERTURA DE LA CONEXION'
                conn.Open()
                ' Each row overwrites the same labels, so with several rows the last row's date
                ' wins. Any row with destadodia equal to 1 leaves the status at Finalizado. With
                ' no rows the status stays "Iniciado" and LblFecaja keeps its previous text.
                Dim jota9 As String = "select * from dailydat where ddecovi=10"
                Dim cmd9 As MySqlCommand = New MySqlCommand(jota9, conn)
                Using ta9 As MySqlDataReader = cmd9.ExecuteReader
                    While ta9.Read
                        ' The trimmed dotros value is kept in the Tag because the clock timer
                        ' keeps overwriting lblhora.Text.
                        lblhora.Tag = ta9.GetString("dotros").Trim
                        Dim I16 As Int16 = ta9.GetInt16("destadodia")
                        ' This label text is the business date that mnuvender_Click and
                        ' mnuabrir_Click later convert back with CDate.
                        Me.LblFecaja.Text = FechaFormatedCustomFromYMD(ta9.GetDateTime("dfecha1"))
                        If I16 = 1 Then estado = "Finalizado"
                    End While
                    '' CERRAR LA CONEXION'
                    conn.Close()
                End Using
            End Using
            Me.lblestado.Text = estado
            ' Exchange-rate labels appear only for a positive rate; zero or a negative rate clears
            ' both labels.
            If Vmonexa1 > 0 Then
                Me.LblVtasades.Text = "Tasa Cambio " & Mone.ToString
                Me.LblTasaMain.Text = My_Formati(Vmonexa1, DecTot, 1)
            Else
                Me.LblVtasades.Text = ""
                Me.LblTasaMain.Text = ""
            End If
            ' Only one of open-day and close-day is enabled at a time. While the day is Iniciado,
            ' opening is disabled and closing is allowed; after Finalizado it is the reverse.
            If Me.lblestado.Text = "Iniciado" Then
                Me.mnuabrir.Enabled = False
                Me.mnucerrar.Enabled = True
            Else
                Me.mnuabrir.Enabled = True
                Me.mnucerrar.Enabled = False
            End If
            Exit Sub
        Catch ex As Exception
            ' Error 5 shows a connection message and returns with the form still running. Error 13
            ' is VB's type-mismatch code, reported here as a wrong regional date format. Error 13
            ' and every other code reach End, which terminates the application.
            If Err.Number = 5 Then
                MsgBox("¡Error en la conexión de Base de Datos" & vbNewLine & Err.Description, vbCritical + vbSystemModal, "Error de MySQL Nro. " & Err.Number)
                Exit Sub
            ElseIf Err.Number = 13 Then
                MsgBox("¡La Configuración de Region de Fecha en el Sistema Operativo es incorrecta" & vbNewLine & "¡Debe Personalizar la Fecha en Formato (dd/MM/yyyy)", vbCritical, "Configuración Regional de Fecha")
            Else
                MsgBox("¡Ha ocurrido un Error grave en la estructura básica de la Base de Datos!" & vbNewLine & Err.Description, vbCritical + vbSystemModal, "Error de MySQL Nro. " & Err.Number)
            End If
            End
        End Try
    End Sub

    Private Sub mnusalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Branch installations cannot open the server settings. When mnucaja is visible, the request
    ''' goes to Seguro(6) instead of opening ConfRut directly.
    ''' </summary>
    Private Sub DatosDelServidorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DatosDelServidorToolStripMenuItem.Click
        If Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", vbCritical, "Función Deshabilitada en Sucursales") : Exit Sub
        ElseIf mnucaja.Visible = True Then
            Seguro(6, "") : Exit Sub
        End If
        ConfRut.ShowDialog()
    End Sub

    Private Sub UsuariosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UsuariosToolStripMenuItem.Click
        Seguro(3, "")
        Exit Sub
    End Sub

    ''' <summary>
    ''' Refreshes the clock and date labels and hides the company banner once its timer has stopped.
    ''' </summary>
    Private Sub Tmrtime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrtime.Tick
        lblhora.Text = Format(TimeOfDay, "hh:mm tt")
        Lblfecat.Text = Today.Date
        If lblconfiguration.Visible = True And TMRENVOCA.Enabled = False And Soy_Sucursal = False Then lblconfiguration.Visible = False
        ' The hour check runs on each tick only while automatic backup is enabled (NBackYesHere1)
        ' and no timed backup has run yet.
        If NBackYesHere1 = True And YahiceElBackUp = False Then CompararHorasParaBackup()
    End Sub

    ''' <summary>
    ''' The current time is formatted as "H:mm" and converted back to a Date to read its hour. For
    ''' example, 14:05 gives 14; if NBackTimeComp is 14, the first tick in that hour backs up, and
    ''' the flag then stops any repeat.
    ''' </summary>
    Private Sub CompararHorasParaBackup()
        Dim Umy_hr As Date = Format(TimeOfDay, "H:mm")
        Dim UMy_Hour As Byte = Umy_hr.Hour
        If NBackTimeComp <> UMy_Hour Then Exit Sub
        MakeAccionBackup(RutaBackup.ToString, DBGlobal, RifEmpresa.ToString)
        YahiceElBackUp = True
    End Sub

    ''' <summary>
    ''' My.Application.OpenForms includes Main itself, so a count above 1 means another window is
    ''' open. Seguro(1) sets HrespA, which decides whether Setup opens as a child window.
    ''' </summary>
    Private Sub mnuparametros_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuparametros.Click
        If Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", vbCritical, "Función Deshabilitada en Sucursales") : Exit Sub
        End If
        Dim MForm As Int16 = Val(My.Application.OpenForms.Count)
        If MForm > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de Ingresar a Configuración!", vbExclamation, "Configuración") : Exit Sub
        End If
        Seguro(1, "Configuración general")
        If HrespA = False Then Exit Sub
        Setup.MdiParent = Me
        Setup.Show()
    End Sub

    Private Sub Mnubuscaproductos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubuscaproductos.Click
        '------------------> ir a Buscar Articulos ...
        Busqueda.lblllamada.Text = "General"
        Busqueda.tLadd.Enabled = False
        Busqueda.MdiParent = Me
        Busqueda.TextBox1.Focus()
        Busqueda.Show()
    End Sub

    Private Sub mnusavedcopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusavedcopy.Click
        ' The backup dialog needs mysqldump.exe inside RutaMysqlS; without it the user is sent to
        ' the server-data settings and no permission check is done.
        If My.Computer.FileSystem.FileExists(RutaMysqlS.ToString & "mysqldump.exe") = False Then
            MsgBox("¡No existe Acceso a la Carpeta de MySQL Server para realizar copias de seguridad!", vbCritical, "Verifique la ruta de MySQL Server en este equipo")
            MsgBox("¡Ingrese a: Datos del servidor y asegurese de que la ruta de MySQL Server esté Correcta!", vbCritical, "Problemas con la Ruta INEXISTENTE del Servidor")
            Exit Sub
        End If
        '------------------------------> inicias backup
        Seguro(64, "")
        ' Seguro(64) leaves its answer in HrespA; the backup dialog opens only when it is True.
        If HrespA = False Then Exit Sub
        backup.ShowDialog()
    End Sub

    Private Sub mnuvender_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuvender.Click
        ' Refreshes the day state before checking operators on shift; it is refreshed again before
        ' the status check below.
        UpdateHeres()
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        If Me.Text = "Demo - Sistemas DordaBex" And NombreEmpresa.ToString <> "DEMO" Then
            MsgBox("¡Se ha Detectado un Intento de Fraude!" & vbNewLine & "¡Debe Activar el Programa, para poder Utilizarlo!", vbCritical, "Activar Producto") : End
        End If
        ' A business date later than today only warns, and the sale window still opens; only the
        ' Finalizado status below blocks the sale.
        If CDate(Me.LblFecaja.Text) > Today.Date Then MsgBox("La fecha del programa es: " & Me.LblFecaja.Text & vbNewLine & "Fecha de computador: " & Today.Date & vbNewLine & "¡No se ha finalizado el dia!" & vbNewLine & "fecha de ventas incorrecta", vbExclamation, "No se ha finalizado el dia")
        UpdateHeres()
        If Me.lblestado.Text = "Finalizado" Then MsgBox("Día Finalizado, Inicie el día", vbInformation, "Denegado el Acceso") : Exit Sub
        Dim cantidad As Int32 = BuscarPedidosConProductos()
        '-------------------------------> Buscar Si Hay Pedidos almacenados que Contengan Productos
        If cantidad > 0 Then
            MsgBox("¡Existen " & cantidad & " Pedidos Almacenados con Productos Comprometidos!", vbExclamation, "Existen Productos Comprometidos en Pedidos")
        End If
        ' The captions are set each time because this same ventas form shows them.
        ventas.Text = "Ventas"
        ventas.ProcesarVentaFacturarToolStripMenuItem.Text = "Procesar venta (Facturar)"
        ventas.MdiParent = Me 'mi ventana de ventas habilitada
        ventas.Show()
    End Sub

    ''' <summary>
    ''' Starts a new business day. It is refused in a branch, for a remote company, while other
    ''' windows are open, without claveBeginDay, or when the stored date is after or equal to today.
    ''' For example, a stored date of 31/01 with today 01/02 passes and also triggers the month-end
    ''' block.
    ''' </summary>
    Private Sub mnuabrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuabrir.Click
        If Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", vbCritical, "Función Deshabilitada en Sucursales") : Exit Sub
        ElseIf WhereIam Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", vbCritical, "No permitido para: " & Ser_localHost) : Exit Sub
        End If
        Dim error_ As String
        Dim MForm As Int16
        UpdateHeres()
        MForm = Val(My.Application.OpenForms.Count)
        If MForm > 1 Then MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de Iniciar el día!", vbExclamation, "Preparando día") : Exit Sub
        If claveBeginDay = False Then MsgBox("Función no permitida para: [" & YoSoy & "]", vbExclamation, "Acceso limitado") : Exit Sub
        If CDate(EformatTime(Me.LblFecaja.Text)) > Today.Date Then MsgBox("No puede Inicar el día  " & Today.Date.ToString("dd/MM/yyyy") & "  ¡Este día es anterior a: " & Me.LblFecaja.Text & vbNewLine & "Verifique la fecha de su computador antes de Iniciar el Día", vbCritical, "Error de inicio de día") : Exit Sub
        If CDate(EformatTime(Me.LblFecaja.Text)) = Today.Date Then MsgBox("No puede iniciar el día  " & Today.Date.ToString("dd/MM/yyyy") & "  ¡Este día ya existe!", vbCritical, "Error de apertura de Caja") : Exit Sub
        Dim cont5 As Int16 = 0
        Dim diaprev As Date = CDate(EformatTime(Me.LblFecaja.Text))
        Dim NewDia As Date = Today.Date
        ' Mail preparation runs before StarDayInit, and only when both EnvMail flags are True.
        If EnvMail = True And EnvMail1 = True Then
            Dim PrepararCorreoAld As New Espreports
            PrepararCorreoAld.PrepararElCorreoaEnviar(True)
        End If
        ' If StarDayInit fails, none of the reports, cleanups or backups below run.
        Dim iniciado As Boolean = StarDayInit(Today.Date)
        If iniciado = False Then MsgBox("Imposible Iniciar el dia", vbExclamation, "Error al ejecutar el Inicio") : Exit Sub
        MsgBox("¡Por favor, Espere un poquito mientras el sistema Inicia el día y prepara todos los procesos", vbInformation, "Tenga un poquito de paciencia")
        Dim HcopiaCompleta As Boolean = False
        ' Month-end work is keyed "MM-yyyy" from the previous day; 31/01/2024 gives "01-2024".
        ' Department variants 0 to 3 each add 1 to cont5 on success.
        If diaprev.Month <> Today.Month Then
            If ReportePorDepartamento(Format(diaprev.Month, "00") & "-" & diaprev.Year, 0) Then cont5 += 1
            If ReportePorDepartamento(Format(diaprev.Month, "00") & "-" & diaprev.Year, 1) Then cont5 += 1
            If ReportePorDepartamento(Format(diaprev.Month, "00") & "-" & diaprev.Year, 2) Then cont5 += 1
            If ReportePorDepartamento(Format(diaprev.Month, "00") & "-" & diaprev.Year, 3) Then cont5 += 1
            ' The services, production, management and monthly reset steps run only if the
            ' inventory report succeeds; the services result is not counted.
            If ReportedeInventarios(Format(diaprev.Month, "00") & "-" & diaprev.Year, False) Then
                ReportedeServicios(Format(diaprev.Month, "00") & "-" & diaprev.Year)
                If ReportedeProduccionInventarios(Format(diaprev.Month, "00") & "-" & diaprev.Year) Then cont5 += 1
                If ReporteGerencialInventarioAll(Format(diaprev.Month, "00") & "-" & diaprev.Year) Then cont5 += 1
                If IniciarInventarioyServiciosMensual() Then cont5 += 1
            End If
            ' The monthly transfer reset runs only after the received-transfers report succeeds,
            ' and it counts once when both succeed.
            If ReportedeTrasladosRecibido(Format(diaprev.Month, "00") & "-" & diaprev.Year) Then If IniciarTrasladosRecibidosMensual() Then cont5 += 1
            If cont5 > 0 Then MsgBox("¡Se ha Preparado (" & cont5 & ") del mes satisfactoriamente!", vbInformation, "Informes mensuales")
            ' A full backup is requested only on a month change, and only when NBackFullYesHere1
            ' is True.
            If NBackFullYesHere1 Then HcopiaCompleta = True
        End If
        Dim cont6 As Int32 = 0
        ' Daily reports use the previous day as "dd-MM-yyyy", for example "31-01-2024", and run
        ' department variants in the order 0, 3, 1, 2.
        If ReportePorDepartDiario(Format(diaprev.Day, "00") & "-" & Format(diaprev.Month, "00") & "-" & diaprev.Year, 0) Then cont6 += 1
        If ReportePorDepartDiario(Format(diaprev.Day, "00") & "-" & Format(diaprev.Month, "00") & "-" & diaprev.Year, 3) Then cont6 += 1
        If ReportePorDepartDiario(Format(diaprev.Day, "00") & "-" & Format(diaprev.Month, "00") & "-" & diaprev.Year, 1) Then cont6 += 1
        If ReportePorDepartDiario(Format(diaprev.Day, "00") & "-" & Format(diaprev.Month, "00") & "-" & diaprev.Year, 2) Then cont6 += 1
        If ImageFlashInventoryToday(Format(diaprev.Day, "00") & "-" & Format(diaprev.Month, "00") & "-" & diaprev.Year, True) Then cont6 += 1
        If ReporteDevueltos_ProductosVendidosDiario(Format(diaprev.Day, "00") & "-" & Format(diaprev.Month, "00") & "-" & diaprev.Year) Then cont6 += 1
        If ReporteDevueltos_ServiciosVendidosDiario(Format(diaprev.Day, "00") & "-" & Format(diaprev.Month, "00") & "-" & diaprev.Year) Then cont6 += 1
        If ReportedeServiciosVendidosDiario(Format(diaprev.Day, "00") & "-" & Format(diaprev.Month, "00") & "-" & diaprev.Year) Then cont6 += 1
        '' Genera el reporte de inventarios de productos iniciales del dia
        If ReportedeProductosVendidosDiario(Format(diaprev.Day, "00") & "-" & Format(diaprev.Month, "00") & "-" & diaprev.Year) Then
            If Not IniciarProductosyServiciosHoy() Then error_ = Err.Number : Errores_locales(error_, "No almacenó la Información de Inicio de productos", "Generando reporte de inventario de vendido hoy")
        End If
        ' All operators are paused before the optional cleanup and backup steps.
        PausarTodosLosOperadores()
        '''''''''''''''''' Limpiar Ticket de la balanza'''''''''''''''''
        If Hbaldesglose = True Then
            Dim YahiceElCasTicket As New TicketCasMy
            Dim Wuan As Boolean
            Wuan = YahiceElCasTicket.PNDBAccess_DELETE_ALLTickets()
            If Wuan Then
                MsgBox("Datos historicos de Ticket Desglosado Eliminados", vbInformation, "Historicos vaciados")
            Else
                MsgBox("No se pudieron eliminar los Ticket Desglosados Registrados en la Balanza", vbExclamation, "Error al limpiar")
            End If
        End If
        '''''''''''''''''''''''Contabilizar Ordenes de entrega pendientes por Facturar"""""""""""""""""""
        If MyCodeCountry = 862 Then
            Dim mcant As Object = ListarOrdenesEntregaPorFacturar()
            If mcant > 0 Then
                MessageBox.Show("Existen " & mcant & " Documentos pendientes por facturar, Recuerde que debe procesar la facturación de las Ordenes de Entrega antes del fin de mes a fin de evitar reportar tal caso en el informe de auditoría fiscal", "Existen " & mcant & " Documentos por Facturar en espera", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                If mcant >= 200 Then
                    MessageBox.Show("¡El Sistema se bloqueará por haber alcanzado el limite de documentos por facturar enviados a auditoría!", "Existen " & mcant & " Documentos por Facturar en espera", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    DeteneryBloquear(True) '' Si el número de pendientes es igual o superior a 200; Bloquea el sistema Por Auditoría
                End If
            End If
        End If

        '''''''''''''''''''''''Solicitar Respaldo Completo para hoy"""""""""""""""""""
        If HcopiaCompleta Then
            MsgBox("¡Hoy corresponde realizar una copia de seguridad completa!", vbInformation, "Copia de Seguridad Automatica")
            backup.Tx2.Text = RutaBackup.ToString
            If Strings.Right(backup.Tx2.Text, 1) <> "\" Then backup.Tx2.Text &= "\"
            backup.rbrestaura.Enabled = False
            backup.BtnIniciar.Enabled = True
            backup.ShowDialog()
            Threading.Thread.Sleep(1000)
        End If
        DisplayLCD(NombreEmpresa.ToString, "** Dia Iniciado **")
        ' Re-reads the day so the labels and open/close menus show the new date, then runs a
        ' backup with an empty path argument.
        UpdateHeres()
        MakeAccionBackup("", DBGlobal, RifEmpresa.ToString)
    End Sub
End Class
