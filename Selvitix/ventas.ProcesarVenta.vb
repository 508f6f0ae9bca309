' Handles part of the sales form: it loads this workstation's saved menu settings, shows a price
' breakdown for the selected order line, picks the seller, locks the form's controls, and starts
' the sales process. LocalIniciaConf reads a line-based settings file into menu check states,
' currency choices and a location number, and then applies the user's permissions on top of them.
' The process menu runs a fixed series of guards and then, depending on the form's caption, takes
' one of three paths: a layaway, a consignment handed to another form, or an invoice that ends in
' ProcesarPagoNuevo. ComprobarItemsMaximosOnDoc provides the line-count limit that the invoice
' path checks.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Drawing.Printing
Imports Vmax
Imports System.Web

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads COVLOCAL.DAT from RutaLocal and sets the menu states from it. If the file does not
    ''' exist, nothing is reset or changed.
    ''' </summary>
    Private Sub LocalIniciaConf()
        Dim linea As String
        Dim I As Integer
        If My.Computer.FileSystem.FileExists(RutaLocal.ToString & "COVLOCAL.DAT") Then
            ' Holds the lines of the file in the order they were read, with slots 0 to 14. A file
            ' longer than 15 lines goes past the last slot and throws, and the Catch below only
            ' closes the file.
            Dim AA(14) As String
            ' Sets defaults before reading, so any value the file cannot supply, or that an
            ' exception skips, stays at these states.
            EscogerCantidadToolStripMenuItem.CheckState = CheckState.Unchecked
            SelecionarPreciosToolStripMenuItem.CheckState = CheckState.Unchecked
            TodosLosPreciosToolStripMenuItem.CheckState = CheckState.Checked
            PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = CheckState.Unchecked
            predefinirPrServicio.CheckState = CheckState.Unchecked
            PredefinirPagosMultiplesToolStripMenuItem.CheckState = CheckState.Unchecked
            SoloPrecio1ToolStripMenuItem.CheckState = CheckState.Unchecked
            SoloPrecio2ToolStripMenuItem.CheckState = CheckState.Unchecked
            SoloPrecio3ToolStripMenuItem.CheckState = CheckState.Unchecked
            SoloPrecio4ToolStripMenuItem.CheckState = CheckState.Unchecked
            lblubica.Text = 0
            mnushowmsgothers.CheckState = CheckState.Unchecked
            mnumoneda1.Checked = False
            mnumoneda2.Checked = False
            mnumoneda3.Checked = False
            mnuConsult1.Checked = False
            MnuConsult2.Checked = False
            MnuConsult3.Checked = False
            EnMonedaActualToolStripMenuItem.Checked = False
            EnMonedaAToolStripMenuItem.Checked = False
            EnMonedaBToolStripMenuItem.Checked = False
            Try
                FileOpen(1, RutaLocal.ToString & "COVLOCAL.DAT", OpenMode.Input)
                Do While Not EOF(1)
                    linea = LineInput(1)
                    ' Drops the first character of each line and keeps the rest. Slot 0 is filled
                    ' but never read below, so the settings start at the second line.
                    AA(I) = Mid$(linea, 2)
                    I = I + 1
                Loop
                FileClose(1)
                ' Val turns the stored text into the CheckState number: "0" is Unchecked, "1" is
                ' Checked and "2" is Indeterminate.
                EscogerCantidadToolStripMenuItem.CheckState = Val(AA(1))
                SelecionarPreciosToolStripMenuItem.CheckState = Val(AA(2))
                ' Slot 3 chooses a single price list from 1 to 4. Any other number leaves "all
                ' prices" checked, and when SiDifPriceXCaja is off the number is forced to 0.
                Dim Numeroprecio As Int16 = Val(AA(3))
                If SiDifPriceXCaja Then
                    If Numeroprecio = 1 Then
                        TodosLosPreciosToolStripMenuItem.CheckState = CheckState.Unchecked
                        SoloPrecio1ToolStripMenuItem.CheckState = CheckState.Checked
                    ElseIf Numeroprecio = 2 Then
                        TodosLosPreciosToolStripMenuItem.CheckState = CheckState.Unchecked
                        SoloPrecio2ToolStripMenuItem.CheckState = CheckState.Checked
                    ElseIf Numeroprecio = 3 Then
                        TodosLosPreciosToolStripMenuItem.CheckState = CheckState.Unchecked
                        SoloPrecio3ToolStripMenuItem.CheckState = CheckState.Checked
                    ElseIf Numeroprecio = 4 Then
                        TodosLosPreciosToolStripMenuItem.CheckState = CheckState.Unchecked
                        SoloPrecio4ToolStripMenuItem.CheckState = CheckState.Checked
                    End If
                Else
                    Numeroprecio = 0
                End If
                ' The chosen price number is kept in the Tag of the all-prices item, so other code
                ' can read it without checking the four single-price items.
                TodosLosPreciosToolStripMenuItem.Tag = Numeroprecio
                PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState = Val(AA(4))
                predefinirPrServicio.CheckState = Val(AA(5))
                PredefinirPagosMultiplesToolStripMenuItem.CheckState = Val(AA(6))
                ' Currency fields are three-character flags: "010" selects the second option and
                ' "001" the third. Anything else, including an empty or missing line, selects the
                ' first.
                If AA(7) = "010" Then
                    EnMonedaAToolStripMenuItem.Checked = True
                ElseIf AA(7) = "001" Then
                    EnMonedaBToolStripMenuItem.Checked = True
                Else
                    EnMonedaActualToolStripMenuItem.Checked = True
                End If
                If AA(8) = "010" Then
                    mnumoneda2.Checked = True
                    lblmoneda.Text = Monex1.ToString
                ElseIf AA(8) = "001" Then
                    mnumoneda3.Checked = True
                    lblmoneda.Text = Monex2.ToString
                Else
                    mnumoneda1.Checked = True
                    lblmoneda.Text = Mone.ToString
                End If
                ' When OtraMonedaFac is off, the block below forces the local currency whatever
                ' the file said, and it also overwrites lblmoneda.
                If OtraMonedaFac = False Then
                    If mnumoneda2.Visible = False Or mnumoneda3.Visible = False Then
                        mnumoneda1.Checked = True
                    End If
                End If
                If OtraMonedaFac = False Then
                    lblmoneda.Text = Mone.ToString
                    mnumoneda1.CheckState = CheckState.Checked
                    mnumoneda2.CheckState = CheckState.Unchecked
                    mnumoneda3.CheckState = CheckState.Unchecked
                End If
                ' Location number from slot 9. A value above 10 falls back to 0, so saving 12
                ' loads as location 0.
                lblubica.Text = Val(AA(9))
                If Val(lblubica.Text) > 10 Then lblubica.Text = 0
                mnushowmsgothers.CheckState = Val(AA(10))
                ' Slot 11 also sets MonedaAlgoritmo to 0, 1 or 2, matching the checked consult
                ' item.
                If AA(11) = "010" Then
                    MnuConsult2.Checked = True
                    MonedaAlgoritmo = 1
                ElseIf AA(11) = "001" Then
                    MnuConsult3.Checked = True
                    MonedaAlgoritmo = 2
                Else
                    mnuConsult1.Checked = True
                    MonedaAlgoritmo = 0
                End If
                ' Permissions take priority over saved state: a saved "1" for quantity selection
                ' or price selection is cleared when SiNoF2Ventas or YesF7 is off.
                If SiNoF2Ventas = False Then EscogerCantidadToolStripMenuItem.CheckState = CheckState.Unchecked
                If YesF7 = False Then SelecionarPreciosToolStripMenuItem.CheckState = CheckState.Unchecked
                ' Passes the final location, after the limit of 10 has been applied, to
                ' Locldepositos.
                Locldepositos(Val(lblubica.Text), True)
            Catch ex As Exception
                FileClose(1)
            End Try
        End If
    End Sub
    Private Sub VerPrecioAlCambioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerPrecioAlCambioToolStripMenuItem.Click
        Mostrardetallitos()
    End Sub
    ''' <summary>
    ''' Builds a message box for the selected row, Slrow, from grid columns: 2 is the description
    ''' (cut to 20 characters), 0 is the quantity, 3 and 4 are the two prices, 5 is the tax key and
    ''' 6 is the unit of measure. It returns with no message when the grid is empty or the column 3
    ''' price is zero.
    ''' </summary>
    Public Sub Mostrardetallitos()
        Dim SBmens As New StringBuilder
        Dim PrecioSinIVa As Double
        Dim PrecioSiniva2 As Double
        If db1.Rows.Count < 1 Then Exit Sub
        PrecioSinIVa = db1.Item(3, Slrow).Value
        PrecioSiniva2 = db1.Item(4, Slrow).Value
        If PrecioSinIVa = 0 Then Exit Sub
        ' Turns the tax key in column 5 into a numeric rate. The rate is only used below when
        ' YesIva is set.
        Dim TasaImpuesto As Double = DevTaxNowValorDbl(db1.Item(5, Slrow).Value)
        Dim TextM As String = "Con " & IVApais.ToString & " Incluido"
        ' When YesIva is set, both prices are multiplied by (1 + rate) and rounded to DecTot
        ' decimals, and the heading switches from "Con" to "Sin".
        If YesIva = True Then
            ' Val always reads "." as the decimal point, so the comma or dot that Format may produce
            ' is removed. Example: TasaImpuesto 16 formats to "16,00", becomes "1.1600", and Val gives
            ' 1.16. A rate of 8 gives 1.08. The "00.00" pattern keeps two integer digits, so this
            ' only holds for rates below 100.
            PrecioSinIVa = My_Formati(PrecioSinIVa * Val("1." & Replace(Replace(Format(TasaImpuesto, "00.00"), ",", ""), ".", "")), DecTot, 0)
            PrecioSiniva2 = My_Formati(PrecioSiniva2 * Val("1." & Replace(Replace(Format(TasaImpuesto, "00.00"), ",", ""), ".", "")), DecTot, 0)
            TextM = "Sin " & IVApais.ToString & " Incluido"
        End If
        Dim measage As String = db1.Item(6, Slrow).Value
        Dim VendeEn As String
        SBmens.Append(Strings.Left(db1.Item(2, Slrow).Value, 20) & vbCrLf)
        SBmens.Append(TextM & vbCrLf)
        SBmens.Append("Cantidad: " & db1.Item(0, Slrow).Value & " " & measage & vbCrLf & vbCrLf)
        VendeEn = "Total precio del producto por " & measage & " en " & Mone.ToString & " " & My_Formati(PrecioSinIVa, DecTot, 1) & vbCrLf
        SBmens.Append(VendeEn)
        ' With PvpEnOtraMOneda, each price is also converted into Monex1 and Monex2 at their
        ' collection exchange rates through PriceInDifMoneyDownS.
        If PvpEnOtraMOneda Then
            VendeEn = "Total precio del producto por " & measage & " en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(PrecioSinIVa, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1) & vbCrLf
            SBmens.Append(VendeEn)
            VendeEn = "Total precio del producto por " & measage & " en " & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(PrecioSinIVa, DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), DecTot, 1) & vbCrLf
            SBmens.Append(VendeEn)
        End If
        ' The column 4 value is shown as the final price, after a blank line, followed by the same
        ' currency conversions when enabled.
        VendeEn = vbCrLf & "Total precio final del producto en " & Mone.ToString & " " & My_Formati(PrecioSiniva2, DecTot, 1) & vbCrLf
        SBmens.Append(VendeEn)
        If PvpEnOtraMOneda Then
            VendeEn = "Total precio final del producto en " & Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(PrecioSiniva2, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1) & vbCrLf
            SBmens.Append(VendeEn)
            VendeEn = "Total precio final del producto en " & Monex2.ToString & " " & My_Formati(PriceInDifMoneyDownS(PrecioSiniva2, DevMonedaValorcambioDeCobroDBL(Monex2.ToString)), DecTot, 1) & vbCrLf
            SBmens.Append(VendeEn)
        End If
        MsgBox(SBmens.ToString, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Detalle del producto Seleccionado")
    End Sub
    ''' <summary>
    ''' Switches the check state by hand on each click. LocalIniciaConf loads this state from slot
    ''' 10 of the settings file.
    ''' </summary>
    Private Sub mnushowmsgothers_Click(sender As Object, e As EventArgs) Handles mnushowmsgothers.Click
        If mnushowmsgothers.CheckState = CheckState.Checked Then
            mnushowmsgothers.CheckState = CheckState.Unchecked
        Else
            mnushowmsgothers.CheckState = CheckState.Checked
        End If
    End Sub
    ''' <summary>
    ''' Opens the seller list only when PrepararListados(23) reports data. Otherwise the list form
    ''' is disposed and a warning is shown.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MnuSealsee.Click
        If Listasimple.PrepararListados(23) = True Then
            Listasimple.ShowDialog()
        Else
            Listasimple.Dispose()
            MsgBox("¡No existen Vendedores disponibles!", vbExclamation, "Error de Datos")
        End If
        ' Runs whether or not the list was shown, and refreshes the seller name from whatever ID
        ' lblvendId holds when it is above zero.
        If Val(lblvendId.Text) > 0 Then LblSealsOne.Text = RellenarVendedorSTR(Val(lblvendId.Text))
    End Sub
    ''' <summary>
    ''' Turns the order, print, search, customer and invoice controls on or off together. The
    ''' move-items menu entry is not disabled; while the others are off, its caption changes so the
    ''' same entry serves to cancel the move.
    ''' </summary>
    Public Sub BloquearTodoLodemas(ByVal truep As Boolean)
        tlopenpedido.Enabled = truep
        cmdfacturar.Enabled = truep
        ProcesarVentaFacturarToolStripMenuItem.Enabled = truep
        AbrirPedidoToolStripMenuItem.Enabled = truep
        EliminarEstaPosibleVentaToolStripMenuItem.Enabled = truep
        OpcionesToolStripMenuItem.Enabled = truep
        ActualizarTodosLosPreciosDelPedidoTarjetaToolStripMenuItem.Enabled = truep
        ExportarDatosDelPedidoToolStripMenuItem.Enabled = truep
        ImprimirComoPedidoToolStripMenuItem.Enabled = truep
        TlPrint.Enabled = truep
        ToolStripButton6.Enabled = truep
        txtsearch.Enabled = truep
        tladdcustom.Enabled = truep
        If truep = False Then
            MoverItemsAUnNuevoPedidoToolStripMenuItem.Text = "Cancelar Mover Items a un nuevo Pedido"
        Else
            MoverItemsAUnNuevoPedidoToolStripMenuItem.Text = "Mover Items a un nuevo Pedido"
        End If
    End Sub
    ''' <summary>
    ''' Runs the guards in order, and the first one that fails ends the process: day finished,
    ''' branch office, remote company, required customer, required seller, empty order or zero
    ''' total, and missing serials. It then branches on the form caption.
    ''' </summary>
    Private Sub ProcesarVentaFacturarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProcesarVentaFacturarToolStripMenuItem.Click
        ' Refreshes Main before its status label is compared with "Finalizado".
        Main.UpdateHeres()
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        If Soy_Sucursal = True Then
            MsgBox("¡Función deshabilitada en sucursales!", MsgBoxStyle.Critical, "Función Deshabilitada en Sucursales")
            Exit Sub
        End If
        If WhereIam = True Then
            MsgBox("¡Función deshabilitada para Empresa Remota!", MsgBoxStyle.Critical, "No permitido para: " & Ser_localHost)
            Exit Sub
        End If
        If exigeClienteVentas = True Then
            If LblNcliente.Text = "" Then
                ' In robot mode a missing customer is filled with a fixed test RIF. When
                ' LocalCliente returns False, a placeholder name is set so the check passes.
                If ModoRobot = 1 Then
                    TxtRif.Text = "123456"
                    If LocalCliente(TxtRif.Text, 1) = False Then
                        LblNcliente.Text = "Cliente de Prueba Robot"
                    End If
                Else
                    MsgBox("¡Debe especificar un Cliente para continuar!", MsgBoxStyle.Exclamation, "Datos imcompletos")
                    TxtRif.Focus()
                    Exit Sub
                End If
            End If
        End If
        If LovenDen = True And exigeVendedorAntesItems = True Then
            If Val(lblvendId.Text) = 0 Then
                If ModoRobot = 1 Then
                    lblvendId.Text = 1
                Else
                    MsgBox("¡Debe seleccionar un Vendedor para continuar!", MsgBoxStyle.Exclamation, "Falta el vendedor")
                    Exit Sub
                End If
            End If
        End If
        ' A grid with rows but a total of zero or less is also rejected.
        If db1.Rows.Count = 0 Or Lbltotalventa.Text <= 0 Then
            MsgBox("¡No hay productos o valores para procesar!", MsgBoxStyle.Exclamation, "No se ha definido nada en el pedido")
            Exit Sub
        End If
        ' Shows its message without leaving the method, so processing continues.
        If SoyFacturadorPOSCaja = 0 Then MsgBox("¡Equipo No autorizado como CAJA - POS según el plan adquirido de Renovación!", MsgBoxStyle.Critical, "Función no permitida para este Equipos")
        If Comprobar_serialesV() = True Then
            MsgBox("¡Debe especificar los seriales de los productos correspondientes!", MsgBoxStyle.Exclamation, "Faltan seriales")
            Exit Sub
        End If
        'Venta de Apartado
        If Text = "Ventas por Apartados" Then
            If Val(lblidcl.Text) = 0 Then
                MsgBox("¡No hay ningún Cliente asignado!", MsgBoxStyle.Exclamation, "Debe existir un cliente para esta operación")
                Exit Sub
            End If
            Dim Pregunta As String = "¿Desea procesar un apartado a: " & vbCrLf & LblNcliente.Text & "?"
            Dim nre As Int16
            nre = MsgBox(Pregunta, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Cliente ID # " & lblidcl.Text)
            If nre = vbNo Then Exit Sub
            TrazasLogs("Inicia proceso de Apartado" & "|Pedido: " & lblpedido.Text & "|Procesado para Apartado x Monto Total " & Lbltotalventa.Text)
            ' The order's list entry is deleted first, and only when that and
            ' IncluirApartadoaCliente both succeed are the items reserved. If either step returns
            ' False, nothing is reserved and the form stays open with no message.
            If CrearVarios("delete from listadopedidos where jid=" & Val(lblpedido.Text) & "", 0) = True Then
                If IncluirApartadoaCliente(Val(lblidcl.Text), Val(lblpedido.Text), Main.LblFecaja.Text) = True Then
                    ' When ApartadosEnDivisasShort is above zero, the order items are converted
                    ' using the Monex1 collection rate before the reservation loop.
                    If ApartadosEnDivisasShort > 0 Then ConvertirenItemsApartadosConsigna(Val(lblpedido.Text), ApartadosEnDivisasShort, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                    For I As Integer = 0 To db1.Rows.Count - 1
                        ' Column 13 is the item type: 1 is a service and is skipped, 2 is a combo
                        ' and is reserved with the extra value from column 15, and any other value
                        ' is reserved as a single product from column 1 with the quantity in
                        ' column 0.
                        If db1.Item(13, I).Value = 1 Then       'Servicios
                        ElseIf db1.Item(13, I).Value = 2 Then   'Articulos o combos
                            Pro.Set_Combo_Apartar(db1.Item(1, I).Value, db1.Item(0, I).Value, Val(db1.Item(15, I).Value))
                        Else                                  'Articulos o productos unicos
                            Pro.Set_Apartar(db1.Item(1, I).Value, db1.Item(0, I).Value)
                        End If
                    Next
                    MsgBox("¡Apartado creado satisfactoriamente!", MsgBoxStyle.Information, "Apartado")
                    TrazasLogs("Finaliza proceso de Apartado" & "|Pedido: " & lblpedido.Text & "|Procesado para Apartado Satisfactorio x Monto Total " & Lbltotalventa.Text)
                    Clientes.FindCliente(lblidcl.Text, 0)
                    Clientes.Show()
                    ' Clears the grid and recalculates the totals before closing, then opens the
                    ' customer's record.
                    db1.Rows.Clear()
                    AutosumaFac()
                    Me.Close()
                    Me.Dispose()
                    Exit Sub
                End If
            End If
            'Consignaciones
        ElseIf Text = "Nuevo pedido de Consignación" Then
            If Val(lblidcl.Text) = 0 Then
                MsgBox("¡No hay ningún Cliente asignado!", MsgBoxStyle.Exclamation, "Debe existir un cliente para esta operación")
                Exit Sub
            End If
            Dim Pregunta As String = "¿Desea procesar este pedido de Consignación al Cliente: " & LblNcliente.Text & "?"
            Dim nre As Int16
            nre = MsgBox(Pregunta, MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Cliente ID # " & lblidcl.Text)
            If nre = vbNo Then Exit Sub
            TrazasLogs("Inicio proceso de Consignación" & "|Pedido: " & lblpedido.Text & "|Procesando Consignación x Monto Total " & Lbltotalventa.Text)
            ' Copies the customer and consignment number to ConsignaProcess, which continues the
            ' process in its modal dialog. The number is also kept in lblnro.Tag.
            ConsignaProcess.lblidcliente.Text = Val(lblidcl.Text)
            ConsignaProcess.lblp1.Text = LblNcliente.Text
            ConsignaProcess.lblrif.Text = TxtRif.Text
            ConsignaProcess.lblnro.Text = Val(lblconsinanro.Text)
            ConsignaProcess.lblnro.Tag = Val(lblconsinanro.Text)
            ConsignaProcess.ShowDialog()
            Exit Sub
            'Procesamos venta
        Else
            TrazasLogs("Inicio proceso de Facturación" & "|Pedido: " & lblpedido.Text & "|Inicio de proceso de Facturación x Monto Total " & Lbltotalventa.Text)
            If NlimiteItems > 0 Then
                Dim NlimiteconLotesdos As String = ""
                If NlimiteconLotes = True Then NlimiteconLotesdos = " incluyendo la linea de Lotes"
                ' Uses the strict check (argument 1): with a limit of 20, exactly 20 lines still
                ' passes, and 21 is blocked.
                If ComprobarItemsMaximosOnDoc(1) = True Then
                    MsgBox("¡Los items incluidos superan o igualan el maximo de Items para facturar" & NlimiteconLotesdos & "!", MsgBoxStyle.Exclamation, "Items supera el maximo permitido de " & NlimiteItems)
                    Exit Sub
                End If
            End If
            ' A missing import file number only warns. Answering Yes invoices without it.
            If MOdAduana <> 0 Then
                If lblExpedienteIMport.Text = "" Then
                    MsgBox("¡No se ha definido el Número de expdiente de Importación Vinculado a la facturación!", MsgBoxStyle.Exclamation, "Datos Incompletos")
                    Dim Reb As Int16
                    Reb = MsgBox("¿Desea facturar sin determinar los datos de Importación en esta ocasión?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.Critical, "Faltan los datos de Importación")
                    If Reb = vbNo Then Exit Sub
                End If
            End If
            If Pfiscal Then
                ' The fiscal printer is recognized only when the configured printer name starts
                ' with the 16 characters "Impresora Fiscal".
                If Strings.Left(ImpFact.ToString, 16) <> "Impresora Fiscal" Then
                    MsgBox("¡No se ha detectado la Impresora Fiscal!", MsgBoxStyle.Critical, "Impresora Fiscal")
                    Exit Sub
                End If
                ' PFNerror is cleared before the printer calls so that any communication error
                ' they set can be detected afterwards.
                PFNerror = False
                Dim PrecargarDatametodospf As New Fiscales : PrecargarDatametodospf.Get_FuncionesPF(ImpFact.ToString, 0)
                ' If the printer date and time cannot be read, the printer is initialized and the
                ' read is tried once more. A second failure exits without a message.
                If PrecargarDatametodospf.Get_fechayhoraPF(ImpFact.ToString) = False Then
                    PrecargarDatametodospf.Set_IniciaPF(ImpFact.ToString)
                    If PrecargarDatametodospf.Get_fechayhoraPF(ImpFact.ToString) = False Then Exit Sub
                End If
                If PFNerror = True Then
                    MsgBox("No hay comunicación con la Impresora", MsgBoxStyle.Critical, "Impresora Fiscal")
                    Exit Sub
                End If
            Else
                ' Without a fiscal printer, a program date that differs from the computer date
                ' only produces a warning. Invoicing still continues to ProcesarPagoNuevo.
                If Main.LblFecaja.Text <> Today.Date.ToString("dd/MM/yyyy") Then
                    MsgBox("¡La fecha del programa: " & Main.LblFecaja.Text & " es diferente a la fecha del computador: " & Today.Date & ", Tenga este detalle en consideración antes de facturar!", MsgBoxStyle.Exclamation, "Fecha del programa distinta a la fecha del computador")
                End If
            End If
            ProcesarPagoNuevo()
        End If
    End Sub
    ''' <summary>
    ''' Counts order lines from lblrenglon.Text and, when NlimiteconLotes is set, adds the lot lines
    ''' held in lblrenglon.Tag. Mode 0 flags counts that reach the limit, and any other mode flags
    ''' only counts above it. Example: with a limit of 20, 18 lines and 2 lot lines make 20, which
    ''' mode 0 flags and mode 1 allows. It always returns False when NlimiteItems is 0 or less.
    ''' </summary>
    Private Function ComprobarItemsMaximosOnDoc(ByVal dondecopara As Byte) As Boolean
        Dim ocurrencia As Integer = 0
        Dim savevotle As Boolean = False
        If NlimiteItems > 0 Then
            ocurrencia = Val(lblrenglon.Text)
            If NlimiteconLotes = True Then ocurrencia = ocurrencia + Val(lblrenglon.Tag)
            If dondecopara = 0 Then
                If ocurrencia >= NlimiteItems Then savevotle = True
            Else
                If ocurrencia > NlimiteItems Then savevotle = True
            End If
        End If
        Return savevotle
    End Function
End Class
