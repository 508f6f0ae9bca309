' Records extraordinary expense withdrawals and browses the ones already recorded in a grid for a
' chosen station, operator, period and display currency. SetDatosIniciales prepares the form: it
' fills the station and operator lists and the currency buttons, then runs the first search
' through PulsarBusqueda. Every filter change ends in BuscarDocEgresos, which rebuilds the grid
' from negative 'ADM' rows in ventas and then has SumaRep recompute the total label. TlNew and
' TlProcesar switch the form into entry mode and back. The grid's hidden order column lets
' TlseeDoc reopen a stored receipt, and the grid feeds the export and print routines.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.Drawing.Printing

Public Class EgresoGastoExt
    ''' <summary>
    ''' Set once the Seguro check in TlNew_Click succeeds and never cleared, so the check runs at
    ''' most once while this form instance lives.
    ''' </summary>
    Dim YaLOgueada As Boolean = False
    ''' <summary>
    ''' Grid row index that TlseeDoc_Click reads; SelecHistoric sets it and BuscarDocEgresos resets
    ''' it to 0 whenever the grid is rebuilt.
    ''' </summary>
    Dim Slrow3 As Integer = 0
    Private Sub mnuisok_Click(sender As System.Object, e As System.EventArgs) Handles mnuisok.Click
        Me.Close()
    End Sub

    Private Sub EgresoGastoExt_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' The expense currency list always starts with the base currency Mone; Monex1 and Monex2 are
    ''' added only when their text is not empty, and the base currency is preselected.
    ''' </summary>
    Private Sub EgresoGastoExt_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Label86.BackColor = MyColorDordaBex
        Call RestableceTablelay(False)
        cmbmonedagasto.Items.Clear()
        cmbmonedagasto.Items.Add(Mone.ToString)
        If Monex1.ToString <> "" Then
            cmbmonedagasto.Items.Add(Monex1.ToString)
        End If
        If Monex2.ToString <> "" Then
            cmbmonedagasto.Items.Add(Monex2.ToString)
        End If
        cmbmonedagasto.Text = Mone.ToString
        ' The fiscal-printer menu entry is enabled only when the shared Pfiscal flag is set;
        ' nothing on this form disables it again.
        If Pfiscal = True Then
            EquipoFiscalToolStripMenuItem.Enabled = True
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        mnuisok.PerformClick()
    End Sub

    ''' <summary>
    ''' Keeps the amount box numeric: a dot or comma is first replaced by whatever Cambiadecimales
    ''' maps it to, then only backspace, Enter, dot, comma and digits pass, and any other key
    ''' becomes Chr(0), which the TextBox drops.
    ''' </summary>
    Private Sub txtvalorgasto_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtvalorgasto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case Chr(8), Chr(13), Chr(46), Chr(44), "0" To "9" ' Your desired characters in here, Char 8 is Backspace.
            Case Else
                e.KeyChar = Chr(0) 'Ignore all other keys.
        End Select

        ' Enter leaves the amount box for the toolbar, so Enter in the detail box and then Enter
        ' here moves the user from detail to amount to the toolbar.
        If e.KeyChar = Chr(13) Then
            ToolHead.Focus()
        End If
    End Sub

    Private Sub txtdetalle_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdetalle.KeyPress
        If e.KeyChar = Chr(13) Then
            txtvalorgasto.Focus()
        End If
    End Sub
#Region "Nuevaset"

    ''' <summary>
    ''' Saves the expense through PrepararDocsEgresosNew; an amount that is not numeric or not above
    ''' zero leaves monto at 0 and the handler does nothing, with no message.
    ''' </summary>
    Private Sub TlAdd_Click(sender As Object, e As System.EventArgs) Handles TlProcesar.Click
        Dim monto As Double = 0

        If IsNumeric(txtvalorgasto.Text) Then monto = txtvalorgasto.Text
        If monto > 0 Then
            ' An amount typed in another currency is converted with that currency's collection
            ' rate before saving, for example 10 units at a rate of 50 through PriceInDifMoneyUPS,
            ' while the currency ID passed below still names the currency chosen in the combo.
            If cmbmonedagasto.Text <> Mone.ToString Then 'Convertir
                monto = PriceInDifMoneyUPS(monto, DevMonedaValorcambioDeCobroDBL(cmbmonedagasto.Text))

            End If

            PrepararDocsEgresosNew(0, 5, 1, _
                              monto, _
                              "Egreso extraordinario por Gasto", _
                              txtdetalle.Text, _
                              "", _
                               Main.LblFecaja.Text, 0, 0, 0, 0, 0, _
                               False, 0, "", _
                                DevMonedaID(cmbmonedagasto.Text), CmbUsuario.Text, CmbCaja.Text, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)
            ' The grid is refreshed before the entry controls are reset, so the new withdrawal
            ' shows up if it falls inside the current filters.
            Call PulsarBusqueda()
            ToolStrip2.Enabled = True
            txtdetalle.Clear()
            txtvalorgasto.Clear()
            TlNew.Enabled = True
            ' Disabling TlProcesar ends entry mode, which SelecHistoric and TlseeDoc_Click check
            ' before allowing a row to be opened.
            TlProcesar.Enabled = False
            RestableceTablelay(False)
        End If

    End Sub
    ''' <summary>
    ''' Enters entry mode: on the first use only, it calls Seguro and continues only if the shared
    ''' HrespA flag is True after that call; otherwise the form stays as it was.
    ''' </summary>
    Private Sub TlNew_Click(sender As Object, e As System.EventArgs) Handles TlNew.Click
        If YaLOgueada = False Then
            Seguro(111, "Egreso por Gasto Extraordinario")
            If HrespA = True Then
                YaLOgueada = True
            Else
                Exit Sub
            End If
        End If

        ToolStrip2.Enabled = False
        ' Shows the entry panel and disables the station and operator combos, so the filters
        ' cannot change while an expense is being typed.
        RestableceTablelay(True)
        TlNew.Enabled = False
        txtdetalle.Clear()
        txtvalorgasto.Clear()
        cmbmonedagasto.Text = cmbmonedagasto.Text
        TlProcesar.Enabled = True
        NlockUsers(False)
        txtdetalle.Focus()
    End Sub

#End Region

    ''' <summary>
    ''' Shows or hides the entry area: True enables Panel3 and gives row 0 of TableLayoutPanel3 a
    ''' height of 56; False collapses that row to 0 and disables the panel.
    ''' </summary>
    Sub RestableceTablelay(ant As Boolean)
        Panel3.Enabled = ant
        If ant = True Then
            TableLayoutPanel3.RowStyles(0).Height = 56
        Else
            TableLayoutPanel3.RowStyles(0).Height = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills the station filter from the stations table using a connection built from the shared
    ''' server, database and account globals.
    ''' </summary>
    Sub ListarEstaciones()
        Dim builder As New MySqlConnectionStringBuilder

        builder.Server = Ser_localHost
        builder.Database = DBGlobal
        builder.UserID = UserDordaBexRoot
        builder.Password = PassDordaBexRoot
        builder.ConnectionTimeout = 240

        CmbCaja.Items.Clear()
        CmbCaja.Items.Add("Todos")
        Try
            Using connection As New MySqlConnection(builder.ToString)
                connection.Open()
                Dim tsql As String = "select nequipo from stations order by nequipo asc"
                Dim command As New MySqlCommand(tsql, connection)
                Using reader As MySqlDataReader = command.ExecuteReader()
                    While reader.Read()
                        CmbCaja.Items.Add(reader.GetString("nequipo"))
                    End While
                    connection.Close()
                End Using
            End Using

        Catch ex As Exception
            MsgBox("¡Imposible listar las estaciones!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Estaciones")

        End Try
    End Sub

    Sub ListarOperadores()
        Dim builder As New MySqlConnectionStringBuilder

        builder.Server = Ser_localHost
        builder.Database = DBGlobal
        builder.UserID = UserDordaBexRoot
        builder.Password = PassDordaBexRoot
        builder.ConnectionTimeout = 240

        CmbUsuario.Items.Clear()
        CmbUsuario.Items.Add("Todos")
        Try
            Using connection As New MySqlConnection(builder.ToString)
                connection.Open()
                Dim tsql As String = "select user from usuarios order by user asc"
                Dim command As New MySqlCommand(tsql, connection)
                Using reader As MySqlDataReader = command.ExecuteReader()
                    While reader.Read()
                        CmbUsuario.Items.Add(reader.GetString("user"))
                    End While
                    connection.Close()
                End Using
            End Using

        Catch ex As Exception
            MsgBox("¡Imposible listar los operadores!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Operadores")

        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's seven columns. Code elsewhere reads them by position: 2 is the amount
    ''' summed by SumaRep, 4 is the order number TlseeDoc opens, and 0 to 3 are the printed columns.
    ''' </summary>
    Function ConfiguraGridPagos() As Boolean
        DbTrasancciones.Columns.Clear()

        DbTrasancciones.Columns.Add(0, "Fecha")
        DbTrasancciones.Columns.Add(1, "Concepto de Egresos")
        DbTrasancciones.Columns.Add(2, "Monto")
        DbTrasancciones.Columns.Add(3, "Tipo Doc.")
        DbTrasancciones.Columns.Add(4, "Pedido")
        DbTrasancciones.Columns.Add(5, "Moneda")
        DbTrasancciones.Columns.Add(6, "T. Cambio")

        DbTrasancciones.Columns(1).Width = 200

        DbTrasancciones.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The order and currency columns stay in the grid so code can read them, but they are
        ' hidden from the user.
        DbTrasancciones.Columns(4).Visible = False
        DbTrasancciones.Columns(5).Visible = False
        DbTrasancciones.Rows.Clear()

    End Function

    ''' <summary>
    ''' The call order matters: the grid columns must exist and LblMoneda must be set by
    ''' InicioKitMonedas before PulsarBusqueda runs at the end.
    ''' </summary>
    Friend Sub SetDatosIniciales(ByVal nopcioneLock As Boolean, ByVal ncaja As String, ByVal nusuario As String, ByVal nifecha1 As String, ByVal Nmoneda As String)
        Call ConfiguraGridPagos()
        Call ListarEstaciones()
        Call ListarOperadores()
        Call InicioKitMonedas()
        CmbCaja.Text = ncaja
        CmbUsuario.Text = nusuario
        ' NlockUsers passes nopcioneLock straight to Enabled, so a True value hides the entry
        ' buttons and leaves the station and operator combos enabled for browsing, while False
        ' disables those combos.
        If nopcioneLock = True Then
            TlNew.Visible = False
            TlProcesar.Visible = False
        End If
        If ncaja = "" Then
            CmbCaja.Text = "Todos"
        End If
        If nusuario = "" Then
            CmbUsuario.Text = "Todos"
        End If
        Call NlockUsers(nopcioneLock)
        lbladonde.Text = "Hoy"
        cmbmonedagasto.Text = Nmoneda

        Call PulsarBusqueda()
    End Sub

    Sub NlockUsers(ByVal Truep As Boolean)
        CmbCaja.Enabled = Truep
        CmbUsuario.Enabled = Truep
    End Sub

    ''' <summary>
    ''' Sums column 2 over every row, counting a cell only if IsNumeric accepts its formatted text,
    ''' and shows the result in LblMoneda's currency.
    ''' </summary>
    Sub SumaRep()
        Dim i As Integer
        Dim Entra As Double = 0
        Dim total As Integer = DbTrasancciones.RowCount - 1
        For i = 0 To total
            Dim montoc As Double = 0
            If IsNumeric(DbTrasancciones.Item(2, i).Value) Then
                montoc = DbTrasancciones.Item(2, i).Value
            End If
            Entra = Entra + montoc

        Next
        Label12.Text = "Total Comprobantes de Egreso"
        lblentra1.Text = My_Formati(Entra, DecTot, 1)
        Label42.Text = LblMoneda.Text
    End Sub

    ''' <summary>
    ''' nopciones takes the period text held in lbladonde. "Esta semana" and "Este Mes" select a
    ''' date range; any other text, including "Hoy", matches only the cash date shown in
    ''' Main.LblFecaja. Returns True when at least one row was loaded.
    ''' </summary>
    Private Function BuscarDocEgresos(ByVal ncaja As String, ByVal nuser As String, ByVal npfecha1 As String, ByVal nopciones As String, ByVal Lamoneda As String) As Boolean
        'Pedidos del usuario 
        Dim adicional As String = ""
        Dim fechaDesde As String = ""
        Dim fechaHasta As String = ""
        Dim nfecha1 As Date = npfecha1
        Dim nfechainc As Date = nfecha1
        ' Builds day/month/year strings with two-digit padding, so month 3 becomes "03";
        ' FechaFormatedYMD then converts them into the form used by fdate in the query.
        Dim nfechainicio As String = "01/" & Format(nfecha1.Month, "00") & "/" & nfecha1.Year
        Dim nfecha As String = Fin_del_Mes(Format(nfechainc.Day, "00") & "/" & Format(nfechainc.Month, "00") & "/" & nfechainc.Year)
        ' The week range starts 7 days before npfecha1 and ends at the cash date shown in
        ' Main.LblFecaja.
        If nopciones = "Esta semana" Then
            Dim percalen As Date = DateAdd(DateInterval.Day, -7, nfechainc)
            nfechainicio = Format(percalen.Day, "00") & "/" & Format(percalen.Month, "00") & "/" & percalen.Year
            nfecha = Main.LblFecaja.Text

            fechaDesde = FechaFormatedYMD(nfechainicio)
            fechaHasta = FechaFormatedYMD(nfecha)
            adicional = " and fdate BETWEEN @fdesde and @fhasta"
        ElseIf nopciones = "Este Mes" Then
            fechaDesde = FechaFormatedYMD(nfechainicio)
            fechaHasta = FechaFormatedYMD(nfecha)
            adicional = " and fdate BETWEEN @fdesde and @fhasta"
        Else
            nfechainicio = Main.LblFecaja.Text
            fechaDesde = FechaFormatedYMD(nfechainicio)
            adicional = " and fdate=@fdesde"
        End If
        Dim builder As New MySqlConnectionStringBuilder

        builder.Server = Ser_localHost
        builder.Database = DBGlobal
        builder.UserID = UserDordaBexRoot
        builder.Password = PassDordaBexRoot
        builder.ConnectionTimeout = 240

        ' The grid is cleared before the query. If the query fails, it stays empty, the error is
        ' shown and the total is summed again from the empty grid.
        DbTrasancciones.Rows.Clear()
        ' Clearing the grid invalidates any stored selection, so the index goes back to 0 and the
        ' document button is disabled until SelecHistoric runs again.
        Slrow3 = 0
        TlseeDoc.Enabled = False
        Dim Referania1 As Boolean = False
        Dim Adicional2 As String = ""
        If nuser <> "" And nuser <> "Todos" Then Adicional2 = Adicional2 & " and fuser=@fuser"
        If ncaja <> "" And ncaja <> "Todos" Then Adicional2 = Adicional2 & " and fequipo=@fequipo"

        Try
            Using connection As New MySqlConnection(builder.ToString)
                connection.Open()
                ' Expense withdrawals are stored as 'ADM' rows with a negative ftotal; results
                ' come newest first.
                Dim tsql As String = "select fmensaje,ftipo,fpedid" & vbCrLf & ",fdate,fameri,fempty2,ftotal from ventas where ftipo='ADM' and ftotal<0" & adicional & Adicional2 & " Order By fdate Desc"
                Dim command As New MySqlCommand(tsql, connection)
                ' All four parameters are added every time, even those that the assembled SQL does
                ' not reference.
                command.Parameters.AddWithValue("@fdesde", fechaDesde)
                command.Parameters.AddWithValue("@fhasta", fechaHasta)
                command.Parameters.AddWithValue("@fuser", nuser)
                command.Parameters.AddWithValue("@fequipo", ncaja)
                Using reader As MySqlDataReader = command.ExecuteReader()
                    While reader.Read
                        ' Amounts are shown as positive, so a stored -250 appears as 250.
                        Dim MontoX As Double = Math.Abs(reader.GetDouble("ftotal"))
                        Dim factorcambio As Double = 0
                        Dim factorcambio2 As Double = 0
                        If Not reader.IsDBNull(reader.GetOrdinal("fameri")) Then factorcambio = reader.GetDouble("fameri")
                        If Not reader.IsDBNull(reader.GetOrdinal("fempty2")) Then factorcambio2 = reader.GetDouble("fempty2")
                        ' In the base currency, the amount stays as stored and fameri is only
                        ' displayed as the rate. For Monex2 the rate comes from fempty2 instead.
                        ' If the row's rate is 0 or NULL, DevMonedaValorcambioInternaDBL supplies
                        ' the current internal rate.
                        Dim exchanger As Double = factorcambio
                        If Lamoneda <> Mone.ToString Then
                            If Lamoneda = Monex2.ToString Then exchanger = factorcambio2
                            If exchanger = 0 Then exchanger = DevMonedaValorcambioInternaDBL(Lamoneda)
                            ' A zero amount skips the division. Otherwise, for example, 250 at a
                            ' rate of 50 becomes 5, rounded by My_Formati to DecTot decimals.
                            Select Case MontoX
                                Case 0
                                Case Else
                                    MontoX = My_Formati(MontoX / exchanger, DecTot, 0)
                            End Select


                        End If
                        ' Columns follow ConfiguraGridPagos. The currency column receives Mone on
                        ' every row, whichever currency is displayed.
                        DbTrasancciones.Rows.Add(FechaFormatedCustomFromYMD(reader.GetString("fdate")), _
                                                 reader.GetString("fmensaje"), _
                                                 My_Formati(MontoX, DecTot, 1), _
                                                 reader.GetString("ftipo"), _
                                                 reader.GetString("fpedid"), _
                                                 Mone.ToString, My_Formati(exchanger, DecTot, 1))
                        Referania1 = True
                    End While
                    connection.Close()
                End Using
            End Using
            Call SumaRep()
            BuscarDocEgresos = Referania1
        Catch ex As Exception
            MsgBox("¡Imposible consultar los egresos!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Egresos")
            ' After a failure the grid is already empty, so SumaRep sets the total to zero rather
            ' than leaving the previous total shown.
            Call SumaRep()
            BuscarDocEgresos = False
        End Try
    End Function
    ''' <summary>
    ''' The three period items only change the period text in lbladonde; BuscarDocEgresos turns that
    ''' text into a date range.
    ''' </summary>
    Private Sub HoyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HoyToolStripMenuItem.Click
        lbladonde.Text = "Hoy"
        PulsarBusqueda()
    End Sub

    Private Sub EstaSemanaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EstaSemanaToolStripMenuItem.Click
        lbladonde.Text = "Esta semana"
        PulsarBusqueda()
    End Sub

    Private Sub MesActualToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles MesActualToolStripMenuItem.Click
        lbladonde.Text = "Este Mes"
        PulsarBusqueda()
    End Sub
