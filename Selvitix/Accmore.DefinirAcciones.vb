' Drives bulk price actions on the product grid dbchargue inside the Accmore form. Each action
' menu handler first calls limpiarLocal to reset the status labels, lock both input boxes and
' disable tlcheck and tlapplic. It then writes an action name into lblqueencontre, unlocks
' txtfilt1 when the action needs a number, and enables tlcheck; most of these handlers do nothing
' on an empty grid. QuitarDecimales walks the grid rows and, for each selected one, normalises
' cost, discount and commission, reformats the five list prices, and recomputes the percentage
' column beside each price from the cost and the price net of IVA. Other handlers clear the grid
' for a reload, set the filter label, or pass a clicked selection cell's row to Accione.
Imports System.ComponentModel

Partial Public Class Accmore
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns how many rows were processed, counting only rows whose column 0 is set. Column
    ''' roles: 4 tax name, 5 cost, 6 discount %, 7 commission %, 8 fallback cost, 9/11/13/15/17 list
    ''' prices 1 to 5, 10/12/14/16/18 their percentages, 23 a multiplier used only for list 5. It
    ''' reads the shared YesIva, Iva1 to Iva3 and DecTot, and it writes its results straight into
    ''' the grid cells.
    ''' </summary>
    Public Function QuitarDecimales() As Integer
        Dim cont As Integer
        Dim consec As Integer = 0
        ' IVA holds a percentage rate such as 12, not a factor such as 1.12. It is set again for
        ' every selected row before any use.
        Dim IVA As Double
        Dim PreciCosto As Double
        Dim PreciListaNuevo As Double
        Dim PreciLista2Nuevo As Double, PreciLista3Nuevo As Double, PreciLista4Nuevo As Double, PreciLista5Nuevo As Double
        Dim PreciCostSinIVANueva As Double
        Dim PreciCostSinIVA As Double
        Dim DescuenP As Double
        Dim ComisiP As Double

        ' Mostrar el Control ProgressBar
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        ' With zero rows the loop runs 0 To -1, so its body never executes and the function
        ' returns 0.
        For cont = 0 To CInt(dbchargue.RowCount - 1)
            ' Column 0 is the selection cell, and only rows where it evaluates True are touched.
            ' Unselected rows still move the progress bar.
            If dbchargue.Item(0, cont).Value Then
                ' When YesIva is off, every row is priced with IVA 0, so each net price equals its
                ' list price.
                If YesIva Then
                    ' The tax name in column 4 is compared with the names DevTaxNameSTR returns
                    ' for slots 1 to 3, in that order. The first match picks Iva1, Iva2 or Iva3.
                    If dbchargue.Item(4, cont).Value = DevTaxNameSTR(1) Then
                        IVA = Iva1
                    Else
                        If dbchargue.Item(4, cont).Value = DevTaxNameSTR(2) Then
                            IVA = Iva2
                        Else
                            If dbchargue.Item(4, cont).Value = DevTaxNameSTR(3) Then
                                IVA = Iva3
                            Else
                                ' The fourth tax name gives IVA 0, and so does any name that
                                ' matches none of the four.
                                If dbchargue.Item(4, cont).Value = DevTaxNameSTR(4) Then
                                    IVA = 0
                                Else
                                    IVA = 0
                                End If
                            End If
                        End If
                    End If
                Else
                    IVA = 0
                End If
                ' A non-numeric cost is overwritten with 0 in the grid itself. This lets the CDbl
                ' on the next check convert it without failing.
                If Not IsNumeric(dbchargue.Item(5, cont).Value) Then
                    dbchargue.Item(5, cont).Value = 0
                End If
                ' A cost of zero or less is replaced by the value in column 8. That value is
                ' written back into column 5 before PreciCosto reads it.
                If CDbl(dbchargue.Item(5, cont).Value) <= 0 Then
                    dbchargue.Item(5, cont).Value = dbchargue.Item(8, cont).Value
                End If
                PreciCosto = dbchargue.Item(5, cont).Value
                ' The discount and commission cells get the same repair as the cost: non-numeric
                ' text becomes 0 in the grid. A blank percentage therefore adds nothing.
                If Not IsNumeric(dbchargue.Item(6, cont).Value) Then
                    dbchargue.Item(6, cont).Value = 0
                End If
                DescuenP = dbchargue.Item(6, cont).Value
                If Not IsNumeric(dbchargue.Item(7, cont).Value) Then
                    dbchargue.Item(7, cont).Value = 0
                End If
                ComisiP = dbchargue.Item(7, cont).Value
                '***************************************************************
                ' intentar determinar el costo sin iva
                '***************************************************************
                Dim trydes As Double = My_Formati(PreciCosto * DescuenP / 100, DecTot, 0)
                Dim tryco As Double = My_Formati(PreciCosto * ComisiP / 100, DecTot, 0)
                ' PreciCostSinIVA feeds lists 1 to 4. The next step multiplies it by column 23 to
                ' get PreciCostSinIVANueva, which only list 5 uses; a column 23 of 1.1 turns 115
                ' into 126.5.
                PreciCostSinIVA = My_Formati(PreciCosto + trydes + tryco, DecTot, 0)
                ' contiene el nuevo precio de costo para cada iva
                ' ---------------------------
                ' actualizar
                ' ------------------------
                PreciCostSinIVANueva = PreciCostSinIVA * CDbl(dbchargue.Item(23, cont).Value)
                ' Each list price is read and passed to My_Formati with 0 as its decimal argument.
                ' The variable keeps that reformatted value for the percentage work below.
                PreciListaNuevo = dbchargue.Item(9, cont).Value
                PreciListaNuevo = My_Formati(PreciListaNuevo, 0, 0)
                PreciLista2Nuevo = dbchargue.Item(11, cont).Value
                PreciLista2Nuevo = My_Formati(PreciLista2Nuevo, 0, 0)
                PreciLista3Nuevo = dbchargue.Item(13, cont).Value
                PreciLista3Nuevo = My_Formati(PreciLista3Nuevo, 0, 0)
                PreciLista4Nuevo = dbchargue.Item(15, cont).Value
                PreciLista4Nuevo = My_Formati(PreciLista4Nuevo, 0, 0)
                PreciLista5Nuevo = dbchargue.Item(17, cont).Value
                PreciLista5Nuevo = My_Formati(PreciLista5Nuevo, 0, 0)
                ' The grid cells receive the reformatted prices formatted again with DecTot and
                ' mode 1. The variables themselves keep the zero-decimal form.
                dbchargue.Item(9, cont).Value = My_Formati(PreciListaNuevo, DecTot, 1)
                dbchargue.Item(11, cont).Value = My_Formati(PreciLista2Nuevo, DecTot, 1)
                dbchargue.Item(13, cont).Value = My_Formati(PreciLista3Nuevo, DecTot, 1)
                dbchargue.Item(15, cont).Value = My_Formati(PreciLista4Nuevo, DecTot, 1)
                dbchargue.Item(17, cont).Value = My_Formati(PreciLista5Nuevo, DecTot, 1)
                '*********************************************************************************
                ' Enero 11 de 2.012
                '*********************************************************************************
                Dim tNumero As Double = PreciListaNuevo / Val("1." & Replace(Replace(Format(IVA, "00.00"), ",", ""), ".", ""))
                ' The divisor is built as text. For an IVA of 12, Format gives "12.00" or "12,00",
                ' whose dot or comma is removed, giving "1.1200", which is 1.12. An IVA of 0 gives
                ' 1. The result equals 1 + IVA/100 under both separators for rates from 0 to
                ' 99.99. DevPorcent then receives the base cost and the price net of
                ' IVA.
                dbchargue.Item(10, cont).Value = My_Formati(DevPorcent(PreciCostSinIVA, tNumero), DecTot, 1)
                ' The same divisor is rebuilt for each list, so all five prices in a row are
                ' divided by one rate.
                tNumero = PreciLista2Nuevo / Val("1." & Replace(Replace(Format(IVA, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(12, cont).Value = My_Formati(DevPorcent(PreciCostSinIVA, tNumero), DecTot, 1)
                tNumero = PreciLista3Nuevo / Val("1." & Replace(Replace(Format(IVA, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(14, cont).Value = My_Formati(DevPorcent(PreciCostSinIVA, tNumero), DecTot, 1)
                tNumero = PreciLista4Nuevo / Val("1." & Replace(Replace(Format(IVA, "00.00"), ",", ""), ".", ""))
                dbchargue.Item(16, cont).Value = My_Formati(DevPorcent(PreciCostSinIVA, tNumero), DecTot, 1)
                tNumero = PreciLista5Nuevo / Val("1." & Replace(Replace(Format(IVA, "00.00"), ",", ""), ".", ""))
                ' Unlike lists 1 to 4, list 5 is measured against the cost scaled by column 23. A
                ' multiplier of 1 makes it match the others.
                dbchargue.Item(18, cont).Value = My_Formati(DevPorcent(PreciCostSinIVANueva, tNumero), DecTot, 1)
                ' Any negative percentage from DevPorcent is stored as 0. These checks run after
                ' all five cells are written, and CDbl reads back the formatted cell values.
                If CDbl(dbchargue.Item(10, cont).Value) < 0 Then dbchargue.Item(10, cont).Value = 0
                If CDbl(dbchargue.Item(12, cont).Value) < 0 Then dbchargue.Item(12, cont).Value = 0
                If CDbl(dbchargue.Item(14, cont).Value) < 0 Then dbchargue.Item(14, cont).Value = 0
                If CDbl(dbchargue.Item(16, cont).Value) < 0 Then dbchargue.Item(16, cont).Value = 0
                If CDbl(dbchargue.Item(18, cont).Value) < 0 Then dbchargue.Item(18, cont).Value = 0
                ' Only selected rows are counted, so the returned total can be lower than the row
                ' count.
                consec += 1
            End If
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return consec
    End Function
    ''' <summary>
    ''' Returns the action area to its idle state: no action named, no result, both input boxes
    ''' empty and read-only, and both tlcheck and tlapplic disabled. Each action handler depends on
    ''' this running first and then unlocks only what it needs.
    ''' </summary>
    Public Sub limpiarLocal()
        lblqueencontre.Text = "Sin Acciones"
        lblresultado.Text = "Sin Ejecutar"
        ' Each label is assigned twice in a row, and the second value, "...", is the one left on
        ' screen.
        lblaa1.Text = "##"
        txtfilt1.Text = ""
        lblaa1.Text = "..."
        txtfilt1.ReadOnly = True
        lblaa2.Text = "##"
        txtfilt2.Text = ""
        lblaa2.Text = "..."
        txtfilt2.ReadOnly = True
        tlcheck.Enabled = False
        tlapplic.Enabled = False
    End Sub
    ''' <summary>
    ''' Shows the pattern the action handlers share: leave if the grid has no rows, reset through
    ''' limpiarLocal, name the action in lblqueencontre, unlock txtfilt1 for the percentage, and
    ''' enable tlcheck. tlapplic stays disabled because limpiarLocal turned it off.
    ''' </summary>
    Private Sub DefinirUnPorcentajeDeDescuentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirUnPorcentajeDeDescuentoToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Descuento PP"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        ' The hint text overwrites the "%" assigned just before, so the prompt is what the label
        ' shows.
        lblaa1.Text = "Escriba el porcentaje de Descuento"
        txtfilt2.ReadOnly = True
        ' Focus moves to txtfilt1 only after ReadOnly is cleared, so the user can type the
        ' percentage at once.
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Acts only when the current cell is in column 0, the selection column that QuitarDecimales
    ''' also reads. The row index is stored in the shared slrow before Accione receives it.
    ''' </summary>
    Private Sub dbchargue_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dbchargue.CellContentClick
        If dbchargue.Rows.Count = 0 Then Exit Sub
        slrow = dbchargue.CurrentRow.Index
        Dim currentColumn As Integer = dbchargue.CurrentCell.ColumnIndex
        ' The column test reads CurrentCell rather than the event arguments. Clicks in any other
        ' column have already stored slrow at this point but trigger nothing.
        If currentColumn <> 0 Then Exit Sub
        Accione(slrow)
    End Sub
    ''' <summary>
    ''' Same steps as the discount handler, with the commission action name and prompt.
    ''' </summary>
    Private Sub DefinirUnPorcentajeDeComisiónToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirUnPorcentajeDeComisiónToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Comisiones PP"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de Comisión"
        txtfilt2.ReadOnly = True
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Unlike the action handlers, this one runs even on an empty grid. It empties the grid, sets
    ''' the department label to 0, and asks Linkdeacciones to load every product.
    ''' </summary>
    Private Sub TodosLosProductosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TodosLosProductosToolStripMenuItem.Click
        lblavise.Text = "Todos"
        limpiarLocal()
        dbchargue.Rows.Clear()
        ' The integer 0 is converted implicitly to the text "0" for the label.
        lbliddepart.Text = 0
        Linkdeacciones("Todos los productos")
        Exit Sub
    End Sub
    ''' <summary>
    ''' Tax assignment needs no number, so txtfilt1 stays read-only after limpiarLocal. Only tlcheck
    ''' is enabled.
    ''' </summary>
    Private Sub DefinirTodosAExentoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirTodosAExentoToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Impuestos EX"
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Same as the exempt handler, naming the first IVA rate.
    ''' </summary>
    Private Sub DefinirTodosAIVA1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirTodosAIVA1ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Impuestos I1"
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Same as the exempt handler, naming the second IVA rate.
    ''' </summary>
    Private Sub DefinirTodosAIVA2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirTodosAIVA2ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Impuestos I2"
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Same as the exempt handler, naming the third IVA rate.
    ''' </summary>
    Private Sub DefinirTodosAIVA3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirTodosAIVA3ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Impuestos I3"
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Opens the percentage-increase family. This entry covers all sale prices; the handlers below
    ''' cover invoice cost and prices 1 to 5, and each differs only in its action name.
    ''' </summary>
    Private Sub PorcentajeSobrePreciosDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorcentajeSobrePreciosDeVentaToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Todos PVP"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' The increase applies to the invoice cost rather than a sale price.
    ''' </summary>
    Private Sub AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Costo Factura"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Increase for price 1 only; the next four handlers repeat this for prices 2 to 5.
    ''' </summary>
    Private Sub AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AumentarPorcentajeSobrePrecioDeVenta1ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Precio 1"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    Private Sub AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AumentarPorcentajeSobrePrecioDeVenta2ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Precio 2"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    Private Sub AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AumentarPorcentajeSobrePrecioDeVenta3ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Precio 3"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    Private Sub AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AumentarPorcentajeSobrePrecioDeVenta4ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Precio 4"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    Private Sub AumentarPorcentajeSobrePrecioDeVenta5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AumentarPorcentajeSobrePrecioDeVenta5ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Aumentar % Precio 5"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de aumento"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Opens the percentage-decrease family, with names and prompts that mirror the increase
    ''' handlers above.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Todos PVP"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Decrease for the invoice cost.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Costo Factura"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Decrease for price 1; the following handlers cover prices 2 to 5 in order.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Precio 1"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Precio 2"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Precio 3"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Precio 4"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Disminuir % Precio 5"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de Disminución"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Opens the fixed-value family: txtfilt1 takes an amount rather than a percentage, and this
    ''' entry sets every sale price.
    ''' </summary>
    Private Sub DefinirTodosLosPreciosDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirTodosLosPreciosDeVentaToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Todos los PVP"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "#.##"
        lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Sets sale price 1 alone; the handlers for prices 2 to 5 follow after the invoice cost entry.
    ''' </summary>
    Private Sub DefinirSoloElPrecioDeVenta1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirSoloElPrecioDeVenta1ToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Precio Venta 1"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "#.##"
        lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' The prompt asks for a cost instead of a price, which is the only difference from its
    ''' neighbours.
    ''' </summary>
    Private Sub DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirSoloElPrecioDeCostoFacturaToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Costo Factura"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "#.##"
        lblaa1.Text = "Escriba el Costo a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Fixed value for sale price 2.
    ''' </summary>
    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Precio Venta 2"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "#.##"
        lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Fixed value for sale price 3.
    ''' </summary>
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Precio Venta 3"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "#.##"
        lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Fixed value for sale price 4.
    ''' </summary>
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Precio Venta 4"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "#.##"
        lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Fixed value for sale price 5.
    ''' </summary>
    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Establecer Precio Venta 5"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "#.##"
        lblaa1.Text = "Escriba el Precio a establecer"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Currency assignment needs no typed value, so only the action name changes between these
    ''' three handlers.
    ''' </summary>
    Private Sub mnudefine1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudefine1.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Define Moneda A"
        tlcheck.Enabled = True
    End Sub
    Private Sub mnudefine2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudefine2.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Define Moneda B"
        tlcheck.Enabled = True
    End Sub
    Private Sub mnudefine3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnudefine3.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Define Moneda C"
        tlcheck.Enabled = True
    End Sub
    Private Sub dbchargue_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbchargue.DoubleClick

    End Sub
    ''' <summary>
    ''' The prompt asks for a whole quantity, the minimum stock level that goes with the
    ''' out-of-stock action name.
    ''' </summary>
    Private Sub DefinirUnMontoMínimoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirUnMontoMínimoToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Define EXT Agotada"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "#"
        lblaa1.Text = "Escriba la cantidad minima para considerar"
        txtfilt2.ReadOnly = True
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Opens the profit-percentage family for prices 1 to 5. Prices 3 to 5 are handled further
    ''' down, after the rounding entry.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Definir % Gana Precio 1"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de ganancia"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Definir % Gana Precio 2"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de ganancia"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Needs no input. Its action name is the label text that goes with the rounding of all sale
    ''' prices, the work QuitarDecimales does on selected rows.
    ''' </summary>
    Private Sub AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AplicarUnRedondeoTodosLosPreciosDeVentaToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Quitar Decimeles PVP"
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Profit percentage for price 3.
    ''' </summary>
    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Definir % Gana Precio 3"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de ganancia"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Profit percentage for price 4.
    ''' </summary>
    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Definir % Gana Precio 4"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de ganancia"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Profit percentage for price 5.
    ''' </summary>
    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Definir % Gana Precio 5"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de ganancia"
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Clears the grid and unlocks txtfilt1 for a search word entered with Enter. lblavise receives
    ''' GarantiaCampo as text instead of a fixed label. It does not enable tlcheck, so no action can
    ''' be checked until the grid is filled again.
    ''' </summary>
    Private Sub ExtrasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtrasToolStripMenuItem.Click
        lblavise.Text = GarantiaCampo.ToString
        limpiarLocal()
        dbchargue.Rows.Clear()
        ' limpiarLocal has just locked and emptied txtfilt1, so it must be unlocked again after
        ' that call.
        txtfilt1.ReadOnly = False
        txtfilt1.Text = ""
        lblaa1.Text = "Abc123.."
        lblaa1.Text = "Escriba la palabra y pulse Enter"
        txtfilt1.Focus()
    End Sub
    ''' <summary>
    ''' Same flow as the handler above, but lblavise gets the fixed text "Extras".
    ''' </summary>
    Private Sub ExtrasToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExtrasToolStripMenuItem1.Click
        lblavise.Text = "Extras"
        limpiarLocal()
        dbchargue.Rows.Clear()
        txtfilt1.ReadOnly = False
        txtfilt1.Text = ""
        lblaa1.Text = "Abc123.."
        lblaa1.Text = "Escriba la palabra y pulse Enter"
        txtfilt1.Focus()
    End Sub
    ''' <summary>
    ''' Needs no typed value; only the action name is set before tlcheck is enabled.
    ''' </summary>
    Private Sub AqToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AqToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "AjustarCostoSalida"
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Needs no typed value and applies to the profit percentages of all prices.
    ''' </summary>
    Private Sub CorregirErroresEnElDeGananciaTodosLosPreciosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CorregirErroresEnElDeGananciaTodosLosPreciosToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Corregir % Gana Todos"
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Asks for a direct-cost percentage in txtfilt1, with txtfilt2 kept read-only.
    ''' </summary>
    Private Sub DefinirDeCostoDirectoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirDeCostoDirectoToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Costo Directo"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de Costo Directo"
        txtfilt2.ReadOnly = True
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Same as the direct-cost handler, for the indirect-cost percentage.
    ''' </summary>
    Private Sub DefinirDeCostoIndirectoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DefinirDeCostoIndirectoToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Costo Indirecto"
        txtfilt1.ReadOnly = False
        lblaa1.Text = "%"
        lblaa1.Text = "Escriba el porcentaje de Costo Indirecto"
        txtfilt2.ReadOnly = True
        txtfilt1.Focus()
        tlcheck.Enabled = True
    End Sub
    ''' <summary>
    ''' Filter choices only change tlfiltro's text and reset the action area. They work even with an
    ''' empty grid and leave the loaded rows untouched.
    ''' </summary>
    Private Sub NoFiltrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NoFiltrarToolStripMenuItem.Click
        tlfiltro.Text = "Sin Filtrar"
        limpiarLocal()
    End Sub
    ''' <summary>
    ''' Records the filter for out-of-stock products.
    ''' </summary>
    Private Sub FiltrarPorAgotadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltrarPorAgotadosToolStripMenuItem.Click
        tlfiltro.Text = "Agotados"
        limpiarLocal()
    End Sub
    ''' <summary>
    ''' Records the filter for products that have stock.
    ''' </summary>
    Private Sub FiltrarPorExistenciaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FiltrarPorExistenciaToolStripMenuItem.Click
        tlfiltro.Text = "Con Existencias"
        limpiarLocal()
    End Sub
End Class
