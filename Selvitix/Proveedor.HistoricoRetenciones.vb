' Manages the supplier form's history and withholding tab: it builds the column layout of the
' dbhistoric grid for one of three record types, prints or exports that grid, starts the history
' query and opens purchase, expense or supplier-payment windows for the selected document. Row
' selection is shared through the form-level indexes slrow2 (dbhistoricpay), slrow1 and slrow
' (DbFact). Key and mouse events on dbhistoricpay record slrow2 and enable the detail and payment
' buttons, so those buttons act on the row chosen last. Most actions do nothing while TlSave is
' enabled, which keeps navigation blocked during an unsaved edit.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both columns and rows are cleared first, so any layout change discards loaded data. Ntipe 0
    ''' builds 22 columns (0–21), 1 builds 22 columns and 2 builds 12 columns. Any other value
    ''' leaves the grid with no columns. Each column's name is its index converted to text, so a
    ''' header can repeat, as "Valor1" does for columns 13 and 14 of type 1.
    ''' </summary>
    Public Sub ColumnasHsoric(Ntipe As Byte)
        dbhistoric.Columns.Clear()
        dbhistoric.Rows.Clear()
        If Ntipe = 0 Then
            dbhistoric.Columns.Clear()
            dbhistoric.Rows.Clear()
            dbhistoric.Columns.Add(0, "Recibo") : dbhistoric.Columns.Add(1, "Periodo Imposición")
            dbhistoric.Columns.Add(2, "Fecha documento") : dbhistoric.Columns.Add(3, "Tipo de Operacion") : dbhistoric.Columns.Add(4, "Tipo de Documento") : dbhistoric.Columns.Add(5, "Rif")
            dbhistoric.Columns.Add(6, "Numero de Documento") : dbhistoric.Columns.Add(7, "Numero de control") : dbhistoric.Columns.Add(8, "N. Factura afectada") : dbhistoric.Columns.Add(9, "Total compra + Iva") : dbhistoric.Columns.Add(10, "Total compra exenta") : dbhistoric.Columns.Add(11, "Base imponible")
            dbhistoric.Columns.Add(12, "% Alicuota") : dbhistoric.Columns.Add(13, "Impuesto IVA") : dbhistoric.Columns.Add(14, "% Retención") : dbhistoric.Columns.Add(15, "IVA Retenido") : dbhistoric.Columns.Add(16, "Rif Agente")
            dbhistoric.Columns.Add(17, "N. expediente Import.")
            dbhistoric.Columns.Add(18, "Fecha de retención") : dbhistoric.Columns.Add(19, "Vinculo")
            dbhistoric.Columns.Add(20, "Empresa") : dbhistoric.Columns.Add(21, "Nro Ref")
            ' Only the document date column gets the day/month/year format. The amount columns 9,
            ' 10, 11, 13 and 15 are right-aligned so figures line up.
            dbhistoric.Columns(2).DefaultCellStyle.Format = "dd/MM/yyyy" : dbhistoric.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight : dbhistoric.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight : dbhistoric.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight : dbhistoric.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight : dbhistoric.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ElseIf Ntipe = 1 Then
            dbhistoric.Columns.Add(0, "Periodo")
            dbhistoric.Columns.Add(1, "Rif") : dbhistoric.Columns.Add(2, "Sujeto")
            dbhistoric.Columns.Add(3, "Fecha documento")
            dbhistoric.Columns.Add(4, "Numero de Documento") : dbhistoric.Columns.Add(5, "Numero de control")
            dbhistoric.Columns.Add(6, "Codigo") : dbhistoric.Columns.Add(7, "Concepto")
            dbhistoric.Columns.Add(8, "Monto Operación") : dbhistoric.Columns.Add(9, "% Retención") : dbhistoric.Columns.Add(10, "Total Retenido")
            dbhistoric.Columns.Add(11, "Rif Agente") : dbhistoric.Columns.Add(12, "Esite") : dbhistoric.Columns.Add(13, "Valor1") : dbhistoric.Columns.Add(14, "Valor1") : dbhistoric.Columns.Add(15, "Fecha Ret") : dbhistoric.Columns.Add(16, "Numero") : dbhistoric.Columns.Add(17, "Otros") : dbhistoric.Columns.Add(18, "No Sujeto") : dbhistoric.Columns.Add(19, "Abonado") : dbhistoric.Columns.Add(20, "T. Suma") : dbhistoric.Columns.Add(21, "Nro. Ref")
            dbhistoric.Columns(3).DefaultCellStyle.Format = "dd/MM/yyyy" : dbhistoric.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight : dbhistoric.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        ElseIf Ntipe = 2 Then
            dbhistoric.Columns.Add(0, "Nro. Retención") : dbhistoric.Columns.Add(1, "Rif") : dbhistoric.Columns.Add(2, "Sujeto") : dbhistoric.Columns.Add(3, "Fecha documento")
            dbhistoric.Columns.Add(4, "Numero de Documento") : dbhistoric.Columns.Add(5, "Numero de control") : dbhistoric.Columns.Add(6, "Concepto de Retención") : dbhistoric.Columns.Add(7, "Fecha de Retención") : dbhistoric.Columns.Add(8, "% Retención")
            dbhistoric.Columns.Add(9, "Total Retenido") : dbhistoric.Columns.Add(10, "Total Documento") : dbhistoric.Columns.Add(11, "Monto Base de Retención")
            dbhistoric.Columns(3).DefaultCellStyle.Format = "dd/MM/yyyy" : dbhistoric.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight : dbhistoric.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight : dbhistoric.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
        End If

    End Sub
    Private Sub TlPrintReten_Click(sender As Object, e As EventArgs) Handles TlPrintReten.Click
        ' Printing an empty grid is skipped silently.
        If dbhistoric.RowCount = 0 Then Exit Sub
        imprimirtodos(4, True)
    End Sub
    Private Sub TlExportReten_Click(sender As Object, e As EventArgs) Handles TlExportReten.Click
        If dbhistoric.RowCount = 0 Then Exit Sub
        Dim g As New SaveFileDialog
        g.Title = "Exportar Listado de Retenciones de " & lblWhat.Text
        ' The filter offers .csv and .txt, but the call below always passes a tab delimiter,
        ' whichever extension is chosen.
        g.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If g.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A False return from ExportarReporteS shows a warning. An exception raised by the
                ' dialog or the export is caught below and shows its message instead.
                If Not ExportarReporteS(dbhistoric, "Listado de Retenciones de " & lblWhat.Text, g.FileName, "", vbTab, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, g.Title)
            End If
        Catch ex As Exception
            MsgBox("¡No se pudo exportar el listado! " & ex.Message, MsgBoxStyle.Exclamation, "Error al exportar")
        End Try
    End Sub

    Private Sub TlBuscar_Click(sender As Object, e As EventArgs) Handles TlBuscar.Click
        ' While a record is being edited (TlSave enabled), searching is blocked so the grid cannot
        ' be reloaded under pending changes.
        If TlSave.Enabled = True Then Exit Sub
        ' The detail and previous-payment buttons stay off after a new query until AccioneHIst
        ' runs again from a click or key on dbhistoricpay, so they never act on a row index from
        ' the old results.
        TlDetalles2.Enabled = False
        TLPagosAnte2.Enabled = False
        ' LblInforma carries the chosen option. "Sin Selección" and an empty label both mean
        ' nothing was picked.
        If LblInforma.Text = "Sin Selección" Or LblInforma.Text = "" Then
            MsgBox("¡No ha seleccionado ninguna Opción válida!", MsgBoxStyle.Exclamation, "Sin Selección")
        Else
            ' Val turns a non-numeric supplier id label into 0, and that 0 is passed through to
            ' the query unchanged.
            Call ListaHistorica(Val(lblIdProveedor.Text), LblInforma.Text, date1.Value, date2.Value)
        End If
    End Sub
    Private Sub TlDetalles2_Click(sender As Object, e As EventArgs) Handles TlDetalles2.Click
        If TlSave.Enabled = True Then Exit Sub
        If dbhistoricpay.RowCount = 0 Then Exit Sub
        ' Column 1 holds the document id and column 13 the document kind. Only the exact text
        ' "Compra" opens the purchases window. Any other value opens expenses. The id travels to
        ' the opened form through its Tag.
        Dim IdDoc As Integer = Val(dbhistoricpay.Item(1, slrow2).Value)
        If dbhistoricpay.Item(13, slrow2).Value = "Compra" Then
            ' FormIsOpenYet prevents opening a second instance, because the default form instance
            ' is reused and its Tag would be overwritten.
            If FormIsOpenYet("compraspro") = True Then
                MsgBox("¡El Módulo de Compras ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
            Else
                compraspro.Tag = IdDoc : compraspro.MdiParent = Main : compraspro.Show()
            End If
        Else
            If FormIsOpenYet("gastos") = True Then
                MsgBox("¡El Módulo de Gastos ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
            Else
                Gastos.Tag = IdDoc : Gastos.MdiParent = Main : Gastos.Show()
            End If
        End If
    End Sub

    Private Sub dbhistoricpay_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhistoricpay.KeyUp
        If dbhistoricpay.Rows.Count = 0 Then Exit Sub
        ' The row index is stored in slrow2 so the button handlers can read it later without
        ' relying on the current row at click time.
        slrow2 = dbhistoricpay.CurrentRow.Index
        AccioneHIst(slrow2)
    End Sub
    Private Sub dbhistoricpay_MouseUp(sender As Object, e As MouseEventArgs) Handles dbhistoricpay.MouseUp
        If dbhistoricpay.Rows.Count = 0 Then Exit Sub
        slrow2 = dbhistoricpay.CurrentRow.Index
        AccioneHIst(slrow2)
    End Sub
    ''' <summary>
    ''' Re-enables the two buttons disabled by a search once the grid has at least one row. The
    ''' passed index is not read here.
    ''' </summary>
    Public Sub AccioneHIst(lop As Integer)
        If dbhistoricpay.RowCount = 0 Then Exit Sub
        TlDetalles2.Enabled = True
        TLPagosAnte2.Enabled = True
    End Sub
    Private Sub TLPagosAnte2_Click(sender As Object, e As EventArgs) Handles TLPagosAnte2.Click
        ' A supplier id of 0 (or non-numeric text) means no supplier is loaded, so nothing opens.
        If Val(lblIdProveedor.Text) = 0 Then Exit Sub
        Dim Id_doc As Integer = Val(dbhistoricpay.Item(1, slrow2).Value)
        If Id_doc = 0 Then Exit Sub
        ' Movement type defaults to 2 and becomes 1 only for "Compra" rows, matching the
        ' purchase/expense split used by TlDetalles2_Click.
        Dim Tmovim As Byte = 2
        If dbhistoricpay.Item(13, slrow2).Value = "Compra" Then Tmovim = 1
        ' Column 7 holds the amount. A zero amount cancels the request before the payment window
        ' is prepared.
        Dim Monto As Double = dbhistoricpay.Item(7, slrow2).Value
        If Monto = 0 Then Exit Sub
        Dim prgos As Byte = 2
        If FormIsOpenYet("PagoProveedores") = True Then
            MsgBox("El Módulo de pago a proveedores se encuentra abierto desde otra función", MsgBoxStyle.Exclamation, "Módulo abierto desde otra función")
        Else
            ' The dialog must be prepared before ShowDialog, because PrepararEntorno receives the
            ' supplier, document, movement type and the cash date text from Main.LblFecaja.
            PagoProveedores.PrepararEntorno(prgos, Val(lblIdProveedor.Text), Id_doc, Tmovim, 0, Main.LblFecaja.Text)
            PagoProveedores.ShowDialog()
        End If
    End Sub
    ''' <summary>
    ''' Preset mode disables both date pickers so the dates come only from the preset combo, and it
    ''' selects "HOY".
    ''' </summary>
    Private Sub RbReten1_CheckedChanged(sender As Object, e As EventArgs) Handles RbReten1.CheckedChanged
        DateRet1.Enabled = False : DateRet2.Enabled = False
        cmbmovingReten.Enabled = True : TlConsultReten.Enabled = True
        cmbmovingReten.Text = "HOY"
    End Sub
    ''' <summary>
    ''' Range mode hands control to the two pickers and disables the preset combo. Setting its text
    ''' to "POR RANGO" keeps it consistent with the mode.
    ''' </summary>
    Private Sub RbReten2_CheckedChanged(sender As Object, e As EventArgs) Handles RbReten2.CheckedChanged
        DateRet1.Enabled = True : DateRet2.Enabled = True : cmbmovingReten.Enabled = False
        TlConsultReten.Enabled = True : cmbmovingReten.Text = "POR RANGO"
    End Sub
    Private Sub cmbmovingReten_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmovingReten.KeyPress
        ' Every key except Enter (Chr(13)) is replaced, so typed characters never reach the combo
        ' and its text changes only by selecting an item.
        Select Case e.KeyChar
            Case Chr(13)
            Case Else
                e.KeyChar = ""
        End Select
    End Sub
    Private Sub TlSeeDocumentos_Click(sender As Object, e As EventArgs) Handles TlSeeDocumentos.Click
        If TlSave.Enabled = True Then Exit Sub
        If DbFact.RowCount = 0 Then Exit Sub
        ' lblsele holds the count of checked rows. A count of 0 warns the user. A count of 2 or
        ' more exits silently, because only one document can be opened.
        If Val(lblsele.Text) = 0 Then
            MsgBox("¡No se ha seleccionado ningun Registro!", MsgBoxStyle.Exclamation, "Sin selección activa") : Exit Sub
        End If
        If Val(lblsele.Text) > 1 Then
            Exit Sub
        End If
        ' The row at slrow1 must also have its column 0 checkbox set. A selection count of 1 on
        ' another row is not enough.
        If Not CBool(DbFact.Item(0, slrow1).Value) Then Exit Sub
        If Val(lblsele.Text) = 1 Then
            Dim Tdoc As String = DbFact.Item(2, slrow1).Value
            Dim IdDoc As Integer = Val(DbFact.Item(12, slrow1).Value)
            ' Column 18 equal to 1 routes to purchases, and any other value routes to expenses.
            ' The document id comes from column 12.
            If Val(DbFact.Item(18, slrow1).Value) = 1 Then
                If FormIsOpenYet("compraspro") = True Then
                    MsgBox("¡El Módulo de Compras ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
                Else
                    compraspro.Tag = IdDoc : compraspro.MdiParent = Main : compraspro.Show()
                End If
            Else
                If FormIsOpenYet("gastos") = True Then
                    MsgBox("¡El Módulo de Gastos ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
                Else
                    Gastos.Tag = IdDoc : Gastos.MdiParent = Main : Gastos.Show()
                End If
            End If
        End If
    End Sub
    Private Sub tlBeforPays_Click(sender As Object, e As EventArgs) Handles tlBeforPays.Click
        If Val(lblIdProveedor.Text) = 0 Then Exit Sub
        If FormIsOpenYet("PagoProveedores") = True Then
            MsgBox("El Módulo de pago a proveedores se encuentra abierto desde otra función", MsgBoxStyle.Exclamation, "Módulo abierto desde otra función")
        Else
            ' Opens payments for the whole supplier, not one document: document id 0 and mode 0,
            ' in contrast to the per-document call in TLPagosAnte2_Click.
            Dim ModoPrcs As Byte = 0, prgos As Byte = 2
            PagoProveedores.PrepararEntorno(prgos, Val(lblIdProveedor.Text), 0, ModoPrcs, 0, Main.LblFecaja.Text)
            PagoProveedores.ShowDialog()
        End If
    End Sub
    Private Sub cmbmovingReten_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmovingReten.SelectedIndexChanged
        ' Both pickers are locked first. Only the "EL DIA", "MES" and "POR RANGO" branches unlock
        ' any of them.
        DateRet1.Enabled = False : DateRet2.Enabled = False
        ' An empty combo falls back to "HOY". Both pickers then receive the cash date from
        ' Main.LblFecaja.
        If cmbmovingReten.Text = "" Or cmbmovingReten.Text = "HOY" Then
            cmbmovingReten.Text = "HOY"
            DateRet1.Text = Main.LblFecaja.Text : DateRet2.Text = DateRet1.Text
        ElseIf cmbmovingReten.Text = "AYER" Then
            ' CDate parses the cash date text with the current culture. DateAdd then moves it back
            ' one day, and both pickers get that same day.
            DateRet1.Text = DateAdd(DateInterval.Day, -1, CDate(Main.LblFecaja.Text)).ToString : DateRet2.Text = DateRet1.Text
        ElseIf cmbmovingReten.Text = "EL DIA" Then
            ' The first picker is left for the user to edit. Its current value is copied to the
            ' second only now, not after the edit.
            DateRet2.Text = DateRet1.Text
            DateRet1.Enabled = True : DateRet1.Focus()
        ElseIf cmbmovingReten.Text = "MES ACTUAL" Then
            ' For the month and year presets, both pickers receive one single date (the cash date,
            ' or one month or one year before it), not a first and last day.
            DateRet1.Text = Main.LblFecaja.Text : DateRet2.Text = DateRet1.Text
        ElseIf cmbmovingReten.Text = "MES ANTERIOR" Then
            DateRet1.Text = DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text)).ToString : DateRet2.Text = DateRet1.Text
        ElseIf cmbmovingReten.Text = "MES" Then
            DateRet2.Text = DateRet1.Text
            DateRet1.Enabled = True : DateRet1.Focus()
        ElseIf cmbmovingReten.Text = "AÑO ACTUAL" Then
            DateRet1.Text = Main.LblFecaja.Text : DateRet2.Text = DateRet1.Text
        ElseIf cmbmovingReten.Text = "AÑO ANTERIOR" Then
            DateRet1.Text = DateAdd(DateInterval.Year, -1, CDate(Main.LblFecaja.Text)).ToString : DateRet2.Text = DateRet1.Text
        ElseIf cmbmovingReten.Text = "POR RANGO" Then
            ' Only "POR RANGO" unlocks both pickers for a free range.
            DateRet1.Enabled = True : DateRet2.Enabled = True : DateRet1.Focus()
        End If
    End Sub

    Private Sub TlAjustDeuda_Click(sender As Object, e As EventArgs)
        ' Uses the same guards as TlSeeDocumentos_Click, except that a multiple selection here
        ' shows a warning instead of exiting silently.
        If TlSave.Enabled = True Then Exit Sub
        If DbFact.RowCount = 0 Then Exit Sub
        If Val(lblsele.Text) = 0 Then
            MsgBox("¡No se ha seleccionado ningun Registro!", MsgBoxStyle.Exclamation, "Sin selección activa") : Exit Sub
        ElseIf Val(lblsele.Text) > 1 Then
            MsgBox("¡Debe seleccionar solo un documento para modificar!", MsgBoxStyle.Exclamation, "Multiple selección") : Exit Sub
        Else
            ' This handler reads the row index slrow, while TlSeeDocumentos_Click reads slrow1.
            ' The checkbox in column 0 of that row must be set.
            If Not CBool(DbFact.Item(0, slrow).Value) Then Exit Sub
            If VerificarOperadoresEnTurno() = False Then Exit Sub
            MsgBox("¡Esta opción ajusta el saldo del documento seleccionado!", MsgBoxStyle.Information, "Redefinir saldo de documentos")
            ' MsgBox returns a MsgBoxResult. Compared with vbNo, only an explicit No cancels.
            Dim Q0 As Short = MsgBox("¿Desea Ajustar el Saldo del Documento seleccionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Ajusta el saldo de un Registro")
            If Q0 = vbNo Then Exit Sub
            ' HrespA is reset before Seguro runs, so a True left over from an earlier
            ' authorization cannot let this adjustment through. Seguro receives a code and a
            ' description naming the supplier and its tax id.
            HrespA = False : Seguro(105, "Ajustar saldos en DOCUMENTO de Proveedor " & txtproveedor.Text & "," & txtrif.Text)
            If HrespA = False Then Exit Sub
            Dim F120 As Byte, F121 As Integer, nDeuda As Double, Nabono As Double
            ' Columns 17 and 15 give the values passed to the adjustment dialog. Column 6 holds
            ' the debt and column 8 the amount paid, both read directly into Double.
            F120 = Val(DbFact.Item(17, slrow).Value) : F121 = Val(DbFact.Item(15, slrow).Value)
            nDeuda = DbFact.Item(6, slrow).Value : 'deuda
            Nabono = DbFact.Item(8, slrow).Value : 'abono
            TdeudaAjuste.SetInfoData(6, F121, "Ajuste Deuda Proveedor", "Total Deuda", "Total Pagado", DevMonedaSTR(CuentasEnDivisasShort), nDeuda, Nabono, False, False, 0)
            ' ShowDialog blocks until the adjustment window closes. FindProvee then reloads the
            ' supplier so the grid shows the adjusted balance.
            TdeudaAjuste.ShowDialog() : FindProvee(Val(lblIdProveedor.Text), 0)
        End If
    End Sub
End Class
