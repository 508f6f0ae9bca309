''' <summary>
''' Checks that at least one recipient is given and that any attachment path points to an existing
''' file, then passes the four text boxes to a new Correo instance and closes the form only when its
''' send returns True. The list button opens Listasimple when its PrepararListados call succeeds and
''' disposes it otherwise; the attachment button fills the path box from a file picker.
''' </summary>
Public Class enviarcorreo
    ''' <summary>
    ''' txtrecip holds the addresses, TextBox1 the subject, TextBox2 the file to attach (may be
    ''' empty) and TextBox3 the body. Correo takes the server data from the mail setup.
    ''' </summary>
    Private Sub btnenviar_Click(sender As Object, e As EventArgs) Handles btnenviar.Click
        ' Trim makes a recipient box holding only spaces count as empty.
        If Trim(txtrecip.Text) = "" Then
            MsgBox("¡Indique al menos un destinatario!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrecip.Focus()
            Exit Sub
        End If
        If TextBox2.Text <> "" And Not My.Computer.FileSystem.FileExists(TextBox2.Text) Then
            MsgBox("¡No existe el archivo a adjuntar!", MsgBoxStyle.Exclamation, "Archivo no encontrado")
            Exit Sub
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim envio As New Correo
        Dim Enviado As Boolean = envio.Enviar_correo(txtrecip.Text, TextBox1.Text, TextBox3.Text, TextBox2.Text)
        Me.Cursor = Cursors.Default
        ' A failed send leaves the form open with every field intact so the user can retry.
        If Enviado Then
            MsgBox("¡Correo enviado satisfactoriamente!", MsgBoxStyle.Information, "Enviar correo")
            Me.Close()
            Me.Dispose()
        Else
            MsgBox("¡No se pudo enviar el correo!", MsgBoxStyle.Exclamation, "Enviar correo")
        End If
    End Sub

    Private Sub btnlista_Click(sender As Object, e As EventArgs) Handles btnlista.Click
        If Listasimple.PrepararListados(19) Then
            Listasimple.ShowDialog()
        Else
            Listasimple.Dispose()
            MsgBox("¡No existen correos disponibles!", MsgBoxStyle.Exclamation, "Error de Datos")
        End If
    End Sub

    Private Sub btnadjunto_Click(sender As Object, e As EventArgs) Handles btnadjunto.Click
        Dim Abrir As New OpenFileDialog
        If Abrir.ShowDialog() = DialogResult.OK Then TextBox2.Text = Abrir.FileName
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
