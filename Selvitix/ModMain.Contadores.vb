Imports MySql.Data.MySqlClient

Partial Module ModMain

    ''' <summary>
    ''' The correlos column that keeps a document counter. Counters are named by letter in
    ''' alphabetical order, ñ included: "a" invoices is corre1, "b" credit notes corre2, "c" debit
    ''' notes corre3, "d" dispatch guides corre4 … "q" delivery notes corre18 … "z" corre27, as the
    ''' Setup screen lists them. Any other character gives "".
    ''' </summary>
    Private Function ColumnaContador(ByVal ncontador As Char) As String
        Dim i As Integer = "abcdefghijklmnñopqrstuvwxyz".IndexOf(Char.ToLower(ncontador))
        If i < 0 Then Return ""
        Return "corre" & (i + 1)
    End Function

    ''' <summary>
    ''' Runs one change on a counter and gives its value after it; 0 when the counter is unknown
    ''' or the database cannot be reached.
    ''' </summary>
    Private Function CambiarContador(ByVal ncontador As Char, ByVal ncambio As Integer) As Integer
        Dim columna As String = ColumnaContador(ncontador)
        If columna = "" Then Return 0
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Try
            ' LAST_INSERT_ID(expr) hands the new value back on this same connection, so two
            ' stations taking a number at once never get the same one.
            Dim Comando As New MySqlCommand("UPDATE correlos SET " & columna & "=LAST_INSERT_ID(" & columna & "+@cambio)", CoN)
            Comando.Parameters.AddWithValue("@cambio", ncambio)
            Dim valor As Integer = 0
            If ncambio = 0 Then
                valor = Val(New MySqlCommand("SELECT " & columna & " FROM correlos LIMIT 1", CoN).ExecuteScalar() & "")
            ElseIf Comando.ExecuteNonQuery() > 0 Then
                valor = CInt(New MySqlCommand("SELECT LAST_INSERT_ID()", CoN).ExecuteScalar())
            End If
            CN_Close(CoN)
            Return valor
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Contador " & ncontador)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Takes the next number of a counter and gives it; 0 means no number was taken.
    ''' </summary>
    Friend Function AumentarNumbers(ByVal ncontador As Char) As Integer
        Return CambiarContador(ncontador, 1)
    End Function

    ''' <summary>
    ''' Gives back the last number taken from a counter, after the document it was for failed.
    ''' </summary>
    Friend Sub DisminuirNumbers(ByVal ncontador As Char)
        CambiarContador(ncontador, -1)
    End Sub

    ''' <summary>
    ''' The last number taken from a counter, without taking one; 0 when it cannot be read.
    ''' </summary>
    Friend Function LoadSecuencial_Numbers(ByVal ncontador As Char) As Integer
        Return CambiarContador(ncontador, 0)
    End Function
End Module
