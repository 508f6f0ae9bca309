' Sets up and drives the purchase form's product grid and price-entry fields. It builds the
' 58-column product grid once and moves focus between lot, date and price fields when Enter is
' pressed. It switches between editing sale prices and editing profit percentages, converts the
' five sale prices into a second currency, and shows tooltips with prices with or without tax.
' Menu and toolbar clicks pass to deletion, printing and export helpers. The code shares
' form-level state such as Mone, Monex1, Monex2, IVApais, DecTot, KeepLock and HrespA, and the
' exports only go ahead after Seguro sets HrespA.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Math
Imports System.Drawing

Partial Public Class compraspro

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds the product grid's columns. The integer passed to Add becomes the column's name as a
    ''' string, such as "0" to "57", and the second argument is the header. The columns are added in
    ''' order after a Clear, so each column's name matches its index.
    ''' </summary>
    Friend Sub LocalColumns()
        ' Rebuilds only when the grid has zero or one column. A grid that already has more columns
        ' keeps them, so calling this again does nothing.
        If DbProductos.ColumnCount > 1 Then Exit Sub
        DbProductos.Columns.Clear()
        DbProductos.Columns.Add(0, "Encl")
        DbProductos.Columns.Add(1, "Cantidad")
        DbProductos.Columns.Add(2, "Codigo")
        DbProductos.Columns.Add(3, "Detalle")
        ' Mone is read when the headers are built, so a later change to Mone does not rename these
        ' three headers.
        DbProductos.Columns.Add(4, "Costo " + Mone.ToString)
        DbProductos.Columns.Add(5, "Sub Total " + Mone.ToString)
        DbProductos.Columns.Add(6, "Costo Full " + Mone.ToString)
        DbProductos.Columns.Add(7, "Costo *")
        DbProductos.Columns.Add(8, "Sub Total *")
        DbProductos.Columns.Add(9, "Costo Full *")
        DbProductos.Columns.Add(10, "Precio 1 ")
        DbProductos.Columns.Add(11, "Porc 1 % ")
        DbProductos.Columns.Add(12, "Precio 2 ")
        DbProductos.Columns.Add(13, "Porc 2 % ")
        DbProductos.Columns.Add(14, "Precio 3 ")
        DbProductos.Columns.Add(15, "Porc 3 % ")
        DbProductos.Columns.Add(16, "Precio 4 ")
        DbProductos.Columns.Add(17, "Porc 4 % ")
        DbProductos.Columns.Add(18, "Precio 5 ")
        DbProductos.Columns.Add(19, "Porc 5 %")
        DbProductos.Columns.Add(20, "Moneda")
        DbProductos.Columns.Add(21, "Cambio")
        DbProductos.Columns.Add(22, "Desc %+")
        ' Both tax headers, here and at column 33, start with IVApais as it is when the grid is
        ' built.
        DbProductos.Columns.Add(23, IVApais.ToString + " Compra")
        DbProductos.Columns.Add(24, "Fecha")
        DbProductos.Columns.Add(25, "Factura")
        DbProductos.Columns.Add(26, "ID Proveedor")
        DbProductos.Columns.Add(27, "Otros")
        DbProductos.Columns.Add(28, "Existencia")
        DbProductos.Columns.Add(29, "Dep. 1")
        DbProductos.Columns.Add(30, "Dep. 2")
        DbProductos.Columns.Add(31, "Dep. 3")
        DbProductos.Columns.Add(32, "Sucursal")
        DbProductos.Columns.Add(33, IVApais.ToString + " Venta")
        DbProductos.Columns.Add(34, "Presen")
        DbProductos.Columns.Add(35, "U. Derivada")
        DbProductos.Columns.Add(36, "No Aplica")
        DbProductos.Columns.Add(37, "Lote")
        DbProductos.Columns.Add(38, "Vence")
        DbProductos.Columns.Add(39, "Talla")
        DbProductos.Columns.Add(40, "Color")
        DbProductos.Columns.Add(41, "Precio Lote *")
        DbProductos.Columns.Add(42, "Departamento")
        DbProductos.Columns.Add(43, "Sub Departamento")
        ' Columns 44 to 46 have the same header as column 22, so code must tell these discount
        ' columns apart by index or name, not by header.
        DbProductos.Columns.Add(44, "Desc %+")
        DbProductos.Columns.Add(45, "Desc %+")
        DbProductos.Columns.Add(46, "Desc %+")
        DbProductos.Columns.Add(47, "Referencia")
        DbProductos.Columns.Add(48, "Dep. 4")
        DbProductos.Columns.Add(49, "Dep. 5")
        DbProductos.Columns.Add(50, "Dep. 6")
        DbProductos.Columns.Add(51, "Dep. 7")
        DbProductos.Columns.Add(52, "Dep. 8")
        DbProductos.Columns.Add(53, "Dep. 9")
        DbProductos.Columns.Add(54, "Dep. 10")
        DbProductos.Columns.Add(55, "Costo x Moneda")
        DbProductos.Columns.Add(56, "ExA")
        DbProductos.Columns.Add(57, "ExB")
        ' Only the numeric columns are right-aligned. Text columns such as Moneda (20), Factura
        ' (25), Lote (37) and the department names stay left-aligned.
        DbProductos.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(31).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(41).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(44).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(45).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(46).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(48).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(49).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(50).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(51).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(52).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(53).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(54).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbProductos.Columns(55).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Column 0 is hidden but still exists, so it can hold row data that is never shown.
        DbProductos.Columns(0).Visible = False
    End Sub

    ''' <summary>
    ''' Pressing Enter in the lot box moves focus to the lot date.
    ''' </summary>
    Private Sub Txtlote_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtlote.KeyPress
        If e.KeyChar = Chr(13) Then datelote.Focus()
    End Sub

    ''' <summary>
    ''' The highlight is applied only while the date picker is enabled, so a disabled control keeps
    ''' its normal look.
    ''' </summary>
    Private Sub datelote_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles datelote.GotFocus
        If datelote.Enabled Then datelote.BackColor = Color.LightGreen
    End Sub

    Private Sub datelote_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles datelote.LostFocus
        If datelote.Enabled Then datelote.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' When Enter is pressed and chktyc is checked while GrpTyC is enabled, focus stays on the
    ''' date. Otherwise it moves to the lot price combo. The VB And evaluates both checks.
    ''' </summary>
    Private Sub datelote_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles datelote.KeyPress
        If e.KeyChar = Chr(13) Then
            If chktyc.CheckState = CheckState.Checked And GrpTyC.Enabled Then Exit Sub
            cmbpricelote.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Each delete menu item calls Deletecompras with a different mode: 1 here, 0 and 2 below. The
    ''' success message appears only when Deletecompras returns True.
    ''' </summary>
    Private Sub EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Click
        If Deletecompras(1) Then MsgBox("¡Compra eliminada Satisfactoriamente!", MsgBoxStyle.Exclamation, "Eliminar Compra")
    End Sub

    Private Sub EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Click
        If Deletecompras(0) Then MsgBox("¡Compra eliminada Satisfactoriamente!", MsgBoxStyle.Exclamation, "Eliminar Compra")

    End Sub

    ''' <summary>
    ''' Uses the Information icon for its success message, while the other two delete items use
    ''' Exclamation.
    ''' </summary>
    Private Sub EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Click
        If Deletecompras(2) Then MsgBox("¡Compra eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Eliminar Compra")
    End Sub

    ''' <summary>
    ''' Forwards the click to tlnueva, so starting a new purchase runs the same handler from either
    ''' button.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles TlNuevaCompra.Click
        tlnueva.PerformClick()
    End Sub

    ''' <summary>
    ''' Enter moves to whichever first field is editable: the price box when prices are being
    ''' edited, otherwise the first percentage box. This matches the read-only state Siloca sets.
    ''' </summary>
    Private Sub cmbmelocambia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmelocambia.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtprecio1.ReadOnly = False Then
                txtprecio1.Focus()
            Else
                txtpr1.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Focused check means only a change the user makes runs Siloca. Selections set in code do
    ''' not.
    ''' </summary>
    Private Sub cmbmelocambia_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmelocambia.SelectedIndexChanged
        If Not cmbmelocambia.Focused Then Exit Sub
        Siloca()
    End Sub

    ''' <summary>
    ''' Lets the user edit either the five sale prices or the five percentages, never both. The
    ''' match is exact. Any other text, including an empty one, makes the price boxes editable and
    ''' the percentages read-only.
    ''' </summary>
    Public Sub Siloca()
        If cmbmelocambia.Text = "Definiendo el Porcentaje de Ganancia" Then
            txtprecio1.ReadOnly = True
            txtprecio2.ReadOnly = True
            txtprecio3.ReadOnly = True
            txtprecio4.ReadOnly = True
            txtprecio5.ReadOnly = True
            txtpr1.ReadOnly = False
            txtpr2.ReadOnly = False
            txtpr3.ReadOnly = False
            txtpr4.ReadOnly = False
            txtpr5.ReadOnly = False

        Else
            txtpr1.ReadOnly = True
            txtpr2.ReadOnly = True
            txtpr3.ReadOnly = True
            txtpr4.ReadOnly = True
            txtpr5.ReadOnly = True
            txtprecio1.ReadOnly = False
            txtprecio2.ReadOnly = False
            txtprecio3.ReadOnly = False
            txtprecio4.ReadOnly = False
            txtprecio5.ReadOnly = False
        End If
        ' LockbyRestriccion runs after the toggle, so when KeepLock is set its locks override the
        ' read-only states just set. The recalculation then runs with the final state.
        If KeepLock Then LockbyRestriccion()
        CalculoPreciosVenta()
    End Sub

    ''' <summary>
    ''' Shows the five sale prices in a second currency and updates the currency captions. Val of
    ''' lblmonedasem picks the currency: 1 gives Monex1, 2 gives Monex2, and any other value,
    ''' including text Val reads as 0, keeps Mone.
    ''' </summary>
    Sub CalcularVmonedas()
        Dim Td As Integer = CInt(Val(lblmonedasem.Text))
        Dim Teti As String = Mone.ToString
        Dim Moneda As String = Mone.ToString
        If Td = 1 Then
            Teti = Monex1.ToString
        ElseIf Td = 2 Then
            Teti = Monex2.ToString
        End If
        lblmoneor.Text = Teti
        Label136.Text = Teti
        lblmoneoficial.Text = Teti
        Label42.Text = Teti
        Label101.Text = Mone.ToString
        Label71.Text = Mone.ToString
        Label73.Text = Mone.ToString
        ' Label42 was set to Teti above, but this later assignment leaves it showing Mone.
        Label42.Text = Mone.ToString
        Label179.Text = Teti
        Label181.Text = Mone.ToString
        Dim vv1 As Double
        ' A price box that is not numeric leaves its value at 0, so its label shows a formatted
        ' zero. Each price is converted with the internal rate of the currency chosen by Td.
        If IsNumeric(txtprecio1.Text) Then vv1 = PriceInDifMoneyUPS(CDbl(txtprecio1.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Td)))
        Dim vv2 As Double
        If IsNumeric(txtprecio2.Text) Then vv2 = PriceInDifMoneyUPS(CDbl(txtprecio2.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Td)))
        Dim vv3 As Double
        If IsNumeric(txtprecio3.Text) Then vv3 = PriceInDifMoneyUPS(CDbl(txtprecio3.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Td)))
        Dim vv4 As Double
        If IsNumeric(txtprecio4.Text) Then vv4 = PriceInDifMoneyUPS(CDbl(txtprecio4.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Td)))
        Dim vv5 As Double
        If IsNumeric(txtprecio5.Text) Then vv5 = PriceInDifMoneyUPS(CDbl(txtprecio5.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Td)))
        Me.lblpreciop1.Text = My_Formati(vv1, DecTot, 1)
        Me.lblpreciop2.Text = My_Formati(vv2, DecTot, 1)
        Me.lblpreciop3.Text = My_Formati(vv3, DecTot, 1)
        Me.lblpreciop4.Text = My_Formati(vv4, DecTot, 1)
        Me.lblpreciop5.Text = My_Formati(vv5, DecTot, 1)
        ' Fills the exchange-rate label only when the purchase currency is Mone, the display
        ' currency is a different one, and the label currently reads zero. A rate already entered
        ' is never overwritten.
        If cmbtipomenda.Text = Mone.ToString And Teti <> Mone.ToString Then
            If CDbl(lbltscambio.Text) = 0 Then
                lbltscambio.Text = My_Formati(DevMonedaValorcambioInternaDBL(Teti), DecTot, 1)
                Label159.Text = "Valor de tasa de Interna"
            End If
        End If
    End Sub

    Private Sub lblpreciop1_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop1.MouseHover
        Lomuestraaqui(1)
    End Sub

    Private Sub lblpreciop2_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop2.MouseHover
        Lomuestraaqui(2)
    End Sub

    Private Sub lblpreciop3_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop3.MouseHover
        Lomuestraaqui(3)
    End Sub

    Private Sub lblpreciop4_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop4.MouseHover
        Lomuestraaqui(4)
    End Sub

    Private Sub lblpreciop5_MouseHover(sender As Object, e As EventArgs) Handles lblpreciop5.MouseHover
        Lomuestraaqui(5)
    End Sub

    ''' <summary>
    ''' Builds the tooltip for one converted price label, picked by index 1 to 5. Any other index
    ''' leaves lb1 as a new Label that is not on the form and the value at 0, so no tooltip is set
    ''' on the form. When YesIva is set, the tooltip shows the price with tax removed; otherwise it
    ''' shows the price with tax added.
    ''' </summary>
    Sub Lomuestraaqui(ByVal ilo As Integer)
        Dim tpx As String = ""
        Dim vvc As Double = 0.0
        Dim vvs As Double = 0.0
        Dim tpp As String = ""
        Dim lb1 As New Label
        If ilo = 1 Then
            If IsNumeric(Me.lblpreciop1.Text) Then vvs = CDbl(Me.lblpreciop1.Text)
            lb1 = Me.lblpreciop1
        ElseIf ilo = 2 Then
            If IsNumeric(Me.lblpreciop2.Text) Then vvs = CDbl(Me.lblpreciop2.Text)
            lb1 = Me.lblpreciop2
        ElseIf ilo = 3 Then
            If IsNumeric(Me.lblpreciop3.Text) Then vvs = CDbl(Me.lblpreciop3.Text)
            lb1 = Me.lblpreciop3
        ElseIf ilo = 4 Then
            If IsNumeric(Me.lblpreciop4.Text) Then vvs = CDbl(Me.lblpreciop4.Text)
            lb1 = Me.lblpreciop4
        ElseIf ilo = 5 Then
            If IsNumeric(Me.lblpreciop5.Text) Then vvs = CDbl(Me.lblpreciop5.Text)
            lb1 = Me.lblpreciop5
        End If
        If YesIva Then
            tpp = " Precio de Venta sin " + IVApais.ToString
            ' The tax factor is built as text: "1." plus the rate formatted as "00.00" with any
            ' dot or comma removed. A rate of 16 gives "1.1600", and Val reads it as
            ' 1.16. A rate of 8 gives 1.08. The pattern only holds for rates from 0 to 99.99.
            ' Rates with more than two decimals are rounded to two first. For example, a price of
            ' 116 at 16 becomes 100 without tax.
            vvc = CDbl(My_Formati((vvs / Val("1." + Replace(Replace(Format(CDbl(Me.txteiva1.Text), "00.00"), ",", ""), ".", ""))), DecTot, 0))
            tpx = Mone.ToString + " " + CStr(vvc)
        Else
            tpp = " Precio de Venta con " + IVApais.ToString
            ' For example, 100 at a rate of 16 gives 100 × 1.16 = 116. The value is formatted to
            ' DecTot decimals, then turned back into a number for display.
            vvc = CDbl(My_Formati((vvs * Val("1." + Replace(Replace(Format(CDbl(Me.txteiva1.Text), "00.00"), ",", ""), ".", ""))), DecTot, 0))
            tpx = Mone.ToString + " " + CStr(vvc)
        End If
        ' A zero or negative price leaves any earlier tooltip on that label unchanged.
        If vvs > 0 Then
            Me.tpl1.SetToolTip(lb1, tpx)
            Me.tpl1.ToolTipTitle = tpp
            Me.tpl1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        End If
    End Sub

    ''' <summary>
    ''' Enter moves from the purchase tax combo to the currency combo.
    ''' </summary>
    Private Sub cmbivacompra_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbivacompra.KeyPress
        If e.KeyChar = Chr(13) Then cmbtipomenda.Focus()
    End Sub

    ''' <summary>
    ''' As with cmbmelocambia, AplicarFormula runs only when the user changes the selection, not
    ''' when code does.
    ''' </summary>
    Private Sub cmbivacompra_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmbivacompra.SelectedIndexChanged
        If Not cmbivacompra.Focused Then Exit Sub
        AplicarFormula()
    End Sub

    ''' <summary>
    ''' Prints the product grid (mode 1) if it has rows. The next button prints the purchase list
    ''' (mode 0) under the same check.
    ''' </summary>
    Private Sub ToolStripButton3_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If DbProductos.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(1, True)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        If Dbcompra.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)
    End Sub

    ''' <summary>
    ''' HrespA is cleared before Seguro so that only a confirmation set inside Seguro lets the
    ''' export go on. Cancelling, or any path that leaves it False, ends here.
    ''' </summary>
    Private Sub ToolStripButton5_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If DbProductos.Rows.Count = 0 Then Exit Sub
        HrespA = False
        Seguro(15, "Exportar datos de compras")
        If Not HrespA Then Exit Sub
        Dim sfdlg As New SaveFileDialog
        sfdlg.Title = "Exportar Productos en Compra Actual"
        sfdlg.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' Any exception from the dialog ends this with no message.
        Try
            If sfdlg.ShowDialog = DialogResult.OK Then
                ' The delimiter is always a tab, even when the .csv filter is chosen, and the
                ' footer is empty. The result message depends on ExportarReporteS returning True.
                If ExportarReporteS(Me.DbProductos, "Productos Incluidos en Documento " + Me.lblfact1.Text + " de fecha " + Me.lblfecha1.Text, sfdlg.FileName, "", vbTab, False) Then MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio") Else MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, sfdlg.Title)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Exports the purchase list after the same HrespA confirmation. The title records the filter
    ''' text and the date range from date1 and date2.
    ''' </summary>
    Private Sub ExportarElListadoDeComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarElListadoDeComprasToolStripMenuItem.Click
        If Me.Dbcompra.Rows.Count = 0 Then Exit Sub
        HrespA = False
        Seguro(15, "")
        If Not HrespA Then Exit Sub
        Dim sfdlg As New SaveFileDialog
        sfdlg.Title = "Exportar Todas las compras"
        sfdlg.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If sfdlg.ShowDialog = DialogResult.OK Then
                ' The footer is "Totales", then 16 tabs, then the grand total, which places the
                ' total in the 17th tab-separated field.
                If ExportarReporteS(Me.Dbcompra, "Listado Historico de Compras " + Me.cmbmoving.Text + ",desde " + CStr(Me.date1.Value) + " hasta " + CStr(Me.date2.Value), sfdlg.FileName, "Totales" + StrDup(16, vbTab) + Me.lbtotalg.Text, vbTab, False) Then MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio") Else MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, sfdlg.Title)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
