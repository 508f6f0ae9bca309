Partial Public Class Empleados
    Inherits Form

    ''' <summary>
    ''' Página del recibo de pago: datos del empleado, las asignaciones de lbltcargos y las
    ''' deducciones de lbltdeduc (campos separados por "£", en el orden de PreprarDatosRecibo),
    ''' los totales y las firmas. Solo se imprimen los conceptos con monto distinto de cero.
    ''' </summary>
    Private Sub EmpleadoYo(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fuente As New Font("Arial", 12, FontStyle.Bold), fuente2 As New Font("Arial", 9, FontStyle.Regular)
        ' X carries the vertical position and Y the horizontal one, since every DrawString call
        ' passes Y then X. Both start 70 units outside the margins.
        Dim X As Single = ev.MarginBounds.Top - 70
        Dim Y As Single = ev.MarginBounds.Left - 70
        Dim tc As New StringFormat With {.Alignment = StringAlignment.Far}
        Dim NF As New Facturacion
        ' TituloReportes draws the report heading and returns the vertical position below it,
        ' which is where the receipt number goes.
        X = NF.TituloReportes(ev, X, Y, 0, 0, 0, 1, 1)
        ev.Graphics.DrawString("RECIBO DE PAGO # " & lblnroRecibo.Text, fuente, Brushes.Blue, Y, X)
        X += fuente.GetHeight(ev.Graphics) + 5
        Dim Encabezado() As String = {"Empleado", txtnombre.Text.ToUpper, "Cédula / Rif", txtrif.Text, "Periodo", deldate.Text & " - " & aldate.Text, "Sueldo", txtsueldo.Text}
        ' Encabezado holds label and value pairs, so each step of 2 draws a label right-aligned to
        ' end at Y + 140 and its value starting at Y + 150.
        For i = 0 To Encabezado.Length - 1 Step 2
            ev.Graphics.DrawString(Encabezado(i), fuente2, Brushes.Black, Y + 140, X, tc)
            ev.Graphics.DrawString(Encabezado(i + 1), fuente2, Brushes.Black, Y + 150, X)
            X += fuente2.GetHeight(ev.Graphics) + 3
        Next
        ' The "£" padding makes every index read below exist even when the text has fewer fields.
        ' An empty lbltcargos still splits into 21 empty strings, C(0) to C(20), and an empty
        ' lbltdeduc into D(0) to D(23).
        Dim C() As String = Split(lbltcargos.Text & StrDup(20, "£"), "£")
        Dim D() As String = Split(lbltdeduc.Text & StrDup(23, "£"), "£")
        ' Concepto, cantidad y monto; las asignaciones primero.
        Dim Lineas As New List(Of String()) From {
            {New String() {"ASIGNACIONES", "", ""}},
            {New String() {"Quincena / Sueldo del periodo", "", C(0)}},
            {New String() {"Horas extras fijas", C(1), C(2)}},
            {New String() {"Horas extras adicionales", C(3), C(4)}},
            {New String() {"Horas extras nocturnas", C(18), C(19)}},
            {New String() {"Días feriados", C(5), C(6)}},
            {New String() {"Bono A (días)", C(7), C(8)}},
            {New String() {"Bono A (horas)", C(9), C(10)}},
            {New String() {"Comisiones", "", C(11)}},
            {New String() {"Bono B (días)", C(12), C(13)}},
            {New String() {"Días adicionales", C(14), C(15)}},
            {New String() {"Bonificación A", "", C(16)}},
            {New String() {"Bonificación B", "", C(17)}},
            {New String() {"Total Asignaciones", "", lbltotalcargosr.Text}},
            {New String() {"DEDUCCIONES", "", ""}},
            {New String() {"Descuento de deuda", "", D(0)}},
            {New String() {"Días faltados", D(1), D(2)}},
            {New String() {"Horas faltadas", D(3), D(4)}}}
        ' The nine remaining deductions come in name and amount pairs, from D(5) with D(6) up to
        ' D(21) with D(22). Their captions come from the data, and a blank name drops the line.
        For i = 0 To 8
            Lineas.Add(New String() {D(5 + i * 2), "", D(6 + i * 2)})
        Next
        Lineas.Add(New String() {"Total Deducciones", "", lbltotaldeducr.Text})
        Lineas.Add(New String() {"TOTAL A PAGAR " & Mone.ToString, "", lblapagar.Text})
        For Each L In Lineas
            If L(0) = "" Then Continue For
            ' Headings and totals are always printed, in bold. A concept whose quantity and amount
            ' are both empty also counts as a heading.
            Dim EsTitulo As Boolean = (L(1) = "" AndAlso L(2) = "") OrElse L(0).StartsWith("Total") OrElse L(0).StartsWith("TOTAL")
            ' Val only reads a leading number with a dot. So "0,00" becomes "0.00" and the line is
            ' skipped, while "1.234,50" reads as 1.234 and is printed.
            If Not EsTitulo And Val(Replace(L(2), ",", ".")) = 0 Then Continue For
            Dim f As New Font("Arial", 9, If(EsTitulo, FontStyle.Bold, FontStyle.Regular))
            ev.Graphics.DrawString(L(0), f, Brushes.Black, Y, X)
            ' tc right-aligns, so quantities end at Y + 330 and amounts end at Y + 460.
            ev.Graphics.DrawString(L(1), f, Brushes.Black, Y + 330, X, tc)
            ev.Graphics.DrawString(L(2), f, Brushes.Black, Y + 460, X, tc)
            X += f.GetHeight(ev.Graphics) + 2
        Next
        X += 60
        ev.Graphics.DrawString("____________________", fuente2, Brushes.Black, Y, X)
        ev.Graphics.DrawString("____________________", fuente2, Brushes.Black, Y + 300, X)
        X += fuente2.GetHeight(ev.Graphics)
        ev.Graphics.DrawString("Firma del Empleado", fuente2, Brushes.Black, Y, X)
        ev.Graphics.DrawString("Firma del Patrono", fuente2, Brushes.Black, Y + 300, X)
        page1 += 1
        ' The whole receipt is drawn on a single page, so the print job ends after this handler
        ' call.
        ev.HasMorePages = False
    End Sub

End Class
