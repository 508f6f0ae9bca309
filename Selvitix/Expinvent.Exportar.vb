' Turns the inventory result grid db1 into a printed report, a PDF listing or catalog, or a
' delimited text or CSV file. Printing and PDF requests go through ToPrint, which sizes each
' column from its header text and passes matching per-column arrays to the report printer or the
' PDF writer. The text and CSV menus call ExportarReporteS directly. The title in lblresultado
' picks the route: a title starting with "Catálogo" goes to the catalog PDF and is refused by the
' text and CSV exports. PonerSimboloEnCódigo edits the code column of the grid in place before the
' CSV, text and PDF exports, so an apostrophe added for CSV stays in the grid until a later text
' or PDF export removes it.
Partial Public Class Expinvent
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps a visible column header to a field name, matching the exact header text including
    ''' accents, so "Codigo" without the accent or a renamed header falls through to the empty
    ''' result.
    ''' </summary>
    Private Function ClaseCampos(ByVal iti As String) As String
        Dim nompd As String
        nompd = iti
        Select Case nompd
            Case "Código"
                Return "pcode"
            Case "Referéncia"
                Return "preferencia"
            Case "Descripción"
                Return "pdescribe"
            Case "Departamento"
                Return "pdepartamento"
            Case "Sub-Departamento"
                Return "psublinea"
            Case "Marca"
                Return "pmarca"
            Case "Proveedor"
                Return "pproveedor"
            Case "Clasificación"
                Return "psublineaa"
            Case "Garantía"
                Return "pgarantia"
            Case "Extras"
                Return "pextras"
            Case "Impuesto"
                Return "piva"
            Case "Tipo de Producto"
                Return "pden"
            Case "Unidad de Medida"
                Return "pmedida"
            Case "Tipo de Empaque"
                Return "pmedempaque"
            Case "Cantidad por Empaque"
                Return "pempaque"
            Case "Observaciones"
                Return "pobservacion"
            Case "Costo Full"
                Return "pcosto"
            Case "Costo de Factura"
                Return "pcostoreal"
            Case "Costo de Existencia"
                ' Three headers (this one, "Costo de Existencia Pond" and "Total Existe") map to
                ' names prefixed with "**" rather than a plain "p" field name.
                Return "**costoexiste"
            Case "Costo de Existencia Pond"
                Return "**costoexistep"
            Case "Precio 1"
                Return "pventa1"
            Case "Precio 2"
                Return "pventa2"
            Case "Precio 3"
                Return "pventa3"
            Case "Precio 4"
                Return "pventa4"
            Case "Precio Empaque"
                Return "pventa5"
            Case "Total Existe"
                Return "**sumadas"
            Case "Existencia Local"
                Return "pexiste"
            Case "Deposito 1"
                Return "pdeposito1"
            Case "Deposito 2"
                Return "pdeposito2"
            Case "Deposito 3"
                Return "pdeposito3"
            Case "Deposito 4"
                Return "pdeposito4"
            Case "Deposito 5"
                Return "pdeposito5"
            Case "Deposito 6"
                Return "pdeposito6"
            Case "Deposito 7"
                Return "pdeposito7"
            Case "Deposito 8"
                Return "pdeposito8"
            Case "Deposito 9"
                Return "pdeposito9"
            Case "Deposito 10"
                Return "pdeposito10"
            Case "Comprometido"
                Return "pcomprometido"
            Case "Apartado"
                Return "papartado"
            Case "En Producción"
                Return "pproduce"
            Case "Moneda"
                Return "pmoneydif"
            Case "Ext.Agotada"
                Return "pagotado"
            ' Any header not listed, including an empty one, yields an empty string rather than an
            ' error.
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' A catalog title sends the print button to ToPrint(2), which opens the catalog PDF save
    ''' dialog instead of printing.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlprint.Click
        If Strings.Left(lblresultado.Text, 8) = "Catálogo" Then
            ToPrint(2)
        Else
            ToPrint(0)
        End If
    End Sub
    ''' <summary>
    ''' o selects the output: 0 prints through OpcionPrint, 1 saves a PDF listing, 2 saves a PDF
    ''' catalog; any other value computes the layout and produces nothing.
    ''' </summary>
    Sub ToPrint(ByVal o As Integer)
        ' An empty grid ends here, which also keeps the width division below from running with
        ' zero weight units.
        If db1.RowCount = 0 Then Exit Sub
        ' The first pass counts width units: ce gets 4 per description column, cnti 1 per
        ' quantity-like column and cp 2 per other column, so every column adds at least one unit.
        Dim i, cnti, ce, cp As Integer
        For i = 0 To db1.ColumnCount - 1
            If db1.Columns(i).HeaderText = "Descripción" Then
                ce = ce + 4
            ElseIf db1.Columns(i).HeaderText = "Existencia Local" Or db1.Columns(i).HeaderText = "Deposito 1" Or db1.Columns(i).HeaderText = "Deposito 2" Or db1.Columns(i).HeaderText = "Deposito 3" Or db1.Columns(i).HeaderText = "Deposito 4" Or db1.Columns(i).HeaderText = "Deposito 5" Or db1.Columns(i).HeaderText = "Deposito 6" Or db1.Columns(i).HeaderText = "Deposito 7" Or db1.Columns(i).HeaderText = "Deposito 8" Or db1.Columns(i).HeaderText = "Deposito 9" Or db1.Columns(i).HeaderText = "Deposito 10" Or db1.Columns(i).HeaderText = "Comprometido" Or db1.Columns(i).HeaderText = "Apartado" Or db1.Columns(i).HeaderText = "En Producción" Or db1.Columns(i).HeaderText = "Cantidad Empaque" Or db1.Columns(i).HeaderText = "Unidad de Medida" Or db1.Columns(i).HeaderText = "Ext.Agotada" Then
                cnti = cnti + 1
            Else
                cp = cp + 2
            End If
        Next
        Dim iancho As Integer
        Dim ztt(), vancho(), fuente(), accion() As Integer
        Dim pdfok As Boolean
        Dim pts() As String
        Dim qty() As Integer
        Dim repopc As OpcionPrint
        Dim isrep As Boolean
        Dim anchop As Integer
        ' Portrait (rbver) uses 780 units for printing and 520 for PDFs, and the other orientation
        ' uses 900 and 720; isrep carries the orientation to both output paths.
        If rbver.Checked = True Then
            anchop = 780
            If o <> 0 Then anchop = 520
            isrep = False
        Else
            anchop = 900
            If o <> 0 Then anchop = 720
            isrep = True
        End If
        ' Each unit gets an equal share of the page width, rounded to the nearest integer. For
        ' Código, Descripción, Precio 1 and Existencia Local in portrait print, the units are
        ' 2+4+2+1 = 9, so iancho = 780/9 ≈ 86.7 → 87, giving widths 174, 348, 174 and 87.
        iancho = CType(anchop / (ce + cnti + cp), Integer)
        ReDim ztt(db1.ColumnCount - 1)
        ReDim vancho(db1.ColumnCount - 1)
        ReDim fuente(db1.ColumnCount - 1)
        ReDim accion(db1.ColumnCount - 1)
        ReDim pts(db1.ColumnCount - 1)
        ReDim qty(db1.ColumnCount - 1)
        repopc = New OpcionPrint
        ' The multipliers here must stay in step with the counting loop above; if a header gets a
        ' different weight in one loop only, the column widths no longer add up to roughly anchop.
        For i = 0 To db1.ColumnCount - 1
            If db1.Columns(i).HeaderText = "Descripción" Then
                ' fuente 0 marks text-like columns and 1 the numeric cost, price and quantity
                ' columns; the description is the only 4-unit column.
                vancho(i) = iancho * 4
                fuente(i) = 0
            ElseIf db1.Columns(i).HeaderText = "Cantidad Empaque" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Costo Full" Then
                vancho(i) = iancho * 2
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Costo de Factura" Then
                vancho(i) = iancho * 2
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Costo de Existencia" Then
                vancho(i) = iancho * 2
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Costo de Existencia Pond" Then
                vancho(i) = iancho * 2
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Precio 1" Then
                vancho(i) = iancho * 2
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Precio 2" Then
                vancho(i) = iancho * 2
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Precio 3" Then
                vancho(i) = iancho * 2
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Precio 4" Then
                vancho(i) = iancho * 2
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Precio Empaque" Then
                vancho(i) = iancho * 2
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Total Existe" Then
                vancho(i) = iancho * 2
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Existencia Local" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Deposito 1" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Deposito 2" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Deposito 3" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Deposito 4" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Deposito 5" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Deposito 6" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Deposito 7" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Deposito 8" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Deposito 9" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Deposito 10" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Comprometido" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Apartado" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "En Producción" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Unidad de Medida" Then
                vancho(i) = iancho
                fuente(i) = 1
            ElseIf db1.Columns(i).HeaderText = "Ext.Agotada" Then
                vancho(i) = iancho
                fuente(i) = 1
            Else
                ' Any header not named above, such as Código or Marca, is a 2-unit text column,
                ' matching the cp count.
                vancho(i) = iancho * 2
                fuente(i) = 0
            End If
            ' ztt is the identity mapping, so column i of the grid goes to output column i.
            ztt(i) = i
            ' accion holds the width of the previous column, or 0 for the first; in the example
            ' above Precio 1 gets 348, the width of Descripción.
            If i = 0 Then
                accion(i) = 0
            Else
                accion(i) = vancho(i - 1)
            End If
            ' pts and qty are passed empty and zeroed for every column.
            pts(i) = ""
            qty(i) = 0
        Next
        If o = 0 Then
            ' The row limit is Rows.Count - 1, and ftnu.Value and ftnu.Value + 1 are passed as a
            ' pair of font sizes or styles; the same pair goes to the PDF listing.
            repopc.MadeReportPrinted(True, db1, db1.Rows.Count - 1, lblresultado.Text, "en Moneda: " + cmbmoneda.Text, ftnu.Value, ftnu.Value + 1, False, ztt, vancho, accion, fuente, pts, qty, 0, isrep)
        ElseIf o = 1 Then
            Dim savedialog As New SaveFileDialog
            savedialog.Title = "Exportar Informe "
            savedialog.Filter = "Archivos en PDF (*.PDF) |*.PDF"
            ' The title is the default file name with "/" replaced by "-", since a slash is not
            ' allowed in a Windows file name.
            savedialog.FileName = Replace(lblresultado.Text, "/", "-")
            Try
                If savedialog.ShowDialog = DialogResult.OK Then
                    Dim Export As New dPdf
                    ' dPdf returns a success flag; exceptions it throws are caught below and shown
                    ' with their message instead of ending the form.
                    pdfok = Export.PDFListadosFiles(isrep, savedialog.FileName, db1, lblresultado.Text, "en Moneda: " + cmbmoneda.Text, ftnu.Value, ftnu.Value + 1, ztt, vancho, fuente, accion)
                    If pdfok = True Then
                        MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                    Else
                        MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                    End If
                End If
            Catch ex As Exception
                MsgBox("¡Imposible exportar información!" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Exportar")
            End Try
        ElseIf o = 2 Then
            Dim savedialog As New SaveFileDialog
            savedialog.Title = "Exportar Catalogo de Producto "
            savedialog.Filter = "Archivos en PDF (*.PDF) |*.PDF"
            savedialog.FileName = Replace(lblresultado.Text, "/", "-")
            Try
                If savedialog.ShowDialog = DialogResult.OK Then
                    Dim Export As New dPdf
                    ' The catalog call also receives the currency name on its own and does not
                    ' take the ftnu values that the listing uses.
                    pdfok = Export.PDFCatalogoFiles(isrep, savedialog.FileName, cmbmoneda.Text, db1, lblresultado.Text, "en Moneda: " + cmbmoneda.Text, ztt, vancho, fuente, accion)
                    If pdfok = True Then
                        MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                    Else
                        MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                    End If
                End If
            Catch ex As Exception
                MsgBox("¡Imposible exportar información!" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Exportar")
            End Try
        End If
    End Sub
    Private Sub ArchivoDeExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivoDeExcelToolStripMenuItem.Click
        If db1.RowCount = 0 Then Exit Sub
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Catalog results can only go to PDF, so the CSV export stops before changing the code
        ' column.
        If Strings.Left(lblresultado.Text, 8) = "Catálogo" Then
            MsgBox("¡No se puede Exportar Catalogo por este medio, intente en Formato PDF!", MsgBoxStyle.Exclamation, "Formato Icompatible")
            Exit Sub
        End If
        ' Before the CSV is written, each code cell gets a leading apostrophe, and the cells keep
        ' it afterwards.
        PonerSimboloEnCódigo(True)
        Dim savedialog As New SaveFileDialog
        savedialog.Title = "Exportar Informe "
        savedialog.Filter = "Archivo de Excel (*.csv) |*.csv"
        savedialog.FileName = Replace(lblresultado.Text, "/", "-")
        Try
            If savedialog.ShowDialog = DialogResult.OK Then
                ' This call matches the text export, but ExportarReporteS writes a .csv name with
                ' ";" in place of the tab.
                If ExportarReporteS(db1, lblresultado.Text + " en Moneda: " + cmbmoneda.Text, savedialog.FileName, "", vbTab, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡Imposible exportar información!" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try
    End Sub
    Private Sub ArchivoDeTextoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArchivoDeTextoToolStripMenuItem.Click
        If db1.RowCount = 0 Then Exit Sub
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        If Strings.Left(lblresultado.Text, 8) = "Catálogo" Then
            MsgBox("¡No se puede Exportar Catalogo por este medio, intente en Formato PDF!", MsgBoxStyle.Exclamation, "Formato Icompatible")
            Exit Sub
        End If
        ' Any apostrophes left by an earlier CSV export are stripped first, so they do not appear
        ' in the text file.
        PonerSimboloEnCódigo(False)
        Dim savedialog As New SaveFileDialog
        savedialog.Title = "Exportar Informe "
        savedialog.Filter = "Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        savedialog.FileName = Replace(lblresultado.Text, "/", "-")
        Try
            If savedialog.ShowDialog = DialogResult.OK Then
                If ExportarReporteS(db1, lblresultado.Text + " en Moneda: " + cmbmoneda.Text, savedialog.FileName, "", vbTab, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡Imposible exportar información!" + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, "Exportar")
        End Try
    End Sub
    Private Sub FormatoPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FormatoPDFToolStripMenuItem.Click
        ' The apostrophes are stripped before both PDF routes; the print button does not strip
        ' them, so it prints the codes as they are in the grid.
        PonerSimboloEnCódigo(False)
        If Strings.Left(lblresultado.Text, 8) = "Catálogo" Then
            ToPrint(2)
        Else
            ToPrint(1)
        End If
    End Sub
    ''' <summary>
    ''' With falsep True it adds one leading apostrophe to each code cell that lacks one, and with
    ''' False it removes one leading apostrophe. Both directions are idempotent, so repeated exports
    ''' do not stack or over-strip apostrophes.
    ''' </summary>
    Private Sub PonerSimboloEnCódigo(ByVal falsep As Boolean)
        Dim i As Integer
        For i = 0 To db1.Rows.Count - 1
            ' Nothing changes unless the first grid column is headed "Código"; the check is
            ' repeated for each row but gives the same answer every time.
            If db1.Columns(0).HeaderText = "Código" Then
                If falsep = True Then
                    If Strings.Left(db1.Item(0, i).Value, 1) <> "'" Then
                        Dim ss As String = db1.Item(0, i).Value
                        db1.Item(0, i).Value = "'" + ss
                    End If
                Else
                    If Strings.Left(db1.Item(0, i).Value, 1) = "'" Then
                        ' Only the leading apostrophe is removed; any others in the value stay.
                        Dim ss As String = Mid(db1.Item(0, i).Value, 2)
                        db1.Item(0, i).Value = ss
                    End If
                End If
            End If
        Next
    End Sub
    Private Sub cmbcampofiltra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcampofiltra.SelectedIndexChanged
        ' Only user-driven changes, while the combo has focus, toggle the filter box; a selection
        ' set from code leaves txtfiltrar as it was.
        If Not (cmbcampofiltra.Focused) Then Exit Sub
        ' "No Filtrar" disables the filter text, and any other field enables it.
        If cmbcampofiltra.Text = "No Filtrar" Then
            txtfiltrar.Enabled = False
        Else
            txtfiltrar.Enabled = True
        End If

    End Sub
    Private Sub PersonalizadoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PersonalizadoToolStripMenuItem.Click
        ' The custom menu starts a new report definition through PrepareNuevo from the first entry
        ' of NlistOpcionesSTR.
        PrepareNuevo(NlistOpcionesSTR(0), True)
    End Sub
End Class
