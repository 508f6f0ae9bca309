' Records an employee's pay receipt from the employee form and its payroll outputs. The pay button
' checks that a receipt is being prepared and that the pay period is consistent with the chosen
' frequency, then asks for confirmation. On confirmation it updates the employee row in MySQL.
' Only if that update succeeds does it write a per-receipt XML file through Save_ReciboPagoXml,
' add a payment-history entry, append a tab-separated line to the payroll for the period, print
' the receipt and reset the form. If the update fails, any receipt number drawn for this payment
' is given back and the form keeps its preparing state.
Imports MySql.Data.MySqlClient
Imports System.Xml
Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when an employee is loaded, tlsalvar is disabled and the state label reads exactly
    ''' "Preparando Recibo"; in any other case it returns without a message.
    ''' </summary>
    Private Sub Btnpagar1_Click(sender As Object, e As EventArgs) Handles Btnpagar1.Click
        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text <> "Preparando Recibo" Then Exit Sub
        ' SumarReciboE runs before any date check, so it runs even when the payment is then
        ' refused.
        SumarReciboE()
        Dim crereciboempleadogen As Boolean
        Dim desde, hasta, descrip As Date
        ' Both dates come from the pickers' displayed text through CDate, so the comparisons below
        ' depend on what the current culture parses from that text.
        desde = CDate(deldate.Text)
        hasta = CDate(aldate.Text)
        ' A period must cover at least one day: equal dates and a start after the end are both
        ' rejected, and focus goes back to the start date.
        If desde = hasta Then
            MsgBox("No Puede realizar un Pago donde la fecha (Desde) sea igual a (Hasta)", MsgBoxStyle.Exclamation, "Fechas Iguales")
            deldate.Focus()
            Exit Sub
        ElseIf desde > hasta Then
            MsgBox("No Puede realizar un Pago donde la fecha (Desde) sea Mayor a (Hasta)", MsgBoxStyle.Exclamation, "Fechas incorrectas")
            deldate.Focus()
            Exit Sub
        End If
        'confirmando fecha de corte de nomina
        If cmbperiodo.Text = "Mensual" Then
            ' The limit is the start plus 32 days, and the end must be strictly earlier, so at
            ' most 31 days are allowed: a start on the 1st gives a limit of the 2nd of the next
            ' month, and an end on the 1st of that month passes. Frequencies other than these
            ' three names get no length check.
            descrip = DateAdd(DateInterval.Day, 32, desde)
            If hasta >= descrip Then
                MsgBox("No Puede realizar un Pago donde la fecha (Hasta) sea Mayor a 31 sobre la fecha (desde)",
                       MsgBoxStyle.Exclamation, "Fechas incorrectas")
                deldate.Focus()
                Exit Sub
            End If
        ElseIf cmbperiodo.Text = "Quincenal" Then
            ' The fortnightly limit works the same way: start plus 17, so an end 16 days after the
            ' start passes and 17 days is rejected.
            descrip = DateAdd(DateInterval.Day, 17, desde)
            If hasta >= descrip Then
                MsgBox("No Puede realizar un Pago donde la fecha (Hasta) sea Mayor a 16 sobre la fecha (desde)",
                       MsgBoxStyle.Exclamation, "Fechas incorrectas")
                deldate.Focus()
                Exit Sub
            End If
        ElseIf cmbperiodo.Text = "Semanal" Then
            ' The weekly limit is start plus 8, which allows up to 7 days after the start.
            descrip = DateAdd(DateInterval.Day, 8, desde)
            If hasta >= descrip Then
                MsgBox("No Puede realizar un Pago donde la fecha (Hasta) sea Mayor a 7 sobre la fecha (desde)", MsgBoxStyle.Exclamation, "Fechas incorrectas")
                deldate.Focus()
                Exit Sub
            End If
        End If
        ' The name is cut to 30 characters for the prompt, and MsgBox's result is kept in a Short;
        ' only a No answer cancels.
        Dim resp As Short = MsgBox("¿Desea Procesar el pago " & cmbperiodo.Text & " a " & Microsoft.VisualBasic.Left(txtnombre.Text, 30) &
                                   ", Por " & Mone.ToString & lblapagar.Text & vbCrLf &
                                   "Periodo Desde (" & deldate.Text & ") hasta (" & aldate.Text & ")?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Procesar Pago")
        If resp = MsgBoxResult.No Then Exit Sub
        ' These three fields are filled before the UPDATE because the SQL reads them: emperi1
        ' takes the "Del … Al …" text, emince the period number and emfechaotra the end date.
        txtperiodoAntes.Text = "Del " & deldate.Text & " Al " & aldate.Text
        ' Val reads only leading digits, so a period label with no leading number stores 0.
        TXTPERIODITO.Text = Val(lblperiodo.Text)
        txtFechaPeriA.Text = aldate.Text
        Dim noprint As Boolean = False
        ' A missing or non-numeric Tag is set to 0 so the CDbl in the UPDATE gets a number.
        If IsNumeric(txtacumulamonth.Tag) = False Then txtacumulamonth.Tag = 0
        'pasando datos a la nomina de la empresa segun la fecha del calendario actual
        Dim NroRecibo As Integer = 0
        ' An existing positive number on the label is reused. Otherwise a new one comes from
        ' AumentarNumbers("g"c), and noprint records that it was drawn here so the failure branch
        ' can return it.
        If IsNumeric(lblnroRecibo.Text) Then NroRecibo = Val(lblnroRecibo.Text)
        If NroRecibo <= 0 Then
            NroRecibo = AumentarNumbers("g"c)
            noprint = True
            lblnroRecibo.Text = NroRecibo.ToString
        End If
        ' Decimal commas are turned into dots so the SQL literals parse when the culture writes
        ' 1234,5; that value is sent as 1234.5. Missed days add to emotros, missed hours add to
        ' emcostodiario, and the debt discount is subtracted from emdeudaactual, so each
        ' successful payment changes these running columns.
        crereciboempleadogen = CrearVarios("UPDATE employes SET" _
                                            & " emfechacobro='" & FechaFormatedYMD(Main.LblFecaja.Text) & "'," _
                                            & "emafavor=" & Replace(CDbl(lblapagar.Text), ",", ".") & "," _
                                            & "emince =" & Val(TXTPERIODITO.Text) & "," _
                                            & "emperi1='" & txtperiodoAntes.Text & "'," _
                                            & "emfechaotra='" & FechaFormatedYMD(txtFechaPeriA.Text) & "'," _
                                            & "emotros=emotros + " & Val(ndiasfaltados.Value) & "," _
                                            & "emcostodiario = emcostodiario + " & Val(nhorasfaltadas.Value) & "," _
                                            & "emdeudaactual = emdeudaactual - " & Replace(CDbl(txtdescuentadeuda.Text), ",", ".") & "," _
                                            & "emrec1 =" & Replace(CDbl(txtacumulamonth.Tag), ",", ".") & " where emrif ='" & MySqlHelper.EscapeString(txtrif.Text) & "';",
                                            0)
        ' Every later step (XML, history, payroll, print, reset) depends on this update
        ' succeeding.
        If crereciboempleadogen = True Then
            ' The dates go in as CStr of the pickers' Value, which includes a time part, unlike
            ' the Text used elsewhere. The boolean returned is not checked: a failed write shows
            ' its own message, and the rest of the payment continues.
            Save_ReciboPagoXml(NroRecibo, txtrif.Text, Main.LblFecaja.Text, Val(lblperiodo.Text), CStr(deldate.Value),
                                        CStr(aldate.Value), CDbl(lblsueldobas.Text), CInt(nhorasextrasf.Value),
                                        CDbl(lbltothorasestrasf.Text), CInt(nhorasextrasad.Value), CDbl(lbltothorasadic.Text),
                                        CInt(nhorasextrasadnoche.Value), CDbl(lbltothorasadicnoche.Text),
                                        CInt(ndiasadic.Value), CDbl(lbltotdiasadic.Text), CInt(ndiasferi.Value),
                                        CDbl(lbltotdiasfer.Text), CInt(ndiasbonoA.Value), CDbl(lbltotdiasbonoa.Text),
                                        CInt(ndiasbonoB.Value), CDbl(lbltotdiasbonoB.Text), CInt(nhorasbonoA.Value),
                                        CDbl(lbltothorasbonoa.Text), CDbl(txtcomisionesAll.Text), CDbl(txtbonificacionA.Text), CDbl(txtbonificacionB.Text),
                                        CDbl(txtdescuentadeuda.Text), CInt(ndiasfaltados.Value), CDbl(lbltotdiasfalta.Text),
                                        CInt(nhorasfaltadas.Value), CDbl(lbltothorasfalta.Text), CDbl(lblnv1.Text), CDbl(lbltotvalor1.Text),
                                        CDbl(lblnv2.Text), CDbl(lbltotvalor2.Text), CDbl(lblnv3.Text), CDbl(lbltotvalor3.Text),
                                        CDbl(lblnv4.Text), CDbl(lbltotvalor4.Text), CDbl(lblnv5.Text), CDbl(lbltotvalor5.Text),
                                        CDbl(lblnv6.Text), CDbl(lbltotvalor6.Text), CDbl(lblnv7.Text), CDbl(lbltotvalor7.Text),
                                        CDbl(lblnv8.Text), CDbl(lbltotvalor8.Text), CDbl(lblnv9.Text), CDbl(lbltotvalor9.Text))
            ' The history entry takes the receipt number, the payment date, the "Del … Al …" text
            ' and the three totals: charges, deductions and net pay.
            HistoricoDePagosEmpleadoss(txtrif.Text, NroRecibo, Main.LblFecaja.Text, txtperiodoAntes.Text, CDbl(lbltotalcargosr.Text), CDbl(lbltotaldeducr.Text), CDbl(lblapagar.Text))

            ' Builds one payroll row with tab-separated columns ending in "*". Overtime counts and
            ' amounts are merged: 2 hours of one kind plus 3 of the other show as 5, with the two
            ' amounts added. Bonus A and absences appear as "D (days) H(hours)" with their day and
            ' hour amounts summed. Then come the nine deduction totals, total deductions and net
            ' pay.
            Dim guardar_en_nom As String = Main.LblFecaja.Text & vbTab & deldate.Text & "-" & aldate.Text & vbTab & txtnombre.Text & vbTab & txtrif.Text & vbTab &
                    txtsueldo.Text & vbTab & cmbperiodo.Text & vbTab & txtquincena.Text & vbTab &
                    CStr(nhorasextrasf.Value + nhorasextrasad.Value) & vbTab & CStr(CDbl(lbltothorasestrasf.Text) +
                                                                                    CDbl(lbltothorasadic.Text)) & vbTab & CStr(nhorasextrasadnoche.Value) & vbTab & lbltothorasadicnoche.Text & vbTab & CStr(ndiasferi.Value) & vbTab & lbltotdiasfer.Text &
                                                vbTab & "D (" & CStr(ndiasbonoA.Value) & ") H(" & CStr(nhorasbonoA.Value) & ")" & vbTab & CStr(CDbl(lbltotdiasbonoa.Text) +
                                                                                                        CDbl(lbltothorasbonoa.Text)) & vbTab & txtcomisionesAll.Text & vbTab & txtbonificacionA.Text & vbTab & txtbonificacionB.Text & vbTab &
                                                lbltotalcargosr.Text & vbTab & txtdescuentadeuda.Text & vbTab & "D (" & CStr(ndiasfaltados.Value) & ") H(" & CStr(nhorasfaltadas.Value) & ")" & vbTab & CStr(CDbl(lbltotdiasfalta.Text) +
                                                                                                       CDbl(lbltothorasfalta.Text)) & vbTab &
                                                lbltotvalor1.Text & vbTab & lbltotvalor2.Text & vbTab & lbltotvalor3.Text & vbTab &
                                                lbltotvalor4.Text & vbTab & lbltotvalor5.Text & vbTab & lbltotvalor6.Text & vbTab &
                                                lbltotvalor7.Text & vbTab & lbltotvalor8.Text & vbTab & lbltotvalor9.Text & vbTab &
                                                lbltotaldeducr.Text & vbTab & lblapagar.Text & vbTab & "*"

            ' The payroll is keyed by the start and end date texts joined with no separator. Only
            ' if the row is stored is that payroll reopened and date1/date2 moved to the same
            ' period.
            If Reportar_Nomina(deldate.Text & aldate.Text, guardar_en_nom) = True Then
                Abrir_Nomina(deldate.Text & aldate.Text)
                date1.Value = CDate(deldate.Text)
                date2.Value = CDate(aldate.Text)
            End If
            MsgBox("Recibo de Pago Creado Satisfactoriamente", MsgBoxStyle.Information, "Empleados")
            ' Preparing and printing happen while the form still holds this payment's values,
            ' before FindEmploy reloads the employee and ClearReciboE empties the receipt.
            PreprarDatosRecibo()
            Print_Recibo(True)
            'buscando nuevos valores actualizados a la vista 
            FindEmploy(txtrif.Text)
            'limpiando cuadro de recibo 
            ClearReciboE()
        Else
            ' Only a number drawn in this call is handed back. A number that was already on the
            ' label stays.
            If noprint = True Then
                DisminuirNumbers("g"c)
                lblnroRecibo.Text = ""
            End If
            MsgBox("¡Imposible Guardar Datos!", MsgBoxStyle.Exclamation, "¡Existe algún valor incorrecto!")
            ' Returning here leaves the panels locked and the state at "Preparando Recibo", so the
            ' user can correct values and press pay again.
            Exit Sub
        End If

        ' After success the receipt panels unlock, pay and cancel are disabled, and the state
        ' changes to "Empleado Encontrado". That state alone makes the first checks reject a
        ' second press until a new receipt is prepared.
        BloquearPanelesdeRecibo(False)
        Btnpagar1.Enabled = False
        btnnocancel.Enabled = False
        lblestado.Text = "Empleado Encontrado"

        ' Reloads the employee list with an empty filter so it shows the updated values.
        Listar_Empleados("")
    End Sub
    'esta funcion es para realizar el asiento de recibo nomina en el 'Recip<rif><nro>.xml'
    Private Function Save_ReciboPagoXml(ByVal nrorecibo As Integer,
                                        ByVal nrifempoy As String, ByVal lafecha As String, ByVal losperiodos As Integer,
                                        ByVal lfechadesde As String, ByVal lfechahasta As String, ByVal csueldobas As Double,
                                        ByVal cnhorasext As Integer, ByVal cthorasext As Double, ByVal cnhorasad As Integer,
                                        ByVal cthorasad As Double, ByVal cnhorasadnoche As Integer, ByVal cthorasadnoche As Double,
                                        ByVal cndiasad As Integer, ByVal ctdiasad As Double, ByVal cndiasfer As Integer,
                                        ByVal ctdiasfer As Double, ByVal cndiasbonoA As Integer, ByVal ctdiasbonoA As Double,
                                        ByVal cndiasbonoB As Integer, ByVal ctdiasbonoB As Double, ByVal cnhorasbonoA As Integer,
                                        ByVal cthorasbonoA As Double, ByVal ctotcomision As Double, ByVal ctotbonificacionA As Double,
                                        ByVal ctotbonificacionb As Double, ByVal dtotdescdeuda As Double, ByVal dndiasfalta As Integer,
                                        ByVal dtotdiasfalta As Double, ByVal dnhorasfalta As Integer, ByVal dtothorasfalta As Double,
                                        ByVal dnvalor1 As Double, ByVal dtotonvalor1 As Double, ByVal dnvalor2 As Double,
                                        ByVal dtotonvalor2 As Double, ByVal dnvalor3 As Double, ByVal dtotonvalor3 As Double,
                                        ByVal dnvalor4 As Double, ByVal dtotonvalor4 As Double, ByVal dnvalor5 As Double,
                                        ByVal dtotonvalor5 As Double, ByVal dnvalor6 As Double, ByVal dtotonvalor6 As Double,
                                        ByVal dnvalor7 As Double, ByVal dtotonvalor7 As Double, ByVal dnvalor8 As Double,
                                        ByVal dtotonvalor8 As Double, ByVal dnvalor9 As Double, ByVal dtotonvalor9 As Double) As Boolean

        ' Dashes and surrounding spaces are removed because the RIF becomes part of the file name.
        ' A RIF "J-12-3" with receipt 7 gives RecipJ123.xml plus the receipt digits, that is
        ' RecipJ1237.xml.
        nrifempoy = Trim(Replace(nrifempoy, "-", ""))
        ' The accounts folder under the company folder is created on first use so the writer can
        ' create the file.
        If My.Computer.FileSystem.DirectoryExists(RutaMain.ToString & EmpFolder & "Cuentas\Employs\") = False Then
            My.Computer.FileSystem.CreateDirectory(RutaMain.ToString & EmpFolder & "Cuentas\Employs\")
        End If
        Dim recifile As String = RutaMain.ToString & EmpFolder & "Cuentas\Employs\Recip" & nrifempoy & nrorecibo & ".xml"
        ' The writer uses the system default code page, and an existing file with the same name is
        ' replaced.
        Dim objWriter As New System.Xml.XmlTextWriter(recifile, System.Text.Encoding.Default)
        Try
            objWriter.WriteStartDocument()
            'escribir la siguiente linea tal cual como esta 
            objWriter.Formatting = System.Xml.Formatting.Indented
            ' Writes two header comments. The first is stamped with today's date, and the second
            ' holds the company name, RIF, address and phone taken from shared values.
            objWriter.WriteComment("Sistemas DordaBex - Selvitix  Versión 1.1.35 Soluciones Profesionales en Software Administrativo Comercial y Especializado.  Visitenos en www.dordabex.com " & Today.Date)
            objWriter.WriteComment("Licencia Registrada a:(" & NombreEmpresa.ToString & "-" & RifEmpresa.ToString & ", " & DirEmpresa.ToString &
                               " " & TelEmpresa.ToString & ")")
            ' The root carries the employee id, payment date and period as attributes. The period
            ' is also repeated as a child element.
            objWriter.WriteStartElement("ReciboEmpleado")
            objWriter.WriteAttributeString("IdEmploy", Replace(nrifempoy, "-", ""))
            objWriter.WriteAttributeString("Fecha", lafecha)
            objWriter.WriteAttributeString("Periodo", losperiodos)

            objWriter.WriteElementString("Periodo", losperiodos)
            objWriter.WriteElementString("FDesde", lfechadesde)
            objWriter.WriteElementString("Fhasta", lfechahasta)
            ' Numeric arguments are converted to text implicitly, so decimal separators follow the
            ' current culture, unlike the dot format used in the SQL.
            objWriter.WriteElementString("SueldoBase", csueldobas)
            ' Each concept is written as a pair: the n… element holds the quantity (hours or days)
            ' and the t… element holds its amount.
            objWriter.WriteElementString("nHorasExtras", cnhorasext)
            objWriter.WriteElementString("tHorasExtras", cthorasext)
            objWriter.WriteElementString("nHorasExtrasAd", cnhorasad)
            objWriter.WriteElementString("tHorasExtrasAd", cthorasad)
            objWriter.WriteElementString("nHorasExtrasAdnoche", cnhorasadnoche)
            objWriter.WriteElementString("tHorasExtrasAdnoche", cthorasadnoche)
            objWriter.WriteElementString("nDiasAd", cndiasad)
            objWriter.WriteElementString("tDiasAd", ctdiasad)
            objWriter.WriteElementString("nDiasFer", cndiasfer)
            objWriter.WriteElementString("tDiasFer", ctdiasfer)
            objWriter.WriteElementString("nDiasBonoA", cndiasbonoA)
            objWriter.WriteElementString("tDiasBonoA", ctdiasbonoA)
            objWriter.WriteElementString("nDiasBonoB", cndiasbonoB)
            objWriter.WriteElementString("tDiasBonoB", ctdiasbonoB)
            objWriter.WriteElementString("nHorasBonoA", cnhorasbonoA)
            objWriter.WriteElementString("tHorasBonoA", cthorasbonoA)
            objWriter.WriteElementString("tComisiones", ctotcomision)
            objWriter.WriteElementString("tBonificaA", ctotbonificacionA)
            objWriter.WriteElementString("tBonificaB", ctotbonificacionb)
            objWriter.WriteElementString("tDescDeuda", dtotdescdeuda)
            objWriter.WriteElementString("nDiasFalta", dndiasfalta)
            objWriter.WriteElementString("tDiasFalta", dtotdiasfalta)
            objWriter.WriteElementString("nHorasFalta", dnhorasfalta)
            objWriter.WriteElementString("tHorasFalta", dtothorasfalta)
            ' The nine nDescValor/tDescValor pairs mirror the form's lblnv and lbltotvalor labels
            ' 1 through 9 in the same order.
            objWriter.WriteElementString("nDescValor1", dnvalor1)
            objWriter.WriteElementString("tDescValor1", dtotonvalor1)
            objWriter.WriteElementString("nDescValor2", dnvalor2)
            objWriter.WriteElementString("tDescValor2", dtotonvalor2)
            objWriter.WriteElementString("nDescValor3", dnvalor3)
            objWriter.WriteElementString("tDescValor3", dtotonvalor3)
            objWriter.WriteElementString("nDescValor4", dnvalor4)
            objWriter.WriteElementString("tDescValor4", dtotonvalor4)
            objWriter.WriteElementString("nDescValor5", dnvalor5)
            objWriter.WriteElementString("tDescValor5", dtotonvalor5)
            objWriter.WriteElementString("nDescValor6", dnvalor6)
            objWriter.WriteElementString("tDescValor6", dtotonvalor6)
            objWriter.WriteElementString("nDescValor7", dnvalor7)
            objWriter.WriteElementString("tDescValor7", dtotonvalor7)
            objWriter.WriteElementString("nDescValor8", dnvalor8)
            objWriter.WriteElementString("tDescValor8", dtotonvalor8)
            objWriter.WriteElementString("nDescValor9", dnvalor9)
            objWriter.WriteElementString("tDescValor9", dtotonvalor9)

            objWriter.WriteEndElement()
            objWriter.WriteEndDocument()
            ' Flushing and closing before returning True makes sure the file is complete on disk
            ' before the caller goes on.
            objWriter.Flush()
            objWriter.Close()
            Return True
        Catch ex As Exception
            ' On any write error the writer is closed, the message is shown and False is returned;
            ' the caller still continues with the payment.
            objWriter.Close()
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

End Class
