Imports MySql.Data.MySqlClient

''' <summary>
''' Libros de Venta, Compras y Resumen del periodo: el libro de ventas sale de VENTAS (facturas,
''' notas de crédito y de débito por fecha de emisión), el de compras de lbcompras (por fecha de
''' aplicación) y el resumen cruza débitos y créditos fiscales. Un doble click sobre una fila abre
''' Corregir con los datos del documento.
''' </summary>
Public Class Libros
    Private FechaDesde As Date = Today
    Private FechaHasta As Date = Today
    ' Fila del resumen que el usuario corrige a mano (excedente de crédito fiscal del mes anterior).
    Private Const FilaExcedente As Integer = 10

    Private Sub Libros_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Empty combos fall back to monthly and full mode, so the automatic click below always has
        ' a period mode and a book mode to work with.
        If cmbmoving.Text = "" Then cmbmoving.Text = "Mes"
        If cmbmodo.Text = "" Then cmbmodo.Text = "Completo"
        ' The title order must match the label order in Mostrardato (total, exempt, three base and
        ' tax pairs, withheld, legal-entity and natural-person totals, IGTF), because each title
        ' is placed beside the total control at the same position in the strip.
        PonerTitulos(FlowVentas, {"Total Facturado + " & IVApais.ToString, "Exento", "Base " & Iva1 & "%", IVApais.ToString & " " & Iva1 & "%", "Base " & Iva2 & "%", IVApais.ToString & " " & Iva2 & "%", "Base " & Iva3 & "%", IVApais.ToString & " " & Iva3 & "%", IVApais.ToString & " Retenido", "Jurídicos", "Naturales", "IGTF"})
        PonerTitulos(FlowCompras, {"Total Compras + " & IVApais.ToString, "Exento", "Base " & Iva1 & "%", IVApais.ToString & " " & Iva1 & "%", "Base " & Iva2 & "%", IVApais.ToString & " " & Iva2 & "%", "Base " & Iva3 & "%", IVApais.ToString & " " & Iva3 & "%", IVApais.ToString & " Retenido"})
        ' Un llamador que ya preparó el libro ("Reporte remoto") lo deja como está.
        If CStr(Me.Tag) <> "Reporte remoto" Then btnshow.PerformClick()
    End Sub

    ''' <summary>Pone delante de cada total de la franja su título.</summary>
    Private Sub PonerTitulos(ByVal franja As FlowLayoutPanel, ByVal titulos() As String)
        ' A strip that already has titles holds twice as many controls as there are totals, so a
        ' second call exits here and adds no second set of titles. If there are fewer totals than
        ' titles, the extra titles are not used.
        If franja.Controls.Count > titulos.Length Then Exit Sub
        Dim totales As New List(Of Control)
        ' The controls are copied to a list before Clear so they can be added back in their
        ' original order, each one after its title.
        For Each c As Control In franja.Controls : totales.Add(c) : Next
        franja.Controls.Clear()
        For i As Integer = 0 To totales.Count - 1
            franja.Controls.Add(New Label With {.Text = titulos(i) & ":", .AutoSize = False, .Size = New Size(110, 20), .TextAlign = ContentAlignment.MiddleRight})
            franja.Controls.Add(totales(i))
        Next
    End Sub

    Private Sub Cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoving.SelectedIndexChanged
        ' The second date is read only in "Rango" mode, so it is enabled only then.
        date2.Enabled = (cmbmoving.Text = "Rango")
    End Sub

    Private Sub Btnshow_Click(sender As Object, e As EventArgs) Handles btnshow.Click
        Me.Cursor = Cursors.WaitCursor
        ' The order matters: the period must be set before the queries run, and EjecutarOrdenes
        ' reads the total labels that Mostrardato fills.
        PreparoCriterio(cmbmoving.Text)
        Mostrardato(cmbmoving.Text)
        EjecutarOrdenes()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fija el periodo: "Mes" toma el mes entero de date1; "Rango" va de date1 a date2.
    ''' </summary>
    Friend Sub PreparoCriterio(ByVal Modo As String)
        If Modo = "Rango" Then
            FechaDesde = date1.Value.Date
            FechaHasta = date2.Value.Date
            ' If the range is reversed, it becomes the single day FechaDesde.
            If FechaHasta < FechaDesde Then FechaHasta = FechaDesde
            lbldondeE.Text = Format(FechaDesde, "dd/MM/yyyy") & " - " & Format(FechaHasta, "dd/MM/yyyy")
        Else
            FechaDesde = New Date(date1.Value.Year, date1.Value.Month, 1)
            ' The first day of the month plus one month, minus one day, gives the last day of that
            ' month. In a 30-day month this is day 30, and in a leap-year February it is day 29.
            FechaHasta = FechaDesde.AddMonths(1).AddDays(-1)
            lbldondeE.Text = Dev_Mes(FechaDesde.Month) & "-" & FechaDesde.Year
        End If
    End Sub

    ''' <summary>
    ''' Llena los libros de ventas y de compras del periodo y sus totales. En modo "Resumido" las
    ''' ventas van agrupadas por día y reporte Z.
    ''' </summary>
    Friend Sub Mostrardato(ByVal Modo As String)
        Dim Ventas As String
        If cmbmodo.Text = "Resumido" Then
            ' Rows are grouped by day and Z report. MIN and MAX of the document number give the
            ' first and last document in each group, and the amounts are summed.
            Ventas = "SELECT fdate AS Fecha, fempty AS 'Reporte Z', MIN(fnumero) AS Desde, MAX(fnumero) AS Hasta, SUM(ftotal) AS Total, SUM(fexento) AS Exento, SUM(fbase1) AS Base1, SUM(fiva1) AS Iva1, SUM(fbase2) AS Base2, SUM(fiva2) AS Iva2, SUM(fbase3) AS Base3, SUM(fiva3) AS Iva3, SUM(fretiva) AS Retenido, SUM(fespec) AS IGTF " _
                & "FROM ventas WHERE ftipo IN ('FCT','NCD','NDB') AND fdate BETWEEN @desde AND @hasta GROUP BY fdate, fempty ORDER BY fdate, fempty;"
        Else
            Ventas = "SELECT fpedid AS Pedido, fdate AS Fecha, ftipo AS Tipo, fnumero AS Documento, fnfact2 AS Control, fnafec AS Afectado, fempty AS 'Reporte Z', fclienterif AS Rif, fclienten AS Cliente, ftotal AS Total, fexento AS Exento, fbase1 AS Base1, fiva1 AS Iva1, fbase2 AS Base2, fiva2 AS Iva2, fbase3 AS Base3, fiva3 AS Iva3, fretiva AS Retenido, fnumret AS Comprobante, fespec AS IGTF " _
                & "FROM ventas WHERE ftipo IN ('FCT','NCD','NDB') AND fdate BETWEEN @desde AND @hasta ORDER BY fdate, fpedid;"
        End If
        LlenarLibro(dbventas, Ventas)
        ' The purchase book filters and sorts by application date (lbfechaa), not by issue date.
        LlenarLibro(dbcompras, "SELECT lbref AS Referencia, lbtipo AS Tipo, lbfecha AS Emision, lbfechaa AS Aplicacion, lbrif AS Rif, lbnombre AS Proveedor, lbnfac AS Factura, lbnnc AS Nota, lbctrl AS Control, lbnafec AS Afectado, lbtotal AS Total, lbexento AS Exento, lbbase1 AS Base1, lbiva1 AS Iva1, lbbase2 AS Base2, lbiva2 AS Iva2, lbbase3 AS Base3, lbiva3 AS Iva3 " _
                    & "FROM lbcompras WHERE lbfechaa BETWEEN @desde AND @hasta ORDER BY lbfechaa, lbref;")

        ' The two CASE sums divide the total by the first letter of the customer RIF after
        ' trimming spaces. 'J' or 'G' counts as a legal entity, and anything else, including an
        ' empty RIF, counts as a natural person.
        Dim Tv() As Double = SumarTotales("SELECT SUM(ftotal), SUM(fexento), SUM(fbase1), SUM(fiva1), SUM(fbase2), SUM(fiva2), SUM(fbase3), SUM(fiva3), SUM(fretiva), " _
            & "SUM(CASE WHEN UPPER(LEFT(TRIM(fclienterif),1)) IN ('J','G') THEN ftotal ELSE 0 END), SUM(CASE WHEN UPPER(LEFT(TRIM(fclienterif),1)) IN ('J','G') THEN 0 ELSE ftotal END), SUM(fespec) " _
            & "FROM ventas WHERE ftipo IN ('FCT','NCD','NDB') AND fdate BETWEEN @desde AND @hasta;", 12)
        ' Each label takes the sum at the same position, so this list must keep the order of the
        ' twelve SELECT columns.
        Dim Lv() As Label = {lblp1, lblp2, lblp3, lblp4, lblp5, lblp6, lblp7, lblp8, lblp9, lblp13, lblp14, lblp20}
        For i As Integer = 0 To Lv.Length - 1 : Lv(i).Text = My_Formati(Tv(i), DecTot) : Next

        Dim Tc() As Double = SumarTotales("SELECT SUM(lbtotal), SUM(lbexento), SUM(lbbase1), SUM(lbiva1), SUM(lbbase2), SUM(lbiva2), SUM(lbbase3), SUM(lbiva3) FROM lbcompras WHERE lbfechaa BETWEEN @desde AND @hasta;", 8)
        Dim Lc() As Label = {elblp1, elblp2, elblp3, elblp4, elblp5, elblp6, elblp7, elblp8}
        For i As Integer = 0 To Lc.Length - 1 : Lc(i).Text = My_Formati(Tc(i), DecTot) : Next
        ' Lo retenido a los proveedores sale de los comprobantes de IVA emitidos en el periodo.
        elblp9.Text = My_Formati(SumarTotales("SELECT SUM(pitotret) FROM pivva WHERE pifecharet BETWEEN @desde AND @hasta;", 1)(0), DecTot)
    End Sub

    Private Sub LlenarLibro(ByVal Grilla As DataGridView, ByVal Sentencia As String)
        ' The grid is cleared first, so a failed connection or query leaves it empty instead of
        ' showing the previous period.
        Grilla.DataSource = Nothing
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Dim Tabla As New DataTable
        Try
            Dim Comando As New MySqlCommand(Sentencia, CoN)
            ' Both parameters are bound the same way in every statement, so each query given here
            ' must use @desde and @hasta.
            Comando.Parameters.AddWithValue("@desde", FechaDesde)
            Comando.Parameters.AddWithValue("@hasta", FechaHasta)
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Tabla)
            Grilla.DataSource = Tabla
        Catch ex As Exception
            MsgBox("¡No se pudo leer el libro!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Libros")
        End Try
        ' The connection is closed after both success and failure, because the Catch only shows a
        ' message.
        CN_Close(CoN)
    End Sub

    Private Function SumarTotales(ByVal Sentencia As String, ByVal Campos As Integer) As Double()
        ' The array starts as zeros, so a failed connection or query returns zeros instead of
        ' Nothing, and callers can index it without checks.
        Dim Totales(Campos - 1) As Double
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return Totales
        Try
            Dim Comando As New MySqlCommand(Sentencia, CoN)
            Comando.Parameters.AddWithValue("@desde", FechaDesde)
            Comando.Parameters.AddWithValue("@hasta", FechaHasta)
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                If Lector.Read() Then
                    For i As Integer = 0 To Campos - 1
                        ' SUM over no rows gives NULL, so a period with no documents leaves that
                        ' total at zero.
                        If Not Lector.IsDBNull(i) Then Totales(i) = Lector.GetDouble(i)
                    Next
                End If
            End Using
        Catch ex As Exception
            MsgBox("¡No se pudieron sumar los totales!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Libros")
        End Try
        CN_Close(CoN)
        Return Totales
    End Function

    ''' <summary>
    ''' Arma el resumen del periodo con los totales de ambos libros: débito fiscal de las ventas,
    ''' crédito fiscal de las compras, el excedente del mes anterior (que se corrige a mano y se
    ''' conserva), las retenciones recibidas y lo que queda por pagar o el excedente que pasa.
    ''' </summary>
    Friend Sub EjecutarOrdenes()
        Dim Excedente As Double = 0
        ' The hand-corrected carry-over is read before the rows are cleared so that it survives
        ' the rebuild. The comma is replaced because Val only reads a dot as the decimal
        ' separator: "1234,5" becomes 1234.5.
        If dbresumen.Rows.Count > FilaExcedente Then Excedente = Val(CStr(dbresumen(2, FilaExcedente).Value).Replace(",", "."))
        ' The columns are created only on the first call. Later calls keep them and only replace
        ' the rows.
        If dbresumen.Columns.Count = 0 Then
            dbresumen.Columns.Add("Concepto", "Concepto")
            dbresumen.Columns.Add("Base", "Base Imponible " & Mone.ToString)
            dbresumen.Columns.Add("Impuesto", IVApais.ToString & " " & Mone.ToString)
            dbresumen.Columns(0).Width = 380
        End If
        dbresumen.Rows.Clear()
        ' These values come from the labels filled by Mostrardato, with the grand total left out:
        ' index 0 is exempt, then a base and tax pair for each of the three rates. Index 2, 4 and
        ' 6 are therefore the tax amounts.
        Dim V() As Double = {CDbl(lblp2.Text), CDbl(lblp3.Text), CDbl(lblp4.Text), CDbl(lblp5.Text), CDbl(lblp6.Text), CDbl(lblp7.Text), CDbl(lblp8.Text)}
        Dim C() As Double = {CDbl(elblp2.Text), CDbl(elblp3.Text), CDbl(elblp4.Text), CDbl(elblp5.Text), CDbl(elblp6.Text), CDbl(elblp7.Text), CDbl(elblp8.Text)}
        Dim Debito As Double = V(2) + V(4) + V(6)
        Dim Credito As Double = C(2) + C(4) + C(6)
        Dim Retenido As Double = CDbl(lblp9.Text)
        dbresumen.Rows.Add("Ventas Exentas", My_Formati(V(0), DecTot), My_Formati(0, DecTot))
        dbresumen.Rows.Add("Ventas Gravadas Alícuota " & Iva1 & " %", My_Formati(V(1), DecTot), My_Formati(V(2), DecTot))
        dbresumen.Rows.Add("Ventas Gravadas Alícuota " & Iva2 & " %", My_Formati(V(3), DecTot), My_Formati(V(4), DecTot))
        dbresumen.Rows.Add("Ventas Gravadas Alícuota " & Iva3 & " %", My_Formati(V(5), DecTot), My_Formati(V(6), DecTot))
        ' The base column of the total adds the exempt amount and the three bases, while the tax
        ' column holds only the three tax amounts.
        dbresumen.Rows.Add("Total Débito Fiscal", My_Formati(V(0) + V(1) + V(3) + V(5), DecTot), My_Formati(Debito, DecTot))
        dbresumen.Rows.Add("Compras Exentas", My_Formati(C(0), DecTot), My_Formati(0, DecTot))
        dbresumen.Rows.Add("Compras Gravadas Alícuota " & Iva1 & " %", My_Formati(C(1), DecTot), My_Formati(C(2), DecTot))
        dbresumen.Rows.Add("Compras Gravadas Alícuota " & Iva2 & " %", My_Formati(C(3), DecTot), My_Formati(C(4), DecTot))
        dbresumen.Rows.Add("Compras Gravadas Alícuota " & Iva3 & " %", My_Formati(C(5), DecTot), My_Formati(C(6), DecTot))
        dbresumen.Rows.Add("Total Crédito Fiscal", My_Formati(C(0) + C(1) + C(3) + C(5), DecTot), My_Formati(Credito, DecTot))
        ' Ten rows are added before this one, so it lands at index 10 (FilaExcedente). Adding or
        ' removing a row above it would break both the carry-over read and the double-click edit.
        dbresumen.Rows.Add("Excedente de Crédito Fiscal del Mes Anterior", "", My_Formati(Excedente, DecTot))
        dbresumen.Rows.Add("Retenciones de " & IVApais.ToString & " Recibidas", "", My_Formati(Retenido, DecTot))
        ' With a debit of 1000, a credit of 600, a carry-over of 300 and 200 withheld, Neto is
        ' -100, so the last row shows 100 as the surplus for the next month.
        Dim Neto As Double = Debito - Credito - Excedente - Retenido
        If Neto >= 0 Then
            dbresumen.Rows.Add("Total " & IVApais.ToString & " por Pagar", "", My_Formati(Neto, DecTot))
        Else
            dbresumen.Rows.Add("Excedente de Crédito Fiscal para el Mes Siguiente", "", My_Formati(-Neto, DecTot))
        End If
    End Sub

    Private Sub Dbventas_DoubleClick(sender As Object, e As EventArgs) Handles dbventas.DoubleClick
        ' Summarised rows have no Pedido, Tipo or Control columns, so double-clicks are ignored in
        ' that mode.
        If dbventas.CurrentRow Is Nothing OrElse cmbmodo.Text = "Resumido" Then Exit Sub
        Dim Fila As DataGridViewRow = dbventas.CurrentRow
        Corregir.Label3.Text = "Ventas"
        Select Case Convert.ToString(Fila.Cells("Tipo").Value)
            Case "NCD" : Corregir.Label13.Text = "Nota de Credito #"
            Case "NDB" : Corregir.Label13.Text = "Nota de Debito #"
            Case Else : Corregir.Label13.Text = "Factura #"
        End Select
        Corregir.lblpedido.Text = Convert.ToString(Fila.Cells("Pedido").Value)
        ' A sale has only one date, so it fills both the issue and application fields in Corregir.
        Corregir.txtemite.Value = CDate(Fila.Cells("Fecha").Value)
        Corregir.txtaplica.Value = CDate(Fila.Cells("Fecha").Value)
        Corregir.txtnumfac.Text = Convert.ToString(Fila.Cells("Documento").Value)
        Corregir.txtcontrol.Text = Convert.ToString(Fila.Cells("Control").Value)
        Corregir.txtna.Text = Convert.ToString(Fila.Cells("Afectado").Value)
        Corregir.TxtRepZ.Text = Convert.ToString(Fila.Cells("Reporte Z").Value)
        Corregir.ShowDialog()
    End Sub

    Private Sub Dbcompras_DoubleClick(sender As Object, e As EventArgs) Handles dbcompras.DoubleClick
        If dbcompras.CurrentRow Is Nothing Then Exit Sub
        Dim Fila As DataGridViewRow = dbcompras.CurrentRow
        ' An lbtipo of 1 marks a credit note. Val also reads a numeric value held as text, and any
        ' other value is treated as an invoice.
        Dim EsNota As Boolean = (Val(Convert.ToString(Fila.Cells("Tipo").Value)) = 1)
        Corregir.Label3.Text = "Compras"
        Corregir.Label13.Text = If(EsNota, "Nota de Credito #", "Factura #")
        Corregir.lblpedido.Text = Convert.ToString(Fila.Cells("Referencia").Value)
        ' A NULL date leaves whatever value Corregir's date field already had.
        If Not IsDBNull(Fila.Cells("Emision").Value) Then Corregir.txtemite.Value = CDate(Fila.Cells("Emision").Value)
        If Not IsDBNull(Fila.Cells("Aplicacion").Value) Then Corregir.txtaplica.Value = CDate(Fila.Cells("Aplicacion").Value)
        ' The document number comes from the Nota column for credit notes and from the Factura
        ' column otherwise.
        Corregir.txtnumfac.Text = CStr(Fila.Cells(If(EsNota, "Nota", "Factura")).Value)
        Corregir.txtcontrol.Text = Convert.ToString(Fila.Cells("Control").Value)
        Corregir.txtna.Text = Convert.ToString(Fila.Cells("Afectado").Value)
        Corregir.ShowDialog()
    End Sub

    Private Sub Dbresumen_DoubleClick(sender As Object, e As EventArgs) Handles dbresumen.DoubleClick
        ' Sólo el excedente del mes anterior se corrige a mano.
        If dbresumen.CurrentRow Is Nothing OrElse dbresumen.CurrentRow.Index <> FilaExcedente Then Exit Sub
        Corregir.Label3.Text = "Resumen"
        Corregir.Label13.Text = CStr(dbresumen(0, FilaExcedente).Value)
        Corregir.lblpedido.Tag = 2
        ' lblpedido carries the row index (10) instead of an order reference.
        Corregir.lblpedido.Text = FilaExcedente
        Corregir.txtemite.Value = FechaDesde
        ' The current carry-over, in the format shown in the summary, is offered for editing.
        Corregir.txtnumfac.Text = CStr(dbresumen(2, FilaExcedente).Value)
        Corregir.ShowDialog()
    End Sub

    Private Sub BtnExportar_Click(sender As Object, e As EventArgs) Handles BtnExportar.Click
        ' Tab 0 exports sales and tab 1 exports purchases. Any other tab exports the summary.
        Dim Grilla As DataGridView = If(TabControl1.SelectedIndex = 0, dbventas, If(TabControl1.SelectedIndex = 1, dbcompras, dbresumen))
        SaveFileDialog1.Filter = "Archivo de texto (*.txt)|*.txt"
        ' The slashes in the period text are replaced because they are not allowed in file names.
        SaveFileDialog1.FileName = TabControl1.SelectedTab.Text & " " & lbldondeE.Text.Replace("/", "-")
        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The selected grid is written as tab-separated text under a heading made of the tab
            ' name and the period.
            If Not ExportarReporteS(Grilla, TabControl1.SelectedTab.Text & " " & lbldondeE.Text, SaveFileDialog1.FileName, "", vbTab, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, SaveFileDialog1.Title)
        End If
    End Sub
End Class
