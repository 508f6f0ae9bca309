Imports MySql.Data.MySqlClient

Partial Public Class backup
    ''' <summary>
    ''' Before a restore the company database is dropped and made again empty, so the file's tables
    ''' go into a clean base. False when there was no base to drop or it cannot be made again.
    ''' </summary>
    Private Function Borrate() As Boolean
        If Not CrearVarios("DROP DATABASE `" & Replace(DBGlobal, "`", "") & "`", 0) Then Return False
        Dim conSB As New MySqlConnectionStringBuilder
        conSB.Server = Ser_localHost
        conSB.UserID = UserDordaBexRoot
        conSB.Password = PassDordaBexRoot
        conSB.ConnectionTimeout = TimeOutMainSql
        Try
            Using Cnx As New MySqlConnection(conSB.ToString)
                Cnx.Open()
                Dim Comando As New MySqlCommand("CREATE DATABASE `" & Replace(DBGlobal, "`", "") & "`", Cnx)
                Comando.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As MySqlException
            Errores_locales(ex.Number, ex.Message, "Creando Base de Datos " & DBGlobal)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Mends every table of Nbase before a backup is tried again: 1 repairs, 2 optimizes, 3 repairs
    ''' extended. True when every table answered.
    ''' </summary>
    Private Function Optimizar_Base(ByVal Nbase As String, ByVal Nmodo As Integer) As Boolean
        Dim Orden As String = "REPAIR TABLE "
        If Nmodo = 2 Then Orden = "OPTIMIZE TABLE "
        Dim Tablas As New DataTable
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, Nbase) Then Return False
        Try
            Dim Comando As New MySqlCommand("select TABLE_NAME from information_schema.TABLES where TABLE_SCHEMA=@base", CoN)
            Comando.Parameters.AddWithValue("@base", Nbase)
            Using Adaptador As New MySqlDataAdapter(Comando)
                Adaptador.Fill(Tablas)
            End Using
            For Each Fila As DataRow In Tablas.Rows
                Dim Mender As New MySqlCommand(Orden & "`" & Fila(0).ToString & "`" & If(Nmodo = 3, " EXTENDED", ""), CoN)
                Mender.CommandTimeout = TimeOutMainSql
                Mender.ExecuteNonQuery()
            Next
            CN_Close(CoN)
            Return True
        Catch ex As MySqlException
            CN_Close(CoN)
            Errores_locales(ex.Number, ex.Message, "Reparando Base de Datos " & Nbase)
            Return False
        End Try
    End Function
End Class
