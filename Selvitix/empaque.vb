Public Class empaque
    Dim Modo As Short = 0

    ''' <summary>
    ''' Sets what the entered value is for: 0 units per package in compraspro, 1 quantity to return
    ''' in Emisiones, 2 quantity to move in Consignac (both with the grid row in txtexistencia.Tag),
    ''' 3 the card's CVV for Tpay_GetDatosCard (handed back in its Tag).
    ''' </summary>
    Friend Sub myWay(ByVal nmodo As Short)
        Modo = nmodo
        txtexistencia.PasswordChar = If(nmodo = 3, "*"c, Nothing)
        If nmodo = 3 Then txtexistencia.Text = ""
    End Sub

    Private Sub empaque_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        txtexistencia.SelectAll()
        txtexistencia.Focus()
    End Sub

    Private Sub txtexistencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtexistencia.KeyPress
        If e.KeyChar = Chr(13) Then btnaceptar.PerformClick()
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If Modo = 3 Then
            Tpay_GetDatosCard.Tag = Trim(txtexistencia.Text)
            Me.Close()
            Exit Sub
        End If
        If Not IsNumeric(txtexistencia.Text) OrElse CDbl(txtexistencia.Text) <= 0 Then
            MsgBox("¡Indique una cantidad válida!", MsgBoxStyle.Exclamation, "Cantidad incorrecta")
            txtexistencia.Focus()
            Exit Sub
        End If
        Dim Ncant As Double = CDbl(txtexistencia.Text)
        ' No more than the row holds: sold less what is already on the note, or what is on consignment.
        Dim Queda As Double = Ncant
        Dim Fila As Integer = Val(txtexistencia.Tag)
        If Modo = 1 Then Queda = CDbl(Emisiones.db1.Item(0, Fila).Value) - Val(Emisiones.db1.Item(30, Fila).Value)
        If Modo = 2 Then Queda = CDbl(Consignac.Db1.Item(0, Fila).Value)
        If Ncant > Queda Then
            MsgBox("¡La cantidad supera la disponible (" & Queda & ")!", MsgBoxStyle.Exclamation, "Cantidad incorrecta")
            txtexistencia.Focus()
            Exit Sub
        End If
        If Modo = 0 Then
            compraspro.lblderiva.Text = Ncant
        ElseIf Modo = 1 Then
            Emisiones.AgregaraNota(Val(txtexistencia.Tag), Ncant, False)
            Emisiones.AutosumaEmisiones()
        ElseIf Modo = 2 Then
            Consignac.AgregaraPedido(Val(txtexistencia.Tag), Ncant, False)
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        If Modo = 3 Then Tpay_GetDatosCard.Tag = ""
        Me.Close()
        Me.Dispose()
    End Sub
End Class
