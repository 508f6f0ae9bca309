' Drives the municipal tax withholding screen: keyboard entry of the percentage, deletion of a
' saved withholding, and loading a document passed in from another screen. MeSumar does the
' recalculation, and it runs on Enter in the percentage box, on any change to the document total,
' and at the end of loading. A deletion removes the matching retmcpal row, credits the retained
' amount back to the supplier, then refreshes the relations list.
Imports MySql.Data.MySqlClient

Partial Public Class RetMcpalEmite
    Inherits System.Windows.Forms.Form

    Private Sub cmbPorcent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPorcent.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            ' Either separator key is replaced by the character whose code Cambiadecimales returns
            ' for it.
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Back), Chr(Keys.Enter), ",", "."
            Case Else
                ' Any other key is suppressed by turning it into Chr(0).
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            ' A non-numeric base becomes 0, so a blank or zero base skips the recalculation.
            If Not IsNumeric(txtb1.Text) Then txtb1.Text = 0
            If txtb1.Text > 0 Then
                MeSumar()
            End If
            TxtConcepto.Focus()
            Exit Sub
        End If

    End Sub

    Private Sub txtTotalDoc_TextChanged(sender As Object, e As EventArgs) Handles txtTotalDoc.TextChanged
        MeSumar()
    End Sub

    Private Sub TxtConcepto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtConcepto.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then txtDateEmiteComprobante.Focus()
    End Sub

    Private Sub TlAnular_Click(sender As Object, e As EventArgs) Handles TlAnular.Click
        If Legaliza() = False Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub

        If txtrif.Text.ToUpper = "" Then Exit Sub
        Dim Wrta As Int16
        Wrta = MsgBox("¿Desea Eliminar la Retención de Impuestos Municipales?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Comprobante de Impuestos Municipales")
        If Wrta = vbNo Then Exit Sub

        Seguro(9, "Eliminar retención de Impuestos Municipales")
        If HrespA = False Then Exit Sub

        ' The row is matched on the receipt, RIF, site, document and control numbers and on the
        ' retained amount rounded to two decimals. The text values are escaped, and the site
        ' number is parsed with Val.
        If CrearVarios("DELETE FROM retmcpal where perecibo='" & MySqlHelper.EscapeString(lblNroComprobante.Text) & "' and perif='" & MySqlHelper.EscapeString(txtrif.Text.ToUpper) & "' and pesite=" & Val(lblRefDoc.Text) & " and pendoc='" & MySqlHelper.EscapeString(txtnum.Text) & "' and penctrl='" & MySqlHelper.EscapeString(txtctrl.Text) & "' and round(pensujeto,2)=" & PrepararMontosDBLparaDB(CDbl(lblTotaRetiene.Text)), 0) = True Then
            ' The retained amount is credited back to the supplier only after the delete succeeds.
            AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), CDbl(lblTotaRetiene.Text), 0, False)
            OpenRelacionesMCples(Replace(lbldesde.Text & lblhasta.Text, "/", ""))
            MsgBox("¡Retención Eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Cambios Procesados")
        Else
            MsgBox("¡No se pudo Ejecutar el Cambio Solicitado!", MsgBoxStyle.Exclamation, "Cambios No Realizados")
            ' On failure the form keeps its data, and both buttons stay enabled.
            Exit Sub
        End If
        TlAnular.Enabled = False
        TlEditarComprobante.Enabled = False
        Limpiar()
    End Sub

    Friend Sub PrepararEntornoRetMcpal(trif As String, tnombreprov As String, fechaCompro As String, txtnumDoc As String, tCtrlDoc As String, MontoTotalDoc As Double, MontoBase As Double, RefNumer As Int32, vinculoMainId As Integer)
        PulsarBotonNUevo()
        txtrif.Text = trif
        TxtNombre.Text = tnombreprov
        BuscarProv(txtrif.Text)
        txtDateEmite.Text = fechaCompro
        txtnum.Text = txtnumDoc
        txtctrl.Text = tCtrlDoc
        lblRefDoc.Text = RefNumer
        lblVinculoMain.Text = vinculoMainId
        ' Setting the total fires txtTotalDoc_TextChanged, which recalculates before the base and
        ' percentage are set. The MeSumar call below repeats the calculation with the final
        ' values.
        txtTotalDoc.Text = MontoTotalDoc
        txtb1.Text = MontoBase
        txtPorcent.Text = 0
        MeSumar()
        TabControl1.SelectTab(2)
    End Sub


End Class
