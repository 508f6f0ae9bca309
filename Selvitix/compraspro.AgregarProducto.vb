' Handles adding one product line to a purchase on the compraspro form. PulsarBotondeAgregar
' checks the header for a possible duplicate purchase, then the product, prices, tax, quantities
' and lot. It then appends a row to the DbProductos grid and either stores a new purchase or
' updates the current one. Finally it clears the entry fields through LIMPIAR_tODOS and
' LimpiarAbajo. The search box's Enter handler loads the product that feeds these fields, and
' offers to create it in the invent form when the code is not found. lblcompran stays empty until
' the first save, and ExpePreciomenor persists between calls, so both change how later calls
' behave.
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

    Public Sub PulsarBotondeAgregar()
        ' An empty lblcompran means this purchase has not been stored yet. Only then is it checked
        ' against earlier purchases with the same provider id, invoice number and control number.
        If lblcompran.Text = "" Then
            If Me.VerificarSiExisteoNoCompra(Val(txtidprov.Text), Trim(txtnumfac.Text), Trim(txtcontrol.Text)) = True Then
                MsgBox("¡Ya existe una compra previa con estos mismos datos!", MsgBoxStyle.Exclamation, "Existe una posible dualidad con esta compra")
                Exit Sub
            End If
        End If
        ' lbloldcode is filled only when a product has been loaded, so an empty value means
        ' nothing was selected.
        If lbloldcode.Text = "" Then
            MsgBox("¡No hay Ningun Producto especificado!", MsgBoxStyle.Exclamation, "Compras")
            txtsearch.Focus()
            Exit Sub
        End If
        ' A txttipo value of 1 marks a product that cannot be bought directly; it is refused
        ' outright.
        If Val(txttipo.Text) = 1 Then
            MsgBox("¡No puede agregar un producto compuesto a esta compra!", MsgBoxStyle.Exclamation, "Producto Compuesto")
            Exit Sub
        End If
        If Not IsNumeric(txtcosto.Text) Then
            MsgBox("¡Debe especificar un precio de costo válido!", MsgBoxStyle.Exclamation, "Compras")
            txtcosto.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtprecio1.Text) Then
            MsgBox("¡Debe especificar un precio de venta válido!", MsgBoxStyle.Exclamation, "Compras")
            txtprecio1.Focus()
            Exit Sub
        End If
        ' Prices 2 to 5, the lot price and the txtpr fields are optional. Blanks become 0 so the
        ' CDbl and My_Formati conversions in the row below do not fail.
        If Not IsNumeric(txtprecio2.Text) Then
            txtprecio2.Text = 0
        End If
        If Not IsNumeric(txtprecio3.Text) Then
            txtprecio3.Text = 0
        End If
        If Not IsNumeric(txtprecio4.Text) Then
            txtprecio4.Text = 0
        End If
        If Not IsNumeric(txtprecio5.Text) Then
            txtprecio5.Text = 0
        End If
        If Not IsNumeric(lblpreciolote.Text) Then
            lblpreciolote.Text = 0
        End If
        If Not IsNumeric(txtpr1.Text) Then
            txtpr1.Text = 0
        End If
        If Not IsNumeric(txtpr2.Text) Then
            txtpr2.Text = 0
        End If
        If Not IsNumeric(txtpr3.Text) Then
            txtpr3.Text = 0
        End If
        If Not IsNumeric(txtpr4.Text) Then
            txtpr4.Text = 0
        End If
        If Not IsNumeric(txtpr5.Text) Then
            txtpr5.Text = 0
        End If
        ' Price 1 must be strictly above full cost; prices 2 to 4 are checked only when above 0
        ' and must not be below cost. Once the user accepts any exception, ExpePreciomenor is True
        ' and every later prompt for prices 1 to 4 is skipped, on this and later calls.
        If CDbl(lblpreciop1.Text) <= CDbl(lblcostofullMain.Text) And ExpePreciomenor = False Then
            Dim devx As Int16
            devx = MsgBox("¡El precio de venta (1) es menor O Igual al precio de costo!" + vbNewLine + "¿Desea Permitir esta exepción en Precio(1)?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Compras")
            If devx = vbNo Then
                txtprecio1.Focus()
                Exit Sub
            Else
                ExpePreciomenor = True
            End If
        End If
        ' The label texts are compared to numbers through VB's implicit conversion, so they must
        ' hold numeric text at this point.
        If lblpreciop2.Text > 0 And lblpreciop2.Text < CDbl(lblcostofullMain.Text) And ExpePreciomenor = False Then
            Dim devx As Int16
            devx = MsgBox("¡El precio de venta (2) es menor que el precio de costo!" + vbNewLine + "¿Desea Permitir esta exepción en Precio(2)?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Compras")
            If devx = vbNo Then
                txtprecio2.Focus()
                Exit Sub
            Else
                ExpePreciomenor = True
            End If
        End If
        If lblpreciop3.Text > 0 And lblpreciop3.Text < CDbl(lblcostofullMain.Text) And ExpePreciomenor = False Then
            Dim devx As Int16
            devx = MsgBox("¡El precio de venta (3) es menor que el precio de costo!" + vbNewLine + "¿Desea Permitir esta exepción en Precio(3)?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Compras")
            If devx = vbNo Then
                txtprecio3.Focus()
                Exit Sub
            Else
                ExpePreciomenor = True
            End If
        End If
        If lblpreciop4.Text > 0 And lblpreciop4.Text < CDbl(lblcostofullMain.Text) And ExpePreciomenor = False Then
            Dim devx As Int16
            devx = MsgBox("¡El precio de venta (4) es menor que el precio de costo!" + vbNewLine + "¿Desea Permitir esta exepción en Precio(4)?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "Compras")
            If devx = vbNo Then
                txtprecio4.Focus()
                Exit Sub
            Else
                ExpePreciomenor = True
            End If
        End If
        ' Price 5 is a package price, so it is divided by lblqtyempaque to get a unit price before
        ' comparing with cost. Example: 120 / 12 gives 10, and with a full cost of 11 the add is
        ' refused. No exception can be granted here.
        If lblpreciop5.Text > 0 Then
            Dim preciotot As Double = My_Formati(lblpreciop5.Text / lblqtyempaque.Text, DecTot, 0)
            If preciotot < lblcostofullMain.Text Then
                MsgBox("¡El precio de venta (5) Precio por Empaque de (" & lblqtyempaque.Text & " Unidades) esta incorrecto!", MsgBoxStyle.Exclamation, "Precio calculado por producto=" & preciotot)
                Exit Sub
            End If
        End If
        If cmbivacompra.Text = ModMain.DevTaxNameSTR(1) Or cmbivacompra.Text = ModMain.DevTaxNameSTR(2) Or cmbivacompra.Text = ModMain.DevTaxNameSTR(3) Or cmbivacompra.Text = ModMain.DevTaxNameSTR(0) Then
        Else
            MsgBox("¡Debe seleccionar un impuesto valido para (Precios de Costo)!", MsgBoxStyle.Exclamation, "Compras")
        End If

        ' These run before lbltotexis is read into existu, so the recalculations come first.
        Me.sumarexis()
        Me.AplicarFormula()
        Me.CalculoPreciosVenta()

        Dim existu As Double = lbltotexis.Text
        ' A total quantity of 0 stops the add, so no empty line reaches the grid.
        If existu = 0 Then
            MsgBox("¡No hay cantidades especificadas!", MsgBoxStyle.Exclamation, "Compras")
            txtexistencia.Focus()
            Exit Sub
        End If

        ' A False result means the code is already in the list. The user can still add it again as
        ' a separate line.
        If Me.comprobarCodigO(Me.lbloldcode.Text) = False Then

            MsgBox("¡Ya existe este producto (" & Me.lbloldcode.Text & ") en la lista de Compras!", MsgBoxStyle.Exclamation, "Producto ya existente en la Compra")
            Dim deva As Int16 = MsgBox("¿Desea agregarlo nuevamente en el mismo documento?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Producto ya existente en la Compra")
            If deva = vbNo Then Exit Sub
        End If

        Dim loteelegido As String = "", fechaloteelegido As String = "", lokerstr As String = "", autoimpo As String = ""
        Dim preciolote As Double = 0

        ' A checked lot box with no lot number blocks the add. The Else branch holds all the
        ' remaining add logic, so nothing below runs in that case.
        If chklote.CheckState = CheckState.Checked And txtlote.Text = "" Then
            MsgBox("¡Debe especificar el Numero de Lote de Producto!", MsgBoxStyle.Exclamation, "Datos de Lote")
            txtlote.Focus()
            Exit Sub
        Else
            ' Lot number, date and lot price are captured only when a lot was typed. Otherwise
            ' they stay as empty strings and 0.
            If txtlote.Text <> "" Then
                loteelegido = txtlote.Text.ToUpper
                fechaloteelegido = datelote.Value
                preciolote = lblpreciolote.Text
            End If
            ' The unit cost defaults to lblpcosto1. When the chosen currency equals Mone, the
            ' typed txtcosto is used instead. moveu is then multiplied by existu for the line
            ' total.
            Dim moveu As Double = lblpcosto1.Text
            If cmbtipomenda.Text = Mone.ToString Then
                moveu = txtcosto.Text
            End If

            'AgregarLista de Productos a esta Compra
            Me.DbProductos.Rows.Add("*", existu, Me.lbloldcode.Text, Me.txtdescribe.Text, My_Formati(moveu, DecTot, 1),
           My_Formati(moveu * existu, DecTot, 1), My_Formati(lblcostofullMain.Text, DecTot, 1), My_Formati(lblcostofacttrans.Text, DecTot, 1),
           My_Formati(lblcostofacttrans.Text * existu, DecTot, 1),
           My_Formati(lblCostoOtrMoney.Text, DecTot, 1), My_Formati(txtprecio1.Text, DecTot, 1), My_Formati(txtpr1.Text, DecTot, 1),
           My_Formati(txtprecio2.Text, DecTot, 1), My_Formati(txtpr2.Text, DecTot, 1), My_Formati(txtprecio3.Text, DecTot, 1), My_Formati(txtpr3.Text, DecTot, 1),
           My_Formati(txtprecio4.Text, DecTot, 1), My_Formati(txtpr4.Text, DecTot, 1), My_Formati(txtprecio5.Text, DecTot, 1), My_Formati(txtpr5.Text, DecTot, 1),
           lblmoneoficial.Text, CDbl(lbltscambio.Text), CDbl(lbldesa.Text), cmbivacompra.Text, txtdateemite.Text,
           txtnumfac.Text, txtidprov.Text, "", CDbl(txtexistencia.Text), CDbl(txtdeposito1.Text), CDbl(txtdeposito2.Text),
           CDbl(txtdeposito3.Text), 0, lblivapventa.Text, cmbunidas.Text, lblderiva.Text, Val(chktipoprod.CheckState),
           loteelegido, fechaloteelegido, lokerstr, autoimpo, My_Formati(preciolote, DecTot, 1), lbldeparta.Text, Me.lblsubdeparta.Text, CDbl(lbldesb.Text), CDbl(lbldesc.Text), CDbl(lbldesd.Text),
           lblref.Text, CDbl(txtdeposito4.Text), CDbl(txtdeposito5.Text), CDbl(txtdeposito6.Text), CDbl(txtdeposito7.Text), CDbl(txtdeposito8.Text), CDbl(txtdeposito9.Text), CDbl(txtdeposito10.Text), CDbl(txtcosto.Text))
            'EN EL CASO DE QUE ESTA SEA LA PRIMERA COMPRA CON ESTE CODIGO
            SumarCompra()
            ' On the first product of a new purchase, the invoice, date and provider go into the
            ' last-purchase labels. The purchase is created with Val("") = 0 and the save, cancel,
            ' apply and adjust buttons are enabled. Later products update the stored purchase
            ' through GuardaCompraDatos instead.
            If lblcompran.Text = "" Then
                lblfact1.Text = txtnumfac.Text
                lblfecha1.Text = txtdateemite.Text
                lblprov1.Text = txtprov.Text
                ' The exchange rate is copied to txtnaci only when it is numeric and greater than
                ' 0, so a missing rate leaves txtnaci unchanged.
                If IsNumeric(lbltscambio.Text) Then
                    If lbltscambio.Text > 0 Then 'SI ESTA COMPRA TIENE DATO DE TIPO DE CAMBIO
                        txtnaci.Text = lbltscambio.Text
                    End If
                End If
                Me.AlmacenarDatosCompra(Val(lblcompran.Text), True)
                tlsalvar.Enabled = True
                tlcancel.Enabled = True
                tlaplicar.Enabled = True
                tlbaseajuste.Enabled = True
            Else
                GuardaCompraDatos(lblcompran.Text)
            End If
            ' The entry fields are cleared and the focus goes back to the search box for the next
            ' product.
            LIMPIAR_tODOS(True, False)
            LimpiarAbajo()
            sumarexis()
            txtsearch.Text = ""
            txtsearch.Focus()
            ' When lblpaneloc is 1, lblvoypor works as a counter. It is advanced by one and passed
            ' to PrepararImportadelotrolado to load the next item.
            If Val(lblpaneloc.Text) = 1 Then
                lblvoypor.Text = Val(lblvoypor.Text) + 1
                PrepararImportadelotrolado(Val(lblvoypor.Text))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The click only delegates, so the same add path can be started without the button.
    ''' </summary>
    Private Sub btnagregaprod_Click(sender As Object, e As EventArgs) Handles btnagregaprod.Click
        Me.PulsarBotondeAgregar()
    End Sub

    ''' <summary>
    ''' Resets discounts, prices, quantities, the ten deposit fields, lot data and costs to defaults
    ''' after a line is added. lblderiva goes back to 1 and the lot date takes the date shown in
    ''' Main.LblFecaja.
    ''' </summary>
    Sub LimpiarAbajo()
        lbldesa.Text = 0
        lbldesb.Text = 0
        lbldesc.Text = 0
        lbldesd.Text = 0
        lblmtpledcto.Text = "Sin Descuentos en Costo"
        txtprecio1.Text = ""
        txtprecio2.Text = ""
        txtprecio3.Text = ""
        txtprecio4.Text = ""
        txtprecio5.Text = ""
        lblpreciop1.Text = 0
        lblpreciop2.Text = 0
        lblpreciop3.Text = 0
        lblpreciop4.Text = 0
        lblpreciop5.Text = 0
        txtexistencia.Text = 0
        txtdeposito1.Text = 0
        txtdeposito2.Text = 0
        txtdeposito3.Text = 0

        txtdeposito4.Text = 0
        txtdeposito5.Text = 0
        txtdeposito6.Text = 0
        txtdeposito7.Text = 0
        txtdeposito8.Text = 0
        txtdeposito9.Text = 0
        txtdeposito10.Text = 0

        txtlote.Text = ""
        ' Main.LblFecaja.Text is assigned to a date value, so it must hold text that converts to a
        ' date.
        datelote.Value = Main.LblFecaja.Text
        lblpreciolote.Text = 0
        cmbpricelote.Text = "No Especificar"
        lbltalla.Text = 0
        lblcolor.Text = 0
        lblderiva.Text = 1
        Me.lblcostofullMain.Text = 0
        Me.lblCostoOtrMoney.Text = 0
        Me.txtcosto.Text = ""
    End Sub

    Private Sub Txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        'Presiono Codigo de Barras
        If txtsearch.Text = "" Then
            Exit Sub
        Else
            ' Only the Enter key starts a search. Single quotes are stripped from the code before
            ' the lookup.
            If e.KeyChar = ChrW(Keys.Return) Then
                txtsearch.Text = Replace(txtsearch.Text, "'", "")
                Dim res As Boolean = False
                ' The search mode follows Label6: 1 when it reads "Ref...", otherwise 0.
                If Label6.Text = "Ref..." Then
                    res = Buscar_producto_enCompras(txtsearch.Text, 1)
                Else
                    res = Buscar_producto_enCompras(txtsearch.Text, 0)
                End If

                If res = False Then ' registrado= Falso , no existe el Codigo de barras 
                    MsgBox("¡El Código " & txtsearch.Text & ",solicitado no existe!", MsgBoxStyle.Exclamation, "Producto No existente")
                    ' Creating a product is offered only when KeepLock is False. The invent form
                    ' gets the provider id and name in its Tags, and its search and Button1 are
                    ' disabled. It opens on the first tab, preloaded with the upper-cased code, as
                    ' a child of Main.
                    If KeepLock = False Then
                        Dim option1 As Integer = MsgBox("¿Desea crear este producto?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Crear Producto Nuevo")
                        If option1 = vbYes Then
                            invent.lblcrearaqui.Text = 1
                            invent.txtidprovee.Tag = txtidprov.Text
                            invent.txtprovee.Tag = txtprov.Text.ToUpper
                            invent.Button1.Enabled = False
                            invent.txtsearch.Enabled = False
                            invent.TabControl1.SelectTab(0)
                            invent.CrearFromCompras(txtsearch.Text.ToUpper)
                            invent.MdiParent = Main
                            invent.Show()
                        End If
                    End If

                End If

            End If
        End If
    End Sub

End Class
