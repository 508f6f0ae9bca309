' Import-file form logic that turns combo captions into the byte and boolean codes stored in the
' expedienteimport table and back, fills the combos from those codes, and saves the current file
' as one SQL statement. Saving validates the form, forces the numeric boxes to numbers, and passes
' every field to CrearEditarRegistroExpediente. That method chooses INSERT or UPDATE from the
' NueboOno flag, which TlEdit sets and which save and cancel clear. On success the record and the
' history grid DbHisExp are reloaded. The date-range helpers set date1 and date2 for the history
' search and its printed listing.
Imports ZXing
Imports ZXing.Common
Imports ZXing.QrCode
Imports MySql.Data.MySqlClient


Partial Public Class ExpedientImportation
    Inherits Form

    ''' <summary>
    ''' Maps the declaration-type caption to its stored code, 1 to 7. Any other text, including an
    ''' empty combo or the "Indeterminado" caption, gives 0. For example "Equipaje" gives 4.
    ''' </summary>
    Private Function devDeclarationBYTE(nt As String) As Byte
        Select Case nt
            Case "Importación Definitiva" : Return 1
            Case "Admisión Temporal procedente otros reg." : Return 2
            Case "Reimportación o Reintroducción" : Return 3
            Case "Equipaje" : Return 4
            Case "Transito Aduanero" : Return 5
            Case "Exportación temporal" : Return 6
            Case "Exportación" : Return 7
            Case Else : Return 0
        End Select
    End Function
    ''' <summary>
    ''' Inverse of devDeclarationBYTE. Codes outside 1 to 7 give "Indeterminado", so a stored 0
    ''' shows that caption and saves back as 0.
    ''' </summary>
    Private Function devDeclarationSTR(nt As Byte) As String
        Select Case nt
            Case 1 : Return "Importación Definitiva"
            Case 2 : Return "Admisión Temporal procedente otros reg."
            Case 3 : Return "Reimportación o Reintroducción"
            Case 4 : Return "Equipaje"
            Case 5 : Return "Transito Aduanero"
            Case 6 : Return "Exportación temporal"
            Case 7 : Return "Exportación"
            Case Else : Return "Indeterminado"
        End Select
    End Function
    ''' <summary>
    ''' Valuation method caption to code: 1 or 2, anything else 0. It pairs with devValorationSTR
    ''' below, which must use the same numbers.
    ''' </summary>
    Private Function devValorationBYTE(nt As String) As Byte
        Select Case nt
            Case "Sidunea" : Return 1
            Case "Tradicional" : Return 2
            Case Else : Return 0
        End Select
    End Function
    Private Function devValorationSTR(nt As Byte) As String
        Select Case nt
            Case 1 : Return "Sidunea"
            Case 2 : Return "Tradicional"
            Case Else : Return "Indeterminado"
        End Select
    End Function

    ''' <summary>
    ''' Status captions map to codes 1 to 4. These codes are separate from devEmbarqueBYTE's, so
    ''' "Devuelto" is 3 here but 2 as a shipment type.
    ''' </summary>
    Private Function devStatusBYTE(nt As String) As Byte
        Select Case nt
            Case "Pre-Valorado" : Return 1
            Case "Valorado" : Return 2
            Case "Devuelto" : Return 3
            Case "Inventario pre-valorado" : Return 4
            Case Else : Return 0
        End Select
    End Function
    Private Function devStatusSTR(nt As Byte) As String
        Select Case nt
            Case 1 : Return "Pre-Valorado"
            Case 2 : Return "Valorado"
            Case 3 : Return "Devuelto"
            Case 4 : Return "Inventario pre-valorado"
            Case Else : Return "Indeterminado"
        End Select
    End Function

    ''' <summary>
    ''' Only the exact caption "Finalizado" gives True. "En Proceso" and empty text both give False.
    ''' </summary>
    Private Function devStatuProgresoBOL(nt As String) As Boolean
        Select Case nt
            Case "Finalizado" : Return True
            Case Else : Return False
        End Select
    End Function
    ''' <summary>
    ''' Gives "Finalizado" or "En Proceso", the only two captions CmbStatusProgreso is filled with.
    ''' </summary>
    Private Function devStatuProgresoSTR(nt As Boolean) As String
        Select Case nt
            Case True : Return "Finalizado"
            Case Else : Return "En Proceso"
        End Select
    End Function

    ''' <summary>
    ''' Shipment-type caption to code 1 to 3, or 0 for anything unlisted.
    ''' </summary>
    Private Function devEmbarqueBYTE(nt As String) As Byte
        Select Case nt
            Case "Normal" : Return 1
            Case "Devuelto" : Return 2
            Case "Retorno" : Return 3
            Case Else : Return 0
        End Select
    End Function
    Private Function devEmbarqueSTR(nt As Byte) As String
        Select Case nt
            Case 1 : Return "Normal"
            Case 2 : Return "Devuelto"
            Case 3 : Return "Retorno"
            Case Else : Return "Indeterminado"
        End Select
    End Function

    ''' <summary>
    ''' Priority captions map to codes 1 to 4 in the order Urgente, Alta, Normal, Minima. Unknown
    ''' text gives 0.
    ''' </summary>
    Private Function devPrioridadBYTE(nt As String) As Byte
        Select Case nt
            Case "Urgente" : Return 1
            Case "Alta" : Return 2
            Case "Normal" : Return 3
            Case "Minima" : Return 4
            Case Else : Return 0
        End Select
    End Function
    Private Function devPrioridadSTR(nt As Byte) As String
        Select Case nt
            Case 1 : Return "Urgente"
            Case 2 : Return "Alta"
            Case 3 : Return "Normal"
            Case 4 : Return "Minima"
            Case Else : Return "Indeterminado"
        End Select
    End Function

    ''' <summary>
    ''' The captions include their parenthetical text, so the combo text must be the whole caption
    ''' to get 1 to 3; "Verde" alone gives 0.
    ''' </summary>
    Private Function devCanaldBYTE(nt As String) As Byte
        Select Case nt
            Case "Verde (despacho automático)" : Return 1
            Case "Amarillo (revisión documental)" : Return 2
            Case "Rojo (revisión documental y física)" : Return 3
            Case Else : Return 0
        End Select
    End Function

    Private Function devCanalSTR(nt As Byte) As String
        Select Case nt
            Case 1 : Return "Verde (despacho automático)"
            Case 2 : Return "Amarillo (revisión documental)"
            Case 3 : Return "Rojo (revisión documental y física)"
            Case Else : Return "Indeterminado"
        End Select
    End Function

    ''' <summary>
    ''' True only for "Completo". Every other text counts as incomplete.
    ''' </summary>
    Private Function devCalculodBOOL(nt As String) As Boolean
        Select Case nt
            Case "Completo" : Return True
            Case Else : Return False
        End Select
    End Function
    Private Function devCalculoSTR(nt As Boolean) As String
        Select Case nt
            Case True : Return "Completo"
            Case Else : Return "Incompleto"
        End Select
    End Function
    ''' <summary>
    ''' True only for "Si". Empty or "No" gives False.
    ''' </summary>
    Private Function devClientePropioBOOL(nt As String) As Boolean
        Select Case nt
            Case "Si" : Return True
            Case Else : Return False
        End Select
    End Function
    Private Function devClientePropioSTR(nt As Boolean) As String
        Select Case nt
            Case True : Return "Si"
            Case Else : Return "No"
        End Select
    End Function

    ''' <summary>
    ''' Refills each combo from its STR function, walking codes from 0 up to the highest code. Item
    ''' index therefore equals stored code, and the 0 entry is "Indeterminado" (or the False caption
    ''' for the boolean lists).
    ''' </summary>
    Public Sub LlenarListadosTodos()

        Dim i As Integer

        cmbLiquidacion.Items.Clear()
        ' Codes 0 to 4 go through devLiquidationSTR. The range must match the codes that function
        ' knows.
        For i = 0 To 4
            cmbLiquidacion.Items.Add(devLiquidationSTR(i))
        Next

        cmbdeclaracion.Items.Clear()
        For i = 0 To 7
            cmbdeclaracion.Items.Add(devDeclarationSTR(i))
        Next

        cmbValoracion.Items.Clear()
        For i = 0 To 2
            cmbValoracion.Items.Add(devValorationSTR(i))
        Next


        cmbEstatus.Items.Clear()
        For i = 0 To 4
            cmbEstatus.Items.Add(devStatusSTR(i))
        Next

        CmbStatusProgreso.Items.Clear()
        ' The Integer i is converted to Boolean for the call: 0 becomes False and 1 becomes True.
        ' The list reads "En Proceso", then "Finalizado". CmbCalculo and CmbClientePropio follow
        ' the same pattern.
        For i = 0 To 1
            CmbStatusProgreso.Items.Add(devStatuProgresoSTR(i))
        Next

        cmbTipoEmbarque.Items.Clear()
        For i = 0 To 3
            cmbTipoEmbarque.Items.Add(devEmbarqueSTR(i))
        Next

        cmbTipoEmbarque.Items.Clear()
        For i = 0 To 3
            cmbTipoEmbarque.Items.Add(devEmbarqueSTR(i))
        Next


        cmbPrioridad.Items.Clear()
        For i = 0 To 4
            cmbPrioridad.Items.Add(devPrioridadSTR(i))
        Next

        cmbCanalSidnuea.Items.Clear()
        For i = 0 To 3
            cmbCanalSidnuea.Items.Add(devCanalSTR(i))
        Next

        CmbCalculo.Items.Clear()
        For i = 0 To 1
            CmbCalculo.Items.Add(devCalculoSTR(i))
        Next

        CmbClientePropio.Items.Clear()
        For i = 0 To 1
            CmbClientePropio.Items.Add(devClientePropioSTR(i))
        Next


    End Sub

    ''' <summary>
    ''' Save handler. It blocks on missing identifiers, normalises the numeric boxes, then writes
    ''' the whole form in one statement. Only after a successful write does it relock the form and
    ''' reload data.
    ''' </summary>
    Private Sub TlSalvar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlSalvar.Click
        ' NueboOno True means an edit of an existing file. The UPDATE is keyed on lblIdExpediente,
        ' so that label must hold the current number.
        If NueboOno = True Then
            If lblIdExpediente.Text = "" Then
                MsgBox("¡Falta el Numero de Expediente Existente!", MsgBoxStyle.Exclamation, "Datos incompletos")
                Exit Sub
            End If
        End If
        If TxtExpediente.Text = "" Then
            MsgBox("¡Falta el Numero de Expediente por definir!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        ' Val returns 0 for empty or non-numeric label text, so a client not yet chosen is caught
        ' here.
        If Val(lblIdCliente.Text) = 0 Then
            MsgBox("¡Falta Determinar el Cliente de la Importación!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If



        ' Each box that is not numeric is overwritten with 0. Without this, the implicit
        ' conversion of the text to the Double parameters below would throw. For example "abc" in
        ' TxtBultos is saved as 0.
        If IsNumeric(TxtBultos.Text) = False Then TxtBultos.Text = 0
        If IsNumeric(txtPesoBruto.Text) = False Then txtPesoBruto.Text = 0
        If IsNumeric(txtPesoNeto.Text) = False Then txtPesoNeto.Text = 0
        If IsNumeric(txtCargaSidnuea.Text) = False Then txtCargaSidnuea.Text = 0
        If IsNumeric(TxtValorCif.Text) = False Then TxtValorCif.Text = 0

        ' The Date and Double parameters receive control text and are converted implicitly. Combo
        ' captions go through the BYTE/BOOL mappers, and the two zeros fill lotros and lvalorfob.
        ' The arguments must follow the parameter order exactly.
        Dim Guardado As Boolean = CrearEditarRegistroExpediente(NueboOno, lblIdExpediente.Text, TxtExpediente.Text, txtblGuia.Text,
            txtReferencia.Text, DateEmbarque.Text, DateETA.Text, DateLLegada.Text, DateOperaciom.Text,
            txtMarcas.Text, TxtEnvases.Text, txtPesoBruto.Text, txtPesoNeto.Text, devLiquidationBYTE(cmbLiquidacion.Text),
            devDeclarationBYTE(cmbdeclaracion.Text), devValorationBYTE(cmbValoracion.Text),
            devStatusBYTE(cmbEstatus.Text), devEmbarqueBYTE(cmbTipoEmbarque.Text), txtCargaSidnuea.Text,
            Val(lblIdCliente.Text), TxtEmbarcador.Text, txtVehiculo.Text, txtOrigen.Text, txtProcedncia.Text,
            txtAdquisicio.Text, txtEmbarque.Text, txtAduanaRecibe.Text, txtEntrega.Text, txtContenidoMain.Text,
            TxtObservacionesPpal.Text, TxtObseracionesSecond.Text, txtFuncionarioReceptor.Text, DateRecepcion.Text,
            devPrioridadBYTE(cmbPrioridad.Text), devCanaldBYTE(cmbCanalSidnuea.Text), txtAduanaSidnuea.Text,
            devStatuProgresoBOL(CmbStatusProgreso.Text), devCalculodBOOL(CmbCalculo.Text), devClientePropioBOOL(CmbClientePropio.Text),
            TxtValorador.Text, TxtBultos.Text, 0, TxtValorCif.Text, 0)

        ' The form reset below runs only when the save succeeded.
        If Guardado = True Then
            MsgBox("¡Cambios Almacenados Satisfactoriamente!", MsgBoxStyle.Information, "Proceso Satisfactorio")
        Else
            MsgBox("¡Error al almacenar los cambios!", MsgBoxStyle.Exclamation, "Error al Almacenar cambios")
            Exit Sub
        End If
        ' The UPDATE can rename the file, so the key label takes the new number. Otherwise a later
        ' edit's WHERE clause would look for the old one.
        lblIdExpediente.Text = TxtExpediente.Text
        TlNewExp.Enabled = True
        TlEdit.Enabled = False
        TlSalvar.Enabled = False
        TlCancel.Enabled = False
        NueboOno = False
        ' The record is reloaded, the form is relocked, and the history list is refreshed with the
        ' current range and reference filter.
        RellenarExpediente(lblIdExpediente.Text)
        LockAndUnlock(True)
        CargarHisExpedientes(date1.Text, date2.Text, TxtRefSearch.Text)
    End Sub

    ''' <summary>
    ''' Nothing becomes an empty string. Other text goes through MySqlHelper.EscapeString, so quotes
    ''' and backslashes can sit inside the single-quoted literals built below.
    ''' </summary>
    Private Shared Function EscaparSql(ByVal valor As String) As String
        If valor Is Nothing Then Return ""
        Return MySqlHelper.EscapeString(valor)
    End Function

    ''' <summary>
    ''' Builds one SQL statement from all fields and returns the Boolean result of CrearVarios.
    ''' nEditar chooses UPDATE, matched on lexpedienteAnterior, over INSERT.
    ''' </summary>
    Private Function CrearEditarRegistroExpediente(ByVal nEditar As Boolean,
                                           ByVal lexpedienteAnterior As String, ByVal lexpediente As String, ByVal lguia As String, ByVal lref As String,
                                           ByVal lembarquedate As Date, ByVal letadate As Date, ByVal larribedate As Date, ByVal loperaciondate As Date,
                                           ByVal lmarcas As String, ByVal lenvases As String, ByVal lwbruto As Double, ByVal lwnegto As Double, ByVal lliquidation As Byte,
                                           ByVal ldeclaration As Byte, ByVal lvaloration As Byte, ByVal lstatus As Byte, ByVal lembarquetype As Byte,
                                           ByVal lsiduneacarga As Double, ByVal lidcustomer As Integer, ByVal lempresaembarca As String, ByVal lvehiculo As String,
                                           ByVal lcountryorigen As String, ByVal llugarorigen As String, ByVal llugaradquiere As String, ByVal llugarembarque As String,
                                           ByVal laduanaaribed As String, ByVal llugarentrega As String, ByVal lcontenidoembarue As String, ByVal lobservaciones As String,
                                           ByVal lobservacionesb As String, ByVal lfuncionario As String, ByVal ldaterecpton As Date, ByVal lprioridad As Byte,
                                           ByVal lcanal As Byte, ByVal laduanalocal As String, ByVal lvacioa As Boolean, ByVal lvaciob As Boolean, ByVal lcliente As Boolean,
                                           ByVal lvaluador As String, ByVal lbultos As Double, ByVal lotros As Byte, ByVal lvalorcif As Double, ByVal lvalorfob As Double) As Boolean

        ' Each column in this list has a value at the same position in VALUES, so a new field
        ' needs a column name, a value here, and a pair in the UPDATE. Text values are escaped and
        ' single-quoted. Dates use the yyyy-MM-dd HH:mm:ss pattern, so the literal does not depend
        ' on the PC's regional date format. Booleans are written as 1 or 0, and byte codes as bare
        ' numbers.
        Dim insertCons As String = "INSERT INTO expedienteimport (lexpediente,lguia,lref,lembarquedate,letadate,larribedate,loperaciondate," &
            "lmarcas,lenvases,lwbruto,lwnegto,lliquidation,ldeclaration,lvaloration,lstatus,lembarquetype," &
            "lsiduneacarga,lidcustomer,lempresaembarca,lvehiculo,lcountryorigen,llugarorigen,llugaradquiere," &
            "llugarembarque,laduanaaribed,llugarentrega,lcontenidoembarue,lobservaciones,lobservacionesb,lfuncionario,ldaterecpton,lprioridad,lcanal,laduanalocal," &
            "lvacioa,lvaciob,lcliente,lvaluador,lbultos,lotros,lvalorcif,lvalorfob) VALUES " &
            "('" & EscaparSql(lexpediente) & "','" & EscaparSql(lguia) & "','" & EscaparSql(lref) & "','" & Format(lembarquedate, "yyyy-MM-dd HH:mm:ss") & "','" & Format(letadate, "yyyy-MM-dd HH:mm:ss") &
            "','" & Format(larribedate, "yyyy-MM-dd HH:mm:ss") & "','" & Format(loperaciondate, "yyyy-MM-dd HH:mm:ss") & "','" & EscaparSql(lmarcas) & "','" & EscaparSql(lenvases) & "'," & ModMain.PrepararMontosDBLparaDB(lwbruto) &
            "," & ModMain.PrepararMontosDBLparaDB(lwnegto) & "," & lliquidation & "," & ldeclaration & "," & lvaloration & "," & lstatus & "," & lembarquetype &
            "," & ModMain.PrepararMontosDBLparaDB(lsiduneacarga) & "," & lidcustomer & ",'" & EscaparSql(lempresaembarca) & "','" & EscaparSql(lvehiculo) & "','" & EscaparSql(lcountryorigen) & "','" & EscaparSql(llugarorigen) & "','" & EscaparSql(llugaradquiere) &
            "','" & EscaparSql(llugarembarque) & "','" & EscaparSql(laduanaaribed) & "','" & EscaparSql(llugarentrega) & "','" & EscaparSql(lcontenidoembarue) & "','" & EscaparSql(lobservaciones) & "','" & EscaparSql(lobservacionesb) & "','" & EscaparSql(lfuncionario) & "','" & Format(ldaterecpton, "yyyy-MM-dd HH:mm:ss") & "'," & lprioridad & "," &
            lcanal & ",'" & EscaparSql(laduanalocal) & "'," & If(lvacioa = True, "1", "0") & "," & If(lvaciob = True, "1", "0") & "," & If(lcliente = True, "1", "0") & ",'" & EscaparSql(lvaluador.Replace("'", "")) & "'," &
            ModMain.PrepararMontosDBLparaDB(lbultos) & "," & lotros & "," & ModMain.PrepararMontosDBLparaDB(lvalorcif) & "," & ModMain.PrepararMontosDBLparaDB(lvalorfob) & ")"

        ' The UPDATE overwrites the INSERT text, so the INSERT string is always built but only
        ' sent for new files. The WHERE uses the previous number, letting lexpediente itself
        ' change.
        If nEditar = True Then
            insertCons = "UPDATE expedienteimport Set lexpediente='" & EscaparSql(lexpediente) & "',lguia='" & EscaparSql(lguia) & "',lref='" & EscaparSql(lref) & "',lembarquedate='" & Format(lembarquedate, "yyyy-MM-dd HH:mm:ss") & "',letadate='" & Format(letadate, "yyyy-MM-dd HH:mm:ss") &
                "',larribedate='" & Format(larribedate, "yyyy-MM-dd HH:mm:ss") & "',loperaciondate='" & Format(loperaciondate, "yyyy-MM-dd HH:mm:ss") & "',lmarcas='" & EscaparSql(lmarcas) &
                "',lenvases='" & EscaparSql(lenvases) & "',lwbruto=" & ModMain.PrepararMontosDBLparaDB(lwbruto) & ",lwnegto=" & ModMain.PrepararMontosDBLparaDB(lwnegto) & ",lliquidation=" & lliquidation & ",ldeclaration=" & ldeclaration & ",lvaloration=" & lvaloration &
                ",lstatus=" & lstatus & ",lembarquetype=" & lembarquetype & ",lsiduneacarga=" & ModMain.PrepararMontosDBLparaDB(lsiduneacarga) & ",lidcustomer=" & lidcustomer & ",lempresaembarca='" & EscaparSql(lempresaembarca) & "',lvehiculo='" & EscaparSql(lvehiculo) &
                "',lcountryorigen='" & EscaparSql(lcountryorigen) & "',llugarorigen='" & EscaparSql(llugarorigen) & "',llugaradquiere='" & EscaparSql(llugaradquiere) & "',llugarembarque='" & EscaparSql(llugarembarque) & "',laduanaaribed='" & EscaparSql(laduanaaribed) &
                "',llugarentrega='" & EscaparSql(llugarentrega) & "',lcontenidoembarue='" & EscaparSql(lcontenidoembarue) & "',lobservaciones='" & EscaparSql(lobservaciones) & "',lobservacionesb='" & EscaparSql(lobservacionesb) & "',lfuncionario='" &
                EscaparSql(lfuncionario) & "',ldaterecpton='" & Format(ldaterecpton, "yyyy-MM-dd HH:mm:ss") & "',lprioridad=" & lprioridad & ",lcanal=" & lcanal & ",laduanalocal='" & EscaparSql(laduanalocal) &
                "',lvacioa=" & If(lvacioa = True, "1", "0") & ",lvaciob=" & If(lvaciob = True, "1", "0") & ",lcliente=" & If(lcliente = True, "1", "0") & ",lvaluador='" & EscaparSql(lvaluador.Replace("'", "")) & "',lbultos=" & ModMain.PrepararMontosDBLparaDB(lbultos) & ",lotros=" & lotros &
                ",lvalorcif=" & ModMain.PrepararMontosDBLparaDB(lvalorcif) & ",lvalorfob=" & ModMain.PrepararMontosDBLparaDB(lvalorfob) & " WHERE lexpediente='" & EscaparSql(lexpedienteAnterior) & "'"
        End If

        ' The caller's success message and form reset depend on this Boolean.
        Return CrearVarios(insertCons, 0)

    End Function

    ''' <summary>
    ''' Does nothing without a loaded file. Otherwise it enables only save and cancel, marks the
    ''' form for UPDATE, and calls LockAndUnlock(False), the opposite of the LockAndUnlock(True)
    ''' used by cancel and save.
    ''' </summary>
    Private Sub TlEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlEdit.Click
        If lblIdExpediente.Text = "" Then Exit Sub
        TlNewExp.Enabled = False
        TlEdit.Enabled = False
        TlSalvar.Enabled = True
        TlCancel.Enabled = True
        NueboOno = True
        LockAndUnlock(False)
    End Sub

    ''' <summary>
    ''' Restores the button and flag state of the save path but does not reload the record. Edited
    ''' values stay on screen until something else reloads them.
    ''' </summary>
    Private Sub TlCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlCancel.Click
        TlNewExp.Enabled = True
        TlEdit.Enabled = False
        TlSalvar.Enabled = False
        TlCancel.Enabled = False
        NueboOno = False
        LockAndUnlock(True)
    End Sub

    ''' <summary>
    ''' Routes this toolbar button through SalirToolStripMenuItem, so both share one exit handler.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub


    ''' <summary>
    ''' Starts the history view on today's date taken from Main.LblFecaja. EstructurarDatosConst(1)
    ''' then replaces the "Hoy" caption and moves date1 to the first of the month.
    ''' </summary>
    Friend Sub InicioReporte()
        tlwhere.Text = "Hoy"
        date1.Text = Main.LblFecaja.Text
        date2.Text = Main.LblFecaja.Text
        TxtRefSearch.Text = ""
        EstructurarDatosConst(1)
    End Sub

    Private Sub mnuHoyHistDoc_Click(sender As Object, e As EventArgs) Handles mnuHoyHistDoc.Click
        EstructurarDatosConst(0)
    End Sub

    Private Sub mnuMesHistDoc_Click(sender As Object, e As EventArgs) Handles mnuMesHistDoc.Click
        EstructurarDatosConst(1)
    End Sub

    Private Sub RangoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RangoToolStripMenuItem.Click
        EstructurarDatosConst(2)
    End Sub

    Public Sub EstructurarDatosConst(ncaso As Byte)
        'CONDICIÓN = 0 ES HOY
        'CONDICIÓN = 1 ES MES
        'CONDICIÓN = 2 ES RANGO PERSONALIZADO
        date1.Enabled = False
        ' Both pickers are disabled first, so only the custom-range branch leaves them editable.
        ' The method sets dates and the caption but does not run the search itself.
        date2.Enabled = False
        If ncaso = 0 Then
            tlwhere.Text = "Hoy"
            date1.Value = Main.LblFecaja.Text
            date2.Value = Main.LblFecaja.Text
        ElseIf ncaso = 1 Then
            tlwhere.Text = "Mes Actual"
            ' Replaces the first two characters of the main date text with "01", so a text shaped
            ' dd/MM/yyyy becomes 01/MM/yyyy. This relies on the day being the first two
            ' characters.
            date1.Value = "01" & Mid(Main.LblFecaja.Text, 3)
            date2.Value = Main.LblFecaja.Text
        Else
            ' Any ncaso other than 0 or 1 lands here. The dates are left as they were, for the
            ' user to set.
            tlwhere.Text = "Rango"
            date1.Enabled = True
            date2.Enabled = True
            date1.Focus()
        End If
        Mostrar_CambiosFecha()
    End Sub

    ''' <summary>
    ''' Writes the selected range into lblBuscando. Any exception from reading the picker text is
    ''' swallowed, leaving the old caption.
    ''' </summary>
    Private Sub Mostrar_CambiosFecha()
        Try
            lblBuscando.Text = "Histórico de Pagos del " & date1.Text & " al " & date2.Text
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Enter in date1 moves to date2 when the range is editable. Otherwise it runs the search
    ''' straight away.
    ''' </summary>
    Private Sub Date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then
            If date2.Enabled = True Then
                date2.Focus()
            Else
                TlBuscar.PerformClick()
            End If
        End If
    End Sub

    Private Sub Date2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = Chr(13) Then
            If TlBuscar.Enabled = True Then TlBuscar.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Only reacts to changes the user makes while date2 has focus. Changes made in code, as by
    ''' EstructurarDatosConst, are skipped, since that method updates the caption itself.
    ''' </summary>
    Private Sub Date2_ValueChanged(sender As Object, e As EventArgs) Handles date2.ValueChanged
        If Not date2.Focused = True Then Exit Sub
        Mostrar_CambiosFecha()
    End Sub

    Private Sub Date1_ValueChanged(sender As Object, e As EventArgs) Handles date1.ValueChanged
        If Not date1.Focused = True Then Exit Sub
        Mostrar_CambiosFecha()
    End Sub

    ''' <summary>
    ''' Runs the same history load that a successful save runs after writing.
    ''' </summary>
    Private Sub TlBuscar_Click(sender As Object, e As EventArgs) Handles TlBuscar.Click
        CargarHisExpedientes(date1.Text, date2.Text, TxtRefSearch.Text)
    End Sub

    ''' <summary>
    ''' An empty grid prints nothing. Otherwise the import-file listing layout 0 is printed.
    ''' </summary>
    Private Sub TlPrint2_Click(sender As Object, e As EventArgs) Handles TlPrint2.Click
        If DbHisExp.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)
    End Sub

    ''' <summary>
    ''' Sets up the print layout arrays and hands DbHisExp to OpcionPrint.MadeReportPrinted. Only
    ''' layout 0 is defined, so any other i prints nothing.
    ''' </summary>
    Sub Imprimirtodos(i As Short, iNorma As Boolean)
        Dim colwidth() As Integer
        Dim colheader() As Integer
        Dim colalign() As Integer
        Dim coltipo() As Integer
        Dim rotetitle As Boolean = False
        Dim ArrSpan() As String
        Dim widthSpan() As Integer
        Dim printDoc As New OpcionPrint

        ' The arrays hold five entries each, lined up by column position. A column added to one
        ' array needs an entry in every array.
        If i = 0 Then
            'INICIO DE LISTADO DE EXPEDIENTE IMPORTACION
            colwidth = {0, 1, 2, 3, 4}
            'ARRELGO DE ANCHO DE COLUMNAS
            colalign = {60, 200, 200, 100, 100}
            'ARRELGO COLUMNA DEL HEADER DEL GRID
            colheader = {0, 60, 200, 200, 100}
            'ARREGLO DE TIPO DE ALINEACION
            coltipo = {0, 1, 1, 1, 0}
            'ARREGLO PARA EL HEADER SPAN
            'NOMBRE DE LOS HEADER SPAN
            ArrSpan = {"", "", "", "", ""}
            widthSpan = {60, 200, 200, 100, 100}
            ' Passes the last row index (RowCount - 1) and a subtitle built from the two picker
            ' dates, so the printout shows the range that was searched.
            printDoc.MadeReportPrinted(iNorma, DbHisExp, DbHisExp.RowCount - 1, "Lista de Expedientes de Importación", "Rango " & date1.Text & " - " & date2.Text, 6, 7, rotetitle, colwidth, colalign, colheader, coltipo, ArrSpan, widthSpan, 0, True)
        End If

    End Sub


End Class
