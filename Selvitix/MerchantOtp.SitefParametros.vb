' Prepares the form's input fields for the operation whose caption is currently shown in
' lblfuncion. sitef_parametros compares that caption against fixed operation names and, for the
' matching one, resets the amount box, clears the extra-parameter box, and fills Label2, Label3
' and lblreq2 with values from ModMain or with fixed captions. It reads shared state from ModMain,
' so Mone, Monex1 and IDpais must be set before it runs, and lblfuncion must already hold the
' operation name.
Partial Public Class MerchantOtp
    Inherits System.Windows.Forms.Form

    Private Sub sitef_parametros()
        ' Matching is exact text comparison, so a caption differing in case, accent or spacing
        ' falls through to the final Else branch.
        If lblfuncion.Text = "Compra con Tarjeta Débito" Or lblfuncion.Text = "Compra con Tarjeta Crédito" Then
            ' Assigning the integer 0 to Text stores the string "0" through implicit conversion.
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = ModMain.Mone.ToString  'ver ID moneda
            Label3.Text = ModMain.IDpais.ToString  ' codigo pais
        ElseIf lblfuncion.Text = "Validar Pago Movil" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            lblreq2.Text = ModMain.IDpais.ToString 'codigo pais
            Label2.Text = ModMain.Mone.ToString  'ver ID moneda
        ElseIf lblfuncion.Text = "Validar Transferencia" Then
            txtmontovalor1.Text = 0
            lblreq2.Text = ModMain.IDpais.ToString 'codigo pais
            txtotroparametro.Text = ""
            Label2.Text = ModMain.Mone.ToString  'ver ID moneda
        ElseIf lblfuncion.Text = "Validar C2P" Then
            txtmontovalor1.Text = 0
            lblreq2.Text = ModMain.IDpais.ToString 'codigo pais
            txtotroparametro.Text = ""
            Label2.Text = ModMain.Mone.ToString  'ver ID moneda
        ElseIf lblfuncion.Text = "Validar Zelle" Then
            txtmontovalor1.Text = 0
            ' Zelle blanks lblreq2 instead of showing the country code, and takes its currency
            ' from Monex1 rather than Mone.
            lblreq2.Text = ""
            txtotroparametro.Text = ""
            Label2.Text = ModMain.Monex1.ToString
        ElseIf lblfuncion.Text = "Biopago" Then
            txtmontovalor1.Text = 0
            lblreq2.Text = ModMain.IDpais.ToString 'codigo pais
            txtotroparametro.Text = ""
            Label2.Text = ModMain.Mone.ToString  'ver ID moneda
        ElseIf lblfuncion.Text = "T. Internacional" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = ModMain.Mone.ToString  'ver ID moneda
            Label3.Text = ModMain.IDpais.ToString  ' codigo pais
        ElseIf lblfuncion.Text = "Cashea" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            ' Cashea also uses Monex1 for the currency but still shows the country code in Label3.
            Label2.Text = ModMain.Monex1.ToString
            Label3.Text = ModMain.IDpais.ToString  ' codigo pais
        ElseIf lblfuncion.Text = "Cambio" Then
            txtmontovalor1.Text = 0
            lblreq2.Text = ModMain.IDpais.ToString 'codigo pais
            txtotroparametro.Text = ""
            Label2.Text = ModMain.Mone.ToString  'ver ID moneda
            Label3.Text = ModMain.IDpais.ToString  ' codigo pais
        ElseIf lblfuncion.Text = "Anulación Tarjeta Débito" Or lblfuncion.Text = "Anulación Tarjeta Crédito" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = ModMain.Mone.ToString
            ' For annulments Label3 becomes a receipt-ID prompt and lblreq2 marks that input as
            ' required.
            Label3.Text = "ID Recibo"
            lblreq2.Text = "Requerido"
        ElseIf lblfuncion.Text = "Pago combinado" Then
            txtmontovalor1.Text = 0
            txtotroparametro.Text = ""
            Label2.Text = ModMain.Mone.ToString
            Label3.Text = "ID Recibo"
            lblreq2.Text = "Requerido"
        ElseIf lblfuncion.Text = "Imprimir Voucher por Nro. DordaBex" Then
            Label3.Text = "DordaBex Nro."
            ' Voucher lookups leave the amount text untouched but make its box read-only, since
            ' only the number is needed.
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        ElseIf lblfuncion.Text = "Mostrar Voucher por Nro. DordaBex" Then
            Label3.Text = "DordaBex Nro."
            txtmontovalor1.ReadOnly = True
            lblreq2.Text = "Requerido"
            lblreq1.Text = "No Requerido"
        Else
            ' Any caption not listed above locks both input boxes and marks both inputs as not
            ' required.
            txtmontovalor1.ReadOnly = True
            txtotroparametro.ReadOnly = True
            lblreq2.Text = "No Requerido"
            lblreq1.Text = "No Requerido"
        End If
    End Sub

End Class
