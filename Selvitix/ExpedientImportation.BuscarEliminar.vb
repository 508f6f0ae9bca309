' Supports an import-file (expediente) form. It exports the history grid to a delimited file,
' fills the customer fields from a lookup, and deletes the current expediente after confirmation.
' It also hands the selected history row back to the ventas form as a pipe-delimited string, and
' moves focus along a fixed chain of fields on Enter while filtering the numeric ones. State
' shared across these steps includes lblIdExpediente as the current expediente number, the field
' slrow3 as the selected grid row, and lblAccion, which decides whether selecting a row returns
' data and closes the form.
Imports MySql.Data.MySqlClient
Partial Public Class ExpedientImportation
    Inherits System.Windows.Forms.Form

#Region "Campos...."

#End Region
#Region "Procedimientos Iniciales"

    ''' <summary>
    ''' Nothing happens when the history grid is empty; otherwise any exception from the dialog or
    ''' the export is shown as a critical message titled with the dialog title.
    ''' </summary>
    Private Sub TlExport2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlExport2.Click
        If DbHisExp.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim sreport As New SaveFileDialog
        sreport.Title = "Exportar Histórico de Expedientes"
        ' The filter holds two entries, so FilterIndex is 1 for .csv and 2 for .txt; reordering
        ' them would swap the separators chosen below.
        sreport.Filter = "Archivo de Excel (*.csv) |*.csv| " & _
       "Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If sreport.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' ";" is passed as the separator for .csv, a tab for the .txt filter.
                Dim sSeparador As String = ";"
                If sreport.FilterIndex = 2 Then sSeparador = vbTab
                ' The dialog title is reused as the report title; a False result from
                ' ExportarReporteS shows a failure message instead of throwing.
                If Not ExportarReporteS(DbHisExp, sreport.Title, _
                    sreport.FileName, "", sSeparador, False) Then MsgBox("Imposible Exportar archivo", MsgBoxStyle.Critical, sreport.Title)

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, sreport.Title)
        End Try
    End Sub
    ''' <summary>
    ''' Show opens the customer list without blocking, so focus moves to TxtEmbarcador at once while
    ''' the list stays open.
    ''' </summary>
    Private Sub BtnSearchCustomer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnSearchCustomer.Click
        listaClientes.chkopcion.Text = "Agregar Resultados a Expedientes"
        listaClientes.Show()
        TxtEmbarcador.Focus()
    End Sub

    ''' <summary>
    ''' Returns True only when Bfind is non-empty and the lookup yields text; with an empty Bfind
    ''' the body is skipped, the result stays False and the customer fields are left untouched.
    ''' </summary>
    Friend Function FindCliente(ByVal Bfind As String, ByVal Op As Short) As Boolean
        Dim bresult As Boolean
        Dim Scliente As String
        If Bfind <> "" Then
            Try
                bresult = False
                ' The lookup is expected to return at least three pipe-separated parts: id, name
                ' and a third value; for "7|Cliente|123" the id label gets 7.
                Scliente = ObtenerDatosdeClientes(Bfind, Op)
                ' Fields are cleared before filling, so a failed lookup never leaves a previous
                ' customer on screen.
                LimpiarCliente()
                If Scliente <> "" Then
                    Dim Array() As String = Split(Scliente, "|")
                    ' Val reads only a leading number, so "12abc" gives 12 and a non-numeric id
                    ' gives 0.
                    lblIdCliente.Text = Val(Array(0))
                    txtCustomer.Text = Array(1)
                    txtRifCustomer.Text = Array(2)
                    bresult = True
                End If
                FindCliente = bresult
            Catch ex As Exception
                LimpiarCliente()
                FindCliente = False
            End Try
        End If
    End Function
    ''' <summary>
    ''' Resets the id label to 0 and blanks the name fields; used both before a fill and after a
    ''' failed lookup.
    ''' </summary>
    Sub LimpiarCliente()
        lblIdCliente.Text = 0
        txtCustomer.Text = ""
        txtRifCustomer.Text = ""
    End Sub
#End Region

