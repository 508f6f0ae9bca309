' Runs card-processor operations and prepares the input fields of the MerchantOtp form, both keyed
' on the exact caption in lblfuncion. TheFactoryHKA_Validaciones matches that caption to an
' operation. For operations tied to a processor, it also maps the caption to a processor number
' from 1 to 5. It then calls the matching method on amores, splits the pipe-delimited reply and
' passes the pieces to Anssino and DevolverRespuestasAnsw. LatinPagos_parametros sets labels,
' default values and read-only flags for a caption. Text that matches no caption does nothing in
' the first method and locks both inputs in the second.
Imports System.Math
Imports Selvitix.ModPrinter
Imports Selvitix.ModMain

Partial Public Class MerchantOtp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Performs the operation named by lblfuncion.Text. Each branch counts a first reply field of
    ''' "201" as success and reports the outcome through Anssino, then fills txtanswer from the
    ''' split reply.
    ''' </summary>
    Private Sub TheFactoryHKA_Validaciones()

        ' The purchase branch needs an amount. IsNumeric is checked first so that CDbl below never
        ' meets text it cannot convert. Zero or negative amounts get the same warning, and nothing
        ' is sent.
        If lblfuncion.Text = "Compra con Tarjeta 1000 PAGOS" Or lblfuncion.Text = "Compra con Tarjeta LATINPAGO" Or lblfuncion.Text = "Compra con Tarjeta BNC" Or lblfuncion.Text = "Compra con Tarjeta BDT" Or lblfuncion.Text = "Compra con Tarjeta RAPIDPAGO" Then
            If IsNumeric(txtmontovalor1.Text) = False Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                If CDbl(txtmontovalor1.Text) <= 0 Then
                    MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else
                    ' The outer condition admits only these five captions, so the Byte always ends
                    ' up between 1 and 5 here and is never sent as its initial 0. Example: "Compra
                    ' con Tarjeta BNC" gives 3.
                    Dim NroProcesador As Byte = 0
                    Select Case lblfuncion.Text
                        Case "Compra con Tarjeta 1000 PAGOS"
                            NroProcesador = 1
                        Case "Compra con Tarjeta LATINPAGO"
                            NroProcesador = 2
                        Case "Compra con Tarjeta BNC"
                            NroProcesador = 3
                        Case "Compra con Tarjeta BDT"
                            NroProcesador = 4
                        Case "Compra con Tarjeta RAPIDPAGO"
                            NroProcesador = 5
                    End Select

                    Dim cadena() As String
                    ' The amount is converted again with CDbl under the current culture, as
                    ' IsNumeric judged it. txtotroparametro is sent as typed, and every purchase
                    ' passes the same fixed "1" and 0.
                    cadena = Split(amores.Compra_TarjetasN(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, NroProcesador, CStr(1), OperadorDiariodeTurno, 0), "|")
                    ' Field 0 of the split reply is the status code. Example: a reply beginning
                    ' "201|" gives cadena(0) = "201" and counts as success; any other first field
                    ' is a failure.
                    If cadena(0) = "201" Then
                        Anssino(True)
                        Select Case cadena(1)
                            Case ""
                            Case Else
                        End Select
                    Else
                        Anssino(False)
                    End If

                    ' The answer box is filled on failure as well as on success, so the platform's
                    ' details are shown either way.
                    txtanswer.Text = DevolverRespuestasAnsw(cadena)

                End If

            End If


        ElseIf lblfuncion.Text = "Anulación Tarjeta 1000 PAGOS" Or lblfuncion.Text = "Anulación Tarjeta LATINPAGO" Or lblfuncion.Text = "Anulación Tarjeta BNC" Or lblfuncion.Text = "Anulación Tarjeta BDT" Or lblfuncion.Text = "Anulación Tarjeta RAPIDPAGO" Then
            ' A void uses the same amount checks as a purchase, with the same warning for text
            ' that is not numeric and for values of zero or less.
            If IsNumeric(txtmontovalor1.Text) = False Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
            Else
                If CDbl(txtmontovalor1.Text) <= 0 Then
                    MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")

                Else
                    ' The caption maps to a processor number in the same order as for purchases:
                    ' 1000 PAGOS 1, LATINPAGO 2, BNC 3, BDT 4, RAPIDPAGO 5.
                    Dim NroProcesador As Byte = 0
                    Select Case lblfuncion.Text
                        Case "Anulación Tarjeta 1000 PAGOS"
                            NroProcesador = 1
                        Case "Anulación Tarjeta LATINPAGO"
                            NroProcesador = 2
                        Case "Anulación Tarjeta BNC"
                            NroProcesador = 3
                        Case "Anulación Tarjeta BDT"
                            NroProcesador = 4
                        Case "Anulación Tarjeta RAPIDPAGO"
                            NroProcesador = 5
                    End Select
                    Dim cadena() As String
                    ' Unlike the purchase call, the void call passes an empty string as its second
                    ' argument and sends no operator or fixed flags.
                    cadena = Split(amores.Anulacion_CompraN(NroPosPlat, "", CDbl(txtmontovalor1.Text), txtotroparametro.Text, NroProcesador), "|")
                    If cadena(0) = "201" Then
                        Anssino(True)
                        Select Case cadena(1)
                            Case ""
                            Case Else
                        End Select
                    Else
                        Anssino(False)
                    End If

                    txtanswer.Text = DevolverRespuestasAnsw(cadena)
                End If

            End If


        ElseIf lblfuncion.Text = "Ultima Transacción Aprobada 1000 PAGOS" Or lblfuncion.Text = "Ultima Transacción Aprobada LATINPAGO" Or lblfuncion.Text = "Ultima Transacción Aprobada BNC" Or lblfuncion.Text = "Ultima Transacción Aprobada BDT" Or lblfuncion.Text = "Ultima Transacción Aprobada RAPIDPAGO" Then
            ' Reprinting the last approved voucher needs no amount, so this branch skips
            ' validation and goes straight to the processor mapping.
            Dim NroProcesador As Byte = 0
            Select Case lblfuncion.Text

                Case "Ultima Transacción Aprobada 1000 PAGOS"
                    NroProcesador = 1
                Case "Ultima Transacción Aprobada LATINPAGO"
                    NroProcesador = 2
                Case "Ultima Transacción Aprobada BNC"
                    NroProcesador = 3
                Case "Ultima Transacción Aprobada BDT"
                    NroProcesador = 4
                Case "Ultima Transacción Aprobada RAPIDPAGO"
                    NroProcesador = 5
            End Select
            Dim cadena() As String
            ' Only the POS number and the processor number are sent; the reply is judged by the
            ' same "201" rule.
            cadena = Split(amores.Imprime_UltimoVoucher_AprobadoN(NroPosPlat, NroProcesador), "|")
            If cadena(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(cadena)

        ElseIf lblfuncion.Text = "Cierre de Lote 1000 PAGOS" Or lblfuncion.Text = "Cierre de Lote LATINPAGO" Or lblfuncion.Text = "Cierre de Lote BNC" Or lblfuncion.Text = "Cierre de Lote BDT" Or lblfuncion.Text = "Cierre de Lote RAPIDPAGO" Then
            ' Closing a batch takes no typed input, only the processor number mapped from the
            ' caption.
            Dim NroProcesador As Byte = 0
            Select Case lblfuncion.Text
                Case "Cierre de Lote 1000 PAGOS"
                    NroProcesador = 1
                Case "Cierre de Lote LATINPAGO"
                    NroProcesador = 2
                Case "Cierre de Lote BNC"
                    NroProcesador = 3
                Case "Cierre de Lote BDT"
                    NroProcesador = 4
                Case "Cierre de Lote RAPIDPAGO"
                    NroProcesador = 5
            End Select

            Dim cadena() As String
            cadena = Split(amores.Cierre_CajaN(NroPosPlat, NroProcesador), "|")
            If cadena(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(cadena)

        ElseIf lblfuncion.Text = "Reporte Resumido de Operaciones 1000 PAGOS" Or lblfuncion.Text = "Reporte Resumido de Operaciones LATINPAGO" Or lblfuncion.Text = "Reporte Resumido de Operaciones BNC" Or lblfuncion.Text = "Reporte Resumido de Operaciones BDT" Or lblfuncion.Text = "Reporte Resumido de Operaciones RAPIDPAGO" Then
            Dim NroProcesador As Byte = 0
            Select Case lblfuncion.Text
                Case "Reporte Resumido de Operaciones 1000 PAGOS"
                    NroProcesador = 1
                Case "Reporte Resumido de Operaciones LATINPAGO"
                    NroProcesador = 2
                Case "Reporte Resumido de Operaciones BNC"
                    NroProcesador = 3
                Case "Reporte Resumido de Operaciones BDT"
                    NroProcesador = 4
                Case "Reporte Resumido de Operaciones RAPIDPAGO"
                    NroProcesador = 5
            End Select

            Dim cadena() As String
            ' The summary-report caption calls Reporte_TotalDetallado with the POS number and
            ' processor number, and its reply is handled like the others.
            cadena = Split(amores.Reporte_TotalDetallado(NroPosPlat, NroProcesador), "|")
            If cadena(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(cadena)

        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then
            ' The voucher-by-number operation is not tied to a processor. Only the POS number and
            ' the typed voucher number are sent.
            Dim cadena() As String
            ' Val reads leading digits and stops at the first character it cannot use, so "12ab"
            ' gives 12 and empty text gives 0. CInt then rounds half to even, so "2.5" becomes 2
            ' and "3.5" becomes 4. A number past the Integer range is sent as 0, which the platform
            ' refuses as an incorrect voucher number.
            cadena = Split(amores.Imprime_Voucher_NRO(NroPosPlat, NroVoucherDigitado()), "|")
            If cadena(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(cadena)
        ElseIf lblfuncion.Text = "Cierre de Lote 1000 PAGOS" Or lblfuncion.Text = "Cierre de Lote LATINPAGO" Or lblfuncion.Text = "Cierre de Lote BNC" Or lblfuncion.Text = "Cierre de Lote BDT" Or lblfuncion.Text = "Cierre de Lote RAPIDPAGO" Then
            Dim NroProcesador As Byte = 0
            Select Case lblfuncion.Text
                Case "Cierre de Lote Tarjeta 1000 PAGOS"
                    NroProcesador = 1
                Case "Cierre de Lote Tarjeta LATINPAGO"
                    NroProcesador = 2
                Case "Cierre de Lote Tarjeta BNC"
                    NroProcesador = 3
                Case "Cierre de Lote Tarjeta BDT"
                    NroProcesador = 4
                Case "Cierre de Lote Tarjeta RAPIDPAGO"
                    NroProcesador = 5
            End Select
            Dim cadena() As String
            cadena = Split(amores.Cierre_CajaN(NroPosPlat, NroProcesador), "|")
            If cadena(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If

            txtanswer.Text = DevolverRespuestasAnsw(cadena)

        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then
            Dim cadena() As String
            cadena = Split(amores.Mostrar_Voucher_NRO(NroPosPlat, NroVoucherDigitado()), "|")
            ' Only in this branch does a failure replace the platform's reply. txtanswer gets a
            ' fixed not-found message, and DevolverRespuestasAnsw is not called.
            If cadena(0) = "201" Then
                Anssino(True)
                txtanswer.Text = DevolverRespuestasAnsw(cadena)
            Else
                txtanswer.Text = "Resultado No encontrado"
                Anssino(False)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Sets up the form for the caption in lblfuncion before the user types. Payment captions reset
    ''' the amount and the second field and put IDpais and Mone in the labels. Voucher-by-number
    ''' captions lock the amount and mark the second input required. All other captions lock both
    ''' boxes.
    ''' </summary>
    Private Sub LatinPagos_parametros()
        ' Nothing in this method sets ReadOnly back to False. The payment branches therefore leave
        ' both boxes read-only or editable, as they already were.
        If lblfuncion.Text = "Validar Pago Movil" Then
            ' CStr(0) gives "0", so the amount box starts with text that IsNumeric accepts.
            txtmontovalor1.Text = CStr(0)
            txtotroparametro.Text = ""
            lblreq2.Text = IDpais.ToString
            Label2.Text = Mone.ToString

        ElseIf lblfuncion.Text = "Enviar Pago Movil P2P" Then
            ' The second field is cleared here too. Label3 also shows IDpais, which the "Validar
            ' Pago Movil" branch leaves alone.
            txtmontovalor1.Text = CStr(0)
            lblreq2.Text = IDpais.ToString
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString

        ElseIf lblfuncion.Text = "Validar C2P" Then
            txtmontovalor1.Text = CStr(0)
            lblreq2.Text = IDpais.ToString
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString

        ElseIf lblfuncion.Text = "Enviar Vuelto Digital P2P" Then
            txtmontovalor1.Text = CStr(0)
            lblreq2.Text = IDpais.ToString
            txtotroparametro.Text = ""
            Label2.Text = Mone.ToString
            Label3.Text = IDpais.ToString

        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then

            ' Label3 names the voucher number as the expected input. Only the second input is
            ' marked "Requerido", and the amount box is locked.
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"

        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then
            ' Showing a voucher gets the same setup as printing one, so both voucher-by-number
            ' operations present identical fields.
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"

        ElseIf lblfuncion.Text = "Imprimir Ultimo Voucher" Then
            ' Label3 is blanked and both boxes are locked, as the final Else does for unlisted
            ' captions. Here Label3 is cleared as well.
            Label3.Text = ""
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"

        ElseIf lblfuncion.Text = "Consultar Balance de las Cuentas" Then
            Label3.Text = ""
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"

        ElseIf lblfuncion.Text = "Reporte Histórico de Operaciones" Then
            Label3.Text = ""
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"
        Else
            ' Any caption not listed above ends here, the processor captions of the first method
            ' among them. Label3 keeps whatever it showed before.
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"

        End If
    End Sub
End Class
