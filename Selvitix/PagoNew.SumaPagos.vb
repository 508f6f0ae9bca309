' Payment-screen logic of the sales form: it totals the payment grid against the sale total,
' drives the status labels and icons, and handles discounts, surcharges, credit assignment,
' attachments and customer lookup. SumaPagos is the hub. It walks the DbPagos rows, sets the
' shared credit and IGTF fields, calls CheckIGTFNew, and then compares the paid sum with LblFinal
' to show change, shortfall or exact payment. The discount and surcharge handlers call SumaPagos
' before opening FrmDesc, and again after ventas.AutosumaFac and IClonInf, so the labels follow
' the recalculated total. Many amounts live as label text converted implicitly, so those labels
' must hold numeric text, which RepararValoresNumericos restores.
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when the sale must be blocked: a day limit is set, the restriction check
    ''' passes, the date parses, and the cash-register date is not later than that date plus
    ''' maximodia_afact days. With a limit of 30, the limit day is day 0 + 30 = day 30. Day 30 still
    ''' blocks and day 31 is allowed.
    ''' </summary>
    Friend Function NoVenderhastaxdias(ByVal cfecha1 As String) As Boolean
        If maximodia_afact = 0 Then Return False

        If Pagos.VerificarRestriccionCompleja(ventas.db1) = False Then
            Return False
        End If
        ' NotificarVenta is set before the length and parse checks, so it stays True even when the
        ' method then returns False for a short or unparsable date.
        NotificarVenta = True
        ' Text shorter than five characters is treated as no previous date and never blocks.
        If cfecha1.Length < 5 Then
            Return False
        End If
        Try
            Dim cfecha As Date = EformatTime(Main.LblFecaja.Text)
            Dim cfecha0 As Date = EformatTime(cfecha1)
            Dim cfecha2 As Date = DateAdd(DateInterval.Day, maximodia_afact, cfecha0)
            ' The comparison is strict, so the limit day itself still shows the warning and
            ' blocks.
            If cfecha > cfecha2 Then
                Return False
            End If
            MsgBox("¡No se Puede Facturar a este Cliente hasta no haber cumplido el Plazo de Facturación!", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Permitido facturar despues del " & cfecha2)
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Converts the three first balance labels (base currency, Monex1, Monex2) to the base currency
    ''' and sums them. It does the same for the three second labels and shows the first sum minus
    ''' the second. For example, 100 + 0 + 0 against 40 + 0 + 0 shows 60.
    ''' </summary>
    Public Sub SumaSaldosafav()
        Dim saldos As Double = 0
        Dim salmone1 As Double = 0
        Dim salmone2 As Double = 0

        If IsNumeric(lblafavorA.Text) = True Then
            ' Implicit conversion from label text; IsNumeric guards it.
            saldos = lblafavorA.Text
        End If
        If IsNumeric(lblafavorB.Text) = True Then
            salmone1 = PriceInDifMoneyUPS(lblafavorB.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString()))
        End If

        If IsNumeric(lblafavorC.Text) = True Then
            salmone2 = PriceInDifMoneyUPS(lblafavorC.Text, DevMonedaValorcambioDeCobroDBL(Monex2.ToString()))
        End If
        ' Only this first total is rounded to DecTot; the second sum is subtracted unrounded.
        Dim SaldosTotUPS As Double = My_Formati(saldos + salmone1 + salmone2, DecTot)


        ' Reset so that a non-numeric label in the second group counts as zero instead of reusing
        ' the first group's value.
        saldos = 0
        salmone1 = 0
        salmone2 = 0

        If IsNumeric(lblafav1.Text) = True Then
            saldos = lblafav1.Text
        End If
        If IsNumeric(lblafav2.Text) = True Then
            salmone1 = PriceInDifMoneyUPS(lblafav2.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString()))
        End If

        If IsNumeric(lblafav3.Text) = True Then
            salmone2 = PriceInDifMoneyUPS(lblafav3.Text, DevMonedaValorcambioDeCobroDBL(Monex2.ToString()))
        End If
        Dim MontoSProUsado As Double = SaldosTotUPS - (saldos + salmone1 + salmone2)
        lblSaldoDispo.Text = My_Formati(MontoSProUsado, DecTot)
        LblSaldoExplica.Text = "Saldo a Favor " & Mone.ToString() & " " & My_Formati(MontoSProUsado, DecTot)

    End Sub

    ''' <summary>
    ''' Check state and visibility change together, so the checkbox is only visible while checked.
    ''' </summary>
    Private Sub IncluirGuiaDeDespachoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncluirGuiaDeDespachoToolStripMenuItem.Click
        If chkguia.CheckState = CheckState.Checked Then
            chkguia.CheckState = CheckState.Unchecked
            chkguia.Visible = False
        Else
            chkguia.CheckState = CheckState.Checked
            chkguia.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Cancelling or failing leaves lbladjuntar empty, which also clears any previously chosen
    ''' attachment.
    ''' </summary>
    Private Sub Tladjuntar_Click(sender As Object, e As EventArgs) Handles tladjuntar.Click
        Dim fic As New OpenFileDialog
        fic.Title = "Adjuntar Archivo para Enviar"
        fic.Filter = "Todos los archivos (*.*) |*.*"
        Try
            lbladjuntar.Text = ""
            If fic.ShowDialog = Windows.Forms.DialogResult.OK Then
                lbladjuntar.Text = fic.FileName
            End If
        Catch ex As Exception
            lbladjuntar.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Enter moves focus to the seller combo when it is enabled, otherwise to the transport combo.
    ''' </summary>
    Private Sub Txtotrosmsg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtotrosmsg.KeyPress
        If e.KeyChar = Chr(13) Then
            If cmbvende.Enabled = True Then
                cmbvende.Focus()
            Else
                cmbtramsporte.Focus()
            End If
        End If
    End Sub

    Friend Sub SumaPagos()

        ' Each pass starts as a cash sale. Only a row whose payment category is 0 switches it back
        ' to credit.
        deContadoOaCRedito = False
        lbltipodevenTa.Text = "CONTADO"
        BloquearAlCambiarClienteAqui(False)
        ' The IGTF flag and amount are reset unless the grid is empty and the label reads "Total".
        ' In that case the earlier values persist.
        If DbPagos.RowCount > 0 Or LblIgtfMUestra.Text <> "Total" Then
            siAplicaIGTFenpagos = False
            MOntoAplicanteIGTF = 0
        End If

        MetValCredit = False
        lblpgo.Text = ""

        Dim i As Integer
        Dim npay As Double
        Dim ImporMoneyp1 As Double = 0
        For i = 0 To DbPagos.RowCount - 1
            Dim nmontoRowi As Double = 0
            ' A non-numeric amount in column 4 counts as zero for every sum below.
            If IsNumeric(DbPagos(4, i).Value) Then nmontoRowi = DbPagos(4, i).Value
            npay = npay + nmontoRowi

            If nmontoRowi < 0 Then ColorearUnaLinea(DbPagos, i, Color.LightCoral)
            Dim iDcategoriaMedioPAGO As Byte = DevCategoriaMedioPagoBYTE(DbPagos(9, i).Value)

            ' Rows whose currency column differs from Mone are summed here. That sum decides below
            ' whether a single payment gets category 10.
            If DbPagos(2, i).Value <> Mone.ToString() Then
                ImporMoneyp1 += nmontoRowi
            End If

            If iDcategoriaMedioPAGO = 0 Then
                deContadoOaCRedito = True
                lbltipodevenTa.Text = "CREDITO"
            End If

            If iDcategoriaMedioPAGO = 5 Then
                If TxtRif.Text <> "" Then
                    BloquearAlCambiarClienteAqui(True)
                End If
            End If

            ' A positive column 26 marks credit validation and locks customer changes, whatever
            ' the row's category.
            If Val(DbPagos(26, i).Value) > 0 Then
                MetValCredit = True
                BloquearAlCambiarClienteAqui(True)
            End If


            ' A positive column 21 marks the row as IGTF-applicable, and its amount is added to
            ' the taxable base.
            If Val(DbPagos(21, i).Value) > 0 Then
                siAplicaIGTFenpagos = True
                MOntoAplicanteIGTF += nmontoRowi
            End If
            ' After the loop this holds the last row's category; the row-count check below may
            ' overwrite it.
            lblpgo.Text = DbPagos(9, i).Value
        Next
        ' A non-empty grid with no IGTF row switches the display to "Auto".
        If siAplicaIGTFenpagos = False And DbPagos.RowCount > 0 Then
            LblIgtfMUestra.Text = "Auto"
        End If

        ' Runs after the IGTF flags and base are gathered and before LblFinal is read.
        CheckIGTFNew()

        Dim nfinal As Double = LblFinal.Text
        Dim npayi As Double = npay
        Dim ndiferencia As Double = 0
        Dim NVuelto As Double = 0
        LblPagado.Text = My_Formati(npayi, DecTot)
        LblCambioEDIV.Text = ""

        BtnVuelto.Enabled = False

        BtnAfavorCliente.Enabled = False
        ' More than one row shows category 11. A single foreign-currency row covering the total
        ' shows category 10. An empty grid also gets 10 when the total is zero or less, since
        ' ImporMoneyp1 stays 0.
        If DbPagos.RowCount > 1 Then
            lblpgo.Text = DevCategoriaMedioPagoSTR(11)
        Else
            If ImporMoneyp1 >= nfinal Then lblpgo.Text = DevCategoriaMedioPagoSTR(10)
        End If

        ' Example: a total of 100 with 120 paid shows 20 as change and enables BtnVuelto.
        ' BtnAfavorCliente is also enabled, but only when a customer id is set. With 80 paid, it
        ' shows 20 as "Falta".
        If npayi > nfinal Then
            NVuelto = npayi - nfinal
            LblFalta.Text = My_Formati(NVuelto, DecTot)
            BtnVuelto.Enabled = True
            If Val(lblidcl.Text) > 0 Then BtnAfavorCliente.Enabled = True
            Label4.Text = "Vuelto o Cambio"
            Label4.ForeColor = Color.Blue
            LblFaltaE.ForeColor = Color.Blue
            LblFaltaEDIV.ForeColor = Color.Blue
        ElseIf npayi < nfinal Then
            ndiferencia = nfinal - npayi
            LblFalta.Text = My_Formati(ndiferencia, DecTot)
            Label4.Text = "Falta"
            Label4.ForeColor = Color.Maroon
            LblFaltaE.ForeColor = Color.Maroon
            LblFaltaEDIV.ForeColor = Color.Maroon

        Else
            LblFalta.Text = My_Formati(0, DecTot)
            Label4.Text = "Pago Exacto"
            Label4.ForeColor = Color.Black
            LblFaltaE.ForeColor = Color.Black
            LblFaltaEDIV.ForeColor = Color.Black
        End If

        LblfinalE.Text = Mone.ToString() & " " & LblFinal.Text
        LblfinalEDIV.Text = ""
        LblPagadoE.Text = Mone.ToString() & " " & LblPagado.Text
        LblPagadoEDIV.Text = ""

        LblFaltaE.Text = Mone.ToString() & " " & LblFalta.Text
        LblFaltaEDIV.Text = ""
        ' Must run after the branch above, because it reads Label4 and LblFalta as set there.
        ValidarDatosINfo()
        ' The secondary-currency labels are filled only in this mode; otherwise they stay blank
        ' from the lines above.
        If PvpEnOtraMOneda Then

            LblfinalEDIV.Text = Monex1.ToString() & " " & My_Formati(ModMain.PriceInDifMoneyDownS(LblFinal.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString())), DecTot)
            LblPagadoEDIV.Text = Monex1.ToString() & " " & My_Formati(ModMain.PriceInDifMoneyDownS(LblPagado.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString())), DecTot)
            LblFaltaEDIV.Text = Monex1.ToString() & " " & My_Formati(ModMain.PriceInDifMoneyDownS(LblFalta.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString())), DecTot)

        End If

    End Sub

    ''' <summary>
    ''' Clears and re-sets the confirmation icons. The "&gt; 0" tests convert label text implicitly,
    ''' so the labels must be numeric.
    ''' </summary>
    Sub ValidarDatosINfo()
        LblDctoEDIV.Text = ""
        LblRecargoEDIV.Text = ""
        LblPropinaEDIV.Text = ""
        LblCambioEDIV.Text = ""
        pidcto.Image = Nothing
        pirecargo.Image = Nothing
        pipropinas.Image = Nothing
        piVuelto.Image = Nothing
        piIgtf.Image = Nothing
        If lbldesc1.Text > 0 Then
            LblDctoEDIV.Text = lbldesc1.Text
            pidcto.Image = My.Resources.accept
        End If
        If lblrecar.Text > 0 Then
            LblRecargoEDIV.Text = lblrecar.Text
            pirecargo.Image = My.Resources.accept
        End If

        If lbltotigtf.Text > 0 Then
            piIgtf.Image = My.Resources.accept
        End If

        ' The change icon appears only when SumaPagos classified the difference as change.
        If Label4.Text = "Vuelto o Cambio" Then
            If LblFalta.Text > 0 Then
                LblCambioEDIV.Text = LblFalta.Text
                piVuelto.Image = My.Resources.accept
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Surcharges are disabled while Max_ReC is False.
        If Max_ReC = False Then Exit Sub
        Dim rvta As Double

        SumaPagos()

        TrazasLogs("Implementando Recargo Global|Pedido: " & LblPedidoE.Tag & "|Inicia proceso de Recargo x Monto Total " & LblfinalE.Text)
        ' The surcharge base is the sales form's subtotal minus its discount and current
        ' surcharge, rounded to DecTot.
        rvta = My_Formati(ventas.LBLSUBtotal.Text - ventas.lbldesc.Text - ventas.lblrecarga.Text, DecTot, 0)


        FrmDesc.PrepareDescRecarg(0, 99, lblrper.Text, ModMain.DevMonedaID(Mone.ToString()), rvta, lblrecar.Text)
        FrmDesc.ShowDialog()
        ' After the dialog the sale totals are recomputed and copied back, then the payment labels
        ' are refreshed.
        ventas.AutosumaFac()
        IClonInf()
        SumaPagos()
    End Sub

    Private Sub BtnDescuento_Click(sender As Object, e As EventArgs) Handles BtnDescuento.Click

        ' A surcharge already applied blocks the discount, which keeps discounts ahead of
        ' surcharges.
        If lblrecar.Text > 0 Then

            MsgBox("¡El descuento debe ir antes del recargo!", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Descuento antes del recargo")
            Exit Sub
        End If

        ' Unless allowed by SiDctoGlobalSobreDcTOUni, an existing per-product discount blocks a
        ' global one.
        If SiDctoGlobalSobreDcTOUni = False Then
            If ventas.lbldesproTot.Text > 0 Then
                MsgBox("¡No esta permitido aplicar un descuento Global sobre una venta con descuento por productos ya aplicado!", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Ya existe un descuento por productos en la venta")
                Exit Sub
            End If
        End If


        If YesCupon Then
            Dim Respuesta As Int16 = MsgBox("¿Desea Aplicar un Cupón de Descuento?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton1, "Cupones de Descuentos")
            ' The coupon path exits right after its dialog without the later recalculation.
            If Respuesta = MsgBoxResult.Yes Then
                SumaPagos()
                CuponOferAction.ShowDialog()
                Exit Sub
            End If
        End If

        If MdescU = True Then
            ' HrespA is cleared before Seguro(41, ""), so a leftover True cannot let the discount
            ' through.
            HrespA = False
            Seguro(41, "")
            If HrespA = False Then Exit Sub
        End If

        ' Max_des is passed to FrmDesc as the upper limit; zero or below disables discounts.
        If Max_des > 0 Then
            TrazasLogs("Implementando descuento Global|Pedido: " & LblPedidoE.Tag & "|Inicia proceso de descuento x Monto Total " & LblfinalE.Text)
            SumaPagos()
            FrmDesc.PrepareDescRecarg(1, Max_des, lblprd.Text, ModMain.DevMonedaID(Mone.ToString()), ventas.LBLSUBtotal.Text, lbldesc1.Text)

            FrmDesc.ShowDialog()

            ventas.AutosumaFac()
            IClonInf()
            SumaPagos()
        Else

            MsgBox("¡Los descuentos han sido deshabilitados!", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Porcentaje de descuento = 0")
        End If

        ' This final recompute also runs on the disabled path.
        SumaPagos()
    End Sub

    Friend Sub AdjudicarCredito(ByVal nifo As Int16, ByVal siigtf As Byte)
        ' The due date is the cash-register date plus nifo days; 15 days gives day 0 + 15.
        LblDaysCredit.Text = nifo
        lblfechavence.Text = DateAdd(DateInterval.Day, nifo, CDate(EformatTime(Main.LblFecaja.Text)))

        Dim nfinal As Double = LblFinal.Text
        Dim netiMone As String = Mone.ToString()
        Dim mFinal As Double = nfinal
        ' If any prior payment applied IGTF, the credit row is forced to carry IGTF.
        If siAplicaIGTFenpagos Then siigtf = 1
        CargarLineadeCredito(mFinal, netiMone, siigtf, lblfechavence.Text)
        SumaPagos()
    End Sub

    ''' <summary>
    ''' Replaces the whole grid with one row of payment category 0, which SumaPagos reads as credit.
    ''' The amount goes in columns 3 and 4, the Monex1 rate in column 10, the due date in 20 and the
    ''' IGTF flag in 21.
    ''' </summary>
    Private Sub CargarLineadeCredito(ByVal nMontoPay As Double, ByVal nMonedaStr As String, ByVal siigtf As Byte, VencimientoStr As String)
        ' Row images are released before the rows are cleared.
        LiberarImagenesPagos(DbPagos)
        DbPagos.Rows.Clear()


        Dim nImagen As Byte = 0
        Dim nmedio As String = DevCategoriaMedioPagoSTR(0)
        Dim nmonex As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString())
        Dim nummer As String = ""
        Dim ncat As Byte = 0


        Dim nhfecha As String = Main.LblFecaja.Text
        Dim nhtime As String = PrepararFormatoTimeFree(Main.lblhora.Text)
        Dim nheftipo As String = Main.LblFecaja.Text


        ' xfila is fixed False here, so no minus prefix is added to the amounts.
        Dim xfila As Boolean = False
        Dim mvueltox As String = ""
        If xfila Then mvueltox = "-"

        DbPagos.Rows.Add(
        {Nothing, nmedio, nMonedaStr, mvueltox & My_Formati(nMontoPay, DecTot), mvueltox & My_Formati(nMontoPay, DecTot), nummer,
        nImagen, 0, Val(LblPedidoE.Tag),
     DevCategoriaMedioPagoSTR(ncat), My_Formati(nmonex, DecTot), nhfecha, nhtime, 0, xfila, False, False, nheftipo, 0, "", VencimientoStr, siigtf, 0, False, 0, 0, 0})
        DbPagos.Rows(DbPagos.RowCount - 1).Height = 60
        Dim way As String = RutaMain.ToString() & EmpFolder & "Servicios\ppayp" & nImagen & ".png"
        Dim wayx As String = RutaLocal.ToString() & "Others\xidefault.png"
        Try

            ' Falls back to the local default image when the company-specific payment image is
            ' missing.
            If My.Computer.FileSystem.FileExists(way) = False Then
                way = wayx
            End If
            ' The image is copied into a new Bitmap and the loaded one disposed, since
            ' Image.FromFile keeps its file locked while alive.
            Using nimg As Image = Image.FromFile(way)
                DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = New Bitmap(nimg)
            End Using
        Catch ex As Exception
            ' Any image failure leaves the cell empty instead of aborting the credit row.
            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing

        End Try

    End Sub

    Private Sub Mnuntesi_Click(sender As Object, e As EventArgs) Handles mnuntesi.Click
        ' Deferred invoicing needs PermiteNTE and the user's confirmation before FacturarLegal(2).
        If PermiteNTE = False Then Exit Sub
        Dim Respuesta As Int16 = MsgBox("¿Desea Emitir una Orden de Entrega y postergar la facturación?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton1, "Facturación Postergada")
        If Respuesta = MsgBoxResult.No Then Exit Sub
        FacturarLegal(2)
    End Sub
    ''' <summary>
    ''' Resets non-numeric amount labels on both forms to 0, so the implicit conversions elsewhere
    ''' do not throw.
    ''' </summary>
    Sub RepararValoresNumericos()
        If IsNumeric(lblsub.Text) = False Then
            lblsub.Text = 0
        End If
        If IsNumeric(LblFinal.Text) = False Then
            LblFinal.Text = 0
        End If

        If IsNumeric(ventas.lbldpor.Text) = False Then
            ventas.lbldpor.Text = 0
        End If
        If IsNumeric(ventas.lbldesc.Text) = False Then
            ventas.lbldesc.Text = 0
        End If

        If IsNumeric(ventas.lblprr.Text) = False Then
            ventas.lblprr.Text = 0
        End If
        If IsNumeric(ventas.lblrecarga.Text) = False Then
            ventas.lblrecarga.Text = 0
        End If
        If IsNumeric(ventas.lblb1.Text) = False Then
            ventas.lblb1.Text = 0
        End If
        If IsNumeric(ventas.lblb2.Text) = False Then
            ventas.lblb2.Text = 0
        End If
        If IsNumeric(ventas.lblb3.Text) = False Then
            ventas.lblb3.Text = 0
        End If
        If IsNumeric(ventas.lblb4.Text) = False Then
            ventas.lblb4.Text = 0
        End If

        If IsNumeric(ventas.lblex.Text) = False Then
            ventas.lblex.Text = 0
        End If
        If IsNumeric(ventas.lbli1.Text) = False Then
            ventas.lbli1.Text = 0
        End If
        If IsNumeric(ventas.lbli2.Text) = False Then
            ventas.lbli2.Text = 0
        End If
        If IsNumeric(ventas.lbli3.Text) = False Then
            ventas.lbli3.Text = 0
        End If


    End Sub


    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub


    Private Sub TxtSearch_TextChanged(sender As Object, e As EventArgs) Handles TxtSearch.TextChanged
    End Sub

    Private Sub TxtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtSearch.KeyPress
        ' Digits, backspace, Enter, hyphen and ASCII letters pass unchanged; any other character
        ' has its KeyChar overwritten.
        Select Case e.KeyChar
            Case "0" To "9"
            Case vbBack
            Case vbCr
            Case "-"
            Case Else
                If (e.KeyChar >= "a" And e.KeyChar <= "z") Or (e.KeyChar >= "A" And e.KeyChar <= "Z") Then
                Else

                    e.KeyChar = ""


                End If
        End Select


        ' Enter starts the customer lookup.
        If e.KeyChar = Chr(13) Then
            TxtSEarchKeyPressRemote()

        End If
    End Sub

    Private Sub TxtSEarchKeyPressRemote()
        ' Skips an empty search, and a repeat of the last accepted search while a customer name is
        ' already shown.
        If TxtSearch.Text = "" Then Exit Sub
        If TxtSearch.Text = TxtSearch.Tag And LblNcliente.Text <> "" Then Exit Sub
        Dim TipoAsignado As Int16 = 1
        ' The "Membresía" mode searches with type 2 instead of 1.
        If LblPordonde.Text = "Membresía" Then
            TipoAsignado = 2
        End If
        ' A local match is copied into the form. Otherwise ClienteSet opens with the current
        ' customer fields, and the search text is remembered in Tag only if a name was set
        ' afterwards.
        If LocalCliente(TxtSearch.Text, TipoAsignado) = True Then
            ClonarCliente()
            Button1.Focus()
        Else
            ClienteSet.PreparoEntorno(2, TxtSearch.Text, Val(lblidcl.Text), LblNcliente.Text, TxtDirv.Text, TxtTelV.Text, LblEmail.Text, Val(LblIdentifica.Text), Val(LblContribuyente.Text), Val(LblJuridico.Text), lblextradatos.Text)
            ClienteSet.ShowDialog()
            If LblNcliente.Text <> "" Then
                TxtSearch.Tag = TxtSearch.Text
                Button1.Focus()
            End If


        End If
    End Sub

End Class
