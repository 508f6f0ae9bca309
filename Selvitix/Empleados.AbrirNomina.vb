' Builds the employee payroll grid from a per-employee text file, appends new tab-separated
' payroll lines to that file, and drives the edit, cancel, delete and receipt-preparation actions
' of the employees form. Form-wide state links the handlers: nuevo is 2 while an employee is being
' edited, lblestado.Text doubles as a mode flag ("Preparando Recibo" blocks edit, delete and
' preparing another receipt), and txtrif.Tag holds the identifier to reload on cancel. Keyboard
' handlers filter numeric input and move focus along the entry fields. Abrir_Nomina and
' Reportar_Nomina share file number 1, so each must close it before the other opens it.
Option Explicit On

Imports MySql.Data.MySqlClient

Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds all 34 grid columns, then fills one row per line of the employee's payroll file and
    ''' totals them with SumaNomina; returns False if the file cannot be opened or any numeric field
    ''' fails to convert.
    ''' </summary>
    Private Function Abrir_Nomina(ByVal nido As String) As Boolean
        ' The identifier becomes part of a file name, so surrounding spaces and slashes are
        ' removed, e.g. " 12/345 " gives "12345".
        nido = Replace(Trim(nido), "/", "")
        dbnomina.Columns.Clear()
        dbnomina.Columns.Add(0, "Fecha")
        dbnomina.Columns.Add(1, "Periodo")
        dbnomina.Columns.Add(2, "Nombre")
        dbnomina.Columns.Add(3, IDpais.ToString)
        dbnomina.Columns.Add(4, "Sueldo Base " & Mone.ToString)
        dbnomina.Columns.Add(5, "Periodo de Pago")
        dbnomina.Columns.Add(6, "Pago Periodo " & Mone.ToString)
        dbnomina.Columns.Add(7, "Horas Ext")
        dbnomina.Columns.Add(8, "Total H. Ext " & Mone.ToString)
        dbnomina.Columns.Add(9, "Horas Ext N.")
        dbnomina.Columns.Add(10, "Total H. Ext N. " & Mone.ToString)
        dbnomina.Columns.Add(11, "D. Feriados")
        dbnomina.Columns.Add(12, "Total D. Feri." & Mone.ToString)
        dbnomina.Columns.Add(13, "D y H Bono Alim.")
        dbnomina.Columns.Add(14, "Total Bono Alim." & Mone.ToString)
        dbnomina.Columns.Add(15, "Comisiones " & Mone.ToString)
        dbnomina.Columns.Add(16, "Bonificación A " & Mone.ToString)
        dbnomina.Columns.Add(17, "Bonificación B " & Mone.ToString)
        dbnomina.Columns.Add(18, "Total Cargos " & Mone.ToString)
        dbnomina.Columns.Add(19, "Prestamos " & Mone.ToString)
        dbnomina.Columns.Add(20, "D y H Faltados")
        dbnomina.Columns.Add(21, "Total D y H Falt. " & Mone.ToString)

        ' Deduction headers take their text from the chkprv captions (set by Plantillar) and the
        ' lblnv percentage labels (set by PrepararlosDataRecibovisible), so those must be filled
        ' before opening the grid for the headers to read correctly.
        dbnomina.Columns.Add(22, chkprv1.Text & " " & lblnv1.Text & " %")
        dbnomina.Columns.Add(23, chkprv2.Text & " " & lblnv2.Text & " %")
        dbnomina.Columns.Add(24, chkprv3.Text & " " & lblnv3.Text & " %")
        dbnomina.Columns.Add(25, chkprv4.Text & " " & lblnv4.Text & " %")
        dbnomina.Columns.Add(26, chkprv5.Text & " " & lblnv5.Text & " %")
        dbnomina.Columns.Add(27, chkprv6.Text & " " & lblnv6.Text & " %")
        dbnomina.Columns.Add(28, chkprv7.Text & " " & lblnv7.Text & " %")
        dbnomina.Columns.Add(29, chkprv8.Text & " " & lblnv8.Text & " %")
        dbnomina.Columns.Add(30, chkprv9.Text & " " & Mone.ToString)
        dbnomina.Columns.Add(31, "Total Deducciones " & Mone.ToString)
        dbnomina.Columns.Add(32, "Total Pagado " & Mone.ToString)
        dbnomina.Columns.Add(33, "validador")

        ' Money and percentage columns are right-aligned; count columns (7, 9, 11, 13, 20) and the
        ' text columns keep the default alignment.
        dbnomina.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dbnomina.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dbnomina.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(26).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(27).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(28).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(29).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dbnomina.Columns(30).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(31).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbnomina.Columns(32).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Same path formula as Reportar_Nomina, so the lines appended there are the ones read back
        ' here.
        Dim ffiel = RutaMain.ToString & EmpFolder & "Cuentas\NOM_" & nido & ".em1"
        ' Rows are cleared before the Try, so a failed read leaves whatever rows were added before
        ' the failure.
        dbnomina.Rows.Clear()
        Try
            ' File number 1 is fixed; FileOpen fails if that number is still open elsewhere, which
            ' lands in the Catch and returns False.
            FileOpen(1, ffiel, OpenMode.Input)
            While Not EOF(1)
                Dim privat1(36) As String
                ' Nine "0" fields are appended so lines with fewer fields still reach the indices
                ' read below; e.g. a 25-field line (indices 0–24) gets zeros at 25–33, so fields
                ' 28, 29 and 30 read as 0 and field 33 is "0", not "*". Lines with fewer than 22
                ' fields still fall short of index 30 and raise an index error, returning False.
                privat1 = Split(LineInput(1) & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0 & vbTab & 0, vbTab)
                Dim privat2(35) As String
                privat2(0) = privat1(0)
                privat2(1) = privat1(1)
                privat2(2) = privat1(2)
                privat2(3) = privat1(3)
                ' CDbl throws on non-numeric text, which aborts the whole load through the Catch.
                privat2(4) = My_Formati(CDbl(privat1(4)), DecTot, 1)
                privat2(5) = privat1(5)
                privat2(6) = My_Formati(CDbl(privat1(6)), DecTot, 1)
                privat2(7) = privat1(7)
                privat2(8) = My_Formati(CDbl(privat1(8)), DecTot, 1)
                ' A "*" at field 33 marks a line already in grid order, copied index for index;
                ' any other line uses a different field order and is remapped in the Else branch.
                If privat1(33) = "*" Then
                    privat2(9) = privat1(9)
                    privat2(10) = My_Formati(CDbl(privat1(10)), DecTot, 1)
                    privat2(11) = privat1(11)
                    privat2(12) = My_Formati(CDbl(privat1(12)), DecTot, 1)
                    privat2(13) = privat1(13)
                    privat2(14) = My_Formati(CDbl(privat1(14)), DecTot, 1)
                    privat2(15) = My_Formati(CDbl(privat1(15)), DecTot, 1)
                    privat2(16) = My_Formati(CDbl(privat1(16)), DecTot, 1)
                    privat2(17) = My_Formati(CDbl(privat1(17)), DecTot, 1)
                    privat2(18) = My_Formati(CDbl(privat1(18)), DecTot, 1)
                    privat2(19) = My_Formati(CDbl(privat1(19)), DecTot, 1)
                    privat2(20) = privat1(20)
                    privat2(21) = My_Formati(CDbl(privat1(21)), DecTot, 1)
                    privat2(22) = privat1(22)
                    privat2(23) = privat1(23)
                    privat2(24) = privat1(24)
                    privat2(25) = privat1(25)
                    privat2(26) = privat1(26)
                    privat2(27) = privat1(27)
                    privat2(28) = privat1(28)
                    privat2(29) = privat1(29)
                    privat2(30) = My_Formati(CDbl(privat1(30)), DecTot, 1)
                    privat2(31) = My_Formati(CDbl(privat1(31)), DecTot, 1)
                    privat2(32) = My_Formati(CDbl(privat1(32)), DecTot, 1)
                    privat2(33) = privat1(33)
                Else
                    ' The remapped layout has no night overtime, so columns 9 and 10 are zero;
                    ' bonuses A and B come from fields 28 and 29, totals from fields 23 and 24,
                    ' and column 33 is set to "*" so every displayed row carries the marker.
                    privat2(9) = "0"
                    privat2(10) = My_Formati(CDbl(0), DecTot, 1)
                    privat2(11) = privat1(9)
                    privat2(12) = My_Formati(CDbl(privat1(10)), DecTot, 1)
                    privat2(13) = privat1(11)
                    privat2(14) = My_Formati(CDbl(privat1(12)), DecTot, 1)
                    privat2(15) = My_Formati(CDbl(privat1(13)), DecTot, 1)
                    privat2(16) = My_Formati(CDbl(privat1(28)), DecTot, 1)
                    privat2(17) = My_Formati(CDbl(privat1(29)), DecTot, 1)
                    privat2(18) = My_Formati(CDbl(privat1(14)), DecTot, 1)
                    privat2(19) = My_Formati(CDbl(privat1(15)), DecTot, 1)
                    privat2(20) = privat1(16)
                    privat2(21) = My_Formati(CDbl(privat1(17)), DecTot, 1)
                    privat2(22) = privat1(18)
                    privat2(23) = privat1(19)
                    privat2(24) = privat1(20)
                    privat2(25) = privat1(21)
                    privat2(26) = privat1(22)
                    privat2(27) = privat1(25)
                    privat2(28) = privat1(26)
                    privat2(29) = privat1(27)
                    privat2(30) = My_Formati(CDbl(privat1(30)), DecTot, 1)
                    privat2(31) = My_Formati(CDbl(privat1(23)), DecTot, 1)
                    privat2(32) = My_Formati(CDbl(privat1(24)), DecTot, 1)
                    privat2(33) = "*"
                End If

                ' Each row gets a fresh privat2 array, so no values carry over between lines.
                dbnomina.Rows.Add(privat2)
            End While
            ' Totals are computed only after every line has loaded successfully; on failure
            ' SumaNomina is not called.
            SumaNomina()
            Return True
        Catch ex As Exception
            ' Any error (missing file, bad number, short line) ends up here; the Finally block
            ' also runs FileClose(1) afterwards.
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' Appends trama as one line to the same file Abrir_Nomina reads; the caller must supply
    ''' tab-separated fields in the layout that reader expects.
    ''' </summary>
    Public Function Reportar_Nomina(ByVal nido As String, ByVal trama As String) As Boolean
        nido = Replace(Trim(nido), "/", "")
        Dim ffiel = RutaMain.ToString & EmpFolder & "Cuentas\NOM_" & nido & ".em1"

        ' In Visual Basic an empty string equals vbNullString, so both Nothing and "" return False
        ' without touching the file.
        If trama = vbNullString Then Return False
        Try
            ' Append mode creates the file if it does not exist, so the first payroll entry for an
            ' employee starts the file.
            FileOpen(1, ffiel, OpenMode.Append)
            PrintLine(1, trama)
            Return True
        Catch ex As Exception
            Return False
        Finally
            FileClose(1)
        End Try
    End Function

    Private Sub Txs1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtsueldobase.TextChanged
        ' Only typing in the field recalculates; values set from code while another control has
        ' focus do not call Calsuma.
        If txtsueldobase.Focused Then Calsuma()
    End Sub

    Private Sub Txbono1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbono1.KeyPress
        ' Both "." and "," are first passed through Cambiadecimales and replaced by the character
        ' it returns.
        If e.KeyChar = CChar(".") Or e.KeyChar = CChar(",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(Keys.Enter)

            Case "0" To "9"   'Teclas aceptadas.

            ' Keys.Delete is 46, so Chr(Keys.Delete) is the period character and this case also
            ' lets "." through.
            Case Chr(Keys.Delete)

            Case Chr(Keys.Back)    'Tecla de retroceso (para poder borrar)

            Case ","    'Separador decimal

            Case Else
                e.KeyChar = Chr(0)    'Cancela la entrada de cualquier otra tecla.
        End Select
        ' Enter moves to the second bonus field; a cancelled key was set to Chr(0) and does not
        ' match here.
        If e.KeyChar = Chr(Keys.Enter) Then txbono2i.Focus()
    End Sub

    Private Sub Txbono2i_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txbono2i.KeyPress
        If e.KeyChar = CChar(".") Or e.KeyChar = CChar(",") Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(Keys.Enter)

            Case "0" To "9"   'Teclas aceptadas.

            Case Chr(Keys.Delete)

            Case Chr(Keys.Back)    'Tecla de retroceso (para poder borrar)

            Case ","    'Separador decimal

            Case Else
                e.KeyChar = Chr(0)    'Cancela la entrada de cualquier otra tecla.
        End Select
        ' Enter jumps to the add button only when it is enabled; otherwise focus stays put.
        If e.KeyChar = Chr(Keys.Enter) Then If btnadd.Enabled = True Then btnadd.Focus()
    End Sub

    Private Sub nd1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ndiasxsemana.KeyPress
        ' Enter advances to the hours-per-day field.
        If e.KeyChar = Chr(Keys.Enter) Then nhorasxdia.Focus()
    End Sub

    Private Sub nd1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ndiasxsemana.ValueChanged
        ' Recalculates only while this control has focus, so setting the value from code does
        ' not trigger Calsuma.
        If ndiasxsemana.ContainsFocus Then Calsuma()
    End Sub

    Private Sub btcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcancel.Click

        ' Relocks the fields and returns to the first tab whatever the mode was.
        Bloq(True)
        TabC3.SelectTab(0)
        lblestado.Text = "Proceso Cancelado"
        ' nuevo is 2 only after the edit handler ran; any other value means the cancelled action
        ' was not an edit, so the form is cleared instead of reloaded.
        If nuevo <> 2 Then
            Lclear()
            ClearReciboE()
            Iconosact(False)
            tlnuevoemp.Enabled = True
        Else
            ' A cancelled edit shows the employee's stored values again.
            FindEmploy(CStr(txtrif.Tag))
            ' The toolbar icons come back because an employee is still shown after reloading.
            Iconosact(True)
        End If
        ' Resetting nuevo ends the edit or new-entry mode for later cancel and save checks.
        nuevo = 0

    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tleditemp.Click
        ' Editing needs a loaded employee, no pending save, no receipt in progress and a profile
        ' not being configured (tlmodifperfil disabled means configuring).
        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If tlmodifperfil.Enabled = False Then
            MsgBox("No puede ejecutar ningún cambio mientras se configura el perfil del módulo", MsgBoxStyle.Exclamation, "Perfil en configuración")
            Exit Sub
        End If

        If Legaliza() = False Then Exit Sub

        lblestado.Text = "Modificar Empleado"
        ' Keeps the identifier as loaded so a cancel can reload it with FindEmploy even if the
        ' text is changed during editing.
        txtrif.Tag = txtrif.Text
        nuevo = 2
        TabC3.SelectTab(0)
        Bloq(False)
        ' The selected salary text is saved and restored around Listar_Sueldos so the employee's
        ' current salary choice stays shown.
        Dim f1 = cmbsueldo.Text
        Listar_Sueldos()
        cmbsueldo.Text = f1

        txtnombre.Focus()
        Text = "Empleados - Editando a: " & txtnombre.Text & " " & txtrif.Text
        Iconosact(False)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlkillemp.Click

        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        ' MsgBox returns a MsgBoxResult that is stored as its numeric text; the comparison with
        ' vbNo converts it back.
        Dim btres As String = MsgBox("¿Desea Eliminar este Empleado?" & vbCrLf & txtnombre.Text, MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Empleado")
        If btres = vbNo Then Exit Sub

        ' HrespA is cleared first so only a True set during Seguro lets the delete go ahead.
        HrespA = False
        Seguro(73, "")
        If HrespA = True Then

            ' The identifier is escaped with MySqlHelper.EscapeString before being placed inside
            ' the quoted SQL literal.
            If CrearVarios("DELETE FROM employes where emrif =" & "'" & MySqlHelper.EscapeString(txtrif.Text) & "'", 0) = True Then
                MsgBox("¡Empleado Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminación de Empleados")
                ' Looks up the just-deleted identifier to refresh the form, then reloads the full
                ' employee list.
                FindEmploy(txtrif.Text)
                Listar_Empleados("")
                Iconosact(False)
                tlnuevoemp.Enabled = True
            Else
                MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every typed character except Enter is discarded, so the salary can only be chosen from the
    ''' list; Enter moves to the period box.
    ''' </summary>
    Private Sub cmbsueldo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsueldo.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)

            Case Else
                e.KeyChar = Chr(0)    'Cancela la entrada de cualquier otra tecla.
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then cmbperiodo.Focus()
    End Sub

    Private Sub cmbsueldo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbsueldo.SelectedIndexChanged
        ' The salary must be set first because ajustarPeriodo derives the period amount from
        ' txtsueldo.
        ajustarSueldoI(cmbsueldo.Text)
        ajustarPeriodo()
    End Sub

    ''' <summary>
    ''' Takes the part before the first "-" as an id, e.g. "12-Operario" gives "12"; text without a
    ''' hyphen still yields element 0 because a "-" is appended.
    ''' </summary>
    Public Sub ajustarSueldoI(ByVal datt As String)
        Dim obsu() As String = Split(datt & "-", "-")

        ' An empty or non-numeric id gives Val 0 and leaves txtsueldo unchanged, as does a failed
        ' GetSueldosID lookup.
        If Val(obsu(0)) = 0 Then Exit Sub
        If Not GetSueldosID(obsu(0)) Then Exit Sub

        txtsueldo.Text = txtsueldobase.Text
    End Sub

    ''' <summary>
    ''' Turns the monthly salary in txtsueldo into the amount per pay period: 1300 gives 300 weekly
    ''' (×12/52), 650 fortnightly, 1300 monthly; non-numeric salary leaves txtquincena unchanged.
    ''' </summary>
    Public Sub ajustarPeriodo()

        If cmbperiodo.Text = "Semanal" Then
            If IsNumeric(txtsueldo.Text) Then txtquincena.Text = My_Formati(CDbl(txtsueldo.Text) * 12 / 52, DecTot, 0)
        ElseIf cmbperiodo.Text = "Quincenal" Then
            If IsNumeric(txtsueldo.Text) Then txtquincena.Text = My_Formati(CDbl(txtsueldo.Text) / 2, DecTot, 0)
        ElseIf cmbperiodo.Text = "Mensual" Then
            If IsNumeric(txtsueldo.Text) Then txtquincena.Text = txtsueldo.Text
            'La Mensula Ya es Mensual no requiere divisiones o multiplicaciones.

        Else
            ' Any unrecognised period is forced to "Quincenal" and handled as fortnightly.
            cmbperiodo.Text = "Quincenal"
            If IsNumeric(txtsueldo.Text) Then txtquincena.Text = My_Formati(CDbl(txtsueldo.Text) / 2, DecTot, 0)
        End If

    End Sub

    ''' <summary>
    ''' Copies the first 25 characters of each deduction name into its checkbox caption; those
    ''' captions also become grid headers in Abrir_Nomina. chkprv9 is not set here.
    ''' </summary>
    Public Sub Plantillar()
        chkprv1.Text = Microsoft.VisualBasic.Left(tx1.Text, 25)
        chkprv2.Text = Microsoft.VisualBasic.Left(tx2.Text, 25)
        chkprv3.Text = Microsoft.VisualBasic.Left(tx3.Text, 25)
        chkprv4.Text = Microsoft.VisualBasic.Left(tx4.Text, 25)
        chkprv5.Text = Microsoft.VisualBasic.Left(tx5.Text, 25)
        chkprv6.Text = Microsoft.VisualBasic.Left(tx6.Text, 25)

        chkprv7.Text = Microsoft.VisualBasic.Left(tx7.Text, 25)
        chkprv8.Text = Microsoft.VisualBasic.Left(tx8.Text, 25)


    End Sub

    ''' <summary>
    ''' Only checked deductions copy their caption and percentage to the receipt labels; unchecked
    ''' ones keep whatever text the labels already had, and 6 to 8 are not copied here.
    ''' </summary>
    Private Sub PrepararlosDataRecibovisible()

        If chkprv1.CheckState = CheckState.Checked Then
            lblvalor1.Text = chkprv1.Text
            lblnv1.Text = txp1.Text
        End If

        If chkprv2.CheckState = CheckState.Checked Then
            lblvalor2.Text = chkprv2.Text
            lblnv2.Text = txp2.Text
        End If
        If chkprv3.CheckState = CheckState.Checked Then
            lblvalor3.Text = chkprv3.Text
            lblnv3.Text = txp3.Text
        End If
        If chkprv4.CheckState = CheckState.Checked Then
            lblvalor4.Text = chkprv4.Text
            lblnv4.Text = txp4.Text
        End If
        If chkprv5.CheckState = CheckState.Checked Then
            lblvalor5.Text = chkprv5.Text
            lblnv5.Text = txp5.Text
        End If
        If chkprv9.CheckState = CheckState.Checked Then
            lblvalor9.Text = chkprv9.Text
            lblnv9.Text = txtislr.Text
        End If


        ' The receipt's base salary is the per-period amount from ajustarPeriodo, not the monthly
        ' salary.
        lblsueldobas.Text = txtquincena.Text
    End Sub

    Private Sub BtnPrepara_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlPrepararpagos.Click
        ' Same guards as editing, so a receipt cannot be prepared twice or during an edit or
        ' profile configuration.
        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If tlmodifperfil.Enabled = False Then
            MsgBox("No puede ejecutar ningún cambio mientras se configura el perfil del módulo", MsgBoxStyle.Exclamation, "Perfil en configuración")
            Exit Sub
        End If

        TabC3.SelectTab(1)
        BloquearPanelesdeRecibo(True)
        tlPrepararpagos.Enabled = False
        ' This status text is the flag that makes the edit, delete and prepare handlers exit early
        ' until it changes.
        lblestado.Text = "Preparando Recibo"
        Btnpagar1.Enabled = True
        btnnocancel.Enabled = True

        deldate.Enabled = True
        aldate.Enabled = True

        ' The pay period is computed from the stored period date before the receipt fields are
        ' cleared.
        CalculoelPeriodo(txtFechaPeriA.Text)
        ClearReciboE()

        Text = "Empleados - Preparar pago a: " & txtnombre.Text & " " & txtrif.Text

        ' Labels are filled before SumarReciboE runs, so totals are computed after the deduction
        ' names and percentages are in place.
        PrepararlosDataRecibovisible()


        SumarReciboE()
        deldate.Focus()

    End Sub

End Class
