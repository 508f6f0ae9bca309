' Manages the order-type templates held in the dbplant grid, where each row is a name followed by
' ten field captions. The rows are persisted as caret-separated lines in CrPlant.Dx2 under the
' company's OrServ folder. AbrirPlantillaX rebuilds the grid and both name combo boxes from that
' file, and GuardarPlantillaX rewrites the whole file from the grid. The toolbar handlers toggle
' an edit mode over the txtrp boxes, with siotronuevo 0 for adding and 1 for updating. Each
' successful save or delete writes the file and then reloads it, so the grid and the combos stay
' in step with disk.
Partial Public Class OrderServices
    Inherits System.Windows.Forms.Form

    Sub LLenarelTipoorden(ntipo As String)
        Dim nn As Integer
        ' The labels are blanked first, so a name with no matching row leaves them all empty. The
        ' comparison is exact and case-sensitive, and only the first matching row is used.
        ClearTextos()
        For nn = 0 To dbplant.Rows.Count - 1
            If ntipo = dbplant.Item(0, nn).Value Then
                lble1.Text = dbplant.Item(1, nn).Value
                lble2.Text = dbplant.Item(2, nn).Value
                lble3.Text = dbplant.Item(3, nn).Value
                lble4.Text = dbplant.Item(4, nn).Value
                lble5.Text = dbplant.Item(5, nn).Value
                lble6.Text = dbplant.Item(6, nn).Value
                lble7.Text = dbplant.Item(7, nn).Value
                lble8.Text = dbplant.Item(8, nn).Value
                Exit For
            End If
        Next
    End Sub

    Sub ClearTextos()
        lble1.Text = ""
        lble2.Text = ""
        lble3.Text = ""
        lble4.Text = ""
        lble5.Text = ""
        lble6.Text = ""
        lble7.Text = ""
        lble8.Text = ""
    End Sub

    Sub ClearOrden()
        txte1.Text = ""
        txte2.Text = ""
        txte3.Text = ""
        txte4.Text = ""
        txte5.Text = ""
        txte6.Text = ""
        txte7.Text = ""
        txte8.Text = ""
    End Sub
    Sub ClearLaOrdenParametro()
        txtrp1.Text = ""
        txtrp2.Text = ""
        txtrp3.Text = ""
        txtrp4.Text = ""
        txtrp5.Text = ""
        txtrp6.Text = ""
        txtrp7.Text = ""
        txtrp8.Text = ""
    End Sub

    Private Function GuardarPlantillaX() As Boolean
        ' The folder is created on demand, so writing the file never fails just because the
        ' directory is missing.
        Dim narchivo As String = RutaMain.ToString & EmpFolder & "OrServ\"
        If Not My.Computer.FileSystem.DirectoryExists(narchivo) Then
            My.Computer.FileSystem.CreateDirectory(narchivo)
        End If
        Dim nomarchivo As String = narchivo & "CrPlant.Dx2"
        Try
            ' Output mode truncates the file, so every save replaces the full template list with
            ' the grid's current rows. File number 1 is shared with AbrirPlantillaX.
            FileOpen(1, nomarchivo, OpenMode.Output)
            Dim rr As Integer
            For rr = 0 To dbplant.Rows.Count - 1
                'Imprimiendo las columnas
                Dim nn As Integer
                Dim PrintCampos As String = ""
                For nn = 0 To dbplant.ColumnCount - 1
                    ' Every column, including the name and the two unused trailing columns, is
                    ' followed by a caret. Eleven columns therefore give eleven carets per line,
                    ' and a cell with no value is written as nothing between two carets.
                    PrintCampos = PrintCampos & dbplant.Item(nn, rr).Value & "^"
                Next
                PrintLine(1, "*" & PrintCampos)
            Next
            FileClose(1)
            Return True

        Catch ex As Exception
            ' Closing file 1 here releases the handle after a failure partway through, so a later
            ' open of number 1 does not collide with it.
            FileClose(1)
            Errores_locales(CStr(Err.Number), ex.Message, "Guardando Ordenes de Servicio")
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Plantillas")
            Return False
        End Try
    End Function
    Private Function AbrirPlantillaX() As Boolean
        Dim narchivo As String = RutaMain.ToString & EmpFolder & "OrServ\"
        ' The eleven columns are recreated on every load, so column indexes 0 to 10 always exist
        ' for the code that reads and writes them.
        dbplant.Columns.Clear()
        dbplant.Columns.Add(0, "Nombre")
        dbplant.Columns.Add(1, "Campo")
        dbplant.Columns.Add(2, "Campo")
        dbplant.Columns.Add(3, "Campo")
        dbplant.Columns.Add(4, "Campo")
        dbplant.Columns.Add(5, "Campo")
        dbplant.Columns.Add(6, "Campo")
        dbplant.Columns.Add(7, "Campo")
        dbplant.Columns.Add(8, "Campo")
        dbplant.Columns.Add(9, "Campo")
        dbplant.Columns.Add(10, "Campo")
        dbplant.Rows.Clear()
        cmbtipoorden.Items.Clear()
        tlcmbbox.Items.Clear()
        If Not My.Computer.FileSystem.DirectoryExists(narchivo) Then
            My.Computer.FileSystem.CreateDirectory(narchivo)
        End If
        Dim nomarchivo As String = narchivo & "CrPlant.Dx2"
        ' When the file is missing, HagaelPerfil is called first, and any rows it leaves in the
        ' grid are discarded. The grid is rebuilt only from the file. If the file is still absent,
        ' the method returns False with the grid and both combos empty.
        If Not My.Computer.FileSystem.FileExists(nomarchivo) Then
            HagaelPerfil()
            dbplant.Rows.Clear()
        End If
        If Not My.Computer.FileSystem.FileExists(nomarchivo) Then
            Return False
        End If
        Try

            FileOpen(1, nomarchivo, OpenMode.Input)
            Dim LineX As String
            Do While Not EOF(1)
                LineX = LineInput(1)
                ' Only lines starting with "*" are treated as templates. Any other line is
                ' skipped.
                Select Case Microsoft.VisualBasic.Left(LineX, 1)
                    Case "*"
                        ' Ten carets are appended before splitting, so short lines still yield at
                        ' least eleven elements. For example, "*Repair^A" becomes
                        ' "Repair^A^^^^^^^^^^", which splits into Repair, A and eleven empty
                        ' strings, so TSp(10) is always valid.
                        Dim TSp() As String = Split(Mid(LineX & "^^^^^^^^^^", 2), "^")
                        ' Lines with an empty name are dropped, so the grid and combos never hold
                        ' a blank template name.
                        If TSp(0) <> "" Then
                            cmbtipoorden.Items.Add(TSp(0))
                            tlcmbbox.Items.Add(TSp(0))
                            dbplant.Rows.Add(TSp(0), TSp(1), TSp(2), TSp(3), TSp(4), TSp(5), TSp(6), TSp(7), TSp(8), TSp(9), TSp(10))
                        End If

                End Select
            Loop
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Private Sub Tlcmbbox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tlcmbbox.SelectedIndexChanged
        ' The combo only reacts while it has focus, so items being cleared or reloaded in code do
        ' not refill the parameter boxes.
        If tlcmbbox.Focused = True Then
            LLenarelTipoordenParametro(tlcmbbox.Text)
        End If
    End Sub
    Sub LLenarelTipoordenParametro(ntipo As String)
        Dim nn As Integer
        ClearLaOrdenParametro()
        For nn = 0 To dbplant.Rows.Count - 1
            If ntipo = dbplant.Item(0, nn).Value Then
                txtrp1.Text = dbplant.Item(1, nn).Value
                txtrp2.Text = dbplant.Item(2, nn).Value
                txtrp3.Text = dbplant.Item(3, nn).Value
                txtrp4.Text = dbplant.Item(4, nn).Value
                txtrp5.Text = dbplant.Item(5, nn).Value
                txtrp6.Text = dbplant.Item(6, nn).Value
                txtrp7.Text = dbplant.Item(7, nn).Value
                txtrp8.Text = dbplant.Item(8, nn).Value
                Exit For
            End If
        Next
    End Sub

    Private Sub ToolStripButton9_Click_1(sender As Object, e As EventArgs) Handles tlnewpr.Click
        ' None of the template actions run while tlsave is enabled.
        If tlsave.Enabled = True Then Exit Sub
        LockOtres(False)
        Me.tlnewpr.Enabled = False
        Me.tlkillpr.Enabled = False
        Me.tleditpr.Enabled = False
        Me.tlsavepr.Enabled = True
        Me.tlcancelpr.Enabled = True
        ClearLaOrdenParametro()
        Me.TableLayoutPanel2.Enabled = False
        siotronuevo = 0
        ' New mode blanks the name and keeps the combo enabled so a new name can be typed. Edit
        ' mode instead disables the combo, which fixes the name being updated.
        Me.tlcmbbox.Text = ""
        Me.tlcmbbox.Focus()
    End Sub

    Private Sub ToolStripButton10_Click_1(sender As Object, e As EventArgs) Handles tleditpr.Click
        If tlsave.Enabled = True Then Exit Sub
        If tlcmbbox.Text = "" Then Exit Sub

        LockOtres(False)
        Me.tlnewpr.Enabled = False
        Me.tlkillpr.Enabled = False
        Me.tleditpr.Enabled = False
        Me.tlsavepr.Enabled = True
        Me.tlcancelpr.Enabled = True
        Me.TableLayoutPanel2.Enabled = False
        Me.tlcmbbox.Enabled = False
        siotronuevo = 1
        txtrp1.Focus()
    End Sub

    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles tlkillpr.Click
        If tlsave.Enabled = True Then Exit Sub
        If dbplant.Rows.Count = 0 Then Exit Sub
        If tlcmbbox.Text = "" Then Exit Sub
        Dim pRespuesta As Short
        pRespuesta = MsgBox("¿Desea Eliminar el Formato " & UCase(tlcmbbox.Text) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar formato de plantilla")
        If pRespuesta = vbNo Then Exit Sub
        Dim nn As Integer
        For nn = 0 To dbplant.Rows.Count - 1
            ' The match ignores case, unlike the display lookups, so "repair" deletes the row
            ' named "Repair".
            If UCase(tlcmbbox.Text) = UCase(dbplant.Item(0, nn).Value) Then
                ' When only one row exists, the grid is cleared outright. Otherwise just the
                ' matched row is removed.
                If dbplant.RowCount = 1 Then
                    dbplant.Rows.Clear()
                Else
                    dbplant.Rows.RemoveAt(nn)
                End If
                Exit For
            End If
        Next
        If GuardarPlantillaX() Then
            MsgBox("¡Cambios Satisfactorios!", MsgBoxStyle.Information, "Cambios procesados")
        End If
        LockOtres(True)
        ' The grid and the combos are reloaded from the file just written. The name is then
        ' cleared, and because loading skips empty names, the following call only blanks the
        ' parameter boxes.
        AbrirPlantillaX()
        Me.tlnewpr.Enabled = True
        Me.tlkillpr.Enabled = True
        Me.tleditpr.Enabled = True
        Me.tlsavepr.Enabled = False
        Me.TableLayoutPanel2.Enabled = True
        Me.tlcancelpr.Enabled = False
        Me.tlcmbbox.Text = ""
        LLenarelTipoordenParametro(tlcmbbox.Text)
        siotronuevo = 0
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles tlcancelpr.Click
        LockOtres(True)
        Me.tlnewpr.Enabled = True
        Me.tlkillpr.Enabled = True
        Me.tleditpr.Enabled = True
        Me.tlsavepr.Enabled = False
        Me.tlcancelpr.Enabled = False
        Me.tlcmbbox.Enabled = True
        ' Cancel discards unsaved typing by reloading the boxes from the grid row of the current
        ' name, or by blanking them if there is no match.
        LLenarelTipoordenParametro(tlcmbbox.Text)
        Me.TableLayoutPanel2.Enabled = True
    End Sub
    Sub LockOtres(nbool As Boolean)
        Me.txtrp1.ReadOnly = nbool
        Me.txtrp2.ReadOnly = nbool
        Me.txtrp3.ReadOnly = nbool
        Me.txtrp4.ReadOnly = nbool
        Me.txtrp5.ReadOnly = nbool
        Me.txtrp6.ReadOnly = nbool
        Me.txtrp7.ReadOnly = nbool
        Me.txtrp8.ReadOnly = nbool
    End Sub
    Private Sub Tlsavepr_Click(sender As Object, e As EventArgs) Handles tlsavepr.Click
        ' Saving needs a name and at least the first field; the other seven fields may stay empty.
        If tlcmbbox.Text = "" Then
            MsgBox("¡Debe definir o seleccionar el Nombre del formato a Crear o Editar!", MsgBoxStyle.Exclamation, "Datos imcompletos")
            Exit Sub
        End If
        If txtrp1.Text = "" Then
            MsgBox("¡Debe definir al menos un campo de la plantilla!", MsgBoxStyle.Exclamation, "Datos imcompletos")
            Exit Sub
        End If
        Dim nn As Integer
        If siotronuevo = 0 Then
            'Revisando si ya existe la ORden para evitar duplicidad
            Dim sip As Boolean = False
            ' In add mode, names are compared without regard to case, so "REPAIR" is rejected when
            ' "Repair" already exists.
            For nn = 0 To dbplant.Rows.Count - 1
                If UCase(tlcmbbox.Text) = UCase(dbplant.Item(0, nn).Value) Then
                    sip = True
                    Exit For
                End If
            Next
            If sip = True Then
                MessageBox.Show("¡Ya existe ese nombre de plantilla, no puede usar el mismo nombre para una plantilla nueva!", "Plantilla duplicada", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            'Si NO Existe --> ENTONCES LO AGREGAMOS
            dbplant.Rows.Add(tlcmbbox.Text, txtrp1.Text, txtrp2.Text, txtrp3.Text, txtrp4.Text, txtrp5.Text, txtrp6.Text, txtrp7.Text, txtrp8.Text, "", "")
        Else
            ' In edit mode, the matching row's eight fields are overwritten. Columns 9 and 10 are
            ' always reset to empty because the editor has no boxes for them.
            For nn = 0 To dbplant.Rows.Count - 1
                If UCase(tlcmbbox.Text) = UCase(dbplant.Item(0, nn).Value) Then
                    dbplant.Item(1, nn).Value = txtrp1.Text
                    dbplant.Item(2, nn).Value = txtrp2.Text
                    dbplant.Item(3, nn).Value = txtrp3.Text
                    dbplant.Item(4, nn).Value = txtrp4.Text
                    dbplant.Item(5, nn).Value = txtrp5.Text
                    dbplant.Item(6, nn).Value = txtrp6.Text
                    dbplant.Item(7, nn).Value = txtrp7.Text
                    dbplant.Item(8, nn).Value = txtrp8.Text
                    dbplant.Item(9, nn).Value = ""
                    dbplant.Item(10, nn).Value = ""
                    Exit For
                End If
            Next
        End If
        If Not GuardarPlantillaX() Then
            If siotronuevo = 0 Then
                ' If writing the file fails after an add, the row just appended is removed. The
                ' scan runs backwards because Rows.Add placed that row last.
                For nn = dbplant.Rows.Count - 1 To 0 Step -1
                    If UCase(tlcmbbox.Text) = UCase(dbplant.Item(0, nn).Value) Then
                        dbplant.Rows.RemoveAt(nn)
                        Exit For
                    End If
                Next
            End If
            Exit Sub
        End If
        MsgBox("¡Cambios Satisfactorios!", MsgBoxStyle.Information, "Cambios procesados")
        LockOtres(True)
        ' The boxes are refilled from the grid before AbrirPlantillaX rebuilds it from the file,
        ' and the editor then returns to read-only browsing with siotronuevo back at 0.
        LLenarelTipoordenParametro(tlcmbbox.Text)
        AbrirPlantillaX()
        Me.tlnewpr.Enabled = True
        Me.tlkillpr.Enabled = True
        Me.tleditpr.Enabled = True
        Me.tlsavepr.Enabled = False
        Me.tlcmbbox.Enabled = True
        Me.TableLayoutPanel2.Enabled = True
        Me.tlcancelpr.Enabled = False
        siotronuevo = 0
    End Sub

End Class
