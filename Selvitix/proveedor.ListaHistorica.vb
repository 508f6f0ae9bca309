' Builds a supplier's history of purchase and expense documents, showing debt, paid and
' outstanding amounts in two currencies, summing totals into labels and colouring overdue unpaid
' rows. It also chains Enter-key focus through the supplier fields, gates edit and delete behind
' the Seguro confirmation routine, and hands a chosen grid row back to the caller form named by
' lblaccion. ListaHistorica fills the shared MyData table twice through the shared MyCommand and
' MyAdapter, appending both result sets to the same grid, and closes the connection on success and
' on failure. The db1 selection handlers keep slrow current so that Laccion1 reads the chosen row.
Imports MySql.Data.MySqlClient
Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns False when the connection cannot be opened, and also when any step inside the Try
    ''' throws, because the Catch falls through to the end of the function. idproveedo is written
    ''' into the SQL text as a number. The two dates go in as parameters after FechaFormatedYMD.
    ''' buscar picks the pending-document filter.
    ''' </summary>
    Private Function ListaHistorica(ByVal idproveedo As Integer, ByVal buscar As String, ByVal fecha1 As String, ByVal fecha2 As String) As Boolean
        If ((Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot,
                                    DBGlobal))) Then
            Return False
        End If
        ' One fresh table serves both queries. Only its rows are cleared between them.
        MyData = New DataTable
        MyCommand.Connection = CoN

        ' Columns are rebuilt on every call, with the Integer index passed as the column name. The
        ' values given to Rows.Add below must follow these 15 positions exactly.
        dbhistoricpay.Columns.Clear()

        dbhistoricpay.Columns.Add(0, "Fecha")
        dbhistoricpay.Columns.Add(1, "Referencia")
        dbhistoricpay.Columns.Add(2, "Nro. Documento")
        dbhistoricpay.Columns.Add(3, "Nro. Control")
        dbhistoricpay.Columns.Add(4, "F. Vencimiento")

        ' Columns 5, 7 and 9 hold amounts in the Mone currency. Columns 6, 8 and 10 hold the
        ' matching converted amounts in Monex1.
        dbhistoricpay.Columns.Add(5, "Total " & Mone.ToString)
        dbhistoricpay.Columns.Add(6, "Total " & Monex1.ToString)
        dbhistoricpay.Columns.Add(7, "Pagado " & Mone.ToString)
        dbhistoricpay.Columns.Add(8, "Pagado " & Monex1.ToString)
        dbhistoricpay.Columns.Add(9, "Por Pagar " & Mone.ToString)
        dbhistoricpay.Columns.Add(10, "Por Pagar " & Monex1.ToString)
        dbhistoricpay.Columns.Add(11, "Moneda Doc.")
        dbhistoricpay.Columns.Add(12, "Tasa Cambio" & Mone.ToString)
        dbhistoricpay.Columns.Add(13, "Origen")
        dbhistoricpay.Columns.Add(14, "Lyo Code")

        dbhistoricpay.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoricpay.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoricpay.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoricpay.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoricpay.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoricpay.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoricpay.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' The hidden column 14 carries the lyo value for each row without showing it.
        dbhistoricpay.Columns(14).Visible = False

        Dim stfecha As String

        ' These running totals cover both the purchase pass and the expense pass.
        Dim deudabs As Double = 0
        Dim pagabs As Double = 0
        Dim criterio2 = ""
        ' Amounts are compared after rounding to two decimals. For example, a debt of 100.004
        ' against 100.00 paid rounds to 100.00 <= 100.00, so it counts as paid and not pending.
        ' The paid filter is chosen from LblInforma.Text. Any other combination adds no filter.
        If buscar = "Documentos Pendientes" Then
            criterio2 = " and round(b.ltotaldeuda,2)>round(b.ltotalpagado,2)"
        ElseIf LblInforma.Text = "Documentos Pagados" Then
            criterio2 = " and round(b.ltotaldeuda,2)<=round(b.ltotalpagado,2)"
        End If

        ' MyCommand is shared, so earlier parameters are cleared first. The two date parameters
        ' added here serve both queries and are cleared only after the second Fill.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fecha1", FechaFormatedYMD(fecha1))
        MyCommand.Parameters.AddWithValue("@fecha2", FechaFormatedYMD(fecha2))
        stfecha = " and buy_fecha BETWEEN @fecha1 and @fecha2"
        ' Purchases are matched to their debt record by code equals reference. Only purchases with
        ' buy_conforma=1 are kept, newest first.
        MyCommand.CommandText = "select a.buy_fecha,a.buy_codigo,a.buy_numerof,a.buy_ncontrol,a.buy_fechavence,
