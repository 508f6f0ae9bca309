' Prints a fixed-width sales ticket three times, one copy under another, on a single page for a
' print event. TipoTicket selects an invoice, quote, credit note or debit note. Each copy is laid
' out top to bottom: header, document data, customer, item rows read from the Objtt grid, totals
' and taxes, messages and an optional barcode. Cory carries the vertical position from one step to
' the next, and width is kept by cutting strings to Anchofactura characters rather than by
' measuring them. Item printing starts at the shared ItemsImpresos counter, so it must hold the
' first row to print when the event fires, and each copy sets it back to 0 so the next copy
' reprints every row.
Option Strict Off
Imports System
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Imaging
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Selvitix.ModMain
Imports System.Drawing.Color
Imports System.Net.Mail
Imports System.Web.HttpContext
Imports System.Web.Script.Serialization


Partial Public Class Facturacion

    ''' <summary>
    ''' Nothing is returned; the output is what is drawn on ev.Graphics. Along the way it writes the
    ''' class-level Cory, CorX, ItemsImpresos and ItemsActuales.
    ''' </summary>
    Private Sub FlegalTicketDoble_SF_VE(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Vertical step in page units between text lines; most advances use it, but a few use a
        ' fixed 20 or a font height instead.
        Dim IntervalLineas As Integer = 15
        ' Line width counted in characters, not page units; every Left and Mid cut and every dash
        ' rule uses it.
        Dim Anchofactura As Short = 0
        Dim TipoLetra As String = "Arial"

        ' Three passes draw three copies; the transform at the end of each pass moves the origin
        ' down so the next copy lands below the previous one.
        For FgdF = 0 To 2
            Dim ff2 As New System.Drawing.Font(TipoLetra, 8, FontStyle.Regular)
            ' Even codes 0, 2 and 4 use 40 characters and odd codes 1, 3 and 5 use 30; 40 is also
            ' kept for any code outside 0 to 5.
            Anchofactura = 40
            'Selecciona el ancho de facura de ticket '
            If TipoTicket = 0 Then 'Imprime el ticket de Factura'
                Anchofactura = 40
            ElseIf TipoTicket = 1 Then 'Cotizacion'
                Anchofactura = 30
            ElseIf TipoTicket = 2 Then 'Nota de Crédito'
                Anchofactura = 40
            ElseIf TipoTicket = 3 Then 'Nota de Crédito'
                Anchofactura = 30
            ElseIf TipoTicket = 4 Then 'Nota de Débito'
                Anchofactura = 40
            ElseIf TipoTicket = 5 Then 'Nota de Débito'
                Anchofactura = 30
            End If
            ' Each copy starts Plt_Opciones(17) * 20 units below the top of the page or the end of
            ' the copy before it. For example, a setting of 2 starts 40 down.
            Cory = (Plt_Opciones(17) * 20)
            ' Only the title and the legend use CorX; all other text is drawn at x 0.
            CorX = 0
            If Plt_Opciones(3) = 1 Then
                ' TituloFacturaTicket draws the title and returns the Y where the body should
                ' continue.
                Cory = TituloFacturaTicket(ev, Cory, CorX, Anchofactura, IntervalLineas)
            End If
            Cory += IntervalLineas
            ' mensajeNuevo1 appears here on every copy, cut to the ticket width; it is printed
            ' again near the end when Plt_Opciones(2) is 1.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeNuevo1.ToString, Anchofactura), ff2, Brushes.Black, 0, Cory)
            If Plt_Opciones(0) = 1 Then
                Cory += IntervalLineas
                ev.Graphics.DrawString("  Serie " & NserieLocal.ToString, ff2, Brushes.Black, 0, Cory)
            End If
            ' Codes 2 and 3 show NFacturaGeneral as a credit note, 4 and 5 show NDebitogeneral as
            ' a debit note, and any other code uses the DocSTR label; all three lines need
            ' Plt_Opciones(8) set to 1.
            If TipoTicket = 2 Or TipoTicket = 3 Then
                If Plt_Opciones(8) = 1 Then
                    Cory += IntervalLineas
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  Nota de Crédito # " & NFacturaGeneral, Anchofactura), ff2, Brushes.Black, 0, Cory)
                End If
            ElseIf TipoTicket = 4 Or TipoTicket = 5 Then
                If Plt_Opciones(8) = 1 Then
                    Cory += IntervalLineas
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  Nota de Débito # " & NDebitogeneral, Anchofactura), ff2, Brushes.Black, 0, Cory)
                End If
            Else
                If Plt_Opciones(8) = 1 Then
                    Cory += IntervalLineas
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  " & DocSTR.ToString & " " & NFacturaGeneral, Anchofactura), ff2, Brushes.Black, 0, Cory)
                End If
            End If
            Cory += IntervalLineas

            Dim NroControl As String = ""
            ' The control number needs digital invoicing on and a non-empty NControlft, and it is
            ' drawn only under the same Plt_Opciones(8) switch; when skipped, Cory is not
            ' advanced.
            If UsingDigInvoice And NControlft <> "" Then 'Si se usan facturas digitales'
                NroControl = "    Nro. Control: " & NControlft
                If Plt_Opciones(8) = 1 Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(NroControl, Anchofactura), ff2, Brushes.Black, 0, Cory)
                    Cory += IntervalLineas
                End If
            End If
            Dim CAD As String = NdocAfectado1.ToString
            ' When Plt_Opciones(19) is positive and the linked document number is numeric, it is
            ' zero-padded to that many digits; for example, 8 turns "1234" into "00001234". A
            ' non-numeric value prints unchanged.
            If Plt_Opciones(19) > 0 And IsNumeric(CAD) Then
                Dim Fixed_Format As String = Format(Val(CAD), StrDup(Plt_Opciones(19), "0"))
                CAD = Fixed_Format
            End If
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  Fecha: " & FechaEmite1.ToString, Anchofactura), ff2, Brushes.Black, 0, Cory)
            Cory += IntervalLineas
            ' Notes print the linked invoice number and its date on two uncut lines; other
            ' documents print a single line with the payment terms.
            If TipoTicket = 2 Or TipoTicket = 3 Then
                ev.Graphics.DrawString("  Vinculada a la Factura " & CAD, ff2, Brushes.Black, 0, Cory)
                Cory += IntervalLineas
                ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, ff2, Brushes.Black, 0, Cory)
            ElseIf TipoTicket = 4 Or TipoTicket = 5 Then
                ev.Graphics.DrawString("  Vinculada a la Factura " & CAD, ff2, Brushes.Black, 0, Cory)
                Cory += IntervalLineas
                ev.Graphics.DrawString("  De Fecha " & FechaAfecta1.ToString, ff2, Brushes.Black, 0, Cory)
            Else
                ' Cond_pago1 True marks a credit sale, shown with FechaVence1 as due date;
                ' otherwise the sale is shown as cash.
                If Cond_pago1 = True Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  CREDITO - Vence: " & FechaVence1.ToString, Anchofactura), ff2, Brushes.Black, 0, Cory)
                Else
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("  CONTADO", Anchofactura), ff2, Brushes.Black, 0, Cory)
                End If
            End If
            ' Three extra units separate the header from the smaller bold time line.
            Cory += IntervalLineas + 3
            ff2.Dispose()
            ff2 = New System.Drawing.Font(TipoLetra, 7, FontStyle.Bold)
            'ESCRIBE HORA DE LA VENTA'
            ev.Graphics.DrawString("Hora: " & Lahora1.ToString, ff2, Brushes.Black, 0, Cory)
            ' This step is the real height of the 7-point bold font plus 2, not IntervalLineas.
            Cory += ff2.GetHeight(ev.Graphics) + 2

            'ESCRIBE NUMERO DE PEDIDO'
            If Plt_Opciones(61) = 1 Then
                ' EtipoDoc 0 labels PedNum1 as an order; any other value labels it as an internal
                ' number.
                If EtipoDoc = 0 Then
                    ev.Graphics.DrawString("  Pedido # " & PedNum1, ff2, Brushes.Black, 0, Cory)
                Else
                    ev.Graphics.DrawString("  Interno " & PedNum1, ff2, Brushes.Black, 0, Cory)
                End If
                Cory += IntervalLineas
            End If

            'ESCRIBE CLIENTE'
            ff2.Dispose()
            ff2 = New System.Drawing.Font(TipoLetra, 8, FontStyle.Regular)
            ' In VB, comparing a string with Nothing treats Nothing as an empty string, so this
            ' block and the similar checks below run only for non-empty text.
            If Clinti1.ToString <> Nothing Then
                ev.Graphics.DrawString(ClienteSTR.ToString, ff2, Brushes.Black, 0, Cory)
                Cory += IntervalLineas
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left(UCase(Clinti1.ToString), Anchofactura), ff2, Brushes.Black, 0, Cory)
                Cory += IntervalLineas
                'Escribe Cedula o RIF'
                ev.Graphics.DrawString(IDpais.ToString & " " & UCase(Cii1.ToString), ff2, Brushes.Black, 0, Cory)
                Cory += IntervalLineas

                If Diri1.ToString <> Nothing Then
                    ' "DIRECCION: " takes 11 characters, so the first line carries Anchofactura -
                    ' 11 address characters; at width 40 that is 29.
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("DIRECCION: " & Microsoft.VisualBasic.Left(Diri1.ToString, Anchofactura - 11), Anchofactura), ff2, Brushes.Black, 0, Cory)
                    Cory += IntervalLineas
                    ' The overflow line starts at character Anchofactura - 10, right after the
                    ' first line, and takes up to Anchofactura more; at width 40 it prints
                    ' characters 30 to 69. Anything beyond that is dropped, and this step advances
                    ' a fixed 20.
                    If Len(Diri1.ToString) > (Anchofactura - 11) Then
                        ev.Graphics.DrawString(Mid(Diri1.ToString, Anchofactura - 10, Anchofactura), ff2, Brushes.Black, 0, Cory)
                        Cory += 20
                    End If
                End If

                'Escribe Telefono de cliente'
                If Tili1.ToString <> Nothing Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TELEFONO: " & Tili1.ToString, Anchofactura), ff2, Brushes.Black, 0, Cory)
                    Cory += IntervalLineas
                End If
            End If

            'Escribe Vendedor'
            If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
                ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Vendedor: " & vendedor1.ToString, Anchofactura), ff2, Brushes.Black, 0, Cory)
                Cory += IntervalLineas
            End If
            ' A rule of Anchofactura dashes divides the header from the items, and later the items
            ' from the totals.
            ev.Graphics.DrawString(StrDup(Anchofactura, "-"), ff2, Brushes.Black, 0, Cory)
            Cory += IntervalLineas
            'ESCRIBE LOS ITEMS'
            Do While ItemsImpresos <= MaximoTotal
                Dim ext As String = "" 'Aqui se incluye el lote y la fecha de vencimiento'
                ' The lot line is built only when Plt_Opciones(10) is 1 and grid columns 18 and 19
                ' both hold text; it joins them with a dash.
                If Plt_Opciones(10) = 1 Then 'Si imprime fecha de vencimiento'
                    If Objtt(18, ItemsImpresos).Value <> "" And Objtt(19, ItemsImpresos).Value <> "" Then 'Hay fecha de vencimiento
                        ext = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                    End If
                End If

                Dim Narti As String = ""
                ' With Plt_Opciones(27) set, column 1 is prefixed to the description from column
                ' 2.
                If Plt_Opciones(27) = 1 Then
                    Narti = Objtt(1, ItemsImpresos).Value & " "
                End If
                Dim DescArti As String = Narti & Objtt(2, ItemsImpresos).Value
                ' The first item line shows column 0, column 6, and the column 3 amount converted
                ' by LTmonedaCH to MonedaSe and formatted with DecTot decimals; it is not cut to
                ' the width.
                Dim DescaTemp As String = " " & Objtt(0, ItemsImpresos).Value & " " & Objtt(6, ItemsImpresos).Value & " X  " & MonedaSe.ToString & " " & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(3, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1)
                'ESCRIBE EN EL TICKET'
                ev.Graphics.DrawString(DescaTemp, ff2, Brushes.Black, 0, Cory)
                Cory += IntervalLineas
                Dim TaxFinal As String = ""
                ' With Plt_Opciones(32) set and a positive value in column 0, the amount gets a
                ' marker: " G" when DevTaxNowValorDbl gives a positive value for column 5,
                ' otherwise " E".
                If Plt_Opciones(32) = 1 Then
                    If Objtt(0, ItemsImpresos).Value > 0 Then
                        Dim vata As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                        TaxFinal = " E"
                        If vata > 0 Then
                            TaxFinal = " G"
                        End If
                    End If
                End If
                Dim PROTT As Short = Anchofactura
                Dim subprecio As String = ""
                If Plt_Opciones(31) = 1 Then 'Agrega el subTotal'
                    ' The column 4 amount is right-aligned in 13 characters after a leading space,
                    ' 14 in all, so the description field shrinks to Anchofactura - 14; at width
                    ' 40 that leaves 26 characters, then the amount and marker.
                    subprecio = " " & Microsoft.VisualBasic.Right(Space(13) & My_Formati(LTmonedaCH(LocalVmoneda1, Objtt(4, ItemsImpresos).Value, MonedaSe.ToString), DecTot, 1), 13) & TaxFinal
                    PROTT = Anchofactura - 14
                End If
                Dim DescArti1 As String = ""
                Dim DescArti2 As String = ""
                ' Without an amount, the description wraps onto at most two lines of PROTT
                ' characters; anything past twice PROTT is dropped.
                If subprecio = "" Then
                    DescArti1 = Microsoft.VisualBasic.Left(DescArti, PROTT)
                    If DescArti.Length > PROTT Then
                        DescArti2 = Mid(DescArti, PROTT + 1, PROTT)
                    End If
                Else
                    ' With an amount and a long description, the first line uses the full width
                    ' and the second holds the next characters padded to PROTT, then the amount.
                    ' At width 40 a 50-character text prints 1 to 40, then 41 to 50 padded to 26
                    ' plus the amount. A short description is padded to PROTT, so the amount stays
                    ' in the same column.
                    If DescArti.Length > PROTT Then
                        DescArti1 = Microsoft.VisualBasic.Left(DescArti, Anchofactura)
                        DescArti2 = Mid(DescArti & Space(Anchofactura), Anchofactura + 1, PROTT) & subprecio
                    Else
                        DescArti1 = Microsoft.VisualBasic.Left(DescArti & Space(PROTT), PROTT) & subprecio
                    End If
                End If
                If DescArti1 <> "" Then
                    ev.Graphics.DrawString(DescArti1, ff2, Brushes.Black, 0, Cory)
                End If
                If DescArti2 <> "" Then
                    Cory += IntervalLineas
                    ev.Graphics.DrawString(DescArti2, ff2, Brushes.Black, 0, Cory)
                End If
                'ESCRIBE EL LOTE Y LA FECHA DE VENCIMIENTO DEL MISMO'
                If ext <> "" Then
                    Cory += IntervalLineas
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ext, Anchofactura), ff2, Brushes.Black, 0, Cory)
                    ItemsActuales += 1
                End If

                ' The discount line needs column 16 to be numeric and positive, with
                ' Plt_Opciones(50) set; the "00.00" format shows 5 as "05.00".
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    If Plt_Opciones(50) = 1 And Objtt(16, ItemsImpresos).Value > 0 Then 'Imprime el descuento por item'
                        Cory += IntervalLineas
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("** Descuento ** " & Format(Objtt(16, ItemsImpresos).Value, "00.00"), Anchofactura), ff2, Brushes.Black, 0, Cory)
                    End If
                End If

                ' Serials from column 10 print only when neither Serfact nor PREPARAsERIAL is set
                ' and the column is not blank. Each "#" becomes two spaces, and text longer than
                ' the width continues on one more line, cut again at Anchofactura.
                If Not Serfact And Not PREPARAsERIAL Then
                    If Not Trim(Objtt(10, ItemsImpresos).Value) = Nothing Then
                        Cory += IntervalLineas
                        Dim ExtraLine As String = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(ExtraLine, Anchofactura), ff2, Brushes.Black, 0, Cory)
                        If ExtraLine.Length > Anchofactura Then 'Calcula' si debe combrinar la palabra'
                            Cory += IntervalLineas
                            ev.Graphics.DrawString(Mid(ExtraLine, Anchofactura + 1, Anchofactura), ff2, Brushes.Black, 0, Cory)
                        End If
                    End If
                End If
                ' Move to the next row; Cory then steps past this row's last line.
                ItemsImpresos += 1
                Cory += IntervalLineas
            Loop
            'Si se han impreso todos los items entra en aqui'
            If ItemsImpresos >= MaximoTotal Then
                ev.Graphics.DrawString(StrDup(Anchofactura, "-"), ff2, Brushes.Black, 0, Cory)
                Cory += IntervalLineas
                If Plt_Opciones(4) = 1 Then 'Escribe el numero de totales'
                    ff2.Dispose()
                    ff2 = New System.Drawing.Font(TipoLetra, 6, FontStyle.Bold)
                    ' After the loop ItemsImpresos is one past the last index, so when printing
                    ' started at row 0 it equals the number of rows printed. It is drawn in
                    ' 6-point bold, and then the 8-point font is restored.
                    ev.Graphics.DrawString("Total Items " & ItemsImpresos, ff2, Brushes.Black, 0, Cory)
                    Cory += IntervalLineas
                    ff2.Dispose()
                    ff2 = New System.Drawing.Font(TipoLetra, 8, FontStyle.Regular)
                End If


                ' Each totals line pads or cuts its label to Anchofactura - 21 characters, adds a
                ' space and right-aligns the amount in 20, filling the full width. At width 40
                ' labels get 19 characters; at width 30 they get only 9, so "Descuentos" shows as
                ' "Descuento".
                If Plt_Opciones(55) = 1 Then 'Escribe SubTotal, descuentos, recargos, totales, exentas e impuestos

                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Sub Total " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                    Cory += IntervalLineas
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Descuentos " & prdes1 & " % " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                    Cory += IntervalLineas
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Recargos " & prRec1 & " % " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                    Cory += IntervalLineas
                    ' Exempt, taxed and IGTF lines appear only for positive amounts; subtotal,
                    ' discounts, surcharges and total always print in this block.
                    If Be > 0 Then
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TOTAL EXENTO" & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                    End If
                    ' Each positive base B1 to B3 prints with its rate Iva1 to Iva3, followed by
                    ' its tax I1 to I3 labelled with IVApais.
                    If B1 > 0 Then
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("BASE IMPONIBLE " & Iva1 & " % " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IVApais.ToString & " " & Iva1 & " % " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                    End If
                    If B2 > 0 Then
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("BASE IMPONIBLE " & Iva2 & " % " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IVApais.ToString & " " & Iva2 & " % " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                    End If
                    If B3 > 0 Then
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("BASE IMPONIBLE " & Iva3 & " % " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IVApais.ToString & " " & Iva3 & " % " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                    End If

                    ' B4 prints as a base at 0 % with no tax line under it.
                    If B4 > 0 Then 'Si hay base sin derecho a credito fiscal'
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("BASE IMPONIBLE " & 0 & " % " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                    End If

                    ' LocalTaxIGTF is shown as the base, and DevCalculoTotalIGTF computes the tax
                    ' printed under it; the "03 %" in both labels is fixed text.
                    If LocalTaxIGTF > 0 Then
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("BASE IMP. IGTF AL 03 %" & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("IGTF 03 %" & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                    End If

                    ' MontoApagar1 is converted to MonedaSe like every other amount; Cory is not
                    ' advanced for this line, so each following line adds its own step first.
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left("TOTAL    " & Space(Anchofactura), Anchofactura - 21) & " " & Microsoft.VisualBasic.Right(Space(19) & My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 1), 20), ff2, Brushes.Black, 0, Cory)

                    'ESCRIBE LA TASA DEL DIA UNA LINEA DEBAJO DEL TOTAL'
                    Cory += IntervalLineas * Plt_Opciones(60)
                    ' The text from ColetillaTasaCambio is set in 7-point Arial and split into two
                    ' lines of Anchofactura characters; anything past twice the width is not
                    ' printed.
                    If Plt_Opciones(56) = 1 Then
                        Cory += IntervalLineas
                        Dim Cole As String = ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF)
                        ff2.Dispose()
                        ff2 = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Cole, Anchofactura), ff2, Brushes.Black, 0, Cory)
                        Cory += IntervalLineas
                        ev.Graphics.DrawString(Mid(Cole, Anchofactura + 1, Anchofactura), ff2, Brushes.Black, 0, Cory)
                    End If
                    If Plt_Opciones(2) = 1 Then
                        Cory += IntervalLineas
                        ' Num2Text writes the total in words after conversion to MonedaSe; the
                        ' same Plt_Opciones(2) switch also reprints mensajeNuevo1 further down.
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Son " & MonedaSe.ToString & " " & Num2Text(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString)), Anchofactura), ff2, Brushes.Black, 0, Cory)
                    End If

                    ' The legend is drawn in bold at CorX and is not cut to the width.
                    Dim Leyenda As String = DevolverLeyendaformlIbreVzla() 'ESCRIBE LEYENDA DE LA RESPOLUCION'
                    If Leyenda <> "" Then
                        Cory += IntervalLineas
                        ff2.Dispose()
                        ff2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                        ev.Graphics.DrawString(Leyenda, ff2, Brushes.Black, CorX, Cory)
                    End If
                    ' The payment detail needs Plt_Opciones(1) set to 1 and EtipoDoc equal to 0.
                    If Plt_Opciones(1) = 1 Then
                        If EtipoDoc = 0 Then
                            Cory += IntervalLineas
                            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Pagado en: " & MontosPagos1.ToString, Anchofactura), ff2, Brushes.Black, 0, Cory)
                        End If
                    End If
                End If
                'ESCRIBE MENSAJE DE LA EMPRESA CUANDO EXISTE'
                Dim MensajeCerca As String = FisMsgDynamic.ToString
                If MensajeCerca <> Nothing Then
                    Cory += IntervalLineas
                    ff2.Dispose()
                    ff2 = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(FisMsgDynamic.ToString, ff2, Brushes.Black, 0, Cory)
                    Cory += IntervalLineas
                End If
                'Si hay Mensajes en las facturas'
                If MensajeEnFacturayNotas.ToString <> "" Then
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MensajeEnFacturayNotas.ToString, Anchofactura), ff2, Brushes.Black, 0, Cory)
                    Cory += IntervalLineas
                    If MensajeEnFacturayNotas.ToString.Length > Anchofactura Then
                        Dim contadorLocal As Integer
                        Dim CorRep As Integer
                        ' rf walks the positions past the first chunk and draws when it closes a
                        ' chunk or reaches the end, starting at rf minus its offset into the
                        ' chunk. At width 40 with 100 characters, it draws 41 to 80 at rf 80 and
                        ' 81 to 100 at rf 100.
                        For rf = (Anchofactura + 1) To MensajeEnFacturayNotas.ToString.Length Step 1
                            If (rf - Anchofactura) Mod Anchofactura = 0 Or rf = MensajeEnFacturayNotas.ToString.Length Then
                                CorRep = 1
                                contadorLocal = 0
                            Else
                                contadorLocal += 1
                            End If
                            If CorRep = 1 Then
                                ev.Graphics.DrawString(Mid(MensajeEnFacturayNotas.ToString, rf - ((rf - Anchofactura - 1) Mod Anchofactura), Anchofactura), ff2, Brushes.Black, 0, Cory)
                                Cory += IntervalLineas
                                CorRep = 0
                            End If
                        Next
                    End If
                End If
                'ES CRIBE EL MENSAJE Y LAS NOTAS CUANDO EXISTEN'
                If Plt_Opciones(2) = 1 Then
                    If mensajeNuevo1.ToString <> Nothing Then

                        Cory += IntervalLineas
                        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(mensajeNuevo1.ToString, Anchofactura), ff2, Brushes.Black, 0, Cory)
                    End If
                End If

                If MensajeEnFacturayNotas.ToString <> Nothing Then

                    Cory += IntervalLineas
                    ev.Graphics.DrawString(Microsoft.VisualBasic.Left(MensajeEnFacturayNotas.ToString, Anchofactura), ff2, Brushes.Black, 0, Cory)
                End If

                'IMPRIME EL CODIGO DE BARRAS CON EL NUMERO DE PEDIDO '
                If Plt_Opciones(16) = 1 Then
                    Try
                        Cory += IntervalLineas
                        Dim DW As Short = 100
                        Dim HG As Short = 50
                        Dim wida As Integer = 20
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + wida, Cory, DW, HG)
                        Cory += HG
                    Catch ex As Exception

                    End Try
                End If
                ' The final margin is Plt_Opciones(21) steps of 20 units, and the dash below it
                ' marks where the copy ends.
                Cory += Val(Plt_Opciones(21)) * 20 'Margen Final'
                ev.Graphics.DrawString("-", ff2, Brushes.Black, 0, Cory)
                ' The next copy is drawn from the line below this dash.
                ev.Graphics.TranslateTransform(0, Cory + IntervalLineas)
                ' Counters go back to 0 so the next copy reprints every row; after the third copy
                ' they are left at 0.
                ItemsImpresos = 0
                ItemsActuales = 0
                CorX = 0
                Cory = 20
            End If

            ' Disposes whichever font this pass created last; each font switch above disposes the
            ' previous font first.
            ff2.Dispose()
        Next
        ' All three copies go on this one page, so a single event call completes the job.
        ev.HasMorePages = False
    End Sub


End Class
