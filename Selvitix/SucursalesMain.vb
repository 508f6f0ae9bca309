Imports MySql.Data.MySqlClient

''' <summary>
''' Lista de Sucursales (tabla Sucursal). Con lblopcione "Sucursales" se registran y se conecta
''' el programa a la base de datos de una sucursal; desde Traslados un doble click la selecciona
''' como destino del traslado o como criterio de consulta.
''' </summary>
Public Class SucursalesMain
    ''' <summary>
    ''' IdActual holds the idsuc of the row last clicked. A value of 0 means no Sucursal is
    ''' selected, so Guardar inserts a new row and Eliminar and Conectar exit without doing
    ''' anything.
    ''' </summary>
    Private IdActual As Integer = 0

    Private Sub SucursalesMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Nuevo, Guardar, Eliminar and Conectar are enabled only when lblopcione reads
        ' "Sucursales". The two selection modes opened from Traslados leave the list read-only.
        Dim Gestion As Boolean = (lblopcione.Text = "Sucursales")
        BtnNuevo.Enabled = Gestion : BtnGuardar.Enabled = Gestion : BtnEliminar.Enabled = Gestion : BtnConectar.Enabled = Gestion
        CargarSucursales()
    End Sub

    Private Sub CargarSucursales()
        Db1.DataSource = Nothing
        ' If the connection fails, the method exits silently and the grid stays empty, because
        ' DataSource was already cleared.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Dim Tabla As New DataTable
        Try
            Dim Adaptador As New MySqlDataAdapter(New MySqlCommand("select idsuc AS 'Nro. Suc.', suc_name AS 'Nombre Sucursal', suc_ip AS 'Dirección IP', suc_equipo AS 'Base de Datos', suc_folder AS 'Ruta de Datos', suc_observa AS Observaciones from Sucursal order by idsuc asc;", CoN))
            Adaptador.Fill(Tabla)
            Db1.DataSource = Tabla
        Catch ex As Exception
            MsgBox("¡No se pudieron leer las Sucursales!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Sucursales")
        End Try
        ' Reached after both a successful fill and a caught error, so the connection is closed
        ' either way.
        CN_Close(CoN)
    End Sub

    Private Sub Db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        If Db1.CurrentRow Is Nothing Then Exit Sub
        Dim Fila As DataGridViewRow = Db1.CurrentRow
        ' Val and CInt turn an empty or non-numeric first cell into 0, which the other handlers
        ' then treat as no selection.
        IdActual = CInt(Val(Convert.ToString(Fila.Cells(0).Value)))
        TxtNombre.Text = Convert.ToString(Fila.Cells(1).Value)
        TxtIp.Text = Convert.ToString(Fila.Cells(2).Value)
        TxtBase.Text = Convert.ToString(Fila.Cells(3).Value)
        TxtRuta.Text = Convert.ToString(Fila.Cells(4).Value)
        TxtObserva.Text = Convert.ToString(Fila.Cells(5).Value)
    End Sub

    Private Sub Db1_DoubleClick(sender As Object, e As EventArgs) Handles Db1.DoubleClick
        If Db1.CurrentRow Is Nothing Then Exit Sub
        ' Runs the click handler first so that IdActual and the text boxes hold the double-clicked
        ' row before it is used below.
        Db1_Click(sender, e)
        Select Case lblopcione.Text
            Case "Seleccionar Sucursal"
                Traslados.EsunTRasladoASucursaloNo(1, IdActual)
                Me.Close()
            Case "Seleccionar Sucursal para consulta"
                Traslados.LblElcriterio.Tag = IdActual
                Traslados.LblElcriterio.Text = IdActual
                Me.Close()
            Case Else
                ' Any other label text, including "Sucursales", connects to the double-clicked
                ' Sucursal.
                BtnConectar.PerformClick()
        End Select
    End Sub

    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click
        IdActual = 0
        TxtNombre.Text = "" : TxtIp.Text = "" : TxtBase.Text = "" : TxtRuta.Text = "" : TxtObserva.Text = ""
        TxtNombre.Focus()
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        ' Name, IP and database are required. Ruta and Observaciones may be left empty.
        If Trim(TxtNombre.Text) = "" Or Trim(TxtIp.Text) = "" Or Trim(TxtBase.Text) = "" Then
            MsgBox("¡Debe indicar el nombre, la dirección IP y la base de datos de la Sucursal!", MsgBoxStyle.Exclamation, "Sucursales")
            Exit Sub
        End If
        Dim Sentencia As String
        If IdActual = 0 Then
            ' The new id is computed inside the statement as the highest idsuc plus one. For
            ' example, existing ids 1, 2 and 5 give 6, and an empty table gives 1 through IFNULL.
            ' suc_anun always starts at 0.
            Sentencia = "INSERT INTO Sucursal(idsuc, suc_name, suc_ip, suc_equipo, suc_folder, suc_observa, suc_anun) SELECT IFNULL(MAX(idsuc),0)+1, @nombre, @ip, @base, @ruta, @observa, 0 FROM Sucursal;"
        Else
            Sentencia = "UPDATE Sucursal SET suc_name=@nombre, suc_ip=@ip, suc_equipo=@base, suc_folder=@ruta, suc_observa=@observa WHERE idsuc=@id;"
        End If
        If EjecutarSucursal(Sentencia) Then
            MsgBox("¡Sucursal guardada satisfactoriamente!", MsgBoxStyle.Information, "Sucursales")
            CargarSucursales()
        End If
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        If IdActual = 0 Then Exit Sub
        If MsgBox("¿Desea eliminar la Sucursal " & TxtNombre.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Sucursales") = MsgBoxResult.No Then Exit Sub
        If EjecutarSucursal("DELETE FROM Sucursal WHERE idsuc=@id;") Then
            ' Resets IdActual to 0 and clears the boxes so the deleted row is no longer the
            ' current one.
            BtnNuevo.PerformClick()
            CargarSucursales()
        End If
    End Sub

    ''' <summary>
    ''' All six parameters are bound for every statement, and each statement uses only the ones it
    ''' names. The name is stored trimmed and in upper case, while Observaciones is stored as typed.
    ''' </summary>
    Private Function EjecutarSucursal(ByVal Sentencia As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            Dim Comando As New MySqlCommand(Sentencia, CoN)
            Comando.Parameters.AddWithValue("@nombre", Trim(TxtNombre.Text).ToUpper)
            Comando.Parameters.AddWithValue("@ip", Trim(TxtIp.Text))
            Comando.Parameters.AddWithValue("@base", Trim(TxtBase.Text))
            Comando.Parameters.AddWithValue("@ruta", Trim(TxtRuta.Text))
            Comando.Parameters.AddWithValue("@observa", TxtObserva.Text)
            Comando.Parameters.AddWithValue("@id", IdActual)
            Comando.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡Imposible guardar los cambios!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Sucursales")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Pasa el programa a la base de datos de la Sucursal; "Finalizar conexión" en Main vuelve a la
    ''' empresa propia.
    ''' </summary>
    Private Sub BtnConectar_Click(sender As Object, e As EventArgs) Handles BtnConectar.Click
        If IdActual = 0 Then Exit Sub
        ' The current server and database are saved so that a failed connection can restore them.
        Dim Anterior() As String = {Ser_localHost, DBGlobal}
        CN_Close(CoN)
        ' Ser_localHost and DBGlobal are globals, so every later ConectaLe call in the program
        ' uses the Sucursal's IP and database.
        Ser_localHost = Trim(TxtIp.Text)
        DBGlobal = Trim(TxtBase.Text)
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Ser_localHost = Anterior(0) : DBGlobal = Anterior(1)
            MsgBox("¡No se pudo conectar con la Sucursal " & TxtNombre.Text & "!", MsgBoxStyle.Exclamation, "Sucursales")
            Exit Sub
        End If
        ' The connection here only tests that the Sucursal is reachable, and it is closed before
        ' the form hands control back to Main.
        CN_Close(CoN)
        Soy_Sucursal = True
        Main.LblSuc.Text = "Sucursal " & IdActual & " " & TxtNombre.Text
        Main.BtnFinSucursal.Visible = True
        Me.Close()
        ' Called after Me.Close, once Soy_Sucursal and the Main labels already reflect the
        ' Sucursal.
        Main.UpdateHeres()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