b.lyo,b.ltasacambio,b.lmonedeuda,b.ltotaldeuda,b.ltotalpagado from lista_compras as a INNER JOIN deudasupplierlist as b ON a.buy_codigo=b.lidreferencia where a.buy_idprov=" & idproveedo & stfecha & criterio2 & " and a.Buy_conforma=1 order by a.buy_fecha Desc"

        MyAdapter.SelectCommand = MyCommand

        Dim s As Integer = 0
        Try
            ' A failing Fill, or any conversion error later in the loops, jumps to the Catch.
            MyAdapter.Fill(MyData)

            dbhistoricpay.Rows.Clear()
            Dim i As Integer
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    ' Val yields 0 for an empty or non-numeric lyo value.
                    Dim lyo As Integer = Val(MyData.Rows(i)("lyo").ToString)
                    Dim tasadoc = CDbl(MyData.Rows(i)("ltasacambio").ToString)
                    ' A stored rate of zero or less falls back to the current rate label,
                    ' converted to Double on assignment. This rate is only displayed.
                    If tasadoc <= 0.0 Then
                        tasadoc = LblTasaCambioDeuda.Text
                    End If
                    ' lmonedeuda selects the conversion branch below, and DevMonedaSTR turns it
                    ' into the "Moneda Doc." text.
                    Dim LtoActive As Byte = Val(MyData.Rows(i)("lmonedeuda").ToString)
                    Dim monedap As String = DevMonedaSTR(LtoActive)
                    Dim ldeuda = CDbl(MyData.Rows(i)("ltotaldeuda").ToString)
                    Dim lpagado = CDbl(MyData.Rows(i)("ltotalpagado").ToString)
                    ' A negative paid amount is clamped to zero before it feeds the outstanding
                    ' amount and the totals.
                    If lpagado < 0.0 Then
                        lpagado = 0.0
                    End If
                    Dim ldeudad As Double =
                       0.0
                    Dim lpagadod As Double = 0.0
                    ' Every conversion uses the current rate from the label, never the document's
                    ' own rate. The converted columns therefore follow today's rate. A non-numeric
                    ' label throws, and the whole list fails into the Catch.
                    Dim tasaactual = CDbl(LblTasaCambioDeuda.Text)
                    ' The outstanding amount is taken in the document's stored currency, before
                    ' any conversion.
                    Dim lfaltad As Double = ldeuda - lpagado

                    Dim lfaltadot As Double = 0.0
                    ' For currency 0 the stored amounts fill columns 5, 7 and 9 as they are, and
                    ' only the second set is derived. For any other code, the amounts first pass
                    ' through PriceInDifMoneyUPS. The second set is then derived from those
                    ' results, so both sets come from tasaactual.
                    If LtoActive = 0 Then

                        ldeudad = PriceInDifMoneyDownS(ldeuda, tasaactual)
                        lpagadod = PriceInDifMoneyDownS(lpagado, tasaactual)
                        lfaltadot = PriceInDifMoneyDownS(lfaltad, tasaactual)

                    Else
                        ldeuda = PriceInDifMoneyUPS(ldeuda, tasaactual)
                        lpagado = PriceInDifMoneyUPS(lpagado, tasaactual)
                        lfaltad = PriceInDifMoneyUPS(lfaltad, tasaactual)

                        ldeudad = PriceInDifMoneyDownS(ldeuda, tasaactual)
                        lpagadod = PriceInDifMoneyDownS(lpagado, tasaactual)
                        lfaltadot = PriceInDifMoneyDownS(lfaltad, tasaactual)

                    End If

                    ' The fifteen values follow the column order. "Compra" marks the origin, and
                    ' lyo goes into the hidden last column.
                    dbhistoricpay.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i)(
                           "buy_fecha").ToString),
                                          MyData.Rows(i)("buy_codigo").ToString,
                                          MyData.Rows(i)("buy_numerof").ToString,
                                          MyData.Rows(i)("buy_ncontrol").ToString,
                                          FechaFormatedCustomFromYMD(MyData.Rows(i)(
                                                                     "buy_fechavence").ToString), My_Formati(ldeuda, DecTot,
                                                                       1), My_Formati(ldeudad, DecTot, 1),
                                                                                                              My_Formati(lpagado, DecTot, 1), My_Formati(lpagadod, DecTot,
                                                                                                           1), My_Formati(lfaltad, DecTot, 1), My_Formati(lfaltadot, DecTot,
                                                                                                        1), monedap, My_Formati(tasadoc, DecTot, 1), "Compra", lyo)


                    ' CuentasEnDivisasShort picks which set feeds the totals: 0 sums columns 5 and
                    ' 7, any other value sums 6 and 8. Outstanding amounts are not totalled.
                    If CuentasEnDivisasShort = 0 Then
                        deudabs += ldeuda
                        pagabs += lpagado
                    Else
                        deudabs += ldeudad
                        pagabs += lpagadod
                    End If
                    ' The row just added is the last one, hence RowCount - 1. And does not
                    ' short-circuit, so both dates are always converted. An empty or invalid due
                    ' date throws and ends the whole list in the Catch.
                    If CDate(Main.LblFecaja.Text) >
                  CDate(MyData.Rows(i)("buy_fechavence").ToString) And lfaltad > 0.0 Then

                        ColorearUnaLinea(dbhistoricpay, dbhistoricpay.RowCount - 1, Color.LightPink)

                    End If
                Next
            End If

            ' Clearing only the rows keeps the table's columns. The second Fill adds the expense
            ' columns, reuses the shared debt columns, and the loop reads every value by name.
            MyData.Rows.Clear()
            ' The filter is rebuilt with the same rules as the purchase query.
            criterio2 = ""
            If buscar = "Documentos Pendientes" Then
                criterio2 = " and round(b.ltotaldeuda,2)>round(b.ltotalpagado,2)"
            ElseIf LblInforma.Text = "Documentos Pagados" Then
                criterio2 = " and round(b.ltotaldeuda,2)<=round(b.ltotalpagado,2)"
            End If

            stfecha = " and gfecha BETWEEN @fecha1 and @fecha2"
            ' Expenses join on gref and have no confirmation condition, unlike purchases. The same
            ' @fecha1 and @fecha2 values still apply.
            MyCommand.CommandText = "select a.gfecha,a.gref,a.gnumerof,a.gncontrol,a.gfechavence,
