Partial Public Class Espreports

    ''' <summary>
    ''' Lee la opción n (desde 1) de la cadena de reportes a enviar por correo (hmil, p. ej.
    ''' "1000000000"): 1 la enciende; una posición que falta da 0.
    ''' </summary>
    Private Function DevuelveParametroEmailstoSend(ByVal nopcion As Integer, ByVal cadena As String) As Integer
        Return CInt(Val(Mid(cadena, nopcion, 1)))
    End Function

    ''' <summary>Aviso del modo de uso sin licencia: 1 demostrativa de 30 días, 2 limitada.</summary>
    Private Function DemMensajeTipo(ByVal ntipo As Integer) As String
        If ntipo = 1 Then Return "Usted está disfrutando de Talvera Soft - Selvitix  en versión DEMOSTRATIVA de 30 días."
        Return "Usted está disfrutando de Talvera Soft - Selvitix  en versión LIMITADA para Emprendedores."
    End Function

End Class
