Imports MySql.Data.MySqlClient

''' <summary>
''' Inventario de Insumos y artículos internos (tabla insumos): lo que el negocio consume y no
''' vende; cada entrada o salida cambia la existencia del insumo.
''' </summary>
Public Class InsumosInv
    ''' <summary>
    ''' Id of the insumo loaded in the form, or 0 when none is loaded. Db1_Click sets it from grid
    ''' column 0 and LimpiarInsumo resets it. While it is 0, saving inserts a new row, and movements
    ''' and deletion do nothing.
    ''' </summary>
    Private IdActual As Integer = 0

    Private Sub InsumosInv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(5, 7)
        ' The four currencies are added in a fixed order because a list position is what gets
        ' stored in insmoneda. They must be in place before LimpiarInsumo sets SelectedIndex to 0.
        CmbMoneda.Items.Clear()
        CmbMoneda.Items.Add(Mone.ToString)
        CmbMoneda.Items.Add(Monex1.ToString)
        CmbMoneda.Items.Add(Monex2.ToString)
        CmbMoneda.Items.Add(Monex3.ToString)
        LimpiarInsumo()
        CargarInsumos()
    End Sub

    Private Sub CargarInsumos()
        ' The grid is emptied before connecting, so a failed connection leaves it empty.
        Db1.Rows.Clear()
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Dim Comando As New MySqlCommand("select insid, insdescribe, insunidad, inscantidad, inscosto, insmoneda from insumos where insdescribe like @buscar order by insdescribe asc;", CoN)
            ' The text is wrapped in % for a contains match. An empty search box lists every
            ' insumo.
            Comando.Parameters.AddWithValue("@buscar", "%" & Trim(TxtBuscar.Text) & "%")
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                While Lector.Read
                    Dim Nmoneda As Integer = Val(Lector("insmoneda").ToString)
                    Dim Smoneda As String = ""
                    ' insmoneda is read as a position in CmbMoneda. For example, 2 shows Monex2. A
                    ' value outside 0 to 3 leaves the currency cell blank.
                    If Nmoneda >= 0 And Nmoneda < CmbMoneda.Items.Count Then Smoneda = CmbMoneda.Items(Nmoneda).ToString
                    Db1.Rows.Add(Lector("insid").ToString, Lector("insdescribe").ToString, Lector("insunidad").ToString, My_Formati(CDbl(Lector("inscantidad")), DecTot, 0), My_Formati(CDbl(Lector("inscosto")), DecTot, 0), Smoneda)
                End While
            End Using
        Catch ex As Exception
            ' A read error, such as a value CDbl cannot convert, stops the loop. Rows added before
            ' it stay in the grid.
            MsgBox("¡No se pudo leer el inventario de Insumos!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Insumos")
        End Try
        ' Reached after both success and failure, so the connection is always released here.
        CN_Close(CoN)
    End Sub

    Private Sub LimpiarInsumo()
        IdActual = 0
        txtdescribe.Text = "" : txtunidad.Text = "UND" : txtcantidad.Text = "0" : txtcosto.Text = "0" : txtmovimiento.Text = "0"
        CmbMoneda.SelectedIndex = 0
    End Sub

    Private Sub Db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        If Db1.CurrentRow Is Nothing Then Exit Sub
        Dim Fila As DataGridViewRow = Db1.CurrentRow
        ' The grid columns follow the select order: id, description, unit, quantity, cost,
        ' currency.
        IdActual = CInt(Val(Convert.ToString(Fila.Cells(0).Value)))
        txtdescribe.Text = Convert.ToString(Fila.Cells(1).Value)
        txtunidad.Text = Convert.ToString(Fila.Cells(2).Value)
        txtcantidad.Text = Convert.ToString(Fila.Cells(3).Value)
        txtcosto.Text = Convert.ToString(Fila.Cells(4).Value)
        ' The currency is chosen by its text, which matches the item CargarInsumos looked up.
        CmbMoneda.Text = Convert.ToString(Fila.Cells(5).Value)
        txtmovimiento.Text = "0"
    End Sub

    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click
        LimpiarInsumo()
        txtdescribe.Focus()
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If Trim(txtdescribe.Text) = "" Then
            MsgBox("¡Escriba la descripción del insumo!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtdescribe.Focus()
            Exit Sub
        End If
        ' Both values must pass IsNumeric here, because EjecutarInsumo converts both boxes with
        ' CDbl for every statement.
        If Not IsNumeric(txtcantidad.Text) Or Not IsNumeric(txtcosto.Text) Then
            MsgBox("¡Escriba una existencia y un costo válidos!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        Dim Sentencia As String
        ' IdActual decides between INSERT and UPDATE. The same parameter set serves both.
        If IdActual = 0 Then
            Sentencia = "INSERT INTO insumos(insdescribe, insunidad, inscantidad, inscosto, insmoneda) VALUES(@describe, @unidad, @cantidad, @costo, @moneda);"
        Else
            Sentencia = "UPDATE insumos SET insdescribe=@describe, insunidad=@unidad, inscantidad=@cantidad, inscosto=@costo, insmoneda=@moneda WHERE insid=@id;"
        End If
        If EjecutarInsumo(Sentencia, 0) Then
            MsgBox("¡Insumo guardado satisfactoriamente!", MsgBoxStyle.Information, "Insumos")
            LimpiarInsumo()
            CargarInsumos()
        End If
    End Sub

    ''' <summary>
    ''' Entrada (signo 1) o salida (signo -1) de la cantidad escrita en txtmovimiento; una salida
    ''' mayor que la existencia se rechaza.
    ''' </summary>
    Private Sub MoverInsumo(ByVal Signo As Integer)
        If IdActual = 0 Then Exit Sub
        ' OrElse keeps CDbl from running on non-numeric text. Zero or negative amounts are
        ' rejected.
        If Not IsNumeric(txtmovimiento.Text) OrElse CDbl(Reemplazardecimales(txtmovimiento.Text)) <= 0 Then
            MsgBox("¡Escriba la cantidad a mover!", MsgBoxStyle.Exclamation, "Insumos")
            txtmovimiento.Focus()
            Exit Sub
        End If
        ' Only exits are checked, and they are checked against the existence shown in txtcantidad.
        ' With 5 in stock, an exit of 7 is refused, while an exit of 5 leaves 0.
        If Signo < 0 And CDbl(Reemplazardecimales(txtmovimiento.Text)) > CDbl(Reemplazardecimales(txtcantidad.Text)) Then
            MsgBox("¡No hay existencia suficiente de " & txtdescribe.Text & "!", MsgBoxStyle.Exclamation, "Insumos")
            Exit Sub
        End If
        ' The signed amount is added in SQL instead of writing txtcantidad back. An entry of 3 on
        ' a stock of 10 sends +3 and gives 13, and an exit of 3 sends -3 and gives 7.
        If EjecutarInsumo("UPDATE insumos SET inscantidad=inscantidad+@mueve WHERE insid=@id;", Signo * CDbl(Reemplazardecimales(txtmovimiento.Text))) Then
            LimpiarInsumo()
            CargarInsumos()
        End If
    End Sub

    Private Sub BtnEntrada_Click(sender As Object, e As EventArgs) Handles BtnEntrada.Click
        MoverInsumo(1)
    End Sub

    Private Sub BtnSalida_Click(sender As Object, e As EventArgs) Handles BtnSalida.Click
        MoverInsumo(-1)
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        If IdActual = 0 Then Exit Sub
        ' Answering No leaves the record and the form unchanged.
        If MsgBox("¿Desea eliminar el insumo " & txtdescribe.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Insumos") = MsgBoxResult.No Then Exit Sub
        If EjecutarInsumo("DELETE FROM insumos WHERE insid=@id;", 0) Then
            LimpiarInsumo()
            CargarInsumos()
        End If
    End Sub

    ''' <summary>
    ''' Every statement gets all seven parameters, and each statement uses only the ones it names.
    ''' Mueve is 0 for all callers except MoverInsumo. Callers reload the grid only when this
    ''' returns True.
    ''' </summary>
    Private Function EjecutarInsumo(ByVal Sentencia As String, ByVal Mueve As Double) As Boolean
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            Dim Comando As New MySqlCommand(Sentencia, CoN)
            Comando.Parameters.AddWithValue("@describe", Trim(txtdescribe.Text).ToUpper)
            Comando.Parameters.AddWithValue("@unidad", Trim(txtunidad.Text).ToUpper)
            Comando.Parameters.AddWithValue("@cantidad", CDbl(Reemplazardecimales(txtcantidad.Text)))
            Comando.Parameters.AddWithValue("@costo", CDbl(Reemplazardecimales(txtcosto.Text)))
            ' Math.Max turns -1, meaning no currency selected, into 0, the first currency.
            Comando.Parameters.AddWithValue("@moneda", Math.Max(CmbMoneda.SelectedIndex, 0))
            Comando.Parameters.AddWithValue("@mueve", Mueve)
            Comando.Parameters.AddWithValue("@id", IdActual)
            Comando.ExecuteNonQuery()
            ' The connection is closed in both branches before returning.
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡Imposible guardar los cambios!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Insumos")
            Return False
        End Try
    End Function

    Private Sub TxtBuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBuscar.KeyPress
        ' Chr(13) is Enter, so the search runs only when the user presses Enter, not on each
        ' keystroke.
        If e.KeyChar = Chr(13) Then CargarInsumos()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
