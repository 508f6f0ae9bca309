Public Class ticketinf
    ''' <summary>
    ''' Shown while a scanned ticket is broken down into its products: the sales screen's
    ''' ActuaElTicketDesglose writes its progress into lblmensaje and closes this form at the end.
    ''' </summary>
    Private Sub ticketinf_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Refresh()
        If FormIsOpenYet("ventas") Then
            ventas.ActuaElTicketDesglose()
        Else
            Me.Close()
        End If
    End Sub
End Class
