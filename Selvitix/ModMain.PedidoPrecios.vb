Imports MySql.Data.MySqlClient

Partial Module ModMain

    ''' <summary>
    ''' State of a stored order in listadopedidos: 0 free, 1 open on another station, 2 open on
    ''' this station, 3 not stored (or no connection).
    ''' </summary>
    Friend Function CheckAvailablePedido(ByVal npedido As Integer) As Byte
        If npedido <= 0 Then Return 3
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 3
        Try
            Dim Comando As New MySqlCommand("select jstatus, jequipo from listadopedidos where jid=@jid", CoN)
            Comando.Parameters.AddWithValue("@jid", npedido)
            Dim estado As Byte = 3
            Using lector As MySqlDataReader = Comando.ExecuteReader()
                If lector.Read() Then
                    estado = 0
                    If Val(lector("jstatus").ToString) = 1 Then
                        If lector("jequipo").ToString.ToUpper = Strings.Left(YoSoy.ToUpper, 70) Then estado = 2 Else estado = 1
                    End If
                End If
            End Using
            CN_Close(CoN)
            Return estado
        Catch ex As Exception
            CN_Close(CoN)
            Return 3
        End Try
    End Function

    ''' <summary>
    ''' Current prices of a product as "1|type|cost|price1|price2|price3|price4|package price|
    ''' package qty|tax|qty for price 2|qty for price 3"; "0" when the code is not a product.
    ''' </summary>
    Friend Function ObtenerPricesUpdated(ByVal ncode As String, ByVal ntipo As Short) As String
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return "0"
        Try
            Dim Comando As New MySqlCommand("select pcosto, pventa1, pventa2, pventa3, pventa4, pventa5, pempaque, piva, pmaxp2, pmaxp3 from productos where pcode=@pcode", CoN)
            Comando.Parameters.AddWithValue("@pcode", ncode)
            Dim respuesta As String = "0"
            Using lector As MySqlDataReader = Comando.ExecuteReader()
                If lector.Read() Then
                    respuesta = "1|" & ntipo
                    For Each campo As String In {"pcosto", "pventa1", "pventa2", "pventa3", "pventa4", "pventa5", "pempaque", "piva", "pmaxp2", "pmaxp3"}
                        respuesta &= "|" & CDbl(lector(campo))
                    Next
                End If
            End Using
            CN_Close(CoN)
            Return respuesta
        Catch ex As Exception
            CN_Close(CoN)
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' The seller's id for its name in vendedores; 0 when no seller has that name.
    ''' </summary>
    Friend Function ObtenerCodigoVendedorporNombreINT(ByVal nnombre As String) As Integer
        If Trim(nnombre) = "" Then Return 0
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Try
            Dim Comando As New MySqlCommand("select vidvende from vendedores where upper(vnombre)=@nombre", CoN)
            Comando.Parameters.AddWithValue("@nombre", Trim(nnombre).ToUpper)
            Dim idvende As Integer = Val(Convert.ToString(Comando.ExecuteScalar()))
            CN_Close(CoN)
            Return idvende
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
End Module
