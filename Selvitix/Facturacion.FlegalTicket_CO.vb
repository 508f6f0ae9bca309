' Draws one page of a sales ticket, invoice, credit note or debit note with GDI+ and is meant to
' run as a PrintPage handler, so it runs once per printed page. The class fields Cory and CorX
' hold the pen position: each block draws at Cory and then pushes it down by the height of what it
' drew, and text set with sf ends at the right edge totalSTR. The header is drawn on every page,
' then item rows are read from Objtt starting at the shared counter ItemsImpresos until the page's
' bottom margin is reached or the last row, MaximoTotal, is done. If rows remain, HasMorePages is
' set and the next call resumes from the same counter. On the final page the totals, messages and
' optional barcode follow, and ItemsImpresos, CorX and Cory go back to zero so the next print job
' starts from the first row.
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Drawing.Printing
Imports Printing = System.Drawing.Printing
Imports ZXing
Imports System.Drawing
Imports System.Web.UI.WebControls
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Selvitix.ImprimirFacturas
Imports Selvitix.ModFacturas
Imports PrtFiscal_DevPrSeInst.PrtFiscal

Partial Public Class Facturacion

    Private Sub FlegalTicket_CO(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        'Tipo de Letra 
        Dim drawFont As New Font("Arial", 8, FontStyle.Bold)
        ' sf, sf2 and sf3 set right, centered and left alignment. With sf, a point such as
        ' (totalSTR, Cory) marks where the text ends, not where it starts.
        Dim sf As New StringFormat()
        Dim sf2 As New StringFormat(StringFormatFlags.NoClip)
        Dim sf3 As New StringFormat(StringFormatFlags.NoClip)

        sf2.Alignment = StringAlignment.Center
        sf3.Alignment = StringAlignment.Near
        sf.Alignment = StringAlignment.Far
        ' Plt_Opciones(17) sets the top offset in steps of 20 units, so a value of 3 starts
        ' drawing at y = 60. The page-break branch at the end uses the same offset.
        Cory = Plt_Opciones(17) * 20
        CorX = 0
        ' totalSTR is the drawing width in page units and strLength is the number of characters
        ' allowed per line. Types 0, 2 and 4 use 280/40, types 1, 3 and 5 use 190/30, and any
        ' other TipoTicket keeps these defaults.
        Dim strLength As Integer = 40
        Dim totalSTR As Integer = 280

        '0=> Tickt
        '1=> TICKT1     190,30
        '2=> Carta
        '3=>facturaTICKT1  190,30 
        '4=>A5
        '5=> FacturaA5

        If TipoTicket = 0 Then
            totalSTR = 280
            strLength = 40
        ElseIf TipoTicket = 1 Then
            totalSTR = 190
            strLength = 30
        ElseIf TipoTicket = 2 Then
            totalSTR = 280
            strLength = 40
        ElseIf TipoTicket = 3 Then
            totalSTR = 190
            strLength = 30
        ElseIf TipoTicket = 4 Then
            totalSTR = 280
            strLength = 40
        ElseIf TipoTicket = 5 Then
            totalSTR = 190
            strLength = 30
        End If
        If Plt_Opciones(3) = 1 Then '   TITULO  FACTURA  
            ' The title routine draws the heading and returns the y where drawing continues.
            ' Plt_Opciones(44) passes through Val and then CByte, so it must lie in 0–255.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, strLength, totalSTR, CByte(Val(Plt_Opciones(44))))
        End If

        'MENSAJE EN FACTURA Y NOTAS
        If mensajeNuevo1.Length > 1 Then
            ' Counts display lines for the centered message box. For an 85-character message with
            ' strLength 40, a line is counted at i = 40, at i = 81 and at i = 85 (the end), giving
            ' 3, and the extra line added after the loop makes 4 line-heights of box. An empty
            ' NumLineas/Cntmensaj starts at zero here.
            Dim Lantmensaje As Integer = Len(mensajeNuevo1.ToString)
            Dim NumLineas As Integer
            Dim Cntmensaj As Integer
            For i As Integer = 0 To Lantmensaje
                If Cntmensaj = strLength Or i = mensajeNuevo1.ToString.Length Then
                    NumLineas += 1
                    Cntmensaj = 0
                Else
                    Cntmensaj += 1
                End If
            Next
            NumLineas += 1

            drawFont = New Font("Arial", 9, FontStyle.Regular)
            Dim rect_Mensaje As New Rectangle(CorX, Cory, totalSTR, (NumLineas * drawFont.GetHeight(ev.Graphics)))
            ev.Graphics.DrawString(mensajeNuevo1.ToString, drawFont, Brushes.Black, rect_Mensaje, sf2)
            ' Moves down by the full box height, even when the text fills fewer lines.
            Cory += NumLineas * drawFont.GetHeight(ev.Graphics)
        End If
        'MENSAJE EN FACTURA Y NOTAS FIN
        drawFont = New Font("Arial", 9, FontStyle.Bold)


        If Plt_Opciones(0) = 1 Then
            ' Plt_Opciones(0) turns on the serial line, drawn right-aligned to the ticket edge.
            ev.Graphics.DrawString("Serie # " + NserieLocal.ToString, drawFont, Brushes.Black, totalSTR, Cory, sf)
            Cory += drawFont.GetHeight(ev.Graphics)
        End If

        Dim NumPrefijo As String = ""
        ' The prefix from Plt_Datos(1) is used only when Plt_Opciones(11) is 1, and then goes in
        ' front of every document number below.
        If Plt_Opciones(11) = 1 Then NumPrefijo = Plt_Datos(1)

        ' Types 2/3 print a credit-note number and types 4/5 a debit-note number. Every other type
        ' prints the DocSTR label with the invoice number. Each is cut to strLength characters and
        ' shown only when Plt_Opciones(8) is 1.
        If TipoTicket = 2 Or TipoTicket = 3 Then
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left("Nota de Crédito # " & NumPrefijo & ModMain.NCreditoGeneral, strLength), drawFont, Brushes.Black, totalSTR, Cory, sf)
            End If
        ElseIf TipoTicket = 4 Or TipoTicket = 5 Then
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left("Nota de Débito # " & NumPrefijo & ModMain.NDebitogeneral, strLength), drawFont, Brushes.Black, totalSTR, Cory, sf)
            End If
        Else
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left(ModMain.DocSTR.ToString & " " & NumPrefijo & ModMain.NFacturaGeneral, strLength), drawFont, Brushes.Black, totalSTR, Cory, sf)
            End If
        End If
        ' This space is reserved whether or not a document number was drawn, so the layout below
        ' does not shift with Plt_Opciones(8).
        Cory += drawFont.GetHeight(ev.Graphics) + 2
        Dim Strcontrolft As String = ""

        ' The control-number block needs both UsingDigInvoice and a non-empty NControlft. ImpFact
        ' is always drawn in gray on its own line first, and the control number follows only under
        ' Plt_Opciones(8).
        If ModMain.UsingDigInvoice = True And ModMain.NControlft <> "" Then

            Strcontrolft = "    Nro. Control: " + ModMain.NControlft
            Dim CntNumcontrol As Integer = Cory
            drawFont = New Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString(ModMain.ImpFact.ToString, drawFont, Brushes.Gray, totalSTR, CntNumcontrol, sf)
            Cory += drawFont.GetHeight(ev.Graphics)

            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left(Strcontrolft, strLength), drawFont, Brushes.Black, totalSTR, Cory, sf)
                Cory += drawFont.GetHeight(ev.Graphics) + 2
            End If

        End If

        Dim ptsUpdate As String = NdocAfectado1.ToString
        ' Zero-pads the affected document number to Plt_Opciones(19) digits. For example, 6 and
        ' "123" give the pad "000000", and the result is "000123". Non-numeric values are printed
        ' unchanged.
        If Plt_Opciones(19) > 0 And IsNumeric(ptsUpdate) = True Then
            Dim Valfickt As String
            Dim pad = StrDup(CInt(Plt_Opciones(19)), "0")
            Valfickt = Format(Val(ptsUpdate), pad)
            ptsUpdate = Valfickt
        End If

        drawFont = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(Strings.Left("Fecha: " & FechaEmite1.ToString, strLength), drawFont, Brushes.Black, totalSTR, Cory, sf)

        Cory += drawFont.GetHeight(ev.Graphics) + 2
        ' Notes (types 2–5) print the linked invoice and its date on two lines. Other types print
        ' a single CREDITO line with the due date when Cond_pago1 is set, or CONTADO otherwise.
        If TipoTicket = 2 Or TipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & ptsUpdate, drawFont, Brushes.Black, totalSTR, Cory, sf)
            Cory += drawFont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, drawFont, Brushes.Black, totalSTR, Cory, sf)

        ElseIf TipoTicket = 4 Or TipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & ptsUpdate, drawFont, Brushes.Black, totalSTR, Cory, sf)
            Cory += drawFont.GetHeight(ev.Graphics) + 2
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, drawFont, Brushes.Black, totalSTR, Cory, sf)
        Else
            If Cond_pago1 Then
                ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString, strLength), drawFont, Brushes.Black, totalSTR, Cory, sf)
            Else
                ev.Graphics.DrawString(Strings.Left("  CONTADO", strLength), drawFont, Brushes.Black, totalSTR, Cory, sf)
            End If
        End If

        Cory += drawFont.GetHeight(ev.Graphics) + 2
        ' Comparing a String with Nothing in VB treats Nothing as "", so the customer block prints
        ' only when Clinti1 has text. The same test guards the address and phone lines.
        If Clinti1.ToString <> Nothing Then  '  CLIENTE 
            drawFont = New Font("Arial", 7, FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(ModMain.ClienteSTR.ToString, strLength), drawFont, Brushes.Black, 0, Cory)
            Cory += drawFont.GetHeight(ev.Graphics) + 2

            drawFont = New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(Clinti1.ToString.ToUpper, strLength), drawFont, Brushes.Black, 0, Cory)
            Cory += drawFont.GetHeight(ev.Graphics) + 2


            ev.Graphics.DrawString(Strings.Left(ModMain.IDpais.ToString & " " & Cii1.ToString.ToUpper, strLength), drawFont, Brushes.Black, 0, Cory)
            Cory += drawFont.GetHeight(ev.Graphics) + 2

            If Diri1.ToString <> Nothing Then       '   DIRECCION
                drawFont = New Font("Arial", 7, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & Diri1.ToString, strLength), drawFont, Brushes.Black, 0, Cory)
                Cory += drawFont.GetHeight(ev.Graphics) + 2
                ' The first address line holds "DIRECCION: " (11 characters) plus the first
                ' strLength − 11 characters of the address. With strLength 40 that is characters
                ' 1–29, so Mid continues at character 30 for up to 40 more, and any text past that
                ' is not shown.
                If Len(Diri1.ToString) > (strLength - 11) Then
                    ev.Graphics.DrawString(Mid(Diri1.ToString, strLength - 10, strLength), drawFont, Brushes.Black, 0, Cory)
                    Cory += drawFont.GetHeight(ev.Graphics)

                End If
            End If
            If Tili1.ToString <> Nothing Then
                drawFont = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & Tili1.ToString, strLength), drawFont, Brushes.Black, 0, Cory)
                Cory += drawFont.GetHeight(ev.Graphics) + 2
            End If
            '   END CLIENTE
        End If

        drawFont = New Font("Arial", 7, FontStyle.Bold) 'DATOS PERSONALES 
        ' Plt_Opciones(61) adds the order line. EtipoDoc 0 labels PedNum1 as "Pedido #", and any
        ' other value labels it "Interno".
        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido # " & PedNum1, drawFont, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString("Interno " & PedNum1, drawFont, Brushes.Black, 0, Cory)
            End If
            Cory += drawFont.GetHeight(ev.Graphics) + 2
        End If

        drawFont = New Font("Arial", 8, FontStyle.Regular) 'DATOS PERSONALES
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " & vendedor1.ToString, strLength), drawFont, Brushes.Black, 0, Cory)
            Cory += drawFont.GetHeight(ev.Graphics) + 2
        End If
        Dim rect_Line As New Rectangle(0, Cory, totalSTR, 5)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, totalSTR, Cory)
        Cory += 2
        drawFont = New Font("Arial", 7, FontStyle.Bold) 'Titulo 
        Dim LingTitProductos As String = "Descripción" 'linea de Titulos de Productos

        ev.Graphics.DrawString(LingTitProductos, drawFont, Brushes.Black, 0, Cory)
        ' Plt_Opciones(31) also controls the per-item amount at the right, so the price header and
        ' the price column appear together.
        If Plt_Opciones(31) = 1 Then
            ev.Graphics.DrawString("PRECIOS " + MonedaSe.ToString, drawFont, Brushes.Black, totalSTR, Cory, sf)
        End If


        Cory += drawFont.GetHeight(ev.Graphics) + 2
        drawFont = New Font("Arial", 8, FontStyle.Regular)
        rect_Line = New Rectangle(0, Cory, totalSTR, 5)
        ev.Graphics.DrawLine(Pens.Black, CorX, Cory, totalSTR, Cory)
        Cory += drawFont.GetHeight(ev.Graphics)


        ' ItemsImpresos is not reset at the start, so on a continued page the loop resumes at the
        ' first row not yet printed. Rows run from the starting index through MaximoTotal
        ' inclusive.
        Do While ItemsImpresos <= MaximoTotal
            Dim TitLote As String = ""
            If Plt_Opciones(10) = 1 Then
                ' A lot line needs both column 18 and column 19 of the row to be non-empty.
                If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                    TitLote = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If
            Dim strCod As String = ""
            If Plt_Opciones(27) = 1 Then
                strCod = Objtt(1, ItemsImpresos).Value & " "
            End If
            '"Cantidad", "Codigo", "Detalle", "ValorUnitFinal", "total", "tarifaimp", "IVA_Alicuota", "Descuento_Total", "Valor_igtf ", "QtyDecimal "
            Dim Detrslt As String = strCod & Objtt(2, ItemsImpresos).Value
            ' First row line: quantity (column 0), column 6, then the unit value from column 3.
            ' That value goes through LTmonedaCH for MonedaSe and is then formatted by My_Formati
            ' with DecTot decimals.
            Dim Objtxt As String = " " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), ModMain.DecTot, 1)
            ev.Graphics.DrawString(Objtxt, drawFont, Brushes.Black, 0, Cory)
            Cory += drawFont.GetHeight(ev.Graphics)
            ' The description gets strLength − 14 characters (26 on a 40-character ticket, 16 on a
            ' 30-character one) and is space-padded to exactly that width. This keeps it beside
            ' the amount drawn at the right.
            Dim Lantresp = CShort(strLength - 14)
            Dim Cut_Detrsl As String = Strings.Left(Detrslt & Space(Lantresp), Lantresp) 'La descripcion  del objeto
            ev.Graphics.DrawString(Cut_Detrsl, drawFont, Brushes.Black, 0, Cory)
            '(X)CodigoBarra,Lote,CANTIDAD, "Codigo", "Detalle", "ValorUnitFinal", "total", "tarifaimp", "IVA_Alicuota"  , "Descuento_Total", "Valor_igtf ", "QtyDecimal "
            Dim mPatrao As String = ""
            ' With Plt_Opciones(32), rows with a positive quantity get the marker " G" when
            ' DevTaxNowValorDbl returns more than zero for column 5, and " E" otherwise. Rows with
            ' a quantity of zero or less get no marker.
            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    Dim ValIva As Double = ModMain.DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    mPatrao = " E"
                    If ValIva > 0 Then
                        mPatrao = " G"
                    End If

                End If
            End If
            If Plt_Opciones(31) = 1 Then 'PRECIO
                Dim stb As String = ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), ModMain.DecTot, 1) & mPatrao
                ev.Graphics.DrawString(stb, drawFont, Brushes.Black, totalSTR, Cory, sf)
            End If

            ' For a longer description, the rest from character Lantresp + 1 (up to strLength
            ' characters) goes on one extra line. A 50-character text on a 40-wide ticket shows
            ' characters 1–26, then 27–50.
            If Detrslt.Length > Lantresp Then
                Cory += drawFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(Detrslt, Lantresp + 1, strLength), drawFont, Brushes.Black, 0, Cory)
            End If

            If TitLote <> "" Then
                Cory += drawFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Strings.Left(TitLote, strLength), drawFont, Brushes.Black, 0, Cory)
                ' ItemsActuales is incremented only for rows that printed a lot line.
                ItemsActuales += 1
            End If
            ''Descuentos por items
            If IsNumeric(Objtt(16, ItemsImpresos).Value) Then

                ' The per-row discount from column 16 prints only when it is numeric, positive and
                ' Plt_Opciones(50) is 1. Format "00.00" turns 5.5 into "05.50".
                If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                    Cory += drawFont.GetHeight(ev.Graphics)
                    ev.Graphics.DrawString(Strings.Left("** Descuento ** " & Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), strLength), drawFont, Brushes.Black, 0, Cory)
                End If
            End If

            ' Serial numbers print only when both Serfact and PREPARAsERIAL are False. Each '#'
            ' becomes two spaces, and text beyond two lines of strLength characters is not shown.
            If ModMain.Serfact = False And ModMain.PREPARAsERIAL = False Then
                If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    Cory += drawFont.GetHeight(ev.Graphics)
                    Dim TitSerial As String = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Strings.Left(TitSerial, strLength), drawFont, Brushes.Black, 0, Cory)
                    If TitSerial.Length > strLength Then
                        Cory += drawFont.GetHeight(ev.Graphics)
                        ev.Graphics.DrawString(Mid(TitSerial, strLength + 1, strLength), drawFont, Brushes.Black, 0, Cory)
                    End If
                End If
            End If

            ' Five units of extra space separate rows. The counter advances only after the whole
            ' row, with its lot, discount and serial lines, has been drawn.
            Cory += drawFont.GetHeight(ev.Graphics) + 5
            ItemsImpresos += 1

            ' The bottom check follows the drawing, so the last row on a page may extend past
            ' MarginBounds.Bottom before the page breaks.
            If Cory >= ev.MarginBounds.Bottom OrElse ItemsImpresos > MaximoTotal Then Exit Do

        Loop

        ' This branch runs only on the page where the last row was printed. On any earlier page
        ' the Else branch requests another page.
        If ItemsImpresos > MaximoTotal Then
            If Plt_Opciones(4) = 1 Then
                drawFont = New Font("Arial", 6, FontStyle.Bold)
                ' After the loop, ItemsImpresos equals MaximoTotal + 1, so with rows 0–4 the line
                ' reads "Total Items 5".
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, drawFont, Brushes.Black, 0, Cory)
                Cory += drawFont.GetHeight(ev.Graphics)

                drawFont = New Font("Arial", 8, FontStyle.Regular)
            End If

            If CuponDesco.ToString <> "" Then
                ' The coupon text is limited to 90 characters rather than strLength.
                ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), drawFont, Brushes.Black, 0, Cory)
                Cory += drawFont.GetHeight(ev.Graphics)
            End If

            ' Plt_Opciones(55) turns on the whole totals section: subtotal, discount, surcharge,
            ' exempt amount, up to three tax rates, the B4 base, the total, the amount in words,
            ' payments and the exchange note.
            If Plt_Opciones(55) = 1 Then

                rect_Line = New Rectangle(0, Cory, totalSTR, 5)
                ev.Graphics.DrawString(StrDup(strLength, "-"), drawFont, Brushes.Black, rect_Line, sf2)
                Cory += drawFont.GetHeight(ev.Graphics)


                Cory += drawFont.GetHeight(ev.Graphics)
                drawFont = New Font("Arial", 7, FontStyle.Bold)
                ev.Graphics.DrawString("Sub Total " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                drawFont = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                Cory += drawFont.GetHeight(ev.Graphics)

                If Tot_Desc1 > 0 Then
                    drawFont = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                    drawFont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                    Cory += drawFont.GetHeight(ev.Graphics)
                End If

                If Tot_Recargo1 > 0 Then
                    drawFont = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                    drawFont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                    Cory += drawFont.GetHeight(ev.Graphics)
                End If

                If Be > 0 Then
                    drawFont = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString("Total Exento " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                    drawFont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                    Cory += drawFont.GetHeight(ev.Graphics)
                End If
                ' Each of the three tax rates prints a base line (B1–B3) and a tax line (I1–I3),
                ' but only when that rate's tax amount is above zero. A base with zero tax is left
                ' out.
                If I1 > 0 Then
                    drawFont = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & ModMain.Iva1 & " % " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                    drawFont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                    Cory += drawFont.GetHeight(ev.Graphics)
                    drawFont = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva1 & " % " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                    drawFont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                    Cory += drawFont.GetHeight(ev.Graphics)
                End If

                If I2 > 0 Then
                    drawFont = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & ModMain.Iva2 & " % " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                    drawFont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                    Cory += drawFont.GetHeight(ev.Graphics)
                    drawFont = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva2 & " % " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                    drawFont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                    Cory += drawFont.GetHeight(ev.Graphics)
                End If

                If I3 > 0 Then
                    drawFont = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " & ModMain.Iva3 & " % " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                    drawFont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                    Cory += drawFont.GetHeight(ev.Graphics)
                    drawFont = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva3 & " % " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                    drawFont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                    Cory += drawFont.GetHeight(ev.Graphics)
                End If
                If B4 > 0 Then ' IGTF
                    drawFont = New Font("Arial", 7, FontStyle.Bold)
                    ev.Graphics.DrawString("BASE IMP. " + ModMain.DevTaxNameSTR(4) + " " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                    drawFont = New Font("Arial", 8, FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                    Cory += drawFont.GetHeight(ev.Graphics)
                End If
                drawFont = New Font("Arial", 7, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL " + MonedaSe.ToString, drawFont, Brushes.Black, 0, Cory)
                drawFont = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(ModMain.My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), ModMain.DecTot, 1), drawFont, Brushes.Black, totalSTR, Cory, sf)
                Cory += drawFont.GetHeight(ev.Graphics)

                ev.Graphics.DrawLine(Pens.Black, CorX, Cory, totalSTR, Cory)
                Cory += 2

                If Plt_Opciones(2) = 1 Then
                    drawFont = New Font("Arial", 7, FontStyle.Regular)
                    Dim rect_Son As New Rectangle(CorX, Cory, totalSTR, drawFont.GetHeight(ev.Graphics) * 2)
                    ' The amount in words is built from MontoApagar1 after currency conversion and
                    ' My_Formati. It is drawn at the x offset Plt_Opciones(24), with two
                    ' line-heights reserved.
                    ev.Graphics.DrawString("Son " + MonedaSe.ToString + " " & Num2Text(My_Formati(ModMain.LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), ModMain.DecTot, 0)), drawFont, Brushes.Black, Plt_Opciones(24), Cory)
                    Cory += drawFont.GetHeight(ev.Graphics) * 2
                End If


                If Plt_Opciones(1) = 1 Then
                    If EtipoDoc = 0 Then
                        ' The "Pagado en" line prints only for EtipoDoc 0 and only when
                        ' Plt_Opciones(1) is 1.
                        Dim rect_Pagos1 As New Rectangle(CorX, Cory, totalSTR, drawFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString("Pagado en: " & MontosPagos1.ToString, drawFont, Brushes.Black, rect_Pagos1, sf3)
                        Cory += drawFont.GetHeight(ev.Graphics)

                    End If
                End If
                If Plt_Opciones(56) = 1 Then
                    Cory += drawFont.GetHeight(ev.Graphics)
                    ' The exchange-rate text gets a box 20 units tall, 40 units when it is longer
                    ' than 60 characters, or 60 units when it is longer than 80. A 70-character
                    ' note therefore gets a box 40 units tall, with its text centered and wrapped.
                    Dim str_Cambio As String = ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF)
                    Dim alttTexto As Integer = 20
                    If str_Cambio.Length > 60 Then alttTexto = 40
                    If str_Cambio.Length > 80 Then alttTexto = 60
                    Dim rect_TasaCambio As New Rectangle(0, Cory, totalSTR, alttTexto)
                    drawFont = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(str_Cambio, drawFont, Brushes.Black, rect_TasaCambio, sf2)
                    Cory += alttTexto
                End If


            End If

            ' FisMsgDynamic, Cuufe1 and the closing message print on the last page even when the
            ' totals section is switched off. Each one first moves down a line.
            If ModMain.FisMsgDynamic.ToString <> Nothing Then
                Cory += drawFont.GetHeight(ev.Graphics)
                drawFont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(ModMain.FisMsgDynamic.ToString, drawFont, Brushes.Black, 0, Cory)
            End If

            If Cuufe1 <> "" Then
                Cory += drawFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Cuufe1, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            If ModMain.MensajeEnFacturayNotas.ToString <> "" Then
                Cory += drawFont.GetHeight(ev.Graphics)

                ' Same line count as the opening message, here used to size the box for
                ' MensajeEnFacturayNotas.
                Dim Lantmensaje As Integer = Len(ModMain.MensajeEnFacturayNotas.ToString)
                Dim NumLineas As Integer
                Dim Cntmensaj As Integer
                For i As Integer = 0 To Lantmensaje
                    If Cntmensaj = strLength Or i = ModMain.MensajeEnFacturayNotas.ToString.Length Then
                        NumLineas += 1
                        Cntmensaj = 0
                    Else
                        Cntmensaj += 1
                    End If
                Next
                NumLineas += 1

                drawFont = New Font("Arial", 9, FontStyle.Regular)
                Dim rect_Mensaje As New Rectangle(CorX, Cory, totalSTR, (NumLineas * drawFont.GetHeight(ev.Graphics)))
                ev.Graphics.DrawString(ModMain.MensajeEnFacturayNotas.ToString, drawFont, Brushes.Black, rect_Mensaje, sf2)
                Cory += NumLineas * drawFont.GetHeight(ev.Graphics)
            End If
            ' "Mostrar Codigo Barra" = Plt_Opciones(16)
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += drawFont.GetHeight(ev.Graphics)
                    Dim bConAltCar As Short = 100
                    Dim bConAncCar As Short = 50

                    ' Centers a barcode image 100 units wide and 50 tall. On a 280-wide ticket the
                    ' image starts at x = 140 − 50 = 90, and on a 190-wide one at 45.
                    Dim CorageImg As Integer = (totalSTR / 2) - (bConAltCar / 2)

                    ' The barcode is built from PedNum1. Any exception from building or drawing it
                    ' is caught and ignored, so the page finishes without the image.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(CStr(PedNum1), False), CorX + CorageImg, Cory, bConAltCar, bConAncCar)
                    Cory += bConAncCar

                Catch ex As System.Exception
                End Try
            End If


            ' Adds Plt_Opciones(21) line-heights of space, then draws a single dash at the left.
            ' This stretches the printed length past the last block.
            Cory += (Val(Plt_Opciones(21)) * drawFont.GetHeight(ev.Graphics))
            ev.Graphics.DrawString("-", drawFont, Brushes.Black, 0, Cory)
            ' Resetting the counters and position here lets the next print job start again at the
            ' first row and the top of the page.
            ItemsImpresos = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            'FACTURA ITEMS MUCHOS 
            drawFont = New Font("Arial", 9, FontStyle.Regular)
            CorX = 0
            ' Before the next page, Cory goes back to the same top offset set at the start. The
            ' handler then runs again from the header and continues the rows from ItemsImpresos.
            Cory = Plt_Opciones(17) * 20
            ev.HasMorePages = True


        End If

    End Sub

End Class
