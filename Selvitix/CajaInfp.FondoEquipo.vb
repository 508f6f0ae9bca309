Imports MySql.Data.MySqlClient

Partial Class CajaInfp
    ''' <summary>
    ''' Adds ("+") or takes ("-") the three amounts to the cash float (sfondo1..3) of the operator's
    ''' session on the station, and leaves the change in the changes log with its description.
    ''' False when no session row was changed.
    ''' </summary>
    Friend Function AddFondoaCajaEquipo(ByVal Nestacion As String, ByVal Noperador As String, ByVal Nsigno As Char, ByVal Nmonto1 As Double, ByVal Nmonto2 As Double, ByVal Nmonto3 As Double, ByVal Ndescribe As String) As Boolean
        If Nsigno = "-"c Then Nmonto1 = -Nmonto1 : Nmonto2 = -Nmonto2 : Nmonto3 = -Nmonto3
        If Not Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        Dim Comando As New MySqlCommand("UPDATE sesions SET sfondo1=sfondo1+@monto1,sfondo2=sfondo2+@monto2,sfondo3=sfondo3+@monto3 WHERE sestacion=@sestacion and susuario=@susuario", CoN)
        Comando.Parameters.AddWithValue("@monto1", Nmonto1)
        Comando.Parameters.AddWithValue("@monto2", Nmonto2)
        Comando.Parameters.AddWithValue("@monto3", Nmonto3)
        Comando.Parameters.AddWithValue("@sestacion", Nestacion)
        Comando.Parameters.AddWithValue("@susuario", Noperador)
        Try
            Dim Filas As Integer = Comando.ExecuteNonQuery()
            CN_Close(CoN)
            If Filas = 0 Then Return False
            AuditoriadeCambiosMakes("Fondo de Caja|" & Noperador & "|" & Ndescribe)
            Return True
        Catch ex As MySqlException
            CN_Close(CoN)
            Errores_locales(ex.Number, ex.Message, Ndescribe)
            Return False
        End Try
    End Function
End Class
