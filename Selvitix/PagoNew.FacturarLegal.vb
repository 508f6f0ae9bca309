' Validates a point-of-sale payment, then issues the sale as an invoice, a manual document or a
' delivery note, and finally hands the sale back to the ventas form. FacturarLegal reads totals,
' client data and options from this form's labels and from shared settings. It runs a long chain
' of checks; any failed check shows a message and exits before anything is issued. Supervisor
' overrides call Seguro and then read HrespA. Only after every check passes does it lock the
' screen and call the document services, followed by the optional remote invoice and dispatch
' guide, which both receive NFacturaGeneral as their reference number.
Partial Public Class PagoNew
    Inherits Form

    ''' <summary>
    ''' Nofacturo picks the document: 1 opens fmanual, 2 issues a delivery note ("NTE"), and 0 or
    ''' any other value issues the invoice through StarInvoiceService. Every early Exit Sub before
    ''' BloquearPantalla(True) leaves nothing issued and the screen usable.
    ''' </summary>
    Private Sub FacturarLegal(ByVal Nofacturo As Short)
        If DbPagos.RowCount = 0 Then
            MsgBox("¡No ha determinado ningún pago!", vbExclamation, "Hey, escoge los pagos")
            Exit Sub
        End If

        ' LblFinal.Text is compared with 0 numerically, so "0" and "0.00" both stop here.
        If LblFinal.Text = 0 Then
            MsgBox("¡No se puede facturar en CERO!", vbExclamation, "Imposible continuar")
            Exit Sub
        End If

        ' Both calls run before any later check reads the totals or client labels.
        RepararValoresNumericos()
        CerrarTeclado()

        ' Stays "FCT" unless Nofacturo is 2, and is passed to ventas.ListoII at the end so the
        ' sale is closed with the right document type.
        Dim Tfacturando As String = "FCT"
        If SoyFacturadorPOSCaja = 0 Then
            MsgBox("¡Equipo No autorizado como CAJA - POS según el plan adquirido de Renovación!", vbCritical, "Función no permitida para este Equipos")
            Exit Sub
        End If

        ' When prohibirfact is False, billing is refused and the sale is kept as an order by
        ' clicking the save-order menu item instead.
        If prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", vbExclamation, "Revise la Configuración del Programa (Este Equipo)")
            GuardarPedidoToolStripMenuItem.PerformClick()
            Exit Sub
        End If

        ' An unlicensed copy still continues after both messages; the 15-second Sleep blocks the
        ' UI thread between them.
        If Ltrue = False And LdemoX <> 2 Then
            MsgBox("¡Esta es una Versión DEMOSTRATIVA No Licenciada!", vbExclamation, "Versión Demostrativa")
            System.Threading.Thread.Sleep(15000)
            MsgBox("¡Hey, Esta es una Versión DEMOSTRATIVA No Licenciada!", vbExclamation, "Estamos en Versión de Pruebas")
        End If

        ' With ventasEnPerdida off, equality also blocks. For example, a cost total of 100 against
        ' a final total of 100 is rejected, while 101 final passes.
        If Not ventasEnPerdida Then
            If CDbl(ventas.lbltotcosto.Text) >= CDbl(LblFinal.Text) Then
                MsgBox("¡Esta venta presenta una posible perdida, Total de precios de venta inferiores al total de costos!", vbExclamation, "Margen de ganancia en perdida con esta venta")
                Exit Sub
            End If
        End If

        If Nofacturo = 0 Then
            ' Only invoices (0) and delivery notes (2) need a configured printer, and digital
            ' invoicing removes that need for both.
            If ImpFact.ToString = Nothing And UsingDigInvoice = False Then
                MsgBox("¡No se ha definido desde configuración ninguna Impresora para facturar!", vbCritical, "Sim impresora para Facturación")
                Exit Sub
            End If
        ElseIf Nofacturo = 2 Then
            If ImpOrde.ToString = Nothing And UsingDigInvoice = False Then
                MsgBox("¡No se ha definido desde configuración ninguna Impresora para Notas de entrega!", vbCritical, "Sim impresora para Notas de entrega")
                Exit Sub
            End If
        End If
        ' A preprinted control number is demanded only for invoices and only when no fiscal
        ' printer is used. Single quotes are stripped before storing it in NControlft, and a True
        ' result from CheckNroControlNoRepeat means the number was already used.
        If exigecontrolN And Nofacturo = 0 Then
            If Pfiscal = False Then
                If cmbcontrol.Text = "" Then
                    MsgBox("¡Debe especificar el Numero de Control de la Forma Libre!" & vbCrLf & "Ejemplo: (00-000123)", vbExclamation, "Numero de control Preimpreso")
                    cmbcontrol.Focus()
                    Exit Sub
                Else
                    NControlft = Replace(Trim(cmbcontrol.Text), "'", "").Trim
                    If CheckNroControlNoRepeat(NControlft.Trim) Then
                        MsgBox("¡El Numero de Control " & NControlft & " ya fue utilizado, determine un numero de control correcto!", vbExclamation, "Validación delNumero de control Preimpreso")
                        cmbcontrol.Focus()
                        Exit Sub
                    End If
                End If
            End If
        End If

        If Val(lblidcl.Text) > 0 Then
            If LblStatus.Text = "¡Cliente Inactivo!" Then
                MsgBox("Cliente deshabilitado", vbExclamation, "Cliente")
                TxtSearch.Focus()
                Exit Sub
            End If
            If LblStatus.Text = "¡Cliente con DOC Vencidos!" Then
                ' The False argument here differs from the True used in the credit check further
                ' down, so the two counts can differ for the same client.
                Dim pendientes As Integer = BuscarDocumentosVencidosClientesNew(Val(lblidcl.Text), False)
                If pendientes > 0 Then
                    MsgBox("¡Este cliente presenta un bloqueo por " & pendientes & " Documentos Vencidos por Pagar!", vbExclamation, "Cliente con Deuda vencida")
                    Dim RespuestOp As Integer = MsgBox("¿Desea continuar con la facturación a pesar de la advertencia?", vbQuestion + vbYesNo, "Advertencia de Supervisor")
                    If RespuestOp = vbNo Then
                        Exit Sub
                    End If
                    ' HrespA is reset before Seguro so that a True left over from an earlier
                    ' override cannot approve this one; only True afterwards lets billing
                    ' continue.
                    HrespA = False
                    Seguro(104, TxtRif.Text & " " & LblNcliente.Text)
                    If HrespA = True Then

                    Else
                        Exit Sub
                    End If
                End If
            End If
        End If

        ' lblconsigna.Text is compared numerically; any positive value means a consignment block
        ' that needs both a Yes answer and a Seguro approval.
        If lblconsigna.Text > 0 Then
            MsgBox("Cliente Bloqueado por deuda de Consignación", vbExclamation, "Cliente bloqueado por deuda")
            Dim respy As Short = MsgBox("¿Desea facturar de todos modos a pesar del bloqueo?", vbQuestion + vbYesNo, "Cliente con Bloqueo por Consignación previa")
            If respy = vbNo Then
                Exit Sub
            End If
            Seguro(100, "Facturado ingnorando Consignación previa a " & TxtRif.Text & " " & LblNcliente.Text)
            If HrespA = True Then

            Else
                Exit Sub
            End If
        End If
        If TxtRif.Text <> "" Then
            ' A True result stops billing without any message shown here.
            If NoVenderhastaxdias(lblfechabloq.Text) Then
                Exit Sub
            End If
        End If

        ' True means credit sale, False means cash sale, as the branch bodies show.
        If deContadoOaCRedito Then
            'Es una forma de pago al Credito. verificar si el cliente tiene limite de credito
            If Val(lblidcl.Text) = 0 Then
                MsgBox("¡Debe existir un cliente con un limite de credito asignado!", vbExclamation, "Clientes")
                Exit Sub
            End If
            If IlimiteCredit > 0 Then
                Dim limiteNUM As Double = 0
                ' A non-numeric limit label leaves limiteNUM at 0. With IlimiteCredit above 0, any
                ' positive total is then rejected: 0 < 250 blocks.
                If IsNumeric(lbllimite.Text) Then
                    limiteNUM = CDbl(lbllimite.Text)
                End If
                If limiteNUM < LblFinal.Text Then
                    MsgBox("¡El total supera el limite de credito!", vbExclamation, "Clientes")
                    Exit Sub
                End If
            End If
            Dim AutorizadoVender As Boolean = False
            ' The block triggers only when the count exceeds the maximum. With nMaxdocsaCrdit 3,
            ' four pending documents warn, while three pass silently.
            If nMaxdocsaCrdit > 0 Then
                Dim pendientes As Integer = BuscarDocumentosVencidosClientesNew(Val(lblidcl.Text), True)
                If pendientes > nMaxdocsaCrdit Then
                    MsgBox("¡Este cliente presenta un bloqueo por mantener " & pendientes & " Documentos pendientes por Pagar!", vbExclamation, "El Cliente supera el maximo de Documentos a Crédito")
                    Dim RespuestOp As Integer = MsgBox("¿Desea continuar con la facturación a pesar de la advertencia?", vbQuestion + vbYesNo, "Advertencia de Supervisor")
                    If RespuestOp = vbNo Then
                        Exit Sub
                    End If
                    HrespA = False
                    ' Set before Seguro, so the credit-key check below does not ask for a second
                    ' approval; if Seguro fails, the method exits anyway.
                    AutorizadoVender = True
                    Seguro(104, "Autorizar Facturación " & TxtRif.Text & " " & LblNcliente.Text)
                    If HrespA = True Then

                    Else
                        Exit Sub
                    End If
                End If
            End If

            If KeyToFactaCredit Then
                If AutorizadoVender = False Then
                    MsgBox("¡Debe introducir su clave autorizada para Facturar a Crédito", vbExclamation, "Validación para Facturar a Crédito")
                    Seguro(104, "Autorizar Facturación a Crédito " & TxtRif.Text & " " & LblNcliente.Text)
                    If HrespA = True Then

                    Else
                        Exit Sub
                    End If
                End If
            End If
        Else
            ' In a cash sale, an enabled change button together with a positive LblFalta means
            ' change is still owed, and billing waits for it.
            Dim FalTA As Double = LblFalta.Text
            If BtnVuelto.Enabled = True And FalTA > 0 Then
                Dim daraVuelto As Boolean = True
                MsgBox("¡Debe dar el cambio o vuelto antes de facturar!", vbExclamation, "Falta dar el Vuelto o Cambio")
                Exit Sub
            End If
        End If

        If ModoRobot <> 1 Then
            ' ModoRobot 1 skips the e-mail question entirely. Otherwise a missing e-mail for
            ' digital invoicing needs a Yes to continue.
            If UsingDigInvoice = True And LblEmail.Text = "" Then
                MsgBox("¡No se ha designado un correo válido para la facturación Digital!", vbExclamation, "Sin correo especificado")
                Dim Damerespuesta As Byte = MsgBox("¿Desea continuar con el proceso de facturación sin definir el correo?", vbQuestion + vbYesNo, "Cliente sin correo")
                If Damerespuesta = vbNo Then
                    Exit Sub
                End If
            End If
        End If

        ' Each country code adds its own client-data rules; codes not listed here add none.
        If MyCodeCountry = 32 Then
            If TxtRif.Text.Length > 1 And LblNcliente.Text.Length > 1 Then
                If TxtDirv.Text.Length < 2 Then
                    MsgBox("¡Debe Especificar la dirección de Cliente para facturar!", vbExclamation, "Datos incompletos Tipo B")
                    Exit Sub
                End If
                If LblNcliente.Text = "" Then
                    MsgBox("¡Debe seleccionar la Letra de Contribuyente para facturar!", vbExclamation, "Datos incompletos Tipo B")
                    Exit Sub
                End If
            End If
        ElseIf MyCodeCountry = 170 Then
            If Not IsNumeric(TxtRif.Text) Then
                MsgBox("¡El Numero de " & DevIdentificaSTR(Val(LblIdentifica.Text)) & " tiene un formato incorrecto!", vbExclamation, "Datos incorrectos")
                Exit Sub
            End If

        ElseIf MyCodeCountry = 862 Then
            'venezuela obliga a que debe haber un cliente para facturar
            If Pfiscal = False Then
                ' Under code 862, a non-fiscal invoice needs both the ID and the name; a fiscal
                ' printer waives this.
                If TxtRif.Text.Length < 1 Or LblNcliente.Text.Length < 1 Then
                    MsgBox("¡Debe colocar el Nombre y " & IDpais.ToString & " del cliente para facturar!", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If
            End If
        End If

        'Si vendedores es obligado quiere decir que la Factura debe salir con un vendedor Seleccionado en el combo
        If LovenDen Then
            ' When LovenDen is on, a vendor must be chosen; focus moves only if the combo is
            ' enabled, since Focus on a disabled control does nothing.
            If cmbvende.Text = "" Then
                MsgBox("¡Debe seleccionar un vendedor!", vbExclamation, "Vendedores")
                If cmbvende.Enabled Then
                    cmbvende.Focus()
                End If
                Exit Sub
            End If
        End If
        ' Reloads settings as a connection probe just before documents are issued; a False result
        ' is reported as a database connection failure.
        If CargarSetupValues() = False Then
            MsgBox("¡No se puede conectar al servidor de Datos de MySql Server, verifique el servicio en el Servidor o las conexiones de Red al mismo!", vbExclamation, "Imposible conectar con Base de datos")
            Exit Sub
        End If
        Dim elp As Double = LblFinal.Text, elpagado As Double = LblPagado.Text
        ' SobreGiroMax is a tolerance added to the paid amount. With a final of 100 and a
        ' tolerance of 5, paying 95 passes (100 < 100 is false), while paying 94 blocks (99 <
        ' 100).
        If elpagado + SobreGiroMax < elp Then 'Condición no se ha pagado el total a facturar solo una parte((ALGEBRA oy ok))
            MsgBox("¡El pago es inferior al Total, debe pagar la totalidad antes de continuar!", vbExclamation, "Pago incompleto para procesar")
            Exit Sub
        End If
        EsquemadePagoFacturar()
        ' From here on, every failure exit must call BloquearPantalla(False). The success path
        ' closes the form instead.
        BloquearPantalla(True)
        Dim FacturaRemoto As Boolean = False, imprimirGuiaDespa As Boolean = False
        ' The checkboxes count only while visible, so a hidden but checked box issues no remote
        ' invoice or guide.
        If chkremota.Visible = True Then
            If chkremota.Checked = True Then
                FacturaRemoto = True
            End If
        End If
        If chkguia.Visible = True Then
            If chkguia.Checked = True Then
                imprimirGuiaDespa = True
            End If
        End If
        '*** ESTA todos los IVAS
        Dim backup_bases() As Double = {ventas.lblb1.Text, ventas.lblb2.Text, ventas.lblb3.Text, ventas.lblb4.Text, ventas.lblex.Text, ventas.lblGastosReemb.Text}
        ' The four arrays are snapshots of the ventas tax bases, taxes and totals, converted from
        ' label text. They are passed unchanged to every document service below, so all documents
        ' use the same figures.
        Dim backup_impuestos() As Double = {ventas.lbli1.Text, ventas.lbli2.Text, ventas.lbli3.Text}
        '*** Estan los TOTALES siempre
        Dim backup_basesT() As Double = {ventas.lblB1T.Text, ventas.lblb2T.Text, ventas.lblb3T.Text, ventas.lblb4T.Text, ventas.lblexT.Text}
        Dim backup_impuestosT() As Double = {ventas.lbli1T.Text, ventas.lbli2T.Text, ventas.lbli3T.Text}
        ' A rate of 0 (Nothing for a Double) falls back to the rate of the Monex1 currency.
        Dim TasadeCambio As Double = DevMonedaValorcambioDeCobroDBL(ventas.lblmoneda.Text)
        If TasadeCambio = Nothing Then
            TasadeCambio = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        End If


        If Nofacturo = 1 Then
            fmanual.cmbdocumento.Enabled = True
            ' The manual path issues nothing here; after the dialog closes, it goes on to the
            ' remote invoice, guide and ListoII steps with "FCT".
            fmanual.ShowDialog()
        ElseIf Nofacturo = 2 Then
            Tfacturando = "NTE"
            nteplace.setPrepara(0, DevMonedaID(lblmonedaNTE.Text))
            nteplace.ShowDialog()
            Dim imprimiendoporSerialAntiguo As Boolean
            If PREPARAsERIAL = True And Serfact = True Then
                imprimiendoporSerialAntiguo = True
            End If
            Dim Facturadoo As New Facturacion
            ' Uses the currency from lblmonedaNTE, which nteplace.setPrepara was given just above,
            ' instead of the ventas currency used by invoices.
            If StarOrdenEntregaService(ImpOrde.ToString, 0, tipoOrde.ToString, lblpgo.Text, "", ventas.db1, lblsub.Text, LblFinal.Text, ventas.lblTotalTerceros.Text, ventas.lbldpor.Text, ventas.lbldesc.Text, ventas.lblprr.Text, ventas.lblrecarga.Text, deContadoOaCRedito, LblNcliente.Text.ToUpper,
                            TxtRif.Text.ToUpper, TxtDirv.Text.ToUpper, TxtTelV.Text.ToUpper, LblEmail.Text.ToLower, DevContribuyeSTR(Val(LblContribuyente.Text)),
                            DevJuridicoSTR(Val(LblJuridico.Text)), DevIdentificaSTR(Val(LblIdentifica.Text)), lblmonedaNTE.Tag, lblfechae.Text, lblfechavence.Text, PrepararFormatoTimeFree(Main.lblhora.Text), cmbvende.Text.ToUpper, cmbtramsporte.Text.ToUpper, cmbbulto.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, elpagado, txtotrosmsg.Text, Val(ventas.lblpedido.Text), backup_bases, backup_impuestos, backup_basesT, backup_impuestosT, ventas.lblmoneda.Text, DevMonedaValorcambioDeCobroDBL(ventas.lblmoneda.Text), 0, 0, "", lbladjuntar.Text, "", lblcaligtf.Text, False) = True Then
                ' Copies the note number into NFacturaGeneral so the remote invoice, guide and
                ' raffle steps below refer to this note.
                NFacturaGeneral = NNotadeEntrega
                Dim IDvende As String = 0, NombreVende As String = ""
                If cmbvende.Text <> "" Then
                    Dim Partions(2) As String
                    ' The combo text must hold "id-name" with a hyphen, since Partions(1) is read.
                    ' Val keeps only the leading number of the first part.
                    Partions = Split(cmbvende.Text, "-")
                    IDvende = Val(Partions(0))
                    NombreVende = Partions(1)
                End If
                ActualizarPedidosTodos(Val(ventas.lblpedido.Text), 1, Main.LblFecaja.Text, CDbl(ventas.Lbltotalventa.Text), YoSoy.ToUpper, Val(lblidcl.Text), TxtRif.Text, LblNcliente.Text.ToUpper, TxtDirv.Text, TxtTelV.Text, txtotrosmsg.Text, IDvende, ventas.lbldpor.Text, ventas.lblprr.Text, "", cmbtramsporte.Text, lblmonedaNTE.Text, "", LblEmail.Text, "", "", "", 0)
                If trcuenta Then
                    If ventas.lblcard.Text <> "0" Then
                        ' The card row gets the order id and the cash date; the date is escaped
                        ' because it is concatenated into the SQL.
                        CrearVarios("UPDATE cards SET cid=" & Val(ventas.lblpedido.Text) & ", cfechas='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(Main.LblFecaja.Text) & "' where code15='" & Val(ventas.lblcard.Text) & "';", 0)
                    End If
                End If
                ' The note branch passes 1 and the invoice branch passes 0.
                GavetaOpenIt(1)
            Else
                MsgBox("¡No se pudo realizar el Documento!", vbExclamation, "Error al procesar")
                BloquearPantalla(False)
                Exit Sub
            End If

        Else

            Dim imprimiendoporSerialAntiguo As Boolean = False
            If PREPARAsERIAL = True And Serfact = True Then
                imprimiendoporSerialAntiguo = True
            End If
            Dim tipoFacturarMedio As String = tipoFact.ToString, ImprimirEnMedio As String = ImpFact.ToString, serieNroFacturar As String = SerieNroUniqueA
            ' MetodoFacturaUNooDos 1 switches the type, the printer and the series together to the
            ' alternative set (series B); any other value keeps series A.
            If MetodoFacturaUNooDos = 1 Then
                tipoFacturarMedio = tipoFactAlternative.ToString
                ImprimirEnMedio = ImpFactAlternative.ToString
                serieNroFacturar = SerieNroUniqueB
            End If
            If StarInvoiceService(0, imprimiendoporSerialAntiguo, ImprimirEnMedio, 0, tipoFacturarMedio, lblpgo.Text, serieNroFacturar, ventas.db1, lblsub.Text, LblFinal.Text, ventas.lblTotalTerceros.Text,
               ventas.lbldpor.Text, ventas.lbldesc.Text, ventas.lblprr.Text, ventas.lblrecarga.Text, deContadoOaCRedito, LblNcliente.Text.ToUpper, TxtRif.Text.ToUpper, TxtDirv.Text.ToUpper, TxtTelV.Text.ToUpper, LblEmail.Text.ToLower, Val(lblidcl.Text), LblNombreTerceros.Text, LblRifTerceros.Text, DevContribuyeSTR(Val(LblContribuyente.Text)), DevJuridicoSTR(Val(LblJuridico.Text)), DevIdentificaSTR(Val(LblIdentifica.Text)), lblextradatos.Text, lblfechae.Text, lblfechavence.Text, PrepararFormatoTimeFree(Main.lblhora.Text), cmbvende.Text.ToUpper, cmbtramsporte.Text.ToUpper, cmbbulto.Text, ventas.lblExpedienteIMport.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, elpagado, txtotrosmsg.Text, Val(ventas.lblpedido.Text), backup_bases, backup_impuestos, backup_basesT, backup_impuestosT, ventas.lblmoneda.Text, TasadeCambio, 0, 0, "", lbladjuntar.Text, "", "", "", "", "", 0, lblcaligtf.Text, ventas.lblQtyPiezas.Text, False) = False Then
                MsgBox("¡No se pudo realizar la factura!", vbExclamation, "Error al facturar")
                BloquearPantalla(False)

                ' On failure, a line is appended to a log file named with the day's date
                ' (dd-MM-yyyy) under the company's Errores folder. It records printer, method,
                ' total, payment type, client data and date/time for later checks.
                Dim PermitirIntentar As Boolean = True
                If PermitirIntentar Then
                    Dim rutafile As String = RutaMain.ToString & EmpFolder & "Errores\InvoiceService_Log" & Today.Date.ToString("dd-MM-yyyy") & ".txt"
                    Dim TextDentro As String = "Medio Print: " & ImprimirEnMedio & "; Metodo:" & tipoFacturarMedio & "; Total Invoice:" & CDbl(LblFinal.Text) & "; Forma:" & deContadoOaCRedito & "; Cliente:" & LblNcliente.Text.ToUpper & "; " & IDpais.ToString & ": " & TxtRif.Text.ToUpper & "; Dirección; " & TxtDirv.Text.ToUpper & "; Telef:" & TxtTelV.Text.ToUpper & "; Fecha: " & lblfechae.Text & " - " & lblfechavence.Text & " - Hora:" & PrepararFormatoTimeFree(Main.lblhora.Text)
                    GuardarCualquierDato_Append(rutafile, TextDentro)
                End If

                Exit Sub
            End If
            GavetaOpenIt(0)

        End If

        If FacturaRemoto Then
            ' Sends NFacturaGeneral where the main call sends 0. Its result is not checked, so the
            ' sale completes whether or not this copy succeeds.
            StarInvoiceService(0, False, LTipoFactuRemoto.ToString, NFacturaGeneral, Limpreremota.ToString, lblpgo.Text, "", ventas.db1, lblsub.Text, LblFinal.Text, ventas.lblTotalTerceros.Text,
                                ventas.lbldpor.Text, ventas.lbldesc.Text, ventas.lblprr.Text, ventas.lblrecarga.Text, deContadoOaCRedito, LblNcliente.Text.ToUpper,
                            TxtRif.Text.ToUpper, TxtDirv.Text.ToUpper, TxtTelV.Text.ToUpper, LblEmail.Text.ToLower, Val(lblidcl.Text), LblNombreTerceros.Text, LblRifTerceros.Text,
                           DevContribuyeSTR(Val(LblContribuyente.Text)), DevJuridicoSTR(Val(LblJuridico.Text)), DevIdentificaSTR(Val(LblIdentifica.Text)), lblextradatos.Text, lblfechae.Text,
                             lblfechavence.Text, PrepararFormatoTimeFree(Main.lblhora.Text), cmbvende.Text.ToUpper, cmbtramsporte.Text.ToUpper, cmbbulto.Text, ventas.lblExpedienteIMport.Text,
                             ElValorMontosDBL, ElValorPagoDetallesSTR, elpagado, txtotrosmsg.Text, Val(ventas.lblpedido.Text), backup_bases, backup_impuestos, backup_basesT,
                             backup_impuestosT, ventas.lblmoneda.Text, TasadeCambio, 0, 0, "", lbladjuntar.Text, "", "", "", "", "", 0, lblcaligtf.Text, ventas.lblQtyPiezas.Text, False)
        End If

        If imprimirGuiaDespa Then
            Dim DireccionEntrefacto As String = TxtDirv.Text
            ' A message starting with the exact 13 characters "Despachar en:" becomes the delivery
            ' address as a whole, prefix included; otherwise the client address is used.
            If Microsoft.VisualBasic.Left(txtotrosmsg.Text, 13) = "Despachar en:" Then
                DireccionEntrefacto = txtotrosmsg.Text
            End If
            ' Unlike the invoice, the guide takes ventas.Lbltotalventa as the total, the cash date
            ' from Main.LblFecaja, and the delivery-note currency with its rate.
            StarGuiaDespachoService(tipoguia.ToString, 0, ImpGuia.ToString, lblpgo.Text, "", ventas.db1, lblsub.Text, ventas.Lbltotalventa.Text, ventas.lblTotalTerceros.Text,
                    ventas.lbldpor.Text, ventas.lbldesc.Text, ventas.lblprr.Text, ventas.lblrecarga.Text, deContadoOaCRedito, LblNcliente.Text, TxtRif.Text, TxtDirv.Text, TxtTelV.Text, LblEmail.Text, DireccionEntrefacto,
                             DevContribuyeSTR(Val(LblContribuyente.Text)), DevJuridicoSTR(Val(LblJuridico.Text)), DevIdentificaSTR(Val(LblIdentifica.Text)), lblextradatos.Text, Main.LblFecaja.Text,
                        lblfechavence.Text, PrepararFormatoTimeFree(Main.lblhora.Text), cmbvende.Text, cmbtramsporte.Text, cmbbulto.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, elpagado, "Despacho de productos", Val(ventas.lblpedido.Text), backup_bases, backup_impuestos, backup_basesT, backup_impuestosT, lblmonedaNTE.Text, DevMonedaValorcambioDeCobroDBL(lblmonedaNTE.Text), NFacturaGeneral, lblcaligtf.Text, False)
        End If
        If cmbtramsporte.Text <> "" Then
            GuardarTRansportE(cmbtramsporte.Text)
        End If
        Dim idVendedor As Integer = 0, VendeName As String = ""

        If Trim(cmbvende.Text) <> "" Then
            Dim VendeCmb() As String = Split(cmbvende.Text, "-")
            ' The vendor is recorded only when vendors are mandatory and the id part is positive;
            ' as above, the text needs a hyphen for VendeCmb(1).
            If LovenDen = True And Val(VendeCmb(0)) > 0 Then
                idVendedor = Val(VendeCmb(0))
                VendeName = VendeCmb(1)
            End If
        End If

        'Crear una ficha automatica del cliente
        If Val(lblidcl.Text) > 0 Or (TxtRif.Text <> "" And LblNcliente.Text <> "" And TxtDirv.Text <> "" And TxtTelV.Text <> "") Then
            BuscaroCrearCustomer(Trim(TxtRif.Text))
        End If

        ' A positive total in lbltotigtf is copied to ventas, and its totals are recomputed before
        ' ListoII closes the sale.
        If lbltotigtf.Text > 0 Then
            ventas.lbligtf.Text = lbltotigtf.Text
            ventas.AutosumaFac()
        End If
        ' elPAGAR keeps the final total for credit sales and becomes 0 for cash sales, which are
        ' already paid.
        Dim elPAGAR As Double = LblFinal.Text
        If deContadoOaCRedito = False Then
            elPAGAR = 0
            DisplayLCD(Me.Label21.Text & " " & LblPagadoE.Text, Me.Label4.Text & " " & LblFaltaE.Text)
            EscribeInVisorPublicity(False, "", "", "")

            ' The raffle runs only for cash sales and only when MaximoMontSorteo is positive. It
            ' always uses the main invoice printer and type, even after a delivery note.
            If MaximoMontSorteo > 0 Then PromotionarSorteo(ImpFact.ToString, NFacturaGeneral, tipoFact.ToString, CDbl(LblFinal.Text), LblNcliente.Text.ToUpper, TxtRif.Text.ToUpper, TxtDirv.Text.ToUpper, TxtTelV.Text.ToUpper, lblfechae.Text, SerialMaquinaN.ToString)
        End If

        ventas.ListoII(Tfacturando, lbltipodevenTa.Text.ToUpper, elPAGAR, lblfechavence.Text, idVendedor, VendeName, lblcaligtf.Text, MetValCredit)
        ' Set before Close so the flag is already True while the form closes, then control returns
        ' to the ventas form.
        PlugDoneExit = True
        Me.Close()
        ventas.txtsearch.Focus()
        ventas.Show()
    End Sub
End Class
