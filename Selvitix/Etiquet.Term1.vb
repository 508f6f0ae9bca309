' Draws product labels onto a printed page, one label per pass of a loop that reads rows of the
' grid Db1 starting at row linea. For each label it picks a tax rate from the row's tax name and
' builds the price text, optionally split into net, tax and total and optionally converted to a
' second currency. It then stacks an optional company header, a barcode, up to three configurable
' text lines and a date, moving the vertical offset bw down after each one. The counters linea,
' PorActual, ItemsActuales and ItemsImpresos are kept outside the method, so they carry over
' between successive page calls and decide whether another page follows.
Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    'imprimir

    Private Sub Term1(ByVal sender As Object, _
        ByVal ev As System.Drawing.Printing.PrintPageEventArgs)

        Dim an As String
        Dim txtmonaStr As String
        Dim aw As Integer
        Dim bw As Integer
        Dim dw As System.Drawing.FontStyle
        Dim PrintFontw As System.Drawing.Font
        Dim StHolder As System.Text.StringBuilder

        Dim sf As New StringFormat
        Dim sf1 As New StringFormat(StringFormatFlags.NoClip)
        Dim sf2 As New StringFormat(StringFormatFlags.NoClip)
        PrintFontw = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        sf.Alignment = StringAlignment.Far
        sf1.Alignment = StringAlignment.Center
        sf2.Alignment = StringAlignment.Near

        ' Left edge shared by every element on the page, converted to Integer. For example, Vwidth
        ' 100 gives 103.935 - 45.45 = 58.48, stored as 58.
        aw = 103.935 - ((Vwidth / 2.2))
        Dim Ivax As Double

        Dim preceBS As String

        preceBS = txtprex.Text & " " & lblhidemoneda.Text

        Dim precScPT As Double, xd3 As Double, preciosconivaConTot As Double
        Dim mone1 As String, nuevaP As String
        Dim xwtw As Int32
        Dim T1 As Int16

        ' ItemsActuales caps the labels on this page and ItemsImpresos caps the whole job. bw is a
        ' local that starts at 0 on each call, so labels on one page stack downward from the top.
        While (ItemsActuales < maxItems And ItemsImpresos < maximoTotal)

            ' Column 6 holds the row's tax name, which is matched against entries 1 to 3 of
            ' DevTaxNameSTR to pick Iva1, Iva2 or Iva3. Any other name, including entry 0, gives a
            ' rate of 0.
            If Db1.Item(6, linea).Value = DevTaxNameSTR(1) Then
                Ivax = Iva1
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(2) Then
                Ivax = Iva2
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(3) Then
                Ivax = Iva3
            Else
                Ivax = 0
            End If

            nuevaP = ""


            ' With the tax option on, the label shows net price and tax on the first text (an) and
            ' the taxed total on a second text (txtmonaStr). With it off, only the plain price is
            ' built.
            If chkiva.CheckState = CheckState.Checked Then
                Dim precioconcambiob As String = ""
                ' A row whose tax name equals entry 0 is printed as exempt. Its price is taken as
                ' the total with zero tax, and an carries only the prefix and the exempt tag, with
                ' no amount.
                If Db1.Item(6, linea).Value = DevTaxNameSTR(0) Then
                    mone1 = "PRODUCTO (E) "
                    precScPT = Db1.Item(2, linea).Value
                    xd3 = 0
                    preciosconivaConTot = precScPT
                    an = txtprex.Text & " " & mone1
                Else
                    If YesIva = True Then

                        ' YesIva means column 2 already includes tax, so the net price is taken
                        ' out. Rate 16 gives a divisor of 1 + 16 / 100 = 1.16, so 116 gives
                        ' 100.00. Rate 8 gives 1.08 and rate 12.5 gives 1.125.
                        precScPT = My_Formati((Db1.Item(2, linea).Value / (1 + Ivax / 100)), DecTot)
                        ' The tax is figured from the net price, with the rate first rounded to
                        ' two decimals by formatting it as "00.00". For example, 116 at rate 16
                        ' gives a net of 100.00 and a tax of 16.00, and the total is column 2
                        ' itself.
                        xd3 = My_Formati(precScPT * CDbl(Format(Ivax, "00.00")) / 100, DecTot)
                        preciosconivaConTot = My_Formati(Db1.Item(2, linea).Value, DecTot)
                    Else
                        precScPT = My_Formati(Db1.Item(2, linea).Value, DecTot)
                        xd3 = My_Formati(precScPT * CDbl(Format(Ivax, "00.00")) / 100, DecTot)
                        ' Here column 2 is the net price, so the total is net plus tax. For
                        ' example, 50 at rate 12.5 gives a tax of 6.25 and a total of 56.25.
                        preciosconivaConTot = My_Formati(precScPT + xd3, DecTot)


                    End If
                    ' mone1 joins the country's tax label, the rate, the currency and the tax
                    ' amount. It is later copied into txtiva2 when a line shows the price.
                    mone1 = " " & IVApais.ToString() & " " & Ivax & "% " & lblhidemoneda.Text & xd3
                    an = txtprex.Text & " " & lblhidemoneda.Text & My_Formati(precScPT, DecTot, 1) & " " & mone1

                End If
                ' The converted price is only added when the label's currency text matches Mone.
                ' The taxed total is what gets converted, using the exchange value looked up for
                ' Monex1.
                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    If lblmoneda.Text = Mone.ToString() Then
                        nuevaP = " " & txtnameotrmone.Text & " " & PriceInDifMoneyDownS(preciosconivaConTot, DevMonedaValorcambioInternaDBL(Monex1.ToString()))
                    End If
                End If

                ' The total is always formatted with two decimals and thousands separators,
                ' whatever DecTot is, and any converted price follows it.
                txtmonaStr = preceBS & " " & Format(preciosconivaConTot, "#,##0.00") & nuevaP

            Else
                ' Without the tax option, column 2 is printed as is, and the optional conversion
                ' goes straight onto the single price text.
                precScPT = My_Formati(Db1.Item(2, linea).Value, DecTot)
                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    If lblmoneda.Text = Mone.ToString() Then
                        nuevaP = " " & txtnameotrmone.Text & " " & PriceInDifMoneyDownS(precScPT, DevMonedaValorcambioInternaDBL(Monex1.ToString()))
                    End If
                End If

                ' mone1 and txtmonaStr are emptied here, so the second price line under a "Precio"
                ' line is never drawn in this mode.
                an = (txtprex.Text) & " " & lblhidemoneda.Text & " " & My_Formati(precScPT, DecTot, 1) & nuevaP
                mone1 = ""
                txtmonaStr = ""

            End If

            ' The company name and tax id are centred in a box one font height tall. The font size
            ' comes from NuDatosEmpresa.
            If chkdatos.CheckState = CheckState.Checked Then
                PrintFontw.Dispose()
                PrintFontw = New System.Drawing.Font("Arial", CInt(Val(NuDatosEmpresa.Value)), System.Drawing.FontStyle.Regular)

                Dim myRectangle As New System.Drawing.Rectangle(aw, bw, Vwidth - 10, PrintFontw.GetHeight(ev.Graphics))
                ev.Graphics.DrawString((NombreEmpresa.ToString & " " & RifEmpresa.ToString), PrintFontw, System.Drawing.Brushes.Black, myRectangle, sf1)
                bw = bw + PrintFontw.GetHeight(ev.Graphics)
            End If
            ' The barcode is 8/10 of the label width and half the label height, offset by half of
            ' a tenth of the width. For example, Vwidth 200 gives a 160-wide code shifted 10 right
            ' of aw.
            xwtw = Vwidth / 10
            sizecodeW = xwtw * 8
            sizecodeH = Vheigh / 2
            xwtw = (xwtw / 2)
            If chkbarra.CheckState = CheckState.Checked Then
                If ComboBox1.Text = "Code39" Then
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode39(Db1.Item(0, linea).Value, False), aw + xwtw, bw, sizecodeW, sizecodeH)
                    bw = bw + sizecodeH
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' EAN-13 is only drawn for numeric codes at least 13 characters long. Anything
                    ' else falls back to Code128, so a short or alphanumeric code still prints.
                    If Not IsNumeric(Db1.Item(0, linea).Value) Or CStr(Db1.Item(0, linea).Value).Length < 13 Then
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), aw + xwtw, bw, sizecodeW, sizecodeH)
                        bw = bw + sizecodeH
                    Else
                        ev.Graphics.DrawImage(ax.ReturnCodeBarEan13(Db1.Item(0, linea).Value), aw + xwtw, bw, sizecodeW, sizecodeH)
                        bw = bw + sizecodeH
                    End If
                ElseIf ComboBox1.Text = "Qr" Then
                    ' The QR code is drawn square, using the barcode height for both sides.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Db1.Item(0, linea).Value), aw + xwtw, bw, sizecodeH, sizecodeH)
                    bw = bw + sizecodeH
                Else
                    ' Any unrecognised symbology choice is rewritten in the combo box as Code128
                    ' before drawing, so the form shows what was actually printed.
                    ComboBox1.Text = "Code128"
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), aw + xwtw, bw, sizecodeW, sizecodeH)
                    bw = bw + sizecodeH
                End If
            End If
            ' One builder per label is shared by the three text lines. Each recognised choice
            ' clears it before appending, and description, reference and location text is cut to
            ' 30 characters.
            StHolder = New System.Text.StringBuilder()

            If chkl1.CheckState = CheckState.Checked Then 'linea1
                Dim txtiva2 As String = "" : Dim txtmona2 As String = ""
                If txtli1.Text = "Codigo" Then : StHolder.Length = 0
                    StHolder.Append(Db1.Item(0, linea).Value)
                    dw = FontStyle.Bold
                ElseIf txtli1.Text = "Descripción" Then
                    StHolder.Length = 0
                    StHolder.Append(Microsoft.VisualBasic.Left(Db1.Item(1, linea).Value, 30))
                    dw = FontStyle.Regular
                ElseIf txtli1.Text = "Referencia" Then
                    StHolder.Length = 0
                    StHolder.Append("Ref: " & Microsoft.VisualBasic.Left(Db1.Item(4, linea).Value, 30))
                    dw = FontStyle.Regular
                ElseIf txtli1.Text = "Ubicación" Then
                    StHolder.Length = 0
                    StHolder.Append("U/E: " & Microsoft.VisualBasic.Left(Db1.Item(12, linea).Value, 30))
                    dw = FontStyle.Regular
                ElseIf txtli1.Text = "Precio" Then
                    StHolder.Length = 0
                    StHolder.Append(an)
                    dw = FontStyle.Bold
                    txtiva2 = mone1 : txtmona2 = txtmonaStr
                    T1 = 1
                End If
                PrintFontw.Dispose()
                PrintFontw = New System.Drawing.Font("Arial", Convert.ToSingle(NuLinea1.Value), dw)
                Dim myRectangle As New System.Drawing.Rectangle(aw, bw, Vwidth - 10, PrintFontw.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(StHolder.ToString(), PrintFontw, System.Drawing.Brushes.Black, myRectangle, sf1)
                bw = bw + PrintFontw.GetHeight(ev.Graphics)

                ' T1 is declared before the loop and never reset, so it records which line last
                ' held the price. The extra total line is drawn only under that line and only when
                ' the tax option produced a total text.
                If T1 = 1 Then
                    If txtmona2.Length > 0 Then
                        Dim myRectangle2 As New System.Drawing.Rectangle(aw, bw, Vwidth - 10, PrintFontw.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(txtmona2, PrintFontw, System.Drawing.Brushes.Black, myRectangle2, sf1)
                        bw = bw + PrintFontw.GetHeight(ev.Graphics)
                    End If

                End If
            End If
            If chkl2.CheckState = CheckState.Checked Then 'linea2
                Dim txtiva2 As String = "" : Dim txtmona2 As String = ""
                If txtli2.Text = "Codigo" Then : StHolder.Length = 0
                    StHolder.Append(Db1.Item(0, linea).Value)
                    dw = FontStyle.Bold
                ElseIf txtli2.Text = "Descripción" Then
                    StHolder.Length = 0
                    StHolder.Append(Microsoft.VisualBasic.Left(Db1.Item(1, linea).Value, 30))
                    dw = FontStyle.Regular
                ElseIf txtli2.Text = "Referencia" Then
                    StHolder.Length = 0
                    StHolder.Append("Ref: " & Microsoft.VisualBasic.Left(Db1.Item(4, linea).Value, 30))
                    dw = FontStyle.Regular
                ElseIf txtli2.Text = "Ubicación" Then
                    StHolder.Length = 0
                    StHolder.Append("U/E: " & Microsoft.VisualBasic.Left(Db1.Item(12, linea).Value, 30))
                    dw = FontStyle.Regular
                ElseIf txtli2.Text = "Precio" Then
                    StHolder.Length = 0
                    StHolder.Append(an)
                    dw = FontStyle.Bold
                    txtiva2 = mone1 : txtmona2 = txtmonaStr
                    T1 = 2
                End If
                PrintFontw.Dispose()
                PrintFontw = New System.Drawing.Font("Arial", Convert.ToSingle(nu2.Value), dw)
                Dim myRectangle As New System.Drawing.Rectangle(aw, bw, Vwidth - 10, PrintFontw.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(StHolder.ToString(), PrintFontw, System.Drawing.Brushes.Black, myRectangle, sf1)
                bw = bw + PrintFontw.GetHeight(ev.Graphics)

                If T1 = 2 Then
                    If txtmona2.Length > 0 Then
                        Dim myRectangle2 As New System.Drawing.Rectangle(aw, bw, Vwidth - 10, PrintFontw.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(txtmona2, PrintFontw, System.Drawing.Brushes.Black, myRectangle2, sf1)
                        bw = bw + PrintFontw.GetHeight(ev.Graphics)
                    End If
                End If
            End If
            If chkl3.CheckState = CheckState.Checked Then 'linea3
                Dim txtiva2 As String = "" : Dim txtmona2 As String = ""
                If txtli3.Text = "Codigo" Then : StHolder.Length = 0
                    StHolder.Append(Db1.Item(0, linea).Value)
                    dw = FontStyle.Bold
                ElseIf txtli3.Text = "Descripción" Then
                    StHolder.Length = 0
                    StHolder.Append(Microsoft.VisualBasic.Left(Db1.Item(1, linea).Value, 30))
                    dw = FontStyle.Regular
                ElseIf txtli3.Text = "Referencia" Then
                    StHolder.Length = 0
                    StHolder.Append("Ref: " & Microsoft.VisualBasic.Left(Db1.Item(4, linea).Value, 30))
                    dw = FontStyle.Regular
                ElseIf txtli3.Text = "Ubicación" Then
                    StHolder.Length = 0
                    StHolder.Append("U/E: " & Microsoft.VisualBasic.Left(Db1.Item(12, linea).Value, 30))
                    dw = FontStyle.Regular
                ElseIf txtli3.Text = "Precio" Then
                    StHolder.Length = 0
                    StHolder.Append(an)
                    dw = FontStyle.Bold
                    txtiva2 = mone1 : txtmona2 = txtmonaStr
                    T1 = 3
                End If
                PrintFontw.Dispose()
                PrintFontw = New System.Drawing.Font("Arial", Convert.ToSingle(nu3.Value), dw)
                Dim myRectangle As New System.Drawing.Rectangle(aw, bw, Vwidth - 10, PrintFontw.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(StHolder.ToString(), PrintFontw, System.Drawing.Brushes.Black, myRectangle, sf1)
                bw = bw + PrintFontw.GetHeight(ev.Graphics)
                If T1 = 3 Then
                    If txtmona2.Length > 0 Then
                        Dim myRectangle2 As New System.Drawing.Rectangle(aw, bw, Vwidth - 10, PrintFontw.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(txtmona2, PrintFontw, System.Drawing.Brushes.Black, myRectangle2, sf1)
                        bw = bw + PrintFontw.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            If chkfecha.CheckState = CheckState.Checked Then
                PrintFontw.Dispose()
                PrintFontw = New System.Drawing.Font("Arial", CInt(Val(NuFecha.Value)), System.Drawing.FontStyle.Regular)

                Dim LafechaV As String = ""
                ' Column 5's first 10 characters are used as the date. An empty cell falls back to
                ' Main.LblFecaja, and either value is passed through GetLaFechaAqui before
                ' printing.
                If CStr(Db1.Item(5, linea).Value) <> "" Then
                    LafechaV = Microsoft.VisualBasic.Left(CStr(Db1.Item(5, linea).Value), 10)
                Else : LafechaV = Main.LblFecaja.Text
                End If
                StHolder.Length = 0
                StHolder.Append(GetLaFechaAqui(LafechaV))
                Dim myRectangle As New System.Drawing.Rectangle(aw, bw, Vwidth - 10, PrintFontw.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(StHolder.ToString(), PrintFontw, System.Drawing.Brushes.Black, myRectangle, sf1)
                bw = bw + PrintFontw.GetHeight(ev.Graphics)
            End If

            ' Column 3 gives how many copies of the row to print, and PorActual counts copies
            ' already drawn. For example, 3 gives copies at 0, 1 and 2, then the loop moves to the
            ' next row; a count of 0 or 1 prints one copy.
            If PorActual >= (Val(Db1.Item(3, linea).Value) - 1) Then
                linea += 1 : PorActual = 0
            Else : PorActual += 1
            End If

            ' Both counters grow once per label, one for the whole job and one for this page.
            ItemsImpresos += 1
            ItemsActuales += 1
        End While

        ' When the job total is reached, all counters reset and printing stops. Otherwise only the
        ' per-page counter resets and another page is requested, carrying on from the current
        ' linea and PorActual.
        If Not (ItemsImpresos < maximoTotal) Then
            ItemsImpresos = 0
            ItemsActuales = 0
            bw = 4 : aw = 10
            ev.HasMorePages = False
        Else
            ItemsActuales = 0
            bw = 4 : aw = 10
            ev.HasMorePages = True
        End If
        ' The last font built in the loop, and the string formats, are released before returning.
        PrintFontw.Dispose()
        sf.Dispose() : sf1.Dispose() : sf2.Dispose()
    End Sub

End Class
