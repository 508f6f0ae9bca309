' Runs the merchant-platform operation whose name is shown in lblfuncion, reading the amount from
' txtmontovalor1 and the second input from txtotroparametro. Each operation is one call on amores,
' always keyed by NroPosPlat. Most calls return a "|"-separated reply whose first field is "201"
' on approval, while the PinPad and initialization calls return a Boolean. In every branch that
' reaches the platform, Anssino gets the outcome and txtanswer gets the text to show. On approval,
' payment branches also hand the receipt field to ReciboAllPos.
Partial Public Class MerchantOtp
    Inherits System.Windows.Forms.Form

#Region "validaciones sitef"
    ''' <summary>
    ''' The branch is picked by an exact, case- and accent-sensitive comparison with
    ''' lblfuncion.Text. A label that matches no branch does nothing: no call is made and txtanswer
    ''' is left unchanged. There is no return value, so callers see the outcome only through Anssino
    ''' and txtanswer.
    ''' </summary>
    Private Sub Sitef_Validaciones()
        If lblfuncion.Text = "Compra con Tarjeta Débito" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                ' IsNumeric is tested before CDbl on purpose. For text such as "abc", CDbl would
                ' throw, so this message is shown and no call is made.
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                ' This catches values that parse but are not positive, such as "0" or "-5". A
                ' value like "12.5" passes both checks and reaches the platform.
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            Else
                ' The amount is sent as the typed text, not as the converted Double. The fourth
                ' argument is 0 here and 1 in the credit branch, and that is the only argument
                ' besides the description that differs between them. Splitting on "|" turns the
                ' reply into fields, with the status in field 0 and the receipt in field 1.
                Dim ressitef = Split(amores.Compra_TarjetasN(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 0, 1, OperadorDiariodeTurno, 0), "|")
                ' In every reply-based branch, "201" is the only status counted as approved. Any
                ' other first field, including an empty reply, goes to Anssino(False).
                If ressitef(0) = "201" Then
                    Anssino(True)
                    ' Field 1 is read only after approval. An empty field means there is no
                    ' receipt, so printing is skipped.
                    Dim resupos = ressitef(1)
                    If resupos <> "" Then
                        ' The receipt is wrapped before printing. A field "ABC" reaches
                        ' ReciboAllPos as "****ABC|".
                        ReciboAllPos("****" & resupos & "|")
                    End If
                Else : Anssino(False) : End If
                ' This runs for both approved and refused replies, so the operator always sees the
                ' platform's full answer rendered from all fields.
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            End If
        ElseIf lblfuncion.Text = "Compra con Tarjeta Crédito" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            Else
                ' Credit uses the same call as debit, but passes 1 and a text description instead
                ' of 0 and 1.
                Dim ressitef = Split(amores.Compra_TarjetasN(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 1, "Pago - Compra desde consola", OperadorDiariodeTurno, 0), "|")
                If ressitef(0) = "201" Then
                    Anssino(True)
                    Dim resupos = ressitef(1)
                    If resupos <> "" Then
                        ReciboAllPos("****" & resupos & "|")
                    End If
                Else : Anssino(False) : End If
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            End If
        ElseIf lblfuncion.Text = "Validar Pago Movil" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            Else
                ' Mobile payment, received transfer and Zelle share one argument layout, ending
                ' with two empty strings. C2P fills the last slot instead.
                Dim ressitef = Split(amores.Validar_PagoMovil(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Pago - Compra desde consola", 0, "", ""), "|")
                If ressitef(0) = "201" Then
                    Anssino(True)
                    Dim resupos = ressitef(1)
                    If resupos <> "" Then
                        ReciboAllPos("****" & resupos & "|")
                    End If
                Else : Anssino(False) : End If
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            End If
        ElseIf lblfuncion.Text = "Validar Transferencia" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            Else
                ' Same flow as mobile payment. Only the amores method differs.
                Dim ressitef = Split(amores.Validar_TransferenciaRecibida(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Pago - Compra desde consola", 0, "", ""), "|")
                If ressitef(0) = "201" Then
                    Anssino(True)
                    Dim resupos = ressitef(1)
                    If resupos <> "" Then
                        ReciboAllPos("****" & resupos & "|")
                    End If
                Else : Anssino(False) : End If
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            End If
        ElseIf lblfuncion.Text = "Validar C2P" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            Else
                ' The number from GenerarNumeroAleatorioEntre(1, 10000) is converted to String so
                ' it can be passed as the C2P reference.
                Dim lereferencia As String = GenerarNumeroAleatorioEntre(1, 10000)
                ' C2P is the only validation call in this group that puts a value in the last
                ' slot, where the others pass "".
                Dim ressitef = Split(amores.Validar_C2P(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Pago - Compra desde consola", 0, "", lereferencia), "|")
                If ressitef(0) = "201" Then
                    Anssino(True)
                    Dim resupos = ressitef(1)
                    If resupos <> "" Then
                        ReciboAllPos("****" & resupos & "|")
                    End If
                Else : Anssino(False) : End If
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            End If
        ElseIf lblfuncion.Text = "Validar Zelle" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            Else
                ' Zelle follows the mobile-payment layout exactly, with an empty last argument.
                Dim ressitef = Split(amores.Validar_Zelle(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Pago - Compra desde consola", 0, "", ""), "|")
                If ressitef(0) = "201" Then
                    Anssino(True)
                    Dim resupos = ressitef(1)
                    If resupos <> "" Then
                        ReciboAllPos("****" & resupos & "|")
                    End If
                Else : Anssino(False) : End If
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            End If
        ElseIf lblfuncion.Text = "Biopago" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            Else
                ' Biopago takes fewer arguments and in a different order. The operator comes last,
                ' and "0" is passed as a String, not a number.
                Dim ressitef = Split(amores.Compra_Biopago(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, "0", OperadorDiariodeTurno), "|")
                If ressitef(0) = "201" Then
                    Anssino(True)
                    Dim resupos = ressitef(1)
                    If resupos <> "" Then
                        ReciboAllPos("****" & resupos & "|")
                    End If
                Else : Anssino(False) : End If
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            End If
        ElseIf lblfuncion.Text = "T. Internacional" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            Else
                ' International card purchase passes 2 where the debit and credit purchases pass 0
                ' and 1.
                Dim ressitef = Split(amores.Compra_TarjetaInternacional(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 2, "Pago - Compra desde consola", OperadorDiariodeTurno, 0), "|")
                If ressitef(0) = "201" Then
                    Anssino(True)
                    Dim resupos = ressitef(1)
                    If resupos <> "" Then
                        ReciboAllPos("****" & resupos & "|")
                    End If
                Else : Anssino(False) : End If
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            End If
        ElseIf lblfuncion.Text = "Cashea" Then
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            Else
                ' The fourth argument joins "011" to the generated number and parses the result
                ' with Val. If the generator returns 57, the text "57011" becomes 57011.
                Dim ressitef = Split(amores.Compra_Cashea(
                                     NroPosPlat, txtmontovalor1.Text,
                                     txtotroparametro.Text,
                                     Val(GenerarNumeroAleatorioEntre(1, 1000) & "011")), "|")
                If ressitef(0) = "201" Then
                    Anssino(True)
                    Dim resupos = ressitef(1)
                    If resupos <> "" Then
                        ReciboAllPos("****" & resupos & "|")
                    End If
                Else : Anssino(False) : End If
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            End If

        ElseIf lblfuncion.Text = "Cambio" Then
            ' The reference is built before the amount is validated. "HH" is the 24-hour clock, so
            ' 15:25:09 gives "152509". The date comes from Main.LblFecaja with its slashes
            ' removed.
            Dim referencia As String = "Cons" & Replace(Format(TimeOfDay, "HH:mm:ss"), ":", "") & Replace(Main.LblFecaja.Text, "/", "")
            ' Unlike the other amount branches, the reference used below already exists at this
            ' point, even when validation fails.
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Valor incorrecto")
            Else
                ' Currency exchange passes 0 and the time-and-date reference, and no operator.
                Dim ressitef = Split(amores.Cambio_Cliente(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 0, referencia), "|")
                If ressitef(0) = "201" Then
                    Anssino(True)
                    Dim resupos = ressitef(1)
                    If resupos <> "" Then
                        ReciboAllPos("****" & resupos & "|")
                    End If
                Else : Anssino(False) : End If
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            End If

        ElseIf lblfuncion.Text = "Anulación Tarjeta Débito" Then
            ' Annulments skip amount validation entirely, so any text in either box is sent as is.
            ' The reference box comes before the amount here, the reverse of the purchase calls.
            ' The last argument, 0 for debit, selects the card type.
            Dim ressitef = Split(amores.Anulacion_CompraN(NroPosPlat, txtotroparametro.Text, txtmontovalor1.Text, "", 0), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
                Dim resupos = ressitef(1)
                If resupos <> "" Then
                    ReciboAllPos("****" & resupos & "|")
                End If
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)
        ElseIf lblfuncion.Text = "Anulación Tarjeta Crédito" Then
            ' This is the same annulment call with 1 for credit, matching the 0 and 1 split used
            ' by the purchase calls.
            Dim ressitef = Split(amores.Anulacion_CompraN(NroPosPlat, txtotroparametro.Text, txtmontovalor1.Text, "", 1), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
                Dim resupos = ressitef(1)
                If resupos <> "" Then
                    ReciboAllPos("****" & resupos & "|")
                End If
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)


        ElseIf lblfuncion.Text = "Verificar PinPad" Then
            ' Assigning here clears earlier output, and the result line is then appended below the
            ' status line.
            txtanswer.Text = "Verificando status" & vbCrLf
            ' This call returns a Boolean, so there is no reply to split and nothing to print.
            If amores.ChecK_PinPad(NroPosPlat) = True Then
                Anssino(True)
                txtanswer.Text &= "Respuesta Satisfactoria"
            Else
                Anssino(False)
                txtanswer.Text &= "No especificada la respuesta o no responde"
            End If


        ElseIf lblfuncion.Text = "Imprimir Ultimo Voucher" Then
            ' This branch and the batch-close and report branches below never call ReciboAllPos,
            ' even on "201". Their output goes only to txtanswer.
            Dim ressitef = Split(amores.Imprime_UltimoVoucher_AprobadoN(NroPosPlat, 0), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)

        ElseIf lblfuncion.Text = "Inicialización forzada" Then
            ' The return value of Iniciar_Configuraciones is not used. Success is judged only by
            ' the status check that follows.
            amores.Iniciar_Configuraciones(NroPosPlat)
            If amores.ChecK_Status_RunN(NroPosPlat) = True Then
                Anssino(True)
                ' Both messages are appended with &=, and nothing clears txtanswer first. Text
                ' from the previous operation stays above the new line.
                txtanswer.Text &= "Conexión Satisfactoria con Plataforma Merchant"
            Else
                Anssino(False)
                txtanswer.Text &= "Error al inicializar comunicación con Plataforma Merchant"
            End If

        ElseIf lblfuncion.Text = "Cierre de Lote Platco" Then
            ' The batch-close variants differ only in the number passed: 2 for Platco and 3 for
            ' Consorcio here, and 4 and 5 for the forced closes below.
            Dim ressitef = Split(amores.Cierre_CajaN(NroPosPlat, 2), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)
        ElseIf lblfuncion.Text = "Cierre de Lote Consorcio" Then
            Dim ressitef = Split(amores.Cierre_CajaN(NroPosPlat, 3), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)
        ElseIf lblfuncion.Text = "Cierre forzado de Lote Platco" Then
            ' Forced closes go through a separate method, Cierre_CajaNForzed. The split reply is
            ' handled exactly like a normal close.
            Dim ressitef = Split(amores.Cierre_CajaNForzed(NroPosPlat, 4), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)
        ElseIf lblfuncion.Text = "Cierre forzado de Lote Consorcio" Then
            Dim ressitef = Split(amores.Cierre_CajaNForzed(NroPosPlat, 5), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)

        ElseIf lblfuncion.Text = "Cierre de Lote Movil" Then
            ' The mobile batch close takes no number, only NroPosPlat.
            Dim ressitef = Split(amores.Cierre_CajaMovil(NroPosPlat), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)
        ElseIf lblfuncion.Text = "Reporte Detallado Platco" Then
            ' All four card reports use Reporte_TotalDetallado. The label decides the number: 8
            ' and 9 for detailed, 6 and 7 for totals, with Platco first in each pair.
            Dim ressitef = Split(amores.Reporte_TotalDetallado(NroPosPlat, 8), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)
        ElseIf lblfuncion.Text = "Reporte Detallado Consorcio" Then
            Dim ressitef = Split(amores.Reporte_TotalDetallado(NroPosPlat, 9), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)
        ElseIf lblfuncion.Text = "Reporte de Totales Platco" Then
            Dim ressitef = Split(amores.Reporte_TotalDetallado(NroPosPlat, 6), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)
        ElseIf lblfuncion.Text = "Reporte de Totales Consorcio" Then
            Dim ressitef = Split(amores.Reporte_TotalDetallado(NroPosPlat, 7), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)
        ElseIf lblfuncion.Text = "Reporte Transacciones Moviles" Then
            ' Mobile transactions use their own report method, with 1 passed as the only option.
            Dim ressitef = Split(amores.Reporte_TotalDetalladoMovil(NroPosPlat, 1), "|")
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)


        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then
            ' Val reads the leading digits of the voucher number, so "12abc" gives 12. Text with
            ' no leading digits gives 0, and so does a number past the Integer range; the platform
            ' refuses 0 as an incorrect voucher number.
            Dim ressitef = Split(amores.Imprime_Voucher_NRO(NroPosPlat, NroVoucherDigitado()), "|")
            ' Printing a voucher by number follows the generic reply flow, without a receipt call.
            If ressitef(0) = "201" Then
                Anssino(True)
            Else : Anssino(False) : End If
            txtanswer.Text = DevolverRespuestasAnsw(ressitef)

        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then
            ' This is the only branch that replaces the platform reply with a fixed message on
            ' failure. A number past the Integer range is sent as 0, which is not found either.
            Dim ressitef = Split(amores.Mostrar_Voucher_NRO(NroPosPlat, NroVoucherDigitado()), "|")
            ' On approval the platform reply is rendered as usual. On failure the fixed text
            ' replaces it.
            If ressitef(0) = "201" Then
                Anssino(True)
                txtanswer.Text = DevolverRespuestasAnsw(ressitef)
            Else : txtanswer.Text = "Resultado No encontrado" : Anssino(False) : End If


        ElseIf lblfuncion.Text = "Configurar Info del PinPad" Then
            txtanswer.Text = "Actualizando tablas del PinPad" & vbCrLf
            ' Like the PinPad check, this returns a Boolean and builds the message with two lines
            ' in txtanswer.
            If amores.SendParametros(NroPosPlat) = True Then
                Anssino(True)
                txtanswer.Text &= "Respuesta Satisfactoria"
            Else
                Anssino(False)
                txtanswer.Text &= "No especificada la respuesta o no responde"
            End If

        End If

    End Sub
#End Region


End Class
