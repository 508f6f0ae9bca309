Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Data
Imports System.Windows.Forms
Imports System.Math
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Net.Sockets
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

''' <summary>
''' Collects one or more mobile-payment entries in the DbOne grid, totals them per currency, and
''' writes the result into labels on one of three caller forms. A caller first runs
''' SerieAccionesLocales, which stores the caller key, close rule, target amount, amount already
''' paid and exchange rate in fields. It then rebuilds the grid from a serialized list, loads the
''' bank combos and pre-fills the amount still missing. Each entry passes through Istok, which
''' enables adding, and mnuadd_Click, which validates it, appends a row and re-totals through
''' SumaTrans. When the total reaches the target, or the user confirms, mnuisok_Click serializes
''' every row as "*"-separated fields in "|"-terminated records, which is the same format AddlaList
''' reads. It writes that text and the totals into Pagos, PagoCtrl or Egresosmultip according to
''' AquienLlamo, then closes the form.
''' </summary>
Public Class Tpay_pmovil
    ''' <summary>
    ''' Copied from ilo. When 1, mnuisok_Click rejects a total that is above zero but below
    ''' masmount, and also a total above masmount.
    ''' </summary>
    Dim CerrarsiFalta As Short
    ''' <summary>
    ''' Target amount, compared against the grid total of column 1, which holds amounts in the base
    ''' currency ModMain.Mone.
    ''' </summary>
    Dim masmount As Double
    ''' <summary>
    ''' Amount already paid by other means. It is added to the grid total whenever the remaining or
    ''' reached amount is computed.
    ''' </summary>
    Dim PagadoTot As Double
    ''' <summary>
    ''' Index of the grid row last selected through hacer. The edit and remove handlers act on this
    ''' row.
    ''' </summary>
    Dim Slrow As Integer
    ''' <summary>
    ''' Caller selector set by SerieAccionesLocales. 0 writes to Pagos, 1 to PagoCtrl and 2 to
    ''' Egresosmultip. 0 also keeps the receiving-bank combo empty, and 2 switches the form to
    ''' making a payment.
    ''' </summary>
    Dim AquienLlamo As Short
    Dim Mefaltatanto As Double = 0
    ''' <summary>
    ''' Starts as the collection rate of ModMain.Monex1 and is replaced by ntasaa in
    ''' SerieAccionesLocales. GetCambioTasaAqui returns it for every non-base currency.
    ''' </summary>
    Dim MaintasaA As Double = ModMain.DevMonedaValorcambioDeCobroDBL(ModMain.Monex1.ToString)

    Private Sub Transdep_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Label17.BackColor = ModMain.MyColorDordaBex
        Dev_Moneda_ListAdd(cmbmoneda)
        cmbmoneda.Text = ModMain.Mone.ToString
        lblaprueba.Text = ""
        Label2.Text = "Total General " + ModMain.Mone.ToString
        txtref.Enabled = True
        lblaprueba.Text = "Por Aprobar"
        ' lblidbanco1/lblbanco1 Text hold the issuing bank id and name, and their Tag holds the
        ' receiving bank. Both are written into grid columns 7, 8, 11 and 12.
        lblidbanco1.Text = 0
        lblbanco1.Text = ""
        ' The date comes from the text of the main form's cash-date label, converted implicitly.
        ' mnuadd_Click resets it the same way.
        date1.Value = My.Forms.Main.LblFecaja.Text
        cmbmoneda.Focus()
    End Sub
    'Merchan
    Public Sub ChangeMerchan(na As Boolean)
        ' Merchant mode is stored in LblMerchant.Tag as 1 or 0. Every reader uses
        ' Val(LblMerchant.Tag) = 1 as the test for "on".
        If na = True Then
            LblMerchant.Tag = 1
            LblMerchant.Text = "Merchant"
        Else
            LblMerchant.Tag = 0
            LblMerchant.Text = "Off"
        End If

    End Sub

    Private Sub Transdep_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' In merchant mode the phone number is already filled by MostrarCosas, so focus skips
        ' straight to the amount.
        If Val(LblMerchant.Tag) = 1 Then
            txtc1.Focus()
        Else
            cmbmoneda.Focus()
        End If

    End Sub
    Public Sub RechargData()
        ' Reloads both bank combos for the selected currency. Each combo is enabled only when at
        ' least one bank row was loaded into it.
        Dim ElBueno As Boolean = CArgaLosBancoseInstr(cmbbcoemite, cmbmoneda.Text)
        If ElBueno = True Then
            cmbbcoemite.Enabled = True
        Else
            cmbbcoemite.Enabled = False
        End If
        ElBueno = CArgaLosBancoseInstr(cmbbcorecibe, cmbmoneda.Text)
        If ElBueno = True Then
            cmbbcorecibe.Enabled = True
        Else
            cmbbcorecibe.Enabled = False
        End If
        ' For caller 0 the receiving combo ends up disabled and empty, whatever the load returned.
        If AquienLlamo = 0 Then
            cmbbcorecibe.Enabled = False
            cmbbcorecibe.Items.Clear()
        End If

    End Sub

    ' cargar los bco en el combo
    Friend Function CArgaLosBancoseInstr(ByVal slo As Object, ByVal Nmoneda As String) As Boolean
        ' The passed object is used as a ComboBox. It returns True only when rows were loaded; a
        ' failed connection, an empty result or a query exception gives False.
        Dim cbancos As New ComboBox
        cbancos = slo
        cbancos.Items.Clear()

        ' When ConectaLe fails, the function reaches its end with no Return and yields Boolean's
        ' default, False.
        Dim Bueno As Boolean = ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)
        If Bueno = False Then

        Else
            ' An empty currency name falls back to the base currency.
            If Nmoneda = "" Then Nmoneda = ModMain.Mone.ToString
            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Only banks flagged instru2=1 whose currency id matches DevMonedaID of the chosen
            ' currency are listed.
            MyCommand.CommandText = "select bid,bcuenta,bbanco,bmoneid from banco where instru2=1 and bmoneid=" & DevMonedaID(Nmoneda) & "; "
            MyAdapter.SelectCommand = MyCommand
            Try
                MyAdapter.Fill(MyData)
                If MyData.Rows.Count > 0 Then
                    For row As Integer = 0 To MyData.Rows.Count - 1
                        ' Each item is "bid - first 7 chars of bbanco - bcuenta -currency". For
                        ' example, bid 5, bank "Banco Nacional", account 12345 gives "5 - Banco N
                        ' - 12345 -XYZ". The combo handlers below parse this exact layout.
                        cbancos.Items.Add(MyData.Rows(row)("bid").ToString & " - " & Strings.Left(MyData.Rows(row)("bbanco").ToString, 7) & " - " & MyData.Rows(row)("bcuenta").ToString & " -" & DevMonedaSTR(CInt(Val(MyData.Rows(row)("bmoneid").ToString))))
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
        End If

    End Function

    ''' <summary>
    ''' Does not end with a Return, so the Boolean result is always the default False.
    ''' </summary>
    Friend Function SerieAccionesLocales(ikey As Short, ilo As Short, monto As Double, yapagado As Double, datoslin As String, ingresoEgreso As Short, SienlaceVpos As Integer, ntasaa As Double) As Boolean
        AquienLlamo = ikey
        CerrarsiFalta = ilo
        masmount = monto
        MaintasaA = ntasaa
        PagadoTot = yapagado
        ' The grid must be rebuilt before the remaining amount is computed, because that
        ' calculation reads lbltotalPagoMovil, which SumaTrans sets.
        AddlaList(datoslin)

        ChangeMerchan(False)
        ' Merchant mode, and the TlMerch toggle, are switched on only when SienlaceVpos = 1 and
        ' ingresoEgreso = 0. Otherwise the mode stays off and the toggle is left as it was.
        If SienlaceVpos = 1 And ingresoEgreso = 0 Then
            ChangeMerchan(True)
            TlMerch.Enabled = True
        End If

        Me.Text = "Validar un Pago Movil Previo"
        Label1.Text = "Banco Destino"
        Label6.Text = "Banco Emisor"

        ' Runs after the merchant mode is decided, so the phone is pre-filled only in merchant
        ' mode.
        MostrarCosas()
        If AquienLlamo = 2 Then
            Me.Text = "Realizar un Pago Movil"
            date1.Enabled = False
            Label1.Text = "Banco Emisor"
            Label6.Text = "Banco Destino"
        Else
            cmbbcorecibe.Enabled = False
        End If
        ' Must come after AquienLlamo is set, so that caller 0 gets its receiving combo cleared.
        RechargData()

        ' Remaining = target − (grid total + already paid), formatted to DecTot decimals. For
        ' example, 100 − (30 + 20) = 50, which fills the amount and the base-currency label. A
        ' result of zero or less leaves both untouched.
        Dim Mefaltatanto As Double = My_Formati(masmount - (CDbl(lbltotalPagoMovil.Text) + PagadoTot), DecTot, 0)
        If Mefaltatanto > 0 Then
            txtc1.Text = Mefaltatanto
            lblelmontobs.Text = Mefaltatanto
        End If
        ' The Tag keeps the base-currency amount that cmbmoneda_SelectedIndexChanged converts
        ' from.
        txtc1.Tag = txtc1.Text
    End Function
    Public Sub MostrarCosas()
        ' Ndatamerchant is split on "|" and the phone field is chosen by ModMain.YesVpos. 1 uses
        ' index 3, 2 and 4 use index 2, 3 uses index 4, 5 uses index 8 and any other value uses
        ' index 3. At least three fields are required.
        If Val(LblMerchant.Tag) = 1 Then
            If Ndatamerchant.ToString <> "" Then
                Dim ptr() As String = Split(Ndatamerchant.ToString, "|")
                If UBound(ptr) > 1 Then
                    If ModMain.YesVpos = 1 Then
                        txtphonenumber.Text = ptr(3)
                    ElseIf ModMain.YesVpos = 2 Then
                        txtphonenumber.Text = ptr(2)
                    ElseIf ModMain.YesVpos = 3 Then
                        txtphonenumber.Text = ptr(4)
                    ElseIf ModMain.YesVpos = 4 Then
                        txtphonenumber.Text = ptr(2)
                    ElseIf ModMain.YesVpos = 5 Then
                        txtphonenumber.Text = ptr(8)
                    Else
                        txtphonenumber.Text = ptr(3)
                    End If
                End If
            End If
        End If
    End Sub
    'agregar en el List la transaccion
    Private Sub AddlaList(ByVal elclist As String)
        ' Resets the total and recreates all 14 columns. SumaTrans, the edit handler, mnuadd_Click
        ' and mnuisok_Click all address these columns by index, so the order must not change.
        lbltotalPagoMovil.Text = 0
        DbOne.Columns.Clear()
        DbOne.Rows.Clear()

        DbOne.Columns.Add(0, "Tipo")
        DbOne.Columns.Add(1, "Monto " + ModMain.Mone.ToString)
        DbOne.Columns.Add(2, "Referencia")
        DbOne.Columns.Add(3, "Status")
        DbOne.Columns.Add(4, "Respuesta")
        DbOne.Columns.Add(5, "Moneda")
        DbOne.Columns.Add(6, "MontoMoneda")
        DbOne.Columns.Add(7, "ID Banco")
        DbOne.Columns.Add(8, "Banco")
        DbOne.Columns.Add(9, "Número Teléfono")
        DbOne.Columns.Add(10, "Fecha")
        DbOne.Columns.Add(11, "ID Banco 1")
        DbOne.Columns.Add(12, "Banco 1")
        DbOne.Columns.Add(13, "Merchan")

        DbOne.Columns(3).Width = 65
        ' Hidden columns are 4 (response), 6 (amount in the row's own currency) and 13 (merchant
        ' flag).
        DbOne.Columns(4).Visible = False
        DbOne.Columns(6).Visible = False
        DbOne.Columns(5).Width = 50
        DbOne.Columns(13).Visible = False
        Try
            ' An empty list leaves an empty grid with total 0. SumaTrans is not called, so the
            ' per-currency labels keep their previous text.
            If elclist = "" Then Exit Sub
            Dim ptr() As String = Split(elclist, "|")
            ' Records end with "|", so the piece after the last "|" is skipped. For example,
            ' "r1|r2|" splits into r1, r2 and "" and yields two rows.
            For i As Integer = LBound(ptr) To UBound(ptr) - 1
                ' Appending ten "*" gives each record with at least four fields empty values for
                ' its missing trailing fields. A shorter record throws, and the empty Catch stops
                ' loading at that point without running SumaTrans.
                Dim osb() As String = Split(ptr(i) & "**********", "*")
                DbOne.Rows.Add(osb(0), osb(1), osb(2), osb(3), osb(4), osb(5), osb(6), osb(7), osb(8), osb(9), osb(10), osb(11), osb(12), osb(13))
            Next
            SumaTrans()
        Catch ex As Exception

        End Try
    End Sub
    'suma elo q hay en list
    Private Sub SumaTrans()
        ' acun sums the numeric cells of column 1, in the base currency. acum0, acum1 and acum2
        ' sum column 6, in the row's own currency, grouped by the column 5 name matching Mone,
        ' Monex1 or Monex2. For example, rows (Mone, 100) and (Monex1, 10 shown as 350) give acun
        ' 450, acum0 100 and acum1 10.
        Dim acun As Double, acum1 As Double, acum2 As Double, acum0 As Double

        For row As Integer = 0 To DbOne.Rows.Count - 1
            If IsNumeric(DbOne.Item(1, row).Value) Then
                acun += CDbl(DbOne.Item(1, row).Value)
            End If
            If DbOne.Item(5, row).Value = ModMain.Mone.ToString Then
                acum0 += CDbl(DbOne.Item(6, row).Value)
            End If
            If DbOne.Item(5, row).Value = ModMain.Monex1.ToString Then
                acum1 += CDbl(DbOne.Item(6, row).Value)
            End If
            If DbOne.Item(5, row).Value = ModMain.Monex2.ToString Then
                acum2 += CDbl(DbOne.Item(6, row).Value)
            End If
        Next
        lbltotalPagoMovil.Text = My_Formati(acun, DecTot, 0)
        lblFull0.Text = My_Formati(acum0, ModMain.DecTot, 0)
        lblFull1.Text = My_Formati(acum1, ModMain.DecTot, 0)
        lblFull2.Text = My_Formati(acum2, ModMain.DecTot, 0)

    End Sub
    Private Sub Istok()
        ' Adding is enabled when the amount is nonzero, a reference exists, and an issuing bank is
        ' chosen whenever that combo is enabled. Any positive amount then re-enables adding
        ' regardless, leaving the remaining checks to mnuadd_Click.
        Dim elmonto As Double = 0
        Dim lbasemo As Double = 0
        ' Non-numeric text leaves the amount at 0.
        If IsNumeric(txtc1.Text) Then elmonto = txtc1.Text

        Dim okcampo As Integer = 0
        If elmonto = 0 Then okcampo += 1
        If txtref.Text = "" Then okcampo += 1
        If cmbbcoemite.Enabled And cmbbcoemite.Text = "" Then okcampo += 1

        If okcampo = 0 Then
            btnagree.Enabled = True
            mnuadd.Enabled = True
        Else
            btnagree.Enabled = False
            mnuadd.Enabled = False
        End If

        ' Refreshes the base-currency equivalent shown in lblelmontobs.
        MoneyCalcular(elmonto, cmbmoneda.Text)
        If elmonto > 0 Then
            btnagree.Enabled = True
            mnuadd.Enabled = True
        End If
    End Sub
    Private Sub cmbmoneda_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmoneda.KeyPress
        ' Every key except Enter is swallowed, so the currency can only be picked from the list.
        ' Enter moves to the amount.
        Select Case e.KeyChar
            Case Chr(13)
            Case Else
                e.KeyChar = Chr(0)
        End Select

        If e.KeyChar = Chr(13) Then
            txtc1.Focus()
        End If
    End Sub
    'sicambio fila
    Private Sub btnremove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlremove.Click
        If DbOne.Rows.Count = 0 Then Exit Sub
        ' Only rows that are both "Aprobado" and merchant-flagged are locked. Approved
        ' non-merchant rows can still be removed.
        If DbOne.Item(3, Slrow).Value = "Aprobado" And Val(DbOne.Item(13, Slrow).Value) = 1 Then
            MsgBox("¡No puede eliminar un registro previamente Aprobado!", MsgBoxStyle.Exclamation, "Imposible modificar registro")
            Exit Sub
        End If
        ' When only one row is left, the whole grid is cleared instead of removing a single index.
        If DbOne.Rows.Count = 1 Then
            DbOne.Rows.Clear()
        Else
            DbOne.Rows.RemoveAt(Slrow)
        End If
        SumaTrans()
        tledit.Enabled = False
        tlremove.Enabled = False
    End Sub
    'si edit cambio fila
    Private Sub btnedit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tledit.Click
        If DbOne.Rows.Count = 0 Then Exit Sub
        ' Editing moves the row back into the input fields and deletes it from the grid, so adding
        ' it again replaces the row.
        If DbOne.Item(3, Slrow).Value = "Aprobado" And Val(DbOne.Item(13, Slrow).Value) = 1 Then
            MsgBox("¡No puede editar un registro previamente Aprobado!", MsgBoxStyle.Exclamation, "Imposible modificar registro")
            Exit Sub
        End If
        txtref.Text = DbOne.Item(2, Slrow).Value
        ' The textbox gets the row's own-currency amount from column 6, while the Tag and the
        ' label get the base amount from column 1.
        txtc1.Text = CDbl(DbOne.Item(6, Slrow).Value)
        cmbmoneda.Text = DbOne.Item(5, Slrow).Value
        txtc1.Tag = CDbl(DbOne.Item(1, Slrow).Value)
        lblelmontobs.Text = CDbl(DbOne.Item(1, Slrow).Value)
        lblidbanco1.Text = Val(DbOne.Item(7, Slrow).Value)
        lblbanco1.Text = DbOne.Item(8, Slrow).Value
        txtphonenumber.Text = DbOne.Item(9, Slrow).Value
        date1.Text = DbOne.Item(10, Slrow).Value
        ' Receiving bank data goes back into the label Tags, where mnuadd_Click reads it for
        ' columns 11 and 12.
        lblidbanco1.Tag = Val(DbOne.Item(11, Slrow).Value)
        lblbanco1.Tag = DbOne.Item(12, Slrow).Value
        ' Restores the row's own merchant mode, which decides whether a reference is required when
        ' it is re-added.
        LblMerchant.Tag = Val(DbOne.Item(13, Slrow).Value)

        If DbOne.Rows.Count = 1 Then
            DbOne.Rows.Clear()
        Else
            DbOne.Rows.RemoveAt(Slrow)
        End If
        SumaTrans()
        tledit.Enabled = False
        tlremove.Enabled = False
        txtc1.Focus()
        ' Re-evaluates the add button for the restored values.
        Istok()
    End Sub
    Private Sub hacer()
        If DbOne.Rows.Count = 0 Then Exit Sub
        ' Stores the current row for edit and remove. It is called on both click and key-up, so
        ' arrow-key navigation also updates the selection.
        Slrow = DbOne.CurrentRow.Index
        tlremove.Enabled = True
        tledit.Enabled = True
    End Sub
    Private Sub db1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DbOne.Click
        hacer()
    End Sub
    Private Sub db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DbOne.DoubleClick
        If DbOne.Rows.Count = 0 Then Exit Sub
        ' Enables edit so PerformClick runs the edit handler on the row last stored in Slrow.
        tledit.Enabled = True
        tledit.PerformClick()
    End Sub
    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbOne.KeyUp
        hacer()
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The buttons delegate to the menu items, so each action has one code path.
        mnuisok.PerformClick()
    End Sub
    Private Sub btnagree_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnagree.Click
        mnuadd.PerformClick()
    End Sub
    Private Sub Txtref_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtref.KeyPress
        Select Case e.KeyChar
            ' Only digits, Backspace and Enter reach the reference field. Enter re-checks the
            ' fields and adds the entry when allowed.
            Case Chr(48) To Chr(57), Chr(8), Chr(13)
                ' Permitir que el KeyPress se propague.
            Case Else
                ' Evitar que el KeyPress se propague.
                e.KeyChar = ChrW(0)
        End Select

        If e.KeyChar = Chr(13) Then
            Istok()
            If btnagree.Enabled Then btnagree.PerformClick()
        End If
    End Sub
    Private Sub Txtref_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtref.TextChanged
        ' Only typing by the user re-evaluates. Programmatic changes, such as the reset after
        ' adding, are ignored.
        If txtref.Focused = False Then Exit Sub
        Istok()
    End Sub
    'MONTO
    Private Sub Txtmonto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtc1.KeyPress
        ' Both "." and "," are replaced by the character code that ModMain.Cambiadecimales
        ' returns. The filter below still accepts either separator.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(ModMain.Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(48) To Chr(57), Chr(8), Chr(13), Chr(44), Chr(46)
                ' Permitir que el KeyPress se propague.
            Case Else
                ' Evitar que el KeyPress se propague.
                e.KeyChar = ChrW(0)
        End Select

        ' Enter moves to the issuing bank when that combo is enabled, otherwise to the phone
        ' number.
        If e.KeyChar = Chr(13) Then
            If cmbbcoemite.Enabled Then
                cmbbcoemite.Focus()
            Else
                txtphonenumber.Focus()
            End If

        End If

    End Sub
    Private Sub Txtc1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtc1.TextChanged
        ' Same focus guard as the reference field: only user edits call Istok.
        If txtc1.Focused = False Then Exit Sub
        Istok()
    End Sub
    Private Sub cmbmoneda_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmoneda.SelectedIndexChanged
        ' Only user-made currency changes are handled. The amount is recomputed from the base
        ' amount kept in txtc1.Tag.
        If cmbmoneda.Focused = False Then Exit Sub

        Dim mos As Double = 0
        If IsNumeric(txtc1.Tag) Then
            mos = txtc1.Tag
        End If
        ' In the base currency the base amount is shown as is. Any other currency divides it by
        ' MaintasaA, so a tag of 350 at a rate of 35 shows 10.
        If cmbmoneda.Text = ModMain.Mone.ToString Then
            txtc1.Text = mos
        Else
            txtc1.Text = mos / GetCambioTasaAqui(cmbmoneda.Text)
        End If
        ' The bank lists depend on the currency, so both combos are reloaded.
        RechargData()
        MoneyCalcular(txtc1.Text, cmbmoneda.Text)
    End Sub
    Sub MoneyCalcular(ByVal nmonto As Double, ByVal ntasa As String)
        ' Converts the amount to the base currency with the rate that
        ' ModMain.DevMonedaValorcambioDeCobroDBL gives for that currency. This rate source differs
        ' from the MaintasaA used when switching currency.
        lblelmontobs.Text = My_Formati(PriceInDifMoneyUPS(nmonto, ModMain.DevMonedaValorcambioDeCobroDBL(ntasa)), ModMain.DecTot, 1)
    End Sub
    Private Sub cmbmoneda_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cmbmoneda.LostFocus
        If cmbmoneda.Enabled = True Then cmbmoneda.BackColor = SystemColors.Window
    End Sub
    Private Sub cmbmoneda_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cmbmoneda.GotFocus
        ' Highlights the focused combo. The LostFocus handlers restore the window colour.
        If cmbmoneda.Enabled = True Then cmbmoneda.BackColor = Color.LemonChiffon
    End Sub
    Private Sub Txtc1_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtc1.LostFocus
        If txtc1.Enabled = True Then txtc1.BackColor = SystemColors.Window
    End Sub
    Private Sub Txtc1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtc1.GotFocus
        ' Selects the existing text so typing replaces it, then re-evaluates the add button.
        SeleccionarTextIn(txtc1)
        Istok()
    End Sub
    Private Sub Txtref_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtref.LostFocus
        If txtref.Enabled = True Then txtref.BackColor = SystemColors.Window
    End Sub
    Private Sub Txtref_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtref.GotFocus
        SeleccionarTextIn(txtref)
        Istok()
    End Sub

    Function GetCambioTasaAqui(ByVal ltx As String) As Double
        ' Returns 0 for the base currency and MaintasaA for every other currency, with no
        ' distinction between Monex1 and Monex2.
        If ltx = ModMain.Mone.ToString Then
            Return 0
        Else
            Return MaintasaA
        End If
    End Function
    'ADD LIST
    Private Sub mnuadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuadd.Click
        Dim fechacaja As Date = ModMain.EformatTime(My.Forms.Main.LblFecaja.Text)
        ' Checks run in this order: numeric amount, positive amount, phone of at least 11
        ' characters, then a reference, which is required only outside merchant mode.
        If IsNumeric(txtc1.Text) = False Then
            MsgBox("¡Valor o monto incorrecto!", MsgBoxStyle.Exclamation, "Datos incompletos")
            Exit Sub
        End If
        ' The text is compared with 0 through implicit numeric conversion.
        If txtc1.Text <= 0 Then
            MsgBox("¡Total Monto incorrecto!", MsgBoxStyle.Exclamation, "Valor incorrecto")
            txtc1.Focus()
            Exit Sub
        End If

        If Len(txtphonenumber.Text) < 11 Then
            MsgBox("¡Número de Teléfono Incorrecto!", MsgBoxStyle.Exclamation, "Número incorrecto")
            txtphonenumber.Focus()
            Exit Sub
        End If

        lblaprueba.Text = "Por Aprobar"

        ' A non-merchant entry with a reference is stored as "Aprobado", while merchant entries
        ' stay "Por Aprobar". This method therefore never writes the locked combination checked by
        ' edit and remove.
        If Val(LblMerchant.Tag) = 0 Then
            If txtref.Text = "" Then
                MsgBox("¡Debe escribir el número de Referencia a consultar!", MsgBoxStyle.Exclamation, "Referencia incompleta")
                txtref.Focus()
                Exit Sub
            End If
            If txtref.Text <> "" Then
                lblaprueba.Text = "Aprobado"
            End If
        End If

        ' Writes the 14 columns in order: column 1 holds the base amount and column 6 the
        ' own-currency amount. "|" and "*" are stripped from bank names so the separators used in
        ' mnuisok_Click remain unambiguous.
        DbOne.Rows.Add("Pago Movil", My_Formati(lblelmontobs.Text, ModMain.DecTot, 1), txtref.Text, lblaprueba.Text, "", cmbmoneda.Text, My_Formati(txtc1.Text, ModMain.DecTot, 1), Val(lblidbanco1.Text), Replace(Replace(lblbanco1.Text, "|", ""), "*", ""), txtphonenumber.Text, date1.Value, Val(lblidbanco1.Tag), Replace(Replace(lblbanco1.Tag, "|", ""), "*", ""), Val(LblMerchant.Tag))

        ' Resets the inputs for the next entry and returns the currency to the base.
        txtref.Text = ""
        lblaprueba.Text = ""
        txtc1.Text = ""
        txtphonenumber.Text = ""
        lblelmontobs.Text = 0
        cmbmoneda.Text = ModMain.Mone.ToString
        btnagree.Enabled = False
        mnuadd.Enabled = False
        cmbbcoemite.Text = ""
        lblidbanco1.Text = 0
        lblbanco1.Text = ""
        lblidbanco1.Tag = 0
        lblbanco1.Tag = ""
        date1.Value = My.Forms.Main.LblFecaja.Text
        ' Bank lists are reloaded because the currency was reset to the base.
        RechargData()
        SumaTrans()

        ' Once grid total plus prior payments reaches the target, the form confirms itself.
        ' Otherwise the remainder is pre-filled; for example, a target of 100, nothing prior and
        ' 60 added leaves 40.
        If lbltotalPagoMovil.Text + PagadoTot >= masmount Then
            Button1.PerformClick()
        Else

            Dim Mefaltatanto As Double = My_Formati(masmount - (lbltotalPagoMovil.Text + PagadoTot), ModMain.DecTot, 0)
            If Mefaltatanto > 0 Then
                txtc1.Text = Mefaltatanto
                txtc1.Tag = Mefaltatanto
                lblelmontobs.Text = Mefaltatanto
            End If

            txtc1.Focus()
        End If
        ' Refills the phone number cleared above when merchant mode is on.
        MostrarCosas()
    End Sub

    Private Sub mnuisok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuisok.Click
        ' A total of zero or less is normalized to 0.
        If lbltotalPagoMovil.Text <= 0 Then lbltotalPagoMovil.Text = 0
        If CerrarsiFalta = 1 Then
            ' With the strict close rule, partial totals are refused, but a total of 0 is allowed
            ' through.
            If lbltotalPagoMovil.Text > 0 And lbltotalPagoMovil.Text < masmount Then
                MsgBox("El Valor total debe ser igual a " & My_Formati(masmount, ModMain.DecTot, 1), MsgBoxStyle.Exclamation, "Valor inferior al Total")
                Exit Sub
            End If
        End If
        Dim Revisar As Boolean = True
        ' Revisar becomes False only when the strict rule applies and the total exceeds the
        ' target. For caller 2 with a zero target, any total is accepted.
        If AquienLlamo = 2 And masmount = 0 Then
            If CerrarsiFalta = 0 Then Revisar = True
        Else
            If CerrarsiFalta = 0 Then
                Revisar = True
            Else
                If lbltotalPagoMovil.Text > masmount Then
                    Revisar = False
                End If
            End If
        End If

        If Revisar = False Then
            MsgBox("El Valor total no puede ser Mayor a " & My_Formati(masmount, ModMain.DecTot, 1), MsgBoxStyle.Exclamation, "Valor superior al total")
        Else
            ' totToSend uses the format AddlaList parses, so it can be passed back later as
            ' datoslin. cad2 holds one "currency amount response/" summary per row.
            Dim totToSend As String = ""
            Dim cad2 As String = ""

            For i As Integer = 0 To DbOne.RowCount - 1
                totToSend = totToSend & DbOne.Item(0, i).Value & "*" & DbOne.Item(1, i).Value & "*" & DbOne.Item(2, i).Value _
                    & "*" & DbOne.Item(3, i).Value & "*" & DbOne.Item(4, i).Value & "*" & DbOne.Item(5, i).Value & "*" _
                     & DbOne.Item(6, i).Value & "*" & DbOne.Item(7, i).Value & "*" & DbOne.Item(8, i).Value & "*" & DbOne.Item(9, i).Value & "*" & DbOne.Item(10, i).Value & "*" & DbOne.Item(11, i).Value & "*" & DbOne.Item(12, i).Value _
                     & "*" & DbOne.Item(13, i).Value & "|"

                cad2 = cad2 & DbOne.Item(5, i).Value & " " & DbOne.Item(1, i).Value & " " & DbOne.Item(4, i).Value & "/"

            Next
            Dim tv As Short = 0
            If Val(LblMerchant.Tag) = 1 Then tv = 1
            ' The output goes to the form selected by AquienLlamo. Any other value closes the form
            ' without writing anything.
            If AquienLlamo = 0 Then
                Pagos.lblpmovil.Tag = cad2
                Pagos.lblpmovil.Text = My_Formati(lbltotalPagoMovil.Text, ModMain.DecTot, 1)
                Pagos.lbldet_pmovil.Text = totToSend
                Pagos.lblpm0.Text = My_Formati(lblFull0.Text, ModMain.DecTot, 1)
                Pagos.lblpm1.Text = My_Formati(lblFull1.Text, ModMain.DecTot, 1)
                Pagos.lblpm2.Text = My_Formati(lblFull2.Text, ModMain.DecTot, 1)
            ElseIf AquienLlamo = 1 Then
                PagoCtrl.lblpmovil.Tag = cad2
                PagoCtrl.lblpmovil.Text = My_Formati(lbltotalPagoMovil.Text, ModMain.DecTot, 1)
                PagoCtrl.lbldet_pmovil.Text = totToSend
                PagoCtrl.lblpm0.Text = My_Formati(lblFull0.Text, ModMain.DecTot, 1)
                PagoCtrl.lblpm1.Text = My_Formati(lblFull1.Text, ModMain.DecTot, 1)
                PagoCtrl.lblpm2.Text = My_Formati(lblFull2.Text, ModMain.DecTot, 1)
            ElseIf AquienLlamo = 2 Then
                Egresosmultip.lblmontoaplicado.Tag = cad2
                Egresosmultip.lblmontoaplicado.Text = My_Formati(lbltotalPagoMovil.Text, ModMain.DecTot, 1)
                Egresosmultip.lbldet_todos.Text = totToSend
                Egresosmultip.lblotr0.Text = My_Formati(lblFull0.Text, ModMain.DecTot, 1)
                Egresosmultip.lblotr1.Text = My_Formati(lblFull1.Text, ModMain.DecTot, 1)
                Egresosmultip.lblotr2.Text = My_Formati(lblFull2.Text, ModMain.DecTot, 1)
            End If

            ' Closing and then disposing discards the grid, so the written labels are the only
            ' record left.
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    Public Sub SeleccionarTextIn(nobject As Object)
        ' The argument is late-bound, so any control with Text, Selection* , Enabled and BackColor
        ' works. An existing selection is left unchanged.
        Dim elc = nobject
        If elc.SelectionLength > 0 Then Exit Sub
        If elc.Text <> "" Then
            elc.SelectionStart = 0
            elc.SelectionLength = Len(elc.Text)
        End If

        If elc.Enabled = True Then elc.BackColor = Color.LemonChiffon
    End Sub
    'BANCO
    Private Sub cmbcuenta1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbbcoemite.SelectedIndexChanged
        ' Parses the combo text format. A limit of 3 keeps the account and currency together in
        ' ptr(2), and splitting on " -" then drops the currency. For example, "5 - Banco N - 12345
        ' -XYZ" gives 5, Banco N and 12345.
        If cmbbcoemite.Text = "" Then Exit Sub
        Dim ptr() As String = Split(cmbbcoemite.Text, " - ", 3)
        lblidbanco1.Text = ptr(0)
        lblbanco1.Text = ptr(1)
        lblcta1.Text = Split(ptr(2), " -")(0)
        txtc1.Focus()
    End Sub
    Private Sub cmbcuenta1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbbcoemite.KeyPress
        ' Enter moves to the receiving bank when that combo is enabled, otherwise to the phone
        ' number.
        If e.KeyChar = Chr(13) Then
            If cmbbcorecibe.Enabled Then
                cmbbcorecibe.Focus()
            Else
                txtphonenumber.Focus()
            End If

        End If


    End Sub

    Private Sub cmbbcorecibe_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbbcorecibe.SelectedIndexChanged
        If cmbbcorecibe.Text = "" Then Exit Sub
        ' Uses the same parsing, but the receiving bank is stored in the label Tags, which columns
        ' 11 and 12 read.
        Dim ptr() As String = Split(cmbbcorecibe.Text, " - ", 3)
        lblidbanco1.Tag = ptr(0)
        lblbanco1.Tag = ptr(1)
        lblcta1.Tag = Split(ptr(2), " -")(0)
        txtc1.Focus()
    End Sub
    Private Sub cmbbcorecibe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbbcorecibe.KeyPress
        ' Enter moves from the receiving bank to the phone number.
        If e.KeyChar = Chr(13) Then
            txtphonenumber.Focus()
        End If
    End Sub
    Private Sub Txtphonenumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtphonenumber.KeyPress
        Select Case e.KeyChar
            ' Only digits, Backspace and Enter are allowed. Enter goes to the date when it is
            ' enabled (caller 2 disables it), then to the reference if editable, and otherwise
            ' submits.
            Case Chr(48) To Chr(57), Chr(8), Chr(13)
                ' Permitir que el KeyPress se propague.
            Case Else
                ' Evitar que el KeyPress se propague.
                e.KeyChar = ChrW(0)
        End Select

        If e.KeyChar = Chr(13) Then
            If date1.Enabled Then
                date1.Focus()
            Else
                If txtref.ReadOnly = False Then
                    txtref.Focus()
                Else

                    Istok()
                    If btnagree.Enabled Then btnagree.PerformClick()
                End If

            End If
        End If
    End Sub
    Private Sub date1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles date1.KeyPress
        ' Enter re-evaluates the fields, then moves to an editable reference or submits.
        If e.KeyChar = Chr(13) Then
            Istok()
            If txtref.ReadOnly = False Then
                txtref.Focus()
            Else
                If btnagree.Enabled Then btnagree.PerformClick()
            End If
        End If
    End Sub
    Private Sub TlMerch_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlMerch.Click
        ' Toggles merchant mode. TlMerch is enabled only by SerieAccionesLocales, when the caller
        ' allowed merchant collection.
        If Val(LblMerchant.Tag) = 1 Then
            MsgBox("¡Desactivado el enlace de cobro en la plataforma Merchant!", MsgBoxStyle.Information, "Enlace Merchant desactivado")
            ChangeMerchan(False)
        Else
            ChangeMerchan(True)
            MsgBox("¡Activado el enlace de cobro en la plataforma Merchant!", MsgBoxStyle.Information, "Enlace Merchant Activado")
        End If

    End Sub


End Class
