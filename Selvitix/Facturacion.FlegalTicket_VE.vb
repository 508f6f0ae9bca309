' Prints a sales document as a narrow ticket, handling one PrintPage event; TipoTicket picks an
' invoice, a credit note or a debit note layout. Each call lays out text from the top down by
' adding font heights to the class field Cory, so the order of the drawing blocks is the order on
' paper. Item rows come from Objtt, indexed by the shared counter ItemsImpresos, which keeps its
' value between calls. When a page fills before MaximoTotal is passed, HasMorePages is set and the
' next call redraws the header and resumes at the next row. Totals, legends and the optional
' barcode print only on the last page, after which the counters are reset for the next job.
Imports Selvitix.ClsControladores
Imports Selvitix.ModMain

Imports System.Drawing.Printing
Imports ZXing

Imports MySql.Data.MySqlClient

Imports System.Security.Cryptography
Imports System.Web.Script.Serialization
Imports System.Runtime.InteropServices

Imports GarbenorEmail

Partial Public Class Facturacion

    ''' <summary>
    ''' ev.Graphics is the only drawing surface, and the ev.HasMorePages value set at the very end
    ''' decides whether the print engine calls this routine again for another page.
    ''' </summary>
    Private Sub FlegalTicket_VE(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim fontFamily As String = "Arial"

        ' Fuente is reassigned before most blocks, and each Cory advance uses GetHeight of
        ' whichever font is current at that moment, so moving a font assignment also changes
        ' vertical spacing.
        Dim Fuente As Font = New Font(fontFamily, 8.0, FontStyle.Bold)
        ' sf is right-aligned, so a string drawn at x = ANCHOMONTO with sf ends at ANCHOMONTO;
        ' that is how amounts line up in a right-hand column. stringFormatC centres text inside a
        ' rectangle and is used for the wrapped messages.
        Dim sf As New StringFormat()
        Dim stringFormatC As New StringFormat(StringFormatFlags.NoClip)
        Dim stringFormatL As New StringFormat(StringFormatFlags.NoClip)
        stringFormatC.Alignment = StringAlignment.Center
        stringFormatL.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far

        ' ACA CALCULO EL TAMAÑO DEL PAPEL CALCULANDO LOS POINT
        Cory = Plt_Opciones(17) * 20
        ' Cory, set just above from Plt_Opciones(17) * 20, is the running vertical position; for
        ' example, option value 3 starts drawing 60 units down. Cory and CorX are class fields,
        ' not locals, so their values persist across calls.
        CorX = 0
        ' ANCHOTICKET is a character count used with Strings.Left and Mid to cut text to the
        ' ticket width, while ANCHOMONTO is a drawing coordinate used as the right edge for
        ' amounts and rule lines.
        Dim ANCHOTICKET As Integer = 40
        Dim ANCHOMONTO As Integer = 280
        ' Even TipoTicket values (0, 2, 4) use 280/40 and odd ones (1, 3, 5) use the narrower
        ' 190/30; any other value keeps the defaults above. Values 2–3 and 4–5 are printed later
        ' as credit and debit notes.
        If TipoTicket = 0 Then
            ANCHOMONTO = 280
            ANCHOTICKET = 40
        ElseIf TipoTicket = 1 Then
            ANCHOMONTO = 190
            ANCHOTICKET = 30
        ElseIf TipoTicket = 2 Then      'hoja carta
            ANCHOMONTO = 280
            ANCHOTICKET = 40
        ElseIf TipoTicket = 3 Then      'media hoja carta
            ANCHOMONTO = 190
            ANCHOTICKET = 30
        ElseIf TipoTicket = 4 Then
            ANCHOMONTO = 280
            ANCHOTICKET = 40
        ElseIf TipoTicket = 5 Then
            ANCHOMONTO = 190
            ANCHOTICKET = 30

        End If

        If Plt_Opciones(3) = 1 Then
            ' TituloFacturaTicket_Best draws the heading and returns the new vertical position,
            ' which must be assigned back to Cory or the next block would overlap it.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, ANCHOTICKET, ANCHOMONTO, Val(Plt_Opciones(44)))
        End If

        Dim textoTit As String


        If mensajeNuevo1.Length > 1 Then
            ' Estimates the wrapped line count: j rises each time cont reaches ANCHOTICKET and
            ' once more at the end. With 50 characters and ANCHOTICKET 40, j becomes 1 at I=40 and
            ' 2 at I=50, then 3 after the loop.
            Dim Longi As Integer = Len(mensajeNuevo1.ToString)
            Dim I As Integer
            Dim cont As Integer = 0
            Dim j As Integer = 0
            For I = 0 To Longi
                If cont = ANCHOTICKET Or I = mensajeNuevo1.ToString.Length Then
                    j = j + 1
                    cont = 0
                Else
                    cont = cont + 1
                End If
            Next
            j = j + 1

            Fuente = New System.Drawing.Font("Arial", 9.0, FontStyle.Regular)
            ' The rectangle is j lines tall and DrawString wraps and centres the text inside it;
            ' Cory then moves down by the same j lines, whatever the real wrapped height.
            Dim Rect As New Rectangle(CorX, Cory, ANCHOMONTO, Fuente.GetHeight(ev.Graphics) * j)
            ev.Graphics.DrawString(mensajeNuevo1.ToString, Fuente, Brushes.Black, Rect, stringFormatC)
            Cory += j * Fuente.GetHeight(ev.Graphics)
        End If


        Fuente = New Font(fontFamily, 9.0, FontStyle.Bold)
        ' DATOS DE LA FACTURA
        If Plt_Opciones(0) = 1 Then
            ' Drawn with sf at x = ANCHOMONTO, so the serial text is right-aligned to the ticket
            ' edge.
            ev.Graphics.DrawString("Serie # " & NserieLocal.ToString, Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
            Cory += Fuente.GetHeight(ev.Graphics)
        End If

        textoTit = ""
        ' With option 11 on, the prefix from Plt_Datos(1) is inserted between the document label
        ' and its number.
        If Plt_Opciones(11) = 1 Then
            textoTit = Plt_Datos(1)
        End If
        If TipoTicket = 2 Or TipoTicket = 3 Then
            ' Datos de Nota de Crédito.
            If Plt_Opciones(8) = 1 Then
                ' Strings.Left cuts the whole composed label to ANCHOTICKET characters, so a long
                ' prefix can push the end of the number off the line.
                ev.Graphics.DrawString(Strings.Left("Nota de Crédito # " & textoTit & ModMain.NCreditoGeneral, ANCHOTICKET), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
            End If
        ElseIf TipoTicket = 4 Or TipoTicket = 5 Then
            ' Datos de Debito.
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left("Nota de Débito # " & textoTit & ModMain.NDebitogeneral, ANCHOTICKET), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
            End If
        Else
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left(ModMain.DocSTR.ToString & " " & textoTit & ModMain.NFacturaGeneral, ANCHOTICKET), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
            End If
        End If

        ' Cory advances here even when option 8 is off and nothing was drawn, which leaves a blank
        ' line.
        Cory += Fuente.GetHeight(ev.Graphics) + 2
        ' DATOS DE LA FACTURA NO FISCALES

        textoTit = ""
        Dim axp As Integer
        ' This control-number block prints only when UsingDigInvoice is set and NControlft is
        ' non-empty.
        If ModMain.UsingDigInvoice And ModMain.NControlft <> "" Then
            textoTit = "    Nro. Control: " & ModMain.NControlft
            axp = Cory
            Fuente = New Font("Arial", 8.0, FontStyle.Italic)
            ' ImpFact is drawn right-aligned in gray italic; the control number goes on the next
            ' line only when option 8 is also on.
            ev.Graphics.DrawString(ModMain.ImpFact.ToString, Fuente, Brushes.Gray, ANCHOMONTO, axp, sf)
            Cory += Fuente.GetHeight(ev.Graphics)

            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left(textoTit, ANCHOTICKET), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                Cory += Fuente.GetHeight(ev.Graphics) + 2
            End If

        End If

        ' DATOS la fecha y las notas de credito o debito
        Dim DocAfecta As String = NdocAfectado1.ToString
        ' Zero-pads the referenced document number when it is numeric. For example,
        ' Plt_Opciones(19) = 8 and "123" gives Format(123, "00000000") = "00000123". Non-numeric
        ' values print unchanged.
        If Plt_Opciones(19) > 0 And IsNumeric(DocAfecta) Then
            Dim Xn As String
            Xn = Format(Val(DocAfecta), StrDup(Plt_Opciones(19), "0"))
            DocAfecta = Xn
        End If

        Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
        ' The issue date is always printed, right-aligned and cut to ANCHOTICKET characters.
        ev.Graphics.DrawString(Strings.Left("Fecha: " & FechaEmite1.ToString, ANCHOTICKET), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
        Cory += Fuente.GetHeight(ev.Graphics) + 2

        ' Note branches draw two lines but advance Cory only between them; the shared advance
        ' after the If block moves past the second line. Invoices draw a single credit-or-cash
        ' line instead.
        If TipoTicket = 2 Or TipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & DocAfecta, Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
            Cory += Fuente.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)

        ElseIf TipoTicket = 4 Or TipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & DocAfecta, Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
            Cory += Fuente.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)

        Else
            ' When Cond_pago1 is True the line shows CREDITO with the due date FechaVence1;
            ' otherwise it shows CONTADO.
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString, ANCHOTICKET), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
            Else
                ev.Graphics.DrawString(Strings.Left("  CONTADO", ANCHOTICKET), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
            End If
        End If

        Cory += Fuente.GetHeight(ev.Graphics) + 2


        ' CLIENTE

        If Clinti1.ToString <> Nothing Then
            ' The customer block is skipped when Clinti1 is empty, because VB string comparison
            ' treats Nothing as the empty string. All lines here are drawn left-aligned at x 0.
            Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(ModMain.ClienteSTR.ToString, ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics) + 2
            Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(Clinti1.ToString.ToUpper, ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics) + 2
            ' The label from IDpais precedes the customer identifier Cii1, both cut to ANCHOTICKET
            ' characters.
            ev.Graphics.DrawString(Strings.Left(ModMain.IDpais.ToString & " " & Cii1.ToString.ToUpper, ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics) + 2
            If Diri1.ToString <> Nothing Then
                Fuente = New Font(fontFamily, 7.0, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & Diri1.ToString, ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
                Cory += Fuente.GetHeight(ev.Graphics) + 2
                ' Wraps the address onto a second line. With ANCHOTICKET 40, the 11-character
                ' "DIRECCION: " leaves 29 address characters on line one, so Mid starts at
                ' character 30 (40 - 10) and takes up to 40 more. Anything past character 69 is
                ' not printed.
                If Len(Diri1.ToString) > ANCHOTICKET - 11 Then
                    ev.Graphics.DrawString(Mid(Diri1.ToString, ANCHOTICKET - 10, ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If
            End If

            ' The phone line is printed only when Tili1 is non-empty.
            If Tili1.ToString <> Nothing Then
                Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left(("TELEFONO: " & Tili1.ToString), ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
                Cory += Fuente.GetHeight(ev.Graphics) + 2
            End If
        End If

        'HORA
        Fuente = New Font(fontFamily, 7.0, FontStyle.Regular)
        ' The time line is always printed, with no truncation.
        ev.Graphics.DrawString(("Hora: " & Lahora1.ToString), Fuente, Brushes.Black, 0, Cory)
        Cory += Fuente.GetHeight(ev.Graphics) + 2


        Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
        If Plt_Opciones(61) = 1 Then
            ' With option 61 on, EtipoDoc 0 labels PedNum1 as "Pedido #" and any other value
            ' labels it "Interno".
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString(("Pedido # ") & PedNum1, Fuente, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString("Interno " & PedNum1, Fuente, Brushes.Black, 0, Cory)
            End If
            Cory += Fuente.GetHeight(ev.Graphics) + 2
        End If

        'VENDEDOR
        Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
        ' The seller line needs both a non-empty vendedor1 and option 5.
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left(("Vendedor: " & vendedor1.ToString), ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics) + 2
        End If

        ' The operator line depends only on OperadorDiariodeTurno being non-empty.
        If ModMain.OperadorDiariodeTurno <> Nothing Then
            ev.Graphics.DrawString(Strings.Left(("Operador: " & ModMain.OperadorDiariodeTurno), ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics) + 2
        End If

        Dim RectST As New Rectangle(0, Cory, ANCHOMONTO, 5)
        ' The full-width rule separates the header from the item table; a second rule follows the
        ' column titles.
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ANCHOMONTO, Cory)
        Cory += 2
        ' PRODUCTOS
        Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
        Dim Item As String = "Descripción"
        ev.Graphics.DrawString(Item, Fuente, Brushes.Black, 0, Cory)
        ' The price column title appears only with option 31, the same option that draws each
        ' row's amount below.
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("PRECIOS " & MonedaSe.ToString, Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
        End If
        Cory += Fuente.GetHeight(ev.Graphics) + 2
        Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
        RectST = New Rectangle(0, Cory, ANCHOMONTO, 5)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ANCHOMONTO, Cory)
        Cory += 2


        Dim LoteN, ProdNo, StrPro, StrProC As String
        Dim aliq As Short
        Dim AliStr, strImpu As String
        Dim camTasa As Double
        Dim oImptST As String

        Do
            ' If MaximoTotal is already below ItemsImpresos on entry (for example -1 with
            ' ItemsImpresos 0), no row is drawn and the totals block follows at once.
            If ItemsImpresos > MaximoTotal Then Exit Do

            LoteN = ""
            If Plt_Opciones(10) = 1 Then
                ' The lot line is built only when both column 18 and column 19 hold text, joined
                ' as "Lote # a-b".
                If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                    LoteN = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If

            ProdNo = ""
            If Plt_Opciones(27) = 1 Then
                ' With option 27 on, the column 1 value plus a space is prefixed to the
                ' description from column 2.
                ProdNo = Objtt(1, ItemsImpresos).Value & " "
            End If


            StrPro = ProdNo & Objtt(2, ItemsImpresos).Value
            ' The first line of each row joins column 0, column 6, " X ", the currency and column
            ' 3 converted by LTmonedaCH into MonedaSe and formatted with DecTot decimals.
            StrProC = " " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " _
            & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1)

            ev.Graphics.DrawString(StrProC, Fuente, Brushes.Black, 0, Cory)
            Cory += Fuente.GetHeight(ev.Graphics)

            ' The description gets 14 characters less than the ticket width to leave room for the
            ' right-aligned amount; for example, 40 gives 26 characters and 30 gives 16.
            aliq = ANCHOTICKET - 14

            ' Padding with spaces before Strings.Left makes AliStr exactly aliq characters, even
            ' for short descriptions.
            AliStr = Strings.Left(StrPro & Space(aliq), aliq)
            ev.Graphics.DrawString(AliStr, Fuente, Brushes.Black, 0, Cory)
            strImpu = ""
            If Plt_Opciones(32) = 1 Then
                ' The tax marker is added only with option 32 and a positive column 0 value. It is
                ' " G" when DevTaxNowValorDbl gives a rate above 0 for the column 5 value,
                ' otherwise " E".
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    camTasa = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    strImpu = " E"
                    If camTasa > 0 Then
                        strImpu = " G"
                    End If
                End If
            End If

            If Plt_Opciones(31) = 1 Then
                ' The column 4 amount, converted and formatted like the unit price, is drawn
                ' right-aligned on the same line as the description, followed by the marker.
                oImptST = My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1) & strImpu
                ev.Graphics.DrawString(oImptST, Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
            End If
            ' Overflow goes on the next line. With aliq 26 and ANCHOTICKET 40, characters 27–66
            ' print there, and anything longer is dropped.
            If StrPro.Length > aliq Then
                Cory += Fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(StrPro, aliq + 1, ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)

            End If


            If LoteN <> "" Then
                Cory += Fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Strings.Left(LoteN, ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
                ' ItemsActuales counts rows that needed a lot line; it is not read anywhere in
                ' this routine.
                ItemsActuales += 1
            End If

            ' The IsNumeric check lets CDbl run only on numeric text, so a blank or text discount
            ' cell does not throw.
            If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                    Cory += Fuente.GetHeight(ev.Graphics)
                    ' The "00.00" format pads the discount; for example, 5.5 prints as "05.50".
                    ev.Graphics.DrawString(Strings.Left("** Descuento ** " & Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
                End If
            End If

            ' Serial numbers print only when neither Serfact nor PREPARAsERIAL is set. Each "#"
            ' separator becomes two spaces, and the text spans at most two lines of ANCHOTICKET
            ' characters.
            If Not ModMain.Serfact And Not ModMain.PREPARAsERIAL Then
                If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    Cory += Fuente.GetHeight(ev.Graphics)
                    Dim Usm As String = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Strings.Left(Usm, ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
                    If Usm.Length > ANCHOTICKET Then
                        Cory += Fuente.GetHeight(ev.Graphics)
                        ev.Graphics.DrawString(Mid(Usm, ANCHOTICKET + 1, ANCHOTICKET), Fuente, Brushes.Black, 0, Cory)
                    End If

                End If
            End If

            ' Adds one line height plus 5 units, which leaves a small gap between item rows.
            Cory += Fuente.GetHeight(ev.Graphics) + 5

            ItemsImpresos += 1
            ' The page-full check runs after a row is drawn, so the row that crosses
            ' MarginBounds.Bottom is drawn in full and the next call starts with the following
            ' row.
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > MaximoTotal Then
                Exit Do
            End If
        Loop

        ' The totals and footer block runs only once ItemsImpresos has passed MaximoTotal.
        ' Otherwise the Else branch requests another page, and the next call resumes from the same
        ' ItemsImpresos.
        If ItemsImpresos > MaximoTotal Then
            RectST = New Rectangle(0, Cory, ANCHOMONTO, 5)
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ANCHOMONTO, Cory)
            Cory += 1

            If Plt_Opciones(4) = 1 Then
                Fuente = New Font(fontFamily, 8.0, FontStyle.Bold)
                ' Here ItemsImpresos equals MaximoTotal + 1; for example, rows 0–4 with
                ' MaximoTotal 4 print "Total Items 5".
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, Fuente, Brushes.Black, 0, Cory)
                Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                Cory += Fuente.GetHeight(ev.Graphics) + 5
            End If

            If CuponDesco.ToString <> "" Then
                ' The coupon text is cut to 90 characters rather than ANCHOTICKET, so it can run
                ' past the ticket width.
                ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), Fuente, Brushes.Black, 0, Cory)
                Cory += Fuente.GetHeight(ev.Graphics)
            End If
            'DESCUENTOS
            If Plt_Opciones(55) = 1 Then 'sub total
                ' Option 55 gates the whole totals section, from the subtotal through the
                ' exchange-rate note, not only the subtotal line.
                Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                Cory += Fuente.GetHeight(ev.Graphics)

                ' The discount line appears only when Tot_Desc1 is positive and shows the prdes1
                ' percentage in its label.
                If Tot_Desc1 > 0 Then
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                If Tot_Recargo1 > 0 Then
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If


                ' The exempt total Be is shown only when positive.
                If Be > 0 Then
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Exento " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                If I1 > 0 Then
                    ' Each rate block prints the base Bn and the tax In under the rate label, but
                    ' only when the tax amount In is positive, even if the base is not.
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & ModMain.Iva1 & " % " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva1 & " % " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)

                End If

                If I2 > 0 Then
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & ModMain.Iva2 & " % " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva2 & " % " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                If I3 > 0 Then
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & ModMain.Iva3 & " % " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva3 & " % " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)

                End If

                If B4 > 0 Then
                    ' The fourth base has no tax line, and its label comes from DevTaxNameSTR(4).
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & DevTaxNameSTR(4) & " " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                If LocalTaxIGTF > 0 Then
                    ' The IGTF lines show LocalTaxIGTF as the base and the result of
                    ' DevCalculoTotalIGTF for it as the tax; the labels are fixed strings.
                    Fuente = New Font("Arial", 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString("BASE IMP. IGTF AL 03 %", Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font("Arial", 8.0, FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)
                    Fuente = New Font("Arial", 8.0, FontStyle.Regular)
                    ev.Graphics.DrawString("IGTF 03 %", Fuente, Brushes.Black, 0, Cory)
                    Fuente = New Font("Arial", 8.0, FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                    Cory += Fuente.GetHeight(ev.Graphics)
                End If

                Fuente = New Font(fontFamily, 8.0, FontStyle.Bold)
                ' The grand total MontoApagar1 is always printed inside this section and is
                ' followed by a rule line.
                ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, Fuente, Brushes.Black, 0, Cory)
                Fuente = New Font(fontFamily, 8.0, FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 1), Fuente, Brushes.Black, ANCHOMONTO, Cory, sf)
                Cory += Fuente.GetHeight(ev.Graphics)
                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ANCHOMONTO, Cory)
                Cory += 2

                If Plt_Opciones(2) = 1 Then
                    Fuente = New Font(fontFamily, 7.0, FontStyle.Regular)
                    Dim RectST2 As New Rectangle(CorX, Cory, ANCHOMONTO, Fuente.GetHeight(ev.Graphics) * 2)
                    ' The amount in words is produced by formatting with mode 0, then passing the
                    ' result through Num2Text. It is drawn at the x position from
                    ' Plt_Opciones(24), and two line heights are reserved for it.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 0)), Fuente, Brushes.Black, Plt_Opciones(24), Cory)
                    Cory += Fuente.GetHeight(ev.Graphics) * 2
                End If

                'print pagados en:
                If Plt_Opciones(1) = 1 Then
                    'aqui esta el pago siempre y cuando no sea a credito
                    If EtipoDoc = 0 Then
                        ' The "Pagado en" line needs option 1 and EtipoDoc 0.
                        Dim rectstrPagos As New Rectangle(CorX, Cory, ANCHOMONTO, Fuente.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString("Pagado en: " & MontosPagos1.ToString, Fuente, Brushes.Black, rectstrPagos, stringFormatL)
                        Cory += Fuente.GetHeight(ev.Graphics)

                    End If
                End If
                If Plt_Opciones(56) = 1 Then
                    'print tasa de cambio
                    Cory += Fuente.GetHeight(ev.Graphics)
                    ' The box height grows with the text length: 20 up to 60 characters, 40 above
                    ' 60 and 60 above 80. Cory then adds the extra over 20, so a 70-character note
                    ' adds 20 units.
                    Dim Strsms As String = ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF)
                    Dim AncmSMG As Integer = 20
                    If Strsms.Length > 60 Then
                        AncmSMG = 40
                    End If
                    If Strsms.Length > 80 Then
                        AncmSMG = 60
                    End If
                    Dim RectTax As New Rectangle(0, Cory, ANCHOMONTO, AncmSMG)
                    Fuente = New Font("Arial", 7.0, FontStyle.Regular)
                    ev.Graphics.DrawString(Strsms, Fuente, Brushes.Black, RectTax, stringFormatC)
                    Cory += (AncmSMG - 20)
                End If
            End If

            ' The legend is drawn at CorX without advancing Cory afterwards; each following block
            ' first adds a line height before drawing.
            Dim strleg As String = DevolverLeyendaformlIbreVzla()
            If Not strleg = "" Then
                Cory += Fuente.GetHeight(ev.Graphics)
                Fuente = New Font("Arial", 8.0, FontStyle.Bold)
                ev.Graphics.DrawString(strleg, Fuente, Brushes.Black, CorX, Cory)

            End If

            ' FisMsgDynamic is printed left-aligned when non-empty.
            If ModMain.FisMsgDynamic.ToString <> Nothing Then
                Cory += Fuente.GetHeight(ev.Graphics)
                Fuente = New Font("Arial", 8.0, FontStyle.Bold)
                ev.Graphics.DrawString(ModMain.FisMsgDynamic.ToString, Fuente, Brushes.Black, 0, Cory)

            End If

            ' la leyenda.
            If Not ModMain.MensajeEnFacturayNotas.ToString = "" Then
                Cory += Fuente.GetHeight(ev.Graphics)

                ' This uses the same line-count estimate as the opening message, here for
                ' MensajeEnFacturayNotas.
                Dim Longi As Integer = Len(ModMain.MensajeEnFacturayNotas.ToString)
                Dim I As Integer
                Dim cont As Integer = 0
                Dim j As Integer = 0
                For I = 0 To Longi
                    If cont = ANCHOTICKET Or I = ModMain.MensajeEnFacturayNotas.ToString.Length Then
                        j = j + 1
                        cont = 0
                    Else
                        cont = cont + 1
                    End If
                Next
                j = j + 1

                Fuente = New System.Drawing.Font("Arial", 9.0, FontStyle.Regular)
                Dim Rect As New Rectangle(CorX, Cory, ANCHOMONTO, Fuente.GetHeight(ev.Graphics) * j)
                ev.Graphics.DrawString(ModMain.MensajeEnFacturayNotas.ToString, Fuente, Brushes.Black, Rect, stringFormatC)
                Cory += j * Fuente.GetHeight(ev.Graphics)
            End If

            If Plt_Opciones(16) = 1 Then
                ' Any exception while drawing the barcode is swallowed, so the page still
                ' completes, just without the barcode or its 50-unit advance.
                Try
                    Cory += Fuente.GetHeight(ev.Graphics)
                    ' The image from ax.ReturnCodeBarCode128 for PedNum1 is scaled to 100×50 and
                    ' centred. XP3 is ANCHOMONTO / 2 - 50, which gives 90 for width 280 and 45 for
                    ' width 190.
                    Dim Altcode As Int16 = 50
                    Dim Anchcode As Int16 = 100
                    Dim XP3 As Int32 = (ANCHOMONTO / 2) - (Anchcode / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + XP3, Cory, Anchcode, Altcode)
                    Cory += Altcode
                Catch ex As Exception

                End Try
            End If

            ' Adds Plt_Opciones(21) line heights of space and draws a dash there, so printed
            ' content extends down to that point.
            Cory += Val(Plt_Opciones(21)) * Fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", Fuente, Brushes.Black, 0, Cory)
            ' Resets the shared counters so the next print job starts again at row 0 and at the
            ' top.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0

            ev.HasMorePages = False
        Else
            Fuente = New System.Drawing.Font("Arial", 9.0, FontStyle.Regular)
            CorX = 0
            Cory = Plt_Opciones(17) * 20
            ' The next call runs this routine from the top again, so the header, customer data and
            ' column titles are redrawn on every page, and only the item loop resumes at
            ' ItemsImpresos.
            ev.HasMorePages = True
        End If


    End Sub

End Class
