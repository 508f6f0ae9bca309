''' <summary>
''' Lets the user pick one bank from a list and passes the choice on according to the platform
''' number. PreparaEspacios must run first: it stores that number, fills CmbBankReceive through
''' Prod_listados and preselects the given bank; the accept handler then reads it.
''' </summary>
Public Class BankListSelection
    Dim NroPosPlat As Byte = 0

    Friend Sub PreparaEspacios(ByVal idplatform As Byte, ByVal idbanconumber As String, ByVal mendaje As String) 'preparando los espacios
        Me.Text = "Listado de Bancos"
        If Not mendaje = "" Then
            Label9.Text = "Seleccione el Banco"
        End If
        NroPosPlat = idplatform

        Dim prodlis As New Selvitix.Prod_listados
        'Funcion para buscar y llenarle los datos al comboBox_Bank
        prodlis.MerchantServ_list_BanksVzla(CmbBankReceive)
        CmbBankReceive.Enabled = True
        ' Set after the list is filled, so the passed bank shows as the current choice.
        CmbBankReceive.Text = idbanconumber
    End Sub

    Private Sub cmdaccept_Click(sender As Object, e As EventArgs) Handles cmdaccept.Click
        ' With no bank chosen, the form stays open and nothing is recorded.
        If CmbBankReceive.Text = "" Then
            Exit Sub
        End If

        Dim metodos As Selvitix.Merchan_sitef
        Dim metodoinsta As Selvitix.Merchan_instapago
        Dim novas As Selvitix.Merchan_novared
        '/////////////////////////////////////////////////instapago
        If NroPosPlat = 1 Then
            metodoinsta = New Selvitix.Merchan_instapago
            '/////////////////////////////////////////////////novared
        ElseIf NroPosPlat = 3 Then
            novas = New Selvitix.Merchan_novared
            '/////////////////////////////////////////////////sitef
        ElseIf NroPosPlat = 5 Then
            metodos = New Selvitix.Merchan_sitef
            NMerchantParam.Length = 0
            NMerchantParam.Append(CmbBankReceive.Text)
        End If
        Me.Close()
        Me.Dispose()
    End Sub

End Class
