' Handles focus, keystroke and text-change events for the stock and deposit boxes of the purchase
' form, and adds helpers that look up an existing purchase and translate status codes to and from
' display text. Editable boxes turn light green on focus and return to the window color on
' leaving. Typing in a focused box with numeric text calls sumarexis to recalculate. Keystrokes in
' the tenth deposit box are filtered by unit of measure, and Enter moves focus onward. The lookup
' uses the shared CoN, MyCommand, MyAdapter and MyData objects and closes the connection on both
' its success and error paths.
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only editable boxes are reset, undoing the light green highlight that the matching GotFocus
    ''' handler applies.
    ''' </summary>
    Private Sub Txtdeposito9_LostFocus(sender As Object, e As System.EventArgs) Handles txtdeposito9.LostFocus
        If txtdeposito9.ReadOnly = False Then txtdeposito9.BackColor = SystemColors.Window
    End Sub
    Private Sub Txtdeposito10_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeposito10.KeyPress
        ' When txtmide matches the first DevUniMedidaStr entry, only digits, backspace and Enter
        ' pass. For example, a typed "." is replaced by Chr(0), which discards the key.
        If txtmide.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case Chr(48) To Chr(57), Chr(8)
                Case Chr(13)
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            ' A period or comma first goes through Cambiadecimales, so the box receives the
            ' character whose code it returns. Anything other than digits, backspace, Enter, comma
            ' or period is then cancelled.
            If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case Chr(48) To Chr(57), Chr(8), Chr(13), Chr(44), Chr(46)
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If
        ' On Enter, focus goes to the lot field if lot is ticked and its group is enabled. If the
        ' TyC option is ticked and enabled, focus stays where it is. Otherwise it goes to the
        ' add-product button.
        If e.KeyChar = Chr(13) Then
            If chklote.CheckState = CheckState.Checked And GrpLote.Enabled = True Then
                txtlote.Focus()
            ElseIf chktyc.CheckState = CheckState.Checked And GrpTyC.Enabled = True Then
            Else : btnagregaprod.Focus()
            End If
        End If
    End Sub
    Private Sub Txtdeposito10_GotFocus(sender As Object, e As System.EventArgs) Handles txtdeposito10.GotFocus
        If txtdeposito10.ReadOnly = False Then
            If txtdeposito10.Text <> "" Then
                ' Selecting the whole text lets the next keystroke replace the old value instead
                ' of appending to it.
                txtdeposito10.SelectionStart = 0 : txtdeposito10.SelectionLength = txtdeposito10.Text.Length
            End If
            txtdeposito10.BackColor = Color.LightGreen
        End If
    End Sub
    Private Sub Txtdeposito10_LostFocus(sender As Object, e As System.EventArgs) Handles txtdeposito10.LostFocus
        If txtdeposito10.ReadOnly = False Then txtdeposito10.BackColor = SystemColors.Window
    End Sub
    Private Sub Txtexistencia_TextChanged(sender As Object, e As EventArgs) Handles txtexistencia.TextChanged
        ' The Focused check limits recalculation to user typing, so text set by code while another
        ' control has focus does not trigger sumarexis. Non-numeric text, such as an empty box, is
        ' skipped.
        If txtexistencia.Focused = False Then Exit Sub
        If Not IsNumeric(txtexistencia.Text) Then Exit Sub
        sumarexis()
    End Sub
    ''' <summary>
    ''' Each deposit box repeats the same guard-then-sumarexis pattern as txtexistencia.
    ''' </summary>
    Private Sub Txtdeposito1_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito1.TextChanged
        If txtdeposito1.Focused = False Then Exit Sub
        If Not IsNumeric(txtdeposito1.Text) Then Exit Sub
        sumarexis()
    End Sub
    Private Sub Txtdeposito2_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito2.TextChanged
        If txtdeposito2.Focused = False Then Exit Sub
        If Not IsNumeric(txtdeposito2.Text) Then Exit Sub
        sumarexis()
    End Sub
    Private Sub Txtdeposito3_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito3.TextChanged
        If txtdeposito3.Focused = False Then Exit Sub
        If Not IsNumeric(txtdeposito3.Text) Then Exit Sub
        sumarexis()
    End Sub
    Private Sub Txtdeposito4_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito4.TextChanged
        If txtdeposito4.Focused = False Then Exit Sub
        If Not IsNumeric(txtdeposito4.Text) Then Exit Sub
        sumarexis()
    End Sub
    Private Sub Txtdeposito5_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito5.TextChanged
        If txtdeposito5.Focused = False Then Exit Sub
        If Not IsNumeric(txtdeposito5.Text) Then Exit Sub
        sumarexis()
    End Sub
    Private Sub Txtdeposito6_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito6.TextChanged
        If txtdeposito6.Focused = False Then Exit Sub
        If Not IsNumeric(txtdeposito6.Text) Then Exit Sub
        sumarexis()
    End Sub
    Private Sub Txtdeposito7_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito7.TextChanged
        If txtdeposito7.Focused = False Then Exit Sub
        If Not IsNumeric(txtdeposito7.Text) Then Exit Sub
        sumarexis()
    End Sub
    Private Sub Txtdeposito8_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito8.TextChanged
        If txtdeposito8.Focused = False Then Exit Sub
        If Not IsNumeric(txtdeposito8.Text) Then Exit Sub
        sumarexis()
    End Sub
    Private Sub Txtdeposito9_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito9.TextChanged
        If txtdeposito9.Focused = False Then Exit Sub
        If Not IsNumeric(txtdeposito9.Text) Then Exit Sub
        sumarexis()
    End Sub
    Private Sub Txtdeposito10_TextChanged(sender As Object, e As EventArgs) Handles txtdeposito10.TextChanged
        If txtdeposito10.Focused = False Then Exit Sub
        If Not IsNumeric(txtdeposito10.Text) Then Exit Sub
        sumarexis()
    End Sub
    ''' <summary>
    ''' Returns True only when a row matches all three values: invoice number, control number and
    ''' supplier id. False is also returned when ConectaLe fails or the query throws.
    ''' </summary>
    Private Function VerificarSiExisteoNoCompra(ByVal inlidprov As Integer, ByVal inlndoc As String, ByVal inlnctrl As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        Try
            Dim inlw As String
            MyData = New DataTable
            MyCommand.Connection = CoN
            inlw = "where "
            MyCommand.Parameters.Clear()
            MyCommand.CommandText = "select buy_codigo from lista_compras where buy_numerof=@numerof and buy_ncontrol=@ncontrol and buy_idprov=@idprov;"
            ' Nothing strings are sent as empty strings, so each parameter always carries a value.
            MyCommand.Parameters.AddWithValue("@numerof", If(inlndoc, ""))
            MyCommand.Parameters.AddWithValue("@ncontrol", If(inlnctrl, ""))
            MyCommand.Parameters.AddWithValue("@idprov", inlidprov)
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' MyCommand is shared, so parameters are cleared after the fill to keep them from
            ' leaking into the next query.
            MyCommand.Parameters.Clear()

            Dim inlres As Boolean = False
            If MyData.Rows.Count > 0 Then
                inlres = True
            End If
            CN_Close(CoN)

            Return inlres
        Catch ep As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Only 1 reads "En Uso"; every other value, including 0 or negatives, reads "Libre".
    ''' </summary>
    Private Function DevSatusCompraSTR(ByVal Nstatus As Integer) As String
        If Nstatus = 1 Then
            Return "En Uso"
        End If
        Return "Libre"
    End Function
    Private Function DevSatusCompraINT(ByVal Nstatus As String) As Integer
        ' This reverses DevSatusCompraSTR. Any text other than exactly "En Uso" gives 0.
        If Nstatus = "En Uso" Then
            Return 1
        End If
        Return 0
    End Function
    Private Function DevSatusAplicationSTR(ByVal Nstatus As Integer) As String
        ' Codes 1 to 3 map to applied states, and anything else shows "Sin Aplicar".
        ' DevSatusAplicationINT inverts this mapping, so 2 becomes "Aplicada parcialmente" and
        ' maps back to 2.
        Select Case Nstatus
            Case 3
                Return "Aplicada parcialmente SE"
            Case 2
                Return "Aplicada parcialmente"
            Case 1
                Return "Aplicada"
            Case Else
                Return "Sin Aplicar"
        End Select
    End Function
    Private Function DevSatusAplicationINT(ByVal Nstatus As String) As Integer
        ' Unrecognised text, including an empty string, falls to 0, the "Sin Aplicar" code.
        Select Case Nstatus
            Case "Aplicada parcialmente SE"
                Return 3
            Case "Aplicada parcialmente"
                Return 2
            Case "Aplicada"
                Return 1
            Case Else
                Return 0
        End Select
    End Function
End Class
