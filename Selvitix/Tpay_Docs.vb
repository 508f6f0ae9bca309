''' <summary>
''' A form that works out a withholding total from a base amount and either a percentage or a fixed
''' amount, then passes that total to MediosPagosAdd.GetRecibeValoresFrom. The caller fills it
''' through SetInfoData, which sets labels and boxes and runs SumbarCalculos once. After that, edits
''' to either box or to the method combo recalculate the total, but only when the user makes them.
''' MontoPOrcentFijo keeps the original percentage so it can be restored when the method switches
''' back to "Porcentaje". Button1 checks the range, sends the total and closes the form.
''' </summary>
Public Class Tpay_Docs
    Dim CobraElIGTF As Boolean = False
    ''' <summary>
    ''' The percentage given to SetInfoData, restored by CmbMetodo_SelectedIndexChanged when the
    ''' method returns to "Porcentaje".
    ''' </summary>
    Dim MontoPOrcentFijo As Double = 0.0
    Friend Sub SetInfoData(ByVal ititul As String, ByVal ititulobase As String, ByVal itituloReten As String, ByVal imoneda As String, _
                           ByVal MontoBase As Double, ByVal MontoPorcentReten As Double, ByVal BloquearMOnto As Boolean)
        Me.Text = ititul
        LblTituloBase.Text = itituloReten
        LblTipoReten.Text = ititulobase
        LblTituloTotal.Text = "Total Monto a Retener"
        LblMoneda.Text = imoneda
        LblMonedaFinal.Text = imoneda
        TxtMontoBase.Text = MontoBase
        ' With no positive base amount, the base box becomes editable and starts at 0 so the user
        ' can type the base.
        If (MontoBase <= 0.0) Then
            TxtMontoBase.ReadOnly = False
            TxtMontoBase.Text = 0
            LblTotalMonto.Text = 0
        End If
        MontoPOrcentFijo = MontoPorcentReten
        TxtMonto.Text = MontoPOrcentFijo
        TxtMonto.ReadOnly = False
        ' Called directly because the TextChanged handlers skip updates that don't come from a
        ' focused box, and the lock is applied only after this.
        SumbarCalculos()
        If (BloquearMOnto) Then TxtMonto.ReadOnly = True

        ' Sends zero amounts and empty texts. Button1_Click later sends the computed total through
        ' the same call.
        MediosPagosAdd.GetRecibeValoresFrom(0, 0, "", 0, "", "", 0, 0, Main.LblFecaja.Text)

    End Sub
    Public Sub SumbarCalculos()

        Dim TotalBase As Double = 0
        Dim TotalRetencion As Double = 0
        Dim TotalPorcent As Double = 0


        ' A box that isn't numeric counts as 0, so the total becomes 0 instead of failing.
        If IsNumeric(TxtMontoBase.Text) Then TotalBase = CDbl(TxtMontoBase.Text)
        If IsNumeric(TxtMonto.Text) Then TotalPorcent = CDbl(TxtMonto.Text)
        ' Any method text other than "Monto" is treated as a percentage. For example, base 1000 at
        ' 75 gives 750, while in "Monto" mode 75 is the total as it stands.
        If (CmbMetodo.Text = "Monto") Then
            TotalRetencion = TotalPorcent
        Else
            TotalRetencion = ((TotalBase * TotalPorcent) / 100)
        End If
        LblTotalMonto.Text = My_Formati(TotalRetencion, DecTot, 1)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Non-numeric input leaves the form open without a message.
        If Not IsNumeric(TxtMonto.Text) Then Exit Sub
        If Not IsNumeric(TxtMontoBase.Text) Then Exit Sub

        ' Equal values pass: an amount equal to the base, or exactly 100%, is accepted.
        If (CmbMetodo.Text = "Monto") Then
            If (CDbl(TxtMonto.Text) > CDbl(TxtMontoBase.Text)) Then
                MsgBox("El Monto del Documento no puede superar el monto Base", vbExclamation, "Error de valores") : Exit Sub
            End If
        Else
            If (CDbl(TxtMonto.Text) > 100) Then
                MsgBox("El porcentaje no puede superar el 100%", vbExclamation, "Error de valores") : Exit Sub
            End If
        End If

        ' The formatted label text is passed as both amount arguments.
        MediosPagosAdd.GetRecibeValoresFrom(LblTotalMonto.Text, LblTotalMonto.Text, LblMoneda.Text, 0, "", _
                                            LblTipoReten.Text, 0, 0, Main.LblFecaja.Text)
        Me.Close()
        MyBase.Dispose()

    End Sub

    Private Sub Tpay_Docs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolHead.BackColor = MyColorDordaBex : LblMonedaFinal.Text = Mone.ToString
        CmbMetodo.Items.Clear() : CmbMetodo.Items.Add("Porcentaje") : CmbMetodo.Items.Add("Monto")
        CmbMetodo.Text = "Porcentaje"
    End Sub

    Private Sub TTpay_Bancos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Focus goes to the first editable box, base before amount, and otherwise to the confirm
        ' button.
        If (Not TxtMontoBase.ReadOnly) Then TxtMontoBase.Focus() : Exit Sub
        If (Not TxtMonto.ReadOnly) Then TxtMonto.Focus() : INitFocusX() : Exit Sub
        Button1.Focus()
    End Sub


    Private Sub TxtMonto_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMonto.KeyPress

        ' Both separators go through Cambiadecimales. After that, only digits, backspace, Enter
        ' and separators are kept, and any other key is replaced with a null char.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ".", "," : Case Else : e.KeyChar = vbNullChar
        End Select
        If (e.KeyChar = vbCr) Then Button1.Focus()

    End Sub

    Private Sub TxtMonto_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMonto.TextChanged
        ' This guard stops text set in code from recalculating, which is why code that sets text
        ' calls SumbarCalculos itself.
        If (Not TxtMonto.Focused) Then Exit Sub
        SumbarCalculos()
    End Sub

    Private Sub TxtMontoBase_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtMontoBase.TextChanged
        If (Not TxtMontoBase.Focused) Then Exit Sub
        SumbarCalculos()
    End Sub

    Private Sub TxtMontoBase_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMontoBase.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", vbBack, vbCr, ".", "," : Case Else : e.KeyChar = vbNullChar
        End Select
        ' Enter moves on to the amount box when it is editable, and otherwise to the confirm
        ' button.
        If (e.KeyChar = vbCr) Then If (Not TxtMonto.ReadOnly) Then TxtMonto.Focus() Else Button1.Focus()
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        KeyboardNew.PrepararKeyBoard(True, Me.Text)
        KeyboardNew.Show()
    End Sub
    Public Sub INitFocusX()
        If (TxtMonto.Text = "") Then Exit Sub

        ' Selects the whole text so that the first key typed replaces it.
        TxtMonto.SelectionStart = 0
        TxtMonto.SelectionLength = Len(TxtMonto.Text)


    End Sub
    Private Sub tlmodif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmodif.Click

        ' The base is unlocked only when it is currently locked and the currency differs from
        ' Mone, and then only if Seguro(103, …) leaves HrespA True.
        If (Not TxtMontoBase.ReadOnly) Then Exit Sub ' SI el valor es editable no lo cambiamos

        If (LblMoneda.Text = Mone.ToString) Then Exit Sub 'o es el Base

        Seguro(103, "Cambiar valor de Tasa de cambio " & LblMoneda.Text)
        If (HrespA) Then
            TxtMontoBase.ReadOnly = False : TxtMontoBase.Focus() : Exit Sub
        End If


    End Sub
    Private Sub Tpay_Docs_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        CerrarTeclado()
    End Sub
    Public Sub CerrarTeclado()
        ' Closes the on-screen keyboard opened by ToolStripButton1 when this form closes.
        If (FormIsOpenYet("KeyBoardnew")) Then KeyboardNew.Close() : KeyboardNew.Dispose()
    End Sub
    Private Sub CmbMetodo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbMetodo.SelectedIndexChanged
        ' The focus guard keeps the CmbMetodo.Text assignment in Load from resetting the amount.
        If (Not CmbMetodo.Focused) Then Exit Sub
        ' Switching to "Monto" clears the amount. Switching back restores the original percentage.
        If (CmbMetodo.Text = "Monto") Then TxtMonto.Text = 0 Else TxtMonto.Text = MontoPOrcentFijo
        SumbarCalculos()
    End Sub

End Class
