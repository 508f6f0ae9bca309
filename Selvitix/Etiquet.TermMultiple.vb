' Prints product labels from the rows of the grid Db1, several side by side per page, and sets up
' the label form's option lists. TermMultiple handles one PrintPage event. For each column slot it
' reads the current row (linea), builds price and tax text, and stacks a company line, a barcode,
' up to three configurable text lines and a date from top to bottom, moving yl down by each drawn
' height. The counters linea, PorActual, ItemsActuales and ItemsImpresos live outside the method
' and carry over between page events; linea and PorActual are not reset here. The Load handler
' fills the lists whose exact texts TermMultiple compares, the KeyPress handlers drop typed keys
' other than Enter, and a layout change in cmbcombo reapplies its configuration.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Impresión Multiple
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="ev"></param>
    ''' <remarks></remarks>
    Private Sub TermMultiple(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' xl and yl are the drawing position of the current label in page units: xl starts at a
        ' left margin of 15 and moves one column right per label, yl restarts at 0 for each
        ' column.
        Dim xl As Integer = 0
        Dim yl As Integer = 0


        Dim sf As New StringFormat()
        Dim sf2 As New StringFormat(StringFormatFlags.NoClip)
        Dim sf3 As New StringFormat(StringFormatFlags.NoClip)
        ' fBold is disposed and recreated before each text block with that block's size and style,
        ' so only one font is alive at a time; the last one is disposed after the loop.
        Dim fBold As New Font("Arial", 8, FontStyle.Regular)

        sf.Alignment = StringAlignment.Far
        sf2.Alignment = StringAlignment.Center
        sf3.Alignment = StringAlignment.Near

        xl = 15
        yl = 0



        ' precio holds the main price line, porp the tax suffix, and multiprecio an optional
        ' second line with the total and an amount in another currency; multiprecio stays empty
        ' when tax is not included.
        Dim precio As String = "", pretasa As Double = 0, porp As String = "",
            precrecargo As Double,
             total As Double,
        multiTotal As String = "",
        multiprecio As String,
        multiprecioBase = txtprex.Text & " " & lblhidemoneda.Text

        '** multi Elementos v
        ''' <summary>
        ''' Calcula la dispersión de las páginas por la cantidad de máximos items
        ''' </summary>
        ''' <remarks></remarks>
        Dim Vwidth2 As Integer = Vwidth / maxItems
        ' The page width is split evenly over maxItems columns, and 3 percent of a column is kept
        ' as a gap. For example, Vwidth 600 and maxItems 3 give Vwidth2 200 and Vmar 6, so every
        ' text rectangle is 194 wide; assigning to Integer rounds both results.
        Dim Vmar As Integer = (Vwidth2 / 100 * 3)
        '** multi Elementos ^

        Dim fxx As FontStyle
            ' One pass draws one label. The page ends when all maxItems columns are filled or when
            ' ItemsImpresos, which counts across pages, reaches maximoTotal, the total for the
            ' whole job.
            While ItemsActuales < maxItems And ItemsImpresos < maximoTotal
                Dim IvaTxC As Double
                ' Column 6 of the row holds a tax name. It is matched against names 1 to 3 from
                ' DevTaxNameSTR to pick Iva1 to Iva3, and any other name, including name 0, gives
                ' a rate of 0.
                If Db1(6, linea).Value = ModMain.DevTaxNameSTR(1) Then
                    IvaTxC = Iva1
                ElseIf Db1(6, linea).Value = ModMain.DevTaxNameSTR(2) Then
                    IvaTxC = Iva2
                ElseIf Db1(6, linea).Value = ModMain.DevTaxNameSTR(3) Then
                    IvaTxC = Iva3
                Else
                    IvaTxC = 0
                End If
                multiTotal = ""
                ' When tax is included, a row whose tax name is name 0 is printed as exempt,
                ' marked "(E)", with the stored price and no tax.
                If chkiva.CheckState = CheckState.Checked Then
                    '** No Contri
                    If Db1(6, linea).Value = ModMain.DevTaxNameSTR(0) Then ' No Contri
                        porp = "PRODUCTO (E) "
                        precrecargo = Db1(2, linea).Value
                        pretasa = 0
                        total = precrecargo
                        precio = txtprex.Text & " " & porp
                    Else
                        If YesIva Then
                            ' The stored price already includes tax, so the net is taken out of
                            ' it. The divisor is 1 plus the rate over 100. With a rate of 16 it
                            ' is 1.16, so
                            ' 116 gives net 100, tax 16 and total 116.
                            precrecargo = My_Formati(CDbl(Db1(2, linea).Value) / (1 + IvaTxC / 100), DecTot, 0)
                        ' The tax is computed from the net at the rate formatted to two decimals,
                        ' and the total printed is the stored price itself, not net plus tax.
                        pretasa = My_Formati(precrecargo * CDbl(Format(IvaTxC, "00.00")) / 100, DecTot, 0)
                        total = My_Formati(Db1(2, linea).Value, DecTot, 0)
                        Else
                            ' Here the stored price is the net and the tax is added on top: at a
                            ' rate of 16, a price of 100 gives tax 16 and total 116.
                            precrecargo = My_Formati(Db1(2, linea).Value, DecTot, 0)
                            pretasa = My_Formati(precrecargo * CDbl(Format(IvaTxC, "00.00")) / 100, DecTot, 0)
                            total = My_Formati(precrecargo + pretasa, DecTot, 0)
                        End If
                        ' The tax suffix reads as the country tax label, the rate with a percent
                        ' sign, the currency symbol and the tax amount; it is appended to the
                        ' caption, currency and net price.
                        porp = " " & IVApais.ToString() & " " & IvaTxC & "% " & lblhidemoneda.Text & pretasa
                        precio = txtprex.Text & " " & lblhidemoneda.Text & My_Formati(precrecargo, DecTot, 1) & " " & porp
                    End If
                    ' The other-currency amount is added only when that option is checked and the
                    ' label's currency equals the main currency Mone; it is converted with the
                    ' exchange rate of Monex1.
                    If chkotrasmonedas.CheckState = CheckState.Checked Then
                        If lblmoneda.Text = Mone.ToString Then
                            multiTotal = " " & txtnameotrmone.Text & " " & PriceInDifMoneyDownS(CDbl(total), DevMonedaValorcambioInternaDBL(Monex1.ToString))
                        End If
                    End If
                    ' The second price line shows the total with thousands separators and two
                    ' decimals, for example 1234.5 as "1,234.50", followed by the optional
                    ' other-currency amount.
                    multiprecio = multiprecioBase & " " & Format(total, "#,##0.00") & multiTotal
                Else

                    ' Without tax the stored price is printed as is, with no tax suffix and an
                    ' empty multiprecio, so no second price line is drawn.
                    precrecargo = My_Formati(Db1(2, linea).Value, DecTot, 0)
                    If chkotrasmonedas.CheckState = CheckState.Checked Then
                        If lblmoneda.Text = Mone.ToString Then
                            multiTotal = " " & txtnameotrmone.Text & " " & PriceInDifMoneyDownS(CDbl(precrecargo), DevMonedaValorcambioInternaDBL(Monex1.ToString))
                        End If
                    End If
                    precio = txtprex.Text & " " & lblhidemoneda.Text & " " & My_Formati(precrecargo, DecTot, 1) & multiTotal
                    porp = ""
                    multiprecio = ""

                End If
                ' Optional company header, sized by NuDatosEmpresa; each rectangle is one font
                ' line high, measured in the page's Graphics units, and yl moves down by that same
                ' height.
                If chkdatos.CheckState = CheckState.Checked Then

                    fBold.Dispose()
                    fBold = New Font("Arial", CInt(Val(NuDatosEmpresa.Value)), FontStyle.Regular)
                    Dim Rect As New Rectangle(xl, yl, Vwidth2 - Vmar, fBold.GetHeight(ev.Graphics))    'Rectangulo para texto
                    ev.Graphics.DrawString(NombreEmpresa.ToString & " " & RifEmpresa.ToString, fBold, Brushes.Black, Rect, sf2)
                    yl = yl + fBold.GetHeight(ev.Graphics)
                End If

                ' The column is split into tenths: the barcode is 8 tenths wide and placed half a
                ' tenth from the column's left edge, and it is half of Vheigh tall. For example,
                ' Vwidth2 200 gives a width of 160 and an offset of 10. sizecodeW and sizecodeH
                ' are fields shared beyond this method.
                Dim sizePosX2 As Integer = Vwidth2 / 10
                sizecodeW = sizePosX2 * 8
                sizecodeH = Vheigh / 2
                sizePosX2 = sizePosX2 / 2

                ' Each barcode branch draws its image at the current yl and then moves yl down by
                ' the image height, so the text lines start below it.
                If chkbarra.CheckState = CheckState.Checked Then
                    If ComboBox1.Text = "Code39" Then

                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode39(Db1(0, linea).Value, False), xl + sizePosX2, yl, sizecodeW, sizecodeH)
                        yl = yl + sizecodeH


                    ElseIf ComboBox1.Text = "Ean13" Then

                        ' EAN-13 is drawn only when the code in column 0 is numeric and at least
                        ' 13 characters long; otherwise Code128 is used, so a code such as "12345"
                        ' still gets a barcode.
                        If Not IsNumeric(Db1(0, linea).Value) Or CStr(Db1(0, linea).Value).Length < 13 Then
                            ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1(0, linea).Value, False), xl + sizePosX2, yl, sizecodeW, sizecodeH)
                            yl = yl + sizecodeH
                        Else
                            ev.Graphics.DrawImage(ax.ReturnCodeBarEan13(Db1(0, linea).Value), xl + sizePosX2, yl, sizecodeW, sizecodeH)
                            yl = yl + sizecodeH

                        End If


                    ElseIf ComboBox1.Text = "Qr" Then

                        ' The QR image is drawn square, using the barcode height for both sides.
                        ev.Graphics.DrawImage(ax.ReturnCodeBarQR(Db1(0, linea).Value), xl + sizePosX2, yl, sizecodeH, sizecodeH)
                        yl = yl + sizecodeH


                    Else 'Si no hay ningun tipo de codigo de barra seleccionado pondremos automaticamente el de code128

                        ' Writing "Code128" into ComboBox1 changes the form's selection while
                        ' printing; since that text matches none of the branches above, later
                        ' labels also come back to this branch.
                        ComboBox1.Text = "Code128"
                        ev.Graphics.DrawImage(ax.ReturnCodeBarCode128(Db1(0, linea).Value, False), xl + sizePosX2, yl, sizecodeW, sizecodeH)
                        yl = yl + sizecodeH

                    End If
                End If

                ' sb is reused for the three configurable lines and the date, and each branch
                ' clears it with Length = 0 before appending.
                Dim sb As New System.Text.StringBuilder ''''Global para las 3 lineas

                If chkl1.CheckState = CheckState.Checked Then
                    Dim sbPreciov1 As String = ""
                    Dim sbPreciotasa1 As String = ""
                    Dim sbinital As Short
                    If txtli1.Text = "Codigo" Then

                        sb.Length = 0
                        sb.Append(Db1(0, linea).Value)
                        fxx = FontStyle.Bold

                    ElseIf txtli1.Text = "Descripción" Then

                        sb.Length = 0
                        sb.Append(Microsoft.VisualBasic.Left(Db1(1, linea).Value, 30))
                        fxx = FontStyle.Regular

                    ElseIf txtli1.Text = "Referencia" Then

                        sb.Length = 0
                        sb.Append("Ref: " & Microsoft.VisualBasic.Left(Db1(4, linea).Value, 30))
                        fxx = FontStyle.Regular

                    ElseIf txtli1.Text = "Ubicación" Then

                        sb.Length = 0
                        sb.Append("U/E: " & Microsoft.VisualBasic.Left(Db1(12, linea).Value, 30))
                        fxx = FontStyle.Regular

                    ElseIf txtli1.Text = "Precio" Then

                        sb.Length = 0
                        sb.Append(precio)
                        fxx = FontStyle.Bold
                        sbPreciov1 = porp
                        sbPreciotasa1 = multiprecio
                        ' sbinital marks that this line shows the price, so the second price line
                        ' is drawn right under it in the same font, and only when multiprecio is
                        ' not empty.
                        sbinital = 1

                    End If
                    fBold.Dispose()
                    fBold = New Font("Arial", NuLinea1.Value, fxx)
                    Dim Rect As New Rectangle(xl, yl, Vwidth2 - Vmar, fBold.GetHeight(ev.Graphics))    'Rectangulo para texto
                    ev.Graphics.DrawString(sb.ToString(), fBold, Brushes.Black, Rect, sf2)
                    yl = yl + fBold.GetHeight(ev.Graphics)

                    If sbinital = 1 Then
                        If sbPreciotasa1.Length > 0 Then
                            Dim Rect2 As New Rectangle(xl, yl, Vwidth2 - Vmar, fBold.GetHeight(ev.Graphics))  'Rectangulo para texto
                            ev.Graphics.DrawString(sbPreciotasa1, fBold, Brushes.Black, Rect2, sf2)
                            yl = yl + fBold.GetHeight(ev.Graphics)

                        End If
                    End If
                End If
                If chkl2.CheckState = CheckState.Checked Then
                    Dim sbPreciov2 As String = ""
                    Dim sbPreciotasa2 As String = ""
                    Dim sbinital As Short
                    If txtli2.Text = "Codigo" Then

                        sb.Length = 0
                        sb.Append(Db1(0, linea).Value)
                        fxx = FontStyle.Bold

                    ElseIf txtli2.Text = "Descripción" Then

                        sb.Length = 0
                        sb.Append(Microsoft.VisualBasic.Left(Db1(1, linea).Value, 30))
                        fxx = FontStyle.Regular

                    ElseIf txtli2.Text = "Referencia" Then

                        sb.Length = 0
                        sb.Append("Ref: " & Microsoft.VisualBasic.Left(Db1(4, linea).Value, 30))
                        fxx = FontStyle.Regular

                    ElseIf txtli2.Text = "Ubicación" Then

                        sb.Length = 0
                        sb.Append("U/E: " & Microsoft.VisualBasic.Left(Db1(12, linea).Value, 30))
                        fxx = FontStyle.Regular

                    ElseIf txtli2.Text = "Precio" Then

                        sb.Length = 0
                        sb.Append(precio)
                        fxx = FontStyle.Bold
                        sbPreciov2 = porp
                        sbPreciotasa2 = multiprecio
                        sbinital = 2

                    End If
                    fBold.Dispose()
                    fBold = New Font("Arial", nu2.Value, fxx)
                    Dim Rect As New Rectangle(xl, yl, Vwidth2 - Vmar, fBold.GetHeight(ev.Graphics))    'Rectangulo para texto
                    ev.Graphics.DrawString(sb.ToString(), fBold, Brushes.Black, Rect, sf2)
                    yl = yl + fBold.GetHeight(ev.Graphics)

                    If sbinital = 2 Then
                        If sbPreciotasa2.Length > 0 Then
                            Dim Rect2 As New Rectangle(xl, yl, Vwidth2 - Vmar, fBold.GetHeight(ev.Graphics))    'Rectangulo para texto
                            ev.Graphics.DrawString(sbPreciotasa2, fBold, Brushes.Black, Rect2, sf2)
                            yl = yl + fBold.GetHeight(ev.Graphics)

                        End If
                    End If
                End If
                If chkl3.CheckState = CheckState.Checked Then
                    Dim sbPreciov3 As String = ""
                    Dim sbPreciotasa3 As String = ""
                    Dim sbinital As Short
                    If txtli3.Text = "Codigo" Then

                        sb.Length = 0
                        sb.Append(Db1(0, linea).Value)
                        fxx = FontStyle.Bold

                    ElseIf txtli3.Text = "Descripción" Then

                        sb.Length = 0
                        sb.Append(Microsoft.VisualBasic.Left(Db1(1, linea).Value, 30))
                        fxx = FontStyle.Regular

                    ElseIf txtli3.Text = "Referencia" Then

                        sb.Length = 0
                        sb.Append("Ref: " & Microsoft.VisualBasic.Left(Db1(4, linea).Value, 30))
                        fxx = FontStyle.Regular

                    ElseIf txtli3.Text = "Ubicación" Then

                        sb.Length = 0
                        sb.Append("U/E: " & Microsoft.VisualBasic.Left(Db1(12, linea).Value, 30))
                        fxx = FontStyle.Regular

                    ElseIf txtli3.Text = "Precio" Then

                        sb.Length = 0
                        sb.Append(precio)
                        fxx = FontStyle.Bold
                        sbPreciov3 = porp
                        sbPreciotasa3 = multiprecio
                        sbinital = 3

                    End If
                    fBold.Dispose()
                    fBold = New Font("Arial", nu3.Value, fxx)
                    Dim Rect As New Rectangle(xl, yl, Vwidth2 - Vmar, fBold.GetHeight(ev.Graphics))    'Rectangulo para texto
                    ev.Graphics.DrawString(sb.ToString(), fBold, Brushes.Black, Rect, sf2)
                    yl = yl + fBold.GetHeight(ev.Graphics)

                    If sbinital = 3 Then
                        If sbPreciotasa3.Length > 0 Then
                            Dim Rect2 As New Rectangle(xl, yl, Vwidth2 - Vmar, fBold.GetHeight(ev.Graphics)) 'Rectangulo para texto
                            ev.Graphics.DrawString(sbPreciotasa3, fBold, Brushes.Black, Rect2, sf2)
                            yl = yl + fBold.GetHeight(ev.Graphics)

                        End If
                    End If
                End If

                ' The date comes from the first 10 characters of column 5, or from Main.LblFecaja
                ' when that column is empty, and is formatted by GetLaFechaAqui.
                If chkfecha.CheckState = CheckState.Checked Then
                    fBold.Dispose()
                    fBold = New Font("Arial", CInt(Val(NuFecha.Value)), FontStyle.Regular) 'Definiendo la fuente con la que se imprimira
                    Dim dateselect As String = ""
                    If CStr(Db1(5, linea).Value) = "" Then
                        dateselect = Main.LblFecaja.Text
                    Else
                        dateselect = Microsoft.VisualBasic.Left(Db1(5, linea).Value, 10)
                    End If

                    sb.Length = 0
                    sb.Append(GetLaFechaAqui(dateselect))
                    Dim Rect As New Rectangle(xl, yl, Vwidth2 - Vmar, fBold.GetHeight(ev.Graphics)) 'Rectangulo para texto
                    ev.Graphics.DrawString(sb.ToString(), fBold, Brushes.Black, Rect, sf2)
                    yl = yl + fBold.GetHeight(ev.Graphics)
                End If
            '** Cantida por Pagina v
            If PorActual >= Val(Db1(3, linea).Value) - 1 Then
                ' Column 3 holds the number of copies for the row. With a quantity of 3, PorActual
                ' goes 0, 1, 2, and at 2, which is at least 3 - 1, the row advances and the
                ' counter resets, giving three labels. A quantity of 1 or less advances after
                ' every label.
                linea += 1
                PorActual = 0
            Else
                PorActual += 1
            End If
            '** Cantida por Pagina ^

            '** Iteraciones v
            If ItemsActuales < maxItems Then
                ' The next label starts one column width plus 15 to the right, back at the top.
                xl = xl + (Vwidth2 + 15)
                yl = 0
            End If
            ' Both counters advance once per label: ItemsActuales for this page and ItemsImpresos
            ' for the whole job.
            ItemsImpresos += 1
            ItemsActuales += 1
            '** Iteraciones ^
            End While


        fBold.Dispose()
        '**Se agrego la propiedad para imprimir más de una página
        If ItemsImpresos >= maximoTotal Then
            ' Once the job total is reached, both counters reset and HasMorePages = False ends
            ' printing. Otherwise only the page counter resets and HasMorePages = True makes the
            ' PrintDocument raise PrintPage again, which continues from the current linea and
            ' PorActual.
            ItemsImpresos = 0
            ItemsActuales = 0
            yl = 4
            xl = 15
            ev.HasMorePages = False
        Else
            ItemsActuales = 0
            yl = 4
            xl = 15
            ev.HasMorePages = True
        End If
    End Sub

    ''' <summary>
    ''' Etiquet FormClosing()
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub etiquet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Local_Cierra()
    End Sub

    ''' <summary>
    ''' Etiquet Load
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub etiquet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' All three main-currency labels show Mone. The two extra currency labels are hidden when
        ' their currency name is empty or its internal exchange rate is 0.
        lblmoneda.Text = ModMain.Mone.ToString
        lblhidemoneda.Text = ModMain.Mone.ToString
        tlmonea.Text = ModMain.Mone.ToString
        tlmoneb.Text = ModMain.Monex1.ToString
        tlmonec.Text = ModMain.Monex2.ToString
        If ModMain.Monex1.ToString = "" Or ModMain.DevMonedaValorcambioInternaDBL(ModMain.Monex1.ToString) = 0 Then
            tlmoneb.Visible = False
        End If

        If ModMain.Monex2.ToString = "" Or ModMain.DevMonedaValorcambioInternaDBL(ModMain.Monex2.ToString) = 0 Then
            tlmonec.Visible = False
        End If

        ' The tax list is filled first. The default is tax name 1 for a contribuyente and name 0
        ' otherwise, which TermMultiple prints as exempt.
        ModMain.Dev_Tax_ListAdd(Me.cmbiva)

        If IsContribuyente Then
            Me.cmbiva.Text = ModMain.DevTaxNameSTR(1)
        Else
            Me.cmbiva.Text = ModMain.DevTaxNameSTR(0)
        End If

        cmbcombo.Items.Clear()

        ' These layout texts are passed to AplicaRConf, and the three "Termica Personalizada"
        ' texts are compared literally in cmbcombo_SelectedIndexChanged, so renaming an item
        ' changes how it behaves.
        cmbcombo.Items.Add("Carta I 30 Etiq. Hoja (5 x 2.5 cm)")
        cmbcombo.Items.Add("Carta II 50 Etiq. Hoja (3.7 x 2.5 cm)")
        cmbcombo.Items.Add("Carta III 18 Etiq. Hoja (6,7 x 4.2 cm)")
        cmbcombo.Items.Add("Carta IV 4 Etiq. Hoja (10,6 x 13 Cm)")
        cmbcombo.Items.Add("Carta V 2 Etiq. Hoja (21 x 13 Cm)")
        cmbcombo.Items.Add("Carta VI 1 Etiq. Hoja con Imagen (21 x 26 Cm)")

        cmbcombo.Items.Add("Termica 1 Rollo (5,5 cm x 3 cm)")
        cmbcombo.Items.Add("Termica 1 Rollo (5,5 cm x 1,5 cm)")
        cmbcombo.Items.Add("Termica 1 Rollo (3,18 cm x 2,54 cm)")
        cmbcombo.Items.Add("Termica 1 Rollo (2,5 cm x 1,5 cm)")
        cmbcombo.Items.Add("Termica Personalizada")
        cmbcombo.Items.Add("Termica Personalizada Doble (2 x Linea)")
        cmbcombo.Items.Add("Termica Personalizada Triple (3 x Linea)")

        cmbcombo.Items.Add("Ticket por Rollo (57 mm)")
        cmbcombo.Items.Add("Ticket por Rollo (80 mm)")

        cmbcombo.Items.Add("Ticket por Rollo (57 mm) Multi Precio")
        cmbcombo.Items.Add("Ticket por Rollo (80 mm) Multi Precio")


        ComboBox1.Items.Clear()

        ' The barcode names must equal the strings tested in TermMultiple ("Code39", "Ean13",
        ' "Qr"); any other text falls back to Code128.
        ComboBox1.Items.Add("Code128")
        ComboBox1.Items.Add("Code39")
        ComboBox1.Items.Add("Ean13")
        ComboBox1.Items.Add("Qr")

        '**|||||||||||||||||||**'
        cmbpre.Items.Clear()
        cmbpre.Items.Add("Personalizada")
        cmbpre.Items.Add("Estilo 1")
        cmbpre.Items.Add("Estilo 2")
        '**|||||||||||||||||||**'

        txtli1.Items.Add("Codigo")
        txtli1.Items.Add("Descripción")
        txtli1.Items.Add("Referencia")
        txtli1.Items.Add("Precio")
        txtli1.Items.Add("Ubicación")


        ' Each of the three line selectors offers the same five choices. The texts, accents
        ' included, must match the strings compared in TermMultiple or the line's content is not
        ' set from them.
        txtli2.Items.Add("Codigo")
        txtli2.Items.Add("Descripción")
        txtli2.Items.Add("Referencia")
        txtli2.Items.Add("Precio")
        txtli2.Items.Add("Ubicación")

        txtli3.Items.Add("Codigo")
        txtli3.Items.Add("Descripción")
        txtli3.Items.Add("Referencia")
        txtli3.Items.Add("Precio")
        txtli3.Items.Add("Ubicación")

        ' The background image choice starts at "Ninguna" with an empty path label.
        cmbImagenfondo.Items.Clear()
        cmbImagenfondo.Items.Add("Ninguna")
        cmbImagenfondo.Items.Add("Seleccionar")
        cmbImagenfondo.Items.Add("Imagen actual")
        cmbImagenfondo.Text = "Ninguna"
        lblimagenruta.Text = ""

        Label2.Text = "Precio " & lblhidemoneda.Text

        chkiva.Text = "Incluir Impuesto (" & IVApais.ToString & ")"
        lbldress.Text = ""
        Call Local_inicia()
        Label34.Text = IVApais.ToString
        ' Lists the .prc templates from the company's Servicios\cde folder, then applies the
        ' configuration named in lblplantilla, and after that loads Reserva.prc from the local
        ' path.
        MostrarFiles(ModMain.RutaMain.ToString & ModMain.EmpFolder & "Servicios\cde\")

        AplicaRConf(lblplantilla.Text)

        EtiquetasOpen(ModMain.RutaLocal.ToString + "Reserva.prc")
        lblreserva.Text = "Reserva.prc"
        ' Places the form near the top-left corner of the screen.
        Me.Location = New Point(4, 7)
    End Sub

    ''' <summary>
    ''' Realiza el listado de archivos del dataChet
    ''' </summary>
    ''' <param name="dataChet"></param>
    ''' <remarks></remarks>
    Public Sub MostrarFiles(ByVal dataChet As String)
        list1.Items.Clear()

        ' The folder is created when missing, so listing works on first use. Only top-level .prc
        ' files are added, by name without path, and any error is swallowed, leaving the list with
        ' whatever was added before it.
        Try

            If My.Computer.FileSystem.DirectoryExists(dataChet) = False Then
                My.Computer.FileSystem.CreateDirectory(dataChet)
            End If

            For Each archivo In My.Computer.FileSystem.GetFiles(dataChet, FileIO.SearchOption.SearchTopLevelOnly, "*.prc")

                Dim info As New System.IO.FileInfo(archivo)
                list1.Items.Add(info.Name)
            Next

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Txtli1 GetFocus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Txtli1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtli1.GotFocus
    End Sub

    ''' <summary>
    ''' Txtli1 KeyPress
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Txtli1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtli1.KeyPress
        'anular el pitido
        Select Case e.KeyChar
            ' Setting KeyChar to character 0 discards the key, so typing never changes the text,
            ' which must stay one of the listed values compared in TermMultiple; Enter passes
            ' through.
            Case ChrW(Keys.Return)
            Case Else
                e.KeyChar = ChrW(Keys.None)
        End Select
    End Sub

    ''' <summary>
    ''' Txtli2 GetFocus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Txtli2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtli2.GotFocus
    End Sub

    ''' <summary>
    ''' Txtli2 KeyPress
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Txtli2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtli2.KeyPress
        'anular el pitido
        Select Case e.KeyChar
            Case ChrW(Keys.Return)
            Case Else
                e.KeyChar = ChrW(Keys.None)
        End Select
    End Sub

    ''' <summary>
    ''' Txtli3 GetFocus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Txtli3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtli3.GotFocus
    End Sub

    ''' <summary>
    ''' Txtli3 KeyPress
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Txtli3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtli3.KeyPress
        'anular el pitido
        Select Case e.KeyChar
            Case ChrW(Keys.Return)
            Case Else
                e.KeyChar = ChrW(Keys.None)
        End Select
    End Sub

    ''' <summary>
    ''' cmbpre GetFocus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbpre_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbpre.GotFocus
    End Sub

    ''' <summary>
    ''' cmbpre KeyPress
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbpre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbpre.KeyPress
        'anular el pitido
        Select Case e.KeyChar
            ' Same key filter for cmbpre, so only listed styles can be chosen.
            Case ChrW(Keys.Return)
            Case Else
                e.KeyChar = ChrW(Keys.None)
        End Select

    End Sub


    ''' <summary>
    ''' ComboBOX1 GetFocus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub comboBOX1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.GotFocus
    End Sub

    ''' <summary>
    ''' ComboBOX1 KeyPress
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub combobox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboBox1.KeyPress
        Select Case e.KeyChar
            ' Same key filter, keeping the barcode type to the listed names that TermMultiple
            ' tests.
            Case ChrW(Keys.Return)
            Case Else
                e.KeyChar = ChrW(Keys.None)
        End Select
    End Sub

    ''' <summary>
    ''' cmbcombo GotFocus
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbcombo_GotFocus(sender As Object, e As EventArgs) Handles cmbcombo.GotFocus
    End Sub

    ''' <summary>
    ''' cmbcombo KeyPress
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbcombo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbcombo.KeyPress
        'anular el pitido
        Select Case e.KeyChar
            ' Same key filter, keeping the layout text to the exact item names that AplicaRConf
            ' and the custom-size check compare.
            Case ChrW(Keys.Return)
            Case Else
                e.KeyChar = ChrW(Keys.None)
        End Select
    End Sub

    ''' <summary>
    ''' cmbcombo SelectedIndexChanged
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub cmbcombo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbcombo.SelectedIndexChanged
        ' Only a change made while the combo has focus applies a layout, so changes made from
        ' code, such as during load, are ignored; empty text is ignored as well.
        If cmbcombo.Focused = False Then Exit Sub
        If cmbcombo.Text = "" Then Exit Sub
        AplicaRConf(cmbcombo.Text)
        ' Label13 shows the barcode type currently selected.
        Label13.Text = ComboBox1.Text

        ' The width and height boxes can be edited only for the three custom thermal layouts, and
        ' Adjustetiquet runs after that state is set.
        If cmbcombo.Text = "Termica Personalizada" Or cmbcombo.Text = "Termica Personalizada Doble (2 x Linea)" Or cmbcombo.Text = "Termica Personalizada Triple (3 x Linea)" Then
            txtw.Enabled = True
            txth.Enabled = True
        Else
            txtw.Enabled = False
            txth.Enabled = False
        End If
        Adjustetiquet()

    End Sub

End Class
