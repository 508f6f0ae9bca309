' Keeps three grids on this form in step with the product data and with the scales. Db1 holds a
' PLU product list, Db2 holds scale rows (name, IP, location and two option columns), and Dbhotkey
' holds code/description pairs for hotkeys. Handlers refresh rows through Get_datos_bycode and
' mark missing products with "?", which Chekerrors uses to block sending. When sending, a handler
' walks every Db2 row, passes that row's cells and a grid to an Nf method, and sums the returned
' values to pick the message. Db2 is kept per profile (LblProfile.Tag) through SaveListBal and
' OpenListBal, and several handlers rely on the shared row index Slrow being valid for the grid
' they act on.
Imports Selvitix.ClsJson
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Math


Partial Public Class BalStreCon
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Key or mouse release on the scale grid calls Seleccionar with 1, while the hotkey grid
    ''' handlers below call it with 3.
    ''' </summary>
    Private Sub Db2_KeyUp(sender As Object, e As KeyEventArgs) Handles Db2.KeyUp
        Seleccionar(1)
    End Sub

    Private Sub Db2_MouseUp(sender As Object, e As MouseEventArgs) Handles Db2.MouseUp
        Seleccionar(1)
    End Sub

    Private Sub dbhotkey_KeyUp(sender As Object, e As KeyEventArgs) Handles Dbhotkey.KeyUp
        Seleccionar(3)
    End Sub

    Private Sub Dbhotkey_MouseUp(sender As Object, e As MouseEventArgs) Handles Dbhotkey.MouseUp
        Seleccionar(3)
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        'BUSQUEDA DE PLU
        Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Balanzas"
        Busqueda.tlAdd.Enabled = True
        Busqueda.ShowDialog()
        Sumarproductos()
    End Sub

    Private Sub Cmbbalanzanumber_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbbalanzanumber.SelectedIndexChanged
        lblinforme.Text = Nf.NmensajedeFunciones(cmbbalanzanumber.Text)
    End Sub

    Private Sub Btndevol1_Click(sender As Object, e As EventArgs) Handles btndevol1.Click
        If Db1.RowCount = 0 Then
            Exit Sub
        End If
        ' Slrow must be a valid Db1 index here. Disabling the button afterwards stops a second
        ' click from removing a different row at the same stale index.
        Db1.Rows.RemoveAt(Slrow)
        btndevol1.Enabled = False

        Sumarproductos()
    End Sub


    Private Sub Btndevoltodos_Click(sender As Object, e As EventArgs) Handles btndevoltodos.Click
        If Db1.RowCount = 0 Then
            Exit Sub
        End If
        Db1.Rows.Clear()
        Sumarproductos()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub ToolStripDropDownButton1_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton1.Click
        Dim op As Short
        op = MsgBox("¿Desea crear una Nueva Lista de Accesos (HotKey)?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Nuevo Listado")
        If op = vbNo Then
            Exit Sub
        Else
            Dbhotkey.Rows.Clear()
        End If

    End Sub

    Private Sub Tlupateplu_Click(sender As Object, e As EventArgs) Handles tlupateplu.Click

        If Db1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Column 4's header carries the currency text so it matches the prices loaded below.
        Db1.Columns(4).HeaderText = "Precio " + lblmoneda.Text
        Dim X, Y As Integer
        For X = 0 To Db1.Rows.Count - 1
            If Db1.Item(0, X).Value <> "" Then
                'OPTENER DATOS
                Dim NewData As String
                ' Rows whose code is empty are skipped. Every other row is looked up again, so
                ' prices and descriptions reflect current product data.
                NewData = Get_datos_bycode(Db1.Item(0, X).Value)

                ' An empty lookup result marks the row with "?" in column 0, which makes
                ' Chekerrors block sending this list. The original code is overwritten, so a later
                ' refresh will look up "?" rather than the old code.
                If NewData = "" Then
                    Db1.Item(0, X).Value = "?"
                    Db1.Item(1, X).Value = "¡Producto eliminado!"
                    Db1.Item(2, X).Value = "?"
                    Db1.Item(3, X).Value = "0"
                    Db1.Item(4, X).Value = "0"
                    Db1.Item(5, X).Value = ""
                    Db1.Item(6, X).Value = ""
                    Db1.Item(7, X).Value = X + 1

                Else
                    ' The lookup result is pipe-separated, and its first six fields fill columns 1
                    ' to 6. For example, "A|B|C|D|E|F" puts A in column 1 and F in column 6.
                    ' Column 7 gets the 1-based position, so row X=0 shows 1.
                    Dim DataS As String() = Split(NewData, "|")

                    Db1.Item(1, X).Value = DataS(0)
                    Db1.Item(2, X).Value = DataS(1)
                    Db1.Item(3, X).Value = DataS(2)
                    Db1.Item(4, X).Value = DataS(3)
                    Db1.Item(5, X).Value = DataS(4)
                    Db1.Item(6, X).Value = DataS(5)
                    Db1.Item(7, X).Value = X + 1
                End If

            End If
        Next

        Sumarproductos()
    End Sub

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles tlupdatecom.Click
        If Dbhotkey.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim X, Y As Integer
        For X = 0 To Dbhotkey.Rows.Count - 1
            If CStr(Dbhotkey.Item(0, X).Value) <> "" Then
                'OPTENER DATOS
                Dim NewData As String
                ' Same refresh as for the PLU list, but only the description (the first pipe
                ' field) is copied into the hotkey grid.
                NewData = Get_datos_bycode(Dbhotkey.Item(0, X).Value)

                If NewData = "" Then
                    Dbhotkey.Item(0, X).Value = "?"
                    Dbhotkey.Item(1, X).Value = "¡Producto eliminado!"

                Else
                    Dim DataS As String() = Split(NewData, "|")
                    Dbhotkey.Item(1, X).Value = DataS(0)
                End If

            End If
        Next

        Sumarproductos()
    End Sub

    Private Sub Tlcrearacc_Click(sender As Object, e As EventArgs) Handles tlcrearacc.Click
        If Db1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The selected PLU row needs a non-empty code that IsNumeric accepts before it can become
        ' a hotkey.
        If Db1.Item(0, Slrow).Value = "" Then
            Exit Sub
        End If
        If Not IsNumeric(Db1.Item(0, Slrow).Value) Then
            MsgBox("¡El Código no es Númerico!", MsgBoxStyle.Exclamation, "Código requerido Numérico")
            Exit Sub
        End If

        ' The row is appended first and then the whole hotkey list is saved for the current
        ' profile. If saving fails, the appended row stays in the grid.
        Dbhotkey.Rows.Add(Db1.Item(0, Slrow).Value, Db1.Item(1, Slrow).Value)
        If SaveHotKey(Val(LblProfile.Tag)) Then
            tlcrearacc.Enabled = False
        Else
            MsgBox("No se pudo agregar al listado de Accesos", MsgBoxStyle.Exclamation, "Accesos rápidos de balanza")
        End If

    End Sub

    ''' <summary>
    ''' Replaces the hotkey list with the code and description of every Db1 row, in order and
    ''' without the numeric check used when a single access is created.
    ''' </summary>
    Private Sub AddAccesos()


        If Db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dbhotkey.Rows.Clear()
        Dim X As Integer
        For X = 0 To Db1.Rows.Count - 1
            Dbhotkey.Rows.Add(Db1.Item(0, X).Value, Db1.Item(1, X).Value)
        Next

    End Sub

    Private Sub Tlremove1_Click(sender As Object, e As EventArgs) Handles tlremove1.Click
        If Dbhotkey.RowCount = 0 Then
            Exit Sub
        End If
        Dbhotkey.Rows.RemoveAt(Slrow)
        tlremove1.Enabled = False

        Sumarproductos()
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        If Db1.RowCount = 0 Then
            MsgBox("¡No hay Listados de PLU para configurar!", MsgBoxStyle.Exclamation, "Listado sin Datos")
            Exit Sub
        End If

        If Db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If

        ' The whole send is refused if any PLU row is still marked "?".
        If Chekerrors(Db1) Then
            MsgBox("¡Existen algunos productos no Existentes en el listado a configurar en Balanzas!", MsgBoxStyle.Exclamation, "No existe el código")
            Exit Sub
        End If

        Dim X As Integer
        Dim cont As Integer
        ' Each scale row supplies its name (column 0), IP (column 1) and location (column 2), plus
        ' Val of the option columns 3 and 4; Val gives 0 for non-numeric text. The results are
        ' summed, so a positive total from any one scale is enough for the success message and for
        ' saving the template.
        For X = 0 To Db2.Rows.Count - 1
            cont += Nf.EnviarListadosPlu(Db2.Item(0, X).Value, Db2.Item(1, X).Value, Db1, Db2.Item(2, X).Value, Val(Db2.Item(3, X).Value), Val(Db2.Item(4, X).Value))
        Next

        If cont > 0 Then
            MsgBox("Datos enviados Satisfactoriamente a las Balanzas", MsgBoxStyle.Information, "Datos Enviados")
            GuardarPlantilla(Val(LblProfile.Tag))

        Else
            MsgBox("No se ha podido enviar ninguna información", MsgBoxStyle.Exclamation, "No enviado")

        End If

    End Sub
    ''' <summary>
    ''' Counts rows whose code cell is "?" and returns True if there is at least one. For example,
    ''' three rows with one "?" give cant = 1, so the result is True.
    ''' </summary>
    Private Function Chekerrors(ByVal dbobject As DataGridView) As Boolean
        Dim X As Integer
        Dim cant As Integer
        For X = 0 To dbobject.Rows.Count - 1
            If dbobject.Item(0, X).Value = "?" Then
                cant += 1
            End If
        Next

        If cant > 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub ToolStripButton13_Click(sender As Object, e As EventArgs) Handles ToolStripButton13.Click
        If Dbhotkey.RowCount = 0 Then
            MsgBox("¡No hay Listado de Accesos para configurar en Balanza!", MsgBoxStyle.Exclamation, "Listado sin Datos")
            Exit Sub
        End If

        If Db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If

        If Chekerrors(Dbhotkey) Then
            MsgBox("¡Existen algunos productos no Existentes en el listado de Accesos a configurar!", MsgBoxStyle.Exclamation, "No existe el código")
            Exit Sub
        End If

        Dim X As Integer
        Dim cont As Integer
        ' Same per-scale loop as the PLU send, passing only name, IP and the hotkey grid. Any
        ' positive total is reported as success.
        For X = 0 To Db2.Rows.Count - 1
            cont += Nf.PredefinirHotKeys(Db2.Item(0, X).Value, Db2.Item(1, X).Value, Dbhotkey)
        Next

        If cont > 0 Then
            MsgBox("Datos de Acceso a PLU enviados Satisfactoriamente a la Balanza", MsgBoxStyle.Information, "Datos Enviados")
        Else
            MsgBox("No se ha podido enviar ninguna información a la Balanza", MsgBoxStyle.Exclamation, "No enviado")

        End If
    End Sub

    Private Sub Lgetaccesfrom_Click(sender As Object, e As EventArgs) Handles lgetaccesfrom.Click

        If Db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If
        ' The selection check compares the label with its placeholder text. The label's Text and
        ' Tag are what get passed on.
        If lblbal1.Text = "Ninguna Balanza seleccionada" Then
            MsgBox("¡Debe haber al menos una balanza seleccionada!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If

        Dim op As Short
        op = MsgBox("¿Seguro que desea Obtener los Accesos Directos Registrados en la Balanza?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Obtener Accesos desde Balanza")
        If op = vbNo Then
            Exit Sub
        End If

        Dim cont As Integer
        ' The hotkey grid itself is handed over, so it may be filled by this call.
        cont += Nf.RecibirLoadHotKeys(lblbal1.Text, lblbal1.Tag, Dbhotkey)

        If cont > 0 Then
            MsgBox("Datos Recibidos Satisfactoriamente desde Balanza", MsgBoxStyle.Information, "Datos recibidos")
            ' Clicking the refresh button from code runs the hotkey refresh handler, which fills
            ' in descriptions for the received codes.
            If Dbhotkey.Rows.Count > 0 Then
                tlupdatecom.PerformClick()
            End If
        Else
            MsgBox("No se ha Recibido ninguna información desde la Balanza", MsgBoxStyle.Exclamation, "Datos No recibidos")

        End If
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click

        If Dbhotkey.Rows.Count = 0 Then
            Exit Sub
        End If

        Dbhotkey.Rows.Clear()
        Sumarproductos()
    End Sub

    Private Sub ToolStripButton1_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        If Dbhotkey.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim SFD As New SaveFileDialog
        SFD.Title = "Exportar Listado de Accesos Directos "
        SFD.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The separator passed is always a tab, whichever extension was chosen in the dialog.
            If ExportarReporteS(Dbhotkey, "Listado de Accesos directos en Balanza", SFD.FileName, "", vbTab, False) Then
                MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        End If
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles tldopwnplu.Click
        If Db2.RowCount = 0 Then
            MsgBox("¡No hay Listados de Balanzas!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If
        If lblbal1.Text = "Ninguna Balanza seleccionada" Then
            MsgBox("¡Debe haber al menos una balanza seleccionada!", MsgBoxStyle.Exclamation, "Listado de balanzas sin Datos")
            Exit Sub
        End If

        Dim op As Short
        op = MsgBox("¿Seguro que desea Crear un archivo con los PLU Registrados en la Balanza?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Obtener Lista de PLU desde balanza")
        If op = vbNo Then
            Exit Sub
        End If

        Dim cont As Integer
        ' The Boolean result is turned into 1 or 0 so the same count check as the other handlers
        ' can be used.
        cont += If(Nf.RecibirFromPlu(lblbal1.Text, lblbal1.Tag), 1, 0)

        If cont > 0 Then
            MsgBox("Archivo Creado Satisfcatoriamente desde Balanza", MsgBoxStyle.Information, "Datos recibidos")
        Else
            MsgBox("No se ha Recibido ninguna información desde la Balanza", MsgBoxStyle.Exclamation, "Datos No recibidos")

        End If
    End Sub

    Private Sub ListadoSimpeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoSimpeToolStripMenuItem.Click
        If Db1.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim SFD As New SaveFileDialog
        SFD.Title = "Exportar Listado de PLU en Balanza"
        SFD.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        If SFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            If ExportarReporteS(Db1, "Exportar Listado de PLU en Balanza", SFD.FileName, "", vbTab, False) Then
                MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        End If
    End Sub

    Private Sub ListadoDePLUDetalladosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListadoDePLUDetalladosToolStripMenuItem.Click
        If Db1.RowCount = 0 Then
            MsgBox("¡No hay Listados de PLU para Exportar!", MsgBoxStyle.Exclamation, "Listado sin Datos")
            Exit Sub
        End If
        ' VB's Or evaluates both comparisons. Either the empty text or the placeholder text counts
        ' as no selection.
        If lblbal1.Text = "" Or lblbal1.Text = "Ninguna Balanza seleccionada" Then
            MsgBox("¡No ha seleccionado ninguna Balanza para exportar el Listado!", MsgBoxStyle.Exclamation, "Sin balanza seleccionada")
            Exit Sub
        End If
        Dim rts As Boolean
        ' The export uses the model text from the combo box and the decimal setting converted by
        ' LdevoneINT, not the label of the selected scale.
        rts = Nf.ExportarListadosPlu(cmbbalanzanumber.Text, Db1, LdevoneINT(cmbdecimal.Text))
        If rts Then
            MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
        Else
            MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
        End If
    End Sub

    Private Sub ToolStripDropDownButton2_Click(sender As Object, e As EventArgs) Handles tlnewbalanza.Click
        ' Opens the edit group with blank fields for a new scale. The detailed export stays
        ' disabled while an entry is being edited.
        grpbalanza.Enabled = True
        cmbbalanzanumber.Text = "Ninguna"
        cmbubicacion.Text = ""
        tlsave.Enabled = True
        tlcancelsave.Enabled = True
        ListadoDePLUDetalladosToolStripMenuItem.Enabled = False
        cmbbalanzanumber.Focus()
    End Sub

    Private Sub Tleditbal_Click(sender As Object, e As EventArgs) Handles tleditbal.Click

        If Db2.RowCount = 0 Then
            Exit Sub
        End If
        cmbbalanzanumber.Text = Db2.Item(0, Slrow).Value
        cmbubicacion.Text = Db2.Item(2, Slrow).Value
        txtipadd.Text = Db2.Item(1, Slrow).Value
        grpbalanza.Enabled = True

        ' Editing takes the row out of Db2 straight away. It comes back only when Tlsave adds the
        ' edited values or Tlcancelsave reloads the list from file.
        Db2.Rows.RemoveAt(Slrow)

        tlsave.Enabled = True
        tlcancelsave.Enabled = True
        ListadoDePLUDetalladosToolStripMenuItem.Enabled = False
        cmbbalanzanumber.Focus()
    End Sub

    Private Sub Tlkillbalanzas_Click(sender As Object, e As EventArgs) Handles tlkillbalanzas.Click
        If Db2.RowCount = 0 Then
            Exit Sub
        End If

        Dim op As Integer
        op = MsgBox("¿Desea eliminar el listado de balanzas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar listados")
        If op = vbNo Then
            Exit Sub
        End If

        ' The grid is cleared before saving. If saving fails, reloading from file restores the
        ' rows that are still stored.
        Db2.Rows.Clear()
        If Not SaveListBal(Val(LblProfile.Tag)) Then
            MsgBox("¡No se pudo guardar el listado de balanzas!", MsgBoxStyle.Exclamation, "Listado de Balanzas")
            OpenListBal(Val(LblProfile.Tag))
            Exit Sub
        End If
        tlkillbalanzas.Enabled = False

        MsgBox("¡Eliminado el listado de balanzas!", MsgBoxStyle.Exclamation, "Listado de Balanzas")

    End Sub

    Private Sub Tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        If cmbubicacion.Text = "" Then
            MsgBox("¡Debe especificar una Ubicación!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If txtipadd.Text = "" Then
            MsgBox("¡Debe especificar la dirección IP de la Balanza!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        ' The connection test runs only when CheckValidarCheckOptions accepts the chosen model.
        ' Otherwise the scale is added without being contacted.
        If Nf.CheckValidarCheckOptions(cmbbalanzanumber.Text) Then
            ' validar conexiones
            If Nf.VerificarConection(cmbbalanzanumber.Text, txtipadd.Text) Then
                MsgBox("Respuesta satisfactoria desde " + txtipadd.Text, MsgBoxStyle.Information, "Comunicando con Balanza")
            Else
                MsgBox("¡Sin respuesta de la Balanza " + cmbbalanzanumber.Text + "!", MsgBoxStyle.Exclamation, "Sin Respuesta")
                Exit Sub
            End If
        End If

        ' The new row has the same column order as the saved file: name, IP, location, decimal
        ' setting and 0. Rows.Add returns the index, which is used to undo the addition if saving
        ' fails.
        Dim NewRow As Integer = Db2.Rows.Add(cmbbalanzanumber.Text, txtipadd.Text, cmbubicacion.Text, LdevoneINT(cmbdecimal.Text), 0)
        If Not SaveListBal(Val(LblProfile.Tag)) Then
            Db2.Rows.RemoveAt(NewRow)
            MsgBox("¡No se pudo guardar el listado de balanzas!", MsgBoxStyle.Exclamation, "Listado de Balanzas")
            Exit Sub
        End If

        tleditbal.Enabled = False
        tlsave.Enabled = False
        tlcancelsave.Enabled = False
        SetDefaultConfg()
        ' Reloading from file makes the grid show exactly what was saved and resets the enabled
        ' state of the list buttons.
        OpenListBal(Val(LblProfile.Tag))

    End Sub

    ''' <summary>
    ''' Resets the edit fields to their defaults and locks the edit group.
    ''' </summary>
    Sub SetDefaultConfg()
        cmbubicacion.Text = ""
        cmbbalanzanumber.Text = "Ninguna"
        txtipadd.Text = "192.168.0.1"
        grpbalanza.Enabled = False
        cmbdecimal.Text = "Sin decimales"
    End Sub

    Private Sub Tlcancelsave_Click(sender As Object, e As EventArgs) Handles tlcancelsave.Click
        tlsave.Enabled = False
        tlcancelsave.Enabled = False
        tleditbal.Enabled = False
        SetDefaultConfg()
        OpenListBal(Val(LblProfile.Tag))
    End Sub

#Region "SAVE OPEN"

    ''' <summary>
    ''' Writes each Db2 row as its cell values, each followed by a tab, to a file named after the
    ''' profile. For example, cells A, ip, loc, 2, 0 become
    ''' "A&lt;tab&gt;ip&lt;tab&gt;loc&lt;tab&gt;2&lt;tab&gt;0&lt;tab&gt;". File number 1 is shared
    ''' with OpenListBal and GuardarPlantilla, so none of them may run while another holds it open.
    ''' </summary>
    Private Function SaveListBal(Nperfil As Short) As Boolean
        Dim ruta As String
        ruta = RutaMain.ToString + EmpFolder + "Servicios/BalList" + CStr(Nperfil) + ".cfg"
        Try

            FileOpen(1, ruta, OpenMode.Output)
            Dim r, C As Integer
            For r = 0 To Db2.Rows.Count - 1
                Dim ROwtoSave As String = ""
                For C = 0 To Db2.Columns.Count - 1
                    ROwtoSave &= Db2.Item(C, r).Value & vbTab
                Next
                PrintLine(1, ROwtoSave)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Function OpenListBal(Nperfil As Short) As Boolean
        ' The columns are rebuilt on every call, which also discards any rows already in the grid.
        Db2.Columns.Clear()
        Db2.Columns.Add(0, "Balanza")
        Db2.Columns.Add(1, "IP Add")
        Db2.Columns.Add(2, "Ubicación")
        Db2.Columns.Add(3, "Opcion A")
        Db2.Columns.Add(4, "Opcion B")

        Db2.Columns.Item(0).Width = 200
        Db2.Columns.Item(1).Width = 100
        Db2.Columns.Item(2).Width = 150
        Db2.Columns.Item(3).Width = 100
        Db2.Columns.Item(4).Width = 100

        tlkillbalanzas.Enabled = False

        ListadoDePLUDetalladosToolStripMenuItem.Enabled = False

        Dim ruta, RutaDE As String
        ruta = RutaMain.ToString + EmpFolder + "Servicios/BalList" + CStr(Nperfil) + ".cfg"
        RutaDE = RutaMain.ToString + EmpFolder + "Servicios/BalList.cfg"


        Dim ConvertMD As Boolean
        ' If the profile file is missing, the shared BalList.cfg is read instead. When that gives
        ' rows, they are saved under the profile and the shared file is deleted, so this fallback
        ' happens once.
        If Not My.Computer.FileSystem.FileExists(ruta) Then
            ruta = RutaDE
            If Not My.Computer.FileSystem.FileExists(ruta) Then
                Return False
            Else
                ConvertMD = True
            End If
        End If

        Try
            FileOpen(1, ruta, OpenMode.Input)
            Dim ReadData() As String = New String(4) {}
            Do Until EOF(1)
                ' Two tabs are appended so that a line with three fields still splits into five
                ' items. For example, "A<tab>B<tab>C" gives A, B, C, "", "". Lines written by
                ' SaveListBal end with a tab and split into six items, and the extra item is
                ' ignored. A line with fewer than three fields leaves too few items, and the
                ' exception ends the load with the rows read so far.
                ReadData = Split(LineInput(1) & vbTab & vbTab, vbTab)

                Db2.Rows.Add(ReadData(0), ReadData(1), ReadData(2), ReadData(3), ReadData(4))
            Loop
            ' The file is closed before SaveListBal reopens file number 1 for the migration save.
            FileClose(1)
            If Db2.RowCount > 0 Then
                tlkillbalanzas.Enabled = True
                'CREATE PROFILE MD
                If ConvertMD = True Then
                    If SaveListBal(Nperfil) Then
                        My.Computer.FileSystem.DeleteFile(RutaDE)
                    End If
                End If
            End If
        Catch ex As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try
        ' Returns False on every path, and the callers shown discard the result.
        Return False
    End Function

    ''' <summary>
    ''' Writes every Db1 row to a per-profile .dat file, with cells separated and ended by tabs.
    ''' Errors only close the file, so a failed save is silent.
    ''' </summary>
    Private Sub GuardarPlantilla(Nperfil As Short)

        Dim ruta As String
        ruta = RutaMain.ToString + EmpFolder + "Servicios\ibalNous134" + CStr(Nperfil) + ".dat"

        Try

            FileOpen(1, ruta, OpenMode.Output)
            Dim r, C As Integer
            For r = 0 To Db1.Rows.Count - 1
                Dim ROwtoSave As String = ""
                For C = 0 To Db1.Columns.Count - 1
                    ROwtoSave &= Db1.Item(C, r).Value & vbTab
                Next
                ' Each saved line begins with the "ƒ" character before the cell values.
                PrintLine(1, "ƒ" & ROwtoSave)
            Next
            FileClose(1)
        Catch ex As Exception
            FileClose(1)
        End Try
    End Sub

#End Region

End Class
