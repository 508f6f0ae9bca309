''' <summary>
''' Collects one or more cheques (number, bank, amount) in a grid until they cover a target amount,
''' then hands the list back to the calling form. SerieAccionesLocales is the entry point and must
''' run first: it stores the mode, closing rule, target and amount already paid, and rebuilds the
''' grid from a serialized string. It also loads typed bank names from a text file and own accounts
''' from the database. istok enables the add, print and endorse actions once the entry fields are
''' complete, and mnuadd appends a row and recomputes the total; when the cheques plus prior
''' payments reach the target, mnuadd fires mnuisok through Button3. mnuisok validates the total and
''' writes the rows back in the same "number*bank*amount|" format that addlist parses, so the two
''' must stay in step.
''' </summary>
Public Class tpay_cheque


    ''' <summary>
    ''' Copied from ilo; when 1, mnuisok rejects a cheque total that is above zero but below
    ''' masmount, and also one above masmount.
    ''' </summary>
    Dim CerrarsiFalta As Short
    ''' <summary>
    ''' Target amount (monto); mnuadd compares it with the cheque total plus pagadotot, and mnuisok
    ''' validates against it.
    ''' </summary>
    Dim masmount As Double
    ''' <summary>
    ''' Amount already paid by other means on the calling form; mnuadd adds it to the cheque total
    ''' to decide whether the target is reached.
    ''' </summary>
    Dim pagadotot As Double
    ''' <summary>
    ''' Grid row picked by the last click or key in db1 (set in hacer); btnedit and btnremove act on
    ''' it, and nothing resets it after a removal.
    ''' </summary>
    Dim slrow As Integer
    ''' <summary>
    ''' Mode copied from ikey: 0, 1 and 2 configure the form in SerieAccionesLocales; mnuisok also
    ''' handles 3, which sends the result to Egresosmultip.
    ''' </summary>
    Dim AquienLlamo As Short
    

    ''' <summary>
    ''' Focus is set again once the form is visible, since a Focus call made before the form is
    ''' shown does not take effect.
    ''' </summary>
    Private Sub chpago_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        txtc1.Focus()
    End Sub

    Private Sub chpago_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Label35.Text = "Monto en " & Mone.ToString

        Label2.Text = "Total Cheques " & Mone.ToString

        Label3.BackColor = MyColorDordaBex

    End Sub
    ''' <summary>
    ''' The fields are stored first and addlist runs before the remaining amount is computed,
    ''' because that computation reads lbltotalcheq, which addlist fills. Modes 0 and 2 let the user
    ''' type the bank and name the company as beneficiary. Mode 1 disables the bank combo, so the
    ''' bank comes from the chosen account instead.
    ''' </summary>
    Friend Function SerieAccionesLocales(ikey As Short, ilo As Short, monto As Double, yapagado As Double, datoslin As String) As Boolean

        AquienLlamo = ikey
        CerrarsiFalta = ilo
        masmount = monto
        pagadotot = yapagado 'corresponde a lo cargado desde el otro form
        addlist(datoslin)
        IniciarBancos()

        If ikey = 0 Then

            Me.Text = "Pago en Cheque - Cliente"
            cmbbanco.Enabled = True
            lblbeneficia.Text = NombreEmpresa.ToString
            lblidbanco.Text = ""
            lblbanco.Text = ""
            lblcta.Text = ""

            ' The endorsement/origin-account group is enabled only when the banco table returned
            ' at least one row.
            If CArgarBancos(cmbcuenta) Then
                grpendoso.Enabled = True
            End If

            If Pfiscal Then
                btnload.Enabled = True
            End If

            ' Pre-fills what is still owed: monto 1000, yapagado 300 and reloaded cheques
            ' totalling 200 give 1000 - (300 + 200) = 500. The result can be negative when the
            ' reloaded cheques already exceed the rest; istok then keeps the add action disabled.
            If yapagado < monto Then
                txtc1.Text = monto - (yapagado + CDbl(lbltotalcheq.Text))
            Else
                txtc1.Text = 0
            End If

            txtc1.Focus()

        ElseIf ikey = 1 Then

            ' Cheques issued to a supplier: the bank is taken from the selected own account
            ' (cmbcuenta_SelectedIndexChanged), and endorsing is hidden.
            Me.Text = "Pago en Cheque - Proveedor"
            cmbbanco.Enabled = False
            lblidbanco.Text = ""
            lblbanco.Text = ""
            lblcta.Text = ""

            If CArgarBancos(cmbcuenta) Then
                grpendoso.Enabled = True
            End If

            grpendoso.Text = "Banco de Origen del Cheque"
            btnendoso.Visible = False

            If Pfiscal Then
                btnload.Enabled = True
            End If

            If yapagado < monto Then
                txtc1.Text = monto - (yapagado + CDbl(lbltotalcheq.Text))
            Else
                txtc1.Text = 0
            End If

            txtc1.Focus()

        ElseIf ikey = 2 Then

            ' Same setup as mode 0 except for the window title; btnprintcheque and mnuisok both
            ' branch on it.
            Me.Text = "Cobros en Cheque - Cliente"
            cmbbanco.Enabled = True
            lblbeneficia.Text = NombreEmpresa.ToString
            lblidbanco.Text = ""
            lblbanco.Text = ""
            lblcta.Text = ""

            If CArgarBancos(cmbcuenta) Then
                grpendoso.Enabled = True
            End If

            If Pfiscal Then
                btnload.Enabled = True
            End If

            If yapagado < monto Then
                txtc1.Text = monto - (yapagado + CDbl(lbltotalcheq.Text))
            Else
                txtc1.Text = 0
            End If

            txtc1.Focus()

        End If

    End Function


    ''' <summary>
    ''' Records are separated by "|" and fields by "*", and each record ends with "|". As a result,
    ''' the last Split element is empty and the loop stops at UBound - 1. Example: "101*BANCO
    ''' A*500|102*BANCO B*250|" splits into three elements, adds two rows and totals 750.
    ''' </summary>
    Private Sub addlist(elclist As String)

        ' Reset first so an empty or unreadable list shows a zero total.
        lbltotalcheq.Text = 0

        db1.Rows.Clear()
        db1.Columns.Clear()
        db1.Rows.Clear()

        ' Columns are rebuilt on every call; column 2 holds the amount that SumaCheques and
        ' mnuisok read.
        db1.Columns.Add(0, "Cheque Nro.")
        db1.Columns.Add(1, "Banco")
        db1.Columns.Add(2, "Importe " & Mone.ToString)

        Try

            ' An empty list leaves the grid with headers only and the total at 0.
            If elclist = "" Then
                Exit Sub
            End If

            Dim midata() As String = Split(elclist, "|")

            Dim i As Integer
            For i = LBound(midata) To UBound(midata) - 1

                ' A record with fewer than three fields throws here; the Catch ends the load, and
                ' rows added before it stay in the grid.
                Dim misdatos = Split(midata(i), "*")

                db1.Rows.Add(misdatos(0), misdatos(1), misdatos(2))

            Next

            SumaCheques()

        Catch ex As Exception


        End Try

    End Sub

    ''' <summary>
    ''' Adds up the amount column, skipping cells that are not numeric. For example, 500, 250 and
    ''' "abc" give 750, which is formatted with DecTot decimals.
    ''' </summary>
    Private Sub SumaCheques()

        Dim i As Integer
        Dim totalxx As Double

        For i = 0 To db1.Rows.Count - 1
            If IsNumeric(db1.Rows.Item(i).Cells.Item(2).Value) Then
                totalxx = totalxx + CDbl(db1.Rows.Item(i).Cells.Item(2).Value)
            End If
        Next

        lbltotalcheq.Text = My_Formati(totalxx, DecTot, 0)

    End Sub

    ''' <summary>
    ''' Both "." and "," go through Cambiadecimales before filtering. Only digits, backspace, Enter,
    ''' comma and period survive; any other key is swallowed by replacing it with Chr(0). Enter
    ''' moves on to the cheque-number field.
    ''' </summary>
    Private Sub Txtc1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtc1.KeyPress

        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If

        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), Chr(44), "."
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = Chr(13) Then
            txtdetails.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Runs only while the user is typing in the field, so the values set by code in
    ''' SerieAccionesLocales and mnuadd do not re-evaluate the buttons; btnedit calls istok itself.
    ''' </summary>
    Private Sub Txtc1_TextChanged(sender As Object, e As EventArgs) Handles txtc1.TextChanged
        If txtc1.Focused = False Then
            Exit Sub
        End If
        istok()
    End Sub

    ''' <summary>
    ''' Enter goes to the bank combo when it can be edited. Otherwise (provider mode, bank taken
    ''' from the account) it adds the cheque directly if istok allowed it.
    ''' </summary>
    Private Sub Txtdetails_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdetails.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If cmbbanco.Enabled Then
                cmbbanco.Focus()
            Else
                If btnagree.Enabled Then
                    btnagree.PerformClick()
                End If
            End If
        End If
    End Sub

    Private Sub Txtdetails_TextChanged(sender As Object, e As EventArgs) Handles txtdetails.TextChanged
        If txtdetails.Focused = False Then
            Exit Sub
        End If
        istok()
    End Sub

    Private Sub cmbbanco_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbbanco.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If btnagree.Enabled Then
                btnagree.PerformClick()
            End If
        End If
    End Sub

    Private Sub cmbbanco_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbbanco.SelectedIndexChanged
        If txtdetails.Focused = False Then
            Exit Sub
        End If
        istok()
    End Sub

    Private Sub cmbbanco_TextChanged(sender As Object, e As EventArgs) Handles cmbbanco.TextChanged
        If cmbbanco.Focused = False Then
            Exit Sub
        End If
        istok()
    End Sub

    ''' <summary>
    ''' Expects a ComboBox and fills it with "bid - first 7 chars of bbanco - bcuenta". For example,
    ''' bid 4, bbanco "BANCO NACIONAL" and bcuenta "001-23" give "4 - BANCO N - 001-23", which
    ''' cmbcuenta_SelectedIndexChanged splits back. Returns True only when rows were read. If the
    ''' connection fails, the combo is left empty and the function returns False.
    ''' </summary>
    Friend Function CArgarBancos(ByVal slo As Object) As Boolean

        Dim cmb1 As New ComboBox
        cmb1 = slo
        cmb1.Items.Clear()

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select bid, bcuenta, bbanco  from banco; "
        MyAdapter.SelectCommand = MyCommand

        Try

            MyAdapter.Fill(MyData)

            ' The connection is closed on each path once it has been opened, including the
            ' exception path.
            If MyData.Rows.Count > 0 Then

                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    cmb1.Items.Add(MyData.Rows(i).Item("bid").ToString & " - " & Microsoft.VisualBasic.Left(MyData.Rows(i).Item("bbanco").ToString, 7) & " - " & MyData.Rows(i).Item("bcuenta").ToString)
                Next
                CN_Close(CoN)
                Return True
            Else
                CN_Close(CoN)
                Return False
            End If

        Catch ex As Exception

            CN_Close(CoN)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' mnuadd clicks this button when the target is reached, so finishing and auto-finishing share
    ''' mnuisok.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        mnuisok.PerformClick()
    End Sub

    Private Sub btnagree_Click(sender As Object, e As EventArgs) Handles btnagree.Click
        mnuadd.PerformClick()
    End Sub

    ''' <summary>
    ''' Counts the missing conditions: empty cheque number, amount zero or less, empty bank. The
    ''' four actions are enabled only when none is missing. A non-numeric amount exits early and
    ''' leaves the buttons as they were.
    ''' </summary>
    Private Sub istok()

        If IsNumeric(txtc1.Text) = False Then
            Exit Sub
        End If

        Dim itok As Short

        If txtdetails.Text = "" Then
            itok = itok + 1
        End If

        If txtc1.Text <= 0 Then
            itok = itok + 1
        End If

        If cmbbanco.Text = "" Then
            itok = itok + 1
        End If

        If itok = 0 Then
            btnagree.Enabled = True
            btnprintcheque.Enabled = True
            btnendoso.Enabled = True
            mnuadd.Enabled = True
        Else
            btnagree.Enabled = False
            btnprintcheque.Enabled = False
            btnendoso.Enabled = False
            mnuadd.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' In provider mode the parsed bank name (at most 7 chars, from CArgarBancos) is copied into
    ''' the disabled bank combo, which satisfies istok's bank check.
    ''' </summary>
    Private Sub cmbcuenta_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcuenta.SelectedIndexChanged
        If cmbcuenta.Text = "" Then
            Exit Sub
        End If
        ' Splitting on the " - " separator into at most three pieces keeps any further hyphen
        ' inside the account number.
        Dim datoselect = Split(cmbcuenta.Text, " - ", 3)
        lblidbanco.Text = datoselect(0)
        lblbanco.Text = datoselect(1)
        lblcta.Text = datoselect(2)

        If AquienLlamo = 1 Then
            cmbbanco.Text = lblbanco.Text
        End If

    End Sub

    ''' <summary>
    ''' Typing is blocked so an account can only be chosen from the list, keeping the text in the
    ''' format that the split above expects.
    ''' </summary>
    Private Sub cmbcuenta_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcuenta.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)
                Exit Select
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    ''' <summary>
    ''' With a fiscal printer, the beneficiary is sent in two 30-character parts. A 45-char name
    ''' goes out as chars 1-30 and 31-45; anything past 60 chars is not sent. If the fiscal call
    ''' does not report success, the account, beneficiary and bank go to OpcionPrint instead.
    ''' </summary>
    Private Sub btnendoso_Click(sender As Object, e As EventArgs) Handles btnendoso.Click

        If cmbcuenta.Text = "" Then
            MsgBox("¡Debe seleccionar la cuenta para el endoso del Cheque!", MsgBoxStyle.Exclamation, "Cuenta Incorrecta")
            Exit Sub
        End If

        If Pfiscal = True And Me.Text <> "Detalle de Cheques por Pagos" Then

            Dim fiscalito As New Fiscales
            Dim encHolder As String = ""

            If lblbeneficia.Text.Length > 30 Then
                encHolder = Mid(lblbeneficia.Text, 31, 30)
            End If

            If fiscalito.Set_ChequesEndoso(ImpFact.ToString, lblcta.Text, Microsoft.VisualBasic.Left(lblbeneficia.Text, 30), encHolder, lblbanco.Text, "", "", "", "", "") = True Then

                MsgBox("Cheque Endosado Correctamente", MsgBoxStyle.Information, "Cheque Endosado")
                Exit Sub

            End If

        End If


        Dim print1 As New OpcionPrint()
        Dim dataimpri(2) As String
        dataimpri(0) = lblcta.Text
        dataimpri(1) = lblbeneficia.Text
        dataimpri(2) = lblbanco.Text
        print1.MadeBankingData(True, 3, dataimpri, False)

    End Sub


    ''' <summary>
    ''' Branches on the window title set in SerieAccionesLocales, so those strings must match
    ''' exactly. Each branch tries the fiscal slip first and falls back to the tset_cheques dialog.
    ''' After a fiscal success, the cheque number stored in the caller's lblcheque.Tag is later
    ''' overwritten by mnuisok's summary.
    ''' </summary>
    Private Sub btnprintcheque_Click(sender As Object, e As EventArgs) Handles btnprintcheque.Click
        If Me.Text = "Pago en Cheque - Cliente" Then

            If Pfiscal Then

                Dim Fiscalito As New Fiscales

                If Fiscalito.Set_Cheques1(ImpFact.ToString, CDbl(txtc1.Text), lblbeneficia.Text.ToUpper, Main.LblFecaja.Text) = True Then

                    MsgBox("Cheque Impreso Correctamente", MsgBoxStyle.Information, "Cheque Impreso por Slip Fiscal")
                    Pagos.lblcheque.Tag = txtdetails.Text
                    Exit Sub

                End If

            End If

            tset_cheques.chequelon(1, 0, "", "", "", lblbeneficia.Text, "---->", CDbl(txtc1.Text), Main.LblFecaja.Text, 2, txtdetails.Text, "Pago de Cuenta " & Microsoft.VisualBasic.Left(Pagos.txtnombrecaja.Text, 10))
            tset_cheques.ShowDialog()


        ElseIf Me.Text = "Pago en Cheque - Proveedor" Then
            ' Supplier cheques need the origin account and cheque number before printing, because
            ' both are sent to the printer.
            If cmbcuenta.Text = "" Then
                MsgBox("¡Debe seleccionar la cuenta de Origen del Cheque!", MsgBoxStyle.Exclamation, "Cuenta Incorrecta")
                Exit Sub
            End If

            If txtdetails.Text = "" Then
                MsgBox("¡Falta el Numero de Cheque!", MsgBoxStyle.Exclamation, "Datos Incompletos")
                Exit Sub
            End If

            If Pfiscal Then

                Dim Fiscalito As New Fiscales

                If Fiscalito.Set_Cheques1(ImpFact.ToString, CDbl(txtc1.Text), proveedor.txtproveedor.Text, Main.LblFecaja.Text) = True Then

                    MsgBox("Cheque Impreso Correctamente", MsgBoxStyle.Information, "Cheque Impreso por Slip Fiscal")
                    PagoCtrl.lblcheque.Tag = txtdetails.Text

                    Exit Sub

                End If

            End If

            ' The bank id comes from the parsed account text; Val turns a blank or non-numeric id
            ' into 0.
            tset_cheques.chequelon(2, CInt(Val(lblidbanco.Text)), NombreEmpresa.ToString, lblcta.Text, lblbanco.Text, proveedor.txtproveedor.Text, "---->", CDbl(txtc1.Text), Main.LblFecaja.Text, 2, txtdetails.Text, "Pago de Documento # " & PagoCtrl.txtndoc.Text)
            tset_cheques.ShowDialog()


        ElseIf Me.Text = "Cobros en Cheque - Cliente" Then

            If Pfiscal Then

                Dim Fiscalito As New Fiscales

                If Fiscalito.Set_Cheques1(ImpFact.ToString, CDbl(txtc1.Text), NombreEmpresa.ToString, Main.LblFecaja.Text) = True Then

                    MsgBox("Cheque Impreso Correctamente", MsgBoxStyle.Information, "Cheque Impreso por Slip Fiscal")
                    PagoCtrl.lblcheque.Tag = txtdetails.Text

                    Exit Sub

                End If
            End If


            tset_cheques.chequelon(3, 0, "", "", "", lblbeneficia.Text, "---->", CDbl(txtc1.Text), Main.LblFecaja.Text, 2, txtdetails.Text, "Pago de Documento # " & PagoCtrl.txtndoc.Text & " " & Microsoft.VisualBasic.Left(Clientes.txtnombre.Text, 10))
            tset_cheques.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' With a single row the grid is cleared; otherwise the row remembered in slrow is removed.
    ''' Edit and remove are disabled so that a new row must be picked first.
    ''' </summary>
    Private Sub btnremove_Click(sender As Object, e As EventArgs) Handles btnremove.Click

        If db1.Rows.Count = 0 Then
            Exit Sub
        End If

        If db1.Rows.Count = 1 Then

            db1.Rows.Clear()

        Else

            db1.Rows.RemoveAt(slrow)

        End If

        SumaCheques()

        btnedit.Enabled = False
        btnremove.Enabled = False

    End Sub

    ''' <summary>
    ''' Moves the chosen row back into the entry fields and deletes it from the grid, so adding it
    ''' again replaces it. istok is called at the end because the fields were set by code, which the
    ''' TextChanged handlers ignore.
    ''' </summary>
    Private Sub btnedit_Click(sender As Object, e As EventArgs) Handles btnedit.Click

        If db1.Rows.Count = 0 Then
            Exit Sub
        End If

        txtdetails.Text = db1.Rows.Item(slrow).Cells.Item(0).Value
        cmbbanco.Text = db1.Rows.Item(slrow).Cells.Item(1).Value
        txtc1.Text = db1.Rows.Item(slrow).Cells.Item(2).Value

        If db1.Rows.Count = 1 Then

            db1.Rows.Clear()
            lbltotalcheq.Text = 0

        Else

            db1.Rows.RemoveAt(slrow)
            SumaCheques()

        End If

        btnedit.Enabled = False
        btnremove.Enabled = False

        istok()

    End Sub


    ''' <summary>
    ''' Remembers the current grid row for btnedit and btnremove, and enables both.
    ''' </summary>
    Private Sub hacer()

        If db1.Rows.Count = 0 Then
            Exit Sub
        End If

        slrow = db1.CurrentRow.Index

        btnremove.Enabled = True
        btnedit.Enabled = True

    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        hacer()
    End Sub

    ''' <summary>
    ''' Relies on slrow set by the Click that a double-click raises first.
    ''' </summary>
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        btnedit.Enabled = True
        btnedit.PerformClick()
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        hacer()
    End Sub

    ''' <summary>
    ''' Adds a typed bank name to ListaBank.txt in the company folder, in upper case. Returns False
    ''' for a blank name, for a name already in cmbbanco (compared case-insensitively), or when
    ''' writing fails.
    ''' </summary>
    Public Function GuardarBancos(enomb As String) As Boolean

        enomb = Trim(enomb)

        If enomb = "" Then
            Exit Function
        End If

        Dim sino = False

        If cmbbanco.Items.Count > 0 Then

            Dim i As Integer
            For i = 0 To cmbbanco.Items.Count - 1

                If enomb.ToUpper = cmbbanco.Items(i).ToString.ToUpper Then
                    sino = True
                End If

            Next

        End If

        If sino Then
            Return False
        End If

        ' File number 1 is also used by IniciarBancos; both open and close it within a single
        ' call.
        Dim archivoscript As String = RutaMain.ToString & EmpFolder & "Servicios\ListaBank.txt"

        Try

            FileOpen(1, archivoscript, OpenMode.Append)
            PrintLine(1, enomb.ToUpper)
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function

    ''' <summary>
    ''' Reloads the bank combo from ListaBank.txt, one name per line. If the file does not exist,
    ''' the current items are kept and False is returned.
    ''' </summary>
    Public Function IniciarBancos() As Boolean

        Dim archivoscript As String = RutaMain.ToString & EmpFolder & "Servicios\ListaBank.txt"

        If My.Computer.FileSystem.FileExists(archivoscript) = False Then
            Exit Function
        End If

        Try

            FileOpen(1, archivoscript, OpenMode.Input)
            cmbbanco.Items.Clear()

            While Not EOF(1)
                cmbbanco.Items.Add(LineInput(1))
            End While

            FileClose(1)
            Return True

        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function

    Private Sub Txtdetails_LostFocus(sender As Object, e As EventArgs) Handles txtdetails.LostFocus
        If txtdetails.Enabled = True Then
            txtdetails.BackColor = SystemColors.Window
        End If
    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets typing replace the old value; the tint marks the
    ''' active field.
    ''' </summary>
    Private Sub Txtdetails_GotFocus(sender As Object, e As EventArgs) Handles txtdetails.GotFocus
        If txtdetails.Text <> "" Then
            txtdetails.SelectionStart = 0
            txtdetails.SelectionLength = Len(txtdetails.Text)
        End If
        If txtdetails.Enabled = True Then
            txtdetails.BackColor = Color.LemonChiffon
        End If
    End Sub

    Private Sub cmbbanco_LostFocus(sender As Object, e As EventArgs) Handles cmbbanco.LostFocus
        If cmbbanco.Enabled = True Then
            cmbbanco.BackColor = SystemColors.Window
        End If
    End Sub

    Private Sub cmbbanco_GotFocus(sender As Object, e As EventArgs) Handles cmbbanco.GotFocus
        If cmbbanco.Enabled = True Then
            cmbbanco.BackColor = Color.LemonChiffon
        End If
    End Sub

    Private Sub Txtc1_LostFocus(sender As Object, e As EventArgs) Handles txtc1.LostFocus
        If txtc1.Enabled = True Then
            txtc1.BackColor = SystemColors.Window
        End If
    End Sub

    Private Sub Txtc1_GotFocus(sender As Object, e As EventArgs) Handles txtc1.GotFocus
        If txtc1.Text <> "" Then
            txtc1.SelectionStart = 0
            txtc1.SelectionLength = Len(txtc1.Text)
        End If
        If txtc1.Enabled = True Then
            txtc1.BackColor = Color.LemonChiffon
        End If
    End Sub

    Private Sub cmbcuenta_LostFocus(sender As Object, e As EventArgs) Handles cmbcuenta.LostFocus
        If cmbcuenta.Enabled = True Then
            cmbcuenta.BackColor = SystemColors.Window
        End If
    End Sub

    Private Sub cmbcuenta_GotFocus(sender As Object, e As EventArgs) Handles cmbcuenta.GotFocus
        If cmbcuenta.Text <> "" Then
            cmbcuenta.SelectionStart = 0
            cmbcuenta.SelectionLength = Len(cmbcuenta.Text)
        End If
        If cmbcuenta.Enabled = True Then
            cmbcuenta.BackColor = Color.LemonChiffon
        End If
    End Sub

    ''' <summary>
    ''' Repeats istok's amount and number checks because the menu item can be triggered while its
    ''' state is stale.
    ''' </summary>
    Private Sub mnuadd_Click(sender As Object, e As EventArgs) Handles mnuadd.Click

        If IsNumeric(txtc1.Text) = False Then
            Exit Sub
        End If

        If txtdetails.Text = "" Then
            Exit Sub
        End If

        If txtc1.Text <= 0 Then
            Exit Sub
        End If

        ' "|" and "*" are removed from the number and bank because mnuisok uses them as separators
        ' and addlist splits on them.
        db1.Rows.Add(Replace(Replace(txtdetails.Text, "|", ""), "*", ""), Replace(Replace(cmbbanco.Text, "|", ""), "*", ""), txtc1.Text)

        ' Only names typed by the user (combo enabled) and longer than 2 characters are saved; the
        ' list is reloaded below so a new name shows up at once.
        If Len(Trim(cmbbanco.Text)) > 2 And cmbbanco.Enabled = True Then
            GuardarBancos(cmbbanco.Text.ToUpper)
        End If

        txtc1.Text = 0
        txtdetails.Text = ""
        cmbbanco.Text = ""
        IniciarBancos()
        txtc1.Focus()

        btnagree.Enabled = False
        mnuadd.Enabled = False

        SumaCheques()

        ' Example: masmount 1000 and pagadotot 300. A cheque total of 700 reaches 1000 and closes
        ' through Button3; a total of 500 pre-fills 1000 - 800 = 200 for the next cheque.
        If CDbl(lbltotalcheq.Text) + pagadotot >= masmount Then
            Button3.PerformClick()
        Else

            Dim masporfi As Double = My_Formati((masmount - (CDbl(lbltotalcheq.Text) + pagadotot)), DecTot, 0)

            If masporfi > 0 Then
                txtc1.Text = masporfi
            End If

            txtc1.Focus()

        End If

    End Sub

    ''' <summary>
    ''' pagadotot is not part of these checks. With CerrarsiFalta 1 and masmount 1000, totals of 600
    ''' and 1200 are both rejected, while 0 is accepted and returns an empty list. With
    ''' CerrarsiFalta 0 any total passes.
    ''' </summary>
    Private Sub mnuisok_Click(sender As Object, e As EventArgs) Handles mnuisok.Click

        If CDbl(lbltotalcheq.Text) <= 0 Then
            lbltotalcheq.Text = 0
        End If

        If CerrarsiFalta = 1 Then
            If CDbl(lbltotalcheq.Text) > 0 And CDbl(lbltotalcheq.Text) < masmount Then

                MsgBox("El Valor total de Cheques debe ser igual a " & My_Formati(masmount, DecTot, 1), MsgBoxStyle.Exclamation, "Valor inferior al Total")
                Exit Sub

            End If
        End If

        Dim AllisOK As Boolean = True

        If AquienLlamo = 2 And masmount = 0 Then

            If CerrarsiFalta = 0 Then
                AllisOK = True
            End If

        Else


            If CerrarsiFalta = 0 Then
                AllisOK = True
            Else
                If CDbl(lbltotalcheq.Text) > masmount Then
                    AllisOK = False
                End If
            End If

        End If

        If AllisOK = False Then
            MsgBox("El Valor total de Cheques No puede ser Mayor a " & My_Formati(masmount, DecTot, 1), MsgBoxStyle.Exclamation, "Valor superior al total")
            Exit Sub
        End If

        ' resx holds the full list in addlist's format. tex1 is a short summary of up to 10 chars
        ' of the number and 4 of the bank per cheque, each ending with "/"; for example
        ' "12345678901" and "BANCO X" give "1234567890 BANC/".
        Dim resx As String = ""

        Dim tex1 As String = ""
        Dim i As Integer
        For i = 0 To db1.RowCount - 1
            resx &= db1.Rows.Item(i).Cells.Item(0).Value & "*" & db1.Rows.Item(i).Cells.Item(1).Value & "*" & db1.Rows.Item(i).Cells.Item(2).Value & "|"
            tex1 = tex1 & Microsoft.VisualBasic.Left(db1.Rows.Item(i).Cells.Item(0).Value, 10) & " " & Microsoft.VisualBasic.Left(db1.Rows.Item(i).Cells.Item(1).Value, 4) & "/"
        Next

        ' Modes 1 and 2 both write to PagoCtrl. Mode 3 writes to Egresosmultip and formats with 0
        ' instead of 1 as the last argument. Any other mode writes nothing but still closes.
        If AquienLlamo = 0 Then

            Pagos.lblcheque.Tag = tex1
            Pagos.lblcheque.Text = My_Formati(CDbl(lbltotalcheq.Text), DecTot, 1)
            Pagos.lbldet_cheques.Text = resx

        ElseIf AquienLlamo = 1 Then

            PagoCtrl.lblcheque.Tag = tex1
            PagoCtrl.lblcheque.Text = My_Formati(CDbl(lbltotalcheq.Text), DecTot, 1)
            PagoCtrl.lbldet_cheques.Text = resx

        ElseIf AquienLlamo = 2 Then

            PagoCtrl.lblcheque.Tag = tex1
            PagoCtrl.lblcheque.Text = My_Formati(CDbl(lbltotalcheq.Text), DecTot, 1)
            PagoCtrl.lbldet_cheques.Text = resx

        ElseIf AquienLlamo = 3 Then

            Egresosmultip.lblmontoaplicado.Tag = tex1
            Egresosmultip.lbldet_todos.Text = resx
            Egresosmultip.lblmontoaplicado.Text = My_Formati(CDbl(lbltotalcheq.Text), DecTot, 0)

        End If

        ' The form is disposed after closing, so the next use needs a fresh instance and another
        ' SerieAccionesLocales call.
        Me.Close()
        Me.Dispose()


    End Sub


End Class
