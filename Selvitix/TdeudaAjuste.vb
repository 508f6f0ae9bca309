''' <summary>
''' A small dialog for entering one or two amounts and carrying out an action chosen by a route
''' code. A caller fills its captions, amounts, read-only flags and context through SetInfoData
''' before showing it. On Shown, focus goes to the first editable amount. Button1 validates the
''' amounts for the active route, then adjusts a client or supplier debt balance, raises or lowers a
''' cash fund, changes an item price, or writes an exchange rate into another form's label, and
''' closes the dialog. An on-screen keyboard can be opened from the toolbar and is closed with the
''' dialog.
''' </summary>
Public Class TdeudaAjuste
    ''' <summary>
    ''' Route code set by SetInfoData; it picks the branch in Button1_Click, and a value with no
    ''' branch (such as 5) just closes the form.
    ''' </summary>
    Dim rutaccion As Byte
    ''' <summary>
    ''' Account id, used only by the debt adjustments of routes 0 and 6.
    ''' </summary>
    Dim IdCuentaConVinculo As Integer = 0
    ''' <summary>
    ''' Row index, used only by the item price change of route 3.
    ''' </summary>
    Dim indiceRow As Integer = 0
    Private Sub TdeudaAjuste_Load(sender As Object, e As EventArgs) Handles Me.Load
        ToolHead.BackColor = MyColorDordaBex
    End Sub
    ''' <summary>
    ''' Both amount boxes are made editable first, so only the Bloquearm flags of this call decide
    ''' which ones end up read-only.
    ''' </summary>
    Friend Sub SetInfoData(rutarecibo As Byte, idcuentavinculo As Integer, ititul As String, ititul1 As String, ititul2 As String, imoneda As String, Valor1 As Double, Valor2 As Double, Bloquearm1 As Boolean, Bloquearm2 As Boolean, indiceRow1 As Integer)
        Me.Text = ititul
        LblMoneda.Text = imoneda
        Label2.Text = imoneda
        LblTituloMOnto.Text = ititul1
        LblTituloDeuda.Text = ititul2
        ' The Double values are converted implicitly to text for display.
        TxtMonto.Text = Valor1
        TxtMontoB.Text = Valor2
        TxtMonto.ReadOnly = False
        TxtMontoB.ReadOnly = False
        rutaccion = rutarecibo
        Me.IdCuentaConVinculo = idcuentavinculo
        If Bloquearm1 = True Then
            TxtMonto.ReadOnly = True
        End If
        If Bloquearm2 = True Then
            TxtMontoB.ReadOnly = True
        End If
        indiceRow = indiceRow1
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Runs for every route, so TxtMonto must be numeric even in route 3, which only uses
        ' TxtMontoB.
        If Not IsNumeric(TxtMonto.Text) Then
            TxtMonto.Focus()
            Exit Sub
        End If
        Dim doneproc As Boolean = False
        Dim valor22, Valor11 As Double
        Valor11 = CDbl(TxtMonto.Text)
        ' When TxtMontoB is not numeric, valor22 stays at 0; routes 0, 3 and 6 reject that case
        ' below, routes 1, 2, 4 and 7 go on with 0.
        If IsNumeric(TxtMontoB.Text) Then valor22 = CDbl(TxtMontoB.Text)
        If rutaccion = 0 Then
            If Not IsNumeric(TxtMontoB.Text) Then
                TxtMontoB.Focus()
                Exit Sub
            End If
            ' The total must be strictly above the paid amount: 100 and 40 pass, while 100 and 100
            ' or 40 and 100 are rejected.
            If Valor11 = valor22 Then
                MsgBox("¡Los montos no pueden ser iguales!", MsgBoxStyle.Exclamation, "Valores incorrectos")
                Exit Sub
            End If
            If Valor11 < valor22 Then
                MsgBox("¡El monto total no puede ser inferior al monto pagado!", MsgBoxStyle.Exclamation, "Valores incorrectos")
                Exit Sub
            End If
            Dim ValorCambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            doneproc = Inst_AjustarSaldoDeudaClientexDocs(Me.IdCuentaConVinculo, Valor11, valor22, ValorCambio, CuentasEnDivisasShort)
            If doneproc = True Then
                MsgBox("¡Saldo de Cuenta Ajustado satisfactoriamente!", MsgBoxStyle.Information, "Proceso satisfactorio")
            Else
                MsgBox("¡No fue posible realizar los cambios!", MsgBoxStyle.Exclamation, "Error de datos")
            End If
        ElseIf rutaccion = 1 Then
            If Valor11 <= 0 Then
                MsgBox("¡El monto expresado es incorrecto!", MsgBoxStyle.Exclamation, "Valores incorrectos")
                Exit Sub
            End If
            ' Route 1 only needs a positive amount; the currency id comes from the caption shown
            ' in LblMoneda.
            doneproc = CajaInfp.Set_Aumentar_DisminuirFondoCaja(DevMonedaID(LblMoneda.Text), Valor11, "+", "Aumento de fondo de Caja en " + LblMoneda.Text)
            If doneproc = True Then
                MsgBox("¡Fondo de Caja establecido satisfactoriamente!", MsgBoxStyle.Information, "Proceso satisfactorio")
            Else
                MsgBox("¡No fue posible realizar los cambios!", MsgBoxStyle.Exclamation, "Error de datos")
            End If
        ElseIf rutaccion = 2 Then
            If Valor11 <= 0 Then
                MsgBox("¡El monto expresado es incorrecto!", MsgBoxStyle.Exclamation, "Valores incorrectos")
                Exit Sub
            End If
            ' valor22 is the fund limit, so a decrease of 50 against a limit of 30 is rejected and
            ' 20 goes on; a non-numeric limit leaves 0 and rejects every positive amount.
            If Valor11 > valor22 Then
                MsgBox("¡El monto total no puede ser superior al monto limite del fondo!", MsgBoxStyle.Exclamation, "Valores incorrectos")
                Exit Sub
            End If
            doneproc = CajaInfp.Set_Aumentar_DisminuirFondoCaja(DevMonedaID(LblMoneda.Text), Valor11, "-", "Disminución de fondo de Caja en " + LblMoneda.Text)
            If doneproc = True Then
                MsgBox("¡Fondo de Caja disminuido satisfactoriamente!", MsgBoxStyle.Information, "Proceso satisfactorio")
            Else
                MsgBox("¡No fue posible realizar los cambios!", MsgBoxStyle.Exclamation, "Error de datos")
            End If
        ElseIf rutaccion = 3 Then
            If Not IsNumeric(TxtMontoB.Text) Then
                TxtMontoB.Focus()
                Exit Sub
            End If
            If valor22 <= 0 Then
                MsgBox("¡El monto total no puede ser igual o menor que cero!", MsgBoxStyle.Exclamation, "Monto incorrecto")
                Exit Sub
            End If
            ' Only the second amount is sent as the new price, together with the row index from
            ' SetInfoData.
            doneproc = Clientes.Inst_AjustarItemPriceAparta(valor22, Me.indiceRow)
            If doneproc = True Then
                MsgBox("¡Precio de Item cambiado satisfactoriamente!", MsgBoxStyle.Information, "Proceso satisfactorio")
            Else
                MsgBox("¡No fue posible realizar los cambios!", MsgBoxStyle.Exclamation, "Error de datos")
            End If
        ElseIf rutaccion = 4 Then
            If Valor11 <= 0 Then
                MsgBox("¡El monto expresado es incorrecto!", MsgBoxStyle.Exclamation, "Valores incorrectos")
                Exit Sub
            End If
            ' Routes 4 and 7 write nothing to storage; they put the positive amount into another
            ' form's exchange rate label and close.
            Clientes.LblTasaCambioDeuda.Text = Valor11
        ElseIf rutaccion = 6 Then
            If Not IsNumeric(TxtMontoB.Text) Then
                TxtMontoB.Focus()
                Exit Sub
            End If
            If Valor11 = valor22 Then
                MsgBox("¡Los montos no pueden ser iguales!", MsgBoxStyle.Exclamation, "Valores incorrectos")
                Exit Sub
            End If
            If Valor11 < valor22 Then
                MsgBox("¡El monto total no puede ser inferior al monto pagado!", MsgBoxStyle.Exclamation, "Valores incorrectos")
                Exit Sub
            End If
            ' Same checks as route 0, but the adjustment is sent to the supplier variant.
            Dim ValorCambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            doneproc = Inst_AjustarSaldoDeudaSupplierxDocs(Me.IdCuentaConVinculo, Valor11, valor22, ValorCambio, CuentasEnDivisasShort)
            If doneproc = True Then
                MsgBox("¡Saldo de Cuenta Ajustado satisfactoriamente!", MsgBoxStyle.Information, "Proceso satisfactorio")
            Else
                MsgBox("¡No fue posible realizar los cambios!", MsgBoxStyle.Exclamation, "Error de datos")
            End If
        ElseIf rutaccion = 7 Then
            If Valor11 <= 0 Then
                MsgBox("¡El monto expresado es incorrecto!", MsgBoxStyle.Exclamation, "Valores incorrectos")
                Exit Sub
            End If
            PagoProveedores.LblTasaCambioDeuda.Text = Valor11
        End If
        ' Reached only when the chosen route's checks pass, whether the save worked or not; a
        ' failed check exits earlier and keeps the dialog open.
        Me.Close()
    End Sub

    Private Sub TxtMonto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMonto.KeyPress
        ' A typed point or comma is first passed through Cambiadecimales, and the resulting
        ' character replaces it.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(CStr(e.KeyChar)))

        Select Case e.KeyChar
            ' Digits 0 to 9, Backspace, Enter and both decimal marks are kept; any other key is
            ' replaced with Chr(0) below.
            Case Chr(48) To Chr(57), vbBack, vbCr, ",", "."

            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = Chr(13) Then

            ' Enter moves to the second amount when it is editable, otherwise straight to the
            ' accept button.
            If TxtMontoB.ReadOnly = True Then
                Button1.Focus()
            Else
                TxtMontoB.Focus()
            End If
        End If

    End Sub
    Private Sub TxtMontoB_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtMontoB.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(CStr(e.KeyChar)))

        Select Case e.KeyChar
            Case Chr(48) To Chr(57), vbBack, vbCr, ",", "."

            Case Else
                e.KeyChar = Chr(0)
        End Select

        ' In the second box, Enter always moves focus to the accept button.
        If e.KeyChar = Chr(13) Then Button1.Focus()

    End Sub

    ''' <summary>
    ''' Selects any existing text so typing replaces it; the second box gets this only when the
    ''' first is read-only and the second is not empty.
    ''' </summary>
    Sub INitFocusX()
        If TxtMonto.ReadOnly = False Then
            If TxtMonto.Text <> "" Then
                TxtMonto.SelectionStart = 0
                TxtMonto.SelectionLength = Len(TxtMonto.Text)
            End If
            TxtMonto.Focus()
        Else
            If TxtMontoB.Text <> "" Then
                TxtMontoB.SelectionStart = 0
                TxtMontoB.SelectionLength = Len(TxtMontoB.Text)
                TxtMontoB.Focus()
            End If

        End If

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' The keyboard window gets the dialog's caption before it is shown.
        KeyboardNew.PrepararKeyBoard(True, Me.Text)
        KeyboardNew.Show()
    End Sub
    Private Sub TdeudaAjuste_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing the dialog also closes the keyboard it may have opened.
        CerrarTeclado()
        Me.Dispose()
    End Sub

    Private Sub TdeudaAjuste_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        INitFocusX()
    End Sub
    Public Sub CerrarTeclado()
        ' The keyboard is closed and disposed only when FormIsOpenYet reports it open.
        If FormIsOpenYet("KeyBoardnew") Then
            KeyboardNew.Close()
            KeyboardNew.Dispose()
        End If
    End Sub
End Class
