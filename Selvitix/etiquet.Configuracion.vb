' Loads and stores the label printer setup for this form. AplicaRConf reads one template's
' settings from a line-per-field text file into the form's controls. When that file is missing or
' cannot be read, DefaulT_config fills in defaults based on the chosen style. Local_inicia and
' Local_Cierra keep the last template name and the grid's column widths in a local data file
' between sessions, and PreparaGrid must build the columns before those widths are applied. The
' remaining handlers keep the preview labels in step with the controls, check what is typed,
' convert grid prices between currencies and forward toolbar clicks to menu items.
Option Explicit On

Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Partial Public Class Etiquet
    Inherits System.Windows.Forms.Form
    'Funciones nuevas de la versión 5

    Private Function AplicaRConf(ByVal TUnombre As String) As Boolean
        ' Reads the template file into a 36-slot array, one line per slot, then copies the fields
        ' into the controls and redraws with Adjustetiquet; returns True only when every field was
        ' applied, and a 37th line or any conversion error sends it to the Catch path.
        Dim FilesReading As Int16
        Dim elementos(35) As String
        ' For a template named "A4" this resolves to RutaLocal + EmpFolder +
        ' "Servicios\CDBA4.dll", which is read as plain text and not loaded as a library.
        Dim RutA As String = RutaLocal.ToString + EmpFolder + "Servicios\" + "CDB" + TUnombre + ".dll"
        ' With no file, the label text is cleared, the price prefix is reset and the foreign
        ' currency name is set to Monex1; defaults then come from DefaulT_config, which goes by
        ' cmbpre.Text and does not read its argument.
        If My.Computer.FileSystem.FileExists(RutA) = False Then
            Me.lblplantilla.Text = ""
            Me.txtprex.Text = "PMVP"
            Me.txtnameotrmone.Text = Monex1.ToString
            DefaulT_config("")
            Adjustetiquet()
            Return False
        End If
        Try
            ' File number 1 is also used by Local_inicia and Local_Cierra, so each of these closes
            ' it before returning, on success and in Catch.
            FileOpen(1, RutA, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Do While Not EOF(1)
                ' Mid(...,2) drops the first character of every line, so a stored line "X6" yields
                ' "6"; slot 0 is read but never applied, and fields start at slot 1.
                elementos(FilesReading) = Mid(LineInput(1), 2)
                FilesReading += 1
            Loop
            FileClose(1)
            Me.ComboBox1.Text = elementos(1) 'fecha formato
            Me.cmbpre.Text = elementos(2) 'Prefijo de precio
            ' Val gives 0 for text that is not numeric, which leaves the box unchecked; slots 3 to
            ' 8 are not clamped, so a stored 2 shows as Indeterminate.
            Me.chkbarra.CheckState = CInt(Val(elementos(3))) 'CBarra
            Me.chkfecha.CheckState = CInt(Val(elementos(4))) 'fecha
            Me.chkdatos.CheckState = CInt(Val(elementos(5))) 'datose
            Me.chkl1.CheckState = CInt(Val(elementos(6))) 'check L1
            Me.chkl2.CheckState = CInt(Val(elementos(7))) 'check L2
            Me.chkl3.CheckState = CInt(Val(elementos(8))) 'check L3
            Me.txtli1.Text = (elementos(9)) 'l1
            Me.txtli2.Text = (elementos(10)) 'l2
            Me.txtli3.Text = (elementos(11)) 'l3
            Me.txtprex.Text = (elementos(12)) 'prec-x
            ' A price prefix that equals the third line's caption is replaced by "P.M.V.P".
            If Me.txtprex.Text = Me.txtli3.Text Then
                Me.txtprex.Text = "P.M.V.P"
            End If
            ' A width or height that is not numeric leaves the previous text in place; font sizes
            ' that are not numeric fall back to 6 instead.
            If IsNumeric((elementos(13))) Then Me.txtw.Text = (elementos(13)) 'talla X
            If IsNumeric((elementos(14))) Then Me.txth.Text = (elementos(14)) 'talla y
            ' A numeric value outside the NumericUpDown range throws ArgumentOutOfRangeException,
            ' which ends in the Catch defaults.
            If IsNumeric((elementos(15))) Then Me.NuLinea1.Value = CType(elementos(15), Decimal) Else Me.NuLinea1.Value = 6 'tam letra1
            If IsNumeric((elementos(16))) Then Me.nu2.Value = CType(elementos(16), Decimal) Else Me.nu2.Value = 6 'tam letra2
            If IsNumeric((elementos(17))) Then Me.nu3.Value = CType(elementos(17), Decimal) Else Me.nu3.Value = 6 'tam letra3
            ' Slots 18 and 19 are only limited from above (a stored 5 becomes 1), whereas slots 20
            ' and 23 further down reset anything outside 0 to 1 to 0.
            If Val(elementos(18)) > 1 Then elementos(18) = CStr(1)
            Me.chkcut.CheckState = CInt(Val(elementos(18))) 'cortar
            If Val(elementos(19)) > 1 Then elementos(19) = CStr(1)
            Me.chkiva.CheckState = CInt(Val(elementos(19))) 'iva
            If Val(elementos(20)) > 1 Or Val(elementos(20)) < 0 Then elementos(20) = CStr(0)
            Me.chkotrasmonedas.CheckState = CInt(Val(elementos(20))) 'Fecha extranjera
            ' An empty or "0" foreign date format becomes "dia/mes/año", so the combo is never
            ' left blank by the file.
            If elementos(21) = "" Or elementos(21) = "0" Then elementos(21) = "dia/mes/año" 'formato fecha extranjera
            chkotrasmonedas.CheckState = CInt(Val(elementos(20))) 'Fecha extranjera
            Me.cmbdateformar.Text = elementos(21) 'formato fecha extranjera
            Me.txtnameotrmone.Text = elementos(22) 'Moneda extranjera
            ' A stored "0" or "1" here is treated as "no name saved" and replaced by Monex1.
            If Me.txtnameotrmone.Text = "0" Or Me.txtnameotrmone.Text = "1" Then Me.txtnameotrmone.Text = Monex1.ToString
            Me.lblplantilla.Text = TUnombre 'completar etiqueta seleccionada
            'new verison 5
            If Val(elementos(23)) > 1 Or Val(elementos(23)) < 0 Then elementos(23) = CStr(0)
            Me.chktitulo.CheckState = CInt(Val(elementos(23))) 'completar si tiene tutilo
            Me.txtmensoferta.Text = elementos(24) 'completar mensaje de la oferta
            ' Offer values below 2, including an absent or non-numeric field (Val gives 0), become
            ' 10; "1" turns into 10, while "12" stays 12.
            If Val(elementos(25)) < 2 Then elementos(25) = CStr(10)
            Me.nuoferta.Value = CType(Val(elementos(25)), Decimal)
            Me.lblimagenruta.Text = elementos(26) 'completar ruta de la imagen
            ' A stored image path is kept only if that file still exists; otherwise the path is
            ' cleared and the combo shows "Ninguna". An empty path leaves the combo as it was.
            If Me.lblimagenruta.Text <> "" Then
                If My.Computer.FileSystem.FileExists(Me.lblimagenruta.Text) Then 'existe la imagen
                    Me.cmbImagenfondo.Text = "Imagen actual"
                Else
                    Me.lblimagenruta.Text = ""
                    Me.cmbImagenfondo.Text = "Ninguna"
                End If
            End If
            'New version 5.1
            Me.NuDatosEmpresa.Value = CType(Val(elementos(27)), Decimal)
            ' Slots 27 and 28 are applied without range checks, so an out-of-range value raises
            ' and the method falls into Catch.
            Me.NuFecha.Value = CType(Val(elementos(28)), Decimal)
            Adjustetiquet()
            Return True
        Catch ex As Exception
            ' On failure, the controls set before the error keep their file values; the style
            ' passed on to DefaulT_config is whatever cmbpre.Text holds by then, because
            ' elementos(2) itself is not read there.
            FileClose(1)
            Me.lblplantilla.Text = ""
            Me.txtprex.Text = "PMVP"
            Me.txtnameotrmone.Text = Monex1.ToString
            DefaulT_config(elementos(2))
            Adjustetiquet()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the check boxes, captions and font sizes for the style named in cmbpre.Text; the
    ''' parameter is not used. "Estilo 1" and "Estilo 2" differ only in the third caption, and only
    ''' the final branch also resets the title, offer message, offer value and image path.
    ''' </summary>
    Private Sub DefaulT_config(ByVal TUnombre As String)
        If Me.cmbpre.Text = "Estilo 1" Then
            Me.chkbarra.CheckState = CheckState.Checked
            Me.chkfecha.CheckState = CheckState.Checked
            Me.chkdatos.CheckState = CheckState.Checked
            Me.chkl1.CheckState = CheckState.Checked
            Me.chkl2.CheckState = CheckState.Checked
            Me.chkl3.CheckState = CheckState.Checked
            Me.txtli1.Text = "Codigo" 'l1
            Me.txtli2.Text = "Descripción" 'l2
            Me.txtli3.Text = "Precio" 'l3
            Me.NuLinea1.Value = 6
            Me.nu2.Value = 6
            Me.nu3.Value = 6
            Me.NuDatosEmpresa.Value = 4
            Me.NuFecha.Value = 4
        ElseIf Me.cmbpre.Text = "Estilo 2" Then
            Me.chkbarra.CheckState = CheckState.Checked
            Me.chkfecha.CheckState = CheckState.Checked
            Me.chkdatos.CheckState = CheckState.Checked
            Me.chkl1.CheckState = CheckState.Checked
            Me.chkl2.CheckState = CheckState.Checked
            Me.chkl3.CheckState = CheckState.Checked
            Me.txtli1.Text = "Codigo" 'l1
            Me.txtli2.Text = "Descripción" 'l2
            Me.txtli3.Text = "Referencia" 'l3
            Me.NuLinea1.Value = 6
            Me.nu2.Value = 6
            Me.nu3.Value = 6
            Me.NuDatosEmpresa.Value = 4
            Me.NuFecha.Value = 4
        Else
            Me.chkbarra.CheckState = CheckState.Checked
            Me.chkfecha.CheckState = CheckState.Checked
            Me.chkdatos.CheckState = CheckState.Checked
            Me.chkl1.CheckState = CheckState.Checked
            Me.chkl2.CheckState = CheckState.Checked
            Me.chkl3.CheckState = CheckState.Checked
            Me.txtli1.Text = "Codigo" 'l1
            Me.txtli2.Text = "Descripción" 'l2
            Me.txtli3.Text = "Referencia" 'l3
            Me.NuLinea1.Value = 6
            Me.nu2.Value = 6
            Me.nu3.Value = 6
            'New version 5
            Me.chktitulo.CheckState = CheckState.Unchecked  'completar si tiene tutilo
            Me.txtmensoferta.Text = "" 'completar mensaje de la oferta
            ' The offer default here is 6, although AplicaRConf replaces stored values below 2
            ' with 10.
            Me.nuoferta.Value = 6
            Me.lblimagenruta.Text = "" 'completar ruta de la imagen
            'New version 5.1
            Me.NuDatosEmpresa.Value = 4
            Me.NuFecha.Value = 4
        End If
    End Sub

    Public Sub Local_inicia()
        PreparaGrid()
        ' Exiting here still leaves the grid built, so a first run without the file gets a grid
        ' with its default widths.
        If My.Computer.FileSystem.FileExists(RutaLocal.ToString + "B8Tet8LI.DAT") = False Then
            Exit Sub
        End If
        Dim FilesReading As Int32
        Dim elementos(13) As String
        Try
            FileOpen(1, RutaLocal.ToString + "B8Tet8LI.DAT", OpenMode.Input)
            Do While Not EOF(1)
                elementos(FilesReading) = LineInput(1)
                FilesReading += 1
            Loop
            FileClose(1)
            Me.lblplantilla.Text = (elementos(0)) 'nombre de la plantilla previa 
            Me.cmbcombo.Text = lblplantilla.Text
            ' A missing or non-numeric width gives 0, below the column's MinimumWidth, so the
            ' setter throws and the Catch widths are used instead.
            Me.Db1.Columns(0).Width = CType(Val(elementos(1)), Integer)
            Me.Db1.Columns(1).Width = CType(Val(elementos(2)), Integer)
            Me.Db1.Columns(2).Width = CType(Val(elementos(3)), Integer)
            Me.Db1.Columns(3).Width = CType(Val(elementos(4)), Integer)
            Me.Db1.Columns(4).Width = CType(Val(elementos(5)), Integer)
            Me.Db1.Columns(5).Width = CType(Val(elementos(6)), Integer)
            Me.Db1.Columns(6).Width = CType(Val(elementos(7)), Integer)
        Catch ex As Exception
            ' Only the template label is cleared; cmbcombo keeps the name set above if the failure
            ' came after it.
            FileClose(1)
            Me.lblplantilla.Text = ""
            Me.Db1.Columns(0).Width = 100
            Me.Db1.Columns(1).Width = 100
            Me.Db1.Columns(2).Width = 200
            Me.Db1.Columns(3).Width = 100
            Me.Db1.Columns(4).Width = 50
            Me.Db1.Columns(5).Width = 50
            Me.Db1.Columns(6).Width = 70
        End Try
    End Sub

    ''' <summary>
    ''' Clears and recreates 13 columns named "0" to "12". Other code addresses them by position
    ''' (price at 2, code at 0), so the order matters; columns 7 to 11 are hidden and only the
    ''' price-like columns are right-aligned.
    ''' </summary>
    Private Sub PreparaGrid()
        Db1.Columns.Clear()
        Db1.Columns.Add(CType(0, String), "Código")
        Db1.Columns.Add(CType(1, String), "Descripción")
        Db1.Columns.Add(CType(2, String), "Precio " & lblmoneda.Text)
        Db1.Columns.Add(CType(3, String), "Cantidad")
        Db1.Columns.Add(CType(4, String), "Referencia")
        Db1.Columns.Add(CType(5, String), "Fecha")
        Db1.Columns.Add(CType(6, String), IVApais.ToString)
        Db1.Columns.Add(CType(7, String), "P2")
        Db1.Columns.Add(CType(8, String), "P3")
        Db1.Columns.Add(CType(9, String), "P4")
        Db1.Columns.Add(CType(10, String), "P5")
        Db1.Columns.Add(CType(11, String), "Opt Price")
        Db1.Columns.Add(CType(12, String), "Ubicación")
        Db1.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns.Item(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns.Item(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns.Item(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(7).Visible = False
        Db1.Columns(8).Visible = False
        Db1.Columns(9).Visible = False
        Db1.Columns(10).Visible = False
        Db1.Columns(11).Visible = False
    End Sub

    ''' <summary>
    ''' Clicks tlmonea first, so its handler runs before the state is written. Then it writes the
    ''' template name and one line per column (13 in all), which is the layout Local_inicia expects;
    ''' write errors are ignored after the file is closed.
    ''' </summary>
    Private Sub Local_Cierra()
        Try
            Me.tlmonea.PerformClick()
            FileOpen(1, RutaLocal.ToString + "B8Tet8LI.DAT", OpenMode.Output)
            PrintLine(1, lblplantilla.Text)
            For ac As Integer = 0 To Db1.Columns.Count - 1
                PrintLine(1, CType(Db1.Columns.Item(ac).Width, Integer))
            Next
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' The three list handlers copy the chosen caption into the preview label even when that line's
    ''' check box is off; the check box handlers below blank it instead.
    ''' </summary>
    Private Sub Txtli1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtli1.SelectedIndexChanged
        Me.Label15.Text = Me.txtli1.Text
    End Sub

    Private Sub Txtli2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtli2.SelectedIndexChanged
        Me.Label17.Text = Me.txtli2.Text
    End Sub

    Private Sub Txtli3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtli3.SelectedIndexChanged
        Me.Label20.Text = Me.txtli3.Text
    End Sub

    ''' <summary>
    ''' Unchecking hides the caption in the preview; checking restores the current list text.
    ''' </summary>
    Private Sub chkl1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkl1.CheckedChanged
        If chkl1.CheckState = CheckState.Unchecked Then
            Me.Label15.Text = ""
        Else
            Me.Label15.Text = Me.txtli1.Text
        End If
    End Sub

    Private Sub chkl2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkl2.CheckedChanged
        If chkl2.CheckState = CheckState.Unchecked Then
            Me.Label17.Text = ""
        Else
            Me.Label17.Text = Me.txtli2.Text
        End If
    End Sub

    Private Sub chkl3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkl3.CheckedChanged
        If chkl3.CheckState = CheckState.Unchecked Then
            Me.Label20.Text = ""
        Else
            Me.Label20.Text = Me.txtli3.Text
        End If
    End Sub

    Private Sub chkdatos_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkdatos.CheckedChanged
        If chkdatos.CheckState = CheckState.Unchecked Then
            Me.Label24.Text = "No"
        Else
            Me.Label24.Text = "Si"
        End If
    End Sub

    Private Sub chkfecha_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkfecha.CheckedChanged
        If chkfecha.CheckState = CheckState.Unchecked Then
            Me.Label22.Text = "No"
        Else
            Me.Label22.Text = "Si"
        End If
    End Sub

    ''' <summary>
    ''' When checked, the preview shows ComboBox1's text instead of "Si".
    ''' </summary>
    Private Sub chkbarra_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkbarra.CheckedChanged
        If chkbarra.CheckState = CheckState.Unchecked Then
            Me.Label13.Text = "No"
        Else
            Me.Label13.Text = Me.ComboBox1.Text
        End If
    End Sub

    ''' <summary>
    ''' Preview needs at least one grid row and a loaded template name; a row count of 0 returns
    ''' without a message.
    ''' </summary>
    Private Sub VistaPreviaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VistaPreviaToolStripMenuItem.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        If lblplantilla.Text = "" Then
            MsgBox("¡No existe ninguna plantilla de configuración Seleccionada!", MsgBoxStyle.Information, "Configurar Etiqueta")
            Exit Sub
        End If
        Imp_E(lblplantilla.Text, False)
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Creates the folder if it is absent, then deletes each top-level *.prc file; any error stops
    ''' the loop and is ignored, so some files may remain.
    ''' </summary>
    Private Sub eliminar_archivitos(ByVal dataChet As String)
        Try
            If My.Computer.FileSystem.DirectoryExists(dataChet) = False Then
                My.Computer.FileSystem.CreateDirectory(dataChet)
            End If
            For Each foundfile As String In My.Computer.FileSystem.GetFiles(dataChet,
            FileIO.SearchOption.SearchTopLevelOnly, "*.prc")
                My.Computer.FileSystem.DeleteFile(foundfile)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The listing is refreshed afterwards so the emptied folder shows at once.
    ''' </summary>
    Private Sub EliminarHistorialDeEtiquetasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarHistorialDeEtiquetasToolStripMenuItem.Click
        eliminar_archivitos(RutaMain.ToString + EmpFolder + "Servicios\cde\")
        MostrarFiles(RutaMain.ToString + EmpFolder + "Servicios\cde\")
    End Sub

    ''' <summary>
    ''' A typed '.' becomes ',' before filtering, so only digits, Backspace, Enter and ',' reach the
    ''' box; anything else is replaced by ChrW(0) and dropped.
    ''' </summary>
    Private Sub Txtw_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtw.KeyPress
        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If
        If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> ControlChars.Cr AndAlso e.KeyChar <> ","c AndAlso e.KeyChar <> "."c Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    Private Sub TxtH_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txth.KeyPress
        If e.KeyChar = "."c Then
            e.KeyChar = ","c
        End If
        If (e.KeyChar < "0"c OrElse e.KeyChar > "9"c) AndAlso e.KeyChar <> ControlChars.Back AndAlso e.KeyChar <> ControlChars.Cr AndAlso e.KeyChar <> ","c AndAlso e.KeyChar <> "."c Then
            e.KeyChar = ChrW(0)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box forces a number from 0 to 10: "abc" becomes 0 and "12,5" becomes 10, then
    ''' the value is formatted and the label preview is redrawn.
    ''' </summary>
    Private Sub Txth_LostFocus(sender As Object, e As System.EventArgs) Handles txth.LostFocus
        If Not IsNumeric(txth.Text) Then
            txth.Text = CStr(0)
        End If
        If CType(txth.Text, Double) > 10 Then
            txth.Text = CStr(10)
        End If
        txth.Text = My_Formati(CType(txth.Text, Double), 2, 0)
        Adjustetiquet()
    End Sub

    Private Sub TxtW_LostFocus(sender As Object, e As System.EventArgs) Handles txtw.LostFocus
        If Not IsNumeric(txtw.Text) Then
            txtw.Text = CStr(0)
        End If
        If CType(txtw.Text, Double) > 10 Then
            txtw.Text = CStr(10)
        End If
        txtw.Text = My_Formati(CType(txtw.Text, Double), 2, 0)
        Adjustetiquet()
    End Sub

    ''' <summary>
    ''' Does nothing when the file is absent. After deleting it, the grid and the two labels are
    ''' cleared, the list is reloaded and the first entry is selected if any remain; errors are
    ''' ignored.
    ''' </summary>
    Private Sub deletefila(ByVal linea1 As String)
        If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Servicios/cde/" + linea1) Then
            Try
                My.Computer.FileSystem.DeleteFile(RutaMain.ToString + EmpFolder + "Servicios/cde/" + linea1)
                lblreserva.Text = ("")
                lbldress.Text = ("")
                Db1.Rows.Clear()
                MostrarFiles(RutaMain.ToString + EmpFolder + "Servicios\cde\")
                If list1.Items.Count > 0 Then list1.SetSelected(0, True)
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Every key except Enter is discarded, so the combo cannot be typed into; Enter moves focus to
    ''' txtcant.
    ''' </summary>
    Private Sub cmbiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbiva.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
            Case Else
                e.KeyChar = ControlChars.NullChar
        End Select
        If e.KeyChar = ControlChars.Cr Then
            txtcant.Focus()
        End If
    End Sub

    ''' <summary>
    ''' These toolbar buttons only click the matching menu item, so each action has one handler.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton4.Click
        AbrirPedidoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton7.Click
        VistaPreviaToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton8_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton8.Click
        ImprimirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton14_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton14.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        GuardarPedidoToolStripMenuItem.PerformClick()
    End Sub

    Private Sub etiquet_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        Me.Focus()
    End Sub

    ''' <summary>
    ''' After a Yes, each row with a code is looked up with BuscaEnProductos. A found row with a
    ''' price above 0 takes txtprecio's text, and a row not found is tinted pink. A found row with
    ''' price 0 is neither changed nor tinted; with 5 rows and 3 updated, the message reads "3 de 5"
    ''' and the warning follows.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton3.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim reespuesta As Int16 = CType(MsgBox("¿Desea actualizar los precios del listado de etiquetas contra el inventario?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Validar precios"), Int16)
        If reespuesta = MsgBoxResult.No Then Exit Sub
        Dim ac As Integer
        Dim ven As Integer = 0
        For ac = 0 To Db1.Rows.Count - 1
            If Db1.Item(0, ac).Value <> "" Then
                If BuscaEnProductos(CType(Db1.Item(0, ac).Value, String)) Then
                    If CType(Db1.Item(2, ac).Value, Double) > 0 Then
                        Db1.Item(2, ac).Value = txtprecio.Text
                        ven += 1
                    End If
                Else
                    ColorearUnaLinea(Db1, ac, Color.LightPink)
                End If
            End If
        Next ac
        lclear()
        MsgBox("¡Se actualizaron (" & ven & " de " & Db1.Rows.Count & ") Precios del listado!", MsgBoxStyle.Information, "Actualización de precios")
        If ven < Db1.Rows.Count Then
            MsgBox("Los precios que no se actualizaron quedaron resaltados en color", MsgBoxStyle.Exclamation, "Añgunos precios no se pudieron actualizar")
        End If
    End Sub

    ''' <summary>
    ''' Needs a template name and a nonzero width and height; after GuardaNiConf succeeds,
    ''' AplicaRConf reloads the file so the controls show the saved values after their limits are
    ''' applied.
    ''' </summary>
    Private Sub ToolStripButton9_Click(sender As System.Object, e As System.EventArgs) Handles cmdsalvar.Click
        If cmbcombo.Text = "" Then
            MsgBox("¡No ha seleccionado ninguna plantilla (Tamaño de Etiquetas)!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If CType(txtw.Text, Double) = 0 Or CType(txth.Text, Double) = 0 Then
            MsgBox("¡No existe un tamaño de etiqueta valido para almacenar!", MsgBoxStyle.Exclamation, "Tamaño de etiqueta incorrecto")
            Exit Sub
        End If
        If GuardaNiConf(cmbcombo.Text) Then
            MsgBox("¡Configuración Almacenada Satisfactoriamente!", MsgBoxStyle.Information, "Almacenar configuración")
            AplicaRConf(cmbcombo.Text)
        End If
    End Sub

    ''' <summary>
    ''' AlgodeChange must run before Tag is overwritten; once Tag equals the shown currency, it only
    ''' refreshes the header and converts nothing.
    ''' </summary>
    Private Sub DeterminaElCambio()
        AlgodeChange()
        lblmoneda.Tag = lblmoneda.Text
        Label2.Text = "Precio " & lblmoneda.Text
    End Sub

    ''' <summary>
    ''' Converts each numeric price from the currency in Tag to the one in Text. Moving from Mone
    ''' goes down only when the target is Monex1. Any other start first goes up using the rate of
    ''' DevMonedaSTR(Li1), where Li1 is 1 for Monex1 and 0 otherwise, and then down if the target is
    ''' Monex1. Cells that are not numeric are skipped.
    ''' </summary>
    Private Sub AlgodeChange()
        Db1.Columns(2).HeaderText = "Precio " & lblmoneda.Text
        If lblmoneda.Tag = lblmoneda.Text Then Exit Sub
        Dim ac As Integer
        Dim elprecio As Double = 0
        For ac = 0 To Db1.RowCount - 1
            If Not IsNumeric(Db1.Item(2, ac).Value) Then Continue For
            elprecio = Db1.Item(2, ac).Value
            Dim Li1 As Integer = 0
            If lblmoneda.Tag = Monex1.ToString Then
                Li1 = 1
            Else
                Li1 = 0
            End If
            If lblmoneda.Tag = Mone.ToString Then
                If lblmoneda.Text = Monex1.ToString Then
                    elprecio = PriceInDifMoneyDownS(elprecio, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                End If
            Else
                elprecio = PriceInDifMoneyUPS(elprecio, DevMonedaValorcambioInternaDBL(DevMonedaSTR(Li1)))
                If lblmoneda.Text = Monex1.ToString Then
                    elprecio = PriceInDifMoneyDownS(elprecio, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                End If
            End If
            ' Every converted cell is reformatted with DecTot, including rows whose value is
            ' unchanged, such as a move from Mone to a currency other than Monex1.
            Db1.Item(2, ac).Value = My_Formati(elprecio, DecTot, 1)
        Next ac
    End Sub

    ''' <summary>
    ''' Both menu entries only forward: a blank listing reuses AgregarCliente's click, and the full
    ''' list comes from TraerTodos.
    ''' </summary>
    Private Sub ListadoEnBlancoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoEnBlancoToolStripMenuItem.Click
        AgregarClienteToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ListadoDeTodosLosProductosConExistenciaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoDeTodosLosProductosConExistenciaToolStripMenuItem.Click
        TraerTodos()
    End Sub
End Class
