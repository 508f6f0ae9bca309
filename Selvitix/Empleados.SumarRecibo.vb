' Builds an employee pay receipt on the form. SumarReciboE reads rates, surcharge percentages and
' quantities from controls, writes each earning and deduction line into label totals, then reads
' those labels back to get gross pay, deductions and net pay. ClearReciboE zeroes every input and
' line total and then recomputes. Spinner and text-change handlers rerun the computation whenever
' a quantity changes. Check box handlers enable or zero their paired input, and key-press handlers
' filter what can be typed. The controls themselves are the only shared state, with labels serving
' as intermediate storage between steps.
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Imports System.Media
Imports System.Drawing.Printing
Imports Selvitix.PageNumberAndTotal


Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when a RIF is entered and the state label reads exactly "Preparando Recibo". All
    ''' work is inside Try, so a failed conversion shows one message and leaves the labels written
    ''' before the failure with their new values.
    ''' </summary>
    Public Sub SumarReciboE()
        If txtrif.Text = "" Then Exit Sub
        If lblestado.Text <> "Preparando Recibo" Then Exit Sub
        Try
            Dim SALTOTAL, TOTDES, SUELDO_TOTAL As Double
            ' Appending "-" makes sure Split returns at least two parts, so En(0) exists even when
            ' the combo has no dash. For example, "12-Base" gives "12", while an empty combo gives
            ' "", which Val turns into 0 and the method exits.
            Dim En As String() = Split(cmbsueldo.Text & "-", "-")
            If Val(En(0)) = 0 Then
                Exit Sub
            End If
            ' If GetSueldosID returns False, the method stops before any of the rate labels are
            ' read.
            If Not GetSueldosID(CInt(En(0))) Then Exit Sub

            Dim SalBase, Salminimo, costoporhora, costoporhora150, costoporhora200, costoporminutin, Diaferiadoo, costopordia, DIAS_ADIC_OBLIGATORIOS As Double
            ' The daily cost is the unit price for additional days and absent days, and it is the
            ' base for the holiday rate. Non-numeric text leaves it at 0.
            If IsNumeric(lblcostopordia.Text) Then DIAS_ADIC_OBLIGATORIOS = CDbl(lblcostopordia.Text)
            If IsNumeric(lblcostoporhora.Text) Then costoporhora = CDbl(lblcostoporhora.Text)

            ' The surcharge percent is divided by 100 and added to 1. A value of 50 gives 1.50,
            ' so an hourly cost of 10 becomes 15.
            If IsNumeric(lblcostoporhora.Text) Then costoporhora150 = CDbl(lblcostoporhora.Text) * (1 + System.Convert.ToDouble(numax2.Value) / 100)
            ' Same scaling as the line above but with numax4; this rate prices night additional
            ' hours.
            If IsNumeric(lblcostoporhora.Text) Then costoporhora200 = CDbl(lblcostoporhora.Text) * (1 + System.Convert.ToDouble(numax4.Value) / 100)
            ' Holiday rate is the daily cost raised by the numax3 percent. For example, 40 per day
            ' with 100 gives 80 per holiday.
            Diaferiadoo = DIAS_ADIC_OBLIGATORIOS * (1 + System.Convert.ToDouble(numax3.Value) / 100)
            Dim bono1, bono2i As Double
            If IsNumeric(txbono1.Text) Then bono1 = CDbl(txbono1.Text)
            If IsNumeric(txbono2i.Text) Then bono2i = CDbl(txbono2i.Text)

            ' Writing 0 first means CDbl on the next line cannot fail on blank or non-numeric
            ' text.
            If Not IsNumeric(txtsueldobase.Text) Then txtsueldobase.Text = 0
            SalBase = CDbl(txtsueldobase.Text)

            Dim horas_trabajo_semana As Double
            ' This conversion has no IsNumeric guard, so non-numeric text here goes straight to
            ' the Catch.
            horas_trabajo_semana = CDbl(lblhorasporsemana.Text)
            ' Spreads bono1 over the daily hours to give an hourly bonus. For example, 80 over 8
            ' hours gives 10 per bonus hour. Double division by a zero spinner gives Infinity
            ' rather than an exception.
            Dim bono2 As Double = bono1 / System.Convert.ToDouble(nhorasxdia.Value)

            ' Weekly hours above the numax1 limit become overtime, scaled to the pay period. For
            ' example, 48 hours with a limit of 44 gives 4 extra hours: 4 for Semanal, 8 for
            ' Quincenal, 16 for Mensual. Any other period text leaves the spinner as it was, but
            ' the box is still checked.
            If horas_trabajo_semana > System.Convert.ToDouble(numax1.Value) Then
                Dim extras As Double
                extras = horas_trabajo_semana - System.Convert.ToDouble(numax1.Value)
                chkhorasextraf.CheckState = CheckState.Checked
                If cmbperiodo.Text = "Quincenal" Then
                    ' Setting Value raises nhorasextrasf.ValueChanged, which calls SumarReciboE
                    ' again before this call continues. A value above the spinner's Maximum throws
                    ' ArgumentOutOfRangeException, which lands in the Catch.
                    nhorasextrasf.Value = extras * 2
                ElseIf cmbperiodo.Text = "Semanal" Then
                    horas_trabajo_semana = CDbl(lblhorasporsemana.Text)
                    nhorasextrasf.Value = extras
                ElseIf cmbperiodo.Text = "Mensual" Then
                    nhorasextrasf.Value = extras * 4
                End If
            Else
                chkhorasextraf.CheckState = CheckState.Unchecked
                nhorasextrasf.Value = 0
            End If

            ' Regular overtime and the additional hours below both use the numax2 surcharge rate.
            ' Night hours use the numax4 rate instead.
            If chkhorasextraf.CheckState = CheckState.Checked Then
                lbltothorasestrasf.Text = My_Formati(System.Convert.ToDouble(nhorasextrasf.Value) * costoporhora150, DecTot, 0)
            Else : lbltothorasestrasf.Text = 0
            End If

            If chkhorasadic.CheckState = CheckState.Checked Then
                lbltothorasadic.Text = My_Formati(System.Convert.ToDouble(nhorasextrasad.Value) * costoporhora150, DecTot, 0)
            Else : lbltothorasadic.Text = 0
            End If

            If chkhorasadicnoche.CheckState = CheckState.Checked Then
                lbltothorasadicnoche.Text = My_Formati(System.Convert.ToDouble(nhorasextrasadnoche.Value) * costoporhora200, DecTot, 0)
            Else : lbltothorasadicnoche.Text = 0
            End If

            If chkdiasadic.CheckState = CheckState.Checked Then
                lbltotdiasadic.Text = My_Formati(System.Convert.ToDouble(ndiasadic.Value) * DIAS_ADIC_OBLIGATORIOS, DecTot, 0)
            Else : lbltotdiasadic.Text = 0
            End If

            If chkdiasfer.CheckState = CheckState.Checked Then
                lbltotdiasfer.Text = My_Formati(System.Convert.ToDouble(ndiasferi.Value) * Diaferiadoo, DecTot, 0)
            Else : lbltotdiasfer.Text = 0
            End If

            ' Bonus A days are priced at bono1 per day, and bonus A hours at the derived hourly
            ' bono2.
            If chkdiasbonoa.CheckState = CheckState.Checked Then
                lbltotdiasbonoa.Text = My_Formati(System.Convert.ToDouble(ndiasbonoA.Value) * bono1, DecTot, 0)
            Else : lbltotdiasbonoa.Text = 0
            End If

            If chkhorasbonoa.CheckState = CheckState.Checked Then
                lbltothorasbonoa.Text = My_Formati(System.Convert.ToDouble(nhorasbonoA.Value) * bono2, DecTot, 0)
            Else : lbltothorasbonoa.Text = 0
            End If

            If chkdiasbonob.CheckState = CheckState.Checked Then
                lbltotdiasbonoB.Text = My_Formati(System.Convert.ToDouble(ndiasbonoB.Value) * bono2i, DecTot, 0)
            Else : lbltotdiasbonoB.Text = 0
            End If

            ' Commissions and the two bonifications are amounts typed by hand, not computed.
            ' Forcing them to 0 when unchecked or non-numeric lets the sum below apply CDbl to
            ' every field.
            If chkcomisiones.CheckState = CheckState.Checked Then
                If Not IsNumeric(txtcomisionesAll.Text) Then txtcomisionesAll.Text = 0
            Else : txtcomisionesAll.Text = 0
            End If

            If chkbonificaciona.CheckState = CheckState.Checked Then
                If Not IsNumeric(txtbonificacionA.Text) Then txtbonificacionA.Text = 0
            Else : txtbonificacionA.Text = 0
            End If

            If chkbonificacionb.CheckState = CheckState.Checked Then
                If Not IsNumeric(txtbonificacionB.Text) Then txtbonificacionB.Text = 0
            Else : txtbonificacionB.Text = 0
            End If

            ' Gross pay is the period base in txtquincena plus every earnings line. The formatted
            ' label text is read back here, so each label must hold text that CDbl accepts.
            SUELDO_TOTAL = CDbl(txtquincena.Text) + CDbl(lbltothorasestrasf.Text) + CDbl(lbltothorasadicnoche.Text) + CDbl(lbltothorasadic.Text) + CDbl(lbltotdiasfer.Text) + CDbl(lbltotdiasbonoa.Text) + CDbl(lbltothorasbonoa.Text) + CDbl(lbltotdiasbonoB.Text) + CDbl(txtcomisionesAll.Text) + CDbl(lbltotdiasadic.Text) + CDbl(txtbonificacionA.Text) + CDbl(txtbonificacionB.Text)
            lbltotalcargosr.Text = My_Formati(SUELDO_TOTAL, DecTot, 1)

            If chkdescdeuda.CheckState = CheckState.Checked Then
                If Not IsNumeric(txtdescuentadeuda.Text) Then txtdescuentadeuda.Text = 0
            Else : txtdescuentadeuda.Text = 0
            End If

            ' Absences are charged at the plain daily and hourly costs, with no surcharge applied.
            If chkdiasfalta.CheckState = CheckState.Checked Then
                lbltotdiasfalta.Text = My_Formati(System.Convert.ToDouble(ndiasfaltados.Value) * DIAS_ADIC_OBLIGATORIOS, DecTot, 1)
            Else : lbltotdiasfalta.Text = 0
            End If

            If chkhorasfalta.CheckState = CheckState.Checked Then
                lbltothorasfalta.Text = My_Formati(System.Convert.ToDouble(nhorasfaltadas.Value) * costoporhora, DecTot, 1)
            Else : lbltothorasfalta.Text = 0
            End If

            ' Slots 1 to 5 apply only when their lblnv value is above 0. The first character of
            ' the paired combo picks the mode passed to RET_CALCULO: for example, "2 …" gives 2,
            ' and a non-digit gives 0 through Val.
            If CDbl(lblnv1.Text) > 0 Then
                lbltotvalor1.Text = RET_CALCULO(Val(Strings.Left(cmcal1.Text, 1)), CDbl(lblnv1.Text), 0)
            Else : lbltotvalor1.Text = 0
            End If

            If CDbl(lblnv2.Text) > 0 Then
                lbltotvalor2.Text = RET_CALCULO(Val(Strings.Left(cmcal2.Text, 1)), CDbl(lblnv2.Text), 0)
            Else : lbltotvalor2.Text = 0
            End If

            If CDbl(lblnv3.Text) > 0 Then
                lbltotvalor3.Text = RET_CALCULO(Val(Strings.Left(cmcal3.Text, 1)), CDbl(lblnv3.Text), 0)
            Else : lbltotvalor3.Text = 0
            End If

            If CDbl(lblnv4.Text) > 0 Then
                lbltotvalor4.Text = RET_CALCULO(Val(Strings.Left(cmcal4.Text, 1)), CDbl(lblnv4.Text), 0)
            Else : lbltotvalor4.Text = 0
            End If
            If CDbl(lblnv5.Text) > 0 Then
                lbltotvalor5.Text = RET_CALCULO(Val(Strings.Left(cmcal5.Text, 1)), CDbl(lblnv5.Text), 0)
            Else : lbltotvalor5.Text = 0
            End If

            ' Slots 6 to 8 are switched by check boxes. The typed value is copied into the label
            ' first and then converted from it. Unchecking zeroes both the value and its total.
            If chkprv6.CheckState = CheckState.Checked Then
                lblnv6.Text = txp6.Text
                lbltotvalor6.Text = RET_CALCULO(Val(Strings.Left(cmcal6.Text, 1)), CDbl(lblnv6.Text), 0)
            Else : lblnv6.Text = 0 : lbltotvalor6.Text = 0
            End If

            If chkprv7.CheckState = CheckState.Checked Then
                lblnv7.Text = txp7.Text
                lbltotvalor7.Text = RET_CALCULO(Val(Strings.Left(cmcal7.Text, 1)), CDbl(lblnv7.Text), 0)
            Else : lblnv7.Text = 0 : lbltotvalor7.Text = 0
            End If

            If chkprv8.CheckState = CheckState.Checked Then
                lblnv8.Text = txp8.Text
                lbltotvalor8.Text = RET_CALCULO(Val(Strings.Left(cmcal8.Text, 1)), CDbl(lblnv8.Text), 0)
            Else : lblnv8.Text = 0 : lbltotvalor8.Text = 0
            End If

            ' Slot 9 checks lblnv9 but always passes mode 1 and the txtislr text to RET_CALCULO.
            If CDbl(lblnv9.Text) > 0 Then
                lbltotvalor9.Text = RET_CALCULO(1, txtislr.Text, 0)
            Else : lbltotvalor9.Text = 0
            End If

            ' Total deductions add up the debt discount, absences and the nine slot totals, all
            ' read back from text.
            TOTDES = CDbl(txtdescuentadeuda.Text) + CDbl(lbltotdiasfalta.Text) + CDbl(lbltothorasfalta.Text) + CDbl(lbltotvalor1.Text) + CDbl(lbltotvalor2.Text) + CDbl(lbltotvalor3.Text) + CDbl(lbltotvalor4.Text) + CDbl(lbltotvalor5.Text) + CDbl(lbltotvalor6.Text) + CDbl(lbltotvalor7.Text) + CDbl(lbltotvalor8.Text) + CDbl(lbltotvalor9.Text)

            ' The Tag holds the month's running total including this receipt's gross, while the
            ' Text stays unchanged. For example, 500 accumulated plus 300 gives a Tag of 800.
            txtacumulamonth.Tag = My_Formati(CDbl(lbltotalcargosr.Text) + CDbl(txtacumulamonth.Text), DecTot, 1)
            lbltotaldeducr.Text = My_Formati(TOTDES, DecTot, 1)
            ' Net pay is gross minus deductions. Nothing stops the result from being negative.
            lblapagar.Text = My_Formati(SUELDO_TOTAL - TOTDES, DecTot, 1)
        Catch ex As Exception
            MsgBox("¡Un error de valores ha ocurrido!", MsgBoxStyle.Exclamation, "Revise los Valores Introducidos")
        End Try

    End Sub
    ''' <summary>
    ''' Setting each spinner's Value to 0 raises its ValueChanged handler, so SumarReciboE may run
    ''' several times during the reset. The explicit call at the end computes from the fully cleared
    ''' state.
    ''' </summary>
    Public Sub ClearReciboE()
        lblnroRecibo.Text = ""
        chkhorasextraf.CheckState = CheckState.Unchecked
        nhorasextrasf.Value = 0
        chkhorasadic.CheckState = CheckState.Unchecked
        nhorasextrasad.Value = 0
        chkhorasadicnoche.CheckState = CheckState.Unchecked
        nhorasextrasadnoche.Value = 0
        chkdiasfer.CheckState = CheckState.Unchecked
        ndiasferi.Value = 0
        chkdiasbonoa.CheckState = CheckState.Unchecked
        ndiasbonoA.Value = 0
        chkdiasbonob.CheckState = CheckState.Unchecked
        ndiasbonoB.Value = 0
        chkhorasbonoa.CheckState = CheckState.Unchecked
        nhorasbonoA.Value = 0
        chkdiasadic.CheckState = CheckState.Unchecked
        ndiasadic.Value = 0
        chkcomisiones.CheckState = CheckState.Unchecked
        txtcomisionesAll.Text = 0
        chkbonificaciona.CheckState = CheckState.Unchecked
        txtbonificacionA.Text = 0
        chkbonificacionb.CheckState = CheckState.Unchecked
        txtbonificacionB.Text = 0
        chkdescdeuda.CheckState = CheckState.Unchecked
        txtdescuentadeuda.Text = 0

        chkdiasfalta.CheckState = CheckState.Unchecked
        ndiasfaltados.Value = 0
        chkhorasfalta.CheckState = CheckState.Unchecked
        nhorasfaltadas.Value = 0
        chkprv6.CheckState = CheckState.Unchecked
        chkprv7.CheckState = CheckState.Unchecked
        chkprv8.CheckState = CheckState.Unchecked
        lblvalor1.Text = ""
        lblvalor2.Text = ""
        lblvalor3.Text = ""
        lblvalor4.Text = ""
        lblvalor5.Text = ""
        lblvalor9.Text = ""
        lblnv1.Text = 0
        lblnv2.Text = 0
        lblnv3.Text = 0
        lblnv4.Text = 0
        lblnv5.Text = 0
        lblnv6.Text = 0
        lblnv7.Text = 0
        lblnv8.Text = 0
        lbltotdiasfalta.Text = 0
        lbltothorasfalta.Text = 0
        lbltotvalor1.Text = 0
        lbltotvalor2.Text = 0
        lbltotvalor3.Text = 0
        lbltotvalor4.Text = 0
        lbltotvalor5.Text = 0
        lbltotvalor6.Text = 0
        lbltotvalor7.Text = 0
        lbltotvalor8.Text = 0
        lbltotvalor9.Text = 0

        lblsueldobas.Text = 0
        lbltothorasestrasf.Text = 0
        lbltothorasadic.Text = 0
        lbltothorasadicnoche.Text = 0
        lbltotdiasfer.Text = 0
        lbltotdiasbonoa.Text = 0
        lbltotdiasbonoB.Text = 0
        lbltothorasbonoa.Text = 0
        lbltotdiasadic.Text = 0
        lbltotalcargosr.Text = 0
        lbltotaldeducr.Text = 0
        lblapagar.Text = 0
        ' This recompute still depends on the RIF and state guards in SumarReciboE, so with no
        ' employee loaded it does nothing.
        SumarReciboE()
        Text = "Nómina de Empleados"
    End Sub


    Private Sub ne1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nhorasextrasf.ValueChanged
        SumarReciboE()
    End Sub


    ''' <summary>
    ''' Unchecking the box disables the spinner and zeroes it. Zeroing raises
    ''' nhorasextrasad.ValueChanged, which recomputes. Checking the box only enables the spinner and
    ''' does not recompute.
    ''' </summary>
    Private Sub che2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkhorasadic.CheckedChanged
        If chkhorasadic.CheckState = CheckState.Checked Then
            nhorasextrasad.Enabled = True
        Else
            nhorasextrasad.Enabled = False
            nhorasextrasad.Value = 0
        End If
    End Sub
    ''' <summary>
    ''' Enter runs the employee search on the typed text. When rows come back, focus moves to the
    ''' grid.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = Chr(13) Then
            Listar_Empleados(TextBox1.Text)
            If db1.Rows.Count > 0 Then db1.Focus()
        End If
    End Sub

    Private Sub che6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcomisiones.CheckedChanged
        ' CheckState converts to Boolean through its integer value, so Unchecked (0) disables the
        ' box and Checked or Indeterminate enables it.
        txtcomisionesAll.Enabled = chkcomisiones.CheckState
        If Not chkcomisiones.CheckState Then txtcomisionesAll.Text = 0
    End Sub

    Private Sub che8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbonificaciona.CheckedChanged
        txtbonificacionA.Enabled = chkbonificaciona.CheckState
        If Not chkbonificaciona.CheckState Then txtbonificacionA.Text = 0
    End Sub

    Private Sub che9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkbonificacionb.CheckedChanged
        txtbonificacionB.Enabled = chkbonificacionb.CheckState
        If Not chkbonificacionb.CheckState Then txtbonificacionB.Text = 0
    End Sub

    Private Sub chk6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdescdeuda.CheckedChanged
        txtdescuentadeuda.Enabled = chkdescdeuda.CheckState
        If Not chkdescdeuda.CheckState Then txtdescuentadeuda.Text = 0
    End Sub

    ''' <summary>
    ''' "." and "," are first passed through Cambiadecimales, whose result is treated as a character
    ''' code. Any key other than digits, separators, Backspace and Enter is overwritten in KeyChar
    ''' so its character is not inserted.
    ''' </summary>
    Private Sub Txtdesp1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdescuentadeuda.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ControlChars.Back OrElse e.KeyChar = ControlChars.Cr OrElse e.KeyChar = "," OrElse e.KeyChar = "." Then
        Else
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' On leaving the box, non-numeric text becomes 0, which raises TextChanged and recomputes. A
    ''' discount larger than the debt shows the currency and total debt in the title, and focus goes
    ''' back to the box.
    ''' </summary>
    Private Sub Txtdesp1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdescuentadeuda.LostFocus
        If Not IsNumeric(txtdescuentadeuda.Text) Then txtdescuentadeuda.Text = 0
        If CDbl(txtdescuentadeuda.Text) > CDbl(txtdeuda.Text) Then
            MsgBox("¡No puede descontar un valor mayor a la deuda!", MsgBoxStyle.Exclamation, "Deuda Total " & Mone.ToString & " " & txtdeuda.Text)
            txtdescuentadeuda.Focus()
        End If
    End Sub

    ''' <summary>
    ''' True when lblperiodo marks the last period of the month: Mensual for any nonzero period,
    ''' Quincenal for anything but 1, Semanal only for 4. A period of 0 gives False, and an unknown
    ''' period text reaches the end of the function, which returns the Boolean default False.
    ''' </summary>
    Private Function TodoPal_Ultimo() As Boolean
        If Val(lblperiodo.Text) = 0 Then
            Return False
        Else
            If cmbperiodo.Text = "Mensual" Then
                Return True
            ElseIf cmbperiodo.Text = "Quincenal" Then
                If Val(lblperiodo.Text) = 1 Then Return False Else Return True
            ElseIf cmbperiodo.Text = "Semanal" Then
                If Val(lblperiodo.Text) = 4 Then Return True Else Return False
            Else
            End If
        End If
    End Function

    ''' <summary>
    ''' Each quantity spinner recomputes the receipt as soon as its value changes.
    ''' </summary>
    Private Sub ne2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nhorasextrasad.ValueChanged
        SumarReciboE()
    End Sub
    Private Sub ne3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ndiasferi.ValueChanged
        SumarReciboE()
    End Sub

    Private Sub ne4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ndiasbonoA.ValueChanged
        SumarReciboE()
    End Sub

    Private Sub ne5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nhorasbonoA.ValueChanged
        SumarReciboE()
    End Sub

    ''' <summary>
    ''' Absence spinners recompute immediately as well, so deductions and net pay follow each
    ''' change.
    ''' </summary>
    Private Sub nca1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ndiasfaltados.ValueChanged
        SumarReciboE()
    End Sub

    Private Sub nca2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nhorasfaltadas.ValueChanged
        SumarReciboE()
    End Sub


    ''' <summary>
    ''' Recomputes on every keystroke. When SumarReciboE rewrites this box to 0, this handler runs
    ''' once more.
    ''' </summary>
    Private Sub Txtdesp1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtdescuentadeuda.TextChanged
        SumarReciboE()
    End Sub

    ''' <summary>
    ''' Same filter as the debt box: separators go through Cambiadecimales, and only digits,
    ''' separators, Backspace and Enter get through.
    ''' </summary>
    Private Sub Txtne6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcomisionesAll.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ControlChars.Back OrElse e.KeyChar = ControlChars.Cr OrElse e.KeyChar = "," OrElse e.KeyChar = "." Then
        Else
            e.KeyChar = ""
        End If
    End Sub

    ''' <summary>
    ''' Stores the clicked row index in Slrow. An empty grid leaves Slrow unchanged.
    ''' </summary>
    Private Sub db1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Slrow = db1.CurrentRow.Index
    End Sub
End Class
