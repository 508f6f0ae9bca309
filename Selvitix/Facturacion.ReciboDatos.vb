' Prints a raffle coupon as a single page from a pipe-delimited sale record and holds receipt
' data. The coupon handler draws the company header, then client, invoice and amount lines one
' under another, moving the shared Cory position down by each font's height. Two helpers load a
' print template by model name and read numeric options from Plt_Opciones. ReciboDatos holds fixed
' Spanish caption texts, and ReciboDatosInlude holds the matching values, all set through its
' constructor.
Imports System.Drawing.Printing

Partial Public Class Facturacion

    'EMPIEZO SECCION PARA LOGICA DE IMPRESION CUPON DE SORTEO
    '******************************************************

    Private Sub CuponSorteoPRT(ByVal sender As Object, ByVal ev As PrintPageEventArgs)
        ' PrintPage handler for the coupon. Each drawn line is cut to TamLinea characters by Left,
        ' and the centred title uses the ImpresionMedidaTicket width.
        Dim LetraTitulos = "Arial"
        Dim fuente As Font
        Dim SToFormat As StringFormat
        Dim SToFormat2 As StringFormat
        Dim SToFormat3 As StringFormat
        fuente = New Font(LetraTitulos, 8, FontStyle.Bold)
        SToFormat = New StringFormat()
        SToFormat2 = New StringFormat(StringFormatFlags.NoClip)
        SToFormat3 = New StringFormat(StringFormatFlags.NoClip)
        SToFormat2.Alignment = StringAlignment.Center
        SToFormat3.Alignment = StringAlignment.Near
        SToFormat.Alignment = StringAlignment.Far
        ' Cory and CorX are class-level positions shared with TituloFacturaTicket_Best. They are
        ' reset here so every printed page starts 20 units from the top.
        Cory = 20
        CorX = 0
        Dim TamLinea = 40
        Dim ImpresionMedidaTicket = 280
        ' Fields used by position: 0 invoice number, 1 amount, 2 client, 3 identification, 4
        ' address, 5 phone, 6 date, 7 fiscal printer serial. The record must have at least eight
        ' fields, or the indexing below throws.
        Dim registros() As String = Split(VarIstrD.ToString, "|")
        'AQUI LA IMPRESION PROPIADAMENTE DICHA **********************
        Cory = TituloFacturaTicket_Best(ev, Cory, CorX, TamLinea, ImpresionMedidaTicket, CByte(Val(Plt_Opciones(44)))) 'MOSTRAR DATOS DE LA EMPRESA *********************

        ' Cory now holds the Y position returned after the header. Each font is disposed before it
        ' is replaced, so only one is alive at a time.
        fuente.Dispose()
        fuente = New Font(LetraTitulos, 12, FontStyle.Bold)
        ' Draws an empty string, so this only adds one 12-point blank line as a spacer between the
        ' header and the title.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("", TamLinea), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        ' Gives the title a box as wide as the ticket, so the centre alignment of SToFormat2
        ' centres "CUPON" within the ticket width rather than at a point.
        Dim rectFR = New Rectangle(CorX, Cory, ImpresionMedidaTicket, fuente.GetHeight(ev.Graphics))
        ev.Graphics.DrawString("CUPON", fuente, Brushes.Black, rectFR, SToFormat2)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente.Dispose()
        fuente = New Font(LetraTitulos, 10, FontStyle.Regular)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("CLIENTE: " + registros(2), TamLinea), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        ' The caption for the identification line comes from IDpais instead of fixed text.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left(IDpais.ToString + ": " + registros(3), TamLinea), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Dirección: " + registros(4), TamLinea), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Teléfono: " + registros(5), TamLinea), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        ' Invoice number and date share one line. With a 40-character cut, a long number can push
        ' the date off the line.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("FACTURA: " + registros(0) + " de Fecha: " + registros(6), TamLinea), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        ' The serial line is printed only when field 7 is not empty. A blank line is added before
        ' it to set it apart.
        If registros(7) <> "" Then
            Cory += fuente.GetHeight(ev.Graphics)
            ev.Graphics.DrawString(Microsoft.VisualBasic.Left("SERIAL IMPRESORA FISCAL: " + registros(7), TamLinea), fuente, Brushes.Black, 0, Cory)
            Cory += fuente.GetHeight(ev.Graphics)
        End If

        fuente.Dispose()
        fuente = New Font(LetraTitulos, 11, FontStyle.Bold)
        ' CDbl throws if field 1 is not numeric. The amount is formatted with DecTot and prefixed
        ' by the MonedaSe currency text.
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("Monto de la Compra: " + MonedaSe.ToString + " " + My_Formati(CDbl(registros(1)), DecTot, 1), TamLinea), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        ev.Graphics.DrawString(Microsoft.VisualBasic.Left("-", TamLinea), fuente, Brushes.Black, 0, Cory)
        Cory += fuente.GetHeight(ev.Graphics)
        fuente.Dispose()
        SToFormat.Dispose()
        SToFormat2.Dispose()
        SToFormat3.Dispose()
        ' The coupon always fits on one page, so printing stops after this call.
        ev.HasMorePages = False 'no hay mas paginas por imprimir
    End Sub
    '******************************************************
    'TERMINO SECCION PARA LOGICA DE IMPRESION CUPON DE SORTEO

