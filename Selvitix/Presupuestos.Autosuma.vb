' Partial form class for a quote (Presupuestos) that looks up the customer, validates and adds
' item lines to the DBItems grid, and recomputes every total label from that grid. Typing a tax id
' and pressing Enter runs LocalCliente, which fills the customer fields or clears them through
' LImpiarCliente. EmuleTxtCant checks quantity, price margin, stock and purchase limits, then
' calls AddItemInPresupuestoDone, which builds the grid row and calls AutosumaFac. AutosumaFac
' reads only the grid and a few labels, so it can be called again after any change to the rows.
Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    Friend Function LocalCliente(ByVal Bfind As String, ByVal Op As Short) As Boolean
        ' An empty search string returns False without touching the customer fields.
        If Bfind = "" Then LocalCliente = False : Exit Function
        Try
            ' The lookup returns one pipe-delimited record, or an empty string when nothing
            ' matches.
            Dim A As Boolean = False, MyDato As String = ObtenerDatosdeClientes(Bfind, Op)
            Dim MyData() As String
            ' Fields are cleared before the lookup is applied, so a failed search never leaves the
            ' previous customer on screen.
            Call LImpiarCliente()
            If MyDato <> "" Then
                ' The record must have at least 22 fields, because index 21 is read; a shorter
                ' record raises an exception and the Catch clears the fields.
                MyData = Split(MyDato, "|")
                lblvendId.Text = 0
                ' The seller id in field 19 is used only when field 21 equals 1; otherwise it
                ' stays 0 and the seller label stays blank.
                If Val(MyData(21)) = 1 Then lblvendId.Text = Val(MyData(19))
                If Val(lblvendId.Text) > 0 Then LblSealsOne.Text = RellenarVendedorSTR(CInt(Val(lblvendId.Text)))
                lblinforma.Text = "¡Encontrado *..!)"
                lblidcl.Text = Val(MyData(0))
                TxtNombreCliente.Text = MyData(1)
                TxtDir.Text = MyData(3)
                TxtTel.Text = MyData(4)
                TxtEmail.Text = MyData(5)
                TxtRif.Tag = MyData(2)
                ' Field 18 becomes the agent checkbox state, which AutosumaFac later uses to
                ' decide on tax withholding.
                chkagente.CheckState = CInt(Val(MyData(18)))
                A = True
            End If
            LocalCliente = A
        Catch ex As Exception
            ' Any error, such as a missing field, clears the customer and reports not found.
            Call LImpiarCliente() : LocalCliente = False
        End Try
    End Function

    ''' <summary>
    ''' Resets every customer field, including the status text, the seller and the agent flag.
    ''' </summary>
    Public Sub LImpiarCliente()
        lblinforma.Text = ""
        lblidcl.Text = 0
        TxtNombreCliente.Text = ""
        TxtDir.Text = ""
        TxtTel.Text = ""
        TxtEmail.Text = ""
        TxtRif.Tag = ""
        lblvendId.Text = 0
        LblSealsOne.Text = ""
        chkagente.CheckState = CheckState.Unchecked
    End Sub
    Friend Sub AutosumaFac()
        Try
            ' The exchange rate is stored as label text and read back near the end to convert the
            ' total into the other currency.
            lbltasa.Text = CStr(DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
            If IsContribuyente Then lbliva.Text = Iva1 & " %"
            Dim Xg As Short, Cosx As Double, Cant As Integer, CanTot As Double, Xviva As Double
            Dim Merdiscount(5) As Double, MerGanancia(5) As Double
            Dim Xr As Double = 0.0 : Dim Xrr As Double = 0.0 : Dim Xrrr As Double = 0.0 : Dim Xrrrr As Double = 0.0 : Dim Xae As Double = 0.0, arcost As Double, sg As Double
            Dim xgt As Double
            Dim iva1p As Double, iva2p As Double, iva3p As Double
            Cosx = 0 : Cant = 0 : CanTot = 0 : Xviva = 0
            ' Grid columns used per row: 0 quantity, 4 unit price, 16 line discount percent, 6 tax
            ' type name.
            For Xg = 0 To DBItems.Rows.Count - 1
                arcost = 0 : sg = 0 : xgt = 0
                If IsNumeric(DBItems.Item(4, Xg).Value) Then arcost = CDbl(DBItems.Item(4, Xg).Value) Else arcost = 0.00
                If IsNumeric(DBItems.Item(0, Xg).Value) Then xgt = CDbl(DBItems.Item(0, Xg).Value) Else xgt = 0.0
                If IsNumeric(DBItems.Item(16, Xg).Value) Then sg = CDbl(DBItems.Item(16, Xg).Value)
                ' Counts the rows that carry a line discount; the count is shown in lbldespro.
                If sg > 0 Then Cant += 1
                ' Each step is rounded to DecTot. For example, a price of 50 with 10% off gives a
                ' discount of 5, a net price of 45, and 135 for a quantity of 3.
                Dim itemdiscount As Double = CDbl(My_Formati(arcost * sg / 100, DecTot))
                arcost = CDbl(My_Formati(arcost - itemdiscount, DecTot))
                arcost = CDbl(My_Formati(arcost * xgt, DecTot))
                Xviva = Xviva + CDbl(My_Formati(CDbl(DBItems.Item(5, Xg).Value) - arcost, DecTot))
                ' Each net line amount goes into one of four tax buckets by name; any other name,
                ' including the exempt one, falls into Xae.
                Select Case CStr(DBItems.Item(6, Xg).Value)
                    Case DevTaxNameSTR(1)
                        Xr = Xr + arcost
                    Case DevTaxNameSTR(2)
                        Xrr = Xrr + arcost
                    Case DevTaxNameSTR(3)
                        Xrrr = Xrrr + arcost
                    Case DevTaxNameSTR(4)
                        Xrrrr = Xrrrr + arcost
                    Case Else
                        Xae = Xae + arcost
                End Select
                CanTot = CanTot + xgt
            Next
            ' Non-numeric discount or surcharge percentages are written back as 0, so the CDbl
            ' calls below cannot fail on them.
            If Not IsNumeric(lbldpor.Text) Then lbldpor.Text = 0
            If Not IsNumeric(lblprr.Text) Then lblprr.Text = 0
            ' The general discount is taken from each bucket first, and the surcharge is then
            ' computed on the discounted amount. For example, 100 with 10% discount and 5%
            ' surcharge gives 90 and then 94.5.
            Merdiscount(0) = Xr * CDbl(lbldpor.Text) / 100
            Merdiscount(1) = Xrr * CDbl(lbldpor.Text) / 100
            Merdiscount(2) = Xrrr * CDbl(lbldpor.Text) / 100
            Merdiscount(3) = Xae * CDbl(lbldpor.Text) / 100
            Merdiscount(4) = Xrrrr * CDbl(lbldpor.Text) / 100
            Xr = CDbl(My_Formati(Xr - Merdiscount(0), DecTot))
            Xrr = CDbl(My_Formati(Xrr - Merdiscount(1), DecTot))
            Xrrr = CDbl(My_Formati(Xrrr - Merdiscount(2), DecTot))
            Xrrrr = CDbl(My_Formati(Xrrrr - Merdiscount(4), DecTot))
            Xae = CDbl(My_Formati(Xae - Merdiscount(3), DecTot))
            MerGanancia(0) = Xr * CDbl(lblprr.Text) / 100
            MerGanancia(1) = Xrr * CDbl(lblprr.Text) / 100
            MerGanancia(2) = Xrrr * CDbl(lblprr.Text) / 100
            MerGanancia(3) = Xae * CDbl(lblprr.Text) / 100
            MerGanancia(4) = Xrrrr * CDbl(lblprr.Text) / 100
            Xr = CDbl(My_Formati(Xr + MerGanancia(0), DecTot))
            Xrr = CDbl(My_Formati(Xrr + MerGanancia(1), DecTot))
            Xrrr = CDbl(My_Formati(Xrrr + MerGanancia(2), DecTot))
            Xrrrr = CDbl(My_Formati(Xrrrr + MerGanancia(4), DecTot))
            Xae = CDbl(My_Formati(Xae + MerGanancia(3), DecTot))
            lbldesc.Text = My_Formati(Merdiscount(0) + Merdiscount(1) + Merdiscount(2) + Merdiscount(3) + Merdiscount(4), DecTot, 1)
            lblrecarga.Text = My_Formati(MerGanancia(0) + MerGanancia(1) + MerGanancia(2) + MerGanancia(3) + MerGanancia(4), DecTot, 1)
            ' Builds the rate by putting the digits of the two-decimal rate after "0.". A rate of
            ' 16 formats as "16.00" and becomes 0.16; a rate of 8 becomes "08.00", then 0.08. Only
            ' buckets 1 to 3 are taxed.
            iva1p = CDbl(My_Formati(Xr * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), DecTot))
            iva2p = CDbl(My_Formati(Xrr * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), DecTot))
            iva3p = CDbl(My_Formati(Xrrr * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), DecTot))
            ' Clears the rate label set at the start, so it reflects only the rates that actually
            ' produced tax.
            lbliva.Text = ""
            If IsContribuyente Then
                ' A single rate is shown when only one bucket carries tax; when two or more do,
                ' "Var. %" is shown.
                If iva1p = 0 And iva2p = 0 And iva3p = 0 Then
                    lbliva.Text = ""
                ElseIf iva1p > 0 And iva2p = 0 And iva3p = 0 Then
                    lbliva.Text = Format(Iva1, "00") & " %"
                ElseIf iva2p > 0 And iva1p = 0 And iva3p = 0 Then
                    lbliva.Text = Format(Iva2, "00") & " %"
                ElseIf iva3p > 0 And iva1p = 0 And iva2p = 0 Then
                    lbliva.Text = Format(Iva3, "00") & " %"
                Else
                    lbliva.Text = "Var. %"
                End If
            End If
            lblb1.Text = Xr
            lblb2.Text = Xrr
            lblb3.Text = Xrrr
            lblb4.Text = Xrrrr
            lblex.Text = Xae
            lbli1.Text = iva1p
            lbli2.Text = iva2p
            lbli3.Text = iva3p
            lbltotcosto.Text = My_Formati(Cosx, DecTot)
            ' The subtotal adds the general discounts back, so it shows the amount before that
            ' discount but after the surcharge.
            LBLSUBtotal.Text = My_Formati(Xr + Xrr + Xrrr + Xrrrr + Xae + Merdiscount(0) + Merdiscount(1) + Merdiscount(2) + Merdiscount(3) + Merdiscount(4) + Merdiscount(5), DecTot, 1)
            lblimpuestos.Text = My_Formati(iva1p + iva2p + iva3p, DecTot, 1)
            ' Withholding applies only when the customer is flagged as an agent and the country
            ' code matches; it is computed on the total tax.
            If chkagente.CheckState = CheckState.Checked And MyCodeCountry = 862 Then
                lblivaret.Text = My_Formati(CDbl(lblimpuestos.Text) * MeRetienenIVA / 100, DecTot)
                lblislr.Text = 0
            Else
                lblivaret.Text = 0
            End If
            Dim AnyIngre As Double = 0
            ' The sale total is the bucket sums after discount and surcharge, plus all taxes.
            Lbltotalventa.Text = My_Formati((Xr + Xrr + Xrrr + Xrrrr + Xae) + CDbl(lblimpuestos.Text) + AnyIngre, DecTot, 1)
            lbltotalarticulos.Text = FormatearTotalesenCantidades(My_Formati(CanTot, 3, 1))
            lblrenglon.Text = DBItems.Rows.Count
            Dim MyMopex As String = ""
            ' When prices are also shown in another currency, the total is converted up or down
            ' depending on whether the selected currency differs from Mone, and the result is
            ' appended to the clone label.
            If PvpEnOtraMOneda Then
                Dim predif As Double = 0.0
                If CmbTipoMoneda.Text <> Mone.ToString Then
                    predif = PriceInDifMoneyUPS(CDbl(Lbltotalventa.Text), CDbl(lbltasa.Text))
                    MyMopex = "  -  " & Mone.ToString & " " & My_Formati(predif, DecTot, 1)
                Else
                    predif = PriceInDifMoneyDownS(CDbl(Lbltotalventa.Text), CDbl(lbltasa.Text))
                    MyMopex = "  -  " & Monex1.ToString & " " & My_Formati(predif, DecTot, 1)
                End If
            End If
            LbltotalventaClon.Text = "Total " & CmbTipoMoneda.Text & " " & Lbltotalventa.Text & MyMopex
            lblItems.Text = lblrenglon.Text & " Items  -  " & lbltotalarticulos.Text & " Articulos"
            ' An empty grid shows no item count text at all.
            If DBItems.RowCount = 0 Then lblItems.Text = ""
            lbldespro.Text = CStr(Cant)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Validates the pending product and quantity and, when every check passes, adds the line and
    ''' resets the entry fields.
    ''' </summary>
    Private Sub EmuleTxtCant()
        Dim cantidad As Double = 0
        ' The variable cantidad holds the typed price, not the quantity; the margin check below
        ' compares it with the cost.
        If IsNumeric(txtprecio.Text) Then cantidad = CDbl(txtprecio.Text)
        ' A service with no code gets a placeholder code, department and base unit, so it can be
        ' added without a catalog lookup.
        If lbltipe1.Text = "Servicios" Then
            If lblsearch.Text = "" Then
                lblsearch.Text = "Servicio"
                lbldepartament.Text = "SERVICIO"
                lbltipounidad.Text = DevUniMedidaStr(0)
            End If
        End If
        If lblsearch.Text = "" Then Exit Sub
        If lblfind.Text = "" Then
            MsgBox("¡No hay Ningún producto seleccionado!", MsgBoxStyle.Exclamation, "Datos Incorectos")
        Else
            ' A non-numeric quantity exits silently; a quantity of 0 is turned into 1.
            If Not IsNumeric(txtcant.Text) Then Exit Sub
            If txtcant.Text = "" Then txtcant.Text = 1
            If CDbl(txtcant.Text) = 0 Then txtcant.Text = 1
            If Not IsNumeric(txtcant.Text) Then
                MsgBox("¡Cantidad Unidades Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Incorrecto")
            Else
                txtcant.Text = CDbl(txtcant.Text) * CantPseudo
                ' The multiplier is applied only once to the shown quantity.
                CantPseudo = 1
                ' Unless loss-making sales are allowed, a price below cost blocks the line.
                If Not ventasEnPerdida And cantidad < CDbl(lblcostos.Text) Then
                    MsgBox("¡No hay margen de ganancia con este Precio!", MsgBoxStyle.Exclamation, "Precio Incorrecto")
                Else
                    Dim VentaSinVer As Boolean = False
                    If VenderSinExiste Then VentaSinVer = True
                    If Val(LblVendeSinex.Text) = 1 Then VentaSinVer = True
                    ' Stock is checked only when CheckBox2 is unchecked, the item is not a service
                    ' and the stock label is not "~". The global or per-product "sell without
                    ' stock" flags lift the limit.
                    If CheckBox2.CheckState = CheckState.Unchecked Then
                        If lbltipe1.Text <> "Servicios" Then
                            If lblexiste.Text <> "~" Then
                                If CDbl(txtcant.Text) > CDbl(lblexiste.Text) And Not VentaSinVer Then
                                    MsgBox("¡No hay existencia suficiente para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente")
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If
                    ' Any tax type name not among the known ones is replaced by tax 1, so the row
                    ' always lands in a known bucket.
                    Select Case lblivatipo.Text
                        Case DevTaxNameSTR(1)
                        Case DevTaxNameSTR(2)
                        Case DevTaxNameSTR(3)
                        Case DevTaxNameSTR(4)
                        Case DevTaxNameSTR(0)
                        Case Else
                            lblivatipo.Text = DevTaxNameSTR(1)
                    End Select
                    ' For restricted products, quantities already in the grid for the same code
                    ' and type count toward the maximum. For example, with 3 in the grid, 2 typed
                    ' and a limit of 4, the line is rejected.
                    If Val(lblrestinge.Text) = 1 Then
                        Dim cantyaen As Double = VerificarRestriccionSimple(lblsearch.Text, Val(lblden.Text))
                        Dim CuantoLimite As Double = Val(lblmaxrestinge.Text)
                        If CDbl(txtcant.Text) + cantyaen > CuantoLimite Then
                            MsgBox("¡Ha excedido la cantidad maxima para un producto restringido", vbExclamation, "Producto Restringido a (" & lblmaxrestinge.Text & ") Unidades")
                            Exit Sub
                        End If
                    End If
                    AddItemInPresupuestoDone(CDbl(txtcant.Text))
                    Call LimpiarProdc()
                    txtsearch.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns the selected product into a grid row: it picks the price tier, strips tax when needed,
    ''' builds the description, and then recomputes totals.
    ''' </summary>
    Friend Sub AddItemInPresupuestoDone(ByVal cuantos As Double)


        Dim GanarIva As Double = DevTaxNowValorDbl(lblivatipo.Text)
        Dim EsEmpaque As Boolean = False
        Dim empaque As Double = 1
        If Not IsNumeric(lblqtyempaque.Text) Then lblqtyempaque.Text = "1"
        If empaque = 0 Then empaque = 1
        ' Package mode is set only when the package size is above 1 and the chosen unit differs
        ' from the base unit.
        If CDbl(lblqtyempaque.Text) > 1 Then
            If cmbempaque.Text <> lbltipounidad.Text Then
                empaque = CDbl(lblqtyempaque.Text) : EsEmpaque = True
            End If
        End If
        Dim costos, miprecio As Double
        Dim myprecioPub As Double = CDbl(My_Formati(CDbl(txtprecio.Text), DecTot))
        Dim miprecioPubOR As Double = CDbl(LblPrecioOriginal.Text)
        ' Quantity tiers replace the typed price once the quantity reaches each threshold. Tier 3
        ' is checked last, so it wins when both thresholds are met.
        If iPrecio2 > 0 And Val(lblfind8.Text) > 1 Then
            If cuantos >= Val(lblfind8.Text) Then
                myprecioPub = CDbl(My_Formati(iPrecio2, DecTot))
            End If
        End If
        If iPrecio3 > 0 And Val(lblfind9.Text) > 1 Then
            If cuantos >= Val(lblfind9.Text) Then
                myprecioPub = CDbl(My_Formati(iPrecio3, DecTot))
            End If
        End If
        ' When prices include tax, both prices are divided by "1." plus the rate digits. For
        ' example, a rate of 16 gives 1.1600, so 116 becomes 100.
        If YesIva Then
            myprecioPub = CDbl(My_Formati(myprecioPub / Val("1." & Replace(Replace(Format(GanarIva, "00.00"), ",", ""), ".", "")), DecTot))
            miprecioPubOR = CDbl(My_Formati(miprecioPubOR / Val("1." & Replace(Replace(Format(GanarIva, "00.00"), ",", ""), ".", "")), DecTot))
        End If
        miprecio = CDbl(My_Formati(myprecioPub * cuantos, DecTot))
        costos = CDbl(My_Formati(CDbl(lblcostos.Text), DecTot))
        Dim mycomision As Double, MyDcto As Double
        If Not IsNumeric(lblcom_prod.Text) Then lblcom_prod.Text = 0
        If Not IsNumeric(lbldcto_prod.Text) Then lbldcto_prod.Text = 0
        mycomision = CDbl(lblcom_prod.Text)
        MyDcto = CDbl(lbldcto_prod.Text)
        Dim xsubtipo As Short
        ' Subtype 0 is a product with type 0, 2 is a product with type 1, and 1 is a service; any
        ' other case keeps the default 0.
        If lbltipe1.Text = "Productos" Then
            If Val(lblden.Text) = 0 Then
                xsubtipo = 0
            ElseIf Val(lblden.Text) = 1 Then
                xsubtipo = 2
            End If
        ElseIf lbltipe1.Text = "Servicios" Then
            xsubtipo = 1
        End If
        Dim ExtraBarra As String = ""
        If EsEmpaque Then
            empaque = CDbl(lblqtyempaque.Text)
            ExtraBarra = " (" & cmbempaque.Text & " x " & empaque & " " & lbltipounidad.Text & ")"
        End If
        Dim expUL As String = ""
        Dim expUC As String = ""
        ' Size and color lookups that throw leave their suffix empty instead of stopping the add.
        If Val(lbllatalla.Text) > 0 Then
            Try
                expUL = " Talla (" & DevTallaName(Val(lbllatalla.Text)) & ")"
            Catch ex As Exception
                expUL = ""
            End Try
        End If
        If Val(lblelcolor.Text) > 0 Then
            Try
                expUC = " Color (" & Strings.Left(DevColorName(Val(lblelcolor.Text)), 10) & ")"
            Catch ex As Exception
                expUC = ""
            End Try
        End If
        ' The description joins the name, package, size and color, and is cut to 200 characters;
        ' the color name alone is cut to 10.
        Dim tphost As String = Strings.Left(lblfind.Text & ExtraBarra & expUL & expUC, 200)
        If Not IsNumeric(lbllitros.Text) Then lbllitros.Text = 0
        If Not IsNumeric(lblgrados.Text) Then lblgrados.Text = 0
        AddGridItem(cuantos, lblsearch.Text, tphost, miprecioPubOR, myprecioPub, miprecio, lblivatipo.Text, lbltipounidad.Text, xsubtipo, cmbempaque.Text, empaque, lblgarantia.Text, Val(lbllatalla.Text), Val(lblelcolor.Text), Trim(lblnlote.Text), Trim(lblfechalote.Text), MyDcto, Val(lblubica.Text))
        ' Clearing the quantity and calling AutosumaFac afterwards keeps the total labels in step
        ' with the new row.
        txtcant.Clear()
        AutosumaFac()
        Grid_Autoscrolling(DBItems)
    End Sub

    Private Sub TxtRif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtRif.KeyPress
        ' Pressing Enter with an empty tax id clears the customer. Otherwise it runs a lookup with
        ' mode -1.
        If e.KeyChar = Chr(13) Then
            If TxtRif.Text = "" Then lblinforma.Text = "" : LImpiarCliente() : Exit Sub
            lblinforma.Text = "Buscando ...)" : Call LocalCliente(TxtRif.Text, -1)
            ' A failed lookup leaves the name empty, so focus goes to the name for manual entry; a
            ' match moves focus on to product search.
            If TxtNombreCliente.Text = "" Then TxtNombreCliente.Focus() Else txtsearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sums column 0 over the rows whose column 1 equals the code and whose column 13 equals the
    ''' given type. The result is rounded to an Integer by CInt, and an empty code gives 0.
    ''' </summary>
    Public Function VerificarRestriccionSimple(ByVal bfind As String, ByVal etipo As Short) As Integer
        If bfind = "" Then VerificarRestriccionSimple = 0 : Exit Function
        Dim cuantos As Double, Xh As Short
        For Xh = 0 To DBItems.Rows.Count - 1
            If DBItems.Item(1, Xh).Value = bfind And Val(DBItems.Item(13, Xh).Value) = etipo Then
                If IsNumeric(DBItems.Item(0, Xh).Value) Then cuantos = cuantos + CDbl(DBItems.Item(0, Xh).Value)
            End If
        Next
        VerificarRestriccionSimple = CInt(cuantos)
    End Function

    Private Sub TxtNombreCliente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtNombreCliente.KeyPress
        ' Enter moves through the customer fields in order: name, phone, email, address, then
        ' currency.
        If e.KeyChar = Chr(13) Then TxtTel.Focus()
    End Sub

    Private Sub TxtTel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTel.KeyPress
        If e.KeyChar = Chr(13) Then TxtEmail.Focus()
    End Sub

    Private Sub TxtEmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEmail.KeyPress
        If e.KeyChar = Chr(13) Then TxtDir.Focus()
    End Sub

    Private Sub Txtdir_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtDir.KeyPress
        If e.KeyChar = Chr(13) Then CmbTipoMoneda.Focus()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The toolbar button runs the same handler as the add-customer menu item.
        Call AgregarClienteToolStripMenuItem.PerformClick()

    End Sub

End Class
