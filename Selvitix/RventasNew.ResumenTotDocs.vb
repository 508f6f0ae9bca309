' Prints a one-page summary of document totals for the RventasNew form, taking every figure from
' text already shown in the form's labels and from Print_GetRepMediosPagosTotSTR, without querying
' anything itself. Print_ResumenTotDocs matches a PrintPage handler. It draws the page header
' through Facturacion.TituloReportes, then five sections from top to bottom: sales, other income,
' fiscal report, other concepts, and received payment methods, followed by a footer. A single y
' cursor, intLinea, moves down after each drawn row, so a row skipped by its zero check leaves no
' gap. Only the sales and other-income sections compute totals; the fiscal, statistics and payment
' sections print values exactly as supplied.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Resources

Partial Public Class RventasNew
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Draws the whole summary in one pass. Wherever a label's Text is compared with 0, VB converts
    ''' the string to a number, so those labels must hold text that parses as a number. A value of
    ''' zero or less hides its row. CDbl later parses the same text using the current culture's
    ''' number format.
    ''' </summary>
    Private Sub Print_ResumenTotDocs(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fuenteTitulos As New Drawing.Font("Arial", 12, FontStyle.Bold)
        Dim fuente As New Drawing.Font("Arial", 8, FontStyle.Bold)
        ' The cursor starts 70 units above the top margin so the header drawn by TituloReportes
        ' can use the margin band. Every later position is measured from the y that call returns.
        Dim intLinea As Single = ev.MarginBounds.Top - 70
        ' Column x moves between 20 for full-width centred headings and 400 (or 200 in the payment
        ' grid) for right-aligned caption/value rows.
        Dim intColumnaX As Single = 20
        ' Far alignment makes DrawString, when given a point, end the text at that x instead of
        ' starting it there. This is how captions end at x=400 and amounts end at x=550.
        Dim FormatoRight As New StringFormat()
        ' NoClip lets centred headings draw in full even when the text is taller or wider than the
        ' 20-unit rectangle it is given.
        Dim FormatoCenter As New StringFormat(StringFormatFlags.NoClip)
        Dim FormatoLeft As New StringFormat(StringFormatFlags.NoClip)
        'Creamos el area donde se imprimira el texto
        FormatoCenter.Alignment = StringAlignment.Center
        FormatoLeft.Alignment = StringAlignment.Near
        FormatoRight.Alignment = StringAlignment.Far
        Dim _Facturacion As New Facturacion
        ' TituloReportes draws the report header and returns the y just below it. Ten units of
        ' spacing are added before the report title.
        intLinea = _Facturacion.TituloReportes(ev, intLinea, intColumnaX, 0, 0, 0, Page1, 1) + 10

        ' Heading rectangles start at x=20 and span the margin width plus 160, so centred text is
        ' centred over that widened band rather than over the margin box.
        Dim lineaArea As New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)

        ev.Graphics.DrawString("Resumen de Total de Documentos", fuenteTitulos, Brushes.Blue, lineaArea, FormatoCenter)
        ' Heading steps use the font height measured against ev.Graphics plus a fixed gap, so the
        ' next line never overlaps the title.
        intLinea += fuenteTitulos.GetHeight(ev.Graphics) + 10


        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)

        ' The second heading repeats whatever lblOpcione currently shows, so the printout mirrors
        ' the option displayed on screen.
        ev.Graphics.DrawString(lblOpcione.Text, fuenteTitulos, Brushes.Blue, lineaArea, FormatoCenter)
        intLinea += fuenteTitulos.GetHeight(ev.Graphics) + 10
        intColumnaX = 20


        ' Each section opens the same way: a grey 12-point centred heading and a red 6-point
        ' explanatory line, each followed by a small vertical step.
        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)

        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Ventas por Facturación / Notas de Entrega", fuente, Brushes.DarkGray, lineaArea, FormatoCenter)
        intLinea += fuente.GetHeight(ev.Graphics) + 1
        fuente = New Drawing.Font("Arial", 6, FontStyle.Regular)
        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Muestra las sumatorias de documentos y sus clasificaciones", fuente, Brushes.Red, lineaArea, FormatoCenter)
        intLinea += fuente.GetHeight(ev.Graphics) + 2

        ' Sales rows place the caption ending at x=400 and the amount ending at x=550. From the
        ' second row on, the running total starts at x=580.
        intColumnaX = 400
        'Campo 1
        Dim TotalVentas As Double = 0
        ' Campo1 opens the running total, so unlike the later sales rows it prints no '=' figure
        ' of its own. A zero or negative value skips the row and leaves TotalVentas at 0.
        If LblCampo1.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit1.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo1.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            ' The amount is summed from the label text exactly as displayed, so a rounded label
            ' produces a rounded total.
            TotalVentas += CDbl(LblCampo1.Text)
            intLinea += fuente.GetHeight + 1
        End If

        'Campo 2
        If LblCampo2.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit2.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo2.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            TotalVentas += CDbl(LblCampo2.Text)
            fuente = New Drawing.Font("Arial", 8, FontStyle.Bold)
            ' This prints the running total after this row. Example: Campo1 = 100 and Campo2 = 50
            ' print '= ' followed by the currency and 150, formatted by My_Formati with DecTot.
            ev.Graphics.DrawString("=  " + Lblmoneda.Text + " " + My_Formati(TotalVentas, DecTot, 1), fuente, Brushes.Black, intColumnaX + 180, intLinea)
            intLinea += fuente.GetHeight + 1
        End If

        'Campo 3
        If LblCampo3.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit3.Text, fuente, Brushes.Red, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ' Campo3 is the only sales row that is subtracted. It is drawn in red with '-' placed
            ' before the label text, and the running total goes down. Continuing the example, a
            ' Campo3 of 20 turns 150 into 130.
            ev.Graphics.DrawString("-" + LblCampo3.Text, fuente, Brushes.Red, intColumnaX + 150, intLinea, FormatoRight)
            TotalVentas -= CDbl(LblCampo3.Text)
            fuente = New Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString("=  " + Lblmoneda.Text + " " + My_Formati(TotalVentas, DecTot, 1), fuente, Brushes.Black, intColumnaX + 180, intLinea)
            intLinea += fuente.GetHeight + 1
        End If

        'Campo 15
        If LblCampo15.Text > 0 Then

            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit15.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo15.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            ' Campo15 is added to the same running total, and the cumulative figure is shown
            ' beside it. If earlier rows were skipped, the figure includes only the rows that
            ' printed.
            TotalVentas += CDbl(LblCampo15.Text)
            fuente = New Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString("=  " + Lblmoneda.Text + " " + My_Formati(TotalVentas, DecTot, 1), fuente, Brushes.Black, intColumnaX + 180, intLinea)
            intLinea += fuente.GetHeight + 1

        End If

        'Campo 17
        If LblCampo17.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit17.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo17.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            ' Campo17 is added here as well. The same label can appear again in the fiscal section
            ' when lte14 is positive, but it is counted only once, here.
            TotalVentas += CDbl(LblCampo17.Text)
            fuente = New Drawing.Font("Arial", 8, FontStyle.Bold)
            ev.Graphics.DrawString("=  " + Lblmoneda.Text + " " + My_Formati(TotalVentas, DecTot, 1), fuente, Brushes.Black, intColumnaX + 180, intLinea)
            intLinea += fuente.GetHeight + 1

        End If

        'Nota de credito
        If LblCampo4.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit4.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo4.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            ' Campo4 is added to TotalVentas in the same way as the positive rows above. Its
            ' running total is drawn in the 9-point bold font still set for the amount, not the
            ' 8-point font the other rows use.
            TotalVentas += CDbl(LblCampo4.Text)
            ev.Graphics.DrawString("=  " + Lblmoneda.Text + " " + My_Formati(TotalVentas, DecTot, 1), fuente, Brushes.Black, intColumnaX + 180, intLinea)
            intLinea += fuente.GetHeight + 1
        End If

        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)
        ' The section total repeats the last running value. With the example rows (100, 50, minus
        ' 20) it prints 130. If every sales label is zero, it prints 0 formatted by My_Formati.
        ev.Graphics.DrawString("Total  " + Lblmoneda.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(My_Formati(TotalVentas, DecTot, 1), fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
        intLinea += fuente.GetHeight + 10


        intColumnaX = 20


        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)

        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Otros Ingresos", fuente, Brushes.DarkGray, lineaArea, FormatoCenter)
        intLinea += fuente.GetHeight(ev.Graphics) + 1
        fuente = New Drawing.Font("Arial", 6, FontStyle.Regular)
        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Muestra los ingresos por cobros, abonos e Ingresos de saldo a favor", fuente, Brushes.Red, lineaArea, FormatoCenter)
        intLinea += fuente.GetHeight(ev.Graphics) + 2

        ' The other-income rows reuse the sales layout: the caption ends at 400 and the amount
        ' ends at 550.
        intColumnaX = 400
        'Campo 5
        Dim TotalOtrosIngresos As Double = 0
        ' Other income accumulates separately in TotalOtrosIngresos. Unlike sales, it prints no
        ' running figure beside each row.
        If LblCampo5.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit5.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo5.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1
            TotalOtrosIngresos += CDbl(LblCampo5.Text)
        End If

        'Campo 6
        If LblCampo6.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit6.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo6.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            TotalOtrosIngresos += CDbl(LblCampo6.Text)
            intLinea += fuente.GetHeight + 1
        End If

        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString("Total  " + Lblmoneda.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(My_Formati(TotalOtrosIngresos, DecTot, 1), fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
        intLinea += fuente.GetHeight + 10

        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString("Total Ventas + Otros Ingresos " + Lblmoneda.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)
        ' The grand total adds both section totals. Example: sales of 130 plus Campo5 = 40 and
        ' Campo6 = 10 print 180. Only rows that passed their zero checks contribute.
        ev.Graphics.DrawString(My_Formati(TotalOtrosIngresos + TotalVentas, DecTot, 1), fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)

        intLinea += fuente.GetHeight + 20


        intColumnaX = 20


        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)

        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)
        ' The fiscal section prints caption/value label pairs (ltN with lteN) straight from the
        ' form, with no arithmetic.
        ev.Graphics.DrawString("Reporte Fiscal", fuente, Brushes.DarkGray, lineaArea, FormatoCenter)
        intLinea += fuente.GetHeight(ev.Graphics) + 1
        fuente = New Drawing.Font("Arial", 6, FontStyle.Regular)
        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Muestra solo el total de lo facturado en el periodo (no incluye cobros, pagos ni abonos)", fuente, Brushes.Red, lineaArea, FormatoCenter)
        intLinea += fuente.GetHeight(ev.Graphics) + 2

        '------- IMPRIMIMOS CONCEPTOS FISCALES-------------------
        intColumnaX = 400


        fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
        ' The first fiscal row prints unconditionally, even when its value is zero, so this
        ' section always shows at least one row before its total.
        ev.Graphics.DrawString(lt1.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
        fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString(lte1.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
        intLinea += fuente.GetHeight + 1

        If lte2.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt2.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte2.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1
        End If

        ' Each later fiscal block depends only on the first value of its pair. A positive lte3
        ' prints both the 3 and the 4 rows, and lte4 is shown even when it is zero. The same
        ' pattern applies to 5/6, 7/8, 9/10 and 12/13.
        If lte3.Text > 0 Then

            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt3.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte3.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt4.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte4.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        If lte5.Text > 0 Then

            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt5.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte5.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt6.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte6.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        If lte7.Text > 0 Then

            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt7.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte7.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt8.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte8.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        If lte9.Text > 0 Then

            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt9.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte9.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt10.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte10.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If


        If lte12.Text > 0 Then

            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt12.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte12.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt13.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte13.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        ' A positive lte14 also brings in the Campo17 caption and amount. That value therefore
        ' appears both in the sales section and here, but it is drawn here without affecting any
        ' total.
        If lte14.Text > 0 Then

            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(lt14.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(lte14.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

            'Campo 17
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit17.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo17.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If


        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)
        ' The fiscal total is read as-is from lte16. Nothing computed in this method feeds it, so
        ' it matches the rows above only if the form filled it that way.
        ev.Graphics.DrawString(lt16.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(lte16.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
        intLinea += fuente.GetHeight + 10

        intColumnaX = 20

        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)

        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Otros Conceptos y Valores", fuente, Brushes.DarkGray, lineaArea, FormatoCenter)
        intLinea += fuente.GetHeight(ev.Graphics) + 1
        fuente = New Drawing.Font("Arial", 6, FontStyle.Regular)
        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Muestra los totales estadisticos de ciertas operaciones", fuente, Brushes.Red, lineaArea, FormatoCenter)
        intLinea += fuente.GetHeight(ev.Graphics) + 2

        ' In the statistics section each row prints only when its value is positive, and nothing
        ' is summed or carried into the earlier totals.
        intColumnaX = 400
        'Campo 8
        If LblCampo8.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit8.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo8.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        'Campo 7
        If LblCampo7.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ' Campo7 is drawn in red with '-' placed before it. The sign is only visual, since no
            ' total in this section exists.
            ev.Graphics.DrawString(LblTit7.Text, fuente, Brushes.Red, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString("-" + LblCampo7.Text, fuente, Brushes.Red, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        'Campo 9
        If LblCampo9.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit9.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo9.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        'Campo 10
        If LblCampo10.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit10.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo10.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If
        'Campo 11
        If LblCampo11.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit11.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo11.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        'Campo 12
        If LblCampo12.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit12.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo12.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If
        'Campo 16
        If LblCampo16.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit16.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo16.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If
        'Campo 13
        If LblCampo13.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit13.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo13.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If
        'Campo 14
        If LblCampo14.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit14.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo14.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        'Campo 18
        If LblCampo18.Text > 0 OrElse LblCampo19.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit18.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo18.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit19.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo19.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        'Campo 20
        If LblCampo20.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit20.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo20.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        If LblCampo21.Text > 0 Then
            fuente = New Drawing.Font("Arial", 9, FontStyle.Regular)
            ev.Graphics.DrawString(LblTit21.Text, fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
            fuente = New Drawing.Font("Arial", 9, FontStyle.Bold)
            ev.Graphics.DrawString(LblCampo21.Text, fuente, Brushes.Black, intColumnaX + 150, intLinea, FormatoRight)
            intLinea += fuente.GetHeight + 1

        End If

        ' This extra gap uses whichever font was assigned last: 9-point bold after any statistics
        ' row, or the 6-point subtitle font when no row printed.
        intLinea += fuente.GetHeight + 10


        intColumnaX = 20


        fuente = New Drawing.Font("Arial", 12, FontStyle.Bold)

        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Medios de pagos Recibidos (Saldos ingresados sin descontar Vueltos / Cambios)", fuente, Brushes.DarkGray, lineaArea, FormatoCenter)
        intLinea += fuente.GetHeight(ev.Graphics) + 1
        fuente = New Drawing.Font("Arial", 6, FontStyle.Regular)
        lineaArea = New Rectangle(intColumnaX, intLinea, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Muestra los totales por los distintos medios de pagos recibidos", fuente, Brushes.Red, lineaArea, FormatoCenter)
        intLinea += fuente.GetHeight(ev.Graphics) + 2
        ' The payment grid starts at x=200. Each cell's name ends at that x, its amount starts 10
        ' units to the right, and a grey divider sits between them at x+5.
        intColumnaX = 200

        ' The payment text is requested for the current currency label. Records are separated by
        ' the literal '/D@/' and fields by '|'. An empty result splits into a single empty record,
        ' which the blank check skips, so the grid is left empty.
        Dim registros() As String = Split(Print_GetRepMediosPagosTotSTR(Lblmoneda.Text), "/D@/")
        Dim j As Integer
        ' cx counts the cells drawn in the current grid row. As a local Integer it starts at 0.
        Dim cx As Integer
        For j = 0 To UBound(registros)
            If registros(j) <> "" Then
                Dim campos() As String = Split(registros(j), "|")
                ' UBound greater than 0 means at least two fields. A record with only one field is
                ' skipped and does not use up a grid cell.
                If UBound(campos) > 0 Then

                    ' The wrap happens before the fourth cell of a row is drawn: x returns to 200
                    ' and y moves down by the previous font's height plus 5. Example: four records
                    ' draw at x=200, 400 and 600, then the fourth at x=200 on the next line.
                    If cx = 3 Then
                        cx = 0
                        intColumnaX = 200
                        intLinea += fuente.GetHeight + 5
                    End If

                    fuente = New Drawing.Font("Arial", 7, FontStyle.Regular)
                    ' Only the first two fields are drawn. Any further fields in a record are
                    ' ignored.
                    ev.Graphics.DrawString(campos(0), fuente, Brushes.Black, intColumnaX, intLinea, FormatoRight)
                    fuente = New Drawing.Font("Arial", 8, FontStyle.Bold)
                    ev.Graphics.DrawString(campos(1), fuente, Brushes.Black, intColumnaX + 10, intLinea)
                    ' The divider runs from the cell's top down one 8-point line height, which
                    ' separates the name from the amount.
                    ev.Graphics.DrawLine(Pens.Gray, intColumnaX + 5, intLinea, intColumnaX + 5, intLinea + fuente.GetHeight + 1)
                    cx = cx + 1
                    intColumnaX = intColumnaX + 200
                End If
            End If

        Next

        ' After the grid, y moves down by one line plus 10 units. With no records, that line
        ' height comes from the 6-point subtitle font.
        intLinea += fuente.GetHeight + 10


        intColumnaX = 20


        intLinea += fuente.GetHeight(ev.Graphics)

        fuente = New Drawing.Font("Arial", 7, FontStyle.Regular)
        ' The footer sits at a fixed place 20 units below the bottom margin, independent of
        ' intLinea, so it lands in the same spot however long the body is. Body rows that run that
        ' far are not moved to make room.
        ev.Graphics.DrawString("Sistemas Ejemplo - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.software.example", New Drawing.Font("Arial", 6, FontStyle.Regular), Brushes.Black, intColumnaX, ev.MarginBounds.Bottom + 20)

        ' Only one page is produced. Anything that does not fit is cut off rather than continued
        ' on another page, and the print job ends after this call.
        ev.HasMorePages = False
    End Sub

End Class
