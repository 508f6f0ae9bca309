''' <summary>
''' STAND-IN del Control de Cobro del proveedor del programa (bloquear el sistema a una fecha si no se
''' cumple el pago). Es un control de cobro: aquí no hay servicio de cobro, así que siempre responde
''' que no consta el pago y no guarda nada que desbloquee o habilite el programa.
''' </summary>
Public Class ccobro

    Private Sub btnaplicar_Click(sender As Object, e As EventArgs) Handles btnaplicar.Click
        lblestado.Text = "Estado: Sin pago registrado"
        MsgBox("¡No consta el pago para el control de cobro al " & date1.Text & "!" & vbCrLf & "No se creó ningún control.", MsgBoxStyle.Exclamation, "Control de cobro")
    End Sub

    Private Sub btnsalir_Click(sender As Object, e As EventArgs) Handles btnsalir.Click
        Me.Close()
    End Sub
End Class
