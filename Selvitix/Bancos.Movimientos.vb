' Keeps a per-account, per-month ledger of bank movements in a text file and shows it in the db2
' grid with a running balance and totals. AbrirMovBanks rebuilds the grid and loads the ".bnk"
' file named from lblidcuenta and Lblmoving; if that file is missing, it first converts an older
' tab-separated ".ban" file into it. Sumasaldos then recomputes the balances. Changes to the
' initial balance and row deletions rewrite the whole file through GuardarDatosBancoTodo and then
' reload it. Every file access uses file number 1, so each open must be closed before the next
' method opens one, and all methods depend on the grid's fixed column order.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports PrtFiscal_DevPrSeInst
Imports PrtFiscal_DevSoTrans


Partial Public Class Bancos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the edited initial balance. The value must be numeric, otherwise nothing is written
    ''' and the edit controls stay active.
    ''' </summary>
    Private Sub Tlcsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcsave.Click
        If Not IsNumeric(txtsaldoinicia.Text) Then
            MsgBox("¡Debe especificar el Saldo Inicial del mes a la Cuenta a Conciliar!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        ' The grid rows are written back unchanged along with the new initial balance; the success
        ' message only appears when the file was written.
        If GuardarDatosBancoTodo(Val(lblidcuenta.Text), Lblmoving.Text, txtsaldoinicia.Text) Then
            MsgBox("¡Saldo Inicial Modificado Satisfactoriamente!", MsgBoxStyle.Information, "Edición de Saldo Inicial " & Mone.ToString)
        End If
        txtsaldoinicia.Enabled = False
        t1.Enabled = True
        t2.Enabled = True
        t3.Enabled = True
        t4.Enabled = True
        tladd.Enabled = True
        tlegreso.Enabled = True
        tlcedit.Enabled = True
        tlcsave.Enabled = False
        tlccancel.Enabled = False
        tlpcuenta.Enabled = True
        db1.Enabled = True
        db2.Enabled = True
        ' Reloading from disk recomputes the running balances from the saved initial balance, so
        ' the grid shows exactly what the file now holds.
        AbrirMovBanks(Val(lblidcuenta.Text), Lblmoving.Text)
    End Sub

    ''' <summary>
    ''' Rewrites the whole movement file from the current db2 rows and returns False for account 0
    ''' or on any I/O error. Callers must finish reading file number 1 before calling.
    ''' </summary>
    Private Function GuardarDatosBancoTodo(ByVal idBanco As Integer, ByVal datefind As String, ByVal InitialSaldo As Double) As Boolean
        If idBanco = 0 Then Return False
        Dim Keycado As Char = "+"
        ' The file name joins the account id and the month label, so each account has one file per
        ' month.
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Servicios\" & idBanco & datefind & ".bnk"
        Try
            FileOpen(1, archivo, OpenMode.Output)
            ' The header line keeps the initial balance and the month, separated by "^"; both
            ' readers take only the part before the first "^".
            PrintLine(1, "*" & InitialSaldo & "^" & datefind & "^")
            Dim k As Integer
            Dim nmsg As String
            Dim debe As Double
            Dim haber As Double
            Dim newsaldo As Double
            For k = 0 To Me.db2.Rows.Count - 1
                If IsNumeric(db2(3, k).Value) Then debe = CDbl(db2(3, k).Value)
                If IsNumeric(db2(4, k).Value) Then haber = CDbl(db2(4, k).Value)
                ' Only one of the two columns is non-zero per loaded row, so the sum is the
                ' unsigned amount. For example, ingreso 50 and egreso 0 give 50, and column 6
                ' records the direction.
                newsaldo = debe + haber
                ' The row format is "{date|description|reference|amount|sign|0|origin|extra". The
                ' amount carries no sign, and each row keeps its own origin and extra data.
                nmsg = "{" & db2(0, k).Value & "|" & db2(1, k).Value & "|" & db2(2, k).Value & "|" & newsaldo & "|" & db2(6, k).Value & "|" & 0 & "|" & db2(7, k).Value & "|" & db2(8, k).Value
                PrintLine(1, nmsg)
            Next
            FileClose(1)
            Return True
        Catch myerror As Exception
            MsgBox(myerror.Message)
            Errores_locales(Err.Number, myerror.Message, "Guardando Conciliación bancaria")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Converts the older ".ban" file (tab-separated rows) into the current ".bnk" format and
    ''' returns whether the new file was written. It leaves db2 empty afterwards, so the caller can
    ''' load the new file.
    ''' </summary>
    Private Function AbrirOldMovingandKill(ByVal Datefind As String) As Boolean
        txtsaldoinicia.Text = 0
        Sumasaldos()

        ' Datefind arrives already joined as account id plus month label, matching the ".bnk"
        ' naming.
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Servicios\" & Datefind & ".ban"
        If My.Computer.FileSystem.FileExists(archivo) = False Then Return False
        Try
            FileOpen(1, archivo, OpenMode.Input)
            Do While Not EOF(1)
                Dim MyString As String = Trim(LineInput(1))
                Dim monto As Double
                Dim debe As Double
                Dim haber As Double
                Dim z As Boolean

                'ver si la linea es la inicial de la cuenta la nuev inicial
                If Strings.Left(MyString, 1) = "*" Then
                    Dim inis(2) As String
                    inis = Split(Mid(MyString, 2), "^")
                    If IsNumeric(inis(0)) Then
                        txtsaldoinicia.Text = My_Formati(inis(0), DecTot, 1)
                    Else
                        txtsaldoinicia.Text = 0
                    End If
                ElseIf Strings.Left(MyString, 1) = "{" Then
                    Dim cadeous() As String
                    ' Two tabs are appended before splitting. A line with fewer than seven fields
                    ' still fails at the highest index, and the Catch then returns False.
                    cadeous = Split(Mid(MyString & vbTab & vbTab, 2), vbTab)
                    ' Rows whose first field (the date) has eight characters or fewer are ignored.
                    If cadeous(0).Length > 8 Then
                        monto = 0
                        If IsNumeric(cadeous(3)) Then
                            monto = CDbl(cadeous(3))
                        End If
                        debe = 0
                        haber = 0
                        ' Any sign other than "+" is treated as an egreso.
                        If cadeous(4) = "+" Then
                            debe = monto
                        Else
                            haber = monto
                        End If
                        z = True
                        If z = True Then
                            ' In this old layout the origin and extra fields sit at indices 5 and
                            ' 6, one position earlier than in ".bnk", which inserts a "0" field.
                            db2.Rows.Add(cadeous(0), cadeous(1), cadeous(2), My_Formati(debe, DecTot, 1), My_Formati(haber, DecTot, 1), 0, cadeous(4), cadeous(5), cadeous(6))
                        End If
                    End If
                End If
            Loop
            ' The file must be closed here because GuardarDatosBancoTodo opens file number 1 for
            ' output.
            FileClose(1)

            If db2.Rows.Count > 0 Then db2.Sort(db2.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            Sumasaldos()
            Dim resp As Boolean = False

            ' The file is saved under lblidcuenta and Lblmoving, not Datefind, so the result lands
            ' where AbrirMovBanks looks only when those labels match its arguments, as they do for
            ' every caller shown.
            If GuardarDatosBancoTodo(Val(lblidcuenta.Text), Lblmoving.Text, txtsaldoinicia.Text) = True Then resp = True
            db2.Rows.Clear()

            Return resp
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Rebuilds the grid and loads one month's movements, returning False when no ".bnk" file
    ''' exists or reading fails. A non-empty Especificdate keeps only rows whose date text matches
    ''' it exactly.
    ''' </summary>
    Private Function AbrirMovBanks(ByVal IDBanco As Integer, ByVal FechaBusqueda As String, Optional ByVal Especificdate As String = "") As Boolean
        ' Columns 3 and 4 hold amounts, 5 the running balance, 6 the sign and 7–8 hidden data. All
        ' other methods address cells by these indices.
        db2.Columns.Clear()
        db2.Rows.Clear()
        db2.Columns.Add(0, "Fecha")
        db2.Columns.Add(1, "Descripción")
        db2.Columns.Add(2, "Referencia")
        db2.Columns.Add(3, "Ingresos (+) " & cmbmoneda.Text)
        db2.Columns.Add(4, "Egresos (-) " & cmbmoneda.Text)
        db2.Columns.Add(5, "Saldo " & cmbmoneda.Text)
        db2.Columns.Add(6, "+/-")
        db2.Columns.Add(7, "KeyCtrl")
        db2.Columns.Add(8, "DatosExtra")
        txtsaldoinicia.Text = 0
        Sumasaldos()
        ' EF_fechas, given a fixed day-first test string, decides whether the date column is
        ' displayed month-first or day-first.
        If EF_fechas("28/01/2013") = True Then
            db2.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            db2.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        db2.Columns(1).Width = 150
        db2.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db2.Columns(6).Width = 40
        db2.Columns(7).Visible = False
        db2.Columns(8).Visible = False
        tladd.Enabled = True
        tlegreso.Enabled = True
        Dim archivo As String = RutaMain.ToString & EmpFolder & "Servicios\" & IDBanco & FechaBusqueda & ".bnk"
        ' When the file is missing, a one-time conversion from ".ban" is attempted. The existence
        ' check below then decides whether there is anything to read.
        If My.Computer.FileSystem.FileExists(archivo) = False Then
            AbrirOldMovingandKill(IDBanco & FechaBusqueda)
            db2.Rows.Clear()
        End If
        If My.Computer.FileSystem.FileExists(archivo) = False Then Return False
        Try
            FileOpen(1, archivo, OpenMode.Input)
            Do While Not EOF(1)
                Dim MyString As String = Trim(LineInput(1))
                If Strings.Left(MyString, 1) = "*" Then
                    Dim inis() As String
                    inis = Split(Mid(MyString, 2), "^")
                    Dim saldini As Double
                    saldini = 0
                    If IsNumeric(inis(0)) Then
                        saldini = CDbl(inis(0))
                    End If
                    txtsaldoinicia.Text = My_Formati(saldini, DecTot, 1)
                ElseIf Strings.Left(MyString, 1) = "{" Then
                    Dim cadeous() As String
                    ' Ten "|" are appended so that indices up to 7 exist even for short lines. For
                    ' example, "{d|x" becomes "d", "x" and then empty fields.
                    cadeous = Split(Mid(MyString & StrDup(10, "|"), 2), "|")

                    Dim debe As Double
                    Dim haber As Double
                    debe = 0
                    haber = 0
                    If cadeous(4) = "+" Then
                        If IsNumeric(cadeous(3)) Then
                            debe = CDbl(cadeous(3))
                        End If
                    Else
                        If IsNumeric(cadeous(3)) Then
                            haber = CDbl(cadeous(3))
                        End If
                    End If
                    Dim cnd As Boolean
                    cnd = True
                    ' The comparison is on raw text, so a date written in a different format never
                    ' matches.
                    If Especificdate <> "" Then
                        If Especificdate <> cadeous(0) Then cnd = False
                    End If
                    If cnd = True Then
                        ' The balance column starts at 0 and is filled in by Sumasaldos after
                        ' sorting.
                        db2.Rows.Add(cadeous(0), cadeous(1), cadeous(2), My_Formati(debe, DecTot, 1), My_Formati(haber, DecTot, 1), 0, cadeous(4), cadeous(6), cadeous(7))
                    End If
                End If
            Loop
            FileClose(1)
            ' The cells hold the date text read from the file, so the sort compares that text.
            ' Sorting has to come before Sumasaldos because the running balance follows row order.
            If db2.Rows.Count > 0 Then db2.Sort(db2.Columns(0), System.ComponentModel.ListSortDirection.Ascending)
            Sumasaldos()
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Computes the running balance per row and the totals shown in lblp1–lblp3, starting from the
    ''' initial balance in txtsaldoinicia.
    ''' </summary>
    Private Sub Sumasaldos()
        Dim counter As Integer
        Dim TSal() As Double = {0, 0, 0, 0}
        ' Implicit conversion of the text box. Callers set it to 0 or a formatted number before
        ' calling.
        TSal(2) = txtsaldoinicia.Text
        For counter = 0 To (db2.RowCount - 1)
            Dim montochardeb As Double
            Dim montocharhaber As Double
            If IsNumeric((db2.Item(3, counter).Value)) Then montochardeb = CDbl(db2.Item(3, counter).Value)
            If IsNumeric((db2.Item(4, counter).Value)) Then montocharhaber = CDbl(db2.Item(4, counter).Value)

            TSal(0) += montochardeb
            TSal(1) += montocharhaber
            ' Only positive amounts move the balance. For example, initial 100, an ingreso of 50
            ' and then an egreso of 30 give row balances of 150 and 120, totals of 50 and 30, and
            ' a final balance of 120.
            If montochardeb > 0 Then TSal(2) += montochardeb
            If montocharhaber > 0 Then TSal(2) -= montocharhaber

            db2.Item(5, counter).Value = My_Formati(TSal(2), DecTot, 1)
        Next
        lbla1.Text = "T. Ingresos " & cmbmoneda.Text
        lbla2.Text = "T. Egresos " & cmbmoneda.Text
        lbla3.Text = "T. Saldo " & cmbmoneda.Text
        lblp1.Text = My_Formati(TSal(0), DecTot, 1)
        lblp2.Text = My_Formati(TSal(1), DecTot, 1)
        lblp3.Text = My_Formati(TSal(2), DecTot, 1)
    End Sub

    ''' <summary>
    ''' Leaves edit mode without saving, re-enabling the same controls as a save.
    ''' </summary>
    Private Sub Tlccancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlccancel.Click
        txtsaldoinicia.Enabled = False
        t1.Enabled = True
        t2.Enabled = True
        t3.Enabled = True
        t4.Enabled = True
        tladd.Enabled = True
        tlegreso.Enabled = True
        tlcedit.Enabled = True
        tlcsave.Enabled = False
        tlccancel.Enabled = False
        tlpcuenta.Enabled = True
        db1.Enabled = True
        db2.Enabled = True
        ' Reloading restores the initial balance stored in the file and discards the typed value.
        AbrirMovBanks(Val(lblidcuenta.Text), Lblmoving.Text)
    End Sub

    ''' <summary>
    ''' Allows only digits, backspace, Enter and the decimal separators in the initial balance.
    ''' </summary>
    Private Sub Txtsaldoinica_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsaldoinicia.KeyPress
        ' Both "." and "," are passed through Cambiadecimales, so the character actually typed is
        ' whatever code it returns.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case Else
                If e.KeyChar >= "0"c And e.KeyChar <= "9"c Then
                Else
                    ' Any other key is replaced by Chr(0) so it is not typed.
                    e.KeyChar = Chr(0)
                End If
        End Select
        If e.KeyChar = Chr(13) Then ToolStrip1.Focus()
    End Sub

    ''' <summary>
    ''' Enters initial-balance edit mode, disabling everything except save and cancel. It does
    ''' nothing when no account is loaded.
    ''' </summary>
    Private Sub Tlcedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcedit.Click
        If Val(lblidcuenta.Text) = 0 Then Exit Sub
        txtsaldoinicia.Enabled = True
        t1.Enabled = False
        t2.Enabled = False
        t3.Enabled = False
        t4.Enabled = False
        tleditc.Enabled = False
        tlcremove.Enabled = False
        tladd.Enabled = False
        tlegreso.Enabled = False
        tlcedit.Enabled = False
        tlcsave.Enabled = True
        tlccancel.Enabled = True
        tlpcuenta.Enabled = False
        db1.Enabled = False
        db2.Enabled = False
        txtsaldoinicia.Focus()
    End Sub

    ''' <summary>
    ''' The four buttons call LeerMovimientos with different selectors: t1 passes 2, t2 passes 0, t3
    ''' passes 1 and t4 passes 3.
    ''' </summary>
    Private Sub T2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t2.Click
        LeerMovimientos(0)
    End Sub

    Private Sub T3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t3.Click
        LeerMovimientos(1)
    End Sub

    Private Sub T4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t4.Click
        LeerMovimientos(3)
    End Sub

    Private Sub T1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles t1.Click
        LeerMovimientos(2)
    End Sub

    ''' <summary>
    ''' Opens the add/edit panel filled with the selected row (index Slrow1) after a confirmation,
    ''' and locks the rest of the form.
    ''' </summary>
    Private Sub Tleditc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tleditc.Click
        If db2.Rows.Count = 0 Then Exit Sub
        Dim Osresp As Short = MsgBox("¿Seguro que desea Modificar este Registro Ref. # " & db2(2, Slrow1).Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modificar Registro Historico")
        If Osresp = vbNo Then
            Exit Sub
        End If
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

        ' Each Tag keeps the row's original value next to the editable text.
        date2.Value = db2(0, Slrow1).Value
        date2.Tag = db2(0, Slrow1).Value
        cmbopera.Text = db2(1, Slrow1).Value
        cmbopera.Tag = db2(1, Slrow1).Value
        txtref.Text = db2(2, Slrow1).Value
        txtref.Tag = db2(2, Slrow1).Value
        cmbfrom.Tag = db2(7, Slrow1).Value
        ' The amount comes from the ingreso or egreso column according to the sign, and
        ' lbltipoOpera.Tag gets the opposite sign.
        If db2(6, Slrow1).Value = "+" Then
            lbltipoOpera.Text = "Ingreso (+)"
            lbltipoOpera.Tag = "-"
            txtmontobs.Text = db2(3, Slrow1).Value
            txtmontobs.Tag = db2(3, Slrow1).Value
        Else
            lbltipoOpera.Text = "Egreso (-)"
            lbltipoOpera.Tag = "+"
            txtmontobs.Text = db2(4, Slrow1).Value
            txtmontobs.Tag = db2(4, Slrow1).Value
        End If
        listarTRans(lbltipoOpera.Text)
        Isedit = 1
        tbl1.RowStyles(0).Height = 191
        cmbopera.Focus()
    End Sub

    ''' <summary>
    ''' Deletes the selected movement, rewrites the file and reloads. For the current month it also
    ''' reverses the amount in the account total in the database.
    ''' </summary>
    Private Sub Tlcremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlcremove.Click
        If db2.Rows.Count = 0 Then Exit Sub
        tleditc.Enabled = False
        tlcremove.Enabled = False
        If db2.Rows.Count < 1 Then Exit Sub

        Dim fromdate As Date = EformatTime(Main.LblFecaja.Text)
        ' The month label is the first three characters of Dev_Mes for the cash date's month,
        ' upper-cased, then "-" and the year. It is compared with Lblmoving to decide whether this
        ' reconciliation is the current month.
        Dim fmoving As String = Strings.Left(Dev_Mes(fromdate.Month), 3).ToUpper & "-" & fromdate.Year
        Dim modifyhistorico As Boolean = False
        If fmoving <> Lblmoving.Text Then 'si no es el mes actual

            MsgBox("¡Esta Conciliación esta en un Mes distinto al Actual " & fmoving & "!", MsgBoxStyle.Exclamation, "Conciliaciones Bancarias Históricas")
            Dim Osresp As Short = MsgBox("¿Desea continuar con esta modificación?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Modificar o Registrar en Mes Histórico")
            If Osresp = vbNo Then
                Exit Sub
            End If
            ' Deleting in another month needs Seguro to succeed (HrespA True). In that case the
            ' database total is left untouched.
            Seguro(83, "Eliminar Registro Ref. # " & db2(2, Slrow1).Value & " en conciliación de Mes anterior " & Lblmoving.Text)
            If HrespA = False Then Exit Sub
            MsgBox("¡Estos cambios no afectarán el valor actual del Saldo de la Cuenta, solo afectarán la Conciliación!", MsgBoxStyle.Information, "Modificación Histórica de Conciliación")
            modifyhistorico = True
        Else
            Dim Osresp As Short = MsgBox("¿Seguro que desea Eliminar este Registro Ref. # " & db2(2, Slrow1).Value & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Eliminar Registro Historico")
            If Osresp = vbNo Then
                Exit Sub
            End If
        End If
        Dim loadvalue(4) As String
        loadvalue(0) = CStr(db2(0, Slrow1).Value)
        loadvalue(1) = CStr(db2(1, Slrow1).Value)
        loadvalue(2) = CStr(db2(2, Slrow1).Value)
        loadvalue(3) = CStr(db2(6, Slrow1).Value)
        Dim montolin As Double
        ' The amount is read from the column that matches the row's sign; a non-numeric cell
        ' leaves it at 0.
        If loadvalue(3) = "+" Then
            If IsNumeric(db2(3, Slrow1).Value) Then
                montolin = db2(3, Slrow1).Value
            End If
        Else
            If IsNumeric(db2(4, Slrow1).Value) Then
                montolin = db2(4, Slrow1).Value
            End If
        End If
        ' The update uses the opposite sign. Removing an ingreso subtracts from btotal, and
        ' removing an egreso adds to it.
        Dim keeox As String = "-"
        If loadvalue(3) = "-" Then
            keeox = "+"
        Else
            keeox = "-"
        End If

        If modifyhistorico = False Then
            ' Replace turns a comma decimal into a dot for SQL. For example, an egreso of 25,5
            ' yields "btotal = btotal +25.5". If the update fails, the method stops before the
            ' grid or file change.
            If CrearVarios("update banco set btotal = btotal " & keeox & Replace(montolin, ",", ".") & " where bid ='" & Val(lblidcuenta.Text) & "';", 0) = False Then
                MsgBox("Imposible Modificar este Registro", vbExclamation, "Error al Modificar")
                Exit Sub
            End If
            Dim origencaj As String = Strings.Left(db2(7, Slrow1).Value, 5)
        End If
        ' Clear is used when this is the last row; otherwise only the selected row is removed.
        If db2.Rows.Count > 1 Then
            db2.Rows.RemoveAt(Slrow1)
        Else
            db2.Rows.Clear()
        End If
        ' The file has to be saved before AbrirMovBanks, which reads it back. FindBank is called
        ' with the same account id before that reload.
        GuardarDatosBancoTodo(Val(lblidcuenta.Text), Lblmoving.Text, txtsaldoinicia.Text)
        FindBank(Val(lblidcuenta.Text))
        AbrirMovBanks(Val(lblidcuenta.Text), Lblmoving.Text)
    End Sub

    ''' <summary>
    ''' Same key filter as the initial balance box; Enter moves on to btnadd.
    ''' </summary>
    Private Sub Txtmontobs_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmontobs.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(8), Chr(13), ",", "."
            Case Else
                If e.KeyChar >= "0"c And e.KeyChar <= "9"c Then
                Else
                    e.KeyChar = Chr(0)
                End If
        End Select
        If e.KeyChar = Chr(13) Then btnadd.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves focus through the panel fields: date2, cmbopera, txtref, then cmbfrom.
    ''' </summary>
    Private Sub cmbopera_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbopera.KeyPress
        If e.KeyChar = Chr(13) Then txtref.Focus()
    End Sub

    Private Sub Txtref_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtref.KeyPress
        If e.KeyChar = Chr(13) Then cmbfrom.Focus()
    End Sub

    Private Sub date2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date2.KeyPress
        If e.KeyChar = Chr(13) Then cmbopera.Focus()
    End Sub
End Class
