' Hands the current sale from the ventas form to the PagoNew payment dialog, and holds assorted
' menu, toolbar and mouse handlers for that form. ProcesarPagoNuevo copies totals, customer,
' transport, third-party and seller data from this form's labels into PagoNew, updates the
' customer displays, shows the dialog modally, and then returns focus. The other handlers check
' form state before acting. The currency menus refuse to change while a product code is loaded,
' manual price editing needs an authorization that is then remembered in EditandoPrecioN, and
' order splitting toggles NmoverHastaNewPedido together with multiselect on db1. The last three
' handlers share arrastrando and two saved points so the user can drag PnlTerceros by Label10.
Imports System.Text
Imports System.Data.OleDb
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports IWshRuntimeLibrary
Imports System.Drawing.Printing
Imports TfhkaNet.IF.VE
Imports InforSystem.Tfhka
Imports System.Drawing


Imports MySql.Data.Types

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    'Variables de Busqueda Rapida
    ' BLOQUE DE VARIABLES PARA EL MOVIMIENTO DEL CONTROL

    Public Sub ProcesarPagoNuevo()
        ' The caption goes in Text, while Tag keeps the bare order number for PagoNew to read
        ' back.
        PagoNew.LblPedidoE.Text = "Pedido # " & lblpedido.Text
        PagoNew.LblPedidoE.Tag = lblpedido.Text
        PagoNew.lblsub.Text = LBLSUBtotal.Text
        ' The amount to pay is the sale total plus the cash withdrawal, so 100 and 20 give 120,
        ' formatted with DecTot decimals; CDbl throws if either label holds non-numeric text.
        PagoNew.LblFinal.Text = My_Formati(CDbl(Lbltotalventa.Text) + CDbl(lblretiroefec.Text), DecTot, 1)
        ' The flag is reset to 0 on every call and raised to 1 only when the predefined multiple
        ' payments option is checked.
        PagoNew.LblPredefinirPagos.Text = 0
        If PredefinirPagosMultiplesToolStripMenuItem.CheckState = CheckState.Checked Then PagoNew.LblPredefinirPagos.Text = 1
        PagoNew.lblprd.Text = Format(CDbl(lbldpor.Text), "0.00")
        PagoNew.lbliva.Text = lblimpuestos.Text
        PagoNew.lbldesc1.Text = lbldesc.Text
        'Clientes Especiales
        If Val(lblidcl.Text) > 0 Then
            PagoNew.lblidcl.Text = Val(lblidcl.Text)
        Else
            If LblNcliente.Text <> vbNullString Then PagoNew.LblNcliente.Text = UCase(LblNcliente.Text)
            If TxtRif.Text <> vbNullString Then PagoNew.TxtRif.Text = UCase(TxtRif.Text)
            'Datos de Clientes Ocacionales virtuales
            If TxtDirv.Text <> vbNullString Then PagoNew.TxtDirv.Text = TxtDirv.Text
            If TxtTelV.Text <> vbNullString Then PagoNew.TxtTelV.Text = TxtTelV.Text
            If LblEmail.Text <> vbNullString Then PagoNew.LblEmail.Text = LblEmail.Text
        End If
        If lbltr.Text <> vbNullString Then PagoNew.cmbtramsporte.Text = lbltr.Text
        'Datos de Recuperacion de pedido
        PagoNew.LblRifTerceros.Text = LblRifTerceros.Text
        PagoNew.LblNombreTerceros.Text = lblNombreTerceros.Text
        ' The seller Tag is cleared on every call. In multiple-seller mode, id 0 with Tag "x1"
        ' replaces any single seller id set on the next line.
        PagoNew.lblidvende.Tag = ""
        If Val(lblvendId.Text) <> 0 Then PagoNew.lblidvende.Text = Val(lblvendId.Text)
        'Activar Los vendedores
        If MultiplesVendedores Then
            PagoNew.lblidvende.Text = 0
            PagoNew.lblidvende.Tag = "x1"
        End If
        ' The customer display and publicity viewer are updated before ShowDialog blocks, so they
        ' show the total while payment is taken.
        DisplayLCD("Total a Pagar ", Mone.ToString & " " & Lbltotalventa.Text)
        EscribeInVisorPublicity(True, LblNcliente.Text, Lbltotalventa.Text, lbltotalarticulos.Text)
        ' This blocks until PagoNew closes, so the focus step below runs only after payment
        ' handling ends.
        PagoNew.ShowDialog()
        If exigeClienteVentas = True Then
            TxtRif.Focus()
        Else
            txtsearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The UPDATE is built by concatenation. For the row whose cid equals idclinteX, it sets
    ''' caaparte to the order number, adds one to catotaldeuda, stores the date in YMD form and
    ''' stores the ApartadosEnDivisasShort value. The function returns whatever CrearVarios reports.
    ''' </summary>
    Private Function IncluirApartadoaCliente(idclinteX As Integer, Npedido As Integer, fechapartado As String) As Boolean
        Dim HEcho As Boolean = False

        HEcho = CrearVarios("UPDATE clientes SET caaparte=" & Npedido & ",catotaldeuda=catotaldeuda+1,cafecha='" & FechaFormatedYMD(fechapartado) & "',camonedaapart=" & ApartadosEnDivisasShort & " where cid=" & idclinteX, 0)
        Return HEcho

    End Function


    ''' <summary>
    ''' The handler warns first, then exits silently unless the typed key matches. The maximum test
    ''' count goes through Val, so non-numeric input gives 0 before the run starts with product
    ''' codes "1" to "6".
    ''' </summary>
    Private Sub IniciarPruebasDeRobotToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IniciarPruebasDeRobotToolStripMenuItem.Click
        MsgBox("¡Esta función genera una serie de pruebas de facturación y ventas con los productos de codigo 1,2,3,4,5 y 6, asegurese de estar en modo demo o sin data real de cliente !", MsgBoxStyle.Exclamation, "Pruebas robotizadas de serie de facturación")
        Dim ClaveObtenida As String = InputBox("¡Introduzca su clave de Evaluación!", "Función de Soporte")
        If ClaveObtenida <> "<SUPPORT_KEY>" Then Exit Sub
        Dim CantRC As Integer = Val(InputBox("Introduzca el maximo de pruebas", "Inicio de protocolo automatizado"))
        ActivarRobotdePruebas(CantRC, "1", "2", "3", "4", "5", "6")
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        ' PaqueteProd opens only if it is not already open, and LblLlamada is set to 1 before it
        ' is shown.
        If FormIsOpenYet("PaqueteProd") = False Then
            PaqueteProd.LblLlamada.Text = 1
            PaqueteProd.ShowDialog()
        Else
            MsgBox("¡Ya esta abierto el módulo de departamentos!", MsgBoxStyle.Exclamation, "Departamentos")
        End If

    End Sub

    Private Sub TlPaqueteCombo_Click(sender As Object, e As EventArgs) Handles TlPaqueteCombo.Click
        ' This delegates to the menu item, so the toolbar and menu paths share one handler.
        ToolStripMenuItem3.PerformClick()
    End Sub

    Private Sub mnuConsult1_Click(sender As Object, e As EventArgs) Handles mnuConsult1.Click
        If LBLCODE.Text <> "" Then
            MsgBox("¡No puede cambiar la moneda de consulta mientras tenga un producto o servicio seleccionado!", MsgBoxStyle.Exclamation, "Cambio de moneda de consulta")
            Exit Sub
        End If
        ' The three currency handlers each set MonedaAlgoritmo to 0, 1 or 2, relabel the price
        ' caption, and check their own item while unchecking the other two, so only one option
        ' stays checked.
        MonedaAlgoritmo = 0
        label31.Text = "Precio " & DevMonedaSTR(MonedaAlgoritmo)
        mnuConsult1.Checked = True
        MnuConsult2.Checked = False
        MnuConsult3.Checked = False
    End Sub

    Private Sub MnuConsult2_Click(sender As Object, e As EventArgs) Handles MnuConsult2.Click
        If LBLCODE.Text <> "" Then
            MsgBox("¡No puede cambiar la moneda de consulta mientras tenga un producto o servicio seleccionado!", MsgBoxStyle.Exclamation, "Cambio de moneda de consulta")
            Exit Sub
        End If
        MonedaAlgoritmo = 1
        label31.Text = "Precio " & DevMonedaSTR(MonedaAlgoritmo)
        MnuConsult2.Checked = True
        mnuConsult1.Checked = False
        MnuConsult3.Checked = False
    End Sub

    Private Sub MnuConsult3_Click(sender As Object, e As EventArgs) Handles MnuConsult3.Click
        If LBLCODE.Text <> "" Then
            MsgBox("¡No puede cambiar la moneda de consulta mientras tenga un producto o servicio seleccionado!", MsgBoxStyle.Exclamation, "Cambio de moneda de consulta")
            Exit Sub
        End If
        MonedaAlgoritmo = 2
        label31.Text = "Precio " & DevMonedaSTR(MonedaAlgoritmo)
        MnuConsult3.Checked = True
        MnuConsult2.Checked = False
        mnuConsult1.Checked = False
    End Sub

    Private Sub EditarPrecioManualmenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarPrecioManualmenteToolStripMenuItem.Click
        ' Nothing happens with an empty search box or with "SERVICIO" in any letter case, because
        ' UCase is applied first.
        If txtsearch.Text = vbNullString Then Exit Sub
        If UCase(txtsearch.Text) = "SERVICIO" Then Exit Sub
        If lblfind.Text = vbNullString Then
            MsgBox("¡Debe seleccionar un producto o servicio para cambiar su precio!", MsgBoxStyle.Exclamation, "Sin producto seleccionado")
            Exit Sub
        End If
        ' After one approved authorization, EditandoPrecioN stays true, so later edits just enable
        ' txtprecio without asking again.
        If EditandoPrecioN = True Then
            txtprecio.Enabled = True
            txtprecio.Focus()
        Else
            ' HrespA is cleared before Seguro runs, so a true left over from an earlier prompt
            ' cannot pass this check.
            HrespA = False
            Seguro(15, "Cambiar precio producto " & LBLCODE.Text & "-" & lblfind.Text)
            If HrespA = False Then Exit Sub
            txtprecio.Enabled = True
            EditandoPrecioN = True
            txtprecio.Focus()
        End If
    End Sub

    Private Sub TlQrctrlf6_Click(sender As Object, e As EventArgs) Handles TlQrctrlf6.Click
        mnuticketsQR.PerformClick()
    End Sub

    Private Sub FacturaciónATercerosImplementarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturaciónATercerosImplementarToolStripMenuItem.Click
        ' Nothing happens while the third-party panel is visible. Otherwise the current
        ' third-party RIF, name and id are prefilled into FctTercerosAdd.
        If PnlTerceros.Visible = True Then Exit Sub
        FctTercerosAdd.txtrif.Text = LblRifTerceros.Text
        FctTercerosAdd.CmbNombre.Text = lblNombreTerceros.Text
        FctTercerosAdd.lblidcl.Text = Val(lblidterceros.Text)
        FctTercerosAdd.ShowDialog()

    End Sub

    Private Sub MoverItemsAUnNuevoPedidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MoverItemsAUnNuevoPedidoToolStripMenuItem.Click
        ' This menu item is a toggle. A second click leaves split mode, calls
        ' BloquearTodoLodemas(True) and turns off multiselect.
        If NmoverHastaNewPedido = True Then
            NmoverHastaNewPedido = False
            BloquearTodoLodemas(True)
            db1.MultiSelect = False
        Else
            If Text <> "Ventas" Then
                MsgBox("¡Actualmente se está realizando una " & Text & ", Devuelva todos los productos si desea salir!", MsgBoxStyle.Exclamation, "Función deshabilitada")
                Exit Sub
            End If
            If trcuenta = True Then
                MsgBox("¡No puede aplicar esta opción si trabaja con Tarjetas!", MsgBoxStyle.Exclamation, "Función no permitida con tarjetas")
                Exit Sub
            End If
            ' And binds tighter than Or, so this reads as a required customer with an empty RIF,
            ' or a required customer with an empty name.
            If exigeClienteVentas = True And TxtRif.Text = vbNullString Or exigeClienteVentas = True And LblNcliente.Text = vbNullString Then
                MsgBox("¡Debe especificar un Cliente para continuar!", MsgBoxStyle.Exclamation, "Datos imcompletos")
                TxtRif.Focus()
                Exit Sub
            End If
            If db1.Rows.Count = 0 Then
                MsgBox("¡No hay nada que Guardar!", MsgBoxStyle.Exclamation, "Factura Vacia")
                Exit Sub
            End If
            ' Splitting needs at least two rows.
            If db1.Rows.Count < 2 Then
                MsgBox("¡Deben existir un minimo de Items para mover a otro pedido!", MsgBoxStyle.Exclamation, "No hay suficientes Itmes")
                Exit Sub
            End If
            MsgBox("¡Seleccione algunos items a mover a un nuevo pedido y luego pulse Guardar Pedido!", MsgBoxStyle.Exclamation, "Dividir pedido en otro")
            ' While the flag is set, multiselect on db1 lets the user pick the rows to move before
            ' saving the order.
            NmoverHastaNewPedido = True
            BloquearTodoLodemas(False)
            db1.MultiSelect = True
            db1.Focus()
        End If
    End Sub

    Private Sub mnuticketsQR_Click(sender As Object, e As EventArgs) Handles mnuticketsQR.Click
        ' There are three guards: QR settings must exist, search must not be fixed to reference,
        ' and scale mode must be off. ComoBuscoAqui is then reset to 0 before the reader opens.
        If hCodiBoolQR = False Then
            MsgBox("¡No existe configuración para Tickets QR, verifique la configuración!", MsgBoxStyle.Exclamation, "Ticket QR")
            Exit Sub
        End If
        If PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked Then
            MsgBox("¡La Busqueda esta Predeterminada por Referencia!" & ControlChars.NewLine & "¡Debe quitar esta condición para Continuar!", MsgBoxStyle.Exclamation, "Busqueda Por referencia")
            Exit Sub
        End If
        If ModoBalanzaToolStripMenuItem.CheckState = CheckState.Checked Then
            MsgBox("¡No puede leer un Ticket mientras este esperando una lectura de Balanza!", MsgBoxStyle.Exclamation, "En espera de Lectura de Etiqueta de Balanza")
            Exit Sub
        End If
        ComoBuscoAqui = 0
        TiqketQR.ShowDialog()
    End Sub

    Private Sub TxtRif_TextChanged(sender As Object, e As EventArgs) Handles TxtRif.TextChanged
        ' Only user typing counts, because changes made while the box lacks focus are ignored.
        ' Emptying the RIF clears the whole customer.
        If TxtRif.Focused = False Then Exit Sub
        If TxtRif.Text = vbNullString Then LImpiarCliente()
    End Sub

    Private Sub LbltotalventaClon_MouseHover(sender As Object, e As EventArgs) Handles LbltotalventaClon.MouseHover, LinkLabel1.MouseHover
        ' The tooltip is built on each hover from the current labels. Base-currency lines use
        ' format flag 0, converted lines use flag 1, and the second foreign currency is added only
        ' when Monex2 is set.
        Dim PriceinOtherMoney As New StringBuilder

        PriceinOtherMoney.Append("Sub Total " & Mone.ToString & " " & My_Formati(CDbl(LBLSUBtotal.Text), DecTot, 0) & ControlChars.NewLine)
        If PvpEnOtraMOneda = True Then
            ' Each conversion passes the amount and the collection rate for that currency from
            ' DevMonedaValorcambioDeCobroDBL to PriceInDifMoneyDownS.
            PriceinOtherMoney.Append("Sub Total en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(LBLSUBtotal.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1) & ControlChars.NewLine)
            If Monex2.ToString <> vbNullString Then PriceinOtherMoney.Append("Sub Total en " & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(LBLSUBtotal.Text), DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), DecTot, 1) & ControlChars.NewLine & ControlChars.NewLine)
        End If
        PriceinOtherMoney.Append("Impuestos " & Mone.ToString & " " & My_Formati(CDbl(lblimpuestos.Text), DecTot, 0) & ControlChars.NewLine & ControlChars.NewLine)
        PriceinOtherMoney.Append("Total a Pagar en " & Mone.ToString & " " & Lbltotalventa.Text & ControlChars.NewLine)
        If PvpEnOtraMOneda = True Then
            PriceinOtherMoney.Append("Total a Pagar en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(Lbltotalventa.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1) & ControlChars.NewLine)
            If Monex2.ToString <> vbNullString Then PriceinOtherMoney.Append("Total a Pagar en " & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(Lbltotalventa.Text), DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), DecTot, 1) & ControlChars.NewLine & ControlChars.NewLine)
        End If
        ' The tooltip attaches to whichever of the two handled controls raised the hover.
        tpl1.SetToolTip(CType(sender, Control), PriceinOtherMoney.ToString)
        tpl1.ToolTipTitle = "Totales"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Closing the third-party panel also resets its flag label to 0.
        lblFacturacaTercerosPro.Text = 0
        PnlTerceros.Visible = False
    End Sub

    Private Sub txtcant_TextChanged(sender As Object, e As EventArgs) Handles txtcant.TextChanged

    End Sub

    Private Sub TlExpedientIMport_Click(sender As Object, e As EventArgs) Handles TlExpedientIMport.Click
        IncluirDatosDeImportaciónToolStripMenuItem.PerformClick()
    End Sub

    Private Sub IncluirDatosDeImportaciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncluirDatosDeImportaciónToolStripMenuItem.Click
        ' lblAccion is set to 1 before the import dialog is shown.
        ExpedientImportation.lblAccion.Text = 1
        ExpedientImportation.ShowDialog()
    End Sub

    Private Sub txtsearch_TextChanged(sender As Object, e As EventArgs) Handles txtsearch.TextChanged

    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        mnubuscardeparta.PerformClick()
    End Sub

    Private Sub mnubuscardeparta_Click(sender As Object, e As EventArgs) Handles mnubuscardeparta.Click
        ' Focus moves to txtcant first, so it is there when BuscaFacil closes.
        txtcant.Focus()
        BuscaFacil.PreparaEspacio(0)
        BuscaFacil.ShowDialog()
    End Sub

    Private Sub Label10_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label10.MouseDown

        ' At the start of a drag, the panel's location and the pointer position are saved. The
        ' pointer is converted to form client coordinates, the same space as Location.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            arrastrando = True
            posicionInicialLabel = Me.PnlTerceros.Location
            posicionInicialRaton = Me.PointToClient(Me.PnlTerceros.PointToScreen(e.Location))
        End If
    End Sub

    Private Sub Label10_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label10.MouseMove
        If arrastrando Then
            Dim coordenadasRaton As Point = Me.PointToClient(Me.PnlTerceros.PointToScreen(e.Location))
            ' The offset from the starting pointer moves the panel by the same amount. Starting at
            ' pointer (50,40) and now at (70,35), a panel at (100,200) moves to (120,195).
            Dim movimientoX As Integer = coordenadasRaton.X - posicionInicialRaton.X
            Dim movimientoY As Integer = coordenadasRaton.Y - posicionInicialRaton.Y

            Me.PnlTerceros.Location = New Point(posicionInicialLabel.X + movimientoX, posicionInicialLabel.Y + movimientoY)
        End If
    End Sub

    Private Sub Label10_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Label10.MouseUp
        ' Releasing the left button ends the drag, so later mouse moves leave the panel in place.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            arrastrando = False
        End If
    End Sub

End Class