#Region "Procedimientos de Eliminar / Deshacer / Anular"
    ''' <summary>
    ''' Deletes the expediente shown in lblIdExpediente after a Yes/No confirmation and a permission
    ''' step; a blank number does nothing.
    ''' </summary>
    Private Sub TlKill_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlKill.Click
        Dim lexp As String
        Dim response As Short
        If lblIdExpediente.Text = "" Then
            Exit Sub
        End If

        ' The New button is disabled while the question is open and its prior state is restored if
        ' the user answers No or permission is refused.
        Dim nuevoAntes As Boolean = TlNewExp.Enabled
        TlNewExp.Enabled = False
        lexp = lblIdExpediente.Text

        response = MsgBox("¿Desea eliminar el expediente de importación Nro. " + lexp + "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar expediente de Importación")
        If response = vbNo Then
            TlNewExp.Enabled = nuevoAntes
            Exit Sub
        End If
        ' The code reads hrespA right after Seguro(47, ...) and proceeds with the deletion only
        ' when it is True.
        Seguro(47, "Eliminar expediente de importación Nro. " + lexp)
        If hrespA Then

            TlKill.Enabled = False
            TlEdit.Enabled = False
            TlNewExp.Enabled = True

            ' TlCancel is disabled and the success message shown only when the delete succeeds.
            If KillExpediente(lexp) Then

                TlCancel.Enabled = False
                MsgBox("¡Proceso de Eliminación de Pago anulado exitosamente!", MsgBoxStyle.Information, "Proceso Eliminado")
            End If
            ' The form is cleared and the history reloaded for the date1–date2 range whether or
            ' not the delete succeeded.
            DataClear()
            tbAll.SelectTab(0)
            CargarHisExpedientes(date1.Text, date2.Text, "")
        Else
            TlNewExp.Enabled = nuevoAntes
        End If
    End Sub

    ''' <summary>
    ''' Removes the expediente rows whose lexpediente matches the given number and returns the
    ''' Boolean from CrearVarios.
    ''' </summary>
    Private Function KillExpediente(ByVal nexpdinte As String) As Boolean
        Dim Sql As String
        ' EscapeString escapes quotes in the number so they cannot end the SQL string literal
        ' early.
        Sql = "DELETE FROM expedienteimport WHERE lexpediente='" + MySqlHelper.EscapeString(nexpdinte) + "'"
        KillExpediente = CrearVarios(Sql, 0)
    End Function
#End Region
#Region "Selección de Elementos para enviar a facturar"
    ''' <summary>
    ''' Runs on every click or key release in the history grid. Column 1 of the current row is
    ''' passed to RellenarExpediente, and the detail tab is shown only when that returns True.
    ''' </summary>
    Sub SeleccPagosHist()
        If DbHisExp.Rows.Count = 0 Then
            Exit Sub
        End If
        ' slrow3 is a class field, so the selected index stays visible to the rest of the form
        ' after this call.
        slrow3 = DbHisExp.CurrentRow.Index 'Variable que contiene el index de la fila seleccionada
        If RellenarExpediente(DbHisExp.Item(1, slrow3).Value) Then
            tbAll.SelectTab(1)
            ' A positive lblAccion means the form was opened to pick an expediente; zero or
            ' non-numeric text leaves it open as a plain viewer.
            If Val(lblAccion.Text) > 0 Then
                'Cuerpo de Retorno a ventas
                Dim Sretorno As String = TxtExpediente.Text + "|" + _
                txtblGuia.Text + "|" + _
                TxtEmbarcador.Text + "|" + _
                txtVehiculo.Text + "|" + _
                DateLLegada.Text + "|" + _
                txtAduanaRecibe.Text + "|" + _
                txtEntrega.Text + "|" + _
                txtOrigen.Text + "|" + _
                txtProcedncia.Text + "|" + _
                txtContenidoMain.Text.Replace(vbNewLine, " ") + "|" + _
                txtMarcas.Text + "|" + _
                TxtBultos.Text + "|" + _
                TxtEnvases.Text + "|" + _
                txtPesoBruto.Text + "|" + _
                txtPesoNeto.Text + "|" + _
                TxtObseracionesSecond.Text + "|" + _
                TxtValorCif.Text + "|0|||||"
                ' Only action 1 writes the string to ventas; any other positive value still closes
                ' the form without passing data.
                Select Case Val(lblAccion.Text)
                    Case 1
                        ventas.lblExpedienteIMport.Text = Sretorno
                End Select

                Close()
            End If
        End If
    End Sub
#End Region
#Region "Eventos click"
    ''' <summary>
    ''' Key release reselects too, so moving through the grid with the arrow keys reloads the detail
    ''' for each row reached.
    ''' </summary>
    Private Sub DbHisExp_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbHisExp.KeyUp
        SeleccPagosHist()
    End Sub

    Private Sub DbHisExp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DbHisExp.Click
        SeleccPagosHist()
    End Sub

