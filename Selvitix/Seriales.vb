' Runs a serial-number entry dialog whose behaviour depends on the form caption. Scanned or typed
' serials are checked and collected in the lserial list. On Accept they are joined as
' "serial#serial#" text and sent to a sales grid, an adjustments or transfers grid, a .dat file,
' or labels on the returns and consignment forms. textbox1 is both the entry box and, through its
' Items, the pool of serials still available: Seriales_Load fills the pool from the product's .dat
' file, each accepted entry leaves it, removals can put it back, and Grabar writes the remaining
' pool back to that file. Menu items add import, export and comparison against text files with one
' serial per line.
Imports System.Text

Public Class Seriales
    Private lupi As Boolean

    ''' <summary>
    ''' Loads an existing "#"-terminated serial string into lserial. For example, "A1#B2#" splits
    ''' into "A1", "B2" and "", and the loop stops before the last piece, so only the two serials
    ''' are added. A final piece with no trailing "#" is not loaded, and empty pieces from "##" are
    ''' skipped. The list is cleared and the column set up even when DetallRow is empty, which exits
    ''' before anything is added. Parsing errors are swallowed.
    ''' </summary>
    Friend Sub Aserial(ByVal DetallRow As String)
        Dim prod() As String
        lserial.Items.Clear()
        lserial.Columns.Add("Seriales", 230, HorizontalAlignment.Left)
        lserial.GridLines = True
        lserial.View = View.Details
        '_______________
        If DetallRow = Nothing Then
            Exit Sub
        End If
        Try
            prod = Split(DetallRow, "#")
            Dim i As Integer
            For i = LBound(prod) To UBound(prod) - 1
                If Len(prod(i)) > 0 Then
                    lserial.Items.Add(prod(i))
                End If
            Next 'i
            lbltotalser.Text = lserial.Items.Count
            ' Once the preloaded count equals the number in lblcuantoss, no more serials can be
            ' typed.
            If lserial.Items.Count = Val(lblcuantoss.Text) Then
                textbox1.Enabled = False
            End If
        Catch px As Exception
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Dispatches on the caption, which selects the mode. In the two edit modes the result goes
    ''' into column 12 of the adjustments grid or column 11 of the transfers grid, and Grabar then
    ''' saves the reduced pool to lblcode's .dat file. In the default sales mode Grabar runs only
    ''' when SerIn is set. In include mode lblwho, with apostrophes stripped, names the file;
    ''' elsewhere it holds a grid row index.
    ''' </summary>
    Private Sub Btnaccetp_Click(sender As Object, e As EventArgs) Handles Btnaccetp.Click
        If Me.Text = "Incluir Seriales" Then
            incluir(Replace(Me.lblwho.Text, "'", ""))
        ElseIf Me.Text = "Editar Seriales - Ajustes" Then
            agregar1(AjustesAll.dbajuste, 12)
            Grabar(lblcode.Text)
        ElseIf Me.Text = "Editar Seriales - Traslados" Then
            agregar1(Traslados.DbTrasl, 11)
            Grabar(lblcode.Text)
        ElseIf Me.Text = "Devolver Seriales Seleccionados" Then
            agregar2(textbox1.Tag)
        ElseIf Me.Text = "Escoger Seriales Especificos" Then
            agregar3(textbox1.Tag)
        Else
            agregar()
            If SerIn = True Then 'si esta activo el suministro de seriales en procesos de salida
                Grabar(lblcode.Text)
            End If
        End If
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Writes the joined serials, upper-cased, into column 10 of the ventas.db1 row whose index is
    ''' in lblwho, then saves the order through GuardarAqui with the number in lblpedido. The text
    ''' is cut to its first 1500 characters before the warning appears, so with 1600 characters only
    ''' 1500 reach the grid.
    ''' </summary>
    Private Sub agregar()
        Dim total As New StringBuilder
        For i = 0 To lserial.Items.Count - 1
            total.Append(lserial.Items(i).Text & "#")
        Next
        ventas.db1.Item(10, CInt(lblwho.Text)).Value = UCase(Strings.Left(total.ToString, 1500))
        If total.ToString.Length > 1500 Then
            MsgBox("¡Solo se pueden soportar 1500 caracteres en el campo total de seriales!, si sobrepasa este monto debe agrgar los seriales por el area de despacho", MsgBoxStyle.Exclamation, "Seriales de productos")
        End If
        ventas.GuardarAqui(Val(ventas.lblpedido.Text))

    End Sub
    ''' <summary>
    ''' Same join as agregar but into the grid and column the caller gives, with no length limit.
    ''' obji is cast to DataGridView, so any other object fails here.
    ''' </summary>
    Private Sub agregar1(ByVal obji As Object, ByVal ndonde As Integer)
        Dim obj As DataGridView = obji
        Dim total As New StringBuilder
        For i = 0 To lserial.Items.Count - 1
            total.Append(lserial.Items(i).Text & "#")
        Next
        obj.Item(ndonde, CInt(lblwho.Text)).Value = UCase(total.ToString)
    End Sub
    ''' <summary>
    ''' Splits the return list in queda into the serials chosen here and the rest. The chosen ones
    ''' go to Emisiones.lblbucleserial.Tag and the remainder to its Text. For example, queda
    ''' "A#B#C#" with B chosen gives Tag "B#" and Text "A#C#". elrest takes queda only on the first
    ''' pass, so with nothing chosen both values are empty.
    ''' </summary>
    Private Sub agregar2(ByVal queda As String)
        Dim total As New StringBuilder
        Dim elrest As String = ""
        Dim kk As Integer = lserial.Items.Count - 1
        For i = 0 To kk
            total.Append(lserial.Items(i).Text & "#")
            If i = 0 Then elrest = queda
            elrest = Replace(elrest, lserial.Items(i).Text & "#", "") 'queda lo que no fue devuelto en la devolucion
        Next
        Emisiones.lblbucleserial.Tag = total.ToString
        Emisiones.lblbucleserial.Text = elrest
    End Sub
    ''' <summary>
    ''' Same split as agregar2, but the result goes to the consignment form's lblbucleserial.
    ''' </summary>
    Private Sub agregar3(ByVal queda As String)
        Dim total As New StringBuilder
        Dim elrest As String = ""
        Dim kk As Integer = lserial.Items.Count - 1
        For i = 0 To kk
            total.Append(lserial.Items(i).Text & "#")
            If i = 0 Then elrest = queda
            elrest = Replace(elrest, lserial.Items(i).Text & "#", "") 'queda lo que no fue devuelto en la devolucion
        Next
        Consignac.lblbucleserial.Tag = total.ToString
        Consignac.lblbucleserial.Text = elrest
    End Sub
    ''' <summary>
    ''' Overwrites the product's .dat file in the company Data folder with the serials listed here.
    ''' They are written in the same "#"-terminated form that Seriales_Load later reads back as the
    ''' pool. File number 1 is shared by every file routine on this form, so it must be closed on
    ''' all paths; Finally closes it again after success or failure.
    ''' </summary>
    Private Sub incluir(ByVal elcodigo As String)
        Dim total As New StringBuilder
        For i = 0 To lserial.Items.Count - 1
            total.Append(lserial.Items(i).Text & "#")
        Next
        Try
            FileOpen(1, RutaMain.ToString + EmpFolder + "Data\_" + elcodigo + ".dat", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            PrintLine(1, total.ToString)
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
            MsgBox("No se pudieron guardar los seriales: " & ex.Message, MsgBoxStyle.Exclamation, "Seriales de productos")
        Finally
            FileClose(1)
        End Try
    End Sub
    ''' <summary>
    ''' Saves what is left in textbox1's pool, not the chosen list, to the same .dat file, so
    ''' serials taken in this dialog drop out of the stored pool. Apostrophes are removed from each
    ''' entry.
    ''' </summary>
    Private Sub Grabar(ByVal elcodigo As String)
        Dim total As New StringBuilder
        For i = 0 To textbox1.Items.Count - 1
            total.Append(Replace(textbox1.Items(i), "'", "") & "#")
        Next
        Try
            FileOpen(1, RutaMain.ToString + EmpFolder + "Data\_" + elcodigo + ".dat", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            PrintLine(1, total.ToString)
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
            MsgBox("No se pudieron guardar los seriales: " & ex.Message, MsgBoxStyle.Exclamation, "Seriales de productos")
        End Try
    End Sub
    ''' <summary>
    ''' Esc closes the dialog without saving. Enter checks the typed serial and refuses it if it is
    ''' already in lserial. In return mode it must appear in the list held in textbox1.Tag. In
    ''' include mode with SerIn it must not already be in the pool, and in the other modes with
    ''' SerIn it must be in the pool. Without SerIn any text is accepted. "#" is removed before
    ''' adding because it is the separator.
    ''' </summary>
    Private Sub Textbox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles textbox1.KeyPress
        If e.KeyChar = Chr(27) Then
            Me.Close() : Me.Dispose()
        End If
        If e.KeyChar = Chr(13) Then 'si se grabo el serial
            If textbox1.Text = "" Then Exit Sub
            textbox1.Text = Replace(textbox1.Text, "'", "")
            If Me.Text = "Devolver Seriales Seleccionados" Then textbox1.Text = textbox1.Text.ToUpper
            If Autenticooo(Replace(textbox1.Text, "#", "")) = True Then
                MsgBox("¡Ya existe este serial!", MsgBoxStyle.Exclamation, "Serial existente")
                Exit Sub
            End If
            If Me.Text = "Devolver Seriales Seleccionados" Then

                ' An empty Tag means no list of returnable serials was supplied. Exit and the file
                ' menu, disabled in Seriales_Load for this mode, are re-enabled so the user can
                ' leave.
                If textbox1.Tag = "" Then 'si no se entrega lista salir
                    btnsalir.Enabled = True
                    mnufile.Enabled = True
                    Exit Sub
                Else
                    ' The match is made on the upper-cased text, and the serial is added upper-cased.
                    If Checkinlist(textbox1.Tag, textbox1.Text.ToUpper) = True Then
                        lserial.Items.Add(Replace(textbox1.Text, "#", ""))
                    Else
                        MsgBox("¡El serial " & textbox1.Text & " No esta vinculado a la deovolución", MsgBoxStyle.Exclamation, "Serial Incorrecto")
                        Exit Sub
                    End If
                End If
            ElseIf Me.Text = "Incluir Seriales" Then 'si lo que se desea es ingresar seriales directamente
                If SerIn = True Then 'si solicita seriales
                    If ANTICOPIA(textbox1.Text) = False Then
                        lserial.Items.Add(Replace(textbox1.Text, "#", ""))
                    Else
                        MsgBox("¡Serial Incorrecto!", MsgBoxStyle.Exclamation, "Serial Incorrecto")
                        Exit Sub
                    End If
                Else 'no solicita seriales
                    lserial.Items.Add(Replace(textbox1.Text, "#", ""))
                End If
            Else
                If SerIn = True Then 'si solicita seriales
                    If ANTICOPIA(textbox1.Text) = True Then
                        lserial.Items.Add(Replace(textbox1.Text, "#", ""))
                    Else
                        MsgBox("¡Serial Incorrecto!", MsgBoxStyle.Exclamation, "Serial Incorrecto")
                        Exit Sub
                    End If
                Else 'no solicita seriales

                    lserial.Items.Add(Replace(textbox1.Text, "#", ""))

                End If
            End If
            lbltotalser.Text = lserial.Items.Count
            ' Once the count reaches the quantity in lblcuantoss, entry is locked and focus moves
            ' to Accept. The label text is converted to a number for the comparison, so "3"
            ' matches after the third serial.
            If lserial.Items.Count = lblcuantoss.Text Then
                textbox1.Enabled = False
                Btnaccetp.Enabled = True
                Btnaccetp.Focus()
            End If
            ' The accepted serial leaves the pool so it cannot be chosen twice. FindStringExact
            ' ignores case, so the pool entry is found however the serial was typed.
            If textbox1.Items.Count > 0 Then
                Dim jk As Integer = textbox1.FindStringExact(Replace(textbox1.Text, "#", ""))
                If jk < 0 Then
                Else
                    textbox1.Items.RemoveAt(jk)
                End If
            End If
            textbox1.Text = ""
        End If
    End Sub
    ''' <summary>
    ''' Returns True when what equals the text of any lserial item, compared exactly and with case.
    ''' The scan does not stop at the first match.
    ''' </summary>
    Private Function Autenticooo(ByVal what As String) As Boolean
        Dim i As Integer
        Dim dondeva As Boolean = False 'si no se encuentra el item
        For i = 0 To lserial.Items.Count - 1
            If what = lserial.Items.Item(i).Text Then
                dondeva = True
            End If
        Next
        Return dondeva
    End Function
    ''' <summary>
    ''' Returns True when quelo equals one of the "#"-terminated entries in what, using the same
    ''' split rule as Aserial. Either argument empty gives False, and split errors are swallowed and
    ''' also give False.
    ''' </summary>
    Private Function Checkinlist(ByVal what As String, ByVal quelo As String) As Boolean
        Dim encontrado As Boolean = False
        If what = "" Or quelo = "" Then
            Return encontrado
        End If

        Dim prod() As String
        Try
            prod = Split(what, "#")
            Dim i As Integer
            For i = LBound(prod) To UBound(prod) - 1
                If Len(prod(i)) > 0 Then
                    If prod(i) = quelo Then
                        encontrado = True
                    End If
                End If
            Next 'i

        Catch px As Exception
        End Try

        Return encontrado
    End Function
    ''' <summary>
    ''' Returns True when what equals one of the pool entries in textbox1.Items. Include mode needs
    ''' False (a new serial); the other modes with SerIn need True (a serial from the stored pool).
    ''' </summary>
    Private Function ANTICOPIA(ByVal what As String) As Boolean
        Dim i As Integer
        Dim dondeva As Boolean = False 'si no se encuentra el item
        For i = 0 To textbox1.Items.Count - 1
            If what = textbox1.Items(i) Then
                dondeva = True
            End If
        Next
        Return dondeva
    End Function

    Private Sub Textbox1_TextChanged(sender As Object, e As EventArgs) Handles textbox1.TextChanged
        ' Shows the length of the typed serial while the user types or scans.
        lblletras.Text = Len(textbox1.Text)
    End Sub

    Private Sub RemoverTodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoverTodosToolStripMenuItem.Click
        ' Outside include mode the removed serials go back to the pool so they can be picked
        ' again; in include mode they are simply dropped. Entry is re-enabled because the count is
        ' now below the target.
        If Me.Text <> "Incluir Seriales" Then
            For i = 0 To lserial.Items.Count - 1
                textbox1.Items.Add(lserial.Items(i).Text)
            Next
        End If
        lserial.Items.Clear()
        lbltotalser.Text = lserial.Items.Count
        textbox1.Enabled = True
    End Sub

    Private Sub RemoverToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemoverToolStripMenuItem.Click
        ' The focused serial goes back to the pool only when SerIn is set and the dialog is not in
        ' include mode.
        If SerIn = True And Me.Text <> "Incluir Seriales" Then
            textbox1.Items.Add(lserial.FocusedItem.Text)
        End If

        lserial.Items.RemoveAt(lserial.FocusedItem.Index)
        lbltotalser.Text = lserial.Items.Count
        textbox1.Enabled = True
    End Sub

    Private Sub lserial_Click(sender As Object, e As EventArgs) Handles lserial.Click
        ' Any click on the list opens the ct1 context menu at the list's position.
        ct1.Show(lserial, lserial.Location)
    End Sub

    Private Sub lserial_KeyUp(sender As Object, e As KeyEventArgs) Handles lserial.KeyUp
        If lserial.Items.Count = 0 Then Exit Sub
        ' Delete removes the focused serial. Unlike the Remover menu item, it does not put the
        ' serial back into the pool.
        If e.KeyCode = Keys.Delete Then
            lserial.Items.RemoveAt(lserial.FocusedItem.Index)
            lbltotalser.Text = lserial.Items.Count
            textbox1.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Moves the focused serial back into the entry box for correction; pressing Enter runs all the
    ''' checks again. The serial is not put back into the pool.
    ''' </summary>
    Private Sub EditarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EditarToolStripMenuItem.Click
        If lserial.Items.Count = 0 Then Exit Sub
        textbox1.Text = lserial.FocusedItem.Text
        lserial.Items.RemoveAt(lserial.FocusedItem.Index)
        lbltotalser.Text = lserial.Items.Count
        textbox1.Enabled = True
        textbox1.Focus()
    End Sub

    ''' <summary>
    ''' Prepares the pool for each mode. Include mode shows import, export and compare and starts
    ''' with an empty pool. Return mode clears the pool and disables exit and the file menu, so the
    ''' dialog is left through Accept. The other modes load the pool from the product's .dat file
    ''' only when SerIn is set.
    ''' </summary>
    Private Sub Seriales_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Me.Text = "Incluir Seriales" Then 'incluye la opcion de importar y exportar
            ImportarSerialesDesdeArchivoToolStripMenuItem.Visible = True
            ExportarToolStripMenuItem.Visible = True
            CompararSerialesContraArchivoToolStripMenuItem.Visible = True
            'deja todo listo para que el usuario cargue los seriales manualmente mediante cualquier lector o digitandolo
            textbox1.Items.Clear()
        ElseIf Me.Text = "Devolver Seriales Seleccionados" Then
            textbox1.Items.Clear()
            btnsalir.Enabled = False
            mnufile.Enabled = False
        Else
            If Not SerIn Then Exit Sub 'si no es verdadero no se piden los seriales
            'Cargar los seriales que ya estan seleccionados en ventas desde el archivo
            Dim prod As New StringBuilder
            Try
                FileOpen(1, RutaMain.ToString + EmpFolder + "Data\_" + lblcode.Text + ".dat", OpenMode.Input)
                ' Only the last line of the file is kept, because prod is emptied on each pass;
                ' the writers on this form put everything on one line. "{" is removed from the
                ' text. A missing or unreadable file leaves prod empty, so the pool stays empty.
                Do Until EOF(1)
                    prod.Length = 0
                    prod.Append(Replace(LineInput(1), "{", "")) 'Line input lee si tener en cuenta las marcas del Chr(26)
                Loop
                FileClose(1)
            Catch ex As Exception
                FileClose(1)
            End Try
            textbox1.Items.Clear()
            If prod.Length = 0 Then Exit Sub 'si no hay nada que cargar se sale
            '_______________________
            Dim qrows() As String
            Try
                qrows = Split(prod.ToString, "#")
                Dim i As Integer
                ' Same "#"-terminated split as Aserial, this time filling the pool.
                For i = LBound(qrows) To UBound(qrows) - 1
                    If Len(qrows(i)) > 0 Then
                        textbox1.Items.Add(qrows(i))
                    End If
                Next 'i
                prod.Length = 0
            Catch ex As Exception

            End Try
        End If
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem.Click
        ' Exports lserial to a chosen .csv or .txt file. An empty opt writes one serial per line,
        ' and errors after the dialog are swallowed.
        If lserial.Items.Count = 0 Then Exit Sub
        Dim save As New SaveFileDialog
        save.Title = "Exportar Lista de Seriales"
        save.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto (*.txt) |*.txt"
        Try
            If save.ShowDialog() = DialogResult.OK Then
                If ExportarListado(save.FileName, "") = True Then
                    MsgBox("Lista de Seriales Exportado Satisfactoriamente", MsgBoxStyle.Information, "Satisfactorio")
                Else
                    MsgBox("No se pudo exportar", MsgBoxStyle.Exclamation, "Imposible Exportar")
                End If
            End If
        Catch ex As Exception

        End Try
        '_____________________________________________________________
    End Sub

    ''' <summary>
    ''' opt "-" or "," puts that character after each serial; any other value puts each serial on
    ''' its own line. The whole text is written with one PrintLine, which adds a final line end, so
    ''' "," with A and B gives "A,B," and then a newline. The progress bar moves one step per
    ''' serial. On any error the file is closed and False is returned.
    ''' </summary>
    Public Function ExportarListado(ByVal nfile As String, ByVal opt As String) As Boolean
        Try
            Dim Textlinea As New StringBuilder
            FileOpen(1, nfile, OpenMode.Output)
            Textlinea.Length = 0
            pbs1.Visible = True
            pbs1.Maximum = lserial.Items.Count
            pbs1.Value = 0
            For i = 0 To lserial.Items.Count - 1
                If opt = "-" Then
                    Textlinea.Append(lserial.Items(i).Text + "-")
                ElseIf opt = "," Then
                    Textlinea.Append(lserial.Items(i).Text + ",")
                Else
                    Textlinea.Append(lserial.Items(i).Text + vbCrLf)
                End If
                pbs1.Value += 1
            Next
            PrintLine(1, Textlinea.ToString)
            FileClose(1) 'cierra el archivo_
            pbs1.Visible = False
            Return True
        Catch ex As Exception
            FileClose(1)
            pbs1.Visible = False
            Return False
        End Try
    End Function

    Private Sub ImportarSerialesDesdeArchivoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImportarSerialesDesdeArchivoToolStripMenuItem.Click
        ' Import is refused unless SerIn is set.
        If Not SerIn Then
            MsgBox("No esta configurado para almacenar seriales", MsgBoxStyle.Exclamation, "No permitido")
            Exit Sub
        End If
        Dim open1 As New OpenFileDialog
        open1.Title = "Importar Lista de Seriales"
        open1.Filter = "Archivo de texto (*.txt) |*.txt"
        Try
            If open1.ShowDialog() = DialogResult.OK Then
                If ImportarListado(open1.FileName, "") = True Then
                    MsgBox("Listado de Seriales Importado y Combinado Satisfactoriamente", MsgBoxStyle.Information, "Satisfactorio")
                Else
                    MsgBox("No se pudo Importar", MsgBoxStyle.Exclamation, "Imposible Importar")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Merges a text file with one serial per line into lserial. Each line is trimmed, apostrophes
    ''' and "#" are removed, and blank lines and serials already listed are skipped, so importing
    ''' the same file twice adds nothing. opt is not used. Entry and Accept are disabled while the
    ''' file is read.
    ''' </summary>
    Public Function ImportarListado(ByVal nfile As String, ByVal opt As String) As Boolean
        Try
            Dim linea As String
            textbox1.Enabled = False 'no to permitirle escribir
            Btnaccetp.Enabled = False
            pbs1.Visible = True
            pbs1.Maximum = lserial.Items.Count
            ' The number of lines is not known in advance, so the bar has at least 100 steps and
            ' wraps to 0 whenever it fills. It shows activity, not progress.
            If pbs1.Maximum < 100 Then
                pbs1.Maximum = 100
            End If

            pbs1.Value = 0
            FileOpen(1, nfile, OpenMode.Input)
            Do Until EOF(1)
                linea = Trim(LineInput(1))
                If linea <> "" Then
                    linea = Replace(Replace(linea, "'", ""), "#", "") 'por si acaso
                    'añado siempre y cuando no este duplicado
                    If Autenticooo(linea) = False Then lserial.Items.Add(linea)
                    'DESCARTO SI ESTA DUPLICADO
                    '_______________________________________________
                End If
                If pbs1.Value >= pbs1.Maximum Then
                    pbs1.Value = 0
                Else
                    pbs1.Value += 1
                End If
            Loop
            lbltotalser.Text = lserial.Items.Count
            ' With no serials after the import, entry and Accept stay disabled.
            If lserial.Items.Count >= 1 Then
                textbox1.Enabled = True
                Btnaccetp.Enabled = True
                Btnaccetp.Focus()
            End If
            FileClose(1) 'cierra el archivo_
            pbs1.Visible = False
            Return True
        Catch ex As Exception
            FileClose(1)
            pbs1.Visible = False
            Return False
        End Try

    End Function

    Private Sub CompararSerialesContraArchivoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CompararSerialesContraArchivoToolStripMenuItem.Click
        If lserial.Items.Count = 0 Then Exit Sub
        Dim open1 As New OpenFileDialog
        open1.Title = "Comparar Lista de Seriales"
        open1.Filter = "Archivo de texto (*.txt) |*.txt"
        Try
            If open1.ShowDialog() = DialogResult.OK Then
                ' CompararListado returns the number of file serials not found in lserial, 0 for
                ' none, or -1 after showing its own error; -1 matches neither branch.
                Dim kk As Integer = CompararListado(open1.FileName)
                If kk > 0 Then
                    ' The rows are already in Lreports.Dbh from CompararListado. The report form
                    ' is titled, shown inside Main with the difference count, and this dialog
                    ' closes.
                    Lreports.lbltitulor.Text = "Seriales No Encontrados en Listado actual"
                    Lreports.MdiParent = Main
                    Lreports.Label1.Text = "07"
                    Lreports.BorrarAqui()
                    Lreports.lbl1.Text = "Diferencias"
                    Lreports.lblp1.Text = kk
                    Lreports.Show()
                    Me.Close() : Me.Dispose()
                ElseIf kk = 0 Then
                    MsgBox("No se encontraron diferencias", MsgBoxStyle.Information, "No encontradas diferencias")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Lists only file serials missing from the current list, not the reverse, and a serial
    ''' repeated in the file is listed each time. Any error is shown to the user and returns -1.
    ''' </summary>
    Public Function CompararListado(ByVal nfile As String) As Integer
        Try
            Dim linea As String
            textbox1.Enabled = False 'no to permitirle escribir
            Btnaccetp.Enabled = False
            pbs1.Visible = True
            pbs1.Maximum = lserial.Items.Count
            If pbs1.Maximum < 100 Then
                pbs1.Maximum = 100
            End If
            pbs1.Value = 0
            ' The report grid is reset to a single Serial column before rows are added, so earlier
            ' contents are discarded.
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()
            Lreports.Dbh.Columns.Add(0, "Serial")
            FileOpen(1, nfile, OpenMode.Input)
            Do Until EOF(1)
                linea = Trim(LineInput(1))
                If linea <> "" Then
                    linea = Replace(Replace(linea, "'", ""), "#", "") 'por si acaso
                    If Autenticooo(linea) = False Then
                        Lreports.Dbh.Rows.Add(New Object() {linea})
                    End If
                    '_______________________________________________
                End If
                ' Same wrapping progress bar as in ImportarListado, because the file's length is
                ' unknown.
                If pbs1.Value >= pbs1.Maximum Then

                    pbs1.Value = 0
                Else
                    pbs1.Value += 1
                End If
            Loop
            FileClose(1) 'cierra el archivo_
            pbs1.Visible = False
            Return Lreports.Dbh.RowCount
        Catch ex As Exception
            FileClose(1)
            pbs1.Visible = False
            MsgBox("No se pudo leer el archivo: " & ex.Message, MsgBoxStyle.Exclamation, "Imposible Comparar")
            Return -1
        End Try
    End Function

End Class
