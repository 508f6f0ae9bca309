' Saves an ISLR withholding entered on this form into table peislr, as a new row or as an update
' of an existing one, and after each successful write passes the withheld amount to
' AbonarDeudaSupplierSinNroLyo for the linked supplier document. Editing depends on
' TlEditarComprobante_Click running first: it copies the original document number, control number,
' base and withheld amount into the controls' Tag properties, and the UPDATE's WHERE clause and
' the second abono call read those Tags. MontarDatosReten flattens the receipt into one
' tab-separated string. Printing, PDF export and e-mail each pass that string along with six
' totals read from lblv1p..lblv6p and the grid DbDocsVinc. Other members append a yearly backup
' text line, reset the form, move focus on Enter, export the list grid and move the configured
' ISLR period back one month.
Imports Selvitix.Module1
Imports Selvitix.ModMain
Imports MySql.Data.MySqlClient


Partial Public Class RetencionesISLR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' CStr then MySqlHelper.EscapeString, so quotes in user text cannot end the literal early in
    ''' the concatenated SQL. It is applied only to values placed inside quotes; numbers go through
    ''' Val or PrepararMontosDBLparaDB.
    ''' </summary>
    Private Shared Function EscaparSql(valor As Object) As String
        Return MySqlHelper.EscapeString(CStr(valor))
    End Function

    ''' <summary>
    ''' Returns True only when CrearVarios reports success. With carne False it inserts a row keyed
    ''' by nk1; with carne True it updates the row matched by period, receipt and the original
    ''' values kept in Tags. Any exception, such as CDbl on an empty textbox, is reported through
    ''' Errores_locales and gives False.
    ''' </summary>
    Friend Function SaveRelacionISLR(nk1 As String, eperiod As String, carne As Boolean) As Boolean
        Try
            SaveRelacionISLR = False
            If carne = False Then
                If CrearVarios("INSERT INTO peislr(pendice,perecibo,peperiodo,pefecha,perif,pename,pendoc,penctrl,pecode,peconcepto,petotope,peprreten,petotret,peesite,peresiden,pejurid,pefechret,pestatus,pevinc,pensujeto,peabonado,peempty,pvinculoislrid,pctrldig,petotglobal,pesustraendo) " _
             & "VALUES('" & EscaparSql(nk1) & "','" & EscaparSql(lblComprobanteNro.Text) & "','" & EscaparSql(eperiod) & "','" & FechaFormatedYMD(txtDateEmiteDoc.Text) & "','" & EscaparSql(txtrif.Text) & "','" & EscaparSql(Microsoft.VisualBasic.Left(TxtNombre.Text, 100)) & "','" & EscaparSql(txtnum.Text) & "','" & EscaparSql(txtctrl.Text) & "','" & EscaparSql(Microsoft.VisualBasic.Left(cmConceptpReten.Text, 3)) & "','" & EscaparSql(Mid(cmConceptpReten.Text, 4, 30)) & "'," & PrepararMontosDBLparaDB(CDbl(txtb1.Text)) & "," & PrepararMontosDBLparaDB(CDbl(TxtPorcent.Text)) & "," & PrepararMontosDBLparaDB(CDbl(lblaret1.Text)) & "," & Val(lblTipoReten.Text) & "," & Val(lblResidentee.Text) & "," & Val(lbljur.Text) & ",'" & FechaFormatedYMD(txtDateEmiteDocAll.Text) & "',''," & 0 & "," & PrepararMontosDBLparaDB(0) & "," & PrepararMontosDBLparaDB(0) & "," & Val(lblRefDoc.Text) & "," & Val(lblVinculoMain.Text) & ",'" & EscaparSql(lblControlDig.Text) & "'," & PrepararMontosDBLparaDB(CDbl(TxtTotalDocumento.Text)) & "," & PrepararMontosDBLparaDB(CDbl(LBLSUSTRAENDO.Text)) & ")", 0) Then
                    ' Runs only after the INSERT succeeds. It passes the new withheld amount with
                    ' the final flag True against document lblRefDoc of supplier lblIdProveedor.
                    AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), lblaret1.Text, 0, True)
                    SaveRelacionISLR = True
                End If
            Else
                ' The WHERE clause finds the row as it was before editing: pendoc and penctrl come
                ' from the Tags, and petotope rounded to 2 decimals is compared with the old base
                ' formatted "0.00" (Tag "1234.5" becomes 1234.50). If the Tags were never set, no
                ' row matches.
                If CrearVarios("UPDATE peislr SET peperiodo='" & EscaparSql(eperiod) & "',pefecha='" & FechaFormatedYMD(txtDateEmiteDoc.Text) & "',perif='" & EscaparSql(txtrif.Text) & "',pename='" & EscaparSql(Microsoft.VisualBasic.Left(TxtNombre.Text, 100)) & "',pendoc='" & EscaparSql(txtnum.Text) & "',penctrl='" & EscaparSql(txtctrl.Text) & "',pecode='" & EscaparSql(Microsoft.VisualBasic.Left(cmConceptpReten.Text, 3)) & "',peconcepto='" & EscaparSql(Mid(cmConceptpReten.Text, 4, 30)) & "',petotope=" & PrepararMontosDBLparaDB(CDbl(txtb1.Text)) & ",peprreten=" & PrepararMontosDBLparaDB(CDbl(TxtPorcent.Text)) & ",petotret=" & Replace(CDbl(lblaret1.Text), ",", ".") & ",peesite=" & Val(lblTipoReten.Text) & ",peresiden=" & Val(lblResidentee.Text) & ",pejurid=" & Val(lbljur.Text) & ",pefechret='" & FechaFormatedYMD(txtDateEmiteDocAll.Text) & "',pestatus='',pevinc=" & Replace(0, ",", ".") & ",pensujeto=" & Replace(0, ",", ".") & ",peabonado=" & Replace(0, ",", ".") & ",peempty=" & Val(lblRefDoc.Text) & ",pvinculoislrid=" & Val(lblVinculoMain.Text) & ",pctrldig='" & EscaparSql(lblControlDig.Text) & "',petotglobal=" & PrepararMontosDBLparaDB(CDbl(TxtTotalDocumento.Text)) & ",pesustraendo=" & PrepararMontosDBLparaDB(CDbl(LBLSUSTRAENDO.Text)) & " where peperiodo='" & EscaparSql(eperiod) & "' and perecibo='" & EscaparSql(lblComprobanteNro.Text) & "' and pendoc='" & EscaparSql(txtnum.Tag) & "' and penctrl='" & EscaparSql(txtctrl.Tag) & "' and round(petotope,2)=" & PrepararMontosDBLparaDB(Microsoft.VisualBasic.Format(CDbl(txtb1.Tag), "0.00")), 0) Then
                    SaveRelacionISLR = True
                    Dim retencAB As Double = 0
                    ' lblaret1.Tag holds the previous withheld amount, captured as a Double when
                    ' editing started. If it is not numeric, retencAB stays 0 and the call with
                    ' False is skipped.
                    If IsNumeric(lblaret1.Tag) Then retencAB = lblaret1.Tag
                    If retencAB > 0 Then
                        ' The old amount is sent with the flag False before the new amount is sent
                        ' with True, so the order is old first, then new. Both calls happen only
                        ' after the UPDATE succeeded.
                        AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), retencAB, 0, False)
                    End If

                    AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), lblaret1.Text, 0, True)
                End If
            End If
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando Relación")
            SaveRelacionISLR = False
        End Try
    End Function

    ''' <summary>
    ''' Appends one tab-separated line to Data\ISLR&lt;year&gt;.pts under RutaMain and EmpFolder.
    ''' The year comes from the period start lbldesde, not from the document date. lbldesde is
    ''' converted before the Try, so an invalid date there escapes this function unhandled.
    ''' </summary>
    Friend Function BackupRelacionISLRYear(perolo As String) As Boolean
        Dim fecha1 As Date = lbldesde.Text
        Try
            FileOpen(1, RutaMain.ToString & EmpFolder & "Data\ISLR" & fecha1.Year & ".pts", OpenMode.Append)
            ' The supplier RIF loses its hyphens and dots. The company RIF loses its hyphens, is
            ' trimmed and is cut to 10 characters. Amounts use "0.00". The receipt number appears
            ' both as the first field and as the seventeenth, and perolo is the last field.
            PrintLine(1, lblComprobanteNro.Text & vbTab & Replace(Replace(txtrif.Text, "-", ""), ".", "") & vbTab & TxtNombre.Text & vbTab & txtDateEmiteDoc.Text & vbTab & txtnum.Text & vbTab & txtctrl.Text & vbTab & Microsoft.VisualBasic.Left(cmConceptpReten.Text, 3) & vbTab & Mid(cmConceptpReten.Text, 4) & vbTab & Format(CDbl(txtb1.Text), "0.00") & vbTab & Format(CDbl(TxtPorcent.Text), "0.00") & vbTab & Format(CDbl(lblaret1.Text), "0.00") & vbTab & Microsoft.VisualBasic.Left(Trim(Replace(RifEmpresa.ToString, "-", "")), 10) & vbTab & Val(lblTipoReten.Text) & vbTab & Val(lblResidentee.Text) & vbTab & Val(lbljur.Text) & vbTab & txtDateEmiteDocAll.Text & vbTab & lblComprobanteNro.Text & vbTab & perolo)
            FileClose(1)
            BackupRelacionISLRYear = True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando Relación ISLR")
            BackupRelacionISLRYear = False
        Finally
            ' The Finally block also closes file number 1 when PrintLine throws, so a failed line
            ' does not leave the file open.
            FileClose(1)
        End Try
    End Function
    ''' <summary>
    ''' Gathers the six totals and hands the print mode nvinculo and the flag ncomo to
    ''' OpcionPrint.ImprimirRetenciones, together with the vinculated-documents grid and the receipt
    ''' string. It has no Try, so a non-numeric total label throws to the caller.
    ''' </summary>
    Public Sub ComoImprimo(nvinculo As Byte, ncomo As Boolean)
        Dim compretenoption As New OpcionPrint
        ' Totales(6) has indices 0 to 6; only 0 to 5 are filled, so index 6 stays 0.
        Dim Totales(6) As Double
        Totales(0) = CDbl(lblv1p.Text) : Totales(1) = CDbl(lblv2p.Text) : Totales(2) = CDbl(lblv3p.Text) : Totales(3) = CDbl(lblv4p.Text) : Totales(4) = CDbl(lblv5p.Text) : Totales(5) = CDbl(lblv6p.Text)

        Dim fechas As String = txtDateEmiteDocAll.Text
        Dim entrar As Boolean = True
        If Val(lblTipoReten.Text) = 0 Then
            entrar = False
        End If
        compretenoption.ImprimirRetenciones(nvinculo, ncomo, DbDocsVinc, MontarDatosReten(), Totales)
    End Sub

    ''' <summary>
    ''' The three combo defaults are set before JulianCahngeItems runs, so that call sees those
    ''' values. DbDocsVinc is cleared before SumarCampos and SumaVinc, so the totals are recomputed
    ''' from an empty grid.
    ''' </summary>
    Public Sub Limpiar()
        cmbTipoRetenciones.Text = "Salarios y Otras Retenciones"
        CmbResidente.Text = "Residente"
        CmbTipoPersona.Text = "Juridica"

        JulianCahngeItems()
        txtrif.Text = ""
        TxtNombre.Text = ""
        lblIdProveedor.Text = 0 : lblmail.Text = "" : lblControlDig.Text = ""
        cmConceptpReten.Text = ""
        txtExpediente.Text = ""
        TxtTotalDocumento.Text = ""
        txtb1.Text = ""
        lbltotaluni.Text = 0
        TxtPorcent.Text = ""
        txtnum.Text = ""
        txtctrl.Text = "" : lblaret1.Text = 0 : lblComprobanteNro.Text = "" : lblcheck.Text = ""
        lblTotalRetenidoAll.Text = 0
        ' Both Value and Text are set from the main form's date label.
        txtDateEmiteDocAll.Value = Main.LblFecaja.Text
        txtDateEmiteDocAll.Text = Main.LblFecaja.Text
        DbDocsVinc.Rows.Clear()
        SumarCampos() : SumaVinc()
    End Sub
    ''' <summary>
    ''' Guards run in order: no receipt loaded, period finalized, digital invoicing with a control
    ''' number present, and document not found in the current period. The period key is lbldesde
    ''' followed by lblhasta with every "/" removed.
    ''' </summary>
    Private Sub TlEditarComprobante_Click(sender As Object, e As EventArgs) Handles TlEditarComprobante.Click
        If lblComprobanteNro.Text = "" Then Exit Sub
        If lblestado.Text = "Finalizado" Then
            MsgBox("¡Periodo finalizado!", MsgBoxStyle.Exclamation, "Periodo Finalizado") : Exit Sub
        End If
        If UsingDigInvoice = True And lblControlDig.Text <> "" Then
            MsgBox("¡No se puede editar una retención de ISLR cuando se utiliza facturación digital, ya que la misma no se editará en la plataforma!", MsgBoxStyle.Critical, "Proceso no posible por Plataforma") : Exit Sub
        End If
        If FindrelacionesISLR(Replace(lbldesde.Text & lblhasta.Text, "/", ""), txtrif.Text, txtnum.Text, txtb1.Text, 0) = False Then
            MsgBox("¡Este documento No se encuentra en la relación del Periodo actual!" & vbNewLine & "¡No puede modificarse una retención fuera del Periodo actual!", MsgBoxStyle.Critical, "Retención fuera de Periodo") : Exit Sub
        End If
        Dim resp As Int16 = MsgBox("¿Desea Modificar este comprobante de retención?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Comprobante " & lblComprobanteNro.Text)
        If resp = vbNo Then Exit Sub
        ' These Tags are the original values that the UPDATE in SaveRelacionISLR matches on and
        ' that its old-amount abono uses. Nnuevo = 1 marks edit mode; the PDF, e-mail and tape
        ' handlers exit while it is set.
        txtnum.Tag = txtnum.Text : txtctrl.Tag = txtctrl.Text : txtb1.Tag = txtb1.Text : lblaret1.Tag = CDbl(lblaret1.Text)
        Nnuevo = 1 : Pn1.Enabled = True : Pt1.Enabled = False : TlRevisar.Enabled = False : txtDateEmiteDocAll.Enabled = False : TlEditarComprobante.Enabled = False : TlAnular.Enabled = False : TlAplicaRetenc.Enabled = False
        TlCancel.Enabled = True : TlNuevo.Enabled = False
        txtrif.Focus()
    End Sub


    ''' <summary>
    ''' Enter moves focus along txtnum, then txtctrl, then txtExpediente.
    ''' </summary>
    Private Sub txtnum_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtnum.KeyPress
        If e.KeyChar = Chr(13) Then
            txtctrl.Focus()
        End If
    End Sub

    Private Sub txtctrl_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtctrl.KeyPress
        If e.KeyChar = Chr(13) Then
            txtExpediente.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Print mode 2, with ncomo True.
    ''' </summary>
    Private Sub ImprimirComprobanteVinculadoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirComprobanteVinculadoToolStripMenuItem.Click
        If lblComprobanteNro.Text = "" Then Exit Sub
        ComoImprimo(2, True)
    End Sub

    ''' <summary>
    ''' Print mode 4. It is blocked while a receipt is being edited.
    ''' </summary>
    Private Sub ImprimirCintaParaDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirCintaParaDocumentoToolStripMenuItem.Click
        If Nnuevo = 1 Then Exit Sub
        If lblComprobanteNro.Text = "" Then Exit Sub
        ComoImprimo(4, True)
    End Sub

    ''' <summary>
    ''' The PDF is first written to RutaLocal under a name built from the receipt number, and that
    ''' same path is then attached to the mail. A supplier without an address stops the process with
    ''' a warning.
    ''' </summary>
    Private Sub Tlemail_Click(sender As Object, e As EventArgs) Handles Tlemail.Click
        If Nnuevo = 1 Then Exit Sub
        If lblComprobanteNro.Text = "" Then Exit Sub
        If lblmail.Text = "" Then
            MsgBox("¡El Sujeto a Retener No posee Ningún Correo Válido!" & vbNewLine & "Debe asignarle un correo valido en su perfil", MsgBoxStyle.Exclamation, "Falta el Correo a Enviar")
            Exit Sub
        End If
        Dim m1 As New Correo
        Dim retencionX As Boolean = False
        If Me.Text = "Hoja de Retención ISLR (Historico)" Then retencionX = True
        Dim cpdf2 As New dPdf
        Dim Totales(6) As Double
        Totales(0) = CDbl(lblv1p.Text) : Totales(1) = CDbl(lblv2p.Text) : Totales(2) = CDbl(lblv3p.Text) : Totales(3) = CDbl(lblv4p.Text) : Totales(4) = CDbl(lblv5p.Text) : Totales(5) = CDbl(lblv6p.Text)

        ' The mail is attempted only when PDF creation returns True; otherwise nothing is shown.
        If cpdf2.RetencionISLR_PDF(RutaLocal.ToString & "Reteneción ISLR " & lblComprobanteNro.Text & ".pdf", MontarDatosReten(), Totales, DbDocsVinc) Then

            If m1.Enviar_correo(lblmail.Text, "Retención de ISLR " & lblComprobanteNro.Text, "Envío de Reteneción ISLR " & lblComprobanteNro.Text & vbNewLine & "Empresa: " & NombreEmpresa.ToString, RutaLocal.ToString & "Reteneción ISLR " & lblComprobanteNro.Text & ".pdf", "") Then
                MsgBox("¡Retención Enviada Satisfactoriamente!", MsgBoxStyle.Information, "Envio de Retenciones")
            Else
                MsgBox("¡No se puede enviar el correo!", MsgBoxStyle.Exclamation, "Envío de Retenciones")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Produces 20 tab-separated fields whose order the PDF and print consumers rely on. Fields 9
    ''' to 11 and 15 to 16 are fixed zeros (one formatted "00.00"). Field 14 is True or False
    ''' depending on whether lblTipoReten is nonzero.
    ''' </summary>
    Private Function MontarDatosReten() As String
        Dim ent As Boolean = True
        Dim lawsAnula As String = ""
        If Val(lblTipoReten.Text) = 0 Then
            ent = False
        End If
        If Ltrue = False And LdemoX <> 2 Then lawsAnula = "Versión demostrativa Sistemas DordaBex - Selvitix  "

        ' Unlike the database row, the concept is written here as the full combo text, not split
        ' into code and description.
        MontarDatosReten = lblComprobanteNro.Text & vbTab & txtrif.Text & vbTab & TxtNombre.Text & vbTab & txtDateEmiteDoc.Text & vbTab _
                & txtnum.Text & vbTab & txtctrl.Text & vbTab & cmConceptpReten.Text _
                & vbTab & Format(CDbl(txtb1.Text), "0.00") & vbTab & Format(0.0, "0.00") & vbTab & Format(0.0, "00.00") & vbTab & Format(0.0, "0.00") & vbTab & TxtPorcent.Text & vbTab _
                & Format(CDbl(lblaret1.Text), "0.00") & vbTab & ent & vbTab & Format(0, "0.00") & vbTab & Format(0.0, "0.00") & vbTab _
                    & txtDateEmiteDocAll.Text & vbTab & lblperio1.Text & vbTab & lblDirCliente.Text & vbTab & lblControlDig.Text

    End Function

    ''' <summary>
    ''' Any open proveedor form is closed and disposed first, so ShowDialog always opens a fresh
    ''' instance with lblaccion set to 12. Exceptions are silently ignored.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            If FormIsOpenYet("proveedor") = True Then
                proveedor.Close() : proveedor.Dispose()
            End If
            proveedor.lblaccion.Text = 12 : proveedor.ShowDialog()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The header row is the four label captions joined by tabs. The title is the two period dates
    ''' with "/" turned into "-".
    ''' </summary>
    Private Sub TlExport1_Click(sender As Object, e As EventArgs) Handles TlExport1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim abrir As SaveFileDialog = New SaveFileDialog
        abrir.Title = "Exportar Listado de Retenciones de ISLR"
        abrir.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If abrir.ShowDialog = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(db1, Replace(datePeriodoDesde.Text, "/", "-") & " - " & Replace(datePeriodoHasta.Text, "/", "-"), abrir.FileName, Label4.Text & vbTab & Label11.Text & vbTab & Label10.Text & vbTab & Label12.Text, vbTab, False) Then
                    MsgBox("¡Reporte Exportado Satisfactoriamente!", MsgBoxStyle.Information, "Reporte Satisfactorio")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, abrir.Title)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Suggests the same file name that the e-mail path uses and writes the PDF only if the user
    ''' confirms the dialog.
    ''' </summary>
    Private Sub TlPdf_Click(sender As Object, e As EventArgs) Handles TlPdf.Click
        If Nnuevo = 1 Then Exit Sub
        If lblComprobanteNro.Text = "" Then Exit Sub
        Dim retencionX As Boolean = False : If Me.Text = "Hoja de Retención ISLR (Historico)" Then retencionX = True
        Dim openF1 As SaveFileDialog = New SaveFileDialog
        Dim FileName As String = "Reteneción ISLR " & lblComprobanteNro.Text & ".pdf"
        openF1.Title = "Exportar " & FileName
        openF1.Filter = "Archivo PDF(*.pdf) |*.pdf"
        openF1.FileName = FileName
        Dim Totales(6) As Double
        Totales(0) = CDbl(lblv1p.Text) : Totales(1) = CDbl(lblv2p.Text) : Totales(2) = CDbl(lblv3p.Text) : Totales(3) = CDbl(lblv4p.Text) : Totales(4) = CDbl(lblv5p.Text) : Totales(5) = CDbl(lblv6p.Text)

        Try
            If openF1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim cpdf1 As New dPdf
                If cpdf1.RetencionISLR_PDF(openF1.FileName, MontarDatosReten(), Totales, DbDocsVinc) = True Then MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Archivo Exportado en PDF")
            End If
        Catch ex As Exception
            MsgBox("¡Error al Exportar!", MsgBoxStyle.Exclamation, "Error en PDF")
        End Try
    End Sub

    ''' <summary>
    ''' The MsgBox result is held as a string and compared with 7, the value of vbNo. Seguro(88, …)
    ''' must then set HrespA before anything changes. The new period runs from one month before
    ''' lbldesde to the end of that month via Fin_del_Mes.
    ''' </summary>
    Private Sub CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Click
        MsgBox("Esta opción Reestablece el Periodo de ISLR al mes anterior desde el actual", MsgBoxStyle.Information, "Modificar Periodo ISLR")
        Dim xe As String = MsgBox("¿Confirme que desea Cambiar el Periodo de ISLR (" & lbldesde.Text & " - " & lblhasta.Text & ")" & vbNewLine & "¡El Periodo se reiniciará al mes anterior!", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reiniciar Periodo ISLR")
        If xe = 7 Then Exit Sub
        Quien_es = "usuario"
        Seguro(88, "Forzar cierre de Periodo de ISLR")

        If HrespA = False Then Exit Sub
        Dim FechaIniEg As Date = DateAdd(DateInterval.Month, -1, CDate(lbldesde.Text))
        Dim FechaFinEg As Date = Fin_del_Mes(FechaIniEg)
        ' The UPDATE has no WHERE, so every preten row gets isrlestadodia = 1 and the new dates.
        ' CargarConfiGLocal then reloads the configuration so the form uses them.
        If CrearVarios("UPDATE preten SET isrlestadodia=1, isrlfecha1='" & FechaFormatedYMD(FechaIniEg) & "',isrlfecha2='" & FechaFormatedYMD(FechaFinEg) & "'", 0) Then
            CargarConfiGLocal()
            MsgBox("¡Periodo Modificado satisfactoriamente!", MsgBoxStyle.Information, "Periodo Corregido")
        End If
    End Sub
End Class
