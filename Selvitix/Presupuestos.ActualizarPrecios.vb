' Part of the quotation form that handles its item grid, totals and printing: building the grid
' columns, adding rows, refreshing prices from a pipe-delimited lookup, opening the discount and
' surcharge dialogs, and filtering keystrokes in the entry boxes. The grid's column indices are a
' contract. IniciarGrid creates them, AddGridItem fills them in the same order, and
' ActualizarPricesIn and PrepararPrint read them by position. Implicit conversions are relied on
' throughout, such as lookup strings assigned to Double and label texts subtracted as numbers. The
' currency choice made in the menu is written to a local file on closing and read back by
' LocalIniciaConf.
Option Strict Off

Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up each row's code (column 1) together with the numeric value of column 8. Only rows
    ''' whose reply starts with 1 get a new price in the hidden column 3, and only those rows are
    ''' counted in the message.
    ''' </summary>
    Private Sub ActualizarPricesIn()
        If DBItems.RowCount = 0 Then Exit Sub
        Dim nxx, cuo As Integer, tup As Short, ComponentesData() As String
        cuo = 0
        For nxx = 0 To DBItems.RowCount - 1
            ' Reply fields by position: 0 is the flag, 3 to 7 are candidate prices, and 10 and 11
            ' are quantity thresholds for the prices in fields 4 and 5.
            ComponentesData = Split(ObtenerPricesUpdated(DBItems.Item(1, nxx).Value, Val(DBItems.Item(8, nxx).Value)), "|")
            If Val(ComponentesData(0)) = 1 Then
                tup = Val(ComponentesData(1))
                Dim co1, co2, co3, co4, co5ls, co5ls2 As Double
                co1 = ComponentesData(3)
                co2 = ComponentesData(4)
                co3 = ComponentesData(5)
                co4 = ComponentesData(6)
                co5ls = ComponentesData(7)
                co5ls2 = 0
                Dim pri_def As Double = 0
                cuo = cuo + 1
                Dim miprecio As Double = co1
                ' The base price is field 3. When column 10 is above 1, field 7 is used and the
                ' quantity checks below are skipped.
                If CDbl(DBItems.Item(10, nxx).Value) > 1 Then
                    miprecio = co5ls
                Else
                    ' The checks run in order and later ones override earlier ones. Take
                    ' thresholds 10 and 50 with a quantity of 60: field 4 is picked and then
                    ' replaced by field 5. A threshold of 0 or 1 disables its tier.
                    If co2 > 0 And Val(ComponentesData(10)) > 1 And CDbl(DBItems.Item(0, nxx).Value) >= Val(ComponentesData(10)) Then miprecio = My_Formati(co2, DecTot, 0)
                    If co3 > 0 And Val(ComponentesData(11)) > 1 And CDbl(DBItems.Item(0, nxx).Value) >= Val(ComponentesData(11)) Then miprecio = My_Formati(co3, DecTot, 0)
                    ' With PredBs2 set, field 4 wins over both quantity tiers whenever it is
                    ' positive, and it is used here without the My_Formati step.
                    If PredBs2 = True And co2 > 0 Then miprecio = co2
                End If
                Dim pp As Double
                ' Column 6 holds the row's tax identifier, and its current rate feeds the
                ' tax-exclusive conversion below.
                pp = DevTaxNowValorDbl(DBItems.Item(6, nxx).Value)
                ' The rate is padded to two integer digits so that 8 gives "08.00" and a divisor
                ' of 1.08, not 1.8. With 16 the divisor is 1.16, so a price of 116 becomes 100.
                ' The comma or dot is stripped, so "16,00" and "16.00" both become
                ' "1.1600".
                If YesIva = True Then miprecio = My_Formati(miprecio / Val("1." & Replace(Replace(Format(pp, "00.00"), ",", ""), ".", "")), DecTot, 0)
                ' Only the hidden column 3 is written. ProcesarCambiodeMoneda runs once, after
                ' every row has been processed.
                DBItems.Item(3, nxx).Value = My_Formati(miprecio, DecTot, 1)
            End If
        Next
        ProcesarCambiodeMoneda()
        MsgBox("¡Se actualizaron " & cuo & " Precios del Pedido actual!", MsgBoxStyle.Information, "Precios actualizados")
    End Sub
    '--------------------Descuentos---------------------------
    Private Sub Tldcto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tldcto.Click
        ' Mode 3 passes Max_des as the limit together with the current percentage, subtotal and
        ' discount amount. AutosumaFac then recalculates totals from the dialog's result.
        If DBItems.Rows.Count = 0 Then
            MsgBox("¡No hay Totales para calcular descuentos o recargos!", MsgBoxStyle.Exclamation, "Presupuesto sin productos")
        ElseIf Max_des > 0 Then
            FrmDesc.PrepareDescRecarg(3, Max_des, lbldpor.Text, DevMonedaID(CmbTipoMoneda.Text), LBLSUBtotal.Text, lbldesc.Text)
            FrmDesc.ShowDialog()
            AutosumaFac()
        Else
            MsgBox("¡Los descuentos han sido deshabilitados!", MsgBoxStyle.Exclamation, "Porcentaje de descuento = 0")
        End If
    End Sub
    '----------------------Recargos------------------------------------
    Private Sub Tlrecarg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlrecarg.Click
        If DBItems.Rows.Count = 0 Then
            MsgBox("¡No hay Totales para calcular descuentos o recargos!", MsgBoxStyle.Exclamation, "Presupuesto sin productos")
        ElseIf Max_ReC = True Then
            ' Mode 4 uses a fixed limit of 99. The base is the subtotal after the discount,
            ' because the two label texts are subtracted as numbers: "100" minus "10" gives 90.
            ' When Max_ReC is False, nothing happens and no message is shown.
            FrmDesc.PrepareDescRecarg(4, 99, lblprr.Text, DevMonedaID(CmbTipoMoneda.Text), LBLSUBtotal.Text - lbldesc.Text, lblrecarga.Text)
            FrmDesc.ShowDialog()
            AutosumaFac()
        End If
    End Sub
    Private Sub ImprimirToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirToolStripMenuItem1.Click
        PrepararPrint(False)
    End Sub
    Private Sub VistaPreliminarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VistaPreliminarToolStripMenuItem.Click
        PrepararPrint(True)
    End Sub
    ''' <summary>
    ''' Printing needs a saved quotation, meaning a nonzero number in lblpresupuestonro. The nvistas
    ''' argument is passed through unchanged: the print menu sends False and the preview menu sends
    ''' True.
    ''' </summary>
    Public Sub PrepararPrint(ByVal nvistas As Boolean)
        Dim PL1 As Facturacion, nmmm As Boolean
        If DBItems.Rows.Count = 0 Then Exit Sub
        nmmm = False
        If Val(lblpresupuestonro.Text) = 0 Then
            MsgBox("¡Debe guardar el Presupuesto antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Pedido sin número")
            Exit Sub
        Else
            PL1 = New Facturacion
            ' Any condition text other than exactly "Crédito" sends False.
            If CmbCondicion.Text = "Crédito" Then nmmm = True
            PL1.PresupuestoMake(lblpresupuestonro.Text, lblmodelo.Text, "", "", DBItems, LBLSUBtotal.Text, Lbltotalventa.Text, lbldpor.Text, lbldesc.Text, lblprr.Text, lblrecarga.Text, nmmm, TxtNombreCliente.Text.ToUpper, TxtRif.Text, TxtDir.Text, TxtTel.Text, _
                lbldate.Text, lbldate.Text, LblSealsOne.Text, "", "", 0, txtObservaciones.Text, 0, lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text, lbli1.Text, lbli2.Text, lbli3.Text, _
                CmbTipoMoneda.Text, DevMonedaValorcambioInternaDBL(CmbTipoMoneda.Text), lbltasa.Text, lblivaret.Text, lblislr.Text, nvistas)
        End If
    End Sub
    Private Sub ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Click
        If DBItems.RowCount = 0 Then Exit Sub
        ActualizarPricesIn()
    End Sub
    ''' <summary>
    ''' Each line is "x" followed by the four menu check states as numbers. Only mnumoneda2 checked
    ''' gives "x0100". The same line is written three times, and LocalIniciaConf only examines the
    ''' first. The Catch closes file number 1 so a failed write does not leave it open.
    ''' </summary>
    Private Sub LocalSaveConf()
        Try
            FileOpen(1, RutaLocal.ToString & "PR6LOCAL.DAT", OpenMode.Output)
            PrintLine(1, "x" & mnumoneda1.CheckState & mnumoneda2.CheckState & mnumoneda3.CheckState & mnumoneda4.CheckState)
            PrintLine(1, "x" & mnumoneda1.CheckState & mnumoneda2.CheckState & mnumoneda3.CheckState & mnumoneda4.CheckState)
            PrintLine(1, "x" & mnumoneda1.CheckState & mnumoneda2.CheckState & mnumoneda3.CheckState & mnumoneda4.CheckState)
            FileClose(1)
        Catch eq As Exception
            FileClose(1)
        End Try
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        AjustarSizePanel()
    End Sub
    ''' <summary>
    ''' Toggles the extra totals row. When it is hidden (height 0), the row is shown at 44 and the
    ''' main panel's row 3 grows to 95. Otherwise both shrink back, to 0 and 47.
    ''' </summary>
    Public Sub AjustarSizePanel()
        If tblTotals.RowStyles(1).Height = 0 Then
            tblTotals.RowStyles(1).Height = 44
            tblppal.RowStyles(3).Height = 95
        Else
            tblTotals.RowStyles(1).Height = 0
            tblppal.RowStyles(3).Height = 47
        End If
    End Sub
    Private Sub tlfind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlfind.Click
        BuscarToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' When the file is missing, the menu keeps its current checks. Otherwise all four are cleared
    ''' first, then exactly one is checked from the first line with its leading "x" removed.
    ''' </summary>
    Private Sub LocalIniciaConf()
        Dim msgRuta As String, fmhky2(5), linea As String, ikz As Integer
        msgRuta = RutaLocal.ToString & "PR6LOCAL.DAT"

        If My.Computer.FileSystem.FileExists(msgRuta) = False Then Exit Sub
        mnumoneda1.CheckState = CheckState.Unchecked
        mnumoneda2.CheckState = CheckState.Unchecked
        mnumoneda3.CheckState = CheckState.Unchecked
        mnumoneda4.CheckState = CheckState.Unchecked

        Try
            FileOpen(1, msgRuta, OpenMode.Input)
            Do While Not EOF(1)
                linea = LineInput(1)
                ' fmhky2 has six slots, so a seventh line raises an exception. The Catch then
                ' closes the file and leaves all four items unchecked.
                fmhky2(ikz) = Mid(linea, 2)
                ikz = ikz + 1
            Loop
            FileClose(1)

            ' Only the exact patterns for items 2, 3 and 4 select those items. Anything else,
            ' including an empty or multi-check line, falls back to mnumoneda1.
            If fmhky2(0) = "0100" Then
                mnumoneda2.Checked = True
            ElseIf fmhky2(0) = "0010" Then
                mnumoneda3.Checked = True
            ElseIf fmhky2(0) = "0001" Then
                mnumoneda4.Checked = True
            Else
                mnumoneda1.Checked = True
            End If
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub
    Private Sub Presupuestos_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are saved before Local_CierraC runs.
        LocalSaveConf()
        Local_CierraC()
    End Sub
    ''' <summary>
    ''' Builds 21 columns whose positions are relied on elsewhere: 0 quantity, 1 code, 3 the price
    ''' written by the price update, 6 tax, 8 and 10 used in the price lookup. Columns 18 to 20 get
    ''' no value from AddGridItem.
    ''' </summary>
    Public Sub IniciarGrid()
        DBItems.Columns.Clear()
        DBItems.Columns.Add(0, "Cantidad")
        DBItems.Columns.Add(1, "Código")
        DBItems.Columns.Add(2, "Producto")
        DBItems.Columns.Add(3, "Precio Main")
        DBItems.Columns.Add(4, "Precio ")
        DBItems.Columns.Add(5, "Sub Total ")
        DBItems.Columns.Add(6, "Impuesto")
        DBItems.Columns.Add(7, "Medida")
        DBItems.Columns.Add(8, "CCE")
        DBItems.Columns.Add(9, "Pres")
        DBItems.Columns.Add(10, "Qty")
        DBItems.Columns.Add(11, "Garantía")
        DBItems.Columns.Add(12, "Talla")
        DBItems.Columns.Add(13, "Color")
        DBItems.Columns.Add(14, "Lote")
        DBItems.Columns.Add(15, "F.Lote")
        DBItems.Columns.Add(16, "Dcto Uni")
        DBItems.Columns.Add(17, "UbicaExist")
        DBItems.Columns.Add(18, "Empty")
        DBItems.Columns.Add(19, "Empty")
        DBItems.Columns.Add(20, "Empty")
        DBItems.Columns(3).Visible = False
        DBItems.Columns(8).Visible = False
        DBItems.Columns(10).Visible = False
        DBItems.Columns(11).Visible = False
        DBItems.Columns(12).Visible = False
        DBItems.Columns(13).Visible = False
        DBItems.Columns(14).Visible = False
        DBItems.Columns(15).Visible = False
        DBItems.Columns(17).Visible = False
        DBItems.Columns(18).Visible = False
        DBItems.Columns(19).Visible = False
        DBItems.Columns(20).Visible = False

        DBItems.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight ' Alineación a la derecha.
        DBItems.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight ' Alineación a la derecha.
        DBItems.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight ' Alineación a la derecha.
        DBItems.Rows.Clear()

        Local_IniciaGrid()

    End Sub
    ''' <summary>
    ''' Values go into the grid strictly by position, so the parameter order must match the columns
    ''' from IniciarGrid. Quantity uses a decimal count derived from the unit of measure. Prices and
    ''' the subtotal use DecTot.
    ''' </summary>
    Public Sub AddGridItem(ByVal ncantidad As Double, ByVal nocode As String, ByVal ndescribe As String, ByVal nprecio1 As Double, ByVal nprecio2 As Double _
        , ByVal nsubtotal As Double, ByVal nimpuesto As String, ByVal nmedida As String, ByVal ncce As Byte, ByVal npresentacion As String _
        , ByVal nqty As Double, ByVal ngarantia As String, ByVal ntalla As Integer, ByVal ncolor As Integer, ByVal nlote As String _
        , ByVal nfechaLote As String, ByVal NdcoUni As Double, ByVal Nubica As Byte)
        DBItems.Rows.Add(My_Formati(ncantidad, DevFormatoUnidadINT(nmedida), 0), nocode, _
                         LimpiarCaracterStrangeSTR(ndescribe), My_Formati(nprecio1, DecTot, 1), My_Formati(nprecio2, DecTot, 1), My_Formati(nsubtotal, DecTot, 1), nimpuesto, nmedida, ncce, _
                                 npresentacion, nqty, LimpiarCaracterStrangeSTR(ngarantia), ntalla, ncolor, nlote, nfechaLote, NdcoUni, Nubica)
    End Sub

    Private Sub CmbTipoMoneda_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTipoMoneda.SelectedIndexChanged
        ' Reacts only while the combo has focus, so selections made from code do not trigger a
        ' currency recalculation.
        If Me.CmbTipoMoneda.Focused = True Then ProcesarCambiodeMoneda()
    End Sub

    ''' <summary>
    ''' On Enter, single quotes are removed and the product or service search runs. Product search
    ''' uses mode 1 when the code label reads "Ref...", and 0 otherwise. Focus moves on only when
    ''' the search reports success.
    ''' </summary>
    Private Sub txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        Dim ier As Boolean
        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            txtsearch.Text = Replace(txtsearch.Text, "'", "")
            ier = False

            If lbltipe1.Text = "Productos" Then
                If lblShowCode.Text = "Ref..." Then
                    ier = BuscarPorProductos(txtsearch.Text, 1)
                Else
                    ier = BuscarPorProductos(txtsearch.Text, 0)
                End If
            Else
                ier = BuscarPorServicios(txtsearch.Text)
            End If
            If ier = True Then ElfocusFromTxtsearch()
        End If
    End Sub
    Public Sub ElfocusFromTxtsearch()
        If cmbempaque.Enabled = True Then
            cmbempaque.Focus()
        Else
            txtprecio.Focus()
        End If
    End Sub

    Private Sub TxtPRECIO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio.KeyPress
        ' A dot or comma is first mapped through Cambiadecimales. Any key other than digits,
        ' Backspace, Enter, comma or dot is blanked so it is not typed.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Microsoft.VisualBasic.ChrW(Keys.Back), Microsoft.VisualBasic.ChrW(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = ""
        End Select

        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then txtcant.Focus()
    End Sub

    Private Sub PresupuestoNew_ResizeEnd(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        AjustarSizePanelTotalInicial()
    End Sub

    Private Sub TxtNombreCliente_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtNombreCliente.TextChanged

    End Sub

    Private Sub DBItems_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DBItems.CellContentClick

    End Sub

    Private Sub txtcant_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcant.TextChanged

    End Sub

    Private Sub Txtcant_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.GotFocus
        ' Selecting the whole text lets the next keystroke replace the quantity instead of
        ' appending to it.
        If txtcant.Text <> "" Then
            txtcant.SelectionStart = 0
            txtcant.SelectionLength = Len(txtcant.Text)
        End If
        If txtcant.Enabled = True Then txtcant.BackColor = Color.LightGreen
    End Sub

    Private Sub Txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' Units matching DevUniMedidaStr(0) accept whole numbers only. Other units also accept the
        ' decimal separator.
        If lbltipounidad.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0" To "9", Microsoft.VisualBasic.ChrW(Keys.Back)
                Case Microsoft.VisualBasic.ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ""
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0" To "9", Microsoft.VisualBasic.ChrW(Keys.Back), Microsoft.VisualBasic.ChrW(Keys.Enter), ",", "."
                Case Else
                    e.KeyChar = ""
            End Select
        End If

        If e.KeyChar = Microsoft.VisualBasic.ChrW(13) Then
            ' And binds tighter than Or, so this is true when any of the lot, size or color flags
            ' equals 1 while CheckBox2 is unchecked. Both pickers then run in order, and each can
            ' add the row on its own.
            If Val(lbllote.Text) = 1 And CheckBox2.CheckState = CheckState.Unchecked Or Val(lbltallas.Text) = 1 And CheckBox2.CheckState = CheckState.Unchecked Or Val(lblcolores.Text) = 1 And CheckBox2.CheckState = CheckState.Unchecked Then
                If Delote() = True Then EmuleTxtCant()
                If DetallasyColores() = True Then EmuleTxtCant()
            Else
                If lblfind.Text = "" Then Exit Sub
                ' With serials enabled and a positive lblcom_prod, the row is added only when
                ' DevMultiSellers returns True.
                If Val(lblseriales.Text) = 1 And lblcom_prod.Text > 0 Then
                    If DevMultiSellers() = True Then EmuleTxtCant()
                Else
                    EmuleTxtCant()
                End If
            End If
        End If
    End Sub

    Private Sub Txtprecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio.GotFocus
        If txtprecio.Enabled = True Then
            txtprecio.BackColor = Color.LightGreen
            If IsNumeric(txtprecio.Text) = True Then
                ' Rewriting numeric text through CDbl normalizes it, so "0012" is shown as "12"
                ' before editing.
                txtprecio.Text = CDbl(txtprecio.Text)
            End If
        End If
    End Sub

    Private Sub txtcant_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.LostFocus
        If txtcant.Enabled = True Then txtcant.BackColor = System.Drawing.SystemColors.Window
    End Sub

End Class
