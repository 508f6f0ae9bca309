Imports MySql.Data.MySqlClient

''' <summary>
''' Empresas Filiales (tabla filiales): cada filial es la base de datos de otra empresa, en este
''' servidor o en otro. lblcambioprocess dice qué cambio se aplica en todas ellas: "Normalizar
''' Caracteristicas Producto" iguala en cada filial la tabla mlinea del tipo que nombra
''' LblParametros (Departamentos, Sub-Departamentos, Clasificación o Marcas); LblSentencias1 y
''' LblSentencias2 son sentencias a ejecutar en cada filial.
''' </summary>
Public Class EmpresasFilialesMain
    ''' <summary>
    ''' Holds the idfil of the row loaded into the edit boxes. A value of 0 means a new row, so
    ''' saving inserts instead of updating, and the delete button does nothing.
    ''' </summary>
    Private IdActual As Integer = 0

    Private Sub EmpresasFilialesMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtInforma.Text = ""
        ' Applying is possible only when a change has been named. An empty label or the "Ningún
        ' cambio por implementar" text leaves the button disabled.
        BtnAplicar.Enabled = (lblcambioprocess.Text <> "Ningún cambio por implementar" And lblcambioprocess.Text <> "")
        CargarFiliales()
    End Sub

    Private Sub CargarFiliales()
        ' The grid is cleared before connecting, so it stays empty if the connection to the main
        ' database fails.
        Db1.Rows.Clear()
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Dim Comando As New MySqlCommand("select idfil, fil_name, fil_ip, fil_base, fil_observa from filiales order by idfil asc;", CoN)
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                While Lector.Read
                    Db1.Rows.Add(Lector("idfil").ToString, Lector("fil_name").ToString, Lector("fil_ip").ToString, Lector("fil_base").ToString, Lector("fil_observa").ToString)
                End While
            End Using
        Catch ex As Exception
            MsgBox("¡No se pudieron leer las Empresas Filiales!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Empresas Filiales")
        End Try
        ' Runs after the catch as well, so the connection is closed even when reading fails
        ' partway.
        CN_Close(CoN)
    End Sub

    Private Sub Db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        If Db1.CurrentRow Is Nothing Then Exit Sub
        Dim Fila As DataGridViewRow = Db1.CurrentRow
        ' Val turns empty or non-numeric id text into 0, so such a row behaves as a new record
        ' when saved.
        IdActual = CInt(Val(Convert.ToString(Fila.Cells(0).Value)))
        TxtNombre.Text = Convert.ToString(Fila.Cells(1).Value)
        TxtIp.Text = Convert.ToString(Fila.Cells(2).Value)
        TxtBase.Text = Convert.ToString(Fila.Cells(3).Value)
        TxtObserva.Text = Convert.ToString(Fila.Cells(4).Value)
    End Sub

    Private Sub BtnNuevo_Click(sender As Object, e As EventArgs) Handles BtnNuevo.Click
        ' Resetting the id to 0 makes the next save an insert rather than an update of the last
        ' clicked row.
        IdActual = 0
        TxtNombre.Text = "" : TxtIp.Text = "" : TxtBase.Text = "" : TxtObserva.Text = ""
        TxtNombre.Focus()
    End Sub

    Private Sub BtnGuardar_Click(sender As Object, e As EventArgs) Handles BtnGuardar.Click
        If Trim(TxtNombre.Text) = "" Or Trim(TxtIp.Text) = "" Or Trim(TxtBase.Text) = "" Then
            MsgBox("¡Debe indicar el nombre, la dirección IP y la base de datos de la Filial!", MsgBoxStyle.Exclamation, "Empresas Filiales")
            Exit Sub
        End If
        ' The comparison ignores case, so "LOCALHOST" with the same database name as the current
        ' company is rejected too.
        If Trim(TxtIp.Text).ToUpper = Ser_localHost.ToUpper And Trim(TxtBase.Text).ToUpper = DBGlobal.ToUpper Then
            MsgBox("¡Una filial no puede ser la misma empresa!", MsgBoxStyle.Exclamation, "Empresas Filiales")
            Exit Sub
        End If
        Dim Sentencia As String
        If IdActual = 0 Then
            ' The new id is one above the current maximum. On an empty table IFNULL gives 0, so
            ' the first row gets id 1.
            Sentencia = "INSERT INTO filiales(idfil, fil_name, fil_ip, fil_base, fil_observa) SELECT IFNULL(MAX(idfil),0)+1, @nombre, @ip, @base, @observa FROM filiales;"
        Else
            Sentencia = "UPDATE filiales SET fil_name=@nombre, fil_ip=@ip, fil_base=@base, fil_observa=@observa WHERE idfil=@id;"
        End If
        If EjecutarFilial(Sentencia) Then
            MsgBox("¡Filial guardada satisfactoriamente!", MsgBoxStyle.Information, "Empresas Filiales")
            CargarFiliales()
        End If
    End Sub

    Private Sub BtnEliminar_Click(sender As Object, e As EventArgs) Handles BtnEliminar.Click
        If IdActual = 0 Then Exit Sub
        ' Only an explicit "No" cancels. The delete uses IdActual, which is never 0 here because
        ' of the check above.
        If MsgBox("¿Desea eliminar la Filial " & TxtNombre.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Empresas Filiales") = MsgBoxResult.No Then Exit Sub
        If EjecutarFilial("DELETE FROM filiales WHERE idfil=@id;") Then
            ' Clears the edit boxes and resets IdActual, so the deleted row cannot be saved again
            ' by mistake.
            BtnNuevo.PerformClick()
            CargarFiliales()
        End If
    End Sub

    Private Function EjecutarFilial(ByVal Sentencia As String) As Boolean
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            Dim Comando As New MySqlCommand(Sentencia, CoN)
            ' The name is stored trimmed and in upper case, while the observation is stored
            ' exactly as typed.
            Comando.Parameters.AddWithValue("@nombre", Trim(TxtNombre.Text).ToUpper)
            Comando.Parameters.AddWithValue("@ip", Trim(TxtIp.Text))
            Comando.Parameters.AddWithValue("@base", Trim(TxtBase.Text))
            Comando.Parameters.AddWithValue("@observa", TxtObserva.Text)
            Comando.Parameters.AddWithValue("@id", IdActual)
            Comando.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡Imposible guardar los cambios!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Empresas Filiales")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Aplica lblcambioprocess en cada filial listada y escribe lo hecho en TxtInforma.
    ''' </summary>
    Private Sub BtnAplicar_Click(sender As Object, e As EventArgs) Handles BtnAplicar.Click
        If Db1.Rows.Count = 0 Then
            MsgBox("¡No hay Empresas Filiales listadas!", MsgBoxStyle.Exclamation, "Empresas Filiales")
            Exit Sub
        End If
        Dim Lineas As New DataTable
        ' The mlinea rows are read only for this process. For any other change, Lineas stays empty
        ' and the per-filial loop below only runs the two statements.
        If lblcambioprocess.Text = "Normalizar Caracteristicas Producto" Then
            If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
            Try
                Dim Comando As New MySqlCommand("select lcodigo, llinea, lcodigosub from mlinea where ltipolinea=@tipo order by llinea asc;", CoN)
                Comando.Parameters.AddWithValue("@tipo", TipoLinea())
                Dim Adaptador As New MySqlDataAdapter(Comando)
                Adaptador.Fill(Lineas)
            Catch ex As Exception
                ' A read failure is logged but does not stop the run. Each filial then gets the
                ' statements with whatever rows were read.
                TxtInforma.Text &= "!!! ERROR: " & ex.Message & vbCrLf
            End Try
            CN_Close(CoN)
        End If
        Dim Errores As Integer = 0
        ' Each filial gets its own connection, built from the server and database columns of the
        ' grid row and the same user and password as the main database.
        For Each Fila As DataGridViewRow In Db1.Rows
            TxtInforma.Text &= "*** Filial (" & Convert.ToString(Fila.Cells(1).Value) & ") ***" & vbCrLf
            ' Repaints the form so each filial's log line shows before its slower remote work
            ' starts.
            Me.Refresh()
            Dim Constructor As New MySqlConnectionStringBuilder
            Constructor.Server = Convert.ToString(Fila.Cells(2).Value)
            Constructor.Database = Convert.ToString(Fila.Cells(3).Value)
            Constructor.UserID = UserDordaBexRoot
            Constructor.Password = PassDordaBexRoot
            Try
                Using ConFilial As New MySqlConnection(Constructor.ToString)
                    ConFilial.Open()
                    ' The two statements run in this order. An empty label is skipped.
                    For Each Sentencia As String In New String() {LblSentencias1.Text, LblSentencias2.Text}
                        If Sentencia <> "" Then
                            Dim Orden As New MySqlCommand(Sentencia, ConFilial)
                            Orden.ExecuteNonQuery()
                        End If
                    Next
                    For Each Linea As DataRow In Lineas.Rows
                        Dim Comando As New MySqlCommand("UPDATE mlinea SET llinea=@linea, lcodigosub=@sub WHERE lcodigo=@codigo AND ltipolinea=@tipo;", ConFilial)
                        Comando.Parameters.AddWithValue("@linea", Linea("llinea").ToString.ToUpper)
                        Comando.Parameters.AddWithValue("@sub", Val(Linea("lcodigosub").ToString))
                        Comando.Parameters.AddWithValue("@codigo", Val(Linea("lcodigo").ToString))
                        Comando.Parameters.AddWithValue("@tipo", TipoLinea())
                        ' If the update matches no row, the same command is reused with insert
                        ' text and the same parameters, so missing codes are added.
                        If Comando.ExecuteNonQuery() = 0 Then
                            Comando.CommandText = "INSERT INTO mlinea(ltipolinea, lcodigo, llinea, lcodigosub) VALUES(@tipo, @codigo, @linea, @sub);"
                            Comando.ExecuteNonQuery()
                        End If
                    Next
                    ' Written only after every statement and line for this filial has succeeded.
                    TxtInforma.Text &= "(*) " & lblcambioprocess.Text & " " & LblParametros.Text & ": Cambios Satisfactorios." & vbCrLf
                End Using
            Catch ex As Exception
                ' A failure ends work on this filial only, and the loop moves on to the next row.
                ' Statements already executed there stay applied, because no transaction is used.
                Errores += 1
                TxtInforma.Text &= "!!! ERROR: (No hay comunicación con la Filial) " & ex.Message & vbCrLf
            End Try
        Next
        ' The summary message appears only when no filial failed. Otherwise the log in TxtInforma
        ' is the only report.
        If Errores = 0 Then MsgBox("¡Cambios aplicados en las Empresas Filiales!", MsgBoxStyle.Information, "Empresas Filiales")
    End Sub

    Private Function TipoLinea() As Integer
        ' "Departamentos" and any unrecognized text both fall through to type 0.
        Select Case LblParametros.Text
            Case "Marcas" : Return 3
            Case "Clasificación" : Return 2
            Case "Sub-Departamentos" : Return 1
        End Select
        Return 0
    End Function

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
