' Builds a financial report form that lists individual payments from the ispagos table in the
' Dbcaja grid and summarises them per payment medium in DbTotalMedios. A caller prepares it
' through SetDatosIniciales, which lays out the grids, fills the station and operator lists,
' presets the period and then loads one of three things: a single order, every order listed in
' RventasNew.Db1, or a date range. Button1 later reloads from the on-screen controls. Each load
' adds payment rows through CargarRepPagos and, optionally, one aggregated credit row through
' CargarRepCredits; SumaRepPagos then recomputes totals and row colours from the grid. Because of
' this, the grid column positions are shared by all of these methods, and printing, export and
' medium linking all read back from the two grids.
Imports System.ComponentModel

''' <summary>
''' Report state travels between the load, reload, print and link handlers through Slrow1, the Tag
''' values of MnuFiltro and LblExplicaMedioFiltro, and the hidden labels LblPedidoGet and
''' LblTipoDoc.
''' </summary>
Public Class Rfinanciero

    ''' <summary>
    ''' Index of the grid row last selected through Proceder; TlVincular_Click reads all its cells
    ''' from this row.
    ''' </summary>
    Dim Slrow1 As Integer
    Dim Page1 As Integer
    Dim Fctdicsindec As Integer = 0
    Dim Amores As New Prod_listados
    Dim Dondeestoy As Short = 0
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Places the form near the top-left corner and enables the fiscal print entry (MakePrint 1,3)
    ''' only when Pfiscal is set.
    ''' </summary>
    Private Sub Rventas_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(3, 5)
        LblTitular.BackColor = MyColorDordaBex
        If Pfiscal = True Then
            ToolStripMenuItem5.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Ejecuta el Cargar reporte Pagos y Creditos
    ''' </summary>
    ''' <param name="ncaja">Nombre de la caja</param>
    ''' <param name="nusuario">Nombre de usuario (operador)</param>
    ''' <param name="nfecha1">Fecha de inicio del reporte</param>
    ''' <param name="nfecha2">Fecha final del reporte</param>
    ''' <param name="TituloI">Titulo del informe</param>
    ''' <param name="idPedidoAbsoluto">Id del pedido para desplegar solo un reporte de un pedido con prioridad</param>
    ''' <param name="NtipoDoc">Tipo de Documento, si idPedidoAbsoluto > 0 de lo contrario se coloca 0</param>
    ''' <param name="Ncontinuo">Activa un modo de carga de pagos continuo, casi siempre se usa False</param>
    ''' <param name="IncluirCreditos">Obligar carga de creditos</param>
    Friend Sub SetDatosIniciales(ncaja As String, nusuario As String, nfecha1 As String, nfecha2 As String, TituloI As String, idPedidoAbsoluto As Integer, NtipoDoc As Byte, nfiltro As Byte, Ncontinuo As Boolean, IncluirCreditos As Boolean)
        ' Columns must exist before any loader calls Rows.Add, and ConfiguraGridPagos also empties
        ' both grids, which continuous mode depends on because it never clears Dbcaja itself.
        ConfiguraGridPagos()
        ListarEstaciones()
        ListarOperadores()
        CmbCaja.Text = ncaja
        CmbUsuario.Text = nusuario
        If ncaja = "" Then
            CmbCaja.Text = "Todos"
        End If
        If nusuario = "" Then
            CmbUsuario.Text = "Todos"
        End If
        Me.Text = TituloI
        ' Title uses the cash-register date shown on Main, not the system clock; Seleccionar later
        ' replaces it with the form caption plus the period text.
        LblTitular.Text = "Reporte financiero del día " & Main.LblFecaja.Text
        ' InicioReporte presets the HOY period first; the supplied dates are written to the
        ' pickers afterwards, so they are the range the pickers hold when the report is shown.
        InicioReporte()
        ' Order id and document type are parked in hidden labels so Button1_Click can repeat the
        ' same single-order query on reload.
        LblPedidoGet.Text = idPedidoAbsoluto
        LblTipoDoc.Text = NtipoDoc
        Date1.Value = nfecha1
        Date2.Value = nfecha2
        If idPedidoAbsoluto > 0 Then
            CmbCaja.Text = "Todos"
            CmbUsuario.Text = "Todos"
            LockStaff()
        End If
        ' Continuous mode ignores idPedidoAbsoluto and NtipoDoc and walks every order listed in
        ' RventasNew.Db1 instead.
        If Ncontinuo = True Then
            LockStaff()
            PseudoAlfortFinanciero(ncaja, nusuario, nfecha1, nfecha2)
        Else
            CargarRepPagos(ncaja, nusuario, nfecha1, nfecha2, idPedidoAbsoluto, NtipoDoc, nfiltro, Ncontinuo)
            ' The document type is turned into the string form that CargarRepCredits compares
            ' against ftipo; credits are added when IncluirCreditos is set, independently of the
            ' mnuCobrar check.
            Dim Nfiltro1 As String = DevTipoDocsOficialSTR(NtipoDoc)
            If IncluirCreditos = True Then
                CargarRepCredits(nusuario, ncaja, nfecha1, nfecha2, idPedidoAbsoluto, Nfiltro1)
            End If

        End If
        ' Totals are computed from whatever the grid now holds, including any credit row added
        ' above.
        SumaRepPagos()
    End Sub
    ''' <summary>
    ''' Bloquear los controles habilitados 
    ''' </summary>
    Public Sub LockStaff()
        ' Disables every control that could change the query, so a report opened for fixed orders
        ' cannot be re-run with other parameters; with Button1 disabled, Tmrefresh_Tick and
        ' TlVincular_Click also stop reloading.
        CmbCaja.Enabled = False
        CmbUsuario.Enabled = False
        Date1.Enabled = False
        Date2.Enabled = False
        CmbMoving.Enabled = False
        ToolStripDropDownButton1.Enabled = False
        tlver.Enabled = False
        Button1.Enabled = False
        MnuFiltro.Enabled = False
        ' Switches the view caption back to the static item's caption and stops the timer,
        ' matching what Tlverstat_Click does.
        tlver.Text = tlverstat.Text
        tmrefresh.Enabled = False
        Label41.ForeColor = Color.DarkRed
    End Sub
    ''' <summary>
    ''' Utilizado para cargar los pagos de una venta a credito realizados por varios usuarios, equipos o fecha de pago diferente
    ''' </summary>
    Public Sub PseudoAlfortFinanciero(ncaja, nusuario, nfecha1, nfecha2)
        Dim K As Integer
        Dim MyRowHaveCredit As Boolean = False
        For K = 0 To RventasNew.Db1.Rows.Count - 1
            ' Three cells are read per listed order: column 1 converted to a document type byte,
            ' column 2 as the order id and column 7 as the sale condition.
            Dim Mifiscad As Byte = DevTipoDocumentoSoloPagosByte(RventasNew.Db1.Item(1, K).Value)
            Dim Midped As Integer = Val(RventasNew.Db1.Item(2, K).Value)
            Dim Mycondicion As String = RventasNew.Db1.Item(7, K).Value
            If Mycondicion = "CREDITO" Then
                MyRowHaveCredit = True
            End If
            ' Ncontinuo True makes CargarRepPagos append instead of clearing, so the payments of
            ' all listed orders accumulate in one grid; filter 0 adds no extra filter.
            CargarRepPagos(ncaja, nusuario, nfecha1, nfecha2, Midped, Mifiscad, 0, True)
        Next
        ' One aggregated credit row for the whole date range is added only if at least one listed
        ' order is a credit sale and mnuCobrar is checked; order id 0 and an empty type select the
        ' date-range query.
        If MyRowHaveCredit = True Then
            If mnuCobrar.Checked Then
                CargarRepCredits(nusuario, ncaja, nfecha1, nfecha2, 0, "")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds DbTotalMedios from the rows currently in Dbcaja. Rows are grouped on the medium id
    ''' in column 6, column 3 (amount in the medium's currency) and column 9 (amount in base
    ''' currency) are summed, and the rate in column 10 is averaged. Example: two rows of medium 2
    ''' with base amounts 10 and -3 yield one line whose last column is 7.
    ''' </summary>
    Private Sub SumaRepPagos()
        Dim kk As Integer
        Dim MyDbArrayTotales() As Double
        Dim MyDbArrayTotales2() As Double
        Dim MyDbArrayNameMone() As String
        ' Medium ids are used directly as array slots, so ids 0 to 50 fit; a larger id throws, and
        ' the empty Catch ends the summary at that row without updating the labels.
        ReDim MyDbArrayTotales(50)
        ReDim MyDbArrayTotales2(50)
        ReDim MyDbArrayNameMone(50)
        DbTotalMedios.Rows.Clear()
        Dim TcamTotal As Double = 0.0
        Dim TotalMoneI As Double = 0
        Dim TotalMoneE As Double = 0
        Dim Tover As Integer
        Dim Dobarofake As Double
        Dim NdobaroFake2 As Double
        Try
            Tover = 0
            For kk = 0 To Dbcaja.RowCount - 1

                Dobarofake = 0

                NdobaroFake2 = 0
                ' Non-numeric amount cells count as 0; the minus prefix that CargarRepPagos writes
                ' for outgoing payments makes those amounts negative here.
                If IsNumeric(Dbcaja.Item(3, kk).Value) Then
                    Dobarofake = Dbcaja.Item(3, kk).Value
                End If
                If IsNumeric(Dbcaja.Item(9, kk).Value) Then
                    NdobaroFake2 = Dbcaja.Item(9, kk).Value
                End If
                Dim NombreMedio As String = Dbcaja.Item(1, kk).Value
                Dim n_Tipo_val As Integer = Val(Dbcaja.Item(6, kk).Value)
                Dim IncluiDa As Boolean = True

                ' Balance-in-favour consumption rows (medium 0, short detail SALDOFAVC) are
                ' totalled separately and kept out of the per-medium lines, the rate average and
                ' the grand total MyT2.
                If n_Tipo_val = 0 Then
                    Dim cod2 = Dbcaja.Item(20, kk).Value
                    If cod2 = "SALDOFAVC" Then
                        TotalMoneI += Dobarofake
                        TotalMoneE += NdobaroFake2
                        IncluiDa = False
                    End If
                End If
                If IncluiDa = True Then


                    ' The slot keeps the name of the last row seen for that id; a credit row from
                    ' CargarRepCredits lands in slot 0 under the name CREDITO (Por Cobrar).
                    MyDbArrayNameMone(n_Tipo_val) = NombreMedio
                    MyDbArrayTotales(n_Tipo_val) += Dobarofake
                    MyDbArrayTotales2(n_Tipo_val) += NdobaroFake2
                    ' Rates are summed only for included rows and divided by Tover below; for
                    ' example, rates 35, 36 and 37 over three rows average to 36.
                    TcamTotal += Dbcaja.Item(10, kk).Value

                    ' Unlinked payments (status false) are painted green; outgoing ones (DebeHaber
                    ' true) are painted coral afterwards, so a row that is both ends up coral.
                    If CBool(Dbcaja.Item(15, kk).Value) = False Then
                        ColorearUnaLinea(Dbcaja, kk, Color.GreenYellow)
                    End If
                    If CBool(Dbcaja.Item(14, kk).Value) = True Then
                        ColorearUnaLinea(Dbcaja, kk, Color.LightCoral)
                    End If
                    Tover += 1
                End If
            Next
            ' With no included rows the average rate stays 0.
            If Tover > 0 Then
                TcamTotal = TcamTotal / Tover
            End If
            Dim MyT2 As Double = 0
            Dim ItemsT2 As Integer = 1
            ' Slots are emitted in id order and numbered from 1; an empty name marks an id that
            ' never appeared.
            For kk = 0 To UBound(MyDbArrayTotales)
                If MyDbArrayNameMone(kk) = "" Then
                Else
                    DbTotalMedios.Rows.Add(ItemsT2, MyDbArrayNameMone(kk), My_Formati(MyDbArrayTotales(kk), DecTot, 1), My_Formati(MyDbArrayTotales2(kk), DecTot, 1))
                    ' The grand total adds only base-currency totals, so amounts in other
                    ' currencies enter through their converted column 9 values.
                    MyT2 += MyDbArrayTotales2(kk)
                    ItemsT2 += 1
                End If
            Next
            ' The balance-in-favour line is appended last, only for a positive incoming total, and
            ' is not part of LblMont1.
            If TotalMoneI > 0 Then
                DbTotalMedios.Rows.Add(ItemsT2, "Consumo SALDO A FAVOR", My_Formati(TotalMoneI, DecTot, 1), My_Formati(TotalMoneE, DecTot, 1))
            End If
            ' The payment count covers every grid row, including balance-in-favour and credit
            ' rows.
            Label3.Text = Dbcaja.RowCount & " Pagos registrados"
            Label4.Text = DbTotalMedios.RowCount & " Medios de Pagos Utilizados"
            Label5.Text = "Total Medios " & Mone.ToString
            LblMont1.Text = My_Formati(MyT2, DecTot, 2)
            Label6.Text = ""
            LblMOnt2.Text = ""
            ' The second-currency total converts MyT2 with the average rate computed above.
            If PvpEnOtraMOneda = True Then
                Label6.Text = "Total Medios " & Monex1.ToString
                LblMOnt2.Text = My_Formati(PriceInDifMoneyDownS(MyT2, TcamTotal), DecTot, 1)
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Fills the period presets whose texts the selection handler and Seleccionar compare against,
    ''' selects HOY and refreshes the title.
    ''' </summary>
    Friend Sub InicioReporte()
        CmbMoving.Items.Clear()
        CmbMoving.Items.Add("HOY")
        CmbMoving.Items.Add("AYER")
        CmbMoving.Items.Add("EL DIA")
        CmbMoving.Items.Add("MES ACTUAL")
        CmbMoving.Items.Add("MES ANTERIOR")
        CmbMoving.Items.Add("MES")
        CmbMoving.Items.Add("POR RANGO")
        CmbMoving.Text = "HOY"
        Seleccionar()
    End Sub

    Private Sub Cmbmoving_GotFocus(sender As Object, e As EventArgs) Handles CmbMoving.GotFocus
    End Sub

    ''' <summary>
    ''' Discards every typed character except Enter, so the period can only be picked from the list
    ''' and the texts compared elsewhere stay exact.
    ''' </summary>
    Private Sub Cmbmoving_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbMoving.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
                Exit Sub
        End Select
        e.KeyChar = Chr(0)
    End Sub

    ''' <summary>
    ''' Turns the chosen period into a date range anchored on the cash date in Main.LblFecaja.
    ''' </summary>
    Private Sub Cmbmoving_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbMoving.SelectedIndexChanged
        ' Both pickers are disabled first; each branch then re-enables only the pickers its mode
        ' lets the user edit.
        Date1.Enabled = False
        Date2.Enabled = False
        Dim e1 As Date
        Dim e2 As Date
        If CmbMoving.Text = "AYER" Then
            ' AYER is the day before the cash date, used as both start and end.
            e1 = CDate(DateAdd(DateInterval.Day, -1, CDate(Main.LblFecaja.Text)).ToString)
            e2 = e1
        ElseIf CmbMoving.Text = "EL DIA" Then
            e1 = CDate(Main.LblFecaja.Text)
            e2 = CDate(Main.LblFecaja.Text)
            Date1.Enabled = True
            Date1.Focus()
        ElseIf CmbMoving.Text = "MES ACTUAL" Then
            ' MES ACTUAL runs from day 1 of the cash month up to the cash date itself; for
            ' example, cash day 18 gives days 1 to 18.
            e1 = Inicio_del_Mes(Main.LblFecaja.Text)
            Dim FechaCaja = CDate(Main.LblFecaja.Text)
            e2 = DateSerial(FechaCaja.Year, FechaCaja.Month, FechaCaja.Day)
        ElseIf CmbMoving.Text = "MES ANTERIOR" Then
            ' Steps back one month first, then expands to that month's first and last day.
            e1 = CDate(DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text)).ToString)
            e1 = Inicio_del_Mes(e1)
            e2 = Fin_del_Mes(e1)
        ElseIf CmbMoving.Text = "MES" Then
            ' MES keeps the month currently in Date1 and covers all of it; Date1 stays editable,
            ' and Seleccionar re-derives the month end whenever it changes.
            e1 = Inicio_del_Mes(Date1.Value)
            e2 = Fin_del_Mes(e1)
            Date1.Enabled = True
            Date1.Focus()
        ElseIf CmbMoving.Text = "POR RANGO" Then
            e1 = CDate(Main.LblFecaja.Text)
            e2 = CDate(Main.LblFecaja.Text)
            Date1.Enabled = True
            Date2.Enabled = True
            Date1.Focus()
        Else
            e1 = CDate(Main.LblFecaja.Text)
            e2 = CDate(Main.LblFecaja.Text)
        End If
        ' Each assignment raises ValueChanged, which also calls Seleccionar; the explicit call
        ' below covers the case where neither value changed.
        Date1.Value = e1
        Date2.Value = e2
        Seleccionar()
    End Sub

    ''' <summary>
    ''' Builds the period text shown in LblTitular and stored in CmbMoving.Tag from the current mode
    ''' and pickers. In the EL DIA and MES modes it also keeps Date2 tied to Date1, so editing Date1
    ''' alone moves the whole range. An unrecognised mode leaves the text empty.
    ''' </summary>
    Private Sub Seleccionar(Optional Chispa As Boolean = False)
        Dim Pedi1 As String = ""
        Dim e1 As Date = Date1.Value
        If CmbMoving.Text = "HOY" Then
            Pedi1 = " De " & CmbMoving.Text & " " & "(" & Date1.Value & ")"
        ElseIf CmbMoving.Text = "AYER" Then
            Pedi1 = " De " & CmbMoving.Text & " " & "(" & Date1.Value & ")"
        ElseIf CmbMoving.Text = "EL DIA" Then
            Pedi1 = " De " & CmbMoving.Text & " " & "(" & Date1.Value & ")"
            Date2.Value = Date1.Value
        ElseIf CmbMoving.Text = "MES ACTUAL" Then
            Pedi1 = " Del Mes " & Dev_Mes(Val(e1.Month)) & " - " & e1.Year
        ElseIf CmbMoving.Text = "MES ANTERIOR" Then
            Pedi1 = " Del Mes " & Dev_Mes(Val(e1.Month)) & " - " & e1.Year
        ElseIf CmbMoving.Text = "MES" Then
            Pedi1 = " Del Mes " & Dev_Mes(Val(e1.Month)) & " - " & e1.Year
            Date2.Value = Fin_del_Mes(Date1.Value)
        ElseIf CmbMoving.Text = "POR RANGO" Then
            Pedi1 = " Por Rango" & " " & "Desde" & " " & "(" & Date1.Value & ")" & " " & "Hasta" & " " & "(" & Date2.Value & ")"
        End If
        ' The title starts from the form caption, which SetDatosIniciales sets to the caller's
        ' report title.
        LblTitular.Text = Me.Text & " " & Pedi1
        CmbMoving.Tag = Pedi1
    End Sub

    ''' <summary>
    ''' Enter moves on to Date2 when a range can be edited; otherwise it runs the report.
    ''' </summary>
    Private Sub Date1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Date1.KeyPress
        If e.KeyChar = Chr(13) Then
            If Date2.Enabled = True Then
                Date2.Focus()
            Else
                Button1.PerformClick()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on Date2 runs the report unless the form is locked.
    ''' </summary>
    Private Sub Date2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Date2.KeyPress
        If e.KeyChar = Chr(13) Then
            If Button1.Enabled = True Then
                Button1.PerformClick()
            End If

        End If
    End Sub

    Private Sub Date2_ValueChanged(sender As Object, e As EventArgs) Handles Date2.ValueChanged
        Seleccionar()
    End Sub

    Private Sub Date1_ValueChanged(sender As Object, e As EventArgs) Handles Date1.ValueChanged
        Seleccionar()
    End Sub

    ''' <summary>
    ''' Auto refresh is valid only for HOY. If the period changed while the real-time caption is
    ''' showing, the timer falls back to static mode. Otherwise each tick reloads through Button1
    ''' and toggles Label41 between dark red and white as a live indicator.
    ''' </summary>
    Private Sub Tmrefresh_Tick(sender As Object, e As EventArgs) Handles tmrefresh.Tick
        If CmbMoving.Text <> "HOY" And tlver.Text = tlvrealtime.Text Then
            tlver.Text = tlverstat.Text
            tmrefresh.Enabled = False
            Label41.ForeColor = Color.DarkRed
        Else
            ' A locked form has Button1 disabled, so no reload or blinking happens then.
            If Button1.Enabled = True Then
                PushButt1()
                If Label41.ForeColor = Color.DarkRed Then
                    Label41.ForeColor = Color.White
                Else
                    Label41.ForeColor = Color.DarkRed
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Ejecuta el evento click en el boton 1
    ''' </summary>
    Friend Sub PushButt1()
        Button1.PerformClick()
    End Sub
    ''' <summary>
    ''' Lista los nombres de las STATIONS(CAJAS REGISTRADORAS, MAQUINAS DE COBRAR)
    ''' </summary>
    Public Sub ListarEstaciones()
        ' Connection settings come from shared globals; ConnectionTimeout is in seconds.
        Dim BuilderConnection As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder With {
                .Server = Ser_localHost,
                .Database = DBGlobal,
                .UserID = UserDordaBexRoot,
                .Password = PassDordaBexRoot,
                .ConnectionTimeout = 240
            }
        Dim Cn As MySql.Data.MySqlClient.MySqlConnectionStringBuilder = BuilderConnection
        Dim Sql As String
        CmbCaja.Items.Clear()
        CmbCaja.Items.Add("Todos")
        Try
            Using Connection As New MySql.Data.MySqlClient.MySqlConnection(Cn.ToString)
                Dim Command As MySql.Data.MySqlClient.MySqlCommand
                Connection.Open()
                Sql = "select nequipo from stations order by nequipo asc"
                Command = New MySql.Data.MySqlClient.MySqlCommand(Sql, Connection)
                Using Reader = Command.ExecuteReader
                    While Reader.Read
                        CmbCaja.Items.Add(Reader.GetString("nequipo"))
                    End While
                    Connection.Close()
                End Using
            End Using
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Lista los usuarios registrados(OPERADORES)
    ''' </summary>
    Public Sub ListarOperadores()
        Dim BuilderConnection As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder With {
                .Server = Ser_localHost,
                .Database = DBGlobal,
                .UserID = UserDordaBexRoot,
                .Password = PassDordaBexRoot,
                .ConnectionTimeout = 240
            }
        Dim Cn As MySql.Data.MySqlClient.MySqlConnectionStringBuilder = BuilderConnection
        Dim Sql As String
        CmbUsuario.Items.Clear()
        ' Same pattern as ListarEstaciones, except that a failure is reported to the user.
        CmbUsuario.Items.Add("Todos")
        Try
            Using Connection As New MySql.Data.MySqlClient.MySqlConnection(Cn.ToString)
                Dim Command As MySql.Data.MySqlClient.MySqlCommand
                Connection.Open()
                Sql = "select user from usuarios order by user asc"
                Command = New MySql.Data.MySqlClient.MySqlCommand(Sql, Connection)
                Using Reader = Command.ExecuteReader
                    While Reader.Read
                        CmbUsuario.Items.Add(Reader.GetString("user"))
                    End While
                    Connection.Close()
                End Using
            End Using
        Catch ex As Exception
            MsgBox("¡Imposible cargar la lista de usuarios!" & vbNewLine & ex.Message, vbExclamation, "Error de Datos")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads from the on-screen choices plus the hidden order id, document type and filter code,
    ''' then optionally adds the credit row and recomputes totals.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Clears the pending-change flag that VerificarConten checks.
        ContenidofueCambiado = False
        CargarRepPagos(CmbCaja.Text, CmbUsuario.Text, Date1.Value, Date2.Value, Val(LblPedidoGet.Text), Val(LblTipoDoc.Text), Val(MnuFiltro.Tag), False)
        ' The credit row is skipped while a specific medium is selected, so a single-medium report
        ' holds only that medium's payments.
        If Val(LblExplicaMedioFiltro.Tag) = 0 Then
            Dim Nfiltro1 As String = DevTipoDocsOficialSTR(Val(LblTipoDoc.Text))
            If mnuCobrar.Checked Then
                CargarRepCredits(CmbUsuario.Text, CmbCaja.Text, Date1.Value, Date2.Value, Val(LblPedidoGet.Text), Nfiltro1)
            End If
        End If
        SumaRepPagos()
    End Sub

    ''' <summary>
    ''' Real-time mode is refused unless the period is HOY, the same condition Tmrefresh_Tick
    ''' enforces on each tick.
    ''' </summary>
    Private Sub Tlvrealtime_Click(sender As Object, e As EventArgs) Handles tlvrealtime.Click
        If CmbMoving.Text <> "HOY" Then
            MsgBox("¡La vista de Reporte en tiempo real solo esta permitida para Hoy!", MsgBoxStyle.Exclamation, "Vista de Reporte en Tiempo Real")
        Else
            tlver.Text = "Auto"
            tmrefresh.Enabled = True
        End If
    End Sub

    Private Sub Tlverstat_Click(sender As Object, e As EventArgs) Handles tlverstat.Click
        tlver.Text = "Static"
        tmrefresh.Enabled = False
        Label41.ForeColor = Color.DarkRed
    End Sub
    ''' <summary>
    ''' Verifica si los datos para el reporte han sido cambiados
    ''' </summary>
    Public Sub VerificarConten()
        ' Reloads only when the flag is set; Button1_Click resets it.
        If ContenidofueCambiado Then
            MsgBox("¡Han sido cambiados los parametros de consulta!", MsgBoxStyle.Information, "Actualizando contenido")
            Button1.PerformClick()
        End If
    End Sub
    ''' <summary>
    ''' Configura el grid de pago para mostrar y el grid de total medios
    ''' </summary>
    Function ConfiguraGridPagos() As Boolean
        ' Column indexes defined here are the contract for every other method. CargarRepPagos and
        ' CargarRepCredits add rows in this order; SumaRepPagos, Proceder and TlVincular_Click
        ' read cells by position; the print column lists refer to the same positions. Inserting or
        ' reordering a column shifts all of them.
        Dbcaja.Columns.Clear()
        ' The integer first argument is taken as the column name, so only the header text is
        ' visible to the user.
        Dbcaja.Columns.Add(0, "")
        Dbcaja.Columns.Add(1, "Medio")
        Dbcaja.Columns.Add(2, "Moneda")
        Dbcaja.Columns.Add(3, "Monto")
        Dbcaja.Columns.Add(4, "Referencia")
        Dbcaja.Columns.Add(5, "Categoría")
        Dbcaja.Columns.Add(6, "ID Medio")
        Dbcaja.Columns.Add(7, "Id Interno")
        Dbcaja.Columns.Add(8, "Pedido Nro.")
        Dbcaja.Columns.Add(9, "Monto en " & Mone.ToString)
        Dbcaja.Columns.Add(10, "Tasa de Cambio " & Mone.ToString)
        Dbcaja.Columns.Add(11, "Fecha")
        Dbcaja.Columns.Add(12, "Hora Transf.")
        Dbcaja.Columns.Add(13, "ID Banco")
        Dbcaja.Columns.Add(14, "DebeHaber")
        Dbcaja.Columns.Add(15, "Status")
        Dbcaja.Columns.Add(16, "Ambito")
        Dbcaja.Columns.Add(17, "Fecha Operación")
        Dbcaja.Columns.Add(18, "ID Bank Recip")
        Dbcaja.Columns.Add(19, "Telef. from")
        Dbcaja.Columns.Add(20, "Detalle")
        Dbcaja.Columns.Add(21, "IGTF")
        Dbcaja.Columns.Add(22, "Libre")
        Dbcaja.Columns.Add(23, "Inborrable")
        Dbcaja.Columns.Add(24, "TipoDoc")
        Dbcaja.Columns.Add(25, "Operador")
        Dbcaja.Columns.Add(26, "ID Caja")
        Dbcaja.Columns(1).Width = 200
        Dbcaja.Columns(2).Width = 70
        Dbcaja.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcaja.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcaja.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Hidden columns still hold the ids, flags and raw detail that totals, colouring and
        ' linking read.
        Dbcaja.Columns(0).Visible = False
        Dbcaja.Columns(6).Visible = False
        Dbcaja.Columns(7).Visible = False
        Dbcaja.Columns(14).Visible = False
        Dbcaja.Columns(15).Visible = False
        Dbcaja.Columns(16).Visible = False
        Dbcaja.Columns(21).Visible = False
        Dbcaja.Columns(22).Visible = False
        Dbcaja.Columns(23).Visible = False
        Dbcaja.Columns(24).Visible = False
        Dbcaja.Rows.Clear()

        ' Summary grid filled by SumaRepPagos: running number, medium name, total in the medium's
        ' currency and total in base currency.
        DbTotalMedios.Columns.Clear()
        DbTotalMedios.Columns.Add(0, "#")
        DbTotalMedios.Columns.Add(1, "Medio")
        DbTotalMedios.Columns.Add(2, "Total Medio")
        DbTotalMedios.Columns.Add(3, "Total " & Mone.ToString)
        DbTotalMedios.Columns(0).Width = 30
        DbTotalMedios.Columns(1).Width = 200
        DbTotalMedios.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbTotalMedios.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbTotalMedios.Rows.Clear()
    End Function

    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Realizar el ajuste de los Filtros
    ''' </summary>
    Public Sub MadeListados(ncas As Byte)
        ' Stores a filter code that Button1_Click passes to CargarRepPagos: 1 selects incoming
        ' payments (sdebehaber 0), 2 outgoing, 3 unlinked, 4 document type 4, and 5 the medium id
        ' held in LblExplicaMedioFiltro.Tag. Any other code adds no filter.
        LblExplicaMedioFiltro.Text = "Todos los medios"
        ' The medium Tag is reset to 0 for every choice; with code 5 the query uses whatever value
        ' the Tag holds when the report is next run.
        LblExplicaMedioFiltro.Tag = 0
        Select Case ncas
            Case 1
                MnuFiltro.Text = "Solo Ingresos"
            Case 2
                MnuFiltro.Text = "Solo Egresos"
            Case 3
                MnuFiltro.Text = "Desvinculados"
            Case 4
                MnuFiltro.Text = "Administrativos"
            Case 5
                MnuFiltro.Text = "Medio Específico"
                LblExplicaMedioFiltro.Text = "Medio Específico"
                SeleccionarMedio()
            Case Else
                MnuFiltro.Text = "Todo"
        End Select
        ' In case 5 the Tag is written only after the modal medium dialog has closed.
        MnuFiltro.Tag = ncas
    End Sub

    Private Sub MnuTodo_Click(sender As Object, e As EventArgs) Handles MnuTodo.Click
        MadeListados(0)
    End Sub

    Private Sub MnuIngresos_Click(sender As Object, e As EventArgs) Handles MnuIngresos.Click
        MadeListados(1)

    End Sub

    Private Sub MnuEgresos_Click(sender As Object, e As EventArgs) Handles MnuEgresos.Click
        MadeListados(2)
    End Sub

    Private Sub MnuDesvinculados_Click(sender As Object, e As EventArgs) Handles MnuDesvinculados.Click
        MadeListados(3)
    End Sub

    Private Sub AdministrativosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AdministrativosToolStripMenuItem.Click
        MadeListados(4)
    End Sub

    Private Sub MedioEspecificoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MedioEspecificoToolStripMenuItem.Click
        MadeListados(5)
    End Sub
    ''' <summary>
    ''' Seleccionar un medio especifico para trabajar ese medio
    ''' </summary>
    Public Sub SeleccionarMedio()
        ' Prepares the shared MediosPagosAdd form with fixed arguments and the operator and
        ' station of the current shift, then shows it modally, so MadeListados resumes only after
        ' it closes.
        MediosPagosAdd.PrepararlosPagos(6, 10, 0, 0, 0, 0, "", "", 0, False, False, 0, 0, 0, 0, "", 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, False)
        MediosPagosAdd.ShowDialog()
    End Sub
    ''' <summary>
    ''' Coloca el operador que debe estar en la caja correspondiente, por defecto es todos
    ''' </summary>
    Private Function TraerOperadorVinculado(nequipo As String) As Boolean
        Dim MyResul As Boolean
        If nequipo = "" Or nequipo = "Todos" Then
            MyResul = False
        Else
            Dim BuilderConnection As New MySql.Data.MySqlClient.MySqlConnectionStringBuilder With {
                .Server = Ser_localHost,
                .Database = DBGlobal,
                .UserID = UserDordaBexRoot,
                .Password = PassDordaBexRoot,
                .ConnectionTimeout = 240
            }
            Dim Cn As MySql.Data.MySqlClient.MySqlConnectionStringBuilder = BuilderConnection
            Dim Sql As String
            Dim MyDato2 As Boolean = False
            Try
                Using Connection As New MySql.Data.MySqlClient.MySqlConnection(Cn.ToString)
                    Dim Command As MySql.Data.MySqlClient.MySqlCommand
                    Connection.Open()
                    Sql = "select susuario from sesions where sestacion=@sestacion"
                    Command = New MySql.Data.MySqlClient.MySqlCommand(Sql, Connection)
                    ' The station name is bound as a parameter, not concatenated into the SQL.
                    Command.Parameters.Add(New MySql.Data.MySqlClient.MySqlParameter("@sestacion", nequipo))
                    Using Reader = Command.ExecuteReader
                        While Reader.Read
                            CmbUsuario.Text = Reader.GetString("susuario")
                            MyDato2 = True
                        End While
                        Connection.Close()
                    End Using
                End Using
                MyResul = MyDato2
            Catch ex As Exception
                MyResul = False
            End Try
        End If
        Return MyResul
    End Function
    ''' <summary>
    ''' carga los pagos en el gridview para pode luego organizarlos
    ''' </summary>
    ''' <param name="Ncaja">caja que se consulta</param>
    ''' <param name="Myusurio">nombre de usuario(operador)</param>
    ''' <param name="fecha1">Fecha inicio de los pagos a buscar</param>
    ''' <param name="fecha2">Fecha final de los pagos a buscar</param>
    ''' <param name="Idpedido">ID del pedido a buscar los pagos(solo para un pedido)</param>
    ''' <param name="Tipodoci">Tipo del Documento al que va atado los pagos(Se usa 2 parametros, Idepedido y Tipodoci)</param>
    Private Function CargarRepPagos(Ncaja As String, Myusurio As String, fecha1 As String, fecha2 As String, Idpedido As Integer, Tipodoci As Byte, nfiltro As Byte, Ncontinuo As Boolean) As Boolean
        ' Queries ispagos with filters built from the arguments and adds one Dbcaja row per
        ' payment. Returns True only when rows were found and loaded; a failed connection, query
        ' error or unconvertible value returns False.
        Dim cID_ncaja As Integer = 0
        If Ncaja = "No Aplica" Or Ncaja = "Todos" Or Ncaja = "" Then
            Ncaja = ""
        End If
        If Ncaja <> "" Then
            cID_ncaja = GetIdNombreCaja(Ncaja)
        End If
        ' ConectaLe returning 0 means no connection; the grid is left untouched in that case.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = 0 Then
            Return False
        End If
        Dim Ndate1 As Date = CDate(fecha1)
        Dim Ndate2 As Date = CDate(fecha2)
        ' The range applies to the payment date sdatepayme and includes both ends, while results
        ' are ordered by the registration date sdatepay.
        Dim fechas1 As String = "sdatepayme BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        Dim Ncw4 As String = " and suser=@suser"
        Dim NcwEquipo As String = ""
        If Myusurio = "No Aplica" Or Myusurio = "Todos" Or Myusurio = "" Then
            Ncw4 = ""
        End If
        If cID_ncaja > 0 Then
            NcwEquipo = " and sidequipo=" & cID_ncaja
        End If
        ' Single-order mode replaces the date range and operator filters with the order id and
        ' document type, but the station and type filters still apply.
        If Idpedido > 0 Then
            fechas1 = "sidped=" & Idpedido & " and stipodoc=" & Tipodoci
            Ncw4 = ""
        End If
        Dim SqlFiltro As String = ""
        If nfiltro > 0 Then
            Select Case nfiltro
                Case 1
                    SqlFiltro = " and sdebehaber=0"
                Case 2
                    SqlFiltro = " and sdebehaber=1"
                Case 3
                    SqlFiltro = " and sstatuspayme=0"
                Case 4
                    SqlFiltro = " and stipodoc=4"
                Case 5
                    ' Code 5 reads the medium id from LblExplicaMedioFiltro.Tag at query time.
                    SqlFiltro = " and sidvinccpay=" & Val(LblExplicaMedioFiltro.Tag)
            End Select
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select * from ispagos where " & fechas1 & Ncw4 & NcwEquipo & SqlFiltro & " Order By sdatepay Desc"
        ' @suser is bound on every call but only matters when the operator clause is present.
        MyCommand.Parameters.Add(New MySql.Data.MySqlClient.MySqlParameter("@suser", Myusurio))
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' The grid is cleared only after a successful fill, so a query error keeps the
            ' previous rows; in continuous mode it is never cleared, so successive calls
            ' accumulate.
            If Ncontinuo = False Then
                Dbcaja.Rows.Clear()
            End If
            Dim MyDato As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim K As Integer
                For K = 0 To MyData.Rows.Count - 1
                    ' Medium id and category are held as Byte, so values above 255 throw and end
                    ' the load through the Catch, keeping the rows added so far.
                    Dim Myidmedio As Byte = Val(MyData.Rows(K).Item("sidvinccpay").ToString)
                    Dim Mydetalle As String = MyData.Rows(K).Item("sdeta").ToString
                    Dim MyTomon As String = DevMonedaSTR(MyData.Rows(K).Item("smoneda").ToString)
                    ' smontoa feeds the base-currency column 9 and smontob the medium-currency
                    ' column 3; both are rounded through My_Formati before being formatted for
                    ' display.
                    Dim Mymonto1 As Double = MyData.Rows(K).Item("smontoa").ToString
                    Dim Mymonto2 As Double = MyData.Rows(K).Item("smontob").ToString
                    Dim Mytcambio As Double = MyData.Rows(K).Item("stcambio").ToString
                    Mymonto1 = My_Formati(Mymonto1, DecTot, 0)
                    Mymonto2 = My_Formati(Mymonto2, DecTot, 0)
                    Dim Myreff As String = MyData.Rows(K).Item("sref").ToString
                    Dim Mycategoria As Byte = MyData.Rows(K).Item("stipopago").ToString
                    Dim Myfechapago As String = FechaFormatedCustomFromYMD(MyData.Rows(K).Item("sdatepayme").ToString)
                    Dim MyHour As String = MyData.Rows(K).Item("stime_reg").ToString
                    Dim MyDateRegistro As String = FechaFormatedCustomFromYMD(MyData.Rows(K).Item("sdatepay").ToString)
                    Dim Mycontar As Byte = Val(MyData.Rows(K).Item("scontar").ToString)
                    Dim Mydebehaber As Boolean = MyData.Rows(K).Item("sdebehaber").ToString
                    Dim Myvendedor As String = MyData.Rows(K).Item("suser").ToString
                    Dim Myestacion As Integer = Val(MyData.Rows(K).Item("sidequipo").ToString)
                    Dim MyDetalleShort As String = MyData.Rows(K).Item("sdetb").ToString
                    ' Balance-in-favour rows get a readable label, while column 20 keeps the raw
                    ' SALDOFAVC code that SumaRepPagos matches.
                    If Myidmedio = 0 Then
                        If MyDetalleShort = "SALDOFAVC" Then
                            Mydetalle = "Consumo SALDO A FAVOR"
                        End If
                    End If
                    Dim Dosmas As String = ""
                    ' Outgoing payments get a leading minus on both amounts; SumaRepPagos relies
                    ' on this sign to subtract them.
                    If Mydebehaber = True Then
                        Dosmas = "-"
                    End If
                    ' Argument order must match ConfiguraGridPagos: column 11 receives the payment
                    ' date and column 17 the registration date.
                    Dbcaja.Rows.Add(
                        "",
                        Mydetalle,
                    MyTomon,
                    Dosmas & My_Formati(Mymonto2, DecTot, 1),
                    Myreff,
                    Esther.DevCategoriaMedioPagoSTR(Mycategoria),
                    Myidmedio,
                    Val(MyData.Rows(K).Item("sidpayme").ToString),
                    Val(MyData.Rows(K).Item("sidped").ToString),
                    Dosmas & My_Formati(Mymonto1, DecTot, 1),
                    My_Formati(Mytcambio, DecTot, 1),
                    Myfechapago,
                    MyHour,
                    Val(MyData.Rows(K).Item("sidbank").ToString),
                    Mydebehaber,
                    CBool(MyData.Rows(K).Item("sstatuspayme").ToString),
                    CBool(MyData.Rows(K).Item("sambito").ToString),
                    MyDateRegistro,
                    Val(MyData.Rows(K).Item("sidbankget").ToString),
                    MyData.Rows(K).Item("sphone").ToString,
                    MyDetalleShort,
                    Mycontar,
                    Val(MyData.Rows(K).Item("sfree").ToString),
                    CBool(MyData.Rows(K).Item("sinborrable").ToString),
                    Val(MyData.Rows(K).Item("stipodoc").ToString),
                    Myvendedor,
                    Myestacion
                    )
                Next
                MyDato = True
            End If
            CN_Close(CoN)
            Return MyDato
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Reacts only to a user choice made while the combo has focus, so code that sets CmbCaja.Text
    ''' does not overwrite the operator.
    ''' </summary>
    Private Sub CmbCaja_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbCaja.SelectedIndexChanged
        If CmbCaja.Focused = True Then
            If CmbCaja.Text <> "Todos" Then
                TraerOperadorVinculado(CmbCaja.Text)
            End If
        End If
    End Sub

    Private Sub ImpresionNormalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpresionNormalToolStripMenuItem.Click
        MakePrint(0, 0)
    End Sub

    Private Sub ImpresiónMinimaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImpresiónMinimaToolStripMenuItem.Click
        MakePrint(0, 1)
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        MakePrint(0, 2)
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        MakePrint(1, 0)
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        MakePrint(1, 1)
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        MakePrint(1, 2)
    End Sub

    ''' <summary>
    ''' The fiscal variant exists only for the summary report.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        MakePrint(1, 3)
    End Sub
    ''' <summary>
    ''' Realizar la impresion
    ''' </summary>
    ''' <param name="ninforme">0=Detalles,1=Resumen</param>
    ''' <param name="npan">0=Normal,1=Ticket,2=TicketMini</param>
    Private Sub MakePrint(ninforme As Byte, npan As Byte)
        ' Nothing is printed for an empty source grid; report 0 prints Dbcaja, and any other code
        ' prints DbTotalMedios.
        Dim MYra As Boolean = True
        Select Case ninforme
            Case 0
                If Dbcaja.Rows.Count = 0 Then
                    Exit Sub
                End If
                ImprimirAlla(0, MYra, npan)
            Case Else
                If DbTotalMedios.Rows.Count = 0 Then
                    Exit Sub
                End If
                ImprimirAlla(1, MYra, npan)
        End Select
    End Sub
    ''' <summary>
    ''' Parametros para el informe
    ''' </summary>
    Public Sub ImprimirAlla(i As Short, iNorma As Boolean, tipeprint As Byte)
        ' Ticket formats go to ImprimirAllaMini. The fiscal format goes to ImprimirFiscal, which
        ' receives the report index i rather than the print type and prints only for the summary
        ' (1).
        If tipeprint = 1 Then
            ImprimirAllaMini(i, iNorma, tipeprint)
            Exit Sub
        ElseIf tipeprint = 2 Then
            ImprimirAllaMini(i, iNorma, tipeprint)
            Exit Sub
        ElseIf tipeprint = 3 Then
            ImprimirFiscal(i)
            Exit Sub
        End If

        Dim Pedi1 As String = ""
        Dim MyArraymainCab As Boolean = False
        Dim MyArraymain() As Integer
        Dim MyArraymainWitch() As Integer
        Dim MyArraymainAlign() As Integer
        Dim MyArraymainColorBack() As Integer
        Dim MyArraymainContenido() As String
        Dim MyArraymainDimension() As Integer
        Dim ObjetoPrint1 As New OpcionPrint
        ' Header line describing the current selection; it is separated by dashes here and by
        ' vertical bars in the ticket and fiscal variants.
        Pedi1 = "Equipo: " & CmbCaja.Text & "-Operador: " & CmbUsuario.Text & "-Rango: " & Date1.Text & "-Hasta: " & Date2.Text & "-Filtro: " & MnuFiltro.Text


        If i = 0 Then
            ' Lists the Dbcaja column indexes to print; the width and alignment arrays need one
            ' entry per listed column.
            MyArraymain = {1, 2, 3, 4, 5, 8, 9, 10, 11, 20}
            MyArraymainWitch = {200, 50, 100, 100, 100, 50, 100, 100, 100, 150}
            MyArraymainAlign = {0, 0, 1, 0, 0, 0, 1, 1, 0, 0}
            MyArraymainColorBack = {0, 200, 50, 100, 100, 100, 50, 100, 100, 100}
            MyArraymainContenido = {"", Label3.Text, "", "", "", "", "", "", "", ""}
            MyArraymainDimension = {200, 50, 100, 100, 100, 50, 100, 100, 100}
            ObjetoPrint1.MadeReportPrinted(iNorma, Dbcaja, Dbcaja.RowCount - 1, LblTitular.Text, Pedi1, 7, 8, False, MyArraymain, MyArraymainWitch, MyArraymainColorBack, MyArraymainAlign, MyArraymainContenido, MyArraymainDimension, 0, True)
        ElseIf i = 1 Then
            ' The summary prints medium, medium total and base total; the content array carries
            ' the count label and the two grand totals.
            MyArraymain = {1, 2, 3}
            MyArraymainWitch = {400, 150, 150}
            MyArraymainAlign = {0, 1, 1}
            MyArraymainColorBack = {0, 400, 150}
            MyArraymainContenido = {Label4.Text, LblMont1.Text, LblMOnt2.Text}
            MyArraymainDimension = {210, 350, 150}
            ObjetoPrint1.MadeReportPrinted(iNorma, DbTotalMedios, DbTotalMedios.RowCount - 1, LblTitular.Text, Pedi1, 9, 10, True, MyArraymain, MyArraymainWitch, MyArraymainColorBack, MyArraymainAlign, MyArraymainContenido, MyArraymainDimension, 0, False)
        End If
    End Sub
    ''' <summary>
    ''' Realiza la impresion en formato de ticket
    ''' </summary>
    ''' <param name="i">Informe a imprimir</param>
    ''' <param name="iNorma">Impresora normal automatica</param>
    Public Sub ImprimirAllaMini(i As Short, iNorma As Boolean, tipeprint As Byte)
        Dim MyArraymain() As Integer
        Dim MyArraymainAlign() As Integer
        Dim MyArraymainWitch() As Integer
        Dim MyArraymainColorBack() As Integer
        Dim Nliney As Integer = 8
        Dim Nlinex As Integer = 7
        Dim Pedi1 As String = ""
        Pedi1 = "Equipo: " & CmbCaja.Text & "|Operador: " & CmbUsuario.Text & "|Rango: " & Date1.Text & "|Hasta: " & Date2.Text & "|Filtro: " & MnuFiltro.Text & "|"
        Dim ObjetoPrint1 As New OpcionPrint
        If i = 0 Then
            MyArraymain = {1, 2, 3, 4, 5}
            MyArraymainWitch = {230, 50, 80, 100, 100}
            MyArraymainAlign = {0, 0, 1, 0, 0}
            ' Mini tickets (type 2) use narrower widths so the same columns fit.
            If tipeprint > 1 Then
                MyArraymainWitch = {150, 40, 45, 70, 70}
            End If
            ' This array is the width list shifted right by one with 0 first; it is built after
            ' any width change so the two stay in step.
            MyArraymainColorBack = {0, MyArraymainWitch(0), MyArraymainWitch(1), MyArraymainWitch(2), MyArraymainWitch(3)}
            ObjetoPrint1.MadeReportPrinted_Mini(Dbcaja, "Detalles Financieros", Pedi1, Nliney, Nlinex, MyArraymain, MyArraymainWitch, MyArraymainColorBack, MyArraymainAlign, tipeprint)
        ElseIf i = 1 Then
            MyArraymain = {1, 2, 3}
            MyArraymainWitch = {280, 120, 120}
            MyArraymainAlign = {0, 0, 1}
            If tipeprint > 1 Then
                MyArraymainWitch = {190, 90, 90}
            End If
            MyArraymainColorBack = {0, MyArraymainWitch(0), MyArraymainWitch(1)}
            ObjetoPrint1.MadeReportPrinted_Mini(DbTotalMedios, "Totales Financieros", Pedi1, Nliney, Nlinex, MyArraymain, MyArraymainWitch, MyArraymainColorBack, MyArraymainAlign, tipeprint)
        End If
    End Sub
    ''' <summary>
    ''' Mandar a Imprimir en una fiscal
    ''' </summary>
    Public Sub ImprimirFiscal(tipeprint As Byte)
        ' Only value 1 prints anything, sending the summary grid's medium, medium total and base
        ' total columns with widths 30, 35 and 35; other values reach no printer.
        Dim MyArraymain() As Integer = {0, 1, 3, 5}
        Dim MyArraymainWitch() As Integer = {0, 1, 3, 5}

        Dim Pedi1 As String = ""
        Pedi1 = "Equipo: " & CmbCaja.Text & "|Operador: " & CmbUsuario.Text & "|Rango: " & Date1.Text & "|Hasta: " & Date2.Text & "|Filtro: " & MnuFiltro.Text & "|"
        Dim Fisol As New Fiscales
        Select Case tipeprint
            Case 1
                MyArraymain = {1, 2, 3}
                MyArraymainWitch = {30, 35, 35}
                Fisol.Set_PrintCosas(ImpFact.ToString, Pedi1, LblTitular.Text, MyArraymain, MyArraymainWitch, DbTotalMedios)
        End Select
    End Sub
    ''' <summary>
    ''' Pending-change flag read by VerificarConten and cleared whenever Button1_Click reloads.
    ''' </summary>
    Dim ContenidofueCambiado As Boolean = False
    Private Sub Dbcaja_Click(sender As Object, e As EventArgs) Handles Dbcaja.Click
        Proceder()
    End Sub
    Private Sub Dbcaja_KeyUp(sender As Object, e As KeyEventArgs) Handles Dbcaja.KeyUp
        Proceder()
    End Sub
    ''' <summary>
    ''' Remembers the selected row in Slrow1 and enables the link button only when that row's Status
    ''' column 15 is false, meaning the payment is unlinked. Runs on click and on every key release,
    ''' so arrow navigation also updates it.
    ''' </summary>
    Private Sub Proceder()
        If Dbcaja.Rows.Count < 1 Then
            Exit Sub
        End If
        Slrow1 = Dbcaja.CurrentRow.Index
        TlVincular.Enabled = False
        If CBool(Dbcaja.Item(15, Slrow1).Value) = False Then
            TlVincular.Enabled = True
        End If
    End Sub

    Private Sub TlVincular_Click(sender As Object, e As EventArgs) Handles TlVincular.Click
        Dim dialogresul As Int16 = MsgBox("¿Desea vincular este medio? ", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Medio no vinculado")
        If dialogresul = vbNo Then
            Exit Sub
        End If
        ' Seguro receives a description built from the medium id and amount; HrespA, read right
        ' after the call, decides whether the link dialog opens.
        Seguro(15, "Vincular o eliminar medio de pago ID " & Dbcaja.Item(6, Slrow1).Value & " Por " & Dbcaja.Item(3, Slrow1).Value)
        If HrespA = True Then
            With VincularMedioPago
                ' Passes the selected row's currency, amount, document type, internal id,
                ' undeletable flag, bank id, DebeHaber flag, operation date, category and raw
                ' detail to VincularMedioPago.
                .SetInfoData("Vincular Medio", Dbcaja.Item(2, Slrow1).Value, Dbcaja.Item(3, Slrow1).Value, Val(Dbcaja.Item(24, Slrow1).Value), Val(Dbcaja.Item(7, Slrow1).Value), Val(Dbcaja.Item(23, Slrow1).Value), Val(Dbcaja.Item(13, Slrow1).Value), Dbcaja.Item(14, Slrow1).Value, Dbcaja.Item(17, Slrow1).Value, Dbcaja.Item(5, Slrow1).Value, Dbcaja.Item(20, Slrow1).Value)
                .ShowDialog()
                ' Reloads after the modal dialog closes so colours and totals reflect the change,
                ' unless the form is locked.
                If Button1.Enabled = True Then
                    Button1.PerformClick()
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Disposing on close releases the form, so the next use starts with freshly built grids and
    ''' filters.
    ''' </summary>
    Private Sub Rfinanciero_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Lookup that turns a category number into the text shown in column 5.
    ''' </summary>
    Private ReadOnly Esther As New Prod_listados
    Friend SuperArray() As String
    ''' <summary>
    ''' carga las cuentas por cobrar de una venta a credito.
    ''' </summary>
    ''' <param name="Myusurio">nombre de usuario(operador)</param>
    ''' <param name="fecha1">Fecha inicio de los pagos a buscar</param>
    ''' <param name="fecha2">Fecha final de los pagos a buscar</param>
    ''' <param name="Ipedido">ID del pedido a buscar los pagos(solo para un pedido)</param>
    ''' <param name="fTipoDoc">Tipo del Documento al que va atado los pagos, solo para credito SAL(Salida de mercancia) COB(Cobranza), se usa el filtro solo si Ipedido > 0</param>
    Friend Function CargarRepCredits(Myusurio As String, MyCajaEquipo As String, fecha1 As String, fecha2 As String, Ipedido As Integer, fTipoDoc As String) As Boolean
        ' Adds at most one summary row to Dbcaja for credit sales in the ventas table, summing
        ' ftotal and averaging fameri over the matching sales. Example: credit sales of 100 and
        ' 50, where only the first has fameri 36, give a total of 150 and a rate of 36.
        Dim Ndate1 As Date = CDate(fecha1)
        Dim Ndate2 As Date = CDate(fecha2)
        Dim ID_ncaja As Integer = 0
        ' Station names are normalised as in CargarRepPagos, but here the name itself is matched
        ' against fequipo; the numeric id is only written into column 26.
        If MyCajaEquipo = "No Aplica" Or MyCajaEquipo = "Todos" Or MyCajaEquipo = "" Then
            MyCajaEquipo = ""
        End If
        If MyCajaEquipo <> "" Then
            ID_ncaja = GetIdNombreCaja(MyCajaEquipo)
        End If
        ' The range applies to the sale date fdate, inclusive, not to payment dates.
        Dim fechas1 As String = "fdate BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        Dim Ncw4 As String = " and fuser=@fuser"
        If Myusurio = "No Aplica" Or Myusurio = "Todos" Or Myusurio = "" Then
            Ncw4 = ""
        End If

        Dim NcwEquipo As String = ""
        If MyCajaEquipo <> "" Then
            If MyCajaEquipo <> "Todos" Then
                NcwEquipo = " and fequipo=@fequipo"
            End If
        End If
        Dim Nfiltro As String = ""
        ' Single-order mode matches the order id and binds fTipoDoc as ftipo. Otherwise fTipoDoc
        ' values 1, 2 and 4 restrict the query to COB, SAL or ADM, and any other value adds no
        ' type filter.
        If Ipedido > 0 Then
            fechas1 = "fpedid=" & Ipedido & " and ftipo=@ftipo"
            Ncw4 = ""
        Else
            Select Case fTipoDoc
                Case 1
                    Nfiltro = " and ftipo='COB'" 'COBRANZAS
                Case 2
                    Nfiltro = " and ftipo='SAL'"
                Case 4
                    Nfiltro = " and ftipo='ADM'"
            End Select
        End If
        ' The connection is opened only after the SQL text is built; a failed connection returns
        ' False without adding a row.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = 0 Then
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select ftotal,fameri from ventas where fcondicion='CREDITO' and " & fechas1 & Ncw4 & NcwEquipo & Nfiltro
        ' All three parameters are bound on every call; only those whose placeholder appears in
        ' the SQL take effect.
        MyCommand.Parameters.Add(New MySql.Data.MySqlClient.MySqlParameter("@fuser", Myusurio))
        MyCommand.Parameters.Add(New MySql.Data.MySqlClient.MySqlParameter("@fequipo", MyCajaEquipo))
        MyCommand.Parameters.Add(New MySql.Data.MySqlClient.MySqlParameter("@ftipo", fTipoDoc))
        Dim Dtotal As Double = 0
        Dim DTotaldolar As Double = 0
        Dim Dveces As Integer = 0
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim MyDato As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim K As Integer
                For K = 0 To MyData.Rows.Count - 1
                    Dim Mymonto1 As Double = MyData.Rows(K).Item("ftotal").ToString
                    Dim Mymonto1x As Double = 0
                    ' Empty or non-numeric fameri values are left out of both the rate sum and the
                    ' count.
                    If IsNumeric(MyData.Rows(K).Item("fameri").ToString) Then Mymonto1x = MyData.Rows(K).Item("fameri").ToString : Dveces += 1
                    Dtotal += Mymonto1
                    DTotaldolar += Mymonto1x
                Next
            End If
            CN_Close(CoN)
            ' A row is added only when the summed total is positive. A zero or negative total adds
            ' nothing, and the function returns False. Dveces counts only the sales with a rate;
            ' with none the rate is 0.
            If Dtotal > 0 Then
                Dim mytcambio As Double = If(Dveces > 0, DTotaldolar / Dveces, 0)

                ' The same total fills both the medium and base-currency columns, so the credit
                ' adds to LblMont1 in SumaRepPagos. Status True keeps the row uncoloured and not
                ' linkable, and medium id 0 with detail CREDITO groups it into slot 0. Both date
                ' columns get fecha2, and the time comes from Main.lblhora.
                Dbcaja.Rows.Add("",
                            "CREDITO (Por Cobrar)",
                            Mone.ToString,
                            My_Formati(Dtotal, DecTot, 1),
                            "",
                            Esther.DevCategoriaMedioPagoSTR(0),
                            0,
                            0,
                            Ipedido,
                            My_Formati(Dtotal, DecTot, 1),
                            My_Formati(mytcambio, DecTot, 1),
                            fecha2,
                      Main.lblhora.Text,
                            0,
                            False,
                            True,
                            False,
                      fecha2,
                            0,
                            "",
                            "CREDITO",
                            0,
                            0,
                            False,
                            0,
                            Myusurio,
                            ID_ncaja
                            )
                MyDato = True
            End If
            Return MyDato
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Setea el filtro para incluir todos los creditos por pasar
    ''' </summary>
    Private Sub mnuCobrar_Click(sender As Object, e As EventArgs) Handles mnuCobrar.Click
        ' Toggles the check by hand; Button1_Click and PseudoAlfortFinanciero read Checked to
        ' decide whether the credit row is added.
        If mnuCobrar.CheckState = CheckState.Checked Then
            mnuCobrar.CheckState = CheckState.Unchecked
        Else
            mnuCobrar.CheckState = CheckState.Checked
        End If
    End Sub
    ''' <summary>
    ''' Exportara el contenido de los pagos en un archivo
    ''' </summary>
    Private Sub DetallesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DetallesToolStripMenuItem.Click
        ' Exports the detail grid with a tab separator whichever extension is chosen; any
        ' exception is silently ignored.
        If Dbcaja.Rows.Count = 0 Then Exit Sub
        Dim df As New SaveFileDialog()
        df.Title = "Exportar Informe financiero"
        df.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If df.ShowDialog() = DialogResult.OK Then
                Dim ixyt As Boolean = ExportarReporteS(Dbcaja, Me.Text, df.FileName, "", vbTab, False)
                If ixyt Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Exportara el contenido de los totales de pagos en un archivo
    ''' </summary>
    Private Sub ResumenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResumenToolStripMenuItem.Click
        ' Same export as the detail menu, but for the summary grid.
        If DbTotalMedios.Rows.Count = 0 Then Exit Sub
        Dim df As New SaveFileDialog()
        df.Title = "Exportar Informe financiero"
        df.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If df.ShowDialog() = DialogResult.OK Then
                Dim ixyt As Boolean = ExportarReporteS(DbTotalMedios, Me.Text, df.FileName, "", vbTab, False)
                If ixyt Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Function ValidarEstructura() As Boolean
        CmbCaja.Text = "Todos"
        CmbUsuario.Text = "Todos"
        Button1.PerformClick()
        If Dbcaja.RowCount = 0 Then
            Return False
        End If
        MsgBox("¡Informe en proceso de desarrollo!", MsgBoxStyle.Information, "En construcción")
    End Function

    Private Sub ToolStripMenuItem7_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem7.Click
        ' The three menu entries share this check and do nothing further.
        If ValidarEstructura() = False Then
            Exit Sub
        End If
    End Sub

    Private Sub ToolStripMenuItem8_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem8.Click
        If ValidarEstructura() = False Then
            Exit Sub
        End If
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        If ValidarEstructura() = False Then
            Exit Sub
        End If
    End Sub
End Class
