' Draws one printed page of a sale document: an invoice, a credit note or a debit note. It draws
' the document three times side by side, with each copy shifted right by CorX. Each copy has a
' header, an item table read from Objtt and, once every row has been drawn, a totals footer. All
' positions, fonts, gaps and optional sections come from entries of Plt_Opciones. Cory holds the
' current vertical position, and TituloFactura advances it. The fields ItemsImpresos (next row to
' draw) and ItemsActuales (slots used on this copy) carry over between copies and between
' PrintPage calls, so a long document keeps going on the next copy or page. HasMorePages is set
' from how the third copy ended.
Imports System.Data.SqlClient
Imports System.Web.Hosting


Imports System.Drawing.Printing
Imports ZXing
Imports System.Drawing.Imaging
Imports PrtFiscal_DevPrSeInst

Partial Public Class Facturacion




#Region "impresión en Planillas"

    ''' <summary>
    ''' Runs as a PrintPage handler and draws from document fields set before printing starts. Item
    ''' drawing resumes at whatever row ItemsImpresos holds, so it must be 0 at the start of a job
    ''' for the first copy to begin with the first row.
    ''' </summary>
    Private Sub FlegalHorizontalDoble(sender As Object, ev As PrintPageEventArgs)
        ' NomfontC is reassigned several times below. The "Precio" headers for Monex1 and Monex2
        ' use whatever it holds at that moment: 8 pt bold, or 8 pt italic if the digital-invoice
        ' branch ran.
        Dim NomfontC As New Font("Arial", 8, FontStyle.Bold)
        Dim sf As New StringFormat()
        sf.Alignment = StringAlignment.Far
        Dim sf1 As New StringFormat(StringFormatFlags.NoClip)
        sf1.Alignment = StringAlignment.Near

        ' Line steps are the font size plus 4 units. With Plt_Opciones(47) = 8, each header line
        ' moves Cory down 12. With Plt_Opciones(48) = 7, each item line moves it down 11.
        Dim SALTOlet As Integer = Plt_Opciones(47) + 4
        Dim SALTOitem As Integer = Plt_Opciones(48) + 4

        Dim SaltoL As Boolean
        Dim VXX As Integer

        SaltoL = False
        CorX = 0
        Dim CntL As Integer
        ' Three passes, one per copy. CorX is 0 on the first pass and is set at the bottom of the
        ' loop for the next one.
        For CntL = 0 To 2
            'imprimimos titulo de la Planilla
            Cory = Plt_Opciones(17) * SALTOlet
            Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
            '1era x para actualizar
            VXX = Cory + 2

            ' The serial line and the document lines below are right-aligned through sf, so
            ' Plt_Opciones(23) + CorX is their right edge, not their left.
            If Plt_Opciones(0) = 1 Then 'en esta opcion llevamos el numero de serial de la impresora
                ev.Graphics.DrawString("Serie " + NserieLocal.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(23) + CorX, Cory, sf)
                Cory += SALTOlet
            End If
            Dim Sexta As String = ""
            If Plt_Opciones(11) = 1 Then Sexta = Plt_Datos(1)
            '-----------
            'Titulo
            Dim Titulos As String = DocSTR.ToString + " "
            Dim NumFACdoc As String = NFacturaGeneral

            ' EtipoDoc picks the title and number: 1 gives a credit note with NCreditoGeneral, 2
            ' gives a debit note with NDebitogeneral, and any other value gives DocSTR with
            ' NFacturaGeneral. Sexta is appended only when Plt_Opciones(11) = 1.
            If EtipoDoc = 1 Then
                Titulos = "Nota de Crédito " + Sexta
                NumFACdoc = NCreditoGeneral
            ElseIf EtipoDoc = 2 Then
                Titulos = "Nota de Débito " + Sexta
                NumFACdoc = NDebitogeneral
            Else
                Titulos = DocSTR.ToString + " " + Sexta
                NumFACdoc = NFacturaGeneral
            End If


            Dim forma2 As String
            ' Left-pads numeric document numbers with zeros to Plt_Opciones(19) digits. For
            ' example, with 8 digits, "1234" becomes "00001234". Non-numeric numbers, or a width
            ' of 0, leave the text unchanged. The affected-document number below gets the same
            ' treatment.
            If Plt_Opciones(19) > 0 And IsNumeric(NumFACdoc) Then
                forma2 = Format(Val(NumFACdoc), StrDup(Plt_Opciones(19), "0"))
                NumFACdoc = forma2
            End If
            'Documento Afectado
            Dim DocAfectado As String = NdocAfectado1.ToString

            Dim forma As String
            If Plt_Opciones(19) > 0 And IsNumeric(DocAfectado) Then
                ' Formatea el número con ceros a la izquierda y guarda el resultado en la cadena forma

                forma = Format(Val(DocAfectado), StrDup(Plt_Opciones(19), "0"))
                DocAfectado = forma
            End If

            Dim mas As String = ""
            ' With digital invoicing and a control number, the control number is appended to the
            ' title. A gray italic note goes one header line above the title, at Cory - SALTOlet,
            ' so it uses space already passed rather than pushing the layout down.
            If UsingDigInvoice And NControlft <> "" Then
                mas = "    Nro. Control: " + NControlft
                Dim CoTemp As Integer
                CoTemp = Cory - SALTOlet
                NomfontC = New Font("Arial", 8, FontStyle.Italic)
                ev.Graphics.DrawString("Documento procesado mediante " + ImpFact.ToString, NomfontC, Brushes.Gray, Plt_Opciones(23) + CorX, CoTemp, sf)
            End If

            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Titulos + NumFACdoc + mas, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(23) + CorX, Cory, sf)
            End If
            ' Cory advances even when the title is hidden by Plt_Opciones(8), so the rest of the
            ' header keeps the same position either way.
            Cory += SALTOlet

            ' Invoices (EtipoDoc 0) show payment terms: credit shows both dates and cash shows
            ' only the issue date. Notes show the document they are linked to, with its padded
            ' number and date.
            If EtipoDoc = 0 Then
                If Cond_pago1 Then

                    ev.Graphics.DrawString("Condición: CREDITO,  Fecha Emisión: " + FechaEmite1.ToString + ",    Fecha Vencimiento: " + FechaVence1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23) + CorX, Cory, sf)
                Else
                    ev.Graphics.DrawString("Condición: CONTADO,  Fecha Emisión: " + FechaEmite1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23) + CorX, Cory, sf)
                End If
            Else
                ev.Graphics.DrawString(Titulos + " Vinculada a la " + DocSTR.ToString + " " + DocAfectado + ", de Fecha: " + FechaAfecta1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23) + CorX, Cory, sf)
            End If

            Cory += SALTOlet
            'Cliente
            ev.Graphics.DrawString(ClienteSTR.ToString + " " + Clinti1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + CorX, Cory)
            Cory += SALTOlet
            'identificacion y telefono vendedor
            ev.Graphics.DrawString(IDpais.ToString + ": " + Cii1.ToString + "   Telefono:" + Tili1.ToString + "  Vendedor: " + Microsoft.VisualBasic.Left(vendedor1.ToString, 25), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22) + CorX, Cory)
            Cory += SALTOlet
            'Direccion
            Dim RECdir As New Rectangle(Plt_Opciones(22) + CorX, Cory, Val(Plt_Opciones(23)) + CorX - (Plt_Opciones(22) + CorX), Val(Plt_Opciones(47)) * 2)
            ev.Graphics.DrawString("Dirección: " + Diri1.ToString, New Font("Arial", Plt_Opciones(47)), Brushes.Black, RECdir, sf1)
            Cory += SALTOlet

            ' The optional header border runs from VXX down to the current Cory. Its width is the
            ' page margin width plus 140 and does not depend on column settings.
            If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, VXX, ev.MarginBounds.Width + 140, Cory - VXX)

            ' Leaves Plt_Opciones(18) blank header lines before the item table.
            Cory += SALTOlet * Plt_Opciones(18)

            'de aqui sale una linea donde se imprimen los conceptos

            If Plt_Opciones(69) = 0 Then
                'cantidad title
                ev.Graphics.DrawString("Cantidad", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(33) + CorX, Cory, sf)
                ' Each optional column header shares its X with the matching item value below.
                ' Right-aligned headers (quantity, prices, subtotal, tax) line up on the right
                ' edge of the value; the others line up on the left.
                If Plt_Opciones(27) = 1 Then
                    ev.Graphics.DrawString("Código", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(34) + CorX, Cory)
                End If
                ev.Graphics.DrawString("Descripción", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(35) + CorX, Cory)
                If Plt_Opciones(29) = 1 Then
                    ev.Graphics.DrawString(GarantiaCampo.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(36) + CorX, Cory)
                End If
                If Plt_Opciones(30) = 1 Then
                    ev.Graphics.DrawString("Precio " + MonedaSe.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(37) + CorX, Cory, sf)
                End If

                ' Prices in Monex1 and Monex2 appear only when the selected currency MonedaSe
                ' equals Mone. Their X values, Plt_Opciones(14) and (15), are not shifted by CorX,
                ' so every copy draws these columns at the same page position. The same holds for
                ' the discount column at Plt_Opciones(51).
                If MonedaSe.ToString = Mone.ToString Then
                    If Plt_Opciones(12) = 1 Then
                        ev.Graphics.DrawString("Precio " + Monex1.ToString, NomfontC, Brushes.Black, Plt_Opciones(14), Cory, sf)
                    End If
                    If Plt_Opciones(13) = 1 Then
                        ev.Graphics.DrawString("Precio " + (Monex2.ToString).ToString, NomfontC, Brushes.Black, Plt_Opciones(15), Cory, sf)
                    End If
                End If


                If Plt_Opciones(31) = 1 Then
                    ev.Graphics.DrawString("Sub Total " + MonedaSe.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(38) + CorX, Cory, sf)
                End If


                If Plt_Opciones(50) = 1 Then
                    ev.Graphics.DrawString("Dcto", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(51), Cory)
                End If
                If Plt_Opciones(32) = 1 Then
                    ev.Graphics.DrawString(IVApais.ToString, New Font("Arial", Plt_Opciones(48), FontStyle.Bold), Brushes.Black, Plt_Opciones(39) + CorX, Cory, sf)
                End If

                ' Cory moves past the header row only when the headers were drawn. With
                ' Plt_Opciones(69) not 0, the first item starts on the line the headers would have
                ' used.
                Cory += SALTOitem

            End If

            ' ItemsActuales counts printed lines, not items. A wrapped description, a lot line or a
            ' serial line adds one more, so a single item can use up to four slots.
            While ItemsActuales < MaxItems
                ' Rows 0 through MaximoTotal are drawn. Once ItemsImpresos passes MaximoTotal, the
                ' loop stops even if slots remain. The same test later decides between the totals
                ' footer and a page continuation.
                If ItemsImpresos > MaximoTotal Then
                    Exit While
                End If

                NomfontC = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                '------------------
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    Dim lotes As String = ""
                    ' When Plt_Opciones(49) = 1, text from column 6 follows the quantity. If
                    ' column 23 holds a number above 1, column 22 is used instead.
                    If Plt_Opciones(49) = 1 Then
                        lotes = "  " & Objtt(6, ItemsImpresos).Value
                        If Val(Objtt(23, ItemsImpresos).Value) > 1 Then
                            lotes = "  " & Objtt(22, ItemsImpresos).Value
                        End If
                    End If
                    ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & lotes, NomfontC, Brushes.Black, Plt_Opciones(33) + CorX, Cory, sf)
                End If

                If Plt_Opciones(27) = 1 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Objtt(1, ItemsImpresos).Value, 15), NomfontC, Brushes.Black, Plt_Opciones(34) + CorX, Cory)
                End If
                Dim Ndesc As String
                Ndesc = ""
                If Plt_Opciones(10) = 1 Then
                    ' A separate "Lote #" line is built only when Plt_Opciones(10) = 1 and both
                    ' columns 18 and 19 are non-empty. It is drawn after the description and takes
                    ' one more slot.
                    If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                        Ndesc = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                    End If
                End If
                Dim Desc As String = Objtt(2, ItemsImpresos).Value
                ' The description is cut to Plt_Opciones(42) characters. Only all-lowercase
                ' "total" and all-uppercase "TOTAL" are replaced, so "SUBTOTAL" prints as
                ' "SUBT*TAL" while "Total" is left as is. The replacement keeps the length, so the
                ' wrap test below on the original text still matches.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Desc.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), NomfontC, Brushes.Black, Plt_Opciones(35) + CorX, Cory)
                If Plt_Opciones(29) = 1 Then

                    ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(36) + CorX, Cory)
                End If
                ' Price and subtotal are converted with LTmonedaCH from LocalVmoneda1 into
                ' MonedaSe and shown as "#,##0.00". The Monex columns use the rate from
                ' DevMonedaValorcambioDeCobroDBL and DecTot decimals.
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    If Plt_Opciones(30) = 1 Then
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), NomfontC, Brushes.Black, Plt_Opciones(37) + CorX, Cory, sf)
                    End If
                    If MonedaSe.ToString = Mone.ToString Then
                        If Plt_Opciones(12) = 1 Then
                            ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), Objtt(3, ItemsImpresos).Value, Monex1.ToString), DecTot, 1), NomfontC, Brushes.Black, Plt_Opciones(14), Cory, sf)
                        End If
                        If Plt_Opciones(13) = 1 Then
                            ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), Objtt(3, ItemsImpresos).Value, Monex2.ToString), DecTot, 1), NomfontC, Brushes.Black, Plt_Opciones(15), Cory, sf)
                        End If
                    End If
                    If Plt_Opciones(31) = 1 Then
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(38) + CorX, Cory, sf)
                    End If
                    ' Discount is drawn only when column 16 is numeric and above 0, in "00.00"
                    ' form, so 5 prints as "05.00".
                    If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                        If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                            ev.Graphics.DrawString(Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(51), Cory)
                        End If
                    End If

                End If
                If Plt_Opciones(32) = 1 Then
                    If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                        If Plt_Opciones(32) = 1 Then
                            Dim Iunidad As Double
                            ' Column 5 is turned into a rate by DevTaxNowValorDbl. A rate of 0 or
                            ' less prints "(E)"; otherwise the rate is shown with DecTot decimals.
                            Iunidad = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                            Dim VivaName As String = "(E)"
                            If (Iunidad > 0) Then
                                VivaName = My_Formati(Iunidad, DecTot, 0)
                            End If
                            ev.Graphics.DrawString(VivaName, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(39) + CorX, Cory, sf)
                        End If

                    End If
                End If
                ' Long descriptions get one more line holding characters Plt_Opciones(42)+1
                ' through 2×Plt_Opciones(42). With a width of 40 and a 95-character text, the
                ' lines show characters 1–40 and 41–80, and 81–95 are not printed.
                If Desc.Length > Plt_Opciones(42) Then
                    ItemsActuales = ItemsActuales + 1
                    Cory += SALTOitem
                    ev.Graphics.DrawString(Mid(Desc.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), NomfontC, Brushes.Black, Plt_Opciones(35) + CorX, Cory)
                End If

                If Ndesc <> "" Then
                    Cory += SALTOitem
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Ndesc, 90), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(35) + CorX, Cory)
                    ItemsActuales += 1
                End If

                ' Serial lines appear only when both Serfact and PREPARAsERIAL are False. In
                ' Visual Basic, a string compared with Nothing equals "", so a blank column 10
                ' draws nothing. Each "#" in the serial text becomes two spaces.
                If Not Serfact And Not PREPARAsERIAL Then  'Serial con autorizacion
                    If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                        Cory += SALTOitem
                        ev.Graphics.DrawString("S/N: " + Replace(Objtt(10, ItemsImpresos).Value, "#", "  "), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(35) + CorX, Cory)
                        ItemsActuales += 1
                    End If
                End If
                ' Each item moves ItemsImpresos on by exactly one row. ItemsActuales is also
                ' raised by one here, on top of any extra lines counted above.
                ItemsImpresos += 1

                ItemsActuales += 1

                Cory += SALTOitem


            End While


            '---una sola nota
            If CuponDesco.ToString <> "" Then
                ' The coupon note is drawn once, after the last row drawn on this copy. Its X,
                ' Plt_Opciones(35), has no CorX, so it lands in the first copy's description
                ' column.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(CuponDesco.ToString, 90), NomfontC, Brushes.Black, Plt_Opciones(35), Cory)
                Cory += SALTOitem
            End If
            '---


            If ItemsImpresos > MaximoTotal Then

                ' Pads the table to a fixed height so totals start at the same Y whatever the item
                ' count. With MaxItems 20, 12 slots used and SALTOitem 12, Cory moves down 96.
                ' Extra lines can push ItemsActuales past MaxItems (19 used plus an item with a
                ' wrap and a serial gives 22), and Math.Max keeps the padding from going negative.
                Cory += (Math.Max(0, MaxItems - ItemsActuales) * SALTOitem)


                ' VXX is reused as the top of the footer border drawn at the end of the totals
                ' block.
                VXX = Cory - 1
                If Plt_Opciones(4) = 1 Then
                    ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(24) + CorX, Cory)
                End If

                ' Labels start at Plt_Opciones(25) + CorX. Amounts are right-aligned 250 units
                ' further right, so that point is the right edge of the amount column.
                If Plt_Opciones(55) = 1 Then
                    If Plt_Opciones(1) = 1 Then
                        If EtipoDoc = 0 Then
                            Cory += SALTOlet
                            ev.Graphics.DrawString("Pagado en: " + MontosPagos1.ToString, New Font("Arial", 6, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
                        End If
                    End If

                    Cory += SALTOlet
                    ev.Graphics.DrawString("Sub Total ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + CorX, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25) + CorX + 250, Cory, sf)

                    Cory += SALTOlet
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + CorX, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25) + CorX + 250, Cory, sf)

                    Cory += SALTOlet
                    If prRec1 > 0 Then
                        ev.Graphics.DrawString("Recargos " & prRec1 & " % ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + CorX, Cory)
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25) + CorX + 250, Cory, sf)
                        Cory += SALTOlet
                    End If
                    ' The Monex1/Monex2 totals go at Plt_Opciones(24) with their own counter, 15
                    ' apart, and leave Cory unchanged. They therefore share rows with "Total
                    ' Exento" and the tax lines that follow in the amount column.
                    If Plt_Opciones(59) > 0 Then
                        If MonedaSe.ToString = Mone.ToString Then
                            Dim corTempo As Integer = Cory
                            Dim Monfont As New Font("Arial", 7, FontStyle.Bold)
                            If Plt_Opciones(12) = 1 And Monex1.ToString <> "" Then
                                ev.Graphics.DrawString("Total en " + Monex1.ToString + " " + My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), MontoApagar1, Monex1.ToString), DecTot, 1), Monfont, Brushes.Black, Plt_Opciones(24), corTempo)
                                corTempo += 15
                            End If
                            If Plt_Opciones(13) = 1 And Monex2.ToString <> "" Then
                                ev.Graphics.DrawString("Total en " + Monex2.ToString + " " + My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), MontoApagar1, Monex2.ToString), DecTot, 1), Monfont, Brushes.Black, Plt_Opciones(24), corTempo)
                            End If
                        End If
                    End If

                    ev.Graphics.DrawString("Total Exento ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + CorX, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25) + CorX + 250, Cory, sf)
                    Cory += SALTOlet


                    ' The first tax rate line is always drawn, even with a zero base. The second
                    ' and third appear only when B2 or B3 is above 0, and the fourth shows only
                    ' its base with the name from DevTaxNameSTR(4).
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & Format(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + CorX, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25) + CorX + 250, Cory, sf)
                    Cory += SALTOlet
                    If B2 > 0 Then
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & Format(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + CorX, Cory)
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25) + CorX + 250, Cory, sf)
                        Cory += SALTOlet
                    End If

                    If B3 > 0 Then
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & Format(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + CorX, Cory)
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25) + CorX + 250, Cory, sf)
                        Cory += SALTOlet
                    End If
                    If B4 > 0 Then
                        ev.Graphics.DrawString("B.I. " + DevTaxNameSTR(4) + " " + Format(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + CorX, Cory)
                        Cory += SALTOlet
                    End If
                    ' The IGTF label starts at Plt_Opciones(54). Its amount, from
                    ' DevCalculoTotalIGTF, is right-aligned at Plt_Opciones(25) with neither CorX
                    ' nor the 250 offset, so it does not shift with the copy.
                    If LocalTaxIGTF > 0 Then
                        ev.Graphics.DrawString("BASE IMP. IGTF AL 03 % " + Format(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                        ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, sf)
                        Cory += SALTOlet
                    End If

                    ev.Graphics.DrawString("TOTAL " + MonedaSe.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25) + CorX, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(25) + CorX + 250, Cory, sf)
                    ' Leaves Plt_Opciones(60) header lines after the grand total.
                    Cory += SALTOlet * Plt_Opciones(60)

                    If Plt_Opciones(56) = 1 Then
                        Cory += SALTOlet
                        ' The ColetillaTasaCambio text wraps in a 40-unit-high box, but Cory
                        ' advances only 20 after it.
                        Dim RECCola As New Rectangle(Plt_Opciones(24), Cory, Val(Plt_Opciones(25)) + 100, 40)
                        NomfontC = New Font("Arial", 7, FontStyle.Regular)
                        ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), NomfontC, Brushes.Black, RECCola, sf1)
                        Cory += 20
                    End If


                    If Plt_Opciones(2) = 1 Then
                        Cory += SALTOlet
                        ' Num2Text gives the text drawn after "Son" and the currency, taking the
                        ' grand total already converted into MonedaSe.
                        ev.Graphics.DrawString("Son " + MonedaSe.ToString + " " + Num2Text(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString)), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(24) + CorX, Cory)

                    End If
                    If Plt_Opciones(57) = 1 Then
                        Cory += SALTOlet * 2
                        NomfontC = New Font("Arial", 7, FontStyle.Regular)
                        ev.Graphics.DrawString("Responsable: _____________________________________________", NomfontC, Brushes.Black, Plt_Opciones(24), Cory)
                    End If

                    ' Closes the footer border from VXX, set just after the table padding, down to
                    ' the current Cory.
                    If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, VXX, ev.MarginBounds.Width + 140, Cory - VXX)
                End If



                ' The legend, dynamic message, new message, image and trailing lines below are
                ' drawn whenever all rows are done, even if Plt_Opciones(55) turned off the totals
                ' block.
                Dim Ley As String = DevolverLeyendaformlIbreVzla()
                If Ley <> "" Then
                    Cory += SALTOlet
                    NomfontC = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(Ley, NomfontC, Brushes.Black, CorX, Cory)

                End If

                '----------leyenda dinamica 
                If FisMsgDynamic.ToString <> Nothing Then
                    ' Empty messages equal Nothing in Visual Basic string comparison, so they are
                    ' skipped without moving Cory.
                    Cory += 15
                    NomfontC = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(FisMsgDynamic.ToString, NomfontC, Brushes.Black, Plt_Opciones(24), Cory)
                End If
                '----
                If mensajeNuevo1.ToString <> Nothing Then
                    Cory += 15
                    ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(24) + CorX, Cory)
                End If


                If Plt_Opciones(16) = 1 Then
                    ' Any exception while building or drawing the image is swallowed. In that case
                    ' Cory keeps the SALTOlet step but not the 50-unit image height.
                    Try
                        Cory += SALTOlet
                        Dim width1 As Int16 = 100
                        Dim height1 As Int16 = 50
                        ' Centres the 100×50 image across the margin width plus 60. With a margin
                        ' width of 700, midBar = 380 - 50 = 330 from this copy's CorX.
                        Dim midBar As Integer = ((ev.MarginBounds.Width + 60) / 2) - (width1 / 2)
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + midBar, Cory, width1, height1)
                        Cory += height1
                    Catch ex As Exception
                    End Try
                End If

                ' Adds Plt_Opciones(21) blank header lines at the end of the copy.
                Cory += Val(Plt_Opciones(21)) * SALTOlet
                '-----
                ItemsImpresos = 0
                '-------
                ItemsActuales = 0

                ' With ItemsImpresos and ItemsActuales zeroed above, the next copy starts again at
                ' row 0, so each copy shows the whole document.
                CorX = 0
                Cory = 0
                SaltoL = False

            Else
                If Plt_Opciones(4) = 1 Then
                    Cory += SALTOlet
                    ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(24) + CorX, Cory)
                End If
                ' ItemsImpresos is kept while ItemsActuales is reset. The next pass, whether the
                ' next copy on this page or the first copy on a new page, continues from the next
                ' row with a fresh MaxItems of slots.
                ItemsActuales = 0
                Cory = 0
                CorX = 0
                SaltoL = True
            End If

            ' After the first copy, each copy starts Plt_Opciones(23) + 20 further right than the
            ' copy before it.
            CorX = (CntL + 1) * (Plt_Opciones(23) + 20)
        Next

        ' Only the third pass's SaltoL counts. If that copy left rows undrawn, another page is
        ' requested and PrintPage runs again with ItemsImpresos still pointing at the next row.
        If Not SaltoL Then
            ev.HasMorePages = False
        Else
            ev.HasMorePages = True
        End If


    End Sub

#End Region


End Class
