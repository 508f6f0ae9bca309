' Backs a cash-register session form: it loads a saved reconciliation history from a text file,
' sets the session buttons and status labels from a numeric state code, and reconciles declared
' amounts against database totals. ComprobarLaCosa calls ObtenerMontodeMedio once per DbCuadre row
' and then decides an overall verdict. The fund increase, decrease and extraordinary-withdrawal
' actions all check the session label, open a dialog and then reload through
' TraerDatosdeOperadoresyEquipos. The export and print paths branch on the shared view index
' Ydondestoy to pick one of five grids, and print mode 0–3 selects the full, compact or fiscal
' layout.
Partial Public Class CajaInfp
    Inherits Form


    ''' <summary>
    ''' Rebuilds DbHistoricCuadre from the history file for one user/station key and stamp. Returns
    ''' False when the file is missing or reading fails; on True the grid is filled and the totals
    ''' are recalculated.
    ''' </summary>
    Friend Function AbrirInfOHistoricNew(ByVal nfechaA As String, ByVal nCombinaUserStation As String) As Boolean

        ' The grid is cleared before the file check, so a missing file leaves it empty rather than
        ' showing the previous history.
        DbHistoricCuadre.Rows.Clear()
        ' Removes the date and time separators, spaces, dots and the letters a, p and m, so an
        ' am/pm stamp becomes a digit string that can be used in a file name.
        Dim nfechaB As String = nfechaA.Replace("/", "").Replace(":", "").Replace("-", "").Replace("a", "").Replace("p", "").Replace("m", "").Replace(" ", "").Replace(".", "")
        nfechaB = nfechaB.Trim
        ' The path is RutaMain, then EmpFolder, then "Servicios\wNOpe_", then the user/station
        ' key, then the digit stamp, then ".hab".
        Dim srut As String = (RutaMain.ToString & EmpFolder & "Servicios\" & "wNOpe_" & nCombinaUserStation & nfechaB & ".hab")
        If My.Computer.FileSystem.FileExists(srut) = False Then Return False
        Try
            Dim idatos As String
            ' Uses legacy file number 1, so this handle cannot be shared with other code that
            ' opens number 1 at the same time.
            FileOpen(1, srut, OpenMode.Input)
            While Not EOF(1)
                idatos = LineInput(1)
                ' Only lines that begin with this marker character are data rows; every other line
                ' is skipped.
                If Strings.Left(idatos, 1) = "Ã" Then
                    Dim idatoSplit() As String = Split(Mid(idatos, 2), "|")
                    ' Requires at least five fields (indexes 0–4); a sixth field is optional and
                    ' becomes an empty note when absent.
                    If UBound(idatoSplit) > 3 Then
                        ' Fields 0–3 fill the first four columns, column 4 starts with the error
                        ' icon, field 4 goes into column 5 and the optional field 5 into column 6;
                        ' Rows.Add returns the new row index used next.
                        Dim nRow As Integer = DbHistoricCuadre.Rows.Add(idatoSplit(0), idatoSplit(1), idatoSplit(2), idatoSplit(3), My.Resources._error, idatoSplit(4), If(UBound(idatoSplit) > 4, idatoSplit(5), ""))
                        ' The icon switches to accept only when the stored status text is exactly
                        ' "OK".
                        If idatoSplit(4) = "OK" Then DbHistoricCuadre.Item(4, nRow).Value = My.Resources.accept
                    End If
                End If
            End While
            FileClose(1)
            ' Totals are recalculated only after every row has been loaded.
            SumaCuadreHist()
            Return True

        Catch ex As Exception
            ' Rows added before the failure stay in the grid, and the handle is closed before
            ' returning False.
            FileClose(1) : Return False
        End Try

    End Function


    ''' <summary>
    ''' Sets the start/end/pause buttons and the session label from the state code inlll: 1 active,
    ''' 0 finished, 2 paused, 99 unknown, any other value available.
    ''' </summary>
    Public Sub StatusOperadoresLocal(ByVal inlll As Short)

        ' Every button starts disabled, so each branch only needs to enable the buttons that apply
        ' to it.
        tlstart.Enabled = False : tlend.Enabled = False : tlpausa.Enabled = False
        Dim mEstationEnuso As Boolean = ObtieneStatusSesionEstacionPrevius(CmbEstation.Text, CmbOperador.Text)
        ' A station already in use by another session overrides the state code and leaves all
        ' three buttons disabled.
        If mEstationEnuso Then
            lblSessonActive.Text = "Estacion en Uso"
        Else
            ' Code 99 returns before CambiaStatusTexto, so the operator status text is not
            ' refreshed in that case.
            If inlll = 99 Then lblSessonActive.Text = "No Determinada" : Exit Sub
            If inlll = 1 Then
                tlend.Enabled = True : tlpausa.Enabled = True
                lblSessonActive.Text = "Activa"
            ElseIf inlll = 0 Then
                tlstart.Enabled = True : tlstart.Text = "Iniciar"
                lblSessonActive.Text = "Finalizada"
            ElseIf inlll = 2 Then
                ' A paused session can be resumed with the start button, now labelled "Continuar",
                ' or ended.
                tlstart.Enabled = True : tlend.Enabled = True : tlstart.Text = "Continuar"
                lblSessonActive.Text = "en Pausa"
            Else
                tlstart.Enabled = True : tlstart.Text = "Nueva"
                lblSessonActive.Text = "Disponible"
            End If
            CambiaStatusTexto()
        End If

    End Sub

    ''' <summary>
    ''' Maps the numeric operator status label to colored text. Val gives 0 for text that is not
    ''' numeric, so blank or unknown values fall into "Finalizado".
    ''' </summary>
    Public Sub CambiaStatusTexto()

        Select Case Val(lblstatusoperador.Text)
            Case 1
                LblStatusText.Text = "Iniciado" : LblStatusText.ForeColor = Color.DarkGreen
            Case 2
                LblStatusText.Text = "En Pausa" : LblStatusText.ForeColor = Color.Red
            Case Else
                LblStatusText.Text = "Finalizado" : LblStatusText.ForeColor = Color.Black
        End Select

    End Sub


    Private Sub Tlupdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlupdate.Click
        ' Refreshing is ignored while the reconciliation edit tool is disabled.
        If Not TlEditCuadre.Enabled Then Exit Sub
        TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)
    End Sub


    ''' <summary>
    ''' Returns the net smontob total for one payment method, station and currency over a date
    ''' range. Returns -1 when the connection fails or fecha1 is empty, and 0 on a query failure.
    ''' </summary>
    Private Function ObtenerMontodeMedio(ByVal Myusurio As String, ByVal IDCaja As Integer, ByVal IDPago As Integer, ByVal fecha1 As String, ByVal fecha2 As String, ByVal idMOneda As Byte) As Double

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return -1
        If fecha1 = "" Then Return -1

        ' An empty end date gives a single-day range.
        If fecha2 = "" Then fecha2 = fecha1
        Dim dfechas As Date = CDate(fecha1)
        Dim dfechas2 As Date = CDate(fecha2)
        Dim sfecha As String = " and sdatepayme BETWEEN @fecha1 and @fecha2"
        Dim sfechaF As String = ""
        ' Payment id 0 is further restricted to rows whose sdetb is SALDOFAVC.
        If IDPago = 0 Then sfechaF = " and sdetb='SALDOFAVC'"
        Dim susers As String = " and suser=@suser"
        ' These three user values drop the user filter, so the total covers every user; @suser is
        ' still added below but is not used by the query.
        If Myusurio = "No Aplica" Or Myusurio = "Todos" Or Myusurio = "" Then susers = ""
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The dates and user are bound as parameters; the station, payment id and currency are
        ' numeric values placed directly in the SQL text.
        MyCommand.CommandText = "select smoneda,smontoa,smontob,sdebehaber from ispagos where sidvinccpay=" & IDPago & " and stipodoc<6  and sidequipo=" & IDCaja & " and smoneda=" & idMOneda & sfecha & susers & sfechaF
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fecha1", FechaFormatedYMD(fecha1))
        MyCommand.Parameters.AddWithValue("@fecha2", FechaFormatedYMD(fecha2))
        MyCommand.Parameters.AddWithValue("@suser", Myusurio)
        MyAdapter.SelectCommand = MyCommand
        Dim montop1 As Double = 0.0, montop2 As Double = 0.0
        Try

            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    Dim Nmoneda As String = DevMonedaSTR(CInt(MyData.Rows(i)("smoneda").ToString))
                    Dim montos1 As Double = CDbl(MyData.Rows(i)("smontob").ToString)
                    Dim Ndebehaber As Boolean = CBool(MyData.Rows(i)("sdebehaber").ToString)
                    Dim sibesos As String = ""
                    If Ndebehaber Then sibesos = "-"
                    ' A true sdebehaber flag puts a minus sign in front of the amount. For
                    ' example, rows of 100 (false) and 30 (true) give 100 - 30 = 70.
                    montop1 += CDbl(sibesos & montos1)

                Next
            End If
            CN_Close(CoN)
            ' montop2 is assigned only here, so the Catch branch returns 0 even when some rows
            ' were summed.
            montop2 = montop1
            Return montop2

        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN) : Return montop2
        End Try

    End Function

    ''' <summary>
    ''' Compares each declared amount in DbCuadre with the system total and fills the system amount
    ''' (column 5), the icon (column 4) and the difference text (column 6), then sets the overall
    ''' verdict.
    ''' </summary>
    Private Sub ComprobarLaCosa()

        pict1.Image = My.Resources._error
        lblcomprueba.Text = "Sin Comprobar"
        Dim totalS As Double = 0.0, totalSistem As Double = 0.0
        Dim ncaja As Integer = 0
        ' With no operator selected the station id stays 0, so the queries look for station 0.
        If CmbOperador.Text <> "" Then ncaja = GetIdNombreCaja(CmbEstation.Text)
        For i As Integer = 0 To DbCuadre.Rows.Count - 1

            Dim nmontoa As Double = 0.0
            ' Column 3 holds the declared amount; a value that is not numeric counts as 0.
            If IsNumeric(DbCuadre.Item(3, i).Value) Then nmontoa = DbCuadre.Item(3, i).Value
            Dim nNmoneda As String = DbCuadre.Item(2, i).Value
            ' The first ten characters of the session start label are used as both ends of the
            ' range, so only that day's payments are counted.
            Dim tlfecha As String = Strings.Left(lblinicia.Text, 10)
            Dim tlfecha2 As String = tlfecha
            ' Column 0 carries the payment-method id and column 2 the currency name, which
            ' DevMonedaID turns back into an id.
            Dim nmontosis As Double = ObtenerMontodeMedio(CmbOperador.Text, ncaja, Val(DbCuadre.Item(0, i).Value), tlfecha, tlfecha2, DevMonedaID(nNmoneda))
            Dim mmm As String = "OK"
            nmontosis = My_Formati(nmontosis, DecTot, 0)
            nmontoa = My_Formati(nmontoa, DecTot, 0)
            ' Negative results, including the -1 failure value, are treated as zero.
            If nmontosis < 0 Then nmontosis = 0
            DbCuadre.Item(5, i).Value = My_Formati(nmontosis, DecTot, 1)
            Try
                If nmontosis = nmontoa Then
                    DbCuadre.Item(4, i).Value = My.Resources.accept
                Else
                    DbCuadre.Item(4, i).Value = My.Resources._error
                    ' Declared more than the system gives "Sobran"; for example, declared 120
                    ' against system 100 gives "Sobran 20". The opposite case gives "Faltan" with
                    ' the positive gap.
                    If nmontosis < nmontoa Then
                        mmm = "Sobran " & My_Formati((nmontoa - nmontosis), DecTot, 1)
                    Else
                        mmm = "Faltan " & My_Formati((nmontosis - nmontoa), DecTot, 1)
                    End If
                End If

            Catch ex As Exception

            End Try
            totalS += nmontoa
            totalSistem += nmontosis
            DbCuadre.Item(6, i).Value = mmm

        Next
        Dim hayn As Boolean = False
        If DbCuadre.Rows.Count > 0 Then
            If totalS > 0 Then
                ' The verdict compares only the totals and needs a positive declared total, so a
                ' surplus of 20 in one row and a shortage of 20 in another still give "Excelente",
                ' while an all-zero reconciliation never does.
                If totalS = totalSistem Then hayn = True

            End If
        End If
        If hayn Then
            pict1.Image = My.Resources.accept
            lblcomprueba.Text = "Excelente"

        Else
            pict1.Image = My.Resources._error
            lblcomprueba.Text = "Con Detalles"

        End If
    End Sub

    ''' <summary>
    ''' Needs an active session (a nonzero session id label), a Yes answer and Seguro's
    ''' authorization, which is read back through HrespA. It then opens the adjustment dialog in
    ''' mode 1 with a zero limit and reloads the station data afterwards.
    ''' </summary>
    Private Sub AumentarFondoDeCaja(ByVal Nmoneda As Byte)

        If Val(lblidsesion.Text) = 0 Then MsgBox("¡No existe una Sesión activa!", MsgBoxStyle.Exclamation, "Sesión no Activa") : Exit Sub

        Dim mensaje As String = CStr(MsgBox("¿Confirme que desea Aumentar el Fondo fijo de Caja en " & DevMonedaSTR(Nmoneda) & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aumentar fondo de fijo de caja en " & DevMonedaSTR(Nmoneda)))
        If mensaje = vbNo Then Exit Sub
        ' Seguro reports its result through the shared HrespA flag, so that flag must be read
        ' right after this call.
        Seguro(111, "Aumentar fondo de caja")
        If Not HrespA Then Exit Sub
        MsgBox("!El monto de fondo de caja a determinar es de caracter nominal informativo!", MsgBoxStyle.Exclamation, "Fondo fijo de caja")
        TdeudaAjuste.SetInfoData(1, 0, "Establecer fondo de caja", "Monto Total", "Monto Limite", DevMonedaSTR(Nmoneda), 0.0, 0.0, False, True, 0)
        TdeudaAjuste.ShowDialog()
        TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)
    End Sub

    ''' <summary>
    ''' Puts the amount in one of three currency slots (1 into the dollar slot, 2 into the third,
    ''' any other value into the base slot) and returns whether AddFondoaCajaEquipo succeeded. For
    ''' example, type 2 with 50 sends 0, 0, 50.
    ''' </summary>
    Friend Function Set_Aumentar_DisminuirFondoCaja(ByVal NtipoMonedal As Byte, ByVal NmontoAdd As Double, ByVal esimbol As Char, ByVal DescriptionStr As String) As Boolean
        Dim MontoBS As Double = 0.0, montodolar As Double = 0.0, monto3 As Double = 0.0
        If NtipoMonedal = 1 Then
            montodolar = NmontoAdd
        ElseIf NtipoMonedal = 2 Then
            monto3 = NmontoAdd
        Else
            MontoBS = NmontoAdd
        End If
        Set_Aumentar_DisminuirFondoCaja = False
        If AddFondoaCajaEquipo(CmbEstation.Text, CmbOperador.Text, esimbol, MontoBS, montodolar, monto3, DescriptionStr) Then Set_Aumentar_DisminuirFondoCaja = True
    End Function
    ''' <summary>
    ''' Like the increase action, but it also needs a linked operator and a nonzero fund in the
    ''' chosen currency, and it passes that fund to the dialog as the current balance.
    ''' </summary>
    Private Sub DisminuirFondoDeCaja(ByVal Nmoneda As Byte)

        If Val(lblidsesion.Text) = 0 Then MsgBox("¡No existe una Sesión activa!", MsgBoxStyle.Exclamation, "Sesión no Activa") : Exit Sub

        Dim musur As String = CmbOperador.Text
        If musur = "" Then MsgBox("¡No hay ningún Usuario Vinculado!", MsgBoxStyle.Exclamation, "Sin usuario vinculado") : Exit Sub
        Dim masunu As Boolean = False
        Dim mDispone As Double = CDbl(txtfondocaja1.Text)
        ' Currency 1 reads txtfondocaja2, currency 2 reads txtfondocaja3 and any other value reads
        ' txtfondocaja1; a zero value blocks the decrease.
        If Nmoneda = 1 Then
            If CDbl(txtfondocaja2.Text) = 0 Then masunu = True
            mDispone = CDbl(txtfondocaja2.Text)
        ElseIf Nmoneda = 2 Then
            If CDbl(txtfondocaja3.Text) = 0 Then masunu = True
            mDispone = CDbl(txtfondocaja3.Text)
        Else
            If CDbl(txtfondocaja1.Text) = 0 Then masunu = True
            mDispone = CDbl(txtfondocaja1.Text)
        End If
        If masunu Then MsgBox("¡No hay fondo de caja " & DevMonedaSTR(Nmoneda) & " disponible para disminuir!", MsgBoxStyle.Exclamation, "Monto inválido") : Exit Sub

        Dim mensaje As String = CStr(MsgBox("¿Confirme que desea Disminuir el Fondo fijo de Caja en " & DevMonedaSTR(Nmoneda) & "?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Aumentar fondo fijo de caja en " & DevMonedaSTR(Nmoneda)))
        If mensaje = vbNo Then Exit Sub
        Seguro(111, "Disminuir fondo de caja")
        If Not HrespA Then Exit Sub
        TdeudaAjuste.SetInfoData(2, 0, "Disminuir fondo fijo de caja", "Monto a Disminuir", "Saldo Actual", DevMonedaSTR(Nmoneda), 0.0, mDispone, False, True, 0)
        TdeudaAjuste.ShowDialog()
        TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)

    End Sub
    ''' <summary>
    ''' Needs an active session and operator, opens the expense dialog for the current station,
    ''' operator, cash date and base currency, then reloads the data.
    ''' </summary>
    Private Sub RetirarSaldoExtraordinario()

        If Val(lblidsesion.Text) = 0 Then MsgBox("¡No existe una Sesión activa!", MsgBoxStyle.Exclamation, "Sesión no Activa") : Exit Sub
        If CmbOperador.Text = "" Then MsgBox("¡No hay ningún Usuario Vinculado!", MsgBoxStyle.Exclamation, "Sin usuario vinculado") : Exit Sub

        EgresoGastoExt.SetDatosIniciales(False, CmbEstation.Text, CmbOperador.Text, Main.LblFecaja.Text, Mone.ToString)
        EgresoGastoExt.ShowDialog()
        TraerDatosdeOperadoresyEquipos(CmbEstation.Text, CmbOperador.Text)

    End Sub
    ''' <summary>
    ''' Exports the grid for the current view (1 transactions, 2 cash count, 3 shift history, 5
    ''' reconciliation history, any other value current reconciliation) and does nothing when that
    ''' grid is empty.
    ''' </summary>
    Private Sub Tlexport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tlexport.Click

        If Ydondestoy = 1 And DbTrasancciones.Rows.Count = 0 Then Exit Sub
        ' In view 2 this checks Dbcash, the same grid the Select below checks for that export.
        If Ydondestoy = 2 And Dbcash.Rows.Count = 0 Then Exit Sub

        Select Case Ydondestoy
            Case 1 : If DbTrasancciones.Rows.Count = 0 Then Exit Sub
            Case 2 : If Dbcash.Rows.Count = 0 Then Exit Sub
            Case 3 : If DbHistoric.Rows.Count = 0 Then Exit Sub
            Case 5 : If DbHistoricCuadre.Rows.Count = 0 Then Exit Sub
            Case Else : If DbCuadre.Rows.Count = 0 Then Exit Sub
        End Select


        Dim print As New SaveFileDialog
        print.Title = "Exportar Informe "
        ' Both filter choices go to the same ExportarReporteS call with a tab separator; only the
        ' chosen file name differs.
        print.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Dim tpex As Boolean = False
        Try
            ' Cancelling the dialog ends the export without any message.
            If print.ShowDialog() <> DialogResult.OK Then Exit Sub


            Dim icantidadm As Boolean = True
            Select Case Ydondestoy
                Case 1
                    If DbTrasancciones.Rows.Count = 0 Then Exit Sub
                    tpex = ExportarReporteS(DbTrasancciones, "Transacciones de Estación " & CmbEstation.Text & " " & CmbOperador.Text, print.FileName, "", vbTab, False)
                Case 2
                    If Dbcash.Rows.Count = 0 Then Exit Sub
                    tpex = ExportarReporteS(Dbcash, "Calculo de Billetes " & CmbEstation.Text & " " & CmbOperador.Text, print.FileName, "", vbTab, False)
                Case 3 : tpex = ExportarReporteS(DbHistoric, "Histórico de Turnos " & CmbEstation.Text & " " & CmbOperador.Text, print.FileName, "", vbTab, False)
                Case 5 : tpex = ExportarReporteS(DbHistoricCuadre, "Cuadre Histórico de Caja " & CmbEstation.Text & " " & CmbOperador.Text, print.FileName, "", vbTab, False)
                Case Else : tpex = ExportarReporteS(DbCuadre, "Cuadre de Caja " & CmbEstation.Text & " " & CmbOperador.Text, print.FileName, "", vbTab, False)
            End Select
            If tpex Then
                MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
            Else
                MsgBox("Imposible Exportar archivo", MsgBoxStyle.Exclamation, "No Encontrado")
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Turns the view index into a report index (view 1→0, 2→2, 3→3, 5→4, any other→1), skips empty
    ''' grids and forwards the print mode npan.
    ''' </summary>
    Private Sub MakePrint(ByVal npan As Byte)

        Dim iNorma As Boolean = True
        Select Case Ydondestoy
            Case 1
                If DbTrasancciones.Rows.Count = 0 Then Exit Sub
                ImprimirAlla(0, iNorma, npan)
            Case 2
                If Dbcash.Rows.Count = 0 Then Exit Sub
                ImprimirAlla(2, iNorma, npan)
            Case 3
                If DbHistoric.Rows.Count = 0 Then Exit Sub
                ImprimirAlla(3, iNorma, npan)
            Case 5
                If DbHistoricCuadre.Rows.Count = 0 Then Exit Sub
                ImprimirAlla(4, iNorma, npan)
            Case Else
                If DbCuadre.Rows.Count = 0 Then Exit Sub
                ImprimirAlla(1, iNorma, npan)
        End Select

    End Sub

    ''' <summary>
    ''' Print modes 1 and 2 use the compact layout, mode 3 the fiscal device and any other mode the
    ''' full report. The report index i keeps its meaning in every path; for example, i=1 is the
    ''' current reconciliation in both ImprimirAllaMini and ImprimirFiscal case 1.
    ''' </summary>
    Public Sub ImprimirAlla(ByVal i As Short, ByVal iNorma As Boolean, ByVal tipeprint As Byte)
        If tipeprint = 1 Then
            ImprimirAllaMini(i, iNorma, tipeprint)
        ElseIf tipeprint = 2 Then
            ImprimirAllaMini(i, iNorma, tipeprint)
        ElseIf tipeprint = 3 Then
            ImprimirFiscal(CByte(i))
        Else
            Dim llopciones() As Integer, sizes() As Integer, block() As Integer, vPosP() As Integer
            Dim p_head_80 As Boolean = False
            Dim infcompany() As String, tsiz() As Integer

            ' The info lines below are separated by "|" and hold the station, operator, start and
            ' end.
            Dim gg As New OpcionPrint
            Dim infoexper As String = "Estación: " & CmbEstation.Text & "|" & "Operador: " & CmbOperador.Text & "|" & "Inicio: " & lblinicia.Text & "|" & "Finalización: " & lbltermina.Text & "|"
            If i = 0 Then
                ' llopciones lists the grid columns to print and sizes their widths; vPosP starts
                ' at 0 and then repeats the previous column's width, so {400,70,120,120} gives
                ' {0,400,70,120}.
                llopciones = {0, 1, 2, 3}
                sizes = {400, 70, 120, 120}
                vPosP = {0, 400, 70, 120}
                block = {0, 0, 1, 1}
                ' The footer text per column holds the inflow and outflow totals in the three
                ' currencies.
                infcompany = {"Entradas: " & lblentra1.Text & " " & Mone.ToString & " / " & lblentra2.Text & " " & Monex1.ToString & " / " & lblentra3.Text & " " & Monex2.ToString, "Salidas: " & lblsale1.Text & " " & Mone.ToString & " / " & lblsale2.Text & " " & Monex1.ToString & " / " & lblsale3.Text & " " & Monex2.ToString & " **** ", "", ""}
                tsiz = {300, 380, 0, 0}
                gg.MadeReportPrinted(iNorma, DbTrasancciones, DbTrasancciones.RowCount - 1, "Transacciones de " & CmbOperador.Text & " - " & CmbOperador.Text, infoexper, 7, 8, False, llopciones, sizes, vPosP, block, infcompany, tsiz, 0, False)

            ElseIf i = 1 Then  'cuadre
                ' Skips column 0, the payment id, and column 4, the icon image set by
                ' ComprobarLaCosa.
                llopciones = {1, 2, 3, 5, 6}
                sizes = {300, 50, 100, 100, 150}
                vPosP = {0, 300, 50, 100, 100}
                block = {0, 0, 1, 1, 0}
                infcompany = {"", "", "", "", ""}
                tsiz = {300, 50, 100, 100, 150}
                gg.MadeReportPrinted(iNorma, DbCuadre, DbCuadre.RowCount - 1, "Cuadre de caja " & CmbOperador.Text & " - " & CmbOperador.Text, infoexper, 7, 8, False, llopciones, sizes, vPosP, block, infcompany, tsiz, 0, False)
            ElseIf i = 2 Then 'Denominacion
                llopciones = {0, 1, 2}
                sizes = {200, 100, 100}
                vPosP = {0, 200, 100}
                block = {0, 1, 1}
                infcompany = {"", lblcantbilletes.Text, LblTotaldenomina.Text}
                tsiz = {200, 100, 100}
                gg.MadeReportPrinted(iNorma, Dbcash, Dbcash.RowCount - 1, "Denominación " & CmbMedio.Text, infoexper, 7, 8, False, llopciones, sizes, vPosP, block, infcompany, tsiz, 0, False)
            ElseIf i = 3 Then
                llopciones = {0, 1, 2}
                sizes = {200, 200, 200}
                vPosP = {0, 200, 200}
                block = {0, 0, 0}
                infcompany = {"", "", ""}
                tsiz = {200, 100, 100}
                gg.MadeReportPrinted(iNorma, DbHistoric, DbHistoric.RowCount - 1, "Histórico de Turnos " & CmbOperador.Text & " - " & CmbOperador.Text, infoexper, 7, 8, False, llopciones, sizes, vPosP, block, infcompany, tsiz, 0, False)
            ElseIf i = 4 Then
                llopciones = {1, 2, 3, 5, 6}
                sizes = {300, 50, 100, 100, 150}
                vPosP = {0, 300, 50, 100, 100}
                block = {0, 0, 1, 1, 0}
                infcompany = {"", "", "", "", ""}
                tsiz = {300, 50, 100, 100, 150}
                gg.MadeReportPrinted(iNorma, DbHistoricCuadre, DbHistoricCuadre.RowCount - 1, "Historico Cuadre de caja " & CmbOperador.Text & " - " & CmbOperador.Text, infoexper, 7, 8, False, llopciones, sizes, vPosP, block, infcompany, tsiz, 0, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Compact layout: the default widths and header sizes apply to mode 1, and mode 2 (tipeprint
    ''' &gt; 1) uses narrower columns and smaller fonts.
    ''' </summary>
    Public Sub ImprimirAllaMini(ByVal i As Short, ByVal iNorma As Boolean, ByVal tipeprint As Byte)
        Dim llopciones() As Integer, sizes() As Integer, block() As Integer, vPosP() As Integer
        Dim head As Integer = 8, size_head As Integer = 7
        Dim infoexper As String = "Estación: " & CmbEstation.Text & "|" & "Operador: " & CmbOperador.Text & "|" & "Inicio: " & lblinicia.Text & "|" & "Finalización: " & lbltermina.Text & "|"

        Dim gg As New OpcionPrint
        If i = 0 Then
            head = 7 : size_head = 6
            llopciones = {0, 1, 2, 3} : sizes = {230, 50, 100, 100}
            block = {0, 0, 1, 1}
            If tipeprint > 1 Then sizes = {150, 40, 90, 90} : head = 6 : size_head = 5
            ' The offsets are built after the widths are chosen, so they follow whichever set
            ' applies.
            vPosP = {0, sizes(0), sizes(1), sizes(2)}
            gg.MadeReportPrinted_Mini(DbTrasancciones, "Transacciones", infoexper, head, size_head, llopciones, sizes, vPosP, block, tipeprint)

        ElseIf i = 1 Then  'cuadre
            ' The compact reconciliation also leaves out column 5, the system amount, and prints
            ' the description, currency, declared amount and difference text.
            llopciones = {1, 2, 3, 6} : sizes = {250, 40, 100, 100}
            block = {0, 0, 1, 1}
            If tipeprint > 1 Then sizes = {150, 40, 80, 80} : head = 7 : size_head = 6
            vPosP = {0, sizes(0), sizes(1), sizes(2)}
            gg.MadeReportPrinted_Mini(DbCuadre, "Cuadre de caja", infoexper, head, size_head, llopciones, sizes, vPosP, block, tipeprint)
        ElseIf i = 2 Then 'Denominacion
            llopciones = {0, 1, 2} : sizes = {80, 100, 100}
            block = {0, 0, 1}
            If tipeprint > 1 Then sizes = {50, 70, 70} : head = 7 : size_head = 6
            vPosP = {0, sizes(0), sizes(1)}
            gg.MadeReportPrinted_Mini(Dbcash, "Denominación Efectivo", infoexper, head, size_head, llopciones, sizes, vPosP, block, tipeprint)


        ElseIf i = 3 Then
            llopciones = {0, 1, 2} : sizes = {100, 100, 80}
            block = {0, 0, 1}
            If tipeprint > 1 Then sizes = {70, 70, 50} : head = 7 : size_head = 6
            vPosP = {0, sizes(0), sizes(1)}
            gg.MadeReportPrinted_Mini(DbHistoric, "Histórico de Turnos", infoexper, head, size_head, llopciones, sizes, vPosP, block, tipeprint)
        ElseIf i = 4 Then
            llopciones = {1, 2, 3, 6} : sizes = {250, 40, 100, 100}
            block = {0, 0, 1, 1}
            If tipeprint > 1 Then sizes = {150, 40, 80, 80} : head = 7 : size_head = 6
            vPosP = {0, sizes(0), sizes(1), sizes(2)}
            gg.MadeReportPrinted_Mini(DbHistoricCuadre, "Hist. Cuadre de caja ", infoexper, head, size_head, llopciones, sizes, vPosP, block, tipeprint)
        End If


    End Sub

    ''' <summary>
    ''' Sends the selected grid to the fiscal device; case 1 is the current reconciliation, 2 the
    ''' cash count, 3 the shift history, 4 the reconciliation history and any other value the
    ''' transactions.
    ''' </summary>
    Public Sub ImprimirFiscal(ByVal tipeprint As Byte)
        ' Each case replaces these starting arrays before printing.
        Dim llopciones() As Integer = {0, 1, 3, 5}
        Dim sizes() As Integer = {0, 1, 3, 5}
        Dim titul As String = ""
        Dim infoexper As String = "Estación: " & CmbEstation.Text & "|" & "Operador: " & CmbOperador.Text & "|" & "Inicio: " & lblinicia.Text & "|" & "Finalización: " & lbltermina.Text & "|"

        Dim gg As New Fiscales
        Select Case tipeprint

            Case 1
                titul = "CUADRE DE CAJA"
                ' The column widths here add up to 100, as they do for the denomination and
                ' history layouts.
                llopciones = {1, 2, 3, 5, 6} : sizes = {40, 10, 20, 20, 10}
                gg.Set_PrintCosas(ImpFact.ToString, infoexper, titul, llopciones, sizes, DbCuadre)

            Case 2
                titul = "DENOMINACIÓN DE BILLETES"
                llopciones = {0, 1, 2} : sizes = {60, 20, 20}
                gg.Set_PrintCosas(ImpFact.ToString, infoexper, titul, llopciones, sizes, Dbcash)

            Case 3
                titul = "HISTORICO DE TURNOS"
                llopciones = {0, 1, 2} : sizes = {60, 20, 20}
                gg.Set_PrintCosas(ImpFact.ToString, infoexper, titul, llopciones, sizes, DbHistoric)

            Case 4
                titul = "CUADRE DE CAJA HISTORICO"
                llopciones = {1, 2, 3, 5, 6} : sizes = {40, 10, 20, 20, 10}
                gg.Set_PrintCosas(ImpFact.ToString, infoexper, titul, llopciones, sizes, DbHistoricCuadre)

            Case Else
                titul = "TRANSACCIONES"
                llopciones = {0, 1, 2, 3} : sizes = {40, 10, 20, 20}
                gg.Set_PrintCosas(ImpFact.ToString, infoexper, titul, llopciones, sizes, DbTrasancciones)

        End Select
    End Sub

    Private Sub ImpresionNormalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresionNormalToolStripMenuItem.Click
        ' Mode 0 selects the full printed report.
        MakePrint(0)
    End Sub

    Private Sub ImpresiónMinimaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImpresiónMinimaToolStripMenuItem.Click
        ' Mode 1 selects the compact layout with default widths.
        MakePrint(1)
    End Sub

    Private Sub EquipoFiscalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EquipoFiscalToolStripMenuItem.Click
        ' Mode 3 sends the report to the fiscal device.
        MakePrint(3)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Mode 2 selects the compact layout with the narrower widths.
        MakePrint(2)
    End Sub
End Class
