' Draws one receipt-style ticket for an invoice, a credit note or a debit note onto the print
' page, one text row at a time, moving a shared vertical cursor Cory down by a fixed row height
' after each row. Header, customer, item and total data come from class-level fields and the item
' grid Objtt. Plt_Opciones flags switch individual sections on or off. Items are drawn from
' ItemsImpresos up to MaximoTotal. Then the footer is drawn, and ItemsImpresos, ItemsActuales,
' CorX and Cory are reset so the next print job starts from the first item at the top.
Imports System.Security.Cryptography
Imports System.Windows
Imports System.Drawing.Printing
Imports MySql.Data.MySqlClient
Imports sayCantidadHasta1Billon = System.Globalization.CultureInfo
Imports System.Web
Partial Public Class Facturacion
    ''' <summary>
    ''' PrintPage handler that fills the whole ticket on a single page; it relies on the caller
    ''' having loaded every field it reads before printing starts.
    ''' </summary>
    Private Sub FlegalTicket_SF_CO(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Ctat As String = "Arial"
        Dim fuente = New Drawing.Font(Ctat, 8, FontStyle.Regular)
        ' Row height in graphics units; every Cory step below is a multiple of it, apart from the
        ' fixed 20-unit steps.
        Dim FilaFuente = 15
        ' Col is the maximum characters per text row; Strings.Left(..., Col) truncates most rows
        ' to it. Types 1, 3 and 5 use 30 and the rest 40, so TipoTicket 3 wraps descriptions at 30
        ' characters.
        Dim Col As Short = 40
        If TipoTicket = 0 Then Col = 40
        If TipoTicket = 1 Then Col = 30
        If TipoTicket = 2 Then Col = 40
        If TipoTicket = 3 Then Col = 30
        If TipoTicket = 4 Then Col = 40
        If TipoTicket = 5 Then Col = 30
        ' Top margin is option 17 times 20 units; a value of 2 starts the first row at Cory 40.
        Cory = (Plt_Opciones(17) * 20)
        CorX = 0
        ' TituloFacturaTicket draws the title block and returns the Cory where the next row must
        ' start.
        If Plt_Opciones(3) = 1 Then Cory = TituloFacturaTicket(ev, Cory, CorX, Col, FilaFuente)
        Cory += FilaFuente
        ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString, Col), fuente, Brushes.Black, CorX, Cory)
        If Plt_Opciones(0) = 1 Then
            Cory += FilaFuente
            ev.Graphics.DrawString("  Serie " & NserieLocal.ToString, fuente, Brushes.Black, CorX, Cory)
        End If
        ' Types 2 and 3 are labelled as credit notes, 4 and 5 as debit notes, and any other value
        ' uses DocSTR with the invoice number; option 8 controls whether the number row is
        ' printed.
        If TipoTicket = 2 Or TipoTicket = 3 Then
            If Plt_Opciones(8) = 1 Then
                Cory += FilaFuente
                ev.Graphics.DrawString(Strings.Left("  Nota de Crédito # " & ModMain.NFacturaGeneral, Col), fuente, Brushes.Black, CorX, Cory)
            End If
        ElseIf TipoTicket = 4 Or TipoTicket = 5 Then
            If Plt_Opciones(8) = 1 Then
                Cory += FilaFuente
                ev.Graphics.DrawString(Strings.Left("  Nota de Débito # " & ModMain.NDebitogeneral, Col), fuente, Brushes.Black, CorX, Cory)
            End If
        Else
            If Plt_Opciones(8) = 1 Then
                Cory += FilaFuente
                ev.Graphics.DrawString(Strings.Left("  " & ModMain.DocSTR.ToString & " " & ModMain.NFacturaGeneral, Col), fuente, Brushes.Black, CorX, Cory)
            End If
        End If
        Cory += FilaFuente
        Dim LaNControl = ""
        ' The control number row needs the digital invoice mode and a non-empty number; Cory only
        ' advances when the row is actually printed under option 8.
        If ModMain.UsingDigInvoice = True And ModMain.NControlft <> "" Then
            LaNControl = "    Nro. Control: " & ModMain.NControlft
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left(LaNControl, Col), fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
            End If
        End If
        Dim NumAfecta = NdocAfectado1.ToString
        ' Zero-pads the affected document number to option 19 digits: with 8 and "125",
        ' Format(125, "00000000") gives "00000125". Non-numeric values are kept as they are.
        If Plt_Opciones(19) > 0 And IsNumeric(NumAfecta) Then
            Dim FrmNumAfecta = Format(Val(NumAfecta), StrDup(Plt_Opciones(19), "0"))
            NumAfecta = FrmNumAfecta
        End If
        ev.Graphics.DrawString(Strings.Left("  Fecha: " & FechaEmite1.ToString, Col), fuente, Brushes.Black, CorX, Cory)
        Cory += FilaFuente
        If TipoTicket = 2 Or TipoTicket = 3 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & NumAfecta, fuente, Brushes.Black, CorX, Cory)
            Cory += FilaFuente
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, fuente, Brushes.Black, CorX, Cory)
        ElseIf TipoTicket = 4 Or TipoTicket = 5 Then
            ev.Graphics.DrawString("  Vinculada a la Factura " & NumAfecta, fuente, Brushes.Black, CorX, Cory)
            Cory += FilaFuente
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, fuente, Brushes.Black, CorX, Cory)
        Else
            ' Invoices show either the credit terms with due date (Cond_pago1 True) or the cash
            ' label.
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString, Col), fuente, Brushes.Black, CorX, Cory)
            Else
                ev.Graphics.DrawString(Strings.Left("  CONTADO", Col), fuente, Brushes.Black, CorX, Cory)
            End If
        End If
        ' The extra 3 units on each side keep the bold time row apart from its neighbours.
        Cory += FilaFuente + 3
        ' Each font is disposed before it is replaced, so only one GDI font is held at a time; the
        ' last one is released at the end of the method.
        fuente.Dispose()
        fuente = New Drawing.Font(Ctat, 8, FontStyle.Bold)
        ev.Graphics.DrawString("Hora: " & Lahora1.ToString, fuente, Brushes.Black, CorX, Cory)
        Cory += FilaFuente + 3
        fuente.Dispose()
        fuente = New Drawing.Font(Ctat, 8, FontStyle.Regular)
        ' Option 61 prints the order number, labelled "Pedido" for EtipoDoc 0 and "Interno"
        ' otherwise.
        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido # " & CStr(PedNum1), fuente, Brushes.Black, CorX, Cory)
            Else
                ev.Graphics.DrawString("Interno " & CStr(PedNum1), fuente, Brushes.Black, CorX, Cory)
            End If
            Cory += FilaFuente
        End If
        ' Comparing a string to Nothing in VB treats Nothing as "", so the customer block prints
        ' only when the name is non-empty.
        If Clinti1.ToString <> Nothing Then
            ev.Graphics.DrawString(ModMain.ClienteSTR.ToString, fuente, Brushes.Black, CorX, Cory)
            Cory += FilaFuente
            ev.Graphics.DrawString(Strings.Left(UCase(Clinti1.ToString), Col), fuente, Brushes.Black, CorX, Cory)
            Cory += FilaFuente
            ev.Graphics.DrawString(ModMain.IDpais.ToString & " " & UCase(Cii1.ToString), fuente, Brushes.Black, CorX, Cory)
            Cory += FilaFuente
            If Diri1.ToString <> Nothing Then
                ' "DIRECCION: " takes 11 characters, so the first row holds Col - 11 address
                ' characters. The rest continues from character Col - 10, for at most Col
                ' characters. With Col 40 that is characters 1-29, then 30-69.
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & Strings.Left(Diri1.ToString, Col - 11), Col), fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
                If Len(Diri1.ToString) > Col - 11 Then
                    ev.Graphics.DrawString(Mid(Diri1.ToString, (Col - 10), Col), fuente, Brushes.Black, CorX, Cory)
                    Cory += 20
                End If
            End If
            If Tili1.ToString <> Nothing Then
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & Tili1.ToString, Col), fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
            End If
        End If
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " & vendedor1.ToString, Col), fuente, Brushes.Black, CorX, Cory)
            Cory += FilaFuente
        End If
        ' Dashed separator exactly one row wide.
        ev.Graphics.DrawString(StrDup(Col, "-"), fuente, Brushes.Black, CorX, Cory)
        Cory += FilaFuente
        ' Each pass prints one item row of Objtt, addressed as (column, row). The loop stops once
        ' ItemsImpresos passes MaximoTotal, so the footer condition below is met afterwards.
        Do Until ItemsImpresos > MaximoTotal
            Dim Mensajex1 = ""
            If Plt_Opciones(10) = 1 Then
                ' The lot text is built only when both lot columns 18 and 19 are non-empty.
                If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then Mensajex1 = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
            End If
            Dim mensajexp1 = ""
            If Plt_Opciones(27) = 1 Then mensajexp1 = Objtt(1, ItemsImpresos).Value & " "
            Dim mensaje11 As String = mensajexp1 & Objtt(2, ItemsImpresos).Value
            ' The amount line shows columns 0 and 6, an "X", then column 3 converted by LTmonedaCH
            ' and formatted to DecTot decimals.
            Dim mensaje2 As String = " " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), ModMain.DecTot, 1)
            ev.Graphics.DrawString(mensaje2, fuente, Brushes.Black, CorX, Cory)
            Cory += FilaFuente
            Dim ArrayTex1 = ""
            ' Option 32 adds a tax marker for items with a positive column 0: " G" when
            ' DevTaxNowValorDbl gives a positive rate, " E" otherwise.
            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    Dim IngMonto = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    ArrayTex1 = " E"
                    If IngMonto > 0 Then ArrayTex1 = " G"
                End If
            End If
            Dim Col1 As Short = Col
            Dim Mensaje_PrecioEsp = ""
            ' Option 31 appends a 13-character right-aligned amount plus the marker. This narrows
            ' the description space by 14 (one space plus 13), so Col 40 gives Col1 26.
            If Plt_Opciones(31) = 1 Then
                Mensaje_PrecioEsp = " " & Strings.Right(Space(13) & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), ModMain.DecTot, 1), 13) & ArrayTex1
                Col1 = Col - 14
            End If
            Dim LineAuxStr = ""
            Dim LineaAuxStr2 = ""
            ' Without the amount, the description uses up to two rows of Col1 characters; any text
            ' past 2 × Col1 is dropped.
            If Mensaje_PrecioEsp = "" Then
                LineAuxStr = Strings.Left(mensaje11, Col1)
                If mensaje11.Length > Col1 Then LineaAuxStr2 = Mid(mensaje11, Col1 + 1, Col1)
            Else
                ' With the amount and a long description, the first row takes the full Col
                ' characters. The second row carries the remainder, padded to Col1, then the
                ' amount. With Col 40, Col1 26 and 50 characters, row 2 holds characters 41-50
                ' padded to 26 plus the amount.
                If mensaje11.Length > Col1 Then
                    LineAuxStr = Strings.Left(mensaje11, Col)
                    LineaAuxStr2 = Mid(mensaje11 & Space(Col), Col + 1, Col1) & Mensaje_PrecioEsp
                Else
                    ' A short description is padded to Col1 so the amount column lines up on the
                    ' same row.
                    LineAuxStr = Strings.Left(mensaje11 & Space(Col1), Col1) & Mensaje_PrecioEsp
                End If
            End If
            If LineAuxStr <> "" Then ev.Graphics.DrawString(LineAuxStr, fuente, Brushes.Black, CorX, Cory)
            If LineaAuxStr2 <> "" Then
                Cory += FilaFuente
                ev.Graphics.DrawString(LineaAuxStr2, fuente, Brushes.Black, CorX, Cory)
            End If
            If Mensajex1 <> "" Then
                Cory += FilaFuente
                ev.Graphics.DrawString(Strings.Left(Mensajex1, Col), fuente, Brushes.Black, CorX, Cory)
                ' ItemsActuales counts printed lot rows and is cleared with the other counters at
                ' the end.
                ItemsActuales += 1
            End If
            ' The discount row needs a numeric, positive column 16 and option 50; "00.00" prints 5
            ' as "05.00".
            If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                    Cory += FilaFuente
                    ev.Graphics.DrawString(Strings.Left("** Descuento ** " & Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), Col), fuente, Brushes.Black, CorX, Cory)
                End If
            End If
            ' Serial numbers print only when both serial flags are False. "#" separators become
            ' two spaces, and the text wraps onto at most one extra row.
            If ModMain.Serfact = False And ModMain.PREPARAsERIAL = False Then
                If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    Cory += FilaFuente
                    Dim AuxSerial = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Strings.Left(AuxSerial, Col), fuente, Brushes.Black, CorX, Cory)
                    If AuxSerial.Length > Col Then
                        Cory += FilaFuente
                        ev.Graphics.DrawString(Mid(AuxSerial, Col + 1, Col), fuente, Brushes.Black, CorX, Cory)
                    End If
                End If
            End If
            ItemsImpresos += 1
            ' Moves the cursor below the last row of this item before the next item starts.
            Cory += FilaFuente
        Loop
        ' Footer section: item count, totals, tax bands, messages and barcode, followed by the
        ' state reset.
        If ItemsImpresos >= MaximoTotal Then
            If Plt_Opciones(4) = 1 Then
                fuente.Dispose()
                ' The item count uses a 6-point bold font, then the regular 8-point font is
                ' restored.
                fuente = New Drawing.Font(Ctat, 6, FontStyle.Bold)
                ev.Graphics.DrawString("Total Items " & CStr(ItemsImpresos), fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
                fuente.Dispose()
                fuente = New Drawing.Font(Ctat, 8, FontStyle.Regular)
            End If
            If CuponDesco.ToString <> "" Then
                ' The coupon text is cut at 90 characters rather than Col.
                ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
            End If
            If Plt_Opciones(55) = 1 Then
                ev.Graphics.DrawString(StrDup(Col, "-"), fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
                Dim fuente2 = New Drawing.Font(Ctat, 8, FontStyle.Regular)
                ' Total rows pad or cut the label to Col - 21 characters, add a space, then
                ' right-align the amount in 20 characters, for a full row of Col. With Col 30 the
                ' label keeps 9 characters, so "Sub Total " becomes "Sub Total".
                Dim Mont = Strings.Left("Sub Total " & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), ModMain.DecTot, 1), 20)
                ev.Graphics.DrawString(Mont, fuente2, Brushes.Black, CorX, Cory)
                fuente2.Dispose()
                Cory += FilaFuente
                Dim Mont2 = Strings.Left("Descuentos " & prdes1 & " % " & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), ModMain.DecTot, 1), 20)
                ev.Graphics.DrawString(Mont2, fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
                Dim Mont3 = Strings.Left("Recargos " & prRec1 & " % " & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), ModMain.DecTot, 1), 20)
                ev.Graphics.DrawString(Mont3, fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
                ' Each tax band prints only when its base is positive: Be is the exempt amount,
                ' and B1–B3 with I1–I3 are the base and tax at rates Iva1–Iva3.
                If Be > 0 Then
                    Dim Mont22 = Strings.Left("TOTAL EXENTO" & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), ModMain.DecTot, 1), 20)
                    ev.Graphics.DrawString(Mont22, fuente, Brushes.Black, CorX, Cory)
                    Cory += FilaFuente
                End If
                If B1 > 0 Then
                    Dim Mont22 = Strings.Left("BASE IMPONIBLE " & ModMain.Iva1 & " % " & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), ModMain.DecTot, 1), 20)
                    ev.Graphics.DrawString(Mont22, fuente, Brushes.Black, CorX, Cory)
                    Cory += FilaFuente
                    ev.Graphics.DrawString(Strings.Left(ModMain.IVApais.ToString & " " & ModMain.Iva1 & " % " & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), ModMain.DecTot, 1), 20), fuente, Brushes.Black, CorX, Cory)
                    Cory += FilaFuente
                End If
                If B2 > 0 Then
                    Dim Mont22 = Strings.Left("BASE IMPONIBLE " & ModMain.Iva2 & " % " & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), ModMain.DecTot, 1), 20)
                    ev.Graphics.DrawString(Mont22, fuente, Brushes.Black, CorX, Cory)
                    Cory += FilaFuente
                    ev.Graphics.DrawString(Strings.Left(ModMain.IVApais.ToString & " " & ModMain.Iva2 & " % " & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), ModMain.DecTot, 1), 20), fuente, Brushes.Black, CorX, Cory)
                    Cory += FilaFuente
                End If
                If B3 > 0 Then
                    Dim Mont22 = Strings.Left("BASE IMPONIBLE " & ModMain.Iva3 & " % " & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), ModMain.DecTot, 1), 20)
                    ev.Graphics.DrawString(Mont22, fuente, Brushes.Black, CorX, Cory)
                    Cory += FilaFuente
                    ev.Graphics.DrawString(Strings.Left(ModMain.IVApais.ToString & " " & ModMain.Iva3 & " % " & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), ModMain.DecTot, 1), 20), fuente, Brushes.Black, CorX, Cory)
                    Cory += FilaFuente
                End If
                ev.Graphics.DrawString(Strings.Left("TOTAL    " & Space(Col), Col - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), ModMain.DecTot, 1), 20), fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
                If Plt_Opciones(56) = 1 Then
                    Cory += FilaFuente
                    ' ColetillaTasaCambio builds a note from the total, the first band, the exempt
                    ' amount and LocalTaxIGTF. It is drawn over at most two rows of Col
                    ' characters, and the 7-point font stays in use for the rows after it.
                    Dim coletilla2 = ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF)
                    fuente.Dispose()
                    fuente = New Drawing.Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(Strings.Left(coletilla2, Col), fuente, Brushes.Black, CorX, Cory)
                    Cory += FilaFuente
                    ev.Graphics.DrawString(Mid(coletilla2, Col + 1, Col), fuente, Brushes.Black, CorX, Cory)
                End If
                If Plt_Opciones(2) = 1 Then
                    Cory += FilaFuente
                    ' Option 2 prints the converted total in words through Num2Text, cut to one
                    ' row.
                    ev.Graphics.DrawString(Strings.Left("Son " & MonedaSe.ToString & " " & ModMain.Num2Text(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString)), Col), fuente, Brushes.Black, CorX, Cory)
                End If
                If Plt_Opciones(1) = 1 Then
                    'Aumenta el Cory En el Ticket con el Detalle de Efectivo y Cambio
                    If EtipoDoc = 0 Then
                        Cory += FilaFuente
                        ' The payment breakdown appears only for EtipoDoc 0.
                        ev.Graphics.DrawString(Strings.Left("Pagado en: " & MontosPagos1.ToString, Col), fuente, Brushes.Black, CorX, Cory)
                    End If
                End If
            End If
            ' The dynamic fiscal message is drawn in bold, and the bold font remains for the rows
            ' that follow.
            If ModMain.FisMsgDynamic.ToString <> Nothing Then
                Cory += FilaFuente
                fuente.Dispose()
                fuente = New Drawing.Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(ModMain.FisMsgDynamic.ToString, fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
            End If
            If ModMain.MensajeEnFacturayNotas.ToString <> "" Then
                ev.Graphics.DrawString(Strings.Left(ModMain.MensajeEnFacturayNotas.ToString, Col), fuente, Brushes.Black, CorX, Cory)
                Cory += FilaFuente
                If ModMain.MensajeEnFacturayNotas.ToString.Length > Col Then
                    Dim BanderaAux = 0
                    Dim Lineas = 0
                    Dim Inicio = Col + 1
                    ' Wraps the remaining message into Col-wide chunks. Lineas counts characters
                    ' in the current chunk, and a chunk is drawn when the count reaches Col - 1 or
                    ' the last character is reached. With Col 40 and 100 characters, the rows are
                    ' characters 41-80 and 81-100.
                    For I = Col + 1 To ModMain.MensajeEnFacturayNotas.ToString.Length
                        If Lineas = Col - 1 Or I = ModMain.MensajeEnFacturayNotas.ToString.Length Then
                            BanderaAux = 1
                            Lineas = 0
                        Else
                            Lineas += 1
                        End If
                        If BanderaAux = 1 Then
                            ev.Graphics.DrawString(Mid(ModMain.MensajeEnFacturayNotas.ToString, Inicio, Col), fuente, Brushes.Black, CorX, Cory)
                            Inicio += Col
                            Cory += FilaFuente
                            BanderaAux = 0
                        End If
                    Next
                End If
            End If
            ' Option 2 repeats the opening message line at the bottom of the ticket.
            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing Then
                Cory += FilaFuente
                ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString, Col), fuente, Brushes.Black, CorX, Cory)
            End If
            If Plt_Opciones(16) = 1 Then
                ' Option 16 draws a 100×50 Code 128 barcode of PedNum1, offset 20 units from the
                ' left. Any failure is swallowed, so the ticket still completes, and Cory then
                ' skips the barcode height.
                Try
                    Cory += FilaFuente
                    Dim VarAncho As Short = 100
                    Dim VarAlto As Short = 50
                    Dim CorxImg = 20
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + CorxImg, Cory, VarAncho, VarAlto)
                    Cory += VarAlto
                Catch ex As Exception
                End Try
            End If
            ' Bottom feed of option 21 times 20 units; the "-" drawn at that position makes the
            ' printer carry the blank space.
            Cory += (Val(Plt_Opciones(21)) * 20)
            ev.Graphics.DrawString("-", fuente, Brushes.Black, CorX, Cory)
            ' Resets the shared counters and cursor so the next print job starts at the first item
            ' and Cory 20.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ' The ticket is always a single page.
            ev.HasMorePages = False
        End If
        ' Releases whichever font is current at the end, including the one left in place by the
        ' fiscal-message or note branches.
        fuente.Dispose()
    End Sub
End Class
