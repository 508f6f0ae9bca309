' Adds the scanned product or service to the current self-checkout order and keeps the order grid
' and totals up to date. AddItem works out the unit price from the price, pack, quantity-break,
' currency and tax fields already loaded on the form, then stores the line with AddItemInPedido.
' After that it calls RecargarItems, which runs CargarSuPedido to refill db1 from the stored
' order, CargarVisual to rebuild DbItems from db1, and AutosumaFac to compute the per-tax
' subtotals and the total to pay. BuscaPorProductos loads an item into the form by direct code or
' by pseudo code, and ComprobarCodigo checks db1 for a line with the same code and type.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing

Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds Cuantos units of the item whose data sits in the form labels, then reloads the order
    ''' from storage so the grids and totals show what was saved.
    ''' </summary>
    Private Sub AddItem(Cuantos As Double)
        'POR ALGORITMO
        Dim Precarga As Double

        'TIPO DE ITEM
        Dim xTipo As Int16 = 0
        Dim VerifProductos As Boolean
        ' An order number must exist before a line can be inserted. When VerificaryCreaPedidos
        ' returns False, only a message is shown and the form is left unchanged.
        VerifProductos = VerificaryCreaPedidos()
        If VerifProductos = False Then
            MsgBox("¡Error tratando de obtener el numero de pedido!", MsgBoxStyle.Information, "Imposible obtener numero de pedido")
            Exit Sub
        End If

        ' Item type mapping: "Productos" with lblden 0 gives 0, "Productos" with lblden 1 gives 2,
        ' and "Servicios" gives 1. Any other text or lblden value keeps 0. The result is passed to
        ' AddItemInPedido as the item type.
        If lbltipe1.Text = "Productos" Then
            If Val(lblden.Text) = 0 Then
                xTipo = 0
            ElseIf Val(lblden.Text) = 1 Then
                xTipo = 2
            End If

        ElseIf lbltipe1.Text = "Servicios" Then
            xTipo = 1

        End If

        ' Precarga is the tax rate for the item's tax type. It is used below both to strip tax
        ' from the price and to add it back for the second-currency price.
        Precarga = DevTaxNowValorDbl(LblIvaTipo.Text)


        Dim ChangedPrice As Boolean = False
        Dim EmpaqueQty As Double = 1

        ' A non-numeric pack quantity is reset to "1" so that the CDbl calls on it below cannot
        ' throw.
        If IsNumeric(lblqtyempaque.Text) = False Then lblqtyempaque.Text = "1"
        If EmpaqueQty = 0 Then EmpaqueQty = 1

        ' Pack pricing applies only when the pack holds more than one unit and the chosen
        ' presentation differs from the base unit. EmpaqueQty then takes the pack size, and
        ' ChangedPrice switches off the quantity-break prices.
        If CDbl(lblqtyempaque.Text) > 1 Then


            If cmbEmpaque.Text <> lbltipounidad.Text Then
                EmpaqueQty = CDbl(lblqtyempaque.Text)
                ChangedPrice = True
            End If

        End If

        Dim PRStatic As Boolean = False
        ' With a customer loaded and lblLimitarPrecio positive, the typed price is fixed and
        ' quantity breaks are skipped.
        If Val(LblIdCl.Text) > 0 And Val(lblLimitarPrecio.Text) > 0 Then PRStatic = True


        Dim PAPU As Double
        PAPU = CDbl(txtprecio.Text)
        Dim PrecioFinal As Double
        Dim TotalFinal As Double
        ' The typed price, rounded to DecTot decimals, is the default unit price.
        PrecioFinal = My_Formati(PAPU, DecTot, 0)


        'COMPROBACION DE MENUDEO POR ALGORITMO
        If ChangedPrice = False And PRStatic = False Then
            ' Quantity breaks: IPrecio2 applies once Cuantos reaches lblfind8, and IPrecio3 once
            ' it reaches lblfind9. The second check runs after the first, so when both are met
            ' IPrecio3 wins. Example: thresholds 6 and 12 with Cuantos 12 give IPrecio3.
            If IPrecio2 > 0 And lblfind8.Text > 1 Then
                If Cuantos >= lblfind8.Text Then
                    PrecioFinal = My_Formati(IPrecio2, DecTot, 0)
                End If
            End If

            'ALGORITMO DE MENUDEO 2
            If IPrecio3 > 0 And lblfind9.Text > 1 Then
                If Cuantos >= lblfind9.Text Then
                    PrecioFinal = My_Formati(IPrecio3, DecTot, 0)
                End If
            End If
        End If

        'VERIFICA SI ESTA EN OTRA MONEDA
        If MonedaAlgoritmo > 0 Then
            Dim ALGValoMoneda As Double
            ' A nonzero MonedaAlgoritmo converts the price with that currency's collection
            ' exchange rate before tax is removed.
            ALGValoMoneda = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(MonedaAlgoritmo))
            PrecioFinal = PriceInDifMoneyUPS(PrecioFinal, ALGValoMoneda)
        End If

        If YesIva = True Then
            ' Builds the tax divisor from the rate's digits. Precarga 16 formats as "16.00", the
            ' separators are stripped to "1600", and "1.1600" gives 1.16. A rate of 8 gives
            ' "1.0800". Replacing both "," and "." makes this work under either decimal separator.
            ' Example: 11.60 / 1.16 = 10.00.
            PrecioFinal = My_Formati(PrecioFinal / Val("1." & Replace(Replace(Format(Precarga, "00.00"), ",", ""), ".", "")), DecTot, 0)
        End If

        ' Line total is the rounded net unit price times the quantity, for example 10.00 × 3 =
        ' 30.00.
        TotalFinal = My_Formati(PrecioFinal * Cuantos, DecTot, 0)

        Dim PrecioCostoUni As Double
        PrecioCostoUni = My_Formati(CDbl(lblcostos.Text), DecTot, 0)

        ' Non-numeric commission or discount labels are set to 0 so that the CDbl calls below
        ' succeed.
        If IsNumeric(lblcom_prod.Text) = False Then lblcom_prod.Text = 0
        If IsNumeric(Lbldcto_prod.Text) = False Then Lbldcto_prod.Text = 0

        Dim CPS As Double
        Dim CDS As Double
        CPS = CDbl(lblcom_prod.Text)
        CDS = CDbl(Lbldcto_prod.Text)


        Dim extracode As String
        extracode = ""

        ' Marks pack sales in the description. With cmbEmpaque "Caja", a pack of 12 and unit
        ' "UND", this appends " (Caja x 12 UND)".
        If ChangedPrice = True Then
            EmpaqueQty = CDbl(lblqtyempaque.Text)
            extracode = " (" & cmbEmpaque.Text & " x " & EmpaqueQty & " " & lbltipounidad.Text & ")"
        End If

        Dim TallaName As String
        Dim ColorName As String
        TallaName = ""
        ColorName = ""

        ' Each lookup is wrapped in Try, so a failed size or color lookup only drops that suffix
        ' and the item is still added. Color names are cut to 10 characters.
        If Val(lbllatalla.Text) > 0 Then
            Try
                TallaName = " Talla (" & DevTallaName(Val(lbllatalla.Text)) & ")"
            Catch ex As Exception
                TallaName = ""
            End Try
        End If

        If Val(lblelcolor.Text) > 0 Then
            Try
                ColorName = " Color (" & Strings.Left(DevColorName(Val(lblelcolor.Text)), 10) & ")"
            Catch ex As Exception
                ColorName = ""
            End Try
        End If

        'DESCRIPCION DEL PRODUCTO O SERVICIO
        Dim descripcionex As String
        ' The description is capped at 200 characters after the pack, size and color suffixes are
        ' joined.
        descripcionex = Strings.Left(lblfind.Text & extracode & TallaName & ColorName, 200)

        If IsNumeric(lbllitros.Text) = False Then lbllitros.Text = 0
        If IsNumeric(lblgrados.Text) = False Then lblgrados.Text = 0

        ' Stores the line. On failure it shows a message and logs through ReportarInicidencia, but
        ' execution goes on to reload and log as usual.
        If AddItemInPedido(Val(lblPedido.Text), Trim(Main.LblFecaja.Text), Cuantos, LblCode.Text.ToUpper,
        descripcionex, PrecioFinal, TotalFinal, LblIvaTipo.Text, lbltipounidad.Text,
        Strings.Left(lblGarantia.Text, 70), Strings.Left(lbldepartament.Text, 70), Strings.Left(lblsubdep.Text, 70), "", lblextrax.Text, "",
        PrecioCostoUni, CDS, CPS, Val(LblIdCl.Text), 0, YoSoy, 0,
        Val(lblseriales.Text), xTipo, Trim(lblnlote.Text), Trim(lblfechalote.Text), Val(lblubica.Text),
        Val(lbllatalla.Text), Val(lblelcolor.Text), cmbEmpaque.Text, EmpaqueQty, lblutcode.Text, "", CDbl(lbllitros.Text),
        Val(lblgrados.Text), lblespecie.Text, 0, 0, ItemCodeSignatureUnique, 0) = False Then
            MsgBox("Error al registrar producto en Pedido, Informe a su gerente acerca de este error", MsgBoxStyle.Exclamation, "Error al generar Pedido")
            ReportarInicidencia()
        End If

        ' Price in the second currency. The net price is converted down with Monex1's rate, tax is
        ' re-applied with the same 1.xx multiplier when YesIva is set, and the result is
        ' multiplied by the quantity.
        Dim pvpReal As Double
        Dim pvptReal As Double
        pvpReal = PrecioFinal
        pvptReal = TotalFinal
        If PvpEnOtraMOneda = True Then
            pvpReal = PriceInDifMoneyDownS(pvpReal, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
            If YesIva = True Then
                pvpReal = My_Formati(pvpReal * Val("1." & Replace(Replace(Format(Precarga, "00.00"), ",", ""), ".", "")), DecTot, 0)
            End If
            pvptReal = My_Formati(pvpReal * Cuantos, DecTot, 0)
        End If

        ' Reloads the order from storage, so the grid always reflects what was actually saved, not
        ' what was just calculated.
        RecargarItems(Val(lblPedido.Text))
        TrazasLogs("Inclusión AUTOPAGO Item Producto|Pedido: " & lblPedido.Text & "|" & Cuantos & " x " & LblCode.Text & " " & descripcionex & " x " & My_Formati(PrecioFinal, DecTot, 1))
        'SI NO ESTA ACTIVADA EL AUTOLIMPIADO DE PANTALLA
        If NoClear = False Then
            ' Unless NoClear is set, the entry fields are cleared and focus returns to the search
            ' box, ready for the next scan.
            LimpiarCtrls()
            TxtSearch.Text = ""
            txtcant.Text = ""
            Grid_Autoscrolling(db1)
            TxtSearch.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The order matters: CargarSuPedido must refill db1 first, because CargarVisual and
    ''' AutosumaFac both read db1.
    ''' </summary>
    Sub RecargarItems(idpedido As Integer)
        CargarSuPedido(idpedido, db1)
        CargarVisual()
        AutosumaFac()
    End Sub


    Sub CargarVisual()
        ' DbItems is rebuilt from scratch on every call, one row per db1 row.
        DbItems.Rows.Clear()

        Dim i As Integer
        For i = 0 To db1.Rows.Count - 1

            Dim CodigoProd As String
            Dim TipoItem As Byte
            Dim UnidadMedProd As String
            CodigoProd = db1.Item(1, i).Value
            TipoItem = Val(db1.Item(13, i).Value)
            UnidadMedProd = db1.Item(37, i).Value

            Dim MyImage As Bitmap = Nothing

            Try
                ' The product image is looked up as RutaMain & EmpFolder & "Data\" & code &
                ' ".jpg". If it is missing, the default product resource is used. Any exception
                ' leaves the row without an image instead of stopping the loop.
                If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & CodigoProd & ".jpg") = True Then
                    MyImage = ReturnImage(CodigoProd, RutaMain.ToString & EmpFolder & "Data\", ".jpg")
                Else
                    MyImage = My.Resources.productx
                End If
            Catch ex As Exception
                MyImage = Nothing
            End Try

            ' Copies db1 columns 2, 3, 4 and 0 together with the code, type and unit, and adds the
            ' edit and delete icons.
            DbItems.Rows.Add(MyImage, db1.Item(2, i).Value, db1.Item(3, i).Value, db1.Item(4, i).Value, db1.Item(0, i).Value, CodigoProd, TipoItem, UnidadMedProd, My.Resources.editchek, My.Resources.cross)
            DbItems.Rows(DbItems.RowCount - 1).Height = sizeItemsGrid

        Next


    End Sub

    ''' <summary>
    ''' Rebuilds the totals from db1. Each line goes into one of five buckets: tax names 1 to 4 plus
    ''' a catch-all. Lines with column 27 equal to 1 are kept in a parallel set of buckets (the _a
    ''' suffix). The method then computes tax, fills the labels, enables the pay tab and calls
    ''' SumaPagos.
    ''' </summary>
    Friend Sub AutosumaFac()
        'CALCULO DE SUBTOTAL POR TIPO DE IVA
        Dim xtotalex As Double = 0
        Dim xtotal1 As Double = 0
        Dim xtotal2 As Double = 0
        Dim xtotal3 As Double = 0
        Dim xtotalp4 As Double = 0
        Dim xtotalex_a As Double = 0
        Dim xtotal1_a As Double = 0
        Dim xtotal2_a As Double = 0
        Dim xtotal3_a As Double = 0
        Dim xtotalp4_a As Double = 0

        'EXTRADESCUENTOS
        Dim bi1 As Double = 0
        Dim bi2 As Double = 0
        Dim bi3 As Double = 0
        Dim bip4 As Double = 0
        Dim biex As Double = 0
        Dim bi1_a As Double = 0
        Dim bi2_a As Double = 0
        Dim bi3_a As Double = 0
        Dim bip4_a As Double = 0
        Dim biex_a As Double = 0

        '------------------------------------------------
        Dim iyo As Double = 0
        Dim iyo2 As Double = 0
        Dim iyo3 As Double = 0
        Dim iya As Double = 0
        Dim iya2 As Double = 0
        Dim iya3 As Double = 0
        Dim NumEx1 As Integer
        Dim PesoTotal As Double
        Dim TotalArticulos As Double
        Dim DiferenciaTotales As Double
        Dim ColorLine As Boolean
        Dim NumeroArticulos As Integer = 0
        Dim ExtraDesc As Double = 0

        ' Reset before the loop, so the flag reflects only the current rows.
        PREPARAsERIAL = False

        Dim A As Int16
        For A = 0 To db1.Rows.Count - 1

            'PRODUCTOS VENDIDOS
            Dim Xtotalol As Double = 0
            Dim cantol As Double = 0
            Dim itemexoneran As Double = 0
            ' Column 3 holds the unit price and column 0 the quantity. Non-numeric values count as
            ' 0.
            If IsNumeric(db1.Item(3, A).Value) = True Then Xtotalol = CDbl(db1.Item(3, A).Value)
            If IsNumeric(db1.Item(0, A).Value) = True Then cantol = CDbl(db1.Item(0, A).Value)
            ColorLine = False
            ' Column 16 is a percentage taken off the unit price before it is multiplied by the
            ' quantity. Example: 100.00 at 10 gives discou 10.00, a net price of 90.00, and 270.00
            ' for 3 units. NumEx1 counts the rows with a positive percentage.
            If IsNumeric(db1.Item(16, A).Value) = True Then
                itemexoneran = db1.Item(16, A).Value
                If itemexoneran > 0 Then
                    NumEx1 = NumEx1 + 1

                End If

            End If
            ' ExtraDesc adds up column 38 over all rows.
            If IsNumeric(db1.Item(38, A).Value) = True Then
                ExtraDesc = ExtraDesc + CDbl(db1.Item(38, A).Value)
            End If

            Dim discou As Double = My_Formati(Xtotalol * itemexoneran / 100, DecTot, 0)
            Xtotalol = My_Formati(Xtotalol - discou, DecTot, 0)


            Xtotalol = My_Formati(Xtotalol * cantol, DecTot, 0)
            ' Adds up the stored line total (column 4) minus the recomputed one, rounded per row.
            DiferenciaTotales = DiferenciaTotales + My_Formati(CDbl(db1.Item(4, A).Value) - Xtotalol, DecTot, 0)
            'COMPARANDO IVA
            If Val(db1.Item(27, A).Value) = 1 Then
                'EXONERADO
                ColorLine = True
                ' Tax names are matched in order 1 to 4. A name that matches none of them falls
                ' into the ex bucket.
                If db1.Item(5, A).Value = DevTaxNameSTR(1) Then
                    xtotal1_a = xtotal1_a + Xtotalol
                ElseIf db1.Item(5, A).Value = DevTaxNameSTR(2) Then
                    xtotal2_a = xtotal2_a + Xtotalol
                ElseIf db1.Item(5, A).Value = DevTaxNameSTR(3) Then
                    xtotal3_a = xtotal3_a + Xtotalol
                ElseIf db1.Item(5, A).Value = DevTaxNameSTR(4) Then
                    xtotalp4_a = xtotalp4_a + Xtotalol
                Else
                    xtotalex_a = xtotalex_a + Xtotalol
                End If

            Else
                'SIN EXONERAR

                If db1.Item(5, A).Value = DevTaxNameSTR(1) Then
                    xtotal1 = xtotal1 + Xtotalol
                ElseIf db1.Item(5, A).Value = DevTaxNameSTR(2) Then
                    xtotal2 = xtotal2 + Xtotalol
                ElseIf db1.Item(5, A).Value = DevTaxNameSTR(3) Then
                    xtotal3 = xtotal3 + Xtotalol
                ElseIf db1.Item(5, A).Value = DevTaxNameSTR(4) Then
                    xtotalp4 = xtotalp4 + Xtotalol
                Else
                    xtotalex = xtotalex + Xtotalol

                End If

            End If
            'END EXONERAR

            'CALCULO NUMERO DE ARTICULOS
            Dim cantidadx As Double = 0
            ' Item count adds up the raw quantities. Weight adds column 11 times the quantity.
            If IsNumeric(db1.Item(0, A).Value) = True Then cantidadx = db1.Item(0, A).Value
            TotalArticulos = TotalArticulos + cantidadx
            'CALCULO PESO TOTAL DE MI VENTA
            Dim pesox As Double = 0
            If IsNumeric(db1.Item(11, A).Value) = True Then pesox = db1.Item(11, A).Value
            PesoTotal = PesoTotal + (pesox * cantidadx)
            ' PREPARAsERIAL becomes True when any row has a quantity above 2 and a non-empty
            ' column 10.
            If Val(db1.Item(0, A).Value) > 2 And Trim(db1.Item(10, A).Value) <> Nothing Then PREPARAsERIAL = True


        Next
        ' Shades alternating rows of DbItems in Gainsboro.
        ColorearInterFilas(DbItems, Color.Gainsboro)
        ' Both percentages start at zero and nothing in this method changes them. So every
        ' Descuento and bi value is 0, and the subtract steps below only re-round the buckets.
        Dim BASEXEXTRA As Double = 0
        Dim IVaExTr As Double = 0
        '-------------------

        Dim Descuento1 As Double = 0
        Dim Descuento2 As Double = 0
        Dim Descuento3 As Double = 0
        Dim Descuentop4 As Double = 0
        Dim Descuentoex As Double = 0

        Dim Descuento1_a As Double = 0
        Dim Descuento2_a As Double = 0
        Dim Descuento3_a As Double = 0
        Dim Descuentop4_a As Double = 0
        Dim Descuentoex_a As Double = 0


        '-------------------
        'CALCULANDO DESCUENTOS
        Descuento1 = xtotal1 * BASEXEXTRA / 100
        Descuento2 = xtotal2 * BASEXEXTRA / 100
        Descuento3 = xtotal3 * BASEXEXTRA / 100
        Descuentop4 = xtotalp4 * BASEXEXTRA / 100
        Descuentoex = xtotalex * BASEXEXTRA / 100

        Descuento1_a = xtotal1_a * BASEXEXTRA / 100
        Descuento2_a = xtotal2_a * BASEXEXTRA / 100
        Descuento3_a = xtotal3_a * BASEXEXTRA / 100
        Descuentop4_a = xtotalp4_a * BASEXEXTRA / 100
        Descuentoex_a = xtotalex_a * BASEXEXTRA / 100


        xtotal1 = My_Formati(xtotal1 - Descuento1, DecTot, 0)
        xtotal2 = My_Formati(xtotal2 - Descuento2, DecTot, 0)
        xtotal3 = My_Formati(xtotal3 - Descuento3, DecTot, 0)
        xtotalp4 = My_Formati(xtotalp4 - Descuentop4, DecTot, 0)
        xtotalex = My_Formati(xtotalex - Descuentoex, DecTot, 0)

        xtotal1_a = My_Formati(xtotal1_a - Descuento1_a, DecTot, 0)
        xtotal2_a = My_Formati(xtotal2_a - Descuento2_a, DecTot, 0)
        xtotal3_a = My_Formati(xtotal3_a - Descuento3_a, DecTot, 0)
        xtotalp4_a = My_Formati(xtotalp4_a - Descuentop4_a, DecTot, 0)
        xtotalex_a = My_Formati(xtotalex_a - Descuentoex_a, DecTot, 0)

        '---------------------------------------------------------
        'FIN DE LOS DESCUENTOS

        '---------------------------------------------------------
        'CALCULANDO EXTRADESCUENTOS
        bi1 = xtotal1 * IVaExTr / 100
        bi2 = xtotal2 * IVaExTr / 100
        bi3 = xtotal3 * IVaExTr / 100
        bip4 = xtotalp4 * IVaExTr / 100
        biex = xtotalex * IVaExTr / 100

        bi1_a = xtotal1_a * IVaExTr / 100
        bi2_a = xtotal2_a * IVaExTr / 100
        bi3_a = xtotal3_a * IVaExTr / 100
        bip4_a = xtotalp4_a * IVaExTr / 100
        biex = xtotalex_a * IVaExTr / 100

        xtotal1 = My_Formati(xtotal1 - bi1, DecTot, 0)
        xtotal2 = My_Formati(xtotal2 - bi2, DecTot, 0)
        xtotal3 = My_Formati(xtotal3 - bi3, DecTot, 0)
        xtotalp4 = My_Formati(xtotalp4 - bip4, DecTot, 0)
        xtotalex = My_Formati(xtotalex - biex, DecTot, 0)

        xtotal1_a = My_Formati(xtotal1_a - bi1_a, DecTot, 0)
        xtotal2_a = My_Formati(xtotal2_a - bi2_a, DecTot, 0)
        xtotal3_a = My_Formati(xtotal3_a - bi3_a, DecTot, 0)
        xtotalp4_a = My_Formati(xtotalp4_a - bip4_a, DecTot, 0)
        xtotalex_a = My_Formati(xtotalex_a - biex_a, DecTot, 0)
        '---------------------------------------------------------
        'FIN DE LOS EXTRADESCUENTOS

        Dim TotalDescuentos As Double
        Dim TotalDescuentos_a As Double
        Dim TotalExtraDesc As Double
        Dim TotalExtraDesc_a As Double
        TotalDescuentos = Descuento1 + Descuento2 + Descuento3 + Descuentop4 + Descuentoex
        TotalDescuentos_a = Descuento1_a + Descuento2_a + Descuento3_a + Descuentop4_a + Descuentoex_a
        TotalExtraDesc = bi1 + bi2 + bi3 + bip4 + biex
        TotalExtraDesc_a = bi1_a + bi2_a + bi3_a + bip4_a + biex_a

        '-------- CALCULO DEL IVA
        iyo = My_Formati(xtotal1 * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), DecTot, 0)
        iyo2 = My_Formati(xtotal2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), DecTot, 0)
        iyo3 = My_Formati(xtotal3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), DecTot, 0)
        iya = My_Formati(xtotal1_a * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), DecTot, 0)
        iya2 = My_Formati(xtotal2_a * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), DecTot, 0)
        iya3 = My_Formati(xtotal3_a * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), DecTot, 0)

        Dim subtotales As Double
        Dim subtotales_a As Double
        Dim totalivas As Double
        Dim totalivas_a As Double
        subtotales = xtotal1 + xtotal2 + xtotal3 + xtotalp4 + xtotalex
        subtotales_a = xtotal1_a + xtotal2_a + xtotal3_a + xtotalp4_a + xtotalex_a
        totalivas = iyo + iyo2 + iyo3
        totalivas_a = iya + iya2 + iya3

        'variable para saber si solamente hay un tipo de impuesto en factura
        Dim txtiva1 As String
        ' Tax caption: "Exento" for non-contributors. For contributors it is blank when no tax
        ' applies, the rate such as "16 %" when only one bucket is taxed, and "Var. %" otherwise.
        txtiva1 = "Exento"
        If IsContribuyente = True Then
            If iyo = 0 And iyo2 = 0 And iyo3 = 0 Then

                txtiva1 = ""
            ElseIf iyo > 0 And iyo2 = 0 And iyo3 = 0 Then

                txtiva1 = Format(Iva1, "00") & " %"
            ElseIf iyo2 > 0 And iyo = 0 And iyo3 = 0 Then

                txtiva1 = Format(Iva2, "00") & " %"
            ElseIf iyo3 > 0 And iyo = 0 And iyo2 = 0 Then
                txtiva1 = Format(Iva3, "00") & " %"
            Else

                txtiva1 = "Var. %"
            End If


        End If

        lblb1.Text = My_Formati(xtotal1, DecTot, 1)
        lblb2.Text = My_Formati(xtotal2, DecTot, 1)
        lblb3.Text = My_Formati(xtotal3, DecTot, 1)
        lblb4.Text = My_Formati(xtotalp4, DecTot, 1)
        lblex.Text = My_Formati(xtotalex, DecTot, 1)

        lbli1.Text = My_Formati(iyo, DecTot, 1)
        lbli2.Text = My_Formati(iyo2, DecTot, 1)
        lbli3.Text = My_Formati(iyo3, DecTot, 1)



        ' The displayed subtotal adds the discount amounts back, so it shows the amount before
        ' discounts.
        lblSubTotal.Text = My_Formati(subtotales + subtotales_a + TotalDescuentos + TotalDescuentos_a, DecTot, 1)

        Dim FinalPrice1 As Double

        Dim IgtfCuent As Double = 0
        ' The IGTF amount in lblIgtf counts only while the order has rows, so an empty order
        ' totals zero.
        If db1.RowCount > 0 Then
            If IsNumeric(lblIgtf.Text) Then
                IgtfCuent = CDbl(lblIgtf.Text)
            End If
        End If

        ' Total is the subtotals plus tax plus IGTF. Example: bucket 1 at 100.00 with 16% and an
        ' exempt 20.00 give 136.00 before IGTF.
        FinalPrice1 = subtotales + totalivas + subtotales_a + totalivas_a + IgtfCuent

        lblTotalVenta.Text = My_Formati(FinalPrice1, DecTot, 1)
        lblTotalArticulos.Text = TotalArticulos

        LblTotalMain.Text = Mone.ToString() & " " & My_Formati(FinalPrice1, DecTot, 1)
        lblPayFinal.Text = Mone.ToString() & " " & My_Formati(FinalPrice1, DecTot, 1)

        lblPayfinalDiv.Text = ""
        lblTotalMainDiv.Text = ""
        ' When a second currency is active, the same total is shown converted with Monex1's
        ' collection rate. Otherwise those labels stay blank.
        If PvpEnOtraMOneda = True Then
            lblTotalMainDiv.Text = Monex1.ToString() & " " & My_Formati(PriceInDifMoneyDownS(FinalPrice1, DevMonedaValorcambioDeCobroDBL(Monex1.ToString())), DecTot, 1)
            lblPayfinalDiv.Text = Monex1.ToString() & " " & My_Formati(PriceInDifMoneyDownS(FinalPrice1, DevMonedaValorcambioDeCobroDBL(Monex1.ToString())), DecTot, 1)
        End If

        ' Payment is possible only while the order has rows. SumaPagos runs last so that payments
        ' are compared against the new total.
        If db1.RowCount > 0 Then
            Me.TbPay.Enabled = True
        Else
            Me.TbPay.Enabled = False

        End If

        SumaPagos()

    End Sub

    ''' <summary>
    ''' Logs the failed insert under "Ventas" with the type, code, name, quantity, order number and
    ''' VenderSinExiste, then shows a critical message with the same details.
    ''' </summary>
    Private Sub ReportarInicidencia()
        Errores_locales("Ventas", "Error al incluir el " & lbltipe1.Text & " )" & LblCode.Text & " " & lblfind.Text & " x " & txtcant.Text & ")", "Al incluir producto al pedido " & lblPedido.Text & " sinexiste:" & VenderSinExiste)
        MsgBox("¡Ha ocurrido un Error al Incluir el " & lbltipe1.Text & " )" & LblCode.Text & " " & lblfind.Text & " x " & txtcant.Text & ")", MsgBoxStyle.Critical, "Error al procesar")
    End Sub


    ''' <summary>
    ''' Returns False when any db1 row already has this code in column 1 and this type in column 13.
    ''' It returns True otherwise and for an empty code. Example: code "A1" with type 0 already
    ''' present gives False.
    ''' </summary>
    Function ComprobarCodigo(ecod As String, etipol As Int16) As Boolean
        Dim exitcod As Boolean = False
        If ecod = "" Then Return True


        Dim a As Integer
        For a = 0 To db1.Rows.Count - 1
            If db1.Item(1, a).Value = ecod And Val(db1.Item(13, a).Value) = etipol Then
                exitcod = True

            End If
        Next

        If exitcod = True Then

            Return False
        Else

            Return True
        End If


    End Function

    ''' <summary>
    ''' Resets the pseudo price and quantity, then tries the code directly. If that fails, it tries
    ''' it as a pseudo code and uses the code and name that lookup left in LblCode and lblfind to
    ''' find the real product. The pseudo name is appended to the real product's name.
    ''' </summary>
    Friend Function BuscaPorProductos(ByVal Bfind As String) As Boolean
        Dim FindInTable As Boolean = False
        PrecioiPseudo = 0
        CantPseudo = 1
        If FindProductosCodInVentas(Bfind) = False Then
            'BUSCANDO CODIGOS PSEUDOS
            If FindPseudoCodInVentas(Bfind) = True Then
                Dim TextosxCode As String
                Dim TextosxName As String
                TextosxCode = LblCode.Text
                TextosxName = lblfind.Text

                If FindProductosCodInVentas(TextosxCode) = True Then
                    lblfind.Text &= " " & TextosxName
                Else
                    FindInTable = True
                End If
            Else
                FindInTable = True
            End If

        End If

        ' When neither lookup succeeds, the form is cleared, the pseudo values are reset again,
        ' the user is told, and focus returns to the search box.
        If FindInTable = True Then
            LimpiarCtrls()
            TxtSearch.Text = ""
            txtcant.Text = ""

            CantPseudo = 1
            PrecioiPseudo = 0

            MsgBox("¡Codigo No Registrado!", MsgBoxStyle.Exclamation, "Codigo Incorrecto")
            TxtSearch.Focus()

            Return False
        End If
        Return True
    End Function

End Class
