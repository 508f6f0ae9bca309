' Event handlers for the purchase entry form: saving a purchase without applying it, starting a
' new one, cancelling, and entering import costs. Toolbar Enabled states act as a small state
' machine: while tlsalvar is enabled a purchase counts as in progress and a new one is refused.
' Save and cancel both clear the form, disable every toolbar action except tlnueva, and reload the
' purchase list. The numeric cost fields share one keystroke filter and an Enter-key focus chain.
' Their TextChanged handlers recompute totals through sumarImporta or SumarValorLocal. Form-wide
' flags such as LimitarEdit, PreAplicado, PrEdit and KeepLock decide which prompts, dialogs and
' locks apply.
Imports Selvitix.ModMain

Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    Private Sub Tlsalvar_Click(sender As Object, e As EventArgs) Handles tlsalvar.Click
        ' An empty lblcompran blocks saving. Its text, read with Val, is the purchase number
        ' passed to AlmacenarDatosCompra below.
        If lblcompran.Text = "" Then MsgBox("Debe incluir al menos un producto para almacenar la compra", MsgBoxStyle.Exclamation, "Datos incompletos") : Exit Sub
        ' A purchase marked as pre-applied to inventory cannot be stored through this path at all,
        ' whatever LimitarEdit says.
        If PreAplicado Then
            MsgBox("¡No puede almacenar una compra por recepción Preaplicada al inventario!", MsgBoxStyle.Exclamation, "No puede almacenar una compra con esta condición")
            Exit Sub
        End If
        ' The confirmation appears only when LimitarEdit is False; with LimitarEdit True the save
        ' goes ahead without asking.
        If LimitarEdit = False Then
            Dim x As Integer
            x = MsgBox("¿Seguro que desea guardar esta compra Sin aplicar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Compras")
            If x = vbNo Then Exit Sub
        End If

        Dim result As Boolean
        result = False
        ' Only a True result resets the form. On False nothing below runs, so the entered data
        ' stays on screen and the user can try again.
        result = AlmacenarDatosCompra(Val(lblcompran.Text), False)
        If result Then

            MsgBox("¡Compra guardada satisfactoriamente!", MsgBoxStyle.Information, "Compras de Productos")
            ' This reset mirrors Tlcancel_Click, with a few differences. It does not call
            ' LockProdts, leaves txtpr5 untouched and sets lblmonedasem to 0 rather than to an
            ' empty string. Keep both in step when changing either.
            LIMPIAR_tODOS(True, True)
            SumarCompra()
            TabControl1.SelectTab(0)
            LockPanelPPal(True)
            tlremoveall.Enabled = False
            cmbivacompra.Text = ""
            cmbtipomenda.Text = Mone.ToString
            Button10.Enabled = False
            TipTon = False
            sumarexis()
            ' Returns the toolbar to its idle state, where only tlnueva stays enabled. Disabling
            ' tlsalvar is what lets Tlnueva_Click start another purchase.
            tlsalvar.Enabled = False
            tlnueva.Enabled = True
            tlcancel.Enabled = False
            tlaplicar.Enabled = False
            tlkill.Enabled = False
            tledit.Enabled = False
            Indedicion = False
            LimitarEdit = False
            btnfinpaso1.Text = "Continuar con los productos"
            lbloldcode.Text = ""
            lblref.Text = ""
            txtdescribe.Text = ""
            txttipo.Text = ""
            lblcostoa.Text = 0
            lblcostob.Text = 0
            txtpr1.Text = 0
            txtpr2.Text = 0
            txtpr3.Text = 0
            txtpr4.Text = 0
            lblivapventa.Text = ""
            txtmide.Text = ""
            lblcompran.Text = ""
            lblmonedasem.Text = 0
            TipTon = False
            siloimporta = False
            Functionpaneloc(0, False)
            ' Setting the period to the current month before the call makes CargarCompras reload
            ' the list for that period, using the date pickers and the numeric value of lbl26.
            cmbmoving.Text = "MES ACTUAL"
            CargarCompras(date1.Value, date2.Value, cmbmoving.Text, Val(lbl26.Text), False)
        End If

    End Sub

    Private Sub Tlnueva_Click(sender As Object, e As EventArgs) Handles tlnueva.Click
        ' tlsalvar.Enabled serves as the "purchase in progress" flag. A new purchase is refused
        ' until the current one is saved or cancelled.
        If tlsalvar.Enabled = True Then
            MsgBox("¡Se esta ejecutando una compra actualmente!" & vbNewLine & "¡No puede ejecutar esta orden hasta finalizar la anterior!", MsgBoxStyle.Exclamation, "Compras")
            Exit Sub
        End If

        Main.UpdateHeres()
        LIMPIAR_tODOS(True, True)
        SumarCompra()
        ' Tab 1 holds the entry panels, and TabC2 starts on its first page so entry begins at the
        ' header data.
        TabControl1.SelectTab(1)
        TabC2.SelectTab(0)
        LockPanelPPal(False)
        Indedicion = False
        LimitarEdit = False
        lblderiva.Text = "1"
        chktipoprod.CheckState = CheckState.Checked
        Label56.Text = "Total Unidades"
        ' Product fields are made modifiable or not according to the user's permission check.
        Nomodificar(ModMain.LimitarUsuarios(1001))
        lblcompran.Text = ""
        sumarexis()
        ' The cash date label's text is assigned to the pickers through implicit String-to-Date
        ' conversion. Text that does not parse as a date throws here.
        txtdateemite.Value = Main.LblFecaja.Text
        txtdatevence.Value = Main.LblFecaja.Text
        txtdateaplica.Value = Main.LblFecaja.Text
        tlkill.Enabled = False
        tlnueva.Enabled = False
        tlremoveall.Enabled = True
        tlremoveitem.Enabled = False
        tledititem.Enabled = False
        PreparaTipoDoc()
        PreparaAmbito()
        PreparaCondicion()
        ExpePreciomenor = False
        ' Enabling tlcancel lets the user abandon the new purchase, and cancelling restores
        ' tlnueva.
        tlcancel.Enabled = True
        LinkLabel1.Focus()
    End Sub
    ''' <summary>
    ''' Shared filter used by every numeric cost box. A '.' or ',' is first replaced with the
    ''' character whose code Cambiadecimales returns. Any key other than a digit, Backspace, Enter,
    ''' ',' or '.' is then swallowed by setting it to ChrW(0). Each key is checked on its own, so
    ''' the number of separators typed is not limited here.
    ''' </summary>
    Private Sub Txtderi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtderi.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) _
          OrElse e.KeyChar = ChrW(Keys.Back) _
          OrElse e.KeyChar = ChrW(Keys.Enter) _
          OrElse e.KeyChar = ","c _
          OrElse e.KeyChar = "."c) _
        Then
            e.KeyChar = ChrW(0)
        End If
        ' Enter moves on to the next cost field. Chains in this file are txtderi→txtnaci,
        ' txtajus2i→TextBox4→txtotr1→txtotr2, txtfobi→txtfletei and txtseguroi→txtajusti.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtnaci.Focus()
        End If
    End Sub

    Private Sub Txtderi_TextChanged(sender As Object, e As EventArgs) Handles txtderi.TextChanged
        ' The focus guard means text written by code while the box lacks focus, for example during
        ' clearing, does not re-run sumarImporta. Only the user's own typing triggers a
        ' recalculation.
        If txtderi.Focused = False Then Exit Sub
        sumarImporta()
    End Sub

    Private Sub Txtajus2i_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtajus2i.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) _
          OrElse e.KeyChar = ChrW(Keys.Back) _
          OrElse e.KeyChar = ChrW(Keys.Enter) _
          OrElse e.KeyChar = ","c _
          OrElse e.KeyChar = "."c) _
        Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            TextBox4.Focus()
        End If
    End Sub

    Private Sub Txtajus2i_TextChanged(sender As Object, e As EventArgs) Handles txtajus2i.TextChanged
        If txtajus2i.Focused = False Then Exit Sub
        sumarImporta()
    End Sub

    Private Sub TextBox4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox4.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) _
          OrElse e.KeyChar = ChrW(Keys.Back) _
          OrElse e.KeyChar = ChrW(Keys.Enter) _
          OrElse e.KeyChar = ","c _
          OrElse e.KeyChar = "."c) _
        Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtotr1.Focus()
        End If
    End Sub

    Private Sub TextBox4_TextChanged(sender As Object, e As EventArgs) Handles TextBox4.TextChanged
        If TextBox4.Focused = False Then Exit Sub
        sumarImporta()
    End Sub

    Private Sub Txtfobi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfobi.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) _
          OrElse e.KeyChar = ChrW(Keys.Back) _
          OrElse e.KeyChar = ChrW(Keys.Enter) _
          OrElse e.KeyChar = ","c _
          OrElse e.KeyChar = "."c) _
        Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtfletei.Focus()
        End If
    End Sub

    Private Sub Txtfobi_TextChanged(sender As Object, e As EventArgs) Handles txtfobi.TextChanged
        If txtfobi.Focused = False Then Exit Sub
        sumarImporta()
    End Sub

    Private Sub Txtfletei_TextChanged(sender As Object, e As EventArgs) Handles txtfletei.TextChanged
        If txtfletei.Focused = False Then Exit Sub
        sumarImporta()
    End Sub

    Private Sub Txtseguroi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtseguroi.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) _
          OrElse e.KeyChar = ChrW(Keys.Back) _
          OrElse e.KeyChar = ChrW(Keys.Enter) _
          OrElse e.KeyChar = ","c _
          OrElse e.KeyChar = "."c) _
        Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtajusti.Focus()
        End If
    End Sub

    Private Sub Txtseguroi_TextChanged(sender As Object, e As EventArgs) Handles txtseguroi.TextChanged
        If txtseguroi.Focused = False Then Exit Sub
        sumarImporta()
    End Sub

    Private Sub Txtajusti_TextChanged(sender As Object, e As EventArgs) Handles txtajusti.TextChanged
        If txtajusti.Focused = False Then Exit Sub
        sumarImporta()
    End Sub

    Private Sub Txtotri_TextChanged(sender As Object, e As EventArgs) Handles txtotri.TextChanged
        If txtotri.Focused = False Then Exit Sub
        sumarImporta()
    End Sub

    Private Sub Txtotr1_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles txtotr1.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) _
          OrElse e.KeyChar = ChrW(Keys.Back) _
          OrElse e.KeyChar = ChrW(Keys.Enter) _
          OrElse e.KeyChar = ","c _
          OrElse e.KeyChar = "."c) _
        Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtotr2.Focus()
        End If
    End Sub

    Private Sub Txtotr1_TextChanged(sender As Object, e As EventArgs) Handles txtotr1.TextChanged
        If txtotr1.Focused = False Then Exit Sub
        sumarImporta()
    End Sub

    Private Sub Txtotr2_TextChanged(sender As Object, e As EventArgs) Handles txtotr2.TextChanged
        If txtotr2.Focused = False Then Exit Sub
        sumarImporta()
    End Sub

    Private Sub cmbunidas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbunidas.KeyPress
        ' Every key except Enter is cancelled, so the unit can only be picked from the list, never
        ' typed.
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = vbNullChar

        End Select
        ' After the unit, Enter moves to the cost field.
        If e.KeyChar = ChrW(Keys.Enter) Then txtcosto.Focus()
    End Sub

    Private Sub cmbunidas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbunidas.SelectedIndexChanged
        UNIDADESdER()
    End Sub
    Private Sub UNIDADESdER()
        ' Nothing happens until a product is loaded in lbloldcode. Save and cancel clear that
        ' label, which makes this a no-op on a reset form.
        If lbloldcode.Text = "" Then Exit Sub

        If cmbunidas.Text = "" Then
            ' With no unit the factor falls back to "1" and AplicarFormula and sumarexis are
            ' skipped, because both sit in the Else branch.
            lblderiva.Text = "1"
        Else
            If cmbunidas.Text = "UNIDAD" Then
                lblderiva.Text = "1"
                Label56.Text = "Total Unidades"
            Else
                ' PrEdit suppresses the dialog for one change only, because it is reset to False
                ' at the end of the Else branch below. This lets code select a unit while loading
                ' a product without prompting the user.
                If PrEdit = False Then
                    txtcosto.Focus()
                    Label56.Text = "Total " & cmbunidas.Text & "S"

                    empaque.myWay(0)
                    empaque.txtexistencia.Text = 0
                    empaque.Text = cmbunidas.Text
                    ' ShowDialog is modal, so AplicarFormula runs only after the package dialog
                    ' closes.
                    empaque.ShowDialog()
                End If
            End If
            AplicarFormula()
            sumarexis()
            PrEdit = False
        End If
    End Sub

    Private Sub PredefinirBusquedaPorReferenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PredefinirBusquedaPorReferenciaToolStripMenuItem.Click
        ' Toggles between searching by code and by reference, and the caption of Label6 shows
        ' which mode is active.
        If PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked Then
            PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Unchecked
            Label6.Text = "Código"
        Else
            PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked
            Label6.Text = "Ref..."
        End If
    End Sub

    ''' <summary>
    ''' Returns True when cod is not yet in the product grid, meaning it may be added. It scans
    ''' column index 2 of every row, with no early exit, and returns False on any match. For
    ''' example, with codes "A1" and "B2" in the grid, "B2" gives False and "C3" gives True. An
    ''' empty grid always gives True.
    ''' </summary>
    Public Function comprobarCodigO(ByVal cod As String) As Boolean
        Dim result As Boolean
        result = False
        Dim I As Integer
        For I = 0 To Me.DbProductos.Rows.Count - 1
            If Me.DbProductos(2, I).Value = cod Then result = True
        Next I
        If result Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Clears the form as Tlsalvar_Click does after a successful save. It also locks the product
    ''' fields and clears txtpr5.
    ''' </summary>
    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        LIMPIAR_tODOS(True, True)
        SumarCompra()
        LockPanelPPal(True)
        LockProdts(True)
        tlkill.Enabled = False
        tlremoveall.Enabled = False
        cmbivacompra.Text = ""
        cmbtipomenda.Text = Mone.ToString
        Button10.Enabled = False
        TipTon = False
        sumarexis()
        tlsalvar.Enabled = False
        tlnueva.Enabled = True
        tlcancel.Enabled = False
        tlaplicar.Enabled = False
        tledit.Enabled = False
        Indedicion = False
        LimitarEdit = False
        btnfinpaso1.Text = "Continuar con los productos"
        lbloldcode.Text = ""
        lblref.Text = ""
        txtdescribe.Text = ""
        lblmonedasem.Text = ""
        txttipo.Text = ""
        lblcostoa.Text = 0
        lblcostob.Text = 0
        txtpr1.Text = 0
        txtpr2.Text = 0
        txtpr3.Text = 0
        txtpr4.Text = 0
        txtpr5.Text = 0
        lblivapventa.Text = ""
        txtmide.Text = ""
        lblcompran.Text = ""
        TipTon = False
        siloimporta = False
        Functionpaneloc(0, False)
        cmbmoving.Text = "MES ACTUAL"
        CargarCompras(date1.Value, date2.Value, cmbmoving.Text, Val(lbl26.Text), False)
    End Sub

    ''' <summary>
    ''' truep=True makes the price, margin, stock and deposit boxes read-only. The flag is then
    ''' inverted, so the same call disables the search, unit, cost and add controls.
    ''' LockProdts(True) therefore fully locks product entry, and LockProdts(False) fully unlocks
    ''' it.
    ''' </summary>
    Private Sub LockProdts(ByVal truep As Boolean)
        txtprecio1.ReadOnly = truep
        txtprecio2.ReadOnly = truep
        txtprecio3.ReadOnly = truep
        txtprecio4.ReadOnly = truep
        txtprecio5.ReadOnly = truep
        txtpr1.ReadOnly = truep
        txtpr2.ReadOnly = truep
        txtpr3.ReadOnly = truep
        txtpr4.ReadOnly = truep
        txtpr5.ReadOnly = truep
        txtexistencia.ReadOnly = truep
        txtdeposito1.ReadOnly = truep
        txtdeposito2.ReadOnly = truep
        txtdeposito3.ReadOnly = truep
        txtdeposito4.ReadOnly = truep
        txtdeposito5.ReadOnly = truep
        txtdeposito6.ReadOnly = truep
        txtdeposito7.ReadOnly = truep
        txtdeposito8.ReadOnly = truep
        txtdeposito9.ReadOnly = truep
        txtdeposito10.ReadOnly = truep
        If truep = True Then
            truep = False
        Else
            truep = True
        End If
        mnuincluirpeso.Enabled = truep
        mnuaddfileprod.Enabled = truep
        txtsearch.Enabled = truep
        Button2.Enabled = truep
        cmbunidas.Enabled = truep
        btndescascade.Enabled = truep
        cmbivacompra.Enabled = truep
        txtcosto.Enabled = truep
        lblivapventa.Enabled = truep
        cmbmelocambia.Enabled = truep
        btnagregaprod.Enabled = truep
        GrpLote.Enabled = truep
        GrpTyC.Enabled = truep
        ' Runs last so a user under restriction keeps prices and deposits read-only even right
        ' after LockProdts(False) has unlocked them.
        If KeepLock = True Then LockbyRestriccion()
    End Sub
    ''' <summary>
    ''' Forces the profit-percentage pricing mode and disables its selector. It makes all price,
    ''' margin and deposit boxes read-only, but leaves stock, cost and search as LockProdts set
    ''' them.
    ''' </summary>
    Public Sub LockbyRestriccion()
        cmbmelocambia.Text = "Definiendo el Porcentaje de Ganancia"
        cmbmelocambia.Enabled = False
        txtprecio1.ReadOnly = True
        txtprecio2.ReadOnly = True
        txtprecio3.ReadOnly = True
        txtprecio4.ReadOnly = True
        txtprecio5.ReadOnly = True
        txtpr1.ReadOnly = True
        txtpr2.ReadOnly = True
        txtpr3.ReadOnly = True
        txtpr4.ReadOnly = True
        txtpr5.ReadOnly = True
        txtdeposito1.ReadOnly = True
        txtdeposito2.ReadOnly = True
        txtdeposito3.ReadOnly = True
        txtdeposito4.ReadOnly = True
        txtdeposito5.ReadOnly = True
        txtdeposito6.ReadOnly = True
        txtdeposito7.ReadOnly = True
        txtdeposito8.ReadOnly = True
        txtdeposito9.ReadOnly = True
        txtdeposito10.ReadOnly = True
        mnuincluirpeso.Enabled = False
    End Sub

    Private Sub Txtindirec_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtindirec.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) _
          OrElse e.KeyChar = ChrW(Keys.Back) _
          OrElse e.KeyChar = ChrW(Keys.Enter) _
          OrElse e.KeyChar = ","c _
          OrElse e.KeyChar = "."c) _
        Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            Txtigtf.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other cost boxes there is no focus guard here. Any text change, including one
    ''' made by code, recomputes the local value.
    ''' </summary>
    Private Sub Txtindirec_TextChanged(sender As Object, e As EventArgs) Handles txtindirec.TextChanged
        SumarValorLocal()
    End Sub

    Private Sub Txtigtf_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtigtf.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If Not ((e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) _
          OrElse e.KeyChar = ChrW(Keys.Back) _
          OrElse e.KeyChar = ChrW(Keys.Enter) _
          OrElse e.KeyChar = ","c _
          OrElse e.KeyChar = "."c) _
        Then
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter ends the cost chain. Focus goes to the import link when it is enabled, and
            ' otherwise ends up on btnfinpaso1.
            If linklabelimporta.Enabled = True Then
                linklabelimporta.Focus()
            Else

                lbltotalr.Focus()
                btnfinpaso1.Focus()
            End If
        End If
    End Sub

    Private Sub Txtigtf_TextChanged(sender As Object, e As EventArgs) Handles Txtigtf.TextChanged
        If Txtigtf.Focused = False Then Exit Sub
        SumarValorLocal()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Opens the help for the "compras" topic.
        Showhelp1("compras", "")
    End Sub

    ''' <summary>
    ''' Chooses the tax rate matching the tax name shown in lblivapventa. The first three names from
    ''' DevTaxNameSTR map to Iva1, Iva2 and Iva3. The fourth name, or any text matching none of the
    ''' first three, gives 0. Checks run in order, so if two names were equal the lower index would
    ''' win.
    ''' </summary>
    Private Sub llenarCeldaIva()
        Dim S As Double = 0
        If lblivapventa.Text = DevTaxNameSTR(1) Then
            S = Iva1
        ElseIf lblivapventa.Text = DevTaxNameSTR(2) Then
            S = Iva2
        ElseIf lblivapventa.Text = DevTaxNameSTR(3) Then
            S = Iva3
        ElseIf lblivapventa.Text = DevTaxNameSTR(4) Then
            S = 0
        Else
            S = 0
        End If
        ' The Double is written as text through implicit conversion, which uses the current
        ' culture's decimal separator. For example, Iva2 = 12.5 may appear as "12,5".
        txteiva1.Text = S
    End Sub
End Class
