' Applies the money side of a credit note and builds the note's line grid from the invoice on
' screen. AgregaraNota copies whole or partial invoice lines from db1 into Db2, checking each
' line's stored tax rate against the current one. It then calls PrepararParametrosDevol, which
' fills the refund destinations and ends in HabilitarMediosPago. ProcesodeDineroyDeudasAplicar
' reduces the customer's credit debt and purchases total and turns any overpaid cash into a
' balance in favor, while PDFExport writes the document to PDF with a type code chosen from its
' prefix.
Imports Selvitix.ModMain
Imports MySql.Data.MySqlClient

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Splits the note between reducing the customer's credit debt and refunding cash already paid;
    ''' GotPAGOEfec gathers whatever ends up as a balance in favor, which is credited at the end.
    ''' </summary>
    Public Sub ProcesodeDineroyDeudasAplicar()
        Dim GotPAGOEfec As Double = 0
        ' The label text converts implicitly to Double, so a non-numeric total raises an error
        ' before any database change.
        Dim lbltotalfacturado As Double = LblTotalNota.Text
        If lcondicion.Text = "CREDITO" Then
            If Val(lblidcliente.Text) > 0 Then
                ' Finds the stored credit document for this customer, document number and date;
                ' zero means there is no credit record, so no debt is touched.
                Dim TotalDOc As Integer = DevDocumentoIDCreditoClientes(Val(lblidcliente.Text), ldoc.Text, lfecha.Text)
                If TotalDOc > 0 Then
                    Dim gotsaldo As Double = 0
                    Dim gotsaldo1 As Double = 0
                    ' Expects text of the form balance|paid: field 0 is the outstanding balance
                    ' and field 1 the cash already paid; non-numeric fields keep the zero
                    ' defaults.
                    Dim LaDeudadelCliente As String = DevDeudaPagoYMasCliente(TotalDOc)
                    If LaDeudadelCliente <> "" Then
                        Dim dataCuenta As String() = Split(LaDeudadelCliente, "|")
                        If IsNumeric(dataCuenta(0)) Then gotsaldo = dataCuenta(0)
                        If IsNumeric(dataCuenta(1)) Then gotsaldo1 = dataCuenta(1)
                    End If
                    ' Example: a balance of 100 and a note of 80 leave 20; a note of 100 leaves 0.
                    Dim ElSaldo As Double = gotsaldo - lbltotalfacturado

                    Dim ElContado As Double = gotsaldo1
                    Dim ElSaldoMasNcontado As Double = 0
                    ' For foreign-currency accounts a leftover below 0.4, negative ones included,
                    ' counts as settled: it is kept in ElSaldoMasNcontado and the balance is
                    ' forced to zero so the debt row is deleted below.
                    If ElSaldo < 0.4 And CuentasEnDivisasShort Then
                        ElSaldoMasNcontado = ElSaldo
                        ElSaldo = 0
                    End If

                    Dim ElContadoVuelto As Double = 0
                    If ElContado > 0 Then
                        ElContadoVuelto = ElContado
                    End If
                    ' A fully covered debt is removed, and all the cash the customer had paid on
                    ' it becomes refundable.
                    If ElSaldo = 0 Then
                        CrearVarios("delete from deudacustomerlist where lyo=" & TotalDOc, 0)

                        GotPAGOEfec = ElContado
                    Else
                        ' Example: remaining 20 with 30 paid cuts the stored payment to 20 and
                        ' refunds 10; with 15 paid the payment stays 15 and nothing is refunded.
                        If ElContado > 0 Then
                            If ElContado > ElSaldo Then
                                ElContadoVuelto = ElSaldo
                                GotPAGOEfec = ElContado - ElContadoVuelto
                            Else
                                ElContadoVuelto = ElContado
                            End If
                        End If


                        ' Remaining balance and payment are converted with the current rate of the
                        ' second currency only when accounts are kept in foreign currency; the
                        ' rate is passed on either way.
                        Dim ValorDolarDeLaLinea As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                        If CuentasEnDivisasShort > 0 Then
                            ElSaldo = PriceInDifMoneyDownS(ElSaldo, ValorDolarDeLaLinea)
                            ElContadoVuelto = PriceInDifMoneyDownS(ElContadoVuelto, ValorDolarDeLaLinea)
                        End If
                        ' ElSaldoMasNcontado is still zero in this branch, so the stored debt is
                        ' adjusted only when the note total differs from the original balance.
                        If lbltotalfacturado + ElSaldoMasNcontado <> gotsaldo Then
                            Inst_AjustarSaldoDeudaClientexDocs(TotalDOc, ElSaldo, ElContadoVuelto, ValorDolarDeLaLinea, CuentasEnDivisasShort)
                        End If

                    End If
                End If
            End If
        Else
            ' Outside credit sales, the whole note becomes a balance in favor only when the
            ' payment tag is 5.
            If Val(LblPgoNC.Tag) = 5 Then
                GotPAGOEfec = lbltotalfacturado
            End If
        End If

        If Val(lblidcliente.Text) > 0 Then
            ' Runs for every registered customer, whatever the condition: their accumulated
            ' purchases drop by the note total.
            CrearVarios("Update clientes Set ccompras=ccompras-" & PrepararMontosDBLparaDB(lbltotalfacturado) & " where cid=" & Val(lblidcliente.Text), 0)
        End If
        If GotPAGOEfec > 0 Then
            Dim MontoMonedaParaSaldo As Double = GotPAGOEfec
            ' When the balance is to be kept in currency 1 and a rate is present, the amount is
            ' converted before it is credited.
            If lbltasacambio1.Text > 0 And Val(lblMOnedaFavorSaldo.Text) = 1 Then
                MontoMonedaParaSaldo = PriceInDifMoneyDownS(GotPAGOEfec, lbltasacambio1.Text)
            End If
            ' The "+" adds to the balance in favor of the customer identified by lblrif; a failure
            ' only shows a warning, and the debt and purchase updates above remain.
            If Not Saldo_AfavorClientes(lblrif.Text, MontoMonedaParaSaldo, Val(lblMOnedaFavorSaldo.Text), "+", 0) Then
                MsgBox("¡No se pudo registrar el Saldo a Favor!", 48 + 0, "Imposible registrar")
            End If
        End If
    End Sub
    Private Function BorrarProdEnPedido(Npedid As Integer, Ante As String, Ndate As String) As Boolean
        ' The type byte comes from the document prefix and the date is formatted year-month-day;
        ' the result is whatever CrearVarios reports.
        Dim IsPAy As Byte = DevTipoDocumentoSoloPagosByte(Ante)
        If CrearVarios("DELETE FROM docventas where dv_idpedido=" & Npedid & " and dv_freenow=" & IsPAy & " and dv_dateseals='" & FechaFormatedYMD(Ndate) & "'", 0) Then
            BorrarProdEnPedido = True
        Else
            BorrarProdEnPedido = False
        End If
    End Function

    ''' <summary>
    ''' Copies invoice lines from db1 into the note grid Db2: with OpcionalTodos every line in full,
    ''' otherwise only row fila for cnatid units. Column 30 of db1 records the units already sent to
    ''' the note.
    ''' </summary>
    Friend Sub AgregaraNota(fila As Integer, cnatid As Double, OpcionalTodos As Boolean)
        lblPorcenDescGlogalNCD.Text = lblPorcenDescGlogalFCT.Text
        lbld2.Text = lblprr.Text
        ' Resetting the order number makes PrepararParametrosDevol load payments for order 0.
        LblPedidoE.Text = 0
        Dim IvaSetting As Double
        Dim FlagIvaSetting As Boolean
        If OpcionalTodos = True Then

            For filax = 0 To db1.Rows.Count - 1
                IvaSetting = 0
                FlagIvaSetting = False
                ' Column 25 holds the line's tax rate, compared with the current rate for the tax
                ' code in column 5: a stored zero adopts the current rate, any other difference is
                ' flagged as unregistered.
                If IsNumeric(db1.Item(25, filax).Value) Then
                    IvaSetting = db1.Item(25, filax).Value
                    Dim constid As Double = DevTaxNowValorDbl(db1.Item(5, filax).Value)
                    If IvaSetting <> constid Then

                        If IvaSetting = 0 Then
                            IvaSetting = constid
                        Else
                            FlagIvaSetting = True
                        End If
                    End If

                Else
                    IvaSetting = DevTaxNowValorDbl(db1.Item(5, filax).Value)
                End If
                If FlagIvaSetting Then
                    MsgBox("¡No está registrado el valor del " & IVApais.ToString & " " & IvaSetting & "!", 48 + 0, IVApais.ToString & " Incorrecto")
                    btnAplicar.Enabled = False
                    ' Lines copied before the flagged one stay in Db2, and Aplicar stays disabled.
                    Exit For
                End If
                ' All 34 columns are copied, with the checked rate in column 25, column 12 forced
                ' to Boolean and column 30 of the note line set to zero.
                Db2.Rows.Add(db1(0, filax).Value, db1(1, filax).Value, db1(2, filax).Value, db1(3, filax).Value, db1(4, filax).Value, db1(5, filax).Value, db1(6, filax).Value, db1(7, filax).Value, db1(8, filax).Value, db1(9, filax).Value, db1(10, filax).Value, db1(11, filax).Value, CBool(db1(12, filax).Value), db1(13, filax).Value, db1(14, filax).Value, db1(15, filax).Value, db1(16, filax).Value, db1(17, filax).Value, db1(18, filax).Value, db1(19, filax).Value, db1(20, filax).Value, db1(21, filax).Value, db1(22, filax).Value, db1(23, filax).Value, db1(24, filax).Value, IvaSetting, db1(26, filax).Value, db1(27, filax).Value, db1(28, filax).Value, db1(29, filax).Value, 0, db1(31, filax).Value, db1(32, filax).Value, db1(33, filax).Value)
                ' A full return records the whole quantity as returned.
                db1.Item(30, filax).Value = db1.Item(0, filax).Value
            Next
            lbligtfpromedio.Text = lbligtf.Text
            AutosumaEmisiones()
            AutosumaNotaCredito()

        Else
            IvaSetting = 0
            FlagIvaSetting = False
            If IsNumeric(db1.Item(25, fila).Value) Then
                IvaSetting = db1.Item(25, fila).Value
                Dim constid As Double = DevTaxNowValorDbl(db1.Item(5, fila).Value)
                If IvaSetting <> constid Then

                    If IvaSetting = 0 Then
                        IvaSetting = constid
                    Else
                        FlagIvaSetting = True
                    End If
                End If

            Else
                IvaSetting = DevTaxNowValorDbl(db1.Item(5, fila).Value)
            End If
            If FlagIvaSetting Then
                MsgBox("¡No está registrado el valor del " & IVApais.ToString & " " & IvaSetting & "!", 48 + 0, IVApais.ToString & " Incorrecto")
                ' Leaves before any line is added and before PrepararParametrosDevol runs.
                Exit Sub
            End If

            ' Returning the whole quantity copies the line as is; a smaller quantity builds a new
            ' line below.
            If db1.Item(0, fila).Value = cnatid Then

                Db2.Rows.Add(db1(0, fila).Value, db1(1, fila).Value, db1(2, fila).Value, db1(3, fila).Value, db1(4, fila).Value, db1(5, fila).Value, db1(6, fila).Value, db1(7, fila).Value, db1(8, fila).Value, db1(9, fila).Value, db1(10, fila).Value, db1(11, fila).Value, CBool(db1(12, fila).Value), db1(13, fila).Value, db1(14, fila).Value, db1(15, fila).Value, db1(16, fila).Value, db1(17, fila).Value, db1(18, fila).Value, db1(19, fila).Value, db1(20, fila).Value, db1(21, fila).Value, db1(22, fila).Value, db1(23, fila).Value, db1(24, fila).Value, IvaSetting, db1(26, fila).Value, db1(27, fila).Value, db1(28, fila).Value, db1(29, fila).Value, 0, db1(31, fila).Value, db1(32, fila).Value, db1(33, fila).Value)
                db1.Item(30, fila).Value = cnatid
            Else
                ' Column 30 accumulates across calls, so returning 2 and then 3 units of a line
                ' records 5.
                If Not IsNumeric(db1(30, fila).Value) Then db1(30, fila).Value = 0
                db1(30, fila).Value += cnatid
                Dim MontoDesc As Double = 0
                Dim NSubNCD As Double = 0
                If IsNumeric(db1.Item(11, fila).Value) Then
                    If db1.Item(11, fila).Value > 0 Then
                        MontoDesc = db1.Item(11, fila).Value
                    End If
                End If
                If IsNumeric(db1.Item(3, fila).Value) Then
                    If db1.Item(3, fila).Value > 0 Then
                        ' Example: price 12.5 times 2 units gives 25 as the note line amount.
                        NSubNCD = db1.Item(3, fila).Value * cnatid
                    End If
                End If
                ' Cleared first so a line without serials writes empty serials to both grids.
                lblbucleserial.Text = ""
                lblbucleserial.Tag = ""
                ' Comparing a string with Nothing treats it as empty, so this tests that the
                ' serial column is not blank.
                If Trim(db1(10, fila).Value) <> Nothing Then
                    If db1.Rows.Count = 0 Then
                        Exit Sub
                    Else
                        'Else si tiene seriales el renglon
                        Seriales.Text = "Devolver Seriales Seleccionados"
                        Seriales.lblcuantoss.Text = cnatid
                        Seriales.lblcode.Text = db1.Item(1, fila).Value
                        Seriales.textbox1.Tag = db1(10, fila).Value
                        ' Computed before the new note line is added below, so it points at the
                        ' last existing row.
                        Seriales.lblwho.Text = Db2.Rows.Count - 1
                        Seriales.ShowDialog()
                    End If
                End If
                ' The note line takes the serials held in lblbucleserial.Tag, and the invoice line
                ' keeps lblbucleserial.Text in its place.
                Db2.Rows.Add(cnatid, db1(1, fila).Value, db1(2, fila).Value, db1(3, fila).Value, NSubNCD, db1(5, fila).Value, db1(6, fila).Value, db1(7, fila).Value, db1(8, fila).Value, db1(9, fila).Value, lblbucleserial.Tag, MontoDesc, CBool(db1(12, fila).Value), db1(13, fila).Value, db1(14, fila).Value, db1(15, fila).Value, db1(16, fila).Value, db1(17, fila).Value, db1(18, fila).Value, db1(19, fila).Value, db1(20, fila).Value, db1(21, fila).Value, db1(22, fila).Value, db1(23, fila).Value, db1(24, fila).Value, IvaSetting, db1(26, fila).Value, db1(27, fila).Value, db1(28, fila).Value, db1(29, fila).Value, 0, db1(31, fila).Value, db1(32, fila).Value, db1(33, fila).Value)
                db1(10, fila).Value = lblbucleserial.Text
            End If
            AutosumaNotaCredito()
            ' The full lbligtf value carries over only when the note subtotal reaches the invoice
            ' subtotal; partial returns get zero.
            If CDbl(LblSubTotalNCD.Text) >= CDbl(LBLSUBtotal.Text) Then
                lbligtfpromedio.Text = lbligtf.Text
            Else
                lbligtfpromedio.Text = 0
            End If
            AutosumaEmisiones()
            ' Note totals are summed again once the invoice totals reflect the new
            ' lbligtfpromedio.
            AutosumaNotaCredito()

        End If

        PrepararParametrosDevol(lcondicion.Text)
        ' Re-disables Aplicar, which PrepararParametrosDevol has just enabled.
        If FlagIvaSetting Then btnAplicar.Enabled = False

    End Sub

    ''' <summary>
    ''' Fills the refund destinations and sets LblPgoNC.Tag, which ProcesodeDineroyDeudasAplicar
    ''' later reads: cash sales offer a balance in favor per non-empty currency for registered
    ''' customers plus registered methods (tag 20); other sales offer only debt return (tag 0).
    ''' </summary>
    Public Sub PrepararParametrosDevol(ncontado As String)
        CmbPayDestino.Items.Clear()
        ' Uses the order number in LblPedidoE, which AgregaraNota resets to 0.
        CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(ltipo.Text))
        Label11.Text = "Nota de Crédito por"
        If ncontado = "CONTADO" Then
            LblPgoNC.Text = Esther.DevCategoriaMedioPagoSTR(20)

            If Val(lblidcliente.Text) > 0 Then
                CmbPayDestino.Items.Add("Crear Saldo a Favor en " & Mone.ToString)
                If Monex1.ToString <> "" Then CmbPayDestino.Items.Add("Crear Saldo a Favor en " & Monex1.ToString)
                If Monex2.ToString <> "" Then CmbPayDestino.Items.Add("Crear Saldo a Favor en " & Monex2.ToString)
            End If
            CmbPayDestino.Items.Add("Medios Registrados")
            CmbPayDestino.Text = "Medios Registrados"
            CmbPayDestino.Enabled = True
            LblPgoNC.Tag = 20

        Else
            CmbPayDestino.Items.Add("Devolución de Deuda")
            CmbPayDestino.Text = "Devolución de Deuda"
            LblPgoNC.Text = Esther.DevCategoriaMedioPagoSTR(0)

            LblPgoNC.Tag = 0

        End If
        HabilitarMediosPago()
        btnAplicar.Enabled = True
    End Sub

    ''' <summary>
    ''' Clears the balance currency choice, then enables adding payment methods only when the note
    ''' has lines and no payments are registered yet.
    ''' </summary>
    Public Sub HabilitarMediosPago()
        lblMOnedaFavorSaldo.Text = 0
        BtnAddMedios.Enabled = False
        Btndeletepay.Enabled = False
        If DbPagos.RowCount > 0 Then Exit Sub
        If Db2.RowCount = 0 Then Exit Sub


        BtnAddMedios.Enabled = True

        BtnAddMedios.Focus()
    End Sub


    ''' <summary>
    ''' Returns False when the grid is empty, the document number is blank, the dialog throws or the
    ''' type is unknown; otherwise PDFDocFiscal's result.
    ''' </summary>
    Friend Function PDFExport(ndoc As String, eltipo As String, silencioso As Boolean) As Boolean
        If db1.Rows.Count = 0 Then Exit Function
        If ldoc.Text <> "" Then

            Dim nivadoc As Boolean
            ' Compared case-insensitively; any condition other than Contado passes True.
            If UCase(lcondicion.Text) = UCase("Contado") Then
                nivadoc = False
            Else : nivadoc = True
            End If

            ' Default path, kept when silent or when the dialog is cancelled.
            Dim SaveFic As String = RutaLocal.ToString & eltipo & ndoc & ".pdf"
            If silencioso = False Then
                Dim archivo As New SaveFileDialog()
                archivo.Title = "Exportar Documento en PDF"
                archivo.Filter = "Archivo PDF(*.pdf) |*.pdf"
                Try
                    If archivo.ShowDialog() = DialogResult.OK Then
                        SaveFic = archivo.FileName
                    End If
                Catch ex As Exception
                    Return False
                End Try
            End If

            ' Thirteen zero account amounts and blank bank names are passed.
            Dim cuentasHolder(12) As Double
            Dim bancosHolder() As String = {"", "", "", "", "", "", "", "", "", "", "", "", ""}

            ' Label texts convert to Double here, so non-numeric text raises an error before
            ' export.
            Dim cuentasbs() As Double = {lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text}
            Dim cuentasinst() As Double = {lbli1.Text, lbli2.Text, lbli3.Text}
            Dim cuentasbsT() As Double = {lblB1T.Text, lblb2T.Text, lblb3T.Text, lblb4T.Text, lblexT.Text}
            Dim cuentasinstT() As Double = {lbli1T.Text, lbli2T.Text, lbli3T.Text}

            Dim NewFactura As New Facturacion
            NewFactura.CargarConfDoc("LEDocumento Virtual en PDF")


            ' Type codes passed: FCT 0, NCD 1, NDB 2, NTE 3; credit and debit notes also pass the
            ' affected document and its date from lafec and ldateafec, the others pass empty
            ' strings.
            If eltipo = "FCT" Then
                Dim exportUno As New dPdf
                If exportUno.PDFDocFiscal(SaveFic, ldoc.Text, lctrl.Text, 0, db1, LBLSUBtotal.Text, lblTotalVenta.Text, lblTotalVentaTerceros.Text, lblPorcenDescGlogalFCT.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, nivadoc, lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblbultos.Text, cuentasHolder, bancosHolder, 0, lblmensaje.Text, lblpedido.Text, cuentasbs, cuentasinst, cuentasbsT, cuentasinstT,
            lblmoneda.Text, lblvtasaCambioX.Text, 0, 0, "", "", lbligtf.Text) Then
                    Return True
                Else
                    Return False

                End If
            ElseIf eltipo = "NTE" Then
                Dim exportUno As New dPdf
                If exportUno.PDFDocFiscal(SaveFic, ldoc.Text, lctrl.Text, 3, db1, LBLSUBtotal.Text, lblTotalVenta.Text, lblTotalVentaTerceros.Text, lblPorcenDescGlogalFCT.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, nivadoc, lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblbultos.Text, cuentasHolder, bancosHolder, 0, lblmensaje.Text, lblpedido.Text, cuentasbs, cuentasinst, cuentasbsT, cuentasinstT, lblmoneda.Text, lblvtasaCambioX.Text, 0, 0, "", "", lbligtf.Text) Then
                    Return True
                Else
                    Return False
                End If
            ElseIf eltipo = "NCD" Then
                Dim exportuno As New dPdf
                If exportuno.PDFDocFiscal(SaveFic, ldoc.Text, lctrl.Text, 1, db1, LBLSUBtotal.Text, lblTotalVenta.Text, lblTotalVentaTerceros.Text, lblPorcenDescGlogalFCT.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, nivadoc, lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblbultos.Text, cuentasHolder, bancosHolder, 0, lblmensaje.Text, lblpedido.Text, cuentasbs, cuentasinst, cuentasbsT, cuentasinstT, lblmoneda.Text, lblvtasaCambioX.Text, 0, 0, lafec.Text, ldateafec.Text, lbligtf.Text) Then
                    Return True
                Else
                    Return False

                End If
            ElseIf eltipo = "NDB" Then

                Dim exportuno As New dPdf
                If exportuno.PDFDocFiscal(SaveFic, ldoc.Text, lctrl.Text, 2, db1, LBLSUBtotal.Text, lblTotalVenta.Text, lblTotalVentaTerceros.Text, lblPorcenDescGlogalFCT.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, nivadoc, lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblbultos.Text, cuentasHolder, bancosHolder, 0, lblmensaje.Text, lblpedido.Text, cuentasbs, cuentasinst, cuentasbsT, cuentasinstT, lblmoneda.Text, lblvtasaCambioX.Text, 0, 0, lafec.Text, ldateafec.Text, lbligtf.Text) Then
                    Return True
                Else
                    Return False

                End If
            End If
        End If
    End Function


End Class
