' Draws one page of product labels for a PrintPage event, two per row and 390 units apart. Each
' pass of the loop reads the current grid row and works out net price, tax and totals from the
' row's tax rate. It then stacks an optional logo, company line, barcode, date and up to three
' text lines inside the label box. The row index, copy counter and per-page and overall item
' counters live outside the method, so each later PrintPage call continues where the last page
' stopped until the overall total is reached.
Imports System.Web
Imports System.Drawing.Printing
Imports System.Text
Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PosX and posy are locals, so every page starts at the top-left slot (30, 50); posyAct
    ''' measures how far down the current label has been filled.
    ''' </summary>
    Private Sub Rs4(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim PosX As Int32 = 30
        Dim posy As Int32 = 50
        Dim sf As New StringFormat
        Dim sf1 As New StringFormat(StringFormatFlags.NoClip)
        Dim sf2 As New StringFormat(StringFormatFlags.NoClip)
        Dim MobjFont As Font = New Font("Arial", 8, FontStyle.Regular)
        sf.Alignment = StringAlignment.Far
        ' The centered format is used for the text lines and price details, the left-aligned one
        ' for the company line and the date.
        sf1.Alignment = StringAlignment.Center
        sf2.Alignment = StringAlignment.Near
        Dim ivi As Double
        ' Prefix from txtprex plus the currency label, reused for the tax-inclusive price and for
        ' the untaxed price.
        Dim VLprex As String = txtprex.Text & " " & lblhidemoneda.Text
        Dim posyAct As Int32 = 0
        Dim sqitem As Double
        Dim ivi_only As Double
        Dim ivi_total As Double
        Dim total_price As String
        Dim ivi_imp As String
        Dim ivi_precio As String
        Dim ivi_total2 As String
        Dim elestilo As FontStyle
        Dim esivta As Short

        ' Stops when the page holds maxItems labels or when maximoTotal labels have been printed
        ' in all; both counters persist between calls.
        While ItemsActuales < maxItems And ItemsImpresos < maximoTotal

            ev.Graphics.DrawRectangle(Pens.Gray, PosX, posy - 5, Vwidth, Vheigh)

            ' Column 6 holds the row's tax name; matching one of names 1 to 3 picks that rate, and
            ' anything else gives a rate of 0.
            If Db1.Item(6, linea).Value = DevTaxNameSTR(1) Then
                ivi = Iva1
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(2) Then
                ivi = Iva2
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(3) Then
                ivi = Iva3
            Else
                ivi = 0
            End If
            If chkiva.CheckState = CheckState.Checked Then
                ' The name at index 0 prints as "(E)" with no tax, so the stored price is both the
                ' net amount and the total.
                If Db1.Item(6, linea).Value = DevTaxNameSTR(0) Then

                    ivi_imp = "(E)"
                    sqitem = Db1.Item(2, linea).Value
                    ivi_only = 0
                    ivi_total = sqitem

                    total_price = lblhidemoneda.Text & " " & My_Formati(sqitem, DecTot, 1)
                Else
                    If YesIva = True Then
                        ' The stored price includes tax, so it is divided by 1 plus the rate to
                        ' get the net price. For example, 116 at 16% gives a net of 100, tax of 16
                        ' and a total of 116. The divisor is 1 plus the rate over 100 in any
                        ' culture, so 12.5% gives 1.125.
                        sqitem = My_Formati(((Db1.Item(2, linea).Value / (1 + ivi / 100))), DecTot, 0)
                        ivi_only = My_Formati(CDbl(sqitem * CDbl(Format(ivi, "00.00")) / 100), DecTot, 0)
                        ivi_total = My_Formati(Db1.Item(2, linea).Value, DecTot, 0)
                    Else
                        sqitem = My_Formati(Db1.Item(2, linea).Value, DecTot, 0)
                        ' Here the stored price is net and tax is added on top: 100 at 16% gives
                        ' tax 16 and a total of 116. Format and CDbl round the rate to two
                        ' decimals first.
                        ivi_only = My_Formati(CDbl(sqitem * CDbl(Format(ivi, "00.00")) / 100), DecTot, 0)
                        ivi_total = My_Formati(CDbl(sqitem + ivi_only), DecTot, 0)
                    End If

                    ' The tax detail line holds the country tax label, the rate with two decimals,
                    ' the currency and the tax amount; the main price line shows only the net
                    ' amount.
                    ivi_imp = " " & IVApais.ToString & " " & Format(ivi, "0.00") & "% " & lblhidemoneda.Text & " " & ivi_only
                    total_price = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(sqitem, DecTot, 1)
                End If
                ' The second detail line is the tax-inclusive total behind the same prefix; for
                ' exempt rows it equals the stored price.
                ivi_precio = VLprex & " " & My_Formati(ivi_total, DecTot, 1)

                ivi_total2 = ""

                If chkotrasmonedas.CheckState = CheckState.Checked Then 'imprimir en otras monedas
                    ' A converted total is added only when the displayed currency equals Mone,
                    ' using the exchange rate looked up for Monex1.
                    If lblmoneda.Text = Mone.ToString Then
                        ivi_total2 = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(ivi_total, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    End If
                End If
            Else
                'pongo el precio de venta sin ivi y no uso svntauno
                'no imprimo el ivi
                'no imprimo el item del item
                'no puedo tomar el de la bandeja pq el precio podia tener ivi y sin ivi dependiendo si cambio al cobrar

                sqitem = My_Formati(Db1.Item(2, linea).Value, DecTot, 0)
                ' With tax off, the stored price is printed as is and both tax detail strings stay
                ' empty, so the price line prints alone.
                total_price = VLprex & " " & My_Formati(sqitem, DecTot, 1)

                ivi_imp = ""
                ivi_precio = ""

                ivi_total2 = ""

                If chkotrasmonedas.CheckState = CheckState.Checked Then 'imprimir en otras monedas
                    If lblmoneda.Text = Mone.ToString Then
                        ivi_total2 = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(sqitem, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    End If
                End If

            End If


            Dim vdx As Int32
            vdx = 0
            ' If the logo file exists, it is drawn 100 by 100 at the label's left, and vdx shifts
            ' the company line, barcode and date 130 units right to clear it.
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") = True Then
                ' Using disposes the image after drawing, which releases the file for the next
                ' label.
                Using logoImg As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                    ev.Graphics.DrawImage(logoImg, PosX + 10, posy + posyAct + 5, 100, 100)
                End Using
                vdx = 130
            End If


            ' The box height is two lines of the current font, measured before the company font
            ' replaces it.
            Dim lh As Int32 = CInt(MobjFont.GetHeight(ev.Graphics) * 2)

            If chkdatos.CheckState = CheckState.Checked Then
                MobjFont.Dispose()
                ' The company font size comes from NuDatosEmpresa; the old font is disposed before
                ' each replacement here and below.
                MobjFont = New Font("Arial", CInt(Val(NuDatosEmpresa.Value)), FontStyle.Regular)
                Dim rect = New Rectangle(PosX + vdx, posy + posyAct + 5, Vwidth - 10, lh)

                ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, MobjFont, Brushes.Black, rect, sf2)

                posyAct = CInt(posyAct + MobjFont.GetHeight(ev.Graphics) * 2)
            End If

            ' Fixed barcode size; the date column below also depends on this width, even when no
            ' barcode is drawn.
            sizecodeW = 140
            sizecodeH = 50

            If chkbarra.CheckState = CheckState.Checked Then
                If Me.ComboBox1.Text = "Code39" Then
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode39(Me.Db1.Item(0, linea).Value, False), PosX + vdx, posy + posyAct + 5, sizecodeW, sizecodeH)
                ElseIf Me.ComboBox1.Text = "Ean13" Then
                    ' EAN-13 is drawn only for numeric codes of at least 13 characters; a code
                    ' such as "12345" or "AB123" falls back to Code128.
                    If IsNumeric(Me.Db1.Item(0, linea).Value) = False Or CType(Me.Db1.Item(0, linea).Value, String).Length < 13 Then
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Me.Db1.Item(0, linea).Value, False), PosX + vdx, posy + posyAct + 5, sizecodeW, sizecodeH)
                    Else
                        ev.Graphics.DrawImage(ax.ReturnCodeBarEan13(Me.Db1.Item(0, linea).Value), PosX + vdx, posy + posyAct + 5, sizecodeW, sizecodeH)
                    End If

                ElseIf Me.ComboBox1.Text = "Qr" Then
                    ' The QR code is square, sized by the height and drawn without the 5-unit
                    ' offset; unlike the linear codes, it pushes the cursor down by its 50-unit
                    ' height.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Me.Db1.Item(0, linea).Value), PosX + vdx, posy + posyAct, sizecodeH, sizecodeH)
                    posyAct = posyAct + sizecodeH
                Else
                    ' Any other selection falls back to Code128, and the combo is set to show it.
                    Me.ComboBox1.Text = "Code128"
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Me.Db1.Item(0, linea).Value, False), PosX + vdx, posy + posyAct + 5, sizecodeW, sizecodeH)
                End If
            Else
                If vdx > 0 Then
                    ' Without a barcode, the cursor jumps 110 units so the text lines start below
                    ' the 100-unit logo.
                    posyAct = posyAct + 110
                End If

            End If

            Dim Base11 As New StringBuilder
            If chkfecha.CheckState = CheckState.Checked Then
                'fecha caducidad
                MobjFont.Dispose()
                MobjFont = New Font("Arial", CInt(Val(NuFecha.Value)), FontStyle.Regular)
                Dim f As String = ""
                ' Column 5 gives the date, cut to its first 10 characters; when it is empty, the
                ' date label from Main is used instead.
                If CStr(Me.Db1.Item(5, linea).Value) <> "" Then
                    f = Microsoft.VisualBasic.Left(Me.Db1.Item(5, linea).Value, 10)
                Else
                    f = Main.LblFecaja.Text
                End If
                Base11.Length = 0
                Base11.Append(GetLaFechaAqui(f))
                ' The date sits in a column right of the barcode: with no logo, 30 + 0 + 140 + 20
                ' = 190, and the width runs to the label's right edge at PosX + Vwidth.
                Dim posx3 As Int32 = PosX + vdx + sizecodeW + 20
                Dim rect2 = New Rectangle(posx3, posy + posyAct + 20, PosX + Vwidth - posx3, CInt(MobjFont.GetHeight(ev.Graphics)))
                ev.Graphics.DrawString(Base11.ToString, MobjFont, Brushes.Black, rect2, sf2)
                posyAct = CInt(posyAct + MobjFont.GetHeight(ev.Graphics))
            End If
            ' A gap of two lines of the current font keeps the text lines below the barcode area.
            posyAct = CInt(posyAct + MobjFont.GetHeight(ev.Graphics) * 2)

            ' Three slots are filled from the line checkboxes; the fourth stays empty and, like
            ' any unchecked line, is skipped by the loop.
            Dim vlis(3) As String
            Dim vpik(3) As Int32

            If chkl1.CheckState = CheckState.Checked Then
                vlis(0) = txtli1.Text
                vpik(0) = Convert.ToInt32(NuLinea1.Value)
            End If
            If chkl2.CheckState = CheckState.Checked Then
                vlis(1) = txtli2.Text
                vpik(1) = Convert.ToInt32(nu2.Value)
            End If
            If chkl3.CheckState = CheckState.Checked Then
                vlis(2) = txtli3.Text
                vpik(2) = Convert.ToInt32(nu3.Value)
            End If
            Dim cuanto As Int32 = UBound(vlis)
            For qs = 0 To cuanto
                If vlis(qs) <> "" Then
                    Dim ivi_imp0 As String = ""
                    Dim ivi_impx As String = ""
                    Dim total_price0 As String = ""
                    ' The line's chosen text decides its content: code and price in bold,
                    ' description and reference (first 30 characters) regular.
                    If vlis(qs) = "Codigo" Then
                        Base11.Length = 0
                        Base11.Append("Código: " & Db1.Item(0, linea).Value)
                        elestilo = FontStyle.Bold
                    ElseIf vlis(qs) = "Descripción" Then
                        Base11.Length = 0
                        Base11.Append(Db1.Item(1, linea).Value)
                        elestilo = FontStyle.Regular
                    ElseIf vlis(qs) = "Referencia" Then
                        Base11.Length = 0
                        Base11.Append("Ref: " & Microsoft.VisualBasic.Left(Db1.Item(4, linea).Value, 30))
                        elestilo = FontStyle.Regular
                    ElseIf vlis(qs) = "Precio" Then
                        Base11.Length = 0
                        Base11.Append(total_price)
                        elestilo = FontStyle.Bold
                        ' Only the price line copies the detail strings; other lines reset them to
                        ' empty, so esivta staying 1 afterwards prints nothing extra.
                        ivi_imp0 = ivi_imp
                        ivi_impx = ivi_precio
                        total_price0 = ivi_total2
                        esivta = 1
                    End If

                    MobjFont.Dispose()
                    ' Each line uses its own point size from vpik, and the cursor advances by that
                    ' font's height.
                    MobjFont = New Font("Arial", vpik(qs), elestilo)
                    Dim rect2 = New Rectangle(PosX, posy + posyAct, Vwidth - 10, CInt(MobjFont.GetHeight(ev.Graphics)))
                    ev.Graphics.DrawString(Base11.ToString, MobjFont, Brushes.Black, rect2, sf1)
                    posyAct = CInt(posyAct + MobjFont.GetHeight(ev.Graphics))

                    ' The tax detail, tax-inclusive total and other-currency total follow the
                    ' price in the same font, each printed only when non-empty.
                    If esivta = 1 Then 'agrega el detalle de iva de la linea
                        If ivi_imp0.Length > 0 Then
                            Dim rect3 = New Rectangle(PosX, posy + posyAct, Vwidth - 10, CInt(MobjFont.GetHeight(ev.Graphics)))
                            ev.Graphics.DrawString(ivi_imp0, MobjFont, Brushes.Black, rect3, sf1)
                            posyAct = CInt(posyAct + MobjFont.GetHeight(ev.Graphics))
                        End If
                        If ivi_impx.Length > 0 Then
                            Dim rect3 = New Rectangle(PosX, posy + posyAct, Vwidth - 10, CInt(MobjFont.GetHeight(ev.Graphics)))
                            ev.Graphics.DrawString(ivi_impx, MobjFont, Brushes.Black, rect3, sf1)
                            posyAct = CInt(posyAct + MobjFont.GetHeight(ev.Graphics))
                        End If
                        If total_price0.Length > 0 Then
                            Dim rect3 = New Rectangle(PosX, posy + posyAct, Vwidth - 10, CInt(MobjFont.GetHeight(ev.Graphics)))
                            ev.Graphics.DrawString(total_price0, MobjFont, Brushes.Black, rect3, sf1)
                            posyAct = CInt(posyAct + MobjFont.GetHeight(ev.Graphics))
                        End If
                    End If

                End If
            Next

            ' The cursor resets so the next label starts at the top of its box.
            posyAct = 0

            ' Column 3 is the copy count. With 3, PorActual goes 0, 1, 2 and then the row
            ' advances; an empty or zero count gives Val - 1 = -1, so one copy is printed.
            If PorActual >= Val(Db1.Item(3, linea).Value) - 1 Then
                linea = linea + 1
                PorActual = 0
            Else
                PorActual = PorActual + 1
            End If

            ' Two labels per row: x is 30 then 550, and after the 550 slot y drops 390 and x
            ' returns to 30.
            If PosX >= 550 Then
                posy = posy + 390
                PosX = 30
            Else
                PosX = PosX + 520
            End If

            ItemsImpresos += 1
            ItemsActuales += 1

        End While

        ' Once the overall total is reached, the counters are cleared for the next print job and
        ' printing ends. Otherwise only the page counter resets, and HasMorePages asks for another
        ' call that continues from linea and PorActual.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            posy = 50
            PosX = 30
            ev.HasMorePages = False
        Else
            posy = posy + 20
            ItemsActuales = 0
            posy = 50
            PosX = 30
            ev.HasMorePages = True
        End If
        ' Disposes whichever font was created last.
        MobjFont.Dispose()

    End Sub

End Class
