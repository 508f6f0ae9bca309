' Draws price labels onto a print page: Rs2 has the shape of a PrintPage handler, walks the rows
' of the Db1 grid from the shared row index linea, and places labels in columns 160 units apart
' and rows 100 units apart. For each label it builds the price text, with tax and a converted
' amount when those options are on. It then stacks company data, a barcode, up to three chosen
' text lines and a date downward using a running offset. The counters linea, PorActual,
' ItemsActuales and ItemsImpresos live outside the method, so the next page resumes where this one
' stopped, and HasMorePages tells the print document whether to call again.
Imports System.Drawing.Printing

Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    'Impresiones a margen derecho con precio
    '**********************************************************************************
    '**********************************************************************************
    Private Sub Rs2(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim n As Integer = 20   'margen del lado izquierdo
        ' p is the top of the current label row; n and p start at 20 and 46 on every call, so each
        ' page begins at its top-left corner.
        Dim p As Integer = 46
        Dim Formato As New StringFormat
        Dim FormatRec As New StringFormat(StringFormatFlags.NoClip)
        Dim FormatRec2 As New StringFormat(StringFormatFlags.NoClip)
        ' Font is disposed and replaced before each section that draws text, each section taking
        ' its size from its own numeric control, and it is disposed once more after the loop.
        Dim Font As New System.Drawing.Font("Arial", 8, FontStyle.Regular)

        Formato.Alignment = StringAlignment.Far
        ' FormatRec centres every text line horizontally within the label width.
        FormatRec.Alignment = StringAlignment.Center
        FormatRec2.Alignment = StringAlignment.Near


        Dim iva As Double
        Dim prc As Double
        Dim BS As String
        Dim a1 As Double
        Dim a2 As Double
        Dim precio As String
        Dim bsiva As String
        Dim otramoneda As String
        Dim textdo1 As New Text.StringBuilder
        Dim aj As System.Drawing.FontStyle
        Dim entro As Integer

        ' baseprecio is the price prefix and hidden currency label placed before the tax-included
        ' total on the extra price line.
        Dim baseprecio As String = txtprex.Text & " " & lblhidemoneda.Text
        ' ydescriptiva is the offset below p where the next item of the current label goes; every
        ' drawn section adds its height, and it goes back to 0 once the label is finished.
        Dim ydescriptiva As Integer


        ' Each pass draws one label: ItemsActuales caps labels on this page at maxItems, and
        ' ItemsImpresos caps labels across the whole job at maximoTotal.
        While ItemsActuales < maxItems And ItemsImpresos < maximoTotal

            ' Column 6 holds the tax name; names 1 to 3 pick rates Iva1 to Iva3, and any other
            ' name, including name 0, gives a rate of 0.
            If Db1.Item(6, linea).Value = DevTaxNameSTR(1) Then
                iva = Iva1
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(2) Then
                iva = Iva2
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(3) Then
                iva = Iva3
            Else
                iva = 0
            End If
            otramoneda = ""
            ' With tax display on, precio carries the base price and tax amount, and BS gets the
            ' tax-included total plus any converted amount; with it off, only the plain grid price
            ' is shown.
            If chkiva.CheckState = Windows.Forms.CheckState.Checked Then
                Dim otromoneda2 As String = ""
                ' Tax name 0 marks an exempt item: the grid price is both base and total, so a2
                ' equals prc and no tax-included line is built.
                If Db1.Item(6, linea).Value = DevTaxNameSTR(0) Then
                    bsiva = "(E) "
                    prc = CDbl(Db1.Item(2, linea).Value)
                    a1 = 0
                    a2 = prc
                    BS = ""
                    precio = txtprex.Text & " " & lblhidemoneda.Text & My_Formati(prc, DecTot, 1) & " " & bsiva
                Else
                    If YesIva Then
                        ' The divisor is 1 plus the rate as a fraction. Rate 16 gives 1.16, rate 8
                        ' gives 1.08 and rate 12.5 gives 1.125. With YesIva the grid price is
                        ' taken as tax-included, so 116 yields a base of 100.
                        prc = My_Formati(CDbl(Db1.Item(2, linea).Value) / (1 + iva / 100), DecTot, 0)
                        ' a1 is the tax on the derived base: for 116 at 16 percent the base 100
                        ' gives a tax of 16, while a2 keeps the grid's 116 as the total instead of
                        ' summing base and tax.
                        a1 = My_Formati(prc * CDbl(Format(iva, "00.00")) / 100, DecTot, 0)
                        a2 = My_Formati(CDbl(Db1.Item(2, linea).Value), DecTot, 0)
                    Else
                        ' Without YesIva the grid price is the base, so 100 at 16 percent gives a1
                        ' of 16 and a2 of 116.
                        prc = My_Formati(CDbl(Db1.Item(2, linea).Value), DecTot, 0)
                        a1 = My_Formati(prc * CDbl(Format(iva, "00.00")) / 100, DecTot, 0)
                        a2 = My_Formati(prc + a1, DecTot, 0)
                    End If
                    ' bsiva appends the country tax label, the rate and the tax amount after the
                    ' base price inside precio.
                    bsiva = IVApais.ToString & " " & iva & "% " & lblhidemoneda.Text & a1
                    precio = txtprex.Text & " " & lblhidemoneda.Text & My_Formati(prc, DecTot, 1) & " " & bsiva
                    otromoneda2 = baseprecio & " " & Format(a2, "#,##0.00")
                End If
                ' The converted amount uses a2, the total, and is added only when the shown
                ' currency lblmoneda equals Mone; otherwise otramoneda stays empty from the reset
                ' above.
                If chkotrasmonedas.CheckState = Windows.Forms.CheckState.Checked Then
                    'calculamos el cambio del precio a mostrar en otra moneda
                    If lblmoneda.Text = Mone.ToString Then
                        otramoneda = " " & txtnameotrmone.Text & " " & PriceInDifMoneyDownS(a2, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    End If
                End If
                ' For an exempt item BS can hold just the converted amount, since otromoneda2
                ' stays empty in that case.
                BS = otromoneda2 & otramoneda
            Else
                prc = My_Formati(CDbl(Db1.Item(2, linea).Value), DecTot, 0)
                ' This branch places lblmoneda with a space before the price, whereas the tax
                ' branches use lblhidemoneda.
                precio = txtprex.Text & " " & lblmoneda.Text & " " & My_Formati(prc, DecTot, 1) & otramoneda
                bsiva = ""
                BS = ""
            End If

            If chkdatos.CheckState = Windows.Forms.CheckState.Checked Then
                Font.Dispose()
                ' Company name and tax id are drawn first, at the top of the label, in the size
                ' set by NuDatosEmpresa.
                Font = New System.Drawing.Font("Arial", CInt(Val(NuDatosEmpresa.Value)), FontStyle.Regular)
                Dim rectx As New Rectangle(n, p + ydescriptiva, Vwidth - 10, Font.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, Font, Brushes.Black, rectx, FormatRec)
                ydescriptiva += Font.GetHeight(ev.Graphics)
            End If

            ' desp is a tenth of the label width, so every label gets the same barcode width and
            ' position. With Vwidth 150, desp is 15 and the barcode is 120 wide and centred.
            Dim desp As Integer = Vwidth / 10
            ' The barcode box takes half the label height Vheigh; sizecodeW and sizecodeH are kept
            ' outside the method and recomputed for every label.
            sizecodeW = Vwidth - (desp * 2)
            sizecodeH = Vheigh / 2
            'imprimimos las etiquetas
            If chkbarra.CheckState = Windows.Forms.CheckState.Checked Then
                If ComboBox1.Text = "Code39" Then
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode39(Db1.Item(0, linea).Value, False), n + desp, p + ydescriptiva, sizecodeW, sizecodeH)
                    'agregamos la posicion del codigo de barras para poner el precio debajo
                    ydescriptiva += sizecodeH
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' EAN-13 needs a numeric code of at least 13 characters; a code that fails
                    ' either test is drawn as Code 128 instead, so the label still gets a barcode.
                    If IsNumeric(Db1.Item(0, linea).Value) = False Or CStr(Db1.Item(0, linea).Value).Length < 13 Then
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), n + desp, p + ydescriptiva, sizecodeW, sizecodeH)
                        ydescriptiva += sizecodeH
                    Else
                        ev.Graphics.DrawImage(ax.ReturnCodeBarEan13(Db1.Item(0, linea).Value), n + desp, p + ydescriptiva, sizecodeW, sizecodeH)
                        'agregamos la posicion del codigo de barras para poner el precio debajo
                        ydescriptiva += sizecodeH
                    End If

                ElseIf ComboBox1.Text = "Qr" Then
                    ' The QR image is drawn square, sizecodeH on both sides, so it is not
                    ' stretched to the wide barcode box.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Db1.Item(0, linea).Value), n + desp, p + ydescriptiva, sizecodeH, sizecodeH)
                    ydescriptiva += sizecodeH
                Else
                    ' Any other selection is written back to the combo as Code128 and drawn with a
                    ' fresh CodigosBarraAll instance rather than ax.
                    ComboBox1.Text = "Code128"
                    Dim a As New CodigosBarraAll
                    ev.Graphics.DrawImage(a.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), n + desp, p + ydescriptiva, sizecodeW, sizecodeH)
                    'agregamos la posicion del codigo de barras para poner el precio debajo
                    ydescriptiva += sizecodeH
                End If
            End If
            ' textdo1 is recreated per label and cleared before each field is appended; when a
            ' line's selection matches none of the five names, the builder and the style aj keep
            ' what the previous line left.
            textdo1 = New System.Text.StringBuilder

            If chkl1.CheckState = Windows.Forms.CheckState.Checked Then
                Dim bsiva1 As String = ""
                Dim otramoneda1 As String = ""

                ' Each of the three lines picks one field: code from column 0, description from
                ' column 1, reference from column 4 or location from column 12, the last three cut
                ' to 30 characters.
                If txtli1.Text = "Codigo" Then
                    textdo1.Length = 0
                    textdo1.Append(Db1.Item(0, linea).Value)
                    aj = FontStyle.Bold
                ElseIf txtli1.Text = "Descripción" Then
                    textdo1.Length = 0
                    textdo1.Append(Microsoft.VisualBasic.Left(Db1.Item(1, linea).Value, 30))
                    aj = FontStyle.Regular
                ElseIf txtli1.Text = "Referencia" Then
                    textdo1.Length = 0
                    textdo1.Append("Ref: " & Microsoft.VisualBasic.Left(Db1.Item(4, linea).Value, 30))
                    aj = FontStyle.Regular
                ElseIf txtli1.Text = "Ubicación" Then
                    textdo1.Length = 0
                    textdo1.Append("U/E: " & Microsoft.VisualBasic.Left(Db1.Item(12, linea).Value, 30))
                    aj = FontStyle.Regular
                ElseIf txtli1.Text = "Precio" Then
                    textdo1.Length = 0
                    textdo1.Append(precio)
                    aj = FontStyle.Bold
                    bsiva1 = bsiva
                    otramoneda1 = BS
                    ' entro records which line showed the price so only that line draws BS
                    ' underneath; it is not reset between labels, but otramoneda1 stays empty
                    ' unless this line chose Precio, so the extra line is not drawn otherwise.
                    entro = 1
                End If
                Font.Dispose()
                Font = New System.Drawing.Font("Arial", Convert.ToSingle(NuLinea1.Value), aj)
                Dim lines As New Rectangle(n, p + ydescriptiva, Vwidth - 10, Font.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(textdo1.ToString, Font, Brushes.Black, lines, FormatRec)
                ydescriptiva += Font.GetHeight(ev.Graphics)
                If entro = 1 Then
                    ' The extra line holds the total and converted amount in the price's font and
                    ' is skipped when BS is empty, as in untaxed printing.
                    If otramoneda1.Length > 0 Then
                        Dim liness As New Rectangle(n, p + ydescriptiva, Vwidth - 10, Font.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(otramoneda1, Font, Brushes.Black, liness, FormatRec)
                        ydescriptiva += Font.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            ' Line two repeats line one's selection and drawing with size nu2 and marker 2.
            If chkl2.CheckState = Windows.Forms.CheckState.Checked Then
                Dim bsiva2 As String = ""
                Dim otramoneda2 As String = ""
                If txtli2.Text = "Codigo" Then
                    textdo1.Length = 0
                    textdo1.Append(Db1.Item(0, linea).Value)
                    aj = FontStyle.Bold
                ElseIf txtli2.Text = "Descripción" Then
                    textdo1.Length = 0
                    textdo1.Append(Microsoft.VisualBasic.Left(Db1.Item(1, linea).Value, 30))
                    aj = FontStyle.Regular
                ElseIf txtli2.Text = "Referencia" Then
                    textdo1.Length = 0
                    textdo1.Append("Ref: " & Microsoft.VisualBasic.Left(Db1.Item(4, linea).Value, 30))
                    aj = FontStyle.Regular
                ElseIf txtli2.Text = "Ubicación" Then
                    textdo1.Length = 0
                    textdo1.Append("U/E: " & Microsoft.VisualBasic.Left(Db1.Item(12, linea).Value, 30))
                    aj = FontStyle.Regular
                ElseIf txtli2.Text = "Precio" Then
                    textdo1.Length = 0
                    textdo1.Append(precio)
                    aj = FontStyle.Bold
                    bsiva2 = bsiva
                    otramoneda2 = BS
                    entro = 2
                End If
                Font.Dispose()
                Font = New System.Drawing.Font("Arial", Convert.ToSingle(nu2.Value), aj)
                Dim lines As New Rectangle(n, p + ydescriptiva, Vwidth - 10, Font.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(textdo1.ToString, Font, Brushes.Black, lines, FormatRec)
                ydescriptiva += Font.GetHeight(ev.Graphics)
                If entro = 2 Then
                    If otramoneda2.Length > 0 Then
                        Dim liness As New Rectangle(n, p + ydescriptiva, Vwidth - 10, Font.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(otramoneda2, Font, Brushes.Black, liness, FormatRec)
                        ydescriptiva += Font.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            ' Line three repeats the same selection and drawing with size nu3 and marker 3.
            If chkl3.CheckState = Windows.Forms.CheckState.Checked Then
                Dim bsiva3 As String = ""
                Dim otramoneda3 As String = ""

                If txtli3.Text = "Codigo" Then
                    textdo1.Length = 0
                    textdo1.Append(Db1.Item(0, linea).Value)
                    aj = FontStyle.Bold
                ElseIf txtli3.Text = "Descripción" Then
                    textdo1.Length = 0
                    textdo1.Append(Microsoft.VisualBasic.Left(Db1.Item(1, linea).Value, 30))
                    aj = FontStyle.Regular
                ElseIf txtli3.Text = "Referencia" Then
                    textdo1.Length = 0
                    textdo1.Append("Ref: " & Microsoft.VisualBasic.Left(Db1.Item(4, linea).Value, 30))
                    aj = FontStyle.Regular
                ElseIf txtli3.Text = "Ubicación" Then
                    textdo1.Length = 0
                    textdo1.Append("U/E: " & Microsoft.VisualBasic.Left(Db1.Item(12, linea).Value, 30))
                    aj = FontStyle.Regular
                ElseIf txtli3.Text = "Precio" Then
                    textdo1.Length = 0
                    textdo1.Append(precio)
                    aj = FontStyle.Bold
                    bsiva3 = bsiva
                    otramoneda3 = BS
                    entro = 3
                End If
                Font.Dispose()
                Font = New System.Drawing.Font("Arial", Convert.ToSingle(nu3.Value), aj)
                Dim lines As New Rectangle(n, p + ydescriptiva, Vwidth - 10, Font.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(textdo1.ToString, Font, Brushes.Black, lines, FormatRec)
                ydescriptiva += Font.GetHeight(ev.Graphics)
                If entro = 3 Then
                    If otramoneda3.Length > 0 Then
                        Dim liness As New Rectangle(n, p + ydescriptiva, Vwidth - 10, Font.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(otramoneda3, Font, Brushes.Black, liness, FormatRec)
                        ydescriptiva += Font.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            If chkfecha.CheckState = Windows.Forms.CheckState.Checked Then
                Font.Dispose()
                Font = New System.Drawing.Font("Arial", CInt(Val(NuFecha.Value)), FontStyle.Regular)
                Dim FechaProd As String = ""
                ' The date is the first 10 characters of column 5, or the text of Main.LblFecaja
                ' when that cell is empty, and GetLaFechaAqui formats it before drawing.
                If CStr(Db1.Item(5, linea).Value) <> "" Then
                    FechaProd = Microsoft.VisualBasic.Left(Db1.Item(5, linea).Value, 10)
                Else
                    FechaProd = Main.LblFecaja.Text
                End If
                textdo1.Length = 0
                textdo1.Append(GetLaFechaAqui(FechaProd))
                Dim rectx1 As New Rectangle(n, p + ydescriptiva, Vwidth - 10, Font.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(textdo1.ToString, Font, Brushes.Black, rectx1, FormatRec)
                ydescriptiva += Font.GetHeight(ev.Graphics)
            End If
            ' Resetting here makes the next label start at the top of its cell, and it also makes
            ' the vertical guide below start at p.
            ydescriptiva = 0
            If chkcut.CheckState = Windows.Forms.CheckState.Checked Then
                ' The horizontal guide sits 90 units below the row top, inside the 100-unit row
                ' pitch.
                ev.Graphics.DrawLine(Pens.LightGray, 1, p + 90, 800, p + 90)
            End If

            ' Column 3 is the copy count for the row, and PorActual counts copies already drawn:
            ' with 3, PorActual goes 0, 1, 2 and the third label moves linea on, so three labels
            ' print, while a count of 0 or 1 prints one.
            If PorActual >= Val(Db1.Item(3, linea).Value) - 1 Then
                'si ya imprimio las cantidades pedidas mandamos a la siguiente linea
                linea += 1
                PorActual = 0
            Else
                PorActual += 1
            End If
            '1. calculamos el largo de la etiqueta
            If n >= 640 Then
                ' Columns start at 20, 180, 340, 500 and 660; a label drawn at 660 ends the row,
                ' so five labels fit across before p drops by 100.
                p += 100
                n = 20
            Else
                If chkcut.CheckState = Windows.Forms.CheckState.Checked Then
                    ' The vertical guide runs 150 units right of the label's left edge, down to
                    ' 1020.
                    ev.Graphics.DrawLine(Pens.LightGray, (n + 150), p + ydescriptiva, (n + 150), 1020)
                End If
                n += 160
            End If
            ' Both counters grow per label, but only ItemsImpresos carries over to the next page.
            ItemsImpresos += 1
            ItemsActuales += 1
        End While
        ' When the job total is reached the shared counters are cleared so a later print starts
        ' fresh and no more pages are requested; otherwise only the page count is cleared and
        ' another page is requested, resuming from linea and PorActual.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            p = 46
            n = 20
            ev.HasMorePages = False
        Else
            p += 20
            ItemsActuales = 0
            p = 46
            n = 20
            ev.HasMorePages = True
        End If
        ' Disposes the last font created in the loop, or the initial one if no text section ran.
        Font.Dispose()
    End Sub
End Class
