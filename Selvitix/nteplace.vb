Public Class nteplace
    Dim Origen As Byte = 0

    ''' <summary>
    ''' Before a delivery note is made: its currency and a note printed on it as "Importante".
    ''' norigen 0 is PagoNew and 1 Clientes; both keep the choice in lblmonedaNTE (Text the
    ''' currency, Tag the note).
    ''' </summary>
    Friend Sub setPrepara(ByVal norigen As Byte, ByVal nidmoneda As Byte)
        Origen = norigen
        CmbMoneda.Items.Clear()
        CmbMoneda.Items.Add(Mone.ToString)
        If Monex1.ToString <> "" Then CmbMoneda.Items.Add(Monex1.ToString)
        If Monex2.ToString <> "" Then CmbMoneda.Items.Add(Monex2.ToString)
        CmbMoneda.Text = DevMonedaSTR(nidmoneda)
        If CmbMoneda.Text = "" Then CmbMoneda.Text = Mone.ToString
        TxtDetalles.Text = ""
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If Origen = 0 Then
            PagoNew.lblmonedaNTE.Text = CmbMoneda.Text
            PagoNew.lblmonedaNTE.Tag = Trim(TxtDetalles.Text)
        Else
            Clientes.lblmonedaNTE.Text = CmbMoneda.Text
            Clientes.lblmonedaNTE.Tag = Trim(TxtDetalles.Text)
        End If
        Me.Close()
        Me.Dispose()
    End Sub
End Class
