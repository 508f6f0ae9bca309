' Validates and issues a credit note from the Emisiones form, then returns the stock and records
' the note. NCREDITOLegal checks the billing permission, the client data for the active country
' code, the printer choice and that the refund means cover the note total. It then locks the
' screen and sends the document through StarInvoiceService. Only if that succeeds does it call
' EmisionesListo, mark the order's payments, clear DbPagos and close the form. EmisionesListo
' walks the returned lines in Db2 and reverses each sale. If every line succeeds, it stores the
' note with negated amounts and rewrites the original order's lines.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    Private Sub NCREDITOLegal()
        ' When prohibirfact is False the method stops here, before any other check runs.
        If prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Configuración de Seguridad al facturar")
            Exit Sub
        End If

        If MyCodeCountry = 32 Then

        ElseIf MyCodeCountry = 170 Then

            ' Only checked when MyCodeCountry is 170; the other country branches add no checks.
            If Not IsNumeric(lblrif.Text) Then
                MsgBox("¡El Numero de " + lblidentifica.Text + " tiene un formato incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos incorrectos")
                Exit Sub
            End If

            ' With digital invoicing on, an empty email aborts the note. Answering Yes only
            ' unlocks lblemail on the first tab, so the user must start the note again.
            If UsingDigInvoice = True And lblemail.Text = "" Then
                MsgBox("¡El Cliente no tiene un correo válido para la facturación Digital!", MsgBoxStyle.Exclamation + 0, "Sin correo especificado")
                Dim respuesta As Short = MsgBox("¿Desea especificar un correo ahora para continuar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Falta correo para facturar")
                If respuesta = vbYes Then
                    TabControl1.SelectTab(0)
                    lblemail.ReadOnly = False
                    lblemail.Focus()
                End If
                Exit Sub
            End If

        ElseIf MyCodeCountry = 862 Then

        End If

        Dim CanPrintNoNF As Boolean = False
        Dim CanPrintNoOF2 As Boolean = False

        ' A choice between methods is offered only when both printer settings are non-empty.
        ' Otherwise the main method (0) is used.
        If Not ImpFact.ToString = "" And Not ImpFactAlternative.ToString = "" Then CanPrintNoOF2 = True
        ' Shared field reset on every call so an earlier choice of the alternative method does not
        ' carry over.
        MetodoFacturaUNooDos = 0
        If CanPrintNoOF2 = True Then
            MsgBox("Existen dos metodos de facturación Combinados, seleccione por donde se emitirá el documento", +MsgBoxStyle.Information, "Metodos combinados de facturación")
            Dim fd1 As Short = MsgBox("Para el Metodo principal Pulse SI, para el metodo Secundario Pulse NO", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton1, "Elección de Metodo de facturación")
            If fd1 = vbNo Then
                MetodoFacturaUNooDos = 1  'Imprimir en Alternativo
            End If
        End If

        Dim TipoNF, NOF, ControlNF As String
        ' The document type, printer and control series are taken as a set from either the main or
        ' the alternative configuration, never mixed.
        TipoNF = tipoFact.ToString : NOF = ImpFact.ToString : ControlNF = SerieNroUniqueA
        If MetodoFacturaUNooDos = 1 Then
            TipoNF = tipoFactAlternative.ToString : NOF = ImpFactAlternative.ToString : ControlNF = SerieNroUniqueB
        End If
        ' In VB an empty string compares equal to Nothing, so this also catches a blank printer
        ' name.
        If NOF = Nothing Then 'VERIFICANDO SI HAY IMPRESORA INSTALADA**
            Conf_Local_OPEN()
            If NOF = Nothing Then
                MsgBox("¡No se ha detectado impresora para facturar!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Facturación")
                Exit Sub
            End If
        End If
        'TERMINO LA REVISION DE LA IMPRESORA***

        If CDbl(LblPagadoDev.Text) < CDbl(LblTotalNota.Text) Then
            ' Reached when the refund means recorded in LblPagadoDev total less than the note. The
            ' second tab of TabControl2 is shown so they can be entered.
            MsgBox("¡No se ha recibido el monto de devolución para este documento!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Faltan los medios de devolución")
            Me.TabControl2.SelectTab(1)
            Exit Sub
        End If
        ' Defaults to CREDITO. "Medios Registrados" switches to CONTADO, and "Devolución de Deuda"
        ' keeps CREDITO. Any other destination is treated as balance in favour and needs a client
        ' id that is not zero.
        Dim condicion1 As String = "CREDITO"
        Dim CondPago1 As Boolean = True
        If CmbPayDestino.Text = "Medios Registrados" Then
            condicion1 = "CONTADO"
            CondPago1 = False
        ElseIf CmbPayDestino.Text = "Devolución de Deuda" Then

        ElseIf Val(lblidcliente.Text) = 0 Then  'Saldo A favor
            MsgBox("¡El cliente no está registrado, No puede seleccionar la opción de Saldo a Favor!", MsgBoxStyle.Exclamation, "Cliente no registrado")
            Exit Sub
        End If

        ' The note needs its own order number in LblPedidoE before it is issued, since both the
        ' service call and EmisionesListo read it.
        If Val(LblPedidoE.Text) = 0 Then PrepararNumeroPedidoHere()
        ' The screen stays locked from here on. It is unlocked only on the failure path below; on
        ' success the form closes.
        BloquearPantalla(True)
        EsquemadePagoDevolAnul()

        Dim valorpromparametro As Double = 0.0
        If IsNumeric(lbligtfpromedio.Text) = True Then
            valorpromparametro = CDbl(lbligtfpromedio.Text)
        End If

        ' The four arrays are passed by position, so their element order (6, 3, 5 and 3 values)
        ' must match what StarInvoiceService expects.
        Dim vals() As Double = {CDbl(lbla1.Text), CDbl(lbla2.Text), CDbl(lbla3.Text), CDbl(lbla4.Text), CDbl(lblaex.Text), CDbl(lblGastosReembA.Text)}
        Dim Pvals() As Double = {CDbl(lble1.Text), CDbl(lble2.Text), CDbl(lble3.Text)}
        Dim vals2() As Double = {CDbl(lbla1T.Text), CDbl(lbla2T.Text), CDbl(lbla3T.Text), CDbl(lbla4T.Text), CDbl(lblaexT.Text)}
        Dim Pvals2() As Double = {CDbl(lblE1T.Text), CDbl(lblE2T.Text), CDbl(lblE3T.Text)}
        ' Stock and sales records are touched only after this returns True. On False the screen is
        ' unlocked and nothing is returned to stock.
        If StarInvoiceService(1, False, NOF, 0, TipoNF, LblPgoNC.Text, ControlNF, Db2, CDbl(LblSubTotalNCD.Text), CDbl(LblTotalNota.Text), CDbl(lblTotalNotaThirds.Text), CDbl(lblPorcenDescGlogalNCD.Text), CDbl(lbldesc1.Text), CDbl(lbld2.Text), CDbl(lblserv1.Text), CondPago1, lblcliente.Text.ToUpper, lblrif.Text.ToUpper, lbldir.Text.ToUpper, lbltel.Text.ToUpper, lblemail.Text.ToLower, CInt(Val(lblidcliente.Text)), LblNombreTerceros.Text, LblRifTerceros.Text, lblcontribuye.Text, lbljuridica.Text, lblidentifica.Text, lblextradatos.Text, Main.LblFecaja.Text, lvence.Text, PrepararFormatoTimeFree(Main.lblhora.Text), lblvendedor.Text, lbltransporte.Text, lblbultos.Text, "", ElValorMontosDBL, ElValorPagoDetallesSTR, CDbl(LblTotalNota.Text), lblmensaje.Text, CInt(Val(LblPedidoE.Text)), vals, Pvals, vals2, Pvals2, lblmoneda.Text, CDbl(lblvtasaCambioX.Text), 0, 0, "", lctrl.Text, lbleuuid.Text, ldoc.Text, lfecha.Text, lserial.Text, MotivoNota, CDbl(lblTotalVenta.Text), valorpromparametro, 0, False) = True Then
            GavetaOpenIt(0) '1-Popup
        Else
            MsgBox("¡Ocurrio un error al facturar!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Error al imprimir factura")
            BloquearPantalla(False)
            Exit Sub
        End If
        ' The cash date is passed as the second argument, and the seller id is normalised through
        ' Val. The steps after this call run whether or not EmisionesListo stopped early on failed
        ' rows.
        EmisionesListo(condicion1, Main.LblFecaja.Text, CStr(Val(lblidvende.Text)), lblvendedor.Text, "", CShort(Val(LblPgoNC.Tag)))
        ' Marks the order's payments with the type byte for "NCD", then clears the payment grid
        ' before the form closes.
        Call Inst_Marcar_PagosPorPedidos(Val(LblPedidoE.Text), Main.LblFecaja.Text, True, DevTipoDocumentoSoloPagosByte("NCD"))
        DbPagos.Rows.Clear()
        Me.Close()
    End Sub

    Friend Sub EmisionesListo(ByVal condicion1 As String, ByVal Vencimiento1 As String, ByVal Vendeid1 As String, ByVal vende1 As String, ByVal detalle1 As String, ByVal detalle2 As Short)
        'detalle2 = (IDetalleFct)!
        Dim xst As New Stock
        ' renglonerr counts rows whose stock reversal did not return 1. Every row is still
        ' attempted.
        Dim i, renglonerr As Integer
        Dim prepcio, DescuentoItem1 As Double
        For i = 0 To Db2.Rows.Count - 1
            DescuentoItem1 = 0
            ' A blank or non-numeric line discount in column 16 counts as 0%.
            If IsNumeric(Db2.Item(16, i).Value) = True Then
                DescuentoItem1 = Db2.Item(16, i).Value
            End If
            ' Net unit price: line discount, then the global discount, then the lblprr percentage.
            ' Example: 100 with 10% gives 90, then 5% gives 85.5, then +2% gives 87.21.
            prepcio = Db2.Item(4, i).Value - ((Db2.Item(4, i).Value * DescuentoItem1) / 100)
            prepcio = prepcio - ((prepcio * CDbl(lblPorcenDescGlogalFCT.Text)) / 100)
            prepcio = prepcio + ((prepcio * CDbl(lblprr.Text)) / 100)
            ' Blank columns 11 and 23 are written back into the grid as 0, because later calls
            ' pass them on directly.
            If IsNumeric(Db2.Item(11, i).Value) = False Then Db2.Item(11, i).Value = 0
            If IsNumeric(Db2.Item(23, i).Value) = False Then Db2.Item(23, i).Value = 0 'VENTA PAR
            Dim des As Integer = 0
            'AQUI SE DEBE DETERMINAR EL TIPO DE RECARGO, PARA SABER EL METODO DE DESCARGO ************************
            Select Case CInt(Val(Db2.Item(13, i).Value))
                Case 1, 4 'VENTA STOCK
                    ' Inside the stock case, a row whose column 1 is "SERVICIO" is reported as a
                    ' service, with its tax computed like case 5.
                    If Db2.Item(1, i).Value = "SERVICIO" Then
                        Dim taxesNOW As Double = DevTaxNowValorDbl(Db2.Item(5, i).Value)
                        ' Tax is the net price times the rate for column 5's tax key. Example:
                        ' 87.21 at 16 gives 13.9536, formatted to DecTot decimals.
                        Dim ivas As Double = (prepcio * taxesNOW) / 100
                        des = xst.Reportar_ServiciosCtrls(Main.LblFecaja.Text, Db2.Item(1, i).Value, Db2.Item(2, i).Value, "Devolución (Nota de Crédito)", NCreditoGeneral, Db2.Item(0, i).Value, My_Formati(prepcio, DecTot, 0), 1, My_Formati(ivas, DecTot, 0))
                    Else
                        des = xst.Des_VenderIServicios(Db2.Item(1, i).Value, Db2.Item(0, i).Value, My_Formati(prepcio, DecTot, 0), My_Formati(Db2.Item(11, i).Value, DecTot, 0), "Devolución (Nota de Crédito)", NCreditoGeneral, CInt(Val(LblPedidoE.Text)))
                    End If
                    ' Every reversal call signals success with 1; any other value counts as a
                    ' failed row.
                    If des = 1 Then
                        'OK
                    Else : renglonerr = renglonerr + 1
                    End If

                Case 2  'COMBO
                    des = xst.Des_Combo_Vender(Db2.Item(1, i).Value, Db2.Item(0, i).Value, My_Formati(prepcio, DecTot, 0), "Devolución (Nota de Crédito)", NCreditoGeneral, Db2.Item(23, i).Value, CInt(Val(LblPedidoE.Text)))
                    If des = 1 Then
                        ' For combos, lots are re-added only when both lot columns 18 and 19 are
                        ' filled. The quantity is column 0 times column 23.
                        If CStr(Db2.Item(18, i).Value) <> "" And CStr(Db2.Item(19, i).Value) <> "" Then 'Caso de Vencimiento
                            xst.SET_Add_lotes(Db2.Item(1, i).Value, Db2.Item(18, i).Value, Db2.Item(19, i).Value, (Db2.Item(0, i).Value * Db2.Item(23, i).Value), False, 0, Val(Db2.Item(15, i).Value))
                        End If
                        ' Size/colour stock for combos is restored only when column 20 is
                        ' positive.
                        If Val(Db2.Item(20, i).Value) > 0 Then xst.SET_Add_TallaColor(Db2.Item(1, i).Value, CInt(Val(Db2.Item(20, i).Value)), CInt(Val(Db2.Item(21, i).Value)), Db2.Item(0, i).Value, 0, Db2.Item(23, i).Value, Val(Db2.Item(15, i).Value))
                    Else : renglonerr = renglonerr + 1
                    End If

                Case 5  'VENTA DE SERVICIOS
                    Dim taxesNOW As Double = DevTaxNowValorDbl(Db2.Item(5, i).Value)
                    Dim ivas As Double = (prepcio * taxesNOW) / 100
                    des = xst.Reportar_ServiciosCtrls(Main.LblFecaja.Text, Db2.Item(1, i).Value, Db2.Item(2, i).Value, "Devolución (Nota de Crédito)", NCreditoGeneral, Db2.Item(0, i).Value, My_Formati(prepcio, DecTot, 0), 1, My_Formati(ivas, DecTot, 0))
                    If des = 1 Then
                        'MSG PROCEDIMIENTO SATISFACTORIO
                    Else : renglonerr = renglonerr + 1
                    End If
                Case Else
                    des = xst.Des_Vender(Db2.Item(1, i).Value, Db2.Item(0, i).Value, My_Formati(prepcio, DecTot, 0), Val(Db2.Item(15, i).Value), "Devolución (Nota de Crédito)", NCreditoGeneral, Db2.Item(23, i).Value, CInt(Val(LblPedidoE.Text)))
                    'El de arriba "Vence Par"
                    If des = 1 Then
                        ' On the general path only column 18 must be filled to restore a lot, and
                        ' size/colour is restored when either column 20 or 21 is positive.
                        If CStr(Db2.Item(18, i).Value) <> "" Then
                            Dim xsta As New Stock
                            xsta.SET_Add_lotes(Db2.Item(1, i).Value, Db2.Item(18, i).Value, Db2.Item(19, i).Value, (Db2.Item(0, i).Value * Db2.Item(23, i).Value), False, 0, Val(Db2.Item(15, i).Value))
                        End If
                        If Val(Db2.Item(20, i).Value) > 0 Or Val(Db2.Item(21, i).Value) > 0 Then xst.SET_Add_TallaColor(Db2.Item(1, i).Value, CInt(Val(Db2.Item(20, i).Value)), CInt(Val(Db2.Item(21, i).Value)), Db2.Item(0, i).Value, 0, Db2.Item(23, i).Value, Val(Db2.Item(15, i).Value))
                        ' Serials in column 10 are handed back only when SerIn is on and the
                        ' trimmed text is non-empty.
                        If SerIn = True And Trim(Db2.Item(10, i).Value) <> Nothing Then
                            DevolverSeriales(Trim(Db2.Item(10, i).Value), Db2.Item(1, i).Value)
                        End If
                    Else : renglonerr = renglonerr + 1
                    End If
            End Select
        Next i
        ' Any failed row stops here, before money, debts and the sales record are processed. Rows
        ' already reversed stay reversed.
        If renglonerr > 0 Then
            MsgBox("¡No se pudo devolver (" & renglonerr & ") Productos !", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Error al devolver")
            Exit Sub
        End If

        Call ProcesodeDineroyDeudasAplicar()

        ' The note is stored as "NCD" with its amounts negated so it offsets the original sale.
        ' ldoc and lfecha link it to the original document.
        If Inst_int_Ventas(CInt(Val(LblPedidoE.Text)), NCreditoGeneral, NControlft, ldoc.Text, Main.LblFecaja.Text, "NCD", PrepararFormatoTimeFree(Main.lblhora.Text), CInt(Val(lblidcliente.Text)), lblcliente.Text, lblrif.Text, lbldir.Text, lbltel.Text, lblmensaje.Text, -CDbl(Label76.Text), -CDbl(LblTotalNota.Text), lblPorcenDescGlogalNCD.Text, lbld2.Text, -CDbl(lbla1.Text), -CDbl(lbla2.Text), -CDbl(lbla3.Text), -CDbl(lbla4.Text), -CDbl(lblaex.Text), -CDbl(lblGastosReembA.Text), -CDbl(lble1.Text), -CDbl(lble2.Text), -CDbl(lble3.Text), Iva1, Iva2, Iva3, -CDbl(lbla1T.Text), -CDbl(lbla2T.Text), -CDbl(lbla3T.Text), -CDbl(lbla4T.Text), -CDbl(lblaexT.Text), -CDbl(lblTotalNotaThirds.Text), -CDbl(lbldesc1.Text), -CDbl(lblserv1.Text), 0, lbltasacambio1.Text, condicion1, lfecha.Text, lbltransporte.Text, Val(lblidvende.Text), lblvendedor.Text, "", "", SerialMaquinaN.ToString, 0, 0, 0, "ncdsucessfull", 0, lblmoneda.Text, Main.LblFecaja.Text, -CDbl(lbligtfpromedio.Text), 0, 0, EstacionDiarioTurno, OperadorDiariodeTurno, Val(lblidterceros.Text)) = True Then

            ' When every article was returned, the original sale is flagged with fcheckpos=1.
            ' Single quotes are doubled to keep the SQL string literals intact.
            If CDbl(lbltotalarticulos1.Text) = CDbl(lblqtydevuelto.Text) Then CrearVarios("UPDATE VENTAS set fcheckpos=1 where fpedid=" & Val(lblpedido.Text) & " and fnumero='" & ldoc.Text.Replace("'", "''") & "' and ftipo='" & ltipo.Text.Replace("'", "''") & "';", 0)

            ' The original "FCT" lines are deleted first. Then any remaining db1 lines are saved
            ' again under the original order, and Db2 is saved as the note's "NCD" lines.
            If (BorrarProdEnPedido(Val(lblpedido.Text), "FCT", lfecha.Text)) = True Then
                If db1.RowCount > 0 Then
                    Call GuardaVenta_New(db1, Val(lblpedido.Text), "FCT", lfecha.Text, CDbl(lblPorcenDescGlogalFCT.Text), lbltasacambio1.Text)
                End If
                Call GuardaVenta_New(Db2, Val(LblPedidoE.Text), "NCD", Main.LblFecaja.Text, CDbl(lblPorcenDescGlogalNCD.Text), lbltasacambio1.Text)
            End If
            ' Shown only when the sales record was stored, whether or not the order lines were
            ' rewritten.
            MsgBox("Reporte almacenado Satisfactoriamente", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Notas de credito")
        End If
    End Sub

End Class
