' Saves, reloads, browses, prints, exports and emails service orders, keeping each order as a text
' file "<number>.Dx1" under the company's OrServ folder. Saving turns the form fields into a
' caret-separated header line ("*") and footer line ("~"), then writes one tab-separated line
' ("{") per grid row. Loading reads each line by its prefix back into the same controls, so field
' order in the writer and the reader must stay in step. A new order first gets a number from
' AumentarNumbers("ñ") and an entry in a monthly index file. imaxlejos caps the "next" button and
' is set on save and by the "last" button.
Imports System.Text
Partial Public Class OrderServices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without a return type, so it returns Object, which here always holds the Boolean
    ''' from GuardaOrdenServicio. A number is assigned only when the label has none, so saving an
    ''' order that is being edited overwrites its existing file.
    ''' </summary>
    Public Function GuardaOrdenCompraAqui()
        lbldate.Text = Main.LblFecaja.Text
        Dim headx As String
        Dim footerX As String
        ' Val gives 0 for empty or non-numeric text, so a fresh order (label blank or "0") takes
        ' this branch and an edited order keeps its number.
        If Val(lblordennro.Text) = 0 Then
            lblordennro.Text = AumentarNumbers("ñ")


            ' The label text is converted to a Date implicitly; text that does not parse raises an
            ' exception here, before any file is written.
            Dim ilFechain As Date = Main.LblFecaja.Text
            Dim LoUnDia As String
            ' The month is padded to two digits, so a date in March gives "03-" followed by the
            ' four-digit year, and every order of that month shares one index file.
            LoUnDia = Format(ilFechain.Month, "00") & "-" & ilFechain.Year
            ' One caret-separated index line is appended per new order: subject, date, number,
            ' provider name, provider id document, provider id, then txte2 before txte1. Edits
            ' skip this block, so re-saving never duplicates an index entry.
            GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "OrServ\" & "ilcserv" & LoUnDia & ".dat", cmbsujeto.Text & "^" & Main.LblFecaja.Text & "^" & Val(lblordennro.Text) & "^" & txtprov.Text & "^" & txtrifprov.Text & "^" & txtidprov.Text & "^" & txte2.Text & "^" & txte1.Text)
        End If
        ' Field positions 0 to 10 must match what AbrirOrdensitas reads back: number, date,
        ' subject, id, id document, name, address, mail, phone, contact, reference. Two empty
        ' fields follow.
        headx = Val(lblordennro.Text) & "^" & Main.LblFecaja.Text & "^" & cmbsujeto.Text & "^" & txtidprov.Text & "^" & txtrifprov.Text & "^" & txtprov.Text & "^" & txtdir.Text & "^" & txtmail.Text & "^" & txttelef.Text & "^" & txtpersoncont.Text & "^" & txtreferencia1.Text & "^" & "^"
        ' Positions 0 to 9 are order type, product id and txte1 to txte8, which the reader
        ' restores. txte5 is written again at position 10, followed by empty fields, and nothing
        ' past position 9 is read back.
        footerX = cmbtipoorden.Text & "^" & lblidproduct.Text & "^" & txte1.Text & "^" & txte2.Text & "^" & txte3.Text & "^" & txte4.Text & "^" & txte5.Text & "^" & txte6.Text & "^" & txte7.Text & "^" & txte8.Text & "^" & txte5.Text & "^" & "^" & "^" & "^" & "^"


        ' The grid is passed as Object and cast back to DataGridView inside GuardaOrdenServicio.
        Return GuardaOrdenServicio(db1, Val(lblordennro.Text), headx, footerX)


    End Function

    ''' <summary>
    ''' OpenMode.Output creates or truncates the file, so the whole order is rewritten on every
    ''' save. Returns False after showing the error and logging it through Errores_locales.
    ''' </summary>
    Private Function GuardaOrdenServicio(obji As Object, Nroordenc As Integer, headstr As String, footstr As String) As Boolean
        Dim Rows As Integer
        Dim cols As Integer
        Dim SubT As String
        Dim dbf1 As DataGridView
        ' Implicit cast outside the Try: anything but a DataGridView throws here, and no file is
        ' opened.
        dbf1 = obji
        Dim IBFDIR As String

        IBFDIR = RutaMain.ToString & EmpFolder & "OrServ\"
        ' Creating the folder first keeps FileOpen from failing on the very first order of a
        ' company.
        If My.Computer.FileSystem.DirectoryExists(IBFDIR) = False Then
            My.Computer.FileSystem.CreateDirectory(IBFDIR)
        End If
        Try
            ' File number 1 is also used by AbrirOrdensitas and DocHtmlaString. Each of them
            ' closes it before returning, because opening number 1 while it is still open raises
            ' an error.
            FileOpen(1, IBFDIR & Nroordenc & ".Dx1", OpenMode.Output)
            PrintLine(1, "*" & headstr)
            PrintLine(1, "~" & footstr)
            For Rows = 0 To dbf1.Rows.Count - 1
                SubT = ""
                For cols = 0 To dbf1.ColumnCount - 1
                    ' Every cell is followed by a tab, so each row line ends with one. For
                    ' example, cells "Repair", "USD", 150, "x" become
                    ' "{Repair<tab>USD<tab>150<tab>x<tab>". A tab inside a cell would shift the
                    ' columns on reload.
                    SubT = SubT & dbf1.Item(cols, Rows).Value & vbTab
                Next
                PrintLine(1, "{" & SubT)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            ' Closing in the handler frees file number 1 for later reads and writes.
            FileClose(1)
            MsgBox(ex.Message)
            Errores_locales(Err.Number, ex.Message, "Guardando Ordenes de Servicio")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, with a message and focus on a
    ''' related control. Nothing is saved unless a provider, grid rows, an order type and the first
    ''' two detail fields are present.
    ''' </summary>
    Private Sub Tlsave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tlsave.Click
        If txtrifprov.Text = "" Then
            MsgBox("No puede almacenar una Orden de Servicio sin definir un proveedor o Cliente", MsgBoxStyle.Exclamation, "Sujeto no definido")
            txtrifprov.Focus()
            Exit Sub
        ElseIf txtprov.Text = "" Then
            MsgBox("No puede almacenar una Orden de Servicio sin los datos del proveedor o Cliente", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrifprov.Focus()
            Exit Sub
        ElseIf db1.Rows.Count = 0 Then
            MsgBox("No puede almacenar una Orden de servicios sin definir los conceptos o definiciones", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtconcepto.Focus()
            Exit Sub
        ElseIf cmbtipoorden.Text = "" Then
            MsgBox("No puede almacenar una Orden de Servicio sin Definir los detalles o caracteristicas", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbtipoorden.Focus()
            Exit Sub
        ElseIf txte1.Text = "" Then
            MsgBox("No puede almacenar una Orden de Servicio sin Definir al menos " & lble1.Text, MsgBoxStyle.Exclamation, "Datos incompletos")
            txte1.Focus()
            Exit Sub
        ElseIf txte2.Text = "" Then
            MsgBox("No puede almacenar una Orden de Servicio sin Definir al menos " & lble2.Text, MsgBoxStyle.Exclamation, "Datos incompletos")
            txte2.Focus()
            Exit Sub
        End If
        ' Only after a successful write is the order reloaded from disk, so the form shows what
        ' was actually stored. The form is then locked into view mode, and EsMuyNuevo = 0 lets
        ' Edit proceed.
        If GuardaOrdenCompraAqui() Then
            lbldate.Text = Main.LblFecaja.Text
            Txtordensita.Text = lblordennro.Text
            ' The "next" button is capped at this value, so it becomes the number just saved.
            imaxlejos = Val(lblordennro.Text)
            MostrarOrdensitas(Val(lblordennro.Text))
            lockpanel(True)
            lockFunciones(True)
            tlsave.Enabled = False
            tlcancel.Enabled = False
            tledit.Enabled = True
            tlnew.Enabled = True
            tldevol1.Enabled = False
            EsMuyNuevo = 0
        End If

    End Sub
    ''' <summary>
    ''' An argument of 0 means "show imaxlejos". If that order's file is missing, the sub returns
    ''' and leaves the form as it is.
    ''' </summary>
    Sub MostrarOrdensitas(ByVal inumerped As Integer)
        If inumerped = 0 Then
            Txtordensita.Text = imaxlejos
        Else
            Txtordensita.Text = inumerped
        End If
        Dim IBFDIR As String
        IBFDIR = RutaMain.ToString & EmpFolder & "OrServ\"
        If My.Computer.FileSystem.DirectoryExists(IBFDIR) = False Then
            My.Computer.FileSystem.CreateDirectory(IBFDIR)
        End If
        If Not My.Computer.FileSystem.FileExists(IBFDIR & Txtordensita.Text & ".Dx1") Then
            Exit Sub
        End If

        AbrirOrdensitas(Val(Txtordensita.Text))
    End Sub



    ''' <summary>
    ''' Clears the form and grid, then handles each line by its first character and ignores unknown
    ''' prefixes. Returns False without touching the form when the file is missing. On an exception
    ''' it closes the file and returns False, and the form may then be only partly filled. On
    ''' success it enables Edit, sets the caption and recalculates totals with SumaOrden.
    ''' </summary>
    Friend Function AbrirOrdensitas(ByVal enfile As String) As Boolean
        Dim IBFDIR As String
        Dim Nomb_arch As String
        IBFDIR = RutaMain.ToString & EmpFolder & "OrServ\"
        If My.Computer.FileSystem.DirectoryExists(IBFDIR) = False Then
            My.Computer.FileSystem.CreateDirectory(IBFDIR)
        End If
        If My.Computer.FileSystem.FileExists(IBFDIR & enfile & ".Dx1") = False Then
            Return False
        End If
        Try
            LimpiarTodo()
            db1.Rows.Clear()
            Dim NombreDirectorioTemporal As String = ""
            Dim SubT As New StringBuilder
            Nomb_arch = IBFDIR & enfile & ".Dx1"
            FileOpen(1, Nomb_arch, OpenMode.Input)
            Do While EOF(1) = False
                ' The 21 slots are discarded, because each Split below replaces the array with one
                ' sized to the line's field count.
                Dim headx(20) As String

                SubT.Length = 0
                SubT.Append(LineInput(1))
                If Microsoft.VisualBasic.Left(SubT.ToString(), 1) = "*" Then
                    ' Mid from position 2 drops the "*" prefix. Adding "^^" yields two extra empty
                    ' fields for short lines, but a line with fewer than 9 fields still lacks
                    ' index 10 and lands in the Catch.
                    headx = Split(Mid(SubT.ToString() & "^^", 2), "^")
                    lblordennro.Text = Val(headx(0))
                    lbldate.Text = headx(1)
                    cmbsujeto.Text = headx(2)
                    txtidprov.Text = headx(3)
                    txtrifprov.Text = headx(4)
                    txtprov.Text = headx(5)
                    txtdir.Text = headx(6)
                    txtmail.Text = headx(7)
                    txttelef.Text = headx(8)
                    txtpersoncont.Text = headx(9)
                    txtreferencia1.Text = headx(10)
                ElseIf Microsoft.VisualBasic.Left(SubT.ToString(), 1) = "~" Then
                    ' Only one "^" is added, so the footer must hold at least 9 fields to reach
                    ' index 9. Footers written by GuardaOrdenCompraAqui carry more than that.
                    headx = Split(Mid(SubT.ToString() & "^", 2), "^")
                    cmbtipoorden.Text = headx(0)
                    lblidproduct.Text = Val(headx(1))
                    txte1.Text = headx(2)
                    txte2.Text = headx(3)
                    txte3.Text = headx(4)
                    txte4.Text = headx(5)
                    txte5.Text = headx(6)
                    txte6.Text = headx(7)
                    txte7.Text = headx(8)
                    txte8.Text = headx(9)
                    LLenarelTipoorden(cmbtipoorden.Text)
                ElseIf Microsoft.VisualBasic.Left(SubT.ToString(), 1) = "{" Then
                    ' The third cell goes through CDbl, so an empty or non-numeric amount throws
                    ' and ends the load. Only the first four cells reach the grid. The currency
                    ' combo and Label2 take column 1 of every row, so the last row's value stays.
                    headx = Split(Mid(SubT.ToString() & vbTab, 2), vbTab)
                    db1.Rows.Add(headx(0), headx(1), My_Formati(CDbl(headx(2)), DecTot, 1), headx(3))
                    cmbtipomenda.Text = headx(1)
                    Label2.Text = cmbtipomenda.Text

                End If
            Loop
            FileClose(1)
            tledit.Enabled = True
            ' NombreDirectorioTemporal is still empty at this point, so the caption ends with the
            ' order number.
            Text = "Orden de Servicio o Solicitud Número # " & Txtordensita.Text & NombreDirectorioTemporal
            SumaOrden()
            Return True
        Catch ex As Exception
            FileClose(1)
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Turns the four navigation buttons on or off together: on after a save, off while editing.
    ''' </summary>
    Sub lockpanel(ByVal fc As Boolean)
        t1.Enabled = fc
        t2.Enabled = fc
        t3.Enabled = fc
        t4.Enabled = fc
    End Sub

    Private Sub Tledit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tledit.Click
        ' Editing is refused while EsMuyNuevo is 1 and for an order with no number yet.
        If EsMuyNuevo = 1 Then Exit Sub
        If Val(lblordennro.Text) = 0 Then Exit Sub

        Dim a As Short
        ' The MsgBoxResult is stored in a Short and compared against vbNo.
        a = MsgBox("¿Desea Modificar la información de esta Orden de Servicio o Solicitud?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Editar Orden de Servicio o Solicitud")
        If a = vbNo Then Exit Sub

        Text = "Editando Orden de Servicio o Solicitud #" & lblordennro.Text
        lockFunciones(False)
        lockpanel(False)
        tlsave.Enabled = True
        tlcancel.Enabled = True
        tledit.Enabled = False
        tlnew.Enabled = False

        SumaOrden()

        txtrifprov.Focus()

    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As Object, ByVal e As EventArgs) Handles t1.Click
        SearchOrderByNumber(0)
    End Sub
    Private Sub ToolStripButton12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles t4.Click
        SearchOrderByNumber(3)
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles t2.Click
        SearchOrderByNumber(1)
    End Sub
    Private Sub T3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles t3.Click
        SearchOrderByNumber(2)
    End Sub
    ''' <summary>
    ''' elo 0 = first, 1 = previous, 2 = next, 3 = last. With current 5 and imaxlejos 8: previous
    ''' goes to 4, next to 6, and next from 8 stays at 8. When the target file is missing, the
    ''' number label is reset to 0, the caption reports it and the form is cleared. The return value
    ''' is never set, so it is 0.
    ''' </summary>
    Private Function SearchOrderByNumber(ByVal elo As Short) As Integer
        Dim Niaux As Integer

        If elo = 0 Then
            Niaux = 1
        ElseIf elo = 1 Then
            ' "Previous" does nothing when the box is empty or holds 0.
            If Val(Txtordensita.Text) < 1 Then
                Exit Function
            End If
            Niaux = Val(Txtordensita.Text) - 1
            ' Previous from order 1 gives 0, which is clamped back to 1.
            If Niaux < 1 Then Niaux = 1
        ElseIf elo = 2 Then
            Niaux = Val(Txtordensita.Text) + 1
            ' If imaxlejos is still 0, "next" turns into 0 and the check below exits without
            ' loading anything.
            If Niaux >= imaxlejos Then Niaux = imaxlejos

        ElseIf elo = 3 Then
            ' Reads the same "ñ" sequence that AumentarNumbers advances when a new order is saved,
            ' which makes it the newest order number.
            imaxlejos = Val(LoadSecuencial_Numbers("ñ"))
            Niaux = imaxlejos
        End If

        Txtordensita.Text = Val(Niaux)
        ' The text is compared with 0 numerically through implicit conversion. It catches elo
        ' values outside 0 to 3, which leave Niaux at 0.
        If Txtordensita.Text = 0 Then Exit Function

        If Not AbrirOrdensitas(Val(Txtordensita.Text)) Then
            lblordennro.Text = 0
            Text = "No se encuentra la Orden de Servicio o Solicitud # " & Niaux

            LimpiarTodo()
        End If
    End Function

    ''' <summary>
    ''' Rows can be removed only while Save is enabled, that is, in edit mode. Any exception, such
    ''' as slrow being out of range, is swallowed. Once the grid is empty the currency combo can be
    ''' changed again.
    ''' </summary>
    Private Sub btndevol1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tldevol1.Click
        If tlsave.Enabled = False Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub
        Try
            db1.Rows.RemoveAt(slrow)
            SumaOrden()
            If db1.RowCount = 0 Then
                cmbtipomenda.Enabled = True
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Printing requires rows and a saved number. The eight detail captions and the eight values
    ''' are sent as two parallel "|~|"-joined lists, each ending with an extra empty entry, along
    ''' with the grid, the total and the date. PrintNortario is always False here.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton6.Click
        If db1.Rows.Count = 0 Then Return
        If Val(lblordennro.Text) = 0 Then
            MsgBox("¡Debe guardar la Orden de Servicio o Solicitud antes de Imprimir!", MsgBoxStyle.Exclamation, "Orden de Servicio sin número")
            Exit Sub
        End If
        Dim PrintNortario As Boolean = False

        Dim objfact As New Facturacion
        objfact.OrdendeServicio(lblordennro.Text, TipoOrdenServicio.ToString(), ImpOrdenServicio.ToString(), cmbsujeto.Text, txtrifprov.Text, txtprov.Text.ToUpper, txtdir.Text, txttelef.Text, txtmail.Text, txtpersoncont.Text, txtreferencia1.Text, cmbtipoorden.Text, lble1.Text & "|~|" & lble2.Text & "|~|" & lble3.Text & "|~|" & lble4.Text & "|~|" & lble5.Text & "|~|" & lble6.Text & "|~|" & lble7.Text & "|~|" & lble8.Text & "|~|" & "|~|", txte1.Text & "|~|" & txte2.Text & "|~|" & txte3.Text & "|~|" & txte4.Text & "|~|" & txte5.Text & "|~|" & txte6.Text & "|~|" & txte7.Text & "|~|" & txte8.Text & "|~|" & "|~|", db1, lblfulltotal.Text, cmbtipomenda.Text, lbldate.Text, PrintNortario)
    End Sub

    ''' <summary>
    ''' ilo only chooses the dialog filter (0 xls, 1 pdf, anything else htm). The export actually
    ''' performed depends on the chosen file name's extension.
    ''' </summary>
    Public Sub Exportarlo(ByVal ilo As Integer)
        If db1.Rows.Count = 0 Then Exit Sub
        If Val(lblordennro.Text) = 0 Then
            MsgBox("¡Debe guardar la Orden de Entrega antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Orden no almacenada")
            Exit Sub
        End If
        Dim exp As New SaveFileDialog
        exp.Title = "Exportar Orden"
        If ilo = 0 Then
            exp.Filter = "Archivo de Excell(*.xls) |*.xls"
        ElseIf ilo = 1 Then
            exp.Filter = "Archivo PDF(*.pdf) |*.pdf"
        Else
            exp.Filter = "Página WEB (*.htm) |*.htm"
        End If
        Try
            Dim itest As Boolean = False
            If exp.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The check is case-sensitive, so any name not ending in lowercase "htm" or "xls"
                ' goes to the PDF branch.
                If Microsoft.VisualBasic.Right(exp.FileName, 3) = "htm" Then
                    If MyPagina_webPr(exp.FileName) = True Then itest = True
                ElseIf Microsoft.VisualBasic.Right(exp.FileName, 3) = "xls" Then
                    ' The grid is exported with a tab separator, and the order number is used in
                    ' the report title.
                    If ExportarReporteS(db1, "Orden de Servicio o Solicitud " & lblordennro.Text, exp.FileName, "", vbTab, False) = True Then itest = True
                Else
                    If MyPagina_PDF(exp.FileName) = True Then itest = True
                End If
                If itest = False Then MsgBox("¡No se pudo exportar el archivo!", MsgBoxStyle.Exclamation, "Error al exportar")
            End If
            ' An exception skips this message and shows its own text instead.
            If itest = True Then MsgBox("Archivo Exportado Satisfactoriamente", MsgBoxStyle.Information, "Proceso Satisfactorio")


        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Every exception is caught above, so the dialog is always disposed.
        exp.Dispose()
    End Sub

    Private Sub ExportarAExcelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportarAExcelToolStripMenuItem.Click
        Exportarlo(0)
    End Sub

    Private Sub ExportarComoPaginaWebToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportarComoPaginaWebToolStripMenuItem.Click
        Exportarlo(2)
    End Sub

    Private Sub ExportarAPDFToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportarAPDFToolStripMenuItem.Click
        Exportarlo(1)
    End Sub

    ''' <summary>
    ''' Emailing requires grid rows, a saved order number and a mail address, checked in that order.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton4.Click
        If db1.RowCount = 0 Then Exit Sub

        If Val(lblordennro.Text) = 0 Then
            MsgBox("¡Debe guardar la Orden de Servicio o Solicitud antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Orden de Servicio o Solicitud No almacenada")
            Exit Sub
        End If
        If txtmail.Text = "" Then
            MsgBox("¡No hay ningún correo definido para enviar!", MsgBoxStyle.Exclamation, "No hay correo definido")
            Exit Sub
        End If
        If PrepararCorreoaEnviarAqui() Then
            ' The provider name is cut to 50 characters for the confirmation message.
            MsgBox("¡Correo enviado Satisfactoriamente a " & Microsoft.VisualBasic.Left(txtprov.Text, 50) & "!", MsgBoxStyle.Information, "Correo Enviado")
        Else
            MsgBox("No se pudo preparar el archivo", MsgBoxStyle.Exclamation, "Error al preparar")
        End If

    End Sub

    ''' <summary>
    ''' LineInput drops line terminators, so lines are rejoined with CRLF and the result has no
    ''' trailing newline. Returns "" when the file is missing or cannot be read.
    ''' </summary>
    Private Function DocHtmlaString(ByVal enfile As String) As String
        If Not My.Computer.FileSystem.FileExists(enfile) Then Return ""
        Dim SubT As New StringBuilder
        Try
            FileOpen(1, enfile, OpenMode.Input)
            Do While EOF(1) = False
                If SubT.Length > 0 Then SubT.Append(vbCrLf)
                SubT.Append(LineInput(1))
            Loop
            FileClose(1)
            Return SubT.ToString
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try

    End Function
    ''' <summary>
    ''' Renders the order to "oc&lt;number&gt;.htm" in the temp folder through MyPagina_webPr and
    ''' reads it back as the mail body. An empty body, whether from a failed render or an empty
    ''' file, returns False without sending. Otherwise the result is that of Enviar_correo.
    ''' </summary>
    Private Function PrepararCorreoaEnviarAqui() As Boolean
        Dim enfileh As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\" & "oc" & lblordennro.Text & ".htm"
        Dim HtmlCuerpoStr As String = ""
        If MyPagina_webPr(enfileh) = True Then
            HtmlCuerpoStr = DocHtmlaString(enfileh)
        End If
        If HtmlCuerpoStr = "" Then Return False
        Dim objciorre As New Correo
        If objciorre.Enviar_correo(txtmail.Text, "Orden de Servicio o Solicitud Nro. " & lblordennro.Text & " a " & txtprov.Text.ToUpper, HtmlCuerpoStr, "", "") Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub cmbsujeto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbsujeto.KeyPress
        If e.KeyChar = Chr(13) Then
            txtrifprov.Focus()
        End If
    End Sub
    ''' <summary>
    ''' The Focused guard makes only a user's change clear the client fields. Loading an order sets
    ''' cmbsujeto.Text in code, and this guard keeps that from wiping the data just loaded.
    ''' </summary>
    Private Sub cmbsujeto_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbsujeto.SelectedIndexChanged
        If cmbsujeto.Focused = False Then Exit Sub
        LimpiarCliente()

    End Sub

    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        YesAdd()
    End Sub
    Private Sub cmbtipoorden_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipoorden.KeyPress
        If e.KeyChar = Chr(13) Then
            txte1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' For the same reason, only a user's change of order type reloads the type's layout and clears
    ''' the order details.
    ''' </summary>
    Private Sub cmbtipoorden_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipoorden.SelectedIndexChanged
        If cmbtipoorden.Focused = False Then Exit Sub
        LLenarelTipoorden(cmbtipoorden.Text)
        ClearOrden()
    End Sub

    ''' <summary>
    ''' Lets only Backspace, digits and Enter through; any other key becomes Chr(0) and is dropped.
    ''' Enter loads the typed order, and a number with no file leaves the form unchanged.
    ''' </summary>
    Private Sub Txtordensita_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtordensita.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 8 Or (KeyAscii >= 48 And KeyAscii <= 57) Or KeyAscii = 13 Then

        Else
            e.KeyChar = Chr(0)
        End If
        If e.KeyChar = Chr(13) Then
            If Val(Txtordensita.Text) = 0 Then Exit Sub
            AbrirOrdensitas(Val(Txtordensita.Text))

        End If

    End Sub

    ''' <summary>
    ''' Enter moves focus txte1 → txte2 → … → txte8 → txtconcepto, one handler per box.
    ''' </summary>
    Private Sub Txte1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txte1.KeyPress
        If e.KeyChar = Chr(13) Then
            txte2.Focus()
        End If

    End Sub
    Private Sub Txte2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txte2.KeyPress
        If e.KeyChar = Chr(13) Then
            txte3.Focus()
        End If

    End Sub
    Private Sub Txte3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txte3.KeyPress
        If e.KeyChar = Chr(13) Then
            txte4.Focus()
        End If

    End Sub
    Private Sub Txte4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txte4.KeyPress
        If e.KeyChar = Chr(13) Then
            txte5.Focus()
        End If
    End Sub
    Private Sub Txte5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txte5.KeyPress
        If e.KeyChar = Chr(13) Then
            txte6.Focus()
        End If
    End Sub
    Private Sub Txte6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txte6.KeyPress
        If e.KeyChar = Chr(13) Then
            txte7.Focus()
        End If

    End Sub
    Private Sub Txte7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txte7.KeyPress
        If e.KeyChar = Chr(13) Then
            txte8.Focus()
        End If
    End Sub
    Private Sub Txte8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txte8.KeyPress
        If e.KeyChar = Chr(13) Then
            txtconcepto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Label2 follows the currency combo only when the user changes it. During loading
    ''' AbrirOrdensitas sets both directly.
    ''' </summary>
    Private Sub cmbtipomenda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipomenda.SelectedIndexChanged
        If cmbtipomenda.Focused = False Then Exit Sub
        Label2.Text = cmbtipomenda.Text
        Return
    End Sub
    ''' <summary>
    ''' Refused while Save is enabled or the grid has rows, and it needs a loaded order number.
    ''' After Yes, Save, Cancel, New, Edit and remove-row are enabled, while the number box and all
    ''' four navigation buttons are disabled.
    ''' </summary>
    Private Sub DefinirPlantillaPersonalizadaToolStripMenuItem_Click(sender As Object, e As EventArgs)
        If tlsave.Enabled = True Or db1.Rows.Count > 0 Then
            MsgBox("¡No se puede definir un formato de Orden de servicios mientras exista una orden en proceso!", MsgBoxStyle.Exclamation, "Orden en Proceso")
            Exit Sub
        End If
        If Val(lblordennro.Text) = 0 Then Exit Sub
        Dim a As Short
        a = MsgBox("¿Desea Crear o Editar un Nuevo Formato de Orden de Servicio?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Editar formato prediseñado")
        If a = vbNo Then Exit Sub

        Text = "Editando Formaro de Orden de Servicio"
        tlsave.Enabled = True
        tlcancel.Enabled = True
        Txtordensita.Enabled = False
        t1.Enabled = False
        t2.Enabled = False

        tlnew.Enabled = True
        tledit.Enabled = True
        tldevol1.Enabled = True
        t3.Enabled = False
        t4.Enabled = False

    End Sub

    ''' <summary>
    ''' Replaces dbplant's rows with five fixed templates. Each row has a type name, nine field
    ''' captions and an empty last cell. The result is whatever GuardarPlantillaX returns.
    ''' </summary>
    Private Function HagaelPerfil() As Boolean
        dbplant.Rows.Clear()
        dbplant.Rows.Add("Producto Particular", "Código", "Descripción", "Departamento", "Marca", "Referencia", "Opcional 1", "Opcional 2", "Opcional 3", "Opcional 4", "")
        dbplant.Rows.Add("Equipo Electrónico", "Nro. Serial", "Descripción", "Modelo", "Marca", "Color", "Accesorios", "Extras 1", "Extras 2", "Extras 3", "")
        dbplant.Rows.Add("Mobiliario y Muebles", "Nro. ID", "Descripción", "Departamento", "Marca", "Color", "Opcional 1", "Opcional 2", "Opcional 3", "Opcional 4", "")
        dbplant.Rows.Add("Vehiculo o Transporte", "Placa", "Modelo", "Marca", "Color", "Año", "Kilometraje", "Opcional 2", "Opcional 3", "Opcional 4", "")
        dbplant.Rows.Add("Talabarteria y Otros", "Objeto", "Modelo", "Marca", "Color", "Estado", "Opcional 1", "Opcional 2", "Opcional 3", "Opcional 4", "")

        Return GuardarPlantillaX()
    End Function

End Class
