' Builds report grids from tab-separated .Res files in RutaMain & EmpFolder & "Data\". Two
' functions summarise sales by brand, supplier, sub-department or department, chosen by hp1; the
' third ranks products by outgoing quantity. Each prefers a file whose name starts with "f" and
' falls back to the same name without it, rebuilds the columns of Lreports.Dbh, reads the file
' line by line through file number 1, runs a totals routine and returns whether rows were
' produced. All three use file number 1, so one must close it before another opens it.
Imports DTFiscal
Imports Selvitix.ModMain

Partial Public Class ReportsAll


#Region "Reportes"

#Region "Informacion Departamento,Proveedor, Marcas"

    'Informacion de Marcas , Departamento,Proveedor mensual'''''''''''''''''
    Friend Function Inf_DepMarProv_mensual(nfile As String, hp1 As Short) As Boolean
        ' Stays False when the "f"-prefixed file exists and becomes True only on fallback; it
        ' later switches the column 3 header from "S/" to "Con/".
        Dim DesCen As Boolean
        Dim ui As String
        If hp1 = 1 Then 'Marcas
            ' With hp1 = 1 and nfile "7" this tries fMM-RC7.Res first, then MM-RC7.Res; the other
            ' branches follow the same pattern with their own prefixes.
            ui = RutaMain.ToString & EmpFolder & "Data\" & "fMM-RC" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(ui) Then
                ui = RutaMain.ToString & EmpFolder & "Data\" & "MM-RC" & nfile & ".Res"
                DesCen = True
            End If
        ElseIf hp1 = 2 Then 'Proveedor
            ui = RutaMain.ToString & EmpFolder & "Data\" & "fPP-SR" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(ui) Then
                ui = RutaMain.ToString & EmpFolder & "Data\" & "PP-SR" & nfile & ".Res"
                DesCen = True
            End If
        ElseIf hp1 = 3 Then 'SubDepartamentos
            ui = RutaMain.ToString & EmpFolder & "Data\" & "fDS-UB" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(ui) Then
                ui = RutaMain.ToString & EmpFolder & "Data\" & "DS-UB" & nfile & ".Res"
                DesCen = True
            End If
        Else 'Departamento
            ' Any hp1 other than 1, 2 or 3, including 0 or negatives, reads the department file.
            ui = RutaMain.ToString & EmpFolder & "Data\" & "fDD-SA" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(ui) Then
                ui = RutaMain.ToString & EmpFolder & "Data\" & "DD-SA" & nfile & ".Res"
                DesCen = True
            End If
        End If
        Dim StrLn As New System.Text.StringBuilder
        Try

            ' Dbh is also filled with a different layout by Inf_ProductosMostSealedMonth, so
            ' columns and rows are rebuilt on every call.
            Lreports.Dbh.Columns.Clear() 'Limpiar Grid 
            Lreports.Dbh.Rows.Clear() 'Lipiar registros del grid
            Dim HasProducts As Boolean = False
            Dim IDDepart, DescripDepart As String
            If hp1 = 1 Then 'Marcas
                IDDepart = "ID Marca"
                DescripDepart = "Marcas"
            ElseIf hp1 = 2 Then 'Proveedor
                IDDepart = "ID Provee."
                DescripDepart = "Proveedor"
            ElseIf hp1 = 3 Then 'SubDepartamentos
                IDDepart = "ID Sub Depart."
                DescripDepart = "Sub Departamento"
            Else 'Departamento
                IDDepart = "ID Depart."
                DescripDepart = "Departamento"
            End If
            ' CType(n, String) makes each column's Name its index as text ("0" to "5"); the second
            ' argument is the visible header.
            Lreports.Dbh.Columns.Add(CType(0, String), IDDepart) ' Codigo
            Lreports.Dbh.Columns.Add(CType(1, String), DescripDepart)

            Lreports.Dbh.Columns.Add(CType(2, String), "Salidas")

            Dim tot As String = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
            If DesCen Then tot = "Total Salidas Con/" & IVApais.ToString & " " & Mone.ToString


            Lreports.Dbh.Columns.Add(CType(3, String), tot)

            Lreports.Dbh.Columns.Add(CType(4, String), "Costo Salidas " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CType(5, String), "Total " & IVApais.ToString & " " & Mone.ToString)
            ' Only the three money columns are right-aligned; the quantity column 2 keeps the
            ' default alignment.
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            'Abre Archivo y lo recorre
            FileOpen(1, ui, OpenMode.Input)
            Do While EOF(1) = False
                Dim aVector(6) As String
                StrLn.Length = 0
                StrLn.Append(LineInput(1))
                aVector = Split(StrLn.ToString & vbTab, vbTab)
                ' Non-numeric fields become 0 so the CDbl calls below succeed; column 3 is not
                ' normalised, and a non-numeric value there raises an exception that the Catch
                ' turns into a False result.
                If IsNumeric(aVector(4)) = False Then aVector(4) = 0
                If IsNumeric(aVector(2)) = False Then aVector(2) = 0
                If IsNumeric(aVector(5)) = False Then aVector(5) = 0
                ' An empty description is shown as "SIN " plus the upper-cased label, e.g. "SIN
                ' PROVEEDOR".
                If aVector(1) = "" Then aVector(1) = "SIN " & DescripDepart.ToUpper
                ' Rows whose quantity is zero or negative are left out of the grid.
                If CDbl(aVector(2)) > 0 Then
                    ' The quantity goes through FormatearTotalesenCantidades; the three amounts go
                    ' through My_Formati with DecTot decimals.
                    Lreports.Dbh.Rows.Add(aVector(0), aVector(1), FormatearTotalesenCantidades(aVector(2)), My_Formati(CDbl(aVector(3)), DecTot, 1), My_Formati(CDbl(aVector(4)), DecTot, 1), My_Formati(CDbl(aVector(5)), DecTot, 1))
                End If
            Loop
            ' Runs only after every line has been added, so the totals see the full grid.
            suma_DepMarProv_mensual()
            ' Checked after the totals call, so it counts whatever rows Dbh holds at that point.
            If Lreports.Dbh.RowCount > 0 Then HasProducts = True
            Inf_DepMarProv_mensual = HasProducts
        Catch ex As Exception
            ' Any failure, such as a missing file or an unconvertible number, ends the report with
            ' False.
            FileClose(1)
            Inf_DepMarProv_mensual = False
        Finally
            FileClose(1)
        End Try
    End Function

    'Informacion de marcas, departamento , proveedor diario'''''''''''''''
    Friend Function Inf_DepMarProv_diario(nfile As String, hp1 As Short) As Boolean
        ' Same file lookup as the monthly report but with the daily prefixes; no fallback flag is
        ' kept, so the header never changes.
        Dim ui As String
        If hp1 = 1 Then 'Marcas
            ui = RutaMain.ToString & EmpFolder & "Data\" & "fMMM-RCX" & nfile & ".Res"
            ' With hp1 = 1 and nfile "7" this tries fMMM-RCX7.Res, then MMM-RCX7.Res.
            If Not My.Computer.FileSystem.FileExists(ui) Then ui = RutaMain.ToString & EmpFolder & "Data\" & "MMM-RCX" & nfile & ".Res"
        ElseIf hp1 = 2 Then 'Proveedor
            ui = RutaMain.ToString & EmpFolder & "Data\" & "fPPP-SRX" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(ui) Then ui = RutaMain.ToString & EmpFolder & "Data\" & "PPP-SRX" & nfile & ".Res"
        ElseIf hp1 = 3 Then 'SubDepartamentos
            ui = RutaMain.ToString & EmpFolder & "Data\" & "fDDS-UBX" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(ui) Then ui = RutaMain.ToString & EmpFolder & "Data\" & "DDS-UBX" & nfile & ".Res"
        Else 'Departamentos
            ui = RutaMain.ToString & EmpFolder & "Data\" & "fDDD-SAX" & nfile & ".Res"
            If Not My.Computer.FileSystem.FileExists(ui) Then ui = RutaMain.ToString & EmpFolder & "Data\" & "DDD-SAX" & nfile & ".Res"
        End If

        Dim StrLn As New System.Text.StringBuilder
        Try
            Lreports.Dbh.Columns.Clear() 'Limpiar Grid
            Lreports.Dbh.Rows.Clear() 'Lipiar registros del grid
            Dim HasProducts As Boolean = False
            Dim IDDepart As String
            Dim DescripDepart As String
            If hp1 = 1 Then 'Marcas
                IDDepart = "ID Marca"
                DescripDepart = "Marcas"
            ElseIf hp1 = 2 Then 'Proveedor
                IDDepart = "ID Provee."
                DescripDepart = "Proveedor"
            ElseIf hp1 = 3 Then 'SubDepartamentos
                IDDepart = "ID Sub Depart."
                DescripDepart = "Sub Departamento"
            Else 'Departamento
                IDDepart = "ID Depart."
                DescripDepart = "Departamento"
            End If
            Lreports.Dbh.Columns.Add(CType(0, String), IDDepart) ' Codigo
            Lreports.Dbh.Columns.Add(CType(1, String), DescripDepart)
            Lreports.Dbh.Columns.Add(CType(2, String), "Salidas") ' cantidad 

            ' Always "S/" here, whichever file was found.
            Dim tot As String = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
            Lreports.Dbh.Columns.Add(CType(3, String), tot)

            Lreports.Dbh.Columns.Add(CType(4, String), "Costo Salidas " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CType(5, String), "Total " & IVApais.ToString & " " & Mone.ToString)
            Lreports.Dbh.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            'Abre Archivo y lo recorre
            FileOpen(1, ui, OpenMode.Input)
            Do While EOF(1) = False
                StrLn.Length = 0
                StrLn.Append(LineInput(1))
                ' Blank lines are skipped before splitting.
                If StrLn.ToString <> vbNullString Then
                    Dim aVector(8) As String
                    aVector = Split(StrLn.ToString & vbTab & 0 & vbTab, vbTab)
                    ' Only columns 4 and 2 are normalised here; columns 3 and 5 are passed to CDbl
                    ' as read.
                    If IsNumeric(aVector(4)) = False Then aVector(4) = 0
                    If IsNumeric(aVector(2)) = False Then aVector(2) = 0
                    If CDbl(aVector(2)) > 0 Then
                        Lreports.Dbh.Rows.Add(aVector(0), aVector(1), FormatearTotalesenCantidades(aVector(2)), My_Formati(CDbl(aVector(3)), DecTot, 1), My_Formati(CDbl(aVector(4)), DecTot, 1), My_Formati(CDbl(aVector(5)), DecTot, 1))
                    End If
                End If
            Loop
            ' The daily report uses the same totals routine as the monthly one.
            suma_DepMarProv_mensual()
            ' Closed here before counting rows; the Finally block closes file 1 again.
            FileClose(1)
            If Lreports.Dbh.RowCount > 0 Then HasProducts = True
            Inf_DepMarProv_diario = HasProducts
        Catch ex As Exception
            FileClose(1)
            Inf_DepMarProv_diario = False
        Finally
            FileClose(1)
        End Try
    End Function

    ''' <summary>
    ''' condiciona = True keeps products with outgoing quantity above zero; False keeps only those
    ''' with exactly zero. Returns False when nothing matches.
    ''' </summary>
    Friend Function Inf_ProductosMostSealedMonth(ByVal nfile As String, ByVal condiciona As Boolean) As Boolean
        Dim ui As String = RutaMain.ToString & EmpFolder & "Data\" & "fR-IN" & nfile & ".Res"
        Dim DesCen As Boolean
        If Not My.Computer.FileSystem.FileExists(ui) Then
            ui = RutaMain.ToString & EmpFolder & "Data\" & "R-IN" & nfile & ".Res"
            DesCen = True
        End If
        Dim StrLn As New System.Text.StringBuilder
        ' dbhResult is a staging grid holding every matching line with all 17 fields; only a
        ' trimmed, sorted subset is later copied to Dbh.
        Lreports.dbhResult.Columns.Clear() : Lreports.dbhResult.Rows.Clear()
        Lreports.dbhResult.Columns.Add(CType(0, String), "Codigo")
        Lreports.dbhResult.Columns.Add(CType(1, String), "Producto")
        Lreports.dbhResult.Columns.Add(CType(2, String), "ID Depart")
        Lreports.dbhResult.Columns.Add(CType(3, String), "Departamento")
        Lreports.dbhResult.Columns.Add(CType(4, String), "ID Provee")
        Lreports.dbhResult.Columns.Add(CType(5, String), "Proveedor")
        Lreports.dbhResult.Columns.Add(CType(6, String), IVApais.ToString)
        Lreports.dbhResult.Columns.Add(CType(7, String), "Inventario Inicial")
        Lreports.dbhResult.Columns.Add(CType(8, String), "Costo Inicial " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(CType(9, String), "Costo Promedio " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(CType(10, String), "Entradas")
        Lreports.dbhResult.Columns.Add(CType(11, String), "Salidas")
        ' Column 11 holds the outgoing quantity and is the column sorted after loading.
        Lreports.dbhResult.Columns(11).SortMode = DataGridViewColumnSortMode.Programmatic
        Lreports.dbhResult.Columns.Add(CType(12, String), "Ajustado")
        Lreports.dbhResult.Columns.Add(CType(13, String), "Existencia actual")
        Lreports.dbhResult.Columns.Add(CType(14, String), "Costo Entradas " & Mone.ToString)
        Lreports.dbhResult.Columns.Add(CType(15, String), "Total Salidas" & Mone.ToString)
        Lreports.dbhResult.Columns.Add(CType(16, String), "Costo Salidas" & Mone.ToString)


        Try 'Abre Archivo y lo recorre
            FileOpen(1, ui, OpenMode.Input)
            Do While EOF(1) = False
                Dim aVector(22) As String
                ' Nine extra tabs guarantee indexes up to 16 exist: a line with 8 fields splits
                ' into 17 elements, the missing ones empty.
                StrLn.Length = 0 : StrLn.Append(LineInput(1)) : aVector = Split(StrLn.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, vbTab)
                ' Lines whose column 11 is not numeric, such as header lines, are dropped
                ' entirely.
                If IsNumeric(aVector(11)) Then
                    If IsNumeric(aVector(16)) = False Then aVector(16) = CStr(0)
                    If condiciona Then
                        ' Negative quantities match neither branch, so they never appear in either
                        ' mode.
                        If CDbl(aVector(11)) > 0 Then Lreports.dbhResult.Rows.Add(aVector(0), aVector(1), aVector(2), aVector(3), aVector(4), aVector(5), aVector(6), aVector(7), aVector(8), aVector(9), aVector(10), aVector(11), aVector(12), aVector(13), aVector(14), aVector(15), aVector(16))
                    Else
                        If CDbl(aVector(11)) = 0 Then Lreports.dbhResult.Rows.Add(aVector(0), aVector(1), aVector(2), aVector(3), aVector(4), aVector(5), aVector(6), aVector(7), aVector(8), aVector(9), aVector(10), aVector(11), aVector(12), aVector(13), aVector(14), aVector(15), aVector(16))
                    End If
                End If
            Loop
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

        ' Returning here leaves Dbh untouched, so it still shows the previous report.
        If Lreports.dbhResult.RowCount < 1 Then Return False
        ' Ordered in descending order on column 11 through OrdenarColumnaNumerica, so the largest
        ' quantities come first before the copy below.
        If Lreports.dbhResult.Rows.Count > 0 Then Lreports.dbhResult.Sort(New OrdenarColumnaNumerica(System.Windows.Forms.SortOrder.Descending, 11))
        Try
            Lreports.Dbh.Columns.Clear() : Lreports.Dbh.Rows.Clear()

            Lreports.Dbh.Columns.Add(CType(0, String), "Codigo")
            Lreports.Dbh.Columns.Add(CType(1, String), "Producto")
            Lreports.Dbh.Columns.Add(CType(2, String), "ID Depart")
            Lreports.Dbh.Columns.Add(CType(3, String), "Departamento")
            Lreports.Dbh.Columns.Add(CType(4, String), "ID Provee")
            Lreports.Dbh.Columns.Add(CType(5, String), "Proveedor")
            Lreports.Dbh.Columns.Add(CType(6, String), IVApais.ToString)
            Lreports.Dbh.Columns.Add(CType(7, String), "Costo Promedio " & Mone.ToString)
            Lreports.Dbh.Columns.Add(CType(8, String), "Salidas")
            Dim tot As String
            ' This header follows YesIva, not the fallback flag used by the other reports.
            If YesIva Then tot = "Total Salidas C/" & IVApais.ToString & " " & Mone.ToString Else tot = "Total Salidas S/" & IVApais.ToString & " " & Mone.ToString
            Lreports.Dbh.Columns.Add(CType(9, String), tot)
            Lreports.Dbh.Columns.Add(CType(10, String), "Costo Salidas" & Mone.ToString)

            ' Money columns 7, 9 and 10 are right-aligned; quantity column 8 is not.
            Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

            Dim hasta As Integer
            Dim ABC As Integer
            ' The cap of 80 on an inclusive loop copies at most 81 rows: 200 staged rows give 81,
            ' while 5 rows give hasta = 4 and all 5.
            hasta = Lreports.dbhResult.RowCount - 1
            If hasta > 80 Then hasta = 80
            For ABC = 0 To hasta
                ' Staging columns 0 to 6 are copied as they are, 11 goes to Salidas unformatted,
                ' and 9, 15 and 16 are formatted with My_Formati; a non-numeric value in 9 or 15
                ' makes CDbl throw and the function return False.
                Lreports.Dbh.Rows.Add(Lreports.dbhResult.Item(0, ABC).Value, Lreports.dbhResult.Item(1, ABC).Value, Lreports.dbhResult.Item(2, ABC).Value, Lreports.dbhResult.Item(3, ABC).Value, Lreports.dbhResult.Item(4, ABC).Value, Lreports.dbhResult.Item(5, ABC).Value, Lreports.dbhResult.Item(6, ABC).Value, My_Formati(CDbl(Lreports.dbhResult.Item(9, ABC).Value), DecTot, 1), Lreports.dbhResult.Item(11, ABC).Value, My_Formati(CDbl(Lreports.dbhResult.Item(15, ABC).Value), DecTot, 1), My_Formati(CDbl(Lreports.dbhResult.Item(16, ABC).Value), DecTot, 1))
            Next ABC
            ' Totals are computed only after the capped copy, so they cover the rows shown.
            SumaMostSealed()
            Return True
        Catch ex As Exception
            ' Dbh may already hold some rows when this returns False.
            Return False
        End Try

    End Function


#End Region

#End Region

End Class
