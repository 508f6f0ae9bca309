''' <summary>
''' Records an own-use consumption for the whole account total. Pressing Enter moves focus from the
''' beneficiary box to the reason box and then to Button1. Button1 checks that both boxes are
''' filled. It then hands them, with Label2's text, to ventas.ProcesarUnAutoconsumoPorLaTotalidad,
''' and closes the form only if that call returns True.
''' </summary>
Public Class UsoPropio

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub UsoPropio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label4.Text = "Total de la Cuenta " & Mone.ToString
        txtnombrecaja.Focus()
    End Sub

    Private Sub Txtnombrecaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnombrecaja.KeyPress
        ' Chr(13) is the Enter key.
        If e.KeyChar = Chr(13) Then
            txtmotivoconsumo.Focus()
        End If
    End Sub

    Private Sub Txtdircaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmotivoconsumo.KeyPress
        If e.KeyChar = Chr(13) Then
            Button1.Focus()
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Only a truly empty box is rejected, so a box holding just spaces still passes.
        If txtnombrecaja.Text = "" Then
            MsgBox("¡Falta el nombre del beneficiario", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If txtmotivoconsumo.Text = "" Then
            MsgBox("¡Falta una breve explicación del motivo del consumo", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        If ventas.ProcesarUnAutoconsumoPorLaTotalidad(txtnombrecaja.Text, txtmotivoconsumo.Text, Label2.Text) = True Then
            MsgBox("¡Se registro el Consumo propio en el reporte y en los autoconsumos!", MsgBoxStyle.Information, "Registrado Satisfactoriamente")
        Else
            MsgBox("¡No se pudo registrar el Consumo propio", MsgBoxStyle.Exclamation, "Error al procesar consumo")
            ' On failure the form stays open with its entries intact, so the user can retry.
            Exit Sub
        End If
        Me.Close()
        Me.Dispose()

    End Sub

End Class
