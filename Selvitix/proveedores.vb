Partial Public Class proveedor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' PrintPage handler that draws one page of the db1 grid per call. ItemsImpresos is kept
    ''' outside the method, so each call starts from the row where the previous page stopped. The
    ''' handler asks for another call by setting HasMorePages to True, and it sets ItemsImpresos
    ''' back to 0 after the last row so the next print job starts again at row 0.
    ''' </summary>
    Private Sub Reportesimple(ByVal sender As Object, ByVal ev As Drawing.Printing.PrintPageEventArgs)
        'obteniendo las fuente que será usada en la impresion  
        Dim Font10b As New Font("Arial", 12, FontStyle.Bold)
        Dim Font7b As New Font("Arial", 8, FontStyle.Bold)
        'obteniendo posicion y margenes de inicio para imprimir el texto   
        Dim posY As Single = ev.MarginBounds.Top - 70
        Dim margenIzquierdo As Single = ev.MarginBounds.Left - 70

        Dim formatoderecha As New StringFormat  'creando formato de alineacion  hacia la derecha de las columnas de la data  
        Dim formatocentro As New StringFormat(StringFormatFlags.NoClip)

        formatocentro.Alignment = StringAlignment.Center
        formatoderecha.Alignment = StringAlignment.Far

        Dim Rep As New Facturacion
        ' TituloReportes draws the report header and returns the next free vertical position, so
        ' everything below continues from its result.
        posY = Rep.TituloReportes(ev, posY, margenIzquierdo, 0, 0, 0, 1, 1)
        ' The rectangle is 160 units wider than the margin box, and the title is centred inside it
        ' rather than inside the margin width.
        Dim Rec As New Rectangle(margenIzquierdo, posY, ev.MarginBounds.Width + 160, 20)
        ev.Graphics.DrawString("Listado general de Distribuidores", Font10b, Brushes.Blue, Rec, formatocentro)

        posY += Font10b.GetHeight(ev.Graphics) + 10  'incrementando el alto de la fuente para imprimir texto  
        ' The x positions used here are the same ones used for each data row below, so header and
        ' values line up in fixed columns.
        ev.Graphics.DrawString("ID", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 20, posY)
        ev.Graphics.DrawString("Proveedor", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 70, posY)
        ' The third heading is the text of IDpais rather than a literal. The same label appears in
        ' the duplicate-RIF message when saving, matching grid column 2.
        ev.Graphics.DrawString(IDpais.ToString, New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 310, posY)
        ev.Graphics.DrawString("Telefono", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 400, posY)
        ev.Graphics.DrawString("Correo", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 530, posY)
        ev.Graphics.DrawString("Dirección", New Font("Arial", 7, FontStyle.Bold), Brushes.Black, 700, posY)
        posY += 15
        Dim Font6r As New Font("Arial", 6, FontStyle.Regular)
        Dim Font7r As New Font("Arial", 7, FontStyle.Regular)
        ' This is a bottom-tested loop, so one row is always drawn before the margin and row-count
        ' test. Each value is cut with Left to a fixed character count so it stays short of the
        ' next column's x position. Grid column 6 is printed under Correo and column 4 under
        ' Dirección.
        Do
            'imprimiendo un productos de la grilla  
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(0, ItemsImpresos).Value, 12), Font6r, Brushes.Black, 20, posY)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(1, ItemsImpresos).Value, 50), Font6r, Brushes.Black, 70, posY)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(2, ItemsImpresos).Value, 15), Font7r, Brushes.Black, 310, posY)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(3, ItemsImpresos).Value, 22), Font6r, Brushes.Black, 400, posY)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(6, ItemsImpresos).Value, 30), Font6r, Brushes.Black, 530, posY)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left(db1.Item(4, ItemsImpresos).Value, 120), Font6r, Brushes.Black, 700, posY)
            ItemsImpresos += 1
            ' Rows advance by the height of the 8-point bold font even though the values are drawn
            ' in 6- or 7-point type.
            posY += Font7b.GetHeight(ev.Graphics)
            'si supera el margen inferior, no se dibuja mas nada  
        Loop While (posY < ev.MarginBounds.Bottom) AndAlso ItemsImpresos <= maximoTotal
        Font7r.Dispose()
        ' ItemsImpresos exceeds maximoTotal only once the final row has been drawn, which makes
        ' this page the last one. Otherwise the bottom margin stopped the loop and more rows
        ' remain.
        If ItemsImpresos > maximoTotal Then
            posY += Font7b.GetHeight(ev.Graphics)
            ' The footer is placed at a fixed 20 units below the bottom margin, not at posY, so it
            ' sits at the same height on every page.
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", Font6r, Brushes.Black, margenIzquierdo, ev.MarginBounds.Bottom + 20)
            ItemsImpresos = 0
            ev.HasMorePages = False
        Else
            posY += Font7b.GetHeight(ev.Graphics)
            ev.Graphics.DrawString("Continua en la siguiente pagina ... ", Font7b, Brushes.Black, margenIzquierdo, posY)
            posY += Font7b.GetHeight(ev.Graphics)    'calculando el tamaño vertical de la hoja de impresion  
            ev.Graphics.DrawString("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example", Font6r, Brushes.Black, margenIzquierdo, ev.MarginBounds.Bottom + 20)
            ' page1 is advanced only when another page follows.
            page1 += 1
            'porque le debera el cambio de pagina, hay mas paginas para imprimir    
            ev.HasMorePages = True
        End If
        Font6r.Dispose()
    End Sub

    ''' <summary>
    ''' Does nothing while TlSave is enabled (a create or edit is open) or when no provider is
    ''' loaded, since Val of an empty or non-numeric label gives 0.
    ''' </summary>
    Private Sub ProveedorActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProveedorActualToolStripMenuItem.Click
        If TlSave.Enabled = True Then Exit Sub
        If Val(lblIdProveedor.Text) = 0 Then Exit Sub
        ImprimirRsimple(1)
    End Sub

    ''' <summary>
    ''' Builds parallel per-column arrays for one grid layout and passes them with the grid and its
    ''' last row index to MadeReportPrinted. i = 0 is the provider list, 1 documents payable, 2 the
    ''' payment history and 4 retentions; any other value prints nothing. nArrTit supplies the
    ''' totals line, with the total texts taken from labels already shown on the form.
    ''' </summary>
    Public Sub imprimirtodos(ByVal i As Int16, ByVal iNorma As Boolean) 'int16 y onlynorma
        Dim narr As Integer(), nlng As Integer(), nsng As Integer(), nsng2 As Integer(), lbextcop As Boolean = False
        Dim nArrTit As String(), nArrNum As Integer(), Repor As New OpcionPrint
        If i = 0 Then
            ' The provider layout lists grid column 6 before 5 and 4, so the printed column order
            ' differs from the grid order.
            narr = New Integer() {0, 1, 2, 3, 6, 5, 4}      'cols
            nlng = New Integer() {60, 200, 100, 100, 100, 100, 350}        'colwidth
            nsng = New Integer() {0, 60, 200, 70, 100, 100, 120}                         'coldisplay
            nsng2 = New Integer() {0, 0, 0, 0, 0, 1, 0}                           'coltipo
            nArrTit = {"", "", "", "", "", "", ""}
            nArrNum = New Integer() {60, 200, 100, 100, 100, 100, 140}         'colheader
            Repor.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, "Lista de Proveedores", "", 6, 7, False, narr, nlng, nsng, nsng2, nArrTit, nArrNum, 0, True)
        ElseIf i = 1 Then
            narr = New Integer() {0, 1, 2, 3, 4, 5, 6, 7}      'cols
            nlng = New Integer() {60, 150, 100, 100, 60, 100, 100, 100}        'colwidth
            nsng = New Integer() {0, 60, 150, 100, 100, 60, 100, 100}                         'coldisplay
            nsng2 = New Integer() {0, 0, 0, 0, 0, 1, 1, 1}                           'coltipo
            nArrTit = {"", "Totales", "", "", "", lblDeuda.Text, lblpagadoinf.Text, lblsaldoinf.Text}
            nArrNum = New Integer() {60, 50, 200, 100, 60, 100, 100, 100}         'colheader
            Repor.MadeReportPrinted(iNorma, DbFact, DbFact.RowCount - 1, "Documentos por Pagar", "", 6, 7, False, narr, nlng, nsng, nsng2, nArrTit, nArrNum, 0, False)
        ElseIf i = 2 Then
            narr = New Integer() {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10}      'cols
            nlng = New Integer() {60, 100, 100, 100, 60, 100, 90, 100, 90, 100, 90}        'colwidth
            nsng = New Integer() {0, 60, 100, 100, 100, 60, 100, 90, 100, 90, 100}                         'coldisplay
            nsng2 = New Integer() {0, 0, 0, 0, 0, 1, 1, 1, 1, 1, 1}                           'coltipo
            nArrTit = {"", "Totales", "", "", "", Label30.Text, "", Label27.Text, "", "", ""}
            nArrNum = New Integer() {60, 100, 100, 100, 60, 100, 90, 100, 90, 100, 90}         'colheader
            Repor.MadeReportPrinted(iNorma, dbhistoricpay, dbhistoricpay.RowCount - 1, "Historico de Documentos", LblInforma.Text, 7, 8, False, narr, nlng, nsng, nsng2, nArrTit, nArrNum, 0, True)
        ElseIf i = 4 Then '4
            narr = New Integer() {0, 1, 2, 3, 4, 5, 6, 7}      'cols
            nlng = New Integer() {60, 150, 100, 100, 60, 100, 100, 100}        'colwidth
            nsng = New Integer() {0, 60, 150, 100, 100, 60, 100, 100}                         'coldisplay
            nsng2 = New Integer() {0, 0, 0, 0, 0, 1, 1, 1}                           'coltipo
            nArrTit = {"", "Totales", "", "", "", Label30.Text, Label27.Text, ""}
            nArrNum = New Integer() {60, 50, 200, 100, 60, 100, 100, 100}         'colheader
            Repor.MadeReportPrinted(iNorma, dbhistoric, dbhistoric.RowCount - 1, "Retenciones de " & lblWhat.Text, LblInforma.Text, 7, 8, False, narr, nlng, nsng, nsng2, nArrTit, nArrNum, 0, False)
        End If
    End Sub

    ''' <summary>
    ''' Enter (character 13) runs the search with the typed text and moves focus to the grid only
    ''' when something was found, so the user can keep typing after an empty search.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = Chr(13) Then
            ListaProveedoresR(TextBox1.Text)
            If db1.Rows.Count > 0 Then db1.Focus()
        End If
    End Sub

    Private Sub proveedor_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TextBox1.Focus()
    End Sub

    Private Sub ExportarListadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarListadoToolStripMenuItem.Click
        ' An empty grid exits before the save dialog is shown.
        If db1.Rows.Count = 0 Then Exit Sub
        Dim Exp1 As New SaveFileDialog
        Exp1.Title = "Exportar Listado de Proveedores"
        Exp1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' Exceptions from the dialog are discarded without a message. ExportarReporte handles its
        ' own errors.
        Try
            If Exp1.ShowDialog = Windows.Forms.DialogResult.OK Then ExportarReporte(Exp1.FileName)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the db1 grid to nfile through file number 1. The file starts with the company name,
    ''' the company RIF, blank lines and a title, followed by one header line and then one line per
    ''' grid row. Fields are tab-separated and every line ends with a trailing tab, whichever
    ''' extension was chosen in the dialog.
    ''' </summary>
    Private Sub ExportarReporte(ByVal nfile As String)
        Try
            Dim sB As New System.Text.StringBuilder, row As Integer, col As Integer
            FileOpen(1, nfile, OpenMode.Output)
            PrintLine(1, NombreEmpresa.ToString)
            PrintLine(1, RifEmpresa.ToString)
            ' PrintLine adds its own line end after vbNewLine, so each of these calls produces two
            ' line breaks.
            PrintLine(1, vbNewLine)
            PrintLine(1, "Listado de Proveedores")
            PrintLine(1, vbNewLine)
            sB.Length = 0
            ' The loop stops at Count - 2, so the last grid column is left out of both the header
            ' and the data lines.
            For col = 0 To db1.Columns.Count - 2
                sB.Append(db1.Columns(col).HeaderText & vbTab)
            Next
            PrintLine(1, sB.ToString)
            col = 0
            For row = 0 To db1.Rows.Count - 1
                sB.Length = 0
                For col = 0 To db1.Columns.Count - 2
                    sB.Append(db1.Item(col, row).Value & vbTab)
                Next
                PrintLine(1, sB.ToString)
            Next
            FileClose(1)
            MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
        Catch ex As Exception
            ' Errors go to Errores_locales with the VB error number and message. The Finally block
            ' below runs FileClose(1) on every path.
            Errores_locales(Err.Number, ex.Message, "Exportar Listado de Proveedores")
        Finally
            FileClose(1)
        End Try
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ProveedorActualToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        NuevoProveedorToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        EditarDatosToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Reloads the current provider by the id in lblIdProveedor, except while an edit or create is
    ''' pending.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles TlActualizar.Click
        If TlSave.Enabled = True Then Exit Sub
        FindProvee(lblIdProveedor.Text, 0)
    End Sub

    ''' <summary>
    ''' Locks the fields again and sets Pcrea to 0, the value cmdsave_Click treats as creating a new
    ''' provider. Both save and cancel are disabled until a new edit starts.
    ''' </summary>
    Private Sub cmdcancel_Click(sender As Object, e As EventArgs) Handles TlCancel.Click
        BloqCtrl(True)
        Pcrea = 0
        TlSave.Enabled = False
        TlCancel.Enabled = False
    End Sub

    ''' <summary>
    ''' Backslashes are doubled first and single quotes second. For example, O'Neil\A becomes
    ''' O''Neil\\A, giving text that can sit inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As String) As String
        Return Replace(Replace(valor, "\", "\\"), "'", "''")
    End Function

    ''' <summary>
    ''' Validation runs in a fixed order: name, RIF, then both account numbers (only when not empty,
    ''' at least 5 characters). After that the internal code and maximum retention are forced to
    ''' numbers and the address is checked. Only when all of these pass are the fields changed and
    ''' saved.
    ''' </summary>
    Private Sub cmdsave_Click(sender As Object, e As EventArgs) Handles TlSave.Click
        If txtproveedor.Text = "" Then
            MsgBox("¡Debe existir un nombre de Proveedor!", vbExclamation, "Proveedores")
            Exit Sub
        End If
        If txtrif.Text = "" Then
            MsgBox("¡Debe existir un nombre de Proveedor!", vbExclamation, "Proveedores")
        ElseIf txtncuenta1.Text <> Nothing And txtncuenta1.Text.Length < 5 Then
            MsgBox("¡Debe colocar veinte (20) digitos en el numero de cuenta de proveedor!", vbExclamation, "Proveedores")
        ElseIf txtcuenta2.Text <> Nothing And txtcuenta2.Text.Length < 5 Then
            MsgBox("¡Debe colocar veinte (20) digitos en el numero de cuenta de proveedor!", vbExclamation, "Proveedores")
        Else
            ' Writing 0 into these boxes lets the later Val and CDbl calls on them succeed instead
            ' of failing on text.
            If Not IsNumeric(txtinternalcode.Text) Then txtinternalcode.Text = 0
            If Not IsNumeric(txtmaxaretener.Text) Then txtmaxaretener.Text = 0
            If txtdir.Text = "" Then
                MsgBox("¡Falta la dirección del Proveedor!", vbExclamation, "Datos incompletos")
                txtproveedor.Focus()
            Else
                Dim dev As Boolean = False
                BloqCtrl(False)
                ' Apostrophes are replaced by an acute accent in the text boxes themselves, so
                ' both the create and the edit paths save the changed text.
                txtproveedor.Text = Replace(txtproveedor.Text, "'", "´")
                txtdir.Text = Replace(txtdir.Text, "'", "´")
                ' When creating, a RIF already on file blocks the save. The internal code is
                ' checked for duplicates only when it is above 0, so several providers can keep
                ' code 0.
                If Pcrea = 0 Then 'nuevo proveedor
                    If GettyFirstProvee(txtrif.Text, 1) Then ' 1=rif
                        MsgBox("¡El " & IDpais.ToString & " ya existe registrado a un proveedor!", MsgBoxStyle.Exclamation, "Posible duplicación de Datos")
                        Exit Sub
                    End If
                    If Val(txtinternalcode.Text) > 0 Then
                        If GettyFirstProvee(txtinternalcode.Text, 2) Then '2=codeinterno
                            MsgBox("¡El Código Interno ya existe registrado a un proveedor!", MsgBoxStyle.Exclamation, "Posible duplicación de Datos")
                            Exit Sub
                        End If
                    End If
                    ' RIF and name are stored upper case and the web address lower case. The
                    ' maximum retention is formatted by PrepararMontosDBLparaDB, and the date
                    ' comes from Main.LblFecaja.
                    If CrearProveedorNuevo(0, txtrif.Text.ToUpper, txtproveedor.Text.ToUpper, txtobserva.Text, txtdir.Text, txttel.Text, txtcorreo.Text, txtotros.Text, txtvendedor.Text, txtweb.Text.ToLower, txtncuenta1.Text, txtcuenta2.Text, _
                             txtbanco1.Text, txtbanco2.Text, txtimport.Text, "", Val(txtinternalcode.Text), PrepararMontosDBLparaDB(CDbl(txtmaxaretener.Text)), Val(NuCreditdays.Value), Val(NuVisifrec.Value), Val(NuDespFrec.Value), Main.LblFecaja.Text, 0) Then
                        MsgBox("¡Proveedor creado satisfactoriamente!", MsgBoxStyle.Information, "Proveedores")
                        ' With SucurYes = 1 the new provider is also queued for the branch
                        ' environment under case 8, keyed by its RIF.
                        If SucurYes = 1 Then
                            EntornoSucursalPrepara(8, Replace(txtrif.Text, "'", "´"), "", 0, False)
                        End If
                        dev = True
                    Else
                        MsgBox("¡No se pudo crear el Proveedor!", vbExclamation, "Error al Crear Nuevos Proveedores")
                    End If
                ElseIf Pcrea = 1 Then 'editar proveedor actu
                    ' An edit without a loaded provider id exits with no message.
                    If Val(lblIdProveedor.Text) = 0 Then Exit Sub
                    If Val(txtinternalcode.Text) > 0 Then
                        ' The duplicate lookup runs only when the code differs from the one held
                        ' in Tag, so keeping the provider's own code does not match itself.
                        If Val(txtinternalcode.Text) <> Val(txtinternalcode.Tag) Then
                            If GettyFirstProvee(txtinternalcode.Text, 2) Then '2=codeinterno
                                MsgBox("¡El Código Interno ya existe registrado a un proveedor!", MsgBoxStyle.Exclamation, "Posible duplicación de Datos")
                                Exit Sub
                            End If
                        End If
                    End If
                    ' The UPDATE is built as text. Quoted fields go through TextoSql, and several
                    ' also lose apostrophes and are cut with Left to 100, 22, 70 or 50 characters.
                    ' The RIF is trimmed, upper-cased and has its hyphens removed, so J-1234-5 is
                    ' stored as J12345. Numeric fields are placed unquoted after Val or
                    ' PrepararMontosDBLparaDB, and svarios is always written empty.
                    Dim cc As String = "UPDATE proveedores SET snombre='" & TextoSql(Replace(txtproveedor.Text.ToUpper, "'", "")) & _
                                        "',srif='" & TextoSql(Replace(Trim(txtrif.Text.ToUpper), "-", "")) & _
                                        "',sobserva='" & TextoSql(txtobserva.Text) & _
                                        "',stelefono='" & TextoSql(txttel.Text) & _
                                        "',sdireccion='" & TextoSql(txtdir.Text) & _
                                        "',scorreo='" & TextoSql(txtcorreo.Text) & _
                                        "',svendedor='" & TextoSql(txtvendedor.Text) & _
                                        "',scorreo1='" & TextoSql(txtotros.Text) & _
                                        "',spaginaweb='" & TextoSql(Microsoft.VisualBasic.Left(Replace(txtweb.Text.ToLower, "'", ""), 100)) & _
                                        "',scuenta1='" & TextoSql(Microsoft.VisualBasic.Left(Replace(txtncuenta1.Text.ToLower, "'", ""), 22)) & _
                                        "',scuenta2='" & TextoSql(Microsoft.VisualBasic.Left(Replace(txtcuenta2.Text.ToLower, "'", ""), 22)) & _
                                        "',sbanco1='" & TextoSql(Microsoft.VisualBasic.Left(Replace(txtbanco1.Text, "'", ""), 70)) & _
                                        "',sbanco2='" & TextoSql(Microsoft.VisualBasic.Left(Replace(txtbanco2.Text, "'", ""), 70)) & _
                                        "',otros='" & TextoSql(Microsoft.VisualBasic.Left(Replace(txtimport.Text, "'", ""), 50)) & _
                                        "',svarios='" & Microsoft.VisualBasic.Left(Replace("", "'", ""), 100) & _
                                        "',scodeint=" & Val(txtinternalcode.Text) & _
                                        ",smontorettax=" & PrepararMontosDBLparaDB(CDbl(txtmaxaretener.Text)) & _
                                        ",sdaycredit=" & Val(NuCreditdays.Value) & _
                                        ",sfrecvisit=" & Val(NuVisifrec.Value) & _
                                        ",sfrecdesp=" & Val(NuDespFrec.Value) & _
                                        ",sfreemain=0 where sproid=" & Val(lblIdProveedor.Text) & ";"
                    ' Products whose pproid equals this provider id get the new provider name only
                    ' after the provider update succeeds. The result of this second statement is
                    ' not checked.
                    If CrearVarios(cc, 0) Then
                        Dim do2 As String = "Update productos Set pproveedor='" & _
                               TextoSql(Replace(txtproveedor.Text.ToUpper, "'", "")) & _
                               "' where pproid=" & Val(lblIdProveedor.Text) & ";"
                        CrearVarios(do2, 0)
                        MsgBox("¡Proveedor Modificado satisfactoriamente!", MsgBoxStyle.Information, "Proveedores")
                        ' The same two SQL texts are queued for the branch environment under case
                        ' 2, one for each table.
                        If SucurYes = 1 Then
                            EntornoSucursalPrepara(2, "Proveedores", cc, 0, False)
                            EntornoSucursalPrepara(2, "Productos", do2, 0, False)
                        End If
                        dev = True
                    Else
                        MsgBox("¡No se pudo modificar el Proveedor actual!", MsgBoxStyle.Exclamation, "Error al editar Proveedor")
                    End If
                End If
                ' After a successful create or edit the form returns to browse mode: fields
                ' cleared and locked, the full list reloaded with an empty filter, and the first
                ' tab shown.
                If dev = True Then
                    Pcrea = 0
                    TlSave.Enabled = False
                    TlCancel.Enabled = False
                    CtrlClear(False)
                    BloqCtrl(True)
                    ListaProveedoresR("")
                    TabControl1.SelectTab(0)
                End If
            End If
        End If
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        EliminarProveedorToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        If dbhistoricpay.Rows.Count = 0 Then Exit Sub
        imprimirtodos(2, True)
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        If dbhistoricpay.Rows.Count = 0 Then Exit Sub
        Dim Exp1 As New SaveFileDialog
        Exp1.Title = "Exportar Listado Histórico " & LblInforma.Text
        Exp1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            ' AndAlso runs ExportarReporteS only after the dialog returns OK, and the failure
            ' message appears only when it returns False.
            If Exp1.ShowDialog = Windows.Forms.DialogResult.OK AndAlso Not ExportarReporteS(dbhistoricpay, "Exportar Listado Histórico " & LblInforma.Text, Exp1.FileName, "", vbTab, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, Exp1.Title)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al exportar")
        End Try
    End Sub

    Private Sub mnuHoyHistDoc_Click(sender As Object, e As EventArgs) Handles mnuHoyHistDoc.Click
        EstructurarDatosConst(0)
    End Sub

    Private Sub mnuMesHistDoc_Click(sender As Object, e As EventArgs) Handles mnuMesHistDoc.Click
        EstructurarDatosConst(1)
    End Sub

    Private Sub RangoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RangoToolStripMenuItem.Click
        EstructurarDatosConst(2)
    End Sub

    ''' <summary>
    ''' Sets the date range for the history view. Case 0 uses the date in Main.LblFecaja for both
    ''' ends, case 1 runs from the first of that month to that date, and any other value unlocks
    ''' both pickers for a manual range. The two toolbar buttons disabled here are not enabled again
    ''' by any case.
    ''' </summary>
    Public Sub EstructurarDatosConst(ByVal ncaso As Byte)
        date1.Enabled = False : date2.Enabled = False : TlDetalles2.Enabled = False
        TLPagosAnte2.Enabled = False
        If ncaso = 0 Then
            tlwhere.Text = "Hoy"
            date1.Value = Main.LblFecaja.Text
            date2.Value = Main.LblFecaja.Text
        ElseIf ncaso = 1 Then
            tlwhere.Text = "Mes Actual"
            ' Mid from position 3 drops the first two characters of the date text and puts 01 in
            ' their place. A text in dd/mm/yyyy form becomes 01/mm/yyyy, so this depends on a
            ' two-digit day in front.
            date1.Value = CDate("01" & Mid(Main.LblFecaja.Text, 3))
            date2.Value = Main.LblFecaja.Text
        Else
            tlwhere.Text = "Rango"
            date1.Enabled = True : date2.Enabled = True
            date1.Focus()
        End If
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
End Class
