' Draws labels for the rows of Db1 during a print job, one page per call of Rs6. Each label gets a
' logo, an optional offer heading, up to three chosen text rows, a company line, a barcode and a
' date. The price text comes from the row's price and the tax rate matched by its tax name: tax is
' either stripped from an inclusive price or added to a net one. Position in the job lives outside
' the method in linea, PorActual, ItemsActuales and ItemsImpresos, so each call resumes where the
' last page stopped. The loop stops at maxItems labels per page or maximoTotal overall, and
' HasMorePages tells the print document whether to raise another page.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.io
Imports System.Text
Imports Selvitix.ModMain
#Region "todo y el resto"
Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

#Region "impresion de codigos de barras para etiquetar"

    Private Sub Rs6(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim x As Integer = 2
        Dim y As Integer = 2

        Dim sf1 As New StringFormat()
        Dim sf2 As New StringFormat(StringFormatFlags.NoClip)
        Dim sf3 As New StringFormat(StringFormatFlags.NoClip)
        Dim Arial8 As New Font("Arial", 8, FontStyle.Regular)

        'String format for the right side.
        sf1.Alignment = StringAlignment.Far
        sf2.Alignment = StringAlignment.Center
        sf3.Alignment = StringAlignment.Near
        Dim podi As Double
        Dim str_1 = txtprex.Text & " " & lblhidemoneda.Text
        Dim starty As Integer = 50
        Dim Totalprice, Precio, taxmod As Double
        Dim textoPrecio, lafrase, nufrase, otramone As String
        Dim lieneas As Text.StringBuilder
        Dim fosi As FontStyle
        Dim tis As Int16
        Dim Srow() As String
        Dim wrow() As Integer
        ' Every pass draws one label. x grows by 20 and starty keeps accumulating, so later labels
        ' on the same page are offset from earlier ones rather than drawn over them.
        While ItemsActuales < maxItems And ItemsImpresos < maximoTotal

            'impr logo
            If My.Computer.FileSystem.FileExists(lblimagenruta.Text) Then
                ' Image.FromFile keeps the file locked until the image is disposed, so the Using
                ' block releases the logo after each draw.
                Using logoImg As Image = Image.FromFile(lblimagenruta.Text)
                    ev.Graphics.DrawImage(logoImg, x, y, Vwidth, Vheigh)
                End Using

            End If
            'imprime oferta
            If chktitulo.CheckState = CheckState.Checked Then
                ' The offer font size comes from nuoferta. The box is two sizes tall, and starty
                ' then moves down by three line heights to leave space below the heading.
                Dim tor As Integer = CInt(Val(nuoferta.Value))
                Arial8.Dispose()
                Arial8 = New Font("Arial", tor, FontStyle.Bold)
                Dim rect = New Rectangle(x, starty + 10, Vwidth, tor * 2)
                ev.Graphics.DrawString(txtmensoferta.Text, Arial8, Brushes.Black, rect, sf2)

                starty = CInt(starty + (Arial8.GetHeight(ev.Graphics) * 3))
            End If
            'imprime precio
            If Db1(6, linea).Value = DevTaxNameSTR(1) Then
                podi = Iva1

            ElseIf Db1(6, linea).Value = DevTaxNameSTR(2) Then
                podi = Iva2

            ElseIf Db1(6, linea).Value = DevTaxNameSTR(3) Then
                podi = Iva3

            Else
                podi = 0
            End If
            If chkiva.CheckState = CheckState.Checked Then
                ' Tax name 0 marks an exempt item. Its price is shown unchanged with "(E)" as the
                ' tax line, and no tax is computed.
                If Db1(6, linea).Value = DevTaxNameSTR(0) Then
                    otramone = "(E)"
                    Precio = Db1(2, linea).Value
                    taxmod = 0
                    Totalprice = Precio
                    textoPrecio = lblhidemoneda.Text & " " & My_Formati(Precio, DecTot, 1)
                Else
                    If YesIva Then
                        ' Strips tax from a tax-inclusive price. The divisor is 1 plus the rate
                        ' over 100: a rate of 16 gives 1.16 and a rate of 5 gives 1.05, whatever
                        ' the culture. For example, 116 / 1.16 = 100 net.
                        Precio = My_Formati(CDbl(Db1(2, linea).Value) / (1 + podi / 100), DecTot, 0)
                        ' Formatting the rate with "00.00" and parsing it back rounds it to two
                        ' decimals. For a rate of 16 and a net of 100, taxmod is 100 * 16 / 100 =
                        ' 16, and the total stays at the original 116.
                        taxmod = My_Formati(CDbl(Precio * CDbl(Format(podi, "00.00")) / 100), DecTot, 0)
                        Totalprice = My_Formati(CDbl(Db1(2, linea).Value), DecTot, 0)
                    Else
                        ' Here the stored price is net, so tax is added on top: with 100 at 16%,
                        ' taxmod is 16 and Totalprice is 116.
                        Precio = My_Formati(CDbl(Db1(2, linea).Value), DecTot, 0)
                        taxmod = My_Formati(CDbl(Precio * CDbl(Format(podi, "00.00")) / 100), DecTot, 0)
                        Totalprice = My_Formati(Precio + taxmod, DecTot, 0)
                    End If

                    otramone = " " & IVApais.ToString & " " & Format(podi, "0.00") & "% " & lblhidemoneda.Text & " " & taxmod

                    textoPrecio = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(Precio, DecTot, 1)
                End If
                lafrase = str_1 & " " & My_Formati(Totalprice, DecTot, 1)
                nufrase = ""
                ' The price in another currency is added only when the label currency equals Mone,
                ' using the exchange value looked up for Monex1.
                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    If lblmoneda.Text = Mone.ToString Then
                        nufrase = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(Totalprice, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    End If
                End If

            Else
                ' With the tax option off, the stored price is printed as is, with no tax or total
                ' lines.
                Precio = My_Formati(CDbl(Db1(2, linea).Value), DecTot, 0)
                textoPrecio = str_1 & " " & My_Formati(Precio, DecTot, 1)
                otramone = ""
                lafrase = ""
                nufrase = ""
                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    If lblmoneda.Text = Mone.ToString Then
                        nufrase = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(Precio, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    End If
                End If
            End If
            lieneas = New Text.StringBuilder
            ' Srow has four slots but only three can be filled. VB treats Nothing as equal to "",
            ' so empty or unchecked slots are skipped by the check below.
            ReDim Srow(3)
            ReDim wrow(3)
            If chkl1.CheckState = CheckState.Checked Then
                Srow(0) = txtli1.Text
                wrow(0) = Convert.ToInt32(NuLinea1.Value)
            End If
            If chkl2.CheckState = CheckState.Checked Then
                Srow(1) = txtli2.Text
                wrow(1) = Convert.ToInt32(nu2.Value)
            End If
            If chkl3.CheckState = CheckState.Checked Then
                Srow(2) = txtli3.Text
                wrow(2) = Convert.ToInt32(nu3.Value)
            End If
            ' Each non-empty slot names a field: Codigo, Descripción, Referencia or Precio. Its
            ' size comes from the matching numeric control, and each drawn line moves starty down
            ' by one line height.
            For aa = 0 To UBound(Srow)
                If Srow(aa) <> "" Then
                    Dim so, sodn, soar As String
                    so = ""
                    sodn = ""
                    soar = ""

                    If Srow(aa) = "Codigo" Then
                        lieneas.Length = 0
                        lieneas.Append("Código: " & Db1(0, linea).Value)
                        fosi = FontStyle.Bold
                    ElseIf Srow(aa) = "Descripción" Then
                        lieneas.Length = 0
                        lieneas.Append(Db1(1, linea).Value)
                        fosi = FontStyle.Regular
                    ElseIf Srow(aa) = "Referencia" Then
                        lieneas.Length = 0
                        ' The reference is cut to its first 30 characters so it fits on one line.
                        lieneas.Append("Ref: " & Microsoft.VisualBasic.Left(CStr(Db1(4, linea).Value), 30))
                        fosi = FontStyle.Regular
                    ElseIf Srow(aa) = "Precio" Then
                        lieneas.Length = 0
                        lieneas.Append(textoPrecio)
                        fosi = FontStyle.Bold
                        so = otramone
                        sodn = lafrase
                        soar = nufrase
                        ' The Precio row also draws up to three extra lines in the same font: the
                        ' tax line, the total phrase and the other-currency price. Each is drawn
                        ' only when it is non-empty.
                        tis = 1
                    End If
                    ' Every font replacement disposes the previous Font first, so only one font is
                    ' alive at a time. It is disposed for good after the loop.
                    Arial8.Dispose()
                    Arial8 = New Font("Arial", wrow(aa), fosi)
                    Dim rect As New Rectangle(x, y + starty, Vwidth - 10, Arial8.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(lieneas.ToString, Arial8, Brushes.Black, rect, sf2)
                    starty = CInt(starty + Arial8.GetHeight(ev.Graphics))
                    If tis = 1 Then
                        If so.Length > 0 Then
                            Dim rect2 As New Rectangle(x, y + starty, Vwidth - 10, Arial8.GetHeight(ev.Graphics))
                            ev.Graphics.DrawString(so, Arial8, Brushes.Black, rect2, sf2)
                            starty = CInt(starty + Arial8.GetHeight(ev.Graphics))
                        End If
                        If sodn.Length > 0 Then
                            Dim rect3 As New Rectangle(x, y + starty, Vwidth - 10, Arial8.GetHeight(ev.Graphics))
                            ev.Graphics.DrawString(sodn, Arial8, Brushes.Black, rect3, sf2)
                            starty = CInt(starty + Arial8.GetHeight(ev.Graphics))
                        End If
                        If soar.Length > 0 Then
                            Dim rect4 As New Rectangle(x, y + starty, Vwidth - 10, Arial8.GetHeight(ev.Graphics))
                            ev.Graphics.DrawString(soar, Arial8, Brushes.Black, rect4, sf2)
                            starty = CInt(starty + Arial8.GetHeight(ev.Graphics))
                        End If
                    End If

                End If

            Next
            Dim codesta = 0
            x = x + 20
            ' The footer is placed at a fixed vertical offset of 700. When the service logo
            ' exists, it is drawn 100 by 100 there, and codesta shifts the company line and
            ' barcode 130 to the right of it.
            Dim starcodeBar = 700

            If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Servicios\logo.png") Then
                Using servLogo As Image = Image.FromFile(RutaMain.ToString & EmpFolder & "Servicios\logo.png")
                    ev.Graphics.DrawImage(servLogo, x, y + (starcodeBar + 5), 100, 100)
                End Using
                codesta = 130
            End If
            ' Measured with whatever font the last text row left in Arial8, this gives a box two
            ' lines tall for the company line.
            Dim stringTam As Integer = CInt(Arial8.GetHeight(ev.Graphics) * 2)

            If chkdatos.CheckState = CheckState.Checked Then
                Arial8.Dispose()
                Arial8 = New Font("Arial", CInt(Val(NuDatosEmpresa.Value)), FontStyle.Regular)
                Dim rect5 As New Rectangle(x + codesta, y + starcodeBar + 5, Vwidth - 10, stringTam)
                ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, Arial8, Brushes.Black, rect5, sf3)
                starcodeBar = CInt(starcodeBar + (Arial8.GetHeight(ev.Graphics) * 2))
            End If
            ' The barcode is drawn 140 by 50. The date position below depends on this width.
            sizecodeW = 140
            sizecodeH = 50
            If chkbarra.CheckState = CheckState.Checked Then
                If ComboBox1.Text = "Code39" Then
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode39(Db1(0, linea).Value, False), x + codesta, y + (starcodeBar + 5), sizecodeW, sizecodeH)
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' EAN-13 is used only for a numeric code of at least 13 characters. A code
                    ' like "12345" or one containing letters falls back to Code128.
                    If Not IsNumeric(Db1(0, linea).Value) Or CStr(Db1(0, linea).Value).Length < 13 Then
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1(0, linea).Value, False), x + codesta, y + (starcodeBar + 5), sizecodeW, sizecodeH)
                    Else
                        ev.Graphics.DrawImage(ax.ReturnCodeBarEan13(Db1(0, linea).Value), x + codesta, y + (starcodeBar + 5), sizecodeW, sizecodeH)
                    End If
                ElseIf ComboBox1.Text = "Qr" Then
                    ' The QR image is square, 50 on each side, and placed under the text rows at
                    ' starty rather than in the footer, so starty advances by its height.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Db1(0, linea).Value), x + codesta, y + starty, sizecodeH, sizecodeH)
                    starty = starty + sizecodeH
                Else
                    ' Any unrecognized choice resets the combo text to Code128 and prints that
                    ' symbology.
                    ComboBox1.Text = "Code128"
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1(0, linea).Value, False), x + codesta, y + (starcodeBar + 5), sizecodeW, sizecodeH)
                End If
            End If
            If chkfecha.CheckState = CheckState.Checked Then
                Arial8.Dispose()
                Arial8 = New Font("Arial", CInt(Val(NuFecha.Value)), FontStyle.Regular)
                Dim fec As String = ""
                ' Column 5's first 10 characters are used as the date. When that column is empty,
                ' the date shown in Main's LblFecaja is used instead.
                If CStr(Db1(5, linea).Value) <> "" Then
                    fec = Microsoft.VisualBasic.Left(Db1(5, linea).Value, 10)
                Else
                    fec = Main.LblFecaja.Text
                End If
                lieneas.Length = 0
                lieneas.Append(GetLaFechaAqui(fec))
                ' The date sits 20 units right of the barcode. Its box width is Vwidth minus that
                ' starting x.
                Dim newstarx = x + codesta + sizecodeW + 20
                Dim CopyStar As Integer = newstarx
                Dim rect6 As New Rectangle(newstarx, y + starcodeBar + 20, Vwidth - CopyStar, Arial8.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(lieneas.ToString, Arial8, Brushes.Black, rect6, sf3)
                starcodeBar = CInt(starcodeBar + Arial8.GetHeight(ev.Graphics))
            End If
            ' Column 3 is the copy count. With a count of 3, PorActual runs 0, 1, 2 and then the
            ' next grid row starts.
            If PorActual >= Val(Db1(3, linea).Value) - 1 Then
                linea += 1
                PorActual = 0
            Else
                PorActual += 1
            End If

            ' ItemsActuales counts labels on this page and ItemsImpresos counts labels in the
            ' whole job.
            ItemsImpresos += 1 : ItemsActuales += 1

        End While

        ' When the job total is reached, all counters reset for the next print and no further page
        ' is requested. Otherwise only the page counter resets and another page event follows.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0 : ItemsActuales = 0 : y = 50
            x = 30
            ev.HasMorePages = False
        Else
            y += 20 : ItemsActuales = 0 : y = 50
            x = 30
            ev.HasMorePages = True
        End If
        Arial8.Dispose()

    End Sub

#End Region

End Class
#End Region
