' Looks up and shows the price of a typed or scanned code. The mode in sepul sends an Enter in
' txtsearch to a product, service, weighed-label, numbered-ticket or QR-ticket lookup. Each lookup
' opens a connection through ConectaLe and queries through the shared MyCommand, MyAdapter and
' MyData with one @codbuscar parameter. It fills the labels with gross, net, tax and
' other-currency prices, closes the connection and starts Timer1, whose tick wipes the display
' through UnClear. The weight and ticket lookups call BuscarProductos and read the unit price back
' from lblpvp.Text, so they depend on what FindProducto writes there. Timer2 keeps the clock and
' exchange rates fresh and hands the screen to an image slideshow driven by Timer4 and tFadeOut.
' Price tier, mode, currency swap, color and the advertising flag are restored from a local file
' at load and saved on closing.
Imports System.Data.Common

Public Class PriceConsulter
    ''' <summary>
    ''' Lookup mode: 1 service, 2 weighed label, 3 numbered ticket, 4 product then weighed label, 5
    ''' QR ticket; 0 or any other value is a plain product lookup. It also picks the UnClear prompt
    ''' and the ErModelo caption, and Local_Cierra saves it.
    ''' </summary>
    Private sepul As Integer = 0
    ''' <summary>
    ''' Counts Timer2 ticks between exchange-rate reloads; Timer2_Tick resets it after each reload,
    ''' and Timer1_Tick resets it when the display is cleared.
    ''' </summary>
    Private lcosa As Integer = 0
    ''' <summary>
    ''' Counts Timer2 ticks while advertising is on; the slideshow starts when it reaches 2. Every
    ''' Enter in txtsearch resets it, so a lookup postpones the slideshow.
    ''' </summary>
    Private iniciaimgen As Integer = 0
    ''' <summary>
    ''' Tries the code as a product code first. If no product matches, it tries the pseudo-code
    ''' table, which puts the main code in lblcodigo and an extra description in lbldetalle. It then
    ''' looks up that main code and appends the extra text. For example, a pseudo code mapped to
    ''' main code P with extra text "caja" shows P's description followed by " caja". Returns True
    ''' only when a product was displayed.
    ''' </summary>
    Private Function BuscarProductos(Bfind As String) As Boolean
        Dim retval As Boolean = False
        ' Reset before each search so a tier picked up by an earlier pseudo-code match cannot
        ' change the price tier of a plain product lookup.
        PrecioiPseudo = 0
        CantPseudo = 1
        If FindProducto(Bfind) Then
            retval = True
        Else
            If FindPseudoCodProductos(Bfind) Then
                ' Both labels are read before the second FindProducto call, because that call
                ' overwrites them with the main product's data.
                Dim lacodemain As String = lblcodigo.Text
                Dim ladescripex As String = lbldetalle.Text
                If FindProducto(lacodemain) Then
                    lbldetalle.Text += " " & ladescripex
                    retval = True
                End If
            End If
        End If
        Return retval
    End Function

    ''' <summary>
    ''' Filled from the matching pseudoprod row. FindProducto uses PrecioiPseudo as a price tier (2
    ''' to 4) when both values are above zero; CantPseudo takes part only in that test.
    ''' </summary>
    Dim PrecioiPseudo As Short = 0, CantPseudo As Double = 1

    Private Sub PonerParametroCodigo(valor As String)
        Dim prm = MyCommand.CreateParameter()
        prm.ParameterName = "@codbuscar"
        prm.Value = valor
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.Add(prm)
    End Sub

    ''' <summary>
    ''' Empty input returns False without opening a connection. When a row matches, the main code,
    ''' extra description, tier and quantity come from the first row only. The connection is closed
    ''' on success, on no match and on exception alike.
    ''' </summary>
    Private Function FindPseudoCodProductos(Bfind As String) As Boolean
        Dim retval As Boolean
        If Bfind = "" Then
            Return False
        End If
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pseudoprod where pcodeasoc=@codbuscar"
        PonerParametroCodigo(Bfind)
        MyAdapter.SelectCommand = MyCommand
        Try

            MyAdapter.Fill(MyData)
            Dim ZOro = False
            If MyData.Rows.Count > 0 Then
                lblcodigo.Text = MyData.Rows(0).Item("pcodemain").ToString
                lbldetalle.Text = MyData.Rows(0).Item("pdescribeextra").ToString
                ' Val turns a non-numeric priceunit into 0, which means no tier override. A value
                ' outside the Short range throws, and the catch returns False.
                PrecioiPseudo = CShort(Val(MyData.Rows(0).Item("priceunit").ToString))
                ' CDbl throws on an empty or non-numeric pqtyby, and the catch then turns the
                ' whole match into False. lblcodigo, lbldetalle and PrecioiPseudo keep the values
                ' already written above.
                CantPseudo = CDbl(MyData.Rows(0).Item("pqtyby").ToString)
                ZOro = True
            End If
            CN_Close(CoN)
            retval = ZOro
        Catch ex As Exception
            CN_Close(CoN)

            Return False
        End Try
        Return retval

    End Function

    ''' <summary>
    ''' Main product lookup. It picks the price tier, splits or adds tax, converts to the product's
    ''' currency, fills every price label and shows the product image. It returns True when the code
    ''' was found. When no row matches, and on any exception, it closes the connection, clears the
    ''' display through UnClear and returns False.
    ''' </summary>
    Private Function FindProducto(bfind As String) As Boolean
        ' Apostrophes are removed. The stripped value goes to the query parameter, and
        ' Showpicture2 also uses it as the image file name.
        bfind = Replace(bfind, "'", "")
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim retval As Boolean = False
        MyCommand.CommandText = "select pcode, preferencia, pdescribe, pdepartamento, pgarantia, pextras, pventa1, pventa2, pventa3, pventa4, pmaxp2, pmaxp3, pmedida, piva, pexiste, pcosto, pextras, pserialchk, pmoneydif,ptasac FROM productos where pcode =@codbuscar;"
        PonerParametroCodigo(bfind)
        Try
            Dim MoneRef As String = Mone.ToString
            Dim Prixe As String = Monex1.ToString
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then

                Label2.Text = "Referencia"
                lblmode.Text = ErModelo(sepul)

                lblcodigo.Text = MyData.Rows(0).Item("pcode").ToString
                lblref.Text = MyData.Rows(0).Item("preferencia").ToString
                lbldetalle.Text = MyData.Rows(0).Item("pdescribe").ToString
                lblmed.Text = MyData.Rows(0).Item("pmedida").ToString
                lblgarantia.Text = MyData.Rows(0).Item("pgarantia").ToString
                ' Currency index of the product; Val makes a blank or non-numeric value 0 before
                ' DevMonedaSTR maps it.
                Dim Monedadif As Integer = CInt(Val(MyData.Rows(0).Item("pmoneydif").ToString))
                ' pventa1 is the default price; the steps below may replace it with another tier.
                Dim mprix As Double = Reemplazardecimales(MyData.Rows(0).Item("pventa1").ToString)
                Dim mpSiniva As Double = 0
                Dim ivaesp As Double = 0
                ' Tier precedence: a positive pventa2 under PredBs2 comes first, then the menu
                ' tier nprecio 2 to 4, then a pseudo-code tier. The last one set wins. Example:
                ' PredBs2 on, pventa2 50, nprecio 3 and pventa3 45 with no pseudo tier gives 45.
                ' Because And evaluates both sides, pventa2 is parsed even with PredBs2 off, and a
                ' non-numeric pventa2 sends the lookup into the catch.
                If PredBs2 And CDbl(MyData.Rows(0).Item("pventa2").ToString) > 0 Then mprix = CDbl(MyData.Rows(0).Item("pventa2").ToString)
                If nprecio = 2 Then
                    mprix = CDbl(MyData.Rows(0).Item("pventa2").ToString)
                ElseIf nprecio = 3 Then
                    mprix = CDbl(MyData.Rows(0).Item("pventa3").ToString)
                ElseIf nprecio = 4 Then
                    mprix = CDbl(MyData.Rows(0).Item("pventa4").ToString)
                End If
                ' Only pseudo tiers 2, 3 and 4 change the price; tier 1 or any other value keeps
                ' the price chosen above.
                If CantPseudo > 0 And PrecioiPseudo > 0 Then
                    If PrecioiPseudo = 2 Then
                        mprix = CDbl(MyData.Rows(0).Item("pventa2").ToString)
                    ElseIf PrecioiPseudo = 3 Then
                        mprix = CDbl(MyData.Rows(0).Item("pventa3").ToString)
                    ElseIf PrecioiPseudo = 4 Then
                        mprix = CDbl(MyData.Rows(0).Item("pventa4").ToString)
                    End If
                End If
                ' piva holds a tax index. It is turned into a tax name shown in lbleiva, and that
                ' name into the numeric rate ivat.
                lbleiva.Text = DevTaxNameSTR(CInt(Val(MyData.Rows(0).Item("piva").ToString)))
                Dim ivat As Double = DevTaxNowValorDbl(lbleiva.Text)
                Dim mpriIva As Double = mprix
                ' When YesIva is on, the stored price already includes tax and is split into net
                ' and tax. Otherwise the stored price is net and tax is added: 100 at 16 gives tax
                ' 16 and gross 116. Both branches leave mpSiniva net, ivaesp tax and mpriIva
                ' gross. My_Formati is called with 0 where the result feeds arithmetic and with 1
                ' where it is written to a label.
                If YesIva Then
                    ' The tax factor is built from text. Rate 16 formats as "16.00", and with its
                    ' separator removed gives "1.1600", so the factor is 1.16. Rate 8 gives 1.08,
                    ' rate 12.5 gives 1.125 and rate 0 gives 1. This holds only for rates below 100.
                    ' Example: 116 at 16 splits into 100 net and 16 tax.
                    mpSiniva = My_Formati(mprix / Val("1." & Replace(Replace(Format(ivat, "00.00"), ",", ""), ".", "")), DecTot, 0)
                    ' Tax is taken from the already rounded net figure, not from gross minus net,
                    ' so the two can differ from the gross by a rounding step.
                    ivaesp = My_Formati(mpSiniva * Format(ivat, "00.00") / 100, DecTot, 0)
                Else
                    mpSiniva = My_Formati(mprix, DecTot, 0)
                    ivaesp = My_Formati(mpSiniva * Format(ivat, "00.00") / 100, DecTot, 0)
                    mpriIva = My_Formati(mpSiniva * Val("1." & Replace(Replace(Format(ivat, "00.00"), ",", ""), ".", "")), DecTot, 0)
                End If
                ' The exchange rate comes from the product's currency. When SiTasaCambioxprod is
                ' on and the row carries a positive ptasac, that per-product rate replaces it.
                Dim tasacambioProd As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Monedadif))
                Dim TasacambioXprodx As Double = Reemplazardecimales(MyData.Rows(0).Item("ptasac").ToString)
                If SiTasaCambioxprod And TasacambioXprodx > 0 Then tasacambioProd = TasacambioXprodx

                ' Gross, net and tax are converted with the same rate so the breakdown stays in
                ' step with the gross figure.
                mpriIva = PriceInDifMoneyUPS(mpriIva, tasacambioProd)
                mpSiniva = PriceInDifMoneyUPS(mpSiniva, tasacambioProd)
                ivaesp = PriceInDifMoneyUPS(ivaesp, tasacambioProd)

                Dim MoneRefS As String = Mone.ToString
                Dim PrixeS As String = Monex1.ToString
                ' The title says tax is included only when the rate is nonzero and IsContribuyente
                ' is set.
                If ivat = 0 Or Not IsContribuyente Then
                    lbltitulodeprice.Text = "Precio " & lblmonedamain.Text
                Else
                    lbltitulodeprice.Text = "Precio con " & IVApais.ToString & " Incluido " & lblmonedamain.Text
                End If

                Label5.Text = "B.I. " & IVApais.ToString & " " & lblmonedamain.Text
                Label7.Text = IVApais.ToString & " " & ivat & " " & lblmonedamain.Text
                ' For tax codes 5 and 0 the caption shows the tax name alone, without the numeric
                ' rate built just above.
                If lbleiva.Text = DevTaxNameSTR(5) Then
                    Label7.Text = DevTaxNameSTR(5) & " " & lblmonedamain.Text
                ElseIf lbleiva.Text = DevTaxNameSTR(0) Then
                    Label7.Text = DevTaxNameSTR(0) & " " & lblmonedamain.Text
                End If
                ' lblpvp.Text is written here and later parsed back with CDbl by the weight and
                ' ticket lookups, so it must stay a number readable in the current culture.
                lblpvp.Text = My_Formati(mpriIva, DecTot, 1)
                Lblp1.Text = "Precio en " & lblmonedasecond.Text
                Lblp2.Text = "Precio en " & Monex2.ToString

                ' The other-currency figures come from the gross, net and tax values through the
                ' charge rates of Monex1 and Monex2.
                Dim precioPartxd As Double = PriceInDifMoneyDownS(mpriIva, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Dim precioPartxd2 As Double = PriceInDifMoneyDownS(mpriIva, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
                Dim ivapricexd As Double = PriceInDifMoneyDownS(mpSiniva, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Dim ivapricexd2 As Double = PriceInDifMoneyDownS(ivaesp, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))

                Lblotr1.Text = My_Formati(precioPartxd, DecTot, 1)
                LblOtr2.Text = My_Formati(precioPartxd2, DecTot, 1)
                lblsiniva.Text = My_Formati(mpSiniva, DecTot, 1)
                lbliva.Text = My_Formati(ivaesp, DecTot, 1)

                ' When main and secondary currencies are swapped, lblpvp shows the Monex1 price
                ' and Lblotr1 the base-currency price, and net and tax are shown in Monex1. The
                ' weight and ticket lookups then multiply the Monex1 figure.
                If PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.CheckState = CheckState.Checked Then
                    lblpvp.Text = My_Formati(precioPartxd, DecTot, 1)
                    Lblotr1.Text = My_Formati(mpriIva, DecTot, 1)
                    LblOtr2.Text = My_Formati(precioPartxd2, DecTot, 1)
                    lblsiniva.Text = My_Formati(ivapricexd, DecTot, 1)
                    lbliva.Text = My_Formati(ivapricexd2, DecTot, 1)
                End If
                ' Tax code 0 hides the net and tax breakdown.
                If lbleiva.Text = DevTaxNameSTR(0) Then
                    lblsiniva.Text = ""
                    lbliva.Text = ""
                End If

                ' The result is shown until Timer1's next tick clears it.
                Timer1.Start()
                Showpicture2(bfind)
                retval = True
            Else
                ' No matching product: the display goes back to the prompt for the current mode.
                UnClear()
                retval = False
            End If
            CN_Close(CoN)
            Return retval
        Catch ex As Exception
            CN_Close(CoN)
            UnClear()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only for country code 862 and a positive amount: the value is multiplied by 1,000,000 and
    ''' labelled, so 2.5 becomes 2,500,000 formatted with DecTot decimals. In every other case it
    ''' returns an empty string.
    ''' </summary>
    Private Function DevLocalCambioFormat(nlongi As Double) As String
        Dim resultz As String = ""
        If MyCodeCountry = 862 Then
            If nlongi > 0 Then
                Dim nTotal As Double = nlongi * 1000000
                resultz = "Precio antes Reconverión Bs. " & My_Formati(nTotal, DecTot, 1)
            End If
        End If
        Return resultz
    End Function
    ''' <summary>
    ''' Same display pipeline as FindProducto, run against the servicios table with s-prefixed
    ''' columns. It has no reference field, no pseudo-code tier and no return value; a missing code
    ''' or any exception just clears the display.
    ''' </summary>
    Public Sub LocalFindServicio(bfind As String)
        bfind = Replace(bfind, "'", "")
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode, sdescribe, sdepartamento, sgarantia, sextras,sventa1, sventa2, sventa3, sventa4, smedida, siva, smoneydif,stasac FROM servicios where scode =@codbuscar;"
        PonerParametroCodigo(bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then

                Label2.Text = "Referencia"
                lblmode.Text = ErModelo(sepul)

                lblcodigo.Text = MyData.Rows(0).Item("scode").ToString
                ' Services carry no reference, so the label from a previous product is cleared.
                lblref.Text = ""
                lbldetalle.Text = MyData.Rows(0).Item("sdescribe").ToString
                lblmed.Text = MyData.Rows(0).Item("smedida").ToString
                lblgarantia.Text = MyData.Rows(0).Item("sgarantia").ToString
                Dim Monedadif As Integer = CInt(Val(MyData.Rows(0).Item("smoneydif").ToString))
                Dim mprix As Double = Reemplazardecimales(MyData.Rows(0).Item("sventa1").ToString)
                Dim mpSiniva As Double = 0
                Dim ivaesp As Double = 0
                ' Same precedence as for products: a positive sventa2 under PredBs2, then menu
                ' tiers 2 to 4 override.
                If PredBs2 And CDbl(MyData.Rows(0).Item("sventa2").ToString) > 0 Then mprix = CDbl(MyData.Rows(0).Item("sventa2").ToString)
                If nprecio = 2 Then
                    mprix = CDbl(MyData.Rows(0).Item("sventa2").ToString)
                ElseIf nprecio = 3 Then
                    mprix = CDbl(MyData.Rows(0).Item("sventa3").ToString)
                ElseIf nprecio = 4 Then
                    mprix = CDbl(MyData.Rows(0).Item("sventa4").ToString)
                End If
                lbleiva.Text = DevTaxNameSTR(CInt(Val(MyData.Rows(0).Item("siva").ToString)))
                Dim ivat As Double = DevTaxNowValorDbl(lbleiva.Text)
                Dim mpriIva As Double = mprix
                ' Same tax split or addition as in FindProducto, applied to the service price.
                If YesIva Then
                    mpSiniva = My_Formati(mprix / Val("1." & Replace(Replace(Format(ivat, "00.00"), ",", ""), ".", "")), DecTot, 0)
                    ivaesp = My_Formati(mpSiniva * Format(ivat, "00.00") / 100, DecTot, 0)
                Else
                    mpSiniva = My_Formati(mprix, DecTot, 0)
                    ivaesp = My_Formati(mpSiniva * Format(ivat, "00.00") / 100, DecTot, 0)
                    mpriIva = My_Formati(mpSiniva * Val("1." & Replace(Replace(Format(ivat, "00.00"), ",", ""), ".", "")), DecTot, 0)
                End If
                ' The currency and per-service rate override work as in FindProducto, using
                ' smoneydif and stasac.
                Dim tasacambioProd As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(Monedadif))
                Dim TasacambioXprodx As Double = Reemplazardecimales(MyData.Rows(0).Item("stasac").ToString)
                If SiTasaCambioxprod And TasacambioXprodx > 0 Then tasacambioProd = TasacambioXprodx

                mpriIva = PriceInDifMoneyUPS(mpriIva, tasacambioProd)
                mpSiniva = PriceInDifMoneyUPS(mpSiniva, tasacambioProd)
                ivaesp = PriceInDifMoneyUPS(ivaesp, tasacambioProd)

                Dim MoneRefS As String = Mone.ToString
                Dim PrixeS As String = Monex1.ToString
                If ivat = 0 Or Not IsContribuyente Then
                    lbltitulodeprice.Text = "Precio " & lblmonedamain.Text
                Else
                    lbltitulodeprice.Text = "Precio con " & IVApais.ToString & " Incluido " & lblmonedamain.Text
                End If

                Label5.Text = "B.I. " & IVApais.ToString & " " & lblmonedamain.Text
                Label7.Text = IVApais.ToString & " " & ivat & " " & lblmonedamain.Text
                If lbleiva.Text = DevTaxNameSTR(5) Then
                    Label7.Text = DevTaxNameSTR(5) & " " & lblmonedamain.Text
                ElseIf lbleiva.Text = DevTaxNameSTR(0) Then
                    Label7.Text = DevTaxNameSTR(0) & " " & lblmonedamain.Text
                End If
                lblpvp.Text = My_Formati(mpriIva, DecTot, 1)
                Lblp1.Text = "Precio en " & lblmonedasecond.Text
                Lblp2.Text = "Precio en " & Monex2.ToString

                Dim precioPartxd As Double = PriceInDifMoneyDownS(mpriIva, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Dim precioPartxd2 As Double = PriceInDifMoneyDownS(mpriIva, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
                Dim ivapricexd As Double = PriceInDifMoneyDownS(mpSiniva, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Dim ivapricexd2 As Double = PriceInDifMoneyDownS(ivaesp, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))

                Lblotr1.Text = My_Formati(precioPartxd, DecTot, 1)
                LblOtr2.Text = My_Formati(precioPartxd2, DecTot, 1)
                lblsiniva.Text = My_Formati(mpSiniva, DecTot, 1)
                lbliva.Text = My_Formati(ivaesp, DecTot, 1)

                If PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.CheckState = CheckState.Checked Then
                    lblpvp.Text = My_Formati(precioPartxd, DecTot, 1)
                    Lblotr1.Text = My_Formati(mpriIva, DecTot, 1)
                    LblOtr2.Text = My_Formati(precioPartxd2, DecTot, 1)
                    lblsiniva.Text = My_Formati(ivapricexd, DecTot, 1)
                    lbliva.Text = My_Formati(ivapricexd2, DecTot, 1)
                End If
                If lbleiva.Text = DevTaxNameSTR(0) Then
                    lblsiniva.Text = ""
                    lbliva.Text = ""
                End If

                Timer1.Start()

                Timer1.Start()
                ' A service image is looked up by the service code in the same Data folder as
                ' product images.
                Showpicture2(bfind)

            Else
                UnClear()
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            UnClear()
        End Try
    End Sub
    ''' <summary>
    ''' Reads a weighed-label barcode. The code and the weight are cut from configured positions,
    ''' the product is found through BuscarProductos, and its gross price and both other-currency
    ''' prices are multiplied by the weight. Example: unit price 10 and weight text "01250" give
    ''' 1.25 and a total of 12.5.
    ''' </summary>
    Public Sub LocalFindCodigoPeso(bfind As String)
        Dim codefind As String
        ' Assigning 0 to a String stores "0"; the value is replaced by Mid before use.
        Dim pesofind As String = 0
        ' Mid takes a 1-based start and a length, so codiDesde and PesoDesde are start positions
        ' and CodiHasta and PesoHasta are lengths.
        codefind = Mid(bfind, codiDesde, CodiHasta)
        pesofind = Mid(bfind, PesoDesde, PesoHasta)
        ' The last three weight digits are the fraction. "01250" becomes "01,250" with the
        ' culture's decimal separator, which reads as 1.25.
        If Len(pesofind) < 3 Then Exit Sub
        pesofind = Strings.Left(pesofind, Val(pesofind.Length) - 3) & System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator & Strings.Right(pesofind, 3)

        ' A weight that does not read as a number stops here, before any lookup, and the display
        ' is left as it was.
        If Not IsNumeric(pesofind) Then Exit Sub

        If BuscarProductos(codefind) Then

            Try
                ' The unit price is read back from the text FindProducto wrote. lblsiniva and
                ' lbliva are not scaled and keep the per-unit figures.
                Dim prixa As Double = CDbl(lblpvp.Text) * CDbl(pesofind)
                ' The unit price text is kept so the description can show weight times unit price.
                Dim lrefcodim As String = lblpvp.Text
                lblpvp.Text = My_Formati(prixa, DecTot, 1)
                lbldetalle.Text = lbldetalle.Text & " Peso: " & pesofind & " x " & lblmonedamain.Text & lrefcodim
                Lblp1.Text = "Precio en " & lblmonedasecond.Text
                Lblp2.Text = "Precio en " & Monex2.ToString
                Dim prixa2 As Double = CDbl(Lblotr1.Text) * CDbl(pesofind)
                Dim prixa3 As Double = CDbl(LblOtr2.Text) * CDbl(pesofind)
                Lblotr1.Text = My_Formati(prixa2, DecTot, 1)
                LblOtr2.Text = My_Formati(prixa3, DecTot, 1)
                Timer1.Start()
            Catch ex As Exception
                UnClear()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Reads a numbered-ticket barcode. The ticket number is taken from characters 2 to 6 and an
    ''' amount from characters 7 to 14. The ticket's lines come from TicketCasMy. Each line whose
    ''' first field starts with "&lt;!--" gives a product code and a quantity, and the lines are
    ''' priced through BuscarProductos and summed. The total is shown only when every scanned line
    ''' was such a product line and was found.
    ''' </summary>
    Public Sub LocalFindTicket(bfind As String)
        Dim fact As String = Mid(bfind, 2, 5)
        Dim precfac As String = Mid(bfind, 7, 8)
        ' Val drops leading zeros, so "00042" becomes "42" before the ticket is fetched.
        fact = Val(fact)
        ' Without a DesgloseMainSer_bal setting no ticket is fetched and the display is cleared.
        If DesgloseMainSer_bal.ToString = "" Then
            UnClear()
            Exit Sub
        End If
        Dim timess As Integer
        Dim ndat As Integer = 0
        Dim fact2 As Integer = 0
        Dim myTicketDEs As TicketCasMy = New TicketCasMy
        Dim resFila() As String
        Try
            ' Tries up to three times, sleeping one second after every attempt on the form's
            ' thread. The loop stops as soon as the result has an upper bound above 0, that is, at
            ' least two elements.
            Do
                resFila = myTicketDEs.FindTicketDEs(fact)
                System.Threading.Thread.Sleep(1000)
                ' fact2 is the array's upper bound; the loop below scans indexes 0 to fact2 - 1.
                fact2 = UBound(resFila)
                timess = timess + 1
            Loop Until fact2 > 0 Or timess = 3
            Dim ifor As Integer
            Dim iforx As Integer

            Dim contab As Integer = 0
            Dim nnsubtotY As Double = 0
            If fact2 > 0 Then
                For ifor = 0 To fact2 - 1
                    Dim resFila2() As String = Split(resFila(ifor), "|")
                    ' The product code follows the "<!--" marker in the first field; the second
                    ' field is the quantity.
                    If Strings.Left(resFila2(0), 4) = "<!--" Then
                        Dim llcodex2 As String = Mid(resFila2(0), 5)
                        If BuscarProductos(llcodex2) Then

                            ' A numeric quantity is padded to four digits and its last three
                            ' digits become decimals: "1500" gives 1.500 and "5" gives 0.005.
                            Dim df As String = Trim(resFila2(1))
                            If IsNumeric(df) Then
                                df = Format(Val(df), "0000")
                            End If
                            df = Reemplazardecimales(Strings.Left(df, Len(df) - 3) & "." & Strings.Right(df, 3))
                            ' Each found line leaves its gross price in lblpvp; each
                            ' BuscarProductos call also starts Timer1 and loads that product's
                            ' image.
                            Dim prix As Double = lblpvp.Text
                            nnsubtotY += My_Formati(CDbl(prix) * df, DecTot, 0)
                            contab += 1
                        Else
                            iforx += 1
                        End If
                    End If
                Next
                ' After the For loop ifor equals fact2, so the total is shown only when all fact2
                ' scanned lines were found products. For example, with three lines all found,
                ' contab is 3 and ifor is 3. Any non-product line or unknown code clears the
                ' display instead.
                If contab = ifor Then
                    lblcodigo.Text = fact
                    lblmode.Text = ErModelo(sepul)

                    lblpvp.Text = My_Formati(nnsubtotY, DecTot, 1)
                    lbldetalle.Text = "Ticket con " & fact2 & " productos"
                    lbltitulodeprice.Text = "Productos Varios"
                    Lblp1.Text = "Precio en " & Monex1.ToString
                    Lblp2.Text = "Precio en " & Monex2.ToString
                    Dim prixx3 As Double = PriceInDifMoneyDownS(nnsubtotY, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                    Dim prixx4 As Double = PriceInDifMoneyDownS(nnsubtotY, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
                    Lblotr1.Text = My_Formati(prixx3, DecTot, 1)
                    LblOtr2.Text = My_Formati(prixx4, DecTot, 1)

                    If PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.CheckState = CheckState.Checked Then
                        lblpvp.Text = My_Formati(prixx3, DecTot, 1)
                        ' In the swapped-currency view, Lblotr1 shows the amount printed in the
                        ' barcode, not a computed one.
                        Lblotr1.Text = My_Formati(CDbl(precfac), DecTot, 1)
                        LblOtr2.Text = My_Formati(prixx4, DecTot, 1)
                    End If
                    Timer1.Start()
                Else
                    UnClear()
                End If
            End If
        Catch ex As Exception
            UnClear()
        End Try
    End Sub
    ''' <summary>
    ''' QR-ticket accumulator. Each non-empty Enter appends "code|quantity£" to
    ''' lbltitulodeprice.Tag, cutting code and weight at the QR positions; the weight has three
    ''' implied decimals and a non-numeric value counts as 0. An empty Enter prices the whole list
    ''' through LocalFindTicketQR and empties the Tag. A weight shorter than three characters skips
    ''' the item.
    ''' </summary>
    Private Sub Addi(ncool As String)
        If ncool = "" Then
            ' An unset Tag compares equal to "" here, so an empty Enter with nothing collected
            ' does nothing.
            If lbltitulodeprice.Tag <> "" Then LocalFindTicketQR(lbltitulodeprice.Tag)
            lbltitulodeprice.Tag = ""
            Exit Sub
        End If
        Dim codefind As String
        Dim pesofind As String
        codefind = Mid(ncool, codiDesdeQR, CodiHastaQR)
        pesofind = Mid(ncool, PesoDesdeQR, PesoHastaQR)
        Dim cant As Double = 0
        Dim pesofind2 As String = pesofind
        If Len(pesofind2) < 3 Then Exit Sub
        pesofind2 = Reemplazardecimales(Strings.Left(pesofind2, Len(pesofind2) - 3) & "." & Strings.Right(pesofind2, 3))

        If IsNumeric(pesofind2) Then cant = CDbl(pesofind2)
        Dim cantidadxd As String = My_Formati(cant, 3, 1)
        ' The quantity is joined as text in the current culture, for example "A1|1,25£", and
        ' LocalFindTicketQR reads it back with IsNumeric in the same culture.
        lbltitulodeprice.Tag &= codefind & "|" & cant & "£"
    End Sub
    ''' <summary>
    ''' Splits the collected list on "£" and each entry on "|". Every entry with a code is looked
    ''' up, and price times quantity is added up. The total is shown only when every entry with a
    ''' code was found. With no usable entries both counters stay 0, so a zero total for 0 products
    ''' is shown.
    ''' </summary>
    Public Sub LocalFindTicketQR(bfind As String)
        Dim llcodex2() As String = Split(bfind, "£")
        Dim conterror As Integer = 0
        Dim conts As Integer = 0
        Dim sumas As Double = 0
        Dim Cuentatotal As Integer = 0
        Try
            Dim rx As Integer
            For rx = 0 To UBound(llcodex2)
                If llcodex2(rx) <> "" Then
                    Dim rfila() As String = Split(llcodex2(rx), "|")
                    If UBound(rfila) > 0 Then
                        Dim codeQr As String = rfila(0)
                        Dim cant As Double = 0
                        If IsNumeric(rfila(1)) Then cant = rfila(1)
                        If codeQr <> "" Then
                            ' The code is put in the search box while it is priced.
                            ' Txtsearch_KeyPress empties the box after Addi returns.
                            txtsearch.Text = codeQr
                            If BuscarProductos(codeQr) Then
                                ' The quantity is rounded through My_Formati to three decimals
                                ' before it multiplies the price.
                                Dim cautxd As String = My_Formati(cant, 3, 0)
                                Dim prix As Double = lblpvp.Text
                                sumas += My_Formati(CDbl(prix) * cautxd, DecTot, 0)
                                conts += 1
                            Else
                                conterror += 1
                            End If
                            Cuentatotal += 1
                        End If
                    End If
                End If
            Next
            If conts = Cuentatotal Then
                lblcodigo.Text = "Ticket QR"
                lblmode.Text = ErModelo(sepul)
                lblpvp.Text = My_Formati(sumas, DecTot, 1)
                lbldetalle.Text = "Ticket QR con " & Cuentatotal & " productos"
                lbltitulodeprice.Text = "Productos Varios"
                ' Keeps the base-currency total before any swap, for Lblotr1 in the swapped view.
                Dim pricedouble = CDbl(lblpvp.Text)

                Lblp1.Text = "Precio en " & Monex1.ToString
                Lblp2.Text = "Precio en " & Monex2.ToString
                Dim prixx3 As Double = PriceInDifMoneyDownS(sumas, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                Dim prixx4 As Double = PriceInDifMoneyDownS(sumas, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
                Lblotr1.Text = My_Formati(prixx3, DecTot, 1)
                LblOtr2.Text = My_Formati(prixx4, DecTot, 1)

                If PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.CheckState = CheckState.Checked Then
                    lblpvp.Text = My_Formati(prixx3, DecTot, 1)
                    Lblotr1.Text = My_Formati(pricedouble, DecTot, 1)
                    LblOtr2.Text = My_Formati(prixx4, DecTot, 1)
                End If
                Timer1.Start()
            Else
                UnClear()
            End If

        Catch ex As Exception
            UnClear()
        End Try
    End Sub

    ''' <summary>
    ''' Resets every result label, shows the prompt for the current mode, drops the product image
    ''' and collapses its column, and gives focus back to the search box. Lookups that fail,
    ''' Timer1_Tick and every mode change call it.
    ''' </summary>
    Public Sub UnClear()
        Label2.Text = ""
        lblmode.Text = ""
        lblmed.Text = ""
        lblgarantia.Text = ""
        lblprecio.Text = ""
        lbleiva.Text = ""
        lbltitulodeprice.Text = ""
        lblsiniva.Text = ""
        lbliva.Text = ""
        lblpvp.Text = ""
        lblref.Tag = Nothing
        If sepul = 2 Then
            lbldetalle.Text = "¡Consulte precio de Etiqueta aqui!"
        ElseIf sepul = 3 Then
            lbldetalle.Text = "¡Consulte precio de Ticket aqui!"
        ElseIf sepul = 5 Then
            lbldetalle.Text = "¡Consulte precio de Ticket QR aqui!"
        Else
            lbldetalle.Text = "¡Consulte su precio aqui!"
        End If
        lblcodigo.Text = ""
        lblref.Text = ""
        ' The old image is detached before it is disposed, so the PictureBox never holds a
        ' disposed image.
        Dim oldpb As Image = pb1.Image
        pb1.Image = Nothing
        If oldpb IsNot Nothing Then oldpb.Dispose()
        tlp1.ColumnStyles(0).Width = 0
        Label5.Text = ""
        Label7.Text = ""
        Lblp1.Text = ""
        Lblp2.Text = ""
        Lblotr1.Text = ""
        LblOtr2.Text = ""
        txtsearch.Focus()
    End Sub
    ''' <summary>
    ''' Shows the company data; a logo file that is missing or fails to load is skipped and the rest
    ''' of the form still loads.
    ''' </summary>
    Public Sub CargarDatosEmpresa()
        lblname.Text = NombreEmpresa.ToString
        lblrif.Text = RifEmpresa.ToString
        lbldir.Text = DirEmpresa.ToString
        LBLtel.Text = TelEmpresa.ToString
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
            Try
                pb2.Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Opens the image column to 200 when "&lt;code&gt;.jpg" exists in the Data folder, and
    ''' collapses it otherwise. The previous image is disposed only after the new one is set.
    ''' Exceptions are swallowed so an unreadable image never fails a lookup.
    ''' </summary>
    Public Sub Showpicture2(bfind As String)
        Try
            If bfind = Nothing Then Exit Sub
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & bfind & ".jpg") Then
                tlp1.ColumnStyles(0).Width = 200
                Dim oldimg As Image = pb1.Image
                pb1.Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Data\" & bfind & ".jpg")
                If oldimg IsNot Nothing Then oldimg.Dispose()
            Else
                tlp1.ColumnStyles(0).Width = 0
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Loads the error image separately into both picture boxes; if the file is missing, the local
    ''' image is removed and its column collapsed.
    ''' </summary>
    Public Sub ImagendeErrorjpg()
        If My.Computer.FileSystem.FileExists(RutaLocal.ToString & EmpFolder & "Errores\ERRORIMAGEL.jpg") Then
            invImagenB.pb1.Image = Image.FromFile(RutaLocal.ToString & EmpFolder & "Errores\ERRORIMAGEL.jpg")
            pb1.Image = Image.FromFile(RutaLocal.ToString & EmpFolder & "Errores\ERRORIMAGEL.jpg")
        Else
            pb1.Image = Nothing
            tlp1.ColumnStyles(0).Width = 0
        End If
    End Sub

    ''' <summary>
    ''' Saves the current settings for the next Local_inicia.
    ''' </summary>
    Private Sub priceconsulter_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Local_Cierra()
    End Sub

    ''' <summary>
    ''' Order matters here. Local_inicia restores tier, mode, swap, color and the advertising flag,
    ''' so it must run before PrepararLasOpcioens, prepararlosprecios, StarColores and
    ''' StarConfigPub, which reflect those values. It can also overwrite the currency labels set
    ''' just above. Timer1 is enabled and then stopped so the first lookup starts it.
    ''' LosEfectos(False) starts Timer2.
    ''' </summary>
    Private Sub priceconsulter_Load(sender As Object, e As EventArgs) Handles Me.Load
        UnClear()
        CargarDatosEmpresa()
        Panel4.Height = 0
        Panel4.Width = 0
        lblmonedamain.Text = Mone.ToString
        lblmonedasecond.Text = Monex1.ToString
        ReCargarTasasdeCambio()
        Label1.Text = Main.Lblfecat.Text & "  -  " & Format(TimeOfDay, "hh:mm tt")
        LosEfectos(False)
        Timer1.Enabled = True
        Timer1.Stop()
        Timer2.Start()
        Local_inicia()
        PrepararLasOpcioens()
        prepararlosprecios()
        StarColores()
        StarConfigPub()
        ' myruta stays empty when StarConfigPub did not read a folder, for example with
        ' advertising off or no config file.
        If myruta = "" Then myruta = RutaMain.ToString & "Pub\"
        If My.Computer.FileSystem.DirectoryExists(myruta) Then
            MostrarFiles(myruta)
        Else
            MsgBox("¡No existe la Ruta para mostrar las imagenes de los productos!" & vbCrLf & "Revise la Ruta: (" & myruta & ")", MsgBoxStyle.Exclamation, "Imagenes por defecto definidas")
        End If
        txtsearch.TabIndex = 1
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' True shows the slideshow only when advertising is checked, and starts it through Procederlo.
    ''' False stops Timer4, hides the slideshow and restarts Timer2 so the countdown to the next
    ''' slideshow starts again.
    ''' </summary>
    Public Sub LosEfectos(al As Boolean)
        If al Then
            If MostrarPublicidadToolStripMenuItem.CheckState = CheckState.Checked Then
                Procederlo()
                pic1.Image = Main.pblogomain.Image
                pic1.Visible = True
                pic1.Dock = DockStyle.Fill
                tpb7.Visible = False
                tpb7.Dock = DockStyle.None
            End If
        Else
            Timer4.Enabled = False
            pic1.Image = Nothing
            pic1.Visible = False
            pic1.Dock = DockStyle.None
            tpb7.Visible = True
            tpb7.Dock = DockStyle.Fill
            Timer2.Start()
        End If
    End Sub

    ''' <summary>
    ''' The parameter hides the field of the same name. Modes 0, 4 and any other value get the plain
    ''' "Código" caption.
    ''' </summary>
    Public Function ErModelo(ByVal sepul As Object) As String
        If sepul = 1 Then
            Return "Código-Servicio"
        ElseIf sepul = 2 Then
            Return "Código-Peso"
        ElseIf sepul = 3 Then
            Return "Tiket-Número"
        ElseIf sepul = 5 Then
            Return "Tiket-QR"
        End If
        Return "Código"
    End Function

    ''' <summary>
    ''' Works as a one-shot: clears the result and stops itself, so the display stays empty until
    ''' the next lookup starts it again.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        UnClear()
        Timer1.Stop()
        lcosa = 0
    End Sub

    Private Sub DevolverTodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DevolverTodosToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Checks only the menu item that matches sepul and clears the display so the prompt fits the
    ''' mode. A value outside 0 to 5 leaves menus and display untouched.
    ''' </summary>
    Public Sub PrepararLasOpcioens()
        If sepul = 0 Then
            InventariosToolStripMenuItem.Checked = True
            ServiciosToolStripMenuItem.Checked = False
            EtiquetasCodiToolStripMenuItem.Checked = False
            TicketNumToolStripMenuItem.Checked = False
            InventarioYCódigoPesoToolStripMenuItem.Checked = False
            mnuticketqr.Checked = False
            UnClear()
        ElseIf sepul = 1 Then
            InventariosToolStripMenuItem.Checked = False
            ServiciosToolStripMenuItem.Checked = True
            EtiquetasCodiToolStripMenuItem.Checked = False
            TicketNumToolStripMenuItem.Checked = False
            InventarioYCódigoPesoToolStripMenuItem.Checked = False
            mnuticketqr.Checked = False
            UnClear()
        ElseIf sepul = 2 Then
            InventariosToolStripMenuItem.Checked = False
            ServiciosToolStripMenuItem.Checked = False
            EtiquetasCodiToolStripMenuItem.Checked = True
            TicketNumToolStripMenuItem.Checked = False
            InventarioYCódigoPesoToolStripMenuItem.Checked = False
            mnuticketqr.Checked = False
            UnClear()
        ElseIf sepul = 3 Then
            InventariosToolStripMenuItem.Checked = False
            ServiciosToolStripMenuItem.Checked = False
            EtiquetasCodiToolStripMenuItem.Checked = False
            TicketNumToolStripMenuItem.Checked = True
            InventarioYCódigoPesoToolStripMenuItem.Checked = False
            mnuticketqr.Checked = False
            UnClear()
        ElseIf sepul = 4 Then
            InventariosToolStripMenuItem.Checked = False
            ServiciosToolStripMenuItem.Checked = False
            EtiquetasCodiToolStripMenuItem.Checked = False
            TicketNumToolStripMenuItem.Checked = False
            InventarioYCódigoPesoToolStripMenuItem.Checked = True
            mnuticketqr.Checked = False
            UnClear()
        ElseIf sepul = 5 Then
            InventariosToolStripMenuItem.Checked = False
            ServiciosToolStripMenuItem.Checked = False
            EtiquetasCodiToolStripMenuItem.Checked = False
            TicketNumToolStripMenuItem.Checked = False
            InventarioYCódigoPesoToolStripMenuItem.Checked = False
            mnuticketqr.Checked = True
            UnClear()
        End If
    End Sub

    ''' <summary>
    ''' Each mode item sets sepul and then syncs the menu checks and the prompt.
    ''' </summary>
    Private Sub InventariosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventariosToolStripMenuItem.Click
        sepul = 0
        PrepararLasOpcioens()
    End Sub

    Private Sub ServiciosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ServiciosToolStripMenuItem.Click
        sepul = 1
        PrepararLasOpcioens()
    End Sub

    Private Sub EtiquetasCodiToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EtiquetasCodiToolStripMenuItem.Click
        sepul = 2
        PrepararLasOpcioens()
    End Sub

    Private Sub TicketNumToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TicketNumToolStripMenuItem.Click
        sepul = 3
        PrepararLasOpcioens()
    End Sub

    Private Sub InventarioYCódigoPesoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventarioYCódigoPesoToolStripMenuItem.Click
        sepul = 4
        PrepararLasOpcioens()
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles mnuticketqr.Click
        sepul = 5
        PrepararLasOpcioens()
    End Sub

    ''' <summary>
    ''' Exchange rates reload on the tick that finds lcosa at 6, so from 0 that is every seventh
    ''' tick. With advertising on, the second tick starts the slideshow and stops Timer2, which also
    ''' pauses the clock and rate refresh until LosEfectos(False) starts it again.
    ''' </summary>
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        If lcosa = 6 Then
            ReCargarTasasdeCambio(False)
            Label1.Text = "Actualizado " & Main.Lblfecat.Text & "  -  " & Format(TimeOfDay, "hh:mm tt")
            lcosa = 0
        Else
            lcosa += 1
            Label1.Text = Main.Lblfecat.Text & "  -  " & Format(TimeOfDay, "hh:mm tt")
        End If

        If MostrarPublicidadToolStripMenuItem.CheckState = CheckState.Checked Then
            iniciaimgen += 1
            If iniciaimgen = 2 Then
                LosEfectos(True)
                Timer2.Stop()
                iniciaimgen = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' ficha1 is the ListBox1 index of the next image to show; fichaMaxima is the last index, set
    ''' by MostrarFiles.
    ''' </summary>
    Private ficha1 As Integer
    Private fichaMaxima As Integer
    Private myruta As String = ""
    ''' <summary>
    ''' Shows one slideshow image, moves to the next index and starts Timer4 to hold it. The index
    ''' wraps to 0 past the last entry. A missing file or any error shows the main logo instead.
    ''' With fichaMaxima at 0 or below, nothing is shown and Timer4 is not started.
    ''' </summary>
    Public Sub Procederlo()
        If fichaMaxima <= 0 Then Exit Sub
        Try
            If ficha1 > fichaMaxima Then ficha1 = 0
            Dim mff As String = ListBox1.Items(ficha1).ToString
            Dim retval As String = myruta
            If myruta = "" Then retval = RutaMain.ToString & "Pub\"
            If My.Computer.FileSystem.FileExists(retval & mff) Then
                enn.MostrarImagenRuta(pic1, retval, mff)
            Else
                pic1.Image = Main.pblogomain.Image
            End If
            ficha1 += 1
            Timer4.Start()
        Catch ex As Exception
            pic1.Image = Main.pblogomain.Image
        End Try
    End Sub

    ''' <summary>
    ''' Creates the folder if missing and lists only the top-level jpeg, jpg, png and gif file
    ''' names; fichaMaxima becomes the last index, or -1 for an empty folder. Errors are swallowed
    ''' and leave whatever was listed so far.
    ''' </summary>
    Private Sub MostrarFiles(ByVal dataChet As String)
        ListBox1.Items.Clear()
        Try
            If Not My.Computer.FileSystem.DirectoryExists(dataChet) Then
                My.Computer.FileSystem.CreateDirectory(dataChet)
            End If
            For Each foundFile As String In _
                        My.Computer.FileSystem.GetFiles(dataChet,
                        FileIO.SearchOption.SearchTopLevelOnly, "*.jpeg", "*.jpg", "*.png", "*.gif")
                Dim myFile As New System.IO.FileInfo(foundFile)
                ListBox1.Items.Add(myFile.Name)
            Next
            fichaMaxima = ListBox1.Items.Count - 1
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs only with advertising checked and the config file present. The config line at index 2
    ''' sets the hold time and the line at index 3 the image folder. More than 21 lines throws while
    ''' reading, and the catch falls back to the defaults.
    ''' </summary>
    Public Sub StarConfigPub()
        If MostrarPublicidadToolStripMenuItem.CheckState = CheckState.Unchecked Then Exit Sub
        If Not My.Computer.FileSystem.FileExists(RutaMain.ToString & "PubX1.DAT") Then Exit Sub
        Dim myconfigpub(20) As String
        Dim mcont As Integer
        Try
            ' File number 1 is also used by Local_inicia and Local_Cierra; each closes it in both
            ' the normal and the error path, so the number is free for the next user.
            FileOpen(1, RutaMain.ToString & "PubX1.DAT", OpenMode.Input)
            While Not EOF(1)
                myconfigpub(mcont) = LineInput(1)
                mcont += 1
            End While
            myruta = myconfigpub(3)
            Dim nrux As Integer = 1
            If IsNumeric(myconfigpub(2)) Then nrux = Val(myconfigpub(2))
            ' The configured value is multiplied by 2000 ms, so 5 gives a 10,000 ms hold per
            ' image. A non-numeric entry leaves nrux at 1, which is 2000 ms. A 0, or a
            ' value that overflows the Integer product, throws, and the catch falls back to 2000
            ' ms and the Pub folder.
            Timer4.Interval = nrux * 2000
            FileClose(1)
        Catch ex As Exception
            Timer4.Interval = 2000
            myruta = RutaMain.ToString & "Pub\"
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Provides the image display and the lightening step used by the slideshow.
    ''' </summary>
    Private enn As efectVisuales = New efectVisuales
    ''' <summary>
    ''' The hold time has passed: start the fade, and stop Timer4 so each image gets exactly one
    ''' fade.
    ''' </summary>
    Private Sub Timer4_Tick(sender As Object, e As EventArgs) Handles Timer4.Tick
        tFadeOut.Enabled = True
        tFadeOut.Start()
        Timer4.Stop()
    End Sub

    ''' <summary>
    ''' Fade level, running from 50 up to 101.
    ''' </summary>
    Dim xloc As Integer = 50
    ''' <summary>
    ''' Interlocked.Increment raises xloc and passes the new value, so levels 51 to 101 are applied
    ''' over 51 ticks. Each tick lightens the image toward pb1's background color. The tick after
    ''' level 101 resets xloc, shows the next image and stops the fade timer.
    ''' </summary>
    Private Sub TFadeOut_Tick(sender As Object, e As EventArgs) Handles tFadeOut.Tick
        If xloc = 101 Then
            xloc = 50
            Procederlo()
            tFadeOut.Stop()
        Else
            pic1.Image = enn.Lighter(pic1.Image, System.Threading.Interlocked.Increment(xloc), pb1.BackColor.R, pb1.BackColor.G, pb1.BackColor.B)
        End If
    End Sub
    ''' <summary>
    ''' Selected price tier, 1 to 4; FindProducto and LocalFindServicio read it, and Local_Cierra
    ''' saves it.
    ''' </summary>
    Dim nprecio As Integer = 1
    ''' <summary>
    ''' Checks only the menu item for the current tier; a value outside 1 to 4 leaves the items as
    ''' they are.
    ''' </summary>
    Public Sub prepararlosprecios()
        If nprecio = 1 Then
            Precio1ToolStripMenuItem.Checked = True
            Precio2ToolStripMenuItem.Checked = False
            Precio3ToolStripMenuItem.Checked = False
            Precio4ToolStripMenuItem.Checked = False
        ElseIf nprecio = 2 Then
            Precio1ToolStripMenuItem.Checked = False
            Precio2ToolStripMenuItem.Checked = True
            Precio3ToolStripMenuItem.Checked = False
            Precio4ToolStripMenuItem.Checked = False
        ElseIf nprecio = 3 Then
            Precio1ToolStripMenuItem.Checked = False
            Precio2ToolStripMenuItem.Checked = False
            Precio3ToolStripMenuItem.Checked = True
            Precio4ToolStripMenuItem.Checked = False
        ElseIf nprecio = 4 Then
            Precio1ToolStripMenuItem.Checked = False
            Precio2ToolStripMenuItem.Checked = False
            Precio3ToolStripMenuItem.Checked = False
            Precio4ToolStripMenuItem.Checked = True
        End If
    End Sub
    Private Sub Precio1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Precio1ToolStripMenuItem.Click
        nprecio = 1
        prepararlosprecios()
    End Sub

    Private Sub Precio2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Precio2ToolStripMenuItem.Click
        nprecio = 2
        prepararlosprecios()
    End Sub

    Private Sub Precio3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Precio3ToolStripMenuItem.Click
        nprecio = 3
        prepararlosprecios()
    End Sub

    Private Sub Precio4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Precio4ToolStripMenuItem.Click
        nprecio = 4
        prepararlosprecios()
    End Sub

    ''' <summary>
    ''' Toggles whether the secondary currency is shown as the main price.
    ''' </summary>
    Private Sub PrecioPrincipalEnMonedaSecundariaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.Click
        hacerprecios()
    End Sub

    ''' <summary>
    ''' Flips the check state and swaps the two currency captions. Prices already on screen are not
    ''' recalculated; the swap applies from the next lookup.
    ''' </summary>
    Public Sub hacerprecios()
        If PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.CheckState = CheckState.Checked Then
            PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.CheckState = CheckState.Unchecked
            lblmonedamain.Text = Mone.ToString
            lblmonedasecond.Text = Monex1.ToString
        Else
            PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.CheckState = CheckState.Checked
            lblmonedasecond.Text = Mone.ToString
            lblmonedamain.Text = Monex1.ToString
        End If
    End Sub

    ''' <summary>
    ''' The color is kept as its ARGB integer text in lblespcolor1, which is what Local_Cierra
    ''' writes and StarColores reads.
    ''' </summary>
    Private Sub DefinirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DefinirToolStripMenuItem.Click
        Dim mycolord As ColorDialog = New ColorDialog
        If mycolord.ShowDialog = DialogResult.OK Then
            lblespcolor1.Text = CStr(mycolord.Color.ToArgb())
            StarColores()
        End If
    End Sub


    ''' <summary>
    ''' Reads saved settings line by line. Only lines starting with ".*" store a value, at their
    ''' line index: 0 tier, 1 mode, 2 currency swap, 3 color, 4 advertising. A file longer than 11
    ''' lines throws while reading, and the catch closes it with none of the settings applied.
    ''' </summary>
    Public Sub Local_inicia()
        Dim Cadena As String = RutaLocal.ToString & "BPRicons1LI.DAT"
        If Not My.Computer.FileSystem.FileExists(Cadena) Then Exit Sub
        Dim cont As Integer
        Try
            Dim nb(10) As String
            FileOpen(1, Cadena, OpenMode.Input)
            Dim xaz As String
            While Not EOF(1)
                xaz = LineInput(1)
                If Strings.Left(xaz, 2) = ".*" Then
                    ' Val turns the text after the marker into a number, so ".*3" stores "3" and a
                    ' non-numeric tail stores "0".
                    nb(cont) = Val(Mid(xaz, 3))
                End If
                cont += 1
            End While
            FileClose(1)
            nprecio = CInt(Val(nb(0)))
            sepul = CInt(Val(nb(1)))
            ' CheckState.Checked converts to 1, which is what Local_Cierra writes; any other value
            ' leaves the swap off.
            If Val(nb(2)) = 1 Then
                PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.CheckState = CheckState.Checked
                lblmonedasecond.Text = Mone.ToString
                lblmonedamain.Text = Monex1.ToString
            Else
                PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.CheckState = CheckState.Unchecked
                lblmonedamain.Text = Mone.ToString
                lblmonedasecond.Text = Monex1.ToString
            End If
            lblespcolor1.Text = ""
            ' An empty saved color is written as ".*" and comes back here as "0".
            ' Color.FromArgb(0) has zero alpha, which a form's BackColor rejects, so StarColores
            ' falls back to MyColorDordaBex.
            If nb(3) <> "" Then lblespcolor1.Text = Val(nb(3))
            If Val(nb(4)) = 1 Then
                MostrarPublicidadToolStripMenuItem.CheckState = CheckState.Checked
            Else
                MostrarPublicidadToolStripMenuItem.CheckState = CheckState.Unchecked
            End If

        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Writes ten ".*" lines in the order Local_inicia reads them. The first five carry tier, mode,
    ''' currency swap, color and advertising flag. Lines six to ten repeat sepul and are not read
    ''' back into any setting. Any error is ignored after the file is closed.
    ''' </summary>
    Private Sub Local_Cierra()
        Try
            FileOpen(1, RutaLocal.ToString & "BPRicons1LI.DAT", OpenMode.Output)
            PrintLine(1, ".*" & nprecio)
            PrintLine(1, ".*" & sepul)
            ' CheckState converts to 0 for Unchecked and 1 for Checked, matching the test in
            ' Local_inicia.
            PrintLine(1, ".*" & CInt(PrecioPrincipalEnMonedaSecundariaToolStripMenuItem.CheckState))
            PrintLine(1, ".*" & lblespcolor1.Text)
            PrintLine(1, ".*" & CInt(MostrarPublicidadToolStripMenuItem.CheckState))
            PrintLine(1, ".*" & sepul)
            PrintLine(1, ".*" & sepul)
            PrintLine(1, ".*" & sepul)
            PrintLine(1, ".*" & sepul)
            PrintLine(1, ".*" & sepul)
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' An empty, non-numeric or rejected value falls back to MyColorDordaBex.
    ''' </summary>
    Public Sub StarColores()
        If lblespcolor1.Text = "" Then
            Me.BackColor = MyColorDordaBex
        Else
            Try
                If IsNumeric(lblespcolor1.Text) Then
                    ' Values saved from the color dialog come from ToArgb and carry full alpha;
                    ' opaque red, for example, is stored as -65536.
                    Dim ncolor As Color = Color.FromArgb(CInt(Val(lblespcolor1.Text)))
                    Me.BackColor = ncolor
                Else
                    Me.BackColor = MyColorDordaBex
                End If
            Catch ex As Exception
                Me.BackColor = MyColorDordaBex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Toggles advertising. Turning it off hides the slideshow only if it is showing. Turning it on
    ''' resets the tick counter, hides the slideshow so Timer2 counts again, and rereads the config.
    ''' The image list built at load is not reloaded.
    ''' </summary>
    Public Sub HacerPublicity()
        If MostrarPublicidadToolStripMenuItem.CheckState = CheckState.Checked Then
            MostrarPublicidadToolStripMenuItem.CheckState = CheckState.Unchecked
            If pic1.Visible Then LosEfectos(False)
        Else
            MostrarPublicidadToolStripMenuItem.CheckState = CheckState.Checked
            iniciaimgen = 0
            LosEfectos(False)
            txtsearch.Text = ""
            StarConfigPub()
        End If
    End Sub
    Private Sub MostrarPublicidadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarPublicidadToolStripMenuItem.Click
        HacerPublicity()
    End Sub

    ''' <summary>
    ''' Opens the mc1 menu at pb2's position.
    ''' </summary>
    Private Sub pb2_Click(sender As Object, e As EventArgs) Handles pb2.Click
        mc1.Show(pb2, pb2.Location)
    End Sub

    ''' <summary>
    ''' Only Enter acts, and it routes the text by mode. Every path that returns normally resets the
    ''' slideshow countdown, hides the slideshow and empties the search box.
    ''' </summary>
    Private Sub Txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        If e.KeyChar = ChrW(13) Then
            If sepul = 1 Then
                LocalFindServicio(txtsearch.Text)
            ElseIf sepul = 2 Then
                LocalFindCodigoPeso(txtsearch.Text)
            ElseIf sepul = 3 Then
                ' In ticket mode, when both settings are on, a code longer than 12 characters
                ' whose first two digits equal HValorcheckBalC is read as a weighed label. For
                ' example, with HValorcheckBalC at 20, "2012345012500" takes the weight path.
                If hCodiBool And HcheckBalC Then
                    If Len(txtsearch.Text) > 12 Then
                        Dim nckhex As String = Strings.Left(txtsearch.Text, 2)
                        If IsNumeric(nckhex) Then
                            If Val(nckhex) = HValorcheckBalC Then
                                LocalFindCodigoPeso(txtsearch.Text)
                                iniciaimgen = 0
                                LosEfectos(False)
                                txtsearch.Text = ""
                                ' Leaves early after the same reset the common tail does, so the
                                ' ticket lookup below is skipped.
                                Exit Sub
                            End If
                        End If
                    End If
                End If
                LocalFindTicket(txtsearch.Text)
            ElseIf sepul = 4 Then
                Dim llazno As String = txtsearch.Text
                ' Mode 4 first tries the text as a product code. Only when that fails and the text
                ' is longer than 12 characters is it read as a weighed label.
                If BuscarProductos(txtsearch.Text) Then
                Else
                    If Len(llazno) > 12 Then
                        LocalFindCodigoPeso(llazno)
                    End If
                End If
            ElseIf sepul = 5 Then
                ' QR mode only collects items; an empty Enter prices the collected list.
                Addi(txtsearch.Text)
            Else
                BuscarProductos(txtsearch.Text)
            End If
            iniciaimgen = 0
            LosEfectos(False)
            txtsearch.Text = ""
        End If
    End Sub
End Class
