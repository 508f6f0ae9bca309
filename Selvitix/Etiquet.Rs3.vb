' Draws one printed page of product labels for the PrintPage event, placing them three across in
' rows 165 units apart. Each label takes its data from the Db1 grid row indexed by linea, and that
' row's quantity column sets how many labels in a row repeat it before linea moves on. The
' counters linea, PorActual, ItemsImpresos and ItemsActuales are not declared here, so they carry
' progress from one page call to the next. Within a label, iy adds up the height of each optional
' block (company header, logo, barcode, date and three chosen text lines), so each block sits
' below the one before it.
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws labels until the per-page limit maxItems or the overall limit maximoTotal is reached,
    ''' then sets HasMorePages so that printing calls this again for the next page. Because
    ''' marginLeft and marginTop are locals, every page starts its grid at 30, 50.
    ''' </summary>
    Private Sub Rs3(sender As Object, ev As PrintPageEventArgs)
        Dim marginLeft As Integer = 30, marginTop As Integer = 50
        Dim format As New StringFormat()
        Dim format0 As New StringFormat(StringFormatFlags.NoClip)
        Dim format1 As New StringFormat(StringFormatFlags.NoClip)
        Dim SimpleFont As New Font("Arial", 8, FontStyle.Regular)
        Dim Riff, ConIVAdoble, Guardo, SinBoni As String
        format.Alignment = StringAlignment.Far
        ' Centered text is used for the full-width lines, and near alignment is used for the date,
        ' which sits beside the logo.
        format0.Alignment = StringAlignment.Center
        format1.Alignment = StringAlignment.Near
        Dim ivat As Double
        ' Currency prefix used on the total-with-tax line.
        Dim nx As String = txtprex.Text & " " & lblhidemoneda.Text
        Dim IvaPrice, IvaTax, IvaTot As Double
        Dim szG As String
        Dim iy, dx As Integer
        Dim texto As StringBuilder
        Dim fontStyleX As FontStyle
        Dim wrt As Short
        While ItemsActuales < maxItems And ItemsImpresos < maximoTotal
            ' Border of the label, started 5 units above marginTop so that text drawn at marginTop
            ' has a small top gap.
            ev.Graphics.DrawRectangle(Pens.Gray, marginLeft, marginTop - 5, Vwidth, Vheigh)
            ' The rate comes from matching column 6 against tax names 1 to 3. Any other value,
            ' including DevTaxNameSTR(0), gives a rate of 0.
            If Db1.Item(6, linea).Value = DevTaxNameSTR(1) Then
                ivat = Iva1
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(2) Then
                ivat = Iva2
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(3) Then
                ivat = Iva3
            Else
                ivat = 0
            End If
            ' Cleared for each label so that the other-currency text from the previous label is
            ' not carried over. In the branch without tax it is appended while still empty.
            szG = ""
            ' With tax shown, the price splits into three strings: Riff holds the base price,
            ' Guardo the rate and tax amount, and SinBoni the total plus any other-currency
            ' amount.
            If chkiva.CheckState = CheckState.Checked Then
                ConIVAdoble = ""
                ' Rows whose tax name is DevTaxNameSTR(0) are treated as exempt: they have no tax,
                ' the total equals the price, and the marker is "(E)".
                If Db1.Item(6, linea).Value = DevTaxNameSTR(0) Then
                    Guardo = "(E)"
                    IvaPrice = Db1.Item(2, linea).Value
                    IvaTax = 0
                    IvaTot = IvaPrice
                    Riff = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(IvaPrice, DecTot, 1)
                    SinBoni = ""
                Else
                    If YesIva = True Then
                        ' The divisor is one plus the rate over 100, so 8% gives 1.08 and 16%
                        ' gives 1.16 whatever the decimal separator. A stored price of 116 then
                        ' splits into 100 base, 16 tax and 116 total.
                        IvaPrice = (My_Formati(CDbl(Db1.Item(2, linea).Value) / (1 + ivat / 100), DecTot))
                        IvaTax = (My_Formati(IvaPrice * CDbl(Microsoft.VisualBasic.Format(ivat, "00.00")) / 100, DecTot))
                        IvaTot = CDbl(My_Formati(CDbl(Db1.Item(2, linea).Value), DecTot))
                    Else
                        ' Here the stored price is the base. For example, 100 at 16% gives a tax
                        ' of 16 and a total of 116.
                        IvaPrice = My_Formati(CDbl(Db1.Item(2, linea).Value), DecTot)
                        IvaTax = My_Formati(IvaPrice * CDbl(Microsoft.VisualBasic.Format(ivat, "00.00")) / 100, DecTot)
                        IvaTot = My_Formati(IvaPrice + IvaTax, DecTot)
                    End If
                    Guardo = " " & IVApais.ToString & " " & Microsoft.VisualBasic.Format(ivat, "0.00") & "% " & lblhidemoneda.Text & " " & IvaTax
                    Riff = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(IvaPrice, DecTot, 1)
                    ConIVAdoble = (nx & " " & Microsoft.VisualBasic.Format(IvaTot, "#,##0.00"))
                End If
                ' The other-currency amount is added only when the shown currency equals Mone. It
                ' converts the total with the exchange value looked up for Monex1.
                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    If lblmoneda.Text = Mone.ToString Then 'moneda nacional mas bolivares igual nacionales
                        szG = String.Concat(Space(1) & txtnameotrmone.Text & " " & PriceInDifMoneyDownS(IvaTot, DevMonedaValorcambioInternaDBL(Monex1.ToString)))
                    End If
                End If
                ' In the exempt case ConIVAdoble is empty, so SinBoni holds only the
                ' other-currency text, if any.
                SinBoni = ConIVAdoble & szG

            Else
                ' Without tax, only the stored price is printed, with the lblmoneda label. Guardo
                ' and SinBoni are empty, so a Precio line gets no extra lines under it.
                IvaPrice = My_Formati(CDbl(Db1.Item(2, linea).Value), DecTot)
                Riff = txtprex.Text & " " & lblmoneda.Text & " " & My_Formati(IvaPrice, DecTot, 1) & szG
                Guardo = "" : SinBoni = ""
            End If
            If chkdatos.CheckState = CheckState.Checked Then
                ' Each font is disposed before it is replaced, so no GDI font handle is left
                ' behind. The same pattern repeats below and at the end. The size comes from the
                ' numeric control.
                SimpleFont.Dispose()
                SimpleFont = New Font("Arial", CInt(Val(NuDatosEmpresa.Value)), FontStyle.Regular)
                ' Company name and ID are centered across the label width minus 10, and iy moves
                ' down by one line height.
                Dim r1 As New Rectangle(marginLeft, marginTop + iy, Vwidth - 10, SimpleFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(String.Concat(NombreEmpresa.ToString & " " & RifEmpresa.ToString), SimpleFont, Brushes.Black, r1, format0)
                iy = iy + SimpleFont.GetHeight(ev.Graphics)
            End If
            dx = 0
            ' When the logo file exists, it is drawn 50 by 50 at the left, and dx = 70 pushes the
            ' barcode and date to the right of it.
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                Using logoImg As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                    ev.Graphics.DrawImage(logoImg, marginLeft + 10, marginTop + (iy + 5), 50, 50)
                End Using
                dx = 70
            End If

            ' The barcode fills the width left over after the logo. For example, with Vwidth 250
            ' and a logo it is 250 - 80 = 170 wide and 50 high.
            sizecodeW = Vwidth - (dx + 10)
            sizecodeH = 50
            If chkbarra.CheckState = CheckState.Checked Then
                If ComboBox1.Text = "Code39" Then
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode39(Db1.Item(0, linea).Value, False), marginLeft + dx, marginTop + (iy + 5), sizecodeW, sizecodeH)
                    iy = iy + sizecodeH
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' EAN-13 is used only for a numeric code of at least 13 characters. Any other
                    ' code falls back to Code128.
                    If Not IsNumeric(Db1.Item(0, linea).Value) Or CStr(Db1.Item(0, linea).Value).Length < 13 Then
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), marginLeft + dx, marginTop + (iy + 5), sizecodeW, sizecodeH)
                        iy = iy + sizecodeH
                    Else
                        ev.Graphics.DrawImage(ax.ReturnCodeBarEan13(Db1.Item(0, linea).Value), marginLeft + dx, marginTop + (iy + 5), sizecodeW, sizecodeH)
                        iy = iy + sizecodeH
                    End If
                ElseIf ComboBox1.Text = "Qr" Then
                    ' The QR code is drawn as a 50 by 50 square, without the 5-unit offset the
                    ' linear codes use.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Db1.Item(0, linea).Value), marginLeft + dx, marginTop + iy, sizecodeH, sizecodeH)
                    iy = iy + sizecodeH
                Else
                    ' Any other selection is reset to Code128 and printed in that format.
                    ComboBox1.Text = "Code128"
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), marginLeft + dx, marginTop + (iy + 5), sizecodeW, sizecodeH)
                    iy = iy + sizecodeH
                End If
            Else
                ' With a logo but no barcode, iy moves down 40 so the following lines fall mostly
                ' below the 50-unit logo.
                If dx > 0 Then
                    iy = iy + 40
                End If
            End If

            ' One builder is reused for the date and for all three lines. Each use clears its
            ' length first.
            texto = New StringBuilder
            If chkfecha.CheckState = CheckState.Checked Then
                SimpleFont.Dispose()
                SimpleFont = New Font("Arial", CInt(Val(NuFecha.Value)), FontStyle.Regular)
                Dim FechaA As String = ""
                ' The date comes from the first 10 characters of column 5. When that cell is
                ' empty, it falls back to Main.LblFecaja.Text. Either value is formatted by
                ' GetLaFechaAqui.
                If Not CStr(Db1.Item(5, linea).Value) = "" Then
                    FechaA = Microsoft.VisualBasic.Left(Db1.Item(5, linea).Value, 10)
                Else
                    FechaA = Main.LblFecaja.Text
                End If
                texto.Length = 0 : texto.Append(GetLaFechaAqui(FechaA))
                ' Placed beside the logo at dx and left-aligned, within the barcode width.
                Dim r1 As New Rectangle(marginLeft + dx, marginTop + iy, sizecodeW, SimpleFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(texto.ToString, SimpleFont, Brushes.Black, r1, format1)
                iy = iy + SimpleFont.GetHeight(ev.Graphics)
            End If

            If chkl1.CheckState = CheckState.Checked Then
                ' Inside this block, ax and az are local strings that hide the barcode generator
                ' ax used above. They receive Guardo and SinBoni only when the line shows the
                ' price.
                Dim ax, az As String : ax = "" : az = ""
                ' The line text picks the content: the code in bold from column 0, the description
                ' from column 1, or the reference and location from columns 4 and 12 cut to 30
                ' characters. Precio selects the price string built above.
                If txtli1.Text = "Codigo" Then
                    texto.Length = 0 : texto.Append("Código: " & Db1.Item(0, linea).Value)
                    fontStyleX = FontStyle.Bold
                ElseIf txtli1.Text = "Descripción" Then
                    texto.Length = 0 : texto.Append(Db1.Item(1, linea).Value)
                    fontStyleX = FontStyle.Regular
                ElseIf txtli1.Text = "Referencia" Then
                    texto.Length = 0 : texto.Append("Ref: " & Microsoft.VisualBasic.Left(Db1.Item(4, linea).Value, 30))
                    fontStyleX = FontStyle.Regular
                ElseIf txtli1.Text = "Ubicación" Then
                    texto.Length = 0 : texto.Append("U/E: " & Microsoft.VisualBasic.Left(Db1.Item(12, linea).Value, 30))
                    fontStyleX = FontStyle.Regular
                ElseIf txtli1.Text = "Precio" Then
                    texto.Length = 0 : texto.Append(Riff)
                    ' wrt records that this line printed the price, so the rate and total lines
                    ' follow it in the same bold font.
                    fontStyleX = FontStyle.Bold : ax = Guardo : az = SinBoni : wrt = 1
                End If
                SimpleFont.Dispose()
                SimpleFont = New Font("Arial", Convert.ToSingle(NuLinea1.Value), fontStyleX)
                Dim r0 As New Rectangle(marginLeft, marginTop + iy, Vwidth - 10, SimpleFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(texto.ToString, SimpleFont, Brushes.Black, r0, format0)
                iy = iy + SimpleFont.GetHeight(ev.Graphics)
                ' Each extra line is drawn only when it is non-empty. An exempt row therefore
                ' shows "(E)" and possibly the other-currency line, but no total line.
                If wrt = 1 Then
                    If ax.Length > 0 Then
                        Dim r01 As New Rectangle(marginLeft, marginTop + iy, Vwidth - 10, SimpleFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(ax, SimpleFont, Brushes.Black, r01, format0)
                        iy = iy + SimpleFont.GetHeight(ev.Graphics)
                    End If
                    If az.Length > 0 Then
                        Dim r011 As New Rectangle(marginLeft, marginTop + iy, Vwidth - 10, SimpleFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(az, SimpleFont, Brushes.Black, r011, format0)
                        iy = iy + SimpleFont.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            ' The second line works like the first, but uses size nu2 and marks the price with wrt
            ' = 2.
            If chkl2.CheckState = CheckState.Checked Then
                Dim ax, az As String : ax = "" : az = ""
                If txtli2.Text = "Codigo" Then
                    texto.Length = 0 : texto.Append("Código: " & Db1.Item(0, linea).Value)
                    fontStyleX = FontStyle.Bold
                ElseIf txtli2.Text = "Descripción" Then
                    texto.Length = 0 : texto.Append(Db1.Item(1, linea).Value)
                    fontStyleX = FontStyle.Regular
                ElseIf txtli2.Text = "Referencia" Then
                    texto.Length = 0 : texto.Append("Ref: " & Microsoft.VisualBasic.Left(Db1.Item(4, linea).Value, 30))
                    fontStyleX = FontStyle.Regular
                ElseIf txtli2.Text = "Ubicación" Then
                    texto.Length = 0 : texto.Append("U/E: " & Microsoft.VisualBasic.Left(Db1.Item(12, linea).Value, 30))
                    fontStyleX = FontStyle.Regular
                ElseIf txtli2.Text = "Precio" Then
                    texto.Length = 0 : texto.Append(Riff)
                    fontStyleX = FontStyle.Bold : ax = Guardo : az = SinBoni : wrt = 2
                End If
                SimpleFont.Dispose()
                SimpleFont = New Font("Arial", Convert.ToSingle(nu2.Value), fontStyleX)
                Dim r0 As New Rectangle(marginLeft, marginTop + iy, Vwidth - 10, SimpleFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(texto.ToString, SimpleFont, Brushes.Black, r0, format0)
                iy = iy + SimpleFont.GetHeight(ev.Graphics)
                If wrt = 2 Then
                    If ax.Length > 0 Then
                        Dim r01 As New Rectangle(marginLeft, marginTop + iy, Vwidth - 10, SimpleFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(ax, SimpleFont, Brushes.Black, r01, format0)
                        iy = iy + SimpleFont.GetHeight(ev.Graphics)
                    End If
                    If az.Length > 0 Then
                        Dim r011 As New Rectangle(marginLeft, marginTop + iy, Vwidth - 10, SimpleFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(az, SimpleFont, Brushes.Black, r011, format0)
                        iy = iy + SimpleFont.GetHeight(ev.Graphics)
                    End If
                End If
            End If

            ' The third line works like the first, but uses size nu3 and marks the price with wrt
            ' = 3.
            If chkl3.CheckState = CheckState.Checked Then
                Dim ax, az As String : ax = "" : az = ""
                If txtli3.Text = "Codigo" Then
                    texto.Length = 0 : texto.Append("Código: " & Db1.Item(0, linea).Value)
                    fontStyleX = FontStyle.Bold
                ElseIf txtli3.Text = "Descripción" Then
                    texto.Length = 0 : texto.Append(Db1.Item(1, linea).Value)
                    fontStyleX = FontStyle.Regular
                ElseIf txtli3.Text = "Referencia" Then
                    texto.Length = 0 : texto.Append("Ref: " & Microsoft.VisualBasic.Left(Db1.Item(4, linea).Value, 30))
                    fontStyleX = FontStyle.Regular
                ElseIf txtli3.Text = "Ubicación" Then
                    texto.Length = 0 : texto.Append("U/E: " & Microsoft.VisualBasic.Left(Db1.Item(12, linea).Value, 30))
                    fontStyleX = FontStyle.Regular
                ElseIf txtli3.Text = "Precio" Then
                    texto.Length = 0 : texto.Append(Riff)
                    fontStyleX = FontStyle.Bold : ax = Guardo : az = SinBoni : wrt = 3
                End If
                SimpleFont.Dispose()
                SimpleFont = New Font("Arial", Convert.ToSingle(nu3.Value), fontStyleX)
                Dim r9 As New Rectangle(marginLeft, marginTop + iy, Vwidth - 10, SimpleFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(texto.ToString, SimpleFont, Brushes.Black, r9, format0)
                iy = iy + SimpleFont.GetHeight(ev.Graphics)
                If wrt = 3 Then
                    If ax.Length > 0 Then
                        Dim r01 As New Rectangle(marginLeft, marginTop + iy, Vwidth - 10, SimpleFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(ax, SimpleFont, Brushes.Black, r01, format0)
                        iy = iy + SimpleFont.GetHeight(ev.Graphics)
                    End If
                    If az.Length > 0 Then
                        Dim r011 As New Rectangle(marginLeft, marginTop + iy, Vwidth - 10, SimpleFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(az, SimpleFont, Brushes.Black, r011, format0)
                        iy = iy + SimpleFont.GetHeight(ev.Graphics)
                    End If
                End If
            End If
            ' The vertical offset restarts at 0 for the next label.
            iy = 0
            ' Column 3 is the number of copies of this row. With 3, PorActual goes 0, 1, 2, and
            ' the third label moves linea to the next row. A count of 0 or 1 gives one label,
            ' because 0 >= -1 or 0 >= 0.
            If PorActual >= Val(Db1.Item(3, linea).Value) - 1 Then
                linea = linea + 1
                PorActual = 0
            Else
                PorActual += 1
            End If
            ' The columns fall at x = 30, 290 and 550. After 550, the next label starts a new row
            ' 165 lower, back at 30.
            If marginLeft < 500 Then
                marginLeft += 260
            Else
                marginTop += 165 : marginLeft = 30
            End If
            ' ItemsImpresos counts labels for the whole job, and ItemsActuales counts labels on
            ' this page.
            ItemsImpresos += 1 : ItemsActuales += 1
        End While

        ' Once every label is printed, both counters return to zero so that a later print starts
        ' fresh, and no further page is requested.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            marginTop = 50
            marginLeft = 30
            ev.HasMorePages = False
        Else
            marginTop = marginTop + 20
            ItemsActuales = 0
            marginTop = 50
            marginLeft = 30
            ev.HasMorePages = True
        End If
        ' Releases the last font created in the loop.
        SimpleFont.Dispose()
    End Sub

End Class
