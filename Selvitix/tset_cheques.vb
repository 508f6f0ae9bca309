''' <summary>
''' A form that fills in a bank cheque, prints it, and can record it as an outgoing movement on a
''' bank account. A caller prepares it through chequelon, which sets the title, the account labels,
''' the first field values and the mode flag sigraba. The user edits the amount, payee, date,
''' number, place and notes, and Enter moves the focus from field to field. Printing on the normal
''' printer or the fiscal slip enables cmdinforma only when sigraba is -1, and any later edit of the
''' amount, payee or date disables it again. Saving posts the movement, appends a new payee to the
''' text-file list that fills the payee combo on load, and clears the form.
''' </summary>
Public Class tset_cheques
    ''' <summary>
    ''' Mode flag: -1 for options 0 and 2, where the cheque draws on the linked account and may be
    ''' saved; 0 for options 1 and 3 and any other value. The field starts at 0 until chequelon
    ''' runs, so cmdinforma refuses to save.
    ''' </summary>
    Dim sigraba As Integer
    Private Sub Chequeq_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label4.Text = Mone.ToString
        lblvinculacta.BackColor = MyColorDordaBex

        ' The slip menu item is switched on here only when Pfiscal is set; nothing in this form
        ' ever switches it off.
        If Pfiscal = True Then
            SlipImpresoraFiscalToolStripMenuItem.Enabled = True
        End If

        ' Reloads the payee combo from the saved list each time the form loads.
        List_CheqName()
    End Sub
    Private Sub Chequeq_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtmontocheq.Focus()
    End Sub
    ''' <summary>
    ''' Must run after the form is created to fill it; iopcion picks the caption, the label text and
    ''' the sigraba mode, and the other arguments seed the fields one to one.
    ''' </summary>
    Friend Function chequelon(ByVal iopcion As Integer, ByVal idcta As Integer, ByVal ititul As String, ByVal icuenta As String, ByVal ibanco As String, ByVal iquiencobra As String, ByVal ilugar As String, ByVal imonto As Double, ByVal ifecha As String, ByVal ilienas As Integer, ByVal iref As String, ByVal iobserva As String) As Boolean

        If iopcion = 0 Then
            Me.Text = "Imprimir Cheque desde Cuentas"
            lblvinculacta.Text = "Cuenta Origen " & icuenta & " " & ibanco & " " & Strings.Left(ititul, 15)
            sigraba = -1
        ElseIf iopcion = 1 Then
            Me.Text = "Imprimir Cheques de Pagos a Terceros"
            lblvinculacta.Text = "Cheques para Impresión de Terceros"
            sigraba = 0
        ElseIf iopcion = 2 Then
            Me.Text = "Pago de Cheque a Proveedores"
            lblvinculacta.Text = "Cuenta Origen " & icuenta & " " & ibanco & " " & Strings.Left(ititul, 15)
            sigraba = -1
        ElseIf iopcion = 3 Then
            Me.Text = "Cheque Recibido de Cliente"
            lblvinculacta.Text = "Cheque Recibido de Cliente por Cobro"
            sigraba = 0
        Else
            sigraba = 0
        End If

        ' The account id is kept as label text; cmdinforma reads it back with Val and CInt when
        ' posting the movement.
        lblidcta.Text = idcta

        txtnombre.Text = iquiencobra.ToUpper
        ' Setting the amount here fires TextChanged, which also disables cmdinforma. The words
        ' handler skips it because the box is not focused, so the words are computed explicitly
        ' below.
        txtmontocheq.Text = imonto
        lblcuentan.Text = icuenta
        lbltitular.Text = ititul
        lblbanconame.Text = ibanco

        ' The amount is formatted with two decimals before conversion, so 1234.5 is passed as
        ' 1234.50, and the words are padded with asterisks.
        lblenletras.Text = Num2Text(Format(imonto, "0.00")) & " **** "

        ' An empty date falls back to the cash date shown on Main.
        If ifecha = "" Then
            ifecha = Main.LblFecaja.Text
        End If
        date1.Value = EformatTime(ifecha)

        txtnro.Text = iref
        txtlugar.Text = ilugar

        nu1.Value = ilienas

        txtobserva.Text = iobserva

    End Function
    Private Sub Txtmontocheq_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtmontocheq.KeyPress
        ' A period or comma is first mapped through Cambiadecimales. Then only digits, backspace,
        ' Enter, comma and period get through; any other key becomes Chr(0) and is swallowed.
        If e.KeyChar = Chr(46) Or e.KeyChar = Chr(44) Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(8), Chr(13), Chr(44), ChrW(46)
            Case Else : e.KeyChar = Chr(0)
        End Select
        ' Enter starts the focus chain: amount, payee, date, number, place, notes, toolbar.
        If e.KeyChar = Chr(13) Then
            txtnombre.Focus()
        End If
    End Sub
    Private Sub Txtmontocheq_TextChanged(sender As Object, e As EventArgs) Handles txtmontocheq.TextChanged
        ' The handler reacts only to typing, so values set by code (chequelon, BlanquearCheque)
        ' keep the words assigned there.
        If Not txtmontocheq.Focused Then
            Exit Sub
        End If
        ' Text that is not numeric, such as an empty box or a lone separator, clears the words
        ' instead of throwing in CDbl.
        If IsNumeric(txtmontocheq.Text) Then
            lblenletras.Text = Num2Text(Format(CDbl(txtmontocheq.Text), "0.00")) & " **** "
        Else
            lblenletras.Text = Nothing
        End If
    End Sub
    Private Sub DatosCheque_Changed(sender As Object, e As EventArgs) Handles txtmontocheq.TextChanged, txtnombre.TextChanged, date1.ValueChanged
        ' A new amount, payee or date after printing requires printing again before saving.
        cmdinforma.Enabled = False
    End Sub
    Private Sub Txtnombre_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnombre.KeyPress
        If e.KeyChar = Chr(13) Then
            date1.Focus()
        End If
    End Sub
    Private Sub date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles date1.KeyPress
        If e.KeyChar = Chr(13) Then
            txtnro.Focus()
        End If
    End Sub
    Private Sub Txtnro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnro.KeyPress
        If e.KeyChar = Chr(13) Then
            txtlugar.Focus()
        End If
    End Sub
    Private Sub Txtlugar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtlugar.KeyPress
        If e.KeyChar = Chr(13) Then
            txtobserva.Focus()
        End If
    End Sub
    Private Sub Txtobserva_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtobserva.KeyPress
        If e.KeyChar = Chr(13) Then
            ToolStrip1.Focus()
        End If
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Closes and then disposes the form explicitly.
        Me.Close()
        MyBase.Dispose()
    End Sub
    ''' <summary>
    ''' Returns True only when a new name is written to the file and the combo. It returns False for
    ''' an empty name, a case-insensitive duplicate or a write error. File number 1 is also used by
    ''' List_CheqName, so the two must not run at the same time.
    ''' </summary>
    Private Function Add_cheqName(ByVal h1 As String) As Boolean
        If h1 = "" Then Exit Function
        Dim I As Integer
        Dim encontro As Boolean = False
        ' Checks every combo item. Items are already uppercase, and the new name is compared in
        ' uppercase too.
        For I = 0 To txtnombre.Items.Count - 1
            If txtnombre.Items.Item(I).ToString.ToUpper = h1.ToUpper Then
                encontro = True
            End If
        Next
        'si no existe deberia Ingresarlo a la lista de cheques girados
        If encontro = True Then
            Return False
        Else
            'Ingresar 
            Try
                FileOpen(1, RutaMain.ToString & EmpFolder & "Servicios\lst_cheq.fic", OpenMode.Append)
                ' The file keeps the name as typed, while the combo gets it uppercased; the next
                ' load uppercases it anyway.
                PrintLine(1, h1)
                FileClose(1)
                txtnombre.Items.Add(h1.ToUpper)
                Return True
            Catch ex As Exception
                FileClose(1)
                Return False
            End Try
        End If

    End Function
    ''' <summary>
    ''' Reads one payee per line from the company's services folder. A missing or unreadable file
    ''' leaves the combo empty and returns False, so the form still opens.
    ''' </summary>
    Private Function List_CheqName() As Boolean
        Try
            txtnombre.Items.Clear()
            FileOpen(1, RutaMain.ToString & EmpFolder & "Servicios\lst_cheq.fic", OpenMode.Input)
            Do Until EOF(1)
                Dim st(6) As String
                txtnombre.Items.Add(LineInput(1).ToUpper)
            Loop
            FileClose(1)
            Return True
        Catch ex As Exception
            txtnombre.Items.Clear()
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try
    End Function
    Private Sub ImpresoraNormalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpresoraNormalToolStripMenuItem.Click
        If Not IsNumeric(txtmontocheq.Text) Then
            MsgBox("¡No existe ningun monto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
        ElseIf CDbl(txtmontocheq.Text) <= 0 Then
            MsgBox("¡Valor en " & Mone.ToString & " Incorrecto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
        ElseIf txtnombre.Text = Nothing Then
            MsgBox("¡Debe especificar el Nombre del beneficiario!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
        Else
            Dim p1 As New OpcionPrint
            ' Fixed slot order read by MadeBankingData: date, number, account, holder, bank,
            ' payee, notes, amount, place, nu1. Slots 10 and 11 hold the check states as numeric
            ' strings: "0" unchecked, "1" checked, "2" indeterminate.
            Dim HVAR(11) As String
            HVAR(0) = date1.Value
            HVAR(1) = txtnro.Text
            HVAR(2) = lblcuentan.Text
            HVAR(3) = lbltitular.Text
            HVAR(4) = lblbanconame.Text
            HVAR(5) = txtnombre.Text
            HVAR(6) = txtobserva.Text
            HVAR(7) = txtmontocheq.Text
            HVAR(8) = txtlugar.Text
            HVAR(9) = nu1.Value
            HVAR(10) = CStr(chkendosable.CheckState)
            HVAR(11) = CStr(chkdeposita.CheckState)

            ' Mode 0 is the normal printer. Saving is unlocked only if printing reports success
            ' and the cheque draws on the linked account.
            If p1.MadeBankingData(True, 0, HVAR, False) = True Then
                If sigraba = -1 Then
                    cmdinforma.Enabled = True
                End If
            End If
        End If
    End Sub
    Private Sub SlipImpresoraFiscalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SlipImpresoraFiscalToolStripMenuItem.Click

        If Not IsNumeric(txtmontocheq.Text) Then
            MsgBox("¡No existe ningun monto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
        ElseIf CDbl(txtmontocheq.Text) <= 0 Then
            MsgBox("¡Valor en " & Mone.ToString & " Incorrecto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
        ElseIf txtnombre.Text = Nothing Then
            MsgBox("¡Debe especificar el Nombre del beneficiario!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
        Else
            Dim el As New Fiscales
            ' The slip receives the printer from ImpFact, the amount, the payee in uppercase, and
            ' the place cut to 30 characters followed by ", " and the date, as in "Caracas, " plus
            ' the date text.
            If el.Set_Cheques1(ImpFact.ToString, CDbl(txtmontocheq.Text), txtnombre.Text.ToUpper, Strings.Left(txtlugar.Text, 30) & ", " & date1.Value) = True Then
                If sigraba = -1 Then
                    cmdinforma.Enabled = True
                End If
                MsgBox("Cheque Impreso Correctamente", MsgBoxStyle.Information, "Cheque Impreso por Slip Fiscal")
            End If
        End If

    End Sub
    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' Unlike the normal printer, this button also requires a cheque number.
        If Not IsNumeric(txtmontocheq.Text) Then
            MsgBox("¡No existe ningun monto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
        ElseIf CDbl(txtmontocheq.Text) <= 0 Then
            MsgBox("¡Valor en " & Mone.ToString & " Incorrecto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
        ElseIf txtnombre.Text = Nothing Then
            MsgBox("¡Debe especificar el Nombre del beneficiario!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
        ElseIf txtnro.Text = Nothing Then
            MsgBox("¡Debe especificar el numero de cheque!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnro.Focus()
        Else
            Dim p1 As New OpcionPrint
            Dim HVAR(11) As String
            HVAR(0) = date1.Value
            HVAR(1) = txtnro.Text
            HVAR(2) = lblcuentan.Text
            HVAR(3) = lbltitular.Text
            HVAR(4) = lblbanconame.Text
            HVAR(5) = txtnombre.Text
            HVAR(6) = txtobserva.Text
            HVAR(7) = txtmontocheq.Text
            HVAR(8) = txtlugar.Text
            HVAR(9) = nu1.Value
            HVAR(10) = CStr(chkendosable.CheckState)
            HVAR(11) = CStr(chkdeposita.CheckState)
            ' Mode 1 ignores the print result and never enables cmdinforma, so a cheque printed
            ' only this way cannot be saved.
            p1.MadeBankingData(True, 1, HVAR, False)
        End If
    End Sub
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        If Not IsNumeric(txtmontocheq.Text) Then
            MsgBox("¡No existe ningun monto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
        ElseIf CDbl(txtmontocheq.Text) <= 0 Then
            MsgBox("¡Valor en " & Mone.ToString & " Incorrecto para imprimir el cheque!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
        ElseIf txtnombre.Text = Nothing Then
            MsgBox("¡Debe especificar el Nombre del beneficiario!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnombre.Focus()
        ElseIf txtnro.Text = Nothing Then
            MsgBox("¡Debe especificar el numero de cheque!", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtnro.Focus()
        Else
            Dim p1 As New OpcionPrint
            Dim HVAR(11) As String
            HVAR(0) = date1.Value
            HVAR(1) = txtnro.Text
            HVAR(2) = lblcuentan.Text
            HVAR(3) = lbltitular.Text
            HVAR(4) = lblbanconame.Text
            HVAR(5) = txtnombre.Text
            HVAR(6) = txtobserva.Text
            HVAR(7) = txtmontocheq.Text
            HVAR(8) = txtlugar.Text
            HVAR(9) = nu1.Value
            HVAR(10) = CStr(chkendosable.CheckState)
            HVAR(11) = CStr(chkdeposita.CheckState)
            ' Mode 2 has the same checks as mode 1, but on success it unlocks saving like the
            ' normal printer.
            If p1.MadeBankingData(True, 2, HVAR, False) = True Then
                If sigraba = -1 Then
                    cmdinforma.Enabled = True
                End If
            End If
        End If
    End Sub
    Private Sub cmdinforma_Click(sender As Object, e As EventArgs) Handles cmdinforma.Click
        ' The order matters: the third-party check comes before the amount check, then a Yes/No
        ' confirmation, then the date check.
        If sigraba = 0 Then
            MsgBox("¡Cheque de terceros, No se puede almacenar!", MsgBoxStyle.Exclamation, "Cheque de Terceros")
        ElseIf Not IsNumeric(txtmontocheq.Text) Then
            MsgBox("¡Valor numerico incorrecto!", MsgBoxStyle.Exclamation, "Datos incorrectos")
            txtmontocheq.Focus()
        Else
            Dim opcion As Short
            opcion = MsgBox("¿Desea almacenar esta información en la cuenta actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Almacenar Egreso")
            If opcion = vbNo Then
                Exit Sub
            Else
                Dim fecha1 As Date
                fecha1 = EformatTime(Main.LblFecaja.Text)
                ' A cheque dated after the cash date is refused. For example, with a cash date of
                ' the 10th, a cheque dated the 11th gets the warning and the focus returns to the
                ' date.
                If CDate(EformatTime(date1.Value)) > fecha1 Then
                    MsgBox("¡La fecha del Cheque es mayor a la fecha actual!", MsgBoxStyle.Exclamation, "Cuentas Bancarias")
                    date1.Focus()
                Else
                    ' True records the amount as an outgoing ("-") movement on the account whose id is
                    ' held in lblidcta.
                    If Set_Bancos_FeedLine(CInt(Val(lblidcta.Text)), True, CDbl(txtmontocheq.Text), CStr(date1.Value), txtnro.Text, "Pago Cheque a " & txtnombre.Text, False, 0, "CTA") = True Then
                        ' Only after the movement is posted is the payee remembered and saving
                        ' disabled. This stops the same cheque from being posted twice without
                        ' printing it again.
                        Add_cheqName(txtnombre.Text)
                        cmdinforma.Enabled = False
                        BlanquearCheque()
                    Else
                        MsgBox("¡Imposible Guardar Egreso!", MsgBoxStyle.Exclamation, " Error en proceso")
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Clears the payee, amount, number, notes and words, and resets the date to the cash date. The
    ''' account labels, place, nu1 and the check boxes stay, so the next cheque uses the same
    ''' account.
    ''' </summary>
    Private Sub BlanquearCheque()
        txtnombre.Text = ""
        txtmontocheq.Text = ""
        date1.Value = Main.LblFecaja.Text
        txtnro.Text = Nothing
        txtobserva.Text = Nothing
        lblenletras.Text = ""
    End Sub
End Class
