' Lays out one sales document (invoice, credit note or debit note) on a print page, with the
' signature of a PrintPage handler, reading header data, totals and item rows from class-level
' fields that must be filled before printing starts. The vertical position Cory grows by Paso
' after each line, and Carac, picked from TipoTicket, caps how many characters a line may hold.
' Item rows come from the Objtt grid, addressed as (column, row), from row ItemsImpresos through
' row MaximoTotal, all on a single page. Totals, legends and an optional barcode follow. The
' shared counters and coordinates are then reset for the next job, and HasMorePages is set to
' False.
Imports System.IO.File
Imports System.Drawing.Printing
Imports PrtFiscal_DevPrSeInst
Imports System.IO.Ports
Imports DPFP
Imports DPFP.Processing
Imports DPFP.Capture
Imports DPFP.Verification
Imports MySql.Data.MySqlClient
Imports zxing
Imports System.Web.Script.Serialization
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports TfhkaNet.IF
Imports System.Web
Imports System.Net.HttpWebRequest
Imports DFiscalCOM
Imports System.Math

Partial Public Class Facturacion

    ''' <summary>
    ''' Plt_Opciones entries are compared with 1 as on/off switches throughout, while entries 17, 19
    ''' and 21 are used as numeric amounts instead.
    ''' </summary>
    Private Sub FlegalTicket_SF_VE(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim drawFont As New Font("Arial", 8, FontStyle.Regular)
        ' Paso is the line height added to Cory after each printed line.
        Dim Paso As Integer = 15
        Dim Carac As Short = 40

        ' Even TipoTicket values (0, 2, 4) get 40 characters per line and odd ones (1, 3, 5) get
        ' 30. Any other value keeps the default of 40. The branches below treat 2 and 3 as credit
        ' notes and 4 and 5 as debit notes.
        If TipoTicket = 0 Then
            Carac = 40
        ElseIf TipoTicket = 1 Then
            Carac = 30
        ElseIf TipoTicket = 2 Then
            Carac = 40
        ElseIf TipoTicket = 3 Then
            Carac = 30
        ElseIf TipoTicket = 4 Then
            Carac = 40
        ElseIf TipoTicket = 5 Then
            Carac = 30
        End If

        ' The top margin is counted in steps of 20. For example, Plt_Opciones(17) = 3 starts the
        ' page at Cory = 60.
        Cory = CInt(Plt_Opciones(17)) * 20     'PARA COLOCAR EL TITULO
        CorX = 0

        If Plt_Opciones(3) = 1 Then
            ' TituloFacturaTicket draws the header and returns the Cory at which the next line
            ' goes.
            Cory = TituloFacturaTicket(ev, Cory, CorX, Carac, Paso)
        End If

        ' mensajeNuevo1 is cut to Carac here, and it is drawn again near the end when
        ' Plt_Opciones(2) is 1.
        ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString, Carac), drawFont, System.Drawing.Brushes.Black, 0, Cory)
        Cory = Cory + Paso

        If Plt_Opciones(0) = 1 Then
            'Serie caja
            ev.Graphics.DrawString("  Serie " & NserieLocal.ToString, drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
        End If

        ' The document number line appears only when Plt_Opciones(8) is 1. Credit notes print
        ' NFacturaGeneral, debit notes print NDebitogeneral, and any other type prints the DocSTR
        ' label followed by NFacturaGeneral.
        If TipoTicket = 2 Or TipoTicket = 3 Then
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left("  Nota de Crédito # " & NFacturaGeneral, Carac), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
            End If
        ElseIf TipoTicket = 4 Or TipoTicket = 5 Then        'NOTAS DE DÉBITO
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left("  Nota de Débito # " & NDebitogeneral, Carac), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
            End If
        Else
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left("  " & DocSTR.ToString & " " & NFacturaGeneral, Carac), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
            End If
        End If
        Dim CorreFiscal As String = ""
        CorreFiscal = ""
        ' The control number needs both UsingDigInvoice and a non-empty NControlft, and, like the
        ' document number, it is drawn only when Plt_Opciones(8) is 1.
        If UsingDigInvoice = True And NControlft <> "" Then
            CorreFiscal = "    Nro. Control: " & NControlft
            If Plt_Opciones(8) = 1 Then
                ev.Graphics.DrawString(Strings.Left(CorreFiscal, Carac), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
            End If
        End If

        Dim nFacturaAfecta As String = NdocAfectado1.ToString
        Dim mascara As String


        ' This pads the linked document number to a fixed width. With Plt_Opciones(19) = 6 and
        ' NdocAfectado1 = "123", the mask "000000" gives "000123". Non-numeric values pass through
        ' unchanged, and a number wider than the mask keeps all its digits.
        If Plt_Opciones(19) > 0 Then
            'Ajusta el numero del doc que afecta a la cantidad de digitos configurada
            If IsNumeric(nFacturaAfecta) Then
                mascara = Format(Val(nFacturaAfecta), Strings.StrDup(Plt_Opciones(19), "0"))
                nFacturaAfecta = mascara
            End If

        End If

        ev.Graphics.DrawString(Strings.Left("  Fecha: " & FechaEmite1.ToString, Carac), drawFont, Brushes.Black, 0, Cory)
        Cory = Cory + Paso

        ' Credit and debit notes print the linked invoice and its date without cutting them to
        ' Carac. Other documents print the payment condition instead: CREDITO with the due date
        ' when Cond_pago1 is true, otherwise CONTADO.
        If TipoTicket = 2 Or TipoTicket = 3 Then  'NOTAS DE CREDITO
            ev.Graphics.DrawString("  Vinculada a la Factura " & nFacturaAfecta, drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
        ElseIf TipoTicket = 4 Or TipoTicket = 5 Then     'NOTAS DE DEBITO
            ev.Graphics.DrawString("  Vinculada a la Factura " & nFacturaAfecta, drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
            ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
        Else
            If Cond_pago1 Then
                ev.Graphics.DrawString(Strings.Left("  CREDITO - Vence: " & FechaVence1.ToString, Carac), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
            Else
                ev.Graphics.DrawString(Strings.Left("  CONTADO", Carac), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
            End If
        End If

        drawFont = New Font("Arial", 8, FontStyle.Bold)
        ' The time is drawn in bold one blank line lower, so Cory advances by two line heights
        ' plus 3.
        ev.Graphics.DrawString("Hora: " & Lahora1.ToString, drawFont, Brushes.Black, 0, Cory + Paso + 3)
        Cory = Cory + Paso + Paso + 3

        drawFont = New Font("Arial", 8, FontStyle.Regular)

        ' When EtipoDoc is 0 the PedNum1 line is labelled as an order, and otherwise it is
        ' labelled as internal.
        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido # " & PedNum1, drawFont, Brushes.Black, 0, Cory)
            Else
                ev.Graphics.DrawString("Interno " & PedNum1, drawFont, Brushes.Black, 0, Cory)
            End If
            Cory = Cory + Paso
        End If

        ' Visual Basic treats Nothing as the empty string in a string comparison, so this check,
        ' like the other <> Nothing tests here, only passes for a non-empty value.
        If Clinti1.ToString <> Nothing Then
            ev.Graphics.DrawString(ClienteSTR.ToString, drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
            ev.Graphics.DrawString(Strings.Left(Strings.UCase(Clinti1.ToString), Carac), drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
            ev.Graphics.DrawString(IDpais.ToString & " " & Strings.UCase(Cii1.ToString), drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
            If Diri1.ToString <> Nothing Then
                ' "DIRECCION: " takes 11 characters, so the first line holds Carac - 11 characters
                ' of the address. With Carac = 40, characters 1 to 29 go on the first line, and
                ' the next line starts at position 30 (Carac - 10) and holds up to 40 more;
                ' anything beyond that is not printed.
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " & Strings.Left(Diri1.ToString, Carac - 11), Carac), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
                If Strings.Len(Diri1.ToString) > Carac - 11 Then
                    ev.Graphics.DrawString(Strings.Mid(Diri1.ToString, Carac - 10, Carac), drawFont, Brushes.Black, 0, Cory)
                    ' This line advances by 20 instead of Paso, which leaves a slightly wider gap
                    ' after a two-line address.
                    Cory = Cory + 20
                End If
            End If
            If Tili1.ToString <> Nothing Then
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " & Tili1.ToString, Carac), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
            End If
        End If

        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " & vendedor1.ToString, Carac), drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
        End If

        If OperadorDiariodeTurno <> Nothing Then
            ev.Graphics.DrawString(Strings.Left("Operador: " & OperadorDiariodeTurno, Carac), drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
        End If

        ' The separator is exactly Carac dashes wide, so it matches the line width of the ticket
        ' type.
        ev.Graphics.DrawString(Strings.StrDup(Carac, "-"), drawFont, Brushes.Black, 0, Cory)
        Cory = Cory + Paso

        ' Objtt is indexed as (column, row). The loop runs while ItemsImpresos <= MaximoTotal, so
        ' row MaximoTotal itself is printed. Every item goes on this same page, because nothing
        ' below requests another page.
        While Not ItemsImpresos > MaximoTotal
            Dim Glosa As String = ""
            Dim Glosat As String = ""
            Dim Glosa0 As String = ""
            ' The lot text is built only when both column 18 and column 19 are non-empty. It is
            ' drawn later, after the description lines.
            If Plt_Opciones(10) = 1 Then
                'Lote y Serial
                If Objtt(18, ItemsImpresos).Value <> "" And Objtt(19, ItemsImpresos).Value <> "" Then
                    Glosa = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If


            'AGREGADO PARA LA VERSION 9.7
            Dim GlosaCod As String
            GlosaCod = ""
            ' When Plt_Opciones(27) is 1, the code from column 1 is prefixed to the description
            ' from column 2.
            If Plt_Opciones(27) = 1 Then
                GlosaCod = Objtt(1, ItemsImpresos).Value & " "
            End If
            Glosa0 = GlosaCod & Objtt(2, ItemsImpresos).Value


            ' The first item line joins columns 0 and 6 with the column 3 value. That value is
            ' passed through LTmonedaCH for MonedaSe and formatted with DecTot decimals. This line
            ' is not cut to Carac.
            Glosat = " " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value & " X " & " " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, CDbl(Objtt(3, ItemsImpresos).Value), MonedaSe.ToString), DecTot, 1)
            ev.Graphics.DrawString(Glosat, drawFont, Brushes.Black, 0, Cory)
            Cory = Cory + Paso
            Dim nl As Short = Carac
            Dim IvaSimbol As String = ""
            Dim cdato As String = ""
            ' The tax marker is added only for rows whose column 0 is above zero. It is " G" when
            ' the rate returned for the tax code in column 5 is positive, and " E" otherwise.
            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    Dim tasaiva As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    IvaSimbol = " E"
                    If tasaiva > 0 Then
                        IvaSimbol = " G"
                    End If
                End If
            End If

            ' cdato is a space, the column 4 amount right-aligned in 13 characters, and then the
            ' marker, giving 14 or 16 characters. nl shrinks to Carac - 14 to leave room for it.
            If Plt_Opciones(31) = 1 Then
                cdato = " " & Strings.Right(Strings.Space(13) & My_Formati(LTmonedaCH(LocalVmoneda1, CDbl(Objtt(4, ItemsImpresos).Value), MonedaSe.ToString), DecTot, 1), 13) & IvaSimbol
                nl = Carac - 14       'Julio2018
            End If
            Dim primeEnglon As String = ""
            Dim segundaEnglon As String = ""

            ' Without an amount, the description wraps into two chunks of nl characters and
            ' anything after 2 * nl is dropped. With an amount and Carac = 40 (nl = 26), a
            ' 20-character description is padded to 26 and followed by cdato on one line. A
            ' 30-character description prints whole on the first line, and the second line becomes
            ' 26 spaces (from the padded Mid) plus cdato, so the amount stays aligned.
            If cdato = "" Then
                primeEnglon = Strings.Left(Glosa0, nl)
                If Glosa0.Length > nl Then
                    segundaEnglon = Strings.Mid(Glosa0, nl + 1, nl)
                End If
            Else
                If Glosa0.Length > nl Then
                    primeEnglon = Strings.Left(Glosa0, Carac)   'Julio2018
                    segundaEnglon = Strings.Mid(Glosa0 & Strings.Space(Carac), Carac + 1, nl) & cdato
                Else
                    primeEnglon = Strings.Left(Glosa0 & Strings.Space(nl), nl) & cdato
                End If
            End If

            If primeEnglon <> "" Then ev.Graphics.DrawString(primeEnglon, drawFont, Brushes.Black, 0, Cory)

            If segundaEnglon <> "" Then
                Cory = Cory + Paso
                ev.Graphics.DrawString(segundaEnglon, drawFont, Brushes.Black, 0, Cory)
            End If

            ' The lot line also increments ItemsActuales, which is reset together with
            ' ItemsImpresos at the end.
            If Glosa <> "" Then
                Cory = Cory + Paso
                ev.Graphics.DrawString(Strings.Left(Glosa, Carac), drawFont, Brushes.Black, 0, Cory)
                ItemsActuales = ItemsActuales + 1
            End If

            ' The discount line needs a numeric column 16 above zero and Plt_Opciones(50) = 1. The
            ' format "00.00" prints 5 as 05.00.
            If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                If (Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0) Then
                    'cuando viene a 1 muestra el descuento de cada item.....julio2015
                    Cory = Cory + Paso
                    ev.Graphics.DrawString(Strings.Left("** Descuento ** " & Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), Carac), drawFont, Brushes.Black, 0, Cory)

                End If
            End If

            ' Serial numbers print only when both Serfact and PREPARAsERIAL are False. Each '#' in
            ' column 10 becomes two spaces, and the text wraps to at most a second line of Carac
            ' characters.
            If Serfact = False And PREPARAsERIAL = False Then
                If Strings.Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    Cory = Cory + Paso
                    Dim Cadena As String
                    Cadena = "S/N: " & Strings.Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Strings.Left(Cadena, Carac), drawFont, Brushes.Black, 0, Cory)
                    If Cadena.Length > Carac Then
                        Cory = Cory + Paso
                        ev.Graphics.DrawString(Strings.Mid(Cadena, Carac + 1, Carac), drawFont, Brushes.Black, 0, Cory)
                    End If
                End If
            End If

            ' Each item ends with one extra Paso, which leaves a blank line between items.
            ItemsImpresos = ItemsImpresos + 1
            Cory = Cory + Paso
        End While

        ' The loop only ends once ItemsImpresos exceeds MaximoTotal, so this block always runs
        ' after it.
        If ItemsImpresos >= MaximoTotal Then
            If Plt_Opciones(4) = 1 Then
                drawFont = New Font("Arial", 6, FontStyle.Bold)
                ' This prints the counter after the loop. Starting from 0 with MaximoTotal = 4,
                ' rows 0 to 4 are drawn and it shows 5.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
                drawFont = New Font("Arial", 8, FontStyle.Regular)
            End If

            If CuponDesco.ToString <> "" Then
                ' The coupon text is cut to 90 characters rather than to Carac.
                ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
            End If

            If Plt_Opciones(55) = 1 Then
                ev.Graphics.DrawString(Strings.StrDup(Carac, "-"), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso

                ' Each totals row is the label padded with spaces and cut to Carac - 21
                ' characters, then a space, then the amount right-aligned in 20 characters, for
                ' Carac characters in all. With Carac = 40 that gives a 19-character label. An
                ' amount longer than 20 characters loses its leading characters.
                ev.Graphics.DrawString(Strings.Left("Sub Total " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), DecTot, 1), 20), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, 0, Cory)
                Cory = Cory + Paso

                ev.Graphics.DrawString(Strings.Left("Descuentos " & prdes1 & " % " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso

                ev.Graphics.DrawString(Strings.Left("Recargos " & prRec1 & " % " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso

                ' The exempt total and each tax band (B1 to B3 with rates Iva1 to Iva3 and taxes
                ' I1 to I3, plus B4 at 0 %) are printed only when their base is above zero.
                If Be > 0 Then
                    ev.Graphics.DrawString(Strings.Left("TOTAL EXENTO" & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso
                End If

                If B1 > 0 Then
                    ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & Iva1 & " % " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso

                    ev.Graphics.DrawString(Strings.Left(IVApais.ToString & " " & Iva1 & " % " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso
                End If

                If B2 > 0 Then
                    ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & Iva2 & " % " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso

                    ev.Graphics.DrawString(Strings.Left(IVApais.ToString & " " & Iva2 & " % " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso
                End If

                If B3 > 0 Then
                    ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & Iva3 & " % " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso

                    ev.Graphics.DrawString(Strings.Left(IVApais.ToString & " " & Iva3 & " % " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso
                End If

                If B4 > 0 Then
                    ev.Graphics.DrawString(Strings.Left("BASE IMPONIBLE " & 0 & " % " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso
                End If

                ' When LocalTaxIGTF is above zero, its base is printed, followed by the amount
                ' returned by DevCalculoTotalIGTF for that base. The "03 %" in both labels is
                ' fixed text.
                If LocalTaxIGTF > 0 Then
                    ev.Graphics.DrawString(Strings.Left("BASE IMP. IGTF AL 03 %" & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso

                    ev.Graphics.DrawString(Strings.Left("IGTF 03 %" & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso
                End If

                ev.Graphics.DrawString(Strings.Left("TOTAL    " & Strings.Space(Carac), Carac - 21) & " " & Strings.Right(Strings.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 1), 20), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso

                ' When the legend is non-empty, a blank line precedes it. It switches drawFont to
                ' bold, and later lines keep that bold font unless Plt_Opciones(56) changes it.
                Dim lemfm As String = DevolverLeyendaformlIbreVzla()
                If lemfm <> "" Then
                    Cory = Cory + Paso
                    drawFont = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(lemfm, drawFont, Brushes.Black, CorX, Cory)
                End If

                ' The text from ColetillaTasaCambio is split into two lines of Carac characters,
                ' and anything past 2 * Carac is not printed. The 7-point font chosen here stays
                ' in use for every later line.
                If Plt_Opciones(56) = 1 Then
                    Cory = Cory + Paso
                    Dim fdk As String
                    fdk = ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF)

                    drawFont = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(Strings.Left(fdk, Carac), drawFont, Brushes.Black, 0, Cory)
                    Cory = Cory + Paso

                    ev.Graphics.DrawString(Strings.Mid(fdk, Carac + 1, Carac), drawFont, Brushes.Black, 0, Cory)
                End If

                If Plt_Opciones(2) = 1 Then
                    Cory = Cory + Paso
                    ' The amount in words from Num2Text is cut to Carac, so long amounts lose
                    ' their ending.
                    ev.Graphics.DrawString(Strings.Left("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString)), Carac), drawFont, Brushes.Black, 0, Cory)
                End If

                ' The payment breakdown line appears only for EtipoDoc = 0.
                If Plt_Opciones(1) = 1 Then
                    If EtipoDoc = 0 Then
                        Cory = Cory + Paso
                        ev.Graphics.DrawString(Strings.Left("Pagado en: " & MontosPagos1.ToString, Carac), drawFont, Brushes.Black, 0, Cory)
                    End If
                End If
            End If

            ' FisMsgDynamic is drawn bold and is not cut to Carac. The bold font then carries over
            ' to the following messages.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory = Cory + Paso
                drawFont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, drawFont, Brushes.Black, 0, Cory)
            End If

            If MensajeEnFacturayNotas.ToString <> "" Then
                Cory = Cory + Paso
                ev.Graphics.DrawString(Strings.Left(MensajeEnFacturayNotas.ToString, Carac), drawFont, Brushes.Black, 0, Cory)
                Cory = Cory + Paso
                ' The first Carac characters are drawn above, and this loop prints the rest in
                ' chunks of Carac. con3 reaches Carac - 1 once every Carac characters, and the
                ' last character forces the final chunk. With Carac = 40 and 100 characters, it
                ' draws 41 to 80 when con2 = 80 and 81 to 100 when con2 = 100. With exactly 80
                ' characters, both conditions meet at con2 = 80, so only one chunk is drawn.
                If MensajeEnFacturayNotas.ToString.Length > Carac Then
                    Dim con3 As Integer = 0
                    Dim flag As Short
                    Dim inicio As Integer = Carac + 1
                    For con2 = Carac + 1 To MensajeEnFacturayNotas.ToString.Length
                        If con3 = Carac - 1 Or con2 = MensajeEnFacturayNotas.ToString.Length Then
                            flag = 1
                            con3 = 0
                        Else
                            con3 = con3 + 1
                        End If

                        If flag = 1 Then
                            ev.Graphics.DrawString(Strings.Mid(MensajeEnFacturayNotas.ToString, inicio, Carac), drawFont, Brushes.Black, 0, Cory)
                            inicio = inicio + Carac
                            Cory = Cory + Paso
                            flag = 0
                        End If
                    Next
                End If
            End If

            ' mensajeNuevo1 is repeated here only when Plt_Opciones(2) is 1 and the text is
            ' non-empty.
            If Plt_Opciones(2) = 1 And mensajeNuevo1.ToString <> Nothing Then
                Cory = Cory + Paso
                ev.Graphics.DrawString(Strings.Left(mensajeNuevo1.ToString, Carac), drawFont, Brushes.Black, 0, Cory)

            End If
            If MensajeInAlldocsFiscales.ToString <> Nothing Then
                Cory = Cory + Paso
                ev.Graphics.DrawString(Strings.Left(MensajeInAlldocsFiscales.ToString, Carac), drawFont, Brushes.Black, 0, Cory)
            End If

            If Plt_Opciones(16) = 1 Then
                'codigo de barras
                Try
                    ' Cory moves down one line before the attempt. If getting or drawing the image
                    ' throws, the exception is swallowed and the alto height is never added.
                    Cory = Cory + Paso
                    Dim ancho As Short = 100
                    Dim alto As Short = 50
                    Dim CorCodX As Integer = 20

                    ' The image returned by ax.ReturnCodeBarCode128 for PedNum1 is scaled into a
                    ' 100 by 50 box, 20 units in from the left edge.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + CorCodX, Cory, ancho, alto)
                    Cory = Cory + alto
                Catch ex As Exception

                End Try
            End If

            ' The bottom margin is counted in steps of 20. The dash drawn at that position makes
            ' the printed content reach the margin instead of ending at the last text line.
            Cory = Cory + Val(Plt_Opciones(21)) * 20     'BOTTOM MARGIN
            ev.Graphics.DrawString("-", drawFont, Brushes.Black, 0, Cory)

            ' These class-level counters and coordinates carry state between print calls.
            ' Resetting them here lets the next document start at row 0 and at Cory = 20.
            ItemsImpresos = 0
            ItemsActuales = 0

            CorX = 0
            Cory = 20
            ev.HasMorePages = False
        End If

        Return
    End Sub

End Class
