' Draws an order ticket onto one print page as a PrintPage handler, with a gray notice that it is
' not valid as an invoice. Each drawn line moves down the running vertical position Cory, and the
' character width MaxCaracter cuts text so it fits the paper. Header, client, seller and operator
' lines come first, then the rows of Objtt from ItemsImpresos through MaximoTotal, then totals,
' messages, an approval line and an optional image. ItemsImpresos, ItemsActuales, CorX and Cory
' are class state and are reset at the end, so the next print begins at the first row and the top.
Imports System.Drawing.Printing
Imports System.Text
Partial Public Class Facturacion

    'Cod BARR


    'Variables para Resolucion DEL TICKET

    Private Sub PedidoTicketSF(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        ' The font family is used only for the first font; the smaller font created later names
        ' "Arial" directly.
        Dim FontTitle As String = "Arial"

        ' Imposta il tipo di font da utilizzare.
        Dim myFont As New Font(FontTitle, 8, FontStyle.Regular)
        ' Vertical step in pixels between printed lines; most lines advance Cory by this amount.
        Dim Scor = 15 ' inclemento da pixeles
        ' Line width in characters; every Left, Mid and StrDup call below trims to it.
        Dim MaxCaracter As Short


        ' TipoTicket 0 gives 40 characters per line, and any other value gives 30.
        If TipoTicket = 0 Then
            MaxCaracter = 40
        Else
            MaxCaracter = 30
        End If
        ' The top margin is counted in 20-pixel units, so an option value of 3 starts drawing at
        ' Cory = 60.
        Cory = Plt_Opciones(17) * 20


        ' The company header is printed only when option 3 is 1. Only this branch swaps in the
        ' 7-point font, so without the header the whole ticket prints at 8 points.
        If Plt_Opciones(3) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NombreEmpresa.ToString, MaxCaracter), myFont, Brushes.Blue, 0, Cory)
            Cory += Scor
            ' The 8-point font is disposed before its variable is replaced, so the old font object
            ' is released.
            myFont.Dispose()
            myFont = New Font("Arial", 7, FontStyle.Regular)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString & ": " & RifEmpresa.ToString, MaxCaracter), myFont, Brushes.Black, 0, Cory)
            Cory += Scor
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(DirEmpresa.ToString, MaxCaracter), myFont, Brushes.Black, 0, Cory)
            Cory += Scor
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(TelEmpresa.ToString, MaxCaracter), myFont, Brushes.Black, 0, Cory)
            Cory += Scor
        End If

        ev.Graphics.DrawString(Det_pago1.ToString & " #" & PedNum1, myFont, Brushes.Black, 0, Cory)
        Cory += Scor
        ev.Graphics.DrawString("Fecha " & FechaEmite1.ToString, myFont, Brushes.Black, 0, Cory)
        Cory += Scor
        ' In Visual Basic, comparing a string to Nothing with = treats Nothing as an empty string,
        ' so a blank client name skips the whole client block. The same test is used for the
        ' address, phone, seller, operator and message fields.
        If Not Clinti1.ToString = Nothing Then
            Cory += Scor
            ev.Graphics.DrawString(ClienteSTR.ToString, myFont, Brushes.Black, 0, Cory)
            Cory += Scor
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(UCase(Clinti1.ToString), MaxCaracter), myFont, Brushes.Black, 0, Cory)    'cliente
            Cory += Scor
            ev.Graphics.DrawString(IDpais.ToString & " " & UCase(Cii1.ToString), myFont, Brushes.Black, 0, Cory)    'cii nombre
            Cory += Scor
            If Not Diri1.ToString = Nothing Then ' direccion

                ' "DIRECCION: " takes 11 characters, so the address gets MaxCaracter - 11 of them.
                ' At width 40 that is 29 characters.
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DIRECCION: " & Microsoft.VisualBasic.Left(Diri1.ToString, MaxCaracter - 11), MaxCaracter), myFont, Brushes.Black, 0, Cory)
                Cory += Scor
                ' If the address is longer than that, the rest goes on a second line. It starts at
                ' character MaxCaracter - 10 (30 at width 40) and takes up to MaxCaracter
                ' characters, then moves down 20 pixels.
                If Microsoft.VisualBasic.Len(Diri1.ToString) > MaxCaracter - 11 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Mid(Diri1.ToString, MaxCaracter - 11 + 1, MaxCaracter), myFont, Brushes.Black, 0, Cory)
                    Cory += 20
                End If
            End If
            If Not Tili1.ToString = Nothing Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TELEFONO: " & Tili1.ToString, MaxCaracter), myFont, Brushes.Black, 0, Cory)
                Cory += Scor
            End If
        End If
        ' Uses And rather than AndAlso, so both conditions are always evaluated. The seller line
        ' needs a non-blank name and option 5 set to 1.
        If Not vendedor1.ToString = Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Vendedor: " & vendedor1.ToString, MaxCaracter), myFont, Brushes.Black, 0, Cory)
            Cory += Scor
        End If

        If Not OperadorDiariodeTurno = Nothing Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Operador: " & OperadorDiariodeTurno, MaxCaracter), myFont, Brushes.Black, 0, Cory)
            Cory += Scor
        End If

        Cory += Scor
        ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(MaxCaracter, "-"), myFont, Brushes.Black, 0, Cory)
        Cory += Scor

        Dim tluna, minuni As String, CUniSpace As Short
        ' The bound is inclusive, so MaximoTotal is the index of the last row printed.
        ' ItemsImpresos keeps its value between calls, so printing continues from wherever it
        ' stands.
        While ItemsImpresos <= MaximoTotal

            tluna = Objtt.Item(1, ItemsImpresos).Value & " " & Objtt.Item(2, ItemsImpresos).Value
            ' The quantity line joins columns 0 and 6 with the column 3 value. That value is
            ' converted by LTmonedaCH and formatted by My_Formati with DecTot decimals.
            minuni = " " & Objtt.Item(0, ItemsImpresos).Value & " " & Objtt.Item(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt.Item(3, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1)
            ' With option 30 at 0, the price is dropped and only "Cantidad" plus columns 0 and 6
            ' are printed.
            If Plt_Opciones(30) = 0 Then minuni = "Cantidad " & Objtt.Item(0, ItemsImpresos).Value & " " & Objtt.Item(6, ItemsImpresos).Value
            ev.Graphics.DrawString(minuni, myFont, Brushes.Black, 0, Cory)
            Cory = Cory + Scor
            Dim Brra_Adic As String
            ' At width 40 this gives 19 characters of text, a space, and the amount right-aligned
            ' in 20 characters.
            CUniSpace = MaxCaracter - 21
            ' At width 30 this gives 9 characters of text, a space, and the column 4 amount
            ' right-aligned in 20 characters, 30 in all. Text shorter than the column is padded
            ' with spaces before it is cut.
            Brra_Adic = Microsoft.VisualBasic.Left(tluna & Microsoft.VisualBasic.Space(CUniSpace), CUniSpace) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt.Item(4, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1), 20)
            ' With option 31 at 0, the amount column is dropped. The description then fills the
            ' whole width, and CUniSpace becomes MaxCaracter for the overflow test below.
            If Plt_Opciones(31) = 0 Then
                CUniSpace = MaxCaracter
                Brra_Adic = Microsoft.VisualBasic.Left(tluna & Microsoft.VisualBasic.Space(CUniSpace), CUniSpace)
            End If

            ' For MyCodeCountry 862 this line is not drawn, but the overflow line below can still
            ' print.
            If Not MyCodeCountry = 862 Then ev.Graphics.DrawString(Brra_Adic, myFont, Brushes.Black, 0, Cory)
            ' Text longer than the column goes on an extra line. For example, a 25-character
            ' description at width 40 puts characters 20 to 25 there.
            If tluna.Length > CUniSpace Then
                Cory += Scor
                ev.Graphics.DrawString(Microsoft.VisualBasic.Strings.Mid(tluna, CUniSpace + 1, MaxCaracter), myFont, Brushes.Black, 0, Cory)
            End If
            ItemsImpresos += 1
            ItemsActuales += 1
            ' Each item is separated by two extra pixels beyond the normal step.
            Cory += Scor + 2
        End While
        ' This notice is drawn at CorX rather than at 0, so it follows the shared horizontal
        ' offset.
        ev.Graphics.DrawString("PEDIDO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", myFont, Brushes.LightGray, CorX, Cory)
        Cory += Scor
        ' Reached once the loop has moved ItemsImpresos past MaximoTotal. The totals, footer and
        ' state reset all live inside this block.
        If ItemsImpresos >= MaximoTotal Then
            ev.Graphics.DrawString(Microsoft.VisualBasic.StrDup(MaxCaracter, "-"), myFont, Brushes.Black, 0, Cory)
            Cory += Scor

            ' Totals print only when option 55 is 1 and MyCodeCountry is not 862.
            If Plt_Opciones(55) = 1 Then
                If Not MyCodeCountry = 862 Then
                    ' Every total line uses the same layout: a label padded and cut to MaxCaracter
                    ' - 21 characters, a space, then the amount right-aligned in 20 characters.
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Sub Total " & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                    Cory += Scor
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Descuentos " & prdes1 & " % " & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                    Cory += Scor
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Recargos " & prRec1 & " % " & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                    Cory += Scor

                    ' Each of these optional lines prints only when its value is positive, so zero
                    ' or negative values leave no line.
                    If Be > 0 Then
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("T. EXENTO" & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                        Cory += Scor
                    End If

                    If B1 > 0 Then
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("B.I. " & Iva1 & " % " & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                        Cory += Scor
                        'Monto del Iva !
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IVApais.ToString & " " & Iva1 & " % " & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                        Cory += Scor
                    End If
                    If B2 > 0 Then
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("B.I. " & Iva2 & " % " & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                        Cory += Scor
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IVApais.ToString & " " & Iva2 & " % " & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                        Cory += Scor
                    End If
                    If B3 > 0 Then
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("B.I. " & Iva3 & " % " & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                        Cory += Scor
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IVApais.ToString & " " & Iva3 & " % " & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                        Cory += Scor
                    End If

                    ' This block prints a single line, named by DevTaxNameSTR(4), with no second
                    ' amount line after it.
                    If B4 > 0 Then
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("B.I. " & DevTaxNameSTR(4) & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                        Cory += Scor
                    End If

                    ' Pads with 16 spaces rather than 19. Right(..., 20) still gives 20 characters
                    ' once the formatted amount has at least 4 characters.
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TOTAL    " & Microsoft.VisualBasic.Space(MaxCaracter), MaxCaracter - 21) & " " & Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Space(16) & My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 1), 20), myFont, Brushes.Black, 0, Cory)
                    ' The gap after TOTAL scales with option 60. A value of 2 gives 30 pixels, and
                    ' 0 makes the next line overprint it.
                    Cory += Scor * Plt_Opciones(60)
                    If Plt_Opciones(2) = 1 Then
                        ' The amount in words is drawn at the x position in option 24 instead of
                        ' 0.
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString)), MaxCaracter), myFont, Brushes.Black, Plt_Opciones(24), Cory)
                        Cory += Scor
                    End If
                End If
            End If

            ' The extra message also depends on option 2, the same switch that controls the amount
            ' in words.
            If Plt_Opciones(2) = 1 And Not mensajeNuevo1.ToString = Nothing Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeNuevo1.ToString, MaxCaracter), myFont, Brushes.Black, 0, Cory)
                Cory += Scor
            End If

            If Not MensajeEnFacturayNotas.ToString = Nothing Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MensajeEnFacturayNotas.ToString, MaxCaracter), myFont, Brushes.Black, 0, Cory)
                Cory += Scor
            End If

            ev.Graphics.DrawString(vbCrLf, myFont, Brushes.Black, 0, Cory)
            Cory += Scor
            ev.Graphics.DrawString("Aprobado  ...................... ", myFont, Brushes.Black, 0, Cory)
            Cory += Scor
            ' The image only fills a 100 x 50 box placed 20 pixels right of CorX. Any exception
            ' while building or drawing it is swallowed, so the footer and state reset below still
            ' run.
            If Plt_Opciones(16) = 1 Then
                Try
                    Cory += Scor
                    Dim miwid, Alto, EsteEspaciadoQR As Short
                    miwid = 100
                    Alto = 50
                    EsteEspaciadoQR = 20
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + EsteEspaciadoQR, Cory, miwid, Alto)
                    Cory += Alto
                Catch ex As Exception
                End Try
            End If
            ' Trailing feed in 20-pixel units, taken from option 21 through Val.
            Cory += Val(Plt_Opciones(21)) * 20
            ev.Graphics.DrawString("-", myFont, Brushes.Black, 0, Cory)
            ' The row counters and coordinates go back to their start values, so the next print
            ' starts at row 0 at the top. HasMorePages is set to False, which ends the job on this
            ' page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = Scor
            ev.HasMorePages = False


        End If
        ' Disposes whichever font is current at this point, 8-point or 7-point.
        myFont.Dispose()

    End Sub

End Class