b.lyo,b.ltasacambio,b.lmonedeuda,b.ltotaldeuda,b.ltotalpagado from lista_gastos as a INNER JOIN deudasupplierlist as b ON a.gref=b.lidreferencia where a.gidprov=" & idproveedo & stfecha & criterio2 & " order by a.gfecha Desc"

            MyAdapter.SelectCommand = MyCommand

            MyAdapter.Fill(MyData)
            ' Both queries have run, so the shared date parameters can now be removed.
            MyCommand.Parameters.Clear()


            ' The per-row rules match the purchase loop. The variable i is reused from that loop.
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    Dim lyo As Integer = Val(MyData.Rows(i)("lyo").ToString)
                    Dim tasadoc = CDbl(MyData.Rows(i)("ltasacambio").ToString)
                    If tasadoc <= 0.0 Then
                        tasadoc = LblTasaCambioDeuda.Text
                    End If
                    Dim LtoActive As Byte = Val(MyData.Rows(i)("lmonedeuda").ToString)
                    Dim monedap As String = DevMonedaSTR(LtoActive)
                    Dim ldeuda = CDbl(MyData.Rows(i)("ltotaldeuda").ToString)
                    Dim lpagado = CDbl(MyData.Rows(i)("ltotalpagado").ToString)
                    If lpagado < 0.0 Then
                        lpagado = 0.0
                    End If
                    Dim ldeudad As Double =
                       0.0
                    Dim lpagadod As Double = 0.0
                    Dim tasaactual = CDbl(LblTasaCambioDeuda.Text)
                    Dim lfaltad As Double = ldeuda - lpagado

                    Dim lfaltadot As Double = 0.0
                    If LtoActive = 0 Then

                        ldeudad = PriceInDifMoneyDownS(ldeuda, tasaactual)
                        lpagadod = PriceInDifMoneyDownS(lpagado, tasaactual)
                        lfaltadot = PriceInDifMoneyDownS(lfaltad, tasaactual)

                    Else
                        ldeuda = PriceInDifMoneyUPS(ldeuda, tasaactual)
                        lpagado = PriceInDifMoneyUPS(lpagado, tasaactual)
                        lfaltad = PriceInDifMoneyUPS(lfaltad, tasaactual)

                        ldeudad = PriceInDifMoneyDownS(ldeuda, tasaactual)
                        lpagadod = PriceInDifMoneyDownS(lpagado, tasaactual)
                        lfaltadot = PriceInDifMoneyDownS(lfaltad, tasaactual)

                    End If

                    ' Expense rows are appended after all purchase rows. The grid therefore shows
                    ' purchases newest-first followed by expenses newest-first, not one merged
                    ' date order.
                    dbhistoricpay.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i)(
                           "gfecha").ToString),
                                          MyData.Rows(i)("gref").ToString,
                                          MyData.Rows(i)("gnumerof").ToString,
                                          MyData.Rows(i)("gncontrol").ToString,
                                          FechaFormatedCustomFromYMD(MyData.Rows(i)(
                                                                     "gfechavence").ToString), My_Formati(ldeuda, DecTot,
                                                                       1), My_Formati(ldeudad, DecTot, 1),
                                                                                                              My_Formati(lpagado, DecTot, 1), My_Formati(lpagadod, DecTot,
                                                                                                           1), My_Formati(lfaltad, DecTot, 1), My_Formati(lfaltadot, DecTot,
                                                                                                        1), monedap, My_Formati(tasadoc, DecTot, 1), "Gasto", lyo)


                    ' These amounts add to the purchase totals, so the labels show supplier-wide
                    ' figures for the period.
                    If CuentasEnDivisasShort = 0 Then
                        deudabs += ldeuda
                        pagabs += lpagado
                    Else
                        deudabs += ldeudad
                        pagabs += lpagadod
                    End If
                    If CDate(Main.LblFecaja.Text) >
                  CDate(MyData.Rows(i)("gfechavence").ToString) And lfaltad > 0.0 Then

                        ColorearUnaLinea(dbhistoricpay, dbhistoricpay.RowCount - 1, Color.LightPink)

                    End If
                Next
            End If

            ' The connection is closed before the labels are written, so a failure while setting
            ' the labels would not leave it open.
            CN_Close(CoN)
            Label25.Text = s
            ' Label30 receives the summed debt and Label27 the summed paid amount, both formatted
            ' with DecTot decimals.
            Label30.Text = My_Formati(deudabs, DecTot, 1)
            Label27.Text = My_Formati(pagabs, DecTot, 1)
            Return True
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
        End Try

    End Function
    ''' <summary>
    ''' Enter moves focus through the supplier fields in the order txtrif, txtproveedor,
    ''' txtinternalcode, txtdir, txtcorreo, txttel, txtobserva, txtotros, txtvendedor, txtweb,
    ''' txtmaxaretener. This handler serves txtproveedor.
    ''' </summary>
    Private Sub Txtdescribe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtproveedor.KeyPress
        If e.KeyChar = Chr(13) Then
            txtinternalcode.Focus()
        End If
    End Sub

    Private Sub Txtinternalcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtinternalcode.KeyPress
        Select Case e.KeyChar
            ' Digits, Backspace and Enter pass through. Every other key is replaced by Chr(0), so
            ' it never reaches the box.
            Case Chr(48) To Chr(57), Chr(8), Chr(13)

            Case Else
                e.KeyChar = Chr(0)

        End Select
        If e.KeyChar = Chr(13) Then
            txtdir.Focus()
        End If


    End Sub
    ''' <summary>
    ''' The focus chain starts at the tax-id box.
    ''' </summary>
    Private Sub Txtrif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrif.KeyPress
        If e.KeyChar = Chr(13) Then
            txtproveedor.Focus()
        End If
    End Sub
    Private Sub Txtdir_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcorreo.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Editing is refused while a save is pending or when no supplier is loaded. HrespA is reset
    ''' before Seguro so that a stale True cannot skip the confirmation.
    ''' </summary>
    Private Sub EditarDatosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarDatosToolStripMenuItem.Click
        If TlSave.Enabled Then
            Exit Sub
        End If
        If lblIdProveedor.Text = "" Then
            Exit Sub
        End If
        HrespA = False
        Seguro(62, "Editar datos de proveedor " & txtproveedor.Text)
        If HrespA = False Then
            Exit Sub
        End If
        Pcrea = 1

        TlSave.Enabled = True
        TlCancel.Enabled = True
        ' Tag keeps the internal code as it was before editing, but only when that code is
        ' positive.
        If Val(txtinternalcode.Text) > 0.0 Then
            txtinternalcode.Tag = Val(txtinternalcode.Text)
        End If

        ' The fields are unlocked and the save and cancel tools enabled, so a second edit request
        ' is ignored until those tools are turned off.
        BloqCtrl(False)
        txtrif.Focus()
    End Sub

    ''' <summary>
    ''' Deletion requires a loaded supplier with no positive debt or credit, a Yes answer, and a
    ''' True HrespA from Seguro(8). The debt and credit labels must hold numbers, or CDbl throws
    ''' here.
    ''' </summary>
    Private Sub EliminarProveedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarProveedorToolStripMenuItem.Click
        If TlSave.Enabled Then
            Exit Sub
        End If
        If lblIdProveedor.Text = "" Then
            Exit Sub
        End If
        If CDbl(lblDeuda.Text) > 0.0 Or CDbl(lblafavor.Text) > 0.0 Then
            MsgBox("¡No Puede Eliminar un Proveedor con Deuda o Saldo a Favor!", MsgBoxStyle.Exclamation, "Inconsistencia de Datos")
            Exit Sub
        End If
        Dim result As Integer = MsgBox("¿Desea eliminar al proveedor?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Proveedores")
        If result = vbNo Then
            Exit Sub
        End If
        HrespA = False
        Seguro(8, "")
        If HrespA = False Then
            Exit Sub
        End If

        ' The id is compared as a quoted string. The success message shows only when CrearVarios
        ' returns True.
        If CrearVarios("delete from proveedores where sproid='" & lblIdProveedor.Text & "';", 0) = True Then
            MsgBox("¡Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Proveedores")
        End If

        ' The form is cleared whether or not the delete succeeded.
        CtrlClear(False)
    End Sub

    ''' <summary>
    ''' slrow records the row that Laccion1 will read. The click, key-up and cell-click handlers all
    ''' keep it current.
    ''' </summary>
    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then
            Exit Sub
        End If

        slrow = db1.CurrentRow.Index

    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If

        slrow = db1.CurrentRow.Index

    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick


        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' This relies on slrow having been set by the Click events that fire before DoubleClick.
        ' Laccion1 disposes the form: it runs once the grid has finished its double click (Mono's
        ' grid reads its own handle after the handler and threw on the disposed form, leaving the
        ' caller's screen disabled).
        BeginInvoke(New MethodInvoker(AddressOf Laccion1))
    End Sub

    ''' <summary>
    ''' Enter runs the action at once, without the deferred call that the double click uses.
    ''' </summary>
    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Chr(13) Then
            If db1.Rows.Count = 0 Then
                Exit Sub
            End If
            Laccion1()

        End If
    End Sub
    ''' <summary>
    ''' Updating slrow on key-up keeps arrow-key navigation in step with what Enter will select.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp


        If db1.Rows.Count = 0 Then
            Exit Sub
        End If

        slrow = db1.CurrentRow.Index

    End Sub

    ''' <summary>
    ''' The value in lblaccion picks the form that receives the chosen supplier. The grid columns
    ''' used are 0 id, 1 name, 2 tax id, 3 phone, 4 address and 6 mail. Action 0 loads the supplier
    ''' into this form and returns before the close. Any other value, including ones outside 0 to
    ''' 14, ends with the form closed and disposed.
    ''' </summary>
    Private Sub Laccion1()
        If CDbl(lblaccion.Text) = 0 Then
            ' The second tab is selected only when FindProvee finds the supplier. The form stays
            ' open either way.
            Dim encontrado As Boolean = FindProvee(db1(0, slrow).Value, 0)
            If encontrado = True Then
                TabControl1.SelectTab(1)
            End If
            Exit Sub

        ElseIf CDbl(lblaccion.Text) = 1 Then

            compraspro.txtrifprov.Text = db1(2, slrow).Value
            ' The target form runs its own lookup with the id, after its tax-id box has been
            ' filled.
            compraspro.BuscarProveedor(db1(0, slrow).Value, 0)

        ElseIf CDbl(lblaccion.Text) = 2 Then
            invent.txtprovee.Text = db1(1, slrow).Value
            invent.txtidprovee.Text = db1(0, slrow).Value

        ElseIf CDbl(lblaccion.Text) = 3 Then
            '4-para ventana de distribuidoras
            FrmProveedor.TxtRifProveedor.Text = db1(2, slrow).Value
            FrmProveedor.LblProveedorName.Text = db1(1, slrow).Value
            FrmProveedor.LblIdProveedor.Text = db1(0, slrow).Value
            ' The product lookup receives the id as a number through Val.
            FrmProveedor.FindProductosFromdistribuidor(Val(db1(0, slrow).Value))
        ElseIf CDbl(lblaccion.Text) = 4 Then
            '5-para ventana de Gastos
            Gastos.txtrifprov.Text = db1(2, slrow).Value
            Gastos.BuscarProveedor(db1(0, slrow).Value, 0)

        ElseIf CDbl(lblaccion.Text) = 5 Then
            ' The department id label gets the numeric id, and the action link gets the text
            ' "id-name".
            Accmore.lbliddepart.Text = Val(db1(0, slrow).Value)

            Accmore.Linkdeacciones(db1(0, slrow).Value & "-" & db1(1, slrow).Value)
        ElseIf CDbl(lblaccion.Text) = 6 Then

            OrdenC.txtprov.Text = db1(1, slrow).Value
            OrdenC.txtrifprov.Text = db1(2, slrow).Value
            OrdenC.txttelef.Text = db1(3, slrow).Value
            OrdenC.txtidprov.Text = db1(0, slrow).Value

            OrdenC.txtdir.Text = db1(4, slrow).Value
            ' Column 5 is skipped, and mail comes from column 6.
            OrdenC.txtmail.Text = db1(6, slrow).Value

        ElseIf CDbl(lblaccion.Text) = 7 Then

            muebles.txtprovee.Text = db1(1, slrow).Value

            muebles.txtidprov.Text = db1(0, slrow).Value


        ElseIf CDbl(lblaccion.Text) = 8 Then
            Cuenta.LblCriterioFinal.Text = db1(1, slrow).Value
            Cuenta.LblCriterioFinal.Tag = Val(db1(0, slrow).Value)

        ElseIf CDbl(lblaccion.Text) = 9 Then

            OrderServices.txtprov.Text = db1(1, slrow).Value
            OrderServices.txtrifprov.Text = db1(2, slrow).Value
            OrderServices.txttelef.Text = db1(3, slrow).Value
            OrderServices.txtidprov.Text = db1(0, slrow).Value
            OrderServices.txtdir.Text = db1(4, slrow).Value
            OrderServices.txtmail.Text = db1(6, slrow).Value

            ' The contact-person box is filled with the supplier name, and the reference box is
            ' emptied.
            OrderServices.txtpersoncont.Text = db1(1, slrow).Value
            OrderServices.txtreferencia1.Text = ""

        ElseIf CDbl(lblaccion.Text) = 10 Then

            RecepcInven.txtprov.Text = db1(1, slrow).Value
            RecepcInven.txtrifprov.Text = db1(2, slrow).Value
            RecepcInven.txtidprov.Text = db1(0, slrow).Value
        ElseIf CDbl(lblaccion.Text) = 11 Then
            RetencionesIVA.txtrif.Text = db1(2, slrow).Value
            ' The retention forms search by tax id and not by numeric id. Actions 12 and 13 follow
            ' the same pattern.
            RetencionesIVA.BuscarProv(db1(2, slrow).Value)
        ElseIf CDbl(lblaccion.Text) = 12 Then
            RetencionesISLR.txtrif.Text = db1(2, slrow).Value
            RetencionesISLR.BuscarProv(db1(2, slrow).Value)

        ElseIf CDbl(lblaccion.Text) = 13 Then
            RetMcpalEmite.txtrif.Text = db1(2, slrow).Value
            RetMcpalEmite.BuscarProv(db1(2, slrow).Value)
        ElseIf CDbl(lblaccion.Text) = 14 Then
            ' Only the id label is set for the payments form.
            PagoProveedores.lblIdProvee.Text = db1(0, slrow).Value

        End If
        ' Close is followed by Dispose, so this instance cannot be shown again after a selection.
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Enter moves focus from the phone box to the observations box.
    ''' </summary>
    Private Sub Txttel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttel.KeyPress
        If e.KeyChar = Chr(13) Then
            txtobserva.Focus()
        End If
    End Sub

    Private Sub Txtcorreo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcorreo.KeyPress
        If e.KeyChar = Chr(13) Then
            txttel.Focus()
        End If
    End Sub
    Private Sub Txtobserva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtobserva.KeyPress
        If e.KeyChar = Chr(13) Then

            txtotros.Focus()


        End If
    End Sub

    Private Sub Txtotros_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtotros.KeyPress
        If e.KeyChar = Chr(13) Then
            txtvendedor.Focus()
        End If
    End Sub
    Private Sub Txtvendedor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtvendedor.KeyPress
        If e.KeyChar = Chr(13) Then
            txtweb.Focus()
        End If
    End Sub
    Private Sub Txtweb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtweb.KeyPress
        If e.KeyChar = Chr(13) Then
            txtmaxaretener.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The bank chain runs txtimport, txtbanco1, txtncuenta1, txtbanco2, txtcuenta2. After that,
    ''' focus moves on to the next control in tab order.
    ''' </summary>
    Private Sub Txtimport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtimport.KeyPress
        If e.KeyChar = Chr(13) Then
            txtbanco1.Focus()
        End If
    End Sub
    Private Sub Txtncuenta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtncuenta1.KeyPress

        Select Case e.KeyChar

            ' Account numbers accept only digits, Backspace and Enter. Every other key is
            ' swallowed.
            Case Chr(48) To Chr(57), Chr(8), Chr(13)

            Case Else
                e.KeyChar = Chr(0)

        End Select

        If e.KeyChar = Chr(13) Then
            txtbanco2.Focus()
        End If

    End Sub
    Private Sub Txtcuenta2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcuenta2.KeyPress

        Select Case e.KeyChar

            Case Chr(48) To Chr(57), Chr(8), Chr(13)

            Case Else
                e.KeyChar = Chr(0)

        End Select

        If e.KeyChar = Chr(13) Then
            ' SelectNextControl moves on in tab order, wrapping around, including nested controls,
            ' and only to tab-stop controls.
            Me.SelectNextControl(txtcuenta2, True, True, True, True)
        End If

    End Sub
    Private Sub Txtbanco1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbanco1.KeyPress
        If e.KeyChar = Chr(13) Then
            txtncuenta1.Focus()
        End If
    End Sub
    Private Sub Txtbanco2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbanco2.KeyPress
        If e.KeyChar = Chr(13) Then
            txtcuenta2.Focus()
        End If
    End Sub
End Class
