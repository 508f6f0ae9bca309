' Shows a product's stock history in the dbhistoric grid, opens the source document of a selected
' row, prints or exports the grid, and launches several inventory reports. History is loaded in
' one of two layouts. GetHist_MoveS appends nine-column movement rows with separate in and out
' quantity/cost pairs and the resulting stock. EntradasSalidasOnly rebuilds a five-column list of
' purchases against sales. Printing and drill-down pick their column positions from
' lblTipoReporte.Text, so that label must match the layout currently loaded. Grid clicks and
' key-ups store the current row in slrow, which Hacer reads on double-click or Enter, and most
' actions do nothing while cmdsalvar is enabled.
Partial Public Class invent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks ReportsAll to build the sold-products data for icode between the two period pickers,
    ''' passing the dates as day/month/year text and Mone as text. On success it shows Lreports
    ''' inside Main and returns True; otherwise it warns and returns False.
    ''' </summary>
    Public Function VerReporteVentasOnly(ByVal icode As String) As Boolean
        Dim MDRp As New ReportsAll
        If MDRp.Inf_ProductoVendidoenRango(datePeriodoDesde.Value.ToString("dd/MM/yyyy"), datePeriodoHasta.Value.ToString("dd/MM/yyyy"), icode, Mone.ToString) = True Then
            Lreports.lbltitulor.Text = lblTipoReporte.Text & " " & icode & " " & txtdescribe.Text
            Lreports.MdiParent = Main
            ' Each report action in this form writes its own number here ("47", "25", "21", "37"),
            ' so this value identifies which report Lreports receives.
            Lreports.Label1.Text = "47" 'ventas al detal
            Lreports.Show()
            Return True
        Else
            MsgBox("¡No se encuentra información en el rango solicitado!", MsgBoxStyle.Exclamation, "Información no disponible")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the grid as five columns, then lists purchases from inproducts (quantity as
    ''' Entrada) together with docventas lines (quantity as Salida) for icode within the period,
    ''' ordered by date. Returns True once filled and False if the query throws. The early exits
    ''' also return the Boolean default False.
    ''' </summary>
    Public Function EntradasSalidasOnly(ByVal icode As String) As Boolean
        dbhistoric.Columns.Clear()
        dbhistoric.Columns.Add(0, "Fecha")
        dbhistoric.Columns.Add(1, "Descripción")
        dbhistoric.Columns.Add(2, "ID")
        dbhistoric.Columns.Add(3, "Entradas")
        dbhistoric.Columns.Add(4, "Salidas")
        dbhistoric.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        dbhistoric.Columns.Item(0).Width = 80
        dbhistoric.Columns.Item(1).Width = 200
        dbhistoric.Columns.Item(2).Width = 100
        ' Rows are cleared and the print/export buttons disabled before any early exit, so an old
        ' history never stays visible; nothing in this method enables those buttons again.
        dbhistoric.Rows.Clear()
        tlprt1.Enabled = False
        tlexport.Enabled = False
        If txtcode.Text = "" Then Exit Function
        ' An enabled save button means the product is being edited, so no history is loaded until
        ' the edit ends.
        If cmdsalvar.Enabled = True Then Exit Function
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The code travels as the @icode parameter, while the period bounds are inserted as date
        ' text. The second SELECT takes the first one's aliases because UNION names columns from
        ' its first branch; that is why the loop reads Fecha, Detalle, Entrada, Salida and Pedido
        ' for both kinds of row. ORDER BY applies to the combined result.
        MyCommand.CommandText = "SELECT icode AS Codigo,idate AS Fecha,idescribe AS Detalle,iqty AS Entrada,0 AS Salida,idoc_pedido AS Pedido,'Compra' AS Tipo FROM inproducts
WHERE icode = @icode AND idate BETWEEN '" & datePeriodoDesde.Value.ToString("yyyy-MM-dd") & "' and '" & datePeriodoHasta.Value.ToString("yyyy-MM/dd") & "' UNION ALL
SELECT dv_code,dv_dateseals,dv_freenow,0,dv_qty,dv_idpedido,'Salida' FROM docventas WHERE dv_code = @icode AND dv_dateseals BETWEEN '" & datePeriodoDesde.Value.ToString("yyyy/MM/dd") & "' and '" & datePeriodoHasta.Value.ToString("yyyy/MM/dd") & "' ORDER BY Fecha ASC;"
        ' MyCommand is shared with other queries, so parameters left from an earlier call must be
        ' dropped before @icode is added.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@icode", icode)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim c As Integer = 0
            If MyData.Rows.Count > 0 Then
                Dim K As Integer
                For K = 0 To MyData.Rows.Count - 1
                    Dim myrowa(8) As String
                    myrowa(0) = FechaFormatedCustomFromYMD((MyData.Rows.Item(K).Item("Fecha")).ToString)
                    myrowa(1) = (MyData.Rows.Item(K).Item("Detalle")).ToString
                    Dim ENtrada, Salida As Double
                    ENtrada = CDbl((MyData.Rows.Item(K).Item("Entrada")).ToString)
                    Salida = CDbl((MyData.Rows.Item(K).Item("Salida")).ToString)
                    ' For sales rows Detalle carries dv_freenow. "0" is relabelled as an invoice
                    ' sale. "1" is shown as a credit-note return and its quantity moves from
                    ' Salida to Entrada. For example, a "1" row with dv_qty 3 shows Entradas 3 and
                    ' Salidas 0. Purchase descriptions pass through unchanged.
                    If myrowa(1) = "0" Then
                        myrowa(1) = "Venta Documento FCT"
                    ElseIf myrowa(1) = "1" Then
                        myrowa(1) = "Devolución NCD"
                        ENtrada = Salida
                        Salida = 0
                    End If
                    ' Val turns the order number into a number that is stored back as text;
                    ' non-numeric text becomes 0.
                    myrowa(2) = Val((MyData.Rows.Item(K).Item("Pedido")).ToString)
                    ' Both quantities use the decimal count that DevFormatoUnidadINT derives from
                    ' the unit chosen in cmbuni.
                    myrowa(3) = My_Formati(ENtrada, DevFormatoUnidadINT(cmbuni.Text), 1)
                    myrowa(4) = My_Formati(Salida, DevFormatoUnidadINT(cmbuni.Text), 1)
                    dbhistoric.Rows.Add(myrowa)
                Next
            End If
            CN_Close(CoN)
            Return True
        Catch ex As Exception 'error desconocido
            ' Only this exact error text triggers the table repair. The call still returns False,
            ' so the history must be requested again after the repair.
            If ex.Message = "Table 'dordabex_dbase.inproducts' doesn't exist" Then
                ValidateTablas() 'para corregir tablas con inexistencia de campos
            End If
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Appends Moveproducts rows for ncode and the product/service flag without clearing or
    ''' defining columns, so the caller must have set up nine columns first. A zero mlink places
    ''' quantity and cost in columns 3–4 and zeroes 5–6; any other value does the reverse. Column 7
    ''' holds the stock after the move and column 8 the internal document number, which Hacer reads.
    ''' </summary>
    Friend Function GetHist_MoveS(ByVal ncode As String, ProdoServ As Int16, ByVal itipounid As Integer) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        ' Creates the Data\inh folder under the company path when it is missing, before the query
        ' runs.
        If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder & "Data\inh\") = False Then My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Data\inh\")
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' ProdoServ is an Int16, so concatenating it yields plain digits in the SQL text.
        MyCommand.CommandText = "select * FROM Moveproducts where mcode=@ncode and mprser=" & ProdoServ & ";"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@ncode", ncode)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            Dim c As Integer = 0
            Dim K As Integer
            If MyData.Rows.Count > 0 Then
                ' A single array serves all rows; every slot from 0 to 8 is reassigned on each
                ' pass, so no value carries over from the previous row.
                Dim myrowa(8) As String
                For K = 0 To MyData.Rows.Count - 1
                    myrowa(0) = FechaFormatedCustomFromYMD((MyData.Rows.Item(K).Item("mdate")).ToString)
                    myrowa(1) = (MyData.Rows.Item(K).Item("mdoc")).ToString
                    myrowa(2) = (MyData.Rows.Item(K).Item("mdescribe")).ToString
                    ' Example: mlink 0, mcantidad 5, mcosto 10 gives columns 3–4 as 5 and 10 and
                    ' columns 5–6 as zero. With a nonzero mlink, 5 and 10 land in columns 5–6.
                    ' Quantities use the itipounid decimals and costs use DecTot.
                    If Val((MyData.Rows.Item(K).Item("mlink")).ToString) = 0 Then
                        myrowa(3) = My_Formati(Reemplazardecimales((MyData.Rows.Item(K).Item("mcantidad")).ToString), itipounid, 1)
                        myrowa(4) = My_Formati(Reemplazardecimales((MyData.Rows.Item(K).Item("mcosto")).ToString), DecTot, 1)
                        myrowa(5) = "0"
                        myrowa(6) = My_Formati(0, DecTot, 1)
                    Else
                        myrowa(3) = "0"
                        myrowa(4) = My_Formati(0, DecTot, 1)
                        myrowa(5) = My_Formati(Reemplazardecimales((MyData.Rows.Item(K).Item("mcantidad")).ToString), itipounid, 1)
                        myrowa(6) = My_Formati(Reemplazardecimales((MyData.Rows.Item(K).Item("mcosto")).ToString), DecTot, 1)
                    End If
                    myrowa(7) = My_Formati(Reemplazardecimales((MyData.Rows.Item(K).Item("mexistefinal")).ToString), itipounid, 1)
                    myrowa(8) = Val((MyData.Rows.Item(K).Item("mdocinternal")).ToString)
                    dbhistoric.Rows.Add(myrowa)
                Next
            End If
            CN_Close(CoN)
            Return True
        Catch ex As Exception 'error desconocido
            CN_Close(CoN)
        End Try
    End Function


    ''' <summary>
    ''' Writes the grid under a title made of report type, code and description. The separator
    ''' passed is always a tab, whichever filter is chosen. Any exception is swallowed without a
    ''' message.
    ''' </summary>
    Private Sub Tlexport_Click(sender As System.Object, e As System.EventArgs) Handles tlexport.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Dim ExportDTGV As New SaveFileDialog
        ExportDTGV.Title = "Exportar " & lblTipoReporte.Text & " " & txtcode.Text & " - " & txtdescribe.Text
        ExportDTGV.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If ExportDTGV.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(dbhistoric, lblTipoReporte.Text & " " & txtcode.Text & " - " & txtdescribe.Text, ExportDTGV.FileName, "", Chr(9), False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Chooses per-column arrays by report type and hands them with the grid to
    ''' OpcionPrint.MadeReportPrinted. "Info Ventas" and "Movimientos" share an eight-entry layout,
    ''' and "Entradas y Salidas" uses five entries. Any other label returns False without printing.
    ''' tipodata marks column 3 onward with 1, the same columns that hold numbers. The last row
    ''' index passed is RowCount − 1.
    ''' </summary>
    Friend Function PulsaBotonTlprt1(ByVal PrintLine As String, ByVal norma As Boolean)
        Dim Anchos(), acomul(), Alineado(), tipodata() As Integer, _totales As Boolean
        _totales = False
        Dim PrnRp As New OpcionPrint
        Select Case PrintLine
            Case "Info Ventas", "Movimientos"
                Anchos = {0, 1, 2, 3, 4, 5, 6, 7}
                acomul = {60, 60, 150, 80, 100, 80, 100, 80}
                ' Each Alineado entry equals the previous column's acomul value, with 0 for the
                ' first column: 0, 60, 60, 150, 80, 100, 80, 100.
                Alineado = {0, 60, 60, 150, 80, 100, 80, 100}
                tipodata = {0, 0, 0, 1, 1, 1, 1, 1}
                Dim cars() As String = {"", "", "", "", "", "", "", ""}
                Dim wdt() As Integer = {0, 60, 60, 80, 80, 80, 50, 50}
                Return PrnRp.MadeReportPrinted(norma, dbhistoric, dbhistoric.RowCount - 1, txtcode.Text & " - " & txtdescribe.Text, lblTipoReporte.Text, 6, 7, _totales, Anchos, acomul, Alineado, tipodata, cars, wdt, 0, False)
            Case "Entradas y Salidas"
                Anchos = {0, 1, 2, 3, 4}
                acomul = {100, 200, 100, 100, 100}
                Alineado = {0, 100, 200, 100, 100}
                tipodata = {0, 0, 0, 1, 1}
                Dim cars() As String = {"", "", "", "", ""}
                Dim wdt() As Integer = {0, 60, 60, 80, 80}
                Return PrnRp.MadeReportPrinted(norma, dbhistoric, dbhistoric.RowCount - 1, txtcode.Text & " - " & txtdescribe.Text, lblTipoReporte.Text, 6, 7, _totales, Anchos, acomul, Alineado, tipodata, cars, wdt, 0, False)
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Printing needs a loaded product code and always passes True for norma.
    ''' </summary>
    Private Sub Tlprt1_Click(sender As System.Object, e As System.EventArgs) Handles tlprt1.Click
        If txtcode.Text = "" Then Exit Sub
        PulsaBotonTlprt1(lblTipoReporte.Text, True)
    End Sub

    ''' <summary>
    ''' Resets the report type to Movimientos and sets both pickers to the date in Main.LblFecaja,
    ''' giving a one-day range; that label text must convert to a date.
    ''' </summary>
    Public Sub InicializarReporteBusqueda()
        lblTipoReporte.Text = "Movimientos"
        datePeriodoDesde.Value = Main.LblFecaja.Text
        datePeriodoHasta.Value = Main.LblFecaja.Text
    End Sub

    ''' <summary>
    ''' Opens the document behind row slrow. It does nothing during editing or on an empty grid. The
    ''' "Entradas y Salidas" layout has no columns 5 and 8, so it always ends at the final message.
    ''' The movement kind is the first five letters of the description in column 2.
    ''' </summary>
    Private Sub Hacer()
        If cmdsalvar.Enabled = True Then Exit Sub
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Dim sIsDocFocus As Boolean = False
        If lblTipoReporte.Text <> "Entradas y Salidas" Then
            Dim wTipoDe As String = Microsoft.VisualBasic.Left(dbhistoric.Item(2, slrow).Value, 5)
            ' A positive column 5 (outgoing) allows VENTA, AUTOC and TRASL. Otherwise a positive
            ' column 3 (incoming) allows COMPR. CDbl reads the formatted cell text.
            If CDbl(dbhistoric.Item(5, slrow).Value) > 0 Then
                Select Case wTipoDe.ToUpper
                    Case "VENTA"
                        If FormIsOpenYet("emisiones") = True Then
                            MsgBox("¡El Módulo para mostrar el documento ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
                            Exit Sub
                        End If
                        Dim MyType As String = "FCT"
                        Dim DocFocus As Integer
                        ' DocFocus stays 0 when column 8 is empty or zero. A positive internal
                        ' number opens the document with Edit set to False.
                        If Val(dbhistoric.Item(8, slrow).Value) > 0 Then
                            DocFocus = Val(dbhistoric.Item(8, slrow).Value)
                        End If
                        Dim Edit = True
                        If DocFocus > 0 Then Edit = False
                        ' Looks the document up as FCT first and retries as NTE if that fails.
                        ' Emisiones opens modally only when one lookup succeeds.
                        sIsDocFocus = MostrarMyDocumento(DocFocus, dbhistoric.Item(1, slrow).Value, MyType, dbhistoric.Item(0, slrow).Value, Edit, 0)
                        If sIsDocFocus = False Then
                            MyType = "NTE"
                            sIsDocFocus = MostrarMyDocumento(DocFocus, dbhistoric.Item(1, slrow).Value, MyType, dbhistoric.Item(0, slrow).Value, Edit, 0)
                        End If
                        If sIsDocFocus = True Then
                            sIsDocFocus = True
                            Emisiones.ShowDialog()
                        End If
                    Case "AUTOC"
                        ' A blank document number in column 1 leaves sIsDocFocus False, which
                        ' leads to the final message. Otherwise the number reaches the dialog
                        ' through Tag.
                        If dbhistoric.Item(1, slrow).Value <> "" Then
                            If FormIsOpenYet("AjustesAll") = True Then
                                MsgBox("¡El Módulo para mostrar los ajustes ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
                                Exit Sub
                            End If
                            sIsDocFocus = True
                            AjustesAll.Tag = dbhistoric.Item(1, slrow).Value
                            AjustesAll.ShowDialog()
                        End If
                    Case "TRASL"
                        If dbhistoric.Item(1, slrow).Value <> "" Then
                            If FormIsOpenYet("Traslados") = True Then
                                MsgBox("¡El Módulo para mostrar los traslados ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
                                Exit Sub
                            End If
                            sIsDocFocus = True
                            Traslados.Tag = dbhistoric.Item(1, slrow).Value
                            Traslados.ShowDialog()
                        End If
                End Select
            Else
                If CDbl(dbhistoric.Item(3, slrow).Value) > 0 Then
                    Select Case wTipoDe.ToUpper
                        Case "COMPR"
                            If FormIsOpenYet("compraspro") = True Then
                                MsgBox("¡El Módulo de Compras ya está abierto!", MsgBoxStyle.Exclamation, "Módulo abierto")
                                Exit Sub
                            End If
                            ' The purchase id is resolved from the document, date and description;
                            ' an empty result opens nothing.
                            Dim wTagd As String = ObtenerNumberIDCompra(dbhistoric.Item(1, slrow).Value, dbhistoric.Item(0, slrow).Value, dbhistoric.Item(2, slrow).Value)
                            If wTagd <> "" Then
                                sIsDocFocus = True
                                compraspro.Tag = wTagd
                                compraspro.ShowDialog()
                            End If
                    End Select
                End If
            End If
        End If
        ' Reached whenever no form was opened, including unmatched prefixes and rows with zero in
        ' both quantity columns. The already-open exits above skip this message.
        If sIsDocFocus = False Then MsgBox("¡Documento no disponible o no aplica para el tipo de movimiento!", MsgBoxStyle.Exclamation, "Detalles mas específicos")
    End Sub

    ''' <summary>
    ''' Click and KeyUp keep slrow on the current row so that double-click and Enter act on it.
    ''' </summary>
    Private Sub dbhistoric_Click(sender As Object, e As System.EventArgs) Handles dbhistoric.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        slrow = dbhistoric.CurrentRow.Index
    End Sub

    Private Sub dbhistoric_DoubleClick(sender As Object, e As System.EventArgs) Handles dbhistoric.DoubleClick
        Hacer()
    End Sub

    Private Sub dbhistoric_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles dbhistoric.KeyPress
        If e.KeyChar = Chr(13) Then Hacer()
    End Sub

    Private Sub dbhistoric_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles dbhistoric.KeyUp
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        slrow = dbhistoric.CurrentRow.Index
    End Sub


    ''' <summary>
    ''' Requires no edit in progress, a passing Legaliza, and permission 36 through Seguro, which
    ''' sets HrespA; Accmore then opens inside Main.
    ''' </summary>
    Private Sub AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AccionesSimultaneasSobreVariosProductosClasificadosToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Legaliza() = False Then Exit Sub
        Seguro(36, "Edición avanzada de productos")
        If HrespA = False Then Exit Sub
        Accmore.MdiParent = Main
        Accmore.Show()
    End Sub

    Private Sub PictureBox3_MouseHover(sender As Object, e As System.EventArgs) Handles PictureBox3.MouseHover
        Dim Mens As String = "Puede usarse como código de clasificiación de producto"
        tpl1.SetToolTip(PictureBox3, Mens)
        tpl1.ToolTipTitle = "Clasificación de Producto"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    ''' <summary>
    ''' Runs only when the checkbox has focus, so changes made from code while another control has
    ''' focus do not call cambestFcehavence.
    ''' </summary>
    Private Sub chkvencimeinto_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkvencimeinto.CheckedChanged
        If chkvencimeinto.Focused = False Then Exit Sub
        cambestFcehavence()
    End Sub

    Private Sub RecopilarListadoDeProductosConTallasYColoresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecopilarListadoDeProductosConTallasYColoresToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim MDRp As New ReportsAll
        If MDRp.Rep_TallasyColores_List(0) = True Then
            Lreports.lbltitulor.Text = "Listado de Productos con tallas y colores"
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "25" 'tallas colores
            Lreports.Show()
        Else
            MsgBox("¡No existen Tallas y colores vinculados en el inventario Actual!", MsgBoxStyle.Exclamation, "No hay Tallas o colores Registrados")
        End If
    End Sub

    Private Sub PrepararInformeDeAuditoríaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrepararInformeDeAuditoríaToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim MDRp As New ReportsAll
        If MDRp.Rep_Product_AuditoriaEXT = True Then
            Lreports.lbltitulor.Text = "Reporte de Auditoria de Existencias"
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "21"
            Lreports.Show()
        Else
            MsgBox("¡No Hay acceso al reporte o no existen productos en condición de auditoria!", MsgBoxStyle.Exclamation, "No se puede mostrar el reporte")
        End If
    End Sub


    ''' <summary>
    ''' Without a scale configuration (hCodiBool False) the update dialog is never opened.
    ''' </summary>
    Private Sub ActualizaciónDeProductosEnBalanzasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ActualizaciónDeProductosEnBalanzasToolStripMenuItem.Click
        If hCodiBool = False Then
            MsgBox("¡La configuración Actual de Balanza, No esta establecida!", MsgBoxStyle.Exclamation, "No aplica esta opción")
            Exit Sub
        End If
        BalStreCon.ShowDialog()
    End Sub

    ''' <summary>
    ''' A typed '.' or ',' is first replaced by the character whose code Cambiadecimales returns.
    ''' After that only digits, backspace, Enter and the two separators are kept, and any other key
    ''' is blanked. Enter moves on to txtgrado.
    ''' </summary>
    Private Sub Txtlitros_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtlitros.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then txtgrado.Focus()
    End Sub

    ''' <summary>
    ''' Lists all composite products; it shares report number "37" with the per-product list below.
    ''' </summary>
    Private Sub mnulisprodcomp_Click(sender As Object, e As System.EventArgs) Handles mnulisprodcomp.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        Dim MDRp As New ReportsAll
        If MDRp.Rep_ProdCompuestos_List() = True Then
            Lreports.lbltitulor.Text = "Listado de Productos Compuestos y su contenido"
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "37"
            Lreports.Show()
        Else
            MsgBox("¡No existen Productos Compuestos  en el inventario Actual!", MsgBoxStyle.Exclamation, "No hay Productos Compuestos Registrados")
        End If
    End Sub

    Private Sub VerEsteProductoEnTodosLosCompuestosToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles VerEsteProductoEnTodosLosCompuestosToolStripMenuItem.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        Dim MDRp As New ReportsAll
        If MDRp.Rep_ProdCompuestos_ListVinculTo(txtcode.Text) = True Then
            ' The description is cut to its first 20 characters in the title.
            Lreports.lbltitulor.Text = "Productos Compuestos vinculados a " & txtcode.Text & " " & Microsoft.VisualBasic.Left(txtdescribe.Text, 20)
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "37"
            Lreports.Show()
        Else
            MsgBox("¡No existen Productos Compuestos vinculados a este producto!", MsgBoxStyle.Exclamation, "No hay Productos Compuestos vinculados")
        End If
    End Sub

    ''' <summary>
    ''' Accepts whole numbers only; Enter continues the entry order litros → grado → especie.
    ''' </summary>
    Private Sub Txtgrado_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtgrado.KeyPress
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then txtespecie.Focus()
    End Sub

    Private Sub Txtespecie_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtespecie.KeyPress
    End Sub

    ''' <summary>
    ''' Shows or hides the three text boxes and their four labels together.
    ''' </summary>
    Public Sub DesbloqLiquours(ByVal truep As Boolean)
        Label93.Visible = truep
        Label125.Visible = truep
        Label126.Visible = truep
        Label127.Visible = truep
        txtgrado.Visible = truep
        txtlitros.Visible = truep
        txtespecie.Visible = truep
    End Sub

    ''' <summary>
    ''' Prepares PseudoInvent with the current code, description and 0, then shows it modally.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton4.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If txtcode.Text = "" Then Exit Sub
        PseudoInvent.PrepareEntornoDatos(txtcode.Text, txtdescribe.Text, 0)
        PseudoInvent.ShowDialog()
    End Sub
End Class
