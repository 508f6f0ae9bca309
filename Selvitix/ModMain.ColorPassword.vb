Imports MySql.Data.MySqlClient
Partial Module ModMain

    ''' <summary>
    ''' fijos.hcolormain holds the ARGB value the setup stores from its colour dialog; 0 keeps the
    ''' program's own colour.
    ''' </summary>
    Friend Sub Definecolor(ByVal ncolor As Integer)
        If ncolor <> 0 Then MyColorDordaBex = Color.FromArgb(ncolor)
    End Sub

    ''' <summary>
    ''' Token "02" of fijos.holddbname: passwords still kept as "%" & Correo.EncriptarCadena(clave)
    ''' are stored the way usuariosf writes them, SHA2(clave, 256).
    ''' </summary>
    Friend Sub MigrarPasswordSettings()
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        Dim cripto As New Correo
        Dim MyDataU As New DataTable
        Dim Comando As MySqlCommand = CoN.CreateCommand()
        Comando.CommandText = "select user, password from usuarios where left(password,1)='%'"
        Try
            Dim Adaptador As New MySqlDataAdapter(Comando)
            Adaptador.Fill(MyDataU)
            For Each fila As DataRow In MyDataU.Rows
                Dim Actualiza As MySqlCommand = CoN.CreateCommand()
                Actualiza.CommandText = "UPDATE usuarios SET password=SHA2(@clave,256) WHERE user=@usuario"
                Actualiza.Parameters.AddWithValue("@clave", cripto.DesEncriptarCadena(Mid(fila("password"), 2)))
                Actualiza.Parameters.AddWithValue("@usuario", fila("user"))
                Actualiza.ExecuteNonQuery()
            Next
        Catch ex As MySqlException
            Errores_locales(ex.Number, ex.Message, "MigrarPasswordSettings")
        End Try
        CN_Close(CoN)
    End Sub

End Module
