''' <summary>
''' Edits the exchange rates of up to five secondary currencies. Each slot holds a name, a type and
''' a buy and sell rate, and all five are stored in the single otrmoney row with vdecov=10. Load
''' fills the slots from that row and lists the current month's rate history from a pipe-delimited
''' file. The user then applies the changes now, through DefinirTasaCambioAllMonedas or a direct
''' UPDATE depending on iquehago, or deferred, by writing the pending file tempfile.
''' SeriedeAcciLocales must set iquehago before the user acts, and each apply menu sets nsimba just
''' before calling AplicarCambios. Every stored immediate change appends a line to the month's
''' history file and removes any pending deferred change.
''' </summary>
Public Class MoneyAllsType
    ''' <summary>
    ''' Mode chosen by SeriedeAcciLocales. 0 routes immediate changes through
    ''' DefinirTasaCambioAllMonedas, any other value through the direct UPDATE of otrmoney, and 1
    ''' also blocks deferred application. It stays 0 if SeriedeAcciLocales is never called.
    ''' </summary>
    Dim iquehago As Short = 0
    ''' <summary>
    ''' Pending deferred change written by MakeProcesoTasas. Load reports it when the file exists,
    ''' and a stored immediate change deletes it. The path is built once, when the form instance is
    ''' created, so RutaMain and EmpFolder must already be set by then.
    ''' </summary>
    Dim tempfile As String = RutaMain.ToString + EmpFolder + "Data\nchtas01.dat"
    ''' <summary>
    ''' The "all" menu handlers set this to 1 and the "local" ones to 0 just before AplicarCambios
    ''' runs. With 1, an immediate change also rewrites product and service rates, and a deferred
    ''' change stores the value as the flag line. AplicarCambios puts it back to 0.
    ''' </summary>
    Dim nsimba As Short = 0
    Private Sub MoneyAllsType_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Label7.Text = Mone.ToString
        Me.Label9.Text = Monex1.ToString
        Me.Location = New Point(2, 2)
        ' ListarAqui must run before the TlBcv check below, because that check reads cmb1, which
        ' ListarAqui fills from the stored row.
        ListarAqui()
        Label13.Text = ""
        ' The pending-change notice depends only on the file being present, never on its content.
        If My.Computer.FileSystem.FileExists(tempfile) = True Then
            Label13.Text = "Existe un Cambio programado de tasas pendiente por ejecutarse"
        End If
        ' The two "all" menus, which set nsimba to 1, are offered only when SiTasaCambioxprod is
        ' True.
        mnuaplicanowall.Visible = False
        mnuaplicalaterall.Visible = False
        If SiTasaCambioxprod = True Then
            mnuaplicanowall.Visible = True
            mnuaplicalaterall.Visible = True
        End If
        ' The TlBcv button is enabled only when the first slot has a name and CodigoCountryMain
        ' equals 862; otherwise it keeps its designer state.
        If cmb1.Text <> "" Then
            If CodigoCountryMain = 862 Then
                TlBcv.Enabled = True
            End If
        End If
        ' Ten columns: the date, then for slots A, B and C a name column followed by buy and sell
        ' columns, both headed with Mone. The columns must exist before ListarCambioTasasLocal
        ' adds rows.
        DbCambio.Columns.Clear()
        DbCambio.Rows.Clear()
        DbCambio.Columns.Add(0, "Fecha")
        DbCambio.Columns.Add(1, "A")
        DbCambio.Columns.Add(2, Mone.ToString)
        DbCambio.Columns.Add(3, Mone.ToString)
        DbCambio.Columns.Add(4, "B")
        DbCambio.Columns.Add(5, Mone.ToString)
        DbCambio.Columns.Add(6, Mone.ToString)
        DbCambio.Columns.Add(7, "C")
        DbCambio.Columns.Add(8, Mone.ToString)
        DbCambio.Columns.Add(9, Mone.ToString)
        DbCambio.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbCambio.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbCambio.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbCambio.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbCambio.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbCambio.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbCambio.Columns(0).Width = 70
        DbCambio.Columns(1).Width = 55
        DbCambio.Columns(4).Width = 55
        DbCambio.Columns(7).Width = 55
        DbCambio.Columns(2).Width = 60
        DbCambio.Columns(3).Width = 55
        DbCambio.Columns(5).Width = 55
        DbCambio.Columns(6).Width = 60
        DbCambio.Columns(8).Width = 55
        DbCambio.Columns(9).Width = 60
        Dim newdate As Date
        ' The history file is picked from the date shown on Main.LblFecaja as two-digit month,
        ' hyphen and year, so a date in March gives "03-" followed by its four-digit year. CDate
        ' throws if the label does not hold a date.
        newdate = CDate(Main.LblFecaja.Text)
        Dim newfile = Format(newdate.Month, "00") + "-" + CStr(newdate.Year)
        ListarCambioTasasLocal(newfile)
    End Sub
    ''' <summary>
    ''' Fills DbCambio from one month's history file, named ftch_6 plus nfile, in the layout written
    ''' by CrearReporteTasas. Returns False when the file is missing, when reading fails or when no
    ''' line had enough fields, and True only when at least one row was added. It uses file number
    ''' 1, which MakeProcesoTasas also uses, so the two must not overlap.
    ''' </summary>
    Friend Function ListarCambioTasasLocal(ByVal nfile As String) As Boolean
        Dim newfile As String = RutaMain.ToString + EmpFolder + "Servicios\ftch_6" + nfile + ".dat"
        If My.Computer.FileSystem.FileExists(newfile) = False Then Return False
        Dim data As New System.Text.StringBuilder
        ' Clears a label on the Lreports form before reading.
        Lreports.lblmor.Text = ""
        Try
            ' Rows are cleared only once the file is known to exist, so a missing file leaves the
            ' previous rows on screen.
            DbCambio.Rows.Clear()
            FileOpen(1, newfile, OpenMode.Input)
            While Not EOF(1)
                data.Length = 0
                data.Append(LineInput(1))
                ' Mid from position 2 drops the leading marker character that CrearReporteTasas
                ' writes before each line. The rest splits on "|" into 18 fields: date, time, then
                ' name, buy and sell for slots A to E, then the user.
                Dim items() As String = Split(Mid(data.ToString, 2), "|")
                ' UBound above 16 means at least 18 fields, so a shorter line is skipped without a
                ' message. Field 1, the time, is not shown, and each rate is formatted with DecTot
                ' decimals through My_Formati.
                If UBound(items) > 16 Then
                    DbCambio.Rows.Add(items(0), items(2), My_Formati(items(3), DecTot, 1), My_Formati(items(4), DecTot, 1), items(5), My_Formati(items(6), DecTot, 1), My_Formati(items(7), DecTot, 1), items(8), My_Formati(items(9), DecTot, 1), My_Formati(items(10), DecTot, 1), items(11), My_Formati(items(12), DecTot, 1), My_Formati(items(13), DecTot, 1))
                End If
            End While
            FileClose(1)
            If DbCambio.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Loads the five currency lists and then the stored slots from otrmoney. If ConectaLe fails,
    ''' the method returns before limpiarCtrls, so the slots keep their designer values. Only the
    ''' first returned row is used; when there is none, limpiarCtrls leaves every slot blank with
    ''' zero rates.
    ''' </summary>
    Private Sub ListarAqui()
        ListarMonedas(cmb1, 1)
        ListarMonedas(cmb2, 1)
        ListarMonedas(cmb3, 1)
        ListarMonedas(cmb4, 1)
        ListarMonedas(cmb5, 1)

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from otrmoney where vdecov=10;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Clearing before filling means no value from an earlier load survives a query that
            ' returns no row.
            limpiarCtrls()
            If MyData.Rows.Count > 0 Then
                cmb1.Text = MyData.Rows(0)("vnomb1").ToString

                ' The type code goes through Val, so a non-numeric value reads as 0 and shows as
                ' Moneda.
                cmbtipo1.Text = DevMoneTipoAquiSTR(Val(MyData.Rows(0)("otipo1").ToString))
                txttasa1.Text = Reemplazardecimales(MyData.Rows(0)("vcambioa1").ToString)
                txttasab1.Text = Reemplazardecimales(MyData.Rows(0)("vcambiob1").ToString)

                cmb2.Text = MyData.Rows(0)("vnomb2").ToString

                cmbtipo2.Text = DevMoneTipoAquiSTR(Val(MyData.Rows(0)("otipo2").ToString))
                txttasa2.Text = Reemplazardecimales(MyData.Rows(0)("vcambioa2").ToString)
                txttasab2.Text = Reemplazardecimales(MyData.Rows(0)("vcambiob2").ToString)

                cmb3.Text = MyData.Rows(0)("vnomb3").ToString

                cmbtipo3.Text = DevMoneTipoAquiSTR(Val(MyData.Rows(0)("otipo3").ToString))
                txttasa3.Text = Reemplazardecimales(MyData.Rows(0)("vcambioa3").ToString)
                txttasab3.Text = Reemplazardecimales(MyData.Rows(0)("vcambiob3").ToString)

                cmb4.Text = MyData.Rows(0)("vnomb4").ToString

                cmbtipo4.Text = DevMoneTipoAquiSTR(Val(MyData.Rows(0)("otipo4").ToString))
                txttasa4.Text = Reemplazardecimales(MyData.Rows(0)("vcambioa4").ToString)
                txttasab4.Text = Reemplazardecimales(MyData.Rows(0)("vcambiob4").ToString)

                cmb5.Text = MyData.Rows(0)("vnomb5").ToString

                cmbtipo5.Text = DevMoneTipoAquiSTR(Val(MyData.Rows(0)("otipo5").ToString))
                txttasa5.Text = Reemplazardecimales(MyData.Rows(0)("vcambioa5").ToString)
                txttasab5.Text = Reemplazardecimales(MyData.Rows(0)("vcambiob5").ToString)
            End If
            ' The connection is closed on both the normal and the error path, so a failed fill
            ' never leaves CoN open.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Maps the stored type code to its label: 0 gives "Moneda" and every other value gives
    ''' "Criptomoneda", so a code of 5 displays as "Criptomoneda".
    ''' </summary>
    Public Function DevMoneTipoAquiSTR(ByVal ns As Short) As String
        If ns = 0 Then
            Return "Moneda"
        Else
            Return "Criptomoneda"
        End If
    End Function
    ''' <summary>
    ''' Inverse of DevMoneTipoAquiSTR with an exact match: only "Moneda" gives 0, and anything else
    ''' gives 1, including empty or differently cased text. A stored code of 5 therefore comes back
    ''' as 1 after a save.
    ''' </summary>
    Public Function DevMoneTipoAquiINT(ByVal ns As String) As Short
        If ns = "Moneda" Then
            Return 0
        Else
            Return 1
        End If
    End Function
    ''' <summary>
    ''' Resets all five slots to an empty name, type Moneda and rates of 0. Assigning the number 0
    ''' to Text stores "0", which later passes IsNumeric.
    ''' </summary>
    Public Sub limpiarCtrls()
        cmb1.Text = ""
        cmbtipo1.Text = DevMoneTipoAquiSTR(0)
        txttasa1.Text = 0
        txttasab1.Text = 0

        cmb2.Text = ""
        cmbtipo2.Text = DevMoneTipoAquiSTR(0)
        txttasa2.Text = 0
        txttasab2.Text = 0

        cmb3.Text = ""
        cmbtipo3.Text = DevMoneTipoAquiSTR(0)
        txttasa3.Text = 0
        txttasab3.Text = 0

        cmb4.Text = ""
        cmbtipo4.Text = DevMoneTipoAquiSTR(0)
        txttasa4.Text = 0
        txttasab4.Text = 0

        cmb5.Text = ""
        cmbtipo5.Text = DevMoneTipoAquiSTR(0)
        txttasa5.Text = 0
        txttasab5.Text = 0
    End Sub
    ''' <summary>
    ''' Records the mode in iquehago and sets the menus to match. Both deferred menus are re-enabled
    ''' first; for mode 1 the edit button is then enabled and the deferred menus disabled. Call it
    ''' before the user applies changes, since AplicarCambios reads iquehago.
    ''' </summary>
    Friend Function SeriedeAcciLocales(ByVal ikey As Short) As Boolean
        mnuaplicalaterlocal.Enabled = True
        mnuaplicalaterall.Enabled = True
        iquehago = ikey
        If iquehago = 1 Then
            tledit.Enabled = True
            mnuaplicalaterlocal.Enabled = False
            mnuaplicalaterall.Enabled = False
        End If

    End Function
    ''' <summary>
    ''' Closes and disposes the form; ToolStripButton12 reaches this handler through PerformClick.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Unlocks the name and type combos of slots A, B and C only, and disables itself so it acts
    ''' once. Slots D and E keep whatever enabled state they already had.
    ''' </summary>
    Private Sub Tledit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tledit.Click
        cmb1.Enabled = True
        cmbtipo1.Enabled = True
        cmb2.Enabled = True
        cmbtipo2.Enabled = True
        cmb3.Enabled = True
        cmbtipo3.Enabled = True
        tledit.Enabled = False
        cmb1.Focus()
    End Sub
    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Passes either decimal key through Cambiadecimales first. Only digits, Backspace, Enter,
    ''' comma and period then get through; any other key becomes ChrW(0) and is not inserted. The
    ''' rewritten decimal must still be a comma or a period to pass this filter. Enter moves on to
    ''' the sell rate of slot A.
    ''' </summary>
    Private Sub Txttasa1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasa1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = CChar(Chr(Cambiadecimales(e.KeyChar)))
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(13) Then
            txttasab1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Selects the whole text on focus, so typing replaces the old rate instead of appending to it.
    ''' </summary>
    Private Sub Txttasa1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasa1.GotFocus
        If txttasa1.Text <> "" Then
            txttasa1.SelectionStart = 0
            txttasa1.SelectionLength = Len(txttasa1.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same key filter as the slot A buy box; Enter moves to the slot B sell rate.
    ''' </summary>
    Private Sub Txttasa2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasa2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = CChar(Chr(Cambiadecimales(e.KeyChar)))
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(13) Then
            txttasab2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same select-all on focus for the slot B buy rate.
    ''' </summary>
    Private Sub Txttasa2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasa2.GotFocus
        If txttasa2.Text <> "" Then
            txttasa2.SelectionStart = 0
            txttasa2.SelectionLength = Len(txttasa2.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same key filter; Enter moves to the slot C sell rate.
    ''' </summary>
    Private Sub Txttasa3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasa3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = CChar(Chr(Cambiadecimales(e.KeyChar)))
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(13) Then
            txttasab3.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same select-all on focus for the slot C buy rate.
    ''' </summary>
    Private Sub Txttasa3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasa3.GotFocus
        If txttasa3.Text <> "" Then
            txttasa3.SelectionStart = 0
            txttasa3.SelectionLength = Len(txttasa3.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same key filter; Enter moves to the slot D sell rate.
    ''' </summary>
    Private Sub Txttasa4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasa4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = CChar(Chr(Cambiadecimales(e.KeyChar)))
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(13) Then
            txttasab4.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same select-all on focus for the slot D buy rate.
    ''' </summary>
    Private Sub Txttasa4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasa4.GotFocus
        If txttasa4.Text <> "" Then
            txttasa4.SelectionStart = 0
            txttasa4.SelectionLength = Len(txttasa4.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same key filter; Enter moves to the slot E sell rate.
    ''' </summary>
    Private Sub Txttasa5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasa5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = CChar(Chr(Cambiadecimales(e.KeyChar)))
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(13) Then
            txttasab5.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same select-all on focus for the slot E buy rate.
    ''' </summary>
    Private Sub Txttasa5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasa5.GotFocus
        If txttasa5.Text <> "" Then
            txttasa5.SelectionStart = 0
            txttasa5.SelectionLength = Len(txttasa5.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same key filter. Enter moves to the slot B buy rate only when that box is enabled; otherwise
    ''' focus stays here.
    ''' </summary>
    Private Sub Txttasab1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasab1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = CChar(Chr(Cambiadecimales(e.KeyChar)))
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(13) Then
            If txttasa2.Enabled = True Then
                txttasa2.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same select-all on focus for the slot A sell rate.
    ''' </summary>
    Private Sub Txttasab1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasab1.GotFocus
        If txttasab1.Text <> "" Then
            txttasab1.SelectionStart = 0
            txttasab1.SelectionLength = Len(txttasab1.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same key filter; Enter goes to the slot C buy rate only if it is enabled.
    ''' </summary>
    Private Sub Txttasab2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasab2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = CChar(Chr(Cambiadecimales(e.KeyChar)))
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(13) Then
            If txttasa3.Enabled = True Then
                txttasa3.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same select-all on focus for the slot B sell rate.
    ''' </summary>
    Private Sub Txttasab2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasab2.GotFocus
        If txttasab2.Text <> "" Then
            txttasab2.SelectionStart = 0
            txttasab2.SelectionLength = Len(txttasab2.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same key filter; Enter goes to the slot D buy rate only if it is enabled.
    ''' </summary>
    Private Sub Txttasab3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasab3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = CChar(Chr(Cambiadecimales(e.KeyChar)))
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(13) Then
            If txttasa4.Enabled = True Then
                txttasa4.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same select-all on focus for the slot C sell rate.
    ''' </summary>
    Private Sub Txttasab3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasab3.GotFocus
        If txttasab3.Text <> "" Then
            txttasab3.SelectionStart = 0
            txttasab3.SelectionLength = Len(txttasab3.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same key filter; Enter goes to the slot E buy rate only if it is enabled.
    ''' </summary>
    Private Sub Txttasab4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasab4.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = CChar(Chr(Cambiadecimales(e.KeyChar)))
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(13) Then
            If txttasa5.Enabled = True Then
                txttasa5.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same select-all on focus for the slot D sell rate.
    ''' </summary>
    Private Sub Txttasab4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasab4.GotFocus
        If txttasab4.Text <> "" Then
            txttasab4.SelectionStart = 0
            txttasab4.SelectionLength = Len(txttasab4.Text)
        End If
    End Sub
    ''' <summary>
    ''' Same key filter; Enter on the last sell rate moves focus to ToolStrip2 rather than to
    ''' another box.
    ''' </summary>
    Private Sub Txttasab5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttasab5.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = CChar(Chr(Cambiadecimales(e.KeyChar)))
        Select Case e.KeyChar
            Case "0"c To "9"c, ControlChars.Back, ControlChars.Cr, ","c, "."c
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = Chr(13) Then
            ToolStrip2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Same select-all on focus for the slot E sell rate.
    ''' </summary>
    Private Sub Txttasab5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttasab5.GotFocus
        If txttasab5.Text <> "" Then
            txttasab5.SelectionStart = 0
            txttasab5.SelectionLength = Len(txttasab5.Text)
        End If
    End Sub
    ''' <summary>
    ''' Appends one history line to the file for the month of nfechas. It builds the same ftch_6
    ''' name and month-year suffix that ListarCambioTasasLocal reads, so the change appears in that
    ''' month's list. The line holds the marker character, then date, time, name, buy and sell for
    ''' each of the five slots, and UsuarioEnMemoriaTemporal, all joined by "|". Rates go through
    ''' CStr, so their decimal separator follows the current culture.
    ''' </summary>
    Private Sub CrearReporteTasas(ByVal nfechas As String, ByVal ntime As String, ByVal ntasaNameA As String, ByVal ntasaA1 As Double, ByVal NtasaA2 As Double, ByVal ntasaNameB As String, ByVal ntasab1 As Double, ByVal Ntasab2 As Double, ByVal ntasaNameC As String, ByVal ntasaC1 As Double, ByVal NtasaC2 As Double, ByVal ntasaNameD As String, ByVal ntasaD1 As Double, ByVal NtasaD2 As Double, ByVal ntasaNameE As String, ByVal ntasaE1 As Double, ByVal NtasaE2 As Double)
        Dim newdate As Date
        newdate = CDate(nfechas)
        Dim newfile = RutaMain.ToString + EmpFolder + "Servicios\ftch_6" + Format(newdate.Month, "00") + "-" + CStr(newdate.Year) + ".dat"
        GuardarCualquierDato_Append(newfile, "Ü" + nfechas + "|" + ntime + "|" + ntasaNameA + "|" + CStr(ntasaA1) + "|" + CStr(NtasaA2) + "|" + ntasaNameB + "|" + CStr(ntasab1) + "|" + CStr(Ntasab2) + "|" + ntasaNameC + "|" + CStr(ntasaC1) + "|" + CStr(NtasaC2) + "|" + ntasaNameD + "|" + CStr(ntasaD1) + "|" + CStr(NtasaD2) + "|" + ntasaNameE + "|" + CStr(ntasaE1) + "|" + CStr(NtasaE2) + "|" + UsuarioEnMemoriaTemporal)
    End Sub
    ''' <summary>
    ''' Prepares text for a single-quoted SQL literal. Nothing becomes empty, and each backslash and
    ''' each single quote is doubled, so it's becomes it''s.
    ''' </summary>
    Private Function EscaparSql(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Return s.Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Validates the five slots and applies them: Eloco 1 defers the change, and any other value
    ''' applies it now. A validation failure shows a message and returns before anything is written,
    ''' leaving the form open for correction. Once an apply is attempted, whether or not it
    ''' succeeds, the method refreshes Main, resets nsimba and closes the form.
    ''' </summary>
    Private Sub AplicarCambios(ByVal Eloco As Short)
        ' Slots without a name are forced to zero rates. The later CDbl calls, the stored row and
        ' the pending file then do not depend on whatever was left in those rate boxes.
        If cmb1.Text = "" Then
            txttasa1.Text = 0
            txttasab1.Text = 0
        End If
        If cmb2.Text = "" Then
            txttasa2.Text = 0
            txttasab2.Text = 0
        End If
        If cmb3.Text = "" Then
            txttasa3.Text = 0
            txttasab3.Text = 0
        End If
        If cmb4.Text = "" Then
            txttasa4.Text = 0
            txttasab4.Text = 0
        End If
        If cmb5.Text = "" Then
            txttasa5.Text = 0
            txttasab5.Text = 0
        End If
        ' Counts named slots whose name matches any other slot. Two slots both named X each count
        ' once, giving 2. An empty slot never equals a named one, so blank slots are never counted
        ' as duplicates.
        Dim iduplis As Short = 0
        If cmb1.Text <> "" Then
            If IsNumeric(txttasa1.Text) = False Then
                MsgBox("¡La Tasa de Cambio A (de Compra) No pueden estar Vacía!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If IsNumeric(txttasab1.Text) = False Then
                MsgBox("¡La Tasas de Cambio A (de Venta) No pueden estar Vacía!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If

            ' Comparing Text with the number 0 converts the text to a number, so any text that
            ' parses to zero is rejected, not only "0". Slots B to E repeat these four checks with
            ' their own letters.
            If txttasa1.Text = 0 Then
                MsgBox("¡La Tasa de Cambio A (de Compra) No pueden estar en Cero!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If txttasab1.Text = 0 Then
                MsgBox("¡La Tasa de Cambio A (de Venta) No pueden estar en Cero!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If cmb1.Text = cmb2.Text Or cmb1.Text = cmb3.Text Or cmb1.Text = cmb4.Text Or cmb1.Text = cmb5.Text Then
                iduplis += 1
            End If
        End If
        If cmb2.Text <> "" Then
            If IsNumeric(txttasa2.Text) = False Then
                MsgBox("¡La Tasa de Cambio B (de Compra) No pueden estar Vacía!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If IsNumeric(txttasab2.Text) = False Then
                MsgBox("¡La Tasas de Cambio B (de Venta) No pueden estar Vacía!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If

            If txttasa2.Text = 0 Then
                MsgBox("¡La Tasa de Cambio B (de Compra) No pueden estar en Cero!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If txttasab2.Text = 0 Then
                MsgBox("¡La Tasa de Cambio B (de Venta) No pueden estar en Cero!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If cmb2.Text = cmb1.Text Or cmb2.Text = cmb3.Text Or cmb2.Text = cmb4.Text Or cmb2.Text = cmb5.Text Then
                iduplis += 1
            End If
        End If
        If cmb3.Text <> "" Then
            If IsNumeric(txttasa3.Text) = False Then
                MsgBox("¡La Tasa de Cambio C (de Compra) No pueden estar Vacía!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If IsNumeric(txttasab3.Text) = False Then
                MsgBox("¡La Tasas de Cambio C (de Venta) No pueden estar Vacía!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If

            If txttasa3.Text = 0 Then
                MsgBox("¡La Tasa de Cambio C (de Compra) No pueden estar en Cero!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If txttasab3.Text = 0 Then
                MsgBox("¡La Tasa de Cambio C (de Venta) No pueden estar en Cero!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If cmb3.Text = cmb1.Text Or cmb3.Text = cmb2.Text Or cmb3.Text = cmb4.Text Or cmb3.Text = cmb5.Text Then
                iduplis += 1
            End If
        End If
        If cmb4.Text <> "" Then
            If IsNumeric(txttasa4.Text) = False Then
                MsgBox("¡La Tasa de Cambio D (de Compra) No pueden estar Vacía!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If IsNumeric(txttasab4.Text) = False Then
                MsgBox("¡La Tasas de Cambio D (de Venta) No pueden estar Vacía!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If

            If txttasa4.Text = 0 Then
                MsgBox("¡La Tasa de Cambio D (de Compra) No pueden estar en Cero!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If txttasab4.Text = 0 Then
                MsgBox("¡La Tasa de Cambio D (de Venta) No pueden estar en Cero!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If cmb4.Text = cmb1.Text Or cmb4.Text = cmb2.Text Or cmb4.Text = cmb3.Text Or cmb4.Text = cmb5.Text Then
                iduplis += 1
            End If
        End If
        If cmb5.Text <> "" Then
            If IsNumeric(txttasa5.Text) = False Then
                MsgBox("¡La Tasa de Cambio E (de Compra) No pueden estar Vacía!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If IsNumeric(txttasab5.Text) = False Then
                MsgBox("¡La Tasas de Cambio E (de Venta) No pueden estar Vacía!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If

            If txttasa5.Text = 0 Then
                MsgBox("¡La Tasa de Cambio E (de Compra) No pueden estar en Cero!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If txttasab5.Text = 0 Then
                MsgBox("¡La Tasa de Cambio E (de Venta) No pueden estar en Cero!", MsgBoxStyle.Exclamation, "Error en Tasas")
                Exit Sub
            End If
            If cmb5.Text = cmb1.Text Or cmb5.Text = cmb2.Text Or cmb5.Text = cmb3.Text Or cmb5.Text = cmb4.Text Then
                iduplis += 1
            End If
        End If
        ' Duplicate names are reported only after every named slot has passed its rate checks.
        If iduplis > 0 Then
            MsgBox("¡Hay " + CStr(iduplis) + " Monedas con el Mismo Nombre!", MsgBoxStyle.Exclamation, "Error de Duplicidad")
            Exit Sub
        End If
        ' Deferred path: the user is warned and asked to confirm, and No returns with the form
        ' still open. If MakeProcesoTasas writes the pending file, AplicarTareaAlFinalizar is
        ' called and success is shown. If writing fails, nothing is shown and the form still
        ' closes.
        If Eloco = 1 Then
            MsgBox("Si aplica esta opción, las tasas de cambio se actualizaran al finalizar el día", MsgBoxStyle.Information, "Aplicación Retrasada de tasas de cambio")
            Dim respu As Short
            respu = MsgBox("¿Desea Aplicar estos cambios de manera retrasada?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualizar tasas de cambio al finalizar el día")
            If respu = vbNo Then
                Exit Sub
            End If
            If MakeProcesoTasas(nsimba) = True Then
                AplicarTareaAlFinalizar()
                MsgBox("¡Aplicada la solicitud de actualización retrasada de Tasas de Cambio!", MsgBoxStyle.Information, "Proceso Satisfactorio")
            End If
        Else
            ' nwvare records whether the immediate change was stored. It gates the reload, the
            ' history line and the removal of the pending file.
            Dim nwvare As Boolean = False
            If iquehago = 0 Then
                ' Mode 0 hands the ten rate texts and nsimba to DefinirTasaCambioAllMonedas and
                ' reports the outcome either way.
                If DefinirTasaCambioAllMonedas(txttasa1.Text, txttasab1.Text, txttasa2.Text, txttasab2.Text, txttasa3.Text, txttasab3.Text, txttasa4.Text, txttasab4.Text, txttasa5.Text, txttasab5.Text, nsimba) = True Then
                    MsgBox("¡Tasas de cambio monedas Redefinidas Satisfactoriamente!", MsgBoxStyle.Information, "Cambio Satisfactorio")
                    nwvare = True
                Else
                    MsgBox("¡Error al realizar el cambio de tasas de moneda!", MsgBoxStyle.Exclamation, "Verifique detalles")
                End If
            Else
                ' Other modes rewrite all five slots of the vdecov=10 row in one statement. Rates
                ' go through PrepararMontosDBLparaDB, names through EscaparSql, and type labels
                ' back to codes through DevMoneTipoAquiINT.
                Dim miSt = "Update otrmoney Set vcambioa1=" + PrepararMontosDBLparaDB(CDbl(txttasa1.Text)) + ",vcambiob1=" + PrepararMontosDBLparaDB(CDbl(txttasab1.Text)) + ",vnomb1='" + EscaparSql(cmb1.Text) + "',otipo1=" + CStr(DevMoneTipoAquiINT(cmbtipo1.Text)) + ",vcambioa2=" + PrepararMontosDBLparaDB(CDbl(txttasa2.Text)) + ",vcambiob2=" + PrepararMontosDBLparaDB(CDbl(txttasab2.Text)) + ",vnomb2='" + EscaparSql(cmb2.Text) + "',otipo2=" + CStr(DevMoneTipoAquiINT(cmbtipo2.Text)) + ",vcambioa3=" + PrepararMontosDBLparaDB(CDbl(txttasa3.Text)) + ",vcambiob3=" + PrepararMontosDBLparaDB(CDbl(txttasab3.Text)) + ",vnomb3='" + EscaparSql(cmb3.Text) + "',otipo3=" + CStr(DevMoneTipoAquiINT(cmbtipo3.Text)) + ",vcambioa4=" + PrepararMontosDBLparaDB(CDbl(txttasa4.Text)) + ",vcambiob4=" + PrepararMontosDBLparaDB(CDbl(txttasab4.Text)) + ",vnomb4='" + EscaparSql(cmb4.Text) + "',otipo4=" + CStr(DevMoneTipoAquiINT(cmbtipo4.Text)) + ",vcambioa5=" + PrepararMontosDBLparaDB(CDbl(txttasa5.Text)) + ",vcambiob5=" + PrepararMontosDBLparaDB(CDbl(txttasab5.Text)) + ",vnomb5='" + EscaparSql(cmb5.Text) + "',otipo5=" + CStr(DevMoneTipoAquiINT(cmbtipo5.Text)) + " WHERE vdecov=10;"
                If CrearVarios(miSt, 0) = True Then
                    nwvare = True
                End If
                ' Product and service rates change only with nsimba 1 and a stored row. Only the
                ' sell rates of slots A and B are used, matched through DevMonedaID of each slot's
                ' name, and these updates do not affect nwvare.
                If nsimba = 1 And nwvare = True Then
                    CrearVarios("Update productos SET ptasac=" + PrepararMontosDBLparaDB(CDbl(txttasab1.Text)) + " where pmoneydif=" + CStr(DevMonedaID(cmb1.Text)) + ";", 0)
                    CrearVarios("Update productos SET ptasac=" + PrepararMontosDBLparaDB(CDbl(txttasab2.Text)) + " where pmoneydif=" + CStr(DevMonedaID(cmb2.Text)) + ";", 0)
                    CrearVarios("Update servicios SET stasac=" + PrepararMontosDBLparaDB(CDbl(txttasab1.Text)) + " where smoneydif=" + CStr(DevMonedaID(cmb1.Text)) + ";", 0)
                    CrearVarios("Update servicios SET stasac=" + PrepararMontosDBLparaDB(CDbl(txttasab2.Text)) + " where smoneydif=" + CStr(DevMonedaID(cmb2.Text)) + ";", 0)
                    ' With SucurYes equal to 1, the same otrmoney UPDATE and the four rate updates
                    ' are also passed to EntornoSucursalPrepara under "Tasas".
                    If SucurYes = 1 Then
                        EntornoSucursalPrepara(2, "Tasas", miSt, 0, False)
                        EntornoSucursalPrepara(2, "Tasas", "Update productos SET ptasac=" + PrepararMontosDBLparaDB(CDbl(txttasab1.Text)) + " where pmoneydif=" + CStr(DevMonedaID(cmb1.Text)) + ";", 0, False)
                        EntornoSucursalPrepara(2, "Tasas", "Update productos SET ptasac=" + PrepararMontosDBLparaDB(CDbl(txttasab2.Text)) + " where pmoneydif=" + CStr(DevMonedaID(cmb2.Text)) + ";", 0, False)
                        EntornoSucursalPrepara(2, "Tasas", "Update servicios SET stasac=" + PrepararMontosDBLparaDB(CDbl(txttasab1.Text)) + " where smoneydif=" + CStr(DevMonedaID(cmb1.Text)) + ";", 0, False)
                        EntornoSucursalPrepara(2, "Tasas", "Update servicios SET stasac=" + PrepararMontosDBLparaDB(CDbl(txttasab2.Text)) + " where smoneydif=" + CStr(DevMonedaID(cmb2.Text)) + ";", 0, False)
                    End If
                End If
            End If
            ' A stored change reloads the rates and appends a history line stamped with Main's
            ' date and time. It then deletes any pending deferred change, so Load no longer
            ' reports one.
            If nwvare = True Then
                ReCargarTasasdeCambio()
                CrearReporteTasas(Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), cmb1.Text, txttasa1.Text, txttasab1.Text, cmb2.Text, txttasa2.Text, txttasab2.Text, cmb3.Text, txttasa3.Text, txttasab3.Text, cmb4.Text, txttasa4.Text, txttasab4.Text, cmb5.Text, txttasa5.Text, txttasab5.Text)
                If My.Computer.FileSystem.FileExists(tempfile) = True Then My.Computer.FileSystem.DeleteFile(tempfile)
            End If
        End If
        ' Reached after both apply paths, including failures. nsimba goes back to 0 so the next
        ' use starts as a local change unless a menu sets it again.
        Main.UpdateHeres()
        nsimba = 0
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Writes the pending change to tempfile, replacing any earlier one. It writes ten lines, buy
    ''' then sell for slots A to E, each prefixed with the marker character, then the sicambioprod
    ''' flag as an eleventh line; names and types are not written. CDbl throws on a non-numeric
    ''' rate, and the Catch closes file number 1 and returns False.
    ''' </summary>
    Private Function MakeProcesoTasas(ByVal sicambioprod As Short) As Boolean
        Try
            FileOpen(1, tempfile, OpenMode.Output)
            PrintLine(1, "Ü" + CStr(CDbl(txttasa1.Text)))
            PrintLine(1, "Ü" + CStr(CDbl(txttasab1.Text)))
            PrintLine(1, "Ü" + CStr(CDbl(txttasa2.Text)))
            PrintLine(1, "Ü" + CStr(CDbl(txttasab2.Text)))
            PrintLine(1, "Ü" + CStr(CDbl(txttasa3.Text)))
            PrintLine(1, "Ü" + CStr(CDbl(txttasab3.Text)))
            PrintLine(1, "Ü" + CStr(CDbl(txttasa4.Text)))
            PrintLine(1, "Ü" + CStr(CDbl(txttasab4.Text)))
            PrintLine(1, "Ü" + CStr(CDbl(txttasa5.Text)))
            PrintLine(1, "Ü" + CStr(CDbl(txttasab5.Text)))
            PrintLine(1, "Ü" + CStr(sicambioprod)) 'coloca el bandera
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Immediate change that leaves product and service rates alone.
    ''' </summary>
    Private Sub mnuaplicanowlocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaplicanowlocal.Click
        nsimba = 0 '--- no afecta a todos los productos
        AplicarCambios(0)
    End Sub
    ''' <summary>
    ''' Immediate change that also updates products and services; this menu is visible only when
    ''' SiTasaCambioxprod was True at load.
    ''' </summary>
    Private Sub mnuaplicanowall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaplicanowall.Click
        nsimba = 1 '--- si afecta a todos los productos
        AplicarCambios(0)
    End Sub
    ''' <summary>
    ''' Mode 1 is refused here as well as by SeriedeAcciLocales disabling the menu, because a
    ''' deferred change requires the rates to exist already.
    ''' </summary>
    Private Sub mnuaplicalaterlocal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaplicalaterlocal.Click
        If iquehago = 1 Then
            MsgBox("Proceso incorrecto, deben estar creadas las tasas para poder definir retrasadamente", MsgBoxStyle.Exclamation, "Cambio de tasas retrasado no procede")
            Exit Sub
        End If
        '--- no afecta a todos los productos
        nsimba = 0
        AplicarCambios(1)
    End Sub
    ''' <summary>
    ''' Deferred variant with nsimba 1, which MakeProcesoTasas stores as the pending file's flag
    ''' line.
    ''' </summary>
    Private Sub mnuaplicalaterall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuaplicalaterall.Click
        If iquehago = 1 Then
            MsgBox("Proceso incorrecto, deben estar creadas las tasas para poder definir retrasadamente", MsgBoxStyle.Exclamation, "Cambio de tasas retrasado no procede")
            Exit Sub
        End If
        nsimba = 1
        AplicarCambios(1)
    End Sub
    ''' <summary>
    ''' Fetches a rate as text from ParamOnlyDordaBex.TasaDolarBCV. It copies the rate into both buy
    ''' and sell of each slot A to C whose name equals Monex1; slots D and E are never filled.
    ''' Periods become commas before IsNumeric, so "36.5" becomes "36,5", which parses as 36.5 under
    ''' a comma-decimal culture.
    ''' </summary>
    Private Sub TlBcv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TlBcv.Click
        Dim objParametro As New ParamOnlyDordaBex
        Dim newcambio As String = objParametro.TasaDolarBCV()
        newcambio = newcambio.Trim.Replace(".", ",")
        Dim cambio As Double = 0
        If Not IsNumeric(newcambio) Then
            MsgBox("No se Pudo Obtener la Tasa de Cambio para la Moneda " + Monex1.ToString, MsgBoxStyle.Exclamation, "No se pudo obtener la Tasa de Cambio")
        Else
            cambio = newcambio
        End If
        ' A failed fetch leaves cambio at 0, and a zero or negative rate leaves every box
        ' unchanged.
        If cambio <= 0 Then Exit Sub
        If cmb1.Text = Monex1.ToString Then
            txttasa1.Text = cambio
            txttasab1.Text = cambio
        End If
        If cmb2.Text = Monex1.ToString Then
            txttasa2.Text = cambio
            txttasab2.Text = cambio
        End If
        If cmb3.Text = Monex1.ToString Then
            txttasa3.Text = cambio
            txttasab3.Text = cambio
        End If
    End Sub


End Class
