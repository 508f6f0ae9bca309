''' <summary>
''' Collects payer data for a mobile payment, transfer, C2P, change or collection request, sends it
''' to one of several merchant back ends, and leaves the outcome in the shared NMerchantParam buffer
''' before the form disposes itself. A caller first runs PrepararEspacio with the cédula, amount,
''' operation code (eldestino), key strings, order number, receiving bank and platform code
''' (NroPosPlat). That call fills the combos, shows or hides the input panels and retitles labels
''' for the chosen operation and platform. Pressing Enter in each field moves focus to the next
''' visible panel. cmdaccept_Click checks the inputs, switches to the progress panel and calls the
''' method for the operation code, which branches on the platform code, turns the reply into a
''' "201|" or "199|" string, saves a ticket on success and closes the form.
''' </summary>
Public Class Tpay_GetdatosPmovil
    ''' <summary>
    ''' Form state. It is 0 while the data panel is being filled, and each request branch sets it to
    ''' 1 before calling its back end. cmdaccept_Click and the Shown handler read it to tell the two
    ''' states apart.
    ''' </summary>
    Dim Dondeestoy As Int16 = 0
    ''' <summary>
    ''' Operation code from PrepararEspacio. cmdaccept_Click sends 1 to PagoMovilValidate, 2 to
    ''' CambioPagoMovil, 3 to OtrasCompras, 4 to TransferenciasValidate, 5 to C2PValidate and 6 to
    ''' ZelleValidate. Code 0, and any code not in that list, goes to PagoMovilCheck.
    ''' </summary>
    Dim eldestino As Integer = 0
    ''' <summary>
    ''' Holds keyid0. Platform 5 splits it on "|" into login, password, branch id and stall id.
    ''' Platform 7 passes it whole as the password argument, and the platform 3 setup puts it into
    ''' the currency combo text.
    ''' </summary>
    Dim addresmain As String = ""
    ''' <summary>
    ''' Holds keyid1. It is sent as KeyId on platform 1, and platforms 3, 5 and 7 copy it into the
    ''' reference box when it is not empty.
    ''' </summary>
    Dim lKeyID As String = ""
    ''' <summary>
    ''' Holds keyid2. It is sent as PublicKeyId on platform 1. On platform 3 it titles the form,
    ''' becomes the only issuing-bank entry, and is passed to VerificarPagosMain.
    ''' </summary>
    Dim lpublicKeyID As String = ""
    ''' <summary>
    ''' Order number from the caller, sent as the order or invoice number in the change, C2P,
    ''' collection and several validation requests.
    ''' </summary>
    Dim OrderNumber As String = ""
    ''' <summary>
    ''' Platform code. The request methods have branches for 1, 3, 5 and 7, though not every method
    ''' has all four. When a method has no branch for the current code it sends nothing and just
    ''' closes the form; OtrasCompras never checks this value.
    ''' </summary>
    Dim NroPosPlat As Byte = 0

    ''' <summary>
    ''' The shared result buffer is emptied when the form loads. A caller that reads NMerchantParam
    ''' after the form closed without running any request therefore gets an empty string.
    ''' </summary>
    Private Sub Tpay_getdatospmovil_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolHead.BackColor = MyColorDordaBex
        NMerchantParam.Length = 0
    End Sub

    ''' <summary>
    ''' Splits an optional leading letter off the cédula and uses it to choose the person type. For
    ''' example, "j12345678" becomes "12345678" with "Juridico" selected.
    ''' </summary>
    Public Sub CheckCedulaX()
        ' Empty input leaves both the text box and the person combo unchanged.
        If TxtcedulaPM.Text = "" Then Exit Sub
        Dim verceduladato As String = TxtcedulaPM.Text.ToUpper.Trim
        ' Only the first character is examined. Strings.Left does not throw on short strings, and
        ' the empty case was already handled above.
        Dim datoxone As String = Strings.Left(verceduladato, 1)
        ' A leading digit returns at once, so the text box keeps what the user typed without the
        ' uppercase or trim being written back.
        If IsNumeric(datoxone) = True Then Exit Sub 'Si empieza por un numero deben ser todos numeros

        ' The trimmed, uppercased text minus its first letter is written back. A lone letter such
        ' as "J" leaves an empty box, which cmdaccept_Click later rejects.
        TxtcedulaPM.Text = verceduladato.Substring(1)
        If datoxone = "J" Then
            cmbpersona.Text = "Juridico"
        ElseIf datoxone = "P" Then
            cmbpersona.Text = "Pasaporte"
        ElseIf datoxone = "E" Then
            cmbpersona.Text = "Extranjero"
        ElseIf datoxone = "G" Then
            cmbpersona.Text = "Gobierno"
        Else
            cmbpersona.Text = "Natural"
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Resets the person, phone-prefix and currency combos to fixed lists and defaults, and sets
    ''' the operation date. PrepararEspacio calls it first, so any earlier selections are
    ''' overwritten.
    ''' </summary>
    Public Sub RellenarDatos()
        cmbpersona.Items.Clear()
        cmbpersona.Items.Add("Natural")
        cmbpersona.Items.Add("Juridico")
        cmbpersona.Items.Add("Pasaporte")
        cmbpersona.Items.Add("Extranjero")
        cmbpersona.Items.Add("Gobierno")
        cmbpersona.Text = "Natural"

        ' Each prefix is four digits starting with 0. The request builders drop that first
        ' character, so "0414" contributes "414" to every phone number sent.
        cmbprecel.Items.Clear()
        cmbprecel.Items.Add("0414")
        cmbprecel.Items.Add("0424")
        cmbprecel.Items.Add("0416")
        cmbprecel.Items.Add("0426")
        cmbprecel.Items.Add("0412")
        cmbprecel.Items.Add("0422")
        cmbprecel.Text = "0414"

        ' All three currencies are listed but the combo is locked. Only code changes its text: the
        ' Zelle setup and the platform 3 setup set it.
        cmbmoneda.Items.Clear()
        cmbmoneda.Items.Add(Mone.ToString)
        cmbmoneda.Items.Add(Monex1.ToString)
        cmbmoneda.Items.Add(Monex2.ToString)
        cmbmoneda.Text = Mone.ToString
        cmbmoneda.Enabled = False
        ' The label text goes to a Date through VB's implicit conversion, so it must hold a date
        ' the current culture can parse or this line throws.
        date1.Value = Main.LblFecaja.Text
    End Sub
    ''' <summary>
    ''' Entry point the caller uses before showing the form. The order matters: the combos are reset
    ''' before any of them is set, and CheckCedulaX runs after the cédula is placed. Layout is then
    ''' chosen first by operation code and, for codes other than 2 and 3, by platform code.
    ''' </summary>
    Friend Sub PrepararEspacio(nvcedla As String, vmonto As Double, destinoback_ As Short, keyid0 As String, keyid1 As String, keyid2 As String, keyidPhone As String, NroOrden As String, BancosRecive As String, TipodeVpos As Byte)
        RellenarDatos()

        TxtcedulaPM.Text = nvcedla
        CheckCedulaX()
        ' The Double is converted with the current culture, so on a comma-decimal machine 12.5
        ' shows as "12,5". The request builders later reparse it through My_Formati.
        txtmonto.Text = vmonto
        txtmonto.ReadOnly = True

        NroPosPlat = TipodeVpos

        ' Fixed starting size. PreparaModulito may shrink it afterwards, one panel height for each
        ' hidden panel.
        Me.Width = 328
        Me.Height = 505
        Panel1.Visible = True
        Panel2.Visible = False
        addresmain = keyid0
        lKeyID = keyid1
        lpublicKeyID = keyid2
        OrderNumber = NroOrden
        eldestino = destinoback_
        LblMensajelo.Text = "Consulta del Pago Movil"
        txtref.ReadOnly = False
        txtref.Text = ""
        Label2.Text = "Referencia"

        ' The receiving bank is locked by default. It is unlocked only for operation 2 and for
        ' platforms 1, 5 and 7, which also preselect the caller's bank.
        CmbBankReceive.Enabled = False
        ' The destination phone comes from the caller. Platform 5 requests send it as
        ' destinationMobileNumber, and the QR button uses it.
        txtceldestino.Text = keyidPhone

        Dim prodlist As New Prod_listados
        ' Operation 6 fills both bank combos from the America list; every other operation uses the
        ' Vzla list. Both combos are refilled, so any entries set earlier are replaced.
        If eldestino = 6 Then
            prodlist.MerchantServ_list_BanksAmerica(cmbBancoEmisor)
            prodlist.MerchantServ_list_BanksAmerica(CmbBankReceive)
        Else
            prodlist.MerchantServ_list_BanksVzla(cmbBancoEmisor)
            prodlist.MerchantServ_list_BanksVzla(CmbBankReceive)
        End If

        TlQr.Enabled = False
        ' The QR button is enabled only for operation codes 0 and 1.
        If eldestino = 1 Or eldestino = 0 Then
            TlQr.Enabled = True
        End If

        ' Operations 3 and 2 are handled before the platform branch, so none of the
        ' platform-specific setup below runs for them.
        If eldestino = 3 Then
            LblMensajelo.Text = "Otros Compras o cobros"
            txtref.ReadOnly = False
            Label2.Text = "Token #"
            Label3.Text = "Telefono Origen"
            ' The collection request takes no date from the form, so the date picker is disabled
            ' here.
            date1.Enabled = False
        ElseIf eldestino = 2 Then
            LblMensajelo.Text = "Cambio por Pago Movil"
            ' Flag order is TipoCedula, Cedula, Monto, BancoEmisor, Telef, Referencia, FechaOp,
            ' Moneda, TelefonoDestino, BancoReceptor. Here the reference and date panels are
            ' hidden, so the form shrinks by two panel heights.
            PreparaModulito(True, True, True, True, True, False, False, True, True, True)
            Label3.Text = "Telefono Origen"
            CmbBankReceive.Text = BancosRecive
            CmbBankReceive.Enabled = True
            Label9.Text = "Banco emisor"
            Label5.Text = "Banco receptor"
        Else
            If eldestino = 1 Then
                LblMensajelo.Text = "Validación del Pago Movil"
            ElseIf eldestino = 4 Then
                LblMensajelo.Text = "Validación de Transferencia"
            ElseIf eldestino = 5 Then
                LblMensajelo.Text = "Validación C2P"
                Label2.Text = "Clave OTP"
                ' The OTP box is capped at ten characters. The Zelle branch below uses the same
                ' cap for the authorization code.
                txtref.MaxLength = 10
            ElseIf eldestino = 6 Then
                LblMensajelo.Text = "Validación Zelle"
                Label2.Text = "Autorización"
                txtref.MaxLength = 10
                ' Switches the locked currency combo to the second currency for this operation.
                ' The same value is shown on Label4.
                cmbmoneda.Text = Monex1.ToString
                Label35.Text = "Nro. Secuencia"
                Label5.Text = "Banco Destino"
                Label4.Text = Monex1.ToString
            End If
            ' Reached for operation codes 0, 1, 4, 5 and 6, and for any other code except 2 and 3.
            If NroPosPlat = 1 Then
                CmbBankReceive.Enabled = True
                CmbBankReceive.Text = BancosRecive
                Label9.Text = "Banco Receptor"

            ElseIf NroPosPlat = 3 Then
                cmbpersona.Enabled = False
                ' Platform 3 does not use the cédula, so a "0" is written. This also lets
                ' cmdaccept_Click's empty-cédula check pass.
                TxtcedulaPM.Text = "0"
                ' The currency combo text is set from keyid0 here. VerificarPagosMain later
                ' receives DevMonedaID of that text.
                cmbmoneda.Text = keyid0
                Label3.Text = "Telefono Destino"
                LblMensajelo.Text = "Validación del Pago " & lpublicKeyID
                If keyid1 <> "" Then txtref.Text = lKeyID
                ' The issuing-bank list is replaced by the single entry lpublicKeyID and locked,
                ' so cmbBancoEmisor.Text always equals that key on platform 3.
                cmbBancoEmisor.Items.Clear()
                cmbBancoEmisor.Items.Add(lpublicKeyID)
                cmbBancoEmisor.Text = lpublicKeyID
                cmbBancoEmisor.Enabled = False
            ElseIf NroPosPlat = 5 Then
                CmbBankReceive.Enabled = True
                If keyid1 <> "" Then txtref.Text = lKeyID
                CmbBankReceive.Text = BancosRecive
                Label9.Text = "Banco Receptor"
                ' Writes nvcedla back exactly as passed, without the letter stripping CheckCedulaX
                ' did earlier. The person combo keeps the type chosen at that step.
                TxtcedulaPM.Text = nvcedla


                ' Platform 5 layouts. Transfers (4) hide the phone and destination-phone panels,
                ' C2P (5) hides only the destination phone, and 6 hides the cédula-type and
                ' destination-phone panels. Any other operation keeps the designer layout.
                If eldestino = 4 Then
                    PreparaModulito(True, True, True, True, False, True, True, True, False, True)
                ElseIf eldestino = 5 Then
                    PreparaModulito(True, True, True, True, True, True, True, True, False, True)
                ElseIf eldestino = 6 Then
                    PreparaModulito(False, True, True, True, True, True, True, True, False, True)
                End If

            ElseIf NroPosPlat = 7 Then
                CmbBankReceive.Enabled = True
                If keyid1 <> "" Then txtref.Text = lKeyID
                CmbBankReceive.Text = BancosRecive
                Label9.Text = "Banco Receptor"
                TxtcedulaPM.Text = nvcedla

                ' Platform 7 uses the same panel sets for 4 and 5, and the third set for operation
                ' 7.
                If eldestino = 4 Then
                    PreparaModulito(True, True, True, True, False, True, True, True, False, True)
                ElseIf eldestino = 5 Then
                    PreparaModulito(True, True, True, True, True, True, True, True, False, True)
                ElseIf eldestino = 7 Then
                    PreparaModulito(False, True, True, True, True, True, True, True, False, True)

                End If


            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves focus to the next visible field: the cédula box if its panel is shown, otherwise
    ''' the amount.
    ''' </summary>
    Private Sub cmbpersona_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbpersona.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If PanelCedula.Visible = True Then
                TxtcedulaPM.Focus()
            ElseIf PanelMonto.Visible Then
                txtmonto.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Allows only the digits 0 to 9, Enter and Backspace. Any other key is overwritten before it
    ''' reaches the box.
    ''' </summary>
    Private Sub TxtcedulaPM_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtcedulaPM.KeyPress
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(Keys.Enter), Chr(Keys.Back)
            Case Else
                e.KeyChar = ""
        End Select
        ' txtmonto is focused first. The nested test then moves focus to the issuing bank when the
        ' amount panel is hidden but the bank panel is shown.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtmonto.Focus()
            If e.KeyChar = ChrW(Keys.Enter) Then
                If PanelMonto.Visible Then
                    txtmonto.Focus()
                ElseIf PanelBancoEmisor.Visible Then
                    cmbBancoEmisor.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The decimal key typed is passed through Cambiadecimales, and Chr turns the returned code
    ''' back into a character. After that, both "." and "," are let through with digits, Enter and
    ''' Backspace.
    ''' </summary>
    Private Sub Txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(Keys.Enter), Chr(Keys.Back), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter jumps to the issuing bank, or to the phone prefix when the bank panel is hidden.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If PanelBancoEmisor.Visible Then
                cmbBancoEmisor.Focus()
            ElseIf PanelTelef.Visible Then
                cmbprecel.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The phone number accepts digits, Backspace and Enter only. cmdaccept_Click later also
    ''' requires IsNumeric on this text for most operations.
    ''' </summary>
    Private Sub Txtcel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcel.KeyPress
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(Keys.Back), Chr(Keys.Enter)
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter walks down the panel order and skips hidden panels: reference, then date, then the
        ' currency or receiving bank. If none of these applies, focus stays here.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If PanelReferencia.Visible Then
                txtref.Focus()
            ElseIf PanelFechaOp.Visible Then
                date1.Focus()
            ElseIf PanelMoneda.Visible Then
                If cmbmoneda.Enabled Then
                    cmbmoneda.Focus()
                ElseIf PanelBancoReceptor.Visible Then
                    CmbBankReceive.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The reference box has no character filter because it also holds tokens, OTPs and
    ''' authorization codes. Only MaxLength limits it, and only for operations 5 and 6.
    ''' </summary>
    Private Sub Txtref_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtref.KeyPress
        ' Because the currency combo is normally disabled, Enter usually goes to the receiving
        ' bank, or straight to the accept button when that panel is hidden.
        If e.KeyChar = ChrW(Keys.Enter) Then
            If PanelFechaOp.Visible Then
                date1.Focus()
            ElseIf PanelMoneda.Visible Then
                If cmbmoneda.Enabled Then
                    cmbmoneda.Focus()
                ElseIf PanelBancoReceptor.Visible Then
                    CmbBankReceive.Focus()
                Else
                    cmdaccept.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to an editable destination phone, otherwise to the receiving bank, otherwise to
    ''' accept. Nothing happens while the destination-phone panel is hidden.
    ''' </summary>
    Private Sub cmbmoneda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmoneda.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If PanelTelefonoDestino.Visible Then
                If Not txtceldestino.ReadOnly Then
                    txtceldestino.Focus()
                ElseIf PanelBancoReceptor.Visible Then
                    CmbBankReceive.Focus()
                Else
                    cmdaccept.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the on-screen keyboard, passing True and this form's caption.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        KeyboardNew.PrepararKeyBoard(True, Text)
        KeyboardNew.Show()
    End Sub

    ''' <summary>
    ''' Makes sure the on-screen keyboard opened from this form does not outlive it.
    ''' </summary>
    Private Sub Tpay_Bancos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        CerrarTeclado()
    End Sub

    ''' <summary>
    ''' Looks the keyboard up by form name before closing and disposing it, so calling this when no
    ''' keyboard is open does nothing.
    ''' </summary>
    Public Sub CerrarTeclado()
        If FormIsOpenYet("KeyBoardnew") Then
            KeyboardNew.Close()
            KeyboardNew.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to the phone prefix, or to the reference when the phone panel is hidden.
    ''' </summary>
    Private Sub cmbBancoEmisor_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbBancoEmisor.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If PanelTelef.Visible Then
                cmbprecel.Focus()
            ElseIf PanelReferencia.Visible Then
                txtref.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' After the prefix, the number box is always next.
    ''' </summary>
    Private Sub cmbprecel_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbprecel.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtcel.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The accept button has two roles. While Dondeestoy is 0 it validates and sends the request;
    ''' otherwise it only closes the form.
    ''' </summary>
    Private Sub cmdaccept_Click(sender As Object, e As EventArgs) Handles cmdaccept.Click
        If Dondeestoy = 0 Then
            ' Every operation needs a cédula. On platform 3 the setup fills in "0", so this check
            ' passes there.
            If TxtcedulaPM.Text = "" Then
                MsgBox("¡Número de Cédula Inválido!", vbExclamation, "Datos incompletos")
                Exit Sub
            End If

            ' The phone must be numeric for every operation except 4, which sets the flag itself.
            ' An empty phone fails IsNumeric, so the check below rejects it.
            Dim DatosValidos = False
            If IsNumeric(txtcel.Text) Then DatosValidos = True
            ' Operations 0 and 1 need a payment reference. This check runs before the phone check,
            ' so a missing reference is reported first.
            If eldestino = 0 Or eldestino = 1 Then
                If txtref.Text = "" Then
                    MsgBox("¡Debe definir el Número de referencia del Pago Movil a Validar!", vbExclamation, "Datos incompletos")
                    txtref.Focus()
                    Exit Sub
                End If
            ElseIf eldestino = 2 Then
                ' Change requires an issuing bank, because its text prefix is sent as the bank
                ' code.
                If cmbBancoEmisor.Text = "" Then
                    MsgBox("Debe seleccionar un banco válido", vbExclamation, "Error en el Banco")
                    Exit Sub
                End If
            ElseIf eldestino = 3 Then
                ' Operations 3, 5 and 6 each need the reference box filled; it holds a token, an
                ' OTP or an authorization code depending on the operation.
                If txtref.Text = "" Then
                    MsgBox("¡Debe definir el Token a Validar!", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If
            ElseIf eldestino = 4 Then
                DatosValidos = True 'las transferencias pueden ser una cel o un # cta
                If cmbBancoEmisor.Text = "" Then
                    MsgBox("Debe seleccionar un banco válido", vbExclamation, "Error en el Banco")
                    Exit Sub
                End If
            ElseIf eldestino = 5 Then
                If txtref.Text = "" Then
                    MsgBox("¡Debe definir el Token a Validar!", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If
            ElseIf eldestino = 6 Then
                If txtref.Text = "" Then
                    MsgBox("¡Debe definir el Token a Validar!", vbExclamation, "Datos incompletos")
                    Exit Sub
                End If
            End If

            If Not DatosValidos Then
                MsgBox("¡Número de Teléfono Inválido!", vbExclamation, "Datos incompletos")
                Exit Sub
            End If
            ' Hides the input panel, shows the progress panel in its place and shrinks the form to
            ' 425 high. Turning off ControlBox keeps the user from closing the window while the
            ' request runs.
            Panel1.Visible = False
            cmdaccept.Enabled = False
            Panel2.Visible = True
            cmdaccept.Enabled = False
            lblshow.Text = "Validando"
            Panel2.Location = Panel1.Location
            Me.ControlBox = False
            Me.Width = 328
            Me.Height = 425
            ' The back-end call below runs on the UI thread and blocks, so Refresh is needed for
            ' "Validando" to appear before it starts.
            Me.Refresh()

            ' Each called method writes NMerchantParam and disposes the form before returning,
            ' including when it has no branch for the current platform.
            If eldestino = 1 Then
                PagoMovilValidate()
            ElseIf eldestino = 2 Then
                CambioPagoMovil()
            ElseIf eldestino = 3 Then
                OtrasCompras()
            ElseIf eldestino = 4 Then 'TransferenciaValidate
                TransferenciasValidate()
            ElseIf eldestino = 5 Then
                C2PValidate()
            ElseIf eldestino = 6 Then
                ZelleValidate()
            Else
                ' Operation 0 and any unlisted code end up in the GetPayment query.
                PagoMovilCheck()
            End If
            Me.ControlBox = True
        Else
            ' Reached when Dondeestoy is not 0, for example after a request branch has set it to
            ' 1.
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Looks up an existing payment on the platform chosen by NroPosPlat and puts a
    ''' "201|ticketId|..." or error string into NMerchantParam. Every path ends by closing and
    ''' disposing the form.
    ''' </summary>
    Sub PagoMovilCheck()
        If NroPosPlat = 1 Then
            ' The amount is normalised by My_Formati with DecTot decimals and then parsed with the
            ' current culture. Text that still does not parse throws here.
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1
            Dim i As New Merchan_instapago
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Pago Movil..."
            Me.Refresh()

            Dim fdate As Date = date1.Value
            Dim ParamsEndPoint As New Text.StringBuilder
            ' Drops the prefix's leading zero: prefix "0414" with number "1234567" gives
            ' "4141234567". The query then sends it as "00584141234567".
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text

            ParamsEndPoint.Clear()
            ' The parameters form a GET query string handed to Set_GetStaff. Values are appended
            ' as typed.
            ParamsEndPoint.Append("v2/Payments/p2p/GetPayment?")
            ParamsEndPoint.Append("KeyId=" + lKeyID + "&")
            ParamsEndPoint.Append("PublicKeyId=" + lpublicKeyID + "&")
            ParamsEndPoint.Append("reference=" + txtref.Text + "&")
            ParamsEndPoint.Append("phonenumberclient=0058" + cphone + "&")
            ' The person type is reduced to one letter, with Natural mapped to V: Natural gives
            ' "V12345678", Juridico "J…", Pasaporte "P…", Extranjero "E…", Gobierno "G…".
            Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"
            ParamsEndPoint.Append("clientid=" + nLet + TxtcedulaPM.Text + "&")
            ' Substring(0, 4) throws if the issuing-bank text is shorter than four characters. The
            ' receipt bank below uses Strings.Left, which does not throw.
            ParamsEndPoint.Append("bank=" + cmbBancoEmisor.Text.Substring(0, 4) + "&")
            ' The date goes as year-MM-dd with zero-padded month and day, so month 3 and day 5 end
            ' in "-03-05".
            ParamsEndPoint.Append("date=" & fdate.Year & "-" + Format(fdate.Month, "00") + "-" + Format(fdate.Day, "00") + "&")
            ParamsEndPoint.Append("receiptbank=" + Strings.Left(CmbBankReceive.Text, 4) + "&")
            ' The Decimal is turned into text with the current culture, then any comma becomes a
            ' dot: 1234,50 is sent as "1234.50".
            ParamsEndPoint.Append("amount=" + Replace(nMont, ",", ".", , , CompareMethod.Binary))


            Dim resultstaff = i.Set_GetStaff(ParamsEndPoint.ToString)
            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            ' AdministraResultados decides the outcome. Only its Boolean picks the "201|" or
            ' "199|" prefix; the details come from LocalAnswer.
            If i.AdministraResultados(resultstaff) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If


            ' Indexing element 7 needs LocalAnswer to have at least eight "|"-separated fields,
            ' failures included; otherwise this line throws.
            Dim splitlocalans = Split(i.LocalAnswer, "|")
            Dim Cbankdest As Integer = Val(splitlocalans(7))


            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            ' On success the answer is saved as a ticket headed "PAGO MOVIL". The returned id is
            ' put in front, so the final text reads "201|id|PAGO MOVIL|...".
            If EsMyOkP2P Then
                Dim ntext As String = "PAGO MOVIL|" + i.LocalAnswer
                Dim ntexID = i.Save_TiquetePos(ntext)
                i.LocalAnswer = ntexID + "|" + ntext
            End If

            ' A failure keeps the raw LocalAnswer after "199|". NMerchantParam is emptied before
            ' the append so nothing from an earlier request remains.
            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        ElseIf NroPosPlat = 3 Then
            ' Platform 3 hands the typed amount text, the currency id, lpublicKeyID, the
            ' reference, the shift operator and the phone to VerificarPagosMain instead of
            ' building a request here.
            Dim i As New Merchan_novared
            Dondeestoy = 1

            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Pago " & lpublicKeyID
            Me.Refresh()

            ' Mid from position 2 drops the prefix's first character, the same as Substring(1) in
            ' the other branches.
            Dim pcelular As String = "0058" & Mid(cmbprecel.Text, 2) & txtcel.Text
            Dim resultBack As String = i.VerificarPagosMain(txtmonto.Text, DevMonedaID(cmbmoneda.Text), lpublicKeyID, txtref.Text, OperadorDiariodeTurno, pcelular, "", "", "")
            'devolver e0|
            Dim splitGet = Split(resultBack & "|", "|")
            ' The reply had a "|" appended before splitting, so index 1 exists even when the reply
            ' has no separator: "200" splits into "200" and "". Val gives 0 for a non-numeric
            ' code.
            Dim xErr As Integer = Val(splitGet(0))
            Dim strMyErr As String = splitGet(1)
            'splitGet(2) y splitGet(3) aun no definidos

            Dim BoolRdyMercha As Boolean = False
            ' Codes 201 and 200 both count as a reply worth parsing. The parsed content is then
            ' checked again by AdministraResultadoConsulta.
            If xErr = 201 Then BoolRdyMercha = True
            If xErr = 200 Then BoolRdyMercha = True
            If BoolRdyMercha Then
                If i.AdministraResultadoConsulta(strMyErr) Then
                    Dim tiquet As String = "VERIFICACIÓN DE PAGO|" + i.LocalAnswer
                    Dim tiquetID = i.Save_TiquetePos(tiquet)
                    ' Unlike the other platforms, this success string is built here as "201|" plus
                    ' the ticket id plus the ticket text.
                    tresullt = "201" + "|" + tiquetID + "|" + tiquet
                Else
                    tresullt = i.PreparaErrAnswer(xErr, strMyErr)
                End If
            Else
                ' Any other code becomes PreparaErrAnswer with the code and the second field.
                tresullt = i.PreparaErrAnswer(xErr, strMyErr)
            End If
            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        ElseIf NroPosPlat = 5 Then
            ' Platform 5 posts a hand-built JSON body with credentials taken from addresmain.
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1
            Dim i As New Merchan_sitef
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Pago Movil..."
            Me.Refresh()

            Dim fdate As Date = date1.Value
            Dim ParamsEndPoint As New Text.StringBuilder
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text

            ParamsEndPoint.Clear()

            ' addresmain must hold at least four "|"-separated parts: login, password, branch id
            ' and stall id. Fewer parts throws on the indexing below.
            Dim AdresaGet() As String = Split(addresmain, "|")
            Dim mainlogin As String = AdresaGet(0)
            Dim mainpass As String = AdresaGet(1)
            Dim mainidbra As String = AdresaGet(2)
            Dim mainidstall As String = AdresaGet(3)

            Dim NewCorreo As New Correo
            ' The token field is the MD5 of the password made by Correo.GenerarMD5. The plain
            ' password is also passed to Set_PreparaEndPontSitef.
            Dim tokenmd5 As String = NewCorreo.GenerarMD5(mainpass)

            ' Each Append adds one "key":"value" pair. All values are quoted strings, and only the
            ' last pair closes the object.
            ParamsEndPoint.Append("{""" + "username" + """:""" + mainlogin + """,")
            ParamsEndPoint.Append("""" + "token" + """:""" + tokenmd5 + """,")
            ParamsEndPoint.Append("""" + "idBranch" + """:""" + mainidbra + """,")
            ParamsEndPoint.Append("""" + "codeStall" + """:""" + mainidstall + """,")
            ' PrepararMontosDBLparaDB produces the amount text. It is sent as a quoted string, not
            ' as a JSON number.
            ParamsEndPoint.Append("""" + "amount" + """:""" + PrepararMontosDBLparaDB(nMont) + """,")
            ParamsEndPoint.Append("""" + "paymentReference" + """:""" + txtref.Text + """,")
            ParamsEndPoint.Append("""" + "telefonoDebito" + """:""" + "58" + cphone + """,")
            ' Val of the first four characters drops leading zeros: a bank text starting "0105" is
            ' sent as 105.
            ParamsEndPoint.Append("""" + "origenbank" + """:""" & Val(Strings.Left(cmbBancoEmisor.Text, 4)) & """,")
            ParamsEndPoint.Append("""" + "invoiceNumber" + """:""" + OrderNumber + """,")
            ParamsEndPoint.Append("""" + "receivingBank" + """:""" & Val(Strings.Left(CmbBankReceive.Text, 4)) & """,")
            ' The destination number is the caller's keyidPhone with "58" in front and no change
            ' to its digits.
            ParamsEndPoint.Append("""" + "destinationMobileNumber" + """:""" + "58" + txtceldestino.Text + """,")
            ParamsEndPoint.Append("""" + "trxDate" + """:""" & fdate.Year & "-" + Format(fdate.Month, "00") + "-" + Format(fdate.Day, "00") & """}")

            ' The third argument picks the remote path; the transfer, C2P, Zelle and change
            ' branches pass different ones.
            Dim resultstaffP2P = i.Set_PreparaEndPontSitef(ParamsEndPoint.ToString, mainpass, "sitefAuth/getBusquedaSitef")

            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            ' The first argument of AdministraResultadosP2P is 0 for this request, while platform
            ' 7 and the platform 5 change request pass 1.
            If i.AdministraResultadosP2P(0, resultstaffP2P) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If


            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ScreenLocal As String = i.LocalAnswer
                Dim SplitxLocal() As String = Split(i.LocalAnswer, "|")
                ' The answer is redrawn as a bordered receipt only when it has more than twelve
                ' fields; a shorter answer is printed as received.
                If UBound(SplitxLocal) > 11 Then
                    ' Each "|" later becomes a ticket line: two rows of 26 "=" around a banner,
                    ' then labelled fields taken by position from the split answer.
                    ScreenLocal = StrDup(26, "=") + "|"
                    ScreenLocal += "  SITEF de Venezuela|"
                    ScreenLocal = ScreenLocal + StrDup(26, "=") + "|"
                    ScreenLocal = ScreenLocal + "Estatus: " + SplitxLocal(0) + "|"
                    ScreenLocal = ScreenLocal + "Fecha: " + SplitxLocal(10) + "|"
                    ScreenLocal = ScreenLocal + "Moneda: " + SplitxLocal(12) + " " + SplitxLocal(11) + "|"
                    ScreenLocal = ScreenLocal + "Referencia: " + SplitxLocal(2) + "|"
                    ScreenLocal = ScreenLocal + "Tipo Trans: " + SplitxLocal(3) + " " + SplitxLocal(5) + "|"
                    ' A "0" is put back in front of field 6 before it is shown.
                    ScreenLocal = ScreenLocal + "Banco Destino: " + "0" + SplitxLocal(6) & "|"
                    ScreenLocal = ScreenLocal + "Inv_Number: " + SplitxLocal(13) & "|"
                End If
                Dim ntext As String = "PAGO MOVIL|" + ScreenLocal
                ' This overload of Save_TiquetePos takes a second argument of 0; the platform 1
                ' and 3 branches call it with the text only.
                Dim TiketID = i.Save_TiquetePos(ntext, 0)
                i.LocalAnswer = TiketID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        ElseIf NroPosPlat = 7 Then
            ' Platform 7 sends a string dictionary, with addresmain as the password argument.
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1

            Dim i As New Merchan_LatinPagos
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Pago Movil..."
            Me.Refresh()
            Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"

            Dim fdate As Date = date1.Value
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text
            Dim resultstaffP2P As String
            Dim mainpass As String = addresmain
            ' The account field is filled with a fixed string of twenty zeros, not with form
            ' input.
            Dim ncuenta As String = "00000000000000000000"
            Dim pparamars As New Dictionary(Of String, String)
            pparamars.Add("cuenta", ncuenta)
            ' Val returns a Double that is turned back into text for the dictionary, so a bank
            ' text starting "0102" is stored as "102".
            pparamars.Add("banco", Val(Strings.Left(cmbBancoEmisor.Text, 4)))
            pparamars.Add("telefono", "58" + Mid(cmbprecel.Text, 2) + txtcel.Text)
            pparamars.Add("monto", PrepararMontosDBLparaDB(nMont))
            pparamars.Add("referencia", txtref.Text)
            ' The Date is converted to text by VB's implicit rule, so its format follows the
            ' machine culture and may include the time. The other platforms build a year-MM-dd
            ' string instead.
            pparamars.Add("fecha", fdate)
            resultstaffP2P = i.Set_PreparaEndPointLatinPagos(pparamars, mainpass, "p2p/validate")

            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            ' Here AdministraResultadosP2P gets 1 as its first argument.
            If i.AdministraResultadosP2P(1, resultstaffP2P) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If

            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ScreenLocal As String = i.LocalAnswer
                Dim SplitxLocal() As String = Split(i.LocalAnswer, "|")
                ' Same receipt layout as platform 5 with a different banner. Field 6 is shown as
                ' authorization_code and field 4 as Inv_Number.
                If UBound(SplitxLocal) > 11 Then
                    ScreenLocal = StrDup(26, "=") + "|"
                    ScreenLocal += "  Latin Pagos|"
                    ScreenLocal = ScreenLocal + StrDup(26, "=") + "|"
                    ScreenLocal = ScreenLocal + "Estatus: " + SplitxLocal(0) + "|"
                    ScreenLocal = ScreenLocal + "Fecha: " + SplitxLocal(10) + "|"
                    ScreenLocal = ScreenLocal + "Moneda: " + SplitxLocal(12) + " " + SplitxLocal(11) + "|"
                    ScreenLocal = ScreenLocal + "Referencia: " + SplitxLocal(2) + "|"
                    ScreenLocal = ScreenLocal + "Tipo Trans: " + SplitxLocal(3) + " " + SplitxLocal(5) + "|"
                    ScreenLocal = ScreenLocal + "authorization_code: " & SplitxLocal(6) & "|"
                    ScreenLocal = ScreenLocal + "Inv_Number: " + SplitxLocal(4) & "|"
                End If
                Dim ntext As String = "VALIDAR PAGO MOVIL|" + ScreenLocal
                Dim TiketID = i.Save_TiquetePos(ntext, 0)
                i.LocalAnswer = TiketID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        End If
        ' Runs after every branch and after no branch, so the form is always gone when this method
        ' returns.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Checks a bank transfer. Platform 1 sends the same query as PagoMovilValidate, platform 3
    ''' omits the phone, and platform 5 posts to getTrfSitef. Any other platform closes without a
    ''' request.
    ''' </summary>
    Sub TransferenciasValidate()

        If NroPosPlat = 1 Then
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1
            Dim i As New Merchan_instapago
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Pago Movil..."
            Me.Refresh()

            Dim fdate As Date = date1.Value
            Dim ParamsEndPoint As New Text.StringBuilder
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text

            ParamsEndPoint.Clear()
            ' The path and fields match PagoMovilValidate's platform 1 request, so the reference
            ' and phone boxes must be filled here too.
            ParamsEndPoint.Append("v2/Payments/p2p//validatepayment?")
            ParamsEndPoint.Append("KeyId=" + lKeyID + "&")
            ParamsEndPoint.Append("PublicKeyId=" + lpublicKeyID + "&")
            ParamsEndPoint.Append("reference=" + txtref.Text + "&")
            ParamsEndPoint.Append("phonenumberclient=0058" + cphone + "&")
            Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"
            ParamsEndPoint.Append("clientid=" + nLet + TxtcedulaPM.Text + "&")
            ParamsEndPoint.Append("bank=" + cmbBancoEmisor.Text.Substring(0, 4) + "&")
            ParamsEndPoint.Append("date=" & fdate.Year & "-" + Format(fdate.Month, "00") + "-" + Format(fdate.Day, "00") + "&")
            ParamsEndPoint.Append("receiptbank=" + Strings.Left(CmbBankReceive.Text, 4) + "&")
            ParamsEndPoint.Append("amount=" + Replace(nMont, ",", ".", , , CompareMethod.Binary))


            Dim resultstaff = i.Set_GetStaff(ParamsEndPoint.ToString)
            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            If i.AdministraResultados(resultstaff) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If


            ' As in the other platform 1 branches, LocalAnswer must have at least eight fields.
            Dim splitlocalans = Split(i.LocalAnswer, "|")
            Dim Cbankdest As Integer = Val(splitlocalans(7))


            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ntext As String = "PAGO MOVIL|" + i.LocalAnswer
                Dim ntexID = i.Save_TiquetePos(ntext)
                i.LocalAnswer = ntexID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        ElseIf NroPosPlat = 3 Then
            ' Transfers pass an empty phone to VerificarPagosMain; the rest of the reply handling
            ' matches the mobile payment check.
            Dim i As New Merchan_novared
            Dondeestoy = 1

            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Transferencia " & lpublicKeyID
            Me.Refresh()

            Dim resultBack As String = i.VerificarPagosMain(txtmonto.Text, DevMonedaID(cmbmoneda.Text), lpublicKeyID, txtref.Text, OperadorDiariodeTurno, "", "", "", "")

            ' The appended "|" again guarantees that index 1 exists.
            Dim splitGet = Split(resultBack & "|", "|")
            Dim xErr As Integer = Val(splitGet(0))
            Dim strMyErr As String = splitGet(1)
            'splitGet(2) y splitGet(3) aun no definidos

            Dim BoolRdyMercha As Boolean = False
            If xErr = 201 Then BoolRdyMercha = True
            If xErr = 200 Then BoolRdyMercha = True 'CONFIRMED
            If BoolRdyMercha Then
                If i.AdministraResultadoConsulta(strMyErr) Then
                    Dim tiquet As String = "VERIFICACIÓN DE PAGO|" + i.LocalAnswer
                    Dim tiquetID = i.Save_TiquetePos(tiquet)
                    tresullt = "201" + "|" + tiquetID + "|" + tiquet
                Else
                    tresullt = i.PreparaErrAnswer(xErr, strMyErr)
                End If
            Else
                tresullt = i.PreparaErrAnswer(xErr, strMyErr)
            End If
            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        ElseIf NroPosPlat = 5 Then
            ' Platform 5 transfer: no phone is sent. The payer is identified by cédula and the two
            ' bank codes.
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1

            Dim i As New Merchan_sitef
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Transferencia..."
            Me.Refresh()

            Dim fdate As Date = date1.Value
            Dim ParamsEndPoint As New Text.StringBuilder

            ParamsEndPoint.Clear()

            Dim AdresaGet() As String = Split(addresmain, "|")
            Dim mainlogin As String = AdresaGet(0)
            Dim mainpass As String = AdresaGet(1)
            Dim mainidbra As String = AdresaGet(2)
            Dim mainidstall As String = AdresaGet(3)

            Dim NewCorreo As New Correo
            Dim tokenmd5 As String = NewCorreo.GenerarMD5(mainpass)


            ' The type letter is joined to the cédula and sent as origenDni, for example
            ' "V12345678".
            Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"

            ParamsEndPoint.Append("{""" + "username" + """:""" + mainlogin + """,")
            ParamsEndPoint.Append("""" + "token" + """:""" + tokenmd5 + """,")
            ParamsEndPoint.Append("""" + "idBranch" + """:""" + mainidbra + """,")
            ParamsEndPoint.Append("""" + "codeStall" + """:""" + mainidstall + """,")
            ParamsEndPoint.Append("""" + "amount" + """:""" + PrepararMontosDBLparaDB(nMont) + """,")
            ' Only the last eight characters of the reference are sent: "1234567890" becomes
            ' "34567890", and shorter text goes unchanged.
            ParamsEndPoint.Append("""" + "paymentReference" + """:""" + Strings.Right(txtref.Text, 8) + """,")
            ParamsEndPoint.Append("""" + "origenDni" + """:""" + nLet + TxtcedulaPM.Text + """,")
            ParamsEndPoint.Append("""" + "receivingBank" + """:""" & Val(Strings.Left(CmbBankReceive.Text, 4)) & """,")
            ParamsEndPoint.Append("""" + "origenbank" + """:""" & Val(Strings.Left(cmbBancoEmisor.Text, 4)) & """,")
            ParamsEndPoint.Append("""" + "trxDate" + """:""" & fdate.Year & "-" + Format(fdate.Month, "00") + "-" + Format(fdate.Day, "00") & """}")


            ' Uses the getTrfSitef path with the same password argument as the other platform 5
            ' calls.
            Dim resultstaffP2P = i.Set_PreparaEndPontSitef(ParamsEndPoint.ToString, mainpass, "sitefAuth/getTrfSitef")

            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            If i.AdministraResultadosP2P(0, resultstaffP2P) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If


            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ScreenLocal As String = i.LocalAnswer
                Dim SplitxLocal() As String = Split(i.LocalAnswer, "|")
                ' Adds a "Banco Destino" line from field 13 after the fields the other receipts
                ' show.
                If UBound(SplitxLocal) > 11 Then
                    ScreenLocal = StrDup(26, "=") + "|"
                    ScreenLocal += "  SITEF de Venezuela|"
                    ScreenLocal = ScreenLocal + StrDup(26, "=") + "|"
                    ScreenLocal = ScreenLocal + "Estatus: " + SplitxLocal(0) + "|"
                    ScreenLocal = ScreenLocal + "Fecha: " + SplitxLocal(10) + "|"
                    ScreenLocal = ScreenLocal + "Moneda: " + SplitxLocal(12) + " " + SplitxLocal(11) + "|"
                    ScreenLocal = ScreenLocal + "Referencia: " + SplitxLocal(2) + "|"
                    ScreenLocal = ScreenLocal + "Tipo Trans: " + SplitxLocal(3) + " " + SplitxLocal(5) + "|"
                    ScreenLocal = ScreenLocal + "authorization_code: " + SplitxLocal(6) & "|"
                    ScreenLocal = ScreenLocal + "Inv_Number: " + SplitxLocal(4) & "|"
                    ScreenLocal = ScreenLocal + "Banco Destino: " + SplitxLocal(13) & "|"
                End If
                ' The ticket header marks this as a transfer check, so the caller can tell the two
                ' ticket kinds apart.
                Dim ntext As String = "CHECK TRANSFERENCIAS|" + ScreenLocal
                Dim TiketID = i.Save_TiquetePos(ntext, 0)
                i.LocalAnswer = TiketID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        End If
        ' The form always closes after the request or when no platform branch matched.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Validates a mobile payment. It has the same four platform branches as PagoMovilCheck; only
    ''' the platform 1 path, the platform 5 ticket header and its receipt fields differ.
    ''' </summary>
    Sub PagoMovilValidate()
        If NroPosPlat = 1 Then
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1
            Dim i As New Merchan_instapago
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Pago Movil..."
            Me.Refresh()

            Dim fdate As Date = date1.Value
            Dim ParamsEndPoint As New Text.StringBuilder
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text

            ParamsEndPoint.Clear()
            ' Platform 1 calls validatepayment instead of GetPayment. Every parameter is built
            ' exactly as in PagoMovilCheck.
            ParamsEndPoint.Append("v2/Payments/p2p//validatepayment?")
            ParamsEndPoint.Append("KeyId=" + lKeyID + "&")
            ParamsEndPoint.Append("PublicKeyId=" + lpublicKeyID + "&")
            ParamsEndPoint.Append("reference=" + txtref.Text + "&")
            ParamsEndPoint.Append("phonenumberclient=0058" + cphone + "&")
            Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"
            ParamsEndPoint.Append("clientid=" + nLet + TxtcedulaPM.Text + "&")
            ParamsEndPoint.Append("bank=" + cmbBancoEmisor.Text.Substring(0, 4) + "&")
            ParamsEndPoint.Append("date=" & fdate.Year & "-" + Format(fdate.Month, "00") + "-" + Format(fdate.Day, "00") + "&")
            ParamsEndPoint.Append("receiptbank=" + Strings.Left(CmbBankReceive.Text, 4) + "&")
            ParamsEndPoint.Append("amount=" + Replace(nMont, ",", ".", , , CompareMethod.Binary))


            Dim resultstaff = i.Set_GetStaff(ParamsEndPoint.ToString)
            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            If i.AdministraResultados(resultstaff) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If


            ' Needs at least eight fields in LocalAnswer, as in the other platform 1 branches.
            Dim splitlocalans = Split(i.LocalAnswer, "|")
            Dim Cbankdest As Integer = Val(splitlocalans(7))


            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ntext As String = "PAGO MOVIL|" + i.LocalAnswer
                Dim ntexID = i.Save_TiquetePos(ntext)
                i.LocalAnswer = ntexID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        ElseIf NroPosPlat = 3 Then
            Dim i As New Merchan_novared
            Dondeestoy = 1

            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Pago " & lpublicKeyID
            Me.Refresh()

            Dim pcelular As String = "0058" & Mid(cmbprecel.Text, 2) & txtcel.Text
            ' Same call as PagoMovilCheck's platform 3 branch, including the "0058"-prefixed
            ' phone.
            Dim resultBack As String = i.VerificarPagosMain(txtmonto.Text, DevMonedaID(cmbmoneda.Text), lpublicKeyID, txtref.Text, OperadorDiariodeTurno, pcelular, "", "", "")
            'devolver e0|
            Dim splitGet = Split(resultBack & "|", "|")
            Dim xErr As Integer = Val(splitGet(0))
            Dim strMyErr As String = splitGet(1)
            'splitGet(2) y splitGet(3) aun no definidos

            Dim BoolRdyMercha As Boolean = False
            If xErr = 201 Then BoolRdyMercha = True
            If xErr = 200 Then BoolRdyMercha = True 'CONFIRMED
            If BoolRdyMercha Then
                If i.AdministraResultadoConsulta(strMyErr) Then
                    Dim tiquet As String = "VERIFICACIÓN DE PAGO|" + i.LocalAnswer
                    Dim tiquetID = i.Save_TiquetePos(tiquet)
                    tresullt = "201" + "|" + tiquetID + "|" + tiquet
                Else
                    tresullt = i.PreparaErrAnswer(xErr, strMyErr)
                End If
            Else
                tresullt = i.PreparaErrAnswer(xErr, strMyErr)
            End If
            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        ElseIf NroPosPlat = 5 Then
            ' Platform 5 posts the same getBusquedaSitef body as PagoMovilCheck. The result
            ' differs only in the receipt fields and the "CHECK PAGO MOVIL" header.
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1
            Dim i As New Merchan_sitef
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Pago Movil..."
            Me.Refresh()

            Dim fdate As Date = date1.Value
            Dim ParamsEndPoint As New Text.StringBuilder
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text

            ParamsEndPoint.Clear()

            ' As before, addresmain needs at least four "|" parts.
            Dim AdresaGet() As String = Split(addresmain, "|")
            Dim mainlogin As String = AdresaGet(0)
            Dim mainpass As String = AdresaGet(1)
            Dim mainidbra As String = AdresaGet(2)
            Dim mainidstall As String = AdresaGet(3)

            Dim NewCorreo As New Correo
            Dim tokenmd5 As String = NewCorreo.GenerarMD5(mainpass)

            ParamsEndPoint.Append("{""" + "username" + """:""" + mainlogin + """,")
            ParamsEndPoint.Append("""" + "token" + """:""" + tokenmd5 + """,")
            ParamsEndPoint.Append("""" + "idBranch" + """:""" + mainidbra + """,")
            ParamsEndPoint.Append("""" + "codeStall" + """:""" + mainidstall + """,")
            ParamsEndPoint.Append("""" + "amount" + """:""" + PrepararMontosDBLparaDB(nMont) + """,")
            ParamsEndPoint.Append("""" + "paymentReference" + """:""" + txtref.Text + """,")
            ParamsEndPoint.Append("""" + "telefonoDebito" + """:""" + "58" + cphone + """,")
            ParamsEndPoint.Append("""" + "origenbank" + """:""" & Val(Strings.Left(cmbBancoEmisor.Text, 4)) & """,")
            ParamsEndPoint.Append("""" + "invoiceNumber" + """:""" + OrderNumber + """,")
            ParamsEndPoint.Append("""" + "receivingBank" + """:""" & Val(Strings.Left(CmbBankReceive.Text, 4)) & """,")
            ParamsEndPoint.Append("""" + "destinationMobileNumber" + """:""" + "58" + txtceldestino.Text + """,")
            ParamsEndPoint.Append("""" + "trxDate" + """:""" & fdate.Year & "-" + Format(fdate.Month, "00") + "-" + Format(fdate.Day, "00") & """}")

            Dim resultstaffP2P = i.Set_PreparaEndPontSitef(ParamsEndPoint.ToString, mainpass, "sitefAuth/getBusquedaSitef")

            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            If i.AdministraResultadosP2P(0, resultstaffP2P) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If


            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ScreenLocal As String = i.LocalAnswer
                Dim SplitxLocal() As String = Split(i.LocalAnswer, "|")
                ' Field 6 is printed as authorization_code and field 4 as Inv_Number, instead of
                ' the destination bank lines PagoMovilCheck shows.
                If UBound(SplitxLocal) > 11 Then
                    ScreenLocal = StrDup(26, "=") + "|"
                    ScreenLocal += "  SITEF de Venezuela|"
                    ScreenLocal = ScreenLocal + StrDup(26, "=") + "|"
                    ScreenLocal = ScreenLocal + "Estatus: " + SplitxLocal(0) + "|"
                    ScreenLocal = ScreenLocal + "Fecha: " + SplitxLocal(10) + "|"
                    ScreenLocal = ScreenLocal + "Moneda: " + SplitxLocal(12) + " " + SplitxLocal(11) + "|"
                    ScreenLocal = ScreenLocal + "Referencia: " + SplitxLocal(2) + "|"
                    ScreenLocal = ScreenLocal + "Tipo Trans: " + SplitxLocal(3) + " " + SplitxLocal(5) + "|"
                    ScreenLocal = ScreenLocal + "authorization_code: " + SplitxLocal(6) & "|"
                    ScreenLocal = ScreenLocal + "Inv_Number: " + SplitxLocal(4) & "|"
                End If
                Dim ntext As String = "CHECK PAGO MOVIL|" + ScreenLocal
                Dim TiketID = i.Save_TiquetePos(ntext, 0)
                i.LocalAnswer = TiketID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        ElseIf NroPosPlat = 7 Then
            ' Platform 7 sends the same dictionary to p2p/validate as PagoMovilCheck, so both
            ' operations produce the same request.
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1

            Dim i As New Merchan_LatinPagos
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Pago Movil..."
            Me.Refresh()
            Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"

            Dim fdate As Date = date1.Value
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text
            Dim resultstaffP2P As String
            Dim mainpass As String = addresmain
            Dim ncuenta As String = "00000000000000000000"
            Dim pparamars As New Dictionary(Of String, String)
            ' The fixed account string and the culture-formatted date behave as described for
            ' PagoMovilCheck.
            pparamars.Add("cuenta", ncuenta)
            pparamars.Add("banco", Val(Strings.Left(cmbBancoEmisor.Text, 4)))
            pparamars.Add("telefono", "58" + Mid(cmbprecel.Text, 2) + txtcel.Text)
            pparamars.Add("monto", PrepararMontosDBLparaDB(nMont))
            pparamars.Add("referencia", txtref.Text)
            pparamars.Add("fecha", fdate)
            resultstaffP2P = i.Set_PreparaEndPointLatinPagos(pparamars, mainpass, "p2p/validate")

            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            If i.AdministraResultadosP2P(1, resultstaffP2P) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If

            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ScreenLocal As String = i.LocalAnswer
                Dim SplitxLocal() As String = Split(i.LocalAnswer, "|")
                If UBound(SplitxLocal) > 11 Then
                    ScreenLocal = StrDup(26, "=") + "|"
                    ScreenLocal += "  Latin Pagos|"
                    ScreenLocal = ScreenLocal + StrDup(26, "=") + "|"
                    ScreenLocal = ScreenLocal + "Estatus: " + SplitxLocal(0) + "|"
                    ScreenLocal = ScreenLocal + "Fecha: " + SplitxLocal(10) + "|"
                    ScreenLocal = ScreenLocal + "Moneda: " + SplitxLocal(12) + " " + SplitxLocal(11) + "|"
                    ScreenLocal = ScreenLocal + "Referencia: " + SplitxLocal(2) + "|"
                    ScreenLocal = ScreenLocal + "Tipo Trans: " + SplitxLocal(3) + " " + SplitxLocal(5) + "|"
                    ScreenLocal = ScreenLocal + "authorization_code: " & SplitxLocal(6) & "|"
                    ScreenLocal = ScreenLocal + "Inv_Number: " + SplitxLocal(4) & "|"
                End If
                Dim ntext As String = "VALIDAR PAGO MOVIL|" + ScreenLocal
                Dim TiketID = i.Save_TiquetePos(ntext, 0)
                i.LocalAnswer = TiketID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        End If
        ' Closes whether or not a platform branch ran.
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' C2P validation. Only platform 5 does any work; platforms 1 and 3 fall straight through to
    ''' closing, and NMerchantParam keeps whatever the form's Load left in it.
    ''' </summary>
    Sub C2PValidate()

        ' These empty branches send nothing. The caller then reads the empty buffer that Load
        ' cleared.
        If NroPosPlat = 1 Then

        ElseIf NroPosPlat = 3 Then

        ElseIf NroPosPlat = 5 Then
            ' The amount must parse after My_Formati, or this line throws before any request is
            ' made.
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1

            Dim i As New Merchan_sitef
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando C2P..."
            Me.Refresh()

            Dim fdate As Date = date1.Value
            Dim ParamsEndPoint As New Text.StringBuilder
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text

            ParamsEndPoint.Clear()

            ' addresmain needs at least four "|" parts, as in the other platform 5 requests.
            Dim AdresaGet() As String = Split(addresmain, "|")
            Dim mainlogin As String = AdresaGet(0)
            Dim mainpass As String = AdresaGet(1)
            Dim mainidbra As String = AdresaGet(2)
            Dim mainidstall As String = AdresaGet(3)

            Dim NewCorreo As New Correo
            Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"

            Dim tokenmd5 As String = NewCorreo.GenerarMD5(mainpass)
            ParamsEndPoint.Append("{""" + "username" + """:""" + mainlogin + """,")
            ParamsEndPoint.Append("""" + "token" + """:""" + tokenmd5 + """,")
            ParamsEndPoint.Append("""" + "idBranch" + """:""" + mainidbra + """,")
            ParamsEndPoint.Append("""" + "codeStall" + """:""" + mainidstall + """,")
            ParamsEndPoint.Append("""" + "amount" + """:""" + PrepararMontosDBLparaDB(nMont) + """,")
            ' The payer phone is "58" plus the prefix without its zero plus the number, for
            ' example "584141234567".
            ParamsEndPoint.Append("""" + "debitphone" + """:""" + "58" + cphone + """,")
            ParamsEndPoint.Append("""" + "origenbank" + """:""" & Val(Strings.Left(cmbBancoEmisor.Text, 4)) & """,")
            ParamsEndPoint.Append("""" + "receivingBank" + """:""" & Val(Strings.Left(CmbBankReceive.Text, 4)) & """,")
            ' origendni is the type letter plus the cédula, for example "V12345678".
            ParamsEndPoint.Append("""" + "origendni" + """:""" + nLet + TxtcedulaPM.Text & """,")
            ' The OTP comes from the reference box, which PrepararEspacio capped at ten characters
            ' for this operation.
            ParamsEndPoint.Append("""" + "otp" + """:""" + txtref.Text & """,")
            ' The invoice number is the last pair and closes the JSON object.
            ParamsEndPoint.Append("""" + "invoiceNumber" + """:""" + OrderNumber & """}")

            ' Posted to getOtpSitef; this call's result is read with AdministraResultadosP2P using
            ' 0.
            Dim resultstaffP2P = i.Set_PreparaEndPontSitef(ParamsEndPoint.ToString, mainpass, "sitefAuth/getOtpSitef")

            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            If i.AdministraResultadosP2P(0, resultstaffP2P) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If


            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ScreenLocal As String = i.LocalAnswer
                Dim SplitxLocal() As String = Split(i.LocalAnswer, "|")
                ' Same receipt layout as the other platform 5 checks, shown only when more than
                ' twelve fields came back.
                If UBound(SplitxLocal) > 11 Then
                    ScreenLocal = StrDup(26, "=") + "|"
                    ScreenLocal += "  SITEF de Venezuela|"
                    ScreenLocal = ScreenLocal + StrDup(26, "=") + "|"
                    ScreenLocal = ScreenLocal + "Estatus: " + SplitxLocal(0) + "|"
                    ScreenLocal = ScreenLocal + "Fecha: " + SplitxLocal(10) + "|"
                    ScreenLocal = ScreenLocal + "Moneda: " + SplitxLocal(12) + " " + SplitxLocal(11) + "|"
                    ScreenLocal = ScreenLocal + "Referencia: " + SplitxLocal(2) + "|"
                    ScreenLocal = ScreenLocal + "Tipo Trans: " + SplitxLocal(3) + " " + SplitxLocal(5) + "|"
                    ScreenLocal = ScreenLocal + "authorization_code: " + SplitxLocal(6) & "|"
                    ScreenLocal = ScreenLocal + "Inv_Number: " + SplitxLocal(4) & "|"
                End If
                ' Saved with the "C2P CHECK" header and returned after the ticket id.
                Dim ntext As String = "C2P CHECK|" + ScreenLocal
                Dim TiketID = i.Save_TiquetePos(ntext, 0)
                i.LocalAnswer = TiketID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        End If
        ' Runs for every platform, including the empty branches.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Validates a payment identified by an authorization code and sequence number. Only platform 5
    ''' sends a request, to getZelleSitef; every other platform just closes.
    ''' </summary>
    Sub ZelleValidate()

        ' Platforms 1 and 3 send nothing and leave NMerchantParam as cleared at Load.
        If NroPosPlat = 1 Then

        ElseIf NroPosPlat = 3 Then

        ElseIf NroPosPlat = 5 Then
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1

            Dim i As New Merchan_sitef
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Verificando Zelle"
            Me.Refresh()

            Dim fdate As Date = date1.Value
            Dim ParamsEndPoint As New Text.StringBuilder
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text

            ParamsEndPoint.Clear()

            ' addresmain needs at least four "|" parts for the credentials.
            Dim AdresaGet() As String = Split(addresmain, "|")
            Dim mainlogin As String = AdresaGet(0)
            Dim mainpass As String = AdresaGet(1)
            Dim mainidbra As String = AdresaGet(2)
            Dim mainidstall As String = AdresaGet(3)

            Dim NewCorreo As New Correo


            ' The date is formatted once in advance and used as the last pair below.
            Dim strfdate As String = fdate.Year & "-" + Format(fdate.Month, "00") + "-" + Format(fdate.Day, "00")
            Dim tokenmd5 As String = NewCorreo.GenerarMD5(mainpass)
            ParamsEndPoint.Append("{""" + "username" + """:""" + mainlogin + """,")
            ParamsEndPoint.Append("""" + "token" + """:""" + tokenmd5 + """,")
            ParamsEndPoint.Append("""" + "idBranch" + """:""" + mainidbra + """,")
            ParamsEndPoint.Append("""" + "codeStall" + """:""" + mainidstall + """,")
            ParamsEndPoint.Append("""" + "amount" + """:""" + PrepararMontosDBLparaDB(nMont) + """,")
            ' The first four characters of the bank text go through Val here, as in the other
            ' requests.
            ParamsEndPoint.Append("""" + "destinationbank" + """:""" & Val(Strings.Left(cmbBancoEmisor.Text, 4)) & """,")
            ' The authorization code is the reference box text, limited to ten characters for
            ' operation 6.
            ParamsEndPoint.Append("""" + "authorizationcode" + """:""" + txtref.Text & """,")
            ' Uses the prefix-and-number phone with "58" in front, like the other platform 5
            ' requests.
            ParamsEndPoint.Append("""" + "phonenumber" + """:""" + "58" + cphone & """,")
            ParamsEndPoint.Append("""" + "receivingBank" + """:""" & Val(Strings.Left(CmbBankReceive.Text, 4)) & """,")
            ' The sequence number is read from the cédula box, which PrepararEspacio relabels for
            ' operation 6.
            ParamsEndPoint.Append("""" + "sequentialnumber" + """:""" + TxtcedulaPM.Text & """,")
            ParamsEndPoint.Append("""" + "trxdate" + """:""" + strfdate & """}")

            ' Uses the getZelleSitef path with the same credential handling as the other platform
            ' 5 calls.
            Dim resultstaffP2P = i.Set_PreparaEndPontSitef(ParamsEndPoint.ToString, mainpass, "sitefAuth/getZelleSitef")

            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            ' This reply is judged by AdministraResultadosZelle with 0, not
            ' AdministraResultadosP2P.
            If i.AdministraResultadosZelle(0, resultstaffP2P) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If


            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ScreenLocal As String = i.LocalAnswer
                Dim SplitxLocal() As String = Split(i.LocalAnswer, "|")
                ' The receipt is rebuilt only when more than twelve fields came back; otherwise
                ' the raw answer is printed.
                If UBound(SplitxLocal) > 11 Then
                    ScreenLocal = StrDup(26, "=") + "|"
                    ScreenLocal += "  SITEF de Venezuela|"
                    ScreenLocal = ScreenLocal + StrDup(26, "=") + "|"
                    ScreenLocal = ScreenLocal + "Estatus: " + SplitxLocal(0) + "|"
                    ScreenLocal = ScreenLocal + "Fecha: " + SplitxLocal(10) + "|"
                    ScreenLocal = ScreenLocal + "Moneda: " + SplitxLocal(12) + " " + SplitxLocal(11) + "|"
                    ScreenLocal = ScreenLocal + "Referencia: " + SplitxLocal(2) + "|"
                    ScreenLocal = ScreenLocal + "Tipo Trans: " + SplitxLocal(3) + " " + SplitxLocal(5) + "|"
                    ScreenLocal = ScreenLocal + "authorization_code: " + SplitxLocal(6) & "|"
                    ScreenLocal = ScreenLocal + "Inv_Number: " + SplitxLocal(4) & "|"
                End If
                Dim ntext As String = "C2P CHECK|" + ScreenLocal
                Dim TiketID = i.Save_TiquetePos(ntext, 0)
                i.LocalAnswer = TiketID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        End If
        ' The form closes on every path.
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Sends change to the customer's phone. Platform 1 posts to c2p/change, platform 3 calls
    ''' EnviarVuelto, platform 5 posts setVueltoSitef and platform 7 posts p2p/send. Each writes
    ''' "201|..." on success or an error string to NMerchantParam.
    ''' </summary>
    Sub CambioPagoMovil()

        ' Platform 1 builds a form-style body without the path; Set_PaymentPost receives the path
        ' separately.
        If NroPosPlat = 1 Then

            Dim i As New Merchan_instapago
            ' The amount is normalised and parsed the same way as in the validation methods.
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Ejecutando Cambio por Pago Movil..."
            Me.Refresh()

            Dim fdate As Date = Main.LblFecaja.Text
            Dim ParamsEndPoint As New Text.StringBuilder
            ' Station and operator of the current shift, joined with "-", are added to the order
            ' number below.
            Dim mystringord As String = EstacionDiarioTurno + "-" + OperadorDiariodeTurno


            ParamsEndPoint.Clear()
            ParamsEndPoint.Append("KeyId=" + lKeyID + "&")
            ParamsEndPoint.Append("PublicKeyId=" + lpublicKeyID + "&")
            ParamsEndPoint.Append("phonenumberclient=0058" + Mid(cmbprecel.Text, 2) + txtcel.Text + "&")
            Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"
            ParamsEndPoint.Append("clientid=" + nLet + TxtcedulaPM.Text + "&")
            ParamsEndPoint.Append("bank=" + Strings.Left(cmbBancoEmisor.Text, 4) + "&")
            ParamsEndPoint.Append("amount=" + Replace(nMont, ",", ".", , , CompareMethod.Binary) + "&")
            ' The order number is cut to 21 characters: order "A1000" with station "E01" and
            ' operator "OP7" gives "A1000-E01-OP7", 13 characters, unchanged, while longer
            ' combinations lose their tail.
            ParamsEndPoint.Append("ordernumber=" + Strings.Left(OrderNumber + "-" + mystringord, 21) + "&")
            ParamsEndPoint.Append("receiptbank=" + Strings.Left(CmbBankReceive.Text, 4))

            ' Sent as a POST to v2/Payments/c2p/change rather than as a query.
            Dim resultstaff = i.Set_PaymentPost("v2/Payments/c2p/change", ParamsEndPoint.ToString)
            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            If i.AdministraResultados(resultstaff) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If

            ' LocalAnswer must have at least eight fields here too, or this throws.
            Dim splitlocalans = Split(i.LocalAnswer, "|")
            Dim Cbankdest As Integer = Val(splitlocalans(7))

            'trxPostSucess
            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()
            If EsMyOkP2P Then
                ' The success ticket is headed "CAMBIO EN PAGO MOVIL", the same header platform 3
                ' uses.
                Dim ntext As String = "CAMBIO EN PAGO MOVIL|" + i.LocalAnswer
                Dim ntexID = i.Save_TiquetePos(ntext)
                i.LocalAnswer = ntexID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)

        ElseIf NroPosPlat = 3 Then
            'Cambio por Pago
            Dim i As New Merchan_novared
            ' Platform 3 hands the change to EnviarVuelto instead of building a request.
            Dondeestoy = 1
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Ejecutando Cambio por Pago Movil..."
            Me.Refresh()
            Dim nLet As String = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"
            ' The phone is "0058" plus the prefix without its zero plus the number.
            Dim pcelular As String = "0058" & Mid(cmbprecel.Text, 2) & txtcel.Text
            ' The currency id comes from Mone, not from the currency combo. The bank goes as its
            ' first four characters, not through Val.
            Dim resultBack As String = i.EnviarVuelto(txtmonto.Text, DevMonedaID(Mone.ToString), Strings.Left(cmbBancoEmisor.Text, 4), pcelular, nLet & TxtcedulaPM.Text, OrderNumber)

            'devolver e0|
            Dim splitGet = Split(resultBack & "|", "|")
            ' The reply had "|" appended before splitting, so index 1 always exists.
            Dim xErr As Integer = Val(splitGet(0))
            Dim strMyErr As String = splitGet(1)
            Dim BoolRdyMercha As Boolean = False
            If xErr = 201 Then BoolRdyMercha = True
            If xErr = 200 Then BoolRdyMercha = True 'CONFIRMED
            If BoolRdyMercha Then
                ' Success is confirmed by AdministraResultadoPagoMovil, not the consulta parser
                ' used by the checks.
                If i.AdministraResultadoPagoMovil(strMyErr) Then
                    Dim tiquet As String = "CAMBIO EN PAGO MOVIL|" + i.LocalAnswer
                    Dim tiquetID = i.Save_TiquetePos(tiquet)
                    tresullt = "201" + "|" + tiquetID + "|" + tiquet
                Else
                    ' Failures here return the raw "code|message" pair instead of
                    ' PreparaErrAnswer: a reply of "500|x" stays "500|x".
                    tresullt = xErr & "|" & strMyErr
                End If
            Else
                tresullt = xErr & "|" & strMyErr
            End If

            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        ElseIf NroPosPlat = 5 Then
            ' Platform 5 posts the change to setVueltoSitef with the same credential fields as the
            ' other platform 5 requests.
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1
            Dim i As New Merchan_sitef
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Ejecutando Cambio por Pago Movil..."
            Me.Refresh()

            Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"
            Dim fdate As Date = date1.Value
            Dim ParamsEndPoint As New Text.StringBuilder
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text

            ParamsEndPoint.Clear()

            ' addresmain must have at least four "|" parts.
            Dim AdresaGet() As String = Split(addresmain, "|")
            Dim mainlogin As String = AdresaGet(0)
            Dim mainpass As String = AdresaGet(1)
            Dim mainidbra As String = AdresaGet(2)
            Dim mainidstall As String = AdresaGet(3)

            Dim NewCorreo As New Correo
            Dim tokenmd5 As String = NewCorreo.GenerarMD5(mainpass)
            ParamsEndPoint.Append("{""" + "username" + """:""" + mainlogin + """,")
            ParamsEndPoint.Append("""" + "token" + """:""" + tokenmd5 + """,")
            ParamsEndPoint.Append("""" + "idBranch" + """:""" + mainidbra + """,")
            ParamsEndPoint.Append("""" + "codeStall" + """:""" + mainidstall + """,")
            ' The recipient is identified by type letter plus cédula and by the "58"-prefixed
            ' phone.
            ParamsEndPoint.Append("""" + "destinationId" + """:""" + nLet + TxtcedulaPM.Text + """,")
            ParamsEndPoint.Append("""" + "destinationMobileNumber" + """:""" + "58" + Mid(cmbprecel.Text, 2) + txtcel.Text + """,")
            ' destinationBank is read from the issuing-bank combo and issuingBank from the
            ' receiving-bank combo, each turned into a number by Val.
            ParamsEndPoint.Append("""" + "destinationBank" + """:""" & Val(Strings.Left(cmbBancoEmisor.Text, 4)) & """,")
            ParamsEndPoint.Append("""" + "issuingBank" + """:""" & Val(Strings.Left(CmbBankReceive.Text, 4)) & """,")
            ParamsEndPoint.Append("""" + "invoiceNumber" + """:""" + OrderNumber + """,")
            ' The amount is the last pair and closes the object.
            ParamsEndPoint.Append("""" + "amount" + """:""" + PrepararMontosDBLparaDB(nMont) & """}")
            '[ingresa tu username]
            '[hash]
            '[Id Sucursal]
            '[Id Puesto]
            '[Cedula/Rif del Cliente]
            '[Telefono del Cliente]
            '[ID del Banco destinatario]
            '[bolivares]
            'Response
            'Response OK
            'JSON
            '{
            '"pTraceNumber": 000361,
            '    "pReturnCode": "00",
            '    "pMessage": "APROBADO",
            '    "terminalId": "0",
            '    "pMerchant": "001",
            '    "pAgencia": "0",
            '    "pAvailableBalance": 79774.77,
            '    "pCurrentBalance": 0,
            '    "pLedgerBalance": 0,
            '    "pExchangeRateLedger": 0,
            '    "pExchangeRateCurrency": 0
            '}
            Dim resultstaffP2P = i.Set_PreparaEndPontSitef(ParamsEndPoint.ToString, mainpass, "sitefAuth/setVueltoSitef")

            ' The reply is judged by AdministraResultadosP2P with 1, unlike the platform 5 checks,
            ' which pass 0.
            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            If i.AdministraResultadosP2P(1, resultstaffP2P) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If


            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ScreenLocal As String = i.LocalAnswer
                Dim SplitxLocal() As String = Split(i.LocalAnswer, "|")
                ' Same bordered receipt as the other platform 5 branches, built only when more
                ' than twelve fields came back.
                If UBound(SplitxLocal) > 11 Then
                    ScreenLocal = StrDup(26, "=") + "|"
                    ScreenLocal += "  SITEF de Venezuela|"
                    ScreenLocal = ScreenLocal + StrDup(26, "=") + "|"
                    ScreenLocal = ScreenLocal + "Estatus: " + SplitxLocal(0) + "|"
                    ScreenLocal = ScreenLocal + "Fecha: " + SplitxLocal(10) + "|"
                    ScreenLocal = ScreenLocal + "Moneda: " + SplitxLocal(12) + " " + SplitxLocal(11) + "|"
                    ScreenLocal = ScreenLocal + "Referencia: " + SplitxLocal(2) + "|"
                    ScreenLocal = ScreenLocal + "Tipo Trans: " + SplitxLocal(3) + " " + SplitxLocal(5) + "|"
                    ScreenLocal = ScreenLocal + "authorization_code: " + SplitxLocal(6) & "|"
                    ScreenLocal = ScreenLocal + "Inv_Number: " + SplitxLocal(4) & "|"
                End If
                ' The ticket header here differs slightly from the one platforms 1 and 3 use.
                Dim ntext As String = "CAMBIO PAGO MOVIL|" + ScreenLocal
                Dim TiketID = i.Save_TiquetePos(ntext, 0)
                i.LocalAnswer = TiketID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        ElseIf NroPosPlat = 7 Then
            ' Platform 7 sends the change through p2p/send with a string dictionary.
            Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
            Dondeestoy = 1

            Dim i As New Merchan_LatinPagos
            Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
            lblshow.Text = "Ejecutando Cambio por Pago Movil..."
            Me.Refresh()
            Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
            If nLet = "N" Then nLet = "V"

            Dim fdate As Date = date1.Value
            Dim cphone As String = cmbprecel.Text.Substring(1) + txtcel.Text

            ' addresmain is passed whole as the password argument, as in the other platform 7
            ' branches.
            Dim mainpass As String = addresmain
            ' The name and mail entries are fixed literals, not form input.
            Dim BenefName = "Carlos"
            Dim nenail As String = "beneficiario@correo.example"
            Dim pparamars As New Dictionary(Of String, String)
            pparamars.Add("nombre", BenefName)
            ' Val turns the bank text's first four characters into a number, which is stored as
            ' text without leading zeros.
            pparamars.Add("banco", Val(Strings.Left(cmbBancoEmisor.Text, 4)))
            pparamars.Add("identificacion", nLet + TxtcedulaPM.Text)
            pparamars.Add("telefono", "58" + Mid(cmbprecel.Text, 2) + txtcel.Text)
            ' Every "." is removed from the amount text PrepararMontosDBLparaDB returns, so a text
            ' of 150.00 is sent as 15000.
            pparamars.Add("monto", PrepararMontosDBLparaDB(nMont).Replace(".", ""))
            pparamars.Add("Correo", nenail)
            Dim resultstaffP2P = i.Set_PreparaEndPointLatinPagos(pparamars, mainpass, "p2p/send")

            Dim nLocVR As String = "199|"
            Dim EsMyOkP2P As Boolean = False
            ' The result is read with AdministraResultadosP2P using 1, as in the other platform 7
            ' calls.
            If i.AdministraResultadosP2P(1, resultstaffP2P) Then
                nLocVR = "201|"
                EsMyOkP2P = True
            Else
                nLocVR = "199|"
                EsMyOkP2P = False
            End If

            lblshow.Text = "Proceso Terminado!"
            Me.Refresh()

            If EsMyOkP2P Then
                Dim ScreenLocal As String = i.LocalAnswer
                Dim SplitxLocal() As String = Split(i.LocalAnswer, "|")
                ' Receipt layout matches the platform 7 validation receipts, built only when more
                ' than twelve fields came back.
                If UBound(SplitxLocal) > 11 Then
                    ScreenLocal = StrDup(26, "=") + "|"
                    ScreenLocal += "  Latin Pagos|"
                    ScreenLocal = ScreenLocal + StrDup(26, "=") + "|"
                    ScreenLocal = ScreenLocal + "Estatus: " + SplitxLocal(0) + "|"
                    ScreenLocal = ScreenLocal + "Fecha: " + SplitxLocal(10) + "|"
                    ScreenLocal = ScreenLocal + "Moneda: " + SplitxLocal(12) + " " + SplitxLocal(11) + "|"
                    ScreenLocal = ScreenLocal + "Referencia: " + SplitxLocal(2) + "|"
                    ScreenLocal = ScreenLocal + "Tipo Trans: " + SplitxLocal(3) + " " + SplitxLocal(5) + "|"
                    ScreenLocal = ScreenLocal + "authorization_code: " & SplitxLocal(6) & "|"
                    ScreenLocal = ScreenLocal + "Inv_Number: " & SplitxLocal(4) & "|"
                End If
                Dim ntext As String = "CAMBIO PAGO MOVIL|" + ScreenLocal
                Dim TiketID = i.Save_TiquetePos(ntext, 0)
                i.LocalAnswer = TiketID + "|" + ntext
            End If

            tresullt = nLocVR + i.LocalAnswer
            NMerchantParam.Length = 0
            NMerchantParam.Append(tresullt)
        End If
        ' Closes regardless of which platform branch ran.
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Collects a payment authorised by a customer token. It always uses Merchan_instapago,
    ''' whatever the platform code, and posts to Payments/c2p/collect.
    ''' </summary>
    Sub OtrasCompras()
        ' The amount must parse after My_Formati, or this throws before anything is sent.
        Dim nMont = Decimal.Parse(My_Formati(txtmonto.Text, DecTot, 0))
        Dondeestoy = 1
        Dim i As New Merchan_instapago
        Dim tresullt = i.PreparaErrAnswer(199, "Error No definido")
        lblshow.Text = "Ejecutando Otras Compras o Cobros..."
        Me.Refresh()

        ' The picker is disabled for this operation, so the date is read from the main form's
        ' label. The conversion needs that text to be a parseable date.
        Dim fdate As Date = Main.LblFecaja.Text
        Dim ParamsEndPoint As New Text.StringBuilder


        ParamsEndPoint.Clear()
        ParamsEndPoint.Append("KeyId=" + lKeyID + "&")
        ParamsEndPoint.Append("PublicKeyId=" + lpublicKeyID + "&")
        ' The phone is "0058" plus the prefix without its zero plus the number.
        ParamsEndPoint.Append("phonenumberclient=0058" + Mid(cmbprecel.Text, 2) + txtcel.Text + "&")
        Dim nLet = Strings.Left(cmbpersona.Text.ToUpper, 1)
        If nLet = "N" Then nLet = "V"
        ParamsEndPoint.Append("clientid=" + nLet + TxtcedulaPM.Text + "&")
        ParamsEndPoint.Append("bank=" + Strings.Left(cmbBancoEmisor.Text, 4) + "&")
        ParamsEndPoint.Append("amount=" + Replace(nMont, ",", ".", , , CompareMethod.Binary) + "&")
        ' The order number goes unchanged as invoice_number, and the token from the reference box
        ' is the last field.
        ParamsEndPoint.Append("invoice_number=" + OrderNumber + "&")
        ParamsEndPoint.Append("token=" + txtref.Text)

        ' The path is passed separately from the form-style body.
        Dim resultstaff = i.Set_PaymentPost("Payments/c2p/collect", ParamsEndPoint.ToString)
        Dim nLocVR As String = "199|"
        Dim EsMyOkP2P As Boolean = False
        If i.AdministraResultados(resultstaff) Then
            nLocVR = "201|"
            EsMyOkP2P = True
        Else
            nLocVR = "199|"
            EsMyOkP2P = False
        End If

        ' LocalAnswer must have at least eight fields, as in the other Merchan_instapago branches.
        Dim splitlocalans = Split(i.LocalAnswer, "|")
        Dim Cbankdest As Integer = Val(splitlocalans(7))

        'trxPostSucess
        lblshow.Text = "Proceso Terminado!"
        Me.Refresh()
        If EsMyOkP2P Then
            ' The success ticket is headed "COBROS" and returned after its id.
            Dim ntext As String = "COBROS|" + i.LocalAnswer
            Dim ntexID = i.Save_TiquetePos(ntext)
            i.LocalAnswer = ntexID + "|" + ntext
        End If

        tresullt = nLocVR + i.LocalAnswer
        NMerchantParam.Length = 0
        NMerchantParam.Append(tresullt)
        ' Always closes after writing the result.
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' On platform 3 the cédula box holds a forced "0", so focus starts on the phone number; every
    ''' other platform starts on the cédula.
    ''' </summary>
    Private Sub Tpay_getdatos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If NroPosPlat = 3 Then
            If Dondeestoy = 0 Then txtcel.Focus()
        Else
            TxtcedulaPM.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Enter from the date follows the same skip rules as the other fields: currency if enabled,
    ''' then an editable destination phone, then the receiving bank, then accept.
    ''' </summary>
    Private Sub date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If PanelMoneda.Visible Then
                If cmbmoneda.Enabled Then
                    cmbmoneda.Focus()
                ElseIf PanelTelefonoDestino.Visible Then
                    If Not txtceldestino.ReadOnly Then
                        txtceldestino.Focus()
                    ElseIf PanelBancoReceptor.Visible Then
                        CmbBankReceive.Focus()
                    Else
                        cmdaccept.Focus()
                    End If
                ElseIf PanelBancoReceptor.Visible Then
                    CmbBankReceive.Focus()
                Else
                    cmdaccept.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows or hides the ten input panels in fixed order and shrinks Panel1 and the form by one
    ''' panel height for each hidden panel.
    ''' </summary>
    Sub PreparaModulito(n1 As Boolean, n2 As Boolean, n3 As Boolean, n4 As Boolean, n5 As Boolean, n6 As Boolean, n7 As Boolean, n8 As Boolean, n9 As Boolean, n10 As Boolean)
        PanelTipoCedula.Visible = n1
        PanelCedula.Visible = n2
        PanelMonto.Visible = n3
        PanelBancoEmisor.Visible = n4
        PanelTelef.Visible = n5
        PanelReferencia.Visible = n6
        PanelFechaOp.Visible = n7
        PanelMoneda.Visible = n8
        PanelTelefonoDestino.Visible = n9
        PanelBancoReceptor.Visible = n10
        Dim MCalculoxTotal As Integer = 0
        ' Every panel is assumed to be as tall as PanelTipoCedula. With a height of 40 and two
        ' hidden panels, both Panel1 and the form lose 80.
        Dim AjustePanel As Integer = PanelTipoCedula.Height
        If Not n1 Then MCalculoxTotal += AjustePanel
        If Not n2 Then MCalculoxTotal += AjustePanel
        If Not n3 Then MCalculoxTotal += AjustePanel
        If Not n4 Then MCalculoxTotal += AjustePanel
        If Not n5 Then MCalculoxTotal += AjustePanel
        If Not n6 Then MCalculoxTotal += AjustePanel
        If Not n7 Then MCalculoxTotal += AjustePanel
        If Not n8 Then MCalculoxTotal += AjustePanel
        If Not n9 Then MCalculoxTotal += AjustePanel
        If Not n10 Then MCalculoxTotal += AjustePanel
        ' It subtracts from the current heights, so calling it a second time on the same form
        ' shrinks it again.
        If MCalculoxTotal > 0 Then
            With Panel1
                .Height -= MCalculoxTotal
            End With
            Me.Height -= MCalculoxTotal
        End If
    End Sub

    ''' <summary>
    ''' Enter goes to the receiving bank when that panel is shown, otherwise straight to accept.
    ''' </summary>
    Private Sub txtceldestino_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtceldestino.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If PanelBancoReceptor.Visible Then
                CmbBankReceive.Focus()
            Else
                cmdaccept.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The receiving bank is the last field in the order, so Enter always goes to accept.
    ''' </summary>
    Private Sub CmbBankReceive_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbBankReceive.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmdaccept.Focus()
        End If
    End Sub


    ''' <summary>
    ''' A second handler for the same closing event; it disposes the form, while the other one
    ''' closes the on-screen keyboard.
    ''' </summary>
    Private Sub Tpay_GetdatosPmovil_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Asks MchSePotocols for QR data for the current platform, amount, cédula, destination phone
    ''' and receiving bank, and shows it in Tpay_QrGet.
    ''' </summary>
    Private Sub TlQr_Click(sender As Object, e As EventArgs) Handles TlQr.Click
        Dim vmyceparam As New MchSePotocols
        Dim nmont As Double = 0
        ' A non-numeric amount leaves nmont at 0, so the QR is still requested with a zero amount.
        If IsNumeric(txtmonto.Text) Then nmont = txtmonto.Text
        Dim nQrdat = vmyceparam.ObtenerQR(NroPosPlat, nmont, TxtcedulaPM.Text, txtceldestino.Text, CmbBankReceive.Text)
        Dim Splitdato() As String = Split(nQrdat, "|")
        ' An empty first field means there is no QR to show. Otherwise the answer must have at
        ' least four "|" fields.
        If Splitdato(0) <> "" Then
            ' Field 1 is passed before field 0, followed by the amount and fields 2 and 3; the
            ' dialog is modal.
            Tpay_QrGet.PrepararEspacio(Splitdato(1), Splitdato(0), nmont, Splitdato(2), Splitdato(3))
            Tpay_QrGet.ShowDialog()
        End If

    End Sub

End Class
