' Recomputes the order totals shown on the sales form from the rows of the db1 grid, and reports
' failures when a product cannot be added. AutosumaFacQuitar walks each row once. For each row it
' applies the line discount, sorts the net amount into one of six tax buckets, and tallies
' quantity, cost, lots, and the serial and seller flags. It then applies the form's discount
' percent and surcharge percent bucket by bucket, derives IVA for three rates, and writes
' subtotal, taxes, withholding and total to labels. The currency labels are filled last because
' they read Lbltotalventa.Text after it is set.
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Windows.Forms.ListView
Imports System.Security.Cryptography
Imports DTPDFiscalCOM

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the failed-add details to the local error log, then shows the same text to the user
    ''' as a critical message. The details are type, code, description, quantity, order and the
    ''' VenderSinExiste flag.
    ''' </summary>
    Private Sub ReportarInicidencia()
        Errores_locales("Ventas", "Error al incluir el " & lbltipe1.Text & " )" & LBLCODE.Text & " " & lblfind.Text & " x " & txtcant.Text & ")", "Al incluir producto al pedido " & lblpedido.Text & " sinexiste:" & VenderSinExiste)
        MsgBox("¡Ha ocurrido un Error al Incluir el " & lbltipe1.Text & " )" & LBLCODE.Text & " " & lblfind.Text & " x " & txtcant.Text & ")", MsgBoxStyle.Critical, "Error al procesar")
    End Sub

    ''' <summary>
    ''' Rebuilds every total label from scratch on each call. The accumulators start at zero, so
    ''' calling it again after rows change gives fresh figures, and an empty grid yields zero
    ''' totals.
    ''' </summary>
    Friend Sub AutosumaFacQuitar()

        Dim row As Short
        Dim n As Integer
        Dim PorIva1Base, PorIva2Base, PorIva3Base, PorIva4Base, Desc1, Desc2, Desc3, Desc4, Desc5, Desc6,
        Sumafac, Totcosto, DescARR As Double
        Dim lostotalesDesc(5), lostotalesPRR(5) As Double

        Dim cont_lotes As Integer = 0

        ' Cleared first so it stays blank unless PvpEnOtraMOneda fills it at the end.
        LbllaotraMoneda.Text = ""

        If IsContribuyente Then lbliva.Text = Iva1 & " %"

        ' Both flags are reset here and only set to True inside the loop, so they reflect the
        ' current rows alone.
        PREPARAsERIAL = False

        MultiplesVendedores = False
        For row = 0 To db1.Rows.Count - 1

            Dim Cpreciovta As Double = 0
            Dim Cdescto As Double = 0
            Dim Cmontu As Double = 0

            ' A non-numeric cell leaves its price, quantity or discount at 0, so such a row adds
            ' nothing to the buckets.
            If IsNumeric(db1.Item(3, row).Value) Then
                Cpreciovta = db1.Item(3, row).Value
            End If
            If IsNumeric(db1.Item(0, row).Value) Then
                Cmontu = db1.Item(0, row).Value
            End If
            If IsNumeric(db1.Item(16, row).Value) Then
                Cdescto = db1.Item(16, row).Value
                ' n counts rows that carry a line discount and is shown in lbldespro.
                If Cdescto > 0 Then n = n + 1
            End If


            ' The discount is taken per unit and then multiplied by quantity, with My_Formati at
            ' DecTot after each step. Example: price 100, 15 %, quantity 3 gives 15 off per unit,
            ' 85 net and 255 for the line.
            Dim DescPorcentualUnitario As Double = My_Formati(Cpreciovta * Cdescto / 100, DecTot, 0) 'siguiendo mejor las lineas de impresion de las teorias de facturacion fiscal.

            Cpreciovta = My_Formati(Cpreciovta - DescPorcentualUnitario, DecTot, 0)

            Cpreciovta = My_Formati(Cpreciovta * Cmontu, DecTot, 0)

            ' If column 4 holds 300 for the row in that example, DescARR grows by 45. The sum is
            ' shown in lbldesproTot.
            DescARR += My_Formati(CDbl(db1.Item(4, row).Value) - Cpreciovta, DecTot, 0)

            ' The first of DevTaxNameSTR(1) to (5) that matches column 5 picks the bucket. Any
            ' other name, empty included, lands in Desc6.
            If db1(5, row).Value = DevTaxNameSTR(1) Then
                Desc1 += Cpreciovta

            ElseIf db1(5, row).Value = DevTaxNameSTR(2) Then
                Desc2 += Cpreciovta

            ElseIf db1(5, row).Value = DevTaxNameSTR(3) Then
                Desc3 += Cpreciovta

            ElseIf db1(5, row).Value = DevTaxNameSTR(4) Then
                Desc4 += Cpreciovta

            ElseIf db1(5, row).Value = DevTaxNameSTR(5) Then
                Desc5 += Cpreciovta

            Else
                Desc6 += Cpreciovta

            End If


            Dim Ccantidad As Double = 0
            If IsNumeric(db1.Item(0, row).Value) Then
                Ccantidad = db1.Item(0, row).Value
            End If

            ' Quantity is read again from column 0. Sumafac is the item count, and cost is column
            ' 11 times quantity.
            Sumafac += Ccantidad
            Dim CpreciocostoUni As Double = 0
            If IsNumeric(db1(11, row).Value) Then CpreciocostoUni = db1(11, row).Value
            Totcosto += (CpreciocostoUni * Ccantidad)

            If NlimiteconLotes = True Then
                ' A row counts toward lots only when both column 18 and column 19 are non-empty;
                ' the count ends up in lblrenglon.Tag.
                If CStr(db1.Item(18, row).Value) <> "" And CStr(db1.Item(19, row).Value) <> "" Then cont_lotes += 1
            End If

            ' VB compares Nothing as an empty string, so this needs a quantity above 2 and a
            ' non-blank column 10.
            If Val(db1.Item(0, row).Value) > 2 And Trim(db1.Item(10, row).Value) <> Nothing Then 'util para el onfly con seriales
                PREPARAsERIAL = True
            End If

            If Val(db1.Item(0, row).Value) > 0 And Val(db1.Item(26, row).Value) > 0 Then MultiplesVendedores = True

        Next

        ColorearInterFilas(db1, Color.Gainsboro)

        ' Reset to 0 so the implicit text-to-Double conversions below do not throw on non-numeric
        ' text.
        If Not IsNumeric(lbldpor.Text) Then lbldpor.Text = 0
        If Not IsNumeric(lblprr.Text) Then lblprr.Text = 0

        ' Index 3 holds the Desc6 share, while 4 and 5 hold Desc4 and Desc5; lostotalesPRR uses
        ' the same order. Example: Desc1 of 255 at 10 % gives 25.5 off, leaving 229.5.
        lostotalesDesc(0) = (Desc1 * lbldpor.Text) / 100
        lostotalesDesc(1) = (Desc2 * lbldpor.Text) / 100
        lostotalesDesc(2) = (Desc3 * lbldpor.Text) / 100
        lostotalesDesc(3) = (Desc6 * lbldpor.Text) / 100 ' no tengo impuesto exonto
        lostotalesDesc(4) = (Desc4 * lbldpor.Text) / 100
        lostotalesDesc(5) = (Desc5 * lbldpor.Text) / 100


        Desc1 = My_Formati(Desc1 - lostotalesDesc(0), DecTot, 0)
        Desc2 = My_Formati(Desc2 - lostotalesDesc(1), DecTot, 0)
        Desc3 = My_Formati(Desc3 - lostotalesDesc(2), DecTot, 0)
        Desc4 = My_Formati(Desc4 - lostotalesDesc(4), DecTot, 0)
        Desc5 = My_Formati(Desc5 - lostotalesDesc(5), DecTot, 0)
        Desc6 = My_Formati(Desc6 - lostotalesDesc(3), DecTot, 0)

        ' The surcharge applies to the already discounted buckets: 229.5 at 5 % adds 11.475 before
        ' My_Formati.
        lostotalesPRR(0) = (Desc1 * lblprr.Text) / 100
        lostotalesPRR(1) = (Desc2 * lblprr.Text) / 100
        lostotalesPRR(2) = (Desc3 * lblprr.Text) / 100
        lostotalesPRR(3) = (Desc6 * lblprr.Text) / 100
        lostotalesPRR(4) = (Desc4 * lblprr.Text) / 100
        lostotalesPRR(5) = (Desc5 * lblprr.Text) / 100

        Desc1 = My_Formati(Desc1 + lostotalesPRR(0), DecTot, 0)
        Desc2 = My_Formati(Desc2 + lostotalesPRR(1), DecTot, 0)
        Desc3 = My_Formati(Desc3 + lostotalesPRR(2), DecTot, 0)
        Desc4 = My_Formati(Desc4 + lostotalesPRR(4), DecTot, 0)
        Desc6 = My_Formati(Desc6 + lostotalesPRR(3), DecTot, 0)
        Desc5 = My_Formati(Desc5 + lostotalesPRR(5), DecTot, 0)


        lbldesc.Text = My_Formati((lostotalesDesc(0) + lostotalesDesc(1) + lostotalesDesc(2) + lostotalesDesc(3) + lostotalesDesc(4) + lostotalesDesc(5)), DecTot, 1)
        lblrecarga.Text = My_Formati((lostotalesPRR(0) + lostotalesPRR(1) + lostotalesPRR(2) + lostotalesPRR(3) + lostotalesPRR(4) + lostotalesPRR(5)), DecTot, 1)
        lbldespro.Text = n
        lbldesproTot.Text = My_Formati(DescARR, DecTot, 1)

        'calcular impuestos IVA
        PorIva1Base = My_Formati(Desc1 * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), DecTot, 0)
        ' The rate becomes a fraction through text. For 16, "16.00" or "16,00" becomes "0.1600",
        ' and Val reads 0.16 either way. This holds only for rates below 100.
        PorIva2Base = My_Formati(Desc2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), DecTot, 0)
        PorIva3Base = My_Formati(Desc3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), DecTot, 0)
        ' Bucket 4 uses a literal rate of 0, so PorIva4Base is 0 here. Desc5 gets no tax amount at
        ' all, yet both buckets still count in the totals.
        PorIva4Base = My_Formati(Desc4 * Val("0." & Replace(Replace(Format(0, "00.00"), ",", ""), ".", "")), DecTot, 0)

        lblb1.Text = My_Formati(Desc1, DecTot, 1)
        lblb2.Text = My_Formati(Desc2, DecTot, 1)
        lblb3.Text = My_Formati(Desc3, DecTot, 1)
        lblb4.Text = My_Formati(Desc4, DecTot, 1)
        lblex.Text = My_Formati(Desc6, DecTot, 1)

        lbli1.Text = My_Formati(PorIva1Base, DecTot, 1)
        lbli2.Text = My_Formati(PorIva2Base, DecTot, 1)
        lbli3.Text = My_Formati(PorIva3Base, DecTot, 1)

        lbliva.Text = ""
        If IsContribuyente Then

            ' A single rate is shown only when exactly one tax amount is positive. Mixed rates
            ' show Var. %, no tax leaves it blank, and non-contribuyentes keep the empty text set
            ' above.
            If PorIva1Base = 0 And PorIva2Base = 0 And PorIva3Base = 0 And PorIva4Base = 0 Then
                lbliva.Text = ""
            ElseIf PorIva1Base > 0 And PorIva2Base = 0 And PorIva3Base = 0 And PorIva4Base = 0 Then
                lbliva.Text = Format(Iva1, "00") & " %"
            ElseIf PorIva2Base > 0 And PorIva1Base = 0 And PorIva3Base = 0 And PorIva4Base = 0 Then
                lbliva.Text = Format(Iva2, "00") & " %"
            ElseIf PorIva3Base > 0 And PorIva1Base = 0 And PorIva2Base = 0 And PorIva4Base = 0 Then
                lbliva.Text = Format(Iva3, "00") & " %"
            ElseIf PorIva4Base > 0 And PorIva1Base = 0 And PorIva2Base = 0 And PorIva3Base = 0 Then
                lbliva.Text = Format(0, "00") & " %"
            Else
                lbliva.Text = "Var. %"
            End If

        End If

        lbltotcosto.Text = My_Formati(Totcosto, DecTot, 1)

        ' Adding the global discounts back makes the subtotal equal the bucket totals before that
        ' discount but after the surcharge.
        LBLSUBtotal.Text = My_Formati(Desc1 + Desc2 + Desc3 + Desc4 + Desc5 + Desc6 + lostotalesDesc(0) + lostotalesDesc(1) + lostotalesDesc(2) + lostotalesDesc(3) + lostotalesDesc(4) + lostotalesDesc(5), DecTot, 1)


        lblimpuestos.Text = My_Formati(PorIva1Base + PorIva2Base + PorIva3Base + PorIva4Base, DecTot, 1)

        If Val(lblagente.Text) = 1 And MeRetienenIVA > 0 Then
            Dim PorcentIVARET As Double
            PorcentIVARET = MeRetienenIVA '30% ó 75%

            ' Example: taxes of 160 with MeRetienenIVA at 75 give 120 withheld. lblislr is zeroed
            ' in the same case.
            lblivaret.Text = (lblimpuestos.Text * PorcentIVARET) / 100
            lblislr.Text = 0
        End If

        ' IGTF comes from its label and counts as 0 unless that text is numeric.
        Dim ValuaeIGTF As Double = 0
        If IsNumeric(lbligtf.Text) Then ValuaeIGTF = lbligtf.Text


        ' The total is the discounted, surcharged buckets plus taxes plus IGTF; withholding is not
        ' subtracted here.
        Lbltotalventa.Text = My_Formati(Desc1 + Desc2 + Desc3 + Desc4 + Desc5 + Desc6 + CDbl(lblimpuestos.Text) + ValuaeIGTF, DecTot, 1)

        lbltotalarticulos.Text = Sumafac
        lblrenglon.Text = db1.Rows.Count

        'FT en LOTES
        lblrenglon.Tag = cont_lotes

        ' A converted total is shown only when the order currency differs from Mone, using that
        ' currency's collection rate.
        If lblmoneda.Text <> Mone.ToString Then
            lblhidemone.Text = lblmoneda.Text & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(lblmoneda.Text), Lbltotalventa.Text, lblmoneda.Text), DecTot, 1)
        End If

        If PvpEnOtraMOneda Then LbllaotraMoneda.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(Lbltotalventa.Text, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)

        ' The clone label repeats the total, prefixed with the base currency Mone.
        LbltotalventaClon.Text = Mone.ToString & " " & Lbltotalventa.Text

    End Sub


End Class
