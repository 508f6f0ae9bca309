' Looks up a service by code, loads its description, tax type, cost and up to four sale prices
' into the sale form's labels and price combo, and later validates and commits a quantity of the
' loaded item as a sale line. BuscaPorinServicios calls LimpiarCtrls before filling anything, so
' fields the row does not supply fall back to their reset values. EmularQuanty takes all of its
' input from those labels (price, cost, unit, packaging, restriction, lock, lot and size/color
' state), so it only makes sense after a successful lookup. MensajitoEmergente shows the chosen
' price in other currencies, and BloqueoSupervisor keeps showing a warning until HrespA turns
' True.
Imports Selvitix.ModMain
Imports Selvitix.Module1
Imports MySql.Data.MySqlClient

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a row with scode equal to bfind is found and every field is loaded;
    ''' returns False on a failed connection, when no row is found, or on any exception.
    ''' </summary>
    Friend Function BuscaPorinServicios(bfind As String) As Boolean
        ' Without a connection, the method returns before touching any control, so the previous
        ' item's data stays on screen.
        If Not ConectaLe(ModMain.Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return (False)
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim iTempNthirds As Integer

        ' The code is passed as a parameter rather than joined into the SQL text; only row 0 is
        ' used if several rows share the code.
        MyCommand.CommandText = "select * FROM servicios where scode=@scode "
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@scode", bfind)

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            BuscaPorinServicios = False
            If MyData.Rows.Count > 0 Then
                ' LimpiarCtrls runs first, so labels this block does not set (packaging, lots,
                ' size, color, restriction, lock) keep their reset values for a service.
                LimpiarCtrls()
                LBLCODE.Text = MyData.Rows(0).Item("scode").ToString
                lblfind.Text = MyData.Rows(0).Item("sdescribe").ToString
                lbldepartament.Text = MyData.Rows(0).Item("sdepartamento").ToString()
                lbltipounidad.Text = MyData.Rows(0).Item("smedida").ToString()
                lblgarantia.Text = MyData.Rows(0).Item("sgarantia").ToString
                lblextrax.Text = MyData.Rows(0).Item("sextras").ToString

                'Sacamos el valor de iva 0=exento; 1=Gen; 2=Red
                If IsContribuyente Then
                    ' Tax type 0 is forced when sales are tax-free (SinImp) or lblsiniva is 1;
                    ' lblsiniva is not reset by LimpiarCtrls, so it keeps whatever value it had
                    ' before this lookup.
                    If SinImp Or Val(lblsiniva.Text) = 1 Then
                        lblivatipo.Text = DevTaxNameSTR(0)
                    Else
                        lblivatipo.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("siva").ToString))
                    End If
                Else
                    lblivatipo.Text = DevTaxNameSTR(0)
                End If
                lblfind8.Text = 0
                lblfind9.Text = 0
                lblexiste.Text = 0
                ' lblotracambia keeps the product's currency code; EmularQuanty reads it again
                ' when it handles lots.
                lblotracambia.Text = Val(MyData.Rows(0).Item("smoneydif").ToString)
                lblmsellerint.Text = Val(MyData.Rows(0).Item("semptychk").ToString)
                Dim xcosto As Double = 0
                If IsNumeric(MyData.Rows(0).Item("scosto").ToString) Then
                    xcosto = CDbl(MyData.Rows(0).Item("scosto").ToString)
                End If
                ' By default the rate comes from the currency stored in smoneydif; a per-product
                ' rate in stasac replaces it only when SiTasaCambioxprod is on and that rate is
                ' positive.
                Dim taymp As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblotracambia.Text)))
                Dim mytasactaux As Double = 0
                If IsNumeric(MyData.Rows(0).Item("stasac").ToString) Then
                    mytasactaux = CDbl(MyData.Rows(0).Item("stasac").ToString)
                End If
                If SiTasaCambioxprod And mytasactaux > 0 Then
                    taymp = mytasactaux
                End If
                ' Cost goes through PriceInDifMoneyUPS only, never PriceInDifMoneyDownS, so
                ' EmularQuanty has to bring the sale price back to this basis before it compares
                ' the two.
                lblcostos.Text = PriceInDifMoneyUPS(xcosto, taymp)

                ' IPrecio5 is reset here but no later step reads it.
                IPrecio1 = 0
                IPrecio2 = 0
                IPrecio3 = 0
                IPrecio4 = 0
                IPrecio5 = 0
                ' A price column that is empty or not numeric stays 0, and a zero price is left
                ' out of the combo list below.
                If IsNumeric(MyData.Rows(0).Item("sventa1").ToString) Then
                    IPrecio1 = CDbl(MyData.Rows(0).Item("sventa1").ToString)
                End If
                If IsNumeric(MyData.Rows(0).Item("sventa2").ToString) Then
                    IPrecio2 = CDbl(MyData.Rows(0).Item("sventa2").ToString)
                End If
                If IsNumeric(MyData.Rows(0).Item("sventa3").ToString) Then
                    IPrecio3 = CDbl(MyData.Rows(0).Item("sventa3").ToString)
                End If
                If IsNumeric(MyData.Rows(0).Item("sventa4").ToString) Then
                    IPrecio4 = CDbl(MyData.Rows(0).Item("sventa4").ToString)
                End If
                IPrecio1 = PriceInDifMoneyUPS(IPrecio1, taymp)
                IPrecio2 = PriceInDifMoneyUPS(IPrecio2, taymp)
                IPrecio3 = PriceInDifMoneyUPS(IPrecio3, taymp)
                IPrecio4 = PriceInDifMoneyUPS(IPrecio4, taymp)


                ' When MonedaAlgoritmo is set, prices are also converted with that currency's
                ' collection rate, so the combo shows prices in that currency; the cost label is
                ' not converted this way.
                If MonedaAlgoritmo > 0 Then
                    Dim MyCambioAlg As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
                    IPrecio1 = PriceInDifMoneyDownS(IPrecio1, MyCambioAlg)
                    IPrecio2 = PriceInDifMoneyDownS(IPrecio2, MyCambioAlg)
                    IPrecio3 = PriceInDifMoneyDownS(IPrecio3, MyCambioAlg)
                    IPrecio4 = PriceInDifMoneyDownS(IPrecio4, MyCambioAlg)
                End If

                txtprecio.Items.Clear()

                If IPrecio1 > 0 Then
                    txtprecio.Items.Add(My_Formati(IPrecio1, DecTot, 1))
                End If
                If IPrecio2 > 0 Then
                    txtprecio.Items.Add(My_Formati(IPrecio2, DecTot, 1))
                End If
                If IPrecio3 > 0 Then
                    txtprecio.Items.Add(My_Formati(IPrecio3, DecTot, 1))
                End If
                If IPrecio4 > 0 Then
                    txtprecio.Items.Add(My_Formati(IPrecio4, DecTot, 1))
                End If

                ' The default price is decided by later assignments overriding earlier ones: price
                ' 1, then price 2 if PredBs2 is on, then the level in the menu Tag, then the
                ' customer's fixed level. For example, with Tag 3 and IPrecio3 = 0 the text stays
                ' at price 1, or at price 2 under PredBs2.
                txtprecio.Text = My_Formati(IPrecio1, DecTot, 1)

                If PredBs2 And IPrecio2 > 0 Then
                    txtprecio.Text = My_Formati(IPrecio2, DecTot, 1)
                End If

                If Val(TodosLosPreciosToolStripMenuItem.Tag) = 2 Then
                    If IPrecio2 > 0 Then
                        txtprecio.Text = My_Formati(IPrecio2, DecTot, 1)
                    End If
                ElseIf Val(TodosLosPreciosToolStripMenuItem.Tag) = 3 Then
                    If IPrecio3 > 0 Then
                        txtprecio.Text = My_Formati(IPrecio3, DecTot, 1)
                    End If
                Else
                    If Val(TodosLosPreciosToolStripMenuItem.Tag) = 4 Then
                        If IPrecio4 > 0 Then
                            txtprecio.Text = My_Formati(IPrecio4, DecTot, 1)
                        End If
                    End If
                End If

                ' A customer price limit applies only when a customer id is loaded, and it
                ' overrides the menu choice even when that level's price is 0, which EmularQuanty
                ' then rejects as an invalid price.
                If (Val(lblidcl.Text) > 0 And Val(lbllimitarprecio.Text) > 0) Then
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

                ' lblseriales is reset only when the discount is not numeric; when it is numeric,
                ' lblseriales keeps the 0 set by LimpiarCtrls.
                If IsNumeric(MyData.Rows(0).Item("sdescuenta").ToString) Then
                    lbldcto_prod.Text = My_Formati(CDbl(MyData.Rows(0).Item("sdescuenta").ToString), 2, 0)
                Else
                    lbldcto_prod.Text = 0
                    lblseriales.Text = 0
                End If

                If IsNumeric(MyData.Rows(0).Item("scomision").ToString) Then
                    lblcom_prod.Text = My_Formati(CDbl(MyData.Rows(0).Item("scomision").ToString), 2, 0)
                Else
                    lblcom_prod.Text = 0
                End If

                pbpicture.Image = Nothing
                ' The search text is kept in txtsearch.Tag once a lookup succeeds.
                txtsearch.Tag = txtsearch.Text
                ' Timer1 is turned on only after a successful load; LimpiarCtrls turns it off
                ' again.
                Timer1.Enabled = True
                DisplayLCD(lblfind.Text.ToUpper, Mone.ToString & " " & txtprecio.Text)
                ' The result is set before MensajitoEmergente, which reads txtprecio.Text as it
                ' was just chosen.
                BuscaPorinServicios = True
                MensajitoEmergente()
                ' The local iTempNthirds shadows the form field of the same name; the field, reset
                ' to 0 by LimpiarCtrls, is set only when sthirdcheck is true and the id is
                ' positive.
                iTempNthirds = Val(MyData.Rows(0).Item("sthirdid").ToString)
                Dim Icheck As Boolean = CBool(MyData.Rows(0).Item("sthirdcheck").ToString)

                If Icheck And iTempNthirds > 0 Then
                    Me.iTempNthirds = iTempNthirds
                End If

            Else
                ' On a miss, the search and quantity boxes are cleared and the customer display
                ' goes back to showing the sale total.
                LimpiarCtrls()
                txtsearch.Text = ""
                txtcant.Text = ""
                MsgBox("¡Codigo No Registrado!", MsgBoxStyle.Exclamation, "Codigo Incorrecto")
                txtsearch.Focus()
                DisplayLCD("Total a Pagar ", Mone.ToString & " " & Lbltotalventa.Text)
                BuscaPorinServicios = False
            End If

            ' The connection is closed on both the found and the not-found paths; the Catch block
            ' closes it when an exception skips this line.
            CN_Close(CoN)

        Catch err As Exception
            CN_Close(CoN)
            MsgBox("Error en servicio o producto " & err.Message, MsgBoxStyle.Exclamation, "Error en proceso")
            BuscaPorinServicios = False
        End Try
    End Function

    ''' <summary>
    ''' Resets every item-related label to an empty or zero value, so that EmularQuanty's checks on
    ''' lot, size/color, restriction and lock see no state from the previous item.
    ''' </summary>
    Public Sub LimpiarCtrls()
        lblfind.Text = ""
        LBLCODE.Text = ""
        lblfind.Text = ""
        lbldepartament.Text = ""
        lbltipounidad.Text = ""
        lblgarantia.Text = ""
        lblextrax.Text = ""
        lblsubdep.Text = ""
        lblivatipo.Text = ""
        lblexiste.Text = ""
        lblextrax.Text = ""
        lblcostos.Text = 0
        lblfind8.Text = 0
        lblfind9.Text = 0
        lblseriales.Text = 0
        lblden.Text = ""
        txtprecio.Items.Clear()
        txtprecio.Text = ""
        ' The packaging combo is left with the single entry "N/A" and disabled; lblqtyempaque at 0
        ' keeps EmularQuanty's pack factor at 1.
        cmbempaque.Items.Clear()
        cmbempaque.Items.Add("N/A")
        cmbempaque.Text = "N/A"
        cmbempaque.Enabled = False
        lblqtyempaque.Text = 0
        Timer1.Enabled = False
        lblfind.ForeColor = Color.Black
        lblotracambia.Text = 0
        IPrecio1 = 0
        IPrecio2 = 0
        IPrecio3 = 0
        IPrecio4 = 0
        lblrestinge.Text = 0
        lblmaxrestinge.Text = 0
        lblrestringir.Text = ""
        lbllock.Text = 0
        lblfind.BackColor = Color.Transparent
        lbldcto_prod.Text = 0
        lblcom_prod.Text = 0
        lbllote.Text = 0
        lbltallas.Text = 0
        lblcolores.Text = 0
        lblnlote.Text = ""
        lblnlote.Tag = ""
        lblfechalote.Text = ""
        lbllatalla.Text = "0"
        lblelcolor.Text = "0"
        lbllitros.Text = 0
        lblgrados.Text = 0
        lblespecie.Text = ""
        LblVendeSinex.Text = 0
        lblutcode.Text = ""
        pbpicture.Image = Nothing
        ' The third-party panel is hidden, and the field cleared, only when a third-party id was
        ' active.
        If iTempNthirds > 0 Then
            iTempNthirds = 0
            PnlTerceros.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the current price in other currencies, and only when the feature is on, the menu item
    ''' is checked and txtprecio holds a nonzero number.
    ''' </summary>
    Public Sub MensajitoEmergente()
        If Not PvpEnOtraMOneda Then Exit Sub

        If mnushowmsgothers.CheckState <> CheckState.Checked Then Exit Sub

        Dim dAmount As Double = 0
        If IsNumeric(txtprecio.Text) Then
            dAmount = CDbl(txtprecio.Text)
        End If
        If dAmount = 0 Then Exit Sub


        Dim msg As String = ""
        ' With MonedaAlgoritmo set, the price is passed through PriceInDifMoneyUPS with the same
        ' collection rate BuscaPorinServicios used with PriceInDifMoneyDownS, and is labeled with
        ' Mone; otherwise it is converted down into both Monex1 and Monex2.
        If MonedaAlgoritmo > 0 Then
            msg = "Precio en " & Mone.ToString & " " & My_Formati(PriceInDifMoneyUPS(dAmount, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))), DecTot, 1) & vbCrLf
        Else
            msg = "Precio en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(dAmount, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1) & vbCrLf
            msg = msg & "Precio en " & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(dAmount, DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), DecTot, 1) & vbCrLf
        End If

        MensajeEmergenteTopText(msg, TxtRif, 3000)
    End Sub
    ''' <summary>
    ''' Validates the loaded item and quantity in a fixed order, commits stock, and adds one or more
    ''' sale lines. It returns False at the first failed check, and returns True only after AddItem
    ''' has been called.
    ''' </summary>
    Private Function EmularQuanty() As Boolean
        ' The first four checks fail without a message, for example when no item has been loaded
        ' yet.
        If lblfind.Text = "" Then
            EmularQuanty = False

        ElseIf txtsearch.Text = "" Then
            EmularQuanty = False
        ElseIf LBLCODE.Text = "" Then
            EmularQuanty = False
        ElseIf Not IsNumeric(txtcant.Text) Then
            EmularQuanty = False
        Else
            ' In demo mode, once the grid db1 holds more than 2 rows, no further lines are
            ' accepted.
            If Not Ltrue And LdemoX <> 2 Then
                If db1.RowCount > 2 Then
                    MsgBox("¡No puede incluir mas de 2 Items en la Versión DEMOSTRATIVA!", MsgBoxStyle.Exclamation, "Versión Demostrativa")
                    Return False
                End If
            End If

            'En las ventas nunca se muestra el costo con iva
            Dim iTempo As Double = 0
            If IsNumeric(txtprecio.Text) Then
                iTempo = CDbl(txtprecio.Text)
            End If
            ' A zero or negative price blocks the line and calls BloqueoSupervisor, which may hold
            ' the form in its warning loop.
            If iTempo <= 0 Then
                MsgBox("¡El Precio de venta es Incorrecto!", MsgBoxStyle.Exclamation, "Precio Igual o menor que Cero (0)")
                BloqueoSupervisor(LBLCODE.Text & " - " & lblfind.Text & " x " & CDbl(txtcant.Text))
                EmularQuanty = False
                Exit Function
            End If

            ' This undoes the conversion by the collection rate applied in BuscaPorinServicios, so
            ' that iTempo is on the same basis as lblcostos for the margin check.
            If MonedaAlgoritmo > 0 Then
                Dim MyCambioAlg As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
                iTempo = PriceInDifMoneyUPS(iTempo, MyCambioAlg)
            End If

            ' The quantity is scaled by CantPseudo before validation, so a CantPseudo of 0 turns
            ' any entry into a "Quantity equal to zero" rejection.
            txtcant.Text = CDbl(txtcant.Text) * CantPseudo


            If Not IsNumeric(txtcant.Text) Then
                MsgBox("¡Cantidad Unidades Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Incorrecto")
                Return False
            ElseIf CDbl(txtcant.Text) <= 0 Then
                MsgBox("¡Cantidad Incorrecta!", MsgBoxStyle.Exclamation, "Cantidad Igual a Cero")
                Return False
            End If

            'aqui obtenemos el valor de costo para deterstar si en la incertacion se esta vendiendo en perdida

            Dim CantConver As Double = 1.0
            Dim PriceMinimus As Double = iTempo

            If Not IsNumeric(lblqtyempaque.Text) Then lblqtyempaque.Text = "1"

            ' When a package other than the base unit is selected, the pack factor divides the
            ' price for the cost check and multiplies the quantity for stock. For example, a pack
            ' of 12 at 120 gives 10 per unit against cost, and 2 packs commit 24 units.
            If CDbl(lblqtyempaque.Text) > 1 Then
                If cmbempaque.Text <> lbltipounidad.Text Then
                    CantConver = CDbl(lblqtyempaque.Text)
                    PriceMinimus = iTempo / CantConver
                End If
            End If

            ' Selling below cost is blocked unless ventasEnPerdida allows it; the comparison uses
            ' the per-unit price.
            If Not ventasEnPerdida And PriceMinimus < CDbl(lblcostos.Text) Then
                MsgBox("¡No hay margen de ganancia con este Precio!", MsgBoxStyle.Exclamation, "Precio Incorrecto")
                Return False
            End If

            ' Items in unit 0 get a whole-number quantity; other units get as many decimals as
            ' DevFormatoUnidadINT gives, for example 3 turns 2.5 into "2.500".
            If lbltipounidad.Text = DevUniMedidaStr(0) Then
                txtcant.Text = Format(CDbl(txtcant.Text), "0")
            Else
                Dim formate As String = "0." & StrDup(DevFormatoUnidadINT(lbltipounidad.Text), "0")
                txtcant.Text = Format(CDbl(txtcant.Text), formate)
            End If

            'Se busca si tiene restriccion simple
            If Val(lblrestinge.Text) = 1 Then
                ' The limit counts base units: with a maximum of 5 and 3 already returned by
                ' VerificarRestriccionSimple, adding 3 gives 6, which is rejected.
                Dim CantOtSubSpeed As Double = VerificarRestriccionSimple(LBLCODE.Text, Val(lblden.Text))
                Dim AprovMax As Double = Val(lblmaxrestinge.Text)
                If (CDbl(txtcant.Text) * CantConver) + CantOtSubSpeed > AprovMax Then
                    MsgBox("¡Ha excedido la cantidad maxima para un producto restringido", MsgBoxStyle.Exclamation, "Producto Restringido a (" & lblmaxrestinge.Text & ") Unidades")
                    Return False
                End If
            End If

            ' A locked product also clears the form and the search box, unlike the other
            ' rejections, which leave the item loaded.
            If Val(lbllock.Text) = 1 Then
                MsgBox("¡El producto esta Bloqueado para la Venta!", MsgBoxStyle.Exclamation, "Producto Bloqueado")

                LimpiarCtrls()
                txtsearch.Clear()
                txtsearch.Focus()

                EmularQuanty = False
                Exit Function
            End If

            If NoCodeRepite Then
                If Not ComprobarCodigo(LBLCODE.Text, Val(lblden.Text)) Then
                    MsgBox("¡Ya existe este Código (" & LBLCODE.Text & ") en el Pedido!", MsgBoxStyle.Exclamation, "No permite productos repetidos")
                    Return False
                End If
            End If
            ' ComprobarItemsMaximosOnDoc returning True means the limit is already reached, so the
            ' line is refused.
            If NlimiteItems > 0 Then
                Dim TextoLotes As String = ""
                If NlimiteconLotes Then TextoLotes = " incluyendo la linea de Lotes"
                If ComprobarItemsMaximosOnDoc(0) Then
                    MsgBox("¡La items incluidos superan o igualan el maximo de Items para facturar" & TextoLotes & "!", MsgBoxStyle.Exclamation, "Items supera el maximo permitido de " & NlimiteItems)
                    Return False
                End If
            End If

            ' Services return here after all price, quantity and lock checks but without
            ' committing any stock, lot or size/color.
            If lbltipe1.Text = "Servicios" Then
                AddItem(txtcant.Text)
                Return True
            End If

            If Val(lblden.Text) = 2 Then
                MsgBox("¡Este producto no se puede Vender por ser Materia Prima!", MsgBoxStyle.Exclamation, "Materia Prima")
                txtsearch.Focus()
                Return False
            End If

            Dim IUbicacio As Integer = Val(lblubica.Text)
            Dim brespin As Integer
            If Val(lblden.Text) = 1 Then ''Producto Compuesto
                ' Composite items (lblden 1) commit their components as a whole; the last argument
                ' is True when LblVendeSinex is nonzero.
                brespin = Pro.Set_Combos_Compromete(LBLCODE.Text, CDbl(txtcant.Text) * CantConver, IUbicacio, Val(LblVendeSinex.Text) <> 0)
            Else
                ' A pack-sized check of lot stock runs only for packaged sales of lot-tracked
                ' products under LotesInSeccExpired.
                If ((CantConver > 1 And Val(lbllote.Text) = 1 And LotesInSeccExpired)) Then  'Solo si hay lotes es q tiene sentido la busqueda
                    If Not CheckSeudoLoteXEmpaque(LBLCODE.Text, CDbl(txtcant.Text), CantConver, Val(lblotracambia.Text), IUbicacio) Then
                        MsgBox("¡Este producto por " & cmbempaque.Text & " no tiene suficiente existencia en esa presentación en lotes disponibles!", MsgBoxStyle.Exclamation, "Producto de venta por lote")
                        txtsearch.Focus()
                        Return False
                    End If
                End If

                brespin = Pro.Set_ComprometeProducts(LBLCODE.Text, CDbl(txtcant.Text) * CantConver, IUbicacio, Val(LblVendeSinex.Text) <> 0)
            End If

            ' Commit result 1 is success; 2, 3 and 4 each show their own message, and any other
            ' value fails without a message.
            If brespin = 1 Then

                Dim AddnewitemLinea As Boolean = True
                If Val(lbllote.Text) = 1 Then  'Si el proudcto esta lotes

                    If LotesInSeccExpired Then
                        'Buscamos automaticamente un lote para la cantidad faltante                    
                        Try
                            ' The lot list is read from lblnlote.Tag: records are separated by
                            ' "|~|" and fields by "|", with field 0 the lot, field 1 its date and
                            ' field 3 its quantity in sale units.
                            SeudoLotesXAll(LBLCODE.Text, CDbl(txtcant.Text), CantConver, Val(lblotracambia.Text), IUbicacio)
                            If ((lblnlote.Tag <> "")) Then
                                Dim tmpdataS() As String = Split(lblnlote.Tag, "|~|", , CompareMethod.Binary)
                                Dim i As Integer = 0
                                Dim subs As Double = 0
                                Dim TUnits As Double = 0
                                For i = 0 To UBound(tmpdataS)
                                    If tmpdataS(i) <> "" Then
                                        Dim tmpl() As String = Split(tmpdataS(i), "|", , CompareMethod.Binary)
                                        If tmpl(0) <> "" Then
                                            Dim rlot As String = tmpl(0)
                                            Dim fvlot As String = tmpl(1)
                                            If Not IsNumeric(tmpl(3)) Then tmpl(3) = 0
                                            Dim cantlot As Double = CDbl(tmpl(3))
                                            ' Each lot's quantity is multiplied by the pack factor
                                            ' before it is removed from that lot.
                                            Pro.SET_Remover_lote(LBLCODE.Text, rlot, cantlot * CantConver, IUbicacio)

                                            lblnlote.Text = rlot
                                            lblfechalote.Text = fvlot

                                            TUnits += cantlot
                                            ' NoClear stays True for each lot line except the one
                                            ' that brings the running total to the requested
                                            ' quantity. For example, for 5 units split 3 + 2, only
                                            ' the second AddItem sees NoClear False.
                                            Me.NoClear = True
                                            If TUnits = CDbl(txtcant.Text) Then
                                                Me.NoClear = False
                                            End If
                                            AddItem(cantlot)
                                            ' Once any lot line is added, the single line at the
                                            ' end is skipped, so the sale is recorded only as its
                                            ' lot lines.
                                            AddnewitemLinea = False
                                        End If
                                    End If
                                Next

                            End If
                        Catch ex As Exception
                            ' An error here shows a message but does not stop the method;
                            ' size/color removal and the final AddItem still run.
                            MsgBox("Error en pseudo lote")
                        End Try

                    Else
                        ' Without automatic lots, stock is removed from the chosen lot only when
                        ' both its number and date are filled in.
                        If lblnlote.Text <> "" And lblfechalote.Text <> "" Then
                            Pro.SET_Remover_lote(LBLCODE.Text, lblnlote.Text, CDbl(txtcant.Text) * CantConver, IUbicacio)
                        End If
                    End If
                End If
                If Val(lbllatalla.Text) > 0 Or Val(lblelcolor.Text) > 0 Then
                    Pro.SET_Remove_TallaColor(LBLCODE.Text, Val(lbllatalla.Text), Val(lblelcolor.Text), CDbl(txtcant.Text) * CantConver, IUbicacio)
                End If

                ' AddItem gets the quantity in sale units, while stock was committed in base units
                ' (quantity times pack factor).
                If AddnewitemLinea Then AddItem(txtcant.Text)
                Return True
            ElseIf brespin = 2 Then
                MsgBox("¡No hay existencia suficiente para cubrir esta cantidad!", MsgBoxStyle.Exclamation, "Existencia insuficiente")
                Return False
            ElseIf brespin = 3 Then
                MsgBox("¡Imposible realizar esta operación!", MsgBoxStyle.Exclamation, "Error de Datos")
                Return False
            ElseIf brespin = 4 Then
                MsgBox("¡No hay suficiente existencia en alguno de los productos del compuesto!", MsgBoxStyle.Exclamation, "Existencia insuficiente en compuesto")
                Return False
            Else

                Return False
            End If
        End If

    End Function

    ''' <summary>
    ''' Does nothing unless lockerrorinventa is on; otherwise it repeats the warning and calls
    ''' Seguro until HrespA becomes True, so the loop depends on Seguro, or something it triggers,
    ''' setting that flag.
    ''' </summary>
    Private Function BloqueoSupervisor(elu As String) As Boolean
        ''Bloqueo de seguridad - Error de registro
        If Not lockerrorinventa Then Exit Function

        HrespA = False

        While HrespA = False
            MsgBox("¡Producto con error! - Esperando acciones sobre el caso " & vbCrLf & elu, MsgBoxStyle.Exclamation, "Bloqueo de seguridad - Contacte al supervisor")
            Seguro(42, elu)
        End While

    End Function

End Class
