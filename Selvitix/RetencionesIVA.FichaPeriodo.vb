' Manages the screen for IVA withholding vouchers and runs over two grids: db1 holds the current
' period and db2 holds the history. Clicking a row or pressing a key stores its index in slrow or
' slrow1. A double-click or Enter then opens that row in the detail sheet: the sheet is cleared,
' the supplier is looked up, linked documents are loaded, and the fields are filled directly only
' when exactly one document is linked. The period buttons enable the date pickers, whose
' ValueChanged handlers derive the end date. TlAplicarPeriodo validates the dates and writes them
' to preten, then reloads the configuration and both lists.
Imports MySql.Data.MySqlClient

Partial Public Class RetencionesIVA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Walks db1 once and fills the count and total labels. Rows whose column 20 reads "ANULADO"
    ''' are tinted and counted as voided, and they add nothing to the totals. For every other row,
    ''' column 15 feeds l (retained) and column 9 feeds m (documents): the row is subtracted when
    ''' column 4 starts with "03" and added otherwise. For example, a row of type 01 with 1000 and
    ''' 120 plus a row of type 03 with 200 and 24 gives m=800, l=96 and a paid total of 704.
    ''' </summary>
    Sub SumarHere()
        'suma los totales de las retenciones y de los documentos afectados
        Dim fila As Int16
        ' Both accumulators start at zero, so an empty grid shows zero totals rather than blanks.
        Dim l As Double, m As Double
        Dim cLis, cAnu As Integer

        cLis = 0
        cAnu = 0
        For fila = 0 To db1.Rows.Count - 1
            If Not db1.Item(20, fila).Value = "ANULADO" Then
                'sumo
                'solo si es retencion
                If Microsoft.VisualBasic.Left(db1.Item(4, fila).Value, 2) = "03" Then
                    ' The IsNumeric guard makes blank or text cells contribute nothing instead of
                    ' throwing on the implicit conversion.
                    If IsNumeric(db1.Item(15, fila).Value) Then
                        l = l - db1.Item(15, fila).Value
                    End If
                    If IsNumeric(db1.Item(9, fila).Value) Then
                        m = m - db1.Item(9, fila).Value
                    End If

                Else
                    If IsNumeric(db1.Item(15, fila).Value) Then
                        l = l + db1.Item(15, fila).Value
                    End If
                    If IsNumeric(db1.Item(9, fila).Value) Then
                        m = m + db1.Item(9, fila).Value
                    End If

                End If
                cLis = cLis + 1
            Else
                ColorearUnaLinea(db1, fila, Color.LightCoral)
                cAnu = cAnu + 1
            End If
        Next
        lblListos.Text = cLis
        LblAnulados.Text = cAnu
        lblTotRetenido.Text = My_Formati(l, DecTot, 1)
        lbltotDocumentos.Text = My_Formati(m, DecTot, 1)
        ' The paid amount is the document total minus the retained total, both net of the
        ' subtracted "03" rows.
        lblTotPagados.Text = My_Formati(m - l, DecTot, 1)
    End Sub

    ''' <summary>
    ''' Applies the same rules as SumarHere to the history grid db2 and writes to the *His labels,
    ''' so the two summaries must be changed together.
    ''' </summary>
    Sub SumarHere2()
        Dim fila As Int16
        Dim l As Double, m As Double
        Dim cLis, cAnu As Integer

        cLis = 0 : cAnu = 0
        For fila = 0 To db2.Rows.Count - 1
            If Not db2.Item(20, fila).Value = "ANULADO" Then
                'sumo                           'SOLO SI ES RETENCION DE IVA
                If Microsoft.VisualBasic.Left(db2.Item(4, fila).Value, 2) = "03" Then
                    If IsNumeric(db2.Item(15, fila).Value) Then
                        l = l - db2.Item(15, fila).Value
                    End If
                    If IsNumeric(db2.Item(9, fila).Value) Then
                        m = m - db2.Item(9, fila).Value
                    End If
                Else
                    If IsNumeric(db2.Item(15, fila).Value) Then
                        l = l + db2.Item(15, fila).Value
                    End If
                    If IsNumeric(db2.Item(9, fila).Value) Then
                        m = m + db2.Item(9, fila).Value
                    End If
                End If

                cLis = cLis + 1
            Else
                ColorearUnaLinea(db2, fila, Color.LightCoral)
                cAnu = cAnu + 1
            End If
        Next
        lblListosHis.Text = cLis
        lblAnulHis.Text = cAnu
        lblTotRetenidoHis.Text = My_Formati(l, DecTot, 1)
        lbltotDocumentosHis.Text = My_Formati(m, DecTot, 1)
        lblTotPagadosHis.Text = My_Formati(m - l, DecTot, 1)
    End Sub

    ''' <summary>
    ''' Records the clicked row in slrow. MuestraRetenFicha and LLenarDatosEnFicha read slrow
    ''' instead of CurrentRow, so this handler or the KeyUp one must have run first.
    ''' </summary>
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.RowCount = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' KeyUp refreshes slrow after arrow-key moves, which a click handler alone would not catch.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.RowCount = 0 Then Exit Sub
        MuestraRetenFicha()
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If db1.RowCount = 0 Then Exit Sub
        If e.KeyChar = ChrW(Keys.Enter) Then
            MuestraRetenFicha()
        End If
    End Sub

    ''' <summary>
    ''' Opens the selected current-period row in the detail sheet. It does nothing while
    ''' TlAplicarReten is enabled. The period key passed to OpenRelacionesXVinc joins the texts of
    ''' lbldesde and lblhasta with every "/" removed, which gives a digit-only string.
    ''' </summary>
    Private Sub MuestraRetenFicha()
        If db1.Rows.Count = 0 Then Exit Sub
        If TlAplicarReten.Enabled = True Then Exit Sub

        ClearT()
        lblcomprobante.Text = db1.Item(0, slrow).Value
        txtrif.Text = db1.Item(5, slrow).Value
        Text = "Hoja de Retención IVA"
        lblControlDig.Text = db1.Item(23, slrow).Value

        If Not txtrif.Text = "" Then
            BuscarProv(txtrif.Text)
        End If
        OpenRelacionesXVinc(Replace(lbldesde.Text & lblhasta.Text, "/", ""), txtrif.Text, lblcomprobante.Text)
        TabControl1.SelectTab(2)
        ' With one linked document the fields are filled at once. With several, tab 1 of
        ' TabControl2 is shown so the user can choose. With none, neither happens. SumaVinc runs
        ' in every case.
        If DbDocsVinc.RowCount > 0 Then
            If DbDocsVinc.RowCount > 1 Then
                TabControl2.SelectTab(1)
            Else
                'directamente arreglamos los calculos
                LLenarDatosEnFicha()
            End If
        End If
        SumaVinc()
    End Sub

    ''' <summary>
    ''' Copies the db1 row at slrow into the sheet. Column 12 holds the rate and decides which of
    ''' the three base and tax slots receives columns 11 and 13. Select Case takes the first match,
    ''' so Iva3 wins over Iva2 if both equal the rate, and any other rate goes to slot 1. CDbl
    ''' throws if column 12 is not numeric.
    ''' </summary>
    Private Sub LLenarDatosEnFicha()

        DateOperation.Text = db1.Item(2, slrow).Value
        txtnum.Text = db1.Item(6, slrow).Value
        txtctrl.Text = db1.Item(7, slrow).Value

        txtafec.Text = db1.Item(8, slrow).Value

        cmboperacion.Text = db1.Item(3, slrow).Value
        cmbtipo.Text = db1.Item(4, slrow).Value
        txtex.Text = db1.Item(10, slrow).Value
        Select Case CDbl(db1.Item(12, slrow).Value)
            Case Iva3
                txtB3.Text = db1.Item(11, slrow).Value
                lblIva3.Text = db1.Item(13, slrow).Value
            Case Iva2
                txtB2.Text = db1.Item(11, slrow).Value
                lblIva2.Text = db1.Item(13, slrow).Value
            Case Else
                txtb1.Text = db1.Item(11, slrow).Value
                LBLIVA1.Text = db1.Item(13, slrow).Value
        End Select
        lblprac.Text = db1.Item(14, slrow).Value

        txtexpediente.Text = db1.Item(17, slrow).Value
        txtDateEmiteDocAll.Text = db1.Item(18, slrow).Value

        lblperio1.Text = db1.Item(1, slrow).Value
        lblRefDoc.Text = Val(db1.Item(21, slrow).Value)
        lblVinculoMain.Text = Val(db1.Item(22, slrow).Value)
        ' SumarCampos runs only after every field is loaded, so it works on this row's values.
        SumarCampos()

        ' A voided voucher disables editing, voiding, ToolStripButton7 and sending. Otherwise all
        ' four are enabled, which also turns btnenviar back on even if BuscarProv disabled it for
        ' a short e-mail.
        If db1.Item(20, slrow).Value = "ANULADO" Then
            TlEditarComprobante.Enabled = False
            TlAnular.Enabled = False
            ToolStripButton7.Enabled = False
            btnenviar.Enabled = False
        Else
            TlEditarComprobante.Enabled = True
            TlAnular.Enabled = True
            ToolStripButton7.Enabled = True
            btnenviar.Enabled = True
        End If
    End Sub

    '============================================================================================================================
    'MUESTRA DEL COMPROBANTE DE RETENCION (ZONA HISTORICO)
    '============================================================================================================================

    Private Sub db2_Click(sender As Object, e As EventArgs) Handles db2.Click
        ' Same role as db1_Click for the history grid, but it stores the index in slrow1.
        If db2.RowCount = 0 Then Exit Sub
        slrow1 = db2.CurrentRow.Index
    End Sub


    Private Sub db2_KeyUp(sender As Object, e As KeyEventArgs) Handles db2.KeyUp
        If db2.Rows.Count = 0 Then Exit Sub
        slrow1 = db2.CurrentRow.Index
    End Sub
    Private Sub db2_DoubleClick(sender As Object, e As EventArgs) Handles db2.DoubleClick
        If db2.RowCount = 0 Then Exit Sub
        MuestraRetenFichaHistoric()
    End Sub

    Private Sub db2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db2.KeyPress
        If db2.RowCount = 0 Then Exit Sub
        If e.KeyChar = ChrW(Keys.Enter) Then
            MuestraRetenFichaHistoric()
        End If
    End Sub

    ''' <summary>
    ''' History counterpart of MuestraRetenFicha. Here the period key comes from the datedesde1 and
    ''' datedesde2 pickers, not from the labels. lblperio1 and lblVinculoMain are set here because
    ''' LLenarDatosEnFichaHistoric does not set them. At the end, editing, applying and new-voucher
    ''' buttons are disabled, so a history row stays read-only.
    ''' </summary>
    Private Sub MuestraRetenFichaHistoric()
        If db2.Rows.Count = 0 Then Exit Sub
        If TlAplicarReten.Enabled = True Then Exit Sub
        Dim aKe As String

        ClearT()
        lblcomprobante.Text = db2.Item(0, slrow1).Value
        txtrif.Text = db2.Item(5, slrow1).Value
        lblperio1.Text = db2.Item(1, slrow1).Value
        Text = "Hoja de Retención IVA (Historico)"

        lblVinculoMain.Text = Val(db2.Item(22, slrow1).Value)
        lblControlDig.Text = db2.Item(23, slrow1).Value

        If Not txtrif.Text = "" Then
            BuscarProv(txtrif.Text)
        End If

        ' Left(…, 10) keeps only the leading date text of each picker value as converted to a
        ' string under the current culture. The slashes are stripped on the next line.
        aKe = Microsoft.VisualBasic.Left(datedesde1.Value, 10) & Microsoft.VisualBasic.Left(datedesde2.Value, 10)

        OpenRelacionesXVinc(Replace(aKe, "/", ""), txtrif.Text, lblcomprobante.Text)
        TabControl1.SelectTab(2)
        If DbDocsVinc.RowCount > 0 Then
            If DbDocsVinc.RowCount > 1 Then
                TabControl2.SelectTab(1)
            Else
                'directamente arreglamos los calculos
                LLenarDatosEnFichaHistoric()
            End If
        End If
        SumaVinc()
        TlEditarComprobante.Enabled = False
        TlAplicarReten.Enabled = False
        TlNew.Enabled = False
    End Sub

    ''' <summary>
    ''' Fills the sheet from db2 at slrow1 with the same column map and rate selection as
    ''' LLenarDatosEnFicha. It leaves the void-state buttons alone.
    ''' </summary>
    Private Sub LLenarDatosEnFichaHistoric()
        DateOperation.Text = db2.Item(2, slrow1).Value
        txtnum.Text = db2.Item(6, slrow1).Value
        txtctrl.Text = db2.Item(7, slrow1).Value

        txtafec.Text = db2.Item(8, slrow1).Value

        cmboperacion.Text = db2.Item(3, slrow1).Value
        cmbtipo.Text = db2.Item(4, slrow1).Value
        txtex.Text = db2.Item(10, slrow1).Value
        Select Case CDbl(db2.Item(12, slrow1).Value)
            Case Iva3
                txtB3.Text = db2.Item(11, slrow1).Value
                lblIva3.Text = db2.Item(13, slrow1).Value
            Case Iva2
                txtB2.Text = db2.Item(11, slrow1).Value
                lblIva2.Text = db2.Item(13, slrow1).Value
            Case Else
                txtb1.Text = db2.Item(11, slrow1).Value
                LBLIVA1.Text = db2.Item(13, slrow1).Value
        End Select
        lblprac.Text = db2.Item(14, slrow1).Value

        txtexpediente.Text = db2.Item(17, slrow1).Value
        txtDateEmiteDocAll.Text = db2.Item(18, slrow1).Value

        lblRefDoc.Text = Val(db2.Item(21, slrow1).Value)
        SumarCampos()
    End Sub


    '============================================================================================================================
    '============================================================================================================================
    '============================================================================================================================

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        'modificar el termino del periodo actual
        Dim r As Int16

        ' A finished period cannot be changed. Seguro is called with code 88 and a description,
        ' and the method continues only if HrespA is true afterwards.
        If lblestado.Text = "Finalizado" Then Exit Sub
        r = MsgBox("¿Desea modificar la fecha final del Periodo actual?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modificar termino del Periodo actual")
        If r = vbNo Then Exit Sub
        'insertar en log((codigo,elnombre)
        Seguro(88, "Modificar Periodo IVA " & lbldesde.Text & " - " & lblhasta.Text)
        If Not HrespA Then Exit Sub
        datePeriodoHasta.Enabled = True
        datePeriodoDesde.Enabled = True
        datePeriodoDesde.Focus()
        TlFinalizarPeriodo.Enabled = False
        TlAplicarPeriodo.Enabled = True
        TlAplicarPeriodo.Text = "Modificar Periodo IVA"
        TlNewPeriodo.Enabled = False
        ' The Tags keep the old period key as digits, so Button3_Click can later move pivva rows
        ' from the old key to the new one. The start date is read from Text and the end date from
        ' Value.
        datePeriodoDesde.Tag = Replace(Microsoft.VisualBasic.Left(datePeriodoDesde.Text, 10), "/", "")
        datePeriodoHasta.Tag = Replace(Microsoft.VisualBasic.Left(datePeriodoHasta.Value, 10), "/", "")
    End Sub

    Private Sub datedesde1_ValueChanged(sender As Object, e As EventArgs) Handles datedesde1.ValueChanged
        ' Reacting only when the picker is enabled and focused means a value set by code does not
        ' recompute datedesde2.
        If Not datedesde1.Enabled = True Then Exit Sub
        If datedesde1.Focused = False Then Exit Sub
        Verificar2()
    End Sub


    ''' <summary>
    ''' Derives the end of the history range from its start. A start day after 15 gives the month
    ''' end from Fin_del_Mes, for example day 20 gives the last day of that month. Day 15 or earlier
    ''' gives the 15th of the same month, for example day 3 gives the 15th. The 15th is built as
    ''' day/month/year text and converted to a Date. If any step throws, Periolocal is called
    ''' instead.
    ''' </summary>
    Sub Verificar2()
        If Not IsDate(datedesde1.Text) Then Exit Sub
        Try

            If datedesde1.Value.Day > 15 Then
                datedesde2.Text = Fin_del_Mes(datedesde1.Text)
            Else
                Dim Daux As Date
                Daux = "15/" & datedesde1.Value.Month & "/" & datedesde1.Value.Year
                datedesde2.Text = Daux
            End If
        Catch ex As Exception
            Periolocal()
        End Try

    End Sub

    ''' <summary>
    ''' Same end-date rule as Verificar2, applied to the period pickers.
    ''' </summary>
    Sub Verificar1()
        If Not IsDate(datePeriodoDesde.Text) Then Exit Sub
        Try
            If datePeriodoDesde.Value.Day > 15 Then
                datePeriodoHasta.Text = Fin_del_Mes(datePeriodoDesde.Text)
            Else
                Dim Daux As Date
                Daux = "15/" & datePeriodoDesde.Value.Month & "/" & datePeriodoDesde.Value.Year
                datePeriodoHasta.Text = Daux
            End If
        Catch ex As Exception
            Periolocal()
        End Try


    End Sub


    Private Sub datePeriodoDesde_ValueChanged(sender As Object, e As EventArgs) Handles datePeriodoDesde.ValueChanged
        ' There is no focus check here, so a value set by code also recomputes datePeriodoHasta,
        ' as long as the picker is enabled.
        If Not datePeriodoDesde.Enabled = True Then Exit Sub
        Verificar1()
    End Sub

    Private Sub TlNewPeriodo_Click(sender As Object, e As EventArgs) Handles TlNewPeriodo.Click
        Dim esd As Int16 = MsgBox("¿Confirme que desea Iniciar un Nuevo Periodo para las Retenciones de IVA?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Iniciar Periodo de IVA")
        If esd = vbNo Then Exit Sub
        datePeriodoDesde.Enabled = True
        TlAplicarPeriodo.Text = "Aplicar Periodo IVA"
        TlAplicarPeriodo.Enabled = True
        TlNewPeriodo.Enabled = False
        ' The new period starts the day after the current end. The picker is enabled on the line
        ' above, so this assignment fires ValueChanged and fills the end date through Verificar1.
        datePeriodoDesde.Value = DateAdd(DateInterval.Day, 1, CDate(lblhasta.Text))
        datePeriodoDesde.Focus()
    End Sub

    Private Sub TlFinalizarPeriodo_Click(sender As Object, e As EventArgs) Handles TlFinalizarPeriodo.Click
        Dim esd As Int16 = MsgBox("¿Confirme que desea Finalizar el Periodo de IVA " & lbldesde.Text & " - " & lblhasta.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Finalizar Periodo de retenciones IVA")
        If esd = vbNo Then Exit Sub
        ' The statement has no WHERE clause, so destadodia becomes 0 on every preten row. The
        ' screen is rebuilt only when CrearVarios reports success.
        If CrearVarios("UPDATE preten SET destadodia=0", 0) = True Then
            CargarConfiGLocal()
            datePeriodoDesde.Enabled = False
            datePeriodoHasta.Enabled = False
            TlAplicarPeriodo.Enabled = False
            Periolocal()
        End If
    End Sub

    Private Sub mnimprimi_Click(sender As Object, e As EventArgs) Handles mnimprimi.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim k As New OpcionPrint
        k.ImprimirPeriodos(0, True, db1, "Periodo Desde " & lbldesde.Text & ", Hasta " & lblhasta.Text, lblListos.Text & "|" & LblAnulados.Text & "|" & lbltotDocumentos.Text & "|" & lblTotRetenido.Text & "|" & lblTotPagados.Text)
    End Sub

    ''' <summary>
    ''' The mode is chosen by the button caption, which PictureBox1_Click and TlNewPeriodo_Click
    ''' set. Both modes require end &gt; start and end &lt; start + 31 days. A new period must also
    ''' start after both the old start and the old end. For example, a start on the 1st of a 31-day
    ''' month allows an end on the 31st, but an end 31 days after the start is rejected.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles TlAplicarPeriodo.Click
        Dim f1, f2 As Date
        Dim r As Int16

        f1 = datePeriodoDesde.Text : f2 = datePeriodoHasta.Text
        If TlAplicarPeriodo.Text = "Modificar Periodo IVA" Then
            ''modificar lo existente
            If Not f2 > f1 Then
                MsgBox("¡Las Fecha final del Periodo debe ser mayor a la fecha de inicio!", MsgBoxStyle.Exclamation, "Error de Fechas")
                Exit Sub
            ElseIf Not f2 < DateAdd(DateInterval.Day, 31, f1) Then
                MsgBox("¡No puede crear un Periodo tan elevado de días!", MsgBoxStyle.Exclamation, "Error de Fechas")
                Exit Sub
            Else
                r = MsgBox("Confirme el ajuste del Periodo (" & datePeriodoDesde.Text & " - " & datePeriodoHasta.Text & ")", vbQuestion + vbYesNo, "Ajustar Periodo")
                If r = vbNo Then Exit Sub

            End If

        Else
            If (f1 < CDate(lbldesde.Text)) Or (f1 = CDate(lbldesde.Text)) Then
                MsgBox("¡Las Fecha del Nuevo Periodo debe ser mayor a la del Periodo pasado!", MsgBoxStyle.Exclamation, "Error de Fechas")
                Exit Sub
            ElseIf (f1 < CDate(lblhasta.Text)) Or (f1 = CDate(lblhasta.Text)) Then
                MsgBox("¡Las Fecha del Nuevo Periodo debe ser mayor a la del Periodo pasado!", MsgBoxStyle.Exclamation, "Error de Fechas")
                Exit Sub
            ElseIf Not f2 > f1 Then
                MsgBox("¡Las Fecha final del Nuevo Periodo debe ser mayor a la fecha de inicio!", MsgBoxStyle.Exclamation, "Error de Fechas")
                Exit Sub
            ElseIf Not f2 < DateAdd(DateInterval.Day, 31, f1) Then
                MsgBox("¡No puede crear un Periodo tan elevado de días!", MsgBoxStyle.Exclamation, "Error de Fechas")
                Exit Sub
            Else
                r = MsgBox("Confirme el Nuevo Periodo (" & datePeriodoDesde.Text & " - " & datePeriodoHasta.Text & ")", vbQuestion + vbYesNo, "Nuevo Periodo")
                If r = vbNo Then Exit Sub
            End If
        End If


        ' Both dates are written in year-month-day form. The labels are refreshed only after the
        ' update succeeds, because the lines that follow read the reloaded lbldesde and lblhasta.
        If CrearVarios("UPDATE preten SET destadodia=1, fecha1='" & FechaFormatedYMD(f1) & "', fecha2='" & FechaFormatedYMD(f2) & "'", 0) = True Then

            'cargar datos actuales
            CargarConfiGLocal()
            Periolocal()
            TlAplicarPeriodo.Enabled = False

            datePeriodoDesde.Enabled = False
            datePeriodoHasta.Enabled = False
            ' After a modification, pivva rows still indexed under the old key saved in the Tags
            ' are moved to the new key built from the reloaded labels. This runs only when the
            ' Tags held a key, and the Tags are then cleared so the move cannot repeat.
            If TlAplicarPeriodo.Text = "Modificar Periodo IVA" Then
                TlFinalizarPeriodo.Enabled = True
                TlAplicarPeriodo.Text = "Aplicar Periodo IVA"
                Dim ExxDate As String

                ExxDate = datePeriodoDesde.Tag & datePeriodoHasta.Tag
                ExxDate = Replace(ExxDate, "/", "")
                ExxDate = Replace(ExxDate, "-", "")
                If Not ExxDate = "" Then
                    CrearVarios("UPDATE pivva SET pindice='" & Replace(Replace(lbldesde.Text & lblhasta.Text, "/", ""), "-", "") & "' where pindice='" & ExxDate & "'", 1)
                    datePeriodoDesde.Tag = "" : datePeriodoHasta.Tag = ""
                End If
            End If
            ' Reloads the current list with the new period key and the history list with the key
            ' from its pickers.
            OpenRelaciones(Replace(lbldesde.Text & lblhasta.Text, "/", ""))
            Dim aKe As String
            aKe = Replace(datedesde1.Text, "/", "") & Replace(datedesde2.Text, "/", "")
            OpenRelacion_Older(aKe)
        End If

    End Sub


    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Exports db1 with the current period limits and a tab-separated totals line that pairs
        ' Label4 and Label9 with the retained and document totals.
        ExportarListado(db1, lbldesde.Text, lblhasta.Text, Label4.Text & vbTab & lblTotRetenido.Text & vbTab & Label9.Text & vbTab & lbltotDocumentos.Text)
    End Sub

    ' The current list (db1) and the history (db2) are exported alike, each with its period and its totals line.
    Private Sub ExportarListado(Grid As DataGridView, Desde As String, Hasta As String, Totales As String)
        ' An empty grid exports nothing. Any exception, including one from the dialog or the
        ' export, is swallowed without a message.
        If Grid.Rows.Count = 0 Then Exit Sub
        Dim ok As New SaveFileDialog
        ok.Title = "Exportar Listado de Retenciones de IVA"
        ok.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If ok.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' A tab is passed as the delimiter whichever filter the user picked in the dialog.
                If ExportarReporteS(Grid, "Relación de Retenciones de " & IVApais.ToString & ", Periodo Desde " & Desde & ", Hasta " & Hasta, ok.FileName,
                            Totales, vbTab, False) = True Then
                    MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, ok.Title)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub mnusalir_Click(sender As Object, e As EventArgs) Handles mnusalir.Click
        ' Dispose follows Close, so the form cannot be shown again after this.
        Close()
        Dispose()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ' Reuses the exit menu item, so both controls close the form the same way.
        mnusalir.PerformClick()
    End Sub

    ''' <summary>
    ''' Looks up a supplier by the text in Bfind and fills the supplier fields, returning True only
    ''' when a record is found. The fields are cleared first, so a miss leaves them blank. The
    ''' record is split on "|": index 0 is the id, 1 the name, 3 the address, 4 the phone, 5 the
    ''' mail and 9 the rate. Any exception returns False, which can leave the fields partly filled.
    ''' </summary>
    Friend Function BuscarProv(ByVal Bfind As String) As Boolean

        If Bfind = "" Then Return False

        Try

            Dim ok As Boolean = False, GetP As String

            GetP = ObtenerDatosdeProveedores(Bfind, 1)

            CmbNombre.Text = ""
            lblIdProveedor.Text = ""
            lblDirCliente.Text = ""
            lblmail.Text = ""
            lblInformate.Text = ""
            lbltelef.Text = ""
            If Not GetP = "" Then
                Dim Dato() As String = Split(GetP, "|")
                CmbNombre.Text = Dato(1)

                lblIdProveedor.Text = Val(Dato(0))
                lblDirCliente.Text = Dato(3)
                lblmail.Text = Dato(5)
                lbltelef.Text = Dato(4)

                ' A mail address shorter than three characters disables sending.
                If lblmail.Text.Length < 3 Then btnenviar.Enabled = False

                Dim dAlto As Double = 75
                If IsNumeric(Dato(9)) Then
                    dAlto = Dato(9)
                    ' The rate is clamped to the range 75 to 100, and 75 is used when it is not
                    ' numeric. For example, 120 becomes 100, 50 becomes 75 and 80 stays 80.
                    If dAlto > 100 Then dAlto = 100 Else If dAlto < 75 Then dAlto = 75
                End If
                cmbtasa.Text = dAlto

                lblInformate.Text = "Proveedor Existente"
                ok = True
            Else
                lblInformate.Text = "Proveedor No encontrado"
            End If

            Return ok
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
