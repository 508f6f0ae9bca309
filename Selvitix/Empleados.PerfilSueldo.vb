Imports MySql.Data.MySqlClient

Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Restricts typing in txtbonificacionB to digits, comma, period, Backspace and Enter. Period
    ''' and comma are first passed through Cambiadecimales, and its result is used as a character
    ''' code, so the decimal key that reaches the box is whatever that function returns. Any other
    ''' key is replaced with the null character, so the box inserts nothing.
    ''' </summary>
    Private Sub Txtne9_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtbonificacionB.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            ' Chr turns the number returned by Cambiadecimales back into the character that
            ' replaces the typed one.
            e.KeyChar = Chr(Cambiadecimales(CStr(e.KeyChar)))
        End If
        Select Case e.KeyChar
            Case ControlChars.Back, ControlChars.Cr, "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    ''' <summary>
    ''' The four checkbox handlers below all recompute through SumarReciboE. Which control each one
    ''' serves is set by its Handles clause, not by the method name: chk9 handles chkprv6.
    ''' </summary>
    Private Sub chk9_CheckedChanged(sender As Object, e As EventArgs) Handles chkprv6.CheckedChanged
        SumarReciboE()
    End Sub
    Private Sub chk10_CheckedChanged(sender As Object, e As EventArgs) Handles chkprv7.CheckedChanged
        SumarReciboE()
    End Sub
    Private Sub chk11_CheckedChanged(sender As Object, e As EventArgs) Handles chkprv8.CheckedChanged
        SumarReciboE()
    End Sub
    Private Sub chk12_CheckedChanged(sender As Object, e As EventArgs) Handles chkprv9.CheckedChanged
        SumarReciboE()
    End Sub
    ''' <summary>
    ''' Uses the same key filter as txtbonificacionB, applied to txtislr.
    ''' </summary>
    Private Sub Txtislr_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtislr.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(CStr(e.KeyChar)))
        End If
        Select Case e.KeyChar
            Case ControlChars.Back, ControlChars.Cr, "0", "1", "2", "3", "4", "5", "6", "7", "8", "9", ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub
    ''' <summary>
    ''' Unlike the bonus boxes further down, this handler has no focus test. Text set from code also
    ''' triggers SumarReciboE.
    ''' </summary>
    Private Sub Txtislr_TextChanged(sender As Object, e As EventArgs) Handles txtislr.TextChanged
        SumarReciboE()
    End Sub
    ''' <summary>
    ''' Each guard below ends the handler without a message, except the profile-configuration guard.
    ''' A payment is only prepared when an identifier is present, no employee edit is open, no
    ''' receipt is being prepared, the profile is not in edit mode and the debt is above zero.
    ''' </summary>
    Private Sub btnabonar_Click(sender As Object, e As EventArgs) Handles tlabonar.Click
        Dim Des As Short

        If txtrif.Text = "" Then Exit Sub
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub
        ' tlmodifperfil is disabled only while the salary-profile editor is open (see
        ' ToolStripButton7_Click), so this test stands in for "profile being configured".
        If tlmodifperfil.Enabled = False Then
            MsgBox("No puede ejecutar ningún cambio mientras se configura el perfil del módulo", MsgBoxStyle.Exclamation, "Perfil en configuración")
            Exit Sub
        End If

        ' The debt text goes through CDbl, so it must convert as a number. A debt of zero or less
        ' ends the handler quietly.
        If CDbl(txtdeuda.Text) <= 0 Then Exit Sub
        'ACCESO
        If Legaliza() = False Then Exit Sub

        Des = MsgBox("¿Confirme que Desea Abonar o pagar la Deuda de este Empleado?", vbQuestion + vbYesNo, "Abonos y Pagos a Deuda")
        If Des = vbNo Then Exit Sub

        ' The full debt is passed twice, as the third and ninth arguments. Val(txtrif.Text) reads
        ' only leading digits: "12345" gives 12345, but "V-12345" gives 0, while the raw text is
        ' passed alongside it.
        PrepararDocsIngresosNew(3, 1, CDbl(txtdeuda.Text), "Abono a Deuda de Empleado", "", "0", Main.LblFecaja.Text, 0, CDbl(txtdeuda.Text), 0, 0, 0, False, Val(txtrif.Text), txtrif.Text, DevMonedaID(Mone.ToString), OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(Monex1.ToString), False)
    End Sub
    Private Sub dbhis_MouseClick(sender As Object, e As MouseEventArgs) Handles dbhis.MouseClick

    End Sub
    ''' <summary>
    ''' Removes the selected payroll row, deletes the period file and then writes every remaining
    ''' row back through Reportar_Nomina. The file is rebuilt from the grid rather than edited in
    ''' place.
    ''' </summary>
    Private Sub EliminarRegistroDeNominaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EliminarRegistroDeNominaToolStripMenuItem.Click
        Dim Lug As String
        Dim k As Integer

        ' An empty grid ends the handler. The handler does not check that Slrow2, set elsewhere,
        ' points at an existing row.
        If dbnomina.RowCount = 0 Then Exit Sub
        dbnomina.Rows.RemoveAt(Slrow2)
        ' The period key is the expression date1.Value + date2.Value with slashes removed.
        ' Reportar_Nomina and Abrir_Nomina receive the same expression, so the file name and the
        ' rewritten period stay tied together.
        Lug = RutaMain.ToString + EmpFolder + "Cuentas\" + "NOM_" + Replace(Trim(date1.Value + date2.Value), "/", "") + ".em1"
        If My.Computer.FileSystem.FileExists(Lug) Then
            My.Computer.FileSystem.DeleteFile(Lug)
        End If
        ' Totals are recomputed by SumaNomina before the rows are written back.
        SumaNomina()
        For k = 0 To dbnomina.Rows.Count - 1
            ' Each line has 31 tab-separated fields in a fixed, non-sequential column order: 0–13,
            ' 16–24, 29, 30, 25–27, 14, 15, 28. Any code that reads these lines back must expect
            ' that order.
            Dim Vie As String = dbnomina.Item(0, k).Value & vbTab &
              dbnomina.Item(1, k).Value & vbTab &
              dbnomina.Item(2, k).Value & vbTab &
              dbnomina.Item(3, k).Value & vbTab &
              dbnomina.Item(4, k).Value & vbTab &
              dbnomina.Item(5, k).Value & vbTab &
              dbnomina.Item(6, k).Value & vbTab &
              dbnomina.Item(7, k).Value & vbTab &
              dbnomina.Item(8, k).Value & vbTab &
              dbnomina.Item(9, k).Value & vbTab &
              dbnomina.Item(10, k).Value & vbTab &
              dbnomina.Item(11, k).Value & vbTab &
              dbnomina.Item(12, k).Value & vbTab &
              dbnomina.Item(13, k).Value & vbTab &
              dbnomina.Item(16, k).Value & vbTab &
              dbnomina.Item(17, k).Value & vbTab &
              dbnomina.Item(18, k).Value & vbTab &
              dbnomina.Item(19, k).Value & vbTab &
              dbnomina.Item(20, k).Value & vbTab &
              dbnomina.Item(21, k).Value & vbTab &
              dbnomina.Item(22, k).Value & vbTab &
              dbnomina.Item(23, k).Value & vbTab &
              dbnomina.Item(24, k).Value & vbTab &
              dbnomina.Item(29, k).Value & vbTab &
              dbnomina.Item(30, k).Value & vbTab &
              dbnomina.Item(25, k).Value & vbTab &
              dbnomina.Item(26, k).Value & vbTab &
              dbnomina.Item(27, k).Value & vbTab &
              dbnomina.Item(14, k).Value & vbTab &
              dbnomina.Item(15, k).Value & vbTab &
              dbnomina.Item(28, k).Value

            ' Abrir_Nomina runs inside the loop, once after each row that Reportar_Nomina reports
            ' as written.
            If Reportar_Nomina(date1.Value + date2.Value, Vie) = True Then
                Abrir_Nomina(date1.Value + date2.Value)
            End If
        Next k
    End Sub

    ''' <summary>
    ''' Opens the salary-profile editor. It is refused while an employee edit (tlsalvar) is active,
    ''' because the two modes share the form.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles tlmodifperfil.Click
        If tlsalvar.Enabled = True Then
            MsgBox("¡Esta editando un Empleado debe cancelar dicho proceso antes de editar el perfil general!", MsgBoxStyle.Exclamation, "Editar Perfil")
            Exit Sub
        End If
        cmdsavelo.Enabled = True
        cmdcancelo.Enabled = True
        ' Disabling tlmodifperfil marks profile-edit mode. btnabonar_Click reads this state.
        tlmodifperfil.Enabled = False
        tlg1.Enabled = True
        gp2.Enabled = True
        tlnew.Enabled = True
        ' sueldoclear also resets nuevosueldo to 0 and the profile id to 0, so the editor starts
        ' in insert mode.
        sueldoclear()
        dbsueldoslist.Enabled = True
    End Sub
    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles cmdsavelo.Click
        ' nuevosueldo is set to 1 only by SueldoToolStripMenuItem_Click. While a new salary entry
        ' is open, saving must go through btnadd instead.
        If nuevosueldo > 0 Then
            MsgBox("¡Para Crear o modificar un perfil de sueldo utilice el boton añadir!", MsgBoxStyle.Exclamation, "Función Incorrecta")
            Exit Sub
        End If
        ' The sixteen fields txp1–txp8 and txa1–txa8 are checked in order. The first one that is
        ' not numeric gets focus and the save stops. IsNumeric is False for empty text, so blank
        ' fields also block the save.
        If Not IsNumeric(txp1.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txp1.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txp2.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txp2.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txp3.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txp3.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txp4.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txp4.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txp5.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txp5.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txp6.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txp6.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txp7.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txp7.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txp8.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txp8.Focus()
            Exit Sub

        ElseIf Not IsNumeric(txa1.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txa1.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txa2.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txa2.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txa3.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txa3.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txa4.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txa4.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txa5.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txa5.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txa6.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txa6.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txa7.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txa7.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txa8.Text) Then
            MsgBox("¡El campo debe ser numérico!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txa8.Focus()
            Exit Sub

        End If

        ' Saving calls CONF_perfil_closed before CONF_Perfil_Open, while cancelling calls only
        ' CONF_Perfil_Open. The CONF_perfil_closed call is the only difference between save and
        ' cancel.
        CONF_perfil_closed()
        CONF_Perfil_Open()
        ' Puts the toolbar back in the same non-edit state that cmdcancelo_Click sets.
        cmdsavelo.Enabled = False
        cmdcancelo.Enabled = False
        tlmodifperfil.Enabled = True
        gpsueldo.Enabled = False

        tlg1.Enabled = False
        gp2.Enabled = False
        tlnew.Enabled = False
        tlkill.Enabled = False
        tledit.Enabled = False
        sueldoclear()
    End Sub
    Private Sub cmdcancelo_Click(sender As Object, e As EventArgs) Handles cmdcancelo.Click
        If tlsalvar.Enabled = True Then
            MsgBox("¡Esta editando un Empleado, debe cancelar dicho proceso antes de editar el perfil general!", MsgBoxStyle.Exclamation, "Editar Perfil")
            Exit Sub
        End If
        cmdsavelo.Enabled = False
        cmdcancelo.Enabled = False
        tlmodifperfil.Enabled = True
        tlg1.Enabled = False
        gp2.Enabled = False
        tlnew.Enabled = False
        tlkill.Enabled = False
        tledit.Enabled = False
        gpsueldo.Enabled = False

        ' The form is cleared before CONF_Perfil_Open runs, so the reload fills empty controls.
        sueldoclear()
        CONF_Perfil_Open()

    End Sub
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        Dim proc As Boolean
        Dim Msg As String = ""
        ' IsNumeric runs before the CDbl zero test, so the conversion only sees text that passed
        ' it. Only an exact zero is rejected as the base amount.
        If txtdetallesueldo.Text = "" Then
            MsgBox("¡Debe especificar una descripción válida!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtdetallesueldo.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txtsueldobase.Text) Then
            MsgBox("El Total Sueldo Base debe ser númerico", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtsueldobase.Focus()
            Exit Sub
        ElseIf CDbl(txtsueldobase.Text) = 0 Then
            MsgBox("El Total Sueldo Base debe ser mayor a cero", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtsueldobase.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txbono1.Text) Then
            MsgBox("El Monto del Bono A debe ser númerico", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txbono1.Focus()
            Exit Sub
        ElseIf Not IsNumeric(txbono2i.Text) Then
            MsgBox("El Monto del Bono B debe ser númerico", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txbono2i.Focus()
            Exit Sub
        End If

        ' A profile id above zero selects UPDATE. sueldoclear sets the id to 0, which means
        ' insert.
        If Val(lblidsueldos.Text) > 0 Then 'modificar
            ' The description is uppercased, then apostrophes and hyphens are removed, then it is
            ' escaped. Numbers go through CDbl and a comma-to-dot replace: under a comma-decimal
            ' culture "1500,5" becomes 1500.5 in the SQL. The bono3 and count fields are reset to
            ' 0 on every update.
            If CrearVarios("UPDATE emprofile SET " + "emprdet='" + MySqlHelper.EscapeString(Replace(Replace(txtdetallesueldo.Text.ToUpper, "'", ""), "-", "")) + "',emprtotals=" + Replace(CDbl(txtsueldobase.Text), ",", ".") + ",emprdiasxsemanas=" & Val(ndiasxsemana.Value) & ",emprhorasxdia=" & Val(nhorasxdia.Value) & ",emprbono1=" + Replace(CDbl(txbono1.Text), ",", ".") + ",emprbono2=" + Replace(CDbl(txbono2i.Text), ",", ".") + ",emprbono3=0,emprcount=0" + " where emprid=" & Val(lblidsueldos.Text) & ";", 0) = True Then
                proc = True
                Msg = "¡Sueldo " + txtdetallesueldo.Text + ", Modificado satisfactoriamente!"

                ' A non-empty Tag holds the text employees were linked to before the change. Those
                ' employee records are renamed to the new "id-DESCRIPTION" text, for example id 7
                ' with "Chofer-A" gives "7-CHOFERA". Hyphens are stripped from the description, so
                ' the only hyphen left is the separator. Both sides are cut to 30 characters. The
                ' result of this second update does not affect proc.
                If txtdetallesueldo.Tag <> "" Then
                    'detalle nuevo(concatenado con el id)
                    Dim Det As String = Val(lblidsueldos.Text) & "-" & Replace(Replace(txtdetallesueldo.Text.ToUpper, "'", ""), "-", "")
                    'actualizar perfil de empleados
                    CrearVarios("UPDATE employes SET " + "emsueldotxt='" + MySqlHelper.EscapeString(Strings.Left(Det, 30)) + "' where emsueldotxt='" + MySqlHelper.EscapeString(Strings.Left(CStr(txtdetallesueldo.Tag), 30)) + "';", 0)
                End If
            Else
                proc = False
            End If
        Else  'nuevo registro
            ' New profiles always start with bono3 and count set to 0.
            If CreatePerfilSueldo(txtdetallesueldo.Text.ToUpper, CDbl(txtsueldobase.Text), Val(ndiasxsemana.Value), Val(nhorasxdia.Value), CDbl(txbono1.Text), CDbl(txbono2i.Text), 0, 0) = True Then
                Msg = "¡Sueldo " + txtdetallesueldo.Text + ", Creado satisfactoriamente!"
                proc = True
            Else
                proc = False
            End If
        End If
        If proc = True Then
            MsgBox(Msg, MsgBoxStyle.Information, "Resultado Satisfactorio")
        Else
            MsgBox("¡Error al procesar los datos del sueldo: " + txtdetallesueldo.Text + "!", MsgBoxStyle.Information, "Acción fallida")
        End If
        ' After success or failure, the editor is reset, the list is reloaded and btnadd is
        ' disabled until a new entry is started.
        sueldoclear()
        tlnew.Enabled = True
        dbsueldoslist.Enabled = True
        gpsueldo.Enabled = False
        Listar_Perfiles()
        btnadd.Enabled = False
    End Sub
    ''' <summary>
    ''' Builds the INSERT with the same cleaning and decimal handling as the update in btnadd_Click,
    ''' for example CStr(2.5) giving "2,5" becomes 2.5. It returns True only when CrearVarios does.
    ''' </summary>
    Function CreatePerfilSueldo(ByVal emprdet As String, ByVal emprtotals As Double, ByVal emprdiasxsemanas As Integer, ByVal emprhorasxdia As Integer, ByVal emprbono1 As Double, ByVal emprbono2 As Double, ByVal emprbono3 As Double, ByVal emprcount As Integer) As Boolean
        If CrearVarios("INSERT INTO emprofile(" + "emprdet,emprtotals,emprdiasxsemanas,emprhorasxdia,emprbono1,emprbono2,emprbono3,emprcount) VALUES ('" + MySqlHelper.EscapeString(Replace(Replace(emprdet, "'", ""), "-", "")) + "'," + Replace(CStr(emprtotals), ",", ".") + "," + CStr(emprdiasxsemanas) + "," + CStr(emprhorasxdia) + "," + Replace(CStr(emprbono1), ",", ".") + "," + Replace(CStr(emprbono2), ",", ".") + "," + Replace(CStr(emprbono3), ",", ".") + "," + CStr(emprcount) + ");", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Clearing the Tag and setting the id to 0 put btnadd back on the insert path. The defaults
    ''' are 5 days per week and 8 hours per day.
    ''' </summary>
    Sub sueldoclear()

        nuevosueldo = 0
        txtdetallesueldo.Tag = ""
        lblidsueldos.Text = 0
        txtdetallesueldo.Text = ""
        txtsueldobase.Text = ""
        ndiasxsemana.Value = 5
        nhorasxdia.Value = 8
        txbono1.Text = ""
        txbono2i.Text = ""
        ' Calsuma must be called here because the change handlers below only recompute when their
        ' control has focus, and values set from code would otherwise leave the total stale.
        Calsuma()
    End Sub

    ''' <summary>
    ''' Starts a new salary entry. The list is disabled so no row can be loaded in the middle of the
    ''' entry, and nuevosueldo = 1 blocks cmdsavelo until btnadd finishes.
    ''' </summary>
    Private Sub SueldoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SueldoToolStripMenuItem.Click
        btnadd.Enabled = True
        sueldoclear()
        dbsueldoslist.Enabled = False
        gpsueldo.Enabled = True
        nuevosueldo = 1
        tlnew.Enabled = False
        txtdetallesueldo.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves on to the first bonus field.
    ''' </summary>
    Private Sub nh1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles nhorasxdia.KeyPress
        If e.KeyChar = Chr(13) Then
            txbono1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Calsuma runs only while the changed field itself has focus. Values set from code are not
    ''' recomputed here.
    ''' </summary>
    Private Sub nh1_ValueChanged(sender As Object, e As EventArgs) Handles nhorasxdia.ValueChanged
        ' ContainsFocus is used rather than Focused because it also counts the focused edit box
        ' inside the numeric control.
        If nhorasxdia.ContainsFocus = True Then
            Calsuma()
        End If
    End Sub

    Private Sub Txbono1_TextChanged(sender As Object, e As EventArgs) Handles txbono1.TextChanged
        If txbono1.Focused = True Then
            Calsuma()
        End If
    End Sub
    Private Sub Txbono2i_TextChanged(sender As Object, e As EventArgs) Handles txbono2i.TextChanged
        If txbono2i.Focused = True Then
            Calsuma()
        End If
    End Sub

    Private Sub Txtdetallesueldo_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdetallesueldo.KeyPress
        If e.KeyChar = Chr(13) Then
            txtsueldobase.Focus()
        End If
    End Sub
    ''' <summary>
    ''' slrow3 stores the clicked row for laccion3. Both Click and CellClick update it.
    ''' </summary>
    Private Sub dbsueldoslist_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dbsueldoslist.CellClick
        If dbsueldoslist.RowCount = 0 Then Exit Sub
        slrow3 = dbsueldoslist.CurrentRow.Index
    End Sub
    Private Sub dbsueldoslist_Click(sender As Object, e As EventArgs) Handles dbsueldoslist.Click
        If dbsueldoslist.Rows.Count = 0 Then Exit Sub
        slrow3 = dbsueldoslist.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Loads the row remembered in slrow3, not necessarily the row under the pointer.
    ''' </summary>
    Private Sub dbsueldoslist_DoubleClick(sender As Object, e As EventArgs) Handles dbsueldoslist.DoubleClick
        If dbsueldoslist.Rows.Count = 0 Then Exit Sub
        laccion3()
    End Sub
    ''' <summary>
    ''' Uses the same employee-edit and receipt guards as btnabonar_Click. Column 0 of the row gives
    ''' the id for GetSueldosID, and edit, delete and new are enabled only when that lookup returns
    ''' True.
    ''' </summary>
    Private Sub laccion3()
        If tlsalvar.Enabled = True Then Exit Sub
        If lblestado.Text = "Preparando Recibo" Then Exit Sub

        If GetSueldosID(Val(dbsueldoslist.Item(0, slrow3).Value)) = True Then
            tledit.Enabled = True
            tlkill.Enabled = True
            tlnew.Enabled = True
        End If

    End Sub

End Class
