' Backs the expense-entry form: it checks whether a document number already exists for a supplier,
' starts a new or edit session, deletes an expense together with its supplier debt, keeps dates
' and payment condition in step, handles keyboard flow, sets up the form on load, renumbers
' references, and launches listings. btnaplica.Enabled is the shared "entry in progress" flag: the
' new, edit, delete and renumber handlers exit while it is set, and starting a new or edit session
' sets it. Crear tells later code whether the session is new (0) or an edit (1). The database
' helpers share the form-level MyData, MyCommand, MyAdapter and CoN, so each query opens CoN
' through ConectaLe and closes it with CN_Close before returning. LblCompran holds the reference
' of the selected expense.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Partial Public Class Gastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when lista_compras has a row with this document number for this supplier;
    ''' a failed connection or any query error also returns False, so callers cannot tell "not
    ''' found" from "could not check". A Nothing document number is searched as an empty string.
    ''' </summary>
    Private Function VerificarSiExisteoNoDocCompra(ByVal inlndoc As String, ByVal inlidprov As Integer) As Boolean
        ' Returning here skips the Try, which is fine because no connection was opened.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        'validacion
        Try
            ' A fresh table each call keeps rows left in the shared MyData by earlier queries from
            ' being counted.
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select buy_doc from lista_compras where buy_numerof='" & MySqlHelper.EscapeString(If(inlndoc, "")) & "' and buy_idprov=" & inlidprov & ";"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Myret As Boolean = False
            If MyData.Rows.Count > 0 Then Myret = True
            ' The shared connection is closed on both the success and the error path before
            ' returning.
            CN_Close(CoN)
            Return Myret
        Catch myerror As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same check as VerificarSiExisteoNoDocCompra, but against lista_gastos using gnumerof and
    ''' gidprov.
    ''' </summary>
    Private Function VerificarSiExisteoNoDocGasto(ByVal inlndoc As String, ByVal inlidprov As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        'validacion
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select gref from lista_gastos where gnumerof='" & MySqlHelper.EscapeString(If(inlndoc, "")) & "' and gidprov=" & inlidprov & ";"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim Myret As Boolean = False
            If MyData.Rows.Count > 0 Then Myret = True
            CN_Close(CoN)
            Return Myret
        Catch myerror As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Refuses to start while an entry is already open, then resets the form to defaults for a new
    ''' expense; Crear = 0 marks it as new, while Tledit_Click sets 1.
    ''' </summary>
    Private Sub Tlnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlnew.Click
        If btnaplica.Enabled = True Then Exit Sub

        Main.UpdateHeres()
        Crear = 0

        LIMPIAR_tODOS()
        RellenarIva(Iva1, Iva2, Iva3, 0)
        TabControl1.SelectTab(1)
        LockAll(True)
        cmbtipodoc.Text = TipoDocCompraGastosSTR(0)
        cmbcaracteristicas.Text = "Forma Libre"
        cmbcondicion.Text = "Contado"


        ' The rate is emptied and the currency reset to the local one before DeterminaElCambio
        ' runs, so the exchange setup starts from local-currency values.
        txttasacambio.Text = ""
        cmbtipomenda.Text = Mone.ToString


        DeterminaElCambio()
        btnfin.Enabled = True
        Button10.Enabled = True
        ' From here on, the guards at the top of the toolbar handlers block new, edit, delete and
        ' renumber until the entry is closed.
        btnaplica.Enabled = True
        ' CreateCgastosAuto runs only when ListadodeCuentas returns False.
        If Not ListadodeCuentas() Then
            CreateCgastosAuto()
        End If
        lbldoc1.Text = "Documento No fiscal"

        Label32.Text = "Total Gastos " & Mone.ToString
        Label31.Text = "Total Gastos " & Monex1.ToString
        chknodeducible.CheckState = CheckState.Unchecked

        TabControl2.SelectTab(0)
        Button10.Focus()
    End Sub
    ''' <summary>
    ''' Deletion runs in order: confirm, refuse if retentions or payments are linked, require
    ''' authorisation 33, delete the expense and its lbcompras rows, then remove the supplier debt
    ''' and any order-linked payments.
    ''' </summary>
    Private Sub tlkill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlkill.Click
        If btnaplica.Enabled = True Then Exit Sub
        If LblCompran.Text = "" Then Exit Sub
        ' The prompt reads columns 0 and 2 of row Slrow in Dbcompra, so Slrow must point at the
        ' selected expense.
        Dim mymsg As Short = MsgBox("¿Desea eliminar este Gasto / Servicio? " & vbCrLf & "Referencia: " & Me.Dbcompra.Item(0, Slrow).Value & " - Numero # " & Me.Dbcompra.Item(2, Slrow).Value, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Eliminar registro")
        If mymsg = vbNo Then Exit Sub
        ' Both link checks run before anything is deleted, so a blocked delete leaves the database
        ' unchanged.
        If VerificarSiHayRetencionesVinculadosaReferencia(Val(LblCompran.Text)) = True Then
            MsgBox("¡Este documento tiene Retenciones vinculadas, para editar el mismo primero debe eliminar todas las retenciones vinculadas!", MsgBoxStyle.Exclamation, "Documento con Pagos Realizados")
            Exit Sub
        End If
        If VerificarSiHayPagosVinculadosaReferencia(Val(LblCompran.Text)) = True Then
            MsgBox("¡Este documento tiene Pagos realizados, para editar el mismo primero debe eliminar los pagos realizados!", MsgBoxStyle.Exclamation, "Documento con Pagos Realizados")
            Exit Sub
        End If
        ' Seguro reports the authorisation result through HrespA.
        Seguro(33, "Eliminar Gastos aplicado")
        If HrespA = False Then Exit Sub
        If CrearVarios("DELETE FROM LISTA_GASTOS WHERE GREF=" & Val(LblCompran.Text), 0) = True Then
            ' The lbcompras rows are removed only after the expense row was deleted; the result of
            ' this second delete is not checked.
            CrearVarios("delete from lbcompras where lbref=" & Val(LblCompran.Text), 1)
            MsgBox("¡Gasto eliminado satisfactoriamente!", MsgBoxStyle.Information, "Gastos y Servicios")

            ' The array must have at least two items: the first is passed to BorraDeudaSupplier,
            ' and the second is narrowed to Byte.
            Dim Myinfo() As Integer = DevIDCreditoSupplierAndMoneda(Val(txtidprov.Text), Val(LblCompran.Text))
            If Myinfo.Length > 1 Then
                Dim mymodo1 As Integer = Myinfo(0)
                Dim mymodo2 As Byte = Myinfo(1)
                If BorraDeudaSupplier(mymodo1) = True Then
                    ' Order-linked payments are removed only when the debt was deleted and
                    ' LblPedidoE holds a positive order number; the document type in the combo is
                    ' converted to the debt type code first.
                    If Val(LblPedidoE.Text) > 0 Then
                        Dim Mymod3 As Byte = ConvertTipoDocForDeuda(TipoDocCompraGastosINT(cmbtipodoc.Text))
                        Inst_Borrar_TodoslosPagosVinculadosPedido(Val(LblPedidoE.Text), Mymod3)
                    End If
                    MsgBox("¡Deuda pediente eliminada satisfactoriamente!", MsgBoxStyle.Information, "Cuentas por pagar")
                End If
            End If
        End If
        ' The grid is reloaded and the form cleared once the delete has been attempted, whether or
        ' not it succeeded.
        CargarGastos(date1.Text, date2.Text, cmbmoving.Text)
        TabControl1.SelectTab(0)
        LIMPIAR_tODOS()
    End Sub
    ''' <summary>
    ''' With a cash condition (code 0), the due date follows the emission date; otherwise it is
    ''' enabled. The application date follows the emission date only when their month numbers match:
    ''' application 15 March and emission moved to 20 March gives 20 March, but emission moved to 2
    ''' April leaves 15 March. The years are not compared.
    ''' </summary>
    Private Sub Txtemite_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdateemite.ValueChanged
        If LoDevConditionINT(cmbcondicion.Text) = 0 Then
            txtdatevence.Value = txtdateemite.Value
        Else
            txtdatevence.Enabled = True
        End If
        If txtdateaplica.Value.Month = txtdateemite.Value.Month Then
            txtdateaplica.Value = txtdateemite.Value
        End If
    End Sub
    ''' <summary>
    ''' Leaving the number, control or txtna fields re-runs PreparaTipoDoc so the document-type
    ''' setup reflects the new values.
    ''' </summary>
    Private Sub Txtnumfac_LostFocus(sender As Object, e As System.EventArgs) Handles txtnumfac.LostFocus
        PreparaTipoDoc()
    End Sub
    Private Sub Txtcontrol_LostFocus(sender As Object, e As System.EventArgs) Handles txtcontrol.LostFocus
        PreparaTipoDoc()
    End Sub
    Private Sub Txtna_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtna.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter skips the linked-document field when it is disabled.
            If txtnvinculotne.Enabled = True Then txtnvinculotne.Focus() Else txtdateemite.Focus()
        End If
    End Sub

    Private Sub Txtnvinculotne_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnvinculotne.KeyPress
        If e.KeyChar = Chr(13) Then txtdateemite.Focus()
    End Sub
    Private Sub Txtna_LostFocus(sender As Object, e As System.EventArgs) Handles txtna.LostFocus
        PreparaTipoDoc()

    End Sub
    ''' <summary>
    ''' Wired to cmbgastos: Enter moves to the description, and the character of every other key is
    ''' overwritten so typing does not edit the account text.
    ''' </summary>
    Private Sub cmbestado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbgastos.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
                txtdescribo.Focus()
                Exit Sub
            Case Else
                e.KeyChar = ""
        End Select
    End Sub
    Private Sub cmbgastos_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbgastos.SelectedIndexChanged
        ' The Focused guard ignores changes made by code, so only a user selection can open the
        ' dialog.
        If cmbgastos.Focused = False Then Exit Sub
        ' Choosing this special entry clears the text and opens CuentaCont modally instead of
        ' selecting an account.
        If cmbgastos.Text = "¡Personalizar la Cuenta!" Then
            cmbgastos.Text = ""
            CuentaCont.Text = "Listado de Cuentas y Gastos Empresariales"
            CuentaCont.ShowDialog()

        End If
    End Sub
    Private Sub Txtdescribo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescribo.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter goes to the first taxable base when it is editable, or otherwise to the exempt
            ' amount.
            If txtbase1.ReadOnly = False Then txtbase1.Focus() Else txtexento.Focus()
        End If
    End Sub
    Private Sub cmbcaracteristicas_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcaracteristicas.KeyPress
        If e.KeyChar = Chr(13) Then cmbcondicion.Focus()
    End Sub
    Private Sub cmbcaracteristicas_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbcaracteristicas.SelectedIndexChanged
        ' Only user changes re-run PreparaTipoDoc, not values set by code while loading or
        ' clearing.
        If cmbcaracteristicas.Focused = False Then Exit Sub
        PreparaTipoDoc()
    End Sub
    ''' <summary>
    ''' Renumbers every expense whose gref is above the current "f" sequence value, lowest gref
    ''' first, giving each the next number from AumentarNumbers("f"c), so no new number meets a
    ''' gref not yet renumbered. It needs authorisation 107
    ''' and no entry in progress, and it empties the grid without reloading it.
    ''' </summary>
    Private Sub EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles EjecutarUnaVerificaciónDeReferenciasToolStripMenuItem.Click
        If btnaplica.Enabled = True Then Exit Sub
        Dim mymsg As Short = MsgBox("¿Desea ejecutar esta función de ajuste Referencias incorrectas?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Ajustar registros")
        If mymsg = vbNo Then Exit Sub

        HrespA = False
        Seguro(107, "Ajuste de registro de referencias")
        If HrespA = False Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The starting point is the current value of the "f" sequence; only references above it
        ' are renumbered.
        Dim mymin As Integer = Val(LoadSecuencial_Numbers("f"c))
        Try
            MyCommand.CommandText = "select gref from lista_gastos where gref > " & mymin & " order by gref;"
            MyAdapter.SelectCommand = MyCommand
            pb1.Value = 0
            MyAdapter.Fill(MyData)
            ' The grid is emptied here and is not refilled by this handler.
            Dbcompra.Rows.Clear()
            pb1.Maximum = MyData.Rows.Count


            Dim Myfaltantes As Integer = 0

            If MyData.Rows.Count > 0 Then
                ' The array has one more slot than there are rows. With 3 rows, indices run 0 to
                ' 3, and the second loop (0 to UBound - 1 = 2) visits exactly the three filled
                ' slots.
                Dim MyArray(MyData.Rows.Count) As String
                Dim xx As Integer
                Dim nn As Integer = MyData.Rows.Count - 1
                For xx = 0 To nn
                    MyArray(xx) = MyData.Rows(xx).Item("gref").ToString
                    pb1.Value = xx
                Next
                Refresh()
                pb1.Value = 0
                ' UBound equals the row count here, so the bar's maximum matches the number of
                ' updates.
                pb1.Maximum = UBound(MyArray)

                xx = 0
                For xx = 0 To UBound(MyArray) - 1
                    pb1.Value = xx
                    If MyArray(xx) <> "" Then
                        ' AumentarNumbers is called while building the statement, so the sequence
                        ' advances for each visited row even if the update then fails; only
                        ' successful updates are counted.
                        If CrearVarios("Update LISTA_GASTOS Set gref ='" & AumentarNumbers("f"c) & "' WHERE GREF='" & MyArray(xx) & "';", 1) = True Then
                            Myfaltantes += 1
                        End If
                    End If
                Next
                pb1.Value = 0
            End If
            CN_Close(CoN)
            ' If nothing was updated, the handler finishes without a message.
            If Myfaltantes > 0 Then MsgBox("¡Se ajustaron " & Myfaltantes & " Satisfactoriamente!", MsgBoxStyle.Information, "Gastos y Servicios")
        Catch myerror As Exception
            CN_Close(CoN)
            MsgBox("¡Error al ajustar las referencias: " & myerror.Message & "!", MsgBoxStyle.Critical, "Gastos y Servicios")
        End Try

    End Sub
    Private Sub PictureBox2_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBox2.MouseHover
        ' The tooltip is rebuilt on every hover; the text, title and icon are all set here.
        Dim TipTag As String = "Indica la fecha de aplicación del Documento en el libro de Compras"
        tpl1.SetToolTip(PictureBox2, TipTag)
        tpl1.ToolTipTitle = "Fecha de Registro"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub
    Private Sub cmbtipodoc_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtipodoc.KeyPress
        If e.KeyChar = Chr(13) Then cmbcaracteristicas.Focus()
    End Sub

    Private Sub cmbtipodoc_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbtipodoc.SelectedIndexChanged
        If cmbtipodoc.Focused = False Then Exit Sub
        PreparaTipoDoc()
    End Sub

    Private Sub cmbcondicion_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcondicion.KeyPress
        If e.KeyChar = Chr(13) Then txtnumfac.Focus()

    End Sub

    Private Sub cmbcondicion_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbcondicion.SelectedIndexChanged
        If cmbcondicion.Focused = False Then Exit Sub
        PreparaCondicion()
    End Sub
    ''' <summary>
    ''' Credit (code 1) enables the due date; any other code copies the emission date into it and
    ''' locks it.
    ''' </summary>
    Private Sub PreparaCondicion()
        If LoDevConditionINT(cmbcondicion.Text) = 1 Then
            'credito
            txtdatevence.Enabled = True
        Else
            '00: contado
            txtdatevence.Value = txtdateemite.Value
            txtdatevence.Enabled = False
        End If
    End Sub
    Private Sub cmbtipomenda_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtipomenda.KeyPress
        If e.KeyChar = Chr(13) Then txttasacambio.Focus()
    End Sub
    Private Sub cmbtipomenda_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbtipomenda.SelectedIndexChanged
        If cmbtipomenda.Focused = True Then DeterminaElCambio()
    End Sub

    Private Sub Txttasacambio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txttasacambio.KeyPress
        ' A '.' or ',' is first passed through Cambiadecimales; then only digits, backspace, Enter
        ' and the two separators are kept.
        If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter moves on to the expense account after filtering.
        If e.KeyChar = Chr(13) Then cmbgastos.Focus()
    End Sub

    Private Sub Txttasacambio_LostFocus(sender As Object, e As System.EventArgs) Handles txttasacambio.LostFocus
        ' Non-numeric text is replaced by 0, so DeterminaElCambio always receives a number.
        If IsNumeric(txttasacambio.Text) = False Then txttasacambio.Text = 0
        If txttasacambio.ReadOnly = False Then txttasacambio.BackColor = System.Drawing.SystemColors.Window
        DeterminaElCambio()

    End Sub

    Private Sub Txttasacambio_GotFocus(sender As Object, e As System.EventArgs) Handles txttasacambio.GotFocus
        ' The whole text is selected on entry so typing replaces the old rate, and an editable
        ' field turns green until LostFocus restores the colour.
        If txttasacambio.Text <> "" Then

            txttasacambio.SelectionStart = 0
            txttasacambio.SelectionLength = Len(txttasacambio.Text) 'Select The Text

        End If
        If txttasacambio.ReadOnly = False Then txttasacambio.BackColor = Color.LightGreen

    End Sub

    Private Sub Txttasacambio_TextChanged(sender As Object, e As System.EventArgs) Handles txttasacambio.TextChanged
        ' Totals are recalculated only while the user types in the field, not when code sets the
        ' rate.
        If txttasacambio.Focused = False Then Exit Sub
        Sumarcompra()
    End Sub

    ''' <summary>
    ''' Starts an edit session (Crear = 1) for the selected expense. A credit expense that already
    ''' has payments cannot be edited; any other condition with payments asks for confirmation,
    ''' since previous payments are not adjusted.
    ''' </summary>
    Private Sub Tledit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tledit.Click

        If btnaplica.Enabled = True Then Exit Sub
        If LblCompran.Text = "" Then Exit Sub

        Main.UpdateHeres()
        Crear = 1

        ' lblpagadodeuda must contain numeric text, because CDbl throws on anything else.
        If CDbl(lblpagadodeuda.Text) > 0 Then
            If LoDevConditionINT(cmbcondicion.Text) = 1 Then
                MsgBox("¡No puede editar un gasto a crédito si ya ha recibido pagos o abonos previos!", MsgBoxStyle.Exclamation, "Gasto modificado previamente")
                Exit Sub
            Else
                Dim mymsg As Short = MsgBox("Los gastos de Contado o Credito pudiesen tener pagos y abonos previos, si modifica este gasto no se modificaran los pagos o movimientos previos del mismo, ¿desea continuar a pesar de la advertencia?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Gasto a eliminar con posible pago previo")
                If mymsg = vbNo Then Exit Sub
            End If
        End If
        TabControl1.SelectTab(1)
        LockAll(True)
        btnfin.Enabled = True
        Button10.Enabled = True
        btnaplica.Enabled = True
        PreparaTipoDoc()
        Verificar_legal()
        ' The Tag records whether chkentra was checked when editing began ("SI"), so later code
        ' can compare it with the final state.
        If chkentra.CheckState = CheckState.Checked Then chkentra.Tag = "SI" Else chkentra.Tag = ""


        If Not ListadodeCuentas() Then
            CreateCgastosAuto()
        End If
        Button10.Focus()
    End Sub
    ''' <summary>
    ''' Prepares the form: fills the currency, document-type, characteristic and condition lists,
    ''' sets labels, loads the current month's expenses, and opens a specific record when Tag holds
    ''' a non-zero number.
    ''' </summary>
    Private Sub gastos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblopcione.BackColor = MyColorDordaBex
        Label28.BackColor = MyColorDordaBex


        Main.UpdateHeres()
        InicioInforme()
        date1.Text = CDate(EformatTime(Main.LblFecaja.Text))

        RellenarIva(Iva1, Iva2, Iva3, 0)


        cmbtipomenda.Items.Clear()
        cmbtipomenda.Items.Add(Mone.ToString)
        ' A foreign currency is offered only when its name is not empty.
        If Monex1.ToString <> "" Then cmbtipomenda.Items.Add(Monex1.ToString)
        If Monex2.ToString <> "" Then cmbtipomenda.Items.Add(Monex2.ToString)
        cmbtipomenda.Text = Mone.ToString

        lblformat.Text = Mone.ToString
        Label153.Text = Mone.ToString
        Label11.Text = Mone.ToString
        ' An empty reference makes the edit and delete handlers exit until a record is selected.
        LblCompran.Text = ""

        Label34.Text = IDpais.ToString
        label48.Text = "Total Gasto " & Mone.ToString
        Label32.Text = "Total Gastos " & Mone.ToString
        Label31.Text = "Total Gastos " & Monex1.ToString

        Label46.Text = "Total General"

        tl1.Text = ""
        pb1.Value = 0

        Label42.Text = DevTaxNameSTR(5)
        Label44.Text = ""
        ' The IGTF total label is shown only for country code 862; for other codes it stays blank.
        If MyCodeCountry = 862 Then
            Label44.Text = "Total IGTF"
        End If


        ' Types are added in the order 0, 1, 4, 5, 2, 3, so from the third item on, the list
        ' position differs from the type code. The selection is read by its text.
        cmbtipodoc.Items.Clear()
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(0))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(1))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(4))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(5))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(2))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(3))
        cmbcaracteristicas.Items.Clear()
        cmbcaracteristicas.Items.Add(DevolverCaracteristicasSTR(0))
        cmbcaracteristicas.Items.Add(DevolverCaracteristicasSTR(1))
        cmbcaracteristicas.Items.Add(DevolverCaracteristicasSTR(2))
        cmbcaracteristicas.Text = DevolverCaracteristicasSTR(0)
        date1.Text = Main.LblFecaja.Text
        date2.Text = Main.LblFecaja.Text
        cmbcondicion.Items.Clear()
        cmbcondicion.Items.Add("Contado")
        cmbcondicion.Items.Add("Crédito")
        cmbcondicion.Text = "Contado"
        lblDefinition.Text = DevMonedaSTR(CuentasEnDivisasShort)
        cmbmoving.Text = "MES ACTUAL"
        CargarGastos(date1.Text, date2.Text, "MES ACTUAL")
        ListadodeCuentasAqui()

        cmbtiposall.Text = "0 - Todos"

        LockControlsbyIva()

        Me.Location = New Point(4, 6)

        ' A numeric Tag opens that expense directly; the Tag is cleared only when
        ' MontarCompraVisual succeeds, so a failed load keeps it.
        If Val(Me.Tag) <> 0 Then
            Dim myopc As Boolean = MontarCompraVisual(CStr(Val(Me.Tag)))
            If myopc = False Then Exit Sub
            Me.Tag = ""
        End If
    End Sub
    Private Sub TodasToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles TodasToolStripMenuItem.Click
        ' These menu items only set the filter label text that other code reads.
        lblpordonde.Text = "Todos"
    End Sub
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click

        lblpordonde.Text = "No fiscales"
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As System.EventArgs) Handles ToolStripMenuItem4.Click

        lblpordonde.Text = "Fiscales"
    End Sub
    Private Sub ListadoGeneralToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ListadoGeneralToolStripMenuItem.Click
        ' Prints only when the grid has rows.
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)
    End Sub

    Private Sub ListadTotalizadoPorRubroToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ListadTotalizadoPorRubroToolStripMenuItem.Click
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        If cmbtiposall.Text <> "0 - Todos" Then cmbtiposall.Text = "0 - Todos"

        If PreparaCosas(date1.Text, date2.Text, cmbmoving.Text) = True Then Imprimirtodos(1, True)
    End Sub
End Class
