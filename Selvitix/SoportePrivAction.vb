' Runs support actions, passing each database change as one UPDATE to CrearVarios and returning
' its Boolean result unchanged.
Imports  MySql.Data.MySqlClient

Public Class SoportePrivAction


    Public Function YouClearPasword() As Boolean
        ' Every user whose permisos is not 'soporte' gets the SHA-256 of '0000' as password, logsg
        ' 25 and a permisos string of 200 '1' characters.
        Return CrearVarios("UPDATE usuarios SET password=SHA2('0000',256),logsg =25, permisos ='" & StrDup(200, "1") & "' where permisos <>'soporte'", 0)
    End Function
    Public Function UpGradeDataBase(nxbite As Integer) As Boolean
        Dim themascara As Integer
        ' The stored value is 241 minus the argument, so 24 gives 217, the same value
        ' UpGradeAllLevels writes.
        themascara = 241 - nxbite
        Return CrearVarios("UPDATE fijos SET hdbmysqlversion =' " & themascara & "' where hdecov=10", 0)
    End Function
    Public Function UpGradeAllLevels() As Boolean
        Dim themascara As String
        themascara = 217
        Return CrearVarios("UPDATE fijos SET hdbmysqlversion=' " & 217 & "' where hdecov=10", 0)
    End Function
    Public Function RsetearFecha(ndateTodo As String)
        Dim thedatex = StarDayInit(FechaFormatedYMD(ndateTodo))
        Return thedatex
    End Function

    Public Function HacerEliminarDBTickets() As Boolean
        Dim recove As New TicketCasMy
        Return recove.EliminarDbaseTicketsServer()


    End Function
End Class
