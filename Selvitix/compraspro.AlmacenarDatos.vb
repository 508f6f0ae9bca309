Imports MySql.Data.MySqlClient

Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

#Region "PROCESO PARA GRABAR COMPRAS EN SI, EN TODAS SUS FACETAS"
    ''' <summary>
    ''' Saves the purchase header in lista_compras and returns True only when CrearVarios reports
    ''' that the INSERT or UPDATE succeeded. A positive nudatosId updates that row, while zero or
    ''' less creates a new one. When the credit check below leaves through Exit Function, the
    ''' Boolean default, False, is returned and nothing is written. There is no Try here, so
    ''' non-numeric text in any box or label that is converted throws to the caller.
    ''' </summary>
    Public Function AlmacenarDatosCompra(ByVal nudatosId As Integer, ByVal nstatus As Boolean) As Boolean
        Dim estaSiendoCreada As Boolean = True
        If nudatosId > 0 Then estaSiendoCreada = False
        'Almacenar los datos generales de la compra de Viveres            
        Dim siHayCambios As Boolean = False
        ' The status text starts as purchase status 0 and becomes order status 1 when nstatus is
        ' True. Both statements turn it back into a number for Buy_status through
        ' DevSatusCompraINT.
        Dim statusObservacion As String = DevSatusCompraSTR(0)
        If nstatus = True Then statusObservacion = DevStatusPedidoSTR(1)

        Dim strQRY As String
        ' Val reads the leading number and gives 0 when there is none, so "12 abc" stores 12 in
        ' buy_calcul and an empty box stores 0.
        Dim pedidosVinculados As Integer = Val(txtnrordene.Text)

        ' An id of 0 never reaches the conversion below. Only ids above 0 can trigger it.
        Dim laMonedaId As Byte = DevMonedaID(cmbtipomenda.Text)
        Dim totalQuedaEnDivisas As Double
        Dim suTotalEnDivisas As Double
        ' Condition 1 is credit, as the message says. A credit purchase needs a supplier id, and
        ' Val gives 0 for an empty or non-numeric box.
        If LoDevConditionINT(cmbcondicion.Text) = 1 Then
            If Val(txtidprov.Text) = 0 Then
                MsgBox("¡Debe seleccionar un proveedor para agregar una compra a credito!", vbExclamation, "Compras")
                Exit Function
            End If
        End If
        'Calculos para pagos de facturas de compras

        totalQuedaEnDivisas = lbltotalfinal.Text
        ' Both totals start from the same label. totalQuedaEnDivisas goes unchanged to Buy_total,
        ' while suTotalEnDivisas may be divided by the rate below and goes to
        ' buy_otrsaldoajustado.
        suTotalEnDivisas = lbltotalfinal.Text
        ' The numeric check must run before the zero check on the next line, because comparing
        ' non-numeric text with 0 would throw. Either case resets the box to the collection rate
        ' of the currency picked by CuentasEnDivisasShort, and that text is what buy_tasacambio
        ' receives.
        If Not IsNumeric(txttasacambio.Text) Then txttasacambio.Text = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(CuentasEnDivisasShort))
        If txttasacambio.Text = 0 Then txttasacambio.Text = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(CuentasEnDivisasShort))
        ' Conversion needs both an id above 0 and the combo text equal to Mone.ToString. For
        ' example, a total of 1000 at rate 40 gives 25, formatted with DecTot decimals. In every
        ' other case both totals stay equal.
        If laMonedaId > 0 Then '** EN DIVISAS USD/COD
            If cmbtipomenda.Text = Mone.ToString Then
                suTotalEnDivisas = My_Formati(suTotalEnDivisas / txttasacambio.Text, DecTot, 0)
            End If
        End If

        'preparar una cadena para grabar las facturas pagadas
        Dim myFacturasPagadas As String 'En GarbenorV3 se usará otra cadena, esta solo se usa para el pago en el momento
        ' The flag is 1 only for the exact text "Recepción previa", which gives
        ' "1|0|0|0|0|0|0|0|0|0". This ten-field string goes to buy_enterprise on both paths.
        Dim siaplicanLasFacuras As Short = 0
        If cmbprotocolo.Text = "Recepción previa" Then siaplicanLasFacuras = 1
        myFacturasPagadas = CStr(siaplicanLasFacuras) & "|0|0|0|0|0|0|0|0|0"
        ' On creation the id is replaced by a new number from AumentarNumbers before the INSERT,
        ' so buy_codigo, lblcompran and GuardaCompraDatos all share it. It still reaches
        ' lblcompran if the INSERT fails.
        If estaSiendoCreada = True Then
            '*****************************************************************************************
            'SI ES UN REGISTRO NUEVO
            nudatosId = AumentarNumbers("f"c)
            ' The column list and VALUES list must match in order and count. After
            ' buy_otrsaldoajustado, nine zeros fill buypagoscode through buyiva3, and Buy_desc5 to
            ' buy_desc9 start at 0. This string is built even when scope 1 replaces it on the next
            ' line, so every CDbl here must also succeed for import purchases.
            Dim SQL As String = "INSERT INTO lista_compras(buy_codigo,buy_fecha,buy_fechaa,buy_numerof,buy_ncontrol,buy_idprov,buy_provnombre,buy_provrif,buy_fechavence,Buy_moneda,Buy_desc1,Buy_desc2,Buy_desc3,Buy_desc4,Buy_desc5,buy_desc6,buy_desc7,buy_desc8,buy_desc9,buy_basea1,Buy_flete1,Buy_flete2,Buy_flete3,Buy_flete4,Buy_flete5,Buy_flete6,Buy_flete7,Buy_flete8,Buy_status,Buy_cif,Buy_tot1,Buy_baseimport,Buy_baseivaimport,buy_enterprise,buy_define,Buy_conforma,buy_calcul,Buy_total,buy_usuario,buy_equipo,buy_pagado,buy_doc,buy_ambito,buy_tipo,buy_numeroafec,buy_numerovinculo,Buy_indirects,buy_tasacambio,buy_otrsaldoajustado,buypagoscode,buyb1,buyb2,buyb3,buyb4,buybex,buyiva1,buyiva2,buyiva3) VALUES('" & nudatosId & "','" & FechaFormatedYMD(txtdateemite.Text) & "','" & FechaFormatedYMD(txtdateaplica.Text) & "','" & LimpiarINjection(txtnumfac.Text) & "','" & LimpiarINjection(txtcontrol.Text) & "'," & Val(txtidprov.Text) & ",'" & LimpiarINjection(txtprov.Text.ToUpper) & "','" & LimpiarINjection(txtrifprov.Text) & "','" & FechaFormatedYMD(txtdatevence.Text) & "'," & DevMonedaID(cmbtipomenda.Text) & "," & PrepararMontosDBLparaDB(CDbl(txtdesc1.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdesc2.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdesc3.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtrec.Text)) & ",0,0,0,0,0," & PrepararMontosDBLparaDB(CDbl(txtprobase.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtflt.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtotr.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtfl1.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtfl2.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtfletei.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtnaci.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtajusti.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtotri.Text)) & "," & DevSatusCompraINT(statusObservacion) & ",0,0," & PrepararMontosDBLparaDB(CDbl(Txtigtf.Text)) & ",0,'" & myFacturasPagadas & "'," & DevMonedaID(cmbDefinitionDeuda.Text) & ",0," & pedidosVinculados & "," & PrepararMontosDBLparaDB(totalQuedaEnDivisas) & ",'" & UsuarioEnMemoriaTemporal & "','" & YoSoy & "'," & PrepararMontosDBLparaDB(0) & "," & TipoDocCompraGastosINT(cmbtipodoc.Text) & "," & LoDevAmbitoINT(cmbambito.Text) & "," & LoDevConditionINT(cmbcondicion.Text) & ",'" & LimpiarINjection(txtna.Text) & "','" & LimpiarINjection(txtnvinculotne.Text) & "'," & PrepararMontosDBLparaDB(CDbl(txtindirec.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txttasacambio.Text)) & "," & PrepararMontosDBLparaDB(suTotalEnDivisas) & ",0,0,0,0,0,0,0,0,0);"
            ' Scope 1 adds buyplanilla and buyexpediente and fills the freight columns, Buy_cif
            ' and Buy_tot1 from the import boxes. It ends with eight zeros because buypagoscode's
            ' 0 comes before the two text values.
            If LoDevAmbitoINT(cmbambito.Text) = 1 Then SQL = "INSERT INTO lista_compras(buy_codigo,buy_fecha,buy_fechaa,buy_numerof,buy_ncontrol,buy_idprov,buy_provnombre,buy_provrif,buy_fechavence,Buy_moneda,Buy_desc1,Buy_desc2,Buy_desc3,Buy_desc4,Buy_desc5,buy_desc6,buy_desc7,buy_desc8,buy_desc9,buy_basea1,Buy_flete1,Buy_flete2,Buy_flete3,Buy_flete4,Buy_flete5,Buy_flete6,Buy_flete7,Buy_flete8,Buy_status,Buy_cif,Buy_tot1,Buy_baseimport,Buy_baseivaimport,buy_enterprise,buy_define,Buy_conforma,buy_calcul,Buy_total,buy_usuario,buy_equipo,buy_pagado,buy_doc,buy_ambito,buy_tipo,buy_numeroafec,buy_numerovinculo,Buy_indirects,buy_tasacambio,buy_otrsaldoajustado,buypagoscode,buyplanilla,buyexpediente,buyb1,buyb2,buyb3,buyb4,buybex,buyiva1,buyiva2,buyiva3) VALUES('" & nudatosId & "','" & FechaFormatedYMD(txtdateemite.Text) & "','" & FechaFormatedYMD(txtdateaplica.Text) & "','" & LimpiarINjection(txtnumfac.Text) & "','" & LimpiarINjection(txtcontrol.Text) & "'," & Val(txtidprov.Text) & ",'" & LimpiarINjection(txtprov.Text.ToUpper) & "','" & LimpiarINjection(txtrifprov.Text) & "','" & FechaFormatedYMD(txtdatevence.Text) & "'," & DevMonedaID(cmbtipomenda.Text) & "," & PrepararMontosDBLparaDB(CDbl(txtdesc1.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdesc2.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtdesc3.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtrec.Text)) & ",0,0,0,0,0," & PrepararMontosDBLparaDB(CDbl(txtfobi.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtfletei.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtseguroi.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtajusti.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtotri.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtderi.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtnaci.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtajus2i.Text)) & "," & PrepararMontosDBLparaDB(CDbl(TextBox4.Text)) & "," & DevSatusCompraINT(statusObservacion) & "," & PrepararMontosDBLparaDB(CDbl(txtotr1.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txtotr2.Text)) & "," & PrepararMontosDBLparaDB(CDbl(Txtigtf.Text)) & ",0,'" & myFacturasPagadas & "'," & DevMonedaID(cmbDefinitionDeuda.Text) & ",0," & pedidosVinculados & "," & PrepararMontosDBLparaDB(totalQuedaEnDivisas) & ",'" & UsuarioEnMemoriaTemporal & "','" & YoSoy & "'," & PrepararMontosDBLparaDB(0) & "," & TipoDocCompraGastosINT(cmbtipodoc.Text) & "," & LoDevAmbitoINT(cmbambito.Text) & "," & LoDevConditionINT(cmbcondicion.Text) & ",'" & LimpiarINjection(txtna.Text) & "','" & LimpiarINjection(txtnvinculotne.Text) & "'," & PrepararMontosDBLparaDB(CDbl(txtindirec.Text)) & "," & PrepararMontosDBLparaDB(CDbl(txttasacambio.Text)) & "," & PrepararMontosDBLparaDB(suTotalEnDivisas) & ",0,'" & LimpiarINjection(txtPLanillaImport.Text) & "','" & LimpiarINjection(txtExpediente.Text) & "',0,0,0,0,0,0,0,0);"
            ' A False result leaves siHayCambios False, which skips GuardaCompraDatos and makes
            ' the function return False.
            If CrearVarios(SQL, 0) Then siHayCambios = True
        Else
            '*****************************************************************************************
            'SI ES UNA MODIFICACION
            Dim vorigen12 As Double = lblex.Text
            ' Only an update writes the label amounts to buyb1 to buyb4, buybex and buyiva1 to
            ' buyiva3. A new row gets zeros in those columns.
            Dim valorOrigen1 As Double = lbl1.Text
            Dim valorOrigen2 As Double = lbl2.Text
            Dim valorOrigen3 As Double = lbl3.Text
            Dim valorOrigen4 As Double = lbl4.Text
            Dim valorIMC1 As Double = lbli1.Text
            Dim valorIMC2 As Double = lbli2.Text
            Dim valorIMC3 As Double = lbli3.Text
            '***********
            strQRY = "UPDATE lista_compras SET buy_fecha='" & FechaFormatedYMD(txtdateemite.Text) & "',buy_fechaa='" & FechaFormatedYMD(txtdateaplica.Text) & "',buy_numerof='" & LimpiarINjection(txtnumfac.Text) & "',buy_ncontrol='" & LimpiarINjection(txtcontrol.Text) & "',buy_idprov=" & Val(txtidprov.Text) & ",buy_conforma=" & DevSatusAplicationINT(lblestaaplicada.Text) & ",buy_provnombre='" & LimpiarINjection(Strings.Left(txtprov.Text.ToUpper, 140)) & "',buy_provrif='" & LimpiarINjection(Strings.Left(txtrifprov.Text.ToUpper, 22)) & "',buy_fechavence='" & FechaFormatedYMD(txtdatevence.Text) & "',Buy_moneda=" & DevMonedaID(cmbtipomenda.Text) & ",Buy_desc1=" & PrepararMontosDBLparaDB(CDbl(txtdesc1.Text)) & ",Buy_desc2=" & CDbl(txtdesc2.Text) & ",Buy_desc3=" & CDbl(txtdesc3.Text) & ",Buy_desc4=" & CDbl(txtrec.Text) & ",Buy_desc5=" & PrepararMontosDBLparaDB(CDbl(txtdescuentog1.Text)) & ",buy_desc6=" & PrepararMontosDBLparaDB(CDbl(txtdescuentog2.Text)) & ",buy_desc7=" & PrepararMontosDBLparaDB(CDbl(txtdescuentog3.Text)) & ",buy_desc8=" & PrepararMontosDBLparaDB(CDbl(txtdescuentog4.Text)) & ",buy_desc9=" & PrepararMontosDBLparaDB(CDbl(txtdescuentogex.Text)) & ",Buy_total=" & PrepararMontosDBLparaDB(totalQuedaEnDivisas) & ",buy_usuario='" & UsuarioEnMemoriaTemporal & "',buy_equipo='" & YoSoy & "',buy_doc=" & TipoDocCompraGastosINT(cmbtipodoc.Text) & ",buy_ambito=" & LoDevAmbitoINT(cmbambito.Text) & ",buy_tipo=" & LoDevConditionINT(cmbcondicion.Text) & ",buy_numeroafec='" & LimpiarINjection(txtna.Text) & "',buy_numerovinculo='" & LimpiarINjection(txtnvinculotne.Text) & "',Buy_indirects=" & PrepararMontosDBLparaDB(CDbl(txtindirec.Text)) & ",buy_tasacambio=" & PrepararMontosDBLparaDB(CDbl(txttasacambio.Text)) & ",buy_otrsaldoajustado=" & PrepararMontosDBLparaDB(suTotalEnDivisas) & ",buy_baseimport=" & PrepararMontosDBLparaDB(CDbl(Txtigtf.Text)) & ",buy_enterprise='" & myFacturasPagadas & "',buy_define=" & DevMonedaID(cmbDefinitionDeuda.Text) & ",buy_calcul=" & pedidosVinculados & ",Buy_status=" & DevSatusCompraINT(statusObservacion) & ",buypagoscode=0"
            ' The domestic tail zeroes Buy_flete5 to Buy_flete8, Buy_cif, Buy_tot1 and
            ' Buy_baseivaimport, so moving a saved purchase out of scope 1 clears those amounts
            ' while buyplanilla and buyexpediente keep their stored values. The head also cuts the
            ' supplier name to 140 characters and the RIF to 22, and writes the general discounts
            ' that the INSERT sets to 0.
            Dim strQRY2 As String = ",buy_basea1=" & PrepararMontosDBLparaDB(CDbl(txtprobase.Text)) & ",Buy_flete1=" & PrepararMontosDBLparaDB(CDbl(txtflt.Text)) & ",Buy_flete2=" & PrepararMontosDBLparaDB(CDbl(txtotr.Text)) & ",Buy_flete3=" & PrepararMontosDBLparaDB(CDbl(txtfl1.Text)) & ",Buy_flete4=" & PrepararMontosDBLparaDB(CDbl(txtfl2.Text)) & ",Buy_flete5=0,Buy_flete6=0,Buy_flete7=0,Buy_flete8=0,Buy_cif=0,Buy_tot1=0,Buy_baseivaimport=0,buyb1=" & PrepararMontosDBLparaDB(valorOrigen1) & ",buyb2=" & PrepararMontosDBLparaDB(valorOrigen2) & ",buyb3=" & PrepararMontosDBLparaDB(valorOrigen3) & ",buyb4=" & PrepararMontosDBLparaDB(valorOrigen4) & ",buybex=" & PrepararMontosDBLparaDB(vorigen12) & ",buyiva1=" & PrepararMontosDBLparaDB(valorIMC1) & ",buyiva2=" & PrepararMontosDBLparaDB(valorIMC2) & ",buyiva3=" & PrepararMontosDBLparaDB(valorIMC3)
            ' Both tails begin with a comma, so either one can be appended directly to the SET
            ' list of the head before the WHERE.
            If LoDevAmbitoINT(cmbambito.Text) = 1 Then strQRY2 = ",buy_basea1=" & PrepararMontosDBLparaDB(CDbl(txtfobi.Text)) & ",Buy_flete1=" & PrepararMontosDBLparaDB(CDbl(txtfletei.Text)) & ",Buy_flete2=" & PrepararMontosDBLparaDB(CDbl(txtseguroi.Text)) & ",Buy_flete3=" & PrepararMontosDBLparaDB(CDbl(txtajusti.Text)) & ",Buy_flete4=" & PrepararMontosDBLparaDB(CDbl(txtotri.Text)) & ",Buy_flete5=" & PrepararMontosDBLparaDB(CDbl(txtderi.Text)) & ",Buy_flete6=" & PrepararMontosDBLparaDB(CDbl(txtnaci.Text)) & ",Buy_flete7=" & PrepararMontosDBLparaDB(CDbl(txtajus2i.Text)) & ",Buy_flete8=" & PrepararMontosDBLparaDB(CDbl(TextBox4.Text)) & ",Buy_cif=" & PrepararMontosDBLparaDB(CDbl(txtotr1.Text)) & ",Buy_tot1=" & PrepararMontosDBLparaDB(CDbl(txtotr2.Text)) & ",Buy_baseivaimport=0,buyplanilla='" & LimpiarINjection(txtPLanillaImport.Text) & "',buyexpediente='" & LimpiarINjection(txtExpediente.Text) & "',buyb1=" & PrepararMontosDBLparaDB(valorOrigen1) & ",buyb2=" & PrepararMontosDBLparaDB(valorOrigen2) & ",buyb3=" & PrepararMontosDBLparaDB(valorOrigen3) & ",buyb4=" & PrepararMontosDBLparaDB(valorOrigen4) & ",buybex=" & PrepararMontosDBLparaDB(vorigen12) & ",buyiva1=" & PrepararMontosDBLparaDB(valorIMC1) & ",buyiva2=" & PrepararMontosDBLparaDB(valorIMC2) & ",buyiva3=" & PrepararMontosDBLparaDB(valorIMC3)
            If CrearVarios(strQRY & strQRY2 & " where buy_codigo=" & nudatosId, 0) Then siHayCambios = True
        End If
        ' The label is set on both paths, even after a failed write. APlicarTe reads lblcompran
        ' for the stock movement reference and for its GuardaCompraDatos calls, so it must hold
        ' this id before applying.
        lblcompran.Text = nudatosId
        If siHayCambios Then
            ' GuardaCompraDatos runs only after a successful write. If it fails, a message is
            ' shown and the returned value stays the same.
            If Not GuardaCompraDatos(nudatosId) Then
                MsgBox("¡No se puede almacenar esta compra en la Ruta Principal!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error de Ruta Principal")
            End If
        End If
        Return siHayCambios
    End Function
#End Region
End Class
