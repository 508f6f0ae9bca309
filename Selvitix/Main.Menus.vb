' Main's menu handlers gate each menu item's action, then open its form, run a procedure or hand
' off to Seguro. Most handlers follow the same pattern: they reject branch installations
' (Soy_Sucursal) or remote companies (WhereIam), check the day state after UpdateHeres, and
' require VerificarOperadoresEnTurno or Legaliza. They then call Seguro with a numeric code and
' continue only if HrespA is True. Forms are opened either as MDI children of Main or as modal
' dialogs. The end-of-day handler runs a fixed sequence of checks, optional fiscal, mail and
' report steps, and then a database update that marks the day as closed.
Partial Public Class Main
    Inherits System.Windows.Forms.Form
#Region "Declaraciones Globales"
#End Region
    ''' <summary>
    ''' Closes the working day. Each guard exits early, so none of the later steps run unless every
    ''' earlier check passes. Order matters: the open-window check and the equipment permission come
    ''' before the confirmation prompt, and the confirmation comes before anything that prints,
    ''' mails or writes to the database.
    ''' </summary>
    Private Sub Mnucerrar_Click(sender As Object, e As EventArgs) Handles mnucerrar.Click
        If Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
            Exit Sub
        End If
        If WhereIam Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Exit Sub
        End If
        'Blokuando acceso para cuando hay dia finalizados
        UpdateHeres()
        ' OpenForms includes Main itself, so a count of 2 or more means at least one other window
        ' is still open.
        Dim tprcs As Short = Val(My.Application.OpenForms.Count)
        If tprcs > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de Finalizar el día y ademas detener las operaciones en todos los demas equipos de la Red!", vbExclamation, "Finalizando el día")
            Exit Sub
        End If
        ' Conf_Local_OPEN runs just before claveBeginDay is tested, so the per-machine permission
        ' is read after the local configuration is opened.
        Call Conf_Local_OPEN()
        If Not claveBeginDay Then
            MsgBox("Función no permitida para este Equipo [" & YoSoy & "]" & vbCrLf & "Si desea cambiar este atributo ingrese en configuración y cambie los parametros que afecta a este equipo", vbExclamation, "Acceso limitado")
            Exit Sub
        End If
        'Finalizacion el entorno de seguridad del dia
        UpdateHeres()
        ' The label text is the only day-state test here, and it is read after the second
        ' UpdateHeres call.
        If lblestado.Text = "Finalizado" Then
            MsgBox("El día ya está finalizado", vbCritical, "Error de Inicio de Día")
            Exit Sub
        End If
        ' This is a warning only, with no Exit Sub. If the program date equals today's date in
        ' dd/MM/yyyy form, the user is told the day cannot be restarted until tomorrow, and
        ' closing then continues to the confirmation.
        If LblFecaja.Text = Today.Date.ToString("dd/MM/yyyy") Then
            MsgBox("La fecha del programa es: " & LblFecaja.Text & vbCrLf & "Fecha de computador: " & Today.Date & vbCrLf & "Si Finaliza el día no podrá iniciarlo hasta mañana", vbCritical, "Finalizar día")
        End If
        ' This runs only when MyCodeCountry is 862. Pending delivery orders produce a warning, but
        ' closing is not blocked; a count of 0 shows nothing.
        If MyCodeCountry = 862 Then
            Dim reswarningend = ListarOrdenesEntregaPorFacturar()
            If reswarningend > 0 Then
                MessageBox.Show("Existen " & reswarningend & " Documentos pendientes por facturar, Recuerde que debe procesar la facturación de las Ordenes de Entrega antes del fin de mes a fin de evitar reportar tal caso en el informe de auditoría fiscal", "Existen " & reswarningend & " Documentos por Facturar en espera", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
        Dim ans As Short
        ' MsgBox returns a MsgBoxResult. It is stored in a Short and compared with vbNo, so any
        ' answer other than No goes on to close the day.
        ans = MsgBox("¿Confirme que desea Finalizar el día  " & LblFecaja.Text & "?", vbQuestion + vbYesNo, "Finalizar dia")
        If ans = vbNo Then Exit Sub
        'Opcion de clave para fin de dia
        If claveendday Then
            ' HrespA is reset before Seguro so that a True left over from an earlier Seguro call
            ' cannot let the closing through without a fresh answer.
            HrespA = False
            Seguro(76, "")
            If Not HrespA Then Exit Sub
        End If
        DisplayLCD(" Dia Terminado", NombreEmpresa.ToString())
        'Impresion del cierre de la impresora fiscal si la hubiese
        If Pfiscal Then
            ans = MsgBox("¿Desea imprimir un CIERRE Z?", vbQuestion + vbYesNo, "Cierre Fiscal")
            If ans = vbYes Then
                Dim FiscFindClose As New Fiscales
                ' A failed Z report only shows a message. The day still closes, because nothing
                ' here exits.
                If Not FiscFindClose.Set_CierreZ(ImpFact.ToString()) Then MsgBox("¡No se ha recibido respuesta desde la Impresora fiscal!", vbCritical, "Imposible determinar la respuesta de la impresora")
            End If
        End If
        'Envio automatico de archivos por correo.
        If EnvMail And EnvMail2 Then
            Dim Espre As New Espreports
            Espre.PrepararElCorreoaEnviar(True)
        End If
        '******************************
        'impresion de forma automatica
        If impfindia Then
            ' This sets RventasNew up as a single-day "HOY" report. The date pickers are disabled
            ' and the program date is used for both ends of the range, so the report covers
            ' exactly the day being closed.
            RventasNew.Date1.Enabled = False
            RventasNew.Date2.Enabled = False
            RventasNew.CmbMoving.Enabled = True
            RventasNew.CmbMoving.Text = "HOY"
            RventasNew.lblCriterio.Text = "Todos"
            RventasNew.lblOpcione.Text = RventasNew.lblOpcione.Tag & " " & "De " & RventasNew.CmbMoving.Text & " (" & LblFecaja.Text & ")"
            ' The total/fiscal report is triggered through PerformClick on its menu item, so that
            ' item's own Click handler does the printing. It fires only when CargarRepDocs returns
            ' True.
            If RventasNew.CargarRepDocs("Todos", "", LblFecaja.Text, LblFecaja.Text, "HOY", "Todos", True, False, Mone.ToString(), 0) Then RventasNew.ReporteDeTotalGeneralYFiscalToolStripMenuItem.PerformClick()
        End If
        ' The same program date is passed as both the start and the end of the range, so only the
        ' closing day is checked.
        CheckMark_Abuse(LblFecaja.Text, LblFecaja.Text) 'Verificando marcas registrando usuarios que han excedido el limite de burlas con las marcas registradas.
        'Finalizacion de dia en forma local.
        If CrearVarios("UPDATE dailydat SET destadodia=1 where ddecovi=10;", 0) Then
            UpdateHeres()
            DisplayLCD(NombreEmpresa.ToString(), "** Dia Finalizado **")
            ' The final tasks run only when lblhora.Tag holds the string "1c".
            If lblhora.Tag = "1c" Then Call EjecutarTareasFinales()
            MsgBox("Dia Finalizado Satisfactoriamente", MsgBoxStyle.Information, "Día finalizado")
        End If
    End Sub
    ''' <summary>
    ''' Opens service orders once operators are confirmed on shift. When trcuenta is set, the modal
    ''' tarcnt dialog is shown instead, with Butok disabled and SerieAccionesLocales(1) applied, and
    ''' Pedidos is never opened.
    ''' </summary>
    Private Sub PedidosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PedidosToolStripMenuItem.Click
        'Llamar a los pedidos de servicios.
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        If trcuenta Then
            tarcnt.Butok.Enabled = False
            tarcnt.SerieAccionesLocales(1)
            tarcnt.ShowDialog()
            Exit Sub
        End If
        Pedidos.MdiParent = Me
        Pedidos.Show()
    End Sub

    ''' <summary>
    ''' Switching companies is allowed only when Main is the sole open form, using the same count
    ''' rule as the end-of-day handler.
    ''' </summary>
    Private Sub SelecciónDeEmpresaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecciónDeEmpresaToolStripMenuItem.Click
        Dim tprcs As Short = Val(My.Application.OpenForms.Count)
        If tprcs > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas abiertas antes de cambiar de empresa!", vbExclamation, "Cambio de Empresa")
        Else
            EmpresaS.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Branch installations are refused first.
    ''' </summary>
    Private Sub mnuactivarSofware_Click(sender As Object, e As EventArgs) Handles mnuactivarSofware.Click
        If Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
            Exit Sub
        End If
        ' The menu item's caption acts as a mode switch: when it reads "Acerca de..", the item
        ' only shows the about box and skips the Working_Local check.
        If mnuactivarSofware.Text = "Acerca de.." Then
            about.ShowDialog()
            Exit Sub
        End If
        If Not Working_Local() Then
            MsgBox("¡Este programa debe Ejecutarse como Administrador!", vbExclamation, "Permisos denegados ")
            Exit Sub
        End If
        RperoMain.ShowDialog()
    End Sub

    ''' <summary>
    ''' No form is opened here, and HrespA is not checked after Seguro. The same holds for every
    ''' handler whose body is only a Seguro call.
    ''' </summary>
    Private Sub mnucomisiones_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucomisiones.Click
        Seguro(18, "")
    End Sub
    Private Sub mnufiscal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnufiscal.Click
        ' The colon puts the message and the Exit Sub on the same If line, so both run only when
        ' there is no fiscal printer.
        If Not Pfiscal Then MsgBox("¡Función no disponible sin impresora Fiscal!", vbExclamation + vbOKOnly, "Impresora Fiscal") : Exit Sub
        Seguro(76, "Acceso a consola de Impresoras fiscales")
        If Not HrespA Then Exit Sub
        FiscalInf.ShowDialog()
    End Sub
    Private Sub mnudetalles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudetalles.Click
        Seguro(37, "Históricos Reportes")
        If Not HrespA Then Exit Sub
        Reportes.MdiParent = Me
        Reportes.Show()
    End Sub

    ''' <summary>
    ''' Legaliza must pass before Seguro is even called; a False result exits silently.
    ''' </summary>
    Private Sub mnudatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudatabase.Click
        If Not Legaliza() Then Exit Sub
        Seguro(27, "")
    End Sub

    ''' <summary>
    ''' Shell is called with Wait set to False, so the menu returns at once. Any exception, such as
    ''' Calc.exe being unavailable, is swallowed without a message.
    ''' </summary>
    Private Sub mnucalculadora_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucalculadora.Click
        Try
            Call Shell("Calc.exe", AppWinStyle.MinimizedFocus, False, -1)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub BuscarClientesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnubuscaclientes.Click
        ' The list form is labelled as a general customer listing before it is shown as an MDI
        ' child.
        listaClientes.chkopcion.Text = "Listado de clientes"
        listaClientes.MdiParent = Me
        listaClientes.TextBox1.Focus()
        listaClientes.Show()
    End Sub
    Private Sub mnucotiza_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucotiza.Click
        Seguro(23, "Cotizaciones y Presupuestos")
        If Not HrespA Then Exit Sub
        Presupuestos.MdiParent = Me
        Presupuestos.Show()
    End Sub

    Private Sub mnucheqdep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucheqdep.Click
        Seguro(53, "Bancos, Cuentas y Conciliaciones")
    End Sub

    Private Sub mnusendcorreo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusendcorreo.Click
        enviarcorreo.ShowDialog()
    End Sub
    Private Sub mnuetiquetas22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuetiquetas22.Click
        Etiquet.MdiParent = Me
        Etiquet.Show()
    End Sub

    ''' <summary>
    ''' The three account handlers share the Cuenta form. The first argument to
    ''' PreparaEntornodeCuentas is 0, 1 or 2, matching the Seguro captions: receivables from
    ''' customers, payables to customers, and payables to suppliers.
    ''' </summary>
    Private Sub CToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CToolStripMenuItem.Click
        Seguro(20, "Cuentas por cobrar a clientes")
        If Not HrespA Then Exit Sub
        Cuenta.PreparaEntornodeCuentas(0, 0, "", 0, 0)
        Cuenta.MdiParent = Me
        Cuenta.Show()
    End Sub
    Private Sub PorPagarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorPagarToolStripMenuItem.Click
        Seguro(20, "Cuentas por Pagar a clientes")
        If Not HrespA Then Exit Sub
        Cuenta.PreparaEntornodeCuentas(1, 0, "", 0, 0)
        Cuenta.MdiParent = Me
        Cuenta.Show()
    End Sub
    Private Sub PorPagarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PorPagarToolStripMenuItem1.Click
        Seguro(7, "Cuentas por Pagar a Proveedores")
        If Not HrespA Then Exit Sub
        Cuenta.PreparaEntornodeCuentas(2, 0, "", 0, 0)
        ' Only the supplier variant overrides the form caption. The other two keep whatever Text
        ' Cuenta already has.
        Cuenta.Text = "Cuentas por pagar a proveedores"
        Cuenta.MdiParent = Me
        Cuenta.Show()
    End Sub

    Private Sub mnuBuscarHelp_Click(sender As Object, e As EventArgs) Handles mnuBuscarHelp.Click
        Try
            ' If the system cannot open the manual, the exception branch shows a message pointing
            ' to the web site instead.
            Process.Start("https://vendor.example/productos/p0/manuales/manual_producto.pdf")
        Catch ex As Exception
            MsgBox("¡Visite nuestra pagina web: www.vendor.example!", MsgBoxStyle.Information, "Ayuda en linea")
        End Try
    End Sub

    ''' <summary>
    ''' Branch installations are refused first. There is no remote-company check here, unlike the
    ''' end-of-day and cash drawer handlers.
    ''' </summary>
    Private Sub mnuinfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuinfo.Click
        If Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
            Exit Sub
        End If
        'blocking end day true or false.
        UpdateHeres()
        '*********************************************************
        Seguro(22, "Ingresar a Caja, Fondos y Operadores")
        If Not HrespA Then Exit Sub
        CajaInfp.MdiParent = Me
        CajaInfp.Show()
    End Sub

    ''' <summary>
    ''' Entry checks before Seguro(24) are run in this order: refresh, operators on shift, and the
    ''' day not finished.
    ''' </summary>
    Private Sub mnudevolverventa_Click(sender As Object, e As EventArgs) Handles mnudevolverventa.Click
        UpdateHeres()
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        If lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        'importante para sucursales
        If Soy_Sucursal Then
            If Not CheckRutaMainInSucursales() Then
                MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
                Exit Sub
            End If
        End If
        '**************************
        If WhereIam Then
            If Not CheckRutaMaininRemote() Then
                MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
                Exit Sub
            End If
        End If
        Seguro(24, "")
    End Sub

    ''' <summary>
    ''' Opens the cash drawer. It is refused outright on branches and remote companies, and
    ''' otherwise only after Seguro leaves HrespA True.
    ''' </summary>
    Private Sub mnuopenbox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuopenbox.Click
        If Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
            Exit Sub
        End If
        If WhereIam Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Exit Sub
        End If
        'blocking end day true or false.
        Seguro(25, "Apertura Gaveta de dinero")
        '*************************************
        If Not HrespA Then Exit Sub
        GavetaOpenIt(1)
    End Sub

    Private Sub ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportarBaseDeDatosAPartirDeArchivosToolStripMenuItem.Click
        Seguro(28, "")
    End Sub

    Private Sub BuscarProductosDeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnubuscarservicios.Click
        ' The services list is opened in "General" mode with btnadd disabled, so the user can
        ' browse it from the menu but not add from it.
        ListadoServicios.lblllamada.Text = "General"
        ListadoServicios.btnadd.Enabled = False
        ListadoServicios.Text = "Lista de Servicios"
        ListadoServicios.MdiParent = Me
        ListadoServicios.TextBox1.Focus()
        ListadoServicios.Show()
    End Sub

    Private Sub ListarSucursalesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListarSucursalesToolStripMenuItem.Click
        ' Entering branches requires Legaliza to pass and no window other than Main to be open,
        ' before Seguro is asked.
        If Not Legaliza() Then Exit Sub
        'verificando que no hallan ventanas abiertas antes de ingresar a sucursales
        Dim tprcs As Short = Val(My.Application.OpenForms.Count)
        If tprcs > 1 Then
            MsgBox("¡Debe cerrar todas las ventanas Abiertas antes de ingresar a Sucursales!", vbExclamation, "Sucursales")
            Exit Sub
        End If
        Seguro(49, "Ingresar a Surcursales")
        If Not HrespA Then Exit Sub
        SucursalesMain.lblopcione.Text = "Sucursales"
        SucursalesMain.ShowDialog()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles mnupriceconsulter.Click
        PriceConsulter.Show()
    End Sub

    ''' <summary>
    ''' Unlike the other handlers in this class, this one has no Handles clause.
    ''' </summary>
    Private Sub AplicarRetenciónAVentaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Seguro(63, "")
    End Sub
    Private Sub EmpleadosToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EmpleadosToolStripMenuItem1.Click
        Seguro(70, "")
    End Sub
    Private Sub PublicidadAleatoriaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PublicidadAleatoriaToolStripMenuItem.Click
        Publicidad.Show()
    End Sub
    ''' <summary>
    ''' Shrinks lblconfiguration's font step by step, using the timer's Tag as the current point
    ''' size. A non-numeric Tag becomes 0, and 0 - 8 = -8 stops the timer at once. Example: a Tag of
    ''' 40 becomes 32, 24 and 16 on successive ticks, each applied as a bold font size; the next
    ''' tick gives 8, which is ≤ 8, so the timer stops and the label keeps size 16.
    ''' </summary>
    Private Sub TMRENVOCA_Tick(sender As Object, e As EventArgs) Handles TMRENVOCA.Tick
        If Not IsNumeric(TMRENVOCA.Tag) Then TMRENVOCA.Tag = 0
        ' Tag is an Object, so this subtraction and the comparison below are resolved at run time,
        ' based on the value the Tag currently holds.
        TMRENVOCA.Tag -= 8
        'INDICAR EL FINAL DEL TIMER
        If TMRENVOCA.Tag <= 8 Then
            TMRENVOCA.Enabled = False
        Else
            Try
                Dim fontnew As New Font(lblconfiguration.Font.FontFamily, CInt(TMRENVOCA.Tag), FontStyle.Bold)
                lblconfiguration.Font = fontnew
                If Not lblconfiguration.Visible Then
                    lblconfiguration.Visible = True
                End If
            Catch ex As Exception
                ' If the font cannot be built or applied, the label is hidden and the animation
                ' ends, instead of the error being raised on every tick.
                lblconfiguration.Visible = False
                TMRENVOCA.Enabled = False
            End Try
        End If
    End Sub

    Private Sub mnuRepEmpresas_Click(sender As Object, e As EventArgs) Handles mnuRepEmpresas.Click
        If Not Legaliza() Then Exit Sub
        Seguro(80, "")
    End Sub

    ''' <summary>
    ''' The day-finished check runs before the operator check here. ConsignaciónToolStripMenuItem
    ''' uses the same order, while VentasPorConsignación checks operators first.
    ''' </summary>
    Private Sub ApartadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ApartadosToolStripMenuItem.Click
        UpdateHeres()
        If lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        ApartadosN.MdiParent = Me
        ApartadosN.Show()
    End Sub

    Private Sub LoNuevoDelProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoNuevoDelProductoToolStripMenuItem.Click
        Showhelp1("LoNuevo", "")
    End Sub

    Private Sub ConfiguraciónBPAIDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConfiguraciónBPAIDToolStripMenuItem.Click
        If Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
            Exit Sub
        End If
        If WhereIam Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Exit Sub
        End If
        Seguro(85, "Configuración de Archivos Bpaid")
    End Sub

    Private Sub PromocionesYOfertasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PromocionesYOfertasToolStripMenuItem.Click
        Seguro(97, "Cupones de Descuentos")
    End Sub
    ''' <summary>
    ''' This handler and ConsignaciónToolStripMenuItem both open Consignac. Only this path applies
    ''' the branch route check; neither checks remote companies.
    ''' </summary>
    Private Sub VentasPorConsignaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VentasPorConsignaciónToolStripMenuItem.Click
        UpdateHeres()
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        '******
        If lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        'importante para sucursales
        If Soy_Sucursal Then
            If Not CheckRutaMainInSucursales() Then
                MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
                Exit Sub
            End If
        End If
        '**************************
        Consignac.MdiParent = Me
        Consignac.Show()
    End Sub
    Private Sub ConsignaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConsignaciónToolStripMenuItem.Click
        UpdateHeres()
        If lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        Consignac.MdiParent = Me
        Consignac.Show()
    End Sub

    ''' <summary>
    ''' Legaliza is checked first, then Seguro(102) must leave HrespA True before the balance form
    ''' opens as an MDI child.
    ''' </summary>
    Private Sub BalanceAdministrativoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BalanceAdministrativoToolStripMenuItem.Click
        If Not Legaliza() Then Exit Sub
        Seguro(102, "")
        If Not HrespA Then Exit Sub
        BalanceEmpresa.MdiParent = Me
        BalanceEmpresa.Show()
    End Sub

    Private Sub mnuvpos_Click(sender As Object, e As EventArgs) Handles mnuvpos.Click
        If Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
            Exit Sub
        End If
        If WhereIam Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Exit Sub
        End If
        ' When ModVpos is 0, the handler exits without any message.
        If ModVpos = 0 Then Exit Sub
        Seguro(106, "Configuración y funciones Merchant")
        If Not HrespA Then Exit Sub
        MerchantOtp.ShowDialog()
    End Sub

    Private Sub MnuModext1_Click(sender As Object, e As EventArgs) Handles MnuModext1.Click
        ' When ParkCrlMdl is False, the handler exits without any message. The module is also
        ' refused while exigeClienteVentas is on, because the two settings cannot be used
        ' together.
        If Not ParkCrlMdl Then Exit Sub
        If exigeClienteVentas Then
            MsgBox("¡Debe desactivar la función de Exigir cliente antes de ingresar productos en venta, para poder usar este módulo!", vbExclamation, "Función incompatible con módulo")
            Exit Sub
        End If
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        ' The caption is set before ShowDialog, so the modal form always opens with this title.
        ParkMdlFrm.Text = "Cobro de Estacionamiento"
        ParkMdlFrm.ShowDialog()
    End Sub

    Private Sub NotificacionesYAlertasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotificacionesYAlertasToolStripMenuItem.Click
        ' Each click creates a new Espreports instance just to run RepNoticiasfind.
        Dim VerificarNoticias As New Espreports
        VerificarNoticias.RepNoticiasfind()
    End Sub
    Private Sub InventariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventariosToolStripMenuItem.Click
        Seguro(2, "")
    End Sub
    Private Sub ComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprasToolStripMenuItem.Click
        Seguro(10, "Ingresar a compras de productos")
        If Not HrespA Then Exit Sub
        compraspro.MdiParent = Me
        compraspro.Show()
    End Sub

    ''' <summary>
    ''' Opens OrdenC as an MDI child only after Seguro(116) leaves HrespA True.
    ''' </summary>
    Private Sub OrdenesDeCompraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrdenesDeCompraToolStripMenuItem.Click
        Seguro(116, "Ingreso a Ordenes de compras")
        If Not HrespA Then Exit Sub
        OrdenC.MdiParent = Me
        OrdenC.Show()
    End Sub

    ''' <summary>
    ''' Expense purchases are refused on branches, and there is no Seguro or operator check before
    ''' Gastos opens.
    ''' </summary>
    Private Sub ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ComprasGastosServiciosOProductosQueNoAfectanElInventarioToolStripMenuItem.Click
        If Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales, Las compras solo deben ser cargadas solo en la Sede principal, y luego trasladado los productos a las sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada para Sucursales")
            Exit Sub
        End If
        Gastos.MdiParent = Me
        Gastos.Show()
    End Sub
    Private Sub InventariosDeServiciosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventariosDeServiciosToolStripMenuItem.Click
        Seguro(34, "")
    End Sub

    Private Sub ProcesosDeProducciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProcesosDeProducciónToolStripMenuItem.Click
        Seguro(94, "Producción y procesos")
    End Sub

    ''' <summary>
    ''' Opens OrderServices with no gate of any kind.
    ''' </summary>
    Private Sub OrdenesDeServicioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrdenesDeServicioToolStripMenuItem.Click
        OrderServices.MdiParent = Me
        OrderServices.Show()
    End Sub
    ''' <summary>
    ''' Opens AjustesAll as an MDI child only after Seguro(11) leaves HrespA True.
    ''' </summary>
    Private Sub mnuajustarinv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuajustarinv.Click
        Seguro(11, "Ajuste de Productos")
        If Not HrespA Then Exit Sub
        AjustesAll.MdiParent = Me
        AjustesAll.Show()
    End Sub
    ''' <summary>
    ''' Opens muebles as an MDI child only after Seguro(91) leaves HrespA True.
    ''' </summary>
    Private Sub InventarioDeEquiposYMobiliarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventarioDeEquiposYMobiliarioToolStripMenuItem.Click
        Seguro(91, "Ingresar a Equipos y Mobiliario")
        If Not HrespA Then Exit Sub
        muebles.MdiParent = Me
        muebles.Show()
    End Sub
    Private Sub ClientesPorGruposToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClientesPorGruposToolStripMenuItem.Click
        Seguro(40, "")
    End Sub

    ''' <summary>
    ''' Uses code 20, the same code as the account handlers, but a different caption, before opening
    ''' Clientes.
    ''' </summary>
    Private Sub FichaDeClientesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FichaDeClientesToolStripMenuItem1.Click
        Seguro(20, "Ingreso a ficha de clientes")
        If Not HrespA Then Exit Sub
        Clientes.MdiParent = Me
        Clientes.Show()
    End Sub

End Class
