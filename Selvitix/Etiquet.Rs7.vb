' Draws product labels onto a print page, taking product data from the grid Db1 and layout options
' from the form's check boxes, text boxes and numeric fields. Rs7 takes PrintPageEventArgs and
' loops while both label counters stay below their limits. For each label it computes the price
' and tax strings, then draws in order the optional title, company line, barcode, up to three
' configured text lines and date, moving TopMargin down after each item. The fields linea,
' PorActual, ItemsActuales and ItemsImpresos keep their values between calls. This lets the next
' page continue at the same grid row and copy count.
Imports System.Text
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports MySql.Data.MySqlClient
Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    Private Sub Rs7(ByVal sender As System.Object, ByVal ev As PrintPageEventArgs)

        Dim LeftMargin As Int32 = 2
        Dim TopMargin As Int32 = 2

        Dim Rectan As Rectangle
        Dim StrFormat As StringFormat = New StringFormat()
        Dim StrFormatC As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        Dim StrFormatL As StringFormat = New StringFormat(StringFormatFlags.NoClip)
        Dim Ftitulo As New Font("Arial", 8, FontStyle.Regular)
        StrFormat.Alignment = StringAlignment.Far
        StrFormatC.Alignment = StringAlignment.Center
        StrFormatL.Alignment = StringAlignment.Near

        Dim DbLineStr As StringBuilder
        Dim ivat As Double
        Dim prevBs As Double
        Dim porsiiva As String
        Dim porsiemitidofactura As Double
        Dim totalconivabs As Double
        Dim simita As String
        Dim simitaTotalBs As String
        Dim simitaOtrBs As String
        Dim FontStyleX As System.Drawing.FontStyle
        Dim PrintBoldPrecio As Int16


        Dim x As String = (txtprex.Text + " " + lblhidemoneda.Text)
        ' ItemsActuales counts labels on the current page and ItemsImpresos counts labels in the
        ' whole job. TopMargin is not reset inside the loop, so each label is drawn below the
        ' previous one on the same page.
        While ItemsActuales < maxItems And ItemsImpresos < maximoTotal
            If chktitulo.CheckState = CheckState.Checked Then
                ' The numeric value serves as both the font size and the height of the title
                ' rectangle. After drawing, the margin moves down by three times the font's
                ' height.
                Dim porcient As Int32 = Val(nuoferta.Value)
                Ftitulo.Dispose()
                Ftitulo = New Font("Arial", porcient, FontStyle.Bold)
                Rectan = New Rectangle(LeftMargin, TopMargin, Vwidth, porcient)
                ev.Graphics.DrawString(txtmensoferta.Text, Ftitulo, Brushes.Black, Rectan, StrFormatL)
                TopMargin = TopMargin + (Ftitulo.GetHeight(ev.Graphics) * 3)
            End If
            ' Column 6 holds the tax name, which is matched against entries 1 to 3 of
            ' DevTaxNameSTR to pick the rate. Entry 0 is checked below as the exempt case, and any
            ' other name gives a rate of 0.
            If Db1(6, linea).Value = DevTaxNameSTR(1) Then
                ivat = Iva1
            ElseIf Db1(6, linea).Value = DevTaxNameSTR(2) Then
                ivat = Iva2
            ElseIf Db1(6, linea).Value = DevTaxNameSTR(3) Then
                ivat = Iva3
            Else
                ivat = 0
            End If
            If chkiva.CheckState = CheckState.Checked Then

                ' Exempt items show "(E)" and no tax, so the net price and the total are both the
                ' grid price.
                If Db1(6, linea).Value = DevTaxNameSTR(0) Then
                    porsiiva = "(E)"
                    prevBs = CDbl(Db1(2, linea).Value)
                    porsiemitidofactura = 0
                    totalconivabs = prevBs
                    simita = lblhidemoneda.Text + " " + My_Formati(prevBs, DecTot, 1)
                Else

                    ' When YesIva is set, the grid price already includes tax and the net price is
                    ' recovered by division. The divisor is built from the rate's digits: a rate
                    ' of 16 formats as "16.00", becomes "1600" once separators are removed, then
                    ' "1.1600", and Val gives 1.16. A grid price of 116 therefore yields a net of
                    ' 100 and a tax of 16.
                    If YesIva Then
                        prevBs = My_Formati(CDbl(Db1(2, linea).Value) / Val("1." & Replace(Replace(Format(ivat, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        porsiemitidofactura = My_Formati((prevBs * CDbl(Format(ivat, "00.00")) / 100.0), DecTot, 0)
                        totalconivabs = My_Formati(CDbl(Db1(2, linea).Value), DecTot, 0)
                    Else
                        ' Otherwise the grid price is the net price. With a price of 100 and a
                        ' rate of 16, the tax is 16 and the total is 116.
                        prevBs = My_Formati(CDbl(Db1(2, linea).Value), DecTot, 0)
                        porsiemitidofactura = My_Formati((prevBs * CDbl(Format(ivat, "00.00")) / 100.0), DecTot, 0)
                        totalconivabs = My_Formati((prevBs + porsiemitidofactura), DecTot, 0)
                    End If
                    porsiiva = " " & IVApais.ToString & " " & Format(ivat, "0.00") & "% " & lblhidemoneda.Text & " " & porsiemitidofactura
                    simita = txtprex.Text + " " + lblhidemoneda.Text + " " + My_Formati(prevBs, DecTot, 1)
                End If
                ' The total line uses the same price label and currency prefix as x.
                simitaTotalBs = x & " " & My_Formati(totalconivabs, DecTot, 1)
                simitaOtrBs = ""
                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    ' The converted price in the other currency is added only when the displayed
                    ' currency label equals Mone. The total including tax is converted when tax is
                    ' shown, and the bare price is converted otherwise.
                    If lblmoneda.Text = Mone.ToString Then
                        simitaOtrBs = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(totalconivabs, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    End If
                End If
            Else
                prevBs = My_Formati(CDbl(Db1(2, linea).Value), DecTot, 0)
                simita = x & " " & My_Formati(prevBs, DecTot, 1)
                porsiiva = ""
                simitaTotalBs = ""
                simitaOtrBs = ""
                If chkotrasmonedas.CheckState = CheckState.Checked Then
                    If lblmoneda.Text = Mone.ToString Then
                        simitaOtrBs = txtnameotrmone.Text & " " & PriceInDifMoneyDownS(prevBs, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    End If
                End If
            End If
            DbLineStr = New StringBuilder
            ' Both arrays have four slots, indexes 0 to 3, but only the first three can be filled.
            ' An unset slot stays Nothing, which VB treats as equal to "", so the loop below skips
            ' it.
            Dim mylines(3) As String
            Dim mylines2(3) As Int32
            If chkl1.CheckState = CheckState.Checked Then mylines(0) = txtli1.Text : mylines2(0) = Convert.ToInt32(NuLinea1.Value)
            If chkl2.CheckState = CheckState.Checked Then mylines(1) = txtli2.Text : mylines2(1) = Convert.ToInt32(nu2.Value)
            If chkl3.CheckState = CheckState.Checked Then mylines(2) = txtli3.Text : mylines2(2) = Convert.ToInt32(nu3.Value)

            ' Alto is taken from the font still held in Ftitulo before the company font replaces
            ' it.
            Dim Alto As Int32 = Ftitulo.GetHeight(ev.Graphics) * 2
            If chkdatos.CheckState = CheckState.Checked Then
                Ftitulo.Dispose()
                Ftitulo = New Font("Arial", CInt(Val(NuDatosEmpresa.Value)), FontStyle.Regular)
                Rectan = New Rectangle(LeftMargin, TopMargin, Vwidth - 10, Alto)
                ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, Ftitulo, Brushes.Black, Rectan, StrFormatL)
                TopMargin = TopMargin + (Ftitulo.GetHeight(ev.Graphics) * 2)
            End If
            sizecodeW = Vwidth - 20 : sizecodeH = 50
            If chkbarra.CheckState = CheckState.Checked Then
                ' The barcode encodes the code in column 0 and is stretched to sizecodeW by
                ' sizecodeH.
                If (ComboBox1.Text = "Code39") Then
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode39(CStr(Db1(0, linea).Value), False), LeftMargin, TopMargin, sizecodeW, sizecodeH)
                ElseIf ComboBox1.Text = "Ean13" Then
                    ' EAN-13 is drawn only for a numeric code of at least 13 characters; any other
                    ' code falls back to Code128.
                    If Not IsNumeric(Db1(0, linea).Value) Or CStr(Db1(0, linea).Value).Length < 13 Then
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(CStr(Db1(0, linea).Value), False), LeftMargin, TopMargin, sizecodeW, sizecodeH)
                    Else
                        ev.Graphics.DrawImage(ax.ReturnCodeBarEan13(CStr(Db1(0, linea).Value)), LeftMargin, TopMargin, sizecodeW, sizecodeH)
                    End If
                ElseIf ComboBox1.Text = "Qr" Then
                    ' A QR code is drawn square at 50 by 50 and adds its own 50 to the margin, so
                    ' together with the common step below the margin moves 90.
                    ev.Graphics.DrawImage(ax.ReturnCodeBarQR(CStr(Db1(0, linea).Value)), LeftMargin, TopMargin, sizecodeH, sizecodeH)
                    TopMargin = TopMargin + sizecodeH
                Else
                    ' Any selection that is not recognised is rewritten in the combo box as
                    ' Code128.
                    ComboBox1.Text = "Code128"
                    ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(CStr(Db1(0, linea).Value), False), LeftMargin, TopMargin, sizecodeW, sizecodeH)
                End If

                TopMargin = TopMargin + 40
            End If

            For idx As Int32 = 0 To UBound(mylines)
                If mylines(idx) <> "" Then
                    Dim imprimesiva As String = ""
                    Dim simita2 As String = ""
                    Dim nameotracurrency2 As String = ""
                    ' Each configured line is picked by its exact text. The StringBuilder is
                    ' cleared before each match appends its content.
                    If mylines(idx) = "Codigo" Then
                        DbLineStr.Length = 0
                        DbLineStr.Append("Código: " & Db1(0, linea).Value)
                        FontStyleX = FontStyle.Bold
                    Else
                        If mylines(idx) = "Descripción" Then
                            DbLineStr.Length = 0
                            DbLineStr.Append(Db1(1, linea).Value)
                            FontStyleX = FontStyle.Regular
                        Else
                            If mylines(idx) = "Referencia" Then

                                DbLineStr.Length = 0
                                ' The reference in column 4 is cut to its first 30 characters.
                                DbLineStr.Append("Ref: " & Microsoft.VisualBasic.Left(CStr(Db1(4, linea).Value), 30))
                                FontStyleX = FontStyle.Regular
                            Else
                                If mylines(idx) = "Precio" Then
                                    DbLineStr.Length = 0
                                    DbLineStr.Append(simita)
                                    FontStyleX = FontStyle.Bold
                                    imprimesiva = porsiiva
                                    simita2 = simitaTotalBs
                                    nameotracurrency2 = simitaOtrBs
                                    ' Once the price line is drawn, the flag stays at 1 for the
                                    ' rest of the loop. The extra lines still print only under the
                                    ' price, because their strings are reset to "" for every
                                    ' configured line.
                                    PrintBoldPrecio = 1
                                End If
                            End If
                        End If
                    End If
                    ' The font size comes from the numeric field paired with the line's check box.
                    ' A fresh font is created per line and disposed after it is drawn.
                    Dim Font As New Font("Arial", mylines2(idx), FontStyleX)
                    Dim Rectan1 As Rectangle = New Rectangle(LeftMargin, TopMargin, (Vwidth - 10), Font.GetHeight(ev.Graphics))
                    ev.Graphics.DrawString(DbLineStr.ToString(), Font, Brushes.Black, Rectan1, StrFormatL)
                    TopMargin = TopMargin + (Font.GetHeight(ev.Graphics))
                    ' Under the price, the tax text, the total and the other-currency price each
                    ' take a further font-height row, and each is printed only when its string is
                    ' not empty.
                    If PrintBoldPrecio = 1 Then
                        If imprimesiva.Length > 0 Then
                            Dim Rectan2 As Rectangle = New Rectangle(LeftMargin, TopMargin, (Vwidth - 10), Font.GetHeight(ev.Graphics))
                            ev.Graphics.DrawString(imprimesiva, Font, Brushes.Black, Rectan2, StrFormatL)
                            TopMargin = TopMargin + (Font.GetHeight(ev.Graphics))
                        End If
                        If simita2.Length > 0 Then
                            Dim Rectan2 As Rectangle = New Rectangle(LeftMargin, TopMargin, (Vwidth - 10), Font.GetHeight(ev.Graphics))
                            ev.Graphics.DrawString(simita2, Font, Brushes.Black, Rectan2, StrFormatL)
                            TopMargin = TopMargin + (Font.GetHeight(ev.Graphics))
                        End If
                        If nameotracurrency2.Length > 0 Then
                            Dim Rectan2 As Rectangle = New Rectangle(LeftMargin, TopMargin, (Vwidth - 10), Font.GetHeight(ev.Graphics))
                            ev.Graphics.DrawString(nameotracurrency2, Font, Brushes.Black, Rectan2, StrFormatL)
                            TopMargin = TopMargin + (Font.GetHeight(ev.Graphics))
                        End If
                    End If
                    Font.Dispose()
                End If
            Next
            If chkfecha.CheckState = CheckState.Checked Then
                Ftitulo.Dispose()
                Ftitulo = New Font("Arial", CInt(Val(NuFecha.Value)), FontStyle.Regular)
                Dim FechaM As String = ""
                ' Column 5 supplies the date, taken as its first 10 characters. When the column is
                ' empty, the date label on the Main form is used instead.
                If CStr(Db1(5, linea).Value) <> "" Then
                    FechaM = Microsoft.VisualBasic.Left(CStr(Db1(5, linea).Value), 10)
                Else
                    FechaM = My.Forms.Main.LblFecaja.Text
                End If
                DbLineStr.Length = 0
                DbLineStr.Append(GetLaFechaAqui(FechaM))
                Rectan = New Rectangle(LeftMargin, TopMargin, Vwidth, Ftitulo.GetHeight(ev.Graphics))
                ev.Graphics.DrawString(DbLineStr.ToString(), Ftitulo, Brushes.Black, Rectan, StrFormatL)
                TopMargin = TopMargin + (Ftitulo.GetHeight(ev.Graphics))
            End If
            ' Column 3 is the number of copies for the row, and PorActual counts the copies
            ' already printed. For a value of 3, PorActual goes 0 then 1; at 2 the test 2 >= 2
            ' passes, so linea moves to the next row and the counter restarts.
            If PorActual >= Val(Db1(3, linea).Value) - 1 Then
                linea += 1
                PorActual = 0
            Else
                PorActual += 1
            End If

            ItemsImpresos += 1
            ItemsActuales += 1

        End While
        ' The last font assigned to Ftitulo is released once the page's labels are drawn.
        Ftitulo.Dispose()

        ' When the job total is reached, both counters return to 0 and no further page is
        ' requested. linea and PorActual are left as they are.
        If ItemsImpresos >= maximoTotal Then
            ItemsImpresos = 0
            ItemsActuales = 0
            TopMargin = 2
            LeftMargin = 2 'Se inicializan para que vuelva a comenzar
            ev.HasMorePages = False

        Else
            TopMargin = TopMargin + 10
            ' When only the page limit was hit, clearing the page counter lets the next PrintPage
            ' call draw up to maxItems more labels, continuing from the saved row and copy count.
            ItemsActuales = 0
            TopMargin = 2
            LeftMargin = 2 'Se inicializan para que vuelva a comenzar
            ev.HasMorePages = True
        End If
    End Sub

End Class
