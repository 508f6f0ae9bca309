' Part of the adjustments form that moves adjustment data in and out through files and QR tickets.
' Exports either write the history grid db1 as it is, or join each db1 row with the product lines
' read from its per-adjustment support file and write them through ExportarReporteS. Imports read
' a four-column CSV or TXT file or a QR ticket string. For each product that Buscar_ProdAjustes
' finds, they fill the form's search, quantity, location, type and reason controls, then call
' Agiliza and click btnagrega, so each product goes through the same add path as a manual entry.
' Both file readers use file number 1 with FileOpen, so their reads must not overlap.
Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form

    Private Sub ExportarListadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarListadoToolStripMenuItem.Click
        ' An empty history grid ends the handler before any dialog is shown.
        If Me.db1.Rows.Count = 0 Then Exit Sub
        Dim Deposf As New SaveFileDialog
        Deposf.Title = "Exportar Listado Histórico de Ajustes"
        Deposf.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If Deposf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The grid is written with a tab separator whichever extension the user picked in
                ' the filter.
                If ExportarReporteS(Me.db1, "Exportar Listado Histórico de Ajustes", Deposf.FileName, "", vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", vbExclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MedianteListadoDeProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MedianteListadoDeProductosToolStripMenuItem.Click
        ' Agiliza runs before the check on txtresponsable, so the check sees any value it sets.
        Agiliza()
        If Me.txtresponsable.Text = "" Then
            MsgBox("¡Faltan Detalles por definir antes de intentar una Importación de Archivo de ajustes!", vbExclamation, "Datos imcompletos") : Exit Sub
        Else
            MsgBox("¡Este modulo permite preparar un ajuste de un archivo de cuatro columnas: Código,Cantidad,Parametros y Ubicación!" + vbNewLine + "Si es una Salida la columna Parametros debe tener un 0" + vbNewLine + "Si es una entrada la columna Parametros debe tener un 1" & vbNewLine & "Para Existencia Local coloque 0, para depositos defina el numero. 1,2,3..10", vbInformation, "Ajuste de productos mediante archivo parametrizado")
        End If
        Dim opFile As New OpenFileDialog
        opFile.Title = "Abrir Archivo de datos a Ajuste de 4 columnas"
        opFile.Filter = "CSV (Archivo CSV) |*.csv|Archivos de texto delimitado por tabulaciones .TXT |*.txt"
        Try
            If opFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' AbrirArchivo returns False without a message when nothing was added, so only
                ' success is reported here.
                If AbrirArchivo(opFile.FileName) Then
                    MsgBox("¡Se Importó un listado de Ajustes Satisfactoriamente!", vbExclamation, "Listado satisfactorio")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub MedianteCódigoQRDeBalanzaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MedianteCódigoQRDeBalanzaToolStripMenuItem.Click
        ' The QR import needs hCodiBoolQR to be set; without it no ticket dialog opens.
        If Not hCodiBoolQR Then
            MsgBox("¡No existe configuración para Tickets QR, verifique la configuración!", vbExclamation, "Ticket QR") : Exit Sub
        End If
        Agiliza()
        If Me.txtresponsable.Text = "" Then
            MsgBox("¡Faltan Detalles por definir antes de intentar una Importación de Archivo de ajustes!", vbExclamation, "Datos imcompletos") : Exit Sub
        ElseIf Me.cmborigena.Text = "" Then
            MsgBox("¡Faltan seleccionar la ubicación de los productos!", vbExclamation, "Datos imcompletos") : Exit Sub
        Else
            MsgBox("¡Este modulo permite preparar un ajuste mediante un Ticket QR de productos", vbInformation, "Ajuste de productos mediante ticket QR")
        End If
        ' The ticket form is prepared with mode 1 and shown modally; ActuaElTicketQR closes and
        ' disposes it once it has processed a ticket.
        TiqketQR.PreparaEntorno(1)
        TiqketQR.ShowDialog()
    End Sub

    ''' <summary>
    ''' Processes a ticket string and adds one Salida adjustment line per product that is found;
    ''' lookups that fail are counted and reported at the end.
    ''' </summary>
    Friend Sub ActuaElTicketQR(nparamo As String)
        ' Entries are separated by "£", and each entry holds a code and a quantity separated by
        ' "|", e.g. "A01|2.5£B07|1" gives two products.
        Dim cade() As String = Split(nparamo, "£")
        Dim Fallaron As Integer = 0
        Dim ncount As Integer = 0
        Dim nn As Integer
        For nn = 0 To UBound(cade)
            If cade(nn) <> "" Then
                Dim piez() As String = Split(cade(nn), "|")
                ' An entry needs at least a code and a quantity piece; a lone piece with no "|" is
                ' skipped without being counted as an error.
                If UBound(piez) > 0 Then
                    Dim code As String = piez(0)
                    Dim cant As Double = 0
                    ' A quantity that is not numeric stays 0, but the product is still added.
                    If IsNumeric(piez(1)) Then cant = piez(1)
                    If code <> "" Then
                        txtbuscarajuste.Text = code
                        If Me.Buscar_ProdAjustes(txtbuscarajuste.Text) Then
                            txtcant.Text = My_Formati(cant, 3, 0)
                            ' Ticket products are always added as outputs, and the location
                            ' already chosen in cmborigena is kept.
                            cmbtipoajuste.Text = "Salida"
                            If Me.cmbmotivo.Text = "" Then cmbmotivo.Text = "Ajuste Mediante Listado"
                            Agiliza()
                            btnagrega.PerformClick()
                            ncount += 1
                        Else
                            Fallaron += 1
                        End If
                    End If
                End If
            End If
        Next
        Dim nmoo As String = ""
        Dim nmom As String = ""
        ' The error count appears in the summary. When nothing at all was added, an extra warning
        ' box is shown first.
        If Fallaron > 0 Then
            nmoo = vbNewLine & CStr(Fallaron) & " Productos con Errores."
            If ncount = 0 Then
                MsgBox("¡Ocurrieron " & CStr(Fallaron) & " Errores al leer los productos incluidos en el ticket QR!", vbExclamation, "Lectura de Tickets QR con errores")
            End If
        End If
        ' 64 is the information icon style; it changes to 48, the exclamation style, when no
        ' product was added.
        Dim nfor As Int16 = 64

        If ncount > 0 Then
            nmom = CStr(ncount) & " Productos Incluidos."
        Else
            nfor = 48
        End If

        MsgBox(nmom & nmoo, nfor, "Lectura de Tickets QR")
        ' The search and quantity boxes are cleared so that the last ticket product is not left in
        ' the form.
        txtbuscarajuste.Text = "" : txtcant.Text = ""
        TiqketQR.Close()
        TiqketQR.Dispose()
        txtbuscarajuste.Focus()
    End Sub

    ''' <summary>
    ''' Builds a hidden grid with one row per product line of every listed adjustment, then exports
    ''' it. Any missing or unreadable support file cancels the export.
    ''' </summary>
    Private Sub ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarListadoYContenidoDeCadaAjusteToolStripMenuItem.Click
        If db1.RowCount < 1 Then Exit Sub
        Dim dbex As New DataGridView
        dbex.Columns.Clear()
        dbex.Columns.Add(0, "Codigo")
        dbex.Columns.Add(1, "Descripción")
        dbex.Columns.Add(2, "Entradas")
        dbex.Columns.Add(3, "Salidas")
        dbex.Columns.Add(4, "Costo Entrada")
        dbex.Columns.Add(5, "Costo Salidas")
        dbex.Columns.Add(6, "Moneda")
        dbex.Columns.Add(7, "Ubicación")
        dbex.Columns.Add(8, "Motivo")
        dbex.Columns.Add(9, "Fecha")
        dbex.Columns.Add(10, "Tipo Unidad")
        dbex.Columns.Add(11, "Serial")
        dbex.Columns.Add(12, "Listado Seriales")
        dbex.Columns.Add(13, "Lote")
        dbex.Columns.Add(14, "F.Lote")
        dbex.Columns.Add(15, "T")
        dbex.Columns.Add(16, "C")
        dbex.Columns.Add(17, "tipo")
        dbex.Columns.Add(18, "Ex. Anterior")
        dbex.Columns.Add(19, "Ex. Actual")
        dbex.Columns.Add(20, "Costo Ex. Anterior " & Mone.ToString)
        dbex.Columns.Add(21, "Costo Ex. Actual " & Mone.ToString)
        dbex.Columns.Add(22, "Observaciones")
        dbex.Columns.Add(23, "Fecha")
        dbex.Columns.Add(24, "Documento")
        dbex.Columns.Add(24, "Responsable")
        dbex.Columns.Add(25, "Concepto")
        dbex.Columns.Add(26, "Extras")

        dbex.Rows.Clear()
        Dim i As Integer
        Dim votar As Integer
        For i = 0 To db1.RowCount - 1
            ' The support file name comes from the numeric value of db1 column 1, e.g. a value of
            ' "123" gives "Ar123.dat" under the company's Cuentas folder.
            Dim Sopor As String = RutaMain.ToString & EmpFolder & "Cuentas\" & "Ar" & Val(db1(1, i).Value) & ".dat"
            Dim iexistia As Boolean = False
            ' Keeps columns 0 to 3 and 9 of the adjustment row; they are appended to each product
            ' line read from its file.
            Dim vdatos(4) As String
            vdatos(0) = db1(0, i).Value
            vdatos(1) = db1(1, i).Value
            vdatos(2) = db1(2, i).Value
            vdatos(3) = db1(3, i).Value
            vdatos(4) = db1(9, i).Value
            If My.Computer.FileSystem.FileExists(Sopor) Then
                FileOpen(1, Sopor, OpenMode.Input)
                Try
                    While Not EOF(1)
                        Dim piezas(25) As String
                        Dim buinfo As New Text.StringBuilder
                        buinfo.Length = 0
                        ' Twenty-six tabs are appended so that Split always yields enough
                        ' elements; short or blank lines can then be indexed up to 22 without an
                        ' exception, and missing fields come out empty.
                        buinfo.Append(LineInput(1) & StrDup(26, vbTab))
                        piezas = Split(buinfo.ToString, vbTab)
                        If piezas(20) = "" Then piezas(20) = "0"
                        If piezas(21) = "" Then piezas(21) = "0"
                        Dim info(22) As String
                        info(0) = piezas(0)
                        info(1) = piezas(1)
                        Dim siaver As Boolean = True
                        ' A numeric field 4 marks the current line layout, which is copied field
                        ' by field; otherwise the line is treated as the older layout.
                        If Not IsNumeric(piezas(4)) Then siaver = False
                        If siaver Then
                            info(2) = piezas(2)
                            info(3) = piezas(3)
                            info(4) = piezas(4)
                            info(5) = piezas(5)
                            info(6) = piezas(6)
                            info(7) = piezas(7)
                            info(8) = piezas(8)
                            info(9) = piezas(9)
                            info(10) = piezas(10)
                            info(11) = piezas(11)
                            info(12) = piezas(12)
                            info(13) = piezas(13)
                            info(14) = piezas(14)
                            info(15) = piezas(15)
                            info(16) = piezas(16)
                            info(17) = piezas(17)
                            info(18) = piezas(18)
                            info(19) = piezas(19)
                            info(20) = piezas(20)
                            info(21) = piezas(21)
                            info(22) = piezas(22)
                            informarviejaversion = False
                        Else
                            ' In the older layout fields are remapped. The entry and entry-cost
                            ' columns become 0, and "ax1" fills the reason and extras columns that
                            ' this layout has no source for.
                            info(2) = 0
                            info(3) = piezas(5)
                            info(4) = 0
                            info(5) = piezas(3)
                            info(6) = piezas(20)
                            info(7) = piezas(4)
                            info(8) = "ax1"
                            info(9) = piezas(7)
                            info(10) = piezas(8)
                            info(11) = piezas(9)
                            info(12) = piezas(10)
                            info(13) = piezas(11)
                            info(14) = piezas(12)
                            info(15) = piezas(13)
                            info(16) = piezas(14)
                            info(17) = piezas(15)
                            info(18) = piezas(16)
                            info(19) = piezas(17)
                            info(20) = piezas(18)
                            info(21) = piezas(19)
                            info(22) = "ax1"
                            ' informarviejaversion records whether the last line read used the
                            ' older layout.
                            informarviejaversion = True
                        End If
                        ' Each row carries 23 product fields followed by the five fields of the
                        ' adjustment row.
                        dbex.Rows.Add(info(0), info(1), info(2), info(3), info(4), info(5), info(6), info(7), info(8), info(9), info(10), info(11), info(12), info(13), info(14), info(15), info(16), info(17), info(18), info(19), info(20), info(21), info(22), vdatos(0), vdatos(1), vdatos(2), vdatos(3), vdatos(4))
                    End While
                    FileClose(1)
                    iexistia = True
                Catch ex As Exception
                    FileClose(1)
                    iexistia = False
                End Try
            End If
            If Not iexistia Then
                votar += 1
                ' The placeholder row starts with "**!" and names the adjustment whose support
                ' failed.
                dbex.Rows.Add("**!", "No se encontró el soporte " & db1(0, i).Value & "-" & db1(1, i).Value & "-" & db1(2, i).Value & "-" & db1(3, i).Value)
            End If
        Next
        ' With one or more missing supports the user only gets a count and nothing is written.
        If dbex.Rows.Count = 0 Or votar > 0 Then
            MsgBox("¡No se pudo encontrar toda la información relacionada con el Ajuste!" & vbNewLine & "Faltaron " & CStr(votar) & " Soportes de Documentos", vbExclamation, "Error de Soporte de Archivos")
            Exit Sub
        End If
        Dim Deposf As New SaveFileDialog
        Deposf.Title = "Exportar Listado de ajustes con sus soportes"
        Deposf.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If Deposf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The report title includes the current LblOpciones text.
                If ExportarReporteS(dbex, "Listado de Ajustes y Productos Incluidos (" & LblOpciones.Text & ")", Deposf.FileName, "", vbTab, True) Then
                    MsgBox("¡Reporte Exportado Satisfactoriamente!", vbInformation, "Reporte Satisfactorio")
                Else
                    MsgBox("¡Imposible exportar información!", vbExclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation, "Exportar")
        End Try
    End Sub

    ''' <summary>
    ''' Loads a four-column file into dbprepara, then adds each product that is found as an
    ''' adjustment line. Returns True only if at least one product was added.
    ''' </summary>
    Private Function AbrirArchivo(nfile As String) As Boolean
        ' With an empty Label1 the function ends at once and returns the Boolean default, False.
        If Label1.Text = "" Then Exit Function
        Dim abierto As Boolean = False
        Dim stra As New Text.StringBuilder
        Try
            ' The shared, read-only open lets a file still held open by another program be read.
            FileOpen(1, nfile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Dim dem As String = ";"
            Me.dbprepara.Columns.Clear()
            Me.dbprepara.Columns.Add("0", "Code")
            Me.dbprepara.Columns.Add("1", "Cant")
            Me.dbprepara.Columns.Add("2", "param")
            Me.dbprepara.Columns.Add("3", "ubica")
            Me.dbprepara.Rows.Clear()
            ' A ".txt" extension, checked without regard to case, selects tab-separated input;
            ' every other extension is read as semicolon-separated.
            If LCase(Strings.Right(nfile, 3)) = "txt" Then dem = vbTab
            Do While Not EOF(1)
                stra.Length = 0
                ' Single and double quotes are removed so that quoted spreadsheet values parse as
                ' plain text and numbers.
                stra.Append(Replace(Replace(LineInput(1), "'", ""), Chr(34), ""))
                Try
                    ' The appended delimiter adds one empty element. "A01;5;1" gives four
                    ' elements, with an empty ubicación that becomes 0. "A01;5" passes the size
                    ' check, but reading tmmm(3) throws, so the inner Catch drops the line.
                    Dim tmmm() As String = Split(stra.ToString & dem, dem)
                    If UBound(tmmm) > 1 Then
                        'Porcion usada para identificar el "Código"
                        If tmmm(0) <> "" Then
                            Dim codi As String = tmmm(0)
                            Dim Cant As Double = 0
                            Dim param As Int16 = 0
                            Dim ubic As Int16 = 0
                            If IsNumeric(tmmm(1)) Then Cant = tmmm(1)
                            ' Val turns the parameter into a number; only 1 later makes an input,
                            ' and any other value makes an output.
                            If IsNumeric(tmmm(2)) Then param = Val(tmmm(2))
                            If IsNumeric(tmmm(3)) Then ubic = Val(tmmm(3))
                            ' Lines with a zero, negative or non-numeric quantity never reach
                            ' dbprepara.
                            If Cant > 0 Then
                                Me.dbprepara.Rows.Add(codi, Cant, param, ubic)
                            End If
                        End If
                    End If
                Catch ex As Exception
                End Try
            Loop
            FileClose(1)
            ' cocla counts only the products that Buscar_ProdAjustes found; codes that are not
            ' found are skipped without a message.
            Dim cocla As Int32 = 0
            If Me.dbprepara.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To Me.dbprepara.Rows.Count - 1
                    txtbuscarajuste.Text = Me.dbprepara(0, i).Value
                    If Buscar_ProdAjustes(txtbuscarajuste.Text) Then
                        txtcant.Text = Me.dbprepara(1, i).Value
                        ' The location number from the file, 0 for local stock or a deposit
                        ' number, becomes the deposit name in cmborigena.
                        Me.cmborigena.Text = DevNombreDepsito(Val(Me.dbprepara(3, i).Value))
                        Me.cmbtipoajuste.Text = "Salida"
                        If Val(Me.dbprepara(2, i).Value) = 1 Then Me.cmbtipoajuste.Text = "Entrada"
                        ' A reason the user has already entered is kept; the default is used only
                        ' when the box is empty.
                        If Me.cmbmotivo.Text = "" Then cmbmotivo.Text = "Ajuste Mediante Listado"
                        Agiliza()
                        Me.btnagrega.PerformClick()
                        cocla += 1
                    End If
                Next
            End If
            If cocla > 0 Then
                abierto = True
            End If
            Return abierto
        Catch ex As Exception
            ' Any failure while opening or adding closes file number 1, so later FileOpen(1, ...)
            ' calls do not find it still in use.
            FileClose(1)
            Return False
        End Try
    End Function
End Class
