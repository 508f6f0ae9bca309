' Stand-in for the fiscal printer driver TfhkaNet.IF.VE (a .NET device driver that can't be had).
' It holds no device: it answers from the commands it was sent, through MemoriaFiscal.
Namespace TfhkaNet.IF.VE

    Public Class Tfhka
        Private ReadOnly Mem As New MemoriaFiscal("Tfhka")

        Public Function OpenFpCtrl(ByVal puerto As String) As Boolean
            Return Mem.Abrir(puerto)
        End Function

        Public Function CloseFpCtrl() As Boolean
            Mem.Puerto = ""
            Return True
        End Function

        Public ReadOnly Property StatusPort As Boolean
            Get
                Return Mem.Abierto
            End Get
        End Property

        Public Function CheckFPrinter() As Boolean
            Return Mem.Abierto
        End Function

        Public Function CheckDrawer() As Boolean
            Return Mem.Abierto
        End Function

        ''' <summary>
        ''' Items: an optional "d" (credit note), a tax code, 10 digits of price with 2 decimals,
        ''' 8 digits of quantity with 3 decimals, then the description. "p-"/"p+" apply a percent
        ''' (2 decimals) to the last item, "1nn" pays the rest and "2nn" pays an amount, both
        ''' closing the document once paid; "199" closes it, "7" cancels it.
        ''' </summary>
        Public Function SendCmd(ByVal cmd As String) As Boolean
            If Not Mem.Abierto Then Return False
            Dim c As String = cmd
            Dim tipo As String = "F"
            If c.StartsWith("d") Then tipo = "NC" : c = c.Substring(1)
            If c.Length > 18 AndAlso " !""#$01234".Contains(c.Substring(0, 1)) AndAlso IsNumeric(c.Substring(1, 18)) Then
                If Mem.Documento = "" Then Mem.Iniciar(tipo)
                Mem.Item(c.Substring(19), MemoriaFiscal.Monto(c.Substring(1, 10)) * MemoriaFiscal.Monto(c.Substring(11, 8), 3))
            ElseIf cmd.StartsWith("p-") Or cmd.StartsWith("p+") Then
                Dim ajuste As Double = Mem.UltimoItem * MemoriaFiscal.Monto(cmd.Substring(2)) / 100
                Mem.Item(cmd, If(cmd.StartsWith("p-"), -ajuste, ajuste))
            ElseIf cmd = "7" Then
                Mem.Cancelar()
            ElseIf cmd = "199" Then
                Mem.Cerrar()
            ElseIf cmd.Length = 3 And cmd.StartsWith("1") Then
                If Mem.Documento = "" Then Return False
                Mem.Pagar(Mem.Subtotal - Mem.Pagado)
                Mem.Cerrar()
            ElseIf cmd.Length > 3 AndAlso cmd.StartsWith("2") AndAlso IsNumeric(cmd.Substring(3)) Then
                If Mem.Documento = "" Then Return False
                If Mem.Pagar(MemoriaFiscal.Monto(cmd.Substring(3))) Then Mem.Cerrar()
            End If
            Return True
        End Function

        ''' <summary>Pass-through to a card terminal behind the printer; none is attached.</summary>
        Public Function SendCmdFel(ByVal cmd As String) As String
            Return ""
        End Function

        Public Function GetPrinterStatus() As PrinterStatus
            Dim st As New PrinterStatus
            ' 137 (&H89): printer off or cable unplugged.
            st.PrinterErrorCode = If(Mem.Abierto, 0, 137)
            Return st
        End Function

        Private Sub Verificar()
            If Not Mem.Abierto Then Throw New InvalidOperationException("La impresora fiscal no responde")
        End Sub

        Public Function GetS1PrinterData() As S1PrinterData
            Verificar()
            Dim s As New S1PrinterData
            ' The date comes from the computer's clock rather than from the printer's own clock,
            ' which is what the driver reads.
            s.CurrentPrinterDateTime = DateTime.Now
            s.RIF = MemoriaFiscal.Rif
            s.RegisteredMachineNumber = MemoriaFiscal.Serial
            s.LastInvoiceNumber = Mem.UltimaFactura
            s.LastCreditNoteNumber = Mem.UltimaNotaCredito
            s.LastDebitNoteNumber = Mem.UltimaNotaDebito
            s.DailyClosureCounter = Mem.NumeroZ
            s.TotalDailySales = Mem.TotalDia
            Return s
        End Function

        Public Function GetS2PrinterData() As S2PrinterData
            Verificar()
            Dim s As New S2PrinterData
            s.AmountPayable = Mem.Subtotal - Mem.Pagado
            s.NumberPaymentsMade = Mem.Pagos
            s.QuantityArticles = Mem.Items.Count
            Return s
        End Function

        Public Function GetS3PrinterData() As S3PrinterData
            Verificar()
            Return New S3PrinterData
        End Function

        Public Function GetS6PrinterData() As S6PrinterData
            Verificar()
            Return New S6PrinterData
        End Function

        Public Function GetS7PrinterData() As S7PrinterData
            Verificar()
            Return New S7PrinterData
        End Function

        Public Sub PrintXReport()
            ' Only the port is checked and nothing is printed, whereas the driver prints an X
            ' report.
            Verificar()
        End Sub

        Public Sub PrintZReport()
            Verificar()
            If Not Mem.ReporteZ() Then Throw New InvalidOperationException("Documento abierto")
        End Sub

        Public Sub PrintZReport(ByVal desde As Integer, ByVal hasta As Integer)
            Verificar()
            ' The range is only checked here, whereas the driver prints the stored Z reports in
            ' that range.
            If desde > hasta Or hasta > Mem.NumeroZ Then Throw New ArgumentOutOfRangeException("hasta")
        End Sub

        Public Sub PrintZReport(ByVal desde As Date, ByVal hasta As Date)
            Verificar()
            If desde > hasta Then Throw New ArgumentOutOfRangeException("hasta")
        End Sub
    End Class

    Public Class PrinterStatus
        Public PrinterErrorCode As Integer
    End Class

    Public Class S1PrinterData
        Public CurrentPrinterDateTime As DateTime
        Public RIF, RegisteredMachineNumber As String
        Public LastInvoiceNumber, LastCreditNoteNumber, LastDebitNoteNumber, DailyClosureCounter As Integer
        Public TotalDailySales As Double
    End Class

    Public Class S2PrinterData
        Public AmountPayable As Double
        Public NumberPaymentsMade, QuantityArticles As Integer
    End Class

    Public Class S3PrinterData
        Public AllSystemFlags(63) As Integer
    End Class

    ''' <summary>Bit_Slip 0: no cheque sits in the slip.</summary>
    Public Class S6PrinterData
        Public Bit_Slip As Integer
    End Class

    Public Class S7PrinterData
        Public MICR As String = ""
    End Class

End Namespace
