' Handles the ISLR withholding screen's toolbar actions, keystroke filtering, entry validation and
' its reads and deletes on the peislr table. Every database method shares the form-level
' MyCommand, MyAdapter, MyData and CoN. Each one connects through ConectaLe, clears and rebinds
' the command's parameters, and calls CN_Close on both the success and the exception path.
' Deleting a retention runs as a fixed sequence: guards and confirmation, the row delete, a
' supplier balance credit, reloading both lists, an optional digital annulment, then clearing the
' form. The DbDocsVinc grid layout built by InicaColumnasVinculedAll must match the value order in
' OpenRelacionesXVinc.
Imports MySql.Data.MySqlClient

Partial Public Class RetencionesISLR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The file key joins the period labels with their slashes turned into dashes, then the company
    ''' RIF. For example, "a/b" and "c/d" with RIF R give "a-b-c-d-R". Both exports receive the same
    ''' key and the same grid, db1.
    ''' </summary>
    Private Sub TlTestFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlTestFile.Click
        Save_ISLR_Seniat_SueldosySalarios(Replace(lbldesde.Text, "/", "-") + "-" + Replace(lblhasta.Text, "/", "-") + "-" + RifEmpresa.ToString, db1)
        Save_ISLR_Seniat_DivyAcciones(Replace(lbldesde.Text, "/", "-") + "-" + Replace(lblhasta.Text, "/", "-") + "-" + RifEmpresa.ToString, db1)
    End Sub
    ''' <summary>
    ''' Same key scheme as TlTestFile_Click, but built from the two date pickers' text and exporting
    ''' the rows of db2.
    ''' </summary>
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        Save_ISLR_Seniat_SueldosySalarios(Replace(datedesde1.Text, "/", "-") + "-" + Replace(datedesde2.Text, "/", "-") + "-" + RifEmpresa.ToString, db2)
        Save_ISLR_Seniat_DivyAcciones(Replace(datedesde1.Text, "/", "-") + "-" + Replace(datedesde2.Text, "/", "-") + "-" + RifEmpresa.ToString, db2)
    End Sub

    ''' <summary>
    ''' Delegates to mnusalir so both exit buttons share one close path.
    ''' </summary>
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        mnusalir.PerformClick()
    End Sub
    Private Sub mnusalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusalir.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The Focused guard limits recalculation to user typing; text that code assigns to TxtPorcent
    ''' while the box is unfocused does not trigger SumarCampos.
    ''' </summary>
    Private Sub cmbPorcent_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPorcent.TextChanged
        If TxtPorcent.Focused = False Then Exit Sub
        SumarCampos()

    End Sub
    ''' <summary>
    ''' Returns the perecibo of the last row, in ascending perecibo order, whose perif equals bfind.
    ''' If no row matches, it returns "". It also returns "" when bfind is empty, when the
    ''' connection fails, or when the query throws. The dashes are stripped from sss1 so it matches
    ''' the stored pendice value.
    ''' </summary>
    Friend Function FindRifenPeriodoaVincularISLR(ByVal sss1 As String, ByVal bfind As String) As String

        'comprime nro serie
        sss1 = Replace(sss1, "-", "")
        'Open Movimientos
        If bfind = "" Then Return ""
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return ""

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select perif, perecibo from peislr where pendice=@pendice Order By perecibo Asc;"
        ' MyCommand is shared by every query in the form, so the parameters left by the previous
        ' call must be cleared before new ones are added.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pendice", sss1)
        Dim trif As String = ""

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' The loop never exits early, so a later match overwrites an earlier one. With
                    ' rows (J1,"0003"), (J2,"0004"), (J1,"0007") and bfind "J1", the result is
                    ' "0007".
                    If MyData.Rows(i).Item("perif").ToString = bfind Then
                        trif = MyData.Rows(i).Item("perecibo").ToString

                    End If
                Next
            End If
            CN_Close(CoN)
            Return trif
        Catch ex As Exception
            CN_Close(CoN)
            Return ""

        End Try

    End Function

    ''' <summary>
    ''' All three combo handlers react only to user-driven changes. The Focused check stops code
    ''' that fills or sets these combos from re-running JulianCahngeItems.
    ''' </summary>
    Private Sub cmbTipoRetenciones_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbTipoRetenciones.SelectedIndexChanged
        If cmbTipoRetenciones.Focused = False Then Exit Sub
        JulianCahngeItems()
        Exit Sub

    End Sub

    Private Sub CmbResidente_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbResidente.SelectedIndexChanged

        If CmbResidente.Focused = False Then Exit Sub
        JulianCahngeItems()
    End Sub
    Private Sub CmbTipoPersona_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbTipoPersona.SelectedIndexChanged
        If CmbTipoPersona.Focused = False Then Exit Sub
        JulianCahngeItems()

    End Sub

    Private Sub datePeriodoHasta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datePeriodoHasta.ValueChanged
    End Sub
    ''' <summary>
    ''' Cambiadecimales maps "." or "," to a character code before filtering. Any key outside
    ''' digits, Enter, Backspace, Delete, "," and "." is replaced with Chr(0), which suppresses it.
    ''' </summary>
    Private Sub cmbPorcent_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtPorcent.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Enter), ",", Chr(Keys.Back), Chr(Keys.Delete), "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        ' On Enter, a non-numeric base amount in txtb1 is reset to 0, and totals are recalculated
        ' only if that base is positive. Focus then moves on to the document date.
        If Asc(e.KeyChar) = 13 Then
            If IsNumeric(txtb1.Text) = False Then txtb1.Text = 0
            If CDbl(txtb1.Text) > 0 Then SumarCampos()
            txtDateEmiteDoc.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Each guard must pass in order before anything is deleted: Legaliza, a non-empty db1, a RIF,
    ''' a document number, the Yes/No confirmation, and then Seguro with HrespA.
    ''' </summary>
    Private Sub TlAnular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlAnular.Click
        If Legaliza() = False Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub
        If txtrif.Text.ToUpper = "" Then Exit Sub
        If txtnum.Text = "" Then Exit Sub
        Dim j As String = MsgBox("¿Desea Eliminar la Retención de ISLR Seleccionada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar Comprobante ISLR")
        ' MsgBox's result is held as its numeric text, so CDbl turns it back into a number to
        ' compare with vbNo (7).
        If CDbl(j) = vbNo Then Exit Sub
        Seguro(9, "Eliminar retención ISLR")
        If HrespA = False Then Exit Sub
        'Actualizar Saldos en CxP
        If EliminarRetencionISLR(lblperio1.Text, txtrif.Text.ToUpper, txtnum.Text, CStr(Val(lblRefDoc.Text)), txtctrl.Text, PrepararMontosDBLparaDB(CDbl(lblTotalRetenidoAll.Text))) = True Then
            ' The supplier's balance is credited with the retained total only after a row was
            ' actually deleted. A failed delete shows a message and stops before any reload.
            AbonarDeudaSupplierSinNroLyo(Val(lblIdProveedor.Text), Val(lblRefDoc.Text), CDbl(lblTotalRetenidoAll.Text), 0, False)
        Else
            Dim escr As String = MsgBox("¡No se pudo Ejecutar el Cambio Solicitado!", MsgBoxStyle.Exclamation, "Cambios No Realizados")
            Exit Sub
        End If
        ' The period key is the two labels joined and stripped of slashes, so "a/b" plus "c/d"
        ' gives "abcd".
        OpenRelacionesISLR(Replace(lbldesde.Text + lblhasta.Text, "/", ""))

        ' The digital annulment and the reload below both read txtnum, txtctrl and txtrif. They
        ' therefore run before Limpiar at the end.
        If UsingDigInvoice = True Then AnularRegistrarRetInvoice(txtnum.Text, txtctrl.Text, "Anulación Retención ISLR", "", txtDateEmiteDoc.Text, Main.lblhora.Text)
        Dim escr1 As String = MsgBox("¡Retención Eliminada Satisfactoriamente!", MsgBoxStyle.Information, "Cambios Procesados")

        OpenRelacionesXVinc(Replace(lbldesde.Text + lblhasta.Text, "/", ""), txtrif.Text, lblComprobanteNro.Text)
        TlAnular.Enabled = False
        TlEditarComprobante.Enabled = False
        Limpiar()
    End Sub


    ''' <summary>
    ''' Four criteria are bound as parameters, but nEmpty and nTotRet are written into the SQL text
    ''' as they are. Callers must pass numeric text in the form the database accepts, such as "12"
    ''' and a two-decimal amount. The function returns False without running the delete when the
    ''' connection cannot be opened.
    ''' </summary>
    Private Function EliminarRetencionISLR(ByVal nPeriodo As String, ByVal nRif As String, ByVal nDoc As String, ByVal nEmpty As String, ByVal nCtrl As String, ByVal nTotRet As String) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyCommand.Connection = CoN
        MyCommand.CommandText = "DELETE FROM peislr where peperiodo=@peperiodo and perif=@perif and pendoc=@pendoc and peempty=" + nEmpty + " and penctrl=@penctrl and round(petotret,2)=" + nTotRet
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@peperiodo", nPeriodo)
        MyCommand.Parameters.AddWithValue("@perif", nRif)
        MyCommand.Parameters.AddWithValue("@pendoc", nDoc)
        MyCommand.Parameters.AddWithValue("@penctrl", nCtrl)
        Try
            ' The function returns True only when at least one row was deleted; it returns False
            ' when no row matched or when the command throws.
            Dim nFilas As Integer = MyCommand.ExecuteNonQuery()
            CN_Close(CoN)
            Return nFilas > 0
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Requests the digital annulment from FctDigital with ImpFact and key 5, and shows a
    ''' confirmation only when AnularDocumentoDig returns True. The caller here ignores this
    ''' function's result.
    ''' </summary>
    Function AnularRegistrarRetInvoice(ByVal numeroReten As String, ByVal nnroControl As String, ByVal nconcepto As String, ByVal Nserie As String, ByVal nfechaDoc As String, ByVal Nhora As String) As Boolean
        Dim Key As Integer
        Dim FctDigIslr As New FctDigital
        Key = 5
        If FctDigIslr.AnularDocumentoDig(ImpFact.ToString, Key, numeroReten, nnroControl, nconcepto, Nserie, nfechaDoc, Nhora) = True Then
            Dim j0 As String = MsgBox("¡Retención de ISLR Anulada Digitalmente!", MsgBoxStyle.Information, "Imprenta digital Procesada")
        End If
    End Function
    ''' <summary>
    ''' Uses the same key filter as TxtPorcent. On Enter it only defaults txtb1 to 0 and moves focus
    ''' to it, without recalculating.
    ''' </summary>
    Private Sub TxtTotalDocumento_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtTotalDocumento.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Enter), ",", Chr(Keys.Back), Chr(Keys.Delete), "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        If Asc(e.KeyChar) = 13 Then
            If IsNumeric(txtb1.Text) = False Then txtb1.Text = 0
            txtb1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Runs on TlRevisar and validates the entry without saving it. If the receipt date is later
    ''' than the period end, the user may clamp it to lblhasta; answering No aborts. After that, a
    ''' chain of If/ElseIf checks shows only the first failing message. A pass sets lblcheck to
    ''' "Revisado" and enables TlAplicaRetenc.
    ''' </summary>
    Private Sub TlIncluir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlRevisar.Click
        If CDate(txtDateEmiteDocAll.Text) > CDate(lblhasta.Text) Then
            Dim escr1 As String = MsgBox("¡La fecha para de la Retención ISLR (" + txtDateEmiteDocAll.Text + ") es superior a la fecha limite del Periodo (" + lblhasta.Text + ")!", MsgBoxStyle.Exclamation, "Retención fuera de Fecha")

            Dim j As Short = MsgBox("¿Desea utilizar la Fecha limite (" + lblhasta.Text + ") como fecha para esta Retencion?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Fecha Limite: " + lblhasta.Text)
            If j = MsgBoxResult.No Then Exit Sub
            txtDateEmiteDocAll.Text = lblhasta.Text
        End If
        ' The line date must not be later than the date in Main.LblFecaja or the period end. It is
        ' checked against the current date first.
        If CDate(txtDateEmiteDoc.Text) > CDate(Main.LblFecaja.Text) Then
            Dim escr1 As String = MsgBox("¡La fecha es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtDateEmiteDoc.Focus()
        ElseIf (CDate(txtDateEmiteDoc.Text) > CDate(lblhasta.Text)) Then
            Dim escr1 As String = MsgBox("¡La fecha es mayor al Periodo actual!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtDateEmiteDoc.Focus()
        ElseIf txtrif.Text = "" Then
            Dim escr1 As String = MsgBox("¡Debe seleccionar el Rif del sujeto retenido!", MsgBoxStyle.Exclamation, "Datos incompletos")
        ElseIf TxtNombre.Text = "" Then
            Dim escr1 As String = MsgBox("¡Debe existir un nombre de sujeto a retener!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrif.Focus()
        Else
            ' Apostrophes in the subject name become acute accents, so "O'Neil" is kept as
            ' "O´Neil".
            TxtNombre.Text = Replace(TxtNombre.Text, "'", "´")
            If cmConceptpReten.Text = "" Then
                Dim escr1 As String = MsgBox("¡Debe esoger el Concepto de la Retención", MsgBoxStyle.Exclamation, "Datos incompletos")
            Else
                ' Spaces are removed everywhere in both numbers, not just at the ends, so " 00 12
                ' " becomes "0012". An entry made only of spaces becomes empty and is rejected
                ' below.
                txtnum.Text = Trim(txtnum.Text)
                txtctrl.Text = Trim(txtctrl.Text)
                txtctrl.Text = Trim(Replace(txtctrl.Text, " ", ""))
                txtnum.Text = Trim(Replace(txtnum.Text, " ", ""))
                If txtnum.Text = "" Then
                    Dim escr1 As String = MsgBox("¡Coloque el Numero de Documento!", MsgBoxStyle.Exclamation, "Si No tiene numero coloque NA")
                    txtnum.Focus()
                    Exit Sub
                End If
                If txtctrl.Text = "" Then
                    Dim escr1 As String = MsgBox("¡Coloque el Numero de Control de Documento!", MsgBoxStyle.Exclamation, "Si No tiene numero coloque NA")
                    txtctrl.Focus()
                    Exit Sub
                End If

                If IsNumeric(txtb1.Text) = False Then
                    Dim escr1 As String = MsgBox("¡Falta el Monto de la Operación o Monto Incorrecto!", MsgBoxStyle.Exclamation, "Datos incompletos")
                    txtb1.Focus()
                ElseIf CDbl(txtb1.Text) <= 0 Then
                    Dim escr1 As String = MsgBox("¡El monto de la Base imponible debe ser mayor que Cero!", MsgBoxStyle.Exclamation, "Valor incorrecto")
                Else
                    ' When the document total is missing or not numeric, it defaults to the base
                    ' amount already validated as positive.
                    If IsNumeric(TxtTotalDocumento.Text) = False Then TxtTotalDocumento.Text = txtb1.Text
                    If IsNumeric(TxtPorcent.Text) = False Then
                        Dim escr1 As String = MsgBox("¡Falta el Porcentaje a Retener!", MsgBoxStyle.Exclamation, "Datos incompletos")
                        TxtPorcent.Focus()
                    Else
                        ' Only concepts whose code starts with "001" may keep a zero percentage,
                        ' and only after the user confirms. The prompt appears for these concepts
                        ' only when the percentage is zero.
                        If Microsoft.VisualBasic.Left(cmConceptpReten.Text, 3) = "001" AndAlso CDbl(TxtPorcent.Text) = 0 Then
                            Dim k As Short = MsgBox("El porcentaje de Retención es " + "Igual a Cero" + ", ¿Desea permitir este valor?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Porcentaje No establecido")
                            If k = MsgBoxResult.No Then
                                TxtPorcent.Focus()
                                Exit Sub
                            End If
                        Else
                            If CDbl(TxtPorcent.Text) = 0 Then
                                Dim escr1 As String = MsgBox("¡Porcentaje de Retención Incorrecto!", MsgBoxStyle.Exclamation, "Datos incompletos")
                                TxtPorcent.Focus()
                                Exit Sub
                            End If
                        End If
                        ' The existing-retention check runs only when Nnuevo is 0. If
                        ' FindRetISLRAllperiodos returns True, the review stops before the entry
                        ' is marked as reviewed.
                        If Nnuevo = 0 Then
                            If FindRetISLRAllperiodos(txtrif.Text, txtnum.Text, CDbl(txtb1.Text), txtDateEmiteDoc.Text) = True Then Exit Sub
                        End If
                        lblcheck.Text = "Revisado"
                        Dim escrr1 As String = MsgBox("¡Documento Revisado satisfactoriamente!", MsgBoxStyle.Information, "Retenciones ISLR sin Ejecutar")
                        txtDateEmiteDoc.Focus()
                        SumaVinc()
                        TlAplicaRetenc.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the last grid row whose column 16 (receipt number) equals ntemp, or -1
    ''' when no row matches or the grid is empty. Later duplicates override earlier ones because the
    ''' loop does not stop at the first hit.
    ''' </summary>
    Private Function BuscarFilaRecibo(ByVal ntemp As String) As Integer
        Dim i As Integer

        BuscarFilaRecibo = -1
        For i = 0 To DbDocsVinc.RowCount - 1
            If ntemp = DbDocsVinc.Item(16, i).Value Then BuscarFilaRecibo = i
        Next

    End Function
    ''' <summary>
    ''' Disposal here also covers closing through the window frame, not only through mnusalir.
    ''' </summary>
    Private Sub RetencionesISLR_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
    Private Sub txtDateEmiteDoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDateEmiteDoc.KeyPress
        ' Enter moves focus from the document date to the document number, following the entry
        ' order.
        If Asc(e.KeyChar) = 13 Then txtnum.Focus()
    End Sub
    ''' <summary>
    ''' There are 26 columns, indexed 0 to 25. OpenRelacionesXVinc adds its values in this exact
    ''' order, and BuscarFilaRecibo reads column 16 by index, so inserting or moving a column shifts both.
    ''' </summary>
    Private Sub InicaColumnasVinculedAll()

        'A escala de los items de ventas

        DbDocsVinc.Columns.Clear()
        ' Clearing the columns and rows first lets the grid be rebuilt repeatedly without
        ' duplicating columns.
        DbDocsVinc.Rows.Clear()

        '0
        DbDocsVinc.Columns.Add(0, "Periodo")
        ' The integer first argument becomes the column's Name as text ("1", "2", ...), and the
        ' second is the header. Other code addresses the columns by position.
        DbDocsVinc.Columns.Add(1, "Rif")
        DbDocsVinc.Columns.Add(2, "Sujeto")
        DbDocsVinc.Columns.Add(3, "Fecha documento")
        DbDocsVinc.Columns.Add(4, "Numero de Documento")
        '5
        DbDocsVinc.Columns.Add(5, "Numero de control")
        DbDocsVinc.Columns.Add(6, "Codigo")
        DbDocsVinc.Columns.Add(7, "Concepto")
        DbDocsVinc.Columns.Add(8, "Monto Operación")
        DbDocsVinc.Columns.Add(9, "% Retención")
        '10
        DbDocsVinc.Columns.Add(10, "Total Retenido")
        DbDocsVinc.Columns.Add(11, "Rif Agente")
        DbDocsVinc.Columns.Add(12, "Esite")
        DbDocsVinc.Columns.Add(13, "Valor1")
        DbDocsVinc.Columns.Add(14, "Valor1")
        '15
        DbDocsVinc.Columns.Add(15, "Fecha Ret")
        DbDocsVinc.Columns.Add(16, "Numero Recibo")
        DbDocsVinc.Columns.Add(17, "Otros")
        DbDocsVinc.Columns.Add(18, "No Sujeto")
        DbDocsVinc.Columns.Add(19, "Abonado")
        '20
        DbDocsVinc.Columns.Add(20, "T. Suma")
        DbDocsVinc.Columns.Add(21, "Recibo Id")
        DbDocsVinc.Columns.Add(22, "Vinculo ID")
        DbDocsVinc.Columns.Add(23, "Control Dig")
        DbDocsVinc.Columns.Add(24, "Total Documento")
        '25
        DbDocsVinc.Columns.Add(25, "T. sustraendo")

        ' Fifteen columns are hidden. Only 3 through 10, 15, 24 and 25 stay visible.
        DbDocsVinc.Columns(0).Visible = False
        DbDocsVinc.Columns(1).Visible = False
        DbDocsVinc.Columns(2).Visible = False
        DbDocsVinc.Columns(11).Visible = False
        DbDocsVinc.Columns(12).Visible = False
        DbDocsVinc.Columns(13).Visible = False
        DbDocsVinc.Columns(14).Visible = False
        DbDocsVinc.Columns(16).Visible = False
        DbDocsVinc.Columns(17).Visible = False
        DbDocsVinc.Columns(18).Visible = False
        DbDocsVinc.Columns(19).Visible = False
        DbDocsVinc.Columns(20).Visible = False
        DbDocsVinc.Columns(21).Visible = False
        DbDocsVinc.Columns(22).Visible = False
        DbDocsVinc.Columns(23).Visible = False
    End Sub
    ''' <summary>
    ''' Loads the peislr rows whose dash-stripped period key, RIF and receipt number all match into
    ''' DbDocsVinc. The grid is cleared and totalled first, so it shows zero totals even when the
    ''' connection fails. If the read throws, the connection is closed and the second SumaVinc is
    ''' skipped.
    ''' </summary>
    Public Sub OpenRelacionesXVinc(ByVal sss1 As String, ByVal RifCliente As String, ByVal NroReten As String)

        'comprime nro serie
        sss1 = Replace(sss1, "-", "")
        'Open Movimientos
        DbDocsVinc.Rows.Clear()
        SumaVinc()
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "Select * from peislr where pendice=@pendice and perif=@perif and perecibo=@perecibo Order By perecibo Asc;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pendice", sss1)
        MyCommand.Parameters.AddWithValue("@perif", RifCliente)
        MyCommand.Parameters.AddWithValue("@perecibo", NroReten)

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' Values follow column order. Column 11 is the company RIF rather than a
                    ' stored field, 13 and 14 hold peresiden and pejurid, and 21 holds peempty as
                    ' a number. Amounts go through Reemplazardecimales and CDbl and are formatted
                    ' to two decimals, so 1234.5 shows as 1234.50.
                    DbDocsVinc.Rows.Add(New Object() {MyData.Rows(i).Item("peperiodo").ToString, MyData.Rows(i).Item("perif").ToString, MyData.Rows(i).Item("pename").ToString, FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pefecha").ToString), MyData.Rows(i).Item("pendoc").ToString, MyData.Rows(i).Item("penctrl").ToString, MyData.Rows(i).Item("pecode").ToString, MyData.Rows(i).Item("peconcepto").ToString, Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("petotope").ToString)), "0.00"), Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("peprreten").ToString)), "0.00"), Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("petotret").ToString)), "0.00"), RifEmpresa.ToString, MyData.Rows(i).Item("peesite").ToString, MyData.Rows(i).Item("peresiden").ToString, MyData.Rows(i).Item("pejurid").ToString, FechaFormatedCustomFromYMD(MyData.Rows(i).Item("pefechret").ToString), MyData.Rows(i).Item("perecibo").ToString, MyData.Rows(i).Item("pestatus").ToString, MyData.Rows(i).Item("pevinc").ToString, Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("pensujeto").ToString)), "0.00"), Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("peabonado").ToString)), "0.00"), Val(MyData.Rows(i).Item("peempty").ToString), Val(MyData.Rows(i).Item("pvinculoislrid").ToString), MyData.Rows(i).Item("pctrldig").ToString, Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("petotglobal").ToString)), "0.00"), Format(CDbl(Reemplazardecimales(MyData.Rows(i).Item("pesustraendo").ToString)), "0.00")})
                Next
            End If
            CN_Close(CoN)
            ' Totals are recalculated only after every row has been added.
            SumaVinc()
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' The row-count guard is needed because CurrentRow is Nothing on an empty grid. slrow2 keeps
    ''' the selected index for use elsewhere in the form.
    ''' </summary>
    Private Sub DbDocsVinc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbDocsVinc.Click
        If DbDocsVinc.RowCount = 0 Then Exit Sub
        slrow2 = DbDocsVinc.CurrentRow.Index

    End Sub
    ''' <summary>
    ''' Keyboard navigation updates slrow2 in the same way as a click.
    ''' </summary>
    Private Sub DbDocsVinc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbDocsVinc.KeyDown
        If DbDocsVinc.Rows.Count = 0 Then Exit Sub
        slrow2 = DbDocsVinc.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Double-click and Enter (below) both open the selected row through MostrarDocumentoenFicha,
    ''' but only when the grid has rows.
    ''' </summary>
    Private Sub DbDocsVinc_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbDocsVinc.DoubleClick
        If DbDocsVinc.RowCount = 0 Then Exit Sub
        MostrarDocumentoenFicha()
    End Sub
    Private Sub DbDocsVinc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DbDocsVinc.KeyPress
        If DbDocsVinc.RowCount = 0 Then Exit Sub
        If Asc(e.KeyChar) = 13 Then MostrarDocumentoenFicha()
    End Sub

End Class
