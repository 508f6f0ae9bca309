' Bulk-edits service records shown in the grid dbchargue and writes the checked rows back to the
' servicios table in MySQL. The many menu handlers each pick an operation by storing a mode string
' in lblqueencontre and enabling tlcheck. lblavise holds the search mode, and pressing Enter in
' txtfilt1 runs Linkdeacciones to load rows. Tlapplic_Click writes nothing until lblresultado
' reads "Ok". For each checked row it sends one UPDATE through CrearVarios and, when SucurYes is
' 1, passes the same statement to EntornoSucursalPrepara. The flag TipTon and the panel tlypanel
' are shared state that stay locked while the writes run.
Imports MySql.Data.MySqlClient

Partial Public Class accservi
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one UPDATE per checked row from the grid's current cell values and counts only the
    ''' statements that CrearVarios reports as done. Rows that fail are skipped silently, and the
    ''' final message only tells whether at least one row succeeded.
    ''' </summary>
    Private Sub Tlapplic_Click(sender As Object, e As EventArgs) Handles tlapplic.Click
        ' Any other label text, such as "..." after a previous run, makes the button do nothing,
        ' so a successful prior step that sets "Ok" is a precondition.
        If Me.lblresultado.Text <> "Ok" Then Exit Sub
        ' TipTon stays True for the whole loop and is cleared at the end; the panel and both
        ' buttons are disabled so no new operation or second apply can start mid-run.
        TipTon = True
        tlypanel.Enabled = False
        Me.lblresultado.Text = "..>"
        Me.tlapplic.Enabled = False
        Me.tlcheck.Enabled = False

        Dim conta As Integer = 0
        Me.pb1.Value = 0
        ' The maximum counts every row, but the bar only advances for checked rows, so the bar is
        ' forced to full after the loop.
        Me.pb1.Maximum = dbchargue.RowCount
        Me.pb1.Value = 0
        For i As Integer = 0 To dbchargue.RowCount - 1
            ' Column 0 is the row's check box; unchecked rows are left untouched in the database.
            If CBool(dbchargue.Item(0, i).Value) Then
                ' Column map: 1 is the scode key, 2 the description (upper-cased), 3 the currency
                ' via DevMonedaID, 4 the tax via DevTaxNameINT, 5 to 16 the cost, price and
                ' percent numbers, 19 and 20 text fields, 21 discount and 22 commission; columns
                ' 17 and 18 are not written. Each number goes through CDbl and then CStr, which
                ' uses the current culture, so the comma is replaced with a dot for SQL. For
                ' example, 12,5 in a comma-decimal culture becomes "12.5". Appending "" turns a
                ' Nothing cell into an empty string before escaping.
                Dim scode As String = "UPDATE servicios SET sdescribe='" & MySqlHelper.EscapeString(CStr(dbchargue.Item(2, i).Value).ToUpper()) & "',smoneydif=" & DevMonedaID(dbchargue.Item(3, i).Value) & ",siva=" & DevTaxNameINT(dbchargue.Item(4, i).Value) & ",scostoreal=" & Replace(CStr(CDbl(dbchargue.Item(5, i).Value)), ",", ".") & ",sgastos=" & Replace(CStr(CDbl(dbchargue.Item(6, i).Value)), ",", ".") & ",sdesc1=" & Replace(CStr(CDbl(dbchargue.Item(7, i).Value)), ",", ".") & ",scosto=" & Replace(CStr(CDbl(dbchargue.Item(8, i).Value)), ",", ".") & ",sventa1=" & Replace(CStr(CDbl(dbchargue.Item(9, i).Value)), ",", ".") & ",sporc1=" & Replace(CStr(CDbl(dbchargue.Item(10, i).Value)), ",", ".") & ",sventa2=" & Replace(CStr(CDbl(dbchargue.Item(11, i).Value)), ",", ".") & ",sporc2=" & Replace(CStr(CDbl(dbchargue.Item(12, i).Value)), ",", ".") & ",sventa3=" & Replace(CStr(CDbl(dbchargue.Item(13, i).Value)), ",", ".") & ",sporc3=" & Replace(CStr(CDbl(dbchargue.Item(14, i).Value)), ",", ".") & ",sventa4=" & Replace(CStr(CDbl(dbchargue.Item(15, i).Value)), ",", ".") & ",sporc4=" & Replace(CStr(CDbl(dbchargue.Item(16, i).Value)), ",", ".") & ",semptychk='" & MySqlHelper.EscapeString(dbchargue.Item(19, i).Value & "") & "',smedida='" & MySqlHelper.EscapeString(dbchargue.Item(20, i).Value & "") & "',sdescuenta='" & Replace(CStr(CDbl(dbchargue.Item(21, i).Value)), ",", ".") & "',scomision='" & Replace(CStr(CDbl(dbchargue.Item(22, i).Value)), ",", ".") & "' where scode='" & MySqlHelper.EscapeString(dbchargue.Item(1, i).Value & "") & "';"
                ' The second argument 1 is passed as is. A False result leaves conta unchanged and
                ' skips the branch-sync call.
                If CrearVarios(scode, 1) = True Then
                    ' Runs only after the local update succeeded, with mode 2, the row's service
                    ' code and the exact SQL just executed.
                    If SucurYes = 1 Then EntornoSucursalPrepara(2, CStr(dbchargue.Item(1, i).Value), scode, 0, False)
                    conta = conta + 1
                End If
                Me.pb1.Value += 1
            End If
        Next
        Me.pb1.Value = Me.pb1.Maximum
        ' conta is 0 both when every update failed and when no row was checked, and both cases
        ' show the same failure message.
        If conta = 0 Then
            MsgBox("¡No se pudo aplicar ninguno de los cambios solicitados!", MsgBoxStyle.Exclamation, "Proceso Fallido")
        Else
            MsgBox("¡Aplicados los cambios solicitados!", MsgBoxStyle.Information, "Proceso Satisfactorio")
        End If
        ' Resets the label so a new check must set "Ok" again before another apply, then unlocks
        ' the UI and clears the local edit state.
        Me.lblresultado.Text = "..."
        TipTon = False
        tlypanel.Enabled = True
        limpiarLocal()
    End Sub

    Private Sub Txtfilt1_DragDrop(sender As Object, e As DragEventArgs) Handles txtfilt1.DragDrop

    End Sub

    ''' <summary>
    ''' The first block filters keystrokes and the second acts on Enter. Both read the mode held in
    ''' lblavise. In "Reemplazar" mode no character filtering happens at all.
    ''' </summary>
    Private Sub Txtfilt1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfilt1.KeyPress
        If Me.lblqueencontre.Text <> "Reemplazar" Then
            ' The four text-search modes accept any character; every other mode, including an
            ' empty lblavise, restricts input to numbers.
            Select Case Me.lblavise.Text
                Case "Que Contenga..."

                Case "Extras"

                Case "Departamento"

                Case "Garantía"

                Case Else
                    ' Either decimal key is passed through Cambiadecimales, and the result is used
                    ' as a character code, so the user can type either separator.
                    If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
                    Select Case e.KeyChar
                        ' Backspace, Enter, both separators and digits pass through; anything else
                        ' is replaced by vbNullChar, which cancels the key.
                        Case ChrW(8), ChrW(13), ","c, "."c
                        Case "0"c To "9"c
                        Case Else
                            e.KeyChar = vbNullChar
                    End Select
            End Select
        End If

        ' Enter starts a search only in the four text modes; in numeric modes Enter does nothing
        ' here.
        If e.KeyChar = ChrW(13) Then
            Select Case Me.lblavise.Text
                Case "Que Contenga..."
                    If txtfilt1.Text = "" Then
                        MsgBox("¡Debe definir la palabra clave a buscar!", MsgBoxStyle.Exclamation, "No ha definido la palabra")
                        Exit Sub
                    End If
                    ' Single quotes are removed before the text reaches Linkdeacciones. Clearing
                    ' lblavise afterwards drops the box back to numeric filtering, so another
                    ' search needs a menu choice first.
                    Linkdeacciones(Replace(txtfilt1.Text, "'", ""))
                    Me.lblavise.Text = ""
                Case "Extras"
                    If txtfilt1.Text = "" Then
                        MsgBox("¡Debe definir el Extra a buscar!", MsgBoxStyle.Exclamation, "No ha definido el Extra a buscar")
                        Exit Sub
                    End If
                    Linkdeacciones(Replace(txtfilt1.Text, "'", ""))
                    Me.lblavise.Text = ""
                Case "Garantía"
                    If txtfilt1.Text = "" Then
                        MsgBox("¡Debe definir la garantía a buscar!", MsgBoxStyle.Exclamation, "No ha definido la garantía")
                        Exit Sub
                    End If
                    Linkdeacciones(Replace(txtfilt1.Text, "'", ""))
                    Me.lblavise.Text = ""
                Case "Departamento"
                    If txtfilt1.Text = "" Then
                        MsgBox("¡Debe definir el Departamento a buscar!", MsgBoxStyle.Exclamation, "No ha definido el Departamento a buscar")
                        Exit Sub
                    End If
                    Linkdeacciones(Replace(txtfilt1.Text, "'", ""))
                    Me.lblavise.Text = ""
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Second input box: digits, separators, backspace and Enter only, unless the mode is
    ''' "Reemplazar".
    ''' </summary>
    Private Sub Txtfilt2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtfilt2.KeyPress
        If Me.lblqueencontre.Text <> "Reemplazar" Then
            If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case ChrW(8), ChrW(13), ","c, "."c
                Case "0"c To "9"c
                Case Else
                    e.KeyChar = vbNullChar
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Operation handlers share one pattern: ignore the click on an empty grid, reset with
    ''' limpiarLocal, store the mode text and enable tlcheck. The mode string must match exactly
    ''' whatever code reads lblqueencontre.
    ''' </summary>
    Private Sub DefinirUnPorcentajeDeDescuentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirUnPorcentajeDeDescuentoToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Descuento PP"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de Descuento"
        ' The discount and commission modes take their value only from txtfilt1, so txtfilt2 is
        ' locked.
        txtfilt2.ReadOnly = True
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' Only clicks on column 0, the check-box column, are acted on; the row index is kept in slrow
    ''' before accione is called with it.
    ''' </summary>
    Private Sub dbchargue_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbchargue.CellContentClick
        If dbchargue.Rows.Count = 0 Then Exit Sub
        slrow = dbchargue.CurrentRow.Index
        Select Case dbchargue.CurrentCell.ColumnIndex
            Case 0
                accione(slrow)
        End Select
    End Sub

    ''' <summary>
    ''' Same flow as the discount mode, with the value read as a commission percent.
    ''' </summary>
    Private Sub DefinirUnPorcentajeDeComisiónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirUnPorcentajeDeComisiónToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Comisiones PP"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de Comisión"
        txtfilt2.ReadOnly = True
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub TodosLosProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodosLosProductosToolStripMenuItem.Click
        lblavise.Text = "Todos"
        limpiarLocal()
        dbchargue.Rows.Clear()
        Linkdeacciones("Todos los Servicios")
    End Sub

    ''' <summary>
    ''' The tax modes need no typed value, so txtfilt1 is not made editable; the choice of tax is
    ''' carried entirely by the mode string.
    ''' </summary>
    Private Sub DefinirTodosAExentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirTodosAExentoToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Impuestos EX"
        tlcheck.Enabled = True
    End Sub

    Private Sub DefinirTodosAIVA1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirTodosAIVA1ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Impuestos I1"
        tlcheck.Enabled = True
    End Sub

    Private Sub DefinirTodosAIVA2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirTodosAIVA2ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Impuestos I2"
        tlcheck.Enabled = True
    End Sub

    Private Sub DefinirTodosAIVA3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirTodosAIVA3ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Impuestos I3"
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' Percent modes unlock txtfilt1 for a number that the KeyPress filter limits to digits and
    ''' separators; this one targets every sale price together.
    ''' </summary>
    Private Sub PorcentajeSobrePreciosDeVentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorcentajeSobrePreciosDeVentaToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Todos PVP"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' Same increase flow, applied to the invoice cost instead of the sale prices.
    ''' </summary>
    Private Sub AToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Costo Factura"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' The per-price variants differ only in the trailing price number 1 to 4 in the mode string.
    ''' </summary>
    Private Sub AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Precio 1"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Precio 2"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Precio 3"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Precio 4"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' The decrease modes mirror the increase handlers above, with "Disminuir" in place of
    ''' "Aumentar" in the mode string.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Todos PVP"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Costo Factura"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Precio 1"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Precio 2"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Precio 3"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Precio 4"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' The value typed here is an absolute amount rather than a percent; the "#.##" hint is
    ''' replaced at once by the instruction text.
    ''' </summary>
    Private Sub DefinirTodosLosPreciosDeVentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirTodosLosPreciosDeVentaToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Todos los PVP"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "#.##"
        Me.lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub DefinirSoloElPrecioDeVenta1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirSoloElPrecioDeVenta1ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Precio Venta 1"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "#.##"
        Me.lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' Sets the invoice cost to the typed amount, using the same input flow as the fixed-price
    ''' modes.
    ''' </summary>
    Private Sub DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Costo Factura"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "#.##"
        Me.lblaa1.Text = "Escriba el Costo a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem10_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem10.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Precio Venta 2"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "#.##"
        Me.lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem11.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Precio Venta 3"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "#.##"
        Me.lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem12.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Precio Venta 4"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "#.##"
        Me.lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' The currency modes A, B and C take no typed value; the letter in the mode string selects the
    ''' currency.
    ''' </summary>
    Private Sub mnudefine1_Click(sender As Object, e As EventArgs) Handles mnudefine1.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Define Moneda A"
        tlcheck.Enabled = True
    End Sub

    Private Sub mnudefine2_Click(sender As Object, e As EventArgs) Handles mnudefine2.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Define Moneda B"
        tlcheck.Enabled = True
    End Sub

    Private Sub mnudefine3_Click(sender As Object, e As EventArgs) Handles mnudefine3.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Define Moneda C"
        tlcheck.Enabled = True
    End Sub

    Private Sub dbchargue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbchargue.DoubleClick
    End Sub

    ''' <summary>
    ''' Profit-percent modes for prices 1 to 4 follow the same input flow as the increase and
    ''' decrease modes.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem14.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Definir % Gana Precio 1"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de ganancia"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem15.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Definir % Gana Precio 2"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de ganancia"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' The mode text is spelled "Decimeles", and any code comparing against it must use that exact
    ''' spelling. No input value is requested.
    ''' </summary>
    Private Sub AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Quitar Decimeles PVP"
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem16.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Definir % Gana Precio 3"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de ganancia"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    Private Sub ToolStripMenuItem17_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem17.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Definir % Gana Precio 4"
        Me.txtfilt1.ReadOnly = False
        Me.lblaa1.Text = "%"
        Me.lblaa1.Text = "Escriba el porcentaje de ganancia"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens help with the topic key "invavanced" and an empty second argument.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Showhelp1("invavanced", "")
    End Sub

    ''' <summary>
    ''' Unlike the operation modes, this sets the search mode in lblavise and does not enable
    ''' tlcheck. The grid is emptied and txtfilt1 cleared and unlocked, so Enter in txtfilt1 then
    ''' runs the warranty search.
    ''' </summary>
    Private Sub GarantíaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GarantíaToolStripMenuItem.Click
        lblavise.Text = "Garantía"
        limpiarLocal()
        dbchargue.Rows.Clear()
        txtfilt1.ReadOnly = False
        txtfilt1.Text = ""
        lblaa1.Text = "Abc123.."
        lblaa1.Text = "Escriba la palabra y pulse Enter"
        txtfilt1.Focus()
    End Sub
End Class
