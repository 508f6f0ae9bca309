' Draws a sales document (invoice, credit note or debit note) onto a printed page as fixed-width
' text lines, repeating the whole body three times down the same page. Everything it prints comes
' from Facturacion fields: header data, item rows in Objtt, tax bases and totals, and the
' Plt_Opciones switches that turn each section on or off. The Y position Cory, X position CorX and
' the counters ItemsImpresos and ItemsActuales are class state shared with helpers such as
' TituloFacturaTicket. On the first pass, item rows start from whatever ItemsImpresos the caller
' left. Each copy resets these counters when it ends, so the next copy prints every row again from
' row 0.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports ZXing
Imports System.Drawing.Imaging
Imports System.Web
Imports DTPDFiscalCOM
Imports System.Math
Imports Selvitix.DevPrFiscSPip

Partial Public Class Facturacion

#Region "Impresion de Tickets"


    ''' <summary>
    ''' PrintPage handler that draws the receipt body three times (ContadorCopias 0 to 2) in one
    ''' call. Each pass starts at the top margin below the pass before, and HasMorePages is cleared
    ''' only after all passes, so everything lands on one page, one copy below the other.
    ''' </summary>
    Private Sub FlegalTicketDoble_SF_CO(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        ' FCTama is the vertical step, in page units, between text lines. Most advances of Cory
        ' use it.
        Dim FConten As String = "Arial"
        Dim FCTama As Integer = 15
        ' Counts passes. The loop ends once this passes 2, which gives three copies.
        Dim ContadorCopias As Integer = 0

        Do

            Dim FFact As New Font(FConten, 8, FontStyle.Regular)
            ' LCANCHO is the character width of a line and is used for every truncation and wrap.
            ' TipoTicket 1, 3 and 5 get 30 columns. Types 0, 2 and 4, and any unlisted value, keep
            ' 40.
            Dim LCANCHO As Short = 40
            If TipoTicket = 0 Then
                LCANCHO = 40
            ElseIf TipoTicket = 1 Then
                LCANCHO = 30
            ElseIf TipoTicket = 2 Then
                LCANCHO = 40
            ElseIf TipoTicket = 3 Then
                LCANCHO = 30
            ElseIf TipoTicket = 4 Then
                LCANCHO = 40
            ElseIf TipoTicket = 5 Then
                LCANCHO = 30
            End If

            ' The top margin comes in 20-unit steps. For example, Plt_Opciones(17) = 2 starts the
            ' copy at Y = 40. The header helper's return value becomes the new Cory.
            Cory = Plt_Opciones(17) * 20
            CorX = 0
            If Plt_Opciones(3) = 1 Then
                Cory = TituloFacturaTicket(ev, Cory, CorX, LCANCHO, FCTama)
            End If
            Cory += FCTama

            ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString(), LCANCHO), FFact, Brushes.Black, 0, Cory)
            If Plt_Opciones(0) = 1 Then Cory += FCTama : ev.Graphics.DrawString("  Serie " & NserieLocal.ToString(), FFact, Brushes.Black, 0, Cory)
            ' The number line depends on the document type. Types 2 and 3 print a credit note with
            ' NFacturaGeneral. Types 4 and 5 print a debit note with NDebitogeneral. All others
            ' print the DocSTR label with NFacturaGeneral.
            If TipoTicket = 2 Or TipoTicket = 3 Then
                If Plt_Opciones(8) = 1 Then Cory += FCTama : ev.Graphics.DrawString(Strings.Left("  Nota de Crédito # " & NFacturaGeneral, LCANCHO), FFact, Brushes.Black, 0, Cory)
            ElseIf TipoTicket = 4 Or TipoTicket = 5 Then
                If Plt_Opciones(8) = 1 Then Cory += FCTama : ev.Graphics.DrawString(Strings.Left("  Nota de Débito # " & NDebitogeneral, LCANCHO), FFact, Brushes.Black, 0, Cory)
            Else
                If Plt_Opciones(8) = 1 Then Cory += FCTama : ev.Graphics.DrawString(Strings.Left("  " & DocSTR.ToString() & " " & NFacturaGeneral, LCANCHO), FFact, Brushes.Black, 0, Cory)
            End If

            ' Cory moves down before the optional control-number line. That line prints only with
            ' digital invoicing, a non-empty NControlft and option 8.
            Cory += FCTama : Dim TextoControlFiscal As String = ""
            If UsingDigInvoice And NControlft <> "" Then
                TextoControlFiscal = "    Nro. Control: " & NControlft
                If Plt_Opciones(8) = 1 Then ev.Graphics.DrawString(Strings.Left(TextoControlFiscal, LCANCHO), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
            End If
            Dim TDocAfectado As String = NdocAfectado1.ToString()
            ' Zero-pads a numeric affected-document number to Plt_Opciones(19) digits. For
            ' example, "123" with a value of 6 gives Format(123, "000000") = "000123". Non-numeric
            ' text is left as it is.
            If Plt_Opciones(19) > 0 And IsNumeric(TDocAfectado) Then
                Dim TDoc As String

                TDoc = Format(Val(TDocAfectado), StrDup(Plt_Opciones(19), "0"))
                TDocAfectado = TDoc
            End If
            ev.Graphics.DrawString(Strings.Left("  Fecha: " & FechaEmite1.ToString(), LCANCHO), FFact, Brushes.Black, 0, Cory)
            Cory += FCTama
            ' Document types 2 through 5 print the linked invoice and its date. Other types print
            ' the payment terms: credit with its due date, or cash.
            If TipoTicket = 2 Or TipoTicket = 3 Then
                ev.Graphics.DrawString("  Vinculada a la Factura " & TDocAfectado, FFact, Brushes.Black, 0, Cory)
                Cory += FCTama
                ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString(), FFact, Brushes.Black, 0, Cory)
            ElseIf TipoTicket = 4 Or TipoTicket = 5 Then
                ev.Graphics.DrawString("  Vinculada a la Factura " & TDocAfectado, FFact, Brushes.Black, 0, Cory)
                Cory += FCTama
                ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString(), FFact, Brushes.Black, 0, Cory)
            Else
                If Cond_pago1 = True Then
                    ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString(), LCANCHO), FFact, Brushes.Black, 0, Cory)
                Else
                    ev.Graphics.DrawString(Strings.Left("  CONTADO", LCANCHO), FFact, Brushes.Black, 0, Cory)
                End If
            End If

            Cory += FCTama + 3
            FFact.Dispose() : FFact = New Font(FConten, 8, FontStyle.Bold)
            ' The step after the time uses the bold font's real height plus 2 instead of FCTama.
            ev.Graphics.DrawString("Hora: " & Lahora1.ToString(), FFact, Brushes.Black, 0, Cory) : Cory += FFact.GetHeight(ev.Graphics) + 2

            If Plt_Opciones(61) = 1 Then
                If EtipoDoc = 0 Then
                    ev.Graphics.DrawString("  Pedido # " & PedNum1, FFact, Brushes.Black, 0, Cory)
                Else
                    ev.Graphics.DrawString("  Interno " & PedNum1, FFact, Brushes.Black, 0, Cory)
                End If
                Cory += FCTama
            End If

            FFact.Dispose() : FFact = New Font(FConten, 8, FontStyle.Regular)
            ' In VB, comparing a string to Nothing treats Nothing as "". So this block and the
            ' similar tests below run only when the text is non-empty.
            If Clinti1.ToString() <> Nothing Then
                ev.Graphics.DrawString(ClienteSTR.ToString(), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                ev.Graphics.DrawString(Strings.Left(UCase(Clinti1.ToString()), LCANCHO), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                ev.Graphics.DrawString(IDpais.ToString() & " " & UCase(Cii1.ToString()), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                If Diri1.ToString() <> Nothing Then
                    ' "DIRECCION: " takes 11 columns, so the first line holds LCANCHO - 11 address
                    ' characters. With LCANCHO = 40, characters 1–29 go here. If the address is
                    ' longer, characters from 30 onward, up to 40 of them, print on the next line,
                    ' and that line advances Cory by 20.
                    ev.Graphics.DrawString(Strings.Left("DIRECCION: " & Strings.Left(Diri1.ToString(), LCANCHO - 11), LCANCHO), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                    If Len(Diri1.ToString()) > (LCANCHO - 11) Then ev.Graphics.DrawString(Mid(Diri1.ToString(), LCANCHO - 10, LCANCHO), FFact, Brushes.Black, 0, Cory) : Cory += 20
                End If
                If Tili1.ToString() <> Nothing Then ev.Graphics.DrawString(Strings.Left("TELEFONO: " & Tili1.ToString(), LCANCHO), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
            End If
            If vendedor1.ToString() <> Nothing And Plt_Opciones(5) = 1 Then
                ev.Graphics.DrawString(Strings.Left("Vendedor: " & vendedor1.ToString(), LCANCHO), FFact, Brushes.Black, 0, Cory)
                Cory += FCTama
            End If
            ' The dashed rule is exactly LCANCHO characters wide.
            ev.Graphics.DrawString(StrDup(LCANCHO, "-"), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
            ' Prints Objtt rows, indexed (column, row), from ItemsImpresos up to and including
            ' MaximoTotal. ItemsImpresos is a shared field advanced once per row.
            Do While Not ItemsImpresos > MaximoTotal

                Dim LoteSer As String = ""
                If Plt_Opciones(10) = 1 Then
                    ' The lot text is built only when both column 18 and column 19 are non-empty.
                    If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then LoteSer = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If

                Dim DatosArticuloAMostrar As String = ""
                If Plt_Opciones(27) = 1 Then DatosArticuloAMostrar = Objtt(1, ItemsImpresos).Value & " "
                Dim DescripcionDTArticulo As String = DatosArticuloAMostrar & Objtt(2, ItemsImpresos).Value
                ' The default quantity line shows quantity, unit, currency and the unit price. The
                ' price is converted by LTmonedaCH and formatted to DecTot decimals. When option
                ' 30 is 0, the line shows only the quantity and unit.
                Dim CantidadItem As String = " " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString() & " " & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString()), DecTot, 1)
                If Plt_Opciones(30) = 0 Then CantidadItem = "Cantidad " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value

                ev.Graphics.DrawString(CantidadItem, FFact, Brushes.Black, 0, Cory)
                Cory += FCTama

                Dim LimiteCaracteres As Short = LCANCHO
                Dim ValorTotalItems As String = ""
                Dim IndicadorExentoGravado As String = "" : Dim TasaImpuestoPorLinea As Double = 0
                If Plt_Opciones(32) = 1 Then
                    ' Only rows with a positive quantity get a flag. The flag is " G" when the tax
                    ' code in column 5 resolves to a rate above 0, and " E" otherwise.
                    If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                        TasaImpuestoPorLinea = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value) : IndicadorExentoGravado = " E" : If TasaImpuestoPorLinea > 0 Then IndicadorExentoGravado = " G"
                    End If
                End If

                If Plt_Opciones(31) = 1 Then
                    ' The line total is right-aligned in 13 characters after a space, followed by
                    ' the optional 2-character flag. The description limit shrinks by 14 to leave
                    ' room. With LCANCHO = 40, that leaves 26 description characters.
                    ValorTotalItems = " " & Strings.Right((Space(13) & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString()), DecTot, 1)), 13) & IndicadorExentoGravado
                    LimiteCaracteres = LCANCHO - 14
                End If

                Dim ParteIzquierdaCadenaItem As String = "" : Dim ParteDerechaCadenaItem As String = ""

                ' Without a total, the description wraps onto at most two lines of
                ' LimiteCaracteres each, and anything beyond twice that is not printed. With a
                ' total, a long description fills a full first line. The next LimiteCaracteres
                ' characters, padded by the appended spaces, then carry the total on the second
                ' line. For example, with 40 columns a 50-character name prints characters 1–40,
                ' then characters 41–50 padded to 26 followed by the total. A short name is padded
                ' to the limit and gets the total on the same line.
                If ValorTotalItems = "" Then
                    ParteIzquierdaCadenaItem = Strings.Left(DescripcionDTArticulo, LimiteCaracteres)
                    If DescripcionDTArticulo.Length > LimiteCaracteres Then
                        ParteDerechaCadenaItem = Mid(DescripcionDTArticulo, LimiteCaracteres + 1, LimiteCaracteres)
                    End If
                Else
                    If DescripcionDTArticulo.Length > LimiteCaracteres Then
                        ParteIzquierdaCadenaItem = Strings.Left(DescripcionDTArticulo, LCANCHO)
                        ParteDerechaCadenaItem = Mid(DescripcionDTArticulo & Space(LCANCHO), LCANCHO + 1, LimiteCaracteres) & ValorTotalItems
                    Else
                        ParteIzquierdaCadenaItem = Strings.Left(DescripcionDTArticulo & Space(LimiteCaracteres), LimiteCaracteres) & ValorTotalItems
                    End If
                End If

                If ParteIzquierdaCadenaItem <> "" Then ev.Graphics.DrawString(ParteIzquierdaCadenaItem, FFact, Brushes.Black, 0, Cory)
                If ParteDerechaCadenaItem <> "" Then Cory += FCTama : ev.Graphics.DrawString(ParteDerechaCadenaItem, FFact, Brushes.Black, 0, Cory)
                ' ItemsActuales counts printed lot lines. It is reset only at the end of the copy.
                If LoteSer <> "" Then Cory += FCTama : ev.Graphics.DrawString(Strings.Left(LoteSer, LCANCHO), FFact, Brushes.Black, 0, Cory) : ItemsActuales += 1
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                        Cory += FCTama
                        ' The discount uses the "00.00" pattern, so 5 prints as "05.00".
                        ev.Graphics.DrawString(Strings.Left("** Descuento ** " & Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), LCANCHO), FFact, Brushes.Black, 0, Cory)
                    End If
                End If

                ' Serials print only when both Serfact and PREPARAsERIAL are False. Each '#'
                ' becomes two spaces, and only the first 2 × LCANCHO characters are printed.
                If Serfact = False And PREPARAsERIAL = False Then
                    If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                        Cory += FCTama : Dim SERIAL As String = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ") : ev.Graphics.DrawString(Strings.Left(SERIAL, LCANCHO), FFact, Brushes.Black, 0, Cory)
                        If SERIAL.Length > LCANCHO Then Cory += FCTama : ev.Graphics.DrawString(Mid(SERIAL, LCANCHO + 1, LCANCHO), FFact, Brushes.Black, 0, Cory)
                    End If
                End If

                ItemsImpresos += 1
                Cory += FCTama

            Loop
            ' The item loop exits only once ItemsImpresos exceeds MaximoTotal, so this test holds
            ' after it. The footer and the reset below therefore run on every pass.
            If Not ItemsImpresos < MaximoTotal Then

                ev.Graphics.DrawString(StrDup(LCANCHO, "-"), FFact, Brushes.Black, 0, Cory) : Cory += FCTama

                If Plt_Opciones(4) = 1 Then
                    FFact.Dispose() : FFact = New Font(FConten, 6, FontStyle.Bold)
                    ' Shows ItemsImpresos after the loop. When printing started at row 0, that is
                    ' MaximoTotal + 1.
                    ev.Graphics.DrawString("Total Items " & ItemsImpresos, FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                    FFact.Dispose() : FFact = New Font(FConten, 8, FontStyle.Regular)
                End If

                If Plt_Opciones(55) = 1 Then
                    ' Each totals line pads its label and cuts it to LCANCHO - 21 characters, then
                    ' adds a space and the amount right-aligned in 20 characters. For 40 columns
                    ' that is 19 + 1 + 20 = 40. For 30 columns it is 9 + 1 + 20 = 30.
                    ev.Graphics.DrawString(Strings.Left("Sub Total " & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama

                    ev.Graphics.DrawString(Strings.Left("Descuentos " & prdes1 & " % " & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                    ev.Graphics.DrawString(Strings.Left("Recargos " & prRec1 & " % " & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                    ' The exempt total and each taxed base with its tax amount (B1/I1, B2/I2,
                    ' B3/I3) print only when the base is above 0.
                    If Be > 0 Then ev.Graphics.DrawString(Strings.Left("TOTAL EXENTO" & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                    If B1 > 0 Then
                        ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & Iva1 & " % " & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                        ev.Graphics.DrawString(Strings.Left(IVApais.ToString() & " " & Iva1 & " % " & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                    End If
                    If B2 > 0 Then
                        ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & Iva2 & " % " & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                        ev.Graphics.DrawString(Strings.Left(IVApais.ToString() & " " & Iva2 & " % " & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama

                    End If
                    If B3 > 0 Then
                        ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & Iva3 & " % " & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                        ev.Graphics.DrawString(Strings.Left(IVApais.ToString() & " " & Iva3 & " % " & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                    End If

                    ' After TOTAL, Cory moves by Plt_Opciones(60) line steps. A value of 0 leaves
                    ' Cory on the TOTAL line for whatever comes next.
                    ev.Graphics.DrawString(Strings.Left("TOTAL    " & Space(LCANCHO), LCANCHO - 21) & " " & Strings.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString()), DecTot, 1), 20), FFact, Brushes.Black, 0, Cory) : Cory += FCTama * Plt_Opciones(60)

                    If Plt_Opciones(56) = 1 Then
                        ' The exchange-rate note switches to a 7-point font, and that font stays
                        ' in use for the lines after it. The note prints as two lines of LCANCHO
                        ' characters, and text beyond that is not printed.
                        Cory += FCTama : Dim TextoTCambio As String = ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF) : FFact.Dispose() : FFact = New Font("Arial", 7, FontStyle.Regular)
                        ev.Graphics.DrawString(Strings.Left(TextoTCambio, LCANCHO), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                        ev.Graphics.DrawString(Mid(TextoTCambio, LCANCHO + 1, LCANCHO), FFact, Brushes.Black, 0, Cory)
                    End If

                    If Plt_Opciones(2) = 1 Then Cory += FCTama : ev.Graphics.DrawString(Strings.Left("Son " & MonedaSe.ToString() & " " & Num2Text(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString())), LCANCHO), FFact, Brushes.Black, 0, Cory)

                    If Plt_Opciones(1) = 1 Then
                        If EtipoDoc = 0 Then
                            Cory += FCTama : ev.Graphics.DrawString(Strings.Left("Pagado en: " & MontosPagos1.ToString(), LCANCHO), FFact, Brushes.Black, 0, Cory)
                        End If
                    End If
                End If

                ' A dynamic fiscal message switches the font to 8-point bold, and the later
                ' messages inherit it.
                If FisMsgDynamic.ToString <> Nothing Then
                    Cory += FCTama
                    FFact.Dispose() : FFact = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(FisMsgDynamic.ToString, FFact, Brushes.Black, 0, Cory)
                End If

                If MensajeEnFacturayNotas.ToString <> "" Then

                    Cory += FCTama : ev.Graphics.DrawString(Strings.Left(MensajeEnFacturayNotas.ToString, LCANCHO), FFact, Brushes.Black, 0, Cory) : Cory += FCTama
                    ' Wraps the rest of the message into LCANCHO-wide chunks. A chunk is emitted
                    ' when the counter reaches LCANCHO characters from InicioMensaje or reaches
                    ' the end. For example, LCANCHO = 30 and 75 characters give 1–30 above, then
                    ' 31–60 and 61–75.
                    If MensajeEnFacturayNotas.ToString.Length > LCANCHO Then
                        Dim InicioMensaje As Integer = LCANCHO + 1
                        For CastigoMensaje As Integer = LCANCHO + 1 To MensajeEnFacturayNotas.ToString.Length
                            Dim ImprimirDoLarge As Integer
                            If CastigoMensaje - InicioMensaje + 1 = LCANCHO Or CastigoMensaje = MensajeEnFacturayNotas.ToString.Length Then
                                ImprimirDoLarge = 1
                            End If

                            If ImprimirDoLarge = 1 Then
                                ev.Graphics.DrawString(Mid(MensajeEnFacturayNotas.ToString, InicioMensaje, LCANCHO), FFact, Brushes.Black, 0, Cory)
                                Cory += FCTama : ImprimirDoLarge = 0 : InicioMensaje += LCANCHO
                            End If

                        Next
                    End If
                End If


                If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString() <> Nothing Then Cory += FCTama : ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString(), LCANCHO), FFact, Brushes.Black, 0, Cory)
                If Plt_Opciones(16) = 1 Then
                    Try
                        Cory += FCTama
                        Dim AnchoBarCode As Short = 100 : Dim AltoBarCode As Short = 50
                        Dim PUnoZ As Integer = 20
                        ' Draws a Code 128 image of PedNum1, scaled to 100 × 50 at X = 20. Any
                        ' exception from building or drawing it is swallowed, so the copy prints
                        ' without the barcode.
                        Dim Barra As Image = Me.ax.ReturnCodeBarCode128(PedNum1, False) : ev.Graphics.DrawImage(Barra, CorX + PUnoZ, Cory, AnchoBarCode, AltoBarCode) : Barra.Dispose() : Cory += AltoBarCode
                    Catch ex As Exception

                    End Try
                End If
                ' Bottom margin in 20-unit steps from Plt_Opciones(21).
                Cory += (Val(Plt_Opciones(21))) * 20
                ev.Graphics.DrawString("-", FFact, Brushes.Black, 0, Cory)
                ' The next copy is drawn from the line below this dash.
                ev.Graphics.TranslateTransform(0, Cory + FCTama)
                ' Clearing the counters lets the next copy reprint every row from row 0. Cory is
                ' recomputed from Plt_Opciones(17) at the top of the next pass anyway.
                ItemsImpresos = 0 : ItemsActuales = 0 : CorX = 0 : Cory = 20
            End If
            ' Each pass creates and disposes its own font. The font replacements above dispose the
            ' one before each time.
            FFact.Dispose()
            ContadorCopias += 1

        Loop Until ContadorCopias > 2

        ' Cleared only after the three passes, so the whole output stays on one page.
        ev.HasMorePages = False

    End Sub

#End Region

End Class
