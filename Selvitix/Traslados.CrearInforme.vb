' Runs a product transfer from the pending grid and records it, and drives the period selector and
' export for the transfer history. cmdpr_Click validates serials and destination, reserves a
' transfer number, and applies the transfer to a branch or locally. If nothing moved, it gives the
' number back; otherwise it saves the result grid to a file, inserts the header row through
' CrearTrasladoNuevo and reloads the history for the current month. The period combo, the two date
' pickers and seleccionar work together: every change of the combo or of either date reruns
' seleccionar to rebuild the caption in LblOpciones. The keypress handlers filter input and move
' focus on Enter.
Imports MySql.Data.MySqlClient
Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    Private Sub cmdpr_Click(sender As Object, e As EventArgs) Handles cmdpr.Click
        ' An empty grid means there is nothing to transfer, so the handler returns silently.
        If DbTrasl.Rows.Count = 0 Then Exit Sub
        ' comprobar_serialesT returning True means serials are missing, so True stops the transfer
        ' before anything is reserved.
        If comprobar_serialesT(DbTrasl) = True Then MsgBox("¡Debe especificar los seriales de los productos correspondientes!", MsgBoxStyle.Exclamation, "Faltan seriales") : Exit Sub
        Dim donde As Short
        ' The MsgBoxResult is stored in a Short and compared with vbNo, so any answer other than
        ' No continues.
        donde = MsgBox("¿Desea ejecutar este " & LblFinalDestino.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Trasladar productos")
        If donde = vbNo Then Exit Sub
        Main.UpdateHeres()
        MsgBox("Importante: Si el producto a trasladar no tiene existencias al momento del traslado no se ejecutará el traslado de ese producto en específico!", MsgBoxStyle.Exclamation, "Traslados sin existencia pueden dar error")
        txtreceptor.Text = Replace(txtreceptor.Text, "//", "-")
        Dim REsultadotraslado As Integer, Eltraslado As Integer, EsunaSucursal As String
        EsunaSucursal = ""

        ' NtipodeTraslado = 1 selects a transfer to a branch; any other value is treated as a
        ' local transfer with its own verification.
        If NtipodeTraslado = 1 Then
            'Vamos con las verificaciones de traslado a sucursales
            If LblIpaddersuc.Text = "" Then MsgBox("¡Faltan los datos de la Sucursal!", MsgBoxStyle.Exclamation, "Traslados") : TabControl1.SelectTab(1) : Exit Sub
            ' Any mode text other than exactly "En Linea" is treated as offline and needs an extra
            ' confirmation.
            If LblModoSuc.Text <> "En Linea" Then
                donde = MsgBox("¿Esta seguro de realizar un " & LblFinalDestino.Text & " en la modalidad <Sin Conexión>", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modalidad detectada Sin Conexión")
                If donde = vbNo Then Exit Sub
            End If
            If VerificarEtapa3() = False Then MsgBox("¡Fallo al verificar productos localmente", MsgBoxStyle.Exclamation, "Error en validación") : Exit Sub
        Else
            If VerificarEtapa2() = False Then MsgBox("¡Fallo al verificar productos localmente", MsgBoxStyle.Exclamation, "Error en validación") : Exit Sub
        End If

        Eltraslado = AumentarNumbers("l"c)
        REsultadotraslado = 0
        If NtipodeTraslado = 1 Then
            'Traslado Con Sucursales
            REsultadotraslado = AplicarTrasladoRemotoX(Eltraslado)
        Else
            REsultadotraslado = AplicarTrasladosLocalX(Eltraslado)
        End If

        ' The apply functions return how many products were moved, which the messages below report
        ' as a product count; zero means the whole transfer failed.
        If REsultadotraslado = 0 Then
            DisminuirNumbers("l"c)
            MsgBox("¡No se pudo Trasladar ningún Producto por Errores en traslado", MsgBoxStyle.Exclamation, "Errores al " & LblFinalDestino.Text) : LblNroTrasladoOK.Text = "" : Exit Sub
        Else
            ' The result grid is kept as a file named after the transfer number, e.g. number 57 is
            ' saved as Tr57.dat in the company's Cuentas folder.
            GuardarDatosGrid(DbResultadoTR, RutaMain.ToString & EmpFolder & "Cuentas\Tr" & Eltraslado & ".dat")
            Dim TipoTraslado As String
            TipoTraslado = "TRLO" : EsunaSucursal = ""
            ' For a branch the receiver is stored with the branch appended, e.g. receiver ALMACEN
            ' and branch CENTRO become "ALMACEN//CENTRO", and the type code changes from TRLO to
            ' TSUC.
            If NtipodeTraslado = 1 Then TipoTraslado = "TSUC" : EsunaSucursal = "//" & LxtNombresucursal.Text
            ' A failed header insert does not undo the stock movements already applied; the user
            ' only gets a critical warning naming the transfer number.
            If CrearTrasladoNuevo(Eltraslado, txtfecha.Text, TipoTraslado, cmbmotivotr.Text, txtextrastr.Text, txtemisor.Text, txtreceptor.Text & EsunaSucursal, "Origen Local", "Multiples destinos", txtdeparttr.Text, LblCantidades.Text, LblCostostrasladar.Text, 0, 0, txtbultosttr.Text, YoSoy, txtfirmatraslados.Text, txttransporttr.Text, txtpesotr.Text, 0) = False Then
                MsgBox("¡Los productos fueron trasladados, pero no se pudo registrar el " & LblFinalDestino.Text & " Nro. " & Eltraslado & "!", MsgBoxStyle.Critical, "Error al registrar " & LblFinalDestino.Text)
            End If
            ' Rows still left in DbTrasl are the products that were not moved, as the total in the
            ' partial message assumes.
            If DbTrasl.RowCount = 0 Then
                ' On full success the saved pending lists are removed and the form is reset for a
                ' new transfer.
                Killguardado("")
                Killguardado(YoSoy)
                MsgBox("¡" & LblFinalDestino.Text.ToUpper & ", Realizado por " & REsultadotraslado & " Productos satisfactoriamente sin Errores!", MsgBoxStyle.Information, LblFinalDestino.Text & " Satisfactoriamente")
                If chkorden.CheckState = CheckState.Checked Then ImprimirOrdenes(0)
                LimpiarDatosTRaslado() : AutoprotecT(False) : cmdnewtr.Enabled = True : LimpiarDatosSucursal() : LimpiarTraslados() : cmdsaves.Enabled = False : tlkill2.Enabled = False
            Else
                ' The total is moved plus remaining, e.g. 8 moved with 2 rows left reads
                ' "Realizado de 8 de 10"; the leftovers are saved under YoSoy so they can be
                ' retried.
                MsgBox("¡" & LblFinalDestino.Text & ", Realizado de " & REsultadotraslado & " de " & (REsultadotraslado + DbTrasl.RowCount) & " Productos, pero quedaron algunos productos que no se pudieron trasladar!", MsgBoxStyle.Information, LblFinalDestino.Text & " con Errores")
                GuardarDatosLista(YoSoy)
                If chkorden.CheckState = CheckState.Checked Then ImprimirOrdenes(0)
            End If
            ' The history is reset to the current month from Main's date label, and
            ' NstatodTRaslado is set to 0 so Button6 can reload it again.
            date1.Value = Main.LblFecaja.Text
            cmbmoving.Text = "MES ACTUAL"
            CargarTrasLadosHistorico(date1.Value, date2.Value, cmbmoving.Text, False) : NstatodTRaslado = 0
            TabControl1.SelectTab(0) : TabControl2.SelectTab(0)
        End If
    End Sub
    ''' <summary>
    ''' Builds one INSERT statement as text. Each text value goes through TextoSQL, most also have
    ''' single quotes stripped, and several are cut to fit: type 8 characters, trvacio 70, trpeso
    ''' 20, trtrasnp 70. Numeric amounts are formatted by PrepararMontosDBLparaDB. The result is
    ''' whatever CrearVarios reports for the statement.
    ''' </summary>
    Private Function CrearTrasladoNuevo(trasref As Integer, tras_fecha As String, trtipo As String, trmotivo As String, trextras As String, trresponsable As String, trfirma As String, trorigen As String, trdestino As String, trdpto As String, trcant As Double, trcosto As Double, trtotal As Double, trcuantos As Double, trestado As String, trequipo As String, trvacio As String, trtrasnp As String, trpeso As String, trst As Integer) As Boolean
        Dim cadena As String
        cadena = "INSERT INTO traslado(trasref,tras_fecha,trtipo,trmotivo,trextras,trresponsable,trfirma,trorigen,trdestino,trdpto,trcant,trcosto,trtotal,trcuantos,trestado,trequipo,trvacio,trpeso,trtrasnp,trst) values(" & trasref & ",'" & FechaFormatedYMD(tras_fecha) & "','" & TextoSQL(Strings.Left(trtipo, 8)) & "','" & TextoSQL(Replace(trmotivo, "'", "")) & "','" & TextoSQL(Replace(trextras, "'", "")) & "','" & TextoSQL(Replace(trresponsable, "'", "")) & "','" & TextoSQL(Replace(trfirma, "'", "")) & "','" & TextoSQL(trorigen) & "','" & TextoSQL(trdestino) & "','" & TextoSQL(Replace(trdpto, "'", "")) & "'," & PrepararMontosDBLparaDB(trcant) & "," & PrepararMontosDBLparaDB(trcosto) & "," & PrepararMontosDBLparaDB(trtotal) & "," & PrepararMontosDBLparaDB(trcuantos) & ",'" & TextoSQL(Replace(trestado, "'", "")) & "','" & TextoSQL(Replace(trequipo, "'", "")) & "','" & TextoSQL(Strings.Left(Replace(trvacio, "'", ""), 70)) & "','" & TextoSQL(Strings.Left(Replace(trpeso, "'", ""), 20)) & "','" & TextoSQL(Strings.Left(Replace(trtrasnp, "'", ""), 70)) & "'," & trst & ");"
        If CrearVarios(cadena, 1) = True Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Turns Nothing into an empty string; otherwise MySqlHelper.EscapeString escapes quotes and
    ''' backslashes so the value can sit inside a quoted SQL literal.
    ''' </summary>
    Private Shared Function TextoSQL(valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        ' While NstatodTRaslado is 1 the manual reload is ignored.
        If NstatodTRaslado = 1 Then Exit Sub
        CargarTrasLadosHistorico(date1.Value, date2.Value, cmbmoving.Text, False)
    End Sub

    ''' <summary>
    ''' The item order is fixed, and every option text listed here is matched literally in
    ''' cmbmoving_SelectedIndexChanged and seleccionar.
    ''' </summary>
    Private Sub InicioInforme()
        cmbmoving.Items.Clear()
        cmbmoving.Items.Add("HOY")
        cmbmoving.Items.Add("AYER")
        cmbmoving.Items.Add("EL DIA")
        cmbmoving.Items.Add("MES ACTUAL")
        cmbmoving.Items.Add("MES ANTERIOR")
        cmbmoving.Items.Add("MES")
        cmbmoving.Items.Add("AÑO ACTUAL")
        cmbmoving.Items.Add("AÑO ANTERIOR")
        cmbmoving.Items.Add("POR RANGO")
        seleccionar()
    End Sub


    Private Sub cmbmoving_GotFocus(sender As Object, e As EventArgs) Handles cmbmoving.GotFocus

    End Sub

    ''' <summary>
    ''' Only Enter passes; every other key is replaced by Chr(0), so the period can change only by
    ''' picking a list item.
    ''' </summary>
    Private Sub cmbmoving_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmoving.KeyPress

        Select Case e.KeyChar
            Case Chr(13)

            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub


    Private Sub cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoving.SelectedIndexChanged
        ' Both pickers are disabled first; only EL DIA, MES and POR RANGO re-enable them for user
        ' input.
        date1.Enabled = False : date2.Enabled = False

        ' An empty selection falls back to HOY.
        If (cmbmoving.Text = "") Or (cmbmoving.Text = "HOY") Then
            cmbmoving.Text = "HOY"
            date1.Value = Main.LblFecaja.Text : date2.Value = date1.Value

        ElseIf cmbmoving.Text = "AYER" Then
            ' The previous day is counted from Main's date label, e.g. the 15th of a month becomes
            ' the 14th.
            date1.Value = DateAdd(DateInterval.Day, -1, CDate(Main.LblFecaja.Text)).ToString
            date2.Value = date1.Value
        ElseIf cmbmoving.Text = "EL DIA" Then
            date2.Value = date1.Value : date1.Enabled = True : date1.Focus()
        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            ' Both dates are set to the same day; the month or year caption in seleccionar is
            ' taken from date1's month and year.
            date1.Value = Main.LblFecaja.Text : date2.Value = date1.Value
        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            ' One month back from Main's date, so a March working date shows February in the
            ' caption.
            date1.Value = DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text)).ToString : date2.Value = date1.Value
        ElseIf cmbmoving.Text = "MES" Then
            date2.Value = date1.Value : date1.Enabled = True : date1.Focus()
        ElseIf cmbmoving.Text = "AÑO ACTUAL" Then
            date1.Value = Main.LblFecaja.Text : date2.Value = date1.Value
        ElseIf cmbmoving.Text = "AÑO ANTERIOR" Then
            date1.Value = DateAdd(DateInterval.Year, -1, CDate(Main.LblFecaja.Text)).ToString : date2.Value = date1.Value
        ElseIf cmbmoving.Text = "POR RANGO" Then
            date1.Enabled = True : date2.Enabled = True : date1.Focus()
        End If
        seleccionar()
    End Sub

    Private Sub seleccionar()
        ' dfecha supplies the month number that Dev_Mes turns into a name, and the year, for the
        ' month and year captions.
        Dim dfecha As Date = date1.Value
        If (cmbmoving.Text = "HOY") Then
            LblOpciones.Text = LblOpciones.Tag & " " & "De " & cmbmoving.Text & " " & "(" & date1.Value & ")"
        ElseIf cmbmoving.Text = "AYER" Then
            LblOpciones.Text = LblOpciones.Tag & " " & "De " & cmbmoving.Text & " " & "(" & date1.Value & ")"
        ElseIf cmbmoving.Text = "EL DIA" Then
            ' "D" joined with "EL DIA" reads "DEL DIA". EL DIA and MES also copy date1 into date2
            ' so both stay on one day while the user edits date1.
            LblOpciones.Text = LblOpciones.Tag & " " & "D" & cmbmoving.Text & " " & "(" & date1.Value & ")" : date2.Value = date1.Value
        ElseIf cmbmoving.Text = "MES ACTUAL" Then
            LblOpciones.Text = LblOpciones.Tag & " " & "Del Mes " & Dev_Mes(Val(dfecha.Month)) & " " & "- " & dfecha.Year
        ElseIf cmbmoving.Text = "MES ANTERIOR" Then
            LblOpciones.Text = LblOpciones.Tag & " " & "Del Mes " & Dev_Mes(Val(dfecha.Month)) & " " & "- " & dfecha.Year
        ElseIf cmbmoving.Text = "MES" Then
            LblOpciones.Text = LblOpciones.Tag & " " & "Del Mes " & Dev_Mes(Val(dfecha.Month)) & " " & "- " & dfecha.Year : date2.Value = date1.Value
        ElseIf cmbmoving.Text = "AÑO ACTUAL" Then
            LblOpciones.Text = LblOpciones.Tag & " " & "Del Año " & dfecha.Year
        ElseIf cmbmoving.Text = "AÑO ANTERIOR" Then
            LblOpciones.Text = LblOpciones.Tag & " " & "Del Año " & dfecha.Year
        ElseIf cmbmoving.Text = "POR RANGO" Then
            LblOpciones.Text = LblOpciones.Tag & " " & "Por Rango Desde " & "(" & date1.Value & ")" & " Hasta " & "(" & date2.Value & ")"
        End If
    End Sub

    ''' <summary>
    ''' Enter moves to date2 only when range mode enabled it, otherwise straight to Button1.
    ''' </summary>
    Private Sub date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then
            If date2.Enabled = True Then
                date2.Focus()
            Else
                Button1.Focus()
            End If
        End If
    End Sub
    Private Sub date2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date2.KeyPress

        If e.KeyChar = Chr(13) Then
            ' Enter from date2 goes to Button1 only if that button is enabled.
            If Button1.Enabled = True Then Button1.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Any date change rebuilds the caption so it matches the pickers.
    ''' </summary>
    Private Sub date2_ValueChanged(sender As Object, e As EventArgs) Handles date2.ValueChanged
        seleccionar()
    End Sub

    Private Sub date1_ValueChanged(sender As Object, e As EventArgs) Handles date1.ValueChanged
        seleccionar()
    End Sub

    Private Sub cmbelcriterio_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbElcriterio.SelectedIndexChanged
        ' Programmatic changes, made while the combo lacks focus, are ignored; only user choices
        ' run Dondefue.
        If CmbElcriterio.Focused = False Then Exit Sub
        Dondefue()
    End Sub

    Sub Dondefue()
        ' Tag and caption are reset before each choice; "Sucursal específica" opens the branch
        ' dialog modally to pick one.
        LblElcriterio.Tag = ""
        LblElcriterio.Text = "Consulta Local"

        If CmbElcriterio.Text = "Solo a Sucursales" Then
            LblElcriterio.Text = "Consulta todas sucursales"
        ElseIf CmbElcriterio.Text = "Sucursal específica" Then
            SucursalesMain.lblopcione.Text = "Seleccionar Sucursal para consulta"
            SucursalesMain.lbldiga.Text = "Haga doble click para seleccionar una Sucursal"
            SucursalesMain.ShowDialog()
        End If

    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Dim Quevamosaexportar As String
        Quevamosaexportar = "Lista de Traslados en Proceso"
        ' NTabDonde = 1 exports the successful-transfers grid; any other value exports the pending
        ' grid, and an empty grid aborts.
        If NTabDonde = 1 Then
            If DbResultadoTR.Rows.Count = 0 Then MsgBox("¡El listado de traslados satisfactorios no tiene registros!", MsgBoxStyle.Exclamation, "Exportar") : Exit Sub
            Quevamosaexportar = "Lista de Traslados Satisfactorios"
        Else
            If DbTrasl.Rows.Count = 0 Then MsgBox("¡El listado de traslados en proceso no tiene registros!", MsgBoxStyle.Exclamation, "Exportar") : Exit Sub
        End If

        Dim RUTAF As New SaveFileDialog
        RUTAF.Title = "Exportar " & Quevamosaexportar
        ' Both filter entries are exported with a tab separator, because vbTab is passed
        ' regardless of the extension chosen.
        RUTAF.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If RUTAF.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim REs As Boolean
                If NTabDonde = 1 Then
                    ' The footer line appends the quantity and cost totals shown for the grid
                    ' being exported.
                    REs = ExportarReporteS(DbResultadoTR, Quevamosaexportar, RUTAF.FileName, vbNewLine & " - " & vbTab & "Total articulos " & vbTab & LblQuantyTR.Text & vbTab & "Total costos " & vbTab & LblCostosTR.Text, vbTab, False)
                Else
                    REs = ExportarReporteS(DbTrasl, Quevamosaexportar, RUTAF.FileName, vbNewLine & " - " & vbTab & "Total articulos " & vbTab & LblCantidades.Text & vbTab & "Total costos " & vbTab & LblCostostrasladar.Text, vbTab, False)
                End If

                If REs = True Then
                    MsgBox("¡Listado exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub btn1_Click(sender As Object, e As EventArgs) Handles Btn2.Click
        ' With the process button disabled, the list is locked, so no search is opened.
        If cmdpr.Enabled = False Then Exit Sub
        Txtcant.Focus() : Busqueda.Tag = "28"
        Busqueda.lblllamada.Text = "Traslados" : Busqueda.tLadd.Enabled = True
        ' The search form is shown non-modally as an MDI child, so this handler returns at once
        ' after focusing the quantity box.
        Busqueda.MdiParent = Main : Busqueda.Show() : Checkfully()
    End Sub
    Private Sub Txtbuscartraslado_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBuscartraslado.KeyPress
        If cmdpr.Enabled = False Then Exit Sub
        If e.KeyChar = Chr(13) Then
            ' A successful lookup fills lblcodigo, and only then does focus move to the quantity
            ' box.
            Buscar_ProdTraslados(TxtBuscartraslado.Text)
            If lblcodigo.Text <> "" Then Txtcant.Focus() : Exit Sub
        End If
    End Sub
    Private Sub Txtc1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txtcant.KeyPress

        ' Units equal to DevUniMedidaStr(0) accept whole digits only; other units also accept a
        ' decimal mark, which Cambiadecimales turns into the character code used as the separator.
        If lbltipounidad.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0" To "9", Chr(8), Chr(13)
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0" To "9", Chr(8), Chr(13), ",", "."
                Case Else
                    e.KeyChar = Chr(0)
            End Select
        End If
        ' Enter in the quantity box adds the item through btnagrega.
        If e.KeyChar = Chr(13) Then
            btnagrega.PerformClick()
        End If
    End Sub

End Class
