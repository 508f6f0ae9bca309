' Windows Forms handlers for the maintenance side of the Setup form. They repair the cash-day
' date, roll back database version levels, remove this machine's activations, delete the ticket
' database, and unlock protected tax, sequence-number and invoice-printer controls. They also load
' and replace the logo, stamp and background images, and reset the invoice/printing tab. Most
' destructive actions follow one pattern: a Yes/No confirmation, then a `SoportePrivAction` or
' `ParamOnlyDordaBex` call, then, on success, a tab-separated line appended to the monthly account
' log. The image pickers write their files under `RutaMain & EmpFolder & "Servicios\"`, and the
' `Rellenar*` methods read them back, so a picker's result is whatever ends up on disk.
Imports System.Drawing.Imaging

Partial Public Class Setup
    Inherits System.Windows.Forms.Form

#Region "Solución de Problemas"
    ''' <summary>
    ''' Resets the program to today's date, for a day that was closed incorrectly. It runs only
    ''' while `Main.lblestado` does not read "Iniciado". `Main` is refreshed before the prompts, so
    ''' the status and date it shows are current.
    ''' </summary>
    Private Sub BtnFechafix_Click(sender As Object, e As EventArgs) Handles BtnFechafix.Click
        If Main.lblestado.Text = "Iniciado" Then
            MsgBox("¡El día debe estar Finalizado!", MsgBoxStyle.Exclamation, "Solución de Problemas")
            Exit Sub
        End If

        Main.UpdateHeres()

        MsgBox("¡Esta función es solo para corregir errores derivados por la finalización incorrecta del día!", MsgBoxStyle.Critical, "Solucionar error de fecha")
        ' `Today.Date` is built into the prompt, so the user confirms the exact date that
        ' `RsetearFecha` will receive below.
        Dim respmetB As Object = MsgBox("El Sistema quedará Iniciado con la fecha " & Today.Date & vbNewLine & "¿Confirme que desea corregir la fecha del programa?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Error en la fecha de programa")
        If respmetB = MsgBoxResult.No Then Exit Sub

        ' `SopDeclneNot` is checked only after the user has said Yes; when it is False the handler
        ' ends silently, without any message.
        If SopDeclneNot = False Then Exit Sub

        Dim sp As New SoportePrivAction()

        If sp.RsetearFecha(Today.Date) Then
            ' The log file name keeps `Main.LblFecaja.Text` from its 4th character onward and
            ' drops every "/". A label in dd/mm/yyyy form therefore gives Logmmyyyy.log, so there
            ' is one file per month. Each record holds eight tab-separated fields: cash date,
            ' time, in-memory user, shift operator, `YoSoy`, action text, Windows user and an
            ' empty last field.
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid$(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos" & vbTab & UsuarioWin & vbTab & "")

            MsgBox("Reparación realizada Satisfactoriamente", MsgBoxStyle.Information, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    ''' <summary>
    ''' Opens the collection-control dialog with the current cash date already copied into its
    ''' `date1` field. Nothing is logged here.
    ''' </summary>
    Private Sub btnImplemenCtrlCobro_Click(sender As Object, e As EventArgs) Handles btnImplemenCtrlCobro.Click
        Dim resp As Short = MsgBox("¿Crear un control de cobro?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Control de cobro")
        If resp = MsgBoxResult.No Then Exit Sub

        ccobro.date1.Text = Main.LblFecaja.Text
        ccobro.ShowDialog()
    End Sub

    ''' <summary>
    ''' Unlocks the sequence-number fields via `DBloquercorre(True)` and moves to tab 0, sub-tab 3
    ''' so they are visible. The log line is written as soon as the user confirms, whatever is then
    ''' changed or saved.
    ''' </summary>
    Private Sub BtnCorrlativoFix_Click(sender As Object, e As EventArgs) Handles BtnCorrlativoFix.Click
        Dim respmet As Object = MsgBox("Este Cambio puede afectar la integridad del sistema" & vbNewLine & "Confirme, Si desea continuar", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Modificar Correlativos")
        If respmet = MsgBoxResult.No Then Exit Sub

        DBloquercorre(True)

        TabMain.SelectTab(0)
        TabGlobal.SelectTab(3)

        GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid$(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Modificar Correlativos" & "(" & ")" & vbTab & UsuarioWin & vbTab & "Modificar Correlativos")
    End Sub

    ''' <summary>
    ''' Enables the three tax-rate boxes and the country and tax-user combos, after switching to tab
    ''' 0, sub-tab 4 where they sit. This handler writes nothing to the log.
    ''' </summary>
    Private Sub BtnEditTax_Click(sender As Object, e As EventArgs) Handles BtnEditTax.Click
        Dim respmet As Object = MsgBox("Este Cambio puede afectar la integridad del sistema" & vbNewLine & "Confirme, Si desea continuar", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Modificar Tasas de Impuestos")
        If respmet = MsgBoxResult.No Then Exit Sub

        TabMain.SelectTab(0)
        TabGlobal.SelectTab(4)

        txtiva1.Enabled = True
        txtiva2.Enabled = True
        txtiva3.Enabled = True
        cmbcountry.Enabled = True
        cmbuseriva.Enabled = True
    End Sub
#End Region

#Region "Soluciones solo para programador"
    Private Sub btnKillTickeBalanza_Click(sender As Object, e As EventArgs) Handles btnKillTickeBalanza.Click
        Dim resp As Short = MsgBox("¿Desea ejecutar la eliminación de la Base de Datos de tickets?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Aplicar acciones")
        If resp = MsgBoxResult.No Then Exit Sub

        Dim sp As New SoportePrivAction()

        ' A log line and success message appear only when `HacerEliminarDBTickets` returns True; a
        ' False result only shows a failure message.
        If sp.HacerEliminarDBTickets Then
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid$(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Eliminar Base de Datos de Tickets desglosado" & vbTab & UsuarioWin & vbTab & "")

            MsgBox("¡Base de Datos de Tickets eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Proceso realizado")
        Else
            MsgBox("¡No se pudo realizar la eliminación de la Base de Dstos de Tickets!", MsgBoxStyle.Exclamation, "Proceso fallido")
        End If
    End Sub

    Private Sub btnKillAct_Click(sender As Object, e As EventArgs) Handles btnKillAct.Click
        Dim respmet As Object = MsgBox("¡Esta función elimina la activación del equipo Actual, ¿Desea continuar con el proceso?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Quitar Activación de este Equipo")
        If respmet = MsgBoxResult.No Then Exit Sub

        ' Deleting activations requires `Working_Local()` to return True; otherwise the user is
        ' told to run as administrator and nothing is deleted.
        If Working_Local() = False Then
            MsgBox("¡Este programa debe Ejecutarse como Administrador!", MsgBoxStyle.Exclamation, "Permisos denegados")
            Exit Sub
        End If

        ' `Compro` counts how many of the two deletions succeeded, from 0 to 2. One success is
        ' enough to show the message and write the audit entry.
        Dim Compro As Byte = 0

        Dim paramotros As New ParamOnlyDordaBex()

        If paramotros.DeleteActMain(RifEmpresa.ToString) Then Compro += 1
        If paramotros.DeleteDemThirtyMain(RifEmpresa.ToString) Then Compro += 1

        If Compro > 0 Then
            MsgBox("Activaciónes Eliminadas de este equipo, el Programa se cerrará", MsgBoxStyle.Exclamation, "Proceso Satisfactorio")
            AuditoriadeCambiosMakes("Soporte|Ejecutado|Eliminar activaciones de equipo")
        End If

        End
    End Sub
    ''' <summary>
    ''' Rolls the database version back ten levels through `UpGradeDataBase(10)`. The prompt is
    ''' shown first, but `SopDeclneNot` is evaluated before the answer is checked.
    ''' </summary>
    Private Sub btnAtrasar10_Click(sender As Object, e As EventArgs) Handles btnAtrasar10.Click
        Dim respmetB As Object = MsgBox("¿Esta seguro que desea atrasar 10 nivel de la versión de la Base de Datos?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atrasar Versión Base de Datos")

        If SopDeclneNot = False Then Exit Sub
        If respmetB = MsgBoxResult.No Then Exit Sub

        Dim sp As New SoportePrivAction()

        If sp.UpGradeDataBase(10) Then
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid$(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos" & vbTab & UsuarioWin & vbTab & "")

            MsgBox("Base de Datos atrasada a 10 nivel Satisfactoriamente", MsgBoxStyle.Information, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    ''' <summary>
    ''' Switches to tab 1, sub-tab 1 and enables the invoice and delivery-order printer controls
    ''' through `g11x_Lock`.
    ''' </summary>
    Private Sub BtnImplementaFct_Click(sender As Object, e As EventArgs) Handles BtnImplementaFct.Click
        Dim respmet As Object = MsgBox("Este Cambio puede afectar la integridad del sistema" & vbNewLine & "Confirme, Si desea continuar", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Modificar los medios de facturación")
        If respmet = MsgBoxResult.No Then Exit Sub

        TabMain.SelectTab(1)
        TabLocal.SelectTab(1)

        g11x_Lock(True)
    End Sub
#End Region

    Private Sub BtnNewEmpresa_Click(sender As Object, e As EventArgs) Handles BtnNewEmpresa.Click
        Dim resp As Short
        ' Style 48 is `MsgBoxStyle.Exclamation`.
        MsgBox("¡Si la Nueva Empresa No está Activada en este Equipo, debe Activarla!", 48, "Agregar Nueva Base")
        resp = MsgBox("¿Desea Agregar una Nueva Empresa?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nueva Empresa")
        If resp = MsgBoxResult.No Then
            Exit Sub
        Else
            ' `HrespA` is cleared right before `Seguro(79, …)`, so only a True set during that
            ' call lets the flow continue. The form stays hidden during the check and is shown
            ' again on refusal.
            HrespA = False
            Visible = False
            Seguro(79, "Agregar Empresa Nueva")
            If HrespA = False Then
                Visible = True
                Exit Sub
            Else
                ' After a successful check this form is closed and disposed before `ConfRut` is
                ' shown modally to add the new company base.
                Close()
                Dispose()
                ConfRut.Text = "Agregar Nueva Base"
                ConfRut.ShowDialog()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lets the user pick a stamp/signature image, which `CambiarImagePr` stores as selloyfirma.png
    ''' at 135×135. The picture box is then always reloaded from disk by `RellenarSello`. If the
    ''' conversion fails, any file already there is what gets displayed. Exceptions are only shown
    ''' as a message.
    ''' </summary>
    Private Sub Pbsello_Click(sender As Object, e As EventArgs) Handles Pbsello.Click
        opl1.Title = "Seleccionar Imagen como Sello"
        opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"

        Try
            If opl1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The image is cleared before conversion, so the box does not keep showing the
                ' previous stamp.
                Pbsello.Image = Nothing
                Dim Destino As String = RutaMain.ToString & EmpFolder & "Servicios\selloyfirma.png"

                If CambiarImagePr(opl1.FileName, 135, 135, Destino) = False Then
                    Pbsello.Image = Nothing
                End If

                RellenarSello()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Displays selloyfirma.png if it exists; a missing file or any load error leaves the box
    ''' empty.
    ''' </summary>
    Sub RellenarSello()
        Dim Destino As String = RutaMain.ToString & EmpFolder & "Servicios\selloyfirma.png"
        Try
            Pbsello.Image = Nothing

            If My.Computer.FileSystem.FileExists(Destino) = False Then Exit Sub
            ' Copying into a new Bitmap lets the file-based one be disposed below, which releases
            ' the lock GDI+ holds on selloyfirma.png so a later pick can overwrite it.
            Dim im As New Bitmap(Destino)
            Pbsello.Image = New Bitmap(im)
            im.Dispose()
        Catch ex As Exception
            Pbsello.Image = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the stamp picker, writing logo.png at 135×135 and then reloading it through
    ''' `RellenarLogo`.
    ''' </summary>
    Private Sub pboxlogo_Click(sender As Object, e As EventArgs) Handles pboxlogo.Click
        opl1.Title = "Seleccionar Imagen como Logo"
        opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"

        Try
            If opl1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                pboxlogo.Image = Nothing
                Dim Destino As String = RutaMain.ToString & EmpFolder & "Servicios\logo.png"

                If CambiarImagePr(opl1.FileName, 135, 135, RutaMain.ToString & EmpFolder & "Servicios\logo.png") = False Then
                    pboxlogo.Image = Nothing
                End If

                RellenarLogo()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Displays logo.png through the same copy-then-dispose sequence as `RellenarSello`, which
    ''' frees the file for a later overwrite. A missing or unreadable file leaves the box empty.
    ''' </summary>
    Sub RellenarLogo()
        Dim Destino As String = RutaMain.ToString & EmpFolder & "Servicios\logo.png"
        Try
            pboxlogo.Image = Nothing

            If My.Computer.FileSystem.FileExists(Destino) = False Then Exit Sub

            Dim im As New Bitmap(Destino)
            pboxlogo.Image = New Bitmap(im)
            im.Dispose()
        Catch ex As Exception
            pboxlogo.Image = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the logo and stamp, the background is neither resized nor reloaded. The picked file
    ''' is copied into a new `Bitmap`, so `Using` can release the source file, and the copy is saved
    ''' as pctitemp.png in PNG format.
    ''' </summary>
    Private Sub pbfondo_Click(sender As Object, e As EventArgs) Handles pbfondo.Click
        opl1.Title = "Seleccionar Imagen de Fondo"
        opl1.Filter = "Imagenes (*.Jpg, Png, Gif, Bmp) |*.jpg; *.png; *.Gif; *.bmp"

        Try
            If opl1.ShowDialog() = DialogResult.OK Then
                pbfondo.Image = Nothing
                Using picked As Image = Image.FromFile(opl1.FileName)
                    pbfondo.Image = New Bitmap(picked)
                End Using

                ' If this save throws, the box still shows the new image, while the error message
                ' reports the failure.
                pbfondo.Image.Save(RutaMain.ToString & EmpFolder & "Servicios\pctitemp.png", Imaging.ImageFormat.Png)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Logo and stamp come from their files on disk. The background box instead gets the same
    ''' `Image` reference that `Main` is currently displaying, not pctitemp.png.
    ''' </summary>
    Sub CargarImagenes()
        RellenarLogo()
        pbfondo.Image = Main.BackgroundImage
        RellenarSello()
    End Sub
    ''' <summary>
    ''' Sets `Enabled` on the ten invoice, alternate-invoice, remote-copy and delivery-order
    ''' printing controls together; True unlocks them and False locks them.
    ''' </summary>
    Sub g11x_Lock(ByVal truep As Boolean)
        cmfacturaaqui.Enabled = truep
        btnprinterfactura.Enabled = truep
        cmfacturaaquiAlterna.Enabled = truep
        btnprinterfacturaAlterna.Enabled = truep
        cmbremotafact.Enabled = truep
        btnprintercopiafactura.Enabled = truep
        chkotros.Enabled = truep
        cmborden.Enabled = truep
        BtnSetPrinterOrdenE.Enabled = truep
        BtnConfirgOrdenEntre.Enabled = truep
    End Sub
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Restoring is only possible while `tlsave` is enabled.
        If tlsave.Enabled = False Then Exit Sub
        Dim resp As Short = MsgBox("¿Desea Restaurar los Valores de Facturación e Impresión?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Restaurar Valores de Pestaña")
        If resp = MsgBoxResult.Yes Then
            ' Each printer combo has its items cleared before it is reloaded, so repeated restores
            ' do not duplicate entries. `Val(lblidcountry.Text)` yields 0 when the label is not
            ' numeric.
            Dim cargar As New Prod_listados()
            'Facturacion
            cmfacturaaqui.Items.Clear()
            cmfacturaaqui.Text = ""
            cargar.Dev_printerInvoice_integred(cmfacturaaqui, Val(lblidcountry.Text))
            txtimpresorafact.Text = ""
            TxtSerieNumberA.Text = ""
            'Facturacion alterna
            cmfacturaaquiAlterna.Items.Clear()
            cmfacturaaquiAlterna.Text = ""
            cargar.Dev_printerInvoice_integred(cmfacturaaquiAlterna, Val(lblidcountry.Text))
            txtimpresorafactAlterna.Text = ""
            'Remota
            cmbremotafact.Items.Clear()
            cmbremotafact.Text = ""
            cargar.Dev_CopiaRetomaInvoice(cmbremotafact)
            txtImpresoraRemota.Text = ""
            'Ordenes de entrega e Impresión
            cmborden.Items.Clear()
            cmborden.Text = ""
            cargar.Dev_OrdenEntrega_integred(cmborden, Val(lblidcountry.Text))
            txtimpresoraorden.Text = ""
            impresorapres2.Text = ""
            txtimpresorapedi.Text = ""
            txtimpresoraguia.Text = ""
            TxtPrinterOrdenservicio.Text = ""
            'Valores Numericos
            nucopiafact.Value = Decimal.Zero
            nucopiafactAlterna.Value = Decimal.Zero
            nuordene.Value = Decimal.Zero
            nucopiremote.Value = Decimal.Zero
            'Checks
            chkotros.Checked = False
            chkexigectrl.CheckState = CheckState.Unchecked
            Chkcbhojaser.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Reopens the day that was just closed by resetting to the date still shown in
    ''' `Main.LblFecaja`, unlike `BtnFechafix`, which uses today's date. Like `BtnFechafix`, it
    ''' refuses while the status reads "Iniciado". Unlike `BtnFechafix`, it has no `SopDeclneNot`
    ''' check.
    ''' </summary>
    Private Sub cmdFixDate_Click(sender As Object, e As EventArgs) Handles cmdFixDate.Click
        If Main.lblestado.Text = "Iniciado" Then
            MsgBox("¡El día No está finalizado, no se ha detectado ningún problema!", MsgBoxStyle.Exclamation, "Solución de Problemas")
            Exit Sub
        End If

        Main.UpdateHeres()

        MsgBox("¡Esta función solo permite deshacer la inicialización incorrecta del día antes de tiempo, no sirve para cambiar la fecha a otra distinta a la finalziada!", MsgBoxStyle.Critical, "Solucionar error de finalización de fecha antes de tiempo")
        Dim respmet As Object = MsgBox("¿Confirme que desea Iniciar el dia previamente finalizado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Reapertura forzada del día")
        If respmet = MsgBoxResult.No Then Exit Sub

        Dim sp As New SoportePrivAction()

        If sp.RsetearFecha(Main.LblFecaja.Text) Then
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid$(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos" & vbTab & UsuarioWin & vbTab & "")

            MsgBox("Reaperura del día realizado Satisfactoriamente", MsgBoxStyle.Information, "Dia reiniciado")

            ' `Main` is refreshed again after the reset, so its status and date reflect the
            ' reopened day.
            Main.UpdateHeres()
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    ''' <summary>
    ''' Rolls the database back to its initial version through `UpGradeAllLevels`, using the same
    ''' prompt-then-`SopDeclneNot` order as `btnAtrasar10_Click`.
    ''' </summary>
    Private Sub cmdStrasarTodoDB_Click(sender As Object, e As EventArgs) Handles cmdStrasarTodoDB.Click
        Dim respmetB As Object = MsgBox("¿Esta seguro que desea atrasar todos los niveles de la versión de la Base de Datos hasta la versión inicial?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Atrasar Versión Base de Datos")
        If SopDeclneNot = False Then Exit Sub

        If respmetB = MsgBoxResult.No Then Exit Sub

        Dim sp As New SoportePrivAction()

        If sp.UpGradeAllLevels Then
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\Log" & Replace(Mid$(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & UsuarioEnMemoriaTemporal & vbTab & OperadorDiariodeTurno & vbTab & YoSoy & vbTab & "Reparación atrasada a la base de Datos" & vbTab & UsuarioWin & vbTab & "")

            MsgBox("Base de Datos atrasada al nivel Inicial de versión Satisfactoriamente", MsgBoxStyle.Information, "Corregido")
        Else
            MsgBox("¡Cambio No Realizado!", MsgBoxStyle.Exclamation, "Cambio No Realizado")
        End If
    End Sub

    Private Sub BtnOrdenCompra_Click(sender As Object, e As EventArgs) Handles BtnOrdenCompra.Click
        ' The template form is prepared with the document type and the selected purchase-order
        ' template before it is shown modally.
        Plantillado.PreparaEntornoPlantilla("Orden de Compra", CmbOrdenCompra.Text)
        Plantillado.ShowDialog()
    End Sub

    Private Sub TxtCodeUniqEmpresa_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TxtCodeUniqEmpresa.KeyPress
        ' Only digits, Backspace and Enter pass through; any other key is replaced with a null
        ' character and so never reaches the text box.
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back
            Case ControlChars.Cr
            Case Else
                e.KeyChar = ControlChars.NullChar  'Perdemos cualquier otra tecla (no soportada)
        End Select
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Dim choicefol As New FolderBrowserDialog()

        choicefol.RootFolder = Environment.SpecialFolder.MyComputer
        ' The dialog result is not examined. A cancel without any selection leaves `SelectedPath`
        ' empty, which VB's string comparison treats as equal to `Nothing`, so the handler exits.
        choicefol.ShowDialog()

        If choicefol.SelectedPath = Nothing Then Exit Sub

        lblRutaPlu.Text = choicefol.SelectedPath

        ' A trailing backslash is guaranteed so file names can be appended directly; for example,
        ' D:\Datos becomes D:\Datos\.
        If Strings.Right(lblRutaPlu.Text, 1) <> "\" Then
            lblRutaPlu.Text = lblRutaPlu.Text + "\"
        End If
    End Sub
    ''' <summary>
    ''' Fills the scale line-separator combo with the CrLf default and seven single-character
    ''' separators, then selects the default. It clears the list first, so it can be called again
    ''' without duplicates.
    ''' </summary>
    Sub IniciarCaracterBalqrStar()
        cmbCharacLineBal.Items.Clear()

        cmbCharacLineBal.Items.Add("Default (CrLF)")
        cmbCharacLineBal.Items.Add("|")
        cmbCharacLineBal.Items.Add("[")
        cmbCharacLineBal.Items.Add("{")
        cmbCharacLineBal.Items.Add("/")
        cmbCharacLineBal.Items.Add("\")
        cmbCharacLineBal.Items.Add(";")
        cmbCharacLineBal.Items.Add(",")
        cmbCharacLineBal.Text = "Default (CrLF)"
    End Sub

    Private Sub LinkLabel5_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel5.LinkClicked
        ' Clearing the label removes the chosen path; an empty value is also what `Button3_Click`
        ' leaves untouched after a cancel.
        lblRutaPlu.Text = ""
    End Sub
End Class
