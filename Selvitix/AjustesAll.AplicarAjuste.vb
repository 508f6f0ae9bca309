' Builds and applies a list of inventory adjustments held in the dbajuste grid. Each row is either
' an entry (quantity in column 2) or an exit (quantity in column 3), against local stock or
' another origin named in column 7. Btnagrega_Click checks stock and duplicates before adding a
' row or opening the lot or size/color dialogs, and saves the list with Guardarhere.
' Cmdproceder_Click runs a fixed sequence: serial check, confirmation, ValidarAjuste, then
' AplicarAjusteGlobal, which posts each row to Stock and marks it "OK" or "NO" in column 24. Only
' rows not yet "OK" are validated or posted, so a partly applied adjustment can be retried without
' posting finished rows twice.
Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any of these stops the run: an empty list, an applied count already equal to the row count,
    ''' missing serials, a declined confirmation, a failed validation or a failed posting.
    ''' </summary>
    Private Sub Cmdproceder_Click(sender As Object, e As EventArgs) Handles cmdproceder.Click

        If dbajuste.Rows.Count = 0 Then
            MsgBox("¡No hay productos para ajustar!", MsgBoxStyle.Exclamation, "Listado de ajuste vacio")
        ElseIf Val(lblPorcentualAjusteHecho.Text) = dbajuste.RowCount Then
            MsgBox("¡No se puede Aplicar este ajuste, Ya está Aplicado!", MsgBoxStyle.Exclamation, "Ajuste Aplicado previamente")
        Else
            Dim functionReturnValue As Boolean
            ' A True result means some rows still lack serials, so nothing is posted.
            functionReturnValue = Comprobar_serialesT(dbajuste)
            If functionReturnValue = True Then
                MsgBox("¡Debe especificar los seriales de los productos correspondientes!", MsgBoxStyle.Exclamation, "Faltan seriales")
            Else
                Main.UpdateHeres()
                Dim shresps As Short = MsgBox("¿Confirme la ejecución de Ajustes en los productos listados?", vbYesNo + vbQuestion, "Aplicando Ajustes a " & lbltodositems.Text & " Items")
                If shresps = vbNo Then
                    Exit Sub
                End If

                ' Suma_autoconsumo runs before validation and again after posting, right before
                ' lblPorcentualAjusteHecho is compared with the row count.
                Suma_autoconsumo()
                'Validamos antes de proceder todos los productos que existan
                Dim verifica_i As Boolean
                verifica_i = ValidarAjuste()
                If verifica_i = False Then
                    MsgBox("¡Existen errores en los productos listados para Ajustar!", MsgBoxStyle.Exclamation, "No se pueden aplicar los cambios")
                Else
                    Dim confirma_aplica_ajuste As Boolean
                    ' The form's date, responsible person and signature reach the adjustment
                    ' header only if posting gets as far as Inst_CrearEditarAjusteAuto.
                    confirma_aplica_ajuste = AplicarAjusteGlobal(lblfechaajuste.Value, txtresponsable.Text, txtfirmaajuste.Text)
                    If confirma_aplica_ajuste = True Then
                        ' After a successful posting, both the unnamed and the YoSoy saved copies
                        ' are removed; Guardarhere(YoSoy) wrote the grid during the add and post
                        ' steps.
                        Killguardado("")
                        Killguardado(YoSoy)
                        Suma_autoconsumo()
                        ' The form is locked and reset only when every row counts as applied; a
                        ' partial result keeps the rows so the proceed button can retry the
                        ' pending ones.
                        If Val(lblPorcentualAjusteHecho.Text) = dbajuste.RowCount Then
                            LockPanelA(True)
                            LockProductos(True)
                            cmdsaves.Enabled = False
                            cmdcancel.Enabled = False
                            LimpiarDatosAutoconsumo()
                            TabControl1.SelectTab(0)
                            date1.Value = Main.LblFecaja.Text
                            EstadoToolStripMenuItem.Text = "Estado"
                            cmdnuevo.Enabled = True
                            cmdproceder.Enabled = False
                            tlkill2.Enabled = False
                            LimpiarAjustes()
                        End If

                        ' The adjustment list for the date1 to date2 range is reloaded whether or
                        ' not the form was reset.
                        CargarAjustes(date1.Value, date2.Value, False)

                    Else
                        MsgBox("¡No se pudo realizar el Ajuste!", MsgBoxStyle.Exclamation, "Error al aplicar el ajuste")
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when every row not yet marked OK passes. Failing rows are painted
    ''' LightSalmon, and all rows are checked before returning, so every problem is shown at once.
    ''' </summary>
    Private Function ValidarAjuste() As Boolean
        Dim I As Integer
        Dim entradas, var_error As Integer
        Dim Stoc As Stock = New Stock
        For I = 0 To dbajuste.Rows.Count - 1
            ' Rows already posted are skipped, so a retry does not recheck stock they have already
            ' used.
            If dbajuste.Item(24, I).Value <> "OK" Then

                Dim existeproven As String
                existeproven = RellenarDatosProducto(dbajuste.Item(0, I).Value)
                If existeproven <> "" Then
                    Dim CR As String = "EX"
                    Dim stno As Int16 = 0
                    ' Column 7 names the origin. "Existencia Local" maps to code EX and number 0.
                    ' Any other text takes its number from the ninth character on and its code
                    ' from the first letter plus that number, e.g. "Almacen 3" gives stno 3 and CR
                    ' "A3".
                    If dbajuste.Item(7, I).Value <> "Existencia Local" Then
                        stno = Val(Mid(dbajuste.Item(7, I).Value, 9))
                        CR = Microsoft.VisualBasic.Left(dbajuste.Item(7, I).Value, 1) & Math.Truncate(stno)
                    End If

                    Dim cant_ajuste As Double = 0
                    Dim p_existe As Double = 0
                    If IsNumeric(dbajuste.Item(2, I).Value) Then cant_ajuste = dbajuste.Item(2, I).Value
                    If IsNumeric(dbajuste.Item(3, I).Value) Then p_existe = dbajuste.Item(3, I).Value
                    ' Entries (positive column 2) need no stock check and pass. Exits ask Stock
                    ' whether the column 3 quantity is available at CR, using the combo check when
                    ' column 17 is 1.
                    If cant_ajuste > 0 Then
                        entradas = 1
                    Else
                        If Val(dbajuste.Item(17, I).Value) = 1 Then
                            entradas = Stoc.Get_ExisteCombos(dbajuste.Item(0, I).Value, p_existe, CR) 'Revisa si es Combo o No
                        Else
                            entradas = Stoc.Get_ExisteProducts(dbajuste.Item(0, I).Value, p_existe, CR)
                        End If

                    End If

                    ' Any result other than 1 counts as a failure.
                    If entradas <> 1 Then
                        var_error = var_error + 1
                        ColorearUnaLinea(dbajuste, I, Color.LightSalmon)
                    End If
                Else
                    ' A product for which RellenarDatosProducto returns an empty string is also
                    ' counted as an error.
                    var_error = var_error + 1
                    ColorearUnaLinea(dbajuste, I, Color.LightSalmon)
                End If
            End If
        Next

        If var_error > 0 Then
            MsgBox("¡Se marcaron los productos con error, verifique que el producto exista u otro problema con el mismo!", MsgBoxStyle.Exclamation, "Error al hacer la verificación de los productos")
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Posts every pending row to Stock under one adjustment number. Returns False when nothing
    ''' posted, or when Inst_CrearEditarAjusteAuto does not report success, because the function
    ''' then ends without a Return and yields the Boolean default.
    ''' </summary>
    Private Function AplicarAjusteGlobal(etras_fecha As String, trresponsable As String, trfirmaajuste As String) As Boolean
        'Recoge primero la data del Invnumber y sino esta crea uno nuevo
        Dim invnumber As Integer

        invnumber = Val(lblnu1.Text) 'txtcontrolinv
        Dim numero_nuevo As Boolean = False
        ' Zero in lblnu1 means no number yet. A new one is drawn from the "m" counter and flagged,
        ' so it can be given back if nothing posts.
        If invnumber = Val(0) Then
            invnumber = AumentarNumbers("m")
            numero_nuevo = True
            lblnu1.Text = invnumber
        End If

        Dim I As Integer
        Dim salidasw, salidas_buenas As Integer

        Dim I_alias As String
        Dim I_tallas As String
        I_alias = ""
        I_tallas = ""
        Dim Stoc As Stock = New Stock

        For I = 0 To dbajuste.Rows.Count - 1
            Dim CR As String = "EX"
            Dim stno As Int16 = 0
            ' Origin parsing is the same as in ValidarAjuste; stno is also passed on to the lot
            ' and size/color calls.
            If dbajuste.Item(7, I).Value <> "Existencia Local" Then
                stno = Val(Mid(dbajuste.Item(7, I).Value, 9))
                CR = Microsoft.VisualBasic.Left(dbajuste.Item(7, I).Value, 1) & Math.Truncate(stno)
            End If

            Dim funi As Integer = 0
            Dim cant_ajuste As Double = 0
            Dim p_existe As Double = 0
            If IsNumeric(dbajuste.Item(2, I).Value) Then cant_ajuste = dbajuste.Item(2, I).Value
            If IsNumeric(dbajuste.Item(3, I).Value) Then p_existe = dbajuste.Item(3, I).Value

            Dim status_ajuste As Integer
            status_ajuste = 24
            ' Column 24 holds the row status: "OK" once posted, "NO" after a failed posting. Only
            ' non-OK rows are processed.
            Dim quemnod = dbajuste.Item(status_ajuste, I).Value
            If quemnod <> "OK" Then
                If cant_ajuste > 0 Then
                    ' Entries use the cost in column 4. If the row currency in column 6 differs
                    ' from Mone, the cost is converted using Mone's internal exchange value.
                    Dim cost1 As Double = dbajuste.Item(4, I).Value
                    If dbajuste.Item(6, I).Value <> Mone.ToString() Then
                        cost1 = PriceInDifMoneyUPS(cost1, DevMonedaValorcambioInternaDBL(Mone.ToString()))
                    End If
                    If Val(dbajuste.Item(17, I).Value) = 1 Then
                        funi = Stoc.Set_IngresoExistenciasCombos(dbajuste.Item(0, I).Value, cant_ajuste, cost1, CR, invnumber)
                    Else
                        funi = Stoc.Set_IngresoExistenciasProducts(dbajuste.Item(0, I).Value, cant_ajuste, cost1, CR, invnumber)
                    End If

                    ' A result other than 1 marks the row failed and yellow. Lots, sizes and the
                    ' movement record are written only for rows that posted.
                    If funi <> 1 Then
                        salidasw = salidasw + 1
                        ColorearUnaLinea(dbajuste, I, Color.LightYellow)
                        dbajuste.Item(status_ajuste, I).Value = "NO"
                    Else
                        'Agrega Lote y/o Talla
                        If dbajuste.Item(13, I).Value <> "" And dbajuste.Item(14, I).Value <> "" Then
                            Stoc.SET_Add_lotes(dbajuste.Item(0, I).Value, dbajuste.Item(13, I).Value, dbajuste.Item(14, I).Value, cant_ajuste, False, 0, stno)
                        End If
                        ' Size/color is recorded only when column 15 is above zero, together with
                        ' the column 16 value.
                        If Val(dbajuste.Item(15, I).Value) > 0 Then Stoc.SET_Add_TallaColor(dbajuste.Item(0, I).Value, Val(dbajuste.Item(15, I).Value), Val(dbajuste.Item(16, I).Value), cant_ajuste, 0, 1, stno)

                        'Aumento de Entrada
                        ColorearUnaLinea(dbajuste, I, Color.LightGreen)
                        ' Movement type 0 logs the entry. The unit cost is cost1 divided by the
                        ' quantity, e.g. a cost of 50 over 4 units gives 12.5, which is passed
                        ' through My_Formati with DecTot.
                        InformaAlModificarInventario(Main.LblFecaja.Text, 0, dbajuste.Item(0, I).Value, dbajuste.Item(1, I).Value, cant_ajuste, 0, My_Formati(cost1 / cant_ajuste, DecTot, 0), Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Entrada por Ajuste " & invnumber, UsuarioEnMemoriaTemporal, YoSoy, False, DevMonedaID(dbajuste.Item(6, I).Value))
                        dbajuste.Item(status_ajuste, I).Value = "OK"
                        salidas_buenas = salidas_buenas + 1
                    End If
                Else 'Realiza el Ajuste de Salida

                    ' Exits use the cost in column 5 and the quantity in column 3. Otherwise they
                    ' mirror the entry path, using the Autoconsumo, lot-removal and
                    ' size/color-removal calls and movement type 2.
                    Dim cost1 As Double = dbajuste.Item(5, I).Value
                    If dbajuste.Item(6, I).Value <> Mone.ToString() Then
                        cost1 = PriceInDifMoneyUPS(cost1, DevMonedaValorcambioInternaDBL(Mone.ToString()))
                    End If
                    If Val(dbajuste.Item(17, I).Value) = 1 Then
                        funi = Stoc.Set_AutoconsumoCombos(dbajuste.Item(0, I).Value, p_existe, cost1, CR, invnumber)  'Remueve del Autoconsumo
                    Else
                        funi = Stoc.Set_AutoconsumoProducts(dbajuste.Item(0, I).Value, p_existe, cost1, CR, invnumber)  'Remueve del Autoconsumo
                    End If

                    If funi <> 1 Then
                        salidasw = salidasw + 1
                        ColorearUnaLinea(dbajuste, I, Color.LightYellow)
                        dbajuste.Item(status_ajuste, I).Value = "NO"
                    Else
                        'Remueve Lotes y campos
                        If dbajuste.Item(13, I).Value <> "" And dbajuste.Item(14, I).Value <> "" Then
                            Stoc.SET_Remover_lote(dbajuste.Item(0, I).Value, dbajuste.Item(13, I).Value, p_existe, stno)
                        End If
                        If Val(dbajuste.Item(15, I).Value) > 0 Then Stoc.SET_Remove_TallaColor(dbajuste.Item(0, I).Value, Val(dbajuste.Item(15, I).Value), Val(dbajuste.Item(16, I).Value), p_existe, stno)

                        'Aumento de Salida
                        InformaAlModificarInventario(Main.LblFecaja.Text, 2, dbajuste.Item(0, I).Value, dbajuste.Item(1, I).Value, p_existe, 0, My_Formati(cost1 / p_existe, DecTot, 0), Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Salida por Ajuste " & invnumber, UsuarioEnMemoriaTemporal, YoSoy, False, DevMonedaID(dbajuste.Item(6, I).Value))

                        ColorearUnaLinea(dbajuste, I, Color.LightGreen)
                        dbajuste.Item(status_ajuste, I).Value = "OK"
                        salidas_buenas = salidas_buenas + 1
                    End If
                End If
                ' The pause happens only for rows actually processed, not for rows skipped as OK.
                System.Threading.Thread.Sleep(26)
                ' The header's alias and size text keep the first non-empty values found in
                ' columns 8 and 22 among processed rows.
                If I_alias = "" Then I_alias = dbajuste.Item(8, I).Value
                If I_tallas = "" Then I_tallas = dbajuste.Item(22, I).Value
                ' The grid is saved after each processed row, so the stored copy carries each
                ' row's status as soon as it is set.
                Guardarhere(YoSoy)
            End If

        Next
        If salidas_buenas = 0 And I > 0 And salidasw > 0 Then
            If numero_nuevo Then
                DisminuirNumbers("m")
                lblnu1.Text = "0"
            End If
            Return False
        Else
            ' Status "1" records a full adjustment and "2" a partial one.
            Dim estadia_ajuste As String = "1"
            If salidasw > 0 Then
                MsgBox("¡Ajuste aplicado parcialmente (Aplicados " & salidas_buenas & " de " & I & " Productos)!", vbInformation, "Ajuste incompleto de productos")
                estadia_ajuste = CStr(2)
            Else
                MsgBox("¡Ajuste aplicado total y satisfactoriamente " & salidas_buenas & " de " & I & " Productos!", vbInformation, "Ajuste total de productos")
            End If
            Dim regreso As Short
            ' LimpiarINjection is applied to the alias and size text before they go into the
            ' header.
            regreso = Inst_CrearEditarAjusteAuto(invnumber, etras_fecha, LimpiarINjection(I_alias), LimpiarINjection(I_tallas), trresponsable, "admin", estadia_ajuste, "Ajuste", "Dpto", lbltentradas.Text, lbltsalidas.Text, 0, 0, "", YoSoy, trfirmaajuste, "", 0)
            If regreso = True Then
                ' The grid is kept in a file named Ar plus the adjustment number, inside the
                ' Cuentas folder under RutaMain and EmpFolder.
                GuardarDatosGrid(dbajuste, RutaMain.ToString & EmpFolder & "Cuentas\" & "Ar" & invnumber & ".dat")
                Return True
            End If
        End If
    End Function

    Private Sub AdministrarDatosRecolectadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdministrarDatosRecolectadosToolStripMenuItem.Click
        ' Seguro sets HrespA; when it is False, the window is not opened.
        Seguro(57, "Administrar Recolección de Datos")
        If HrespA = False Then
            Exit Sub
        End If
        ' The window is shown non-modally as an MDI child of Main.
        scanpalm.MdiParent = Main
        scanpalm.Show()
    End Sub

    Private Sub TerminalDeRecolecciónToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TerminalDeRecolecciónToolStripMenuItem.Click
        SelfdataColect.ShowDialog()
    End Sub

    ''' <summary>
    ''' Adds the product in lblcodigo1 with the txtcant quantity, after exit-stock and duplicate
    ''' checks. Products with lots, sizes or colors go through those dialogs and never reach
    ''' ADDFilaAjuste here.
    ''' </summary>
    Private Sub Btnagrega_Click(sender As Object, e As EventArgs) Handles btnagrega.Click

        Dim tipe As Int16 = 0
        If lblcodigo1.Text = "" Then Exit Sub
        Dim suma1 As Double = 0
        Dim suma As Double = 0
        If IsNumeric(txtcant.Text) Then
            suma1 = txtcant.Text
        End If
        ' The product is looked up from the search text before lblpexiste is read as the stock
        ' figure suma.
        Buscar_ProdAjustes(txtbuscarajuste.Text)
        If IsNumeric(lblpexiste.Text) Then
            suma = lblpexiste.Text
        End If

        ' A zero or non-numeric quantity returns focus to txtcant without adding anything.
        If suma1 = Val(0) Then
            txtcant.Focus()
            Exit Sub
        End If
        ' The parsed number is written back, so later comparisons on txtcant see numeric text.
        txtcant.Text = suma1
        Dim CR As String = "EX"
        Dim stno As Int16 = 0
        If cmborigena.Text <> "Existencia Local" Then
            stno = Val(Mid(cmborigena.Text, 9))
            CR = Microsoft.VisualBasic.Left(cmborigena.Text, 1) & Math.Truncate(stno)
        End If

        Dim entradas As Integer
        If cmbtipoajuste.Text = "Entrada" Then
            tipe = 1
        Else
            ' For exits, combos (txttip 1) check availability through Get_ExisteCombos and set
            ' suma to 0. Plain products compare the quantity with lblpexiste, e.g. 8 requested
            ' against 5 in stock is refused.
            tipe = 0
            If Val(txttip.Text) = 1 Then
                Dim Stoc As Stock = New Stock
                suma = Val(0)
                entradas = Stoc.Get_ExisteCombos(lblcodigo1.Text, txtcant.Text, CR)
                If entradas <> 1 Then
                    MsgBox("¡No existe suficiente existencia para Ajustar en Compuestos en (" & cmborigena.Text & ") para cubrir este Ajuste!", MsgBoxStyle.Critical, "Existencia Insuficiente")
                    txtcant.Focus()
                    Exit Sub
                End If
            Else
                If txtcant.Text > suma Then
                    MsgBox("¡No existe suficiente existencia en (" & cmborigena.Text & ") para cubrir este Ajuste!", MsgBoxStyle.Critical, "Existencia Insuficiente")
                    txtcant.Focus()
                    Exit Sub
                End If
            End If

        End If

        ' Any one of the lot, size or color flags routes the product through the dialogs instead
        ' of a direct add.
        If Val(lbllote.Text) = 1 Or Val(lbltallas.Text) = 1 Or Val(lblcolores.Text) = 1 Then

            If Val(lbllote.Text) = 1 Then
                ComprobarElCodigoYloteinList(lblcodigo1.Text, "", cmbtipoajuste.Text, dbajuste)
                ' lbltotallote is read right after ComprobarElCodigoYloteinList runs; a quantity
                ' equal to it blocks any further lot entry.
                If CDbl(txtcant.Text) = CDbl(lbltotallote.Text) Then
                    MsgBox("¡Ya se alcanzó el total de Ajustes en Lotes del Producto " & lblcodigo1.Text & "!", MsgBoxStyle.Exclamation, "Lotes de Productos")
                    Exit Sub
                Else
                    Dim haylotes As Boolean = LotesAdd.PrepararEntornosLoad(2, lblcodigo1.Text, lblelproducto.Text, DevMonedaID(lblmonedal.Text), DevMonedaID(lblmonedal.Text), stno)
                    If haylotes = True Then
                        LotesAdd.ShowDialog()
                    Else
                        MsgBox("¡No hay Lotes asignados para este producto!", MsgBoxStyle.Exclamation, "Lotes de Productos")
                        Exit Sub
                    End If

                End If
            End If

            ' cambiasmb tells Tallysell what to offer: 1 for sizes and colors, 2 for sizes only, 3
            ' for colors only. At 0 the dialog is skipped.
            Dim cambiasmb As Integer = 0
            If Val(lbltallas.Text) > Val(0) And Val(lblcolores.Text) > Val(0) Then
                cambiasmb = 1
            Else
                If Val(lbltallas.Text) > Val(0) And Val(lblcolores.Text) = Val(0) Then
                    cambiasmb = 2
                End If
                If Val(lbltallas.Text) = Val(0) And Val(lblcolores.Text) > Val(0) Then
                    cambiasmb = 3
                End If
                If Val(lbltallas.Text) = Val(0) And Val(lblcolores.Text) = Val(0) Then cambiasmb = 0
            End If

            If cambiasmb > 0 Then
                ComprobarElCodigOTyC(lblcodigo1.Text, "", "", cmbtipoajuste.Text, dbajuste)
                If CDbl(txtcant.Text) = CDbl(lbltotaltyc.Text) Then
                    MsgBox("¡Ya se alcanzó el total de Ajustes en Tallas y/o Colores del Producto " & lblcodigo1.Text & "!", MsgBoxStyle.Exclamation, "Tallas y Colores de Producto")
                    Exit Sub
                Else
                    Dim haytallys As Boolean = Tallysell.PrepararAmbiente(2, cambiasmb, lblcodigo1.Text, lblelproducto.Text, suma, stno)
                    If haytallys = True Then
                        Tallysell.ShowDialog()
                    Else
                        MsgBox("¡No hay Tallas Asignados para este producto!", MsgBoxStyle.Exclamation, "Tallas y Colores")
                        Exit Sub
                    End If

                End If
            End If

        Else
            ' Without lots, sizes or colors, a duplicate code with the same entry/exit type only
            ' warns and asks.
            Dim ckcodigo1 As Boolean = ComprobarElCodigoinList(lblcodigo1.Text, cmbtipoajuste.Text, dbajuste)
            If ckcodigo1 = True Then
                MsgBox("¡Ya existe este codigo en el listado en la misma de condición de Entrada o Salida!", MsgBoxStyle.Exclamation, "Verifique producto y condición de Inclusión")
                Dim shresps As Short = MsgBox("¿Desea incluir el producto de todas maneras a pesar de la advertencia?", vbYesNo + vbQuestion, "Producto ya existente en listado")
                If shresps = vbNo Then
                    Exit Sub
                Else
                    If cmbtipoajuste.Text = "Salida" Then

                        If Not IsNumeric(lblyavantantos.Text) Then
                            lblyavantantos.Text = 0
                        End If

                        ' A repeated exit must fit what remains after earlier rows: stock 10 with
                        ' 7 already in lblyavantantos leaves 3, so a quantity of 4 is refused.
                        Dim existe_calculada As Double = lblpexiste.Text - lblyavantantos.Text

                        If txtcant.Text > existe_calculada Then
                            MsgBox("¡Hey, ya hay " & lblyavantantos.Text & " Productos registrados para ajustar, no puedes agregar esta cantidad!", MsgBoxStyle.Exclamation, "Cantidad de Ajuste supera la existencia")
                            Exit Sub
                        End If
                    End If
                End If
            End If
            ' suma is the stock read above, or 0 for combo exits; tipe is 1 for entries and 0 for
            ' exits.
            ADDFilaAjuste(txtcant.Text, suma, tipe)
        End If
        ' After any path that did not exit early, the totals, scroll position, lock state and
        ' saved copy are refreshed, and the entry fields are cleared.
        Suma_autoconsumo()
        Grid_Autoscrolling(dbajuste)
        If dbajuste.Rows.Count > 0 Then
            LockPanelA(True)
            cmdproceder.Enabled = True
            tlkill2.Enabled = True
        End If
        Guardarhere(YoSoy)
        LimpiarAjustes()
        txtbuscarajuste.Text = ""
        btnagrega.Enabled = False
        txtbuscarajuste.Focus()


    End Sub

End Class
