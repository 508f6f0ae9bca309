' Keeps a customer's apartado account on the Clientes form in step with the item grid Db2.
' SumarApartado totals the grid into tax buckets and summary labels, and
' EnmascaraApartadoaMOnedaPPal rewrites grid prices into the main currency before calling it. The
' two functions read a clientes row and write its debt, paid total and currency back after
' converting them between the stored currency and ApartadosEnDivisasShort.
' Imprime_DetalleApartados prints a statement from those labels and rows, paging through the
' shared ItemsImpresos counter and page1 until maximoTotal is passed.
Imports System.Data
Imports MySql.Data.MySqlClient
Imports System.Drawing
Imports System.Drawing.Color
Imports Microsoft
Imports System.Web
Imports System.Web.UI
Imports System.Windows.Forms
Imports ZXing

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the client's stored debt, paid total, apartado currency and rate, re-expresses debt
    ''' and payment for the currency now in ApartadosEnDivisasShort, and saves them with the
    ''' reference from lblrefaparta. Returns True only when the row was read and CrearVarios
    ''' reported success; a zero id, failed connection, missing row or read error all return False
    ''' without writing.
    ''' </summary>
    Private Function ModificarParametrosApartadoaCliente(idclinteX As Integer) As Boolean
        ModificarParametrosApartadoaCliente = False
        If idclinteX = 0 Then Return False
        ' Exit Function returns the False assigned above, so a failed connection never reaches the
        ' update.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        Dim blocking As Boolean
        Dim CambioaCliente As Double
        Dim MonedaApartado As Integer
        Dim MontoPagoCliente As Double
        Dim MontoDeudaCliente As Double

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select catotaldeuda,catotalcambioa,camonedaapart,catotalpago FROM clientes where cid=" & idclinteX
        MyAdapter.SelectCommand = MyCommand
        blocking = False
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' Each field goes through ToString and implicit conversion to Double; a value that
                ' doesn't convert raises inside Try, and the Catch closes the connection and
                ' leaves blocking False so nothing is written.
                MontoDeudaCliente = MyData.Rows(0).Item("catotaldeuda").ToString
                MontoPagoCliente = MyData.Rows(0).Item("catotalpago").ToString
                ' Val yields 0 for blank or non-numeric text, so such a currency counts as the
                ' main currency and skips the upward conversion below.
                MonedaApartado = Val(MyData.Rows(0).Item("camonedaapart").ToString)
                CambioaCliente = MyData.Rows(0).Item("catotalcambioa").ToString
                blocking = True
            End If
            ' Closed on both the success and the error path so a failed Fill does not leave CoN
            ' open.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            blocking = False
        End Try
        If blocking = False Then
            Return False
        End If
        blocking = False
        ' When the stored currency is non-zero, amounts first pass through PriceInDifMoneyUPS with
        ' the stored rate; if the current apartado currency is also non-zero they then pass
        ' through PriceInDifMoneyDownS with that same stored rate, and the rate is written back
        ' unchanged.
        If MonedaApartado > 0 Then
            MontoDeudaCliente = PriceInDifMoneyUPS(MontoDeudaCliente, CambioaCliente)
            MontoPagoCliente = PriceInDifMoneyUPS(MontoPagoCliente, CambioaCliente)
        End If
        If ApartadosEnDivisasShort > 0 Then 'si es factura en divisas 
            MontoDeudaCliente = PriceInDifMoneyDownS(MontoDeudaCliente, CambioaCliente)
            MontoPagoCliente = PriceInDifMoneyDownS(MontoPagoCliente, CambioaCliente)
        End If

        ' caaparte comes from Val of the reference label, so a blank label stores 0; camonedaapart
        ' is overwritten with the current ApartadosEnDivisasShort, so the next call treats the
        ' saved amounts as being in that currency.
        If CrearVarios("UPDATE clientes SET caaparte=" & Val(lblrefaparta.Text) &
                       ",catotaldeuda=" & PrepararMontosDBLparaDB(MontoDeudaCliente) & ",catotalcambioa=" & PrepararMontosDBLparaDB(CambioaCliente) &
                       ",catotalpago=" & PrepararMontosDBLparaDB(MontoPagoCliente) &
                       ",camonedaapart=" & ApartadosEnDivisasShort &
                       " where cid=" & idclinteX, 0) = True Then blocking = True

        Return blocking
    End Function

    ''' <summary>
    ''' Replaces the client's debt with TotalDeudaApartado from the caller and converts the stored
    ''' paid total into the current apartado currency. Unlike ModificarParametrosApartadoaCliente it
    ''' takes the rate from DevMonedaValorcambioDeCobroDBL for the stored currency instead of the
    ''' saved catotalcambioa, and leaves caaparte and catotalcambioa untouched.
    ''' </summary>
    Friend Function ReAjustarApartadoaCliente(ByVal idclinteX As Integer, ByVal TotalDeudaApartado As Double) As Boolean
        ReAjustarApartadoaCliente = False
        Dim CamoneApartray As Integer
        If idclinteX = 0 Then Return False
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        Dim TotalPagadoApartado As Double
        Dim CambioApartado As Double
        Dim blocking As Boolean


        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select camonedaapart,catotalpago FROM clientes where cid=" & idclinteX
        MyAdapter.SelectCommand = MyCommand
        blocking = False
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                TotalPagadoApartado = MyData.Rows(0).Item("catotalpago").ToString
                CamoneApartray = Val(MyData.Rows(0).Item("camonedaapart").ToString)
                blocking = True
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            blocking = False
        End Try
        If blocking = False Then Return False
        blocking = False

        ' The rate is looked up before the currency check, so it also feeds the down conversion
        ' when the stored currency is 0.
        CambioApartado = DevMonedaValorcambioDeCobroDBL(CamoneApartray)
        ' Only the paid total is converted up; TotalDeudaApartado is only changed by the down
        ' step. For example, with stored currency 0 and ApartadosEnDivisasShort 0, the debt and
        ' paid total are written exactly as received and read.
        If CamoneApartray > 0 Then
            TotalPagadoApartado = PriceInDifMoneyUPS(TotalPagadoApartado, CambioApartado)
        End If
        If ApartadosEnDivisasShort > 0 Then 'si es factura en divisas 
            TotalDeudaApartado = PriceInDifMoneyDownS(TotalDeudaApartado, CambioApartado)
            TotalPagadoApartado = PriceInDifMoneyDownS(TotalPagadoApartado, CambioApartado)
        End If

        If CrearVarios("UPDATE clientes SET catotaldeuda=" & PrepararMontosDBLparaDB(TotalDeudaApartado) & ",catotalpago=" & PrepararMontosDBLparaDB(TotalPagadoApartado) &
                       ",camonedaapart=" & ApartadosEnDivisasShort &
        " where cid=" & idclinteX, 0) = True Then blocking = True

        Return blocking

    End Function

    ''' <summary>
    ''' Recomputes the apartado totals from every row of Db2 into the summary labels;
    ''' lbltotalCtaApartados set here is what the printed statement shows as the initial debt. It
    ''' also sets the PREPARAsERIAL and MultiplesVendedores flags from the rows.
    ''' </summary>
    Public Sub SumarApartado()
        Dim A1 As Short
        Dim b1 As Double = 0
        Dim b2 As Double = 0
        Dim b3 As Double = 0
        Dim b4 As Double = 0
        Dim ex As Double = 0
        Dim ix1 As Double = 0
        Dim ix2 As Double = 0
        Dim ix3 As Double = 0
        Dim col As Double
        Dim costo As Double
        Dim unidades As Double
        Dim AddCostos As Double
        Dim despro As Integer
        Dim dtsuma As Double = 0
        ' The rate label is refreshed only for taxpayers; otherwise it keeps its previous text.
        If IsContribuyente = True Then
            lbliva.Text = Iva1 & " %"
        End If
        ' Reset before the loop so it ends True only if some current row qualifies;
        ' MultiplesVendedores is not reset here, so once True it stays True across calls.
        PREPARAsERIAL = False
        For A1 = 0 To Db2.Rows.Count - 1
            Dim MontoBaseArt As Double = 0
            Dim PreciovtaArt As Double = 0
            Dim CantidadArt As Double = 0
            If IsNumeric(Db2(3, A1).Value) = True Then MontoBaseArt = Db2(3, A1).Value
            If IsNumeric(Db2(0, A1).Value) = True Then CantidadArt = Db2(0, A1).Value
            ' Column 16 holds a percentage discount; every row with a positive value adds one to
            ' despro, shown in lbldespro.
            If IsNumeric(Db2(16, A1).Value) = True Then 'PrecioDiferencialactivado
                PreciovtaArt = Db2(16, A1).Value
                If PreciovtaArt > 0 Then
                    despro = despro + 1
                End If
            End If
            ' Net line amount is the base price less the percentage, times quantity, each step
            ' passed through My_Formati with DecTot. For example price 100, 10 percent and
            ' quantity 2 give a discount of 10, net 90 and a line amount of 180.
            Dim MontoDescuentoPreventa As Double = My_Formati((MontoBaseArt * PreciovtaArt / 100), DecTot)
            MontoBaseArt = My_Formati((MontoBaseArt - MontoDescuentoPreventa), DecTot)
            MontoBaseArt = My_Formati(MontoBaseArt * CantidadArt, DecTot)
            dtsuma = dtsuma + My_Formati((CDbl(Db2(4, A1).Value) - MontoBaseArt), DecTot)
            ' The tax name in column 5 picks the bucket by matching DevTaxNameSTR(1) to (4) in
            ' order; any other name, including blank, goes to ex.
            If Db2(5, A1).Value = DevTaxNameSTR(1) Then
                b1 = b1 + MontoBaseArt
            ElseIf Db2(5, A1).Value = DevTaxNameSTR(2) Then
                b2 = b2 + MontoBaseArt
            ElseIf Db2(5, A1).Value = DevTaxNameSTR(3) Then
                b3 = b3 + MontoBaseArt
            ElseIf Db2(5, A1).Value = DevTaxNameSTR(4) Then
                b4 = b4 + MontoBaseArt
            Else
                ex = ex + MontoBaseArt
            End If
            unidades = 0
            If IsNumeric(Db2(0, A1).Value) = True Then
                unidades = Db2(0, A1).Value
            End If
            ' col totals quantities and AddCostos totals column 11 cost times quantity;
            ' non-numeric cells count as 0.
            col = col + unidades
            costo = 0
            If IsNumeric(Db2(11, A1).Value) = True Then
                costo = Db2(11, A1).Value
            End If
            AddCostos = AddCostos + (costo * unidades)
            ' PREPARAsERIAL is set by a row whose quantity exceeds 1 and whose column 10 is not
            ' blank; MultiplesVendedores by any row with positive quantity and positive column 26.
            If Val(Db2(0, A1).Value) > 1 And Trim(Db2(10, A1).Value) <> "" Then PREPARAsERIAL = True
            If Val(Db2(0, A1).Value) > 0 And Val(Db2(26, A1).Value) > 0 Then MultiplesVendedores = True
        Next
        ' Turns the rate into a fraction by dividing it by 100. For example, 16 gives 0.16.
        ' Only the first three rates produce tax, and b4 enters the subtotal with no
        ' tax.
        ix1 = My_Formati(b1 * (CDbl(Iva1) / 100), DecTot)
        ix2 = My_Formati(b2 * (CDbl(Iva2) / 100), DecTot)
        ix3 = My_Formati(b3 * (CDbl(Iva3) / 100), DecTot)
        lblb1.Text = b1
        lblb2.Text = b2
        lblb3.Text = b3
        lblb4.Text = b4
        lblex.Text = ex
        lbli1.Text = ix1
        Lbli2.Text = ix2
        LblI3.Text = ix3
        lbltotcosto.Text = My_Formati(AddCostos, DecTot)
        LBLSUBtotal.Text = My_Formati(((b1 + b2 + b3 + b4 + ex)), DecTot, 1)
        lblimpuestos.Text = My_Formati((ix1 + ix2 + ix3), DecTot, 1)
        ' The tax part is read back from the text just put in lblimpuestos, so the grand total
        ' uses that formatted value and depends on it converting back to a number.
        lbltotalCtaApartados.Text = My_Formati((b1 + b2 + b3 + b4 + ex) + lblimpuestos.Text, DecTot, 1)
        lblTotalarticulos.Text = My_Formati(col, 3)
        lblrenglon.Text = Db2.Rows.Count
        lbldespro.Text = despro 'numero de descuentos diferenciales 

    End Sub

    ''' <summary>
    ''' Rewrites Db2 prices into the main currency using the rate for Monex1, then recomputes the
    ''' totals. The grid is changed in place, so a second call converts the already converted prices
    ''' again.
    ''' </summary>
    Public Sub EnmascaraApartadoaMOnedaPPal()
        Dim A1 As Short
        Dim cambioA As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        Try
            For A1 = 0 To Db2.Rows.Count - 1
                Dim preciounitario As Double = 0
                Dim CantidadArt As Double = 0
                Dim Totalrenglon As Double
                If IsNumeric(Db2(3, A1).Value) = True Then preciounitario = Db2(3, A1).Value
                If IsNumeric(Db2(0, A1).Value) = True Then CantidadArt = Db2(0, A1).Value
                ' Only rows with positive column 36 are converted, and a zero price or zero rate
                ' leaves the price as is; the row total is recomputed for every row. The value is
                ' held in a Byte, so anything above 255 throws.
                Dim simple As Byte = Val(Db2(36, A1).Value) 'parte simple, no seriales
                If simple > 0 Then
                    If preciounitario > 0 And cambioA > 0 Then preciounitario = PriceInDifMoneyUPS(preciounitario, cambioA) 'convertir a oredena principal
                End If
                Totalrenglon = My_Formati(preciounitario * CantidadArt, DecTot) 'convertir a oredena principal
                Db2(3, A1).Value = My_Formati(preciounitario, DecTot, 1) 'convertir a oredena principal
                Db2(4, A1).Value = My_Formati(Totalrenglon, DecTot, 1)
            Next
            ' Totals are recomputed only after all rows succeed; with the empty Catch an exception
            ' stops at that row, leaving earlier rows rewritten and the labels not refreshed.
            SumarApartado()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' PrintPage handler: draws the title, a two-column block of client data from the form's labels
    ''' and text boxes, then as many Db2 rows as fit, starting from the shared ItemsImpresos index.
    ''' Once maximoTotal is passed it draws the closing total and ends the job; otherwise it
    ''' increments page1 and requests another page, so the next call resumes from the saved row.
    ''' </summary>
    Private Sub Imprime_DetalleApartados(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fonti As New Font("Arial", 12, FontStyle.Bold)
        Dim font As New Font("Arial", 8, FontStyle.Bold)
        Dim linecount As Single
        Dim leftmargin As Single
        ' Both origins sit 70 units outside the margins and rectangles span Width + 160, so the
        ' page uses space beyond MarginBounds.
        linecount = ev.MarginBounds.Top - 70
        leftmargin = ev.MarginBounds.Left - 70
        Dim sf As New StringFormat()
        Dim sfc As New StringFormat(StringFormatFlags.NoClip)
        sfc.Alignment = StringAlignment.Center
        sf.Alignment = StringAlignment.Far
        Dim iss As New Facturacion
        ' TituloReportes draws the report header for page page1 and returns the y where it ends; a
        ' 10-unit gap follows.
        linecount = iss.TituloReportes(ev, linecount, leftmargin, 0, 0, 0, page1, 1) + 10

        '-------------------datos del cliente---
        Dim rect As New Rectangle(leftmargin, linecount, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("APARTADOS - ESTADO DE CUENTA DE CLIENTE (" + lblidcl.Text + ")", fonti, Brushes.Blue, rect, sfc)
        linecount = linecount + fonti.GetHeight(ev.Graphics) + 10
        ' Labels are right-aligned with sf ending at +150 and values drawn left-aligned from +160,
        ' with a gray rule at +155 between them; the right column uses +500, +505 and +510 the
        ' same way.
        ev.Graphics.DrawLine(Pens.Gray, leftmargin + 155, linecount, leftmargin + 155, linecount + 100)
        font = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Nombre de Cliente", font, Brushes.Black, leftmargin + 150, linecount, sf)
        font = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtnombre.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, leftmargin + 160, linecount)
        ' Each advance uses the height of whatever font was last assigned, not the font the value
        ' was drawn with.
        linecount = linecount + font.GetHeight(ev.Graphics) + 5
        font = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(IDpais.ToString + " de Cliente", font, Brushes.Black, leftmargin + 150, linecount, sf)
        font = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtrif.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, leftmargin + 160, linecount)
        ev.Graphics.DrawLine(Pens.Gray, leftmargin + 505, linecount, leftmargin + 505, linecount + 80)
        font = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("ID", font, Brushes.Black, leftmargin + 500, linecount, sf)
        font = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(lblidcl.Text.ToUpper, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, leftmargin + 510, linecount)
        '--------------------------------segunda-columna-lado-derecho----

        linecount = linecount + font.GetHeight(ev.Graphics) + 5
        '------------------------------------------------------
        font = New Font("Arial", 8, FontStyle.Regular)

        ev.Graphics.DrawString("Fecha de Apartado", font, Brushes.Black, leftmargin + 150, linecount, sf)
        font = New Font("Arial", 9, FontStyle.Bold)

        ev.Graphics.DrawString(lblfechaparatainicial.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, leftmargin + 160, linecount)

        font = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Referencia Interna", font, Brushes.Black, leftmargin + 500, linecount, sf)
        font = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(lblrefaparta.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, leftmargin + 510, linecount)

        linecount = linecount + font.GetHeight(ev.Graphics) + 5
        '------------------------------3-----------------------------
        font = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Fecha de Ultimo Pago", font, Brushes.Black, leftmargin + 150, linecount, sf)
        font = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblfechaaparta.Text, New Font("Arial", 10, FontStyle.Bold), Brushes.Black, leftmargin + 160, linecount)

        font = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Ultimo pago total " + Mone.ToString, font, Brushes.Black, leftmargin + 500, linecount, sf)
        font = New Font("Arial", 10, FontStyle.Bold)
        ' Amounts come from label text reformatted with DecTot, so the statement shows what the
        ' form currently displays rather than database values.
        ev.Graphics.DrawString(My_Formati(lblabonoaparta.Text, DecTot, 1), New Font("Arial", 10, FontStyle.Bold), Brushes.Black, leftmargin + 510, linecount)

        linecount = linecount + font.GetHeight(ev.Graphics) + 5
        '-------------------------------------------------------
        font = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Total Deuda Actual " + Mone.ToString, font, Brushes.Black, leftmargin + 150, linecount, sf)
        font = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(My_Formati(LblDeudaTotalApartados.Text, DecTot, 1), New Font("Arial", 10, FontStyle.Bold), Brushes.Black, leftmargin + 160, linecount)

        font = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("Total Pagado " + Mone.ToString, font, Brushes.Black, leftmargin + 500, linecount, sf)
        font = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(My_Formati(lblpagadoaparta.Text, DecTot, 1), New Font("Arial", 10, FontStyle.Bold), Brushes.Black, leftmargin + 510, linecount)

        linecount = linecount + font.GetHeight(ev.Graphics) + 5
        font = New Font("Arial", 8, FontStyle.Regular)

        linecount = linecount + font.GetHeight(ev.Graphics)
        Dim rect1 As New Rectangle(leftmargin, linecount, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Detalles del Apartado", fonti, Brushes.Blue, rect1, sfc)
        linecount = linecount + fonti.GetHeight(ev.Graphics) + 20
        font = New Font("Arial", 7, FontStyle.Bold)
        ev.Graphics.DrawString("Cantidad", font, Brushes.Black, leftmargin + 100, linecount, sf)
        ev.Graphics.DrawString("Código", font, Brushes.Black, leftmargin + 130, linecount)
        ev.Graphics.DrawString("Descripción", font, Brushes.Black, leftmargin + 230, linecount)
        ev.Graphics.DrawString(IVApais.ToString, font, Brushes.Black, ev.MarginBounds.Width - 20, linecount, sf)
        ev.Graphics.DrawString("Precio " + Mone.ToString, font, Brushes.Black, ev.MarginBounds.Width + 70, linecount, sf)
        ev.Graphics.DrawString("Total " + Mone.ToString, font, Brushes.Black, ev.MarginBounds.Width + 160, linecount, sf)
        linecount = linecount + fonti.GetHeight(ev.Graphics) + 2
        font = New Font("Arial", 7, FontStyle.Regular)
        Dim rowFont As New Font("Arial", 6, FontStyle.Regular)
        ' Loop Until tests after drawing, so each page prints at least one row and rows 0 through
        ' maximoTotal inclusive are printed; maximoTotal must therefore be a valid last row index
        ' of Db2. Code is cut to 10 characters and description to 45.
        Do
            ev.Graphics.DrawString(Format(CDbl(Db2(0, ItemsImpresos).Value), "#,##0.00"), rowFont, Brushes.Black, leftmargin + 100, linecount, sf)

            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Db2(1, ItemsImpresos).Value, 10), rowFont, Brushes.Black, leftmargin + 130, linecount)

            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(Db2(2, ItemsImpresos).Value, 45), rowFont, Brushes.Black, leftmargin + 230, linecount)

            ev.Graphics.DrawString(Db2(5, ItemsImpresos).Value, rowFont, Brushes.Black, ev.MarginBounds.Width - 20, linecount, sf)

            ev.Graphics.DrawString(My_Formati(Db2(3, ItemsImpresos).Value, DecTot, 1), rowFont, Brushes.Black, ev.MarginBounds.Width + 70, linecount, sf)
            ev.Graphics.DrawString(My_Formati(Db2(4, ItemsImpresos).Value, DecTot, 1), rowFont, Brushes.Black, ev.MarginBounds.Width + 160, linecount, sf)

            ItemsImpresos += 1
            ' Rows advance by the 7-point font height although drawn in 6 point, leaving extra
            ' spacing.
            linecount = linecount + font.GetHeight(ev.Graphics)
        Loop Until linecount >= ev.MarginBounds.Bottom OrElse ItemsImpresos > maximoTotal
        rowFont.Dispose()
        linecount = linecount + fonti.GetHeight(ev.Graphics)
        ' Passing maximoTotal means every row is printed: the footer is drawn and ItemsImpresos
        ' reset so the next job starts at row 0.
        If ItemsImpresos > maximoTotal Then
            ItemsImpresos = 0
            '------------------------pie de pagina-------------------------------------
            ev.Graphics.DrawLine(Pens.Gray, leftmargin, linecount, ev.MarginBounds.Width + 160, linecount)
            linecount = linecount + font.GetHeight(ev.Graphics)

            ' The initial debt shown is lbltotalCtaApartados, the grand total SumarApartado
            ' computed from the grid.
            ev.Graphics.DrawString("Total Deuda inicial " + Mone.ToString + "   " + My_Formati(lbltotalCtaApartados.Text, DecTot, 1), font, Brushes.Black, ev.MarginBounds.Width + 160, linecount, sf)

            linecount = linecount + font.GetHeight(ev.Graphics) + 5
            ev.Graphics.DrawLine(Pens.Gray, leftmargin, linecount, ev.MarginBounds.Width + 160, linecount)
            linecount = linecount + font.GetHeight(ev.Graphics)
            ' The footer line is drawn 20 units below the bottom margin, outside the area the row
            ' loop fills.
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.sistemas.example",
                                   New Font("Arial", 6, FontStyle.Regular), Brushes.Black, leftmargin, ev.MarginBounds.Bottom + 20)
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            linecount = linecount + font.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", font, Brushes.Black, leftmargin, linecount)
            linecount = linecount + font.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.sistemas.example",
                                   New Font("Arial", 6, FontStyle.Regular), Brushes.Black, leftmargin, ev.MarginBounds.Bottom + 20)
            ' page1 grows by one per continued page and is not reset in this handler.
            page1 = page1 + 1
            ev.HasMorePages = True

        End If

    End Sub

    ''' <summary>
    ''' Opens the dispatch-address dialog modally for the loaded client; with no client id (Val of
    ''' lblidcl is 0) it does nothing. Tag is set to 2 only while cmdsalvar is enabled; otherwise it
    ''' keeps its current value.
    ''' </summary>
    Private Sub linksucur_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linksucur.LinkClicked
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If cmdsalvar.Enabled = True Then
            DirDespachos.Tag = 2
        End If
        DirDespachos.LblDespacho.Text = lbldespachos.Text
        DirDespachos.Text = "Direcciones de despacho - Cliente"
        DirDespachos.ShowDialog()
    End Sub

    ''' <summary>
    ''' Discards every typed character except Enter by replacing it with ChrW(0), so the combo
    ''' accepts no typed text; Enter moves focus to txtlimite.
    ''' </summary>
    Private Sub cmbpriceaplica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbpriceaplica.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Enter)

            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(Keys.Enter) Then txtlimite.Focus()
    End Sub

End Class
