' Prints an order ticket as a PrintPage handler, drawing a header, customer details, item lines, a
' light gray notice, totals, messages and an optional barcode. Each pass draws the header and then
' items from the shared ItemsImpresos index until the page bottom is reached or the index passes
' MaximoTotal. Cory, CorX and ItemsImpresos are fields that persist between passes. When items
' remain, the handler sets HasMorePages so the print document calls it again and the item loop
' resumes where it stopped. Only the pass that prints the last item draws the totals, messages and
' barcode, then resets the shared counters for the next job.
Imports System.Drawing.Printing
Imports System.Drawing

Imports MySql.Data.MySqlClient ' IMPORTA LAS CLASES NECESARIAS PARA EL CONTROL DE MySQL 
Imports System.Data.SqlClient


Partial Public Class Facturacion

    ''' <summary>
    ''' Expects ItemsImpresos to hold the index of the next item to print, which is 0 on the first
    ''' page, and leaves it at 0 after the last page.
    ''' </summary>
    Private Sub PedidoTicket(sender As Object, ev As PrintPageEventArgs)
        Dim ff As String = "Arial"
        Dim FuenteP As Font = New Font(ff, 8, FontStyle.Bold)
        ' Ali uses Far alignment, so text drawn at the point x = AnchoEXT ends at AnchoEXT and
        ' reads as a right-aligned column.
        Dim Ali As New StringFormat
        Dim Ali_Centro As New StringFormat(StringFormatFlags.NoClip)
        Dim Ali_Izquierda As New StringFormat(StringFormatFlags.NoClip)
        Ali_Centro.Alignment = StringAlignment.Center ' Horizontal (central)
        Ali_Izquierda.Alignment = StringAlignment.Near ' Horizontal (izquierda)

        Ali.Alignment = StringAlignment.Far ' derecha

        ' Option 17 sets the top margin in steps of 20 units, so a value of 2 starts drawing at y
        ' = 40; later pages start at the same offset.
        Cory = Plt_Opciones(17) * 20 'Cory = Fila Inicial (Se Puede Mover para abajo o para arriba para hacer Márgenes
        CorX = 0 ' CorX = Columna Inicial (Se Puede Mover a Lado y lado)
        Dim ancho As Integer = 40 ' el máximo para este tipo de ticked
        Dim AnchoEXT As Integer = 280

        ' Type 0 gives a right edge of 280 and 40 characters per line; any other type gives 280 -
        ' 90 = 190 and 30 characters, a narrower ticket.
        If TipoTicket = 0 Then
            AnchoEXT = 40 * 7
            ancho = 40
        Else
            AnchoEXT = 40 * 7 - 90
            ancho = 30
        End If

        If Plt_Opciones(3) = 1 Then
            ' The title routine takes the current row and returns the row below what it drew, so
            ' Cory continues from there.
            Cory = TituloFacturaTicket_Best(ev, Cory, CorX, ancho, AnchoEXT, Val(Plt_Opciones(44)))

        End If
        FuenteP = New Font(ff, 9, FontStyle.Bold)
        If Plt_Opciones(8) = 1 Then
            ' Strings.Left truncates to ancho characters, so long text is cut instead of running
            ' past the ticket edge.
            ev.Graphics.DrawString(Strings.Left(Det_pago1.ToString + " # " & PedNum1, ancho), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)

        End If
        ' Cory moves down even when option 8 skips the order number, which leaves a blank row in
        ' that case.
        Cory += FuenteP.GetHeight(ev.Graphics) + 2
        FuenteP = New Font(ff, 8, FontStyle.Regular)
        ev.Graphics.DrawString(Strings.Left("Fecha: " + FechaEmite1.ToString(), ancho), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
        Cory += FuenteP.GetHeight(ev.Graphics) + 2

        ' In VB a string compared with Nothing is compared with an empty string, so this block
        ' runs only when the customer name is non-empty.
        If Clinti1.ToString <> Nothing Then
            'Interlinea
            FuenteP = New Font(ff, 7, FontStyle.Bold)
            ' Customer lines are drawn at x = 0 with the default near alignment, so they are
            ' left-aligned, unlike the right-aligned number and date above.
            ev.Graphics.DrawString(Strings.Left(ClienteSTR.ToString(), ancho), FuenteP, Brushes.Black, 0, Cory)
            Cory += FuenteP.GetHeight(ev.Graphics) + 2
            FuenteP = New Font(ff, 8, FontStyle.Regular)
            ev.Graphics.DrawString(Strings.Left(Clinti1.ToString.ToUpper, ancho), FuenteP, Brushes.Black, 0, Cory)
            Cory += FuenteP.GetHeight(ev.Graphics) + 2

            ev.Graphics.DrawString(Strings.Left(IDpais.ToString + " " + Cii1.ToString.ToUpper, ancho), FuenteP, Brushes.Black, 0, Cory)
            Cory += FuenteP.GetHeight(ev.Graphics) + 2
            If Diri1.ToString <> Nothing Then


                FuenteP = New Font(ff, 7, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("DIRECCION: " + Diri1.ToString, ancho), FuenteP, Brushes.Black, 0, Cory)
                Cory += FuenteP.GetHeight(ev.Graphics) + 2

                ' The first address line is "DIRECCION: " (11 characters) plus the address, cut to
                ' ancho, so it shows ancho - 11 address characters; the Mid start of ancho - 10
                ' (1-based) continues right after them. With ancho 40, characters 1–29 go on the
                ' first line and 30–69 on the second; anything past 69 is not printed.
                If Len(Diri1.ToString) > ancho - 11 Then
                    ev.Graphics.DrawString(Mid(Diri1.ToString, ancho - 10, ancho), FuenteP, Brushes.Black, 0, Cory)
                    ' This advance has no +2 gap, unlike the other rows.
                    Cory += FuenteP.GetHeight(ev.Graphics)
                End If

            End If


            If Tili1.ToString <> Nothing Then
                FuenteP = New Font(ff, 8, FontStyle.Regular)
                ev.Graphics.DrawString(Strings.Left("TELEFONO: " + Tili1.ToString, ancho), FuenteP, Brushes.Black, 0, Cory)
                Cory += FuenteP.GetHeight(ev.Graphics) + 2
            End If
        End If


        FuenteP = New Font(ff, 8, FontStyle.Regular)

        ' Both conditions must hold: a non-empty seller name and option 5 set to 1.
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString(Strings.Left("Vendedor: " + vendedor1.ToString, ancho), FuenteP, Brushes.Black, 0, Cory)
            Cory += FuenteP.GetHeight(ev.Graphics) + 2
        End If

        If OperadorDiariodeTurno <> Nothing Then
            ev.Graphics.DrawString(Strings.Left("Operador: " + OperadorDiariodeTurno, ancho), FuenteP, Brushes.Black, 0, Cory)
            Cory += FuenteP.GetHeight(ev.Graphics) + 2
        End If
        ' The rectangle is only 5 units tall, but NoClip lets the dashes draw beyond it; the
        ' dashes are centered in the ticket width.
        Dim Rec As New Rectangle(0, Cory, AnchoEXT, 5)
        ev.Graphics.DrawString(StrDup(ancho, "-"), FuenteP, Brushes.Black, Rec, Ali_Centro)
        Cory += FuenteP.GetHeight(ev.Graphics)

        ' Imprimir Detalle de la Factura

        FuenteP = New Font(ff, 7, FontStyle.Bold)

        Dim descr As String = "Descripción"
        ev.Graphics.DrawString(descr, FuenteP, Brushes.Black, 0, Cory)
        ' When MyCodeCountry is 862, the price header, the per-item amounts and the money totals
        ' below are all skipped.
        If MyCodeCountry = 862 Then
        Else
            If Plt_Opciones(31) = 1 Then

                ev.Graphics.DrawString("PRECIOS " + MonedaSe.ToString, FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)

            End If


        End If

        Cory += FuenteP.GetHeight(ev.Graphics)

        FuenteP = New Font(ff, 8, FontStyle.Regular)
        Rec = New Rectangle(0, Cory, AnchoEXT, 5)
        ev.Graphics.DrawString(StrDup(ancho, "-"), FuenteP, Brushes.Black, Rec, Ali_Centro)
        Cory += FuenteP.GetHeight(ev.Graphics)


        Do ' Recorrido){

            ' The check runs before drawing, so a pass that starts with the index already past
            ' MaximoTotal draws no item. MaximoTotal is therefore the last valid item index,
            ' inclusive.
            If ItemsImpresos > MaximoTotal Then
                Exit Do
            End If

            Dim NLote As String = ""

            If Plt_Opciones(10) = 1 Then
                ' Appending "" turns a Nothing cell value into an empty string, so null cells
                ' count as empty. The lot text is built only when both columns 18 and 19 have
                ' content.
                If Objtt(18, ItemsImpresos).Value & "" <> "" And Objtt(19, ItemsImpresos).Value & "" <> "" Then
                    NLote = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos). _
                        Value
                End If
            End If


            Dim Codigointxt As String = Objtt(1, ItemsImpresos).Value & " " & Objtt(2, ItemsImpresos).Value


            ' The unit amount from column 3 is converted by LTmonedaCH to the selected currency
            ' and then formatted with DecTot decimals.
            Dim Precio As String = " " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value &
                " X  " & MonedaSe.ToString & " " &
                My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1)

            ev.Graphics.DrawString(Precio, FuenteP, Brushes.Black, 0, Cory) 'Nombre del producto x precio unitario
            Cory += FuenteP.GetHeight(ev.Graphics)

            ' The code column is padded with spaces and then cut to exactly ancho - 14 characters
            ' (26 on a 40-character ticket, 16 on a 30-character one). This leaves room on the
            ' right of the same row for the amount.
            Dim AnchoCantidad As Int16 = ancho - 14
            Dim Izq As String = Strings.Left(Codigointxt + Space(AnchoCantidad), AnchoCantidad)

            ev.Graphics.DrawString(Izq, FuenteP, Brushes.Black, 0, Cory) ' Id Producyo

            If MyCodeCountry = 862 Then
            Else
                If Plt_Opciones(31) = 1 Then

                    Dim Derecha1 As String = My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1)

                    ' The item amount from column 4 is drawn right-aligned at AnchoEXT on the same
                    ' row as the code, using the same currency conversion and format as the unit
                    ' price.
                    ev.Graphics.DrawString(Derecha1, FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                End If


            End If

            ' Text cut off by the fixed code width continues on a new row. With AnchoCantidad 26,
            ' characters 27–66 go there and anything after them is dropped.
            If Codigointxt.Length > AnchoCantidad Then
                Cory += FuenteP.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Mid(Codigointxt, AnchoCantidad + 1, ancho), FuenteP, Brushes.Black, 0, Cory)

            End If

            If NLote <> "" Then
                Cory += FuenteP.GetHeight(ev.Graphics)
                ev.Graphics.DrawString(Strings.Left(NLote, 90), FuenteP, Brushes.Black, 0, Cory)
                ' ItemsActuales is incremented only for items that printed a lot row.
                ItemsActuales += 1
            End If
            ' IsNumeric guards the CDbl conversions below, so a blank or non-numeric discount cell
            ' is skipped instead of throwing.
            If IsNumeric(Objtt(16, ItemsImpresos).Value) = True Then

                If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then


                    Cory += FuenteP.GetHeight(ev.Graphics)
                    ' The format "00.00" pads and rounds the discount; for example, 5.5 prints as
                    ' 05.50.
                    ev.Graphics.DrawString(Strings.Left("** Descuento ** " & Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), ancho), FuenteP, Brushes.Black, 0, Cory)

                End If

            End If

            ' Each item ends with one more row plus a 2-unit gap. The rows above only advance when
            ' a wrap, lot or discount row is actually drawn.
            Cory += FuenteP.GetHeight(ev.Graphics) + 2


            ItemsImpresos += 1

            ' The bottom check runs after the item is fully drawn, so the last item on a page can
            ' extend past the bottom margin; the next item then goes to a new page.
            If Cory >= ev.MarginBounds.Bottom Or ItemsImpresos > MaximoTotal Then
                Exit Do
            End If

        Loop

        ' Pedido no valido
        Rec = New Rectangle(0, Cory, AnchoEXT, FuenteP.GetHeight(ev.Graphics) * 2)
        ' The notice is drawn on every page, below whatever items that page holds, inside a
        ' two-line-high centered box so it can wrap.
        ev.Graphics.DrawString("PEDIDO NO VÁLIDO COMO FACTURA - SIN DERECHO A CREDITO FISCAL", FuenteP, Brushes.LightGray, Rec, Ali_Centro)
        Cory += FuenteP.GetHeight(ev.Graphics) * 2

        ' This branch is true only after the item at index MaximoTotal has been drawn, so the
        ' totals appear only on the final page.
        If ItemsImpresos > MaximoTotal Then


            ' CuponDesco is cut to 90 characters, not to ancho, so it is not limited to the
            ' ticket's character width.
            If CuponDesco.ToString <> "" Then
                ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), FuenteP, Brushes.Black, 0, Cory)
                Cory += FuenteP.GetHeight(ev.Graphics)
            End If

            ' Option 55 controls the whole separator-and-totals block; the country check below can
            ' still suppress the money lines.
            If Plt_Opciones(55) = 1 Then

                Rec = New Rectangle(0, Cory, AnchoEXT, 5)
                ev.Graphics.DrawString(StrDup(ancho, "-"), FuenteP, Brushes.Black, Rec, Ali_Centro)
                Cory += FuenteP.GetHeight(ev.Graphics)
                ' The second advance leaves a blank row between the separator and the first total.
                Cory += FuenteP.GetHeight(ev.Graphics)
                If MyCodeCountry = 862 Then
                Else
                    FuenteP = New Font(ff, 7, FontStyle.Bold)
                    ' Each total pairs a 7 pt bold label at the left with an 8 pt amount
                    ' right-aligned at AnchoEXT on the same row. Cory then advances by the 8 pt
                    ' height.
                    ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                    FuenteP = New Font(ff, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                    Cory += FuenteP.GetHeight(ev.Graphics)
                    If Tot_Desc1 > 0 Then
                        FuenteP = New Font(ff, 7, FontStyle.Bold)
                        ev.Graphics.DrawString("Descuentos " & prdes1 & " % " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                        FuenteP = New Font(ff, 8, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                        Cory += FuenteP.GetHeight(ev.Graphics)
                    End If

                    If Tot_Recargo1 > 0 Then
                        FuenteP = New Font(ff, 7, FontStyle.Bold)
                        ev.Graphics.DrawString("Recargos " & prRec1 & " % " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                        FuenteP = New Font(ff, 8, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                        Cory += FuenteP.GetHeight(ev.Graphics)
                    End If
                    ' The exempt total prints only when Be is positive; a zero or negative amount
                    ' leaves the line out.
                    If Be > 0 Then
                        FuenteP = New Font(ff, 7, FontStyle.Bold)
                        ev.Graphics.DrawString("T. EXENTO " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                        FuenteP = New Font(ff, 8, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                        Cory += FuenteP.GetHeight(ev.Graphics)
                    End If

                    ' Each of the three rate brackets prints its base (B1, B2, B3) and its tax
                    ' (I1, I2, I3). The bracket is shown only when its tax amount is positive, so
                    ' a bracket with a base but no tax is not listed.
                    If I1 > 0 Then
                        FuenteP = New Font(ff, 7, FontStyle.Bold)
                        ev.Graphics.DrawString("B.I. " & Iva1 & " % " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                        FuenteP = New Font(ff, 8, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                        Cory += FuenteP.GetHeight(ev.Graphics)

                        FuenteP = New Font(ff, 7, FontStyle.Bold)
                        ev.Graphics.DrawString(IVApais.ToString + " " & Iva1 & " % " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                        FuenteP = New Font(ff, 8, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                        Cory += FuenteP.GetHeight(ev.Graphics)
                    End If
                    If I2 > 0 Then
                        FuenteP = New Font(ff, 7, FontStyle.Bold)
                        ev.Graphics.DrawString("B.I. " & Iva2 & " % " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                        FuenteP = New Font(ff, 8, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                        Cory += FuenteP.GetHeight(ev.Graphics)

                        FuenteP = New Font(ff, 7, FontStyle.Bold)
                        ev.Graphics.DrawString(IVApais.ToString + " " & Iva2 & " % " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                        FuenteP = New Font(ff, 8, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                        Cory += FuenteP.GetHeight(ev.Graphics)
                    End If
                    If I3 > 0 Then
                        FuenteP = New Font(ff, 7, FontStyle.Bold)
                        ev.Graphics.DrawString("B.I. " & Iva3 & " % " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                        FuenteP = New Font(ff, 8, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                        Cory += FuenteP.GetHeight(ev.Graphics)

                        FuenteP = New Font(ff, 7, FontStyle.Bold)
                        ev.Graphics.DrawString(IVApais.ToString + " " & Iva3 & " % " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                        FuenteP = New Font(ff, 8, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                        Cory += FuenteP.GetHeight(ev.Graphics)
                    End If

                    ' The fourth bracket is tested on its base B4, prints only the base and takes
                    ' its label from DevTaxNameSTR(4) instead of a percentage.
                    If B4 > 0 Then
                        FuenteP = New Font(ff, 7, FontStyle.Bold)
                        ev.Graphics.DrawString("B.I. " & DevTaxNameSTR(4) & " " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)

                        FuenteP = New Font(ff, 8, FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                        Cory += FuenteP.GetHeight(ev.Graphics)
                    End If
                    FuenteP = New Font(ff, 7, FontStyle.Bold)
                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, FuenteP, Brushes.Black, 0, Cory)
                    FuenteP = New Font(ff, 8, FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 1), FuenteP, Brushes.Black, AnchoEXT, Cory, Ali)
                    ' Option 60 multiplies the gap after the total row; with a value of 0, the "="
                    ' line below is drawn on the same row as the total.
                    Cory += FuenteP.GetHeight(ev.Graphics) * Plt_Opciones(60)
                    Rec = New Rectangle(0, Cory, AnchoEXT, 5)
                    ev.Graphics.DrawString(StrDup(ancho, "="), FuenteP, Brushes.Black, Rec, Ali_Centro)
                    Cory += FuenteP.GetHeight(ev.Graphics)
                    If Plt_Opciones(2) = 1 Then

                        FuenteP = New Font(ff, 7, FontStyle.Regular)
                        ' The box is two 7 pt rows tall and left-aligned, so the amount written
                        ' out in words can wrap onto a second line.
                        Dim Recc As New Rectangle(CorX, Cory, AnchoEXT, FuenteP.GetHeight(ev.Graphics) * 2)
                        ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString)), FuenteP, Brushes.Black, Recc, Ali_Izquierda) ' Texto  x c y  w h

                        Cory += FuenteP.GetHeight(ev.Graphics) * 2 ' Salto de línea segun el Tamaño Anterior


                    End If

                    If Plt_Opciones(56) = 1 Then
                        Cory += FuenteP.GetHeight(ev.Graphics)

                        ' The box height grows with the length of the exchange-rate text: 20 units
                        ' up to 60 characters, 40 for 61–80 and 60 above 80. For example, a
                        ' 75-character line gets 40.
                        Dim lineaInfoTaza As String = ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF)
                        Dim altol As Integer = 20
                        If lineaInfoTaza.Length > 60 Then
                            altol = 40
                        End If
                        If lineaInfoTaza.Length > 80 Then
                            altol = 60
                        End If
                        Dim Rec2 As New Rectangle(0, Cory, AnchoEXT, altol)
                        FuenteP = New Font("Arial", 7, FontStyle.Regular)
                        ev.Graphics.DrawString(lineaInfoTaza, FuenteP, Brushes.Black, Rec2, Ali_Centro)
                        ' The full box height is added to Cory.
                        Cory += altol
                    End If
                End If
            End If

            ' The font is switched after this first advance, so the space above the message uses
            ' the previous font's height.
            If FisMsgDynamic.ToString <> Nothing Then
                Cory += FuenteP.GetHeight(ev.Graphics)
                FuenteP = New Font("Arial", 8, FontStyle.Bold)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, FuenteP, Brushes.Black, 0, Cory)
                Cory += FuenteP.GetHeight(ev.Graphics)
            End If

            '---->> Imprimir Mensaje en Factura

            If mensajeNuevo1.ToString <> "" Then
                ' The number of rows is estimated from the character count, not measured. One row
                ' is counted for every ancho characters, one more at the end of the text, and then
                ' one extra. With ancho 40, a 10-character message gets 2 rows and an 85-character
                ' message gets 4. The actual wrap done by DrawString breaks at word boundaries, so
                ' the estimate can differ from it.
                Dim Linea As Integer
                Dim DatoLinea As Integer = 0
                Dim Totallineas As Integer = 0
                Dim LenDatos As Integer = Len(mensajeNuevo1.ToString)
                For Linea = 0 To LenDatos
                    If DatoLinea = ancho Or Linea = mensajeNuevo1.ToString.Length Then
                        Totallineas += 1
                        DatoLinea = 0
                    Else
                        DatoLinea += 1
                    End If
                Next
                Totallineas += 1
                'imprimo el numeron de lineas
                FuenteP = New Font("Arial", 9, FontStyle.Regular)
                Dim Reng As New Rectangle(CorX, Cory, AnchoEXT, Totallineas * FuenteP.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(mensajeNuevo1.ToString, FuenteP, Brushes.Black, Reng, Ali_Centro)
                Cory += Totallineas * FuenteP.GetHeight(ev.Graphics)

            End If


            ' This is the same row estimate and centered box as the message above, applied to the
            ' second message.
            If MensajeEnFacturayNotas.ToString <> "" Then
                Dim Linea As Integer
                Dim DatoLinea As Integer = 0
                Dim Totallineas As Integer = 0
                Dim LenDatos As Integer = Len(MensajeEnFacturayNotas.ToString)
                For Linea = 0 To LenDatos
                    If DatoLinea = ancho Or Linea = MensajeEnFacturayNotas.ToString.Length Then
                        Totallineas += 1
                        DatoLinea = 0
                    Else
                        DatoLinea += 1
                    End If
                Next
                Totallineas += 1
                'imprimo el numeron de lineas
                FuenteP = New Font("Arial", 9, FontStyle.Regular)
                Dim Reng As New Rectangle(CorX, Cory, AnchoEXT, Totallineas * FuenteP.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, FuenteP, Brushes.Black, Reng, Ali_Centro)
                Cory += Totallineas * FuenteP.GetHeight(ev.Graphics)

            End If

            ' FuenteP still holds whatever font was set last, so the size of the "Aprobado" line
            ' depends on which of the blocks above printed.
            Cory += FuenteP.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Aprobado  ...................... ", FuenteP, Brushes.Black, 0, Cory)
            Cory += FuenteP.GetHeight(ev.Graphics) ' salto de línea
            If Plt_Opciones(16) = 1 Then
                Try

                    Cory += FuenteP.GetHeight(ev.Graphics) ' salto de línea
                    Dim AnchoCod As Int16 = 100, AltoCod As Int16 = 50
                    ' Centers the 100-wide barcode: (280 / 2) - 50 = 90 on a wide ticket and (190
                    ' / 2) - 50 = 45 on a narrow one.
                    Dim CoordCB As Int16 = AnchoEXT / 2 - AnchoCod / 2
                    ' If creating the barcode throws, the Catch skips it. The Cory += AltoCod step
                    ' below is skipped as well, so no space is reserved for the barcode.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + CoordCB, Cory, AnchoCod, AltoCod) ' Dibuja el código de barras
                    Cory += AltoCod
                Catch ex As Exception

                End Try
            End If
            ' Option 21 adds that many blank rows before a lone "-", so the added space ends with
            ' something printed.
            Cory += Val(Plt_Opciones(21)) * FuenteP.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("-", FuenteP, Brushes.Black, 0, Cory)
            ' Resetting the index and coordinates makes the next print job start again from the
            ' first item at the top.
            ItemsImpresos = 0

            CorX = 0

            Cory = 0
            ev.HasMorePages = False
        Else
            FuenteP = New Font("Arial", 9, FontStyle.Regular)


            CorX = 0

            ' More items remain, so the next page starts at the same top margin. HasMorePages
            ' makes the print document call this handler again, and that pass resumes at
            ' ItemsImpresos.
            Cory = Plt_Opciones(17) * 20
            ev.HasMorePages = True
        End If
    End Sub

End Class
