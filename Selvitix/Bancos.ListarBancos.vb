' Loads the accounts of the banco table into db1 with a balance total for each currency, and lets
' the user pick a row either to hand its ID back to ConfMediosPagos or to load that account into
' the edit tab. The grid events store the picked row in Slrow. Laccion1 then calls FindBank, which
' fills the edit fields and calls LeerMovimientos(3) to reset the month being shown. New and edit
' share one save path: tlnuevo or tledit sets ToCrear to 1 or 2 and unlocks the fields through
' BloqCta, and cmdsalvar runs the matching INSERT or UPDATE, then relists and reloads.
' ListarBancos and FindBank reuse MyData, MyCommand, MyAdapter and CoN, so each opens with
' ConectaLe and closes with CN_Close before the next query.
Imports System
Imports MySql.Data.MySqlClient
Partial Public Class Bancos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the labels and the currency combo with Mone, Monex1 and Monex2 in that order, selects
    ''' Mone, then lists the accounts; the Boolean from ListarBancos is ignored here.
    ''' </summary>
    Private Sub Bancos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label13.Text = Monex1.ToString
        Label10.Text = Monex2.ToString
        Label12.Text = Mone.ToString
        Label16.Text = Mone.ToString
        lbldatoscuenta.BackColor = MyColorDordaBex
        Label5.BackColor = MyColorDordaBex
        Label25.Text = "Saldo Actual " & Mone.ToString
        tbl1.RowStyles(0).Height = 87

        cmbmoneda.Items.Clear()
        cmbmoneda.Items.Add(Mone.ToString)
        cmbmoneda.Items.Add(Monex1.ToString)
        cmbmoneda.Items.Add(Monex2.ToString)
        cmbmoneda.Text = Mone.ToString
        ListarBancos()
    End Sub
    ''' <summary>
    ''' Rebuilds the columns on every call, so calling it again after a save does not duplicate
    ''' them. Returns True only when at least one row was read, and False on a failed connection, an
    ''' empty table or an exception. Column 5 holds bid, which Laccion1 reads back as the account
    ''' ID.
    ''' </summary>
    Friend Function ListarBancos() As Boolean
        db1.Rows.Clear()
        db1.Columns.Clear()
        db1.Columns.Add(0, "Banco")
        db1.Columns.Add(1, "Cuenta")
        db1.Columns.Add(2, "Saldo " & Mone.ToString)
        db1.Columns.Add(3, "Tipo")
        db1.Columns.Add(4, "Titular")
        db1.Columns.Add(5, "ID")
        db1.Columns.Add(6, "Moneda")
        db1.Columns.Item(0).Width = 200
        db1.Columns.Item(1).Width = 200
        db1.Columns.Item(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Reset first so the labels show zero when the connection fails or the table is empty.
        lbltncuentas.Text = 0 'cuenta total en caja
        lbltotalcuentas.Text = 0 'valor total suma de cajas
        lbldatoscuenta.Text = ""

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select bid,bcuenta,bbanco,btitular,btipo,btotal,bmoneid from banco order by bbanco ASC; "
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' One bucket per currency: index 1 for bmoneid 1, index 2 for bmoneid 2, and index 0
            ' for every other value, including 0.
            Dim totaltot() As Double
            ReDim totaltot(3)
            Dim lali As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' Val gives 0 for a non-numeric or empty bmoneid, so such rows are summed into
                    ' bucket 0.
                    Dim tmone As Integer = Val(MyData.Rows(i)("bmoneid").ToString)
                    Dim total As Double = 0
                    ' A null or non-numeric btotal leaves total at 0, so the account is still
                    ' listed, with a zero balance.
                    If IsNumeric(MyData.Rows(i)("btotal").ToString) Then _
                    total = My_Formati(Reemplazardecimales(MyData.Rows(i)("btotal").ToString), DecTot, 0)
                    ' Example: rows with bmoneid 1, 2 and 0 and totals 100, 50 and 30 leave
                    ' totaltot as 30, 100 and 50 in indexes 0, 1 and 2.
                    If tmone = 1 Then
                        totaltot(1) += total
                    ElseIf tmone = 2 Then
                        totaltot(2) += total
                    Else
                        totaltot(0) += total
                    End If
                    ' The values are in the same order as the columns added above; the ID column
                    ' gets the numeric Val of bid.
                    db1.Rows.Add(MyData.Rows(i)("bbanco").ToString, MyData.Rows(i)("bcuenta").ToString.ToUpper, My_Formati(total, DecTot, 1), MyData.Rows(i)("btipo").ToString, MyData.Rows(i)("btitular").ToString, Val(MyData.Rows(i)("bid").ToString), DevMonedaSTR(Val(MyData.Rows(i)("bmoneid").ToString)))
                Next i
                ' Once the For loop finishes, i equals MyData.Rows.Count, so this shows the number
                ' of accounts read.
                lbltncuentas.Text = i
                lbltotalcuentas.Text = My_Formati(totaltot(0), DecTot, 1)
                lblb1.Text = My_Formati(totaltot(1), DecTot, 1)
                lblb2.Text = My_Formati(totaltot(2), DecTot, 1)
                Dim sder As Double = 0
                ' The currency 1 and 2 totals are converted from the formatted label text, not
                ' from the raw doubles, each with its own currency's rate. The sum is then added
                ' to the bucket 0 total for the grand total.
                sder = PriceInDifMoneyUPS(lblb1.Text, DevMonedaValorcambioInternaDBL(Monex1.ToString)) + PriceInDifMoneyUPS(lblb2.Text, DevMonedaValorcambioInternaDBL(Monex2.ToString))
                lblfulltotalall.Text = My_Formati(totaltot(0) + sder, DecTot, 1)
                lali = True
            End If
            ' The connection is closed on both the success path and the exception path before
            ' returning.
            CN_Close(CoN)
            Return lali
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Mis Cuentas")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CellClick, Click and KeyUp all keep Slrow on the current row, because Laccion1 reads the row
    ''' from Slrow and not from CurrentRow.
    ''' </summary>
    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        If db1.RowCount = 0 Then Exit Sub
        Slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Slrow = db1.CurrentRow.Index
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Exit Sub
        Slrow = db1.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Double-click and Enter (Chr(13)) both run Laccion1, but only when the grid has rows.
    ''' </summary>
    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        If db1.Rows.Count = 0 Then Exit Sub
        Laccion1()
    End Sub

    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If e.KeyChar = Chr(13) Then
            If db1.Rows.Count = 0 Then Exit Sub
            Laccion1()
        End If
    End Sub
    ''' <summary>
    ''' When lblAction is "1", the form acts as a picker: it writes the bid of the row into
    ''' ConfMediosPagos.lblidbanco and closes. Otherwise it loads the account and shows tab 1 on
    ''' success or tab 0 on failure.
    ''' </summary>
    Private Sub Laccion1()
        If lblAction.Text = "1" Then ' Selecciona Done
            ConfMediosPagos.lblidbanco.Text = Val(db1.Item(5, Slrow).Value)
            Me.Close()
            Me.Dispose()
        Else
            ' seleccionar pestaña
            If FindBank(CInt(db1.Item(5, Slrow).Value)) Then
                TabControl1.SelectTab(1)
                tledit.Enabled = True
            Else
                TabControl1.SelectTab(0)
                tledit.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns False without querying when bfind is 0. Localclear runs after the fill, so the
    ''' fields are reset even when no row matches, and lblidcuenta then stays 0. Exceptions are
    ''' caught quietly and give False, while ListarBancos shows a message box.
    ''' </summary>
    Public Function FindBank(bfind As Integer) As Boolean
        If bfind = 0 Then Return False
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from banco where bid=" & bfind
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Localclear()
            Dim nval As Boolean = False
            If MyData.Rows.Count > 0 Then
                lblidcuenta.Text = Val(MyData.Rows(0)("bID").ToString)
                txtnc.Text = MyData.Rows(0)("bcuenta").ToString.ToUpper
                txtbc.Text = MyData.Rows(0)("bbanco").ToString.ToUpper
                txttipo.Text = MyData.Rows(0)("btipo").ToString.ToUpper
                txttitul.Text = MyData.Rows(0)("btitular").ToString.ToUpper
                txtdisponible.Text = My_Formati(Reemplazardecimales(MyData.Rows(0)("btotal").ToString), DecTot, 1)
                txtobserva.Text = MyData.Rows(0)("botros").ToString
                cmbmoneda.Text = DevMonedaSTR(Val(MyData.Rows(0)("bmoneid").ToString))
                lbldatoscuenta.Text = "Cuenta " & txtbc.Text & " " & txttipo.Text & " " & txtnc.Text
                ' Val of instruN is cast to CheckState, so 0 is Unchecked, 1 is Checked and 2 is
                ' Indeterminate.
                chkins1.CheckState = Val(MyData.Rows(0)("instru1").ToString)
                chkins2.CheckState = Val(MyData.Rows(0)("instru2").ToString)
                chkins3.CheckState = Val(MyData.Rows(0)("instru3").ToString)
                chkinst4.CheckState = Val(MyData.Rows(0)("instru4").ToString)
                Label25.Text = "Saldo Actual " & cmbmoneda.Text
                lblsaldoin.Text = "Saldo Inicial " & cmbmoneda.Text
                lblmonecheck.Text = cmbmoneda.Text
                tledit.Enabled = True
                tldelete.Enabled = True
                tbl1.Enabled = True
                nval = True
            End If
            CN_Close(CoN)
            ' Runs after the connection is closed and reads the lblidcuenta just set; when no row
            ' matched, it sees 0 and returns at once.
            LeerMovimientos(3)
            Return nval
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clicking or pressing a key in db2 records the row in Slrow1 and enables tleditc and
    ''' tlcremove through laccion2.
    ''' </summary>
    Private Sub db2_Click(sender As Object, e As EventArgs) Handles db2.Click
        If db2.Rows.Count = 0 Then Exit Sub
        Slrow1 = db2.CurrentRow.Index
        laccion2()
    End Sub

    Private Sub db2_KeyUp(sender As Object, e As KeyEventArgs) Handles db2.KeyUp
        If db2.Rows.Count = 0 Then Exit Sub
        Slrow1 = db2.CurrentRow.Index
        laccion2()
    End Sub
    Private Sub laccion2()
        If db2.Rows.Count = 0 Then Exit Sub
        tleditc.Enabled = True
        tlcremove.Enabled = True
    End Sub
    ''' <summary>
    ''' Puts every field back to its default for a new account; txttipo's items are also cleared, so
    ''' the new and edit handlers add the two account types again.
    ''' </summary>
    Public Sub Localclear()
        lblidcuenta.Text = 0
        txtnc.Text = ""
        txtbc.Text = ""
        txttipo.Text = ""
        txttipo.Items.Clear()
        cmbmoneda.Text = Mone.ToString
        txttitul.Text = ""
        txtdisponible.Text = 0
        txtobserva.Text = ""
        chkins1.CheckState = CheckState.Unchecked
        chkins2.CheckState = CheckState.Unchecked
        chkins3.CheckState = CheckState.Unchecked
        chkinst4.CheckState = CheckState.Unchecked
        lblmonecheck.Text = cmbmoneda.Text
        lblsaldoin.Text = "Saldo Inicial " & Mone.ToString
        Label25.Text = "Saldo Actual " & Mone.ToString
        lbldatoscuenta.Text = "Conciliación No especifica"
    End Sub

    ''' <summary>
    ''' Does nothing while cmdsalvar is enabled, which means a save is already pending. It disables
    ''' navigation so the selected account and ToCrear cannot change until save or cancel. ToCrear 1
    ''' marks an insert.
    ''' </summary>
    Private Sub button8_Click(sender As Object, e As EventArgs) Handles tlnuevo.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        db1.Enabled = False
        tbl1.Enabled = False
        tlnuevo.Enabled = False
        tledit.Enabled = False
        tldelete.Enabled = False
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        Localclear()
        BloqCta(True)
        txttipo.Items.Clear()
        txttipo.Items.Add(UCase("Corriente"))
        txttipo.Items.Add(UCase("Ahorro"))
        ToCrear = 1
        txtnc.Focus()
    End Sub

    ''' <summary>
    ''' Restores the buttons and locks the fields. A non-zero lblidcuenta is reloaded from the
    ''' database, which drops unsaved edits; after New, Localclear left it at 0, so the view returns
    ''' to tab 0.
    ''' </summary>
    Private Sub cmdcancel_Click(sender As Object, e As EventArgs) Handles cmdcancel.Click
        db1.Enabled = True
        tbl1.Enabled = True
        tlnuevo.Enabled = True
        tledit.Enabled = True
        tldelete.Enabled = True
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        BloqCta(False)
        If Val(lblidcuenta.Text) = 0 Then TabControl1.SelectTab(0) Else FindBank(Val(lblidcuenta.Text))
        ToCrear = 0
    End Sub

    ''' <summary>
    ''' The checks run in order and stop at the first failure, focusing that field and keeping edit
    ''' mode; for example, an account number "12" is rejected because its length 2 is under 3.
    ''' </summary>
    Private Sub cmdsalvar_Click(sender As Object, e As EventArgs) Handles cmdsalvar.Click
        If txtnc.Text.Length < 3 Then MsgBox("¡Debe especificar un número de cuenta valido!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txtnc.Focus() : Exit Sub
        If txtbc.Text = "" Then MsgBox("¡Debe especificar el Nombre del Banco!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txtbc.Focus() : Exit Sub
        If txttipo.Text = "" Then MsgBox("¡Debe especificar el Tipo de Cuenta!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txttipo.Focus() : Exit Sub
        If txttitul.Text = "" Then MsgBox("¡Debe especificar el Nombre del Titular!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txttitul.Focus() : Exit Sub
        If Not IsNumeric(txtdisponible.Text) Then MsgBox("¡Debe especificar el Total Disponible de la cuenta!", MsgBoxStyle.Exclamation, "Datos incorrectos") : txtdisponible.Focus() : Exit Sub
        If ToCrear = 1 Then
            ' The balance is converted with CDbl and CStr and any comma becomes a dot, so a
            ' comma-decimal culture's "1234,5" is written as 1234.5. Each CheckState is
            ' concatenated as its integer. bcredito, bdebito and blineas start at 0. On failure,
            ' Exit Sub keeps edit mode so the user can retry.
            If CrearVarios("INSERT INTO banco(bcuenta,bbanco,btitular,btipo,btotal,bcredito,bdebito,botros,blineas,bmoneid,instru1,instru2,instru3,instru4) VALUES(" & "'" & MySqlHelper.EscapeString(txtnc.Text.ToUpper) & "','" & MySqlHelper.EscapeString(txtbc.Text.ToUpper) & "','" & MySqlHelper.EscapeString(txttitul.Text.ToUpper) & "','" & MySqlHelper.EscapeString(txttipo.Text) & "'," & Replace(CStr(CDbl(txtdisponible.Text)), ",", ".") & ",0,0,'" & MySqlHelper.EscapeString(txtobserva.Text.Replace("'", "")) & "',0," & DevMonedaID(cmbmoneda.Text) & "," & chkins1.CheckState & "," & chkins2.CheckState & "," & chkins3.CheckState & "," & chkinst4.CheckState & ");", 0) Then _
            MsgBox("¡Cuenta creada Satisfactoriamente!", MsgBoxStyle.Information, "Mis Cuentas") Else MsgBox("Imposible Crear Nueva Cuenta", MsgBoxStyle.Exclamation, "Error al Crear") : Exit Sub
        ElseIf ToCrear = 2 Then
            ' Updates the row whose bid is in lblidcuenta; blineas is reset to 0 on every edit.
            If CrearVarios("update banco set bcuenta ='" & MySqlHelper.EscapeString(txtnc.Text.ToUpper) & "',bbanco='" & MySqlHelper.EscapeString(txtbc.Text.ToUpper) & "',btitular ='" & MySqlHelper.EscapeString(txttitul.Text.ToUpper) & "',btipo ='" & MySqlHelper.EscapeString(txttipo.Text) & "',botros ='" & MySqlHelper.EscapeString(txtobserva.Text) & "',blineas=0" & ",btotal = " & Replace(CStr(CDbl(txtdisponible.Text)), ",", ".") & ",bmoneid=" & DevMonedaID(cmbmoneda.Text) & ",instru1=" & chkins1.CheckState & ",instru2=" & chkins2.CheckState & ",instru3=" & chkins3.CheckState & ",instru4=" & chkinst4.CheckState & " where bid=" & Val(lblidcuenta.Text) & ";", 0) Then _
            MsgBox("¡Cuenta Modificada Satisfactoriamente!", MsgBoxStyle.Information, "Mis Cuentas") Else MsgBox("Imposible Modificar esta Cuenta", MsgBoxStyle.Exclamation, "Error al Modificar") : Exit Sub
        End If
        db1.Enabled = True
        tbl1.Enabled = True
        tlnuevo.Enabled = True
        tledit.Enabled = True
        tldelete.Enabled = True
        cmdsalvar.Enabled = False
        cmdcancel.Enabled = False
        BloqCta(False)
        ' The list is rebuilt before reloading, so db1 shows the saved values; after an insert
        ' lblidcuenta is still 0, so tab 0 is shown.
        ListarBancos()
        If Val(lblidcuenta.Text) = 0 Then TabControl1.SelectTab(0) Else FindBank(CInt(Val(lblidcuenta.Text)))
        ToCrear = 0
    End Sub

    ''' <summary>
    ''' Needs a loaded account. Unlike New, it does not clear the fields, so the values loaded by
    ''' FindBank are what gets edited; ToCrear 2 marks an update.
    ''' </summary>
    Private Sub Tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        If cmdsalvar.Enabled = True Then Exit Sub
        If Val(lblidcuenta.Text) = 0 Then Exit Sub
        db1.Enabled = False
        tbl1.Enabled = False
        tlnuevo.Enabled = False
        tledit.Enabled = False
        tldelete.Enabled = False
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        BloqCta(True)
        txttipo.Items.Clear()
        txttipo.Items.Add(UCase("Corriente"))
        txttipo.Items.Add(UCase("Ahorro"))
        ToCrear = 2
        txtnc.Focus()
    End Sub
    ''' <summary>
    ''' True enables the account fields and False disables them.
    ''' </summary>
    Sub BloqCta(falsep As Boolean)
        txtnc.Enabled = falsep
        txtbc.Enabled = falsep
        txttipo.Enabled = falsep
        txttitul.Enabled = falsep
        txtobserva.Enabled = falsep
        txtdisponible.Enabled = falsep
        cmbmoneda.Enabled = falsep
        chkins1.Enabled = falsep
        chkins2.Enabled = falsep
        chkins3.Enabled = falsep
        chkinst4.Enabled = falsep
    End Sub

    ''' <summary>
    ''' Opens the movement panel for an income entry, but only when an account is loaded. It
    ''' disables the surrounding controls and both grids while the panel is open, and takes the
    ''' default date from Main.LblFecaja.
    ''' </summary>
    Private Sub Tladd_Click(sender As Object, e As EventArgs) Handles tladd.Click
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
        lbltipoOpera.Text = "Ingreso (+)"
        listarTRans(lbltipoOpera.Text)
        Isedit = 0
        date2.Value = Main.LblFecaja.Text
        tbl1.RowStyles(0).Height = 182
        date2.Focus()
    End Sub
    ''' <summary>
    ''' Only the exact text "Ingreso (+)" gives the income list with origin "No Determinado"; any
    ''' other text gives the outgoing list with a destination.
    ''' </summary>
    Private Sub listarTRans(tipotra As String)
        cmbopera.Items.Clear()
        cmbfrom.Items.Clear()
        If tipotra = "Ingreso (+)" Then
            cmbopera.Items.Add("Corrección")
            cmbopera.Items.Add("Deposito")
            cmbopera.Items.Add("Transferencia")
            cmbopera.Items.Add("Intereses")
            cmbopera.Items.Add("Otro Ingreso")
            cmbopera.Items.Add("Reintegro")
            Label11.Text = "Origen"
            cmbfrom.Items.Add("No Determinado")
            cmbfrom.Text = "No Determinado"
        Else
            cmbopera.Items.Add("Cargo")
            cmbopera.Items.Add("Cheque cobrado")
            cmbopera.Items.Add("Débito")
            cmbopera.Items.Add("Pago")
            cmbopera.Items.Add("Transferencia")
            cmbopera.Items.Add("Otra Salida")
            cmbopera.Items.Add("Retiro")
            cmbopera.Items.Add("Impuesto")
            Label11.Text = "Destino"
            cmbfrom.Items.Add("Cuenta Actual ")
            cmbfrom.Text = "Cuenta Actual"
        End If
    End Sub
    ''' <summary>
    ''' Moves the month being shown and opens its movements. lug 0 steps back one month, lug 1 steps
    ''' forward one month, lug 2 jumps to twelve months before the cash date, and lug 3 resets to
    ''' the cash date. Returns False when no account is loaded or a step is blocked.
    ''' </summary>
    Friend Function LeerMovimientos(lug As Integer) As Boolean
        If Val(lblidcuenta.Text) = 0 Then Return False
        Dim dactHoy As DateTime = EformatTime(Main.LblFecaja.Text)
        Dim datemov As DateTime
        ' Lblmoving.Tag holds the month shown between calls; when it is empty, the cash date is
        ' used.
        If Lblmoving.Tag = vbNullString Then
            datemov = EformatTime(Main.LblFecaja.Text)
        Else
            datemov = Lblmoving.Tag
        End If
        If lug = 0 Then
            dactHoy = DateAdd(DateInterval.Month, -24, dactHoy).ToString
            ' The limit is checked before stepping, so with a cash date in month 5 of year Y,
            ' going back stops at month 5 of year Y-2, exactly 24 months earlier.
            If datemov.Month = dactHoy.Month And dactHoy.Year = datemov.Year Then Exit Function
            datemov = DateAdd(DateInterval.Month, -1, datemov).ToString
            Lblmoving.Text = Strings.Left(Dev_Mes(datemov.Month), 3).ToUpper & "-" & datemov.Year
        ElseIf lug = 1 Then
            ' Going forward stops at the cash-date month, so later months cannot be reached.
            If datemov.Month = dactHoy.Month And dactHoy.Year = datemov.Year Then Exit Function
            datemov = DateAdd(DateInterval.Month, 1, datemov).ToString
            Lblmoving.Text = Strings.Left(Dev_Mes(datemov.Month), 3).ToUpper & "-" & datemov.Year
        ElseIf lug = 2 Then
            datemov = DateAdd(DateInterval.Month, -12, dactHoy).ToString
            Lblmoving.Text = Strings.Left(Dev_Mes(datemov.Month), 3).ToUpper & "-" & datemov.Year
        ElseIf lug = 3 Then
            datemov = Main.LblFecaja.Text
            Lblmoving.Text = Strings.Left(Dev_Mes(datemov.Month), 3).ToUpper & "-" & datemov.Year
        End If
        ' The new month is saved so the next step starts from it. The label holds the month's
        ' first three letters in upper case, a dash and the year, and it is also the period passed
        ' to AbrirMovBanks.
        Lblmoving.Tag = datemov
        lblopcione.Text = "Conciliación Bancaria - " & Lblmoving.Text
        If AbrirMovBanks(Val(lblidcuenta.Text), Lblmoving.Text, "") Then Return True
        Return False
    End Function
End Class
