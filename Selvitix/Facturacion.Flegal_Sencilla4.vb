' Draws one printed page of a simple invoice, credit note or debit note layout as a PrintPage
' handler, placing every element from positions and switches read from Plt_Opciones. TituloFactura
' draws the title and returns the y position. The header, customer block and item rows are drawn
' next. Only the page whose row index passes MaximoTotal adds the totals, tax lines, notes and
' barcode. Cory, CorX, ItemsImpresos and ItemsActuales live outside the method and carry state
' between pages: ItemsImpresos keeps its value across pages so each page resumes at the next row.
' ev.HasMorePages tells the print engine whether to call the handler again.
Imports DevComponents.DotNetBar
Imports Selvitix.ModMain
Imports System.Math
Imports Selvitix.ModProEmpresas
Imports Selvitix.ModTablasInternas
Imports Selvitix.ModImportDocs
Imports System.Xml.XPath
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Web.UI.WebControls
Imports System.Security.Cryptography
Imports System.Data.SqlTypes
Imports System.Web.Script.Serialization
Imports System.Data.Common
Imports Garbenor_Modelo834.Selvitix.ModProEmpresas
Imports Selvitix.ModNeotronics
Imports Selvitix.ModFormatoLibre
Imports ZXing
Imports ZXing.Common
Imports ZXing.QrCode
Imports System.Net.Mail
Imports WK.Libraries.BetterFolderBrowserNS
Imports System.ServiceModel
Imports garbenor_pdf_dte.Facturador
Imports DevComponents.DotNetBar.Rendering
Imports _3Dev.FEL.GT.Infile
Imports _3Dev.FEL.GT.Infile.Models
Partial Public Class Facturacion

    Private Sub Flegal_Sencilla4(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Three string formats drive alignment. Sf right-aligns text so the given x is where the
        ' text ends. objformato centres text inside its rectangle, and objdesc starts it at the
        ' left edge. Both rectangle formats use NoClip, so text that wraps past its rectangle's
        ' height still shows.
        Dim Sf As New StringFormat
        Dim cf As New Font("Arial", 8, FontStyle.Regular)
        Dim objformato As New StringFormat(StringFormatFlags.NoClip)
        Dim objdesc As New StringFormat(StringFormatFlags.NoClip)
        objformato.Alignment = StringAlignment.Center
        objdesc.Alignment = StringAlignment.Near
        Sf.Alignment = StringAlignment.Far
        ' The top offset is option 17 times 20 units. For example, option 17 = 3 starts the title
        ' at y = 60. TituloFactura then returns the y below whatever it drew.
        Cory = Plt_Opciones(17) * 20
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        Dim Cuadro As Integer = Cory + 2
        Dim NomDoc As String

        ' The series line is drawn, and its height reserved, only when option 0 is 1. Without it,
        ' everything below moves up one line.
        If Plt_Opciones(0) = 1 Then
            Cory += cf.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Serie " + NserieLocal.ToString, New Font("Arial", 10, FontStyle.Regular), Brushes.Black, Plt_Opciones(23), Cory, Sf)
        End If
        Cory += cf.GetHeight(ev.Graphics)
        Dim Cualificador As String = ""
        ' The qualifier from Plt_Datos(1) is appended to the document name only when option 11 is
        ' 1. Otherwise it stays empty.
        If Plt_Opciones(11) = 1 Then Cualificador = Plt_Datos(1)
        Dim NomDOC1 As String = String.Concat(DocSTR.ToString(), " ")
        Dim NumDOC1 As String = NFacturaGeneral

        ' EtipoDoc picks the title and its number: 1 gives a credit note with NCreditoGeneral, 2
        ' gives a debit note with NDebitogeneral, and any other value uses DocSTR with
        ' NFacturaGeneral.
        If EtipoDoc = 1 Then
            NomDOC1 = String.Concat("Nota de Crédito ", Cualificador)
            NumDOC1 = NCreditoGeneral
        Else
            If EtipoDoc = 2 Then
                NomDOC1 = String.Concat("Nota de Débito ", Cualificador)
                NumDOC1 = NDebitogeneral
            Else
                NomDOC1 = String.Concat(DocSTR.ToString(), " ", Cualificador)
                NumDOC1 = NFacturaGeneral
            End If
        End If


        ' Option 19 zero-pads a numeric document number to a fixed width. For example, with option
        ' 19 = 6 the number "123" becomes Format(123, "000000") = "000123". A non-numeric number,
        ' or option 19 = 0, leaves the text unchanged.
        If Plt_Opciones(19) > 0 And IsNumeric(NumDOC1) Then
            Dim NumerosLenght As String
            NumerosLenght = Format(Val(NumDOC1), StrDup(Plt_Opciones(19), "0"))
            NumDOC1 = NumerosLenght
        End If

        Dim NumDOCafectado As String = NdocAfectado1.ToString
        If Plt_Opciones(19) > 0 And IsNumeric(NumDOCafectado) Then
            Dim NumerosLenght1 As String
            NumerosLenght1 = Format(Val(NumDOCafectado), StrDup(Plt_Opciones(19), "0"))
            NumDOCafectado = NumerosLenght1
        End If

        Dim TextoDocumento As String = ""

        If UsingDigInvoice And NControlft <> "" Then
            TextoDocumento = String.Concat("    Nro. Control: ", NControlft)
            Dim CoryS As Integer = Cory - cf.GetHeight(ev.Graphics)
            cf = New Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString("Documento procesado mediante " + ImpFact.ToString(), cf, Brushes.Gray, Plt_Opciones(23), CoryS, Sf)
        End If

        ' The 11-point font set here is used both for the title and for the step after it, so the
        ' spacing stays the same even when option 8 hides the title.
        cf = New Font("Arial", 11, FontStyle.Regular)

        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(String.Concat(NomDOC1, NumDOC1, TextoDocumento), cf, Brushes.Black, Plt_Opciones(23), Cory, Sf)
        End If
        ' The title line height is reduced by 3 units, which pulls the issue date a little closer
        ' to the title.
        Cory += cf.GetHeight(ev.Graphics) - 3
        cf = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha Emisión: " + FechaEmite1.ToString(), cf, Brushes.Black, Plt_Opciones(23), Cory, Sf)
        Cory += cf.GetHeight(ev.Graphics) + 5
        '
        '====================================CUADRO DE CONTENIDO INICIO============================================
        Dim InicioCuadro1 As Single = Cory
        ' The header box has two columns. The right column uses Cory and is right-aligned at
        ' option 23. The left column, the customer name and address, is tracked by InicioCuadro1
        ' from the same starting y.
        cf = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)

        ' With option 61 on, the order number is labelled "Pedido" on invoices and "N. Interno" on
        ' notes.
        If Plt_Opciones(61) = 1 Then
            If EtipoDoc = 0 Then
                ev.Graphics.DrawString("Pedido: " & PedNum1, cf, Brushes.Black, Plt_Opciones(23), Cory, Sf)
            Else
                ev.Graphics.DrawString("N. Interno: " & PedNum1, cf, Brushes.Black, Plt_Opciones(23), Cory, Sf)
            End If
            Cory += cf.GetHeight(ev.Graphics)
        End If

        cf = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)

        ' Tili1 is drawn left-aligned starting 280 units left of the right column edge. The line
        ' is always reserved, even when Tili1 is empty.
        If Tili1.ToString <> "" Then
            ev.Graphics.DrawString(Tili1.ToString(), cf, Brushes.Black, Plt_Opciones(23) - 280, Cory)
        End If

        Cory += cf.GetHeight(ev.Graphics)

        ' Comparing a string with Nothing in VB treats Nothing as an empty string, so this tests
        ' for a non-empty seller name. The name is cut to 25 characters. The following line
        ' advance happens even when nothing is drawn.
        If vendedor1.ToString <> Nothing And Plt_Opciones(5) = 1 Then
            ev.Graphics.DrawString("Vendedor:" + Strings.Left(vendedor1.ToString(), 25), cf, Brushes.Black, Plt_Opciones(23), Cory, Sf)
        End If
        Cory += cf.GetHeight(ev.Graphics)
        ' The transport line needs option 7 and a non-empty value, and is cut to 50 characters.
        ' Its line is reserved in either case.
        If Plt_Opciones(7) = 1 Then
            If Transportes1.ToString <> Nothing Then
                ev.Graphics.DrawString("Transporte: " + Strings.Left(Transportes1.ToString(), 50), cf, Brushes.Black, Plt_Opciones(23), Cory, Sf)
            End If
        End If
        Cory += cf.GetHeight(ev.Graphics)
        ' Cii1 is drawn 300 units left of the right column edge with a new font of the body size,
        ' and is followed by one extra unit of spacing.
        ev.Graphics.DrawString(Cii1.ToString(), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(23) - 300, Cory)
        Cory += cf.GetHeight(ev.Graphics) + 1
        Dim Ancho As Single = 300
        ' The customer name goes into a 300-wide rectangle one line high at the left column. The
        ' address rectangle below it is two lines high, so a long address wraps onto a second
        ' line.
        Dim rClientedireccion As New Rectangle(Plt_Opciones(22), InicioCuadro1, Ancho, cf.GetHeight(ev.Graphics))
        cf = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString(Clinti1.ToString, cf, Brushes.Black, rClientedireccion, objdesc)
        InicioCuadro1 += cf.GetHeight(ev.Graphics) + 3
        rClientedireccion = New Rectangle(Plt_Opciones(22), InicioCuadro1, Ancho, cf.GetHeight(ev.Graphics) * 2)
        ev.Graphics.DrawString(Diri1.ToString, cf, Brushes.Black, rClientedireccion, objdesc)
        InicioCuadro1 += cf.GetHeight(ev.Graphics) * 2 + 3
        cf = New Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ' Invoices show the payment condition: credit with its due date, or cash. Notes instead
        ' state which document and number they are linked to, and that document's date.
        If EtipoDoc = 0 Then
            If Cond_pago1 = True Then
                ev.Graphics.DrawString(String.Concat("CREDITO, Vence: ", FechaVence1.ToString()), cf, Brushes.Black, Plt_Opciones(22), InicioCuadro1)
            Else
                ev.Graphics.DrawString("CONTADO", cf, Brushes.Black, Plt_Opciones(22), InicioCuadro1)
            End If
        Else
            ev.Graphics.DrawString(String.Concat(NomDOC1, " Vinculada a ", DocSTR.ToString(), " # ", NumDOCafectado, ", de Fecha: ", FechaAfecta1.ToString()), New Font("Arial", Plt_Opciones(47), FontStyle.Regular), Brushes.Black, Plt_Opciones(22), InicioCuadro1)
        End If
        ' The next section continues below the left column. The right column's y is dropped here,
        ' so its height does not push the item area down.
        Cory = InicioCuadro1
        cf = New Font("Arial", 7, FontStyle.Regular)
        ' The header box spans from Cuadro to the current y. Its width is the margin width plus
        ' 140, starting 2 units left of CorX.
        If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, Cuadro, ev.MarginBounds.Width + 140, Cory - Cuadro)
        ' Option 18 adds that many blank 7-point lines before the item rows, and 20 more units
        ' follow.
        Cory += cf.GetHeight(ev.Graphics) * Plt_Opciones(18)
        'CENTRAR EL TITUlO DEL PRODUCTO
        Cory += 20
        cf = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
        Dim DescMoneda As String
        Dim CurrentCodigo As String
        Dim NumeroLeft As Integer
        ' The page ends when ItemsActuales reaches MaxItems or when ItemsImpresos passes
        ' MaximoTotal. Rows are read as Objtt(column, ItemsImpresos), so MaximoTotal is treated as
        ' an index that still gets printed.
        Do
            If ItemsActuales >= MaxItems Then
                Exit Do
            Else
                If ItemsImpresos > MaximoTotal Then Exit Do
            End If
            Dim Primario As String = ""
            If MontoApagaraTerceros > 0 Then
                If Val(Objtt(27, ItemsImpresos).Value) = 1 Then Primario = "(**) "
            End If
            Dim CorySinDesc As Object = False
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                Dim CodigoExist As String = ""
                ' With option 49 on, column 6 is appended after column 0. When column 23 is
                ' greater than 1, column 22 is appended instead.
                If Plt_Opciones(49) = 1 Then
                    CodigoExist = "  " & Objtt(6, ItemsImpresos).Value
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then
                        CodigoExist = "  " & Objtt(22, ItemsImpresos).Value
                    End If
                End If
                CorySinDesc = True
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & CodigoExist, cf, Brushes.Black, Plt_Opciones(33), Cory, Sf)
            End If
            If Plt_Opciones(27) = 1 And CorySinDesc = True Then
                ev.Graphics.DrawString(Strings.Left(Objtt(1, ItemsImpresos).Value, 15), cf, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            Dim NumerosSerie2 As String = ""
            If Plt_Opciones(10) = 1 Then
                If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                    NumerosSerie2 = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If

            Dim xNmDEMO As String = ""
            ' Unless Ltrue is set or LdemoX is 2, every description is prefixed with the demo
            ' text.
            If Not Ltrue And LdemoX <> 2 Then
                xNmDEMO = "VERSIÓN DEMOSTRATIVA "
            End If

            DescMoneda = Primario & xNmDEMO & Objtt(2, ItemsImpresos).Value

            ' Any "total" or "TOTAL" inside an item description is printed with an asterisk in
            ' place of the o. Other capitalisations, such as "Total", are left as they are.
            DescMoneda = DescMoneda.Replace("total", "t*tal").Replace("TOTAL", "T*TAL")
            ' The description box is as wide as option 42 letters "E" in the item font. A
            ' description longer than option 42 characters gets a box two lines high so it can
            ' wrap. For example, with option 42 = 40, a 55-character text wraps onto two lines.
            Dim CadenaPrueba As String = StrDup(Plt_Opciones(42), "E")
            Dim PrintSpec As SizeF = ev.Graphics.MeasureString(CadenaPrueba, cf)
            Dim DefaultH As Single = cf.GetHeight(ev.Graphics)
            Dim MultiCel As Boolean = False
            If DescMoneda.Length > Plt_Opciones(42) Then
                DefaultH = cf.GetHeight(ev.Graphics) * 2
                MultiCel = True
            End If
            Dim rClientedescrip As New Rectangle(Plt_Opciones(35), Cory, PrintSpec.Width, DefaultH)
            ev.Graphics.DrawString(DescMoneda, cf, Brushes.Black, rClientedescrip, objdesc)

            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, cf, Brushes.Black, Plt_Opciones(36), Cory)
            End If
            ' Price, the extra currency columns, amount and column 16 are drawn only for rows with
            ' a positive column 0. Prices are converted through LTmonedaCH and shown with two
            ' decimals.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                If Plt_Opciones(30) = 1 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, CDbl(Objtt(3, ItemsImpresos).Value), MonedaSe.ToString), "#,##0.00"), cf, Brushes.Black, Plt_Opciones(37), Cory, Sf)
                End If

                ' The two extra currency columns appear only when the selected currency MonedaSe
                ' equals Mone. Each one converts column 3 with the collection rate of Monex1 or
                ' Monex2.
                If MonedaSe.ToString = Mone.ToString Then
                    If Plt_Opciones(12) = 1 Then
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), CDbl(Objtt(3, ItemsImpresos).Value), Monex1.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(14), Cory, Sf)
                    End If
                    If Plt_Opciones(13) = 1 Then
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), CDbl(Objtt(3, ItemsImpresos).Value), Monex2.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(15), Cory, Sf)
                    End If
                End If

                If Plt_Opciones(31) = 1 Then
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, CDbl(Objtt(4, ItemsImpresos).Value), MonedaSe.ToString), "#,##0.00"), cf, Brushes.Black, Plt_Opciones(38), Cory, Sf)
                End If
                ' Column 16 is drawn only when it is numeric and positive, with the "00.00"
                ' format. For example, 5 prints as "05.00".
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                        ev.Graphics.DrawString(Format(CDbl(Objtt(16, ItemsImpresos).Value), "00.00"), New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(51), Cory)
                    End If
                End If
            End If

            ' The tax column uses Val, so a non-numeric column 0 counts as 0 and skips the row. A
            ' tax rate of 0 or less prints as "(E)".
            If Plt_Opciones(32) = 1 Then
                If Val(Objtt(0, ItemsImpresos).Value) > 0 Then
                    Dim GetTaxi As Double = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    Dim Ti As String = "(E)"
                    If GetTaxi > 0 Then Ti = My_Formati(GetTaxi, DecTot, 0)
                    ev.Graphics.DrawString(Ti, New Font("Arial", Plt_Opciones(48), FontStyle.Regular), Brushes.Black, Plt_Opciones(39), Cory, Sf)
                End If
            End If
            ' The lot line takes its own row, is cut to 90 characters and is indented at the
            ' description column.
            If NumerosSerie2 <> "" Then
                Cory += cf.GetHeight(ev.Graphics) + 1
                ev.Graphics.DrawString(Strings.Left(NumerosSerie2, 90), cf, Brushes.Black, Plt_Opciones(35), Cory)
                ' A lot line takes a page row, so it counts against MaxItems like an item, and so
                ' does the serial line drawn below.
                ItemsActuales += 1
            End If
            ' Serial numbers print only when both Serfact and PREPARAsERIAL are off. Each "#" in
            ' column 10 becomes two spaces, so "A1#B2" prints as "A1  B2".
            If Not Serfact And PREPARAsERIAL = False Then
                If Trim(Objtt(10, ItemsImpresos).Value) <> Nothing Then
                    Cory += cf.GetHeight(ev.Graphics) + 1
                    ev.Graphics.DrawString("S/N: " + Replace(Objtt(10, ItemsImpresos).Value, "#", "  "), cf, Brushes.Black, Plt_Opciones(35), Cory)
                    ItemsActuales += 1
                End If
            End If
            ' Each pass moves to the next row index, uses one page slot and moves down one line
            ' plus 1 unit.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += cf.GetHeight(ev.Graphics) + 1
        Loop
        ' A non-empty coupon text is drawn after the rows on every page, including continued
        ' pages, cut to 90 characters.
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), cf, Brushes.Black, Plt_Opciones(35), Cory)
            Cory += cf.GetHeight(ev.Graphics) + 1
        End If
        ' The totals, notes and barcode are drawn only on the page where the item index has
        ' passed MaximoTotal. Every earlier page takes the Else branch and asks for another page.
        If ItemsImpresos > MaximoTotal Then
            ' The slots not used on this page are skipped as blank lines, so the totals start at
            ' the same height on every document. For example, MaxItems 20 with 12 slots used skips
            ' 8 lines. Max keeps this at zero when lot or serial lines have pushed the count past
            ' MaxItems.
            Cory += Max(0, MaxItems - ItemsActuales) * cf.GetHeight(ev.Graphics)
            cf = New Font("Arial", 8, FontStyle.Regular)
            ' Cuadro now marks the top of the footer box. Xfinal1 will hold the y below the
            ' totals, Yfinal1 where the notes begin, and AnchoY1 the notes width, which defaults
            ' to 800.
            Cuadro = Cory - 1
            Dim Xfinal1 As Integer = 0
            Dim Yfinal1 As Integer = Cory
            Dim AnchoY1 As Integer = 800
            '---------------------------------------------Imprimo_Despues_De_Items
            If Plt_Opciones(4) = 1 Then
                ' After the loop ItemsImpresos equals MaximoTotal + 1, because rows are counted
                ' from 0. Description-only rows are included in the count.
                ev.Graphics.DrawString("Total Items " + CStr(ItemsImpresos), cf, Brushes.Black, Plt_Opciones(24), Cory)
            End If

            ' Option 55 controls the whole totals block. The left area ends 50 units before the
            ' totals labels. For example, option 54 = 500 gives a width of 450.
            If Plt_Opciones(55) = 1 Then
                Dim anchodirec As Integer = Plt_Opciones(54) - 50
                Dim anchodirec1 As Integer = anchodirec
                Dim PosX As Integer = CorX
                If Plt_Opciones(1) = 1 Then
                    Cory += cf.GetHeight(ev.Graphics)
                    Dim rClientenotasIzq As New Rectangle(Plt_Opciones(24), Cory, anchodirec, 50)
                    cf = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(String.Concat("Forma de Pago/Cobro: ", MontosPagos1.ToString), cf, Brushes.Black, rClientenotasIzq, objformato)
                End If

                Cory += cf.GetHeight(ev.Graphics)
                ' AltodirF follows the left column, which holds the third-party and withholding
                ' texts. Cory separately follows the totals labels at option 54 and the
                ' right-aligned amounts at option 25.
                Dim AltodirF As Integer = Cory
                ' The third-party block explains the "(**)" marker and names the third party with
                ' their ID. It then adds the message nmensajeterceros. All of these are centred in
                ' 6-point text.
                If MontoApagaraTerceros > 0 Then
                    cf = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                    Dim TextoP As String = "(**)  Venta por cuenta de Terceros"
                    Dim rClientedireccion1 As New Rectangle(Plt_Opciones(24), AltodirF, anchodirec, AltodirF)
                    cf = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(TextoP, cf, Brushes.Black, rClientedireccion1, objformato)
                    AltodirF += cf.GetHeight(ev.Graphics)
                    cf = New Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                    rClientedireccion1 = New Rectangle(Plt_Opciones(24), AltodirF, anchodirec, AltodirF + cf.GetHeight(ev.Graphics))
                    cf = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(String.Concat(ClienteSTR.ToString(), ": ", clintiTercerosSTR.ToString(), " - ", IDpais.ToString(), ": ", ciiTercerosStr.ToString()), cf, Brushes.Black, rClientedireccion1, objformato)
                    AltodirF += cf.GetHeight(ev.Graphics) * 2
                    cf = New Font("Arial", 6, FontStyle.Regular)
                    rClientedireccion1 = New Rectangle(Plt_Opciones(24), AltodirF, anchodirec, AltodirF + cf.GetHeight(ev.Graphics))
                    cf = New Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(nmensajeterceros, cf, Brushes.Black, rClientedireccion1, objformato)
                    AltodirF += cf.GetHeight(ev.Graphics) * 2
                End If
                ' The two withholding lines are spaced by a fixed 18 units rather than by the font
                ' height.
                If RetIva > 0 Then
                    ev.Graphics.DrawString("Retención " + IVApais.ToString + " " + (Mone.ToString + "   " + My_Formati(RetIva, DecTot, 1)), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), AltodirF)
                    AltodirF += 18
                End If
                If RetIslr > 0 Then
                    ev.Graphics.DrawString("Retención ISLR " + (Mone.ToString + "   " + My_Formati(RetIslr, DecTot, 1)), New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), AltodirF)
                    AltodirF += 18
                End If
                cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Sub Total ", cf, Brushes.Black, Plt_Opciones(54), Cory)
                cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), "#,##0.00"), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                Cory += cf.GetHeight(ev.Graphics)
                If Tot_Desc1 > 0 Then
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", cf, Brushes.Black, Plt_Opciones(54), Cory)
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), "#,##0.00"), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                    Cory += cf.GetHeight(ev.Graphics)
                End If
                If Tot_Recargo1 > 0 Then
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", cf, Brushes.Black, Plt_Opciones(54), Cory)
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), "#,##0.00"), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                    Cory += cf.GetHeight(ev.Graphics)
                End If

                ' The foreign currency totals are drawn in the left column starting from the
                ' current y, 15 units apart. Cory does not move, so the totals labels on the right
                ' share those rows.
                If Plt_Opciones(59) > 0 Then
                    If MonedaSe.ToString = Mone.ToString Then
                        Dim CoryDOLAR As Integer = Cory
                        Dim cfDOLAR As New Font("Arial", 7, FontStyle.Regular)
                        If Plt_Opciones(12) = 1 And Monex1.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " + Monex1.ToString + " " + My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), MontoApagar1, Monex1.ToString), DecTot, 1), cfDOLAR, Brushes.Black, Plt_Opciones(24), CoryDOLAR)
                            CoryDOLAR += 15
                        End If
                        If Plt_Opciones(13) = 1 And Monex2.ToString <> "" Then
                            ev.Graphics.DrawString("Total en " + Monex2.ToString + " " + My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), MontoApagar1, Monex2.ToString), DecTot, 1), cfDOLAR, Brushes.Black, Plt_Opciones(24), CoryDOLAR)
                        End If
                    End If
                End If
                ' The exempt line and the first rate pair are always drawn. The second and third
                ' rate pairs, and the DevTaxNameSTR(4) line, appear only when the value they show
                ' is positive.
                cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Total Exento ", cf, Brushes.Black, Plt_Opciones(54), Cory)
                cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                Cory += cf.GetHeight(ev.Graphics)
                cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Base Imponible al " & Iva1 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                Cory += cf.GetHeight(ev.Graphics)
                cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                Cory += cf.GetHeight(ev.Graphics)
                If B2 > 0 Then
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & Iva2 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                    Cory += cf.GetHeight(ev.Graphics)
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                    Cory += cf.GetHeight(ev.Graphics)
                End If
                If B3 > 0 Then
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & Iva3 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                    Cory += cf.GetHeight(ev.Graphics)
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                    Cory += cf.GetHeight(ev.Graphics)
                End If
                If B4 > 0 Then
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(DevTaxNameSTR(4), cf, Brushes.Black, Plt_Opciones(54), Cory)
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                    Cory += cf.GetHeight(ev.Graphics)
                End If

                ' With third-party sales the first TOTAL leaves out both the third-party amount
                ' and the DevCalculoTotalIGTF result. For example, 1000 - 200 - 30 = 770. A rule
                ' drawn 4 units above the next line separates the third-party breakdown and its
                ' own TOTAL.
                If MontoApagaraTerceros > 0 Then
                    ev.Graphics.DrawString("TOTAL " + MonedaSe.ToString, cf, Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1 - MontoApagaraTerceros - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                    Cory += cf.GetHeight(ev.Graphics) + 2
                    ev.Graphics.DrawLine(Pens.Black, Plt_Opciones(54), Cory - 4, Plt_Opciones(25), Cory - 4)
                    ev.Graphics.DrawString("TOTALES POR CUENTA DE TERCEROS", cf, Brushes.Black, Plt_Opciones(54), Cory)
                    Cory += cf.GetHeight(ev.Graphics)
                    If Bet > 0 Then
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Total Exento ", cf, Brushes.Black, Plt_Opciones(54), Cory)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Bet, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                        Cory += cf.GetHeight(ev.Graphics)
                    End If
                    If B1t > 0 Then
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva1 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1t, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                        Cory += cf.GetHeight(ev.Graphics)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva1 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1t, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                        Cory += cf.GetHeight(ev.Graphics)
                    End If
                    If B2t > 0 Then
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva2 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2t, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                        Cory += cf.GetHeight(ev.Graphics)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva2 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2t, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                        Cory += cf.GetHeight(ev.Graphics)
                    End If
                    If B3t > 0 Then
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & Iva3 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3t, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                        Cory += cf.GetHeight(ev.Graphics)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(IVApais.ToString & " " & Iva3 & " %", cf, Brushes.Black, Plt_Opciones(54), Cory)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3t, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                        Cory += cf.GetHeight(ev.Graphics)
                    End If
                    If B4t > 0 Then
                        cf = New Font("Arial", 8, FontStyle.Regular)
                        ev.Graphics.DrawString(DevTaxNameSTR(4), cf, Brushes.Black, Plt_Opciones(54), Cory)
                        cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4t, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                        Cory += cf.GetHeight(ev.Graphics)
                    End If
                    ev.Graphics.DrawString("TOTAL " + MonedaSe.ToString, cf, Brushes.Black, Plt_Opciones(54), Cory)
                    ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagaraTerceros, MonedaSe.ToString), "#,##0.00"), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                    Cory += cf.GetHeight(ev.Graphics)
                End If

                ev.Graphics.DrawString("TOTAL Operación " + MonedaSe.ToString, cf, Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1 - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), "#,##0.00"), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                Cory += cf.GetHeight(ev.Graphics)


                ' The IGTF line is drawn only when MyCodeCountry is 862 and the issuer is flagged
                ' IsAgenteRetIva. It shows the base LocalTaxIGTF in the label and the computed
                ' amount at the right.
                If MyCodeCountry = 862 And IsAgenteRetIva = True Then
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("IGTF Percibido 03% Sobre: " + My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(54), Cory)
                    cf = New Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), DecTot, 1), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                    Cory += cf.GetHeight(ev.Graphics)
                End If

                ' The amount due uses a font 3 points larger than the other totals.
                cf = New Font("Arial", Plt_Opciones(53) + 3, FontStyle.Regular)
                ev.Graphics.DrawString("TOTAL A Pagar " + MonedaSe.ToString, cf, Brushes.Black, Plt_Opciones(54), Cory)
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), "#,##0.00"), cf, Brushes.Black, Plt_Opciones(25), Cory, Sf)
                Cory += cf.GetHeight(ev.Graphics)
                ' Xfinal1 keeps the y below the totals. Option 60 then adds blank lines before the
                ' notes. With MaxItems below 15, the notes move to the left column at AltodirF,
                ' beside the totals, and use the narrower left width.
                Xfinal1 = Cory
                Cory += cf.GetHeight(ev.Graphics) * Plt_Opciones(60)
                Yfinal1 = Cory
                If MaxItems < 15 Then
                    AnchoY1 = Plt_Opciones(54) - 50
                    Yfinal1 = AltodirF
                End If
                Dim rClientenotas As New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
                ' Each note line moves down one line of the current font, then draws centred 7- or
                ' 8-point text in a rectangle starting at option 24.
                Dim NotasFactura As String = DevolverLeyendaformlIbreVzla()
                If NotasFactura <> "" Then
                    Yfinal1 += cf.GetHeight(ev.Graphics)
                    rClientenotas = New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
                    cf = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(NotasFactura, cf, Brushes.Black, rClientenotas, objformato)
                End If
                If Plt_Opciones(56) = 1 Then
                    Yfinal1 += cf.GetHeight(ev.Graphics)
                    rClientenotas = New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
                    cf = New Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), cf, Brushes.Black, rClientenotas, objformato)
                End If
                If Plt_Opciones(2) = 1 Then
                    Yfinal1 += cf.GetHeight(ev.Graphics)
                    rClientenotas = New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
                    cf = New Font("Arial", 8, FontStyle.Regular)
                    ' The amount in words is built from the converted total, formatted by
                    ' My_Formati and passed to Num2Text.
                    ev.Graphics.DrawString("Son " + MonedaSe.ToString + " " + Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), DecTot, 0)), cf, Brushes.Black, rClientenotas, objformato)
                End If

                If Plt_Opciones(57) = 1 Then
                    Yfinal1 += cf.GetHeight(ev.Graphics) * 2
                    cf = New Font("Arial", 7, FontStyle.Regular)
                    rClientenotas = New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", cf, Brushes.Black, rClientenotas, objformato)
                End If

                ' The footer box spans from Cuadro to Cory. Notes placed beside the totals are
                ' inside it; notes drawn lower are not.
                If Plt_Opciones(58) = 1 Then ev.Graphics.DrawRectangle(Pens.Black, CorX - 2, Cuadro, ev.MarginBounds.Width + 140, Cory - Cuadro)
            End If

            ' Once the notes have passed below the totals, the text can use the full 800 width
            ' again. The check is repeated before each message because every message moves Yfinal1
            ' down by two lines.
            If Yfinal1 > Xfinal1 And AnchoY1 < 800 Then AnchoY1 = 800
            Dim rClientedevol12 As New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
            ' Each of the following messages is drawn only when non-empty, two lines below the
            ' previous one, centred in 7-point text.
            If FisMsgDynamic.ToString <> Nothing Then
                Yfinal1 += cf.GetHeight(ev.Graphics) * 2
                cf = New Font("Arial", 7, FontStyle.Regular)
                rClientedevol12 = New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(FisMsgDynamic.ToString, cf, Brushes.Black, rClientedevol12, objformato)
            End If
            If Yfinal1 > Xfinal1 And AnchoY1 < 800 Then AnchoY1 = 800
            If Yfinal1 > Xfinal1 And AnchoY1 < 800 Then AnchoY1 = 800
            If Cuufe1 <> "" Then
                Yfinal1 += cf.GetHeight(ev.Graphics) * 2
                cf = New Font("Arial", 7, FontStyle.Regular)
                rClientedevol12 = New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(Cuufe1, cf, Brushes.Black, rClientedevol12, objformato)
            End If
            If Yfinal1 > Xfinal1 And AnchoY1 < 800 Then AnchoY1 = 800
            If mensajeNuevo1.ToString <> "" Then
                Yfinal1 += cf.GetHeight(ev.Graphics) * 2
                cf = New Font("Arial", 7, FontStyle.Regular)
                rClientedevol12 = New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(mensajeNuevo1.ToString, cf, Brushes.Black, rClientedevol12, objformato)
            End If
            If Yfinal1 > Xfinal1 And AnchoY1 < 800 Then AnchoY1 = 800
            If MensajeEnFacturayNotas.ToString <> Nothing Then
                Yfinal1 += cf.GetHeight(ev.Graphics) * 2
                cf = New Font("Arial", 7, FontStyle.Regular)
                rClientedevol12 = New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(MensajeEnFacturayNotas.ToString, cf, Brushes.Black, rClientedevol12, objformato)
            End If
            If Yfinal1 > Xfinal1 And AnchoY1 < 800 Then AnchoY1 = 800
            If MensajeINAlldocs.ToString <> Nothing Then
                Yfinal1 += cf.GetHeight(ev.Graphics) * 2
                cf = New Font("Arial", 7, FontStyle.Regular)
                rClientedevol12 = New Rectangle(Plt_Opciones(24), Yfinal1, AnchoY1, Yfinal1 + cf.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(MensajeINAlldocs.ToString, cf, Brushes.Black, rClientedevol12, objformato)
            End If
            ' The barcode of PedNum1 is 100 by 50 and centred. For example, a margin width of 700
            ' gives (700 + 60) / 2 - 50 = 330 from CorX. Any exception while building or drawing
            ' it is ignored and the page prints without a barcode.
            If Plt_Opciones(16) = 1 Then
                Try
                    Yfinal1 += cf.GetHeight(ev.Graphics) * 2
                    Dim SizeW As Int16 = 100
                    Dim SizeH As Int16 = 50
                    Dim PosX As Integer = CInt(((ev.MarginBounds.Width) + 60) / 2 - SizeW / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(PedNum1, False), CorX + PosX, Yfinal1, SizeW, SizeH)
                Catch ex As Exception

                End Try
            End If
            ' Resetting the counters and position lets the next print job start from row 0 at the
            ' top. HasMorePages = False ends the job.
            Cory = Yfinal1
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ev.HasMorePages = False
        Else
            ' On a continued page only the slot count and y are reset. ItemsImpresos keeps its
            ' value, so the next PrintPage call resumes at the next row. The optional note reports
            ' how many rows have printed so far.
            If Plt_Opciones(4) = 1 Then
                Cory += cf.GetHeight(ev.Graphics)
                ev.Graphics.DrawString("Items Impresos " + CStr(ItemsImpresos) + ",  Continua en la siguiente página ", New Font("Arial", 8, FontStyle.Regular), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ItemsActuales = 0
            Cory = 0
            ev.HasMorePages = True
        End If
    End Sub

End Class
