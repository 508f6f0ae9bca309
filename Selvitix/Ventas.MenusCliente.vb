' Menu and toolbar handlers of the sales screen. They edit the order lines in grid db1, pick the
' customer, choose the stock location, currency and search mode, and print, store or export the
' order. Toolbar buttons mostly just call PerformClick on a menu item, so most guards sit in the
' menu handlers. Slrow is the shared row index: a grid click sets it, and the edit, return, serial
' and bulk handlers read it or set it before they call Devolver. Permission checks call Seguro and
' then read HrespA straight away, and a line is always returned through DevolverArticulo before
' its grid row is removed.
Imports System.IO.Ports
Imports System.Data.OleDb
Imports System.Math
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Partial Public Class ventas

    ''' <summary>
    ''' F4 opens the product or service finder, depending on which data type lbltipe1 shows.
    ''' </summary>
    Private Sub BuscarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarToolStripMenuItem.Click
        ' SiNoF4ventas is a settings flag, and when it is off the finder never opens.
        If SiNoF4ventas = False Then MsgBox("¡Función No Disponible o Bloqueda!", vbExclamation, "Configuración del Programa") : Exit Sub
        ' The chain compares the text first and then compares that Boolean result with True. Any
        ' text other than the two type names opens nothing.
        If lbltipe1.Text = "Productos" = True Then
            ' lblllamada tells the finder which screen called it. Setting it before Show lets the
            ' finder send its pick back to this sales screen.
            Busqueda.lblllamada.Text = "Ventas"
            Busqueda.tLadd.Enabled = True
            Busqueda.MdiParent = Main
            Busqueda.TextBox1.Focus()
            Busqueda.Show()
        ElseIf lbltipe1.Text = "Servicios" = True Then
            ListadoServicios.lblllamada.Text = "Ventas"
            ListadoServicios.Text = "Lista de Servicios"
            ListadoServicios.MdiParent = Main
            ListadoServicios.btnadd.Enabled = True
            ListadoServicios.Show()
        End If
    End Sub
    ''' <summary>
    ''' Prints the current order as a "pedido". It goes to the fiscal printer or to the Facturacion
    ''' layouts, in the currency chosen in the EnMoneda menu.
    ''' </summary>
    Private Sub ImprimirPedidoOtrMoney()
        ' udt is 0 for the current currency, 1 for currency A and 2 for currency B. B is tested
        ' last, so it wins if both were checked.
        Dim udt As Integer = 0
        If EnMonedaAToolStripMenuItem.Checked = True Then udt = 1
        If EnMonedaBToolStripMenuItem.Checked = True Then udt = 2
        ' An empty order prints nothing.
        If db1.Rows.Count = 0 Then Exit Sub
        ' ImpPedi holds the configured printer for orders. The special text "Usar Impresora
        ' Fiscal" sends the print to the fiscal device named by ImpFact instead.
        Dim UsaImp As String = ImpPedi.ToString
        Dim TipoP As String = "Pedido"
        ' The consignment screen shares this code, and its window title switches the document
        ' label.
        If Me.Text = "Nuevo pedido de Consignación" Then TipoP = "Pedido de Consignación"
        If UsaImp = "Usar Impresora Fiscal" Then
            Dim B As New Fiscales
            B.Set_Pedidos(ImpFact.ToString, lblpedido.Text, db1, TxtRif.Text, LblNcliente.Text, Val(lblvendId.Text), TxtDirv.Text, TxtTelV.Text, lbldpor.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, LBLSUBtotal.Text, Lbltotalventa.Text, lblb1.Text, lblb2.Text, lblb3.Text, lblex.Text, lbli1.Text, lbli2.Text, lbli3.Text)
        Else
            ' With no printer configured, the user picks one in a dialog. The name is used for
            ' this print only, and ImpPedi stays empty, so the next print asks again.
            If UsaImp = "" Then
                Dim imp As New PrintDialog
                imp.UseEXDialog = True
                imp.AllowCurrentPage = False
                imp.AllowSomePages = False
                imp.ShowHelp = False
                imp.AllowPrintToFile = False
                ' Cancelling the dialog aborts the print without any output.
                If imp.ShowDialog() = DialogResult.OK Then
                    UsaImp = imp.PrinterSettings.PrinterName
                    imp.Reset()
                    imp.Dispose()
                Else
                    imp.Dispose()
                    Exit Sub
                End If
            End If
            ' An empty layout name falls back to "Estilo Carta I". It is written into the shared
            ' tipoPedi, so later prints also use it.
            If tipoPedi.ToString = "" Then tipoPedi.Length = 0 : tipoPedi.Append("Estilo Carta I")
            Dim B As New Facturacion
            ' The cashier date (LblFecaja) is passed twice, and udt is passed next to last, so the
            ' layout converts amounts to the chosen currency.
            B.PedidosTodos(tipoPedi.ToString, UsaImp, TipoP, db1, LBLSUBtotal.Text, Lbltotalventa.Text, lbldpor.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, False, LblNcliente.Text, TxtRif.Text, TxtDirv.Text, TxtTelV.Text,
                            Main.LblFecaja.Text, Main.LblFecaja.Text, Val(lblvendId.Text), "", "", 0, "", lblpedido.Text,
                            lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text, lbli1.Text, lbli2.Text, lbli3.Text, udt, False)
        End If
    End Sub
    ''' <summary>
    ''' Takes the picked line out of the order and puts its code, quantity and discount back into
    ''' the entry fields, so the user can re-enter it changed. A free service line (type 5) reopens
    ''' in the ServicioCtrlS dialog instead.
    ''' </summary>
    Private Sub ModificarProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarProductoToolStripMenuItem.Click
        If db1.Rows.Count < 1 Then Exit Sub : Exit Sub
        ' NmoverHastaNewPedido is set while lines are being moved to another order. Editing during
        ' that move is refused.
        If NmoverHastaNewPedido = True Then MsgBox("¡Actualmente se están moviendo Items a un nuevo Pedido, No se puede ejecutar esta Opción ", vbExclamation, "Función deshabilitada temporalmente") : Exit Sub
        ' The reference search mode is switched off so that re-entering the code searches by code.
        If PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked Then PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Unchecked : Label32.Text = "Código"
        ' A nonzero DevItemsYes requires authorization (Seguro 42) before an edit. With
        ' DevItemsYes = 2, one granted authorization is kept in NedKey, so later edits do not ask
        ' again. With 1, NedKey stays False and every edit asks.
        If DevItemsYes > 0 Then
            If NedKey = False Then
                HrespA = False
                Seguro(42, "Editar producto " & db1.Item(1, Slrow).Value)
                ' A denied authorization also clears NedKey.
                If HrespA = False Then NedKey = False : Exit Sub
                If DevItemsYes = 2 Then NedKey = True
            End If
        End If

        ' The line goes back to stock first. If the return fails, nothing else changes.
        If DevolverArticulo(Val(db1.Item(13, Slrow).Value), db1.Item(1, Slrow).Value, db1.Item(0, Slrow).Value, Val(db1.Item(15, Slrow).Value), db1.Item(18, Slrow).Value, db1.Item(19, Slrow).Value, Val(db1.Item(20, Slrow).Value), Val(db1.Item(21, Slrow).Value), Trim(db1.Item(10, Slrow).Value), db1.Item(23, Slrow).Value) = False Then MsgBox("¡Imposible realizar esta operación!", vbExclamation, "Error de Datos") : Exit Sub
        ' The stored rows of this order are deleted here, and GuardarAqui below writes the grid
        ' back without this line. A failed delete exits before the grid is touched.
        If CrearVarios("delete from pedidos where jid=" & Val(lblpedido.Text) & "", 0) = False Then Exit Sub
        txtsearch.Text = db1.Item(1, Slrow).Value
        ' Focus goes to quantity only when F2 has enabled quantity entry.
        If txtcant.Enabled = True Then txtcant.Focus() Else txtsearch.Focus()
        txtcant.Text = db1.Item(0, Slrow).Value
        ' Column 16 holds the line discount, which the next add applies again.
        lbldcto_prod.Text = CDbl(db1.Item(16, Slrow).Value)
        Dim bre1 As Boolean = False
        ' Column 13 is the line type: 1 goes to the service lookup, 5 to the free service dialog,
        ' and any other value to the product lookup.
        If Val(db1.Item(13, Slrow).Value) = 1 Then
            lbltipe1.Text = "Servicios"
            BuscaPorinServicios(txtsearch.Text)
        ElseIf Val(db1.Item(13, Slrow).Value) = 5 Then
            txtcant.Text = ""
            txtsearch.Text = ""
            lbldcto_prod.Text = 0
            ' Column 3 is the stored price without tax. With YesIva set, the dialog shows the
            ' price with tax. For example, 100 at a rate of 16 becomes 116, rounded to DecTot
            ' decimals.
            Dim VrTmp1 As Double = db1.Item(3, Slrow).Value
            Dim vt2 As Double = DevTaxNowValorDbl(db1.Item(5, Slrow).Value)
            ' Builds the tax multiplier from the rate text. For a rate of 16, Format gives "16.00"
            ' or "16,00", which becomes "1.1600" either way; Val reads it as 1.16. A rate of
            ' 5 gives "05.00", which becomes 1.05.
            If YesIva = True Then VrTmp1 = My_Formati(VrTmp1 * Val("1." & Replace(Replace(Format(vt2, "00.00"), ",", ""), ".", "")), DecTot, 0)
            ServicioCtrlS.CmbTax.Text = db1.Item(5, Slrow).Value
            ServicioCtrlS.TxtCant.Text = CDbl(db1.Item(0, Slrow).Value)
            ServicioCtrlS.TxtPrecio.Text = VrTmp1
            ServicioCtrlS.TxtDescribe.Text = db1.Item(2, Slrow).Value
            ServicioCtrlS.TxtCant.Focus()
            bre1 = True
        Else
            lbltipe1.Text = "Productos"
            BuscaPorProductos(txtsearch.Text, 0)
        End If

        ' Slrow still points at the edited row, because nothing between the return and here
        ' changes the grid.
        db1.Rows.RemoveAt(Slrow)
        GuardarAqui(Val(lblpedido.Text))
        ' When the last line goes, Local_Clears(True) resets the screen for a new order.
        If db1.Rows.Count = 0 Then Local_Clears(True)
        AutosumaFac()
        ' The pole display and the customer display are refreshed with the new total. The customer
        ' display is blanked when the total reaches 0.
        DisplayLCD("Total a Pagar ", Mone.ToString & " " & Lbltotalventa.Text)
        If CDbl(Lbltotalventa.Text) > 0 Then EscribeInVisorPublicity(True, LblNcliente.Text, Lbltotalventa.Text, lbltotalarticulos.Text) Else EscribeInVisorPublicity(False, "", "", "")
        ' The buttons that act on a picked row are turned off, because Slrow no longer matches a
        ' meaningful row until the grid is clicked again.
        btnseriales.Enabled = False
        Tldevol1.Enabled = False
        Tleditprod.Enabled = False
        If bre1 = True Then ServicioCtrlS.Tag = "v1" : ServicioCtrlS.ShowDialog()
    End Sub

    ' The line picked in the grid is the one Devolver, Modificar and the serials act on.
    Private Sub Db1_Click(sender As Object, e As EventArgs) Handles db1.Click, db1.KeyUp, db1.MouseClick
        ' Handling KeyUp as well as clicks keeps Slrow in step when the user moves through the
        ' grid with the arrow keys.
        If db1.CurrentRow Is Nothing Then Exit Sub
        Slrow = db1.CurrentRow.Index
        btnseriales.Enabled = True
        Tldevol1.Enabled = True
        Tleditprod.Enabled = True
    End Sub

    Private Sub Tleditprod_Click(sender As Object, e As EventArgs) Handles Tleditprod.Click
        ModificarProductoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Devolver: the picked line goes back to stock (DevolverArticulo) and leaves the order, which
    ''' is saved again without it, as ModificarProducto does.
    ''' </summary>
    Private Sub DevolverToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DevolverToolStripMenuItem.Click
        If db1.Rows.Count < 1 Then Exit Sub
        ' A failed return leaves the row, the grid and the stored order unchanged.
        If DevolverArticulo(Val(db1.Item(13, Slrow).Value), db1.Item(1, Slrow).Value, db1.Item(0, Slrow).Value, Val(db1.Item(15, Slrow).Value), db1.Item(18, Slrow).Value, db1.Item(19, Slrow).Value, Val(db1.Item(20, Slrow).Value), Val(db1.Item(21, Slrow).Value), Trim(db1.Item(10, Slrow).Value), db1.Item(23, Slrow).Value) = False Then MsgBox("¡Imposible realizar esta operación!", vbExclamation, "Error de Datos") : Exit Sub
        ' After the row is removed, Slrow may equal the row count. The picked-row buttons are
        ' disabled below until a new click sets it.
        db1.Rows.RemoveAt(Slrow)
        GuardarAqui(Val(lblpedido.Text))
        If db1.Rows.Count = 0 Then Local_Clears(True)
        AutosumaFac()
        btnseriales.Enabled = False
        Tldevol1.Enabled = False
        Tleditprod.Enabled = False
    End Sub

    ' Devolver Todos: every line goes back to stock and the order is emptied.
    Private Sub DevolverTodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DevolverTodosToolStripMenuItem.Click
        ' Slrow itself is the loop counter, because Devolver reads it. Going from the last row to
        ' the first means each RemoveAt only shifts rows already handled. With 3 rows the order is
        ' 2, 1, 0. A row whose return fails stays in the grid.
        For Slrow = db1.Rows.Count - 1 To 0 Step -1
            DevolverToolStripMenuItem.PerformClick()
        Next
        ' The loop leaves the counter at -1, so it is set back to a valid index.
        Slrow = 0
    End Sub

    ' F10 alternates the search between products and services; not while a product is located.
    Private Sub CambiarDeProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarDeProductosToolStripMenuItem.Click
        ' lblfind holds the name of the located product. Switching type while one is located would
        ' mix a product with the service search.
        If lblfind.Text <> Nothing Then MsgBox("¡No puede cambiar de tipo de datos mientras tenga un producto ubicado!", vbInformation, "Alternar Tipos") : Exit Sub
        lbltipe1.Text = If(lbltipe1.Text = "Productos", "Servicios", "Productos")
        txtsearch.Focus()
    End Sub

    Private Sub Ventas_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The cursor starts in the search box each time the form appears.
        txtsearch.Focus()
    End Sub

    ' While a product is located its name blinks; LimpiarCtrls stops the timer and sets it back to black.
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Tag alternates between "0" and "1" on each tick, so the colour flips once per interval.
        Timer1.Tag = If(Timer1.Tag = "0", "1", "0")
        lblfind.ForeColor = If(Timer1.Tag = "0", Color.Black, MyColorDordaBex)
    End Sub

    ''' <summary>
    ''' Writes the width of each grid column, one per line, to B2S1LI.DAT in RutaLocal, in column
    ''' order.
    ''' </summary>
    Private Sub LocalSaveGrid()
        Try
            ' Output mode replaces any earlier file, so the file always has exactly as many lines
            ' as there are columns.
            FileOpen(1, RutaLocal.ToString & "B2S1LI.DAT", OpenMode.Output)
            Dim itmy As Integer
            For itmy = 0 To db1.Columns.Count - 1
                PrintLine(1, db1.Columns(itmy).Width)
            Next
            FileClose(1)
        Catch ex As Exception
        Finally
            ' Closing again in Finally covers a failure after the file opened. Any write error is
            ' dropped without a message.
            FileClose(1)
        End Try

    End Sub
    Private Sub AgregarProductoGenericoGravadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarProductoGenericoGravadoToolStripMenuItem.Click
        ' Adding a generic product is refused while a product is located or when DesactivarCTRS is
        ' on.
        If lblfind.Text <> Nothing Then MsgBox("¡No puede cambiar de tipo de datos mientras tenga un producto ubicado!", vbInformation, "Alternar Tipos") : Exit Sub
        If DesactivarCTRS = True Then MsgBox("¡Función No Disponible o Bloqueda!", vbExclamation, "Configuración del Programa") : Exit Sub
        ' This item passes 0 and the other generic item passes 1. Which one is taxed is set by the
        ' comment above the other handler.
        BuscarporGenericoF10(0)
    End Sub

    Private Sub RemoverElUltimoItemToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoverElUltimoItemToolStripMenuItem.Click
        If db1.Rows.Count < 1 Then Exit Sub : Exit Sub
        ' Pointing Slrow at the last row lets Devolver return only that line.
        Slrow = db1.Rows.Count - 1
        DevolverToolStripMenuItem.PerformClick()
    End Sub

    Private Sub TxtRif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtRif.KeyPress
        ' Only Enter triggers a lookup, and an empty RIF does nothing.
        If e.KeyChar <> ChrW(Keys.Enter) Then Exit Sub
        If TxtRif.Text = "" Then Exit Sub
        ' Tag keeps the RIF that was last loaded. Pressing Enter again on the same RIF with a
        ' customer loaded only moves focus and skips a second lookup.
        If TxtRif.Text = TxtRif.Tag And LblNcliente.Text <> "" Then txtsearch.Focus() : Exit Sub
        ' A known customer fills the fields through LocalCliente (search mode 1). Tag records the
        ' RIF so the check above can skip it next time.
        If LocalCliente(TxtRif.Text, 1) = True Then TxtRif.Tag = TxtRif.Text : txtsearch.Focus() : Exit Sub

        ' An unknown RIF opens the customer dialog with the current field values. The customer
        ' name is empty here, because LocalCliente cleared it.
        ClienteSet.PreparoEntorno(1, TxtRif.Text, Val(lblidcl.Text), LblNcliente.Text, TxtDirv.Text, TxtTelV.Text, LblEmail.Text, Val(LblIdentifica.Text), Val(LblContribuyente.Text), Val(LblJuridico.Text), lblextradatos.Text)
        ClienteSet.ShowDialog()
        ' A name present after the dialog counts as a customer set. Otherwise focus stays on the
        ' RIF box.
        If LblNcliente.Text <> "" Then TxtRif.Tag = TxtRif.Text : txtsearch.Focus()

    End Sub
    ''' <summary>
    ''' Looks up a customer by Bfind and fills the customer fields from one pipe-delimited record.
    ''' Returns True only when a record was found and parsed.
    ''' </summary>
    Friend Function LocalCliente(Bfind As String,
                 Op As Int16) As Boolean
        ' An empty key returns False before anything is cleared, so the fields on screen stay as
        ' they are.
        If Bfind = "" Then Return False : Exit Function
        Try
            Dim ok As Boolean = False
            ' Op is passed on unchanged, and Bfind is read according to that mode.
            Dim Dato As String = ObtenerDatosdeClientes(Bfind, Op)
            ' Clearing before parsing means a lookup that finds nothing leaves a blank customer,
            ' not the previous one.
            LImpiarCliente()
            If Dato <> "" Then
                ' The fields are read by position, and the highest index used is 28. A record with
                ' fewer than 29 fields raises an exception and is handled by the Catch below.
                Dim C() As String = Split(Dato, "|")
                TxtRif.Text = C(2)
                lblidcl.Text = Val(C(0))
                LblNcliente.Text = C(1)
                TxtDirv.Text = C(3)
                TxtTelV.Text = C(4)
                LblEmail.Text = C(5)
                LblIdentifica.Text = Val(C(10))
                LblJuridico.Text = Val(C(9))
                LblContribuyente.Text = Val(C(11))
                lblultimafecha.Text = C(17)
                lblagente.Text = Val(C(18))
                lblsiniva.Text = Val(C(13))
                lblvendId.Text = 0
                ' The customer's salesperson (field 19) is used only when field 21 is 1. Otherwise
                ' lblvendId stays 0 and no name is looked up.
                If Val(C(21)) = 1 Then lblvendId.Text = Val(C(19))
                If Val(lblvendId.Text) > 0 Then LblSealsOne.Text = RellenarVendedorSTR(Val(lblvendId.Text))
                lblextradatos.Text = C(23)
                lbllimitarprecio.Text = Val(C(28))
                ok = True
            End If
            Return ok
        Catch ex As Exception
            ' Any failure while reading a record leaves the customer fields cleared, not half
            ' filled.
            LImpiarCliente()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Resets every customer field to empty or 0. TxtRif.Text itself is left as typed.
    ''' </summary>
    Sub LImpiarCliente()
        lblidcl.Text = 0
        LblNcliente.Text = ""
        TxtDirv.Text = ""
        TxtTelV.Text = ""
        LblEmail.Text = ""
        LblIdentifica.Text = 0
        LblJuridico.Text = 0
        LblContribuyente.Text = 0
        ' Emptying the Tag means the next Enter in TxtRif runs a full lookup again.
        TxtRif.Tag = ""
        lblultimafecha.Text = ""
        lblagente.Text = 0
        lbllimitarprecio.Text = 0
        lblsiniva.Text = 0
        lblvendId.Text = 0
        LblSealsOne.Text = ""
        lblextradatos.Text = ""
        ' This label is cleared here but is not filled by LocalCliente.
        lblExpedienteIMport.Text = ""
    End Sub

    Private Sub PredefinirBusquedaPorReferenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PredefinirBusquedaPorReferenciaToolStripMenuItem.Click
        ' Toggles the code-or-reference search. The label next to the search box shows which mode
        ' is active.
        If PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked Then PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Unchecked : Label32.Text = "Código" : Exit Sub
        PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked : Label32.Text = "Ref..."
    End Sub

    Private Sub predefinirPrServicio_Click(sender As Object, e As EventArgs) Handles predefinirPrServicio.Click
        ' Changing the default type follows the same rule as F10: it is blocked while a product is
        ' located.
        If lblfind.Text <> Nothing Then MsgBox("¡No puede cambiar de tipo de datos mientras tenga un producto ubicado!", vbInformation, "Alternar Tipos") : Exit Sub
        If predefinirPrServicio.CheckState = CheckState.Checked Then
            predefinirPrServicio.CheckState = CheckState.Unchecked : lbltipe1.Text = "Productos"
        Else
            predefinirPrServicio.CheckState = CheckState.Checked : lbltipe1.Text = "Servicios"
        End If
    End Sub
    ''' <summary>
    ''' The toolbar handlers from here on delegate to a menu item through PerformClick, so a button
    ''' and its shortcut run the same code.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub button2_Click(sender As Object, e As EventArgs) Handles tlopenpedido.Click
        AbrirPedidoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub cmdsalvar_Click(sender As Object, e As EventArgs) Handles tlsavepedido.Click
        GuardarPedidoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles tladdcustom.Click
        AgregarClienteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles cmdfacturar.Click
        ProcesarVentaFacturarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles TlPrint.Click
        ImprimirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub btndevol1_Click(sender As Object, e As EventArgs) Handles Tldevol1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        DevolverToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles TlDevolAll.Click
        If db1.Rows.Count = 0 Then Exit Sub
        DevolverTodosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles TlF2.Click
        EscogerCantidadToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        RepetirUltimoCódigoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        BuscarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        SelecionarPreciosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        AgregarServicioToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        ModoBalanzaToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        CambiarDeProductosToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Each stock-location item passes its number. Local stock is 0.
    ''' </summary>
    Private Sub ExistenciaLocalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExistenciaLocalToolStripMenuItem.Click
        Locldepositos(0, False)
    End Sub

    Private Sub Deposito1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnudep1.Click
        Locldepositos(1, False)
    End Sub

    Private Sub Deposito2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnudep2.Click
        Locldepositos(2, False)
    End Sub

    Private Sub Deposito3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnudep3.Click
        Locldepositos(3, False)
    End Sub

    Private Sub mnudep4_Click(sender As Object, e As EventArgs) Handles mnudep4.Click
        Locldepositos(4, False)
    End Sub

    Private Sub mnudep5_Click(sender As Object, e As EventArgs) Handles mnudep5.Click
        Locldepositos(5, False)
    End Sub
    Private Sub mnudep6_Click(sender As Object, e As EventArgs) Handles mnudep6.Click
        Locldepositos(6, False)
    End Sub

    Private Sub mnudep7_Click(sender As Object, e As EventArgs) Handles mnudep7.Click
        Locldepositos(7, False)
    End Sub

    Private Sub mnudep8_Click(sender As Object, e As EventArgs) Handles mnudep8.Click
        Locldepositos(8, False)
    End Sub

    Private Sub mnudep9_Click(sender As Object, e As EventArgs) Handles mnudep9.Click
        Locldepositos(9, False)
    End Sub

    Private Sub mnudep10_Click(sender As Object, e As EventArgs) Handles mnudep10.Click
        Locldepositos(10, False)
    End Sub

    ''' <summary>
    ''' Chooses which stock location the sales screen works against. lblubica holds the number, and
    ''' the checked menu item and Label16 show it.
    ''' </summary>
    Sub Locldepositos(Cualno As Int16, Optional NvalorKey As Boolean = False)
        ' With NvalorKey True, the located-product check and the permission prompt (Seguro 119)
        ' are skipped.
        If NvalorKey = False Then
            If lblfind.Text <> Nothing Then MsgBox("¡No puede cambiar la Ubicación de las Existencias mientras tenga seleccionado un Producto!", vbInformation, "Alternar Ubicaciones") : Exit Sub
            Seguro(119, "Cambiar Ubicación de Existencias")
            If HrespA = False Then Exit Sub
        End If
        ' All items are unchecked first, so exactly one ends up checked.
        ExistenciaLocalToolStripMenuItem.Checked = False
        mnudep1.Checked = False
        mnudep2.Checked = False
        mnudep3.Checked = False
        mnudep4.Checked = False
        mnudep5.Checked = False
        mnudep6.Checked = False
        mnudep7.Checked = False
        mnudep8.Checked = False
        mnudep9.Checked = False
        mnudep10.Checked = False
        If Cualno = 1 Then
            mnudep1.Checked = True
            Label16.Text = "Dep. 1"
            lblubica.Text = 1
        ElseIf Cualno = 2 Then
            mnudep2.Checked = True
            Label16.Text = "Dep. 2"
            lblubica.Text = 2
        ElseIf Cualno = 3 Then
            mnudep3.Checked = True
            Label16.Text = "Dep. 3"
            lblubica.Text = 3
        ElseIf Cualno = 4 Then
            mnudep4.Checked = True
            Label16.Text = "Dep. 4"
            lblubica.Text = 4
        ElseIf Cualno = 5 Then
            mnudep5.Checked = True
            Label16.Text = "Dep. 5"
            lblubica.Text = 5
        ElseIf Cualno = 6 Then
            mnudep6.Checked = True
            Label16.Text = "Dep. 6"
            lblubica.Text = 6
        ElseIf Cualno = 7 Then
            mnudep7.Checked = True
            Label16.Text = "Dep. 7"
            lblubica.Text = 7
        ElseIf Cualno = 8 Then
            mnudep8.Checked = True
            Label16.Text = "Dep. 8"
            lblubica.Text = 8
        ElseIf Cualno = 9 Then
            mnudep9.Checked = True
            Label16.Text = "Dep. 9"
            lblubica.Text = 9
        ElseIf Cualno = 10 Then
            mnudep10.Checked = True
            Label16.Text = "Dep. 10"
            lblubica.Text = 10
        Else
            ' Cualno 0, or any value outside 1 to 10, selects local stock.
            ExistenciaLocalToolStripMenuItem.Checked = True
            Label16.Text = "Existencia"
            lblubica.Text = 0
        End If
    End Sub

    Private Sub btnseriales_Click(sender As Object, e As EventArgs) Handles btnseriales.Click
        If db1.Rows.Count = 0 Then Exit Sub
        EditarSerialesToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Txtprecio_LostFocus(sender As Object, e As EventArgs) Handles txtprecio.LostFocus
        ' When the price box is disabled the handler returns before formatting, so a price set by
        ' code is not reformatted.
        If txtprecio.Enabled = True Then txtprecio.BackColor = SystemColors.Window Else Exit Sub
        ' Numeric text is rewritten with DecTot decimals. For example, with DecTot 2, "5" becomes
        ' 5.00 in the local number format.
        If IsNumeric(txtprecio.Text) Then txtprecio.Text = My_Formati(txtprecio.Text, DecTot, 1)
    End Sub

    ''' <summary>
    ''' Stores the order on screen (status 0, with its total and customer) for Pedidos to reopen, and
    ''' clears the screen. HrespA tells the closing form whether it was stored.
    ''' </summary>
    Private Sub GuardarPedidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GuardarPedidoToolStripMenuItem.Click
        ' HrespA is set False first, so an early exit reports the order as not stored.
        HrespA = False
        ' An empty grid or order number 0 stores nothing.
        If db1.Rows.Count = 0 Or Val(lblpedido.Text) = 0 Then Exit Sub
        HrespA = ModMain.ActualizarPedidosTodos(Val(lblpedido.Text), 0, Main.LblFecaja.Text, Lbltotalventa.Text, ModMain.YoSoy.ToUpper, Val(lblidcl.Text), TxtRif.Text, LblNcliente.Text, TxtDirv.Text, TxtTelV.Text, lblmensaje.Text, Val(lblvendId.Text), lbldpor.Text, lblprr.Text, "", "", lblmoneda.Text, "", "", "", "", "", 0)
        ' The screen is cleared only on success, so a failed store keeps the lines for another
        ' try.
        If HrespA Then Local_Clears(True) : AutosumaFac()
    End Sub

    Private Sub AbrirPedidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AbrirPedidoToolStripMenuItem.Click
        ' Pedidos opens as a child window of Main.
        Pedidos.MdiParent = Main
        Pedidos.Show()
    End Sub

    ''' <summary>
    ''' Parking control is Main's own menu item, which is run from here.
    ''' </summary>
    Private Sub ParkingControlToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParkingControlToolStripMenuItem.Click
        Main.MnuModext1.PerformClick()
    End Sub

    ' F9: the customer's data dialog, as an unknown RIF typed in TxtRif opens it.
    Private Sub AgregarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarClienteToolStripMenuItem.Click
        ClienteSet.PreparoEntorno(1, TxtRif.Text, Val(lblidcl.Text), LblNcliente.Text, TxtDirv.Text, TxtTelV.Text, LblEmail.Text, Val(LblIdentifica.Text), Val(LblContribuyente.Text), Val(LblJuridico.Text), lblextradatos.Text)
        ClienteSet.ShowDialog()
        If LblNcliente.Text <> "" Then TxtRif.Tag = TxtRif.Text : txtsearch.Focus()
    End Sub

    ' Ctrl+F2 gives the taxed generic product; Ctrl+F3 (the item named Gravado) the exempt one.
    Private Sub AgregarProductoGenericoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarProductoGenericoToolStripMenuItem.Click
        If DesactivarCTRS = True Then MsgBox("¡Función No Disponible o Bloqueda!", vbExclamation, "Configuración del Programa") : Exit Sub
        ' BuscarporGenericoF10 gets 1 here.
        BuscarporGenericoF10(1)
    End Sub

    ' Ctrl+S: a free service line (ServicioCtrlS hands it to Add_EServicio).
    Private Sub AgregarServicioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarServicioToolStripMenuItem.Click
        If DesactivarCTRS = True Then MsgBox("¡Función No Disponible o Bloqueda!", vbExclamation, "Configuración del Programa") : Exit Sub
        ' Tag "v1" is set before each ShowDialog, in the same way ModificarProducto does.
        ServicioCtrlS.Tag = "v1"
        ServicioCtrlS.ShowDialog()
    End Sub

    ' Ctrl+F5: the discount of the located product, up to Max_des, on its price; AddItem applies lbldcto_prod.
    Private Sub AplicarDescuentoAProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicarDescuentoAProductoToolStripMenuItem.Click
        ' Requires a located item and a numeric price, because the discount form works on that
        ' price.
        If lblfind.Text = "" Or Not IsNumeric(txtprecio.Text) Then MsgBox("¡Debe seleccionar un producto o servicio!", MsgBoxStyle.Exclamation, "Sin producto seleccionado") : Exit Sub
        ' With MdescU set, each discount needs authorization (Seguro 41).
        If MdescU = True Then
            HrespA = False
            Seguro(41, "Descuento producto " & LBLCODE.Text & "-" & lblfind.Text)
            If HrespA = False Then Exit Sub
        End If
        ' Mode 2 is passed with the limit Max_des, the current discount, the currency id and the
        ' price. The last argument is 0.
        FrmDesc.PrepareDescRecarg(2, Max_des, Val(lbldcto_prod.Text), DevMonedaID(Mone.ToString), CDbl(txtprecio.Text), 0)
        FrmDesc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Clicking the discount label works like Ctrl+F5. The hover colour marks it as clickable.
    ''' </summary>
    Private Sub Lbldcto_prod_Click(sender As Object, e As EventArgs) Handles lbldcto_prod.Click
        AplicarDescuentoAProductoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Lbldcto_prod_MouseHover(sender As Object, e As EventArgs) Handles lbldcto_prod.MouseHover
        lbldcto_prod.ForeColor = Color.Red
    End Sub

    Private Sub Lbldcto_prod_MouseLeave(sender As Object, e As EventArgs) Handles lbldcto_prod.MouseLeave
        lbldcto_prod.ForeColor = Color.Black
    End Sub

    ' F2 and F7 turn quantity and price entry on or off, where the settings allow them (SiNoF2Ventas, YesF7).
    Private Sub EscogerCantidadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EscogerCantidadToolStripMenuItem.Click
        If SiNoF2Ventas = False Then MsgBox("¡Función No Disponible o Bloqueda!", vbExclamation, "Configuración del Programa") : Exit Sub
        ' Checking the item enables the quantity box, and unchecking it disables the box. The two
        ' always match.
        EscogerCantidadToolStripMenuItem.Checked = Not EscogerCantidadToolStripMenuItem.Checked
        txtcant.Enabled = EscogerCantidadToolStripMenuItem.Checked
    End Sub

    Private Sub SelecionarPreciosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelecionarPreciosToolStripMenuItem.Click
        ' YesF7 gates price entry in the same way SiNoF2Ventas gates quantity entry.
        If YesF7 = False Then MsgBox("¡Función No Disponible o Bloqueda!", vbExclamation, "Configuración del Programa") : Exit Sub
        SelecionarPreciosToolStripMenuItem.Checked = Not SelecionarPreciosToolStripMenuItem.Checked
        txtprecio.Enabled = SelecionarPreciosToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Only the check mark changes here.
    ''' </summary>
    Private Sub PredefinirPagosMultiplesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PredefinirPagosMultiplesToolStripMenuItem.Click
        PredefinirPagosMultiplesToolStripMenuItem.Checked = Not PredefinirPagosMultiplesToolStripMenuItem.Checked
    End Sub

    ' F3: the last code found (txtsearch.Tag) is searched again as if typed.
    Private Sub RepetirUltimoCódigoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RepetirUltimoCódigoToolStripMenuItem.Click
        ' Nothing runs when no code was found before or when a product is already located.
        If txtsearch.Tag = "" Or lblfind.Text <> "" Then Exit Sub
        txtsearch.Text = txtsearch.Tag
        ' The key handler is called directly with Enter, so it takes the same path as a typed
        ' code.
        Txtsearch_KeyPress(txtsearch, New KeyPressEventArgs(Chr(13)))
    End Sub

    ' Ctrl+F1 and Ctrl+F4: the next code read is a scale label (ComoBuscoAqui 1) or an external ticket (2).
    Private Sub ModoBalanzaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModoBalanzaToolStripMenuItem.Click
        ' Scale mode and ticket mode exclude each other. Each handler refuses while the other is
        ' checked.
        If mnuticketdes.Checked Then MsgBox("¡No puede leer una Etiqueta de Balanza mientras este esperando un Ticket!", MsgBoxStyle.Exclamation, "En espera de Lectura de Ticket") : Exit Sub
        AlternarLectura(ModoBalanzaToolStripMenuItem, 1, "Lea la Etiqueta de Balanza y Pulse Enter...")
    End Sub

    Private Sub Mnuticketdes_Click(sender As Object, e As EventArgs) Handles mnuticketdes.Click
        If ModoBalanzaToolStripMenuItem.Checked Then MsgBox("¡No puede leer un Ticket mientras este esperando una lectura de Balanza!", MsgBoxStyle.Exclamation, "En espera de Lectura de Etiqueta de Balanza") : Exit Sub
        AlternarLectura(mnuticketdes, 2, "Lea el Ticket externo y Pulse Enter...")
    End Sub

    ''' <summary>
    ''' Toggles one reading mode and updates the search box to match.
    ''' </summary>
    Private Sub AlternarLectura(ByVal nmenu As ToolStripMenuItem, ByVal ncomo As Short, ByVal naviso As String)
        nmenu.Checked = Not nmenu.Checked
        ' ComoBuscoAqui is 1 for a scale label, 2 for a ticket, and 0 when the mode is off.
        ComoBuscoAqui = If(nmenu.Checked, ncomo, 0)
        ' A green search box shows that the next read is taken in the special mode.
        txtsearch.BackColor = If(nmenu.Checked, Color.LightGreen, Color.White)
        Label29.Text = If(nmenu.Checked, naviso, "")
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' The three currency items act as one choice, and ImprimirPedidoOtrMoney reads it when
    ''' printing.
    ''' </summary>
    Private Sub EnMonedaActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnMonedaActualToolStripMenuItem.Click
        EnMonedaActualToolStripMenuItem.Checked = True
        EnMonedaAToolStripMenuItem.Checked = False
        EnMonedaBToolStripMenuItem.Checked = False
    End Sub

    Private Sub EnMonedaAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnMonedaAToolStripMenuItem.Click
        EnMonedaActualToolStripMenuItem.Checked = False
        EnMonedaAToolStripMenuItem.Checked = True
        EnMonedaBToolStripMenuItem.Checked = False
    End Sub

    ' The picked line's serials (grid column 10), edited in Seriales, which writes them back and saves the order.
    Private Sub EditarSerialesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarSerialesToolStripMenuItem.Click
        ' An empty grid would leave Slrow pointing at no row.
        If db1.Rows.Count = 0 Then Exit Sub
        Seriales.lblcuantoss.Text = db1.Item(0, Slrow).Value
        Seriales.lblcode.Text = db1.Item(1, Slrow).Value
        ' The row index goes to Seriales, so it can write the serials back into the same row.
        Seriales.lblwho.Text = Slrow
        Seriales.Aserial(Trim(db1.Item(10, Slrow).Value))
        Seriales.ShowDialog()
    End Sub

    Private Sub ExportarDatosDelPedidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarDatosDelPedidoToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then MsgBox("¡No hay nada que Exportar!", MsgBoxStyle.Exclamation, "Pedido Vacio") : Exit Sub
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Exportar Pedido " & lblpedido.Text
        ' Two filters are offered, but the export below is always called with a tab delimiter,
        ' whichever one is picked.
        SaveFileDialog1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        If SaveFileDialog1.ShowDialog <> DialogResult.OK Then Exit Sub
        ' The order number and customer name form the heading passed to ExportarReporteS.
        If ExportarReporteS(db1, "Pedido " & lblpedido.Text & " " & LblNcliente.Text, SaveFileDialog1.FileName, "", vbTab, False) Then
            MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
        Else
            MsgBox("¡Imposible exportar información!", vbExclamation, "Exportar")
        End If
    End Sub

    ''' <summary>
    ''' Every product or service line is returned to stock and entered again with its quantity, so it
    ''' takes the price the catalogue and the customer give now; the order is then stored again. Free
    ''' service lines (type 5) stay as they are.
    ''' </summary>
    Private Sub ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Click
        ' Nothing runs on an empty order or while a product is located, because each line is
        ' re-entered through the search fields.
        If db1.Rows.Count = 0 Or lblfind.Text <> "" Then Exit Sub
        ' The bounds are fixed when the loop starts, and it runs from the last row down.
        ' RemoveAt(i) then never shifts rows still to visit.
        For i As Integer = db1.Rows.Count - 1 To 0 Step -1
            Dim ntipo As Integer = Val(db1.Item(13, i).Value), ncodigo As String = db1.Item(1, i).Value, ncant As String = db1.Item(0, i).Value
            ' Free service lines have no catalogue price to refresh.
            If ntipo = 5 Then Continue For
            ' A line that cannot be returned to stock is kept as it is.
            If DevolverArticulo(ntipo, ncodigo, ncant, Val(db1.Item(15, i).Value), db1.Item(18, i).Value, db1.Item(19, i).Value, Val(db1.Item(20, i).Value), Val(db1.Item(21, i).Value), Trim(db1.Item(10, i).Value), db1.Item(23, i).Value) = False Then Continue For
            db1.Rows.RemoveAt(i)
            txtsearch.Text = ncodigo
            lbltipe1.Text = If(ntipo = 1, "Servicios", "Productos")
            ' Only a code the lookup still finds is re-entered, with its old quantity, through
            ' EmularQuanty. A code no longer found is not re-added.
            If If(ntipo = 1, BuscaPorinServicios(ncodigo), BuscaPorProductos(ncodigo)) Then txtcant.Text = ncant : EmularQuanty()
        Next
        ' The order is stored once after all lines are done, not once per line.
        GuardarAqui(Val(lblpedido.Text))
        AutosumaFac()
        ' Re-entering switched lbltipe1 line by line. Here it goes back to the default type set by
        ' the Servicio option.
        lbltipe1.Text = If(predefinirPrServicio.Checked, "Servicios", "Productos")
    End Sub

    ''' <summary>
    ''' Opens the product picture at full size, titled with the upper-case product code.
    ''' </summary>
    Private Sub Pbpicture_Click(sender As Object, e As EventArgs) Handles pbpicture.Click
        If pbpicture.Image Is Nothing Then Exit Sub
        invImagenB.pb1.Image = pbpicture.Image
        invImagenB.Text = UCase(LBLCODE.Text)
        invImagenB.Show()
    End Sub

    Private Sub Txtcant_LostFocus(sender As Object, e As EventArgs) Handles txtcant.LostFocus
        ' Restores the normal background when the box loses focus, but only while quantity entry
        ' is on.
        If txtcant.Enabled = True Then txtcant.BackColor = SystemColors.Window
    End Sub

    ' A price level picked from the list is shown in the other currencies, as on a lookup.
    Private Sub Txtprecio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtprecio.SelectedIndexChanged
        ' Requiring focus means only a user's pick shows the message, not a change made by code.
        If txtprecio.Focused Then MensajitoEmergente()
    End Sub

End Class
