Imports MySql.Data.MySqlClient

''' <summary>
''' Inventario de Equipos y Mobiliario (tabla muebles). La marca se elige en Departamentos
''' (llamada 5) y el proveedor en proveedor (acción 7). Con lblllamada "OrdenSer" un doble click
''' pasa el mueble a la Orden de Servicio.
''' </summary>
Public Class muebles
    ''' <summary>
    ''' 0 means the fields hold a new item. Otherwise it is the mid of the row loaded by Db1_Click.
    ''' It chooses INSERT or UPDATE in BtnGuardar and blocks BtnEliminar when 0.
    ''' </summary>
    Private IdActual As Integer = 0

    Private Sub muebles_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(5, 7)
        ' Fields are reset before the first load, so the form opens in new-item mode, listing
        ' items whose description matches the empty search.
        LimpiarMueble()
        CargarMuebles()
    End Sub

    Private Sub CargarMuebles()
        ' Rows are cleared before connecting, so a failed connection shows an empty grid.
        Db1.Rows.Clear()
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Dim Comando As New MySqlCommand("select mid, mdescribe, mdepartamento, mmarca, mcolor, mprovee, mcosto, mubicacion, midmarca, midprov from muebles where mdescribe like @buscar order by mdescribe asc;", CoN)
            ' The search text is trimmed and wrapped in % on both sides, matching it anywhere in
            ' mdescribe.
            Comando.Parameters.AddWithValue("@buscar", "%" & Trim(TxtBuscar.Text) & "%")
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                While Lector.Read
                    ' Columns 0 to 9 here are the indices Db1_Click reads back. CDbl fails on a
                    ' null mcosto; the catch then shows the message and keeps rows already read.
                    ' The cost is shown as formatted text, and that text is what returns to
                    ' txtcosto.
                    Db1.Rows.Add(Lector("mid").ToString, Lector("mdescribe").ToString, Lector("mdepartamento").ToString, Lector("mmarca").ToString, Lector("mcolor").ToString, Lector("mprovee").ToString, My_Formati(CDbl(Lector("mcosto")), DecTot, 0), Lector("mubicacion").ToString, Lector("midmarca").ToString, Lector("midprov").ToString)
                End While
            End Using
        Catch ex As Exception
            MsgBox("¡No se pudo leer el inventario de Equipos y Mobiliario!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Equipos y Mobiliario")
        End Try
        ' The connection is closed on both the success and the error path.
        CN_Close(CoN)
    End Sub

    Private Sub LimpiarMueble()
        ' Resetting IdActual makes the next save an INSERT.
        IdActual = 0
        txtdescribe.Text = "" : txtdepart.Text = "" : txtmarca.Text = "" : txtidmarca.Text = ""
        ' Cost starts as "0" so a new item passes the IsNumeric check unless edited.
        txtcolor.Text = "" : txtprovee.Text = "" : txtidprov.Text = "" : txtcosto.Text = "0" : txtubica.Text = ""
    End Sub

    Private Sub Db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        If Db1.CurrentRow Is Nothing Then Exit Sub
        Dim Fila As DataGridViewRow = Db1.CurrentRow
        ' Val turns a blank or non-numeric id into 0, which makes a later save insert a new row
        ' instead of updating.
        IdActual = CInt(Val(Convert.ToString(Fila.Cells(0).Value)))
        txtdescribe.Text = Convert.ToString(Fila.Cells(1).Value)
        txtdepart.Text = Convert.ToString(Fila.Cells(2).Value)
        txtmarca.Text = Convert.ToString(Fila.Cells(3).Value)
        txtcolor.Text = Convert.ToString(Fila.Cells(4).Value)
        txtprovee.Text = Convert.ToString(Fila.Cells(5).Value)
        txtcosto.Text = Convert.ToString(Fila.Cells(6).Value)
        txtubica.Text = Convert.ToString(Fila.Cells(7).Value)
        txtidmarca.Text = Convert.ToString(Fila.Cells(8).Value)
        txtidprov.Text = Convert.ToString(Fila.Cells(9).Value)
    End Sub

    Private Sub Db1_DoubleClick(sender As Object, e As EventArgs) Handles Db1.DoubleClick
        ' Only a form opened with lblllamada "OrdenSer" hands the item on. Db1_Click is rerun so
        ' IdActual and the fields match the double-clicked row.
        If lblllamada.Text <> "OrdenSer" Or Db1.CurrentRow Is Nothing Then Exit Sub
        Db1_Click(sender, e)
        ' Orden de servicio "Mobiliario y Muebles": Nro. ID, Descripción, Departamento, Marca, Color.
        OrderServices.txte1.Text = IdActual
        OrderServices.txte2.Text = txtdescribe.Text
        OrderServices.txte3.Text = txtdepart.Text
        OrderServices.txte4.Text = txtmarca.Text
        OrderServices.txte5.Text = txtcolor.Text
        Me.Close()
    End Sub

    Private Sub cmdmarca_Click(sender As Object, e As EventArgs) Handles cmdmarca.Click
        ' Departamentos gets its call code before IniciaLocal and the modal show.
        Departamentos.lblllamada.Text = 5
        Departamentos.IniciaLocal(3)
        Departamentos.ShowDialog()
    End Sub

    Private Sub cmdprovee_Click(sender As Object, e As EventArgs) Handles cmdprovee.Click
        proveedor.lblaccion.Text = 7
        proveedor.ShowDialog()
    End Sub

    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click
        LimpiarMueble()
        txtdescribe.Focus()
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        ' Description is required and the cost must be numeric before any statement is built.
        If Trim(txtdescribe.Text) = "" Then
            MsgBox("¡Escriba la descripción del equipo o mueble!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtdescribe.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtcosto.Text) Then
            MsgBox("¡Escriba un costo válido!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtcosto.Focus()
            Exit Sub
        End If
        Dim Sentencia As String
        If IdActual = 0 Then
            Sentencia = "INSERT INTO muebles(mdescribe, mdepartamento, midmarca, mmarca, mcolor, midprov, mprovee, mcosto, mubicacion) VALUES(@describe, @depart, @idmarca, @marca, @color, @idprov, @provee, @costo, @ubica);"
        Else
            Sentencia = "UPDATE muebles SET mdescribe=@describe, mdepartamento=@depart, midmarca=@idmarca, mmarca=@marca, mcolor=@color, midprov=@idprov, mprovee=@provee, mcosto=@costo, mubicacion=@ubica WHERE mid=@id;"
        End If
        ' On failure EjecutarMueble has already shown the error, and the fields stay filled for
        ' correction.
        If EjecutarMueble(Sentencia) Then
            MsgBox("¡Equipo o mueble guardado satisfactoriamente!", MsgBoxStyle.Information, "Equipos y Mobiliario")
            LimpiarMueble()
            CargarMuebles()
        End If
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        ' Nothing to delete until a row has been loaded by a click.
        If IdActual = 0 Then Exit Sub
        If MsgBox("¿Desea eliminar " & txtdescribe.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Equipos y Mobiliario") = MsgBoxResult.No Then Exit Sub
        ' EjecutarMueble binds every parameter for any statement. The DELETE uses only @id from
        ' them.
        If EjecutarMueble("DELETE FROM muebles WHERE mid=@id;") Then
            LimpiarMueble()
            CargarMuebles()
        End If
    End Sub

    Private Function EjecutarMueble(ByVal Sentencia As String) As Boolean
        ' Returns False without a message when the connection cannot be opened.
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            Dim Comando As New MySqlCommand(Sentencia, CoN)
            ' Description, department and colour are trimmed and upper-cased. Brand and supplier
            ' names are stored as typed.
            Comando.Parameters.AddWithValue("@describe", Trim(txtdescribe.Text).ToUpper)
            Comando.Parameters.AddWithValue("@depart", Trim(txtdepart.Text).ToUpper)
            ' Val makes blank brand or supplier ids 0.
            Comando.Parameters.AddWithValue("@idmarca", CInt(Val(txtidmarca.Text)))
            Comando.Parameters.AddWithValue("@marca", txtmarca.Text)
            Comando.Parameters.AddWithValue("@color", Trim(txtcolor.Text).ToUpper)
            Comando.Parameters.AddWithValue("@idprov", CInt(Val(txtidprov.Text)))
            Comando.Parameters.AddWithValue("@provee", txtprovee.Text)
            ' The cost text, possibly the grid's formatted value, passes through
            ' Reemplazardecimales before CDbl. A failing conversion lands in the catch.
            Comando.Parameters.AddWithValue("@costo", CDbl(Reemplazardecimales(txtcosto.Text)))
            Comando.Parameters.AddWithValue("@ubica", Trim(txtubica.Text))
            ' For an INSERT IdActual is 0 and @id is not referenced.
            Comando.Parameters.AddWithValue("@id", IdActual)
            Comando.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡Imposible guardar los cambios!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Equipos y Mobiliario")
            Return False
        End Try
    End Function

    Private Sub TxtBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBuscar.KeyPress
        ' Enter reruns the search with the current text.
        If e.KeyChar = Chr(13) Then CargarMuebles()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
