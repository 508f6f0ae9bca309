''' <summary>
''' Records a payment made in another currency at a rate the caller supplies. SetInfoData turns the
''' base amount due into that currency for the amount box, and SumarCalculos, run again on every
''' text change, shows the typed amount converted back into the base currency. Button1 sends that
''' base figure and the typed foreign amount together with the currency, rate, trimmed reference and
''' IGTF flag.
''' </summary>
Public Class Tpay_CashOtra
    Dim CobraElIGTF As Byte = 0
    ''' <summary>
    ''' The rate from SetInfoData, used to convert down for the amount box and up for the base
    ''' amount.
    ''' </summary>
    Dim TasaCambio As Double = 0

    ''' <summary>
    ''' Payment in another currency: Valor1 is the amount due in the base currency, shown and
    ''' entered in imoneda at the rate itasa; the payment screen gets both amounts back.
    ''' </summary>
    Friend Sub SetInfoData(ByVal ititul As String, ByVal itituloTotal As String, ByVal imoneda As String, ByVal Valor1 As Double, ByVal itasa As Double,
                           ByVal BloquearMonto As Boolean, ByVal SinReferencia As Boolean, ByVal SicobraIgtf As Byte)
        Me.Text = ititul
        LblTituloTotal.Text = itituloTotal
        LblMoneda.Text = imoneda
        TasaCambio = itasa
        LblTasa.Text = My_Formati(itasa, DecTot, 1)
        TxtMonto.Text = My_Formati(PriceInDifMoneyDownS(Valor1, itasa), DecTot, 1)
        TxtMonto.ReadOnly = BloquearMonto
        LblTituloRef.Visible = Not SinReferencia
        TxtReferencia.Visible = Not SinReferencia
        CobraElIGTF = SicobraIgtf
        ' Called directly because TextChanged does not fire when the new text equals the old,
        ' which would leave the base label stale.
        SumarCalculos()
        MediosPagosAdd.GetRecibeValoresFrom(0, 0, "", 0, "", "", 0, 0, Main.LblFecaja.Text)
    End Sub

    Private Sub SumarCalculos()
        Dim nmonto As Double = 0
        ' Text that is not a number counts as 0 in the label.
        If IsNumeric(TxtMonto.Text) Then nmonto = CDbl(TxtMonto.Text)
        LblMontoBase.Text = Mone.ToString & " " & My_Formati(PriceInDifMoneyUPS(nmonto, TasaCambio), DecTot, 1)
    End Sub

    Private Sub Tpay_CashOtra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolHead.BackColor = MyColorDordaBex
    End Sub

    Private Sub Tpay_CashOtra_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not TxtMonto.ReadOnly Then TxtMonto.Focus() : TxtMonto.SelectAll() : Exit Sub
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNumeric(TxtMonto.Text) Then TxtMonto.Focus() : Exit Sub
        If CDbl(TxtMonto.Text) <= 0 Then TxtMonto.Focus() : Exit Sub
        Dim nmonto As Double = CDbl(TxtMonto.Text)
        ' The first amount is the typed one converted up at TasaCambio, the second the amount as
        ' typed; the bank is always 0 here.
        MediosPagosAdd.GetRecibeValoresFrom(PriceInDifMoneyUPS(nmonto, TasaCambio), nmonto, LblMoneda.Text, TasaCambio, Trim(TxtReferencia.Text), "", 0, CobraElIGTF, Main.LblFecaja.Text)
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub TxtMonto_TextChanged(sender As Object, e As EventArgs) Handles TxtMonto.TextChanged
        SumarCalculos()
    End Sub

    Private Sub TxtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ".", "," : Case Else : e.KeyChar = vbNullChar
        End Select
        ' Enter moves to the reference, or to Button1 when the reference is hidden.
        If e.KeyChar = vbCr Then If TxtReferencia.Visible Then TxtReferencia.Focus() Else Button1.Focus()
    End Sub

    Private Sub TxtReferencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtReferencia.KeyPress
        If e.KeyChar = vbCr Then Button1.Focus()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        KeyboardNew.PrepararKeyBoard(True, Me.Text)
        KeyboardNew.Show()
    End Sub

    Private Sub Tpay_CashOtra_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes the on-screen keyboard opened from the toolbar so it does not outlive this form.
        If FormIsOpenYet("KeyBoardnew") Then KeyboardNew.Close() : KeyboardNew.Dispose()
    End Sub
End Class
