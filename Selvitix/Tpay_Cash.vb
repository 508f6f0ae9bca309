''' <summary>
''' Records a base-currency payment for MediosPagosAdd without any conversion. SetInfoData fills the
''' amount, reference and IGTF flag and hands the receiver a blank set of values; Button1 then sends
''' the typed amount as both the base and the currency amount, with rate 0, bank 0, the trimmed
''' reference and Main.LblFecaja as date. Keys are filtered so the amount box takes only digits and
''' separators, and Enter moves focus through the fields.
''' </summary>
Public Class Tpay_Cash
    ''' <summary>
    ''' Kept as the Byte the caller gave and sent unchanged on register.
    ''' </summary>
    Dim CobraElIGTF As Byte = 0

    ''' <summary>
    ''' Amount of a payment in the base currency (cash, debit or credit card, card terminal). With
    ''' SinReferencia the reference box is hidden; BloquearMonto leaves the amount as given.
    ''' </summary>
    Friend Sub SetInfoData(ByVal itipo As Byte, ByVal ititul As String, ByVal itituloTotal As String, ByVal itituloRef As String, ByVal imoneda As String,
                           ByVal Valor1 As Double, ByVal iReferencia As String, ByVal BloquearMonto As Boolean, ByVal SinReferencia As Boolean, ByVal SicobraIgtf As Byte)
        Me.Text = ititul
        LblTituloTotal.Text = itituloTotal
        LblTituloRef.Text = itituloRef
        LblMoneda.Text = imoneda
        TxtMonto.Text = My_Formati(Valor1, DecTot, 1)
        TxtMonto.ReadOnly = BloquearMonto
        TxtReferencia.Text = iReferencia
        LblTituloRef.Visible = Not SinReferencia
        TxtReferencia.Visible = Not SinReferencia
        CobraElIGTF = SicobraIgtf
        ' Until Registrar is pressed, the payment screen only receives zero amounts and empty text.
        MediosPagosAdd.GetRecibeValoresFrom(0, 0, "", 0, "", "", 0, 0, Main.LblFecaja.Text)
    End Sub

    Private Sub Tpay_Cash_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolHead.BackColor = MyColorDordaBex
    End Sub

    Private Sub Tpay_Cash_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not TxtMonto.ReadOnly Then TxtMonto.Focus() : TxtMonto.SelectAll() : Exit Sub
        If TxtReferencia.Visible Then TxtReferencia.Focus() : Exit Sub
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNumeric(TxtMonto.Text) Then TxtMonto.Focus() : Exit Sub
        ' Text that is not a number, or is zero or negative, keeps the form open with focus on the
        ' amount.
        If CDbl(TxtMonto.Text) <= 0 Then TxtMonto.Focus() : Exit Sub
        MediosPagosAdd.GetRecibeValoresFrom(CDbl(TxtMonto.Text), CDbl(TxtMonto.Text), LblMoneda.Text, 0, Trim(TxtReferencia.Text), "", 0, CobraElIGTF, Main.LblFecaja.Text)
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub TxtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMonto.KeyPress
        ' Either separator typed is passed through Cambiadecimales before the filter below.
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

    Private Sub Tpay_Cash_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes the on-screen keyboard opened from the toolbar so it does not outlive this form.
        If FormIsOpenYet("KeyBoardnew") Then KeyboardNew.Close() : KeyboardNew.Dispose()
    End Sub
End Class
