''' <summary>
''' Shows a picture in a form that closes on any key press or a click on pb1 and disposes itself
''' while closing.
''' </summary>
Public Class invImagenB
    Private Sub invImagenB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        MyBase.Dispose()
    End Sub

    Private Sub Imagen_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        Me.Close()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles pb1.Click
        Me.Close()
    End Sub

End Class
