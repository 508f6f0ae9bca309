' Looks up one product in the MySQL productos table by code or by reference and loads the first
' matching row into the sales form's labels, price list, packaging and quantity controls.
' FindProductosCodInVentas opens the shared connection with ConectaLe and fills the shared MyData
' table through MyCommand and MyAdapter. It then copies each column into a control and converts
' cost and prices through exchange rates before picking the price shown in txtprecio. It returns
' True only when a row was found and loaded. Form-level state such as lblubica, lbllimitarprecio,
' PrecioiPseudo, CantPseudo and the menu tags must be set before the call, because it steers which
' stock column and which price are used.
Imports MySql.Data.MySqlClient
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Bfind is matched exactly against one column. Sear1 = 0 searches pcode and Sear1 = 1 searches
    ''' preferencia; any other value keeps the default pcode.
    ''' </summary>
    Friend Function FindProductosCodInVentas(ByVal Bfind As String, Optional ByVal Sear1 As Short = 0) As Boolean
        ' If the connection cannot be opened, the function returns False without touching any
        ' control.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim iDEBInfo As String = "pcode"
        ' Only the column name is joined into the SQL text, and it always comes from the two fixed
        ' names above; the searched value goes in through the @bfind parameter.
        Select Case Sear1
            Case 0
                iDEBInfo = "pcode"
            Case 1
                iDEBInfo = "preferencia"
        End Select
        MyCommand.CommandText = "select pcode,preferencia, pdescribe, pdepartamento,psublinea, pgarantia, pextras, pcosto, pventa1, pventa2, pventa3, pventa4, pventa5, pempaque, pmaxp2, pmaxp3, pmedida, pmedempaque, piva, pexiste, pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10, pextras, pserialchk, pden, prestinge, prestinmax, pdescuenta, pcomision, ploteis, ptallais, pcoloris, pintercode, pmoneydif,ptasac,plitros,pgrados,pespecie,plock,pwneg FROM productos where " & iDEBInfo & "=@bfind"
        ' MyCommand is shared, so parameters left from an earlier query are removed before @bfind
        ' is added again.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", Bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' VarStat stays False when no row matches, so the function returns False after the
            ' controls have been cleared.
            Dim VarStat As Boolean = False
            ' LimpiarCtrls runs before the row check, so it also runs when the search finds
            ' nothing.
            LimpiarCtrls()
            ' When several rows match, only the first one is loaded.
            If MyData.Rows.Count > 0 Then
                LBLCODE.Text = MyData.Rows(0).Item("pcode").ToString
                lblfind.Text = MyData.Rows(0).Item("pdescribe").ToString
                lbldepartament.Text = MyData.Rows(0).Item("pdepartamento").ToString
                lbltipounidad.Text = MyData.Rows(0).Item("pmedida").ToString
                lblgarantia.Text = MyData.Rows(0).Item("pgarantia").ToString
                lblextrax.Text = MyData.Rows(0).Item("pextras").ToString
                lblsubdep.Text = MyData.Rows(0).Item("psublinea").ToString
                lblref.Text = MyData.Rows(0).Item("preferencia").ToString
                ' Tax index 0 is used for non-contribuyentes, or when SinImp is set or lblsiniva
                ' is 1; otherwise the product's piva value picks the tax name.
                If IsContribuyente Then
                    If SinImp = True Or Val(lblsiniva.Text) = 1 Then
                        lblivatipo.Text = DevTaxNameSTR(0)
                    Else
                        lblivatipo.Text = DevTaxNameSTR(CInt(Val(MyData.Rows(0).Item("piva").ToString)))
                    End If
                Else
                    lblivatipo.Text = DevTaxNameSTR(0)
                End If
                Dim DepSTR As String = "pexiste"
                ' Chooses the stock column. For example, lblubica = 3 reads pdeposito3, while 0, a
                ' negative value or 11 and above reads pexiste.
                If Val(lblubica.Text) > 0 And Val(lblubica.Text) < 11 Then DepSTR = "pdeposito" & Val(lblubica.Text)
                ' An empty or null stock value makes CDbl throw, which sends control to the Catch
                ' block. That path shows a message and returns False.
                lblexiste.Text = My_Formati(CDbl(MyData.Rows(0).Item(DepSTR).ToString), CShort(DevFormatoUnidadINT(lbltipounidad.Text)), 0)
                lblseriales.Text = MyData.Rows(0).Item("pserialchk").ToString
                lblden.Text = Val(MyData.Rows(0).Item("pden").ToString)
                Dim MaxpriceAquil As Double = 0.0R
                Dim MaxpriceAquilP3 As Double = 0.0R
                ' A non-numeric pmaxp2 or pmaxp3 counts as 0. A non-zero value keeps price 2 or
                ' price 3 out of the dropdown further down.
                If IsNumeric(MyData.Rows(0).Item("pmaxp2").ToString) Then _
                    MaxpriceAquil = CDbl(MyData.Rows(0).Item("pmaxp2").ToString)
                If IsNumeric(MyData.Rows(0).Item("pmaxp3").ToString) Then _
                    MaxpriceAquilP3 = CDbl(MyData.Rows(0).Item("pmaxp3").ToString)
                lblfind8.Text = MaxpriceAquil
                lblfind9.Text = MaxpriceAquilP3
                'AQUI COLOCAMOS EL COSTO 
                Dim pcostosTEMP8 As Double = 0.0R
                lblotracambia.Text = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                ' The exchange rate comes from the product's currency index in pmoneydif.
                Dim VCambiario As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(CInt(Val(lblotracambia.Text))))
                Dim pTasaChange As Double = 0.0R
                If IsNumeric(MyData.Rows(0).Item("ptasac").ToString) Then _
                    pTasaChange = CDbl(MyData.Rows(0).Item("ptasac").ToString)
                ' A positive per-product rate in ptasac replaces that rate, but only when
                ' SiTasaCambioxprod is on.
                If SiTasaCambioxprod = True And pTasaChange > 0 Then VCambiario = pTasaChange
                If IsNumeric(MyData.Rows(0).Item("pcosto").ToString) Then _
                    pcostosTEMP8 = CDbl(MyData.Rows(0).Item("pcosto").ToString)
                ' The cost goes through the same rate as the five prices, so all of them stay in
                ' one currency.
                pcostosTEMP8 = PriceInDifMoneyUPS(pcostosTEMP8, VCambiario)
                lblcostos.Text = pcostosTEMP8
                ' The IPrecio values are form-level fields. They are reset so that a non-numeric
                ' column gives 0 instead of the previous product's price.
                IPrecio1 = 0.0R
                IPrecio2 = 0.0R
                IPrecio3 = 0.0R
                IPrecio4 = 0.0R
                IPrecio5 = 0.0R
                If IsNumeric(MyData.Rows(0).Item("pventa1").ToString) Then _
                    IPrecio1 = CDbl(MyData.Rows(0).Item("pventa1").ToString)
                If IsNumeric(MyData.Rows(0).Item("pventa2").ToString) Then _
                    IPrecio2 = CDbl(MyData.Rows(0).Item("pventa2").ToString)
                If IsNumeric(MyData.Rows(0).Item("pventa3").ToString) Then _
                    IPrecio3 = CDbl(MyData.Rows(0).Item("pventa3").ToString)
                If IsNumeric(MyData.Rows(0).Item("pventa4").ToString) Then _
                    IPrecio4 = CDbl(MyData.Rows(0).Item("pventa4").ToString)
                If IsNumeric(MyData.Rows(0).Item("pventa5").ToString) Then _
                    IPrecio5 = CDbl(MyData.Rows(0).Item("pventa5").ToString)
                IPrecio1 = PriceInDifMoneyUPS(IPrecio1, VCambiario)
                IPrecio2 = PriceInDifMoneyUPS(IPrecio2, VCambiario)
                IPrecio3 = PriceInDifMoneyUPS(IPrecio3, VCambiario)
                IPrecio4 = PriceInDifMoneyUPS(IPrecio4, VCambiario)
                IPrecio5 = PriceInDifMoneyUPS(IPrecio5, VCambiario)
                ' When MonedaAlgoritmo is above 0, each price that was converted up is then
                ' converted down with the collection rate of that currency.
                If MonedaAlgoritmo > 0 Then
                    Dim VCambiarioCobro As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
                    IPrecio1 = PriceInDifMoneyDownS(IPrecio1, VCambiarioCobro)
                    IPrecio2 = PriceInDifMoneyDownS(IPrecio2, VCambiarioCobro)
                    IPrecio3 = PriceInDifMoneyDownS(IPrecio3, VCambiarioCobro)
                    IPrecio4 = PriceInDifMoneyDownS(IPrecio4, VCambiarioCobro)
                    IPrecio5 = PriceInDifMoneyDownS(IPrecio5, VCambiarioCobro)
                End If
                ' Prices 1 and 4 are listed when positive, and prices 2 and 3 only when positive
                ' with no maximum set. Price 5 is converted but not listed here.
                txtprecio.Items.Clear()
                If IPrecio1 > 0 Then txtprecio.Items.Add(My_Formati(IPrecio1, DecTot, 1))
                If IPrecio2 > 0 And MaxpriceAquil = 0 Then txtprecio.Items.Add(My_Formati(IPrecio2, DecTot, 1))
                If IPrecio3 > 0 And MaxpriceAquilP3 = 0 Then txtprecio.Items.Add(My_Formati(IPrecio3, DecTot, 1))
                If IPrecio4 > 0 Then txtprecio.Items.Add(My_Formati(IPrecio4, DecTot, 1))
                ' Precedence for the shown price, last write wins: price 1; then price 2 if
                ' PredBs2 is set; then the menu tag's price if it is positive; then the customer's
                ' price limit; then the pseudo price. For example, tag 3 with IPrecio3 = 0 keeps
                ' the earlier choice.
                txtprecio.Text = My_Formati(IPrecio1, DecTot, 1)
                If PredBs2 And IPrecio2 > 0 Then txtprecio.Text = My_Formati(IPrecio2, DecTot, 1)
                If Val(TodosLosPreciosToolStripMenuItem.Tag) = 2 Then
                    If IPrecio2 > 0 Then txtprecio.Text = My_Formati(IPrecio2, DecTot, 1)
                ElseIf Val(TodosLosPreciosToolStripMenuItem.Tag) = 3 Then
                    If IPrecio3 > 0 Then txtprecio.Text = My_Formati(IPrecio3, DecTot, 1)
                ElseIf Val(TodosLosPreciosToolStripMenuItem.Tag) = 4 Then
                    If IPrecio4 > 0 Then txtprecio.Text = My_Formati(IPrecio4, DecTot, 1)
                End If
                ' A customer limit of 1 to 4 overrides the earlier choice even when the chosen
                ' price is 0.
                If Val(lblidcl.Text) > 0 And Val(lbllimitarprecio.Text) > 0 Then
                    If Val(lbllimitarprecio.Text) = 1 Then
                        txtprecio.Text = My_Formati(IPrecio1, DecTot, 1)
                    ElseIf Val(lbllimitarprecio.Text) = 2 Then
                        txtprecio.Text = My_Formati(IPrecio2, DecTot, 1)
                    ElseIf Val(lbllimitarprecio.Text) = 3 Then
                        txtprecio.Text = My_Formati(IPrecio3, DecTot, 1)
                    ElseIf Val(lbllimitarprecio.Text) = 4 Then
                        txtprecio.Text = My_Formati(IPrecio4, DecTot, 1)
                    End If
                End If
                ' When CantPseudo is positive, PrecioiPseudo decides last; any value other than 2,
                ' 3 or 4 falls back to price 1.
                If CantPseudo > 0 And PrecioiPseudo > 0 Then
                    If PrecioiPseudo = 2 Then
                        txtprecio.Text = My_Formati(IPrecio2, DecTot, 1)
                    ElseIf PrecioiPseudo = 3 Then
                        txtprecio.Text = My_Formati(IPrecio3, DecTot, 1)
                    ElseIf PrecioiPseudo = 4 Then
                        txtprecio.Text = My_Formati(IPrecio4, DecTot, 1)
                    Else
                        txtprecio.Text = My_Formati(IPrecio1, DecTot, 1)
                    End If
                End If
                ' The Tag is set after all overrides, so it holds the final chosen price text.
                txtprecio.Tag = txtprecio.Text
                ' As with stock, an empty pempaque makes CDbl throw and the lookup fails through
                ' the Catch block.
                lblqtyempaque.Text = CDbl(MyData.Rows(0).Item("pempaque").ToString)
                lblutcode.Text = MyData.Rows(0).Item("pintercode").ToString
                cmbempaque.Items.Clear()
                ' The two-unit choice needs a packaging size above 1 and quantity entry enabled.
                ' For example, pempaque 12 offers both the base unit and pmedempaque; otherwise
                ' only the base unit is offered and the package size is set to 0.
                If CDbl(lblqtyempaque.Text) > 1 And txtcant.Enabled = True Then
                    cmbempaque.Items.Add(lbltipounidad.Text)
                    cmbempaque.Items.Add(MyData.Rows(0).Item("pmedempaque").ToString)
                    cmbempaque.Text = lbltipounidad.Text
                    cmbempaque.Enabled = True
                Else
                    cmbempaque.Items.Add(lbltipounidad.Text)
                    cmbempaque.Text = lbltipounidad.Text
                    cmbempaque.Enabled = False
                    lblqtyempaque.Text = 0
                End If

                VarStat = True
                ' VarStat is reused here to flag a configured scale. A KG product with a scale
                ' then locks quantity entry and sets txtcant.Tag to 1.
                If BalTipo.ToString = "" Or BalTipo.ToString = "No Definida" Then VarStat = False
                If VarStat = True And lbltipounidad.Text = "KG" And txtcant.Enabled = True Then
                    txtcant.Enabled = False
                    txtcant.Tag = 1
                Else
                    ' Otherwise quantity entry is re-enabled only when the choose-quantity menu
                    ' item is checked.
                    If EscogerCantidadToolStripMenuItem.CheckState = CheckState.Checked Then txtcant.Enabled = True
                End If
                ' A non-numeric discount or commission is shown as 0.
                If IsNumeric(MyData.Rows(0).Item("pdescuenta").ToString) Then
                    lbldcto_prod.Text = CDbl(My_Formati(CDbl(MyData.Rows(0).Item("pdescuenta").ToString), 2, 0))
                Else
                    lbldcto_prod.Text = 0
                End If
                If IsNumeric(MyData.Rows(0).Item("pcomision").ToString) Then
                    lblcom_prod.Text = CDbl(My_Formati(CDbl(MyData.Rows(0).Item("pcomision").ToString), 2, 0))
                Else
                    lblcom_prod.Text = 0
                End If
                lbllote.Text = Val(MyData.Rows(0).Item("ploteis").ToString)
                lbltallas.Text = Val(MyData.Rows(0).Item("ptallais").ToString)
                lblcolores.Text = Val(MyData.Rows(0).Item("pcoloris").ToString)
                ' Lot, size and colour selections from the previous product are cleared.
                lblnlote.Text = ""
                lblfechalote.Text = ""
                lbllatalla.Text = "0"
                lblelcolor.Text = "0"
                lblrestinge.Text = Val(MyData.Rows(0).Item("prestinge").ToString)
                lblmaxrestinge.Text = Val(MyData.Rows(0).Item("prestinmax").ToString)
                Dim Vlitros As Double = 0.0R
                If IsNumeric(MyData.Rows(0).Item("plitros").ToString) Then _
                    Vlitros = CDbl(MyData.Rows(0).Item("plitros").ToString)
                lbllitros.Text = Vlitros
                lblgrados.Text = Val(MyData.Rows(0).Item("pgrados").ToString)
                lblespecie.Text = MyData.Rows(0).Item("pespecie").ToString
                If Val(lblrestinge.Text) = 1 Then
                    lblfind.BackColor = Color.Red
                    lblrestringir.Text = "Producto Restringido a (" & lblmaxrestinge.Text & ") por Factura"
                End If
                ' The lock check comes after the restriction check, so its message wins when both
                ' are set; both paint the description red.
                lbllock.Text = Val(MyData.Rows(0).Item("plock").ToString)
                If Val(lbllock.Text) = 1 Then
                    lblfind.BackColor = Color.Red
                    lblrestringir.Text = "Producto Bloqueado para Venta"
                End If
                LblVendeSinex.Text = Val(MyData.Rows(0).Item("pwneg").ToString)
                ' Image errors are caught here so that a missing picture does not make the whole
                ' lookup fail.
                Try
                    pbpicture.Image = ReturnImage(LBLCODE.Text, RutaMain.ToString & EmpFolder & "Data\", ".jpg")
                Catch ex As Exception
                    pbpicture.Image = Nothing
                End Try
                ' Records the search text that produced this product.
                txtsearch.Tag = txtsearch.Text
                Timer1.Enabled = True
                DisplayLCD(lblfind.Text.ToUpper, Mone.ToString & " " & txtprecio.Text)
                ' VarStat is set back to True because the scale check above may have left it
                ' False.
                VarStat = True
                MensajitoEmergente()
            End If
            ' The connection is closed on the normal path whether or not a row was found.
            CN_Close(CoN)
            Return VarStat
        Catch ex As Exception
            ' On any error the connection is closed, the message is shown, and False is returned.
            CN_Close(CoN)
            MsgBox("Error en servicio o producto " & ex.Message, MsgBoxStyle.Exclamation, "Error en proceso")
            Return False
        End Try
    End Function

End Class