#Region "Exportar a exel"


    ''' <summary>
    ''' Exports only when the grid has rows. The footer passed to ExportarReporteS is a line break,
    ''' a tab, the total from lblentra1 and another tab, and a tab is the separator in both file
    ''' types offered.
    ''' </summary>
    Private Sub CmdExport_Click(sender As System.Object, e As System.EventArgs) Handles CmdExport.Click
        If DbTrasancciones.RowCount = 0 Then Exit Sub
        Dim save As New SaveFileDialog

        save.Title = "Exportar Informe "
        save.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If save.ShowDialog() = DialogResult.OK Then
                If ExportarReporteS(DbTrasancciones, "Historico de Egresos", save.FileName, Chr(13) & Chr(10) & Chr(9) & lblentra1.Text & Chr(9), Chr(9), False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")

                Else
                    MsgBox("¡Imposible exportar información!", MsgBoxStyle.Exclamation, "Exportar")
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

#End Region

    Private Sub TLImprimir_Click(sender As System.Object, e As System.EventArgs)
        If DbTrasancciones.RowCount = 0 Then Exit Sub
    End Sub

    ''' <summary>
    ''' Each currency button copies its caption to LblMoneda, which BuscarDocEgresos receives as the
    ''' display currency and SumaRep shows next to the total.
    ''' </summary>
    Private Sub Tlmonea_Click(sender As System.Object, e As System.EventArgs) Handles tlmonea.Click
        LblMoneda.Text = tlmonea.Text
        Call PulsarBusqueda()
    End Sub
    Private Sub Tlmoneb_Click(sender As System.Object, e As System.EventArgs) Handles tlmoneb.Click
        LblMoneda.Text = tlmoneb.Text
        Call PulsarBusqueda()
    End Sub
    Private Sub Tlmonec_Click(sender As System.Object, e As System.EventArgs) Handles tlmonec.Click
        LblMoneda.Text = tlmonec.Text
        Call PulsarBusqueda()
    End Sub
    ''' <summary>
    ''' BuscarDocEgresos already reports its own failures in a message box, so the Boolean result is
    ''' not acted on here.
    ''' </summary>
    Sub PulsarBusqueda()
        If BuscarDocEgresos(CmbCaja.Text, CmbUsuario.Text, Main.LblFecaja.Text, lbladonde.Text, LblMoneda.Text) = False Then

        End If
    End Sub
    ''' <summary>
    ''' Hides the second and third currency buttons when the currency has no name or a collection
    ''' rate of 0. Tlmonsel is disabled when PvpEnOtraMOneda is False.
    ''' </summary>
    Sub InicioKitMonedas()
        tlmonea.Text = Mone.ToString
        LblMoneda.Text = Mone.ToString
        tlmoneb.Text = Monex1.ToString
        tlmonec.Text = Monex2.ToString
        If Monex1.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex1.ToString) = 0 Then
            tlmoneb.Visible = False
        End If
        If Monex2.ToString = "" Or DevMonedaValorcambioDeCobroDBL(Monex2.ToString) = 0 Then
            tlmonec.Visible = False
        End If
        If PvpEnOtraMOneda = False Then
            Tlmonsel.Enabled = False
        End If

    End Sub

#Region "Impresiones"
    ''' <summary>
    ''' npan selects the layout: 0 normal, 1 and 2 through ImprimirAllaMini, 3 fiscal. The report
    ''' index passed on is always 0.
    ''' </summary>
    Private Sub MakePrint(ByVal npan As Byte)
        Dim Norma As Boolean = True
        If DbTrasancciones.Rows.Count = 0 Then Exit Sub
        Call ImprimirAlla(0, Norma, npan)
    End Sub
    ''' <summary>
    ''' Layouts 1 and 2 go to ImprimirAllaMini, and layout 3 goes to ImprimirFiscal with i. Because
    ''' MakePrint always passes 0 as i, ImprimirFiscal takes its case 0.
    ''' </summary>
    Sub ImprimirAlla(ByVal i As Short, ByVal iNorma As Boolean, ByVal tipeprint As Byte)
        'tipeprint var= 0 ->normal/1-> MIni
        If tipeprint = 1 Then
            Call ImprimirAllaMini(i, iNorma, tipeprint)
            Exit Sub
        Else
            If tipeprint = 2 Then
                Call ImprimirAllaMini(i, iNorma, tipeprint)
                Exit Sub
            Else
                If tipeprint = 3 Then
                    Call ImprimirFiscal(i)


                    Exit Sub
                End If
            End If
        End If

        ' The normal layout prints grid columns 0 to 3, and its heading line repeats the total
        ' label, currency and amount shown under the grid.
        Dim Columnas As Integer() 'Solo mostrar este numero de Columnas
        Dim Anchos As Integer()
        Dim PosicionX As Integer()
        Dim Alineacion As Integer()
        Dim soloshijo As Boolean = False
        Dim cabeceras As String()
        Dim cabeceras_anchos As Integer()

        Dim ofic As New OpcionPrint
        Dim otitleD As String = ""

        otitleD = "Estación: " & CmbCaja.Text & "|" & "Operador: " & CmbUsuario.Text & "|" & "Fecha: " & Main.LblFecaja.Text & "|" & "Periodo: " & lbladonde.Text & "|"


        If i = 0 Then
            Columnas = {0, 1, 2, 3}
            Anchos = {100, 400, 120, 120}
            PosicionX = {0, 100, 400, 120}
            Alineacion = {0, 0, 1, 1}
            cabeceras = {Label12.Text & " " & Label42.Text & " " & lblentra1.Text, "", "", ""}
            cabeceras_anchos = {300, 380, 0, 0}
            ' The header string joins station, operator, cash date and period with "|" between
            ' them. The row count passed is the index of the last row.
            Call ofic.MadeReportPrinted(iNorma, DbTrasancciones, DbTrasancciones.RowCount - 1, "Transacciones de " & CmbCaja.Text & " - " & CmbUsuario.Text, otitleD, 7, 8, soloshijo, Columnas, Anchos, PosicionX, Alineacion, cabeceras, cabeceras_anchos, 0, False)
        End If

    End Sub
    ''' <summary>
    ''' Mini layouts print columns 0 to 3. Layout 1 uses widths 50, 530, 100, 100 with the values 7
    ''' and 6. Any tipeprint above 1 narrows the widths to 40, 150, 90, 90 with 6 and 5.
    ''' </summary>
    Sub ImprimirAllaMini(ByVal i As Short, ByVal iNorma As Boolean, ByVal tipeprint As Byte)
        Dim Columnas As Integer() 'Solo mostrar este numero de Columnas
        Dim Anchos As Integer()
        Dim PosicionX As Integer()
        Dim Alineacion As Integer()
        Dim CAPALGRID As Integer = 8
        Dim NCOLUMNAS As Integer = 7
        Dim otitleD As String = ""

        otitleD = "Estación: " & CmbCaja.Text & "|" & "Operador: " & CmbUsuario.Text & "|" & "Fecha: " & Main.LblFecaja.Text & "|" & "Periodo: " & lbladonde.Text & "|"
        Dim ofic As New OpcionPrint

        If i = 0 Then
            CAPALGRID = 7
            NCOLUMNAS = 6
            Columnas = {0, 1, 2, 3}
            Anchos = {50, 530, 100, 100}
            PosicionX = {0, 0, 1, 1}
            If tipeprint > 1 Then
                Anchos = {40, 150, 90, 90}
                CAPALGRID = 6
                NCOLUMNAS = 5
            End If
            ' Built from the first three widths, so for layout 2 it holds 0, 40, 150, 90.
            Alineacion = {0, Anchos(0), Anchos(1), Anchos(2)}
            Call ofic.MadeReportPrinted_Mini(DbTrasancciones, "Transacciones", otitleD, CAPALGRID, NCOLUMNAS, Columnas, Anchos, Alineacion, PosicionX, tipeprint)
        End If

    End Sub
    ''' <summary>
    ''' Only case 0 prints: it sends columns 0 to 3 with widths 10, 40, 20, 10 to the printer named
    ''' in ImpFact, and the initial column and width arrays are replaced before use.
    ''' </summary>
    Sub ImprimirFiscal(ByVal tipeprint As Byte)
        Dim Columnas As Integer() = {0, 1, 3, 5} 'Solo mostrar este numero de Columnas
        Dim Anchos As Integer() = {0, 1, 3, 5}
        Dim Encabezado As String = ""
        Dim otitleD As String = "Estación: " & CmbCaja.Text & "|" & "Operador: " & CmbUsuario.Text & "|" & "Fecha: " & Main.LblFecaja.Text & "|" & "Periodo: " & lbladonde.Text & "|"
        Dim Fiscal As New Fiscales

        Select Case tipeprint
            Case 0
                Encabezado = "TRANSACCIONES"
                Columnas = {0, 1, 2, 3}
                Anchos = {10, 40, 20, 10}
                Call Fiscal.Set_PrintCosas(ImpFact.ToString, otitleD, Encabezado, Columnas, Anchos, DbTrasancciones)
        End Select
    End Sub

    Private Sub ImpresionNormalToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImpresionNormalToolStripMenuItem.Click
        Call MakePrint(0)
    End Sub

    Private Sub ImpresiónMinimaToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ImpresiónMinimaToolStripMenuItem.Click
        Call MakePrint(1)
    End Sub

    Private Sub EquipoFiscalToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EquipoFiscalToolStripMenuItem.Click
        Call MakePrint(3)
    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Call MakePrint(2)
    End Sub
#End Region

    ''' <summary>
    ''' Searches only when the combo has focus, so Text assignments made from code, such as those in
    ''' SetDatosIniciales, do not each start a query.
    ''' </summary>
    Private Sub CmbCaja_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbCaja.SelectedIndexChanged
        If Not CmbCaja.Focused Then Exit Sub
        Call PulsarBusqueda()
    End Sub

    Private Sub CmbUsuario_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles CmbUsuario.SelectedIndexChanged
        If Not CmbUsuario.Focused Then Exit Sub
        Call PulsarBusqueda()
    End Sub

    ''' <summary>
    ''' Clicks and key presses in the grid both record the current row for the document button.
    ''' </summary>
    Private Sub DbTrasancciones_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DbTrasancciones.KeyUp
        Call SelecHistoric()
    End Sub

    Private Sub DbTrasancciones_Click(sender As Object, e As System.EventArgs) Handles DbTrasancciones.Click
        Call SelecHistoric()
    End Sub


    ''' <summary>
    ''' Does nothing during entry mode (TlProcesar enabled) or on an empty grid; otherwise it
    ''' remembers the current row and enables TlseeDoc.
    ''' </summary>
    Sub SelecHistoric()
        If DbTrasancciones.Rows.Count = 0 Then
            Exit Sub
        End If
        If TlProcesar.Enabled = True Then
            Exit Sub
        End If
        Slrow3 = DbTrasancciones.CurrentRow.Index
        TlseeDoc.Enabled = True
    End Sub

    ''' <summary>
    ''' Reads the hidden order column of the remembered row. A value that is not numeric, or that is
    ''' 0, shows the invalid-order message. Any other order is loaded as an 'ADM' document and shown
    ''' in the EmiteRecibos dialog, but only if MostrarReciboHistorico returns True.
    ''' </summary>
    Private Sub TlseeDoc_Click(sender As System.Object, e As System.EventArgs) Handles TlseeDoc.Click
        If DbTrasancciones.Rows.Count = 0 Then
            Exit Sub
        End If
        If TlProcesar.Enabled = True Then
            Exit Sub
        End If

        Dim PedTo As Integer = 0
        If IsNumeric(DbTrasancciones.Item(4, Slrow3).Value) Then PedTo = Val(DbTrasancciones.Item(4, Slrow3).Value)
        Select Case PedTo
            Case 0
                MsgBox("¡Imposible mostrar el Documento seleccionado!", MsgBoxStyle.Exclamation, "Pedido inválido")
            Case Else
                If MostrarReciboHistorico(PedTo, "0", "ADM", 1) = True Then
                    EmiteRecibos.ShowDialog()
                Else
                    MsgBox("¡Imposible mostrar el Documento seleccionado!", MsgBoxStyle.Exclamation, "Datos no encontrados")
                End If

        End Select
    End Sub

End Class
