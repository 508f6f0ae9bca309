Imports MySql.Data.MySqlClient
Partial Public Class MediosPagosAdd

    ''' <summary>
    ''' Saldos del fondo de Caja Chica (fondocajachican, vdecovi 10, vcash1 a vcash3, como los
    ''' muestra CajaChica) unidos con "|"; "" sin fondo o con error.
    ''' </summary>
    Private Function TraerSaldoCajaChicaTodos() As String
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""
        Dim Comando As New MySqlCommand("select vcash1,vcash2,vcash3 from fondocajachican where vdecovi=@vdecovi", CoN)
        Comando.Parameters.AddWithValue("@vdecovi", 10)
        Try
            Dim Saldos As String = ""
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                If Lector.Read() Then Saldos = Reemplazardecimales(Lector("vcash1").ToString) & "|" & Reemplazardecimales(Lector("vcash2").ToString) & "|" & Reemplazardecimales(Lector("vcash3").ToString)
            End Using
            CN_Close(CoN)
            Return Saldos
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
End Class
