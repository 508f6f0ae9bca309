' Collects a cardholder's ID number and account type for a card purchase or void, then sends the
' request to one of two terminal platforms on a BackgroundWorker while a timer fills a timeout
' bar. PrepararEspacios must run before the form is shown. It stores the keys, order number,
' platform (NroPosPlat), device variant (ComplementEquipo) and direction (eldestino), which Load,
' cmdaccept_Click and ProcesarOpciones read later. Accept validates the input, switches to the
' progress panel and starts the worker, whose DoWork calls ProcesarOpciones to pick one of seven
' routines. Each routine ends by writing a result prefixed with "201|" or "199|" into the shared
' NMerchantParam builder and setting TrminarProces, which the timer watches. RunWorkerCompleted
' then closes and disposes the form.
Imports System.Text
Imports System.ComponentModel
Imports System.Threading
Public Class Tpay_GetDatosCard
    ''' <summary>
    ''' Card family chosen in PrepararEspacios: 1 for tipoCard 0 (account list), 2 for tipoCard 1, 3
    ''' for tipoCard 2, 4 for tipoCard 3. It stays unchanged (0 on a fresh form) for any other
    ''' tipoCard, and then cmdaccept_Click only closes the form. A value of 4 switches the waiting
    ''' prompt to the Huella text.
    ''' </summary>
    Private Dondeestoy As Short = 0
    ''' <summary>
    ''' Direction of the operation. A value of 1 routes to the Anula* routines and, on NroPosPlat 5,
    ''' shows and requires the reference box; any other value runs a purchase.
    ''' </summary>
    Private eldestino As Integer = 0
    Private addresmain As String = ""
    ''' <summary>
    ''' keyid1 and keyid2 end up here and are sent as KeyId and PublicKeyId in the form-encoded
    ''' bodies built by CompraCards_Instapago and AnulaCards_Instapago.
    ''' </summary>
    Private lKeyID As String = ""
    Private lpublicKeyID As String = ""
    Private lterminal As String = ""

    Private lKeyWork_suf As String = ""
    ''' <summary>
    ''' Order number from PrepararEspacios. CompraCards_Instapago and CompraCards_InstapagoSW
    ''' overwrite this field when it holds the console marker text, so any later use on the same
    ''' form sees the replacement.
    ''' </summary>
    Private OrderNumber As String = ""
    ''' <summary>
    ''' Runs ProcesarOpciones off the UI thread; WithEvents wires the DoWork and RunWorkerCompleted
    ''' handlers below.
    ''' </summary>
    Private WithEvents ProcesoSegundoPlano As New BackgroundWorker()
    ''' <summary>
    ''' Timeout counters for TmrTimeOut. cmdaccept_Click sets TickTimeOut to 600 and the bar's
    ''' Maximum to match, and each tick raises TickCount by one until it reaches TickTimeOut.
    ''' </summary>
    Private TickCount As Integer = 0
    Private TickTimeOut As Integer = 0
    ''' <summary>
    ''' Set True by each payment routine as soon as the platform reply is in, and again at its end;
    ''' the timer stops counting once it sees True.
    ''' </summary>
    Private TrminarProces As Boolean = False
    ''' <summary>
    ''' Platform selector copied from TipodeVpos. Values 1 and 5 pick the two families of routines
    ''' and their images; any other value shows the third image, and ProcesarOpciones runs nothing
    ''' for it.
    ''' </summary>
    Private NroPosPlat As Byte = 0
    ''' <summary>
    ''' Device variant copied from complementVpos. On NroPosPlat 1, a value of 1 selects the
    ''' routines ending in SW, which post JSON by IP, instead of the ones that work through
    ''' MerchantPOS.Cliente.
    ''' </summary>
    Private ComplementEquipo As Byte = 0
    ''' <summary>
    ''' Reads NroPosPlat to choose the image, so PrepararEspacios must already have run before the
    ''' first Show for the matching picture to appear.
    ''' </summary>
    Private Sub tpay_getdatos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label17.BackColor = MyColorDordaBex
        If NroPosPlat = 1 Then
            PbImage.Image = My.Resources.imginstapago
        ElseIf NroPosPlat = 5 Then
            PbImage.Image = My.Resources.imgsitef
        Else
            PbImage.Image = My.Resources.imgmegasoft
        End If

        ' Empties the shared result builder, so an operation that never reaches a routine (for
        ' example an unhandled NroPosPlat) leaves it empty rather than holding an earlier answer.
        NMerchantParam.Length = 0
    End Sub
    ''' <summary>
    ''' Fills the ID and a read-only amount, copies keyid0 to keyid4 into addresmain, lKeyID,
    ''' lpublicKeyID, lterminal and lKeyWork_suf in that order, and stores the order number and
    ''' selectors. It then sizes the window for Panel1 alone and loads cmbcta with the entries
    ''' allowed for tipoCard.
    ''' </summary>
    Friend Sub PrepararEspacios(tipoCard As Integer, vcedla As String, vmonto As Double, destinoback_ As Short, keyid0 As String, keyid1 As String, keyid2 As String, keyid3 As String, keyid4 As String, NroOrden As String, TipodeVpos As Byte, complementVpos As Byte)

        txtcedula.Text = vcedla
        ' The Double becomes text under the current culture; DoWork converts it back with CDbl, so
        ' both conversions rely on the same culture.
        Txtmonto.Text = vmonto
        Txtmonto.ReadOnly = True
        TxtRef.Text = ""

        TxtRef.Visible = False
        Label1.Visible = False
        NroPosPlat = TipodeVpos
        ' Compact size with only Panel1 visible; cmdaccept_Click enlarges the form to 363 high
        ' when it swaps in Panel2.
        Me.Width = 312
        Me.Height = 185

        Label17.Text = "Detalles Cuenta/Tarjeta"
        Panel1.Visible = True
        Panel2.Visible = False
        Panel1.Height = 79
        addresmain = keyid0
        lKeyID = keyid1
        lpublicKeyID = keyid2
        lterminal = keyid3
        lKeyWork_suf = keyid4
        OrderNumber = NroOrden
        eldestino = destinoback_
        ComplementEquipo = complementVpos

        ' A void on NroPosPlat 5 needs the approval reference. The box is shown and prefilled with
        ' NroOrden, and Panel1 and the form grow by 25 and 28 pixels (79 to 104, 185 to 213) to
        ' fit it.
        If NroPosPlat = 5 And eldestino = 1 Then
            TxtRef.Text = ""
            TxtRef.Visible = True
            Label1.Visible = True
            Panel1.Height = 104
            TxtRef.Text = NroOrden
            Me.Height = 213
        End If

        ' tipoCard picks the list. 0 gives eight account types with Corriente preselected and the
        ' combo enabled; 1 gives only T. Crédito; 2 gives the two international entries; 3 gives
        ' only Biopago. The text chosen here later decides the account codes in every payment
        ' routine.
        Select Case tipoCard
            Case 0
                cmbcta.Items.Clear()
                cmbcta.Items.Add("Ahorro")
                cmbcta.Items.Add("Corriente")
                cmbcta.Items.Add("FAL")
                cmbcta.Items.Add("Alimentación")
                cmbcta.Items.Add("Todoticket")
                cmbcta.Items.Add("Especial")
                cmbcta.Items.Add("Lealtad")
                cmbcta.Items.Add("Otros")
                cmbcta.Text = "Corriente"
                cmbcta.Enabled = True
                Dondeestoy = 1
            Case 1
                cmbcta.Items.Clear()
                cmbcta.Items.Add("T. Crédito")
                cmbcta.Text = "T. Crédito"
                cmbcta.Enabled = False
                Dondeestoy = 2
            ' This case does not touch cmbcta.Enabled, so the combo keeps whatever enabled state
            ' it already had.
            Case 2
                cmbcta.Items.Clear()
                cmbcta.Items.Add("T. Crédito Inter")
                cmbcta.Items.Add("T. Débito Inter")
                cmbcta.Text = "T. Crédito Inter"
                Dondeestoy = 3
            Case 3
                cmbcta.Items.Clear()
                cmbcta.Items.Add("Biopago")
                cmbcta.Text = "Biopago"
                cmbcta.Enabled = False
                Dondeestoy = 4
            ' Any other tipoCard leaves the combo and Dondeestoy as they were.
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Digits, Backspace and Enter pass. Any other key is replaced by Nothing (character 0) so it
    ''' is not typed, which means a leading letter can only come from the text set by
    ''' PrepararEspacios or from pasting. Enter moves to the combo when it can be changed, otherwise
    ''' straight to Accept.
    ''' </summary>
    Private Sub txtcedula_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcedula.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter)

            Case Else
                e.KeyChar = Nothing
        End Select

        If e.KeyChar = Chr(Keys.Enter) Then
            If cmbcta.Enabled = True Then
                cmbcta.Focus()
            Else
                cmdaccept.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' '.' and ',' are first passed to Cambiadecimales and replaced by the character whose code it
    ''' returns. The result must still be a digit, '.', ',', Backspace or Enter to survive the
    ''' filter. Enter moves to the reference box when it is visible.
    ''' </summary>
    Private Sub txtmonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtmonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."

            Case Else
                e.KeyChar = Nothing
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then
            If TxtRef.Visible = True Then
                TxtRef.Focus()
            Else
                cmdaccept.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The reference accepts digits, Backspace and Enter only, and Enter jumps to Accept.
    ''' </summary>
    Private Sub TxtRef_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRef.KeyPress
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter)

            Case Else
                e.KeyChar = Nothing
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdaccept.Focus()
        End If
    End Sub

    Private Sub cmbcta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcta.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmdaccept.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates the input, then swaps to the waiting view and starts the background work. When
    ''' Dondeestoy is 0 the form only closes and disposes; the worker never starts, so
    ''' NMerchantParam stays as Load left it.
    ''' </summary>
    Private Sub cmdaccept_Click(sender As Object, e As EventArgs) Handles cmdaccept.Click
        If Dondeestoy = 1 Or Dondeestoy = 2 Or Dondeestoy = 3 Or Dondeestoy = 4 Then
            Dim ced As String = txtcedula.Text.ToUpper.Trim
            ' A leading non-digit is dropped after ToUpper and Trim, so "v12345678" becomes
            ' "V12345678" and then "12345678". Only one character is removed, so "VE123" still
            ' fails the numeric check below.
            Dim siesletra As String = Strings.Left(ced, 1)
            If ced <> "" AndAlso Not IsNumeric(siesletra) Then
                txtcedula.Text = ced.Substring(1)
            End If
            If Not IsNumeric(txtcedula.Text) Then
                MsgBox("¡Número de Cédula Inválido!", MsgBoxStyle.Exclamation, "Datos incompletos")
                Return
            End If
            If cmbcta.Text = "" Then
                MsgBox("Debe seleccionar un tipo de cuenta válida", MsgBoxStyle.Exclamation, "Error en el tipo de Cuenta")
                Return
            End If

            ' Only the NroPosPlat 5 void sends the reference (AnulaCards_Sitef uses it as doc), so
            ' an empty reference is rejected only there.
            If NroPosPlat = 5 Then
                If TxtRef.Text = "" And eldestino = 1 Then
                    MsgBox("Debe Escribir el Numero de referencia de aprobación para anular", MsgBoxStyle.Exclamation, "Falta la referencia")
                    Return
                End If

            End If

            ' Accept is disabled before the worker starts, because calling RunWorkerAsync on a
            ' busy BackgroundWorker throws InvalidOperationException.
            Panel1.Visible = False
            cmdaccept.Enabled = False
            Panel2.Visible = True
            cmdaccept.Enabled = False
            If Dondeestoy = 4 Then
                Lblshow.Text = "Coloque su Huella"
            Else
                Lblshow.Text = "Inserte Chip"
            End If
            Panel2.Location = Panel1.Location
            Me.Height = 363
            Me.Width = 310
            Me.Refresh()

            ' The timeout is 600 timer ticks; how long that takes depends on TmrTimeOut.Interval.
            TickCount = 0
            TickTimeOut = 600
            Pb1.Maximum = TickTimeOut
            ' The date and account type are copied into labels because DoWork reads its inputs
            ' from these controls' Text. LblLafecha is later converted to a DateTime by the
            ' NroPosPlat 5 routines.
            LblLafecha.Text = Main.LblFecaja.Text
            lbltipocompleta.Text = cmbcta.Text


            TmrTimeOut.Enabled = True
            ProcesoSegundoPlano.RunWorkerAsync()
        Else
            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Card-present purchase through MerchantPOS. It maps the account text to a code, builds a
    ''' Merchant for the amount, lets Cliente produce a data block, and posts that block with the
    ''' keys and cardholder ID. The server reply then goes back to Cliente. The loop runs at most
    ''' twice: a second pass happens only when the first block fails with code "81" and IniciarConf
    ''' returns True.
    ''' </summary>
    Public Sub CompraCards_Instapago(ecedul As String, eTipo As String, eMonto As Double, efererencia As String)
        Dim myApi As New Merchan_instapago
        Dim TipoCta As Integer = 0
        If eTipo = "T. Crédito" Then
            TipoCta = 3
        ElseIf eTipo = "Ahorro" Then
            TipoCta = 0
        ElseIf eTipo = "Corriente" Then
            TipoCta = 1
        ElseIf eTipo = "FAL" Then
            TipoCta = 2
        ElseIf eTipo = "Alimentación" Then
            TipoCta = 4
        ElseIf eTipo = "Todoticket" Then
            TipoCta = 5
        ElseIf eTipo = "Especial" Then
            TipoCta = 6
        ElseIf eTipo = "Lealtad" Then
            TipoCta = 7
        Else
            TipoCta = 8
        End If
        Dim montolocal As Decimal
        Dim respuestaPlato As MerchantPOS.Objetos.DataBlockInstaPago
        Dim cliente As MerchantPOS.POS.Cliente
        Dim merchant As MerchantPOS.Objetos.Merchant
        Dim elcvv As String
        Dim eltransid As Integer
        Dim Pay52 As String
        Dim ReintentoCVV As Byte
        eltransid = 0
        While True
            ' Code 3 is credit; every other account code shows the "Ingrese Clave" prompt after a
            ' 200 ms pause.
            If TipoCta <> 3 Then
                System.Threading.Thread.Sleep(200)
                MostrarInformacion("¡Ingrese Clave al Indicar!")
            End If
            ' My_Formati rounds the amount to DecTot decimals, and the result is parsed back under
            ' the current culture, so its output must be something Decimal.Parse accepts.
            montolocal = Decimal.Parse(My_Formati(eMonto, DecTot, 0))

            respuestaPlato = New MerchantPOS.Objetos.DataBlockInstaPago()
            cliente = New MerchantPOS.POS.Cliente
            merchant = New MerchantPOS.Objetos.Merchant
            ' Only amount and account code vary. Card number and expiry are left empty and the
            ' terminal is fixed to eight zeros.
            With merchant
                .Expiracion = String.Empty
                .Monto = montolocal
                .MontoAdicional = 0
                .Operacion = 1
                .Tarjeta = String.Empty
                .Terminal = "00000000"
                .TipoCuenta = TipoCta
            End With

            respuestaPlato = cliente.GenerarPaquetePresente(merchant)
            elcvv = "000"
            ReintentoCVV = 0
            ' When banda is False after GenerarPaquetePresente, the empaque dialog asks for a CVV
            ' up to three times, reading this form's Tag after each try. The last Tag value is
            ' kept, so the "000" default survives only when banda is True.
            If merchant.banda = False Then

                Do
                    empaque.myWay(3)
                    empaque.Text = "Ingrese el Numero CVV"
                    empaque.ShowDialog()
                    ReintentoCVV = ReintentoCVV + 1
                    elcvv = Tag
                Loop Until elcvv <> "" Or ReintentoCVV = 3
            End If
            ' A console purchase carries the marker text instead of an order number. It is
            ' replaced by GenerarNumeroAleatorioEntre(100, 1000) and stored in the field, so a
            ' retry pass reuses the same number.
            If OrderNumber = "Pago - Compra desde consola" Then
                OrderNumber = GenerarNumeroAleatorioEntre(100, 1000)
            End If


            ' Default answer that remains if no later branch overwrites Pay52; it is what gets
            ' published when IniciarConf returns False.
            Pay52 = myApi.PreparaErrAnswer(199, "Error No definido")
            Dim code As String = respuestaPlato.CodigoRespuesta
            Dim mjs As String = respuestaPlato.Mensaje
            If respuestaPlato.Exito Then
                MostrarInformacion("Procesando...")
                Dim fpayment As String = (EstacionDiarioTurno + "-") + OperadorDiariodeTurno
                Dim GetHO As String = respuestaPlato.Paquete
                Dim jsonrq As New StringBuilder
                jsonrq.Clear()
                ' The body is key=value pairs joined by '&', and each value is appended exactly as
                ' it is. CardHolder, ExpirationDate, StatusId and IP are fixed text.
                jsonrq.Append("KeyId=" + Me.lKeyID + "&")
                jsonrq.Append("PublicKeyId=" + Me.lpublicKeyID + "&")
                jsonrq.Append("CardHolder=TARJETAHABIENTE&")
                jsonrq.Append("CardHolderId=" + ecedul + "&")
                jsonrq.Append("CVC=" + elcvv + "&")
                jsonrq.Append("ExpirationDate=05/2058&")
                jsonrq.Append("StatusId=2&")
                jsonrq.Append("IP=127.0.0.1&")
                ' Description keeps the first 21 characters of "station-operator". For example,
                ' "CAJA01" and "OP7" give "CAJA01-OP7" unchanged, while longer pairs are cut at
                ' 21.
                jsonrq.Append("Description=" + Strings.Left(fpayment, 21) + "&")
                jsonrq.Append("OrderNumber=" + OrderNumber + "&")
                jsonrq.Append("DataBlock=" + GetHO + "")
                Dim ResultH As Boolean = False
                Dim MSJjson As String = myApi.Set_PaymentPost("pos", jsonrq.ToString)
                Dim ks As Integer = 0
                Pay52 = "199|"
                ' Raised as soon as the reply is in, so the timer stops counting while the card is
                ' finished off below.
                TrminarProces = True
                ' AdministraResultados decides the 201/199 prefix and fills myApi.LocalAnswer,
                ' whose pipe-separated fields are split next.
                If myApi.AdministraResultados(MSJjson) Then
                    ResultH = True
                    Pay52 = "201|"
                Else
                    ResultH = False
                    Pay52 = "199|"

                End If
                ' Field 7 is read below, so LocalAnswer must split into at least eight parts.
                ' Otherwise indexing throws on the worker thread, and RunWorkerCompleted reports
                ' it as an error.
                Dim arraw As String() = Split(myApi.LocalAnswer, "|")
                ''respuesta|mensaje|nrocontrol|Numeroref|autorizacionInt|lote|nrodeposito|Montodeposito|NroOrden|aqui6|aqui7|aqui8

                Dim caxref As Integer = Val(arraw(7))

                ' The reply goes back to Cliente together with the original data block. obres is
                ' declared As Object, so Exito and the Paquete members are resolved at run time
                ' and their casing does not matter.
                Dim obres As Object = cliente.ProcesarRespuesta(GetHO, MSJjson)

                MostrarInformacion("Retire la Tarjeta!!!")
                ' If Cliente rejects the real reply, a fixed refusal JSON (success false, code
                ' "403", responsecode "05") is handed to it instead. If that is rejected too, the
                ' user is told to reconnect the PinPad.
                If obres.Exito = False Then
                    Dim MSJjsonErr As String = "{" & vbCrLf _
                        & "    ""success"": false," & vbCrLf _
                        & "    ""message"": ""ERROR EN RECPECIOIN DE DATOS""," & vbCrLf _
                        & "    ""id"": ""2f9c02bf-0069-4748-ac05-01f8b3c1b110""," & vbCrLf _
                        & "    ""code"": ""403""," & vbCrLf _
                        & "    ""reference"": ""000028""," & vbCrLf _
                        & "    ""voucher"": null," & vbCrLf _
                        & "    ""ordernumber"": null," & vbCrLf _
                        & "    ""sequence"": null," & vbCrLf _
                        & "    ""approval"": null," & vbCrLf _
                        & "    ""lote"": null," & vbCrLf _
                        & "    ""responsecode"": ""05""," & vbCrLf _
                        & "    ""deferred"": false," & vbCrLf _
                        & "    ""datetime"": ""3-12-2018 2:26:29 PM""," & vbCrLf _
                        & "    ""amount"": ""0.00""," & vbCrLf _
                        & "    ""authid"": ""5F2A0209375F34F05C074DB79879457CF002C1D9D7EC8DA9A4DE6C68E41736232E66B4566B2179BE60D7737912C1107331502441BD39E22C26C9BBB70BB3342F83CC410687E9391849E420A3E2C4CBDC58627C10FA0839CB32D351CF1349FBA63CDC39399D2E18022DF40CC534D6316F436458949743E36803C188A75DC5595FAFDFAE028E2AD5DA2443FB7B""" & vbCrLf _
                        & "}"
                    obres = cliente.ProcesarRespuesta(GetHO, MSJjsonErr)
                    If obres.Exito = False Then
                        MsgBox("Error al enviar al Pinpad la información de respuesta", MsgBoxStyle.Exclamation, "Desconecte y conecte de nuevo el PinPad")
                    End If
                Else
                    ' On success a receipt record is built: "COMPRA", the reply's Paquete fields
                    ' in a fixed order, then caxref, each followed by '|'. Save_TiquetePos
                    ' receives it, and its return value is placed in front of the record in
                    ' LocalAnswer.
                    Dim strOk As String = "COMPRA|" &
                                            obres.paquete.message & "|" &
                                            obres.Paquete.id & "|" &
                                            obres.Paquete.code & "|" &
                                            obres.Paquete.reference & "|" &
                                            obres.Paquete.voucher & "|" &
                                            obres.Paquete.ordernumber & "|" &
                                            obres.Paquete.sequence & "|" &
                                            obres.Paquete.approval & "|" &
                                            obres.Paquete.lote & "|" &
                                            obres.Paquete.responsecode & "|" &
                                            obres.Paquete.deferred & "|" &
                                            obres.Paquete.datetime & "|" &
                                            obres.Paquete.amount & "|" &
                                            obres.Paquete.authid & "|" &
                                            obres.Paquete.idmerchant & "|" &
                                            obres.Paquete.terminal & "|" &
                                            obres.Paquete.arqc & "|" &
                                            obres.Paquete.tc & "|" &
                                            obres.Paquete.tvr & "|" &
                                            obres.Paquete.aid & "|" &
                                            obres.Paquete.na & "|" &
                                            obres.Paquete.tsi & "|" &
                                            obres.Paquete.cardnumber & "|" &
                                            obres.Paquete.cardtype & "|" &
                                            obres.Paquete.cardline & "|" &
                                            caxref & "|"
                    Dim straws As String = myApi.Save_TiquetePos(strOk)
                    myApi.LocalAnswer = straws & "|" & strOk

                End If
                ' The published answer is "201|" or "199|" followed by LocalAnswer. When Cliente
                ' rejected the reply, LocalAnswer is whatever AdministraResultados left there.
                Pay52 = Pay52 + myApi.LocalAnswer
                Exit While
            ElseIf code = "81" And eltransid = 0 Then
                If myApi.IniciarConf = False Then
                    Exit While
                Else
                    MostrarInformacion("¡Error al realizar Proceso!")
                End If
                eltransid = eltransid + 1

            Else
                ' Val turns the code text into a number; text that is not numeric becomes 0.
                Pay52 = myApi.PreparaErrAnswer(Val(code), mjs)
                Exit While


            End If


        End While


        ' The result leaves this class only through the shared NMerchantParam builder, which is
        ' emptied first so it holds only this answer.
        NMerchantParam.Length = 0
        NMerchantParam.Append(Pay52)
        TrminarProces = True
    End Sub

    ''' <summary>
    ''' Void counterpart of CompraCards_Instapago. It shares the account mapping, card step, CVV
    ''' prompt, "81" retry and reply handling. The request carries only the keys, Id=OrderNumber and
    ''' the data block, is sent with Set_Delette, and produces a receipt record tagged "ANULACION".
    ''' The order number is used exactly as passed.
    ''' </summary>
    Public Sub AnulaCards_Instapago(ecedul As String, eTipo As String, eMonto As Double, efererencia As String)
        Dim myApi As New Merchan_instapago
        Dim TipoCta As Integer = 0
        If eTipo = "T. Crédito" Then
            TipoCta = 3
        ElseIf eTipo = "Ahorro" Then
            TipoCta = 0
        ElseIf eTipo = "Corriente" Then
            TipoCta = 1
        ElseIf eTipo = "FAL" Then
            TipoCta = 2
        ElseIf eTipo = "Alimentación" Then
            TipoCta = 4
        ElseIf eTipo = "Todoticket" Then
            TipoCta = 5
        ElseIf eTipo = "Especial" Then
            TipoCta = 6
        ElseIf eTipo = "Lealtad" Then
            TipoCta = 7
        Else
            TipoCta = 8
        End If
        Dim montolocal As Decimal
        Dim respuestaPlato As MerchantPOS.Objetos.DataBlockInstaPago
        Dim cliente As MerchantPOS.POS.Cliente
        Dim merchant As MerchantPOS.Objetos.Merchant
        Dim elcvv As String
        Dim eltransid As Integer
        Dim Pay52 As String
        Dim ReintentoCVV As Byte
        eltransid = 0
        While True
            If TipoCta <> 3 Then
                System.Threading.Thread.Sleep(200)
                MostrarInformacion("¡Ingrese Clave al Indicar!")
            End If
            montolocal = Decimal.Parse(My_Formati(eMonto, DecTot, 0))

            respuestaPlato = New MerchantPOS.Objetos.DataBlockInstaPago()
            cliente = New MerchantPOS.POS.Cliente
            merchant = New MerchantPOS.Objetos.Merchant
            With merchant
                .Expiracion = String.Empty
                .Monto = montolocal
                .MontoAdicional = 0
                .Operacion = 1
                .Tarjeta = String.Empty
                .Terminal = "00000000"
                .TipoCuenta = TipoCta
            End With

            respuestaPlato = cliente.GenerarPaquetePresente(merchant)
            elcvv = "000"
            ReintentoCVV = 0
            If merchant.banda = False Then

                Do
                    empaque.myWay(3)
                    empaque.Text = "Ingrese el Numero CVV"
                    empaque.ShowDialog()
                    ReintentoCVV = ReintentoCVV + 1
                    elcvv = Tag
                Loop Until elcvv <> "" Or ReintentoCVV = 3
            End If




            Pay52 = myApi.PreparaErrAnswer(199, "Error No definido")
            Dim code As String = respuestaPlato.CodigoRespuesta
            Dim mjs As String = respuestaPlato.Mensaje
            If respuestaPlato.Exito Then
                MostrarInformacion("Procesando...")
                Dim GetHO As String = respuestaPlato.Paquete

                Dim jsonrq2 As New StringBuilder
                jsonrq2.Clear()
                jsonrq2.Append("KeyId=" + Me.lKeyID + "&")
                jsonrq2.Append("PublicKeyId=" + Me.lpublicKeyID + "&")
                jsonrq2.Append("Id=" + OrderNumber + "&")
                jsonrq2.Append("DataBlock=" + GetHO + "")
                Dim ResultH As Boolean = False
                Dim MSJjson As String = myApi.Set_Delette(jsonrq2.ToString)
                Dim ks As Integer = 0
                ' With an empty reply string this sleeps 30 times 50 ms (about 1.5 s) before going
                ' on; a non-empty reply leaves after one 50 ms pause.
                Do
                    System.Threading.Thread.Sleep(50)
                    ks = ks + 1
                Loop Until MSJjson.Length > 0 Or ks = 30
                Pay52 = "199|"
                TrminarProces = True
                If myApi.AdministraResultados(MSJjson) Then
                    ResultH = True
                    Pay52 = "201|"
                Else
                    ResultH = False
                    Pay52 = "199|"

                End If
                ' As in the purchase, LocalAnswer must split into at least eight parts because
                ' field 7 is read below.
                Dim arraw As String() = Split(myApi.LocalAnswer, "|")
                ''respuesta|mensaje|nrocontrol|Numeroref|autorizacionInt|lote|nrodeposito|Montodeposito|NroOrden|aqui6|aqui7|aqui8

                Dim caxref As Integer = Val(arraw(7))

                Dim obres As Object = cliente.ProcesarRespuesta(GetHO, MSJjson)

                MostrarInformacion("Retire la Tarjeta!!!")
                ' Same fallback as the purchase: the fixed refusal JSON is given to Cliente when
                ' it rejects the real reply.
                If obres.Exito = False Then
                    Dim MSJjsonErr As String = "{" & vbCrLf _
                        & "    ""success"": false," & vbCrLf _
                        & "    ""message"": ""ERROR EN RECPECIOIN DE DATOS""," & vbCrLf _
                        & "    ""id"": ""2f9c02bf-0069-4748-ac05-01f8b3c1b110""," & vbCrLf _
                        & "    ""code"": ""403""," & vbCrLf _
                        & "    ""reference"": ""000028""," & vbCrLf _
                        & "    ""voucher"": null," & vbCrLf _
                        & "    ""ordernumber"": null," & vbCrLf _
                        & "    ""sequence"": null," & vbCrLf _
                        & "    ""approval"": null," & vbCrLf _
                        & "    ""lote"": null," & vbCrLf _
                        & "    ""responsecode"": ""05""," & vbCrLf _
                        & "    ""deferred"": false," & vbCrLf _
                        & "    ""datetime"": ""3-12-2018 2:26:29 PM""," & vbCrLf _
                        & "    ""amount"": ""0.00""," & vbCrLf _
                        & "    ""authid"": ""5F2A0209375F34F05C074DB79879457CF002C1D9D7EC8DA9A4DE6C68E41736232E66B4566B2179BE60D7737912C1107331502441BD39E22C26C9BBB70BB3342F83CC410687E9391849E420A3E2C4CBDC58627C10FA0839CB32D351CF1349FBA63CDC39399D2E18022DF40CC534D6316F436458949743E36803C188A75DC5595FAFDFAE028E2AD5DA2443FB7B""" & vbCrLf _
                        & "}"
                    obres = cliente.ProcesarRespuesta(GetHO, MSJjsonErr)
                    If obres.Exito = False Then
                        MsgBox("Error al enviar al Pinpad la información de respuesta", MsgBoxStyle.Exclamation, "Desconecte y conecte de nuevo el PinPad")
                    End If
                Else
                    ' The receipt record has the same field order as the purchase but is tagged
                    ' "ANULACION".
                    Dim strOk As String = "ANULACION|" &
                                            obres.paquete.message & "|" &
                                            obres.Paquete.id & "|" &
                                            obres.Paquete.code & "|" &
                                            obres.Paquete.reference & "|" &
                                            obres.Paquete.voucher & "|" &
                                            obres.Paquete.ordernumber & "|" &
                                            obres.Paquete.sequence & "|" &
                                            obres.Paquete.approval & "|" &
                                            obres.Paquete.lote & "|" &
                                            obres.Paquete.responsecode & "|" &
                                            obres.Paquete.deferred & "|" &
                                            obres.Paquete.datetime & "|" &
                                            obres.Paquete.amount & "|" &
                                            obres.Paquete.authid & "|" &
                                            obres.Paquete.idmerchant & "|" &
                                            obres.Paquete.terminal & "|" &
                                            obres.Paquete.arqc & "|" &
                                            obres.Paquete.tc & "|" &
                                            obres.Paquete.tvr & "|" &
                                            obres.Paquete.aid & "|" &
                                            obres.Paquete.na & "|" &
                                            obres.Paquete.tsi & "|" &
                                            obres.Paquete.cardnumber & "|" &
                                            obres.Paquete.cardtype & "|" &
                                            obres.Paquete.cardline & "|" &
                                            caxref & "|"
                    Dim straws As String = myApi.Save_TiquetePos(strOk)
                    myApi.LocalAnswer = straws & "|" & strOk

                End If
                Pay52 = Pay52 + myApi.LocalAnswer
                Exit While
            ElseIf code = "81" And eltransid = 0 Then
                If myApi.IniciarConf = False Then
                    Exit While
                Else
                    MostrarInformacion("¡Error al realizar Proceso!")
                End If
                eltransid = eltransid + 1

            Else
                Pay52 = myApi.PreparaErrAnswer(Val(code), mjs)
                Exit While


            End If


        End While


        NMerchantParam.Length = 0
        NMerchantParam.Append(Pay52)
        TrminarProces = True
    End Sub

    ''' <summary>
    ''' Purchase for ComplementEquipo 1. This class does no card step here: a JSON request is posted
    ''' by PostComEnviarByIP("transaction", ...), and AdministraResultadosW turns the reply into
    ''' LocalAnswer. There is no retry loop and no CVV prompt.
    ''' </summary>
    Public Sub CompraCards_InstapagoSW(ecedul As String, eTipo As String, eMonto As Double, efererencia As String)
        Dim myApi As New Merchan_instapago
        Dim TipoCta As Integer = 0
        If eTipo = "T. Crédito" Then
            TipoCta = 3
        ElseIf eTipo = "Ahorro" Then
            TipoCta = 0
        ElseIf eTipo = "Corriente" Then
            TipoCta = 1
        ElseIf eTipo = "FAL" Then
            TipoCta = 2
        ElseIf eTipo = "Alimentación" Then
            TipoCta = 4
        ElseIf eTipo = "Todoticket" Then
            TipoCta = 5
        ElseIf eTipo = "Especial" Then
            TipoCta = 6
        ElseIf eTipo = "Lealtad" Then
            TipoCta = 7
        Else
            TipoCta = 8
        End If
        ' The JSON distinguishes only three account kinds: code 0 is AHORROS, code 1 is CORRIENTE,
        ' and every other code, FAL and Lealtad included, is sent as CREDITO.
        Dim queEs As String = "CREDITO"
        Dim Pay52 As String
        Dim ResultH As Boolean
        If TipoCta = 0 Then
            queEs = "AHORROS"
        ElseIf TipoCta = 1 Then
            queEs = "CORRIENTE"
        End If
        Dim capuralMontoS As String
        ' Both separators are stripped, so an amount formatted as "1.234,50" is sent as the number
        ' 123450. The sent value therefore depends on how many decimals DecTot makes My_Formati
        ' write.
        capuralMontoS = My_Formati(eMonto, DecTot, 0)
        capuralMontoS = Replace(capuralMontoS, ",", "")
        capuralMontoS = Replace(capuralMontoS, ".", "")

        If OrderNumber = "Pago - Compra desde consola" Then
            OrderNumber = GenerarNumeroAleatorioEntre(100, 1000)
        End If
        Dim ref1 As String = EstacionDiarioTurno + "-" + OperadorDiariodeTurno
        Dim jsonrq2 As New StringBuilder
        jsonrq2.Length = 0
        ' The cedula, the order number and the first 21 characters of "station-operator" go
        ' between quotes exactly as they are.
        jsonrq2.Append("{""operacion"":""COMPRA"",""monto"":" + capuralMontoS + ",""tipoCuenta"":""" + queEs + """,""cedula"":""" + ecedul + """,""numeroOrden"":""" + OrderNumber + """,""mensaje"":""" + Strings.Left(ref1, 21) + """" + "}")

        ResultH = False
        MostrarInformacion("Procesando...")

        Pay52 = myApi.PreparaErrAnswer(199, "Error No definido")

        Dim MSJjson As String = myApi.PostComEnviarByIP("transaction", jsonrq2.ToString)

        Pay52 = "199|"
        ' Raised right after the reply so the timer stops counting while the receipt is stored.
        TrminarProces = True
        If myApi.AdministraResultadosW(MSJjson) Then
            ResultH = True
            Pay52 = "201|"
        Else
            ResultH = False
            Pay52 = "199|"

        End If


        ' On success the highest index read is 21, so LocalAnswer must split into at least 22
        ' parts. On failure no index is read, and the raw LocalAnswer is published after "199|".
        Dim arraw As String() = Split(myApi.LocalAnswer, "|")
        ''respuesta|mensaje|nrocontrol|Numeroref|autorizacionInt|lote|nrodeposito|Montodeposito|NroOrden|aqui6|aqui7|aqui8

        MostrarInformacion("Retire la Tarjeta!!!")
        If ResultH Then
            Dim caxref As Integer = Val(arraw(7))

            ' Rearranges LocalAnswer fields into the record given to Save_TiquetePos. The account
            ' kind comes first, then reply fields picked by index, with some repeated (6, 12, 17,
            ' 18, 19) and some positions left empty; caxref sits near the end.
            Dim strOk As String = String.Concat("COMPRA|" + queEs +
                                                "|" + arraw(2) +
                                                "|" + arraw(1) +
                                                "|" + arraw(6) +
                                                "|" + arraw(6) +
                                                "|" + arraw(12) +
                                                "|" + arraw(12) +
                                                "|" + arraw(5) +
                                                "|" + arraw(14) +
                                                "|" + arraw(17) +
                                                "|" + arraw(18) +
                                                "|" + arraw(10) +
                                                "|" + arraw(9) +
                                                "|" + arraw(19) +
                                                "|" + arraw(21) +
                                                "|" + arraw(17) +
                                                "|" + arraw(19) +
                                                "|" + arraw(19) +
                                                "|" + arraw(18) +
                                                "|" + "|" + "|" +
                                                "|" + arraw(15) +
                                                "|" & caxref &
                                                "|" + "|")
            Dim straws As String = myApi.Save_TiquetePos(strOk)
            myApi.LocalAnswer = straws & "|" & strOk
        End If
        Pay52 = Pay52 + myApi.LocalAnswer

        NMerchantParam.Length = 0
        NMerchantParam.Append(Pay52)
        TrminarProces = True
    End Sub
    ''' <summary>
    ''' Void counterpart of CompraCards_InstapagoSW. It uses the same amount and account-kind
    ''' conversion, sends operacion "ANULACION" and passes OrderNumber unchanged. Its receipt reads
    ''' fewer reply fields, up to index 12, so on success LocalAnswer must split into at least 13
    ''' parts.
    ''' </summary>
    Public Sub AnulaCards_InstapagoSW(ecedul As String, eTipo As String, eMonto As Double, efererencia As String)
        Dim myApi As New Merchan_instapago
        Dim TipoCta As Integer = 0
        If eTipo = "T. Crédito" Then
            TipoCta = 3
        ElseIf eTipo = "Ahorro" Then
            TipoCta = 0
        ElseIf eTipo = "Corriente" Then
            TipoCta = 1
        ElseIf eTipo = "FAL" Then
            TipoCta = 2
        ElseIf eTipo = "Alimentación" Then
            TipoCta = 4
        ElseIf eTipo = "Todoticket" Then
            TipoCta = 5
        ElseIf eTipo = "Especial" Then
            TipoCta = 6
        ElseIf eTipo = "Lealtad" Then
            TipoCta = 7
        Else
            TipoCta = 8
        End If
        Dim queEs As String = "CREDITO"
        Dim Pay52 As String
        Dim ResultH As Boolean
        If TipoCta = 0 Then
            queEs = "AHORROS"
        ElseIf TipoCta = 1 Then
            queEs = "CORRIENTE"
        End If
        Dim capuralMontoS As String
        capuralMontoS = My_Formati(eMonto, DecTot, 0)
        capuralMontoS = Replace(capuralMontoS, ",", "")
        capuralMontoS = Replace(capuralMontoS, ".", "")
        Dim ref1 As String = EstacionDiarioTurno + "-" + OperadorDiariodeTurno
        Dim jsonrq2 As New StringBuilder
        jsonrq2.Length = 0
        jsonrq2.Append("{""operacion"":""ANULACION"",""monto"":" + capuralMontoS + ",""tipoCuenta"":""" + queEs + """,""cedula"":""" + ecedul + """,""numeroOrden"":""" + OrderNumber + """,""mensaje"":""" + Strings.Left(ref1, 21) + """" + "}")

        ResultH = False
        MostrarInformacion("Procesando...")
        Pay52 = myApi.PreparaErrAnswer(199, "Error No definido")

        ' Same endpoint and reply parser as the purchase; only the operacion value in the body
        ' differs.
        Dim MSJjson As String = myApi.PostComEnviarByIP("transaction", jsonrq2.ToString)

        Pay52 = "199|"
        TrminarProces = True
        If myApi.AdministraResultadosW(MSJjson) Then
            ResultH = True
            Pay52 = "201|"
        Else
            ResultH = False
            Pay52 = "199|"

        End If


        Dim arraw As String() = Split(myApi.LocalAnswer, "|")
        ''respuesta|mensaje|nrocontrol|Numeroref|autorizacionInt|lote|nrodeposito|Montodeposito|NroOrden|aqui6|aqui7|aqui8

        MostrarInformacion("Retire la Tarjeta!!!")
        If ResultH Then
            Dim caxref As Integer = Val(arraw(7))

            Dim strOk As String = String.Concat("ANULACION|" + queEs +
                                                "|" + "" +
                                                "|" + arraw(1) +
                                                "|" + arraw(5) +
                                                "|" + arraw(6) +
                                                "|" + arraw(12) +
                                                "|" + arraw(12) +
                                                "|" + arraw(5) +
                                                "|" + "|" + "|" +
                                                "|" + arraw(10) +
                                                "|" + arraw(9) +
                                                "|" + "|" + "|" + "|" + "|" + "|" + "|" +
                                                "|" + arraw(11) +
                                                "|" + "|" & caxref &
                                                "|")
            Dim straws As String = myApi.Save_TiquetePos(strOk)
            myApi.LocalAnswer = straws & "|" & strOk
        End If
        Pay52 = Pay52 + myApi.LocalAnswer

        NMerchantParam.Length = 0
        NMerchantParam.Append(Pay52)
        TrminarProces = True
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. CancelAsync throws unless WorkerSupportsCancellation is True, so
    ''' it is set here as soon as the work begins, before the timer can time out.
    ''' CancellationPending is checked only here and once in ProcesarOpciones, so a routine that is
    ''' already running finishes even after a timeout.
    ''' </summary>
    Private Sub ProcesoSegundoPlano_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ProcesoSegundoPlano.DoWork
        Dim bwbtas As BackgroundWorker = CType(sender, BackgroundWorker)
        ProcesoSegundoPlano.WorkerSupportsCancellation = True
        If (ProcesoSegundoPlano.CancellationPending = True) Then
            e.Cancel = True
            Exit Sub
        Else
            ' Inputs are read from the controls' Text, and CDbl parses the amount under the
            ' current culture. e.Result is set, but RunWorkerCompleted does not read it.
            e.Result = CBool(ProcesarOpciones(txtcedula.Text, lbltipocompleta.Text, CDbl(Txtmonto.Text), TxtRef.Text, LblLafecha.Text, bwbtas, e))
        End If
        Exit Sub
    End Sub
    ''' <summary>
    ''' Routes the work. eldestino 1 means void and anything else means purchase. NroPosPlat 1 uses
    ''' the *_Instapago routines, with ComplementEquipo 1 choosing the SW ones. NroPosPlat 5 uses
    ''' the *_Sitef routines, and Biopago text sends a purchase to BioPago_Sitef. For any other
    ''' NroPosPlat nothing runs, so TrminarProces stays False and the timer runs until timeout.
    ''' </summary>
    Private Function ProcesarOpciones(ecedul As String, eTipo As String, eMonto As Double, efererencia As String, nfecha As String, worker As BackgroundWorker, e As DoWorkEventArgs) As Boolean
        If (worker.CancellationPending = True) Then
            e.Cancel = True
            Exit Function
        Else
            If eldestino = 1 Then
                If NroPosPlat = 1 Then
                    If ComplementEquipo = 1 Then
                        AnulaCards_InstapagoSW(ecedul, eTipo, eMonto, efererencia)
                    Else
                        AnulaCards_Instapago(ecedul, eTipo, eMonto, efererencia)
                    End If
                ElseIf NroPosPlat = 5 Then
                    AnulaCards_Sitef(ecedul, eTipo, eMonto, efererencia, nfecha)
                End If
            Else
                If NroPosPlat = 1 Then
                    If ComplementEquipo = 1 Then
                        CompraCards_InstapagoSW(ecedul, eTipo, eMonto, efererencia)
                    Else
                        CompraCards_Instapago(ecedul, eTipo, eMonto, efererencia)
                    End If
                ElseIf NroPosPlat = 5 Then
                    If eTipo = "Biopago" Then
                        BioPago_Sitef(ecedul, eTipo, eMonto, efererencia, nfecha)
                    Else
                        CompraCards_Sitef(ecedul, eTipo, eMonto, efererencia, nfecha)
                    End If
                End If
            End If
        End If

    End Function
    ''' <summary>
    ''' Purchase on NroPosPlat 5. It derives the tipo and tarjeta codes from the account text and
    ''' builds a JSON body for Set_PaymentPostSitef. It then stores a ticket built from field 10 of
    ''' the reply and publishes the result like the other routines.
    ''' </summary>
    Public Sub CompraCards_Sitef(ecedul As String, eTipo As String, eMonto As Double, efererencia As String, Nfechal As String)
        Dim MySitef As New Merchan_sitef


        Dim IsCreditoInternacional As Boolean = False
        Dim TipoCta As Integer = 1 ''debito
        Dim Tartjeta As Integer = 2 '' credito
        Dim tipoPaymenPlato As Byte = 0

        ' Codes sent as tipo/tarjeta: default 1/2; T. Crédito 2/3; T. Crédito Inter 2/3 and T.
        ' Débito Inter 2/4, both with payment mode 2; Ahorro tipo 2, Corriente 1 and Especial 3,
        ' each with tarjeta 2. Any other account text keeps the defaults.
        If eTipo = "T. Crédito" Then
            TipoCta = 2
            Tartjeta = 3
        ElseIf eTipo = "T. Crédito Inter" Then
            TipoCta = 2
            Tartjeta = 3
            tipoPaymenPlato = 2
            IsCreditoInternacional = True
        ElseIf eTipo = "T. Débito Inter" Then
            TipoCta = 2
            Tartjeta = 4
            tipoPaymenPlato = 2
            IsCreditoInternacional = True
        Else
            If eTipo = "Ahorro" Then
                TipoCta = 2

            ElseIf eTipo = "Corriente" Then
                TipoCta = 1

            ElseIf eTipo = "Especial" Then
                TipoCta = 3

            End If

        End If

        Dim MontoDecimal As Decimal = Decimal.Parse(My_Formati(eMonto, DecTot, 0))

        Dim nrotask As Integer = 0

        Dim Pay52 As String = MySitef.PreparaErrAnswer(199, "Error No definido")
        Dim montish As String = ""
        Dim folio As String = "0"
        Dim ope As String = "0"

        Dim capuralMontoS As String


        ' The body's value field comes from PrepararMontosDBLparaDB on the rounded Decimal, not
        ' from the My_Formati text.
        capuralMontoS = PrepararMontosDBLparaDB(MontoDecimal)

        ' Nfechal comes from LblLafecha and must convert to a DateTime under the current culture.
        ' It is written as yyyyMMdd, so month 3 and day 7 become "03" and "07" after the
        ' four-digit year.
        Dim RDate As DateTime = CType(Nfechal, DateTime)
        Dim FormatoFecha As String = RDate.Year.ToString & Format(RDate.Month, "00") & Format(RDate.Day, "00")
        Dim slhora As String = "080513"
        Dim ced As String = ecedul.ToUpper.Trim
        Dim siesletra As String = Strings.Left(ced, 1)
        ' Drops a leading letter the same way cmdaccept_Click does. The cedula is not empty here
        ' because Accept rejects empty text, which matters because Substring(1) throws on an empty
        ' string.
        If Not IsNumeric(siesletra) Then
            ecedul = ced.Substring(1)
        End If
        Dim cedul As String = ecedul


        Dim jsonrq2 As New StringBuilder
        jsonrq2.Length = 0
        jsonrq2.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""sitefFunction"":" + folio + ", ""value"":" + capuralMontoS + ", ""saleInvoice"": """ + OrderNumber + """, ""invoiceDate"": """ + FormatoFecha + """, ""invoiceTime"": """ + slhora + """, ""tarjeta"": """ + Tartjeta.ToString + """, ""cedula"": """ + cedul + """, ""tipo"": """ + TipoCta.ToString + """}")


        ' For the international entries the body is rebuilt with tipo forced to 2.
        If IsCreditoInternacional = True Then
            TipoCta = "2"
            jsonrq2.Length = 0
            jsonrq2.Append("{""continuityFlag"": 0, ""transferBuffer"": """", ""sitefFunction"":" + folio + ", ""value"":" + capuralMontoS + ", ""saleInvoice"": """ + OrderNumber + """, ""invoiceDate"": """ + FormatoFecha + """, ""invoiceTime"": """ + slhora + """, ""tarjeta"": """ + Tartjeta.ToString + """, ""cedula"": """ + cedul + """, ""tipo"": """ + TipoCta.ToString + """}")
        End If

        MostrarInformacion("Siga las Indicaciones...")
        Dim ResultH As Boolean = False
        ' tipoPaymenPlato is the mode passed to Set_PaymentPostSitef: 0 for domestic accounts and
        ' 2 for international ones. BioPago_Sitef passes 3 and AnulaCards_Sitef passes 1.
        Dim MSJjson As String = MySitef.Set_PaymentPostSitef(tipoPaymenPlato, jsonrq2.ToString)
        Dim ks As Integer = 0

        System.Threading.Thread.Sleep(300)
        Pay52 = "199|"
        TrminarProces = True
        If MySitef.AdministraResultados_Cards(MSJjson) Then
            ResultH = True
            Pay52 = "201|"
        Else
            ResultH = False
            Pay52 = "199|"
        End If

        Dim vam As String() = Split(MySitef.LocalAnswer, "|")
        Dim reg1 As String = "Sin Datos"
        ' Field 10 is used only when the split reply has at least 11 parts and that field is not
        ' empty; otherwise the ticket gets "Sin Datos".
        If UBound(vam) > 9 Then
            If vam(10) <> "" Then
                reg1 = vam(10)
            End If
        End If

        MostrarInformacion("Retire la Tarjeta!!!")
        ' LocalAnswer ends up as the Save_TiquetePos return value, '|', "COMPRA|" and then the
        ' original reply fields, so NMerchantParam holds the prefix, the ticket result and the raw
        ' fields in that order.
        Dim preresp As String = "COMPRA|" + MySitef.LocalAnswer

        Dim resp As String = "COMPRA|" + reg1
        Dim straws As String = MySitef.Save_TiquetePos(resp, 0)
        MySitef.LocalAnswer = straws & "|" & preresp
        Pay52 = Pay52 + MySitef.LocalAnswer
        NMerchantParam.Length = 0
        NMerchantParam.Append(Pay52)
        TrminarProces = True
    End Sub

    ''' <summary>
    ''' Purchase for the Biopago entry on NroPosPlat 5. It shares the amount, date and result
    ''' handling of CompraCards_Sitef, but sends an empty tarjeta, tipo fixed at "2", and payment
    ''' mode 3.
    ''' </summary>
    Public Sub BioPago_Sitef(ecedul As String, eTipo As String, eMonto As Double, efererencia As String, Nfechal As String)
        Dim mySitef As New Merchan_sitef
        Dim montolocal As Decimal = Decimal.Parse(My_Formati(eMonto, DecTot, 0))
        Dim nrotask As Integer = 0

        Dim Pay52 As String = mySitef.PreparaErrAnswer(199, "Error No definido")

        Dim capuralMontoS As String


        capuralMontoS = PrepararMontosDBLparaDB(montolocal)

        Dim RDate As DateTime = CType(Nfechal, DateTime)
        Dim FormatoFecha As String = RDate.Year.ToString & Format(RDate.Month, "00") & Format(RDate.Day, "00")
        Dim slhora As String = "080513"
        Dim ced As String = ecedul.ToUpper.Trim
        Dim siesletra As String = Strings.Left(ced, 1)
        ' cmdaccept_Click already removed any leading letter from the ID, so the usual path is the
        ' Else branch: "12345678" becomes "V12345678". Text that still starts with a letter loses
        ' that letter instead.
        If Not IsNumeric(siesletra) Then
            ecedul = ced.Substring(1)
        Else
            ecedul = "V" + ecedul

        End If
        Dim cedul As String = ecedul

        Dim jsonrq2 As New StringBuilder
        jsonrq2.Length = 0
        jsonrq2.Append("{""continuityFlag"": " + 0.ToString + ", ""transferBuffer"": """", ""sitefFunction"":" + 0.ToString + ", ""value"":" + capuralMontoS + ", ""saleInvoice"": """ + OrderNumber + """, ""invoiceDate"": """ + FormatoFecha + """, ""invoiceTime"": """ + slhora + """, ""tarjeta"": """", ""cedula"": """ + cedul + """, ""tipo"": ""2""}")


        MostrarInformacion("Siga las Indicaciones...")

        Dim ResultH As Boolean = False

        Dim caso As Byte = 3

        Dim MSJjson As String = mySitef.Set_PaymentPostSitef(caso, jsonrq2.ToString)

        Dim ks As Integer = 0
        System.Threading.Thread.Sleep(300)

        Pay52 = "199|"
        TrminarProces = True
        If mySitef.AdministraResultados_Cards(MSJjson) Then
            ResultH = True
            Pay52 = "201|"
        Else
            ResultH = False
            Pay52 = "199|"
        End If

        Dim vam As String() = Split(mySitef.LocalAnswer, "|")
        Dim reg1 As String = "Sin Datos"
        If UBound(vam) > 9 Then
            If vam(10) <> "" Then
                reg1 = vam(10)
            End If
        End If

        MostrarInformacion("Retire la Tarjeta!!!")
        Dim preresp As String = "COMPRA|" + mySitef.LocalAnswer

        Dim resp As String = "COMPRA|" + reg1
        Dim straws As String = mySitef.Save_TiquetePos(resp, 0)
        mySitef.LocalAnswer = straws & "|" & preresp
        Pay52 = Pay52 + mySitef.LocalAnswer
        NMerchantParam.Length = 0
        NMerchantParam.Append(Pay52)
        TrminarProces = True
    End Sub


    ''' <summary>
    ''' Signature used to marshal MostrarInformacion onto the UI thread.
    ''' </summary>
    Private Delegate Sub MostrarMensajeSecPlano(ByVal Text As String)
    ''' <summary>
    ''' Called from the payment routines on the worker thread. When the label belongs to another
    ''' thread, it re-enters itself through Me.Invoke, which blocks until the UI thread has set the
    ''' text.
    ''' </summary>
    Private Sub MostrarInformacion(ByVal Texto As String)

        If Me.Lblshow.InvokeRequired Then
            Dim mmh As New MostrarMensajeSecPlano(AddressOf MostrarInformacion)
            Me.Invoke(mmh, New Object() {Texto})

        Else
            Lblshow.Text = Texto
        End If
    End Sub
    ''' <summary>
    ''' Void on NroPosPlat 5. It sends opmenu 3 with the card code, a two-decimal amount, the TxtRef
    ''' reference as doc and the date as ddMMyyyy, using mode 1. The published record is tagged
    ''' "COMPRA" like the purchase routines, and the ticket uses field 10 the same way.
    ''' </summary>
    Public Sub AnulaCards_Sitef(ecedul As String, eTipo As String, eMonto As Double, efererencia As String, nfechal As String)
        Dim mySitef As New Merchan_sitef
        Dim TipoCta As Integer = 0
        Dim Tartjeta As Integer = 1 ''Ahorro

        Dim montolocal As Decimal
        ' tarjeta is 2 for T. Crédito and 1 for every other entry, including the international and
        ' Biopago ones.
        If eTipo = "T. Crédito" Then
            Tartjeta = 2
        Else
            If eTipo = "Ahorro" Then
                TipoCta = 2
            ElseIf eTipo = "Corriente" Then
                TipoCta = 1
            ElseIf eTipo = "Especial" Then
                TipoCta = 3
            End If

        End If
        montolocal = Decimal.Parse(My_Formati(eMonto, DecTot, 0))
        Dim nrotask As Integer = 0

        Dim Pay52 As String = mySitef.PreparaErrAnswer(199, "Error No definido")
        Dim ticket As String = ""
        Dim folio As String = "0"
        Dim ope As String = "0"
        Dim Taprobada As String = CType(Tartjeta, String)
        Dim capuralMontoS As String


        capuralMontoS = PrepararMontosDBLparaDB(montolocal)

        Dim RDate As DateTime = CType(nfechal, DateTime)
        ' Day comes first here: day 7 of month 3 gives "0703" followed by the year, unlike the
        ' yyyyMMdd used in the purchase bodies.
        Dim FormatoFecha As String = Format(RDate.Day, "00") + Format(RDate.Month, "00") + Strings.Right(RDate.Year, 4)
        Dim slhora As String = "080513"
        ' efererencia is TxtRef's text, prefilled with NroOrden by PrepararEspacios, editable by
        ' the user and required non-empty by cmdaccept_Click for this path.
        Dim trace As String = efererencia


        Dim jsonrq As New StringBuilder
        jsonrq.Length = 0

        ' monto is formatted by My_Formati with 2 decimals rather than by PrepararMontosDBLparaDB
        ' as in the purchase bodies.
        jsonrq.Append("{" _
                        & """transferBuffer"": """"" _
                        & ",""continuityFlag"": 0" _
                        & ", ""opmenu"":""3""" _
                        & ",""tarjeta"": """ + CType(Tartjeta, String) + """" _
                        & ", ""monto"": """ + My_Formati(CType(montolocal, Double), 2, 0) + """" _
                        & ", ""doc"": """ + trace + """" _
                        & ", ""fecha"": """ + FormatoFecha + """}")

        MostrarInformacion("Siga instrucciones en el PinPad")
        Dim ResultH As Boolean = False

        Dim MSJjson As String = mySitef.Set_PaymentPostSitef(1, jsonrq.ToString)
        Dim ks As Integer = 0

        Pay52 = "199|"
        TrminarProces = True
        If mySitef.AdministraResultados_Cards(MSJjson) Then
            ResultH = True
            Pay52 = "201|"
        Else
            ResultH = False
            Pay52 = "199|"
        End If

        Dim vam As String() = Split(mySitef.LocalAnswer, "|")
        Dim reg1 As String = "Sin Datos"
        If UBound(vam) > 9 Then
            If vam(10) <> "" Then
                reg1 = vam(10)
            End If
        End If
        MostrarInformacion("Retire la Tarjeta!!!")
        Dim preresp As String = "COMPRA|" + mySitef.LocalAnswer


        Dim resp As String = "COMPRA|" + reg1
        Dim straws As String = mySitef.Save_TiquetePos(resp, 0)
        mySitef.LocalAnswer = straws & "|" & preresp
        Pay52 = Pay52 + mySitef.LocalAnswer
        NMerchantParam.Length = 0
        NMerchantParam.Append(Pay52)
        TrminarProces = True
    End Sub

    ''' <summary>
    ''' Focus can only move to a control once the form is visible, so this is done on Shown rather
    ''' than Load.
    ''' </summary>
    Private Sub tpay_getdatos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtcedula.Focus()
    End Sub

    ''' <summary>
    ''' Advances the bar one step per tick. At the limit it resets the bar, stops itself and
    ''' requests cancellation, and it stops the same way once a routine has set TrminarProces.
    ''' CancelAsync only raises CancellationPending, so RunWorkerCompleted still waits for DoWork to
    ''' return.
    ''' </summary>
    Private Sub TmrTimeOut_Tick(sender As Object, e As EventArgs) Handles TmrTimeOut.Tick

        ' With TickTimeOut 600, ticks 1 to 600 fill the bar, and the 601st tick takes the timeout
        ' branch.
        If TickCount < TickTimeOut Then
            TickCount += 1
            Pb1.Value = TickCount
        Else
            TickCount = 0
            Pb1.Value = 0
            TmrTimeOut.Enabled = False
            If ProcesoSegundoPlano.IsBusy Then
                ProcesoSegundoPlano.CancelAsync() ' Esto cancela el backgroundWork que se Lanzó previamente se lanza con: ProcesoSegundoPlano.RunWorkerAsync() y se logra el cancelleted=True en el evento RunWorkerCompleted
            End If

        End If
        ' Checked on every tick after the counter step, so a finished routine stops the bar at the
        ' next tick whatever the count.
        If TrminarProces Then
            TickCount = 0
            Pb1.Value = 0
            TmrTimeOut.Enabled = False
            If ProcesoSegundoPlano.IsBusy Then
                ProcesoSegundoPlano.CancelAsync() ' Esto cancela el backgroundWork que se Lanzó previamente se lanza con: ProcesoSegundoPlano.RunWorkerAsync() y se logra el cancelleted=True en el evento RunWorkerCompleted
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork returns or throws. e.Error holds any exception from the
    ''' worker, such as a failed date or amount conversion or a missing reply field. e.Cancelled is
    ''' True only when DoWork set e.Cancel. In every case the timer is stopped and the form is
    ''' closed and disposed.
    ''' </summary>
    Private Sub ProcesoSegundoPlano_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ProcesoSegundoPlano.RunWorkerCompleted
        ' Solo el que cancele el proceso(BackgroundWorker) Llamando a: ProcesoSegundoPlano.CancelAsync() van a lograr la propiedad e.Cancelled = True, 
        ' Ciertamente si esta propiedad es pasada a Cancel en el eventoProcesoSegundoPlano_DoWork() se logra que comienza la cancelación del mismo el cual completa luego el evento RunWorkerCompleted 
        If e.Error IsNot Nothing Then
            MsgBox("Proceso cancelado por Error en el proceso", MsgBoxStyle.Exclamation, "Proceso finalizado abruptamente")

        ElseIf e.Cancelled Then
            MsgBox("Proceso cancelado por TimeOut", MsgBoxStyle.Exclamation, "Proceso finalizado abruptamente")

        Else
            ' -- Rsultado de funcion --
        End If

        TmrTimeOut.Enabled = False
        Pb1.Value = 0
        Me.Close()
        Me.Dispose()
    End Sub
End Class
