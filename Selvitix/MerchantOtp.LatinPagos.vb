' Runs payment and voucher operations chosen by the text of lblfuncion, and filters the keys typed
' into the entry fields. LatinPagos_Validaciones matches that text, checks the amount where one is
' needed and calls a method on amores. It splits the reply on "|" and treats "201" in the first
' field as success. Anssino shows the outcome as an icon and a word, and txtanswer gets the reply
' text. NroPosPlat is passed to every amores call; it is set when the user picks a gateway in
' CmbPasarella, and the configuration button works on that same value. Enter in each field moves
' focus on toward ToolStrip1.
Partial Public Class MerchantOtp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only one branch runs, and only on an exact text match, so a label text that matches no
    ''' branch does nothing. Every branch that shows a result first calls Anssino and then sets
    ''' txtanswer.
    ''' </summary>
    Private Sub LatinPagos_Validaciones()
        If lblfuncion.Text = "Validar Pago Movil" Then
            ' IsNumeric accepts signed text such as "-5", so the next check is needed to reject
            ' it. "0" is rejected there as well, so only amounts above zero reach amores.
            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Exit Sub
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Exit Sub
            Else
                ' The reply is a "|"-separated string. A non-empty second field on success is sent
                ' to ModMain.ReciboAllPos wrapped as "****" & value & "|", and an empty one prints
                ' nothing.
                Dim asdefg As String() = Split(amores.Validar_PagoMovil(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, OperadorDiariodeTurno, 0, "Pago - Compra desde consola", 0, "", ""), "|")
                If asdefg(0) = "201" Then
                    Anssino(True)
                    Dim qwe As String = asdefg(1)

                    If qwe <> "" Then
                        ModMain.ReciboAllPos("****" & qwe & "|")
                    End If
                Else
                    Anssino(False)
                End If
                ' This line runs on success and on failure, so the answer box is filled either
                ' way.
                txtanswer.Text = DevolverRespuestasAnsw(asdefg)
                Exit Sub
            End If

        ElseIf lblfuncion.Text = "Validar C2P" Then


            ' The reference is "Cons", then the time as HHmmss, then the Main.LblFecaja text with
            ' slashes removed. "HH" is a 24-hour clock, so 02:05:07 gives 020507 and 14:05:07 gives 140507.
            ' Two operations in the same second on the same date get the same reference.
            Dim RefLocal As String = ("Cons" & Replace((Format(TimeOfDay, "HH:mm:ss")), ":", "") + Replace(Main.LblFecaja.Text, "/", ""))

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Exit Sub
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Exit Sub
            Else
                ' The call gets the reference built above, while the Pago Movil call at the top
                ' passes a fixed description and OperadorDiariodeTurno in those places and an
                ' empty string here.
                Dim asdefg As String() = Split(amores.Validar_C2P(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, "", 0, RefLocal, 0, "", ""), "|")
                If asdefg(0) = "201" Then
                    Anssino(True)
                    Dim qwe As String = asdefg(1)
                    If qwe <> "" Then
                        ModMain.ReciboAllPos("****" & qwe & "|")
                    End If
                Else
                    Anssino(False)

                End If
                txtanswer.Text = DevolverRespuestasAnsw(asdefg)
                Exit Sub
            End If
        ElseIf lblfuncion.Text = "Enviar Pago Movil P2P" Then


            ' This is the same reference format as in the C2P branch and is built before the
            ' amount check. It is thrown away if the amount is rejected.
            Dim RefLocal As String = ("Cons" & Replace((Format(TimeOfDay, "HH:mm:ss")), ":", "") + Replace(Main.LblFecaja.Text, "/", ""))

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Exit Sub
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Exit Sub
            Else
                ' The P2P Pago Movil branch and the Vuelto Digital branch make this same call with
                ' the same arguments, so only the label text tells them apart.
                Dim asdefg As String() = Split(amores.Cambio_Cliente(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, CStr(0), RefLocal), "|")
                If asdefg(0) = "201" Then
                    Anssino(True)
                    Dim qwe As String = asdefg(1)
                    If qwe <> "" Then
                        ModMain.ReciboAllPos("****" & qwe & "|")
                    End If
                Else
                    Anssino(False)

                End If
                txtanswer.Text = DevolverRespuestasAnsw(asdefg)
                Exit Sub
            End If
        ElseIf lblfuncion.Text = "Enviar Vuelto Digital P2P" Then


            Dim RefLocal As String = ("Cons" & Replace((Format(TimeOfDay, "HH:mm:ss")), ":", "") + Replace(Main.LblFecaja.Text, "/", ""))

            If Not IsNumeric(txtmontovalor1.Text) Then
                MsgBox("Valor en " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Exit Sub
            ElseIf CDbl(txtmontovalor1.Text) <= 0 Then
                MsgBox("Valor en  " & Mone.ToString & " incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Exit Sub
            Else
                Dim asdefg As String() = Split(amores.Cambio_Cliente(NroPosPlat, CDbl(txtmontovalor1.Text), txtotroparametro.Text, CStr(0), RefLocal), "|")
                If asdefg(0) = "201" Then
                    Anssino(True)
                    Dim qwe As String = asdefg(1)
                    If qwe <> "" Then
                        ModMain.ReciboAllPos("****" & qwe & "|")
                    End If
                Else
                    Anssino(False)

                End If
                txtanswer.Text = DevolverRespuestasAnsw(asdefg)
                Exit Sub
            End If


        ElseIf lblfuncion.Text = "Imprimir Ultimo Voucher" Then
            ' No input is checked here. The reply is only tested for "201" and then shown, and no
            ' receipt is printed from it.
            Dim asdefga As String() = Split(amores.Imprime_UltimoVoucher_AprobadoN(NroPosPlat, 0), "|")
            If asdefga(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If
            txtanswer.Text = DevolverRespuestasAnsw(asdefga)


        ElseIf lblfuncion.Text = "Consultar Balance de las Cuentas" Then
            ' This branch and the next make the same call and differ only in the second argument,
            ' 8 or 9.
            Dim asdefga As String() = Split(amores.Reporte_TotalDetallado(NroPosPlat, 8), "|")
            If asdefga(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If
            txtanswer.Text = DevolverRespuestasAnsw(asdefga)

        ElseIf lblfuncion.Text = "Reporte Histórico de Operaciones" Then
            Dim asdefga As String() = Split(amores.Reporte_TotalDetallado(NroPosPlat, 9), "|")
            If asdefga(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If
            txtanswer.Text = DevolverRespuestasAnsw(asdefga)
        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then
            Dim nroVoucher As Integer
            Try
                ' Val reads leading digits and stops at the first other character, so "12abc"
                ' gives 12 and empty text gives 0. CInt then rounds halves to even, so "3.5" gives
                ' 4 and "2.5" gives 2. A value outside the Integer range raises the
                ' OverflowException caught below.
                nroVoucher = CInt(Val(txtotroparametro.Text))
            Catch ex As OverflowException
                MsgBox("Número de voucher incorrecto", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Exit Sub
            End Try
            Dim asdefga As String() = Split(amores.Imprime_Voucher_NRO(NroPosPlat, nroVoucher), "|")
            If asdefga(0) = "201" Then
                Anssino(True)
            Else
                Anssino(False)
            End If
            txtanswer.Text = DevolverRespuestasAnsw(asdefga)
        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then
            Dim nroVoucher As Integer
            Try
                nroVoucher = CInt(Val(txtotroparametro.Text))
            Catch ex As OverflowException
                ' This branch reports a number that cannot be read in the same way as a voucher
                ' that is not found, with the same text and a failed status.
                txtanswer.Text = "Resultado No encontrado"
                Anssino(False)
                Exit Sub
            End Try
            Dim asdefga As String() = Split(amores.Mostrar_Voucher_NRO(NroPosPlat, nroVoucher), "|")
            If asdefga(0) = "201" Then

                Anssino(True)
                txtanswer.Text = DevolverRespuestasAnsw(asdefga)
            Else
                ' On failure the fixed message is shown instead of the reply text, unlike the
                ' other branches.
                txtanswer.Text = "Resultado No encontrado"
                Anssino(False)
            End If

        End If
    End Sub
    Private Sub Tlconfig_Click(sender As Object, e As EventArgs) Handles tlconfig.Click
        ' Nothing happens until a gateway has been chosen, because NroPosPlat is only set once one
        ' is selected.
        If CmbPasarella.Text = "" Or CmbPasarella.Text = "" Then Exit Sub

        Seguro(1, "Configuración de Merchant server ID " & NroPosPlat)
        ' HrespA is read right after Seguro returns, and only when it is True does the settings
        ' dialog open. ShowDialog blocks, so Iniciar_Configuraciones runs only after the dialog
        ' closes, with the settings as they stand then.
        If HrespA Then
            MerchantSettings.PrepararEspConf(NroPosPlat)
            MerchantSettings.ShowDialog()
            Dim Amoosg As New MchSePotocols
            Amoosg.Iniciar_Configuraciones(NroPosPlat)
        End If
    End Sub
    ''' <summary>
    ''' True shows the accept image with "Satisfactoria", and False shows the cross image with
    ''' "Fallida".
    ''' </summary>
    Private Sub Anssino(ilo As Boolean)
        If ilo Then
            pbanswer.BackgroundImage = My.Resources.accept
            Label4.Text = "Satisfactoria"
        Else
            pbanswer.BackgroundImage = My.Resources.cross
            Label4.Text = "Fallida"
        End If
    End Sub


    Private Sub Txtmontovalor1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmontovalor1.KeyPress
        ' Both separator keys are passed through Cambiadecimales and the result is turned back
        ' into a character with Chr before the filter below sees it.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(13), ",", ".", Chr(8), "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"

            ' Setting KeyChar to the null character drops the keystroke, so only digits, the two
            ' separators, Backspace and Enter reach the box.
            Case Else : e.KeyChar = ChrW(0)
        End Select

        If e.KeyChar = Chr(13) Then
            ' Enter moves on to the reference box when it can be edited, and otherwise goes
            ' straight to the toolbar.
            If Not txtotroparametro.ReadOnly Then
                txtotroparametro.Focus()
            Else
                ToolStrip1.Focus()

            End If


        End If
    End Sub
    Private Sub Txtotroparametro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtotroparametro.KeyPress
        ' When the caption reads "# REF" the filter is skipped and any character is accepted.
        ' Otherwise only digits and the letters V, J, G and P are allowed, and only as upper case.
        If Label3.Text <> "# REF" Then
            Select Case e.KeyChar
                Case Chr(13), Chr(8), "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "V", "J", "G", "P"

                Case Else : e.KeyChar = ChrW(0)
            End Select
        End If

        If e.KeyChar = Chr(13) Then
            ' A disabled payment type combo is skipped on Enter.
            If Me.CMBTipopago.Enabled Then
                CMBTipopago.Focus()
            Else
                ToolStrip1.Focus()

            End If


        End If
    End Sub


    Private Sub CMBTipopago_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CMBTipopago.KeyPress
        Select Case e.KeyChar
            Case Chr(13), Chr(8), "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"

            Case Else : e.KeyChar = ChrW(0)
        End Select

        If e.KeyChar = Chr(13) Then
            ToolStrip1.Focus()

        End If
    End Sub

    Private Sub CmbPasarella_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPasarella.SelectedIndexChanged
        ' The check on Focused makes the handler ignore changes made from code while the combo is
        ' not focused, so only a selection by the user resets NroPosPlat and calls OrdenarAqui.
        If Not CmbPasarella.Focused Then Exit Sub

        If CmbPasarella.Text <> "" Then
            NroPosPlat = Esther.DevMerchanProvidersINT(CmbPasarella.Text)
            OrdenarAqui()
        End If
    End Sub

End Class
