Partial Public Class PlantilladoSmart
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves every control of a panel together, so the layout keeps its shape: to the top or the
    ''' bottom edge of the panel, or 10 pixels up or down.
    ''' </summary>
    Private Sub MoverControles(ByVal Elpanel As Panel, ByVal Movimiento As TipoMovimiento)
        If Elpanel.Controls.Count = 0 Then Exit Sub
        Dim Arriba As Integer = Integer.MaxValue
        Dim Abajo As Integer = Integer.MinValue
        For Each control As Control In Elpanel.Controls
            Arriba = Math.Min(Arriba, control.Top)
            Abajo = Math.Max(Abajo, control.Bottom)
        Next
        Dim Desplaza As Integer = 0
        Select Case Movimiento
            Case TipoMovimiento.MoverAlTopeSuperior
                Desplaza = -Arriba
            Case TipoMovimiento.MoverAlTopeInferior
                Desplaza = Elpanel.ClientSize.Height - Abajo
            Case TipoMovimiento.Desplazar10PixelesArriba
                Desplaza = -10
            Case TipoMovimiento.Desplazar10PixelesAbajo
                Desplaza = 10
        End Select
        For Each control As Control In Elpanel.Controls
            control.Top += Desplaza
        Next
    End Sub

    ''' <summary>
    ''' Shows on the document number of the header the prefix and the digits the template sets, as
    ''' the custom invoice prints it (Flegal_EstiloCustom).
    ''' </summary>
    Private Sub ProcesosInternos()
        Dim Numero As String = "123"
        If chkDigitosNumberDoc.Checked AndAlso nuDiditosNUmberDoc.Value > 0 Then Numero = Format(123, StrDup(CInt(nuDiditosNUmberDoc.Value), "0"))
        If chkprefijo.Checked Then Numero = txtprefijo.Text & Numero
        ChkNroDocShow.Text = "Nro. Doc " & Numero
    End Sub

End Class
