Imports MySql.Data.MySqlClient
Public Class Tpay_CajaChica
    ''' <summary>
    ''' The fund read in SetInfoData; both the starting amount and the amount Button1 accepts are
    ''' capped by it.
    ''' </summary>
    Dim FondoDisponible As Double = 0

    ''' <summary>
    ''' Payment out of the petty cash fund in the base currency; the amount can't exceed the fund
    ''' that CajaChica keeps (fondocajachican, vcash1).
    ''' </summary>
    Friend Sub SetInfoData(ByVal ititul As String, ByVal Valor1 As Double, ByVal BloquearMonto As Boolean, ByVal npedido As Integer)
        Me.Text = ititul
        LblMoneda.Text = Mone.ToString
        FondoDisponible = TraerFondoCaja()
        LblSaldo.Text = "Fondo de Caja Chica: " & My_Formati(FondoDisponible, DecTot, 1)
        ' With 150 due and a fund of 100 the box starts at 100; a fund of 0, as after a failed
        ' read, makes Button1 reject every positive amount.
        If Valor1 > FondoDisponible Then Valor1 = FondoDisponible
        TxtMonto.Text = My_Formati(Valor1, DecTot, 1)
        TxtMonto.ReadOnly = BloquearMonto
        ' The order number is kept here and later sent as the payment's reference.
        LblPedido.Text = npedido
        MediosPagosAdd.GetRecibeValoresFrom(0, 0, "", 0, "", "", 0, 0, Main.LblFecaja.Text)
    End Sub

    Private Function TraerFondoCaja() As Double
        ' A failed connection reads as an empty fund.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        Try
            Dim nfondo As Double = 0
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' MyCommand is shared, so its parameters are cleared before use and again afterwards,
            ' on both the normal and the error path.
            MyCommand.Parameters.Clear()
            MyCommand.CommandText = "select vcash1 from fondocajachican where vdecovi=@vdecovi;"
            ' The fund row is picked by a fixed vdecovi value.
            MyCommand.Parameters.AddWithValue("@vdecovi", 10)
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            ' Only the first row counts; its text goes through Reemplazardecimales before CDbl,
            ' and no row leaves the fund at 0.
            If MyData.Rows.Count > 0 Then nfondo = CDbl(Reemplazardecimales(MyData.Rows(0).Item("vcash1").ToString))
            CN_Close(CoN)
            Return nfondo
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    Private Sub Tpay_CajaChica_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolHead.BackColor = MyColorDordaBex
    End Sub

    Private Sub Tpay_CajaChica_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not TxtMonto.ReadOnly Then TxtMonto.Focus() : TxtMonto.SelectAll() : Exit Sub
        Button1.Focus()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNumeric(TxtMonto.Text) Then TxtMonto.Focus() : Exit Sub
        If CDbl(TxtMonto.Text) <= 0 Then TxtMonto.Focus() : Exit Sub
        ' Checked against the fund as read when SetInfoData ran; it is not read again here.
        If CDbl(TxtMonto.Text) > FondoDisponible Then
            MsgBox("¡El monto supera el fondo de Caja Chica!", MsgBoxStyle.Exclamation, "Fondo insuficiente")
            TxtMonto.Focus()
            Exit Sub
        End If
        ' Base currency on both amounts and rate 0, so the two amounts are equal.
        MediosPagosAdd.GetRecibeValoresFrom(CDbl(TxtMonto.Text), CDbl(TxtMonto.Text), Mone.ToString, 0, LblPedido.Text, "", 0, 0, Main.LblFecaja.Text)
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

    Private Sub Tpay_CajaChica_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If FormIsOpenYet("KeyBoardnew") Then KeyboardNew.Close() : KeyboardNew.Dispose()
    End Sub
End Class
