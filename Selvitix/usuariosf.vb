Imports MySql.Data.MySqlClient

''' <summary>
''' Maintains the usuarios table. It lists the accounts and edits one account at a time. It turns a
''' role name plus a grid of checkboxes into a numeric role code (logsg) and a 200-character string
''' of "1"/"0" flags (permisos). Label4 holds the key name of the loaded user, Text1 holds the name
''' being typed, and cmbmasteR holds the role. The two Short fields below switch the form between
''' normal, create and duplicate behaviour.
''' </summary>
Public Class usuariosf
    ''' <summary>
    ''' 10 while a new user is being entered (set by the Nuevo button) and 0 otherwise. Save uses it
    ''' to choose between insert and update, and while it is 10 DevPermiso and ObtenerPermisos copy
    ''' Text1 into Label4.
    ''' </summary>
    Dim Crear1 As Short
    ''' <summary>
    ''' 12 after the duplicate button is confirmed. While it is 12, a click in the user list writes
    ''' the currently shown role and flags onto the clicked user instead of loading that user. Only
    ''' Cancelar and a successful save put it back to 0.
    ''' </summary>
    Dim Duplicarlacosita As Short

    Private Sub Usuarios_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Label4.BackColor = MyColorDordaBex
        ' These role texts must match exactly the strings compared in DevPermiso, ObtenerPermisos,
        ' Listarprivilegios and GetDefultsPermisios. The order here only affects how the combo
        ' displays them.
        cmbmasteR.Items.Add("Acceso total")
        cmbmasteR.Items.Add("Administrador")
        cmbmasteR.Items.Add("Auditor")
        cmbmasteR.Items.Add("Usuario")
        cmbmasteR.Items.Add("Usuario Avanzado")
        cmbmasteR.Items.Add("Soporte")
        cmbmasteR.Items.Add("Departamental")
        CargarUsers()
    End Sub

    ''' <summary>
    ''' Rebuilds LVw1 from usuarios, sorted by name. If ConectaLe fails it returns without touching
    ''' the current list. The connection is closed on both the success path and the error path.
    ''' </summary>
    Private Sub CargarUsers()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select user, permisos, logsg, logsr from usuarios order by user asc"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            ' Clear() also removes the columns, so they are added again on every reload without
            ' piling up. Because the list starts empty, item XX always matches DataTable row XX.
            LVw1.Clear()
            LVw1.Items.Clear()
            LVw1.GridLines = True
            LVw1.View = View.Details
            LVw1.Columns.Add("Usuarios", 250, HorizontalAlignment.Left)
            LVw1.Columns.Add("Privilegios", 250, HorizontalAlignment.Left)
            ' Width-0 columns carry hidden data. SubItems(2) is always "", so the password boxes
            ' start empty when a user is loaded. SubItems(3) keeps the raw permisos string that
            ' LVw1_Click reads back.
            LVw1.Columns.Add("Pasword", 0, HorizontalAlignment.Left)
            LVw1.Columns.Add("Permisologia", 0, HorizontalAlignment.Left)
            LVw1.SmallImageList = IM1
            LVw1.LargeImageList = IM1
            Dim XX As Integer
            For XX = 0 To MyData.Rows.Count - 1
                LVw1.Items.Add(MyData.Rows(XX)("user").ToString, 0)
                ' The Privileges column shows the role name derived from logsg, e.g. 22 becomes
                ' "Usuario Avanzado". Val of text that is not numeric gives 0, which DevPermiso
                ' maps to "Acceso total".
                LVw1.Items(XX).SubItems.Add(DevPermiso(Val(MyData.Rows(XX)("logsg").ToString)))
                LVw1.Items(XX).SubItems.Add("")
                LVw1.Items(XX).SubItems.Add(MyData.Rows(XX)("permisos").ToString)
            Next
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Usuarios")
        End Try
    End Sub

    Private Sub LVw1_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles LVw1.BeforeLabelEdit
        ' Lets a label edit proceed; whether the list accepts edits at all depends on its
        ' LabelEdit setting.
        eventArgs.CancelEdit = False
    End Sub

    Private Sub LVw1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LVw1.Click
        ' Ignored while a create or edit is open, so the editors are not overwritten mid-entry.
        If cmdsave.Enabled = True Then Exit Sub
        If LVw1.Items.Count = 0 Then Exit Sub
        ' Duplicate mode: the clicked row is the target, and the user already loaded in Label4 and
        ' the editors is the source.
        If Duplicarlacosita = 12 Then
            Dim nuevoususuariopadretrun As String = LVw1.FocusedItem.Text.ToLower
            If nuevoususuariopadretrun = "" Then
                MsgBox("¡No hay ningún usuario seleccionado!", MsgBoxStyle.Information, "Duplicar atributos")
                Exit Sub
            End If
            ' Both sides are lowercased, matching the lowercase name stored in Label4, so a user
            ' cannot be picked as its own target.
            If nuevoususuariopadretrun = Label4.Text.ToLower Then MsgBox("¡No puede duplicarse asi mismo el usuario, seleccione un usuario diferente!", MsgBoxStyle.Information, "Duplicar atributos") : Exit Sub
            Dim msg1 As Short = MsgBox("¿Confirme la duplicación de los atributos y permisos del usuario " & Label4.Text.ToUpper & " al usuario " & LVw1.FocusedItem.Text.ToUpper & "?", vbYesNo + vbQuestion, "Aplicar Cambios")
            If msg1 = vbNo Then Exit Sub
            ' ObtenerPermisos reads the source's role from cmbmasteR and its flags from the
            ' LVpermisos checkboxes as they are currently shown, not from the database. Unsaved
            ' checkbox changes are therefore copied too. The same role code is written into both
            ' logsg and logsr.
            ObtenerPermisos()
            If CrearVarios("UPDATE usuarios SET permisos='" & lbltablepermisos.Text & "',logsg=" & Val(lblcodel.Text) & ",logsr=" & Val(lblcodel.Text) & " WHERE user='" & MySqlHelper.EscapeString(nuevoususuariopadretrun) & "';", 0) = True Then
                MsgBox("¡Usuario Modificado Satisfactoriamente!", MsgBoxStyle.Information, "Usuarios")
            Else
                MsgBox("¡No se realizo la modificación del Usuario solicitado!" & ControlChars.CrLf & "Compruebe posibles errores", MsgBoxStyle.Exclamation, "Datos de usuario invalidos")
                ' On failure the list is not reloaded and duplicate mode stays on.
                Exit Sub
            End If
            ' Duplicarlacosita is still 12 here, so every further click duplicates again until
            ' Cancelar is pressed.
            CargarUsers()
        Else
            ' Normal mode loads the clicked user into the editors. Label4 keeps the original name,
            ' which UpdateUser and the delete use as the WHERE key even if Text1 is later renamed.
            Label4.Text = LVw1.FocusedItem.Text.ToLower
            Text1.Text = LVw1.FocusedItem.Text.ToLower
            cmbmasteR.Text = LVw1.FocusedItem.SubItems(1).Text
            ' The Tag remembers the loaded role, so cmbmasteR_SelectedIndexChanged can restore the
            ' stored flags when the user switches back to this role.
            cmbmasteR.Tag = cmbmasteR.Text 'Comparacipon de cambios
            lblpermisos.Text = cmbmasteR.Text
            Text2.Text = LVw1.FocusedItem.SubItems(2).Text
            Text3.Text = LVw1.FocusedItem.SubItems(2).Text
            ' Pads and cuts the stored string to exactly 200 characters, so every position
            ' CalcPrivilegios reads is in range. For example, "101" becomes "101" followed by 197
            ' "0", and an Acceso total user stored as "" becomes 200 zeros.
            lblpermisos.Tag = Strings.Left(LVw1.FocusedItem.SubItems(3).Text & StrDup(200, "0"), 200)
            ' Setting cmbmasteR.Text in code does not rebuild the grid, because the change handler
            ' requires focus, so the grid is rebuilt explicitly here.
            Listarprivilegios(cmbmasteR.Text, lblpermisos.Tag)
            tlduplkicar.Enabled = True
            Cddmo.Enabled = True
            Cddelete.Enabled = True
            ' These buttons act on the user held in Label4, so they are enabled only once a user
            ' has been loaded.
            TlCapturarHuella.Enabled = True
        End If
    End Sub
    Private Sub mnuexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexit.Click
        Me.Close()
    End Sub

    Private Sub Text1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text1.KeyPress
        ' Enter moves focus through the entry fields in order: name, password, repeat, role, then
        ' the toolbar.
        If e.KeyChar = Chr(Keys.Enter) Then
            Text2.Focus()
        End If
    End Sub

    Private Sub Text2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            Text3.Focus()
        End If
    End Sub

    Private Sub Text3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text3.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbmasteR.Focus()
        End If
    End Sub

    Private Sub cmbmaster_KeyPress1(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmasteR.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ToolStrip1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Toggles every action button and the user list together. Callers pass False and then
    ''' re-enable only what their new state allows.
    ''' </summary>
    Public Sub LockCtrls(ByVal truep As Boolean)
        CmNuevo.Enabled = truep
        Cddmo.Enabled = truep
        Cddelete.Enabled = truep
        tlduplkicar.Enabled = truep
        TlCapturarHuella.Enabled = truep
        LVw1.Enabled = truep
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ' Routes through mnuexit so closing always passes through the FormClosing checks.
        mnuexit.PerformClick()
    End Sub

    ''' <summary>
    ''' Leaves create, edit or duplicate mode. It disables the editors, leaves only Nuevo and the
    ''' list active, clears the entry fields and reloads the list.
    ''' </summary>
    Private Sub cmdcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Text1.Enabled = False
        Text2.Enabled = False
        Text3.Enabled = False
        cmbmasteR.Enabled = False
        LVpermisos.Enabled = False
        LockCtrls(False)
        CmNuevo.Enabled = True
        LVw1.Enabled = True
        cmdsave.Enabled = False
        cmdcancel.Enabled = False
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        cmbmasteR.Text = ""
        ' Both mode fields are reset before the reload, because DevPermiso checks Crear1 for every
        ' row it maps.
        Crear1 = 0
        Duplicarlacosita = 0
        CargarUsers()
    End Sub
    ''' <summary>
    ''' Produces one character per LVpermisos item, in display order, with "1" for checked. The
    ''' result is padded with "0" and cut to 200 characters. For example, items checked, unchecked,
    ''' checked give "101" followed by 197 zeros. The role lists here are well under 200 items, so
    ''' nothing is cut.
    ''' </summary>
    Function Tablapermisos() As String
        Dim XX As Integer
        Dim repe As String = ""
        For XX = 0 To LVpermisos.Items.Count - 1
            Dim vALU As Short = 0
            If LVpermisos.Items(XX).Checked = True Then vALU = 1
            ' vALU is a Short, so concatenation appends its digit "0" or "1" as text.
            repe = repe & vALU
        Next
        Return Strings.Left(repe & StrDup(200, "0"), 200)
    End Function

    ''' <summary>
    ''' Maps a logsg code to a role: 25 Acceso total, 24 Administrador, 23 Auditor, 22 Usuario
    ''' Avanzado, 21 Usuario, 20 Soporte, 19 Departamental. Any other value gives Acceso total. It
    ''' is the inverse of the code choice in ObtenerPermisos.
    ''' </summary>
    Private Function DevPermiso(ByVal ncodem As Integer) As String
        ' In create mode each call, including one per row during CargarUsers, copies the typed
        ' name into Label4.
        If Crear1 = 10 Then Label4.Text = Text1.Text
        Dim cuales As String = ""
        If ncodem = 25 Then
            cuales = "Acceso total"
        ElseIf ncodem = 24 Then
            cuales = "Administrador"
        ElseIf ncodem = 23 Then
            cuales = "Auditor"
        ElseIf ncodem = 22 Then
            cuales = "Usuario Avanzado"
        ElseIf ncodem = 21 Then
            cuales = "Usuario"
        ElseIf ncodem = 20 Then
            cuales = "Soporte"
        ElseIf ncodem = 19 Then
            cuales = "Departamental"
        Else
            cuales = "Acceso total"
        End If
        Return cuales
    End Function
    ''' <summary>
    ''' Returns its results through two labels that save and duplicate read right afterwards:
    ''' lbltablepermisos gets the flag string and lblcodel gets the role code. For example,
    ''' "Auditor" with only the first box checked gives "1" plus 199 zeros and code 23.
    ''' </summary>
    Sub ObtenerPermisos()
        Dim sR As String = ""
        If Crear1 = 10 Then Label4.Text = Text1.Text
        Dim codeper As Integer = 0
        ' Acceso total stores an empty flag string because its grid has one fixed item. Any
        ' unrecognised role text is treated the same way, with code 25.
        If cmbmasteR.Text = "Acceso total" Then
            sR = ""
            codeper = 25
        ElseIf cmbmasteR.Text = "Administrador" Then
            sR = Tablapermisos()
            codeper = 24
        ElseIf cmbmasteR.Text = "Auditor" Then
            sR = Tablapermisos()
            codeper = 23
        ElseIf cmbmasteR.Text = "Usuario Avanzado" Then
            sR = Tablapermisos()
            codeper = 22
        ElseIf cmbmasteR.Text = "Usuario" Then
            sR = Tablapermisos()
            codeper = 21
        ElseIf cmbmasteR.Text = "Soporte" Then
            sR = Tablapermisos()
            codeper = 20
        ElseIf cmbmasteR.Text = "Departamental" Then
            sR = Tablapermisos()
            codeper = 19
        Else
            sR = ""
            codeper = 25
        End If
        lbltablepermisos.Text = sR
        lblcodel.Text = codeper
    End Sub
    Private Sub cmdsalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' The checks run in order and stop at the first missing field, focusing that field.
        If Text1.Text = "" Then
            MsgBox("Falta el nombre del Usuario", MsgBoxStyle.Exclamation, "Datos incompletos")
            Text1.Focus()
            Exit Sub
        ElseIf Text2.Text = "" Then
            MsgBox("Falta especificar la contraseña", MsgBoxStyle.Exclamation, "Datos incompletos")
            Text2.Focus()
            Exit Sub
        ElseIf Text3.Text = "" Then
            MsgBox("Falta Repetir la contraseña", MsgBoxStyle.Exclamation, "Datos incompletos")
            Text3.Focus()
            Exit Sub
        ElseIf cmbmasteR.Text = "" Then
            MsgBox("Especifique los niveles de acceso", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbmasteR.Focus()
            Exit Sub
        End If
        ' The repeat box only confirms the password; only Text2 is hashed and stored.
        If Not Text2.Text = Text3.Text Then
            MsgBox("Las contraseñas no coinciden", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        Dim uum As Short
        ' InStr returns the 1-based position of "&", or 0 if there is none, so any "&" anywhere
        ' rejects the entry.
        uum = InStr(Text1.Text, "&", CompareMethod.Binary)
        If uum > 0 Then
            MsgBox("Caracter no válido en nombre de usuario", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        uum = InStr(Text2.Text, "&", CompareMethod.Binary)
        If uum > 0 Then
            MsgBox("Caracter no válido en nombre de Contraseña", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If

        ' Must run before the branch, because both paths read the labels it fills. In create mode
        ' it also sets Label4 to the new name.
        ObtenerPermisos()
        If Crear1 = 10 Then
            If CreateUser(Text1.Text, Text2.Text, lbltablepermisos.Text, Val(lblcodel.Text), 0) = True Then
                MsgBox("¡Usuario Creado Satisfactoriamente!", MsgBoxStyle.Information, "Usuarios")
            Else
                MsgBox("¡No pudo ser creado el Usuario!" & ControlChars.CrLf & "Compruebe posibles errores", MsgBoxStyle.Exclamation, "Usuarios")
                Exit Sub
            End If
        Else
            ' Label4 supplies the original name as the key and Text1 the new one, so a rename and
            ' the other changes go in one statement. The password is always rehashed, and the
            ' boxes start empty on load, so every edit needs the password typed again.
            If UpdateUser(Label4.Text, Text1.Text, Text2.Text, lbltablepermisos.Text, Val(lblcodel.Text), 0) = True Then
                MsgBox("¡Usuario Modificado Satisfactoriamente!", MsgBoxStyle.Information, "Usuarios")
            Else
                MsgBox("¡No se realizo la modificación del Usuario solicitado!" & ControlChars.CrLf & "Compruebe posibles errores", MsgBoxStyle.Exclamation, "Usuarios")
                Exit Sub
            End If
        End If
        ' Reached only after success. On failure the method returned earlier and left the editors
        ' open for correction.
        Text1.Enabled = False
        Text2.Enabled = False
        Text3.Enabled = False
        Text3.Text = ""
        cmbmasteR.Enabled = False
        LVpermisos.Enabled = False
        Crear1 = 0
        Duplicarlacosita = 0
        ' The modes are reset before the reload, so DevPermiso no longer copies Text1 into Label4
        ' for each row.
        CargarUsers()
        LockCtrls(False)
        LVw1.Enabled = True
        CmNuevo.Enabled = True
        cmdsave.Enabled = False
        cmdcancel.Enabled = False
    End Sub
    ''' <summary>
    ''' Enters create mode. With the combo emptied, Listarprivilegios matches no role branch and
    ''' shows only the column header until a role is picked.
    ''' </summary>
    Private Sub Cmnuevo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmNuevo.Click
        If cmdsave.Enabled = True Then Exit Sub
        Text1.Enabled = True
        Text2.Enabled = True
        Text3.Enabled = True
        cmbmasteR.Enabled = True
        LVpermisos.Enabled = True
        Text1.Text = ""
        Text2.Text = ""
        Text3.Text = ""
        cmbmasteR.Text = ""
        cmbmasteR.Enabled = True
        LockCtrls(False)
        cmdsave.Enabled = True
        cmdcancel.Enabled = True
        Crear1 = 10
        Listarprivilegios("", "")
        Text1.Focus()
    End Sub
    ''' <summary>
    ''' Opens the loaded user for editing. Crear1 = 0 sends the save to UpdateUser, keyed by Label4.
    ''' </summary>
    Private Sub Cddmo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cddmo.Click
        If cmdsave.Enabled = True Then Exit Sub
        Crear1 = 0
        Text1.Enabled = True
        Text2.Enabled = True
        Text3.Enabled = True
        cmbmasteR.Enabled = True
        LVpermisos.Enabled = True
        LockCtrls(False)
        cmdsave.Enabled = True
        cmdcancel.Enabled = True
        Text1.Focus()
    End Sub

    Private Sub Cddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cddelete.Click
        If cmdsave.Enabled = True Then Exit Sub
        If Text1.Text = "" Then Exit Sub
        ' Refuses when the list holds one user or none, so this form never deletes the last
        ' account.
        If LVw1.Items.Count <= 1 Then
            MsgBox("¡No puede eliminar este usuario!" & ControlChars.CrLf & "Debe haber mas de un Usuario", MsgBoxStyle.Critical, "Eliminar Usuario") : Exit Sub
        End If
        Dim msg As String
        msg = MsgBox("¿Seguro que desea eliminar el usuario seleccionado?", vbYesNo + vbQuestion, "Eliminar registro")
        If msg = vbNo Then Exit Sub
        ' Deletes by the key name in Label4. A failed delete shows no message, but the list is
        ' still reloaded.
        If CrearVarios("DELETE FROM usuarios WHERE user ='" & MySqlHelper.EscapeString(Label4.Text.ToLower) & "';", 0) = True Then
            MsgBox("Usuario Eliminado Satisfactoriamente", MsgBoxStyle.Information, "Usuarios")
        End If
        CargarUsers()
        ' After the reload, the first row's name and role are put into the editors and Text2 is
        ' set to that row's empty hidden password column. The checkbox grid and the Tags are not
        ' rebuilt here.
        If LVw1.Items.Count > 0 Then
            Label4.Text = LCase(LVw1.Items(0).Text)
            Text1.Text = LCase(LVw1.Items(0).Text)
            cmbmasteR.Text = LVw1.Items(0).SubItems(1).Text
            Text2.Text = LVw1.Items(0).SubItems(2).Text
        End If
    End Sub

    Private Sub cmbmasteR_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmasteR.SelectedIndexChanged
        ' Only changes made by the user while the combo has focus rebuild the grid; changes made
        ' in code are skipped.
        If cmbmasteR.Focused = False Then Exit Sub
        lblpermisos.Text = cmbmasteR.Text
        Dim listAl As String
        ' Returning to the role that was loaded restores its stored flags from lblpermisos.Tag.
        ' Any other role passes "", so that role's defaults are used. For example, a Usuario
        ' loaded with "0110…" that is switched to Auditor gets "1" plus zeros; switched back to
        ' Usuario it shows "0110…" again.
        If cmbmasteR.Text = cmbmasteR.Tag Then
            listAl = lblpermisos.Tag
        Else
            listAl = ""
        End If
        Listarprivilegios(cmbmasteR.Text, listAl)
    End Sub

    ''' <summary>
    ''' Rebuilds LVpermisos as a checkbox list for the role currently in cmbmasteR.Text. Each item's
    ''' index i is also the position of its flag in the 200-character string, so the order inside a
    ''' branch is the storage format. Inserting or reordering items shifts the meaning of strings
    ''' already saved; new items belong at the end of a branch. The same label can sit at different
    ''' positions in different roles, e.g. "Ingresar a Clientes" is position 3 under Usuario and 9
    ''' under Usuario Avanzado.
    ''' </summary>
    Private Sub Listarprivilegios(ByVal desing_privileges As String, ByVal listprivi As String)
        ' Clear() drops the columns as well, so the single column is added again after it.
        LVpermisos.Clear()
        LVpermisos.Items.Clear()
        LVpermisos.GridLines = True
        LVpermisos.View = View.Details
        LVpermisos.CheckBoxes = True
        LVpermisos.Columns.Add("Privilegios", LVpermisos.Width - 20, HorizontalAlignment.Left)
        Dim i As Integer
        ' i starts at 0, so the first item reads the first character of the flag string.
        If cmbmasteR.Text = "Usuario" Then
            ' Empty flags are replaced by the role's defaults; for Usuario that leaves only the
            ' first item checked.
            If listprivi = "" Then listprivi = GetDefultsPermisios(cmbmasteR.Text)
            LVpermisos.Items.Add("Iniciar/Cambiar Operador")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Selección de Empresa")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Devoluciones / Notas de Crédito")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Ingresar a Clientes")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Ingresar a Apartados")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Finalizar el día y funciones con Impresoras fiscales X,Z, Otros")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Abrir cajon de dinero")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Descontar pagos A Favor")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Guardar Pedidos desde Ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Convertir Presupuestos en Pedidos desde Ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Permitir venta a consignación")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ver Movimientos de Caja, Usuario o Estadisticas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar traslados, fondos y saldos de Caja/Operadores")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar Cambio en Pago Movil")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Presupuestos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Cambiar ubicación de existencias en ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Acceso a funciones Merchant")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

        ElseIf cmbmasteR.Text = "Usuario Avanzado" Then
            ' With the defaults, positions 0 to 19 are checked except position 10 ("Ingresar a
            ' Cuentas Clientes y Proveedores"). From "Guardar Pedidos desde Ventas" onward
            ' everything is unchecked.
            If listprivi = "" Then listprivi = GetDefultsPermisios(cmbmasteR.Text)
            LVpermisos.Items.Add("Iniciar/Cambiar Operador")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Selección de Empresa")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Devoluciones / Notas de Crédito")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Finalizar el día y funciones con Impresoras fiscales X,Z, Otros")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Abrir cajon de dinero")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Autorizar Descuentos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Descontar pagos A Favor")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Fijar/Quitar Precio Alternativo")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Cambio de Moneda para Facturar")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ingresar a Clientes")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ingresar a Cuentas Clientes y Proveedores")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ingresar a Apartados")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ingresar a Compras de Productos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ingreso a Planes de Crédito")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ingresar a Inventario")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ingresar a Retenciones")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ingresar a Gastos y Servicios")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Devolver Productos incluidos en Pedidos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Eliminar Pedidos del Listado")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Imprimir - Exportar Listado de Productos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Guardar Pedidos desde Ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Convertir Presupuestos en Pedidos desde Ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ingresar en Retenciones recibidas de ISLR")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Permitir venta a consignación")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Permitir definir valor de cambio de Otras monedas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ver Movimientos de Caja, Usuario o Estadisticas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar traslados, fondos y saldos de Caja/Operadores")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Reporte de Cajas y Ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Reportes Históricos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Departamentos, lineas y Marcas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Recepcionar compras de mercancía")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Editar Datos y Productos en compras")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Crear, Editar Productos de Inventario")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Ordendes de Compras")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Editar,Eliminar Ordenes de Compras")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Permitir Modificar existencias y precios en compras")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar Cambio en Pago Movil")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Presupuestos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Cambiar ubicación de existencias en ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Producción y Procesos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Acceso a funciones Merchant")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar facturación a Crédito")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Editar Clientes")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Incluir / Excluir saldo a Favor Clientes")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Autorizar Cambio / Vuelto")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)


        ElseIf cmbmasteR.Text = "Acceso total" Then
            ' A single item that is always checked; the flag string is not read, and
            ' ObtenerPermisos saves "" for this role.
            LVpermisos.Items.Add("Todos los permisos")
            LVpermisos.Items(i).Checked = True
        ElseIf cmbmasteR.Text = "Administrador" Then
            ' With the defaults, "Ingresar o Editar Configuración" is unchecked, the next nine
            ' items through "Eliminar Proveedor" are checked, and the rest are unchecked.
            If listprivi = "" Then listprivi = GetDefultsPermisios(cmbmasteR.Text)

            LVpermisos.Items.Add("Ingresar o Editar Configuración")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Eliminar productos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Eliminar Servicios")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Eliminar Gastos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Eliminar Clientes")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Eliminar Vendedores")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Eliminar tarjeta de cuenta")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Eliminar Deuda de cliente sin reflejar")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Eliminar Comisiones")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Eliminar Proveedor")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Anular Documentos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ajustar Mediante Data Colector")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Ajustar Mediante Listados")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Desaplicar Compra")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Cambiar Codigo Producto / Servicio")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1

            LVpermisos.Items.Add("Autorizar Ajustes de inventarios")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Eliminar Cuenta Bancaria")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Reporte Administrativo Gerencial")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Empleados - Nomina")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Modificar Equipos, inmuebles y mobiliarios")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Eliminar Equipos, inmuebles y mobiliarios")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar Descuentos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Eliminar Departamentos, lineas y Marcas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Redefinir saldos de clientes")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar Traslados")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Edición avanzada de inventarios o Servicios")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Envío de SMS Masivos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

        ElseIf cmbmasteR.Text = "Auditor" Then
            If listprivi = "" Then listprivi = GetDefultsPermisios(cmbmasteR.Text)
            LVpermisos.Items.Add("Ingresar a Todos los Modulos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Ver Movimientos de Caja, Usuario o Estadisticas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
        ElseIf cmbmasteR.Text = "Soporte" Then
            ' A single item, checked by default.
            If listprivi = "" Then listprivi = GetDefultsPermisios(cmbmasteR.Text)
            LVpermisos.Items.Add("Ingresar a Modulos de soporte|")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
        ElseIf cmbmasteR.Text = "Departamental" Then
            ' The defaults check only "Ingresar a Ventas"; the other positions start unchecked.
            If listprivi = "" Then listprivi = GetDefultsPermisios(cmbmasteR.Text)
            LVpermisos.Items.Add("Ingresar a Ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Devolver Productos incluidos en Pedidos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Iniciar/Cambiar Operador")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Guardar Pedidos desde Ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Selección de Empresa")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Convertir Presupuestos en Pedidos desde Ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Clientes")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Editar Clientes")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Cuentas por Cobrar a Clientes")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Inventario")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Crear, Editar Productos de Inventario")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Proveedores")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Editar Proveedores")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
            i += 1
            LVpermisos.Items.Add("Cuentas por Pagar a Proveedores")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Compras de Productos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Editar Datos y Productos en compras")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Permitir Modificar existencias y precios en compras")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Eliminar compras")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Aplicar compras de Productos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Retenciones")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar en Retenciones recibidas de ISLR")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Gastos y Servicios")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar en consignación")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Permitir definir valor de cambio de Otras monedas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar traslados, fondos y saldos de Caja/Operadores")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Reporte de Cajas y Ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ver Movimientos de Caja, Usuario o Estadisticas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Permitir devoluciones de Ventas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Reportes Históricos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Departamentos, lineas y Marcas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Editar Departamentos, lineas y Marcas")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Recepcionar compras de mercancía")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Ordendes de Compras")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Editar,Eliminar Ordenes de Compras")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar Cambio en Pago Movil")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Presupuestos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Producción y Procesos")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Acceso a funciones Merchant")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar Traslados")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Edición avanzada de inventarios o Servicios")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar Ajustes de inventarios")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Ingresar a Empleados - Nomina")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Incluir / Excluir saldo a Favor Clientes")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)

            i += 1
            LVpermisos.Items.Add("Autorizar Cambio / Vuelto")
            LVpermisos.Items(i).Checked = CalcPrivilegios(listprivi, i)
        End If
    End Sub

    ''' <summary>
    ''' Each branch returns exactly 200 characters, so CalcPrivilegios can read any position. Case
    ''' Else covers "Acceso total" and any other text, returning 200 ones.
    ''' </summary>
    Function GetDefultsPermisios(ByVal nl As String) As String
        Select Case nl
            Case "Usuario"
                Return "1" & StrDup(199, "0")
            Case "Auditor"
                'TODOS TUS PRIVILEGIOS PERO DE LECTURA
                Return "1" & StrDup(199, "0")
            Case "Soporte"
                Return "1" & StrDup(199, "0")
            Case "Departamental"
                Return "1" & StrDup(199, "0")
            Case "Usuario Avanzado"
                ' 20 explicit flags plus 180 zeros, with position 10 off.
                Dim ta As String = "11111111110111111111"
                Return ta & StrDup(200 - ta.Length, "0")
            Case "Administrador"
                ' 10 explicit flags plus 190 zeros, with position 0 off.
                Dim ta As String = "0111111111"
                Return ta & StrDup(200 - ta.Length, "0")
            Case Else 'acceso total
                Return StrDup(200, "1")
        End Select
    End Function

    ''' <summary>
    ''' Mid is 1-based, hence ubica + 1; ubica 0 reads the first character. For example, "0110" with
    ''' ubica 2 reads Mid(…, 3, 1) = "1" and returns True. Only the digit 1 gives True; callers pass
    ''' 200-character strings of "0"/"1".
    ''' </summary>
    Function CalcPrivilegios(ByVal listo As String, ByVal ubica As Integer) As Boolean
        Dim valor As Integer = CInt(Mid(listo, ubica + 1, 1))
        If valor = 1 Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Needs a loaded user (Text1 not empty) as the source. After confirmation it enters mode 12,
    ''' disables itself and enables Cancelar as the way out. LVw1_Click then treats the next clicked
    ''' row as the target.
    ''' </summary>
    Private Sub Tlduplkicar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlduplkicar.Click
        If cmdsave.Enabled = True Then Exit Sub
        If Text1.Text = "" Then Exit Sub
        Dim msg As String
        msg = MsgBox("¿Seguro que desea duplicar los atributos y permisos del usuario seleccionado en otro usuario?", vbYesNo + vbQuestion, "Duplicar atributos")
        If msg = vbNo Then Exit Sub
        Duplicarlacosita = 12
        tlduplkicar.Enabled = False
        cmdcancel.Enabled = True
        LVw1.Focus()
        MsgBox("Pulse sobre el usuario que desee afectar y responda afirmativamente al cambio, de lo contrario pulse cancelar", MsgBoxStyle.Information, "Duplicar atributos")
    End Sub

    Private Sub TlCapturarHuella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlCapturarHuella.Click
        If cmdsave.Enabled = True Then Exit Sub
        If Label4.Text = "" Then Exit Sub

        ' Stops unless HuellasTipo names a reader type, i.e. it is neither empty nor "No
        ' Definido".
        If HuellasTipo.ToString = "" Or HuellasTipo.ToString = "No Definido" Then
            MsgBox("¡No hay lector de huellas instalado para incluir las huellas de los usuarios!", MsgBoxStyle.Exclamation, "Lector de huella no seleccionado")
            Exit Sub
        Else
            ' The labels on HuellaEnroll are set before the modal ShowDialog, so they are in place
            ' when the dialog opens. The ID passed is the key name held in Label4.
            HuellaEnroll.LblAccion.Text = "0"
            HuellaEnroll.Label3.Text = "Usuario"
            HuellaEnroll.LblID.Text = Label4.Text
            HuellaEnroll.ShowDialog()
        End If
    End Sub

    Private Sub usuariosf_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while a create or edit is open.
        If cmdsave.Enabled = True Then
            e.Cancel = True
            Exit Sub
        End If

        Dim XX As Short
        Dim valalu As Boolean
        ' An empty list blocks closing.
        If LVw1.Items.Count < 1 Then
            MsgBox("No existen usuarios ni permisos suficientes", MsgBoxStyle.Critical, "Debe existir al menos 2 (usuarios)")
            e.Cancel = True
        Else

            ' Closing also needs at least one row whose role column reads "acceso total", compared
            ' case-insensitively. Rows whose logsg code is unknown also count, because DevPermiso
            ' shows them as Acceso total.
            For XX = 0 To LVw1.Items.Count - 1
                If LCase(LVw1.Items(XX).SubItems(1).Text) = "acceso total" Then
                    valalu = True
                    Exit For
                End If
            Next
            If valalu = False Then
                MsgBox("Debe crear alguna clave de acceso total", MsgBoxStyle.Critical, "Error de Permisos")
                e.Cancel = True
            Else
                e.Cancel = False
                ' Once the checks pass the form is disposed, so the next use builds a fresh
                ' instance.
                Me.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Inserts one user. The name is lowercased and trimmed, and the password is hashed by MySQL's
    ''' SHA2 with 256 bits inside the statement, so only the hash is stored. String values go
    ''' through MySqlHelper.EscapeString, and the codes are concatenated as numbers. Callers in this
    ''' form pass 0 for logsr. The result is CrearVarios' result.
    ''' </summary>
    Friend Function CreateUser(ByVal nuserNamelo As String, ByVal epassWord As String, ByVal eTablePermisos As String, ByVal logsg As Integer, ByVal logsrEmpty As Integer) As Boolean
        If CrearVarios("INSERT INTO usuarios(user, password, permisos, logsg, logsr) VALUES('" & MySqlHelper.EscapeString(nuserNamelo.ToLower.Trim) & "',SHA2('" & MySqlHelper.EscapeString(epassWord) & "', 256),'" & MySqlHelper.EscapeString(eTablePermisos.Trim) & "'," & logsg & "," & logsrEmpty & ")", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Function UpdateUser(ByVal nusermainFirst As String, ByVal nuserNamelo As String, ByVal epassWord As String, ByVal eTablePermisos As String, ByVal logsg As Integer, ByVal logsrEmpty As Integer) As Boolean
        ' Rewrites every column of the row whose user equals nusermainFirst exactly as given;
        ' callers pass the lowercase Label4. The new name is lowercased and trimmed, and the
        ' password hash is always replaced.
        If CrearVarios("UPDATE usuarios SET user ='" & MySqlHelper.EscapeString(nuserNamelo.ToLower.Trim) & "',password=SHA2('" & MySqlHelper.EscapeString(epassWord) & "', 256),permisos='" & MySqlHelper.EscapeString(eTablePermisos.Trim) & "',logsg=" & logsg & ",logsr=" & logsrEmpty & " WHERE user='" & MySqlHelper.EscapeString(nusermainFirst) & "'", 0) = True Then
            Return True
        Else
            Return False
        End If

    End Function
End Class
