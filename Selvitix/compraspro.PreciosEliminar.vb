' Works out five tiers of sale prices for the purchase form and deletes a saved purchase.
' CalculoPreciosVenta reads the unit cost, the tax rate and the package quantity from form
' controls. The mode picked in cmbmelocambia decides the direction: percentages produce
' tax-inclusive prices, or typed prices are turned back into percentages. Each tier also gets a
' price in the currency named by lblmonedasem. Deletecompras runs confirmations and a password
' prompt, then removes the purchase rows and the supplier debt, resets the form and reloads the
' purchase list.
Imports System.Web.Security.AntiXss
Imports MySql.Data.MySqlClient
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves every field untouched unless the cost is a positive number and both the sale tax
    ''' label and the mode combo have text. Tiers 1 to 4 price one unit. Tier 5 prices the whole
    ''' package.
    ''' </summary>
    Public Sub CalculoPreciosVenta()
        If IsNumeric(lblCostoOtrMoney.Text) = False Then Exit Sub
        If CDbl(lblCostoOtrMoney.Text) <= 0 Then Exit Sub
        If lblivapventa.Text = "" Then
            Exit Sub
        End If
        If cmbmelocambia.Text = "" Then
            Exit Sub
        End If
        ' Package quantity for tier 5. Text that is not numeric or is 0 gives 1, so tier 5 then
        ' matches a single unit. Cost 10 with 12 per package gives a base of 120.
        Dim vp As Double = 0
        If IsNumeric(lblqtyempaque.Text) Then
            vp = CDbl(lblqtyempaque.Text)
        End If
        If vp = 0 Then
            vp = 1
        End If
        ' Stays 0 when YesIva is off, so the multiplier built below becomes Val("1.0000"), which
        ' is 1, and prices carry no tax.
        Dim ttIVA As Double = 0


        If YesIva Then
            ttIVA = CDbl(txteiva1.Text)
        End If

        ' Only this exact text selects percentage mode. Any other non-empty text in the combo
        ' falls through to price mode.
        If cmbmelocambia.Text = "Definiendo el Porcentaje de Ganancia" Then
            ' Text that is not numeric is reset to 0 in the percentage, price and converted-price
            ' fields first, so the CDbl on the next test never gets a non-number.
            If IsNumeric(txtpr1.Text) = False Then
                txtpr1.Text = 0
                txtprecio1.Text = 0
                lblpreciop1.Text = 0
            End If
            If CDbl(txtpr1.Text) > 0 Then 'APUNTANDO CON PORCENTAJE
                ' The text built here is the tax multiplier. For 16 it is "16.00", or "1600" once
                ' the decimal dot or comma is removed, so Val reads "1.1600" as 1.16. The "00"
                ' padding keeps 5 as 1.05, not 1.5. It holds only for rates below 100.
                txtprecio1.Text = My_Formati(CDbl((DevPrecioVal(CDbl(lblCostoOtrMoney.Text), CDbl(txtpr1.Text), "+")) * Val("1." & Replace(Replace(Format(ttIVA, "00.00"), ",", ""), ".", ""))), DecTot, 0)
                ' The converted-currency price is taken from the formatted text just written to
                ' txtprecio1, not from the unrounded product, so it inherits any rounding done by
                ' My_Formati.
                lblpreciop1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio1.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)
            Else
                txtprecio1.Text = 0
            End If
            '------2
            If IsNumeric(txtpr2.Text) = False Then
                txtpr2.Text = 0
                txtprecio2.Text = 0
                lblpreciop2.Text = 0
            End If
            If CDbl(txtpr2.Text) > 0 Then 'APUNTANDO CON PORCENTAJE
                txtprecio2.Text = My_Formati(CDbl((DevPrecioVal(CDbl(lblCostoOtrMoney.Text), CDbl(txtpr2.Text), "+")) * Val("1." & Replace(Replace(Format(ttIVA, "00.00"), ",", ""), ".", ""))), DecTot, 0)
                lblpreciop2.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio2.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)
            Else
                txtprecio2.Text = 0
            End If
            '-----------3
            If IsNumeric(txtpr3.Text) = False Then
                txtpr3.Text = 0
                txtprecio3.Text = 0
                lblpreciop3.Text = 0
            End If
            If CDbl(txtpr3.Text) > 0 Then 'APUNTANDO CON PORCENTAJE
                txtprecio3.Text = My_Formati(CDbl((DevPrecioVal(CDbl(lblCostoOtrMoney.Text), CDbl(txtpr3.Text), "+")) * Val("1." & Replace(Replace(Format(ttIVA, "00.00"), ",", ""), ".", ""))), DecTot, 0)
                lblpreciop3.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio3.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)
            Else
                txtprecio3.Text = 0
            End If
            '---------4
            If IsNumeric(txtpr4.Text) = False Then
                txtpr4.Text = 0
                txtprecio4.Text = 0
                lblpreciop4.Text = 0
            End If
            If CDbl(txtpr4.Text) > 0 Then 'APUNTANDO CON PORCENTAJE
                txtprecio4.Text = My_Formati(CDbl((DevPrecioVal(CDbl(lblCostoOtrMoney.Text), CDbl(txtpr4.Text), "+")) * Val("1." & Replace(Replace(Format(ttIVA, "00.00"), ",", ""), ".", ""))), DecTot, 0)
                lblpreciop4.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio4.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)
            Else
                txtprecio4.Text = 0
            End If
            '---------5
            If IsNumeric(txtpr5.Text) = False Then
                txtpr5.Text = 0
                txtprecio5.Text = 0
                lblpreciop5.Text = 0
            End If
            If CDbl(txtpr5.Text) > 0 Then 'APUNTANDO CON PORCENTAJE
                ' The only percentage tier whose cost is multiplied by vp, so the percentage
                ' applies to the package cost.
                txtprecio5.Text = My_Formati(CDbl((DevPrecioVal((CDbl(lblCostoOtrMoney.Text) * vp), CDbl(txtpr5.Text), "+")) * Val("1." & Replace(Replace(Format(ttIVA, "00.00"), ",", ""), ".", ""))), DecTot, 0)
                lblpreciop5.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio5.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)
            Else
                txtprecio5.Text = 0
            End If
        Else 'PRECIOS
            If IsNumeric(txtprecio1.Text) = False Then
                txtprecio1.Text = 0
                txtpr1.Text = 0
                lblpreciop1.Text = 0
            End If
            ' Unlike percentage mode, the converted price is refreshed even when the price is 0.
            lblpreciop1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio1.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)
            If CDbl(txtprecio1.Text) > 0 Then
                ' Divides by the same tax multiplier used in percentage mode. With a 16 rate, a
                ' price of 116 gives 116 / 1.16 = 100 before tax.
                Dim RetrieveNumberSinD As Double = CDbl(txtprecio1.Text) / Val("1." & Replace(Replace(Format(ttIVA, "00.00"), ",", ""), ".", ""))
                txtpr1.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text), RetrieveNumberSinD)
            Else
                txtpr1.Text = 0
            End If
            '-----2
            If IsNumeric(txtprecio2.Text) = False Then
                txtprecio2.Text = 0
                txtpr2.Text = 0
                lblpreciop2.Text = 0
            End If
            lblpreciop2.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio2.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)
            If CDbl(txtprecio2.Text) > 0 Then
                Dim RetrieveNumberSinD As Double = CDbl(txtprecio2.Text) / Val("1." & Replace(Replace(Format(ttIVA, "00.00"), ",", ""), ".", ""))
                txtpr2.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text), RetrieveNumberSinD)
            Else
                txtpr2.Text = 0
            End If
            '----3
            If IsNumeric(txtprecio3.Text) = False Then
                txtprecio3.Text = 0
                txtpr3.Text = 0
                lblpreciop3.Text = 0
            End If
            lblpreciop3.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio3.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)
            If CDbl(txtprecio3.Text) > 0 Then
                Dim RetrieveNumberSinD As Double = CDbl(txtprecio3.Text) / Val("1." & Replace(Replace(Format(ttIVA, "00.00"), ",", ""), ".", ""))
                txtpr3.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text), RetrieveNumberSinD)
            Else
                txtpr3.Text = 0
            End If
            '--4
            If IsNumeric(txtprecio4.Text) = False Then
                txtprecio4.Text = 0
                txtpr4.Text = 0
                lblpreciop4.Text = 0
            End If
            lblpreciop4.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio4.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)
            If CDbl(txtprecio4.Text) > 0 Then
                Dim RetrieveNumberSinD As Double = CDbl(txtprecio4.Text) / Val("1." & Replace(Replace(Format(ttIVA, "00.00"), ",", ""), ".", ""))
                txtpr4.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text), RetrieveNumberSinD)
            Else
                txtpr4.Text = 0
            End If
            '---------5
            If IsNumeric(txtprecio5.Text) = False Then
                txtprecio5.Text = 0
                txtpr5.Text = 0
                lblpreciop5.Text = 0
            End If
            lblpreciop5.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio5.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(Val(lblmonedasem.Text)))), DecTot, 1)
            If CDbl(txtprecio5.Text) > 0 Then
                Dim RetrieveNumberSinD As Double = CDbl(txtprecio5.Text) / Val("1." & Replace(Replace(Format(ttIVA, "00.00"), ",", ""), ".", ""))
                ' Package cost again, so the percentage of tier 5 is measured against cost times
                ' vp, matching how tier 5 is priced in the other mode.
                txtpr5.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text) * vp, RetrieveNumberSinD)
            Else
                txtpr5.Text = 0
            End If
        End If


    End Sub
    ''' <summary>
    ''' A choper of 2 deletes an unapplied purchase. Any other value deletes an applied one, and
    ''' only 0 also runs the inventory reversal. Returns True only after the purchase row delete
    ''' succeeds and the form has been reset.
    ''' </summary>
    Public Function Deletecompras(ByVal choper As Integer) As Boolean
        If (lblcompran.Text) = "" Then
            MsgBox("¡No hay seleccionada ninguna compra válida o no esta guardada!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Compra sin número de referencia")
            Return False
        End If
        Dim res As Short
        Dim resz As Boolean = False
        Dim reversoExis As Boolean = False
        ' The status text in lblestaaplicada decides which path is allowed, so each path rejects
        ' the status handled by the other.
        If choper = 2 Then
            If lblestaaplicada.Text = "Aplicada" Or lblestaaplicada.Text = "Aplicada parcialmente" Then
                MsgBox("¡Esta compra está Aplicada,No se puede Eliminar por esta función!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Compra Aplicada")
                Return False
            End If
            res = MsgBox("¿Confirme que desea eliminar esta compra Nro. " & lblcompran.Text & " Sin Aplicar?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar compra sin Aplicar")
            If res = vbNo Then
                Return False
            End If
            'otro pasword pal borrado de inventario/existencias
            HrespA = False
            Seguro(55, "Elimina compra #" & lblcompran.Text)
            If HrespA = False Then
                Return False
            End If
            ' Val reads the leading digits of the label, so text such as "12abc" targets purchase
            ' 12. The empty case was rejected at the top.
            If CrearVarios("delete from lista_compras where buy_codigo=" & Val(lblcompran.Text), 0) Then
                resz = True
            End If
        Else
            ' This path accepts both "Aplicada" and "Aplicada parcialmente".
            If lblestaaplicada.Text = "Sin Aplicar" Then
                MsgBox("¡Esta compra No está Aplicada, No se puede Eliminar por esta función!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Compra sin Aplicar")
                Return False
            End If
            ' Either button being enabled means the purchase is open for editing, so deletion
            ' waits until the changes are cancelled.
            If tlsalvar.Enabled Or btnfinpaso1.Enabled Then
                MsgBox("¡Se esta ejecutando una compra en este momento,Si desea eliminar esta compra,cancele primero los cambios e intente eliminar de nuevo!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "La compra esta en edición o EN USO")
                Return False
            End If
            res = MsgBox("¿Confirme que desea eliminar esta compra previamente Aplicada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Compra Aplicada")
            If res = vbNo Then
                Return False
            End If


            ' Linked withholdings and then linked payments must both be absent before the password
            ' is asked.
            If VerificarSiHayRetencionesVinculadosaReferencia(Val(lblcompran.Text)) Then
                MsgBox("¡Este documento tiene Retenciones vinculadas, para editar el mismo primero debe eliminar todas las retenciones vinculadas!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Documento con Pagos Realizados")
                Return False
            End If
            If VerificarSiHayPagosVinculadosaReferencia(Val(lblcompran.Text)) Then
                MsgBox("¡Este documento tiene Pagos realizados, para editar el mismo primero debe eliminar los pagos realizados!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Documento con Pagos Realizados")
                Return False
            End If
            'otro pasword pal borrado de inventario/existencias
            Seguro(55, "Eliminar compra aplicada Nro " & lblcompran.Text & " " & txtprov.Text)
            If HrespA = False Then
                Return False
            End If
            ' When edondition is set, only the purchase row is deleted. The open-products check
            ' and the inventory reversal are both skipped.
            If edondition = True Then
                If CrearVarios("delete from lista_compras where buy_codigo=" & Val(lblcompran.Text), 0) Then
                    resz = True
                End If
            Else
                ' Exit Function returns the default False, the same outcome as the other refusals.
                If DbProductos.Rows.Count < 1 Then
                    MsgBox("¡Debe abrir esta compra para poder eliminarla!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Compra Aplicada")
                    Exit Function
                End If
                If lblcompran.Text = "" Then
                    MsgBox("¡Compra Dañada, No puede eliminarse!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Error en registro")
                    Return False
                End If




                '#### ESTRADO TIPOS DE GASTOS PA SABER QUE TIPO ES  Si es 1 es Una mercancía
                Dim CLM As Short = 0
                ' CLM starts at 0 and becomes 1 only when the document type maps to 1. It is
                ' passed as is to Des_aplicarTe.
                If TipoDocCompraGastosINT(cmbtipodoc.Text) = 1 Then CLM = 1
                'DESAPLICA

                If lblestaaplicada.Text = "Aplicada parcialmente" Then choper = 1

                ' A partially applied purchase was switched to choper 1 just above, so it reaches
                ' here without a reversal, and reversoExis stays False.
                If choper = 0 Then reversoExis = Des_aplicarTe(CLM)

                If CrearVarios("delete from lista_compras where buy_codigo=" & Val(lblcompran.Text), 0) Then
                    resz = True
                End If
            End If

        End If

        ' Cleanup runs only after the main lista_compras delete returned True. A failed delete
        ' leaves the detail rows, the file and the debt in place.
        If resz Then
            ' Detail rows are keyed by the same purchase number in lbref. The result of this call
            ' is not checked.
            CrearVarios("delete from lbcompras where lbref=" & Val(lblcompran.Text), 1)
            'ELIMINAR EL servicio TEMPORAL 
            If My.Computer.FileSystem.FileExists(RutaMain.ToString + EmpFolder + "Servicios\" & lblcompran.Text & ".dat") Then
                My.Computer.FileSystem.DeleteFile(RutaMain.ToString + EmpFolder + "Servicios\" & lblcompran.Text & ".dat")
            End If
            ' Fewer than two returned elements means no debt record was found, so the debt step is
            ' skipped. Element 0 is the transaction id given to BorraDeudaSupplier.
            Dim DevDatas = DevIDCreditoSupplierAndMoneda(Val(txtidprov.Text), Val(lblcompran.Text))
            If DevDatas.Length > 1 Then
                Dim IDTRANSACCION = DevDatas(0)
                Dim IDMoneda As Byte = DevDatas(1)
                If BorraDeudaSupplier(IDTRANSACCION) Then
                    MsgBox("¡Deuda pediente eliminada satisfactoriamente!", MsgBoxStyle.Information, "Cuentas por pagar")
                End If
            End If

            ' Resets the form to its idle state. lblcompran is cleared only after all the steps
            ' above that need the purchase number.
            LIMPIAR_tODOS(True, True)
            TabControl1.SelectTab(0)
            LockPanelPPal(True)

            LockProdts(True)
            cmbivacompra.Text = ""
            lblivapventa.Text = ""
            cmbtipomenda.Text = Mone.ToString
            Button10.Enabled = False
            sumarexis()

            tlaplicar.Enabled = False

            tlsalvar.Enabled = False

            tlcancel.Enabled = False

            TipTon = False
            lblcompran.Text = ""
            txtsearch.Clear()
            cmbmoving.Text = "MES ACTUAL"
            ' Reloads the list for the current month using the date pickers and lbl26, so the
            ' deleted purchase no longer shows.
            CargarCompras(date1.Value, date2.Value, cmbmoving.Text, Val(lbl26.Text), False) 'UPDATE
            edondition = False
            ' Reports removed stock only for a full applied delete (choper 0) where Des_aplicarTe
            ' returned True.
            If reversoExis And choper = 0 Then
                MsgBox("¡Fueron eliminadas todas las existencias aplicadas por esta compra sobre el inventario!", MsgBoxStyle.Information, "Existencias Eliminadas")
            End If

            ' All three delete menu items are disabled, so another purchase must be opened or
            ' selected before a new delete can start.
            EliminarCompraAplicadaYQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = False
            EliminarCompraAplicadaSINQuitarLosProductosDelInventarioToolStripMenuItem.Enabled = False
            EliminarCompraNoAplicadaSinAplicarToolStripMenuItem1.Enabled = False
            Return True
        Else
            MsgBox("¡Imposible Eliminar la Compra Solicitada!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "No se puede Eliminar Compra")
            Return False
        End If

    End Function
End Class
