Imports MySql.Data.MySqlClient

''' <summary>
''' Terminal de Recolección: se cuentan los productos de una ubicación (código y cantidad contada) y
''' se guarda un archivo "Pro….csa" en Servicios\DTColect\, el que procesa el Administrador de Datos
''' Recolectados (scanpalm). Cada línea: código;producto;recolectado;id dep.;id s-dep.;ubicación;extras
''' </summary>
Public Class SelfdataColect

    ''' <summary>
    ''' Index 0 is "Existencia Local" and indexes 1 to 10 are "Deposito 1" to "Deposito 10". The
    ''' save writes this index as the location field, not the text.
    ''' </summary>
    Private Sub SelfdataColect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbubica.Items.Clear()
        cmbubica.Items.Add("Existencia Local")
        For i As Integer = 1 To 10
            cmbubica.Items.Add("Deposito " & i)
        Next
        cmbubica.SelectedIndex = 0
        db1.Rows.Clear()
        Sumar()
    End Sub

    ''' <summary>
    ''' Sumar rebuilds the summary from column 2 (the counted quantity) on every call instead of
    ''' keeping a running total, so each path that changes rows calls it afterwards. For example,
    ''' rows counted 3 and 2.5 show "2 Productos, 5.5 Unidades recolectadas".
    ''' </summary>
    Private Sub Sumar()
        Dim Total As Double = 0
        For i As Integer = 0 To db1.Rows.Count - 1
            Total += CDbl(db1.Item(2, i).Value)
        Next
        lbltotal.Text = db1.Rows.Count & " Productos, " & Total & " Unidades recolectadas"
    End Sub

    Private Sub btnagregar_Click(sender As Object, e As EventArgs) Handles btnagregar.Click
        ' Trimming and upper-casing make the grid search and the productos lookup compare the same
        ' form of the code. A blank code is ignored without a message.
        Dim Ncodigo As String = Trim(txtcodigo.Text).ToUpper
        If Ncodigo = "" Then Exit Sub
        ' OrElse stops CDbl from running on non-numeric text. Zero passes, so a product can be
        ' recorded as counted 0.
        If Not IsNumeric(txtcant.Text) OrElse CDbl(txtcant.Text) < 0 Then
            MsgBox("¡Indique una cantidad válida!", MsgBoxStyle.Exclamation, "Recolección de Datos")
            txtcant.Focus()
            Exit Sub
        End If
        ' Un código contado otra vez suma a lo ya recolectado.
        For i As Integer = 0 To db1.Rows.Count - 1
            If CStr(db1.Item(0, i).Value) = Ncodigo Then
                ' A repeated code reuses the row's description and ids from its first lookup,
                ' without querying productos again.
                db1.Item(2, i).Value = CDbl(db1.Item(2, i).Value) + CDbl(txtcant.Text)
                txtcodigo.Text = "" : txtcant.Text = ""
                Sumar()
                txtcodigo.Focus()
                Exit Sub
            End If
        Next
        Dim Datos As New DataTable
        ' If the connection cannot be opened, nothing is added and the typed code and count stay
        ' in their boxes.
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            ' Products whose pden is 1 are not returned, so they are reported as nonexistent.
            Dim Comando As New MySqlCommand("select pdescribe, pdepaid, plinid from productos where pcode=@pcode and pden <> 1;", CoN)
            Comando.Parameters.AddWithValue("@pcode", Ncodigo)
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(Datos)
        Catch ex As Exception
        End Try
        CN_Close(CoN)
        ' A failed query also leaves Datos empty, so it ends in the same "no existe" message as an
        ' unknown code.
        If Datos.Rows.Count = 0 Then
            MsgBox("¡El Código " & Ncodigo & ", solicitado no existe!", MsgBoxStyle.Exclamation, "Producto No existente")
            txtcodigo.Focus()
            Exit Sub
        End If
        ' Grid columns are code, description, quantity, pdepaid and plinid. Semicolons in the
        ' description become commas because ";" separates fields in the saved file. Val turns a
        ' null or non-numeric id into 0.
        db1.Rows.Add(Ncodigo, Replace(Datos.Rows(0)("pdescribe").ToString, ";", ","), CDbl(txtcant.Text), Val(Datos.Rows(0)("pdepaid").ToString), Val(Datos.Rows(0)("plinid").ToString))
        ' One location is written for every row of a file, so the choice is locked while the grid
        ' has rows. It is unlocked again when the grid empties or after a save.
        cmbubica.Enabled = False
        txtcodigo.Text = "" : txtcant.Text = ""
        Sumar()
        txtcodigo.Focus()
    End Sub

    Private Sub txtcodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcodigo.KeyPress
        ' Enter moves from the code to the quantity, and Enter on the quantity adds the row.
        If e.KeyChar = Chr(13) Then txtcant.Focus()
    End Sub

    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        If e.KeyChar = Chr(13) Then btnagregar.PerformClick()
    End Sub

    Private Sub btnquitar_Click(sender As Object, e As EventArgs) Handles btnquitar.Click
        If db1.CurrentRow Is Nothing Then Exit Sub
        db1.Rows.Remove(db1.CurrentRow)
        If db1.Rows.Count = 0 Then cmbubica.Enabled = True
        Sumar()
    End Sub

    Private Sub btnguardar_Click(sender As Object, e As EventArgs) Handles btnguardar.Click
        If db1.Rows.Count = 0 Then
            MsgBox("¡No hay productos recolectados!", MsgBoxStyle.Exclamation, "Recolección de Datos")
            Exit Sub
        End If
        ' The pieces are joined with no separator added, so RutaMain and EmpFolder must supply
        ' their own backslashes.
        Dim Carpeta As String = RutaMain.ToString & EmpFolder & "Servicios\DTColect\"
        Dim Archivo As String = "Pro" & Format(Now, "yyyyMMddHHmmss") & ".csa"
        Try
            If My.Computer.FileSystem.DirectoryExists(Carpeta) = False Then My.Computer.FileSystem.CreateDirectory(Carpeta)
            Dim Lineas As New System.Text.StringBuilder
            For i As Integer = 0 To db1.Rows.Count - 1
                ' Each line ends with ";" after the location index, leaving the extras field
                ' empty. For example, "A1;Tornillo;12;3;7;0;" is 12 units counted in Existencia
                ' Local.
                Lineas.AppendLine(db1.Item(0, i).Value & ";" & db1.Item(1, i).Value & ";" & db1.Item(2, i).Value & ";" & db1.Item(3, i).Value & ";" & db1.Item(4, i).Value & ";" & cmbubica.SelectedIndex & ";")
            Next
            ' With append False, an existing file of the same name is replaced.
            My.Computer.FileSystem.WriteAllText(Carpeta & Archivo, Lineas.ToString, False)
        Catch ex As Exception
            MsgBox("¡No se pudo guardar el archivo de recolección!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Recolección de Datos")
            Exit Sub
        End Try
        MsgBox("¡Recolección guardada en " & Archivo & "!", MsgBoxStyle.Information, "Recolección de Datos")
        ' The grid is cleared only after a successful write. On failure the rows stay so the save
        ' can be retried.
        db1.Rows.Clear()
        cmbubica.Enabled = True
        Sumar()
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
