Imports MySql.Data.MySqlClient
Partial Public Class Cuenta

    ''' <summary>
    ''' Clase del cliente (cclassfif: "Tipo A", "Tipo B" o "Tipo C", como la fija Clientes); "" sin
    ''' clase, sin cliente o con error.
    ''' </summary>
    Private Function ClasificaCustomerSTR(ByVal idcliente As Integer) As String
        If idcliente = 0 Then Return ""
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""
        Dim Comando As New MySqlCommand("select cclassfif from clientes where cid=@cid", CoN)
        Comando.Parameters.AddWithValue("@cid", idcliente)
        Try
            Dim Resul As Object = Comando.ExecuteScalar()
            CN_Close(CoN)
            If Resul Is Nothing OrElse IsDBNull(Resul) Then Return ""
            Return Resul.ToString
        Catch ex As Exception
            CN_Close(CoN)
            Return ""
        End Try
    End Function
End Class
