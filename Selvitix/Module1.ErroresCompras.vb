' Finds purchase codes that are not plain numbers, reads the state of the daily record, and stores
' a user's fingerprint image. Each function opens the shared connection with ConectaLe and closes
' it with CN_Close before it returns. The module-level command, adapter and table are reused
' between calls rather than created per call.
Imports MySql.Data.MySqlClient

Partial Module Module1
    ''' <summary>
    ''' Shared by every function here, so two calls running at once would overwrite each other's
    ''' command text and results.
    ''' </summary>
    Friend CoN As MySqlConnection
    Friend MyCommand As MySqlCommand
    Friend MyData As DataTable
    Friend MyAdapter As MySqlDataAdapter

    ' Verifica si hubiera algun error en el SQL Table lista_compras
    Public Function EvaluarErroresEnComprasTable() As Boolean
        ' In a Boolean function, Return Nothing gives False.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return Nothing
        MyData = New DataTable()
        MyCommand.Connection = CoN
        ' Matches codes longer than 10 characters or with any non-digit, such as "A123" or
        ' "12345678901".
        MyCommand.CommandText = "SELECT buy_codigo FROM lista_compras " & vbCrLf &
                "WHERE LENGTH(buy_codigo) > 10 OR buy_codigo REGEXP '[^0-9]'"
        Dim Rc As Integer
        Dim Total As Integer
        Dim Completed As Integer
        Dim SqlS As String
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Total = MyData.Rows.Count
            Dim Arreglado As Boolean = False
            If Total > 0 Then
                ' The codes are copied out first so the connection can be closed before the
                ' updates run through CrearVarios.
                Dim aArrayFaulties(Total) As String
                For Rc = 0 To Total - 1
                    SqlS = MyData.Rows(Rc).Item("buy_codigo").ToString
                    aArrayFaulties(Rc) = SqlS
                Next
                Dim NewCod As Integer
                CN_Close(CoN)
                Completed = 0
                For Rc = 0 To Total - 1
                    NewCod = AumentarNumbers("f"c)
                    ' The WHERE matches on the old text, so every row sharing one bad code gets
                    ' the same new number from AumentarNumbers.
                    Dim EstAct As Boolean = CrearVarios("UPDATE lista_compras SET buy_codigo =" & NewCod & " WHERE buy_codigo='" & MySqlHelper.EscapeString(aArrayFaulties(Rc)) & "'", 1)
                    If EstAct = True Then Completed = Completed + 1
                Next
                If Completed > 0 Then
                    Arreglado = True
                    ' The column is changed to INT only when at least one update succeeded.
                    CrearVarios("ALTER TABLE lista_compras CHANGE buy_codigo buy_codigo INT", 1)
                End If
            Else
                CN_Close(CoN)
            End If
            Return Arreglado
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Private Function DailyDataBefore() As String
        ' Returned as "date|flag" and kept as the default when the connection fails, the table is
        ' empty, or an error occurs.
        Dim Resul As String = "31/12/2019" + "|" + "0"
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return Resul

        MyData = New DataTable()
        MyCommand.Connection = CoN
        MyCommand.CommandText = "Select * from diario1;"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim StFinal As String = Trim(MyData.Rows(0).Item("destadodia").ToString)
                Dim NoAviso As Integer = 0 ' Si muestra Aviso
                ' The flag is 1 when the day's state is "Finalizado", otherwise 0.
                If StFinal = "Finalizado" Then NoAviso = 1
                Dim Fecha1 As String = Trim(MyData.Rows(0).Item("fecha1").ToString)
                Dim LastDailyDate As Date = Today.Date
                If IsDate(Fecha1) Then LastDailyDate = CDate(Fecha1)
                ' A missing or unparseable date becomes today's date, and the conversion to text
                ' follows the current culture's format.
                Fecha1 = LastDailyDate
                Resul = Fecha1 & "|" & NoAviso
            End If


            CN_Close(CoN)
            Return Resul
        Catch vEx As Exception
            CN_Close(CoN)
            Return Resul
        End Try
    End Function

    Friend Function EditHuellaUsuario(ByVal ElUser As String, ByVal AImagen As Byte()) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Dim ComandoSQLA As New MySqlCommand
        ComandoSQLA = CoN.CreateCommand()
        ' The ? placeholders are filled in the order the parameters are added below.
        ComandoSQLA.CommandText = "Update usuarios set lhuella=? WHERE user=?"
        ComandoSQLA.Parameters.AddWithValue("lhuella", AImagen)
        ComandoSQLA.Parameters.AddWithValue("user", ElUser)

        Try
            ComandoSQLA.ExecuteNonQuery()

            CN_Close(CoN)
            Return True
        Catch ex As MySqlException
            CN_Close(CoN)
            Return False
        End Try
    End Function


End Module
