' Handles exporting, emailing and line editing for a purchase-order form whose item lines live in
' the grid db1. Exportarlo asks for a target file and picks a writer by the file's extension. The
' email path reuses the HTML writer, writing into the temp folder, then reads that file back into
' a string and hands it to Correo. Several handlers act only while their control has focus, so
' text set by code does not retrigger SumaOrden or the panel layout. Editing a line copies its
' cells back into the entry fields, removes the row and recomputes the totals.
Imports iTextSharp


Partial Public Class OrdenC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' ilo only sets the dialog filter (0 xls, 1 pdf, anything else htm). The writer is chosen
    ''' later from the last three characters of the chosen name: "htm" goes to MyPagina_webPr, "xls"
    ''' to ExportarReporteS, and anything else to MyPagina_PDF. Nothing happens on an empty grid,
    ''' and an order number that Val reads as 0 counts as unsaved.
    ''' </summary>
    Public Sub Exportarlo(ByVal ilo As Integer)
        If db1.Rows.Count <> 0 Then
            If Val(lblordennro.Text) = 0 Then MsgBox("¡Debe guardar la Orden de Entrega antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Orden no almacenada") : Exit Sub
            Dim op1 As New SaveFileDialog
            op1.Title = "Exportar Orden"
            If ilo = 0 Then
                op1.Filter = "Archivo de Excell(*.xls) |*.xls"
            ElseIf ilo = 1 Then
                op1.Filter = "Archivo PDF(*.pdf) |*.pdf"
            Else
                op1.Filter = "Página WEB (*.htm) |*.htm"
            End If
            Try
                Dim flagg As Boolean = False
                If op1.ShowDialog = DialogResult.OK Then
                    ' The comparison is case-sensitive, so only lowercase extensions match the
                    ' first two branches.
                    If Microsoft.VisualBasic.Right$(op1.FileName, 3) = "htm" Then
                        If MyPagina_webPr(op1.FileName) Then flagg = True
                    ElseIf Microsoft.VisualBasic.Right$(op1.FileName, 3) = "xls" Then
                        ' The footer row is total articles, six tabs, total sale, a tab, subtotal,
                        ' a tab, then taxes. The tab is also passed as the separator argument.
                        If ExportarReporteS(db1, "Orden de Compra " & lblordennro.Text, op1.FileName, (lbltotalarticulos.Text & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & lbltotalventa.Text) & vbTab & LBLSUBtotal.Text & vbTab & lblimpuestos.Text, vbTab, False) Then flagg = True
                    Else
                        If MyPagina_PDF(op1.FileName) Then flagg = True
                    End If
                    ' This runs only when the dialog was accepted. Cancelling leaves flagg False
                    ' and shows no message at all.
                    If Not flagg Then MsgBox("¡No se pudo exportar el archivo!", MsgBoxStyle.Exclamation, "Error al exportar")
                End If
                If flagg Then MsgBox("Archivo Exportado Satisfactoriamente", MsgBoxStyle.Information, "Proceso Satisfactorio")
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error al exportar")
            End Try
            op1.Dispose()
        End If
    End Sub
    Private Sub ExportarAExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarAExcelToolStripMenuItem.Click
        Exportarlo(0)
    End Sub

    Private Sub ExportarComoPaginaWebToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarComoPaginaWebToolStripMenuItem.Click
        Exportarlo(2)
    End Sub

    Private Sub ExportarAPDFToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarAPDFToolStripMenuItem.Click
        Exportarlo(1)
    End Sub

    Private Sub Txtcant_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.MouseHover
        Dim laleyenda As String = "Indique la cantidad y presione Enter para agregar"
        tpl1.SetToolTip(txtcant, laleyenda)
        tpl1.ToolTipTitle = "Cantidad de Items"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub Txtsearch_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsearch.MouseHover
        Dim laleyenda As String = "Escriba el Código y presione Enter para Buscar"
        tpl1.SetToolTip(txtsearch, laleyenda)
        tpl1.ToolTipTitle = "Busqueda de productos"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    Private Sub Txtivaret_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtivaret.LostFocus
        ' Resetting the text here does not reach SumaOrden, because the TextChanged handler below
        ' ignores changes while the box lacks focus.
        If Not IsNumeric(txtivaret.Text) Then txtivaret.Text = 0 : Exit Sub
    End Sub

    Private Sub Txtivaret_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtivaret.TextChanged
        If Not txtivaret.Focused Then Exit Sub
        SumaOrden()
    End Sub

    Private Sub Txtislr_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtislr.LostFocus
        If Not IsNumeric(txtislr.Text) Then txtislr.Text = 0 : Exit Sub
    End Sub

    Private Sub Txtislr_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtislr.TextChanged
        If Not txtislr.Focused Then Exit Sub
        SumaOrden()
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If db1.RowCount = 0 Then Exit Sub
        ' The order must be saved, with a nonzero number, because that number becomes part of the
        ' temp file name and the mail subject.
        If Val(lblordennro.Text) = 0 Then MsgBox("¡Debe guardar la Orden de Compra antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Orden de Compra No almacenada") : Exit Sub
        If txtmail.Text = "" Then MsgBox("¡No hay ningún correo definido para enviar!", MsgBoxStyle.Exclamation, "No hay correo definido") : Exit Sub
        ' Only the first 50 characters of the provider name appear in the confirmation.
        If PrepararCorreoaEnviarAqui() Then MsgBox("¡Correo enviado Satisfactoriamente a " & Microsoft.VisualBasic.Left$(txtprov.Text, 50) & "!", MsgBoxStyle.Information, "Correo Enviado") Else MsgBox("No se pudo preparar el archivo", MsgBoxStyle.Exclamation, "Error al preparar")
    End Sub
    ''' <summary>
    ''' Reads the file line by line into one string, appending a line break after each line. A
    ''' missing file or any read error returns "", and file number 1 is closed on both paths.
    ''' </summary>
    Private Function DocHtmlaString(ByVal enfile As String) As String
        If Not My.Computer.FileSystem.FileExists(enfile) Then Return ""
        Try
            Dim sbValue As New System.Text.StringBuilder
            FileOpen(1, enfile, OpenMode.Input)
            While Not EOF(1)
                sbValue.AppendLine(LineInput(1))
            End While
            FileClose(1)
            Return sbValue.ToString
        Catch ex As Exception
            FileClose(1)
            Return ""
        End Try
    End Function
    Private Function PrepararCorreoaEnviarAqui() As Boolean
        ' The temp file is named oc plus the order number, e.g. oc57.htm for order 57, so the same
        ' order overwrites its previous file.
        Dim enfile As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\oc" & lblordennro.Text & ".htm"
        Dim alu As String = ""
        If MyPagina_webPr(enfile) Then alu = DocHtmlaString(enfile)
        ' An empty string, from a failed write, a failed read or an empty file, stops here before
        ' any mail is sent.
        If alu = "" Then Return False
        Dim aul As New Correo
        If aul.Enviar_correo(txtmail.Text, "Orden de Compra Nro. " & lblordennro.Text & " a " & txtprov.Text.ToUpper, alu, "", "") Then Return True Else Return False
    End Function

    Private Sub Txtordensita_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtordensita.KeyPress
        Dim uk As Char = e.KeyChar
        ' Only digits, backspace (8) and Enter (13) pass; any other key is blanked out.
        If (uk < "0"c Or uk > "9"c) And AscW(uk) <> 8 And uk <> ChrW(13) Then e.KeyChar = ""
        If e.KeyChar = Chr(13) Then
            ' On Enter, a number that Val reads as 0 opens nothing; any other number is passed to
            ' AbrirOrdensitas.
            If Val(Txtordensita.Text) = 0 Then Exit Sub
            AbrirOrdensitas(Val(Txtordensita.Text))
        End If
    End Sub
    ''' <summary>
    ''' Maps status codes 1 to 3 to their labels; any other value yields "No definida".
    ''' </summary>
    Public Function LoStatusOrdenCompraSTR(ByVal alu1 As Integer) As String
        If alu1 = 1 Then Return "Sin Aplicar"
        If alu1 = 2 Then Return "Ya Aplicada"
        If alu1 = 3 Then Return "Aplicada parcial"
        Return "No definida"
    End Function

    Private Sub cmbdefine_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdefine.SelectedIndexChanged
        If Not cmbdefine.Focused Then Exit Sub
        mostrardetallito()
    End Sub
    ''' <summary>
    ''' Both panels are hidden first, so a combo text other than the two matched leaves neither
    ''' visible. The credit panel is moved onto the cash panel's location so the two share one spot.
    ''' Focus moves only into an enabled panel.
    ''' </summary>
    Public Sub mostrardetallito()
        pnlcash.Visible = False
        pnlcredit.Visible = False
        If cmbdefine.Text = "Contado" Then
            pnlcash.Visible = True
            If pnlcash.Enabled Then cmbmedio.Focus()
        ElseIf cmbdefine.Text = "Crédito" Then
            pnlcredit.Visible = True
            pnlcredit.Location = pnlcash.Location
            If pnlcredit.Enabled Then nudays.Focus()
        End If
    End Sub

    Private Sub Cmbempaque_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmbempaque.SelectedIndexChanged
        If Not Cmbempaque.Focused Then Exit Sub
        If Cmbempaque.Text = "N/A" Then Exit Sub
        ' Tag keeps the per-unit base cost. The first change stores the current cost text there,
        ' and non-numeric values fall back to 0.
        If Not IsNumeric(txtcosto.Tag) Then txtcosto.Tag = txtcosto.Text
        If Not IsNumeric(txtcosto.Tag) Then txtcosto.Tag = 0
        ' If the packaging equals the unit, the base cost is used; otherwise it is multiplied by
        ' the package quantity. For example, a base of 2.5 with a package quantity of 12 gives 30.
        If Cmbempaque.Text = CmbUni.Text Then txtcosto.Text = CDbl(txtcosto.Tag) Else txtcosto.Text = CDbl(txtcosto.Tag) * lblqtyempaque.Text
    End Sub

    ''' <summary>
    ''' Pulls row slrow back into the entry fields so it can be corrected and re-added. Column 8
    ''' equal to 1 marks a service, and the product searches refill the fields. Any exception ends
    ''' the edit silently, and the row is removed only if every earlier step succeeded.
    ''' </summary>
    Private Sub TlEditProd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlEditProd.Click
        If Not tlsave.Enabled Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub
        Try
            Dim apay As String = db1(1, slrow).Value
            txtsearch.Text = apay
            If Val(db1(8, slrow).Value) = 1 Then
                Cmbtipoproducto.Text = "Servicios"
                ShowOpcion()

                If lblsearch.Text = "" Then
                    chkexiste.CheckState = CheckState.Unchecked
                Else
                    BuscarPorServiciosOC(txtsearch.Text)
                End If
            Else
                Cmbtipoproducto.Text = "Productos"
                ShowOpcion()
                BuscarPorProductosOC(txtsearch.Text)
                If chkexiste.CheckState = CheckState.Unchecked Then chkexiste.CheckState = CheckState.Checked
            End If
            Dim cx As Double = 0.0
            If IsNumeric(db1(0, slrow).Value) Then cx = db1(0, slrow).Value
            ' The currency combo is reset from column 12 only when this is the grid's single row.
            If db1.RowCount = 1 Then cmbtipomenda.Text = DevMonedaSTR(CInt(Val(db1(12, slrow).Value)))
            ' Grid values fill the fields only when the search left the concept empty.
            If txtconcepto.Text = "" Then
                txtsearch.Text = lblsearch.Text
                txtconcepto.Text = db1(2, slrow).Value
                pxiva.Text = db1(3, slrow).Value
                Cmbempaque.Text = db1(4, slrow).Value
                txtcosto.Text = db1(5, slrow).Value
                CmbUni.Text = db1(7, slrow).Value
            End If
            txtcant.Text = cx
            ' The code from column 1 is restored because the search steps above may have changed
            ' txtsearch and lblsearch.
            txtsearch.Text = apay
            lblsearch.Text = apay
            db1.Rows.RemoveAt(slrow)
            SumaOrden()
        Catch ex As Exception
        End Try
    End Sub


    Private Sub txtcant_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcant.TextChanged

    End Sub
End Class
