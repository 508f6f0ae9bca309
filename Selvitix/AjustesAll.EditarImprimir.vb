Imports MySql.Data.MySqlClient
Imports System.Web.Script.Serialization
Imports System.Data.OleDb
Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Editing works by loading the selected line back into the entry fields and then removing it
    ''' from the grid, so saving the entry again re-adds it.
    ''' </summary>
    Private Sub Tledit1_Click(sender As System.Object, e As System.EventArgs) Handles tledit1.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub

        ' MsgBox returns 7 (vbNo) when the user declines; any other answer continues.
        Dim sn As Int16 = MsgBox("¿Confirme que desea Modificar este Item: " & dbajuste.Item(0, slrow1).Value & " - " & dbajuste.Item(1, slrow1).Value & "?", vbQuestion + vbYesNo, "Editar Item del listado")
        If sn = vbNo Then Exit Sub

        ' Serials must be returned while the row still exists, because column 12 and the code in
        ' column 0 are read from it.
        If SerIn And Trim(dbajuste.Item(12, slrow1).Value) <> "" Then
            Call DevolverSeriales(Trim(dbajuste.Item(12, slrow1).Value), dbajuste.Item(0, slrow1).Value)
        End If

        ' Every value must be read from slrow1 before RemoveAt below, which shifts the rows and
        ' leaves slrow1 pointing at a different line or past the end.
        txtbuscarajuste.Text = dbajuste.Item(0, slrow1).Value
        Call Buscar_ProdAjustes(txtbuscarajuste.Text)

        Dim tentf As Double = 0, tsalf As Double = 0
        ' A non-numeric cell counts as 0, so a line with no numeric entry quantity is reloaded as
        ' a "Salida" using column 3.
        If IsNumeric(dbajuste.Item(2, slrow1).Value) Then tentf = dbajuste.Item(2, slrow1).Value
        If IsNumeric(dbajuste.Item(3, slrow1).Value) Then tsalf = dbajuste.Item(3, slrow1).Value
        If tentf > 0 Then
            txtcant.Text = tentf
            cmbtipoajuste.Text = "Entrada"
        Else
            txtcant.Text = tsalf
            cmbtipoajuste.Text = "Salida"
        End If

        cmborigena.Text = dbajuste.Item(7, slrow1).Value
        cmbmotivo.Text = dbajuste.Item(8, slrow1).Value
        txtcomentarios.Text = dbajuste.Item(22, slrow1).Value

        ' Totals are recalculated right after the row is removed so the labels never include the
        ' removed line.
        dbajuste.Rows.RemoveAt(slrow1)
        Call Suma_autoconsumo()


        ' With the list empty, the product panels unlock and saving or cancelling is allowed
        ' again, but proceeding and "remove all" are not.
        If dbajuste.Rows.Count = 0 Then
            Call LockPanelA(False)
            Call LockProductos(False)
            cmdsaves.Enabled = True
            cmdcancel.Enabled = True

            cmdproceder.Enabled = False
            tlkill2.Enabled = False
        End If


        ' The row buttons are disabled because slrow1 no longer refers to the line the user
        ' picked.
        Call ActivarBotones(False)
    End Sub

    Private Sub Tlkill1_Click(sender As System.Object, e As System.EventArgs) Handles tlkill1.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub
        Dim sn As Int16 = MsgBox("¿Confirme que desea remover el Item: " & dbajuste.Item(0, slrow1).Value & " - " & dbajuste.Item(1, slrow1).Value & "?", vbQuestion + vbYesNo, "Remover el item seleccionado")

        If sn = vbNo Then Exit Sub
        ' Same order as editing: serials first, then the row removal that invalidates slrow1.
        If SerIn And Trim(dbajuste.Item(12, slrow1).Value) <> "" Then
            Call DevolverSeriales(Trim(dbajuste.Item(12, slrow1).Value), dbajuste.Item(0, slrow1).Value)
        End If
        dbajuste.Rows.RemoveAt(slrow1)
        Call Suma_autoconsumo()

        If dbajuste.Rows.Count = 0 Then
            Call LockPanelA(False)
            Call LockProductos(False)
            cmdsaves.Enabled = True
            cmdcancel.Enabled = True
            cmdproceder.Enabled = False
            tlkill2.Enabled = False
        End If

        Call ActivarBotones(False)
    End Sub

    Private Sub Tlkill2_Click(sender As System.Object, e As System.EventArgs) Handles tlkill2.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub
        Dim sn As Int16 = MsgBox("¿Confirme que desea Remover todos los items del listado?", vbQuestion + vbYesNo, "Remover todos del listado")
        If sn = vbNo Then Exit Sub

        ' Serials are returned for every row before Clear, since the loop reads columns 0 and 12
        ' from the rows being cleared.
        If SerIn Then
            Dim i As Integer
            For i = 0 To dbajuste.Rows.Count - 1
                If Trim(dbajuste.Item(12, i).Value) <> "" Then
                    Call DevolverSeriales(Trim(dbajuste.Item(12, i).Value), dbajuste.Item(0, i).Value)
                End If
            Next i

        End If

        dbajuste.Rows.Clear()
        Call Suma_autoconsumo()

        ' After Clear the count is always 0, so this block always runs.
        If dbajuste.Rows.Count = 0 Then
            Call LockPanelA(False)
            Call LockProductos(False)
            cmdsaves.Enabled = True
            cmdcancel.Enabled = True
            cmdproceder.Enabled = False
            tlkill2.Enabled = False
        End If
    End Sub

    Private Sub dbajuste_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles dbajuste.KeyUp
        If dbajuste.Rows.Count = 0 Then Exit Sub
        ' While lblnu1 holds an adjustment number (Val > 0), selecting a row does not enable the
        ' edit and remove buttons; Val of non-numeric text is 0.
        If Val(lblnu1.Text) > 0 Then Exit Sub

        slrow1 = dbajuste.CurrentRow.Index
        Call ActivarBotones(True)
    End Sub


    Private Sub dbajuste_MouseUp(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles dbajuste.MouseUp
        If dbajuste.Rows.Count = 0 Then Exit Sub
        If Val(lblnu1.Text) > 0 Then Exit Sub

        slrow1 = dbajuste.CurrentRow.Index
        Call ActivarBotones(True)
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As System.EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count < 1 Then Exit Sub
        slrow2 = db1.CurrentRow.Index
        Call Proceder(slrow2)
    End Sub


    Private Sub db1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count < 1 Then Exit Sub

        slrow2 = db1.CurrentRow.Index

        ' Only the Enter key opens the selected adjustment; other keys just update slrow2.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then Call Proceder(slrow2)
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        slrow2 = db1.CurrentRow.Index
    End Sub
    Public Sub Proceder(ByVal lin As Integer)
        ' Loading is refused while the form reports itself as "Ocupado".
        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub

        ' Column 1 of db1 is the key handed to CargarUnAjustePrevio; on success the detail tab is
        ' shown and its totals recalculated.
        If CargarUnAjustePrevio(db1.Item(1, lin).Value) Then
            TabControl1.SelectTab(1)
            Call Suma_autoconsumo()
        Else
            MsgBox("¡No se encuentra el registro solicitado", vbCritical, "Ajuste de Productos")
        End If
    End Sub

    Private Sub ToolStripButton13_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton13.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Call Imprimirtodos(0, True)
    End Sub


    ''' <summary>
    ''' i = 0 prints the db1 list, i = 1 prints the dbajuste lines; any other value prints nothing.
    ''' </summary>
    Public Sub Imprimirtodos(ByVal i As Int16, ByVal iNorma As Boolean)

        Dim Alin() As Integer, AAnch() As Integer, Pini() As Integer
        Dim ACenter() As Integer, ATot() As String, RowN As Boolean = False
        Dim dd As New OpcionPrint
        Dim CAnch As Integer()
        If i = 0 Then
            ' Alin, AAnch, Pini, ACenter, ATot and CAnch are read per printed column.
            Alin = {0, 1, 2, 3, 4, 5, 6, 7, 8} : AAnch = {70, 100, 150, 150, 100, 100, 50, 60, 50}
            Pini = {0, 70, 100, 150, 150, 100, 100, 50, 60} : ACenter = {0, 0, 0, 0, 1, 1, 0, 0, 0}
            ATot = {"", "", "", "", "", "", "", "", ""}
            CAnch = {70, 100, 150, 150, 100, 100, 50, 60, 50}
            dd.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, LblOpciones.Text, "", 7, 7, True, Alin, AAnch, Pini, ACenter, ATot, CAnch, 0, True)
            Exit Sub
        ElseIf i = 1 Then
            Dim LblOpc As String = "en proceso de Ajuste"
            If Val(lblnu1.Text) > 0 Then
                LblOpc = "Ajustados, Acta Nro. " & lblnu1.Text
            End If

            ' Alin lists grid column indices in print order, so column 10 prints after column 6
            ' and column 22 last.
            Alin = {0, 1, 2, 3, 4, 5, 6, 10, 7, 22} : AAnch = {100, 200, 100, 100, 100, 100, 40, 40, 100, 100}
            Pini = {0, 100, 200, 100, 100, 100, 120, 40, 60, 100} : ACenter = {0, 0, 1, 1, 1, 1, 0, 0, 0, 0, 0, 0, 0}
            ' The totals line sits under the second to sixth printed columns, matching Alin
            ' positions 1 to 5.
            ATot = {"", "Totales", lbltentradas.Text, lbltsalidas.Text, lbltottalentradas.Text, lbltotalsalidas.Text, "", "", "", ""}
            CAnch = {100, 200, 100, 100, 100, 100, 40, 60, 100, 40}

            dd.MadeReportPrinted(iNorma, dbajuste, dbajuste.RowCount - 1, "Listado de Productos " & LblOpc, "", 6, 7, False, Alin, AAnch, Pini, ACenter, ATot, CAnch, 0, True)
        End If
    End Sub


    Private Sub AjusteATravesDeListadosDeProductosToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AjusteATravesDeListadosDeProductosToolStripMenuItem.Click
        If EstadoToolStripMenuItem.Text = "Ocupado" Then Exit Sub
        ' The listing form opens only when HrespA is True after Seguro(60, "") runs.
        Seguro(60, "")
        If Not HrespA Then Exit Sub


        Ajlistados.MdiParent = Main
        Ajlistados.Show()
    End Sub


    Private Sub ToolStripButton6_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton6.Click
        ' Toolbar buttons go through PerformClick so they share the menu items' handlers and
        ' checks.
        AjusteATravesDeListadosDeProductosToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        TerminalDeRecolecciónToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton5_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton5.Click
        AdministrarDatosRecolectadosToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' PrintPage handler, called once per page. Here X is the vertical position and Y the
    ''' horizontal one, and ItemsImpresos carries the next row to print from one page to the next.
    ''' </summary>
    Private Sub Imprime_Acta(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim fuente As New Font("Arial", 12, FontStyle.Bold), fuente2 As New Font("Arial", 8, FontStyle.Bold)
        Dim X As Single = ev.MarginBounds.Top - 70
        Dim Y As Single = ev.MarginBounds.Left - 70
        Dim tc As System.Drawing.StringFormat = New StringFormat()
        Dim tl As System.Drawing.StringFormat = New StringFormat(StringFormatFlags.NoClip)
        Dim tr As System.Drawing.StringFormat = New StringFormat(StringFormatFlags.NoClip)
        ' tl is centred, tr is left-aligned and tc is right-aligned despite their names;
        ' right-aligned labels at 140 end just before their values at 150.
        tl.Alignment = StringAlignment.Center
        tr.Alignment = StringAlignment.Near
        tc.Alignment = StringAlignment.Far
        Dim NF As New Facturacion
        X = NF.TituloReportes(ev, X, Y, 0, 0, 0, 1, 1)
        Dim Rect3 As New Rectangle(Y, X, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("ACTA DE AJUSTE # " & lblnu1.Text, fuente, Brushes.Blue, Rect3, tl)
        X = X + fuente.GetHeight(ev.Graphics)

        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Responsable", fuente2, Brushes.Black, 140, X, tc)
        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(txtresponsable.Text.ToUpper, fuente2, Brushes.Black, 150, X)
        X = X + fuente2.GetHeight(ev.Graphics) + 3

        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Fecha de Ajuste", fuente2, Brushes.Black, 140, X, tc)
        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(lblfechaajuste.Text, fuente2, Brushes.Black, 150, X)
        X = X + fuente2.GetHeight(ev.Graphics) + 3

        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Aprobado por", fuente2, Brushes.Black, 140, X, tc)
        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(txtfirmaajuste.Text, fuente2, Brushes.Black, 150, X)
        X = X + fuente2.GetHeight(ev.Graphics) + 3

        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Entradas ", fuente2, Brushes.Black, 140, X, tc)
        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(lbltentradas.Text, fuente2, Brushes.Black, 150, X)
        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Total Entradas en " & Mone.ToString, fuente2, Brushes.Black, 400, X, tc)
        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(lbltottalentradas.Text, fuente2, Brushes.Black, 410, X)
        X = X + fuente2.GetHeight(ev.Graphics) + 3


        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Salidas ", fuente2, Brushes.Black, 140, X, tc)
        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(lbltsalidas.Text, fuente2, Brushes.Black, 150, X)
        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Bold)
        ev.Graphics.DrawString("Total Salidas en " & Mone.ToString, fuente2, Brushes.Black, 400, X, tc)
        fuente2.Dispose() : fuente2 = New Font("Arial", 9, FontStyle.Regular)
        ev.Graphics.DrawString(lbltotalsalidas.Text, fuente2, Brushes.Black, 410, X)
        X = X + fuente2.GetHeight(ev.Graphics) + 3

        ev.Graphics.DrawLine(Pens.Gray, Y, X, ev.MarginBounds.Width + 160, X)

        X = X + 10
        fuente2.Dispose() : fuente2 = New Font("Arial", 7, FontStyle.Bold)
        ev.Graphics.DrawString("Codigo", fuente2, Brushes.Black, Y, X)
        ' These horizontal steps (95, 280, 80, 50, 130, 100, 10) must stay equal to those in the
        ' row loop, or the values drift away from their headings.
        Y = Y + 95
        ev.Graphics.DrawString("Descripción", fuente2, Brushes.Black, Y, X)
        Y = Y + 280
        ev.Graphics.DrawString("Entradas", fuente2, Brushes.Black, Y, X, tc)
        Y = Y + 80
        ev.Graphics.DrawString("Salidas", fuente2, Brushes.Black, Y, X, tc)
        Y = Y + 50
        ev.Graphics.DrawString("Tipo ", fuente2, Brushes.Black, Y, X, tc)
        Y = Y + 130
        ev.Graphics.DrawString("Costo Entradas " & Mone.ToString, fuente2, Brushes.Black, Y, X, tc)
        Y = Y + 100
        ev.Graphics.DrawString("Costo Salidas " & Mone.ToString, fuente2, Brushes.Black, Y, X, tc)

        Y = Y + 10
        ev.Graphics.DrawString("Motivo y Observaciones", fuente2, Brushes.Black, Y, X)
        X = X + fuente2.GetHeight(ev.Graphics) + 2
        fuente2.Dispose() : fuente2 = New Font("Arial", 7, FontStyle.Regular)
        Y = ev.MarginBounds.Left - 70
        ' Do...Loop Until prints at least one row per page, so dbajuste must not be empty; the
        ' caller checks RowCount first.
        Do
            ev.Graphics.DrawString(dbajuste.Item(0, ItemsImpresos).Value, fuente2, Brushes.Black, Y, X)
            Y = Y + 95
            Dim Rect5 As Rectangle = New Rectangle(Y, X, 250, fuente2.GetHeight(ev.Graphics))
            ev.Graphics.DrawString(dbajuste.Item(1, ItemsImpresos).Value, fuente2, Brushes.Black, Rect5, tr)
            Y = Y + 280
            ev.Graphics.DrawString(dbajuste.Item(2, ItemsImpresos).Value, fuente2, Brushes.Black, Y, X, tc)
            Y = Y + 80
            ev.Graphics.DrawString(dbajuste.Item(3, ItemsImpresos).Value, fuente2, Brushes.Black, Y, X, tc)
            Y = Y + 50
            ' Column 10 is cut to 18 characters so it fits its 130-unit slot.
            ev.Graphics.DrawString(Strings.Left(dbajuste.Item(10, ItemsImpresos).Value, 18), fuente2, Brushes.Black, Y, X, tc)
            Y = Y + 130
            ev.Graphics.DrawString(My_Formati(dbajuste.Item(4, ItemsImpresos).Value, DecTot, 1), fuente2, Brushes.Black, Y, X, tc)
            Y = Y + 100
            ev.Graphics.DrawString(My_Formati(dbajuste.Item(5, ItemsImpresos).Value, DecTot, 1), fuente2, Brushes.Black, Y, X, tc)
            Y = Y + 10
            fuente2.Dispose() : fuente2 = New Font("Arial", 6, FontStyle.Regular)
            ev.Graphics.DrawString(dbajuste.Item(8, ItemsImpresos).Value & " - " & dbajuste.Item(22, ItemsImpresos).Value, fuente2, Brushes.Black, Y, X)

            fuente2.Dispose() : fuente2 = New Font("Arial", 7, FontStyle.Regular)
            Y = ev.MarginBounds.Left - 70
            Dim LineaLote As String = ""
            ' The lot line is printed only when both column 13 and column 14 are non-empty, and it
            ' takes an extra line of height.
            If dbajuste.Item(13, ItemsImpresos).Value <> "" And dbajuste.Item(14, ItemsImpresos).Value <> "" Then
                LineaLote = " Lote # " & dbajuste.Item(13, ItemsImpresos).Value & "-" & dbajuste.Item(14, ItemsImpresos).Value
                X = X + fuente2.GetHeight(ev.Graphics) + 2
                ev.Graphics.DrawString(LineaLote, fuente2, Brushes.Black, Y + 100, X)
            End If

            ItemsImpresos += 1
            X = X + fuente2.GetHeight(ev.Graphics) + 1


        Loop Until X >= ev.MarginBounds.Bottom OrElse (ItemsImpresos > maximoTotal)

        ' Only the last page gets the totals block, in both Mone and Monex1 currencies.
        If ItemsImpresos > maximoTotal Then
            X = X + fuente2.GetHeight(ev.Graphics)
            ev.Graphics.DrawLine(Pens.Gray, Y, X, ev.MarginBounds.Width + 160, X)

            fuente2.Dispose() : fuente2 = New Font("Arial", 7, FontStyle.Bold)
            Y = Y + 95
            Y = Y + 280

            ev.Graphics.DrawString(lbltentradas.Text, fuente2, Brushes.Black, Y, X, tc)
            Y = Y + 80
            ev.Graphics.DrawString(lbltsalidas.Text, fuente2, Brushes.Black, Y, X, tc)
            Y = Y + 50
            Y = Y + 130
            fuente2.Dispose() : fuente2 = New Font("Arial", 6, FontStyle.Bold)
            ev.Graphics.DrawString(Mone.ToString & " " & lbltottalentradas.Text, fuente2, Brushes.Black, Y, X, tc)
            Y = Y + 100
            ev.Graphics.DrawString(Mone.ToString & " " & lbltotalsalidas.Text, fuente2, Brushes.Black, Y, X, tc)

            Y = ev.MarginBounds.Left - 70
            X = X + fuente2.GetHeight(ev.Graphics)
            Y = Y + 95
            Y = Y + 280
            Y = Y + 80
            Y = Y + 50
            Y = Y + 130

            fuente2.Dispose() : fuente2 = New Font("Arial", 6, FontStyle.Bold)
            ev.Graphics.DrawString(Monex1.ToString & " " & Lbltotalentradasx.Text, fuente2, Brushes.Black, Y, X, tc)
            Y = Y + 100

            ev.Graphics.DrawString(Monex1.ToString & " " & LbltotalsalidasX.Text, fuente2, Brushes.Black, Y, X, tc)
            Y = ev.MarginBounds.Left - 70
            X = X + fuente2.GetHeight(ev.Graphics)
            fuente2.Dispose() : fuente2 = New Font("Arial", 6, FontStyle.Regular)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", fuente2, Brushes.Black, Y, ev.MarginBounds.Bottom + 20)


            ' Reset so the next print of this document starts again from row 0.
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            X = X + fuente2.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", fuente2, Brushes.Black, Y, X)
            X = X + fuente2.GetHeight(ev.Graphics)
            fuente2.Dispose() : fuente2 = New Font("Arial", 6, FontStyle.Regular)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", fuente2, Brushes.Black, Y, ev.MarginBounds.Bottom + 20)
            page1 += 1
            ' HasMorePages = True makes the print system call this handler again for the next
            ' page.
            ev.HasMorePages = True
        End If
        fuente.Dispose() : fuente2.Dispose()
    End Sub


    Private Sub Tlseriales_Click(sender As System.Object, e As System.EventArgs) Handles tlseriales.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub

        Call ActivarBotones(False)

        Dim entrad As Double = 0, sall As Double = 0, cant As Double = 0
        If IsNumeric(dbajuste.Item(2, slrow1).Value) Then entrad = dbajuste.Item(2, slrow1).Value
        If IsNumeric(dbajuste.Item(3, slrow1).Value) Then sall = dbajuste.Item(3, slrow1).Value

        If entrad > 0 Then
            cant = entrad
        Else
            cant = sall
        End If

        Seriales.lblcuantoss.Text = cant
        Seriales.Text = "Editar Seriales - Ajustes"
        Seriales.lblcode.Text = dbajuste.Item(0, slrow1).Value
        Seriales.lblwho.Text = slrow1
        ' lblwho carries the grid row index so the serials dialog knows which line it is editing;
        ' column 12 supplies the serials it starts with.
        Seriales.Aserial(Trim(dbajuste.Item(12, slrow1).Value))
        Seriales.ShowDialog()
    End Sub
    Private Sub ImprimirOrdenes(ByVal lim As Int16)
        ' Only lim = 0 prints anything.
        If lim = 0 Then
            Dim PrintConfigu As New Printing.PageSettings
            Dim PrintDig As New PrintDialog
            Dim Documento As New System.Drawing.Printing.PrintDocument
            PrintDig.UseEXDialog = True
            ' Page and row counters are reset before every print because Imprime_Acta reads them
            ' from one page to the next.
            page1 = 1
            ItemsImpresos = 0
            maximoTotal = dbajuste.RowCount - 1
            Try
                Documento.DefaultPageSettings = PrintConfigu
                PrintDig.Document = Documento
                Dim result As DialogResult = PrintDig.ShowDialog
                ' Landscape is set after the dialog closes, so it applies whatever the user picked
                ' there.
                Documento.DefaultPageSettings.Landscape = True
                If result = DialogResult.OK Then
                    ' A new PrintDocument is created on each call, so the handler is attached only
                    ' once per document.
                    AddHandler Documento.PrintPage, AddressOf Me.Imprime_Acta
                    ' StandardPrintController prints without the progress dialog.
                    Documento.PrintController = New System.Drawing.Printing.StandardPrintController
                    Documento.Print()

                    ' When PREPARAsERIAL is set, a serials sheet is printed after the certificate
                    ' using the same grid.
                    If PREPARAsERIAL Then
                        Dim fact As New Facturacion
                        fact.HojadeSeriales(lblnu1.Text, ImpOrde.ToString, tipoOrde.ToString, dbajuste, NombreEmpresa.ToString, RifEmpresa.ToString, DirEmpresa.ToString, TelEmpresa.ToString, Main.LblFecaja.Text, 1)
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
    End Sub
    Private Sub ImprimirActaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirActaToolStripMenuItem.Click
        ' The certificate can be printed only while cmdproceder is disabled.
        If cmdproceder.Enabled Then Exit Sub

        If dbajuste.RowCount < 1 Then Exit Sub
        Call ImprimirOrdenes(0)
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub

        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Exportar Ajuste de " & lblnu1.Text & " de fecha " & lblfechaajuste.Text
        SaveFileDialog1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                ' ExportarReporteS writes a .csv name with ";" and any other name with this tab
                ' delimiter.
                If ExportarReporteS(dbajuste, "Exportar Ajuste de " & lblnu1.Text & " de fecha " & lblfechaajuste.Text, SaveFileDialog1.FileName, "", vbTab, True) Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", vbExclamation, "Exportar")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ImprimirListadoDeAjustesToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImprimirListadoDeAjustesToolStripMenuItem.Click
        If dbajuste.Rows.Count = 0 Then Exit Sub
        Call Imprimirtodos(1, True)
    End Sub



End Class
