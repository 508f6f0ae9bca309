Partial Friend Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Perfil de medios de cobro, un dígito por medio (DevuelveParametroCobroyPago). Vacío
    ''' permite todos los medios.
    ''' </summary>
    Friend LosMediosCobros As New System.Text.StringBuilder

    ''' <summary>
    ''' Busca el cliente por su identificación cuando el usuario la cambió.
    ''' </summary>
    Private Sub localizaA1()
        ' Only runs after the identification text was edited; otherwise the current customer data
        ' stays as it is.
        If Not Sieditar Then Exit Sub
        ' Clears the edit flag before the lookup, so later calls do nothing until the text is
        ' edited again.
        Sieditar = False
        ' Passes the trimmed identification with mode 1; spaces typed around the number do not
        ' change the search.
        PagosClienteAqui(Trim(txtrifcaja.Text), 1)
    End Sub

    ''' <summary>
    ''' Emite la factura (0) o la nota de entrega (2) de la venta con los montos de cada medio, como
    ''' PagoNew.FacturarLegal, y cierra la venta por ventas.ListoII.
    ''' </summary>
    Private Sub FacturarLegal(ByVal Nofacturo As Short)
        ' The checks below run in order, and the first one that fails shows its message and leaves
        ' without emitting anything.
        If CDbl(lblfinal.Text) = 0 Then MsgBox("¡No se puede facturar en CERO!", vbExclamation, "Imposible continuar") : Exit Sub
        If SoyFacturadorPOSCaja = 0 Then MsgBox("¡Equipo No autorizado como CAJA - POS según el plan adquirido de Renovación!", vbCritical, "Función no permitida para este Equipos") : Exit Sub
        ' Billing continues only while prohibirfact is True.
        If prohibirfact = False Then MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", vbExclamation, "Revise la Configuración del Programa (Este Equipo)") : Exit Sub
        ' An unlicensed copy whose LdemoX is not 2 still bills, after two warnings.
        If Ltrue = False And LdemoX <> 2 Then
            MsgBox("¡Esta es una Versión DEMOSTRATIVA No Licenciada!", vbExclamation, "Versión Demostrativa")
            ' Blocks the form's thread for 15 seconds between the two warnings.
            System.Threading.Thread.Sleep(15000)
            MsgBox("¡Hey, Esta es una Versión DEMOSTRATIVA No Licenciada!", vbExclamation, "Estamos en Versión de Pruebas")
        End If
        ' Any sale type text other than "Venta de Contado" is treated as credit.
        Dim aCredito As Boolean = lbltipodevenTa.Text <> "Venta de Contado"
        If aCredito And Val(lblidcl.Text) = 0 Then MsgBox("¡Debe existir un cliente con un limite de credito asignado!", vbExclamation, "Clientes") : Exit Sub
        ' For a cash sale, paid plus SobreGiroMax must reach the total. With a total of 100 and
        ' SobreGiroMax of 2, a payment of 98 passes and 97 stops.
        If Not aCredito And CDbl(lblpagado.Text) + SobreGiroMax < CDbl(lblfinal.Text) Then MsgBox("¡El pago es inferior al Total, debe pagar la totalidad antes de continuar!", vbExclamation, "Pago incompleto para procesar") : Exit Sub
        If NoVenderhastaxdias(lblfechabloq.Text) Then Exit Sub
        ' Reloads the setup values, and also confirms the data server is reachable before the
        ' document is written.
        If CargarSetupValues() = False Then MsgBox("¡No se puede conectar al servidor de Datos de MySql Server, verifique el servicio en el Servidor o las conexiones de Red al mismo!", vbExclamation, "Imposible conectar con Base de datos") : Exit Sub
        ' Each method label goes to the slot PagoNew gives its category.
        Dim Montos(14) As Double, Detalles() As String = {"", "", "", "", "", "", "", "", "", "", "", "", "", "", "", ""}
        ' Medios, Ranura and Codigos are parallel by index, so a new method needs an entry in all
        ' three.
        Dim Medios() As Label = {lblcash, lbltdebit, lbltcredit, lblotros, lblespecial, lblcheque, lblutilizado, lblreteniva, lblpmovil, lblinternacional, lblpayprev}
        Dim Ranura() As Integer = {0, 1, 2, 3, 6, 11, 7, 9, 5, 4, 7}
        Dim Codigos() As Integer = {1, 2, 3, 4, 5, 6, 7, 8, 9, 12, 7}
        For i As Integer = 0 To Medios.Length - 1
            ' Only positive amounts count, and blank or negative labels leave their slot at zero.
            If Val(Medios(i).Text) > 0 Then
                ' lblutilizado and lblpayprev share slot 7 and are added together, so 10 and 5
                ' give Montos(7) = 15.
                Montos(Ranura(i)) += CDbl(Medios(i).Text)
                ' Slot 0 (cash) never gets a detail text, and the other slots get the description
                ' of their code.
                If Ranura(i) > 0 Then Detalles(Ranura(i)) = Esther.DevMedioPagoSTR(Codigos(i))
            End If
        Next
        ' The label texts convert implicitly to Double, so each one must hold a number or the
        ' conversion throws.
        Dim bases() As Double = {ventas.lblb1.Text, ventas.lblb2.Text, ventas.lblb3.Text, ventas.lblb4.Text, ventas.lblex.Text, ventas.lblGastosReemb.Text}
        Dim impuestos() As Double = {ventas.lbli1.Text, ventas.lbli2.Text, ventas.lbli3.Text}
        Dim basesT() As Double = {ventas.lblB1T.Text, ventas.lblb2T.Text, ventas.lblb3T.Text, ventas.lblb4T.Text, ventas.lblexT.Text}
        Dim impuestosT() As Double = {ventas.lbli1T.Text, ventas.lbli2T.Text, ventas.lbli3T.Text}
        Dim TasadeCambio As Double = DevMonedaValorcambioDeCobroDBL(ventas.lblmoneda.Text)
        ' If the sale's currency has no exchange rate, the rate of Monex1 is used instead.
        If TasadeCambio = 0 Then TasadeCambio = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        Dim Tfacturando As String = "FCT"
        If Nofacturo = 2 Then
            Tfacturando = "NTE"
            ' A False result leaves before the drawer opens or the sale is closed, so the sale
            ' stays open for another try.
            If StarOrdenEntregaService(ImpOrde.ToString, 0, tipoOrde.ToString, lblpgo.Text, "", ventas.db1, lblsub.Text, lblfinal.Text, ventas.lblTotalTerceros.Text, ventas.lbldpor.Text, ventas.lbldesc.Text, ventas.lblprr.Text, ventas.lblrecarga.Text, aCredito,
                                       txtnombrecaja.Text.ToUpper, txtrifcaja.Text.ToUpper, txtdircaja.Text.ToUpper, txttelcaja.Text.ToUpper, txtemail.Text.ToLower, cmbcontribuye.Text, cmbjuridica.Text, cmbidentifica.Text, lblmonedaNTE.Tag,
                                       lblfechae.Text, lblfechavence.Text, PrepararFormatoTimeFree(Main.lblhora.Text), cmbvende.Text.ToUpper, cmbtramsporte.Text.ToUpper, cmbbulto.Text, Montos, Detalles, CDbl(lblpagado.Text), txtotrosmsg.Text,
                                       Val(ventas.lblpedido.Text), bases, impuestos, basesT, impuestosT, ventas.lblmoneda.Text, TasadeCambio, 0, 0, "", lbladjuntar.Text, "", lblcaligtf.Text, False) = False Then
                MsgBox("¡No se pudo realizar el Documento!", vbExclamation, "Error al procesar") : Exit Sub
            End If
            ' Copies the delivery note number into the general document number used after
            ' emission.
            NFacturaGeneral = NNotadeEntrega
            GavetaOpenIt(1)
        Else
            ' Same flow as the delivery note, but the document is the invoice and it includes the
            ' customer id, import file and piece count.
            If StarInvoiceService(0, False, ImpFact.ToString, 0, tipoFact.ToString, lblpgo.Text, SerieNroUniqueA, ventas.db1, lblsub.Text, lblfinal.Text, ventas.lblTotalTerceros.Text,
                                  ventas.lbldpor.Text, ventas.lbldesc.Text, ventas.lblprr.Text, ventas.lblrecarga.Text, aCredito, txtnombrecaja.Text.ToUpper, txtrifcaja.Text.ToUpper, txtdircaja.Text.ToUpper, txttelcaja.Text.ToUpper,
                                  txtemail.Text.ToLower, Val(lblidcl.Text), "", "", cmbcontribuye.Text, cmbjuridica.Text, cmbidentifica.Text, lblextradatos.Text, lblfechae.Text, lblfechavence.Text,
                                  PrepararFormatoTimeFree(Main.lblhora.Text), cmbvende.Text.ToUpper, cmbtramsporte.Text.ToUpper, cmbbulto.Text, ventas.lblExpedienteIMport.Text, Montos, Detalles, CDbl(lblpagado.Text), txtotrosmsg.Text,
                                  Val(ventas.lblpedido.Text), bases, impuestos, basesT, impuestosT, ventas.lblmoneda.Text, TasadeCambio, 0, 0, "", lbladjuntar.Text, "", "", "", "", "", 0, lblcaligtf.Text, ventas.lblQtyPiezas.Text, False) = False Then
                MsgBox("¡No se pudo realizar la factura!", vbExclamation, "Error al facturar") : Exit Sub
            End If
            GavetaOpenIt(0)
        End If
        Dim idVendedor As Integer = 0, VendeName As String = ""
        ' A seller such as "12-JUAN" gives id 12 and name "JUAN". Without a dash, the id stays 0
        ' and the name stays empty.
        If InStr(cmbvende.Text, "-") > 0 Then
            idVendedor = Val(Split(cmbvende.Text, "-")(0))
            VendeName = Split(cmbvende.Text, "-")(1)
        End If
        Dim elPAGAR As Double = 0
        ' Only a credit sale passes the total as the amount owed, and a cash sale passes 0.
        If aCredito Then elPAGAR = CDbl(lblfinal.Text)
        ' Closes the sale in ventas with the document type chosen above ("FCT" or "NTE").
        ventas.ListoII(Tfacturando, lbltipodevenTa.Text.ToUpper, elPAGAR, lblfechavence.Text, idVendedor, VendeName, lblcaligtf.Text, False)
        ' Closes this form first, then gives focus back to the sale's search box for the next
        ' sale.
        Me.Close()
        ventas.txtsearch.Focus()
    End Sub
End Class
