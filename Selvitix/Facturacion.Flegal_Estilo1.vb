' Draws one page of a sales document onto a PrintPageEventArgs. Each page gets a header with the
' document number and customer data, then a grid of item rows. The last page also gets two
' side-by-side totals blocks, legends, messages and an optional barcode. Flegal_Estilo1 runs once
' per page and resumes from class-level state: ItemsImpresos is the next item row across pages,
' ItemsActuales counts lines used on the current page against MaxItems, and Cory is the running
' vertical position. Positions, font sizes and on/off switches come mainly from the numbered
' Plt_Opciones array. Once the rows pass MaximoTotal it prints the closing sections, clears the
' counters and sets HasMorePages to False; otherwise it asks for another page.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.Math
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient

Partial Public Class Facturacion


#Region "Impresiones"

#Region "Estilo 1"
    ''' <summary>
    ''' Page handler with no return value. Each call redraws the header from scratch, so the header
    ''' repeats on every page. The item grid continues from ItemsImpresos, which must be 0 before
    ''' the first page. MaximoTotal is the last item row index to print, inclusive, and MaxItems is
    ''' the line budget for one page.
    ''' </summary>
    Private Sub Flegal_Estilo1(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' Holds Far alignment (set below), so text drawn with it at a point is right-aligned and
        ' ends at that x.
        Dim FormatoCentro As New System.Drawing.StringFormat()
        Dim FontItemsGrande As New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' Near alignment with NoClip, used where text is laid into a rectangle (address, payment
        ' text, legends and messages) so it wraps inside the box.
        Dim FormatoCentRab As New System.Drawing.StringFormat(StringFormatFlags.NoClip)
        FormatoCentRab.Alignment = StringAlignment.Near
        ' Labels use this right alignment at a fixed x, and their values are drawn left-aligned a
        ' few units further right, so label and value meet at one column edge.
        FormatoCentro.Alignment = StringAlignment.Far
        ' Item line height, stored as an Integer, so the font height is converted to a whole
        ' number before being used as the row step.
        Dim lineasacumula As Integer
        ' Saves the y where the header box starts, for the optional border around the header.
        Dim cypublicario As Integer
        Dim sf, sff, sfn, sfDocAfecta, sRelacionado As String
        Dim Formaf As String
        Dim lblContrario As String
        Dim T_Lecha As Integer
        Dim ancF As Integer
        Dim rec As Rectangle
        Dim checkitemfp As Boolean
        Dim TopeItems As Single
        Dim figura As String
        Dim imprimeCantidad As Boolean
        Dim l_dfrecuencia As String
        Dim desc_aumentado As String
        Dim debodecirversiondemo As String
        Dim lnr As String
        Dim cprecio, MontoDscItemPrd, ltotal_item_tmp As Double
        Dim porcentajeItem, totdescuentoItem As Double
        Dim FmtPorcentaje As String
        Dim IvaXitem As Double
        Dim lsenImp As String
        Dim ITem As String
        Dim BlockPrint As Integer
        Dim L_Lciny As Integer
        Dim lineasmax As Integer
        Dim lel As Integer
        Dim r As Rectangle
        Dim lfac As String
        Dim lren As Integer
        Dim l_difrecuencia, lte, L_Resta, lelf, lrenyaxx, lrenyxx, Lrenyy As Single
        Dim midivisa As String
        Dim segundadivisa As Double
        Dim rLeyenda As Rectangle
        Dim st1 As String
        Dim rMensaje As Rectangle
        ' The starting y is Plt_Opciones(17) steps of 20 units, so a value of 3 starts the page at
        ' 60.
        Cory = Plt_Opciones(17) * 20
        ' The left edge sits 70 units left of the printer's left margin; the header-box and totals
        ' borders start 2 units left of it.
        CorX = ev.MarginBounds.Left - 70
        ' TituloFactura draws the top title area and returns the y below it, which becomes the
        ' running cursor.
        Cory = TituloFactura(ev, Plt_Opciones(3), Cory, CorX, Val(Plt_Opciones(9)), Val(Plt_Opciones(40)), Val(Plt_Opciones(41)), Val(Plt_Opciones(44)))
        ' Two units below the title is where the header box border begins if Plt_Opciones(58) is
        ' 1.
        cypublicario = Cory + 2
        ' The serial line and the following row steps are measured with a 10 pt bold font.
        FontItemsGrande = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
        '///impresion de serie del almacén
        If Plt_Opciones(0) = 1 Then
            ' The series line takes one row only when it is printed; the following increment
            ' always reserves a further row.
            Cory += FontItemsGrande.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Serie " & NserieLocal.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(23), Cory, FormatoCentro)
        End If
        '///end impresion de serie del almacén
        Cory += FontItemsGrande.GetHeight(ev.Graphics)
        ' The optional text from Plt_Datos(1) follows the document name only when Plt_Opciones(11)
        ' is 1.
        sf = ""
        If Plt_Opciones(11) = 1 Then
            sf = Plt_Datos(1)
        End If
        ' Initial values, overwritten by the If below in every branch.
        sff = ModMain.DocSTR.ToString & " "
        sfn = ModMain.NFacturaGeneral
        ' EtipoDoc picks the title and number source: 1 uses the credit note number, 2 the debit
        ' note number, any other value the general number under the DocSTR name.
        If EtipoDoc = 1 Then
            sff = "Nota de Crédito " & sf
            sfn = ModMain.NCreditoGeneral
        ElseIf EtipoDoc = 2 Then
            sff = "Nota de Débito " & sf
            sfn = ModMain.NDebitogeneral
        Else
            sff = ModMain.DocSTR.ToString & " " & sf
            sfn = ModMain.NFacturaGeneral
        End If
        ' Zero-pads the document number to Plt_Opciones(19) digits: with 8 and a number of 125 the
        ' text becomes 00000125. Non-numeric numbers and a setting of 0 leave the text as is.
        If Plt_Opciones(19) > 0 And IsNumeric(sfn) Then
            Formaf = Format(Val(sfn), StrDup(CInt(Plt_Opciones(19)), "0"))
            sfn = Formaf
        End If
        ' The linked document number gets the same zero padding so both numbers appear in the same
        ' width on notes.
        sfDocAfecta = NdocAfectado1.ToString
        If Plt_Opciones(19) > 0 And IsNumeric(sfDocAfecta) Then
            Formaf = Format(Val(sfDocAfecta), StrDup(CInt(Plt_Opciones(19)), "0"))
            sfDocAfecta = Formaf
        End If
        sRelacionado = ""
        ' With UsingDigInvoice on and a control number present, the number is appended to the
        ' title line, and a gray italic note naming ImpFact is drawn one row above it.
        If ModMain.UsingDigInvoice And ModMain.NControlft <> "" Then
            sRelacionado = "    Nro. Control: " & ModMain.NControlft
            lblContrario = "Documento procesado mediante " & ModMain.ImpFact.ToString
            ' The note's y is one 10 pt row above the current cursor, so it lands in the row
            ' reserved before the title without moving the cursor.
            T_Lecha = Cory - FontItemsGrande.GetHeight(ev.Graphics)
            FontItemsGrande = New System.Drawing.Font("Arial", 8, FontStyle.Italic)
            ev.Graphics.DrawString(lblContrario, FontItemsGrande, Brushes.Gray, Plt_Opciones(23), T_Lecha, FormatoCentro)
        End If
        ' The document title and number are drawn at 12 pt bold, right-aligned at
        ' Plt_Opciones(23).
        FontItemsGrande = New System.Drawing.Font("Arial", 12, FontStyle.Bold)
        If Plt_Opciones(8) = 1 Then
            ev.Graphics.DrawString(sff & sfn & sRelacionado, FontItemsGrande, Brushes.Black, Plt_Opciones(23), Cory, FormatoCentro)
        End If
        ' The cursor advances past the title row even when Plt_Opciones(8) hides the title, so the
        ' space stays reserved.
        Cory += FontItemsGrande.GetHeight(ev.Graphics) + 5
        ' From here on, header text sizes follow Plt_Opciones(47).
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString("Fecha: " & FechaEmite1.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(23), Cory, FormatoCentro)
        Cory += FontItemsGrande.GetHeight(ev.Graphics)
        ' Documents with EtipoDoc 0 show the payment condition, with the due date when Cond_pago1
        ' is True. Credit and debit notes instead state which document they are linked to and that
        ' document's date.
        If EtipoDoc = 0 Then
            If Cond_pago1 = True Then
                ev.Graphics.DrawString("Condición de Pago: CREDITO" & ",   Vence: " & FechaVence1.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(23), Cory, FormatoCentro)
            Else
                ev.Graphics.DrawString("Condición de Pago: CONTADO", FontItemsGrande, Brushes.Black, Plt_Opciones(23), Cory, FormatoCentro)
            End If
        Else
            ev.Graphics.DrawString(sff & " Vinculada a la " & ModMain.DocSTR.ToString & " " & sfDocAfecta & ", de Fecha: " & FechaAfecta1.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(23), Cory, FormatoCentro)
        End If
        Cory += FontItemsGrande.GetHeight(ev.Graphics)
        ' The order number row is drawn, and takes vertical space, only when Plt_Opciones(61) is
        ' 1.
        If Plt_Opciones(61) = 1 Then
            ev.Graphics.DrawString("Pedido Nro. " & PedNum1, FontItemsGrande, Brushes.Black, Plt_Opciones(23), Cory, FormatoCentro)
            Cory += FontItemsGrande.GetHeight(ev.Graphics)
        End If
        ' The customer rows use two columns: a right-aligned regular label ending at
        ' Plt_Opciones(22)+80 and a bold value starting at +85.
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString(ModMain.ClienteSTR.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(22) + 80, Cory, FormatoCentro)
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ev.Graphics.DrawString(Clinti1.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(22) + 85, Cory)
        Cory += FontItemsGrande.GetHeight(ev.Graphics) + 2
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47) + 2, FontStyle.Regular)
        ' The tax-ID row is drawn 2 pt larger than the other customer rows.
        ev.Graphics.DrawString(ModMain.IDpais.ToString & ":", FontItemsGrande, Brushes.Black, Plt_Opciones(22) + 80, Cory, FormatoCentro)
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47) + 2, FontStyle.Bold)
        ev.Graphics.DrawString(Cii1.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(22) + 85, Cory)
        ' ancF is the x offset of the second label column on the next rows. It starts at 280 and
        ' moves to 560 once the phone is printed, so the seller label does not collide with it.
        ancF = 280
        If Tili1.ToString <> vbNullString Then
            FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Telefono:", FontItemsGrande, Brushes.Black, Plt_Opciones(22) + ancF, Cory, FormatoCentro)
            FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ' Phone, email and transport are cut to fixed lengths (30, 30 and 50 characters) so
            ' they stay within their column.
            ev.Graphics.DrawString(Strings.Left(Tili1.ToString, 30), FontItemsGrande, Brushes.Black, Plt_Opciones(22) + (ancF + 5), Cory)
            ancF = 560
        End If
        Cory += FontItemsGrande.GetHeight(ev.Graphics) + 1
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString("Email:", FontItemsGrande, Brushes.Black, Plt_Opciones(22) + 80, Cory, FormatoCentro)
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ev.Graphics.DrawString(Strings.Left(Icorreo1.ToString, 30), FontItemsGrande, Brushes.Black, Plt_Opciones(22) + 85, Cory)
        ' The seller appears only when a name exists and Plt_Opciones(5) is 1, at ancF: beside the
        ' email when there is no phone, or in a third column when there is one.
        If vendedor1.ToString <> vbNullString And Plt_Opciones(5) = 1 Then
            FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular)
            ev.Graphics.DrawString("Vendedor:", FontItemsGrande, Brushes.Black, Plt_Opciones(22) + ancF, Cory, FormatoCentro)
            FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
            ev.Graphics.DrawString(Strings.Left(vendedor1.ToString, 25), FontItemsGrande, Brushes.Black, Plt_Opciones(22) + (ancF + 5), Cory)
        End If
        Cory += FontItemsGrande.GetHeight(ev.Graphics)
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular)
        ev.Graphics.DrawString("Dirección:", FontItemsGrande, Brushes.Black, Plt_Opciones(22) + 80, Cory, FormatoCentro)
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
        ' The address box starts at the value column and runs to Plt_Opciones(23) less 5 units.
        ' Its height is twice the font size setting, so long addresses wrap to a second line
        ' inside it.
        rec = New Rectangle(Plt_Opciones(22) + 85, Cory, Val(Plt_Opciones(23)) - Val(Plt_Opciones(22) + 90), Val(Plt_Opciones(47)) * 2)
        ev.Graphics.DrawString(Diri1.ToString, New Font("Arial", Plt_Opciones(47)), Brushes.Black, rec, FormatoCentRab)
        ' The cursor moves down by the font size number itself rather than by the measured font
        ' height.
        Cory += Val(Plt_Opciones(47))

        ' checkitemfp records whether the optional row block below has already moved the cursor,
        ' so the transport row can share that row.
        checkitemfp = False
        ancF = 80
        ' When Plt_Opciones(6) is 1 a row is opened. Package count is shown only on EtipoDoc 0
        ' documents and pushes the transport label right to ancF 230.
        If Plt_Opciones(6) = 1 Then
            Cory += FontItemsGrande.GetHeight(ev.Graphics)
            checkitemfp = True
            If CajasBulticos1.ToString <> "" And EtipoDoc = 0 Then
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Bultos:", FontItemsGrande, Brushes.Black, Plt_Opciones(22) + ancF, Cory, FormatoCentro)
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
                ev.Graphics.DrawString(CajasBulticos1.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(22) + (ancF + 5), Cory)
                ancF = 230
            End If
        End If
        ' Without the package row, the transport row gets a fixed 20-unit step instead.
        If Plt_Opciones(7) = 1 Then
            If Not checkitemfp Then
                Cory += 20
            End If
            If Transportes1.ToString <> vbNullString Then
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Regular)
                ev.Graphics.DrawString("Transporte: ", FontItemsGrande, Brushes.Black, Plt_Opciones(22) + ancF, Cory, FormatoCentro)
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(47), FontStyle.Bold)
                ev.Graphics.DrawString(Strings.Left(Transportes1.ToString, 50), FontItemsGrande, Brushes.Black, Plt_Opciones(22) + (ancF + 5), Cory)
            End If
        End If
        Cory += FontItemsGrande.GetHeight(ev.Graphics)
        ' The optional gray border wraps the whole header, from cypublicario down to the current
        ' cursor and across to Plt_Opciones(23).
        If Plt_Opciones(58) = 1 Then
            RecatnguloBorder(ev, Color.Gray, 2, CorX - 2, cypublicario, Plt_Opciones(23), Cory - cypublicario, 5, 5, 15)
        End If
        ' Plt_Opciones(18) sets how many blank rows separate the header from the item grid.
        Cory += FontItemsGrande.GetHeight(ev.Graphics) * Plt_Opciones(18)
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(48) + 2, FontStyle.Bold)
        ' Column headings are printed only when Plt_Opciones(69) is 0; otherwise the items start
        ' straight at the cursor with no heading row.
        If Plt_Opciones(69) = 0 Then
            ev.Graphics.DrawString("Cantidad", FontItemsGrande, Brushes.Black, Plt_Opciones(33), Cory, FormatoCentro)
            If Plt_Opciones(27) = 1 Then
                ev.Graphics.DrawString("Código", FontItemsGrande, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            ev.Graphics.DrawString("Descripción", FontItemsGrande, Brushes.Black, Plt_Opciones(35), Cory)
            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(ModMain.GarantiaCampo.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(36), Cory)
            End If
            If Plt_Opciones(30) = 1 Then
                ' Numeric columns (prices, discount, subtotal, tax) use right-aligned headings so
                ' they line up with the right-aligned values drawn under them.
                ev.Graphics.DrawString("Precio " & MonedaSe.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(37), Cory, FormatoCentro)
            End If
            If Plt_Opciones(50) = 1 Then
                ev.Graphics.DrawString("Dcto", FontItemsGrande, Brushes.Black, Plt_Opciones(51), Cory, FormatoCentro)
            End If
            ' The two extra price columns, in Monex1 and Monex2, exist only when the document
            ' currency equals Mone. The same test gates their values in the item loop.
            If MonedaSe.ToString = ModMain.Mone.ToString Then
                If Plt_Opciones(12) = 1 Then
                    ev.Graphics.DrawString("Precio " & ModMain.Monex1.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(14), Cory, FormatoCentro)
                End If
                If Plt_Opciones(13) = 1 Then
                    ev.Graphics.DrawString("Precio " & ModMain.Monex2.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(15), Cory, FormatoCentro)
                End If
            End If
            If Plt_Opciones(31) = 1 Then
                ev.Graphics.DrawString("Sub Total " & MonedaSe.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(38), Cory, FormatoCentro)
            End If
            If Plt_Opciones(32) = 1 Then
                ev.Graphics.DrawString(ModMain.IVApais.ToString, FontItemsGrande, Brushes.Black, Plt_Opciones(39), Cory, FormatoCentro)
            End If
            Cory += FontItemsGrande.GetHeight(ev.Graphics)
        End If
        ' TopeItems marks the top of the item area for the border drawn around it on the last
        ' page.
        TopeItems = Cory
        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Regular)
        lineasacumula = FontItemsGrande.GetHeight(ev.Graphics)
        ' ItemsActuales counts printed lines, not items, so extra description, lot and serial
        ' lines use up the page budget. The "= 0" term makes each page print at least one row even
        ' if MaxItems is 0. The limit is checked only before each item, so one item's extra lines
        ' can run past MaxItems.
        While ItemsActuales < MaxItems OrElse ItemsActuales = 0
            ' Rows are read from index ItemsImpresos, so rows 0 through MaximoTotal are printed in
            ' total; leaving here with the counter past MaximoTotal is what marks the final page
            ' below.
            If ItemsImpresos > MaximoTotal Then
                Exit While
            End If
            figura = ""
            ' Rows flagged 1 in column 27 get the "(**) " prefix, but only when there is a
            ' third-party amount. The same marker opens the third-party legend printed under the
            ' grid.
            If MontoApagaraTerceros > 0 Then
                If Val(Objtt(27, ItemsImpresos).Value) = 1 Then
                    figura = "(**) "
                End If
            End If
            imprimeCantidad = False
            ' Rows with a quantity of 0 or less print only their text lines; code, prices,
            ' discount, subtotal and tax are all skipped for them.
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                l_dfrecuencia = ""
                ' With Plt_Opciones(49) on, the quantity is followed by the text in column 6, or
                ' by column 22 when column 23 is greater than 1.
                If Plt_Opciones(49) = 1 Then
                    l_dfrecuencia = "  " & Objtt(6, ItemsImpresos).Value
                    If Val(Objtt(23, ItemsImpresos).Value) > 1 Then
                        l_dfrecuencia = "  " & Objtt(22, ItemsImpresos).Value
                    End If
                End If
                imprimeCantidad = True
                ev.Graphics.DrawString(Objtt(0, ItemsImpresos).Value & l_dfrecuencia, FontItemsGrande, Brushes.Black, Plt_Opciones(33), Cory, FormatoCentro)
            End If
            If Plt_Opciones(27) = 1 And imprimeCantidad Then
                ev.Graphics.DrawString(Strings.Left(Objtt(1, ItemsImpresos).Value, 15), FontItemsGrande, Brushes.Black, Plt_Opciones(34), Cory)
            End If
            desc_aumentado = ""
            ' The lot line (columns 18 and 19 joined by a dash) is built only when
            ' Plt_Opciones(10) is 1 and both parts are non-empty; it is printed below the
            ' description.
            If Plt_Opciones(10) = 1 Then
                If CStr(Objtt(18, ItemsImpresos).Value) <> "" And CStr(Objtt(19, ItemsImpresos).Value) <> "" Then
                    desc_aumentado = "Lote # " & Objtt(18, ItemsImpresos).Value & "-" & Objtt(19, ItemsImpresos).Value
                End If
            End If
            debodecirversiondemo = ""
            ' Unless Ltrue is True or LdemoX equals 2, each description is prefixed with the demo
            ' label.
            If Not ModMain.Ltrue Then
                If ModMain.LdemoX <> 2 Then
                    debodecirversiondemo = "VERSIÓN DEMOSTRATIVA "
                End If
            End If
            lnr = figura & debodecirversiondemo & Objtt(2, ItemsImpresos).Value
            ' The description is cut to Plt_Opciones(42) characters. Exact "total" and "TOTAL"
            ' become "t*tal" and "T*TAL"; mixed-case forms such as "Total" are left unchanged.
            ev.Graphics.DrawString(Strings.Left(lnr.Replace("total", "t*tal").Replace("TOTAL", "T*TAL"), Plt_Opciones(42)), FontItemsGrande, Brushes.Black, Plt_Opciones(35), Cory)
            If Plt_Opciones(29) = 1 Then
                ev.Graphics.DrawString(Objtt(7, ItemsImpresos).Value, FontItemsGrande, Brushes.Black, Plt_Opciones(36), Cory)
            End If
            If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                ' MontoDscItemPrd starts as the unit price and feeds the extra currency columns.
                ' It becomes the discounted price only when the discount column is printed, and
                ' ltotal_item_tmp likewise starts from column 4 as stored.
                cprecio = CDbl(Objtt(3, ItemsImpresos).Value)
                MontoDscItemPrd = cprecio
                ltotal_item_tmp = CDbl(Objtt(4, ItemsImpresos).Value)
                If Plt_Opciones(30) = 1 Then
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, cprecio, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, Plt_Opciones(37), Cory, FormatoCentro)
                End If
                If IsNumeric(Objtt(16, ItemsImpresos).Value) Then
                    ' Example: price 100 with a 15 percent discount in column 16 gives a discount
                    ' of 100*15/100 = 15 and a net price of 85; with quantity 3 the line total
                    ' becomes 85*3 = 255. Each result passes through My_Formati with DecTot
                    ' decimals.
                    If Plt_Opciones(50) = 1 And CDbl(Objtt(16, ItemsImpresos).Value) > 0 Then
                        porcentajeItem = CDbl(Objtt(16, ItemsImpresos).Value)
                        totdescuentoItem = My_Formati(cprecio * porcentajeItem / 100, ModMain.DecTot, 0)
                        MontoDscItemPrd = My_Formati(cprecio - totdescuentoItem, ModMain.DecTot, 0)
                        FmtPorcentaje = My_Formati(Objtt(16, ItemsImpresos).Value, ModMain.DecTot, 1) & "%" & "   " & My_Formati(LTmonedaCH(LocalVmoneda1, MontoDscItemPrd, MonedaSe.ToString), ModMain.DecTot, 1)
                        ltotal_item_tmp = My_Formati(MontoDscItemPrd * CDbl(Objtt(0, ItemsImpresos).Value), ModMain.DecTot, 0)
                        ' The discount cell uses a smaller font of half the item size plus 2: an
                        ' item size of 8 gives 4+2 = 6, and 9 gives CInt(4.5) = 4, also 6. The
                        ' item font is restored a few lines below.
                        FontItemsGrande = New System.Drawing.Font("Arial", CInt(Val(Plt_Opciones(48)) / 2) + 2, FontStyle.Regular)
                        ev.Graphics.DrawString(FmtPorcentaje, FontItemsGrande, Brushes.Black, Plt_Opciones(51), Cory, FormatoCentro)     '///aumentando el porcentaje
                    End If
                End If
                If MonedaSe.ToString = ModMain.Mone.ToString Then
                    If Plt_Opciones(12) = 1 Then
                        ' Each extra currency column converts the price, net of discount when that
                        ' column is on, with the rate from DevMonedaValorcambioDeCobroDBL for that
                        ' currency.
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString), MontoDscItemPrd, ModMain.Monex1.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, Plt_Opciones(14), Cory, FormatoCentro)
                    End If
                    If Plt_Opciones(13) = 1 Then
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(ModMain.Monex2.ToString), MontoDscItemPrd, ModMain.Monex2.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, Plt_Opciones(15), Cory, FormatoCentro)
                    End If
                End If
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                If Plt_Opciones(31) = 1 Then
                    ' The subtotal column shows column 4 as stored, or the recomputed net price
                    ' times quantity when a discount was shown for the row.
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, ltotal_item_tmp, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, Plt_Opciones(38), Cory, FormatoCentro)
                End If
            End If
            If Plt_Opciones(32) = 1 Then
                If CDbl(Objtt(0, ItemsImpresos).Value) > 0 Then
                    ' The tax column shows the rate DevTaxNowValorDbl returns for the code in
                    ' column 5, or "(E)" when that rate is 0 or below.
                    IvaXitem = DevTaxNowValorDbl(Objtt(5, ItemsImpresos).Value)
                    lsenImp = "(E)"
                    If IvaXitem > 0 Then
                        lsenImp = My_Formati(IvaXitem, ModMain.DecTot, 0)
                    End If
                    ev.Graphics.DrawString(lsenImp, FontItemsGrande, Brushes.Black, Plt_Opciones(39), Cory, FormatoCentro)
                End If
            End If
            ' A description longer than Plt_Opciones(42) characters continues on one more line.
            ' With 40 and a 95-character text, characters 41 to 80 print there and the rest are
            ' dropped; the extra line counts toward the page budget.
            If lnr.Length > Plt_Opciones(42) Then
                ItemsActuales += 1
                Cory += lineasacumula
                ev.Graphics.DrawString(Mid(lnr, Plt_Opciones(42) + 1, Plt_Opciones(42)), FontItemsGrande, Brushes.Black, Plt_Opciones(35), Cory)
            End If
            ' The lot line, cut to 90 characters, takes its own row and one unit of the page
            ' budget.
            If desc_aumentado <> "" Then
                Cory += lineasacumula
                ev.Graphics.DrawString(Strings.Left(desc_aumentado, 90), FontItemsGrande, Brushes.Black, Plt_Opciones(35), Cory)
                ItemsActuales += 1
            End If
            ' Serials print only when both flags are False. '#' separates the serials in
            ' column 10 and is replaced by two spaces. The first line holds 90 characters. A
            ' second line starting at character 91 is added when the text is longer than 90.
            ' Anything past 180 is not printed.
            If ModMain.Serfact = False And ModMain.PREPARAsERIAL = False Then
                ' Empty or blank serial text prints no line and does not use page budget.
                If Trim(Objtt(10, ItemsImpresos).Value) <> vbNullString Then
                    Cory += lineasacumula
                    ITem = "S/N: " & Replace(Objtt(10, ItemsImpresos).Value, "#", "  ")
                    ev.Graphics.DrawString(Strings.Left(ITem, 90), FontItemsGrande, Brushes.Black, Plt_Opciones(35), Cory)
                    ItemsActuales += 1
                    If ITem.Length > 90 Then
                        Cory += lineasacumula
                        ev.Graphics.DrawString(Mid(ITem, 91, 90), FontItemsGrande, Brushes.Black, Plt_Opciones(35), Cory)
                        ItemsActuales += 1
                    End If
                End If
            End If
            ' Each item advances the global row index once and uses one line of the page budget
            ' for its main row.
            ItemsImpresos += 1
            ItemsActuales += 1
            Cory += lineasacumula
        End While
        ' The coupon text is placed after the loop, so it prints under the grid on every page,
        ' continuation pages included.
        If CuponDesco.ToString <> "" Then
            ev.Graphics.DrawString(Strings.Left(CuponDesco.ToString, 90), FontItemsGrande, Brushes.Black, Plt_Opciones(35), Cory)
            Cory += lineasacumula
        End If
        ' True only after the last item row has been printed; this branch lays out the closing
        ' sections and ends the job.
        If ItemsImpresos > MaximoTotal Then
            ' Blank rows are added for unused line budget so the totals start at the same height
            ' however many items fit. Example: MaxItems 20, 12 lines used, 14-unit rows gives 8*14
            ' = 112 extra units. Max(0, ...) keeps an overfull page from moving the cursor up.
            Cory += Max(0, MaxItems - ItemsActuales) * lineasacumula
            Cory += lineasacumula
            FontItemsGrande = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            If Plt_Opciones(58) = 1 Then
                ' The optional item-area border runs from TopeItems to the padded cursor, so it
                ' always frames the full reserved grid height.
                RecatnguloBorder(ev, Color.Gray, 1, CorX - 2, TopeItems, Plt_Opciones(23), Cory - TopeItems, 5, 2, 15)
            End If
            Cory += 2
            cypublicario = Cory - 1
            BlockPrint = 0
            ' L_Lciny is the cursor for the legend and message area. If Plt_Opciones(55) is off,
            ' the messages start right here; lineasmax is the width of their text boxes.
            L_Lciny = Cory
            lineasmax = 800
            If Plt_Opciones(4) = 1 Then
                ' The item count shown here is the final total, since ItemsImpresos has passed the
                ' last row.
                ev.Graphics.DrawString("Total Items " & ItemsImpresos, FontItemsGrande, Brushes.Black, Plt_Opciones(24), Cory)
            End If
            '///formas de pagos 
            If Plt_Opciones(55) = 1 Then
                ' The payment text wraps inside a box 50 units tall whose width is
                ' Plt_Opciones(54) less 50, starting at the left column Plt_Opciones(24).
                lel = Plt_Opciones(54) - 50
                If Plt_Opciones(1) = 1 Then
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                    r = New Rectangle(Plt_Opciones(24), Cory, lel, 50)
                    FontItemsGrande = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString("Forma de Pago/Cobro: " & MontosPagos1.ToString, FontItemsGrande, Brushes.Black, r, FormatoCentRab)
                End If
                Cory += FontItemsGrande.GetHeight(ev.Graphics)
                '///informando que la venta fue por cuentas de terceros

                If MontoApagaraTerceros > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Bold)
                    lfac = "(**)  Venta por cuenta de Terceros"
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(48), FontStyle.Regular)
                    ev.Graphics.DrawString(lfac & " - " & ModMain.ClienteSTR.ToString & ": " & clintiTercerosSTR.ToString & " - " & ModMain.IDpais.ToString & ": " & ciiTercerosStr.ToString, FontItemsGrande, Brushes.DarkGray, Plt_Opciones(24), Cory)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                    FontItemsGrande = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
                    ev.Graphics.DrawString(nmensajeterceros, FontItemsGrande, Brushes.DarkGray, Plt_Opciones(24), Cory)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics) * 2
                End If
                ' Retention lines use their own cursor in 18-unit steps in the left column and
                ' never move Cory, so the totals columns start beside them at the same height.
                lren = Cory
                If RetIva > 0 Then
                    ev.Graphics.DrawString("Retención " & ModMain.IVApais.ToString & " " & ModMain.Mone.ToString & "   " & My_Formati(RetIva, ModMain.DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), lren)
                    lren += 18
                End If
                If RetIslr > 0 Then
                    ev.Graphics.DrawString("Retención ISLR " & ModMain.Mone.ToString & "   " & My_Formati(RetIslr, ModMain.DecTot, 1), New Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), lren)
                    lren += 18
                End If
                Cory += FontItemsGrande.GetHeight(ev.Graphics)
                ' The first totals block places labels at Plt_Opciones(25) less 280 and
                ' right-aligns values ending at Plt_Opciones(25). For example, 750 puts labels at
                ' 470. The second block uses the same 280 offset from Plt_Opciones(54).
                l_difrecuencia = 280
                lte = Plt_Opciones(25)
                L_Resta = lte - l_difrecuencia
                lelf = Plt_Opciones(54)
                lrenyaxx = lelf - l_difrecuencia
                ' lrenyxx and Lrenyy save the starting row so the second currency block begins
                ' level with the first; Lrenyy also anchors the totals border.
                lrenyxx = Cory
                Lrenyy = Cory
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Sub Total ", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, montoSub, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                Cory += FontItemsGrande.GetHeight(ev.Graphics)
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' The discount row always prints, even at zero, while the surcharge row appears
                ' only when Tot_Recargo1 is above 0.
                ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Desc1, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                Cory += FontItemsGrande.GetHeight(ev.Graphics)
                If Tot_Recargo1 > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Tot_Recargo1, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Total Exento ", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Be, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                Cory += FontItemsGrande.GetHeight(ev.Graphics)
                ' Each tax rate adds two rows, base and tax amount, only when its base is above 0.
                ' The fourth base prints under the name from DevTaxNameSTR(4) with no separate tax
                ' row.
                If B1 > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva1 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva1 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                If B2 > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva2 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva2 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                If B3 > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva3 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva3 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)

                End If
                If B4 > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(DevTaxNameSTR(4), FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)

                End If
                ' With a third-party amount, the first TOTAL covers only the seller's share:
                ' MontoApagar1 minus the third-party amount minus IGTF. For example, 1000 - 200 -
                ' 30 = 770. A rule line and the third party's own breakdown and total follow.
                If MontoApagaraTerceros > 0 Then
                    ' No font is set before this row, so it keeps the bold total-size font left by
                    ' the last value drawn.
                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1 - MontoApagaraTerceros - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics) + 2
                    ev.Graphics.DrawLine(Pens.Black, L_Resta, Cory - 4, lte, Cory - 4)
                    ev.Graphics.DrawString("TOTALES POR CUENTA DE TERCEROS", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                    If Bet > 0 Then
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Total Exento ", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, Bet, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                        Cory += FontItemsGrande.GetHeight(ev.Graphics)
                    End If
                    '--------------------------------
                    If B1t > 0 Then
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva1 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B1t, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                        Cory += FontItemsGrande.GetHeight(ev.Graphics)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva1 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I1t, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                        Cory += FontItemsGrande.GetHeight(ev.Graphics)

                    End If
                    If B2t > 0 Then
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva2 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B2t, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                        Cory += FontItemsGrande.GetHeight(ev.Graphics)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva2 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I2t, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                        Cory += FontItemsGrande.GetHeight(ev.Graphics)


                    End If
                    If B3t > 0 Then


                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva3 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B3t, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                        Cory += FontItemsGrande.GetHeight(ev.Graphics)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva3 & " %", FontItemsGrande, Brushes.Black, L_Resta, Cory)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, I3t, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                        Cory += FontItemsGrande.GetHeight(ev.Graphics)

                    End If
                    If B4t > 0 Then
                        ' This label uses a fixed 8 pt font, while the other labels in the block
                        ' follow Plt_Opciones(53).
                        FontItemsGrande = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                        ev.Graphics.DrawString(DevTaxNameSTR(4), FontItemsGrande, Brushes.Black, L_Resta, Cory)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, B4t, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                        Cory += FontItemsGrande.GetHeight(ev.Graphics)
                    End If
                    '----------------------------------------
                    ev.Graphics.DrawString("TOTAL " & MonedaSe.ToString, FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagaraTerceros, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                ' TOTAL Operación excludes IGTF: MontoApagar1 of 1030 with 30 of IGTF prints 1000.
                ev.Graphics.DrawString("TOTAL Operación " & MonedaSe.ToString, FontItemsGrande, Brushes.Black, L_Resta, Cory)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1 - DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                Cory += FontItemsGrande.GetHeight(ev.Graphics)
                '///impresion del IGTF cuando es percibido para Fecha 06-11-2024
                If ModMain.MyCodeCountry = 862 And ModMain.IsAgenteRetIva Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("IGTF Percibido 03% Sobre: " & My_Formati(LTmonedaCH(LocalVmoneda1, LocalTaxIGTF, MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, L_Resta, Cory)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(LocalVmoneda1, DevCalculoTotalIGTF(LocalTaxIGTF), MonedaSe.ToString), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                    Cory += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53) + 3, FontStyle.Bold)
                ev.Graphics.DrawString("Total A Pagar " & MonedaSe.ToString, FontItemsGrande, Brushes.Black, L_Resta, Cory)
                ' The grand total is formatted with the fixed pattern "#,##0.00", so it always has
                ' two decimals whatever DecTot is, unlike the other amounts, which go through
                ' My_Formati.
                ev.Graphics.DrawString(Format(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), "#,##0.00"), FontItemsGrande, Brushes.Black, lte, Cory, FormatoCentro)
                Cory += FontItemsGrande.GetHeight(ev.Graphics)
                BlockPrint = Cory
                '////divisas
                midivisa = MonedaSe.ToString
                segundadivisa = 0
                ' A local-currency document shows Monex1 in the second column, converted at
                ' Monex1's own rate. Any other document shows Mone there and passes 0 as the rate.
                If midivisa = ModMain.Mone.ToString Then
                    midivisa = ModMain.Monex1.ToString
                    segundadivisa = DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString)
                Else
                    midivisa = ModMain.Mone.ToString
                    segundadivisa = 0
                End If
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ' The second block repeats the first block's rows under the same conditions but
                ' moves only lrenyxx, so Cory still marks the bottom of the first block
                ' afterwards.
                ev.Graphics.DrawString("Sub Total ", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ' Every amount here goes through LTmonedaCH with segundadivisa and midivisa in
                ' place of LocalVmoneda1 and MonedaSe.
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, montoSub, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Descuentos " & prdes1 & " % ", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, Tot_Desc1, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)

                If Tot_Recargo1 > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Recargos " & prRec1 & " % ", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, Tot_Recargo1, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                ev.Graphics.DrawString("Total Exento ", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, Be, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                If B1 > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva1 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, B1, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva1 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, I1, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                If B2 > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva2 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, B2, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva2 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, I2, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                If B3 > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva3 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, B3, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva3 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, I3, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)

                End If
                If B4 > 0 Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString(DevTaxNameSTR(4), FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, B4, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                If MontoApagaraTerceros > 0 Then
                    ev.Graphics.DrawString("TOTAL " & midivisa, FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, MontoApagar1 - MontoApagaraTerceros - DevCalculoTotalIGTF(LocalTaxIGTF), midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics) + 2
                    ev.Graphics.DrawLine(Pens.Black, lrenyaxx, lrenyxx - 4, lelf, lrenyxx - 4)
                    ev.Graphics.DrawString("TOTALES POR CUENTA DE TERCEROS", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)


                    '///////
                    If Bet > 0 Then
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Total Exento ", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, Bet, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                        lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                    End If
                    If B1t > 0 Then

                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva1 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, B1t, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                        lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva1 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, I1t, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                        lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)

                    End If
                    If B2t > 0 Then
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva2 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, B2t, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                        lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva2 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, I2t, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                        lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                    End If


                    If B3t > 0 Then

                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString("Base Imponible al " & ModMain.Iva3 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, B3t, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                        lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                        ev.Graphics.DrawString(ModMain.IVApais.ToString & " " & ModMain.Iva3 & " %", FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, I3t, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                        lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                    End If
                    If B4t > 0 Then
                        FontItemsGrande = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                        ev.Graphics.DrawString(DevTaxNameSTR(4), FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                        FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                        ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, B4t, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                        lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                    End If
                    ev.Graphics.DrawString("TOTAL " & midivisa, FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, MontoApagaraTerceros, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                ev.Graphics.DrawString("TOTAL Operación " & midivisa, FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, MontoApagar1 - DevCalculoTotalIGTF(LocalTaxIGTF), midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                '///impresion del IGTF cuando es percibido para Fecha 06-11-2024
                If ModMain.MyCodeCountry = 862 And ModMain.IsAgenteRetIva Then
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Regular)
                    ev.Graphics.DrawString("IGTF Percibido 03% Sobre: " & My_Formati(LTmonedaCH(segundadivisa, LocalTaxIGTF, midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                    FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53), FontStyle.Bold)
                    ev.Graphics.DrawString(My_Formati(LTmonedaCH(segundadivisa, DevCalculoTotalIGTF(LocalTaxIGTF), midivisa), ModMain.DecTot, 1), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                    lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                End If
                FontItemsGrande = New System.Drawing.Font("Arial", Plt_Opciones(53) + 3, FontStyle.Bold)
                ev.Graphics.DrawString("TOTAL A Pagar " & midivisa, FontItemsGrande, Brushes.Black, lrenyaxx, lrenyxx)
                ev.Graphics.DrawString(Format(LTmonedaCH(segundadivisa, MontoApagar1, midivisa), "#,##0.00"), FontItemsGrande, Brushes.Black, lelf, lrenyxx, FormatoCentro)
                lrenyxx += FontItemsGrande.GetHeight(ev.Graphics)
                BlockPrint = lrenyxx

                ' The border draws a vertical divider 20 units left of the first block's labels
                ' and a box from Lrenyy. Both end at Cory, the first block's bottom.
                If Plt_Opciones(58) = 1 Then
                    Dim pen As New Pen(Color.Gray, 3)
                    ev.Graphics.DrawLine(pen, L_Resta - 20, Lrenyy + 2, L_Resta - 20, Cory)
                    RecatnguloBorder(ev, Color.Gray, 2, CorX - 2, Lrenyy, Plt_Opciones(25), Cory - Lrenyy, 5, 5, 15)
                End If
                ' Plt_Opciones(60) sets how many rows of gap separate the totals from the legends.
                Cory += FontItemsGrande.GetHeight(ev.Graphics) * Plt_Opciones(60)
                L_Lciny = Cory
                ' Each legend moves L_Lciny down by the current font height before drawing. The
                ' font is swapped to a smaller one only after the step, so each step uses the
                ' previous legend's size.
                rLeyenda = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
                ' DevolverLeyendaformlIbreVzla supplies an optional legend; when it returns an
                ' empty string no row is used.
                st1 = DevolverLeyendaformlIbreVzla()
                If st1 <> "" Then
                    L_Lciny = L_Lciny + FontItemsGrande.GetHeight(ev.Graphics)
                    rLeyenda = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
                    FontItemsGrande = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                    ev.Graphics.DrawString(st1, FontItemsGrande, Brushes.Black, rLeyenda, FormatoCentRab)
                End If
                If Plt_Opciones(56) = 1 Then
                    L_Lciny = L_Lciny + FontItemsGrande.GetHeight(ev.Graphics)
                    rLeyenda = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
                    FontItemsGrande = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                    ' ColetillaTasaCambio receives the grand total, the first tax base and its
                    ' tax, the exempt total and LocalTaxIGTF; the text it returns is drawn in the
                    ' box.
                    ev.Graphics.DrawString(ColetillaTasaCambio(MontoApagar1, B1, I1, Be, LocalTaxIGTF), FontItemsGrande, Brushes.Black, rLeyenda, FormatoCentRab)
                End If
                If Plt_Opciones(2) = 1 Then
                    L_Lciny = L_Lciny + FontItemsGrande.GetHeight(ev.Graphics)
                    rLeyenda = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
                    FontItemsGrande = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
                    ' The amount in words uses Num2Text on the grand total in the document
                    ' currency, passed through My_Formati with DecTot decimals, and is preceded by
                    ' "Son" and the currency name.
                    ev.Graphics.DrawString("Son " & MonedaSe.ToString & " " & Num2Text(My_Formati(LTmonedaCH(LocalVmoneda1, MontoApagar1, MonedaSe.ToString), ModMain.DecTot, 0)), FontItemsGrande, Brushes.Black, rLeyenda, FormatoCentRab)
                End If
                If Plt_Opciones(57) = 1 Then
                    ' The signature line sits two rows below the previous legend.
                    L_Lciny = L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) * 2
                    FontItemsGrande = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                    rLeyenda = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
                    ev.Graphics.DrawString("Responsable: _____________________________________________", FontItemsGrande, Brushes.Black, rLeyenda, FormatoCentRab)

                End If
            End If
            '///
            rMensaje = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
            If ModMain.FisMsgDynamic.ToString <> vbNullString Then
                L_Lciny = L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) * 2
                FontItemsGrande = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                rMensaje = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(ModMain.FisMsgDynamic.ToString, FontItemsGrande, Brushes.Black, rMensaje, FormatoCentRab)
            End If
            ' Cuufe1 is printed as plain text in the same message style when it is non-empty.
            If Cuufe1 <> "" Then
                L_Lciny = L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) * 2
                FontItemsGrande = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                rMensaje = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(Cuufe1, FontItemsGrande, Brushes.Black, rMensaje, FormatoCentRab)
            End If
            '///mensaje nuevo
            If mensajeNuevo1.ToString <> "" Then
                L_Lciny = L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) * 2
                FontItemsGrande = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                rMensaje = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(mensajeNuevo1.ToString, FontItemsGrande, Brushes.Black, rMensaje, FormatoCentRab)
            End If
            '///emtredato por admin
            If ModMain.MensajeEnFacturayNotas.ToString <> vbNullString Then
                L_Lciny = L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) * 2
                FontItemsGrande = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                rMensaje = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(ModMain.MensajeEnFacturayNotas.ToString, FontItemsGrande, Brushes.Black, rMensaje, FormatoCentRab)
            End If
            '///mensaje desde INI
            If ModMain.MensajeINAlldocs.ToString <> vbNullString Then
                L_Lciny = L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) * 2
                FontItemsGrande = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
                rMensaje = New Rectangle(Plt_Opciones(24), L_Lciny, lineasmax, L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) + 3)
                ev.Graphics.DrawString(ModMain.MensajeINAlldocs.ToString, FontItemsGrande, Brushes.Black, rMensaje, FormatoCentRab)
            End If
            '/////imagen bar code
            If Plt_Opciones(16) = 1 Then
                ' The barcode encodes PedNum1 with ax.ReturnCodeBarCode128 and is drawn 100 by 50
                ' units, centred on the margin width. Example: a width of 700 gives (760/2) - 50 =
                ' 330 units right of CorX. Any exception is swallowed, so the page finishes
                ' without a barcode.
                Try
                    L_Lciny = L_Lciny + FontItemsGrande.GetHeight(ev.Graphics) * 2
                    Dim Ancho As Int16 = 100, Alto As Int16 = 50
                    Dim ickx As Integer = ((ev.MarginBounds.Width + 60) / 2) - (Ancho / 2)
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(CStr(PedNum1), False), CorX + ickx, L_Lciny, Ancho, Alto)
                Catch ex As Exception
                End Try
            End If
            Cory = L_Lciny

            ' All shared counters and coordinates are cleared so the next print job starts from
            ' the first item and the top of the page.
            ItemsImpresos = 0
            ItemsActuales = 0
            CorX = 0
            Cory = 0
            ' False here ends the print job after this page.
            ev.HasMorePages = False
        Else
            ' Not finished: ItemsImpresos is left as is so the next page continues from the next
            ' row, and only the per-page line budget and cursor are reset.
            If Plt_Opciones(4) = 1 Then
                Cory += FontItemsGrande.GetHeight(ev.Graphics)
                ' The count shown is the items printed so far.
                ev.Graphics.DrawString("Items Impresos " & ItemsImpresos & ",  " & "Continua en la siguiente página ", New System.Drawing.Font("Arial", 8, FontStyle.Bold), Brushes.Black, Plt_Opciones(24), Cory)
            End If
            ItemsActuales = 0
            Cory = 0
            ' True makes the print system call the handler again for the next page, which redraws
            ' the header and resumes the item loop.
            ev.HasMorePages = True
        End If
    End Sub

#End Region

#End Region

End Class
