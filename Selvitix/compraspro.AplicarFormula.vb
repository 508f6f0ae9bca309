' Looks up one product row in MySQL by code or by reference and copies its stored cost, margins,
' stock and price fields into the purchase form. It then works out a landed cost from the typed
' purchase cost: exchange-rate conversion, compounded discounts, a surcharge, optional tax, direct
' and indirect percentages, and a final division by lblderiva. A search has to load a product
' before AplicarFormula does anything, because the formula exits while lbloldcode is empty, and
' LimpiarProducts empties that label at the start of every search. The key and focus handlers keep
' the cost and price boxes numeric and rerun the formula and CalculoPreciosVenta while the user
' types.
Imports MySql.Data.MySqlClient
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    Friend Function Buscar_producto_enCompras(bfind As String, sear1 As Short) As Boolean
        ' Returns False before any form control is touched when the connection cannot be opened.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return (False) : Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim campo$ = "pcode"
        If sear1 = 1 Then
            campo$ = "preferencia"
        Else
            campo$ = "pcode"
        End If
        Try
            ' Clears the product fields first, so a lookup that finds nothing shows blanks and
            ' zeros instead of the previous product's values.
            LimpiarProducts()

            MyCommand.CommandText = "select * FROM productos where " & campo$ & " = @bfind;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@bfind", bfind)

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' MyCommand is reused across calls, so its parameter list is emptied both before and
            ' after this query.
            MyCommand.Parameters.Clear()
            Dim Consegui As Boolean = False
            ' When nothing matches, the connection is closed before GetPseudoCod is called. If
            ' that returns True, the user is warned, and the method still returns False.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Dim Esadicional As Boolean = GetPseudoCod(bfind)
                If Esadicional = True Then
                    MsgBox("¡El Código " & txtsearch.Text & ",ya existe como código asociado, No puede usar este código!", vbExclamation, "Código asociado encontrado")
                End If
            Else
                ' Only the first row is read, even if several rows share the searched value.
                lbloldcode.Text = MyData.Rows(0).Item("pcode").ToString
                lblref.Text = MyData.Rows(0).Item("preferencia").ToString
                txtdescribe.Text = MyData.Rows(0).Item("pdescribe").ToString
                lblmonedasem.Text = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                lblcostoa.Text = My_Formati(CDbl(MyData.Rows(0).Item("pcosto").ToString), DecTot, 1)
                ' Converts the stored cost through the currency code that was just written to
                ' lblmonedasem and read back with Val.
                lblcostob.Text = My_Formati(PriceInDifMoneyUPS(CDbl(MyData.Rows(0).Item("pcosto").ToString), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)

                lblcostofact.Text = My_Formati(CDbl(MyData.Rows(0).Item("pcostoreal").ToString), DecTot, 1)
                ' Forces 0 when the formatted real cost is not numeric, so the subtraction below
                ' can still parse it. For example, a pcosto of 120 and a pcostoreal of 100 give
                ' other costs of 20.
                If IsNumeric(lblcostofact.Text) = False Then lblcostofact.Text = 0
                txtotroscostos.Text = My_Formati(CDbl(lblcostoa.Text) - CDbl(lblcostofact.Text), DecTot, 0)

                txtpr1.Text = CDbl((MyData.Rows(0).Item("pporc1").ToString))
                txtpr2.Text = CDbl((MyData.Rows(0).Item("pporc2").ToString))
                txtpr3.Text = CDbl((MyData.Rows(0).Item("pporc3").ToString))
                txtpr4.Text = CDbl((MyData.Rows(0).Item("pporc4").ToString))
                txtpr5.Text = CDbl((MyData.Rows(0).Item("pporc5").ToString))

                lblqtyempaque.Text = CDbl(MyData.Rows(0).Item("pempaque").ToString)
                lblivapventa.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("piva").ToString))

                lblconquemon.Text = "Precios de venta definidos " & Devlacostos(DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text))))
                lblconquecosto.Text = "Costos definidos " & Devlacostos(DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text))))

                llenarCeldaIva()
                cmbivacompra.Text = lblivapventa.Text

                cmbivacompra.Enabled = True
                txtmide.Text = MyData.Rows(0).Item("pmedida").ToString
                ' Total stock is pexiste plus the ten deposit columns, shown with 3 decimals. A
                ' non-numeric value in any column raises an exception and ends in the Catch with
                ' the form partly filled.
                lblexantes.Text = My_Formati(CDbl(MyData.Rows(0).Item("pexiste").ToString) + CDbl(MyData.Rows(0).Item("pdeposito1").ToString) + CDbl(MyData.Rows(0).Item("pdeposito2").ToString) + CDbl(MyData.Rows(0).Item("pdeposito3").ToString) + CDbl(MyData.Rows(0).Item("pdeposito4").ToString) + CDbl(MyData.Rows(0).Item("pdeposito5").ToString) + CDbl(MyData.Rows(0).Item("pdeposito6").ToString) + CDbl(MyData.Rows(0).Item("pdeposito7").ToString) + CDbl(MyData.Rows(0).Item("pdeposito8").ToString) + CDbl(MyData.Rows(0).Item("pdeposito9").ToString) + CDbl(MyData.Rows(0).Item("pdeposito10").ToString), 3, 0)

                lblcv1.Text = My_Formati(CDbl(MyData.Rows(0).Item("pventa1").ToString), DecTot, 0)
                lblp1.Text = My_Formati(CDbl(MyData.Rows(0).Item("pporc1").ToString), DecTot, 0)
                lblcv2.Text = My_Formati(CDbl(MyData.Rows(0).Item("pventa2").ToString), DecTot, 0)
                lblp2.Text = My_Formati(CDbl(MyData.Rows(0).Item("pporc2").ToString), DecTot, 0)
                lblcv3.Text = My_Formati(CDbl(MyData.Rows(0).Item("pventa3").ToString), DecTot, 0)
                lblp3.Text = My_Formati(CDbl(MyData.Rows(0).Item("pporc3").ToString), DecTot, 0)
                lblcv4.Text = My_Formati(CDbl(MyData.Rows(0).Item("pventa4").ToString), DecTot, 0)
                lblp4.Text = My_Formati(CDbl(MyData.Rows(0).Item("pporc4").ToString), DecTot, 0)
                lblcv5.Text = My_Formati(CDbl(MyData.Rows(0).Item("pventa5").ToString), DecTot, 0)
                lblp5.Text = My_Formati(CDbl(MyData.Rows(0).Item("pporc5").ToString), DecTot, 0)

                ' The flag columns are read with Val and used directly as CheckState, so 1 means
                ' Checked. The lot and size groups are enabled only when their flag is exactly 1.
                chklote.CheckState = Val(MyData.Rows(0).Item("ploteis").ToString)
                chktyc.CheckState = Val(MyData.Rows(0).Item("ptallais").ToString)
                Chkcolores.CheckState = Val(MyData.Rows(0).Item("pcoloris").ToString)
                If chklote.CheckState = 1 Then
                    GrpLote.Enabled = True
                Else
                    GrpLote.Enabled = False
                End If
                If chktyc.CheckState = 1 Then
                    GrpTyC.Enabled = True
                Else
                    GrpTyC.Enabled = False
                End If
                txttipo.Text = Val(MyData.Rows(0).Item("pden").ToString)
                lbldeparta.Text = MyData.Rows(0).Item("pdepartamento").ToString
                lblsubdeparta.Text = MyData.Rows(0).Item("psublinea").ToString

                ' Focus goes to the units combo when it is enabled, and otherwise to the cost box.
                If cmbunidas.Enabled = True Then
                    cmbunidas.Focus()
                Else
                    txtcosto.Focus()
                End If
                Consegui = True
            End If
            ' Runs whether or not a product was found, so the currency amounts match either the
            ' loaded data or the cleared one.
            CalcularVmonedas()

            CN_Close(CoN)
            If Consegui = True Then
                ' The cost formula runs only after a successful load, which keeps lbloldcode
                ' non-empty for its first check.
                AplicarFormula()
                Return (True) : Exit Function
            Else
                Return (False) : Exit Function

            End If

        Catch ex As Exception
            ' Any exception closes the connection and returns the default False without a message.
            CN_Close(CoN)
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Resets every product field to a blank or zero state. The package quantity is set to 1
    ''' instead of 0. lblmonedasem ends at 0, so both currency captions are built for code 0. It
    ''' finishes by clearing the surcharge flags and recalculating the currency amounts.
    ''' </summary>
    Public Sub LimpiarProducts()
        lblmonedasem.Text = ""
        lbloldcode.Text = ""
        lblref.Text = ""
        txtdescribe.Text = ""
        lblcostoa.Text = 0
        lblcostob.Text = 0
        lblcostofact.Text = 0

        txtotroscostos.Text = 0
        lblmonedasem.Text = 0
        lblconquemon.Text = "Precios de venta definidos " & Devlacostos(DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text))))
        lblconquecosto.Text = "Costos definidos " & Devlacostos(DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text))))
        txtpr1.Text = 0
        txtpr2.Text = 0
        txtpr3.Text = 0
        txtpr4.Text = 0
        txtpr5.Text = 0
        lblqtyempaque.Text = 1
        txteiva1.Text = 0
        lblexantes.Text = 0
        lblcv1.Text = 0
        lblp1.Text = 0
        lblcv2.Text = 0
        lblp2.Text = 0
        lblcv3.Text = 0
        lblp3.Text = 0
        lblcv4.Text = 0
        lblp4.Text = 0
        lblcv5.Text = 0
        lblp5.Text = 0
        txttipo.Text = ""
        lblivapventa.Text = ""
        txtmide.Text = ""
        lbldeparta.Text = ""
        lblsubdeparta.Text = ""
        chklote.CheckState = 0
        chktyc.CheckState = 0
        Chkcolores.CheckState = 0
        GrpLote.Enabled = False
        GrpTyC.Enabled = False
        limpiarRecargosX()
        CalcularVmonedas()
    End Sub


    ''' <summary>
    ''' Sets Busqueda's Tag, caller label and tLadd before showing it as a child window of Main.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Compras"
        Busqueda.tLadd.Enabled = True
        Busqueda.MdiParent = Main
        Busqueda.Show()

    End Sub
#Region "FORMULA"

    ''' <summary>
    ''' Exits silently when no product is loaded or when the cost is not a positive number.
    ''' Otherwise it fills lblcostofacttrans, lblpcosto1, lblcostofullMain and lblCostoOtrMoney and
    ''' sets the surcharge checkboxes.
    ''' </summary>
    Public Sub AplicarFormula()

        If lbloldcode.Text = "" Then Exit Sub
        If IsNumeric(txtcosto.Text) = False Then Exit Sub

        ' A non-numeric txttasacambio is reset to 0. The rate actually used below is read from
        ' lbltscambio.
        If IsNumeric(txttasacambio.Text) = False Then

            txttasacambio.Text = 0
        End If

        Dim eval As Double = CDbl(txtcosto.Text)

        If eval <= 0 Then Exit Sub
        Dim Doit As Double = CDbl(txtcosto.Text)
        Dim tasa As Double = CDbl(lbltscambio.Text)
        ' With a purchase currency equal to Mone, the cost is kept, or divided by the rate when
        ' the product's currency code is above 0. Otherwise it is first multiplied by the rate.
        ' For example, a cost of 50 at a rate of 4 gives 200 for code 0 and 50 again for code 1.
        If cmbtipomenda.Text = Mone.ToString Then
            If Val(lblmonedasem.Text) > 0 Then Doit = Doit / tasa 'monded con monedas real
        Else
            Doit = Doit * tasa
            If Val(lblmonedasem.Text) > 0 Then Doit = Doit / tasa 'monded con monedas real
        End If
        lblcostofacttrans.Text = My_Formati(Doit, DecTot, 1)
        '********************  c a l c u l a r   p r e c i o s ****************
        Dim edescuenticos As Double = CDbl(lbldesa.Text)
        Dim edescuenticos2 As Double = CDbl(lbldesb.Text)
        Dim edescuenticos3 As Double = CDbl(lbldesc.Text)
        Dim edescuenticos4 As Double = CDbl(lbldesd.Text)

        Dim insertiva As Double = DevTaxNowValorDbl(cmbivacompra.Text)

        Dim eultimo As Double
        ' The working cost is multiplied by the rate only when lblmoneoficial differs from Mone.
        If lblmoneoficial.Text = Mone.ToString Then
            eultimo = My_Formati(CDbl(lblcostofacttrans.Text), DecTot, 0)
        Else
            eultimo = (My_Formati(CDbl(lblcostofacttrans.Text) * tasa, DecTot, 0))
        End If

        lblpcosto1.Text = My_Formati(eultimo, DecTot, 1)
        Dim iva As Double
        Dim newdirectos As Double
        Dim viva As Double
        Dim vindirectos As Double
        Dim eprice As Double

        eprice = eultimo
        ' precio primero y sus descuentos
        eprice = eprice - ((eprice * edescuenticos) / 100)
        eprice = eprice - ((eprice * edescuenticos2) / 100)
        eprice = eprice - ((eprice * edescuenticos3) / 100)
        eprice = eprice - ((eprice * edescuenticos4) / 100)
        ' The caption compares for exact equality, so any non-zero discount switches it to the
        ' detailed text.
        If eprice = eultimo Then
            lblmtpledcto.Text = "Sin Descuentos en Costo"
        Else
            lblmtpledcto.Text = "Dcto. " & edescuenticos & "+" & edescuenticos2 & "+" & edescuenticos3 & "+" & edescuenticos4
        End If

        ' This sum is only used below, as a flag for chkdesll.
        Dim MontoDescuentosxxFila As Double = edescuenticos + edescuenticos2 + edescuenticos3 + edescuenticos4

        ' The three extra discounts compound after the four row discounts.
        eprice = eprice - ((eprice * CDbl(txtdesc1.Text)) / 100)
        eprice = eprice - ((eprice * CDbl(txtdesc2.Text)) / 100)
        eprice = eprice - ((eprice * CDbl(txtdesc3.Text)) / 100)

        ' The surcharge is added after all discounts. For example, 2% on 171 gives 174.42.
        eprice = eprice + ((eprice * CDbl(txtrec.Text)) / 100)

        ' Clears the checkboxes and captions before they are set again, so flags from an earlier
        ' run don't remain.
        limpiarRecargosX()
        Dim PorcDirec As Double = CDbl(lblpr1.Text)
        ' Tax is counted as a cost when the ambito resolves to 1 or when IsContribuyente is False.
        ' The rate passes through Format "00.00", which rounds it to two decimals. For example,
        ' 16% of 174.42 is 27.9072 before rounding to DecTot.
        If LoDevAmbitoINT(cmbambito.Text) = 1 Or IsContribuyente = False Then
            viva = My_Formati((eprice * CDbl(Format(insertiva, "00.00")) / 100), DecTot, 0)
            chktasses.CheckState = 1
            iva = insertiva
            ' Adding the tax rate to PorcDirec affects only the checkbox state and caption. The
            ' direct amount itself uses lblpr1 alone, so the tax is added once, through viva.
            PorcDirec = PorcDirec + iva
            Label3.Text = IVApais.ToString & " No deducible,Incluido como Costo Directo"
        Else
            viva = 0
            iva = 0
            Label3.Text = IVApais.ToString & " Deducible,No Incluido como Costo"
        End If
        newdirectos = 0
        ' With tax included, PorcDirec can be positive while lblpr1 is 0. The box is then checked
        ' and newdirectos stays 0.
        If PorcDirec > 0 Then
            chkdirectos.CheckState = 1
            newdirectos = My_Formati((eprice * CDbl(Format(CDbl(lblpr1.Text), "00.00")) / 100), DecTot, 0)
            chkdirectos.Text = "Directos " & PorcDirec & " %"
        End If
        vindirectos = 0
        If CDbl(lblpr2.Text) > 0 Then
            vindirectos = My_Formati((eprice * CDbl(Format(CDbl(lblpr2.Text), "00.00")) / 100), DecTot, 0)
            chkindirectos.CheckState = 1
            chkindirectos.Text = "Indirectos " & lblpr2.Text & " %"
        End If

        If CDbl(txtdesc1.Text) > 0 Or CDbl(txtdesc2.Text) > 0 Or CDbl(txtdesc3.Text) > 0 Or MontoDescuentosxxFila > 0 Then
            chkdesll.CheckState = 1
        Else
            chkdesll.CheckState = 0
        End If

        ' The final cost is the discounted and surcharged price plus the direct, indirect and tax
        ' amounts, divided by lblderiva. For example, 174.42 + 27.91 with lblderiva 2 gives
        ' 101.165 before rounding.
        eprice = My_Formati(eprice + newdirectos + vindirectos + viva, DecTot, 0)
        Dim Nnewprice As Double = My_Formati(eprice / CDbl(lblderiva.Text), DecTot, 0)
        lblcostofullMain.Text = My_Formati(Nnewprice, DecTot, 1)
        ' The other-currency cost equals the main cost when the official currency is Mone, and
        ' otherwise it is the main cost divided by the rate.
        If lblmoneoficial.Text = Mone.ToString Then
            lblCostoOtrMoney.Text = lblcostofullMain.Text
        Else
            Dim mcambioInverda As Double = tasa
            lblCostoOtrMoney.Text = My_Formati(CDbl(lblcostofullMain.Text) / mcambioInverda, DecTot, 0)
        End If


    End Sub

    ''' <summary>
    ''' Unchecks the four cost flags and restores the plain captions. It is called by both
    ''' LimpiarProducts and AplicarFormula.
    ''' </summary>
    Public Sub limpiarRecargosX()
        chktasses.CheckState = 0
        chkdirectos.CheckState = 0
        chkdesll.CheckState = 0
        chkindirectos.CheckState = 0
        chkdirectos.Text = "Directos %"
        chkindirectos.Text = "Indirectos %"
    End Sub

    ''' <summary>
    ''' Applies the single discount edesc, then the same three extra discounts and the surcharge as
    ''' the formula, rounding after the third discount and after the surcharge. Only when cuantos is
    ''' above 1 is the result split per unit. For example, a tcost of 100 with edesc 10, no other
    ''' discounts and cuantos 4 gives 90 and then 22.5. A cost of 0 or less returns 0.
    ''' </summary>
    Public Function CalcularCostoReal(tcost As Double, edesc As Double, cuantos As Double) As Double
        If tcost <= 0 Then Return 0 : Exit Function

        Dim eprc As Double = tcost - ((tcost * edesc) / 100)
        eprc = eprc - ((eprc * CDbl(txtdesc1.Text)) / 100)
        eprc = eprc - ((eprc * CDbl(txtdesc2.Text)) / 100)
        eprc = My_Formati(eprc - ((eprc * CDbl(txtdesc3.Text)) / 100), DecTot, 0)
        eprc = My_Formati(eprc + ((eprc * CDbl(txtrec.Text)) / 100), DecTot, 0)
        If cuantos > 1 Then eprc = My_Formati(eprc / cuantos, DecTot, 0)
        Return eprc : Exit Function
    End Function
