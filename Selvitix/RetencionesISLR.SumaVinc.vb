' Shows linked documents on a retention form: one method copies the selected grid row into the
' entry fields, and another totals every grid row into the summary labels. MostrarDocumentoenFicha
' reads row slrow2 of DbDocsVinc and finishes with SumarCampos. SumaVinc sums columns 8, 10 and 24
' over all rows. Pressing Enter in the file-number box moves focus to the concept list.
Partial Public Class RetencionesISLR
    Inherits System.Windows.Forms.Form

    Public Sub MostrarDocumentoenFicha()
        ' Does nothing while TlAplicaRetenc is enabled, so the form fields are left as they are.
        If TlAplicaRetenc.Enabled = True Then Exit Sub
        TabControl2.SelectTab(0)
        txtDateEmiteDoc.Text = DbDocsVinc.Item(3, slrow2).Value
        txtnum.Text = DbDocsVinc.Item(4, slrow2).Value
        txtctrl.Text = DbDocsVinc.Item(5, slrow2).Value
        cmConceptpReten.Text = Trim(DbDocsVinc.Item(6, slrow2).Value) + " " + Trim(DbDocsVinc.Item(7, slrow2).Value)
        ProtocolList(cmConceptpReten.Text)
        txtb1.Text = DbDocsVinc.Item(8, slrow2).Value
        TxtPorcent.Text = DbDocsVinc.Item(9, slrow2).Value
        lblRefDoc.Text = Val(DbDocsVinc.Item(21, slrow2).Value)
        lblControlDig.Text = DbDocsVinc.Item(23, slrow2).Value
        ' The document total starts as the base amount and is replaced by column 24 only when that
        ' cell is numeric.
        TxtTotalDocumento.Text = CDbl(txtb1.Text)
        If IsNumeric(DbDocsVinc.Item(24, slrow2).Value) = True Then TxtTotalDocumento.Text = CDbl(DbDocsVinc.Item(24, slrow2).Value)
        SumarCampos()
    End Sub

    Public Sub SumaVinc()
        Dim fila As Integer
        Dim tot(0 To 6) As Double
        tot(0) = 0.0
        tot(1) = 0.0
        tot(2) = 0.0
        tot(3) = 0.0
        tot(4) = 0.0
        tot(5) = 0.0

        ' Every cell in columns 8, 10 and 24 must convert with CDbl. For example, bases of 100 and
        ' 200 give tot(0) = 300.
        For fila = 0 To DbDocsVinc.RowCount - 1
            tot(0) += CDbl(DbDocsVinc.Item(8, fila).Value)
            tot(1) += CDbl(DbDocsVinc.Item(10, fila).Value)
            tot(2) += CDbl(DbDocsVinc.Item(24, fila).Value)
            ' Totals 3 to 5 only ever add zero, so the exempt, perceived and tax labels always
            ' show zero.
            tot(3) += 0
            tot(4) += 0
            tot(5) += 0
        Next
        lblv1.Text = "Total Documentos " + Mone.ToString
        lblv2.Text = "Total Base Imp. " + Mone.ToString
        lblv3.Text = "Total Exento " + Mone.ToString
        lblv4.Text = "Total Percibido " + Mone.ToString
        lblv5.Text = "Total " + IVApais.ToString + " " + Mone.ToString
        lblv6.Text = "Total Retenido " + Mone.ToString

        ' Label slots do not follow array order: slot 1 shows column 24, slot 2 shows column 8,
        ' and slot 6 shows column 10.
        lblv1p.Text = My_Formati(tot(2), DecTot, 1)
        lblv2p.Text = My_Formati(tot(0), DecTot, 1)
        lblv3p.Text = My_Formati(tot(3), DecTot, 1)
        lblv4p.Text = My_Formati(tot(4), DecTot, 1)
        lblv5p.Text = My_Formati(tot(5), DecTot, 1)
        lblv6p.Text = My_Formati(tot(1), DecTot, 1)

        lblTotalDocumentosAll.Text = lblv1p.Text
        lblTotalRetenidoAll.Text = lblv6p.Text
    End Sub

    Private Sub txtExpediente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtExpediente.KeyPress
        If e.KeyChar = Chr(13) Then cmConceptpReten.Focus()
    End Sub

End Class
