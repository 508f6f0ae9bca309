Imports MySql.Data.MySqlClient
Partial Public Class Vendedores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Muestra en la ficha el vendedor nidvende (rif, área, nómina y porcentaje de comisión) y su último pago.
    ''' </summary>
    Private Sub Cargar_Vendedor(nidvende As Integer)
        ' LimpiarCtrl runs first. The previous seller, report and query are reset even when the id
        ' is not found, and in that case LblIdVende stays 0.
        LimpiarCtrl()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Using Comand As New MySqlCommand("select vidvende, vnombre, vrif, varea, vnomina, vporcent from vendedores where vidvende=@id", CoN)
                Comand.Parameters.AddWithValue("@id", nidvende)
                Using reader As MySqlDataReader = Comand.ExecuteReader()
                    ' An id matches at most one row here. If none matches, the fields keep the
                    ' values LimpiarCtrl set.
                    If reader.Read Then
                        LblIdVende.Text = reader("vidvende").ToString
                        Txtvendedor.Text = reader("vnombre").ToString
                        txtrif.Text = reader("vrif").ToString
                        Txtarea.Text = reader("varea").ToString
                        Txtnnomina.Text = reader("vnomina").ToString
                        TxtPOrcent.Text = reader("vporcent").ToString
                    End If
                End Using
            End Using
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
        ' The buttons follow LblIdVende. With id 0 (not found, failed connection, or after
        ' LimpiarCtrl), edit, delete and calculate are disabled.
        TlEdit.Enabled = Val(LblIdVende.Text) > 0
        TlKill.Enabled = TlEdit.Enabled
        Tlcalcular.Enabled = TlEdit.Enabled
        ' The history loads last, once the id label is final. An id of 0 only builds the headers.
        Cargar_HistPay(Val(LblIdVende.Text))
    End Sub

    Private Sub TlNuevo_Click(sender As Object, e As EventArgs) Handles TlNuevo.Click
        ' A new record cannot start while another edit is open, because cmdsalvar is enabled then.
        If cmdsalvar.Enabled = True Then Exit Sub
        LimpiarCtrl()
        ' Isnuevo = 1 is what makes Cmdsalvar_Click take a new id and insert instead of update.
        ' Enabling cmdsalvar also blocks closing the form until save or cancel.
        Isnuevo = 1
        BloquearF(False)
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        TabControl1.SelectedTab = TabPage2
        Txtvendedor.Focus()
    End Sub

    Private Sub TlEdit_Click(sender As Object, e As EventArgs) Handles TlEdit.Click
        ' Or evaluates both tests. Either an open edit or no loaded seller stops the edit.
        If cmdsalvar.Enabled = True Or Val(LblIdVende.Text) = 0 Then Exit Sub
        Isnuevo = 0
        BloquearF(False)
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        TabControl1.SelectedTab = TabPage2
        Txtvendedor.Focus()
    End Sub

    Private Sub TlKill_Click(sender As Object, e As EventArgs) Handles TlKill.Click
        If cmdsalvar.Enabled = True Or Val(LblIdVende.Text) = 0 Then Exit Sub
        If MsgBox("¿Seguro que desea eliminar el vendedor " & Txtvendedor.Text & "?", vbYesNo + vbQuestion, "Eliminar Vendedor") = vbNo Then Exit Sub
        ' GuardarVendedor binds every field parameter, but the delete uses only @id. On failure
        ' nothing is reloaded and no message is shown.
        If GuardarVendedor("delete from vendedores where vidvende=@id") Then
            LimpiarCtrl()
            Cargar_Vendedores()
        End If
    End Sub

    Private Sub Cmdcancel_Click(sender As Object, e As EventArgs) Handles cmdcancel.Click
        ' Cancel locks the fields again and rereads the seller from the database. After a
        ' cancelled new record, LblIdVende is 0, so the form ends cleared.
        BloquearF(True)
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        Cargar_Vendedor(Val(LblIdVende.Text))
    End Sub

    Private Sub Cmdsalvar_Click(sender As Object, e As EventArgs) Handles cmdsalvar.Click
        ' The name is checked before the percent, and focus goes to the first field that fails.
        If Trim(Txtvendedor.Text) = "" Then
            MsgBox("Falta el nombre del Vendedor", MsgBoxStyle.Exclamation, "Datos incompletos")
            Txtvendedor.Focus()
            Exit Sub
        End If
        ' OrElse keeps CDbl from running on non-numeric text. The range is inclusive, so 100
        ' passes and 100.5 is rejected.
        If IsNumeric(TxtPOrcent.Text) = False OrElse CDbl(TxtPOrcent.Text) < 0 OrElse CDbl(TxtPOrcent.Text) > 100 Then
            MsgBox("El porcentaje de comisión debe estar entre 0 y 100", MsgBoxStyle.Exclamation, "Datos incompletos")
            TxtPOrcent.Focus()
            Exit Sub
        End If
        ' Un vendedor nuevo toma el siguiente id libre.
        If Isnuevo = 1 Then LblIdVende.Text = Val(CStr(DevolverValorUnico("select ifnull(max(vidvende),0)+1 from vendedores"))).ToString
        ' Update is the default. Both statements use the same parameter names, so GuardarVendedor
        ' binds them unchanged.
        Dim sql As String = "update vendedores set vnombre=@nombre, vrif=@rif, varea=@area, vnomina=@nomina, vporcent=@porcent where vidvende=@id"
        If Isnuevo = 1 Then sql = "insert into vendedores(vidvende, vnombre, vrif, varea, vnomina, vporcent) values (@id, @nombre, @rif, @area, @nomina, @porcent)"
        ' On failure the form stays in edit mode with save enabled, so the user can retry or
        ' cancel.
        If GuardarVendedor(sql) = False Then
            MsgBox("¡No pudo ser guardado el Vendedor!", MsgBoxStyle.Exclamation, "Vendedores")
            Exit Sub
        End If
        ' The list is reloaded and then the seller, so Db1 shows an added or renamed seller and
        ' the fields show what was stored, such as the uppercased name.
        Isnuevo = 0
        BloquearF(True)
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        Cargar_Vendedores()
        Cargar_Vendedor(Val(LblIdVende.Text))
    End Sub

    ''' <summary>
    ''' Runs the seller statement sql with the fields of the form as its parameters.
    ''' </summary>
    Private Function GuardarVendedor(sql As String) As Boolean
        ' A failed connection returns False before any parameter is read. Callers decide whether
        ' to show a message.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            Using Comand As New MySqlCommand(sql, CoN)
                ' All parameters are added whatever the statement uses. Val reads only leading
                ' digits, so "12abc" gives 12. The name and rif are stored trimmed and uppercased;
                ' the area is only trimmed.
                Comand.Parameters.AddWithValue("@id", Val(LblIdVende.Text))
                Comand.Parameters.AddWithValue("@nombre", Trim(Txtvendedor.Text).ToUpper)
                Comand.Parameters.AddWithValue("@rif", Trim(txtrif.Text).ToUpper)
                Comand.Parameters.AddWithValue("@area", Trim(Txtarea.Text))
                Comand.Parameters.AddWithValue("@nomina", Val(Txtnnomina.Text))
                ' Val accepts only a period as the decimal separator, hence the Replace. "7,5"
                ' gives 7.5, but without the Replace Val("7,5") would give 7.
                Comand.Parameters.AddWithValue("@porcent", Val(Replace(TxtPOrcent.Text, ",", ".")))
                Comand.ExecuteNonQuery()
            End Using
            CN_Close(CoN)
            ' True means the statement ran without an exception, even if it changed no rows.
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The function name serves as its result variable, so the scalar set inside the Using is what
    ''' is returned after the close. A failed connection or query gives 0. Callers wrap the result
    ''' in Val(CStr(...)).
    ''' </summary>
    Private Function DevolverValorUnico(sql As String) As Object
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        Try
            Using Comand As New MySqlCommand(sql, CoN)
                DevolverValorUnico = Comand.ExecuteScalar()
            End Using
        Catch ex As Exception
            DevolverValorUnico = 0
        End Try
        CN_Close(CoN)
    End Function

    Private Sub Db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        ' An empty grid has no current row, so there is nothing to load.
        If Db1.CurrentRow Is Nothing Then Exit Sub
        ' Column 0 holds the seller id as text, and Val converts it.
        Cargar_Vendedor(Val(Db1.Item(0, Db1.CurrentRow.Index).Value))
    End Sub

    Private Sub Db1_DoubleClick(sender As Object, e As EventArgs) Handles Db1.DoubleClick
        ' Loading goes through Db1_Click first, so the seller page opens already filled. Enter in
        ' the grid follows the same path.
        Db1_Click(sender, e)
        TabControl1.SelectedTab = TabPage2
    End Sub

    Private Sub Db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Db1.KeyPress
        If e.KeyChar = Chr(13) Then Db1_DoubleClick(sender, e)
    End Sub

    Private Sub Campos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtvendedor.KeyPress, txtrif.KeyPress, Txtarea.KeyPress, Txtnnomina.KeyPress, TxtPOrcent.KeyPress, TxtComiCalculo.KeyPress, Cmbmoving.KeyPress, Date1.KeyPress, Date2.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter moves to the next control in tab order, forward, tab stops only, nested and
            ' wrapping around.
            SelectNextControl(sender, True, True, True, True)
        ElseIf (sender Is TxtPOrcent Or sender Is TxtComiCalculo Or sender Is Txtnnomina) And Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or e.KeyChar = ","c Or e.KeyChar = "."c) Then
            ' In the three numeric boxes, any key other than a digit, backspace, comma or period
            ' is dropped by replacing it with ChrW(0).
            e.KeyChar = ChrW(0)
        End If
    End Sub

    ''' <summary>
    ''' The period that the choice of Cmbmoving names; only EL DIA, MES and POR RANGO leave the dates to the user.
    ''' </summary>
    Private Sub Cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmbmoving.SelectedIndexChanged
        Dim hoy As Date = Today
        ' Both pickers are disabled first. The choices that fall to Case Else keep the current
        ' dates as their starting values.
        Date1.Enabled = False
        Date2.Enabled = False
        Select Case Cmbmoving.Text
            Case "HOY" : Date1.Value = hoy : Date2.Value = hoy
            Case "AYER" : Date1.Value = hoy.AddDays(-1) : Date2.Value = hoy.AddDays(-1)
            Case "MES ACTUAL" : Date1.Value = Inicio_del_Mes(hoy) : Date2.Value = Fin_del_Mes(hoy)
            ' AddMonths(-1) keeps the day where it can, so 31 March becomes the end of February.
            ' The range then covers that whole month.
            Case "MES ANTERIOR" : Date1.Value = Inicio_del_Mes(hoy.AddMonths(-1)) : Date2.Value = Fin_del_Mes(hoy.AddMonths(-1))
            ' The year choices cover the whole calendar year, even the days after today.
            Case "AÑO ACTUAL" : Date1.Value = New Date(hoy.Year, 1, 1) : Date2.Value = New Date(hoy.Year, 12, 31)
            Case "AÑO ANTERIOR" : Date1.Value = New Date(hoy.Year - 1, 1, 1) : Date2.Value = New Date(hoy.Year - 1, 12, 31)
            Case Else : Date1.Enabled = True : Date2.Enabled = True
        End Select
        ' The label shows the exact range the query will use.
        LblOpcione.Text = Format(Date1.Value, "dd/MM/yyyy") & " - " & Format(Date2.Value, "dd/MM/yyyy")
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        ' ToolStripMenuItem5 points the report at the loaded seller. The name goes to
        ' LblNombreVende, which BtnConsulta compares with the all-sellers text, and the seller's
        ' percent becomes the rate. Without a loaded seller, nothing changes.
        If Val(LblIdVende.Text) = 0 Then Exit Sub
        LblNombreVende.Text = Txtvendedor.Text
        TxtComiCalculo.Text = TxtPOrcent.Text
    End Sub

    Private Sub ToolStripMenuItem6_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem6.Click
        ClearConsult()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' ClearReport also empties DbHist, so the history is reloaded afterwards for the loaded
        ' seller (headers only for id 0).
        ClearConsult()
        ClearReport()
        Cargar_HistPay(Val(LblIdVende.Text))
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        ' Going through the menu item applies the same save-button guard as exiting.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub TodasLasVentasDelMesActual_Click(sender As Object, e As EventArgs) Handles TodasLasVentasDelMesActualToolStripMenuItem.Click, TodosLosProductosEnElMesActualToolStripMenuItem.Click, ToolStripMenuItem1.Click, ToolStripMenuItem2.Click
        ToolStripMenuItem5.PerformClick()
        ' ToolStripMenuItem1 and 2 pick the previous month, and the other two shortcuts pick the
        ' current one. Each then runs the query on the commissions page for the loaded seller.
        Cmbmoving.Text = If(sender Is ToolStripMenuItem1 Or sender Is ToolStripMenuItem2, "MES ANTERIOR", "MES ACTUAL")
        TabControl1.SelectedTab = TabPage3
        BtnConsulta.PerformClick()
    End Sub

    ''' <summary>
    ''' The sales documents of the period (FCT and NDB add, NCD subtracts) of the chosen seller, or of
    ''' all, without taxes, and the commission at TxtComiCalculo percent.
    ''' </summary>
    Private Sub BtnConsulta_Click(sender As Object, e As EventArgs) Handles BtnConsulta.Click
        ' ClearReport also empties DbHist, so the history grid stays empty after a query until the
        ' seller is reloaded.
        ClearReport()
        PrepararColumnasDb2()
        ' The seller filter depends on this label's text, while the id bound is always LblIdVende.
        ' Any name other than the all-sellers text filters by the loaded id.
        Dim Uno As Boolean = LblNombreVende.Text <> "Todos los Vendedores"
        ' Empty or non-numeric text gives a rate of 0, so every commission comes out 0.
        Dim Porcent As Double = Val(Replace(TxtComiCalculo.Text, ",", "."))
        LblorigenAnsw.Text = CmbOrigen.Text
        LblFilstroAnsw.Text = CmbFiltros.Text
        Dim Vendido As Double = 0, Anulado As Double = 0, Cantidad As Integer = 0
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            ' The net amount is the total less the three tax columns. @id is always bound but
            ' appears in the SQL only when Uno is True. The comparison uses dates only, and both
            ' ends are included.
            Using Comand As New MySqlCommand("select fdate, fnumero, ftipo, fvende, ftotal-fiva1-fiva2-fiva3 as neto from ventas where ftipo in ('FCT','NDB','NCD') and fdate between @desde and @hasta" & If(Uno, " and fidvende=@id", "") & " order by fdate, fnumero", CoN)
                Comand.Parameters.AddWithValue("@desde", Date1.Value.Date)
                Comand.Parameters.AddWithValue("@hasta", Date2.Value.Date)
                Comand.Parameters.AddWithValue("@id", Val(LblIdVende.Text))
                Using reader As MySqlDataReader = Comand.ExecuteReader()
                    While reader.Read
                        ' Replacing the comma lets Val read the amount whichever decimal separator
                        ' ToString produced.
                        Dim Neto As Double = Val(Replace(reader("neto").ToString, ",", "."))
                        ' Amounts are converted only when the chosen currency differs from the
                        ' base currency Mone.
                        If lblmoneda.Text <> Mone.ToString Then Neto = PriceInDifMoneyDownS(Neto, DevMonedaValorcambioInternaDBL(lblmoneda.Text))
                        ' Both statements after Then belong to the single-line If. For an NCD of
                        ' 200, Neto becomes -200, Anulado grows by 200 and Vendido drops by 200.
                        If reader("ftipo").ToString = "NCD" Then Neto = -Neto : Anulado -= Neto
                        Vendido += Neto
                        Cantidad += 1
                        ' Each document counts as quantity 1. At 5 percent, a net of 1500 gives a
                        ' row commission of 75, and an NCD of -200 gives -10.
                        Db2.Rows.Add(Format(CDate(reader("fdate")), "dd/MM/yyyy"), reader("fnumero").ToString, reader("ftipo").ToString, reader("fvende").ToString, 1, My_Formati(Neto, DecTot, 1), My_Formati(Porcent, 2, 1), My_Formati(Ajustarcomision(Neto, Porcent), DecTot, 1))
                    End While
                End Using
            End Using
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
        ' Ltot2 holds the commission, Ltot3 the sales, Ltot4 the voided amount and Ltot5 the
        ' count. TlPagar_Click reads Ltot2, Ltot3 and lbl25 back as the payment amounts.
        Ltot2.Text = My_Formati(Ajustarcomision(Vendido, Porcent), DecTot, 1)
        Ltot3.Text = My_Formati(Vendido, DecTot, 1)
        Ltot4.Text = My_Formati(Anulado, DecTot, 1)
        Ltot5.Text = Cantidad
        ' lbl25 keeps the percent actually used, for the payment record.
        lbl25.Text = Porcent
        LblLastMOnto.Text = Ltot2.Text
        ' Only one seller's commission is paid at a time.
        TlPagar.Enabled = Uno And Cantidad > 0
    End Sub

    ''' <summary>
    ''' Records the commission computed by the last query as paid, with the next receipt number.
    ''' </summary>
    Private Sub TlPagar_Click(sender As Object, e As EventArgs) Handles TlPagar.Click
        ' The amounts come from the last query's labels, but the period comes from whatever Date1
        ' and Date2 hold at the moment of clicking.
        If MsgBox("¿Procesar el pago de " & Ltot2.Text & " " & lblmoneda.Text & " a " & LblNombreVende.Text & "?", vbYesNo + vbQuestion, "Pago de Comisiones") = vbNo Then Exit Sub
        ' The receipt number is the maximum over all sellers plus 1, read on its own connection
        ' before the insert. Receipts 1 to 41 give 42.
        Dim Recibo As Integer = Val(CStr(DevolverValorUnico("select ifnull(max(pcrecibo),0)+1 from pagocomisiones")))
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Try
            Using Comand As New MySqlCommand("insert into pagocomisiones(pcfecha, pcrecibo, pcidvende, pcvendedor, pcdesde, pchasta, pcvendido, pcporcent, pcpagado) values (@fecha, @recibo, @id, @vendedor, @desde, @hasta, @vendido, @porcent, @pagado)", CoN)
                Comand.Parameters.AddWithValue("@fecha", Today)
                Comand.Parameters.AddWithValue("@recibo", Recibo)
                Comand.Parameters.AddWithValue("@id", Val(LblIdVende.Text))
                Comand.Parameters.AddWithValue("@vendedor", LblNombreVende.Text)
                Comand.Parameters.AddWithValue("@desde", Date1.Value.Date)
                Comand.Parameters.AddWithValue("@hasta", Date2.Value.Date)
                ' CDbl reads the formatted label text back under the current culture.
                Comand.Parameters.AddWithValue("@vendido", CDbl(Ltot3.Text))
                Comand.Parameters.AddWithValue("@porcent", CDbl(lbl25.Text))
                Comand.Parameters.AddWithValue("@pagado", CDbl(Ltot2.Text))
                Comand.ExecuteNonQuery()
            End Using
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            ' After a failure TlPagar stays enabled, so the payment can be retried.
            MsgBox("¡No se registró el pago de comisiones!", MsgBoxStyle.Exclamation, "Pago de Comisiones")
            Exit Sub
        End Try
        ' Reloading the seller refreshes the history and the last-payment labels with the new
        ' receipt. Its LimpiarCtrl also resets the query to all sellers.
        TlPagar.Enabled = False
        Cargar_Vendedor(Val(LblIdVende.Text))
        TabControl1.SelectedTab = TabPage4
    End Sub

    Private Sub Date1_ValueChanged(sender As Object, e As EventArgs) Handles Date1.ValueChanged, Date2.ValueChanged
        ' This fires for user edits and also for the date changes made by
        ' Cmbmoving_SelectedIndexChanged.
        LblOpcione.Text = Format(Date1.Value, "dd/MM/yyyy") & " - " & Format(Date2.Value, "dd/MM/yyyy")
    End Sub

    Private Sub CmbOrigen_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbOrigen.SelectedIndexChanged, CmbFiltros.SelectedIndexChanged
        ' Either combo change refreshes both answer labels.
        LblorigenAnsw.Text = CmbOrigen.Text
        LblFilstroAnsw.Text = CmbFiltros.Text
    End Sub

    ''' <summary>
    ''' The currency of the commission report: the amounts are converted at its exchange rate.
    ''' </summary>
    Private Sub Tlmone_Click(sender As Object, e As EventArgs) Handles tlmonea.Click, tlmoneb.Click, tlmonec.Click
        ' The clicked item's text is the currency code. Rerunning the query converts the amounts,
        ' and PrepararColumnasDb2 renames the headers.
        lblmoneda.Text = CType(sender, ToolStripItem).Text
        BtnConsulta.PerformClick()
    End Sub

    ''' <summary>
    ''' Prints the list of sellers (Db1): id and name; the toolbar's button on the commissions page prints the commission report (Db2).
    ''' </summary>
    Private Sub ImprimirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirToolStripMenuItem.Click, Tlprint.Click
        Dim Listado As New OpcionPrint
        ' And evaluates both sides. The commission report needs the toolbar button and the
        ' commissions page; every other case prints Db1.
        If sender Is Tlprint And NdonpageEstoy = 2 Then
            If Db2.Rows.Count = 0 Then Exit Sub
            Listado.MadeReportPrinted(True, Db2, Db2.RowCount - 1, "Comisiones " & LblNombreVende.Text, LblOpcione.Text, 6, 7, False, {0, 1, 2, 3, 4, 5, 6, 7}, {60, 60, 35, 90, 45, 80, 55, 80}, {0, 60, 60, 35, 90, 45, 80, 55}, {0, 0, 0, 0, 0, 0, 0, 0}, {Ltot3.Text, Ltot2.Text}, {370, 135}, 0, False)
            Exit Sub
        End If
        If Db1.Rows.Count = 0 Then Exit Sub
        Listado.MadeReportPrinted(True, Db1, Db1.RowCount - 1, "Listado de Vendedores", "", 6, 7, False, {0, 1}, {80, 300}, {0, 80}, {0, 0}, {"", ""}, {0, 0}, 0, False)
    End Sub

    Private Sub ExportarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarToolStripMenuItem.Click, ToolStripButton2.Click
        ' The same page rule as printing applies: the toolbar button on page 2 exports Db2, and
        ' everything else exports Db1.
        Dim Grid As DataGridView = If(sender Is ToolStripButton2 And NdonpageEstoy = 2, Db2, Db1)
        If Grid.Rows.Count = 0 Then Exit Sub
        Dim Deposf As New SaveFileDialog
        Deposf.Title = If(Grid Is Db2, "Exportar Comisiones", "Exportar Listado de Vendedores")
        Deposf.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' Closing the dialog without OK ends the export with no message.
        If Deposf.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        If ExportarReporteS(Grid, If(Grid Is Db2, "Comisiones " & LblNombreVende.Text & " " & LblOpcione.Text, "Listado de Vendedores"), Deposf.FileName, "", vbTab, False) Then
            MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
        Else
            MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
        End If
    End Sub

    ''' <summary>
    ''' The page the toolbar's print and export work on: 0 the list of sellers, 1 the seller, 2 the commissions.
    ''' </summary>
    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles TabPage1.Enter
        ' The value is set when a page is entered, not when the tab changes, and the print and
        ' export handlers read it.
        NdonpageEstoy = 0
    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        NdonpageEstoy = 1
    End Sub

    Private Sub TabPage3_Enter(sender As Object, e As EventArgs) Handles TabPage3.Enter
        NdonpageEstoy = 2
    End Sub

    Private Sub DbHist_Click(sender As Object, e As EventArgs) Handles DbHist.Click, DbHist.KeyUp
        If DbHist.Rows.Count = 0 Then Exit Sub
        ' Slrow1 remembers the row selected by click or key release. DbHist_DoubleClick reads that
        ' row, not CurrentRow.
        Slrow1 = DbHist.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Shows again the commission of the paid row held in Slrow1: its seller, period and percent. It was paid, so it is not offered for payment again.
    ''' </summary>
    Private Sub DbHist_DoubleClick(sender As Object, e As EventArgs) Handles DbHist.DoubleClick
        If DbHist.Rows.Count = 0 Then Exit Sub
        ' Columns 2, 6, 3 and 4 hold the name, percent, from date and to date. A name other than
        ' the all-sellers text makes BtnConsulta filter, still by the id in LblIdVende.
        LblNombreVende.Text = DbHist.Item(2, Slrow1).Value
        TxtComiCalculo.Text = DbHist.Item(6, Slrow1).Value
        ' POR RANGO falls to Case Else, which leaves the dates alone, so the two dates set next
        ' stay in place.
        Cmbmoving.Text = "POR RANGO"
        Date1.Value = CDate(DbHist.Item(3, Slrow1).Value)
        Date2.Value = CDate(DbHist.Item(4, Slrow1).Value)
        TabControl1.SelectedTab = TabPage3
        BtnConsulta.PerformClick()
        ' This is set after the query, because BtnConsulta enables TlPagar whenever it finds rows
        ' for one seller.
        TlPagar.Enabled = False
    End Sub

    Private Sub DbHist_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DbHist.KeyPress
        ' Enter in the history acts as a double-click on the remembered row.
        If e.KeyChar = Chr(13) Then DbHist_DoubleClick(sender, e)
    End Sub

End Class
