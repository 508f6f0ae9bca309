''' <summary>
''' Lets the user view and edit the connection settings of one merchant payment provider, chosen by
''' an integer index. PrepararEspConf must run before the form is used. It stores the index, fills
''' the bank list, loads the stored record through merchanes and splits it into the fields, then
''' relabels and unlocks only the fields that provider uses. Accepting validates the fields by
''' index, joins all seven with "|", hands the record to CierraConfVposN and closes the form.
''' LinkLabel3 starts a provider-specific check for indices 1, 2 and 5.
''' </summary>
Public Class MerchantSettings
    ''' <summary>
    ''' Provider index used by the accept and link handlers. It stays 0 until PrepararEspConf sets
    ''' it, so accepting without that call falls through to the port validation. Because it is
    ''' Int16, assigning an Integer index above 32767 throws an overflow exception.
    ''' </summary>
    Dim dondeestoy As Int16 = 0
    Dim amores As New Prod_listados
    Dim merchanes As New MchSePotocols
    Private Sub VposSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label17.BackColor = MyColorDordaBex
    End Sub
    Friend Sub PrepararEspConf(ByVal iloco As Integer)
        ' The caption shows the provider name that amores returns for the same index that is later
        ' used to load and save the settings.
        Label17.Text = amores.DevMerchanProvidersSTR(iloco)
        dondeestoy = iloco
        LblBankothers.Text = ""
        Label131.Text = "Los parametros requeridos, le fueron asignados al registrarse con su proveedor de servicio Merchant."
        LblKeid.Text = ""
        Lblother1.Text = ""
        Lblother2.Text = ""
        Lblother3.Text = ""
        Lblother4.Text = ""
        Lblother5.Text = "Nro. Teléfono Vinculado"
        LblBankothers.Text = "Banco definido"
        ' Every field is locked first, and each provider branch below unlocks only the fields it
        ' needs. Fields a provider does not use therefore stay read-only but still go into the
        ' saved record.
        TxtkeyID.ReadOnly = True
        Txtpublickeyid.ReadOnly = True
        Txtmid.ReadOnly = True
        TxtRqu.ReadOnly = True
        TxtRqp.ReadOnly = True
        Txtphonenumer.ReadOnly = True
        CmbBankReceive.Enabled = False
        'cargar bancos
        amores.MerchantServ_list_BanksVzla(CmbBankReceive)
        'Obtener datos 
        merchanes.Iniciar_Configuraciones(dondeestoy)
        ' The stored record is read from Ndatamerchant after Iniciar_Configuraciones. When it is
        ' empty, the fields keep whatever text they already had.
        If Ndatamerchant.ToString <> "" Then
            ' Appending seven pipes guarantees that indices 1 to 7 exist even for a short record.
            ' For example, "a|b" becomes "a|b|||||||", so mierd(1) is "b" and the rest are empty.
            ' Element 0 is never read here.
            Dim mierd() As String = Split(Ndatamerchant.ToString & StrDup(7, "|"), "|")
            If UBound(mierd) > 0 Then
                TxtkeyID.Text = mierd(1)
                Txtpublickeyid.Text = mierd(2)
                Txtmid.Text = mierd(3)
                TxtRqu.Text = mierd(4)
                TxtRqp.Text = mierd(5)
                Txtphonenumer.Text = mierd(6)
                CmbBankReceive.Text = mierd(7)
            End If
        End If

        'Core
        ''Instapago
        If iloco = 1 Then
            ' Provider 1 unlocks the key, public key, mid, phone and bank fields. Rqu and Rqp stay
            ' locked.
            LinkLabel3.Text = "Verificar PinPad"
            LblKeid.Text = "Key ID"
            Lblother1.Text = "Public Key ID"
            Lblother2.Text = "IP Wireless Device"
            TxtkeyID.ReadOnly = False
            Txtpublickeyid.ReadOnly = False
            Txtphonenumer.ReadOnly = False
            Txtmid.ReadOnly = False
            CmbBankReceive.Enabled = True
            ''megasoft
        ElseIf iloco = 3 Then
            ' Providers 3 and 4 hide the verification link. The other branches change its text but
            ' do not set Visible, except the fallback, which shows it.
            LinkLabel3.Visible = False
            LblKeid.Text = "URL Base"
            Lblother1.Text = "Token"
            Lblother2.Text = "Mid"
            Lblother3.Text = "Rqu"
            Lblother4.Text = "Rqp"
            TxtkeyID.ReadOnly = False
            Txtpublickeyid.ReadOnly = False
            Txtmid.ReadOnly = False
            TxtRqu.ReadOnly = False
            TxtRqp.ReadOnly = False
            Txtphonenumer.ReadOnly = False
            ''cybersource
        ElseIf iloco = 4 Then
            LinkLabel3.Visible = False
            LblKeid.Text = "Ruta de Gts API"
            Lblother1.Text = "Ruta de Vouchers"
            TxtkeyID.ReadOnly = False
            Txtpublickeyid.ReadOnly = False
            Txtphonenumer.ReadOnly = False
            CmbBankReceive.Enabled = True
        ElseIf iloco = 5 Then
            ' Provider 5 reuses the generic boxes: TxtRqu holds the ID Branch and TxtRqp holds the
            ' CodeStall. The accept handler checks those boxes for this index.
            Label131.Text = "Escriba en el Campo Usuario Sitef el usuario del servicio Movil y en Clave Sitef, la CLAVE del servicio Movil, estos fueron asignados por su proveedor del servicio Merchant."
            LinkLabel3.Text = "Verificar PinPad"
            LblKeid.Text = "Usuario Sitef"
            Lblother1.Text = "Clave Sitef"
            Lblother2.Text = "Parametros"
            Lblother3.Text = "ID Branch"
            Lblother4.Text = "CodeStall"
            Lblother5.Text = "Nro. Teléfono Vinculado"
            TxtkeyID.ReadOnly = False
            Txtpublickeyid.ReadOnly = False
            Txtmid.ReadOnly = True
            TxtRqu.ReadOnly = False
            TxtRqp.ReadOnly = False
            Txtphonenumer.ReadOnly = False
            CmbBankReceive.Enabled = True
        ElseIf iloco = 6 Then 'izettle
            Label131.Text = "Escriba sus credenciales asignadas por la empresa proveedora del servicio Merchant."
            LinkLabel3.Text = "Verificar PinPad"
            ' The key label is built from IDpais, so its wording follows that value.
            LblKeid.Text = IDpais.ToString & " de Afiliación"
            Lblother1.Text = "N/A"
            Lblother2.Text = "N/A"
            Lblother3.Text = "N/A"
            Lblother4.Text = "N/A"
            Lblother5.Text = "Nro. Teléfono Vinculado"
            TxtkeyID.ReadOnly = False
            Txtpublickeyid.ReadOnly = True
            Txtmid.ReadOnly = True
            TxtRqu.ReadOnly = True
            TxtRqp.ReadOnly = True
            Txtphonenumer.ReadOnly = False
            CmbBankReceive.Enabled = True
        ElseIf iloco = 7 Then 'ipos,richkard,
            Label131.Text = "Escriba el usuario y contraseña asignados por la empresa proveedora del servicio Merchant."
            LinkLabel3.Text = "Verificar PinPad"
            LblKeid.Text = "Usuario"
            Lblother1.Text = "Clave"
            Lblother2.Text = ""
            Lblother3.Text = ""
            Lblother4.Text = ""
            Lblother5.Text = "Nro. Teléfono Vinculado"
            TxtkeyID.ReadOnly = False
            Txtpublickeyid.ReadOnly = False
            Txtmid.ReadOnly = True
            TxtRqu.ReadOnly = True
            TxtRqp.ReadOnly = True
            Txtphonenumer.ReadOnly = False
            CmbBankReceive.Enabled = True
        Else
            ' Any index not handled above, including 0 and 2, shows only a port field in TxtkeyID.
            ' The accept handler then requires that value to be numeric.
            LinkLabel3.Visible = True
            LblKeid.Text = "Puerto"
            TxtkeyID.ReadOnly = False
            Txtphonenumer.ReadOnly = False
        End If

    End Sub
    ''' <summary>
    ''' Validation depends on the provider index. The first failing check shows a message and exits,
    ''' so nothing is saved. Index 6 has no checks and always saves.
    ''' </summary>
    Private Sub cmdaccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdaccept.Click
        'validaciones
        If dondeestoy = 1 Then
            If TxtkeyID.Text = "" Then
                MsgBox("¡Key ID Incorrecto!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            End If
            If Txtpublickeyid.Text = "" Then
                MsgBox("¡Públic Key ID Incorrecto!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            End If
        ElseIf dondeestoy = 3 Then
            If TxtkeyID.Text = "" Then
                MsgBox("¡Url Base Incorrecto!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            End If
            If Txtpublickeyid.Text = "" Then
                MsgBox("¡Falta el Token!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            End If
        ElseIf dondeestoy = 4 Then
            If Txtpublickeyid.Text = "" Then
                MsgBox("¡Falta la Ruta del Ejecutable Gts API!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            End If
            If TxtkeyID.Text = "" Then
                MsgBox("¡Key ID Incorrecto!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            End If
        ElseIf dondeestoy = 5 Then
            ' With And, the message appears only when both user and password are empty, so filling
            ' either one passes this check.
            If TxtkeyID.Text = "" And Txtpublickeyid.Text = "" Then
                MsgBox("¡Debe determinar el Usuario, contraseña y otros datos requeridos para acceder al servicio Merchant!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            End If
            If TxtRqu.Text = "" Then
                MsgBox("¡Debe escribir el ID Branch suministrado!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            End If
            If TxtRqp.Text = "" Then
                MsgBox("¡Debe escribir el CodeStall suministrado!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            End If
        ElseIf dondeestoy = 6 Then 'izettle
        ElseIf dondeestoy = 7 Then 'Ipos,RichKard
            If TxtkeyID.Text = "" And Txtpublickeyid.Text = "" Then
                MsgBox("¡Debe determinar el Usuario y Contraseña para acceder al servicio Merchant!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            End If
        Else
            If TxtkeyID.Text = "" Then
                MsgBox("¡Puerto de enlace Incorrecto, debe especificar el Número; 8085 o 8086!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
            Else
                ' Any text that IsNumeric accepts passes here. The port numbers named in the
                ' message are not checked.
                If Not IsNumeric(TxtkeyID.Text) Then
                    MsgBox("¡Puerto de enlace Incorrecto, debe especificar el Número; 8085 o 8086!", MsgBoxStyle.Exclamation, "Datos Necesarios") : Exit Sub
                End If
            End If
        End If
        ' The record always has seven segments in a fixed order, locked fields included. A "|"
        ' typed inside a field adds a segment and shifts every later field when the record is
        ' split again.
        Dim Xdatavpos As String = TxtkeyID.Text & "|" & Txtpublickeyid.Text & "|" & _
        Txtmid.Text & "|" & TxtRqu.Text & "|" & TxtRqp.Text & "|" & Txtphonenumer.Text & "|" & CmbBankReceive.Text

        ' The record is saved under the current index, and the form is then closed and disposed,
        ' so it cannot be reused afterwards.
        merchanes.CierraConfVposN(dondeestoy, Xdatavpos)
        Me.Close()
        MyBase.Dispose()
    End Sub
    Private Sub LinkLabel3_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        ' Index 2 runs the Merchan_megasoft configuration, and indices 1 and 5 test the pinpad
        ' through their own provider classes. Any other index does nothing when the link is
        ' clicked.
        If dondeestoy = 2 Then
            Dim merge As New Merchan_megasoft
            merge.Configurar_Vpos_Miscelaneos()
        ElseIf dondeestoy = 1 Then
            Dim merge As New Merchan_instapago
            ' ProbarPinpad returns a Boolean, and only the message shown depends on it. No field
            ' or saved setting changes.
            If merge.ProbarPinpad = True Then
                MsgBox("¡Conexión exitosa con el PinPad!", MsgBoxStyle.Information, "Exito al verificar")
            Else
                MsgBox("¡PinPad Desconectado!", MsgBoxStyle.Exclamation, "Imposible verificar")
            End If
        ElseIf dondeestoy = 5 Then
            Dim merge As New Merchan_sitef
            If merge.ProbarPinpad = True Then
                MsgBox("¡Conexión exitosa con el PinPad!", MsgBoxStyle.Information, "Exito al verificar")
            Else
                MsgBox("¡PinPad Desconectado!", MsgBoxStyle.Exclamation, "Imposible verificar")
            End If
        End If
    End Sub
End Class
