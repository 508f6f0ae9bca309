' Prints product labels for a PrintDocument page, one label per loop pass, from rows of the Db1
' grid. Shared form fields hold the paging state across PrintPage events: linea is the current
' row, PorActual counts copies already printed of that row, ItemsActuales counts labels on this
' page, and ItemsImpresos counts labels in the whole job. Each label is drawn in a fixed order:
' border, price and tax strings, logo, company line, barcode, date, then up to three chosen text
' lines. Grupos is the running vertical offset inside the current label.
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    Private Sub Rs5(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' Xc and Yc are the label's top-left corner in page units. The shared font is disposed and
        ' replaced each time a section needs another size, and it is disposed once more after the
        ' loop.
        Dim Xc As Integer = 30
        Dim Yc As Integer = 50
        Dim alineadoDerecha As New System.Drawing.StringFormat()
        Dim AlineadoC As New System.Drawing.StringFormat(StringFormatFlags.NoClip)
        Dim AlineadoL As New System.Drawing.StringFormat(StringFormatFlags.NoClip)
        Dim font As New System.Drawing.Font("Arial", CSng(8), FontStyle.Regular)
        alineadoDerecha.Alignment = StringAlignment.Far
        AlineadoC.Alignment = StringAlignment.Center
        AlineadoL.Alignment = StringAlignment.Near
        Dim IVa As Double = 0
        Dim GruposSeg As Int32 = 0

        Dim WriteMonPri As String = txtprex.Text & " " & lblhidemoneda.Text

        Dim TWMonSecundaria As String = ""
        Dim TWMonPrincipal As String = ""

        Dim Grupos As Int32 = 0
        ' maxItems caps labels per page and maximoTotal caps labels for the whole job. Whichever
        ' limit is reached first ends this page.
        While ItemsActuales < maxItems And ItemsImpresos < maximoTotal

            ev.Graphics.DrawRectangle(Pens.Gray, Xc, Yc - 5, Vwidth, Vheigh)

            ' Column 6 holds the row's tax name, and it is matched against the tax names at
            ' indexes 1 to 3. Any other name, including the exempt name at index 0, gives a rate
            ' of 0.
            If Db1.Item(6, linea).Value = DevTaxNameSTR(1) Then
                IVa = Iva1
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(2) Then
                IVa = Iva2
            ElseIf Db1.Item(6, linea).Value = DevTaxNameSTR(3) Then
                IVa = Iva3
            Else
                IVa = 0
            End If

            Dim TotalOne As Double
            Dim TotalTwo As Double
            Dim TotalThree As Double

            Dim WriteMonSec As String = ""
            Dim Wmon2av As String = ""

            ' With the tax option on, TotalOne is the net price, TotalTwo the tax and TotalThree
            ' the gross price. With it off, only the grid price in TotalOne is shown.
            If chkiva.CheckState = CheckState.Checked Then

                ' Rows carrying the tax name at index 0 are marked "(E)" and print their grid
                ' price unchanged as both net and gross.
                If Db1.Item(6, linea).Value = DevTaxNameSTR(0) Then

                    WriteMonSec = "(E)"
                    TotalOne = Db1.Item(2, linea).Value
                    TotalTwo = 0
                    TotalThree = TotalOne
                    Wmon2av = lblhidemoneda.Text & " " & My_Formati(TotalOne, DecTot, 1)
                Else
                    If YesIva = True Then
                        ' The tax-included price is divided by 1 plus the rate. With IVa 16 the
                        ' divisor is 1.16, so 116 splits into 100 base and 16 tax.
                        TotalOne = My_Formati(CDbl(Db1.Item(2, linea).Value) / (1 + IVa / 100), DecTot, 0)
                        ' Formatting the rate with "00.00" and converting it back rounds it to two
                        ' decimals before the tax is computed.
                        TotalTwo = My_Formati(TotalOne * CDbl(Format(IVa, "00.00")) / 100, DecTot, 0)
                        TotalThree = My_Formati(Db1.Item(2, linea).Value, DecTot, 0)
                    Else
                        TotalOne = My_Formati(Db1.Item(2, linea).Value, DecTot, 0)
                        TotalTwo = My_Formati(TotalOne * CDbl(Format(IVa, "00.00")) / 100, DecTot, 0)
                        TotalThree = My_Formati(TotalOne + TotalTwo, DecTot, 0)
                    End If

                    WriteMonSec = " " & IVApais.ToString & " " & Format(IVa, "0.00") & "% " & lblhidemoneda.Text & " " & TotalTwo
                    Wmon2av = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(TotalOne, DecTot, 1)
                End If

                TWMonPrincipal = WriteMonPri & " " & My_Formati(TotalThree, DecTot, 1)

                TWMonSecundaria = ""

                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    ' A second-currency price is only produced when the label's currency equals
                    ' Mone. It converts the gross total using the exchange value looked up for
                    ' Monex1.
                    If lblmoneda.Text = Mone.ToString Then
                        TWMonSecundaria = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(TotalThree, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    End If
                Else
                    TWMonSecundaria = ""
                End If

            Else
                TotalOne = My_Formati(Db1.Item(2, linea).Value, DecTot, 0)
                Wmon2av = WriteMonPri & " " & My_Formati(TotalOne, DecTot, 1)

                WriteMonSec = ""
                TWMonPrincipal = ""
                TWMonSecundaria = ""

                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    If lblmoneda.Text = Mone.ToString Then
                        TWMonSecundaria = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(TotalOne, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    End If
                Else
                    TWMonSecundaria = ""
                End If

            End If

            ' When the logo file exists, it is drawn at 100x100. GruposSeg is then set to 130,
            ' which shifts the company line, barcode and date 130 units to the right of the logo.
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                Using logo As System.Drawing.Image = System.Drawing.Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                    ev.Graphics.DrawImage(logo, Xc + 10, Yc + (Grupos + 5), 100, 100)
                End Using
                GruposSeg = 130

            Else
                GruposSeg = 0
            End If

            ' Corpo uses the font left over from the previous label, or Arial 8 on the first one.
            ' It is measured before the company font replaces it.
            Dim Corpo = CInt(font.GetHeight(ev.Graphics) * 2)
            If chkdatos.CheckState = CheckState.Checked Then
                font.Dispose()
                font = New Font("Arial", CInt(Val(NuDatosEmpresa.Value)), FontStyle.Regular)
                Dim Sdeci As New Rectangle(Xc + GruposSeg, Yc + (Grupos + 5), Vwidth - 10, Corpo)
                ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, font, Brushes.Black, Sdeci, AlineadoL)
                ' Grupos is an Integer, so the added font height is rounded to whole units.
                Grupos += (font.GetHeight(ev.Graphics) * 2)
            End If

            sizecodeW = 140
            sizecodeH = 50

            If chkbarra.CheckState = CheckState.Checked Then
                If ComboBox1.Text = "Code39" Then
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode39(Db1.Item(0, linea).Value, False), Xc + GruposSeg, Yc + (Grupos + 5), sizecodeW, sizecodeH)
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' EAN-13 is only used for numeric codes with at least 13 characters. Anything
                    ' else falls back to Code128, so short or alphanumeric codes still print.
                    If Not IsNumeric(Db1.Item(0, linea).Value) Or CStr(Db1.Item(0, linea).Value).Length < 13 Then
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), Xc + GruposSeg, Yc + (Grupos + 5), sizecodeW, sizecodeH)
                    Else
                        ev.Graphics.DrawImage(ax.ReturnCodeBarEan13(Db1.Item(0, linea).Value), Xc + GruposSeg, Yc + (Grupos + 5), sizecodeW, sizecodeH)
                    End If
                ElseIf ComboBox1.Text = "Qr" Then
                    ' The QR code is drawn square at 50x50, and only this barcode type moves
                    ' Grupos down. The linear barcodes leave the offset unchanged, so the date and
                    ' later lines start at the barcode's top.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Db1.Item(0, linea).Value), Xc + GruposSeg, Yc + Grupos, sizecodeH, sizecodeH)
                    Grupos = Grupos + sizecodeH
                Else
                    ' An unrecognised barcode type is written back into the combo box as Code128
                    ' before drawing.
                    ComboBox1.Text = "Code128"
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1.Item(0, linea).Value, False), Xc + GruposSeg, Yc + (Grupos + 5), sizecodeW, sizecodeH)
                End If
            Else
                If GruposSeg > 0 Then
                    ' With no barcode but a logo, the offset moves 110 units down so the following
                    ' text clears the 100-unit logo.
                    Grupos += 110
                End If
            End If

            Dim texto0 As New StringBuilder

            If chkfecha.CheckState = CheckState.Checked Then
                font.Dispose()
                font = New Font("Arial", 14, FontStyle.Bold)
                Dim SFecha As String = ""
                ' The date comes from the first 10 characters of column 5. When that column is
                ' empty, the date shown on the main form is used instead.
                If CStr(Db1.Item(5, linea).Value) <> "" Then
                    SFecha = Strings.Left(Db1.Item(5, linea).Value, 10)
                Else
                    SFecha = Main.LblFecaja.Text
                End If
                texto0.Length = 0
                texto0.Append(GetLaFechaAqui(SFecha))
                ' The date sits to the right of the barcode area. With a logo this gives 30 + 130
                ' + 140 + 20 = 320.
                Dim dim0 As Int32 = Xc + GruposSeg + sizecodeW + 20
                Dim SFecha0 = New Rectangle(dim0, Yc + Grupos + 20, Vwidth - dim0, font.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(texto0.ToString, font, Brushes.Black, SFecha0, AlineadoL)
                Grupos += font.GetHeight(ev.Graphics)
            End If

            ' The gap added here is twice the height of whatever font is current: the 14-point
            ' bold date font if a date was printed, otherwise an earlier font.
            Grupos += (font.GetHeight(ev.Graphics) * 2)

            ' These arrays have four slots, but only indexes 0 to 2 are filled. The unused slot
            ' stays Nothing, which VB compares as equal to "", so the loop skips it just like an
            ' unchecked line.
            Dim OptLineasextras(3) As String
            Dim OptLineasSize(3) As Integer

            If chkl1.CheckState = CheckState.Checked Then
                OptLineasextras(0) = txtli1.Text
                OptLineasSize(0) = NuLinea1.Value
            End If
            If chkl2.CheckState = CheckState.Checked Then
                OptLineasextras(1) = txtli2.Text
                OptLineasSize(1) = nu2.Value
            End If
            If chkl3.CheckState = CheckState.Checked Then
                OptLineasextras(2) = txtli3.Text
                OptLineasSize(2) = nu3.Value
            End If

            Dim count As Integer
            For count = 0 To UBound(OptLineasextras)
                If OptLineasextras(count) <> "" Then
                    Dim TLine1 As String = ""
                    Dim TLine2 As String = ""
                    Dim TLine3 As String = ""
                    Dim Est As FontStyle
                    Dim EsPrecio As Int16
                    ' Each line's content is chosen by keyword: code, description, reference
                    ' (trimmed to 30 characters) or price. The size comes from the matching
                    ' numeric control.
                    If OptLineasextras(count) = "Codigo" Then
                        texto0.Length = 0
                        texto0.Append("Código: " & Db1.Item(0, linea).Value)
                        Est = FontStyle.Bold
                    ElseIf OptLineasextras(count) = "Descripción" Then
                        texto0.Length = 0
                        texto0.Append(Db1.Item(1, linea).Value)
                        Est = FontStyle.Regular
                    ElseIf OptLineasextras(count) = "Referencia" Then
                        texto0.Length = 0
                        texto0.Append("Ref: " & Strings.Left(Db1.Item(4, linea).Value, 30))
                        Est = FontStyle.Regular
                    ElseIf OptLineasextras(count) = "Precio" Then
                        texto0.Length = 0
                        texto0.Append(Wmon2av)
                        Est = FontStyle.Bold

                        ' The price keyword also queues the tax or exempt text, the gross total
                        ' and the second-currency total. Each of these is drawn below the price in
                        ' the same font, but only when it is non-empty.
                        TLine1 = WriteMonSec
                        TLine2 = TWMonPrincipal
                        TLine3 = TWMonSecundaria
                        EsPrecio = 1
                    End If

                    font.Dispose()
                    font = New Font("Arial", OptLineasSize(count), Est)
                    Dim SFecha1 = New Rectangle(Xc, Yc + Grupos, Vwidth - 10, font.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(texto0.ToString, font, Brushes.Black, SFecha1, AlineadoC)
                    Grupos += font.GetHeight(ev.Graphics)

                    If EsPrecio = 1 Then
                        If TLine1.Length > 0 Then
                            Dim SFecha11 = New Rectangle(Xc, Yc + Grupos, Vwidth - 10, font.GetHeight(ev.Graphics))
                            ev.Graphics.DrawString(TLine1, font, Brushes.Black, SFecha11, AlineadoC)
                            Grupos += font.GetHeight(ev.Graphics)
                        End If
                        If TLine2.Length > 0 Then
                            Dim SFecha111 = New Rectangle(Xc, Yc + Grupos, Vwidth - 10, font.GetHeight(ev.Graphics))
                            ev.Graphics.DrawString(TLine2, font, Brushes.Black, SFecha111, AlineadoC)
                            Grupos += font.GetHeight(ev.Graphics)
                        End If

                        If TLine3.Length > 0 Then
                            Dim SFecha112 = New Rectangle(Xc, Yc + Grupos, Vwidth - 10, font.GetHeight(ev.Graphics))
                            ev.Graphics.DrawString(TLine3, font, Brushes.Black, SFecha112, AlineadoC)
                            Grupos += font.GetHeight(ev.Graphics)
                        End If
                    End If
                End If
            Next

            Grupos = 0

            ' Column 3 is the number of copies for the row. With 3 copies, PorActual goes 0, then
            ' 1, and on the third label it reaches 2 = 3 - 1, so linea advances and the counter
            ' resets.
            If PorActual >= Val(Db1.Item(3, linea).Value) - 1 Then
                linea += 1
                PorActual = 0
            Else
                PorActual += 1
            End If

            ' Xc is always 30 at this point, so every label is placed 530 units below the previous
            ' one in a single column.
            If Xc >= 30 Then
                Yc = Yc + 530
                Xc = 30
            Else
                Xc = 30
            End If

            ItemsImpresos += 1
            ItemsActuales += 1
        End While

        ' Once the job total is reached, every counter is reset so a later print starts fresh, and
        ' no further page is requested. Otherwise only the per-page count resets: ItemsImpresos,
        ' linea and PorActual carry over into the next PrintPage call, which HasMorePages = True
        ' triggers.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            Yc = 50
            Xc = 30
            ev.HasMorePages = False
        Else
            Yc = Yc + 20
            ItemsActuales = 0
            Yc = 50
            Xc = 30
            ev.HasMorePages = True
        End If
        font.Dispose()

    End Sub

End Class
