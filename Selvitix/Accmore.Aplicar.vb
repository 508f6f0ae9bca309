' Holds the bulk product editor's apply, delete and filter-input handlers, all working on the
' checked rows of the dbchargue grid. Applying first takes a backup, then either deletes idle
' products or turns each checked row into an UPDATE run through CrearVarios. The delete path only
' acts on rows that VerificarProductosSinMovimiento left checked and tagged "KILL1" in column 19.
' While a batch runs, TipTon is True, which makes export and print return early. The key handlers
' limit the filter boxes to digits and decimal separators, except in the replace, unit-change and
' text-search modes.
Imports MySql.Data.MySqlClient

Partial Public Class Accmore
    Inherits System.Windows.Forms.Form

#Region "BARRA DE HERRAMIENTAS"

    ''' <summary>
    ''' Escapes text for a single-quoted MySQL literal by doubling backslashes and single quotes,
    ''' e.g. O'Neil\A becomes O''Neil\\A. Convert.ToString turns Nothing into an empty string, so
    ''' empty cells give ''.
    ''' </summary>
    Private Shared Function SqlTexto(valor As Object) As String
        Return Convert.ToString(valor).Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Runs only when lblresultado reads "Ok". The irreversibility warning appears once per form
    ''' instance, because notificadoCambiosBackup stays True afterwards.
    ''' </summary>
    Private Sub Tlapplic_Click(sender As System.Object, e As System.EventArgs) Handles tlapplic.Click
        If lblresultado.Text <> "Ok" Then Return
        If Not notificadoCambiosBackup Then
            MessageBox.Show("¡Estos cambios requieren una copia de seguridad antes de continuar, ya que no son reversibles!", "Cambios irreversibles en proceso", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            notificadoCambiosBackup = True
        End If

        ' Names the backup with RifEmpresa, a fixed suffix, and the first three characters of the
        ' time of day with its colons removed. For a time rendered as 14:35:20, the tail is "143".
        Call MakeAccionBackup("", DBGlobal, RifEmpresa.ToString & "ANTES-EDIT-AVANCE-INVENT-at-time-" & Strings.Left(Replace(TimeOfDay, ":", "", Compare:=CompareMethod.Binary), 3))
        Threading.Thread.Sleep(400)
        ' The delete path runs after the same backup and skips the whole update loop.
        If sliminarproduct Then Call EliminarOciosos() : Exit Sub
        Dim sql As String
        Dim a As Integer = 0
        ' Locks the toolbar and panel and sets TipTon, which blocks export and print until the
        ' Finally block clears it. sliminarproduct is reset, so the next apply is an update unless
        ' it is set again.
        TipTon = True : tlypanel.Enabled = False : lblresultado.Text = "..>" : tlapplic.Enabled = False : tlcheck.Enabled = False : Me.sliminarproduct = False : chktodos.Enabled = False
        ' The maximum is the full row count, but only checked rows advance the bar in this loop,
        ' so it is forced to the end after the loop.
        pb1.Value = 0 : pb1.Maximum = Me.dbchargue.RowCount : pb1.Value = 0
        Try
        For i = 0 To Me.dbchargue.RowCount - 1
            ' Column 0 is the selection checkbox and column 1 holds the product code used in the
            ' WHERE clause.
            If Me.dbchargue.Item(0, i).Value = True Then ' C.P ABIERTO
                ' Columns 2 to 25 map in order to the product fields. Text cells go through
                ' SqlTexto and amounts go through CDbl and PrepararMontosDBLparaDB. Column 25
                ' feeds both pcostosalen and pchistoric. A cell that CDbl cannot convert throws,
                ' and the Catch then abandons all remaining rows.
                sql = "UPDATE productos SET pdescribe='" & SqlTexto(CStr(Me.dbchargue.Item(2, i).Value).ToUpper) & "',pmoneydif=" & DevMonedaID(Me.dbchargue.Item(3, i).Value) & ",piva=" & DevTaxNameINT(Me.dbchargue.Item(4, i).Value) & ",pcostoreal=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(5, i).Value)) & ",pgastos=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(6, i).Value)) & ",pdesc1=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(7, i).Value)) & ",pcosto=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(8, i).Value)) & ",pventa1=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(9, i).Value)) & ",pporc1=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(10, i).Value)) & ",pventa2=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(11, i).Value)) & ",pporc2=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(12, i).Value)) & ",pventa3=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(13, i).Value)) & ",pporc3=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(14, i).Value)) & ",pventa4=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(15, i).Value)) & ",pporc4=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(16, i).Value)) & ",pventa5=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(17, i).Value)) & ",pporc5=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(18, i).Value)) & ",pden='" & SqlTexto(Me.dbchargue.Item(19, i).Value) & "',pmedida='" & SqlTexto(Me.dbchargue.Item(20, i).Value) & "',pdescuenta='" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(21, i).Value)) & "',pcomision='" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(22, i).Value)) & "',pempaque='" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(23, i).Value)) & "',pagotado='" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(24, i).Value)) & "',pcostosalen=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(25, i).Value)) & ",pchistoric=" & PrepararMontosDBLparaDB(CDbl(Me.dbchargue.Item(25, i).Value)) & " where pcode ='" & SqlTexto(Me.dbchargue.Item(1, i).Value) & "';"
                ' Only statements that CrearVarios reports as done are counted and passed on.
                If CrearVarios(sql, 1) Then
                    'DATA 2
                    If SucurYes = 1 Then EntornoSucursalPrepara(2, CStr(Me.dbchargue.Item(1, i).Value), sql, 0, False)
                    a += 1
                End If
                pb1.Value += 1
            End If
        Next
        pb1.Value = pb1.Maximum
        ' a is zero both when every update failed and when no row was checked.
        If a = 0 Then
            MsgBox("¡No se pudo aplicar ninguno de los cambios solicitados!", MsgBoxStyle.Exclamation, "Proceso Fallido")
        Else
            MsgBox("¡Aplicados los cambios solicitados!", MsgBoxStyle.Information, "Proceso Satisfactorio")
        End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Proceso Fallido")
        Finally
            ' Runs whether the loop finished or threw, so the panel is re-enabled and limpiarLocal
            ' resets the form either way.
            lblresultado.Text = "..." : TipTon = False : tlypanel.Enabled = True : chktodos.Enabled = True
            limpiarLocal()
        End Try
    End Sub

    ''' <summary>
    ''' Needs two confirmations: the Yes/No box, then Seguro. HrespA is cleared first, so only
    ''' Seguro setting it to True lets the deletion go ahead.
    ''' </summary>
    Private Sub EliminarOciosos()

        Dim respuesta As String = MsgBox("¿Desea Eliminar esta listado de productos sin Movimiento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar multiples productos")
        If respuesta = vbNo Then Exit Sub
        HrespA = False
        Call Seguro(9, "Eliminar listado de productos sin movimientos")
        If HrespA = False Then Exit Sub
        Dim sql As String
        Dim a As Integer = 0
        TipTon = True : tlypanel.Enabled = False : lblresultado.Text = "..>" : tlapplic.Enabled = False : tlcheck.Enabled = False : Me.sliminarproduct = False
        pb1.Value = 0 : pb1.Maximum = Me.dbchargue.RowCount : pb1.Value = 0
        Try
        For i = 0 To Me.dbchargue.RowCount - 1
            ' A row must be checked and carry the "KILL1" tag that VerificarProductosSinMovimiento
            ' writes into column 19.
            If Me.dbchargue.Item(0, i).Value = True And Me.dbchargue.Item(19, i).Value = "KILL1" Then '  ABIERTO PARA ELIMINAR
                sql = "DELETE FROM productos where pcode='" & SqlTexto(CStr(Me.dbchargue.Item(1, i).Value).ToUpper) & "'"
                ' Only after the product row is deleted are its files and dependent rows removed.
                ' Those later CrearVarios calls pass 0 and their results are ignored, so they
                ' never change the count.
                If CrearVarios(sql, 1) Then
                    a += 1
                    ' Removes the product's .d3x file under Data\inh and its .jpg under Data in
                    ' the company folder, but only if each file exists.
                    If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\inh\" & CStr(Me.dbchargue.Item(1, i).Value).ToUpper & ".d3x") Then
                        My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\inh\" & CStr(Me.dbchargue.Item(1, i).Value).ToUpper & ".d3x")
                    End If
                    If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Data\" & CStr(Me.dbchargue.Item(1, i).Value).ToUpper & ".jpg") Then
                        My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Data\" & CStr(Me.dbchargue.Item(1, i).Value).ToUpper & ".jpg")
                    End If
                    CrearVarios("DELETE FROM combosS where ccode1='" & SqlTexto(CStr(Me.dbchargue.Item(1, i).Value).ToUpper) & "';", 0)
                    CrearVarios("DELETE FROM pseudoprod where pcodemain='" & SqlTexto(CStr(Me.dbchargue.Item(1, i).Value).ToUpper) & "'", 0)
                    ' Lot rows and size/colour rows are deleted only when the Stock lookups report
                    ' that the product has them.
                    Dim busca As New Stock
                    If busca.Get_SearchLote(CStr(Me.dbchargue.Item(1, i).Value).ToUpper, "") Then
                        CrearVarios("DELETE FROM lotes where lpcode='" & SqlTexto(CStr(Me.dbchargue.Item(1, i).Value).ToUpper) & "';", 0)
                    End If
                    If busca.Get_SearchTallaColor(CStr(Me.dbchargue.Item(1, i).Value).ToUpper, 0, 0) Then
                        CrearVarios("DELETE FROM tycolorfull where tcfcod='" & SqlTexto(CStr(Me.dbchargue.Item(1, i).Value).ToUpper) & "';", 0)
                    End If
                End If
            End If
            ' Unlike the update loop, this one advances the bar for every row, checked or not.
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        If a = 0 Then
            MsgBox("¡No se pudo elimnar ninguno de los productos marcados!", MsgBoxStyle.Exclamation, "Proceso Fallido")
        Else
            MsgBox("¡Eliminados los productos marcados!", MsgBoxStyle.Information, "Proceso Satisfactorio")
        End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Proceso Fallido")
        Finally
            lblresultado.Text = "..." : TipTon = False : tlypanel.Enabled = True
            limpiarLocal()
        End Try
    End Sub
#End Region

#Region "EVENTOS"

    ''' <summary>
    ''' In the "Reemplazar" and "Cambiar Unidad de Medida" modes, every key passes. Otherwise the
    ''' text-search modes named in lblavise accept any key, and all other modes accept only numbers.
    ''' </summary>
    Private Sub Txtfilt1_KeyPress1(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtfilt1.KeyPress
        Dim a As Int16 = 0
        If lblqueencontre.Text = "Reemplazar" Then
            a += 1
        End If
        If lblqueencontre.Text = "Cambiar Unidad de Medida" Then
            a += 1
        End If
        If a = 0 Then
            Select Case lblavise.Text
                Case "Que Contenga..."

                Case "Extras"

                Case GarantiaCampo.ToString

                Case Else
                    ' A typed '.' or ',' is swapped for the character code that Cambiadecimales
                    ' returns. Setting KeyChar to Chr(0) cancels the keystroke.
                    If e.KeyChar = "." Or e.KeyChar = "," Then
                        e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
                    End If
                    Select Case e.KeyChar
                        ' Keys.D0 to Keys.D9 are codes 48 to 57, so this range is the digit
                        ' characters '0' to '9'. Backspace and Enter are let through as well.
                        Case Chr(Keys.D0) To Chr(Keys.D9), Chr(Keys.Back), Chr(Keys.Enter), ","c, "."c
                        Case Else
                            e.KeyChar = Chr(0)
                    End Select

            End Select
        End If
        ' Enter starts a search only in the three text modes. Single quotes are stripped before
        ' Linkdeacciones. The department id is reset to 0, and lblavise is cleared so that a
        ' second Enter does not search again.
        If e.KeyChar = Chr(Keys.Enter) Then
            Select Case lblavise.Text
                Case "Que Contenga..."
                    If txtfilt1.Text = "" Then
                        MsgBox("¡Debe definir la palabra clave a buscar!", MsgBoxStyle.Exclamation, "No ha definido la palabra")
                        Exit Sub
                    End If
                    lbliddepart.Text = 0
                    Call Linkdeacciones(Replace(txtfilt1.Text, "'", ""))
                    lblavise.Text = ""


                Case "Extras"
                    If txtfilt1.Text = "" Then
                        MsgBox("¡Debe definir el Extra a buscar!", MsgBoxStyle.Exclamation, "No ha definido el Extra a buscar")
                        Exit Sub
                    End If
                    lbliddepart.Text = 0
                    Call Linkdeacciones(Replace(txtfilt1.Text, "'", ""))
                    lblavise.Text = ""

                Case GarantiaCampo.ToString
                    If txtfilt1.Text = "" Then
                        MsgBox("¡Debe definir la " & GarantiaCampo.ToString & " a buscar!", MsgBoxStyle.Exclamation, "No ha definido la garantía")
                        Exit Sub
                    End If
                    lbliddepart.Text = 0
                    Call Linkdeacciones(Replace(txtfilt1.Text, "'", ""))
                    lblavise.Text = ""

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Applies the same numeric-only filter as the first box, but without the text-search
    ''' exceptions.
    ''' </summary>
    Private Sub Txtfilt2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtfilt2.KeyPress
        Dim a As Int16 = 0
        If lblqueencontre.Text = "Reemplazar" Then
            a += 1
        End If
        If lblqueencontre.Text = "Cambiar Unidad de Medida" Then
            a += 1
        End If
        If a = 0 Then
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case Chr(Keys.D0) To Chr(Keys.D9), Chr(Keys.Back), Chr(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If
    End Sub

    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        Me.SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Does nothing on an empty grid or while a batch runs. The tab delimiter is passed whichever
    ''' file type the user picks.
    ''' </summary>
    Private Sub Tlexport_Click(sender As System.Object, e As System.EventArgs) Handles tlexport.Click
        If dbchargue.Rows.Count = 0 Then Exit Sub
        If TipTon Then Exit Sub
        Using dd = New SaveFileDialog
            dd.Title = "Exportar Listado de Productos Clasificados"
            dd.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
            Try
                If dd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    If ExportarReporteS(Me.dbchargue, "Listado de Productos Clasificados en/por " & Me.lblavise.Text, dd.FileName, "", vbTab, False) Then
                        MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio")
                    Else
                        MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, dd.Title)
                    End If
                End If
            Catch ex As Exception

            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Follows the same guards as export: no rows, or a batch in progress, means nothing is
    ''' printed.
    ''' </summary>
    Private Sub Tlprint_Click(sender As System.Object, e As System.EventArgs) Handles tlprint.Click
        If dbchargue.Rows.Count = 0 Then Exit Sub
        If TipTon Then Exit Sub
        Imprimirtodos(0, True)
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Call Showhelp1("invavanced", "")
    End Sub
#End Region

#Region "ELIMINAR DROP PRODUCTOS SIN MOVIMIENTOS"

    ''' <summary>
    ''' Switches the form into delete mode. It clears prior local state, sets the lblqueencontre
    ''' caption and enables tlcheck for the marking step.
    ''' </summary>
    Private Sub EliminarProductosSinMovimientoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarProductosSinMovimientoToolStripMenuItem.Click
        If dbchargue.RowCount = 0 Then Exit Sub
        limpiarLocal()
        lblqueencontre.Text = "Eliminar productos"
        MsgBox("Pulse sobre el botón Ejecutar para marcar los productos a eliminar que no tengan movimientos", MsgBoxStyle.Information, "Eliminar productos sin movimientos")
        tlcheck.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns how many checked rows VerivicarSiProductoElimino accepts. Accepted rows get "KILL1"
    ''' in column 19, the same cell the update path writes to pden. Rejected rows are unchecked, so
    ''' the later delete ignores them.
    ''' </summary>
    Public Function VerificarProductosSinMovimiento() As Integer
        Dim a As Integer = 0
        pb1.Maximum = dbchargue.RowCount
        pb1.Value = 0
        MsgBox("¡Se verificaran los productos a eliminarse y de encontrar productos sin movimientos seran marcados para eliminarse!", MsgBoxStyle.Information, "Marcar productos para eliminar")
        For i = 0 To Me.dbchargue.RowCount - 1
            If Me.dbchargue.Item(0, i).Value = True Then
                If VerivicarSiProductoElimino(Me.dbchargue.Item(1, i).Value) Then
                    Me.dbchargue.Item(19, i).Value = "KILL1"
                    a += 1
                Else
                    Me.dbchargue.Item(0, i).Value = False
                    'desmarcar de la lista
                End If
            End If
            ' Advances once per grid row, matching the maximum set at the start.
            pb1.Value += 1
        Next
        pb1.Value = pb1.Maximum
        Return a
    End Function

#End Region

End Class
