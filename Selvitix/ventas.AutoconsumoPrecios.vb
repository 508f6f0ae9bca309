' Turns the current sale into an own-consumption write-off and handles the sales form's currency,
' price-level and printing menu options. The own-consumption path starts in the menu handler,
' which checks the day, the total and a permission before opening the UsoPropio dialog.
' ProcesarUnAutoconsumoPorLaTotalidad walks every grid row, calling EjercePrecion for rows that
' affect stock, and then AutOreporte1Ajuste to file one adjustment under a shared document number.
' The currency and price menus act as exclusive choices gated by Seguro and HrespA, and
' LocalSaveConf writes their states to a positional local file.
Imports MySql.Data.MySqlClient

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

#Region "CONTROLES INICIALES"

    ''' <summary>
    ''' Makes the three "EnMoneda" items behave as one exclusive choice; LocalSaveConf stores all
    ''' three states together on one line.
    ''' </summary>
    Private Sub EnMonedaBToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnMonedaBToolStripMenuItem.Click
        EnMonedaActualToolStripMenuItem.Checked = False
        EnMonedaAToolStripMenuItem.Checked = False
        EnMonedaBToolStripMenuItem.Checked = True

    End Sub

    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click
        ImprimirPedidoOtrMoney()
    End Sub

    ''' <summary>
    ''' Refreshes the main state before checking it, so a day that was closed elsewhere is also
    ''' refused here.
    ''' </summary>
    Private Sub ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ProcesarUnAutoconsumoPorLaTotalidadToolStripMenuItem.Click
        Main.UpdateHeres()
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
        ElseIf CDbl(Lbltotalventa.Text) <= 0 Then
            MsgBox("¡No hay nada que procesar!", MsgBoxStyle.Exclamation, "Factura Vacia")
        ElseIf db1.RowCount = 0 Then
            MsgBox("¡No hay nada que procesar!", MsgBoxStyle.Exclamation, "Factura Vacia")
        Else
            Dim or1 As Short = MsgBox("¿Desea ajustar los productos de esta posible venta por ser un Consumo propio?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Consumo Propio - Ajustar los productos de esta venta")
            If or1 = vbNo Then
                Exit Sub
            End If
            ' HrespA is cleared first so that only a grant made by Seguro for permission 11 lets
            ' the flow continue; a stale True from an earlier check cannot pass.
            HrespA = False
            Seguro(11, "Consumo Propio Ajustado por " + Mone.ToString + " " + Lbltotalventa.Text)
            If Not HrespA Then Exit Sub
            ' Prefills the dialog with the current user and total and clears its two text boxes,
            ' so a previous entry does not carry over.
            UsoPropio.Label2.Text = UsuarioEnMemoriaTemporal
            UsoPropio.Label3.Text = Lbltotalventa.Text
            UsoPropio.txtnombrecaja.Text = ""
            UsoPropio.txtmotivoconsumo.Text = ""
            UsoPropio.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Takes every grid row out of stock as own consumption, logs each row, deletes the pending
    ''' order, and files one adjustment. It always returns True; the outcome of each row shows only
    ''' in cerr and in whether the adjustment is created.
    ''' </summary>
    Friend Function ProcesarUnAutoconsumoPorLaTotalidad(ByVal nname As String, ByVal nnexplica As String, ByVal nautoriza As String) As Boolean
        '
        Dim fila As Integer
        ' cprecio holds the single adjustment number shared by every row; it stays 0 until the
        ' first row that affects stock.
        Dim cprecio As Integer = 0
        ' EjercePrecion returns True on success, so cerr counts the rows whose stock update went
        ' through, not failures.
        Dim cerr As Integer = 0
        Dim sumtotprice, sumtotnewprice As Double
        For fila = 0 To db1.RowCount - 1
            Dim nnfac As Double = 1
            ' Column 23 is a pack factor used only when above 1. With quantity 2, factor 6 and
            ' unit price 1.5, the stock quantity is 12 and nnewprice is 18.
            If CDbl(db1.Item(23, fila).Value) > 1 Then nnfac = CDbl(db1.Item(23, fila).Value)
            Dim etipoprod As Integer = Val(db1.Item(13, fila).Value)
            Dim nnquant As Double = db1.Item(0, fila).Value
            Dim nnprice As Double = CDbl(My_Formati(db1.Item(11, fila).Value, DecTot, 0))
            Dim nnewprice As Double = CDbl(My_Formati((nnprice * (nnquant * nnfac)), 3, 0))
            Dim ndonde As String = "EX"
            ' A positive column 15 selects a deposit, so 3 gives "D3"; otherwise "EX" marks local
            ' stock. EjercePrecion reads this prefix back.
            If Val(db1.Item(15, fila).Value) > 0 Then ndonde = "D" & Val(db1.Item(15, fila).Value)
            Select Case etipoprod
                ' Types 1, 4 and 5 are not taken out of stock, but they still reach
                ' Reportar_ConsumoPropio below.
                Case 1, 4, 5
                Case Else
                    ' Type 2 rows are combos and release their commitment through the combo
                    ' routine; other types release it per product, with the quantity already
                    ' multiplied by the pack factor.
                    If etipoprod = 2 Then
                        'ejerce los descuentos en los productos dentro de un combo
                        Pro.Des_Combos_Compromete(db1.Item(1, fila).Value, (nnquant * nnfac), Val(db1.Item(15, fila).Value))
                    Else
                        Pro.Des_ComprometeProducts(db1.Item(1, fila).Value, (nnquant * nnfac), Val(db1.Item(15, fila).Value))
                    End If
                    sumtotprice += db1.Item(0, fila).Value
                    sumtotnewprice += nnewprice
                    ' The number is requested lazily from AumentarNumbers, so a sale made only of
                    ' types 1, 4 and 5 uses up no adjustment number.
                    If cprecio = 0 Then cprecio = AumentarNumbers("m"c)
                    ' Columns 1, 2 and 18 to 21 supply the code, description, lot, lot date, size
                    ' and colour. The size and colour are passed through Val, so empty cells
                    ' become 0.
                    If EjercePrecion(cprecio, ndonde, db1.Item(1, fila).Value, db1.Item(2, fila).Value, (nnquant * nnfac), nnewprice, etipoprod, db1.Item(18, fila).Value, db1.Item(19, fila).Value, Val(db1.Item(20, fila).Value), Val(db1.Item(21, fila).Value)) Then cerr += 1
            End Select
            '
            Reportar_ConsumoPropio(db1, fila, db1.Item(0, fila).Value, nname, nnexplica, 0, "Pedido", Val(lblpedido.Text), nautoriza)

        Next fila
        '
        'finalmente
        CrearVarios("delete from pedidos where jid=" & Val(lblpedido.Text) & "", 0)
        ' The card link is cleared only in account mode and when a real card is shown, with the
        ' code escaped for the SQL string.
        If trcuenta = True And lblcard.Text <> "0" Then
            CrearVarios("UPDATE cards SET cid=0 where code15='" & MySqlHelper.EscapeString(lblcard.Text) & "'", 0)
        End If
        '
        If cerr > 0 Then
            ' The adjustment is filed only when at least one row succeeded and a number was taken.
            If cprecio > 0 Then
                If AutOreporte1Ajuste(cprecio, "Consumo Propio " & nnexplica, "En Ventas Pedido - " & lblpedido.Text, nname) Then
                    MsgBox("¡Se ha creado un Ajuste Propio con el # (" & cprecio & ")!", MsgBoxStyle.Information, "Ajustes propios")
                End If
            End If
        End If
        '
        Call Local_Clears(True)
        AutosumaFac()
        DisplayLCD("Nueva Venta ", "Bienvenido")
        Return True
    End Function

    ''' <summary>
    ''' Takes one line out of stock as own consumption at the given location, then removes its lot,
    ''' size and colour and logs the movement. It returns False only when the Set_Autoconsumo call
    ''' does not return 1.
    ''' </summary>
    Private Function EjercePrecion(ByVal elndoc As Integer, ByVal nubica As String, ByVal ecodajuste As String, ByVal edescribe As String, ByVal ncantidad As Double, ByVal nprices As Double, ByVal etipoprod As Short, ByVal nlote As String, ByVal nfechalote As String, ByVal ntalla As Integer, ByVal ncolores As Integer) As Boolean

        Dim ResultadoAutoconsumo As Integer
        Dim cnt1 As Double = 0
        Dim ur1 As Double = ncantidad
        Dim unoerror As Integer = 0
        'verifica si debe ejercer rebaja en existencia y prepara mensaje 
        'si es igual a cero, acabó de actualizar, si es mayor, dio error


        If cnt1 > 0 Then
        Else
            ' Combos and plain products have separate stock routines, both tagged with the shared
            ' document number elndoc.
            If etipoprod = 2 Then
                ResultadoAutoconsumo = Pro.Set_AutoconsumoCombos(ecodajuste, ur1, nprices, nubica, elndoc)
            Else
                ResultadoAutoconsumo = Pro.Set_AutoconsumoProducts(ecodajuste, ur1, nprices, nubica, elndoc)
            End If
            If ResultadoAutoconsumo <> 1 Then
                unoerror += 1
            Else
                Dim elotro As Short = 0
                ' Turns "D3" into deposit 3 for the lot and size/colour removals; "EX" leaves
                ' elotro at 0.
                If Strings.Left(nubica, 1) = "D" Then
                    Dim estedeposit As String = Trim$(Replace(nubica, "D", ""))
                    elotro = Val(estedeposit)
                End If
                'Aqui se descuenta el producto de cada deposito y de cada caja, hay que hacer una tabla independiente para productos por caja.
                If nlote <> "" Then Pro.SET_Remover_lote(ecodajuste, nlote, ur1, elotro)
                ' Size and colour removal runs when either one is set, so a row with only a colour
                ' is still adjusted.
                If ntalla > 0 Or ncolores > 0 Then Pro.SET_Remove_TallaColor(ecodajuste, ntalla, ncolores, ur1, elotro)
                'informa al reportes la venta efectuada
                InformaAlModificarInventario(Main.LblFecaja.Text, 2, ecodajuste, edescribe, ur1, 0, CDbl(My_Formati(nprices / ur1, DecTot, 0)), Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Salida por Consumo Propio " & elndoc, UsuarioEnMemoriaTemporal, YoSoy, False, DevMonedaID(Mone.ToString))
            End If
        End If
        System.Threading.Thread.Sleep(20)
        If unoerror > 0 Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Writes a tab-separated file Ar&lt;doc&gt;.dat with one line per grid row, then registers the
    ''' adjustment record. The counter cprecio reaches 2 only when both steps succeed, and only then
    ''' is True returned.
    ''' </summary>
    Private Function AutOreporte1Ajuste(ByVal elndoc As Integer, ByVal nmotivo As String, ByVal ndondepasa As String, ByVal nautoriza As String) As Boolean
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Cuentas\Ar" & elndoc & ".dat"
        Dim precost As Double = 0
        Dim prventas As Double = 0
        Dim cprecio As Integer = 0
        Try
            ' File number 1 is also used by LocalSaveConf, so it must be closed on every path
            ' before another routine opens it.
            FileOpen(1, archivo, OpenMode.Output)
            Dim fila As Integer
            For fila = 0 To db1.Rows.Count - 1
                ' Here the quantity is multiplied by column 23 directly: 2 units with factor 6
                ' give 12, and at price 1.5 nnprice is 18.
                Dim nnquant As Double = db1.Item(0, fila).Value * db1.Item(23, fila).Value
                prventas += nnquant
                Dim ndonde As String = "Existencia Local"
                If Val(db1.Item(15, fila).Value) > 0 Then ndonde = "Deposito " & Val(db1.Item(15, fila).Value)
                Dim nnprice As Double = db1.Item(11, fila).Value * nnquant
                ' Field order is fixed: code, description, quantities and prices, currency,
                ' location, reason, date, grid columns 6 and 10, lot and attributes, type, four
                ' zero amounts, the destination text, and the Monex1 rate.
                PrintLine(1,
                          db1.Item(1, fila).Value & vbTab & db1.Item(2, fila).Value & vbTab & 0 & vbTab &
                          nnquant & vbTab &
                          My_Formati(0, DecTot, 1) &
                          vbTab & My_Formati(nnprice, DecTot, 1) & vbTab & Mone.ToString & vbTab &
                          ndonde & vbTab & nmotivo & vbTab & Main.LblFecaja.Text & vbTab & db1.Item(6, fila).Value & vbTab & db1.Item(10, fila).Value & vbTab & db1.Item(10, fila).Value & vbTab &
                          db1.Item(18, fila).Value & vbTab & db1.Item(19, fila).Value & vbTab & db1.Item(20, fila).Value & vbTab & db1.Item(21, fila).Value & vbTab & Val(db1.Item(13, fila).Value) & vbTab &
                          My_Formati(0, DecTot, 1) & vbTab & My_Formati(0, DecTot, 1) & vbTab & My_Formati(0, DecTot, 1) & vbTab & My_Formati(0, DecTot, 1) & vbTab & ndondepasa & vbTab & DevTaxNowValorDbl(Monex1.ToString))
            Next fila
            FileClose(1)
            cprecio += 1
        Catch ex As Exception
            ' A write failure still releases file 1 and reports the error, and the record is still
            ' attempted. The result is then False because only one of the two steps succeeded.
            FileClose(1)
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Ajustes propios")
        End Try
        Dim nstatux As String = "1"
        ' The status is always "1" here; prventas, which accumulates the expanded quantities, and
        ' the zero precost are passed as the totals.
        If Inst_CrearEditarAjusteAuto(elndoc, Main.LblFecaja.Text, nmotivo, ndondepasa, nautoriza, nstatux, "", "", "admin", precost, prventas, 0, 0, "", YoSoy, nautoriza, "", 0) Then
            cprecio += 1
        End If
        If cprecio > 1 Then Return True
        Return False
    End Function

    Private Sub mnumoneda1_Click(sender As Object, e As EventArgs) Handles mnumoneda1.Click
        ' Currency switching is possible only when billing in another currency is enabled; the
        ' base currency needs no permission.
        If OtraMonedaFac = False Then Exit Sub
        'moneda para este movimiento dado
        lblmoneda.Text = Mone.ToString
        MsgBox("Moneda para facturar Cambiada a: " & Mone.ToString, MsgBoxStyle.Information, "Cambio de Moneda")
        ' Totals are recalculated so they show the base currency at once.
        AutosumaFac()
        mnumoneda1.Checked = True
        mnumoneda2.Checked = False
        mnumoneda3.Checked = False
    End Sub

    Private Sub mnumoneda2_Click(sender As Object, e As EventArgs) Handles mnumoneda2.Click
        ' Other currencies are refused when a fiscal printer is configured, before any permission
        ' prompt.
        If Pfiscal = True Then
            MsgBox("¡Función No permitida con Impresora Fiscal!", MsgBoxStyle.Exclamation, "Otra Moneda")
            Exit Sub
        End If
        If OtraMonedaFac = False Then Exit Sub
        HrespA = False
        Seguro(66, "")
        If Not HrespA Then Exit Sub
        ' An unset second currency leaves the menu and label unchanged even after permission is
        ' granted.
        If Monex1.ToString = "" Then Exit Sub
        'moneda para este movimiento dado
        lblmoneda.Text = Monex1.ToString
        MsgBox("Moneda para facturar Cambiada a: " & Monex1.ToString, MsgBoxStyle.Information, "Cambio de Moneda")
        mnumoneda1.Checked = False
        mnumoneda2.Checked = True
        mnumoneda3.Checked = False
    End Sub

    Private Sub mnumoneda3_Click(sender As Object, e As EventArgs) Handles mnumoneda3.Click
        If Pfiscal = True Then
            MsgBox("¡Función No permitida con Impresora Fiscal!", MsgBoxStyle.Exclamation, "Otra Moneda")
            Exit Sub
        End If
        If OtraMonedaFac = False Then Exit Sub
        ' Uses the same permission 66 as mnumoneda2, and a Monex2 that is not set stops the change
        ' the same way.
        Seguro(66, "Cambiar moneda de facturación a " & Monex2.ToString)
        If Not HrespA Then Exit Sub
        If Monex2.ToString = "" Then Exit Sub
        'moneda para este movimiento dado
        lblmoneda.Text = Monex2.ToString
        MsgBox("Moneda para facturar Cambiada a: " & Monex2.ToString, MsgBoxStyle.Information, "Cambio de Moneda")
        mnumoneda1.Checked = False
        mnumoneda2.Checked = False
        mnumoneda3.Checked = True
    End Sub

    ''' <summary>
    ''' Selects all price levels and stores level 0 in Tag, which LocalSaveConf persists; permission
    ''' 16 is still required.
    ''' </summary>
    Private Sub TodosLosPreciosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TodosLosPreciosToolStripMenuItem.Click
        'codificar seguridad 16
        Seguro(16, "Cambiar precio de Caja a permitir todos")
        If Not HrespA Then Exit Sub
        TodosLosPreciosToolStripMenuItem.Checked = True
        SoloPrecio1ToolStripMenuItem.Checked = False
        SoloPrecio2ToolStripMenuItem.Checked = False
        SoloPrecio3ToolStripMenuItem.Checked = False
        SoloPrecio4ToolStripMenuItem.Checked = False
        TodosLosPreciosToolStripMenuItem.Tag = 0
    End Sub

    Private Sub SoloPrecio1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloPrecio1ToolStripMenuItem.Click
        'Codificar seguridad 16
        If SiDifPriceXCaja = False Then Exit Sub
        Seguro(16, "Cambiar precio de Caja a Precio 1")
        If Not HrespA Then Exit Sub
        TodosLosPreciosToolStripMenuItem.Checked = False
        SoloPrecio1ToolStripMenuItem.Checked = True
        SoloPrecio2ToolStripMenuItem.Checked = False
        SoloPrecio3ToolStripMenuItem.Checked = False
        SoloPrecio4ToolStripMenuItem.Checked = False
        ' Tag on the "all prices" item holds the chosen level from 0 to 4 for every price option,
        ' not just its own.
        TodosLosPreciosToolStripMenuItem.Tag = 1

    End Sub

    Private Sub SoloPrecio2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloPrecio2ToolStripMenuItem.Click
        'seguridad 16
        If SiDifPriceXCaja = False Then Exit Sub
        Seguro(16, "Cambiar precio de Caja a Precio 2")
        If Not HrespA Then Exit Sub
        TodosLosPreciosToolStripMenuItem.Checked = False
        SoloPrecio2ToolStripMenuItem.Checked = True
        SoloPrecio1ToolStripMenuItem.Checked = False
        SoloPrecio3ToolStripMenuItem.Checked = False
        SoloPrecio4ToolStripMenuItem.Checked = False
        TodosLosPreciosToolStripMenuItem.Tag = 2
    End Sub

    Private Sub SoloPrecio3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloPrecio3ToolStripMenuItem.Click
        'codificar seguridad 16
        If SiDifPriceXCaja = False Then Exit Sub
        Seguro(16, "Cambiar precio de Caja a Precio 3")
        If Not HrespA Then Exit Sub
        TodosLosPreciosToolStripMenuItem.Checked = False
        SoloPrecio3ToolStripMenuItem.Checked = True
        SoloPrecio2ToolStripMenuItem.Checked = False
        SoloPrecio1ToolStripMenuItem.Checked = False
        SoloPrecio4ToolStripMenuItem.Checked = False
        TodosLosPreciosToolStripMenuItem.Tag = 3
    End Sub

    Private Sub SoloPrecio4ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SoloPrecio4ToolStripMenuItem.Click
        'codificar seguridad 16
        If SiDifPriceXCaja = False Then Exit Sub
        Seguro(16, "Cambiar precio de Caja a Precio 4")
        If Not HrespA Then Exit Sub
        TodosLosPreciosToolStripMenuItem.Checked = False
        SoloPrecio4ToolStripMenuItem.Checked = True
        SoloPrecio2ToolStripMenuItem.Checked = False
        SoloPrecio3ToolStripMenuItem.Checked = False
        SoloPrecio1ToolStripMenuItem.Checked = False
        TodosLosPreciosToolStripMenuItem.Tag = 4
    End Sub

    ''' <summary>
    ''' Each value is written as "x" plus its text at a fixed line position, so inserting or
    ''' reordering lines shifts every later value.
    ''' </summary>
    Private Sub LocalSaveConf()
        'aqui se guardan las caracteristicas de trabajbo de cada caja
        Try
            FileOpen(1, RutaLocal.ToString & "COVLOCAL.DAT", OpenMode.Output)
            PrintLine(1, "x" & 0) 'APRIMPRIME
            PrintLine(1, "x" & EscogerCantidadToolStripMenuItem.CheckState)
            PrintLine(1, "x" & SelecionarPreciosToolStripMenuItem.CheckState)
            PrintLine(1, "x" & TodosLosPreciosToolStripMenuItem.Tag)
            PrintLine(1, "x" & PredefinirBusquedaPorReferenciaToolStripMenuItem.CheckState)
            PrintLine(1, "x" & predefinirPrServicio.CheckState)
            PrintLine(1, "x" & PredefinirPagosMultiplesToolStripMenuItem.CheckState)
            ' Three check states are joined on one line as digits, for example "x010" when only
            ' the middle item is checked.
            PrintLine(1, "x" & EnMonedaActualToolStripMenuItem.CheckState & EnMonedaAToolStripMenuItem.CheckState & EnMonedaBToolStripMenuItem.CheckState)
            PrintLine(1, "x" & mnumoneda1.CheckState & mnumoneda2.CheckState & mnumoneda3.CheckState)
            ' Val stores the location as a number, so an empty label is saved as 0.
            PrintLine(1, "x" & Val(lblubica.Text))
            PrintLine(1, "x" & mnushowmsgothers.CheckState)
            PrintLine(1, "x" & mnuConsult1.CheckState & MnuConsult2.CheckState & MnuConsult3.CheckState)
            'lineas disponibles para guadar mas valores resueltos
            PrintLine(1, "x" & 0) 'seguridad del cierre de caja con espera de 3 min
            ' A spare line kept at 0 to preserve the file's length.
            PrintLine(1, "x" & 0)
            FileClose(1)
        Catch ex As Exception
            ' Failures are silent; the handle is only released so that file 1 can be opened again.
            FileClose(1)
        End Try
    End Sub

#End Region

End Class
