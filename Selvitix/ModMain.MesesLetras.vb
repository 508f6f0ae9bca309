Imports System.Globalization

Partial Module ModMain

    Private ReadOnly NombresMeses() As String = {"Enero", "Febrero", "Marzo", "Abril", "Mayo", "Junio", "Julio", "Agosto", "Septiembre", "Octubre", "Noviembre", "Diciembre"}

    ''' <summary>
    ''' The name of month 1 to 12; any other number gives "".
    ''' </summary>
    Friend Function Dev_Mes(ByVal nmes As Integer) As String
        If nmes < 1 Or nmes > 12 Then Return ""
        Return NombresMeses(nmes - 1)
    End Function

    ''' <summary>
    ''' The two-digit number of a month name, ignoring case: "marzo" gives "03". An unknown name
    ''' gives "00".
    ''' </summary>
    Friend Function Dev_NumeroMes(ByVal nmes As String) As String
        For i As Integer = 0 To 11
            If String.Compare(NombresMeses(i), Trim(nmes), True) = 0 Then Return Format(i + 1, "00")
        Next
        Return "00"
    End Function

    ''' <summary>
    ''' A time as the label shows it ("03:15 p. m.", "03:15 PM", "15:15") turned into the 24-hour
    ''' "HH:mm:ss" the database and the files keep. Text that is no time gives the current time.
    ''' </summary>
    Friend Function PrepararFormatoTimeFree(ByVal lahora As String) As String
        Dim limpia As String = UCase(lahora).Replace(".", "").Replace(" ", "")
        Dim formatos() As String = {"hh:mmtt", "h:mmtt", "hh:mm:sstt", "h:mm:sstt", "HH:mm", "H:mm", "HH:mm:ss", "H:mm:ss"}
        Dim resultado As Date
        If Date.TryParseExact(limpia, formatos, CultureInfo.InvariantCulture, DateTimeStyles.None, resultado) Then
            Return resultado.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
        End If
        Return Now.ToString("HH:mm:ss", CultureInfo.InvariantCulture)
    End Function

    Private ReadOnly Unidades() As String = {"", "UNO", "DOS", "TRES", "CUATRO", "CINCO", "SEIS", "SIETE", "OCHO", "NUEVE", "DIEZ", "ONCE", "DOCE", "TRECE", "CATORCE", "QUINCE", "DIECISEIS", "DIECISIETE", "DIECIOCHO", "DIECINUEVE", "VEINTE", "VEINTIUNO", "VEINTIDOS", "VEINTITRES", "VEINTICUATRO", "VEINTICINCO", "VEINTISEIS", "VEINTISIETE", "VEINTIOCHO", "VEINTINUEVE"}
    Private ReadOnly Decenas() As String = {"", "", "", "TREINTA", "CUARENTA", "CINCUENTA", "SESENTA", "SETENTA", "OCHENTA", "NOVENTA"}
    Private ReadOnly Centenas() As String = {"", "CIENTO", "DOSCIENTOS", "TRESCIENTOS", "CUATROCIENTOS", "QUINIENTOS", "SEISCIENTOS", "SETECIENTOS", "OCHOCIENTOS", "NOVECIENTOS"}

    ''' <summary>
    ''' Words for 1 to 999; 0 gives "".
    ''' </summary>
    Private Function LetrasCentenas(ByVal n As Integer) As String
        If n = 100 Then Return "CIEN"
        Dim texto As String = Centenas(n \ 100)
        Dim resto As Integer = n Mod 100
        Dim parte As String
        If resto < 30 Then
            parte = Unidades(resto)
        Else
            parte = Decenas(resto \ 10)
            If resto Mod 10 > 0 Then parte &= " Y " & Unidades(resto Mod 10)
        End If
        Return Trim(texto & " " & parte)
    End Function

    ''' <summary>
    ''' A group of thousands or millions: "UNO" shortens to "UN" before the word that follows.
    ''' </summary>
    Private Function LetrasGrupo(ByVal n As Integer, ByVal singular As String, ByVal plural As String) As String
        If n = 0 Then Return ""
        If n = 1 Then Return If(singular = "MIL", "MIL", "UN " & singular)
        Dim texto As String = LetrasCentenas(n)
        If texto.EndsWith("UNO") Then texto = texto.Substring(0, texto.Length - 1)
        Return texto & " " & plural
    End Function

    ''' <summary>
    ''' An amount in words, as cheques and invoices print it after "Son Bs": the whole part in
    ''' capitals, then the cents over 100. 1234.5 gives "MIL DOSCIENTOS TREINTA Y CUATRO CON 50/100".
    ''' </summary>
    Friend Function Num2Text(ByVal elmonto As Double) As String
        Dim centimos As Long = CLng(Math.Round(Math.Abs(elmonto) * 100, MidpointRounding.AwayFromZero))
        Dim entero As Long = centimos \ 100
        Dim texto As String
        If entero = 0 Then
            texto = "CERO"
        Else
            texto = Trim(LetrasGrupo(CInt((entero \ 1000000000L) Mod 1000), "MIL MILLONES", "MIL MILLONES") & " " &
                         LetrasGrupo(CInt((entero \ 1000000L) Mod 1000), "MILLON", "MILLONES") & " " &
                         LetrasGrupo(CInt((entero \ 1000L) Mod 1000), "MIL", "MIL") & " " &
                         LetrasCentenas(CInt(entero Mod 1000)))
            texto = texto.Replace("  ", " ")
        End If
        If elmonto < 0 Then texto = "MENOS " & texto
        Return texto & " CON " & Format(centimos Mod 100, "00") & "/100"
    End Function
End Module
