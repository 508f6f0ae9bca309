' A petty-cash window that shows the cash-fund balances for three currencies and lists one month's
' fund movements in a grid. On load and after each change, TraerDatosCaja reads the balances from
' the database and AbrirTrans rebuilds the grid from a monthly text file. Both methods depend on
' connection, command, adapter and table objects declared outside this class. The increase and
' decrease actions ask for confirmation, then call Seguro and go on only when HrespA is True. They
' post a document and then run the same two loads again so the screen shows the new state.
Imports MySql.Data.MySqlClient
Public Class CajaChica
    ''' <summary>
    ''' Closes the form and then disposes it, so a later opening builds a new instance.
    ''' </summary>
    Private Sub Tlexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlexit.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Assigning the number 0 to each label shows "0". Disabling the update button means refresh is
    ''' only offered after a load finds a balance row.
    ''' </summary>
    Public Sub LimpiarFondosFijos()
        lblfondocaja1.Text = 0
        lblfondocaja2.Text = 0
        lblfondocaja3.Text = 0
        lblchecks.Text = 0
        tlupdate.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns True only when the row with vdecovi=10 exists. If the connection fails it returns
    ''' False before the labels are cleared, so they keep their old values. On an empty result the
    ''' labels stay at 0.
    ''' </summary>
    Private Function TraerDatosCaja() As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from fondocajachican where vdecovi=10;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Clears the labels before reading, so a missing row never leaves balances from an
            ' earlier load on screen.
            LimpiarFondosFijos()
            Dim Bien As Boolean = False
            If MyData.Rows.Count > 0 Then
                lblfondocaja1.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("vcash1").ToString), DecTot, 1)
                lblfondocaja2.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("vcash2").ToString), DecTot, 1)
                lblfondocaja3.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("vcash3").ToString), DecTot, 1)
                lblchecks.Text = My_Formati(Reemplazardecimales(MyData.Rows(0).Item("vclose").ToString), DecTot, 1)
                tlupdate.Enabled = True
                Bien = True
            End If
            ' The connection is closed on the success path and in the catch, so no path leaves it
            ' open.
            CN_Close(CoN)
            Return Bien
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    Private Sub CajaChica_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(3, 5)
        Call TraerDatosCaja()
        ' The grid opens on the date shown in Main.LblFecaja, not on the date1 picker. Mone,
        ' Monex1 and Monex2 give the names of currencies 0, 1 and 2, and the menus and labels use
        ' that same order.
        AbrirTrans(Main.LblFecaja.Text) : Label33.Text = Mone.ToString : Label32.Text = Monex1.ToString : Label31.Text = Monex2.ToString
        Label19.Text = Mone.ToString
        Mnu1.Text = "En Moneda " & Mone.ToString : Mnu2.Text = "En Moneda " & Monex1.ToString : Mnu3.Text = "En Moneda " & Monex2.ToString
        Mnu1i.Text = "En Moneda " & Mone.ToString : Mnu2i.Text = "En Moneda " & Monex1.ToString : Mnu3i.Text = "En Moneda " & Monex2.ToString
        ' An empty name for the second or third currency hides its increase and decrease entries,
        ' so only configured currencies can be chosen.
        If Monex1.ToString = "" Then Mnu2.Visible = False
        If Monex2.ToString = "" Then Mnu3.Visible = False
        If Monex1.ToString = "" Then Mnu2i.Visible = False
        If Monex2.ToString = "" Then Mnu3i.Visible = False
    End Sub
    ''' <summary>
    ''' The columns are rebuilt and the rows cleared on every call. A missing file therefore leaves
    ''' an empty grid and returns False. The ntodos value picks which rows are shown: 0 shows all, 1
    ''' shows only rows whose sixth field is 1, and 2 shows only rows whose sixth field is 0.
    ''' </summary>
    Friend Function AbrirTrans(ByVal nfecha As String, Optional ByVal ntodos As Short = 0) As Boolean
        db1.Columns.Clear()
        db1.Columns.Add("0", "Fecha")
        db1.Columns.Add("1", "Descripción")
        db1.Columns.Add("2", "Moneda")
        db1.Columns.Add("3", "Ingreso")
        db1.Columns.Add("4", "Egreso")
        db1.Columns.Add("5", "CC")
        db1.Columns(1).Width = 370
        db1.Columns(2).Width = 70
        db1.Columns(5).Visible = False
        db1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Rows.Clear()
        Dim vd As Date = CDate(nfecha)
        ' The file name holds the month as two digits and then the year. Month 3 gives
        ' "fvcce10_03-" followed by the four-digit year and ".hab".
        Dim CarD As String = RutaMain.ToString & EmpFolder & "Servicios\fvcce10_" & Format(vd.Month, "00") & "-" & vd.Year & ".hab"
        If My.Computer.FileSystem.FileExists(CarD) = False Then Return False
        Try
            FileOpen(1, CarD, OpenMode.Input)
            While Not EOF(1)
                Dim DatosStr As String = LineInput(1)
                ' Only lines starting with "Ü" are records. The marker is removed before the rest
                ' is split on "|".
                If Microsoft.VisualBasic.Left(DatosStr, 1) = "Ü" Then
                    Dim Vt() As String = Split(Mid(DatosStr, 2), "|")
                    ' UBound greater than 5 needs at least seven fields; shorter records are
                    ' skipped without notice.
                    If UBound(Vt) > 5 Then
                        Dim visible As Boolean = True
                        If ntodos = 1 Then
                            If Val(Vt(5)) <> 1 Then visible = False
                        ElseIf ntodos = 2 Then
                            If Val(Vt(5)) <> 0 Then visible = False
                        End If
                        Dim nIngreso As String
                        Dim nEgreso As String
                        ' nEgreso goes into the Ingreso column and nIngreso into Egreso, because
                        ' Rows.Add receives them in that order. A record whose first field is "-"
                        ' therefore shows its amount under Egreso, and any other record shows it
                        ' under Ingreso.
                        If Vt(0) = "-" Then
                            nIngreso = My_Formati(CDbl(Vt(4)), DecTot, 1)
                            nEgreso = ""
                        Else
                            nIngreso = "" : nEgreso = My_Formati(CDbl(Vt(4)), DecTot, 1)
                        End If
                        If visible Then db1.Rows.Add(Vt(1), Vt(2), Vt(3), nEgreso, nIngreso, Vt(5))
                    End If
                End If
            End While
            ' The fixed file number 1 is closed in both branches, so the next call can open it
            ' again.
            FileClose(1)
            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reloads the balances and the transactions for the month picked in date1.
    ''' </summary>
    Private Sub Tlupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlupdate.Click
        Call TraerDatosCaja()
        AbrirTrans(CStr(date1.Value))
    End Sub
    Private Sub Tlexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlexport.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim savefile As New SaveFileDialog()
        savefile.Title = "Exportar Informe "
        ' Whichever extension is picked, the export always uses a tab (Chr(9)) as the separator.
        savefile.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If savefile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(db1, "Operaciones de valores acumulados", savefile.FileName, "", Chr(9), False) Then MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar") Else MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Only i = 0 prints anything. Each array has five entries, one for each of the first five grid
    ''' columns, so the hidden CC column is left out of the printout.
    ''' </summary>
    Sub ImprimirAlla(ByVal i As Short, ByVal iNorma As Boolean)
        Dim xZplot As New OpcionPrint
        ' total is the index of the last row, one less than the row count.
        Dim total As Integer = db1.RowCount - 1
        If i = 0 Then
            Dim acolw() As Integer = {0, 1, 2, 3, 4}
            Dim acolsize() As Integer = {80, 400, 70, 100, 100}
            Dim acolpos() As Integer = {0, 80, 400, 70, 150}
            Dim acoltype() As Integer = {0, 0, 0, 1, 1}
            Dim acolsum() As String = {"", "", "", "", ""}
            Dim acolcurr() As Integer = {0, 0, 150, 150, 150}
            Dim blan As Boolean = False
            Call xZplot.MadeReportPrinted(iNorma, db1, total, "Transacciones de Caja Chica", Main.LblFecaja.Text, 7, 8, False, acolw, acolsize, acolpos, acoltype, acolsum, acolcurr, 0, False)
        End If
    End Sub

    Private Sub Tlprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlprint.Click
        If db1.Rows.Count = 0 Then Exit Sub
        Dim nNormal As Boolean = False
        ImprimirAlla(0, nNormal)
    End Sub

    ''' <summary>
    ''' Acts only while the picker has focus, so value changes made from code do not start a reload.
    ''' </summary>
    Private Sub date1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        If Not date1.Focused Then Exit Sub
        Call TraerDatosCaja()
        AbrirTrans(CStr(date1.Value))
    End Sub

    Private Sub AumentarFondoDeCaja(ByVal Nmoneda As Byte)
        ' MsgBox returns 7 (MsgBoxResult.No) for No. CStr turns that into "7", and the next line
        ' compares it again as a number.
        Dim xsalir As String = CStr(MsgBox("¿Confirme que desea Aumentar el Saldo de Fondo de Caja Chica en " & DevMonedaSTR(Nmoneda) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aumentar fondo de caja en " & DevMonedaSTR(Nmoneda)))
        If xsalir = 7 Then Exit Sub
        Seguro(111, "Aumentar fondo de caja Chica")
        If HrespA = False Then Exit Sub
        ' Nmoneda passes the currency index (0, 1 or 2) chosen from the menu. The last rate
        ' argument is always taken for currency 1, whatever Nmoneda is.
        PrepararDocsIngresosNew(5, 1, 0, "Aumentar fondo de Caja Chica en " & DevMonedaSTR(Nmoneda), "", CStr(0), Main.LblFecaja.Text, 0, 0, 0, 0, 0, False, 0, "", Nmoneda, UsuarioEnMemoriaTemporal, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), True)
        Call TraerDatosCaja() : AbrirTrans(CStr(date1.Value))
    End Sub
    ''' <summary>
    ''' Refuses when the shown balance of the chosen currency is 0. Index 1 reads lblfondocaja2,
    ''' index 2 reads lblfondocaja3, and any other value reads lblfondocaja1.
    ''' </summary>
    Private Sub DisminuirFondoDeCaja(ByVal Nmoneda As Byte)
        Dim flagd As Boolean = False
        If Nmoneda = 1 Then
            If CDbl(lblfondocaja2.Text) = 0 Then flagd = True
        ElseIf Nmoneda = 2 Then
            If CDbl(lblfondocaja3.Text) = 0 Then flagd = True
        Else
            If CDbl(lblfondocaja1.Text) = 0 Then flagd = True
        End If
        If flagd Then MsgBox("¡No hay fondo de caja " & DevMonedaSTR(Nmoneda) & " disponible para disminuir!", MsgBoxStyle.Exclamation, "Monto inválido") : Exit Sub
        Dim xsalir As String = CStr(MsgBox("¿Confirme que desea Disminuir el Saldo de Fondo de Caja Chica en " & DevMonedaSTR(Nmoneda) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aumentar fondo de caja en " & DevMonedaSTR(Nmoneda)))
        If xsalir = 7 Then Exit Sub
        Seguro(111, "Disminuir fondo de caja Chica")
        If HrespA = False Then Exit Sub
        ' The amount withdrawn is the whole shown balance. For currency 0 the label value is used
        ' as it is, for example "250" gives 250. For currencies 1 and 2 the value first passes
        ' through PriceInDifMoneyUPS with that currency's rate.
        Dim xkl As Double = CDbl(lblfondocaja1.Text)
        If Nmoneda = 1 Then
            xkl = PriceInDifMoneyUPS(CDbl(lblfondocaja2.Text), DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(Nmoneda)))
        ElseIf Nmoneda = 2 Then
            xkl = PriceInDifMoneyUPS(CDbl(lblfondocaja3.Text), DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(Nmoneda)))
        End If
        PrepararDocsEgresosNew(0, 6, 1, xkl, "Disminuir fondo de Caja Chica", "", "", Main.LblFecaja.Text, xkl, xkl, 0, 0, 0, False, 0, "", Nmoneda, OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), True)
        ' Refreshes the balances and the grid after posting, so a second decrease sees the new
        ' balance.
        Call TraerDatosCaja() : AbrirTrans(CStr(date1.Value))
    End Sub

    ''' <summary>
    ''' Mnu1, Mnu2 and Mnu3 increase the fund in currencies 0, 1 and 2. The handlers ending in "i"
    ''' decrease it in the same order.
    ''' </summary>
    Private Sub Mnu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu1.Click
        Call AumentarFondoDeCaja(0)
    End Sub
    Private Sub Mnu2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu2.Click
        Call AumentarFondoDeCaja(1)
    End Sub
    Private Sub Mnu3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu3.Click
        Call AumentarFondoDeCaja(2)
    End Sub
    Private Sub Mnu1i_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu1i.Click
        Call DisminuirFondoDeCaja(0)
    End Sub
    Private Sub Mnu2i_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu2i.Click
        Call DisminuirFondoDeCaja(1)
    End Sub
    Private Sub Mnu3i_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Mnu3i.Click
        Call DisminuirFondoDeCaja(2)
    End Sub

End Class
