''' <summary>
''' Records a payment drawn from the balance in favour of a customer or supplier. SetInfoData looks
''' the party up by tax ID, keeps the name and balance, caps the starting amount at that balance and
''' hands MediosPagosAdd a blank set of values. Button1 refuses any amount above the balance and
''' sends the rest in the base currency with no rate or reference.
''' </summary>
Public Class Tpay_SaldoaFavorNew
    Dim SaldoDisponible As Double = 0

    ''' <summary>
    ''' Payment from the balance in favour of a customer (nclienteoprov 0) or a supplier (1), found
    ''' by its tax ID; the amount can't exceed that balance.
    ''' </summary>
    Friend Sub SetInfoData(ByVal nclienteoprov As Byte, ByVal ititul As String, ByVal Valor1 As Double, ByVal nrif As String, ByVal BloquearMonto As Boolean, ByVal IdRelacional As Integer)
        Me.Text = ititul
        LblMoneda.Text = Mone.ToString
        ' Reset first so a failed lookup leaves a zero balance and an empty name.
        SaldoDisponible = 0
        LblNombre.Text = ""
        Dim Datos() As String
        If nclienteoprov = 0 Then
            Datos = Split(ObtenerDatosdeClientes(nrif, 1), "|")
            ' The nested If sits inside the outer one, so both name and balance need more than
            ' eight fields; a non-numeric field 7 keeps the balance at 0.
            If UBound(Datos) > 7 Then LblNombre.Text = Datos(1) : If IsNumeric(Datos(7)) Then SaldoDisponible = CDbl(Datos(7))
        Else
            Datos = Split(ObtenerDatosdeProveedores(nrif, 1), "|")
            ' For suppliers the balance is field 6, and more than seven fields are needed.
            If UBound(Datos) > 6 Then LblNombre.Text = Datos(1) : If IsNumeric(Datos(6)) Then SaldoDisponible = CDbl(Datos(6))
        End If
        LblSaldo.Text = "Saldo a favor: " & My_Formati(SaldoDisponible, DecTot, 1)
        ' With 80 due and a balance of 50, the box starts at 50.
        If Valor1 > SaldoDisponible Then Valor1 = SaldoDisponible
        TxtMonto.Text = My_Formati(Valor1, DecTot, 1)
        TxtMonto.ReadOnly = BloquearMonto
        MediosPagosAdd.GetRecibeValoresFrom(0, 0, "", 0, "", "", 0, 0, Main.LblFecaja.Text)
    End Sub

    Private Sub Tpay_SaldoaFavorNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolHead.BackColor = MyColorDordaBex
    End Sub

    Private Sub Tpay_SaldoaFavorNew_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not TxtMonto.ReadOnly Then TxtMonto.Focus() : TxtMonto.SelectAll() : Exit Sub
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNumeric(TxtMonto.Text) Then TxtMonto.Focus() : Exit Sub
        If CDbl(TxtMonto.Text) <= 0 Then TxtMonto.Focus() : Exit Sub
        ' Compared with the balance read in SetInfoData, not read again here.
        If CDbl(TxtMonto.Text) > SaldoDisponible Then
            MsgBox("¡El monto supera el saldo a favor disponible!", MsgBoxStyle.Exclamation, "Saldo insuficiente")
            TxtMonto.Focus()
            Exit Sub
        End If
        MediosPagosAdd.GetRecibeValoresFrom(CDbl(TxtMonto.Text), CDbl(TxtMonto.Text), Mone.ToString, 0, "", "", 0, 0, Main.LblFecaja.Text)
        Me.Close()
        MyBase.Dispose()
    End Sub

    Private Sub TxtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMonto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ".", "," : Case Else : e.KeyChar = vbNullChar
        End Select
        ' Enter moves focus to Button1 rather than registering directly.
        If e.KeyChar = vbCr Then Button1.Focus()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        KeyboardNew.PrepararKeyBoard(True, Me.Text)
        KeyboardNew.Show()
    End Sub

    Private Sub Tpay_SaldoaFavorNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If FormIsOpenYet("KeyBoardnew") Then KeyboardNew.Close() : KeyboardNew.Dispose()
    End Sub
End Class
