''' <summary>
''' Lists the companies defined in an eLoad.ini file under RutaLocal and, once one is confirmed,
''' copies its settings into shared globals before the company is switched. On load, the grid db1
''' gets 13 columns and Read_ini fills it; the form closes itself unless Read_ini returns 1.
''' Clicking a row or releasing a key on it stores the row index in slrow and fills the labels.
''' Double-click and Enter forward to Button4, which needs that label selection first. Button4 then
''' runs IniciarEmpresa, VerificarVerDB and, for type 2, a Seguro check, then closes the form and
''' calls ReinicioEmpresa and MakeAccionBackup.
''' </summary>
Public Class EmpresaS
    ''' <summary>
    ''' Row index of the last selection, set by db1_Click and db1_KeyUp and read by Button4_Click
    ''' and IniciarEmpresa; it stays 0 until one of those events runs.
    ''' </summary>
    Dim slrow As Short

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Returns 0 when the file is missing, 2 when no company block is found or any exception
    ''' occurs, and 1 when at least one row is loaded; only 1 keeps the form open.
    ''' </summary>
    Friend Function Read_ini() As Int16
        Dim emp As Boolean = Nothing
        Dim cons As Int16
        Dim default1 As Int32
        Dim Ruta$ = RutaLocal.ToString & "Center\eLoad.ini"
        If My.Computer.FileSystem.FileExists(Ruta) = False Then
            Read_ini = 0
            Exit Function
        End If
        Dim sl2 As New System.Text.StringBuilder
        Try
            FileOpen(1, Ruta, OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            sl2.Length = 0
            Dim linea As String
            Dim MrC As New Correo
            db1.Rows.Clear()
            ' Inside a [EMP]...[/EMP] block, each line starting with "#" is added to sl2 without
            ' the "#" and followed by "|"; lines without "#" are ignored.
            While Not EOF(1)
                linea = LineInput(1)
                If linea = "[EMP]" Then emp = True
                If emp Then
                    If Strings.Left(linea, 1) = "#" Then
                        sl2.Append(Mid(linea, 2) + "|")
                    End If
                End If
                If linea = "[/EMP]" Then
                    emp = False
                    Dim dk(13) As String
                    ' Fields are taken by position, not by key, so the block must list NAME, TYPE,
                    ' SERVER, DBASE, PASSDB, PATH1-3, PREF and PATH4-6 in that order. Because of
                    ' the trailing "|", twelve fields split into thirteen elements. A block with
                    ' fewer fields throws, and the Catch then returns 2.
                    dk = Split(sl2.ToString, "|")
                    Dim ti As String
                    ' The type code picks the label: "#TYPE=0" gives "Local", 1 gives "Red", and
                    ' any other value gives "Remota".
                    If Replace(dk(1), "TYPE=", "") = "0" Then
                        ti = "Local"
                    ElseIf Replace(dk(1), "TYPE=", "") = "1" Then
                        ti = "Red"
                    Else
                        ti = "Remota"
                    End If
                    ' Column map: 0 name, 1 type code, 2 server, 3 database, 4 password after
                    ' DesEncriptarCadena, 5-7 PATH1-3, 8 PREF, 9-11 PATH4-6, 12 type label.
                    db1.Rows.Add(Replace(dk(0), "NAME=", ""), Replace(dk(1), "TYPE=", ""), Replace(dk(2), "SERVER=", ""), Replace(dk(3), "DBASE=", ""), MrC.DesEncriptarCadena(Replace(dk(4), "PASSDB=", "")), Replace(dk(5), "PATH1=", ""), Replace(dk(6), "PATH2=", ""), Replace(dk(7), "PATH3=", ""), Replace(dk(8), "PREF=", ""), Replace(dk(9), "PATH4=", ""), Replace(dk(10), "PATH5=", ""), Replace(dk(11), "PATH6=", ""), ti)
                    sl2.Length = 0
                    cons += 1
                End If
            End While
            FileClose(1)

            If cons = 0 Then
                Read_ini = 2
                Exit Function
            End If
            ' With one row, that row is highlighted. Otherwise the first row whose PREF column
            ' equals 1 is highlighted and made current. If no row matches, the loop ends with o
            ' equal to RowCount, so o is reset to row 0.
            If cons = 1 Then
                db1.Item(0, 0).Style.BackColor = MyColorDordaBex
                db1.Item(0, 0).Style.ForeColor = Color.White
            Else
                Dim o As Integer
                For o = 0 To db1.RowCount - 1
                    If Val(db1.Item(8, o).Value) = 1 Then
                        default1 = 1
                        Exit For
                    End If
                Next
                If default1 = 0 Then
                    o = 0
                End If
                db1.Item(0, o).Style.BackColor = MyColorDordaBex
                db1.Item(0, o).Style.ForeColor = Color.White
                db1.CurrentCell = db1.Rows(o).Cells(0)
            End If
            Read_ini = 1
        Catch ex As Exception
            FileClose(1)
            Read_ini = 2
        Finally
            FileClose(1)
        End Try
    End Function

    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub EmpresaS_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Label3.BackColor = MyColorDordaBex
        db1.Rows.Clear()
        db1.Columns.Clear()

        ' Only the first three columns get headers. Width is set only for the name column and the
        ' type-label column.
        db1.Columns.Add(0, "Empresa")
        db1.Columns.Add(1, "Tipe")
        db1.Columns.Add(2, "Base")
        db1.Columns.Add(3, "")
        db1.Columns.Add(4, "")
        db1.Columns.Add(5, "")
        db1.Columns.Add(6, "")
        db1.Columns.Add(7, "")
        db1.Columns.Add(8, "")

        db1.Columns.Add(9, "")
        db1.Columns.Add(10, "")
        db1.Columns.Add(11, "")
        db1.Columns.Add(12, "")

        db1.Columns(0).Width = 360
        db1.Columns(12).Width = 40

        Dim e1, e2 As Int16

        ' Hides columns 1 through 11, so only the name and the type label (column 12) stay
        ' visible.
        For e1 = 1 To db1.Columns.Count - 2
            db1.Columns(e1).Visible = False
        Next

        e2 = Read_ini()
        If e2 = 1 Then
            CargarEmpresas()
        Else
            Me.Close()
            Me.Dispose()
        End If

    End Sub

    Private Sub db1_Click(sender As System.Object, e As System.EventArgs) Handles db1.Click
        If db1.RowCount = 0 Then
            Exit Sub
        End If
        ' Builds the same values IniciarEmpresa later stores: database name plus PATH4, and "Base"
        ' plus PATH5 plus "\".
        slrow = db1.CurrentRow.Index
        lbldefault1.Text = db1.Item(0, slrow).Value
        lbldatab.Text = db1.Item(3, slrow).Value & db1.Item(9, slrow).Value
        lblfolder.Text = "Base" & db1.Item(10, slrow).Value & "\"
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As System.EventArgs) Handles db1.DoubleClick
        ' An empty label means no row has been selected since CargarEmpresas cleared it.
        If lbldefault1.Text = "" Then
            Exit Sub
        End If
        Button4.PerformClick()
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar <> Chr(Keys.Enter) Then
            Exit Sub
        End If

        If lbldefault1.Text = "" Then
            Exit Sub
        End If
        Button4.PerformClick()
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        slrow = db1.CurrentRow.Index
        lbldefault1.Text = db1.Item(0, slrow).Value
        lbldatab.Text = db1.Item(3, slrow).Value & db1.Item(9, slrow).Value
        lblfolder.Text = "Base" & db1.Item(10, slrow).Value & "\"

    End Sub

    ''' <summary>
    ''' Clearing the labels forces a click or key-up on a row before Button4 will proceed.
    ''' </summary>
    Private Sub CargarEmpresas()
        lbldefault1.Text = ""
        lbldatab.Text = ""
        lblfolder.Text = ""
        db1.Focus()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click

        If lbldefault1.Text = "" Then
            MsgBox("¡Debe Seleccionar una Empresa del Listado!", MsgBoxStyle.Exclamation, "Selección de Empresa")
            Exit Sub
        End If

        If IniciarEmpresa() = True Then
            If VerificarVerDB() = True Then
                ' A type 2 company hides this form, clears HrespA and calls Seguro(78, ""). If
                ' HrespA is still False afterwards, the list is shown again and LeerInicio runs
                ' instead of switching.
                If Val(db1.Item(1, slrow).Value) = 2 Then
                    Me.Visible = False
                    HrespA = False
                    Seguro(78, "")
                    If HrespA = False Then
                        Me.Visible = True
                        LeerInicio()
                        Exit Sub
                    End If
                End If

                ' The form is disposed before ReinicioEmpresa runs, and the backup then uses the
                ' new DBGlobal and RifEmpresa.
                Me.Close()
                Me.Dispose()
                ReinicioEmpresa()
                Call MakeAccionBackup("", DBGlobal, RifEmpresa.ToString())
            Else
                MsgBox("¡Imposible Conectar con la Empresa Seleccionada!", MsgBoxStyle.Critical, "Conexión Fallida")
                LeerInicio()
            End If
        Else
            MsgBox("¡Imposible Conectar con la Empresa Seleccionada!", MsgBoxStyle.Critical, "Conexión Fallida")
            LeerInicio()
        End If

    End Sub
    ''' <summary>
    ''' Each shared StringBuilder is cleared with Length = 0 before Append, so values from an
    ''' earlier selection don't pile up.
    ''' </summary>
    Public Function IniciarEmpresa() As Boolean
        Try
            Fantasia.Length = 0
            Fantasia.Append(db1.Item(0, slrow).Value)
            Ser_localHost = db1.Item(2, slrow).Value
            DBGlobal = db1.Item(3, slrow).Value & db1.Item(9, slrow).Value
            RutaMain.Length = 0
            RutaMain.Append(db1.Item(5, slrow).Value)
            RutaBackup.Length = 0
            RutaBackup.Append(db1.Item(6, slrow).Value)
            RutaMysqlS.Length = 0
            RutaMysqlS.Append(db1.Item(7, slrow).Value)
            EmpFolder = "Base" & db1.Item(10, slrow).Value & "\"
            RoutInCloud.Length = 0
            RoutInCloud.Append(db1.Item(11, slrow).Value)
            ' WhereIam is True only for type code 2.
            If Val(db1.Item(1, slrow).Value) = 2 Then
                WhereIam = True
            Else
                WhereIam = False
            End If
            ' Ensures each path ends in "\", so "C:\Data" becomes "C:\Data\". RoutInCloud is left
            ' empty when it is empty.
            If Strings.Right(RutaMain.ToString, 1) <> "\" Then
                RutaMain.Append("\")
            End If
            If Strings.Right(RutaBackup.ToString, 1) <> "\" Then
                RutaBackup.Append("\")
            End If
            If Strings.Right(RutaMysqlS.ToString, 1) <> "\" Then
                RutaMysqlS.Append("\")
            End If
            If RoutInCloud.ToString() <> "" And Strings.Right(RoutInCloud.ToString(), 1) <> "\" Then
                RoutInCloud.Append("\")
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
