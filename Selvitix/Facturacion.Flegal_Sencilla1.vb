' Draws one printed page of an invoice, credit note or debit note from a PrintPage event, using
' the class's shared state for the layout options in Plt_Opciones, the header values and the item
' grid Objtt. The page is built top to bottom by moving the shared Cory position: title and
' document number, dates and payment terms, order, seller and transport lines, then the client
' block, then item lines, and then totals on the last page only. Between calls, ItemsImpresos
' keeps the next Objtt row, and HasMorePages asks the print engine for another page. Once the last
' row is printed, ItemsImpresos, ItemsActuales, CorX and Cory are reset so the next print job
' starts again from row 0.
Imports MySql.Data.MySqlClient
Imports zxing
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Drawing.Imaging

Partial Public Class Facturacion


    ''' <summary>
    ''' Each call prints one page, so the print engine may call it several times in a row; the work
    ''' of a page depends on ItemsImpresos and ItemsActuales as the previous call left them.
    ''' </summary>
    Private Sub Flegal_Sencilla1(sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim DireccionFormat As New StringFormat()
        Dim drFont As Font = New Font("Arial", 8, FontStyle.Bold)
        Dim cellformat2 As New StringFormat(StringFormatFlags.NoClip)
        Dim drFormat As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        cellformat2.Alignment = StringAlignment.Center
        drFormat.Alignment = StringAlignment.Near
        DireccionFormat.Alignment = StringAlignment.Far
        'Recuadro
        Cory = Plt_Opciones(17) * 20
        CorX = ev.MarginBounds.Left - 70
        ' TituloFactura draws the heading and returns the new vertical position, so everything
        ' below it is placed relative to what it drew.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))


        ' PagY marks the top of the framed header area that the optional rectangle at option 58
        ' draws; on the last page it is moved to the top of the totals block.
        Dim PagY As Integer = Cory + 2
        If Plt_Opciones(0) = 1 Then
            Cory += drFont.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Serie " & NserieLocal.ToString, New Font("Arial", 10, FontStyle.Bold), System.Drawing.Brushes.Black, Plt_Opciones(23), Cory, DireccionFormat)
        End If

        Cory += drFont.GetHeight(ev.Graphics)
        '___________NUMERO DE LA FACTURA______________
        Dim tipoP As String = ""

        If Plt_Opciones(11) = 1 Then tipoP = Plt_Datos(1)

        Dim Titulo As String = ModMain.DocSTR.ToString & " "
        Dim Serie As String = ModMain.NFacturaGeneral
        If EtipoDoc = 1 Then
            Titulo = "Nota de Crédito " & tipoP
            Serie = ModMain.NCreditoGeneral
        ElseIf EtipoDoc = 2 Then
            Titulo = "Nota de Débito " & tipoP
            Serie = ModMain.NDebitogeneral
        Else
            Titulo = ModMain.DocSTR.ToString & " " & tipoP
            Serie = ModMain.NFacturaGeneral
        End If


        ' When option 19 is a positive width and the number is numeric, it is zero-padded: width 6
        ' and "123" give "000123". Non-numeric numbers are printed as they are.
        If Plt_Opciones(19) > 0 And IsNumeric(Serie) Then
            Dim Ser1 As String = Format(Val(Serie), StrDup(Plt_Opciones(19), "0"))
            Serie = Ser1
        End If

        Dim NdocAfectado11 As String = NdocAfectado1.ToString
        If Plt_Opciones(19) > 0 And IsNumeric(NdocAfectado11) Then
            Dim Ser1 As String = Format(Val(NdocAfectado11), StrDup(Plt_Opciones(19), "0"))
            NdocAfectado11 = Ser1
        End If
        '_____________NUMERO DE CONTROL
        Dim NumControl As String = ""
        ' The control number is appended to the title text drawn below, and a gray note naming
        ' ImpFact is drawn 15 units above the title line.
        If UsingDigInvoice And NControlft <> "" Then
            NumControl = "    Nro. Control: " & ModMain.NControlft
            Dim coryee As Integer = Cory - 15
            drFont = New Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString("Documento procesado mediante " & ImpFact.ToString, drFont, Brushes.Gray, Plt_Opciones(23), coryee, DireccionFormat)
        End If

        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(Titulo & Serie & NumControl, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, DireccionFormat)
        End If

        drFont = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        Cory += 15
        ' The three date parts are taken by fixed position (characters 1-2, 4-5 and the last two),
        ' so "12345678" prints "12", "45" and "78" with spaces between them.
        ev.Graphics.DrawString(Strings.Left(FechaEmite1.ToString, 2) & Strings.Space(8) & Strings.Mid(FechaEmite1.ToString, 4, 2) & Strings.Space(12) & Strings.Right(FechaEmite1.ToString, 2), drFont, Brushes.Black, Plt_Opciones(23), Cory + 5, DireccionFormat)

        ' Invoices (EtipoDoc 0) show the credit or cash terms here, while notes instead show the
        ' document they are linked to, with its padded number and date.
        If EtipoDoc = 0 Then
            If Cond_pago1 Then
                ev.Graphics.DrawString("CREDITO,   Vence: " & FechaVence1.ToString, drFont, Brushes.Black, Plt_Opciones(23), Cory, DireccionFormat)
            Else
                ev.Graphics.DrawString("CONTADO,   Vence: " & FechaVence1.ToString, drFont, Brushes.Black, Plt_Opciones(23), Cory, DireccionFormat)
            End If
        Else
            ev.Graphics.DrawString(Titulo & " Vinculada a " & ModMain.DocSTR.ToString & " " & NdocAfectado11 & ", de Fecha: " & FechaAfecta1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23) - 160, Cory, DireccionFormat)
        End If

        Cory += drFont.GetHeight(ev.Graphics)

        drFont = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)

        ' The same PedNum1 value is labelled as an order for invoices and as an internal number
        ' for notes.
        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido: " & PedNum1, drFont, Brushes.Black, Plt_Opciones(23) - 160, Cory, DireccionFormat)
            Else
                ev.Graphics.DrawString("N. Interno: " & PedNum1, drFont, Brushes.Black, Plt_Opciones(23) - 160, Cory, DireccionFormat)
            End If

            Cory += drFont.GetHeight(ev.Graphics)
        End If


        ' Comparing a string with Nothing in VB treats Nothing as an empty string, so an empty
        ' seller is skipped; the seller name is cut to 25 characters.
        If Not vendedor1.ToString = Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString("Vendedor:" & Strings.Left(vendedor1.ToString, 25), drFont, Brushes.Black, Plt_Opciones(23) - 160, Cory, DireccionFormat)
        End If

        Cory += drFont.GetHeight(ev.Graphics)
        If Plt_Opciones(7) = 1 Then
            If Not Transportes1.ToString = Nothing Then ev.Graphics.DrawString("Transporte: " & Strings.Left(Transportes1.ToString, 50), drFont, Brushes.Black, Plt_Opciones(23) - 160, Cory, DireccionFormat)
        End If
        Cory += drFont.GetHeight(ev.Graphics) + 1

        ' CORY o ALTO DE LA DIRECCION_________________________
        Cory += 60

        ' The client name is drawn left-aligned at option 22 plus 20, while Cii1 is right-aligned
        ' at option 23 on the next line.
        ev.Graphics.DrawString(Clinti1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(22) + 20, Cory)
        Cory += 20

        ev.Graphics.DrawString(Cii1.ToString, New Font("Arial", Plt_Opciones(47), FontStyle.Bold), Brushes.Black, Plt_Opciones(23), Cory, DireccionFormat)

        drFont = New Font("Arial", 6, FontStyle.Regular)
        ' The address and phone wrap inside a box 400 wide and two 6-point lines plus 3 high; with
        ' the NoClip flag, text longer than the box is not cut off at its edge.
        Dim Rectangulo1 As Rectangle = New Rectangle(Plt_Opciones(22), Cory, 400, drFont.GetHeight(ev.Graphics) * 2 + 3)
        ev.Graphics.DrawString(Diri1.ToString & ". Tlf. " & Tili1.ToString, drFont, Brushes.Black, Rectangulo1, drFormat)
        'Fin Dirección____________________________________________________

        Cory += 35
        drFont = New Font("Arial", 7, FontStyle.Regular)
        ' Invoices show the payment terms a second time beside the client block, this time in
        ' 7-point type.
        If EtipoDoc = 0 Then
            If Cond_pago1 Then
                ev.Graphics.DrawString("CREDITO, Vence: " & FechaVence1.ToString, drFont, Brushes.Black, Plt_Opciones(22) + 190, Cory)
            Else
                ev.Graphics.DrawString("CONTADO", drFont, Brushes.Black, Plt_Opciones(22) + 190, Cory)
            End If
        End If

        If Plt_Opciones(58) = 1 Then
            ' Frames the header from PagY down to the current position, 140 units wider than the
            ' margin area and starting just left of CorX.
            ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, PagY, ev.MarginBounds.Width + 140, Cory - PagY) ' Cx, y, Ancho, Alto
        End If


        ' Option 18 adds that many blank lines of the current font before the item area, and 20
        ' more are added when option 69 is 0.
        Cory += drFont.GetHeight(ev.Graphics) * Plt_Opciones(18)
        If Plt_Opciones(69) = 0 Then Cory += 20


        'DEscripcion y cantidad de la Factura
        drFont = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
        ' Loops over physical printed lines for this page, not over items. ItemsActuales counts
        ' lines on the page, and an item can use up to four of them. ItemsImpresos is the item
        ' row in Objtt and carries over to later pages. The loop also ends once ItemsImpresos
        ' passes MaximoTotal.
        While ItemsActuales < MaxItems
            If ItemsImpresos > MaximoTotal Then Exit While
            Dim Cambios As Object = False
            ' Only a row whose column 0 is positive prints its column 0 value, its code, prices
            ' and tax; other rows still print their description, lot, serial and column 7 text.
            If Objtt(0, ItemsImpresos).Value > 0 Then
                Dim LoteSerie As String = ""

                If Plt_Opciones(49) = 1 Then
                    LoteSerie = "  " & Objtt(6, ItemsImpresos).Value
                    ' With option 49, column 6 is shown after column 0, but column 22 replaces it
                    ' when column 23 is greater than 1.
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then LoteSerie = "  " & Objtt(22, ItemsImpresos).Value
                End If
                Cambios = True
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & LoteSerie, drFont, Brushes.Black, Plt_Opciones(33), Cory, DireccionFormat)
            End If

            If Plt_Opciones(27) = 1 And Cambios = True Then ev.Graphics.DrawString(Strings.Left(Objtt(1, ItemsImpresos).Value, 15), drFont, Brushes.Black, Plt_Opciones(34), Cory)

            Dim Lotexx As String = ""
            ' The lot text is built only when both column 18 and column 19 are non-empty; it is
            ' printed later on its own line.
            If Plt_Opciones(10) = 1 Then
                If Objtt(18, ItemsImpresos).Value <> "" And Objtt(19, ItemsImpresos).Value <> "" Then
                    Lotexx = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If

            Dim MiDes As String = Objtt(2, ItemsImpresos).Value
            ' The words "total" and "TOTAL" in the description are altered with an asterisk; other
            ' casings such as "Total" are left as they are.
            ev.Graphics.DrawString(Strings.Left(MiDes.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), drFont, Brushes.Black, Plt_Opciones(35), Cory)
            ' A description longer than option 42 takes a second line. With option 42 at 30 and 70
            ' characters, the first line holds characters 1-30 and the second characters 31-60,
            ' and that line counts toward ItemsActuales.
            If MiDes.Length > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += drFont.GetHeight(ev.Graphics) + 1
                ev.Graphics.DrawString(Mid(MiDes.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42) + 1, Plt_Opciones(42)), drFont, Brushes.Black, Plt_Opciones(35), Cory)
            End If

            If Plt_Opciones(29) = 1 Then ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, drFont, Brushes.Black, Plt_Opciones(36), Cory)

            If Objtt(0, ItemsImpresos).Value > 0 Then
                ' Amounts pass through LTmonedaCH with LocalVmoneda1 and MonedaSe, then are
                ' formatted with thousands separators and two decimals.
                If Plt_Opciones(30) = 1 Then ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), drFont, Brushes.Black, Plt_Opciones(37), Cory, DireccionFormat)

                ' The columns for the two other currencies print only when the selected currency
                ' MonedaSe equals Mone; each uses the exchange rate from
                ' DevMonedaValorcambioDeCobroDBL and DecTot decimals.
                If MonedaSe.ToString = Mone.ToString Then
                    If Plt_Opciones(12) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), Objtt(3, ItemsImpresos).Value, Monex1.ToString), DecTot, 1), drFont, Brushes.Black, Plt_Opciones(14), Cory, DireccionFormat)
                    If Plt_Opciones(13) = 1 Then ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), Objtt(3, ItemsImpresos).Value, Monex2.ToString), DecTot, 1), drFont, Brushes.Black, Plt_Opciones(15), Cory, DireccionFormat)
                End If

                If Plt_Opciones(31) = 1 Then ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), "#,##0.00"), drFont, Brushes.Black, Plt_Opciones(38), Cory, DireccionFormat)


                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    ' Column 16 is printed only when it is numeric and positive, as two integer
                    ' digits and two decimals: 5 prints "05.00".
                    If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then ev.Graphics.DrawString(Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(51), Cory)
                End If
            End If

            If Plt_Opciones(32) = 1 Then
                If Val(Objtt(0, ItemsImpresos).Value) > 0 Then
                    ' The tax code in column 5 is turned into a rate; a rate of zero or less
                    ' prints "(E)" in place of a number.
                    Dim PorcentajeIva As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    Dim Nmostrar As String = "(E)"
                    If PorcentajeIva > 0 Then Nmostrar = My_Formati(PorcentajeIva, DecTot, 0)
                    ev.Graphics.DrawString(Nmostrar, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(39), Cory, DireccionFormat)
                End If
            End If

            ' The lot line moves down one line before drawing and counts as a used line on the
            ' page.
            If Lotexx <> "" Then

                Cory += drFont.GetHeight(ev.Graphics) + 1
                ev.Graphics.DrawString(Strings.Left(Lotexx, 90), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(35), Cory)
                ItemsActuales += 1
            End If

            ' The serial line moves Cory down and counts toward ItemsActuales.
            If Serfact = False And PREPARAsERIAL = False Then
                ' Trim of the serial compared with Nothing skips blank serials; each "#" in the
                ' serial text is shown as two spaces.
                If Not Trim(Objtt(10, ItemsImpresos).Value) = Nothing Then
                    Cory += drFont.GetHeight(ev.Graphics) + 1
                    ItemsActuales += 1
                    ev.Graphics.DrawString("S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  "), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(35), Cory)
                End If
            End If

            ' Every pass consumes one grid row and at least one page line, so the loop ends when
            ' either the page lines or the rows run out.
            ItemsImpresos += 1

            ItemsActuales += 1
            Cory += drFont.GetHeight(ev.Graphics) + 1
        End While

        ' The coupon text is drawn after the item lines on every page, continuation pages
        ' included.
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), drFont, Brushes.Black, Plt_Opciones(35), Cory)
            Cory += drFont.GetHeight(ev.Graphics) + 1 'salto de línea en las descripciones por los conceptos
        End If

        ' ItemsImpresos past MaximoTotal means the last row is printed, so this page gets the
        ' totals; otherwise the else branch asks for another page.
        If ItemsImpresos > MaximoTotal Then
            ' Unused item lines are added as blank space so the totals sit at a fixed height. With
            ' MaxItems 20 and 14 lines used, 6 lines are added; Math.Max keeps the gap at zero
            ' when wrapped items went past MaxItems.
            Cory += Math.Max(0, MaxItems - ItemsActuales) * (drFont.GetHeight(ev.Graphics) + 1)
            PagY = Cory - 1
            '___________________________________IMPRIMO SALDO_________________
            If Plt_Opciones(4) = 1 Then
                Cory += drFont.GetHeight(ev.Graphics) + 1
                ' ItemsImpresos is one past the last row here, so with rows 0 to 9 it prints
                ' "Total Items 10".
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24) + 100, Cory)
            End If
            If Plt_Opciones(55) = 1 Then
                If Plt_Opciones(1) = 1 Then
                    If EtipoDoc = 0 Then
                        Cory += drFont.GetHeight(ev.Graphics)
                        ev.Graphics.DrawString("Pagado en: " & MontosPagos1.ToString, New Font("Arial", 6, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
                    End If
                End If
                If Plt_Opciones(2) = 1 Then
                    Cory += drFont.GetHeight(ev.Graphics)
                    ' The amount to pay is converted, formatted with DecTot decimals and then
                    ' written out in words by Num2Text after the currency name.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 0)), drFont, Brushes.Black, Plt_Opciones(24), Cory)
                End If
            End If
            Cory += drFont.GetHeight(ev.Graphics) + 5
            If Not mensajeNuevo1.ToString = Nothing Then
                Cory += drFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(mensajeNuevo1.ToString, New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24) + 100, Cory)
            End If
            If Not MensajeEnFacturayNotas.ToString = Nothing Then
                Cory += drFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24) + 100, Cory)
            End If

            Cory += drFont.GetHeight(ev.Graphics) + 10

            ' Option 55 turns on the whole totals block; the extra messages above and the fiscal
            ' message and barcode below print without it.
            If Plt_Opciones(55) = 1 Then
                If Tot_Recargo1 > 0 Then
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                    Cory += drFont.GetHeight(ev.Graphics) + 1
                End If


                If Plt_Opciones(59) > 0 Then
                    If MonedaSe.ToString = Mone.ToString Then
                        ' yya is a separate position, so the totals in other currencies stack 15
                        ' units apart without moving Cory for the lines that follow.
                        Dim yya As Integer = Cory
                        Dim nbFont As New Font("Arial", 7, FontStyle.Bold)
                        If Plt_Opciones(12) = 1 And Monex1.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex1.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), MontoApagar1, Monex1.ToString), DecTot, 1), nbFont, Brushes.Black, Plt_Opciones(24), yya)
                            yya += 15
                        End If
                        If Plt_Opciones(13) = 1 And Monex2.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " & Monex2.ToString & " " & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), MontoApagar1, Monex2.ToString), DecTot, 1), nbFont, Brushes.Black, Plt_Opciones(24), yya)
                        End If
                    End If
                End If

                If Be > 0 Then
                    ev.Graphics.DrawString("Total Exento ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                    Cory += drFont.GetHeight(ev.Graphics) + 1
                End If

                ' Amount B1 is always printed in the totals block, while B2, B3 and B4 print only
                ' when positive and add a line each.
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)

                Cory += drFont.GetHeight(ev.Graphics) + 2

                If B2 > 0 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                    Cory += drFont.GetHeight(ev.Graphics) + 2
                End If

                If B3 > 0 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                    Cory += drFont.GetHeight(ev.Graphics) + 2
                End If

                If B4 > 0 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                    Cory += drFont.GetHeight(ev.Graphics) + 2
                End If

                If LocalTaxIGTF > 0 Then
                    ev.Graphics.DrawString("B. I. IGTF AL 03 % " & Format(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                    Cory += drFont.GetHeight(ev.Graphics) + 2
                End If

                ' The discount line is drawn only when prdes1 is positive, but the step after it
                ' moves down a line in every case.
                If prdes1 > 0 Then
                    ev.Graphics.DrawString(prdes1 & " % ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + 20, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                End If

                Cory += drFont.GetHeight(ev.Graphics) + 2
                ' Each tax line prints its label (Iva1, Iva2, Iva3) 80 units right of the amount
                ' column, and only when its amount is positive.
                If I1 > 0 Then
                    ev.Graphics.DrawString(Iva1, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + 80, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                    Cory += drFont.GetHeight(ev.Graphics) + 2
                End If

                If I2 > 0 Then
                    ev.Graphics.DrawString(Iva2, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + 80, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                    Cory += drFont.GetHeight(ev.Graphics) + 2
                End If


                If I3 > 0 Then
                    ev.Graphics.DrawString(Iva3, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(25) + 80, Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                    Cory += drFont.GetHeight(ev.Graphics) + 2
                End If

                If LocalTaxIGTF > 0 Then
                    ' The IGTF amount is passed through DevCalculoTotalIGTF before it is converted
                    ' and printed.
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory, DireccionFormat)
                    Cory += drFont.GetHeight(ev.Graphics) + 2
                End If

                ' The amount to pay is drawn 5 units lower in 9-point bold, and option 60 then
                ' sets how many lines of space follow it.
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), "#,##0.00"), New Font("Arial", 9, FontStyle.Bold), Brushes.Black, Plt_Opciones(25), Cory + 5, DireccionFormat)
                Cory += drFont.GetHeight(ev.Graphics) * Plt_Opciones(60)


                If Plt_Opciones(56) = 1 Then
                    Cory += drFont.GetHeight(ev.Graphics) * 2
                    ' The exchange-rate note is centered in a box 40 high whose width is option 25
                    ' plus 100.
                    Dim Rectangulo3 As Rectangle = New Rectangle(Plt_Opciones(24), Cory, Val(Plt_Opciones(25)) + 100, 40)
                    drFont = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), drFont, Brushes.Black, Rectangulo3, cellformat2)
                    Cory += 20
                End If

                ' The legend text from DevolverLeyendaformlIbreVzla is printed only when it is
                ' non-empty, at the left position CorX.
                Dim msgFT As String = DevolverLeyendaformlIbreVzla()
                If msgFT <> "" Then
                    Cory += drFont.GetHeight(ev.Graphics)
                    drFont = New Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(msgFT, drFont, Brushes.Black, CorX, Cory)
                End If

                If Plt_Opciones(57) = 1 Then
                    Cory += 22
                    drFont = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", drFont, Brushes.Black, Plt_Opciones(24), Cory)
                    '_________________________CUADRE DE ALTO DE LA FACTURA________________
                End If

                ' This frame uses the PagY moved to the top of the totals, so on the last page it
                ' surrounds the totals block and not the header.
                If Plt_Opciones(58) = 1 Then
                    ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, PagY, ev.MarginBounds.Width + 140, Cory - PagY) ' Cx, y, Ancho, Alto
                End If

            End If


            If Not FisMsgDynamic.ToString = Nothing Then
                Cory += drFont.GetHeight(ev.Graphics)
                drFont = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, drFont, Brushes.Black, Plt_Opciones(24), Cory)

            End If
            If Plt_Opciones(16) = 1 Then
                Try

                    Cory += drFont.GetHeight(ev.Graphics)
                    Dim coryBARA As Integer = 100
                    Dim corBara As Integer = 50
                    ' The barcode is 100 wide and 50 high and centered over the margin width plus
                    ' 60: with a margin width of 700, its left edge is 330 past CorX.
                    Dim corXBara As Integer = (ev.MarginBounds.Width + 60) / 2 - coryBARA / 2
                    ' Any failure in building or drawing the barcode is caught and ignored, so the
                    ' rest of the page still completes.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + corXBara, Cory, coryBARA, corBara)
                    Cory += corBara
                Catch ex As Exception
                End Try
            End If


            Cory += Val(Plt_Opciones(21)) * 20
            ' The shared counters are reset so the next print job starts from row 0 at the top of
            ' the page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 20
            ' False tells the print engine that this was the last page of the job.
            ev.HasMorePages = False

        Else
            ' The continuation notice reports how many rows are printed so far; ItemsImpresos is
            ' left as it is so the next page resumes from that row.
            If Plt_Opciones(4) = 1 Then
                Cory += drFont.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If

            ItemsActuales = 0
            Cory = 20
            ' True makes the print engine call this handler again for a new page, with the page
            ' lines reset to 0 and Cory back at 20.
            ev.HasMorePages = True
        End If


    End Sub


End Class
