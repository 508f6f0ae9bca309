' Stand-in for the digital-invoice platform that FctDig_smart and FctDig_Novus post to (the
' provider's REST API, which can't be had here). It listens on loopback; the program reaches it
' through the "URL del Servicio" of Configuración › Factura Digital (e.g. http://127.0.0.1:8097/).
' GET answers that the API works; POST facturacion, anulacion, email and retencion take the JSON the
' program sends, check it, number each accepted document with the issuer's next control number and
' keep it, and answer {"success":...,"message":...,"data":{"numerocontrol":...}} as the program
' reads it. Start: mono FacturaDigital.exe [port]
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization

Public Module Plataforma
    ' Documents accepted, by control number: issuer, kind, internal number, total, voided.
    Public ReadOnly Documentos As New Dictionary(Of String, Dictionary(Of String, Object))
    Private ReadOnly Controles As New Dictionary(Of String, Integer)

    Public Sub Main(args() As String)
        Servir(If(args.Length > 0, CInt(args(0)), 8097))
    End Sub

    Public Sub Servir(puerto As Integer)
        Dim oyente As New HttpListener
        oyente.Prefixes.Add("http://127.0.0.1:" & puerto & "/")
        oyente.Start()
        Console.WriteLine("Plataforma de factura digital en http://127.0.0.1:" & puerto & "/")
        Do
            Dim ctx = oyente.GetContext()
            Try
                Atender(ctx)
            Catch ex As Exception
                Responder(ctx, 500, Falla("500", ex.Message))
            End Try
        Loop
    End Sub

    Private Sub Atender(ctx As HttpListenerContext)
        Dim accion = ctx.Request.Url.AbsolutePath.Trim("/"c).Split("/"c).Last()
        If ctx.Request.HttpMethod = "GET" Then
            Console.WriteLine("GET " & ctx.Request.Url.AbsolutePath)
            Responder(ctx, 200, "API Trabajando OK!") : Exit Sub
        End If
        Dim cuerpo As String
        Using lector As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            cuerpo = lector.ReadToEnd()
        End Using
        Console.WriteLine("POST " & accion & " " & cuerpo)
        Dim token = If(ctx.Request.Headers("Authorization"), "")
        If Not token.StartsWith("Bearer ") OrElse token.Substring(7).Trim() = "" Then
            Responder(ctx, 401, Falla("401", "Token no valido")) : Exit Sub
        End If
        Dim doc As Dictionary(Of String, Object)
        Try
            doc = New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, Object))(cuerpo)
        Catch ex As Exception
            Responder(ctx, 400, Falla("400", "JSON mal formado")) : Exit Sub
        End Try
        If doc Is Nothing OrElse Texto(doc, "rif") = "" Then
            Responder(ctx, 200, Falla("400", "Falta el rif del emisor")) : Exit Sub
        End If
        Select Case accion
            Case "facturacion" : Responder(ctx, 200, Facturar(doc))
            Case "retencion" : Responder(ctx, 200, Retener(doc))
            Case "anulacion", "email" : Responder(ctx, 200, Seguimiento(accion, doc))
            Case Else : Responder(ctx, 404, Falla("404", "Accion desconocida " & accion))
        End Select
    End Sub

    Private Function Facturar(doc As Dictionary(Of String, Object)) As String
        Dim tipo = Texto(doc, "idtipodocumento")
        If Not {"1", "2", "3", "4", "5"}.Contains(tipo) Then Return Falla("400", "Tipo de documento no valido")
        If Texto(doc, "numerointerno") = "" Then Return Falla("400", "Falta el numero interno")
        If Not Numero(doc, "total").HasValue Then Return Falla("400", "Total no valido")
        If (tipo = "2" Or tipo = "3") AndAlso Texto(doc, "relacionado") = "" Then Return Falla("400", "Falta el documento relacionado")
        Dim items = TryCast(If(doc.ContainsKey("cuerpofactura"), doc("cuerpofactura"), Nothing), ArrayList)
        If items Is Nothing OrElse items.Count = 0 Then Return Falla("400", "El documento no tiene items")
        For Each item As Dictionary(Of String, Object) In items
            Dim cantidad = Numero(item, "cantidad")
            If Texto(item, "descripcion") = "" OrElse Not cantidad.HasValue OrElse cantidad <= 0 OrElse Not Numero(item, "precio").HasValue Then
                Return Falla("400", "Item no valido " & Texto(item, "codigo"))
            End If
        Next
        For Each d In Documentos.Values
            If d("rif") = Texto(doc, "rif") AndAlso d("tipo") = tipo AndAlso d("numerointerno") = Texto(doc, "numerointerno") Then
                Return Falla("409", "Documento ya emitido " & Texto(doc, "numerointerno"))
            End If
        Next
        Return Aceptar(doc, tipo, Texto(doc, "numerointerno"), "Documento procesado")
    End Function

    Private Function Retener(doc As Dictionary(Of String, Object)) As String
        Dim items = TryCast(If(doc.ContainsKey("cuerporetencion"), doc("cuerporetencion"), Nothing), ArrayList)
        If Texto(doc, "numerocomprobante") = "" OrElse items Is Nothing OrElse items.Count = 0 Then Return Falla("400", "Comprobante de retencion incompleto")
        Return Aceptar(doc, "R" & Texto(doc, "idtipocomprobante"), Texto(doc, "numerocomprobante"), "Retencion procesada")
    End Function

    Private Function Seguimiento(accion As String, doc As Dictionary(Of String, Object)) As String
        Dim control = Texto(doc, "numerodocumento")
        If Not Documentos.ContainsKey(control) OrElse Documentos(control)("rif") <> Texto(doc, "rif") Then Return Falla("404", "Documento no encontrado " & control)
        Dim d = Documentos(control)
        If accion = "email" Then
            If Texto(doc, "email") = "" Then Return Falla("400", "Falta el correo")
            Return Exito("Documento enviado", control, d)
        End If
        If d("anulado") Then Return Falla("409", "Documento ya anulado " & control)
        d("anulado") = True
        Return Exito("Documento anulado", control, d)
    End Function

    Private Function Aceptar(doc As Dictionary(Of String, Object), tipo As String, interno As String, mensaje As String) As String
        Dim rif = Texto(doc, "rif")
        Controles(rif) = If(Controles.ContainsKey(rif), Controles(rif), 0) + 1
        Dim control = "00-" & Controles(rif).ToString("00000000")
        Documentos(control) = New Dictionary(Of String, Object) From {{"rif", rif}, {"tipo", tipo}, {"numerointerno", interno}, {"total", Texto(doc, "total")}, {"anulado", False}}
        Return Exito(mensaje, control, Documentos(control))
    End Function

    ' The program reads the reply by position: success, message, then the control number as the
    ' third value of "data"; a refusal's message goes fourth.
    Private Function Exito(mensaje As String, control As String, d As Dictionary(Of String, Object)) As String
        Console.WriteLine("  -> " & mensaje & " " & control)
        Return "{""success"":true,""message"":""" & mensaje & """,""data"":{""numerocontrol"":""" & control & """,""numerointerno"":""" & d("numerointerno") &
            """,""idtipodocumento"":""" & d("tipo") & """,""total"":""" & d("total") & """}}"
    End Function

    Private Function Falla(codigo As String, mensaje As String) As String
        Console.WriteLine("  -> rechazado " & codigo & " " & mensaje)
        Return "{""success"":false,""status"":""" & codigo & """,""error"":""" & codigo & """,""message"":""" & mensaje & """}"
    End Function

    Private Function Texto(doc As Dictionary(Of String, Object), campo As String) As String
        If Not doc.ContainsKey(campo) OrElse doc(campo) Is Nothing Then Return ""
        Return Convert.ToString(doc(campo), CultureInfo.InvariantCulture).Trim()
    End Function

    Private Function Numero(doc As Dictionary(Of String, Object), campo As String) As Double?
        Dim valor As Double
        If Double.TryParse(Texto(doc, campo), NumberStyles.Float, CultureInfo.InvariantCulture, valor) Then Return valor
        Return Nothing
    End Function

    Private Sub Responder(ctx As HttpListenerContext, estado As Integer, texto As String)
        Dim datos = Encoding.UTF8.GetBytes(texto)
        ctx.Response.StatusCode = estado
        ctx.Response.ContentType = If(texto.StartsWith("{"), "application/json", "text/plain")
        ctx.Response.ContentLength64 = datos.Length
        ctx.Response.OutputStream.Write(datos, 0, datos.Length)
        ctx.Response.Close()
    End Sub
End Module
