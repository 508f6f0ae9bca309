' Stand-in for the SiTef local bridge (the service on this machine that drives the card PinPad and
' reaches the SiTef network, which can't be had here). Merchan_sitef posts a card sale to it at
' http://localhost:5000/api/, the address the program names. No PinPad is attached: the card in it
' is one account whose available balance is given at the start. POST ventaTransaccion (debit and
' credit), MercantilPanama (international) and Biopago take the JSON Tpay_GetDatosCard sends, check
' it, approve a sale that the balance covers with the next operation number and an authorization
' code, take it from the balance, and answer the fields AdministraResultados_Cards reads. A sale
' over the balance is denied (SALDO INSUFICIENTE), one with a bad cédula, amount, invoice or date is
' denied as invalid, and a body that is not JSON gets 400. Start: mono SiTef.exe [balance] [port]
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web.Script.Serialization

Public Module Puente
    Private Const Lote As String = "000001"
    Private Const BancoAdquiriente As String = "0105"
    Private Saldo As Decimal
    Private Operacion As Integer
    Private ReadOnly Azar As New Random

    Public Sub Main(args() As String)
        Servir(If(args.Length > 0, Decimal.Parse(args(0), CultureInfo.InvariantCulture), 1000D), If(args.Length > 1, CInt(args(1)), 5000))
    End Sub

    Public Sub Servir(saldoInicial As Decimal, puerto As Integer)
        Saldo = saldoInicial
        Dim oyente As New HttpListener
        oyente.Prefixes.Add("http://localhost:" & puerto & "/api/")
        oyente.Start()
        Console.WriteLine("Puente SiTef en http://localhost:" & puerto & "/api/, saldo " & Saldo.ToString(CultureInfo.InvariantCulture))
        Do
            Dim ctx = oyente.GetContext()
            Try
                Atender(ctx)
            Catch ex As Exception
                Responder(ctx, 500, ex.Message)
            End Try
        Loop
    End Sub

    Private Sub Atender(ctx As HttpListenerContext)
        Dim accion = ctx.Request.Url.AbsolutePath.Substring(5)
        If ctx.Request.HttpMethod <> "POST" OrElse Array.IndexOf({"ventaTransaccion", "MercantilPanama", "Biopago"}, accion) < 0 Then
            Responder(ctx, 404, "Funcion no disponible") : Exit Sub
        End If
        Dim cuerpo As String
        Using lector As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            cuerpo = lector.ReadToEnd()
        End Using
        Console.WriteLine("POST " & accion & " " & cuerpo)
        Dim venta As Dictionary(Of String, Object)
        Try
            venta = New JavaScriptSerializer().Deserialize(Of Dictionary(Of String, Object))(cuerpo)
        Catch ex As Exception
            venta = Nothing
        End Try
        If venta Is Nothing Then Responder(ctx, 400, "JSON mal formado") : Exit Sub

        Dim monto As Decimal
        Dim cedula = Texto(venta, "cedula")
        If accion = "Biopago" AndAlso cedula.StartsWith("V") Then cedula = cedula.Substring(1)
        Dim tarjeta = Texto(venta, "tarjeta")
        Dim fecha As Date
        Dim falla As String = ""
        If Not Decimal.TryParse(Texto(venta, "value"), NumberStyles.Number, CultureInfo.InvariantCulture, monto) OrElse monto <= 0 Then
            falla = "MONTO INVALIDO"
        ElseIf cedula = "" OrElse Not cedula.All(AddressOf Char.IsDigit) Then
            falla = "CEDULA INVALIDA"
        ElseIf Texto(venta, "saleInvoice") = "" Then
            falla = "FALTA EL NUMERO DE FACTURA"
        ElseIf Not Date.TryParseExact(Texto(venta, "invoiceDate"), "yyyyMMdd", CultureInfo.InvariantCulture, DateTimeStyles.None, fecha) Then
            falla = "FECHA INVALIDA"
        ElseIf accion <> "Biopago" AndAlso Array.IndexOf({"2", "3", "4"}, tarjeta) < 0 Then
            falla = "TARJETA INVALIDA"
        End If
        If falla <> "" Then Responder(ctx, 200, Negada("12", falla)) : Exit Sub
        If monto > Saldo Then Responder(ctx, 200, Negada("51", "SALDO INSUFICIENTE")) : Exit Sub

        Saldo -= monto
        Operacion += 1
        Dim tipo = If(accion = "Biopago", "BIOPAGO", If(tarjeta = "3", "CREDITO", "DEBITO") & If(accion = "MercantilPanama", " INTERNACIONAL", ""))
        Dim nrOperac = Format(Operacion, "000000")
        Dim nrAutor = Format(Azar.Next(1, 1000000), "000000")
        Dim importe = monto.ToString("0.00", CultureInfo.InvariantCulture)
        Dim ticket = String.Join(vbLf, {"SITEF", "VENTA " & tipo, "FACTURA: " & Texto(venta, "saleInvoice"), "C.I.: " & cedula,
                                       "MONTO: " & importe, "AUTORIZACION: " & nrAutor, "Nr Operac. " & nrOperac, "LOTE: " & Lote})
        Dim aprobada As New Dictionary(Of String, Object) From {
            {"resultado", "TRANSACCION APROBADA"}, {"codigo", "00"}, {"descripcion", "APROBADA"}, {"NrOperac", nrOperac},
            {"NrAutor", nrAutor}, {"Lote", Lote}, {"Fecha", Date.Now.ToString("yyyyMMdd HHmmss")}, {"Monto", importe},
            {"BancoAdquiriente", BancoAdquiriente}, {"TipoTarjeta", "SELECCIONADO: " & tipo}, {"Ticket", ticket}}
        Responder(ctx, 200, New JavaScriptSerializer().Serialize(aprobada))
    End Sub

    Private Function Negada(codigo As String, descripcion As String) As String
        Return New JavaScriptSerializer().Serialize(New Dictionary(Of String, Object) From {
            {"resultado", "TRANSACCION NEGADA"}, {"codigo", codigo}, {"descripcion", descripcion}})
    End Function

    Private Function Texto(venta As Dictionary(Of String, Object), campo As String) As String
        If Not venta.ContainsKey(campo) OrElse venta(campo) Is Nothing Then Return ""
        Return Convert.ToString(venta(campo), CultureInfo.InvariantCulture).Trim()
    End Function

    Private Sub Responder(ctx As HttpListenerContext, estado As Integer, contenido As String)
        Console.WriteLine(estado & " " & contenido)
        Dim datos = Encoding.UTF8.GetBytes(contenido)
        ctx.Response.StatusCode = estado
        ctx.Response.ContentType = "application/json"
        ctx.Response.OutputStream.Write(datos, 0, datos.Length)
        ctx.Response.Close()
    End Sub
End Module
