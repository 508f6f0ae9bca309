' Turns a delivery note (NTE) loaded in this emission form into a fiscal invoice (FCT).
' FacturarNTEaFCT does the conversion: it rescales grid prices if the exchange rate changed,
' reserves an order number, and picks the billing method and printer. It then issues the document
' through StarInvoiceService, stores the sale, marks the note as processed, and rewrites or
' deletes the customer debt linked to the note. The db1 grid and the total labels are shared
' state: every amount sent or stored is read from labels that AutosumaEmisiones recalculates from
' the grid. Tlfacturar_Click guards entry and opens the TofacturarNTE dialog, and
' ConfiguraGridPagos lays out the payments grid.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient
Imports DTPDFiscalCOM.CLASS_DT_PDFiscal

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

#Region "Movimientos apartir de tasas"
    ''' <summary>
    ''' Rescales each grid row by dividing its unit price (column 3) by the old rate and multiplying
    ''' by the new one, then writes price × quantity (column 0) into column 4. Example: price 360,
    ''' old rate 36, new rate 40 gives 10, then 400; with quantity 3, the line total is 1200.
    ''' Non-numeric cells count as 0.
    ''' </summary>
    Private Function ReajustarLosPreciosaxNewTasa(ByVal Noldtasa As Double, ByVal Ntasa As Double) As Boolean
        ' A zero or negative new rate leaves the grid and the labels unchanged.
        If Ntasa <= 0 Then Exit Function

        Dim Nrow As Integer
        For Nrow = 0 To db1.Rows.Count - 1
            Dim Plunps As Double = 0
            Dim Wamt As Double = 0
            If IsNumeric(db1.Item(3, Nrow).Value) = True Then Plunps = CDbl(db1.Item(3, Nrow).Value) 'ppu dollar
            If IsNumeric(db1.Item(0, Nrow).Value) = True Then Wamt = CDbl(db1.Item(0, Nrow).Value) 'qty

            ' Each step is rounded to DecTot decimals, so the result can differ slightly from
            ' price × new / old. With DecTot 2, price 100 and both rates 3, the steps give 33.33
            ' and then 99.99.
            Plunps = My_Formati(Plunps / Noldtasa, DecTot, 0) 'pasar a dolares
            Plunps = My_Formati(Plunps * Ntasa, DecTot, 0) 'pasar al precio con nueva tasa actual
            db1.Item(3, Nrow).Value = My_Formati(Plunps, DecTot, 0)
            Plunps = My_Formati(Plunps * Wamt, DecTot, 0)
            db1.Item(4, Nrow).Value = My_Formati(Plunps, DecTot, 0)

        Next
        ' FacturarNTEaFCT later reads this label as the rate it passes to StarInvoiceService.
        lblvtasaCambioX.Text = My_Formati(Ntasa, DecTot, 0)

        ' lbltasacambio1 follows the new rate only when the document currency equals Monex1. That
        ' label is the rate stored by GuardaVenta_New and Inst_int_Ventas.
        If lblmoneda.Text = Monex1.ToString = True Then lbltasacambio1.Text = lblvtasaCambioX.Text
        ' Refreshes the total and tax-base labels from the rescaled grid, because the invoice
        ' reads its amounts from those labels.
        AutosumaEmisiones()
    End Function