#End Region
#Region "Eventos Keypress"
    ''' <summary>
    ''' Enter moves focus along a fixed chain: TxtExpediente, TxtValorador, txtblGuia,
    ''' txtReferencia, then the customer search button.
    ''' </summary>
    Private Sub TxtExpediente_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtExpediente.KeyPress
        If e.KeyChar = Chr(13) Then TxtValorador.Focus()
    End Sub

    Private Sub TxtValorador_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtValorador.KeyPress
        If e.KeyChar = Chr(13) Then txtblGuia.Focus()
    End Sub

    Private Sub txtblGuia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtblGuia.KeyPress
        If e.KeyChar = Chr(13) Then txtReferencia.Focus()
    End Sub

    Private Sub txtReferencia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReferencia.KeyPress
        If e.KeyChar = Chr(13) Then BtnSearchCustomer.Focus()
    End Sub

    ''' <summary>
    ''' After the customer search, Enter runs TxtEmbarcador, txtVehiculo, the shipment, ETA, arrival
    ''' and operation dates, txtMarcas, then TxtBultos.
    ''' </summary>
    Private Sub TxtEmbarcador_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEmbarcador.KeyPress
        If e.KeyChar = Chr(13) Then txtVehiculo.Focus()
    End Sub

    Private Sub txtVehiculo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtVehiculo.KeyPress
        If e.KeyChar = Chr(13) Then DateEmbarque.Focus()
    End Sub

    Private Sub DateEmbarque_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateEmbarque.KeyPress
        If e.KeyChar = Chr(13) Then DateETA.Focus()
    End Sub

    Private Sub DateETA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateETA.KeyPress
        If e.KeyChar = Chr(13) Then DateLLegada.Focus()
    End Sub

    Private Sub DateLLegada_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateLLegada.KeyPress
        If e.KeyChar = Chr(13) Then DateOperaciom.Focus()
    End Sub

    Private Sub DateOperaciom_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateOperaciom.KeyPress
        If e.KeyChar = Chr(13) Then txtMarcas.Focus()
    End Sub

    Private Sub txtMarcas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMarcas.KeyPress
        If e.KeyChar = Chr(13) Then TxtBultos.Focus()
    End Sub

    ''' <summary>
    ''' A dot or comma is first converted by Cambiadecimales and then filtered. Only digits,
    ''' backspace, Enter, comma and dot get through; anything else becomes Chr(0). Enter from here
    ''' jumps to txtPesoNeto.
    ''' </summary>
    Private Sub TxtBultos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtBultos.KeyPress
        ' The filter below checks the converted character, so Cambiadecimales must return a dot or
        ' comma code or the key is dropped.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, vbBack, vbCr, ","c, "."c
            Case Else
                e.KeyChar = Chr(0)

        End Select
        If e.KeyChar = Chr(13) Then txtPesoNeto.Focus()

    End Sub

    ''' <summary>
    ''' Enter chain: txtOrigen, txtProcedncia, txtAdquisicio, txtEmbarque, txtAduanaRecibe,
    ''' txtEntrega, TxtEnvases, then gross weight.
    ''' </summary>
    Private Sub txtOrigen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOrigen.KeyPress
        If e.KeyChar = Chr(13) Then txtProcedncia.Focus()
    End Sub

    Private Sub txtProcedncia_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProcedncia.KeyPress
        If e.KeyChar = Chr(13) Then txtAdquisicio.Focus()
    End Sub

    Private Sub txtAdquisicio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAdquisicio.KeyPress
        If e.KeyChar = Chr(13) Then txtEmbarque.Focus()
    End Sub

    Private Sub txtEmbarque_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmbarque.KeyPress
        If e.KeyChar = Chr(13) Then txtAduanaRecibe.Focus()
    End Sub

    Private Sub txtAduanaRecibe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAduanaRecibe.KeyPress
        If e.KeyChar = Chr(13) Then txtEntrega.Focus()
    End Sub

    Private Sub txtEntrega_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEntrega.KeyPress
        If e.KeyChar = Chr(13) Then TxtEnvases.Focus()
    End Sub

    Private Sub TxtEnvases_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtEnvases.KeyPress
        If e.KeyChar = Chr(13) Then txtPesoBruto.Focus()
    End Sub

    ''' <summary>
    ''' Same decimal-separator conversion and digit filter as TxtBultos; Enter goes to the net
    ''' weight.
    ''' </summary>
    Private Sub txtPesoBruto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPesoBruto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, vbBack, vbCr, ","c, "."c
            Case Else
                e.KeyChar = Chr(0)

        End Select
        If e.KeyChar = Chr(13) Then txtPesoNeto.Focus()
    End Sub

    ''' <summary>
    ''' Same numeric filter; Enter continues to the settlement, declaration and valuation combos,
    ''' then TxtValorCif.
    ''' </summary>
    Private Sub txtPesoNeto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPesoNeto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, vbBack, vbCr, ","c, "."c
            Case Else
                e.KeyChar = Chr(0)

        End Select
        If e.KeyChar = Chr(13) Then cmbLiquidacion.Focus()
    End Sub

    ''' <summary>
    ''' Same numeric filter for the CIF value; Enter moves on to the main content, observations,
    ''' receiving officer and reception date.
    ''' </summary>
    Private Sub TxtValorCif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtValorCif.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, vbBack, vbCr, ","c, "."c
            Case Else
                e.KeyChar = Chr(0)

        End Select
        If e.KeyChar = Chr(13) Then txtContenidoMain.Focus()
    End Sub

    ''' <summary>
    ''' Same numeric filter; Enter moves to the second observations box, ending the chain that began
    ''' at cmbPrioridad.
    ''' </summary>
    Private Sub txtCargaSidnuea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCargaSidnuea.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case "0"c To "9"c, vbBack, vbCr, ","c, "."c
            Case Else
                e.KeyChar = Chr(0)

        End Select

        If e.KeyChar = Chr(13) Then TxtObseracionesSecond.Focus()
    End Sub

    Private Sub cmbLiquidacion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbLiquidacion.KeyPress
        If e.KeyChar = Chr(13) Then cmbdeclaracion.Focus()
    End Sub

    Private Sub cmbdeclaracion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbdeclaracion.KeyPress
        If e.KeyChar = Chr(13) Then cmbValoracion.Focus()
    End Sub

    Private Sub cmbValoracion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbValoracion.KeyPress
        If e.KeyChar = Chr(13) Then TxtValorCif.Focus()
    End Sub

    Private Sub txtContenidoMain_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtContenidoMain.KeyPress
        If e.KeyChar = Chr(13) Then TxtObservacionesPpal.Focus()
    End Sub

    Private Sub TxtObservacionesPpal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtObservacionesPpal.KeyPress
        If e.KeyChar = Chr(13) Then txtFuncionarioReceptor.Focus()
    End Sub

    Private Sub txtFuncionarioReceptor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFuncionarioReceptor.KeyPress
        If e.KeyChar = Chr(13) Then DateRecepcion.Focus()
    End Sub

    Private Sub DateRecepcion_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateRecepcion.KeyPress
        If e.KeyChar = Chr(13) Then cmbPrioridad.Focus()
    End Sub

    Private Sub cmbPrioridad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPrioridad.KeyPress
        If e.KeyChar = Chr(13) Then cmbEstatus.Focus()
    End Sub

    Private Sub cmbEstatus_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbEstatus.KeyPress
        If e.KeyChar = Chr(13) Then cmbTipoEmbarque.Focus()
    End Sub

    Private Sub cmbTipoEmbarque_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTipoEmbarque.KeyPress
        If e.KeyChar = Chr(13) Then txtCargaSidnuea.Focus()
    End Sub

    ''' <summary>
    ''' A separate chain: cmbCanalSidnuea, txtAduanaSidnuea, CmbCalculo, CmbStatusProgreso,
    ''' CmbClientePropio.
    ''' </summary>
    Private Sub cmbCanalSidnuea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbCanalSidnuea.KeyPress
        If e.KeyChar = Chr(13) Then txtAduanaSidnuea.Focus()
    End Sub

    Private Sub txtAduanaSidnuea_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAduanaSidnuea.KeyPress
        If e.KeyChar = Chr(13) Then CmbCalculo.Focus()
    End Sub

    Private Sub CmbCalculo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbCalculo.KeyPress
        If e.KeyChar = Chr(13) Then CmbStatusProgreso.Focus()
    End Sub

    Private Sub CmbStatusProgreso_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbStatusProgreso.KeyPress
        If e.KeyChar = Chr(13) Then CmbClientePropio.Focus()
    End Sub

    ''' <summary>
    ''' The last field in the chain sends focus to the toolbar, ToolStrip3.
    ''' </summary>
    Private Sub CmbClientePropio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CmbClientePropio.KeyPress
        If e.KeyChar = Chr(13) Then ToolStrip3.Focus()
    End Sub

#End Region
End Class
