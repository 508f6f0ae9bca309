' Lists the customers whose caaparte value is above zero in a grid, shows running totals, opens a
' customer's record on double-click and prints the grid as a paged report. Loading and the
' Enter-key filter both go through CArgarApartados, which refills the grid from the clientes table
' and then calls sumarApartado to fill the total labels. Printing starts in ImprimirOrdenes and
' continues in Imprimir_Simple, one call per page. The form fields ItemsImpresos and maximoTotal
' carry the print position between those page calls, and slrow carries the clicked row from the
' Click handler to the double-click action.
Imports Selvitix.ModMain
Imports Selvitix.Module1
Imports System.Data
Imports MySql.Data.MySqlClient
Imports Selvitix.Facturacion
Public Class ApartadosN
    ''' <summary>
    ''' Index of the next grid row to print; it persists between PrintPage calls so each page
    ''' resumes where the previous one stopped.
    ''' </summary>
    Dim ItemsImpresos As Integer
    ''' <summary>
    ''' Index of the last grid row to print, set to Rows.Count - 1 just before printing starts.
    ''' </summary>
    Dim maximoTotal As Integer
    ''' <summary>
    ''' Page counter, set to 1 before printing and raised by one each time a page ends with more to
    ''' follow.
    ''' </summary>
    Dim page1 As Integer
    ''' <summary>
    ''' Grid row index recorded by the Click handler and read by laccion1, so a double-click acts on
    ''' the row last clicked.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' The toolbar exit button also ends up here through PerformClick.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    Private Sub Apartados_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Panel3.BackColor = MyColorDordaBex
        CArgarApartados("")
        Me.Location = New Point(3, 5)
    End Sub
    ''' <summary>
    ''' Rebuilds the grid columns and rows and returns True only when at least one row was loaded.
    ''' An empty dinu lists every matching customer; otherwise only names starting with dinu are
    ''' listed. Several headers carry the Mone text as a currency suffix.
    ''' </summary>
    Friend Function CArgarApartados(ByVal dinu As String) As Boolean
        Label5.Text = "Total Apartados " + Mone.ToString
        Label3.Text = "Total Pagado " + Mone.ToString
        Label1.Text = "Total Deuda " + Mone.ToString
        db1.Columns.Clear()
        db1.Columns.Add(0, "Fecha")
        db1.Columns.Add(1, "ID")
        db1.Columns.Add(2, "Cliente")
        db1.Columns.Add(3, IDpais.ToString)
        db1.Columns.Add(4, "Ultimo Pago " + Mone.ToString)
        db1.Columns.Add(5, "Fecha de Pago ")
        db1.Columns.Add(6, "Deuda Total " + Mone.ToString)
        db1.Columns.Add(7, "Pagado " + Mone.ToString)
        db1.Columns.Add(8, "Pendiente " + Mone.ToString)
        db1.Columns.Add(9, "Referencia")
        db1.Columns(1).Width = 70
        db1.Columns(2).Width = 200
        db1.Columns(9).Width = 70
        ' On a failed connection the function returns before any query runs, leaving the grid with
        ' the new columns and whatever rows it already had.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' MyCommand is shared, so parameters left from an earlier query are cleared before @dinu
        ' may be added.
        MyCommand.Parameters.Clear()
        Dim LQuery As String = ""
        ' With no filter the list is sorted by name descending; with a filter such as "Ana" the
        ' parameter becomes "Ana%" and the list is sorted ascending.
        If dinu = "" Then
            LQuery = " where caaparte > 0 order by cnombre desc;"
        Else
            LQuery = "  where caaparte > 0 and cnombre like @dinu order by cnombre asc;"
            MyCommand.Parameters.AddWithValue("@dinu", dinu & "%")
        End If
        MyCommand.CommandText = "select cid, crif, cnombre, cafecha, caaparte, catotaldeuda, catotalpago, caultimopago, cadefecha FROM clientes" & LQuery & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim s As Integer
            db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For s = 0 To MyData.Rows.Count - 1
                    ' Column 6 shows debt plus paid, so a row with catotaldeuda 30 and catotalpago
                    ' 70 shows 100 as total, 70 as paid and 30 as pending.
                    db1.Rows.Add(
                        FechaFormatedCustomFromYMD(MyData.Rows(s)("cafecha").ToString),
                        MyData.Rows(s)("cid").ToString,
                        MyData.Rows(s)("cnombre").ToString,
                        MyData.Rows(s)("crif").ToString,
                        Reemplazardecimales(MyData.Rows(s)("caultimopago").ToString),
                        FechaFormatedCustomFromYMD(MyData.Rows(s)("cadefecha").ToString),
                        CDbl(Reemplazardecimales(MyData.Rows(s)("catotaldeuda").ToString)) + CDbl(Reemplazardecimales(MyData.Rows(s)("catotalpago").ToString)),
                        Reemplazardecimales(MyData.Rows(s)("catotalpago").ToString),
                        My_Formati(Reemplazardecimales(MyData.Rows(s)("catotaldeuda").ToString), DecTot, 0),
                        MyData.Rows(s)("caaparte").ToString)
                Next
            Else
                ' sumarApartado is not reached on an empty result, so the total labels are zeroed
                ' here instead.
                l1.Text = 0
                l2.Text = 0
                l3.Text = 0
                CN_Close(CoN)
                Return False
            End If
            CN_Close(CoN)
            ' Totals are taken from the grid cells just filled, after the connection is closed.
            sumarApartado()
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("Error al cargar los apartados: " & ex.Message, MsgBoxStyle.Critical, "Apartados")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds up grid columns 6, 7 and 8 over every row into l1, l2 and l3, skipping cells that are
    ''' not numeric. With no rows the labels keep their previous values.
    ''' </summary>
    Private Sub sumarApartado()
        If db1.Rows.Count = 0 Then Exit Sub
        Dim suma0 As Double
        Dim suma1 As Double
        Dim suma2 As Double
        Dim i As Integer
        For i = 0 To db1.Rows.Count - 1
            If IsNumeric(db1(6, i).Value) Then suma0 = suma0 + db1(6, i).Value
            If IsNumeric(db1(7, i).Value) Then suma1 = suma1 + db1(7, i).Value
            If IsNumeric(db1(8, i).Value) Then suma2 = suma2 + db1(8, i).Value
        Next
        l1.Text = suma0
        l2.Text = suma1
        l3.Text = suma2
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Only a single click updates slrow; keyboard movement alone does not change the row
        ' laccion1 uses.
        slrow = db1.CurrentRow.Index
    End Sub
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        laccion1()
    End Sub
    ''' <summary>
    ''' Opens the customer in the slrow row. Rows whose ID in column 1 is below 1 are ignored, and
    ''' the action continues only if the Seguro call leaves HrespA set to True.
    ''' </summary>
    Private Sub laccion1()
        If db1.Rows.Count < 1 Then Exit Sub
        If Val(db1(1, slrow).Value) < 1 Then Exit Sub
        HrespA = False
        Seguro(81, "Buscando Cliente " & Val(db1(1, slrow).Value))
        If HrespA = False Then Exit Sub
        ' When FindCliente succeeds, the Clientes form opens modally on tab index 2; any error
        ' while showing it closes and disposes that form.
        If Clientes.FindCliente(Val(db1(1, slrow).Value), 0) Then
            Try
                Clientes.tab2.SelectTab(2)
                Clientes.ShowDialog()
            Catch
                Clientes.Close()
                Clientes.Dispose()
                MsgBox("Intente la Operación de Nuevo", vbExclamation, "Recopilando Información")
            End Try
        Else
            MsgBox("¡Registros No encontrados!", vbExclamation, "Datos inconsistentes")
        End If
    End Sub
    ''' <summary>
    ''' PrintPage handler drawing one page per call: the report title and column headings, then rows
    ''' from ItemsImpresos onward until the page bottom or the last row. The final page also gets
    ''' the totals and stops the job; other pages get a continuation note and request another page.
    ''' </summary>
    Private Sub Imprimir_Simple(sender As Object, ev As System.Drawing.Printing.PrintPageEventArgs)
        Dim Fuente12 As New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
        Dim Fuente As New System.Drawing.Font("Arial", 8, System.Drawing.FontStyle.Bold)
        Dim YPos As Single
        Dim LeftMargin As Single
        ' Drawing starts 70 units left of and above the page margins.
        LeftMargin = ev.MarginBounds.Left - 70
        YPos = ev.MarginBounds.Top - 70
        Dim rightalign As New StringFormat
        Dim centeralign As New StringFormat(StringFormatFlags.NoClip)
        centeralign.Alignment = StringAlignment.Center
        rightalign.Alignment = StringAlignment.Far
        Dim spawners As New Facturacion
        ' TituloReportes draws the report header and returns the Y position below it.
        YPos = spawners.TituloReportes(ev, YPos, LeftMargin, 0, 0, 0, 1, 1)

        ' The title box spans from the shifted left margin to MarginBounds.Width + 160, the right
        ' edge of the last money column.
        Dim selectionRectangle As New Rectangle(LeftMargin, YPos, ev.MarginBounds.Width + 160, 20)

        ev.Graphics.DrawString("LISTADO DE APARTADOS", Fuente12, Brushes.Blue, selectionRectangle, centeralign)
        YPos = YPos + Fuente12.GetHeight(ev.Graphics) + 10
        Fuente = New Font("Arial", 7, FontStyle.Bold) '  encabezados de las columnas
        ev.Graphics.DrawString("Fecha", Fuente, Brushes.Black, LeftMargin, YPos)
        ev.Graphics.DrawString("ID", Fuente, Brushes.Black, LeftMargin + 70, YPos)
        ev.Graphics.DrawString("Cliente", Fuente, Brushes.Black, LeftMargin + 130, YPos)
        ev.Graphics.DrawString(IDpais.ToString, Fuente, Brushes.Black, LeftMargin + 350, YPos)
        ' The three money columns are right-aligned to x = MarginBounds.Width, +80 and +160,
        ' matching the row and total positions below.
        ev.Graphics.DrawString("Deuda Total " + Mone.ToString, Fuente, Brushes.Black, ev.MarginBounds.Width, YPos, rightalign)
        ev.Graphics.DrawString("Pagado " + Mone.ToString, Fuente, Brushes.Black, ev.MarginBounds.Width + 80, YPos, rightalign)
        ev.Graphics.DrawString("Por Pagar", Fuente, Brushes.Black, ev.MarginBounds.Width + 160, YPos, rightalign)
        YPos = YPos + Fuente12.GetHeight(ev.Graphics) + 2
        Fuente = New Font("Arial", 7, FontStyle.Regular)
        Dim Fuente6 As New Font("Arial", 6, FontStyle.Regular)
        Do
            ' Text cells are cut to 15, 10, 45 and 15 characters so they fit between the fixed
            ' column starts.
            ev.Graphics.DrawString(Strings.Left(db1(0, ItemsImpresos).Value, 15), Fuente6, Brushes.Black, LeftMargin, YPos)
            ev.Graphics.DrawString(Strings.Left(db1(1, ItemsImpresos).Value, 10), Fuente6, Brushes.Black, LeftMargin + 70, YPos)
            ev.Graphics.DrawString(Strings.Left(db1(2, ItemsImpresos).Value, 45), Fuente6, Brushes.Black, LeftMargin + 130, YPos)
            ev.Graphics.DrawString(Strings.Left(db1(3, ItemsImpresos).Value, 15), Fuente6, Brushes.Black, LeftMargin + 350, YPos)
            ev.Graphics.DrawString(Format(CDbl(db1(6, ItemsImpresos).Value), "#,##0.00"), Fuente6, Brushes.Black, ev.MarginBounds.Width, YPos, rightalign)
            ev.Graphics.DrawString(Format(CDbl(db1(7, ItemsImpresos).Value), "#,##0.00"), Fuente6, Brushes.Black, ev.MarginBounds.Width + 80, YPos, rightalign)
            ev.Graphics.DrawString(Format(CDbl(db1(8, ItemsImpresos).Value), "#,##0.00"), Fuente6, Brushes.Black, ev.MarginBounds.Width + 160, YPos, rightalign)
            ItemsImpresos += 1
            YPos += Fuente.GetHeight(ev.Graphics)
            ' Both exit tests run after drawing, so each page holds at least one row.
            If YPos >= ev.MarginBounds.Bottom Then Exit Do
            If ItemsImpresos > maximoTotal Then Exit Do
        Loop While True
        Fuente6.Dispose()

        YPos += Fuente12.GetHeight(ev.Graphics)
        ' ItemsImpresos past maximoTotal means every row has been printed; for 100 rows
        ' maximoTotal is 99 and this holds once ItemsImpresos reaches 100.
        If ItemsImpresos > maximoTotal Then
            ItemsImpresos = 0
            ev.Graphics.DrawLine(Pens.Gray, LeftMargin, YPos, ev.MarginBounds.Width + 160, YPos)
            YPos += Fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Totales", Fuente, Brushes.Black, LeftMargin + 100, YPos)
            ' Totals come from the labels filled by sumarApartado, not from a fresh sum over the
            ' grid.
            ev.Graphics.DrawString(Format(CDbl(l1.Text), "0.00"), Fuente, Brushes.Black, ev.MarginBounds.Width, YPos, rightalign)
            ev.Graphics.DrawString(Format(CDbl(l2.Text), "0.00"), Fuente, Brushes.Black, ev.MarginBounds.Width + 80, YPos, rightalign)
            ev.Graphics.DrawString(Format(CDbl(l3.Text), "0.00"), Fuente, Brushes.Black, ev.MarginBounds.Width + 160, YPos, rightalign)
            YPos = YPos + Fuente.GetHeight(ev.Graphics) + 5
            ev.Graphics.DrawLine(Pens.Gray, LeftMargin, YPos, ev.MarginBounds.Width + 160, YPos)
            YPos = YPos + Fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.soluciones.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, LeftMargin, ev.MarginBounds.Bottom + 20)
            ' The counter is reset so a later print job starts again at row 0.
            ItemsImpresos = 0
            ev.HasMorePages = False
            Exit Sub
        Else
            YPos += Fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", Fuente, Brushes.Black, LeftMargin, YPos)
            YPos = YPos + Fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.soluciones.example", New Font("Arial", 6, FontStyle.Regular), Brushes.Black, LeftMargin, ev.MarginBounds.Bottom + 20)
            page1 += 1
            ' Setting HasMorePages makes the print framework call this handler again, and it
            ' resumes at the current ItemsImpresos.
            ev.HasMorePages = True
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Shows the printer dialog and prints the grid only when the user confirms with OK.
    ''' </summary>
    Private Sub ImprimirOrdenes(ByVal una As Short)
        Try
            Dim pd As New System.Drawing.Printing.PrintDocument
            Dim pag As New System.Drawing.Printing.PageSettings
            Dim pvPrincipal As New Windows.Forms.PrintPreviewDialog
            Dim pdi As New Windows.Forms.PrintDialog
            pdi.UseEXDialog = True
            pd.DefaultPageSettings = pag
            pdi.Document = pd
            ' Page and row counters are reset before the dialog so every job starts from the first
            ' row.
            page1 = 1
            ItemsImpresos = 0
            Dim dr As DialogResult = pdi.ShowDialog
            If dr = Windows.Forms.DialogResult.OK Then
                maximoTotal = db1.Rows.Count - 1
                ' The handler is attached to a new PrintDocument on each call, so it is never
                ' attached twice.
                AddHandler pd.PrintPage, AddressOf Imprimir_Simple
                ' StandardPrintController prints without showing the usual progress dialog.
                pd.PrintController = New System.Drawing.Printing.StandardPrintController
                pd.Print()
            End If
        Catch ex As Exception
            MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
        End Try
    End Sub
    Private Sub proveedor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus goes to the search box once the form is visible, ready for a name prefix.
        TextBox1.Focus()
    End Sub
    Private Sub ImprimirListadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirListadoToolStripMenuItem.Click
        ItemsImpresos = 0
        ImprimirOrdenes(0)
    End Sub

    Private Sub tlexit_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter reloads the grid filtered by the typed prefix and, if anything matched, moves
        ' focus to the grid.
        If e.KeyChar = ChrW(13) Then
            CArgarApartados(TextBox1.Text)
            If db1.Rows.Count > 0 Then db1.Focus()
        End If
    End Sub
End Class
