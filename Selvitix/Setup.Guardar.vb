' Saves the company setup form to the database. The save button's handler runs a chain of checks
' that each show a message and exit on failure, normalises numeric fields, applies
' country-specific tax and invoicing rules, and, for a fiscal printer protocol, reopens local
' configuration and configures the printer. It then writes the form's settings into the fijos row
' with hdecov=10 in one concatenated UPDATE. On success it saves local configuration, records an
' audit entry, resets company state and closes the form. TextoSql prepares every free-text value
' placed inside quotes in that statement.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Web
Partial Public Class Setup
    Inherits Form

    Private Sub Tlsave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlsave.Click
        ' Created only after all checks pass, and used solely to encrypt the RIF stored in
        ' hregistro.
        Dim Envios As Correo
        ' When Ltrue is False the licence is checked against the RIF; saving is blocked only if
        ' that check fails and LdemoX is 0, so any other LdemoX value lets the save continue
        ' unlicensed.
        If Ltrue = False Then                'Si no esta debidamente concluida la instalación de la empresa, no lo dejo ingresar
            Dim C As New ParamOnlyDordaBex
            If C.YesIniciarParamDataD3All(TxtRifEmpresa.Text, True) = False Then
                If LdemoX = 0 Then
                    TxtNameenpresa.Text = "Demo Sistemas DordaBex"
                    MsgBox("¡El Licenciamiento No está activado para esta Empresa!", MsgBoxStyle.Exclamation, "Datos de Empresa no registrados")
                    Exit Sub
                End If
            End If
        End If
        If cmbcountry.Text = "" Then
            MsgBox("¡Debe escoger el nombre de Pais!", MsgBoxStyle.Exclamation, "Nombre del Pais")
            TabMain.SelectTab(6)
            Exit Sub
        End If
        ' An enabled butsavec means correlative edits are still pending, so the whole save waits
        ' until they are committed.
        If butsavec.Enabled = True Then
            MsgBox("¡No puede salir hasta que termine con los correlativos!", MsgBoxStyle.Exclamation, "Funcion no permitida")
            Exit Sub
        End If
        If cmbuseriva.Text = "" Then
            MsgBox("¡Falta seleccionar el tipo de contribuyente!", MsgBoxStyle.Exclamation, "Error en campo")
            Exit Sub
        End If
        ' Each non-numeric entry is replaced with 0 so the later CDbl and Val calls in the UPDATE
        ' cannot throw; for example an empty txtiva1 becomes "0" and is stored as 0.
        If IsNumeric(txtmireten.Text) = False Then
            txtmireten.Text = 0
        End If
        If IsNumeric(txtiva1.Text) = False Then
            txtiva1.Text = 0
        End If
        If IsNumeric(txtiva2.Text) = False Then
            txtiva2.Text = 0
        End If
        If IsNumeric(txtiva3.Text) = False Then
            txtiva3.Text = 0
        End If
        If IsNumeric(txtmax1.Text) = False Then
            txtmax1.Text = 0
        End If
        If IsNumeric(txtmax2.Text) = False Then
            txtmax2.Text = 0
        End If
        If IsNumeric(nmaxdocs.Value) = False Then nmaxdocs.Value = 0
        If IsNumeric(txtpromo2.Text) = False Then
            txtpromo2.Text = 0
        End If
        If IsNumeric(txtdescuento.Value) = False Then
            txtdescuento.Value = 0
        End If
        If IsNumeric(TxtCodeUniqEmpresa.Text) = False Then
            TxtCodeUniqEmpresa.Text = 0
        End If
        ' With the other-price option checked, at least one of the two additional currency labels
        ' must hold text.
        If chkSiPvpOtra.CheckState = CheckState.Checked Then
            If lblmonedaa.Text = "" And lblmonedab.Text = "" Then
                MsgBox("Debe especificar alguna Moneda adicional", MsgBoxStyle.Exclamation, "Inconsistencia en Valores de Moneda")
                Exit Sub
            End If
        End If
        ' The ticket-server option survives only when the label reads "En Linea" and ConServerDat
        ' connects; otherwise it is silently unchecked, except when the connection fails, where
        ' the label is set offline, the relevant tabs are shown and the save stops with the box
        ' still checked.
        If Chkdesglosa.CheckState = CheckState.Checked And LbldataserverTicket.Text = "En Linea" Then
            If ConServerDat() = False Then
                MsgBox("Imposible conectar Datos en Servidor de Tickets de Balanzas", MsgBoxStyle.Exclamation, "Enlace no establecido con Servidor")
                LbldataserverTicket.Text = "Sin Conexión"
                TabMain.SelectTab(1)
                TabLocal.SelectTab(2)
                TabControl4.SelectTab(2)
                Exit Sub
            End If
        Else
            Chkdesglosa.CheckState = CheckState.Unchecked
        End If
        ' Both scale readers start recognising codes by a leading digit count; equal values, say 2
        ' and 2, would make a scanned code ambiguous, so the save is refused.
        If Chkdesglosa.CheckState = CheckState.Checked And Chkpesoint.CheckState = CheckState.Checked Then
            If ChkLecturaCPeso.CheckState = CheckState.Checked And ChkLecturaBPesoDesglose.CheckState = CheckState.Checked Then
                If NuAutodesgloseB.Value = NuAutoBalanzaC.Value Then
                    MsgBox("¡Existe el mismo valor de digitos de inicio en Balanza peso y Tickets desglosados!", MsgBoxStyle.Exclamation, "Error por conflicto en lectura de código")
                    Exit Sub
                End If
            End If
        End If
        ' For country id 170, the "Factura Digital" protocol requires both a remote invoicing type
        ' and a remote printer.
        If Val(lblidcountry.Text) = 170 Then
            If Microsoft.VisualBasic.Strings.Left(cmfacturaaqui.Text, 15) = "Factura Digital" Then
                If cmbremotafact.Text = "" Or txtImpresoraRemota.Text = "" Then
                    MsgBox("¡Si Utiliza el protocolo de facturación Digital debe especificar un tipo de facturación Remota!", MsgBoxStyle.Exclamation, "Falta Definir Documento Alternativo")
                    Exit Sub
                End If
            End If
        Else
            ' For country id 862 the three tax rates are overwritten with 16, 8 and 31 whatever
            ' was typed, and the digital invoice protocol turns off control-number enforcement and
            ' sets invoice copies to 0.
            If Val(lblidcountry.Text) = 862 Then
                If txtiva1.Text <> 16 Then txtiva1.Text = 16 'Fijando la forma de impuesto por NORMA
                If txtiva2.Text <> 8 Then txtiva2.Text = 8 'Fijando la forma de impuesto por NORMA
                If txtiva3.Text <> 31 Then txtiva3.Text = 31 'Fijando la forma de impuesto por NORMA

                If Microsoft.VisualBasic.Strings.Left(cmfacturaaqui.Text, 15) = "Factura Digital" Then
                    chkexigectrl.CheckState = CheckState.Unchecked
                    nucopiafact.Value = 0
                End If
            End If
        End If

        ' Any state other than Unchecked, including Indeterminate, counts as enabled and requires
        ' a reader model.
        If ChkCaptahuella.CheckState <> CheckState.Unchecked Then
            If CmbLectorHuellas.Text = "" Or CmbLectorHuellas.Text = "No Definido" Then
                MsgBox("¡Si utiliza Lector de huella debe seleleccionar el modelo del mismo!", MsgBoxStyle.Exclamation, "Lector de huella no seleccionado")
                Exit Sub
            Else
                MsgBox("¡El sistema de captura de huella está habilitado para todos los modulos a exepcíón del módulo de configuración!", MsgBoxStyle.Exclamation, "Sistema de captura de huella activado")
            End If
        End If
        ''*************Inclusion de la Factura Digital herramienta de Seniat mediante un ECF de protocolo estandar
        If Val(lblidcountry.Text) = 862 Then
            ' A True result from ControloHibridFCTError aborts the save.
            If ControloHibridFCTError() = True Then Exit Sub
        End If
        '******************Si el protocolo es impresora fiscal
        If Microsoft.VisualBasic.Strings.Left(cmfacturaaqui.Text, 16) = "Impresora Fiscal" Then
            ' Local configuration is closed and reopened before the printer is contacted.
            Conf_Local_Close()
            Conf_Local_OPEN()
            Dim Fiscal As New Fiscales
            ' KeepPortFPOpen is forced to 0 only while the other fiscal devices' ports are closed,
            ' then restored to its earlier value.
            Dim Keep = KeepPortFPOpen
            KeepPortFPOpen = 0
            Fiscal.Set_CerrarPuertos(Me.cmfacturaaqui.Text) 'Cerro los demas dispositivos fiscales
            KeepPortFPOpen = Keep
            ' PFpuerto is a shared StringBuilder, so it is cleared before the port is appended;
            ' otherwise the new port would be added to the old text that Set_IniciaPF reads.
            PFpuerto.Length = 0
            PFpuerto.Append(Me.Txtpuertoprinter.Text)   'Así paso Stringbuilder a través de una funcion 
            Fiscal.Set_IniciaPF(cmfacturaaqui.Text)
            ' Mode 0 reads the machine serial into SerialMaquinaN; a blank or whitespace serial is
            ' treated as no printer on that port.
            Fiscal.Get_FuncionesPF(cmfacturaaqui.Text, 0) 'Veriffico serial de la Maquina Fiscal
            If Trim(SerialMaquinaN.ToString).Length < 1 Then
                PFNerror = True
            Else
                PFNerror = False
            End If

            'Debo verificar si existe una comunicacion con la impresora fiscal en el puerto seleccionado

            If PFNerror = False Then
                MsgBox("La impresora Fiscal fue configurada Satisfactoriamente " & vbCrLf & cmfacturaaqui.Text & ", Serial: " & SerialMaquinaN.ToString, MsgBoxStyle.Information, "Impresora Fiscal")
                Pfiscal = True
                ' The invoice message is sent to the printer only when its text differs from the
                ' value held in its Tag.
                If TxtmensajeFacturayNotas.Tag <> TxtmensajeFacturayNotas.Text Then
                    Fiscal.SET_AsignarMensaje(Me.cmfacturaaqui.Text, TxtmensajeFacturayNotas.Text)
                End If
                Fiscal.Set_Configurar(Me.cmfacturaaqui.Text)
            Else
                Pfiscal = False
                MsgBox("No Existe ninguna Impresora fiscal Instalada o por lo menos no esta configurada en el puerto " & Txtpuertoprinter.Text & vbCrLf &
                       "Verifique la Instalación de la misma o prueba cambiando el Numero de puerto en la pestaña disposivos", MsgBoxStyle.Critical, "Impresora Fiscal")
                Exit Sub
            End If
        Else
            ' Any other protocol leaves Pfiscal False.
            Pfiscal = False
        End If
        Envios = New Correo

        ' Ten CheckState values (0, 1 or 2) are joined in this exact order, with 7, 6 and 5
        ' reversed; for example only chksend1 and chksend5 checked gives "1000001000". The first
        ' ten characters go to hmil, so the order here must match the code that reads hmil.
        lbldatosenviasend.Text = chksend1.CheckState & chksend2.CheckState & chksend3.CheckState & chksend4.CheckState & chksend7.CheckState & chksend6.CheckState & chksend5.CheckState & chksend8.CheckState & chksend9.CheckState & chksend10.CheckState
        ' Text goes through TextoSql and amounts through PrepararMontosDBLparaDB or Val. The RIF
        ' is uppercased, stripped of quotes, encrypted and stored behind a leading '%'. Checkbox
        ' states are stored as their integer values, hivareten gets its comma replaced by a dot,
        ' hfmone2 and hfmone3 are cleared, and hisdone is reset to 0. CrearVarios' result decides
        ' success.
        If CrearVarios("UPDATE fijos SET hempresaf='" & TextoSql(UCase(TxtNameenpresa.Text)) & "',hregistro='%" & Envios.EncriptarCadena(Replace(TxtRifEmpresa.Text.ToUpper, "'", "")) & "',hdireccion='" & TextoSql(txtdireccione.Text) & "',htelefono='" & TextoSql(txttelefonoe.Text) & "',hotros='" & TextoSql(txtotrose.Text) & "',hmensaje1='" & TextoSql(TxtmensajeFacturayNotas.Text) & "',hmensaje2='" &
                                  TextoSql(TxtMensajepresup.Text) & "',hamensaje3='" & TextoSql(TxtmensajeGuiaDesp.Text) & "',hmenfiscal1='" & TextoSql(TxtMensajeInAlldocsFiscales.Text) & "',hmenfiscal2='" & TextoSql(TxtMensajeINAlldocs.Text) & "',hvende='" & chkexigevende.CheckState & "',himprire='" & chkimprimealfinal.CheckState & "',hvacio1='" & chkempty1.CheckState & "',hvacio2='" & chkfijarprecioporcaja.CheckState & "',hmasdesc='" & TextoSql(txtdescuento.Text) & "',himageruta='" & TextoSql(CStr(pboxlogo.Tag)) & "',htipocontribuye=" & Val(lblidcontribuye.Text) & ",hiva1=" & PrepararMontosDBLparaDB(CDbl(txtiva1.Text)) & ",hiva2=" & PrepararMontosDBLparaDB(CDbl(txtiva2.Text)) & ",hiva3=" & PrepararMontosDBLparaDB(CDbl(txtiva3.Text)) &
                                  ",hiva4=" & PrepararMontosDBLparaDB(TxtUnidadTributaria.Text) & ",hfmone1='" & TextoSql(cmbmoneda.Text) & "',hfmone2='',hfmone3='',hvmone2=" & PrepararMontosDBLparaDB(CDbl(txtmax1.Text)) & ",hvmone3=" & PrepararMontosDBLparaDB(CDbl(txtmax2.Text)) & ",hndecr=" & chktiendavirtual.CheckState & ",hndect='" & TextoSql(Nutotales.Text) &
                                  "',hcolormain=" & Val(lblcolorbanners.Text) & ",hmil='" & Microsoft.VisualBasic.Strings.Left(lbldatosenviasend.Text, 10) & "',hinv1='" & chkpreciossiniva.CheckState & "',hinv2=" & chkrefeshow.CheckState & ",hinv3=" & chkmarcashow.CheckState & ",hinv4=" & chkimpuesto.CheckState & ",hinv5=" & chkduplicatecode.CheckState & ",hinv6=" & chkservicios.CheckState & ",hinv7=" & Val(nblimitar.Value) & ",hinv8=" & DevLimitCreditINT(CmbCreditLimit.Text) & ",hinv9=" & chkmenos.CheckState & ",hinv10=" & chkpvp2.CheckState & ",hinv11=" & chkexigecliente.CheckState & ",hinv12=" & chkexigirseriales.CheckState &
                                  ",hinv13=" & chkventasbajocosto.CheckState & ",hinv14=" & DevAfiliatedySucursalesINT(CmbSucursales.Text) & ",hinv15=" & chkenddays.CheckState & ",hinv16=" & chkcupones.CheckState & ",hinv17=" & Val(nsobregiro1.Value) & ",hinv18=" & chkconsigna.CheckState & ",hinv19=" & chkSiPvpOtra.CheckState & ",hinv20=" & chkbpaid.CheckState & ",hinv21=" & chkaplicarbloqueocompras.CheckState & ",hinv22=" & chkclavecompras.CheckState &
                                  ",hinv23=" & chklotesinsecuencia.CheckState & ",hinv24=" & chkkeyfctcredit.CheckState & ",hinv25=" & chktasacambioprod.CheckState & ",hinv26=" & DevPromoMonedalINT(cmbmonedal.Text) & ",hinv27=" & Val(txtpromo2.Text) & ",hinv28=" & ChkMultiDctos.CheckState & ",hinv29=" & ChkMenuTactil.CheckState & ",hinv30=" & ChKCuentasenDivisas.CheckState & ",hinv31=" & chkApartadosDivisas.CheckState & ",hinv32=" & chkexigirpiezasinproducts.CheckState & ",hinv33=" & chkAduanas.CheckState & ",hinv34=" & DevAfiliatedySucursalesINT(cmbfiliales.Text) &
                                  ",hinv35=" & ChkCaptahuella.CheckState & ",hinter=" & chkenviar.CheckState & ",hinter2='" & chkenviainicio.CheckState & "',hinter3='" & chkenviafinal.CheckState & "',hse1=" & DevContrasenaDevItemINT(cmbcontrasenaitems.Text) & ",hse2='" & chkdescuentos.CheckState & "',hse3=" & chkExigeVendeItems.CheckState & ",hse4='" & chkpediracc.CheckState & "',hse5='" & chkparkingctrl.CheckState &
                                  "',hse6='" & chklockventped.CheckState & "',hse7=" & ChkSmsCheck.CheckState & ",hse8=" & chknte.CheckState & ",hse9='" & Val(nmaxdocs.Value) & "',hse10=" & chklicores.CheckState & ",hback1=" & chkCambioVuelto.CheckState & ",hback2=" & Val(lblidcountry.Text) & ",hback3=" & chkExigeRefPaysAll.CheckState & ",hback4=" & Val(TxtCodeUniqEmpresa.Text) & ",hsilotes=" & chkvpos.CheckState & ",hcomipor=0,hmodifica='" & Today.Date & "',husuer='" & TextoSql(UsuarioEnMemoriaTemporal) & "',hcountry='" & TextoSql(TxtApKey.Text) & "',hmonsim='" & TextoSql(TxtGarantia.Text) & "',hivareten='" & Replace(CDbl(txtmireten.Text), ",", ".") & "',hisdone=0 where hdecov=10;", 0) Then
            MsgBox("¡Los cambios se han realizado satisfactoriamente!" & vbCrLf &
                    "Debe cerrar y Abrir nuevamente el programa, para aplicar la configuración", MsgBoxStyle.Information, "Configuración Realizada")
            ' Only reached after the UPDATE succeeds.
            Conf_Local_Close() 'Cierro datos para access y Mysql si se hubiese modificado ip y user name
            Conf_Opt_local_Save() 'Guardo los datos en access y si hubiese algun dato cambiado de MySql son cambiados aqui
            ' Audit and company reset follow the local save so they run with the stored
            ' configuration.
            AuditoriadeCambiosMakes("Configuración|Cambiada|Modificados los parametros de configuración")
            ReinicioEmpresa()
            ' LdemoX 1 and 2 each show a licence-mode notice; 0 shows none.
            If LdemoX = 1 Then
                MsgBox("¡Licencia en Modo DEMOSTRATIVO por 30 días!", MsgBoxStyle.Exclamation, "Licencia en Modo DEMOSTRATIVO")
            ElseIf LdemoX = 2 Then
                MsgBox("¡Licencia en Modo Emprendedor!", MsgBoxStyle.Exclamation, "Licencia en Modo Emprendedor")
            End If
            ' Close followed by Dispose means the form cannot be reused after a successful save.
            Me.Close() 'Cierro la ventana y libero la memoria de la misma
            Me.Dispose()
        Else
            ' On failure the form stays open and nothing is saved locally, though any fiscal
            ' printer settings sent above have already been applied.
            MsgBox("¡No se han ejecutado los cambios porque existen errores de datos!", MsgBoxStyle.Exclamation, "Configuración Fallida")
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string for Nothing, removes single quotes outright rather than escaping
    ''' them, so "O'Neil" becomes "ONeil", then lets MySqlHelper.EscapeString escape remaining
    ''' special characters such as backslashes for use inside a quoted literal.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As String) As String
        Dim sinComillas As String = Replace(If(valor, String.Empty), "'", "")
        Return MySqlHelper.EscapeString(If(sinComillas, String.Empty))
    End Function
End Class
