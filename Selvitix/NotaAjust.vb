Public Class NotaAjust

    ''' <summary>
    ''' Nota de Crédito de ajuste: one service line, taxed as cmbiva names, goes to the credit-note
    ''' grid of Emisiones (Db2). Emisiones fills lfact, lblpedido, Label5 (sale total) and Label8
    ''' (already credited) before ShowDialog, and reloads its payments after the dialog closes.
    ''' </summary>
    Friend Sub nuevo()
        TxtConcepto.Text = ""
        TxtMonto.Text = ""
        cmbiva.Text = ""
    End Sub

    Private Sub TxtMonto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0"c To "9"c, Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If Trim(TxtConcepto.Text) = "" Then
            MsgBox("¡Escriba el concepto del ajuste!", MsgBoxStyle.Exclamation, "Nota de Crédito de Ajuste")
            TxtConcepto.Focus()
            Exit Sub
        End If
        If Not IsNumeric(TxtMonto.Text) OrElse CDbl(TxtMonto.Text) <= 0 Then
            MsgBox("¡Especifique un monto mayor a cero!", MsgBoxStyle.Exclamation, "Nota de Crédito de Ajuste")
            TxtMonto.Focus()
            Exit Sub
        End If
        If cmbiva.Text = "" Then
            MsgBox("¡Seleccione el " & IVApais.ToString & " del ajuste!", MsgBoxStyle.Exclamation, "Nota de Crédito de Ajuste")
            Exit Sub
        End If

        ' As in the generic service of ventas, with YesIva the amount typed includes the tax.
        Dim Tasa As Double = DevTaxNowValorDbl(cmbiva.Text)
        Dim Precio As Double = CDbl(TxtMonto.Text)
        If YesIva Then Precio = My_Formati(Precio / Val("1." & Replace(Replace(Format(Tasa, "00.00"), ",", ""), ".", "")), DecTot, 0)
        Dim ConTax As Double = My_Formati(Precio + (Precio * Tasa / 100), DecTot, 0)

        ' The note may not take the credited total past the sale total.
        If CDbl(Label8.Text) + ConTax > CDbl(Label5.Text) Then
            MsgBox("¡Se ha superado el total máximo de la venta!", MsgBoxStyle.Exclamation, "Nota de Credito")
            TxtMonto.Focus()
            Exit Sub
        End If

        ' Same columns as the service lines of ventas: code "SERVICIO" and 5 in column 13, so
        ' EmisionesListo reports it as a service and touches no stock.
        Emisiones.Db2.Rows.Add(1, "SERVICIO", Trim(TxtConcepto.Text).ToUpper, My_Formati(Precio, DecTot, 1), My_Formati(Precio, DecTot, 1), cmbiva.Text, DevUniMedidaStr(0), "", "SERVICIO",
                               "", "", 0.0, 0, 5, "", 0, 0.0, 0.0, "", "0", 0, 0, "", 1.0, "",
                               Tasa, 0, 0, "", "", 0, 0.0, 0, "", My_Formati(Precio, DecTot, 1), My_Formati(Precio, DecTot, 1), 0, ItemCodeSignatureUnique(), 0.0)
        Emisiones.AutosumaNotaCredito()
        Me.Close()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
    End Sub

    Private Sub NotaAjust_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label6.Text = Mone.ToString
        TxtConcepto.Focus()
    End Sub
End Class
