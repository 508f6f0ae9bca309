' Draws labels onto printer pages, one label per pass of a loop, taking each label's data from the
' current row of the Db1 grid. The form keeps linea, PorActual, ItemsActuales and ItemsImpresos
' between calls, so each page carries on where the previous one stopped. A row is repeated as many
' times as its copy column asks. Each label stacks optional blocks from top to bottom: a company
' line, a barcode, three configurable text lines and a date, with atualY holding the height used
' so far. The base, tax and other-currency amounts are worked out before drawing, from the form's
' checkboxes and the tax rates it holds.
Imports System.Data.OleDb
Imports System.Text

Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

#Region "Conse3"
    'Options
#End Region

    ''' <summary>
    ''' PrintPage handler that lays labels out three across, left to right and then down, until
    ''' either the page quota maxItems or the job total maximoTotal is reached. It then sets
    ''' HasMorePages, which either asks for another page or ends the print run.
    ''' </summary>
    Private Sub Rs1(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' ix and iy are the top-left corner of the current label in page units; as locals they
        ' restart at 20 and 40 on every page.
        Dim ix As Integer = 20
        Dim iy As Integer = 40
        Dim xFormat As New StringFormat()
        Dim xCenterFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim xNearFormat As New StringFormat(StringFormatFlags.NoClip)
        Dim xSegoeUIFont As New Font("Arial", 8, FontStyle.Regular)
        xFormat.Alignment = StringAlignment.Far
        xCenterFormat.Alignment = StringAlignment.Center
        xNearFormat.Alignment = StringAlignment.Near
        Dim iva As Double
        ' Currency prefix reused for the tax-inclusive total line.
        Dim symbolprex As String = txtprex.Text + " " + lblhidemoneda.Text
        Vwidth = 200 'Hundredth of a Inc
        Vheigh = 80  'Hundredth of a Inc
        Dim atualY As Int32
        Dim BasImpo As Double
        Dim ivaimp As Double
        Dim bastot As Double
        Dim DesTax As String
        Dim DesTot As String
        Dim RealTot As String
        Dim sb As New System.Text.StringBuilder
        Dim fontfont As FontStyle
        Dim ExtDesc0 As String
        Dim idpmerc As Short
        ' Each pass prints one label. ItemsActuales counts labels on this page and ItemsImpresos
        ' counts them across the whole job, so both must be reset by the code after the loop
        ' before another page or job can print.
        While (ItemsActuales < maxItems) And (ItemsImpresos < maximoTotal) 'Tic de la impresora 
            ' Column 6 holds the tax name and picks one of three rates; any other name leaves the
            ' rate at 0.
            If Db1.Item(6, linea).Value = DevTaxNameSTR(1) Then
                iva = Iva1
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(2) Then
                iva = Iva2
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(3) Then
                iva = Iva3
            Else
                iva = 0
            End If
            ' ExtDesc0 holds the amount in the other currency; clearing it for each label stops a
            ' previous label's conversion from carrying over when the currency check below fails.
            ExtDesc0 = ""
            ' With tax display on, three strings are built: DesTot holds the base price, DesTax
            ' the tax line, and RealTot the total plus any other-currency amount. With it off only
            ' DesTot is filled, and the two empty strings suppress the extra lines under the
            ' price.
            If chkiva.CheckState = CheckState.Checked Then
                Dim ExtDesc1 = ""
                ' Exempt items show "(E)" as the tax line and carry no tax. RealTot is cleared
                ' here but reassigned after the currency step, so it ends up holding only the
                ' other-currency text, or nothing.
                If Db1.Item(6, linea).Value = DevTaxNameSTR(0) Then
                    DesTax = "(E)"
                    BasImpo = Db1.Item(2, linea).Value
                    ivaimp = 0
                    bastot = BasImpo
                    DesTot = txtprex.Text + " " + lblhidemoneda.Text + " " + My_Formati(BasImpo, DecTot, 1)
                    RealTot = ""
                Else
                    ' YesIva means the grid price already includes tax, so the base is backed out
                    ' of it; otherwise the tax is added on top. At 16%, a price of 116 on the
                    ' first path gives base 100, tax 16 and total 116; a price of 100 on the
                    ' second gives base 100, tax 16 and total 116.
                    If YesIva Then
                        ' The divisor is 1 plus the rate as a fraction, the same in either locale:
                        ' 16% gives 1.16, 5% gives 1.05 and 12.5% gives 1.125.
                        BasImpo = My_Formati(Db1.Item(2, linea).Value / (1 + iva / 100), DecTot, 0)
                        ' Format(iva, "00.00") returns a string that is converted back to a number
                        ' for the multiplication, so the rate is rounded to two decimals before it
                        ' is used.
                        ivaimp = My_Formati(BasImpo * Format(iva, "00.00") / 100, DecTot, 0)
                        bastot = My_Formati(Db1.Item(2, linea).Value, DecTot, 0)
                    Else
                        BasImpo = My_Formati(Db1.Item(2, linea).Value, DecTot, 0)
                        ivaimp = My_Formati(BasImpo * Format(iva, "00.00") / 100, DecTot, 0)
                        bastot = My_Formati(BasImpo + ivaimp, DecTot, 0)
                    End If
                    ' The tax line shows the tax label, the rate to two decimals and the tax
                    ' amount in the displayed currency.
                    DesTax = " " + IVApais.ToString + " " + Format(iva, "0.00") + "% " + lblhidemoneda.Text + " " + CStr(ivaimp)
                    DesTot = txtprex.Text + " " + lblhidemoneda.Text + " " + My_Formati(BasImpo, DecTot, 1)
                    ExtDesc1 = symbolprex + " " + Format(bastot, "#,##0.00")
                End If
                ' The other-currency amount is added only when the label currency in lblmoneda
                ' equals Mone. It converts the tax-inclusive total at the rate looked up for
                ' Monex1.
                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    If lblmoneda.Text = Mone.ToString Then ExtDesc0 = " " + txtnameotrmone.Text + " " & PriceInDifMoneyDownS(bastot, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                End If
                RealTot = ExtDesc1 + ExtDesc0
            Else
                ' Without tax display the grid price is shown as it is, and any other-currency
                ' amount, converted from that price, is appended straight to DesTot.
                BasImpo = My_Formati(Db1.Item(2, linea).Value, DecTot, 0)
                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    If lblmoneda.Text = Mone.ToString Then ExtDesc0 = " " + txtnameotrmone.Text + " " & PriceInDifMoneyDownS(BasImpo, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                End If
                DesTot = txtprex.Text + " " + lblhidemoneda.Text + " " + My_Formati(BasImpo, DecTot, 1) + ExtDesc0
                DesTax = ""
                RealTot = ""
            End If
            ' The company line is drawn first, centred, in the size set by NuDatosEmpresa. Every
            ' block after it starts at iy + atualY and adds its own height to atualY.
            If chkdatos.CheckState = CheckState.Checked Then
                ' Each block disposes of the previous font before creating its own, so only one
                ' Font is alive at a time; the last one is disposed of after the loop.
                xSegoeUIFont.Dispose()
                xSegoeUIFont = New Font("Arial", CInt(Val(NuDatosEmpresa.Value)), FontStyle.Regular)
                Dim nrect As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(NombreEmpresa.ToString + " " + RifEmpresa.ToString, xSegoeUIFont, Brushes.Black, nrect, xCenterFormat)
                atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
            End If
            ' The margin is a tenth of the label width, so every label gets the same barcode width
            ' and position. With a width of 200 the margin is 20 and the barcode 160 wide.
            Dim auxhheight As Integer = Vwidth / 10
            ' sizecodeW and sizecodeH are form fields and are recomputed from the label size on
            ' every label.
            sizecodeW = Vwidth - auxhheight * 2
            sizecodeH = Vheigh / 2
            ' The barcode type comes from ComboBox1. Every type is drawn at the same left margin
            ' and moves atualY down by the barcode height, which is 40 for a label 80 high.
            If chkbarra.CheckState = CheckState.Checked Then
                If ComboBox1.Text = "Code39" Then
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode39(Db1.Item(0, linea).Value, False), ix + auxhheight, iy + atualY, sizecodeW, sizecodeH)
                    atualY = atualY + sizecodeH
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' EAN-13 is drawn only for values that are numeric and at least 13 characters
                    ' long; any other value is printed as Code 128, so the label still gets a
                    ' barcode.
                    If (Not IsNumeric(Db1.Item(0, linea).Value)) Or (CStr(Db1.Item(0, linea).Value).Length < 13) Then
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), ix + auxhheight, iy + atualY, sizecodeW, sizecodeH)
                        atualY = atualY + sizecodeH
                    Else
                        ev.Graphics.DrawImage(ax.ReturnCodeBarEan13(Db1.Item(0, linea).Value), ix + auxhheight, iy + atualY, sizecodeW, sizecodeH)
                        atualY = atualY + sizecodeH
                    End If
                ElseIf ComboBox1.Text = "Qr" Then
                    ' The QR image is drawn square, using the barcode height for both sides.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Db1.Item(0, linea).Value), ix + auxhheight, iy + atualY, sizecodeH, sizecodeH)
                    atualY = atualY + sizecodeH
                Else
                    ' Any other choice, an empty one included, is written back to the combo as
                    ' Code128 and drawn by a new CodigosBarraAll instance.
                    ComboBox1.Text = "Code128"
                    Dim ay As New CodigosBarraAll
                    ev.Graphics.DrawImage(ay.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), ix + auxhheight, iy + atualY, sizecodeW, sizecodeH)
                    atualY = atualY + sizecodeH
                End If
            End If
            ' A fresh builder for each label; every text block below clears it before appending.
            sb = New StringBuilder
            'L1
            If chkl1.CheckState = CheckState.Checked Then
                ' DesTot1 and RealTot2 stay empty unless this line shows the price, so the tax and
                ' total lines are drawn only under a price line. Text fields are cut to 30
                ' characters.
                Dim DesTot1 As String = ""
                Dim RealTot2 As String = ""
                If txtli1.Text = "Codigo" Then
                    sb.Length = 0
                    sb.Append(Db1.Item(0, linea).Value)
                    fontfont = FontStyle.Bold
                ElseIf txtli1.Text = "Descripción" Then
                    sb.Length = 0
                    sb.Append(Strings.Left(CStr(Db1.Item(1, linea).Value), 30))
                    fontfont = FontStyle.Regular
                ElseIf txtli1.Text = "Referencia" Then
                    sb.Length = 0
                    sb.Append("Ref: " + Strings.Left(CStr(Db1.Item(4, linea).Value), 30))
                    fontfont = FontStyle.Regular
                ElseIf txtli1.Text = "Ubicación" Then
                    sb.Length = 0
                    sb.Append("U/E: " + Strings.Left(CStr(Db1.Item(12, linea).Value), 30))
                    fontfont = FontStyle.Regular
                ElseIf txtli1.Text = "Precio" Then
                    sb.Length = 0
                    sb.Append(DesTot)
                    fontfont = FontStyle.Bold
                    DesTot1 = DesTax
                    RealTot2 = RealTot
                    ' idpmerc records which of the three lines shows the price, so only that block
                    ' draws the tax and total lines beneath it.
                    idpmerc = 1
                End If
                ' Font size comes from NuLinea1; the style is bold for the code and the price and
                ' regular for the other fields.
                xSegoeUIFont.Dispose()
                xSegoeUIFont = New Font("Arial", Convert.ToSingle(NuLinea1.Value), fontfont)
                Dim nrect As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(sb.ToString, xSegoeUIFont, Brushes.Black, nrect, xCenterFormat)
                atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
                ' The tax and total lines reuse the price line's font. Each is skipped when its
                ' string is empty, as when tax display is off.
                If idpmerc = 1 Then
                    If DesTot1.Length > 0 Then
                        Dim nrect2 As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(DesTot1, xSegoeUIFont, Brushes.Black, nrect2, xCenterFormat)
                        atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
                    End If
                    If RealTot2.Length > 0 Then
                        Dim nrect3 As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(RealTot2, xSegoeUIFont, Brushes.Black, nrect3, xCenterFormat)
                        atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
                    End If
                End If
            End If
            'L2
            If chkl2.CheckState = CheckState.Checked Then
                ' Same as the first text line, with txtli2 choosing the content and nu2 the font
                ' size.
                Dim DesTot1 As String = ""
                Dim RealTot2 As String = ""
                If txtli2.Text = "Codigo" Then
                    sb.Length = 0
                    sb.Append(Db1.Item(0, linea).Value)
                    fontfont = FontStyle.Bold
                ElseIf txtli2.Text = "Descripción" Then
                    sb.Length = 0
                    sb.Append(Strings.Left(CStr(Db1.Item(1, linea).Value), 30))
                    fontfont = FontStyle.Regular
                ElseIf txtli2.Text = "Referencia" Then
                    sb.Length = 0
                    sb.Append("Ref: " + Strings.Left(CStr(Db1.Item(4, linea).Value), 30))
                    fontfont = FontStyle.Regular
                ElseIf txtli2.Text = "Ubicación" Then
                    sb.Length = 0
                    sb.Append("U/E: " + Strings.Left(CStr(Db1.Item(12, linea).Value), 30))
                    fontfont = FontStyle.Regular
                ElseIf txtli2.Text = "Precio" Then
                    sb.Length = 0
                    sb.Append(DesTot)
                    fontfont = FontStyle.Bold
                    DesTot1 = DesTax
                    RealTot2 = RealTot
                    idpmerc = 2
                End If
                xSegoeUIFont.Dispose()
                xSegoeUIFont = New Font("Arial", Convert.ToSingle(nu2.Value), fontfont)
                Dim nrect As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(sb.ToString, xSegoeUIFont, Brushes.Black, nrect, xCenterFormat)
                atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
                If idpmerc = 2 Then
                    If DesTot1.Length > 0 Then
                        Dim nrect2 As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(DesTot1, xSegoeUIFont, Brushes.Black, nrect2, xCenterFormat)
                        atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
                    End If
                    If RealTot2.Length > 0 Then
                        Dim nrect3 As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(RealTot2, xSegoeUIFont, Brushes.Black, nrect3, xCenterFormat)
                        atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
                    End If
                End If
            End If
            'L3
            If chkl3.CheckState = CheckState.Checked Then
                ' Same again, with txtli3 and nu3.
                Dim DesTot1 As String = ""
                Dim RealTot2 As String = ""
                If txtli3.Text = "Codigo" Then
                    sb.Length = 0
                    sb.Append(Db1.Item(0, linea).Value)
                    fontfont = FontStyle.Bold
                ElseIf txtli3.Text = "Descripción" Then
                    sb.Length = 0
                    sb.Append(Strings.Left(CStr(Db1.Item(1, linea).Value), 30))
                    fontfont = FontStyle.Regular
                ElseIf txtli3.Text = "Referencia" Then
                    sb.Length = 0
                    sb.Append("Ref: " + Strings.Left(CStr(Db1.Item(4, linea).Value), 30))
                    fontfont = FontStyle.Regular
                ElseIf txtli3.Text = "Ubicación" Then
                    sb.Length = 0
                    sb.Append("U/E: " + Strings.Left(CStr(Db1.Item(12, linea).Value), 30))
                    fontfont = FontStyle.Regular
                ElseIf txtli3.Text = "Precio" Then
                    sb.Length = 0
                    sb.Append(DesTot)
                    fontfont = FontStyle.Bold
                    DesTot1 = DesTax
                    RealTot2 = RealTot
                    idpmerc = 3
                End If
                xSegoeUIFont.Dispose()
                xSegoeUIFont = New Font("Arial", Convert.ToSingle(nu3.Value), fontfont)
                Dim nrect As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(sb.ToString, xSegoeUIFont, Brushes.Black, nrect, xCenterFormat)
                atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
                If idpmerc = 3 Then
                    If DesTot1.Length > 0 Then
                        Dim nrect2 As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(DesTot1, xSegoeUIFont, Brushes.Black, nrect2, xCenterFormat)
                        atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
                    End If
                    If RealTot2.Length > 0 Then
                        Dim nrect3 As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                        ev.Graphics.DrawString(RealTot2, xSegoeUIFont, Brushes.Black, nrect3, xCenterFormat)
                        atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
                    End If
                End If
            End If
            ' The date is the first 10 characters of column 5; an empty cell falls back to the
            ' date shown on the main form. GetLaFechaAqui formats whichever one is used.
            If chkfecha.CheckState = CheckState.Checked Then
                xSegoeUIFont.Dispose()
                xSegoeUIFont = New Font("Arial", CInt(Val(NuFecha.Value)), FontStyle.Regular)
                Dim fecha As String = ""
                If CStr(Db1.Item(5, linea).Value) <> "" Then
                    fecha = Strings.Left(CStr(Db1.Item(5, linea).Value), 10)
                Else
                    fecha = Main.LblFecaja.Text
                End If
                sb.Length = 0
                sb.Append(GetLaFechaAqui(fecha))
                Dim nrect As New Rectangle(ix, iy + atualY, Vwidth - 10, xSegoeUIFont.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(sb.ToString, xSegoeUIFont, Brushes.Black, nrect, xCenterFormat)
                atualY = atualY + xSegoeUIFont.GetHeight(ev.Graphics)
            End If
            ' Resetting atualY makes the next label start at its own top, so the vertical cut line
            ' below is drawn from the current label's top edge.
            atualY = 0
            'linea de corte
            If chkcut.CheckState = CheckState.Checked Then
                ' The horizontal cut line runs 90 units below the label top, just above the next
                ' row, which starts 100 units lower. It spans the whole page width.
                ev.Graphics.DrawLine(Pens.LightGray, 1, iy + 90, 800, iy + 90)
            End If
            ' Column 3 is how many copies of the row to print. With 3, the row prints at PorActual
            ' 0, 1 and 2, then linea moves on.
            If PorActual >= Val(Db1.Item(3, linea).Value) - 1 Then
                linea = linea + 1
                PorActual = 0
            Else
                PorActual = PorActual + 1
            End If
            ' Labels sit at x 20, 300 and 580. After the third, ix is no longer under 560, so the
            ' next label starts a new row 100 units lower at x 20.
            If ix < 560 Then
                If chkcut.CheckState = CheckState.Checked Then
                    ' The vertical cut line at ix + 250 falls in the gap between this 200-wide
                    ' label and the next one, 280 units to the right. It runs from the label top
                    ' down to 1020.
                    ev.Graphics.DrawLine(Pens.LightGray, ix + 250, iy + atualY, ix + 250, 1020)
                End If
                ix = ix + 280
            Else
                iy = iy + 100
                ix = 20
            End If
            ItemsImpresos += 1
            ItemsActuales += 1
        End While
        ' Once the job total is reached, every counter is reset so that a later print starts from
        ' zero, and printing stops. Otherwise only the page counter is cleared and another page is
        ' requested. linea and PorActual keep their values, so the next call resumes with the next
        ' row or copy.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            iy = 40
            ix = 20
            ev.HasMorePages = False
        Else
            iy = iy + 20
            ItemsActuales = 0
            ix = 20
            iy = 40
            ev.HasMorePages = True
        End If
        ' Disposes of the last font created in the loop, or of the first one if no label was
        ' printed.
        xSegoeUIFont.Dispose()
    End Sub

End Class
