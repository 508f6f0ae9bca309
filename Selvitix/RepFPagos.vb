''' <summary>
''' Fills a grid with payment totals split by payment method, with indented detail rows under some
''' methods, and shows their sum in tltotal. A caller fills it through PrepararEspacio, passing an
''' amounts array and a detail-string array that share the same indexes. Key or mouse selection
''' stores the row index in slrow and enables the receipt button when that row has receipt data in
''' hidden column 3. The same grid rows feed the receipt action, the tab-delimited export and
''' InformeMedioPago printing, and page1 is reset before each print and passed to the report header.
''' </summary>
Public Class RepFPagos
    ''' <summary>
    ''' Index of the last row picked by key or mouse. It stays 0 until a pick happens, so the
    ''' receipt click reads row 0 if nothing was selected.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' Page number handed to TituloReportes. imprimirAqui resets it to 1 before each print run.
    ''' </summary>
    Dim page1 As Integer = 1
    Private Sub RepFPagos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Disposing while the form closes releases this instance, so showing the form again needs
        ' a new instance.
        Dispose()
    End Sub

    Private Sub RepFPagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        tlmone.Text = Mone.ToString
    End Sub
    ''' <summary>
    ''' Reads ndatas in a fixed slot order with the cursor n and reads ndetalles at the same n, so
    ''' each detail string must sit at its amount's index. Method rows carry a numeric ID in column
    ''' 0 and detail rows carry "". Any exception, such as an index past the array end, returns
    ''' False and leaves the rows added so far.
    ''' </summary>
    Friend Function PrepararEspacio(ititul As String, ndatas() As Double, ndetalles() As String) As Boolean
        Me.Text = ititul
        Dim plista As New Prod_listados
        db1.Columns.Clear()
        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Medio")
        db1.Columns.Add(2, "Monto " & Mone.ToString)
        db1.Columns.Add(3, "Extra ")
        db1.Columns(0).Width = 25
        db1.Columns(1).Width = 360
        db1.Columns(2).Width = 100
        db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Column 3 holds receipt data for card detail rows and stays hidden. Header rows never set
        ' it.
        db1.Columns(3).Visible = False
        db1.Rows.Clear()
        Try
            Dim nn As Integer = UBound(ndatas)
            Dim n As Integer = 0
            Dim efe As Double = 0
            Dim tot As Double = 0
            ' Thirteen or more elements put a leading cash amount at index 0, and debit then
            ' starts at 1. With 13 elements, pending deposit lands at 11; with 11 or 12 elements,
            ' debit is at 0 and pending deposit at 10.
            If nn > 11 Then
                efe = ndatas(0)
                n = 1
            End If
            If efe > 0 Then db1.Rows.Add(0, plista.DevMedioPagoSTR(0), My_Formati(efe, DecTot, 1)) : tot += efe
            Dim d As Double
            'DEBITO
            d = ndatas(n)
            ' A row appears only for a positive amount, but the next line adds the amount to tot
            ' in every case, so a negative slot lowers the total without showing a row.
            If d > 0 Then db1.Rows.Add(1, plista.DevMedioPagoSTR(1), My_Formati(d, DecTot, 1))
            tot += d
            n += 1
            'CREDITO
            Dim c As Double
            c = ndatas(n)
            If c > 0 Then
                db1.Rows.Add(2, plista.DevMedioPagoSTR(2), My_Formati(c, DecTot, 1))
                db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                Dim item() As String
                ' Entries end with "|" and the loop stops before the last piece. "a|b|" yields two
                ' entries, while "a|b" yields only "a".
                item = Split(ndetalles(n), "|")
                For i As Integer = 0 To UBound(item) - 1
                    ' Appending "**" adds two empty fields. A seven-field entry "a*b*c*d*e*f*g"
                    ' becomes nine pieces with dir(7) and dir(8) empty. Field 1 is the amount, and
                    ' field 4 goes to hidden column 3 as receipt data.
                    Dim dir() As String = Split(item(i) & "**", "*")
                    Dim m As Double = 0
                    ' A non-numeric amount field shows as 0.
                    If IsNumeric(dir(1)) Then m = CDbl(dir(1))
                    db1.Rows.Add("", dir(0) & " Ref: " & dir(2) & " " & dir(3) & " " & dir(7) & "-" & dir(8), My_Formati(m, DecTot, 1), dir(4))
                Next
            End If
            tot += c
            n += 1
            'Cheque
            Dim chq As Double
            chq = ndatas(n)
            If chq > 0 Then
                db1.Rows.Add(3, plista.DevMedioPagoSTR(3), My_Formati(chq, DecTot, 1))
                db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                Dim item() As String
                item = Split(ndetalles(n), "|")
                For i As Integer = 0 To UBound(item) - 1
                    Dim dir() As String = Split(item(i) & "**", "*")
                    Dim m As Double = 0
                    If IsNumeric(dir(1)) Then m = CDbl(dir(1))
                    db1.Rows.Add("", dir(0) & " Ref: " & dir(2) & " " & dir(3) & " " & dir(7) & "-" & dir(8), My_Formati(m, DecTot, 1), dir(4))
                Next
            End If
            tot += chq
            n += 1
            'Facturado Credito
            Dim fc As Double
            fc = ndatas(n)
            If fc > 0 Then
                db1.Rows.Add(4, plista.DevMedioPagoSTR(4), My_Formati(fc, DecTot, 1))
                db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                Dim item() As String
                item = Split(ndetalles(n), "|")
                For i As Integer = 0 To UBound(item) - 1
                    Dim dir() As String = Split(item(i) & "**", "*")
                    Dim m As Double = 0
                    ' This layout takes the amount from field 4 and builds the text from fields 5,
                    ' 3, 1, 0, 6, 7 and 8. Column 3 gets "", so these rows offer no receipt.
                    If IsNumeric(dir(4)) Then m = CDbl(dir(4))
                    db1.Rows.Add("", dir(5) & " " & dir(3) & "- Ref: " & dir(1) & " Del " & dir(0) & " - " & dir(6) & " " & dir(7) & " (" & dir(8) & ")", My_Formati(m, DecTot, 1), "")
                Next
            End If
            tot += fc
            n += 1
            'Puntos
            Dim pto As Double
            pto = ndatas(n)
            If pto > 0 Then
                db1.Rows.Add(5, plista.DevMedioPagoSTR(5), My_Formati(pto, DecTot, 1))
                db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                Dim item() As String
                item = Split(ndetalles(n), "|")
                For i As Integer = 0 To UBound(item) - 1
                    Dim dir() As String = Split(item(i) & "**", "*")
                    Dim m As Double = 0
                    ' The amount comes from field 3, and fields 1, 0 and 2 make up the bracketed
                    ' text with the currency appended.
                    If IsNumeric(dir(3)) Then m = CDbl(dir(3))
                    db1.Rows.Add("", "(" & dir(1) & " " & dir(0) & " x tasa " & dir(2) & Mone.ToString & ")", My_Formati(m, DecTot, 1), "")
                Next
            End If
            tot += pto
            n += 1
            Dim che As Double
            che = ndatas(n)
            If che > 0 Then
                db1.Rows.Add(6, plista.DevMedioPagoSTR(6), My_Formati(che, DecTot, 1))
                db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                Dim item() As String
                item = Split(ndetalles(n), "|")
                For i As Integer = 0 To UBound(item) - 1
                    Dim dir() As String = Split(item(i) & "**", "*")
                    Dim m As Double = 0
                    ' The amount comes from field 2, and fields 0 and 1 form the reference text.
                    If IsNumeric(dir(2)) Then m = CDbl(dir(2))
                    db1.Rows.Add("", "Cheque - Ref: " & dir(0) & " - " & dir(1), My_Formati(m, DecTot, 1), "")
                Next
            End If
            tot += che
            n += 1

            'bono disponible
            Dim bdis As Double
            bdis = ndatas(n)
            If bdis > 0 Then
                ' Slots 7 and 8 show only a method row, with no detail lines.
                db1.Rows.Add(7, plista.DevMedioPagoSTR(7), My_Formati(bdis, DecTot, 1))
            End If
            tot += bdis
            n += 1

            Dim cash As Double
            cash = ndatas(n)
            If cash > 0 Then
                db1.Rows.Add(8, plista.DevMedioPagoSTR(8), My_Formati(cash, DecTot, 1))
            End If
            tot += cash
            n += 1
            ' The slot after cash is skipped; retention is the one after it.
            n += 1
            'Reten
            Dim ret As Double
            ret = ndatas(n)
            If ret > 0 Then
                ' This row gets ID 10 but the label from index 9.
                db1.Rows.Add(10, plista.DevMedioPagoSTR(9), My_Formati(ret, DecTot, 1))
                db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                Dim item() As String
                item = Split(ndetalles(n), "|")
                For i As Integer = 0 To UBound(item) - 1
                    ' Ten padding asterisks give at least 11 pieces, so dir(10) exists. An empty
                    ' entry becomes 11 empty pieces and is skipped by the dir(0) check.
                    Dim dir() As String = Split(item(i) & StrDup(10, "*"), "*")
                    Dim m As Double = 0
                    If dir(0) <> "" Then
                        If IsNumeric(dir(4)) Then m = CDbl(dir(4))
                        Dim de As String = dir(5) & " " & dir(3) & "- Ref: " & dir(1) & " Desde " & dir(9) & " de Fecha: " & dir(0) & " " & Mone.ToString & " " & dir(10)
                        db1.Rows.Add("", de, My_Formati(m, DecTot, 1), "")
                    End If
                Next
            End If
            tot += ret
            n += 1

            'Deposito Pendiente
            Dim dp As Double
            dp = ndatas(n)
            If dp > 0 Then
                ' ID 11 is shown with the label from index 12.
                db1.Rows.Add(11, plista.DevMedioPagoSTR(12), My_Formati(dp, DecTot, 1))
                db1.Item(1, db1.RowCount - 1).Style.ForeColor = Color.Blue
                Dim item() As String
                item = Split(ndetalles(n), "|")
                For i As Integer = 0 To UBound(item) - 1
                    Dim dir() As String = Split(item(i) & StrDup(10, "*"), "*")
                    Dim m As Double = 0
                    If dir(0) <> "" Then
                        If IsNumeric(dir(4)) Then m = CDbl(dir(4))
                        db1.Rows.Add("", dir(5) & " " & dir(3) & "- Ref: " & dir(1) & " Del " & dir(0) & " - " & dir(6) & " " & dir(7) & " (" & dir(8) & ")", My_Formati(m, DecTot, 1), "")
                    End If
                Next
            End If
            tot += dp
            n += 1
            ' The total covers only the slots added to tot above. The slot after cash is never added.
            tltotal.Text = My_Formati(tot, DecTot, 1)
            PrepararEspacio = True
        Catch ex As Exception
            ' The grid keeps the rows added before the failure, and tltotal is not updated.
            PrepararEspacio = False
        End Try

    End Function

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
    End Sub

    Private Sub RepFPagos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        db1.Focus()
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.RowCount = 0 Then Exit Sub
        ' Records the row and refreshes the receipt button state. The RowCount guard keeps
        ' CurrentRow from being read on an empty grid.
        slrow = db1.CurrentRow.Index
        validartr()
    End Sub

    Private Sub db1_MouseUp(sender As Object, e As MouseEventArgs) Handles db1.MouseUp
        If db1.RowCount = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        validartr()
    End Sub

    Private Sub ReciboDeTransacciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tlrecibptrans.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Header rows and non-card details have nothing in column 3, so they get this message
        ' instead of a receipt.
        If db1.Item(3, slrow).Value = "" Then
            MsgBox("¡No existen datos del recibo para imprimir!", vbExclamation, "No hay Datos del Recibo")
            Exit Sub
        End If
        ' Wrapping as "****value|" gives one "|"-terminated entry whose fifth "*" field is the
        ' stored value.
        ReciboAllPos("****" & db1.Item(3, slrow).Value & "|")
    End Sub
    ''' <summary>
    ''' Turns the receipt button off, then on only when the selected row's hidden column 3 is
    ''' non-empty.
    ''' </summary>
    Sub validartr()
        tlrecibptrans.Enabled = False
        If db1.Item(3, slrow).Value <> "" Then
            tlrecibptrans.Enabled = True
        End If
    End Sub

    Private Sub ListadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Chooses layout 0 with the print dialog path and no preview.
        imprimirAqui(0, True)
    End Sub

    Private Sub Tlexport_Click(sender As Object, e As EventArgs) Handles tlexport.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim savefile As New SaveFileDialog
        savefile.Title = "Exportar Detalles de Pagos / Cobros "
        savefile.Filter = ("Archivo de Excel (*.xls) |*.xls| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt")
        If savefile.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Exports the grid tab-delimited under the form title, with a final line holding the
            ' currency and the total.
            If ExportarReporteS(db1, Text, savefile.FileName, vbCrLf & "TOTALES " & Mone.ToString & vbTab & tltotal.Text, vbTab, False) Then
                MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", vbExclamation, "No Encontrado")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only layout 0 is handled. iNorma True asks for a printer and prints directly, and False
    ''' opens a preview. Other i values do nothing.
    ''' </summary>
    Sub imprimirAqui(i As Int16, iNorma As Boolean)
        Dim pageSettings As New Printing.PageSettings
        Dim printpreview As New PrintPreviewDialog() : Dim print As New PrintDialog
        Dim printDocument As New Printing.PrintDocument() : print.UseEXDialog = True
        Try
            printDocument.DefaultPageSettings = pageSettings
            print.Document = printDocument : page1 = 1
            If i = 0 Then
                printDocument.DefaultPageSettings.Landscape = False
                If iNorma Then
                    Dim dr As DialogResult = print.ShowDialog()
                    If dr = Windows.Forms.DialogResult.OK Then
                        AddHandler printDocument.PrintPage, AddressOf InformeMedioPago
                        ' StandardPrintController prints without the page-progress dialog.
                        printDocument.PrintController = New Printing.StandardPrintController
                        printDocument.Print()
                    End If
                Else
                    AddHandler printDocument.PrintPage, AddressOf InformeMedioPago
                    printpreview.Document = printDocument
                    printpreview.ShowDialog()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub InformeMedioPago(sender As Object, ev As Printing.PrintPageEventArgs)
        Dim FontCliNomb As Font = New Font("Arial", 12, FontStyle.Bold)
        Dim FontCliData As Font = New Font("Arial", 8, FontStyle.Bold)
        ' Starts 70 units above the top margin. TituloReportes draws the header and returns the
        ' next y position, which is then pushed down 10.
        Dim yAxis As Single = ev.MarginBounds.Top - 70
        Dim xAxis As Single = 20
        Dim strFormats As New StringFormat
        Dim strFormatt As New StringFormat(StringFormatFlags.NoClip)
        Dim strFormatx As New StringFormat(StringFormatFlags.NoClip)
        strFormatt.Alignment = StringAlignment.Center
        strFormatx.Alignment = StringAlignment.Near
        strFormats.Alignment = StringAlignment.Far
        Dim fc As New Facturacion
        yAxis = fc.TituloReportes(ev, yAxis, xAxis, 0, 0, 0, page1, 1) + 10
        Dim rect As Rectangle = New Rectangle(xAxis, yAxis, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Informe de Medios de Pago " & Me.Text, FontCliNomb, Brushes.Blue, rect, strFormatt)
        'items
        yAxis = yAxis + FontCliNomb.GetHeight(ev.Graphics) + 10
        ' Rows with a positive column 0 are method headers, drawn at x 50 in 11pt bold with 5
        ' extra units above. All other rows are drawn as details at x 60 in 9pt. The cash row has
        ' ID 0, so Val gives 0 and it prints in detail style.
        For n As Integer = 0 To db1.Rows.Count - 1
            Dim wdt As Integer = 50
            ' Disposes the previous row's font, or the initial 8pt font on the first pass, before
            ' a new one is made.
            FontCliData.Dispose()
            If Val(db1.Item(0, n).Value) > 0 Then
                xAxis = 50
                FontCliData = New Font("Arial", 11, FontStyle.Bold)
                wdt = ev.MarginBounds.Width + 160 : yAxis += 5
            Else
                xAxis = 60
                FontCliData = New Font("Arial", 9, FontStyle.Regular)
                wdt = ev.MarginBounds.Width + 100
            End If
            rect = New Rectangle(xAxis, yAxis, 400, FontCliData.GetHeight + 1)
            ' The description is cut to a 400-wide box. The amount is right-aligned at
            ' MarginBounds.Width + 160, the same edge as the title box.
            ev.Graphics.DrawString(db1.Item(1, n).Value, FontCliData, Brushes.Black, rect) : ev.Graphics.DrawString(db1.Item(2, n).Value, FontCliData, Brushes.Black, ev.MarginBounds.Width + 160, yAxis, strFormats)
            yAxis = yAxis + FontCliData.GetHeight + 1
        Next
        ev.Graphics.DrawLine(Pens.Gray, 20, yAxis, ev.MarginBounds.Width + 160, yAxis)
        yAxis = yAxis + FontCliData.GetHeight + 10
        ' The whole list is drawn on this one page.
        ev.HasMorePages = False
        FontCliData.Dispose()
        FontCliNomb.Dispose()
    End Sub

End Class
