' Prints a supplier goods-receipt document ("Recepción de Mercancias") with
' System.Drawing.Printing. RecepciiondeMercancia copies its arguments into class-level fields,
' mostly StringBuilders and Doubles, because the PrintPage handler only receives
' PrintPageEventArgs and must read everything else from that shared state. Depending on
' VeroImprimir, it either prints through a PrintDialog or opens a PrintPreviewDialog.
' RecepciiondeMercancia_leg runs once per page and draws the header, the supplier block and as
' many item rows as fit. On the page where the rows run out it also draws totals, taxes,
' retentions and the amount in words. ItemsImpresos, Cory and Page1 carry the position from one
' page call to the next, and the handler resets them when the document ends.
Option Strict Off
Imports System.Drawing.Printing
Imports Selvitix.ModMain

Partial Public Class Facturacion

#Region "Recepcion de Mercancia"
    ''' <summary>
    ''' Returns True once Print has run or the preview has closed, and False when the print dialog
    ''' is cancelled or direct printing throws. Obji is late-bound (Option Strict Off) and must
    ''' expose Rows.Count and Item(column, row).Value, as a grid does.
    ''' </summary>
    Public Function RecepciiondeMercancia(ByVal nrft As String, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                                   ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal emailprov As String, ByVal MedioPagoA As String,
                                    ByVal Nrefpago As String, ByVal DetalleExtrapago As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1a As Double, ByVal b2a As Double, ByVal b3a As Double, ByVal b4a As Double, ByVal bea As Double,
                                    ByVal i1a As Double, ByVal i2a As Double, ByVal i3a As Double, ByVal MoneD As String, ByVal MoneTCambio As Double, ByVal retencionIva As Double, ByVal retencionislr As Double, ByVal nobservaciones As String, ByVal VeroImprimir As Boolean) As Boolean

        ' These counters are shared with the page handler, so they must start at the first row,
        ' the top of the page and the first page before any page is drawn.
        ItemsImpresos = 0 : ItemsActuales = 0 : CorX = 0 : Cory = 20 : Encabeza1 = True
        Objtt = Obji
        ' Each StringBuilder is cleared before Append, so text from a previous print does not pile
        ' up in the shared fields; the same pattern repeats for every text field below.
        Det_pago1.Length = 0
        Det_pago1.Append(det_Pago)

        '---------------------------
        Clinti1.Length = 0
        Dim impreso As Boolean
        Dim vfh As String = ""
        Clinti1.Append(vfh + clinti.ToUpper)
        Cii1.Length = 0
        Cii1.Append(cii)
        '----------------------------------
        Diri1.Length = 0
        Diri1.Append(diri)
        Tili1.Length = 0
        Tili1.Append(tili)
        FechaEmite1.Length = 0
        FechaEmite1.Append(FechaEmite)
        FechaVence1.Length = 0
        FechaVence1.Append(FechaVence)
        vendedor1.Length = 0
        vendedor1.Append(emailprov)
        Transportes1.Length = 0
        Transportes1.Append(MedioPagoA)
        CajasBulticos1.Length = 0
        CajasBulticos1.Append(Nrefpago)
        mensajeNuevo1.Length = 0
        mensajeNuevo1.Append(mensajeNuevo)
        NdetallesExtras.Length = 0
        NdetallesExtras.Append(DetalleExtrapago)
        LocalVmoneda1 = MoneTCambio
        montoSub = SubTotal
        MontoApagar1 = MontoApagar
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        Tot_Recargo1 = Tot_Recargo
        RetIva = retencionIva
        RetIslr = retencionislr
        Mipago1 = Mipago
        MonedaSe.Length = 0
        MonedaSe.Append(MoneD)
        '-----------------------------
        B1 = b1a : B2 = b2a : B3 = b3a : B4 = b4a
        Be = bea
        I1 = i1a : I2 = i2a
        I3 = i3a
        '----------------------------
        Cond_pago1 = Cond_pago
        ' The displayed document number comes from nrft, not PedNum. CInt runs outside any Try, so
        ' a non-numeric nrft throws back to the caller before any dialog opens.
        PedNum1 = CInt(nrft)
        Page1 = 1 ''''CON LA VARIABLE NUMERO PAGE APERTURO LA FACTURA 
        '-------------------------------------------------
        MaximoTotal = Objtt.Rows.Count - 1
        CuponDesco.Length = 0
        CuponDesco.Append(nobservaciones)
        '------------------------------------------------------------
        Dim Doct As New PrintDocument
        ' False means a real print through the printer dialog; True means an on-screen preview.
        If VeroImprimir = False Then
            Try
                Dim Pagina As New PageSettings
                Dim cuadrodial As New PrintPreviewDialog
                Dim dlgSettings As New PrintDialog()
                ' UseEXDialog selects the extended style of the Windows print dialog.
                dlgSettings.UseEXDialog = True
                '**************************************************
                Doct.DefaultPageSettings = Pagina
                dlgSettings.Document = Doct

                Dim drsl As DialogResult = dlgSettings.ShowDialog()
                If drsl = System.Windows.Forms.DialogResult.OK Then
                    '*************************************************
                    AddHandler Doct.PrintPage, AddressOf RecepciiondeMercancia_leg
                    Doct.DefaultPageSettings.Landscape = False
                    ' StandardPrintController sends pages without showing the progress window that
                    ' the default controller displays.
                    Doct.PrintController = New StandardPrintController
                    Doct.Print()
                    impreso = True
                End If

            Catch ex As Exception
                ' Errors are reported here and not rethrown. The caller receives the value of impreso.
                MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora") : impreso = False
            End Try
        Else
            Try
                Dim Pagina As New PageSettings
                Dim cuadrodial As New PrintPreviewDialog
                Doct.DefaultPageSettings.Landscape = False
                Doct.DefaultPageSettings = Pagina
                AddHandler Doct.PrintPage, AddressOf RecepciiondeMercancia_leg
                cuadrodial.Document = Doct
                cuadrodial.Document.DefaultPageSettings.Landscape = False
                ' ShowDialog blocks while the preview renders pages by calling the handler.
                ' impreso becomes True even if the user closes the preview without printing.
                cuadrodial.ShowDialog()
                impreso = True
            Catch ex As Exception
                ' Only the message is shown here, and impreso stays False.
                MessageBox.Show(ex.Message)
            End Try
        End If
        Return impreso
    End Function

    ''' <summary>
    ''' Called once per page. Every page repeats the full header, then prints rows from
    ''' ItemsImpresos onward. Only the page that prints the last row draws the totals; any other
    ''' page sets HasMorePages so the framework calls this again.
    ''' </summary>
    Private Sub RecepciiondeMercancia_leg(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim format As New StringFormat '' para alinear a la derecha los importes
        Dim cabecera As New Font("Arial", 8, FontStyle.Bold)
        Dim Drwa As Rectangle  'para las cajas de dibujos
        Dim leftAlign As New StringFormat(StringFormatFlags.NoClip) ' para las descripciones alinear a la izquierda
        leftAlign.Alignment = StringAlignment.Near 'pongo la alineacion respecto a donde arranca no al final
        format.Alignment = StringAlignment.Far 'alineao a la derecha los numeros

        Cory = 20
        ' X starts 70 units left of the left margin. Right-aligned text throughout is anchored at
        ' MarginBounds.Width + 150 rather than at MarginBounds.Right.
        CorX = ev.MarginBounds.Left - 70 'le quito algunos pixeles para ganar espacio e imprimir mas

        ' TituloFactura draws the top block and returns the Y below it, and the rest of the layout
        ' continues from that value.
        Cory = TituloFactura(ev, Plt_Opciones(03), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))

        Cory += cabecera.GetHeight(ev.Graphics) + 15


        cabecera = New Font("Arial", 12, FontStyle.Bold)
        ' With Far alignment the X coordinate is the right end of the text. For a
        ' MarginBounds.Width of 650, the title ends at X = 800.
        ev.Graphics.DrawString("Recepción de Mercancias # " & PedNum1, cabecera, Brushes.Black, ev.MarginBounds.Width + 150, Cory, format)
        Cory += cabecera.GetHeight(ev.Graphics) + 2

        cabecera = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, cabecera, Brushes.Black, ev.MarginBounds.Width + 150, Cory, format)
        Cory += cabecera.GetHeight(ev.Graphics) + 1

        cabecera = New Font("Arial", 7, FontStyle.Bold)
        ev.Graphics.DrawString("Página: " & Page1, cabecera, Brushes.Black, ev.MarginBounds.Width + 150, Cory, format)
        Cory += cabecera.GetHeight(ev.Graphics) + 2
        Cory += 2
        cabecera = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Proveedor", cabecera, Brushes.Black, CorX, Cory)
        Cory += cabecera.GetHeight(ev.Graphics)
        cabecera = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(IDpais.ToString & ": " & Cii1.ToString & " - " & Clinti1.ToString, cabecera, Brushes.Black, CorX, Cory)
        Cory += cabecera.GetHeight(ev.Graphics) + 2

        cabecera = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", cabecera, Brushes.Black, CorX, Cory)
        Cory += cabecera.GetHeight(ev.Graphics)
        cabecera = New Font("Arial", 8, FontStyle.Bold)
        ' The address box is two lines tall, so a long address wraps onto a second line instead of
        ' running off the page.
        Drwa = New Rectangle(CorX, Cory, ev.MarginBounds.Width + 140 - CorX, Val(cabecera.GetHeight(ev.Graphics)) * 2)
        ev.Graphics.DrawString(Diri1.ToString.ToUpper, cabecera, Brushes.Black, Drwa, leftAlign)
        Cory += cabecera.GetHeight(ev.Graphics) + 2

        cabecera = New Font("Arial", 7, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfonos y Correos", cabecera, Brushes.Black, CorX, Cory)
        Cory += cabecera.GetHeight(ev.Graphics)
        cabecera = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(Tili1.ToString & "  /////  " & vendedor1.ToString, cabecera, Brushes.Black, CorX, Cory)
        Cory += cabecera.GetHeight(ev.Graphics) + 3
        cabecera = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Acuerdos y/o Metodos de Pago", cabecera, Brushes.Black, CorX, Cory)
        Cory += cabecera.GetHeight(ev.Graphics)
        cabecera = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(Transportes1.ToString & "  ///  " & CajasBulticos1.ToString & "  ///  " & NdetallesExtras.ToString, cabecera, Brushes.Black, CorX, Cory)
        Cory += cabecera.GetHeight(ev.Graphics) + 8


        ' The box height comes from the 10-point bold font still held in cabecera from the payment
        ' line above.
        ev.Graphics.DrawRectangle(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, cabecera.GetHeight(ev.Graphics) + 2)
        Cory += 2

        cabecera = New Font("Arial", 7, FontStyle.Bold)
        Dim fa, fa2, Ct, Ct2 As Integer
        ' Column positions are fixed offsets from X = 90: quantity right-aligned at 90, code at
        ' 110, description at 210, tax rate right-aligned at 560, Prts at 570, cost right-aligned
        ' at 700, subtotal right-aligned at 800 and type at 810. The row loop uses the same
        ' offsets, so any change must be made in both places.
        CorX = 90
        ev.Graphics.DrawString("Cantidad", cabecera, Brushes.Black, CorX, Cory, format)
        CorX += 20
        ev.Graphics.DrawString("Código", cabecera, Brushes.Black, CorX, Cory)
        CorX += 100
        ev.Graphics.DrawString("Descripción", cabecera, Brushes.Black, CorX, Cory)
        CorX += 350
        ev.Graphics.DrawString(IVApais.ToString, cabecera, Brushes.Black, CorX, Cory, format)
        CorX += 10
        ev.Graphics.DrawString("Prts", cabecera, Brushes.Black, CorX, Cory)
        CorX += 130
        ev.Graphics.DrawString("Costo " & MonedaSe.ToString, cabecera, Brushes.Black, CorX, Cory, format)
        CorX += 100
        ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, cabecera, Brushes.Black, CorX, Cory, format)

        CorX += 10
        ev.Graphics.DrawString("Tipo", cabecera, Brushes.Black, CorX, Cory)
        Cory += cabecera.GetHeight(ev.Graphics) + 7
        ' Each pass draws one row from columns 0, 1, 2, 10, 4, 5, 6 and 7 of the row at
        ' ItemsImpresos. The code is cut to 15 characters, and the amounts go through My_Formati
        ' with DecTot.
        Do
            cabecera = New Font("Arial", 7, FontStyle.Regular)
            CorX = 90
            ev.Graphics.DrawString(Objtt.Item(0, ItemsImpresos).Value, cabecera, Brushes.Black, CorX, Cory, format)
            CorX += 20
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Objtt.Item(1, ItemsImpresos).Value, 15), cabecera, Brushes.Black, CorX, Cory)
            CorX += 100
            ' A description longer than 55 characters gets a box two lines tall and 13 extra units
            ' of row spacing. With a font height h, the next row moves down h + 13 instead of h +
            ' 1.
            If CStr(Objtt.Item(2, ItemsImpresos).Value).Length > 55 Then
                fa = cabecera.GetHeight(ev.Graphics) * 2 : Ct = 13
            Else
                fa = cabecera.GetHeight(ev.Graphics) : Ct = 1
            End If
            Drwa = New Rectangle(CorX, Cory, 290, fa)
            ev.Graphics.DrawString(Objtt.Item(2, ItemsImpresos).Value, cabecera, Brushes.Black, Drwa, leftAlign)
            CorX += 350
            ev.Graphics.DrawString(My_Formati(Objtt.Item(10, ItemsImpresos).Value, DecTot, 1) & " %", cabecera, Brushes.Black, CorX, Cory, format)
            CorX += 10
            ev.Graphics.DrawString(Objtt.Item(4, ItemsImpresos).Value, cabecera, Brushes.Black, CorX, Cory)
            CorX += 130
            ev.Graphics.DrawString(My_Formati(Objtt.Item(5, ItemsImpresos).Value, DecTot, 1), cabecera, Brushes.Black, CorX, Cory, format)
            CorX += 100
            ev.Graphics.DrawString(My_Formati(Objtt.Item(6, ItemsImpresos).Value, DecTot, 1), cabecera, Brushes.Black, CorX, Cory, format)
            CorX += 10
            ev.Graphics.DrawString(Objtt.Item(7, ItemsImpresos).Value, cabecera, Brushes.Black, CorX, Cory)
            ItemsImpresos += 1 : ItemsActuales += 1
            ' The loop stops when Y reaches 85 units above the bottom margin or when every row is
            ' printed. The test runs after drawing, so the last row on a page can begin just above
            ' that limit.
            Cory += cabecera.GetHeight(ev.Graphics) + Ct
        Loop Until Cory >= ev.MarginBounds.Bottom - 85 OrElse ItemsImpresos > MaximoTotal
        '-------------------------------------------------------------
        If ItemsImpresos > MaximoTotal Then
            CorX = ev.MarginBounds.Left - 70 'le quito algunos pixeles para ganar espacio e imprimir mas
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)
            Cory += cabecera.GetHeight(ev.Graphics) / 2
            cabecera = New Font("Arial", 8, FontStyle.Bold)
            ' fa2 keeps this Y so the right-hand totals column starts level with the left-hand
            ' summary.
            fa2 = Cory
            ev.Graphics.DrawString("Total Items / Renglones: " & ItemsImpresos, cabecera, Brushes.Black, CorX, Cory)
            Cory += cabecera.GetHeight(ev.Graphics) + 1
            ev.Graphics.DrawString("Total Productos / Articulos: " & mensajeNuevo1.ToString, cabecera, Brushes.Black, CorX, Cory)
            Cory += cabecera.GetHeight(ev.Graphics) + 1
            ev.Graphics.DrawString("Total Monto " & IVApais.ToString & " a Retener " & MonedaSe.ToString & ": " & My_Formati(RetIva, DecTot, 1), cabecera, Brushes.Black, CorX, Cory)
            Cory += cabecera.GetHeight(ev.Graphics) + 1
            ev.Graphics.DrawString("Total Monto ISLR a Retener " & MonedaSe.ToString & ": " & My_Formati(RetIslr, DecTot, 1), cabecera, Brushes.Black, CorX, Cory)
            Cory += cabecera.GetHeight(ev.Graphics) + 1

            ' The right column starts half the content width to the right. For a width of 650, fa
            ' = 800 / 2 = 400, so it begins 400 units right of the summary's X.
            fa = Math.Abs(ev.MarginBounds.Width + 150) / 2 + 0 'division de cajas
            CorX += fa : Cory = fa2

            cabecera = New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, cabecera, Brushes.Black, CorX, Cory)
            cabecera = New Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(My_Formati(montoSub, DecTot, 1), cabecera, Brushes.Black, ev.MarginBounds.Width + 150, Cory, format)
            Cory += cabecera.GetHeight(ev.Graphics) + 2
            ' The exempt line appears only when Be is positive. The first tax base line always
            ' prints, while the second and third appear only when their bases are positive.
            If Be > 0 Then
                cabecera = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString("Total Exento " & MonedaSe.ToString, cabecera, Brushes.Black, CorX, Cory)
                cabecera = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(Be, DecTot, 1), cabecera, Brushes.Black, ev.MarginBounds.Width + 150, Cory, format)
                Cory += cabecera.GetHeight(ev.Graphics) + 2
            End If
            '''''''''''''''''''''''''with bi 1
            cabecera = New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " % Sobre B.I. " & My_Formati(B1, DecTot, 1), cabecera, Brushes.Black, CorX, Cory)
            cabecera = New Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(My_Formati(I1, DecTot, 1), cabecera, Brushes.Black, ev.MarginBounds.Width + 150, Cory, format)
            Cory += cabecera.GetHeight(ev.Graphics) + 2
            '''''''''''''''''bi 2
            If B2 > 0 Then
                cabecera = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " % Sobre B.I. " & My_Formati(B2, DecTot, 1), cabecera, Brushes.Black, CorX, Cory)
                cabecera = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(I2, DecTot, 1), cabecera, Brushes.Black, ev.MarginBounds.Width + 150, Cory, format)
                Cory += cabecera.GetHeight(ev.Graphics) + 2
            End If
            '''''''''''''''''BI 3
            If B3 > 0 Then
                cabecera = New Font("Arial", 8, FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " % Sobre B.I. " & My_Formati(B3, DecTot, 1), cabecera, Brushes.Black, CorX, Cory)
                cabecera = New Font("Arial", 9, FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(I3, DecTot, 1), cabecera, Brushes.Black, ev.MarginBounds.Width + 150, Cory, format)
                Cory += cabecera.GetHeight(ev.Graphics) + 2
            End If
            '''''''''''''''''''''BI 4 mutimoneda
            If B4 > 0 Then
                cabecera = New Font("Arial", 8, FontStyle.Regular)
                ' The fourth base line shows the base and its tax name only; no amount is drawn in
                ' the right column.
                ev.Graphics.DrawString("B.I. " & DevTaxNameSTR(4) & " " & My_Formati(B4, DecTot, 1), cabecera, Brushes.Black, CorX, Cory)
                cabecera = New Font("Arial", 9, FontStyle.Bold)
                Cory += cabecera.GetHeight(ev.Graphics) + 2
            End If
            cabecera = New Font("Arial", 8, FontStyle.Regular)
            ev.Graphics.DrawString("RETENIDO " & MonedaSe.ToString, cabecera, Brushes.Black, CorX, Cory)
            cabecera = New Font("Arial", 9, FontStyle.Bold)
            ' RETENIDO is the sum of the two retentions listed on the left; for example, 16 and 3
            ' give 19.
            ev.Graphics.DrawString(My_Formati(RetIva + RetIslr, DecTot, 1), cabecera, Brushes.Black, ev.MarginBounds.Width + 150, Cory, format)
            Cory += cabecera.GetHeight(ev.Graphics) + 2

            cabecera = New Font("Arial", 12, FontStyle.Bold)
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)
            Cory += cabecera.GetHeight(ev.Graphics) / 2
            ev.Graphics.DrawString("TOTAL ORDEN " & MonedaSe.ToString, cabecera, Brushes.Black, CorX, Cory)
            cabecera = New Font("Arial", 13, FontStyle.Bold)
            ev.Graphics.DrawString(My_Formati(MontoApagar1, DecTot, 1), cabecera, Brushes.Black, ev.MarginBounds.Width + 150, Cory, format)
            Cory += cabecera.GetHeight(ev.Graphics) + 2
            '------------------------------------
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)
            Cory += cabecera.GetHeight(ev.Graphics) / 2
            CorX = ev.MarginBounds.Left - 70 'le quito algunos pixeles para ganar espacio e imprimir mas
            ' The national-currency line appears only when the document currency differs from
            ' Mone. Its rate comes from Monex1 when the document is in Monex1, and from Monex2
            ' otherwise. With a total of 100 and a rate of 36, it shows 3600.
            If Mone.ToString <> MonedaSe.ToString() Then
                If MonedaSe.ToString() = Monex1.ToString() Then
                    ev.Graphics.DrawString("Total General en Moneda Nacional " & Mone.ToString & " " & My_Formati(MontoApagar1 * DevMonedaValorcambioInternaDBL(Monex1.ToString), DecTot, 1) & " Calculado en Base a " & Mone.ToString & " " & DevMonedaValorcambioInternaDBL(Monex1.ToString) & " Por " & MonedaSe.ToString, cabecera, Brushes.Black, CorX, Cory)
                Else
                    ev.Graphics.DrawString("Total General en Moneda Nacional " & Mone.ToString & " " & My_Formati(MontoApagar1 * DevMonedaValorcambioInternaDBL(Monex2.ToString), DecTot, 1) & " Calculado en Base a " & Mone.ToString & " " & DevMonedaValorcambioInternaDBL(Monex2.ToString) & " Por " & MonedaSe.ToString, cabecera, Brushes.Black, CorX, Cory)
                End If

                Cory += cabecera.GetHeight(ev.Graphics) + 2
            End If
            cabecera = New Font("Arial", 9, FontStyle.Bold)
            ' Num2Text supplies the total spelled out in words after the currency.
            ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(MontoApagar1), cabecera, Brushes.Black, CorX, Cory)
            Cory += cabecera.GetHeight(ev.Graphics) + 1
            '----------------------------------
            ev.Graphics.DrawLine(Pens.Black, CorX, Cory, ev.MarginBounds.Width + 150, Cory)
            ' The notes box is 50 units tall, but leftAlign carries NoClip, so longer notes can
            ' draw past the box.
            If CuponDesco.ToString <> "" Then
                Cory += cabecera.GetHeight(ev.Graphics) + 1
                Dim Drwa2 As New Rectangle(CorX, Cory, ev.MarginBounds.Width + 150, 50)
                cabecera = New Font("Arial", 7, FontStyle.Regular)
                ev.Graphics.DrawString(CuponDesco.ToString, cabecera, Brushes.Black, Drwa2, leftAlign)
                Cory += 20
            End If

            ' The shared state is reset so the next run of this document starts again at row 0 and
            ' page 1. This matters when the preview's print button renders the pages a second
            ' time.
            ItemsImpresos = 0 : ItemsActuales = 0 : CorX = 0 : Cory = 20 : Page1 = 1
            ev.HasMorePages = False
        Else
            ' The continuation note goes at the current Y. Then Y returns to the top and the page
            ' number increases. HasMorePages = True makes the framework call the handler again,
            ' and it resumes at ItemsImpresos.
            ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Bold), Brushes.Black, CorX, Cory)
            ItemsActuales = 0 : Cory = 20
            Page1 += 1
            ev.HasMorePages = True
        End If
    End Sub
#End Region


End Class
