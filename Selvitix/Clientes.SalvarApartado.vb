' Saves customer records and manages the layaway ("apartado") items shown in the Db2 grid of the
' Clientes form. Saving validates the form and then either inserts a new customer or builds a
' MySQL UPDATE whose text values are escaped through TextoSql. The layaway rows for the reference
' in lblrefaparta are stored as one set: removing or repricing an item deletes every stored row
' for that reference and rewrites the remaining grid rows through GuardaApartadoProds. slrow2, set
' by SeleccionaApartadoXButs from grid clicks or keys, is the row that the remove action acts on.
Imports MySql.Data.MySqlClient

Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    Private Sub Cmdsalvar_Click(sender As Object, e As EventArgs) Handles cmdsalvar.Click
        If txtnombre.Text = "" Then
            MsgBox("¡Es necesario un Nombre de Cliente!", vbExclamation, "Clientes") : txtnombre.Focus() : Exit Sub
        End If
        ' Dots and dashes are stripped before the empty check, so an ID typed only as "." or "-"
        ' is rejected as missing.
        txtrif.Text = Replace(Trim(txtrif.Text), ".", "")
        txtrif.Text = Replace(Trim(txtrif.Text), "-", "")

        If txtrif.Text = "" Then MsgBox("¡Es necesario un Numero de Identificación / " & IDpais.ToString & "!", vbExclamation, "Clientes") : txtrif.Focus() : Exit Sub
        ' A CheckState of 1 is Checked, so a fixed seller is required only when the box is ticked.
        If chkvendei.CheckState = 1 And txtidvende.Text = "" Then
            MsgBox("¡Si obliga el uso de un vendedor debe especificar el vendedor!", vbExclamation, "Clientes") : chkvendei.Focus() : Exit Sub
        End If
        ' The credit limit is checked here because it is later converted with CDbl in both the
        ' insert and the update, and a non-numeric value would make that conversion fail.
        If IsNumeric(txtlimite.Text) = False Then MsgBox("¡Limite de credito incorrecto!", vbExclamation, "Clientes") : txtlimite.Focus() : Exit Sub

        ' The layaway currency id is read once and used both for the new customer and for deciding
        ' whether the update may change the stored layaway currency.
        Dim camonedaapar As Byte = DevMonedaID(lblMOnedaApartado.Text)

        ' Toacc set to 0 means create mode; any other value updates the customer identified by
        ' lblidcl.
        If Toacc = 0 Then
            If CrearClienteNuevo(0, txtrif.Text, txtnombre.Text, txtdir.Text, txtcity.Text, txtestado.Text, txttel.Text, txtemail.Text, txtobserva.Text, chkstatus.CheckState, chkagente.CheckState, "", "", CDbl(LblTotalDeuda.Text), CDbl(txtlimite.Text), CDbl(txtrecordbs.Text), CDbl(txtultimabs.Text), txtdesdef.Text, txtcompraf.Text, txtfcredito.Text, txtidvende.Text, Replace(txtvenden.Text, "'", "´"), chkvendei.CheckState, TxtMenbresia.Text, 0, 0, 0, 0, Val(txtidgrupo.Text), Val(cmbpriceaplica.Tag), Val(chkvencidas.CheckState), 0, "", "", 0, 0, 0, 0, "", txtddn.Text, Cmbclass.Text, "", 0, "", Esther.DevContribuyeINT(cmbcontribuye.Text), Esther.DevIdentificaINT(cmbidentifica.Text), Esther.DevjuridicoINT(cmbjuridica.Text), lblextradatos.Text, "", camonedaapar) = True Then

                ' When Sucuryes is 1, the change is queued for branch sync with operation code 6,
                ' keyed by the ID with apostrophes replaced.
                MsgBox("¡Cliente Almacenado satisfactoriamente!", vbInformation, "Clientes") : If Sucuryes = 1 Then EntornoSucursalPrepara(6, Replace(txtrif.Text, "'", "´"), "", 0, False)
                ' A new customer is reloaded by its ID with mode 1, while an update reloads by
                ' numeric id with mode 0.
                FindCliente(txtrif.Text, 1)
            Else
                MsgBox("¡No se pudo crear el Cliente!", vbExclamation, "proceso fallido") : Exit Sub
            End If
        Else
            Dim mfstatusdeactive As String = lbldateinactive.Text
            ' An empty inactive date falls back to a fixed placeholder so FechaFormatedYMD always
            ' receives a date.
            If mfstatusdeactive = "" Then mfstatusdeactive = "1999-01-01"

            ' Unchecking the status box stamps the inactive date with the current cash-register
            ' date shown on Main.
            If chkstatus.CheckState = CheckState.Unchecked Then
                mfstatusdeactive = Main.LblFecaja.Text
            End If

            ' When the customer still owes layaway money (deudalo above 0) and the chosen currency
            ' differs from ApartadosEnDivisasShort, camonedaapart is left out of the UPDATE and
            ' ModificarParametrosApartadoaCliente runs after it instead. Example: debt 150 with a
            ' currency change takes this path; debt 0 writes the new currency directly.
            Dim salto As Boolean = False
            Dim deudalo As Double = lbltotalCtaApartados.Text
            Dim consultaAdd As String = ",camonedaapart=" & camonedaapar


            If camonedaapar <> ApartadosEnDivisasShort And deudalo > 0 Then
                salto = True
                consultaAdd = ""
            End If
            ' Apostrophes are replaced with ´ and then escaped. The credit limit is stored in
            ' cpagado, and the extra data is cut to its first 255 characters.
            Dim mys As String = "Update clientes Set  crif ='" & TextoSql(Replace(txtrif.Text, "'", "´")) & "',cnombre ='" & TextoSql(Replace(txtnombre.Text, "'", "´")) & "',cdireccion ='" & TextoSql(Replace(txtdir.Text, "'", "´")) & "',ccity='" & TextoSql(Replace(txtcity.Text, "'", "´")) & "',cprovince='" & TextoSql(Replace(txtestado.Text, "'", "´")) & "',ctelefono ='" & TextoSql(Replace(txttel.Text, "'", "´")) & "',ccorreo ='" & TextoSql(Replace(txtemail.Text, "'", "´")) & "',cobservaciones='" & TextoSql(Replace(txtobserva.Text, "'", "´")) & "',cestado =" & chkstatus.CheckState & ",caplicaiva=" & chkagente.CheckState & ",cdespacho='" & TextoSql(lbldespachos.Text) & "',cpagado=" & PrepararMontosDBLparaDB(CDbl(txtlimite.Text)) & ",cidvende=" & Val(txtidvende.Text) & ",civacio1='" & TextoSql(TxtMenbresia.Text) & "',cvende1='" & TextoSql(Replace(txtvenden.Text, "'", "´")) & "',civendefijo='" & chkvendei.CheckState & "',cigrupo =" & Val(txtidgrupo.Text) & ",climitar=" & Val(cmbpriceaplica.Tag) & ",cfechamaxlim=" & chkvencidas.CheckState & ",cvendesimp=0,cddncode='" & TextoSql(txtddn.Text) & "',cclassfif='" & TextoSql(Cmbclass.Text) & "',cdateinactive='" & FechaFormatedYMD(mfstatusdeactive) & "',ccontribuy=" & Esther.DevContribuyeINT(cmbcontribuye.Text) & ",cidentifica=" & Esther.DevIdentificaINT(cmbidentifica.Text) & ",cjuridic=" & Esther.DevjuridicoINT(cmbjuridica.Text) & consultaAdd & ",cinterndtas='" & TextoSql(Microsoft.VisualBasic.Left(lblextradatos.Text, 255)) & "' where cid=" & Val(lblidcl.Text)
            If CrearVarios(mys, 0) = True Then

                If salto = True Then
                    ModificarParametrosApartadoaCliente(Val(lblidcl.Text))
                End If

                ' For branch sync, operation code 3 receives the full UPDATE text so the same
                ' statement can be replayed.
                MsgBox("¡Cliente Modificado satisfactoriamente!", vbInformation, "Clientes") : If Sucuryes = 1 Then EntornoSucursalPrepara(3, lblidcl.Text, mys, 0, False)
                FindCliente(lblidcl.Text, 0)
            Else
                MsgBox("¡No se pudo modificar el Cliente!", vbExclamation, "proceso fallido") : Exit Sub
            End If
        End If


        ' Only successful saves reach this point, because every failure path exits earlier; the
        ' form goes back to its locked browse state.
        Txtsearch.Enabled = True
        Clientes_block(True)
        cmdsalvar.Enabled = False : cmdcancel.Enabled = False
        lblinforma.Text = ""
        modiavanced = False
    End Sub

    ''' <summary>
    ''' Appending an empty string turns Nothing into an empty string before escaping, so every field
    ''' yields a string.
    ''' </summary>
    Private Shared Function TextoSql(ByVal valor As String) As String
        Return MySqlHelper.EscapeString(valor & "")
    End Function

    Private Sub cmdcancel_Click(sender As Object, e As EventArgs) Handles cmdcancel.Click
        ' Cancel also resets Toacc to 0, so the next save starts in create mode unless something
        ' sets it again.
        Clientes_block(True)
        cmdsalvar.Enabled = False : cmdcancel.Enabled = False : Txtsearch.Enabled = True : btnvende.Enabled = False
        lblinforma.Text = "" : modiavanced = False : Toacc = 0
    End Sub

    Private Sub db2_Click(sender As Object, e As EventArgs) Handles Db2.Click
        SeleccionaApartadoXButs()
    End Sub

    Private Sub db2_KeyUp(sender As Object, e As KeyEventArgs) Handles Db2.KeyUp
        SeleccionaApartadoXButs()
    End Sub

    ''' <summary>
    ''' Click and KeyUp both call this, so moving through the grid with the arrow keys also updates
    ''' slrow2 and enables the item actions.
    ''' </summary>
    Public Sub SeleccionaApartadoXButs()
        If Db2.Rows.Count = 0 Then Exit Sub
        slrow2 = Db2.CurrentRow.Index
        tlremoverItem.Enabled = True
        TlRedefineApartado.Enabled = True
    End Sub

    Private Sub tlremoverItem_Click(sender As Object, e As EventArgs) Handles tlremoverItem.Click
        ' Removal is refused while a customer edit is pending (save button enabled) or when the
        ' grid is empty.
        If cmdsalvar.Enabled = True Then Exit Sub
        If Db2.Rows.Count = 0 Then Exit Sub
        If VerificarOperadoresEnTurno() = False Then : Exit Sub : End If
        ' hrespA is cleared before Seguro runs, and the removal goes ahead only if it is True
        ' afterward.
        hrespA = False : Seguro(44, "Eliminar item de apartados")
        If hrespA = False Then Exit Sub
        tlremoverItem.Enabled = False : TlRedefineApartado.Enabled = False
        Dim tempconsult As Integer
        Dim AllitemsRemovedinStock As New Stock
        ' Column 13 picks how stock is released. A value of 1 releases nothing, 2 calls
        ' Des_Combo_Apartar, and any other value calls Des_Apartar; the quantity comes from column
        ' 15.
        If Db2(13, slrow2).Value = 1 Then
        Else
            If Db2(13, slrow2).Value = 2 Then
                Dim mess As New System.Text.StringBuilder
                ' Rows whose column 1 reads SERVICIO have no stock to release.
                If UCase(Db2(1, slrow2).Value) = "SERVICIO" Then
                Else
                    tempconsult = AllitemsRemovedinStock.Des_Combo_Apartar(Db2(1, slrow2).Value, Db2(0, slrow2).Value, Val(Db2(15, slrow2).Value))
                    ' The stock call must return exactly 1; any other value aborts before any
                    ' pedidos row is deleted.
                    If tempconsult <> 1 Then
                        MsgBox("¡Imposible realizar esta operación!", vbExclamation, "Error de Datos")
                        mess.Append("Codigo: " & Db2(0, slrow2).Value & "  Cant. " & Db2(0, slrow2).Value & vbCrLf)
                        Exit Sub
                    Else
                        ' Serial numbers in column 10 are handed back only when SerIn is set and
                        ' the column is not blank.
                        If SerIn = True And Trim(Db2(10, slrow2).Value) <> Nothing Then
                            Call DevolverSeriales(Trim(Db2(10, slrow2).Value), Db2(1, slrow2).Value)
                        End If
                    End If
                End If
            Else
                Dim mess As New System.Text.StringBuilder
                If UCase(Db2(1, slrow2).Value) = "SERVICIO" Then
                Else
                    tempconsult = AllitemsRemovedinStock.Des_Apartar(Db2(1, slrow2).Value, Db2(0, slrow2).Value, Val(Db2(15, slrow2).Value))
                    If tempconsult <> 1 Then
                        MsgBox("¡Imposible realizar esta operación!", vbExclamation, "Error de Datos")
                        mess.Append("Codigo: " & Db2(0, slrow2).Value & "  Cant. " & Db2(0, slrow2).Value & vbCrLf)
                        Exit Sub
                    Else
                        If SerIn = True And Trim(Db2(10, slrow2).Value) <> Nothing Then
                            Call DevolverSeriales(Trim(Db2(10, slrow2).Value), Db2(1, slrow2).Value)
                        End If
                    End If
                End If
            End If
        End If

        ' Every stored row for this layaway reference is deleted here; the rows still in the grid
        ' are written back below.
        If CrearVarios("delete from pedidos where jid=" & Val(lblrefaparta.Text) & ";", 0) = True Then
            Db2.Rows.RemoveAt(slrow2)
            ' Removing the last item zeroes the customer's layaway debt and flag instead of
            ' rewriting rows.
            If Db2.Rows.Count = 0 Then
                If CrearVarios("UPDATE clientes SET catotaldeuda=0,caaparte='0' where cid=" & Val(lblidcl.Text) & ";", 0) = True Then
                    tab2.SelectTab(0)
                    SumarApartado()
                Else
                    MsgBox("¡No se pudo actualizar la deuda!", vbInformation, "Actualizar deuda")
                End If
            Else
                ' SumarApartado runs first so that lbltotalCtaApartados holds the new total before
                ' it is passed to ReAjustarApartadoaCliente.
                SumarApartado()
                If GuardaApartadoProds(Val(lblrefaparta.Text)) = False Then
                    MsgBox("Ocurrio un Error Grave al Guardar los productos del Apartado", vbExclamation, "Error de Productos")
                    Errores_locales(Err.Number, "No especificado", "Guardando Productos en Apartados, Pedido " & lblrefaparta.Text)
                End If
                If ReAjustarApartadoaCliente(Val(lblidcl.Text), lbltotalCtaApartados.Text) = False Then
                    MsgBox("¡No se pudo actualizar la deuda!", vbInformation, "Actualizar deuda")
                End If
            End If
        End If
        FindCliente(Val(lblidcl.Text), 0)
    End Sub

    ''' <summary>
    ''' Sets the unit price of one row and rewrites the whole layaway. Example: quantity 3 at a new
    ''' price of 10 gives a row total of 30. Returns True only if the delete and the rewrite both
    ''' succeed, and it always reloads the grid from the database.
    ''' </summary>
    Public Function Inst_AjustarItemPriceAparta(ByVal TotalPagado As Double, ByVal IndiceRow As Integer) As Boolean
        Dim Hubochange As Boolean = False
        If CrearVarios("delete from pedidos where jid=" & Val(lblrefaparta.Text), 0) = True Then

            Dim enCant As Double = CDbl(Db2.Rows(IndiceRow).Cells(0).Value)
            Db2.Rows(IndiceRow).Cells(3).Value = My_Formati(TotalPagado, DecTot, 1)
            Dim Acumular As Double = TotalPagado * enCant
            Db2.Rows(IndiceRow).Cells(4).Value = My_Formati(Acumular, DecTot, 1)

            If GuardaApartadoProds(Val(lblrefaparta.Text)) = False Then
                MsgBox("Ocurrio un Error Grave al Guardar los productos del Apartado", vbExclamation, "Error de Productos")
                Errores_locales(Err.Number, "No especificado", "Guardando Productos en Apartados, Pedido " & lblrefaparta.Text)
            Else
                Hubochange = True
            End If

        End If
        Db2.Rows.Clear()
        BuscarApartados(Val(lblrefaparta.Text))
        Return Hubochange
    End Function

    ''' <summary>
    ''' Writes every grid row as a pedidos item for reference ped. A row whose currency (column 36)
    ''' differs from ApartadosEnDivisasShort has its price converted with the Monex1 rate: upward
    ''' when the row currency is 0, downward otherwise. Returns True only when every row is saved.
    ''' Example: 3 rows with 2 saved gives Contador 3 and tot 2, so the result is False. An empty
    ''' grid leaves the result at its default of False.
    ''' </summary>
    Friend Function GuardaApartadoProds(ByVal ped As String) As Boolean
        Dim Contador, Contadors, tot As Integer
        Dim camonedaapar As Byte
        Dim fijapre, Regresiva As Double
        Dim fijacant, factorCambioApart As Double
        Dim Aplicaacumula As Double
        Dim preciotemp As Double = 0.0

        If Db2.Rows.Count > 0 Then
            Contadors = Db2.Rows.Count - 1
            Do Until Contador > Contadors
                camonedaapar = Val(Db2(36, Contador).Value)
                fijapre = CDbl(Db2(3, Contador).Value)
                fijacant = CDbl(Db2(0, Contador).Value)
                factorCambioApart = CDbl(DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                If camonedaapar <> ApartadosEnDivisasShort Then
                    If camonedaapar = 0 Then
                        fijapre = PriceInDifMoneyUPS(fijapre, factorCambioApart)
                    Else
                        fijapre = PriceInDifMoneyDownS(fijapre, factorCambioApart)
                    End If
                End If
                ' The row total is rounded to DecTot decimals from the converted price, not from
                ' the grid's column 4.
                Aplicaacumula = My_Formati(fijapre * fijacant, DecTot, 0)
                Regresiva = 0
                If IsNumeric(Db2(23, Contador).Value) Then
                    Regresiva = Val(Db2(23, Contador).Value)
                End If
                ' Column 23 defaults to 1 when it is not numeric or is zero.
                If Regresiva = 0 Then Regresiva = 1


                ' The description is cut to its first 200 characters.
                If AddItemInPedido(Val(ped), Trim(Main.LblFecaja.Text), Db2(0, Contador).Value, Db2(1, Contador).Value, Microsoft.VisualBasic.Left(Db2(2, Contador).Value, 200), fijapre, Aplicaacumula, Db2(5, Contador).Value, Db2(6, Contador).Value, Db2(7, Contador).Value, Db2(8, Contador).Value, Db2(29, Contador).Value, Db2(28, Contador).Value, Db2(9, Contador).Value, Db2(10, Contador).Value, Db2(11, Contador).Value, Db2(16, Contador).Value, Db2(17, Contador).Value, lblidcl.Text, lblidvende.Text, YoSoy, 0, Val(Db2(12, Contador).Value), Val(Db2(13, Contador).Value), Db2(18, Contador).Value, Db2(14, Contador).Value, Val(Db2(15, Contador).Value), Val(Db2(20, Contador).Value), Val(Db2(21, Contador).Value), Db2(22, Contador).Value, Regresiva, Db2(24, Contador).Value, Db2(26, Contador).Value, Db2(31, Contador).Value, Val(Db2(32, Contador).Value), Db2(33, Contador).Value, camonedaapar, 0, ItemCodeSignatureUnique, preciotemp) = True Then
                    tot = tot + 1
                End If
                Contador = Contador + 1
            Loop
            If Contador = tot Then
                GuardaApartadoProds = True
            Else
                GuardaApartadoProds = False
            End If
        Else
        End If
    End Function

    Private Sub Cmdnuevo_Click(sender As Object, e As EventArgs) Handles TlNuevoApartado.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        ' UpdateHeres runs before lblestado is read, so the day-closed check works on Main's
        ' refreshed state.
        Main.UpdateHeres()
        If Main.lblestado.Text = "Finalizado" Then MsgBox("Día Finalizado, Inicie el día", vbInformation, "Denegado el Acceso") : Exit Sub
        If Soy_Sucursal = True Then MsgBox("¡Función deshabilitada en sucursales!", vbCritical, "Función Deshabilitada en Sucursales") : Exit Sub
        If VerificarOperadoresEnTurno() = False Then : Exit Sub : End If

        ' A customer must be loaded (id of at least 1) before a layaway sale can start.
        If Val(lblidcl.Text) < 1 Then Exit Sub
        ventas.Text = "Ventas por Apartados"
        ventas.ProcesarVentaFacturarToolStripMenuItem.Text = "Procesar Apartado"
        ventas.AgregarClienteToolStripMenuItem.Enabled = False
        ventas.lblidcl.Text = Val(lblidcl.Text)
        ventas.TxtRif.Text = txtrif.Text : ventas.LblNcliente.Text = txtnombre.Text : ventas.TxtDirv.Text = txtdir.Text
        ventas.TxtTelV.Text = txttel.Text : ventas.cmdfacturar.Text = "Apartar "
        ' An existing layaway reference is passed on so the sales form adds to that pedido; 0
        ' starts a new one.
        If Val(lblrefaparta.Text) > 0 Then
            ventas.lblpedido.Text = lblrefaparta.Text
        Else
            ventas.lblpedido.Text = 0
        End If

        ' This form is hidden, not closed, while the sales form runs as an MDI child of Main.
        Me.Hide() : ventas.MdiParent = Main : ventas.Show()
    End Sub
End Class