#End Region

    ''' <summary>
    ''' Non-numeric text becomes 0 even when the box is read-only. Only the background color is
    ''' restored when the box is editable.
    ''' </summary>
    Private Sub Txtcosto_LostFocus(sender As Object, e As EventArgs) Handles txtcosto.LostFocus
        If IsNumeric(txtcosto.Text) = False Then txtcosto.Text = 0
        If txtcosto.ReadOnly Then Exit Sub
        txtcosto.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' Selecting all the text makes the next keystroke replace the value. The tax menu item and the
    ''' highlight apply only when the box is editable.
    ''' </summary>
    Private Sub Txtcosto_GotFocus(sender As Object, e As EventArgs) Handles txtcosto.GotFocus

        If txtcosto.Text <> "" Then
            txtcosto.SelectionStart = 0
            txtcosto.SelectionLength = Len(txtcosto.Text)
        End If
        If txtcosto.ReadOnly Then Exit Sub
        MnuQuitarTaxCosto.Enabled = True
        txtcosto.BackColor = Color.LightGreen
    End Sub
    ''' <summary>
    ''' A dot or comma is first passed through Cambiadecimales. Any key other than a digit,
    ''' Backspace, Enter, comma or dot has its KeyChar overwritten. Enter moves focus to
    ''' cmbmelocambia.
    ''' </summary>
    Private Sub Txtcosto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcosto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If ((e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Or e.KeyChar = ControlChars.Cr Or e.KeyChar = "," Or e.KeyChar = ".") Then
        Else
            e.KeyChar = ""
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            cmbmelocambia.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Recalculates only while the box has focus, so values written by code while another control
    ''' is focused don't trigger the cost and price formulas.
    ''' </summary>
    Private Sub Txtcosto_TextChanged(sender As Object, e As EventArgs) Handles txtcosto.TextChanged
        If txtcosto.Focused = False Then Exit Sub

        AplicarFormula()
        CalculoPreciosVenta()

    End Sub

    ''' <summary>
    ''' Removes the purchase tax from the typed cost by dividing it by one plus the rate. For
    ''' example, 116 with a rate of 16 becomes 100. It does nothing when the cost or the tax rate is
    ''' not positive.
    ''' </summary>
    Public Sub AjusTarNuevoCosto()
        Dim TNewcost As Double = 0

        If IsNumeric(txtcosto.Text) = True Then
            TNewcost = CDbl(txtcosto.Text)
        End If

        If TNewcost <= 0 Then Exit Sub
        Dim ivav As Double = DevTaxNowValorDbl(cmbivacompra.Text)
        If ivav <= 0 Then Exit Sub

        Dim Doit As Double = TNewcost
        ' Val always reads "." as the decimal point, whatever the culture. The dot or comma is removed
        ' so either culture's string works: 16 gives "1.1600", which reads as
        ' 1.16. A rate of 5 gives 1.05.
        Dim elval As Double = Val("1." & Replace(Replace(Format(ivav, "00.00"), ",", ""), ".", ""))
        TNewcost = (Doit / elval)
        txtcosto.Text = My_Formati(TNewcost, DecTot, 0)

    End Sub

