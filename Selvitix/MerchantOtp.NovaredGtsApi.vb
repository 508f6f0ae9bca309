' Builds the input screen for the operation picked on the merchant form and then runs it, for
' three payment platforms. Each parametros routine reads the operation name in lblfuncion. It then
' resets or locks the amount and extra-parameter boxes and sets their captions and required
' markers. The matching Validaciones routine checks those inputs, calls the amores service and
' reads its reply, a pipe-delimited string whose first field "201" marks success. That result
' drives Anssino, an optional receipt print through ReciboAllPos, and the text shown in txtanswer
' through DevolverRespuestasAnsw. Validation relies on what the parametros routine set up, such as
' the payment-type list and the reset amount.
Imports System
Partial Public Class MerchantOtp
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The three "Validar Pago en" branches differ only in the currency name shown and the currency
    ''' index (0, 1 or 2) given to LlenarComboList. The same index is sent with the payment
    ''' validation, so the combo list and the request stay on the same currency.
    ''' </summary>
    Private Sub Novared_parametros()
        ' The match is exact string equality against "Validar Pago en " plus the Mone text, single
        ' space included. Any other spelling falls to the Else branch, which locks both inputs.
        If lblfuncion.Text = "Validar Pago en " + Mone.ToString Then
            ' Assigning 0 stores the text "0". Validation refuses it as not above zero, so the
            ' user must type an amount before anything is sent.
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = "# REF"
            CMBTipopago.Enabled = True
            LlenarComboList(NroPosPlat, 0)
        ElseIf lblfuncion.Text = "Validar Pago en " + Monex1.ToString Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Monex1.ToString
            Label3.Text = "# REF"
            Label7.Text = "Tipo"
            CMBTipopago.Enabled = True
            LlenarComboList(NroPosPlat, 1)
        ElseIf lblfuncion.Text = "Validar Pago en " + Monex2.ToString Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Monex2.ToString
            Label3.Text = "# REF"
            Label7.Text = "Tipo"
            CMBTipopago.Enabled = True
            LlenarComboList(NroPosPlat, 2)
        ElseIf lblfuncion.Text = "Cambio" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Imprimir Ultimo Voucher" Then
            Label3.Text = ""
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"
        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        Else
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"
        End If
    End Sub

    ''' <summary>
    ''' Payment branches check their inputs in order: numeric amount, amount above zero, a payment
    ''' type other than empty or "No Aplica", then a non-empty reference. The first failure shows a
    ''' message and nothing is sent. Each call to amores returns a pipe-delimited reply that is
    ''' split and tested for "201" in its first field.
    ''' </summary>
    Private Sub NovaRed_Validaciones()

        If lblfuncion.Text = "Validar Pago en " + Mone.ToString Then

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf CMBTipopago.Text = "" Or CMBTipopago.Text = "No Aplica" Then
                MsgBox("Debe escoger el tipo de Pago o Metodo", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Falta el tipo de pago")
            ElseIf txtotroparametro.Text = "" Then
                MsgBox("¡Debe incluir el Número de Referencia!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Falta el numero de referencia")
            Else

                ' Sends the amount and reference as typed text, the operator on shift, currency
                ' index 0 and the chosen payment type, together with a fixed description of the
                ' console origin.
                Dim B1 As String = amores.Validar_PagoMovil(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Validar Pago Moneda Nacional desde consola", 0, CMBTipopago.Text, "")
                Dim OPMBS() As String
                OPMBS = Split(B1, "|")
                ' Example: the reply "201|R1|x" splits into ("201","R1","x"). "201" marks success
                ' and "R1" is printed as "****R1|". Any other first field counts as failure and
                ' nothing is printed. On success the second field is read unconditionally, so such
                ' a reply must carry it.
                If OPMBS(0) = "201" Then
                    Anssino(True)
                    Dim imp As String
                    imp = OPMBS(1)
                    If imp <> "" Then ReciboAllPos("****" + imp + "|")
                Else : Anssino(False)
                End If

                ' The formatted reply is shown on failure as well as on success, so the user
                ' always sees the platform's answer.
                txtanswer.Text = DevolverRespuestasAnsw(OPMBS)

            End If

        ElseIf lblfuncion.Text = "Validar Pago en " + Monex1.ToString Then

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " + Monex1.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " + Monex1.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf CMBTipopago.Text = "" Or CMBTipopago.Text = "No Aplica" Then
                MsgBox("Debe escoger el tipo de Pago o Metodo", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Falta el tipo de pago")
            ElseIf txtotroparametro.Text = "" Then
                MsgBox("¡Debe incluir el Número de Referencia!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Falta el numero de referencia")
            Else

                ' Same flow as the Mone branch but with currency index 1 and a description naming
                ' Monex1.
                Dim B1 As String = amores.Validar_PagoMovil(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Validar Pago en " + Monex1.ToString + " desde consola", 1, CMBTipopago.Text, "")
                Dim OPMBS() As String
                OPMBS = Split(B1, "|")
                If OPMBS(0) = "201" Then
                    Anssino(True)
                    Dim imp As String
                    imp = OPMBS(1)
                    If imp <> "" Then ReciboAllPos("****" + imp + "|")
                Else : Anssino(False)
                End If

                txtanswer.Text = DevolverRespuestasAnsw(OPMBS)
            End If

        ElseIf lblfuncion.Text = "Validar Pago en " + Monex2.ToString Then

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " + Monex2.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " + Monex2.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf CMBTipopago.Text = "" Or CMBTipopago.Text = "No Aplica" Then
                MsgBox("Debe escoger el tipo de Pago o Metodo", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Falta el tipo de pago")
            ElseIf txtotroparametro.Text = "" Then
                MsgBox("¡Debe incluir el Número de Referencia!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Falta el numero de referencia")
            Else

                ' Same flow again with currency index 2, matching the index used for this currency
                ' when the combo was filled.
                Dim B1 As String = amores.Validar_PagoMovil(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Validar Pago en " + Monex2.ToString + " desde consola", 2, CMBTipopago.Text, "")

                Dim OPMBS() As String
                OPMBS = Split(B1, "|")
                If OPMBS(0) = "201" Then
                    Anssino(True)
                    Dim imp As String
                    imp = OPMBS(1)
                    If imp <> "" Then ReciboAllPos("****" + imp + "|")
                Else : Anssino(False)
                End If

                txtanswer.Text = DevolverRespuestasAnsw(OPMBS)
            End If

        ElseIf lblfuncion.Text = "Cambio" Then
            ' Cambio does not check a payment type. It needs an amount above zero and the ID text,
            ' and it sends the Mone text as the currency argument instead of an index.
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtotroparametro.Text = "" Then
                MsgBox("¡Debe incluir el Número de Cédula (V12345678)!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Falta el numero de Cédula")
            Else
                ' The reply is read like the payment replies: "201" first, and any receipt in the
                ' second field.
                Dim B1 As String = amores.Cambio_Cliente(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, Mone.ToString, "")
                Dim OPMBS() As String
                OPMBS = Split(B1, "|")
                If OPMBS(0) = "201" Then
                    Anssino(True)
                    Dim imp As String
                    imp = OPMBS(1)
                    If imp <> "" Then ReciboAllPos("****" + imp + "|")
                Else : Anssino(False)
                End If

                txtanswer.Text = DevolverRespuestasAnsw(OPMBS)

            End If

        ElseIf lblfuncion.Text = "Imprimir Ultimo Voucher" Then

            ' Printing the last approved voucher takes no input, so no validation runs first.
            ' Unlike the payment branches, nothing is passed to ReciboAllPos; only the success
            ' flag and the reply text are set.
            Dim B1 As String = amores.Imprime_UltimoVoucher_AprobadoN(NroPosPlat, 0)
            Dim B2() As String
            B2 = Split(B1, "|")
            If B2(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(B2)

        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then

            ' Val reads only the leading digits and returns 0 for empty or non-numeric text. So
            ' "12ab" sends 12 and an empty box sends 0, which the platform refuses as an incorrect
            ' voucher number. A number past the Integer range is sent as 0 too.
            Dim B1 As String = amores.Imprime_Voucher_NRO(NroPosPlat, NroVoucherDigitado())
            Dim B2() As String
            B2 = Split(B1, "|")
            If B2(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(B2)

        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then

            ' This follows the print-by-number branch but shows the formatted reply only on
            ' success. On failure it replaces the reply with "Resultado No encontrado".
            Dim B1 As String = amores.Mostrar_Voucher_NRO(NroPosPlat, NroVoucherDigitado())
            Dim B2() As String
            B2 = Split(B1, "|")
            If B2(0) = "201" Then
                Anssino(True)
                txtanswer.Text = DevolverRespuestasAnsw(B2)
            Else
                txtanswer.Text = "Resultado No encontrado"
                Anssino(False)
            End If

        End If

    End Sub

#Region "GtsApi"
    ''' <summary>
    ''' All four money operations reset the amount, clear the extra parameter and show Mone and
    ''' IDpais as captions. Only the C2P charge marks both fields as required. No payment-type list
    ''' is loaded, and GtsApi validation does not read one.
    ''' </summary>
    Private Sub GtsApi_parametros()
        If lblfuncion.Text = "Validar Pago Movil" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Validar Transferencia Recibida" Then

            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Emitir Pago Movil" Then

            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString

        ElseIf lblfuncion.Text = "Realizar Cobro a Cliente C2P" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
            lblreq1.Text = "Requerido"
            lblreq2.Text = "Requerido"
        ElseIf lblfuncion.Text = "Imprimir Ultimo Voucher" Then
            Label3.Text = ""
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"
        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        Else
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"
        End If
    End Sub

    ''' <summary>
    ''' Each money branch checks only that the amount is numeric and above zero. The extra parameter
    ''' may be empty and is sent as typed. Replies are read as in NovaRed, except that the receipt
    ''' sits in the thirteenth field (index 12) instead of the second.
    ''' </summary>
    Private Sub GtsApi_Validaciones()

        If lblfuncion.Text = "Validar Pago Movil" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                ' Currency index 0 and empty payment-type arguments are passed because this flow
                ' has no combo selection.
                Dim B1 As String = amores.Validar_PagoMovil(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Pago - Compra desde consola", 0, "", "")
                Dim OPMBS() As String
                OPMBS = Split(B1, "|")
                If OPMBS(0) = "201" Then
                    Anssino(True)
                    Dim imp As String
                    ' A success reply must hold at least 13 pipe-separated fields. Example: if
                    ' index 12 holds "RC", "****RC|" is printed; if that field is empty, printing
                    ' is skipped.
                    imp = OPMBS(12)
                    If imp <> "" Then ReciboAllPos("****" + imp + "|")
                Else : Anssino(False)
                End If
                txtanswer.Text = DevolverRespuestasAnsw(OPMBS)
            End If

        ElseIf lblfuncion.Text = "Validar Transferencia Recibida" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                ' Same argument layout as the mobile-payment check, sent to the received-transfer
                ' validation instead.
                Dim B1 As String = amores.Validar_TransferenciaRecibida(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Pago - Compra desde consola", 0, "", "")
                Dim OPMBS() As String
                OPMBS = Split(B1, "|")
                If OPMBS(0) = "201" Then
                    Anssino(True)
                    Dim imp As String
                    imp = OPMBS(12)
                    If imp <> "" Then ReciboAllPos("****" + imp + "|")
                Else : Anssino(False)
                End If
                txtanswer.Text = DevolverRespuestasAnsw(OPMBS)
            End If
        ElseIf lblfuncion.Text = "Emitir Pago Movil" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                ' Issuing a mobile payment goes through Cambio_Cliente with 0 as the currency
                ' argument and "0021" as the last argument. NovaRed's Cambio passes the Mone text
                ' and an empty string in those places.
                Dim B1 As String = amores.Cambio_Cliente(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 0, "0021")
                Dim OPMBS() As String
                OPMBS = Split(B1, "|")

                If OPMBS(0) = "201" Then
                    Anssino(True)
                    Dim imp As String
                    imp = OPMBS(12)
                    If imp <> "" Then ReciboAllPos("****" + imp + "|")
                Else : Anssino(False)
                End If
                txtanswer.Text = DevolverRespuestasAnsw(OPMBS)
            End If

        ElseIf lblfuncion.Text = "Realizar Cobro a Cliente C2P" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " + Mone.ToString + " incorrecto", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                ' The C2P charge uses Realizar_Cobros with the same trailing 0 and "0021"
                ' arguments as the issuing branch.
                Dim B1 As String = amores.Realizar_Cobros(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 0, "0021")
                Dim OPMBS() As String
                OPMBS = Split(B1, "|")
                If OPMBS(0) = "201" Then
                    Anssino(True)
                    Dim imp As String
                    imp = OPMBS(12)
                    If imp <> "" Then ReciboAllPos("****" + imp + "|")
                Else : Anssino(False)
                End If
                txtanswer.Text = DevolverRespuestasAnsw(OPMBS)
            End If
        ElseIf lblfuncion.Text = "Imprimir Ultimo Voucher" Then
            ' Same last-voucher print as in NovaRed: the success flag and reply text are set, but
            ' no receipt goes to ReciboAllPos.
            Dim B1 As String = amores.Imprime_UltimoVoucher_AprobadoN(NroPosPlat, 0)
            Dim B2() As String
            B2 = Split(B1, "|")
            If B2(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(B2)
        End If

    End Sub
#End Region

#Region "TheFactoryHka"
    ''' <summary>
    ''' Purchase and void for the five listed card networks each share one branch. Both reset the
    ''' amount and extra parameter and show Mone and IDpais. The voucher-by-number functions lock
    ''' the amount and require only the voucher number.
    ''' </summary>
    Private Sub TheFactoryHka_parametros()
        ' Names are matched exactly, so a new network needs its purchase caption added here and
        ' its void caption added to the next branch.
        If lblfuncion.Text = "Compra con Tarjeta 1000 PAGOS" Or lblfuncion.Text = "Compra con Tarjeta LATINPAGO" Or lblfuncion.Text = "Compra con Tarjeta BNC" Or lblfuncion.Text = "Compra con Tarjeta BDT" Or lblfuncion.Text = "Compra con Tarjeta RAPIDPAGO" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Anulación Tarjeta 1000 PAGOS" Or lblfuncion.Text = "Anulación Tarjeta LATINPAGO" Or lblfuncion.Text = "Anulación Tarjeta BNC" Or lblfuncion.Text = "Anulación Tarjeta BDT" Or lblfuncion.Text = "Anulación Tarjeta RAPIDPAGO" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        Else
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"
        End If

    End Sub


#End Region

End Class
