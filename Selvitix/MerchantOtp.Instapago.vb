' Runs the card, mobile-payment, annulment, pinpad and voucher operations chosen by the exact text
' of lblfuncion, and resets the input boxes for a second set of function names.
' Instapago_Validaciones checks the amount in txtmontovalor1 where a branch needs it, calls a
' method on amores with NroPosPlat, and splits the pipe-separated reply into fields. A first field
' of "201" is success: Anssino gets True, the second field goes to ReciboAllPos, and
' DevolverRespuestasAnsw turns the field array into the text of txtanswer. Megasoft_parametros
' overwrites txtmontovalor1 and txtotroparametro, so running it after the user has typed discards
' that input.
Partial Public Class MerchantOtp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Picks one branch by exact match on lblfuncion.Text, and a label that matches no branch does
    ''' nothing. When validation fails, only a message box appears: txtanswer and Anssino are left
    ''' alone, so the previous answer stays on screen.
    ''' </summary>
    Private Sub Instapago_Validaciones()

        ' Each card branch has its own arrays, but only one ElseIf branch runs per call, so they
        ' never hold data at the same time.
        Dim AutCmd(), nudecmd, IntCmd() As String
        Dim AutCmd2(), nudecmd2, IntCmd2() As String
        Dim AutCmd3(), nudecmd3, IntCmd3() As String
        Dim AutCmd4(), nudecmd4, IntCmd4() As String
        If lblfuncion.Text = "Compra con Tarjeta Débito" Then
            ' IsNumeric has to come first because the next test compares the text to 0 through
            ' implicit conversion, which would throw for text like "abc". "0" and "-5" pass this
            ' test but the second one rejects them, while "150" goes on to the call.
            If Not IsNumeric(txtmontovalor1.Text) = True Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                ' The fourth argument picks the card kind: 0 here, and 1 in the credit branch. The
                ' Wifi branches repeat the same pair through Compra_TarjetasNW. A reply such as
                ' "201|A7|rest" splits into "201", "A7" and "rest".
                AutCmd = Split(amores.Compra_TarjetasN(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 0, "Pago - Compra desde consola", OperadorDiariodeTurno, 0), "|")

                ' Only an exact "201" counts as success. Any other code goes to the failure
                ' branch, and so does an empty reply, which Split turns into one empty field.
                If (AutCmd(0)) = "201" Then
                    'RESPUESTA OK
                    Anssino(True)
                    ' A success reply is read as having at least two fields. The second field is
                    ' wrapped as "****" + field + "|", so "A7" reaches ReciboAllPos as "****A7|",
                    ' and an empty field skips that call.
                    nudecmd = AutCmd(1)
                    If nudecmd <> "" Then
                        ReciboAllPos("****" & nudecmd & "|")
                    End If
                Else ' RESPUESTA MALA
                    Anssino(False)
                End If
                ' This runs after success and after failure alike, so every completed call shows
                ' its parsed reply.
                txtanswer.Text = DevolverRespuestasAnsw(AutCmd)
            End If
        ElseIf lblfuncion.Text = "Compra con Tarjeta Crédito" Then
            If Not IsNumeric(txtmontovalor1.Text) = True Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                ' This is the same flow as the debit purchase, with 1 as the card-kind argument.
                AutCmd2 = Split(amores.Compra_TarjetasN(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 1, "Pago - Compra desde consola", OperadorDiariodeTurno, 0), "|")

                If (AutCmd2(0)) = "201" Then 'RESPUESTA OK
                    Anssino(True)
                    nudecmd2 = AutCmd2(1)
                    If nudecmd2 <> "" Then
                        ReciboAllPos("****" & nudecmd2 & "|")
                    End If
                Else
                    Anssino(False)
                End If
                txtanswer.Text = DevolverRespuestasAnsw(AutCmd2)
            End If

        ElseIf lblfuncion.Text = "Compra con Tarjeta Débito Wifi" Then
            If Not IsNumeric(txtmontovalor1.Text) = True Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                ' Wifi purchases go through Compra_TarjetasNW with the same arguments and the same
                ' reply handling as the wired ones.
                AutCmd3 = Split(amores.Compra_TarjetasNW(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 0, "Pago - Compra desde consola", OperadorDiariodeTurno, 0), "|")

                If (AutCmd3(0)) = "201" Then
                    'RESPUESTA OK
                    Anssino(True)
                    nudecmd3 = AutCmd3(1)
                    If nudecmd3 <> "" Then
                        ReciboAllPos("****" & nudecmd3 & "|")
                    End If
                Else ' RESPUESTA MALA
                    Anssino(False)
                End If
                txtanswer.Text = DevolverRespuestasAnsw(AutCmd3)
            End If
        ElseIf lblfuncion.Text = "Compra con Tarjeta Crédito Wifi" Then
            If Not IsNumeric(txtmontovalor1.Text) = True Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                AutCmd4 = Split(amores.Compra_TarjetasNW(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 1, "Pago - Compra desde consola", OperadorDiariodeTurno, 0), "|")

                If (AutCmd4(0)) = "201" Then 'RESPUESTA OK
                    Anssino(True)
                    nudecmd4 = AutCmd4(1)
                    If nudecmd4 <> "" Then
                        ReciboAllPos("****" & nudecmd4 & "|")
                    End If
                Else
                    Anssino(False)
                End If
                txtanswer.Text = DevolverRespuestasAnsw(AutCmd4)
            End If

        ElseIf lblfuncion.Text = "Consultar Pago Movil" Then
            If Not IsNumeric(txtmontovalor1.Text) = True Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                ' Consultar_PagoMovil takes the operator before the fixed description, unlike the
                ' card purchases, and adds the trailing values 0, "" and "".
                Dim AutCmd5() As String = Split(amores.Consultar_PagoMovil(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Pago - Compra desde consola", 0, "", ""), "|")

                If (AutCmd5(0)) = "201" Then
                    'RESPUESTA OK
                    Anssino(True)
                    Dim nudecmd5 As String = AutCmd5(1)
                    If nudecmd5 <> "" Then
                        ReciboAllPos("****" & nudecmd5 & "|")
                    End If
                Else ' RESPUESTA MALA
                    Anssino(False)
                End If
                txtanswer.Text = DevolverRespuestasAnsw(AutCmd5)
            End If
        ElseIf lblfuncion.Text = "Consultar Transferencia Recibida" Then
            ' Branches that only show this notice make no call on amores and leave txtanswer and
            ' Anssino unchanged.
            MsgBox("Función no disponible - por certificar ", MsgBoxStyle.Exclamation, "Función en desarrollo")
        ElseIf lblfuncion.Text = "Validar Pago Movil" Then
            If Not IsNumeric(txtmontovalor1.Text) = True Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                ' Validar_PagoMovil takes the same argument layout as Consultar_PagoMovil. Only
                ' the method called differs.
                Dim ValCmd() As String = Split(amores.Validar_PagoMovil(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, OperadorDiariodeTurno, 0, "Pago - Compra desde consola", 0, "", ""), "|")

                If (ValCmd(0)) = "201" Then
                    'RESPUESTA OK
                    Anssino(True)
                    Dim nudeIValdcmd As String = ValCmd(1)
                    If nudeIValdcmd <> "" Then
                        ReciboAllPos("****" & nudeIValdcmd & "|")
                    End If
                Else
                    Anssino(False)
                End If
                txtanswer.Text = DevolverRespuestasAnsw(ValCmd)
            End If
        ElseIf lblfuncion.Text = "Validar Transferencia Recibida" Then
            MsgBox("Función no disponible - por certificar ", MsgBoxStyle.Exclamation, "Función en desarrollo")
        ElseIf lblfuncion.Text = "Enviar Cambio" Then
            If Not IsNumeric(txtmontovalor1.Text) = True Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            ElseIf txtmontovalor1.Text <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                ' Cambio_Cliente gets neither the operator nor the description, and its last
                ' argument is the literal "empty".
                Dim CmbClie() As String = Split(amores.Cambio_Cliente(NroPosPlat, txtmontovalor1.Text, txtotroparametro.Text, 0, "empty"), "|")

                If (CmbClie(0)) = "201" Then
                    'RESPUESTA OK
                    Anssino(True)
                    Dim nudeCmbClie As String = CmbClie(1)
                    If nudeCmbClie <> "" Then
                        ReciboAllPos("****" & nudeCmbClie & "|")
                    End If
                Else ' RESPUESTA MALA
                    Anssino(False)
                End If
                txtanswer.Text = DevolverRespuestasAnsw(CmbClie)
            End If
        ElseIf lblfuncion.Text = "Enviar Transferencia" Then
            MsgBox("Función no disponible - por certificar ", MsgBoxStyle.Exclamation, "Función en desarrollo")
        ElseIf lblfuncion.Text = "Validar Transferencia emitida" Then
            MsgBox("Función no disponible - por certificar ", MsgBoxStyle.Exclamation, "Función en desarrollo")
        ElseIf lblfuncion.Text = "Realizar Cobro" Then
            MsgBox("Función no disponible - por certificar ", MsgBoxStyle.Exclamation, "Función en desarrollo")

        ElseIf lblfuncion.Text = "Anulación Tarjeta Débito" Then
            ' Annulments skip the amount check and pass txtotroparametro before txtmontovalor1,
            ' the reverse of the purchase calls, so any text in the amount box is sent as it
            ' stands. The last argument, 0 or 1, follows the same debit/credit split as the
            ' purchases.
            Dim AtuSplit() As String = Split(amores.Anulacion_CompraN(NroPosPlat, txtotroparametro.Text, txtmontovalor1.Text, "", 0), "|")

            If AtuSplit(0) = "201" Then ' OK
                Anssino(True)
                Dim nudeIValdcmd As String = AtuSplit(1)
                If nudeIValdcmd <> "" Then

                    ReciboAllPos("****" & nudeIValdcmd & "|")
                End If
            Else
                Anssino(False)
            End If
            txtanswer.Text = DevolverRespuestasAnsw(AtuSplit)
        ElseIf lblfuncion.Text = "Anulación Tarjeta Crédito" Then
            Dim AtuSplit() As String = Split(amores.Anulacion_CompraN(NroPosPlat, txtotroparametro.Text, txtmontovalor1.Text, "", 1), "|")

            If AtuSplit(0) = "201" Then ' OK
                Anssino(True)
                Dim nudeIValdcmd As String = AtuSplit(1)
                If nudeIValdcmd <> "" Then

                    ReciboAllPos("****" & nudeIValdcmd & "|")
                End If
            Else
                Anssino(False)
            End If
            txtanswer.Text = DevolverRespuestasAnsw(AtuSplit)
        ElseIf lblfuncion.Text = "Anulación Tarjeta Débito Wifi" Then
            ' Wifi annulments use Anulacion_CompraNW with the same argument order as the wired
            ' annulments.
            Dim AtuSplit() As String = Split(amores.Anulacion_CompraNW(NroPosPlat, txtotroparametro.Text, txtmontovalor1.Text, "", 0), "|")

            If AtuSplit(0) = "201" Then ' OK
                Anssino(True)
                Dim nudeIValdcmd As String = AtuSplit(1)
                If nudeIValdcmd <> "" Then

                    ReciboAllPos("****" & nudeIValdcmd & "|")
                End If
            Else
                Anssino(False)
            End If
            txtanswer.Text = DevolverRespuestasAnsw(AtuSplit)
        ElseIf lblfuncion.Text = "Anulación Tarjeta Crédito Wifi" Then
            Dim AtuSplit() As String = Split(amores.Anulacion_CompraNW(NroPosPlat, txtotroparametro.Text, txtmontovalor1.Text, "", 1), "|")

            If AtuSplit(0) = "201" Then ' OK
                Anssino(True)
                Dim nudeIValdcmd As String = AtuSplit(1)
                If nudeIValdcmd <> "" Then

                    ReciboAllPos("****" & nudeIValdcmd & "|")
                End If
            Else
                Anssino(False)
            End If
            txtanswer.Text = DevolverRespuestasAnsw(AtuSplit)


        ElseIf lblfuncion.Text = "Verificar PinPad" Then
            ' This branch gets a Boolean instead of a pipe reply, so it writes its own text: the
            ' header is set first and the outcome is appended with &=.
            txtanswer.Text = "Verificando status" & vbNewLine
            If amores.ChecK_PinPad(NroPosPlat) = True Then
                Anssino(True)
                txtanswer.Text &= "Respuesta Satisfactoria"
            Else
                Anssino(False)
                txtanswer.Text &= "No especificada la respuesta o no responde"
            End If
        ElseIf lblfuncion.Text = "Obtener Serial del PinPad" Then
            txtanswer.Text = "Solicitando serial" & vbNewLine
            ' An empty serial counts as failure. The serial is appended in both cases, so on
            ' failure txtanswer shows only the header line.
            Dim Seral As String = amores.Devolver_SerialPinPad(NroPosPlat)
            If Seral <> "" Then
                Anssino(True)
                txtanswer.Text &= Seral
            Else
                Anssino(False)
                txtanswer.Text &= Seral
            End If
        ElseIf lblfuncion.Text = "Imprimir Ultimo Voucher" Then
            ' Only the status field is judged here, and ReciboAllPos is not called even on
            ' success.
            Dim ImpriUvAp() As String = Split(amores.Imprime_UltimoVoucher_AprobadoN(NroPosPlat, 0), "|")
            If ImpriUvAp(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If
            txtanswer.Text = DevolverRespuestasAnsw(ImpriUvAp)
        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then
            ' Val reads only the leading numeric part and gives 0 for text that does not start
            ' with a number. So "12ab" sends 12 and an empty box sends 0. CInt then rounds halves
            ' to even, so "2.5" sends 2. A number past the Integer range is sent as 0, which the
            ' platform refuses as an incorrect voucher number.
            Dim ImpriV() As String = Split(amores.Imprime_Voucher_NRO(NroPosPlat, NroVoucherDigitado()), "|")
            ' The voucher number comes from NroVoucherDigitado. The reply is judged only by its
            ' first field, with nothing sent to ReciboAllPos.
            If ImpriV(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If
            txtanswer.Text = DevolverRespuestasAnsw(ImpriV)
        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then
            ' Unlike printing, a failed lookup replaces the reply with a fixed message, so the
            ' fields the platform returned are not shown.
            Dim ImpriV() As String = Split(amores.Mostrar_Voucher_NRO(NroPosPlat, NroVoucherDigitado()), "|")
            If ImpriV(0) = "201" Then
                Anssino(True)
                txtanswer.Text = DevolverRespuestasAnsw(ImpriV)
            Else
                txtanswer.Text = "Resultado No encontrado"
                Anssino(False)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Sets the input boxes and labels for the selected function. Most branches put the amount to
    ''' 0, clear txtotroparametro and show Mone and IDpais in Label2 and Label3. Assigning the
    ''' integer 0 to Text stores the string "0", which the amount checks in Instapago_Validaciones
    ''' then reject until the user types a positive value.
    ''' </summary>
    Private Sub Megasoft_parametros()
        ' Any of these four names gets the same defaults. Or evaluates every comparison, which
        ' costs nothing here since each one only reads a label.
        If lblfuncion.Text = "Compra con Tarjetas" Or lblfuncion.Text = "Compra TDC por Teclado Abierto" Or lblfuncion.Text = "Compra con Tarjetas Wifi" Or lblfuncion.Text = "Validar Pago Movil" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Cambio" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Conformación de Cheques" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
            ' Cheque confirmation is one of the branches that sets both requirement labels, and
            ' here both say required. The plain reset branches leave lblreq1 and lblreq2 showing
            ' whatever an earlier call set.
            lblreq1.Text = "Requerido"
            lblreq2.Text = "Requerido"
        ElseIf lblfuncion.Text = "Anulación" Then
            ' Annulment keeps whatever was typed and relabels Label3 as "Secuencia" instead of
            ' IDpais. It locks the amount box and flips the marks, so only lblreq2 says required.
            Label3.Text = "Secuencia"
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        ElseIf lblfuncion.Text = "Preautorización y Completitud" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Avance de Efectivo" Or lblfuncion.Text = "Retiro de Efectivo" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Consumo y Ajuste" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Pago con Otros Medios" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Pago o Recarga de Servicios" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
            ' This branch resets the values like the others, but also marks lblreq2 as not
            ' required and leaves lblreq1 as it was.
            lblreq2.Text = "No Requerido"
        ElseIf lblfuncion.Text = "Cards" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Compras con Otros Medios" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString
        ElseIf lblfuncion.Text = "Cashea" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            ' Cashea is the only branch that shows Monex1 instead of Mone in Label2.
            Label2.Text = Monex1.ToString
            Label3.Text = IDpais.ToString
        Else
            ' Any other name locks both boxes and marks both as not required. Only this branch and
            ' Anulación set ReadOnly, and no branch sets it back to False, so the lock stays
            ' through later calls for other functions.
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"
        End If
    End Sub

End Class
