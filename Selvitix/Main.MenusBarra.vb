Partial Class Main
    Inherits System.Windows.Forms.Form

#Region "Designer"
    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose (disposing True). When
        ' disposing is False, they are skipped and only the base Form cleanup runs.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
#End Region

    ''' <summary>
    ''' The rate dialog needs currencies defined first. When Monex1 gives empty text, only the
    ''' warning shows and no permission is asked.
    ''' </summary>
    Private Sub DefinirTasaDeCambioDeMonedasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DefinirTasaDeCambioDeMonedasToolStripMenuItem.Click
        If Monex1.ToString <> "" Then
            ' Each handler that calls Seguro passes a permission number and a description, then
            ' reads HrespA right after it, and opens the module only when HrespA is True.
            ' Permission 103 is shared with the virtual store settings.
            Seguro(103, "Redefinir valor de cambio de monedas")
            If HrespA Then
                ' SeriedeAcciLocales(0) is called on MoneyAllsType before the modal ShowDialog,
                ' which blocks until the dialog closes.
                MoneyAllsType.SeriedeAcciLocales(0)
                MoneyAllsType.ShowDialog()
            End If
        Else
            MsgBox("¡No estan definidas las monedas para establecer el cambio!", MsgBoxStyle.Exclamation, "Faltan los datos de las monedas")
        End If
    End Sub
    Private Sub CajaChicaValoresAcumuladosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CajaChicaValoresAcumuladosToolStripMenuItem.Click
        ' UpdateHeres is called before Soy_Sucursal and WhereIam are tested. The same call also
        ' comes before the lblestado check in the self-checkout handler.
        UpdateHeres()
        ' In a branch office, petty cash opens only when CheckRutaMainInSucursales passes.
        ' Otherwise the handler returns before any permission is asked.
        If Soy_Sucursal Then
            If CheckRutaMainInSucursales() = False Then
                MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
                Return
            End If
        End If
        ' The remote-company check works the same way, and its message title names Ser_localHost.
        ' Both location checks must pass before Seguro(110) runs.
        If WhereIam Then
            If CheckRutaMaininRemote() = False Then
                MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
                Return
            End If
        End If
        Seguro(110, "Ingresar a Valores acumulados - Caja Chica")
        If HrespA Then
            ' CajaChica becomes an MDI child of this form, so it opens inside the main window and
            ' does not block it.
            CajaChica.MdiParent = Me
            CajaChica.Show()
        End If
    End Sub
    Private Sub DocumentosPorFacturarToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DocumentosPorFacturarToolStripMenuItem.Click

        ' With no operator on shift the handler stops at once, so even the pending-documents
        ' warning is skipped.
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        ' Pending delivery orders are counted only for Paises.SV_V (862).
        ' ListarOrdenesEntregaPorFacturar returns -1 when the database cannot be read, so the > 0
        ' test also hides the warning on failure. With 3 pending, the title reads "Existen 3
        ' Documentos por Facturar en espera".
        If MyCodeCountry = Paises.SV_V Then
            Dim DocsReady = ListarOrdenesEntregaPorFacturar()
            If DocsReady > 0 Then
                ' The warning is informational only: after OK the handler still goes on to the
                ' permission check and opens PorFacturar.
                MessageBox.Show("Existen " & DocsReady & " Documentos pendientes por facturar, Recuerde que debe procesar la facturación de las Ordenes de Entrega antes del fin de mes a fin de evitar reportar tal caso en el informe de auditoría fiscal", "Existen " & DocsReady & " Documentos por Facturar en espera", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        End If

        Seguro(17, "Documentos por facturar")
        If HrespA Then
            PorFacturar.MdiParent = Me
            PorFacturar.Show()
        End If
    End Sub

    Private Sub TiendaVirtualToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TiendaVirtualToolStripMenuItem.Click
        ' When TiendaVirtualYes is False, only the warning shows and no permission is requested.
        If TiendaVirtualYes Then
            Seguro(103, "Redefinir datos de Tienda Virtual")
            If HrespA Then
                TiendaVirtualForm.ShowDialog()
            End If
        Else
            MsgBox("¡No está configurado este módulo de Tienda Virtual!", MsgBoxStyle.Exclamation, "Módulo no disponible")
        End If
    End Sub
    Private Sub mnuauxilio_Click(sender As System.Object, e As System.EventArgs) Handles mnuauxilio.Click
        Showhelp1("ineedhelp", "")
    End Sub
    Private Sub DepartamentosYMarcasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DepartamentosYMarcasToolStripMenuItem.Click
        ' The open check uses the literal name "Departamentos". When it reports True, no
        ' permission is asked and only the warning shows.
        If FormIsOpenYet("Departamentos") = False Then
            Seguro(108, "Ingresar a Departamentos, lineas y marcas")
            If HrespA Then
                ' Assigning 0 to Text stores "0". The label is set before IniciaLocal(0) and
                ' before the modal dialog opens.
                Departamentos.lblllamada.Text = 0
                Departamentos.IniciaLocal(0)
                Departamentos.ShowDialog()
            End If
        Else
            MsgBox("¡Ya esta abierto el módulo de departamentos!", MsgBoxStyle.Exclamation, "Departamentos")
        End If
    End Sub
    Private Sub RecepciónDeMercancíaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RecepciónDeMercancíaToolStripMenuItem.Click
        ' Goods reception passes the same open check and permission sequence, but opens as a
        ' non-modal MDI child instead of a dialog.
        If FormIsOpenYet("RecepcInven") = False Then
            Seguro(114, "Ingresar a Recepción de Mercancia")
            If HrespA Then
                RecepcInven.MdiParent = Me
                RecepcInven.Show()
            End If
        Else
            MsgBox("¡Ya esta abierto el módulo de Recepción de Mercancia!", MsgBoxStyle.Exclamation, "Recepción de Mercancia")
        End If
    End Sub
    Private Sub mnuenviarabalanzas_Click(sender As System.Object, e As System.EventArgs) Handles mnuenviarabalanzas.Click
        ' Sending to scales first requires hCodiBool, and the handler exits before any user check
        ' when it is False.
        If hCodiBool = False Then
            MsgBox("¡La configuración Actual de Balanza, No esta establecida!", MsgBoxStyle.Exclamation, "No aplica esta opción")
            Exit Sub
        End If
        ' This uses LimitarUsuarios with code 1002 instead of Seguro and HrespA. Its Boolean
        ' result decides directly, and False shows the not-authorised message.
        If LimitarUsuarios(1002) = False Then
            MsgBox("¡No está autorizado para Editar Productos!", MsgBoxStyle.Exclamation, "No autorizado a Editar")
            Exit Sub
        Else
            BalStreCon.ShowDialog()
        End If

    End Sub
    Private Sub mnupedidovirtulstore_Click(sender As System.Object, e As System.EventArgs) Handles Mnupedidovirtulstore.Click
        ' Remote orders open with no permission request and no already-open check.
        PedidosRemotos.MdiParent = Me
        PedidosRemotos.Show()
    End Sub
    Private Sub AnalisisDeComprasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnalisisDeComprasToolStripMenuItem.Click
        Seguro(10, "Recomendaciones en compras")
        If HrespA Then
            ' The analysis form starts with provider 0 and action 0, stored as text "0", and a
            ' generic provider name. The delivery and visit frequencies are 3 and 7 days: each
            ' Text shows "3 días" or "7 días", while each Tag keeps the plain number.
            ComprasAnalist.LblIdProveedor.Text = 0
            ComprasAnalist.LblAccion.Text = 0
            ComprasAnalist.Lblnameprovee.Text = "PROVEEDOR NO ESPECIFICO"
            ComprasAnalist.Lblfrecdesp.Text = 3 & " días"
            ComprasAnalist.Lblfrecdesp.Tag = 3
            ComprasAnalist.LblFrecVisit.Text = 7 & " días"
            ComprasAnalist.LblFrecVisit.Tag = 7
            ComprasAnalist.MdiParent = Me
            ComprasAnalist.Show()
        End If
    End Sub
    Private Sub CompararListasDePreciosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CompararListasDePreciosToolStripMenuItem.Click
        ' Permission 10 is the same one used for purchase analysis.
        Seguro(10, "Comparación de listas de precios para compras")
        If HrespA Then
            ComparaPriceList.MdiParent = Me
            ComparaPriceList.Show()
        End If
    End Sub
    Private Sub FormularioDeProveedorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles FormularioDeProveedorToolStripMenuItem.Click
        ' The provider form is checked by name for being already open, but no permission is
        ' requested.
        If FormIsOpenYet("FrmProveedor") = True Then
            MsgBox("Ya esta abierto el modulo de Formulario de Proveedores", MsgBoxStyle.Exclamation, "Módulo ya abierto")
            Exit Sub
        End If
        FrmProveedor.MdiParent = Me
        FrmProveedor.Show()
    End Sub
    'ETIQUETA DE TOOL BAR
    Private Sub tlexit_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        ' Each toolbar button calls PerformClick on a menu item, so it runs that item's handler
        ' with all its checks. Changing a menu handler therefore changes the matching button as
        ' well.
        mnusalir.PerformClick()
    End Sub
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles TlPedidos.Click
        PedidosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        mnubuscaproductos.PerformClick()
    End Sub
    Private Sub Tlb1_Click(sender As System.Object, e As System.EventArgs) Handles Tlb1.Click
        mnuvender.PerformClick()
    End Sub
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        mnucotiza.PerformClick()
    End Sub
    Private Sub ToolStripButton1_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        mnuinfo.PerformClick()
    End Sub

    Private Sub RecepciónDeTrasladosToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles RecepciónDeTrasladosToolStripMenuItem.Click
        ' Receiving transfers and sending transfers share permission 14.
        Seguro(14, "Recepción de traslados desde sucursales")
        If HrespA Then
            TrasladosRecibidos.MdiParent = Me
            TrasladosRecibidos.Show()
        End If
    End Sub
    Private Sub TrasladarProductosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles TrasladarProductosToolStripMenuItem.Click
        Seguro(14, "Traslado de productos")
        If HrespA Then
            Traslados.MdiParent = Me
            Traslados.Show()
        End If
    End Sub
    Private Sub BtnFinSucursal_Click(sender As System.Object, e As System.EventArgs) Handles BtnFinSucursal.Click
        ' The MsgBox result is stored in a Short and compared with MsgBoxResult.No, so only No
        ' cancels.
        Dim Respuesta As Short = MsgBox("¿Desea finalizar la conexión con la Sucursal?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Finalizar conexión actual")
        If Respuesta = MsgBoxResult.No Then
            Exit Sub
        End If
        ' When LeerInicio returns True, ReinicioEmpresa runs before the branch label and button
        ' are cleared.
        Dim SiInicio As Boolean = LeerInicio()
        If SiInicio Then ReinicioEmpresa()

        LblSuc.Text = ""
        BtnFinSucursal.Visible = False
        UpdateHeres()

        ' Soy_Sucursal is the same flag the petty-cash handler tests, so once it is False the
        ' branch-office restriction no longer applies there. IniciaFlagData runs last, after the
        ' flag is reset.
        Soy_Sucursal = False

        IniciaFlagData()
    End Sub

    Private Sub MnuInsumos_Click(sender As System.Object, e As System.EventArgs) Handles MnuInsumos.Click
        Seguro(91, "Ingresar a Insumos y articulos internos")
        If HrespA Then
            InsumosInv.MdiParent = Me
            InsumosInv.Show()
        End If
    End Sub
    Private Sub mnuListarFilial_Click(sender As System.Object, e As System.EventArgs) Handles mnuListarFilial.Click

        ' Legaliza must return True before the permission is even requested.
        If Legaliza() = False Then Exit Sub
        Seguro(49, "Ingresando a empresas filiales")
        If HrespA Then
            ' The status label is reset to a fixed text every time, before the modal dialog opens.
            EmpresasFilialesMain.lblcambioprocess.Text = "Ningún cambio por implementar"
            EmpresasFilialesMain.ShowDialog()
        End If
    End Sub
    Private Sub PaquetesYCombosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PaquetesYCombosToolStripMenuItem.Click
        ' PaqueteProd is checked by name and opens modally with LblLlamada set to "0", under
        ' permission 108 shared with departments.
        If FormIsOpenYet("PaqueteProd") = False Then
            Seguro(108, "Ingresar a Paquetes o Combos")
            If HrespA Then
                PaqueteProd.LblLlamada.Text = 0
                PaqueteProd.ShowDialog()
            End If
        Else
            MsgBox("¡Ya esta abierto el módulo de departamentos!", MsgBoxStyle.Exclamation, "Departamentos")
        End If
    End Sub
    Private Sub ReporteDeDocumentosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReporteDeDocumentosToolStripMenuItem.Click

        Seguro(17, "Reporte de Documentos")
        If HrespA Then
            ' The cash date from LblFecaja.Text is passed as both start and end, so the report
            ' opens on that single day, in currency Mone.
            RventasNew.SetDatosIniciales("", "", LblFecaja.Text, LblFecaja.Text, "Reporte de Documentos", "", "", Mone.ToString, 1)
            RventasNew.MdiParent = Me
            RventasNew.Show()
        End If

    End Sub

    Private Sub ReporteFinancieroToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ReporteFinancieroToolStripMenuItem.Click
        Seguro(17, "Reporte Financiero")
        If HrespA Then
            ' The financial report gets the same single-day range, with the remaining numeric and
            ' Boolean arguments at 0 and False.
            Rfinanciero.SetDatosIniciales("", "", LblFecaja.Text, LblFecaja.Text, "Reporte Financiero", 0, 0, 0, False, False)
            Rfinanciero.MdiParent = Me
            Rfinanciero.Show()
        End If
    End Sub
    Private Sub EstacionDeAutopagoClienteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EstacionDeAutopagoClienteToolStripMenuItem.Click
        UpdateHeres()
        ' The literal text "Finalizado" in lblestado blocks self-checkout. The operator check
        ' comes next, and no Seguro permission is requested.
        If lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        AutoPagoPedido.ShowDialog()
    End Sub
    Private Sub MnuRepEgresos_Click(sender As System.Object, e As System.EventArgs) Handles MnuRepEgresos.Click
        Seguro(17, "Reporte deEgresos")
        If HrespA Then
            ' SetDatosIniciales is called before MdiParent and Show, here with True first and the
            ' cash date passed once.
            EgresoGastoExt.SetDatosIniciales(True, "", "", LblFecaja.Text, Mone.ToString)
            EgresoGastoExt.MdiParent = Me
            EgresoGastoExt.Show()
        End If
    End Sub
    Private Sub ListaDeDespachoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ListaDeDespachoToolStripMenuItem.Click
        listadespacho.MdiParent = Me
        listadespacho.Show()
    End Sub
    Private Sub ValidadorDePedidosToolStripMenuItem_Click_1(sender As System.Object, e As System.EventArgs) Handles ValidadorDePedidosToolStripMenuItem.Click
        ValidadorDocumentos.ShowDialog()
    End Sub
    Private Sub AuditoriaSeniatToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AuditoriaSeniatToolStripMenuItem.Click
        Seguro(37, "Auditoría por Deberes Formales")
        If Not HrespA Then Exit Sub
        ' Cancel makes InputBox return an empty string, which never matches the expected text, so
        ' the handler just exits.
        Dim InputPsw = InputBox("¡Introduzca su clave de Auditoria!", "Función de Soporte")
        ' CDate throws if LblFecaja.Text is not a valid date.
        Dim FechaView = CDate(LblFecaja.Text)
        Dim Palabra As String = "fiscal"
        ' The expected text combines a word chosen by country with the year of the cash date.
        ' Countries other than Paises.CO_E and SV_V keep the default word.
        If MyCodeCountry = Paises.CO_E Then
            Palabra = "dian"
        ElseIf MyCodeCountry = Paises.SV_V Then
            Palabra = "seniat"
        End If
        Dim Clave As String = Palabra & FechaView.Year
        ' A mismatch exits without any message.
        If InputPsw <> Clave Then Exit Sub
        AuditoriaFiscal.MdiParent = Me
        AuditoriaFiscal.Show()
    End Sub
    Private Sub mnuRetIvaRecibe_Click(sender As System.Object, e As System.EventArgs) Handles mnuRetIvaRecibe.Click
        ' Received and issued VAT retentions share permission 63. The ISLR and municipal
        ' retentions below share permission 92.
        Seguro(63, "Retenciones de Impuestos Recibidas")
        If HrespA Then
            retener.MdiParent = Me
            retener.Show()
        End If
    End Sub
    Private Sub mnuRetIvaEmite_Click(sender As System.Object, e As System.EventArgs) Handles mnuRetIvaEmite.Click
        Seguro(63, "Retenciones de Impuestos Emitidas")
        If HrespA Then
            RetencionesIVA.MdiParent = Me
            RetencionesIVA.Show()
        End If
    End Sub
    Private Sub mnuRetISLRRecibe_Click(sender As System.Object, e As System.EventArgs) Handles mnuRetISLRRecibe.Click
        Seguro(92, "Retenciones de ISLR recibidas")
        If HrespA Then
            RetIslr.MdiParent = Me
            RetIslr.Show()
        End If
    End Sub
    Private Sub mnuRetISLREmite_Click(sender As System.Object, e As System.EventArgs) Handles mnuRetISLREmite.Click
        Seguro(92, "Retenciones de ISLR Emitidas")
        If HrespA Then
            RetencionesISLR.MdiParent = Me
            RetencionesISLR.Show()
        End If
    End Sub
    Private Sub mnuCososFijos_Click(sender As System.Object, e As System.EventArgs) Handles mnuCososFijos.Click
        Seguro(91, "Ingresar a Costos Fijos")
        If HrespA Then
            CostosFijos.MdiParent = Me
            CostosFijos.Show()
        End If
    End Sub
    Private Sub EmisiónToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EmisiónToolStripMenuItem.Click
        Seguro(92, "Retenciones Municipales Emitidas")
        If HrespA Then
            RetMcpalEmite.MdiParent = Me
            RetMcpalEmite.Show()
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Seguro(92, "Retenciones Municipales Recibidas")
        If HrespA Then
            RetMcpal.MdiParent = Me
            RetMcpal.Show()
        End If
    End Sub
    Private Sub RetencionesPorRecibirDelClienteToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RetencionesPorRecibirDelClienteToolStripMenuItem.Click
        ' Retentions pending from customers open with no permission check.
        RetencionesByGet.MdiParent = Me
        RetencionesByGet.Show()
    End Sub

    Private Sub mnuconteoManualVendidoDiario_Click(sender As System.Object, e As System.EventArgs) Handles mnuconteoManualVendidoDiario.Click
        Seguro(102, "Conteo Manual de inventarios sobre ventas diarias")
        If HrespA Then
            ' Kind 0 and a title are passed, with the cash date as both limits.
            ContarInventManual.SetDatosIniciales(0, "Comprobación Manual de Productos Vendidos en el día", LblFecaja.Text, LblFecaja.Text)
            ContarInventManual.MdiParent = Me
            ContarInventManual.Show()
        End If
    End Sub
    Private Sub EnviarSMSMasivoToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EnviarSMSMasivoToolStripMenuItem.Click
        ' The legal warning appears only after the permission passes. The SMS module then opens
        ' however the warning is closed.
        Seguro(121, "Acceso a Envío Masivo de SMS")
        If HrespA = False Then Exit Sub

        MsgBox("¡El envío de mensajería masiva por SMS de forma inapropiada puede generar Sanciones Penales!", MsgBoxStyle.Exclamation, "Regulación sobre el uso de SMS de forma masiva")
        SmsProfile.MdiParent = Me
        SmsProfile.Show()
    End Sub

    Private Sub ProveedoresToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ProveedoresToolStripMenuItem.Click
        Seguro(7, "Ingreso a ficha de proveedores")
        If HrespA Then
            Proveedor.MdiParent = Me
            Proveedor.Show()
        End If
    End Sub

    Private Sub PagoAProveedoresToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PagoAProveedoresToolStripMenuItem.Click
        ' This open check comes before Seguro, so no permission is asked while the module is
        ' already open from another function.
        If FormIsOpenYet("PagoProveedores") = True Then
            MsgBox("El Módulo de pago a proveedores se encuentra abierto desde otra función", MsgBoxStyle.Exclamation, "Módulo abierto desde otra función")
        Else
            Seguro(7, "Ingreso a Pago de proveedores")
            If HrespA Then
                PagoProveedores.MdiParent = Me
                PagoProveedores.Show()
            End If
        End If
    End Sub
    Private Sub MnuAduana_Click(sender As System.Object, e As System.EventArgs) Handles MnuAduana.Click
        ' The import file module opens with no checks.
        ExpedientImportation.MdiParent = Me
        ExpedientImportation.Show()
    End Sub
    Private Sub LibrosDeVentaCompraYResumenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LibrosDeVentaCompraYResumenToolStripMenuItem.Click
        Seguro(38, "Libro de Ventas Compras y Resumen")
        If HrespA Then
            ' Libros starts on the cash date with "Mes" selected in cmbmoving. CDate throws if the
            ' label is not a date.
            Libros.date1.Value = CDate(LblFecaja.Text)
            Libros.cmbmoving.Text = "Mes"
            Libros.MdiParent = Me
            Libros.Show()
        End If
    End Sub
    Private Sub LibroDeEntradasSalidasYAjustesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LibroDeEntradasSalidasYAjustesToolStripMenuItem.Click
        Seguro(37, "Históricos Reportes")
        If HrespA Then
            ' PrepararEntorno gives Reportes mode 1, the cash date twice and "Mes" before it
            ' becomes an MDI child.
            Reportes.PrepararEntorno(1, LblFecaja.Text, LblFecaja.Text, "Mes")
            Reportes.MdiParent = Me
            Reportes.Show()
        End If
    End Sub

    Private Sub CheckListDeDeberesFormalesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckListDeDeberesFormalesToolStripMenuItem.Click
        ' Permission 37 is shared with the fiscal audit and the historical reports.
        Seguro(37, "Check List de Deberes Formales")
        If HrespA Then
            CheckListDF.MdiParent = Me
            CheckListDF.Show()
        End If
    End Sub
End Class
