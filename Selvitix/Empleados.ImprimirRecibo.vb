' Runs the Empleados form's receipt, payroll-list and loan actions. It prints or previews a
' receipt, reopens a saved receipt XML chosen in the dbhis grid, and sums the dbnomina payroll
' grid into footer labels. It also exports or prints that list and filters keys on several inputs.
' The grid handlers store the selected row in slrow1 and Slrow2, which the actions then read. Most
' actions first exit while tlsalvar is enabled or lblestado reads "Preparando Recibo". Input
' changes to commissions, bonuses, extra days and the end date rerun SumarReciboE.
Partial Public Class Empleados
    Inherits Form

    ''' <summary>
    ''' iNorma True shows a printer dialog and prints only on OK, while False opens a print preview
    ''' instead. Either way EmpleadoYo draws the pages through the PrintPage event, and any
    ''' exception is shown in a message box instead of being raised.
    ''' </summary>
    Private Sub Print_Recibo(iNorma As Boolean)
        Dim lPage = New Drawing.Printing.PageSettings
        Dim PrtDoc = New Drawing.Printing.PrintDocument
        PrtDoc.DefaultPageSettings = lPage

        Try
            ' page1 is reset to 1 before each print or preview starts, so every new job begins
            ' from the same value.
            page1 = 1
            ' The handler is attached to a PrintDocument created for this call only, so repeated
            ' calls never stack handlers on one document.
            AddHandler PrtDoc.PrintPage, AddressOf EmpleadoYo
            If iNorma Then
                Using lPrinter As New PrintDialog
                lPrinter.UseEXDialog = True
                lPrinter.Document = PrtDoc
                Dim lResult As DialogResult = lPrinter.ShowDialog
                If lResult = DialogResult.OK Then
                    ' The plain StandardPrintController is set explicitly, and only on the print
                    ' path; the preview keeps its own controller.
                    PrtDoc.PrintController = New Drawing.Printing.StandardPrintController
                    PrtDoc.Print()
                End If
                End Using
            Else
                Using lVistaP As New PrintPreviewDialog
                lVistaP.Document = PrtDoc
                lVistaP.ShowDialog()
                End Using
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Runs whether the user printed, previewed, cancelled or an error occurred, so the
            ' document never outlives this call.
            PrtDoc.Dispose()
        End Try
    End Sub

    Private Sub deldate_KeyPress(sender As Object, e As KeyPressEventArgs) Handles deldate.KeyPress
        ' Enter in the start date moves focus to the end date.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then aldate.Focus()
    End Sub

    Private Sub dbhis_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhis.KeyUp
        ' The Rows.Count guard is needed because CurrentRow is Nothing on an empty grid, and
        ' reading Index would then throw.
        If dbhis.Rows.Count = 0 Then Exit Sub
        ' slrow1 is the row laccion2 later reads, so it must be kept current on every keyboard and
        ' mouse move.
        slrow1 = dbhis.CurrentRow.Index
    End Sub

    Private Sub dbhis_Click(sender As Object, e As EventArgs) Handles dbhis.Click
        If dbhis.Rows.Count = 0 Then Exit Sub
        slrow1 = dbhis.CurrentRow.Index
    End Sub

    Private Sub dbhis_DoubleClick(sender As Object, e As EventArgs) Handles dbhis.DoubleClick
        If dbhis.Rows.Count = 0 Then Exit Sub
        ' A double click relies on the slrow1 value stored by the Click that comes before it.
        laccion2()
    End Sub

    Private Sub dbhis_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dbhis.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            If dbhis.Rows.Count = 0 Then Exit Sub
            ' Enter opens the row held in slrow1, which KeyUp and Click store.
            laccion2()
        End If
    End Sub
    ''' <summary>
    ''' Reopens a saved receipt for the dbhis row at slrow1, using column 5 as the receipt number
    ''' and columns 2 to 4 as its totals.
    ''' </summary>
    Private Sub laccion2()
        If tlsalvar.Enabled Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If dbhis.RowCount = 0 Then Exit Sub
        ' For example, RIF "V-1234-5" with "17" in column 5 gives RutaMain + EmpFolder +
        ' "Cuentas\Employs\RecipV1234517.xml". Val drops leading zeros, so "0017" also yields 17.
        Dim lFile As String = RutaMain.ToString + EmpFolder + "Cuentas\Employs\Recip" + Replace(txtrif.Text, "-", "") + CStr(Val(dbhis.Item(5, slrow1).Value)) + ".xml"
        ' A missing file shows a warning, while a file that exists but fails to open leaves the
        ' form unchanged with no message.
        If My.Computer.FileSystem.FileExists(lFile) Then
            If Abrir_ReciboPagoXml(Val(dbhis.Item(5, slrow1).Value), txtrif.Text) Then
                lblnroRecibo.Text = Val(dbhis.Item(5, slrow1).Value)
                lbltotalcargosr.Text = dbhis.Item(2, slrow1).Value
                lbltotaldeducr.Text = dbhis.Item(3, slrow1).Value
                lblapagar.Text = dbhis.Item(4, slrow1).Value

                ' Switches to the receipt tab and locks the pay, date and cancel controls, so a
                ' reopened receipt can be reprinted but not paid again.
                TabC3.SelectTab(1)
                btnimprimirrecibo.Enabled = True
                BloquearPanelesdeRecibo(False)
                Btnpagar1.Enabled = False
                btnnocancel.Enabled = False
                deldate.Enabled = False
                aldate.Enabled = False
                btnimprimirrecibo.Enabled = True
            End If
        Else
            MsgBox("¡No se encuentra el recibo especificado!", MsgBoxStyle.Exclamation, "Error al recuperar un recibo de pago")
        End If
    End Sub

    Private Sub Txtne6_TextChanged(sender As Object, e As EventArgs) Handles txtcomisionesAll.TextChanged
        ' Any change to the commissions text recalculates the receipt.
        SumarReciboE()
    End Sub

    ''' <summary>
    ''' Runs only when TXTPERIODITO reads 0 (empty or non-numeric text also counts as 0). In that
    ''' case it sets lblperiodo from cmbperiodo and recalculates.
    ''' </summary>
    Private Sub aldate_ValueChanged(sender As Object, e As EventArgs) Handles aldate.ValueChanged
        If Val(TXTPERIODITO.Text) <> 0 Then Exit Sub
        If cmbperiodo.Text = "Mensual" Then
            lblperiodo.Text = "1"
        ElseIf cmbperiodo.Text = "Quincenal" Then
            ' The fortnight comes from Main.LblFecaja, not from aldate. Days 1 to 14 give "1" and
            ' day 15 onward gives "2", so the 14th gives "1" and the 15th gives "2".
            Dim lDate As Date = EformatTime(Main.LblFecaja.Text)
            If lDate.Day >= 1 And lDate.Day < 15 Then
                lblperiodo.Text = "1"
            Else
                lblperiodo.Text = "2"
            End If
        ElseIf cmbperiodo.Text = "Semanal" Then
            lblperiodo.Text = "1"
        End If
        ' Any other cmbperiodo text leaves lblperiodo unchanged but still recalculates.
        SumarReciboE()
    End Sub

    Private Sub cmdDeuda_Click(sender As Object, e As EventArgs) Handles tlDeuda.Click
        ' Before offering a loan it needs a RIF, no pending save, no receipt being prepared, an
        ' unlocked profile and a passing Legaliza().
        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If tlmodifperfil.Enabled = False Then
            MsgBox("No puede ejecutar ningún cambio mientras se configura el perfil del módulo", MsgBoxStyle.Exclamation, "Perfil en configuración")
            Exit Sub
        End If
        If Legaliza() = False Then Exit Sub
        Dim l1 As Short = MsgBox("¿Desea implementar Prestamo a Empleado?", MsgBoxStyle.Question + vbYesNo, "Prestamos a empleado")
        ' MsgBox returns a MsgBoxResult, whose No has the same numeric value as DialogResult.No,
        ' so this comparison works through the Short.
        If l1 = DialogResult.No Then Exit Sub
        If Not IsNumeric(txtsueldo.Text) Or Not IsNumeric(txtdeuda.Text) Then
            MsgBox("¡Sueldo o deuda no válidos!", MsgBoxStyle.Exclamation, "Prestamos a empleado")
            Exit Sub
        End If
        ' CDbl only reads the salary and debt boxes once both hold numbers. The employee number is
        ' CInt(Val(RIF)), which reads only the leading digits, so "12-345" gives 12.
        PrepararDocsEgresosNew(0, 4, 1, CDbl(txtsueldo.Text), "Prestamos a Empleado", "", "", Main.LblFecaja.Text, 0, CDbl(txtdeuda.Text), 0, 0, 0, False, CInt(Val(txtrif.Text)), txtrif.Text, DevMonedaID(Mone.ToString), OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(Monex1.ToString), False)
    End Sub

    Private Sub Btnexportar_Click(sender As Object, e As EventArgs) Handles Btnexportar.Click
        If tlsalvar.Enabled Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If dbnomina.Rows.Count = 0 Then Exit Sub
        ' Each export writes the dbnomina grid plus one totals line through ExportarReporteS,
        ' using tab as the separator whichever file type is chosen.
        Dim saved = New SaveFileDialog
        saved.Title = "Exportar Nomina"
        saved.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' Any error raised while exporting is caught and reported to the user.
        Try
            If saved.ShowDialog = DialogResult.OK Then
                ' Totals line: fields 0 to 4 are empty, field 5 holds "Totales" plus the currency,
                ' and field 6 holds lblp1, the grid column 6 sum. A doubled tab skips a grid
                ' column that has no total (7, 9, 11, 13, 20). This is why lblp9, the column 10
                ' sum, sits between lblp2 and lblp3.
                Dim l2 As String = vbTab + vbTab + vbTab + vbTab + vbTab + "Totales " + Mone.ToString + vbTab + Me.lblp1.Text + vbTab + vbTab + Me.lblp2.Text + vbTab + vbTab + Me.lblp9.Text + vbTab + vbTab + Me.lblp3.Text + vbTab + vbTab + Me.lblp4.Text + vbTab + Me.lblp5.Text + vbTab + Me.lblp6.Text + vbTab + Me.lblp7.Text + vbTab + Me.lblp8.Text + vbTab + Me.lblp10.Text + vbTab + vbTab + Me.lblp11.Text + vbTab + Me.lblpb1.Text + vbTab + Me.lblpb2.Text + vbTab + Me.lblpb3.Text + vbTab + Me.lblpb4.Text + vbTab + Me.lblpb5.Text + vbTab + Me.lblpb6.Text + vbTab + Me.lblpb7.Text + vbTab + Me.lblpb8.Text + vbTab + Me.lblpb9.Text + vbTab + Me.lblpb10.Text + vbTab + Me.lblpb11.Text
                ' The caption uses CStr of both dates, so its date format follows the current
                ' culture.
                If ExportarReporteS(dbnomina, "Relación de Nomina del " + CStr(date1.Value) + " al " + CStr(date2.Value), saved.FileName, l2, vbTab, False) Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", vbExclamation, "Exportar")
                End If
            End If
        Catch ex As Exception
            MsgBox("¡Imposible exportar información!", vbExclamation, "Exportar")
        End Try
    End Sub

    ''' <summary>
    ''' Prints the payroll list through OpcionPrint.MadeReportPrinted, sending the grid with its
    ''' last row index and a caption built from both dates.
    ''' </summary>
    Private Sub Btnprint_Click(sender As Object, e As EventArgs) Handles Btnprint.Click
        If tlsalvar.Enabled Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If dbnomina.Rows.Count = 0 Then Exit Sub
        Dim iFila As Boolean = False
        Dim objOpc As New OpcionPrint
        Dim a(), b(), c(), d(), f() As Integer
        Dim g() As String
        ' The arrays a, b, c, d, g and f each hold ten entries, read by position. Entry i of g
        ' belongs to grid column a(i).
        a = {0, 1, 2, 3, 4, 5, 6, 18, 31, 32}
        b = {70, 100, 200, 80, 90, 90, 90, 90, 90, 90}
        c = {10, 70, 100, 200, 60, 100, 85, 90, 90, 90}
        d = {0, 0, 0, 0, 1, 0, 1, 1, 1, 1}
        ' Each total matches its column in SumaNomina: column 6 with lblp1, 18 with lblp8, 31 with
        ' lblpb10 and 32 with lblpb11. Reordering a requires reordering g the same way.
        g = {"", "", "", "", "", "Totales" + Mone.ToString, lblp1.Text, lblp8.Text, lblpb10.Text, lblpb11.Text}
        f = {20, 100, 100, 100, 80, 200, 125, 90, 90, 90}
        objOpc.MadeReportPrinted(True, dbnomina, dbnomina.Rows.Count - 1, "RELACION DE NOMINA DEL " + CStr(date1.Value) + " AL " + CStr(date2.Value), "", 7, 8, True, a, b, c, d, g, f, 0, True)
    End Sub

    Private Sub dbnomina_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbnomina.CellClick
        If dbnomina.RowCount = 0 Then Exit Sub
        ' Slrow2 is stored on cell clicks, plain clicks and key releases, so it follows the
        ' current row however it moves.
        Slrow2 = dbnomina.CurrentRow.Index
    End Sub
    Private Sub dbnomina_Click(sender As Object, e As EventArgs) Handles dbnomina.Click
        If dbnomina.Rows.Count = 0 Then Exit Sub
        Slrow2 = dbnomina.CurrentRow.Index
    End Sub
    Private Sub dbnomina_MouseClick(sender As Object, e As MouseEventArgs) Handles dbnomina.MouseClick
        If e.Button = MouseButtons.Right Then
            ' Opens mc1 at the pointer, taking e.Location as relative to the grid.
            mc1.Show(dbnomina, e.Location)
        End If
    End Sub

    Private Sub dbnomina_KeyUp(sender As Object, e As KeyEventArgs) Handles dbnomina.KeyUp
        If dbnomina.Rows.Count = 0 Then Exit Sub
        Slrow2 = dbnomina.CurrentRow.Index
    End Sub

    Private Sub empleados_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set in Shown, not Load, because a control can only take focus once the form is
        ' visible.
        TextBox1.Focus()
    End Sub

    ''' <summary>
    ''' Blanks all 44 footer labels (the lbla, lblb, lblp and lblpb series, 1 to 11 each), so an
    ''' earlier result never lingers. SumaNomina calls it first.
    ''' </summary>
    Friend Sub lempBorrar()
        Me.lbla1.Text = ""
        Me.lbla2.Text = ""
        Me.lbla3.Text = ""
        Me.lbla4.Text = ""
        Me.lbla5.Text = ""
        Me.lbla6.Text = ""
        Me.lbla7.Text = ""
        Me.lbla8.Text = ""
        Me.lbla9.Text = ""
        Me.lbla10.Text = ""
        Me.lbla11.Text = ""
        Me.lblb1.Text = ""
        Me.lblb2.Text = ""
        Me.lblb3.Text = ""
        Me.lblb4.Text = ""
        Me.lblb5.Text = ""
        Me.lblb6.Text = ""
        Me.lblb7.Text = ""
        Me.lblb8.Text = ""
        Me.lblb9.Text = ""
        Me.lblb10.Text = ""
        Me.lblb11.Text = ""
        Me.lblp1.Text = ""
        Me.lblp2.Text = ""
        Me.lblp3.Text = ""
        Me.lblp4.Text = ""
        Me.lblp5.Text = ""
        Me.lblp6.Text = ""
        Me.lblp7.Text = ""
        Me.lblp8.Text = ""
        Me.lblp9.Text = ""
        Me.lblp10.Text = ""
        Me.lblp11.Text = ""
        Me.lblpb1.Text = ""
        Me.lblpb2.Text = ""
        Me.lblpb3.Text = ""
        Me.lblpb4.Text = ""
        Me.lblpb5.Text = ""
        Me.lblpb6.Text = ""
        Me.lblpb7.Text = ""
        Me.lblpb8.Text = ""
        Me.lblpb9.Text = ""
        Me.lblpb10.Text = ""
        Me.lblpb11.Text = ""
    End Sub
    ''' <summary>
    ''' Adds up columns 6, 8, 10, 12, 14 to 19 and 21 to 32 over every dbnomina row, skipping any
    ''' cell IsNumeric rejects. It then writes captions and "#,##0.00" totals into the footer. For
    ''' example, column 6 values 100, "abc" and 50.5 give 150.5, shown as "150.50", and an empty
    ''' grid shows "0.00" everywhere.
    ''' </summary>
    Private Sub SumaNomina()
        Dim i1 As Integer
        lempBorrar()
        Dim c1(22) As Double

        For i1 = 0 To dbnomina.Rows.Count - 1
            If IsNumeric(dbnomina.Item(6, i1).Value) Then c1(0) += dbnomina.Item(6, i1).Value
            If IsNumeric(dbnomina.Item(8, i1).Value) Then c1(1) += dbnomina.Item(8, i1).Value
            ' Column 10 goes into c1(21) rather than the next slot, so its total shows in lblp9
            ' while lblp3 onward keep the later columns.
            If IsNumeric(dbnomina.Item(10, i1).Value) Then c1(21) += dbnomina.Item(10, i1).Value
            If IsNumeric(dbnomina.Item(12, i1).Value) Then c1(2) += dbnomina.Item(12, i1).Value
            If IsNumeric(dbnomina.Item(14, i1).Value) Then c1(3) += dbnomina.Item(14, i1).Value
            If IsNumeric(dbnomina.Item(15, i1).Value) Then c1(4) += dbnomina.Item(15, i1).Value
            If IsNumeric(dbnomina.Item(16, i1).Value) Then c1(5) += dbnomina.Item(16, i1).Value
            If IsNumeric(dbnomina.Item(17, i1).Value) Then c1(6) += dbnomina.Item(17, i1).Value
            If IsNumeric(dbnomina.Item(18, i1).Value) Then c1(7) += dbnomina.Item(18, i1).Value
            If IsNumeric(dbnomina.Item(19, i1).Value) Then c1(8) += dbnomina.Item(19, i1).Value
            If IsNumeric(dbnomina.Item(21, i1).Value) Then c1(9) += dbnomina.Item(21, i1).Value
            If IsNumeric(dbnomina.Item(22, i1).Value) Then c1(10) += dbnomina.Item(22, i1).Value
            If IsNumeric(dbnomina.Item(23, i1).Value) Then c1(11) += dbnomina.Item(23, i1).Value
            If IsNumeric(dbnomina.Item(24, i1).Value) Then c1(12) += dbnomina.Item(24, i1).Value
            If IsNumeric(dbnomina.Item(25, i1).Value) Then c1(13) += dbnomina.Item(25, i1).Value
            If IsNumeric(dbnomina.Item(26, i1).Value) Then c1(14) += dbnomina.Item(26, i1).Value
            If IsNumeric(dbnomina.Item(27, i1).Value) Then c1(15) += dbnomina.Item(27, i1).Value
            If IsNumeric(dbnomina.Item(28, i1).Value) Then c1(16) += dbnomina.Item(28, i1).Value
            If IsNumeric(dbnomina.Item(29, i1).Value) Then c1(17) += dbnomina.Item(29, i1).Value
            If IsNumeric(dbnomina.Item(30, i1).Value) Then c1(18) += dbnomina.Item(30, i1).Value
            If IsNumeric(dbnomina.Item(31, i1).Value) Then c1(19) += dbnomina.Item(31, i1).Value
            If IsNumeric(dbnomina.Item(32, i1).Value) Then c1(20) += dbnomina.Item(32, i1).Value
        Next
        Me.lbla1.Text = "Pago Periodo "
        Me.lbla2.Text = "Total H.E."
        Me.lbla3.Text = "Total D.Fer"
        Me.lbla4.Text = "Total Bono A."
        Me.lbla5.Text = "Comisiones"
        Me.lbla6.Text = "Bono A"
        Me.lbla7.Text = "Bono B"
        Me.lbla8.Text = "Total Cargos"
        Me.lbla8.BackColor = Color.White
        Me.lbla9.Text = "Total H.E.N."
        Me.lbla10.Text = "Pago Prestamos"
        Me.lbla11.Text = "Total D/H F."

        ' Deduction captions use the first six characters of each chkprv text plus its lblnv
        ' label. lblb9 has no lblnv part.
        Me.lblb1.Text = "T. " + Strings.Left(chkprv1.Text, 6) + " " + lblnv1.Text
        Me.lblb2.Text = "T. " + Strings.Left(chkprv2.Text, 6) + " " + lblnv2.Text
        Me.lblb3.Text = "T. " + Strings.Left(chkprv3.Text, 6) + " " + lblnv3.Text
        Me.lblb4.Text = "T. " + Strings.Left(chkprv4.Text, 6) + " " + lblnv4.Text
        Me.lblb5.Text = "T. " + Strings.Left(chkprv5.Text, 6) + " " + lblnv5.Text
        Me.lblb6.Text = "T. " + Strings.Left(chkprv6.Text, 6) + " " + lblnv6.Text
        Me.lblb7.Text = "T. " + Strings.Left(chkprv7.Text, 6) + " " + lblnv7.Text
        Me.lblb8.Text = "T. " + Strings.Left(chkprv8.Text, 6) + " " + lblnv8.Text
        Me.lblb9.Text = "T. " + Strings.Left(chkprv9.Text, 6)
        Me.lblb10.Text = "Total Deducciones"
        Me.lblb10.BackColor = Color.White
        Me.lblb11.Text = "Total Pagado"
        Me.lblb11.BackColor = Color.White

        Me.lblp1.Text = Strings.Format(c1(0), "#,##0.00")
        Me.lblp2.Text = Strings.Format(c1(1), "#,##0.00")
        Me.lblp3.Text = Strings.Format(c1(2), "#,##0.00")
        Me.lblp4.Text = Strings.Format(c1(3), "#,##0.00")
        Me.lblp5.Text = Strings.Format(c1(4), "#,##0.00")
        Me.lblp6.Text = Strings.Format(c1(5), "#,##0.00")
        Me.lblp7.Text = Strings.Format(c1(6), "#,##0.00")
        Me.lblp8.Text = Strings.Format(c1(7), "#,##0.00")
        Me.lblp9.Text = Strings.Format(c1(21), "#,##0.00")
        Me.lblp10.Text = Strings.Format(c1(8), "#,##0.00")
        Me.lblp11.Text = Strings.Format(c1(9), "#,##0.00")
        Me.lblpb1.Text = Strings.Format(c1(10), "#,##0.00")
        Me.lblpb2.Text = Strings.Format(c1(11), "#,##0.00")
        Me.lblpb3.Text = Strings.Format(c1(12), "#,##0.00")
        Me.lblpb4.Text = Strings.Format(c1(13), "#,##0.00")
        Me.lblpb5.Text = Strings.Format(c1(14), "#,##0.00")
        Me.lblpb6.Text = Strings.Format(c1(15), "#,##0.00")
        Me.lblpb7.Text = Strings.Format(c1(16), "#,##0.00")
        Me.lblpb8.Text = Strings.Format(c1(17), "#,##0.00")
        Me.lblpb9.Text = Strings.Format(c1(18), "#,##0.00")
        Me.lblpb10.Text = Strings.Format(c1(19), "#,##0.00")
        Me.lblpb10.BackColor = Color.White
        Me.lblpb11.Text = Strings.Format(c1(20), "#,##0.00")
        Me.lblpb11.BackColor = Color.White
    End Sub

    Private Sub BTNBUSCAR_Click(sender As Object, e As EventArgs) Handles BTNBUSCAR.Click
        If tlsalvar.Enabled Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        ' Both date texts are joined into a single argument. SumaNomina must follow it so the
        ' footer totals match the newly loaded grid.
        Abrir_Nomina(date1.Text + date2.Text)
        SumaNomina()
    End Sub

    Private Sub ne6_ValueChanged(sender As Object, e As EventArgs) Handles ndiasadic.ValueChanged
        ' A change in extra days recalculates the receipt.
        SumarReciboE()
    End Sub

    Private Sub che7_CheckedChanged(sender As Object, e As EventArgs) Handles chkdiasadic.CheckedChanged
        If chkdiasadic.CheckState = CheckState.Checked Then
            ndiasadic.Enabled = True
        Else
            ndiasadic.Enabled = False
            ' Resetting to 0 raises ValueChanged when the value was non-zero, so unchecking also
            ' recalculates the receipt without those days.
            ndiasadic.Value = 0
        End If
    End Sub

    ''' <summary>
    ''' Only Enter gets through; every other typed character is replaced with an empty value, so
    ''' typing cannot change the control.
    ''' </summary>
    Private Sub cmcal1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmcal1.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) : Return
        End Select
        e.KeyChar = ""
    End Sub

    ''' <summary>
    ''' cmcal2 to cmcal8 repeat the cmcal1 filter one by one, so changing the rule means editing all
    ''' eight handlers.
    ''' </summary>
    Private Sub cmcal2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmcal2.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) : Return
        End Select
        e.KeyChar = ""
    End Sub

    Private Sub cmcal3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmcal3.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) : Return
        End Select
        e.KeyChar = ""
    End Sub

    Private Sub cmcal4_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmcal4.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) : Return
        End Select
        e.KeyChar = ""
    End Sub

    Private Sub cmcal5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmcal5.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) : Return
        End Select
        e.KeyChar = ""
    End Sub

    Private Sub cmcal6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmcal6.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) : Return
        End Select
        e.KeyChar = ""
    End Sub

    Private Sub cmcal7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmcal7.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) : Return
        End Select
        e.KeyChar = ""
    End Sub

    Private Sub cmcal8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmcal8.KeyPress
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) : Return
        End Select
        e.KeyChar = ""
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        ' Opens help under the "empleados" key.
        Showhelp1("empleados", "")
    End Sub

    Private Sub Txtne8_TextChanged(sender As Object, e As EventArgs) Handles txtbonificacionA.TextChanged
        ' A change to bonus A recalculates the receipt.
        SumarReciboE()
    End Sub

    Private Sub Txtne9_TextChanged(sender As Object, e As EventArgs) Handles txtbonificacionB.TextChanged
        ' A change to bonus B recalculates the receipt.
        SumarReciboE()
    End Sub

    Private Sub Txtne8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbonificacionA.KeyPress
        ' A typed period or comma is first passed through Cambiadecimales, and the returned code
        ' then replaces it.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        ' Allows Enter, Backspace, digits, comma and period; anything else is blanked. So "5" is
        ' typed and "a" is dropped, and a character that Cambiadecimales mapped outside these is
        ' dropped as well.
        Select Case e.KeyChar
            Case Microsoft.VisualBasic.ChrW(Keys.Enter) : Return
            Case Microsoft.VisualBasic.ChrW(Keys.Back) : Return
            Case "0" To "9" : Return
            Case CChar(",") : Return
            Case CChar(".") : Return
        End Select
        e.KeyChar = ""
    End Sub
End Class
