' Works out a per-period deduction for the employee form, counts the full Monday-starting weeks of
' a month, limits keystrokes in the salary and numeric boxes, and fills the employee grid from the
' employes table. RET_CALCULO reads txtsueldo, lbltotalcargosr, txtacumulamonth, deldate,
' cmbperiodo and chkdivide directly, so those controls must hold values that CDbl and CDate can
' parse before it is called. It calls CantidadLunes for the weekly cases. Listar_Empleados uses
' the shared MyCommand, MyAdapter, MyData and CoN, clears the command's parameters before building
' its query, and closes the connection on both the success and the error path.
Partial Public Class Empleados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The base is chosen by ETIPE: 1 is salary times EFACT percent, 2 is salary times a fixed 3
    ''' percent with EFACT ignored, and 3 is a weekly figure times the month's Monday count. For
    ''' example, ETIPE=1 with salary 1000 and EFACT 4 gives 40, and a Quincenal split then returns
    ''' 20. Any other ETIPE leaves iv at 0.
    ''' </summary>
    Private Function RET_CALCULO(ByVal ETIPE As Short, ByVal EFACT As Double, ByVal EMULTIPLO As Double) As Double
        'ETIPE=1 Monto Fijo | ETIPE=2 Calculo X IVSS @3%
        'Nota: ESTE CALCULO TOMA EN VARIAS VARIANTES LOS 3% DE SEGURO SOCIAL...
        'Existe un articulo en la LOTTT en donde declara que S.I.V.S.S. SE CONSIDERA COMO CARGOS LEGALES OBLIGATORIOS...
        'Basados en ese articulo es que se hace este calculo...
        Dim btotal As Double
        ' bflag is set only for ETIPE=4, which makes the branches below compute from
        ' lbltotalcargosr instead of the salary-based iv.
        Dim bflag As Boolean = False
        Dim iv As Double
        'ETIPE =4 TOTAL DE CARGOS (DESCUENTOS POR DEUDA, CARGOS)
        'Esto solo para que aparezca en la deduccion del Seguro social como un % de las deudas que tiene
        'Se esta usando un método para no cobrar el Seguro Social [3%] sobre las deudas y abonos que se consideran obligatorios..

        If ETIPE = 1 Then
            iv = My_Formati(CDbl(txtsueldo.Text) * EFACT / 100, DecTot, 0)
        ElseIf ETIPE = 2 Then
            iv = My_Formati(CDbl(txtsueldo.Text) * 3 / 100, DecTot, 0)
        ElseIf ETIPE = 3 Then
            ' Salary times 12/52 gives a weekly amount, scaled by the Monday count. For example,
            ' 1000 * 12 / 52 is about 230.77, times 4 percent is about 9.23, and times 4 Mondays
            ' is about 36.92.
            iv = My_Formati(CDbl(txtsueldo.Text) * 12 / 52 * (EFACT / 100) * CantidadLunes(deldate.Text), DecTot, 0)
        ElseIf ETIPE = 4 Then
            ' No base is known yet for ETIPE=4, because the charges total is read later inside the
            ' period branches.
            iv = 0
            bflag = True
        End If

        If chkdivide.CheckState = CheckState.Checked Then  '// Deducir el monto
            If bflag Then
                If cmbperiodo.Text = "Mensual" Then
                    iv = My_Formati(CDbl(lbltotalcargosr.Text) * EFACT / 100, DecTot, 0)
                    btotal = My_Formati(iv, DecTot, 0)
                ElseIf cmbperiodo.Text = "Quincenal" Then
                    Dim ibase, acumula As Double
                    ' ibase plus acumula adds back up to the charges total, so the deduction is a
                    ' percentage of lbltotalcargosr. For example, salary 1000 and charges 600 give
                    ' ibase 500, acumula 100, a sum of 600, and 24 at EFACT 4.
                    ibase = My_Formati((CDbl(txtsueldo.Text) / 2), DecTot, 0)
                    acumula = My_Formati(CDbl(lbltotalcargosr.Text) - ibase, DecTot, 0)
                    iv = My_Formati(((ibase + acumula) * EFACT / 100), DecTot, 0)
                    btotal = My_Formati(iv, DecTot, 0)
                ElseIf cmbperiodo.Text = "Semanal" Then
                    Dim ibase, acumula As Double
                    ' CantidadLunes never returns 0, because the first Monday always falls in days
                    ' 1 to 7, so this division is always by 4 or 5.
                    ibase = My_Formati(CDbl(txtsueldo.Text) / (CantidadLunes(deldate.Text)), DecTot, 0)
                    acumula = My_Formati(CDbl(lbltotalcargosr.Text) - ibase, DecTot, 0)
                    iv = My_Formati(((ibase + acumula) * EFACT / 100), DecTot, 0)
                    btotal = My_Formati(iv, DecTot, 0)
                End If
            Else
                ' Non-charge amounts are split by period: Mensual keeps iv, Quincenal halves it,
                ' and Semanal divides by the Monday count. For example, iv 40 over 4 Mondays gives
                ' 10.
                If cmbperiodo.Text = "Mensual" Then
                    btotal = My_Formati(iv, DecTot, 0)
                ElseIf cmbperiodo.Text = "Quincenal" Then
                    btotal = My_Formati(iv / 2, DecTot, 0)
                ElseIf cmbperiodo.Text = "Semanal" Then
                    btotal = My_Formati(iv / (CantidadLunes(deldate.Text)), DecTot, 0)
                End If 'Mensual
            End If
        Else '// Obligar el Pago
            If TodoPal_Ultimo() Then
                If bflag Then
                    If cmbperiodo.Text = "Mensual" Then
                        iv = My_Formati(CDbl(lbltotalcargosr.Text) * EFACT / 100, DecTot, 0)
                        btotal = My_Formati(iv, DecTot, 0)
                    ElseIf cmbperiodo.Text = "Quincenal" Then
                        ' The month's accumulated figure in txtacumulamonth is added to the
                        ' current charges. For example, 600 + 400 at EFACT 4 gives 40.
                        iv = My_Formati(((CDbl(lbltotalcargosr.Text) + CDbl(txtacumulamonth.Text)) * EFACT / 100), DecTot, 0)
                        btotal = My_Formati(iv, DecTot, 0)
                    ElseIf cmbperiodo.Text = "Semanal" Then
                        iv = My_Formati(((CDbl(lbltotalcargosr.Text) + CDbl(txtacumulamonth.Text)) * EFACT / 100), DecTot, 0)
                        btotal = My_Formati(iv, DecTot, 0)
                    End If  'Mensual
                Else
                    ' Every period returns the full iv here, undivided.
                    If cmbperiodo.Text = "Mensual" Then
                        btotal = My_Formati(iv, DecTot, 0)
                    ElseIf cmbperiodo.Text = "Quincenal" Then
                        btotal = My_Formati(iv, DecTot, 0)
                    ElseIf cmbperiodo.Text = "Semanal" Then
                        btotal = My_Formati(iv, DecTot, 0)
                    End If
                End If
            End If
        End If

        Return btotal
    End Function

    ''' <summary>
    ''' The month is taken from the parsed date, and the function counts how many Mondays fall in
    ''' it. A month whose 1st is a Monday and that has 31 days gives 5 (days 1, 8, 15, 22, 29). A
    ''' 28-day month whose first Monday is the 7th gives 4 (days 7, 14, 21, 28).
    ''' </summary>
    Private Shared Function CantidadLunes(ByVal mideldat As String) As Integer
        'Permite saber la cantidad de semanas que empiezan con lunes en elmes...
        'Esto es fundamental porque si el mes tiene 30 o 31 días 
        'y a partir de un dia todos los meses son multiplos de
        'siete siempre esta variante dara una semana mas ...
        'Pero si empieza con Lunes y el mes es de 5 semanas
        'siempre damos una sola talega como sueldo la realidad es que no 
        'quiere pagaÇ esa semana...

        'Traduccion: Retorna semana Completa del Mes que comienza un lunes

        Dim c_semanaxmes As Integer = 0
        ' CDate parses the text by the current culture's date rules, so deldate has to hold a date
        ' in a form it accepts.
        Dim mifec As Date = CDate(mideldat)
        Dim miIniMes As Integer = mifec.Month
        Dim cAFecha As Integer = 0
        Dim FFecha As New DateTime(mifec.Year, miIniMes, 1)

        ' This loop advances from the 1st to the first Monday, which takes at most six steps.
        While FFecha.DayOfWeek <> DayOfWeek.Monday
            FFecha = FFecha.AddDays(1)
        End While
        'veamos nos daba una fecha que es inico de la primera semana 

        'veamos si eso esta en el mes

        Dim txFecha As Date


        ' Stepping by whole weeks from the first Monday, the loop stops at the first step that
        ' leaves the month. That always happens after 4 or 5 counts, before the upper bound is
        ' reached.
        For cAFecha = 0 To 5
            txFecha = FFecha.AddDays((cAFecha * 7))
            If txFecha.Month = miIniMes Then
                c_semanaxmes = c_semanaxmes + 1
            Else
                Exit For
            End If
        Next

        Return c_semanaxmes
    End Function

    ''' <summary>
    ''' Only Enter, Backspace, the Keys.Delete code, the two decimal separators and digits pass the
    ''' filter. Any other key has its KeyChar overwritten. After the filter, Enter moves focus to
    ''' ndiasxsemana.
    ''' </summary>
    Private Sub Txs1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtsueldobase.KeyPress
        ' Cambiadecimales runs before the filter, so the character it returns must still be one of
        ' the allowed keys or it is overwritten too.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"

            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then ndiasxsemana.Focus()
    End Sub

    ''' <summary>
    ''' This handler uses the same filter as txtsueldobase but does not move focus on Enter.
    ''' </summary>
    Private Sub Txp1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txp1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"

            Case Else
                e.KeyChar = ""
        End Select
    End Sub

    ''' <summary>
    ''' Each of the txp1 to txp8 and txa1 to txa8 boxes has its own identical handler, so a change
    ''' to the allowed keys must be repeated in all sixteen.
    ''' </summary>
    Private Sub Txa1_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txa1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"

            Case Else
                e.KeyChar = ""
        End Select
    End Sub


    Private Sub Txp2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txp2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"

            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub Txa2_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txa2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub Txp3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txp3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub Txa3_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txa3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    ''' <summary>
    ''' The txp4 handler repeats the same filter with no focus change.
    ''' </summary>
    Private Sub Txp4_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txp4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub Txa4_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txa4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub Txp5_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txp5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub Txa5_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txa5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub Txp6_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txp6.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub Txa6_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txa6.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    ''' <summary>
    ''' The txp7 handler repeats the same filter with no focus change.
    ''' </summary>
    Private Sub Txp7_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txp7.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub Txa7_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txa7.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    Private Sub Txp8_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txp8.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    ''' <summary>
    ''' The txa8 handler repeats the same filter with no focus change.
    ''' </summary>
    Private Sub Txa8_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txa8.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(13), Chr(8), Chr(Keys.Delete), ",", ".", "0" To "9"
            Case Else
                e.KeyChar = ""
        End Select

    End Sub

    ''' <summary>
    ''' Enter in the name box moves focus to txtrif, and every other key is left as typed.
    ''' </summary>
    Private Sub Txtnombre_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtnombre.KeyPress
        If e.KeyChar = Chr(13) Then txtrif.Focus()
    End Sub

    ''' <summary>
    ''' The grid's eight columns are rebuilt, the employes rows are loaded, and the function returns
    ''' True only when at least one row was added. The first column's header comes from IDpais and
    ''' shows emrif.
    ''' </summary>
    Private Function Listar_Empleados(ByVal bfindo As String) As Boolean
        db1.Columns.Clear()
        db1.Rows.Clear()
        db1.Columns.Add(0, IDpais.ToString)
        db1.Columns.Add(1, "Nombre")
        db1.Columns.Add(2, "Teléfono")
        db1.Columns.Add(3, "Sueldo Mensual " & Mone.ToString)
        db1.Columns.Add(4, "Periodo de Pago")
        db1.Columns.Add(5, "Periodo Actual")
        db1.Columns.Add(6, "Fecha Ult. Pago")
        db1.Columns.Add(7, "Ultimo Pago x " & Mone.ToString)
        db1.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns.Item(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(0).Width = 80
        db1.Columns(1).Width = 180
        db1.Columns(3).Width = 100
        db1.Columns(4).Width = 100
        db1.Columns(5).Width = 100

        ' If the connection fails, the function returns False with only the headers in the grid
        ' and without updating lbltotalsueldosre.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        Dim bWhere As String = ""
        ' MyCommand is shared, so clearing its parameters stops a parameter left from an earlier
        ' use from being sent with this query.
        MyCommand.Parameters.Clear()
        If Not bfindo = "" Then
            bWhere = " where emnombre like @bfindo"
            ' The search text is wrapped in % so it matches anywhere in the name. An empty bfindo
            ' adds no filter and lists every employee.
            MyCommand.Parameters.AddWithValue("@bfindo", "%" & bfindo & "%")
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select emnombre,emrif,emtelefono,emsueldobase,emdeudaactual,emperiod,emperi1,emfechacobro,emafavor from employes" & bWhere & " order by emnombre asc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            db1.Rows.Clear()
            Dim b As Integer = 0
            If (MyData.Rows.Count > 0) Then
                For j As Integer = 0 To MyData.Rows.Count - 1
                    ' The salary and emafavor values go through Reemplazardecimales and CDbl. A
                    ' value that CDbl cannot parse throws, and the Catch then empties the grid.
                    db1.Rows.Add(MyData.Rows(j).Item("emrif").ToString,
                                 MyData.Rows(j).Item("emnombre").ToString.ToUpper,
                                 MyData.Rows(j).Item("emtelefono").ToString,
                                 My_Formati(CDbl(Reemplazardecimales(MyData.Rows(j).Item("emsueldobase").ToString)), DecTot, 1),
                                  MyData.Rows(j).Item("emperiod").ToString,
                                 MyData.Rows(j).Item("emperi1").ToString,
                                 FechaFormatedCustomFromYMD(MyData.Rows(j).Item("emfechacobro").ToString),
                                 My_Formati(CDbl(Reemplazardecimales(MyData.Rows(j).Item("emafavor").ToString)), DecTot, 1))

                    b += 1
                Next
            End If
            ' The label shows the number of rows added to the grid, which equals MyData.Rows.Count
            ' on success.
            lbltotalsueldosre.Text = CStr(b)
            CN_Close(CoN)
            If b > 0 Then Return True
            Return False
        Catch ex As Exception
            ' Rows added before the exception are removed from the grid and the error is shown.
            db1.Rows.Clear()
            ' The connection is closed on the error path as well, before the message is shown.
            CN_Close(CoN)
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

End Class
