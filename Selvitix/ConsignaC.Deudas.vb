' Shows a customer's consignment debt and handles printing, exporting, price changes and deletion
' of consignments on this form. ListarDeudas looks up the customer's consignment and fills the db3
' grid in two stages: CargarProductosActivos adds the order lines still in pedidos, and
' CargarArchivitoAqui adds lines from a tab-separated ccpe<id>.dat file. TlKillConsigna appends
' returned items to that same file, so deleted items still show in the debt view afterwards.
' SumaDeudaPersonal totals and colours db3 by its status column. The query methods share MyData,
' MyCommand, MyAdapter and CoN, and each calls ConectaLe before a query and CN_Close afterwards.
Imports MySql.Data.MySqlClient
Partial Public Class Consignac
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds db3 with nine columns whose positions matter: both loaders add rows by position,
    ''' and SumaDeudaPersonal reads column 5 (subtotal) and column 6 (status). Returns True when the
    ''' customer has a consignment and either the pedidos load or the file load succeeded.
    ''' </summary>
    Private Function ListarDeudas(ByVal opcionesl As String) As Boolean
        db3.Columns.Clear()
        db3.Columns.Add(0, "Fecha")
        db3.Columns.Add(1, "Código")
        db3.Columns.Add(2, "Producto")
        db3.Columns.Add(3, "Cantidad")
        db3.Columns.Add(4, "Precio Uni. " & Mone.ToString)
        db3.Columns.Add(5, "Sub Total " & Mone.ToString)
        db3.Columns.Add(6, "Status")
        db3.Columns.Add(7, "Observación")
        db3.Columns.Add(8, IVApais.ToString)
        db3.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db3.Columns(0).Width = 90
        db3.Columns(2).Width = 250
        db3.Columns(7).Width = 400
        ' Refreshes the labels from whatever rows db3 still holds. It is called again at the end,
        ' after the rows are reloaded.
        SumaDeudaPersonal()
        lblclientesoy.Text = ""
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        ' An empty customer key returns False before any query runs.
        If opcionesl = "" Then Return False
        Try
            MyData = New DataTable()
            MyCommand.Connection = CoN
            ' The customer key is passed as a parameter, not concatenated into the SQL text.
            MyCommand.CommandText = "select c_idpedido, c_custum from listaConsignaciones where c_rifcustum=@rif;"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@rif", opcionesl)
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            db3.Rows.Clear()
            ' Only the first matching consignment is used. Val turns a non-numeric id into 0,
            ' which then reports failure.
            Dim IDPedidoViejo As Int32 = 0
            If MyData.Rows.Count > 0 Then
                IDPedidoViejo = Val(MyData.Rows(0).Item("c_idpedido").ToString)
                lblclientesoy.Text = MyData.Rows(0).Item("c_custum").ToString
            End If
            ' The connection is closed here because each loader opens its own through ConectaLe.
            CN_Close(CoN)
            Dim leido As Boolean = False
            ' leido ends as (pedidos load OK) OR (file load OK). A failed file read never resets a
            ' True from the database, while a successful file read can turn a database failure
            ' into True.
            If IDPedidoViejo > 0 Then
                If CargarProductosActivos(IDPedidoViejo) Then
                    leido = True
                Else
                    leido = False
                End If
                If CargarArchivitoAqui(IDPedidoViejo) Then leido = True
            Else
                leido = False
            End If
            ' Totals are recomputed only after both sources have added their rows.
            SumaDeudaPersonal()
            Return leido
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds one db3 row per pedidos line with jid equal to the order number. Each row shows a
    ''' tax-inclusive price, status "Pendiente" and observation "Por Definir". Returns True even
    ''' when no lines exist, and False only on a connection failure or an exception.
    ''' </summary>
    Private Function CargarProductosActivos(ByVal eNumero As Int32) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable()
        MyCommand.Connection = CoN
        ' eNumero is an Int32, so only digits are concatenated into the SQL.
        MyCommand.CommandText = "select * from pedidos where jid=" & Val(eNumero) & ";"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' The grid is cleared only when lines were found, so an empty result leaves
                ' existing rows untouched.
                db3.Rows.Clear()
                For i As Int32 = 0 To MyData.Rows.Count - 1
                    Dim P_uni As Double = 0, P_total As Double = 0
                    P_uni = Reemplazardecimales(MyData.Rows(i).Item("jprecio").ToString) 'Precio
                    Dim iv As Double = 0
                    ' The jiva code is turned into a tax name, and that name is compared with the
                    ' names of codes 1 to 3. Code 4 or any unmatched name gets no tax. If two
                    ' codes share a name, the first match wins.
                    Dim ilinea As String = DevTaxNameSTR(Val(MyData.Rows(i).Item("jiva").ToString))
                    If ilinea = DevTaxNameSTR(1) Then
                        iv = Iva1
                    ElseIf ilinea = DevTaxNameSTR(2) Then
                        iv = Iva2
                    ElseIf ilinea = DevTaxNameSTR(3) Then
                        iv = Iva3
                    ElseIf ilinea = DevTaxNameSTR(4) Then
                        iv = 0
                    Else
                        iv = 0
                    End If
                    ' Turns a percentage into a fraction. For example, 16 becomes 0.16 and 12.5
                    ' becomes 0.125.
                    Dim mproceep As Double = P_uni * iv / 100
                    ' Worked example: jprecio 10 with a 16 tax gives mproceep 1.6, so P_uni
                    ' becomes 11.6. With jcant 3, P_total is 34.8. Only these tax-inclusive values
                    ' reach the grid.
                    Dim Cant As Double = Reemplazardecimales(MyData.Rows(i).Item("jcant").ToString) 'Cant
                    P_uni += mproceep
                    P_total = P_uni * Cant
                    ' The value order follows the column headers built in ListarDeudas. The
                    ' subtotal is stored as formatted text, which SumaDeudaPersonal checks with
                    ' IsNumeric before adding it.
                    db3.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("jfecha").ToString), MyData.Rows(i).Item("jcode").ToString, MyData.Rows(i).Item("jdescribe").ToString, Cant, My_Formati(P_uni, DecTot, 1), My_Formati(P_total, DecTot, 1), "Pendiente", "Por Definir", DevTaxNameSTR(Val(MyData.Rows(i).Item("jiva").ToString)))

                Next
                CN_Close(CoN)
                Return True
            End If
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sums column 5 over rows whose status is "Pendiente", shows that sum in Label7 and shows the
    ''' number of all rows in Label3. Rows marked "Devuelto" are coloured light yellow and rows
    ''' marked "Procesado" light green. Pending rows keep their default colour.
    ''' </summary>
    Private Sub SumaDeudaPersonal()

        Label9.Text = "Productos Listados"
        Label10.Text = "Total deuda " & Mone.ToString
        Dim i As Int32
        Dim total(3) As Double
        total(0) = 0
        For i = 0 To db3.Rows.Count - 1
            Dim ttotprecio As Double = 0
            Dim ttotalin As Double = 0
            ' And does not short-circuit, so both tests are evaluated. Subtotals that IsNumeric
            ' rejects are left out of the total.
            If IsNumeric(db3(5, i).Value) And db3(6, i).Value = "Pendiente" Then
                total(0) += db3(5, i).Value
            End If
            ' Pending rows have already been counted, so they skip the colouring below.
            If db3(6, i).Value = "Pendiente" Then Continue For
            If db3(6, i).Value = "Devuelto" Then
                ColorearUnaLinea(db3, i, Color.LightYellow)
            ElseIf db3(6, i).Value = "Procesado" Then
                ColorearUnaLinea(db3, i, Color.LightGreen)
            End If

        Next
        Label3.Text = db3.Rows.Count
        Label7.Text = My_Formati(total(0), DecTot, 1)
    End Sub
    ''' <summary>
    ''' Reads the ccpe&lt;id&gt;.dat file under the company's Cuentas folder. This is the same path
    ''' TlKillConsigna appends to. Returns False when the file is missing or a line cannot be read
    ''' into a row.
    ''' </summary>
    Private Function CargarArchivitoAqui(ByVal IDPedidoViejo As Int32) As Boolean


        Dim dize As String = RutaMain.ToString & EmpFolder & "Cuentas\ccpe" & IDPedidoViejo & ".dat"
        If Not My.Computer.FileSystem.FileExists(dize) Then Return False
        Try
            ' Uses the fixed file number 1. The Finally block closes it again, so an exception
            ' does not leave it open.
            FileOpen(1, dize, OpenMode.Input)
            Dim strx As String
            While Not EOF(1) ' Terminado el archivo?
                strx = LineInput(1) ' lee una linea

                ' The extra tab lets a line with only eight fields still yield nine elements. For
                ' example, "a<TAB>…<TAB>h" plus a tab splits into nine parts, with vect(8) empty.
                ' Fewer than eight fields makes vect(8) go out of range, and the catch then
                ' returns False with earlier rows kept. Lines written by TlKillConsigna have nine
                ' fields and split into ten; the tenth is ignored.
                Dim vect() As String = Split(strx & vbTab, vbTab)

                db3.Rows.Add(vect(0), vect(1), vect(2), vect(3), vect(4), vect(5), vect(6), vect(7), vect(8))
            End While
            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        ' Printing is skipped when the consignment list is empty.
        If dbhistcon.Rows.Count = 0 Then Exit Sub
        imprimirtodos(0, True)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If dbhistcon.Rows.Count = 0 Then Exit Sub
        Dim fichero As New SaveFileDialog
        fichero.Title = "Exportar Lista de Consignaciones Actuales"
        fichero.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try

            If fichero.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' The footer passed to the export is the tab-joined text of lt1, lto1, lt2 and
                ' lto2.
                If ExportarReporteS(dbhistcon, "Lista de Consignaciones Actuales", fichero.FileName, vbCrLf & " - " & vbTab & lt1.Text & vbTab & lto1.Text & vbTab & lt2.Text & vbTab & lto2.Text, vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡Imposible exportar información!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try
    End Sub
    ''' <summary>
    ''' i selects the report: 0 prints dbhistcon, 1 prints Db1 in detail, and 2 prints the db3 debt
    ''' account. Any other value prints nothing. Each branch builds per-column arrays of equal
    ''' length (c picks grid column indices) plus a footer row P for MadeReportPrinted.
    ''' </summary>
    Public Sub imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim c(), u(), ali(), fixi() As Int32
        Dim fail As Boolean = False
        Dim P() As String
        Dim eWi() As Int32
        Dim bimpo As New OpcionPrint
        If i = 0 Then 'reporte General
            c = {0, 1, 2, 3, 4, 5, 6}
            u = {100, 280, 100, 100, 100, 100, 100}
            fixi = {0, 100, 280, 150, 100, 100, 100}
            ali = {0, 0, 1, 0, 0, 0, 0}
            ' CDbl on lto2.Text throws if that label does not hold a number.
            P = {"", lt1.Text & " " & lto1.Text, "", lt2.Text & " " & Format(CDbl(lto2.Text), "#,##0.00"), "", "", ""}
            eWi = {0, 150, 230, 100, 100, 100, 100}
            bimpo.MadeReportPrinted(iNorma, dbhistcon, dbhistcon.RowCount - 1, "Lista de Consignaciones Actuales", "", 7, 8, False, c, u, fixi, ali, P, eWi, 0, False)
        ElseIf i = 1 Then 'reporte detallado
            ' The detailed report includes Db1 columns 18 and 19, not just the first seven.
            c = {0, 1, 2, 3, 4, 5, 6, 18, 19}
            u = {70, 100, 300, 100, 100, 60, 60, 100, 100}
            fixi = {0, 70, 100, 300, 100, 100, 60, 60, 100}
            ali = {0, 0, 0, 1, 1, 0, 0, 0, 0}
            P = {"Articulos " & lbltotalarticulos.Text, "", "", "", My_Formati(CDbl(lbltotalventa.Text), DecTot, 1), "", "", "", ""}
            eWi = {70, 100, 300, 100, 100, 60, 60, 100, 100}
            bimpo.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, "Consignaciones pendientes de Cliente", lblcliente.Text & " - " & lblrifcliente.Text, 6, 7, False, c, u, fixi, ali, P, eWi, 0, True)
        ElseIf i = 2 Then
            c = {0, 1, 2, 3, 4, 5, 6, 7}
            u = {70, 90, 200, 100, 100, 100, 50, 200}
            fixi = {0, 70, 90, 200, 100, 100, 110, 50}
            ali = {0, 0, 0, 1, 1, 1, 0, 0}
            ' The footer reuses Label3 and Label7, which SumaDeudaPersonal set, so it reflects the
            ' last recalculation.
            P = {"", Label9.Text & " " & Label3.Text, "", Label10.Text & " " & My_Formati(CDbl(Label7.Text), DecTot, 1), "", "", "", ""}
            eWi = {70, 90, 200, 100, 100, 100, 100, 200}
            bimpo.MadeReportPrinted(iNorma, db3, db3.RowCount - 1, "Mi cuenta de Consignaciones", lblclientesoy.Text & " - " & txtlink.Text, 6, 8, False, c, u, fixi, ali, P, eWi, 0, False)
        End If

    End Sub
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        If db3.Rows.Count = 0 Then Exit Sub
        imprimirtodos(2, True)
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If db3.Rows.Count = 0 Then Exit Sub
        Dim fichero As New SaveFileDialog
        fichero.Title = "Exportar mi cuenta de Consignaciones"
        fichero.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try

            If fichero.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                ' The footer uses the same lt1, lto1, lt2 and lto2 labels as the consignment-list
                ' export, not the db3 totals.
                If ExportarReporteS(db3, "Mis Consignaciones Actuales " & lblclientesoy.Text, fichero.FileName, vbCrLf & " - " & vbTab & lt1.Text & vbTab & lto1.Text & vbTab & lt2.Text & vbTab & lto2.Text, vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡Imposible exportar información!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try
    End Sub
    Private Sub Txtlink_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlink.GotFocus
        If txtlink.Text = "" Then Exit Sub
        ' Selecting the whole text lets the next customer key replace the previous one as it is
        ' typed.
        txtlink.SelectionStart = 0
        txtlink.SelectionLength = Len(txtlink.Text)
    End Sub


    Private Sub CambiarAPrecio1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarAPrecio1ToolStripMenuItem.Click
        ' Each price menu item passes its price level 1 to 5 to CambiarPreciosaOtro; the "same
        ' price" item passes 0.
        CambiarPreciosaOtro(1)
    End Sub

    Private Sub CambiarAPrecio2ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarAPrecio2ToolStripMenuItem.Click
        CambiarPreciosaOtro(2)
    End Sub

    Private Sub CambiarAPrecio3ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarAPrecio3ToolStripMenuItem.Click
        CambiarPreciosaOtro(3)
    End Sub

    Private Sub CambiarAPrecio4ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CambiarAPrecio4ToolStripMenuItem.Click
        CambiarPreciosaOtro(4)
    End Sub
    Private Sub Precio5ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Precio5ToolStripMenuItem.Click
        CambiarPreciosaOtro(5)
    End Sub

    Private Sub SoloActualizarEnSuMismoPrecioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoloActualizarEnSuMismoPrecioToolStripMenuItem.Click
        CambiarPreciosaOtro(0)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' lbltipos keeps the chosen filter text, and TlKillConsigna later reuses it to refresh the
        ' list with the same filter.
        lbltipos.Text = "AÑO ANTERIOR"
        ListarConsignaciones(lbltipos.Text)
    End Sub

    Private Sub HoyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HoyToolStripMenuItem.Click
        lbltipos.Text = "hOY"
        ListarConsignaciones(lbltipos.Text)
    End Sub

    ''' <summary>
    ''' Needs a non-zero consignment id, a Yes answer and a True HrespA after Seguro. Each Db1 item
    ''' is then returned through DevolverArticulo. Failures are collected in DbError; successes are
    ''' recorded and appended to the ccpe file as "Devuelto"/"Eliminado", so ListarDeudas still
    ''' lists them.
    ''' </summary>
    Private Sub TlKillConsigna_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlKillConsigna.Click
        If Val(lblidcuenta.Text) = 0 Then
            MsgBox("No hay un numero de Consignación válida para eliminar", MsgBoxStyle.Critical + vbOKOnly, "Consignación no existente")
            Exit Sub
        End If
        Dim resp As Short
        resp = MsgBox("¿Desea eliminar esta consignación y devolver todos los Productos al Inventario?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Consignación y devolver productos")
        If resp = vbNo Then Exit Sub
        Seguro(100, "Eliminar Consignación a " & lblrifcliente.Text & " " & lblcliente.Text)
        If HrespA = False Then Exit Sub
        Dim i As Int32
        Dim erroroen As Int32 = 0
        DbError.Rows.Clear()
        For i = 0 To Db1.Rows.Count - 1
            If DevolverArticulo(Val(Db1(13, i).Value), Db1(1, i).Value, Db1(0, i).Value, Val(Db1(15, i).Value), Db1(18, i).Value, Db1(19, i).Value, Val(Db1(20, i).Value), Val(Db1(21, i).Value), Trim(Db1(10, i).Value), Db1(23, i).Value) = False Then
                erroroen += 1
                IncluirItemError(i)
            Else
                InforMarDevolucionesFromVentas(Db1, i, Val(lblpedidoid.Text), Val(lblidcliente.Text), 0)
                ' The line is written in db3's column order, with nine tab-separated fields that
                ' CargarArchivitoAqui reads back.
                GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\ccpe" & Val(lblpedidoid.Text) & ".dat", Main.LblFecaja.Text & vbTab & Db1(1, i).Value & vbTab & Db1(2, i).Value & vbTab & Db1(0, i).Value & vbTab & Db1(3, i).Value & vbTab & Db1(4, i).Value & vbTab & "Devuelto" & vbTab & "Eliminado" & vbTab & Db1(5, i).Value)
            End If
        Next
        Dim t1 As Double
        ' The total is captured before Db1 is cleared, so it can be compared with the total read
        ' after AutosumaFac.
        t1 = lbltotalventa.Text
        Db1.Rows.Clear()
        ' Every pedidos line of the order is deleted, even when some returns failed. Failed items
        ' are written back by GuardaAquiProductos below.
        CrearVarios("delete from pedidos where jid=" & Val(lblpedidoid.Text), 0)
        Dim FueBorrado As Boolean
        FueBorrado = False
        ' FueBorrado becomes True only when some items failed. In that case the consignment header
        ' is kept, and the failed items are reloaded into Db1.
        If erroroen > 0 Then
            MsgBox("Existen errores en la devolución de los items, se ajustará el listado", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Errores " & erroroen)
            RecargarItemsError()
            FueBorrado = True
            GuardaAquiProductos(Db1, Val(lblpedidoid.Text))
        End If
        AutosumaFac()
        Dim t2, t3 As Double
        t2 = lbltotalventa.Text
        ' Example: if lbltotalventa reads 500 before and 120 after, t3 is 380, and the customer's
        ' ctotconsigna drops by 380.
        t3 = My_Formati(t1 - t2, DecTot, 0)
        ' Replace swaps a comma decimal separator for a dot so the number is valid inside the SQL
        ' text.
        CrearVarios("Update clientes Set ctotconsigna=ctotconsigna-" & Replace(t3, ",", ".") & ",clastconsigna='" & Main.LblFecaja.Text & "' where cid=" & Val(lblidcliente.Text) & ";", 0)
        ' The header is deleted, the form reset, the editing buttons disabled and the list
        ' refreshed only when every item was returned.
        If FueBorrado = False Then
            CrearVarios("delete from listaConsignaciones where c_id=" & Val(lblidcuenta.Text) & ";", 0)
            local_clear()
            tlquita1.Enabled = False
            tlquitatodo.Enabled = False
            tladd.Enabled = False
            tledit.Enabled = False
            tlupdate.Enabled = False
            tlnewprod.Enabled = False
            TlKillConsigna.Enabled = False
            ListarConsignaciones(lbltipos.Text)
            tab2.SelectTab(0)
        End If
    End Sub
    ''' <summary>
    ''' Copies one Db1 row as strings into DbError, which is expected to share Db1's column order.
    ''' The array has one spare slot because VB sizes arrays by upper bound.
    ''' </summary>
    Public Sub IncluirItemError(ByVal inil As Int32)
        Dim iasp(Db1.ColumnCount) As String
        Dim j As Short
        For j = 0 To Db1.ColumnCount - 1
            iasp(j) = Db1(j, inil).Value
        Next
        DbError.Rows.Add(iasp)
    End Sub
    ''' <summary>
    ''' Moves every DbError row back into Db1 and then empties DbError. One array is reused for all
    ''' rows, with each value overwritten per row.
    ''' </summary>
    Public Sub RecargarItemsError()
        Dim iasp(Db1.ColumnCount) As String
        Dim j As Short
        Dim i As Int32
        For i = 0 To DbError.RowCount - 1
            For j = 0 To DbError.ColumnCount - 1
                iasp(j) = DbError(j, i).Value
            Next
            Db1.Rows.Add(iasp)
        Next
        DbError.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Works only while lblcambiar shows edit mode. N1 = 1 updates the possible-order grid db2;
    ''' otherwise it updates Db1. An empty target grid exits silently, and a No answer to the
    ''' confirmation changes nothing.
    ''' </summary>
    Public Sub CambiarPreciosaOtro(ByVal Nprecio As Int32)
        If lblcambiar.Text <> "En Edición" Then
            MsgBox("Para cambiar o ajustar precios debe estar en modo de Edición!", MsgBoxStyle.Exclamation, "Modo incorrecto para cambiar precios")
            Exit Sub
        End If
        If N1 = 1 Then
            If db2.Rows.Count = 0 Then Exit Sub
            MsgBox("Los productos en Pedido que esten en precio de Empaque (precio 5) No se podrán cambiar a otro precio diferente, solo se actualizarán de acuerdo al precio de inventario", MsgBoxStyle.Information, "Advertencia por precio de empaque")
            Dim i As Short             'do you want to update price of elements in list-prev?.
            i = MsgBox("¿Desea Actualizar los precios de los productos listados en el Posible Pedido?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar Actualización de Precios en posible pedido")
            If i = vbNo Then Exit Sub
            ActualizarPricesIn(db2, Nprecio)
        Else
            If Db1.RowCount = 0 Then Exit Sub
            MsgBox("Los productos en Listado que esten en precio de Empaque (precio 5) No se podrán cambiar a otro precio diferente, solo se actualizarán de acuerdo al precio de inventario", MsgBoxStyle.Information, "Advertencia por precio de empaque")
            Dim i As Short             'do you want to update price of elements in list-prev?.
            i = MsgBox("¿Desea Actualizar los precios de los productos listados en Consignación sin procesar?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Confirmar Actualización de Precios en listado")
            If i = vbNo Then Exit Sub
            ActualizarPricesIn(Db1, Nprecio)
        End If

    End Sub
    Private Sub Txtlink_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlink.KeyPress
        ' Enter loads the debt view for the typed key. Any failure, including a found consignment
        ' whose lines could not be loaded, shows "Cliente No Encontrado" and clears the input.
        If e.KeyChar = Chr(13) Then
            If txtlink.Text = "" Then Exit Sub
            If ListarDeudas(txtlink.Text) = False Then
                lblclientesoy.Text = "Cliente No Encontrado"
                txtlink.Text = ""
            End If
        End If
    End Sub

End Class
