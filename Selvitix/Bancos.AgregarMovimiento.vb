' Handles the bank-account window's movement entry panel and the account-level toolbar actions:
' adding or editing a deposit or withdrawal, deleting an account with its monthly movement files,
' filtering by day, printing and exporting the grids. Tlremove_Click opens the entry panel as a
' withdrawal and sets Isedit to 0. btnadd_Click validates the fields and then either stores the
' movement or edits the selected db2 row. CerrarLasAqui then hides the panel, re-enables the
' toolbars and grids, and reloads the account and its month. Several methods share two values: the
' month key in Lblmoving.Text, built as the upper-cased first three letters of Dev_Mes plus a
' hyphen and the year, and the cash date in Main.LblFecaja. dondeEstoy records the active tab so
' the refresh button knows what to reload.
Partial Public Class Bancos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the movement typed in the entry panel. The checks run in order, and each failure shows
    ''' a message, focuses the field and leaves without touching data. They cover the concept, the
    ''' reference, the amount, a date not after the cash date, a date inside the reconciliation
    ''' month, and confirmation for a month other than the current one.
    ''' </summary>
    Private Sub btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click
        ' The concept is cleaned before its length is checked: tabs become spaces, and apostrophes
        ' and line breaks are dropped. For example "a'b" becomes "ab", which has two characters
        ' and fails the three-character minimum.
        cmbopera.Text = Replace(cmbopera.Text, vbTab, " ")
        cmbopera.Text = Replace(cmbopera.Text, "'", "")
        cmbopera.Text = Replace(cmbopera.Text, vbCrLf, "")
        If cmbopera.Text.Length < 3 Then
            MsgBox("¡Especifique el concepto o Descripción!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos incompletos")
            cmbopera.Focus()
            Exit Sub
        End If

        If txtref.Text.Length < 1 Then
            MsgBox("¡Especifique el concepto o Descripción!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos incompletos")
            txtref.Focus()
            Exit Sub
        End If

        ' IsNumeric is tested first so that CDbl in the ElseIf never sees text it cannot convert.
        ' Zero and negative amounts are rejected the same way, and the box is emptied.
        If IsNumeric(txtmontobs.Text) = False Then
            MsgBox("¡Monto en " & Mone.ToString & " incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos incompletos")
            txtmontobs.Text = ""
            txtmontobs.Focus()
            Exit Sub
        ElseIf CDbl(txtmontobs.Text) <= 0 Then
            MsgBox("¡Monto en " & Mone.ToString & " incorrecto!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Datos incompletos")
            txtmontobs.Text = ""
            txtmontobs.Focus()
            Exit Sub

        End If
        ' The cash date shown on Main is the upper limit for movement dates. Both sides go through
        ' EformatTime before CDate so they are compared in the same form.
        Dim tcajaHoy As Date = CDate(EformatTime(Main.LblFecaja.Text))

        If CDate(EformatTime(CStr(date2.Value))) > tcajaHoy Then
            MsgBox("¡La fecha seleccionada es mayor a la fecha actual!", vbExclamation + MsgBoxStyle.OkOnly, "Error al registrar movimiento")
            date2.Focus()
            Exit Sub
        End If

        ' Builds the month key of the chosen date in the same shape as Lblmoving.Text, so a
        ' movement can only be saved into the month being reconciled.
        Dim tmesForm As String = Strings.Left(Dev_Mes(date2.Value.Month), 3).ToUpper & "-" & date2.Value.Year

        If tmesForm <> Lblmoving.Text Then
            MsgBox("¡El mes introducido del registro no coincide con el mes de concialiación!", vbExclamation + vbOKOnly, "Mes del registro (" & tmesForm & ") mes de conciliación (" & Lblmoving.Text & ")")
            Exit Sub
        End If
        ' The same key built from the cash date tells whether the reconciliation month is the
        ' current one or a past one.
        Dim tcmesHoy As String = Strings.Left(Dev_Mes(tcajaHoy.Month), 3).ToUpper & "-" & tcajaHoy.Year
        ' respAction stays True for the current month. For a past month it becomes False once the
        ' user answers Yes and Seguro(83) leaves HrespA True. That False value skips the balance
        ' update on edit and is passed to Set_Bancos_FeedLine on insert.
        Dim respAction As Boolean = True
        If tcmesHoy <> Lblmoving.Text Then
            MsgBox("¡Este registro pertenece a un Mes distinto al mes Actual " & tcmesHoy & "!", vbExclamation + vbOKOnly, "Movimientos Bancarios Históricos")
            Dim rq As Short = MsgBox("¿Desea continuar con este ingreso o modificación?", vbQuestion + vbYesNo, "Modificar o Registrar en Mes Histórico")
            If rq = vbNo Then Exit Sub
            Seguro(83, "Ingresar o Editar Registro en Movimeintos del Mes anterior " & Lblmoving.Text)
            If HrespA = False Then
                Exit Sub
            Else
                MsgBox("¡Estos cambios no afectarán el valor actual del Saldo de la Cuenta, solo afectarán la Conciliación!", vbInformation + vbOKOnly, "Modificación Historica de Movimientos")
                respAction = False
            End If
        End If
        ' The sign comes from the panel's operation label. Only the exact text "Egreso (-)" makes
        ' the movement a withdrawal with "-"; any other text, including "No Definido", is treated
        ' as a deposit with "+".
        Dim Esegreso As Boolean = False
        Dim setmonto As Char = "+"c
        If lbltipoOpera.Text = "Egreso (-)" Then
            Esegreso = True
            setmonto = "-"c
        End If
        ' Isedit 0 means a new movement, which Set_Bancos_FeedLine stores with the reference and
        ' concept passed through LimpiarCaracterStrangeSTR. On success the fields are cleared; on
        ' failure the method exits before CerrarLasAqui, so the panel stays open.
        If Isedit = 0 Then

            If Set_Bancos_FeedLine(Val(lblidcuenta.Text), Esegreso, CDbl(txtmontobs.Text), CStr(date2.Value), LimpiarCaracterStrangeSTR(txtref.Text), LimpiarCaracterStrangeSTR(cmbopera.Text), respAction, 0, "") Then
                lblfinal.Text = "Agregado Registro (" & txtref.Text & ") por " & txtmontobs.Text & " " & lblmonecheck.Text
                Add_clear()
            Else
                lblfinal.Text = "No se pudo incluir el registro"
                MsgBox("¡Imposible incluir el registro!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, " Error en proceso")
                Exit Sub
            End If
        Else
            ' Editing in the current month rewrites the account total in table banco. The old
            ' amount kept in txtmontobs.Tag is applied with the sign held in lbltipoOpera.Tag, and
            ' the new amount is applied with setmonto. If the statement fails, the grid is left
            ' unchanged.
            If respAction = True Then
                If CrearVarios("update banco set btotal=btotal" & lbltipoOpera.Tag & PrepararMontosDBLparaDB(CStr(CDbl(txtmontobs.Tag))) & ",btotal=btotal " & setmonto & PrepararMontosDBLparaDB(CStr(CDbl(txtmontobs.Text))) & " where bid=" & Val(lblidcuenta.Text), 0) = False Then
                    MsgBox("Imposible Modificar este registro", vbExclamation + vbOKOnly, "Error al Modificar")
                    Exit Sub
                End If
            End If
            ' The edited values are written back into the selected db2 row Slrow1. Column 3 holds
            ' deposits and column 4 withdrawals, the unused one is set to 0, and column 6 keeps
            ' the sign.
            db2.Item(0, Slrow1).Value = date2.Value
            db2.Item(1, Slrow1).Value = cmbopera.Text
            db2.Item(2, Slrow1).Value = txtref.Text
            Dim tmi As Double = 0
            tmi = CDbl(db2.Item(3, Slrow1).Value)
            db2.Item(3, Slrow1).Value = txtmontobs.Text
            db2.Item(4, Slrow1).Value = 0
            If Esegreso Then
                tmi = CDbl(db2.Item(4, Slrow1).Value)
                db2.Item(3, Slrow1).Value = 0
                db2.Item(4, Slrow1).Value = txtmontobs.Text
            End If
            db2.Item(6, Slrow1).Value = setmonto
            ' The whole db2 grid is then saved for this account and month, together with the
            ' initial balance parsed from txtsaldoinicia.
            GuardarDatosBancoTodo(Val(lblidcuenta.Text), Lblmoving.Text, CDbl(txtsaldoinicia.Text))
        End If
        ' Both the insert and edit paths end here, so after a successful save the panel closes and
        ' the account list is reloaded.
        CerrarLasAqui()
        ListarBancos()

    End Sub
    ''' <summary>
    ''' Places an amount in one slot of a 14-slot array chosen by location code ilo and currency.
    ''' ilo 1 uses slots 0 to 2, ilo 2 uses slots 6 to 8, and any other value uses slots 3 to 5,
    ''' each trio ordered Mone, Monex1, Monex2. A currency matching none of them leaves the array
    ''' all zero. The first three slots are forwarded to AddFondoValor with the symbol and
    ''' description, and its Boolean result is returned.
    ''' </summary>
    Public Function AfectarOrigenesefectivo(ilo As Integer, esimbolo As String, emonto As Double, emoneda As String, describelo As String) As Boolean
        Dim montoCajas(13) As Double


        If ilo = 1 Then
            If emoneda = Mone.ToString Then
                montoCajas(0) = emonto 'caja1
            ElseIf emoneda = Monex1.ToString Then
                montoCajas(1) = emonto 'caja2
            ElseIf emoneda = Monex2.ToString Then
                montoCajas(2) = emonto 'caja3
            End If
        ElseIf ilo = 2 Then
            If emoneda = Mone.ToString Then
                montoCajas(6) = emonto 'caja1
            ElseIf emoneda = Monex1.ToString Then
                montoCajas(7) = emonto 'caja2
            ElseIf emoneda = Monex2.ToString Then
                montoCajas(8) = emonto 'caja3
            End If
        ElseIf ilo = 2 Then
            If emoneda = Mone.ToString Then
                montoCajas(9) = emonto 'caja1
            ElseIf emoneda = Monex1.ToString Then
                montoCajas(10) = emonto 'caja2
            ElseIf emoneda = Monex2.ToString Then
                montoCajas(11) = emonto 'caja3
            End If
        ElseIf ilo = 2 Then
            montoCajas(12) = emonto
        Else
            If emoneda = Mone.ToString Then
                montoCajas(3) = emonto 'caja1
            ElseIf emoneda = Monex1.ToString Then
                montoCajas(4) = emonto 'caja2
            ElseIf emoneda = Monex2.ToString Then
                montoCajas(5) = emonto 'caja3
            End If
        End If

        Return AddFondoValor(esimbolo, montoCajas(0), montoCajas(1), montoCajas(2), 0, describelo, 0)
    End Function
    ''' <summary>
    ''' Closes the entry panel and undoes what Tlremove_Click set: the top row returns to height 87,
    ''' and the toolbar buttons and both grids are re-enabled. It then clears the fields and reloads
    ''' the account with FindBank, plus its movements for the Lblmoving month with no date filter.
    ''' </summary>
    Public Sub CerrarLasAqui()
        Paneladd.Visible = False
        tbl1.RowStyles(0).Height = 87
        t1.Enabled = True
        t2.Enabled = True
        t3.Enabled = True
        t4.Enabled = True
        tladd.Enabled = True
        tlegreso.Enabled = True
        tlcedit.Enabled = True
        tlpcuenta.Enabled = True
        db1.Enabled = True
        db2.Enabled = True
        Add_clear()
        FindBank(Val(lblidcuenta.Text))
        AbrirMovBanks(Val(lblidcuenta.Text), Lblmoving.Text, "")

    End Sub
    ''' <summary>
    ''' Resets the entry fields and the operation label, and empties the Tag as well so no sign from
    ''' the previous operation remains in it.
    ''' </summary>
    Public Sub Add_clear()
        cmbopera.Text = ""
        txtref.Text = ""
        txtmontobs.Text = ""
        lbltipoOpera.Text = "No Definido"
        lbltipoOpera.Tag = ""
        date2.Focus()
    End Sub

    Private Sub btncanceladd_Click(sender As Object, e As EventArgs) Handles btncanceladd.Click
        CerrarLasAqui()

    End Sub


    ''' <summary>
    ''' Only typing by the user updates the status line; changes made from code while the box lacks
    ''' focus, such as those from Add_clear, are ignored.
    ''' </summary>
    Private Sub Txtref_TextChanged(sender As Object, e As EventArgs) Handles txtref.TextChanged
        If txtref.Focused = False Then Exit Sub
        informoquehago()
    End Sub
    Public Sub informoquehago()
        ' Shows at most the first eight characters of the concept.
        lblfinal.Text = "Preparando ( " & lbltipoOpera.Text & " - " & Strings.Left(cmbopera.Text, 8) & "  - Ref # " & txtref.Text & ") ..."
    End Sub

    ''' <summary>
    ''' Deletes the selected account only when the account form is not in edit mode (cmdsalvar
    ''' disabled) and an account id is loaded. It also needs a Yes answer and Seguro(72) leaving
    ''' HrespA True; HrespA is reset to False first so an earlier authorisation cannot carry over.
    ''' </summary>
    Private Sub Tldelete_Click(sender As Object, e As EventArgs) Handles tldelete.Click
        If cmdsalvar.Enabled = False Then
            If Val(lblidcuenta.Text) = 0 Then Exit Sub
            Dim Rq As Short = MsgBox("¿Desea Eliminar esta Cuenta " & txtnc.Text & ", " & txtbc.Text & "?", vbQuestion + vbYesNo, "Eliminar Cuenta de " & txttitul.Text)
            If Rq = vbNo Then Exit Sub
            HrespA = False
            Seguro(72, "Eliminar Cuenta # " & txtnc.Text & ", " & txtbc.Text & " " & txttitul.Text)
            If HrespA = False Then Exit Sub
            ' After the database row is removed, the loop starts at the cash date and steps back
            ' one month on each pass. vuelta runs from 0 to 48, so 49 month keys are tried: the
            ' current one and the 48 before it. Each existing .ban file named with the account id
            ' and that key in the company's Servicios folder is deleted.
            If CrearVarios("DELETE FROM banco where bid ='" & Val(lblidcuenta.Text) & "';", 0) = True Then
                Dim xdateis As Date = CDate(EformatTime(Main.LblFecaja.Text))
                Dim vuelta As Short = 0
                Dim tmesActual As String
                Dim tpara As String
                Do Until vuelta > 48
                    tmesActual = Strings.Left(Dev_Mes(xdateis.Month), 3).ToUpper & "-" & xdateis.Year
                    tpara = RutaMain.ToString & EmpFolder & "Servicios\" & lblidcuenta.Text & tmesActual & ".ban"
                    If My.Computer.FileSystem.FileExists(tpara) = True Then
                        My.Computer.FileSystem.DeleteFile(tpara)
                    End If
                    xdateis = CDate(DateAdd(DateInterval.Month, -1, xdateis).ToString)
                    vuelta += 1
                Loop
                ' The form is then reset and the list reloaded, and the movements grid is emptied
                ' because it belonged to the deleted account.
                BloqCta(False)
                Localclear()
                ListarBancos()
                TabControl1.SelectTab(0)
                lbldatoscuenta.Text = ""
                db2.Rows.Clear()
                MsgBox("¡Cuenta Eliminada Satisfactoriamente!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Cuenta Eliminada")
                db1.Focus()

            Else
                MsgBox("¡Petición no realizada!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Error al Eliminar")
            End If
        End If
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Close()
        Dispose()
    End Sub

    Private Sub cmbopera_TextChanged(sender As Object, e As EventArgs) Handles cmbopera.TextChanged
        If cmbopera.Focused = False Then Exit Sub
        informoquehago()

    End Sub
    ''' <summary>
    ''' Prints a grid through OpcionPrint. i 0 prints the account list db1, with the total and the
    ''' account count as footer. i 1 prints the reconciliation db2, with the three totals lblp1 to
    ''' lblp3. Each array has one entry per printed column, and the footer array lines up with those
    ''' columns; any other value of i prints nothing.
    ''' </summary>
    Public Sub Imprimirtodos(i As Short, iNorma As Boolean)
        Dim xRep As New OpcionPrint
        If i = 0 Then

            Dim Cols2 As Integer() = {0, 1, 2, 3, 4, 5}
            Dim Cols_Len2 As Integer() = {150, 150, 100, 80, 150, 30}
            Dim Cols_X2 As Integer() = {20, 160, 160, 110, 90, 160}
            Dim Cols_Alig2 As Integer() = {0, 0, 1, 0, 0, 0}
            ' The total label is parsed with CDbl and reformatted with DecTot decimals, so it must
            ' hold a number when printing starts.
            Dim Pie2 As String() = {"", "Totales " & Mone.ToString, My_Formati(CDbl(lbltotalcuentas.Text), DecTot, 1), "Cuentas Registradas ", lbltncuentas.Text, CStr(0)}
            Dim EXcols_x() As Integer = {100, 200, 150, 180, 30, 160}
            xRep.MadeReportPrinted(iNorma, db1, db1.RowCount - 1, "Listado de Cuentas Bancarias", "", 7, 8, True, Cols2, Cols_Len2, Cols_X2, Cols_Alig2, Pie2, EXcols_x, 0, False)
        ElseIf i = 1 Then
            Dim Cols2 As Integer() = {0, 1, 2, 3, 4, 5, 6}
            Dim Cols_Len2 As Integer() = {100, 200, 100, 100, 100, 40, 100}
            Dim Cols_X2 As Integer() = {0, 80, 210, 110, 110, 110, 50}
            Dim Cols_Alig2 As Integer() = {0, 0, 0, 1, 1, 0, 1}
            Dim Pie2 As String() = {"", "", "Totales " & Mone.ToString, My_Formati(CDbl(lblp1.Text), DecTot, 1), My_Formati(CDbl(lblp2.Text), DecTot, 1), "", My_Formati(CDbl(lblp3.Text), DecTot, 1)}
            Dim EXcols_x() As Integer = {50, 100, 210, 150, 110, 110, 50}
            xRep.MadeReportPrinted(iNorma, db2, db2.RowCount - 1, "Conciliación Bancaria " & Lblmoving.Text, lbldatoscuenta.Text, 7, 8, True, Cols2, Cols_Len2, Cols_X2, Cols_Alig2, Pie2, EXcols_x, 0, False)

        End If
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Imprimirtodos(1, True)
    End Sub
    ''' <summary>
    ''' Printing and exporting the account list are skipped when db1 has no rows.
    ''' </summary>
    Private Sub ImprmirHistoricoDeCuentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprmirHistoricoDeCuentasToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)
    End Sub
    Private Sub ExportarHistoricoDeCuentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportarHistoricoDeCuentasToolStripMenuItem.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim savep As New SaveFileDialog
        savep.Title = "Exportar Listado de Cuentas Existentes"
        ' Both file types are written through ExportarReporteS with a tab separator. The footer
        ' string uses tab stops to place the total and the account count under their columns.
        savep.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        Try
            If savep.ShowDialog() = DialogResult.OK Then
                If ExportarReporteS(db1, "Listado de Cuentas Bancarias", savep.FileName, Label2.Text & vbTab & vbTab & lbltotalcuentas.Text & vbTab & Label1.Text & vbTab & lbltncuentas.Text, vbTab, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation + vbOKOnly, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", vbExclamation + vbOKOnly, "No Encontrado")

                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If db2.Rows.Count = 0 Then Exit Sub
        Dim savep As New SaveFileDialog
        savep.Title = "Exportar Conciliación de Cuenta " & Lblmoving.Text
        savep.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"

        Try
            If savep.ShowDialog() = DialogResult.OK Then
                ' The footer uses tabs to place the three totals under columns 3, 4 and 6,
                ' matching the footer used for printing.
                If ExportarReporteS(db2, "Conciliación Bancaria " & Lblmoving.Text & " " & lbldatoscuenta.Text, savep.FileName, "Totales " & Mone.ToString & vbTab & vbTab & vbTab & lblp1.Text & vbTab & lblp2.Text & vbTab & vbTab & lblp3.Text, vbTab, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation + vbOKOnly, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", vbExclamation + vbOKOnly, "No Encontrado")

                End If
            End If
        Catch ex As Exception
            MsgBox("Imposible Exportar archivo: " & ex.Message, vbExclamation + vbOKOnly, "Exportar")
        End Try
    End Sub
    Private Sub Bancos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        db1.Focus()
    End Sub


    ''' <summary>
    ''' Enter moves through the account form fields in order: number, bank, type, holder, currency,
    ''' notes, available balance, and then the toolbar.
    ''' </summary>
    Private Sub Txtnc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnc.KeyPress

        If e.KeyChar = ChrW(Keys.Return) Then txtbc.Focus()

    End Sub
    Private Sub Txtbc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbc.KeyPress


        If e.KeyChar = ChrW(Keys.Return) Then txttipo.Focus()

    End Sub

    Private Sub Txttipo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttipo.KeyPress


        If e.KeyChar = ChrW(Keys.Return) Then txttitul.Focus()

    End Sub
    Private Sub Txttitul_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttitul.KeyPress

        If e.KeyChar = ChrW(Keys.Return) Then cmbmoneda.Focus()


    End Sub

    Private Sub cmbmoneda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmoneda.KeyPress

        If e.KeyChar = ChrW(Keys.Return) Then txtobserva.Focus()


    End Sub

    Private Sub Txtobserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtobserva.KeyPress


        If e.KeyChar = ChrW(Keys.Return) Then txtdisponible.Focus()


    End Sub

    ''' <summary>
    ''' The available-balance box accepts only digits, Backspace, Enter and a decimal separator. A
    ''' typed point or comma is first swapped through Cambiadecimales, and any other key is replaced
    ''' with character 0, which drops it.
    ''' </summary>
    Private Sub Txtdisponible_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdisponible.KeyPress
        If e.KeyChar = "."c Or e.KeyChar = ","c Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        If (e.KeyChar >= "0"c AndAlso e.KeyChar <= "9"c) OrElse e.KeyChar = ChrW(System.Windows.Forms.Keys.Back) _
        OrElse e.KeyChar = ChrW(Keys.Return) OrElse (e.KeyChar = ","c) OrElse (e.KeyChar = "."c) Then
        Else
            e.KeyChar = ChrW(0)
        End If
        If e.KeyChar = ChrW(Keys.Return) Then ToolStrip2.Focus()

    End Sub

    Private Sub db1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellContentClick
    End Sub

    Private Sub cmbopera_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbopera.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Opens the entry panel for a withdrawal, and needs a loaded account. While the panel is open
    ''' the toolbars and both grids are disabled and the top row grows to 182. Isedit is set to 0 so
    ''' btnadd_Click inserts, listarTRans fills the operation list for the withdrawal type, and the
    ''' date starts at the cash date.
    ''' </summary>
    Private Sub Tlremove_Click(sender As Object, e As EventArgs) Handles tlegreso.Click
        If Val(lblidcuenta.Text) = 0 Then Exit Sub
        Paneladd.Visible = True
        Paneladd.Top = 62
        Paneladd.Left = 4
        t1.Enabled = False
        t2.Enabled = False
        t3.Enabled = False
        t4.Enabled = False
        tladd.Enabled = False
        tlegreso.Enabled = False
        tleditc.Enabled = False
        tlcremove.Enabled = False
        tlcedit.Enabled = False
        tlpcuenta.Enabled = False
        db1.Enabled = False
        db2.Enabled = False
        lbltipoOpera.Text = "Egreso (-)"
        listarTRans(lbltipoOpera.Text)
        Isedit = 0
        date2.Value = CDate(Main.LblFecaja.Text)
        tbl1.RowStyles(0).Height = 182
        date2.Focus()
    End Sub


    ''' <summary>
    ''' Reloads the shown account, but only when the account form is not in edit mode.
    ''' ToolStripButton4 triggers this when an account tab is active.
    ''' </summary>
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles TlUpdateCta.Click
        If cmdsalvar.Enabled = False Then
            If Val(lblidcuenta.Text) = 0 Then Exit Sub
            FindBank(Val(lblidcuenta.Text))

        End If

    End Sub

    Private Sub cmbfrom_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbfrom.KeyPress


        If e.KeyChar = ChrW(Keys.Return) Then txtmontobs.Focus()


    End Sub


    ''' <summary>
    ''' Closes the date filter and re-enables the toolbar. Filtrandof records whether the filter
    ''' panel is open.
    ''' </summary>
    Private Sub Button2_Click_1(sender As Object, e As EventArgs) Handles Button2.Click
        pnlfiltro.Visible = False
        ActiOrNOt(True)
        Filtrandof = False
        tbl1.RowStyles(0).Height = 87
    End Sub

    Private Sub ToolStripDropDownButton3_Click(sender As Object, e As EventArgs) Handles tlfitro.Click
        Label15.Text = "Seleccione la fecha a buscar"
        pnlfiltro.Visible = True
        pnlfiltro.Top = 62
        pnlfiltro.Left = 4
        ActiOrNOt(False)
        Filtrandof = True
        tbl1.RowStyles(0).Height = 127
    End Sub


    ''' <summary>
    ''' Lists only the movements of one day in the reconciliation month. The chosen date must fall
    ''' in the Lblmoving month, and it is passed to AbrirMovBanks as a dd/MM/yyyy string with a
    ''' two-digit day and month.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim xdateis As Date = datefiltro.Value
        Dim tmesActual As String = Strings.Left(Dev_Mes(xdateis.Month), 3).ToUpper & "-" & xdateis.Year
        Dim tfiltro As String = Format(xdateis.Day, "00") & "/" & Format(xdateis.Month, "00") & "/" & CStr(xdateis.Year)

        If Lblmoving.Text <> tmesActual Then
            MsgBox("El mes y año de consulta es diferente al mes en conciliación", vbInformation + vbOKOnly, "Valores incorrectos")
            Exit Sub
        End If

        Label15.Text = "Buscando la fecha " & tfiltro
        AbrirMovBanks(Val(lblidcuenta.Text), Lblmoving.Text, tfiltro)
    End Sub
    ''' <summary>
    ''' Enables or disables, as one group, the toolbar buttons that the filter panel locks while it
    ''' is open.
    ''' </summary>
    Public Sub ActiOrNOt(falsep As Boolean)
        t1.Enabled = falsep
        t2.Enabled = falsep
        t3.Enabled = falsep
        t4.Enabled = falsep
        tlfitro.Enabled = falsep
        tlcedit.Enabled = falsep
        tladd.Enabled = falsep
        tlegreso.Enabled = falsep

    End Sub

    Private Sub tlexit_Click(sender As Object, e As EventArgs) Handles tlexit.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Only a selection made by the user relabels the balance caption with the currency.
    ''' </summary>
    Private Sub cmbmoneda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbmoneda.SelectedIndexChanged
        If cmbmoneda.Focused = False Then Exit Sub
        Label25.Text = "Saldo Actual " & cmbmoneda.Text
    End Sub

    ''' <summary>
    ''' A new source chosen by the user resets the three amount labels to 0.
    ''' </summary>
    Private Sub cmbfrom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbfrom.SelectedIndexChanged
        If cmbfrom.Focused = False Then Exit Sub
        lblxy1.Text = CStr(0)
        lblxy2.Text = CStr(0)
        lblxy3.Text = CStr(0)
    End Sub

    ''' <summary>
    ''' dondeEstoy maps the active tab to the refresh action: 0 for the first tab, 1 for tabs 2 and
    ''' 4, and 2 for tab 5.
    ''' </summary>
    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles TabPage1.Enter
        dondeEstoy = 0
    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        dondeEstoy = 1
    End Sub

    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter
        dondeEstoy = 1
    End Sub

    Private Sub TabPage5_Enter(sender As Object, e As EventArgs) Handles TabPage5.Enter
        dondeEstoy = 2
    End Sub

    ''' <summary>
    ''' Refreshes the view matching dondeEstoy, but only when the account form is not in edit mode.
    ''' 2 reloads the month's movements, 1 reloads the account through TlUpdateCta, and any other
    ''' value reloads the account list.
    ''' </summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        If cmdsalvar.Enabled = False Then


            If dondeEstoy = 2 Then
                AbrirMovBanks(Val(lblidcuenta.Text), Lblmoving.Text, "")
            ElseIf dondeEstoy = 1 Then
                TlUpdateCta.PerformClick()
            Else
                ListarBancos()
            End If
        End If
    End Sub
End Class
