' Loads the shared report grid Lreports.Dbh from tab-separated text files under RutaMain &
' EmpFolder & "Servicios\": a cheque list, a list of special currency operations, and a
' per-terminal cash summary in the three currencies Mone, Monex1 and Monex2. Each function
' rebuilds the grid's columns, reads its file line by line on file number 1, converts amount
' fields with CDbl and formats them with My_Formati and DecTot. Each returns True only when the
' grid ends with at least one row. A failure while reading becomes False, and any rows added
' before it stay in the grid. The two later functions close the file and then call a totals
' routine, so that routine runs only after a complete read.
Imports Selvitix.ModMain

Partial Public Class ReportsAll

    Friend Function Inf_ChequesInt(ByVal nfile As String, ByVal intlo As Short) As Boolean

        ' No separator is inserted between the parts, so with nfile "01" the name ends in
        ' "Servicios\CHK01.cqs" appended directly to EmpFolder.
        Dim file As String = RutaMain.ToString & EmpFolder & "Servicios\CHK" & nfile & ".cqs"
        Dim sb As New System.Text.StringBuilder

        Try
            Lreports.BorrarAqui()
            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()

            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Referencia")
            Lreports.Dbh.Columns.Add(2, "Banco")
            Lreports.Dbh.Columns.Add(3, "Monto " & Mone.ToString)
            Lreports.Dbh.Columns.Add(4, "Pedido")
            Lreports.Dbh.Columns.Add(5, "Concepto")

            ' Only the amount column is right-aligned; the text columns keep the default
            ' alignment.
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            ' A missing file makes FileOpen throw, which the Catch turns into False.
            FileOpen(1, file, OpenMode.Input)
            While Not EOF(1)
                Dim linmon As String() = New String(8) {}

                ' The one StringBuilder is reused for every line, so it is emptied before each
                ' read.
                sb.Length = 0
                sb.Append(LineInput(1))
                ' Split replaces the preallocated array, so the field count is whatever the line
                ' holds; a line with fewer than seven fields fails on indexing and ends the whole
                ' call with False.
                linmon = Split(sb.ToString, vbTab, , vbBinaryCompare)
                'Fecha vbTab = 0 & NumProxy & vbTab = 1 & Cheque.Tag & vbTab = 2 & Banco.Text & vbTab = 3 & Monto & vbTab =  4 &
                '                  Pedido.Text & vbTab = 5 & Concepto.Text & vbTab = 6

                If intlo = 1 And CDbl(linmon(1)) = 2 Then
                    ' Field 1 is not shown. Fields 0, 2, 3, 5 and 6 pass through as text, and
                    ' field 4 is parsed and formatted. For example, "F\t2\tR\tB\t150\tP\tC" gives
                    ' the row F, R, B, formatted 150, P, C.
                    Lreports.Dbh.Rows.Add(New Object() {linmon(0), linmon(2), linmon(3), My_Formati(CDbl(linmon(4)), DecTot, 1), linmon(5), linmon(6)})
                Else
                    Lreports.Dbh.Rows.Add(New Object() {linmon(0), linmon(2), linmon(3), My_Formati(CDbl(linmon(4)), DecTot, 1), linmon(5), linmon(6)})

                End If
            End While
            ' The result depends only on the row count, so an empty file returns False with the
            ' headers already in place.
            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            ' Finally runs on every exit, including both Returns, so file number 1 is released
            ' before the next report opens it.
            FileClose(1)
        End Try


    End Function

    ''' <summary>
    ''' Lists special currency operations from SpDifMoney&lt;nfile&gt;.dat, optionally limited to
    ''' one date, and then hands the grid to Suma_Especial.
    ''' </summary>
    Friend Function Inf_EspecialesAll(ByVal nfile As String, ByVal fechaexacta As String) As Boolean
        Dim file As String = RutaMain.ToString & EmpFolder & "Servicios\SpDifMoney" & nfile & ".dat"
        Dim sb As New System.Text.StringBuilder
        Try
            Lreports.BorrarAqui()

            Lreports.Dbh.Columns.Clear()
            Lreports.Dbh.Rows.Clear()

            Lreports.Dbh.Columns.Add(0, "Fecha")
            Lreports.Dbh.Columns.Add(1, "Moneda")
            Lreports.Dbh.Columns.Add(2, "Valor Moneda")
            Lreports.Dbh.Columns.Add(3, "Valor Cambio " & Mone.ToString)
            Lreports.Dbh.Columns.Add(4, "Valor Total " & Mone.ToString)
            Lreports.Dbh.Columns.Add(5, "Operación")
            Lreports.Dbh.Columns.Add(6, "Concepto")

            Lreports.Dbh.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            FileOpen(1, file, OpenMode.Input)
            While Not EOF(1)
                Dim linmon As String() = New String(8) {}
                sb.Length = 0
                sb.Append(LineInput(1))

                ' Mid(..., 2) drops the first character of each line before splitting, so field 0
                ' starts at the second character. For "xD\tOp\tUSD\t1\t2\t3\tC" field 0 is "D".
                linmon = Split(Mid(sb.ToString, 2), vbTab, , vbBinaryCompare)

                Dim nose As Boolean = True
                ' An empty fechaexacta keeps every line. Otherwise field 0 must equal it exactly
                ' as a string, so the date has to be written in the same form the file uses.
                If fechaexacta <> "" Then
                    If fechaexacta = linmon(0) Then
                        nose = True
                    Else
                        nose = False
                    End If

                End If

                If nose Then
                    ' Field 1 goes to the Operación column near the end, while fields 3 to 5 are
                    ' parsed and formatted into the three right-aligned value columns.
                    Lreports.Dbh.Rows.Add(New Object() {linmon(0), linmon(2), My_Formati(CDbl(linmon(3)), DecTot, 1), My_Formati(CDbl(linmon(4)), DecTot, 1), My_Formati(CDbl(linmon(5)), DecTot, 1), linmon(1), linmon(6)})
                End If
            End While
            ' The file is closed here on success and in the Catch on failure, because this Try has
            ' no Finally.
            FileClose(1)
            ' RowCount is read after Suma_Especial, so any change it makes to the grid counts
            ' toward the result. On a read failure it is not called.
            Suma_Especial()
            If Lreports.Dbh.RowCount > 0 Then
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
    ''' Loads a cash summary per terminal and operator from Nsicpall&lt;nfile&gt;.Res and hands the
    ''' grid to SumaRepTrMoney.
    ''' </summary>
    Friend Function Inf_RepTranscajasMoney(ByVal nfile As String, ByVal fechaexacta As String) As Boolean
        Dim file As String = RutaMain.ToString & EmpFolder & "Servicios\Nsicpall" & nfile & ".Res"
        ' The existence check comes before any grid change, so a missing file returns False and
        ' leaves the previous report on screen.
        If Not My.Computer.FileSystem.FileExists(file) Then Return False
        Dim sb As New System.Text.StringBuilder

        ' Only lblmor is cleared here; BorrarAqui is not called in this report.
        Lreports.lblmor.Text = ""
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()

        Lreports.Dbh.Columns.Add(0, "Fecha")
        Lreports.Dbh.Columns.Add(1, "Equipo")
        Lreports.Dbh.Columns.Add(2, "Operador")
        Lreports.Dbh.Columns.Add(3, "Fondo Caja " & Mone.ToString)
        Lreports.Dbh.Columns.Add(4, "Fondo Caja " & Monex1.ToString)
        Lreports.Dbh.Columns.Add(5, "Fondo Caja " & Monex2.ToString)
        Lreports.Dbh.Columns.Add(6, "Efectivo " & Mone.ToString)
        Lreports.Dbh.Columns.Add(7, "Efectivo " & Monex1.ToString)
        Lreports.Dbh.Columns.Add(8, "Efectivo " & Monex2.ToString)

        Lreports.Dbh.Columns.Add(9, "T. Débito " & Mone.ToString)
        Lreports.Dbh.Columns.Add(10, "T. Débito " & Monex1.ToString)
        Lreports.Dbh.Columns.Add(11, "T. Débito " & Monex2.ToString)

        Lreports.Dbh.Columns.Add(12, "T. Crédito " & Mone.ToString)
        Lreports.Dbh.Columns.Add(13, "T. Crédito " & Monex1.ToString)
        Lreports.Dbh.Columns.Add(14, "T. Crédito " & Monex2.ToString)

        Lreports.Dbh.Columns.Add(15, "Transferencias " & Mone.ToString)
        Lreports.Dbh.Columns.Add(16, "Transferencias " & Monex1.ToString)
        Lreports.Dbh.Columns.Add(17, "Transferencias " & Monex2.ToString)

        Lreports.Dbh.Columns.Add(18, "Pago Movil " & Mone.ToString)
        Lreports.Dbh.Columns.Add(19, "Pago Movil " & Monex1.ToString)
        Lreports.Dbh.Columns.Add(20, "Pago Movil " & Monex2.ToString)


        Lreports.Dbh.Columns.Add(21, "Por Cobrar " & Mone.ToString)
        Lreports.Dbh.Columns.Add(22, "Notas de Crédito " & Mone.ToString)
        Lreports.Dbh.Columns.Add(23, "Cheques " & Mone.ToString)
        Lreports.Dbh.Columns.Add(24, "Retenciones " & Mone.ToString)
        Lreports.Dbh.Columns.Add(25, "No definido " & Mone.ToString)
        Lreports.Dbh.Columns.Add(26, "Process ")
        ' Columns 3 to 20 form six payment groups of three currencies each, and columns 21 to 25
        ' hold single-currency amounts. Those are all right-aligned, and column 26 keeps the
        ' default.
        Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(20).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(21).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(22).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(23).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Lreports.Dbh.Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        ' The Try starts after the grid setup, so an error while building the columns reaches the
        ' caller instead of returning False.
        Try
            FileOpen(1, file, OpenMode.Input)
            While Not EOF(1)
                Dim linmon As String() = New String(30) {}

                sb.Length = 0
                ' The six appended tabs add six empty fields at the end, so a 24-field line splits
                ' into 30 elements. Indexing past the real fields then finds an empty string,
                ' which CDbl rejects, so that line still ends in the Catch.
                sb.Append(LineInput(1) & StrDup(6, vbTab))
                linmon = Split(sb.ToString, vbTab, , vbBinaryCompare)
                Dim vieneasterisco As Boolean = False
                Dim okfecha As Boolean = True
                Dim variefecha As String = linmon(0)
                ' A line whose first field is exactly "*" carries its date in field 1, so every
                ' field sits one position later than on a plain line.
                If linmon(0) = "*" Then
                    vieneasterisco = True
                    variefecha = linmon(1)
                End If
                ' The date filter compares against field 1 for "*" lines and field 0 otherwise, by
                ' exact string equality.
                If fechaexacta <> "" Then
                    If fechaexacta <> variefecha Then okfecha = False
                End If

                If okfecha Then
                    If vieneasterisco Then
                        ' For "*" lines, fields 4 to 18 fill columns 3 to 17, fields 24 to 26 fill
                        ' the Pago Movil columns 18 to 20, and fields 19 to 23 fill columns 21 to
                        ' 25, which gives 26 values in all.
                        Lreports.Dbh.Rows.Add(New Object() {linmon(1), linmon(2), linmon(3), My_Formati(CDbl(linmon(4)), DecTot, 1), My_Formati(CDbl(linmon(5)), DecTot, 1), My_Formati(CDbl(linmon(6)), DecTot, 1),
                                                        My_Formati(CDbl(linmon(7)), DecTot, 1), My_Formati(CDbl(linmon(8)), DecTot, 1), My_Formati(CDbl(linmon(9)), DecTot, 1), My_Formati(CDbl(linmon(10)), DecTot, 1),
                                                        My_Formati(CDbl(linmon(11)), DecTot, 1), My_Formati(CDbl(linmon(12)), DecTot, 1), My_Formati(CDbl(linmon(13)), DecTot, 1), My_Formati(CDbl(linmon(14)), DecTot, 1),
                                                        My_Formati(CDbl(linmon(15)), DecTot, 1), My_Formati(CDbl(linmon(16)), DecTot, 1), My_Formati(CDbl(linmon(17)), DecTot, 1), My_Formati(CDbl(linmon(18)), DecTot, 1),
                                                        My_Formati(CDbl(linmon(24)), DecTot, 1), My_Formati(CDbl(linmon(25)), DecTot, 1), My_Formati(CDbl(linmon(26)), DecTot, 1),
                                                        My_Formati(CDbl(linmon(19)), DecTot, 1), My_Formati(CDbl(linmon(20)), DecTot, 1), My_Formati(CDbl(linmon(21)), DecTot, 1),
                                                        My_Formati(CDbl(linmon(22)), DecTot, 1), My_Formati(CDbl(linmon(23)), DecTot, 1)})
                    Else
                        ' For plain lines, fields 3 to 17 fill columns 3 to 17, the three Pago
                        ' Movil columns get a formatted zero, and fields 18 to 23 fill columns 21
                        ' to 26, which gives 27 values.
                        Lreports.Dbh.Rows.Add(New Object() {linmon(0), linmon(1), linmon(2), My_Formati(CDbl(linmon(3)), DecTot, 1), My_Formati(CDbl(linmon(4)), DecTot, 1), My_Formati(CDbl(linmon(5)), DecTot, 1),
                                                        My_Formati(CDbl(linmon(6)), DecTot, 1), My_Formati(CDbl(linmon(7)), DecTot, 1), My_Formati(CDbl(linmon(8)), DecTot, 1), My_Formati(CDbl(linmon(9)), DecTot, 1),
                                                        My_Formati(CDbl(linmon(10)), DecTot, 1), My_Formati(CDbl(linmon(11)), DecTot, 1), My_Formati(CDbl(linmon(12)), DecTot, 1), My_Formati(CDbl(linmon(13)), DecTot, 1),
                                                        My_Formati(CDbl(linmon(14)), DecTot, 1), My_Formati(CDbl(linmon(15)), DecTot, 1), My_Formati(CDbl(linmon(16)), DecTot, 1), My_Formati(CDbl(linmon(17)), DecTot, 1),
                                                        My_Formati(0.0R, DecTot, 1), My_Formati(0.0R, DecTot, 1), My_Formati(0.0R, DecTot, 1),
                                                        My_Formati(CDbl(linmon(18)), DecTot, 1), My_Formati(CDbl(linmon(19)), DecTot, 1), My_Formati(CDbl(linmon(20)), DecTot, 1),
                                                       My_Formati(CDbl(linmon(21)), DecTot, 1), My_Formati(CDbl(linmon(22)), DecTot, 1), My_Formati(CDbl(linmon(23)), DecTot, 1)})

                    End If
                End If

            End While
            FileClose(1)
            ' SumaRepTrMoney runs only after the whole file has been read and closed, and the row
            ' count is taken after it returns.
            SumaRepTrMoney()


            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Rows added before the failing line remain in the grid, and SumaRepTrMoney is
            ' skipped.
            FileClose(1)
            Return False
        End Try



    End Function


End Class
