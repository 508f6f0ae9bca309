' Runs the salary-profile menu actions, the receipt-recalculation triggers, receipt printing, and
' the export and printing of the employee list on the employee form. Editing a profile sets the
' mode flag nuevosueldo to 2 and stores the profile key in the detail box's Tag. Deleting first
' asks RevisarInEmployes whether any employee holds that key, and only then deletes the profile
' and refreshes the list. Printing a receipt first packs the charge and deduction values into two
' £-delimited strings, then calls Print_Recibo. Guards on tlsalvar, Btnpagar1 and lblestado block
' these actions while a save or a receipt is pending.
Imports MySql.Data.MySqlClient

Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Val returns 0 for an empty or non-numeric label, so nothing happens unless a profile is
        ' selected.
        If Val(lblidsueldos.Text) = 0 Then Exit Sub

        btnadd.Enabled = True
        tlnew.Enabled = False
        tlkill.Enabled = False
        tledit.Enabled = False
        dbsueldoslist.Enabled = False
        gpsueldo.Enabled = True
        ' Mode flag 2 marks an edit of an existing profile.
        nuevosueldo = 2
        ' Tag keeps the key as it was before editing, built as id, dash and upper-cased text, cut
        ' to 30 characters. For example, id 12 and text "base" give "12-BASE".
        txtdetallesueldo.Tag = Microsoft.VisualBasic.Left(Val(lblidsueldos.Text) & "-" & UCase(txtdetallesueldo.Text), 30)
        txtdetallesueldo.Focus()
    End Sub
    Private Sub EliminarSueldoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EliminarSueldoToolStripMenuItem.Click
        If Val(lblidsueldos.Text) = 0 Then Exit Sub

        Dim msg As String = MsgBox("¿Desea Eliminar el sueldo " & txtdetallesueldo.Text & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Sueldo")
        If msg = vbNo Then Exit Sub
        ' The key is built the same way but without UCase, and is matched exactly against
        ' emsueldotxt. For example, id 7 and "Mensual" give "7-Mensual". A True result, including
        ' a connection or query failure, blocks the delete.
        If RevisarInEmployes(Microsoft.VisualBasic.Left(Val(lblidsueldos.Text) & "-" & txtdetallesueldo.Text, 30)) = True Then
            MsgBox("¡No puede eliminar este sueldo ya que esta vinculado con algún empleado!", MsgBoxStyle.Exclamation, "Debe Desvincular sueldo de empleado antes de eliminar")
            Exit Sub
        End If
        ' The id passes through Val, so only a number reaches the SQL text. A True result from
        ' CrearVarios is treated as success.
        If CrearVarios("DELETE FROM emprofile where emprid=" & Val(lblidsueldos.Text) & ";", 0) = True Then
            MsgBox("¡Sueldo Eliminado Satisfactoriamente!", MsgBoxStyle.Information, "Eliminación de Perfiles de Sueldo")
            ' The profile list is reloaded and the edit fields are cleared, so no deleted id stays
            ' selected.
            Listar_Perfiles()
            tlkill.Enabled = False
            sueldoclear()
        Else
            MsgBox("¡Petición no realizada!", MsgBoxStyle.Information, "Error al Eliminar")
        End If
    End Sub
    ''' <summary>
    ''' Returns True when at least one employee row holds bfind, and also when the connection or
    ''' query fails. It returns False only when the query succeeds and none match.
    ''' </summary>
    Public Function RevisarInEmployes(bfind As String) As Boolean
        Dim conex As Boolean = False
        Dim RR As Boolean = False
        ' The server, credentials and database come from global settings.
        conex = ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)
        If conex = False Then
            ' A failed connection reports the key as in use, so callers refuse the delete instead
            ' of risking orphaned employee references.
            Return True
        End If
        ' MyData, MyCommand and MyAdapter are shared objects. Parameters are cleared before this
        ' query and again after it, so values from other queries cannot leak in.
        MyData = New DataTable()
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select emsueldotxt from employes where emsueldotxt=@bfind;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)

            Dim exist As Boolean = False

            If MyData.Rows.Count > 0 Then
                exist = True
            End If
            CN_Close(CoN)
            RR = exist
        Catch ex As Exception
            CN_Close(CoN)
            ' A query error also counts as linked, for the same reason as the connection failure.
            RR = True
        End Try
        MyCommand.Parameters.Clear()
        RevisarInEmployes = RR
    End Function
    ''' <summary>
    ''' Despite its name, this handler is wired to ndiasbonoB and recalculates the receipt.
    ''' </summary>
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ndiasbonoB.ValueChanged
        SumarReciboE()
    End Sub
    Private Sub chkdiasbonob_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdiasbonob.CheckedChanged
        If chkdiasbonob.CheckState = CheckState.Checked Then
            ndiasbonoB.Enabled = True
        Else
            ndiasbonoB.Enabled = False
            ' Resetting to 0 raises ValueChanged, so the bonus-B days drop out of the totals
            ' through SumarReciboE.
            ndiasbonoB.Value = 0
        End If

    End Sub

    Private Sub btnimprimirrecibo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnimprimirrecibo.Click
        ' A receipt prints only after payment is done, when Btnpagar1 is disabled, and while no
        ' save is pending.
        If Btnpagar1.Enabled = True Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        ' The packed strings must be built before Print_Recibo runs.
        PreprarDatosRecibo()
        Print_Recibo(True)
    End Sub
    Sub PreprarDatosRecibo()
        ' The 20 charge fields in order are: the quincena, count/total pairs, commissions and two
        ' bonus texts. Their positions matter to whatever splits them, so a £ inside any text
        ' would shift every later field.
        lbltcargos.Text = txtquincena.Text + "£" +
                          CStr(nhorasextrasf.Value) + "£" + lbltothorasestrasf.Text + "£" +
                          CStr(nhorasextrasad.Value) + "£" + lbltothorasadic.Text + "£" +
                          CStr(ndiasferi.Value) + "£" + lbltotdiasfer.Text + "£" +
                          CStr(ndiasbonoA.Value) + "£" + lbltotdiasbonoa.Text + "£" +
                          CStr(nhorasbonoA.Value) + "£" + lbltothorasbonoa.Text + "£" +
                          txtcomisionesAll.Text + "£" + CStr(ndiasbonoB.Value) + "£" + lbltotdiasbonoB.Text + "£" +
                          CStr(ndiasadic.Value) + "£" + lbltotdiasadic.Text + "£" +
                          txtbonificacionA.Text + "£" + txtbonificacionB.Text + "£" + CStr(nhorasextrasadnoche.Value) + "£" + lbltothorasadicnoche.Text

        ' There are 23 deduction fields: the debt discount, the absence days and hours pairs, then
        ' nine lblnv/lbltotvalor pairs.
        lbltdeduc.Text = txtdescuentadeuda.Text +
            "£" + CStr(ndiasfaltados.Value) + "£" + lbltotdiasfalta.Text +
        "£" + CStr(nhorasfaltadas.Value) + "£" + lbltothorasfalta.Text + "£" +
        lblnv1.Text + "£" + lbltotvalor1.Text +
        "£" + lblnv2.Text + "£" + lbltotvalor2.Text +
        "£" + lblnv3.Text + "£" + lbltotvalor3.Text +
        "£" + lblnv4.Text + "£" + lbltotvalor4.Text +
        "£" + lblnv5.Text + "£" + lbltotvalor5.Text +
        "£" + lblnv6.Text + "£" + lbltotvalor6.Text +
        "£" + lblnv7.Text + "£" + lbltotvalor7.Text +
        "£" + lblnv8.Text + "£" + lbltotvalor8.Text +
        "£" + lblnv9.Text + "£" + lbltotvalor9.Text
    End Sub
    ''' <summary>
    ''' Turns the receipt panel, both date pickers, cancel and pay on or off together.
    ''' </summary>
    Sub BloquearPanelesdeRecibo(ByVal trueo As Boolean)
        pnlrecibo.Enabled = trueo
        deldate.Enabled = trueo
        aldate.Enabled = trueo
        btnnocancel.Enabled = trueo
        Btnpagar1.Enabled = trueo
    End Sub
    Private Sub GroupBox2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ExportarListaDeEmpleadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportarListaDeEmpleadosToolStripMenuItem.Click
        If tlsalvar.Enabled = True Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub
        Dim SFD As New SaveFileDialog
        SFD.Title = "Exportar Listado de Empleados"
        ' A tab separator is passed whichever filter the user chooses.
        SFD.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If SFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim bien As Boolean = ExportarReporteS(db1, "Listado de Empleados", SFD.FileName, "", vbTab, False)
                If bien = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ImprimirListaDeEmpeadosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImprimirListaDeEmpeadosToolStripMenuItem.Click
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub
        Dim OPPRint As New OpcionPrint
        ' These are parallel arrays for eight columns: entry i gives column i's index, width, x
        ' positions and alignment of 0 or 1.
        Dim anynumber() As Integer = {0, 1, 2, 3, 4, 5, 6, 7}
        Dim anysize() As Integer = {80, 250, 100, 100, 100, 200, 100, 100}
        Dim anyposx() As Integer = {10, 90, 255, 105, 105, 105, 205, 105}
        Dim anyalig() As Integer = {0, 0, 0, 1, 0, 0, 0, 1}
        Dim showtitle As Boolean = False
        Dim ArrFields() As String = {"", "", "", "", "", "", "", ""}
        Dim anyposxfin() As Integer = {10, 90, 205, 105, 105, 105, 205, 105}
        ' The last row index, not the row count.
        Dim totrowsp As Integer = db1.Rows.Count - 1
        OPPRint.MadeReportPrinted(True, db1, totrowsp, "Listado de Empleados", "", 7, 8, True, anynumber, anysize, anyposx, anyalig, ArrFields, anyposxfin, 0, True)
    End Sub

    Private Sub deldate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles deldate.ValueChanged
        ' Recalculates only when the user changes the picker, not when code sets its value.
        If deldate.Focused = False Then Exit Sub
        SumarReciboE()
    End Sub

    Private Sub nhorasextrasadnoche_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nhorasextrasadnoche.ValueChanged
        SumarReciboE()
    End Sub

    Private Sub chkhorasadicnoche_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkhorasadicnoche.CheckedChanged
        If chkhorasadicnoche.CheckState = CheckState.Checked Then
            nhorasextrasadnoche.Enabled = True
        Else
            nhorasextrasadnoche.Enabled = False
            ' As with bonus B, resetting the value triggers a recalculation without the night
            ' hours.
            nhorasextrasadnoche.Value = 0
        End If

    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged

    End Sub
End Class
