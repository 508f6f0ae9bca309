Imports MySql.Data.MySqlClient
Partial Public Class Tpay_Cashea

    ''' <summary>
    ''' Primer medio de pago de fmediospagos que cumple la condición (op 0: Bfind es el mpidcode),
    ''' como "id|nombre|moneda|tipo|banco|pasarela|igtf|decimales"; "" si no hay o con error.
    ''' </summary>
    Private Function ObtenerDatosdeMediodePago(ByVal Bfind As String, ByVal op As Integer) As String
        ' An empty search returns "" without touching the database.
        If Bfind = "" Then Return ""
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""
        ' When several methods match, the one with the lowest mpposicion is returned.
        Dim Comando As New MySqlCommand("select mpidcode,mpnombre,mpmoneda,mptipo,mpidbanco,mpidpasarela,mpigtf,mpdecimales from fmediospagos where " & If(op = 0, "mpidcode=@id", Bfind) & " order by mpposicion asc limit 1", CoN)
        ' Val turns a non-numeric Bfind into 0; the parameter is added whatever op is.
        Comando.Parameters.AddWithValue("@id", Val(Bfind))
        Try
            Dim Datos As String = ""
            Using Lector As MySqlDataReader = Comando.ExecuteReader()
                If Lector.Read() Then
                    Datos = Lector("mpidcode").ToString & "|" & Lector("mpnombre").ToString & "|" & Lector("mpmoneda").ToString & "|" & Lector("mptipo").ToString & "|" &
                            Val(Lector("mpidbanco").ToString) & "|" & Val(Lector("mpidpasarela").ToString) & "|" & Val(Lector("mpigtf").ToString) & "|" & Val(Lector("mpdecimales").ToString)
                End If
            End Using
            ' The connection is closed only after the reader has been disposed.
            CN_Close(CoN)
            Return Datos
        Catch ex As Exception
            ' Any error gives "", the same as no match.
            CN_Close(CoN)
            Return ""
        End Try
    End Function
End Class
