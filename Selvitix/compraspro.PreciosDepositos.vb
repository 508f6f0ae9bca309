' Filters keystrokes, highlights the focused box and moves focus on Enter for the form's price
' boxes, stock box and deposit boxes. There are two price rows: txtprecio2 to txtprecio5 and
' txtpr2 to txtpr5. Enter walks down each row to txtexistencia, then on through txtdeposito1 to
' txtdeposito10. Each price box calls CalculoPreciosVenta when its text changes while it has
' focus. The stock and deposit boxes instead switch between whole-number and decimal input,
' depending on whether txtmide.Text equals DevUniMedidaStr(0). DevPorcentDos gives an amount as a
' two-decimal percentage of a base.
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Keeps txtprecio2 numeric. It accepts digits, a decimal separator, backspace and Enter, and
    ''' Enter sends the user to txtprecio3, the next box in the first price row.
    ''' </summary>
    Private Sub Txtprecio2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio2.KeyPress
        ' Both '.' and ',' are replaced by the character whose code CambiaDecimales returns, so
        ' either key can be typed. The conversion runs before the Select, so the converted
        ' character is the one that gets validated.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
        Select Case e.KeyChar
            ' An empty Case branch accepts the key unchanged. Chr(8) is backspace, and Chr(13) is
            ' Enter, which has to get through so the focus jump below can see it.
            Case Chr(8), Chr(13), ",", "."
            Case "0" To "9"
            ' Letters, spaces, a minus sign and any other key fall here. If CambiaDecimales
            ' returned something other than a comma or period, that character is dropped here as
            ' well.
            Case Else
                ' Setting KeyChar to Chr(0) means the text box does not insert the typed key.
                e.KeyChar = Chr(0)
        End Select

        ' This test runs after filtering. Enter survives the Select unchanged, so this branch
        ' still fires.
        If e.KeyChar = Chr(13) Then
            txtprecio3.Focus()
        End If
    End Sub

    Private Sub Txtprecio2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio2.TextChanged
        ' Only user edits recalculate. When code sets this text while focus is elsewhere, the
        ' handler exits, so filling the boxes from code does not start CalculoPreciosVenta again
        ' for each box.
        If Not txtprecio2.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtprecio2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio2.LostFocus
        ' Read-only boxes are skipped here and in GotFocus, so their background color is left as
        ' it is.
        If txtprecio2.ReadOnly = False Then txtprecio2.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub Txtprecio2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio2.GotFocus
        ' Only editable boxes get the select-all and the highlight.
        If txtprecio2.ReadOnly = False Then
            ' An empty box has nothing to select, so only the color changes.
            If Not txtprecio2.Text = "" Then
                txtprecio2.SelectionStart = 0
                ' Selecting the whole text means the first keystroke replaces the old price
                ' instead of adding to it.
                txtprecio2.SelectionLength = Len(txtprecio2.Text)
            End If
            ' LightGreen marks the active box until LostFocus puts back the Window color.
            txtprecio2.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Same focus behaviour for txtpr2 in the second price row. Text.Length gives the same count
    ''' that Len gives for a non-empty string.
    ''' </summary>
    Private Sub Txtpr2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr2.GotFocus
        If txtpr2.ReadOnly = False Then
            If Not txtpr2.Text = "" Then
                txtpr2.SelectionStart = 0
                txtpr2.SelectionLength = txtpr2.Text.Length
            End If
            txtpr2.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub
    ''' <summary>
    ''' Restores the normal background only if the box is editable, matching the check in GotFocus.
    ''' </summary>
    Private Sub Txtpr2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr2.LostFocus
        If txtpr2.ReadOnly = False Then txtpr2.BackColor = System.Drawing.SystemColors.Window
    End Sub
    Private Sub Txtpr2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr2.TextChanged
        ' Exits on text set from code while the box lacks focus, so only typing by the user
        ' recalculates.
        If Not txtpr2.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub
    ''' <summary>
    ''' Same filter as the first row. The only difference is the Enter target, which follows the
    ''' second row to txtpr3.
    ''' </summary>
    Private Sub Txtpr2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr2.KeyPress
        ' The separator is converted before validation, so a converted comma or period still
        ' matches the accepted cases below.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case "0" To "9"
            Case Else
                ' Discards anything that is not a digit, separator, backspace or Enter.
                e.KeyChar = Chr(0)
        End Select

        ' Enter moves to the next box in the second row.
        If e.KeyChar = Chr(13) Then txtpr3.Focus()
    End Sub

    ''' <summary>
    ''' Third box of the first row. Enter goes to txtprecio4.
    ''' </summary>
    Private Sub Txtprecio3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio3.KeyPress
        ' Either separator key is converted through CambiaDecimales before it is checked.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case "0" To "9"
            Case Else
                ' Rejected keys become Chr(0) and are not inserted.
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = Chr(13) Then txtprecio4.Focus()
    End Sub

    Private Sub Txtprecio3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio3.TextChanged
        ' A change made from code while the box is not focused does not re-run the price
        ' calculation.
        If Not txtprecio3.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtprecio3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio3.LostFocus
        If txtprecio3.ReadOnly = False Then txtprecio3.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub Txtprecio3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio3.GotFocus
        ' Read-only boxes keep their color and selection.
        If txtprecio3.ReadOnly = False Then
            If Not txtprecio3.Text = "" Then
                txtprecio3.SelectionStart = 0
                ' Len returns the text length, so the whole text ends up selected.
                txtprecio3.SelectionLength = Len(txtprecio3.Text)
            End If
            txtprecio3.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Third box of the second row. Enter goes to txtpr4.
    ''' </summary>
    Private Sub Txtpr3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case "0" To "9"
            Case Else
                e.KeyChar = Chr(0)
        End Select

        ' Enter advances within the second row only.
        If e.KeyChar = Chr(13) Then txtpr4.Focus()
    End Sub

    Private Sub Txtpr3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr3.GotFocus
        If txtpr3.ReadOnly = False Then
            ' Selection is skipped for an empty box.
            If Not txtpr3.Text = "" Then
                txtpr3.SelectionStart = 0
                txtpr3.SelectionLength = txtpr3.Text.Length
            End If
            txtpr3.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtpr3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr3.LostFocus
        If txtpr3.ReadOnly = False Then txtpr3.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub Txtpr3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr3.TextChanged
        ' Recalculates only while the user is editing this box.
        If Not txtpr3.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    ''' <summary>
    ''' Fourth box of the first row. Enter goes to txtprecio5.
    ''' </summary>
    Private Sub Txtprecio4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case "0" To "9"
            Case Else
                e.KeyChar = Chr(0)
        End Select

        ' The Enter key survives the filter, so focus moves on.
        If e.KeyChar = Chr(13) Then txtprecio5.Focus()
    End Sub

    Private Sub Txtprecio4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio4.TextChanged
        ' The focus guard stops changes made from code from triggering CalculoPreciosVenta.
        If Not txtprecio4.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtprecio4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio4.LostFocus
        If txtprecio4.ReadOnly = False Then txtprecio4.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub Txtprecio4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio4.GotFocus
        ' Highlight and select-all apply only when the box is editable.
        If txtprecio4.ReadOnly = False Then
            If Not txtprecio4.Text = "" Then
                txtprecio4.SelectionStart = 0
                txtprecio4.SelectionLength = Len(txtprecio4.Text)
            End If
            txtprecio4.BackColor = System.Drawing.Color.LightGreen
        End If

    End Sub

    ''' <summary>
    ''' Fourth box of the second row. Enter goes to txtpr5.
    ''' </summary>
    Private Sub Txtpr4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case "0" To "9"
            Case Else
                e.KeyChar = Chr(0)
        End Select

        ' Advances to the last box of the second row.
        If e.KeyChar = Chr(13) Then txtpr5.Focus()
    End Sub

    Private Sub Txtpr4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr4.GotFocus
        If txtpr4.ReadOnly = False Then
            If Not txtpr4.Text = "" Then
                txtpr4.SelectionStart = 0
                txtpr4.SelectionLength = txtpr4.Text.Length
            End If
            txtpr4.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtpr4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr4.LostFocus
        If txtpr4.ReadOnly = False Then txtpr4.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub Txtpr4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr4.TextChanged
        ' Same focus guard as the other price boxes.
        If Not txtpr4.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    ''' <summary>
    ''' Last box of the first row. Enter leaves the price row and goes to txtexistencia.
    ''' </summary>
    Private Sub Txtprecio5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio5.KeyPress
        ' Either separator key is normalized through CambiaDecimales.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case "0" To "9"
            Case Else
                e.KeyChar = Chr(0)
        End Select

        ' The end of the first price row hands off to the stock box.
        If e.KeyChar = Chr(13) Then
            txtexistencia.Focus()
        End If


    End Sub

    Private Sub Txtprecio5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio5.TextChanged
        ' Recalculates only when the user types here.
        If Not txtprecio5.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    Private Sub Txtprecio5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio5.LostFocus
        If txtprecio5.ReadOnly = False Then txtprecio5.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub Txtprecio5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtprecio5.GotFocus
        ' Read-only boxes are left alone.
        If txtprecio5.ReadOnly = False Then
            If Not txtprecio5.Text = "" Then
                txtprecio5.SelectionStart = 0
                txtprecio5.SelectionLength = Len(txtprecio5.Text)
            End If
            txtprecio5.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Last box of the second row. It also sends Enter to txtexistencia, so both price rows end at
    ''' the same stock box.
    ''' </summary>
    Private Sub Txtpr5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpr5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case "0" To "9"
            Case Else
                e.KeyChar = Chr(0)
        End Select

        ' The end of the second row meets the first row's chain at txtexistencia.
        If e.KeyChar = Chr(13) Then
            txtexistencia.Focus()
        End If

    End Sub
    Private Sub Txtpr5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr5.GotFocus
        If txtpr5.ReadOnly = False Then
            If Not txtpr5.Text = "" Then
                txtpr5.SelectionStart = 0
                txtpr5.SelectionLength = txtpr5.Text.Length
            End If
            ' Marks the active box until LostFocus.
            txtpr5.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtpr5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr5.LostFocus
        If txtpr5.ReadOnly = False Then txtpr5.BackColor = System.Drawing.SystemColors.Window
    End Sub

    Private Sub Txtpr5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtpr5.TextChanged
        ' User edits only. Text assigned from code does not recalculate.
        If Not txtpr5.Focused Then Exit Sub
        CalculoPreciosVenta()
    End Sub

    ''' <summary>
    ''' Returns aMonto as a percentage of basecAL, rounded to two decimals. For example, base 80
    ''' with amount 20 gives 25, base 3 with amount 1 gives 33.33, and base 10 with amount 25 gives
    ''' 250.
    ''' </summary>
    Private Function DevPorcentDos(ByVal basecAL As Double, ByVal aMonto As Double) As Double
        ' Both values must be positive. A zero or negative base or amount returns 0 instead of
        ' dividing, so a zero base never reaches the division.
        If basecAL > 0 And aMonto > 0 Then
            ' The "00.00" format rounds to two decimals and writes the current culture's decimal
            ' separator, which CDbl reads back under the same culture. For example, base 200 with
            ' amount 1 gives 0.5, formatted "00.50", and returns 0.5.
            Return CDbl(Format((aMonto / basecAL) * 100, "00.00"))
        Else
            ' Any non-positive input ends here with 0.
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Stock box focus handling follows the same highlight and select-all pattern as the price
    ''' boxes.
    ''' </summary>
    Private Sub Txtexistencia_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtexistencia.GotFocus
        ' A read-only stock box keeps its color.
        If txtexistencia.ReadOnly = False Then
            If Not txtexistencia.Text = "" Then
                txtexistencia.SelectionStart = 0
                txtexistencia.SelectionLength = txtexistencia.Text.Length
            End If
            txtexistencia.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtexistencia_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtexistencia.LostFocus
        If txtexistencia.ReadOnly = False Then txtexistencia.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' Filters stock input by unit. When txtmide shows the string returned by DevUniMedidaStr(0),
    ''' only whole numbers are allowed; any other unit also allows a decimal separator.
    ''' </summary>
    Private Sub Txtexistencia_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtexistencia.KeyPress
        ' Text is compared as a plain string. If txtmide holds anything other than that exact unit
        ' string, including empty text, the decimal branch below is used.
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                ' The whole-number branch accepts only backspace and Enter plus the digits, so
                ' both '.' and ',' are rejected here without conversion.
                Case Chr(8), Chr(13)
                Case "0" To "9"
                Case Else
                    ' Any other key becomes Chr(0) and is not inserted.
                    e.KeyChar = Chr(0)
            End Select
        Else
            ' The decimal branch converts separators through CambiaDecimales before validating,
            ' just as the price boxes do.
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(8), Chr(13), ",", "."
                Case "0" To "9"
                Case Else
                    ' Rejects anything other than digits, separators, backspace and Enter.
                    e.KeyChar = Chr(0)
            End Select
        End If

        ' Enter moves from stock into the first deposit box, whichever branch ran.
        If e.KeyChar = Chr(13) Then
            txtdeposito1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Deposit boxes highlight and select all on focus, like the other editable boxes.
    ''' </summary>
    Private Sub Txtdeposito1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito1.GotFocus
        If txtdeposito1.ReadOnly = False Then
            If Not txtdeposito1.Text = "" Then
                txtdeposito1.SelectionStart = 0
                txtdeposito1.SelectionLength = txtdeposito1.Text.Length
            End If
            txtdeposito1.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtdeposito1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito1.LostFocus
        ' The normal background comes back only for editable boxes.
        If txtdeposito1.ReadOnly = False Then txtdeposito1.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' Deposit quantity filter, using the same unit rule as the stock box. A whole-number unit
    ''' blocks separators, and any other unit allows one.
    ''' </summary>
    Private Sub Txtdeposito1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito1.KeyPress
        ' txtmide is read on every keystroke, so changing the unit takes effect on the next key
        ' without refocusing.
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(8), Chr(13)
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            ' Separator conversion happens only in the decimal branch.
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(8), Chr(13), ",", "."
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If

        ' Enter advances through the deposit boxes in numeric order.
        If e.KeyChar = Chr(13) Then txtdeposito2.Focus()
    End Sub

    ''' <summary>
    ''' Same unit-based filter for the second deposit box.
    ''' </summary>
    Private Sub Txtdeposito2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito2.KeyPress
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(8), Chr(13)
                Case "0" To "9"
                Case Else
                    ' Keys rejected in whole-number mode, separators included, become Chr(0).
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(8), Chr(13), ",", "."
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If

        ' Enter moves to the third deposit box.
        If e.KeyChar = Chr(13) Then txtdeposito3.Focus()
    End Sub

    Private Sub Txtdeposito2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito2.GotFocus
        If txtdeposito2.ReadOnly = False Then
            ' The select-all is skipped when the box is empty.
            If Not txtdeposito2.Text = "" Then
                txtdeposito2.SelectionStart = 0
                txtdeposito2.SelectionLength = txtdeposito2.Text.Length
            End If
            txtdeposito2.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtdeposito2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito2.LostFocus
        If txtdeposito2.ReadOnly = False Then txtdeposito2.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' Third deposit box. The filter depends on the unit shown in txtmide.
    ''' </summary>
    Private Sub Txtdeposito3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito3.KeyPress
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(8), Chr(13)
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(8), Chr(13), ",", "."
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If

        ' Enter moves to the fourth deposit box.
        If e.KeyChar = Chr(13) Then txtdeposito4.Focus()
    End Sub

    Private Sub Txtdeposito3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito3.GotFocus
        If txtdeposito3.ReadOnly = False Then
            If Not txtdeposito3.Text = "" Then
                txtdeposito3.SelectionStart = 0
                txtdeposito3.SelectionLength = txtdeposito3.Text.Length
            End If
            ' The highlight applies only to editable deposit boxes.
            txtdeposito3.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtdeposito3_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito3.LostFocus
        If txtdeposito3.ReadOnly = False Then txtdeposito3.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' Fourth deposit box, with the same filter.
    ''' </summary>
    Private Sub Txtdeposito4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito4.KeyPress
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(8), Chr(13)
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            ' Decimal mode converts either separator key before checking it.
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(8), Chr(13), ",", "."
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If

        ' Enter continues to the fifth deposit box.
        If e.KeyChar = Chr(13) Then txtdeposito5.Focus()
    End Sub

    Private Sub Txtdeposito4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito4.GotFocus
        If txtdeposito4.ReadOnly = False Then
            If Not txtdeposito4.Text = "" Then
                txtdeposito4.SelectionStart = 0
                txtdeposito4.SelectionLength = txtdeposito4.Text.Length
            End If
            txtdeposito4.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtdeposito4_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito4.LostFocus
        If txtdeposito4.ReadOnly = False Then txtdeposito4.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' Fifth deposit box, with the same unit-driven filter.
    ''' </summary>
    Private Sub Txtdeposito5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito5.KeyPress
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(8), Chr(13)
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            ' For units other than DevUniMedidaStr(0), a separator is accepted once it has been
            ' converted.
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(8), Chr(13), ",", "."
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If
        ' Enter moves on to the sixth deposit box.
        If e.KeyChar = Chr(13) Then txtdeposito6.Focus()
    End Sub

    Private Sub Txtdeposito5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito5.GotFocus
        If txtdeposito5.ReadOnly = False Then
            If Not txtdeposito5.Text = "" Then
                txtdeposito5.SelectionStart = 0
                txtdeposito5.SelectionLength = txtdeposito5.Text.Length
            End If
            txtdeposito5.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtdeposito5_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito5.LostFocus
        ' Only editable boxes get their Window color back.
        If txtdeposito5.ReadOnly = False Then txtdeposito5.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' Sixth deposit box, with the same filter.
    ''' </summary>
    Private Sub Txtdeposito6_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito6.KeyPress
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(8), Chr(13)
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(8), Chr(13), ",", "."
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If
        ' Enter moves to the seventh deposit box.
        If e.KeyChar = Chr(13) Then txtdeposito7.Focus()
    End Sub

    Private Sub Txtdeposito6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito6.GotFocus
        If txtdeposito6.ReadOnly = False Then
            If Not txtdeposito6.Text = "" Then
                txtdeposito6.SelectionStart = 0
                txtdeposito6.SelectionLength = txtdeposito6.Text.Length
            End If
            txtdeposito6.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtdeposito6_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito6.LostFocus
        If txtdeposito6.ReadOnly = False Then txtdeposito6.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' Seventh deposit box, with the same filter.
    ''' </summary>
    Private Sub Txtdeposito7_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito7.KeyPress
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(8), Chr(13)
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(8), Chr(13), ",", "."
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If
        ' Enter moves to the eighth deposit box.
        If e.KeyChar = Chr(13) Then txtdeposito8.Focus()
    End Sub

    Private Sub Txtdeposito7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito7.GotFocus
        If txtdeposito7.ReadOnly = False Then
            If Not txtdeposito7.Text = "" Then
                txtdeposito7.SelectionStart = 0
                txtdeposito7.SelectionLength = txtdeposito7.Text.Length
            End If
            txtdeposito7.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtdeposito7_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito7.LostFocus
        If txtdeposito7.ReadOnly = False Then txtdeposito7.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' Eighth deposit box, with the same filter.
    ''' </summary>
    Private Sub Txtdeposito8_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito8.KeyPress
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(8), Chr(13)
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(8), Chr(13), ",", "."
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If
        ' Enter moves to the ninth deposit box.
        If e.KeyChar = Chr(13) Then txtdeposito9.Focus()
    End Sub

    Private Sub Txtdeposito8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito8.GotFocus
        If txtdeposito8.ReadOnly = False Then
            If Not txtdeposito8.Text = "" Then
                txtdeposito8.SelectionStart = 0
                txtdeposito8.SelectionLength = txtdeposito8.Text.Length
            End If
            txtdeposito8.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

    Private Sub Txtdeposito8_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito8.LostFocus
        If txtdeposito8.ReadOnly = False Then txtdeposito8.BackColor = System.Drawing.SystemColors.Window
    End Sub

    ''' <summary>
    ''' Ninth deposit box, the last one whose keystrokes are filtered here.
    ''' </summary>
    Private Sub Txtdeposito9_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito9.KeyPress
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(8), Chr(13)
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(CambiaDecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(8), Chr(13), ",", "."
                Case "0" To "9"
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If
        ' Enter from the ninth box goes to txtdeposito10.
        If e.KeyChar = Chr(13) Then txtdeposito10.Focus()
    End Sub

    ''' <summary>
    ''' The ninth deposit box gets the same highlight and select-all on focus as the others.
    ''' </summary>
    Private Sub Txtdeposito9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdeposito9.GotFocus
        If txtdeposito9.ReadOnly = False Then
            If Not txtdeposito9.Text = "" Then
                txtdeposito9.SelectionStart = 0
                txtdeposito9.SelectionLength = txtdeposito9.Text.Length
            End If
            txtdeposito9.BackColor = System.Drawing.Color.LightGreen
        End If
    End Sub

End Class
