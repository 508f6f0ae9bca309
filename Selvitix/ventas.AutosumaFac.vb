' Keeps the totals of the ventas sales form in step with the rows of the db1 grid, and sets the
' form up when it loads. AutosumaFac adds up the rows into tax buckets for own and third-party
' lines. It applies the general discount and then the surcharge, works out the tax and writes
' every total label. It also sets the shared flags PREPARAsERIAL and MultiplesVendedores.
' ImplementarMarcasTerceros rewrites each row's third-party mark and then calls AutosumaFac. At
' load, ValidarItemsMaximos sets NlimiteItems and NlimiteconLotes, which AutosumaFac reads when it
' counts lot rows. Comprobar_MaxMoneyinFiscal reads the Lbltotalventa text that AutosumaFac
' writes, so it needs AutosumaFac to have run first.
Option Strict Off
Option Explicit On

Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports PrtFiscal_DevPrSeInst
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds every total label from the db1 rows. Call it after any change to the rows, the
    ''' discount and surcharge percentages (lbldpor, lblprr) or the third-party mark.
    ''' </summary>
    Friend Sub AutosumaFac()
        Dim i As Short
        Dim ItemsConDesc As Integer
        Dim BaseB1 As Double
        Dim BaseB2 As Double
        Dim BaseB3 As Double
        Dim BaseB4 As Double
        Dim Exento As Double
        Dim BaseExe As Double
        Dim Desc1_IVA As Double
        Dim Suma2BaseG As Double
        Dim Suma1BaseG As Double
        Dim DescBImpuesto1 As Double
        Dim DescBImpuesto2 As Double
        Dim DescBImpuesto3 As Double
        Dim DescBImpuesto4 As Double
        Dim DescBExento As Double
        Dim DescBImpuesto5 As Double
        Dim DescBImpuesto1D As Double
        Dim DescBImpuesto2D As Double
        Dim DescBImpuesto3D As Double
        Dim DescBImpuesto4D As Double
        Dim DescBExentoD As Double
        Dim DescBImpuesto5d As Double
        Dim BaseB1T As Double
        Dim BaseB2T As Double
        Dim BaseB3T As Double
        Dim BaseB4T As Double
        Dim BaseExeT As Double
        Dim BaseG1DIVISA As Double
        Dim BaseG2DIVISA As Double
        Dim BaseG3DIVISA As Double
        Dim DescBIVA1 As Double
        Dim DescBIVA2 As Double
        Dim DescBIVA3 As Double
        Dim DescBIVA4 As Double
        Dim DescBExentoT As Double
        Dim DescBIVA1D As Double
        Dim DescBIVA2D As Double
        Dim DescBIVA3D As Double
        Dim DescBIVA4D As Double
        Dim DescBExentoDT As Double
        Dim TotalCosto As Double
        Dim cantItems As Double
        Dim DescIterar As Double
        Dim MontoItemCosto As Double
        Dim Costos As Double
        Dim LimiteLotes As Integer
        Dim cantPiezas As Double
        ' Both flags are cleared before the loop because the loop can only set them to True, so
        ' after the call they describe the current rows alone.
        PREPARAsERIAL = False
        MultiplesVendedores = False
        For i = 0 To db1.Rows.Count - 1
            Dim MontoRenglon As Double = 0
            Dim MontoPorcentaje As Double = 0
            Dim CantRenglon As Double = 0
            Dim EsTerceros1 As Boolean = False
            ' A cell that is not numeric counts as 0, so a row with a blank price or quantity adds
            ' nothing to the bases.
            If IsNumeric(db1.Item(3, i).Value) Then MontoRenglon = CDbl(db1.Item(3, i).Value)
            If IsNumeric(db1.Item(0, i).Value) Then CantRenglon = CDbl(db1.Item(0, i).Value)
            ' ItemsConDesc counts only rows whose column 16 percentage is above zero; a zero or
            ' non-numeric cell leaves the row uncounted.
            If IsNumeric(db1.Item(16, i).Value) Then
                MontoPorcentaje = CDbl(db1.Item(16, i).Value)
                If MontoPorcentaje > 0 Then ItemsConDesc += 1
            End If
            If IsNumeric(db1.Item(38, i).Value) Then cantPiezas += CDbl(db1.Item(38, i).Value)
            ' The line discount is taken from the unit price before it is multiplied by the
            ' quantity. Each step goes through My_Formati with DecTot and mode 0. Price 50, 10 %
            ' and quantity 3 give DescX 5, then 45, then 135.
            Dim DescX As Double = My_Formati(MontoRenglon * MontoPorcentaje / 100, DecTot, 0)
            MontoRenglon = My_Formati(MontoRenglon - DescX, DecTot, 0)
            MontoRenglon = My_Formati(MontoRenglon * CantRenglon, DecTot, 0)
            ' DescIterar gathers column 4 less the net line amount. If column 4 holds 150 for the
            ' row above, 15 is added, and that sum is what lbldesproTot shows.
            DescIterar += My_Formati(CDbl(db1.Item(4, i).Value) - MontoRenglon, DecTot, 0)

            ' Only a column 27 value of exactly 1 marks the row as third-party; any other value
            ' keeps it in the own-account buckets.
            If Val(db1(27, i).Value) = 1 Then EsTerceros1 = True
            ' The row's column 5 tax name picks the bucket, and Select Case takes the first case
            ' that matches. Third-party rows go to the buckets ending in T. The DevTaxNameSTR(10)
            ' name always goes to Exento, with or without the mark. Any name that matches none
            ' goes to BaseExe or BaseExeT.
            Select Case db1.Item(5, i).Value
                Case DevTaxNameSTR(1)
                    If EsTerceros1 Then
                        BaseB1T += MontoRenglon
                    Else
                        BaseB1 += MontoRenglon
                    End If
                Case DevTaxNameSTR(2)
                    If EsTerceros1 Then
                        BaseB2T += MontoRenglon
                    Else
                        BaseB2 += MontoRenglon
                    End If
                Case DevTaxNameSTR(3)
                    If EsTerceros1 Then
                        BaseB3T += MontoRenglon
                    Else
                        BaseB3 += MontoRenglon
                    End If

                Case DevTaxNameSTR(4)
                    If EsTerceros1 Then
                        BaseB4T += MontoRenglon
                    Else
                        BaseB4 += MontoRenglon
                    End If
                ' Exento has no third-party bucket, so third-party rows with this tax name still
                ' add to the own-account totals.
                Case DevTaxNameSTR(10)
                    Exento += MontoRenglon
                Case Else
                    If EsTerceros1 Then
                        BaseExeT += MontoRenglon
                    Else
                        BaseExe += MontoRenglon
                    End If
            End Select

            ' Column 0 is read again here. It feeds cantItems and weights the column 11 unit cost,
            ' so TotalCosto is the sum of column 11 times column 0 over all rows.
            Costos = 0
            If IsNumeric(db1.Item(0, i).Value) Then Costos = CDbl(db1.Item(0, i).Value)
            cantItems += Costos
            MontoItemCosto = 0
            If IsNumeric(db1.Item(11, i).Value) Then MontoItemCosto = CDbl(db1.Item(11, i).Value)
            TotalCosto += (MontoItemCosto * Costos)

            ' Lot rows are counted only when ValidarItemsMaximos has set NlimiteconLotes. A row
            ' counts when both column 18 and column 19 are non-empty.
            If NlimiteconLotes Then
                If CStr(db1.Item(18, i).Value) <> "" And CStr(db1.Item(19, i).Value) <> "" Then
                    LimiteLotes += 1
                End If
            End If
            ' Comparing a string with Nothing treats Nothing as an empty string, so this test
            ' means column 10 is not blank after trimming.
            If Val(db1.Item(0, i).Value) > 2 And Trim(db1.Item(10, i).Value) <> Nothing Then
                PREPARAsERIAL = True
            End If
            If Val(db1.Item(0, i).Value) > 0 And Val(db1.Item(26, i).Value) > 0 Then
                MultiplesVendedores = True
            End If

        Next

        ColorearInterFilas(db1, Color.Gainsboro)
        Dim porDesc As Double = 0
        Dim porpprr As Double = 0

        ' The label is cleared here so that it holds text only when the PvpEnOtraMOneda branch at
        ' the end fills it.
        LbllaotraMoneda.Text = ""

        If IsContribuyente = True Then
            lbliva.Text = Iva1 & " %"
        End If
        ' A label that is not numeric leaves its percentage at 0, and then the discount or
        ' surcharge changes nothing.
        If IsNumeric(lbldpor.Text) Then porDesc = CDbl(lbldpor.Text)
        If IsNumeric(lblprr.Text) Then porpprr = CDbl(lblprr.Text)

        'DESCUENTOS

        DescBImpuesto1 = BaseB1 * porDesc / 100
        DescBImpuesto2 = BaseB2 * porDesc / 100
        DescBImpuesto3 = BaseB3 * porDesc / 100
        DescBImpuesto4 = BaseB4 * porDesc / 100
        DescBExento = Exento * porDesc / 100
        DescBImpuesto5 = BaseExe * porDesc / 100

        ' The general discount is taken from each bucket after the line discounts. Third-party
        ' buckets are reduced in the same way, so BaseB1T of 200 at 5 % gives 10.
        DescBIVA1 = BaseB1T * porDesc / 100
        DescBIVA2 = BaseB2T * porDesc / 100
        DescBIVA3 = BaseB3T * porDesc / 100
        DescBIVA4 = BaseB4T * porDesc / 100

        DescBExentoT = BaseExeT * porDesc / 100


        ' Only the reduced bases go through My_Formati. The discount amounts stay unformatted and
        ' are summed into DescTot1 and DescTot2 below.
        BaseB1 = My_Formati(BaseB1 - DescBImpuesto1, DecTot, 0)
        BaseB2 = My_Formati(BaseB2 - DescBImpuesto2, DecTot, 0)
        BaseB3 = My_Formati(BaseB3 - DescBImpuesto3, DecTot, 0)
        BaseB4 = My_Formati(BaseB4 - DescBImpuesto4, DecTot, 0)
        Exento = My_Formati(Exento - DescBExento, DecTot, 0)
        BaseExe = My_Formati(BaseExe - DescBImpuesto5, DecTot, 0)

        BaseB1T = My_Formati(BaseB1T - DescBIVA1, DecTot, 0)
        BaseB2T = My_Formati(BaseB2T - DescBIVA2, DecTot, 0)
        BaseB3T = My_Formati(BaseB3T - DescBIVA3, DecTot, 0)
        BaseB4T = My_Formati(BaseB4T - DescBIVA4, DecTot, 0)
        BaseExeT = My_Formati(BaseExeT - DescBExentoT, DecTot, 0)

        ' The surcharge (lblprr, applied as "Recargo") is taken on the base already reduced by the
        ' general discount, not on the original base. Base 100 with 10 % general and 5 % surcharge:
        ' 100 becomes 90, then 4.50 is added, giving 94.50, not 95.
        DescBImpuesto1D = BaseB1 * porpprr / 100
        DescBImpuesto2D = BaseB2 * porpprr / 100
        DescBImpuesto3D = BaseB3 * porpprr / 100
        DescBImpuesto4D = BaseB4 * porpprr / 100
        DescBExentoD = Exento * porpprr / 100
        DescBImpuesto5d = BaseExe * porpprr / 100

        ' The third-party surcharge is also taken on bases already reduced by the general
        ' discount, as for the own-account buckets.
        DescBIVA1D = BaseB1T * porpprr / 100
        DescBIVA2D = BaseB2T * porpprr / 100
        DescBIVA3D = BaseB3T * porpprr / 100
        DescBIVA4D = BaseB4T * porpprr / 100

        DescBExentoDT = BaseExeT * porpprr / 100


        BaseB1 = My_Formati(BaseB1 + DescBImpuesto1D, DecTot, 0)
        BaseB2 = My_Formati(BaseB2 + DescBImpuesto2D, DecTot, 0)
        BaseB3 = My_Formati(BaseB3 + DescBImpuesto3D, DecTot, 0)
        BaseB4 = My_Formati(BaseB4 + DescBImpuesto4D, DecTot, 0)
        BaseExe = My_Formati(BaseExe + DescBImpuesto5d, DecTot, 0)
        Exento = My_Formati(Exento + DescBExentoD, DecTot, 0)

        BaseB1T = My_Formati(BaseB1T + DescBIVA1D, DecTot, 0)
        BaseB2T = My_Formati(BaseB2T + DescBIVA2D, DecTot, 0)
        BaseB3T = My_Formati(BaseB3T + DescBIVA3D, DecTot, 0)
        BaseB4T = My_Formati(BaseB4T + DescBIVA4D, DecTot, 0)
        BaseExeT = My_Formati(BaseExeT + DescBExentoDT, DecTot, 0)


        Dim DescTot1 As Double
        Dim DescTot2 As Double
        Dim DescTotPP1 As Double
        Dim DescTotPP2 As Double
        ' DescTot1 and DescTotPP1 sum the own-account discount and surcharge; DescTot2 and
        ' DescTotPP2 sum the third-party ones. The two kinds are shown apart in lbldesc and
        ' lblrecarga.
        DescTot1 = DescBImpuesto1 + DescBImpuesto2 + DescBImpuesto3 + DescBImpuesto4 + DescBImpuesto5 + DescBExento
        DescTot2 = DescBIVA1 + DescBIVA2 + DescBIVA3 + DescBIVA4 + DescBExentoT
        DescTotPP1 = DescBImpuesto1D + DescBImpuesto2D + DescBImpuesto3D + DescBImpuesto4D + DescBImpuesto5d + DescBExentoD
        DescTotPP2 = DescBIVA1D + DescBIVA2D + DescBIVA3D + DescBIVA4D + DescBExentoDT

        ' IVA CALCULOS

        Desc1_IVA = My_Formati(BaseB1 * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), DecTot, 0) 'replace
        ' These lines turn a percentage into a fraction. Iva2 = 16 formats as "16.00" or "16,00".
        ' The dot or comma is dropped, so Val reads "0.1600" and gives 0.16. Val always uses a dot,
        ' so this works under either decimal separator.
        Suma2BaseG = My_Formati(BaseB2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), DecTot, 0) 'replace
        ' Only the first three buckets of each group are taxed, at Iva1, Iva2 and Iva3. BaseB4,
        ' BaseExe and Exento, and their third-party buckets, add to the bases but add no tax here.
        Suma1BaseG = My_Formati(BaseB3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), DecTot, 0) 'replace

        ' Third-party tax uses the same three rates and the same conversion from percentage to
        ' fraction as the own-account tax.
        BaseG1DIVISA = My_Formati(BaseB1T * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), DecTot, 0) 'replace
        BaseG2DIVISA = My_Formati(BaseB2T * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), DecTot, 0) 'replace
        BaseG3DIVISA = My_Formati(BaseB3T * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), DecTot, 0) 'replace




        Dim BaseTot1 As Double
        Dim BaseTot2 As Double
        Dim IvaTot1 As Double
        Dim IvaTot2 As Double
        Dim MnedaDescIva As String
        ' BaseTot1 holds six buckets because Exento has no third-party counterpart, so BaseTot2
        ' holds five.
        BaseTot1 = BaseB1 + BaseB2 + BaseB3 + BaseB4 + BaseExe + Exento
        BaseTot2 = BaseB1T + BaseB2T + BaseB3T + BaseB4T + BaseExeT

        IvaTot1 = Desc1_IVA + Suma2BaseG + Suma1BaseG
        IvaTot2 = BaseG1DIVISA + BaseG2DIVISA + BaseG3DIVISA
        ' A non-contributor always gets the text "Exento". A contributor gets an empty text when
        ' there is no tax, and one rate's text when only that rate has tax; Iva1 of 16 gives "16
        ' %". Any other mix gives "Var. %". Only own-account tax is weighed.
        MnedaDescIva = "Exento"

        If IsContribuyente = True Then
            If Desc1_IVA = 0 And Suma2BaseG = 0 And Suma1BaseG = 0 Then
                MnedaDescIva = ""
            ElseIf Desc1_IVA > 0 And Suma2BaseG = 0 And Suma1BaseG = 0 Then
                MnedaDescIva = Format(Iva1, "00") & " %"
            ElseIf Suma2BaseG > 0 And Desc1_IVA = 0 And Suma1BaseG = 0 Then
                MnedaDescIva = Format(Iva2, "00") & " %"
            ElseIf Suma1BaseG > 0 And Desc1_IVA = 0 And Suma2BaseG = 0 Then
                MnedaDescIva = Format(Iva3, "00") & " %"
            Else
                MnedaDescIva = "Var. %"
            End If
        End If

        ' Mode 1 of My_Formati is used for every label, while mode 0 was used for the sums above.
        lbldesc.Text = My_Formati(DescTot1 + DescTot2, DecTot, 1)
        lblrecarga.Text = My_Formati(DescTotPP1 + DescTotPP2, DecTot, 1)
        lbldespro.Text = CStr(ItemsConDesc)
        lbldesproTot.Text = My_Formati(DescIterar, DecTot, 1)
        lblb1.Text = My_Formati(BaseB1, DecTot, 1)
        lblb2.Text = My_Formati(BaseB2, DecTot, 1)
        lblb3.Text = My_Formati(BaseB3, DecTot, 1)
        lblb4.Text = My_Formati(BaseB4, DecTot, 1)
        lblex.Text = My_Formati(BaseExe, DecTot, 1)
        lblGastosReemb.Text = My_Formati(Exento, DecTot, 1)

        lbli1.Text = My_Formati(Desc1_IVA, DecTot, 1)
        lbli2.Text = My_Formati(Suma2BaseG, DecTot, 1)
        lbli3.Text = My_Formati(Suma1BaseG, DecTot, 1)


        lblB1T.Text = My_Formati(BaseB1T, DecTot, 1)
        lblb2T.Text = My_Formati(BaseB2T, DecTot, 1)
        lblb3T.Text = My_Formati(BaseB3T, DecTot, 1)
        lblb4T.Text = My_Formati(BaseB4T, DecTot, 1)
        lblexT.Text = My_Formati(BaseExeT, DecTot, 1)
        lbli1T.Text = My_Formati(BaseG1DIVISA, DecTot, 1)
        lbli2T.Text = My_Formati(BaseG2DIVISA, DecTot, 1)
        lbli3T.Text = My_Formati(BaseG3DIVISA, DecTot, 1)

        lbliva.Text = MnedaDescIva
        lbltotcosto.Text = My_Formati(TotalCosto, DecTot, 1)
        ' The subtotal adds the general discounts back onto the bases, which carry the
        ' surcharge. In the 100 / 10 % / 5 % case it shows 104.50.
        LBLSUBtotal.Text = My_Formati(BaseTot1 + BaseTot2 + DescTot1 + DescTot2, DecTot, 1)


        ' lblimpuestos adds own and third-party tax, while lblTotalTerceros shows only the
        ' third-party base plus its tax.
        lblimpuestos.Text = My_Formati(IvaTot1 + IvaTot2, DecTot, 1)
        lblTotalTerceros.Text = My_Formati(BaseTot2 + IvaTot2, DecTot, 1)

        ' The retention rests on the lblimpuestos text written just above being read back with
        ' CDbl. Tax of 160 at MeRetienenIVA 75 gives 120 in lblivaret. This code branch also sets
        ' lblislr to 0.
        If Val(lblagente.Text) = 1 And MeRetienenIVA > 0 Then
            Dim PorcentajeRete As Double
            PorcentajeRete = MeRetienenIVA
            lblivaret.Text = (CDbl(lblimpuestos.Text) * PorcentajeRete) / 100
            lblislr.Text = 0
        End If
        ' lbligtf is added to the total only when the grid has rows, so an empty sale shows a
        ' total of 0.
        Dim DevolucionIva As Double = 0
        If db1.RowCount > 0 Then
            If IsNumeric(lbligtf.Text) Then
                DevolucionIva = CDbl(lbligtf.Text)
            End If
        End If

        Dim Total As Double
        ' The total adds both groups' bases, which already carry discount and surcharge, plus
        ' their tax and lbligtf. Own base 94.50 at 16 % gives 94.50 plus 15.12, which is 109.62
        ' before lbligtf.
        Total = BaseTot1 + IvaTot1 + BaseTot2 + IvaTot2 + DevolucionIva
        Lbltotalventa.Text = My_Formati(Total, DecTot, 1)

        lbltotalarticulos.Text = cantItems
        lblrenglon.Text = db1.Rows.Count
        ' The lot count from the loop is kept in the Tag of the row-count label and not shown as
        ' text.
        lblrenglon.Tag = LimiteLotes
        lblQtyPiezas.Text = cantPiezas
        ' When the sale's currency label differs from Mone, lblhidemone shows the total converted
        ' at that currency's collection rate, prefixed with the currency name.
        If lblmoneda.Text <> Mone.ToString() Then lblhidemone.Text = lblmoneda.Text & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(lblmoneda.Text), Total, lblmoneda.Text), DecTot, 1)
        ' When PvpEnOtraMOneda is set, the total is also shown in Monex1 through
        ' PriceInDifMoneyDownS at Monex1's collection rate.
        If PvpEnOtraMOneda Then LbllaotraMoneda.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(Total, DevMonedaValorcambioDeCobroDBL(Monex1.ToString())), DecTot, 1)
        LbltotalventaClon.Text = Mone.ToString & " " & Lbltotalventa.Text

    End Sub

    ''' <summary>
    ''' Fills or clears the third-party header labels and then sets column 27 of every row to 1 or
    ''' 0. The mark therefore applies to the whole sale and never to single lines. It then calls
    ''' AutosumaFac, so all amounts move between the own and third-party buckets at once.
    ''' </summary>
    Friend Sub ImplementarMarcasTerceros(isTerceros As Boolean, nnombre As String, nrif As String, nid As Integer)
        If isTerceros Then
            LblRifTerceros.Text = nrif
            lblNombreTerceros.Text = nnombre
            lblidterceros.Text = nid
            lblFacturacaTercerosPro.Text = 1

        Else

            LblRifTerceros.Text = ""
            lblNombreTerceros.Text = ""
            lblidterceros.Text = 0
            lblFacturacaTercerosPro.Text = 0
        End If
        Dim I As Int16
        For I = 0 To db1.Rows.Count - 1
            If isTerceros Then
                db1.Item(27, I).Value = 1
            Else
                db1.Item(27, I).Value = 0
            End If
        Next


        AutosumaFac()
    End Sub

    ''' <summary>
    ''' Resets both limits first, so every early exit leaves no item limit and no lot counting.
    ''' Those exits are a fiscal printer, digital invoicing, no invoice printer, or a printer name
    ''' starting with "Ticke". Otherwise Facturacion gives the item limit and the lot setting. An
    ''' exception ends the attempt and keeps whatever was set before it.
    ''' </summary>
    Private Sub ValidarItemsMaximos()
        NlimiteItems = 0
        NlimiteconLotes = False
        If Pfiscal Then Exit Sub
        If UsingDigInvoice Then Exit Sub
        If ImpFact.ToString = Nothing Then Exit Sub
        If Microsoft.VisualBasic.Left(ImpFact.ToString, 5) = "Ticke" Then Exit Sub

        Try

            Dim p As New Facturacion
            NlimiteItems = p.ObtenerMaximodeItems(ImpFact.ToString)
            Dim LoteCheque As Integer = p.ObtenerSiUsaLotes(ImpFact.ToString)
            If LoteCheque = 1 Then
                NlimiteconLotes = True
            End If
        Catch ex As Exception

        End Try
    End Sub

    'PORTESDE FISCALES
    Private Function Comprobar_serialesV() As Boolean
        ' Returns True only when SerObl is on and at least one row has column 12 equal to 1 while
        ' column 10 is blank. Rows with other column 12 values are never counted.
        If SerObl = False Then Return False
        Dim i As Integer
        Dim contador As Integer
        For i = 0 To db1.Rows.Count - 1
            If Val(db1.Item(12, i).Value) = 1 And Trim(db1.Item(10, i).Value) = Nothing Then
                contador += 1
            End If

        Next
        If contador > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns True when a fiscal printer is in use and GET_Restricci_Money gives a non-zero result
    ''' for a row's column 4 amount (mode 0) or for the sale total (mode 1). The total is read from
    ''' the Lbltotalventa text, so AutosumaFac must have filled it.
    ''' </summary>
    Private Function Comprobar_MaxMoneyinFiscal() As Boolean
        If Pfiscal = False Then Return False
        Dim Cant As Integer
        Dim f As New Fiscales
        For p As Integer = 0 To db1.Rows.Count - 1
            Dim monto As Double = 0
            If IsNumeric(db1.Item(4, p).Value) Then monto = CDbl(db1.Item(4, p).Value)
            If f.GET_Restricci_Money(ImpFact.ToString, monto, 0) <> 0 Then Cant += 1
        Next
        If f.GET_Restricci_Money(ImpFact.ToString, CDbl(Lbltotalventa.Text), 1) <> 0 Then Cant += 1
        If Cant > 0 Then Return True Else Return False
    End Function

    Private Sub ventas_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        ELocal_inicia(db1)
        CargarSetupValues()
        ReCargarTasasdeCambio()
        Conf_Local_OPEN()
        ' If no local currency was loaded, the setup and exchange rates are read once more after
        ' half a second; there is no further retry.
        If Mone.ToString = "" Then
            System.Threading.Thread.Sleep(500)
            CargarSetupValues()
            ReCargarTasasdeCambio()
        End If
        lbltipe1.BackColor = MyColorDordaBex

        Label11.BackColor = MyColorDordaBex
        Label29.BackColor = MyColorDordaBex
        lblrestringir.BackColor = MyColorDordaBex

        EnMonedaActualToolStripMenuItem.Text = "En Moneda " & Mone.ToString
        EnMonedaAToolStripMenuItem.Text = "En Moneda " & Monex1.ToString
        EnMonedaBToolStripMenuItem.Text = "En Moneda " & Monex2.ToString

        mnumoneda1.Text = "En Moneda " & Mone.ToString
        mnumoneda2.Text = "En Moneda " & Monex1.ToString
        mnumoneda3.Text = "En Moneda " & Monex2.ToString


        mnuConsult1.Text = "En Moneda " & Mone.ToString
        MnuConsult2.Text = "En Moneda " & Monex1.ToString
        MnuConsult3.Text = "En Moneda " & Monex2.ToString

        mnumoneda1.Checked = False
        mnumoneda2.Checked = False
        mnumoneda3.Checked = False

        If hCodiBoolQR = False Then
            TlQrctrlf6.Visible = False
        End If

        ' With a single currency the sale is fixed to Mone. The other currency choices and the
        ' currency label are hidden, so the currency test at the end of AutosumaFac does not fill
        ' lblhidemone.
        If OtraMonedaFac = False Then

            lblmoneda.Text = Mone.ToString
            mnumoneda1.CheckState = CheckState.Checked
            mnumoneda2.CheckState = CheckState.Unchecked
            mnumoneda3.CheckState = CheckState.Unchecked
            mnumoneda2.Visible = False
            mnumoneda3.Visible = False
            Label25.Visible = False
            lblmoneda.Visible = False
        End If

        LocalIniciaConf()
        txtprecio.Enabled = False
        txtcant.Enabled = False

        ' The price and quantity boxes start disabled and are enabled only when the matching menu
        ' items were left checked by LocalIniciaConf.
        If EscogerCantidadToolStripMenuItem.CheckState = CheckState.Checked Then txtcant.Enabled = True
        If SelecionarPreciosToolStripMenuItem.CheckState = CheckState.Checked Then txtprecio.Enabled = True
        If PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Checked Then
            Label32.Text = "Ref..."
        End If
        If predefinirPrServicio.CheckState = CheckState.Checked Then
            lbltipe1.Text = "Servicios"
        End If
        If ParkCrlMdl Then ParkingControlToolStripMenuItem.Visible = True
        label31.Text = "Precio " & DevMonedaSTR(MonedaAlgoritmo)
        lblrestringir.Text = ""
        ' This fills in the currency when OtraMonedaFac left it empty, so later currency checks
        ' compare against a real value.
        If lblmoneda.Text = "" Then lblmoneda.Text = Mone.ToString
        LinkLabel1.Text = "Sub Total " & Mone.ToString
        Label8.Text = "Total " & IVApais.ToString

        Label5.Text = "Total"
        Label19.Text = IDpais.ToString

        ComprobarEnuso()

        If trcuenta = False Then
            lblcard.Visible = False
            Label26.Visible = False
        End If


        If exigeClienteVentas = True Then
            TxtRif.ReadOnly = False

        Else
            TxtRif.ReadOnly = True
        End If


        ' The form's mode is taken from its title text. Consignment orders lock customer and order
        ' actions, and both special modes turn off the full self-consumption action and show a
        ' different icon on the invoice button.
        If Me.Text = "Nuevo pedido de Consignación" Then
            tladdcustom.Enabled = False
            AgregarClienteToolStripMenuItem.Enabled = False
            TxtRif.ReadOnly = True
            GuardarPedidoToolStripMenuItem.Enabled = False
            AbrirPedidoToolStripMenuItem.Enabled = False
            tlsavepedido.Enabled = False
            tlopenpedido.Enabled = False
            ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.Enabled = False
            cmdfacturar.Image = My.Resources.accept
        ElseIf Me.Text = "Ventas por Apartados" Then
            ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.Enabled = False
            cmdfacturar.Image = My.Resources.accept
        Else
            ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.Enabled = True
            cmdfacturar.Image = My.Resources.printer
        End If
        If LovenDen = True Then
            MnuSealsee.Visible = True
            If Val(lblvendId.Text) > 0 Then LblSealsOne.Text = RellenarVendedorSTR(CInt(Val(lblvendId.Text)))
        End If


        DisplayLCD("Bienvenido a:", NombreEmpresa.ToString)
        db1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.Location = New Point(3, 5)
        ' ValidarItemsMaximos runs at load, so NlimiteconLotes is set before AutosumaFac counts
        ' lot rows.
        ValidarItemsMaximos()
        If MOdAduana Then
            IncluirDatosDeImportaciónToolStripMenuItem.Visible = True
            TlExpedientIMport.Visible = True

        End If
    End Sub

End Class
