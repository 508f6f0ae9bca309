' Drives part of the company setup form: one routine unlocks the editing controls, and the event
' handlers check device and printer choices, open shared helper dialogs, filter numeric entry, and
' store and reload the mail settings. Many handlers branch on the start of the text in
' cmfacturaaqui or cmfacturaaquiAlterna. Text beginning with "Impresora Fiscal" is treated as a
' fiscal printer, and text beginning with "Factura Digital" as digital invoicing. All the printer
' pickers share the PRT1 dialog, and all the device port pickers share the PuertosT form, filling
' its labels before showing it modally. Mail settings travel as one pipe-delimited string that
' LinkLabel2_LinkClicked writes and AbrirCF_CorreoLocal reads back, so both must use the same
' field positions.
Partial Class Setup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the form from view-only to editable: text boxes lose ReadOnly, and the other
    ''' controls, group boxes and tab pages gain Enabled. A control added to the form keeps whatever
    ''' state it had after this runs unless it is listed here too.
    ''' </summary>
    Private Sub DesbloquearAqui()
        TxtNameenpresa.ReadOnly = False
        TxtRifEmpresa.ReadOnly = False
        txtdireccione.ReadOnly = False
        txttelefonoe.ReadOnly = False
        txtotrose.ReadOnly = False
        TxtmensajeFacturayNotas.ReadOnly = False
        TxtMensajepresup.ReadOnly = False
        TxtmensajeGuiaDesp.ReadOnly = False
        TxtMensajeInAlldocsFiscales.ReadOnly = False
        TxtMensajeINAlldocs.ReadOnly = False
        TxtCodeUniqEmpresa.ReadOnly = False
        chkexigevende.Enabled = True
        chkExigeVendeItems.Enabled = True
        chkimprimealfinal.Enabled = True
        chkempty1.Enabled = True
        nsobregiro1.Enabled = True

        txtdescuento.Enabled = True
        pboxlogo.Enabled = True
        Pbsello.Enabled = True
        pbfondo.Enabled = True
        nmaxdocs.Enabled = True
        ChkMultiDctos.Enabled = True
        chkpreciossiniva.Enabled = True
        chkrefeshow.Enabled = True
        chkmarcashow.Enabled = True
        chkimpuesto.Enabled = True
        chkduplicatecode.Enabled = True
        chkservicios.Enabled = True
        nblimitar.Enabled = True
        CmbCreditLimit.Enabled = True
        chkmenos.Enabled = True
        chkpvp2.Enabled = True
        chkexigecliente.Enabled = True
        chkexigirseriales.Enabled = True
        chkventasbajocosto.Enabled = True
        chkpreciof7.Enabled = True
        chkcupones.Enabled = True
        chkfijarprecioporcaja.Enabled = True
        chkclavecompras.Enabled = True
        chkaplicarbloqueocompras.Enabled = True
        chklotesinsecuencia.Enabled = True
        chktasacambioprod.Enabled = True
        chkApartadosDivisas.Enabled = True
        ChKCuentasenDivisas.Enabled = True
        chkexigirpiezasinproducts.Enabled = True
        txtiva1.Enabled = True
        txtiva2.Enabled = True
        txtiva3.Enabled = True
        cmbcountry.Enabled = True
        TxtUnidadTributaria.Enabled = True

        cmbuseriva.Enabled = True
        ' This block must follow the unconditional enables above so it can override them. When
        ' Ltrue is True or LdemoX equals 2, the IVA rates, the IVA user combo and the country stay
        ' locked. Moving the block earlier would let the later enables undo it.
        If Ltrue = True Or LdemoX = 2 Then
            cmbuseriva.Enabled = False
            cmbcountry.Enabled = False
            txtiva1.Enabled = False
            txtiva2.Enabled = False
            txtiva3.Enabled = False
        End If
        cmbmoneda.Enabled = True
        btnmoneychangue.Enabled = True
        Nutotales.Enabled = True
        txtmireten.Enabled = True
        chkSiPvpOtra.Enabled = True
        cmbcontrasenaitems.Enabled = True
        chkdescuentos.Enabled = True
        chkCambioVuelto.Enabled = True
        chkkeyfctcredit.Enabled = True
        chkenddays.Enabled = True
        chkpediracc.Enabled = True
        chknomasclave.Enabled = True
        chklockventped.Enabled = True
        TxtApKey.Enabled = True
        lblmodifi.Enabled = True
        lblnameU.Enabled = True
        ChkCaptahuella.Enabled = True
        btncolofbann.Enabled = True
        TxtGarantia.ReadOnly = False
        ChkMenuTactil.Enabled = True
        GroupBox1.Enabled = True
        chkenviar.Enabled = True
        chkenviainicio.Enabled = True
        chkenviafinal.Enabled = True
        GroupBox3.Enabled = True
        chknte.Enabled = True
        txtmax1.Enabled = True
        txtmax2.Enabled = True
        cmbmonedal.Enabled = True
        txtpromo2.Enabled = True
        chktiendavirtual.Enabled = True
        chkAduanas.Enabled = True
        ChkSmsCheck.Enabled = True
        BtnCajas.Enabled = True
        BtnMakeMedios.Enabled = True
        chkExigeRefPaysAll.Enabled = True
        chkstartday.Enabled = True
        chkfacturaraqui.Enabled = True
        chkYesF4.Enabled = True
        pnloptnouse.Enabled = True
        ChkSelEmpresaStart.Enabled = True
        Chkeste2.Enabled = True
        Chkeste3.Enabled = True
        chkyesf2.Enabled = True
        chkmnotifica.Enabled = True
        ChkBiometricoNo.Enabled = True
        cmbEquipoDefault.Enabled = True
        ' Without parking control, the interconnection module is forced to "No Determinado", which
        ' the next check turns into a disabled Btninterc. With parking checked, the combo keeps
        ' its text and the button follows it.
        If chkparkingctrl.CheckState = CheckState.Unchecked Then
            cmbmodulointer.Text = "No Determinado"
        End If

        If cmbmodulointer.Text = "No Determinado" Then
            Btninterc.Enabled = False
        Else
            Btninterc.Enabled = True
        End If

        G1.Enabled = True
        G2.Enabled = True
        G3.Enabled = True
        G4.Enabled = True
        g11.Enabled = True
        g11x_Lock(False)
        g10.Enabled = True
        GrpVPPlainText.Enabled = True
        Ghuella.Enabled = True
        CmbSucursales.Enabled = True
        cmbfiliales.Enabled = True
        ' The fiscal IP box becomes editable only when the fiscal port is the literal "IP". For
        ' any other port its ReadOnly state is left unchanged here.
        If Txtpuertoprinter.Text = "IP" Then
            TxtfiscalIP.ReadOnly = False
        End If

        gticket.Enabled = True
        TabControl4.Enabled = True
        gtiketQR.Enabled = True
        chkconsigna.Enabled = True
        chkvpos.Enabled = True
        chkbpaid.Enabled = True
        chkparkingctrl.Enabled = True
        chkMakeBackup.Enabled = True
        ChkRecomendarBackup.Enabled = True
        mtime1.Enabled = True
        gpAutoSoporte.Enabled = True

    End Sub
    ''' <summary>
    ''' Loads the stored mail settings into the mail tab. Open_Correo returns a pipe-delimited
    ''' string. Nothing selects the built-in defaults with port 587 and SSL unchecked, and so does
    ''' an empty string, because VB's = Nothing compares strings as empty.
    ''' </summary>
    Private Sub AbrirCF_CorreoLocal()
        Dim LocalL As String
        Dim VL() As String
        Dim C As New Correo
        ' This call comes before the Try, so an exception thrown by Open_Correo is not caught
        ' here. Only failures in the field mapping below are swallowed, such as an index past the
        ' end of VL, and the boxes filled before the failure keep their new values.
        LocalL = C.Open_Correo()
        Try


            If LocalL = Nothing Then
                txtfrom.Text = "miprograma@correo.example"
                txtstmp.Text = "mail.cantv.net"
                txtmailport.Text = 587
                txthostuser.Text = ""
                txthostpassword.Text = ""
                txtrecip.Text = ""
                chkssl.CheckState = CheckState.Unchecked
            Else
                ' Field positions match the string built in LinkLabel2_LinkClicked: 1 server, 2
                ' port, 3 user, 4 password, 5 recipient, 6 SSL state. For example,
                ' "u|srv|587|u|pw|dest|1|1|1" gives server srv and port 587, and Val("1") = 1 sets
                ' chkssl to Checked. A string with fewer than seven fields raises on VL(6).
                VL = Split(LocalL, "|")
                txtfrom.Text = VL(3)
                txtstmp.Text = VL(1)
                txtmailport.Text = VL(2)
                txthostuser.Text = VL(3)
                txthostpassword.Text = VL(4)
                txtrecip.Text = VL(5)
                chkssl.CheckState = Val(VL(6))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the shared port picker for the cash drawer. A drawer model must be chosen first; both
    ''' "No Definida" and an empty combo count as none. The current port goes into lbltoshow, and
    ''' when invoicing uses a fiscal printer, lblademas gets an extra notice before the modal dialog
    ''' opens.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If cmbgavetamodelo.Text = "No Definida" Or cmbgavetamodelo.Text = "" Then
            MsgBox("¡Debe seleccionar el modelo de dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado")
            Exit Sub
        End If
        PuertosT.lbldiposi.Text = "Gaveta"
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            PuertosT.lblademas.Text = "** Usar Impresora Fiscal **"
        End If
        PuertosT.lbltoshow.Text = txtpuertogaveta.Text
        PuertosT.ShowDialog()
    End Sub

    ''' <summary>
    ''' Same flow as the drawer picker, but for the customer display, whose unset value is "No
    ''' Definido" rather than "No Definida".
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If cmbdisplay.Text = "No Definido" Or cmbdisplay.Text = "" Then
            MsgBox("¡Debe seleccionar el modelo de dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado")
            Exit Sub
        End If
        PuertosT.lbldiposi.Text = "Display"
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            PuertosT.lblademas.Text = "** Usar Impresora Fiscal **"
        End If
        PuertosT.lbltoshow.Text = txtpuertodisplay.Text
        PuertosT.ShowDialog()
    End Sub

    ''' <summary>
    ''' Port picker for the digital scale. Unlike the drawer and display pickers, it sets no fiscal
    ''' printer notice.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If cmbbalanzadigital.Text = "No Definida" Or cmbbalanzadigital.Text = "" Then
            MsgBox("¡Debe seleccionar el modelo de dispositivo antes de seleccionar el puerto!", MsgBoxStyle.Information, "Dispositivo desactivado")
            Exit Sub
        End If
        PuertosT.lbldiposi.Text = "Balanza digital"
        PuertosT.lbltoshow.Text = txtpuertobalanza.Text
        PuertosT.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens BalStreCon only when the weight-barcode scale option Chkpesoint is checked. Otherwise
    ''' it warns and returns without showing anything.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        If Chkpesoint.CheckState = CheckState.Unchecked Then
            MsgBox("¡No esta activada la Opción de Balanzas Código - Peso!", MsgBoxStyle.Exclamation, "Configuración de PLU en Balanzas Código - Peso")
            Exit Sub
        End If
        BalStreCon.ShowDialog()

    End Sub

    ''' <summary>
    ''' Picks the printer kept in txtimpresoraorden through the shared PRT1 dialog; only the chosen
    ''' printer name is stored.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSetPrinterOrdenE.Click

        ' These options are set on every use because the Reset after a successful pick returns
        ' PRT1 to its defaults. Every handler that uses PRT1 repeats them before ShowDialog for
        ' the same reason.
        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False

        ' Cancel leaves the text box unchanged.
        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            txtimpresoraorden.Text = PRT1.PrinterSettings.PrinterName

            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If



    End Sub

    ''' <summary>
    ''' Picks the printer for Pedidos. When the invoicing device is a fiscal printer, the user is
    ''' first offered that device. Yes stores the marker text "Usar Impresora Fiscal" instead of a
    ''' printer name and skips the dialog; No falls through to the normal printer picker.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            ' MsgBox returns a MsgBoxResult, held here as a Short and compared with vbYes.
            Dim RR As Short = MsgBox("¿Desea usar la Impresora Fiscal " + vbCrLf + cmfacturaaqui.Text + vbCrLf + " para imprmir los Pedidos?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Impresora para Pedidos")
            If RR = vbYes Then
                txtimpresorapedi.Text = "Usar Impresora Fiscal"
                Exit Sub
            End If
        End If

        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False

        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            txtimpresorapedi.Text = PRT1.PrinterSettings.PrinterName

            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Filters keys for the retention field. A typed period or comma is first passed through
    ''' Cambiadecimales and replaced by the character whose code that call returns. The key must
    ''' then be backspace (8), Enter (13), comma (44), period (46) or a digit (48 to 57). Anything
    ''' else is replaced by Chr(0), so the typed character is not inserted.
    ''' </summary>
    Private Sub Txtmireten_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmireten.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case Asc(e.KeyChar)
            Case 8, 13, 44, 46, 48 To 57
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    ''' <summary>
    ''' Any text IsNumeric rejects, such as an empty box or "12a", is replaced by 0 when focus
    ''' leaves, so the box does not keep non-numeric text after losing focus.
    ''' </summary>
    Private Sub Txtmireten_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmireten.LostFocus
        If IsNumeric(txtmireten.Text) = False Then
            txtmireten.Text = 0
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Same filter as the retention field. Enter passes the filter and then moves focus to txtiva2,
    ''' making the three IVA rates a chain that ends at cmbmoneda.
    ''' </summary>
    Private Sub Txtiva1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case Asc(e.KeyChar)
            Case 8, 13, 44, 46, 48 To 57
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtiva2.Focus()
    End Sub

    ''' <summary>
    ''' Same zero fallback as the retention field.
    ''' </summary>
    Private Sub Txtiva1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva1.LostFocus
        If IsNumeric(txtiva1.Text) = False Then
            txtiva1.Text = 0
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Second link of the IVA chain: Enter goes on to txtiva3.
    ''' </summary>
    Private Sub Txtiva2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case Asc(e.KeyChar)
            Case 8, 13, 44, 46, 48 To 57
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then txtiva3.Focus()
    End Sub

    Private Sub Txtiva2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva2.LostFocus
        If IsNumeric(txtiva2.Text) = False Then
            txtiva2.Text = 0
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Enter from the last IVA rate leaves the chain for cmbmoneda.
    ''' </summary>
    Private Sub Txtiva3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtiva3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case Asc(e.KeyChar)
            Case 8, 13, 44, 46, 48 To 57
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then cmbmoneda.Focus()
    End Sub

    Private Sub Txtiva3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtiva3.LostFocus
        If IsNumeric(txtiva3.Text) = False Then
            txtiva3.Text = 0
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Same numeric filter as the IVA rates; Enter jumps to cmbmoneda, as it does from the last IVA
    ''' rate.
    ''' </summary>
    Private Sub TxtUnidadTributaria_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtUnidadTributaria.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case Asc(e.KeyChar)
            Case 8, 13, 44, 46, 48 To 57
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then cmbmoneda.Focus()
    End Sub

    ''' <summary>
    ''' A non-numeric tax unit value, including an empty box, becomes 0.
    ''' </summary>
    Private Sub TxtUnidadTributaria_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtUnidadTributaria.LostFocus
        If IsNumeric(TxtUnidadTributaria.Text) = False Then
            TxtUnidadTributaria.Text = 0
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Enter moves from address to phone, then to other data, then on to the invoice message, so
    ''' the company block can be filled without the mouse. Other keys are typed normally.
    ''' </summary>
    Private Sub Txtdireccione_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdireccione.KeyPress
        If e.KeyChar = Chr(13) Then
            txttelefonoe.Focus()
        End If
    End Sub

    Private Sub Txttelefonoe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttelefonoe.KeyPress
        If e.KeyChar = Chr(13) Then
            txtotrose.Focus()
        End If
    End Sub

    Private Sub Txtotrose_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtotrose.KeyPress
        If e.KeyChar = Chr(13) Then
            TxtmensajeFacturayNotas.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the configuration screen that fits the invoicing device in cmfacturaaqui, and does
    ''' nothing when the combo is empty. "Impresora Fiscal" opens Conffiscal with the device name in
    ''' Label2, and "Factura Digital" prepares Fact_digi_config. The exact name "Forma Libre Custom"
    ''' uses PlantilladoSmart, and any other name opens Plantillado for template type "Factura".
    ''' </summary>
    Private Sub btnconfigfactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnconfigfactura.Click
        If cmfacturaaqui.Text = "" Then
            Exit Sub
        End If
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            Conffiscal.Label2.Text = cmfacturaaqui.Text
            Conffiscal.ShowDialog()
        Else
            If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 15) = "Factura Digital" Then
                Fact_digi_config.PreparaEntorno(cmfacturaaqui.Text)
                Fact_digi_config.ShowDialog()
            Else
                If cmfacturaaqui.Text = "Forma Libre Custom" Then
                    PlantilladoSmart.PreparaEntornoPlantilla("Factura", cmfacturaaqui.Text)
                    PlantilladoSmart.ShowDialog()
                Else
                    Plantillado.PreparaEntornoPlantilla("Factura", cmfacturaaqui.Text)
                    Plantillado.ShowDialog()
                End If

            End If
        End If
    End Sub
    ''' <summary>
    ''' Mirror of the main invoice configuration for the alternate device, except that it has no
    ''' "Forma Libre Custom" branch: every name that is neither fiscal nor digital goes to
    ''' Plantillado.
    ''' </summary>
    Private Sub btnconfigfacturaAlterna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnconfigfacturaAlterna.Click
        If cmfacturaaquiAlterna.Text = "" Then
            Exit Sub
        End If
        If Microsoft.VisualBasic.Left(cmfacturaaquiAlterna.Text, 16) = "Impresora Fiscal" Then
            Conffiscal.Label2.Text = cmfacturaaquiAlterna.Text
            Conffiscal.ShowDialog()
        Else
            If Microsoft.VisualBasic.Left(cmfacturaaquiAlterna.Text, 15) = "Factura Digital" Then
                Fact_digi_config.PreparaEntorno(cmfacturaaquiAlterna.Text)
                Fact_digi_config.ShowDialog()
            Else
                Plantillado.PreparaEntornoPlantilla("Factura", cmfacturaaquiAlterna.Text)
                Plantillado.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Picks a regular printer for invoices. A fiscal printer already set in cmfacturaaqui blocks
    ''' the choice with a warning and leaves txtimpresorafact unchanged.
    ''' </summary>
    Private Sub Btnprinterfactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprinterfactura.Click

        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            MsgBox("Esta utilizando actualmente una impresora fiscal" + vbCrLf + _
                   "¡No puede utilizar otra impresora para facturar!", MsgBoxStyle.Exclamation, "Seleción de Impresoras")
            Exit Sub
        End If

        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False

        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then


            txtimpresorafact.Text = PRT1.PrinterSettings.PrinterName

            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Same check and picker for the alternate invoicing device, writing to
    ''' txtimpresorafactAlterna.
    ''' </summary>
    Private Sub btnprinterfacturaAlterna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprinterfacturaAlterna.Click

        If Microsoft.VisualBasic.Left(cmfacturaaquiAlterna.Text, 16) = "Impresora Fiscal" Then
            MsgBox("Esta utilizando actualmente una impresora fiscal" + vbCrLf + _
                   "¡No puede utilizar otra impresora para facturar!", MsgBoxStyle.Exclamation, "Seleción de Impresoras")
            Exit Sub
        End If

        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False

        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then


            txtimpresorafactAlterna.Text = PRT1.PrinterSettings.PrinterName

            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Configuration for the remote invoice copy. A fiscal model opens Conffiscal, any other name
    ''' opens Plantillado with template type "Factura Remota", and an empty combo does nothing.
    ''' </summary>
    Private Sub btnconfigcopiafact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnconfigcopiafact.Click
        If cmbremotafact.Text = "" Then
            Exit Sub
        End If
        If Microsoft.VisualBasic.Left(cmbremotafact.Text, 16) = "Impresora Fiscal" Then
            Conffiscal.Label2.Text = cmbremotafact.Text
            Conffiscal.ShowDialog()
        Else
            Plantillado.PreparaEntornoPlantilla("Factura Remota", cmbremotafact.Text)
            Plantillado.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Picks the remote copy printer with no fiscal check, unlike the invoice printer pickers.
    ''' </summary>
    Private Sub btnprintercopiafactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprintercopiafactura.Click

        PRT1.UseEXDialog = True
        PRT1.AllowCurrentPage = False
        PRT1.AllowSomePages = False
        PRT1.ShowHelp = False
        PRT1.AllowPrintToFile = False

        If PRT1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtImpresoraRemota.Text = PRT1.PrinterSettings.PrinterName
            PRT1.Reset()
        Else
            PRT1.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Opens the port picker for the fiscal printer only when cmfacturaaqui names one. After the
    ''' modal dialog closes, the port text is read again. "IP" unlocks TxtfiscalIP for the address;
    ''' any other port locks and empties it, so no stale address stays next to a non-IP port.
    ''' </summary>
    Private Sub BtnFiscalPortAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFiscalPortAdd.Click
        If Microsoft.VisualBasic.Left(cmfacturaaqui.Text, 16) <> "Impresora Fiscal" Then
            MsgBox("¡Debe seleccionar el modelo de IMPRESORA FISCAL antes de seleccionar el puerto!", MsgBoxStyle.Information, "Impresora fiscal sin definir")
            Exit Sub
        End If
        PuertosT.lbldiposi.Text = "Impresora Fiscal"
        PuertosT.lbltoshow.Text = Txtpuertoprinter.Text
        PuertosT.ShowDialog()
        If Txtpuertoprinter.Text = "IP" Then
            TxtfiscalIP.ReadOnly = False
        Else
            TxtfiscalIP.ReadOnly = True
            TxtfiscalIP.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same sequence for the alternate fiscal printer and its own port and IP boxes.
    ''' </summary>
    Private Sub BtnFiscalPortAddAlterna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnFiscalPortAddAlterna.Click
        If Microsoft.VisualBasic.Left(cmfacturaaquiAlterna.Text, 16) <> "Impresora Fiscal" Then
            MsgBox("¡Debe seleccionar el modelo de IMPRESORA FISCAL antes de seleccionar el puerto!", MsgBoxStyle.Information, "Impresora fiscal sin definir")
            Exit Sub
        End If
        PuertosT.lbldiposi.Text = "Impresora Fiscal"
        PuertosT.lbltoshow.Text = TxtpuertoprinterAlterna.Text
        PuertosT.ShowDialog()
        If TxtpuertoprinterAlterna.Text = "IP" Then
            TxtfiscalIPAlterna.ReadOnly = False
        Else
            TxtfiscalIPAlterna.ReadOnly = True
            TxtfiscalIPAlterna.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Validates and saves the mail settings, then reloads them. Checks run in order and stop at
    ''' the first failure, focusing the box at fault: a recipient is required, a port is required, a
    ''' password is needed whenever a user is given, and a user is needed whenever SSL is checked.
    ''' An empty sender takes the user name.
    ''' </summary>
    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        If txtrecip.Text = "" Then
            MsgBox("Debe incluir la dirección de correo que recibe el mensaje", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrecip.Focus()
            Exit Sub
        End If
        If txtmailport.Text = "" Then
            MsgBox("¡Debe escribir un Numero de Puerto valido!", MsgBoxStyle.Information, "Numero de puerto")
            txtmailport.Focus()
            Exit Sub
        End If
        If txthostuser.Text <> "" And txthostpassword.Text = "" Then
            MsgBox("¡Debe escribir una contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostpassword.Focus()
            Exit Sub
        End If
        If chkssl.CheckState = CheckState.Checked And txthostuser.Text = "" Then
            MsgBox("¡Debe escribir un nombre de usuario y contraseña!", MsgBoxStyle.Information, "Nombre de Usuario")
            txthostuser.Focus()
            Exit Sub
        End If
        If txtfrom.Text = "" Then
            txtfrom.Text = txthostuser.Text
        End If
        Dim C As New Correo
        ' Record layout read by AbrirCF_CorreoLocal: user, server, port, user again, password,
        ' recipient, then the SSL check state three times. CheckState concatenates as its number,
        ' so a checked box writes 1. With user u, server srv, port 587, password pw, recipient
        ' dest and SSL on, the string is "u|srv|587|u|pw|dest|1|1|1".
        If C.Save_Correo(txthostuser.Text & "|" & txtstmp.Text & "|" & txtmailport.Text & "|" & _
                         txthostuser.Text & "|" & txthostpassword.Text & "|" & txtrecip.Text & "|" & _
                         chkssl.CheckState & "|" & chkssl.CheckState & "|" & chkssl.CheckState) = True Then
            MsgBox("¡Configuración almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Configuración de Correo")
            ' On success, the form is refilled from storage so it shows what was saved.
            ' Made_php_Conf is then called with the Servicios folder path under RutaMain and
            ' EmpFolder, the value 1, and the HTML block from DatosEmpresaPHP.
            AbrirCF_CorreoLocal()

            C.Made_php_Conf(RutaMain.ToString & EmpFolder & "Servicios\", 1, DatosEmpresaPHP())
        Else
            MsgBox("¡No se puede almacenar la configuración!", MsgBoxStyle.Exclamation, "Configuración de Correo")
        End If


    End Sub

    ''' <summary>
    ''' Builds the centred HTML block passed to Made_php_Conf: the bold company name and RIF joined
    ''' by " - ", the bold invoice message, the address, and the bold phone numbers, separated by
    ''' &lt;br&gt;. A name "Tienda" with RIF "J-1" yields &lt;strong&gt;Tienda - J-1&lt;/strong&gt;.
    ''' NombreEmpresa and RifEmpresa are read through ToString, while the other parts are taken
    ''' straight from the text boxes, so unsaved edits in them are included.
    ''' </summary>
    Private Function DatosEmpresaPHP() As String
        Dim DatosE As New System.Text.StringBuilder
        DatosE.Length = 0
        DatosE.Append("<p align=" & Chr(34) & "center" & Chr(34) & ">" + _
                      "<strong>" & NombreEmpresa.ToString & " - " & RifEmpresa.ToString & "</strong> <br> " + _
                      "<strong>" & TxtmensajeFacturayNotas.Text & "</strong><br>" & _
                      txtdireccione.Text & "<br>" + _
                      "Teléfonos: " + _
                      "<strong>" & txttelefonoe.Text & "</strong></p><br>")
        Return DatosE.ToString
    End Function

End Class
