Partial Public Class Fiscales

#Region "Pruebas y Cupon de sorteo"

    ' Factura de prueba de un producto exento y su nota de crédito: quedan en la máquina fiscal y no en el sistema.
    Public Function Set_PrintFiscalTest(ByVal ModelodeImpresionDoc As String) As Boolean
        ' The grid is built in memory and never shown, and it is used as the one-line item list
        ' for both documents; turning off AllowUserToAddRows stops the extra blank new-row from
        ' being read as a second item.
        Dim Grilla As New DataGridView
        Grilla.AllowUserToAddRows = False
        ' The column count must be set before Rows.Add, which fills one cell per value here, so
        ' the 20 values below need 20 columns.
        Grilla.ColumnCount = 20
        ' One test item that uses the first tax name from DevTaxNameSTR; the same row is printed
        ' on the invoice and again on its credit note.
        Grilla.Rows.Add(1, "PRUEBA", "DOCUMENTO DE PRUEBA", 1, 1, DevTaxNameSTR(0), "", "", "", "", "", "", "", "", "", "", 0, "", "", "")
        Dim MontosPagados(10) As Double
        Dim MontosPagadosDet(10) As String
        ' Only the first slot of each 11-slot array is used, so the whole payment of 1 goes to the
        ' first payment category passed below.
        MontosPagados(0) = 1
        Dim TipoPago As New Prod_listados
        ' The same date string is passed as both date arguments of the invoice and of the credit
        ' note.
        Dim Fecha As String = Format(Now, "dd/MM/yyyy")

        ' NFacturaGeneral: el número que la factura toma, leído antes o (Bematech) al abrirla.
        Get_FuncionesPF(ModelodeImpresionDoc, 0)
        ' PFNerror is checked right after Get_FuncionesPF; when it is True, nothing is printed and
        ' False is returned.
        If PFNerror = True Then Return False
        ' The credit note is attempted only when the invoice succeeds, because it refers to the
        ' invoice through NFacturaGeneral and SerialMaquinaN.
        If Set_FacturarPF(ModelodeImpresionDoc, TipoPago.DevCategoriaMedioPagoSTR(0), Grilla, 1, 0, 0, 0, 0, False, "CLIENTE DE PRUEBA", "0", "", "", Fecha, Fecha, "", "", "", MontosPagados, MontosPagadosDet, 1, "", 0, "", 0) = False Then Return False
        Return Set_NotaCreditoPF(ModelodeImpresionDoc, TipoPago.DevCategoriaMedioPagoSTR(0), Grilla, 1, 0, 0, 0, 0, False, "CLIENTE DE PRUEBA", "0", "", "", Fecha, Fecha, "", "", "", MontosPagados, MontosPagadosDet, 1, "", 0, CStr(NFacturaGeneral), Fecha, SerialMaquinaN.ToString, "", 0)
    End Function

    ' Un cupón por llamada; Detmon: factura|monto|cliente|rif|dirección|teléfono|fecha|serial de la impresora.
    Public Function Set_CuponSorteo(ByVal nrfct As String, ByVal ModelodeImpresionDoc As String, ByVal MontoTotalPropio As Double, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal ElSerialprt As String) As Boolean
        ' A "|" inside any field would shift every later field. CStr formats the amount with the
        ' current culture, so 150.5 becomes "150,5" under a comma-decimal setting, giving e.g.
        ' "00012|150,5|...".
        Dim Detmon As String = Join({nrfct, CStr(MontoTotalPropio), clinti, cii, diri, tili, FechaEmite, ElSerialprt}, "|")
        ' The display name must match exactly; each branch passes Detmon with a number fixed per
        ' model group. A name that is not listed leaves the function without a Return, so it
        ' yields False.
        If ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-280" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_CuponSorteoPRT(Detmon, 42)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-350" Or ModelodeImpresionDoc = "Impresora Fiscal BIXOLON SRP-812" Or ModelodeImpresionDoc = "Impresora Fiscal Custom Kube" Or ModelodeImpresionDoc = "Impresora Fiscal STAR HSP7000" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom DT230" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_CuponSorteoPRT(Detmon, 56)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal HKA 112" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 80" Or ModelodeImpresionDoc = "Impresora Fiscal HKA 20" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_CuponSorteoPRT(Detmon, 61)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Pantum 3100DL" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_CuponSorteoPRT(Detmon, 78)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9" Or ModelodeImpresionDoc = "Impresora Fiscal ACLAS PP9 PLUS" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_CuponSorteoPRT(Detmon, 40)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal OKI" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1140" Or ModelodeImpresionDoc = "Impresora Fiscal Dascom Tally 1125_OLD" Then
            Dim t As New FiscalPrinters_TheFactory
            Return t.BIO_CuponSorteoPRT(Detmon, 80)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 220" Or ModelodeImpresionDoc = "Impresora Fiscal pnpd DT01" Then
            ' PNP, Bematech, Vmax, Sewoo, Devtech and AEG use their own driver classes and method
            ' names instead of FiscalPrinters_TheFactory.
            Dim p As New FiscalPrinters_Pnp
            Return p.PNP_CuponSorteoPRT(Detmon, 38)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal PNP PFII 300" Then
            Dim p As New FiscalPrinters_Pnp
            Return p.PNP_CuponSorteoPRT(Detmon, 78)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-2100" Or ModelodeImpresionDoc = "Impresora Fiscal Bematech MP-4000" Or ModelodeImpresionDoc = "Impresora Fiscal Solux SX-MP-4200" Then
            Dim t As New FiscalPrinters_Bematech
            Return t.BM_CuponSorteoPRT(Detmon, 40)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 280" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 223/224" Then
            Dim t As New FiscalPrinters_Vmax
            Return t.VX_CuponSorteoPRT(Detmon, 40)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 580" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax ISC-880" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax Toshiba 6145" Or ModelodeImpresionDoc = "Impresora Fiscal Vmax 801" Then
            Dim t As New FiscalPrinters_Vmax
            Return t.VX_CuponSorteoPRT(Detmon, 48)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Vmax 300" Then
            Dim t As New FiscalPrinters_Vmax
            Return t.VX_CuponSorteoPRT(Detmon, 80)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-TS400FP" Or ModelodeImpresionDoc = "Impresora Fiscal Sewoo SLK-T212FP" Then
            ' Sewoo and Devtech call methods with the same name on two different classes, so a
            ' change to one does not carry over to the other.
            Dim T As New FiscalPrinters_CorpEcrs
            Return T.QUO_CuponSorteoPRT(Detmon, 48)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal Devtech DTP-80I" Then
            Dim T As New FiscalPrinters_IICorpEcrs
            Return T.QUO_CuponSorteoPRT(Detmon, 48)
        ElseIf ModelodeImpresionDoc = "Impresora Fiscal AEG R1" Then
            Dim T As New FiscalPrinters_Aeg
            Return T.AEG_CuponSorteoPRT(Detmon, 48)
        End If
    End Function

    ' Deja la falla en nauditoria; las de nregistros -1 las lista el reporte de fallas críticas.
    Private Sub MarcarAbusoFalla(ByVal ntabla As String, ByVal nfecha As String, ByVal ntime As String, ByVal nusuario As String, ByVal nregistros As Integer, ByVal ndescribe As String)
        ' If the connection cannot be opened, the sub returns silently and the failure is not
        ' recorded anywhere.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            ' MyCommand and CoN are shared. Clearing the parameters first removes values left by
            ' an earlier command, which would otherwise clash with these names.
            MyCommand.Connection = CoN
            MyCommand.CommandText = "INSERT INTO nauditoria(nfecha, ntime, nusuarioguardia, ntabla, nregistros, ntabaudithas) VALUES(@nfecha, @ntime, @nusuario, @ntabla, @nregistros, @ndescribe)"
            MyCommand.Parameters.Clear()
            MyCommand.Parameters.AddWithValue("@nfecha", nfecha)
            ' Left returns the whole string when it is shorter than the limit. A 200-character
            ' description keeps only its first 150 characters.
            MyCommand.Parameters.AddWithValue("@ntime", Left(ntime, 10))
            MyCommand.Parameters.AddWithValue("@nusuario", Left(nusuario, 30))
            MyCommand.Parameters.AddWithValue("@ntabla", ntabla)
            MyCommand.Parameters.AddWithValue("@nregistros", nregistros)
            MyCommand.Parameters.AddWithValue("@ndescribe", Left(ndescribe, 150))
            MyCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' The connection is closed whether the insert succeeded or threw, since the empty Catch
        ' absorbs any exception.
        CN_Close(CoN)
    End Sub

#End Region

End Class
