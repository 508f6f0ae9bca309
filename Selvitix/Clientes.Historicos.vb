' Shows, totals, prints, exports and opens a customer's sales history in the grid dbg1.
' Historico_Clientes queries the ventas table for one customer and period, converts amounts when a
' currency other than Mone is chosen, fills fourteen columns and stores each row's fmensaje in its
' Tag, then calls SumarHistoricos to fill the total labels lg1 to lg5 from the grid. Printing and
' export read those same grid rows and labels, so they reflect the last query. Printing keeps its
' position in page1, ItemsImpresos and maximoTotal, which TLImprimir_Click sets before
' ImprimeDetallesHistoricos runs. Click and KeyUp record the chosen row in slrow1, and Proceder
' opens the document in that row.
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''---para imprimir detalle del historico de cliente
    ''---para imprimir detalle del historico de cliente
    Private Sub SumarHistoricos()
        ' Captions are rebuilt and values zeroed before the empty-grid exit, so an empty grid
        ' still leaves every total showing 0 under the current currency's captions.
        lf1.Text = "T. Compras Contado " & LblMoneda.Text
        lg1.Text = 0
        lf2.Text = "T. Compras Crédito " & LblMoneda.Text
        lg2.Text = 0
        lf3.Text = "T. Anulado NCD " & LblMoneda.Text
        lg3.Text = 0
        lf4.Text = "T. Pagos Deudas " & LblMoneda.Text
        lg4.Text = 0
        lf5.Text = "T. Pagos Apartados " & LblMoneda.Text
        lg5.Text = 0
        If dbg1.RowCount = 0 Then Exit Sub
        Dim ii As Integer
        ' Accumulators by index: 0 cash invoices, 1 credit invoices plus debit notes, 2 debt
        ' payments, 3 layaway payments, 4 credit notes; the assignments at the end map index 4 to
        ' lg3.
        Dim xdx(10) As Double
        For ii = 0 To dbg1.Rows.Count - 1
            'facturas contado
            If dbg1.Item(1, ii).Value = "FCT" And dbg1.Item(5, ii).Value = "CONTADO" Then
                If IsNumeric(dbg1.Item(6, ii).Value) Then
                    xdx(0) = xdx(0) + dbg1.Item(6, ii).Value
                End If
            End If
            'facturas credito
            If dbg1.Item(1, ii).Value = "FCT" And dbg1.Item(5, ii).Value = "CREDITO" Then
                If IsNumeric(dbg1.Item(6, ii).Value) Then
                    xdx(1) = xdx(1) + dbg1.Item(6, ii).Value
                End If
            End If
            'notas de debito
            If dbg1.Item(1, ii).Value = "NDB" Then
                If IsNumeric(dbg1.Item(6, ii).Value) Then
                    ' Debit notes count toward the credit total whatever their condition, e.g. an
                    ' FCT CREDITO of 300 plus an NDB of 50 gives lg2 350.
                    xdx(1) = xdx(1) + dbg1.Item(6, ii).Value
                End If
            End If
            'devoluciones o notas de credito
            If dbg1.Item(1, ii).Value = "NCD" Then
                If IsNumeric(dbg1.Item(6, ii).Value) Then
                    ' Credit notes are summed on their own and are not subtracted from the invoice
                    ' totals.
                    xdx(4) = xdx(4) + dbg1.Item(6, ii).Value
                End If
            End If
            'cobros realizados
            ' Debt and layaway payments are both "COB" rows, told apart by the message each is
            ' stored with, which Historico_Clientes keeps in the row's Tag.
            If dbg1.Item(1, ii).Value = "COB" And dbg1.Rows(ii).Tag Like "Pago*Documento*" Then
                If IsNumeric(dbg1.Item(6, ii).Value) Then
                    xdx(2) = xdx(2) + dbg1.Item(6, ii).Value
                End If
            End If
            ' A COB row whose Tag matches neither pattern is left out of every total.
            If dbg1.Item(1, ii).Value = "COB" And dbg1.Rows(ii).Tag Like "Pago de Apartado*" Then
                If IsNumeric(dbg1.Item(6, ii).Value) Then
                    xdx(3) = xdx(3) + dbg1.Item(6, ii).Value
                End If
            End If
        Next
        ' Each sum is formatted with My_Formati and DecTot, the same call the grid uses for its
        ' amount cells.
        lg1.Text = My_Formati(xdx(0), DecTot, 1)
        lg2.Text = My_Formati(xdx(1), DecTot, 1)
        lg3.Text = My_Formati(xdx(4), DecTot, 1)
        lg4.Text = My_Formati(xdx(2), DecTot, 1)
        lg5.Text = My_Formati(xdx(3), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Returns True only when the query finds at least one row; False means the connection failed,
    ''' pid was 0, nothing matched or an error message was shown. Columns are rebuilt and rows
    ''' cleared on every call before any early return, so those exits leave an empty but shaped
    ''' grid.
    ''' </summary>
    Private Function Historico_Clientes(ByVal pid As Integer, ByVal fecha1 As String, ByVal fecha2 As String, ByVal Nmoneda As String) As Boolean
        dbg1.Columns.Clear()
        'Colocarles nombre a las columnas
        dbg1.Columns.Add(0, "Fecha")
        dbg1.Columns.Add(1, "Tipo")
        dbg1.Columns.Add(2, "Pedido")
        dbg1.Columns.Add(3, "N. Documento")
        dbg1.Columns.Add(4, "Hora")
        dbg1.Columns.Add(5, "Condición")
        dbg1.Columns.Add(6, "Total " & Nmoneda)
        dbg1.Columns.Add(7, "Equipo")
        dbg1.Columns.Add(8, "ID Vend")
        dbg1.Columns.Add(9, "Vendedor")
        dbg1.Columns.Add(10, "Caducidad")
        dbg1.Columns.Add(11, "Cobros")
        dbg1.Columns.Add(12, "T.Cambio A " & Mone.ToString)
        dbg1.Columns.Add(13, "T.Cambio B " & Mone.ToString)
        ' Columns 7 to 11 stay in the grid but hidden; the print routine still reads column 9, and
        ' column 11 holds the converted collections.
        dbg1.Columns(7).Visible = False
        dbg1.Columns(8).Visible = False
        dbg1.Columns(9).Visible = False
        dbg1.Columns(10).Visible = False
        dbg1.Columns(11).Visible = False
        dbg1.Rows.Clear()
        If LblMoneda.Text <> Nmoneda Then LblMoneda.Text = Nmoneda
        ' On these two early exits SumarHistoricos is not called, so the total labels keep
        ' whatever they showed before.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        If pid = 0 Then Return False
        dbg1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        ' The display format becomes month-first when EF_fechas accepts the probe string, so the
        ' grid follows the date order that helper reports.
        If EF_fechas("28/01/2013") Then dbg1.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        dbg1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbg1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbg1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbg1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbg1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbg1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Export stays disabled until rows are loaded and sorted.
        CmdExport.Enabled = False
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim x As Date
        Dim y As Date
        Dim Rango As String
        Dim ss As String = cmbmoving.Text
        ' These conversions sit outside the Try, so a date string that cannot convert raises to
        ' the caller instead of showing the history message.
        x = fecha1
        y = fecha2
        ' The combo text picks the SQL range: month choices run from day 1 of fecha1's month to
        ' the end of fecha2's month as given by Fin_del_Mes, year choices from the first of
        ' January of fecha1's year to the end of December of fecha2's year, POR RANGO uses both
        ' strings as given, and anything else, including an empty combo, filters on the single day
        ' fecha1.
        If ss = "MES ACTUAL" Or ss = "MES ANTERIOR" Or ss = "MES" Then
            Dim dx As String = "01/" & Format(x.Month, "00") & "/" & x.Year
            Dim dy As String = Fin_del_Mes(Format(y.Day, "00") & "/" & Format(y.Month, "00") & "/" & y.Year)
            Rango = " and fdate BETWEEN '" & FechaFormatedYMD(dx) & "' and '" & FechaFormatedYMD(dy) & "'"
        ElseIf ss = "AÑO ACTUAL" Or ss = "AÑO ANTERIOR" Then
            Dim dx As String = "01/01/" & x.Year
            Dim dy As String = Fin_del_Mes("01/12/" & y.Year)
            Rango = " and fdate BETWEEN '" & FechaFormatedYMD(dx) & "' and '" & FechaFormatedYMD(dy) & "'"
        ElseIf ss = "POR RANGO" Then
            Rango = " and fdate BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        Else
            If cmbmoving.Text = "" Then cmbmoving.Text = "HOY"
            Rango = " and fdate='" & FechaFormatedYMD(fecha1) & "'"
        End If
        ' Rows come newest first for the one customer; Rango already holds dates passed through
        ' FechaFormatedYMD.
        MyCommand.CommandText = "select Fpedid, fnumero, fdate, ftipo, fhora, fclienteid,fempty2, fclienten, fclienterif, fclientedir, fclientetele, fmensaje, fcostot, ftotal, fpdesc, fprec, fbase1, fbase2, fbase3, fexento, fiva1, fiva2, fiva3, fdescuento, frecargo, fbase4t, fexentot, fche, fempty2, fncd, fpco,fameri, fcondicion, fvencimiento, ftransporte, fidvende, fvende, fcajas, fuser, fequipo, fcodetipo, ffctcontrol, fempty, fcobros, fretiva, fretisrl from ventas WHERE fclienteid=" & pid & Rango & " Order By fdate DESC;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            dbg1.Rows.Clear()
            Dim printB As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim c As Integer
                For c = 0 To MyData.Rows.Count - 1
                    ' Any conversion error here, as with every other step in the Try, makes the
                    ' function show a message, clear the grid, recompute the totals and return
                    ' False.
                    Dim D6 As Double = MyData.Rows(c)("ftotal").ToString
                    ' ftotal and fcobros must convert to Double or the Catch runs; fameri and
                    ' fempty2 fall back to 0 when not numeric.
                    Dim D11 As Double = MyData.Rows(c)("fcobros").ToString
                    Dim D12 As Double = 0
                    Dim D13 As Double = 0
                    If IsNumeric(MyData.Rows(c)("fameri").ToString) Then D12 = MyData.Rows(c)("fameri").ToString
                    If IsNumeric(MyData.Rows(c)("fempty2").ToString) Then D13 = MyData.Rows(c)("fempty2").ToString
                    ' Amounts are converted only when the chosen currency differs from Mone. The
                    ' rate is the row's fameri value, or fempty2 when the currency is Monex2, and
                    ' if that is 0 the rate from DevMonedaValorcambioInternaDBL is used. For
                    ' example ftotal 1000 with fameri 40 shows 25; zero amounts skip the division
                    ' and stay 0.
                    If Nmoneda <> Mone.ToString Then
                        Dim tcambio As Double = D12
                        If Nmoneda = Monex2.ToString Then tcambio = D13
                        If tcambio = 0 Then tcambio = DevMonedaValorcambioInternaDBL(Nmoneda)
                        Dim a1 As Double = D6
                        If a1 <> 0 Then
                            D6 = My_Formati(a1 / tcambio, DecTot, 0)
                        End If
                        a1 = D11
                        If a1 <> 0 Then
                            D11 = My_Formati(a1 / tcambio, DecTot, 0)
                        End If
                    End If
                    ' Column order must match the indices read by SumarHistoricos (1, 5, 6),
                    ' Proceder (0 to 3) and the print routine (0 to 6 and 9); columns 12 and 13
                    ' show the row's stored rates, not converted amounts.
                    dbg1.Rows.Add(New Object() {CDate(FechaFormatedCustomFromYMD(MyData.Rows(c)("fdate").ToString)), MyData.Rows(c)("ftipo").ToString, MyData.Rows(c)("fpedid").ToString, MyData.Rows(c)("fnumero").ToString, MyData.Rows(c)("fhora").ToString, MyData.Rows(c)("fcondicion").ToString, My_Formati(D6, DecTot, 1), MyData.Rows(c)("fequipo").ToString, MyData.Rows(c)("fidvende").ToString, MyData.Rows(c)("fvende").ToString, MyData.Rows(c)("fvencimiento").ToString, My_Formati(D11, DecTot, 1), My_Formati(D12, DecTot, 1), My_Formati(D13, DecTot, 1)})
                    ' The Tag is the only place the row keeps fmensaje, since the grid has no
                    ' column for it.
                    dbg1.Rows(dbg1.Rows.Count - 1).Tag = MyData.Rows(c)("fmensaje").ToString
                Next
                printB = True
            End If
            CN_Close(CoN)
            If dbg1.RowCount > 0 Then
                ' Column 0 holds Date values from CDate, so this sort orders by real date rather
                ' than by text.
                dbg1.Sort(dbg1.Columns(0), System.ComponentModel.ListSortDirection.Descending)
                CmdExport.Enabled = True
            End If
            ' Totals are recomputed only after the grid is final, including when no rows were
            ' found.
            SumarHistoricos()
            Return printB
        Catch ex As Exception
            ' The grid is emptied before SumarHistoricos so the labels fall back to zero.
            dbg1.Rows.Clear()
            CmdExport.Enabled = False
            SumarHistoricos()
            MsgBox("¡Imposible mostrar el histórico del cliente!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Histórico")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Prints one page per call: heading, column titles, then grid rows from ItemsImpresos on until
    ''' the bottom margin is reached or row maximoTotal has been printed. The Do loop draws at least
    ''' one row before testing, so it needs a non-empty grid, which TLImprimir_Click checks. Rows
    ''' advance by the height of the 8-point bold font though they are drawn in 7 point.
    ''' </summary>
    Private Sub ImprimeDetallesHistoricos(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Nfont As New Font("Arial", 12.0, FontStyle.Bold)
        Dim Nfont2 As New Font("Arial", 8.0, FontStyle.Bold)
        Dim fRow7 As New Font("Arial", 7.0, FontStyle.Regular)
        Dim fRow8 As New Font("Arial", 8.0, FontStyle.Regular)
        Dim Ytop As Single = CInt(ev.MarginBounds.Top - 70)
        Dim Xleft As Single = CInt(ev.MarginBounds.Left - 70)
        Dim t22 As New StringFormat
        Dim v1 As New StringFormat(StringFormatFlags.NoClip)
        v1.Alignment = StringAlignment.Center
        t22.Alignment = StringAlignment.Far
        ''' Imprime los titulos del reporte
        Dim Titody As New Facturacion
        ' TituloReportes draws the shared report heading and returns the Y position where the rest
        ' of the page starts; page1 is passed along with it.
        Ytop = Titody.TituloReportes(ev, Ytop, Xleft, 0, 0, 0, page1, 1) + 10
        ''' imprime titulo principal del reporte
        Dim rect As New Rectangle(CInt(Xleft), CInt(Ytop), CInt(ev.MarginBounds.Width + 160), 20)
        ev.Graphics.DrawString("DETALLES HISTORICOS DE (" & txtnombre.Text & ", " & txtrif.Text, Nfont, Brushes.Blue, rect, v1)
        Ytop += +Nfont.GetHeight(ev.Graphics) + 10
        ev.Graphics.DrawString(cmbmoving.Text & " " & date1.Text & "  -  " & date2.Text, New Font("Arial", 8.0, FontStyle.Regular), Brushes.Black, 20, Ytop)
        Ytop += +Nfont.GetHeight(ev.Graphics) + 10
        ev.Graphics.DrawString("Fecha", New Font("Arial", 7.0, FontStyle.Bold), Brushes.Black, 20, Ytop)
        ev.Graphics.DrawString("Tipo", New Font("Arial", 7.0, FontStyle.Bold), Brushes.Black, 100, Ytop)
        ev.Graphics.DrawString("Pedido", New Font("Arial", 7.0, FontStyle.Bold), Brushes.Black, 200, Ytop)
        ev.Graphics.DrawString("N. Doc.", New Font("Arial", 7.0, FontStyle.Bold), Brushes.Black, 300, Ytop)
        ev.Graphics.DrawString("Hora", New Font("Arial", 7.0, FontStyle.Bold), Brushes.Black, 400, Ytop)
        ev.Graphics.DrawString("Condición", New Font("Arial", 7.0, FontStyle.Bold), Brushes.Black, 500, Ytop)
        ' t22 right-aligns, so the total column ends at x 700 and Vendedor starts just after it at
        ' 720.
        ev.Graphics.DrawString("Total " & LblMoneda.Text, New Font("Arial", 7.0, FontStyle.Bold), Brushes.Black, 700, Ytop, t22)
        ev.Graphics.DrawString("Vendedor", New Font("Arial", 7.0, FontStyle.Bold), Brushes.Black, 720, Ytop)
        Ytop += 20
        Do
            ' Left truncates each cell to a fixed number of characters, e.g. 12 for the date and
            ' 20 for the document number, so text stays within its column.
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(0, ItemsImpresos).Value, 12), fRow7, Brushes.Black, 20, Ytop)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(1, ItemsImpresos).Value, 5), fRow7, Brushes.Black, 100, Ytop)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(2, ItemsImpresos).Value, 8), fRow7, Brushes.Black, 200, Ytop)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(3, ItemsImpresos).Value, 20), fRow7, Brushes.Black, 300, Ytop)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(4, ItemsImpresos).Value, 8), fRow7, Brushes.Black, 400, Ytop)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(5, ItemsImpresos).Value, 10), fRow7, Brushes.Black, 500, Ytop)
            ' The total is reformatted with My_Formati from the grid's already formatted text.
            ev.Graphics.DrawString(My_Formati(dbg1.Item(6, ItemsImpresos).Value, DecTot, 1), fRow8, Brushes.Black, 700, Ytop, t22)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(dbg1.Item(9, ItemsImpresos).Value, 10), fRow7, Brushes.Black, 720, Ytop)
            ItemsImpresos += 1
            Ytop += +Nfont2.GetHeight(ev.Graphics)
        Loop Until Ytop >= CInt(ev.MarginBounds.Bottom) OrElse ItemsImpresos > maximoTotal
        ' The totals block and the reset of ItemsImpresos happen only on the last page; the totals
        ' come from the labels filled by SumarHistoricos, so they match the grid.
        If ItemsImpresos > maximoTotal Then
            Ytop += 15
            ev.Graphics.DrawLine(Pens.Gray, 20, Ytop, 800, Ytop)
            Ytop += 5
            ev.Graphics.DrawString("Totales " & LblMoneda.Text, New Font("Arial", 8.0, FontStyle.Bold), Brushes.Black, 20, Ytop)
            ev.Graphics.DrawString(lf1.Text, New Font("Arial", 7.0, FontStyle.Regular), Brushes.Black, 350, Ytop, t22)
            ev.Graphics.DrawString(lg1.Text, New Font("Arial", 8.0, FontStyle.Bold), Brushes.Black, 370, Ytop)
            ev.Graphics.DrawString(lf2.Text, New Font("Arial", 7.0, FontStyle.Regular), Brushes.Black, 630, Ytop, t22)
            ev.Graphics.DrawString(lg2.Text, New Font("Arial", 8.0, FontStyle.Bold), Brushes.Black, 650, Ytop)
            Ytop += 20
            ev.Graphics.DrawString(lf3.Text, New Font("Arial", 7.0, FontStyle.Regular), Brushes.Black, 160, Ytop, t22)
            ev.Graphics.DrawString(lg3.Text, New Font("Arial", 8.0, FontStyle.Bold), Brushes.Black, 180, Ytop)
            ev.Graphics.DrawString(lf4.Text, New Font("Arial", 7.0, FontStyle.Regular), Brushes.Black, 350, Ytop, t22)
            ev.Graphics.DrawString(lg4.Text, New Font("Arial", 8.0, FontStyle.Bold), Brushes.Black, 370, Ytop)
            ev.Graphics.DrawString(lf5.Text, New Font("Arial", 7.0, FontStyle.Regular), Brushes.Black, 630, Ytop, t22)
            ev.Graphics.DrawString(lg5.Text, New Font("Arial", 8.0, FontStyle.Bold), Brushes.Black, 650, Ytop)
            Ytop += 20
            ev.Graphics.DrawLine(Pens.Gray, 20, Ytop, 800, Ytop)
            Ytop += 15
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6.0, FontStyle.Regular), Brushes.Black, Xleft, CInt(ev.MarginBounds.Bottom + 20))
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            Ytop += +Nfont2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", Nfont2, Brushes.Black, Xleft, Ytop)
            Ytop += +Nfont2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", New Font("Arial", 6.0, FontStyle.Regular), Brushes.Black, Xleft, CInt(ev.MarginBounds.Bottom + 20))
            ' page1 is advanced before requesting another page, so the next call's heading
            ' receives the new number.
            page1 += 1
            ev.HasMorePages = True
        End If
        fRow7.Dispose()
        fRow8.Dispose()
    End Sub
    Private Sub dbg1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbg1.Click
        If dbg1.Rows.Count < 1 Then Exit Sub
        ' The row is kept in slrow1, which Proceder reads instead of the grid's current row.
        slrow1 = dbg1.CurrentRow.Index
    End Sub
    Private Sub dbg1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dbg1.DoubleClick
        If dbg1.Rows.Count < 1 Then Exit Sub
        ' Opens the row recorded by the Click that precedes the double click.
        Proceder()
    End Sub
    Private Sub dbg1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dbg1.KeyPress
        If dbg1.Rows.Count < 1 Then Exit Sub
        ' Enter (character 13) opens the row last stored in slrow1 by Click or KeyUp.
        If e.KeyChar = ChrW(13) Then Proceder()
    End Sub
    Private Sub dbg1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dbg1.KeyUp
        If dbg1.Rows.Count < 1 Then Exit Sub
        slrow1 = dbg1.CurrentRow.Index
    End Sub
    Private Sub Proceder()
        If dbg1.Rows.Count < 1 Then Exit Sub
        ' Passes pedido, document number, type and date from columns 2, 3, 1 and 0; only a True
        ' result shows Emisiones as a dialog.
        If MostrarMyDocumento(dbg1(2, slrow1).Value, dbg1(3, slrow1).Value, dbg1(1, slrow1).Value, dbg1(0, slrow1).Value, False, 0) = True Then
            Emisiones.ShowDialog()
        Else
            MsgBox("¡Imposible mostrar el documento seleccionado!", MsgBoxStyle.Exclamation, "Datos no encontrados")
        End If
    End Sub
    Private Sub CmdConsult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdConsult.Click
        If txtrif.Text = "" Then Exit Sub
        ' The history is not loaded while cmdsalvar is enabled.
        If cmdsalvar.Enabled = True Then Exit Sub
        ' Val turns a non-numeric lblidcl into 0, which makes Historico_Clientes return False with
        ' an empty grid.
        Call Historico_Clientes(Val(lblidcl.Text), date1.Text, date2.Text, LblMoneda.Text)
    End Sub
    Private Sub CmdExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdExport.Click
        If dbg1.RowCount = 0 Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim objsfd As New SaveFileDialog
        objsfd.Title = "Exportar Informe "
        objsfd.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' Any exception from the dialog or the export is caught and ignored, so no message appears
        ' in that case.
        Try
            If objsfd.ShowDialog() = DialogResult.OK Then
                ' The footer adds two lines, captions then values, each starting with five tabs so
                ' they sit five tab-separated cells to the right; tab is the separator even when
                ' the .csv filter is chosen.
                If ExportarReporteS(dbg1, "Historico de Cliente (" & txtnombre.Text & ", " & txtrif.Text & ")", objsfd.FileName, vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & lf1.Text & vbTab & lf2.Text & vbTab & lf3.Text & vbTab & lf4.Text & vbTab & lf5.Text & vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & lg1.Text & vbTab & lg2.Text & vbTab & lg3.Text & vbTab & lg4.Text & vbTab & lg5.Text, vbTab, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch E25 As Exception
        End Try
    End Sub
    Private Sub TLImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TLImprimir.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If dbg1.Rows.Count = 0 Then Exit Sub
        ' Print state must be reset before ImprimirOrdenes, because ImprimeDetallesHistoricos
        ' resumes from ItemsImpresos and stops after index maximoTotal.
        page1 = 1
        ItemsImpresos = 0
        maximoTotal = dbg1.Rows.Count - 1
        ImprimirOrdenes(2)
    End Sub
    Private Sub Tlupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlupdate.Click
        ' Forwards to the menu item so both entry points share one refresh path.
        ActualizarToolStripMenuItem.PerformClick()
    End Sub
    Private Sub ActualizarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizarToolStripMenuItem.Click
        If txtrif.Text = "" Then Exit Sub
        If cmdsalvar.Enabled = True Then Exit Sub
        ' The collection exchange rate for Monex1 is refreshed before FindCliente reloads the
        ' customer by txtrif with mode 1.
        LblTasaCambioDeuda.Text = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        FindCliente(txtrif.Text, 1)
    End Sub
End Class
