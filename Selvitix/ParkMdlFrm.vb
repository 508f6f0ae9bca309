''' <summary>
''' Cobro de estacionamiento: con la placa o el ticket, la hora de entrada y la tarifa por hora,
''' cuenta las horas hasta ahora (toda hora empezada se cobra) y pasa el cobro a ventas como una
''' línea de servicio. Ventas se abre por su propio menú, con sus verificaciones.
''' </summary>
Public Class ParkMdlFrm

    Private Sub ParkMdlFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CmbTax.Items.Clear()
        For I As Integer = 0 To 5
            If DevTaxNameSTR(I) <> "" Then CmbTax.Items.Add(DevTaxNameSTR(I))
        Next
        CmbTax.Text = DevTaxNameSTR(0)
        DtEntrada.Value = Now
        CalcularCobro()
    End Sub

    Private Sub ParkMdlFrm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Horas desde la entrada hasta ahora, redondeadas hacia arriba y al menos una; 0 si la entrada
    ''' es posterior a la salida.
    ''' </summary>
    Private Function HorasEstacionado() As Integer
        LblSalida.Text = Format(Now, "dd/MM/yyyy HH:mm")
        Dim Minutos As Long = DateDiff(DateInterval.Minute, DtEntrada.Value, Now)
        If Minutos < 0 Then Return 0
        If Minutos = 0 Then Return 1
        Return CInt(Math.Ceiling(Minutos / 60))
    End Function

    Private Sub CalcularCobro()
        Dim Horas As Integer = HorasEstacionado()
        LblHoras.Text = Horas
        Dim Tarifa As Double = 0
        If IsNumeric(TxtTarifa.Text) Then Tarifa = CDbl(TxtTarifa.Text)
        LblTotal.Text = Mone.ToString & " " & My_Formati(Horas * Tarifa, DecTot, 1)
    End Sub

    Private Sub DtEntrada_ValueChanged(sender As Object, e As EventArgs) Handles DtEntrada.ValueChanged
        CalcularCobro()
    End Sub

    Private Sub TxtTarifa_TextChanged(sender As Object, e As EventArgs) Handles TxtTarifa.TextChanged
        CalcularCobro()
    End Sub

    Private Sub BtnCobrar_Click(sender As Object, e As EventArgs) Handles BtnCobrar.Click
        If Trim(TxtPlaca.Text) = "" Then
            MsgBox("¡Indique la placa o el número de ticket!", MsgBoxStyle.Exclamation, "Cobro de Estacionamiento")
            TxtPlaca.Focus()
            Exit Sub
        End If
        If Not IsNumeric(TxtTarifa.Text) OrElse CDbl(TxtTarifa.Text) <= 0 Then
            MsgBox("¡Indique una tarifa por hora válida!", MsgBoxStyle.Exclamation, "Cobro de Estacionamiento")
            TxtTarifa.Focus()
            Exit Sub
        End If
        Dim Horas As Integer = HorasEstacionado()
        If Horas = 0 Then
            MsgBox("¡La hora de entrada es posterior a la hora actual!", MsgBoxStyle.Exclamation, "Cobro de Estacionamiento")
            DtEntrada.Focus()
            Exit Sub
        End If
        If FormIsOpenYet("ventas") = False Then Main.mnuvender.PerformClick()
        If FormIsOpenYet("ventas") = False Then Exit Sub
        ventas.Add_EServicio(UCase("Estacionamiento " & Trim(TxtPlaca.Text) & " " & Format(DtEntrada.Value, "dd/MM/yyyy HH:mm") & " - " & LblSalida.Text), Horas, CDbl(TxtTarifa.Text), CmbTax.Text, DevUniMedidaStr(0), "", 0, 0)
        Me.Close()
    End Sub

    Private Sub BtnSalir_Click(sender As Object, e As EventArgs) Handles BtnSalir.Click
        Me.Close()
    End Sub
End Class
