Public Class ErrorProcesos
    ''' <summary>
    ''' Tells that a step failed and will be tried again when the dialog closes: ntipo 0 is a
    ''' database step, nproceso names it.
    ''' </summary>
    Friend Sub DibujarProceso(ByVal ntipo As Short, ByVal nproceso As String)
        Me.Text = "Error en el proceso"
        If ntipo = 0 Then Me.Text = "Error en la Base de datos"
        LblProceso.Text = "¡No se pudo completar: " & nproceso & "!" & vbCrLf & "Pulse Reintentar para intentarlo de nuevo."
    End Sub

    Private Sub btnreintentar_Click(sender As Object, e As EventArgs) Handles btnreintentar.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
