' Saves a sale's product grid to the database row by row, and writes tab-separated summary files
' of product outflows grouped by department, brand, sub-line or supplier. ReportePorDepartamento
' first reads the list of groups. For each group it then sums quantity, sales total, cost and tax
' over the matching products and prints one line per group. In department mode it also appends a
' services line and a line built by ObtieneLineaCTRLSDeparta from a monthly Ctrl+S file. The
' methods share the module-level CoN, MyCommand, MyAdapter and MyData, so each query reconnects
' with ConectaLe, replaces or clears MyData, and closes the connection afterwards.
Option Explicit On
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports zxing
Imports System.Text
Imports System.Web.Script.Serialization
Imports System.Windows.Forms

Partial Module ModMain

    ''' <summary>
    ''' Copies each grid row into a string array by column index. Tax, unit, department and line
    ''' names become ids when they are not already numbers, non-numeric amounts become 0 and
    ''' non-dates become "01/01/2001". The row is then inserted through Inst_Add_ProdVentas. Returns
    ''' True when at least one insert succeeded; rows inserted before an exception stay saved even
    ''' though the function then reports False.
    ''' </summary>
    Friend Function GuardaVenta_New(obji As Object, ByVal Npedido As Integer, ByVal Ante As String,
                               ByVal Ndate As String, ByVal LGlobalPorcentDesc As Double, LTasa1 As Double) As Boolean
        Dim obj As DataGridView = CType(obji, DataGridView)
        ' Computed once from Ante and passed to every insert, while DevTipoDocsOficialByte(Ante)
        ' is evaluated again for each row.
        Dim regdocsxventas As Integer = DevTipoDocumentoSoloPagosByte(Ante)

        Dim aa As Integer
        Dim contador As Integer = 0
        Try
            For aa = 0 To obj.Rows.Count - 1
                ' Column 25 is overwritten with the tax value looked up from column 5 before the
                ' row is copied, so the insert receives that value rather than what the grid held.
                obj(25, aa).Value = DevTaxNowValorDbl(CStr(obj(5, aa).Value))
                Dim i As Integer
                ' The array has slots 0 to 38; a grid with more than 39 columns raises an index
                ' error, which the Catch turns into False.
                Dim x(0 To 38) As String
                For i = 0 To obj.ColumnCount - 1
                    x(i) = CStr(obj(i, aa).Value)
                Next
                Dim NuTaxId As Integer = 0
                ' Column 5 may hold either the tax id or its name, and a name is resolved with
                ' DevTaxNameINT; columns 6, 8 and 29 follow the same pattern.
                If IsNumeric(x(5)) Then NuTaxId = CInt(x(5)) Else NuTaxId = DevTaxNameINT(x(5))
                Dim NuUniMediId As Integer = 0
                If IsNumeric(x(6)) Then NuUniMediId = CInt(x(6)) Else NuUniMediId = DevUniMedidaInt(x(6))
                Dim mdepaid As Integer = 0
                ' DevolverDepartayMarcaINT gets 0 for the department in column 8 and 1 for the
                ' line in column 29.
                If IsNumeric(x(8)) Then mdepaid = CInt(x(8)) Else mdepaid = DevolverDepartayMarcaINT(0, x(8))

                If Not IsNumeric(x(11)) Then x(11) = CStr(0)
                If Not IsDate(x(14)) Then x(14) = "01/01/2001"
                If Not IsNumeric(x(16)) Then x(16) = CStr(0)
                If Not IsNumeric(x(17)) Then x(17) = CStr(0)
                If Not IsDate(x(19)) Then x(19) = "01/01/2001"
                If Not IsNumeric(x(25)) Then x(25) = CStr(0)
                If Not IsNumeric(x(27)) Then x(27) = CStr(0)
                Dim llineaid As Integer = 0
                If IsNumeric(x(29)) Then llineaid = CInt(x(29)) Else llineaid = DevolverDepartayMarcaINT(1, x(29))
                If Not IsNumeric(x(30)) Then x(30) = CStr(0)
                If Not IsNumeric(x(31)) Then x(31) = CStr(0)
                If Not IsNumeric(x(32)) Then x(32) = CStr(0)
                ' Pauses 50 ms for every row, so a 40-row grid spends at least two seconds here.
                Threading.Thread.Sleep(50)
                If Not IsNumeric(x(38)) Then x(38) = CStr(0)
                ' Amounts go through CDbl and counters through Val. CDate(Ndate) is not guarded,
                ' so an invalid Ndate throws on the first row before any insert runs.
                If Inst_Add_ProdVentas(Npedido, x(1), x(28), CDbl(x(0)), x(2), CDbl(x(3)), NuTaxId, NuUniMediId, x(7), x(9), mdepaid, llineaid, x(10), CDbl(x(11)), Val(x(12)), Val(x(13)), CDate(x(14)), Val(x(15)), CDbl(x(16)), CDbl(x(17)), x(18), CDate(x(19)), Val(x(20)), Val(x(21)), x(22), CDbl(x(23)), x(24), CDbl(x(25)), Val(x(26)), CDbl(x(27)), CDbl(x(30)), CDate(Ndate), CDbl(x(31)), Val(x(32)), x(33), 0, regdocsxventas, LGlobalPorcentDesc, LTasa1, DevTipoDocsOficialByte(Ante), CDbl(x(38))) Then
                    contador += 1
                End If
            Next

            If contador > 0 Then
                GuardaVenta_New = True
            Else
                GuardaVenta_New = False
            End If

        Catch ex As Exception
            Errores_locales(Err.Number, ex.Message, "Guardando lista de productos en Ventas " & Ante)
            GuardaVenta_New = False
        End Try
    End Function
    ''' <summary>
    ''' Writes a report file named after nfile, with the grouping chosen by HP1: 0 and 4 group by
    ''' department, 1 by brand, 3 by sub-line and 2 by supplier. Returns False when the connection
    ''' fails, no groups exist or the group query fails, and True once the file is written.
    ''' </summary>
    Friend Function ReportePorDepartamento(ByVal nfile As String, ByVal HP1 As Short) As Boolean
        Dim a As Integer
        Dim NumLineasMain As Integer

        Dim DireccionDEST As String
        Dim A1 As Double
        Dim A2 As Double
        Dim A3 As Double
        Dim A4 As Double
        Dim EA3 As Double
        Dim EA4 As Double

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable
        MyCommand.Connection = CoN

        Dim HecTemp As Short
        HecTemp = 0
        Dim Campo1 As String
        Dim Campo2 As String
        ' For mlinea, HP1 maps to ltipolinea as follows: 1 gives 3, 3 gives 1, 4 gives 2, and 0
        ' keeps 0.
        If HP1 = 2 Then
            MyCommand.CommandText = "select sproid, snombre from proveedores order by snombre ASC"
            Campo1 = "sproid"
            Campo2 = "snombre"
        Else
            If HP1 = 1 Then
                HecTemp = 3
            ElseIf HP1 = 3 Then
                HecTemp = 1
            ElseIf HP1 = 4 Then
                HecTemp = 2
            End If
            MyCommand.CommandText = "select lcodigo,llinea from mlinea where ltipolinea=" & HecTemp & " order by llinea ASC"
            Campo1 = "lcodigo"
            Campo2 = "llinea"
        End If
        Dim LineaDEpa(,) As String = New String(0, 2) {}
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim ContFilasVenta As Integer
                ContFilasVenta = CInt(Val(MyData.Rows.Count))

                ' Holds rows 0 to the group count, one more than the groups read; the loop at 138
                ' also visits that extra row.
                ReDim LineaDEpa(ContFilasVenta, 2)
                For a = 0 To MyData.Rows.Count - 1
                    LineaDEpa(a, 0) = MyData.Rows(a).Item(Campo1).ToString
                    LineaDEpa(a, 1) = MyData.Rows(a).Item(Campo2).ToString
                Next a
                NumLineasMain = ContFilasVenta
                ' In department mode the extra slot gets id "0", so products with department id 0
                ' are also reported, with no name, if any exist.
                If HP1 = 0 Then LineaDEpa(NumLineasMain, 0) = "0"
            End If
            CN_Close(CoN)
            ' With no groups the function returns before any report file is created.
            If NumLineasMain = 0 Then Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
        ' The fDD-SA name is kept for HP1 0 and 4; the other modes overwrite it below.
        DireccionDEST = RutaMain.ToString & EmpFolder & "Data\fDD-SA" & nfile & ".Res"

        If HP1 = 1 Then DireccionDEST = RutaMain.ToString & EmpFolder & "Data\fMM-RC" & nfile & ".Res"
        If HP1 = 2 Then DireccionDEST = RutaMain.ToString & EmpFolder & "Data\fPP-SR" & nfile & ".Res"
        If HP1 = 3 Then DireccionDEST = RutaMain.ToString & EmpFolder & "Data\fDS-UB" & nfile & ".Res"

        ' Output mode truncates any existing file of the same name. File number 1 stays open until
        ' FileClose on every exit path after this.
        FileOpen(1, DireccionDEST, OpenMode.Output)

        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            FileClose(1)
            Return False
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim linea As Integer
        Try
            ' The inclusive upper bound makes the loop cover the extra slot as well.
            For a = 0 To NumLineasMain

                If HP1 = 1 Then
                    MyCommand.CommandText = "select pmarid, pmarca, psalidasx, ptotalsalidas, pcosto, piva, pden FROM productos where pmarid=" & Val(LineaDEpa(a, 0)) & " and psalidasx > 0"
                ElseIf HP1 = 2 Then
                    MyCommand.CommandText = "select pproid, pproveedor, psalidasx, ptotalsalidas, pcosto, piva, pden FROM productos where pproid=" & Val(LineaDEpa(a, 0)) & " and psalidasx > 0"
                ElseIf HP1 = 3 Then
                    MyCommand.CommandText = "select plinid, psublinea, psalidasx, ptotalsalidas, pcosto, piva, pden FROM productos where plinid=" & Val(LineaDEpa(a, 0)) & " and psalidasx > 0"
                Else
                    MyCommand.CommandText = "select pdepaid, pdepartamento, psalidasx, ptotalsalidas, pcosto, piva, pden FROM productos where pdepaid=" & Val(LineaDEpa(a, 0)) & " and psalidasx > 0"
                End If

                MyAdapter.SelectCommand = MyCommand
                Try
                    MyAdapter.Fill(MyData)
                    If MyData.Rows.Count > 0 Then
                        For linea = 0 To MyData.Rows.Count - 1
                            If IsNumeric(MyData.Rows(linea).Item("psalidasx").ToString) Then A1 += CDbl(Reemplazardecimales(MyData.Rows(linea).Item("psalidasx").ToString))

                            If IsNumeric(MyData.Rows(linea).Item("ptotalsalidas").ToString) Then EA3 = CDbl(Reemplazardecimales(MyData.Rows(linea).Item("ptotalsalidas").ToString)) Else EA3 = 0
                            ' Cost is quantity times unit cost, rounded to DecTot decimals; for
                            ' example, 5 units at 12.5 give 62.5. Products whose pden equals 1
                            ' contribute no cost.
                            If IsNumeric(MyData.Rows(linea).Item("pcosto").ToString) Then EA4 = My_Formati(CDbl(Reemplazardecimales(MyData.Rows(linea).Item("psalidasx").ToString)) * CDbl(Reemplazardecimales(MyData.Rows(linea).Item("pcosto").ToString)), DecTot, 0) Else EA4 = 0
                            If Val(MyData.Rows(linea).Item("pden").ToString) = 1 Then EA4 = 0
                            Dim miva As Double = DevTaxNowValorDbl(DevTaxNameSTR(CInt(Val(MyData.Rows(linea).Item("piva").ToString))))
                            A2 += EA3
                            A3 += EA4
                            ' Tax is the sales total times the current rate for the product's piva
                            ' code, with the rate first rounded to two decimals. A total of 200 at
                            ' a rate of 16 adds 32 to A4.
                            A4 += My_Formati(EA3 * CDbl(Format(miva, "00.00")) / 100, DecTot, 0)
                        Next

                        ' Prints the group id, the name, the quantity with three decimals, then
                        ' sales, cost and tax with DecTot decimals. Groups without matching
                        ' products print nothing.
                        PrintLine(1, LineaDEpa(a, 0) & vbTab & LineaDEpa(a, 1) & vbTab & My_Formati(A1, 3, 0) & vbTab & My_Formati(A2, DecTot, 0) & vbTab & My_Formati(A3, DecTot, 0) & vbTab & My_Formati(A4, DecTot, 0))
                    End If
                Catch ex As Exception
                End Try
                ' Fill appends to the rows already in MyData, so the table has to be emptied here,
                ' after an error too, or the next group would count this group's products again.
                MyData.Rows.Clear()
                ' Totals restart for each group so that every line holds only its own sums.
                A1 = 0
                A2 = 0
                A3 = 0
                A4 = 0
            Next
            CN_Close(CoN)
            ' Only mode 0 adds the services line and the Ctrl+S line.
            If HP1 = 0 Then
                If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
                    MyData = New DataTable
                    MyCommand.Connection = CoN
                    ' All services with outflows are summed into a single line with id 0 and the
                    ' name "Servicios".
                    MyCommand.CommandText = "select ssalidasx, stotalsalidas, scosto, siva FROM servicios where ssalidasx>0"

                    MyAdapter.SelectCommand = MyCommand
                    A1 = 0
                    A2 = 0
                    A3 = 0
                    A4 = 0
                    Try
                        MyAdapter.Fill(MyData)
                        If MyData.Rows.Count > 0 Then
                            For a = 0 To MyData.Rows.Count - 1
                                Dim a1miva As Double = 0
                                Dim a1Cost As Double = 0
                                Dim Convert1 As Double = 0
                                Dim Convert2 As Double = 0
                                If IsNumeric(MyData.Rows(a).Item("ssalidasx").ToString) Then Convert1 = CDbl(Reemplazardecimales(MyData.Rows(a).Item("ssalidasx").ToString))
                                If IsNumeric(MyData.Rows(a).Item("stotalsalidas").ToString) Then Convert2 = CDbl(Reemplazardecimales(MyData.Rows(a).Item("stotalsalidas").ToString))
                                A1 += Convert1
                                If IsNumeric(MyData.Rows(a).Item("scosto").ToString) Then a1Cost = Convert1 * CDbl(Reemplazardecimales(MyData.Rows(a).Item("scosto").ToString))
                                a1miva = DevTaxNowValorDbl(DevTaxNameSTR(CInt(Val(MyData.Rows(a).Item("siva").ToString))))
                                A2 += Convert2
                                A3 += a1Cost
                                ' Uses the same tax formula as the product lines, applied to each
                                ' service's sales total.
                                A4 += My_Formati(Convert2 * CDbl(Format(a1miva, "00.00")) / 100, DecTot, 0)
                            Next
                            MyData.Rows.Clear()
                            PrintLine(1, CStr(0) & vbTab & "Servicios" & vbTab & My_Formati(A1, 3, 0) & vbTab & My_Formati(A2, DecTot, 0) & vbTab & My_Formati(A3, DecTot, 0) & vbTab & My_Formati(A4, DecTot, 0))
                            A1 = 0
                            A2 = 0
                            A3 = 0
                        End If
                        ' A failure in the services query is swallowed, so the report still
                        ' completes and returns True.
                        CN_Close(CoN)
                    Catch ex As Exception
                        CN_Close(CoN)
                    End Try

                End If
                Dim fecha As String = ""
                Dim nume As String = nfile
                ' The Ctrl+S month comes from the cash date label on Main, unless nfile itself
                ' parses as a date.
                Dim fecha1 As Date = CDate(Main.LblFecaja.Text)
                If IsDate(nume) Then
                    fecha1 = CDate(nfile)
                End If
                ' Builds a month-year key, so month 3 gives "03-" followed by the four-digit year;
                ' this key names the fSCTRLS-IN file.
                fecha = Format(fecha1.Month, "00") & "-" & fecha1.Year
                Dim LinCtrlSerDepa As String = ObtieneLineaCTRLSDeparta(fecha)
                ' The line is appended only when the Ctrl+S file exists and at least one of its
                ' rows was counted.
                If LinCtrlSerDepa <> "" Then PrintLine(1, LinCtrlSerDepa)
            End If
            FileClose(1)
            Return True
        Catch ex As Exception
            ' Closes both the file and the connection, but any lines already written stay in the
            ' file.
            FileClose(1)
            CN_Close(CoN)

            Errores_locales(Err.Number, ex.Message, "Generando reporte por departamentos")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sums the tab-separated rows of fSCTRLS-IN&lt;nfile&gt;.Res into one report line. A 0 in
    ''' column 8 adds columns 5, 6 and 7 to the first three totals, and any other value adds them to
    ''' the last three. fechaexacta keeps only rows whose column 0 matches it; nentraosale 1 keeps
    ''' rows with 0 in column 8, and 2 keeps rows with 1. Returns "" when the file is missing, no
    ''' row matches, or reading fails.
    ''' </summary>
    Private Function ObtieneLineaCTRLSDeparta(ByVal nfile As String, Optional ByVal fechaexacta As String = "", Optional ByVal nentraosale As Short = 0) As String

        Dim DirEntro As String = RutaMain.ToString & EmpFolder & "Data\fSCTRLS-IN" & nfile & ".Res"
        If Not My.Computer.FileSystem.FileExists(DirEntro) Then Return ""

        ' FreeFile supplies an unused file number, so this read does not collide with file 1,
        ' which the caller still has open.
        Dim ContVArIna As Short = FreeFile()

        Try
            FileOpen(ContVArIna, DirEntro, OpenMode.Input)

            Dim Valores(0 To 6) As Double
            Dim LineaServrepor As String = ""

            Dim numser As Integer = 0 'De lo contrario si se cumple almenos una fila de servicios sera 1 , es decir  si el archivo en servicios tiene lineas
            'Y si Sólo quiero entregar los servicios que dan entrada del comando Ctrl+S es en este momento cuando se generas las filas de servicios
            Do While Not EOF(ContVArIna)
                Dim ara(0 To 8) As String
                Dim lineaTextor As String = LineInput(ContVArIna)
                ' Split replaces the nine-slot array. A line with fewer than nine fields makes
                ' ara(8) raise an error, which the Catch turns into an empty result for the whole
                ' file.
                ara = Split(lineaTextor, vbTab)

                Dim SeIncluye As Boolean = True

                If fechaexacta <> "" Then 'Si el usuari4o quiere una fecha especifica debe buscarse en la columna cero que tambien es fecha
                    If fechaexacta <> ara(0) Then
                        SeIncluye = False
                    End If
                End If

                If SeIncluye And nentraosale > 0 Then 'Entrada o salida de las filas de Ctrl+S, para el comando Ctrl+S =1 y Habilitar servicio de ventas (Ctrl+) =2
                    If nentraosale = 1 Then
                        If Val(ara(8)) <> 0 Then SeIncluye = False
                    ElseIf nentraosale = 2 Then
                        If Val(ara(8)) <> 1 Then SeIncluye = False
                    End If
                End If

                If SeIncluye Then

                    If Val(ara(8)) = 0 Then
                        If IsNumeric(ara(5)) Then Valores(0) += CDbl(ara(5))
                        If IsNumeric(ara(6)) Then Valores(1) += CDbl(ara(6))
                        If IsNumeric(ara(7)) Then Valores(2) += CDbl(ara(7))
                    Else
                        If IsNumeric(ara(5)) Then Valores(3) += CDbl(ara(5))
                        If IsNumeric(ara(6)) Then Valores(4) += CDbl(ara(6))
                        If IsNumeric(ara(7)) Then Valores(5) += CDbl(ara(7))
                    End If
                    numser += 1
                End If
            Loop

            ' Prints first totals minus second totals. For example, two column-8-zero rows with 4
            ' and 6 in column 5 and one other row with 3 give a quantity of 7. Column 7 fills the
            ' tax position, and the cost position is always 0.
            If numser > 0 Then LineaServrepor = CStr(0) & vbTab & "Otros Servicios por CTRL+S" & vbTab &
                    My_Formati(Valores(0) - Valores(3), 3, 0) & vbTab &
                    My_Formati(Valores(1) - Valores(4), DecTot, 0) & vbTab &
                    My_Formati(0, DecTot, 0) & vbTab & My_Formati(Valores(2) - Valores(5), DecTot, 0)

            FileClose(ContVArIna)
            Return LineaServrepor

        Catch ex As Exception
            FileClose(ContVArIna)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Prefixes "Dai-imag" to nfile and passes it, together with the unchanged global flag, to
    ''' ReportedeInventarios.
    ''' </summary>
    Friend Function ImageFlashInventoryToday(ByVal nfile As String, NreporGloblal As Boolean) As Boolean
        Return ReportedeInventarios("Dai-imag" & nfile, NreporGloblal)
    End Function

End Module