#End Region
    ''' <summary>
    ''' When Condpago is True, the full total is recorded as credited and the linked note debt is
    ''' rewritten as an FCT debt. When it is False, the linked debt row is deleted. An early Exit
    ''' Function returns False.
    ''' </summary>
    Friend Function FacturarNTEaFCT(ByVal Condpago As Boolean, ByVal Nlamoneda As String, ByVal NOldTasa As Double, ByVal Nlatasa As Double, ByVal NmediosA As String, ByVal NmediosAtag As String, ByVal NmediosB As String, ByVal NmediosBtag As String) As Boolean
        ' The rescale must run before any label is read into the arrays below.
        If Nlatasa <> NOldTasa Then Me.ReajustarLosPreciosaxNewTasa(NOldTasa, Nlatasa)
        ' Payment strings are split on "!->". Only the two tag lists are used further, and
        ' SeriesPayTag must hold numeric entries up to index 10, or CDbl throws.
        Dim DatosPagados As String() = Split(NmediosA, "!->")
        Dim SeriesPayTag As String() = Split(NmediosAtag, "!->")
        Dim DatosPagadosB As String() = Split(NmediosB, "!->")
        Dim SeriesPayTagB As String() = Split(NmediosBtag, "!->")
        Dim PagoAcreditado As Double = 0

        ' Takes entries 0–7, 9 and 10, skipping index 8, and leaves the last two slots at zero.
        Dim OtrosValores As Double() = {CDbl(SeriesPayTag(0)), CDbl(SeriesPayTag(1)), CDbl(SeriesPayTag(2)), CDbl(SeriesPayTag(3)), CDbl(SeriesPayTag(4)), CDbl(SeriesPayTag(5)), CDbl(SeriesPayTag(6)), CDbl(SeriesPayTag(7)) _
                                        , CDbl(SeriesPayTag(9)), CDbl(SeriesPayTag(10)), 0, 0} 'notas, footer
        ' Parallel to OtrosValores, with text taken from the same positions of SeriesPayTagB and
        ' an empty first slot.
        Dim OtrosLargos As String() = {"", SeriesPayTagB(1), SeriesPayTagB(2), SeriesPayTagB(3), SeriesPayTagB(4), SeriesPayTagB(5), SeriesPayTagB(6), SeriesPayTagB(7) _
                                        , SeriesPayTagB(9), SeriesPayTagB(10), "", ""}
        'vinculados
        Dim PedidoGT As Integer = BuscarEnPedidosOciosos()
        ' Remembers whether the number came from counter "i", so a failed issue can give it back.
        Dim PedidoDesdeContador As Boolean = False
        ' A result of 0 from BuscarEnPedidosOciosos means a new number is drawn from counter "i".
        If PedidoGT = 0 Then PedidoGT = AumentarNumbers("i") : PedidoDesdeContador = True
        If PedidoGT <= 0 Then
            MsgBox("¡" & "Imposible preparar el pedido de venta" & "!", MsgBoxStyle.Exclamation, "Pedido de venta")
            Exit Function
        Else
            ' If CheckIndicePedido reports the number as taken, one more number is drawn. A second
            ' collision aborts the conversion.
            If CheckIndicePedido(PedidoGT) = True Then
                PedidoGT = AumentarNumbers("i")
                PedidoDesdeContador = True
                If CheckIndicePedido(PedidoGT) = True Then
                    MsgBox("¡" & "Error grave al crear Pedido (" & PedidoGT & ")! ", MsgBoxStyle.Exclamation, "Aparecen como ya Creados los pedidos")
                    Exit Function
                End If
            End If
        End If
        'BASES PARA IVA
        Dim BasesIVAD As Double() = {CDbl(lblb1.Text), CDbl(lblb2.Text), CDbl(lblb3.Text), CDbl(lblb4.Text), CDbl(lblex.Text), CDbl(lblGastosReemb.Text)}
        Dim IvasIVAD As Double() = {CDbl(lbli1.Text), CDbl(lbli2.Text), CDbl(lbli3.Text)}
        Dim BasesIVAT As Double() = {CDbl(lblB1T.Text), CDbl(lblb2T.Text), CDbl(lblb3T.Text), CDbl(lblb4T.Text), CDbl(lblexT.Text)}
        Dim IvasIVAT As Double() = {CDbl(lbli1T.Text), CDbl(lbli2T.Text), CDbl(lbli3T.Text)}

        'SI HAY METODOS DE FACTURACION PARALELOS DETECTA LOS DOS Y USA UNO SOLO
        Dim MetodoCombinado As Boolean = False
        ' When both a primary and an alternative printer are configured, the user chooses between
        ' them. Answering No selects the secondary method.
        If ImpFact.ToString <> "" And ImpFactAlternative.ToString <> "" Then
            MetodoCombinado = True
        End If
        ' MetodoFacturaUNooDos is shared with other code, so it is reset to the primary method on
        ' every call.
        MetodoFacturaUNooDos = 0
        If MetodoCombinado = True Then
            MsgBox("Existen dos metodos de facturación Combinados, seleccione por donde se emitirá el documento", MsgBoxStyle.Information, "Metodos combinados de facturación")
            Dim LaRespuHs As Short = MsgBox("Para el Metodo principal Pulse SI, para el metodo Secundario Pulse NO", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Elección de Metodo de facturación")
            If LaRespuHs = vbNo Then MetodoFacturaUNooDos = 1

        End If
        Dim LatipoDocumento As String = tipoFact.ToString
        Dim LaImpresoratoPrintIn As String = ImpFact.ToString
        Dim SeriefiscalUnica As String = SerieNroUniqueA
        ' The secondary method swaps the document type, the printer and the fiscal serial
        ' together.
        If MetodoFacturaUNooDos = 1 Then
            LatipoDocumento = tipoFactAlternative.ToString
            LaImpresoratoPrintIn = ImpFactAlternative.ToString
            SeriefiscalUnica = SerieNroUniqueB
        End If


        ' In VB an empty string equals Nothing, so an empty printer name triggers Conf_Local_OPEN
        ' and a second read for the chosen method.
        If LaImpresoratoPrintIn = Nothing Then
            Conf_Local_OPEN()
            LaImpresoratoPrintIn = ImpFact.ToString
            If MetodoFacturaUNooDos = 1 Then LaImpresoratoPrintIn = ImpFactAlternative.ToString
            If LaImpresoratoPrintIn = Nothing Then
                MsgBox("¡" & "No se ha detectado impresora para facturar" & "!", MsgBoxStyle.Critical, "Facturación")
                Exit Function
            End If
        End If
        ' Appended to the invoice message so the printed document names the note number and date
        ' it replaces.
        Dim GuiaEnCron As String = "Vinculado Nota Entrega " & ldoc.Text & " del " & lfecha.Text        'DB1, OTROS VALORES, NRO SERIE FISCAL

        ' Sends the grid, totals, client and third-party data, tax bases, currency and rate. If
        ' this returns False, nothing below runs and no sale is stored.
        If StarInvoiceService(0, False, LaImpresoratoPrintIn, 0, LatipoDocumento, lblpgo.Text, SeriefiscalUnica, db1,
                            CDbl(LBLSUBtotal.Text), CDbl(lblTotalVenta.Text), CDbl(lblTotalVentaTerceros.Text), CDbl(lblPorcenDescGlogalFCT.Text), CDbl(lbldesc.Text), CDbl(lblprr.Text), CDbl(lblrecarga.Text), Condpago, lblcliente.Text.ToUpper _
        , lblrif.Text.ToUpper, lbldir.Text.ToUpper, lbltel.Text.ToUpper, lblemail.Text.ToLower, Val(lblidcliente.Text), LblNombreTerceros.Text, LblRifTerceros.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text, lblextradatos.Text, Main.LblFecaja.Text, Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), lblvendedor.Text, lbltransporte.Text, lblbultos.Text, "", OtrosValores, OtrosLargos, 0, lblmensaje.Text & " " & GuiaEnCron,
                            PedidoGT, BasesIVAD, IvasIVAD, BasesIVAT, IvasIVAT, Nlamoneda, CDbl(lblvtasaCambioX.Text), 0, 0, "", "", "", "", "", "", "", CDbl(lblTotalVenta.Text), CDbl(lbligtf.Text), 0, False) = False Then 'pagoensupay: se maneja
            ' no crea el documento
            MsgBox("¡" & "No se pudo realizar la factura" & "!", MsgBoxStyle.Exclamation, "Error al facturar")
            ' The order number is returned to the counter only when it was drawn from it. A reused
            ' idle number is kept.
            If PedidoDesdeContador = True Then DisminuirNumbers("i") 'quitarle al pedido el numero
            Return False
        End If

        'marco en la tabla peidos ociosos el numero
        CrearVarios("delete from listadopedidos where jid=" & Val(lblpedido.Text) & ";", 0)
        ' Each update that succeeds adds one to LosCambios.
        Dim LosCambios As Integer = 0
        ' Tags the original NTE sale row with the invoice number held in NFacturaGeneral.
        If CrearVarios("Update ventas set fclientetele='DOCUMENTO PROCESADO Factura " & NFacturaGeneral & "' where fpedid=" & Val(lblpedido.Text) & " and ftipo='NTE';", 0) = True Then LosCambios += 1

        ' A failure here only shows a message; the header insert and debt handling still run.
        If GuardaVenta_New(db1, PedidoGT, "FCT", Main.LblFecaja.Text, lblPorcenDescGlogalFCT.Text, lbltasacambio1.Text) = False Then
            MsgBox("¡" & "Ha ocurrido un error grave al guardar el documento" & "!", MsgBoxStyle.Critical, "Error de archivo")
        End If
        Dim IdenFiscalUnica As String = ""
        ' The fiscal answer text, when present, is stored as the document's unique fiscal
        ' identifier.
        If DFactureAnswerSTR.ToString <> "" Then IdenFiscalUnica = DFactureAnswerSTR.ToString
        Dim PagoAcreditadoB As Double = 0
        ' Without Condpago, the credited amount stays 0.
        If Condpago = True Then PagoAcreditadoB = CDbl(lblTotalVenta.Text)
        ' If the sale header is not stored, the grid and the linked credit are left as they are,
        ' and False is returned.
        If Inst_int_Ventas(PedidoGT, NFacturaGeneral, NControlft, "", Main.LblFecaja.Text, "FCT", PrepararFormatoTimeFree(Main.lblhora.Text), Val(lblidcliente.Text), lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, "", CDbl(lbltotcosto.Text), CDbl(lblTotalVenta.Text), CDbl(lblPorcenDescGlogalFCT.Text), CDbl(lblprr.Text), CDbl(lblb1.Text), CDbl(lblb2.Text), CDbl(lblb3.Text), CDbl(lblb4.Text), CDbl(lblex.Text), CDbl(lblGastosReemb.Text), CDbl(lbli1.Text), CDbl(lbli2.Text), CDbl(lbli3.Text), Iva1, Iva2, Iva3, CDbl(lblB1T.Text), CDbl(lblb2T.Text), CDbl(lblb3T.Text), CDbl(lblb4T.Text), CDbl(lblexT.Text) _
                            , CDbl(lblTotalVentaTerceros.Text), CDbl(lbldesc.Text), CDbl(lblrecarga.Text), PagoAcreditadoB, CDbl(lbltasacambio1.Text), lcondicion.Text.ToUpper, lvence.Text, "", Val(lblidvende.Text), lblvendedor.Text, "", "", SerialMaquinaN.ToString, 0, 1, 0, IdenFiscalUnica, 0, Nlamoneda, Main.LblFecaja.Text, CDbl(lbligtf.Text), 0, 0, EstacionDiarioTurno, OperadorDiariodeTurno, Val(lblidterceros.Text)) = True Then
            ' The grid is cleared and the totals recomputed only after the header is stored. This
            ' leaves the form empty before it closes.
            db1.Rows.Clear() ' Limpiando el DataGridView ' vacio el doc en citado
            AutosumaEmisiones()
            ' The debt is found by client, note number and note date. A value of 0 or less means
            ' no debt is linked.
            Dim IDdeudita As Integer = DevDocumentoIDCreditoClientes(Val(lblidcliente.Text), ldoc.Text, lfecha.Text)
            If IDdeudita > 0 Then
                Dim DeudaLagos As Double = 0
                Dim DeudaLehecha As Double = 0
                Dim ValorMoneCambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                ' The debt comes back as text split on "|". The first two parts are read as
                ' amounts, and non-numeric parts stay 0.
                Dim DatosdeDeudax As String = DevDeudaPagoYMasCliente(IDdeudita)
                If DatosdeDeudax <> "" Then
                    Dim DatosdDevuelve As String() = Split(DatosdeDeudax, "|")
                    If IsNumeric(DatosdDevuelve(0)) = True Then DeudaLagos = DatosdDevuelve(0)
                    If IsNumeric(DatosdDevuelve(1)) = True Then DeudaLehecha = DatosdDevuelve(1)
                End If
                If Condpago = True Then 'convierto a credito el Codumento
                    Dim Ntotal As Double = PagoAcreditadoB
                    Dim NmonedaDev As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                    ' When customer accounts are kept in foreign currency, the total and the paid
                    ' amount are converted using the Monex1 collection rate.
                    If CuentasEnDivisasShort > 0 Then
                        Ntotal = PriceInDifMoneyDownS(PagoAcreditadoB, NmonedaDev)
                        DeudaLehecha = PriceInDifMoneyDownS(DeudaLehecha, NmonedaDev)
                    End If
                    ' Reuses the same debt record (IDdeudita), changing its type to FCT and its
                    ' number to the new invoice.
                    If Inst_CrearEditarDeudaClientexDocs(IDdeudita, 0, Val(lblidcliente.Text), Val(lblpedido.Text), DevTipoDocsOficialByte("FCT"), NFacturaGeneral, Main.LblFecaja.Text, Main.LblFecaja.Text, CuentasEnDivisasShort, Ntotal, DeudaLehecha, ValorMoneCambio, 0, Val(lblidvende.Text), Main.LblFecaja.Text, GetIdNombreCaja(EstacionDiarioTurno), UsuarioEnMemoriaTemporal, 0, "Convertida al Cambiar de NTE") = True Then MsgBox("Actualizada la deuda vinculada a nota de entrega previa", MsgBoxStyle.Information, "Creditos actualizados")
                Else 'convierto en si o si alguna cuenta por cobrar el Codumento NO
                    ' Without Condpago, the linked debt row is removed entirely.
                    CrearVarios("delete from deudacustomerlist where lyo=" & IDdeudita, 0)
                End If

            End If


        Else
            ' This False comes after the fiscal document was already issued and the order number
            ' consumed.
            MsgBox("¡" & "Ha ocurrido un error grave al guardar el documento" & "!", MsgBoxStyle.Critical, "Error de archivo")
            Return False
        End If
        Return True
    End Function
    Private Sub CmbPayDestino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbPayDestino.SelectedIndexChanged
        ' Only index changes made while the combo has focus reload the payment options. Changes
        ' made from code are ignored.
        If CmbPayDestino.Focused = False Then Exit Sub
        HabilitarMediosPago()
    End Sub

    Private Sub Tlfacturar_Click(sender As Object, e As EventArgs) Handles tlfacturar.Click
        ' Main is refreshed before its status label is checked.
        Main.UpdateHeres()
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
        ElseIf lblcliente.Text.ToUpper = "ANULADO" Then
            MsgBox("¡El documento está anulado!", MsgBoxStyle.Exclamation, "Documento Anulado previamente")
        ElseIf Soy_Sucursal Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
        ElseIf prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", MsgBoxStyle.Exclamation, "Configuración de Seguridad al facturar")
        Else
            Dim Lre As Short = MsgBox("¿" & "Confirme que desea facturar este documento" & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Procesar Facturación")
            If Lre = vbNo Then Exit Sub
            ' Only the primary printer is checked here. FacturarNTEaFCT checks the printer again
            ' for whichever method is chosen.
            If ImpFact.ToString = Nothing Then
                If ImpFact.ToString = Nothing Then
                    MsgBox("¡" & "No se ha detectado impresora para facturar" & "!", MsgBoxStyle.Critical, "Facturación")
                    Exit Sub
                End If
            End If
            ' The dialog receives the closing date, currency, payment condition, total and current
            ' rate of this note.
            TofacturarNTE.PrepararEntorno(Main.LblFecaja.Text, lblmoneda.Text, lcondicion.Text, CDbl(lblTotalVenta.Text), CDbl(lblvtasaCambioX.Text))
            TofacturarNTE.ShowDialog()


            ' The form closes after the dialog, whatever the dialog's outcome.
            Close()
        End If
    End Sub

    Private Sub Tlseepayway_Click(sender As Object, e As EventArgs) Handles TlSeePayWay.Click
        ' An already open report is closed and disposed, so the data set below applies to a fresh
        ' default instance.
        If FormIsOpenYet("Rfinanciero") = True Then
            Rfinanciero.Close()
            Rfinanciero.Dispose()
        End If
        Rfinanciero.SetDatosIniciales("", "", lfecha.Text, lfecha.Text, "Reporte Financiero del Pedido " & lblpedido.Text & "", Val(lblpedido.Text), DevTipoDocumentoSoloPagosByte(ltipo.Text), 0, False, False)
        Rfinanciero.ShowDialog()
    End Sub
#Region "cargar data"
    ''' <summary>
    ''' Builds the payments grid: an image column named "0", then columns 1–26 named by their index,
    ''' which other code uses to address cells. Only columns 0–5 and 9 stay visible.
    ''' </summary>
    Public Function ConfiguraGridPagos() As Boolean

        Dim columnActulizar As New DataGridViewImageColumn
        columnActulizar.Name = "0"
        columnActulizar.HeaderText = ""

        DbPagos.Columns.Clear()
        DbPagos.Columns.Add(columnActulizar)

        DbPagos.Columns.Add(1, "Medio")
        DbPagos.Columns.Add(2, "Moneda")
        DbPagos.Columns.Add(3, "Monto ")
        ' Headers of columns 4 and 10 carry the local currency name from Mone.
        DbPagos.Columns.Add(4, "Monto " & Mone.ToString)

        DbPagos.Columns.Add(5, "Referencia")
        DbPagos.Columns.Add(6, "ID Medio")
        DbPagos.Columns.Add(7, "Id Interno")
        DbPagos.Columns.Add(8, "ID Pedido")
        DbPagos.Columns.Add(9, "Categoría")
        DbPagos.Columns.Add(10, "Tasa de Cambio " & Mone.ToString)
        DbPagos.Columns.Add(11, "Fecha")
        DbPagos.Columns.Add(12, "Hora")
        DbPagos.Columns.Add(13, "ID Banco")
        DbPagos.Columns.Add(14, "DebeHaber")
        DbPagos.Columns.Add(15, "Status")
        DbPagos.Columns.Add(16, "Ambito")
        DbPagos.Columns.Add(17, "Fecha Operación")
        DbPagos.Columns.Add(18, "ID Bank Recip")
        DbPagos.Columns.Add(19, "Telef. from")
        DbPagos.Columns.Add(20, "Detalle")
        DbPagos.Columns.Add(21, "IGTF")
        DbPagos.Columns.Add(22, "Libre")
        DbPagos.Columns.Add(23, "Inborrable")
        DbPagos.Columns.Add(24, "TipoDoc")
        DbPagos.Columns.Add(25, "ID Complemnt")
        DbPagos.Columns.Add(26, "ID MetaValor")
        DbPagos.Columns(0).Width = 65
        DbPagos.Columns(1).Width = 200
        DbPagos.Columns(2).Width = 70
        DbPagos.Columns(3).Width = 130
        DbPagos.Columns(4).Width = 130
        DbPagos.Columns(5).Width = 100

        ' Both amount columns are right-aligned so decimals line up.
        DbPagos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbPagos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbPagos.Columns(6).Visible = False
        DbPagos.Columns(7).Visible = False
        DbPagos.Columns(8).Visible = False
        DbPagos.Columns(10).Visible = False
        DbPagos.Columns(11).Visible = False
        DbPagos.Columns(12).Visible = False
        DbPagos.Columns(13).Visible = False
        DbPagos.Columns(14).Visible = False
        DbPagos.Columns(15).Visible = False
        DbPagos.Columns(16).Visible = False
        DbPagos.Columns(17).Visible = False
        DbPagos.Columns(18).Visible = False
        DbPagos.Columns(19).Visible = False
        DbPagos.Columns(20).Visible = False
        DbPagos.Columns(21).Visible = False
        DbPagos.Columns(22).Visible = False
        DbPagos.Columns(23).Visible = False
        DbPagos.Columns(24).Visible = False
        DbPagos.Columns(25).Visible = False
        DbPagos.Columns(26).Visible = False

        ' The grid is left with columns only and no rows.
        DbPagos.Rows.Clear()

    End Function

#End Region
End Class
