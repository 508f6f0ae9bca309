''' <summary>
''' A small dialog collects a free-text service line (description, quantity, price and tax name) and
''' hands it to the calling sales or quote screen. On load it refills the tax list from
''' DevTaxNameSTR slots 0 to 5, skipping empty ones, keeps any tax text already shown and otherwise
''' falls back to slot 1, and defaults the quantity to 1. Accepting requires a non-blank description
''' and a quantity and price above zero. It then calls Add_EServicio on ventas or Presupuestos
''' according to Tag, with the description upper-cased and unit DevUniMedidaStr(0). With any other
''' Tag nothing is added, but the form still closes and is disposed. Enter moves focus from quantity
''' to price to description.
''' </summary>
Public Class ServicioCtrlS
    Private Sub ServicioCtrlS_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Actual As String = CmbTax.Text
        CmbTax.Items.Clear()
        For I As Integer = 0 To 5
            If DevTaxNameSTR(I) <> "" Then CmbTax.Items.Add(DevTaxNameSTR(I))
        Next
        If Actual = "" Then Actual = DevTaxNameSTR(1)
        CmbTax.Text = Actual
        If TxtCant.Text = "" Then TxtCant.Text = "1"
    End Sub

    ''' <summary>
    ''' Tag says which screen takes the free service line: "v1" is ventas and "p1" Presupuestos.
    ''' The price is entered as the caller shows it; Add_EServicio takes the tax out when prices
    ''' include it.
    ''' </summary>
    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        If Trim(TxtDescribe.Text) = "" Then
            MsgBox("¡Indique la descripción del servicio!", MsgBoxStyle.Exclamation, "Datos incompletos")
            TxtDescribe.Focus()
            Exit Sub
        End If
        If Not IsNumeric(TxtCant.Text) OrElse CDbl(TxtCant.Text) <= 0 Then
            MsgBox("¡Indique una cantidad válida!", MsgBoxStyle.Exclamation, "Datos incompletos")
            TxtCant.Focus()
            Exit Sub
        End If
        If Not IsNumeric(TxtPrecio.Text) OrElse CDbl(TxtPrecio.Text) <= 0 Then
            MsgBox("¡Indique un precio válido!", MsgBoxStyle.Exclamation, "Datos incompletos")
            TxtPrecio.Focus()
            Exit Sub
        End If
        If Me.Tag = "v1" Then
            ventas.Add_EServicio(UCase(TxtDescribe.Text), CDbl(TxtCant.Text), CDbl(TxtPrecio.Text), CmbTax.Text, DevUniMedidaStr(0), "", 0, 0)
        ElseIf Me.Tag = "p1" Then
            Presupuestos.Add_EServicio(UCase(TxtDescribe.Text), CDbl(TxtCant.Text), CDbl(TxtPrecio.Text), CmbTax.Text, DevUniMedidaStr(0), "", 0, 0)
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub TxtCant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCant.KeyPress
        If e.KeyChar = Chr(13) Then TxtPrecio.Focus()
    End Sub

    Private Sub TxtPrecio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPrecio.KeyPress
        If e.KeyChar = Chr(13) Then TxtDescribe.Focus()
    End Sub
End Class
