' Holds the stock-adjustment form's logic for the dbajuste grid. Rows come in three ways: read
' from tab-separated "Ar" files, built by ADDFilaAjuste from the product labels and a quantity, or
' restored from an encrypted pending file. Cmdsaves_Click writes that pending file through
' Guardarhere, and cmdopen_Click reads it back through AbrirAutoguardado and Abrirhere. The grid's
' column order is shared by every routine: 0 code, 2 added, 3 removed, 11 serial flag, 12 serial,
' 13 lot, 15 size, 16 colour, 24 status. Every file routine uses VB file number 1, so one must
' close it before another opens it.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Math
Imports System.IO.File
Imports System.Convert
Imports System.Delegate
Imports Selvitix.ModMain

Partial Public Class AjustesAll
    Inherits System.Windows.Forms.Form

    Public Function AbrirlosAutofiles(ByVal nfile As String) As Boolean
        ' The file name is built from nfile between the "Ar" prefix and ".dat" in the company's
        ' Cuentas folder.
        Dim archivoAutoconsumo As String = RutaMain.ToString & EmpFolder & "Cuentas\Ar" + nfile + ".dat"
        Dim SB As New StringBuilder()

        ' A missing file leaves the grid untouched and returns the Boolean default, False.
        If My.Computer.FileSystem.FileExists(archivoAutoconsumo) = False Then Exit Function

        Try
            ' The grid is emptied first, so the file's rows replace the current ones rather than
            ' adding to them.
            dbajuste.Rows.Clear()
            FileOpen(1, archivoAutoconsumo, OpenMode.Input)
            Do While Not EOF(1)
                Dim ArArch(26) As String

                'Leyendo
                SB.Length = 0
                ' Fifteen extra tabs are appended so short lines still split into enough fields; a
                ' line of 10 fields (9 tabs) becomes 25 fields, with indices 10 to 24 empty.
                SB.Append(LineInput(1) & StrDup(15, vbTab))
                ' Split replaces the 27-slot array declared above, so the element count now
                ' depends on the line's own tab count plus the padding.
                ArArch = SB.ToString.Split(CChar(vbTab))
                ' Empty numeric fields 20, 21 and 23 default to "0" and an empty status field 24
                ' defaults to "OK", the value Comprobar_serialesT treats as already settled.
                If ArArch(20) = "" Then ArArch(20) = "0"
                If ArArch(21) = "" Then ArArch(21) = "0"

                If ArArch(23) = "" Then ArArch(23) = "0"
                If ArArch(24) = "" Then ArArch(24) = "OK"

                Dim arrayP(25) As String
                arrayP(0) = ArArch(0)
                arrayP(1) = ArArch(1)

                Dim esviejaversion As Boolean = True
                ' Field 4 decides the layout: when it is numeric the line is copied one field to
                ' one column, otherwise it is remapped from a different field order.
                If Not (IsNumeric(ArArch(4))) Then esviejaversion = False

                If esviejaversion Then
                    arrayP(2) = ArArch(2)
                    arrayP(3) = ArArch(3)
                    arrayP(4) = ArArch(4)
                    arrayP(5) = ArArch(5)
                    arrayP(6) = ArArch(6)
                    arrayP(7) = ArArch(7)
                    arrayP(8) = ArArch(8)
                    arrayP(9) = ArArch(9)
                    arrayP(10) = ArArch(10)
                    arrayP(11) = ArArch(11)
                    arrayP(12) = ArArch(12)

                    arrayP(13) = ArArch(13)
                    arrayP(14) = ArArch(14)

                    arrayP(15) = ArArch(15)
                    arrayP(16) = ArArch(16)
                    arrayP(17) = ArArch(17)
                    arrayP(18) = ArArch(18)
                    arrayP(19) = ArArch(19)

                    arrayP(20) = ArArch(20)
                    arrayP(21) = ArArch(21)
                    arrayP(22) = ArArch(22)
                    arrayP(23) = ArArch(23)
                    arrayP(24) = ArArch(24)

                    informarviejaversion = False
                Else
                    ' Remapping: added and removed values come from fields 5 and 3, currency from
                    ' 20, origin from 4, and the slots with no source are filled with 0 or "ax1";
                    ' for example, field 13 (previous stock) lands in column 15.
                    arrayP(2) = 0
                    arrayP(3) = ArArch(5)
                    arrayP(4) = 0

                    arrayP(5) = ArArch(3)
                    arrayP(6) = ArArch(20)
                    arrayP(7) = ArArch(4)
                    arrayP(8) = "ax1"

                    arrayP(9) = ArArch(7) '"Cliente"
                    arrayP(10) = ArArch(8)  'Lote
                    arrayP(11) = ArArch(9)  'FechaLote

                    arrayP(12) = ArArch(10)  'talla
                    arrayP(13) = ArArch(11)  'color
                    arrayP(14) = ArArch(12)  'Serial

                    arrayP(15) = ArArch(13)  'Existencia Anterior
                    arrayP(16) = ArArch(14)  'Existencia ACTUAL

                    arrayP(17) = ArArch(15)  'Costo
                    arrayP(18) = ArArch(16)   'Total

                    arrayP(19) = ArArch(17)  'Observacion
                    arrayP(20) = ArArch(18)  'multicompuesto_pc
                    arrayP(21) = ArArch(19)  'cambio

                    arrayP(22) = "ax1"
                    arrayP(23) = 0
                    arrayP(24) = "OK"

                    informarviejaversion = True
                End If

                ' arrayP has 26 slots, so the last one is passed as Nothing.
                dbajuste.Rows.Add(arrayP)
            Loop

            Return True

        Catch ex As Exception
            FileClose(1)
        Finally
            FileClose(1)
        End Try
    End Function


    Private Sub lblfechaajuste_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles lblfechaajuste.KeyPress
        ' Enter moves focus along a fixed chain: date, then responsible, then the product search
        ' box.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtresponsable.Focus()
        End If
    End Sub

    Private Sub lblfechaajuste_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblfechaajuste.ValueChanged
        ' The focus test lets only user edits reach AGILIZA; text set in code, such as the date
        ' restored in Abrirhere, does not trigger it.
        If Me.lblfechaajuste.Focused = False Then
            Exit Sub
        End If

        AGILIZA()
    End Sub

    Private Sub Txtresponsable_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtresponsable.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtbuscarajuste.Focus()
        End If
    End Sub


    Private Sub Txtresponsable_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresponsable.TextChanged
        If Me.txtresponsable.Focused = False Then
            Exit Sub
        End If

        AGILIZA()
    End Sub

    Private Sub cmborigena_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmborigena.KeyPress
        ' Enter walks the chain origin, adjustment type, reason, comments, quantity; Enter in the
        ' quantity box then clicks Btnagrega.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmbtipoajuste.Focus()
        End If
    End Sub


    Private Sub cmborigena_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmborigena.SelectedIndexChanged
        If Me.cmborigena.Focused = False Then
            Exit Sub
        End If
        ' Dedondeagarro runs before AGILIZA so the stock label already shows the newly chosen
        ' deposit.
        Dedondeagarro()
        AGILIZA()
    End Sub

    ''' <summary>
    ''' Returns "Existencia Local" for 0 and "Deposito n" otherwise; for example, 3 gives "Deposito
    ''' 3", the same text Dedondeagarro compares against.
    ''' </summary>
    Function DevNombreDepsito(ByVal nnint As Integer) As String
        If nnint = 0 Then
            DevNombreDepsito = "Existencia Local"
        Else
            DevNombreDepsito = "Deposito " & CStr(nnint)
        End If
    End Function

    Sub Dedondeagarro()
        ' A txttip value of 1 shows "~" in place of a stock figure; otherwise the origin name
        ' picks the label of deposits 1 to 10, and any other text, including "Existencia Local",
        ' falls back to lblexlocal.
        If Val(txttip.Text) = 1 Then
            lblpexiste.Text = "~"
        Else
            If cmborigena.Text = "Deposito 1" Then
                lblpexiste.Text = lblex1.Text
            ElseIf cmborigena.Text = "Deposito 2" Then
                lblpexiste.Text = lblex2.Text
            ElseIf cmborigena.Text = "Deposito 3" Then
                lblpexiste.Text = lblex3.Text
            ElseIf cmborigena.Text = "Deposito 4" Then
                lblpexiste.Text = lblex4.Text
            ElseIf cmborigena.Text = "Deposito 5" Then
                lblpexiste.Text = lblex5.Text
            ElseIf cmborigena.Text = "Deposito 6" Then
                lblpexiste.Text = lblex6.Text
            ElseIf cmborigena.Text = "Deposito 7" Then
                lblpexiste.Text = lblex7.Text
            ElseIf cmborigena.Text = "Deposito 8" Then
                lblpexiste.Text = lblex8.Text
            ElseIf cmborigena.Text = "Deposito 9" Then
                lblpexiste.Text = lblex9.Text
            ElseIf cmborigena.Text = "Deposito 10" Then
                lblpexiste.Text = lblex10.Text
            Else
                lblpexiste.Text = lblexlocal.Text
            End If
        End If
    End Sub

    'cmbtipoajuste
    Private Sub cmbtipoajuste_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbtipoajuste.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            cmbmotivo.Focus()
        End If
    End Sub
    Private Sub cmbtipoajuste_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtipoajuste.SelectedIndexChanged
        If Me.cmbtipoajuste.Focused = False Then
            Exit Sub
        End If

        AGILIZA()
    End Sub

    'CmbMotivo
    Private Sub cmbmotivo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmotivo.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtcomentarios.Focus()
        End If
    End Sub

    Private Sub cmbmotivo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmotivo.SelectedIndexChanged
        If cmbmotivo.Focused = False Then Exit Sub
        AGILIZA()
    End Sub

    'Txt2
    Private Sub Txt2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcomentarios.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            txtcant.Focus()
        End If
    End Sub
    Private Sub Txt2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcomentarios.TextChanged
        If Me.txtcomentarios.Focused = False Then
            Exit Sub
        End If

        AGILIZA()
    End Sub


    ' Procedimientos relacionados con los cambios en la cantidad.
    Private Sub Txtcant_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.TextChanged
        If Me.txtcant.Focused = False Then
            Exit Sub
        End If

        AGILIZA()
    End Sub

    'Validación por código y por cantidad para que sólo se permita colocar numeros positivos
    Private Sub Txtcant_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' When the product type equals DevUniMedidaStr(0), only digits, Backspace and Enter are
        ' accepted; setting KeyChar to ChrW(0) discards the key.
        If lbltipoprod.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            ' For other product types a period or comma is first passed through Cambiadecimales,
            ' then digits and both separators are allowed.
            If (e.KeyChar = "."c Or e.KeyChar = ","c) Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0"c To "9"c, ChrW(Keys.Back), ChrW(Keys.Enter), ",", "."
                    'Do nothing
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If
        ' Enter reaches this check even after filtering, because both Select lists let it through,
        ' so the quantity is added at once.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Btnagrega.PerformClick()
        End If

    End Sub


    ''' <summary>
    ''' Builds one grid row from the product labels; etipo 1 is an entry, and any other value is a
    ''' removal.
    ''' </summary>
    Friend Function ADDFilaAjuste(ByVal cuantos As Double, ByVal Extantes As Double, ByVal etipo As Short) As Boolean
        Dim ExActual As Double = 0
        Dim addadjajuste As Double = 0 ' "Added"
        Dim ValorClavAdd As Double = 0 ' "Valor Clav Added"

        Dim erradicado As Double = 0 ' "Erradicado"
        Dim TotalClavErr As Double = 0

        If etipo = 1 Then
            ' Example before My_Formati is applied: with Extantes 10, cuantos 4 and cost 2.5, an
            ' entry gives ExActual 14 and added value 10, and a removal gives ExActual 6 and
            ' removed value 10.
            ExActual = CDbl(My_Formati(Extantes + cuantos, 3, 0))
            '"Added"
            addadjajuste = cuantos
            'Valor Clav Added"
            ValorClavAdd = My_Formati(CDbl(lblpcosto.Text) * addadjajuste, DecTot, 0)

        Else
            ExActual = CDbl(My_Formati((Extantes - cuantos), 3, 0))
            erradicado = cuantos
            TotalClavErr = My_Formati(CDbl(lblpcosto.Text) * erradicado, DecTot, 0)

        End If

        ' The original total is cost times the starting stock (25 in the example), and the new
        ' total is cost times ExActual (35 for the entry, 15 for the removal).
        Dim ttp As Double = 0
        '"Total_Orig"
        ttp = My_Formati(CDbl(lblpcosto.Text) * Extantes, DecTot, 0)

        Dim ttc As Double = 0
        '"Total"
        ttc = My_Formati(CDbl(lblpcosto.Text) * ExActual, DecTot, 0)

        Dim micambiovalor As Double = DevMonedaValorcambioInternaDBL(lblmonedal.Text)
        ' If the row's currency yields no positive rate, the rate of Monex1 is used instead.
        If micambiovalor <= 0 Then micambiovalor = DevMonedaValorcambioInternaDBL(Monex1.ToString)
        ' The values follow the grid's column order. The reason and comments have &, /, \ and '
        ' removed, and column 12 (serial) starts blank while column 11 holds the serial flag.
        dbajuste.Rows.Add(lblcodigo1.Text, lblelproducto.Text, addadjajuste, erradicado, My_Formati(ValorClavAdd, DecTot, 1), My_Formati(TotalClavErr, DecTot, 1), lblmonedal.Text,
                          cmborigena.Text, cmbmotivo.Text.Replace("&", "").Replace("/", "").Replace("\", "").Replace("'", ""), lblfechaajuste.Text, lbltipoprod.Text, Val(lblserial.Text),
                           "", lblnlote.Text, lblfechalote.Text, lbllATALLA.Text, lblelcolor.Text,
                              Val(txttip.Text), Extantes, ExActual, My_Formati(ttp, DecTot, 1), My_Formati(ttc, DecTot, 1), txtcomentarios.Text.Replace("&", "").Replace("/", "").Replace("\", "").Replace("'", ""), micambiovalor)

    End Function

    Private Function AbrirAutoguardado(ByVal otp As String) As Boolean
        ' The pending file is "MAGxByOwn" plus otp plus ".dat", so an empty otp names the shared
        ' file that cmdopen_Click checks for.
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn" + otp + ".dat") = True Then
            Return Abrirhere(otp)
        Else
            Return False
        End If
    End Function

    Private Sub Killguardado(ByVal otp As String)
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn" + otp + ".dat") = True Then
            My.Computer.FileSystem.DeleteFile(RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn" + otp + ".dat")
        End If
    End Sub

    Private Sub Guardarhere(ByVal otp As String)
        Try
            ' OpenMode.Output overwrites any earlier pending file of the same name.
            FileOpen(1, RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn" + otp + ".dat", OpenMode.Output)

            ' The header line starts with "Ø" and holds the encrypted date, responsible, signature
            ' and row count, tab-separated.
            PrintLine(1, "Ø" & EncryptStr(lblfechaajuste.Text + vbTab + txtresponsable.Text + vbTab + txtfirmaajuste.Text + vbTab + Me.dbajuste.RowCount.ToString, "4789"))

            Dim i As Integer
            For i = 0 To dbajuste.Rows.Count - 1
                Dim SB As New StringBuilder
                SB.Length = 0
                Dim y As Integer
                For y = 0 To dbajuste.Columns.Count - 1

                    ' Each cell is followed by a tab, so each saved row ends with a trailing tab.
                    SB.Append(dbajuste(y, i).Value & vbTab)
                Next
                ' Each row line starts with "ƒ", which Abrirhere uses to tell rows from the
                ' header.
                PrintLine(1, "ƒ" & EncryptStr(SB.ToString, "4789"))
            Next
            FileClose(1)
        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando Productos para Ajustes")
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Reads lines by their first character. "ƒ" lines are decrypted, split on tabs and appended to
    ''' the grid, whose existing rows are kept. "Ø" lines call LlenarListaAjust and then restore the
    ''' date, responsible and signature. Other lines are ignored.
    ''' </summary>
    Private Function Abrirhere(ByVal otp As String) As Boolean
        Try
            Dim SB As String
            Dim invmem As String = ""
            FileOpen(1, RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn" + otp + ".dat", OpenMode.Input)

            Do While Not EOF(1)
                SB = LineInput(1)
                If Microsoft.VisualBasic.Left(SB, 1) = "ƒ" Then
                    ' The trailing tab written by Guardarhere yields one extra empty field at the
                    ' end of the array.
                    Dim campos() As String = Microsoft.VisualBasic.Split(UnEncryptStr(Mid(SB, 2), "4789"), vbTab)
                    dbajuste.Rows.Add(campos)
                ElseIf Microsoft.VisualBasic.Left(SB, 1) = "Ø" Then
                    LlenarListaAjust()
                    ' The row count saved in the fourth header field is not read back.
                    Dim campos() As String = UnEncryptStr(Mid(SB, 2), "4789").Split(CChar(vbTab))
                    lblfechaajuste.Text = campos(0)
                    Me.txtresponsable.Text = campos(1)
                    txtfirmaajuste.Text = campos(2)
                End If
            Loop

            FileClose(1)

            ' Success means the grid holds at least one row, so a header-only file returns False.
            If dbajuste.Rows.Count > 0 Then
                Abrirhere = True
            Else
                Abrirhere = False
            End If

        Catch ex As Exception
            FileClose(1)
            Abrirhere = False
        End Try
    End Function


    ''' <summary>
    ''' Checks quantities in column 2, or column 3 when ntipotrnas is "Salida". Returns True if any
    ''' row has code ecod with a positive quantity, and writes the sum of those quantities to
    ''' lblyavantantos; for example, two matching rows of 3 and 2 give True and "5".
    ''' </summary>
    Public Function ComprobarElCodigoinList(ByVal ecod As String, ByVal ntipotrnas As String, ByVal subji As Object) As Boolean
        Dim dee As DataGridView = subji
        Dim resp As Boolean = False
        Dim i As Integer
        Dim totalacumulado As Double = 0

        For i = 0 To dee.Rows.Count - 1
            Dim ntrns As Short = 2
            If ntipotrnas = "Salida" Then ntrns = 3

            Dim existentrns As Double = 0

            If IsNumeric(dee(ntrns, i).Value) Then
                existentrns = CDbl(dee(ntrns, i).Value)
            End If

            If (dee(0, i).Value = ecod) And (existentrns > 0) Then
                resp = True
                totalacumulado += existentrns
            End If
        Next
        lblyavantantos.Text = CStr(totalacumulado)

        Return resp
    End Function

    Public Function ComprobarElCodigoYloteinList(ByVal cod As String, ByVal ellote As String, ByVal ntipotrnas As String, ByVal subji As Object) As Boolean
        Dim dee As DataGridView = subji
        Dim sb As String = dee.Name.ToString
        Dim resp As Boolean = False
        Dim i As Integer
        lbltotallote.Text = CStr(0)
        Dim totyacargado As Double
        For i = 0 To dee.Rows.Count - 1

            Dim ntrns As Short = 2
            If ntipotrnas = "Salida" Then ntrns = 3

            Dim existentrns As Double = 0

            If IsNumeric(dee(ntrns, i).Value) Then
                existentrns = CDbl(dee(ntrns, i).Value)
            End If

            Dim yachequeo As Boolean = False

            ' A blank lot matches any row's lot; otherwise column 13 must equal ellote.
            If ellote = "" Then
                yachequeo = True
            Else
                If dee(13, i).Value = ellote Then
                    yachequeo = True
                End If
            End If

            If (dee(0, i).Value = cod) And (yachequeo) And (existentrns > 0) Then
                resp = True
            End If

            ' The running total counts every row with this code whose lot text is longer than one
            ' character, whatever its lot; for example, rows of lots L1=2 and L2=5 give 7 even
            ' when only L1 was asked for.
            If (dee(0, i).Value = cod) And (CStr(dee(13, i).Value).Length > 1) Then
                If IsNumeric(dee(ntrns, i).Value) Then
                    totyacargado += CDbl(dee(ntrns, i).Value)
                End If
            End If

        Next
        lbltotallote.Text = CStr(totyacargado)
        Return resp
    End Function

    Public Function ComprobarElCodigOTyC(ByVal cod As String, ByVal ltalla As String, ByVal lcolor As String, ByVal ntipotrnas As String, ByVal subji As Object) As Boolean
        Dim dee As DataGridView = subji
        Dim resp As Boolean = False
        Dim i As Integer
        lbltotaltyc.Text = CStr(0)
        Dim totyacargado As Double
        For i = 0 To dee.Rows.Count - 1

            Dim ntrns As Short = 2
            If ntipotrnas = "Salida" Then ntrns = 3

            Dim existentrns As Double = 0

            If IsNumeric(dee(ntrns, i).Value) Then
                existentrns = CDbl(dee(ntrns, i).Value)
            End If

            ' A match needs the same code, size (column 15) and colour (column 16) together with a
            ' positive quantity in the chosen column.
            If (dee(0, i).Value = cod) And (dee(15, i).Value = ltalla) And (dee(16, i).Value = lcolor) And (existentrns > 0) Then
                resp = True
            End If
            If (dee(0, i).Value = cod) And (CStr(dee(15, i).Value).Length > 1) And (CStr(dee(16, i).Value).Length > 1) Then
            End If
        Next

        lbltotaltyc.Text = CStr(totyacargado)
        Return resp
    End Function

    Private Sub cmdopen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdopen.Click
        ' The menu text "Ocupado" marks an adjustment already open and blocks reopening it.
        If (EstadoToolStripMenuItem.Text = "Ocupado") Then
            Exit Sub
        End If

        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Cuentas\MAGxByOwn.dat") = False Then
            MsgBox("¡No existe ningun Ajuste de Productos en Proceso almacenado!", MsgBoxStyle.Exclamation, "Ajuste de Productos en Proceso")
            Exit Sub
        End If

        ' Main.UpdateHeres runs before the form is cleared and switched to the edit tab.
        Main.UpdateHeres()

        LimpiarDatosAutoconsumo()
        TabControl1.SelectTab(1)
        EstadoToolStripMenuItem.Text = "Ocupado"

        ' The empty-otp file is the one saved by Cmdsaves_Click.
        If AbrirAutoguardado("") = True Then
            If dbajuste.Rows.Count = 0 Then
                LockPanelA(False)
            Else
                LockPanelA(True)
                cmdproceder.Enabled = True
                cmdcancel.Enabled = True
                cmdsaves.Enabled = True
                tlkill2.Enabled = True
            End If
            Suma_autoconsumo()
            LockProductos(False)
            txtcant.Clear()
            lblfechaajuste.Text = Trim(Main.LblFecaja.Text)
            Me.txtbuscarajuste.Focus()
        Else
            ' Failure puts the form back to the list view for the cash date and resets the status
            ' text to "Estado".
            LimpiarDatosAutoconsumo()
            date1.Value = CDate(Main.LblFecaja.Text)
            CargarAjustes(CStr(date1.Value), CStr(date2.Value), False)
            Suma_autoconsumo()
            LockProductos(False)
            LockPanelA(False)
            EstadoToolStripMenuItem.Text = "Estado"
        End If
    End Sub

    Private Sub cmdcancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdcancel.Click
        Dim nn As Short = CShort(MsgBox("¿Desea cancelar el proceso actual?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "¡Cancelar proceso!"))
        If nn = MsgBoxResult.No Then Exit Sub

        LockPanelA(True)
        LockProductos(True)


        ' When SerIn is set, each row's serial in column 12 is passed back with its code before
        ' the grid is cleared, since the serials are lost after LimpiarDatosAutoconsumo.
        If SerIn Then
            Dim i As Integer
            For i = 0 To dbajuste.Rows.Count - 1
                If SerIn And (Trim(dbajuste(12, i).Value) <> "") Then
                    DevolverSeriales(Trim(dbajuste(12, i).Value), dbajuste(0, i).Value)
                End If
            Next
        End If

        LimpiarDatosAutoconsumo()
        date1.Value = CDate(Main.LblFecaja.Text)
        CargarAjustes(CStr(date1.Value), CStr(date2.Value), False)
        Suma_autoconsumo()
        EstadoToolStripMenuItem.Text = "Estado"
        TipTon = False
        LimpiarAjustes()
        ' Deletes the pending file named with YoSoy; the shared empty-name file from
        ' Cmdsaves_Click is left in place.
        Killguardado(YoSoy)
        tlkill2.Enabled = False
        cmdcancel.Enabled = False
        cmdsaves.Enabled = False
        cmdnuevo.Enabled = True
    End Sub

    Private Sub Cmdsaves_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdsaves.Click
        If dbajuste.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim nn As Short = CShort(MsgBox("¿Desea Guardar este Ajuste para Aplicarlo Luego?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Guardar Ajuste"))
        If nn = MsgBoxResult.No Then Exit Sub

        ' Saves under the empty name that cmdopen_Click reads, then removes the per-user file
        ' named by YoSoy.
        Guardarhere("")
        Killguardado(YoSoy)
        MsgBox("¡Guardado como Autocumsumo Pendiente por Procesar!", MsgBoxStyle.Information, "Almacenado")
        LockPanelA(True)
        LockProductos(True)
        LimpiarDatosAutoconsumo()
        TabControl1.SelectTab(0)
        date1.Value = CDate(Main.LblFecaja.Text)
        CargarAjustes(CStr(date1.Value), CStr(date2.Value), False)
        Suma_autoconsumo()
        EstadoToolStripMenuItem.Text = "Estado"
        TipTon = False
        tlkill2.Enabled = False
        cmdcancel.Enabled = False
        cmdsaves.Enabled = False
        cmdnuevo.Enabled = True
        LimpiarAjustes()
    End Sub


    Private Function Comprobar_serialesT(ByVal obji As Object) As Boolean
        ' With SerObl off the check is skipped and no row is reported.
        If SerObl = False Then Return False
        Dim dee As DataGridView = obji
        Dim resp As Boolean = False
        Dim i As Integer
        Dim cuantosnull As Integer

        For i = 0 To dee.Rows.Count - 1
            ' Rows whose status column 24 is "OK" are skipped; any other row flagged in column 11
            ' with a blank serial in column 12 makes the result True.
            If dee(24, i).Value <> "OK" Then
                If (Val(dee(11, i).Value) = 1 And Trim(dee(12, i).Value) = "") Then
                    cuantosnull = 1
                End If
            End If
        Next
        If cuantosnull > 0 Then resp = True

        Return resp
    End Function

End Class
