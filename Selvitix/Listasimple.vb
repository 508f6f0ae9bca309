''' <summary>
''' A picker dialog that fills the grid db1 with one kind of list and copies the chosen row into a
''' field of another form. The lists are sellers, users or active cash operators read from the
''' database, equipment names taken from .ini file names, or mail addresses read from a text file. A
''' caller first passes a mode code to PrepararListados, which stores it in Mlonf, sets the caption
''' and runs the matching loader. Click and key-up record the row in Slrow1, and a double-click or
''' Enter runs Proceder, whose Mlonf branch decides the target form and field.
''' </summary>
Public Class Listasimple
    ''' <summary>
    ''' Mode code set only by PrepararListados; while it stays 0, Proceder matches no branch and
    ''' does nothing.
    ''' </summary>
    Dim Mlonf As Integer = 0
    ''' <summary>
    ''' Row index read by Proceder instead of CurrentRow. It is updated only on click and key-up,
    ''' and it starts at 0, so Enter before any click picks the first row.
    ''' </summary>
    Dim Slrow1 As Integer
    ''' <summary>
    ''' Closes without passing any value back to the calling form.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click


        Close()
        Dispose()
    End Sub
    ''' <summary>
    ''' Builds an ID column and a name column. Modes 14, 15, 16 and 21 read column 1, so they depend
    ''' on this two-column layout. The name column takes the grid width minus 150 to fit beside the
    ''' 100-pixel ID column.
    ''' </summary>
    Friend Function Listar_Vendedores() As Boolean
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "ID")
        db1.Columns.Add(1, "Nombre de Vendedores")
        db1.Columns(0).Width = 100
        db1.Columns(1).Width = db1.Width - 150
        db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        db1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        ' Returns before the Try, so when the connection fails CN_Close is not called and the grid
        ' keeps its headers with no rows.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Rows are sorted by name, so the ID column is not in order.
            MyCommand.CommandText = "select vidvende, vnombre from vendedores order by vnombre asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            db1.Rows.Clear()
            For i = 0 To MyData.Rows.Count - 1
                db1.Rows.Add(MyData.Rows(i).Item("vidvende").ToString, MyData.Rows(i).Item("vnombre").ToString)
            Next
            ' The connection is closed before returning; the result is True only when the query
            ' gave at least one row.
            CN_Close(CoN)
            If db1.RowCount > 0 Then Return True
            Return False
        Catch ex As Exception
            ' Any error while filling returns False, and rows already added stay in the grid.
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Single column, so modes 11 and 12 take the user name from column 0.
    ''' </summary>
    Friend Function ListarUsuarios() As Boolean
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Nombre de Usuarios")
        db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        db1.Columns(0).Width = db1.Width - 50
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select user from usuarios order by user asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            db1.Rows.Clear()
            For i = 0 To MyData.Rows.Count - 1
                db1.Rows.Add(MyData.Rows(i).Item("user").ToString)
            Next
            CN_Close(CoN)
            If db1.RowCount > 0 Then Return True
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Lists equipment from file names instead of the database, so no connection is opened or
    ''' closed here.
    ''' </summary>
    Friend Function ListaEquipos() As Boolean
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Nombre de Equipos")
        db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        db1.Columns(0).Width = db1.Width - 50
        ' Plain concatenation, so RutaMain plus EmpFolder must already form a path that "Data\"
        ' can follow.
        Dim MRuty = RutaMain.ToString & EmpFolder & "Data\"
        Try
            db1.Rows.Clear()
            For Each strFileName As String In My.Computer.FileSystem.
                GetFiles(MRuty, FileIO.SearchOption.SearchTopLevelOnly, "*.ini")
                Dim fi As New System.IO.FileInfo(strFileName)
                Dim Archi = fi.Name
                ' Upper-cases the name and strips "_CON.INI", so "caja1_con.ini" shows as "CAJA1".
                ' Other .ini files keep their extension, so "setup.ini" shows as "SETUP.INI".
                db1.Rows.Add(Replace(Archi.ToUpper, "_CON.INI", ""))
            Next
            If db1.RowCount > 0 Then Return True
            Return False
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Reads the mail list one line at a time through file number 1; the form width is set before
    ''' the column is sized.
    ''' </summary>
    Friend Function Listar_Correos() As Boolean
        Width = 321
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Direcciones de Correo")
        db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        db1.Columns(0).Width = db1.Width - 50
        Dim fila As String
        Dim File = RutaMain.ToString & EmpFolder & "Clientes\Lsend_Mail.dat"
        Try
            FileOpen(1, File, OpenMode.Input)
            Do Until EOF(1)
                fila = LineInput(1)
                ' Mid from position 2 drops the first character of each line, so "#abc" becomes
                ' "abc". An empty line adds an empty row.
                db1.Rows.Add(Mid(fila, 2))
            Loop
            FileClose(1)
            If db1.RowCount > 0 Then Return True
            Return False
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Only sessions whose ncontroles1 is above zero are listed, sorted by user.
    ''' </summary>
    Friend Function ListarUsuariosCajasActivos() As Boolean
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, "Nombre de Usuarios - Operadores")
        db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomLeft
        db1.Columns(0).Width = db1.Width - 50
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select nusuario from sesions where ncontroles1>0 order by nusuario asc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            db1.Rows.Clear()
            For i = 0 To MyData.Rows.Count - 1
                db1.Rows.Add(MyData.Rows(i).Item("nusuario").ToString)
            Next
            CN_Close(CoN)
            If db1.RowCount > 0 Then Return True
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Records the clicked row so Proceder reads the same index later.
    ''' </summary>
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count < 1 Then Exit Sub
        Slrow1 = db1.CurrentRow.Index
    End Sub
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count < 1 Then Exit Sub
        Proceder()
    End Sub
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count < 1 Then Exit Sub
        Slrow1 = db1.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Enter (character 13) acts like a double-click.
    ''' </summary>
    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count < 1 Then Exit Sub
        If e.KeyChar = Chr(13) Then Proceder()
    End Sub
    ''' <summary>
    ''' Reads column 0 or 1 of row Slrow1 and writes it into another form's field. The form then
    ''' closes and disposes itself, except in mode 19. Mode 20 has no branch, so a selection there
    ''' does nothing and the dialog stays open.
    ''' </summary>
    Private Sub Proceder()
        If db1.Rows.Count < 1 Then Exit Sub
        If Mlonf = 9 Then
            Reportes.Yumanyitemp = db1.Item(0, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 11 Then
            RventasNew.TxtCriterio.Tag = ""
            RventasNew.TxtCriterio.Text = db1.Item(0, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 12 Then
            Reportes.Yumanyitemp = db1.Item(0, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 13 Then
            RventasNew.TxtCriterio.Tag = ""
            RventasNew.TxtCriterio.Text = db1.Item(0, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 14 Then
            RventasNew.TxtCriterio.Tag = ""
            ' Mode 14 keeps the seller ID in Tag and shows the name in Text; the empty Tag set
            ' just above is overwritten.
            RventasNew.TxtCriterio.Tag = db1.Item(0, Slrow1).Value
            RventasNew.TxtCriterio.Text = db1.Item(1, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 15 Then
            Clientes.txtidvende.Text = db1.Item(0, Slrow1).Value
            Clientes.txtvenden.Text = db1.Item(1, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 16 Then
            Clientes.lblidvende.Text = db1.Item(0, Slrow1).Value
            Clientes.lblvende1.Text = db1.Item(1, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 17 Then
            Presupuestos.lblmultiseller.Text = db1.Item(0, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 18 Then
            ventas.lblmultiseller.Text = db1.Item(0, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 19 Then
            ' Mode 19 appends addresses and leaves the dialog open so several can be picked. With
            ' "a;b" the result is "a;b;c". With "a;" or "a," nothing is inserted, giving "a;c".
            If enviarcorreo.txtrecip.Text = "" Then
                enviarcorreo.txtrecip.Text = db1.Item(0, Slrow1).Value
            Else
                ' The check uses the trimmed text, but the appended value goes after the untrimmed
                ' text, so "a, " becomes "a, c".
                If Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Trim(enviarcorreo.txtrecip.Text), 1) = "," Or
                Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Trim(enviarcorreo.txtrecip.Text), 1) = ";" Then
                    enviarcorreo.txtrecip.Text += db1.Item(0, Slrow1).Value
                Else
                    enviarcorreo.txtrecip.Text += ";" & db1.Item(0, Slrow1).Value
                End If
            End If
        ElseIf Mlonf = 21 Then
            Cuenta.LblCriterioFinal.Text = db1.Item(1, Slrow1).Value
            ' Val turns the ID text into a number; text without a leading number gives 0.
            Cuenta.LblCriterioFinal.Tag = Val(db1.Item(0, Slrow1).Value)
            Close()
            Dispose()
        ElseIf Mlonf = 22 Then
            Reportes.Yumanyitemp = db1.Item(0, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 23 Then
            ventas.lblvendId.Text = db1.Item(0, Slrow1).Value
            Close()
            Dispose()
        ElseIf Mlonf = 24 Then
            Presupuestos.lblvendId.Text = db1.Item(0, Slrow1).Value
            Close()
            Dispose()
        End If

    End Sub
    ''' <summary>
    ''' Stores the mode, sets the caption and returns the loader's result. Modes 9 and 13 list
    ''' equipment, 11 and 12 users, 19 mail addresses, 20 active operators, and 14 to 18 and 21 to
    ''' 24 sellers. Any other code leaves the grid untouched and returns False.
    ''' </summary>
    Friend Function PrepararListados(ncodirto As Integer) As Boolean
        PrepararListados = False
        Mlonf = ncodirto
        If Mlonf = 9 Then
            Text = "Listar Equipos"
            PrepararListados = ListaEquipos()
        ElseIf Mlonf = 11 Then
            Text = "Listar Usuarios"
            PrepararListados = ListarUsuarios()
        ElseIf Mlonf = 12 Then
            Text = "Listar Usuarios"
            PrepararListados = ListarUsuarios()
        ElseIf Mlonf = 13 Then
            Text = "Listar Equipos"
            PrepararListados = ListaEquipos()
        ElseIf Mlonf = 14 Then
            Text = "Listar Vendedores"
            PrepararListados = Listar_Vendedores()
        ElseIf Mlonf = 15 Then
            Text = "Listar Vendedores"
            PrepararListados = Listar_Vendedores()
        ElseIf Mlonf = 16 Then
            Text = "Listar Vendedores"
            PrepararListados = Listar_Vendedores()
        ElseIf Mlonf = 17 Then
            Text = "Listar Vendedores"
            PrepararListados = Listar_Vendedores()
        ElseIf Mlonf = 18 Then
            Text = "Listar Vendedores"
            PrepararListados = Listar_Vendedores()
        ElseIf Mlonf = 19 Then
            Text = "Listar Vendedores"
            PrepararListados = Listar_Correos()
        ElseIf Mlonf = 20 Then
            Text = "Listar Usuarios - Operadores de Caja (Activos)"
            PrepararListados = ListarUsuariosCajasActivos()
        ElseIf Mlonf = 21 Then
            Text = "Listar Vendedores"
            PrepararListados = Listar_Vendedores()
        ElseIf Mlonf = 22 Then
            Text = "Listar Vendedores"
            PrepararListados = Listar_Vendedores()
        ElseIf Mlonf = 23 Then
            Text = "Listar Vendedores"
            PrepararListados = Listar_Vendedores()
        ElseIf Mlonf = 24 Then
            Text = "Listar Vendedores"
            PrepararListados = Listar_Vendedores()
        End If
    End Function

    ''' <summary>
    ''' Does nothing, so the grid stays empty until PrepararListados is called.
    ''' </summary>
    Private Sub Listasimple_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub
End Class
