' Looks up a single product or service by code and loads its first matching row into the quote
' form's labels, price list, packaging selector and picture. BuscarPorProductos and
' BuscarPorServicios follow the same path: open the connection with ConectaLe, clear the form with
' LimpiarProdc, run a parameterized query through the shared MyCommand, MyAdapter and MyData, then
' fill the controls and close CoN. Prices are read into the shared iPrecio1 to iPrecio5 fields.
' They are passed through PriceInDifMoneyUPS with the item's rate, and then through
' PriceInDifMoneyDownS when the selected currency differs from Mone. Each function returns True
' only when a row was found and filled without an exception.
Imports System.Web
Imports System.Drawing
Imports ZXing

Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sear1 = 1 matches on the preferencia column; any other value matches on pcode. Returns False
    ''' when the connection cannot be opened, no row matches or any step inside the Try throws.
    ''' </summary>
    Friend Function BuscarPorProductos(ByVal bfind As String, Optional ByVal sear1 As Short = 0) As Boolean
        Dim iread As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            BuscarPorProductos = False
            Exit Function
        End If
        ' Search By Exact refer Code
        Dim CodeWhereX As String = "pcode"
        ' Only one of two fixed literals is put into the SQL text, so the column name never comes
        ' from the caller; the searched value itself goes in as the @bfind parameter.
        If sear1 = 1 Then
            CodeWhereX = "preferencia"
        Else
            CodeWhereX = "pcode"
        End If
        ' Clearing before the query means a code that finds nothing leaves the form blank instead
        ' of showing the previous item.
        LimpiarProdc()
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * FROM productos where " & CodeWhereX & "=@bfind"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            iread = False
            ' Only row 0 is used even if several rows match the code.
            If MyData.Rows.Count > 0 Then
                lblsearch.Text = MyData.Rows(0).Item("pcode").ToString.ToUpper
                lblfind.Text = MyData.Rows(0).Item("pdescribe").ToString.ToUpper
                lbldepartament.Text = MyData.Rows(0).Item("pdepartamento").ToString.ToUpper
                lbltipounidad.Text = MyData.Rows(0).Item("pmedida").ToString
                lblgarantia.Text = MyData.Rows(0).Item("pgarantia").ToString
                lblextrax.Text = MyData.Rows(0).Item("pextras").ToString
                lblutcode.Text = MyData.Rows(0).Item("pintercode").ToString
                ' The tax label uses the row's piva only for a taxpayer who is not flagged SinImp;
                ' both other cases pass 0 to DevTaxNameSTR.
                If IsContribuyente = True Then
                    If SinImp = True Then
                        lblivatipo.Text = DevTaxNameSTR(0)
                    Else
                        lblivatipo.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("piva").ToString))
                    End If
                Else
                    lblivatipo.Text = DevTaxNameSTR(0)
                End If
                ' lblubica picks which stock column is shown: "3" reads pdeposito3, and any value
                ' outside 1 to 10 reads pexiste. Val of non-numeric text gives 0, so that case
                ' also reads pexiste. The unit type from lbltipounidad sets the formatting passed
                ' to My_Formati.
                If Val(lblubica.Text) = 1 Then
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pdeposito1").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                ElseIf Val(lblubica.Text) = 2 Then
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pdeposito2").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                ElseIf Val(lblubica.Text) = 3 Then
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pdeposito3").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                ElseIf Val(lblubica.Text) = 4 Then
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pdeposito4").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                ElseIf Val(lblubica.Text) = 5 Then
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pdeposito5").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                ElseIf Val(lblubica.Text) = 6 Then
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pdeposito6").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                ElseIf Val(lblubica.Text) = 7 Then
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pdeposito7").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                ElseIf Val(lblubica.Text) = 8 Then
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pdeposito8").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                ElseIf Val(lblubica.Text) = 9 Then
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pdeposito9").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                ElseIf Val(lblubica.Text) = 10 Then
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pdeposito10").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                Else
                    lblexiste.Text = My_Formati(MyData.Rows(0).Item("pexiste").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                End If

                lblseriales.Text = MyData.Rows(0).Item("pserialchk").ToString
                lblden.Text = Val(MyData.Rows(0).Item("pden").ToString)

                Dim iAux As Double = 0
                Dim iaux2 As Double = 0

                ' A non-numeric pmaxp2 or pmaxp3 leaves the value at 0. A non-zero value later
                ' keeps price 2 or 3 out of the drop-down list.
                If IsNumeric(MyData.Rows(0).Item("pmaxp2").ToString) Then
                    iAux = MyData.Rows(0).Item("pmaxp2").ToString
                End If

                If IsNumeric(MyData.Rows(0).Item("pmaxp3").ToString) Then
                    iaux2 = MyData.Rows(0).Item("pmaxp3").ToString
                End If
                lblfind8.Text = iAux
                lblfind9.Text = iaux2

                Dim tprodcost As Double = 0
                lblotracambia.Text = Val(MyData.Rows(0).Item("pmoneydif").ToString)

                ' The rate starts from the currency selected by pmoneydif. When SiTasaCambioxprod
                ' is on and the row's ptasac is positive, it is replaced. For example, ptasac = 40
                ' makes iTasxx = 40, while ptasac = 0 keeps the currency's rate.
                Dim iTasxx As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblotracambia.Text)))
                Dim lasxprodx As Double = 0
                If IsNumeric(MyData.Rows(0).Item("ptasac").ToString) Then lasxprodx = MyData.Rows(0).Item("ptasac").ToString
                If SiTasaCambioxprod = True And lasxprodx > 0 Then iTasxx = lasxprodx

                If IsNumeric(MyData.Rows(0).Item("pcosto").ToString) Then tprodcost = MyData.Rows(0).Item("pcosto").ToString
                ' This first cost value in lblcostos is overwritten further down after the
                ' display-currency step.
                tprodcost = PriceInDifMoneyUPS(tprodcost, iTasxx)
                lblcostos.Text = tprodcost
                iPrecio1 = 0
                iPrecio2 = 0
                iPrecio3 = 0
                iPrecio4 = 0
                iPrecio5 = 0
                If IsNumeric(MyData.Rows(0).Item("pventa1").ToString) Then iPrecio1 = MyData.Rows(0).Item("pventa1").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa2").ToString) Then iPrecio2 = MyData.Rows(0).Item("pventa2").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa3").ToString) Then iPrecio3 = MyData.Rows(0).Item("pventa3").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa4").ToString) Then iPrecio4 = MyData.Rows(0).Item("pventa4").ToString
                If IsNumeric(MyData.Rows(0).Item("pventa5").ToString) Then iPrecio5 = MyData.Rows(0).Item("pventa5").ToString
                iPrecio1 = PriceInDifMoneyUPS(iPrecio1, iTasxx)
                iPrecio2 = PriceInDifMoneyUPS(iPrecio2, iTasxx)
                iPrecio3 = PriceInDifMoneyUPS(iPrecio3, iTasxx)
                iPrecio4 = PriceInDifMoneyUPS(iPrecio4, iTasxx)
                iPrecio5 = PriceInDifMoneyUPS(iPrecio5, iTasxx)

                ' tPreciox holds the prices after the rate step but before any display-currency
                ' conversion, so LblPrecioOriginal keeps that value. Index 0 is not used.
                Dim tPreciox(5) As Double
                Dim tPrecioxOriginal As Double = iPrecio1
                tPreciox(1) = iPrecio1
                tPreciox(2) = iPrecio2
                tPreciox(3) = iPrecio3
                tPreciox(4) = iPrecio4
                tPreciox(5) = iPrecio5

                ' When the chosen charge currency is not Mone, every price and the cost go through
                ' PriceInDifMoneyDownS with that currency's rate. The snapshot in tPreciox stays
                ' unchanged.
                If CmbTipoMoneda.Text <> Mone.ToString Then
                    Dim nCambx As Double = DevMonedaValorcambioDeCobroDBL(CmbTipoMoneda.Text)
                    iPrecio1 = PriceInDifMoneyDownS(iPrecio1, nCambx)
                    iPrecio2 = PriceInDifMoneyDownS(iPrecio2, nCambx)
                    iPrecio3 = PriceInDifMoneyDownS(iPrecio3, nCambx)
                    iPrecio4 = PriceInDifMoneyDownS(iPrecio4, nCambx)
                    iPrecio5 = PriceInDifMoneyDownS(iPrecio5, nCambx)
                    tprodcost = PriceInDifMoneyDownS(tprodcost, nCambx)
                End If

                ' Up to four prices are offered, and only those above zero; price 5 is read and
                ' converted but never listed.
                txtprecio.Items.Clear()
                If iPrecio1 > 0 Then txtprecio.Items.Add(My_Formati(iPrecio1, DecTot, 1))
                ' With pmaxp2 = 5, iAux = 5 and price 2 is left out of the list, although the
                ' default-price rules below can still put it in the text.
                If (iPrecio2 > 0) And (iAux = 0) Then txtprecio.Items.Add(My_Formati(iPrecio2, DecTot, 1))
                If (iPrecio3 > 0) And (iaux2 = 0) Then txtprecio.Items.Add(My_Formati(iPrecio3, DecTot, 1))
                If iPrecio4 > 0 Then txtprecio.Items.Add(My_Formati(iPrecio4, DecTot, 1))
                ' The default price is chosen in this order: price 1, then price 2 when PredBs2 is
                ' set and price 2 is positive, then the PrecioiPseudo choice when both CantPseudo
                ' and PrecioiPseudo are positive. The last rule that applies wins, and
                ' LblPrecioOriginal follows the same choice.
                txtprecio.Text = My_Formati(iPrecio1, DecTot, 1)
                tPrecioxOriginal = tPreciox(1)
                If (PredBs2 = True) And (iPrecio2 > 0) Then
                    txtprecio.Text = My_Formati(iPrecio2, DecTot, 1)
                    tPrecioxOriginal = tPreciox(2)
                End If
                ' PrecioiPseudo values 2, 3 and 4 pick that price; any other positive value falls
                ' back to price 1.
                If (CantPseudo > 0) And (PrecioiPseudo > 0) Then
                    If PrecioiPseudo = 2 Then
                        txtprecio.Text = My_Formati(iPrecio2, DecTot, 1)
                        tPrecioxOriginal = tPreciox(2)
                    ElseIf PrecioiPseudo = 3 Then
                        txtprecio.Text = My_Formati(iPrecio3, DecTot, 1)
                        tPrecioxOriginal = tPreciox(3)
                    ElseIf PrecioiPseudo = 4 Then
                        txtprecio.Text = My_Formati(iPrecio4, DecTot, 1)
                        tPrecioxOriginal = tPreciox(4)
                    Else
                        txtprecio.Text = My_Formati(iPrecio1, DecTot, 1)
                        tPrecioxOriginal = tPreciox(1)
                    End If
                End If

                ' Here the cost shown becomes the value after any display-currency conversion,
                ' replacing the one set earlier.
                lblcostos.Text = tprodcost
                LblPrecioOriginal.Text = tPrecioxOriginal

                ' The Tag keeps the default price text exactly as it was first filled in.
                txtprecio.Tag = txtprecio.Text
                lblqtyempaque.Text = Reemplazardecimales(MyData.Rows(0).Item("pempaque").ToString)
                cmbempaque.Items.Clear()
                ' CDbl throws on empty or non-numeric text. That exception is caught by the outer
                ' handler, so the function then returns False even though some fields are already
                ' filled. A pack size above 1 lets the user choose between the unit measure and
                ' pmedempaque; otherwise only the unit is offered, the selector is disabled and
                ' the pack quantity is set to 0.
                If CDbl(lblqtyempaque.Text) > 1 Then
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
                ' Discount and commission are formatted with two decimals when numeric, and set to
                ' 0 otherwise.
                If IsNumeric(MyData.Rows(0).Item("pdescuenta").ToString) Then
                    lbldcto_prod.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdescuenta").ToString, 2, 0))
                Else
                    lbldcto_prod.Text = 0
                End If
                If IsNumeric(MyData.Rows(0).Item("pcomision").ToString) Then
                    lblcom_prod.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pcomision").ToString, 2, 0))
                Else
                    lblcom_prod.Text = 0
                End If
                lbllote.Text = Val(MyData.Rows(0).Item("ploteis").ToString)
                lbltallas.Text = Val(MyData.Rows(0).Item("ptallais").ToString)
                lblcolores.Text = Val(MyData.Rows(0).Item("pcoloris").ToString)
                lblnlote.Text = ""
                lblfechalote.Text = ""
                lbllatalla.Text = ""
                lblelcolor.Text = ""
                lblrestinge.Text = Val(MyData.Rows(0).Item("prestinge").ToString)
                lblmaxrestinge.Text = Val(MyData.Rows(0).Item("prestinmax").ToString)
                LblVendeSinex.Text = Val(MyData.Rows(0).Item("pwneg").ToString)
                ' The restriction text is only written when prestinge is 1. LimpiarProdc has
                ' already emptied it, so unrestricted items show nothing.
                If Val(lblrestinge.Text) = 1 Then
                    lblrestringir.Text = "Producto Restringido a (" & lblmaxrestinge.Text & ") por Factura"
                End If

                lbllitros.Text = Reemplazardecimales(MyData.Rows(0).Item("plitros").ToString)
                lblgrados.Text = Val(MyData.Rows(0).Item("pgrados").ToString)
                lblespecie.Text = MyData.Rows(0).Item("pespecie").ToString
                ' The picture is loaded from the company Data folder under the product code with a
                ' .jpg extension. Its own Try keeps a missing or unreadable image from failing the
                ' whole lookup.
                Try
                    pbpicture.Image = ReturnImage(lblsearch.Text, RutaMain.ToString & EmpFolder & "Data\", ".jpg")
                Catch ex As Exception
                    pbpicture.Image = Nothing
                End Try
                ' Storing the search text in the Tag records which entry produced the loaded item.
                txtsearch.Tag = txtsearch.Text
                iread = True
            End If
            ' The connection is closed on both the success and the exception path before the
            ' result is set.
            CN_Close(CoN)
            BuscarPorProductos = iread
        Catch ex As Exception
            CN_Close(CoN)
            BuscarPorProductos = False
        End Try
    End Function
    ''' <summary>
    ''' Resets every field the lookups fill. Numeric labels get 0 rather than empty text, so later
    ''' Val or CDbl reads see a number.
    ''' </summary>
    Public Sub LimpiarProdc()
        lblsearch.Text = ""
        lblfind.Text = ""
        lbldepartament.Text = ""
        lbltipounidad.Text = ""
        lblexiste.Text = ""
        lblivatipo.Text = ""
        lblcostos.Text = "0"
        pbpicture.Image = Nothing
        cmbempaque.Items.Clear()
        cmbempaque.Text = ""
        txtprecio.Items.Clear()
        txtprecio.Text = ""
        lblotracambia.Text = 0
        iPrecio1 = 0
        iPrecio2 = 0
        iPrecio3 = 0
        iPrecio4 = 0
        lblfind8.Text = 0
        lblfind9.Text = 0
        lblseriales.Text = 0
        lblden.Text = 0
        lbldcto_prod.Text = 0
        lblcom_prod.Text = 0
        lblrestinge.Text = 0
        lblmaxrestinge.Text = 0
        lbllote.Text = 0
        lbltallas.Text = 0
        lblcolores.Text = 0
        lblnlote.Text = ""
        lblfechalote.Text = ""
        lbllatalla.Text = ""
        lblelcolor.Text = ""
        lblutcode.Text = ""
        lblrestringir.Text = ""
        LblVendeSinex.Text = 0
        lbllitros.Text = 0
        lblgrados.Text = 0
        lblespecie.Text = ""
    End Sub
    ''' <summary>
    ''' Works like BuscarPorProductos but reads the servicios table by scode only, with four prices
    ''' and no stock, packaging or special-price logic. If the connection fails, Exit Function
    ''' returns the Boolean default, False.
    ''' </summary>
    Friend Function BuscarPorServicios(ByVal bfind As String) As Boolean
        Dim iRead As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If
        ' Search By Exact refer Code
        LimpiarProdc()
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The column list is explicit, so only these fields exist in MyData; the code below must
        ' not read any other column.
        MyCommand.CommandText = "select scode, sdescribe, sdepartamento, sgarantia, sextras, scosto, sventa1, sporc1, sventa2, sporc2, sventa3, sporc3, sventa4, sporc4, smedida, siva, sserialchk, semptychk, ssalidasx, stotalsalidas, sfechav, sdescuenta, scomision,smoneydif,stasac FROM servicios where scode =@bfind "
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            iRead = False
            If MyData.Rows.Count > 0 Then
                lblsearch.Text = MyData.Rows(0).Item("scode").ToString.ToUpper
                lblfind.Text = MyData.Rows(0).Item("sdescribe").ToString
                lbldepartament.Text = MyData.Rows(0).Item("sdepartamento").ToString
                lbltipounidad.Text = MyData.Rows(0).Item("smedida").ToString
                lblgarantia.Text = MyData.Rows(0).Item("sgarantia").ToString
                lblextrax.Text = MyData.Rows(0).Item("sextras").ToString
                If IsContribuyente = True Then
                    If SinImp = True Then
                        lblivatipo.Text = DevTaxNameSTR(0)
                    Else
                        lblivatipo.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("siva").ToString))
                    End If
                Else
                    lblivatipo.Text = DevTaxNameSTR(0)
                End If
                ' Services have no stock, so the existence label is fixed at 0.
                lblexiste.Text = 0
                lblcostos.Text = Reemplazardecimales(MyData.Rows(0).Item("scosto").ToString)
                lblotracambia.Text = Val(MyData.Rows(0).Item("smoneydif").ToString)
                lblmsellerint.Text = Val(MyData.Rows(0).Item("semptychk").ToString)
                Dim tProdCostoTaxs As Double = 0
                If IsNumeric(MyData.Rows(0).Item("scosto").ToString) Then tProdCostoTaxs = MyData.Rows(0).Item("scosto").ToString
                ' The rate rule matches the product lookup: the currency from smoneydif, replaced
                ' by stasac when SiTasaCambioxprod is on and stasac is positive.
                Dim iTasxx As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblotracambia.Text)))
                Dim lasxprodx As Double = 0
                If IsNumeric(MyData.Rows(0).Item("stasac").ToString) Then lasxprodx = MyData.Rows(0).Item("stasac").ToString
                If SiTasaCambioxprod = True And lasxprodx > 0 Then iTasxx = lasxprodx
                ' lblcostos is written three times: the raw text, then the rate-converted cost,
                ' then the value after any display-currency conversion. Only the last assignment
                ' remains.
                lblcostos.Text = PriceInDifMoneyUPS(tProdCostoTaxs, iTasxx)
                iPrecio1 = 0
                iPrecio2 = 0
                iPrecio3 = 0
                iPrecio4 = 0
                iPrecio5 = 0
                If IsNumeric(MyData.Rows(0).Item("sventa1").ToString) Then iPrecio1 = MyData.Rows(0).Item("sventa1").ToString
                If IsNumeric(MyData.Rows(0).Item("sventa2").ToString) Then iPrecio2 = MyData.Rows(0).Item("sventa2").ToString
                If IsNumeric(MyData.Rows(0).Item("sventa3").ToString) Then iPrecio3 = MyData.Rows(0).Item("sventa3").ToString
                If IsNumeric(MyData.Rows(0).Item("sventa4").ToString) Then iPrecio4 = MyData.Rows(0).Item("sventa4").ToString

                iPrecio1 = PriceInDifMoneyUPS(iPrecio1, iTasxx)
                iPrecio2 = PriceInDifMoneyUPS(iPrecio2, iTasxx)
                iPrecio3 = PriceInDifMoneyUPS(iPrecio3, iTasxx)
                iPrecio4 = PriceInDifMoneyUPS(iPrecio4, iTasxx)
                ' As with products, tPreciox keeps the prices before display conversion for
                ' LblPrecioOriginal. tPreciox(5) is always 0 here.
                Dim tPreciox(5) As Double
                Dim tPrecioxOriginal As Double = iPrecio1
                tPreciox(1) = iPrecio1
                tPreciox(2) = iPrecio2
                tPreciox(3) = iPrecio3
                tPreciox(4) = iPrecio4
                tPreciox(5) = iPrecio5

                ' Only the four service prices and the cost are converted to the selected charge
                ' currency.
                If CmbTipoMoneda.Text <> Mone.ToString Then
                    Dim nCambx As Double = DevMonedaValorcambioDeCobroDBL(CmbTipoMoneda.Text)
                    iPrecio1 = PriceInDifMoneyDownS(iPrecio1, nCambx)
                    iPrecio2 = PriceInDifMoneyDownS(iPrecio2, nCambx)
                    iPrecio3 = PriceInDifMoneyDownS(iPrecio3, nCambx)
                    iPrecio4 = PriceInDifMoneyDownS(iPrecio4, nCambx)
                    tProdCostoTaxs = PriceInDifMoneyDownS(tProdCostoTaxs, nCambx)
                End If

                ' Unlike products, every positive price among the four is listed, with no limit
                ' from pmaxp2 or pmaxp3.
                txtprecio.Items.Clear()
                If iPrecio1 > 0 Then txtprecio.Items.Add(My_Formati(iPrecio1, DecTot, 1))
                If iPrecio2 > 0 Then txtprecio.Items.Add(My_Formati(iPrecio2, DecTot, 1))
                If iPrecio3 > 0 Then txtprecio.Items.Add(My_Formati(iPrecio3, DecTot, 1))
                If iPrecio4 > 0 Then txtprecio.Items.Add(My_Formati(iPrecio4, DecTot, 1))
                txtprecio.Text = My_Formati(iPrecio1, DecTot, 1)
                tPrecioxOriginal = tPreciox(1)
                ' Services use only the PredBs2 rule for the default price; there is no
                ' PrecioiPseudo override.
                If (PredBs2 = True) And (iPrecio2 > 0) Then
                    txtprecio.Text = My_Formati(iPrecio2, DecTot, 1)
                    tPrecioxOriginal = tPreciox(2)
                End If

                lblcostos.Text = tProdCostoTaxs
                LblPrecioOriginal.Text = tPrecioxOriginal

                If IsNumeric(MyData.Rows(0).Item("sdescuenta").ToString) Then
                    lbldcto_prod.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("sdescuenta").ToString, 2, 0))
                Else
                    lbldcto_prod.Text = 0
                End If
                If IsNumeric(MyData.Rows(0).Item("scomision").ToString) Then
                    lblcom_prod.Text = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("scomision").ToString, 2, 0))
                Else
                    lblcom_prod.Text = 0
                End If
                ' Lot, size, colour and volume fields are reset to neutral values because a
                ' service row has none of them.
                lbllote.Text = 0
                lbltallas.Text = 0
                lblnlote.Text = ""
                lblfechalote.Text = ""
                lbllatalla.Text = ""
                lblelcolor.Text = ""
                lbllitros.Text = 0
                lblgrados.Text = 0
                lblespecie.Text = ""
                txtsearch.Tag = txtsearch.Text
                ' Focus moves to the quantity box only after a row was loaded; a failed lookup
                ' leaves focus where it was.
                txtcant.Focus()
                iRead = True
            End If
            ' The connection is closed whether a row was found or not; the return value tells
            ' callers which case happened.
            CN_Close(CoN)
            BuscarPorServicios = iRead
        Catch ex As Exception
            CN_Close(CoN)
            BuscarPorServicios = False
        End Try
    End Function

End Class
