' Keeps a checklist of formal obligations in a grid and saves it as a semicolon-separated text
' file under the company's Data folder. Each row holds an apply flag, a description, an entity, an
' update date, a due date and a period. On load the form builds the grid columns, then reads the
' file or seeds default rows when the file is missing. Picking a row through its checkbox cell
' enables Edit and Delete, and both take the row out of the grid into the editor. TlAdd appends
' the edited values as a new row, TlCancel puts the removed row back, and only TlSave writes the
' grid to disk.
Imports System.IO
Imports System.Text
Imports System.Collections.Generic

Public Class CheckListDF

    ''' <summary>
    ''' Index of the row last picked in the grid by key or mouse. Relleno and Accione act on it, so
    ''' dbfact_KeyUp or dbfact_MouseUp must set it before Edit or Delete can work.
    ''' </summary>
    Dim slrow1 As Integer = 0
    ''' <summary>
    ''' Values of the row Relleno took out of the grid, in column order. Nothing means TlCancel has
    ''' nothing to restore, which is why TlAdd and TlSave reset it.
    ''' </summary>
    Dim filaQuitada As Object() = Nothing
    ''' <summary>
    ''' Position the removed row had, so TlCancel puts it back in the same place rather than at the
    ''' end.
    ''' </summary>
    Dim filaQuitadaIdx As Integer = 0

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' sumarData runs after loading because LoadDataFromCSV only recounts when it falls back to
    ''' Preload.
    ''' </summary>
    Private Sub CheckListDF_Load(sender As Object, e As EventArgs) Handles Me.Load
        lblCountry.Text = NombrePais.ToString
        MontarColumnasGrid()
        LockUnlock(False)

        cmbAnualMensual.Items.Clear()
        cmbAnualMensual.Items.Add("Anual")
        cmbAnualMensual.Items.Add("Trimestral")
        cmbAnualMensual.Items.Add("Mensual")
        cmbAnualMensual.Items.Add("Quicenal")
        cmbAnualMensual.Items.Add("Semanal")


        ' The path is a plain concatenation, so EmpFolder must end with a separator for Data to
        ' sit inside the company folder. TlSave builds the same path.
        Dim filePath As String = RutaMain.ToString & EmpFolder & "Data\dfMain.dat"
        LoadDataFromCSV(DbFact, filePath)
        sumarData()


    End Sub
    ''' <summary>
    ''' Seeds default obligations when no data file exists: 15 rows when MyCodeCountry is 862,
    ''' otherwise 3. Each row starts unchecked, with both dates set to Main.LblFecaja.Text. Because
    ''' the due date is not earlier than the update date, sumarData counts them all as on time. The
    ''' rows live only in the grid until TlSave writes them.
    ''' </summary>
    Public Sub Preload()


        If MyCodeCountry = 862 Then
            DbFact.Rows.Add(False, "Documento " & IDpais.ToString & " en Lugar Visible", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Libro de Ventas", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Mensual")
            DbFact.Rows.Add(False, "Libro de Compras", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Mensual")
            DbFact.Rows.Add(False, "Libro Resumen", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Mensual")
            DbFact.Rows.Add(False, "Libro de Entradas Salidas y Ajustes", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Mensual")
            DbFact.Rows.Add(False, "Libro Contable Diario", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Libro Contable Mayor", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Libro Contable Inventarios", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Libro Contable Accionistas", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Libro Contable Asambleas", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Facturero de Contingencia", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Certificado de Pago en Cartelera de ISLR", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Certificado de Pago en Cartelera de IVA", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Certificado de Pago en Cartelera de Pensiones", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Certificado de Pago en Cartelera de IGTF", "SENIAT", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
        Else

            DbFact.Rows.Add(False, "Documento NIT en Lugar Visible", "HACIENDA", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Libro Contable Diario", "HACIENDA", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")
            DbFact.Rows.Add(False, "Libro Contable Mayor", "HACIENDA", Main.LblFecaja.Text, Main.LblFecaja.Text, "Anual")


        End If
        sumarData()

    End Sub

    Private Sub CheckListDF_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Columns are created in a fixed order that the rest of the form indexes by number: 0 apply
    ''' checkbox, 1 description, 2 entity, 3 update date, 4 due date, 5 period. Saving and loading
    ''' rely on the same order, and Columns.Add receives each integer as the column name.
    ''' </summary>
    Private Sub MontarColumnasGrid()
        Me.DbFact.Columns.Clear()

        Dim chkcolumn As New DataGridViewCheckBoxColumn()
        chkcolumn.Name = "0"
        chkcolumn.HeaderText = "Aplicar"

        Me.DbFact.Columns.Add(chkcolumn)
        DbFact.Columns.Add(1, "Descripción de la Responsabilidad")
        DbFact.Columns.Add(2, "Ente")
        DbFact.Columns.Add(3, "Actualización")
        DbFact.Columns.Add(4, "Vencimiento")
        DbFact.Columns.Add(5, "Periodo")
        DbFact.Columns(3).DefaultCellStyle.Format = "dd/MM/yyyy"
        DbFact.Columns(4).DefaultCellStyle.Format = "dd/MM/yyyy"
        ' When ModMain.EF_fechas returns True for the sample date, both date columns switch to
        ' month-first display.
        If ModMain.EF_fechas("28/01/2013") = True Then
            DbFact.Columns(3).DefaultCellStyle.Format = "MM/dd/yyyy"
            DbFact.Columns(4).DefaultCellStyle.Format = "MM/dd/yyyy"
        End If


        DbFact.Columns(1).Width = 300

    End Sub
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click

        Me.SalirToolStripMenuItem.PerformClick()

    End Sub


    ''' <summary>
    ''' Opens the editor for a new row. Nothing reaches the grid until TlAdd accepts the fields.
    ''' </summary>
    Private Sub Tlnew_Click(sender As Object, e As EventArgs) Handles TlNew.Click

        TlNew.Enabled = False
        LockUnlock(True)
        TlEdit.Enabled = False
        TlCancel.Enabled = True
        TlSave.Enabled = True
        DatosClear()
        date1.Focus()

    End Sub

    Private Sub TlCancel_Click(sender As Object, e As EventArgs) Handles TlCancel.Click
        ' A row removed by Edit or Delete goes back at its old index. After TlAdd or TlSave,
        ' filaQuitada is Nothing and nothing is restored.
        If filaQuitada IsNot Nothing Then
            DbFact.Rows.Insert(filaQuitadaIdx, filaQuitada)
            filaQuitada = Nothing
        End If
        LockUnlock(False)
        TlNew.Enabled = True
        TlEdit.Enabled = False
        TlKill.Enabled = False
        TlCancel.Enabled = False
        TlSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Writes the whole grid, so a row removed by Edit or Delete and not added back is gone from
    ''' the file as well. Clearing filaQuitada afterwards stops a later Cancel from bringing it
    ''' back.
    ''' </summary>
    Private Sub TlSave_Click(sender As Object, e As EventArgs) Handles TlSave.Click

        '14/09/2023**********************************************
        LockUnlock(False)
        Dim filePath As String = RutaMain.ToString & EmpFolder & "Data\dfMain.dat"
        SaveDataToCSV(DbFact, filePath)
        filaQuitada = Nothing

        TlNew.Enabled = True
        TlEdit.Enabled = False
        TlKill.Enabled = False
        TlCancel.Enabled = False
        TlSave.Enabled = False
    End Sub

    ''' <summary>
    ''' Relleno both fills the editor and removes the row, so the edited result comes back through
    ''' TlAdd as the new last row.
    ''' </summary>
    Private Sub TlEdit_Click(sender As Object, e As EventArgs) Handles TlEdit.Click
        If Me.DbFact.RowCount = 0 Then Exit Sub

        LockUnlock(True)
        TlEdit.Enabled = False
        TlCancel.Enabled = True
        TlSave.Enabled = True

        Relleno()
        date1.Focus()
    End Sub
    Sub Relleno()
        If Me.DbFact.RowCount = 0 Then Exit Sub

        TlNew.Enabled = False
        txtReferencia.Text = Me.DbFact(1, slrow1).Value
        TxtEnte.Text = Me.DbFact(2, slrow1).Value
        date1.Text = Me.DbFact(3, slrow1).Value
        date2.Text = Me.DbFact(4, slrow1).Value
        cmbAnualMensual.Text = Me.DbFact(5, slrow1).Value

        ' Editing and removing both start here: the selected row leaves the grid at once and comes
        ' back when TlAdd adds the form values as a new row at the end of the grid, or when
        ' TlCancel puts it back in its place.
        filaQuitadaIdx = slrow1
        filaQuitada = New Object() {Me.DbFact(0, slrow1).Value, Me.DbFact(1, slrow1).Value, Me.DbFact(2, slrow1).Value, Me.DbFact(3, slrow1).Value, Me.DbFact(4, slrow1).Value, Me.DbFact(5, slrow1).Value}
        DbFact.Rows.RemoveAt(slrow1)
    End Sub
    ''' <summary>
    ''' Both dates reset to Main.LblFecaja.Text, which TlAdd rejects as equal, so the user must
    ''' change at least one date before adding.
    ''' </summary>
    Sub DatosClear()

        txtReferencia.Clear()
        TxtEnte.Clear()
        date1.Text = Main.LblFecaja.Text
        date2.Text = date1.Text
        cmbAnualMensual.Text = "Mensual"

    End Sub
    ''' <summary>
    ''' Enables or disables all editor controls together with TlAdd. It also shows the editor row of
    ''' TableLayoutPanel5 at height 68 or collapses it to 0.
    ''' </summary>
    Sub LockUnlock(ByVal truep As Boolean)

        date1.Enabled = truep
        date2.Enabled = truep
        cmbAnualMensual.Enabled = truep
        txtReferencia.Enabled = truep
        TlAdd.Enabled = truep
        TxtEnte.Enabled = truep
        If truep = True Then
            TableLayoutPanel5.RowStyles(2).Height = 68
        Else
            TableLayoutPanel5.RowStyles(2).Height = 0
        End If
    End Sub

    ''' <summary>
    ''' Checks the editor fields in order and stops at the first failure with a message, leaving the
    ''' grid unchanged.
    ''' </summary>
    Private Sub TlAdd_Click(sender As Object, e As EventArgs) Handles TlAdd.Click
        If txtReferencia.Text = "" Then
            MsgBox("Falta la descripción de la Responsabilidad", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If TxtEnte.Text = "" Then
            MsgBox("Debe determinar el Ente o Institución Responsable", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        ' The dates are compared as text, so the same date written in two different ways passes
        ' this check.
        If date1.Text = date2.Text Then
            MsgBox("La fecha de actualización y de responsabilidad no puede ser la misma", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If

        ' The new row always goes to the end, unchecked, with the entity in upper case. This does
        ' not write the file; only TlSave does.
        Me.DbFact.Rows.Add(False, txtReferencia.Text, TxtEnte.Text.ToUpper, date1.Text, date2.Text, cmbAnualMensual.Text)
        ' Clearing filaQuitada commits the removal done by Relleno, so a later Cancel does not
        ' restore the old row as well.
        filaQuitada = Nothing
        sumarData()
        DatosClear()
        LockUnlock(False)

    End Sub

    ''' <summary>
    ''' Writes one line per row with the cells joined by ";", so every line has as many fields as
    ''' the grid has columns. An empty cell leaves an empty field: a row True, Libro, SENIAT, d1, d2
    ''' with nothing in column 5 becomes True;Libro;SENIAT;d1;d2; and the checkbox is written as
    ''' True or False text.
    ''' </summary>
    Private Sub SaveDataToCSV(dgv As DataGridView, filePath As String)
        ' Crear o sobrescribir el archivo de texto
        Using sw As New StreamWriter(filePath)


            ' Iterar a través de las filas del DataGridView
            For Each row As DataGridViewRow In dgv.Rows
                ' Verificar si la fila es una nueva fila (última fila del DataGridView)
                If Not row.IsNewRow Then
                    ' Construir la línea CSV para la fila actual
                    Dim line As New StringBuilder()

                    ' Iterar a través de las columnas para obtener los valores
                    For i As Integer = 0 To dgv.Columns.Count - 1
                        Dim value = row.Cells(i).Value
                        If value IsNot Nothing Then
                            ' Envolver los valores con comillas dobles para manejar caracteres especiales
                            Dim valueStr As String = value.ToString()
                            ' Only values that contain ";" are wrapped in quotes. DividirLinea
                            ' keeps such a value in one piece, and LoadDataFromCSV strips the
                            ' quotes again.
                            If valueStr.Contains(";") Then
                                valueStr = """" & valueStr & """"
                            End If
                            line.Append(valueStr)
                        End If
                        If i < dgv.Columns.Count - 1 Then
                            line.Append(";") ' Separar columnas con punto y coma
                        End If
                    Next

                    ' Escribir la línea en el archivo
                    sw.WriteLine(line.ToString())
                End If
            Next

        End Using
    End Sub

    ''' <summary>
    ''' Replaces all grid rows with the file's lines, one row per line, filling the columns in the
    ''' order of the split fields. When the file is missing, Preload's defaults take its place.
    ''' </summary>
    Private Sub LoadDataFromCSV(dgv As DataGridView, filePath As String)
        ' Limpiar el DataGridView antes de cargar datos
        dgv.Rows.Clear()

        ' Verificar si el archivo existe
        If Not File.Exists(filePath) Then
            Preload()
            Exit Sub
        End If

        ' Leer las líneas del archivo y cargarlas en el DataGridView
        Using sr As New StreamReader(filePath)

            While Not sr.EndOfStream
                Dim line As String = sr.ReadLine()


                ' Dividir la línea en valores utilizando el delimitador ";"
                Dim values As String() = DividirLinea(line)

                ' Limpiar valores envueltos entre comillas dobles, si existen
                For i As Integer = 0 To values.Length - 1
                    ' A field read as "a;b" with its surrounding quotes becomes a;b here.
                    If values(i).StartsWith("""") AndAlso values(i).EndsWith("""") Then
                        values(i) = values(i).Substring(1, values(i).Length - 2)
                    End If
                Next

                ' Agregar la línea al DataGridView
                dgv.Rows.Add(values)
            End While

        End Using
    End Sub

    ''' <summary>
    ''' Splits on ";" outside quotes. A quote at the start of a field opens quoting, and inside
    ''' quotes a quote closes it only if it is the last character or is followed by ";". The quotes
    ''' stay in the field, so True;"a;b";X gives True, "a;b" and X. An empty line yields one empty
    ''' field, and a trailing ";" adds an empty last field.
    ''' </summary>
    Private Function DividirLinea(line As String) As String()
        Dim campos As New List(Of String)
        Dim actual As New StringBuilder()
        Dim enComillas As Boolean = False
        For p As Integer = 0 To line.Length - 1
            Dim c As Char = line(p)
            If enComillas Then
                If c = """"c AndAlso (p = line.Length - 1 OrElse line(p + 1) = ";"c) Then enComillas = False
                actual.Append(c)
            ElseIf c = ";"c Then
                campos.Add(actual.ToString())
                ' Setting Length to 0 reuses the builder for the next field.
                actual.Length = 0
            Else
                If c = """"c AndAlso actual.Length = 0 Then enComillas = True
                actual.Append(c)
            End If
        Next
        ' The last field has no ";" after it, so it is added once the loop ends.
        campos.Add(actual.ToString())
        Return campos.ToArray()
    End Function

    ''' <summary>
    ''' Both KeyUp and MouseUp record the current row first. They toggle the checkbox only when the
    ''' current cell is in column 0, so picking another column just moves slrow1.
    ''' </summary>
    Private Sub dbfact_KeyUp(sender As Object, e As KeyEventArgs) Handles DbFact.KeyUp
        If Me.DbFact.Rows.Count = 0 Then Exit Sub
        slrow1 = Me.DbFact.CurrentRow.Index

        If Me.DbFact.CurrentCell.ColumnIndex <> 0 Then Exit Sub
        Accione()
    End Sub

    Private Sub dbfact_MouseUp(sender As Object, e As MouseEventArgs) Handles DbFact.MouseUp
        If DbFact.Rows.Count = 0 Then Exit Sub
        slrow1 = Me.DbFact.CurrentRow.Index

        If Me.DbFact.CurrentCell.ColumnIndex <> 0 Then Exit Sub
        Accione()
    End Sub

    ''' <summary>
    ''' Flips the apply flag of row slrow1 and turns on Edit and Delete, so those buttons only
    ''' become active after a click or key in the checkbox column. CBool accepts both a Boolean and
    ''' the True or False text loaded from the file.
    ''' </summary>
    Sub Accione()

        If Me.DbFact.RowCount = 0 Then Exit Sub

        If CBool(Me.DbFact(0, slrow1).Value) Then
            Me.DbFact(0, slrow1).Value = False
        Else
            Me.DbFact(0, slrow1).Value = True
        End If

        Me.TlEdit.Enabled = True
        Me.TlKill.Enabled = True

    End Sub
    ''' <summary>
    ''' Counts only rows whose update and due cells both pass IsDate. Such a row is overdue when its
    ''' due date is earlier than its update date, and on time otherwise.
    ''' </summary>
    Public Sub sumarData()
        Dim positivos, negativo, i As Integer

        For i = 0 To Me.DbFact.RowCount - 1

            If IsDate(Me.DbFact(3, i).Value) = True And IsDate(Me.DbFact(4, i).Value) = True Then
                Dim actual As Date = Me.DbFact(3, i).Value
                Dim vence As Date = Me.DbFact(4, i).Value

                If vence < actual Then
                    negativo += 1
                Else
                    positivos += 1
                End If
            End If

        Next

        ' After the For loop, i equals RowCount, so the total also includes rows without valid
        ' dates. With 3 rows, where one falls due before its update date and one has a blank date,
        ' the labels show 3, 1 and 1.
        Me.lblDocumentos.Text = i
        lblAtiempo.Text = positivos
        lblVencidos.Text = negativo
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        If Me.DbFact.Rows.Count = 0 Then Exit Sub
        Dim dialog As New SaveFileDialog

        dialog.Title = "Exportar Deberes Formales"
        ' The separator passed to ExportarReporteS is ";" whichever filter the user picks.
        dialog.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If (dialog.ShowDialog() = Windows.Forms.DialogResult.OK) Then

                ' A dialog error is caught and shown here; a failed export returns False and is shown too.
                If Not ExportarReporteS(DbFact, dialog.Title, dialog.FileName, "", ";", False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Critical, dialog.Title)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, dialog.Title)

        End Try
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        If Me.DbFact.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)

    End Sub

    ''' <summary>
    ''' Prints only when i is 0; any other value does nothing. It lists grid columns 1 to 5 without
    ''' the checkbox, gives the description 350 and each other column 100, and puts the editor's
    ''' current dates in the subtitle as the range.
    ''' </summary>
    Public Sub Imprimirtodos(i As Short, iNorma As Boolean)
        Dim cH() As Integer
        Dim AnchoTotal() As Integer
        Dim cAlign() As Integer
        Dim anchoCA() As Integer
        Dim imprimioCA As Boolean = False
        Dim ColCabeUno() As String
        Dim ColCabeAlign() As Integer
        Dim OP1 As New OpcionPrint
        If i = 0 Then
            cH = {1, 2, 3, 4, 5}
            AnchoTotal = {350, 100, 100, 100, 100}
            cAlign = {0, 350, 100, 100, 100}
            ColCabeAlign = New Integer(4) {}
            ColCabeUno = {"", "", "", "", ""}
            anchoCA = {350, 100, 100, 100, 100}

            OP1.MadeReportPrinted(iNorma, DbFact, DbFact.RowCount - 1, "Lista de Deberes Formales", "Rango " & Me.date1.Text & " - " & date2.Text, 6, 7, False, cH, AnchoTotal, cAlign, ColCabeAlign, ColCabeUno, anchoCA, 0, True)
        End If

    End Sub

    ''' <summary>
    ''' Delete reuses Relleno to take the row out and then clears the editor. TlSave makes the
    ''' removal permanent, and TlCancel undoes it.
    ''' </summary>
    Private Sub TlKill_Click(sender As Object, e As EventArgs) Handles TlKill.Click
        If Me.DbFact.RowCount = 0 Then Exit Sub

        TlKill.Enabled = False
        TlEdit.Enabled = False
        TlEdit.Enabled = False
        TlCancel.Enabled = True
        TlSave.Enabled = True

        Relleno()
        DatosClear()
    End Sub
End Class
