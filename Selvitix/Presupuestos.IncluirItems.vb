' Adds lines to a budget order on this form and moves between saved budgets. Products and
' catalogue services follow the same path. Each opens a connection and reads the catalogue row by
' code, then resolves the tax rate and converts cost and tier prices from the item's currency. It
' then settles the unit price against the tiers, closes the connection and passes everything to
' AddItemInPedido. Products also commit stock, lot and size/colour quantities before the line is
' added. Budget navigation works out a number from Txtpedidito, then opens that budget's .ste file
' or clears the form, and a timer flashes the save message.
Imports System.IO
Imports System.Threading
Imports MySql.Data.MySqlClient
Imports TfhkaNet.IF.VE



Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

#Region "Lists"
#Region "Prouctos"
    ''' <summary>
    ''' Returns True only when the product row exists, its stock commitment returns 1 and
    ''' AddItemInPedido succeeds. An empty code, a failed connection, a missing row, a failed
    ''' commitment or any exception gives False.
    ''' </summary>
    Private Function IncluirInProductos(localpedido As Integer, PPcodigoR As String, precioDelItem As Double, cuantos As Double, pdescuenta As Double, Nempaque As String, nQtyEmpaque As Double, strLote As String, StrFechaLote As String, Ncolor As Integer, ntalla As Integer, NubicaExist As Byte) As Boolean
        If PPcodigoR = "" Then
            Return False
        End If
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Prec As Double
        ' MyData, MyCommand and MyAdapter are declared outside this method and reused by other
        ' queries, so the parameter list is cleared before this query and again right after the
        ' fill.
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select * FROM productos where pcode=@pcode"
        MyCommand.Parameters.AddWithValue("@pcode", PPcodigoR)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            ' The connection is closed on every early exit so that the next ConectaLe starts from
            ' a closed connection.
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False
            End If
            Dim ppdescriBI As String = MyData.Rows(0).Item("pdescribe").ToString
            Dim PpIva As String
            Dim pMedida As String
            Dim pdepartamento As String = MyData.Rows(0).Item("pdepartamento").ToString
            Dim psublinea As String = MyData.Rows(0).Item("psublinea").ToString
            Dim ppreferencia As String = MyData.Rows(0).Item("preferencia").ToString
            Dim pintercode As String
            Dim ptipoiva As String
            pMedida = MyData.Rows(0).Item("pmedida").ToString
            Dim pgarantia As String = MyData.Rows(0).Item("pgarantia").ToString
            Dim pextras As String
            Dim pprecio1b As Double
            Dim pprecio2b As Double
            Dim pprecio3b As Double
            Dim pprecio4b As Double
            Dim pprecio5b As Double
            Dim pprecioincotado As Double
            Dim pdescuentob As Double
            Dim pcomisionb As Double
            Dim plote As Integer
            Dim ptalla As Integer
            Dim pcolor As Integer
            Dim pdenominacion As Integer
            Dim swicheweigt As Integer
            Dim piva As Double
            Dim pexistenciab As Double
            Dim pCosto As Double
            ' The string is converted implicitly; a non-numeric value throws, is caught below and
            ' makes the method return False.
            Dim plitros As Double = MyData.Rows(0).Item("plitros").ToString
            Dim pgrados As Integer = Val(MyData.Rows(0).Item("pgrados").ToString)
            Dim pespecie As String = MyData.Rows(0).Item("pespecie").ToString
            Dim pmedempaque As String = MyData.Rows(0).Item("pmedempaque").ToString
            ' Only a taxpayer with SinImp off gets the product's own tax index; everyone else gets
            ' tax name 0.
            If IsContribuyente = True Then
                If SinImp = True Then
                    PpIva = DevTaxNameSTR(0)
                Else
                    PpIva = DevTaxNameSTR(Val(MyData.Rows(0).Item("piva").ToString))
                End If
            Else
                PpIva = DevTaxNameSTR(0)
            End If
            Dim piExistThisUb As String = "pexiste"
            ' Warehouses 1 to 10 read column "pdeposito1" to "pdeposito10"; 0 or anything above 10
            ' reads the general "pexiste" column.
            If NubicaExist > 0 And NubicaExist < 11 Then
                piExistThisUb = "pdeposito" & NubicaExist.ToString
            End If
            pexistenciab = Reemplazardecimales(My_Formati(MyData.Rows(0).Item(piExistThisUb).ToString, 3, 0))
            pextras = MyData.Rows(0).Item("pextras").ToString
            Dim DifinMoney As Integer = Val(MyData.Rows(0).Item("pmoneydif").ToString)
            Dim pitemcost As Double = 0

            If IsNumeric(MyData.Rows(0).Item("pcosto").ToString) Then
                pitemcost = MyData.Rows(0).Item("pcosto").ToString
            End If

            ' Cost is stored in the currency given by pmoneydif and is converted with that
            ' currency's internal exchange rate, the same way as the sale prices below.
            pitemcost = PriceInDifMoneyUPS(pitemcost, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))


            ' A zero or negative converted cost leaves pCosto at its default of 0.
            If pitemcost > 0 Then
                pCosto = pitemcost
            End If

            pprecio2b = Val(MyData.Rows(0).Item("pmaxp2").ToString)
            pprecio3b = Val(MyData.Rows(0).Item("pmaxp3").ToString)
            ' Implicit conversion as above: a non-numeric pserialchk makes the method fail through
            ' the Catch.
            swicheweigt = MyData.Rows(0).Item("pserialchk").ToString
            pdenominacion = Val(MyData.Rows(0).Item("pden").ToString)
            pprecio1b = Reemplazardecimales(MyData.Rows(0).Item("pventa1").ToString)
            pprecio2b = Reemplazardecimales(MyData.Rows(0).Item("pventa2").ToString)
            pprecio3b = Reemplazardecimales(MyData.Rows(0).Item("pventa3").ToString)
            pprecio4b = Reemplazardecimales(MyData.Rows(0).Item("pventa4").ToString)
            pprecio5b = Reemplazardecimales(MyData.Rows(0).Item("pventa5").ToString)
            ' All five tiers use the same currency rate, so they stay comparable with each other
            ' and with the requested price.
            pprecio1b = PriceInDifMoneyUPS(pprecio1b, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))
            pprecio2b = PriceInDifMoneyUPS(pprecio2b, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))
            pprecio3b = PriceInDifMoneyUPS(pprecio3b, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))
            pprecio4b = PriceInDifMoneyUPS(pprecio4b, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))
            pprecio5b = PriceInDifMoneyUPS(pprecio5b, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))
            ' Tax names 1 to 3 map to the configured rates Iva1 to Iva3; name 4 and any other
            ' name, including name 0, give a rate of 0.
            If PpIva = DevTaxNameSTR(1) Then
                piva = Iva1
            ElseIf PpIva = DevTaxNameSTR(2) Then
                piva = Iva2
            ElseIf PpIva = DevTaxNameSTR(3) Then
                piva = Iva3
            ElseIf PpIva = DevTaxNameSTR(4) Then
                piva = 0
            Else
                piva = 0
            End If
            ' MayorB records whether the requested price equals one of the tier prices after tax
            ' is removed; an exact match keeps the requested price as it is.
            Dim MayorB As Boolean = False
            Prec = precioDelItem
            If pprecio1b > 0 Then
                If YesIva = True Then
                    ' Tax is removed from the tier price when YesIva is set. For piva 16, Format
                    ' gives "16.00", the separators are stripped to "1600" and Val("1.1600") =
                    ' 1.16, so a tier of 116 becomes 100 after rounding to DecTot places. For piva
                    ' 8 the divisor is 1.08.
                    pprecio1b = My_Formati(pprecio1b / Val("1." & Replace(Replace(Format(piva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                End If
                If Prec = pprecio1b Then
                    Prec = pprecio1b
                    MayorB = True
                End If
            End If


            If pprecio2b > 0 Then
                If YesIva = True Then
                    pprecio2b = My_Formati(pprecio2b / Val("1." & Replace(Replace(Format(piva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                End If
                If Prec = pprecio2b Then
                    Prec = pprecio2b
                    MayorB = True
                End If
            End If


            If pprecio3b > 0 Then
                If YesIva = True Then
                    pprecio3b = My_Formati(pprecio3b / Val("1." & Replace(Replace(Format(piva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                End If
                If Prec = pprecio3b Then
                    Prec = pprecio3b
                    MayorB = True
                End If
            End If


            If pprecio4b > 0 Then
                If YesIva = True Then
                    pprecio4b = My_Formati(pprecio4b / Val("1." & Replace(Replace(Format(piva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                End If
                If Prec = pprecio4b Then
                    Prec = pprecio4b
                    MayorB = True
                End If
            End If


            ' A different packaging unit adds a suffix to the description. Example: Nempaque
            ' "CAJA", nQtyEmpaque 12 and pMedida "UND" give " (CAJA x 12 UND)".
            Dim DifMayor As Boolean = False
            Dim DiftextMayor As String = ""
            If nQtyEmpaque > 1 Then
                If pMedida <> Nempaque Then
                    DifMayor = True
                    DiftextMayor = " (" & Nempaque & " x " & nQtyEmpaque & " " & pMedida & ")"
                End If
            End If
            ' Tier 5 is only checked when the line is sold in a packaging unit other than the
            ' product's own unit.
            If DifMayor = True Then
                If pprecio5b > 0 Then
                    If YesIva = True Then
                        pprecio5b = My_Formati(pprecio5b / Val("1." & Replace(Replace(Format(piva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                    End If
                    If Prec = pprecio5b Then
                        Prec = pprecio5b
                        MayorB = True
                    End If
                End If

            End If

            ' A price that matches no tier is raised to at least tier 1. Example: tier 1 = 100 and
            ' tier 2 = 90. A request of 90 matches tier 2 and stays 90; 85 becomes 100; 120 stays
            ' 120.
            If MayorB = False Then
                If Prec < pprecio1b Then
                    Prec = pprecio1b
                End If
            End If
            ' Discount and commission are rounded to two decimals, and a non-numeric value counts
            ' as 0.
            If IsNumeric(MyData.Rows(0).Item("pdescuenta").ToString) Then
                pdescuentob = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdescuenta").ToString, 2, 0))
            Else
                pdescuentob = 0
            End If
            If IsNumeric(MyData.Rows(0).Item("pcomision").ToString) Then
                pcomisionb = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pcomision").ToString, 2, 0))
            Else
                pcomisionb = 0
            End If
            plote = Val(MyData.Rows(0).Item("ploteis").ToString)
            ptalla = Val(MyData.Rows(0).Item("ptallais").ToString)
            pcolor = Val(MyData.Rows(0).Item("pcoloris").ToString)
            pintercode = MyData.Rows(0).Item("pintercode").ToString
            ptipoiva = ""
            ' The catalogue connection is closed before the stock calls on Pro and before the line
            ' is added.
            CN_Close(CoN)
            Dim setval As Integer
            ' Committed quantity is in base units: 3 packages of 12 commit 36. Denomination 1 goes
            ' through the combo routine and any other value except 2 through the plain product
            ' routine. Denomination 2 sets 3, so the check below returns False and nothing is
            ' committed or added.
            If Val(pdenominacion) = 1 Then
                setval = Pro.Set_Combos_Compromete(PPcodigoR, cuantos * nQtyEmpaque, NubicaExist, If(Val(LblVendeSinex.Text) = 0, False, True))
            ElseIf Val(pdenominacion) = 2 Then
                setval = 3
            Else
                setval = Pro.Set_ComprometeProducts(PPcodigoR, cuantos * nQtyEmpaque, NubicaExist, If(Val(LblVendeSinex.Text) = 0, False, True))
            End If
            If setval <> 1 Then Return False
            ' A lot is released only when both the lot code and its date are present; size/colour
            ' stock is released only for a positive size.
            If strLote <> "" And StrFechaLote <> "" Then Pro.SET_Remover_lote(PPcodigoR, strLote, cuantos * nQtyEmpaque, NubicaExist)
            If ntalla > 0 Then
                Pro.SET_Remove_TallaColor(PPcodigoR, ntalla, Ncolor, cuantos * nQtyEmpaque, NubicaExist)
            End If
            Dim cdptot, NewRecalCosto As Double
            ' Line total is unit price times quantity rounded to DecTot places, e.g. 45.50 × 2 =
            ' 91.00.
            cdptot = My_Formati(Prec * cuantos, DecTot, 0)
            NewRecalCosto = My_Formati(pCosto, DecTot, 0)
            ' The packaging suffix counts toward the 200-character description limit, so a long
            ' description can lose the end of the suffix.
            Dim ppdescribeNoBreak As String = Microsoft.VisualBasic.Left(ppdescriBI & DiftextMayor, 200)

            ' The product's denomination is passed as the line type, and ItemCodeSignatureUnique
            ' gives each added line its own signature. A False result falls through to the
            ' function's default False.
            If AddItemInPedido(localpedido, Trim(Main.LblFecaja.Text), cuantos, PPcodigoR, ppdescribeNoBreak, Prec, cdptot, PpIva, pMedida, Microsoft.VisualBasic.Left(pgarantia, 70), Microsoft.VisualBasic.Left(pdepartamento, 70), psublinea, ppreferencia, pextras, "", NewRecalCosto, pdescuentob, pcomisionb, lblidcl.Text, lblvendId.Text, YoSoy, 0, swicheweigt, pdenominacion, strLote, StrFechaLote, NubicaExist, ntalla, Ncolor, Nempaque, nQtyEmpaque, pintercode, ptipoiva, plitros, pgrados, pespecie, 0, 0, ItemCodeSignatureUnique(), 0) Then
                Return True
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
#End Region

#Region "Servicios"
    ''' <summary>
    ''' Same flow as IncluirInProductos but against the servicios table, with four price tiers, no
    ''' packaging tier and no stock commitment. It returns True only when the row exists and
    ''' AddItemInPedido succeeds.
    ''' </summary>
    Private Function IncluirInServicios(localpedido As Integer, PPcodigoR As String, precioDelItem As Double, cuantos As Double, pdescuenta As Double) As Boolean
        If PPcodigoR = "" Then
            Return False
        End If
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Prec As Double
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select * FROM servicios where scode=@scode"
        MyCommand.Parameters.AddWithValue("@scode", PPcodigoR)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False
            End If
            Dim ppdescriBI As String = MyData.Rows(0).Item("sdescribe").ToString
            Dim PpIva As String
            Dim pMedida As String
            Dim pdepartamento As String = MyData.Rows(0).Item("sdepartamento").ToString
            Dim pintercode As String = ""
            ' Services have no unit column; every service line uses unit name 0.
            pMedida = DevUniMedidaStr(0)
            Dim pgarantia As String = MyData.Rows(0).Item("sgarantia").ToString
            Dim pextras As String
            Dim pprecio1b As Double
            Dim pprecio2b As Double
            Dim pprecio3b As Double
            Dim pprecio4b As Double
            Dim pprecio5b As Double
            Dim pprecioincotado As Double
            Dim pdescuentob As Double
            Dim pcomisionb As Double
            Dim piva As Double
            Dim pexistenciab As Double = 0
            Dim pCosto As Double
            If IsContribuyente = True Then
                If SinImp = True Then
                    PpIva = DevTaxNameSTR(0)
                Else
                    PpIva = DevTaxNameSTR(Val(MyData.Rows(0).Item("siva").ToString))
                End If
            Else
                PpIva = DevTaxNameSTR(0)
            End If

            pextras = MyData.Rows(0).Item("sextras").ToString
            Dim DifinMoney As Integer = Val(MyData.Rows(0).Item("smoneydif").ToString)
            Dim pitemcost As Double = 0

            If IsNumeric(MyData.Rows(0).Item("scosto").ToString) Then
                pitemcost = MyData.Rows(0).Item("scosto").ToString
            End If

            pitemcost = PriceInDifMoneyUPS(pitemcost, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))


            ' A zero or negative converted cost leaves the line cost at 0.
            If pitemcost > 0 Then
                pCosto = pitemcost
            End If

            pprecio1b = Reemplazardecimales(MyData.Rows(0).Item("sventa1").ToString)
            pprecio2b = Reemplazardecimales(MyData.Rows(0).Item("sventa2").ToString)
            pprecio3b = Reemplazardecimales(MyData.Rows(0).Item("sventa3").ToString)
            pprecio4b = Reemplazardecimales(MyData.Rows(0).Item("sventa4").ToString)
            pprecio1b = PriceInDifMoneyUPS(pprecio1b, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))
            pprecio2b = PriceInDifMoneyUPS(pprecio2b, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))
            pprecio3b = PriceInDifMoneyUPS(pprecio3b, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))
            pprecio4b = PriceInDifMoneyUPS(pprecio4b, DevMonedaValorcambioInternaDBL(DevMonedaSTR(DifinMoney)))
            If PpIva = DevTaxNameSTR(1) Then
                piva = Iva1
            ElseIf PpIva = DevTaxNameSTR(2) Then
                piva = Iva2
            ElseIf PpIva = DevTaxNameSTR(3) Then
                piva = Iva3
            ElseIf PpIva = DevTaxNameSTR(4) Then
                piva = 0
            Else
                piva = 0
            End If
            Dim MayorB As Boolean = False
            Prec = precioDelItem
            If pprecio1b > 0 Then
                If YesIva = True Then
                    pprecio1b = My_Formati(pprecio1b / Val("1." & Replace(Replace(Format(piva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                End If
                If Prec = pprecio1b Then
                    Prec = pprecio1b
                    MayorB = True
                End If
            End If


            If pprecio2b > 0 Then
                If YesIva = True Then
                    pprecio2b = My_Formati(pprecio2b / Val("1." & Replace(Replace(Format(piva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                End If
                If Prec = pprecio2b Then
                    Prec = pprecio2b
                    MayorB = True
                End If
            End If


            If pprecio3b > 0 Then
                If YesIva = True Then
                    pprecio3b = My_Formati(pprecio3b / Val("1." & Replace(Replace(Format(piva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                End If
                If Prec = pprecio3b Then
                    Prec = pprecio3b
                    MayorB = True
                End If
            End If


            If pprecio4b > 0 Then
                If YesIva = True Then
                    pprecio4b = My_Formati(pprecio4b / Val("1." & Replace(Replace(Format(piva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                End If
                If Prec = pprecio4b Then
                    Prec = pprecio4b
                    MayorB = True
                End If
            End If

            ' Same rule as for products: a price matching none of the four tax-free tiers is
            ' raised to at least tier 1.
            If MayorB = False Then
                If Prec < pprecio1b Then
                    Prec = pprecio1b
                End If
            End If
            If IsNumeric(MyData.Rows(0).Item("sdescuenta").ToString) Then
                pdescuentob = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("sdescuenta").ToString, 2, 0))
            Else
                pdescuentob = 0
            End If
            If IsNumeric(MyData.Rows(0).Item("scomision").ToString) Then
                pcomisionb = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("scomision").ToString, 2, 0))
            Else
                pcomisionb = 0
            End If

            CN_Close(CoN)
            Dim cdptot, NewRecalCosto As Double
            cdptot = My_Formati(Prec * cuantos, DecTot, 0)
            NewRecalCosto = My_Formati(pCosto, DecTot, 0)
            ' Passes fixed empty or zero values where product lines carry packaging, lot, size and
            ' colour. Line type 1 is used here and quantity per package is 1.
            If AddItemInPedido(localpedido, Trim(Main.LblFecaja.Text), cuantos, PPcodigoR, Microsoft.VisualBasic.Left(ppdescriBI, 200), Prec, cdptot, PpIva, pMedida, Microsoft.VisualBasic.Left(pgarantia, 70), Microsoft.VisualBasic.Left(pdepartamento, 70), "", "", pextras, "", NewRecalCosto, pdescuentob, pcomisionb, lblidcl.Text, lblvendId.Text, YoSoy, 0, 0, 1, "", "", 0, 0, 0, "", 1, "", "", pexistenciab, 0, "", 0, 0, ItemCodeSignatureUnique(), 0) Then
                Return True
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds a service line from values the caller supplies, without reading the database. The price
    ''' is converted with the currency selected in CmbTipoMoneda. Cost is 0, department and extras
    ''' are "SERVICIO" and the line type is 5. Returns AddItemInPedido's result.
    ''' </summary>
    Private Function IncluirInServiciosF5(localpedido As Integer, PPcodigoR As String, ppdescriBI As String, precioactual As Double, PpIva As String, pMedida As String, pgarantia As String, cuantos As Double, pdescuenta As Double) As Boolean
        If PPcodigoR = "" Then
            Return False
        End If
        Dim piva As Double = 0
        If IsContribuyente = True Then
            If SinImp = False Then
                piva = DevTaxNowValorDbl(PpIva)
            End If
        End If
        ' Unlike the catalogue paths, the currency comes from the form's combo box rather than
        ' from the item's row.
        Dim monedaid As Integer = DevMonedaID(CmbTipoMoneda.Text)
        precioactual = PriceInDifMoneyUPS(precioactual, DevMonedaValorcambioInternaDBL(DevMonedaSTR(monedaid)))
        Dim cdptot, blockcantid As Double
        cdptot = My_Formati(precioactual * cuantos, DecTot, 0)
        ' The cost slot gets 0 rounded to DecTot places.
        blockcantid = My_Formati(0, DecTot, 0)
        Dim locksave As Byte = 5
        ' Client and seller ids are converted with Val here, while the other two paths pass the
        ' label text directly.
        If AddItemInPedido(localpedido, Trim(Main.LblFecaja.Text), cuantos, PPcodigoR, Microsoft.VisualBasic.Left(ppdescriBI, 200), precioactual, cdptot, PpIva, pMedida, Microsoft.VisualBasic.Left(pgarantia, 70), "SERVICIO", "", "", "SERVICIO", "", blockcantid, pdescuenta, 0, Val(lblidcl.Text), Val(lblvendId.Text), YoSoy, 0, 0, locksave, "", "", 0, 0, 0, "", 1, "", "", 0, 0, "", 0, 0, ItemCodeSignatureUnique(), 0) Then
            Return True
        Else
            Return False
        End If

    End Function

#End Region
#End Region

    ''' <summary>
    ''' Leaving the items grid resets the tax-inclusive price label to 0.
    ''' </summary>
    Private Sub db1_LostFocus(sender As Object, e As System.EventArgs) Handles DBItems.LostFocus
        lblprecioiva.Text = 0
    End Sub

#Region "Form"
    ''' <summary>
    ''' Puts the cursor in the RIF box as soon as the form is first shown.
    ''' </summary>
    Private Sub Presupuestos_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        TxtRif.Focus()
    End Sub

    ''' <summary>
    ''' Digits, backspace and Enter are allowed; any other key is cancelled by replacing it with
    ''' ChrW(0).
    ''' </summary>
    Private Sub Txtpedidito_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtpedidito.KeyPress
        ' Caracteres numéricos
        Select Case e.KeyChar
            Case "0"c To "9"c
                ' Nada
            Case ChrW(8)
                ' Retroceso
            Case ChrW(13)
                ' Retorno de carro
            Case Else
                ' Todo lo demás se anula
                e.KeyChar = ChrW(0)
        End Select
        ' Enter runs the same search as the "Buscar presupuesto" menu item.
        If e.KeyChar = ChrW(13) Then
            BuscarPresupToolStripMenuItem.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Works out a budget number from elo and opens it. elo 0 gives 1, 1 the previous number and 2
    ''' the next. elo 3 reloads the last issued number into Imaxlejos and goes there. Example: box
    ''' at 5 with elo 1 gives 4; box at 1 gives 0, which is then raised to 1.
    ''' </summary>
    Private Function Buscapedidospornumer(elo As Short) As Integer
        Dim cntval As Integer
        If elo = 0 Then
            cntval = 1
            GoTo siguepedid
        End If
        If elo = 1 Then
            ' With elo 1 an empty or zero box leaves the method before anything changes.
            If Val(Txtpedidito.Text) < 1 Then Exit Function
            cntval = Val(Txtpedidito.Text) - 1
            If cntval < 1 Then cntval = 1
        ElseIf elo = 2 Then
            cntval = Val(Txtpedidito.Text) + 1
            ' Next never goes past Imaxlejos, so it depends on Imaxlejos having been loaded, for
            ' example by elo 3.
            If cntval >= Imaxlejos Then
                cntval = Imaxlejos
            End If
        ElseIf elo = 3 Then
            Imaxlejos = Val(LoadSecuencial_Numbers("h"))
            cntval = Imaxlejos
        End If
' Any other elo value leaves cntval at 0, which the check below treats as no budget.
siguepedid:
        Txtpedidito.Text = Val(cntval)
        ' Number 0 exits without loading or clearing anything.
        If Txtpedidito.Text = 0 Then
            Exit Function
        ElseIf My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Presupuestos\" & Txtpedidito.Text & ".ste") Then
            If AbrirPresupuesto(Val(Txtpedidito.Text), False) = True Then
                lblEstado.Text = "Presupuesto Existente"
                Me.Text = "Presupuesto Existente # " & Txtpedidito.Text
                ' The totals are recalculated after a budget loads successfully.
                AutosumaFac()
            End If
        Else
            ' A missing file resets the budget number and status, clears the form and calls
            ' DeterminaElCambio.
            lblpresupuestonro.Text = 0
            lblEstado.Text = "Presupuesto No Existente"
            lblinforma.Text = ""
            Me.Text = "No se encuentra el Presupuesto " & cntval
            LocalClear()
            DeterminaElCambio()
        End If
    End Function
    ''' <summary>
    ''' Opens a budget by number, with 0 meaning the latest number held in Imaxlejos.
    ''' </summary>
    Public Sub MostrarPresupuestos(inumerped As Integer)
        If inumerped = 0 Then
            Txtpedidito.Text = Imaxlejos
        Else : Txtpedidito.Text = inumerped
        End If
        ' The Presupuestos folder is created if it is missing before the file is looked for.
        If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder & "Presupuestos\") Then
        Else : My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Presupuestos\")
        End If
        ' If the file is missing, nothing on the form changes except the number in Txtpedidito.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Presupuestos\" & Txtpedidito.Text & ".ste") Then
            If AbrirPresupuesto(Val(Txtpedidito.Text), False) = True Then
                lblEstado.Text = "Presupuesto Existente"
                Me.Text = "Presupuesto Existente # " & Txtpedidito.Text
                AutosumaFac()
                txtsearch.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Enables or disables t1 to t4 and the budget number box together.
    ''' </summary>
    Public Sub Lockpanel(fc As Boolean)
        t1.Enabled = fc
        t2.Enabled = fc
        t3.Enabled = fc
        t4.Enabled = fc
        Txtpedidito.Enabled = fc
    End Sub
#Region "Timer"
    ''' <summary>
    ''' Flashes the saved message by toggling red and blue on each tick. The Tag counts ticks, so it
    ''' must hold a number or Nothing when the timer starts.
    ''' </summary>
    Private Sub Tmrestado_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrestado.Tick
        lblEstado.Text = "Almacenado Satisfactoriamente"
        If lblEstado.ForeColor = Color.Red Then
            lblEstado.ForeColor = Color.Blue
        Else : lblEstado.ForeColor = Color.Red
        End If
        tmrestado.Tag = CInt(tmrestado.Tag) + 1
        ' After 8 ticks (four red/blue cycles) the colour goes back to black. The timer stops and
        ' Tag is reset to 0 so the next save starts counting again.
        If tmrestado.Tag = 8 Then
            lblEstado.ForeColor = Color.Black
            tmrestado.Enabled = False
            tmrestado.Tag = 0
        End If
    End Sub
#End Region
#End Region
End Class
