''' <summary>
''' Datos del servidor de tickets que Configuración guarda (LblTserver, LBlTdatabase,
''' LblTpassRut): se editan aquí y vuelven a Setup al aceptar.
''' </summary>
Public Class DataTicketServer

    Private Sub BtnAceptar_Click(sender As Object, e As EventArgs) Handles BtnAceptar.Click
        If Trim(Txtserver.Text) = "" Or Trim(Txtdatabase.Text) = "" Then
            MsgBox("¡Escriba el servidor y la base de datos de tickets!", MsgBoxStyle.Exclamation, "Servidor de Tickets")
            Exit Sub
        End If
        Setup.LblTserver.Text = Trim(Txtserver.Text)
        Setup.LBlTdatabase.Text = Trim(Txtdatabase.Text)
        Setup.LblTpassRut.Text = TxtRutPass.Text
        Me.Close()
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub
End Class
