''' <summary>
''' Quantity prompt whose upper bound is the value shown in lblmax. For "UNI" units, keystrokes are
''' limited to digits; otherwise a decimal separator is also allowed, and Enter triggers OK. The two
''' step buttons move the value by one while keeping it between 1 and the maximum. OK validates the
''' value, copies it to PaqueteProd.LblFullCant only when the window title matches the package
''' caption, and then closes.
''' </summary>
Public Class QuantRemove
    Private Sub QuantRemove_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtcant.Focus()

    End Sub

    Private Sub QuantRemove_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtcant.Focus()

    End Sub

    Private Sub txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        If lbltipouni.Text = "UNI" Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(8), ChrW(13)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else

            ' Either separator is first replaced by the character whose code Cambiadecimales
            ' returns, so the filter below sees the converted key.
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(8), ChrW(13), ","c, "."c ''numeros, borrar, enter, coma, punto
                Case Else
                    e.KeyChar = ChrW(0)


            End Select
        End If
        If e.KeyChar = Chr(13) Then
            btnOk.PerformClick()
        End If
    End Sub

    Private Sub Button23_Click(sender As Object, e As EventArgs) Handles Button23.Click
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Text = lblmax.Text
        End If

        ' Comparisons and arithmetic on Text rely on implicit string-to-number conversion.
        ' Example: with max 0.5, text "abc" becomes 0.5, is not decremented, and the last check
        ' keeps it at 0.5.
        If txtcant.Text > 1 Then
            txtcant.Text -= 1
        End If
        If txtcant.Text = 0 Then
            txtcant.Text = 1
        End If

        If lblmax.Text < 1 Then
            txtcant.Text = lblmax.Text
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Text = lblmax.Text
        End If
        ' Example: with max 2.5, text "2" becomes 3 and is then clamped back to 2.5.
        If CDbl(txtcant.Text) < CDbl(lblmax.Text) Then
            txtcant.Text += 1
        End If
        If txtcant.Text = 0 Then
            txtcant.Text = 1
        End If
        If CDbl(txtcant.Text) > CDbl(lblmax.Text) Then
            txtcant.Text = lblmax.Text
        End If
    End Sub

    Private Sub btnOk_Click(sender As Object, e As EventArgs) Handles btnOk.Click
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Focus()
            Return
        End If
        ' Zero is rejected, and focus stays on the box for re-entry.
        If txtcant.Text = 0 Then
            txtcant.Focus()
            Return
        End If

        If CDbl(txtcant.Text) > CDbl(lblmax.Text) Then
            MsgBox("¡No puede quitar una cantidad mayor a la existente!", MsgBoxStyle.Exclamation, "Quitando " & txtcant.Text & " de " & lblmax.Text)
            txtcant.Focus()
            Return
        End If
        If Me.Text = "Incluir Cantidades x Paquete" Then
            PaqueteProd.LblFullCant.Text = CDbl(txtcant.Text)
        End If
        Me.Close()
        Me.Dispose()

    End Sub

End Class
