''' <summary>
''' Escribe un informe HTML en disco para mostrarlo en web1: StarHTM crea el archivo con la
''' cabecera y los estilos ftit1 a ftit5, PrintHTM agrega cada línea y EndtHTM cierra el documento.
''' </summary>
Public Class HTM_print
    Private Archivo As System.IO.StreamWriter

    Public Function StarHTM(ByVal ruta As String) As Boolean
        Try
            Archivo = New System.IO.StreamWriter(ruta, False, System.Text.Encoding.UTF8)
            Archivo.WriteLine("<html><head><meta http-equiv='Content-Type' content='text/html; charset=utf-8' />")
            Archivo.WriteLine("<style type='text/css'>body{font-family:Arial,Helvetica,sans-serif} .ftit1{font-size:20px} .ftit2{font-size:16px} .ftit3{font-size:14px} .ftit4{font-size:12px} .ftit5{font-size:11px}</style>")
            Archivo.WriteLine("</head><body>")
            Return True
        Catch ex As Exception
            Archivo = Nothing
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Con etiqueta vacía el texto va tal cual; si no, dentro de la etiqueta con la clase ftit y el
    ''' tamaño (1 el mayor). Negrita lo envuelve en strong y fin se agrega detrás (p. ej. "&lt;br /&gt;").
    ''' </summary>
    Public Sub PrintHTM(ByVal texto As String, ByVal etiqueta As String, ByVal tamano As Integer, ByVal negrita As Boolean, ByVal fin As String)
        If Archivo Is Nothing Then Exit Sub
        If negrita Then texto = "<strong>" & texto & "</strong>"
        If etiqueta <> "" Then
            texto = "<" & etiqueta & If(tamano > 0, " class='ftit" & tamano & "'", "") & ">" & texto & "</" & etiqueta & ">"
        End If
        Archivo.WriteLine(texto & fin)
    End Sub

    Public Function EndtHTM() As Boolean
        If Archivo Is Nothing Then Return False
        Try
            Archivo.WriteLine("</body></html>")
            Archivo.Close()
            Archivo = Nothing
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
