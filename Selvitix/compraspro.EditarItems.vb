' Handles editing an existing purchase and its product lines on the purchase form, removing lines,
' highlighting header text boxes on focus, the list status filter, and the two ways of applying a
' purchase to inventory. Editing starts in Tledit_Click: for a purchase whose status text marks it
' applied, it checks for linked withholdings and payments, reverses the inventory entries, deletes
' its lbcompras rows and sets the status to "Sin Aplicar" before unlocking the form. The status
' label lblestaaplicada and the flags LimitarEdit, KeepLock and Indedicion are shared state.
' LimitarEdit, set when an applied purchase is reopened, lets immediate application run again and
' blocks the deferred option, while KeepLock, set through Nomodificar, blocks removing lines.
' Editing a line copies the selected DbProductos row into the editor fields, removes it from the
' grid, then saves and recomputes through GuardaCompraDatos and SumarCompra.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports Selvitix.ModMain
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel

Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes one of two paths based on the status text, and either path can end early when the user
    ''' answers No or the Seguro authorization leaves HrespA False; only past that point are
    ''' Indedicion set and the form unlocked.
    ''' </summary>
    Private Sub Tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        Main.UpdateHeres()
        ' These three exact strings count as applied; any other status text, including an empty
        ' one, takes the unapplied branch.
        If lblestaaplicada.Text = "Aplicada" Or lblestaaplicada.Text = "Aplicada parcialmente" Or lblestaaplicada.Text = "Aplicada parcialmente SE" Then
            MsgBox("¡La compra ya esta aplicada, si edita la misma se eliminarán del inventario todos los productos aplicados previamente!", MsgBoxStyle.Exclamation, "Compra aplicada")
            Dim otra As Short
            otra = MsgBox("¿Confirme que desea editar los datos básicos de esta compra Nro. " & lblcompran.Text & " previamente aplicada y anular las entradas al inventario de los productos?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Editar compra Aplicada y sus items aplicados")
            If otra = vbNo Then Exit Sub 'no
            Dim rstx As Boolean
            Dim lbvalitx As Integer
            ' Val reads the leading numeric part of the purchase number, so non-numeric text gives
            ' 0, and 0 is what the linked-document checks then receive.
            lbvalitx = CInt(Val(lblcompran.Text))
            rstx = False
            ' Withholdings are checked before payments, and finding either stops the edit before
            ' authorization is asked or anything is changed.
            rstx = VerificarSiHayRetencionesVinculadosaReferencia(lbvalitx)
            If rstx Then
                MsgBox("¡Este documento tiene Retenciones vinculadas, para editar el mismo primero debe eliminar todas las retenciones vinculadas!", MsgBoxStyle.Exclamation, "Documento con Pagos Realizados")
                Exit Sub
            End If
            rstx = VerificarSiHayPagosVinculadosaReferencia(lbvalitx)
            If rstx Then
                MsgBox("¡Este documento tiene Pagos realizados, para editar el mismo primero debe eliminar los pagos realizados!", MsgBoxStyle.Exclamation, "Documento con Pagos Realizados")
                Exit Sub
            End If
            ' Whether to continue depends on HrespA being True once Seguro returns.
            Seguro(115, "Editar compra aplicada #" & lblcompran.Text)
            If HrespA = False Then Exit Sub
            ' Marks this as a reopened applied purchase: immediate application accepts an applied
            ' status while this is True, and the deferred option refuses to run.
            LimitarEdit = True
            tlaplicar.Enabled = True

            Dim SolosServicios As Short = 0
            ' SolosServicios becomes 1 only when TipoDocCompraGastosINT maps the document type to
            ' 1; it is passed on to the reversal.
            If TipoDocCompraGastosINT(cmbtipodoc.Text) = 1 Then SolosServicios = 1
            ' Exact comparison, so only "Aplicada parcialmente" skips the reversal; a status of
            ' "Aplicada parcialmente SE" still runs it.
            If Not lblestaaplicada.Text = "Aplicada parcialmente" Then
                If Des_aplicarTe(SolosServicios) = True Then
                    ' Runs only when the reversal reports success; it resets the two per-row
                    ' marker columns to "NO" and saves the grid.
                    LiberarProductosMarcadoscomoOK("NO")
                End If
            End If
            ' The lbcompras rows for this reference are deleted whether or not the reversal ran or
            ' succeeded.
            CrearVarios("delete from lbcompras where lbref='" & MySqlHelper.EscapeString(lblcompran.Text) & "';", 1)
            AplicarAutomaticamenteAlFinalizarElDíaToolStripMenuItem.Enabled = False
            lblestaaplicada.Text = "Sin Aplicar"
            AlmacenarDatosCompra(CInt(Val(lblcompran.Text)), False)
        Else
            Dim otra As Short
            otra = MsgBox("¿Confirme que desea editar esta compra Nro. " & lblcompran.Text & " Sin Aplicar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Editar compra sin Aplicar")
            If otra = vbNo Then Exit Sub ' no
            ' Clearing HrespA first means a True left over from an earlier prompt cannot let this
            ' edit through if Seguro does not set it.
            HrespA = False
            Seguro(115, "Editar compra #" & lblcompran.Text)
            ' LimitarEdit is cleared before the authorization result is checked, so it stays False
            ' even when authorization is refused.
            LimitarEdit = False
            If HrespA = False Then Exit Sub
        End If
        Indedicion = True

        'acciones
        btnfinpaso1.Text = "Continuar con los productos"
        ' KeepLock ends up as the inverse of LimitarUsuarios(1001), so a True result is what
        ' allows removing product lines.
        Nomodificar(LimitarUsuarios(1001))

        LockPanelPPal(False)
        LockProdts(False)


        tlaplicar.Enabled = True
        tlbaseajuste.Enabled = True
        tlremoveall.Enabled = True
        ' Single-line actions stay disabled here because they act on the row index held in slrow1.
        tlremoveitem.Enabled = False
        tledititem.Enabled = False
        TabControl1.SelectTab(1)


        tlsalvar.Enabled = True
        PreparaTipoDoc()
        PreparaCondicion()
        PreparaAmbito()
        tlcancel.Enabled = True

        ' Stores the current user and machine on the lista_compras record for this purchase code
        ' and sets Buy_status to 1.
        CrearVarios("UPDATE lista_compras SET Buy_usuario ='" & MySqlHelper.EscapeString(CStr(UsuarioEnMemoriaTemporal)) & "',buy_equipo ='" & MySqlHelper.EscapeString(CStr(YoSoy)) & "',Buy_status=1 where buy_codigo='" & MySqlHelper.EscapeString(lblcompran.Text) & "';", 0)

    End Sub
    ''' <summary>
    ''' Writes the given text into columns 56 and 57 of every grid row and then saves the purchase
    ''' lines; with an empty grid only the save runs.
    ''' </summary>
    Private Sub LiberarProductosMarcadoscomoOK(parametroSioNo As String)
        Dim t As Integer
        For t = 0 To DbProductos.RowCount - 1
            DbProductos(56, t).Value = parametroSioNo
            DbProductos(57, t).Value = parametroSioNo
        Next
        GuardaCompraDatos(lblcompran.Text)
    End Sub


    ''' <summary>
    ''' KeepLock is the inverse of the argument: True unlocks removal, False locks it.
    ''' </summary>
    Private Sub Nomodificar(truep As Boolean)
        If truep = True Then KeepLock = False Else KeepLock = True
    End Sub


    Private Sub Txtnvinculotne_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnvinculotne.KeyPress
        ' Enter moves the cursor on to the issue date field.
        If e.KeyChar = Chr(13) Then
            txtdateemite.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Copies the row at slrow1 into the editor fields and then deletes it from the grid and saves,
    ''' so until the item is added again the line exists only in the editor. slrow1 must be a valid
    ''' row index.
    ''' </summary>
    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles tledititem.Click
        If DbProductos.Rows.Count < 1 Then
            Exit Sub
        End If
        lbloldcode.Text = DbProductos(2, slrow1).Value
        ' lbloldcode keeps the product code of the line being edited, which is also used to look
        ' the product up.
        Buscar_producto_enCompras(lbloldcode.Text, 0)

        lbltotexis.Text = DbProductos(1, slrow1).Value 'existencias al dia
        ' Non-numeric discount cells are set to 0 in the row itself so the labels below always
        ' receive a number.
        If Not IsNumeric(DbProductos(22, slrow1).Value) Then DbProductos(22, slrow1).Value = 0
        If Not IsNumeric(DbProductos(44, slrow1).Value) Then DbProductos(44, slrow1).Value = 0
        If Not IsNumeric(DbProductos(45, slrow1).Value) Then DbProductos(45, slrow1).Value = 0
        If Not IsNumeric(DbProductos(46, slrow1).Value) Then DbProductos(46, slrow1).Value = 0
        lbldesa.Text = DbProductos(22, slrow1).Value
        lbldesb.Text = DbProductos(44, slrow1).Value
        lbldesc.Text = DbProductos(45, slrow1).Value
        lbldesd.Text = DbProductos(46, slrow1).Value
        cmbivacompra.Text = DbProductos(23, slrow1).Value
        'costos
        If Label158.Text = Mone.ToString Then
            ' These cost and price cells get no default, so CDbl raises an exception if one holds
            ' non-numeric text.
            txtcosto.Text = CDbl(DbProductos(4, slrow1).Value)
            lblcostofullMain.Text = CDbl(DbProductos(6, slrow1).Value)
        Else
            txtcosto.Text = CDbl(DbProductos(7, slrow1).Value)
            lblcostofullMain.Text = CDbl(DbProductos(9, slrow1).Value)
            If IsNumeric(DbProductos(55, slrow1).Value) Then
                txtcosto.Text = CDbl(DbProductos(55, slrow1).Value)
            End If
        End If
        'precios
        txtprecio1.Text = CDbl(DbProductos(10, slrow1).Value)
        txtpr1.Text = DbProductos(11, slrow1).Value
        txtprecio2.Text = CDbl(DbProductos(12, slrow1).Value)
        txtpr2.Text = DbProductos(13, slrow1).Value
        txtprecio3.Text = CDbl(DbProductos(14, slrow1).Value)
        txtpr3.Text = DbProductos(15, slrow1).Value
        txtprecio4.Text = CDbl(DbProductos(16, slrow1).Value)
        txtpr4.Text = DbProductos(17, slrow1).Value
        ' Only the fifth price and its column 19 are set to 0 when not numeric; the first four are
        ' converted as stored.
        If Not IsNumeric(DbProductos(18, slrow1).Value) Then DbProductos(18, slrow1).Value = 0
        If Not IsNumeric(DbProductos(19, slrow1).Value) Then DbProductos(19, slrow1).Value = 0
        txtprecio5.Text = DbProductos(18, slrow1).Value
        txtpr5.Text = DbProductos(19, slrow1).Value
        ' Catidades
        txtexistencia.Text = DbProductos(28, slrow1).Value
        txtdeposito1.Text = DbProductos(29, slrow1).Value
        txtdeposito2.Text = DbProductos(30, slrow1).Value
        txtdeposito3.Text = DbProductos(31, slrow1).Value
        txtdeposito4.Text = DbProductos(48, slrow1).Value
        txtdeposito5.Text = DbProductos(49, slrow1).Value
        txtdeposito6.Text = DbProductos(50, slrow1).Value
        txtdeposito7.Text = DbProductos(51, slrow1).Value
        txtdeposito8.Text = DbProductos(52, slrow1).Value
        txtdeposito9.Text = DbProductos(53, slrow1).Value
        txtdeposito10.Text = DbProductos(54, slrow1).Value

        lblivapventa.Text = DbProductos(33, slrow1).Value
        ' An empty sales tax name falls back to DevTaxNameSTR(0) for non-contributors and to Iva1
        ' for contributors.
        If lblivapventa.Text = "" Then
            If Not IsContribuyente Then
                lblivapventa.Text = DevTaxNameSTR(0)
            Else
                lblivapventa.Text = Iva1
            End If
        End If

        ' PrEdit is raised before the unit, lot and size fields are filled from the row.
        PrEdit = True
        ' An empty unit gives UNIDAD with factor 1, and a unit whose factor is not numeric falls
        ' back the same way. Example: "CAJA" with "12" keeps CAJA and 12, while "CAJA" with ""
        ' becomes UNIDAD and 1.
        If DbProductos(34, slrow1).Value = "" Then
            cmbunidas.Text = "UNIDAD"
            lblderiva.Text = "1"
        Else

            cmbunidas.Text = DbProductos(34, slrow1).Value
            If IsNumeric(DbProductos(35, slrow1).Value) Then
                lblderiva.Text = DbProductos(35, slrow1).Value
            Else
                lblderiva.Text = "1"
                cmbunidas.Text = "UNIDAD"
            End If

        End If

        ' The product type box is checked only when column 36 holds no value.
        If DbProductos(36, slrow1).Value = Nothing Then
            chktipoprod.CheckState = CheckState.Checked
        Else
            chktipoprod.CheckState = CheckState.Unchecked
        End If
        txtlote.Text = DbProductos(37, slrow1).Value
        ' The lot date is only copied when its text is longer than 5 characters, so empty or short
        ' values leave datelote as it was.
        If CStr(DbProductos(38, slrow1).Value).Length > 5 Then
            datelote.Value = DbProductos(38, slrow1).Value
        End If
        ' The lot price defaults to 0 and is replaced only by a numeric column 41.
        lblpreciolote.Text = 0
        If IsNumeric(DbProductos(41, slrow1).Value) Then
            lblpreciolote.Text = CDbl(DbProductos(41, slrow1).Value)
        End If
        lbltalla.Text = DbProductos(39, slrow1).Value
        lblcolor.Text = DbProductos(40, slrow1).Value
        tlremoveitem.Enabled = False
        tledititem.Enabled = False
        TabControl1.SelectTab(1)
        TabC2.SelectTab(1)
        ' The row is removed only after all its cells have been read, since every read above uses
        ' slrow1.
        DbProductos.Rows.RemoveAt(slrow1)

        ' Saves the grid without the line, then recomputes totals, the formula and the sale prices
        ' before focusing the cost field.
        GuardaCompraDatos(lblcompran.Text)
        SumarCompra()
        AplicarFormula()
        CalculoPreciosVenta()
        txtcosto.Focus()
    End Sub

    ''' <summary>
    ''' Removing a line is blocked while KeepLock is True; afterwards the grid is saved and totals
    ''' are summed again.
    ''' </summary>
    Private Sub Tlremoveitem_Click(sender As Object, e As EventArgs) Handles tlremoveitem.Click
        If DbProductos.Rows.Count < 1 Then
            Exit Sub
        End If
        If KeepLock = True Then
            MsgBox("¡No tiene acceso para Eliminar este producto!", MsgBoxStyle.Exclamation, "Sin privilegios administrativos")
            Exit Sub
        End If
        Dim otra As Short
        otra = MsgBox("Codigo # " & DbProductos(2, slrow1).Value & vbCrLf & "¿Confirme que desea eliminar este producto?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Compras")
        If otra = vbNo Then Exit Sub 'no
        DbProductos.Rows.RemoveAt(slrow1)
        tlremoveitem.Enabled = False
        GuardaCompraDatos(lblcompran.Text)
        SumarCompra()
        ' With the last line gone there is nothing left to clear, so remove-all is disabled.
        If DbProductos.RowCount = 0 Then tlremoveall.Enabled = False
    End Sub


    ''' <summary>
    ''' Same lock and confirmation as single removal, but clears every line before saving and
    ''' summing.
    ''' </summary>
    Private Sub Tlremoveall_Click(sender As Object, e As EventArgs) Handles tlremoveall.Click
        If DbProductos.Rows.Count < 1 Then
            Exit Sub
        End If
        If KeepLock = True Then
            MsgBox("¡No tiene acceso para Eliminar todos los productos!", MsgBoxStyle.Exclamation, "Sin privilegios administrativos")
            Exit Sub
        End If
        Dim otra As Short
        otra = MsgBox("¿Confirme que desea eliminar todos los productos de la compra?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar todos los productos de la Compra")
        If otra = vbNo Then Exit Sub 'no
        DbProductos.Rows.Clear()
        tlremoveall.Enabled = False
        GuardaCompraDatos(lblcompran.Text)
        SumarCompra()
    End Sub

    Private Sub Txtnrordene_LostFocus(sender As Object, e As EventArgs) Handles txtnrordene.LostFocus
        ' Only editable fields are reset, matching GotFocus, which leaves read-only fields
        ' uncoloured.
        If txtnrordene.ReadOnly = False Then txtnrordene.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' Editable fields turn light green and have all their text selected, so typing replaces the
    ''' value; the other header boxes below follow the same pattern.
    ''' </summary>
    Private Sub Txtnrordene_GotFocus(sender As Object, e As EventArgs) Handles txtnrordene.GotFocus
        If txtnrordene.ReadOnly Then Exit Sub
        txtnrordene.BackColor = Color.LightGreen
        If Not txtnrordene.Text = "" Then
            txtnrordene.SelectionStart = 0
            txtnrordene.SelectionLength = Len(txtnrordene.Text)
        End If
    End Sub

    Private Sub Txtnumfac_LostFocus(sender As Object, e As EventArgs) Handles txtnumfac.LostFocus
        If txtnumfac.ReadOnly = False Then txtnumfac.BackColor = SystemColors.Window
    End Sub

    Private Sub Txtnumfac_GotFocus(sender As Object, e As EventArgs) Handles txtnumfac.GotFocus
        If txtnumfac.ReadOnly Then Exit Sub
        txtnumfac.BackColor = Color.LightGreen
        If Not txtnumfac.Text = "" Then
            txtnumfac.SelectionStart = 0
            txtnumfac.SelectionLength = Len(txtnumfac.Text)
        End If
    End Sub

    Private Sub Txtcontrol_LostFocus(sender As Object, e As EventArgs) Handles txtcontrol.LostFocus
        If txtcontrol.ReadOnly = False Then txtcontrol.BackColor = SystemColors.Window
    End Sub

    Private Sub Txtcontrol_GotFocus(sender As Object, e As EventArgs) Handles txtcontrol.GotFocus
        If txtcontrol.ReadOnly Then Exit Sub
        txtcontrol.BackColor = Color.LightGreen
        If Not txtcontrol.Text = "" Then
            txtcontrol.SelectionStart = 0
            txtcontrol.SelectionLength = Len(txtcontrol.Text)
        End If
    End Sub

    Private Sub Txtna_LostFocus(sender As Object, e As EventArgs) Handles txtna.LostFocus
        If txtna.ReadOnly = False Then txtna.BackColor = SystemColors.Window
    End Sub

    Private Sub Txtna_GotFocus(sender As Object, e As EventArgs) Handles txtna.GotFocus
        If txtna.ReadOnly Then Exit Sub
        txtna.BackColor = Color.LightGreen
        If Not txtna.Text = "" Then
            txtna.SelectionStart = 0
            txtna.SelectionLength = Len(txtna.Text)
        End If
    End Sub
    Private Sub Txtnvinculotne_LostFocus(sender As Object, e As EventArgs) Handles txtnvinculotne.LostFocus
        If txtnvinculotne.ReadOnly = False Then txtnvinculotne.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' Same highlighting as the other header boxes; the Enter key handling for this field is in its
    ''' KeyPress handler.
    ''' </summary>
    Private Sub Txtnvinculotne_GotFocus(sender As Object, e As EventArgs) Handles txtnvinculotne.GotFocus
        If txtnvinculotne.ReadOnly Then Exit Sub
        txtnvinculotne.BackColor = Color.LightGreen
        If Not txtnvinculotne.Text = "" Then
            txtnvinculotne.SelectionStart = 0
            txtnvinculotne.SelectionLength = Len(txtnvinculotne.Text)
        End If
    End Sub


    ''' <summary>
    ''' Sets non-numeric other-charge and freight values to 0 before SumarCompra totals the
    ''' purchase.
    ''' </summary>
    Sub RecalcularAll()
        If Not IsNumeric(txtotr.Text) Then txtotr.Text = 0
        If Not IsNumeric(txtflt.Text) Then txtflt.Text = 0
        Dim Aq As Short, tot As Double = 0
        For Aq = 0 To CShort(DbProductos.Rows.Count - 1)
        Next
        SumarCompra()
    End Sub


    Private Sub cmbcriterio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcriterio.SelectedIndexChanged
        ' Runs only while the combo has focus, so changes made from code do not trigger a new
        ' search.
        If Not cmbcriterio.Focused Then Exit Sub
        ' Maps the filter text to a code in lbl26: applied 1, partially applied 2, unapplied 0,
        ' and any other text 3. Example: "Aplicada parcialmente" gives 2, then Button7 runs the
        ' search.
        If cmbcriterio.Text = "Aplicada al Inventario" Then
            lbl26.Text = 1
        ElseIf cmbcriterio.Text = "Aplicada parcialmente" Then
            lbl26.Text = 2
        ElseIf cmbcriterio.Text = "Sin Aplicar al Inventario" Then
            lbl26.Text = 0
        Else
            lbl26.Text = 3
        End If
        Button7.PerformClick()
    End Sub

    Private Sub AplicarDeInmediatoAlInventarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicarDeInmediatoAlInventarioToolStripMenuItem.Click
        ' Needs at least one product line and a purchase number.
        If DbProductos.Rows.Count = 0 Then Exit Sub
        If lblcompran.Text = "" Then Exit Sub
        ' An applied status is accepted only when LimitarEdit is True, that is, when the purchase
        ' was reopened through Tledit_Click.
        If lblestaaplicada.Text = "Aplicada" Or lblestaaplicada.Text = "Aplicada parcialmente" Or lblestaaplicada.Text = "Aplicada parcialmente SE" Then
            If LimitarEdit = False Then
                MsgBox("¡Esta compra ya está aplicada!", MsgBoxStyle.Exclamation, "Imposible continuar")
                Exit Sub
            End If
        End If
        ' When purchases are set to apply at day end, immediate application is refused while the
        ' day status reads "Iniciado".
        If AplicarCompraalFinalizar = True And Main.lblestado.Text = "Iniciado" Then
            MsgBox("¡No puede Aplicar esta compra mientras el día este Iniciado!", MsgBoxStyle.Exclamation, "Aplicación no autorizada por estado del día")
            Exit Sub
        End If
        ' PreAplicado only triggers a notice; application still goes on.
        If PreAplicado Then MsgBox("¡Esta compra no incluirá existencias al inventario, ya que fue previamente cargada al ser recepcionada!", MsgBoxStyle.Information, "Las existencias no se incluirán en el inventario")
        ' Mode 0 applies immediately; the result decides which message is shown.
        If AplicarEstaCompraAqui(0) = False Then
            MsgBox("¡No se pudo aplicar la compra!", MsgBoxStyle.Exclamation, "Surgieron errores al aplicar la compra")
            Exit Sub
        Else
            MsgBox("¡Compra aplicada satisfactoriamente!", MsgBoxStyle.Information, "Compras")
        End If
    End Sub


    ''' <summary>
    ''' Deferred application: the document data is applied now and the products at day end.
    ''' </summary>
    Private Sub AplicarAutomaticamenteAlFinalizarElDíaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicarAutomaticamenteAlFinalizarElDíaToolStripMenuItem.Click
        If DbProductos.Rows.Count = 0 Then Exit Sub
        If lblcompran.Text = "" Then Exit Sub
        ' Unlike immediate application, every applied status is refused here, whatever LimitarEdit
        ' holds.
        If lblestaaplicada.Text = "Aplicada" Or lblestaaplicada.Text = "Aplicada parcialmente" Or lblestaaplicada.Text = "Aplicada parcialmente SE" Then
            MsgBox("¡Esta compra ya está aplicada!", MsgBoxStyle.Exclamation, "Imposible continuar")
            Exit Sub
        End If
        If LimitarEdit = True Then
            MsgBox("¡No esta autorizado para Aplicar esta compra!", MsgBoxStyle.Exclamation, "Imposible continuar")
            Exit Sub

        End If
        ' Deferral makes no sense once the day reads "Finalizado", so the user is sent to
        ' immediate application.
        If AplicarCompraalFinalizar = True And Main.lblestado.Text = "Finalizado" Then
            MsgBox("¡No puede usar esta opción si el día ya esta finalizado, Aplique inmediatamente!", MsgBoxStyle.Exclamation, "Aplicación no autorizada por estado del día")
            Exit Sub
        End If
        If PreAplicado Then MsgBox("¡Esta compra no incluirá existencias al inventario, ya que fue previamente cargada al ser recepcionada!", MsgBoxStyle.Information, "Las existencias no se incluirán en el inventario")
        MsgBox("Si aplica esta opción toda la información del documento se aplicará de inmediato pero los productos se aplicarán automaticamente al finalizar el día", MsgBoxStyle.Information, "Aplicación Retrasada de Compra")
        ' Mode 1 asks AplicarEstaCompraAqui for the deferred product application.
        If AplicarEstaCompraAqui(1) = False Then
            MsgBox("¡No se pudo aplicar la compra!", MsgBoxStyle.Exclamation, "Surgieron errores al aplicar la compra")
            Exit Sub
        Else
            MsgBox("¡Compra aplicada satisfactoriamente!", MsgBoxStyle.Information, "Compras")
        End If
    End Sub
End Class
