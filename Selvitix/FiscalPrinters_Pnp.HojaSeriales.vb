' Prints a serial-number sheet for the current invoice as a non-fiscal document on the fiscal
' printer, reading the invoice lines from a DataGridView. After a header with company and client
' data, each row with serials in column 10 prints its quantity and description, then one line per
' serial with the warranty from column 7.
Imports System.Text
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports PrtFiscal_DevPrSeInst

Partial Public Class FiscalPrinters_Pnp

    Private Function PNP_hojaseriales(ByVal Obji As Object, ByVal clinti As String, ByVal cii As String, ByVal isizes As Integer) As Boolean
        Dim Dgvx As DataGridView = Obji
        Dim isize As Boolean = False
        If isizes > 70 Then isize = isizes
        ' If opening the document fails, it is still closed before returning False.
        Dim Rta As Boolean = PNPAbrirDNF()
        If Rta = False Then
            PNPCerrarDNF()
            Return False
        End If
        Try
            PNPTextoNF("HOJA DE SERIALES SEGUN FACTURA N. " & NFacturaGeneral)
            PNPTextoNF(" ")
            PNPTextoNF(Left(NombreEmpresa.ToString, 40))
            PNPTextoNF(RifEmpresa.ToString)
            PNPTextoNF(Left(DirEmpresa.ToString, 40))
            PNPTextoNF(" ")
            If clinti <> Nothing Then PNPTextoNF(Left("CLIENTE: " & Left(clinti, 31), 40))
            ' Client names over 31 characters continue on a second line from character 32,
            ' uppercased.
            If clinti <> Nothing AndAlso clinti.Length > 31 Then PNPTextoNF(Mid(UCase(clinti), 32, 40))
            If cii <> Nothing Then PNPTextoNF(Left(IVApais.ToString & " " & cii, 30) & "")
            PNPTextoNF("----------------------------------------")

            For nx As Integer = 0 To Dgvx.Rows.Count - 1
                If Trim(Dgvx.Item(10, nx).Value) <> "" Then
                    PNPTextoNF(CDbl(Dgvx.Item(0, nx).Value) & "  " & ReemP(Left(Dgvx.Item(2, nx).Value, 30)))
                    Dim seriales() As String
                    seriales = Split(Dgvx.Item(10, nx).Value, "#")
                    ' The last split element is skipped, so "A1#B2#" prints A1 and B2 but not the
                    ' empty tail.
                    For di As Integer = LBound(seriales) To UBound(seriales) - 1
                        PNPTextoNF(ReemP(Left(" S/N: " & seriales(di) & " Gtia: " & Dgvx.Item(7, nx).Value, 40)))
                    Next
                End If
            Next
            PNPTextoNF("----------------------------------------")
            PNPTextoNF("  Fin de Hoja de Seriales ")

            PNPCerrarDNF()
            ' SerialesAdd is cleared only after a successful print.
            SerialesAdd.Length = 0
            Return True
        Catch ex As Exception
            ' Any printing error closes the document and returns False.
            MsgBox("Ocurrió un Error al copiar la factura", MsgBoxStyle.Critical, "Error al imprimir")
            PNPCerrarDNF()
            Return False
        End Try
    End Function
End Class
