' Loads one supplier's debt documents, either still owing or settled, into the DbFact grid, totals
' them, tracks which rows the user ticks, and prints a paged debt report. Buscar_deudas rebuilds
' the grid's columns, queries deudasupplierlist, converts each document's amounts into the display
' currency and adds the rows, then calls SumaDeudas, which reads the formatted cells back to fill
' the total labels and tint overdue rows. Key and mouse handlers flip the column 0 checkbox
' through Accione, which recounts in SeleccionarDocs and enables the pay and view buttons.
' ImprimirRsimple resets the shared paging fields ItemsImpresos, maximoTotal and page1 before a
' print job, and Reporte_Propio draws one page per call, resuming from ItemsImpresos until every
' grid row is out.
Imports Selvitix.ModMain
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Math
Imports TfhkaNet
Imports PrtFiscal_DevPrSeInst


Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds all 19 columns on every call, before the IdCliente and connection checks, so an
    ''' early exit still leaves fresh headers. CobradosNoCobrados = 1 selects settled documents; any
    ''' other value selects those still owing.
    ''' </summary>
    Private Sub Buscar_deudas(ByVal IdCliente As Integer, ByVal CobradosNoCobrados As Byte)
        Dim obj As DataGridViewCheckBoxColumn
        DbFact.Columns.Clear()
        obj = New DataGridViewCheckBoxColumn
        ' Column 0 holds each row's selection state, which Accione flips and SeleccionarDocs
        ' counts. Other code reads columns by these numeric positions, so inserting or reordering
        ' a column shifts every index used below, in SumaDeudas and in Reporte_Propio.
        obj.Name = "0"
        obj.HeaderText = "Aplicar"
        DbFact.Columns.Add(obj)
        ' Money headers carry the symbol of the currency given by CuentasEnDivisasShort; each row
        ' is later converted into that currency when it differs from Mone.
        Dim SimboloMon As String = DevMonedaSTR(CuentasEnDivisasShort)
        DbFact.Columns.Add(1, "ID Cliente")
        DbFact.Columns.Add(2, "N. Doc.")
        DbFact.Columns.Add(3, "F.Emite")
        DbFact.Columns.Add(4, "F.Vence")
        DbFact.Columns.Add(5, "Tipo")
        DbFact.Columns.Add(6, "Total " & SimboloMon)
        DbFact.Columns.Add(7, "A favor " & SimboloMon)
        DbFact.Columns.Add(8, "Pagado " & SimboloMon)
        DbFact.Columns.Add(9, "Actual " & SimboloMon)
        DbFact.Columns.Add(10, "ID Caja")
        DbFact.Columns.Add(11, "Pedido Nro.")
        DbFact.Columns.Add(12, "ID Vendedor")
        DbFact.Columns.Add(13, "Caducidad")
        DbFact.Columns.Add(14, "Detalle")
        DbFact.Columns.Add(15, "key")
        DbFact.Columns.Add(16, "Tasa Cambio A " & Mone.ToString)
        DbFact.Columns.Add(17, "Moneda Doc")
        DbFact.Columns.Add(18, "Origen Doc")
        DbFact.Columns(3).DefaultCellStyle.Format = "dd/MM/yyyy"
        DbFact.Columns(4).DefaultCellStyle.Format = "dd/MM/yyyy"
        ' Both date columns switch to month-first display when EF_fechas returns True for this
        ' test date string.
        If EF_fechas("28/01/2013") Then
            DbFact.Columns(3).DefaultCellStyle.Format = "MM/dd/yyyy"
            DbFact.Columns(4).DefaultCellStyle.Format = "MM/dd/yyyy"
        End If
        DbFact.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbFact.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbFact.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbFact.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbFact.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        ' Hidden columns still hold values that are used elsewhere: Reporte_Propio prints column 1
        ' (supplier ID) and column 18 (origin).
        DbFact.Columns(7).Visible = False
        DbFact.Columns(1).Visible = False

        DbFact.Columns(15).Visible = False
        DbFact.Columns(16).Visible = False


        DbFact.Columns(17).Visible = False
        DbFact.Columns(18).Visible = False

        DbFact.Columns(0).Width = 70
        DbFact.Columns(1).Width = 70
        ' A value below 1 means no supplier is chosen, and the method exits before opening a
        ' connection.
        If IdCliente < 1 Then Exit Sub
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Pending documents compare amounts rounded to 2 decimals, so a leftover under half a cent
        ' counts as paid: paid 99.996 against 100.00 owed rounds to 100.00 < 100.00, which is
        ' false, so the row is not listed.
        Dim Cond As Object = "ROUND(ltotalpagado,2) < ROUND(ltotaldeuda,2) "
        lblTitulDoc.Text = "Documentos por Pagar"
        If CobradosNoCobrados = 1 Then
            Cond = "ltotalpagado >= ltotaldeuda "
            lblTitulDoc.Text = "Documentos Pagados"
        End If
        ' Cond ends with a space so "and" joins cleanly, and IdCliente is an Integer, so only a
        ' number is embedded in the SQL.
        MyCommand.CommandText = "select * from deudasupplierlist where " & Cond & "and lidcliente=" & IdCliente
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            DbFact.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim Inc As Integer
                Dim EstadoDeudaSTR As String

                For Inc = 0 To MyData.Rows.Count - 1
                    EstadoDeudaSTR = "A Tiempo"
                    ' The due date is compared with the date shown on the main form's label, not
                    ' the system clock. A document is "Vencida" only when that date is strictly
                    ' later, so one due today stays "A Tiempo".
                    Dim FechaVence As Object = MyData.Rows(Inc).Item("lfechavence").ToString

                    If CDate(Main.LblFecaja.Text) > CDate(FechaVence) Then
                        EstadoDeudaSTR = "Vencida"
                    End If
                    Dim ToDeuda As Double = MyData.Rows(Inc).Item("ltotaldeuda").ToString
                    Dim ToPago As Double = MyData.Rows(Inc).Item("ltotalpagado").ToString
                    Dim ByMoneDeuda As Byte = Val(MyData.Rows(Inc).Item("lmonedeuda").ToString)
                    Dim TasaCambio As Double = MyData.Rows(Inc).Item("ltasacambio").ToString
                    ' Both amounts first go through PriceInDifMoneyUPS with the current collection
                    ' rate of the document's own currency ByMoneDeuda.
                    Dim ValorCambiario As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(ByMoneDeuda))
                    ToDeuda = PriceInDifMoneyUPS(ToDeuda, ValorCambiario)
                    ToPago = PriceInDifMoneyUPS(ToPago, ValorCambiario)

                    ' When the display currency differs from Mone, amounts also go through
                    ' PriceInDifMoneyDownS. Documents in currency 0 use the rate stored with the
                    ' document; all others use today's rate for the display currency.
                    If SimboloMon <> Mone.ToString Then

                        If ByMoneDeuda = 0 Then
                            ValorCambiario = TasaCambio
                        Else
                            ValorCambiario = DevMonedaValorcambioDeCobroDBL(SimboloMon)
                        End If
                        ToDeuda = PriceInDifMoneyDownS(ToDeuda, ValorCambiario)
                        ToPago = PriceInDifMoneyDownS(ToPago, ValorCambiario)

                    End If
                    ' The balance is taken after conversion, so total, paid and balance are all in
                    ' the displayed currency.
                    Dim ToDifencia As Double = ToDeuda - ToPago
                    Dim ByTipo As Byte = Val(MyData.Rows(Inc).Item("ltipodoc").ToString)
                    Dim SignoNeg As String = ""
                    ' Type 1 documents get a leading minus on their total, paid and balance text,
                    ' and SumaDeudas parses those cells, so the amounts of these documents reduce
                    ' the totals.
                    If ByTipo = 1 Then SignoNeg = "-"
                    Dim IdLugarDeuda As Integer = Val(MyData.Rows(Inc).Item("lidtipodeuda").ToString)
                    ' Values are added in column order 0 to 18: the checkbox starts False, column
                    ' 7 is always 0, column 15 gets lyo and column 18 gets lidtipodeuda.
                    DbFact.Rows.Add(False, Val(MyData.Rows(Inc).Item("lidcliente").ToString), MyData.Rows(Inc).Item("ldocnumber").ToString, FechaFormatedCustomFromYMD(MyData.Rows(Inc).Item("lfecha").ToString), FechaFormatedCustomFromYMD(MyData.Rows(Inc).Item("lfechavence").ToString), DevTipoDocsOficialSTR(ByTipo), SignoNeg & My_Formati(ToDeuda, DecTot, 1), 0, SignoNeg & My_Formati(ToPago, DecTot, 1), SignoNeg & My_Formati(ToDifencia, DecTot, 1), MyData.Rows(Inc).Item("lidcaja").ToString, Val(MyData.Rows(Inc).Item("lpedidodoc").ToString), MyData.Rows(Inc).Item("lidreferencia").ToString, EstadoDeudaSTR, MyData.Rows(Inc).Item("lobservaciones").ToString, MyData.Rows(Inc).Item("lyo").ToString, My_Formati(TasaCambio, DecTot, 1), DevMonedaSTR(ByMoneDeuda), IdLugarDeuda)

                Next

                ' The connection is closed on both row-count paths here and again in Catch, so no
                ' path out of the Try leaves it open.
                CN_Close(CoN)
            Else
                CN_Close(CoN)
            End If
            ' SumaDeudas runs after success and after an error, so the labels always match
            ' whatever rows the grid now holds.
            SumaDeudas()
            DbFact.ClearSelection()
        Catch ex As Exception
            SumaDeudas()
            CN_Close(CoN)
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Totals come from the formatted text in grid columns 6 and 8, so they include the minus sign
    ''' added for type 1 documents, and any cell that IsNumeric rejects is skipped. Rows whose
    ''' column 13 reads "Vencida" are tinted pink. Each call also resets the selection count and
    ''' disables the pay and view buttons.
    ''' </summary>
    Sub SumaDeudas()
        lbldocstotal.Text = 0
        lblpagadoinf.Text = 0
        lblsaldoinf.Text = 0
        Dim TTD(2) As Double
        Dim Inc As Integer
        For Inc = 0 To DbFact.RowCount - 1
            If IsNumeric(DbFact.Item(6, Inc).Value) Then TTD(0) += CDbl(DbFact.Item(6, Inc).Value)
            If IsNumeric(DbFact.Item(8, Inc).Value) Then TTD(1) += CDbl(DbFact.Item(8, Inc).Value)
            If DbFact.Item(13, Inc).Value = "Vencida" Then ColorearUnaLinea(DbFact, Inc, Color.LightPink)
        Next
        lbldocstotal.Text = My_Formati(TTD(0), DecTot, 1)
        lblpagadoinf.Text = My_Formati(TTD(1), DecTot, 1)
        lblsaldoinf.Text = My_Formati(TTD(0) - TTD(1), DecTot, 1)

        ' A second set of labels shows the same sums in another currency using the rate in
        ' LblTasaCambioDeuda. If that label is not numeric, the conversion throws, the clone
        ' labels keep their previous text, and the empty Catch lets the method go on.
        Try
            Dim SumCU As Double = TTD(0)
            Dim SumPg As Double = TTD(1)
            Dim IdMoneda As String = Mone.ToString
            Dim TasaCambioDeuda As Double = LblTasaCambioDeuda.Text

            ' A nonzero CuentasEnDivisasShort sends the sums through PriceInDifMoneyUPS and labels
            ' them with Mone; otherwise they go through PriceInDifMoneyDownS and are labelled with
            ' Monex1.
            If CuentasEnDivisasShort > 0 Then
                SumCU = PriceInDifMoneyUPS(SumCU, TasaCambioDeuda)
                SumPg = PriceInDifMoneyUPS(SumPg, TasaCambioDeuda)
                IdMoneda = Mone.ToString
            Else
                SumCU = PriceInDifMoneyDownS(SumCU, TasaCambioDeuda)
                SumPg = PriceInDifMoneyDownS(SumPg, TasaCambioDeuda)
                IdMoneda = Monex1.ToString
            End If

            lbldocstotalClon.Text = IdMoneda & " " & My_Formati(SumCU, DecTot, 1)
            lblpagadoinfClon.Text = IdMoneda & " " & My_Formati(SumPg, DecTot, 1)
            lblsaldoinfClon.Text = IdMoneda & " " & My_Formati(SumCU - SumPg, DecTot, 1)

        Catch ex As Exception

        End Try

        ' lblDeuda receives the balance text, which Reporte_Propio prints as the total debt.
        lblDeuda.Text = lblsaldoinf.Text
        lblsele.Text = 0
        tlpagar.Enabled = False
        TlSeeDocumentos.Enabled = False
    End Sub
    ''' <summary>
    ''' Counts the checked rows in column 0. Paying is enabled for one or more checked rows, and
    ''' viewing documents for exactly one: two ticked rows give lblsele 2, pay on and view off.
    ''' </summary>
    Private Function SeleccionarDocs() As Integer
        Dim Sumados As Integer = 0
        lblsele.Text = 0
        Dim Inc As Integer
        For Inc = 0 To DbFact.Rows.Count - 1
            If DbFact.Item(0, Inc).Value Then Sumados += 1
        Next
        lblsele.Text = Sumados
        TlSeeDocumentos.Enabled = False
        tlpagar.Enabled = False
        If Val(lblsele.Text) > 0 Then
            tlpagar.Enabled = True
            If Sumados = 1 Then TlSeeDocumentos.Enabled = True
        End If
        Return Sumados
    End Function
    ''' <summary>
    ''' The key and mouse handlers toggle the current row's checkbox only when the current cell is
    ''' in column 0. The row index is kept in the form field slrow1.
    ''' </summary>
    Private Sub dbfact_KeyUp(sender As Object, e As KeyEventArgs) Handles DbFact.KeyUp
        If DbFact.Rows.Count <> 0 Then
            slrow1 = DbFact.CurrentRow.Index
            If DbFact.CurrentCell.ColumnIndex = 0 Then
                Accione(slrow1)
            End If
        End If
    End Sub

    Private Sub dbfact_MouseUp(sender As Object, e As MouseEventArgs) Handles DbFact.MouseUp
        If DbFact.Rows.Count <> 0 Then
            slrow1 = DbFact.CurrentRow.Index
            If DbFact.CurrentCell.ColumnIndex = 0 Then
                Accione(slrow1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Flips row lop's checkbox and then recounts, so the labels and buttons follow every toggle.
    ''' </summary>
    Sub Accione(lop As Integer)
        If DbFact.Item(0, lop).Value Then
            DbFact.Item(0, lop).Value = False
        Else
            DbFact.Item(0, lop).Value = True
        End If
        SeleccionarDocs()
    End Sub
    ''' <summary>
    ''' Does nothing when db1 has no rows; otherwise it hands the printing to imprimirtodos.
    ''' </summary>
    Private Sub ListadoDeProveedoresToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoDeProveedoresToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub

        imprimirtodos(0, True)
    End Sub

    ''' <summary>
    ''' When i = 0, all db1 rows print in landscape through Reportesimple; when i = 1, DbFact prints
    ''' in portrait through Reporte_Propio; any other value prints nothing. maximoTotal is the last
    ''' row index, so an empty grid gives -1.
    ''' </summary>
    Private Sub ImprimirRsimple(ByVal i As Short)
        Dim pagesettings As New System.Drawing.Printing.PageSettings
        Dim resultcode As DialogResult
        Dim dialogoimp As New PrintDialog()
        Dim printdocreal As New PrintDocument()


        dialogoimp.UseEXDialog = True

        page1 = 1
        If i = 0 Then
            Try
                ItemsImpresos = 0
                maximoTotal = db1.Rows.Count - 1
                printdocreal.DefaultPageSettings = pagesettings
                dialogoimp.Document = printdocreal
                resultcode = dialogoimp.ShowDialog
                ' Orientation is set on the document's default page settings after the dialog
                ' closes and before Print is called.
                printdocreal.DefaultPageSettings.Landscape = True
                If resultcode = DialogResult.OK Then
                    ' A new PrintDocument is built on each call, so the page handler is attached
                    ' once per job. StandardPrintController prints without the progress dialog.
                    AddHandler printdocreal.PrintPage, AddressOf Reportesimple
                    printdocreal.PrintController = New System.Drawing.Printing.StandardPrintController
                    printdocreal.Print()
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

            Exit Sub
        End If
        If i = 1 Then
            Try
                ItemsImpresos = 0
                maximoTotal = DbFact.Rows.Count - 1
                printdocreal.DefaultPageSettings = pagesettings
                dialogoimp.Document = printdocreal
                resultcode = dialogoimp.ShowDialog
                printdocreal.DefaultPageSettings.Landscape = False
                If resultcode = DialogResult.OK Then
                    AddHandler printdocreal.PrintPage, AddressOf Reporte_Propio
                    printdocreal.PrintController = New System.Drawing.Printing.StandardPrintController
                    printdocreal.Print()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' The print job calls this once per page. Each page repeats the supplier header from the
    ''' form's text boxes and then draws grid rows starting at ItemsImpresos. While rows remain, it
    ''' sets HasMorePages and the next call continues from there.
    ''' </summary>
    Private Sub Reporte_Propio(ByVal sender As System.Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim font As New Font("Arial", 12, FontStyle.Bold)
        Dim font2 As New Font("Arial", 8, FontStyle.Bold)
        ' Drawing starts 70 units above and left of the printer's margin bounds, and the full
        ' width used is MarginBounds.Width + 160.
        Dim topmargin As Single = ev.MarginBounds.Top - 70
        Dim leftmargin As Single = ev.MarginBounds.Left - 70
        Dim dcha1 As New StringFormat
        Dim cntr As New StringFormat(StringFormatFlags.NoClip)
        cntr.Alignment = StringAlignment.Center
        dcha1.Alignment = StringAlignment.Far

        ' TituloReportes draws the report title and returns the vertical position where drawing
        ' continues.
        Dim Report1000 As New Facturacion

        topmargin = Report1000.TituloReportes(ev, topmargin, leftmargin, 0, 0, 0, 1, 1)


        Dim rect4 As New Rectangle(leftmargin, topmargin, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Datos del Proveedor", font, Brushes.Blue, rect4, cntr)
        topmargin += font.GetHeight(ev.Graphics) + 10

        ev.Graphics.DrawLine(Pens.Gray, leftmargin + 155, topmargin, leftmargin + 155, topmargin + 110)
        ' CambiarFuente disposes the font it receives, so font2 must always be reassigned from its
        ' return value and never used after being passed in.
        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Nombre del Proveedor", font2, Brushes.Black, leftmargin + 150, topmargin, dcha1)
        font2 = CambiarFuente(font2, 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtproveedor.Text.ToUpper, font2, Brushes.Black, leftmargin + 160, topmargin)

        topmargin += font2.GetHeight(ev.Graphics) + 5

        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString(IDpais.ToString & " de Proveedor", font2, Brushes.Black, leftmargin + 150, topmargin, dcha1)
        font2 = CambiarFuente(font2, 10, FontStyle.Bold)
        ev.Graphics.DrawString(txtrif.Text.ToUpper, font2, Brushes.Black, leftmargin + 160, topmargin)

        'ID
        ev.Graphics.DrawLine(Pens.Gray, leftmargin + 505, topmargin, leftmargin + 505, topmargin + 30)
        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString("ID", font2, Brushes.Black, leftmargin + 500, topmargin, dcha1)
        font2 = CambiarFuente(font2, 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblIdProveedor.Text.ToUpper, font2, Brushes.Black, leftmargin + 510, topmargin)

        topmargin += font2.GetHeight(ev.Graphics) + 5
        'Correo
        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Correo Electrónico", font2, Brushes.Black, leftmargin + 150, topmargin, dcha1)
        font2 = CambiarFuente(font2, 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtcorreo.Text, font2, Brushes.Black, leftmargin + 160, topmargin)

        'Telefono
        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Teléfono", font2, Brushes.Black, leftmargin + 500, topmargin, dcha1)
        font2 = CambiarFuente(font2, 9, FontStyle.Bold)
        ev.Graphics.DrawString(txttel.Text, font2, Brushes.Black, leftmargin + 510, topmargin)
        topmargin += font2.GetHeight(ev.Graphics) + 5
        'Direccion
        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Dirección", font2, Brushes.Black, leftmargin + 150, topmargin, dcha1)
        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString(txtdir.Text, font2, Brushes.Black, leftmargin + 160, topmargin)
        topmargin += font2.GetHeight(ev.Graphics) + 5
        'Vendedor
        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Vendedor", font2, Brushes.Black, leftmargin + 150, topmargin, dcha1)
        font2 = CambiarFuente(font2, 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtvendedor.Text, font2, Brushes.Black, leftmargin + 160, topmargin)

        'Pagina Web
        ev.Graphics.DrawLine(Pens.Gray, leftmargin + 505, topmargin, leftmargin + 505, topmargin + 50)
        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Pagina Web", font2, Brushes.Black, leftmargin + 500, topmargin, dcha1)
        font2 = CambiarFuente(font2, 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtweb.Text, font2, Brushes.Black, leftmargin + 510, topmargin)
        topmargin += font2.GetHeight(ev.Graphics) + 5

        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Importante", font2, Brushes.Black, leftmargin + 150, topmargin, dcha1)
        font2 = CambiarFuente(font2, 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtimport.Text, font2, Brushes.Black, leftmargin + 160, topmargin)
        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Otros", font2, Brushes.Black, leftmargin + 500, topmargin, dcha1)
        font2 = CambiarFuente(font2, 9, FontStyle.Bold)
        ev.Graphics.DrawString(txtotros.Text, font2, Brushes.Black, leftmargin + 510, topmargin)
        topmargin += font2.GetHeight(ev.Graphics) + 5

        font2 = CambiarFuente(font2, 9, FontStyle.Regular)
        ev.Graphics.DrawString("Total Deuda " & Mone.ToString, font2, Brushes.Black, leftmargin + 150, topmargin, dcha1)
        font2 = CambiarFuente(font2, 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblDeuda.Text.ToUpper, font2, Brushes.Black, leftmargin + 160, topmargin)

        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        ev.Graphics.DrawString("Saldo a Favor " & Mone.ToString, font2, Brushes.Black, leftmargin + 500, topmargin, dcha1)
        font2 = CambiarFuente(font2, 10, FontStyle.Bold)
        ev.Graphics.DrawString(lblafavor.Text, font2, Brushes.Black, leftmargin + 510, topmargin)
        topmargin += font2.GetHeight(ev.Graphics) + 5

        'DIBUJAMOS UNA LINEA HORIZONTAL
        ev.Graphics.DrawLine(Pens.Gray, leftmargin, topmargin, ev.MarginBounds.Width + 160, topmargin)
        font2 = CambiarFuente(font2, 8, FontStyle.Regular)
        topmargin += font2.GetHeight(ev.Graphics)
        Dim rect40 As New Rectangle(leftmargin, topmargin, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Detalles de Documentos", font, Brushes.Blue, rect40, cntr)
        topmargin += font.GetHeight(ev.Graphics) + 20

        font2 = CambiarFuente(font2, 7, FontStyle.Bold)
        ev.Graphics.DrawString("ID Proveedor", font2, Brushes.Black, leftmargin, topmargin)
        ev.Graphics.DrawString("Documento", font2, Brushes.Black, leftmargin + 70, topmargin)
        ev.Graphics.DrawString("Fecha", font2, Brushes.Black, leftmargin + 170, topmargin)
        ev.Graphics.DrawString("Vencimiento", font2, Brushes.Black, leftmargin + 270, topmargin)
        ev.Graphics.DrawString("Tipo", font2, Brushes.Black, leftmargin + 370, topmargin)
        ' Money headings are right-aligned at x positions taken from MarginBounds.Width, not from
        ' leftmargin; the row values below use the same positions.
        ev.Graphics.DrawString("Total " & Mone.ToString, font2, Brushes.Black, ev.MarginBounds.Width - 80, topmargin, dcha1)
        ev.Graphics.DrawString("Pagado " & Mone.ToString, font2, Brushes.Black, ev.MarginBounds.Width, topmargin, dcha1)
        ev.Graphics.DrawString("Por Pagar " & Mone.ToString, font2, Brushes.Black, ev.MarginBounds.Width + 80, topmargin, dcha1)
        ev.Graphics.DrawString("Origen ", font2, Brushes.Black, ev.MarginBounds.Width + 140, topmargin, dcha1)
        topmargin += font2.GetHeight(ev.Graphics) + 2
        font2 = CambiarFuente(font2, 7, FontStyle.Regular)

        ' With an empty grid no rows are drawn. Otherwise the loop body runs at least once, so at
        ' least one row is drawn per page. It stops at the bottom margin or after row maximoTotal.
        If DbFact.RowCount > 0 Then
            Do
                'imprimimos el detalle

                ev.Graphics.DrawString(Strings.Left(DbFact.Item(1, ItemsImpresos).Value, 20), font2, Brushes.Black, leftmargin, topmargin)
                ' Text is cut so long values do not run into the next column: ID, document number
                ' and date to 20 characters, origin to 15.
                ev.Graphics.DrawString(Strings.Left(DbFact.Item(2, ItemsImpresos).Value, 20), font2, Brushes.Black, leftmargin + 70, topmargin)
                ev.Graphics.DrawString(Strings.Left(DbFact.Item(3, ItemsImpresos).Value, 20), font2, Brushes.Black, leftmargin + 170, topmargin)
                ev.Graphics.DrawString(DbFact.Item(4, ItemsImpresos).Value, font2, Brushes.Black, leftmargin + 270, topmargin)
                ev.Graphics.DrawString(DbFact.Item(5, ItemsImpresos).Value, font2, Brushes.Black, leftmargin + 370, topmargin)
                ev.Graphics.DrawString(DbFact.Item(6, ItemsImpresos).Value, font2, Brushes.Black, ev.MarginBounds.Width - 80, topmargin, dcha1)
                ev.Graphics.DrawString(DbFact.Item(8, ItemsImpresos).Value, font2, Brushes.Black, ev.MarginBounds.Width, topmargin, dcha1)
                ev.Graphics.DrawString(DbFact.Item(9, ItemsImpresos).Value, font2, Brushes.Black, ev.MarginBounds.Width + 80, topmargin, dcha1)
                ev.Graphics.DrawString(Strings.Left(DbFact.Item(18, ItemsImpresos).Value, 15), font2, Brushes.Black, ev.MarginBounds.Width + 140, topmargin, dcha1)
                ' ItemsImpresos is a form field, so the next page's call resumes at the first row
                ' not yet printed.
                ItemsImpresos += 1
                topmargin += font2.GetHeight(ev.Graphics)

            Loop While (topmargin < ev.MarginBounds.Bottom() And ItemsImpresos <= maximoTotal)
        End If
        ' After the last row, the footer is drawn below the bottom margin and ItemsImpresos is
        ' reset to 0, so a later job starts from the first row. Otherwise a continuation note is
        ' drawn, page1 goes up by one and another page is requested.
        If ItemsImpresos > maximoTotal Then
            topmargin += font2.GetHeight(ev.Graphics)
            font2 = CambiarFuente(font2, 6, FontStyle.Regular)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", font2, Brushes.Black, leftmargin, ev.MarginBounds.Bottom() + 20)
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            topmargin += font2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", font2, Brushes.Black, leftmargin, topmargin)
            topmargin += font2.GetHeight(ev.Graphics)
            font2 = CambiarFuente(font2, 6, FontStyle.Regular)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", font2, Brushes.Black, leftmargin, ev.MarginBounds.Bottom() + 20)

            page1 += 1
            ev.HasMorePages = True
        End If
        ' font2 is now the last font that CambiarFuente returned; each earlier one was disposed
        ' when it was replaced.
        font2.Dispose()
        font.Dispose()
    End Sub

    ''' <summary>
    ''' Disposes the old font, when there is one, and returns a new Arial font of the given size and
    ''' style.
    ''' </summary>
    Private Function CambiarFuente(ByVal anterior As Font, ByVal tamano As Single, ByVal estilo As FontStyle) As Font
        If anterior IsNot Nothing Then anterior.Dispose()
        Return New Font("Arial", tamano, estilo)
    End Function
End Class
