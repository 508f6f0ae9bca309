' Handlers on the customer form for layaways. They take payments toward layaway debt, refund
' amounts already paid, print the layaway, and turn a fully paid layaway into an invoice or
' delivery note. FiniquitarApartado runs the checks, loads the layaway items into the grid Db2 and
' issues the document through StarInvoiceService or Facturacion.NTEMake. Only if that succeeds
' does it call ApartadoF_Listo. ApartadoF_Listo posts each grid row to Stock according to its item
' type, saves the sale, inserts the sale record, then deletes the layaway and zeroes the
' customer's layaway totals. All steps share the form's labels, Db2 and the module values
' NFacturaGeneral, NControlft and Mone.
Imports _zxing
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports DPFP
Imports DPFP.Capture
Imports DPFP.Processing
Imports DPFP.Verification
Imports DPFP.Error
Partial Public Class Clientes

        Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes a payment against layaway debt. It does nothing while cmdsalvar is enabled, or when
    ''' the day is "Finalizado", or when Legaliza or VerificarOperadoresEnTurno return False. The
    ''' cmdsalvar check runs again after those calls, so the state is checked both before and after
    ''' them.
    ''' </summary>
    Private Sub cmdabonar_Click(sender As Object, e As EventArgs) Handles tlabonarAparte.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        Main.UpdateHeres()
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        If Not Legaliza() Then Exit Sub
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        ' In a branch, payments go on only when CheckRutaMainInSucursales returns True. Otherwise
        ' a message is shown and the handler stops.
        If Soy_Sucursal = True Then
            If CheckRutaMainInSucursales() Then
            Else
                MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
                Exit Sub
            End If
        End If
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Val(lblidcl.Text) < 1 Then
            Exit Sub
        End If
        ' The label text is compared to 0 by implicit numeric conversion, so a balance of zero or
        ' less only shows a message and posts nothing.
        If LblTsaldoApartadoN.Text <= 0 Then
            MsgBox("¡No hay deuda de Apartados para pagar!", vbExclamation, "Abono a deuda de Apartados")
        Else
            Dim restaparta As Double = LblTsaldoApartadoN.Text
            Dim abonaraparta As Double = lblabonoaparta.Text
            ' When ApartadosEnDivisasShort is positive, the balance and the payment are both
            ' converted with the same Monex1 collection rate. This keeps the two amounts in the
            ' same currency before they are passed on.
            If ApartadosEnDivisasShort > 0 Then
                Dim ratedif_deApartados As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                restaparta = PriceInDifMoneyUPS(restaparta, ratedif_deApartados)
                abonaraparta = PriceInDifMoneyUPS(abonaraparta, ratedif_deApartados)
            End If
            ' restaparta is passed twice, once as the amount and once as the remaining balance.
            ' The customer is then reloaded through FindCliente so the labels show the new
            ' balance.
            PrepararDocsIngresosNew(1, 1, restaparta, "Pagos y Abonos en Apartados - Clientes", "", Val(lblrefaparta.Text), lblfechaparatainicial.Text, abonaraparta, restaparta, lblafavor.Text, lblafavor1.Text, lblafavor2.Text, True, Val(lblidcl.Text), txtrif.Text, DevMonedaID(Mone.ToString), OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
            FindCliente(Val(lblidcl.Text), 0)
        End If
    End Sub
    ''' <summary>
    ''' Finishes a layaway; Nofacturo picks the path. 0 requires ImpFact and issues an invoice
    ''' through StarInvoiceService. 2 requires ImpOrde and issues a delivery note. 1 only shows
    ''' fmanual and then goes straight to ApartadoF_Listo with type "FCT". Any other value takes the
    ''' invoice branch without the printer check.
    ''' </summary>
    Private Sub FiniquitarApartado(Nofacturo As Byte)
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        ' An empty grid means there is no layaway loaded to finish.
        If Db2.RowCount = 0 Then Exit Sub
        Main.UpdateHeres()
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        ' Unlike the payment handler, this blocks every branch, with no route exception.
        If Soy_Sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
            Exit Sub
        End If
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Val(lblidcl.Text) < 1 Then
            Exit Sub
        End If
        ' The layaway must be fully paid: any remaining total debt stops the process.
        If LblDeudaTotalApartados.Text > 0 Then
            MsgBox("¡Imposible facturar si existe deuda actual!", vbExclamation, "Facturar apartado")
            Exit Sub
        End If
        ' The process goes on only when prohibirfact is True.
        If prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", vbExclamation, "Configuración de Seguridad al facturar")
            Exit Sub
        End If
        Dim diezx As Boolean = False

        'FINALIZAR APARTADO
        If Nofacturo = 0 Then
            ' In Visual Basic, comparing a string with Nothing is also True for an empty string,
            ' so a blank printer name stops here too.
            If ImpFact.ToString = Nothing Then
                MsgBox("¡No se ha definido desde configuración ninguna Impresora para facturar!", vbCritical + vbOKOnly, "Sim impresora para Facturación")
                Exit Sub
            End If
        ElseIf Nofacturo = 2 Then
            If ImpOrde.ToString = Nothing Then
                MsgBox("¡No se ha definido desde configuración ninguna Impresora para Notas de entrega!", vbCritical + vbOKOnly, "Sim impresora para Notas de entrega")
                Exit Sub
            End If
        End If
        Dim tvend As String = ""
        'BUSCO VENDEDOR
        If LovenDen = True Then
            If Val(lblidvende.Text) = 0 Then
                If Listasimple.PrepararListados(16) = True Then
                    Listasimple.ShowDialog()
                Else
                    Listasimple.Dispose()
                    MsgBox("¡No existen Vendedores disponibles!", MsgBoxStyle.Exclamation, "Error de Datos")
                End If
            End If
            If lblvende1.Text = "" Then
                MsgBox("¡Debe seleccionar un vendedor para Procesar la Factura!", vbExclamation, "Vendedores")
                Exit Sub
            End If
            tvend = lblidvende.Text & "-" & lblvende1.Text
        End If

        ' Both 13-slot arrays go to the invoice service unfilled. The strings are set to "" so
        ' that no slot is Nothing.
        Dim IVAnew(0 To 12) As Double
        Dim TextCadenaz(0 To 12) As String
        TextCadenaz(0) = ""
        TextCadenaz(1) = ""
        TextCadenaz(2) = ""
        TextCadenaz(3) = ""
        TextCadenaz(4) = ""
        TextCadenaz(5) = ""
        TextCadenaz(6) = ""
        TextCadenaz(7) = ""
        TextCadenaz(8) = ""
        TextCadenaz(9) = ""
        TextCadenaz(10) = ""
        TextCadenaz(11) = ""
        TextCadenaz(12) = ""
        ' A manual control number is asked for only when exigecontrolN is True and Pfiscal is
        ' False. If CheckNroControlNoRepeat reports that NControlft is already used, the process
        ' stops before any document is issued.
        If exigecontrolN = True And Pfiscal = False Then
            fmanual.Text = "Introduzca el Número de Control"
            fmanual.Label14.Text = "Solicitud de Número de Control"
            fmanual.cmbdocumento.Enabled = False
            fmanual.ShowDialog()
            If CheckNroControlNoRepeat(NControlft.Trim) = True Then
                MsgBox("¡El Numero de Control " & NControlft & " ya fue utilizado, determine un numero de control correcto!", MsgBoxStyle.Exclamation, "Validación delNumero de control Preimpreso")
                Exit Sub
            End If
        End If
        ' Reloads the layaway's items into Db2 and converts them to the main currency. This must
        ' happen before the bases, rates and totals are read from the labels below.
        CargarItemsApartados(Val(lblrefaparta.Text), Db2)
        EnmascaraApartadoaMOnedaPPal()
        Dim docuty As String = "FCT"
        Dim errory As Boolean = False

        ' The first four slots hold the taxable bases from lblb1 to lblb4. Slot 4 holds the exempt
        ' amount from lblex, and slot 5 is always 0. alicuoutas holds the three rates in the same
        ' order as the bases.
        Dim basesi(0 To 5) As Double
        basesi(0) = lblb1.Text
        basesi(1) = lblb2.Text
        basesi(2) = lblb3.Text
        basesi(3) = lblb4.Text
        basesi(4) = lblex.Text
        basesi(5) = 0
        Dim alicuoutas(0 To 2) As Double
        alicuoutas(0) = lbli1.Text
        alicuoutas(1) = Lbli2.Text
        alicuoutas(2) = LblI3.Text
        Dim datosfactadicional(4) As Double
        Dim validacionfactspeci(2) As Double

        If Nofacturo = 1 Then
            'FACTURAR
            fmanual.cmbdocumento.Enabled = True
            fmanual.ShowDialog()
        ElseIf Nofacturo = 2 Then
            'NOTA DE ENTREGA
            docuty = "NTE"
            nteplace.setPrepara(1, CByte(ApartadosEnDivisasShort))
            nteplace.ShowDialog()
            Dim seroka As Boolean
            If PREPARAsERIAL = True And Serfact = True Then seroka = True
            Dim pNTE As New Facturacion
            ' If NTEMake returns False, NFacturaGeneral is set to NNotadeEntrega and errory is
            ' raised, so ApartadoF_Listo is skipped.
            If pNTE.NTEMake(0, ImpOrde.ToString, tipoOrde.ToString, "", "", Db2, LBLSUBtotal.Text, lbltotalCtaApartados.Text, 0, 0, 0, 0, diezx, txtnombre.Text.ToUpper, txtrif.Text.ToUpper, txtdir.Text.ToUpper, txttel.Text.ToUpper,
                Main.LblFecaja.Text, Main.LblFecaja.Text, tvend, "", "", CStr(lblmonedaNTE.Tag), lbltotalCtaApartados.Text, "", CInt(Val(lblrefaparta.Text)), lblmonedaNTE.Text, PrepararFormatoTimeFree(Main.lblhora.Text), DevMonedaValorcambioInternaDBL(lblmonedaNTE.Text), False) = False Then

                NFacturaGeneral = NNotadeEntrega
                MsgBox("¡No se pudo realizar el Documento!", MsgBoxStyle.Exclamation, "Error al procesar")
                errory = True
            End If
        Else

            Dim combofiscal2 As New Boolean
            ' When both printers are configured, the user chooses. Yes keeps tipoFact, ImpFact and
            ' SerieNroUniqueA; No switches to tipoFactAlternative, ImpFactAlternative and
            ' SerieNroUniqueB.
            If ImpFact.ToString <> "" And ImpFactAlternative.ToString <> "" Then
                combofiscal2 = True
            End If
            Dim oppeo As Byte = 0
            Dim Tippo, impo, serio As String
            If combofiscal2 = True Then
                MsgBox("Existen dos metodos de facturación Combinados, seleccione por donde se emitirá el documento", MsgBoxStyle.Information, "Metodos combinados de facturación")
                Dim daay As Short = MsgBox("Para el Metodo principal Pulse SI, para el metodo Secundario Pulse NO", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Elección de Metodo de facturación")
                If daay = vbNo Then
                    oppeo = 1
                End If
            End If
            Tippo = tipoFact.ToString
            impo = ImpFact.ToString
            serio = SerieNroUniqueA
            If oppeo = 1 Then
                Tippo = tipoFactAlternative.ToString
                impo = ImpFactAlternative.ToString
                serio = SerieNroUniqueB
            End If
            ' If this returns False, errory is raised and the stock and sale records below are not
            ' written.
            If StarInvoiceService(0, False, impo, 0, Tippo, "", serio, Db2, LBLSUBtotal.Text, lbltotalCtaApartados.Text, 0, 0, 0, 0, 0, diezx,
              txtnombre.Text.ToUpper, txtrif.Text.ToUpper, txtdir.Text.ToUpper, txttel.Text.ToUpper, txtemail.Text.ToLower, Val(lblidcl.Text), "", "", cmbcontribuye.Text, cmbjuridica.Text, cmbidentifica.Text, lblextradatos.Text,
              Main.LblFecaja.Text, Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), tvend, "", "", "", IVAnew, TextCadenaz, lbltotalCtaApartados.Text, "", CInt(Val(lblrefaparta.Text)), basesi, alicuoutas, datosfactadicional, validacionfactspeci,
              Mone.ToString, DevMonedaValorcambioInternaDBL(Mone.ToString), 0, 0, "", "", "", "", "", "", "", 0, 0, 0, False) = False Then
                MsgBox("¡No se pudo realizar la factura!", MsgBoxStyle.Exclamation, "Error al facturar")
                errory = True
            End If
        End If
        ' On failure the items are reloaded and summed again, so the grid and totals go back to
        ' the stored layaway instead of the converted values.
        If errory = True Then
            MsgBox("¡Ocurrió un error al procesar el documento!", MsgBoxStyle.Exclamation, "Error al facturar")
            CargarItemsApartados(Val(lblrefaparta.Text), Db2)
            SumarApartado()
        Else
            ' With lremotaBool set, the same data is sent a second time to the remote printer,
            ' this time passing NFacturaGeneral. Its result is ignored and does not stop
            ' ApartadoF_Listo.
            If lremotaBool = True Then Call StarInvoiceService(0, False, LTipoFactuRemoto.ToString, NFacturaGeneral, Limpreremota.ToString, "", "", Db2, LBLSUBtotal.Text, lbltotalCtaApartados.Text, 0, 0, 0, 0, 0, diezx,
              txtnombre.Text.ToUpper, txtrif.Text.ToUpper, txtdir.Text.ToUpper, txttel.Text.ToUpper, txtemail.Text.ToLower, Val(lblidcl.Text), "", "", cmbcontribuye.Text, cmbjuridica.Text, cmbidentifica.Text, lblextradatos.Text,
              Main.LblFecaja.Text, Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), tvend, "", "", "", IVAnew, TextCadenaz, lbltotalCtaApartados.Text, "", CInt(Val(lblrefaparta.Text)), basesi, alicuoutas, datosfactadicional, validacionfactspeci,
              Mone.ToString, DevMonedaValorcambioInternaDBL(Mone.ToString), 0, 0, "", "", "", "", "", "", "", 0, 0, 0, False)
            ' The condition is always "CONTADO", the cash-register date is used as the due date,
            ' and 5 is the detail code.
            ApartadoF_Listo(docuty, "CONTADO", Main.LblFecaja.Text, Val(lblidvende.Text), lblvende1.Text, "", 5)
            FindCliente(Val(lblidcl.Text), 0)
        End If
    End Sub
    ''' <summary>
    ''' Refunds what has been paid on the layaway. It needs a positive paid amount and approval
    ''' through Seguro(44).
    ''' </summary>
    Private Sub cmddesabonar_Click(sender As Object, e As EventArgs) Handles TlDesabonar.Click
        Main.UpdateHeres()
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        If Soy_Sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
            Exit Sub
        End If
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If CDbl(lblpagadoaparta.Text) <= 0 Then
            Exit Sub
        End If
        ' HrespA is cleared first, so only an approval given by this call to Seguro(44) lets the
        ' refund go on.
        HrespA = False
        Seguro(44, "")
        If HrespA = False Then Exit Sub
        ' The paid amount is passed both as the refund amount and as the paid total. The customer
        ' is reloaded afterwards so the labels show the new amounts.
        PrepararDocsEgresosNew(0, 1, 1, lblpagadoaparta.Text, "Devolución de Abono por Apartado - Clientes", "", Val(lblrefaparta.Text), lblfechaparatainicial.Text, lblabonoaparta.Text, lblpagadoaparta.Text, 0, 0, 0, False, Val(lblidcl.Text), txtrif.Text, DevMonedaID(Mone.ToString), OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
        FindCliente(Val(lblidcl.Text), 0)
    End Sub
    Private Sub Tlprintaqui_Click(sender As Object, e As EventArgs) Handles tlprintaqui.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Val(lblidcl.Text) = 0 Then
            Exit Sub
        End If
        ' maximoTotal gets the index of the last row, so an empty grid gives -1.
        maximoTotal = Db2.Rows.Count - 1
        ImprimirOrdenes(5)
    End Sub
    ''' <summary>
    ''' Posts each grid row to stock or services as sold, then saves the sale, inserts the sale
    ''' record and removes the layaway. NFacturaGeneral is used as the document number throughout.
    ''' </summary>
    Private Sub ApartadoF_Listo(tIPOdOC As String, condicion1 As String, Vencimiento1 As String, Vendeid1 As String, vende1 As String, detalle1 As String, detalle2 As Short)
        'STOCK COLUMNAS#######################################################################
        'Columnas de Grid DB2 (Datagrid de Ventas): STOCK:
        '0=CANTIDAD,       1=DESCRIPCION,            2=PRECIO BASE,       3=IVA,            4=PRECIO UNITARIO,      
        '5=PRECIO TOTAL,   6=BASE DE IVA(NO USAR)    7=% GANANCIA,        8=SERIAL,         9=REFERENCIA,      
        '10=VENCIMIENTO,   11=LOTE,                   12=SUCURSAL,         13=CONTROL,       14=ALICUOTA,      
        '15=EXENTO,        16=DES TIPO,              17=DES_MONTO,        18=ID_MONEDA,     19=NOMBRE_MONEDA, 
        '20=ENCARGO,       21=NDespacho,             22=Cod. Pro,         23=ID Combo    ,
        'PARA VENTAS (FACTURAR, NTE, COTIZACION, PEDIDO, APARTADO)
        Dim Stockz As New Stock
        Dim n, errores As Integer
        Dim valor2 As Double
        ' Reset for each row, so a row whose column 16 is not numeric gets a discount of 0.
        Dim desdetalle3 As Double
        ' Net price per row: column 4 minus the row discount percent in column 16, minus the
        ' global percent in lbldpor, plus the percent in lblprr. For example, 100 with 10 gives
        ' 90; with lbldpor 5 it gives 85.5; with lblprr 2 it gives 87.21.
        With Db2
            For n = 0 To .Rows.Count - 1
                desdetalle3 = 0
                If IsNumeric(.Item(16, n).Value) Then
                    desdetalle3 = .Item(16, n).Value
                End If
                valor2 = .Item(4, n).Value - ((.Item(4, n).Value * desdetalle3) / 100)
                valor2 -= CDbl(valor2 * lbldpor.Text) / 100
                valor2 += (valor2 * CDbl(lblprr.Text)) / 100
                ' A non-numeric lot in column 11 is written back as 0 in the grid.
                If Not IsNumeric(.Item(11, n).Value) Then
                    .Item(11, n).Value = 0
                End If
                'SERVICIO
                Dim revisarservicio As New Integer
                ' Column 13 picks how the row is posted. Types 1 and 4 are services, 2 is a combo,
                ' 5 is reported with a commission, and any other value is a normal stock sale.
                Dim TIPO_ARTI_SERVICIO As Integer = Val(.Item(13, n).Value)
                If TIPO_ARTI_SERVICIO = 1 Or TIPO_ARTI_SERVICIO = 4 Then
                    If .Item(1, n).Value = "SERVICIO" Then
                        'AÑADIR COMISION AL SERVICIO

                        Dim comisionparaservicio As Double = DevTaxNowValorDbl(CStr(.Item(5, n).Value))
                        Dim liqui As Double = (valor2 * comisionparaservicio) / 100
                        revisarservicio = Stockz.Reportar_ServiciosCtrls(Main.LblFecaja.Text, .Item(1, n).Value, .Item(2, n).Value, "Apartado", NFacturaGeneral, .Item(0, n).Value, My_Formati(valor2, DecTot, 0), 0, My_Formati(liqui, DecTot, 0))
                    Else
                        revisarservicio = Stockz.Set_VenderIServicios(.Item(1, n).Value, .Item(0, n).Value, NFacturaGeneral, My_Formati(valor2, DecTot, 0), CInt(Val(lblrefaparta.Text)))
                    End If
                    ' Each Stock call returns 1 on success, and any other value counts as one
                    ' error.
                    If revisarservicio <> 1 Then
                        errores += 1
                    End If
                ElseIf TIPO_ARTI_SERVICIO = 2 Then
                    'ES SHOP RECHARGE CARGA VIRTUAL

                    revisarservicio = Stockz.Set_Combo_VenderDEaPART(.Item(1, n).Value, .Item(0, n).Value,
                            My_Formati(valor2, DecTot, 0), NFacturaGeneral, .Item(23, n).Value, Val(lblrefaparta.Text))

                    If revisarservicio <> 1 Then
                        errores += 1
                    End If
                ElseIf TIPO_ARTI_SERVICIO = 5 Then
                    ' The type 5 commission is worked out the same way as for a "SERVICIO" row: a
                    ' percent from column 5 applied to valor2.
                    Dim PorcentajeComisionX5 As Double = DevTaxNowValorDbl(.Item(5, n).Value)
                    ''######################Valor2 es el precio base###########################################333

                    Dim CalculoXComision5 As Double = (valor2 * PorcentajeComisionX5) / 100
                    revisarservicio = Stockz.Reportar_ServiciosCtrls(Main.LblFecaja.Text, .Item(1, n).Value, .Item(2, n).Value, "Apartado", NFacturaGeneral, .Item(0, n).Value, My_Formati(valor2, DecTot, 0), 0, My_Formati(CalculoXComision5, DecTot, 0))
                    If revisarservicio <> 1 Then
                        errores += 1
                    End If
                Else
                    'VENTA NORMAL
                    revisarservicio = Stockz.Set_VenderDEaPART(.Item(1, n).Value, .Item(0, n).Value, My_Formati(valor2, DecTot, 0), NFacturaGeneral, .Item(23, n).Value, Val(lblrefaparta.Text))
                    If revisarservicio <> 1 Then
                        errores += 1
                    End If
                End If

            Next
            ' One failed row stops the method before the sale is saved. Nothing here undoes the
            ' Stock calls already made for the rows that succeeded.
            If errores > 0 Then
                MsgBox("Surgieron errores al procesar los datos", vbExclamation + vbOKOnly, "Errores de Proceso de datos")
                Exit Sub
            End If
            ' The sale is saved from the grid with the layaway reference, document type, global
            ' discount and Monex1 rate.
            Dim resp As Boolean = GuardaVenta_New(Db2, CInt(Val(lblrefaparta.Text)), tIPOdOC, Main.LblFecaja.Text, lbldpor.Text, DevMonedaValorcambioInternaDBL(Monex1.ToString))
            If resp = True Then
                ' The layaway rows are deleted only after Inst_int_Ventas succeeds.
                Dim srespueser As String = ""
                ' The fiscal answer text is passed on only when DFactureAnswerSTR is not empty;
                ' otherwise an empty string is sent.
                If DFactureAnswerSTR.ToString <> "" Then
                    srespueser = DFactureAnswerSTR.ToString
                End If
                If Inst_int_Ventas(Val(lblrefaparta.Text), NFacturaGeneral, NControlft, "", Main.LblFecaja.Text, tIPOdOC, PrepararFormatoTimeFree(Main.lblhora.Text), Val(lblidcl.Text), txtnombre.Text,
txtrif.Text, txtdir.Text, txttel.Text, "", lbltotcosto.Text, lbltotalCtaApartados.Text, 0, 0, lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text, 0, lbli1.Text, Lbli2.Text, LblI3.Text, Iva1, Iva2, Iva3, 0, 0, 0, 0, 0, 0, 0, 0, 0, DevMonedaValorcambioInternaDBL(Monex1.ToString), condicion1, Vencimiento1, "",
 CInt(Val(Vendeid1)), vende1, "", "", SerialMaquinaN.ToString, 0, 1, 0, srespueser, 0,
Mone.ToString, Main.LblFecaja.Text, 0, 0, 0, EstacionDiarioTurno, OperadorDiariodeTurno, 0) = True Then

                    ' Once the sale record is in, the layaway's item rows and header are deleted,
                    ' the grid is cleared and summed to zero, and the customer's layaway totals
                    ' are set to 0. The customer is then reloaded and the first tab is shown.
                    CrearVarios("delete from listadopedidos where jid=" & Val(lblrefaparta.Text), 0)
                    CrearVarios("delete from pedidos where jid=" & Val(lblrefaparta.Text), 0)
                    Db2.Rows.Clear()
                    SumarApartado()
                    CrearVarios("UPDATE clientes SET caaparte=0,catotalpago=0,catotaldeuda=0 where cid=" & Val(lblidcl.Text), 0)
                    FindCliente(Val(lblidcl.Text), 0)
                    tab2.SelectTab(0)
                End If

            End If
        End With
    End Sub


End Class
