' Totals a grid of sales documents by document type and shows the results in two banks of paired
' title and value labels on the form. Sumar_R1 blanks every label through LocalClear, reads each
' row of Db1 once and colours rows by type. It then writes the upper lt/lte bank and the lower
' LblTit/LblCampo bank, and several later figures are re-read from label text written earlier, so
' those writes must stay in order. The grid's click and key handlers keep Slrow1 in step with the
' current row, and a double click or Enter hands off to Proceder.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form


    '----------------------------------------------
    '----------------------------------------------
    '----------------------------------------------
    Public Sub Sumar_R1()
        ' This walks every row of Db1 once, adding each document type to its own totals, then
        ' fills both label grids. Any exception ends it with a message. Labels already written keep
        ' their values and the rest stay blank.
        Try
            ' Blanking first means a run that stops on an exception leaves the labels it never
            ' reached empty, and never leaves stale figures from an earlier run.
            LocalClear()
            Dim i As Integer
            Dim TF As Double = 0
            Dim TN As Double = 0
            Dim TNC As Double = 0
            Dim TNTE As Double = 0
            Dim TNCO As Double = 0
            Dim TC As Double = 0
            Dim TG As Double = 0
            Dim TE As Double = 0
            Dim TSS As Double = 0
            Dim TRETIRO As Double = 0
            ' TAB, TAB_ND and TAB_NC keep per-bucket sums for FCT, NDB and NCD rows. Index 0 holds
            ' the exempt amount, 1 to 3 the three rated bases, 4 the zero-rate base and 5 the
            ' additional base; element 6 is never touched.
            Dim TAB(6) As Double
            Dim TAB_ND As Double() = New Double(6) {}
            Dim TAB_NC As Double() = New Double(6) {}
            Dim TDESC As Double = 0
            Dim TDESC_NTE As Double = 0
            Dim TPROP As Double = 0
            Dim NFT As Integer = 0
            Dim NDESC As Integer = 0
            Dim NTE As Integer = 0
            Dim NCOB As Integer = 0
            Dim NADM As Integer = 0
            Dim TTFCTADOV As Double = 0
            Dim TTFCTADON As Double = 0
            Dim TTFKEY As Double = 0
            Dim TTNTADO As Double = 0
            Dim TTNTADO_CRE As Double = 0
            Dim TTNTADO_KEY As Double = 0

            Dim TTFKEY_CRE As Double = 0
            Dim TTFCTADO_CRE As Double = 0

            Dim TTAB_TR_EFECTIVO As Double = 0
            Dim TTAB_IGTF As Double = 0
            Dim NRET_IVA_DOCS As Integer = 0
            Dim MVADM As Integer = 0
            Dim esta As String

            ' The type tests below are separate Ifs rather than ElseIf, but a row's column 1 holds
            ' one value, so each row adds to at most one type block. The tallies after those
            ' blocks run for every row whatever its type.
            For i = 0 To Db1.Rows.Count - 1
                ' Non-numeric cells are overwritten with 0 in the grid itself, not just in a local
                ' copy, so the CDbl calls further down never see text in these columns. Running
                ' the sum also edits the grid.
                If IsNumeric(Db1.Item(8, i).Value) = False Then Db1.Item(8, i).Value = 0
                If IsNumeric(Db1.Item(18, i).Value) = False Then Db1.Item(18, i).Value = 0 ' monto divisas- iva retenido del doc
                Dim MONTO_ORIGEN As Double = Db1.Item(8, i).Value
                Dim MONTO_IVA_RET_ORIGEN As Double = Db1.Item(18, i).Value

                If IsNumeric(Db1.Item(15, i).Value) = False Then Db1.Item(15, i).Value = 0 'EXENTAS
                If IsNumeric(Db1.Item(11, i).Value) = False Then Db1.Item(11, i).Value = 0 'BI1
                If IsNumeric(Db1.Item(12, i).Value) = False Then Db1.Item(12, i).Value = 0 'BI2
                If IsNumeric(Db1.Item(13, i).Value) = False Then Db1.Item(13, i).Value = 0 'BI3
                If IsNumeric(Db1.Item(14, i).Value) = False Then Db1.Item(14, i).Value = 0 'BI0
                If IsNumeric(Db1.Item(22, i).Value) = False Then Db1.Item(22, i).Value = 0 'Iva RETENIDO EN VENTA 
                If IsNumeric(Db1.Item(32, i).Value) = False Then Db1.Item(32, i).Value = 0 'BAdic
                If IsNumeric(Db1.Item(35, i).Value) = False Then Db1.Item(35, i).Value = 0 'BiGTF

                ' FCT is the only type that fills TAB. Each bucket is added to both its own slot
                ' and MTL, so TF ends up with the row total, e.g. exempt 50 plus BI1 1000 gives TF
                ' += 1050.
                If Db1.Item(1, i).Value = "FCT" Then
                    Dim TL As Double = 0
                    Dim MTL As Double = 0
                    TL = Db1.Item(15, i).Value 'EXENTAS
                    TAB(0) += TL
                    MTL += TL
                    TL = Db1.Item(11, i).Value 'BI1
                    TAB(1) += TL
                    MTL += TL
                    TL = Db1.Item(12, i).Value 'BI2
                    TAB(2) += TL
                    MTL += TL
                    TL = Db1.Item(13, i).Value 'BI3
                    TAB(3) += TL
                    MTL += TL
                    TL = Db1.Item(14, i).Value 'BI0
                    TAB(4) += TL
                    MTL += TL
                    TL = Db1.Item(32, i).Value 'BAdic
                    TAB(5) += TL
                    MTL += TL

                    '_____________________________
                    '_____________________________
                    TF += MTL
                    ' NFT counts FCT, NDB and NCD rows together and becomes the "Documentos
                    ' fiscales" figure. NTE rows are counted apart in NTE.
                    NFT += 1
                    '_____________________________
                    '_____________________________
                    '________________________________
                    'FACTURAS CONTADO
                    '________________________________
                    If Db1.Item(7, i).Value = "CONTADO" Then TTFCTADOV += MONTO_ORIGEN Else TTFCTADO_CRE += MONTO_ORIGEN
                    ' Val turns text that isn't a number into 0, so only a column 29 value of
                    ' exactly 1 counts as flagged. Every other value falls to the Else branch,
                    ' which adds column 18 instead of column 8.
                    If Val(Db1.Item(29, i).Value) = 1 Then
                        TTFKEY += MONTO_ORIGEN
                        'COLOREAR EL DOCUMENTO
                        ColorearUnaLinea(Db1, i, Color.LightGray)
                    Else
                        TTFKEY_CRE += MONTO_IVA_RET_ORIGEN
                    End If
                    'CONTAR LOS QUE LLEVAN IGTF

                    If CDbl(Db1.Item(35, i).Value) > 0 Then
                        ' A row counts here only when its column 35 base is strictly positive. Its
                        ' base is added to TTAB_IGTF, which later feeds the IGTF totals.
                        NRET_IVA_DOCS += 1
                        TTAB_IGTF += CDbl(Db1.Item(35, i).Value)
                    End If

                    '_____________________________
                    '_____________________________
                    'DESCUENTO DE ALGUN PRODUCTO
                    'que se hubiese retenido iva 
                    If IsNumeric(Db1.Item(22, i).Value) Then TDESC += CDbl(Db1.Item(22, i).Value)

                End If
                ' NDB rows build the same six buckets as FCT rows, but in TAB_ND, and later add to
                ' the upper totals instead of reducing them.
                If Db1.Item(1, i).Value = "NDB" Then
                    Dim TL As Double = 0
                    Dim MTL As Double = 0
                    TL = Db1.Item(15, i).Value
                    TAB_ND(0) += TL
                    MTL += TL
                    TL = Db1.Item(11, i).Value
                    TAB_ND(1) += TL
                    MTL += TL
                    TL = Db1.Item(12, i).Value
                    TAB_ND(2) += TL
                    MTL += TL
                    TL = Db1.Item(13, i).Value
                    TAB_ND(3) += TL
                    MTL += TL
                    TL = Db1.Item(14, i).Value
                    TAB_ND(4) += TL
                    MTL += TL
                    TL = Db1.Item(32, i).Value 'BAdic
                    TAB_ND(5) += TL
                    MTL += TL
                    '_____________________________
                    '_____________________________
                    TN += MTL
                    NFT += 1
                    '_____________________________
                    '_____________________________
                    If CDbl(Db1.Item(35, i).Value) > 0 Then
                        NRET_IVA_DOCS += 1
                        TTAB_IGTF += CDbl(Db1.Item(35, i).Value)
                    End If
                    '_____________________________
                    '_____________________________
                    'DESCUENTO DE ALGUN PRODUCTO
                    If IsNumeric(Db1.Item(22, i).Value) Then TDESC += CDbl(Db1.Item(22, i).Value)
                End If
                ' NCD amounts pass through Math.Abs, so a credit note lowers the upper totals
                ' whether it was stored positive or negative. For example, BI1 of -100 puts 100 in
                ' TAB_NC(1), which is then subtracted when lte3 is built.
                If Db1.Item(1, i).Value = "NCD" Then
                    Dim TL As Double = 0
                    Dim MTL As Double = 0
                    TL = Math.Abs(CDbl(Db1.Item(15, i).Value))
                    TAB_NC(0) += TL
                    MTL += TL
                    TL = Math.Abs(CDbl(Db1.Item(11, i).Value))
                    TAB_NC(1) += TL
                    MTL += TL
                    TL = Math.Abs(CDbl(Db1.Item(12, i).Value))
                    TAB_NC(2) += TL
                    MTL += TL
                    TL = Math.Abs(CDbl(Db1.Item(13, i).Value))
                    TAB_NC(3) += TL
                    MTL += TL
                    TL = Math.Abs(CDbl(Db1.Item(14, i).Value))
                    TAB_NC(4) += TL
                    MTL += TL
                    TL = Math.Abs(CDbl(Db1.Item(32, i).Value)) 'BAdic
                    TAB_NC(5) += TL
                    MTL += TL

                    '_____________________________
                    '_____________________________
                    TNC += MTL

                    '_____________________________
                    '_____________________________
                    NFT += 1
                    ' Only this row gets the pink colour. A later integrity failure on the same
                    ' row repaints it with PaleVioletRed.
                    ColorearUnaLinea(Db1, i, Color.LightPink)
                    '_____________________________
                    '_____________________________
                    TTFKEY_CRE += MONTO_IVA_RET_ORIGEN  'IVA que se causo en una devolucion (estuvo retenido o no
                    'ESTO CUENTA CO EL IGTF DE LAS DEVOLUCIONES
                    Dim NCREDITO_IGTF As Double = Math.Abs(CDbl(Db1.Item(35, i).Value))
                    ' A credit note carrying an IGTF base undoes one counted document and its
                    ' base. For example, an invoice with a base of 500 and a credit note with 200
                    ' leave 1 - 1 = 0 documents and a base of 300. A net base of zero or less
                    ' gives no IGTF further down.
                    If NCREDITO_IGTF > 0 Then
                        NRET_IVA_DOCS -= 1
                        TTAB_IGTF -= NCREDITO_IGTF
                    End If
                    If IsNumeric(Db1.Item(22, i).Value) Then TDESC += CDbl(Db1.Item(22, i).Value)
                End If
                ' NTE rows put nothing into the tax buckets or NFT. Their amount, less the column
                ' 22 value, goes into TNTE, and that same column 22 value is kept apart in
                ' TDESC_NTE.
                If Db1.Item(1, i).Value = "NTE" Then
                    '_____________________________
                    '_____________________________
                    TNTE += MONTO_ORIGEN - CDbl(Db1.Item(22, i).Value)
                    NTE += 1
                    '_____________________________
                    '_____________________________
                    If Db1.Item(7, i).Value = "CONTADO" Then TTNTADO += MONTO_ORIGEN Else TTNTADO_CRE += MONTO_ORIGEN
                    If Val(Db1.Item(29, i).Value) = 1 Then
                        TTNTADO_KEY += MONTO_ORIGEN
                        'COLOREAR EL DOCUMENTO
                        ColorearUnaLinea(Db1, i, Color.LightGray)
                    Else
                        TTFKEY_CRE += MONTO_IVA_RET_ORIGEN
                    End If
                    'DESCUENTO DE ALGUN PRODUCTO
                    If IsNumeric(Db1.Item(22, i).Value) Then TDESC_NTE += CDbl(Db1.Item(22, i).Value)
                End If
                ' COB and PAG rows both increment NCOB, so the counts later stored in
                ' LblCampo5.Tag and LblCampo6.Tag are the same combined number.
                If Db1.Item(1, i).Value = "COB" Then
                    TC += MONTO_ORIGEN

                    'COLOREAR EL DOCUMENTO
                    ColorearUnaLinea(Db1, i, Color.LightBlue)
                    '_____________________________
                    '_____________________________
                    '_____________________________
                    '_____________________________
                    NCOB += 1
                End If
                If Db1.Item(1, i).Value = "PAG" Then
                    TG += MONTO_ORIGEN
                    'COLOREAR EL DOCUMENTO
                    ColorearUnaLinea(Db1, i, Color.LightSeaGreen)
                    '_____________________________
                    '_____________________________
                    NCOB += 1
                End If
                ' The absolute value is used, so an ADM amount of -75 still adds 75 to the salidas
                ' total.
                If Db1.Item(1, i).Value = "ADM" Then
                    'Esto es un retiro de anticipo
                    TE += Math.Abs(MONTO_ORIGEN)
                    'COLOREAR EL DOCUMENTO
                    ColorearUnaLinea(Db1, i, Color.LightSalmon)
                    '_____________________________
                    '_____________________________
                    NADM += 1
                End If
                If IsNumeric(Db1.Item(19, i).Value) Then TNCO += CDbl(Db1.Item(19, i).Value) ' sumado las entregas
                '_____________________________
                '_____________________________

                'IMPUESTO RETENIDO
                If IsNumeric(Db1.Item(21, i).Value) Then TSS += CDbl(Db1.Item(21, i).Value)
                '_____________________________
                '_____________________________
                If IsNumeric(Db1.Item(23, i).Value) Then TRETIRO += CDbl(Db1.Item(23, i).Value)
                'TOTAL PROPINAS
                If IsNumeric(Db1.Item(24, i).Value) Then TPROP += CDbl(Db1.Item(24, i).Value)
                ' NDESC counts only rows whose column 34 is positive, but the sum adds every
                ' numeric value, negatives included.
                If IsNumeric(Db1.Item(34, i).Value) Then
                    If CDbl(Db1.Item(34, i).Value) > 0 Then NDESC += 1
                    TTAB_TR_EFECTIVO += CDbl(Db1.Item(34, i).Value) '   monto de descuento
                End If
                '_____________________________
                '_____________________________
                'INTEGRIDAD DE DOCS

                esta = "36"
                If CDbl("0") = 3 Or CDbl("0") = 7 Then esta = "37"
                ' Any row whose integrity cell is not "OK" is counted for the warning at the end
                ' and painted PaleVioletRed. An empty (Nothing) cell throws here, and the Catch
                ' then ends the whole sum.
                If Db1.Item(esta, i).Value.Equals("OK") = False Then
                    MVADM += 1
                    ColorearUnaLinea(Db1, i, Color.PaleVioletRed)
                End If

                '_____________________________
                '_____________________________

            Next
            '_____________________________________________________________________________
            'llenando el grid -1
            '_____________________________________________________________________________
            lt1.Text = "Documentos fiscales"
            ' NFT is an Integer put straight into Text, so no number formatting is applied to the
            ' document count.
            lte1.Text = NFT

            lt2.Text = "Total Exento"
            ' Each exempt or base line is invoice buckets plus debit-note buckets minus
            ' credit-note buckets, e.g. 1000 + 100 - 100 = 1000.
            lte2.Text = My_Formati(TAB(0) + TAB_ND(0) - TAB_NC(0), DecTot, 1)

            lt3.Text = "Total B.I. " & Iva1 & " %"
            lte3.Text = My_Formati(TAB(1) + TAB_ND(1) - TAB_NC(1), DecTot, 1)
            lt4.Text = "T." & IVApais.ToString & " " & Iva1 & " %"

            ' The tax is computed from the already formatted base text, not the raw sum, so it
            ' works on the rounded displayed figure. For example, lte3 of 1000.00 with Iva1 of 16
            ' gives 1000 * 16.00 / 100 = 160.
            lte4.Text = My_Formati(CDbl(lte3.Text) * Format(Iva1, "00.00") / 100, DecTot, 1)

            lt5.Text = "Total B.I. " & Iva2 & " %"
            lte5.Text = My_Formati(TAB(2) + TAB_ND(2) - TAB_NC(2), DecTot, 1)
            lt6.Text = "T." & IVApais.ToString & " " & Iva2 & " %"

            lte6.Text = My_Formati(CDbl(lte5.Text) * Format(Iva2, "00.00") / 100, DecTot, 1)

            lt7.Text = "Total B.I. " & Iva3 & " %"
            lte7.Text = My_Formati(TAB(3) + TAB_ND(3) - TAB_NC(3), DecTot, 1)
            lt8.Text = "T." & IVApais.ToString & " " & Iva3 & " %"
            lte8.Text = My_Formati(CDbl(lte7.Text) * Format(Iva3, "00.00") / 100, DecTot, 1)

            ' The zero-rate line uses the literal 0 as its rate, so lte10 is always zero whatever
            ' base lte9 shows.
            lt9.Text = "Total B.I. " & 0 & " %"
            lte9.Text = My_Formati(TAB(4) + TAB_ND(4) - TAB_NC(4), DecTot, 1)
            lt10.Text = "T." & IVApais.ToString & " " & 0 & " %"
            lte10.Text = My_Formati(CDbl(lte9.Text) * Format(0, "00.00") / 100, DecTot, 1)

            lt11.Text = "T." & IVApais.ToString & " Retenido"
            lte11.Text = My_Formati(TSS, DecTot, 1)
            lte11.ForeColor = Color.Red

            lt12.Text = "Total B.I. " & DevTaxNameSTR(5) & " %"
            lte12.Text = My_Formati(TAB(5) + TAB_ND(5) - TAB_NC(5), DecTot, 1)

            lt13.Text = "Total B.I. IGTF"
            ' TTAB_IGTF can end up zero or negative after credit notes, and it is shown as it is.
            ' Only the derived IGTF amount below is held at zero.
            lte13.Text = My_Formati(TTAB_IGTF, DecTot, 1)
            lte13.ForeColor = Color.Gray
            lt14.Text = "Documentos con IGTF"
            lte14.Text = My_Formati(NRET_IVA_DOCS, 0, 1)
            lte14.ForeColor = Color.Gray
            'Para mostrar los totales completos
            Dim TIGTF As Double = 0
            ' When the net base is positive the IGTF amount is 3 % of it, e.g. 300 * 0.03 = 9.
            ' Otherwise it stays 0.
            If TTAB_IGTF > 0 Then TIGTF = TTAB_IGTF * 0.03
            lt15.Text = "Total IGTF " & Lblmoneda.Text
            lte15.Text = My_Formati(TIGTF, DecTot, 1)

            ' Both sums are read back from the label texts, so lte2 through lte12 must already be
            ' written. The totals add the figures as displayed, not the unrounded sums.
            Dim MMMM1 As Double = My_Formati(CDbl(lte2.Text) + CDbl(lte3.Text) + CDbl(lte5.Text) + CDbl(lte7.Text) + CDbl(lte9.Text) + CDbl(lte12.Text), DecTot, 0)
            Dim MMMM2 As Double = My_Formati(CDbl(lte4.Text) + CDbl(lte6.Text) + CDbl(lte8.Text) + CDbl(lte10.Text), DecTot, 0)

            lt16.Text = "Total Documentos " & Lblmoneda.Text
            ' The document total is bases plus taxes plus IGTF. For example, 1050 + 160 + 9 gives
            ' 1219.
            lte16.Text = My_Formati(MMMM1 + MMMM2 + TIGTF, DecTot, 1)

            '_________________________________________________________________________
            '_________________________________________________________________________
            '_________________________________________________________________________
            LblTit1.Text = "Tot Bruto facturado " & Lblmoneda.Text
            LblCampo1.Text = My_Formati(TF, DecTot, 1)
            LblTit2.Text = "Tot Bruto N.Débito " & Lblmoneda.Text
            LblCampo2.Text = My_Formati(TN, DecTot, 1)
            LblTit3.Text = "Tot Bruto N.Crédit " & Lblmoneda.Text
            LblCampo3.Text = My_Formati(TNC, DecTot, 1)
            LblTit4.Text = "Total O.Entrega " & Lblmoneda.Text
            LblCampo4.Text = My_Formati(TNTE, DecTot, 1)
            ' The Tag holds the count of documents behind the amount, so other code can read the
            ' number without parsing text.
            LblCampo4.Tag = NTE
            LblTit5.Text = "Tot Ingreso Cobros " & Lblmoneda.Text
            LblCampo5.Text = My_Formati(TC, DecTot, 1)
            LblCampo5.Tag = NCOB
            LblTit6.Text = "Tot Ingreso Otros " & Lblmoneda.Text
            LblCampo6.Text = My_Formati(TG, DecTot, 1)
            LblCampo6.Tag = NCOB
            LblTit7.Text = "Total Salidas " & Lblmoneda.Text
            LblCampo7.Text = My_Formati(TE, DecTot, 1)
            LblCampo7.Tag = NADM
            LblTit8.Text = "Documentos sin ingreso " & Lblmoneda.Text
            ' This sums the column 8 amounts of FCT and NTE rows flagged with column 29 equal to
            ' 1, the same rows painted LightGray above.
            LblCampo8.Text = My_Formati(TTFKEY + TTNTADO_KEY, DecTot, 1)
            LblTit9.Text = "Tot Facturas Contado " & Lblmoneda.Text
            LblCampo9.Text = My_Formati(TTFCTADOV, DecTot, 1)
            LblTit10.Text = "Tot Facturas Crédito " & Lblmoneda.Text
            LblCampo10.Text = My_Formati(TTFCTADO_CRE, DecTot, 1)
            LblTit11.Text = "Tot O.Entrega Contado " & Lblmoneda.Text
            LblCampo11.Text = My_Formati(TTNTADO, DecTot, 1)
            LblTit12.Text = "Tot O.Entrega Crédito " & Lblmoneda.Text
            LblCampo12.Text = My_Formati(TTNTADO_CRE, DecTot, 1)
            LblTit13.Text = "Total Costos Salidas " & Lblmoneda.Text
            ' TTFKEY_CRE gathers column 18 from unflagged FCT and NTE rows and from every NCD row.
            LblCampo13.Text = My_Formati(TTFKEY_CRE, DecTot, 1)
            '_________________________________________________________________________
            LblTit14.Text = "Tot Retiro Efectivo " & Lblmoneda.Text
            LblCampo14.Text = My_Formati(TRETIRO, DecTot, 1)
            '_____________________________________________________________________________
            '_____________________________________________________________________________
            '_____________________________________________________________________________
            Dim TCR As Double = 0
            ' TCR re-reads the four tax labels, so it matches the taxes shown in the upper bank to
            ' the cent.
            TCR = CDbl(lte4.Text) + CDbl(lte6.Text) + CDbl(lte8.Text) + CDbl(lte10.Text)
            LblTit15.Text = "Total " & IVApais.ToString & " Causado " & Lblmoneda.Text
            LblCampo15.Text = My_Formati(TCR, DecTot, 1)

            LblTit16.Text = "Total " & IVApais.ToString & " Retenido " & Lblmoneda.Text
            LblCampo16.Text = My_Formati(TSS, DecTot, 1)

            Dim TIGTFP As Double = 0
            If TTAB_IGTF > 0 Then TIGTFP = TTAB_IGTF * 0.03
            LblTit17.Text = "Total IGTF Percibido " & Lblmoneda.Text
            LblCampo17.Text = My_Formati(TIGTFP, DecTot, 1)

            LblTit18.Text = "Docs. con Descuento "
            LblCampo18.Text = My_Formati(NDESC, 0, 1)
            LblTit19.Text = "Total Descuentos " & Lblmoneda.Text
            LblCampo19.Text = My_Formati(TTAB_TR_EFECTIVO, DecTot, 1)
            Dim TUTILIDAD As Double = 0
            ' TUTILIDAD is an intermediate figure. It appears unchanged only inside the last
            ' line's formula, and the label below subtracts more from it.
            TUTILIDAD = TF + TCR + TNTE + TIGTFP - TNC
            LblTit20.Text = "Total Utilidad " & Lblmoneda.Text
            ' Expanded, this shows TF + TNTE + TIGTFP - TNC - TTFKEY_CRE - TTFKEY, because TCR is
            ' added in TUTILIDAD and taken out again here. For example, 1050 + 280 + 9 - 100 - 40
            ' - 0 = 1199.
            LblCampo20.Text = My_Formati(TUTILIDAD - TTFKEY_CRE - (TCR + TTFKEY), DecTot, 1)

            ''Un Punto especial es que Restaurante Panaderia Charcuteria  
            If CDbl("0") = 3 Or CDbl("0") = 7 Then
                LblTit21.Text = "Total Propinas " & Lblmoneda.Text
                LblTit22.Text = "Total Servicios " & Lblmoneda.Text
            End If
            ' The tips value is written every time, even though its title is set only inside the
            ' If above. Otherwise the title stays blank from LocalClear.
            LblCampo21.Text = My_Formati(TPROP, DecTot, 1)
            '_____________________________________________________________________________
            LblCampo22.Text = My_Formati(TDESC + TDESC_NTE, DecTot, 1)
            '_____________________________________________________________________________
            LblTit24.Text = "Ventas+Ingresos-Devol " & Lblmoneda.Text
            ' For example, with TUTILIDAD 1359, other income 200, collections 500 and flagged
            ' amounts 0, this shows 2059.
            LblCampo24.Text = My_Formati(TUTILIDAD + TG + TC - TTFKEY, DecTot, 1)
            '_____________________________________________________________________________
            '_____________________________________________________________________________
            'INTEGRIDAD-ADMINISTRATIVAS
            If MVADM > 0 Then MsgBox("¡Existen " & MVADM & " Registros alterados por intrusión en la Base de Datos!", MsgBoxStyle.Exclamation, "Intrusión reconocida en la Base de Datos")
        Catch ex As Exception
            ' Only the message is shown. Totals computed so far are dropped, and labels not yet
            ' written keep the blank text LocalClear gave them.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)
        End Try


    End Sub


    '-------------------------
    '-------------------------
    '-------------------------
    '-------------------------
    Private Sub LocalClear()
        ' Blanks every title and value label of both banks, including LblTit23/LblCampo23, which
        ' Sumar_R1 never fills, so that pair stays empty after a sum.
        LblTit1.Text = ""
        LblCampo1.Text = ""
        LblTit2.Text = ""
        LblCampo2.Text = ""
        LblTit3.Text = ""
        LblCampo3.Text = ""
        LblTit4.Text = ""
        LblCampo4.Text = ""
        LblTit5.Text = ""
        LblCampo5.Text = ""
        LblTit6.Text = ""
        LblCampo6.Text = ""
        LblTit7.Text = ""
        LblCampo7.Text = ""
        LblTit8.Text = ""
        LblCampo8.Text = ""
        LblTit9.Text = ""
        LblCampo9.Text = ""
        LblTit10.Text = ""
        LblCampo10.Text = ""
        LblTit11.Text = ""
        LblCampo11.Text = ""
        LblTit12.Text = ""
        LblCampo12.Text = ""
        LblTit13.Text = ""
        LblCampo13.Text = ""
        LblTit14.Text = ""
        LblCampo14.Text = ""
        LblTit15.Text = ""
        LblCampo15.Text = ""
        LblTit16.Text = ""
        LblCampo16.Text = ""
        LblTit17.Text = ""
        LblCampo17.Text = ""
        LblTit18.Text = ""
        LblCampo18.Text = ""
        LblTit19.Text = ""
        LblCampo19.Text = ""
        LblTit20.Text = ""
        LblCampo20.Text = ""
        LblTit21.Text = ""
        LblCampo21.Text = ""
        LblTit22.Text = ""
        LblCampo22.Text = ""
        LblTit23.Text = ""
        LblCampo23.Text = ""
        LblTit24.Text = ""
        LblCampo24.Text = ""

        'superior
        lt1.Text = ""
        lte1.Text = ""
        lt2.Text = ""
        lte2.Text = ""
        lt3.Text = ""
        lte3.Text = ""
        lt4.Text = ""
        lte4.Text = ""
        lt5.Text = ""
        lte5.Text = ""
        lt6.Text = ""
        lte6.Text = ""
        lt7.Text = ""
        lte7.Text = ""
        lt8.Text = ""
        lte8.Text = ""
        lt9.Text = ""
        lte9.Text = ""
        lt10.Text = ""
        lte10.Text = ""
        lt11.Text = ""
        lte11.Text = ""
        lt12.Text = ""
        lte12.Text = ""
        lt13.Text = ""
        lte13.Text = ""
        lt14.Text = ""
        lte14.Text = ""
        lt15.Text = ""
        lte15.Text = ""
        lt16.Text = ""
        lte16.Text = ""


        '_____________________________________________________________________________
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        ' The row count guard keeps an empty grid from setting Slrow1. Otherwise Slrow1 tracks the
        ' current row so other form code can read the selected document.
        If Db1.Rows.Count < 1 Then Exit Sub
        Slrow1 = Db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' KeyUp runs after the grid has moved its current cell, so arrow key navigation leaves Slrow1
    ''' on the row just reached.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles Db1.KeyUp
        If Db1.Rows.Count < 1 Then Exit Sub
        Slrow1 = Db1.CurrentRow.Index
    End Sub


    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles Db1.DoubleClick
        If Db1.Rows.Count < 1 Then Exit Sub
        ' The selected row is taken from the grid's own current row state, not from Slrow1, when
        ' Proceder is reached by a double click.
        Proceder()

    End Sub
    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Db1.KeyPress
        If Db1.Rows.Count < 1 Then Exit Sub
        ' ChrW(13) is the carriage return sent by Enter, so Enter acts the same as a double click.
        ' Every other key is ignored here.
        If e.KeyChar = ChrW(13) Then
            Proceder()
        End If
    End Sub


End Class
