' Draws one printed page of a sales document (invoice, credit note or debit note), and is called
' once per page through the print page event. Layout comes almost entirely from the Plt_Opciones
' array, which holds on/off flags as well as x positions and sizes, while Cory is a running
' vertical cursor moved down after each drawn line. Item rows are read from Objtt starting at row
' ItemsImpresos, and ItemsActuales counts the lines used on the current page against MaxItems.
' Both counters live outside this method, so their values carry from one page call to the next.
' When every row up to MaximoTotal has been drawn, the totals, messages and optional barcode
' follow, the counters are reset and printing stops; otherwise the page ends with HasMorePages
' set, so the next call repeats the header and continues with the next row.
Imports System.Web.Script.Serialization
Imports System.Drawing.Drawing2D
Imports MySql.Data.MySqlClient
Imports System.IO.Path
Imports System.Drawing.Printing
Imports System.Math
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Security.Cryptography


Partial Public Class Facturacion
    Inherits System.Windows.Forms.Form

    'Imprimir Carta Sencilla 50% 21-08-2020
#Region "Imprimir Carta Sencilla 50%"
    ''' <summary>
    ''' Every call redraws the full header before the rows, so continuation pages carry the same
    ''' title block as the first page; only the starting row held in ItemsImpresos differs between
    ''' calls.
    ''' </summary>
    Private Sub Flegal_Sencilla(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)


        '*************************** drawing font. 
        Dim strFmtR As New StringFormat
        ' fontILCce is reassigned many times below, and each Cory step uses the height of whatever
        ' font it holds at that moment, so changing a font assignment also changes the vertical
        ' spacing further down.
        Dim fontILCce As New Font("Arial", 8, FontStyle.Bold)
        ' Used with layout rectangles, so long text wraps inside a given width starting from the
        ' left.
        Dim strFormat As New StringFormat(StringFormatFlags.NoClip)

        ' Top edge of the optional frame rectangles: first the header block, later reset to frame
        ' the totals block.
        Dim Rowtop As Integer
        Dim Recta As Rectangle

        strFormat.Alignment = StringAlignment.Near
        ' Far alignment with a point origin makes the text end at the given x, so Plt_Opciones(23)
        ' and the other right-aligned column values act as right edges.
        strFmtR.Alignment = StringAlignment.Far

        ' The starting offset is Plt_Opciones(17) steps of 20 units, e.g. a value of 3 starts at
        ' 60; TituloFactura then draws the title block and returns the cursor below it, which the
        ' rest of the page builds on.
        Cory = Plt_Opciones(17) * 20
        ' CorX sits 70 units left of the left margin; the frames, the legend and the barcode use
        ' it, while most text uses absolute positions from Plt_Opciones.
        CorX = ev.MarginBounds.Left - 70
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        ' Two units below the title block, so the header frame starts just under it.
        Rowtop = Cory + 2

        'Linea de Serie numero de Factura
        If Plt_Opciones(0) = 1 Then
            ' The cursor moves down one 8-point bold line before the series line, and only when
            ' Plt_Opciones(0) is 1.
            Cory += fontILCce.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Serie " & NserieLocal.ToString, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(23), Cory, strFmtR)
        End If

        Cory += fontILCce.GetHeight(ev.Graphics)

        Dim titulonew1 As String = ""
        Dim nproforma As String
        Dim NFacturaFinal As String
        If Plt_Opciones(11) = 1 Then
            titulonew1 = Plt_Datos(1)
        End If
        ' These starting values are replaced in every branch below.
        nproforma = DocSTR.ToString & " "
        NFacturaFinal = NFacturaGeneral
        ' EtipoDoc 1 gives a credit note with NCreditoGeneral, 2 a debit note with NDebitogeneral,
        ' and any other value the DocSTR label with NFacturaGeneral; the suffix from Plt_Datos(1)
        ' is added only when Plt_Opciones(11) is 1.
        If EtipoDoc = 1 Then
            nproforma = "Nota de Crédito " & titulonew1
            NFacturaFinal = NCreditoGeneral
        ElseIf EtipoDoc = 2 Then
            nproforma = "Nota de Débito " & titulonew1
            NFacturaFinal = NDebitogeneral
        Else
            nproforma = DocSTR.ToString & " " & titulonew1
            NFacturaFinal = NFacturaGeneral
        End If

        Dim NFacturaModificadaT As String
        ' When Plt_Opciones(19) gives a width and the number is numeric, the number is left-padded
        ' with zeros to that many digits, e.g. width 8 turns "123" into "00000123". A longer
        ' number is not cut, and a non-numeric one prints unchanged.
        If Plt_Opciones(19) > 0 And IsNumeric(NFacturaFinal) Then
            NFacturaModificadaT = Format(Val(NFacturaFinal), StrDup(Plt_Opciones(19), "0"))
            NFacturaFinal = NFacturaModificadaT
        End If

        Dim NFacturaAfec As String
        ' The affected document number gets the same padding rule as the document number.
        NFacturaAfec = NdocAfectado1.ToString
        If Plt_Opciones(19) > 0 And IsNumeric(NFacturaAfec) Then
            Dim NFacturaModificadaT1 As String
            NFacturaModificadaT1 = Format(Val(NFacturaAfec), StrDup(Plt_Opciones(19), "0"))
            NFacturaAfec = NFacturaModificadaT1
        End If

        Dim partiNume As Integer
        fontILCce = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString(FechaEmite1.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(22), Cory)
        Dim RetImpMetodo As String
        RetImpMetodo = ""
        If UsingDigInvoice = True And NControlft <> "" Then
            RetImpMetodo = "    Nro. Control: " & NControlft
            ' With a digital control number, a gray italic note goes one line above the cursor, on
            ' the row just above the document number, right-aligned at the right edge; partiNume
            ' is an Integer, so the position is rounded.
            partiNume = Cory - (fontILCce.GetHeight(ev.Graphics))
            fontILCce = New Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString("Documento procesado mediante " & ImpFact.ToString, fontILCce, System.Drawing.Brushes.Gray, Plt_Opciones(23), partiNume, strFmtR)
        End If
        If UsingDigInvoice = True And NControlft <> "" Then RetImpMetodo = "    Nro. Control: " & NControlft
        fontILCce = New Font("Arial", 12, FontStyle.Bold)
        ' The title is drawn only when Plt_Opciones(8) is 1, but the cursor still advances by a
        ' 12-point bold line height, so the space is kept either way.
        If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(nproforma & NFacturaFinal & RetImpMetodo, New Font("Arial", 12, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(23), Cory, strFmtR)

        Cory += fontILCce.GetHeight(ev.Graphics) + 2

        fontILCce = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ' Payment terms appear only for EtipoDoc 0; Cond_pago1 True prints CREDITO, otherwise
        ' CONTADO, both with the due date.
        If EtipoDoc = 0 Then
            If Cond_pago1 = True Then
                ev.Graphics.DrawString("CREDITO,   Vence: " & FechaVence1.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(23), Cory, strFmtR)
            Else
                ev.Graphics.DrawString("CONTADO,   Vence: " & FechaVence1.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(23), Cory, strFmtR)
            End If
        End If

        Cory += 30
        ev.Graphics.DrawString(Clinti1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(22), Cory)

        Cory += 25  'baja la linea para escribir la Dir1
        ' The address wraps inside a box that starts 20 units right of the left position
        ' Plt_Opciones(22) and ends at the right edge Plt_Opciones(23), with a height of two
        ' body-font lines.
        Recta = New Rectangle(Plt_Opciones(22) + 20, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 20), Val(fontILCce.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString(Diri1.ToString, fontILCce, System.Drawing.Brushes.Black, Recta, strFormat)
        '*****************************'''Codigo del cliente

        fontILCce = New Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ' The client code sits 500 units right of the left column and 10 units lower, beside the
        ' address.
        ev.Graphics.DrawString(Cii1.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(22) + 500, Cory + 10)

        Cory += fontILCce.GetHeight(ev.Graphics) + 4
        ' In Visual Basic a string compared with Nothing is compared as an empty string, so this
        ' check and the similar ones below just skip empty values.
        If Tili1.ToString <> Nothing Then
            ev.Graphics.DrawString("Telefono:", fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(22), Cory)
            ev.Graphics.DrawString(Tili1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(22) + 100, Cory)
        End If

        fontILCce = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ' The seller needs both a non-empty name and Plt_Opciones(5) set; the name is cut to 25
        ' characters.
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString("Vendedor:", fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(22) + 350, Cory)
            ev.Graphics.DrawString(Strings.Left(vendedor1.ToString, 25), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(22) + 450, Cory)
        End If
        ' The order line reads "Pedido" for invoices and "N. Interno" for notes. The cursor moves
        ' to a new row only inside this branch, so with the option off the next text stays on the
        ' phone and seller row.
        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido: " & PedNum1, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(23), Cory, strFmtR)
            Else
                ev.Graphics.DrawString("N. Interno: " & PedNum1, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(23), Cory, strFmtR)
            End If

            Cory += fontILCce.GetHeight(ev.Graphics)
        End If

        ' Credit and debit notes get a right-aligned line naming the document they modify, with
        ' its padded number and its date.
        If EtipoDoc <> 0 Then
            ev.Graphics.DrawString(nproforma & " Vinculada a la " & DocSTR.ToString & " " & NFacturaAfec & ", de Fecha: " & FechaAfecta1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(23), Cory, strFmtR)

            Cory += fontILCce.GetHeight(ev.Graphics) + 1

        End If

        ' From here the grid font size Plt_Opciones(48) drives the line heights of the headings
        ' and rows.
        fontILCce = New Font("Arial", Plt_Opciones(48), FontStyle.Bold)
        '    '        *****************siempre despues de los titulos
        If Plt_Opciones(58) = 1 Then
            ' The header frame spans from just under the title block to the current cursor; it
            ' starts 2 units left of CorX and is 140 units wider than the margin area.
            ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, Rowtop, ev.MarginBounds.Width + 140, Cory - Rowtop)
        End If

        ' Plt_Opciones(18) sets how many grid-font lines of space come before the headings, e.g. 2
        ' lines of 15 units each add 30.
        Cory += fontILCce.GetHeight(ev.Graphics) * Plt_Opciones(18)   'sube una linea para titulos de grid de Items 

        ' Column headings are printed only when Plt_Opciones(69) is 0. Each optional column has
        ' its own flag and x position, and right-aligned headings end at their x like the values
        ' under them.
        If Plt_Opciones(69) = 0 Then
            ev.Graphics.DrawString("Cantidad", fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(33), (Cory), strFmtR)
            If Plt_Opciones(27) = 1 Then ev.Graphics.DrawString("Código", fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(34), Cory)
            ev.Graphics.DrawString("Descripción", fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(35), Cory)
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(GarantiaCampo.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(36), Cory)
            If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString("Precio " & MonedaSe.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(37), Cory, strFmtR)
            ' Columns for Monex1 and Monex2 appear only when the selected currency MonedaSe equals
            ' Mone; the row values follow the same rule, so headings and values stay in step.
            If MonedaSe.ToString = Mone.ToString Then
                If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString("Precio " & Monex1.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(14), Cory, strFmtR)
                If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString("Precio " & Monex2.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(15), Cory, strFmtR)
            End If
            If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(38), Cory, strFmtR)
            If Plt_Opciones(50) = 1 Then ev.Graphics.DrawString("Dcto", New Font("Arial", Plt_Opciones(48), FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(51), Cory)
            If Plt_Opciones(32) = 1 Then ev.Graphics.DrawString(IVApais.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(39), Cory, strFmtR)
            If Plt_Opciones(45) = 1 Then ev.Graphics.DrawString("Nro. Piezas", fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(46), Cory, strFmtR)
            ' The 20-unit gap below the headings is added only when the headings are printed.
            Cory += 20
        End If
        fontILCce = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
        ' The page is full when ItemsActuales reaches MaxItems. A wrapped description, a lot line
        ' and a serial line each add one more to ItemsActuales, so a single item can use up to four
        ' of the MaxItems lines.
        Do While ItemsActuales < MaxItems        '34 MaxItem es la cantidad de lineas que imprimio en la primera Pagina, 
            ' MaximoTotal is the index of the last row, so rows 0 to MaximoTotal are printed; once
            ' ItemsImpresos passes it the loop ends, even if the page has lines left.
            If ItemsImpresos > MaximoTotal Then
                Exit Do
            End If
            Dim TrueCodi As Object
            TrueCodi = False
            Dim cadenaX1 As String
            ' Rows whose quantity in column 0 is not above zero print without quantity, code,
            ' prices, discount or tax, leaving the description and the other text; TrueCodi
            ' records that the quantity was printed, so the code column follows it.
            If Objtt(0, ItemsImpresos).Value > 0 Then
                'Cantidad
                cadenaX1 = ""
                ' With Plt_Opciones(49) set, the quantity is followed by column 6, or by column 22
                ' when column 23 is above 1.
                If Plt_Opciones(49) = 1 Then
                    cadenaX1 = "  " & Objtt(6, ItemsImpresos).Value
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then cadenaX1 = "  " & Objtt(22, ItemsImpresos).Value
                End If
                TrueCodi = True
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & cadenaX1, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(33), Cory, strFmtR)
            End If
            'Codigo aqui
            If Plt_Opciones(27) = 1 And TrueCodi = True Then ev.Graphics.DrawString(Strings.Left(Objtt(1, ItemsImpresos).Value, 15), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(34), Cory)

            Dim descriLote1, cadenaX2 As String
            descriLote1 = ""

            If Plt_Opciones(10) = 1 Then
                If Objtt(18, ItemsImpresos).Value <> "" And Objtt(19, ItemsImpresos).Value <> "" Then
                    descriLote1 = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If
            cadenaX2 = Objtt(2, ItemsImpresos).Value
            ' The description is cut to Plt_Opciones(42) characters. The replacements are
            ' case-sensitive, so "total" and "TOTAL" become "t*tal" and "T*TAL" while mixed case
            ' such as "Total" is left as is; they keep the length unchanged, so the length test
            ' below on the raw text agrees with what is drawn.
            ev.Graphics.DrawString(Strings.Left(cadenaX2.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(35), Cory)

            ' A long description wraps to one extra line only: with a limit of 40, a 95-character
            ' text prints characters 1 to 40 and 41 to 80, and 81 to 95 are not printed. The extra
            ' line counts against MaxItems, and the later columns of this row are drawn on that
            ' second line because the cursor has already moved.
            If cadenaX2.Length > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += fontILCce.GetHeight(ev.Graphics) + 1
                ev.Graphics.DrawString(Mid(cadenaX2.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(35), Cory)
            End If
            ' GARANTIAS
            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(36), Cory)
            If Objtt(0, ItemsImpresos).Value > 0 Then
                ' Prices and subtotals pass through LTmonedaCH with LocalVmoneda1 and MonedaSe,
                ' then get thousands grouping and two decimals, e.g. 1234.5 prints as 1,234.50
                ' under a culture using those separators.
                If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(37), Cory, strFmtR)
                If MonedaSe.ToString = Mone.ToString Then
                    If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), Objtt(3, ItemsImpresos).Value, Monex1.ToString), DecTot, 1), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(14), Cory, strFmtR)
                    If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), Objtt(3, ItemsImpresos).Value, Monex2.ToString), DecTot, 1), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(15), Cory, strFmtR)
                End If
                If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(38), Cory, strFmtR)
                ' The numeric test sits in its own If because And in Visual Basic evaluates both
                ' sides, so comparing a non-numeric value with zero in the same condition could
                ' fail. The discount prints with the format "00.00", e.g. 5 becomes "05.00".
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    If Plt_Opciones(50) = 1 And Objtt(16, ItemsImpresos).Value > 0 Then ev.Graphics.DrawString(Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(51), Cory)
                End If
            End If
            If Plt_Opciones(32) = 1 Then
                If Objtt(0, ItemsImpresos).Value > 0 Then
                    Dim impValores As Double
                    Dim ExentoCad As String

                    ' The tax column shows "(E)" when the rate from DevTaxNowValorDbl for column 5
                    ' is zero or less; otherwise it shows the rate formatted with DecTot decimals.
                    impValores = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    ExentoCad = "(E)"
                    If impValores > 0 Then ExentoCad = My_Formati(impValores, DecTot, 0)
                    ev.Graphics.DrawString(ExentoCad, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(39), Cory, strFmtR)
                End If
            End If
            If Plt_Opciones(45) = 1 Then
                ' The pieces count prints only when column 38 is above zero, and it does not
                ' depend on the quantity.
                If Objtt(38, ItemsImpresos).Value > 0 Then ev.Graphics.DrawString(CStr(CDbl(Objtt(38, ItemsImpresos).Value)), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(46), Cory, strFmtR)
            End If
            ' The lot line goes below the row, is cut to 90 characters and uses one more of the
            ' MaxItems lines.
            If descriLote1 <> "" Then
                Cory += fontILCce.GetHeight(ev.Graphics) + 1
                ev.Graphics.DrawString(Strings.Left(descriLote1, 90), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(35), Cory)
                ItemsActuales += 1
            End If

            If Not Serfact And Not PREPARAsERIAL Then 'Si dan ok en estas Variables de configuracion, la linea no se imprime
                ' Each "#" in the serial text of column 10 becomes two spaces, so several serials
                ' read apart on one line.
                If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    Cory += fontILCce.GetHeight(ev.Graphics) + 1
                    ev.Graphics.DrawString("S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  "), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(35), Cory)
                    ItemsActuales += 1
                End If
            End If

            ' ItemsImpresos moves to the next row while ItemsActuales counts the row's base line;
            ' the cursor then steps down one grid-font line.
            ItemsImpresos += 1
            ItemsActuales += 1

            Cory += fontILCce.GetHeight(ev.Graphics) + 1
        Loop

        ' The coupon text is drawn after the rows on every page, continuation pages included,
        ' since it comes before the last-page test.
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(35), Cory)
            Cory += fontILCce.GetHeight(ev.Graphics) + 1
        End If

        '****************************
        'Donde se van imprimir los Pagos

        If ItemsImpresos > MaximoTotal Then
            ' The cursor is pushed down by the unused lines, so the totals start at the same
            ' height whatever the row count, e.g. MaxItems 34 with 10 lines used and a 15-unit
            ' line adds 360; Rowtop then becomes the top of the totals frame.
            Cory += Max(0, MaxItems - ItemsActuales) * fontILCce.GetHeight(ev.Graphics)
            Rowtop = Cory - 1
            If Plt_Opciones(4) = 1 Then
                Cory += fontILCce.GetHeight(ev.Graphics) + 1
                ' ItemsImpresos now holds one past the last printed row index.
                ev.Graphics.DrawString("Total Items " & CStr(ItemsImpresos), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' Plt_Opciones(55) gates the whole totals block, down to the closing frame; the
            ' legend, messages and barcode after it print regardless.
            If Plt_Opciones(55) = 1 Then
                If Plt_Opciones(1) = 1 Then
                    If EtipoDoc = 0 Then
                        'solo para la factura, si es nota de credito, no imprimir pago
                        Cory += fontILCce.GetHeight(ev.Graphics)
                        ev.Graphics.DrawString("Pagado en: " & MontosPagos1.ToString, New Font("Arial", 6, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
                    End If
                End If
                If Plt_Opciones(2) = 1 Then
                    Cory += fontILCce.GetHeight(ev.Graphics)
                    ' Num2Text builds the amount in words from the total after it has been
                    ' converted and formatted.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 0)), fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
                End If
                Cory += fontILCce.GetHeight(ev.Graphics) + 5
                If Tot_Recargo1 > 0 Then
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                    Cory += fontILCce.GetHeight(ev.Graphics) + 1
                End If
                'Agrego Setencia para imprimir precio final en otra moneda fija
                'Objeto Numerico, donde 0 indica que no se imprime y mayor a cero indica imprimir una moneda fija.
                If Plt_Opciones(59) > 0 Then
                    If MonedaSe.ToString = Mone.ToString Then
                        'Imprimir si es en Bs o sino en Dolar $
                        Dim coryN As Integer = Cory
                        Dim fontPrecioTotal As New Font("Arial", 7, FontStyle.Bold)

                        If Plt_Opciones(12) = 1 And Monex1.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex1.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), MontoApagar1, Monex1.ToString), DecTot, 1), fontPrecioTotal, System.Drawing.Brushes.Black, Plt_Opciones(24), coryN)
                            coryN += 15
                        End If

                        If Plt_Opciones(13) = 1 And Monex2.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex2.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), MontoApagar1, Monex2.ToString), DecTot, 1), fontPrecioTotal, System.Drawing.Brushes.Black, Plt_Opciones(24), coryN)
                        End If
                    End If
                End If
                'Hasta aqui

                ev.Graphics.DrawString("Total Exento ", New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                Cory += fontILCce.GetHeight(ev.Graphics) + 1

                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                Cory += fontILCce.GetHeight(ev.Graphics) + 2     'imprimo el monto de la Base Imponible 1
                If B2 > 0 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                    Cory += fontILCce.GetHeight(ev.Graphics) + 2
                End If
                If B3 > 0 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                    Cory += fontILCce.GetHeight(ev.Graphics) + 2
                End If
                If B4 > 0 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                    Cory += fontILCce.GetHeight(ev.Graphics) + 2
                End If
                If LocalTaxIGTF > 0 Then
                    ev.Graphics.DrawString("B. I. IGTF AL 03 % " & Format(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                    Cory += fontILCce.GetHeight(ev.Graphics) + 2
                End If

                'LISTO
                ev.Graphics.DrawString(prdes1 & " % ", New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(25) + 20, Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)

                Cory += fontILCce.GetHeight(ev.Graphics) + 2

                ' Each tax rate is drawn 70 units right of the amount column, with its amount
                ' right-aligned at Plt_Opciones(25); a rate with zero tax takes no row.
                If I1 > 0 Then
                    ev.Graphics.DrawString(CStr(Iva1), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(25) + 70, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                    Cory += fontILCce.GetHeight(ev.Graphics) + 2
                End If
                If I2 > 0 Then
                    ev.Graphics.DrawString(CStr(Iva2), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(25) + 70, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                    Cory += fontILCce.GetHeight(ev.Graphics) + 2
                End If
                If I3 > 0 Then
                    ev.Graphics.DrawString(CStr(Iva3), New Font("Arial", 8, FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(25) + 70, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                    Cory += fontILCce.GetHeight(ev.Graphics) + 2
                End If
                'MONTO IMPUESTO AL DEBITO BANCARIO
                If LocalTaxIGTF > 0 Then
                    ' DevCalculoTotalIGTF computes the IGTF amount from LocalTaxIGTF, the same
                    ' value printed as its base above.
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                    Cory += fontILCce.GetHeight(ev.Graphics) + 2
                End If
                'TOTAL AL PAGAR.
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 9, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(25), Cory, strFmtR)
                ' Plt_Opciones(60) sets how many lines of space follow the total.
                Cory += fontILCce.GetHeight(ev.Graphics) * Plt_Opciones(60)

                '************************* Impresion del Division y el Responsable
                If Plt_Opciones(57) = 1 Then
                    Cory += fontILCce.GetHeight(ev.Graphics) + 2
                    ' Switching to 7 point here also shrinks the line steps of the messages below,
                    ' which use the height of fontILCce.
                    fontILCce = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
                End If

                If Plt_Opciones(58) = 1 Then
                    ' Closes the totals frame, from the Rowtop set after the row padding down to
                    ' the current cursor.
                    ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, Rowtop, ev.MarginBounds.Width + 140, Cory - Rowtop)  'Opcion que me coloca en rectangulo todas la lineas de los items y totalissimo
                End If

            End If
            '****************AQUI VOY A IMPRIMIR EL SEXTO ITEM FORMA LIBRE EN VENEZUELA 
            Dim Sextoitem As String = DevolverLeyendaformlIbreVzla()
            ' The legend from DevolverLeyendaformlIbreVzla prints at CorX only when it is
            ' non-empty.
            If Sextoitem <> "" Then
                Cory += fontILCce.GetHeight(ev.Graphics)
                fontILCce = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(Sextoitem, fontILCce, System.Drawing.Brushes.Black, CorX, Cory)
            End If
            'Nuevas lineas para mantener mensajes dinamicos 08-08-2011

            If FisMsgDynamic.ToString <> Nothing Then
                Cory += fontILCce.GetHeight(ev.Graphics)
                fontILCce = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, fontILCce, System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
            End If

            If mensajeNuevo1.ToString <> Nothing Then
                Cory += fontILCce.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
            End If

            If MensajeEnFacturayNotas.ToString <> Nothing Then
                Dim comentariosAltura As Integer
                comentariosAltura = fontILCce.GetHeight(ev.Graphics)
                ' The message area is one line tall, and two lines when the text is over 100
                ' characters, e.g. 130 characters get two lines; the cursor advances by that
                ' height, rounded to whole units.
                If MensajeEnFacturayNotas.ToString.Length > 100 Then comentariosAltura = fontILCce.GetHeight(ev.Graphics) * 2
                Recta = New Rectangle(Plt_Opciones(24), Cory, 760, comentariosAltura)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, New Font("Arial", 7, FontStyle.Regular), System.Drawing.Brushes.Black, Recta, strFormat)
                Cory += comentariosAltura
            End If
            '    'hasta aqui el 08-08-2011
            If Plt_Opciones(7) = 1 Then
                If Transportes1.ToString <> Nothing Then
                    Cory += 20
                    ev.Graphics.DrawString("Transporte: ", New Font("Arial", Plt_Opciones(47), FontStyle.Regular), System.Drawing.Brushes.Black, Plt_Opciones(22), Cory)
                    ev.Graphics.DrawString(Strings.Left(Transportes1.ToString, 50), New Font("Arial", Plt_Opciones(47), FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(22) + 60, Cory)
                End If
            End If

            ' The exchange-rate note from ColetillaTasaCambio wraps in a box that starts at
            ' Plt_Opciones(24), is Plt_Opciones(25)+100 wide and 40 tall; the cursor is not moved
            ' past that box.
            If Plt_Opciones(56) = 1 Then
                Cory += 30
                Dim Recta1 As Rectangle
                Recta1 = New Rectangle(Plt_Opciones(24), Cory, Val(Plt_Opciones(25)) + 100, 40)  'la ubico antes del codigo de barras
                fontILCce = New Font("Arial", 7, FontStyle.Regular)
                ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), fontILCce, System.Drawing.Brushes.Black, Recta1, strFormat)
            End If

            '--------------------------------------------------------------
            'CODIGO DE BARRAS

            '----------- PRUEBA CODIGOS DE BARRAS----------------------
            If Plt_Opciones(16) = 1 Then
                ' Any exception while building or drawing the image is caught and dropped, so the
                ' counters below are still reset and the job still ends.
                Try
                    Cory += fontILCce.GetHeight(ev.Graphics)
                    Dim BarraW As Int16 = 100
                    Dim BarraH As Int16 = 50
                    ' The image is centered across the margin width plus 60: with a width of 700,
                    ' the offset is 380 - 50 = 330, added to CorX.
                    Dim CentradoCB As Int32 = ((ev.MarginBounds.Width + 60) / 2) - (BarraW / 2)


                    ' PedNum1 is passed to ax.ReturnCodeBarCode128, and the returned image is
                    ' scaled into 100 by 50 units.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + CentradoCB, Cory, BarraW, BarraH)

                    Cory += BarraH
                Catch ex As Exception

                End Try
            End If

            'FIN DE CODIGO DE BARRAS
            '-------------------------------------------------------------------
            'Factura Limpio Para la próxima
            ItemsImpresos = 0        'Es un Var  global que lleva registro de Items Impresos por Página, debe Inicializarse cada vez que empieza una Página
            ' Resetting the counters and the cursor here means the next print job starts from the
            ' first row on an empty page, and HasMorePages False ends this job.
            ItemsActuales = 0 'Items Actuales
            CorX = 0
            Cory = 0

            '    'Imprimir una sola
            ev.HasMorePages = False
        Else
            ' On a full page with rows still left, an optional note tells how many rows have been
            ' printed so far.
            If Plt_Opciones(4) = 1 Then
                Cory += fontILCce.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ' ItemsImpresos is kept, so the next page starts at the next row, while ItemsActuales
            ' and Cory start over; HasMorePages True makes the print engine call this method again
            ' for another page.
            ItemsActuales = 0 '''Items Actuales
            Cory = 0
            ev.HasMorePages = True
        End If

        'fin de tiket 

    End Sub
#End Region

End Class
