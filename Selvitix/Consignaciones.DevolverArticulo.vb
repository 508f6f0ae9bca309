' Handles the actions that return consignment items to stock, remove them from the saved
' consignment order, and move selected items into a sales order. Each action follows the same
' steps. It changes inventory through DevolverArticulo, rewrites the pedidos rows for the order id
' from the grid through GuardaAquiProductos, and appends a tab-separated line per item to the
' ccpe<id>.dat file. It then recomputes lbltotalventa with AutosumaFac and updates the client's
' ctotconsigna and the listaConsignaciones entry. Totals before and after a change are read from
' lbltotalventa, so AutosumaFac must run between the two reads.
Imports System
Imports MySql.Data.MySqlClient.MySqlConnection
Imports MySql.Data.MySqlClient
Partial Public Class Consignac
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the selected row Slrow1 of Db1 to inventory and removes it from the consignment.
    ''' Database rows, the log file and the client balance are touched only after DevolverArticulo
    ''' succeeds.
    ''' </summary>
    Private Sub Tlquita1_Click(sender As Object, e As EventArgs) Handles tlquita1.Click
        'Warning. Al acá llegar ya se discriminó que los productos no sean seriales
        If lblcambiar.Text = "Sin Cambios" Then Exit Sub
        If Db1.Rows.Count < 1 Then Exit Sub
        ' Val gives 0 for an empty or non-numeric label, so removal is blocked only while a
        ' positive count of items is being prepared for billing.
        If Val(lblapreparar.Text) > 0 Then
            MsgBox("No puede remover o quitar productos mientras se esté preparando un pedido de facturación", vbExclamation, "Preparando " & lblapreparar.Text & " Productos para facturar")
            Exit Sub
        End If
        '==================================================================================================================================================
        'Bloque del Inventario 
        tladd.Enabled = False
        ' Both buttons are turned off before the stock change so the same row cannot be returned
        ' twice while the operation runs.
        tlquita1.Enabled = False
        ' Grid columns used here: 13 item type, 1 code, 0 quantity, 15 location, 18 lot, 19 lot
        ' date, 20 size, 21 color, 10 serials, 23 pack quantity.
        If DevolverArticulo(Val(Db1.Item(13, Slrow1).Value), Db1.Item(1, Slrow1).Value, Db1.Item(0, Slrow1).Value, Val(Db1.Item(15, Slrow1).Value), Db1.Item(18, Slrow1).Value, Db1.Item(19, Slrow1).Value, Val(Db1.Item(20, Slrow1).Value), Val(Db1.Item(21, Slrow1).Value), Trim(Db1.Item(10, Slrow1).Value), CDbl(Db1.Item(23, Slrow1).Value)) = True Then
            ' The saved rows are deleted before the grid is rewritten. If the delete fails, the
            ' row stays in the grid and nothing is logged or saved.
            If CrearVarios("delete from pedidos where jid=" & Val(lblpedidoid.Text), 0) = True Then
                Call InforMarDevolucionesFromVentas(Db1, Slrow1, Val(lblpedidoid.Text), Val(lblidcliente.Text), 0)
                ' The log line records date, code, description, quantity and the values of columns
                ' 3, 4 and 5, marked as returned and removed.
                Call GuardarCualquierDato_Append(RutaMain.ToString() & EmpFolder & "Cuentas\" & "ccpe" & Val(lblpedidoid.Text) & ".dat", Main.LblFecaja.Text & vbTab & Db1.Item(1, Slrow1).Value & vbTab & Db1.Item(2, Slrow1).Value & vbTab & Db1.Item(0, Slrow1).Value & vbTab & Db1.Item(3, Slrow1).Value & vbTab & Db1.Item(4, Slrow1).Value & vbTab & "Devuelto" & vbTab & "Eliminado" & vbTab & Db1.Item(5, Slrow1).Value & "")
                Db1.Rows.RemoveAt(Slrow1)
                ' The total is read before AutosumaFac recalculates it without the removed row.
                ' For example, a total of 1000 and a removed item worth 150 give a new total of
                ' 850 and a difference of 150.
                Dim Oldtotal As Double = lbltotalventa.Text
                Call AutosumaFac()
                Dim Newtotal As Double = lbltotalventa.Text
                ' The difference is rounded to DecTot decimals before it is subtracted from the
                ' client's consignment balance.
                Dim laod As Double = My_Formati(Oldtotal - Newtotal, DecTot, 0)
                Call GuardaAquiProductos(Db1, Val(lblpedidoid.Text))
                ' The decimal comma is replaced by a dot so the SQL literal parses, for example
                ' 12,5 becomes 12.5.
                CrearVarios("Update clientes Set ctotconsigna=ctotconsigna-" & Replace(laod, ",", ".") & ",clastconsigna='" & Main.LblFecaja.Text & "' where cid=" & Val(lblidcliente.Text) & ";", 0)
                ' The consignment list is reloaded for the client only when the c_total update
                ' reports success.
                If CrearVarios("update listaConsignaciones set c_total=" & Replace(Newtotal, ",", ".") & " where c_id=" & Val(lblidcuenta.Text) & ";", 0) Then Call FindConsignacPorIDcliente(Val(lblidcliente.Text))
                ' Once the last item is gone, removal and editing are turned off and the
                ' consignment itself can be deleted.
                If Db1.Rows.Count = 0 Then
                    tlquitatodo.Enabled = False
                    tlquita1.Enabled = False
                    tledit.Enabled = False
                    TlKillConsigna.Enabled = True
                    Call ListarConsignaciones(lbltipos.Text)
                End If
            End If
        Else
            MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
        End If
    End Sub

    ''' <summary>
    ''' Releases the committed stock for one item and returns True on success. The quantity is canti
    ''' times the pack size.
    ''' </summary>
    Private Function DevolverArticulo(ByVal eltipo As Integer, ByVal codi As String, ByVal canti As Double, ByVal leubica As Integer, ByVal nlote As String, ByVal nlotefecha As String, ByVal ntalla As Integer, ByVal ncolor As Integer, ByVal lseriales As String, ByVal lqtyempaque As Double) As Boolean
        'Warning. Al acá llegar ya se discriminó que los productos no sean seriales
        Dim qty_empaque As Double = 1
        ' A pack size of 0 or 1 counts as single units. For example, canti 3 with lqtyempaque 12
        ' returns 36 units, while lqtyempaque 0 returns 3.
        If lqtyempaque > 1 Then qty_empaque = lqtyempaque

        Dim ll As New Stock
        ' Types 1 and 4 leave inventory untouched and report success at once.
        If eltipo = 1 Or eltipo = 4 Then
            'Un servicio preparado no se descompromete del inventario
            Return True
        ElseIf eltipo = 2 Then
            ' Type 2 releases through the combo routine, and every other type uses
            ' Des_ComprometeProducts. Only a result of 1 counts as success, and lots, sizes and
            ' serials are restored only then.
            If ll.Des_Combos_Compromete(codi, canti * qty_empaque, leubica) = 1 Then
                ' The lot is restored only when both the lot number and its date are filled in.
                If nlote <> "" And nlotefecha <> "" Then Call ll.SET_Add_lotes(codi, nlote, nlotefecha, canti * qty_empaque, False, 0, leubica)
                ' Size and color stock is restored only for a positive size code.
                If ntalla > 0 Then Call ll.SET_Add_TallaColor(codi, ntalla, ncolor, canti * qty_empaque, 0, 0, leubica)
                '==================================================================================
                If SerIn And lseriales <> "" Then Call DevolverSeriales(lseriales, codi)
                '==================================================================================
                Return True
            Else
                Return False
            End If
        Else
            ' Same restoration sequence as the combo branch, using the product release routine.
            If ll.Des_ComprometeProducts(codi, canti * qty_empaque, leubica) = 1 Then
                If nlote <> "" And nlotefecha <> "" Then Call ll.SET_Add_lotes(codi, nlote, nlotefecha, canti * qty_empaque, False, 0, leubica)
                If ntalla > 0 Then Call ll.SET_Add_TallaColor(codi, ntalla, ncolor, canti * qty_empaque, 0, 0, leubica)
                '==================================================================================
                If SerIn And lseriales <> "" Then Call DevolverSeriales(lseriales, codi)
                '==================================================================================
                Return True
            Else
                Return False
            End If
        End If
    End Function

    '==========================================================================================================================================================
    Private Function InformaArchivitoAqui(ByVal enquelugar As Object, ByVal IDPedidoViejo As Integer, ByVal IDPedidoNuevo As Integer) As Boolean
        ' Appends one line per row of the given grid to the old order's file, marking each item as
        ' converted into order IDPedidoNuevo. An empty grid writes nothing and returns False.
        Dim enquedb As New DataGridView

        Dim i As Integer
        Dim l As Integer
        'Enviado desde la carga del Db1
        enquedb = enquelugar
        If enquedb.Rows.Count = 0 Then Return False
        l = enquedb.Rows.Count - 1
        For i = 0 To l
            Call GuardarCualquierDato_Append(RutaMain.ToString() & EmpFolder & "Cuentas\" & "ccpe" & IDPedidoViejo & ".dat", Main.LblFecaja.Text & vbTab & enquedb.Item(1, i).Value & vbTab & enquedb.Item(2, i).Value & vbTab & enquedb.Item(0, i).Value & vbTab & enquedb.Item(3, i).Value & vbTab & enquedb.Item(4, i).Value & vbTab & "Procesado" & vbTab & "Convertido en Pedido " & IDPedidoNuevo & vbTab & enquedb.Item(5, i).Value & "")
        Next
        ' When the For loop runs to completion, its counter ends at l + 1.
        If i = l + 1 Then
            'Todo está correcto
            Return True
        Else
            Return False
        End If
    End Function

    '==========================================================================================================================================================
    Private Function GuardaAquiProductos(ByVal enquelugar As Object, ByVal IDPedido As Integer) As Boolean
        Dim db As New DataGridView

        Dim i As Integer
        Dim l As Integer
        Dim sel As Integer
        Dim qty_Seriales As Double
        'Enviado desde la carga del db
        db = enquelugar
        ' All saved rows for IDPedido are deleted first, so the grid becomes the full replacement.
        ' An empty grid therefore leaves the order with no rows and returns False.
        Call CrearVarios("delete from pedidos where jid=" & IDPedido & ";", 0)

        If db.Rows.Count = 0 Then Return False
        l = db.Rows.Count - 1
        For i = 0 To l
            ' A non-numeric cell gives 0.
            If IsNumeric(db.Item(23, i).Value) Then
                qty_Seriales = Val(db.Item(23, i).Value)
            Else
                qty_Seriales = 0
            End If
            ' The description from column 2 is cut to its first 200 characters. sel counts each
            ' row that AddItemInPedido reports as inserted.
            If AddItemInPedido(IDPedido, Trim(Main.LblFecaja.Text), db.Item(0, i).Value, db.Item(1, i).Value, Strings.Left(db.Item(2, i).Value, 200), db.Item(3, i).Value, db.Item(4, i).Value, db.Item(5, i).Value, db.Item(6, i).Value, db.Item(7, i).Value, db.Item(8, i).Value, db.Item(29, i).Value, db.Item(28, i).Value, db.Item(9, i).Value, db.Item(10, i).Value, db.Item(11, i).Value, db.Item(16, i).Value, db.Item(17, i).Value, lblidcliente.Text, "0", YoSoy, 0, Val(db.Item(12, i).Value), Val(db.Item(13, i).Value), db.Item(18, i).Value, db.Item(19, i).Value, Val(db.Item(15, i).Value), Val(db.Item(20, i).Value), Val(db.Item(21, i).Value), db.Item(22, i).Value, qty_Seriales, db.Item(24, i).Value, db.Item(26, i).Value, db.Item(31, i).Value, Val(db.Item(32, i).Value), db.Item(33, i).Value, 0, Val(db.Item(27, i).Value), db.Item(37, i).Value, 0) = True Then sel += 1
        Next
        ' After the loop, i equals the row count, so True means every row was inserted. For
        ' example, 5 rows with 4 inserts give False.
        If sel = i Then
            'Todo está correcto
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns every row of Db1 to inventory after confirmation. Rows that fail are collected
    ''' through IncluirItemError and restored to the grid afterwards.
    ''' </summary>
    Private Sub Tlquitatodo_Click(sender As Object, e As EventArgs) Handles tlquitatodo.Click
        'Warning. Al acá llegar ya se discriminó que los productos no sean seriales
        If lblcambiar.Text = "Sin Cambios" Then Exit Sub
        If Db1.Rows.Count = 0 Then Exit Sub
        If Val(lblapreparar.Text) > 0 Then
            MsgBox("No puede remover o quitar productos mientras se esté preparando un pedido de facturación", vbExclamation, "Preparando " & lblapreparar.Text & " Productos para facturar")
            Exit Sub
        End If
        '==================================================================================================================================================
        Dim i As Integer
        Dim op As Short
        op = MsgBox("¿Desea Devolver todos los Productos al Inventario?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar Devolución de Consignación")
        If op = vbNo Then Exit Sub
        'Bloque del Inventario 
        Dim nerr As Integer
        ' DbError is emptied so it starts this run without rows from earlier runs.
        DbError.Rows.Clear()
        ' A failed row is still cleared from the grid below. Only the success branch logs the
        ' return and records it through InforMarDevolucionesFromVentas.
        For i = 0 To Db1.Rows.Count - 1
            If DevolverArticulo(Val(Db1.Item(13, i).Value), Db1.Item(1, i).Value, Db1.Item(0, i).Value, Val(Db1.Item(15, i).Value), Db1.Item(18, i).Value, Db1.Item(19, i).Value, Val(Db1.Item(20, i).Value), Val(Db1.Item(21, i).Value), Trim(Db1.Item(10, i).Value), CDbl(Db1.Item(23, i).Value)) = True Then
                Call InforMarDevolucionesFromVentas(Db1, i, Val(lblpedidoid.Text), Val(lblidcliente.Text), 0)
                Call GuardarCualquierDato_Append(RutaMain.ToString() & EmpFolder & "Cuentas\" & "ccpe" & Val(lblpedidoid.Text) & ".dat", Main.LblFecaja.Text & vbTab & Db1.Item(1, i).Value & vbTab & Db1.Item(2, i).Value & vbTab & Db1.Item(0, i).Value & vbTab & Db1.Item(3, i).Value & vbTab & Db1.Item(4, i).Value & vbTab & "Devuelto" & vbTab & "Eliminado" & vbTab & Db1.Item(5, i).Value & "")
            Else
                nerr += 1
                Call IncluirItemError(i)
            End If
        Next i
        'Todo esto se hace para obtener el total de venta antes de la devolución y durante ella (Aquí se perdió la variable)
        Dim Ventaoriginal As Double = lbltotalventa.Text
        'Warning. Aquí comienza a borrar todos los items de la tabla
        Db1.Rows.Clear()
        ' The grid has been cleared and the saved rows deleted, so only rows that
        ' RecargarItemsError brings back are saved again.
        Call CrearVarios("delete from pedidos where jid=" & Val(lblpedidoid.Text), 0)

        Dim activoerr As Boolean = False
        ' The failed rows are reloaded and written back under the same order id, so they stay on
        ' consignment.
        If nerr > 0 Then
            MsgBox("Existen errores en la devolución de los items, se ajustará el listado", MsgBoxStyle.Critical, "Errores " & nerr)
            Call RecargarItemsError()
            activoerr = True
            Call GuardaAquiProductos(Db1, Val(lblpedidoid.Text))
        End If

        ' No AutosumaFac runs during the loop, so Ventaoriginal still holds the total from before
        ' the return. For example, 500 before and 120 left in reloaded rows gives 380 subtracted
        ' from the client.
        Call AutosumaFac()
        Dim Ventaactual As Double = lbltotalventa.Text
        Dim totalfinal As Double = My_Formati(Ventaoriginal - Ventaactual, DecTot, 0)


        ' The dot replacement keeps the amount a valid SQL number whatever the regional decimal
        ' separator.
        Call CrearVarios("Update clientes Set ctotconsigna=ctotconsigna-" & Replace(totalfinal, ",", ".") & ",clastconsigna='" & Main.LblFecaja.Text & "' where cid=" & Val(lblidcliente.Text) & ";", 0)
        If CrearVarios("update listaConsignaciones set c_total=" & Replace(Ventaactual, ",", ".") & " where c_id=" & Val(lblidcuenta.Text) & ";", 0) Then Call FindConsignacPorIDcliente(Val(lblidcliente.Text))
        If Db1.Rows.Count = 0 Then
            tlquitatodo.Enabled = False
            tlquita1.Enabled = False
            tledit.Enabled = False
            TlKillConsigna.Enabled = True
            Call ListarConsignaciones(lbltipos.Text)
        End If
    End Sub

    ''' <summary>
    ''' Moves the items in db2 into a sales order. It reuses the consignment's order id when Db1 is
    ''' empty, otherwise it takes an idle order or a new number, then adjusts the consignment and
    ''' client totals.
    ''' </summary>
    Private Sub Tlconvertir_Click(sender As Object, e As EventArgs) Handles tlconvertir.Click
        If lblcambiar.Text <> "En Edición" Then Exit Sub
        If db2.Rows.Count = 0 Then Exit Sub
        Dim op As Short
        op = MsgBox("¿Desea enviar estos productos de Consignación a un pedido de Venta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirmar creación de Pedido de Venta")
        If op = vbNo Then Exit Sub
        Dim IDnuevo As Integer
        'If Pedido varios en cola suspendidos otra vez vuelvo y lo lanzó a la cola
        If Db1.Rows.Count = 0 Then
            ' With nothing left on consignment, the consignment's own order id is reused. A label
            ' that Val reads as 0 falls through to the idle order search.
            IDnuevo = Val(lblpedidoid.Text)
        End If
        Dim MrdCrear As Boolean = False
        ' MrdCrear True means a new index entry is created. False means an existing idle order is
        ' updated.
        If IDnuevo > 0 Then
            MrdCrear = True
        Else
            ' A positive result means an idle order is reused under that id.
            IDnuevo = BuscarEnPedidosOciosos()
            If IDnuevo > 0 Then
                MrdCrear = False
            Else
                'Es todo nuevo hay que crear el indice de pedidos
                IDnuevo = AumentarNumbers("i")
                ' AumentarNumbers gives a new number, and a value of 0 or less aborts the
                ' conversion.
                If IDnuevo > 0 Then
                    MrdCrear = True
                    Me.Refresh()
                    ' If the index already holds this number, one more number is drawn. If that
                    ' one is also taken, the conversion stops.
                    If CheckIndicePedido(IDnuevo) Then
                        'error. Hay que sacar el ID y crear o sobre escribir el pedido
                        IDnuevo = AumentarNumbers("i")
                        If CheckIndicePedido(IDnuevo) Then
                            MsgBox("¡Error grave al crear Pedido (" & IDnuevo & ")! ", MsgBoxStyle.Exclamation, "Aparecen como ya Creados los pedidos")
                            Exit Sub
                        End If
                    End If
                Else
                    MsgBox("¡Imposible preparar el pedido de venta!", MsgBoxStyle.Exclamation, "Pedido de venta")
                    Exit Sub
                End If
            End If
        End If

        Dim opi As Boolean = False
        ' The index entry is created or updated with the client's id, name and tax id, and the
        ' result opi decides whether anything else is saved.
        If MrdCrear Then
            opi = CrearelIndicedePedidos(IDnuevo, Trim(Main.LblFecaja.Text), lbltotalventa.Text, YoSoy, 0, Val(lblidcliente.Text), lblcliente.Text.ToUpper, lblrifcliente.Text, "", "", "", 0, 0, 0, "", "", "", "", "", "", "", "", 0)

        Else
            opi = ActualizarPedidosTodos(IDnuevo, 0, Main.LblFecaja.Text, lbltotalventa.Text, YoSoy.ToUpper, Val(lblidcliente.Text), lblrifcliente.Text, lblcliente.Text, "", "", "", 0, 0, 0, "", "", "", "", "", "", "", "", 0)
        End If
        '========================================================================================================================================
        If opi = True Then
            ' lbltotalventa is read twice: after AutosumaFac for the remaining consignment, then
            ' after AutosumaNewPedido for the new order.
            Call AutosumaFac()
            Dim pedidoViejo As Double = lbltotalventa.Text
            Call AutosumaNewPedido()
            Dim pedidoNuevo As Double = lbltotalventa.Text

            Dim totalfinal As Double = 0
            'Warning. Esto debería suceder solo sin existe un pedido viejo (db1 requeriría limpiarse pues es un pedido viejo y no hay que eliminarlo)
            Call CrearVarios("delete from pedidos where jid=" & Val(lblpedidoid.Text) & ";", 0)

            ' When nothing is left on consignment, the consignment entry is deleted and totalfinal
            ' stays 0.
            If pedidoViejo = 0 Then
                ' With nothing left on consignment, its list entry is deleted and totalfinal stays
                ' 0.
                Call CrearVarios("delete from listaConsignaciones where c_id=" & Val(lblidcuenta.Text) & ";", 0)
            Else
                ' Adding and subtracting pedidoNuevo leaves pedidoViejo. For example, 300 and 200
                ' give 300 as the new c_total.
                totalfinal = My_Formati(pedidoViejo + pedidoNuevo - pedidoNuevo, DecTot, 0)
                Call CrearVarios("update listaConsignaciones set c_total=" & Replace(totalfinal, ",", ".") & " where c_id=" & Val(lblidcuenta.Text) & ";", 0)
            End If

            ' The old order id keeps only the items still on consignment, because its rows were
            ' deleted just above.
            If Db1.Rows.Count > 0 Then
                'Reactualiza el archivo de pedido viejo, con su mismo ID (quedo vacío) incuie si es nuevo o no
                Call GuardaAquiProductos(Db1, Val(lblpedidoid.Text))
            End If
            ' The new order's rows are written under IDnuevo, and the old order's file logs each
            ' converted item.
            Call GuardaAquiProductos(db2, IDnuevo)
            Call InformaArchivitoAqui(db2, Val(lblpedidoid.Text), IDnuevo)
            MsgBox("¡Pedido de Venta Almacenado Satisfactoriamente!", MsgBoxStyle.Information, "Pedido Almacendado Número " & IDnuevo)
            ' The client's consignment balance drops by the amount moved into the sales order,
            ' rounded to DecTot decimals.
            Call CrearVarios("Update clientes Set ctotconsigna=ctotconsigna-" & Replace(My_Formati(pedidoNuevo, DecTot, 0), ",", ".") & ",clastconsigna='" & Main.LblFecaja.Text & "' where cid=" & Val(lblidcliente.Text) & ";", 0)
            ' The form is cleared and the totals recomputed, then the lists and tabs return to
            ' their first view.
            Call local_clear()
            Call AutosumaFac()
            tledit.Enabled = False
            Call ListarConsignaciones(lbltipos.Text)
            tlcancelcovert.Enabled = False
            tlconvertir.Enabled = False
            tlupdate.Enabled = False
            tab2.SelectTab(0)
            tabctas.SelectTab(0)
        Else
            MsgBox("¡Error grave al crear Pedido (" & lblpedidoid.Text & ")! ", MsgBoxStyle.Exclamation, "Error desconocido")
        End If
    End Sub

    ''' <summary>
    ''' The only action here is to show a warning while a consignment is being edited.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If lblcambiar.Text = "En Edición" Then
            MsgBox("¡Se está editando una consignación!", MsgBoxStyle.Exclamation, "Este Proceso no puede efectuarse")
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Entering the tab clears the link field, gives it focus and lists debts with an empty filter.
    ''' </summary>
    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter
        txtlink.Focus()
        txtlink.Text = ""
        ListarDeudas("")
    End Sub

End Class
