Imports System.Drawing.Printing
Imports merchant
Partial Public Class MerchantOtp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the operation whose name is shown in lblfuncion by comparing its text exactly, so
    ''' renaming a label text without changing the matching branch here makes the click do nothing.
    ''' Every terminal reply is split on "|", and field 0 is the status code.
    ''' </summary>
    Private Sub Megasoft_Validaciones()


        ' The label text is compared against each branch in order, and only an exact match runs: a
        ' different case, an accent left out or an extra space matches no branch. In that case the
        ' method ends with no message, and txtanswer keeps whatever it showed before.
        If lblfuncion.Text = "Compra con Tarjetas" Then

            ' IsNumeric is checked before CDbl so that CDbl is never reached with text it cannot
            ' convert. The <= 0 test that follows rejects both zero and negative amounts.
            If Not IsNumeric(txtmontovalor1.Text) Then
                ' When a check fails, only a message box is shown and the terminal is never
                ' called. txtanswer is not cleared, so it still shows the previous operation's
                ' answer.
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                ' Both checks read the text with the current culture. For example, "12.50" becomes
                ' 12.5 and goes on, "0" and "-3" stop here, and "abc" was already stopped by
                ' IsNumeric.
                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' Split cuts the reply at every "|". For example, "200|x|TEXT" gives three
                    ' fields: status "200", field 1 "x" and receipt "TEXT". This call sends the
                    ' amount second and the raw text of the second box third, along with the fixed
                    ' description and the operator on shift.
                    Dim aux1() As String = Split(amores.Compra_TarjetasN(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, 0, "Pago - Compra desde consola", OperadorDiariodeTurno, 0), "|")
                    ' Only "200" counts as success here. A reply must carry at least three fields,
                    ' because field 2 is read as the receipt text.
                    If aux1(0) = "200" Then
                        ' Anssino gets True only when field 0 is exactly "200", and False for any
                        ' other code. An empty reply counts as a failure, because Split turns it
                        ' into a single empty field.
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        ' If the receipt text itself contained a "|", Split has already cut it
                        ' there. Only the part before that first "|" reaches ReciboAllPos.
                        If aux2 <> "" Then
                            ' The receipt is handed over wrapped as "****" + text + "|". An empty
                            ' field 2 prints nothing.
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        ' The failure path reads no field beyond 0, so a short error reply such as
                        ' "500|msg" (two fields) does not throw. The full array still goes to
                        ' DevolverRespuestasAnsw below.
                        Anssino(False)

                    End If

                    ' The terminal's answer is shown whether the operation succeeded or failed.
                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If
        ElseIf lblfuncion.Text = "Compra con Tarjetas Wifi" Then

            ' This branch repeats the card purchase checks line for line, so a change to amount
            ' validation has to be made in every branch that checks the amount.
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' The arguments are the same as in the card purchase branch; only the terminal
                    ' method called differs.
                    Dim aux1() As String = Split(amores.Compra_TarjetasNW(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, 0, "Pago - Compra desde consola", OperadorDiariodeTurno, 0), "|")
                    ' The status is compared as text, so a reply starting with "200 " (with a
                    ' trailing space) or "0200" counts as a failure.
                    If aux1(0) = "200" Then
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)
                    End If

                    ' The answer box is filled after any receipt has been handed over, in the same
                    ' order as the other branches.
                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If

        ElseIf lblfuncion.Text = "Validar Pago Movil" Then

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' The argument order here differs from the purchases: the operator comes
                    ' fourth, before a zero and the fixed description, and the call ends with a
                    ' zero and two empty strings.
                    Dim aux1() As String = Split(amores.Validar_PagoMovil(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, OperadorDiariodeTurno, 0, "Pago - Compra desde consola", 0, "", ""), "|")
                    ' Unlike the card purchase branches, this check prints the returned receipt on
                    ' failure as well as on success.
                    If aux1(0) = "200" Then
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)
                        ' A failed reply must also carry field 2, or reading it here throws.
                        Dim aux2 As String = aux1(2)
                        ' A failure reply such as "404||" splits into {"404", "", ""}. Field 2 is
                        ' empty, so nothing is printed and nothing throws.
                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If

                    End If

                    txtanswer.Text = DevolverRespuestasAnsw(aux1)

                End If

            End If

        ElseIf lblfuncion.Text = "Cambio" Then


            ' The exchange uses the same amount rules as a purchase: the text must be numeric and
            ' the value above zero.
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    'funciones como cambio, anulacion de ci , reimprimir , imprimir ultimo voucher, imprimir cierre, anulacion de compras, comprascon movil
                    Dim aux1() As String = Split(amores.Cambio_Cliente(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, 0, "0021"), "|")
                    ' Like the mobile payment check, this branch prints the receipt on failure
                    ' too.
                    If aux1(0) = "200" Then
                        ' The exchange call ends with the literal "0021" passed as text, so its
                        ' leading zeros reach the terminal unchanged.
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)
                        ' As in the mobile payment branch, a failure reply must still have at
                        ' least three fields, or this read throws before txtanswer is updated.
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")

                        End If
                    End If

                    ' Both receipt paths above end here, so the answer text is shown once whatever
                    ' the status was.
                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If

        ElseIf lblfuncion.Text = "Compra TDC por Teclado Abierto" Then

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' Keyed card purchases send only the terminal, the amount, the second box and
                    ' a zero, with no operator or description.
                    Dim aux1() As String = Split(amores.Compra_TDC_TecladoAbiertoN(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, 0), "|")
                    If aux1(0) = "200" Then
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)

                    End If

                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If

        ElseIf lblfuncion.Text = "Conformación de Cheques" Then

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' The check approval call takes only the terminal number, the amount and the
                    ' raw text of the second box.
                    Dim aux1() As String = Split(amores.Conformar_ChequesN(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text), "|")
                    ' This branch only marks the result and prints no receipt, so field 2 is never
                    ' read.
                    If aux1(0) = "200" Then
                        Anssino(True)
                    Else
                        Anssino(False)
                    End If

                    ' Because only field 0 is read in this branch, a one-field reply such as "200"
                    ' is handled without error.
                    txtanswer.Text = DevolverRespuestasAnsw(aux1)

                End If

            End If


        ElseIf lblfuncion.Text = "Anulación" Then

            ' Voids take no amount, only the approval number from the second box, and that number
            ' must be numeric.
            If Not IsNumeric(txtotroparametro.Text) Then
                ' The amount box is not read for a void, so a blank or non-numeric amount does not
                ' block it. Only the second box is checked.
                MsgBox("Número de aprobación incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                ' The approval number is sent as the text typed, not converted, so any leading
                ' zeros are kept.
                Dim aux1() As String = Split(amores.Anulacion_CompraN(NroPosPlat, txtotroparametro.Text, 0, "", 0), "|")
                ' A successful void prints its receipt only when field 2 is not empty. A failed
                ' void prints nothing and reads only field 0.
                If aux1(0) = "200" Then
                    Anssino(True)
                    Dim aux2 As String = aux1(2)

                    If aux2 <> "" Then
                        ReciboAllPos("****" & aux2 & "|")
                    End If
                Else
                    Anssino(False)

                End If

                ' The void's answer goes to the same box as every other operation, replacing the
                ' earlier text.
                txtanswer.Text = DevolverRespuestasAnsw(aux1)

            End If

        ElseIf lblfuncion.Text = "Preautorización y Completitud" Then

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' Pre-authorization sends only the terminal, the amount and the second box.
                    ' The amount must pass the same positive check as a purchase.
                    Dim aux1() As String = Split(amores.Preautorizar_TDCN(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text), "|")
                    If aux1(0) = "200" Then
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)
                    End If

                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If

        ElseIf lblfuncion.Text = "Avance de Efectivo" Then


            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else


                    ' Here the amount is the third argument, after a literal 0, while the
                    ' purchases pass it second. Keep this order when editing the call.
                    Dim aux1() As String = Split(amores.Avance_EfectivoN(NroPosPlat, 0, CDbl(txtmontovalor1.Text), txtotroparametro.Text, 0), "|")
                    If aux1(0) = "200" Then
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)
                    End If

                    ' A cash advance only has to be above zero. The stricter minimum of 1 applies
                    ' to withdrawals alone.
                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If
        ElseIf lblfuncion.Text = "Retiro de Efectivo" Then


            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' The amount is checked a second time here, and the test that matters is the
                    ' next one. Withdrawals need at least 1, so 0.50 passes the check above but is
                    ' stopped here.
                    If Not IsNumeric(txtmontovalor1.Text) Then
                        MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                    Else

                        If (CDbl(txtmontovalor1.Text) < 1) Then
                            MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                        Else

                            'realizar retiro 
                            Dim aux1() As String = Split(amores.Retiro_EfectivoN(NroPosPlat, 0, CDbl(txtmontovalor1.Text), txtotroparametro.Text, 0), "|")
                            ' The withdrawal sends its arguments in the same order as the cash
                            ' advance: terminal, 0, amount, second box, 0.
                            If aux1(0) = "200" Then
                                Anssino(True)
                                Dim aux2 As String = aux1(2)

                                If aux2 <> "" Then
                                    ReciboAllPos("****" & aux2 & "|")
                                End If
                            Else
                                Anssino(False)
                            End If

                            txtanswer.Text = DevolverRespuestasAnsw(aux1)
                        End If

                    End If


                End If

            End If
        ElseIf lblfuncion.Text = "Consumo y Ajuste" Then


            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' The consumption and adjustment call takes the terminal, the amount and the
                    ' raw second box text, with no extra literals.
                    Dim aux1() As String = Split(amores.ConsumoAjuste_TDCN(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text), "|")
                    If aux1(0) = "200" Then
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)
                    End If

                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If
        ElseIf lblfuncion.Text = "Compras con Otros Medios" Then


            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else
                    ' The literal "0001" goes as text with its leading zeros. The operator on
                    ' shift is the fourth argument, before it.
                    Dim aux1() As String = Split(amores.Compra_OtrosMedios(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, OperadorDiariodeTurno, "0001"), "|")
                    If aux1(0) = "200" Then
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)
                    End If

                    ' As elsewhere, the answer box is set even when the status was not "200".
                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If

        ElseIf lblfuncion.Text = "Cards" Then


            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else
                    ' The argument list matches the card purchase branch exactly; only the
                    ' terminal method called differs.
                    Dim aux1() As String = Split(amores.Compra_CardsM(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, 0, "Pago - Compra desde consola", OperadorDiariodeTurno, 0), "|")

                    If aux1(0) = "200" Then
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)
                    End If

                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If

        ElseIf lblfuncion.Text = "Cashea" Then


            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' The last argument is a random number with "011" appended before Val converts
                    ' it. For example, if the random value is 57, the text is "57011" and the
                    ' argument is 57011.
                    Dim aux1() As String = Split(amores.Compra_Cashea(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, Val(GenerarNumeroAleatorioEntre(1, 1000) & "011")), "|")
                    ' This operation reports success as "201", not "200", and returns its receipt
                    ' in field 1 instead of field 2.
                    If aux1(0) = "201" Then
                        ' With a reply such as "201|TEXT", field 1 is "TEXT" and is handed over as
                        ' "****TEXT|".
                        Anssino(True)
                        ' Field 1 is read here, so a reply needs only two fields.
                        Dim aux2 As String = aux1(1)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        ' For this operation a reply starting with "200" falls here and counts as
                        ' a failure, since only "201" is treated as success.
                        Anssino(False)
                    End If

                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If


        ElseIf lblfuncion.Text = "Compra Más Servicios" Then

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' The purchase-plus-service call sends the terminal, the amount, the second
                    ' box and a trailing zero.
                    Dim aux1() As String = Split(amores.Compra_mas_ServicioN(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, 0), "|")
                    If aux1(0) = "200" Then
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)
                    End If

                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If
        ElseIf lblfuncion.Text = "Pago o Recarga de Servicios" Then


            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else

                If (CDbl(txtmontovalor1.Text) <= 0) Then
                    MsgBox("Valor en  " & Mone.ToString() & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else

                    ' Service payments and top-ups use the same argument shape as the
                    ' purchase-plus-service call above.
                    Dim aux1() As String = Split(amores.Pago_ServicioN(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, 0), "|")
                    If aux1(0) = "200" Then
                        Anssino(True)
                        Dim aux2 As String = aux1(2)

                        If aux2 <> "" Then
                            ReciboAllPos("****" & aux2 & "|")
                        End If
                    Else
                        Anssino(False)
                    End If

                    txtanswer.Text = DevolverRespuestasAnsw(aux1)
                End If

            End If
        ElseIf lblfuncion.Text = "Cierre de Lote" Then
            ' Closing the batch asks for confirmation first. Answering No leaves before anything
            ' is sent to the terminal.
            Dim ABOS As Int16 = MsgBox("¿Desea Cerrar las operaciones del Lote?", vbQuestion Or vbYesNo, "Confirmar petición")
            ' Only an answer of No stops the close; a Yes goes on to the terminal call.
            If ABOS = vbNo Then Exit Sub


            ' The close runs only after the confirmation above. Precierre and the reprint
            ' operations below have no such prompt.
            Dim aux1() As String = Split(amores.Cierre_CajaN(NroPosPlat, 0), "|")
            ' The close passes the terminal number and a literal 0. It reads field 2 only when the
            ' status is "200", so an error reply with fewer fields is still shown below.
            If aux1(0) = "200" Then
                Anssino(True)
                Dim aux2 As String = aux1(2)

                If aux2 <> "" Then
                    ReciboAllPos("****" & aux2 & "|")
                End If
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(aux1)

        ElseIf lblfuncion.Text = "Precierre de Lote" Then

            ' The pre-close takes only the terminal number and is sent without confirmation.
            Dim aux1() As String = Split(amores.PreCierre_CajaN(NroPosPlat), "|")
            ' The pre-close result follows the same rule as the close: a receipt is printed only
            ' on "200" with a non-empty field 2.
            If aux1(0) = "200" Then
                Anssino(True)
                Dim aux2 As String = aux1(2)

                If aux2 <> "" Then
                    ReciboAllPos("****" & aux2 & "|")
                End If
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(aux1)

        ElseIf lblfuncion.Text = "Imprimir Ultimo Voucher Aprobado" Then


            ' Reprints are sent without an amount check, since no amount is read for them.
            Dim aux1() As String = Split(amores.Imprime_UltimoVoucher_AprobadoN(NroPosPlat, 0), "|")
            ' Reprinted vouchers go through the same ReciboAllPos path and "****" wrapping as
            ' receipts from new transactions.
            If aux1(0) = "200" Then
                Anssino(True)
                Dim aux2 As String = aux1(2)

                If aux2 <> "" Then
                    ReciboAllPos("****" & aux2 & "|")
                End If
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(aux1)


        ElseIf lblfuncion.Text = "Imprimir Ultimo Voucher Procesado" Then


            ' This reprint takes only the terminal number, unlike the approved-voucher reprint,
            ' which also passes a 0.
            Dim aux1() As String = Split(amores.Imprime_UltimoVoucher_ProcesadoN(NroPosPlat), "|")
            If aux1(0) = "200" Then
                Anssino(True)
                Dim aux2 As String = aux1(2)

                If aux2 <> "" Then
                    ReciboAllPos("****" & aux2 & "|")
                End If
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(aux1)

        ElseIf lblfuncion.Text = "Imprimir Ultimo Cierre" Then


            ' The last-close reprint also takes only the terminal number and needs no amount or
            ' confirmation.
            Dim aux1() As String = Split(amores.Imprime_UltimoCierreN(NroPosPlat), "|")
            If aux1(0) = "200" Then
                Anssino(True)
                Dim aux2 As String = aux1(2)

                If aux2 <> "" Then
                    ReciboAllPos("****" & aux2 & "|")
                End If
            Else
                Anssino(False)
            End If

            ' This is the last matching branch. Any label text not listed above ends the method
            ' here with nothing sent.
            txtanswer.Text = DevolverRespuestasAnsw(aux1)


        End If
    End Sub
End Class
