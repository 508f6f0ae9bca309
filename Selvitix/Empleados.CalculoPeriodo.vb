' Works out pay period dates for an employee form and saves the employee record to MySQL.
' CalculoelPeriodo fills the deldate and aldate pickers, the period label and the month
' accumulator from a reference date and the chosen pay frequency. The save handler checks the
' fields in a fixed order, then builds an INSERT or an UPDATE depending on the form-level nuevo
' flag. Every text value passes through TextoSql, and every amount passes through CDbl with its
' decimal comma turned into a dot. On success it reloads the employee, locks the form and
' refreshes the list.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    Public Sub CalculoelPeriodo(lafechacalculo As String)
        'esto calcula el periodo DEL ... AL ... incluyendo cambios de mes
        If lafechacalculo = "" Then lafechacalculo = Main.LblFecaja.Text
        If Val(TXTPERIODITO.Text) = 0 Then TXTPERIODITO.Text = 1
        If cmbperiodo.Text = "Mensual" Then
            Dim DT1 As DateTime = EformatTime(lafechacalculo)
            Dim DT11 As DateTime
            ' CDate reads this day/month/year string under the current culture, so it relies on a
            ' day-first order. For 20/01 the period becomes 01/01 to the month end returned by
            ' Fin_del_Mes.
            DT11 = CDate("01/" & DT1.Month & "/" & DT1.Year)
            deldate.Value = DT11
            aldate.Value = Fin_del_Mes(DT1)
            lblperiodo.Text = "1"
            txtacumulamonth.Text = 0
        ElseIf cmbperiodo.Text = "Quincenal" Then
            ' A value of 1 produces the second half of the reference month, from the 16th to the
            ' month end, labelled 2. The accumulator is left untouched here, so the month keeps
            ' adding up.
            If Val(TXTPERIODITO.Text) = 1 Then
                Dim DT1 As DateTime = EformatTime(lafechacalculo)
                Dim DT11 As DateTime
                DT11 = CDate("16/" & DT1.Month & "/" & DT1.Year)
                deldate.Value = DT11
                aldate.Value = Fin_del_Mes(DT1)
                lblperiodo.Text = "2"
            Else
                Dim DT1 As DateTime = EformatTime(lafechacalculo)
                ' Adding 15 days moves into the next month when the reference date is past
                ' mid-month. 20/01 plus 15 is 04/02, giving 01/02 to 15/02, while 05/01 gives
                ' 20/01 and stays in January.
                Dim DT2 As DateTime = DateAdd(DateInterval.Day, 15, DT1)
                Dim DT11 As DateTime
                Dim DT12 As DateTime
                DT11 = CDate("01/" & DT2.Month & "/" & DT2.Year)
                deldate.Value = DT11
                DT12 = CDate("15/" & DT2.Month & "/" & DT2.Year)
                aldate.Value = DT12
                lblperiodo.Text = "1"
                txtacumulamonth.Text = 0
            End If
        ElseIf cmbperiodo.Text = "Semanal" Then
            deldate.Text = lafechacalculo
            ' After a fourth week the count restarts at 1 and the month accumulator is cleared.
            ' Otherwise the week number in the label goes up by one.
            If Val(TXTPERIODITO.Text) = 4 Then
                lblperiodo.Text = "1"
                txtacumulamonth.Text = 0
            Else
                lblperiodo.Text = Val(lblperiodo.Text) + 1
            End If
            ' The end date is seven days after the start date read back from the picker, so 01/03
            ' gives 08/03.
            Dim DT2 As DateTime = DateAdd(DateInterval.Day, 7, CDate(deldate.Text))
            aldate.Value = DT2
        End If
    End Sub

    ''' <summary>
    ''' Each check stops at the first missing or invalid field and focuses a control for it. The
    ''' salary checks focus the combo box, not the amount box. The &lt;= 0 comparisons run only
    ''' after IsNumeric passed, so the text converts to a number.
    ''' </summary>
    Private Sub cmdsalvar_Click(sender As System.Object, e As System.EventArgs) Handles tlsalvar.Click
        If txtnombre.Text = "" Then
            MsgBox("¡Falta el Nombre del Empleado!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
        ElseIf txtrif.Text = "" Then
            MsgBox("¡Falta el " & IDpais.ToString() & " del Empleado!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrif.Focus()
        ElseIf txtdir.Text = "" Then
            MsgBox("¡Falta la Dirección del Empleado!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtdir.Focus()
        ElseIf Not IsNumeric(txtsueldo.Text) Then
            MsgBox("¡Falta el Monto del Salario Mensual!", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbsueldo.Focus()
        ElseIf txtsueldo.Text <= 0 Then
            MsgBox("¡Falta el Monto del Salario Mensual!", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbsueldo.Focus()
        ElseIf Not IsNumeric(txtquincena.Text) Then
            MsgBox("¡Falta Especificar el Periodo de Trabajo!", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbperiodo.Focus()
        ElseIf txtquincena.Text <= 0 Then
            MsgBox("¡Falta Especificar el Periodo de Trabajo!", MsgBoxStyle.Exclamation, "Datos incompletos")
            cmbperiodo.Focus()
        Else
            If Not IsNumeric(txtislr.Text) Then txtislr.Text = 0
            ' CheckState 1 is Checked, so a checked chkprv9 requires a positive ISLR percentage. A
            ' blank ISLR was turned into 0 just above and fails this check.
            If chkprv9.CheckState = 1 And txtislr.Text <= 0 Then
                MsgBox("¡Debe especificar un porcentaje de ISLR!", MsgBoxStyle.Exclamation, "Datos incompletos")
                chkprv9.Focus()
                Exit Sub
            End If
            ' The e-mail is optional and is only validated when it is filled in.
            If txtcorreo.Text <> "" Then If Not CheckMail(txtcorreo) Then txtcorreo.Focus() : Exit Sub
            If nuevo = 1 Then ' Creacion de nuevo Empleado
                ' Blank or non-numeric amounts become 0, like ISLR above.
                If Not IsNumeric(txtdeuda.Text) Then txtdeuda.Text = 0
                If Not IsNumeric(txtultimopagoS.Text) Then txtultimopagoS.Text = 0
                If Not IsNumeric(txtdiasfaltados.Text) Then txtdiasfaltados.Text = 0
                If Not IsNumeric(txtHorasDescon.Text) Then txtHorasDescon.Text = 0
                ' The RIF is uppercased with its dots and hyphens removed. Amounts go through CDbl
                ' and then swap a comma for a dot, so 1500,5 is written as 1500.5. Checkbox states
                ' are stored as their integer values, emperi2 is empty, and emince and emrec1
                ' start at 0.
                If CrearVarios("INSERT INTO employes(emNombre,emrif,emdir,emtelefono,emcorreo,emobserva,emsueldotxt,emperiod,emperi1,emperi2,emfechainicio,emfechavacaciones,emotro,emsueldobase,emdeudaactual,emafavor,emotros,emcostodiario,emdiastrabaj,emdiasextra,emdiasdeuda,emdiasfalse,emseguro,emseguro1,emince,emince1,emrec,emrec1) VALUES ('" & TextoSql(txtnombre.Text.ToUpper) & "','" & TextoSql(Replace(Replace(txtrif.Text.ToUpper, ".", ""), "-", "")) & "','" & TextoSql(txtdir.Text.ToUpper) & "','" & TextoSql(txttel.Text.ToUpper) & "','" & TextoSql(txtcorreo.Text.ToLower) & "','" & TextoSql(txtobserva.Text) & "','" & TextoSql(Strings.Left(cmbsueldo.Text, 30)) & "','" & TextoSql(cmbperiodo.Text) & "','" & TextoSql(txtperiodoAntes.Text) & "','" & "" & "','" & FechaFormatedYMD(txtfecini.Text) & "','" & FechaFormatedYMD(TXTFECHAVACACION.Text) & "'," & Replace(CDbl(txtquincena.Text), ",", ".") & "," & Replace(CDbl(txtsueldo.Text), ",", ".") & "," & Replace(CDbl(txtdeuda.Text), ",", ".") & "," & Replace(CDbl(txtultimopagoS.Text), ",", ".") & "," & Replace(CDbl(txtdiasfaltados.Text), ",", ".") & "," & Replace(CDbl(txtHorasDescon.Text), ",", ".") & "," & chkprv1.CheckState & "," & chkprv2.CheckState & "," & chkprv3.CheckState & "," & chkdivide.CheckState & "," & chkprv4.CheckState & "," & chkprv5.CheckState & "," & 0 & "," & chkprv9.CheckState & "," & Replace(CDbl(txtislr.Text), ",", ".") & "," & 0 & ");", 0) Then
                    MsgBox("Empleado Creado satisfactoriamente", MsgBoxStyle.Information, "Empleados")
                    FindEmploy(txtrif.Text)
                Else
                    ' On failure the sub exits before the reset below, so the form stays in edit
                    ' mode with the entered data.
                    MsgBox("¡Imposible Guardar Datos!", MsgBoxStyle.Information, "¡Existe algún valor incorrecto!")
                    Exit Sub
                End If
            ElseIf nuevo = 2 Then '     Modificacion de Empleado
                ' The WHERE clause uses the RIF kept in txtrif.Tag, so the RIF itself can be
                ' changed by this update. Unlike the insert, emince takes TXTPERIODITO and
                ' observations are uppercased. The debt, last payment, absence and hours fields
                ' are not written.
                If CrearVarios("UPDATE employes SET emNombre='" & TextoSql(txtnombre.Text.ToUpper) & "',emrif='" & TextoSql(Replace(Replace(txtrif.Text.ToUpper, ".", ""), "-", "")) & "',emdir='" & TextoSql(txtdir.Text.ToUpper) & "',emtelefono='" & TextoSql(txttel.Text.ToUpper) & "',emcorreo='" & TextoSql(txtcorreo.Text.ToLower) & "',emobserva='" & TextoSql(txtobserva.Text.ToUpper) & "',emsueldotxt='" & TextoSql(Strings.Left(cmbsueldo.Text, 30)) & "',emperiod='" & TextoSql(cmbperiodo.Text) & "',emfechainicio='" & FechaFormatedYMD(txtfecini.Text) & "',emotro=" & Replace(CDbl(txtquincena.Text), ",", ".") & ",emsueldobase=" & Replace(CDbl(txtsueldo.Text), ",", ".") & ",emdiastrabaj=" & chkprv1.CheckState & ",emdiasextra=" & chkprv2.CheckState & ",emdiasdeuda=" & chkprv3.CheckState & ",emdiasfalse=" & chkdivide.CheckState & ",emseguro=" & chkprv4.CheckState & ",emseguro1=" & chkprv5.CheckState & ",emince=" & Val(TXTPERIODITO.Text) & ",emince1=" & chkprv9.CheckState & ",emrec=" & Replace(CDbl(txtislr.Text), ",", ".") & ",emfechavacaciones='" & FechaFormatedYMD(TXTFECHAVACACION.Text) & "' where emrif ='" & TextoSql(CStr(txtrif.Tag)) & "';", 0) Then
                    MsgBox("Empleado Modificado satisfactoriamente", MsgBoxStyle.Information, "Empleados")
                    FindEmploy(txtrif.Text)
                Else
                    MsgBox("¡Imposible Guardar Datos!", MsgBoxStyle.Information, "¡Existe algún valor incorrecto!")
                    Exit Sub
                End If
            End If
            ' Reached after a successful save, or directly when nuevo is neither 1 nor 2. It locks
            ' the fields, clears the mode flag and refreshes the employee list.
            Bloq(True)
            nuevo = 0
            TabC3.SelectTab(0)
            lblestado.Text = "Empleado Almacenado"
            Listar_Empleados("")
            Text = "Nómina de Empleados"
            If txtrif.Text <> "" Then Iconosact(True)
        End If
    End Sub

    Private Shared Function TextoSql(valor As String) As String
        ' Single quotes are removed outright rather than escaped, so O'Neil is stored as ONeil.
        ' MySqlHelper.EscapeString then escapes any remaining special characters, such as
        ' backslashes.
        Return MySqlHelper.EscapeString(valor.Replace("'", ""))
    End Function

End Class
