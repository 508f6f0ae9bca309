' Handles keyboard entry, focus and recalculation for the price, cost, stock and packaging fields
' of the inventory form, plus its close, edit and delete actions. Numeric boxes all use one key
' filter: a typed '.' or ',' first goes through Cambiadecimales, then only digits, backspace,
' Enter, comma and period get through, and Enter moves focus along a fixed chain of fields. Price
' boxes rerun CalculoPreciosVenta only while they hold focus, and the txtprecio boxes call
' KeepCostoOriginal first. cmdsalvar.Enabled acts as the shared edit-in-progress flag: editing
' turns it on, and closing, editing and deleting all refuse while it is on. Deleting runs stock,
' history, composite and production checks, a confirmation and a Seguro authorization, and only
' then removes the product row, its dependent rows, its file and its image.
Imports System.Data.SqlClient 'libreria de sql
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports Microsoft.Win32
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Key filter used by every decimal box below. A '.' or ',' is first replaced with the
    ''' character Cambiadecimales returns. The next test keeps that result only if it is a comma
    ''' (44) or period (46). For example, typing 'a' fails the test and becomes the null character,
    ''' so the box inserts nothing, while '7' passes unchanged.
    ''' </summary>
    Private Sub Txtpr1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        ' Enter (13) is allowed through the filter so that it can be caught here, moving focus
        ' from txtpr1 to txtpr2 in the chain txtpr1 to txtpr5.
        If (Asc(e.KeyChar) = 13) Then
            txtpr2.Focus()
        End If
    End Sub

    Private Sub Txtpr1_TextChanged(sender As Object, e As EventArgs) Handles txtpr1.TextChanged
        ' Only user typing in this box triggers a recalculation. Text that is set from code while
        ' another control has focus does not rerun CalculoPreciosVenta.
        If Not txtpr1.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtpr1_GotFocus(sender As Object, e As EventArgs) Handles txtpr1.GotFocus
        ' An empty box keeps its caret as it is. Otherwise all text is selected, so the first
        ' keystroke replaces the old value instead of appending to it.
        If txtpr1.Text = "" Then Exit Sub
        txtpr1.SelectionStart = 0
        txtpr1.SelectionLength = txtpr1.Text.Length
    End Sub

    ''' <summary>
    ''' Same filter as Txtpr1_KeyPress. Enter here walks the parallel chain txtprecio2 to txtprecio3
    ''' to txtprecio4 to txtprecio5.
    ''' </summary>
    Private Sub Txtprecio2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtprecio3.Focus()
        End If
    End Sub

    Private Sub Txtprecio2_TextChanged(sender As Object, e As EventArgs) Handles txtprecio2.TextChanged
        If Not txtprecio2.Focused Then Exit Sub
        ' The txtprecio boxes call KeepCostoOriginal before recalculating, which the txtpr boxes
        ' never do. Keep this order if either call changes.
        KeepCostoOriginal()
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtpr2_GotFocus(sender As Object, e As EventArgs) Handles txtpr2.GotFocus
        If txtpr2.Text = "" Then Exit Sub
        txtpr2.SelectionStart = 0
        txtpr2.SelectionLength = txtpr2.Text.Length
    End Sub

    Private Sub Txtprecio2_LostFocus(sender As Object, e As EventArgs) Handles txtprecio2.LostFocus
        ' Empty or non-numeric text is reset to 0 when the user leaves the box. This handler does
        ' not recalculate, so prices derived from the old text stay until another edit triggers
        ' CalculoPreciosVenta.
        If Not IsNumeric(txtprecio2.Text) Then txtprecio2.Text = 0
    End Sub

    Private Sub Txtpr2_TextChanged(sender As Object, e As EventArgs) Handles txtpr2.TextChanged
        If Not txtpr2.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtpr2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtpr3.Focus()
        End If
    End Sub

    Private Sub Txtprecio3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtprecio4.Focus()
        End If
    End Sub

    Private Sub Txtprecio3_TextChanged(sender As Object, e As EventArgs) Handles txtprecio3.TextChanged
        If Not txtprecio3.Focused Then Exit Sub
        KeepCostoOriginal()
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtpr3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtpr4.Focus()
        End If
    End Sub

    Private Sub Txtprecio3_LostFocus(sender As Object, e As EventArgs) Handles txtprecio3.LostFocus
        If Not IsNumeric(txtprecio3.Text) Then txtprecio3.Text = 0
    End Sub

    Private Sub Txtpr3_GotFocus(sender As Object, e As EventArgs) Handles txtpr3.GotFocus
        If txtpr3.Text = "" Then Exit Sub
        txtpr3.SelectionStart = 0
        txtpr3.SelectionLength = txtpr3.Text.Length
    End Sub

    ''' <summary>
    ''' Same focus-guarded recalculation as the other txtpr boxes.
    ''' </summary>
    Private Sub Txtpr3_TextChanged(sender As Object, e As EventArgs) Handles txtpr3.TextChanged
        If Not txtpr3.Focused Then Exit Sub
        CalculoPreciosVenta()

    End Sub

    Private Sub Txtprecio4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtprecio5.Focus()
        End If
    End Sub

    Private Sub Txtprecio4_TextChanged(sender As Object, e As EventArgs) Handles txtprecio4.TextChanged
        If Not txtprecio4.Focused Then Exit Sub
        KeepCostoOriginal()
        CalculoPreciosVenta()
    End Sub


    ''' <summary>
    ''' Same reset-to-zero rule as Txtprecio2_LostFocus.
    ''' </summary>
    Private Sub Txtprecio4_LostFocus(sender As Object, e As EventArgs) Handles txtprecio4.LostFocus
        If Not IsNumeric(txtprecio4.Text) Then txtprecio4.Text = 0
    End Sub


    Private Sub Txtpr4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtpr5.Focus()
        End If
    End Sub

    Private Sub Txtpr4_GotFocus(sender As Object, e As EventArgs) Handles txtpr4.GotFocus
        If txtpr4.Text = "" Then Exit Sub
        txtpr4.SelectionStart = 0
        txtpr4.SelectionLength = txtpr4.Text.Length
    End Sub

    Private Sub Txtpr4_TextChanged(sender As Object, e As EventArgs) Handles txtpr4.TextChanged
        If Not txtpr4.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtprecio5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            ' End of the price chain: focus goes to txtexistencia when it is editable, and to
            ' ToolStrip1 otherwise.
            If Not txtexistencia.ReadOnly Then txtexistencia.Focus() Else ToolStrip1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same as Txtprecio2_TextChanged: preserve the original cost first, then recalculate.
    ''' </summary>
    Private Sub Txtprecio5_TextChanged(sender As Object, e As EventArgs) Handles txtprecio5.TextChanged
        If Not txtprecio5.Focused Then Exit Sub
        KeepCostoOriginal()
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtprecio5_LostFocus(sender As Object, e As EventArgs) Handles txtprecio5.LostFocus
        If Not IsNumeric(txtprecio5.Text) Then txtprecio5.Text = 0
    End Sub

    Private Sub Txtpr5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            ' Same exit as the txtprecio chain, so both price columns end at the stock field or
            ' the toolbar.
            If Not txtexistencia.ReadOnly Then txtexistencia.Focus() Else ToolStrip1.Focus()
        End If
    End Sub

    Private Sub Txtpr5_GotFocus(sender As Object, e As EventArgs) Handles txtpr5.GotFocus
        If txtpr5.Text = "" Then Exit Sub
        txtpr5.SelectionStart = 0
        txtpr5.SelectionLength = txtpr5.Text.Length
    End Sub

    Private Sub Txtpr5_TextChanged(sender As Object, e As EventArgs) Handles txtpr5.TextChanged
        If Not txtpr5.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtdescribe_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdescribe.KeyPress
        ' The description accepts any key. Only Enter is acted on, moving focus to txtref.
        If e.KeyChar = Convert.ToChar(13) Then txtref.Focus()
    End Sub

    ''' <summary>
    ''' Part of the cost chain txtcostfact to txtprcosto1 to txtprcosto2, with the same decimal
    ''' filter.
    ''' </summary>
    Private Sub Txtprcosto1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprcosto1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtprcosto2.Focus()
        End If
    End Sub

    Private Sub Txtprcosto2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprcosto2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            ' Leaves the cost chain for the first sale price, skipping txtprecio1 when it is
            ' read-only and going to txtpr1 instead.
            If Not txtprecio1.ReadOnly Then txtprecio1.Focus() Else txtpr1.Focus()
        End If
    End Sub

    Private Sub Txtcostfact_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcostfact.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtprcosto1.Focus()
        End If
    End Sub

    Private Sub Txtcostfact_LostFocus(sender As Object, e As EventArgs) Handles txtcostfact.LostFocus
        ' An invalid invoice cost becomes 0, and then CalcularCosto runs so values derived from
        ' the cost reflect the zero. A valid value triggers no recalculation here.
        If Not IsNumeric(txtcostfact.Text) Then
            txtcostfact.Text = 0
            CalcularCosto()
        End If
    End Sub

    Private Sub invent_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The window can close only when no edit is pending, that is, when the save button is
        ' disabled.
        If cmdsalvar.Enabled = False Then
            ' VB's And evaluates both sides. The product listing is regenerated only when
            ' Nimagenfile is non-empty and SiPlainTextVP is positive, with SiPlainTextVP passed as
            ' the mode.
            If Nimagenfile.Length > 0 And SiPlainTextVP > 0 Then MakeListProdTXTorXML(SiPlainTextVP)
            e.Cancel = False
            Call Me.Dispose()
        Else
            Dim _men As String = "¡No puede cerrar esta ventana hasta Finalizar las modificaciones!"
            MsgBox(_men, vbCritical + vbOKOnly, "Finalizar Inventario")
            ' While an edit is open, the close is cancelled after the warning, so the user must
            ' save or cancel first.
            e.Cancel = True
        End If
    End Sub

    Private Sub ModificarYAgregarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ModificarYAgregarToolStripMenuItem.Click
        'Modificar producto
        If cmdsalvar.Enabled Then Exit Sub
        ' Editing needs no pending edit and a loaded product code. KeepLock blocks editing the
        ' current product altogether.
        If txtcode.Text = "" Then Exit Sub
        If KeepLock = True Then
            Dim ment As String = "¡No está autorizado para Editar el producto actual!"
            MsgBox(ment, vbExclamation + vbOKOnly, "No autorizado a Editar")
        Else
            ' Reloads the product from its code so the edit starts from stored values, not from
            ' whatever the controls last showed.
            FindProduct(txtcode.Text)
            Esnuevo = 0
            ' Enabling save and cancel turns on the edit-in-progress flag that FormClosing, this
            ' handler and the delete handler all check.
            cmdsalvar.Enabled = True
            cmdcancel.Enabled = True
            GuardarToolStripMenuItem.Enabled = True
            CancelarToolStripMenuItem.Enabled = True
            ' Unlocks the input controls for the edit.
            Inv_bloqCotroles(False, 0)
            LlamalistaSTR()
            ' When prices in another currency are not allowed, the main currency cannot be changed
            ' during the edit.
            If PvpEnOtraMOneda = False Then cmbmonedappal.Enabled = False
            ' The displayed exchange rate is refreshed from cmbmonedappal's currency only when a
            ' positive rate is already shown and per-product exchange rates are enabled.
            If CDbl(lblbcambio.Text) > 0 And SiTasaCambioxprod = True Then lblbcambio.Text = My_Formati(DevMonedaValorcambioInternaDBL(cmbmonedappal.Text), DecTot, 1)
            ' Takes a snapshot of the cost shown before the edit, taken after FindProduct so it
            ' matches the stored product.
            ultimocosto = CDbl(lblcostofullMain.Text)
            ' Disabling search and list lookup keeps the user from loading a different product
            ' during the edit.
            Button1.Enabled = False
            txtsearch.Enabled = False
            TabControl1.SelectTab(0)
            txtdescribe.Focus()
            ' Keeps the lot flag as the CheckState value: 1 when checked, 0 when unchecked.
            milote = chklotes.CheckState
            micombo = DevTipoProdINT(cmbtipoA.Text)
            ' Encodes the size and color options into one number: both checked gives 1, sizes only
            ' gives 2, colors only gives 3, neither gives 0. An indeterminate box counts as not
            ' matching and falls through to 0.
            If chktallas.CheckState = CheckState.Checked And Chkcolores.CheckState = CheckState.Checked Then
                mitayc = 1
            ElseIf chktallas.CheckState = CheckState.Checked And Chkcolores.CheckState = CheckState.Unchecked Then
                mitayc = 2
            ElseIf chktallas.CheckState = CheckState.Unchecked And Chkcolores.CheckState = CheckState.Checked Then
                mitayc = 3
            Else
                mitayc = 0
            End If
        End If
    End Sub

    Private Sub EliminarProductoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarProductoToolStripMenuItem.Click
        ' Deleting is refused during an edit or when no product code is loaded.
        If cmdsalvar.Enabled Then Exit Sub
        If (txtcode.Text = "") Then Exit Sub
        'Eliminar producto
        FindProduct(txtcode.Text)
        ' These checks run after FindProduct has refreshed the fields. Any positive committed,
        ' in-production or reserved quantity blocks deletion.
        If CDbl(txtcomprometido.Text) > 0 Or CDbl(txtenproduce.Text) > 0 Or CDbl(txtapartadoe.Text) > 0 Then
            MsgBox("¡No puede Eliminar este producto mientras tenga existencia: comprometida, apartada o en producción", vbExclamation + vbOKOnly, "Inventarios")
            Exit Sub
        End If
        ' A positive initial inventory figure means the product has stock history, so it is kept.
        If CDbl(lblinventinicial.Text) > 0 Then
            Dim _men As String = "¡Este producto tiene movimiento de Inventario!" & vbCrLf & "¡No puede ser Eliminado!"
            MsgBox(_men, vbCritical + vbOKOnly, "Error al Eliminar")
            Exit Sub
        End If

        'REVISAR SI ESTE ART TIENE UNO O MAS PRODUCTOS COMPUESTOS
        If Val(DevTipoProdINT(cmbtipoA.Text)) <> 1 Then
            ' Only products whose type is not 1 are checked for being a component of a composite
            ' product. Type 1 products have their own combo rows removed further down.
            If RevisarinComb(txtcode.Text, "<> 4") Then
                Dim _men As String = "¡Este producto esta Incluido en Uno o mas productos Compuestos!" & vbCrLf & "¡No puede ser Eliminado!"
                MsgBox(_men, vbCritical + vbOKOnly, "Producto Vinculado a Otro")
                Exit Sub
            End If
        End If
        ' A product used in any production formula cannot be removed.
        If RevisarInProduce(txtcode.Text) Then
            Dim _me As String = "¡Este producto esta incluido en una o más formulas de produccion, No puede eliminarse!"
            MsgBox(_me, vbCritical + vbOKOnly, "Producto vinculado a formula de produccion")
            Exit Sub
        End If
        Dim _respuesta As String = MsgBox("¿Desea Eliminar este producto?" & vbCrLf & "#" & txtcode.Text & ", " & Strings.Left(txtdescribe.Text, 30) & "...", vbQuestion + vbYesNo, "Eliminar producto")
        ' Anything other than an explicit No continues to the authorization step.
        If _respuesta = vbNo Then Exit Sub
        ' HrespA is cleared before Seguro so the deletion proceeds only if Seguro sets it back to
        ' True.
        HrespA = False
        Call Seguro(9, "Eliminar producto; " & txtcode.Text & "-" & txtdescribe.Text)
        If HrespA = False Then Exit Sub
        ' The code is escaped once and reused in every DELETE statement below.
        Dim codigoSql As String = MySqlHelper.EscapeString(txtcode.Text)
        ' Dependent cleanup runs only if the main product row was deleted. If that delete fails,
        ' nothing else is touched.
        If CrearVarios("DELETE FROM productos where pcode='" & codigoSql & "'", 0) Then
            ' The per-product file is located from the unescaped code under the company's Data\inh
            ' folder and is removed only if it exists.
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\inh\" & txtcode.Text & ".d3x") Then
                My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\inh\" & txtcode.Text & ".d3x")
            End If
            EliminarImagen()
            ' Composite component rows keyed by this code are removed for type 1 products only.
            If Val(DevTipoProdINT(cmbtipoA.Text)) = 1 Then
                CrearVarios("DELETE FROM combosS where ccode1='" & codigoSql & "';", 0)
            End If
            ' Lot rows are deleted only when the product uses lots and Get_SearchLote finds at
            ' least one for this code.
            If chklotes.CheckState = CheckState.Checked Then
                Dim xLotes = New Stock
                Dim xelistlote As Boolean = xLotes.Get_SearchLote(txtcode.Text, "")
                If xelistlote Then CrearVarios("DELETE FROM lotes where lpcode='" & codigoSql & "';", 0)
            End If
            ' Size and color rows are cleaned up only when the sizes box is checked. A product
            ' with colors only skips this step.
            If chktallas.CheckState = CheckState.Checked Then
                Dim xTyC = New Stock
                Dim tyclist As Boolean = xTyC.Get_SearchTallaColor(txtcode.Text, 0, 0)
                If tyclist Then CrearVarios("DELETE FROM tycolorfull where tcfcod='" & codigoSql & "';", 0)
            End If
            ' Rows that list this product as their main code are deleted for every product,
            ' whatever its options.
            CrearVarios("DELETE FROM pseudoprod Where pcodemain='" & codigoSql & "';", 0)
            ' Reloads the form's data so the deleted product no longer shows.
            Call Mi_carga(False)
            MsgBox("¡Producto Eliminado Satisfactoriamente!", vbInformation + vbOKOnly, "Producto Eliminado")
            Exit Sub
        Else
            MsgBox("¡Petición no realizada!", vbInformation + vbOKOnly, "Error al Eliminar")
            Exit Sub
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Delegates to the list search menu item, so both entry points share one handler.
        BuscarPorListadoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Txt2mas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt2mas.KeyPress
        ' When the selected unit matches DevUniMedidaStr(0), only whole numbers are accepted. Any
        ' other unit allows the decimal separators through the same filter as the price boxes.
        If cmbuni.Text = DevUniMedidaStr(0) Then
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13)) Then
                e.KeyChar = ChrW(0)
            End If
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
                e.KeyChar = ChrW(0)
            End If
        End If
        If (Asc(e.KeyChar) = 13) Then
            txt3mas.Focus()
        End If
    End Sub

    Private Sub Txt3mas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txt3mas.KeyPress
        If cmbuni.Text = DevUniMedidaStr(0) Then
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13)) Then
                e.KeyChar = ChrW(0)
            End If
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
                e.KeyChar = ChrW(0)
            End If
        End If
        If (Asc(e.KeyChar) = 13) Then
            ' Enter moves to the stock field only when it is editable. Otherwise focus stays here.
            If Not txtexistencia.ReadOnly Then txtexistencia.Focus()
        End If
    End Sub

    Private Sub cmbuni_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbuni.KeyPress
        ' Combo boxes refuse every typed character except Enter, so the user cannot type free text
        ' into them. Enter just moves focus: cmbuni goes to cmbempaque.
        If (e.KeyChar <> Microsoft.VisualBasic.Chr(Keys.Return)) Then
            e.KeyChar = Microsoft.VisualBasic.Chr(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            cmbempaque.Focus()
        End If
    End Sub

    Private Sub cmbempaque_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbempaque.KeyPress
        If (e.KeyChar <> Microsoft.VisualBasic.Chr(Keys.Return)) Then
            e.KeyChar = Microsoft.VisualBasic.Chr(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            ' From packaging, Enter goes to the package quantity when it is enabled, and to
            ' txtagotado otherwise.
            If cmbqtyempaque.Enabled = True Then cmbqtyempaque.Focus() Else txtagotado.Focus()
        End If
    End Sub

    Private Sub cmbiva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbiva.KeyPress
        If (e.KeyChar <> Microsoft.VisualBasic.Chr(Keys.Return)) Then
            e.KeyChar = Microsoft.VisualBasic.Chr(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            ' The tax combo hands focus to the product type combo.
            cmbtipoA.Focus()
        End If
    End Sub

    Private Sub Txtagotado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtagotado.KeyPress
        ' The out-of-stock threshold takes whole numbers only, with no decimal separators.
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13)) Then
            e.KeyChar = ChrW(0)
        End If
        If (Asc(e.KeyChar) = 13) Then
            ' Next stop is the main currency when it can be changed, and the invoice cost when it
            ' cannot.
            If cmbmonedappal.Enabled = True Then cmbmonedappal.Focus() Else txtcostfact.Focus()
        End If
    End Sub

    Private Sub Txtexistencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtexistencia.KeyPress
        ' Stock and deposit boxes follow the same unit-based rule as txt2mas. Enter walks
        ' txtexistencia to txtdeposito1 through txtdeposito4.
        If cmbuni.Text = DevUniMedidaStr(0) Then
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13)) Then
                e.KeyChar = ChrW(0)
            End If
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
                e.KeyChar = ChrW(0)
            End If
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtdeposito1.Focus()
        End If
    End Sub

    Private Sub Txtdeposito1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito1.KeyPress
        If cmbuni.Text = DevUniMedidaStr(0) Then
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13)) Then
                e.KeyChar = ChrW(0)
            End If
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
                e.KeyChar = ChrW(0)
            End If
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtdeposito2.Focus()
        End If
    End Sub

    Private Sub Txtdeposito2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito2.KeyPress
        If cmbuni.Text = DevUniMedidaStr(0) Then
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13)) Then
                e.KeyChar = ChrW(0)
            End If
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
                e.KeyChar = ChrW(0)
            End If
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtdeposito3.Focus()
        End If
    End Sub

    Private Sub Txtdeposito3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito3.KeyPress
        If cmbuni.Text = DevUniMedidaStr(0) Then
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13)) Then
                e.KeyChar = ChrW(0)
            End If
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(8) OrElse e.KeyChar = ChrW(13) OrElse e.KeyChar = ChrW(44) OrElse e.KeyChar = ChrW(46)) Then
                e.KeyChar = ChrW(0)
            End If
        End If
        If (Asc(e.KeyChar) = 13) Then
            txtdeposito4.Focus()
        End If
    End Sub


End Class
