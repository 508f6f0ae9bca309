' Maintains the client groups or zones stored in gruposcl, and builds two reports that are broken
' down by group. Db1 lists the groups through FindGrupos. Opening a row runs acctuarEn, which
' loads the group with FindElGrupo, and that in turn fills the linked-client grid. acctuarEn then
' shows the detail tab or, when the form title marks it as a picker, hands the group's ID and name
' to the Clientes or Cuenta form and closes. Editing is a mode: Bloquera enables TlSave, and most
' handlers exit while TlSave is enabled. Every query reuses the shared MyData, MyCommand,
' MyAdapter and CoN objects, opening with ConectaLe and closing with CN_Close on success and on
' failure.
Imports System.Drawing.Text
Imports System.Drawing.Printing

Public Class grupos
    ''' <summary>
    ''' True while a new group is being created and False while the loaded group is being edited.
    ''' The tlnuevo and tledit handlers set it, and Tlsave_Click reads it to choose between INSERT
    ''' and UPDATE.
    ''' </summary>
    Dim toacc As Boolean

    ''' <summary>
    ''' Rebuilds Db1 as a four-column list of groups whose name contains nst. An empty nst lists
    ''' every group.
    ''' </summary>
    Private Sub FindGrupos(nst As String)
        ' The columns are recreated on every call, so any column change made elsewhere is lost on
        ' each search or reload.
        Db1.Columns.Clear()
        Db1.Columns.Add(0, "ID")
        Db1.Columns.Add(1, "Nombre de Grupo / Zona")
        Db1.Columns.Add(2, "Observaciones")
        Db1.Columns.Add(3, "Clasificación")
        Db1.Columns(0).Width = 50
        Db1.Columns(1).Width = 300
        Db1.Columns(2).Width = 200
        ' If the connection cannot be opened, the grid is left with its fresh headers and the rest
        ' of the method is skipped.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim nfil As String = ""
        ' Backslashes and single quotes are doubled so that they are matched literally inside the
        ' LIKE literal. For example, D'Sur becomes where gnombre like '%D''Sur%'. Saved names
        ' never contain a quote, because Tlsave_Click strips quotes.
        If nst <> "" Then
            nfil = " where gnombre like '%" & nst.Replace("\", "\\").Replace("'", "''") & "%'"
        End If
        MyCommand.CommandText = "select * from gruposcl" & nfil
        MyAdapter.SelectCommand = MyCommand
        Try
            ' Rows are cleared inside the Try and before Fill, so a failed query leaves the list
            ' empty rather than stale.
            Db1.Rows.Clear()
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1
                    ' Column 0 receives gid, which acctuarEn later reads back as the group ID.
                    ' gestado appears under Clasificación.
                    Db1.Rows.Add(New Object() {MyData.Rows(I).Item("gid").ToString, MyData.Rows(I).Item("gnombre").ToString, MyData.Rows(I).Item("gobservaciones").ToString, MyData.Rows(I).Item("gestado").ToString})
                Next I
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Loads one group into the detail fields and lists its linked clients. It returns True only
    ''' when the group exists and the query succeeded. When bfind is 0 or the connection fails, the
    ''' function ends with its default False without touching the form.
    ''' </summary>
    Public Function FindElGrupo(bfind As Integer) As Boolean
        If bfind = 0 Then
        Else
            If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
                Exit Function
            End If
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * FROM gruposcl where gid=" & bfind
            Try
                MyAdapter.SelectCommand = MyCommand
                MyAdapter.Fill(MyData)
                Dim pLO As Boolean = False
                ' Limpiar runs before the row count is checked, so a missing group leaves the form
                ' cleared and keeps edit and delete disabled.
                Limpiar()
                tldelete.Enabled = False
                tledit.Enabled = False
                If MyData.Rows.Count > 0 Then
                    ' Val turns the gid text into a number. txtid therefore holds a plain number
                    ' that later handlers test with Val(txtid.Text) > 0.
                    txtid.Text = Val(MyData.Rows(0).Item("gid").ToString)
                    TxtNombreGrupo.Text = UCase(MyData.Rows(0).Item("gnombre").ToString)
                    TxtObserva.Text = MyData.Rows(0).Item("gobservaciones").ToString
                    ' gdate is stored year-month-day and is converted to the display format for
                    ' the label.
                    lblFechaEdit.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("gdate").ToString)
                    CmbCategoria.Text = MyData.Rows(0).Item("gestado").ToString


                    tldelete.Enabled = True
                    tledit.Enabled = True
                    pLO = True
                End If
                ' The connection is closed before LIstarClientesVinculados runs, because that
                ' method opens its own connection and replaces MyData. Every field has to be read
                ' from MyData before this point.
                CN_Close(CoN)
                ' When no group was found, txtid was reset to 0 by Limpiar, and the client listing
                ' returns at once.
                LIstarClientesVinculados(Val(txtid.Text))
                Return pLO
            Catch ex As Exception
                CN_Close(CoN)
                Return False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Remembers the clicked row for acctuarEn. The click is ignored while a group is being edited.
    ''' </summary>
    Private Sub db1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Db1.CellContentClick
        If TlSave.Enabled = True Then Exit Sub
        locaLA = Db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Double-clicking a row opens it, unless an edit is in progress.
    ''' </summary>
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles Db1.DoubleClick
        If TlSave.Enabled = True Then Exit Sub
        Call acctuarEn()
    End Sub

    ''' <summary>
    ''' Enter on the grid opens the current row the same way a double-click does.
    ''' </summary>
    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Db1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If TlSave.Enabled = True Then Exit Sub
            Call acctuarEn()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the click handler, this has no edit guard. It checks for an empty grid because
    ''' CurrentRow has no value then.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles Db1.KeyUp
        If Db1.Rows.Count = 0 Then Exit Sub
        locaLA = Db1.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' This is the row index last recorded by a cell click, key release or open in Db1. It starts at 0
    ''' and is not reset when the list is reloaded.
    ''' </summary>
    Dim locaLA As Integer
    ''' <summary>
    ''' Opens the selected group, and the outcome depends on the exact form title. On the plain list
    ''' it shows the detail tab. As a picker for Clientes or Cuenta, it writes the group's ID and
    ''' name into that form and then closes this one.
    ''' </summary>
    Private Sub acctuarEn()
        If Db1.Rows.Count = 0 Then Exit Sub
        ' The current row wins when there is one. Otherwise the index last stored in locaLA is
        ' used.
        If Db1.CurrentRow IsNot Nothing Then locaLA = Db1.CurrentRow.Index
        ' Column 0 holds gid. For example, a row showing 7 loads group 7, and success lets the
        ' title-based branch run.
        If FindElGrupo(Val(Db1.Item(0, locaLA).Value)) = True Then
            ' These title strings must match exactly what the opening code sets. A different title
            ' loads the group but takes no further action.
            If Me.Text = "Grupo de clientes" Then
                TabControl1.SelectTab(1)
            ElseIf Me.Text = "Seleccionar grupo de clientes" Then
                ' Fills the group ID and the uppercased name in the Clientes form, which opened
                ' this form as a picker.
                Clientes.txtidgrupo.Text = Val(Db1.Item(0, locaLA).Value)
                Clientes.txtgrupo.Text = UCase(Db1.Item(1, locaLA).Value)
                ' Dispose follows Close so that this picker instance is not shown again.
                Me.Close()
                Me.Dispose()
            ElseIf Me.Text = "Seleccionar grupo de clientes para cuentas" Then
                ' The Cuenta form receives the name as label text and the numeric ID in the
                ' label's Tag.
                Cuenta.LblCriterioFinal.Text = Db1.Item(1, locaLA).Value
                Cuenta.LblCriterioFinal.Tag = Val(Db1.Item(0, locaLA).Value)
                Me.Close()
                Me.Dispose()
            End If
        Else
            ' Reached when the group no longer exists or the query or connection failed.
            MsgBox("¡No se encuentra este registro!", MsgBoxStyle.Exclamation, "Grupos")
        End If
    End Sub
    ''' <summary>
    ''' Switches edit mode on or off for the save and cancel buttons and the three editable fields.
    ''' TlSave.Enabled doubles as the edit-in-progress flag that most handlers check. The new, edit
    ''' and delete buttons are left to the callers.
    ''' </summary>
    Private Sub Bloquera(truep As Boolean)
        TlSave.Enabled = truep
        TlCancel.Enabled = truep
        TxtNombreGrupo.Enabled = truep
        TxtObserva.Enabled = truep
        CmbCategoria.Enabled = truep
    End Sub
    ''' <summary>
    ''' Puts focus on the grid so that arrow keys and Enter work as soon as the form appears.
    ''' </summary>
    Private Sub grupos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Db1.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves focus through the entry fields in order: ID, name, observations, category, then
    ''' the toolbar.
    ''' </summary>
    Private Sub TxtNombreGrupo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtNombreGrupo.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            TxtObserva.Focus()
        End If
    End Sub
    Private Sub txtid_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtid.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then TxtNombreGrupo.Focus()
    End Sub
    Private Sub TxtObserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtObserva.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then CmbCategoria.Focus()
    End Sub
    Private Sub CmbCategoria_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbCategoria.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then ToolStrip1.Focus()
    End Sub

    ''' <summary>
    ''' Collects the crif value of each client in the loaded group into a local grid TV, or reports
    ''' that the group has none. It does nothing while editing or when no group name is loaded.
    ''' </summary>
    Private Sub ReportedeVentasPOrZona(nzona As String)
        If TlSave.Enabled = True Then Exit Sub
        If TxtNombreGrupo.Text = "" Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' The group ID is compared as quoted text against cigrupo.
            MyCommand.CommandText = "select crif FROM clientes where cigrupo ='" & Val(txtid.Text) & "';"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim TV As New DataGridView
                TV.AllowUserToAddRows = False
                ' The single column's header comes from IDpais, which also labels the fiscal-ID
                ' columns elsewhere on this form.
                TV.Columns.Add("id", IDpais.ToString)


                TV.Rows.Clear()
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1
                    TV.Rows.Add(New Object() {MyData.Rows(I).Item("crif").ToString})
                Next I
                CN_Close(CoN)


            Else
                CN_Close(CoN)
                MsgBox("¡No hay Clientes en el grupo (" & TxtNombreGrupo.Text & ")!", vbInformation, "Grupo de Clientes")
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Both exit buttons route through this item via PerformClick, so closing happens in one place.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Prepares the form. It sets the fiscal-ID label from IDpais, starts both report dates at
    ''' Main.LblFecaja, fills the category list, loads every group and selects the receivables
    ''' report.
    ''' </summary>
    Private Sub grupos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label2.Text = "Nro. Reg. Fiscal " + IDpais.ToString

        ' Each date picker receives the text of Main.LblFecaja, which is converted to a date on
        ' assignment.
        datedesde1.Value = Main.LblFecaja.Text
        datedesde2.Value = Main.LblFecaja.Text

        CmbCategoria.Items.Clear()

        ' The category values are 1 to 4 followed by 0. New and cleared records default to 1, the
        ' same default Limpiar uses.
        CmbCategoria.Items.Add("1")
        CmbCategoria.Items.Add("2")
        CmbCategoria.Items.Add("3")
        CmbCategoria.Items.Add("4")
        CmbCategoria.Items.Add("0")
        CmbCategoria.Text = "1"
        FindGrupos("")
        ' lblNombreReporte acts as the report selector. TlConsultar and mnimprimi both branch on
        ' this exact text.
        lblNombreReporte.Text = "Cuentas por Cobrar por Grupos o Zonas"
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Deletes the loaded group after a Yes/No prompt and the Seguro check. It is blocked while
    ''' editing and when no group is loaded.
    ''' </summary>
    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles tldelete.Click
        If TlSave.Enabled = True Then Exit Sub
        ' A txtid of 0 is the marker Limpiar sets for "no group loaded".
        If Val(txtid.Text) = 0 Then Exit Sub
        Dim Resp As Object
        ' Only the first 20 characters of the name go into the prompt. A 25-character name shows
        ' its first 20 followed by "...".
        Resp = MsgBox("¿Desea Eliminar el Grupo o Zona (" & Microsoft.VisualBasic.Left(TxtNombreGrupo.Text, 20) & "...)?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Grupo o Zona")
        If Resp = vbNo Then Exit Sub
        ' HrespA is reset before Seguro runs, so deletion continues only if Seguro sets it to
        ' True.
        HrespA = False
        Seguro(47, "Eliminra grupo " & TxtNombreGrupo.Text)
        If HrespA = False Then Exit Sub
        ' The toolbar is disabled during the delete so that it cannot be started twice.
        tlnuevo.Enabled = False
        tledit.Enabled = False
        tldelete.Enabled = False
        ' CrearVarios returning True is treated as success. The gid is sent as quoted text.
        If CrearVarios("DELETE FROM gruposcl where gid ='" & Val(txtid.Text) & "'", 0) = True Then
            MsgBox("¡Grupo de Clientes Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminación de Grupos")
            TabControl1.SelectTab(0)
            Limpiar()
            ' After a successful delete the form returns to the list, clears the detail and
            ' reloads every group.
            FindGrupos("")
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
            ' On failure the group is still loaded, so edit and delete become available again.
            ' tlnuevo is re-enabled on both paths.
            tledit.Enabled = True
            tldelete.Enabled = True
        End If
        tlnuevo.Enabled = True
    End Sub

    ''' <summary>
    ''' Starts creating a group. It opens the detail tab, locks the list toolbar, enables the
    ''' fields, clears them and sets toacc so that saving inserts.
    ''' </summary>
    Private Sub button2_Click(sender As Object, e As EventArgs) Handles tlnuevo.Click
        If TlSave.Enabled = True Then Exit Sub
        TabControl1.SelectTab(1)
        tlnuevo.Enabled = False
        tledit.Enabled = False
        tldelete.Enabled = False

        Bloquera(True)
        Limpiar()
        toacc = True
        TxtNombreGrupo.Focus()
    End Sub
    ''' <summary>
    ''' Resets the detail tab to an empty new group. txtid becomes 0, category becomes 1, the date
    ''' label shows Main.LblFecaja, and the linked-client rows are removed.
    ''' </summary>
    Private Sub Limpiar()
        ' Setting 0 here is what the delete, cancel and save paths test for "no stored group".
        txtid.Text = 0
        TxtNombreGrupo.Clear()
        TxtObserva.Clear()
        CmbCategoria.Text = "1"
        lblFechaEdit.Text = Main.LblFecaja.Text
        DbustomerVinc.Rows.Clear()
    End Sub
    ''' <summary>
    ''' Starts editing the loaded group once Seguro sets HrespA. Unlike the new path, the field
    ''' values are kept, and toacc is False so that saving updates.
    ''' </summary>
    Private Sub btnrevisar_Click(sender As Object, e As EventArgs) Handles tledit.Click
        If TlSave.Enabled = True Then Exit Sub
        HrespA = False
        Seguro(39, "")
        If HrespA = True Then
            TabControl1.SelectTab(1)
            tlnuevo.Enabled = False
            tledit.Enabled = False
            tldelete.Enabled = False
            Bloquera(True)
            toacc = False
            TxtNombreGrupo.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Validates and stores the group, then leaves edit mode, reloads the group and the list, and
    ''' returns to the list tab. A validation failure or a failed write exits early and keeps edit
    ''' mode on, so the user can correct and retry.
    ''' </summary>
    Private Sub Tlsave_Click(sender As Object, e As EventArgs) Handles TlSave.Click
        ' A name and an observation are both required. An empty box puts focus on it.
        If TxtNombreGrupo.Text = "" Then
            MsgBox("¡Falta el nombre del grupo!", MsgBoxStyle.Exclamation, "Datos incompletos")
            TxtNombreGrupo.Focus()
            Exit Sub
        End If
        If TxtObserva.Text = "" Then
            MsgBox("¡Defina alguna Observación o comentario del Grupo o Zona!", MsgBoxStyle.Exclamation, "Datos incompletos")
            TxtObserva.Focus()
            Exit Sub
        End If

        If toacc = True Then
            ' Before insertion the name is uppercased, backslashes are doubled, and single quotes
            ' and tabs are removed rather than escaped. For example, O'Neil\Sur is stored as
            ' ONEIL\SUR. gestado is Val of the category, and gdate is Main.LblFecaja formatted
            ' year-month-day.
            If CrearVarios("insert into gruposcl(gnombre, gobservaciones, gestado, gdate) values('" & Replace(Replace(Replace(UCase(TxtNombreGrupo.Text), "\", "\\"), "'", ""), vbTab, "") & "','" & Replace(Replace(Replace(TxtObserva.Text, "\", "\\"), "'", ""), vbTab, "") & "'," & Val(CmbCategoria.Text) & ",'" & FechaFormatedYMD(Main.LblFecaja.Text) & "')", 0) = True Then
                MsgBox("¡Grupo o Zona Creada satisfactoriamente!", MsgBoxStyle.Information, "Grupos")
                ' The new gid is read back into txtid so that the reload below can open the record
                ' that was just created.
                txtid.Text = GetLasInsertID("gruposcl")
            Else
                ' The insert failed, so the method leaves before edit mode is turned off.
                MsgBox("¡No se puede Procesar la solicitud de ceración o edicion de Zonas o Grupos!", MsgBoxStyle.Exclamation, "Grupos o Zonas error")
                Exit Sub
            End If
        ElseIf toacc = False Then
            ' Applies the same cleaning as the insert. It rewrites name, observations, category
            ' and date, with the date set to Main.LblFecaja, for the row whose gid is in txtid.
            If CrearVarios("Update gruposcl Set gnombre='" & Replace(Replace(Replace(TxtNombreGrupo.Text.ToUpper, "\", "\\"), "'", ""), vbTab, "") & "',gobservaciones='" & Replace(Replace(Replace(TxtObserva.Text, "\", "\\"), "'", ""), vbTab, "") & "',gestado=" & Val(CmbCategoria.Text) & ",gdate='" & FechaFormatedYMD(Main.LblFecaja.Text) & "' where gid=" & Val(txtid.Text), 0) = True Then
                MsgBox("¡Grupo o Zona Almacenada satisfactoriamente!", MsgBoxStyle.Information, "Grupos")
            Else
                MsgBox("¡No se puede Procesar la solicitud de ceración o edicion de Zonas o Grupos!", MsgBoxStyle.Exclamation, "Grupos o Zonas error")
                Exit Sub
            End If
        End If
        ' The ID must be captured before Limpiar resets txtid to 0, or the reload below would have
        ' nothing to open.
        Dim idGuardado As Integer = Val(txtid.Text)
        Call Bloquera(False)
        Call Limpiar()
        ' Reloads the saved group into the detail fields and refreshes its linked clients.
        If idGuardado > 0 Then FindElGrupo(idGuardado)
        FindGrupos("")
        tlnuevo.Enabled = True
        tledit.Enabled = True
        tldelete.Enabled = True
        TabControl1.SelectTab(0)
    End Sub

    ''' <summary>
    ''' Leaves edit mode without saving. Edit and delete come back only when a stored group is
    ''' loaded, so cancelling a new group leaves them off. The fields keep whatever was typed until
    ''' the next load or clear.
    ''' </summary>
    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles TlCancel.Click
        If Val(txtid.Text) > 0 Then
            tldelete.Enabled = True
            tledit.Enabled = True
        End If
        tlnuevo.Enabled = True
        Call Bloquera(False)
        TabControl1.SelectTab(0)
        FindGrupos("")
    End Sub
    ''' <summary>
    ''' Fills DbustomerVinc with the clients of the loaded group and returns True when there is at
    ''' least one. A zero idGrupo or a failed connection returns False before the grid is touched.
    ''' </summary>
    Private Function LIstarClientesVinculados(idGrupo As Integer) As Boolean
        If idGrupo = 0 Then
            Return False
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        ' Clearing the columns as well as the rows rebuilds the grid's layout on every call.
        DbustomerVinc.Columns.Clear()
        DbustomerVinc.Rows.Clear()
        DbustomerVinc.Columns.Add(0, "ID")
        DbustomerVinc.Columns.Add(1, "Nombre")
        DbustomerVinc.Columns.Add(2, IDpais.ToString)
        DbustomerVinc.Columns.Add(3, "Dirección")
        DbustomerVinc.Columns.Add(4, "Teléfono")
        DbustomerVinc.Columns.Add(5, "Deuda")

        DbustomerVinc.Columns(1).Width = 250
        ' The title uses the name box, so FindElGrupo has to fill that box before calling this
        ' method.
        lblTitularCustomers.Text = "Clientes Vinculados a (" & UCase(TxtNombreGrupo.Text) & ") "
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' The filter is taken from txtid.Text, not from idGrupo. idGrupo only serves the zero
            ' check, so the caller must load txtid first.
            MyCommand.CommandText = "select Cid, crif, cnombre, cdireccion, ctelefono, cdeuda FROM clientes where cigrupo ='" & Val(txtid.Text) & "';"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim ValX As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1
                    ' Name and fiscal ID are uppercased, and the debt amount goes through
                    ' Reemplazardecimales before display.
                    DbustomerVinc.Rows.Add(New Object() {MyData.Rows(I).Item("Cid").ToString, MyData.Rows(I).Item("cnombre").ToString.ToUpper, MyData.Rows(I).Item("crif").ToString.ToUpper, MyData.Rows(I).Item("cdireccion").ToString, MyData.Rows(I).Item("ctelefono").ToString, Reemplazardecimales(MyData.Rows(I).Item("cdeuda").ToString)})
                Next I
                ValX = True
            End If
            CN_Close(CoN)
            Return ValX
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the Lreports window with the clients of the loaded group whose cdeuda is above zero.
    ''' It is skipped while editing or when no group is loaded, and it shows a message when no
    ''' client of the group owes anything.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs)
        If TlSave.Enabled = True Then Exit Sub
        If TxtNombreGrupo.Text = "" Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select Cid, crif, cnombre, cdireccion, ctelefono, cdeuda FROM clientes where cigrupo ='" & Val(txtid.Text) & "' and cdeuda > 0;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                ' Lreports is reset before use: its columns are cleared, BorrarAqui is called, and
                ' the six columns are rebuilt.
                Lreports.Dbh.Columns.Clear()
                Lreports.BorrarAqui()
                Lreports.Dbh.Columns.Add(0, "ID")
                Lreports.Dbh.Columns.Add(1, "Nombre")
                Lreports.Dbh.Columns.Add(2, IDpais.ToString)
                Lreports.Dbh.Columns.Add(3, "Dirección")
                Lreports.Dbh.Columns.Add(4, "Teléfono")
                Lreports.Dbh.Columns.Add(5, "Total deuda")
                Lreports.Dbh.Rows.Clear()
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1
                    Lreports.Dbh.Rows.Add(New Object() {MyData.Rows(I).Item("Cid").ToString, MyData.Rows(I).Item("cnombre").ToString.ToUpper, MyData.Rows(I).Item("crif").ToString.ToUpper, MyData.Rows(I).Item("cdireccion").ToString, MyData.Rows(I).Item("ctelefono").ToString, Reemplazardecimales(MyData.Rows(I).Item("cdeuda").ToString)})
                Next I
                CN_Close(CoN)

                Lreports.lbltitulor.Text = "Clientes agrupados en (" & UCase(TxtNombreGrupo.Text) & ") Con Deudas"
                Lreports.Label1.Text = "02"
                Lreports.MdiParent = Main
                ' Passes 5, which is the index of the Total deuda column added above.
                Call Lreports.sumeSimple(5)
                Lreports.Show()
            Else
                CN_Close(CoN)
                MsgBox("¡No hay Clientes con DEUDAS vinculados a este grupo!", MsgBoxStyle.Exclamation, "Grupo sin clientes vinculados")
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Runs a name search with the search box text. The search is blocked while editing.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles TlSEarch.Click
        If TlSave.Enabled = True Then Exit Sub
        FindGrupos(txtSearch.Text)
    End Sub

    Private Sub txtSearch_Click(sender As Object, e As EventArgs) Handles txtSearch.Click

    End Sub

    ''' <summary>
    ''' Enter in the search box goes through the button, so the edit guard there also applies.
    ''' </summary>
    Private Sub txtSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then TlSEarch.PerformClick()
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Choosing a report from the menu only changes the label text. TlConsultar and mnimprimi read
    ''' that text to decide what to run.
    ''' </summary>
    Private Sub RToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RToolStripMenuItem.Click
        lblNombreReporte.Text = "Cuentas por Cobrar por Grupos o Zonas"
    End Sub

    Private Sub ReporteDeVentasPorGruposOZonasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ReporteDeVentasPorGruposOZonasToolStripMenuItem.Click
        lblNombreReporte.Text = "Reporte de Ventas Estructurado por Grupos o Zonas"
    End Sub

    ''' <summary>
    ''' Runs the report named by lblNombreReporte over the two picker dates. A label text that
    ''' matches neither case leaves goodreport False and shows the not-found message.
    ''' </summary>
    Private Sub TlConsultar_Click(sender As Object, e As EventArgs) Handles TlConsultar.Click
        Dim goodreport As Boolean = False
        Select Case lblNombreReporte.Text
            Case "Cuentas por Cobrar por Grupos o Zonas"
                goodreport = ListadoCtaxCobrarXGrupos(datedesde1.Text, datedesde2.Text)
            Case "Reporte de Ventas Estructurado por Grupos o Zonas"
                goodreport = ListadoVentasEstructXGrupos(datedesde1.Text, datedesde2.Text)
        End Select
        If goodreport = False Then MsgBox("No se encontró el reporte en el rango solicitado", MsgBoxStyle.Exclamation, "Reporte no existente")
    End Sub

    ''' <summary>
    ''' Lists the outstanding receivables in the date range, grouped by client group. Each group
    ''' gets a light-blue header row, its documents in both currencies, and a subtotal row of the
    ''' remaining balances. It returns True when at least one document was listed.
    ''' </summary>
    Private Function ListadoCtaxCobrarXGrupos(fechax1 As String, fechax2 As String, Optional nparametExtra As String = "") As Boolean
        DbReport.Columns.Clear()

        ' The numeric first argument becomes the column's name, and the column's position follows
        ' the order of adding. Here the names 0 to 16 match the positions.
        DbReport.Columns.Add(0, "Fecha")                     'LA-FECHA
        DbReport.Columns.Add(1, "Nombre de Cliente")         'LA-NOMBRECLIENTE
        DbReport.Columns.Add(2, IDpais.ToString)             'LA-RIF
        DbReport.Columns.Add(3, "Tipo Documento")            'TIPO DOCUMENTO
        DbReport.Columns.Add(4, "Nro. Documento")            'LA-DOC-NUMBER
        DbReport.Columns.Add(5, "Fecha Vence")               'LA-FECHAVENCE

        DbReport.Columns.Add(6, "Total Documento " + Mone.ToString)     'LA-TOTAL-DEUDA 0 & LA-TOTAL-DEUDA 1
        DbReport.Columns.Add(7, "Total Documento " + Monex1.ToString)   'LA-TOTAL-DEUDA-x
        DbReport.Columns.Add(8, "Total Pagado " + Mone.ToString)        'LA-TOTALPAGADO 0 & LA-TOTAL-PAGADO 1
        DbReport.Columns.Add(9, "Total Pagado " + Monex1.ToString)      'LA-TOTAL-PAGADO-x
        DbReport.Columns.Add(10, "Total Saldo Actual " + Mone.ToString)     '' LA-SALDO-ACTUAL 0 & LA-SALDO-ACTUAL 1  = LA-TOTALDEUDA - LA-TOTALPAGADO
        DbReport.Columns.Add(11, "Total Saldo Actual " + Monex1.ToString)    'LA-SALDO-ACTUAL-x
        DbReport.Columns.Add(12, "Tasa Cambio " + Mone.ToString)            'LA-TASA-CAMBIO
        DbReport.Columns.Add(13, "Moneda Doc")
        DbReport.Columns.Add(14, "ID Grupo")
        DbReport.Columns.Add(15, "Nombre Grupo")
        DbReport.Columns.Add(16, "Nro. Pedido")

        DbReport.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        DbReport.Columns(1).Width = 250
        ' EF_fechas is called on a fixed sample date. Its result decides whether the Fecha column
        ' shows month-first or day-first.
        If EF_fechas("28/01/2013") Then
            DbReport.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            DbReport.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        ' A failed connection leaves the function with its default False.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim fecha01 As Date = fechax1
        Dim fecha02 As Date = fechax2

        ' The dates are formatted year-month-day. BETWEEN includes both ends, so a single-day
        ' range works when both pickers hold the same date.
        Dim filtFECHAS As String = "'" & FechaFormatedYMD(fecha01) & "' and '" & FechaFormatedYMD(fecha02) & "'"
        ' Joins the debt lines to their clients and the clients to their groups, so clients
        ' without a group do not appear. Only lines with a positive balance are kept. The sort by
        ' group name first is what the group-break logic below relies on.
        Dim Comandox As String = "SELECT
    D.lfecha AS 'laFecha',
    C.cnombre AS 'NombreCliente',
    C.crif AS 'RifCliente',
    D.ltipodoc AS 'TipoDocumento',
    D.ldocnumber AS 'NroDocumento',
    D.lfechavence AS 'FechaVence',
    D.lmonedeuda AS 'MonedaDeuda',
    D.lpedidodoc AS 'NroPedido',
    D.ltotaldeuda AS 'TotalDeuda',
    D.ltotalpagado AS 'TotalPagado',
    (D.ltotaldeuda - D.ltotalpagado) AS 'TotalSaldo',
    D.ltasacambio AS 'TasaCambioBs',
    G.gnombre AS 'NombreGrupo',
    G.gid AS 'gIDGrupo'   
