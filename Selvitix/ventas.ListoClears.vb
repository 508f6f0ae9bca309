Imports MySql.Data.MySqlClient

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Closes the sale once PagoNew has issued the document (NFacturaGeneral): the lines leave
    ''' stock as ApartadoF_Listo does for a layaway, the lines and the header are stored under the
    ''' order, a credit sale becomes a customer debt of nacredito, and the screen is emptied.
    ''' </summary>
    Friend Sub ListoII(ByVal ntipodoc As String, ByVal ncondicion As String, ByVal nacredito As Double, ByVal nvence As String, ByVal nidvende As Integer, ByVal nvende As String, ByVal nigtf As String, ByVal nMetaValor As Boolean)
        Dim Stockz As New Stock
        Dim npedido As Integer = CInt(Val(lblpedido.Text))
        Dim errores As Integer = 0
        Dim desdetalle As Double = 0
        For n As Integer = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(16, n).Value) Then desdetalle = db1.Item(16, n).Value Else desdetalle = 0
            ' Net unit price: line discount, then the global discount, then the surcharge.
            Dim valor2 As Double = db1.Item(4, n).Value - ((db1.Item(4, n).Value * desdetalle) / 100)
            valor2 -= (valor2 * CDbl(lbldpor.Text)) / 100
            valor2 += (valor2 * CDbl(lblprr.Text)) / 100
            Dim revisar As Integer
            Select Case CInt(Val(db1.Item(13, n).Value))
                Case 1, 4
                    If db1.Item(1, n).Value = "SERVICIO" Then
                        Dim liqui As Double = (valor2 * DevTaxNowValorDbl(CStr(db1.Item(5, n).Value))) / 100
                        revisar = Stockz.Reportar_ServiciosCtrls(Main.LblFecaja.Text, db1.Item(1, n).Value, db1.Item(2, n).Value, "Venta", NFacturaGeneral, db1.Item(0, n).Value, My_Formati(valor2, DecTot, 0), 0, My_Formati(liqui, DecTot, 0))
                    Else
                        revisar = Stockz.Set_VenderIServicios(db1.Item(1, n).Value, db1.Item(0, n).Value, NFacturaGeneral, My_Formati(valor2, DecTot, 0), npedido)
                    End If
                Case 2
                    revisar = Stockz.Set_Combo_Vender(db1.Item(1, n).Value, db1.Item(0, n).Value, My_Formati(valor2, DecTot, 0), NFacturaGeneral, Val(db1.Item(23, n).Value), npedido)
                Case 5
                    Dim CalculoXComision5 As Double = (valor2 * DevTaxNowValorDbl(CStr(db1.Item(5, n).Value))) / 100
                    revisar = Stockz.Reportar_ServiciosCtrls(Main.LblFecaja.Text, db1.Item(1, n).Value, db1.Item(2, n).Value, "Venta", NFacturaGeneral, db1.Item(0, n).Value, My_Formati(valor2, DecTot, 0), 0, My_Formati(CalculoXComision5, DecTot, 0))
                Case Else
                    revisar = Stockz.Set_Vender(db1.Item(1, n).Value, db1.Item(0, n).Value, My_Formati(valor2, DecTot, 0), NFacturaGeneral, Val(db1.Item(23, n).Value), npedido)
            End Select
            If revisar <> 1 Then errores += 1
        Next
        ' The document is already issued, so the sale is stored even when a line could not leave
        ' stock; the message tells how many.
        If errores > 0 Then MsgBox("Surgieron errores al procesar " & errores & " renglones", vbExclamation + vbOKOnly, "Errores de Proceso de datos")

        Dim TasaCambio As Double = DevMonedaValorcambioDeCobroDBL(lblmoneda.Text)
        If GuardaVenta_New(db1, npedido, ntipodoc, Main.LblFecaja.Text, CDbl(lbldpor.Text), TasaCambio) = False Then
            MsgBox("¡Ha ocurrido un error grave al guardar el documento!", MsgBoxStyle.Critical, "Error de archivo")
        End If
        CrearVarios("delete from listadopedidos where jid=" & npedido, 0)
        CrearVarios("delete from pedidos where jid=" & npedido, 0)
        Dim srespueser As String = ""
        If DFactureAnswerSTR.ToString <> "" Then srespueser = DFactureAnswerSTR.ToString
        If Inst_int_Ventas(npedido, NFacturaGeneral, NControlft, "", Main.LblFecaja.Text, ntipodoc, PrepararFormatoTimeFree(Main.lblhora.Text), CInt(Val(lblidcl.Text)), LblNcliente.Text, TxtRif.Text,
                           TxtDirv.Text, TxtTelV.Text, lblmensaje.Text, CDbl(lbltotcosto.Text), CDbl(Lbltotalventa.Text), CDbl(lbldpor.Text), CDbl(lblprr.Text), CDbl(lblb1.Text), CDbl(lblb2.Text), CDbl(lblb3.Text),
                           CDbl(lblb4.Text), CDbl(lblex.Text), CDbl(lblGastosReemb.Text), CDbl(lbli1.Text), CDbl(lbli2.Text), CDbl(lbli3.Text), Iva1, Iva2, Iva3, CDbl(lblB1T.Text), CDbl(lblb2T.Text), CDbl(lblb3T.Text), CDbl(lblb4T.Text), CDbl(lblexT.Text), CDbl(lblTotalTerceros.Text),
                           CDbl(lbldesc.Text), CDbl(lblrecarga.Text), nacredito, TasaCambio, ncondicion, nvence, "", nidvende, nvende, "",
                           "", SerialMaquinaN.ToString, 0, 1, 0,
                           srespueser, 0, lblmoneda.Text, Main.LblFecaja.Text, Val(nigtf), 0, 0, EstacionDiarioTurno, OperadorDiariodeTurno, CInt(Val(lblidterceros.Text))) = False Then
            MsgBox("¡No se pudo registrar la venta " & NFacturaGeneral & "!", MsgBoxStyle.Critical, "Error de archivo")
        End If

        ' A credit sale is owed by the customer, in the accounts' currency when it is kept in
        ' another one.
        If nacredito > 0 And Val(lblidcl.Text) > 0 Then
            Dim ValorMoneCambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            Dim Ntotal As Double = nacredito
            If CuentasEnDivisasShort > 0 Then Ntotal = PriceInDifMoneyDownS(nacredito, ValorMoneCambio)
            Inst_CrearEditarDeudaClientexDocs(0, 0, CInt(Val(lblidcl.Text)), npedido, DevTipoDocsOficialByte(ntipodoc), NFacturaGeneral, Main.LblFecaja.Text, nvence, CuentasEnDivisasShort, Ntotal, 0, ValorMoneCambio, 0, nidvende, Main.LblFecaja.Text, GetIdNombreCaja(EstacionDiarioTurno), UsuarioEnMemoriaTemporal, 0, "")
        End If
        If trcuenta = True And lblcard.Text <> "0" Then
            CrearVarios("UPDATE cards SET cid=0 where code15='" & MySqlHelper.EscapeString(lblcard.Text) & "'", 0)
        End If
        TrazasLogs("Venta Procesada|Pedido: " & npedido & "|" & ntipodoc & " " & NFacturaGeneral & "|Total " & Lbltotalventa.Text)
        Local_Clears(True)
        AutosumaFac()
        DisplayLCD("Nueva Venta ", "Bienvenido")
    End Sub

    ''' <summary>
    ''' Empties the sale: lines, order number, card, discounts and the product fields; with
    ''' ConCliente the customer as well.
    ''' </summary>
    Friend Sub Local_Clears(ByVal ConCliente As Boolean)
        db1.Rows.Clear()
        lblpedido.Text = 0
        lblcard.Text = 0
        lbldpor.Text = 0
        lblprr.Text = 0
        lbligtf.Text = 0
        lbltr.Text = ""
        lblmensaje.Text = ""
        lblpedidoconsignaid.Text = 0
        lblconsinanro.Text = 0
        txtsearch.Clear()
        txtcant.Clear()
        LimpiarCtrls()
        If ConCliente Then
            LImpiarCliente()
            TxtRif.Text = ""
        End If
        Text = "Ventas"
        ProcesarVentaFacturarToolStripMenuItem.Text = "Procesar venta (Facturar)"
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Skipped when UsuarioWin is set, and when the caption names a consignment or a layaway that
    ''' its caller opened. Resumes the first unpaid (jstatus=1) type-0 order left open on this
    ''' station, as AutoPagoPedido does.
    ''' </summary>
    Public Sub ComprobarEnuso()
        If UsuarioWin <> "" Or Text <> "Ventas" Then Exit Sub
        If Val(lblpedido.Text) > 0 Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from listadopedidos where jtipo=0 and upper(jequipo)=@equipo and jstatus=1"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@equipo", Strings.Left(YoSoy.ToUpper, 70))
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            If MyData.Rows.Count = 0 Then Exit Sub
            With MyData.Rows(0)
                lblpedido.Text = Val(.Item("jid").ToString)
                lblidcl.Text = Val(.Item("jidcliente").ToString)
                TxtRif.Text = .Item("jrif1").ToString.ToUpper
                LblNcliente.Text = .Item("jncliente").ToString.ToUpper
                TxtDirv.Text = .Item("jdireccion").ToString.ToUpper
                TxtTelV.Text = .Item("jtelefono").ToString.ToUpper
                LblEmail.Text = .Item("jmail").ToString
                lblmensaje.Text = .Item("jmensaje").ToString
                lblvendId.Text = Val(.Item("jvendeid").ToString)
            End With
            CargarSuPedido(Val(lblpedido.Text), db1)
            AutosumaFac()
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' A layaway kept in another currency stores its lines in that currency: prices and subtotals
    ''' divided by the rate, and the currency noted on each line.
    ''' </summary>
    Private Sub ConvertirenItemsApartadosConsigna(ByVal npedido As Integer, ByVal nmoneda As Short, ByVal ntasa As Double)
        If ntasa <= 0 Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Dim Comando As New MySqlCommand("update pedidos set jprecio=jprecio/@tasa, jsub_total=jsub_total/@tasa, jmonedaapart=@moneda where jid=@jid", CoN)
            Comando.Parameters.AddWithValue("@tasa", ntasa)
            Comando.Parameters.AddWithValue("@moneda", nmoneda)
            Comando.Parameters.AddWithValue("@jid", npedido)
            Comando.ExecuteNonQuery()
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡No se pudo convertir el apartado " & npedido & "!", MsgBoxStyle.Exclamation, "Apartados en divisas")
        End Try
    End Sub

    ''' <summary>
    ''' The support robot: ncantidad rounds, each entering the six given product codes into the
    ''' sale the way a cashier types them.
    ''' </summary>
    Private Sub ActivarRobotdePruebas(ByVal ncantidad As Integer, ParamArray ncodigos() As String)
        If ncantidad <= 0 Then Exit Sub
        For vuelta As Integer = 1 To ncantidad
            For Each ncodigo As String In ncodigos
                txtsearch.Text = ncodigo
                BuscaPorProductos(ncodigo, 0)
            Next
        Next
        AutosumaFac()
    End Sub
End Class
