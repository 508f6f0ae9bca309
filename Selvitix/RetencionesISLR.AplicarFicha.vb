' Handles the period workflow of an ISLR withholding form: opening, validating, changing and
' closing a period, and browsing current and older withholding rows. Two grids feed everything.
' db1 holds the current period and db2 holds a queried older range, and their click and key
' handlers record the selected row in slrow and slrow1. The Muestra routines use those rows to
' fill the detail sheet, and the LLenar routines finish filling it. Closing a period resets the
' stored state and exports XML through Save_ISLR_Seniat_DivyAcciones and its salaries counterpart.
' Applying a period saves the dates and reloads both grids.
Imports System.Xml

Partial Public Class RetencionesISLR
    Inherits Form

    ''' <summary>
    ''' Returns False when the grid is empty, when no row has column 12 set to 1, or when the save
    ''' dialog is cancelled, because a Boolean function left unassigned returns False. It returns
    ''' True only after the whole document has been written and closed.
    ''' </summary>
    Friend Function Save_ISLR_Seniat_DivyAcciones(ByVal sss1 As String, ByVal spp As DataGridView) As Boolean
        If spp.Rows.Count = 0 Then Save_ISLR_Seniat_DivyAcciones = False : Exit Function
        Dim CO As Integer
        Dim SARX As String = ""
        ' Scans for the first row whose column 12 flag is 1, the rows MuestraRetenFicha shows as
        ' dividends and shares. That row's column 3 becomes the Fecha attribute of the root
        ' element.
        For CO = 0 To spp.Rows.Count - 1
            If spp.Item(12, CO).Value = 1 Then
                SARX = spp.Item(3, CO).Value
                Exit For
            End If
        Next
        If SARX = "" Then Save_ISLR_Seniat_DivyAcciones = False : Exit Function
        Dim m1 As _
        New SaveFileDialog With {
            .Title = "Guardar Archivo de Relaciones",
            .Filter = "Archivos Estructurados XML |*.xml",
            .FileName = "Dividendos y Acciones " & sss1
        }
        If m1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Encoding.Default writes the file in the system's ANSI code page, not in UTF-8.
            Dim writer As New XmlTextWriter(m1.FileName, System.
                          Text.Encoding.Default)
            Try
                Dim Cont As Integer
                With writer
                    .Formatting = Formatting.Indented
                    ' Write down the XML declaration
                    .WriteStartDocument()
                    .WriteComment("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.example " & Today.Date)
                    .WriteComment("Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & _
                                  ", " & DirEmpresa.ToString & " " & TelEmpresa.ToString & ")")
                    .WriteStartElement("RelacionRetencionesISLR")
                    ' Hyphens are stripped from the company RIF before it is written as the agent
                    ' attribute.
                    .WriteAttributeString("RifAgente", Replace(RifEmpresa.ToString, "-", ""))
                    .WriteAttributeString("Fecha", SARX)
                    ' Only rows flagged 1 in column 12 become detail elements, so salary rows in
                    ' the same grid are skipped here.
                    For Cont = 0 To spp.Rows.Count - 1
                        If spp.Item(12, Cont).Value = 1 Then
                            ' When Ltrue is False and LdemoX is not 2, each detail element gets a
                            ' different name. The child values are written the same way in both
                            ' cases.
                            If Ltrue = False And LdemoX <> 2 Then
                                .WriteStartElement("Versión demostrativa Sistemas DordaBex - Selvitix ")
                            Else
                                .WriteStartElement("DetalleRetencion")
                            End If
                            ' The RIF is trimmed and cut to 10 characters. Tipo is the first two
                            ' characters of column 6, the concept code that LLenarDatosEnFicha
                            ' joins with column 7.
                            .WriteElementString("RifRetenido", Strings.Left(Trim(spp.Item(1, Cont).Value), 10))
                            .WriteElementString("Tipo", Trim(Strings.Left(spp.Item(6, Cont).Value, 2)))
                            ' Commas become dots so the amounts use a dot decimal separator, for
                            ' example "1500,50" is written as "1500.50".
                            .WriteElementString("MontoOperacion", Replace(spp.Item(8, Cont).Value, ",", "."))
                            .WriteElementString("PorcentajeRetencion", Replace(spp.Item(9, Cont).Value, ",", "."))
                            .WriteEndElement()
                        End If
                    Next
                    ' This closes the root element opened before the loop. Flush and Close must
                    ' run before True is returned so the file is complete on disk.
                    .WriteEndElement()
                    .WriteEndDocument()
                    .Flush()
                    .Close()
                    Save_ISLR_Seniat_DivyAcciones = True
                End With
            Catch ex As Exception
                ' Any exception during writing closes the writer, shows the message and returns
                ' False. The partly written file stays on disk.
                writer.Close()
                MsgBox(ex.Message)
                Save_ISLR_Seniat_DivyAcciones = False
            End Try
        End If

    End Function

    Private Sub btninicia_Click(sender As System.Object, e As System.EventArgs) Handles btninicia.Click
        ' MsgBox returns a MsgBoxResult, and comparing it with vbNo cancels on the No answer.
        Dim esd As Int16 = MsgBox("¿Confirme que desea Iniciar un Nuevo Periodo para las Retenciones de ISLR?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Iniciar Periodo de ISLR")
        If esd = vbNo Then Exit Sub
        datePeriodoDesde.Enabled = True
        TlAplicar.Enabled = True
        btninicia.Enabled = False
        ' Enables the start date picker and the apply button, and disables Start, so the user can
        ' only go on to TlAplicar_Click.
        PreparaNuevo()
        datePeriodoDesde.Focus()
    End Sub

    Private Sub btnfinaliza_Click(sender As System.Object, e As System.EventArgs) Handles btnfinaliza.Click
        MsgBox("Esta opción Finaliza el Periodo Actual de ISLR y preparará" & vbNewLine & _
               "los reportes correspondientes del Periodo finalizado.", MsgBoxStyle.Information, "Finalizar Periodo ISLR")
        Dim esd As Int16 = MsgBox("¿Confirme que desea Finalizar el Periodo de ISLR " & lbldesde.Text & " - " & lblhasta.Text, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Finalizar Periodo de retenciones ISLR")
        If esd = vbNo Then Exit Sub
        ' Seguro is called here only when Quien_es is "usuario".
        If Quien_es = "usuario" Then Seguro(92, "ISLR " & lbldesde.Text & " - " & lblhasta.Text)
        ' The update has no WHERE clause, so every preten row gets state 0. The exports and the
        ' reset of the controls run only when CrearVarios reports success.
        If CrearVarios("UPDATE preten SET Isrlestadodia=0", 0) = True Then
            ' Both exports get the same file name suffix: the period dates with "/" turned into
            ' "-", then the company RIF. Their return values are ignored, so a cancelled dialog
            ' does not stop the period from closing.
            Save_ISLR_Seniat_SueldosySalarios(Replace(lbldesde.Text, "/", "-") & "-" & Replace(lblhasta.Text, "/", "-") & "-" & RifEmpresa.ToString, db1)
            Save_ISLR_Seniat_DivyAcciones(Replace(lbldesde.Text, "/", "-") & "-" & Replace(lblhasta.Text, "/", "-") & "-" & RifEmpresa.ToString, db1)
            CargarConfiGLocal()
            datePeriodoDesde.Enabled = False
            datePeriodoDesde.Focus()
            datePeriodoHasta.Enabled = False
            TlAplicar.Enabled = False
            btnfinaliza.Enabled = False
            btninicia.Enabled = True
            Periolocal()
        End If
    End Sub

    Private Sub tlPrint1_Click(sender As System.Object, e As System.EventArgs) Handles tlPrint1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        With New OpcionPrint
            Dim jt As String
            Dim titu As String
            jt = "Periodo Desde " & lbldesde.Text & ",   Hasta " & lblhasta.Text
            ' Column headings for the printout are the four label captions joined by tabs.
            titu = Label17.Text & vbTab & Label11.Text & vbTab & Label16.Text & vbTab & Label12.Text
            .ImprimirPeriodos(1, True, db1, jt, titu)
        End With
    End Sub

    ''' <summary>
    ''' The same handler applies a new period and modifies the current one. TlAplicar.Text tells the
    ''' two apart, because PictureBox1_Click sets the "Modificar" caption.
    ''' </summary>
    Private Sub TlAplicar_Click(sender As System.Object, e As System.EventArgs) Handles TlAplicar.Click
        ' Unless the current period is being modified, the new start must come after both the
        ' start and the end of the current period. Both
        ' dates must fall in the same year and month, the end must follow the start, and the span
        ' must be under 32 days.
        Dim dias As Date = CDate(datePeriodoDesde.Text)
        Dim dias1 As Date = CDate(datePeriodoHasta.Text)
        ' This check and the one on lblhasta are skipped when modifying. Otherwise the start must
        ' be strictly later than both stored dates.
        If TlAplicar.Text <> "Modificar Periodo ISLR" AndAlso (dias < CDate(lbldesde.Text) Or dias = CDate(lbldesde.Text)) Then
            MsgBox("¡Las Fecha del Nuevo Periodo debe ser mayor a la del Periodo pasado!", 48 + 0, "Error de Fechas")
            Exit Sub
        End If
        If dias.Year <> dias1.Year Then
            MsgBox("¡Las fechas desde - hasta Deben ser del mismo Año!", 48 + 0, "Error de Fechas")
            Exit Sub
        End If
        If dias.Month <> dias1.Month Then
            MsgBox("¡Las fechas desde - hasta Deben ser del mismo Mes!", 48 + 0, "Error de Fechas")
            Exit Sub
        End If
        If TlAplicar.Text <> "Modificar Periodo ISLR" AndAlso (dias < CDate(lblhasta.Text) Or dias = CDate(lblhasta.Text)) Then
            MsgBox("¡Las Fecha del Nuevo Periodo debe ser mayor a la del Periodo pasado!", 48 + 0, "Error de Fechas")
            Exit Sub
        End If
        ' The end must be strictly after the start, so a one-day period is refused.
        If dias1 <= dias Then
            MsgBox("¡Las Fecha final del Nuevo Periodo debe ser mayor a la fecha de inicio!", 48 + 0, "Error de Fechas")
            Exit Sub
        End If
        ' Periods of 32 days or more are refused. For example, a start on day 1 and an end on day
        ' 31 is 30 days apart and passes.
        If dias1 >= DateAdd(DateInterval.Day, 32, dias) Then
            MsgBox("¡No puede crear un Periodo mayor a un mes!", 48 + 0, "Error de Fechas")
            Exit Sub
        End If
        Dim QdeANOsAHORAS As String = MsgBox("Confirme el Nuevo Periodo de ISLR (" & datePeriodoDesde.Text & " - " & datePeriodoHasta.Text & ")", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nuevo Periodo ISLR ")
        ' 7 is the value of the No result, so answering No cancels without saving.
        If QdeANOsAHORAS = 7 Then Exit Sub
        If Quien_es = "usuario" Then Seguro(92, "ISLR " & lbldesde.Text & " - " & lblhasta.Text)
        ' Stores the new range and sets isrlestadodia to 1, the value btnfinaliza_Click later
        ' resets to 0. Dates go through FechaFormatedYMD before being put into the SQL text.
        If CrearVarios("UPDATE preten SET isrlestadodia=1, isrlfecha1='" & FechaFormatedYMD(dias) & "', isrlfecha2='" & FechaFormatedYMD(dias1) & "'", 0) = True Then
            CargarConfiGLocal()
            Periolocal()
            TlAplicar.Enabled = False
            datePeriodoDesde.Enabled = False
            datePeriodoHasta.Enabled = False
            If TlAplicar.Text = "Modificar Periodo ISLR" Then
                btnfinaliza.Enabled = True
                TlAplicar.Text = "Aplicar Periodo ISLR"
                ' The Tags hold the period dates captured in PictureBox1_Click before editing.
                ' With "/" and "-" removed they form the old pendice key. peislr rows under that
                ' key are moved to the key built from the labels as they are after the reload.
                ' Clearing the Tags afterwards stops a later apply from moving rows again.
                Dim nmm As String = Replace(Replace(datePeriodoDesde.Tag & datePeriodoHasta.Tag, "/", ""), "-", "")
                If nmm <> "" Then
                    CrearVarios("UPDATE peislr SET pendice='" & Replace(Replace(lbldesde.Text & lblhasta.Text, "/", ""), "-", "") & "' where pendice='" & nmm & "';", 1)
                    datePeriodoDesde.Tag = ""
                    datePeriodoHasta.Tag = ""
                End If
            End If
            ' Reloads the current-period grid with the label dates, slashes removed, as key. The
            ' history grid is reloaded from the datedesde1 and datedesde2 pickers, using the first
            ' 10 characters of each value.
            OpenRelacionesISLR(Replace(lbldesde.Text & lblhasta.Text, "/", ""))
            Dim yy As String = Replace(Strings.Left(datedesde1.Value, 10) & Strings.Left(datedesde2.Value, 10), "/", "")
            OpenRelacionesISLR_Olders(yy)
        End If
    End Sub
    Private Sub db1_Click(sender As Object, e As System.EventArgs) Handles db1.Click
        If db1.RowCount = 0 Then Exit Sub
        ' slrow is the row index shared with MuestraRetenFicha and LLenarDatosEnFicha. It is set
        ' only by the click and key handlers, so those routines read whichever row was last
        ' recorded here.
        slrow = db1.CurrentRow.Index
    End Sub
    Private Sub db1_KeyDown(sender As Object, e As KeyEventArgs) Handles db1.KeyDown
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As System.EventArgs) Handles db1.DoubleClick
        If db1.RowCount = 0 Then Exit Sub
        MuestraRetenFicha()
    End Sub
    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If db1.RowCount = 0 Then Exit Sub
        If e.KeyChar = Chr(13) Then MuestraRetenFicha()
    End Sub
    Private Sub MuestraRetenFicha()
        ' No sheet opens while TlAplicar is enabled, that is, while a period is being started or
        ' modified.
        If TlAplicar.Enabled = True Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub
        Limpiar()
        txtrif.Text = db1.Item(1, slrow).Value
        TxtNombre.Text = db1.Item(2, slrow).Value
        TxtNombre.Tag = TxtNombre.Text
        ' The combos start at salaries, non-resident and natural person. Flags of 1 in columns 12,
        ' 13 and 14 switch each one. Val turns any non-numeric value into 0, so such rows keep the
        ' defaults.
        cmbTipoRetenciones.Text = "Salarios y Otras Retenciones"
        CmbResidente.Text = "No Residente"
        CmbTipoPersona.Text = "Natural"
        If Val(db1.Item(12, slrow).Value) = 1 Then cmbTipoRetenciones.Text = "Dividendos Y Acciones"
        If Val(db1.Item(13, slrow).Value) = 1 Then CmbResidente.Text = "Residente"
        If Val(db1.Item(14, slrow).Value) = 1 Then CmbTipoPersona.Text = "Juridica"
        JulianCahngeItems()
        lblComprobanteNro.Text = db1.Item(16, slrow).Value
        lblperio1.Text = db1.Item(0, slrow).Value
        lblControlDig.Text = db1.Item(23, slrow).Value
        If txtrif.Text <> "" Then
            If BuscarProv(txtrif.Text) = False And TxtNombre.Tag <> "" Then TxtNombre.Text = TxtNombre.Tag
        End If
        ' Linked documents are looked up by the current period key, the RIF and the voucher
        ' number.
        OpenRelacionesXVinc(Replace(lbldesde.Text & lblhasta.Text, "/", ""), txtrif.Text, lblComprobanteNro.Text)
        TabControl1.SelectTab(2)
        ' With exactly one linked document the sheet is filled at once. With several, the
        ' linked-documents tab is shown and filling waits for the user's choice. With none, only
        ' the header fields set above remain.
        If DbDocsVinc.RowCount > 0 Then
            If DbDocsVinc.RowCount > 1 Then
                TabControl2.SelectTab(1)   '----- Deben Esperarme Hasta Seleccionar los items
            Else
                LLenarDatosEnFicha()
            End If
        End If
        SumaVinc()
    End Sub
    Private Sub LLenarDatosEnFicha()
        txtDateEmiteDoc.Text = db1.Item(3, slrow).Value
        txtDateEmiteDocAll.Text = db1.Item(15, slrow).Value
        txtnum.Text = db1.Item(4, slrow).Value
        txtctrl.Text = db1.Item(5, slrow).Value
        cmConceptpReten.Text = Trim(db1.Item(6, slrow).Value) & " " & Trim(db1.Item(7, slrow).Value)
        ProtocolList(cmConceptpReten.Text)
        txtb1.Text = db1.Item(8, slrow).Value
        TxtPorcent.Text = db1.Item(9, slrow).Value
        lblRefDoc.Text = Val(db1.Item(21, slrow).Value)
        ' The document total defaults to the base amount in column 8 and is replaced by column 24
        ' when that column holds a number.
        TxtTotalDocumento.Text = CDbl(txtb1.Text)
        If IsNumeric(db1.Item(24, slrow).Value) Then TxtTotalDocumento.Text = CDbl(db1.Item(24, slrow).Value)
        SumarCampos()
        ' Editing and voiding are enabled only here, for current-period rows. MuestraRetenHistoric
        ' disables them.
        TlEditarComprobante.Enabled = True
        TlAnular.Enabled = True
    End Sub

    Private Sub db2_Click(sender As Object, e As System.EventArgs) Handles db2.Click
        If db2.RowCount = 0 Then Exit Sub
        ' slrow1 plays the same role for db2 that slrow plays for db1.
        slrow1 = db2.CurrentRow.Index
    End Sub
    Private Sub db2_KeyDown(sender As Object, e As KeyEventArgs) Handles db2.KeyDown
        If db2.Rows.Count = 0 Then Exit Sub
        slrow1 = db2.CurrentRow.Index
    End Sub

    Private Sub db2_DoubleClick(sender As Object, e As System.EventArgs) Handles db2.DoubleClick
        If db2.RowCount = 0 Then Exit Sub
        MuestraRetenHistoric()
    End Sub
    Private Sub db2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db2.KeyPress
        If db2.RowCount = 0 Then Exit Sub
        If e.KeyChar = Chr(13) Then MuestraRetenHistoric()
    End Sub
    Private Sub MuestraRetenHistoric()
        If db2.Rows.Count = 0 Then Exit Sub
        Limpiar()
        txtrif.Text = db2.Item(1, slrow1).Value
        TxtNombre.Text = db2.Item(2, slrow1).Value
        TxtNombre.Tag = TxtNombre.Text
        cmbTipoRetenciones.Text = "Salarios y Otras Retenciones"
        CmbResidente.Text = "No Residente"
        CmbTipoPersona.Text = "Natural"
        If Val(db2.Item(12, slrow1).Value) = 1 Then cmbTipoRetenciones.Text = "Dividendos y Acciones"
        If Val(db2.Item(13, slrow1).Value) = 1 Then CmbResidente.Text = "Residente"
        If Val(db2.Item(14, slrow1).Value) = 1 Then CmbTipoPersona.Text = "Juridica"
        JulianCahngeItems()
        lblComprobanteNro.Text = db2.Item(16, slrow1).Value
        lblperio1.Text = db2.Item(0, slrow1).Value
        lblControlDig.Text = db2.Item(23, slrow1).Value
        ' The form caption is changed to mark the sheet as historic. Nothing in this handler sets
        ' it back.
        Me.Text = "Hoja de Retención ISLR (Historico)"
        If txtrif.Text <> "" Then
            If BuscarProv(txtrif.Text) = False And TxtNombre.Tag <> "" Then TxtNombre.Text = TxtNombre.Tag
        End If
        Dim yy As String = Replace(Strings.Left(datedesde1.Value, 10) & Strings.Left(datedesde2.Value, 10), "/", "")
        ' History rows look up their linked documents by the range key of the history pickers
        ' instead of the current period key.
        OpenRelacionesXVinc(yy, txtrif.Text, lblComprobanteNro.Text)
        TabControl1.SelectTab(2)
        If DbDocsVinc.RowCount > 0 Then
            TlEditarComprobante.Enabled = False
            TlAnular.Enabled = False
            If DbDocsVinc.RowCount > 1 Then
                TabControl2.SelectTab(1)   '----- Deben Esperarme Hasta Seleccionar los items
            Else
                LLenarDatosEnFichaHIstoric()
            End If
        End If
        SumaVinc()
    End Sub
    Private Sub LLenarDatosEnFichaHIstoric()
        txtDateEmiteDoc.Text = db2.Item(3, slrow1).Value
        txtDateEmiteDocAll.Text = db2.Item(15, slrow1).Value
        txtnum.Text = db2.Item(4, slrow1).Value
        txtctrl.Text = db2.Item(5, slrow1).Value
        cmConceptpReten.Text = Trim(db2.Item(6, slrow1).Value) & " " & Trim(db2.Item(7, slrow1).Value)
        ProtocolList(cmConceptpReten.Text)
        txtb1.Text = db2.Item(8, slrow1).Value
        TxtPorcent.Text = db2.Item(9, slrow1).Value
        ' Unlike LLenarDatosEnFicha, this leaves the reference, the document total and the edit
        ' buttons untouched.
        SumarCampos()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As System.EventArgs) Handles PictureBox1.Click
        If lblestado.Text = "Finalizado" Then Exit Sub
        Dim esd As Int16 = MsgBox("¿Desea modificar la fecha final del Periodo actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Modificar termino del Periodo actual")
        If esd = vbNo Then Exit Sub
        ' Seguro is always called here, whoever the user is, and the edit goes on only if HrespA
        ' is True afterwards.
        Seguro(88, "Modificar Periodo ISLR " & lbldesde.Text & " - " & lblhasta.Text)
        If HrespA = False Then Exit Sub
        datePeriodoDesde.Enabled = True
        datePeriodoDesde.Focus()
        btnfinaliza.Enabled = False
        TlAplicar.Enabled = True
        TlAplicar.Text = "Modificar Periodo ISLR"
        btninicia.Enabled = False
        ' Saves the current picker dates, with slashes removed, as the old period key.
        ' TlAplicar_Click later strips "-" as well and uses the key to move peislr rows.
        datePeriodoDesde.Tag = Replace(Strings.Left(datePeriodoDesde.Value, 10), "/", "")
        datePeriodoHasta.Tag = Replace(Strings.Left(datePeriodoHasta.Value, 10), "/", "")

    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As System.EventArgs) Handles TlPrint2.Click
        If db2.Rows.Count = 0 Then Exit Sub
        With New OpcionPrint
            Dim jt As String
            Dim titu As String
            jt = Replace(datedesde1.Text, "/", "-") & " - " & Replace(datedesde2.Text, "/", "-")
            titu = Label19.Text & vbTab & Label24.Text & vbTab & Label26.Text & vbTab & Label25.Text
            .ImprimirPeriodos(1, True, db2, jt, titu)
        End With
    End Sub

    ''' <summary>
    ''' The history query must not reach the current period. The start has to be earlier than
    ''' datePeriodoDesde, and the end must not be later than it.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As System.EventArgs) Handles TlConsultarHist.Click
        If TlAplicar.Enabled = True Then Exit Sub
        If datedesde1.Value = datedesde2.Value Then MsgBox("Las fechas a consultar son las mismas", 48 + 0, "Error de Fechas") : Exit Sub
        If datedesde1.Value = datePeriodoDesde.Value Then
            MsgBox("¡No puede consultar el Periodo Actual!", 48 + 0, "Error de Fechas")
            Exit Sub
        End If
        If datedesde1.Value > datePeriodoDesde.Value Then
            MsgBox("¡No puede consultar el Periodo Actual!", 48 + 0, "Error de Fechas")
            Exit Sub
        End If
        If datedesde2.Value > datePeriodoDesde.Value Then
            MsgBox("¡No puede consultar el Periodo Actual!", 48 + 0, "Error de Fechas")
            Exit Sub
        End If
        ' As with new periods, ranges 32 or more days long are refused. For example, an end 32
        ' days after the start is rejected.
        Dim fhhs As Date = DateAdd(DateInterval.Day, 32, datedesde1.Value)
        If datedesde2.Value >= fhhs Then
            MsgBox("¡No puede consultar un Periodo mayor a un mes!", 48 + 0, "Error de Fechas")
            Exit Sub
        End If
        Dim yy As String = Replace(datedesde1.Text & datedesde2.Text, "/", "")
        OpenRelacionesISLR_Olders(yy)

    End Sub

    Private Sub TlExport2_Click(sender As Object, e As System.EventArgs) Handles TlExport2.Click
        If db2.Rows.Count = 0 Then Exit Sub
        Dim tit As String
        Dim m1 As New SaveFileDialog
        m1.Title = "Exportar Listado de Retenciones de ISLR"
        m1.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If m1.ShowDialog = Windows.Forms.DialogResult.OK Then
                tit = Replace(datedesde1.Text, "/", "-") & " - " & Replace(datedesde2.Text, "/", "-")
                ' The header labels and the data columns are both joined with tab characters,
                ' whichever file type is chosen. Exceptions, including those from the dialog, are
                ' swallowed without a message.
                If ExportarReporteS(db2, tit, m1.FileName, Label21.Text & vbTab & Label24.Text & vbTab & Label23.Text & vbTab & Label25.Text, vbTab, False) = True Then MsgBox("¡Reporte Exportado Satisfactoriamente!", 64 + 0, "Reporte Satisfactorio") Else MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, m1.Title)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub datedesde1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles datedesde1.ValueChanged
        ' Only a change made by the user in the focused, enabled picker moves datedesde2. Setting
        ' the value from code does not trigger this.
        If datedesde1.Focused = False Then Exit Sub
        If datedesde1.Enabled = False Then Exit Sub
        ' The end picker is set to the value Fin_del_Mes returns for the chosen start.
        datedesde2.Value = Fin_del_Mes(datedesde1.Value)
    End Sub

End Class
