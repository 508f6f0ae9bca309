' Reverses the stock effect of a loaded purchase or credit note and loads a stored purchase into
' the form for viewing or editing. It also wires the grid, date and menu events around that
' loading and recalculates local cost and history totals. Des_aplicarTe walks the DbProductos grid
' and uses column 57 of each row as a per-row "done" mark, so calling it again only retries rows
' not yet reversed. Loading flows from Laccion1 to MontarCompraVisual, then to RellenarCompra,
' LlamaListas and AbrirComprafile, and finally to status-driven enabling of the toolbar and menus.
' The slrow and slrow1 fields carry the selected grid rows between the event handlers.
Imports Selvitix.ModMain
Imports System.Data.OleDb
Imports System.Threading
Imports Selvitix.PublicVarsSys
Partial Public Class compraspro
    Inherits Form

    ''' <summary>
    ''' Returns True only when every eligible row was reversed without a failed stock call. A sopla
    ''' of 0 takes the purchase path and any other value takes the credit-note path. Failures are
    ''' counted, and that row's column 57 is set to "NO". An exception ends the loop, resets the bar
    ''' and returns False, and rows already reversed keep their "OK" mark.
    ''' </summary>
    Function Des_aplicarTe(Optional sopla As Short = 0) As Boolean
        Dim recorrido As Integer
        Dim erroressilencianoscopion As Integer
        Dim stocka As New Stock
        Try
            ' Row indexes run from 0 to Count-1, so the bar reaches Maximum-1 at most before it is
            ' reset to 0 after the loop.
            pb1.Maximum = DbProductos.Rows.Count
            For recorrido = 0 To DbProductos.Rows.Count - 1
                If sopla = 0 Then
                    ' Only rows with column 56 equal to "OK" and column 57 not yet "OK" are
                    ' processed. Rows left at "NO" by an earlier failed run are therefore retried,
                    ' while reversed rows are skipped. Any CDbl below that meets an empty or
                    ' non-numeric cell throws and jumps to the Catch.
                    If DbProductos.Item(56, recorrido).Value = "OK" And DbProductos.Item(57, recorrido).Value <> "OK" Then
                        ' The purchase path sends the last two arguments as 1 and 0, and labels
                        ' the movement with the supplier name cut to 30 characters.
                        If stocka.Set_IncluirExcluirExistProducts(CStr(DbProductos.Item(2, recorrido).Value),
                                                                      CDbl(DbProductos.Item(1, recorrido).Value),
                                                                      CDbl(DbProductos.Item(35, recorrido).Value),
                                                                      CDbl(DbProductos.Item(6, recorrido).Value),
                                                                      CDbl(DbProductos.Item(28, recorrido).Value),
                                                                      CDbl(DbProductos.Item(29, recorrido).Value),
                                                                      CDbl(DbProductos.Item(30, recorrido).Value),
                                                                      CDbl(DbProductos.Item(31, recorrido).Value),
                                                                      CDbl(DbProductos.Item(48, recorrido).Value),
                                                                      CDbl(DbProductos.Item(49, recorrido).Value),
                                                                      CDbl(DbProductos.Item(50, recorrido).Value),
                                                                      CDbl(DbProductos.Item(51, recorrido).Value),
                                                                      CDbl(DbProductos.Item(52, recorrido).Value),
                                                                      CDbl(DbProductos.Item(53, recorrido).Value),
                                                                      CDbl(DbProductos.Item(54, recorrido).Value),
                                                                      "Anular Compra a: " & Strings.Left(txtprov.Text, 30), txtnumfac.Text, 1, 0) Then
                            ' The row is marked reversed as soon as its stock is, so a later step
                            ' that throws does not leave it to be reversed again.
                            DbProductos.Item(57, recorrido).Value = "OK"

                            'Las compras de lotes se quitan y si los lotes estan establecidos en la compra se remueven tambien.
                            If DbProductos.Item(37, recorrido).Value <> "" And DbProductos.Item(38, recorrido).Value <> "" Then
                                'Aqui voy a quitar el lote
                                stocka.Set_RemoveIrrlevantLotes(DbProductos.Item(2, recorrido).Value, DbProductos.Item(37, recorrido).Value, DbProductos.Item(38, recorrido).Value,
                                                        DbProductos.Item(35, recorrido).Value, DbProductos.Item(41, recorrido).Value,
                                                        CDbl(DbProductos.Item(28, recorrido).Value), CDbl(DbProductos.Item(29, recorrido).Value), CDbl(DbProductos.Item(30, recorrido).Value), CDbl(DbProductos.Item(31, recorrido).Value), CDbl(DbProductos.Item(48, recorrido).Value), CDbl(DbProductos.Item(49, recorrido).Value), CDbl(DbProductos.Item(50, recorrido).Value), CDbl(DbProductos.Item(51, recorrido).Value), CDbl(DbProductos.Item(52, recorrido).Value), CDbl(DbProductos.Item(53, recorrido).Value), CDbl(DbProductos.Item(54, recorrido).Value))
                            End If
                            If DbProductos.Item(39, recorrido).Value <> "" And DbProductos.Item(40, recorrido).Value <> "" Then
                            End If
                            ' Logs the inventory change with movement code 2. The quantity is
                            ' column 1 times column 35, so a row with 4 in column 1 and 12 in
                            ' column 35 reports 48. The currency id comes from column 20 through
                            ' DevMonedaID.
                            InformaAlModificarInventario(Main.LblFecaja.Text, 2, DbProductos.Item(2, recorrido).Value, DbProductos.Item(3, recorrido).Value, CDbl(DbProductos.Item(1, recorrido).Value) * CDbl(DbProductos.Item(35, recorrido).Value), CDbl(DbProductos.Item(10, recorrido).Value), DbProductos.Item(6, recorrido).Value, Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Anulación de Compra # " & txtnumfac.Text & " " & Strings.Left(txtprov.Text, 20), UsuarioEnMemoriaTemporal, YoSoy, False, CShort(DevMonedaID(DbProductos.Item(20, recorrido).Value)))
                        Else
                            ' The stock call returned False. The row is counted for the final
                            ' warning and marked "NO" so a later call picks it up again.
                            erroressilencianoscopion = erroressilencianoscopion + 1
                            DbProductos.Item(57, recorrido).Value = "NO"
                        End If
                    End If
                Else
                    ' Same eligibility rule as the purchase path; only the stock arguments, the
                    ' lot action and the log code differ.
                    If DbProductos.Item(56, recorrido).Value = "OK" And DbProductos.Item(57, recorrido).Value <> "OK" Then
                        ' The credit-note path sends 0 and the number in lblcompran; Val turns a
                        ' blank or non-numeric label into 0.
                        If stocka.Set_IncluirExcluirExistProducts(CStr(DbProductos.Item(2, recorrido).Value),
                                                                      CDbl(DbProductos.Item(1, recorrido).Value),
                                                                      CDbl(DbProductos.Item(35, recorrido).Value),
                                                                      CDbl(DbProductos.Item(6, recorrido).Value),
                                                                      CDbl(DbProductos.Item(28, recorrido).Value),
                                                                      CDbl(DbProductos.Item(29, recorrido).Value),
                                                                      CDbl(DbProductos.Item(30, recorrido).Value),
                                                                      CDbl(DbProductos.Item(31, recorrido).Value),
                                                                      CDbl(DbProductos.Item(48, recorrido).Value),
                                                                      CDbl(DbProductos.Item(49, recorrido).Value),
                                                                      CDbl(DbProductos.Item(50, recorrido).Value),
                                                                      CDbl(DbProductos.Item(51, recorrido).Value),
                                                                      CDbl(DbProductos.Item(52, recorrido).Value),
                                                                      CDbl(DbProductos.Item(53, recorrido).Value),
                                                                      CDbl(DbProductos.Item(54, recorrido).Value),
                                                                      "Anular Nota de Credito Anterior: " & Strings.Left(txtprov.Text, 30), txtnumfac.Text, 0, CInt(Val(lblcompran.Text))) Then
                            DbProductos.Item(57, recorrido).Value = "OK"

                            'Las Notas de Credito de lotes se quitan y si los lotes estan establecidos en la compra se remueven tambien.
                            If DbProductos.Item(37, recorrido).Value <> "" And DbProductos.Item(38, recorrido).Value <> "" Then
                                'Aqui voy a agregar el lote
                                stocka.Set_AddIrrlevantLotes(DbProductos.Item(2, recorrido).Value, DbProductos.Item(37, recorrido).Value, DbProductos.Item(38, recorrido).Value,
                                                             DbProductos.Item(35, recorrido).Value, DbProductos.Item(41, recorrido).Value,
                                                             CDbl(DbProductos.Item(28, recorrido).Value), CDbl(DbProductos.Item(29, recorrido).Value), CDbl(DbProductos.Item(30, recorrido).Value), CDbl(DbProductos.Item(31, recorrido).Value),
                                                             CDbl(DbProductos.Item(48, recorrido).Value), CDbl(DbProductos.Item(49, recorrido).Value), CDbl(DbProductos.Item(50, recorrido).Value), CDbl(DbProductos.Item(51, recorrido).Value), CDbl(DbProductos.Item(52, recorrido).Value), CDbl(DbProductos.Item(53, recorrido).Value), CDbl(DbProductos.Item(54, recorrido).Value))
                            End If
                            ' Logged with movement code 0 instead of 2, using the same quantity
                            ' product as the purchase path.
                            InformaAlModificarInventario(Main.LblFecaja.Text, 0, DbProductos.Item(2, recorrido).Value, DbProductos.Item(3, recorrido).Value, CDbl(DbProductos.Item(1, recorrido).Value) * CDbl(DbProductos.Item(35, recorrido).Value), CDbl(DbProductos.Item(10, recorrido).Value), DbProductos.Item(6, recorrido).Value, Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Anulación de Nota de Crédito # " & txtnumfac.Text & " " & Strings.Left(txtprov.Text, 20), UsuarioEnMemoriaTemporal, YoSoy, False, CShort(DevMonedaID(DbProductos.Item(20, recorrido).Value)))
                        Else
                            erroressilencianoscopion = erroressilencianoscopion + 1
                            DbProductos.Item(57, recorrido).Value = "NO"
                        End If
                    End If
                End If
                ' Each row also adds a 100 ms pause, so a 50-row grid takes at least about 5
                ' seconds on this thread.
                pb1.Value = recorrido
                Thread.Sleep(100)
            Next
            Dim CuandoPasa As Boolean = False
            ' Any failed row makes the result False and shows the count. The loop never stops
            ' early on a False stock call, so the count covers the whole grid.
            If erroressilencianoscopion > 0 Then
                MsgBox("¡Surgieron " & erroressilencianoscopion & " errores al Eliminar los productos de la compra, por favor verifique la integridad de la misma e intente de nuevo, solo se incluiran los productos pendientes", MsgBoxStyle.Exclamation, "Errores al aplicar la compra")
            Else
                CuandoPasa = True
            End If
            pb1.Value = 0
            Return CuandoPasa
        Catch ex As Exception
            ' Err.Number is read from the VB error object that the Catch fills, and shown before
            ' the exception text.
            MsgBox(Err.Number & " " & ex.Message)
            pb1.Value = 0
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes any open supplier form before reopening it, so the dialog starts fresh. lblaccion is
    ''' set to 1 before ShowDialog so the form can read it while it loads.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        Try
            If FormIsOpenYet("proveedor") Then
                proveedor.Close()
                proveedor.Dispose()
            End If
            cmbtipodoc.Focus()
            proveedor.lblaccion.Text = 1
            proveedor.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Records the grid's current row in slrow, which Laccion1 later reads. The row-count check
    ''' keeps CurrentRow from being read on an empty grid.
    ''' </summary>
    Private Sub Dbcompra_KeyUp(sender As Object, e As KeyEventArgs) Handles Dbcompra.KeyUp
        If Dbcompra.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = Dbcompra.CurrentRow.Index
    End Sub

    Private Sub Dbcompra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Dbcompra.KeyPress
        If Dbcompra.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Enter loads the purchase at slrow, which is the row last recorded by Click or KeyUp.
        If e.KeyChar = Chr(13) Then
            Laccion1()
        End If
    End Sub

    Private Sub dbcompra_Click(sender As Object, e As EventArgs) Handles Dbcompra.Click
        If Dbcompra.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = Dbcompra.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' A double click raises Click first, so slrow already points at the clicked row when Laccion1
    ''' runs.
    ''' </summary>
    Private Sub dbcompra_DoubleClick(sender As Object, e As EventArgs) Handles Dbcompra.DoubleClick
        If Dbcompra.Rows.Count = 0 Then
            Exit Sub
        End If

        Laccion1()
    End Sub

    ''' <summary>
    ''' Refuses to load another purchase while tlsalvar is enabled, so an edit in progress is not
    ''' overwritten. The key passed on is column 5 of the slrow row, upper-cased.
    ''' </summary>
    Private Sub Laccion1()
        If tlsalvar.Enabled = True Then
            MsgBox("¡Se esta ejecutando una compra en este momento!", MsgBoxStyle.Exclamation, "Compras")
            Exit Sub
        End If
        If MontarCompraVisual(Dbcompra.Item(5, slrow).Value.ToString.ToUpper) = False Then

            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when RellenarCompra fails. A missing products file still returns True,
    ''' with editing options switched off. All delete options are enabled first and then narrowed by
    ''' the product-file result and the status label, so the later branches decide the final state.
    ''' </summary>
    Public Function MontarCompraVisual(ncodelin As String) As Boolean
        If RellenarCompra(ncodelin) = False Then
            Return False
        End If

        LlamaListas()
        chktipoprod.CheckState = CheckState.Checked
        Label56.Text = "Total Unidades"


        tlkill.Enabled = True
        tledit.Enabled = True
        EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = True
        EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = True
        EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Enabled = True

        ' When the products cannot be opened, edondition becomes True. The message is skipped
        ' while inAnonimusMode is set, but the editing options are still disabled.
        If AbrirComprafile(ncodelin) = False Then

            If inAnonimusMode = False Then
                MsgBox("¡No se encuentran los productos de esta compra!", MsgBoxStyle.Exclamation, "Soporte de compras no disponible")
            End If
            EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = False
            tledit.Enabled = False
            edondition = True
        Else
            edondition = False
            Siloca()
        End If


        TlSeePayWay.Enabled = False
        ' "Aplicada" locks the products and allows deleting with or without stock removal.
        ' "Aplicada parcialmente" locks them too but leaves only deletion without stock removal.
        If lblestaaplicada.Text = "Aplicada" Then
            LockProdts(True)
            TabControl1.SelectTab(1)
            TabC2.SelectTab(2)
            EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Enabled = False

            tlaplicar.Enabled = False
            TlSeePayWay.Enabled = True
        ElseIf lblestaaplicada.Text = "Aplicada parcialmente" Then
            LockProdts(True)
            TabControl1.SelectTab(1)
            TabC2.SelectTab(2)
            EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = False
            EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Enabled = False

            tlaplicar.Enabled = False
            TlSeePayWay.Enabled = True
        Else
            EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = False
            EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = False
            tlaplicar.Enabled = True
            TabControl1.SelectTab(1)
            tlaplicar.Enabled = True
        End If
        If alertarFalla = True Then
            MsgBox("¡Esta compra presenta algunos productos con errores al aplicar!", MsgBoxStyle.Exclamation, "Compra con errores")
        End If
        ' Totals are recomputed last, after the lists, products and status have been loaded.
        SumarValorLocal()
        SumarCompra()
        Return True
    End Function

    ''' <summary>
    ''' The unit and price-mode lists are cleared before filling, so repeated loads do not duplicate
    ''' entries. The exchange and import sums are recalculated only when LoDevAmbitoINT returns 1
    ''' for the selected scope.
    ''' </summary>
    Public Sub LlamaListas()
        Dev_Tax_ListAdd(cmbivacompra)
        cmbivacompra.Text = DevTaxNameSTR(1)
        cmbunidas.Items.Clear()
        cmbunidas.Items.Add("UNIDAD")
        cmbunidas.Items.Add("BULTO")
        cmbunidas.Items.Add("CAJA")
        cmbunidas.Items.Add("EMPAQUE")
        cmbunidas.Items.Add("PAQUETE")
        cmbunidas.Text = "UNIDAD"

        cmbmelocambia.Items.Clear()
        cmbmelocambia.Items.Add("Definiendo el Porcentaje de Ganancia")
        cmbmelocambia.Items.Add("Estableciendo el Precio Manualmente")
        cmbmelocambia.Text = "Definiendo el Porcentaje de Ganancia"


        If LoDevAmbitoINT(cmbambito.Text) = 1 Then
            DeterminaElCambio()
            sumarImporta()
        End If

    End Sub

    Private Sub db3_Click(sender As Object, e As EventArgs) Handles DbProductos.Click
        If DbProductos.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow1 = DbProductos.CurrentRow.Index
        ActivaBotoneseditandkill()
    End Sub

    Private Sub Db3_KeyUp(sender As Object, e As KeyEventArgs) Handles DbProductos.KeyUp
        If DbProductos.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow1 = DbProductos.CurrentRow.Index
        ActivaBotoneseditandkill()
    End Sub

    ''' <summary>
    ''' Only turns the item edit and remove buttons on, and only while tlsalvar is enabled. Nothing
    ''' here turns them off.
    ''' </summary>
    Private Sub ActivaBotoneseditandkill()
        If DbProductos.Rows.Count = 0 Then
            Exit Sub
        End If
        If tlsalvar.Enabled = True Then
            tlremoveitem.Enabled = True
            tledititem.Enabled = True
        End If
    End Sub

    Private Sub BuscarProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarProductosToolStripMenuItem.Click
        ' The menu item follows Button2's enabled state, so it cannot start a search the button
        ' itself would not allow.
        If Not Button2.Enabled Then Exit Sub
        Button2.PerformClick()
    End Sub

    Private Sub VistaPreviaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VistaPreviaToolStripMenuItem.Click
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, False)
    End Sub

    Private Sub Txtvence_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdatevence.KeyPress
        If e.KeyChar = Chr(13) Then
            txtdateaplica.Focus()
        End If
    End Sub

    Private Sub Txtemite_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdateemite.KeyPress
        If e.KeyChar = Chr(13) Then
            ' With condition 0, the due date copies the emission date and focus skips straight to
            ' the application date.
            If LoDevConditionINT(cmbcondicion.Text) = 0 Then
                txtdatevence.Value = txtdateemite.Value
                txtdateaplica.Focus()
            Else
                txtdatevence.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' On leaving the emission date, condition 0 copies it into the due date through EformatTime
    ''' and CDate. Any other condition just enables the due-date field.
    ''' </summary>
    Private Sub Txtemite_LostFocus(sender As Object, e As EventArgs) Handles txtdateemite.LostFocus
        If LoDevConditionINT(cmbcondicion.Text) = 0 Then
            txtdatevence.Text = CDate(EformatTime(txtdateemite.Text))
        Else
            txtdatevence.Enabled = True
        End If
    End Sub

    Private Sub Txtemite_ValueChanged(sender As Object, e As EventArgs) Handles txtdateemite.ValueChanged
        If (LoDevConditionINT(cmbcondicion.Text) = 0) Then
            txtdatevence.Value = txtdateemite.Value
        Else
            txtdatevence.Enabled = True
        End If
        ' Only the month numbers are compared, not the year. For example, an application date of 5
        ' March follows a new emission date of 10 March, but an application date in April stays
        ' unchanged.
        If txtdateaplica.Value.Month = txtdateemite.Value.Month Then
            txtdateaplica.Value = txtdateemite.Value
        End If
    End Sub

    ''' <summary>
    ''' Zeroes every import field and label and resets the labels that show the currency and tax
    ''' text. lbltTcostoimport is zeroed before SumarValorLocal runs, so the import cost drops out
    ''' of the direct-cost total.
    ''' </summary>
    Private Sub ClearImport()
        lblformat.Text = cmbtipomenda.Text
        lbltcambio.Text = 0
        txtfobi.Text = 0
        txtfletei.Text = 0
        txtseguroi.Text = 0
        txtajusti.Text = 0
        txtotri.Text = 0
        txtvcifi.Text = 0
        txtderi.Text = 0
        txtnaci.Text = 0
        txtajus2i.Text = 0
        txtivadeimp.Text = 0
        cmbivaImporta1.Text = IVApais.ToString
        txtprobase.Text = 0
        lblbaseimporta.Text = "Calculo de Base Imponible en " & Mone.ToString
        lblbaseimporta.Tag = 0
        lbltotalgravemnes.Text = "Total Gravamenes " & Mone.ToString
        lbltotalgravemnes.Tag = 0
        TextBox4.Text = 0
        TextBox5.Text = 0
        txtotr1.Text = 0
        txtotr2.Text = 0
        Label102.Text = IVApais.ToString & " a " & My_Formati(Iva1, DecTot, 0)
        lblivaimporta.Text = Iva1
        lblutotal.Text = 0
        lblanother.Text = 0
        lblgt1.Text = 0
        Label81.Text = 0
        Label120.Text = 0
        Label118.Text = 0
        lblTcostosdirectos.Text = 0
        lblTcostosindirectos.Text = 0
        lbltTcostoimport.Text = 0
        SumarValorLocal()
    End Sub

    ''' <summary>
    ''' Exits with no change when the base amount is not numeric. Other non-numeric cost boxes are
    ''' overwritten with 0 in the form itself. Example: base 1000, costs 50, 20, 0, 0, import 30 and
    ''' IGTF 0 give direct 100; an indirect rate of 5 gives 50; the total is 150.
    ''' </summary>
    Public Sub SumarValorLocal()
        If IsNumeric(txtprobase.Text) = False Then
            Exit Sub
        End If
        If IsNumeric(txtotr.Text) = False Then
            txtotr.Text = 0
        End If
        If IsNumeric(txtflt.Text) = False Then
            txtflt.Text = 0
        End If
        If IsNumeric(txtfl1.Text) = False Then
            txtfl1.Text = 0
        End If
        If IsNumeric(txtfl2.Text) = False Then
            txtfl2.Text = 0
        End If
        If IsNumeric(Txtigtf.Text) = False Then
            Txtigtf.Text = 0
        End If
        lblTcostosdirectos.Text = My_Formati(CDbl(txtotr.Text) + CDbl(txtflt.Text) + CDbl(txtfl1.Text) + CDbl(txtfl2.Text) + CDbl(lbltTcostoimport.Text) + CDbl(Txtigtf.Text), DecTot, 1)
        ' lblTcostosdirectos is read back from its formatted text with CDbl, so My_Formati's
        ' output must stay parseable as a number.
        lblpr1.Text = DevPorcentDos(CDbl(txtprobase.Text), CDbl(lblTcostosdirectos.Text))
        If (IsNumeric(txtindirec.Text) = False) Then
            txtindirec.Text = 0
        End If
        lblTcostosindirectos.Text = My_Formati(CDbl(txtprobase.Text) * CDbl(txtindirec.Text) / 100, DecTot, 1)
        lblpr2.Text = My_Formati(CDbl(txtindirec.Text), DecTot, 1)
        lbltotalr.Text = My_Formati(CDbl(lblTcostosindirectos.Text) + CDbl(lblTcostosdirectos.Text), DecTot, 1)
    End Sub

    ''' <summary>
    ''' Adds column 11 of every row whose value is numeric and subtracts it when
    ''' TipoDocCompraGastosINT of column 14 is 1. Rows of 100, 40 (type 1) and 60 give 120. The
    ''' counters are Short, and lblitemsall counts every row, including skipped ones.
    ''' </summary>
    Private Sub SumarHistoricos()
        Dim ravio As Short
        Dim Gtotal As Double
        Dim blocados As Short = Dbcompra.Rows.Count - 1
        For ravio = 0 To blocados
            If IsNumeric(Dbcompra.Item(11, ravio).Value) Then
                If TipoDocCompraGastosINT(Dbcompra.Item(14, ravio).Value) = 1 Then
                    Gtotal = Gtotal - CDbl(Dbcompra.Item(11, ravio).Value)
                Else
                    Gtotal = Gtotal + CDbl(Dbcompra.Item(11, ravio).Value)
                End If

            End If
        Next
        lbtotalg.Text = Format(Gtotal, "#,##0.00")
        lblitemsall.Text = Dbcompra.RowCount
    End Sub
End Class