#Region "Tratamiento general de facturas Compras factura Orden de compra Orden entrega pagos pds deliverynote "
    ''' <summary>
    ''' Loads the "LE"-prefixed template for the model and reads option 20 as the maximum item
    ''' count. Val returns 0 for empty or non-numeric text, so "15" gives 15, while "" or "abc"
    ''' falls back to 10.
    ''' </summary>
    Friend Function ObtenerMaximodeItems(ModelodeImpresionDoc As String) As Integer
        CargarConfDoc("LE" + ModelodeImpresionDoc) 'Cargo las opciones de la plantilla 
        Dim iniX As Integer = CInt(Microsoft.VisualBasic.Val(Plt_Opciones(20))) 'Cantidad de items
        If iniX = 0 Then iniX = 10 'Por defecto si es opcion no establecida son 10
        Return iniX
    End Function
    ''' <summary>
    ''' Reads option 10 from the same template as a number. Unlike the item count there is no
    ''' default, so a missing option yields 0.
    ''' </summary>
    Friend Function ObtenerSiUsaLotes(ModelodeImpresionDoc As String) As Integer
        CargarConfDoc("LE" + ModelodeImpresionDoc) 'Cargo las opciones de la plantilla
        Return CInt(Microsoft.VisualBasic.Val(Plt_Opciones(10)))
    End Function
    Private Function DevolverLeyendaformlIbreVzla() As String
        Dim teLi As String = ""

        Return teLi
    End Function
#End Region

End Class

    ''' <summary>
    ''' Read-only caption texts, each ending in a space so a value can be appended directly. Most
    ''' names match the properties of ReciboDatosInlude.
    ''' </summary>
    Friend Class ReciboDatos
        Public ReadOnly reciboNro As String = "Recibo Nro. "
        Public ReadOnly concepto As String = "Concepto "
        Public ReadOnly nombre As String = "Nombre "
        Public ReadOnly rifCedula As String = "Identificación "
        Public ReadOnly id As String = "Id "
        Public ReadOnly fechaEmite As String = "Fecha de Emisión "
        Public ReadOnly fechaInicio As String = "Fecha de Inicio "
        Public ReadOnly horaEmite As String = "Hora de Emisión "
        Public ReadOnly numeroDocumento As String = "Numero de Documento "
        Public ReadOnly estationNombre As String = "Estación "
        Public ReadOnly usuarioNombre As String = "Usuario "
        Public ReadOnly totalDeudaInicial As String = "Total Deuda Inicial "
        Public ReadOnly totalPagosPrevios As String = "Total Pagos anteriores "
        Public ReadOnly totalDeuda As String = "Total Deuda Aproximada "
        Public ReadOnly monedaDoc As String = "Moneda "
        Public ReadOnly tasaCambioMoneda As String = "Tasa de Cambio "
        Public ReadOnly totalRecibo As String = "Total Documento "
        Public ReadOnly titulodeMediosPagosCobros As String = "Medios de Pago / Cobros Vinculados "
        Public ReadOnly ambitoDocumento As String = "Documentos involucrados "
    End Class

    ''' <summary>
    ''' Value holder for one receipt. Every property is a string, amounts and dates included, so
    ''' callers format values before passing them in.
    ''' </summary>
    Friend Class ReciboDatosInlude
        Public Property reciboNro As String
        Public Property concepto As String
        Public Property nombre As String
        Public Property rifCedula As String
        Public Property id As String
        Public Property fechaEmite As String
        Public Property fechaInicio As String
        Public Property horaEmite As String
        Public Property numeroDocumento As String
        Public Property estationNombre As String
        Public Property usuarioNombre As String
        Public Property totalDeudaInicial As String
        Public Property totalPagosPrevios As String
        Public Property totalDeuda As String
        Public Property tasaCambioMoneda As String
        Public Property monedaDoc As String
        Public Property totalRecibo As String
        Public Property ambitoDocumentos As String
        Public Property nodefinidoaun As String
        Public Property listadoPagosCodif As String


        ''' <summary>
        ''' All twenty arguments are positional strings. The exchange rate comes before the currency
        ''' here, the reverse of the caption order in ReciboDatos, so swapped arguments would
        ''' compile without error.
        ''' </summary>
        Sub New(nreciboNro As String, nconcepto As String, nnombre As String, nrifCedula As String, nid As String, nfechaEmite As String, nfechaInicio As String,
                nhoraEmite As String, nnumeroDocumento As String, nestationNombre As String, nusuarioNombre As String, ntotalDeudaInicial As String, ntotalPagosPrevios As String,
                ntotalDeuda As String, ntasaCambioMoneda As String, nMoneda As String, ntotalRecibo As String, nambitoDocumentos As String, nnodefinidoaun As String, nlistadoPagosCodif As String)
            reciboNro = nreciboNro
            concepto = nconcepto
            nombre = nnombre
            rifCedula = nrifCedula
            id = nid
            fechaEmite = nfechaEmite
            fechaInicio = nfechaInicio
            horaEmite = nhoraEmite
            numeroDocumento = nnumeroDocumento
            estationNombre = nestationNombre
            usuarioNombre = nusuarioNombre
            totalDeudaInicial = ntotalDeudaInicial
            totalPagosPrevios = ntotalPagosPrevios
            totalDeuda = ntotalDeuda
            tasaCambioMoneda = ntasaCambioMoneda
            monedaDoc = nMoneda
            totalRecibo = ntotalRecibo
            ambitoDocumentos = nambitoDocumentos
            nodefinidoaun = nnodefinidoaun
            listadoPagosCodif = nlistadoPagosCodif
        End Sub

    End Class
