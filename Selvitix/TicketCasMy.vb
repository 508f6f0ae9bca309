' Manages a MySQL table of real-time ticket line items, from creating and dropping its database
' and user to querying, inserting, deleting and archiving its rows. Administrative steps connect
' as root through a builder that names no database, while data operations connect as the
' application user to the configured database. All methods share one connection field and one
' command and adapter, and each operation opens its own connection and closes it before returning.
' Clearing the table first archives every row to a dated pipe-separated file and deletes only if
' that succeeds.
Imports Selvitix.ModMain
Imports System.IO.File
Imports System.Threading
Imports Selvitix.UserCAS_Funciones.UserCAS_Main
Imports System.Reflection
Imports System.Data.SqlClient
Imports System.Data
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Security.Cryptography

Public Class TicketCasMy
    '/////////////////TICKET MODULE///////////////////////////////

    Dim Pon As New MySqlConnection
    ''' <summary>
    ''' Shared by every query, so each method rebinds its connection and text before running it.
    ''' </summary>
    Dim PCommand As New MySqlCommand
    Dim PAdapter As New MySqlDataAdapter
    ''' <summary>
    ''' Used both as the connection timeout and as the command timeout, in seconds.
    ''' </summary>
    Const TimeOutMainSql = 240

    ''' <summary>
    ''' Credentials of the application user, used by every data operation and created or dropped by
    ''' the setup methods.
    ''' </summary>
    Dim Userbdn As String = "rtcit_cas"
    Dim Keypass1 As String = "YOUR_DB_PASSWORD"

    ''' <summary>
    ''' Status codes returned: 0 means connected and 1 to 4 mean failure. For example, a
    ''' MySqlException with Number 1045 returns 2. Any number not listed returns 4. The connection
    ''' string has no database, so the connection serves server-level statements.
    ''' </summary>
    Private Function ConMySqlWithRoot(cServer As String, cuser As String, cpassword As String) As Short
        Dim conSB As New MySqlConnectionStringBuilder
        conSB.Server = cServer
        conSB.UserID = cuser
        conSB.Password = cpassword
        conSB.ConnectionTimeout = TimeOutMainSql
        Dim connstring As String
        connstring = conSB.ToString

        ' Pon is replaced here, so any earlier connection object is no longer referenced by the
        ' class.
        Pon = New MySqlConnection(connstring)

        Try
            If Pon.State = ConnectionState.Open Then
                PNDBAccess_Close(Pon)
            End If
            Pon.Open()
            Return 0
        Catch ex As MySqlException
            Pon.Dispose()
            Select Case ex.Number
                Case 0
                    Return 3
                Case 1049
                    Return 1
                Case 1045
                    Return 2
                Case Else
                    Return 4
            End Select
        End Try
    End Function

    Friend Function PBDAccess_ConectMain(Cserver As String, Cuser As String, Cpassword As String, CDataBase As String) As Boolean

        ' An open connection is reused as it is, even if the arguments name a different server or
        ' database.
        If (Pon.State = ConnectionState.Open) Then Return True

        Dim conSB As New MySqlConnectionStringBuilder

        conSB.Server = Cserver
        conSB.Database = CDataBase
        conSB.UserID = Cuser
        conSB.Password = Cpassword
        conSB.ConnectionTimeout = TimeOutMainSql

        Dim connstring As String
        connstring = conSB.ToString

        Pon = New MySqlConnection(connstring)

        Try
            Pon.Open()
            Return True
        Catch ex As MySqlException
            PNDBAccess_Close(Pon)
            Select Case ex.Number
                Case 0
                    Return False
                Case 1042
                    ' For 1042 and 1044 the message and log are followed by End, which terminates
                    ' the whole application instead of returning.
                    MessageBox.Show("No se encuentra el servidor de Balanzas de Tickets en de MySql" & vbCrLf & "¡No se ha detectado el Servicio en el servidor: (" & Cserver & ")!", "Error E00: No se encuentra el Servicio de MySql", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Errores_locales(ex.Number, ex.Message, "(" & Cserver & "-" & Cuser & "-" & CDataBase & ")")
                    End
                Case 1044
                    MessageBox.Show("¡No se puede ejecutar la conexión a servidor de Balanzas de Tickets en Especificada!", "Error E03: Acceso a Datos", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Errores_locales(ex.Number, ex.Message, "(" & Cserver & "-" & Cuser & "-" & CDataBase & ")")
                    End
                Case 1049
                    MessageBox.Show("No se puede conectar a servidor de Balanzas de Tickets", "Error E00: No se encuentra el Servicio de MySql", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Errores_locales(ex.Number, ex.Message, "(" & Cserver & "-" & Cuser & "-" & CDataBase & ")")
                ' Case 0 returns False silently and 1049 shows a message, logs and returns False.
                ' Every other number only shows the message.
                Case Else
                    MessageBox.Show("Error de Conexión a la Base de Datos: " & vbCrLf & ex.Message & " (" & ex.Number & ")")
                    PNDBAccess_Close(Pon)
            End Select
            Return False
        End Try
    End Function

    Private Function CrearConFullAqui(Nsentences As String, Nservermain As String, Npasswordmain As String) As Boolean
        'Función usada para Crear Bases de Datos y Tablas
        If ConMySqlWithRoot(Nservermain, "root", Npasswordmain) <> Nothing Then
            Return False
        End If

        Try
            PCommand.Connection = Pon
            PCommand.CommandText = Nsentences
            PCommand.CommandTimeout = TimeOutMainSql
            ' The root connection is closed right after the statement, so every call to this
            ' function runs in a fresh session.
            Dim nRetVal = PCommand.ExecuteNonQuery()
            PNDBAccess_Close(Pon)
            Return True
        Catch ex As MySqlException
            PNDBAccess_Close(Pon)
            Return False
        End Try
    End Function

    Friend Function CrearDbaseTicketsServer() As Boolean

        ' Everything below runs only if the database did not previously exist and was created.
        ' Otherwise the function returns False without touching the user or table.
        If CrearConFullAqui("create database " & DesgloseMainDatabase_bal.ToString, DesgloseMainSer_bal.ToString, DesgloseMainPassRoot_bal.ToString) = True Then
            CrearConFullAqui("use " & DesgloseMainDatabase_bal.ToString, DesgloseMainSer_bal.ToString, DesgloseMainPassRoot_bal.ToString)

            Dim Conta As Integer = 0

            If CrearConFullAqui("CREATE USER '" & Userbdn & "'@'%' IDENTIFIED BY '" & Keypass1 & "'", DesgloseMainSer_bal.ToString, DesgloseMainPassRoot_bal.ToString) Then Conta += 1
            If CrearConFullAqui("GRANT ALL PRIVILEGES ON " & DesgloseMainDatabase_bal.ToString & ".* to '" & Userbdn & "'", DesgloseMainSer_bal.ToString, DesgloseMainPassRoot_bal.ToString) Then Conta += 1
            If CrearConFullAqui("FLUSH PRIVILEGES", DesgloseMainSer_bal.ToString, DesgloseMainPassRoot_bal.ToString) Then Conta += 1

            ' The table is created through the application user, not root, so this step depends on
            ' the user and grant above having succeeded. Its result is the function's, so True
            ' means both the database and the table were created.
            Return PNDBAccess_CrearSome("CREATE TABLE REPORT_REALTIME(REPORT_REALTIME_TICKET_NUMBER INT, REPORT_REALTIME_STATUS_VOID INT, REPORT_REALTIME_WEIGHT INT, REPORT_REALTIME_ITEM_CODE VARCHAR(15), REPORT_REALTIME_DATE DATE, REPORT_REALTIME_CLERK INT, REPORT_REALTIME_UNITPRICE INT);")
        End If

        Return False

    End Function

    ''' <summary>
    ''' Dispose still runs if Close throws, and the error is shown in a message box rather than
    ''' rethrown.
    ''' </summary>
    Friend Sub PNDBAccess_Close(cnx As MySqlConnection)
        Try
            cnx.Close()
            cnx.Dispose()
        Catch ex As Exception
            cnx.Dispose()
            MsgBox("Error " & ex.Message, MsgBoxStyle.Critical, "Error al cerrar")
        End Try
    End Sub
    ''' <summary>
    ''' Returns one string per row for the ticket, or a one-element array holding an empty string
    ''' when connecting fails, no rows match or the query throws.
    ''' </summary>
    Friend Function FindTicketDEs(nticket As String) As String()
        If Not PBDAccess_ConectMain(DesgloseMainSer_bal.ToString, Userbdn, Keypass1, DesgloseMainDatabase_bal.ToString) Then
            Return {""}
        End If

        Dim NewTableDGVX As New DataTable

        PCommand.Connection = Pon
        PCommand.CommandText = "select REPORT_REALTIME_WEIGHT, REPORT_REALTIME_ITEM_CODE, REPORT_REALTIME_DATE, " &
            "REPORT_REALTIME_CLERK, REPORT_REALTIME_UNITPRICE from REPORT_REALTIME where REPORT_REALTIME_TICKET_NUMBER=" & Val(nticket)

        PAdapter.SelectCommand = PCommand

        Try
            PAdapter.Fill(NewTableDGVX)

            Dim CantDescos As Integer
            CantDescos = NewTableDGVX.Rows.Count

            ' A VB array declaration gives the upper bound, so three rows yield four slots and the
            ' last one stays Nothing.
            Dim Desglosestring(CantDescos) As String

            If NewTableDGVX.Rows.Count > 0 Then
                Dim E_mail As New Correo
                For n = 0 To CantDescos - 1
                    ' Each entry is "<!--" followed by item code, weight, date, clerk and unit
                    ' price joined by "|".
                    Dim Des5 As String = "<!--" &
                NewTableDGVX.Rows(n)("REPORT_REALTIME_ITEM_CODE").ToString & "|" & NewTableDGVX.Rows(n)("REPORT_REALTIME_WEIGHT").ToString & "|" & NewTableDGVX.Rows(n)("REPORT_REALTIME_DATE").ToString &
                 "|" & NewTableDGVX.Rows(n)("REPORT_REALTIME_CLERK").ToString & "|" & NewTableDGVX.Rows(n)("REPORT_REALTIME_UNITPRICE").ToString
                    Desglosestring(n) = Des5
                Next

            Else
                Desglosestring = {""}
            End If

            PNDBAccess_Close(Pon)

            Return Desglosestring

        Catch ex As Exception
            PNDBAccess_Close(Pon)
            Return {""}
        End Try
    End Function

    ''' <summary>
    ''' Runs a non-query as the application user and reports success. A failed connection returns
    ''' False at once, while a failed statement is retried once.
    ''' </summary>
    Friend Function PNDBAccess_CrearSome(sqlsen As String) As Boolean

        Dim k As Byte = 0
tryagain:
        If Not PBDAccess_ConectMain(DesgloseMainSer_bal.ToString, Userbdn, Keypass1, DesgloseMainDatabase_bal.ToString) Then
            Return False
        End If

        PCommand.Connection = Pon
        ' Every backslash is stripped from the statement before it is sent.
        PCommand.CommandText = Microsoft.VisualBasic.Replace(sqlsen, "\", "")
        PCommand.CommandTimeout = TimeOutMainSql

        Try
            Dim nRetVal = PCommand.ExecuteNonQuery()
            PNDBAccess_Close(Pon)
        Catch exp As Exception
            PNDBAccess_Close(Pon)
            ' k starts at 0, so the first failure waits one second and jumps back to reconnect.
            ' The second failure appends the message and the SQL to a log file and returns False.
            If k = Nothing Then
                k += 1
                Thread.Sleep(1000)
                GoTo tryagain
            Else
                ' The log name ends with the company identifier plus the cashier date label minus
                ' its first three characters and its slashes.
                GuardarCualquierDato_Append(RutaLocal.ToString & EmpFolder & "Errores\TicketDesglose_LOCAL_Cath" & RifEmpresa.ToString & Microsoft.VisualBasic.Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".txt", exp.Message & vbCrLf & sqlsen)
                Return False
            End If
        End Try

        Return True
    End Function

    Friend Function PNDBAccess_DELETE_ALLTickets() As Boolean
        'BORRAR TODAS LAS COMPRAS DE LA MEMORIA MySql para que no se dupliquen
        If Not Save_HistoricListTicketsLives() Then Return False
        ' The archive runs first, and the rows are deleted only if archiving succeeded.
        If PNDBAccess_CrearSome("DELETE FROM REPORT_REALTIME") Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Function PNDBAccess_DELETE_SOME(NTICKET As String) As Boolean
        'BORRAR PRODUCTO DE LA MEMORIA SQL para que no se dupliquen
        If PNDBAccess_CrearSome("DELETE FROM REPORT_REALTIME where REPORT_REALTIME_TICKET_NUMBER=" & Val(NTICKET)) Then
            Return True
        Else
            Return False
        End If
    End Function
    Friend Function PNDBAccess_MakeItems_Test(NTICKET As Integer) As Boolean
        ' Builds one fixed test row for the given ticket, dated with the cashier date label
        ' converted by FechaFormatedYMD.
        Dim nn As String = "Insert into REPORT_REALTIME(REPORT_REALTIME_TICKET_NUMBER, REPORT_REALTIME_STATUS_VOID, " +
                "REPORT_REALTIME_WEIGHT, REPORT_REALTIME_ITEM_CODE, REPORT_REALTIME_DATE, REPORT_REALTIME_CLERK, " +
                "REPORT_REALTIME_UNITPRICE) values(" & NTICKET & ",1,050.25,'1','" & FechaFormatedYMD(Main.LblFecaja.Text) & "',1,10.40);"

        If PNDBAccess_CrearSome(nn) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Only probes the server. Because ConectMain returns True for an already open connection, this
    ''' call also closes that connection.
    ''' </summary>
    Friend Function PNDBAccess_CheckConnected() As Boolean
        If Not PBDAccess_ConectMain(DesgloseMainSer_bal.ToString, Userbdn, Keypass1, DesgloseMainDatabase_bal.ToString) Then
            Return False
        End If
        PNDBAccess_Close(Pon)
        Return True
    End Function
    ''' <summary>
    ''' Appends every current row to a .dat file and returns True when the table is empty, with no
    ''' file written. It returns False when connecting or any step of the export fails.
    ''' </summary>
    Public Function Save_HistoricListTicketsLives() As Boolean

        If Not PBDAccess_ConectMain(DesgloseMainSer_bal.ToString, Userbdn, Keypass1, DesgloseMainDatabase_bal.ToString) Then
            Return False
        End If

        Dim NewTableDGV As New DataTable

        PCommand.Connection = Pon
        PCommand.CommandText = "select * from REPORT_REALTIME"

        PAdapter.SelectCommand = PCommand

        Try
            PAdapter.Fill(NewTableDGV)

            If NewTableDGV.Rows.Count > 0 Then
                ' The file name takes the last seven characters of the cashier date label after
                ' "/" becomes "-".
                Dim FijarFechaX As String = Microsoft.VisualBasic.Right(Microsoft.VisualBasic.Replace(Main.LblFecaja.Text, "/", "-"), 7)
                Dim SaveFile As String = RutaMain.ToString & EmpFolder & "Servicios\" & "HdesNotMake" & FijarFechaX & ".dat"
                ' File number 1 is fixed, and the Catch below closes it so a failed export does
                ' not leave it open.
                FileOpen(1, SaveFile, OpenMode.Append)

                For nn = 0 To NewTableDGV.Rows.Count - 1
                    Dim Descostring As String
                    ' Archive field order is ticket, item, weight, date, clerk, unit price, and
                    ' each line is prefixed with the cashier date label.
                    Descostring = NewTableDGV.Rows(nn)("REPORT_REALTIME_TICKET_NUMBER").ToString & "|" & NewTableDGV.Rows(nn)("REPORT_REALTIME_ITEM_CODE").ToString & "|" &
            NewTableDGV.Rows(nn)("REPORT_REALTIME_WEIGHT").ToString & "|" & NewTableDGV.Rows(nn)("REPORT_REALTIME_DATE").ToString & "|" &
            NewTableDGV.Rows(nn)("REPORT_REALTIME_CLERK").ToString & "|" & NewTableDGV.Rows(nn)("REPORT_REALTIME_UNITPRICE").ToString
                    PrintLine(1, Main.LblFecaja.Text & "|" & Descostring)
                Next
                FileClose(1)
            End If

            PNDBAccess_Close(Pon)
            Return True
        Catch ex As Exception
            PNDBAccess_Close(Pon)
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The user is dropped only after the database drop succeeds, and the result of dropping the
    ''' user does not affect the return value.
    ''' </summary>
    Friend Function EliminarDbaseTicketsServer() As Boolean
        If CrearConFullAqui("drop database " & DesgloseMainDatabase_bal.ToString, DesgloseMainSer_bal.ToString, DesgloseMainPassRoot_bal.ToString) Then

            CrearConFullAqui("drop USER '" & Userbdn & "'@'%'", DesgloseMainSer_bal.ToString, DesgloseMainPassRoot_bal.ToString)
            Return True
        Else
            Return False
        End If
    End Function


    '/////////////////TICKET MODULE///////////////////////////////
End Class
