''' <summary>
''' Records one bank or app payment for MediosPagosAdd. SetInfoData fixes the exchange rate, shows
''' the amount due converted into the payment currency and hands the receiver a blank set of values;
''' Button1 converts the typed amount back to the base currency and sends both amounts with the
''' currency, rate, trimmed reference, bank id, IGTF flag and chosen date. A rate of 0 marks the
''' base currency and leaves amounts unconverted. Decimales is Friend, and Tpay_Crypto sets it
''' before calling SetInfoData.
''' </summary>
Public Class Tpay_Bancos
    Dim CobraElIGTF As Byte = 0
    Dim ElIdBanco As Integer = 0
    Dim TasaCambio As Double = 0
    Friend Decimales As Integer = DecTot

    ''' <summary>
    ''' Payment through a bank (cheque, transfer) or an intermediary app: amount in imoneda,
    ''' reference and date of the operation; the own bank of the payment method goes back with it.
    ''' Valor1 is the amount due in the base currency.
    ''' </summary>
    Friend Sub SetInfoData(ByVal ititul As String, ByVal itituloTotal As String, ByVal itituloRef As String, ByVal imoneda As String, ByVal Valor1 As Double,
                           ByVal iReferencia As String, ByVal BloquearMonto As Boolean, ByVal SinReferencia As Boolean, ByVal idbanco As Integer, ByVal SicobraIgtf As Boolean)
        Me.Text = ititul
        LblTituloTotal.Text = itituloTotal
        LblTituloRef.Text = itituloRef
        LblMoneda.Text = imoneda
        ' Reset so that a foreign rate from an earlier call does not carry over to a base-currency
        ' payment.
        TasaCambio = 0
        If imoneda <> Mone.ToString Then
            TasaCambio = DevMonedaValorcambioDeCobroDBL(imoneda)
            ' A currency with no rate of its own falls back to the Monex1 rate; if that is 0 too,
            ' the amount is shown unconverted.
            If TasaCambio = 0 Then TasaCambio = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        End If
        ' Formatted with Decimales rather than DecTot, the only place a subclass's decimals take
        ' effect.
        TxtMonto.Text = My_Formati(ABaseOMoneda(Valor1, False), Decimales, 1)
        TxtMonto.ReadOnly = BloquearMonto
        TxtReferencia.Text = iReferencia
        LblTituloRef.Visible = Not SinReferencia
        TxtReferencia.Visible = Not SinReferencia
        ElIdBanco = idbanco
        CobraElIGTF = If(SicobraIgtf, 1, 0)
        DateFecha.Value = Today
        MediosPagosAdd.GetRecibeValoresFrom(0, 0, "", 0, "", "", 0, 0, Main.LblFecaja.Text)
    End Sub

    ''' <summary>Converts between the base currency and imoneda; the base currency is left as is.</summary>
    Private Function ABaseOMoneda(ByVal nmonto As Double, ByVal aBase As Boolean) As Double
        If TasaCambio <= 0 Then Return nmonto
        If aBase Then Return PriceInDifMoneyUPS(nmonto, TasaCambio)
        Return PriceInDifMoneyDownS(nmonto, TasaCambio)
    End Function

    Private Sub Tpay_Bancos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolHead.BackColor = MyColorDordaBex
    End Sub

    Private Sub Tpay_Bancos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus goes to the amount if editable, else to the reference if shown, else straight to
        ' the register button.
        If Not TxtMonto.ReadOnly Then TxtMonto.Focus() : TxtMonto.SelectAll() : Exit Sub
        If TxtReferencia.Visible Then TxtReferencia.Focus() : Exit Sub
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNumeric(TxtMonto.Text) Then TxtMonto.Focus() : Exit Sub
        If CDbl(TxtMonto.Text) <= 0 Then TxtMonto.Focus() : Exit Sub
        Dim nmonto As Double = CDbl(TxtMonto.Text)
        ' Unlike the cash forms, the date sent is the one picked here, as dd/MM/yyyy, not
        ' Main.LblFecaja.
        MediosPagosAdd.GetRecibeValoresFrom(ABaseOMoneda(nmonto, True), nmonto, LblMoneda.Text, TasaCambio, Trim(TxtReferencia.Text), "", ElIdBanco, CobraElIGTF, Format(DateFecha.Value, "dd/MM/yyyy"))
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub TxtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            ' Anything but digits, backspace, Enter and a separator is dropped before it reaches
            ' the box.
            Case "0" To "9", vbBack, vbCr, ".", "," : Case Else : e.KeyChar = vbNullChar
        End Select
        If e.KeyChar = vbCr Then If TxtReferencia.Visible Then TxtReferencia.Focus() Else Button1.Focus()
    End Sub

    Private Sub TxtReferencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtReferencia.KeyPress
        If e.KeyChar = vbCr Then Button1.Focus()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        KeyboardNew.PrepararKeyBoard(True, Me.Text)
        KeyboardNew.Show()
    End Sub

    Private Sub Tpay_Bancos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes the on-screen keyboard opened from the toolbar so it does not outlive this form.
        If FormIsOpenYet("KeyBoardnew") Then KeyboardNew.Close() : KeyboardNew.Dispose()
    End Sub
End Class
