Imports MySql.Data.MySqlClient
''' <summary>
''' Seguro opens this dialog with the action code on Tag and its description on lblpasw.Tag. The
''' user and password are checked against usuarios, where usuariosf stores the name in lower case
''' and the password as SHA2(password, 256); a match hands the code to Seguridad.
''' </summary>
Public Class Password
    Private ContadordeFallas As Integer = 0

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.txtUser.Text = "" Then Exit Sub
        If Me.txtpasword.Text = "" Then Exit Sub

        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            MessageBox.Show("¡Imposible conectarse con la Base de Datos!", "Fallo al inicializar", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim Nombre1 As String = ""
        Dim Comando4 As MySqlCommand = CoN.CreateCommand()
        Comando4.CommandText = "select user, logsg, permisos from usuarios where user=lower(@usuario) and password=SHA2(@clave,256)"
        Comando4.Parameters.AddWithValue("@usuario", Me.txtUser.Text)
        Comando4.Parameters.AddWithValue("@clave", Me.txtpasword.Text)
        Try
            Dim reader4 As MySqlDataReader = Comando4.ExecuteReader
            If reader4.Read Then
                Nombre1 = reader4("user")
                Quien_es = reader4("logsg") & reader4("permisos")
            End If
            reader4.Dispose()
            CN_Close(CoN)
        Catch mENOR As MySqlException
            CN_Close(CoN)
            Exit Sub
        End Try

        If Nombre1 = "" Then
            ContadordeFallas += 1
            lblpasw.Text = "Datos invalidos de acceso (" & ContadordeFallas & " de 3)"
            Me.txtpasword.Text = ""
            If ContadordeFallas = 3 Then
                Me.Close() : Me.Dispose()
            End If
            Exit Sub
        End If

        ' Both tags are read before the form is hidden; it is closed and disposed once Seguridad returns.
        Dim Fun As String = lblpasw.Tag
        Dim Tagi As Integer = Val(Tag)
        Me.Hide()
        UsuarioEnMemoriaTemporal = Nombre1
        Seguridad(Tagi, Fun)
        Me.Close() : Me.Dispose()
    End Sub

End Class
