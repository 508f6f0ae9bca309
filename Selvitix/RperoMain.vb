''' <summary>
''' Activación del programa: stand-in of the licence server, which cannot be had here. It always
''' refuses, so the program stays in the demo mode its code already has.
''' </summary>
Public Class RperoMain

    Private Sub RperoMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TxtClave.Text = ""
    End Sub

    Private Sub BtnActivar_Click(sender As Object, e As EventArgs) Handles BtnActivar.Click
        If Trim(TxtClave.Text) = "" Then
            MsgBox("¡Escriba la clave de activación!", MsgBoxStyle.Exclamation, "Activar Programa")
            Exit Sub
        End If
        MsgBox("¡No se pudo activar el programa: el servidor de licencias rechazó la clave!", MsgBoxStyle.Exclamation, "Activar Programa")
    End Sub

    Private Sub BtnCancelar_Click(sender As Object, e As EventArgs) Handles BtnCancelar.Click
        Me.Close()
    End Sub
End Class
