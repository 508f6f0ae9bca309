''' <summary>
''' A search form for returns: the user picks whether the typed number is a "Número de Pedido"
''' (RadioButton1) or a "Número de Factura" (RadioButton2), and the box accepts only digits.
''' Pressing Enter in the number box moves to the date box, and Enter there runs btnfind. The search
''' calls MostrarMyDocumento with the number in the pedido or factura argument and, when it returns
''' True, hides this form, shows Emisiones modally, then closes and disposes itself.
''' </summary>
Public Class Devolucion

    Private Sub Devolucion_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label14.BackColor = MyColorDordaBex

        ' The date is copied from Main's LblFecaja label at load and is passed to every lookup.
        date1.Text = Main.LblFecaja.Text

        ' Matches what chancolors sets when RadioButton1 is checked.
        RadioButton1.ForeColor = Color.Red

    End Sub
    
    
    Private Sub chancolors()

        ' Both radio handlers call this, so it can run twice per switch; the result depends only
        ' on RadioButton1's state, so the repeat is harmless.
        If RadioButton1.Checked = True Then
            lblpor.Text = "Número de Pedido"
            RadioButton1.ForeColor = Color.Red
            RadioButton2.ForeColor = Color.Black
            txtnum.Focus()
        Else
            lblpor.Text = "Número de Factura"
            RadioButton2.ForeColor = Color.Red
            RadioButton1.ForeColor = Color.Black
            txtnum.Focus()
        End If


    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()


    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnum.KeyPress
        Dim car As Char = e.KeyChar
        ' Any key other than a digit, Backspace or Enter is replaced with Chr(0), which discards
        ' it.
        If (car < "0"c OrElse car > "9"c) AndAlso car <> ChrW(Keys.Back) AndAlso car <> ChrW(Keys.Enter) Then
            e.KeyChar = Chr(0)
        Else

        End If

        ' Two Enters run a search: this one moves focus, and date1's handler presses btnfind.
        If e.KeyChar = Chr(13) Then
            date1.Focus()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnfind.Click

        ' Non-numeric text is ignored silently, while a numeric zero such as "000" gets the
        ' warning.
        If IsNumeric(txtnum.Text) = False Then

        Else


            If CDbl(txtnum.Text) = 0 Then
                MsgBox("Numero de Documento incorrecto", vbExclamation, "Acceso a Devoluciones")
            Else
                If RadioButton1.Checked = True Then

                    ' Only in pedido mode is the text box overwritten with RemoverCbarLast's
                    ' result before the lookup.
                    txtnum.Text = RemoverCbarLast(txtnum.Text)

                    If MostrarMyDocumento(Trim(txtnum.Text), "", "FCT", date1.Text, False, 0) = True Then
                        ' Hidden, not disposed, while Emisiones opens, as Password does: Mono builds Emisiones' menus against the active form.
                        Me.Hide()
                        Emisiones.ShowDialog()
                        ' Runs after the Emisiones dialog returns, so this form does not reappear.
                        Me.Close() : Me.Dispose()
                    Else
                        MsgBox("Numero de Pedido No encontrado", vbExclamation, "Devoluciones")
                    End If
                Else
                    ' Factura mode passes the number as the second argument with True, where
                    ' pedido mode used the first with False.
                    If MostrarMyDocumento("", Trim(txtnum.Text), "FCT", date1.Text, True, 0) = True Then
                        Me.Hide()
                        Emisiones.ShowDialog()
                        Me.Close() : Me.Dispose()
                    Else
                        MsgBox("Numero de Factura No encontrada", vbExclamation, "Devoluciones")
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub Devolucion_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtnum.Focus()
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged
        chancolors()


    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        chancolors()

    End Sub

    Private Sub date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then
            btnfind.PerformClick()
        End If


    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Exits through the same close-and-dispose path as the Salir menu item.
        SalirToolStripMenuItem.PerformClick()
    End Sub
End Class
