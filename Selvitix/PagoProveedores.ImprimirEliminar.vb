' Prints, exports and deletes supplier payments on the PagoProveedores form. The history grid
' DbHisPay goes to a delimited file through ExportarReporteS or to OpcionPrint as a list report.
' One processed payment is drawn page by page by Reporte_Propio, which walks Dbh1 document rows
' and then DbPagos payment rows using the form-level counters ItemsImpresos, MaximoTotal and
' Page1, which ImprimirRsimple resets first. Deletion handlers confirm with the user, check
' BuscarPagoCertificado and the Seguro/HrespA gate, run removal steps that each need True from the
' previous one, then reload the grids. Closing can be cancelled while a cash document has no
' payment lines.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports Selvitix.OpcionPrint

Partial Public Class PagoProveedores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the payment history grid and does nothing when it has no rows; the user picks the
    ''' target file in a save dialog first.
    ''' </summary>
    Private Sub TlExport2_Click(sender As Object, e As EventArgs) Handles TlExport2.Click
        If DbHisPay.Rows.Count = 0 Then Exit Sub
        Dim DialogoExport2 As New SaveFileDialog
        DialogoExport2.Title = "Exportar Pagos del Proveedor: " & lblProveedor.Text
        ' Two file types are offered, and the chosen file name, extension included, is what
        ' ExportarReporteS receives.
        DialogoExport2.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If DialogoExport2.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The dialog title doubles as the report title passed to the export, so the
                ' supplier name from lblProveedor appears in both. A False result shows a warning,
                ' while an exception from the dialog or the export is caught below and its message
                ' shown instead.
                If Not ExportarReporteS(DbHisPay, DialogoExport2.Title, DialogoExport2.FileName, "", ";", False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, DialogoExport2.Title)
            End If
        Catch ea As Exception
            MsgBox(ea.Message, MsgBoxStyle.Exclamation, DialogoExport2.Title)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the history grid as a list report using layout 0; an empty grid is skipped.
    ''' </summary>
    Private Sub TlPrint2_Click(sender As Object, e As EventArgs) Handles TlPrint2.Click
        If DbHisPay.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)
    End Sub
    ''' <summary>
    ''' Only layout 0 is defined, so any other value of i creates the OpcionPrint object and prints
    ''' nothing. iNorma is passed straight through as the first argument of MadeReportPrinted.
    ''' </summary>
    Sub Imprimirtodos(i As Short, iNorma As Boolean)
        Dim OpreportM As New OpcionPrint
        If i = 0 Then
            ' The five arrays each hold one entry per printed column, columns 0 to 4 of DbHisPay
            ' in order, so they must stay the same length if a column is added or removed. wiAll
            ' holds the widths of wid shifted one place right with a leading 0; for example, its
            ' third entry 200 equals the second entry of wid.
            Dim arr As Int32() = New Int32() {0, 1, 2, 3, 4}
            Dim wid As Int32() = New Int32() {60, 200, 200, 100, 100}
            Dim wiAll As Int32() = New Int32() {0, 60, 200, 200, 100}
            Dim alineacion As Int32() = New Int32() {0, 1, 1, 1, 0}
            Dim sumatorias As String() = New String(4) {"", "", "", "", ""}
            Dim aWin As Int32() = New Int32() {60, 200, 200, 100, 100}
            ' The row argument is the last row index (RowCount - 1), not the count. The subtitle
            ' joins the supplier name and lblrifdescribe with a space.
            OpreportM.MadeReportPrinted(iNorma, DbHisPay, DbHisPay.RowCount - 1, "Lista de Pagos de Proveedores", lblProveedor.Text & " " & lblrifdescribe.Text, 6, 7, False, arr, wid, wiAll, alineacion, sumatorias, aWin, 0, True)
        End If
    End Sub
    ''' <summary>
    ''' Only a payment whose status label reads exactly "Procesado" and whose supplier ID parses to
    ''' a non-zero number can be printed as a detail report.
    ''' </summary>
    Private Sub TlPrint_Click(sender As Object, e As EventArgs) Handles TlPrint.Click
        If Not (lblmostrarEstaus.Text = "Procesado") Then Exit Sub
        If Val(lblIdProvee.Text) = 0 Then Exit Sub
        ImprimirRsimple(0)
    End Sub
    ''' <summary>
    ''' Builds a fresh PrintDocument on each call and resets the shared counters that Reporte_Propio
    ''' depends on before printing starts; only i = 0 prints anything.
    ''' </summary>
    Private Sub ImprimirRsimple(i As Int16)
        Dim PrintInvoice As New PageSettings
        Dim printDialog As New PrintDialog
        Dim PrintDoc As New Printing.PrintDocument


        printDialog.UseEXDialog = True
        Page1 = 1
        If i = 0 Then
            Try
                ItemsImpresos = 0
                ' MaximoTotal is the last index of the combined document-plus-payment sequence.
                ' For example, 3 rows in Dbh1 and 2 in DbPagos give 3 + 2 - 1 = 4, so indexes 0 to
                ' 2 are documents and 3 to 4 are payments.
                MaximoTotal = Dbh1.Rows.Count + DbPagos.Rows.Count - 1
                PrintDoc.DefaultPageSettings = PrintInvoice 'asigno la configuracion de pagina con lo que se elija en el dialogo
                printDialog.Document = PrintDoc 'adicionamos a esa pagina asignada los atributos del documento
                Dim result As DialogResult = printDialog.ShowDialog()
                ' Landscape is forced after the dialog closes, so the report prints landscape
                ' whatever orientation the dialog left.
                PrintDoc.DefaultPageSettings.Landscape = True
                'si se elije alguna impresora entonces que imprima la factura
                If result = DialogResult.OK Then
                    ' The handler is attached to this call's own PrintDocument, so repeated prints
                    ' do not stack handlers. Print keeps raising PrintPage for as long as
                    ' Reporte_Propio sets HasMorePages to True.
                    AddHandler PrintDoc.PrintPage, New PrintPageEventHandler(AddressOf Reporte_Propio)
                    ' StandardPrintController sends the pages without the printing status dialog
                    ' that PrintDocument shows by default.
                    PrintDoc.PrintController = New StandardPrintController
                    PrintDoc.Print()
                End If
            Catch ex As Exception
                ' Any failure from the dialog or the printing is only shown as a message box; the
                ' counters are reset again on the next call.
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Draws one page of the payment detail report. Every page repeats the heading, supplier data
    ''' and totals, then prints as many rows as fit from the combined sequence indexed by
    ''' ItemsImpresos. Indexes below Dbh1.RowCount are documents, and the rest map to DbPagos row
    ''' ItemsImpresos - Dbh1.RowCount. Because ItemsImpresos lives on the form, the next PrintPage
    ''' call resumes exactly where this one stopped.
    ''' </summary>
    Private Sub Reporte_Propio(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        Dim Font As New Font("Arial", 12, FontStyle.Bold)
        Dim FontA As New Font("Arial", 8, FontStyle.Bold)
        Dim yPos As Single
        Dim xPos As Single
        ' Drawing starts 70 units above and to the left of the margin box, and the title
        ' rectangles are widened by 160, so the layout uses part of the margins.
        yPos = ev.MarginBounds.Top - 70
        xPos = ev.MarginBounds.Left - 70
        Dim descripcionA As New StringFormat
        Dim centrarA As New StringFormat(StringFormatFlags.NoClip)
        centrarA.Alignment = StringAlignment.Center
        descripcionA.Alignment = StringAlignment.Far
        Dim TitleReport As New Facturacion
        ' TituloReportes draws the heading and returns the y at which the next content should
        ' start.
        yPos = TitleReport.TituloReportes(ev, yPos, xPos, 0, 0, 0, 1, 1)

        'este es el lema o Titulo del reporte de Tabla principal
        Dim AreaA As New Rectangle(xPos, yPos, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Datos del Proveedor", Font, Brushes.Blue, AreaA, centrarA)
        yPos = yPos + Font.GetHeight(ev.Graphics) + 10
        'genero unas lineas que hacen de marco en la seccion de arriba
        ev.Graphics.DrawLine(Pens.Gray, xPos + 155, yPos, xPos + 155, yPos + 180) 'primera linea izquierda
        ev.Graphics.DrawLine(Pens.Gray, xPos + 505, yPos, xPos + 505, yPos + 120) 'segunda linea a la derecha
        '''finalmente cierro esta fila con lo del nombre del proveedor y su rif o codigo de pais y id

        FontA.Dispose() : FontA = New Font("Arial", 8, FontStyle.Regular)
        ' descripcionA right-aligns text at the given x, so a label ends at that x and its value
        ' starts 10 units further right; for example, the label ends at xPos+150 and the value
        ' starts at xPos+160.
        ev.Graphics.DrawString("Nombre del Proveedor", FontA, Brushes.Black, xPos + 150, yPos, descripcionA)
        FontA.Dispose() : FontA = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblProveedor.Text.ToUpper, FontA, Brushes.Black, xPos + 160, yPos)
        yPos = yPos + FontA.GetHeight(ev.Graphics) + 5
        'nombre aqui las condiciones que en la tabla no estan representadas desde que tengo el objeto enum pais 0 1 2 b3 
        FontA.Dispose() : FontA = New Font("Arial", 8, FontStyle.Regular)
        ' The caption of the tax ID row is built from the ToString of IDpais, so it follows that
        ' value rather than being fixed text.
        ev.Graphics.DrawString(IDpais.ToString & " de Proveedor", FontA, Brushes.Black, xPos + 150, yPos, descripcionA)
        FontA.Dispose() : FontA = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(LblRifProvee.Text.ToUpper, FontA, Brushes.Black, xPos + 160, yPos)
        FontA.Dispose() : FontA = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString("ID", FontA, Brushes.Black, xPos + 500, yPos, descripcionA)
        FontA.Dispose() : FontA = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblIdProvee.Text.ToUpper, FontA, Brushes.Black, xPos + 510, yPos)
        yPos = yPos + FontA.GetHeight(ev.Graphics) + 5
        'nombre
        FontA.Dispose() : FontA = New Font("Arial", 8, FontStyle.Regular)
        ' The captions come from the labels lbl1 to lbl5, so the printout shows whatever text the
        ' form currently holds in them.
        ev.Graphics.DrawString(lbl1.Text, FontA, Brushes.Black, xPos + 150, yPos, descripcionA)
        FontA.Dispose() : FontA = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblNroDocs.Text, FontA, Brushes.Black, xPos + 160, yPos)
        FontA.Dispose() : FontA = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(lbl2.Text, FontA, Brushes.Black, xPos + 500, yPos, descripcionA)
        FontA.Dispose() : FontA = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblNroRet.Text, FontA, Brushes.Black, xPos + 510, yPos)
        ' A gap of 20 separates groups of rows; within a group, the step is the current font
        ' height plus 5.
        yPos = yPos + FontA.GetHeight(ev.Graphics) + 20
        'saldo pendiente y total de pago
        FontA.Dispose() : FontA = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(lbl3.Text, FontA, Brushes.Black, xPos + 150, yPos, descripcionA)
        FontA.Dispose() : FontA = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblTotalDoc.Text, FontA, Brushes.Black, xPos + 160, yPos)
        FontA.Dispose() : FontA = New Font("Arial", 8, FontStyle.Regular)
        ev.Graphics.DrawString(lbl4.Text, FontA, Brushes.Black, xPos + 500, yPos, descripcionA)
        FontA.Dispose() : FontA = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblTotalRet.Text, FontA, Brushes.Black, xPos + 510, yPos)
        yPos = yPos + FontA.GetHeight(ev.Graphics) + 5
        'Saldos Principales en divisa
        ev.Graphics.DrawString(lblTotalDocDiv.Text, FontA, Brushes.Black, xPos + 160, yPos)
        ev.Graphics.DrawString(lblTotalRetDiv.Text, FontA, Brushes.Black, xPos + 510, yPos)
        yPos = yPos + FontA.GetHeight(ev.Graphics) + 20
        'Saldos Principales en Bs
        FontA.Dispose() : FontA = New Font("Arial", 10, FontStyle.Bold)
        ev.Graphics.DrawString(lbl5.Text, FontA, Brushes.Black, xPos + 150, yPos, descripcionA)
        ' The total paid is printed in 12 bold. That font is kept for the next line and for the
        ' spacing steps that follow, so those steps use the 12-point height.
        FontA.Dispose() : FontA = New Font("Arial", 12, FontStyle.Bold)
        ev.Graphics.DrawString(lblTotPagado.Text, FontA, Brushes.Black, xPos + 160, yPos)
        yPos = yPos + FontA.GetHeight(ev.Graphics) + 5
        'Saldos Principales en divisa
        ev.Graphics.DrawString(LblTotPagoPrevioDiv.Text, FontA, Brushes.Black, xPos + 160, yPos)
        yPos = yPos + FontA.GetHeight(ev.Graphics) + 20
        'Detalles de los datos
        yPos = yPos + FontA.GetHeight(ev.Graphics)
        'este es el lema o Titulo del reporte de Tabla principal
        Dim AreaI As New Rectangle(xPos, yPos, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Detalles de Documentos", Font, Brushes.Blue, AreaI, centrarA)
        ' Three title heights of space are left below the section title before the rows begin.
        yPos = yPos + Font.GetHeight(ev.Graphics) * 3
        FontA.Dispose() : FontA = New Font("Arial", 8, FontStyle.Regular)
        yPos = yPos + FontA.GetHeight(ev.Graphics) + 2

        ' Each pass prints one row of the combined sequence and then advances ItemsImpresos. The
        ' row that crosses the bottom margin is still printed, and the next page begins at the
        ' following index.
        Do

            xPos = ev.MarginBounds.Left - 70
            ' Indexes 0 to Dbh1.RowCount - 1 are document rows. For example, with 3 documents,
            ' indexes 0, 1 and 2 come here and index 3 goes to the payment branch.
            If ItemsImpresos <= Dbh1.RowCount - 1 Then
                xPos = ev.MarginBounds.Left - 70
                ' Column headers are drawn only when the very first document row is reached, so a
                ' page that continues mid-list starts directly with data rows.
                If ItemsImpresos = 0 Then

                    FontA.Dispose() : FontA = New Font("Arial", 7, FontStyle.Bold)
                    ' Header and cell x steps must stay identical (90, 90, 100, 100, 180, 110,
                    ' 110, 100, 100, 100) so that each header lines up with its values. Columns 5
                    ' to 9 are right-aligned, so their x is the right edge.
                    ev.Graphics.DrawString(Dbh1.Columns(0).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 90
                    ev.Graphics.DrawString(Dbh1.Columns(1).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 90
                    ev.Graphics.DrawString(Dbh1.Columns(2).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 100
                    ev.Graphics.DrawString(Dbh1.Columns(3).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 100
                    ev.Graphics.DrawString(Dbh1.Columns(4).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 180
                    ev.Graphics.DrawString(Dbh1.Columns(5).HeaderText, FontA, Brushes.Black, xPos, yPos, descripcionA)
                    xPos = xPos + 110
                    ev.Graphics.DrawString(Dbh1.Columns(6).HeaderText, FontA, Brushes.Black, xPos, yPos, descripcionA)
                    xPos = xPos + 110
                    ev.Graphics.DrawString(Dbh1.Columns(7).HeaderText, FontA, Brushes.Black, xPos, yPos, descripcionA)
                    xPos = xPos + 100
                    ev.Graphics.DrawString(Dbh1.Columns(8).HeaderText, FontA, Brushes.Black, xPos, yPos, descripcionA)
                    xPos = xPos + 100
                    ev.Graphics.DrawString(Dbh1.Columns(9).HeaderText, FontA, Brushes.Black, xPos, yPos, descripcionA)
                    xPos = xPos + 100
                    ev.Graphics.DrawString(Dbh1.Columns(10).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    yPos = yPos + FontA.GetHeight(ev.Graphics) + 2
                    xPos = ev.MarginBounds.Left - 70

                End If
                ' Rows use 7 regular while headers use 7 bold, so the font is rebuilt for every
                ' row.
                FontA.Dispose() : FontA = New Font("Arial", 7, FontStyle.Regular)
                ev.Graphics.DrawString(Dbh1.Item(0, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 90
                ev.Graphics.DrawString(Dbh1.Item(1, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 90
                ev.Graphics.DrawString(Dbh1.Item(2, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 100
                ev.Graphics.DrawString(Dbh1.Item(3, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 100
                ev.Graphics.DrawString(Dbh1.Item(4, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 180
                ev.Graphics.DrawString(Dbh1.Item(5, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos, descripcionA)
                xPos = xPos + 110
                ev.Graphics.DrawString(Dbh1.Item(6, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos, descripcionA)
                xPos = xPos + 110
                ev.Graphics.DrawString(Dbh1.Item(7, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos, descripcionA)
                xPos = xPos + 100
                ev.Graphics.DrawString(Dbh1.Item(8, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos, descripcionA)
                xPos = xPos + 100
                ev.Graphics.DrawString(Dbh1.Item(9, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos, descripcionA)
                xPos = xPos + 100
                ev.Graphics.DrawString(Dbh1.Item(10, ItemsImpresos).Value, FontA, Brushes.Black, xPos, yPos)

            Else
                xPos = ev.MarginBounds.Left - 70
                ' Only the first payment index, which equals Dbh1.RowCount, triggers the payments
                ' section title and headers; with 3 documents that happens at index 3.
                If ItemsImpresos = Dbh1.RowCount Then


                    yPos = yPos + Font.GetHeight(ev.Graphics) + 20
                    Dim AreaB As New Rectangle(xPos, yPos, ev.MarginBounds.Width + 160, 20)
                    ev.Graphics.DrawString("Datos de los Pagos", Font, Brushes.Blue, AreaB, centrarA)
                    yPos = yPos + Font.GetHeight(ev.Graphics) + 20

                    FontA.Dispose() : FontA = New Font("Arial", 7, FontStyle.Bold)
                    ' Payment columns are printed in the order 1, 2, 3, 4, 10, 5, 9, 11, 12, so
                    ' the other columns never appear. These x steps must match the ones used for
                    ' the cells.
                    ev.Graphics.DrawString(DbPagos.Columns(1).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 200
                    ev.Graphics.DrawString(DbPagos.Columns(2).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 150
                    ev.Graphics.DrawString(DbPagos.Columns(3).HeaderText, FontA, Brushes.Black, xPos, yPos, descripcionA)
                    xPos = xPos + 120
                    ev.Graphics.DrawString(DbPagos.Columns(4).HeaderText, FontA, Brushes.Black, xPos, yPos, descripcionA)
                    xPos = xPos + 120
                    ev.Graphics.DrawString(DbPagos.Columns(10).HeaderText, FontA, Brushes.Black, xPos, yPos, descripcionA)
                    xPos = xPos + 30
                    ev.Graphics.DrawString(DbPagos.Columns(5).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 110
                    ev.Graphics.DrawString(DbPagos.Columns(9).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 140
                    ev.Graphics.DrawString(DbPagos.Columns(11).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 70
                    ev.Graphics.DrawString(DbPagos.Columns(12).HeaderText, FontA, Brushes.Black, xPos, yPos)
                    xPos = xPos + 70
                    yPos = yPos + FontA.GetHeight(ev.Graphics) + 2
                    xPos = ev.MarginBounds.Left - 70

                End If

                FontA.Dispose() : FontA = New Font("Arial", 7, FontStyle.Regular)
                ' The payment row is the combined index minus the document count; for example,
                ' combined index 4 with 3 documents reads DbPagos row 1.
                ev.Graphics.DrawString(DbPagos.Item(1, ItemsImpresos - Dbh1.RowCount).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 200
                ev.Graphics.DrawString(DbPagos.Item(2, ItemsImpresos - Dbh1.RowCount).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 150
                ev.Graphics.DrawString(DbPagos.Item(3, ItemsImpresos - Dbh1.RowCount).Value, FontA, Brushes.Black, xPos, yPos, descripcionA)
                xPos = xPos + 120
                ev.Graphics.DrawString(DbPagos.Item(4, ItemsImpresos - Dbh1.RowCount).Value, FontA, Brushes.Black, xPos, yPos, descripcionA)
                xPos = xPos + 120
                ev.Graphics.DrawString(DbPagos.Item(10, ItemsImpresos - Dbh1.RowCount).Value, FontA, Brushes.Black, xPos, yPos, descripcionA)
                xPos = xPos + 30
                ev.Graphics.DrawString(DbPagos.Item(5, ItemsImpresos - Dbh1.RowCount).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 110
                ' Columns 9 and 20 are joined with a space into one cell, which is why this
                ' position is given 140 units.
                ev.Graphics.DrawString(DbPagos.Item(9, ItemsImpresos - Dbh1.RowCount).Value & " " & DbPagos.Item(20, ItemsImpresos - Dbh1.RowCount).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 140
                ev.Graphics.DrawString(DbPagos.Item(11, ItemsImpresos - Dbh1.RowCount).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 70
                ev.Graphics.DrawString(DbPagos.Item(12, ItemsImpresos - Dbh1.RowCount).Value, FontA, Brushes.Black, xPos, yPos)
                xPos = xPos + 70
            End If
            ' The step after each row is the 7-point height plus 2. The loop stops either at the
            ' bottom margin or once the last combined index, MaximoTotal, has been printed.
            yPos = yPos + FontA.GetHeight(ev.Graphics) + 2
            ItemsImpresos += 1
        Loop Until yPos >= ev.MarginBounds.Bottom OrElse ItemsImpresos > MaximoTotal

        'Validamos la impresion de Multiples paginas segun los datos
        xPos = ev.MarginBounds.Left - 70
        yPos = yPos + FontA.GetHeight(ev.Graphics) + 2
        ' When every row is done, the counter goes back to 0 and HasMorePages is False, which ends
        ' the job. Otherwise a continuation note is drawn and HasMorePages makes the print system
        ' call this handler again.
        If ItemsImpresos > MaximoTotal Then
            yPos = yPos + FontA.GetHeight(ev.Graphics)
            Using FontPie As New Font("Arial", 6, FontStyle.Regular)
                ' The footer is placed 20 units below MarginBounds.Bottom, inside the bottom
                ' margin, whatever y the rows stopped at.
                ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", FontPie, Brushes.Black, xPos, ev.MarginBounds.Bottom + 20)
            End Using
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            yPos = yPos + FontA.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", FontA, Brushes.Black, xPos, yPos)
            yPos = yPos + FontA.GetHeight(ev.Graphics)
            Using FontPie As New Font("Arial", 6, FontStyle.Regular)
                ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", FontPie, Brushes.Black, xPos, ev.MarginBounds.Bottom + 20)
            End Using
            ' Page1 is only counted here; it starts at 1 in ImprimirRsimple.
            Page1 += 1
            ev.HasMorePages = True
        End If
        ' Both fonts are disposed at the end of every page, since each call of the handler creates
        ' its own.
        FontA.Dispose()
        Font.Dispose()
    End Sub
    ''' <summary>
    ''' Deletes a whole payment and is refused when LblTotallRetMain shows withholdings above 0.
    ''' Status byte 1 (applied) first undoes the payment on the linked documents with
    ''' DesAplicarPagosINdocsVinc, while any other status removes unlinked lines with
    ''' KillPaysWhitOutVinc. Both paths then call KillPagoMainVinc, and each step runs only if the
    ''' previous one returned True.
    ''' </summary>
    Private Sub EliminarElPagoCompletoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarElPagoCompletoToolStripMenuItem.Click
        If Val(lblIdPay.Text) = 0 Then Exit Sub
        Dim bAplicated As Boolean = False ''esta variable control el tipo de operacion que va hacer ya que aprovecho mucho codigo en el proceso VBS 
        ' The label text is converted to a number for the comparison with 0.
        If LblTotallRetMain.Text > 0 Then
            MsgBox("¡No puede eliminar un Pago con Retenciones Vinculadas, debe primero eliminar las retenciones por el Módulo de Retenciones!", MsgBoxStyle.Exclamation, "Existen " & lblNroRet.Text & " Retenciones vinculadas al pago")
        Else
            ' ChanStatusDicHistByte turns the status text into a byte; only the value 1 is treated
            ' as an applied payment.
            If ChanStatusDicHistByte(lblmostrarEstaus.Text) = 1 Then
                Dim rpt1 As Int16 = MsgBox("¿Desea anular el Pago Aplicado según ID " & lblIdPay.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Pago Aplicado")
                If rpt1 = vbNo Then Exit Sub
                bAplicated = True
            Else
                Dim rpt As Int16 = MsgBox("¿Desea anular el Pago sin aplicar según ID " & lblIdPay.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Pago sin Aplicar")
                If rpt = vbNo Then Exit Sub
            End If
            'CONTROL DE FUNCION CONTABLE AQUI 
            If BuscarPagoCertificado() Then Exit Sub
            'CONTROL DE FUNCION CONTABLE AQUI 

            Seguro(29, "Anular Pago de documento del Proveedor" & " " & lblProveedor.Text & ", " & LblRifProvee.Text)
            ' The certificate check runs after the user confirms, and a True result from
            ' BuscarPagoCertificado stops the deletion. Seguro is called with code 29 and a
            ' description, and nothing is deleted unless HrespA is True afterwards.
            If HrespA Then
                If bAplicated = True Then
                    'eliminamos todo el pago segun (lblIdPay.Text)
                    If DesAplicarPagosINdocsVinc() Then 'primer paso si se completo sin error, pasamos a lo siguiente 
                        If KillPagoMainVinc(Val(lblIdPay.Text), Val(lblIdProvee.Text)) Then
                            Tlcancel.Enabled = False
                            ' KilPagosDone is called only when DbPagos still holds rows, and only
                            ' after the main payment record has been removed.
                            If DbPagos.RowCount > 0 Then
                                KilPagosDone()
                            End If
                            MsgBox("¡Proceso de Eliminación de Pago anulado exitosamente!", MsgBoxStyle.Information, "Proceso Eliminado")
                        End If
                    End If
                Else
                    If KillPaysWhitOutVinc() Then 'primer paso si se completo sin error, pasamos a lo siguiente 
                        If KillPagoMainVinc(Val(lblIdPay.Text), Val(lblIdProvee.Text)) Then
                            Tlcancel.Enabled = False
                            If DbPagos.RowCount > 0 Then
                                KilPagosDone()
                            End If
                            MsgBox("¡Proceso de pago sin Aplicar Eliminado exitosamente!", MsgBoxStyle.Information, "Proceso Eliminado")
                        End If
                    End If
                End If

                ' The clearing and reload run whenever HrespA is True, even if a deletion step
                ' returned False, so after any authorised attempt the screen is reset and
                ' refreshed.
                DataClear()    ''Limpiamos los datos de la interfaz grafica
                TlCambirTasaDivisa.Enabled = False  'Deshabilito el boton de la Actualizacion de tasa de divisa-bs
                tbAll.SelectTab(0)
                ValidadorDatos() ''verificamos si existe algun documento para activar o no los pagos
                CargarHisPagos(Val(lblIdProvee.Text), date1.Text, date2.Text, 0) ''Cargamos el historial de pagos de este proveedor en el grid
            End If
        End If


    End Sub
    ''' <summary>
    ''' Removes only the payment lines of an applied payment, which leaves it as a payment in
    ''' process. It needs a payment ID and at least one payment line, and BuscarPagoCertificado is
    ''' checked before any prompt. For status byte 0, it only explains that lines must be removed
    ''' one by one with the remove button.
    ''' </summary>
    Private Sub EliminarLosMediosDePagoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarLosMediosDePagoToolStripMenuItem.Click
        If Val(lblIdPay.Text) = 0 Then Exit Sub
        If DbPagos.RowCount = 0 Then Exit Sub
        'CONTROL DE FUNCION CONTABLE AQUI 
        If BuscarPagoCertificado() Then Exit Sub
        'CONTROL DE FUNCION CONTABLE AQUI 
        If ChanStatusDicHistByte(lblmostrarEstaus.Text) = 0 Then
            MsgBox("Si el proceso de Pago no esta aplicado puede eliminar los pagos manualmente seleccionadolo y pulsando en le botón Remover Medio de Pago", MsgBoxStyle.Exclamation, "Función no válida para Pagos en Proceso")

        Else
            MsgBox("Si elimina el medio de pago de un Proceso Aplicado previamente, el estatus del mismo cambiara a (Pago en Proceso)!", MsgBoxStyle.Exclamation, "Cambio de Estatus a Pagos en Proceso")
            Dim rpt1 As Int16 = MsgBox("¿Desea remover los Medios de Pago del Proceso ya Aplicado según ID " & lblIdPay.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar solo los Medios de Pago Aplicados")
            If rpt1 = vbNo Then Exit Sub
            Seguro(29, "Anular Medios de Pago del documento del Proveedor" & " " & lblProveedor.Text & ", " & LblRifProvee.Text)
            If HrespA Then
                ' MakePagoMainVinc is called again for the same payment ID and date, with MedT,
                ' MonType and the two numeric arguments at 0 and the current exchange rate label.
                ' It runs only after EditarAplicarPagosINdocsVinc returns True.
                Dim MedT As Byte = 0
                Dim MedOP As Double = 0
                Dim MonType As Byte = 0
                If EditarAplicarPagosINdocsVinc() Then 'primer paso si se completo sin error, pasamos a lo siguiente 
                    If MakePagoMainVinc(Val(lblIdPay.Text), lblDatePay.Text, Val(lblIdProvee.Text), MedT, 0, LblTasaCambioDeuda.Text, 0, MonType, "") Then
                        Tlcancel.Enabled = False
                        If DbPagos.RowCount > 0 Then
                            KilPagosDone()
                        End If
                        MsgBox("¡Proceso de Eliminación de Pago anulado exitosamente!", MsgBoxStyle.Information, "Proceso Eliminado")
                    End If
                End If
                ' The payment is reloaded by ID rather than cleared, since it still exists after
                ' its lines are removed. This refresh runs whenever HrespA was True, whatever the
                ' steps returned.
                ReCargarHisPagos(Val(lblIdProvee.Text), Val(lblIdPay.Text))
                CargarTodoInclude(Val(lblIdPay.Text))
                ValidadorDatos() ''verificamos si existe algun documento para activar o no los pagos
                CargarHisPagos(Val(lblIdProvee.Text), date1.Text, date2.Text, 0) ''Cargamos el historial de pagos de este proveedor en el grid
                tbAll.SelectTab(0)
                ' If the form had been locked through BloqueoporDocDatos, the flag is cleared and
                ' the main toolbar, ToolStrip4 and the history grid are enabled again.
                If BloqueoporDocDatos = True Then
                    BloqueoporDocDatos = False
                    tlStrMain.Enabled = True
                    ToolStrip4.Enabled = True
                    DbHisPay.Enabled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Deletes nothing. It tells the user either to use the withholdings module when
    ''' LblTotallRetMain is above 0, or that the payment has no linked withholdings.
    ''' </summary>
    Private Sub EliminarLasRetencionesAplicadasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarLasRetencionesAplicadasToolStripMenuItem.Click
        If Val(lblIdPay.Text) = 0 Then Exit Sub
        Dim bAplicated As Boolean = False ''esta variable control el tipo de operacion que va hacer ya que aprovecho mucho codigo en el proceso VBS 
        If LblTotallRetMain.Text > 0 Then
            MsgBox("¡Para anular una retención debe hacerlo directamente por el Módulo de Retenciones!", MsgBoxStyle.Exclamation, lblNroRet.Text & " Retenciones vinculadas al pago")
        Else
            MsgBox("¡No existen retenciones Vinculadas a este documento!", MsgBoxStyle.Exclamation, "No Existen Retenciones vinculadas al pago")
        End If

    End Sub

    Private Sub PagoProveedores_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ''esta funcion controla el cierre del formulario bloqueando su cierre si no se selecciono un medio de pago o no se selecciona un documento 
        Dim iop As Int16

        ' The prompt appears only when nCondicionPay is 0, BloqueoporDocDatos is True and DbPagos
        ' has no rows. Answering No cancels the close and returns before the form is disposed;
        ' every other path reaches MyBase.Dispose.
        If nCondicionPay = 0 And BloqueoporDocDatos = True And DbPagos.RowCount = 0 Then
            iop = MsgBox("¿Desea salir sin aplicar los pagos correspondientes al Documento de Contado?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Cerrar sin aplicar Pagos")
            If iop = vbYes Then
                MsgBox("¡Quedará el saldo no pagado como una Deuda pendiente por Pagar!", MsgBoxStyle.Exclamation, "Saldo pendiente por Pagar")
                e.Cancel = False
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If
        MyBase.Dispose()
    End Sub

End Class
