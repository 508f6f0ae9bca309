' Handles the quote form's menu, toolbar and field events. These events reopen a quote by number,
' pick the print layout, pick the stock location, switch between products and services, show
' product images, open the lot and size/colour pickers, manage the price and packaging fields,
' change the currency and add service lines. Most state is kept in form labels. Examples are
' lblubica for the location, lblsearch and lblfind for the selected item, and lbllote, lbltallas
' and lblcolores for the item's options; the dialogs and other methods read these labels back.
' Location and currency changes are refused while an item is selected, and currency also while the
' grid has rows. Each event that touches grid lines or their totals finishes by calling
' AutosumaFac.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports ZXing
Imports System.Text

Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Val returns 0 for blank or non-numeric text, so nothing is opened then. The labels, caption
    ''' and totals are refreshed only when AbrirPresupuesto reports success.
    ''' </summary>
    Private Sub BuscarPresupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarPresupToolStripMenuItem.Click
        If Val(Txtpedidito.Text) = 0 Then Exit Sub
        If AbrirPresupuesto(Val(Txtpedidito.Text), False) = True Then
            lblEstado.Text = "Presupuesto Existente"
            Me.Text = "Presupuesto Existente # " & Txtpedidito.Text
            AutosumaFac()
            txtsearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' t1 passes 0, t2 passes 1 and t4 passes 3 to Buscapedidospornumer, so the handler names do
    ''' not follow the argument order.
    ''' </summary>
    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles t1.Click
        Buscapedidospornumer(0)
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles t4.Click
        Buscapedidospornumer(3)
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles t2.Click
        Buscapedidospornumer(1)
    End Sub

    ''' <summary>
    ''' Keeps the four layout menu items mutually exclusive and shows the chosen layout's name in
    ''' lblmodelo. Values 0, 1 and 2 pick their own branch; any other value, such as 3 or 7, falls
    ''' to Ticket Mini.
    ''' </summary>
    Private Sub SelTipoPresX(modeloa As Int16)

        If modeloa = 0 Then
            lblmodelo.Text = "Estandar"
            Tipo1ToolStripMenuItem.Checked = True
            Tipo2ToolStripMenuItem.Checked = False
            Tipo3ToolStripMenuItem.Checked = False
            TicketMiniToolStripMenuItem.Checked = False
        ElseIf modeloa = 1 Then
            lblmodelo.Text = "Completo"
            Tipo1ToolStripMenuItem.Checked = False
            Tipo2ToolStripMenuItem.Checked = True
            Tipo3ToolStripMenuItem.Checked = False
            TicketMiniToolStripMenuItem.Checked = False
        ElseIf modeloa = 2 Then
            lblmodelo.Text = "Ticket"
            Tipo2ToolStripMenuItem.Checked = False
            Tipo1ToolStripMenuItem.Checked = False
            Tipo3ToolStripMenuItem.Checked = True
            TicketMiniToolStripMenuItem.Checked = False
        Else
            lblmodelo.Text = "Ticket Mini"
            Tipo3ToolStripMenuItem.Checked = False
            Tipo2ToolStripMenuItem.Checked = False
            Tipo1ToolStripMenuItem.Checked = False
            TicketMiniToolStripMenuItem.Checked = True
        End If

    End Sub

    Private Sub Tipo1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Tipo1ToolStripMenuItem.Click
        SelTipoPresX(0)
    End Sub

    Private Sub Tipo2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Tipo2ToolStripMenuItem.Click
        SelTipoPresX(1)
    End Sub

    Private Sub Tipo3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Tipo3ToolStripMenuItem.Click
        SelTipoPresX(2)
    End Sub

    Private Sub TicketMiniToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TicketMiniToolStripMenuItem.Click
        SelTipoPresX(3)
    End Sub

    Private Sub ExistenciaLocalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExistenciaLocalToolStripMenuItem.Click
        PonerXUbica(0)
    End Sub

    Private Sub Deposito1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Deposito1ToolStripMenuItem.Click
        PonerXUbica(1)
    End Sub

    Private Sub Deposito2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Deposito2ToolStripMenuItem.Click
        PonerXUbica(2)
    End Sub

    Private Sub Deposito3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Deposito3ToolStripMenuItem.Click
        PonerXUbica(3)
    End Sub

    Private Sub Deposito4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Deposito4ToolStripMenuItem.Click
        PonerXUbica(4)
    End Sub

    Private Sub Deposito5ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Deposito5ToolStripMenuItem.Click
        PonerXUbica(5)
    End Sub

    Private Sub Deposito6ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Deposito6ToolStripMenuItem.Click
        PonerXUbica(6)
    End Sub

    Private Sub Deposito7ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Deposito7ToolStripMenuItem.Click
        PonerXUbica(7)
    End Sub

    Private Sub Deposito8ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Deposito8ToolStripMenuItem.Click
        PonerXUbica(8)
    End Sub

    Private Sub Deposito9ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Deposito9ToolStripMenuItem.Click
        PonerXUbica(9)
    End Sub

    Private Sub Deposito10ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Deposito10ToolStripMenuItem.Click
        PonerXUbica(10)
    End Sub

    ''' <summary>
    ''' Records the stock location as text in lblubica, where Delote and DetallasyColores read it
    ''' back with Val. Every location item is unchecked before the chosen one is checked, so only
    ''' one stays ticked. A value outside 0 to 10 still clears all checks and is written to
    ''' lblubica, but Label33 keeps its previous text.
    ''' </summary>
    Sub PonerXUbica(nnum As Int16)

        ' Comparing a String with Nothing in VB treats Nothing as an empty string, so this blocks
        ' the change whenever lblfind holds any text, meaning a product is loaded.
        If lblfind.Text <> Nothing Then : MsgBox("¡No puede cambiar la Ubicación de Existenncias mientras tenga seleccionado un Producto!", MsgBoxStyle.Information, "Alternar Ubicaciones") : Exit Sub : End If

        ExistenciaLocalToolStripMenuItem.Checked = False
        Deposito1ToolStripMenuItem.Checked = False
        Deposito2ToolStripMenuItem.Checked = False
        Deposito3ToolStripMenuItem.Checked = False
        Deposito4ToolStripMenuItem.Checked = False
        Deposito5ToolStripMenuItem.Checked = False
        Deposito6ToolStripMenuItem.Checked = False
        Deposito7ToolStripMenuItem.Checked = False
        Deposito8ToolStripMenuItem.Checked = False
        Deposito9ToolStripMenuItem.Checked = False
        Deposito10ToolStripMenuItem.Checked = False

        lblubica.Text = nnum

        If nnum = 0 Then
            Label33.Text = "Existencia"
            ExistenciaLocalToolStripMenuItem.Checked = True
        ElseIf nnum = 1 Then
            Label33.Text = "Dep. 1"
            Deposito1ToolStripMenuItem.Checked = True
        ElseIf nnum = 2 Then
            Label33.Text = "Dep. 2"
            Deposito2ToolStripMenuItem.Checked = True
        ElseIf nnum = 3 Then
            Label33.Text = "Dep. 3"
            Deposito3ToolStripMenuItem.Checked = True
        ElseIf nnum = 4 Then
            Label33.Text = "Dep. 4"
            Deposito4ToolStripMenuItem.Checked = True
        ElseIf nnum = 5 Then
            Label33.Text = "Dep. 5"
            Deposito5ToolStripMenuItem.Checked = True
        ElseIf nnum = 6 Then
            Label33.Text = "Dep. 6"
            Deposito6ToolStripMenuItem.Checked = True
        ElseIf nnum = 7 Then
            Label33.Text = "Dep. 7"
            Deposito7ToolStripMenuItem.Checked = True
        ElseIf nnum = 8 Then
            Label33.Text = "Dep. 8"
            Deposito8ToolStripMenuItem.Checked = True
        ElseIf nnum = 9 Then
            Label33.Text = "Dep. 9"
            Deposito9ToolStripMenuItem.Checked = True
        ElseIf nnum = 10 Then
            Label33.Text = "Dep. 10"
            Deposito10ToolStripMenuItem.Checked = True
        End If

    End Sub

    ''' <summary>
    ''' Any lbltipe1 text other than "Productos" switches back to Productos, so the toggle always
    ''' lands on one of the two modes. CheckBox2 is disabled only while in Servicios mode.
    ''' </summary>
    Private Sub CambiarDeProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CambiarDeProductosToolStripMenuItem.Click
        If lbltipe1.Text = "Productos" Then
            lbltipe1.Text = "Servicios"
            lblComplementaTipe.Text = "Servicios - F10"
            CheckBox2.Enabled = False
        Else
            CheckBox2.Enabled = True
            lbltipe1.Text = "Productos"
            lblComplementaTipe.Text = "Productos - F10"
        End If
        ' The partly entered item and the search text are cleared so nothing found under the
        ' previous mode stays selected.
        LimpiarProdc()
        txtsearch.Clear()
        txtsearch.Focus()
    End Sub
    ''' <summary>
    ''' The menu item's own check state carries the search mode: checked shows "Ref...", unchecked
    ''' shows "Código".
    ''' </summary>
    Private Sub PredefinirBusquedaPorReferenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PredefinirBusquedaPorReferenciaToolStripMenuItem.Click
        If PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked Then
            PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Unchecked
            lblShowCode.Text = "Código"
        Else
            PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked
            lblShowCode.Text = "Ref..."
        End If
    End Sub

    ''' <summary>
    ''' Needs both a loaded product (lblfind) and its code (lblsearch). The image path is RutaMain,
    ''' EmpFolder, "Data\" and the code plus ".jpg"; code A12 gives ...Data\A12.jpg, and the
    ''' viewer's title is the upper-cased code.
    ''' </summary>
    Private Sub MostrarImaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarImaToolStripMenuItem.Click

        Dim ImgPapa3 As New invImagenB
        If lblfind.Text = "" Then Exit Sub
        If lblsearch.Text = "" Then Exit Sub
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & lblsearch.Text & ".jpg") = True Then
            PonerImagenB(RutaMain.ToString & EmpFolder & "Data\" & lblsearch.Text & ".jpg")
            invImagenB.Text = UCase(lblsearch.Text)
            invImagenB.Show()
        Else
            MsgBox("¡No existe ninguna imagen asociada a este producto!", MsgBoxStyle.Exclamation, "Sin imagen asociada")
        End If
    End Sub


    ''' <summary>
    ''' Shows the image for the grid row at Slrow instead of the entry fields, using column 1 as the
    ''' code. It does nothing on an empty grid, on a row whose column 13 equals 1, or on a row with
    ''' an empty code.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If DBItems.Rows.Count = 0 Then Exit Sub
        If Val(DBItems.Item(13, Slrow).Value) = 1 Then Exit Sub
        Dim ImgPapa3 As New invImagenB
        If DBItems.Item(1, Slrow).Value = "" Then Exit Sub
        Dim lossears As String = DBItems.Item(1, Slrow).Value
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & lossears & ".jpg") = True Then
            PonerImagenB(RutaMain.ToString & EmpFolder & "Data\" & lossears & ".jpg")
            invImagenB.Text = UCase(lossears)
            invImagenB.Show()
        Else
            MsgBox("¡No existe ninguna imagen asociada a este producto!", MsgBoxStyle.Exclamation, "Sin imagen asociada")
        End If
    End Sub

    ''' <summary>
    ''' Holds the bitmap this form last put in the viewer, so the next call can dispose it.
    ''' </summary>
    Private ImagenB As System.Drawing.Image
    Private Sub PonerImagenB(ruta As String)
        ' The file is copied into memory so it is not kept open, and the image this form showed
        ' before is released. One that another form put in the viewer stays with that form.
        Using ImgFile As System.Drawing.Image = System.Drawing.Image.FromFile(ruta)
            invImagenB.pb1.Image = New System.Drawing.Bitmap(ImgFile)
        End Using
        ' The old bitmap is disposed only after the picture box has been given the new one, so the
        ' box never points at a disposed image.
        If ImagenB IsNot Nothing Then ImagenB.Dispose()
        ImagenB = invImagenB.pb1.Image
    End Sub

    ''' <summary>
    ''' Totals are recomputed only when there are lines to sum.
    ''' </summary>
    Private Sub chkagente_CheckedChanged(sender As Object, e As EventArgs) Handles chkagente.CheckedChanged
        If DBItems.RowCount > 0 Then AutosumaFac()
    End Sub

    Private Sub chkfacturalibre_CheckedChanged(sender As Object, e As EventArgs)
        If DBItems.RowCount > 0 Then AutosumaFac()
    End Sub

    ''' <summary>
    ''' Returns False at once unless lbllote holds 1. Otherwise it opens the lot picker with the
    ''' code, the selected item, the currency id, the lblotracambia value and the location. It
    ''' returns True only when both lblnlote and lblfechalote hold text after the dialog closes.
    ''' </summary>
    Private Function Delote() As Boolean

        If Val(lbllote.Text) <> 1 Then Return False

        ' Clearing both labels first stops a lot left from an earlier product from counting as a
        ' choice made in this dialog.
        lblnlote.Text = ""
        lblfechalote.Text = ""

        If LotesAdd.PrepararEntornosLoad(4, lblsearch.Text, lblfind.Text, DevMonedaID(CmbTipoMoneda.Text), Val(lblotracambia.Text), Val(lblubica.Text)) = True Then

            LotesAdd.ShowDialog()
            ' With Or, either label still empty counts as no lot chosen.
            If lblnlote.Text = Nothing Or lblfechalote.Text = Nothing Then Return False
            Return True

        Else

            MsgBox("¡No hay Lotes asignados para este producto!", MsgBoxStyle.Exclamation, "Lotes de Productos")
            Return False

        End If

    End Function

    ''' <summary>
    ''' Turns the size and colour counts into a picker mode: 1 for both, 2 for sizes only, 3 for
    ''' colours only, 0 for none. For example, lbltallas "2" and lblcolores "0" give mode 2. A
    ''' negative count matches no test, so the mode stays 0 and the method returns False.
    ''' </summary>
    Private Function DetallasyColores() As Boolean

        Dim nBoleano As Integer = 0

        If Val(lbltallas.Text) > 0 And Val(lblcolores.Text) > 0 Then
            nBoleano = 1
        Else
            If Val(lbltallas.Text) > 0 And Val(lblcolores.Text) = 0 Then nBoleano = 2
            If Val(lbltallas.Text) = 0 And Val(lblcolores.Text) > 0 Then nBoleano = 3
            If Val(lbltallas.Text) = 0 And Val(lblcolores.Text) = 0 Then nBoleano = 0
        End If

        If nBoleano = 0 Then Return False

        ' Both result labels are cleared before the picker runs, so only values set during this
        ' dialog decide the result.
        lbllatalla.Text = ""
        lblelcolor.Text = ""

        If Tallysell.PrepararAmbiente(4, nBoleano, lblsearch.Text, lblfind.Text, lblexiste.Text, Val(lblubica.Text)) = True Then

            Tallysell.ShowDialog()
            ' A positive size or colour alone is enough, since mode 2 or 3 only fills one of them.
            If Val(lbllatalla.Text) > 0 Or Val(lblelcolor.Text) > 0 Then Return True
            Return False

        Else

            ' Mode 2 has no branch of its own and reaches the Else, which reports missing sizes.
            If nBoleano = 3 Then
                MsgBox("¡No hay Colores Asignados para este producto!", MsgBoxStyle.Exclamation, "Colores")
            ElseIf nBoleano = 1 Then
                MsgBox("¡No hay Tallas y Colores Asignados para este producto!", MsgBoxStyle.Exclamation, "Tallas y Colores")
            Else
                MsgBox("¡No hay Tallas Asignados para este producto!", MsgBoxStyle.Exclamation, "Tallas")
            End If
            Return False

        End If

    End Function


    ''' <summary>
    ''' The green focus colour is applied only while the box is enabled, matching the reset in
    ''' LostFocus.
    ''' </summary>
    Private Sub cmbempaque_GotFocus(sender As Object, e As EventArgs) Handles cmbempaque.GotFocus
        If cmbempaque.Enabled Then cmbempaque.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' Every key except Enter is replaced by character 0, so the package can only be changed from
    ''' the list. Enter moves on to the price if it is editable, or else to the quantity.
    ''' </summary>
    Private Sub cmbempaque_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbempaque.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then
            If txtprecio.Enabled = True Then txtprecio.Focus() Else txtcant.Focus()
        End If
    End Sub

    Private Sub cmbempaque_LostFocus(sender As Object, e As EventArgs) Handles cmbempaque.LostFocus
        If cmbempaque.Enabled Then cmbempaque.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' Reacts only when the user changes the selection while the box has focus, so selections set
    ''' in code do not overwrite the price. "N/A" keeps the current price. Choosing the base unit
    ''' (lbltipounidad) restores the price saved in txtprecio.Tag; any other package uses iPrecio5.
    ''' </summary>
    Private Sub cmbempaque_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbempaque.SelectedIndexChanged
        If cmbempaque.Focused = False Then : Exit Sub : End If
        If cmbempaque.Text = "N/A" Then Exit Sub

        If cmbempaque.Text = lbltipounidad.Text Then
            txtprecio.Text = My_Formati(txtprecio.Tag, Dectot, 1)
        Else
            txtprecio.Text = My_Formati(iPrecio5, Dectot, 1)
        End If

    End Sub

    ''' <summary>
    ''' When the quantity box is disabled, the price keeps its colour and text untouched. Otherwise
    ''' numeric text is reformatted to Dectot decimals, and non-numeric text is left as typed.
    ''' </summary>
    Private Sub Txtprecio_LostFocus(sender As Object, e As EventArgs) Handles txtprecio.LostFocus

        If txtcant.Enabled = False Then : Exit Sub : End If
        txtprecio.BackColor = SystemColors.Window
        If IsNumeric(txtprecio.Text) Then txtprecio.Text = My_Formati(txtprecio.Text, Dectot, 1)

    End Sub

    ''' <summary>
    ''' Saves the price the user picks from the list in Tag, which cmbempaque restores when the base
    ''' unit is selected again.
    ''' </summary>
    Private Sub Txtprecio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtprecio.SelectedIndexChanged
        If txtprecio.Focused = False Then : Exit Sub : End If
        txtprecio.Tag = txtprecio.Text
    End Sub

    ''' <summary>
    ''' Drops the quote being edited: the number fields go back to Imaxlejos, that quote is shown,
    ''' the panel is locked again and Cancel is disabled until the next edit.
    ''' </summary>
    Private Sub btncancel_Click(sender As Object, e As EventArgs) Handles btncancel.Click

        lblpresupuestonro.Text = Imaxlejos
        Txtpedidito.Text = Imaxlejos
        Me.Text = "Presupuesto " & Txtpedidito.Text
        MostrarPresupuestos(Val(lblpresupuestonro.Text))
        Lockpanel(True)
        btncancel.Enabled = False

    End Sub

    ''' <summary>
    ''' The tooltip text is rebuilt on every hover from the current labels. A tax-rate pair (base
    ''' and tax) is added only when its base is positive. Rates are padded to two digits, so Iva1 =
    ''' 8 shows as "08". The final total is shown as Lbltotalventa already displays it, not
    ''' reformatted.
    ''' </summary>
    Private Sub LinkLabel1_MouseHover(sender As Object, e As EventArgs) Handles LinkLabel1.MouseHover
        Dim Mensaje As New StringBuilder
        If Val(lbltotalarticulos.Text) > 0 Then Mensaje.Append("Total Articulos en documento " & My_Formati(lbltotalarticulos.Text, Dectot, 0) & vbNewLine)
        If Val(lbltotalarticulos.Text) > 0 Then Mensaje.Append("Total Renglones " & lblrenglon.Text & vbNewLine)
        Mensaje.Append("Sub Total " & CmbTipoMoneda.Text & " " & My_Formati(LBLSUBtotal.Text, Dectot, 0) & vbNewLine)
        If Val(lblb1.Text) > 0 Then Mensaje.Append("Base imp. a " & Format(Iva1, "00") & " % " & CmbTipoMoneda.Text & " " & My_Formati(lblb1.Text, Dectot, 0) & vbNewLine)
        If Val(lblb1.Text) > 0 Then Mensaje.Append(IVApais.ToString & "  " & Format(Iva1, "00") & " % " & CmbTipoMoneda.Text & " " & My_Formati(lbli1.Text, Dectot, 0) & vbNewLine)
        If Val(lblb2.Text) > 0 Then Mensaje.Append("Base imp. a " & Format(Iva2, "00") & " % " & CmbTipoMoneda.Text & " " & My_Formati(lblb2.Text, Dectot, 0) & vbNewLine)
        If Val(lblb2.Text) > 0 Then Mensaje.Append(IVApais.ToString & "  " & Format(Iva2, "00") & " % " & CmbTipoMoneda.Text & " " & My_Formati(lbli2.Text, Dectot, 0) & vbNewLine)
        If Val(lblb3.Text) > 0 Then Mensaje.Append("Base imp. a " & Format(Iva3, "00") & " % " & CmbTipoMoneda.Text & " " & My_Formati(lblb3.Text, Dectot, 0) & vbNewLine)
        If Val(lblb3.Text) > 0 Then Mensaje.Append(IVApais.ToString & "  " & Format(Iva3, "00") & " % " & CmbTipoMoneda.Text & " " & My_Formati(lbli3.Text, Dectot, 0) & vbNewLine)
        If Val(lblb4.Text) > 0 Then Mensaje.Append(DevTaxNameSTR(4) & " " & CmbTipoMoneda.Text & " " & My_Formati(lblb4.Text, Dectot, 0) & vbNewLine)
        If Val(lblex.Text) > 0 Then Mensaje.Append("Exento      " & CmbTipoMoneda.Text & " " & My_Formati(lblex.Text, Dectot, 0) & vbNewLine)
        Mensaje.Append("Total a Pagar en " & CmbTipoMoneda.Text & " " & Lbltotalventa.Text & vbNewLine)
        tpl1.SetToolTip(LinkLabel1, Mensaje.ToString)
        tpl1.ToolTipTitle = "Detalle de Totales y Monedas"
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub

    Private Sub CmbTipoMoneda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbTipoMoneda.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtsearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Relabels the price caption and grid columns 4 and 5 with the current currency, and clears
    ''' any partly entered item so it is not kept at a price from the old currency.
    ''' </summary>
    Private Sub DeterminaElCambio()
        label31.Text = "Precio " & CmbTipoMoneda.Text
        DBItems.Columns.Item(4).HeaderText = "Precio " & CmbTipoMoneda.Text
        DBItems.Columns.Item(5).HeaderText = "Sub Total " & CmbTipoMoneda.Text
        LimpiarProdc()
    End Sub

    ''' <summary>
    ''' Recomputes columns 4 and 5 of every row from column 0 (quantity) and column 3 (base price).
    ''' A non-numeric price counts as 0. Column 0 is assigned to a Double without a check, so it
    ''' must hold a number.
    ''' </summary>
    Private Sub ProcesarCambiodeMoneda()

        DeterminaElCambio()

        Dim X As Integer
        For X = 0 To DBItems.RowCount - 1
            Dim Precio1 As Double = 0
            Dim Canti1 As Double = DBItems(0, X).Value
            If IsNumeric(DBItems(3, X).Value) = True Then Precio1 = DBItems(3, X).Value

            Dim Precio11 As Double = Precio1
            ' Only a currency other than Mone is converted, using that currency's exchange rate;
            ' otherwise column 3 is copied as is. For example, quantity 3 at 10.5 gives a subtotal
            ' of 31.5 before formatting.
            If CmbTipoMoneda.Text <> Mone.ToString Then Precio11 = PriceInDifMoneyDownS(Precio1, DevMonedaValorcambioDeCobroDBL(CmbTipoMoneda.Text))
            Dim SubTotal1 As Double = Precio11 * Canti1

            DBItems.Item(4, X).Value = My_Formati(Precio11, DecTot, 1)
            DBItems.Item(5, X).Value = My_Formati(SubTotal1, DecTot, 1)

        Next

        AutosumaFac()

    End Sub

    ''' <summary>
    ''' If PrepararListados finds nothing for list 24, the dialog is disposed instead of shown and
    ''' the user is told no sellers are available.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles MnuSealsee.Click
        If Listasimple.PrepararListados(24) = True Then
            Listasimple.ShowDialog()
        Else
            Listasimple.Dispose()
            MsgBox("¡No existen Vendedores disponibles!", MsgBoxStyle.Exclamation, "Error de Datos")
        End If
    End Sub

    Private Sub AgregarServicioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgregarServicioToolStripMenuItem.Click
        If DesactivarCTRS = True Then : MsgBox("¡Función No Disponible o Bloqueda!", MsgBoxStyle.Exclamation, "Configuración del Programa") : Exit Sub : End If

        ServicioCtrlS.Tag = "p1"
        ServicioCtrlS.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds one service line to the grid. Column 3 receives the net price in the base currency,
    ''' which ProcesarCambiodeMoneda reads back as its base price. Columns 4 and 5 receive the price
    ''' and subtotal in the selected currency.
    ''' </summary>
    Friend Sub Add_EServicio(describe As String, cant1 As Double, lbscpre As Double, Loiva As String, TipoMedida As String, logarantia As String,
                           ecomis As Double, edcto As Double)
        Dim losiva As Double = DevTaxNowValorDbl(Loiva)
        iPrecio2 = 0 : iPrecio3 = 0 : iPrecio4 = 0
        Dim Mprec As Double = lbscpre, MMprec As Double
        Dim subto2 As Double, Ivaimp As Double
        'Desglosa
        If YesIva = True Then
            ' When YesIva is set, the given price is treated as tax-inclusive. The divisor is
            ' built as "1." followed by the rate's digits: rate 16 formats as "16.00", becomes
            ' "1600" and Val gives 1.16, so 100 becomes 86.21 at two decimals. Rate 5 gives
            ' "05.00" and 1.05. Both separators are removed because Val always reads "." as the
            ' decimal point.
            Mprec = My_Formati(Mprec / Val("1." & Replace(Replace(Format(losiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
        End If

        ' MMprec keeps the net price before currency conversion for column 3, while Mprec goes on
        ' to hold the converted price.
        MMprec = Mprec
        If CmbTipoMoneda.Text <> Mone.ToString Then Mprec = PriceInDifMoneyDownS(Mprec, DevMonedaValorcambioDeCobroDBL(CmbTipoMoneda.Text))
        subto2 = My_Formati(Mprec * cant1, DecTot, 0)

        Ivaimp = My_Formati(0, DecTot, 0)

        Dim subtipo As Integer = 5
        ' Service lines always use the code "SERVICIO", subtype 5 and the unit "UNI". The
        ' description is passed through LimpiarCaracterStrangeSTR before it reaches the grid.
        AddGridItem(cant1, "SERVICIO", LimpiarCaracterStrangeSTR(describe), My_Formati(MMprec, DecTot, 1),
                   My_Formati(Mprec, DecTot, 1), My_Formati(subto2, DecTot, 1), Loiva, TipoMedida, subtipo, "UNI", 1, logarantia, 0, 0, "", "", edcto, 0)
        AutosumaFac()
    End Sub

    ''' <summary>
    ''' Goes through PerformClick so the DesactivarCTRS check in the menu handler still applies.
    ''' </summary>
    Private Sub ToolStripButton12_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        AgregarServicioToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Tleditprod_Click(sender As Object, e As EventArgs) Handles Tleditprod.Click
        ModificarProductoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Refused while an item is selected or any line exists, so no line priced in the old currency
    ''' remains after the switch. Any ndonde other than 1, 2 or 3 ticks mnumoneda1, but DevMonedaSTR
    ''' still receives the original value.
    ''' </summary>
    Private Sub CambiarMoneda(ndonde As Byte)
        If lblsearch.Text <> "" Then MsgBox("¡No puede cambiar la moneda mientras tenga un producto o servicio seleccionado!", MsgBoxStyle.Exclamation, "Cambio de moneda no posible") : Exit Sub

        If DBItems.RowCount > 0 Then MsgBox("¡No puede cambiar la moneda mientras tenga uno o mas productos en el presupuesto!", MsgBoxStyle.Exclamation, "Cambio de moneda no posible") : Exit Sub

        mnumoneda1.Checked = False
        mnumoneda2.Checked = False
        mnumoneda3.Checked = False
        mnumoneda4.Checked = False
        If ndonde = 1 Then
            mnumoneda2.Checked = True
        ElseIf ndonde = 2 Then
            mnumoneda3.Checked = True
        ElseIf ndonde = 3 Then
            mnumoneda4.Checked = True
        Else
            mnumoneda1.Checked = True
        End If

        CmbTipoMoneda.Text = DevMonedaSTR(ndonde)
        DeterminaElCambio()

        MsgBox("Moneda para Presupuestos Cambiada a: " & (DevMonedaSTR(ndonde)), MsgBoxStyle.Information, "Cambio de Moneda")
        ' Runs on an empty grid, so the totals labels are refreshed for the new currency.
        AutosumaFac()

    End Sub

    Private Sub mnumoneda1_Click(sender As Object, e As EventArgs) Handles mnumoneda1.Click
        CambiarMoneda(0)
    End Sub

    Private Sub mnumoneda2_Click(sender As Object, e As EventArgs) Handles mnumoneda2.Click
        CambiarMoneda(1)
    End Sub

    Private Sub mnumoneda3_Click(sender As Object, e As EventArgs) Handles mnumoneda3.Click
        CambiarMoneda(2)
    End Sub

    Private Sub mnumoneda4_Click(sender As Object, e As EventArgs) Handles mnumoneda4.Click
        CambiarMoneda(3)
    End Sub
End Class
