' Reprints and voids sales documents shown on the Emisiones form, reading amounts, customer data
' and line items from its labels and the db1 grid. ReimprimirDoc loads the order's payments, packs
' the tax bases into arrays and sends everything to ModMain.StarInvoiceService or
' Facturacion.NTEMake according to the document type, then clears the payments again.
' AnularDocLocal picks the primary or alternative invoicing method, voids digitally through
' FctDigital when that method applies, zeroes the VENTAS row in one SQL UPDATE and, only on
' success, calls AnularListo. AnularListo puts each grid line back into stock by its kind and
' finishes with ProcesodeDineroyDeudasAplicar. Hacer keeps Slrow1 on the grid's current row and
' enables the return button for invoices.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports System.Windows.Forms
Imports System.Security.Cryptography

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns whether the document was emitted; when eltipo is not FCT, NCD, NDB or NTE, nothing
    ''' is called and False is returned after the payment cleanup.
    ''' </summary>
    Friend Function ReimprimirDoc(ByVal ndoc As String, eltipo As String) As Boolean
        Dim EsCredito As Boolean
        ' Any condition other than "Contado", compared without case, counts as credit, so an empty
        ' label is treated as credit.
        If UCase(lcondicion.Text) = UCase("Contado") Then
            EsCredito = False
        Else
            EsCredito = True
        End If

        ' Loads the payments of the order number in lblpedido, then totals and lays them out; this
        ' must run before the service calls below, which read ElValorMontosDBL and
        ' ElValorPagoDetallesSTR.
        CargarPagos(Val(lblpedido.Text), ModMain.DevTipoDocumentoSoloPagosByte(ltipo.Text))
        SumaPagos()
        EsquemadePagoFacturar()

        ' Each label text is converted implicitly to Double, so a non-numeric label throws here;
        ' the service reads these arrays by position (four bases, exempt amount and reimbursable
        ' expenses, then three tax amounts, and so on).
        Dim arraybaseimp() As Double = {lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text, lblGastosReemb.Text}
        Dim arrayivabaseimp() As Double = {lbli1.Text, lbli2.Text, lbli3.Text}
        Dim arraybaseexentas() As Double = {lblB1T.Text, lblb2T.Text, lblb3T.Text, lblb4T.Text, lblexT.Text}
        Dim arrayivabaseexentas() As Double = {lbli1T.Text, lbli2T.Text, lbli3T.Text}
        Dim Emitido As Boolean = False

        ' The first argument 0, 1 or 2 marks invoice, credit note or debit note; the notes pass
        ' lafec, ldateafec and lserial in three positions where the invoice passes empty strings.
        If eltipo = "FCT" Then
            Emitido = ModMain.StarInvoiceService(0, _
                 False, ModMain.ImpFact.ToString, ldoc.Text, ModMain.tipoFact.ToString(), _
                 lblpgo.Text, "", db1, CDbl(LBLSUBtotal.Text), CDbl(lblTotalVenta.Text), CDbl(lblTotalVentaTerceros.Text), CDbl(lblPorcenDescGlogalFCT.Text), _
                 CDbl(lbldesc.Text), CDbl(lblprr.Text), CDbl(lblrecarga.Text), _
                 EsCredito, lblcliente.Text.ToUpper(), lblrif.Text.ToUpper(), lbldir.Text.ToUpper(), lbltel.Text.ToUpper(), lblemail.Text.ToLower, Val(lblidcliente.Text), _
                 LblNombreTerceros.Text, LblRifTerceros.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text, lblextradatos.Text,
                 lfecha.Text, lvence.Text, ModMain.PrepararFormatoTimeFree(Main.lblhora.Text),
                 lblvendedor.Text, lbltransporte.Text, lblbultos.Text, "", ElValorMontosDBL, ElValorPagoDetallesSTR, 0, lblmensaje.Text, Val(lblpedido.Text),
                 arraybaseimp, arrayivabaseimp, arraybaseexentas, arrayivabaseexentas, lblmoneda.Text, lblvtasaCambioX.Text, 0, 0, "", "", "", "", "", "", "", CDbl(lblTotalVenta.Text), CDbl(lbligtf.Text), 0, False)
        ElseIf eltipo = "NCD" Then
            Emitido = ModMain.StarInvoiceService(1, _
                 False, ModMain.ImpFact.ToString, ldoc.Text, ModMain.tipoFact.ToString(), _
                 lblpgo.Text, "", db1, CDbl(LBLSUBtotal.Text), CDbl(lblTotalVenta.Text), CDbl(lblTotalVentaTerceros.Text), CDbl(lblPorcenDescGlogalFCT.Text), _
                 CDbl(lbldesc.Text), CDbl(lblprr.Text), CDbl(lblrecarga.Text), _
                 EsCredito, lblcliente.Text.ToUpper(), lblrif.Text.ToUpper(), lbldir.Text.ToUpper(), lbltel.Text.ToUpper(), lblemail.Text.ToLower, Val(lblidcliente.Text), _
                 LblNombreTerceros.Text, LblRifTerceros.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text, lblextradatos.Text,
                 lfecha.Text, lvence.Text, ModMain.PrepararFormatoTimeFree(Main.lblhora.Text),
                 lblvendedor.Text, lbltransporte.Text, lblbultos.Text, "", ElValorMontosDBL, ElValorPagoDetallesSTR, 0, lblmensaje.Text, Val(lblpedido.Text),
                 arraybaseimp, arrayivabaseimp, arraybaseexentas, arrayivabaseexentas, lblmoneda.Text, lblvtasaCambioX.Text, 0, 0, "", "", "", lafec.Text, ldateafec.Text, lserial.Text, "", CDbl(lblTotalVenta.Text), CDbl(lbligtf.Text), 0, False)
        ElseIf eltipo = "NDB" Then
            Emitido = ModMain.StarInvoiceService(2, _
                 False, ModMain.ImpFact.ToString, ldoc.Text, ModMain.tipoFact.ToString(), _
                 lblpgo.Text, "", db1, CDbl(LBLSUBtotal.Text), CDbl(lblTotalVenta.Text), CDbl(lblTotalVentaTerceros.Text), CDbl(lblPorcenDescGlogalFCT.Text), _
                 CDbl(lbldesc.Text), CDbl(lblprr.Text), CDbl(lblrecarga.Text), _
                 EsCredito, lblcliente.Text.ToUpper(), lblrif.Text.ToUpper(), lbldir.Text.ToUpper(), lbltel.Text.ToUpper(), lblemail.Text.ToLower, Val(lblidcliente.Text), _
                 LblNombreTerceros.Text, LblRifTerceros.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text, lblextradatos.Text,
                  lfecha.Text, lvence.Text, ModMain.PrepararFormatoTimeFree(Main.lblhora.Text),
                 lblvendedor.Text, lbltransporte.Text, lblbultos.Text, "", ElValorMontosDBL, ElValorPagoDetallesSTR, 0, lblmensaje.Text, Val(lblpedido.Text),
                 arraybaseimp, arrayivabaseimp, arraybaseexentas, arrayivabaseexentas, lblmoneda.Text, lblvtasaCambioX.Text, 0, 0, "", "", "", lafec.Text, ldateafec.Text, lserial.Text, "", CDbl(lblTotalVenta.Text), CDbl(lbligtf.Text), 0, False)
        ElseIf eltipo = "NTE" Then
            ' Delivery notes go through a new Facturacion object with the order printer settings
            ' ImpOrde and tipoOrde, and the customer texts are passed without changing their case.
            Dim newDoc As New Facturacion
            Emitido = newDoc.NTEMake(Val(ldoc.Text), ModMain.ImpOrde.ToString, ModMain.tipoOrde.ToString(), "", "", _
                                   db1, CDbl(LBLSUBtotal.Text), CDbl(lblTotalVenta.Text), CDbl(lblPorcenDescGlogalFCT.Text), CDbl(lbldesc.Text), _
                                   CDbl(lblprr.Text), CDbl(lblrecarga.Text), EsCredito, lblcliente.Text, lblrif.Text, lbldir.Text,
                                   lbltel.Text, lfecha.Text, lvence.Text, lblvendedor.Text, lbltransporte.Text, lblbultos.Text, _
                                   " Despacho de Productos", 0, lblmensaje.Text, Val(lblpedido.Text), lblmoneda.Text, lhora.Text, lblvtasaCambioX.Text, False)
        End If


        ' Removes the payment rows loaded at the top and recomputes the totals, so the reprint
        ' leaves no payments on the form.
        DbPagos.Rows.Clear()
        SumaPagos()
        Return Emitido
    End Function

    ''' <summary>
    ''' Clicks and key releases on the grid both go through Hacer.
    ''' </summary>
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click

        Hacer()

    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp

        Hacer()

    End Sub

    ''' <summary>
    ''' Stores the current row index in Slrow1; btndevol is only ever enabled here (for FCT), never
    ''' disabled.
    ''' </summary>
    Private Sub Hacer()
        ' An empty grid exits before CurrentRow is read.
        If db1.Rows.Count = 0 Then Exit Sub
        Slrow1 = db1.CurrentRow.Index

        If ltipo.Text = "FCT" Then
            btndevol.Enabled = True
        End If


    End Sub


    ''' <summary>
    ''' Lets through only digits, backspace, Enter and minus; any other key, the apostrophe
    ''' included, is replaced by an empty char, which drops it. Enter then moves focus to
    ''' btnAplicar.
    ''' </summary>
    Private Sub cmbcontrol_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcontrol.KeyPress
        If e.KeyChar = "'" Then
            e.KeyChar = ""
        End If
        If (e.KeyChar >= "0" And e.KeyChar <= "9") Or e.KeyChar = ControlChars.Back Or e.KeyChar = ControlChars.Cr Or e.KeyChar = "-" Then
        Else
            e.KeyChar = ""
        End If
        If e.KeyChar = ControlChars.Cr Then
            btnAplicar.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns False without touching the database when the digital void fails, and False as well
    ''' when the UPDATE fails.
    ''' </summary>
    Public Function AnularDocLocal(ByVal pedid As String, ByVal tipodoc As String, ndoc As String) As Boolean

        Dim SonMetodosCombinados As Boolean = False
        ' Both printer settings being non-empty means two methods are configured, and the user
        ' must choose one.
        If ModMain.ImpFact.ToString <> "" And ModMain.ImpFactAlternative.ToString <> "" Then
            SonMetodosCombinados = True
        End If

        ' Reset on every call so that an earlier choice does not carry over; answering No sets 1,
        ' which switches the type, printer and series to their alternatives.
        MetodoFacturaUNooDos = 0
        If SonMetodosCombinados Then
            MsgBox("Existen dos metodos de facturación Combinados, seleccione por donde se emitirá el documento", vbInformation, "Metodos combinados de facturación")
            Dim BtnDialog As Short = MsgBox("Para el Metodo principal Pulse SI, para el metodo Secundario Pulse NO", vbQuestion + vbYesNo, "Elección de Metodo de facturación")
            If BtnDialog = vbNo Then
                MetodoFacturaUNooDos = 1
            End If
        End If


        Dim ElTipoFacturar As String = ModMain.tipoFact.ToString
        Dim LaImpresoraFactura As String = ModMain.ImpFact.ToString
        Dim SerieANulExepio As String = ModMain.SerieNroUniqueA

        If MetodoFacturaUNooDos = 1 Then
            ElTipoFacturar = ModMain.tipoFactAlternative.ToString
            LaImpresoraFactura = ModMain.ImpFactAlternative.ToString
            SerieANulExepio = ModMain.SerieNroUniqueB
        End If


        ' The digital path runs only when UsingDigInvoice is set and the chosen printer name
        ' starts with the 15 characters "Factura Digital".
        If ModMain.UsingDigInvoice And Microsoft.VisualBasic.Left(LaImpresoraFactura, 15) = "Factura Digital" Then
            Dim ObjetFacDig As New FctDigital

            Dim YaOElTipFact As Integer = 0
            Dim Yaes As Boolean = True
            ' Same 0/1/2 mapping as in ReimprimirDoc; any other type, such as NTE, skips the
            ' digital void but still gets the database update.
            If ltipo.Text = "NCD" Then
                YaOElTipFact = 1
            ElseIf ltipo.Text = "NDB" Then
                YaOElTipFact = 2
            ElseIf ltipo.Text = "FCT" Then
                YaOElTipFact = 0
            Else
                Yaes = False
            End If
            If Yaes Then
                If Not ObjetFacDig.AnularDocumentoDig(LaImpresoraFactura, YaOElTipFact, ldoc.Text, lctrl.Text, "Anulación por concepto", SerieANulExepio, lfecha.Text, lhora.Text) Then
                    Return False
                End If
            End If

        End If

        ' MySQL evaluates the SET assignments of a single-table UPDATE from left to right, so
        ' ftotal is already '0' when SHA2 runs; for order 125 the stored value is SHA2('125_0',
        ' 256). The message is cut to 100 characters, every value is escaped, and a Nothing
        ' argument becomes an empty string.
        Dim Re As Boolean = CrearVarios("UPDATE VENTAS set fcheckpos=1,fclienten='Anulado', fclienterif='', fcostot='0', ftotal='0', fpdesc='0', fprec='0', fbase1='0', fbase2='0', fbase3='0', fexento='0', fiva1='0', fiva2='0', fiva3='0', fdescuento='0', frecargo='0', fbase4t='0', fexentot='0', fche='0', fempty2='0', fncd='0', fpco='0', fcobros='0', fretiva='0', fretpago1='0', fretis='0', ftotalthirds='0',fdetallepago=SHA2(CONCAT(fpedid, '_', ftotal), 256),fespec=0,fmensaje='" & MySqlHelper.EscapeString(Microsoft.VisualBasic.Left(lblmensaje.Text, 100)) & "' where Fpedid='" & MySqlHelper.EscapeString(If(pedid, "")) & "' and fnumero='" & MySqlHelper.EscapeString(If(ndoc, "")) & "' and ftipo='" & MySqlHelper.EscapeString(If(tipodoc, "")) & "';", 0)
        If Re Then
            ' Stock and money are reversed only after the sales row was voided.
            AnularListo(lvence.Text, lblidvende.Text, lblvendedor.Text, tipodoc)
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Acts only for FCT and NTE documents. Failed lines are counted in forder and reported once,
    ''' and ProcesodeDineroyDeudasAplicar runs even when some lines failed.
    ''' </summary>
    Friend Sub AnularListo(ByVal Vencimiento1 As String, Vendeid1 As String, vende1 As String, tipodoc As String)
        Dim Lof As Boolean = False
        If tipodoc = "FCT" Then
            Lof = True
        End If
        If tipodoc = "NTE" Then
            Lof = True
        End If
        If Lof = False Then Exit Sub

        Dim AddDev1 As New Stock

        Dim bb As Double, np As Integer
        Dim ii As Integer, dinero1 As Double = 0
        Dim forder As Integer = 0

        For ii = 0 To db1.Rows.Count - 1
            ' A non-numeric column 16 counts as a zero percent reduction.
            If IsNumeric(db1.Item(16, ii).Value) Then bb = db1.Item(16, ii).Value Else bb = 0

            'Obtener el precio base para el monto de devolucion
            dinero1 = db1.Item(4, ii).Value - ((db1.Item(4, ii).Value * bb) / 100)
            ' Example: column 4 = 100 and column 16 = 10 gives 90; a global discount of 5 gives
            ' 85.5; lblprr = 2 then gives 87.21.
            dinero1 -= ((dinero1 * CDbl(lblPorcenDescGlogalFCT.Text)) / 100)
            dinero1 += ((dinero1 * CDbl(lblprr.Text)) / 100)
            ' Columns 11 and 23 are forced to 0 because they are formatted, multiplied and passed
            ' to the stock calls below.
            If Not IsNumeric(db1.Item(11, ii).Value) Then db1.Item(11, ii).Value = 0
            If Not IsNumeric(db1.Item(23, ii).Value) Then db1.Item(23, ii).Value = 0
            db1.Item(30, ii).Value = db1.Item(0, ii).Value 'Pedido
            Dim AddIsGood As Integer = 0
            ' The numeric value of column 13 picks the branch: 1 or 4, then 2, then 5, and
            ' anything else goes to Des_Vender. A return value other than 1 counts as a failure.
            np = Val(db1.Item(13, ii).Value)
            If np = 1 Or np = 4 Then
                ' Lines of kind 1 or 4 whose column 1 is "SERVICIO", in any case, are reported
                ' like kind 5 instead of going through Des_VenderIServicios.
                If UCase(db1.Item(1, ii).Value) = "SERVICIO" Then
                    ' The tax is the line amount times the rate for column 5; for 87.21 at 16 it
                    ' is 13.9536, formatted with DecTot decimals.
                    Dim dvp As Double = DevTaxNowValorDbl(db1.Item(5, ii).Value)
                    Dim montoIva As Double = ((dinero1 * dvp) / 100)
                    AddIsGood = AddDev1.Reportar_ServiciosCtrls(Main.LblFecaja.Text, db1.Item(1, ii).Value, db1.Item(2, ii).Value, "Anulación " & ltipo.Text, ldoc.Text, db1.Item(0, ii).Value, My_Formati(dinero1, DecTot, 0), 1, My_Formati(montoIva, DecTot, 0))
                Else
                    AddIsGood = AddDev1.Des_VenderIServicios(db1.Item(1, ii).Value, db1.Item(0, ii).Value, My_Formati(dinero1, DecTot, 0), My_Formati(db1.Item(11, ii).Value, DecTot, 0), _
                                                             "Anulación " & ltipo.Text, ldoc.Text, 0)
                End If
                If Not AddIsGood = 1 Then
                    forder = forder + 1
                End If
            ElseIf np = 2 Then
                AddIsGood = AddDev1.Des_Combo_Vender(db1.Item(1, ii).Value, db1.Item(0, ii).Value, My_Formati(dinero1, DecTot, 0), "Anulación " & ltipo.Text, ldoc.Text, db1.Item(21, ii).Value, 0)
                If AddIsGood = 1 Then
                    ' Lots are restored only when columns 18 and 19 are both non-empty, using
                    ' quantity column 0 times column 23.
                    If CStr(db1.Item(18, ii).Value) <> "" And CStr(db1.Item(19, ii).Value) <> "" Then
                        AddDev1.SET_Add_lotes(db1.Item(1, ii).Value, db1.Item(18, ii).Value, db1.Item(19, ii).Value, db1.Item(0, ii).Value * db1.Item(23, ii).Value, False, 0, Val(db1.Item(15, ii).Value))
                    End If
                    ' A positive column 20 sends the line back into its size and color stock.
                    If Val(db1.Item(20, ii).Value) > 0 Then AddDev1.SET_Add_TallaColor(db1.Item(1, ii).Value, Val(db1.Item(20, ii).Value), Val(db1.Item(21, ii).Value), db1.Item(0, ii).Value, 0, db1.Item(23, ii).Value, Val(db1.Item(15, ii).Value))

                    ' In VB, Nothing compares equal to an empty string here, so serials are
                    ' returned only when SerIn is set and column 10 is not blank.
                    If ModMain.SerIn And Trim(db1.Item(10, ii).Value) <> Nothing Then
                        ModMain.DevolverSeriales(Trim(db1.Item(10, ii).Value), db1.Item(1, ii).Value)
                    End If
                Else
                    forder = forder + 1
                End If

            ElseIf np = 5 Then
                Dim dvp As Double = DevTaxNowValorDbl(db1.Item(5, ii).Value)
                Dim montoIva As Double = ((dinero1 * dvp) / 100)
                AddIsGood = AddDev1.Reportar_ServiciosCtrls(Main.LblFecaja.Text, db1.Item(1, ii).Value, db1.Item(2, ii).Value, "Anulación " & ltipo.Text, _
                       ldoc.Text, db1.Item(0, ii).Value, My_Formati(dinero1, DecTot, 0), 1, My_Formati(montoIva, DecTot, 0))
                If Not AddIsGood = 1 Then forder = forder + 1
            Else
                AddIsGood = AddDev1.Des_Vender(db1.Item(1, ii).Value, db1.Item(0, ii).Value, My_Formati(dinero1, DecTot, 0), _
                                               Val(db1.Item(15, ii).Value), "Anulación " & ltipo.Text, ldoc.Text, db1.Item(23, ii).Value, 0)

                If AddIsGood = 1 Then
                    If CStr(db1.Item(18, ii).Value) <> "" And CStr(db1.Item(19, ii).Value) <> "" Then

                        Dim AddDev14 As New Stock
                        AddDev14.SET_Add_lotes(db1.Item(1, ii).Value, db1.Item(18, ii).Value, db1.Item(19, ii).Value, _
                                                       db1.Item(0, ii).Value * db1.Item(23, ii).Value, False, 0, Val(db1.Item(15, ii).Value))
                    End If

                    If Val(db1.Item(20, ii).Value) > 0 Then AddDev1.SET_Add_TallaColor(db1.Item(1, ii).Value, Val(db1.Item(20, ii).Value), Val(db1.Item(21, ii).Value), db1.Item(0, ii).Value, _
                                                                                       0, db1.Item(23, ii).Value, Val(db1.Item(15, ii).Value))

                    If ModMain.SerIn And Trim(db1.Item(10, ii).Value) <> Nothing Then
                        ModMain.DevolverSeriales(Trim(db1.Item(10, ii).Value), db1.Item(1, ii).Value)
                    End If
                Else
                    forder = forder + 1

                End If
            End If
        Next

        ' One message shows how many lines could not be returned.
        If forder > 0 Then MsgBox("¡No se pudo devolver (" & forder & ") Productos !", vbCritical, "Error al devolver")

        ProcesodeDineroyDeudasAplicar()

    End Sub

    ''' <summary>
    ''' Returns True when at least one row has a non-empty column 10, and False for an empty grid;
    ''' obji must be a DataGridView or the assignment throws.
    ''' </summary>
    Private Function CheckSeriales(obji As Object) As Boolean
        Dim dgv As DataGridView = obji
        If dgv.Rows.Count = 0 Then Return False
        Dim i As Integer, n As Integer = 0
        For i = 0 To dgv.Rows.Count - 1
            ' A Nothing cell equals "" in VB comparison, so such a row counts as having no serial.
            If dgv.Item(10, i).Value <> "" Then
                n = n + 1
            End If
        Next
        If n > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
