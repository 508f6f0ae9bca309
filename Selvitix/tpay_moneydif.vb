' A dialog where the user covers an amount still owed with payments in other currencies,
' converting each one with an exchange rate into the main currency `Mone`. Each payment becomes a
' row of `db1` with currency, amount, rate and converted total. The caller first calls
' `SerieAcciLocalDepTrans` to store the totals, caller key and earlier rows; `Load` reads
' `nmonechan`, so that call must come before the form loads. `Istok` gates adding, `mnuadd`
' appends a row and prefills the remaining balance, and `mnuisok` checks the sum and writes the
' serialized rows to the form chosen by `AquienLlamo` before closing.
Imports System.Drawing.Text
Public Class tpay_moneydif
    ''' <summary>
    ''' When this is 1, `mnuisok` rejects a nonzero total below `masmount` and, except for caller
    ''' key 2 with a zero `masmount`, a total above it; 0 skips both checks.
    ''' </summary>
    Dim CerrarsiFalta As Short
    ''' <summary>
    ''' `masmount` is the full amount to cover and `PagadoTot` the part already paid elsewhere, so
    ''' the balance is their difference.
    ''' </summary>
    Dim masmount, PagadoTot As Double
    ''' <summary>
    ''' Grid row last picked by `hacer`, used by edit and remove.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' `AquienLlamo` picks the window title and the form that receives the result; `nmonechan`
    ''' above zero locks the currency combo to that currency.
    ''' </summary>
    Dim AquienLlamo, nmonechan As Short


    Private Sub Transdep_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label17.BackColor = MyColorDordaBex
        Label3.Text = Mone.ToString
        Label35.Text = "Total por cambio " + Mone.ToString
        Label2.Text = "Total Especial " + Mone.ToString
        listarMonedaLocales()
        cmbmoneda.Focus()

        ' A non-empty `Monex1` preselects that currency and loads its rate before the
        ' fixed-currency check, which can override it.
        If Not Monex1.ToString = "" Then
            cmbmoneda.Text = Monex1.ToString
            cambiavalores()
        End If

        Istok()
        ' A fixed currency replaces any earlier choice and disables the combo, so the user only
        ' enters the amount.
        If nmonechan > 0 Then
            cmbmoneda.Enabled = False
            cmbmoneda.Text = DevMonedaSTR(nmonechan)
            cambiavalores()
            txtc1.Focus()
        End If
    End Sub

    Private Sub Transdep_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focus goes to the combo only when no currency was preselected in `Load`.
        If cmbmoneda.Text = "" Then
            cmbmoneda.Focus()
        Else
            txtc1.Focus()
        End If
    End Sub
    Friend Function SerieAcciLocalDepTrans(ikey As Short, ilo As Short, monto As Double, yapagado As Double, datoslin As String, nmonefija As Short) As Boolean

        AquienLlamo = ikey
        CerrarsiFalta = ilo
        masmount = monto
        PagadoTot = yapagado
        nmonechan = nmonefija
        AddlaList(datoslin)


        If ikey = 0 Then
            'Accion Desde Clientes
            Text = "Especiales - " + "Cliente"
        ElseIf ikey = 1 Then
            Text = "Especiales - " + "Proveedor"
        End If

        ' Example: `masmount` 100 and `PagadoTot` 40 put 60 into the amount box; a zero or
        ' negative balance leaves the box as it was.
        Dim DifCambPag As Double = My_Formati(masmount - PagadoTot, DecTot, 0) 'redondeo a decimales sin formato
        If DifCambPag > 0 Then
            txtc1.Text = DifCambPag
            lbltotalalcambio.Text = DifCambPag
        End If
        ' The tag keeps the balance in the main currency; `cambiavalores` divides the tag rather
        ' than the text, so switching currency never converts an already converted amount.
        txtc1.Tag = txtc1.Text
    End Function
    'muestra el detalle del listado actual de transfer. y dev. sus montos
    Private Sub AddlaList(elclist As String)
        Dim i As Integer

        lbltotalotros.Text = 0

        ' Columns are rebuilt on every call, so repeated calls don't stack duplicate columns.
        db1.Columns.Clear()
        db1.Rows.Clear()

        db1.Columns.Add(0, "Moneda")
        db1.Columns.Add(1, "Monto")
        db1.Columns.Add(2, "Cambio")
        db1.Columns.Add(3, "Final")

        ' A segment with fewer than four `*` fields throws here and is swallowed, keeping the rows
        ' added before it and skipping `SumaTrans`.
        Try

            ' With an empty list the totals label stays at 0 and the per-currency labels are not
            ' touched.
            If elclist = "" Then Exit Sub

            ' Rows arrive as `cur*amount*rate*final|` repeated; the trailing `|` leaves an empty
            ' last element, which the loop skips by stopping at `UBound - 1`. Example:
            ' "USD*10*5*50|EUR*2*6*12|" gives two rows.
            Dim spliter() As String = Split(elclist, "|")
            For i = LBound(spliter) To UBound(spliter) - 1
                Dim linea() As String = Split(spliter(i), "*")
                db1.Rows.Add(linea(0), linea(1), linea(2), linea(3))
            Next

            SumaTrans()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the converted Final column into `lbltotalotros`, and adds the original amounts of rows
    ''' in `Monex1` or `Monex2` into `lblFull1` and `lblFull2`. Example: USD 10 at 5 giving 50 and
    ''' EUR 2 at 6 giving 12, with `Monex1` USD, show 62 and 10.
    ''' </summary>
    Private Sub SumaTrans()
        Dim i As Integer
        Dim Totcamb, Tales, Talep As Double
        For i = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Item(3, i).Value) Then
                Totcamb += db1.Item(3, i).Value
            End If
            If db1.Item(0, i).Value = Monex1.ToString Then
                Tales += db1.Item(1, i).Value
            End If
            If db1.Item(0, i).Value = Monex2.ToString Then
                Talep += db1.Item(1, i).Value
            End If
        Next
        lbltotalotros.Text = My_Formati(Totcamb, DecTot, 1)
        lblFull1.Text = My_Formati(Tales, DecTot, 1)
        lblFull2.Text = My_Formati(Talep, DecTot, 1)
    End Sub
    ''' <summary>
    ''' Recomputes the converted total as amount times rate and enables adding only when a currency
    ''' is chosen and that total is above zero.
    ''' </summary>
    Private Sub Istok()
        Dim Faltacapos As Short
        Dim Cantidad As Double = 0

        If IsNumeric(txtc1.Text) Then Cantidad = txtc1.Text
        ' A blank or invalid rate becomes 0, so the product below is always numeric and the main
        ' currency, whose rate is set to 0, never enables adding.
        If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = 0

        If cmbmoneda.Text = "" Then Faltacapos += 1
        lbltotalalcambio.Text = My_Formati(Cantidad * txttasacambio.Text, DecTot, 1)
        If lbltotalalcambio.Text <= 0 Then Faltacapos += 1

        If Faltacapos = 0 Then
            btnagree.Enabled = True
            mnuadd.Enabled = True
        Else
            btnagree.Enabled = False
            mnuadd.Enabled = False
        End If
    End Sub

    Private Sub cmbmonedas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmoneda.KeyPress
        Select Case e.KeyChar
            ' Enter is swallowed and moves on to the amount box.
            Case Chr(Keys.Enter)
                e.KeyChar = ""
                txtc1.Focus()
        End Select
    End Sub

    Private Sub cmbmonedas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoneda.SelectedIndexChanged
        ' Only a change made by the user recalculates; assignments to `cmbmoneda.Text` made in
        ' code do not trigger it here.
        If Not cmbmoneda.Focused Then Exit Sub
        cambiavalores()
    End Sub

    ''' <summary>
    ''' Converts the main-currency balance in the tag into the selected currency. Example: tag 60
    ''' and rate 20 set the amount to 3, and `Istok` then shows 3 × 20 = 60. For the main currency
    ''' the amount is the tag itself and the rate is 0.
    ''' </summary>
    Public Sub cambiavalores()
        Dim Montocambiar As Double = 0
        If IsNumeric(txtc1.Tag) Then Montocambiar = txtc1.Tag
        If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = 0

        If cmbmoneda.Text = Mone.ToString Then
            txtc1.Text = Montocambiar
            txttasacambio.Text = 0
        Else
            txttasacambio.Text = DevMonedaValorcambioDeCobroDBL(cmbmoneda.Text)
            txtc1.Text = Montocambiar / txttasacambio.Text
        End If
        Istok()
    End Sub

    Private Sub btnremove_Click(sender As Object, e As EventArgs) Handles btnremove.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' A single row is cleared directly; otherwise the row picked by `hacer` is removed.
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
        Else
            db1.Rows.RemoveAt(slrow)
        End If

        SumaTrans()
        ' Edit and remove stay disabled until a row is picked again, since `slrow` may now point
        ' past the end.
        btnedit.Enabled = False
        btnremove.Enabled = False
    End Sub

    Private Sub btnedit_Click(sender As Object, e As EventArgs) Handles btnedit.Click

        If db1.Rows.Count = 0 Then Exit Sub

        ' Moves the picked row back into the inputs and takes it out of the grid, so saving it
        ' again through `mnuadd` replaces it.
        cmbmoneda.Text = db1(0, slrow).Value
        txtc1.Text = CDbl(db1(1, slrow).Value)
        txttasacambio.Text = CDbl(db1(2, slrow).Value)
        lbltotalalcambio.Text = db1(3, slrow).Value
        If db1.Rows.Count = 1 Then
            db1.Rows.Clear()
            ' With the grid now empty the totals are zeroed directly instead of recomputed.
            lbltotalotros.Text = 0
            lblFull1.Text = 0
            lblFull2.Text = 0
        Else
            db1.Rows.RemoveAt(slrow)
            SumaTrans()
        End If
        btnedit.Enabled = False
        btnremove.Enabled = False
        txtc1.Focus()
        Istok()
    End Sub

    Private Sub hacer()
        If db1.Rows.Count = 0 Then Exit Sub
        ' Called on click and on key up, so moving through rows with the keyboard also updates the
        ' picked row.
        Me.slrow = db1.CurrentRow.Index
        btnremove.Enabled = True
        btnedit.Enabled = True
    End Sub
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        hacer()
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        btnedit.Enabled = True
        ' The edit button is enabled first so that `PerformClick` takes effect.
        btnedit.PerformClick()
    End Sub
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        hacer()
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The buttons forward to the menu items, so buttons and menu share one code path.
        mnuisok.PerformClick()
    End Sub
    Private Sub btnagree_Click(sender As Object, e As EventArgs) Handles btnagree.Click
        mnuadd.PerformClick()
    End Sub

    Private Sub Txtmonedaextranj_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtc1.KeyPress
        ' Both separators are passed through `Cambiadecimales`; afterwards only digits, backspace,
        ' Enter, comma and period survive.
        If (e.KeyChar = ".") Or (e.KeyChar = ",") Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Is = Chr(8), Chr(Keys.Enter), Chr(44), Chr(46) 'coma y punto para decimales, admite backspace y enter
            Case Is < "0", Is > "9"
                e.KeyChar = ""
        End Select
        ' Enter goes on to the rate box when it is editable; otherwise it adds the row at once if
        ' adding is allowed.
        If e.KeyChar = Chr(13) Then
            If Not txttasacambio.ReadOnly Then
                txttasacambio.Focus()
            Else

                If btnagree.Enabled Then
                    btnagree.PerformClick()
                End If
            End If
        End If
    End Sub
    Private Sub Txtc1_TextChanged(sender As Object, e As EventArgs) Handles txtc1.TextChanged
        ' Only typing recalculates; text set in code does not rerun `Istok` from this handler.
        If Not txtc1.Focused Then Exit Sub
        Istok()
    End Sub

    Private Sub Txttasacambio_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txttasacambio.KeyPress
        If (e.KeyChar = ".") Or (e.KeyChar = ",") Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            ' Same key filter as the amount box; Enter here adds the row when allowed.
            Case Is = Chr(8), Chr(Keys.Enter), Chr(44), Chr(46) 'coma y punto para decimales, admite backspace y enter
            Case Is < "0", Is > "9"
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then
            If btnagree.Enabled Then
                btnagree.PerformClick()
            End If
        End If
    End Sub
    Private Sub Txttasacambio_TextChanged(sender As Object, e As EventArgs) Handles txttasacambio.TextChanged
        If Not txttasacambio.Focused Then Exit Sub
        Istok()
    End Sub
    Public Sub listarMonedaLocales()
        Dev_Moneda_ListAdd(cmbmoneda)
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

        ' The rate box is unlocked only when it is still read-only, a currency is chosen and
        ' `Seguro` with code 103 leaves `HrespA` true.
        If Not txttasacambio.ReadOnly Then
            Exit Sub
        End If
        If cmbmoneda.Text = "" Then
            Exit Sub
        End If
        Seguro(103, "Cambiar valor de Tasa de cambio " + cmbmoneda.Text)
        If Not HrespA Then
            Exit Sub
        End If

        txttasacambio.ReadOnly = False
        txttasacambio.Focus()
    End Sub

    Private Sub cmbmoneda_LostFocus(sender As Object, e As EventArgs) Handles cmbmoneda.LostFocus
        If cmbmoneda.Enabled Then cmbmoneda.BackColor = SystemColors.Window
    End Sub

    Private Sub cmbmoneda_GotFocus(sender As Object, e As EventArgs) Handles cmbmoneda.GotFocus
        If cmbmoneda.Enabled Then cmbmoneda.BackColor = Color.LemonChiffon
    End Sub

    Private Sub Txtc1_LostFocus(sender As Object, e As EventArgs) Handles txtc1.LostFocus
        If txtc1.Enabled Then txtc1.BackColor = SystemColors.Window
    End Sub
    Private Sub Txtc1_GotFocus(sender As Object, e As EventArgs) Handles txtc1.GotFocus
        ' Entering a box selects its text and recomputes, so the add button reflects the current
        ' values.
        SeleccionarTextIn(txtc1)

        Istok()
    End Sub

    Public Sub Txttasacambio_LostFocus(sender As Object, e As EventArgs) Handles txttasacambio.LostFocus
        If txttasacambio.Enabled Then txttasacambio.BackColor = SystemColors.Window
    End Sub
    Private Sub Txttasacambio_GotFocus(sender As Object, e As EventArgs) Handles txttasacambio.GotFocus
        SeleccionarTextIn(txttasacambio)

        Istok()
    End Sub

    Private Sub mnuadd_Click(sender As Object, e As EventArgs) Handles mnuadd.Click
        Dim Dia_Actual As Date = EformatTime(Main.LblFecaja.Text)
        'Agregar los nuevos datos a la relación
        If Not IsNumeric(txtc1.Text) Then Exit Sub
        ' Rows must be in a currency other than `Mone`, must have a numeric rate and must have a
        ' converted total above zero.
        If cmbmoneda.Text = Mone.ToString Then
            MsgBox("¡No puede usar la Moneda (" + Mone.ToString + ") por ser esta la moneda Principal", MsgBoxStyle.Exclamation, "Moneda inválida")
            Return
        End If
        If Not IsNumeric(txttasacambio.Text) Then
            MsgBox("Debe especificar el valor de la tasa de Cambio correspondiente", MsgBoxStyle.Exclamation, "Datos incompletos")
            Return
        End If
        If lbltotalalcambio.Text <= 0 Then
            MsgBox("¡Ningun monto o valor definido!", MsgBoxStyle.Exclamation, "No hay Datos")
            Return
        End If

        ' The amount, rate and total are stored already formatted to `DecTot` decimals.
        db1.Rows.Add(cmbmoneda.Text, My_Formati(txtc1.Text, DecTot, 1), My_Formati(txttasacambio.Text, DecTot, 1), My_Formati(lbltotalalcambio.Text, DecTot, 1))

        txtc1.Text = ""
        lbltotalalcambio.Text = 0
        btnagree.Enabled = False
        mnuadd.Enabled = False
        SumaTrans()

        ' Example: `masmount` 100, `PagadoTot` 40 and rows totalling 60 reach 100, so the dialog
        ' finishes through `mnuisok`; rows totalling 30 leave 30, which is prefilled and converted
        ' below.
        If Not lbltotalotros.Text + PagadoTot < masmount Then  'si ya se alcanzó el total a pagar, cierra todo

            Button1.PerformClick()
        Else
            Dim DifCambPag As Double = My_Formati(masmount - (lbltotalotros.Text + PagadoTot), DecTot, 0) 'redondeo a decimales sin formato
            If DifCambPag > 0 Then
                txtc1.Text = DifCambPag
                ' The tag is updated too, so `cambiavalores` converts the new balance rather than
                ' the first one.
                txtc1.Tag = DifCambPag
                lbltotalalcambio.Text = DifCambPag
            End If
            cambiavalores()
            ' A fixed currency is restored and converted again after `cambiavalores`.
            If nmonechan > 0 Then
                cmbmoneda.Text = DevMonedaSTR(nmonechan)
                cambiavalores()
            End If
            'si no, formatea todo para que pueda seguir introduciendo otro monto de otra transferencia o pago de otras monedas
            txtc1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Takes any control exposing selection members late-bound; an existing selection is left as it
    ''' is.
    ''' </summary>
    Sub SeleccionarTextIn(nobject As Object)
        With nobject
            If .SelectionLength > 0 Then Exit Sub
            If .Text <> "" Then ' si hay algo que seleccionar, que lo seleccione
                .SelectionStart = 0
                .SelectionLength = Len(.Text)
            End If
            'en cualquier caso si es un textbox entra y lo pinta
            If .Enabled Then .BackColor = Color.LemonChiffon
        End With
    End Sub




    Private Sub mnuisok_Click(sender As Object, e As EventArgs) Handles mnuisok.Click

        ' A negative total is shown as 0 before the checks.
        If lbltotalotros.Text <= 0 Then
            lbltotalotros.Text = 0
        End If
        If Me.CerrarsiFalta = 1 Then
            If lbltotalotros.Text > 0 And lbltotalotros.Text < masmount Then
                MsgBox("El Valor total debe ser igual a " + My_Formati(masmount, DecTot, 1), MsgBoxStyle.Exclamation, "Valor inferior al Total")
                Return
            End If

        End If

        Dim bieno As Boolean = True

        ' Caller key 2 with a zero `masmount` skips the upper-limit check.
        If AquienLlamo = 2 And masmount = 0 Then
            If Me.CerrarsiFalta = 0 Then
                bieno = True
            End If
        Else
            If Me.CerrarsiFalta = 0 Then
                bieno = True
            Else
                If Me.lbltotalotros.Text > masmount Then
                    bieno = False
                End If
            End If
        End If

        If Not bieno Then
            MsgBox("El Valor total no puede ser Mayor a " + My_Formati(masmount, DecTot, 1), MsgBoxStyle.Exclamation, "Valor superior al total")
            Return
        End If

        Dim datlinea As String = ""
        Dim datlineegr As String = ""
        Dim i As Integer

        For i = 0 To db1.RowCount - 1
            ' `datlinea` uses the same `*` and `|` format that `AddlaList` parses, so the rows can
            ' be passed back in later; `datlineegr` lists "amount currency final" entries
            ' separated by `/`.
            datlinea &= db1(0, i).Value & "*" & db1(1, i).Value & "*" & db1(2, i).Value & "*" & db1(3, i).Value & "|"
            datlineegr &= db1(1, i).Value & " " & db1(0, i).Value & " " & db1(3, i).Value & "/"
        Next

        ' Keys 1 and 2 write to the same `PagoCtrl` labels; any other key writes nothing but still
        ' closes the dialog.
        If AquienLlamo = 0 Then
            Pagos.lblespecial.Tag = datlineegr
            Pagos.lblespecial.Text = My_Formati(lbltotalotros.Text, DecTot, 1)
            Pagos.lbldet_especial.Text = datlinea
            Pagos.lblespecial1.Text = My_Formati(lblFull1.Text, DecTot, 1)
            Pagos.lblespecial2.Text = My_Formati(lblFull2.Text, DecTot, 1)
        ElseIf AquienLlamo = 1 Then
            PagoCtrl.lblespecial.Tag = datlineegr
            PagoCtrl.lblespecial.Text = My_Formati(lbltotalotros.Text, DecTot, 1)
            PagoCtrl.lbldet_especial.Text = datlinea
            PagoCtrl.lblespecial1.Text = My_Formati(lblFull1.Text, DecTot, 1)
            PagoCtrl.lblespecial2.Text = My_Formati(lblFull2.Text, DecTot, 1)
        ElseIf AquienLlamo = 2 Then
            PagoCtrl.lblespecial.Tag = datlineegr
            PagoCtrl.lblespecial.Text = My_Formati(lbltotalotros.Text, DecTot, 1)
            PagoCtrl.lbldet_especial.Text = datlinea
            PagoCtrl.lblespecial1.Text = My_Formati(lblFull1.Text, DecTot, 1)
            PagoCtrl.lblespecial2.Text = My_Formati(lblFull2.Text, DecTot, 1)
        ElseIf AquienLlamo = 3 Then
            Egresosmultip.lblmontoaplicado.Tag = datlineegr
            Egresosmultip.lblmontoaplicado.Text = My_Formati(lbltotalotros.Text, DecTot, 1)
            Egresosmultip.lbldet_todos.Text = datlinea
            Egresosmultip.lblotr1.Text = My_Formati(lblFull1.Text, DecTot, 1)
            Egresosmultip.lblotr2.Text = My_Formati(lblFull2.Text, DecTot, 1)
        End If

        Me.Close()
        Me.Dispose()
    End Sub

End Class
