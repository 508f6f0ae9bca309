' Manages the payment history and retention actions of the supplier payment form. CargarHisPagos
' fills DbHisPay with past payments, and clicking a row makes SeleccPagosHist reopen that payment
' through its hidden id. AplicaRetenx opens the IVA, ISLR or municipal retention dialog for the
' Dbh1 row held in slrow, and TlIncluirPagos_Click converts credit-note balances and opens the
' payment-means dialog. The queries share the MyCommand, MyAdapter, MyData and CoN fields, so
' ConectaLe must succeed before each query and CN_Close runs on both exit paths. After every
' dialog, CargarTodoInclude reloads the debts, retentions, payments and totals for the id in
' lblIdPay.
Partial Public Class PagoProveedores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Deletes only the paysinvoice rows that match both the line id and the payment it is linked
    ''' to, and passes back whatever CrearVarios reports.
    ''' </summary>
    Private Function KillLinePaysInvoiceVinc(ByVal pays_idunique As Integer, ByVal pays_vinculoidpay As Integer) As Boolean
        Dim Result As Boolean, Mensaje As String = "DELETE FROM paysinvoice where pays_idunique=" & pays_idunique & " AND pays_vinculoidpay=" & pays_vinculoidpay
        Result = CrearVarios(Mensaje, 0)
        Return Result
    End Function

    ''' <summary>
    ''' Returns True only when at least one payment row was added. A zero supplier id or a failed
    ''' connection leaves the function with its default value of False.
    ''' </summary>
    Private Function CargarHisPagos(ByVal idproveedor As Integer, ByVal NfechaDesde As String, ByVal NfechaHasta As String, ByVal NroReferencia As Integer) As Boolean
        If idproveedor = 0 Then Exit Function

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function

        ' Columns 4 to 7 stay hidden but still hold values, and SeleccPagosHist reads the payment
        ' id from column 6.
        DbHisPay.Columns.Clear()

        DbHisPay.Columns.Add(0, "Fecha")

        DbHisPay.Columns.Add(1, "Total Pagado " & Mone.ToString)
        DbHisPay.Columns.Add(2, "Total Pagado " & Monex1.ToString)

        DbHisPay.Columns.Add(3, "Tasa de Cambio " & Mone.ToString)
        DbHisPay.Columns.Add(4, "Moneda")
        DbHisPay.Columns.Add(5, "Metodos de Pago")
        DbHisPay.Columns.Add(6, "Id Pago")
        DbHisPay.Columns.Add(7, "Id Proveedor")
        DbHisPay.Columns.Add(8, "Status")
        DbHisPay.Columns(4).Visible = False
        DbHisPay.Columns(5).Visible = False
        DbHisPay.Columns(6).Visible = False
        DbHisPay.Columns(7).Visible = False
        DbHisPay.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbHisPay.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbHisPay.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        MyData = New DataTable

        MyCommand.Connection = CoN
        ' A positive reference number searches through the paysinvoice link for payments tied to
        ' that document, and that query does not filter by supplier. Otherwise, payments are
        ' filtered by supplier. Both queries limit pay_fecha to the given range.
        If NroReferencia > 0 Then
            MyCommand.CommandText = "SELECT * FROM paysmain INNER JOIN paysinvoice ON paysinvoice.pays_vinculoidpay = paysmain.pay_idunique where pays_idpedidodoc=" & NroReferencia & " AND paysmain.pay_fecha BETWEEN '" & FechaFormatedYMD(NfechaDesde) & "' and '" & FechaFormatedYMD(NfechaHasta) & "'"

        Else
            MyCommand.CommandText = "select * from paysmain where pay_idproveedor=" & idproveedor & " AND pay_fecha BETWEEN '" & FechaFormatedYMD(NfechaDesde) & "' and '" & FechaFormatedYMD(NfechaHasta) & "'"
        End If

        Try
            ' The grid is cleared before the adapter fills, so a query that throws leaves the grid
            ' empty or partly filled while the function returns False.
            DbHisPay.Rows.Clear()
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Usado As Boolean = False

            If MyData.Rows.Count > 0 Then

                For f As Integer = 0 To MyData.Rows.Count - 1
                    Dim NfechaDoc As String = FechaFormatedCustomFromYMD(MyData.Rows(f).Item("pay_fecha").ToString)
                    Dim Nproveedori As Integer = Val(MyData.Rows(f).Item("pay_idproveedor").ToString)
                    Dim Nidunique As Integer = Val(MyData.Rows(f).Item("pay_idunique").ToString)
                    Dim NTasa As Double = MyData.Rows(f).Item("pay_tasacambio").ToString
                    Dim NMoneda As String = DevMonedaSTR(Val(MyData.Rows(f).Item("pay_moneda").ToString))
                    Dim NMontoPago As Double = MyData.Rows(f).Item("pay_montopago").ToString
                    ' The second-currency amount is derived from the stored payment amount and
                    ' that payment's own rate, not the form's current rate.
                    Dim NMontoPagoBs As Double = PriceInDifMoneyDownS(NMontoPago, NTasa)
                    ' Only a pay_moreinfo value of 1 reads as "Procesado". Every other value,
                    ' including empty text, which Val turns into 0, reads as "En Proceso".
                    Dim Nstatus As String = ChanStatusDicHist(Val(MyData.Rows(f).Item("pay_moreinfo").ToString))
                    ' Column 7 receives the idproveedor argument, so in reference searches it
                    ' shows the requested supplier rather than the row's own supplier.
                    DbHisPay.Rows.Add(New Object() {NfechaDoc, My_Formati(NMontoPago, DecTot, 1), My_Formati(NMontoPagoBs, DecTot, 1), My_Formati(NTasa, DecTot, 1), NMoneda, MyData.Rows(f).Item("pay_metodos").ToString, Nidunique, idproveedor, Nstatus})
                    ' RowCount - 1 is the row just added, so each unfinished payment is tinted
                    ' light yellow as it is loaded.
                    If Nstatus = "En Proceso" Then
                        ColorearUnaLinea(DbHisPay, DbHisPay.RowCount - 1, Drawing.Color.LightYellow)
                    End If
                    Usado = True
                Next
            End If

            ' The connection is closed before SumarDocsHist so the totals are computed from the
            ' grid alone.
            CN_Close(CoN)
            SumarDocsHist()
            CargarHisPagos = Usado
        Catch ex As Exception
            CN_Close(CoN)
            CargarHisPagos = False
        End Try
    End Function

    ''' <summary>
    ''' For example, 1 gives "Procesado", while 0 or 2 gives "En Proceso".
    ''' </summary>
    Public Function ChanStatusDicHist(ByVal ndon As Byte) As String
        Select Case ndon
            Case 1
                ChanStatusDicHist = "Procesado"
            Case Else
                ChanStatusDicHist = "En Proceso"
        End Select
    End Function
    ''' <summary>
    ''' This is the inverse of ChanStatusDicHist, but only the exact text "Procesado" maps to 1. A
    ''' byte of 2 therefore round-trips as "En Proceso" and then 0.
    ''' </summary>
    Public Function ChanStatusDicHistByte(ByVal ndon As String) As Byte
        Select Case ndon
            Case "Procesado"
                ChanStatusDicHistByte = 1
            Case Else
                ChanStatusDicHistByte = 0
        End Select
    End Function
    ''' <summary>
    ''' The order matters: pending debts load first, then the retentions are read from the Dbh1
    ''' rows, then the "ADP" payments, and the totals are computed last. Callers in this file ignore
    ''' the Boolean result.
    ''' </summary>
    Private Function CargarTodoInclude(ByVal idpay As Integer) As Boolean
        CargarDeudasPendientes(idpay)
        LLenarRetencionesVinculadas()
        CargarPagos(idpay, DevTipoDocumentoSoloPagosByte("ADP"))
        SumarDocsAll()
        SumarDocsHist()
    End Function
    ''' <summary>
    ''' Returns True when any paysinvoice row links the payment to document Nrefe. A failed
    ''' connection and a query error both also return False, so they look the same as "not linked".
    ''' </summary>
    Private Function VerificarSiexisteItemVinculado(ByVal idpay As Integer, ByVal Nrefe As Integer) As Boolean

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function

        MyData = New DataTable

        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from paysinvoice where pays_vinculoidpay=" & idpay & " and pays_idpedidodoc=" & Nrefe

        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Usado As Boolean = False

            If MyData.Rows.Count > 0 Then Usado = True

            CN_Close(CoN)
            VerificarSiexisteItemVinculado = Usado
        Catch ex As Exception
            CN_Close(CoN)
            VerificarSiexisteItemVinculado = False
        End Try
    End Function
    ''' <summary>
    ''' The grid's row count decides the first loop, but the array bound and the second loop use the
    ''' shared MyData row count, so the two counts are expected to match. Grid column 21 holds the
    ''' document id, column 0 the document shown as Seleccion(i, 1), and column 9 an optional
    ''' per-document rate.
    ''' </summary>
    Private Sub LLenarRetencionesVinculadas()
        If Dbh1.RowCount = 0 Then Exit Sub
        Dim Seleccion(MyData.Rows.Count - 1, 6) As String, Stemp As Byte, i As Integer = 0
        For i = 0 To Dbh1.RowCount - 1
            Stemp = DevTipoDocsOficialByte(Dbh1.Item(1, i).Value)
            Seleccion(i, 0) = Dbh1.Item(21, i).Value
            Seleccion(i, 1) = Dbh1.Item(0, i).Value
            Seleccion(i, 2) = Dbh1.Item(2, i).Value
            Seleccion(i, 3) = Dbh1.Item(3, i).Value
            Seleccion(i, 4) = Stemp
            Seleccion(i, 5) = Dbh1.Item(9, i).Value
        Next
        For i = 0 To MyData.Rows.Count - 1
            If Seleccion(i, 1) <> "" Then
                ' The rate defaults to the form's debt rate, and that label must hold a number or
                ' the conversion throws.
                Dim tempNtas As Double = LblTasaCambioDeuda.Text
                ' A numeric column 9 overrides the default. For example, a column 9 value of 36.5
                ' is used even when the label shows another rate.
                If IsNumeric(Seleccion(i, 5)) Then
                    tempNtas = Seleccion(i, 5)
                End If
                Dim nTers As Double = Val(Seleccion(i, 4))
                ' Only document types 0, 1 and 2 carry retentions, which is the same set
                ' AplicaRetenx accepts. Each such document queries all three retention kinds.
                If nTers = 0 Or nTers = 1 Or nTers = 2 Then
                    BringRetencionesIVA(Val(Seleccion(i, 0)), LblRifProvee.Text, Seleccion(i, 1), Seleccion(i, 2), Seleccion(i, 3), tempNtas)
                    BringRetencionesISLR(Val(Seleccion(i, 0)), LblRifProvee.Text, Seleccion(i, 1), Seleccion(i, 2), Seleccion(i, 3), tempNtas)
                    BringRetencionesMCPAL(Val(Seleccion(i, 0)), LblRifProvee.Text, Seleccion(i, 1), Seleccion(i, 2), Seleccion(i, 3), tempNtas)
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' The three menu items call AplicaRetenx with 0 for IVA, 1 for ISLR and 2 for municipal
    ''' retentions.
    ''' </summary>
    Private Sub RetencionesDeIVAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetencionesDeIVAToolStripMenuItem.Click
        AplicaRetenx(0)
    End Sub
    Public Sub AplicaRetenx(nret As Byte)
        If Dbh1.Rows.Count = 0 Then
            MsgBox("¡Deben Existir uno o mas documentos para procesar las Retenciones o Pagos Correspondientes!", MsgBoxStyle.Exclamation, "No existen documentos para Pagar")
            Exit Sub
        End If
        ' With a single row, the first row is forced as the target, so a click is not needed.
        ' Otherwise, slrow comes from the last click or key press handled by Selecc.
        If Dbh1.Rows.Count = 1 Then slrow = 0
        Dim OKTipoDoc As Boolean = False
        Dim StempTipodocX As Byte = DevTipoDocsOficialByte(Dbh1.Item(1, slrow).Value)
        If StempTipodocX = 0 Or StempTipodocX = 1 Or StempTipodocX = 2 Then
            OKTipoDoc = True
        End If
        If Not OKTipoDoc Then
            MsgBox("¡El tipo de documento " & Dbh1.Item(1, slrow).Value & " No es válido para Aplicar Retenciones", MsgBoxStyle.Exclamation, "Documento incorrecto")
            Exit Sub
        End If
        ' Grid columns 11, 13 and 15 are summed as bases, and columns 17 and 18 as the amounts
        ' held in NTotalDIs. For example, bases of 100, 0 and 0 with 20 and 0 give NTotalBases 100
        ' and NTotalDIs 20.
        Dim NTotalBases As Double = CDbl(Dbh1.Item(11, slrow).Value) + CDbl(Dbh1.Item(13, slrow).Value) + CDbl(Dbh1.Item(15, slrow).Value)
        Dim NTotalDIs As Double = CDbl(Dbh1.Item(17, slrow).Value) + CDbl(Dbh1.Item(18, slrow).Value)
        Dim NTotalIvas As Double = CDbl(Dbh1.Item(12, slrow).Value) + CDbl(Dbh1.Item(14, slrow).Value) + CDbl(Dbh1.Item(16, slrow).Value)
        Dim NretTot As Double = Dbh1.Item(19, slrow).Value
        ' Retentions are unique per document id in column 21 and per kind nret, so a second one of
        ' the same kind is refused.
        If YaExistRetencion(Val(Dbh1.Item(21, slrow).Value), nret) Then
            MsgBox("¡Ya existe un documento de Retención registrado para este documento " & Dbh1.Item(1, slrow).Value & ", no se puede duplicar las Retenciones", MsgBoxStyle.Exclamation, "Documento de retención ya existente")
        Else
            ' Type 2 falls through the Select and keeps this default.
            Dim TipoDocsRet As String = "03 Nota de Crédito"
            Select Case StempTipodocX
                Case 0 'Caso Factura
                    TipoDocsRet = "01 Factura"
                Case 1 'caso NCD
                    TipoDocsRet = "03 Nota de Crédito"
                Case 4 'caso Nota de debito
                    TipoDocsRet = "02 Nota de Débito"
            End Select


            ' An IVA retention needs a nonzero base sum. When all bases are zero, the method exits
            ' before the reload at the end.
            If nret = 0 Then
                'aqui nret=0 es ajuste de retenciones de iva
                If NTotalBases = 0 Then
                    MsgBox("¡El documento no maneja " & IVApais.ToString & " o es Exento para Aplicar Retenciones", MsgBoxStyle.Exclamation, "Monto de Bases Imponibles incorrecto")
                    Exit Sub
                Else
                    ' The dialog is shown modally, so the reload after it runs once the user has
                    ' closed it. If the form is already open, no dialog is shown but the reload
                    ' still runs.
                    If Not FormIsOpenYet("RetencionesIVA") Then
                        RetencionesIVA.PrepararEntornoRetIVA(LblRifProvee.Text, lblProveedor.Text, Dbh1.Item(0, slrow).Value, Dbh1.Item(2, slrow).Value, Dbh1.Item(3, slrow).Value, Dbh1.Item(20, slrow).Value, "C", TipoDocsRet, NTotalDIs, 0, Dbh1.Item(11, slrow).Value, Iva1, Dbh1.Item(13, slrow).Value, Iva2, Dbh1.Item(15, slrow).Value, Iva3, "", Val(Dbh1.Item(21, slrow).Value), Val(lblIdPay.Text))
                        RetencionesIVA.ShowDialog()
                    End If
                End If
            ElseIf nret = 1 Then
                'aqui nret=1 es ajuste de retenciones de ISLR
                If Not FormIsOpenYet("RetencionesISLR") Then
                    ' For ISLR and municipal retentions, the amount passed is NTotalDIs +
                    ' NTotalBases, which is 120 in the earlier example, together with the column
                    ' 19 value.
                    RetencionesISLR.PrepararEntornoRetISLR(LblRifProvee.Text, lblProveedor.Text, Dbh1.Item(0, slrow).Value, Dbh1.Item(2, slrow).Value, Dbh1.Item(3, slrow).Value, NretTot, NTotalDIs + NTotalBases, Val(Dbh1.Item(21, slrow).Value), Val(lblIdPay.Text))
                    RetencionesISLR.ShowDialog()
                End If
            ElseIf nret = 2 Then
                If Not FormIsOpenYet("RetMcpalEmite") Then
                    RetMcpalEmite.PrepararEntornoRetMcpal(LblRifProvee.Text, lblProveedor.Text, Dbh1.Item(0, slrow).Value, Dbh1.Item(2, slrow).Value, Dbh1.Item(3, slrow).Value, NretTot, NTotalDIs + NTotalBases, Val(Dbh1.Item(21, slrow).Value), Val(lblIdPay.Text))
                    RetMcpalEmite.ShowDialog()
                End If
            End If
            CargarTodoInclude(Val(lblIdPay.Text))
        End If
    End Sub

    Private Sub RetencionesDeISLRToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetencionesDeISLRToolStripMenuItem.Click
        AplicaRetenx(1)
    End Sub

    Private Sub RetencionesMunicipalesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RetencionesMunicipalesToolStripMenuItem.Click
        AplicaRetenx(2)
    End Sub

    Public Sub Selecc()
        If Dbh1.Rows.Count = 0 Then Exit Sub
        ' slrow stays at its last value when the grid is emptied, which is why AplicaRetenx resets
        ' it for the single-row case.
        slrow = Dbh1.CurrentRow.Index
    End Sub
    Private Sub Dbh1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Dbh1.KeyUp
        Selecc()
    End Sub

    Private Sub Dbh1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Dbh1.Click
        Selecc()
    End Sub
    Public Sub SeleccPagosHist()
        If DbHisPay.Rows.Count = 0 Then Exit Sub
        slrow2 = DbHisPay.CurrentRow.Index
        ' A payment can be reopened only when no documents are loaded or the current payment's
        ' status label reads "Procesado".
        If Dbh1.RowCount > 0 And lblmostrarEstaus.Text <> "Procesado" Then
            MsgBox("¡Actualmente Existe un pago en Proceso, finalice el proceso en surso antes de aperturar otro Pago!", MsgBoxStyle.Exclamation, "Error al intentar abrir histórico minetras se procesa documento")
        Else
            ' The hidden column 6 holds pay_idunique, which becomes the current payment before the
            ' history and all related grids reload.
            lblIdPay.Text = Val(DbHisPay.Item(6, slrow2).Value)
            ReCargarHisPagos(Val(lblIdProvee.Text), Val(lblIdPay.Text))
            CargarTodoInclude(Val(lblIdPay.Text))
            ValidadorDatos()

            ' Switches to the second tab, where the reopened payment's documents are shown.
            tbAll.SelectTab(1)
        End If
    End Sub
    Private Sub Dbhispay_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbHisPay.KeyUp
        SeleccPagosHist()
    End Sub

    Private Sub Dbhispay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbHisPay.Click
        SeleccPagosHist()
    End Sub
    Private Function CrearSaldoFavorProveedorFromNCD(ByVal Nmonto As Double) As Boolean
        SumarPagosH()
        If Val(lblIdProvee.Text) = 0 Then Exit Function
        ' The label is cleared first because the dialog returns its result by writing into it, so
        ' an empty label afterwards means the user skipped the step.
        LblLineaSaldoaFavor.Text = ""
        Tpay_asigSaldoFavor.PrepararDatos(1, Nmonto, Val(lblIdPay.Text), LblRifProvee.Text)
        Tpay_asigSaldoFavor.ShowDialog() 'esto es para preparar y vincular el Saldo a Favor de Proveedor
        If LblLineaSaldoaFavor.Text = "" Then Exit Function 'si fue omitio por completo saldos a favor, no registramos

        ' The returned line is split on "|". Field 0 is passed to Saldo_Proveedores, field 1 is
        ' the currency byte, field 2 the rate and field 3 the amount credited. If fields 1 to 4
        ' are missing, the Try catches the out-of-range error and returns False.
        Dim Tempo() As String = LblLineaSaldoaFavor.Text.Split("|"), TmR As String = Tempo(0)
        Try
            Dim Usado As Boolean = False
            Dim temMoneda As Byte = Val(Tempo(1)), NTasa As Double = Tempo(2), Tepo As Double = Tempo(3), Tepo0 As Double = Tempo(4)
            ' The flag is reset here and set to True only after Saldo_Proveedores accepts the "+"
            ' entry, so a failed attempt clears any earlier conversion mark.
            AquiHUboUnaNcdConvertida = False

            If Saldo_Proveedores(TmR, Tepo, temMoneda, "+", 0) Then
                ReivindicarSaldoaFavor(Nmonto)
                MsgBox("¡Se incluyó adelanto a favor del Proveedor por " & DevMonedaSTR(temMoneda) & " " & My_Formati(Tepo, DecTot, 1) & "!", MsgBoxStyle.Information, "Adelanto Satisfactorio")
                Usado = True
                AquiHUboUnaNcdConvertida = True
            End If

            CrearSaldoFavorProveedorFromNCD = Usado
        Catch ex As Exception
            CrearSaldoFavorProveedorFromNCD = False
        End Try
    End Function
    Private Sub TlIncluirPagos_Click(sender As Object, e As EventArgs) Handles TlIncluirPagos.Click
        If Dbh1.Rows.Count = 0 Then
            MsgBox("¡Deben Existir uno o mas documentos para procesar las Retenciones o Pagos Correspondientes!", MsgBoxStyle.Exclamation, "No existen documentos para Pagar")
            Exit Sub
        End If
        SumarDocsAll()
        ' Both labels are converted implicitly to Double, so they must hold numeric text after
        ' SumarDocsAll.
        Dim NpagoAllx As Double = lblTotalRemanenteMain.Text, N_saldoAfavor As Double = lblSaldoaFavorMain.Text
        ' Work is needed only when something is still owed or a credit-note balance exists. For
        ' example, a remaining amount of 0 with a balance of 30 runs the conversion but skips the
        ' payment dialog.
        If NpagoAllx <= 0 And N_saldoAfavor <= 0 Then
            MsgBox("¡Ya están pagados en su totalidad los documentos!", MsgBoxStyle.Exclamation, "Total a pagar en Cero")
            Exit Sub
        End If

        ' The credit-note conversion runs before any payment, and both a "No" answer and a failed
        ' conversion stop the whole action.
        If N_saldoAfavor > 0 Then
            MsgBox("¡Existen Saldos a Favor por Notas de Crédito, se convertiran en Saldo a Favor del Proveedor!", MsgBoxStyle.Information, "Proceso de conversión de NCD a Saldo a Favor")
            Dim Popup As Short = MsgBox("¿Desea continuar con la conversión de las Notas de Crédito a Saldo a Favor del Proveedor?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Conversión a Saldo a Favor de Proveedor")
            If Popup = MsgBoxResult.No Then Exit Sub
            If Not CrearSaldoFavorProveedorFromNCD(N_saldoAfavor) Then
                MsgBox("¡No se pudo vincular el saldo a Favor por conversión de Notas de crédito con el Proveedor actual!", MsgBoxStyle.Exclamation, "Proceso fallido al adjudicar Saldo a Favor")
                Exit Sub
            End If

        End If

        If Val(lblIdProvee.Text) > 0 Then BuscarProv(Val(lblIdProvee.Text))

        ' The data is reloaded before VerificarIdUnicodePago so the totals reflect any conversion.
        ' A payment header is then created if none exists, and the method stops when no id could
        ' be obtained.
        CargarTodoInclude(Val(lblIdPay.Text))
        VerificarIdUnicodePago()
        If Val(lblIdPay.Text) = 0 Then Exit Sub
        btndeletePay.Enabled = False
        ' Payments are also blocked when VerificarOperadoresEnTurno fails. OperadorDiariodeTurno
        ' and EstacionDiarioTurno are passed to the payment dialog.
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        Dim nfiltro As Byte = 2, nnewkarx As Boolean = True

        If Val(lblIdPay.Text) = 0 Then
            MsgBox("Numero interno de vinculación incorrecto, falla en el proceso", MsgBoxStyle.Exclamation, "Error al preparar control interno")
        Else
            Dim NTipoDoc As String = "ADP", nsaldoprov As Double = lblSaldoProveedor.Text
            ' The payment dialog receives the remaining amount and the supplier balance, then the
            ' form reloads after the dialog closes.
            If NpagoAllx > 0 Then

                Dim namepay As String = " Pago Documentos al proveedor: " & LblRifProvee.Text & "-" & Mid(lblProveedor.Text, 1, 7) & "..."
                MediosPagosAdd.PrepararlosPagos(4, NTipoDoc, nsaldoprov, Val(lblIdPay.Text), NpagoAllx, 0, "", LblRifProvee.Text, nfiltro, nnewkarx, False, 9, 0, 1, Val(lblIdPay.Text), namepay, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, False)
                MediosPagosAdd.ShowDialog()
                CargarTodoInclude(Val(lblIdPay.Text))
            End If

        End If
    End Sub
    ''' <summary>
    ''' Creates the paysmain header only when no payment id is set. Its status byte of 0 later shows
    ''' as "En Proceso" in the history.
    ''' </summary>
    Public Sub VerificarIdUnicodePago()
        If Val(lblIdPay.Text) = 0 Then
            Dim nTipoPr As Byte = 0, nAjuste As Double = 0, Nstatus As Byte = 0
            If MakePagoMainVinc(Val(lblIdPay.Text), lblDatePay.Text, Val(lblIdProvee.Text), nTipoPr, 0, LblTasaCambioDeuda.Text, 0, Nstatus, "") Then
                ' The new id is read back from the last insert into paysmain, and Tlcancel is
                ' disabled once a header exists.
                lblIdPay.Text = GetLasInsertID("paysmain")
                Tlcancel.Enabled = False
            End If
        End If
    End Sub

    Private Sub TlCambirTasaDivisa_Click(sender As Object, e As EventArgs) Handles TlCambirTasaDivisa.Click
        If Dbh1.RowCount = 0 Then
            MsgBox("¡No hay documentos para aplicar un cambio de tasa de moneda!", MsgBoxStyle.Information, "Cambiar tasa de cobros o pagos")
            Exit Sub
        End If
        MsgBox("¡Esta opción ajusta la moneda de calculo de todos los documentos en el modulo, no es un cambio particular ni permanente, solo a efectos de cobros o pagos, no afecta el documento en su moneda original!", MsgBoxStyle.Information, "Cambiar tasa de cobros o pagos")

        ' Seguro with code 62 sets HrespA, and a false result ends the action before the rate
        ' dialog opens.
        Seguro(62, "Ajustar Tasa de Cambio para Pagos de documentos al Proveedor " & lblProveedor.Text & "," & LblRifProvee.Text)
        If Not HrespA Then Exit Sub
        TdeudaAjuste.SetInfoData(7, 0, "Establecer tasa cambio Pago a Proveedores", "Monto Tasa", "Monto Limite", DevMonedaSTR(0), LblTasaCambioDeuda.Text, 0, False, True, 0)
        TdeudaAjuste.ShowDialog()
        ' A non-numeric rate left by the dialog is replaced with the stored exchange rate for
        ' Monex1, so LLenarRetencionesVinculadas can still convert the label. The reload then
        ' applies the new rate to every document that has no rate of its own in column 9.
        If Not IsNumeric(LblTasaCambioDeuda.Text) Then LblTasaCambioDeuda.Text = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        CargarTodoInclude(Val(lblIdPay.Text))
    End Sub

End Class
