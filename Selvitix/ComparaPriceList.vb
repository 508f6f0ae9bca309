' Compares supplier price lists with each other and, optionally, with the current inventory in one
' grid. A saved format profile (dbplant, stored in ncomPsiz.inf) says which cells hold the
' supplier name, description, cost and code. A CSV or TXT file is read raw into dbprevio, filtered
' through the profile into dbreconize, and then merged into dbmain, where each list fills a block
' of six columns and items are matched by description. dbmain is written to ntempdatlist.dat after
' each merge and reloaded on Load. A final pass converts every block's cost to one currency and
' marks the cheapest with "OK". Every file routine here uses file number 1, so they must run one
' at a time.
Imports MySql.Data.MySqlClient
Public Class ComparaPriceList
    ''' <summary>
    ''' Edit-mode flag read by Tlsatrtcompare's sibling Tlsavelist_Click: False makes a save append
    ''' a new profile, True makes it overwrite the profile with the same name. Only the edit button
    ''' sets it; cancel and a finished save clear it.
    ''' </summary>
    Dim Siotronuevo As Boolean

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        ' Close is followed by Dispose so the form's grids and controls are released at once.
        ' ToolStripButton2 reaches this code through PerformClick.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' A profile has to be chosen first, because AbrirArchivo finishes by calling
        ' Revisarformatos with this name, and an empty name lets no rows into dbreconize.
        If tllistperfilMain.Text = "" Then
            MessageBox.Show("¡Debe definir el formato de la lista de precios antes de abrirla", "Falta seleccionar el formato de la lista", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim openFile As New OpenFileDialog
        openFile.Title = "Abrir Lista de Precios a Comparar"
        openFile.Filter = "CSV (Archivo CSV) |*.csv|Archivos de texto delimitado por tabulaciones .TXT |*.txt"
        ' The labels are reset before the dialog opens, so a cancelled dialog or a failed read
        ' leaves the "no file" state. The compare button is enabled only after AbrirArchivo
        ' returns True.
        lblsifileque.Text = "Sin archivo seleccionado"
        lblproveefull.Text = "Sin definir Proveedor"
        Try
            If openFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If AbrirArchivo(openFile.FileName) Then
                    lblsifileque.Text = "Archivo seleccionado"
                    tlsatrtcompare.Enabled = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reads every line of the chosen file into dbprevio as split fields, then runs Revisarformatos
    ''' to fill dbreconize. It returns False only when opening or reading throws, and it closes file
    ''' 1 on both paths. The compare button stays disabled until the caller enables it again.
    ''' </summary>
    Private Function AbrirArchivo(nfile As String) As Boolean
        Dim Temporal As New Text.StringBuilder
        dbprevio.Rows.Clear()
        tlsatrtcompare.Enabled = False
        Dim eje As Integer
        Try
            FileOpen(1, nfile, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            pbcompare.Maximum = 100
            Dim nuitem As Integer = 0
            Dim deliant As String = ";"
            ' NCrea makes the columns get built once, from the field count of the first line only.
            Dim NCrea As Boolean = False
            ' Semicolon is the default delimiter; only names ending in "txt", in any letter case,
            ' are read as tab-delimited.
            If LCase(Microsoft.VisualBasic.Right(nfile, 3)) = "txt" Then deliant = Chr(9)
            While (Not EOF(1))
                Temporal.Length = 0
                ' Single and double quotes are removed before splitting. A quoted field that
                ' contains the delimiter is therefore split too: the line "A;B";C gives three
                ' fields.
                Temporal.Append(Replace(Replace(LineInput(1), "'", ""), Chr(34), ""))
                Try
                    Dim linea_actual As String() = Microsoft.VisualBasic.Split(Temporal.ToString, deliant)
                    If NCrea = False Then
                        ' UBound is the last index. For example, a first line with 3 fields gives
                        ' 2, which Createcolumnas raises to 5, giving six columns. Any exception
                        ' while splitting or adding a line is caught below, so that line is
                        ' skipped and reading goes on.
                        Createcolumnas(UBound(linea_actual))
                        NCrea = True
                    End If
                    dbprevio.Rows.Add(linea_actual)
                    nuitem += 1
                    ' The number of lines is not known in advance, so the bar counts 1 to 98 and
                    ' then wraps to 0. This keeps it under Maximum 100, and it is set to full
                    ' after the loop.
                    If eje = 98 Then
                        eje = 0
                        pbcompare.Value = 0
                    Else
                        eje += 1
                        pbcompare.Value = eje
                    End If
                Catch ex As Exception
                End Try
            End While
            FileClose(1)
            pbcompare.Value = pbcompare.Maximum
            ' The profile's filter runs right away, so dbreconize is ready when the compare button
            ' turns on. The return value is ignored.
            Revisarformatos(tllistperfilMain.Text)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Uses the values now in the form's numeric fields, which are 1-based, and converts them to
    ''' 0-based grid indexes. nformato is only checked for being empty. Rows before the first
    ''' product row, and rows with an empty description or price, are left out. The currency chosen
    ''' in cmbtipomenda is written on every row that is kept.
    ''' </summary>
    Public Function Revisarformatos(nformato As String) As Boolean
        Dim nprove As String = txtproveename.Text.ToUpper
        ' A field left at 0 becomes -1 and is clamped to 0 below, so an unset setting points at
        ' the first row or column. Example: header row 3 and column 2 read the supplier name from
        ' dbprevio cell (1, 2).
        Dim FILAS As Integer = Val(nuheadfila.Value) - 1
        Dim COLUMNAS As Integer = Val(nuheadcol.Value) - 1
        Dim PRODFROM As Integer = Val(nuprodutstar.Value) - 1
        Dim SERMONE As String = cmbtipomenda.Text
        Dim COLDesc As Integer = Val(nudescribecol.Value) - 1
        Dim COLPrecio As Integer = Val(nucostocol.Value) - 1
        Dim COLCodigo As Integer = Val(Nucodecol.Value) - 1
        If FILAS < 0 Then FILAS = 0
        If COLUMNAS < 0 Then COLUMNAS = 0
        If PRODFROM < 0 Then PRODFROM = 0
        If COLDesc < 0 Then COLDesc = 0
        If COLPrecio < 0 Then COLPrecio = 0
        If COLCodigo < 0 Then COLCodigo = 0
        Dim vaanalizar As Boolean = True
        ' With no profile name, no supplier cell is read and no row is filtered, but no row is
        ' added either. dbreconize stays empty and Tlsatrtcompare_Click refuses to run.
        If nformato = "" Then vaanalizar = False
        dbreconize.Rows.Clear()
        Dim qse As String
        Dim FilaRecon As Integer
        For FilaRecon = 0 To dbprevio.RowCount - 1
            Dim siquedo As Boolean = True
            If vaanalizar Then
                If FILAS = FilaRecon Then
                    qse = dbprevio(COLUMNAS, FILAS).Value
                    ' The supplier name shown here is later used as the key for finding this
                    ' supplier's block in dbmain. If the header row is beyond the last row, the
                    ' label keeps its old text.
                    lblproveefull.Text = qse
                End If
                If FilaRecon < PRODFROM Then siquedo = False
            End If
            ' An empty cell gives Nothing, and VB's string comparison treats Nothing as equal to
            ' "". Empty cells therefore fail the checks below the same way blank text does.
            Dim Codecita As String = dbprevio(COLDesc, FilaRecon).Value
            Dim Preciso As String = dbprevio(COLPrecio, FilaRecon).Value
            Dim CodeCodec As String = dbprevio(COLCodigo, FilaRecon).Value
            If Codecita = "" Then siquedo = False
            If Preciso = "" Then siquedo = False
            If siquedo Then
                If vaanalizar Then dbreconize.Rows.Add(Codecita, Preciso, SERMONE, CodeCodec)
            End If
        Next
    End Function
    ''' <summary>
    ''' Replaces dbprevio's columns with ncosita + 1 columns named "Columna n", never fewer than six
    ''' (0 to 5). This leaves room for the default column settings of a format.
    ''' </summary>
    Public Sub Createcolumnas(ncosita As Integer)
        dbprevio.Columns.Clear()
        Dim ncolsimp As Integer = 5
        If ncolsimp > ncosita Then ncosita = ncolsimp
        Dim iicol As Integer
        For iicol = 0 To ncosita
            dbprevio.Columns.Add(iicol, "Columna " + CStr(iicol + 1))
        Next
    End Sub
    ''' <summary>
    ''' Clears the form's fields, then copies in the first dbplant row whose name equals ntipo
    ''' exactly, including letter case. The dbplant columns are: 0 name, 1 header row, 2 header
    ''' column, 3 first product row, 4 description column, 5 cost column, 6 delivery days, 7 code
    ''' column, 8 unused (saved as 0), 9 supplier and 10 currency. If no row matches, the cleared
    ''' values stay.
    ''' </summary>
    Public Sub LLenarelTipoordenParametro(ntipo As String)
        ClearLaOrdenParametro()
        Dim iplant As Integer
        For iplant = 0 To dbplant.Rows.Count - 1
            If ntipo = dbplant.Item(0, iplant).Value Then
                nuheadfila.Value = dbplant.Item(1, iplant).Value
                nuheadcol.Value = dbplant.Item(2, iplant).Value
                nuprodutstar.Value = dbplant.Item(3, iplant).Value
                nudescribecol.Value = dbplant.Item(4, iplant).Value
                nucostocol.Value = dbplant.Item(5, iplant).Value
                nudaydespacho.Value = dbplant.Item(6, iplant).Value
                Nucodecol.Value = dbplant.Item(7, iplant).Value
                txtproveename.Text = dbplant.Item(9, iplant).Value
                cmbtipomenda.Text = dbplant.Item(10, iplant).Value
                Exit For
            End If
        Next
    End Sub
    Public Sub ClearLaOrdenParametro()
        nuheadfila.Value = 0
        nuheadcol.Value = 0
        nuprodutstar.Value = 0
        nudescribecol.Value = 0
        nucostocol.Value = 0
        Nucodecol.Value = 0
        nudaydespacho.Value = 0
        txtproveename.Text = ""
        ' The default currency is Mone's text, which Load also puts first in cmbtipomenda.
        cmbtipomenda.Text = Mone.ToString
    End Sub
    ''' <summary>
    ''' Rewrites the whole profile file from dbplant, one line per row: a "*" and then each cell
    ''' followed by "^". AbrirPlantillaX reads this format back. Errors are reported through
    ''' Errores_locales, and the function returns False.
    ''' </summary>
    Private Function GuardarPlantillaX() As Boolean
        Dim Rutaficherosx As String = RutaMain.ToString + EmpFolder + "PrCompTr\"
        If Not My.Computer.FileSystem.DirectoryExists(Rutaficherosx) Then
            My.Computer.FileSystem.CreateDirectory(Rutaficherosx)
        End If
        Dim Filename As String = Rutaficherosx + "ncomPsiz.inf"
        Try
            FileOpen(1, Filename, OpenMode.Output)
            Dim iplant As Integer
            For iplant = 0 To dbplant.Rows.Count - 1
                Dim tempx As String = ""
                Dim japlant As Integer
                For japlant = 0 To dbplant.ColumnCount - 1
                    ' Concatenating Nothing with & gives "", so an empty cell is stored as an
                    ' empty field. A "^" typed inside a value would move the fields after it when
                    ' the file is read back.
                    tempx &= (dbplant.Item(japlant, iplant).Value & "^")
                Next
                PrintLine(1, "*" + tempx)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Guardando configuración de listados")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds dbplant with eleven columns and fills both profile combos from the file. Lines that
    ''' do not start with "*", or whose name field is empty, are ignored. If the file is missing,
    ''' the grid and combos stay empty and the function returns False.
    ''' </summary>
    Private Function AbrirPlantillaX() As Boolean
        Dim Rutaficherosx As String = RutaMain.ToString + EmpFolder + "PrCompTr\"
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
        tllistperfilMain.Items.Clear()
        tllistperfil.Items.Clear()
        If Not My.Computer.FileSystem.DirectoryExists(Rutaficherosx) Then
            My.Computer.FileSystem.CreateDirectory(Rutaficherosx)
        End If
        Dim Filename As String = Rutaficherosx + "ncomPsiz.inf"
        If (Not My.Computer.FileSystem.FileExists(Filename)) Then Return False
        Try
            FileOpen(1, Filename, OpenMode.Input)
            While (Not EOF(1))
                Dim str_actual As String = LineInput(1)
                If Microsoft.VisualBasic.Left(str_actual, 1) = "*" Then
                    ' Mid from position 2 drops the "*". The ten extra "^" make sure indexes 0 to
                    ' 10 exist even for a short line: "*P^1^" still splits into at least eleven
                    ' fields, and the missing ones are empty.
                    Dim Cosita As String() = Split(Mid(str_actual & "^^^^^^^^^^", 2), "^")
                    If Cosita(0) <> "" Then
                        tllistperfilMain.Items.Add(Cosita(0))
                        tllistperfil.Items.Add(Cosita(0))
                        dbplant.Rows.Add(Cosita(0), Cosita(1), Cosita(2), Cosita(3), Cosita(4), Cosita(5), Cosita(6), Cosita(7), Cosita(8), Cosita(9), Cosita(10))
                    End If
                End If
            End While
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Private Sub ToolStripComboBox2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tllistperfil.SelectedIndexChanged
        ' Only a selection made by the user loads a profile. Changes made in code, such as
        ' clearing the items in AbrirPlantillaX or setting Text from the main combo, are ignored
        ' here.
        If tllistperfil.Focused = False Then Exit Sub
        LLenarelTipoordenParametro(tllistperfil.Text)
        tleditlist.Enabled = False
        If tllistperfil.Text <> "" Then tleditlist.Enabled = True
    End Sub

    Private Sub ToolStripComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tllistperfilMain.SelectedIndexChanged
        If tllistperfilMain.Focused = False Then Exit Sub
        LLenarelTipoordenParametro(tllistperfilMain.Text)
        ' Keeps the edit combo on the same profile as the one used for reading files, so the edit
        ' button works on the format just loaded.
        tllistperfil.Text = tllistperfilMain.Text
    End Sub

    ''' <summary>
    ''' Order matters here: profiles load first, dbreconize and dbmain get their columns, and the
    ''' currency list is filled. Only then is dbmain reloaded from a saved file, which replaces its
    ''' columns through CreateNuevascolumnas.
    ''' </summary>
    Private Sub ComparaPriceList_Load(sender As Object, e As EventArgs) Handles Me.Load
        AbrirPlantillaX()
        tleditlist.Enabled = False
        dbreconize.Columns.Clear()
        dbreconize.Columns.Add(0, "Descripción - Concepto")
        dbreconize.Columns.Add(1, "Costo")
        dbreconize.Columns.Add(2, "Moneda")
        dbreconize.Columns.Add(3, "Código")
        dbreconize.Columns(0).Width = 250
        PrepararMainColumnas()
        cmbtipomenda.Items.Clear()
        cmbtipomenda.Items.Add(Mone.ToString)
        ' Monex1 and Monex2 are offered only when they hold text, so the combo has one to three
        ' currencies.
        If Monex1.ToString <> "" Then
            cmbtipomenda.Items.Add(Monex1.ToString)
        End If
        If Monex2.ToString <> "" Then
            cmbtipomenda.Items.Add(Monex2.ToString)
        End If
        cmbtipomenda.Text = Mone.ToString
        ' A caller that sets Tag to "fc1" before showing the form gets the analysis-results file
        ' instead of the saved working list.
        If Me.Tag = "fc1" Then
            AbrirFromResultAnalisis()
        Else
            AbrirTemplist()
        End If
    End Sub

    Private Sub Tlnewlist_Click(sender As Object, e As EventArgs) Handles tlnewlist.Click
        ' A new profile starts from cleared fields. Siotronuevo stays False, so the save appends a
        ' row and checks for duplicate names.
        lockParamlist(True)
        ClearLaOrdenParametro()
        tlsavelist.Enabled = True
        tlcancellist.Enabled = True
        tlnewlist.Enabled = False
        tleditlist.Enabled = False
    End Sub
    ''' <summary>
    ''' True enables the three parameter groups for editing, and False locks them.
    ''' </summary>
    Public Sub lockParamlist(falsep As Boolean)
        GroupBox1.Enabled = falsep
        GroupBox2.Enabled = falsep
        GroupBox3.Enabled = falsep
    End Sub
    Private Sub Tleditlist_Click(sender As Object, e As EventArgs) Handles tleditlist.Click
        lockParamlist(True)
        tlsavelist.Enabled = True
        tlcancellist.Enabled = True
        tlnewlist.Enabled = False
        tleditlist.Enabled = False
        ' The profile combo is locked while editing, so the name used at save time picks the same
        ' row that was loaded.
        tllistperfil.Enabled = False
        Siotronuevo = True
    End Sub
    Private Sub Tlcancellist_Click(sender As Object, e As EventArgs) Handles tlcancellist.Click
        lockParamlist(False)
        tlsavelist.Enabled = False
        tlcancellist.Enabled = False
        tlnewlist.Enabled = True
        tleditlist.Enabled = True
        Siotronuevo = False
        tllistperfil.Enabled = True
    End Sub

    ''' <summary>
    ''' Needs a profile name and a supplier name. In new mode, a name that matches an existing one
    ''' in any letter case is rejected and the row is appended. In edit mode, the first
    ''' case-insensitive match is overwritten. The file is then rewritten, the fields are reloaded
    ''' and the profile lists are read back from disk.
    ''' </summary>
    Private Sub Tlsavelist_Click(sender As Object, e As EventArgs) Handles tlsavelist.Click
        If tllistperfil.Text = "" Then
            MessageBox.Show("¡No hay valores en el nombre del perfil!", "Formato incorrecto", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If txtproveename.Text = "" Then
            MessageBox.Show("¡Debe definir el nombre del Proveedor", "Sin nombre de Proveedor", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If Siotronuevo = False Then

            Dim Dpos As Integer
            Dim eok As Boolean = False
            For Dpos = 0 To dbplant.Rows.Count - 1
                If tllistperfil.Text.ToUpper = UCase(dbplant(0, Dpos).Value) Then
                    eok = True
                    Exit For
                End If
            Next
            If eok Then
                MessageBox.Show("¡Ya existe ese nombre de formato, no puede usar el mismo nombre para un formato nuevo!", "Formato duplicado", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            ' Column 8 is always stored as 0. In this branch the supplier name is stored without
            ' trimming, while the edit branch trims it.
            dbplant.Rows.Add(tllistperfil.Text, Val(nuheadfila.Value), Val(nuheadcol.Value), Val(nuprodutstar.Value), Val(nudescribecol.Value), Val(nucostocol.Value), Val(nudaydespacho.Value), Val(Nucodecol.Value), 0, txtproveename.Text, cmbtipomenda.Text)
        Else

            Dim Dpos As Integer
            For Dpos = 0 To dbplant.Rows.Count - 1
                If tllistperfil.Text.ToUpper = UCase(dbplant(0, Dpos).Value) Then
                    dbplant.Item(1, Dpos).Value = Val(nuheadfila.Value)
                    dbplant.Item(2, Dpos).Value = Val(nuheadcol.Value)
                    dbplant.Item(3, Dpos).Value = Val(nuprodutstar.Value)
                    dbplant.Item(4, Dpos).Value = Val(nudescribecol.Value)
                    dbplant.Item(5, Dpos).Value = Val(nucostocol.Value)
                    dbplant.Item(6, Dpos).Value = Val(nudaydespacho.Value)
                    dbplant.Item(7, Dpos).Value = Val(Nucodecol.Value)
                    dbplant.Item(8, Dpos).Value = 0
                    dbplant.Item(9, Dpos).Value = txtproveename.Text.Trim
                    dbplant.Item(10, Dpos).Value = cmbtipomenda.Text
                    Exit For
                End If
            Next
        End If
        GuardarPlantillaX()
        MessageBox.Show("¡Cambios Satisfactorios!", "Cambios Ejecutados", MessageBoxButtons.OK, MessageBoxIcon.Information)
        tlsavelist.Enabled = False
        tlcancellist.Enabled = False
        tlnewlist.Enabled = True
        tleditlist.Enabled = True
        tllistperfil.Enabled = True
        LLenarelTipoordenParametro(tllistperfil.Text)
        lockParamlist(False)
        ' Reloading from disk clears and refills both combos. The Focused checks in their handlers
        ' keep this from loading a profile again.
        AbrirPlantillaX()
        Siotronuevo = False
    End Sub

    ''' <summary>
    ''' Merges dbreconize into dbmain. With dbmain empty, every item becomes a row of the first
    ''' block. Otherwise the supplier's block is looked up by name and, if none is found, six
    ''' columns are appended for it. Each item is matched by description against the rows that
    ''' existed before this merge: a match is written into that row's supplier block, and an item
    ''' with no match becomes a new row in the first block. The inputs are then cleared and dbmain
    ''' is saved.
    ''' </summary>
    Private Sub Tlsatrtcompare_Click(sender As Object, e As EventArgs) Handles tlsatrtcompare.Click
        If dbreconize.RowCount = 0 Then
            MessageBox.Show("¡No hay datos de lista para comparar", "Falta información", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A return of 0 is handled below as a new supplier, whether the name was absent or was
        ' found in column 0.
        Dim ColumaDelProveedor As Integer = EncontrarYaProvedorAqui(lblproveefull.Text)
        ' The row count is fixed before the merge, so rows added during this merge are never
        ' matched by later items of the same list.
        Dim LimitecomparDate As Integer = dbmain.RowCount
        Dim iic As Integer
        pbcompare.Maximum = dbreconize.Rows.Count
        pbcompare.Value = 0
        Dim prepnueho As Boolean
        If dbmain.RowCount = 0 Then
            PrepararMainColumnas()
            prepnueho = True
        Else
            If ColumaDelProveedor = 0 Then
                ' The new block starts at the current column count: with 6 columns it takes
                ' indexes 6 to 11. The numbers passed as column names are one higher, but only the
                ' headers are seen.
                ColumaDelProveedor = dbmain.Columns.Count
                Dim dimensionam As Integer = dbmain.Columns.Count
                dimensionam += 1
                dbmain.Columns.Add(dimensionam, "Proveedor")
                dimensionam += 1
                dbmain.Columns.Add(dimensionam, "Descripción - Concepto")
                dimensionam += 1
                dbmain.Columns.Add(dimensionam, "Código Producto")
                dimensionam += 1
                dbmain.Columns.Add(dimensionam, "Moneda")
                dimensionam += 1
                dbmain.Columns.Add(dimensionam, "Costo Inventario")
                dimensionam += 1
                dbmain.Columns.Add(dimensionam, "Resultado")
            End If
        End If
        TabControl1.SelectTab(0)
        Me.Refresh()
        For iic = 0 To dbreconize.Rows.Count - 1
            Dim Jnulo As Short = 0
            ' Counts an empty description and an empty cost. Either one keeps the item out of
            ' dbmain.
            If dbreconize.Item(0, iic).Value = "" Then
                Jnulo += 1
            End If
            If dbreconize.Item(1, iic).Value = "" Then
                Jnulo += 1
            End If
            If Jnulo = 0 Then
                If prepnueho Then
                    ' Each block's order is supplier, description, code, currency, cost and
                    ' result, so dbreconize's columns are taken in the order 0, 3, 2, 1.
                    dbmain.Rows.Add(lblproveefull.Text, dbreconize.Item(0, iic).Value, dbreconize.Item(3, iic).Value, dbreconize.Item(2, iic).Value, dbreconize.Item(1, iic).Value, "")
                    dbmain.Item(0, iic).Style.BackColor = Color.LightGray
                Else
                    ' A found item is written into the row it matched, Nfila, starting at the
                    ' supplier's block column.
                    Dim Nfila As Integer
                    If EnccuentroComparoyAdd(dbreconize.Item(0, iic).Value, LimitecomparDate, Nfila) Then
                        Dim rt As Integer = ColumaDelProveedor
                        ' The matched row's block is overwritten. If two items of the same list
                        ' match the same row, the later one stays.
                        dbmain.Item(rt, Nfila).Value = lblproveefull.Text
                        rt += 1
                        dbmain.Item(rt, Nfila).Value = dbreconize.Item(0, iic).Value
                        rt += 1
                        dbmain.Item(rt, Nfila).Value = dbreconize.Item(3, iic).Value
                        rt += 1
                        dbmain.Item(rt, Nfila).Value = dbreconize.Item(2, iic).Value
                        rt += 1
                        dbmain.Item(rt, Nfila).Value = dbreconize.Item(1, iic).Value
                        rt += 1
                        dbmain.Item(rt, Nfila).Value = ""
                    Else
                        ' Rows.Add returns the new row's index, and the shading below uses it.
                        Nfila = dbmain.Rows.Add(lblproveefull.Text, dbreconize.Item(0, iic).Value, dbreconize.Item(3, iic).Value, dbreconize.Item(2, iic).Value, dbreconize.Item(1, iic).Value, "")
                    End If
                    ' The supplier cell at the start of the block is shaded gray to mark where
                    ' this list's data sits in the row.
                    dbmain.Item(ColumaDelProveedor, Nfila).Style.BackColor = Color.LightGray
                End If
            End If
            ' iic ends at Count - 1, so the value stays within the Maximum set before the loop.
            pbcompare.Value = iic
        Next
        dbreconize.Rows.Clear()
        dbprevio.Rows.Clear()
        tlsatrtcompare.Enabled = False
        lblsifileque.Text = "Sin archivo seleccionado"
        lblproveefull.Text = "Sin definir Proveedor"
        ' Saving after each merge lets the next Load, through AbrirTemplist, restore the combined
        ' list.
        GuardarProtocoloMain()
        lblitemmax.Text = dbmain.Rows.Count
        lblencontrados.Text = 0
    End Sub
    ''' <summary>
    ''' Sets dbmain back to the single six-column block layout and resets both counters shown on the
    ''' form.
    ''' </summary>
    Public Sub PrepararMainColumnas()
        dbmain.Columns.Clear()
        dbmain.Columns.Add(0, "Proveedor")
        dbmain.Columns.Add(1, "Descripción - Concepto")
        dbmain.Columns.Add(2, "Código Producto")
        dbmain.Columns.Add(3, "Moneda")
        dbmain.Columns.Add(4, "Costo Inventario")
        dbmain.Columns.Add(5, "Resultado")
        dbmain.Columns(0).Width = 150
        dbmain.Columns(1).Width = 250
        lblitemmax.Text = 0
        lblencontrados.Text = 0
    End Sub
    ''' <summary>
    ''' Splits both texts on single spaces. From each word of CosaA it removes the substrings LA,
    ''' DE, EL, PARA and DEL, matching case, anywhere in the word. Each word left that is not empty
    ''' must equal a whole word of CosaB. Example: "CABLE DE RED" against "RED CABLE UTP" keeps
    ''' CABLE and RED, both are found, and 2 &gt;= 2 gives True. When no word is left, 0 &gt;= 0
    ''' also gives True.
    ''' </summary>
    Private Function PseudoCompareCosa(CosaA As String, CosaB As String) As Boolean
        Dim wordsA() As String = Split(CosaA, " ")
        Dim wordsB() As String = Split(CosaB, " ")
        Dim maxdatslista As Integer = UBound(wordsA)
        Dim i As Integer
        Dim Coincideon As Integer = 0
        Dim Mitotal As Integer = 0
        For i = 0 To maxdatslista
            Dim itemcosita As String = wordsA(i)
            itemcosita = Replace(itemcosita, "LA", "")
            itemcosita = Replace(itemcosita, "DE", "")
            itemcosita = Replace(itemcosita, "EL", "")
            itemcosita = Replace(itemcosita, "PARA", "")
            itemcosita = Replace(itemcosita, "DEL", "")
            Dim lConseguido As Boolean = False
            If itemcosita <> "" Then
                Dim iif As Integer
                For iif = 0 To UBound(wordsB)
                    If itemcosita = wordsB(iif) Then
                        Coincideon += 1
                        lConseguido = True
                        Exit For
                    End If
                Next
                Mitotal += 1
            End If
        Next
        If Coincideon >= Mitotal Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Looks for Nname in column 1 of dbmain, which holds the description of the first block.
    ''' The row found is left in Nfila.
    ''' </summary>
    Private Function EnccuentroComparoyAdd(Nname As String, Nlimite As Integer, ByRef Nfila As Integer) As Boolean
        ' Scans rows 0 to Nlimite - 1. An exact match stops the scan at once, and otherwise the
        ' first fuzzy match is kept. The stored description is passed as CosaA, so all of its
        ' words must appear in the new description.
        If dbmain.RowCount = 0 Then Return False
        Dim nposition As Integer
        Dim lConseguido As Boolean
        For nposition = 0 To Nlimite - 1
            Dim Comparado As String = dbmain.Item(1, nposition).Value
            If Comparado = Nname Then
                lConseguido = True
                Nfila = nposition
                Exit For
            Else
                If PseudoCompareCosa(Comparado, Nname) Then
                    ' An exact match on a later row still wins over the first fuzzy one.
                    If lConseguido = False Then Nfila = nposition
                    lConseguido = True
                End If
            End If
        Next
        If lConseguido Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Scans every cell row by row, from left to right, and returns the column of the first cell
    ''' whose text equals Nname. It returns 0 when dbmain is empty or nothing matches.
    ''' </summary>
    Private Function EncontrarYaProvedorAqui(Nname As String) As Integer
        If dbmain.RowCount = 0 Then Return 0
        Dim nposition As Integer
        Dim nencontrado As Integer
        Dim mposition As Integer
        Dim lConseguido As Boolean
        For nposition = 0 To dbmain.Rows.Count - 1
            For mposition = 0 To dbmain.ColumnCount - 1
                If Nname = dbmain.Item(mposition, nposition).Value Then
                    nencontrado = mposition
                    lConseguido = True
                    Exit For
                End If
            Next
            If lConseguido Then Exit For
        Next
        Return nencontrado
    End Function

    ''' <summary>
    ''' Writes every dbmain row to ntempdatlist.dat in the profile file's format: a "*" and then
    ''' each cell followed by "^", across all blocks. Any earlier content is replaced.
    ''' </summary>
    Private Function GuardarProtocoloMain() As Boolean
        Dim Rutaficherosx As String = RutaMain.ToString + EmpFolder + "PrCompTr\"
        If Not My.Computer.FileSystem.DirectoryExists(Rutaficherosx) Then
            My.Computer.FileSystem.CreateDirectory(Rutaficherosx)
        End If
        Dim Filename As String = Rutaficherosx + "ntempdatlist.dat"
        Try
            FileOpen(1, Filename, OpenMode.Output)
            Dim iplant As Integer
            For iplant = 0 To dbmain.Rows.Count - 1
                Dim tempx As String = ""
                Dim japlant As Integer
                For japlant = 0 To dbmain.ColumnCount - 1
                    tempx &= (dbmain.Item(japlant, iplant).Value & "^")
                Next
                PrintLine(1, "*" + tempx)
            Next
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Errores_locales(Err.Number, ex.Message, "Guardando listado productos")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds dbmain from the saved working list. The column count comes from the first "*" line,
    ''' and rows whose first field is empty are skipped. Returns False when the file is missing or
    ''' reading fails.
    ''' </summary>
    Private Function AbrirTemplist() As Boolean
        Dim Rutaficherosx As String = RutaMain.ToString + EmpFolder + "PrCompTr\"
        If Not My.Computer.FileSystem.DirectoryExists(Rutaficherosx) Then
            My.Computer.FileSystem.CreateDirectory(Rutaficherosx)
        End If
        Dim Filename As String = Rutaficherosx + "ntempdatlist.dat"
        If (Not My.Computer.FileSystem.FileExists(Filename)) Then Return False
        Try
            FileOpen(1, Filename, OpenMode.Input)
            Dim NCrea As Boolean = False
            While (Not EOF(1))
                Dim str_actual As String = LineInput(1)
                If Microsoft.VisualBasic.Left(str_actual, 1) = "*" Then
                    ' The ten extra "^" make sure field 0 and the next ones exist even when a line
                    ' has few fields.
                    Dim datoslinea As String() = Split(Mid(str_actual & "^^^^^^^^^^", 2), "^")
                    ' Example: "*A^B^C^D^E^F^" splits into seven parts, one of them empty after
                    ' the last "^". UBound 6 minus 1 gives 5, so six columns, indexes 0 to 5.
                    If NCrea = False Then
                        ' One column for each field GuardarProtocoloMain wrote, each followed by "^".
                        CreateNuevascolumnas(UBound(Split(Mid(str_actual, 2), "^")) - 1)
                        NCrea = True
                    End If
                    If datoslinea(0) <> "" Then
                        ' The padded array is cut or grown to the exact column count. The example
                        ' line plus the padding gives 17 elements, and only indexes 0 to 5 are
                        ' kept.
                        ReDim Preserve datoslinea(dbmain.ColumnCount - 1)
                        dbmain.Rows.Add(datoslinea)
                    End If
                End If
            End While
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Fills dbmain the same way AbrirTemplist does, but from fromrecanalise.dat. Load calls it
    ''' only when Tag is "fc1".
    ''' </summary>
    Private Function AbrirFromResultAnalisis() As Boolean
        Dim Rutaficherosx As String = RutaMain.ToString + EmpFolder + "PrCompTr\"
        If Not My.Computer.FileSystem.DirectoryExists(Rutaficherosx) Then
            My.Computer.FileSystem.CreateDirectory(Rutaficherosx)
        End If
        Dim Filename As String = Rutaficherosx + "fromrecanalise.dat"
        If (Not My.Computer.FileSystem.FileExists(Filename)) Then Return False
        Try
            FileOpen(1, Filename, OpenMode.Input)
            Dim NCrea As Boolean = False
            While (Not EOF(1))
                Dim str_actual As String = LineInput(1)
                If Microsoft.VisualBasic.Left(str_actual, 1) = "*" Then
                    Dim datoslinea As String() = Split(Mid(str_actual & "^^^^^^^^^^", 2), "^")
                    If NCrea = False Then
                        ' One column for each field of the line, each followed by "^", as in the
                        ' working list.
                        CreateNuevascolumnas(UBound(Split(Mid(str_actual, 2), "^")) - 1)
                        NCrea = True
                    End If
                    If datoslinea(0) <> "" Then
                        ReDim Preserve datoslinea(dbmain.ColumnCount - 1)
                        dbmain.Rows.Add(datoslinea)
                    End If
                End If
            End While
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Works like Createcolumnas but on dbmain, with at least six columns (0 to 5), one list's block.
    ''' </summary>
    Public Sub CreateNuevascolumnas(ncosita As Integer)
        dbmain.Columns.Clear()
        Dim ncolsimp As Integer = 5
        If ncolsimp > ncosita Then ncosita = ncolsimp
        Dim iicol As Integer
        For iicol = 0 To ncosita
            dbmain.Columns.Add(iicol, "Columna " + CStr(iicol + 1))
        Next
    End Sub

    ''' <summary>
    ''' The delimiter is ";" only when the name ends in lowercase "csv", because this check, unlike
    ''' the one in AbrirArchivo, is case-sensitive. Tab is used otherwise. Exceptions raised during
    ''' export are swallowed.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If dbmain.Rows.Count = 0 Then Exit Sub
        Dim sav As New SaveFileDialog
        sav.Title = "Exportar Informe "
        sav.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt|Archivos CSV (*csv)|*.csv"
        Try
            If sav.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim ndelim As String = Chr(9)
                If Microsoft.VisualBasic.Right(sav.FileName, 3) = "csv" Then ndelim = ";"
                If ExportarReporteS(dbmain, "Listas de Precios comparadas", sav.FileName, "", ndelim, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListaDePrecioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ListaDePrecioToolStripMenuItem.Click
        TabControl1.SelectTab(1)
    End Sub

    Private Sub InventarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InventarioToolStripMenuItem.Click
        ' The inventory has to be loaded into an empty dbmain, so that it becomes the first block,
        ' the one every later list is matched against.
        If dbmain.RowCount > 0 Then
            MessageBox.Show("¡Ya hay información en el listado Principal, debe agregar esta opción antes que las listas de precios", "Proceso primario", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        PrepararMainColumnas()
        AddFromInvent()
        GuardarProtocoloMain()
    End Sub
    ''' <summary>
    ''' Reads the products, ordered by description, through the shared connection, command and
    ''' adapter objects. Each product becomes a first-block row with the supplier "Inventario
    ''' Actual", the currency name for its pmoneydif code, and a cost formatted with DecTot
    ''' decimals. The connection is closed on both paths.
    ''' </summary>
    Private Sub AddFromInvent()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim str As String = "select pcode,pdescribe,pcostoreal,pmoneydif from productos"
        MyCommand.CommandText = str & " order by pdescribe asc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim nrow As Integer
            For nrow = 0 To MyData.Rows.Count - 1
                Dim imoney As Integer = Val(MyData.Rows(nrow)("pmoneydif").ToString)
                Dim nvcgg As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(imoney))
                dbmain.Rows.Add("Inventario Actual", MyData.Rows(nrow)("pdescribe").ToString, MyData.Rows(nrow)("pcode").ToString, DevMonedaSTR(Val(MyData.Rows(nrow)("pmoneydif").ToString)), My_Formati(CDbl(Reemplazardecimales(MyData.Rows(nrow)("pcostoreal").ToString)), DecTot, 1), "")
            Next
            CN_Close(CoN)
            lblitemmax.Text = MyData.Rows.Count
            lblencontrados.Text = 0
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        ' Confirmation is asked only when there is data to lose. Otherwise the grids are simply
        ' reset.
        If dbmain.Rows.Count > 0 Then
            Dim xans As Short
            xans = MsgBox("¿Confirme que desea preparar un nuevo proceso de comparación?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nuevo proceso de Comparación")
            If xans = vbNo Then Exit Sub
        End If
        dbmain.Rows.Clear()
        dbprevio.Rows.Clear()
        dbreconize.Rows.Clear()
        PrepararMainColumnas()
    End Sub

    ''' <summary>
    ''' Needs at least two blocks, so more than six columns. For each row, tipbloq counts positions
    ''' 1 to 6 inside each block: when it equals 3 the cell is that block's currency, and when it
    ''' equals 4 it is the cost. Each cost is converted to the currency of row 0 and stored in
    ''' order, and the whole row is judged at its last column.
    ''' </summary>
    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles TlIniciarCompare.Click
        If dbmain.RowCount = 0 Then Exit Sub
        If dbmain.ColumnCount < 6 Then Exit Sub
        If dbmain.ColumnCount = 6 Then
            MsgBox("¡No se puede comparar un listado con una sola lista!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        lblitemmax.Text = dbmain.Rows.Count
        lblencontrados.Text = 0
        ' Each list is a block of six columns, so 12 columns give 2 lists. Arraynreal has one
        ' slot per list.
        Dim contprov As Integer = dbmain.ColumnCount / 6
        ' The target currency comes from row 0's first block and is used for every row, not from
        ' each row's own first block.
        Dim primermoneda As String = dbmain.Item(3, 0).Value
        Dim ColI As Integer = dbmain.ColumnCount - 1
        Dim iiv As Integer
        For iiv = 0 To dbmain.Rows.Count - 1
            Dim Icalmn As Integer
            Dim contcol As Integer = 0
            Dim tipbloq As Integer = 0
            Dim Valorenmoneda As Double = 0
            Dim nvalInicial As Double = 0
            Dim Arraynreal(contprov - 1) As Double
            Dim Microindexar As Integer = 0
            ' Starts at Mone and is replaced by each block's currency as that block's column 3 is
            ' reached.
            Dim Actumone As String = Mone.ToString
            pbcompare.Maximum = dbmain.RowCount
            For Icalmn = 0 To dbmain.ColumnCount - 1
                If tipbloq = 3 Then
                    Actumone = dbmain.Item(Icalmn, iiv).Value
                ElseIf tipbloq = 4 Then
                    ' A cost that is not numeric leaves nvalInicial at its last value in this row.
                    If IsNumeric(dbmain.Item(Icalmn, iiv).Value) Then nvalInicial = dbmain.Item(Icalmn, iiv).Value
                    Dim Realvalor_moneda As Double = nvalInicial
                    ' When the block's currency differs from the target currency, the cost is
                    ' converted with DevMonedaValorcambioDeCobroDBL's rate. PriceInDifMoneyUPS is
                    ' used when the target is Mone, and PriceInDifMoneyDownS otherwise.
                    If Actumone <> primermoneda Then
                        If primermoneda = Mone.ToString Then
                            Realvalor_moneda = PriceInDifMoneyUPS(nvalInicial, DevMonedaValorcambioDeCobroDBL(Actumone))
                        Else
                            Realvalor_moneda = PriceInDifMoneyDownS(nvalInicial, DevMonedaValorcambioDeCobroDBL(Actumone))
                        End If
                    End If
                    Arraynreal(Microindexar) = Realvalor_moneda
                    Microindexar += 1
                ElseIf tipbloq = 6 Then
                    tipbloq = 0
                End If
                tipbloq += 1
                If Icalmn = ColI Then 'si es el final
                    ReevaluarlosParametros(Arraynreal, contprov, iiv)
                End If
            Next
            pbcompare.Value = iiv
        Next
    End Sub
    ''' <summary>
    ''' Sorts the row's converted costs in place, ascending, and takes the first as the minimum.
    ''' Each block's cost cell, as stored and before any currency conversion, is compared with that
    ''' minimum. Each match gets "OK" in its Resultado column and colors the row green, so a tie
    ''' gives several "OK" marks.
    ''' </summary>
    Public Sub ReevaluarlosParametros(Ncuanto() As Double, ncu As Integer, Nfila As Integer)
        Array.Sort(Of Double)(Ncuanto)
        Dim Nvalminimo As Double = 0
        Nvalminimo = Ncuanto(0)
        Dim icall As Integer
        For icall = 0 To ncu
            Dim icn As Integer = icall
            If icn = 0 Then icn = 1
            ' The columns checked are the lists' costs, icn * 6 - 2: icall 0 and 1 both map to
            ' column 4, then 10, 16 and so on; the next column is the list's Resultado.
            Dim ncoss As Integer = icn * 6 - 2
            Dim nvaa As Double = 0
            If IsNumeric(dbmain.Item(ncoss, Nfila).Value) Then nvaa = dbmain.Item(ncoss, Nfila).Value
            Dim refresc As Integer
            refresc = ncoss + 1
            ' Resultado is cleared before the test, so a second run removes marks that are no
            ' longer the lowest.
            dbmain.Item(ncoss + 1, Nfila).Value = ""
            If nvaa = Nvalminimo Then
                dbmain.Item(ncoss + 1, Nfila).Value = "OK"
                ColorearUnaLinea(dbmain, Nfila, Color.LightGreen)
            End If
        Next
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Opens the help topic for this form.
        Showhelp1("comparelist", "")
    End Sub

End Class
