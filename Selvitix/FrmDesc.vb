''' <summary>
''' A dialog that collects a discount or surcharge, either as a percentage or as a fixed amount, and
''' turns it into a percentage that it writes onto labels of the PagoNew, ventas or Presupuestos
''' forms. PrepareDescRecarg must run before the form is shown. It sets the window title from the
''' operation code, fills the currency and option lists, converts the base amount into the main
''' currency Mone, and stores the maximum percentage. RecalcularAqui then converts that base into
''' the currency chosen in CmbMoneda, and MadeCalculo derives the final percentage and amount from
''' TxtValor. Button1_Click checks the percentage against the maximum and picks its target labels by
''' comparing the window title with the titles PrepareDescRecarg set, so the two sets of strings
''' must stay identical.
''' </summary>
Public Class FrmDesc

    ''' <summary>
    ''' In amount mode the unit label shows the selected currency instead of "%".
    ''' </summary>
    Sub TipoAccion()
        If CmbOpciones.Text = "Porcentaje" Then
            Label4.Text = "Escriba el porcentaje"
            LblTipocosa.Text = "%"
        Else
            Label4.Text = "Escriba el Monto"
            LblTipocosa.Text = CmbMoneda.Text
        End If

    End Sub

    ' Mis Declaraciones
    Dim MyBasecalculoCambiada As Double = 0.0
    ''' <summary>
    ''' Base amount already converted into the main currency Mone; RecalcularAqui always starts from
    ''' this value.
    ''' </summary>
    Dim MontoReal As Double = 0.0
    Dim NMonedaOriginal As Byte = 0
    ''' <summary>
    ''' Upper limit that Button1_Click compares against in every branch.
    ''' </summary>
    Dim ElMaximoPorrcentaje As Double = 0.0

    ''' <summary>
    ''' nRecorDcto chooses the title and button caption. Nmoneda is the currency that nMontoBase is
    ''' expressed in. nTotalDctoRec is shown only until RecalcularAqui recomputes the amount.
    ''' </summary>
    Friend Sub PrepareDescRecarg(ByVal nRecorDcto As Byte, nmaximoPOrcentaje As Double, nPorcentaje As Double, Nmoneda As Byte, nMontoBase As Double, nTotalDctoRec As Double)

        Button1.Text = "Aplicar Descuento"
        Select Case nRecorDcto   'operacion: 1- descuento, 2- descuento en producto, 3- descuento presupuesto, 4- recargos a presupuesto, otro- recargo
            Case 1
                Me.Text = "Descuentos"
                Label1.Text = "Porcentaje maximo " & nmaximoPOrcentaje & " %"
            Case 2
                Me.Text = "Descuento en Producto"
                Label1.Text = "Porcentaje maximo " & nmaximoPOrcentaje & " %"
            Case 3
                Me.Text = "Descuentos en Presupuestos"
                Label1.Text = "Porcentaje maximo " & nmaximoPOrcentaje & " %"
            Case 4
                Me.Text = "Recargos en Presupuestos"
                Label1.Text = "Porcentaje maximo 99 %"
                Button1.Text = "Aplicar Recargo"
            Case Else
                Me.Text = "Recargos"
                Label1.Text = "Porcentaje maximo 99 %"
                Button1.Text = "Aplicar Recargo"
        End Select
        'Prepara Monedas Predeterminadas
        CmbMoneda.Items.Clear()
        CmbMoneda.Items.Add(Mone.ToString) 'Moneda electiva
        If Monex1.ToString <> "" Then CmbMoneda.Items.Add(Monex1.ToString) 'moneda extra 1 electiva ' Posición 1
        If Monex2.ToString <> "" Then CmbMoneda.Items.Add(Monex2.ToString) 'moneda extra 2 electiva
        If Monex3.ToString <> "" Then CmbMoneda.Items.Add(Monex3.ToString) 'moneda extra 3 electiva
        CmbMoneda.Text = Mone.ToString
        If CmbMoneda.Items.Count > 1 Then CmbMoneda.Enabled = True Else CmbMoneda.Enabled = False
        'Moneda
        'Opciones Corregir
        CmbOpciones.Items.Clear()
        CmbOpciones.Items.Add("Porcentaje")
        CmbOpciones.Items.Add("Monto Específico")
        CmbOpciones.Text = "Porcentaje"
        TipoAccion()
        ' Overrides the Mone default set above, so the dialog opens in the caller's currency.
        CmbMoneda.Text = DevMonedaSTR(Nmoneda)

        MontoReal = nMontoBase

        NMonedaOriginal = Nmoneda
        'Ajustamos monto y moneda si hubiese
        If Nmoneda <> DevMonedaID(Mone.ToString) Then
            MontoReal = PriceInDifMoneyUPS(nMontoBase, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(Nmoneda)))
            NMonedaOriginal = DevMonedaID(Mone.ToString)
        End If

        ElMaximoPorrcentaje = nmaximoPOrcentaje
        ' Zero leaves the box empty. MadeCalculo then reads 0 and overwrites LblPOrcentFinal with
        ' 0.
        If nPorcentaje > 0 Then TxtValor.Text = nPorcentaje
        LblPOrcentFinal.Text = nPorcentaje

        lblbasecalculo.Text = MontoReal
        ' Placeholder only: RecalcularAqui, through MadeCalculo, replaces this text.
        LblMontoFinal.Text = My_Formati(nTotalDctoRec, DecTot, 1)
        RecalcularAqui()

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ToolHead.BackColor = MyColorDordaBex

    End Sub

    Private Sub TxtPorcent_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtValor.KeyPress

        ' Both separators pass through Cambiadecimales. The filter below lets only backspace,
        ' Enter, separators and digits through and blanks every other key.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case "0" To "9"
            Case Else : e.KeyChar = ChrW(0)
        End Select
        ' Enter confirms the dialog as if Button1 were clicked.
        If e.KeyChar = Chr(Keys.Enter) Then
            Button1.PerformClick()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Dim mPorcentaje As Double = 0.0

        ' A non-numeric label leaves the percentage at 0.
        If IsNumeric(LblPOrcentFinal.Text) Then mPorcentaje = LblPOrcentFinal.Text
        If Pfiscal Then mPorcentaje = My_Formati(mPorcentaje, DecTot, 0)

        ' Routing depends on the exact title text set in PrepareDescRecarg.
        If Text = ("Descuentos") Then

            If mPorcentaje > ElMaximoPorrcentaje Then
                MsgBox("Porcentaje de descuento mayor al permitido ", MsgBoxStyle.Critical, "Porcentaje maximo = " & ElMaximoPorrcentaje)
                Exit Sub
            Else
                PagoNew.lblprd.Text = mPorcentaje
                ventas.lbldpor.Text = mPorcentaje
            End If

        ElseIf Text = ("Descuentos en Presupuestos") Then
            If mPorcentaje > ElMaximoPorrcentaje Then
                MsgBox("Porcentaje de descuento mayor al permitido ", MsgBoxStyle.Critical, "Porcentaje maximo = " & ElMaximoPorrcentaje)
                Exit Sub
            Else
                Presupuestos.lbldpor.Text = mPorcentaje
                Presupuestos.AutosumaFac()
            End If

        ElseIf Text = ("Descuento en Producto") Then
            If mPorcentaje > ElMaximoPorrcentaje Then
                MsgBox("Porcentaje de descuento mayor al permitido ", MsgBoxStyle.Critical, "Porcentaje maximo = " & ElMaximoPorrcentaje)
                Exit Sub
            Else
                ventas.lbldcto_prod.Text = mPorcentaje
            End If

        ElseIf Text = ("Recargos en Presupuestos") Then
            If mPorcentaje > ElMaximoPorrcentaje Then
                MsgBox("Porcentaje de descuento mayor al permitido ", MsgBoxStyle.Critical, "Porcentaje maximo = " & ElMaximoPorrcentaje)
                Exit Sub
            Else
                Presupuestos.lblprr.Text = mPorcentaje
                Presupuestos.AutosumaFac()
            End If

        Else
            If mPorcentaje > ElMaximoPorrcentaje Then
                MsgBox("Porcentaje de descuento mayor al permitido ", MsgBoxStyle.Critical, "Porcentaje maximo = " & ElMaximoPorrcentaje)
                Exit Sub
            Else
                PagoNew.lblrper.Text = mPorcentaje
                ventas.lblprr.Text = mPorcentaje

            End If
        End If
        ' Refreshes the customer display with the sale total before the dialog closes.
        DisplayLCD("Total a Pagar ", Mone.ToString & " " & ventas.Lbltotalventa.Text)
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs)

        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
            Case "0" To "9"
            Case Else : e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then
            Button1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Whatever the input mode, LblPOrcentFinal ends up holding a percentage. Example in amount
    ''' mode: base 200 and amount 30 give 30/200*100 = 15 %, and the amount line then shows
    ''' 200*15/100 = 30.
    ''' </summary>
    Private Function MadeCalculo() As Double

        Dim MiMonto As Double = 0.0

        If IsNumeric(TxtValor.Text) Then MiMonto = CDbl(TxtValor.Text)

        ' The amount computed here is replaced on the line after the If, using the same base and
        ' percentage.
        If CmbOpciones.Text = "Porcentaje" Then
            LblMontoFinal.Text = My_Formati(DevCalculo(MyBasecalculoCambiada, MiMonto), DecTot, 1)

        Else
            ' Converts a fixed amount into the equivalent percentage of the current base.
            MiMonto = DevPorlocal(MyBasecalculoCambiada, MiMonto)

        End If
        LblMontoFinal.Text = My_Formati((MyBasecalculoCambiada * MiMonto) / 100, DecTot, 1)
        LblPOrcentFinal.Text = MiMonto

    End Function

    ''' <summary>
    ''' Gives 0 when either value is zero or negative. Example: base 250 at 10 % gives 25.00,
    ''' formatted to two decimals before the conversion back to Double.
    ''' </summary>
    Private Function DevCalculo(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        If aMonto > 0 And basecAL > 0 Then
            DevCalculo = Format(basecAL * aMonto / 100, "0.00")
        Else
            DevCalculo = 0.0
        End If
    End Function

    ''' <summary>
    ''' Percentage that aMonto represents of basecAL; gives 0 unless both are positive, which also
    ''' avoids dividing by zero.
    ''' </summary>
    Private Function DevPorlocal(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        If basecAL > 0 And aMonto > 0 Then
            DevPorlocal = My_Formati(aMonto / basecAL * 100, 5, 1)
        Else
            DevPorlocal = 0.0

        End If
    End Function

    Private Sub TxtValor_TextChanged(sender As Object, e As EventArgs) Handles TxtValor.TextChanged

        ' Only typing by the user triggers recalculation; text set by code, as in
        ' PrepareDescRecarg, does not.
        If TxtValor.Focused = True Then
            MadeCalculo()
        End If

    End Sub

    Private Sub FrmDesc_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtValor.Focus()

    End Sub

    Private Sub CmbMoneda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbMoneda.SelectedIndexChanged

        ' Reacts only to user selection, not to the Text assignments made while preparing the
        ' dialog.
        If CmbMoneda.Focused Then
            RecalcularAqui()
        End If

    End Sub

    ''' <summary>
    ''' Converts MontoReal down into the selected currency and stores the result in
    ''' MyBasecalculoCambiada, the base that MadeCalculo reads.
    ''' </summary>
    Sub RecalcularAqui()

        Dim MontoCalculando As Double = MontoReal

        ' Mone needs no conversion because MontoReal is already in it.
        If CmbMoneda.Text <> Mone.ToString Then MontoCalculando = PriceInDifMoneyDownS(MontoReal, DevMonedaValorcambioDeCobroDBL(CmbMoneda.Text))

        lblTotalMOneda.Text = CmbMoneda.Text
        MyBasecalculoCambiada = MontoCalculando

        Label14.Text = "Calculado sobre " & CmbMoneda.Text & " " & My_Formati(MontoCalculando, DecTot, 1)
        MadeCalculo()


    End Sub

    Private Sub CmbOpciones_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbOpciones.SelectedIndexChanged
        ' Ignores changes made by code during preparation. Switching mode reinterprets the current
        ' TxtValor number as a percentage or as an amount.
        If CmbOpciones.Focused Then
            TipoAccion()
            MadeCalculo()
        End If
    End Sub

    Private Sub FrmDesc_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        MyBase.Dispose()
    End Sub

    Private Sub mnuisok_Click(sender As Object, e As EventArgs) Handles mnuisok.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Opens the on-screen keyboard, passing this window's title.
        KeyboardNew.PrepararKeyBoard(True, Me.Text)
        KeyboardNew.Show()
    End Sub


    ''' <summary>
    ''' A second FormClosing handler, so the on-screen keyboard is closed together with this dialog.
    ''' </summary>
    Private Sub Tpay_SaldoaFavorNew_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CerrarTeclado()
    End Sub

    Sub CerrarTeclado()
        ' Closes the keyboard only when FormIsOpenYet reports it open.
        If FormIsOpenYet("KeyBoardnew") = True Then
            KeyboardNew.Close()
            KeyboardNew.Dispose()

        End If

    End Sub
End Class
