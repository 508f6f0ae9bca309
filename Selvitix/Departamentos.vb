''' <summary>
''' Maintains the rows of table mlinea for one of four kinds, chosen by the value stored in
''' ltipolinea (0 departments, 1 sub-departments, 2 classifications, 3 brands), and keeps the
''' matching name and id columns of table productos in step with them. IniciaLocal must run first:
''' it sets dondebusco, which drives the queries and updates, and loads grid db1 through CargarAll.
''' Picking a grid row copies its code and description into the edit boxes through MostrarTe. The
''' toolbar then creates, edits, replaces, deletes, imports, exports or prints, and actionto tells
''' Tlsave_Click which write to perform. After a write, AfectarProdctos rewrites the linked product
''' columns. When lblllamada holds a non-zero number, the form works as a picker:
''' SerieOpcionesBUsqueda writes the chosen code back to the calling form and closes.
''' </summary>
Public Class Departamentos
    ''' <summary>
    ''' Kind being edited, stored in ltipolinea and used to pick the product columns; only
    ''' IniciaLocal assigns it, so every query before the first IniciaLocal call uses 0.
    ''' </summary>
    Private dondebusco As Short = 0 '0=Departamento,1=Sub Dep,2-clasifica,3-marca
    ''' <summary>
    ''' Read by Tlsave_Click to choose its branch; the value 2 also stops MostrarTe from re-enabling
    ''' edit, delete and replace while the user picks a replacement row.
    ''' </summary>
    Private actionto As Short = 0 '0=crear, 1=editar, 2=reemplazar
    ''' <summary>
    ''' Index of the db1 row last clicked or reached by keyboard; MostrarTe reads columns 0 and 1 of
    ''' this row.
    ''' </summary>
    Private slrow As Integer = 0
    ''' <summary>
    ''' Set to 1 when the linked-products tab is entered and to 0 when the main tab is entered;
    ''' export and print then use dbproducts instead of db1, and import refuses to run.
    ''' </summary>
    Private aquivoy As Short = 0
    ''' <summary>
    ''' Off-screen grid that holds the lines parsed by AbrirArchivo until Tlimport_Click validates
    ''' them.
    ''' </summary>
    Private VirtualGrid As New DataGridView
    Private istodaymismo As Boolean = False
    ''' <summary>
    ''' Rebuilds the grid with ilo + 1 columns named list0 to list&lt;ilo&gt;; ilo = 2 gives three
    ''' columns, although AbrirArchivo fills only the first two. Turning off the new-row placeholder
    ''' makes Rows.Count equal the number of data rows, which the import loop relies on.
    ''' </summary>
    Sub PreparaVirtualGrid(ilo As Integer)
        Dim i As Integer
        VirtualGrid.Columns.Clear()
        For i = 0 To ilo
            VirtualGrid.Columns.Add(i, "list" & i)
        Next
        VirtualGrid.Rows.Clear()
        VirtualGrid.AllowUserToAddRows = False
    End Sub
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        ' The form is closed and then disposed, so a new instance is needed to show it again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Tlverstat_Click(sender As Object, e As EventArgs) Handles tlverstat.Click
        lbltit.Text = "Departamentos"
        ' IniciaLocal sets the same title again from its argument, so the assignment above is
        ' repeated there.
        Call IniciaLocal(0)
    End Sub

    Private Sub Tlvrealtime_Click(sender As Object, e As EventArgs) Handles tlvrealtime.Click
        lbltit.Text = "Sub-Departamentos"
        Call IniciaLocal(1)
    End Sub

    Private Sub ClasificacionesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClasificacionesToolStripMenuItem.Click
        lbltit.Text = "Clasificación"
        Call IniciaLocal(2)
    End Sub

    Private Sub MarcasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MarcasToolStripMenuItem.Click
        lbltit.Text = "Marcas"
        Call IniciaLocal(3)
    End Sub

    Private Sub Departamentos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Height 44 is the compact layout; new, edit and replace enlarge this row to 94, and
        ' cancel, save and delete bring it back to 42.
        TableLayoutPanel6.RowStyles(0).Height = 44
        ' Edit and delete stay disabled until a grid row has been loaded into the edit boxes.
        tledit.Enabled = False
        tlkill.Enabled = False
        Me.Location = New Point(6, 7)
        Label3.BackColor = MyColorDordaBex

        ' The normalize menu is enabled when either SucurYes or FilialEYes is set; its handler
        ' then asks about each one separately.
        If (SucurYes Or FilialEYes) Then mnuNormalizar.Enabled = True
    End Sub
    ''' <summary>
    ''' Any argument other than 1, 2 or 3 falls to the department kind 0. The grid is then reloaded
    ''' without a filter and the toolbar is switched between standalone mode and picker mode.
    ''' </summary>
    Friend Sub IniciaLocal(nopto As Short)
        If nopto = 1 Then
            lbltit.Text = "Sub-Departamentos"
            dondebusco = 1
        ElseIf nopto = 2 Then
            lbltit.Text = "Clasificación"
            dondebusco = 2
        ElseIf nopto = 3 Then
            lbltit.Text = "Marcas"
            dondebusco = 3
        Else
            lbltit.Text = "Departamentos"
            dondebusco = 0
        End If
        Call CargarAll("", dondebusco)
        tlver.Enabled = False
        tlimport.Enabled = False
        tlexport.Enabled = False
        tlprint.Enabled = False
        tlborrarvicnulo.Enabled = True
        ' Val returns 0 for empty or non-numeric text, so an empty lblllamada counts as standalone
        ' mode: the view, import, export and print buttons are enabled and the clear-link button
        ' is disabled. In picker mode the opposite set is enabled.
        If Val(lblllamada.Text) = 0 Then
            tlver.Enabled = True
            tlimport.Enabled = True
            tlexport.Enabled = True
            tlprint.Enabled = True
            tlborrarvicnulo.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Passing True makes both edit boxes read-only; passing False lets the user type.
    ''' </summary>
    Sub lockpanel(truep As Boolean)
        txtcode.ReadOnly = truep
        txtdescribe.ReadOnly = truep
    End Sub
    Private Sub CargarAll(bfind As String, todos As Integer)
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Sub
        End If
        db1.Columns.Clear()
        db1.Columns.Add(0, "Código")
        db1.Columns.Add(1, "Descripción")
        db1.Columns.Add(2, "Vinculo")
        db1.Rows.Clear()
        tlkill.Enabled = False
        tledit.Enabled = False
        txtdescribe.Text = ""
        txtcode.Text = ""
        Label3.Text = ""

        db1.Columns(1).Width = 500
        ' Column 2 holds lcodigosub; it is kept in the grid but hidden.
        db1.Columns(2).Visible = False

        Dim filterbyme = ""
        ' Single quotes are removed from the search text before it is placed inside the quoted
        ' LIKE pattern.
        If bfind <> "" Then filterbyme = " and llinea like'%" & Replace(bfind, "'", "") & "%'"


        MyData = New DataTable
        MyCommand.Connection = CoN ''Abre conexion y arma consulta
        Dim esq As String = "select * from mlinea where ltipolinea=" & todos & filterbyme
        MyCommand.CommandText = esq & " order by llinea asc;"
        ' The empty-result message is set before the query runs, so it stays when the query
        ' returns nothing or throws.
        lbldice.Text = "No hay registros que mostrar"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData) ''Ejecuta consulta
            Dim i As Integer
            Dim letra As String = ""
            For i = 0 To MyData.Rows.Count - 1
                letra = MyData.Rows(i).Item("llinea").ToString.ToUpper
                ' When Ltrue is false and LdemoX is not 2, every row from index 6 onward gets the
                ' demo prefix. With 10 rows, the rows at index 6 to 9 are shown with the prefix
                ' and the first six are not.
                If Not Ltrue And i > 5 Then If LdemoX <> 2 Then letra = " DEMO - Debe activar el Producto - " & MyData.Rows(i).Item("llinea").ToString.ToUpper
                db1.Rows.Add(MyData.Rows(i).Item("lcodigo").ToString, letra, MyData.Rows(i).Item("lcodigosub").ToString)
            Next
            ' The connection is closed on both the success and the error path.
            CN_Close(CoN)
            If db1.Rows.Count > 0 Then
                lbldice.Text = db1.Rows.Count & " Registros Listados"
                db1.Focus()
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub Departamentos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtsearch.Focus()
    End Sub

    Private Sub Txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Pressing Enter reloads the grid with the typed text as the filter for the current kind.
        If e.KeyChar = Chr(13) Then
            Call CargarAll(txtsearch.Text, dondebusco)
        End If
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Txtcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcode.KeyPress
        ' Only digits (48 to 57), backspace (8) and Enter (13) are kept; any other key is replaced
        ' by Chr(0), which discards it. Enter then moves focus to the description box.
        If (Asc(e.KeyChar) <> 8) Then
            If (Asc(e.KeyChar) < 48 OrElse Asc(e.KeyChar) > 57) AndAlso Asc(e.KeyChar) <> Keys.Enter Then
                e.KeyChar = ChrW(0)
            End If
        End If
        If e.KeyChar = Chr(13) Then txtdescribe.Focus()
    End Sub
    Private Sub Txtdescribe_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdescribe.KeyPress
        If e.KeyChar = Chr(13) Then
            ToolStrip1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The first guard ignores the click while a save is pending. Create mode unlocks the boxes,
    ''' disables both grids and search, enlarges the panel and pre-fills a suggested code through
    ''' SugerirDep.
    ''' </summary>
    Private Sub Tlnew_Click(sender As Object, e As EventArgs) Handles tlnew.Click
        If tlsave.Enabled Then Exit Sub
        actionto = 0
        tlnew.Enabled = False
        tlsave.Enabled = True
        tlcancel.Enabled = True
        ToolStrip2.Enabled = False
        txtsearch.Enabled = False
        txtsearch.Text = ""

        tledit.Enabled = False
        tlkill.Enabled = False
        tlreplace.Enabled = False
        Call lockpanel(False)
        txtcode.Text = ""
        txtdescribe.Text = ""
        db1.Enabled = False
        dbproducts.Enabled = False
        TableLayoutPanel6.RowStyles(0).Height = 94

        Call SugerirDep()

        txtcode.Focus()
    End Sub
    ''' <summary>
    ''' Edit starts only with a non-zero code loaded from the grid, and only when HrespA is true
    ''' after the Seguro prompt. txtcode.Tag keeps the original code, so Tlsave_Click can still find
    ''' the row after the user changes the code box.
    ''' </summary>
    Private Sub Tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        If tlsave.Enabled Then Exit Sub
        If Val(txtcode.Text) = 0 Then Exit Sub
        Seguro(113, "Editar " & lbltit.Text & " (" & txtdescribe.Text & ")")
        If Not HrespA Then Exit Sub

        txtcode.Tag = txtcode.Text
        actionto = 1
        tlnew.Enabled = False
        ToolStrip2.Enabled = False
        txtsearch.Enabled = False
        txtsearch.Text = ""
        tlsave.Enabled = True
        tlcancel.Enabled = True
        tledit.Enabled = False
        tlkill.Enabled = False
        tlreplace.Enabled = False
        Call lockpanel(False)

        db1.Enabled = False
        dbproducts.Enabled = False
        TableLayoutPanel6.RowStyles(0).Height = 94

        txtcode.Focus()
    End Sub
    ''' <summary>
    ''' Leaves any mode, restores the idle toolbar and compact panel, and reloads the unfiltered
    ''' list for the current kind.
    ''' </summary>
    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        actionto = 0
        tlnew.Enabled = True
        tlsave.Enabled = False
        tlcancel.Enabled = False
        txtsearch.Enabled = True
        txtsearch.Text = ""
        ToolStrip2.Enabled = True
        tledit.Enabled = False
        tlkill.Enabled = False
        tlreplace.Enabled = False
        Call lockpanel(True)
        txtcode.Text = ""
        txtdescribe.Text = ""
        db1.Enabled = True
        dbproducts.Enabled = True
        TableLayoutPanel6.RowStyles(0).Height = 42
        Call CargarAll("", dondebusco)
        db1.Focus()
    End Sub
    Sub SugerirDep()
        ' Proposes the value returned for the current kind plus one; a return of 14 fills the box
        ' with 15. The user can still overwrite it.
        txtcode.Text = VerificarEstabilidadNumberDeparta(dondebusco) + 1
    End Sub
    ''' <summary>
    ''' All modes require a numeric, non-zero code and a non-empty description before any write. A
    ''' branch that fails shows a message and exits, so the common reset at the end runs only after
    ''' a successful write.
    ''' </summary>
    Private Sub Tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        If Not IsNumeric(txtcode.Text) Then
            MsgBox("¡Debe definir un código numerico válido para el " & lbltit.Text & "!", MsgBoxStyle.Exclamation, "Datos incompletos o erroneos")
            Exit Sub
        End If
        If Val(txtcode.Text) = 0 Then
            MsgBox("¡Debe definir un código numerico válido para el " & lbltit.Text & "!", MsgBoxStyle.Exclamation, "Datos incompletos o erroneos")
            Exit Sub
        End If
        If txtdescribe.Text = "" Then
            MsgBox("¡No ha definido la descripción del " & lbltit.Text & "!", MsgBoxStyle.Exclamation, "Datos incompletos o erroneos")
            Exit Sub
        End If

        Dim elcod As Integer = 0
        If actionto = 0 Then ''NUEVO
            ' Create mode: the typed code is rejected when DevolverDepartayMarcaSTR returns a
            ' non-empty name for it in this kind.
            elcod = Val(txtcode.Text)
            If DevolverDepartayMarcaSTR(dondebusco, elcod) <> "" Then
                MsgBox("¡Ya existe este " & lbltit.Text & "!", MsgBoxStyle.Exclamation, "Imposible continuar")
                Exit Sub
            Else
                If CrearLineasyMarcas(dondebusco, elcod, txtdescribe.Text.ToUpper, 0) = 1 Then
                    ''afectar toda las sucursales
                    If SucurYes = 1 Then
                        Dim conscent As Short = MsgBox("¿Desea crear " & lbltit.Text & " en las sucursales vinculadas?", vbQuestion + vbYesNo, "Modificar Producto en Sucursales")
                        If conscent = vbYes Then
                            Dim actsql = "INSERT INTO mlinea(ltipolinea,lcodigo,llinea,lcodigosub) VALUES(" & dondebusco & "," & elcod & ",'" & Replace(txtdescribe.Text.ToUpper, "'", "") & "',0);"
                            Call EntornoSucursalPrepara(2, elcod, actsql, 0, False)
                        End If
                    End If
                    MsgBox("¡" & lbltit.Text & " creado Satisfactoriamente!", MsgBoxStyle.Information, "Nuevo " & lbltit.Text)
                Else
                    MsgBox("¡No se pudo crear el " & lbltit.Text & "!", MsgBoxStyle.Exclamation, "Error al crear " & lbltit.Text)
                    Exit Sub
                End If
            End If
        ElseIf actionto = 2 Then  ''Remplazar
            ' Replace mode: txtcode.Tag holds the code chosen in Tlreplace_Click and txtcode.Text
            ' holds the row picked afterwards from the grid. Picking the same code is refused.
            elcod = Val(txtcode.Tag)
            If elcod = Val(txtcode.Text) Then
                MsgBox("¡No puedes seleccionar el mismo " & lbltit.Text & ", debes seleccionar otro distinto!", MsgBoxStyle.Exclamation, "Seleccionado el mismo " & lbltit.Text)
                Exit Sub
            Else
                ' Only the old row is deleted here; moving its products to the new code happens in
                ' AfectarProdctos after the branch. Example: Tag 4 and a picked row 9 named
                ' BEBIDAS delete row 4, then products with id 4 get id 9 and the name BEBIDAS.
                Dim sat As String = "delete from mlinea where lcodigo=" & elcod & " and ltipolinea=" & dondebusco & ";"
                If CrearVarios(sat, 0) Then
                    If SucurYes = 1 Then
                        Dim conscent As Short = MsgBox("¿Desea Eliminar " & lbltit.Text & " en las sucursales vinculadas?", vbQuestion + vbYesNo, "Modificar Producto en Sucursales")
                        If conscent = vbYes Then
                            Call EntornoSucursalPrepara(2, elcod, sat, 0, False)
                        End If
                    End If
                    ' txtdescribe.Tag holds the old description saved by Tlreplace_Click, so the
                    ' message can name both the old and the new entry.
                    MsgBox(lbltit.Text & " Reemplazado " & lbltit.Text & " " & txtdescribe.Tag & " por " & txtdescribe.Text & " Satisfactoriamente", MsgBoxStyle.Information, "Registro Reemplazado por: " & txtdescribe.Text)
                Else
                    MsgBox("¡No se pudo reemplzar el " & lbltit.Text & " " & txtdescribe.Tag & " por " & txtdescribe.Text & "!", MsgBoxStyle.Exclamation, "Error al reemplazar " & lbltit.Text)
                    Exit Sub
                End If
            End If
        Else    ''Editar
            ' Edit mode: a changed code must not already exist in this kind; keeping the same code
            ' skips the check.
            elcod = Val(txtcode.Tag)
            If Val(txtcode.Text) <> elcod AndAlso DevolverDepartayMarcaSTR(dondebusco, CInt(Val(txtcode.Text))) <> "" Then
                MsgBox("¡Ya existe este " & lbltit.Text & "!", MsgBoxStyle.Exclamation, "Imposible continuar")
                Exit Sub
            End If
            ' Code and description are updated together and lcodigosub is reset to 0. Example: Tag
            ' 5 and a typed code 7 update the row whose lcodigo is 5 so that its lcodigo becomes
            ' 7.
            Dim sq1 = "UPDATE mlinea set lcodigo=" & Val(txtcode.Text) & ",llinea='" & Replace(txtdescribe.Text.ToUpper, "'", "") & "',lcodigosub=0 where ltipolinea=" & dondebusco & " and lcodigo=" & elcod & ";"
            If CrearVarios(sq1, 1) Then
                If SucurYes = 1 Then
                    Dim conscent As Short = MsgBox("¿Desea Modificar " & lbltit.Text & " en las sucursales vinculadas?", vbQuestion + vbYesNo, "Modificar Producto en Sucursales")
                    If conscent = vbYes Then
                        ' The branches receive the old code elcod together with the same UPDATE
                        ' statement.
                        Call EntornoSucursalPrepara(2, elcod, sq1, 0, False)
                    End If
                End If
                MsgBox("¡" & lbltit.Text & " Modificado Satisfactoriamente!", MsgBoxStyle.Information, "Modificado " & lbltit.Text)
            Else
                MsgBox("¡No se pudo Modificar el " & lbltit.Text & "!", MsgBoxStyle.Exclamation, "Error al Modificar " & lbltit.Text)
                Exit Sub
            End If
        End If
        ' After a create, elcod equals the new code, so this only re-applies the name to products
        ' already carrying that id. After an edit or replace, products move from the old code
        ' elcod to the code in the box, with the new name.
        Call AfectarProdctos(elcod, Val(txtcode.Text), txtdescribe.Text.ToUpper, dondebusco)
        ' Same reset as Tlcancel_Click, including the reload of the unfiltered list.
        actionto = 0
        tlnew.Enabled = True
        tlsave.Enabled = False
        tlcancel.Enabled = False
        txtsearch.Enabled = True
        txtsearch.Text = ""
        ToolStrip2.Enabled = True
        tledit.Enabled = False
        tlkill.Enabled = False
        tlreplace.Enabled = False
        Call lockpanel(True)
        txtcode.Text = ""
        txtdescribe.Text = ""
        db1.Enabled = True
        dbproducts.Enabled = True
        TableLayoutPanel6.RowStyles(0).Height = 42
        Call CargarAll("", dondebusco)
        db1.Focus()
    End Sub

    ''' <summary>
    ''' cu picks the product column pair, using the same mapping as BuscarProductosVinculados and
    ''' VerificarIntegridadDepart: 1 is psublinea/plinid, 2 is psublineaa/plinida, 3 is
    ''' pmarca/pmarid, and anything else is pdepartamento/pdepaid. Delete calls it with code 0 and
    ''' an empty name to unlink products. The result of CrearVarios is ignored.
    ''' </summary>
    Private Sub AfectarProdctos(ncodbusqueda As Integer, ncodigo As Integer, ndescribe As String, cu As Short)
        Dim cuerp As String = ""
        ndescribe = Replace(ndescribe, "'", "")
        If cu = 1 Then
            cuerp = "Update productos set psublinea='" & ndescribe & "',plinid=" & ncodigo & " where plinid=" & ncodbusqueda & ";"
        ElseIf cu = 2 Then
            cuerp = "Update productos set psublineaa='" & ndescribe & "',plinida=" & ncodigo & " where plinida=" & ncodbusqueda & ";"
        ElseIf cu = 3 Then
            cuerp = "Update productos set pmarca='" & ndescribe & "',pmarid=" & ncodigo & " where pmarid=" & ncodbusqueda & ";"
        Else
            cuerp = "Update productos set pdepartamento='" & ndescribe & "',pdepaid=" & ncodigo & " where pdepaid=" & ncodbusqueda & ";"
        End If
        If CrearVarios(cuerp, 0) Then
        End If
    End Sub

    Private Sub SerieOpcionesBUsqueda()
        ' Ignored while a save is pending. Cases 1 to 7 copy the selection into fixed controls of
        ' the calling form and then close this one. Any other value, including the standalone 0,
        ' switches to the second tab instead.
        If tlsave.Enabled Then Exit Sub
        ''Dependiendo de que venta sea la que este llamando a este BuscarMod, se actualizará un Label u otro control
        Select Case Val(lblllamada.Text)
            Case 1 ''Gestión de Productos inventario
                invent.txtdepartamento.Text = txtdescribe.Text
                invent.txtiddep.Text = txtcode.Text
                Me.Close()
                Me.Dispose()
            Case 2 ''Gestión de Productos inventario
                invent.TxtsubDepartamento.Text = txtdescribe.Text
                invent.txtidsublinea.Text = txtcode.Text
                Me.Close()
                Me.Dispose()
            Case 3 ''Gestión de Productos inventario
                invent.txtclasificacion.Text = txtdescribe.Text
                invent.txtidsublineaA.Text = txtcode.Text
                Me.Close()
                Me.Dispose()
            Case 4 ''Gestión de Productos inventario
                invent.txtmarca.Text = txtdescribe.Text
                invent.txtidmarca.Text = txtcode.Text
                Me.Close()
                Me.Dispose()
            Case 5 ''Gestión Muebles
                muebles.txtmarca.Text = txtdescribe.Text
                muebles.txtidmarca.Text = txtcode.Text
                Me.Close()
                Me.Dispose()
            Case 6 ''Gestión de acciones
                Accmore.lbliddepart.Text = txtcode.Text
                Accmore.Linkdeacciones(txtdescribe.Text)
                Me.Close()
                Me.Dispose()
            Case 7 ''Gestión de ayudantes
                ' This caller receives only the code, in the Tag of its label; the description is
                ' not passed.
                BalStreCon.Label6.Tag = txtcode.Text
                Me.Close()
                Me.Dispose()
            Case Else
                TabControl2.SelectTab(1)
        End Select
    End Sub


    ''' <summary>
    ''' Keyboard navigation updates the selection just as a click does; both handlers skip an empty
    ''' grid.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        Call MostrarTe()
    End Sub
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        Call MostrarTe()
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        ' Double-click or Enter acts only once a row has been loaded into the code box.
        If txtcode.Text = "" Then
            Exit Sub
        End If
        SerieOpcionesBUsqueda()
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtcode.Text = "" Then
                Exit Sub
            End If
            SerieOpcionesBUsqueda()
        End If
    End Sub
    ''' <summary>
    ''' Copies code and description from row slrow into the boxes and into Label3, which the
    ''' linked-products printout uses as its subtitle. In replace mode the buttons stay disabled, so
    ''' the user can only pick the replacement row.
    ''' </summary>
    Sub MostrarTe()
        txtcode.Text = db1.Item(0, slrow).Value
        txtdescribe.Text = db1.Item(1, slrow).Value
        Label3.Text = txtdescribe.Text
        If actionto = 2 Then Exit Sub
        tledit.Enabled = True
        tlkill.Enabled = True
        tlreplace.Enabled = True
    End Sub

    Private Sub TabPage5_Enter(sender As Object, e As EventArgs) Handles TabPage5.Enter
        ' Loads the products linked to the code in the box, or only the headers when no code is
        ' loaded, and marks the linked tab as active for export and print.
        BuscarProductosVinculados(Val(txtcode.Text), dondebusco)
        aquivoy = 1
    End Sub
    ''' <summary>
    ''' Rebuilds dbproducts with seven fixed columns. Because i starts at 0, the column names run
    ''' from 0 to 6. nopto picks the product id column with the same mapping as AfectarProdctos.
    ''' </summary>
    Private Sub BuscarProductosVinculados(bfind As Integer, nopto As Short)
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        dbproducts.Columns.Clear()
        dbproducts.Rows.Clear()
        Dim i As Integer
        dbproducts.Columns.Add(i, "Código")
        i += 1
        dbproducts.Columns.Add(i, "Referencia")
        i += 1
        dbproducts.Columns.Add(i, "Descripción")
        i += 1
        dbproducts.Columns.Add(i, "Departamento")
        i += 1
        dbproducts.Columns.Add(i, "Sub-Departamento")
        i += 1
        dbproducts.Columns.Add(i, "Clasificación")
        i += 1
        dbproducts.Columns.Add(i, "Marca")
        i += 1
        dbproducts.Columns(2).Width = 300
        lblresultaprod.Text = "Sin productos vinculados en " & lbltit.Text
        ' A code of 0 means no selection, so the headers are shown with the no-products message
        ' and no query runs.
        If bfind = 0 Then Exit Sub ''No se hace la búsqueda
        MyData = New DataTable
        MyCommand.Connection = CoN ''Abre conexion y arma consulta
        Dim esq As String = "select pcode,preferencia,pdescribe,pdepartamento,psublinea,psublineaa,pmarca from productos"
        If nopto = 1 Then
            MyCommand.CommandText = esq & " where plinid=" & bfind & " order by pdescribe asc;"
        ElseIf nopto = 2 Then
            MyCommand.CommandText = esq & " where plinida=" & bfind & " order by pdescribe asc;"
        ElseIf nopto = 3 Then
            MyCommand.CommandText = esq & " where pmarid=" & bfind & " order by pdescribe asc;"
        Else
            MyCommand.CommandText = esq & " where pdepaid=" & bfind & " order by pdescribe asc;"
        End If
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData) ''Ejecuta consulta
            ' Values are shown as text through ToString, in the same order as the SELECT list.
            For i = 0 To MyData.Rows.Count - 1
                dbproducts.Rows.Add(MyData.Rows(i).Item("pcode").ToString, MyData.Rows(i).Item("preferencia").ToString, MyData.Rows(i).Item("pdescribe").ToString, MyData.Rows(i).Item("pdepartamento").ToString, MyData.Rows(i).Item("psublinea").ToString, MyData.Rows(i).Item("psublineaa").ToString, MyData.Rows(i).Item("pmarca").ToString)
            Next
            CN_Close(CoN)
            If dbproducts.Rows.Count > 0 Then
                lblresultaprod.Text = dbproducts.Rows.Count & " Coincidencias encontradas en  " & lbltit.Text
                dbproducts.Focus()
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the number of product rows whose id column for kind cu equals sel_cmd; 3 products
    ''' with pdepaid 12 and cu 0 return 3. It also returns 0 when the connection or the query fails,
    ''' so callers treat a failure the same as having no links.
    ''' </summary>
    Private Function VerificarIntegridadDepart(sel_cmd As Integer, cu As Short) As Integer
        '   (0==Departamento, 1==Sub-Departamento,2==Clasificación, 3==Marca
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN ''Abre conexion y arma consulta
        If cu = 1 Then
            ''SubDepartamento del producto
            MyCommand.CommandText = "select plinid from productos where plinid=" & sel_cmd & ";"
        ElseIf cu = 3 Then
            ''Marca del producto
            MyCommand.CommandText = "select pmarid from productos where pmarid=" & sel_cmd & ";"
        ElseIf cu = 2 Then
            ''Clasificacion del producto
            MyCommand.CommandText = "select plinida from productos where plinida=" & sel_cmd & ";"
        Else   ''Departamento del producto
            MyCommand.CommandText = "select pdepaid from productos where pdepaid=" & sel_cmd & ";"
        End If
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData) ''Ejecuta consulta
            Dim returna As Integer = MyData.Rows.Count
            CN_Close(CoN)
            Return returna
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Deleting needs a confirmation. When products are linked, it also needs a warning, a second
    ''' confirmation and HrespA being true after Seguro. extimporta records that the linked products
    ''' must be unlinked once the row is gone.
    ''' </summary>
    Private Sub Tlkill_Click(sender As Object, e As EventArgs) Handles tlkill.Click
        If tlsave.Enabled Then Exit Sub
        If Val(txtcode.Text) = 0 Then Exit Sub
        Dim conscent As Short = 0
        ''Verificar que no tenga productos vinculados, si tiene preguntar y mostrar
        ''datos o cantidades de productos, verificar sucursales
        ''verificar filiales
        ''eliminar departamento de la tabla 
        ''eliminar la paraferencia en las tablas de productos

        conscent = MsgBox("¿Desea Eliminar " & lbltit.Text & " (" & txtdescribe.Text & ")?", vbQuestion + vbYesNo, "Eliminar " & lbltit.Text)
        If conscent = vbNo Then Exit Sub
        Dim sqlasosociado As Integer = VerificarIntegridadDepart(Val(txtcode.Text), dondebusco)
        Dim esq As String
        Dim extimporta As Boolean = False
        If sqlasosociado > 0 Then ''Advertencia de que existen productos vinculados que posteriormente se pueden vincular al clicar en ok
            MsgBox("¡" & "Existen " & sqlasosociado & " Productos Vinculados al " & lbltit.Text & ", No puede Eliminar mientras este vinculado a Productos!", MsgBoxStyle.Exclamation, "No deberia eliminar mientras existan vinculos")
            conscent = MsgBox("¿Desea Eliminar este " & lbltit.Text & " (" & txtdescribe.Text & ") a pesar de la Advertencia?", vbQuestion + vbYesNo, "Eliminar " & lbltit.Text)
            If conscent = vbNo Then Exit Sub
            Seguro(113, "Eliminar " & lbltit.Text & " (" & txtdescribe.Text & ")") ''Mostrar nombre de depar
            If Not HrespA Then Exit Sub
            extimporta = True
        End If
        ' Only the row of the current kind with this code is deleted; rows of other kinds that
        ' share the code are kept.
        esq = "delete from mlinea where lcodigo =" & Val(txtcode.Text) & " and ltipolinea=" & dondebusco & ";"
        If CrearVarios(esq, 0) Then
            MsgBox(lbltit.Text & " Eliminado Satisfactoriamente", MsgBoxStyle.Information, "Registro Eliminado: " & txtdescribe.Text)
            ''Eliminar linea en los productos
            If extimporta Then AfectarProdctos(Val(txtcode.Text), 0, "", dondebusco)
            actionto = 0
            tlnew.Enabled = True
            tlsave.Enabled = False
            tlcancel.Enabled = False
            txtsearch.Enabled = True
            txtsearch.Text = ""
            ToolStrip2.Enabled = True
            tledit.Enabled = False
            tlkill.Enabled = False
            Call lockpanel(True)
            txtcode.Text = ""
            txtdescribe.Text = ""
            db1.Enabled = True
            dbproducts.Enabled = True
            TableLayoutPanel6.RowStyles(0).Height = 42
            Call CargarAll("", dondebusco)
            db1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Exports the grid of the active tab, with its title and count label as header text. Nothing
    ''' happens when that grid is empty, and errors from the dialog or the export are swallowed.
    ''' </summary>
    Private Sub Tlexport_Click(sender As Object, e As EventArgs) Handles tlexport.Click
        Dim oArchivo As New DataGridView
        Dim ext1 As String = "Listado de " & lbltit.Text
        Dim ext2 As String = lbldice.Text
        oArchivo = db1 ''Exportar los departamentos
        If aquivoy = 1 Then ''Exportar los productos vinculados
            oArchivo = dbproducts
            ext1 = "Listado de Productos vinculados a " & lbltit.Text
            ext2 = lblresultaprod.Text
        End If
        If oArchivo.Rows.Count = 0 Then Exit Sub
        Dim Sf As New SaveFileDialog
        Sf.Title = ext1  ''Titulo de Exportar
        ' Both filter choices lead to the same call, and the separator passed to ExportarReporteS
        ' is vbTab either way.
        Sf.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If Sf.ShowDialog = Windows.Forms.DialogResult.OK Then  ''Exportador
                If ExportarReporteS(oArchivo, ext1, Sf.FileName, vbNewLine & ext2, vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter
        ' Entering the main tab switches export and print back to db1.
        aquivoy = 0
    End Sub

    ''' <summary>
    ''' Mode 0 prints the three db1 columns. Mode 1 prints the seven dbproducts columns, with Label3
    ''' (the selected name) as subtitle. The arrays in each case are parallel, with one entry for
    ''' each column index listed in prcds.
    ''' </summary>
    Private Sub Tlprint_Click(sender As Object, e As EventArgs) Handles tlprint.Click
        Dim oArchivo As New DataGridView
        Dim ext1 As String = "Listado de " & lbltit.Text
        Dim ext2 As String = lbldice.Text
        Dim modear As Short = 0
        oArchivo = db1
        If aquivoy = 1 Then
            oArchivo = dbproducts
            ext1 = "Listado de Productos vinculados a " & lbltit.Text
            ext2 = lblresultaprod.Text
            modear = 1
        End If
        If oArchivo.Rows.Count = 0 Then Exit Sub
        Dim oprint As New OpcionPrint

        Select Case modear
            Case 0
                Dim prcds() As Integer = {0, 1, 2}
                Dim wdths() As Integer = {100, 500, 100}
                Dim ordrs() As Integer = {20, 100, 500}
                ' sumrs stays all zeros and exts puts the count text only under column 1; RowCount
                ' - 1 is passed as the last row index.
                Dim sumrs(2) As Integer
                Dim exts(2) As String
                exts(0) = ""
                exts(1) = ext2
                exts(2) = ""
                Dim aligs() As Integer = {100, 100, 100}
                oprint.MadeReportPrinted(False, oArchivo, oArchivo.RowCount - 1, ext1, "", 7, 8, True, prcds, wdths, ordrs, sumrs, exts, aligs, 0, False)
            Case 1
                Dim prcds() As Integer = {0, 1, 2, 3, 4, 5, 6}
                Dim wdths() As Integer = {100, 100, 300, 150, 100, 100, 100}
                Dim ordrs() As Integer = {0, 100, 100, 300, 150, 100, 100}
                Dim sumrs(6) As Integer
                Dim exts(6) As String
                exts(0) = ""
                exts(1) = ext2
                exts(2) = ""
                exts(3) = ""
                exts(4) = ""
                exts(5) = ""
                exts(6) = ""
                Dim aligs() As Integer = {100, 100, 300, 150, 100, 100, 100}
                oprint.MadeReportPrinted(False, oArchivo, oArchivo.RowCount - 1, ext1, Label3.Text, 6, 7, True, prcds, wdths, ordrs, sumrs, exts, aligs, 0, False)
        End Select
    End Sub

    ''' <summary>
    ''' Imports a file of code and description pairs into the current kind. A new code creates a row
    ''' and an existing code gets its description replaced. Then AfectarProdctos runs with the same
    ''' old and new code, which only refreshes the product names. plpor counts the rows that were
    ''' written.
    ''' </summary>
    Private Sub Tlimport_Click(sender As Object, e As EventArgs) Handles tlimport.Click
        ''Importar data, No duplicar y Actualizar Data

        If aquivoy = 1 Then Exit Sub ''No se puede importar en la pestaña vinculada
        MsgBox("Ingresa " & lbltit.Text & " a la base de datos, si no existe el código lo crea y si ya existe, modifica la descripción", MsgBoxStyle.Information, "Importar " & lbltit.Text)
        Dim ext As Short = MsgBox("¿Desea Importar " & lbltit.Text & " desde un archivo?", vbQuestion + vbYesNo, "Importar " & lbltit.Text)
        If ext = vbNo Then Exit Sub
        Seguro(113, "Eliminar " & lbltit.Text & " (" & txtdescribe.Text & ")")
        If Not HrespA Then Exit Sub

        Dim [Of] As New OpenFileDialog
        [Of].Title = "Importar " & lbltit.Text & " desde un archivo CSV"
        [Of].Filter = "Archivo de Contactos (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If [Of].ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim II As Boolean
                II = AbrirArchivo([Of].FileName) ''es el archivo importado completamente a la data
                If II Then  ''Columnas: código y descripción
                    Dim plpor As Integer = 0
                    If VirtualGrid.Rows.Count > 0 Then
                        TabControl2.Enabled = False
                        ToolStrip2.Enabled = False
                        ' The maximum is one above the row count, so the loop ends one short; the
                        ' value is set to the maximum after the loop.
                        Pb1.Maximum = VirtualGrid.Rows.Count + 1
                        Pb1.Value = 0
                        For i = 0 To VirtualGrid.Rows.Count - 1
                            Dim pasaprir As Boolean = True
                            ' A row passes only with a numeric code of at most 6 characters, a
                            ' non-zero value and a non-empty description. "1234567" or "0" in the
                            ' code column skips the row, which still advances the progress bar.
                            If Not IsNumeric(VirtualGrid.Item(0, i).Value) Then pasaprir = False
                            If Len(VirtualGrid.Item(0, i).Value) > 6 Then pasaprir = False
                            If Val(VirtualGrid.Item(0, i).Value) = 0 Then pasaprir = False
                            If VirtualGrid.Item(1, i).Value = "" Then pasaprir = False
                            If pasaprir Then    ''Significa que todos los campos pasaron la primera validación
                                Dim elcod As Integer = Val(VirtualGrid.Item(0, i).Value) ''Código
                                ' The description is cut to its first 70 characters, trimmed and
                                ' upper-cased before use; "  Frutas " becomes "FRUTAS".
                                Dim nwdep As String = Trim(Strings.Left(VirtualGrid.Item(1, i).Value, 70))
                                Dim pasaprir2 As Boolean = True
                                If DevolverDepartayMarcaSTR(dondebusco, elcod) <> "" Then pasaprir2 = False
                                Dim realizado As Boolean = False
                                If pasaprir2 Then
                                    If CrearLineasyMarcas(dondebusco, elcod, nwdep.ToUpper, 0) Then
                                        realizado = True
                                    End If
                                Else
                                    ''ya existe, entonces editar el que ya existe
                                    Dim sq1 = "UPDATE mlinea set llinea='" & Replace(nwdep.ToUpper, "'", "") & "',lcodigosub=0 where ltipolinea=" & dondebusco & " and lcodigo=" & elcod & ";"
                                    If CrearVarios(sq1, 1) Then realizado = True
                                End If
                                If realizado Then
                                    ''agregar porcontador
                                    Call AfectarProdctos(elcod, elcod, nwdep.ToUpper, dondebusco)
                                    plpor += 1
                                End If
                            End If
                            Pb1.Value += 1
                            ' Refreshing inside the loop repaints the progress bar, since the loop
                            ' runs on the UI thread.
                            Me.Refresh()
                        Next
                        If plpor > 0 Then
                            MsgBox("¡Importados " & plpor & " " & lbltit.Text & " Satisfactoriamente!", MsgBoxStyle.Information, "Proceso satisfactorio")
                        Else
                            MsgBox("¡No se pudieron procesar las Importaciones de " & lbltit.Text & "!", MsgBoxStyle.Information, "Error al procesar Importación")
                        End If
                        TabControl2.Enabled = True
                        ToolStrip2.Enabled = True
                    End If
                    Pb1.Value = Pb1.Maximum
                    Call CargarAll("", dondebusco)
                End If
            End If
        Catch ex As Exception
            ' On an error the tab control and toolbar are enabled again, so the form is not left
            ' locked.
            TabControl2.Enabled = True
            ToolStrip2.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Reads the whole file into VirtualGrid through file number 1. Quotes are removed, tabs are
    ''' turned into semicolons and each line is split; only the first two pieces are kept. A line
    ''' that throws is skipped silently. The function returns False only when opening or reading the
    ''' file itself fails.
    ''' </summary>
    Private Function AbrirArchivo(nfile As String) As Boolean
        ''Se crea una tabla virtual con el archivo completo
        Call PreparaVirtualGrid(2)
        Try
            ''No hay que hacer conexion porque no se saca de la Data Sino del archivo a cargar
            FileOpen(1, nfile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Dim re1 As Integer = 0
            Pb1.Maximum = 100
            Do While Not EOF(1)
                Try
                    Dim recor As String = Replace(Replace(LineInput(1), "'", ""), """", "")
                    recor = Replace(recor, vbTab, ";")
                    ' The appended ";" makes a line without a separator still give two pieces:
                    ' "15" becomes {"15", ""}, whose empty description the import then rejects.
                    Dim columnas As String() = Split(recor & ";", ";")
                    VirtualGrid.Rows.Add(columnas(0), columnas(1))
                Catch ex As Exception
                End Try
                ' The progress bar cycles from 1 to 98 and back to 0, because the real line count
                ' is unknown while reading.
                If re1 = 98 Then
                    re1 = 0
                    Pb1.Value = 0
                Else
                    re1 += 1
                    Pb1.Value = re1
                End If

            Loop
            Pb1.Value = Pb1.Maximum
            FileClose(1)
            Return True
        Catch ex As Exception
            ''Aqui tal vez de un error por dejar un dato vacio y querer convertirlo
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Starts replace mode after a confirmation and HrespA being true after Seguro, and only when
    ''' at least one product is linked. The old code and description are saved in the Tags, then the
    ''' user picks the replacement row in db1, which stays enabled, and confirms with save.
    ''' </summary>
    Private Sub Tlreplace_Click(sender As Object, e As EventArgs) Handles tlreplace.Click
        If tlsave.Enabled Then Exit Sub
        If Val(txtcode.Text) = 0 Then Exit Sub
        Dim conscent As Short = 0
        conscent = MsgBox("¿Desea Reemplazar " & lbltit.Text & " (" & txtdescribe.Text & ") en todos los productos vinculados?", vbQuestion + vbYesNo, "Reemplazar " & lbltit.Text)
        If conscent = vbNo Then Exit Sub
        Seguro(113, "Reemplazar " & lbltit.Text & " (" & txtdescribe.Text & ")")
        If Not HrespA Then Exit Sub
        ''Verificar que tenga productos vinculados, si tiene prceder a escojer el departamento o sub departamento deseado
        ''en el modo de busqueda para reemplazar
        Dim sqlasosociado As Integer = VerificarIntegridadDepart(Val(txtcode.Text), dondebusco)
        If sqlasosociado = 0 Then
            MsgBox("¡No existe ningún producto vinculado a este " & lbltit.Text & "!", MsgBoxStyle.Exclamation, "Sin registros vinculados")
            Exit Sub
        End If
        ''dejar los datos para pasarlos y cambiar la accion a remplazar
        MsgBox("Seleccione el " & lbltit.Text & " con el que desea Reemplazar el " & lbltit.Text & " actual", MsgBoxStyle.Information, "Seleccion del reemplazo para " & txtdescribe.Text)
        txtcode.Tag = txtcode.Text ''numero de codigo a remplazar
        txtdescribe.Tag = txtdescribe.Text ''descripcion
        actionto = 2
        tlnew.Enabled = False
        tlsave.Enabled = True
        tlcancel.Enabled = True
        ToolStrip2.Enabled = False
        txtsearch.Text = ""
        tledit.Enabled = False
        tlkill.Enabled = False
        tlreplace.Enabled = False
        ' The edit boxes end up read-only, so the replacement can only come from a grid pick;
        ' search stays usable to find that row.
        Call lockpanel(False)
        txtcode.ReadOnly = True
        txtdescribe.ReadOnly = True
        dbproducts.Enabled = False
        TableLayoutPanel6.RowStyles(0).Height = 94
        txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Sends code 0 and an empty description to the caller through SerieOpcionesBUsqueda, which
    ''' clears the caller's link. The button is enabled only in picker mode.
    ''' </summary>
    Private Sub Tlborrarvicnulo_Click(sender As Object, e As EventArgs) Handles tlborrarvicnulo.Click
        If tlsave.Enabled Then Exit Sub
        txtcode.Text = 0
        txtdescribe.Text = ""
        Call SerieOpcionesBUsqueda()
    End Sub

    ''' <summary>
    ''' Runs only on a loaded, unfiltered list with no save pending. Branches (SucurYes equal to 1)
    ''' are normalized through EntornoSucursalPrepara with action 11 and the kind title. Companies
    ''' (FilialEYes equal to 1) are normalized by filling the labels of EmpresasFilialesMain and
    ''' showing it modally.
    ''' </summary>
    Private Sub mnuNormalizar_Click(sender As Object, e As EventArgs) Handles mnuNormalizar.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If tlsave.Enabled Then Exit Sub
        If txtsearch.Text <> "" Then Exit Sub
        Dim result As Short
        If SucurYes = 1 Then
            result = MsgBox("¿Desea Normalizar (Igualar) los datos de " & Me.lbltit.Text & " en las sucursales vinculadas?", MsgBoxStyle.Question + vbYesNo, "Normalizar Datos en Sucursales")
            If result = vbYes Then Call EntornoSucursalPrepara(11, Me.lbltit.Text, "", 0, False)
        End If
        If FilialEYes = 1 Then
            result = MsgBox("¿Desea Normalizar (Igualar) los datos de " & Me.lbltit.Text & " en las filiales vinculadas?", MsgBoxStyle.Question + vbYesNo, "Normalizar Datos en Filiales")
            If result = vbYes Then
                EmpresasFilialesMain.LblParametros.Text = Me.lbltit.Text
                EmpresasFilialesMain.LblSentencias1.Text = ""
                EmpresasFilialesMain.LblSentencias2.Text = ""
                EmpresasFilialesMain.lblcambioprocess.Text = "Normalizar Caracteristicas Producto"
                EmpresasFilialesMain.ShowDialog()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes every row currently listed in db1, so an active search filter limits the delete to
    ''' the matching rows. cuentam counts the deletes that succeeded.
    ''' </summary>
    Private Sub EliminarTodosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarTodosToolStripMenuItem.Click
        If tlsave.Enabled Then Exit Sub
        If db1.RowCount = 0 Then Exit Sub
        Dim conscent As Short = 0
        conscent = MsgBox("¿Desea Eliminar todos los " & lbltit.Text & " en el Listado?", vbQuestion + vbYesNo, "Eliminar " & lbltit.Text)
        If conscent = vbNo Then Exit Sub
        Dim i As Integer
        Dim sqlasosociado As Integer
        Dim extimporta As Boolean = False
        Dim yaparto As Boolean = False
        Dim cuentam As Integer = 0

        ' db1 is not reloaded inside the loop, so the row indices stay valid until the final
        ' CargarAll.
        For i = 0 To db1.RowCount - 1
            Dim id2del = db1.Item(0, i).Value
            sqlasosociado = VerificarIntegridadDepart(Val(id2del), dondebusco)


            extimporta = False
            ' Only the first linked row triggers the warning, the confirmation and the Seguro
            ' check; yaparto then lets later linked rows be deleted without asking. Refusing at
            ' that prompt exits with the earlier rows already deleted and the grid not reloaded.
            If sqlasosociado > 0 And Not yaparto Then ''Advertencia de que existen productos vinculados que posteriormente se pueden vincular al clicar en ok
                MsgBox("¡" & "Existen " & sqlasosociado & " Productos Vinculados al " & lbltit.Text & ", No puede Eliminar mientras este vinculado a Productos!", MsgBoxStyle.Exclamation, "No deberia eliminar mientras existan vinculos")
                conscent = MsgBox("¿Desea Eliminar este " & lbltit.Text & " (" & db1.Item(1, i).Value & ") a pesar de la Advertencia?", vbQuestion + vbYesNo, "Eliminar " & lbltit.Text)
                If conscent = vbNo Then Exit Sub
                Seguro(113, "Eliminar Listado general de " & lbltit.Text) ''Mostrar nombre de depar
                If Not HrespA Then Exit Sub
                extimporta = True
                yaparto = True
            End If
            ' extimporta is reset for each row and set again whenever that row has links, so every
            ' deleted row with links gets its products unlinked.
            If sqlasosociado > 0 Then extimporta = True
            Dim esq As String
            esq = "delete from mlinea where lcodigo =" & Val(id2del) & " and ltipolinea=" & dondebusco & ";"
            If CrearVarios(esq, 0) Then
                cuentam += 1
                ''Eliminar linea en los productos
                If extimporta Then
                    AfectarProdctos(Val(id2del), 0, "", dondebusco)
                End If
            End If
        Next
        ' The reset after the loop matches the one after a single delete and reloads the
        ' unfiltered list.
        MsgBox(lbltit.Text & " Eliminados " & cuentam & " Registros Satisfactoriamente", MsgBoxStyle.Information, "Registros Eliminados: " & cuentam)
        ''Resetear
        actionto = 0
        tlnew.Enabled = True
        tlsave.Enabled = False
        tlcancel.Enabled = False
        txtsearch.Enabled = True
        txtsearch.Text = ""
        ToolStrip2.Enabled = True
        tledit.Enabled = False
        tlkill.Enabled = False
        Call lockpanel(True)
        txtcode.Text = ""
        txtdescribe.Text = ""
        db1.Enabled = True
        dbproducts.Enabled = True
        TableLayoutPanel6.RowStyles(0).Height = 42
        Call CargarAll("", dondebusco)
        db1.Focus()
    End Sub
End Class