From
    deudacustomerlist As D
INNER Join
    clientes AS C ON D.lidcliente = C.cid
INNER Join
    gruposcl AS G ON C.cigrupo = G.gid
WHERE D.lfecha BETWEEN " & filtFECHAS & " AND (D.ltotaldeuda - D.ltotalpagado) > 0 ORDER BY G.gnombre, D.lfecha, C.cnombre"
        Try
            MyCommand.CommandText = Comandox
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            DbReport.Rows.Clear()
            Dim conlI As Boolean = False
            Dim totalx0 As Double = 0
            Dim totalx1 As Double = 0
            ' Holds the name of the group currently being listed. An empty value means no group
            ' has started yet.
            Dim GrupoANT As String = ""
            If MyData.Rows.Count > 0 Then
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1

                    Dim CambioGrupo As Boolean = False
                    ' The first row opens the first group. The header row carries only the group
                    ' name, in column 1.
                    If GrupoANT = "" Then
                        GrupoANT = MyData.Rows(I).Item("NombreGrupo").ToString
                        DbReport.Rows.Add(New Object() {"", GrupoANT})
                        ColorearUnaLinea(DbReport, DbReport.RowCount - 1, Color.LightBlue)
                    Else
                        ' A change of group name closes the previous group. For rows in groups A,
                        ' A, B the grid becomes: header A, A1, A2, Total A, header B, B1, and then
                        ' Total B from the last-row check below.
                        If GrupoANT <> MyData.Rows(I).Item("NombreGrupo").ToString Then
                            ' The subtotal sits in columns 10 and 11, the balance columns in each
                            ' currency.
                            DbReport.Rows.Add(New Object() {"", "Total Grupo " & GrupoANT, "", "", "", "", "", "", "", "", My_Formati(totalx0, DecTot, 1), My_Formati(totalx1, DecTot, 1)})
                            GrupoANT = MyData.Rows(I).Item("NombreGrupo").ToString
                            DbReport.Rows.Add(New Object() {"", GrupoANT})
                            ColorearUnaLinea(DbReport, DbReport.RowCount - 1, Color.LightBlue)
                            totalx0 = 0
                            totalx1 = 0
                            CambioGrupo = True
                        End If
                    End If
                    Dim fecha As String = "A Tiempo"
                    Dim fechaLinea As String = FechaFormatedCustomFromYMD(MyData.Rows(I).Item("laFecha").ToString)
                    Dim fvence As String = FechaFormatedCustomFromYMD(MyData.Rows(I).Item("FechaVence").ToString)
                    ' A due date that cannot be read as a date falls back to the document date.
                    If Not IsDate(fvence) Then
                        fvence = fechaLinea
                    End If
                    Dim fecha1 As Date = FechaFormatedFixStrToDate(EformatTime(fechaLinea))
                    Dim fecha2 As Date = FechaFormatedFixStrToDate(EformatTime(fvence))
                    If EformatTime(Main.LblFecaja.Text) > fecha2 Then
                        fecha = "Vencida"
                    End If

                    ' Val returns 0 for an empty or non-numeric order number, so the column always
                    ' receives a number.
                    Dim NroPedido As Integer = Val(MyData.Rows(I).Item("NroPedido").ToString)
                    If IsNumeric(NroPedido) = False Then NroPedido = 0
                    Dim is_moneda0 As Boolean = True
                    ' MonedaDeuda selects the currency the stored amounts are in. 0 means Mone and
                    ' any other value means Monex1.
                    Dim monedafinal As Byte = Val(MyData.Rows(I).Item("MonedaDeuda").ToString)
                    Dim TotalDeuda = CDbl(MyData.Rows(I).Item("TotalDeuda").ToString)
                    Dim TotalPagado = CDbl(MyData.Rows(I).Item("TotalPagado").ToString)
                    Dim TotalSaldo = CDbl(MyData.Rows(I).Item("TotalSaldo").ToString)
                    Dim DolarMONEDAXV1 = (DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                    Dim TasaCambioBs = CDbl(MyData.Rows(I).Item("TasaCambioBs").ToString)
                    ' A row stored with a zero rate uses the current Monex1 rate instead.
                    If TasaCambioBs = 0 Then TasaCambioBs = DolarMONEDAXV1


                    Dim TotalDeuda0 As Double = 0
                    Dim TotalPagado0 As Double = 0
                    Dim SaldoActual0 As Double = 0
                    Dim TotalDeuda1 As Double = 0
                    Dim TotalPagado1 As Double = 0
                    Dim SaldoActual1 As Double = 0

                    ' The stored amounts fill their own currency's columns unchanged. The other
                    ' currency is derived with the row's rate: PriceInDifMoneyDownS from 0 to 1,
                    ' and PriceInDifMoneyUPS the other way.
                    If monedafinal = 0 Then
                        TotalDeuda0 = TotalDeuda
                        TotalPagado0 = TotalPagado
                        SaldoActual0 = TotalSaldo
                        TotalDeuda1 = PriceInDifMoneyDownS(TotalDeuda, TasaCambioBs)
                        TotalPagado1 = PriceInDifMoneyDownS(TotalPagado, TasaCambioBs)
                        SaldoActual1 = PriceInDifMoneyDownS(TotalSaldo, TasaCambioBs)
                    Else
                        TotalDeuda0 = PriceInDifMoneyUPS(TotalDeuda, TasaCambioBs)
                        TotalPagado0 = PriceInDifMoneyUPS(TotalPagado, TasaCambioBs)
                        SaldoActual0 = PriceInDifMoneyUPS(TotalSaldo, TasaCambioBs)
                        TotalDeuda1 = TotalDeuda
                        TotalPagado1 = TotalPagado
                        SaldoActual1 = TotalSaldo
                    End If

                    ' Only the remaining balances accumulate into the group subtotal. Document
                    ' totals and payments are not summed.
                    totalx0 += SaldoActual0
                    totalx1 += SaldoActual1

                    ' The date goes in as a Date so that the column's format string applies.
                    ' Column 12 shows the current rate DolarMONEDAXV1, not the row's own rate.
                    DbReport.Rows.Add(New Object() {CDate(FechaFormatedCustomFromYMD(fecha1)),
                    MyData.Rows(I).Item("NombreCliente").ToString,
                    MyData.Rows(I).Item("RifCliente").ToString,
                    DevTipoDocsOficialSTR(Val(MyData.Rows(I).Item("TipoDocumento").ToString)),
                    MyData.Rows(I).Item("NroDocumento").ToString,
                    FechaFormatedCustomFromYMD(MyData.Rows(I).Item("FechaVence").ToString),
                    My_Formati(TotalDeuda0, DecTot, 1),
                    My_Formati(TotalDeuda1, DecTot, 1),
                    My_Formati(TotalPagado0, DecTot, 1),
                    My_Formati(TotalPagado1, DecTot, 1),
                    My_Formati(SaldoActual0, DecTot, 1),
                    My_Formati(SaldoActual1, DecTot, 1),
                    My_Formati(DolarMONEDAXV1, DecTot, 1),
                    DevMonedaSTR(monedafinal),
                    Val(MyData.Rows(I).Item("gIDGrupo").ToString),
                    MyData.Rows(I).Item("NombreGrupo").ToString,
                    NroPedido})
                    ' The last row also closes the final group, because no later name change will
                    ' trigger its subtotal.
                    If I = MyData.Rows.Count - 1 Then
                        DbReport.Rows.Add(New Object() {"", "Total Grupo " & GrupoANT, "", "", "", "", "", "", "", "", My_Formati(totalx0, DecTot, 1), My_Formati(totalx1, DecTot, 1)})
                    End If
                    conlI = True
                Next I
            End If
            CN_Close(CoN)
            Return conlI
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Lists sales documents in the date range, grouped by client group. It shows document total,
    ''' gross, cost and profit in both currencies plus a profit percentage, with a light-blue header
    ''' and a subtotal per group. It returns True when at least one document was listed.
    ''' </summary>
    Private Function ListadoVentasEstructXGrupos(fechax1 As String, fechax2 As String, Optional nparametExtra As String = "") As Boolean
        DbReport.Columns.Clear()
        DbReport.Columns.Add(0, "Fecha")                     'LA-FECHA
        DbReport.Columns.Add(1, "Nombre de Cliente")         'LA-NOMBRECLIENTE
        DbReport.Columns.Add(2, IDpais.ToString)             'LA-RIF
        DbReport.Columns.Add(3, "Tipo Documento")            'TIPO DOCUMENTO
        DbReport.Columns.Add(4, "Nro. Documento")            'LA-DOC-NUMBER
        ' The column named "5" is never added, so from here on each column's position is one less
        ' than its name. Total Documento Mone, named "6", sits at position 5.
        DbReport.Columns.Add(6, "Total Documento " + Mone.ToString)
        DbReport.Columns.Add(7, "Total Documento " + Monex1.ToString)
        DbReport.Columns.Add(8, "Total Bruto " + Mone.ToString)
        DbReport.Columns.Add(9, "Total Bruto " + Monex1.ToString)
        DbReport.Columns.Add(10, "Total Costo " + Mone.ToString)
        DbReport.Columns.Add(11, "Total Costo " + Monex1.ToString)
        DbReport.Columns.Add(12, "Total Ganancia " + Mone.ToString)
        DbReport.Columns.Add(13, "Total Ganancia " + Monex1.ToString)
        DbReport.Columns.Add(14, "Tasa Cambio " + Mone.ToString)            'LA-TASA-CAMBIO
        DbReport.Columns.Add(15, "% Utilidad")
        DbReport.Columns.Add(16, "ID Grupo")
        DbReport.Columns.Add(17, "Nombre Grupo")
        DbReport.Columns.Add(18, "Nro. Pedido")
        DbReport.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbReport.Columns(1).Width = 250
        If EF_fechas("28/01/2013") Then
            DbReport.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            DbReport.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim fecha01 As Date = fechax1
        Dim fecha02 As Date = fechax2

        Dim filtFECHAS As String = "'" & FechaFormatedYMD(fecha01) & "' and '" & FechaFormatedYMD(fecha02) & "'"
        ' The gross amount is the sum of the four bases, the exempt amount and the other taxes,
        ' and profit is gross minus cost. Documents of type ADM, COB and PAG are left out. Sorting
        ' by group name first drives the group breaks.
        Dim Comandox As String = "SELECT
    D.fdate AS 'laFecha',
    C.cnombre AS 'NombreCliente',
    C.crif AS 'RifCliente',
    D.ftipo AS 'TipoDocumento',
    D.fnumero AS 'NroDocumento',
    D.fpedid AS 'NroPedido',
    D.ftotal AS 'TotalFull',
    D.fcostot AS 'TotalCosto',
    (D.fbase1 + D.fbase2 + D.fbase3 + D.fbase4 + D.fexento + D.fotrimp) AS 'TotalBruto',
    (D.fbase1 + D.fbase2 + D.fbase3 + D.fbase4 + D.fexento + D.fotrimp - D.fcostot) AS 'TotalGanancia',
    D.fameri AS 'TasaCambioBs',
    G.gnombre AS 'NombreGrupo',
    G.gid AS 'gIDGrupo'   
From
    ventas As D
INNER Join
    clientes AS C ON D.fclienteid = C.cid
INNER Join
    gruposcl AS G ON C.cigrupo = G.gid
WHERE D.fdate BETWEEN " & filtFECHAS & " and D.ftipo<>'ADM' and D.ftipo<>'COB' and D.ftipo<>'PAG'  ORDER BY G.gnombre, D.fdate, C.cnombre"
        Try
            MyCommand.CommandText = Comandox
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            DbReport.Rows.Clear()
            Dim conlI As Boolean = False

            ' These are per-group accumulators that keep the debt report's names. TotalDeuda0/1
            ' sum the document totals, TotalPagado1/SaldoActual0 sum the gross amounts,
            ' TotalPagado0/SaldoActual1 sum the profit, and CostoBs/CostoDol sum the costs, in
            ' currency 0 and 1 respectively.
            Dim TotalDeuda0 As Double = 0
            Dim TotalPagado0 As Double = 0
            Dim SaldoActual0 As Double = 0
            Dim TotalDeuda1 As Double = 0
            Dim TotalPagado1 As Double = 0
            Dim SaldoActual1 As Double = 0
            Dim CostoBs As Double = 0
            Dim CostoDol As Double = 0
            Dim GrupoANT As String = ""
            If MyData.Rows.Count > 0 Then
                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1

                    Dim CambioGrupo As Boolean = False
                    If GrupoANT = "" Then
                        GrupoANT = MyData.Rows(I).Item("NombreGrupo").ToString
                        DbReport.Rows.Add(New Object() {"", GrupoANT})
                        ColorearUnaLinea(DbReport, DbReport.RowCount - 1, Color.LightBlue)
                    Else
                        If GrupoANT <> MyData.Rows(I).Item("NombreGrupo").ToString Then
                            ' Written in this order, the subtotal cells line up under the detail
                            ' row: document total, gross, cost and profit, each as currency 0 then
                            ' currency 1.
                            DbReport.Rows.Add(New Object() {"", "Total Grupo " & GrupoANT, "", "", "", My_Formati(TotalDeuda0, DecTot, 1), My_Formati(TotalDeuda1, DecTot, 1), My_Formati(TotalPagado1, DecTot, 1), My_Formati(SaldoActual0, DecTot, 1), My_Formati(CostoBs, DecTot, 1), My_Formati(CostoDol, DecTot, 1), My_Formati(TotalPagado0, DecTot, 1), My_Formati(SaldoActual1, DecTot, 1)})
                            GrupoANT = MyData.Rows(I).Item("NombreGrupo").ToString
                            DbReport.Rows.Add(New Object() {"", GrupoANT})
                            ColorearUnaLinea(DbReport, DbReport.RowCount - 1, Color.LightBlue)
                            TotalDeuda0 = 0
                            TotalPagado0 = 0
                            SaldoActual0 = 0
                            TotalDeuda1 = 0
                            TotalPagado1 = 0
                            SaldoActual1 = 0
                            CostoBs = 0
                            CostoDol = 0
                            CambioGrupo = True
                        End If
                    End If

                    Dim fecha As String = "A Tiempo"
                    Dim fechaLinea As String = FechaFormatedCustomFromYMD(MyData.Rows(I).Item("laFecha").ToString)
                    Dim fecha1 As Date = FechaFormatedFixStrToDate(EformatTime(fechaLinea))

                    Dim NroPedido As Integer = Val(MyData.Rows(I).Item("NroPedido").ToString)
                    If IsNumeric(NroPedido) = False Then NroPedido = 0
                    Dim is_moneda0 As Boolean = True

                    ' Sales amounts are always treated as currency 0 and converted to Monex1 with
                    ' the row's rate.
                    Dim monedafinal As Byte = 0

                    Dim TotalMoneda = CDbl(MyData.Rows(I).Item("TotalFull").ToString)
                    Dim TotalCosto As Double = CDbl(MyData.Rows(I).Item("TotalCosto").ToString)
                    Dim TotalGanancia As Double = CDbl(MyData.Rows(I).Item("TotalGanancia").ToString)
                    Dim TotalBruto As Double = CDbl(MyData.Rows(I).Item("TotalBruto").ToString)
                    Dim DolarMONEDAXV1 = (DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                    Dim TasaCambioBs = CDbl(MyData.Rows(I).Item("TasaCambioBs").ToString)
                    If TasaCambioBs = 0 Then TasaCambioBs = DolarMONEDAXV1
                    Dim moneda0 As Double = 0
                    Dim Dolar0 As Double = 0
                    Dim CostoBs0 As Double = 0
                    Dim CostoDol0 As Double = 0
                    Dim BrutoBs0 As Double = 0
                    Dim BrutoDol As Double = 0
                    Dim GananciaBs0 As Double = 0
                    Dim GananciaDol As Double = 0

                    moneda0 = TotalMoneda
                    CostoBs0 = TotalCosto
                    GananciaBs0 = TotalGanancia
                    BrutoBs0 = TotalBruto
                    ' Profit as a share of gross. For example, gross 200 and profit 50 give 25.
                    Dim UtilidadP As Double = (GananciaBs0 / BrutoBs0) * 100
                    Dolar0 = PriceInDifMoneyDownS(TotalMoneda, TasaCambioBs)
                    CostoDol0 = PriceInDifMoneyDownS(CostoBs0, TasaCambioBs)
                    GananciaDol = PriceInDifMoneyDownS(GananciaBs0, TasaCambioBs)
                    BrutoDol = PriceInDifMoneyDownS(BrutoBs0, TasaCambioBs)


                    ' Each accumulator receives the value named in the mapping at its declaration,
                    ' not the one its name suggests.
                    TotalDeuda0 += moneda0
                    TotalDeuda1 += Dolar0
                    CostoBs += CostoBs0
                    CostoDol += CostoDol0

                    TotalPagado0 += GananciaBs0
                    SaldoActual1 += GananciaDol

                    TotalPagado1 += BrutoBs0
                    SaldoActual0 += BrutoDol

                    ' The cells follow the column order: date, client, fiscal ID, type, number,
                    ' then the eight amounts, the current rate, the percentage, group ID, group
                    ' name and order number.
                    DbReport.Rows.Add(New Object() {CDate(FechaFormatedCustomFromYMD(fecha1)),
                    MyData.Rows(I).Item("NombreCliente").ToString,
                    MyData.Rows(I).Item("RifCliente").ToString,
                    MyData.Rows(I).Item("TipoDocumento").ToString,
                    MyData.Rows(I).Item("NroDocumento").ToString,
                    My_Formati(moneda0, DecTot, 1),
                    My_Formati(Dolar0, DecTot, 1),
                    My_Formati(BrutoBs0, DecTot, 1),
                    My_Formati(BrutoDol, DecTot, 1),
                    My_Formati(CostoBs0, DecTot, 1),
                    My_Formati(CostoDol0, DecTot, 1),
                   My_Formati(GananciaBs0, DecTot, 1),
                   My_Formati(GananciaDol, DecTot, 1),
                    My_Formati(DolarMONEDAXV1, DecTot, 1),
                    My_Formati(UtilidadP, DecTot, 1),
                    Val(MyData.Rows(I).Item("gIDGrupo").ToString),
                    MyData.Rows(I).Item("NombreGrupo").ToString,
                    NroPedido})
                    If I = MyData.Rows.Count - 1 Then
                        ' The final subtotal, added after the last document because no later group
                        ' change will produce it.
                        DbReport.Rows.Add(New Object() {"", "Total Grupo " & GrupoANT, "", "", "", My_Formati(TotalDeuda0, DecTot, 1), My_Formati(TotalDeuda1, DecTot, 1), My_Formati(TotalPagado1, DecTot, 1), My_Formati(SaldoActual0, DecTot, 1), My_Formati(CostoBs, DecTot, 1), My_Formati(CostoDol, DecTot, 1), My_Formati(TotalPagado0, DecTot, 1), My_Formati(SaldoActual1, DecTot, 1)})
                    End If

                    conlI = True
                Next I
            End If
            CN_Close(CoN)
            Return conlI
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Exports the group list through ExportarReporteS. The separator is always a tab, whichever
    ''' file type is picked in the dialog. A False result shows a message, and exceptions are
    ''' ignored.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        Dim exportad As New SaveFileDialog
        exportad.Title = "Exportar Listado de Grupos o Zonas"
        exportad.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If exportad.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If Not ExportarReporteS(Db1, "Listado de Grupos o Zonas", exportad.FileName, "", vbTab, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, exportad.Title)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Exports the linked-client grid in the same way, when it has rows.
    ''' </summary>
    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        If DbustomerVinc.Rows.Count = 0 Then Exit Sub
        Dim exportad As New SaveFileDialog
        exportad.Title = "Exportar Listado de Clientes vinculados a Grupo o Zona"
        exportad.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If exportad.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If Not ExportarReporteS(DbustomerVinc, "Listado de Clientes vinculados a Grupos o Zonas", exportad.FileName, "", vbTab, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, exportad.Title)
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Exports whichever report is on screen, titled with the current report name.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        If DbReport.Rows.Count = 0 Then Exit Sub
        Dim exportad As New SaveFileDialog
        exportad.Title = "Exportar Reporte"
        exportad.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If exportad.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If Not ExportarReporteS(DbReport, lblNombreReporte.Text, exportad.FileName, "", vbTab, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, exportad.Title)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prints the group list, only when it has rows.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        Call Imprimirtodos(0, True)
    End Sub
    ''' <summary>
    ''' Sends one grid to OpcionPrint.MadeReportPrinted with a layout chosen by i. The values are 0
    ''' for the group list, 1 for the linked clients, 2 for the receivables report and 3 for the
    ''' sales report. The column arrays give per-column settings for the printed columns, and typed
    ''' marks with 1 the columns that hold amounts.
    ''' </summary>
    Sub Imprimirtodos(i As Short, iNorma As Boolean)
        Dim title23 As Boolean = False

        Dim R1 = New OpcionPrint
        If i = 0 Then
            ' The group list prints its four columns.
            Dim ColumPercent() = {0, 1, 2, 3}
            Dim ColumWidth() = {80, 300, 300, 80}
            Dim ColumPos() = {0, 80, 300, 300}
            Dim typed(3) As Integer
            Dim headerColumTitle() As String = {"", "", "", ""}
            Dim headerColumPercent() = {80, 300, 300, 80}

            R1.MadeReportPrinted(iNorma, Db1, Db1.Rows.Count - 1, "Listado de Grupos o Zonas", "", 6, 7, title23, ColumPercent, ColumWidth, ColumPos, typed, headerColumTitle, headerColumPercent, 0, False)
        ElseIf i = 1 Then
            ' The linked-client list prints its first five columns, so Deuda is not printed. The
            ' group name is passed as the subtitle.
            Dim ColumPercent() = {0, 1, 2, 3, 4}
            Dim ColumWidth() = {80, 250, 100, 250, 150}
            Dim ColumPos() = {0, 80, 250, 100, 250}

            Dim typed(4) As Integer

            Dim headerColumTitle() As String = {"", "", "", "", ""}
            Dim headerColumPercent() = {80, 250, 100, 250, 150}
            R1.MadeReportPrinted(iNorma, DbustomerVinc, DbustomerVinc.Rows.Count - 1, "Clientes vinculados a Grupo o Zona", TxtNombreGrupo.Text, 6, 7, title23, ColumPercent, ColumWidth, ColumPos, typed, headerColumTitle, headerColumPercent, 0, False)
        ElseIf i = 2 Then
            ' Prints receivables columns 0 to 11. Columns 6 to 11, the document, paid and balance
            ' amounts, are marked as amounts. The date range forms the subtitle.
            Dim ColumPercent() = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11}
            Dim ColumWidth() = {60, 190, 80, 40, 40, 60, 80, 80, 80, 80, 80, 80}
            Dim ColumPos() = {0, 60, 190, 80, 40, 40, 60, 80, 80, 80, 80, 80}
            Dim typed() = {0, 0, 0, 0, 0, 0, 1, 1, 1, 1, 1, 1}
            Dim headerColumTitle() As String = {"", "", "", "", "", "", "", ""}
            Dim headerColumPercent() = {60, 190, 80, 40, 40, 60, 80, 80, 80, 80, 80, 80}

            R1.MadeReportPrinted(iNorma, DbReport, DbReport.Rows.Count - 1, lblNombreReporte.Text, "Desde el " + datedesde1.Text + " al " + datedesde2.Text, 6, 7, title23, ColumPercent, ColumWidth, ColumPos, typed, headerColumTitle, headerColumPercent, 0, True)
        ElseIf i = 3 Then
            ' Prints sales columns 0 to 13, marking positions 5 to 13 as amounts.
            Dim ColumPercent() = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13}
            Dim ColumWidth() = {60, 190, 80, 40, 40, 80, 70, 80, 70, 80, 70, 80, 70, 80}
            Dim ColumPos() = {0, 60, 190, 80, 40, 40, 80, 70, 80, 70, 80, 70, 80, 70}
            Dim typed() = {0, 0, 0, 0, 0, 1, 1, 1, 1, 1, 1, 1, 1, 1}
            Dim headerColumTitle() As String = {"", "", "", "", "", "", "", "", "", ""}
            Dim headerColumPercent() = {60, 190, 80, 40, 40, 80, 70, 80, 70, 80, 70, 80, 70, 80}

            R1.MadeReportPrinted(iNorma, DbReport, DbReport.Rows.Count - 1, lblNombreReporte.Text, "Desde el " + datedesde1.Text + " al " + datedesde2.Text, 6, 7, title23, ColumPercent, ColumWidth, ColumPos, typed, headerColumTitle, headerColumPercent, 0, True)
        End If
    End Sub
    ''' <summary>
    ''' Prints the linked clients, only when there are any.
    ''' </summary>
    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click
        If DbustomerVinc.Rows.Count = 0 Then Exit Sub
        Call Imprimirtodos(1, True)
    End Sub

    ''' <summary>
    ''' Picks the print layout that matches the report on screen. Layout 2 is the fallback when the
    ''' label text matches neither report.
    ''' </summary>
    Private Sub mnimprimi_Click(sender As Object, e As EventArgs) Handles mnimprimi.Click
        If DbReport.Rows.Count = 0 Then Exit Sub
        Dim optM = 2
        Select Case lblNombreReporte.Text

            Case "Cuentas por Cobrar por Grupos o Zonas"
                optM = 2
            Case "Reporte de Ventas Estructurado por Grupos o Zonas"
                optM = 3
        End Select
        Imprimirtodos(optM, True)
    End Sub

End Class
