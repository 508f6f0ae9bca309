''' <summary>
''' Takes the number and expiry of a prepaid card and sends them, with the amount and holder ID set
''' by SetDataEspacios, to a new Merchan_megasoft client created on each click. SetDataEspacios has
''' to run before the form is used, since it fills the amount, blanks the card fields and rebuilds
''' the two card-type options. Paying, querying and changing the PIN all pass DatosCompletos first;
''' only paying writes the reply into the shared NMerchantParam, and the pay button closes the form
''' only when that reply starts with "200".
''' </summary>
Public Class TpayCardsNew
    Dim MontoAPagar As Double = 0

    ''' <summary>
    ''' Prepaid card payment through the card service of Merchan_megasoft: the amount and the
    ''' holder's ID come from the caller, the card number and expiry are typed here. The service's
    ''' reply ("200|..." approved) is left in NMerchantParam for the caller.
    ''' </summary>
    Friend Sub SetDataEspacios(ByVal Nmonto As Double, ByVal Ncedula As String)
        MontoAPagar = Nmonto
        LblMonto.Text = Mone.ToString & " " & My_Formati(Nmonto, DecTot, 1)
        TxtCedula.Text = Ncedula
        TxtTarjeta.Text = ""
        TxtVence.Text = ""
        ' Clearing first keeps repeated calls from piling up options; index 0 is the base-currency
        ' card.
        CmbTipo.Items.Clear()
        CmbTipo.Items.Add("Prepago " & Mone.ToString)
        CmbTipo.Items.Add("Prepago Euros")
        CmbTipo.SelectedIndex = 0
    End Sub

    Private Sub TpayCardsNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolHead.BackColor = MyColorDordaBex
    End Sub

    Private Function DatosCompletos() As Boolean
        If Trim(TxtTarjeta.Text) = "" Or Trim(TxtVence.Text) = "" Then
            MsgBox("¡Indique el número de la tarjeta y su vencimiento!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Return False
        End If
        Return True
    End Function

    Private Sub btnpagar_Click(sender As Object, e As EventArgs) Handles btnpagar.Click
        If Not DatosCompletos() Then Exit Sub
        Dim nmegaClient As New Merchan_megasoft()
        Dim AccRet As String = nmegaClient.PagoCardsM(MontoAPagar, TxtCedula.Text, Trim(TxtTarjeta.Text), Trim(TxtVence.Text), CmbTipo.Text)
        ' The buffer is emptied first, so it holds only this reply, approved or not.
        NMerchantParam.Length = 0
        NMerchantParam.Append(AccRet)
        If Microsoft.VisualBasic.Left(AccRet, 3) <> "200" Then
            ' Mid from position 5 drops the status code and the character after it.
            MsgBox("¡Pago no aprobado!" & vbCrLf & Mid(AccRet, 5), MsgBoxStyle.Exclamation, "Tarjetas Prepago")
            Exit Sub
        End If
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnconsulta_Click(sender As Object, e As EventArgs) Handles btnconsulta.Click
        If Not DatosCompletos() Then Exit Sub
        Dim nmegaClient As New Merchan_megasoft()
        MsgBox(Mid(nmegaClient.ConsultaCardsM(TxtCedula.Text, Trim(TxtTarjeta.Text), Trim(TxtVence.Text)), 5), MsgBoxStyle.Information, "Consulta de Tarjeta")
    End Sub

    Private Sub btnpin_Click(sender As Object, e As EventArgs) Handles btnpin.Click
        If Not DatosCompletos() Then Exit Sub
        Dim nmegaClient As New Merchan_megasoft()
        MsgBox(Mid(nmegaClient.CambioPinCardsM(TxtCedula.Text, Trim(TxtTarjeta.Text), Trim(TxtVence.Text)), 5), MsgBoxStyle.Information, "Cambio de PIN")
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
