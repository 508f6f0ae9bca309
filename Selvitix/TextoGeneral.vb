Public Class TextoGeneral
    Dim Destino As Short = 0

    ''' <summary>
    ''' Asks for a short text: ititulo is the window title, ietiqueta the caption of the box and
    ''' iayuda the hint under it. ndestino 0 writes the text as the message of the document open in
    ''' Emisiones.
    ''' </summary>
    Friend Sub IniciaParametros(ByVal ititulo As String, ByVal ietiqueta As String, ByVal iayuda As String, ByVal ndestino As Short)
        Me.Text = ititulo
        LblEtiqueta.Text = ietiqueta
        LblAyuda.Text = iayuda
        Destino = ndestino
        TxtTexto.Text = ""
        If ndestino = 0 Then TxtTexto.Text = Emisiones.lblmensaje.Text
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If Destino = 0 Then Emisiones.lblmensaje.Text = Trim(Replace(TxtTexto.Text, vbCrLf, " "))
        Me.Close()
        Me.Dispose()
    End Sub
End Class
