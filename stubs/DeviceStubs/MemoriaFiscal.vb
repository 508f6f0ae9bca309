' Stand-in: the memory of a fiscal printer, shared by the stand-ins of the device drivers
' (TfhkaNet.IF.VE, DFiscalCOM, DTPDFiscalCOM), which can't be had. It keeps the open document's
' items and totals, the counters that advance with each document, and the day's totals that a Z
' report closes. The counters and the day's totals stay across runs, as in a printer's memory, in
' the file MemoriaFiscal_<driver>.txt beside the program.
Friend Class MemoriaFiscal
    Public Const Serial As String = "STB0000001"
    Public Const Rif As String = "J-00000000-0"

    Public Puerto As String = ""
    Public UltimaFactura, UltimaNotaCredito, UltimaNotaDebito, NumeroZ As Integer
    Public FacturasDia, NotasCreditoDia As Integer
    Public VentasDia, DevolucionesDia As Double
    ' Open document: "" none, "F" invoice, "NC" credit note, "DNF" non-fiscal text.
    Public Documento As String = ""
    Public Items As New List(Of String)
    Public Subtotal, Pagado As Double
    Public Pagos As Integer
    Public UltimoItem As Double
    Private ReadOnly Archivo As String

    Public Sub New(ByVal driver As String)
        Archivo = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MemoriaFiscal_" & driver & ".txt")
        If Not IO.File.Exists(Archivo) Then Return
        Dim v() As String = IO.File.ReadAllText(Archivo).Split(";"c)
        UltimaFactura = Val(v(0)) : UltimaNotaCredito = Val(v(1)) : UltimaNotaDebito = Val(v(2)) : NumeroZ = Val(v(3))
        FacturasDia = Val(v(4)) : NotasCreditoDia = Val(v(5)) : VentasDia = Val(v(6)) : DevolucionesDia = Val(v(7))
    End Sub

    Private Sub Guardar()
        IO.File.WriteAllText(Archivo, String.Join(";", UltimaFactura, UltimaNotaCredito, UltimaNotaDebito, NumeroZ, FacturasDia, NotasCreditoDia, Str(VentasDia), Str(DevolucionesDia)))
    End Sub

    ''' <summary>A port answers when it names a port number of 1 or more ("COM3" or "3").</summary>
    Public Function Abrir(ByVal nombre As String) As Boolean
        Dim num As String = UCase(Trim(nombre))
        If num.StartsWith("COM") Then num = num.Substring(3)
        If num = "" OrElse Not IsNumeric(num) OrElse Val(num) < 1 Then Return False
        Puerto = nombre
        Return True
    End Function

    Public ReadOnly Property Abierto As Boolean
        Get
            Return Puerto <> ""
        End Get
    End Property

    Public Sub Iniciar(ByVal tipo As String)
        Documento = tipo
        Items.Clear()
        Subtotal = 0 : Pagado = 0 : Pagos = 0 : UltimoItem = 0
    End Sub

    Public Sub Item(ByVal descripcion As String, ByVal monto As Double)
        If Documento = "" Then Iniciar("F")
        Items.Add(descripcion & vbTab & monto.ToString)
        Subtotal += monto
        UltimoItem = monto
    End Sub

    ''' <summary>Adds a payment; True once the document is paid in full.</summary>
    Public Function Pagar(ByVal monto As Double) As Boolean
        Pagado += monto
        Pagos += 1
        Return Math.Round(Pagado, 2) >= Math.Round(Subtotal, 2)
    End Function

    ''' <summary>Closes the open document and returns its number (0 if none was open).</summary>
    Public Function Cerrar() As Integer
        Dim numero As Integer = 0
        If Documento = "F" Then
            UltimaFactura += 1 : FacturasDia += 1 : VentasDia += Subtotal : numero = UltimaFactura
        ElseIf Documento = "NC" Then
            UltimaNotaCredito += 1 : NotasCreditoDia += 1 : DevolucionesDia += Subtotal : numero = UltimaNotaCredito
        End If
        Iniciar("")
        If numero > 0 Then Guardar()
        Return numero
    End Function

    Public Sub Cancelar()
        Iniciar("")
    End Sub

    Public Function ReporteZ() As Boolean
        If Documento <> "" Then Return False
        NumeroZ += 1
        FacturasDia = 0 : NotasCreditoDia = 0 : VentasDia = 0 : DevolucionesDia = 0
        Guardar()
        Return True
    End Function

    Public ReadOnly Property TotalDia As Double
        Get
            Return VentasDia - DevolucionesDia
        End Get
    End Property

    ''' <summary>An amount sent as digits with implied decimals: "123450" with 2 gives 1234.50.</summary>
    Public Shared Function Monto(ByVal digitos As Object, Optional ByVal decimales As Integer = 2) As Double
        Return Val(digitos) / 10 ^ decimales
    End Function
End Class
