' Applies a supplier payment to the documents listed in the Dbh1 grid, undoes those applications,
' and runs the apply button, the history date filter and the deletion of single payment methods.
' TlAplicarPagos_Click refreshes the totals with SumarDocsAll, turns credit-note balances and any
' overpayment into supplier credit, and then calls AplicarPagosINdocsVinc. Only when that succeeds
' does it write the payment header with MakePagoMainVinc. The helpers share fixed Dbh1 and DbPagos
' column positions, the payment id in lblIdPay, the local currency Mone and the
' AquiHUboUnaNcdConvertida flag, so moving a grid column breaks every method that reads it.
Imports MySql.Data.MySqlClient

Partial Public Class PagoProveedores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Spreads the paid total over the grid rows in order, greedily. With 150 paid and rows owing
    ''' 100 and 80, the first row gets 100, the second gets 50, and every later row is skipped
    ''' because nothing remains. Returns True if at least one link line was written, or if
    ''' AquiHUboUnaNcdConvertida is set.
    ''' </summary>
    Private Function AplicarPagosINdocsVinc() As Boolean
        Dim i, NroPagosAgregados As Integer
        Dim success As Boolean

        NroPagosAgregados = 0
        success = False
        ' The starting balance is parsed from the label text, so SumarDocsAll must have filled it
        ' with a number that CDbl accepts.
        Dim SaldoRemanente As Double = CDbl(lblTotalPagadoMain.Text)
        For i = 0 To Dbh1.RowCount - 1
            Dim Id_Tp_Doc_Ref As String = Dbh1.Item(1, i).Value
            Dim Tp_no_Aplica_Pago As Boolean = True
            ' Rows whose column 1 holds one of these three retention codes are left out of the
            ' allocation. Every other row, NCD rows included, competes for the balance.
            Select Case Id_Tp_Doc_Ref
                Case "RET-ISLR", "RET-MCPAL", "RET-IVA"
                    Tp_no_Aplica_Pago = False
            End Select
            If Tp_no_Aplica_Pago Then
                Dim Id_Doc_Ref As Integer = Val(Dbh1.Item(23, i).Value)
                Dim IdSuplierDocRecived As Integer = Val(Dbh1.Item(26, i).Value)
                Dim Moneda_Ref As String = Dbh1.Item(10, i).Value
                Dim Id_Tp_Doc As Integer = Val(Dbh1.Item(21, i).Value)
                Dim DeudaNoPayed As Double = Dbh1.Item(5, i).Value
                Dim TasaActual As Double = Dbh1.Item(7, i).Value
                ' The amount owed comes straight from column 5 with no currency conversion, so it
                ' is compared against SaldoRemanente as it stands.
                Dim AplicarPagoEnDivisaActual As Double = DeudaNoPayed

                If SaldoRemanente > 0 Then
                    Dim MontoDePago As Double
                    ' The payment is capped at whichever is smaller, the debt or what is left, so
                    ' SaldoRemanente never drops below zero here.
                    If SaldoRemanente >= AplicarPagoEnDivisaActual Then
                        MontoDePago = AplicarPagoEnDivisaActual
                    Else
                        MontoDePago = SaldoRemanente
                    End If
                    ' Both the document id and the received-document id must be positive. A row
                    ' without them consumes nothing, and its share stays available for later rows.
                    If Id_Doc_Ref > 0 And IdSuplierDocRecived > 0 Then
                        Dim MontoEstaEnLaMonedaDelDocRef As Double = MontoDePago
                        ' For a document in a foreign currency, the amount debited on it is the
                        ' payment divided by the rate in LblTasaCambioDeuda and then formatted to
                        ' DecTot decimals. For example, 3600 at a rate of 36 becomes 100.
                        If Moneda_Ref <> Mone.ToString Then
                            MontoEstaEnLaMonedaDelDocRef = My_Formati((MontoDePago / CDbl(LblTasaCambioDeuda.Text)), DecTot, 0)
                        End If
                        If Id_Tp_Doc_Ref = "NCD" Then
                        End If
                        ' The link line is written only after the document balance update
                        ' succeeds. It stores the unconverted amount, the label rate and the
                        ' document currency id. The True flag here contrasts with False in the
                        ' undo methods below.
                        If Inst_AbonarDevolverDeudaSupplierDocs(IdSuplierDocRecived, MontoEstaEnLaMonedaDelDocRef, My.Forms.Main.LblFecaja.Text, True) Then
                            Dim CategoriaDelMedDePagoParaAplicarVinculoAlDoc As Byte = 0
                            If MakeLinePaysInvoiceVinc(Id_Doc_Ref, Val(lblIdPay.Text), Id_Tp_Doc, CategoriaDelMedDePagoParaAplicarVinculoAlDoc, MontoDePago, CDbl(LblTasaCambioDeuda.Text), CByte(DevMonedaID(Moneda_Ref))) Then
                                NroPagosAgregados += 1
                            End If
                            ' The balance is reduced once the document update succeeds, whether or
                            ' not the link line could be written.
                            SaldoRemanente -= MontoDePago
                        End If
                    End If
                End If
            End If
        Next
        ' A converted credit note counts as success even when no link was written, so the caller
        ' still goes on to write the payment header.
        If NroPagosAgregados > 0 Then
            success = True
        Else
            If AquiHUboUnaNcdConvertida Then
                success = True
            End If
        End If
        Return success
    End Function

    ''' <summary>
    ''' Uses the same greedy allocation as AplicarPagosINdocsVinc, but it starts from the
    ''' credit-note amount passed in and considers only NCD rows.
    ''' </summary>
    Private Function ReivindicarSaldoaFavor(ByVal NmontoNotaCredito As Double) As Boolean
        Dim i, NroPagosAgregados As Integer
        Dim success As Boolean

        NroPagosAgregados = 0
        success = False
        Dim SaldoRemanente As Double = NmontoNotaCredito
        For i = 0 To Dbh1.RowCount - 1
            Dim Id_Tp_Doc_Ref As String = Dbh1.Item(1, i).Value

            If Id_Tp_Doc_Ref = "NCD" Then
                Dim Id_Doc_Ref As Integer = Val(Dbh1.Item(23, i).Value)
                Dim IdSuplierDocRecived As Integer = Val(Dbh1.Item(26, i).Value)
                Dim DeudaActual As Double = Dbh1.Item(9, i).Value
                Dim Moneda_Ref As String = Dbh1.Item(10, i).Value
                Dim Id_Tp_Doc As Integer = Val(Dbh1.Item(21, i).Value)
                Dim DeudaNoPayed As Double = Dbh1.Item(5, i).Value
                Dim TasaActual As Double = Dbh1.Item(7, i).Value

                If SaldoRemanente > 0 Then
                    Dim MontoDePago As Double
                    If SaldoRemanente >= DeudaNoPayed Then
                        MontoDePago = DeudaNoPayed
                    Else
                        MontoDePago = SaldoRemanente
                    End If
                    If Id_Doc_Ref > 0 And IdSuplierDocRecived > 0 Then
                        Dim MontoEstaEnLaMonedaDelDocRef As Double = MontoDePago
                        ' Here the conversion divides by the row's own column 9 value rather than
                        ' the label rate. That same value is passed as the rate to the link line.
                        If Moneda_Ref <> Mone.ToString Then
                            MontoEstaEnLaMonedaDelDocRef = My_Formati((MontoDePago / DeudaActual), DecTot, 0)
                        End If
                        If Inst_AbonarDevolverDeudaSupplierDocs(IdSuplierDocRecived, MontoEstaEnLaMonedaDelDocRef, My.Forms.Main.LblFecaja.Text, True) Then
                            Dim CategoriaDelMedDePagoParaAplicarVinculoAlDoc As Byte = 0
                            If MakeLinePaysInvoiceVinc(Id_Doc_Ref, Val(lblIdPay.Text), Id_Tp_Doc, CategoriaDelMedDePagoParaAplicarVinculoAlDoc, MontoDePago, DeudaActual, CByte(DevMonedaID(Moneda_Ref))) Then
                                NroPagosAgregados += 1
                            End If
                            SaldoRemanente -= MontoDePago
                        End If
                    End If
                End If
            End If
        Next
        If NroPagosAgregados > 0 Then
            success = True
        End If
        Return success
    End Function

    ''' <summary>
    ''' Undoes the applied payments row by row. For each linked row with a positive stored amount in
    ''' column 24, it reverses the document balance with the False flag, then deletes the link line.
    ''' Returns True if any link was removed.
    ''' </summary>
    Private Function DesAplicarPagosINdocsVinc() As Boolean
        Dim i, NroPagosDesagregados As Integer
        Dim success As Boolean

        NroPagosDesagregados = 0
        success = False
        For i = 0 To Dbh1.RowCount - 1
            Dim Id_Doc_Ref As Integer = Val(Dbh1.Item(23, i).Value)
            Dim IdSuplierDocRecived As Integer = Val(Dbh1.Item(26, i).Value)
            Dim MontoDePago As Double = Dbh1.Item(24, i).Value
            Dim DeudaAdescontar As Double = Dbh1.Item(25, i).Value

            If Id_Doc_Ref > 0 And IdSuplierDocRecived > 0 And MontoDePago > 0 Then
                Dim Moneda_Ref As String = Dbh1.Item(10, i).Value
                Dim MontoEstaEnLaMonedaDelDocRef As Double = MontoDePago
                ' The stored amount is converted back to the document currency with the divisor
                ' stored in column 25, not the current label rate.
                If Moneda_Ref <> Mone.ToString Then
                    MontoEstaEnLaMonedaDelDocRef = My_Formati((MontoDePago / DeudaAdescontar), DecTot, 0)
                End If
                If Inst_AbonarDevolverDeudaSupplierDocs(IdSuplierDocRecived, MontoEstaEnLaMonedaDelDocRef, My.Forms.Main.LblFecaja.Text, False) Then
                    ' The link is deleted only when the balance reversal succeeded, so a failed
                    ' reversal leaves its link line in place.
                    If KillLinePaysInvoiceVinc(Id_Doc_Ref, Val(lblIdPay.Text)) Then
                        NroPagosDesagregados += 1
                    End If
                End If
            End If
        Next
        If NroPagosDesagregados > 0 Then
            success = True
        End If
        Return success
    End Function

    ''' <summary>
    ''' Deletes the link line for every row with a positive document id without touching document
    ''' balances. Returns True if at least one line was deleted.
    ''' </summary>
    Private Function KillPaysWhitOutVinc() As Boolean
        Dim i, NroPagosBorrados As Integer
        Dim success As Boolean

        NroPagosBorrados = 0
        success = False
        For i = 0 To Dbh1.RowCount - 1
            Dim Id_Doc_Ref As Integer = Val(Dbh1.Item(23, i).Value)
            If Id_Doc_Ref > 0 Then
                If KillLinePaysInvoiceVinc(Id_Doc_Ref, Val(lblIdPay.Text)) Then
                    NroPagosBorrados += 1
                End If
            End If
        Next
        If NroPagosBorrados > 0 Then
            success = True
        End If
        Return success
    End Function

    ''' <summary>
    ''' Returns True when deletion must be blocked, meaning at least one payment in DbPagos is
    ''' flagged in column 23 and is not category 5. In that case it shows the count. Otherwise it
    ''' returns False.
    ''' </summary>
    Private Function BuscarPagoCertificado() As Boolean
        Dim Resultado As Boolean
        Dim i As Integer
        Dim success As Boolean = False
        Dim NobjectBuscadas As Integer = 0

        For i = 0 To DbPagos.RowCount - 1
            Dim CategoriaPago As Byte = Esther.DevCategoriaMedioPagoBYTE(DbPagos.Item(9, i).Value)
            ' Category 5 payments are exempt from the certified check, the same as in
            ' btndeletePay_Click. Column 23 must hold a value CBool can convert.
            If CBool(DbPagos.Item(23, i).Value) And Not (CategoriaPago = 5) Then
                NobjectBuscadas += 1
            End If
        Next
        If NobjectBuscadas > 0 Then
            MsgBox("¡No se puede eliminar pagos cuando algunos de ellos está certificado!", MsgBoxStyle.Exclamation, "Existen " & NobjectBuscadas & " Pagos certificados")
            Resultado = True
        Else
            Resultado = success
        End If
        Return Resultado
    End Function

    ''' <summary>
    ''' Reverses each document balance the same way DesAplicarPagosINdocsVinc does. Instead of
    ''' deleting the link, it calls MakeLinePaysInvoiceVinc with amount, rate and currency set to
    ''' zero, and counts the lines written.
    ''' </summary>
    Private Function EditarAplicarPagosINdocsVinc() As Boolean
        Dim i, NroPagosAgregados As Integer
        Dim success As Boolean

        NroPagosAgregados = 0
        success = False
        For i = 0 To Dbh1.RowCount - 1
            Dim Id_Doc_Ref As Integer = Val(Dbh1.Item(23, i).Value)
            Dim IdSuplierDocRecived As Integer = Val(Dbh1.Item(26, i).Value)
            Dim MontoDePago As Double = Dbh1.Item(24, i).Value
            Dim DeudaAdescontar As Double = Dbh1.Item(25, i).Value
            Dim Id_Tp_Doc As Integer = Val(Dbh1.Item(21, i).Value)

            If Id_Doc_Ref > 0 And IdSuplierDocRecived > 0 And MontoDePago > 0 Then
                Dim Moneda_Ref As String = Dbh1.Item(10, i).Value
                Dim MontoEstaEnLaMonedaDelDocRef As Double = MontoDePago
                If Moneda_Ref <> Mone.ToString Then
                    MontoEstaEnLaMonedaDelDocRef = My_Formati((MontoDePago / DeudaAdescontar), DecTot, 0)
                End If
                If Inst_AbonarDevolverDeudaSupplierDocs(IdSuplierDocRecived, MontoEstaEnLaMonedaDelDocRef, My.Forms.Main.LblFecaja.Text, False) Then
                    Dim CPM As Byte = 0
                    If MakeLinePaysInvoiceVinc(Id_Doc_Ref, Val(lblIdPay.Text), Id_Tp_Doc, CPM, 0, 0, 0) Then
                        NroPagosAgregados += 1
                    End If
                End If
            End If
        Next
        If NroPagosAgregados > 0 Then
            success = True
        End If
        Return success
    End Function

    Private Sub TlAplicarPagos_Click(sender As Object, e As System.EventArgs) Handles TlAplicarPagos.Click
        ' Totals are recomputed first because every later decision reads the summary labels.
        ' Processing stops when there is no payment id or when the status byte is 1.
        SumarDocsAll()
        If Val(lblIdPay.Text) = 0 Then Exit Sub
        If ChanStatusDicHistByte(lblmostrarEstaus.Text) = 1 Then Exit Sub

        Dim PayMaestroCompleto As Boolean = True
        ' The total captured here is what the header receives. AplicarPagosINdocsVinc rereads the
        ' label after the refreshes below, so the allocation uses the recomputed figure.
        Dim TotalAPagar As Double = CDbl(lblTotalPagadoMain.Text)
        Dim ElSaldoAFavorGeneradoPorNcd As Double = CDbl(lblSaldoaFavorMain.Text)
        ' With nothing paid and no credit, processing normally stops here. A previously converted
        ' credit note lets it continue.
        If TotalAPagar <= 0 And ElSaldoAFavorGeneradoPorNcd <= 0 Then
            If Not AquiHUboUnaNcdConvertida Then MsgBox("¡No hay ningún Pago para Aplicar!", MsgBoxStyle.Exclamation, "Proceso de Pago Incompleto") : Exit Sub
        End If

        ' Credit-note balances are converted to supplier credit before anything is applied.
        ' Answering No leaves everything unchanged, and after a successful conversion the totals
        ' are summed again.
        If ElSaldoAFavorGeneradoPorNcd > 0 Then

            'Lo primerito, aquí se debe generar un pago... por "TODO EL SALDO A FAVOR GENERADO"
            MsgBox("¡Existen Saldos a Favor por Notas de Crédito, se convertiran en Saldo a Favor del Proveedor!", MsgBoxStyle.Information, "Proceso de conversión de NCD a Saldo a Favor")
            Dim auxdatatotal As Short = MsgBox("¿Desea continuar con la conversión de las Notas de Crédito a Saldo a Favor del Proveedor?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conversión a Saldo a Favor de Proveedor")
            If auxdatatotal = MsgBoxResult.No Then Exit Sub
            'Creamos pago
            If CrearSaldoFavorProveedorFromNCD(ElSaldoAFavorGeneradoPorNcd) Then
                SumarDocsAll()
            Else
                MsgBox("¡No se pudo vincular el saldo a Favor por conversión de Notas de crédito con el Proveedor actual!", MsgBoxStyle.Exclamation, "Proceso fallido al adjudicar Saldo a Favor") : Exit Sub
            End If
        End If

        Dim TipoCPM As Byte = 0
        Dim mayor As Byte = 1
        ' A negative remainder means the payments exceed the debt. For example, -25 is offered as
        ' a supplier credit of 25 through the same conversion routine, and declining aborts the
        ' whole process.
        Dim RestanteFaltante As Double = CDbl(lblTotalRemanenteMain.Text)
        If RestanteFaltante < 0 Then
            Dim AuxVariable As Object = Math.Abs(RestanteFaltante)
            MsgBox("¡Existen un Saldo superior al total de la deuda de " & Mone.ToString & " " & My_Formati(CDbl(AuxVariable), DecTot, 1) & ", se puede registrar como Saldo a Favor del Proveedor!", MsgBoxStyle.Information, "Saldo a Favor")
            Dim auxdata As Short = MsgBox("¿Desea generar un Saldo a Favor al Proveedor por " & Mone.ToString & " " & My_Formati(CDbl(AuxVariable), DecTot, 1) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Conversión a Saldo a Favor de Proveedor")
            If auxdata = MsgBoxResult.No Then Exit Sub
            If CrearSaldoFavorProveedorFromNCD(CDbl(AuxVariable)) Then
            Else
                MsgBox("¡No se pudo vincular el saldo a Favor al Proveedor actual!", MsgBoxStyle.Exclamation, "Proceso fallido al adjudicar Saldo a Favor") : Exit Sub
            End If
            SumarDocsAll()
        End If
        'aplicamos los pagos a los cxp's
        If AplicarPagosINdocsVinc() Then
            If MakePagoMainVinc(Val(lblIdPay.Text), lblDatePay.Text, Val(lblIdProvee.Text), TipoCPM, TotalAPagar, LblTasaCambioDeuda.Text, 0, mayor, "") Then
                If Val(lblIdPay.Text) = 0 Then lblIdPay.Text = GetLasInsertID("paysmain")
                Tlcancel.Enabled = False
                If DbPagos.RowCount > 0 Then
                    ' Payment methods are marked only when DbPagos has rows, using the document
                    ' type id for "ADP".
                    Inst_Marcar_PagosPorPedidos(Val(lblIdPay.Text), My.Forms.Main.LblFecaja.Text, True, DevTipoDocumentoSoloPagosByte("ADP"))
                End If

                MsgBox("¡Proceso de pago Finalizado exitosamente!", MsgBoxStyle.Information, "Proceso Existoso")
                TlKill.Enabled = True
                ReCargarHisPagos(Val(lblIdProvee.Text), Val(lblIdPay.Text))
                CargarTodoInclude(Val(lblIdPay.Text))
                ValidadorDatos()
                CargarHisPagos(Val(lblIdProvee.Text), date1.Text, date2.Text, 0)
                ' The flag is cleared so that the next payment cannot pass the success check
                ' without real links.
                AquiHUboUnaNcdConvertida = False 'Volvemos a Reiniciar 
                ' Re-enables the toolbars and history grid that BloqueoporDocDatos had locked.
                If BloqueoporDocDatos Then
                    BloqueoporDocDatos = False
                    tlStrMain.Enabled = True
                    ToolStrip4.Enabled = True
                    DbHisPay.Enabled = True
                End If
            End If
        Else
            MsgBox("No se pudo procesar el Pago de los Documentos registrados", MsgBoxStyle.Exclamation, "Error al procesar el Pago")
        End If
        ' The history reloads on every path that reaches this point, failure included.
        CargarHisPagos(Val(lblIdProvee.Text), date1.Text, date2.Text, 0)
    End Sub

    Function ReportarDocumentoEgreso(nMonto As Double, tipoDoc As String, NroDoc As String, idcliente As Integer, ClienteNombre As String, RifCliente As String, DirCliente As String, TelcCliente As String, Conceptos As String) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' EstructurarDatosConst(1) runs last, so the range ends as the first of the month through the
    ''' cash date, and the label reads "Mes Actual".
    ''' </summary>
    Friend Sub InicioReporte()
        tlwhere.Text = "Hoy"
        date1.Text = My.Forms.Main.LblFecaja.Text
        date2.Text = My.Forms.Main.LblFecaja.Text
        TxtRefSearch.Text = ""
        EstructurarDatosConst(1)
    End Sub

    Private Sub mnuHoyHistDoc_Click(sender As Object, e As EventArgs) Handles mnuHoyHistDoc.Click
        EstructurarDatosConst(0)
    End Sub

    Private Sub mnuMesHistDoc_Click(sender As Object, e As EventArgs) Handles mnuMesHistDoc.Click
        EstructurarDatosConst(1)
    End Sub

    Private Sub RangoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RangoToolStripMenuItem.Click
        EstructurarDatosConst(2)
    End Sub

    ''' <summary>
    ''' Case 0 sets today, case 1 sets month to date, and any other value unlocks both pickers for a
    ''' manual range.
    ''' </summary>
    Sub EstructurarDatosConst(ByVal ncaso As Byte)
        date1.Enabled = False
        date2.Enabled = False
        If ncaso = 0 Then
            tlwhere.Text = "Hoy"
            date1.Value = My.Forms.Main.LblFecaja.Text
            date2.Value = My.Forms.Main.LblFecaja.Text
        ElseIf ncaso = 1 Then
            tlwhere.Text = "Mes Actual"
            ' Replaces the first two characters of the cash date text with "01", so dd/MM/yyyy
            ' text becomes the first of that month. The string is converted implicitly when
            ' assigned to Value.
            date1.Value = "01" + Mid(My.Forms.Main.LblFecaja.Text, 3)
            date2.Value = My.Forms.Main.LblFecaja.Text
        Else
            tlwhere.Text = "Rango"
            date1.Enabled = True
            date2.Enabled = True
            date1.Focus()
        End If
        ' An explicit call is needed because the ValueChanged handlers ignore changes made while
        ' the pickers are not focused.
        Mostrar_CambiosFecha()
    End Sub
    Private Sub Mostrar_CambiosFecha()
        Try
            lblBuscando.Text = "Histórico de Pagos del " & date1.Text & " al " & date2.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        ' Enter moves from date1 to date2 in range mode, and otherwise starts the search directly.
        If e.KeyChar = Chr(13) Then
            If date2.Enabled Then
                date2.Focus()
            Else
                TlBuscar.PerformClick()
            End If
        End If
    End Sub
    Private Sub Date2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = Chr(13) Then
            If TlBuscar.Enabled Then TlBuscar.PerformClick()
        End If
    End Sub
    Private Sub Date2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date2.ValueChanged
        ' The focus check means only user edits refresh the caption, not values assigned in code.
        If Not date2.Focused Then Exit Sub
        Mostrar_CambiosFecha()
    End Sub
    Private Sub Date1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        If Not date1.Focused Then Exit Sub
        Mostrar_CambiosFecha()
    End Sub

    ''' <summary>
    ''' Deletes the payment method on the selected row slrow3. The button is disabled first so
    ''' repeated clicks cannot start a second deletion.
    ''' </summary>
    Private Sub btndeletePay_Click(sender As Object, e As EventArgs) Handles btndeletePay.Click
        btndeletePay.Enabled = False
        If DbPagos.Rows.Count = 0 Then Exit Sub
        Dim Id_categoriaPay As Byte = Esther.DevCategoriaMedioPagoBYTE(DbPagos.Item(9, slrow3).Value)
        ' Certified payments cannot be deleted unless they are category 5.
        If CBool(DbPagos.Item(23, slrow3).Value) And Not (Id_categoriaPay = 5) Then
            MsgBox("¡No se puede eliminar un pago Certificado!", MsgBoxStyle.Exclamation, "Error al eliminar medio de pago certificado")
            Exit Sub
        End If
        Dim Preg As Byte = MsgBox("¿Desea eliminar el Pago " & DbPagos.Item(1, slrow3).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar pago seleccionado")
        If Preg = MsgBoxResult.No Then Exit Sub
        ' The deletion uses the ids in columns 7 and 24. The follow-up bookkeeping runs only if
        ' that deletion succeeds.
        If Inst_Borrar_Pago(Val(DbPagos.Item(7, slrow3).Value), Val(DbPagos.Item(24, slrow3).Value)) Then
            ' When a bank or petty-cash account is set in column 13, a reversal entry is posted to
            ' it. It is a debit unless column 14 is true, in which case it becomes a credit.
            If Val(DbPagos.Item(13, slrow3).Value) > 0 Then
                'debitamos a la cuenta de banco o de caja menor
                Dim esdebito As Boolean = True 'true debito a la cuenta - false credito a la cuenta
                If CBool(DbPagos.Item(14, slrow3).Value) Then esdebito = False
                Set_Bancos_FeedLine(Val(DbPagos.Item(13, slrow3).Value), esdebito, CDbl(DbPagos.Item(3, slrow3).Value), DbPagos.Item(17, slrow3).Value, DbPagos.Item(4, slrow3).Value, "Anulación " & DbPagos.Item(20, slrow3).Value, True, Val(DbPagos.Item(7, slrow3).Value), "")
            End If
            ' For a category 5 payment, the absolute amount from column 4 is added back to the
            ' supplier balance, looked up by tax id, in the currency from column 2.
            If Id_categoriaPay = 5 Then
                Dim IdMonedaDeReferencia As Byte = CByte(DevMonedaID(DbPagos.Item(2, slrow3).Value))
                Dim MontoEnMonedaDeReferencia As Double = Math.Abs(CDbl(DbPagos.Item(3, slrow3).Value))
                Dim MontoAsentadoSaldoProve As Double = Math.Abs(CDbl(DbPagos.Item(4, slrow3).Value))
                Dim MontoDolarizado As Double = DbPagos.Item(10, slrow3).Value
                'Buscar por rif
                If Saldo_Proveedores(LblRifProvee.Text, MontoAsentadoSaldoProve, IdMonedaDeReferencia, "+", 0) = True Then
                    MsgBox("¡Se Restituyó el adelanto a favor del Proveedor por " & DevMonedaSTR(IdMonedaDeReferencia) & " " & My_Formati(MontoEnMonedaDeReferencia, DecTot, 1) & "!", MsgBoxStyle.Information, "Devolución Satisfactoria")
                End If
            End If
        Else
            MsgBox("¡No se pudo eliminar el medio de pago seleccionado!", MsgBoxStyle.Exclamation, "Error al eliminar el medio de pago")
        End If
        ' The included payments are reloaded whatever the outcome, so the grid reflects the
        ' database.
        CargarTodoInclude(Val(lblIdPay.Text))
    End Sub

End Class
