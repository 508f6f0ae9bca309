' Maintains associated codes for a main product. These are rows in the pseudoprod table that link
' an alternate code (pcodeasoc) to a main code (pcodemain), with an extra description, a quantity
' per code and one of four price levels. A caller sets the main code and an action mode through
' PrepareEntornoDatos, which lists the associated codes in the grid. In mode 0, picking a row
' loads it into the edit tab; in mode 1, row cells are copied into the compraspro form. On the
' edit tab a typed code is loaded if it exists, refused if it is already a main product, or
' offered for creation, and the toolbar buttons then create, update or delete it. Every query
' method replaces the shared MyData table and reuses MyCommand, MyAdapter and the CoN connection,
' closing it on both success and error.
Imports MySql.Data.MySqlClient

Public Class PseudoInvent
    ''' <summary>
    ''' Grid row index last recorded by a click or key release; Laccion1 reads its cells from this
    ''' row.
    ''' </summary>
    Dim SlRow As Integer
    ''' <summary>
    ''' Save mode switch: False makes TlSave create a new associated code, True makes it update the
    ''' loaded one; TlEdit sets it True and both save and cancel reset it to False.
    ''' </summary>
    Dim NuevoONo As Boolean
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub PseudoInvent_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub PseudoInvent_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label113.BackColor = MyColorDordaBex

        ' Clears the edit fields, then fills the price combo with the four labels that
        ' PriceLocalHereSTR produces and PriceLocalHereINT parses back into levels 1 to 4.
        CleanCtrls()
        CmbPriceLink.Items.Clear()
        CmbPriceLink.Items.Add("Precio 1")
        CmbPriceLink.Items.Add("Precio 2")
        CmbPriceLink.Items.Add("Precio 3")
        CmbPriceLink.Items.Add("Precio 4")
        CmbPriceLink.Text = "Precio 1"

    End Sub
    ''' <summary>
    ''' Rebuilds the grid for one main code, recreating the columns on every call before adding each
    ''' matching pseudoprod row. If the connection fails, the grid is left with headers only. An
    ''' error during the fill is swallowed after closing the connection, and whatever rows were
    ''' already added are kept.
    ''' </summary>
    Private Sub ListarPseudoCod(ByVal Bfind As String)
        Dim I As Integer
        Db1.Rows.Clear()
        Db1.Columns.Clear()
        Db1.Columns.Add(0, "Código Asociado")
        Db1.Columns.Add(1, "Código Principal")
        Db1.Columns.Add(2, "Descripcion complementaria")
        Db1.Columns.Add(3, "Cantidades x Código")
        Db1.Columns.Add(4, "Precio Vinculado")
        Db1.Columns(0).Width = 130
        Db1.Columns(1).Width = 130
        Db1.Columns(2).Width = 200
        Db1.Columns(3).Width = 130
        Db1.Columns(4).Width = 130
        Db1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pseudoprod where pcodemain='" & MySqlHelper.EscapeString(Bfind) & "'"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Db1.Rows.Clear()
            For I = 0 To MyData.Rows.Count - 1
                ' The quantity is formatted by My_Formati with DecTot, and the stored price level
                ' is shown as its label, so priceunit 2 appears as "Precio 2".
                Db1.Rows.Add(New Object() {MyData.Rows(I).Item("pcodeasoc").ToString, MyData.Rows(I).Item("pcodemain").ToString, MyData.Rows(I).Item("pdescribeextra").ToString, My_Formati(CDbl(MyData.Rows(I).Item("pqtyby").ToString), DecTot, 1), PriceLocalHereSTR(Val(MyData.Rows(I).Item("priceunit").ToString))})
            Next
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try

    End Sub
    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Db1.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        SlRow = Db1.CurrentRow.Index

    End Sub
    ''' <summary>
    ''' Double-click and Enter both run the action chosen by the current mode.
    ''' </summary>
    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Db1.DoubleClick
        If Db1.Rows.Count = 0 Then Exit Sub
        Laccion1()

    End Sub

    Private Sub db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Db1.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        If Db1.Rows.Count = 0 Then Exit Sub
        Laccion1()
    End Sub

    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Db1.KeyUp
        If Db1.Rows.Count = 0 Then Exit Sub
        SlRow = Db1.CurrentRow.Index

    End Sub
    ''' <summary>
    ''' Acts on the row in SlRow according to the mode that PrepareEntornoDatos stored in Lblaccion.
    ''' Mode 0 looks up the code in column 0 and switches to the edit tab only if the lookup finds
    ''' it. Mode 1 copies row cells into the compraspro form's fields.
    ''' </summary>
    Private Sub Laccion1()
        If Lblaccion.Text = 0 Then
            If FindPseudoCod(Db1.Item(0, SlRow).Value) = True Then
                TabControl1.SelectTab(1)
            End If

        ElseIf Lblaccion.Text = 1 Then
            'Accion especial 
            compraspro.txtprov.Text = Db1.Item(1, SlRow).Value
            compraspro.txtrifprov.Text = Db1.Item(2, SlRow).Value
            compraspro.txtidprov.Text = Db1.Item(0, SlRow).Value
            compraspro.txtdir.Text = Db1.Item(4, SlRow).Value
            compraspro.txttelef.Text = Db1.Item(3, SlRow).Value
            compraspro.txtmail.Text = Db1.Item(6, SlRow).Value
        End If

    End Sub
    ''' <summary>
    ''' An existing associated code is simply loaded. Otherwise Edit and Delete are disabled, a code
    ''' that is already a main product is refused, and for an unknown code the user is asked whether
    ''' to create it. On yes, the fields are cleared, the code goes into LblCodeAsoc and the form
    ''' enters edit mode with NuevoONo still False, so the next save creates a record.
    ''' </summary>
    Private Sub BuscarAqui(ByVal NoCodel As String)
        Dim jq As Short
        Dim KL As Boolean
        Dim XCh As Integer

        ' Any invalid-character count above zero aborts before the database is touched.
        XCh = FindInvalidCharacters(Txtsearch.Text)
        If XCh > 0 Then
            MsgBox("No estan Permitidos los Siguientes Caracteres especiales /\*""¿?:<>|", vbExclamation + vbOKOnly + vbDefaultButton1, "Código Incorrecto")
            Txtsearch.Focus()
            Exit Sub
        End If
        KL = FindPseudoCod(NoCodel)
        If KL = True Then Exit Sub
        TlEdit.Enabled = False
        TlKill.Enabled = False
        If FindProductMain(NoCodel) = True Then
            MsgBox("¡El Código " & NoCodel & " Ya existe, y es un producto principal, No puede ser usado como Código asociado!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Código principal ya existente")
            Exit Sub
        End If


        MsgBox("¡El Código Asociado " & NoCodel & " No existe!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Código para asociar No existente")
        jq = MsgBox("¿Desea crear este código y asociarlo con el principal?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Crear nuevo código asociado")
        If jq = vbNo Then Exit Sub
        CleanCtrls()
        LblCodeAsoc.Text = NoCodel
        LockCtrls(False)

        Tlcancel.Enabled = True
        TlSave.Enabled = True
        txtextras.Focus()


    End Sub
    ''' <summary>
    ''' Returns True when the code exists in productos. Single quotes are stripped before escaping.
    ''' An empty code or a failed connection returns the default False without querying, and a query
    ''' error also yields False.
    ''' </summary>
    Friend Function FindProductMain(ByVal Bfind As String) As Boolean
        If Bfind = "" Then Exit Function
        Bfind = Replace(Bfind, "'", "")
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode FROM productos where pcode='" & MySqlHelper.EscapeString(Bfind) & "' "
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            FindProductMain = False
            If MyData.Rows.Count > 0 Then FindProductMain = True
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            FindProductMain = False
        End Try
    End Function
    Private Sub CleanCtrls()
        txtextras.Clear()
        TxCant.Clear()
        CmbPriceLink.Text = "Precio 1"
        LblCodeAsoc.Text = ""

    End Sub
    ''' <summary>
    ''' True locks the description and quantity for browsing while enabling the search box and grid;
    ''' False does the opposite for editing.
    ''' </summary>
    Private Sub LockCtrls(ByVal Truep As Boolean)
        txtextras.ReadOnly = Truep
        TxCant.ReadOnly = Truep
        Txtsearch.Enabled = Truep
        Db1.Enabled = Truep
        ' Flips the flag so the price combo gets the opposite state to the other controls, making
        ' it editable only in edit mode.
        If Truep = True Then Truep = False Else Truep = True
        CmbPriceLink.Enabled = Truep
    End Sub

    ''' <summary>
    ''' Loads one associated code into the edit fields and returns whether it was found. The fields
    ''' are cleared before the result is checked, so a miss leaves them empty, and a hit also
    ''' enables Edit and Delete. Empty input or a failed connection returns False without changing
    ''' the fields.
    ''' </summary>
    Public Function FindPseudoCod(ByVal Bfind As String) As Boolean
        Dim CC As Boolean
        If Bfind = "" Then Exit Function
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Function
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from pseudoprod where pcodeasoc='" & MySqlHelper.EscapeString(Bfind) & "'"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            CC = False
            CleanCtrls()
            If MyData.Rows.Count > 0 Then
                LblCodeAsoc.Text = MyData.Rows(0).Item("pcodeasoc").ToString
                txtextras.Text = MyData.Rows(0).Item("pdescribeextra").ToString
                TxCant.Text = CDbl(MyData.Rows(0).Item("pqtyby").ToString)
                CmbPriceLink.Text = PriceLocalHereSTR(Val(MyData.Rows(0).Item("priceunit").ToString))
                TlEdit.Enabled = True
                TlKill.Enabled = True
                CC = True
            Else
            End If
            CN_Close(CoN)
            FindPseudoCod = CC
        Catch ex As Exception
            CN_Close(CoN)
            FindPseudoCod = False
        End Try
    End Function
    ''' <summary>
    ''' Anything other than levels 1 to 4, such as 0 or 7, falls back to "Precio 1".
    ''' </summary>
    Private Function PriceLocalHereSTR(ByVal nPricehere As Short) As String
        If nPricehere = 1 Then Return "Precio 1"
        If nPricehere = 2 Then Return "Precio 2"
        If nPricehere = 3 Then Return "Precio 3"
        If nPricehere = 4 Then Return "Precio 4"
        Return "Precio 1"
    End Function

    ''' <summary>
    ''' Parses a label by its last character: "Precio 3" gives Val 3 and returns 3. Text that is
    ''' empty or ends in a non-digit gives Val 0 and falls back to 1.
    ''' </summary>
    Private Function PriceLocalHereINT(ByVal nPricehere As String) As Short
        Dim jj As Short = 1, Kd As String
        Kd = CStr(Val(Strings.Right(nPricehere, 1)))
        If CDbl(Kd) > 0 Then Return CShort(Kd)
        Return 1

    End Function
    ''' <summary>
    ''' Called before the form is used. It stores the main code and description in labels, lists the
    ''' associated codes when the code is non-empty, and records the action mode. Mode 1 disables
    ''' the toolbar and the edit tab, so the form only serves to pick a row.
    ''' </summary>
    Friend Sub PrepareEntornoDatos(ByVal Nocodel As String, ByVal Ndescribe As String, ByVal Naccion As Short)
        LblMaincode1.Text = Nocodel
        LbñDescriMain.Text = Ndescribe
        If Nocodel <> "" Then ListarPseudoCod(Nocodel)
        'Define la accion a realizar por esta ventana
        Lblaccion.Text = Naccion
        If Naccion = 1 Then
            'Modo Seleccionar un codigo para la compra
            ToolStrip1.Enabled = False
            TabPage2.Enabled = False
        End If
    End Sub
    Private Sub Txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtsearch.KeyPress
        ' Searching is ignored while a create or edit is pending, so the code in LblCodeAsoc
        ' cannot be swapped mid-edit.
        If TlSave.Enabled = True Then Exit Sub
        If e.KeyChar = Chr(13) Then
            BuscarAqui(Trim(Txtsearch.Text))
        End If
    End Sub

    Private Sub TxCant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxCant.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            ' Either decimal key is passed through Cambiadecimales first. After that, only digits,
            ' backspace, the two separators and Enter survive; any other key becomes Chr(0), so
            ' the box ignores it.
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, ".", ",", vbCr
            Case Else
                e.KeyChar = Chr(0)
        End Select
        ' Enter walks focus from description to quantity to the price combo and then to the
        ' toolbar.
        If e.KeyChar = Chr(13) Then CmbPriceLink.Focus()

    End Sub

    Private Sub Txtextras_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtextras.KeyPress
        If e.KeyChar = Chr(13) Then TxCant.Focus()
    End Sub

    Private Sub CmbPriceLink_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbPriceLink.KeyPress
        If e.KeyChar = Chr(13) Then ToolStrip1.Focus()
    End Sub

    Private Sub TabPage2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage2.Enter
        Txtsearch.Focus()
    End Sub

    ''' <summary>
    ''' Validates the fields, then creates or updates according to NuevoONo. The description must be
    ''' non-empty and the quantity numeric and non-zero; a negative quantity passes the checks.
    ''' </summary>
    Private Sub TlSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlSave.Click
        Dim lb As String
        If txtextras.Text = "" Then
            MsgBox("¡Debe definir una descripción adicional!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Falta la descripción extra")
            Exit Sub
        End If

        If Not IsNumeric(TxCant.Text) Then
            MsgBox("¡Debe definir una Cantidad para este código!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Falta la cantidad")
            Exit Sub
        End If
        If CDbl(TxCant.Text) = 0 Then
            MsgBox("¡Debe definir una Cantidad lógica para este producto!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Cantidad incorrecta")
            Exit Sub
        End If
        'EDITAR O CREAR
        If NuevoONo = False Then
            'Crear
            If CrearPseudoCodigoNuevo(0, LblCodeAsoc.Text.ToUpper, LblMaincode1.Text, txtextras.Text, CDbl(TxCant.Text), PriceLocalHereINT(CmbPriceLink.Text), 0) = 1 Then
                'Cual sucursal
                If SucurYes = 1 Then
                    ' Creation counts as successful when CrearPseudoCodigoNuevo returns 1. With
                    ' linked branches enabled (SucurYes = 1), the user may push the new code to
                    ' them via action 9, passing only the upper-cased code.
                    Dim aw As Short = MsgBox("¿Desea crear este código en las sucursales vinculadas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Crear Código en Sucursales")
                    If aw = vbYes Then
                        Call EntornoSucursalPrepara(9, LblCodeAsoc.Text.ToUpper, "", 0, False)
                    End If
                End If
                MsgBox("Nuevo Código asociado al Producto (" & LblMaincode1.Text & ") Creado Satisfactoriamente", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Código " & LblCodeAsoc.Text & " Creado")
            Else
                MsgBox("Error al Crear el código asociado", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Error al crear")
                Exit Sub
            End If
        Else

            ' Single quotes are removed and the description is cut to 30 characters before
            ' escaping. The quantity is formatted by PrepararMontosDBLparaDB, the combo label is
            ' turned back into a level, and the row is matched on the upper-cased associated code.
            lb = "UPDATE pseudoprod SET pdescribeextra='" & MySqlHelper.EscapeString(Strings.Left(Replace(txtextras.Text, "'", ""), 30)) & "',pqtyby=" & PrepararMontosDBLparaDB(CDbl(TxCant.Text)) & ",priceunit=" & PriceLocalHereINT(CmbPriceLink.Text) & ",pmore=0 WHERE pcodeasoc='" & MySqlHelper.EscapeString(LblCodeAsoc.Text.ToUpper) & "'"
            If CrearVarios(lb, 0) = True Then
                MsgBox("Código (" & LblCodeAsoc.Text & ") Modificado Satisfactoriamente", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "Código Guardado")
                If SucurYes = 1 Then
                    Dim aw As Short = MsgBox("¿Desea Modificar este código asociado en las sucursales vinculadas?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modificar código en Sucursales")
                    If aw = vbYes Then
                        ' For an update, the same SQL text is handed to the branch routine with
                        ' action 10.
                        Call EntornoSucursalPrepara(10, LblCodeAsoc.Text.ToUpper, lb, 0, False)
                    End If
                End If
            Else
                MsgBox("Error al almacenar el código asociado", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Error al Editar")
                Exit Sub
            End If
        End If
        ' Returns to browse mode and disables all edit buttons first. The FindPseudoCod reload
        ' below then re-enables Edit and Delete if the saved code is found, and the list is
        ' rebuilt so the grid shows the change.
        LockCtrls(True)
        Tlcancel.Enabled = False
        TlSave.Enabled = False
        TlEdit.Enabled = False
        TlKill.Enabled = False

        Txtsearch.Text = ""
        FindPseudoCod(LblCodeAsoc.Text)
        ListarPseudoCod(LblMaincode1.Text)
        NuevoONo = False


    End Sub

    ''' <summary>
    ''' Leaves edit mode without saving; the fields keep whatever was typed until the next lookup
    ''' clears them.
    ''' </summary>
    Private Sub Tlcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tlcancel.Click
        LockCtrls(True)
        Tlcancel.Enabled = False
        TlSave.Enabled = False
        TlEdit.Enabled = False
        TlKill.Enabled = False

        Txtsearch.Text = ""
        NuevoONo = False
    End Sub

    ''' <summary>
    ''' Only acts once a code has been loaded; switches to update mode and unlocks the fields.
    ''' </summary>
    Private Sub TlEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlEdit.Click
        If LblCodeAsoc.Text = "" Then Exit Sub
        TlKill.Enabled = False
        TlEdit.Enabled = False
        TlSave.Enabled = True
        Tlcancel.Enabled = True
        NuevoONo = True
        LockCtrls(False)
        txtextras.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the loaded associated code after two gates: the user's confirmation, and Seguro,
    ''' which must set the shared HrespA flag to True. The flag is reset first so an earlier True
    ''' cannot carry over.
    ''' </summary>
    Private Sub TlKill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlKill.Click
        If LblCodeAsoc.Text = "" Then Exit Sub
        Dim aa As Short
        aa = MsgBox("¿Desea Eliminar este código asociado al producto " & LblMaincode1.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar código asociado")
        If aa = vbNo Then Exit Sub
        HrespA = False
        Call Seguro(9, "Eliminar código asociado; " & LblCodeAsoc.Text & " - asoc. " & LblMaincode1.Text)
        If HrespA = False Then Exit Sub
        TlKill.Enabled = False
        TlEdit.Enabled = False
        ' On success the fields are cleared, the list tab is shown and the grid is rebuilt for the
        ' same main code. On failure, Edit and Delete stay disabled.
        If CrearVarios("DELETE FROM pseudoprod where pcodeasoc='" & MySqlHelper.EscapeString(LblCodeAsoc.Text.ToUpper) & "'", 0) = True Then
            MsgBox("Código asociado " & LblMaincode1.Text & " Eliminado satosfactpriamente", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Proceso satisfactorio")
            CleanCtrls()
            TabControl1.SelectTab(0)
            ListarPseudoCod(LblMaincode1.Text)
        End If

    End Sub

    Private Sub TlHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlHelp.Click
        Showhelp1("pseudocod", "")
    End Sub

    Private Sub PseudoInvent_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Focus goes to the grid so Enter or the arrow keys act on the list straight away.
        Db1.Focus()
    End Sub
End Class