#Region "EVENTOS PRECIOS MONEDA EXTRANJERA"
    ''' <summary>
    ''' Uses the same key filter as the cost box, and Enter moves on to txtprecio2.
    ''' </summary>
    Private Sub Txtprecio1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprecio1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If ((e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Or e.KeyChar = ControlChars.Cr Or e.KeyChar = "," Or e.KeyChar = ".") Then
        Else
            e.KeyChar = ""
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtprecio2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Only the sale prices are recomputed here. The cost formula is left as it is.
    ''' </summary>
    Private Sub Txtprecio1_TextChanged(sender As Object, e As EventArgs) Handles txtprecio1.TextChanged
        If txtprecio1.Focused = False Then Exit Sub

        CalculoPreciosVenta()


    End Sub

    Private Sub Txtprecio1_LostFocus(sender As Object, e As EventArgs) Handles txtprecio1.LostFocus
        If txtprecio1.ReadOnly Then Exit Sub
        txtprecio1.BackColor = SystemColors.Window
    End Sub

    ''' <summary>
    ''' Unlike the cost box, this handler exits before selecting the text when the box is read-only.
    ''' </summary>
    Private Sub Txtprecio1_GotFocus(sender As Object, e As EventArgs) Handles txtprecio1.GotFocus
        If txtprecio1.ReadOnly Then Exit Sub
        If txtprecio1.Text <> "" Then
            txtprecio1.SelectionStart = 0
            txtprecio1.SelectionLength = Len(txtprecio1.Text)
        End If
        txtprecio1.BackColor = Color.LightGreen
    End Sub

    ''' <summary>
    ''' Uses the same key filter for the first margin percentage, and Enter moves to txtpr2.
    ''' </summary>
    Private Sub Txtpr1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpr1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If ((e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = ControlChars.Back Or e.KeyChar = ControlChars.Cr Or e.KeyChar = "," Or e.KeyChar = ".") Then
        Else
            e.KeyChar = ""
        End If
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtpr2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A margin edited by the user recomputes only the sale prices, and only while this box has
    ''' focus.
    ''' </summary>
    Private Sub Txtpr1_TextChanged(sender As Object, e As EventArgs) Handles txtpr1.TextChanged
        If txtpr1.Focused = False Then Exit Sub

        CalculoPreciosVenta()
    End Sub

    ''' <summary>
    ''' Selects the whole percentage and highlights the box only when it is editable.
    ''' </summary>
    Private Sub Txtpr1_GotFocus(sender As Object, e As EventArgs) Handles txtpr1.GotFocus
        If txtpr1.ReadOnly Then Exit Sub
        If txtpr1.Text <> "" Then
            txtpr1.SelectionStart = 0
            txtpr1.SelectionLength = txtpr1.Text.Length
        End If
        txtpr1.BackColor = Color.LightGreen
    End Sub

    Private Sub Txtpr1_LostFocus(sender As Object, e As EventArgs) Handles txtpr1.LostFocus
        If txtpr1.ReadOnly Then Exit Sub
        txtpr1.BackColor = SystemColors.Window
    End Sub


#End Region
End Class
