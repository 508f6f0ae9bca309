Imports MySql.Data.MySqlClient
Imports System.Xml

Partial Public Class RetencionesIVA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clave del periodo actual: las fechas de inicio y fin sin separadores, como la guarda pindice.
    ''' </summary>
    Private Function ClavePeriodo() As String
        ' Joins the start and end labels and removes every slash and hyphen, so two dd/mm/yyyy
        ' labels give a sixteen-digit key. The insert, update, delete and lookup calls in this
        ' class all take their period key from here, so they match only while both labels keep the
        ' same text.
        Return Replace(Replace(lbldesde.Text & lblhasta.Text, "/", ""), "-", "")
    End Function

    ''' <summary>
    ''' Checks the subject before unlocking the document panel. A RIF, a RIF that differs from the
    ''' company's own, and a name are each required in that order, and the first missing one stops
    ''' the step.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If txtrif.Text = "" Then
            MsgBox("¡Debe Escribir el Rif del sujeto a retener!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrif.Focus() : Exit Sub
        End If
        ' Hyphens are removed on both sides, so "J-123" and "J123" count as the same RIF.
        If Replace(RifEmpresa.ToString(), "-", "") = Replace(txtrif.Text, "-", "") Then
            MsgBox("¡No puede Retenerse a si mismo, debe retenerle solo a proveedores!", MsgBoxStyle.Exclamation, "Intentando Retener a " + RifEmpresa.ToString())
            txtrif.Focus() : Exit Sub
        End If
        If CmbNombre.Text = "" Then
            MsgBox("¡Debe Escribir el Nombre del sujeto a retener!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrif.Focus() : Exit Sub
        End If
        ' A non-numeric rate leaves lblprac unchanged. SaveRelacionIVA later writes lblprac as the
        ' retention percentage of every row.
        If IsNumeric(cmbtasa.Text) Then lblprac.Text = cmbtasa.Text
        gp1.Enabled = False
        Pt1.Enabled = True
        TlRevisar.Enabled = True
        ' An empty lblcheck means the document is unreviewed, and TlAplicarReten_Click refuses to
        ' save until TlRevisar sets it again.
        lblcheck.Text = ""
        SumarCampos()
        DateOperation.Focus()
    End Sub

    ''' <summary>
    ''' Returns the toolbar to its idle state and leaves edit mode. Stored rows are only deleted or
    ''' rewritten when a retention is applied, so cancelling an edit leaves the database as it was.
    ''' </summary>
    Private Sub TlCancel_Click(sender As Object, e As EventArgs) Handles TlCancel.Click
        TlAplicarReten.Enabled = False
        TlCancel.Enabled = False
        TlNew.Enabled = True
        TlEditarComprobante.Enabled = False
        TlAnular.Enabled = False
        gp1.Enabled = False
        Pt1.Enabled = False
        TlRevisar.Enabled = False
        Mofica_aqui = False
    End Sub

    ''' <summary>
    ''' Validates the document in a fixed order and reports only the first problem. Only a full pass
    ''' marks the form "Revisado" and enables applying.
    ''' </summary>
    Private Sub TlRevisar_Click(sender As Object, e As EventArgs) Handles TlRevisar.Click
        ' A retention date after the period end can be clamped to the period end. Answering No
        ' aborts the review and keeps the date as typed.
        If CDate(txtDateEmiteDocAll.Text) > CDate(lblhasta.Text) Then
            MsgBox("¡La fecha de la Retención (" + txtDateEmiteDocAll.Text + ") es superior a la fecha limite del Periodo (" + lblhasta.Text + ")!", MsgBoxStyle.Exclamation, "Retención fuera de Fecha")
            Dim j As Short = MsgBox("¿Desea utilizar la Fecha limite (" + lblhasta.Text + ") como fecha para esta Retencion?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Fecha Limite: " + lblhasta.Text)
            If j = MsgBoxResult.No Then Exit Sub
            txtDateEmiteDocAll.Text = lblhasta.Text
        End If
        txtnum.Text = Trim(Replace(txtnum.Text, " ", ""))
        txtctrl.Text = Trim(Replace(txtctrl.Text, " ", ""))
        ' Single quotes in the name become an acute accent before anything is looked up or stored.
        CmbNombre.Text = Replace(CmbNombre.Text, "'", "´")
        ' The operation date may not be later than the date shown on the main form's LblFecaja.
        If CDate(DateOperation.Text) > CDate(Main.LblFecaja.Text) Then
            MsgBox("¡La fecha es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Datos incompletos")
            DateOperation.Focus()
        ElseIf txtrif.Text = "" Or CmbNombre.Text = "" Then
            MsgBox("¡Debe seleccionar el Rif y el nombre del sujeto retenido!", MsgBoxStyle.Exclamation, "Datos incompletos")
        ElseIf txtnum.Text = "" Then
            MsgBox("¡Coloque el Numero de Documento!", MsgBoxStyle.Exclamation, "Si No tiene numero coloque NA")
            txtnum.Focus()
        ElseIf txtctrl.Text = "" Then
            MsgBox("¡Coloque el Numero de Control de Documento!", MsgBoxStyle.Exclamation, "Si No tiene numero coloque NA")
            txtctrl.Focus()
        ElseIf cmbtipo.Text = "" Then
            MsgBox("¡Debe escoger el Tipo de Documento!", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbtipo.Focus()
        Else
            ' Totals are recomputed first, so the base check sees the current amounts. A total
            ' base of zero or less means there is nothing to retain on.
            SumarCampos()
            If CDbl(lbltotalBases.Text) <= 0 Then
                MsgBox("¡El documento no maneja " & IVApais.ToString & " o es Exento para Aplicar Retenciones", MsgBoxStyle.Exclamation, "Monto de Bases Imponibles incorrecto")
                txtb1.Focus() : Exit Sub
            End If
            ' The duplicate search across all periods runs only for new retentions. In edit mode
            ' the document's own rows are still stored at this point and would match.
            If Not Mofica_aqui Then
                If FindRetAllperiodos(txtrif.Text, txtnum.Text, CDbl(lbltotalBases.Text), DateOperation.Text) Then Exit Sub
            End If
            lblcheck.Text = "Revisado"
            MsgBox("¡Documento Revisado satisfactoriamente!", MsgBoxStyle.Information, "Retenciones " & IVApais.ToString & " sin Ejecutar")
            TlAplicarReten.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Una fila de pivva por alícuota con base, todas con el mismo recibo; el exento y lo percibido
    ''' van en la primera. Al crearla, abona lo retenido a la deuda del documento (lblRefDoc).
    ''' </summary>
    Friend Function SaveRelacionIVA(nk1 As String) As Boolean
        ' The four arrays are parallel: index i ties one base box to its rate, its tax and its
        ' retained amount, and each slot with a positive base becomes one row.
        Dim bases() As TextBox = {txtb1, txtB2, txtB3}
        Dim alicuotas() As Label = {lblAlicuotaA1, lblAlicuotaA2, lblAlicuotaA3}
        Dim impuestos() As Label = {LBLIVA1, lblIva2, lblIva3}
        Dim retenidos() As Label = {lblRetenx1, lblRetenx2, lblRetenx3}
        ' primera stays True until the first insert. It decides which row carries the exempt and
        ' perceived amounts, and it decides the return value.
        Dim nexento As Double = 0, npercibido As Double = 0, primera As Boolean = True
        If IsNumeric(txtex.Text) Then nexento = CDbl(txtex.Text)
        If IsNumeric(txtPercibido.Text) Then npercibido = CDbl(txtPercibido.Text)
        Try
            ' If the connection fails, nothing is inserted and the debt is not touched.
            If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
            For i = 0 To 2
                ' Slots with an empty, non-numeric or non-positive base are skipped. With bases
                ' 100, empty and 50, rows are written for slots 0 and 2 only.
                If Not IsNumeric(bases(i).Text) OrElse CDbl(bases(i).Text) <= 0 Then Continue For
                ' Only the first written row adds the exempt and perceived amounts to its total.
                ' With base 100, tax 16 and exempt 20, that row's total is 136, while a later slot
                ' with base 50 and tax 8 totals 58.
                Dim otros As Double = If(primera, nexento + npercibido, 0)
                Dim cmd As New MySqlCommand("INSERT INTO pivva(pindice,piperiodo,pifecha,pirif,piname,pindoc,pinctrl,pctrldig,pinafec,pitipoper,pitipdoc,pitotaltodo,piexento,pitotbase,pipralicu,pitotiva,piprreten,pitotret,pinexp,pirecibo,pifecharet,pivinc,pvinculoivaid,piempty) " &
                    "VALUES(@pindice,@piperiodo,@pifecha,@pirif,@piname,@pindoc,@pinctrl,@pctrldig,@pinafec,@pitipoper,@pitipdoc,@pitotaltodo,@piexento,@pitotbase,@pipralicu,@pitotiva,@piprreten,@pitotret,@pinexp,@pirecibo,@pifecharet,'',@pvinculoivaid,@piempty)", CoN)
                cmd.Parameters.AddWithValue("@pindice", nk1)
                cmd.Parameters.AddWithValue("@piperiodo", lblperio1.Text)
                cmd.Parameters.AddWithValue("@pifecha", FechaFormatedYMD(DateOperation.Text))
                cmd.Parameters.AddWithValue("@pirif", txtrif.Text)
                cmd.Parameters.AddWithValue("@piname", Microsoft.VisualBasic.Left(CmbNombre.Text, 150))
                cmd.Parameters.AddWithValue("@pindoc", txtnum.Text)
                cmd.Parameters.AddWithValue("@pinctrl", txtctrl.Text)
                cmd.Parameters.AddWithValue("@pctrldig", lblControlDig.Text)
                cmd.Parameters.AddWithValue("@pinafec", txtafec.Text)
                ' The operation type is stored as the position of the current text in the combo
                ' list. Text that is not in the list gives -1, which is raised to 0.
                cmd.Parameters.AddWithValue("@pitipoper", Math.Max(cmboperacion.Items.IndexOf(cmboperacion.Text), 0))
                ' The document type is the number in the first two characters of the combo text,
                ' so "01…" stores 1 and a non-numeric prefix stores 0.
                cmd.Parameters.AddWithValue("@pitipdoc", Val(Microsoft.VisualBasic.Left(cmbtipo.Text, 2)))
                cmd.Parameters.AddWithValue("@pitotaltodo", CDbl(bases(i).Text) + CDbl(impuestos(i).Text) + otros)
                cmd.Parameters.AddWithValue("@piexento", If(primera, nexento, 0))
                cmd.Parameters.AddWithValue("@pitotbase", CDbl(bases(i).Text))
                cmd.Parameters.AddWithValue("@pipralicu", CDbl(alicuotas(i).Text))
                cmd.Parameters.AddWithValue("@pitotiva", CDbl(impuestos(i).Text))
                cmd.Parameters.AddWithValue("@piprreten", CDbl(lblprac.Text))
                cmd.Parameters.AddWithValue("@pitotret", CDbl(retenidos(i).Text))
                cmd.Parameters.AddWithValue("@pinexp", txtexpediente.Text)
                cmd.Parameters.AddWithValue("@pirecibo", lblcomprobante.Text)
                cmd.Parameters.AddWithValue("@pifecharet", FechaFormatedYMD(txtDateEmiteDocAll.Text))
                ' Val turns an empty or non-numeric link label into 0 instead of throwing.
                cmd.Parameters.AddWithValue("@pvinculoivaid", Val(lblVinculoMain.Text))
                cmd.Parameters.AddWithValue("@piempty", Val(lblRefDoc.Text))
                cmd.ExecuteNonQuery()
                primera = False
            Next
            ' The connection is closed before the debt is credited.
            CN_Close(CoN)
            ' Credits the total retained amount to the referenced document of this supplier, with
            ' True as the last argument. The annul and edit paths pass False to give the amount
            ' back.
            AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), CDbl(lblSumaRetenciones.Text), 0, True)
            ' Reports success only if at least one row was inserted. A document with no positive
            ' base therefore fails even after the loop ran.
            Return Not primera
        Catch ex As Exception
            CN_Close(CoN)
            Errores_locales(Err.Number, ex.Message, "Guardando Relación IVA")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Las filas del comprobante mostrado: anular las marca ANULADO (no se borran) y devuelve lo
    ''' retenido a la deuda; editar las borra para escribirlas de nuevo.
    ''' </summary>
    Private Function CambiarFilasComprobante(anular As Boolean) As Boolean
        ' Uses the same shared connection object as SaveRelacionIVA, and closes it on both exits.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyCommand.Connection = CoN
        ' Rows already named ANULADO are excluded from the match, so annulling twice changes
        ' nothing and editing never deletes an annulled row. The period key, RIF, receipt and
        ' document number must all match.
        MyCommand.CommandText = If(anular, "UPDATE pivva SET piname='ANULADO'", "DELETE FROM pivva") & " where pindice=@pindice and pirif=@pirif and pirecibo=@pirecibo and pindoc=@pindoc and piname<>'ANULADO'"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pindice", ClavePeriodo())
        MyCommand.Parameters.AddWithValue("@pirif", txtrif.Text)
        MyCommand.Parameters.AddWithValue("@pirecibo", lblcomprobante.Text)
        ' Editing matches on the document number saved in txtnum.Tag when editing began, because
        ' the user may have changed txtnum since then. Annulling uses the number currently shown.
        MyCommand.Parameters.AddWithValue("@pindoc", If(anular, txtnum.Text, txtnum.Tag))
        Try
            ' The number of affected rows is not checked, so a match of zero rows still returns
            ' True.
            MyCommand.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Saves the reviewed document. A new retention gets a fresh receipt number. An edit reverses
    ''' the old credit and deletes the old rows, then writes new rows under the same receipt.
    ''' </summary>
    Private Sub TlAplicarReten_Click(sender As Object, e As EventArgs) Handles TlAplicarReten.Click
        ' Outside edit mode, a receipt already on screen means this document was already applied.
        If lblcomprobante.Text <> "" And Not Mofica_aqui Then
            MsgBox("¡Ya fue ejecutada esta Retención Numero (" + lblcomprobante.Text + ")!", MsgBoxStyle.Exclamation, "Sin Totales")
            Exit Sub
        End If
        If lblcheck.Text <> "Revisado" Then
            MsgBox("¡Debe Revisar el Documento antes de Ejecutar la Retención!", MsgBoxStyle.Exclamation, "Sin Revisar")
            Exit Sub
        End If
        If MsgBox("¿Desea ejecutar este comprobante de retención de " & IVApais.ToString & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nuevo Comprobante " & IVApais.ToString) = vbNo Then Exit Sub
        ' The period label is year-hyphen-two-digit-month of the period start, so a start in month
        ' 3 of year Y gives "Y-03". SaveRelacionIVA stores this value as piperiodo.
        Dim FechaInicial As Date = CDate(lbldesde.Text)
        lblperio1.Text = FechaInicial.Year & "-" & Format(FechaInicial.Month, "00")
        If Not Mofica_aqui Then
            ' A duplicate check inside the current period, using the first rate. It runs before
            ' the receipt counter is advanced, so a duplicate consumes no receipt number.
            If FindRetenINPeriodo(ClavePeriodo(), txtrif.Text, txtnum.Text, CDbl(lblAlicuotaA1.Text), 0) Then
                MsgBox("¡Este documento ya se encuentra en la relación del Periodo actual!", MsgBoxStyle.Critical, "Retención Duplicada")
                Exit Sub
            End If
            ' El comprobante es año, mes y el número del contador de retenciones de impuesto.
            lblcomprobante.Text = FechaInicial.Year & Format(FechaInicial.Month, "00") & Format(AumentarNumbers("v"c), "00000000")
        Else
            ' The edit path first returns the amount credited when the receipt was last saved,
            ' kept in lblSumaRetenciones.Tag. It then deletes the old rows, so SaveRelacionIVA can
            ' rewrite them and credit the new total.
            AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), CDbl(lblSumaRetenciones.Tag), 0, False)
            CambiarFilasComprobante(False)
        End If
        ' On success the imported entry is removed if one was loaded, the linked documents are
        ' reloaded, edit mode ends and the period relation is refreshed.
        If SaveRelacionIVA(ClavePeriodo()) Then
            If lblloelimina.Text <> "" Then Rimport.Removelo(lblloelimina.Text) : lblloelimina.Text = ""
            OpenRelacionesXVinc(ClavePeriodo(), txtrif.Text, lblcomprobante.Text)
            MsgBox("¡Retención de " & IVApais.ToString & " ejecutada satisfactoriamente!", MsgBoxStyle.Information, "Retención " & IVApais.ToString)
            Pt1.Enabled = False : gp1.Enabled = False
            TlRevisar.Enabled = False : TlAplicarReten.Enabled = False : TlCancel.Enabled = False
            TlNew.Enabled = True : TlEditarComprobante.Enabled = True : TlAnular.Enabled = True
            Mofica_aqui = False
            OpenRelaciones(ClavePeriodo())
        Else
            ' On failure the buttons and edit state are left as they were.
            MsgBox("¡No se pudo aplicar la Retención de " & IVApais.ToString & "!", MsgBoxStyle.Exclamation, "Falla al aplicar Retención")
        End If
    End Sub

    ''' <summary>
    ''' Editing needs a shown receipt, an open period and the document present in the current
    ''' period, checked with mode 1. Confirming saves the old number and the old total into the Tag
    ''' properties that TlAplicarReten_Click uses.
    ''' </summary>
    Private Sub TlEditarComprobante_Click(sender As Object, e As EventArgs) Handles TlEditarComprobante.Click
        If lblcomprobante.Text = "" Then Exit Sub
        If lblestado.Text = "Finalizado" Then
            MsgBox("¡Periodo finalizado!", MsgBoxStyle.Exclamation, "Periodo Finalizado") : Exit Sub
        End If
        If FindRetenINPeriodo(ClavePeriodo(), txtrif.Text, txtnum.Text, 0, 1) = False Then
            MsgBox("¡Este documento No se encuentra en la relación del Periodo actual!" & vbNewLine & "¡No puede modificarse una retención fuera del Periodo actual!", MsgBoxStyle.Critical, "Retención fuera de Periodo") : Exit Sub
        End If
        If MsgBox("¿Desea Modificar este comprobante de retención?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Comprobante " & lblcomprobante.Text) = MsgBoxResult.No Then Exit Sub
        ' Lo ya retenido y el número de documento de antes: al guardar se devuelven y se reemplazan.
        txtnum.Tag = txtnum.Text : lblSumaRetenciones.Tag = CDbl(lblSumaRetenciones.Text)
        ' Clearing lblcheck forces a new review before the changes can be applied.
        Mofica_aqui = True : lblcheck.Text = ""
        Pt1.Enabled = True : TlRevisar.Enabled = True : TlEditarComprobante.Enabled = False : TlAnular.Enabled = False
        TlCancel.Enabled = True : TlNew.Enabled = False
        txtnum.Focus()
    End Sub

    ''' <summary>
    ''' Annulling needs Legaliza to pass, a receipt and a document number, a confirmation, and
    ''' HrespA being True after Seguro runs with code 9.
    ''' </summary>
    Private Sub TlAnular_Click(sender As Object, e As EventArgs) Handles TlAnular.Click
        If Legaliza() = False Then Exit Sub
        If lblcomprobante.Text = "" Or txtnum.Text = "" Then Exit Sub
        If MsgBox("¿Desea Anular la Retención de " & IVApais.ToString & " Seleccionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Anular Comprobante") = vbNo Then Exit Sub
        Seguro(9, "Anular retención IVA")
        If HrespA = False Then Exit Sub
        ' The rows are marked first. Only when that succeeds is the credited amount given back and
        ' the relation reloaded, and ClearT then empties the form.
        If CambiarFilasComprobante(True) Then
            ' The current total is used here because no edit has changed it since the receipt was
            ' loaded.
            AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), CDbl(lblSumaRetenciones.Text), 0, False)
            OpenRelaciones(ClavePeriodo())
            MsgBox("¡Retención Anulada Satisfactoriamente!", MsgBoxStyle.Information, "Cambios Procesados")
            TlAnular.Enabled = False : TlEditarComprobante.Enabled = False
            ClearT()
        Else
            MsgBox("¡No se pudo Ejecutar el Cambio Solicitado!", MsgBoxStyle.Exclamation, "Cambios No Realizados")
        End If
    End Sub

    ''' <summary>
    ''' Los campos que leen el comprobante impreso y el PDF: 0 recibo, 1 rif, 2 nombre, 18 fecha de
    ''' retención, 19 periodo (año-mes), 20 dirección, 21 control digital.
    ''' </summary>
    Private Function MontarDatosReten() As String
        ' There are twenty-two fields, and their positions are what the print and PDF code read.
        ' Positions 3 to 17 are the operation date, number, control, affected document, operation,
        ' type, document total, exempt, total bases, rate, taxes, retained total, file number,
        ' perceived and email.
        Dim c() As String = {lblcomprobante.Text, txtrif.Text, CmbNombre.Text, DateOperation.Text, txtnum.Text, txtctrl.Text, txtafec.Text, cmboperacion.Text, cmbtipo.Text,
            lblTotalDoc.Text, txtex.Text, lbltotalBases.Text, lblprac.Text, lblTotalIvas.Text, lblSumaRetenciones.Text, txtexpediente.Text, txtPercibido.Text, lblmail.Text,
            txtDateEmiteDocAll.Text, lblperio1.Text, lblDirCliente.Text, lblControlDig.Text}
        ' Fields are joined with tabs, so a tab inside any field would shift every later position.
        Return String.Join(vbTab, c)
    End Function

    ''' <summary>
    ''' Gathers the six totals labels in order for printing and the PDF. CDbl throws if any of them
    ''' is not numeric.
    ''' </summary>
    Private Function TotalesReten() As Double()
        ' A bound of 6 gives seven slots. Only slots 0 to 5 are filled, so the last stays 0.
        Dim Totales(6) As Double
        Totales(0) = CDbl(lblv1p.Text) : Totales(1) = CDbl(lblv2p.Text) : Totales(2) = CDbl(lblv3p.Text) : Totales(3) = CDbl(lblv4p.Text) : Totales(4) = CDbl(lblv5p.Text) : Totales(5) = CDbl(lblv6p.Text)
        Return Totales
    End Function

    ''' <summary>
    ''' Printing is blocked without a receipt or during an edit. An empty period label is filled
    ''' from column 1 of the first linked row, because field 19 of MontarDatosReten carries it.
    ''' </summary>
    Public Sub ComoImprimo(nvinculo As Byte, ncomo As Boolean)
        If lblcomprobante.Text = "" Or Mofica_aqui Then Exit Sub
        If lblperio1.Text = "" And DbDocsVinc.RowCount > 0 Then lblperio1.Text = DbDocsVinc.Item(1, 0).Value
        Dim compretenoption As New OpcionPrint
        compretenoption.ImprimirRetenciones(nvinculo, ncomo, DbDocsVinc, MontarDatosReten(), TotalesReten())
    End Sub

    Private Sub ImprimirComprobanteActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirComprobanteActualToolStripMenuItem.Click
        ' Mode 1 prints the current receipt.
        ComoImprimo(1, True)
    End Sub

    Private Sub ImprimirCintaParaDocumentoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirCintaParaDocumentoToolStripMenuItem.Click
        ' Mode 3 prints the strip for the document.
        ComoImprimo(3, True)
    End Sub

    ''' <summary>
    ''' Uses the same guards as printing. The PDF gets the same field string, totals and linked grid
    ''' that the printer receives.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        If lblcomprobante.Text = "" Or Mofica_aqui Then Exit Sub
        Dim openF1 As New SaveFileDialog
        openF1.Title = "Exportar Retención " & IVApais.ToString & " " & lblcomprobante.Text
        openF1.Filter = "Archivo PDF(*.pdf) |*.pdf"
        openF1.FileName = "Retención " & IVApais.ToString & " " & lblcomprobante.Text & ".pdf"
        Try
            If openF1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim cpdf1 As New dPdf
                If cpdf1.RetencionIVA_PDF(openF1.FileName, MontarDatosReten(), TotalesReten(), DbDocsVinc) = True Then MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Archivo Exportado en PDF")
            End If
        Catch ex As Exception
            ' Any error during export shows one generic message.
            MsgBox("¡Error al Exportar!", MsgBoxStyle.Exclamation, "Error en PDF")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the PDF into the local folder and attaches it to an email to the subject's address.
    ''' If the PDF cannot be created, no message is shown.
    ''' </summary>
    Private Sub btnenviar_Click(sender As Object, e As EventArgs) Handles btnenviar.Click
        If lblcomprobante.Text = "" Or Mofica_aqui Then Exit Sub
        If lblmail.Text = "" Then
            MsgBox("¡El Sujeto a Retener No posee Ningún Correo Válido!" & vbNewLine & "Debe asignarle un correo valido en su perfil", MsgBoxStyle.Exclamation, "Falta el Correo a Enviar") : Exit Sub
        End If
        Dim archivo As String = RutaLocal.ToString & "Retención " & IVApais.ToString & " " & lblcomprobante.Text & ".pdf"
        Dim cpdf2 As New dPdf
        If cpdf2.RetencionIVA_PDF(archivo, MontarDatosReten(), TotalesReten(), DbDocsVinc) Then
            Dim m1 As New Correo
            If m1.Enviar_correo(lblmail.Text, "Retención de " & IVApais.ToString & " " & lblcomprobante.Text, "Envío de Retención " & IVApais.ToString & " " & lblcomprobante.Text & vbNewLine & "Empresa: " & NombreEmpresa.ToString, archivo, "") Then
                MsgBox("¡Retención Enviada Satisfactoriamente!", MsgBoxStyle.Information, "Envio de Retenciones")
            Else
                MsgBox("¡No se puede enviar el correo!", MsgBoxStyle.Exclamation, "Envío de Retenciones")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the income-tax retention form only when it is not already open. It passes the document
    ''' data, the total bases (0 if not numeric) and the document and link references.
    ''' </summary>
    Private Sub TlRetenerISLR_Click(sender As Object, e As EventArgs) Handles TlRetenerISLR.Click
        If txtrif.Text = "" Or txtnum.Text = "" Then Exit Sub
        If Not FormIsOpenYet("RetencionesISLR") Then
            Dim nbase As Double = 0
            If IsNumeric(lbltotalBases.Text) Then nbase = CDbl(lbltotalBases.Text)
            RetencionesISLR.PrepararEntornoRetISLR(txtrif.Text, CmbNombre.Text, DateOperation.Text, txtnum.Text, txtctrl.Text, 0, nbase, Val(lblRefDoc.Text), Val(lblVinculoMain.Text))
            RetencionesISLR.ShowDialog()
        End If
    End Sub

    Private Sub DocumentosImportadosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DocumentosImportadosToolStripMenuItem.Click
        ' OpenImports returning False means there are no imported documents, so the dialog is not
        ' shown.
        If OpenImports() = False Then
            MsgBox("¡No existen Documentos Importados!", MsgBoxStyle.Information, "Documentos Importados") : Exit Sub
        End If
        Rimport.ShowDialog()
    End Sub

    ''' <summary>
    ''' Resets the stored period to the previous one after two confirmations and an authorization
    ''' with code 88. Quien_es is set to "usuario" before Seguro is called.
    ''' </summary>
    Private Sub CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CorregirErroresEnLaFechaDelPeriodoToolStripMenuItem.Click
        MsgBox("Esta opción Reestablece el Periodo de " & IVApais.ToString & " al Periodo anterior al actual", MsgBoxStyle.Information, "Modificar Periodo " & IVApais.ToString)
        If MsgBox("¿Confirme que desea Cambiar el Periodo (" & lbldesde.Text & " - " & lblhasta.Text & ")" & vbNewLine & "¡El Periodo se reiniciará al anterior (" & datedesde1.Text & " - " & datedesde2.Text & ")!", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Reiniciar Periodo") = MsgBoxResult.No Then Exit Sub
        Quien_es = "usuario"
        Seguro(88, "Forzar cierre de Periodo de IVA")
        If HrespA = False Then Exit Sub
        ' The update has no WHERE clause, so every row of preten gets the flag and both dates.
        If EjecutarConParametros("UPDATE preten SET destadodia=1, fecha1=@p0, fecha2=@p1", FechaFormatedYMD(datedesde1.Text), FechaFormatedYMD(datedesde2.Text)) Then
            ' The relation is reloaded with ClavePeriodo after the configuration and period are
            ' reloaded, so it reads whatever those calls leave in the period labels.
            CargarConfiGLocal() : Periolocal()
            OpenRelaciones(ClavePeriodo())
            MsgBox("¡Periodo Modificado satisfactoriamente!", MsgBoxStyle.Information, "Periodo Corregido")
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' An open supplier form is closed and disposed first, so lblaccion is set on a new
        ' instance before it is shown.
        If FormIsOpenYet("proveedor") = True Then
            proveedor.Close() : proveedor.Dispose()
        End If
        proveedor.lblaccion.Text = 11 : proveedor.ShowDialog()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Failures to open the site in the browser are ignored.
        Try
            Process.Start("http://www.seniat.gob.ve")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Relación de retenciones del periodo para el portal: una línea por fila no anulada, separada
    ''' por tabuladores, en el orden de las columnas de la relación.
    ''' </summary>
    Friend Function Save_IVA_Seniat(ByVal sss1 As String, ByVal spp As DataGridView, ByVal fdesde As String) As Boolean
        ' An empty grid returns False without showing the dialog.
        If spp.Rows.Count = 0 Then Exit Function
        Dim sfd As New SaveFileDialog
        sfd.Title = "Guardar Archivo de Relaciones"
        sfd.Filter = "Archivo de texto (*.txt) |*.txt"
        sfd.FileName = "Retenciones IVA " & sss1
        If sfd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Function
        ' The string is converted to a Date implicitly, and its year and month become the period
        ' field of every line.
        Dim FechaDesde As Date = fdesde
        Try
            FileOpen(1, sfd.FileName, OpenMode.Output)
            For i = 0 To spp.Rows.Count - 1
                ' Annulled rows, marked by "ANULADO" in column 20, are left out of the file.
                If spp(20, i).Value = "ANULADO" Then Continue For
                ' Each line has the company RIF without hyphens, the YYYYMM period, column 2 as a
                ' year-month-day date, a literal C, and then the grid columns in this order: 4, 5
                ' without hyphens, 6, 7, 9, 11, 15, 8 (or 0 when empty), 0, 10, 12 and 17 (or 0
                ' when empty). Amounts use two decimals, so 1234.5 becomes 1234.50 with the
                ' current culture's separator.
                PrintLine(1, Replace(RifEmpresa.ToString, "-", "") & vbTab & FechaDesde.Year & Format(FechaDesde.Month, "00") & vbTab & FechaFormatedYMD(spp(2, i).Value) & vbTab & "C" & vbTab & spp(4, i).Value & vbTab &
                    Replace(spp(5, i).Value, "-", "") & vbTab & spp(6, i).Value & vbTab & spp(7, i).Value & vbTab & Format(CDbl(spp(9, i).Value), "0.00") & vbTab & Format(CDbl(spp(11, i).Value), "0.00") & vbTab &
                    Format(CDbl(spp(15, i).Value), "0.00") & vbTab & If(spp(8, i).Value = "", "0", spp(8, i).Value) & vbTab & spp(0, i).Value & vbTab & Format(CDbl(spp(10, i).Value), "0.00") & vbTab &
                    Format(CDbl(spp(12, i).Value), "0.00") & vbTab & If(spp(17, i).Value = "", "0", spp(17, i).Value))
            Next
            FileClose(1)
            MsgBox("¡Archivo generado satisfactoriamente!", MsgBoxStyle.Information, "Archivo de Retenciones")
            Return True
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Archivo de Retenciones IVA")
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    Private Sub TlTestFile_Click(sender As Object, e As EventArgs) Handles TlTestFile.Click
        ' Exports the current period's grid. The file name is both dates with slashes turned into
        ' hyphens, followed by the company RIF.
        Save_IVA_Seniat(Replace(lbldesde.Text, "/", "-") + "-" + Replace(lblhasta.Text, "/", "-") + "-" + RifEmpresa.ToString, db1, lbldesde.Text)
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        ' Exports the previous period's grid in the same way, using its own dates.
        Save_IVA_Seniat(Replace(datedesde1.Text, "/", "-") + "-" + Replace(datedesde2.Text, "/", "-") + "-" + RifEmpresa.ToString, db2, datedesde1.Text)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Builds the older period's key from the first ten characters of each date with slashes
        ' removed, which matches the shape of ClavePeriodo for dd/mm/yyyy text.
        OpenRelacion_Older(Replace(Strings.Left(datedesde1.Text, 10) + Strings.Left(datedesde2.Text, 10), "/", ""))
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles ToolStripButton10.Click
        If db2.Rows.Count = 0 Then Exit Sub
        Dim k As New OpcionPrint
        ' The five history totals are passed to the printer as one string separated by pipes.
        k.ImprimirPeriodos(0, True, db2, "Periodo Desde " & datedesde1.Text & ", Hasta " & datedesde2.Text, lblListosHis.Text & "|" & lblAnulHis.Text & "|" & lbltotDocumentosHis.Text & "|" & lblTotRetenidoHis.Text & "|" & lblTotPagadosHis.Text)
    End Sub

    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles ToolStripButton11.Click
        ' The export summary pairs each caption with its total, separated by tabs.
        ExportarListado(db2, datedesde1.Text, datedesde2.Text, Label21.Text & vbTab & lblTotRetenidoHis.Text & vbTab & Label22.Text & vbTab & lbltotDocumentosHis.Text)
    End Sub

    Private Sub RetencionesIVA_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The form is disposed on close, so its controls and state are not kept for the next use.
        Me.Dispose()
    End Sub

    Private Sub DbDocsVinc_Click(sender As Object, e As EventArgs) Handles DbDocsVinc.Click, DbDocsVinc.KeyDown
        If DbDocsVinc.RowCount = 0 Then Exit Sub
        ' Stores the row index that MostrarDocumentoenFicha reads. For keys, this runs on KeyDown,
        ' before the grid moves its current row.
        slrow2 = DbDocsVinc.CurrentRow.Index
    End Sub

    Private Sub DbDocsVinc_DoubleClick(sender As Object, e As EventArgs) Handles DbDocsVinc.DoubleClick
        MostrarDocumentoenFicha()
    End Sub

    Private Sub DbDocsVinc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DbDocsVinc.KeyPress
        If Asc(e.KeyChar) = 13 Then MostrarDocumentoenFicha()
    End Sub

    ''' <summary>
    ''' Lleva a la ficha el documento elegido entre los del comprobante (columnas de db1).
    ''' </summary>
    Public Sub MostrarDocumentoenFicha()
        ' Refused while a reviewed document is waiting to be applied, so that pending data is not
        ' overwritten. The column numbers follow the layout of db1.
        If DbDocsVinc.RowCount = 0 Or TlAplicarReten.Enabled Then Exit Sub
        TabControl2.SelectTab(0)
        DateOperation.Text = DbDocsVinc.Item(2, slrow2).Value
        txtnum.Text = DbDocsVinc.Item(6, slrow2).Value
        txtctrl.Text = DbDocsVinc.Item(7, slrow2).Value
        txtafec.Text = DbDocsVinc.Item(8, slrow2).Value
        cmbtipo.Text = DbDocsVinc.Item(4, slrow2).Value
        txtex.Text = DbDocsVinc.Item(10, slrow2).Value
        txtb1.Text = "" : txtB2.Text = "" : txtB3.Text = ""
        ' Each stored row has a single rate, so only the matching base box is filled. A rate equal
        ' to Iva3 goes to slot 3, one equal to Iva2 goes to slot 2, and any other rate goes to
        ' slot 1.
        Select Case CDbl(DbDocsVinc.Item(12, slrow2).Value)
            Case Iva3 : txtB3.Text = DbDocsVinc.Item(11, slrow2).Value
            Case Iva2 : txtB2.Text = DbDocsVinc.Item(11, slrow2).Value
            Case Else : txtb1.Text = DbDocsVinc.Item(11, slrow2).Value
        End Select
        lblprac.Text = DbDocsVinc.Item(14, slrow2).Value
        txtexpediente.Text = DbDocsVinc.Item(17, slrow2).Value
        lblperio1.Text = DbDocsVinc.Item(1, slrow2).Value
        ' Val turns an empty link cell into 0.
        lblRefDoc.Text = Val(DbDocsVinc.Item(21, slrow2).Value)
        lblVinculoMain.Text = Val(DbDocsVinc.Item(22, slrow2).Value)
        ' Recomputes the tax and retention labels from the loaded bases.
        SumarCampos()
    End Sub

    ''' <summary>
    ''' Only a change made while the picker has focus counts. Values set from code, as
    ''' MostrarDocumentoenFicha does, keep the review mark.
    ''' </summary>
    Private Sub DateOperation_ValueChanged(sender As Object, e As EventArgs) Handles DateOperation.ValueChanged
        ' Cambiar el documento pide revisarlo otra vez.
        If DateOperation.Focused Then lblcheck.Text = ""
    End Sub

    Private Sub cmbtipo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipo.SelectedIndexChanged
        ' Same rule as the date: only a user-driven change clears the review mark.
        If cmbtipo.Focused Then lblcheck.Text = ""
    End Sub

    ''' <summary>
    ''' Enter pasa al campo siguiente de la ficha.
    ''' </summary>
    Private Sub Campos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DateOperation.KeyPress, txtnum.KeyPress, txtctrl.KeyPress, txtafec.KeyPress, cmboperacion.KeyPress, cmbtipo.KeyPress, datePeriodoDesde.KeyPress
        ' Every control this handler is attached to is a key in the map, so the lookup cannot
        ' miss. Enter moves focus along the map.
        If e.KeyChar <> Chr(13) Then Exit Sub
        Dim siguiente As New Dictionary(Of Object, Control) From {{DateOperation, txtnum}, {txtnum, txtctrl}, {txtctrl, txtafec}, {txtafec, cmboperacion}, {cmboperacion, cmbtipo}, {cmbtipo, txtex}, {datePeriodoDesde, datePeriodoHasta}}
        siguiente(sender).Focus()
    End Sub

    ''' <summary>
    ''' Los montos aceptan solo cifras y el separador decimal; Enter recalcula y pasa al siguiente.
    ''' </summary>
    Private Sub Montos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtex.KeyPress, txtPercibido.KeyPress, txtb1.KeyPress, txtB2.KeyPress, txtB3.KeyPress
        ' Both separators pass through Cambiadecimales before the filter, and the filter then
        ' accepts either one.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            ' Digits, Backspace, Enter and the two separators pass. Any other key is blanked out.
            Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
            Case Else
                e.KeyChar = ""
        End Select
        ' Enter recalculates the totals and moves through exempt, perceived and the three bases,
        ' ending at the retention date.
        If e.KeyChar = Chr(13) Then
            SumarCampos()
            Dim siguiente As New Dictionary(Of Object, Control) From {{txtex, txtPercibido}, {txtPercibido, txtb1}, {txtb1, txtB2}, {txtB2, txtB3}, {txtB3, txtDateEmiteDocAll}}
            siguiente(sender).Focus()
        End If
    End Sub

    Private Sub Montos_TextChanged(sender As Object, e As EventArgs) Handles txtex.TextChanged, txtPercibido.TextChanged, txtb1.TextChanged, txtB2.TextChanged, txtB3.TextChanged
        ' Only typing into the box clears the review mark. Text set from code does not.
        If CType(sender, TextBox).Focused = False Then Exit Sub
        lblcheck.Text = ""
        SumarCampos()
    End Sub

    Private Sub txtrif_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrif.KeyPress
        Select Case e.KeyChar
            ' Only digits and the letters V, E, P, J and G in either case can be typed. Hyphens
            ' and dots can still arrive by pasting, and they are stripped on Enter.
            Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), "V"c, "E"c, "P"c, "J"c, "G"c, "v"c, "e"c, "p"c, "j"c, "g"c
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            ' Enter uppercases the text and strips hyphens and dots, so "j-12.345" becomes
            ' "J12345".
            txtrif.Text = Replace(Replace(txtrif.Text.ToUpper, "-", ""), ".", "")
            If txtrif.Text = "" Then
                MsgBox("¡Debe escribir un Numero de Rif o Cédula!", MsgBoxStyle.Exclamation, "Ejemplo JXXXXXXXXX") : Exit Sub
            End If
            ' Sin proveedor registrado, el nombre se escribe a mano.
            If BuscarProv(txtrif.Text) = False Then
                CmbNombre.Focus()
            Else
                Button5.Focus()
            End If
        End If
    End Sub

    Private Sub txtrif_LostFocus(sender As Object, e As EventArgs) Handles txtrif.LostFocus
        ' Leaving the box only uppercases the text. Hyphens and dots are stripped only when Enter
        ' is pressed.
        txtrif.Text = txtrif.Text.ToUpper
    End Sub
End Class
