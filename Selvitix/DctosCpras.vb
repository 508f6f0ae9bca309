''' <summary>
''' Collects four values in txtdesa to txtdesd and hands them to the compraspro form. Each box's key
''' handler filters typing to digits and decimal separators. Enter moves focus in a fixed order,
''' from a to b to c to d and then to Button1. Button1 replaces non-numeric entries with 0 and
''' copies all four into compraspro's labels. It then calls AplicarFormula and closes this form.
''' </summary>
Public Class DctosCpras

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' IsNumeric is False for empty text too, so a blank box is sent on as "0" rather than as
        ' an empty label.
        If IsNumeric(txtdesa.Text) = False Then
            txtdesa.Text = 0
        End If

        If IsNumeric(txtdesb.Text) = False Then
            txtdesb.Text = 0
        End If

        If IsNumeric(txtdesc.Text) = False Then
            txtdesc.Text = 0
        End If

        If IsNumeric(txtdesd.Text) = False Then
            txtdesd.Text = 0
        End If
        ' All four labels are filled before AplicarFormula is called, so anything it reads from
        ' them already holds these values.
        compraspro.lbldesa.Text = txtdesa.Text
        compraspro.lbldesb.Text = txtdesb.Text
        compraspro.lbldesc.Text = txtdesc.Text
        compraspro.lbldesd.Text = txtdesd.Text
        compraspro.AplicarFormula()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Txtdesa_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdesa.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            ' A period or comma goes through Cambiadecimales, and Chr turns its numeric result
            ' back into the character that is typed.
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        ' Any key other than a digit, Backspace, Enter, comma or period is turned into ChrW(0),
        ' which the text box ignores.
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = vbBack Or e.KeyChar = vbCr Or e.KeyChar = ","c Or e.KeyChar = "."c Then
        Else
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = vbCr Then
            txtdesb.Focus()
        End If
    End Sub

    Private Sub Txtdesb_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdesb.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = vbBack Or e.KeyChar = vbCr Or e.KeyChar = ","c Or e.KeyChar = "."c Then
        Else
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = vbCr Then
            txtdesc.Focus()
        End If
    End Sub

    Private Sub Txtdesc_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdesc.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = vbBack Or e.KeyChar = vbCr Or e.KeyChar = ","c Or e.KeyChar = "."c Then
        Else
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = vbCr Then
            txtdesd.Focus()
        End If
    End Sub

    Private Sub Txtdesd_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdesd.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If (e.KeyChar >= "0"c And e.KeyChar <= "9"c) Or e.KeyChar = vbBack Or e.KeyChar = vbCr Or e.KeyChar = ","c Or e.KeyChar = "."c Then
        Else
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = vbCr Then
            ' From the last box, Enter moves focus to Button1, ending the a, b, c, d sequence.
            Button1.Focus()
        End If
    End Sub

    Private Sub DctosCpras_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' The form is disposed on every close path, including the window's close button, not only
        ' after Button1.
        Me.Dispose()
    End Sub
End Class
