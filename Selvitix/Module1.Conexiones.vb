Imports MySql.Data.MySqlClient

Partial Module Module1
    ''' <summary>
    ''' Seconds, for the connection timeout and the command timeout of the shared connections.
    ''' </summary>
    Friend Const TimeOutMainSql As Integer = 240
    ''' <summary>
    ''' Second shared connection, for a branch (sucursal) or the virtual store database.
    ''' </summary>
    Friend CoNsus As MySqlConnection

    ''' <summary>
    ''' Opens the shared CoN on the given server and database and makes sure MyCommand and
    ''' MyAdapter exist. An already open CoN is reused as is. A failure is written to the local
    ''' error log and returns False; the callers decide what to show.
    ''' </summary>
    Friend Function ConectaLe(Cserver As String, Cuser As String, Cpassword As String, CDataBase As String) As Boolean
        If MyCommand Is Nothing Then MyCommand = New MySqlCommand
        If MyAdapter Is Nothing Then MyAdapter = New MySqlDataAdapter
        MyCommand.CommandTimeout = TimeOutMainSql
        If CoN IsNot Nothing AndAlso CoN.State = ConnectionState.Open Then Return True

        Dim conSB As New MySqlConnectionStringBuilder
        conSB.Server = Cserver
        conSB.Database = CDataBase
        conSB.UserID = Cuser
        conSB.Password = Cpassword
        conSB.ConnectionTimeout = TimeOutMainSql

        CoN = New MySqlConnection(conSB.ToString)
        Try
            CoN.Open()
            MyCommand.Connection = CoN
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(If(TypeOf ex Is MySqlException, CType(ex, MySqlException).Number, Err.Number), ex.Message, "Conexión (" & Cserver & "-" & Cuser & "-" & CDataBase & ")")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Closes and releases a connection. A connection that is Nothing or already closed is
    ''' accepted, because callers close again in Finally after closing in the body.
    ''' </summary>
    Friend Sub CN_Close(cnx As MySqlConnection)
        If cnx Is Nothing Then Exit Sub
        Try
            cnx.Close()
            cnx.Dispose()
        Catch ex As Exception
            cnx.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs one statement on the shared connection and closes it. Returns True when the statement
    ''' ran without error. With Nmostrar = 1 a failure is also shown to the user; with 0 the
    ''' caller gives its own message. Every failure goes to the local error log with the SQL text.
    ''' Values given after Nmostrar go in as the parameters @p0, @p1, … in their order.
    ''' </summary>
    Friend Function CrearVarios(ByVal Nsentencia As String, ByVal Nmostrar As Integer, ByVal ParamArray Valores() As Object) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Comando As New MySqlCommand(Nsentencia, CoN)
        Comando.CommandTimeout = TimeOutMainSql
        For i As Integer = 0 To Valores.Length - 1
            Comando.Parameters.AddWithValue("@p" & i, Valores(i))
        Next
        Try
            Comando.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As MySqlException
            CN_Close(CoN)
            Errores_locales(ex.Number, ex.Message, Nsentencia)
            If Nmostrar = 1 Then MsgBox("¡Error al ejecutar la Instrucción en la Base de Datos!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Error de MySQL Nro. " & ex.Number)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Opens CoNsus on a branch database (same schema as the main one, on Suc_localHost).
    ''' </summary>
    Friend Function ConectaLe3(Cserver As String, Cuser As String, Cpassword As String, CDataBase As String, Optional Cport As String = "") As Boolean
        Dim conSB As New MySqlConnectionStringBuilder
        conSB.Server = Cserver
        If Val(Cport) > 0 Then conSB.Port = CUInt(Val(Cport))
        conSB.Database = CDataBase
        conSB.UserID = Cuser
        conSB.Password = Cpassword
        conSB.ConnectionTimeout = TimeOutMainSql
        CoNsus = New MySqlConnection(conSB.ToString)
        Try
            CoNsus.Open()
            Return True
        Catch ex As Exception
            CN_Close(CoNsus)
            Errores_locales(Err.Number, ex.Message, "Conexión (" & Cserver & "-" & Cuser & "-" & CDataBase & ")")
            Return False
        End Try
    End Function

    Private Function EjecutarEnCoNsus(ByVal Nsentencia As String) As Boolean
        Dim Comando As New MySqlCommand(Nsentencia, CoNsus)
        Comando.CommandTimeout = TimeOutMainSql
        Try
            Comando.ExecuteNonQuery()
            CN_Close(CoNsus)
            Return True
        Catch ex As Exception
            CN_Close(CoNsus)
            Errores_locales(Err.Number, ex.Message, Nsentencia)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Runs one statement on a branch database. Nmostrar has the meaning it has in CrearVarios.
    ''' </summary>
    Friend Function CrearVariosSuc(Cserver As String, Cuser As String, Cpassword As String, CDataBase As String, ByVal Nsentencia As String, ByVal Nmostrar As Integer) As Boolean
        If Not ConectaLe3(Cserver, Cuser, Cpassword, CDataBase) Then Return False
        If EjecutarEnCoNsus(Nsentencia) Then Return True
        If Nmostrar = 1 Then MsgBox("¡Error al ejecutar la Instrucción en la Sucursal!", MsgBoxStyle.Exclamation, "Sucursal: " & Cserver)
        Return False
    End Function

    ''' <summary>
    ''' Looks for a value in a branch table: 1 when a row has it, 2 when none has, 0 when the
    ''' branch cannot be reached or the query fails. The value is placed between quotes as it
    ''' comes, so a caller may add further conditions (e.g. "X' and ltipolinea='1").
    ''' </summary>
    Friend Function VerificarALGO_en_SUC(Cserver As String, Cuser As String, Cpassword As String, CDataBase As String, Ntabla As String, Ncampo As String, Nvalor As String) As Short
        If Not ConectaLe3(Cserver, Cuser, Cpassword, CDataBase) Then Return 0
        Dim Comando As New MySqlCommand("select " & Ncampo & " from " & Ntabla & " where " & Ncampo & "='" & Nvalor & "' limit 1", CoNsus)
        Try
            Dim Hay As Boolean
            Using Lector As MySqlDataReader = Comando.ExecuteReader
                Hay = Lector.Read
            End Using
            CN_Close(CoNsus)
            If Hay Then Return 1
            Return 2
        Catch ex As Exception
            CN_Close(CoNsus)
            Errores_locales(Err.Number, ex.Message, "Sucursal " & Cserver & " " & Ntabla)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Opens CoNsus on the remote web-store database; the port comes from the form as text.
    ''' </summary>
    Friend Function ConectaLeVirtualStore(Cserver As String, Cuser As String, Cport As String, Cpassword As String, CDataBase As String) As Boolean
        Return ConectaLe3(Cserver, Cuser, Cpassword, CDataBase, Cport)
    End Function

    Friend Function CrearVariosVirtualStore(Cserver As String, Cuser As String, Cport As String, Cpassword As String, CDataBase As String, ByVal Nsentencia As String) As Boolean
        If Not ConectaLeVirtualStore(Cserver, Cuser, Cport, Cpassword, CDataBase) Then Return False
        Return EjecutarEnCoNsus(Nsentencia)
    End Function

    ''' <summary>
    ''' Tells the user why the database cannot be reached: server missing, access denied or
    ''' database missing. Runs on the start path after the first failed read.
    ''' </summary>
    Friend Sub TestConnections()
        Dim conSB As New MySqlConnectionStringBuilder
        conSB.Server = Ser_localHost
        conSB.UserID = UserDordaBexRoot
        conSB.Password = PassDordaBexRoot
        conSB.ConnectionTimeout = TimeOutMainSql
        Using Prueba As New MySqlConnection(conSB.ToString)
            Try
                Prueba.Open()
                Prueba.ChangeDatabase(DBGlobal)
                Prueba.Close()
            Catch ex As MySqlException
                Errores_locales(ex.Number, ex.Message, "(" & Ser_localHost & "-" & UserDordaBexRoot & "-" & DBGlobal & ")")
                Select Case ex.Number
                    Case 1042, 0
                        MessageBox.Show("¡No se ha detectado el Servicio de MySql en el servidor: (" & Ser_localHost & ")!", "Error E00: No se encuentra el Servicio de MySql", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Case 1044, 1045
                        MessageBox.Show("¡Acceso denegado al servidor de datos para el usuario (" & UserDordaBexRoot & ")!", "Error E03: Acceso a Datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Case 1049
                        MessageBox.Show("¡No existe la Base de Datos (" & DBGlobal & ") en el servidor: (" & Ser_localHost & ")!", "Error E01: No existe Base de datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Case Else
                        MessageBox.Show("Error de Conexión a la Base de Datos: " & vbCrLf & ex.Message & " (" & ex.Number & ")")
                End Select
            End Try
        End Using
    End Sub
End Module
