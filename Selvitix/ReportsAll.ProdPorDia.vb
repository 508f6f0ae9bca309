' Reads a tab-separated daily product movement file from the company's Data folder into the shared
' report grid Lreports.Dbh, one grid row per line. One routine fills the grid under a "Salidas"
' heading and can filter by product type. The other fills it under an "Entrada" heading and keeps
' every line. Both build the same twenty columns, relabel the type code in field 10, work out a
' commission total from fields 17 and 8, and call SumaProductosvendidos once every row is loaded.
' Both read through fixed file number 1, so neither may run while another routine holds that
' number open.
Imports MySql.Data.MySqlClient
Imports System.IO.Ports
Imports System.Drawing.Printing
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports iTextSharp.text.html
Imports ZXing


Partial Public Class ReportsAll


    ''' <summary>
    ''' Returns True only when at least one row reached the grid, and False when none did or when an
    ''' exception occurred.
    ''' </summary>
    Friend Function Inf_ProdVendidosporDia(ByVal nfile As String, ByVal opciontipo As Short) As Boolean

        Dim Reiniciano0 As Boolean
        ' The "fP-IN" file is preferred. When it is absent, the "P-IN" file is read instead and
        ' Reiniciano0 is set, so each row later has tax stripped from its amount and a tax total
        ' recomputed.
        Dim yanofile As String = RutaMain.ToString + EmpFolder + "Data\" + "fP-IN" + nfile + ".Res"

        If (Not My.Computer.FileSystem.FileExists(yanofile)) Then
            yanofile = RutaMain.ToString + EmpFolder + "Data\" + "P-IN" + nfile + ".Res"
            Reiniciano0 = True
        End If


        Dim line As New System.Text.StringBuilder

        Try
            'limpia el datagridview
            With Lreports.Dbh
                ' Columns are cleared as well as rows because both routines here rebuild this
                ' grid. The twenty columns, 0 to 19, line up with the twenty values later passed
                ' to Rows.Add.
                .Columns.Clear()
                .Rows.Clear()
                .Columns.Add(0, "Codigo")
                .Columns.Add(1, "Producto")
                .Columns.Add(2, "ID Depart")
                .Columns.Add(3, "Departamento")
                .Columns.Add(4, "ID Provee")
                .Columns.Add(5, "Proveedor")
                .Columns.Add(6, IVApais.ToString)
                .Columns.Add(7, "Salidas")
                .Columns.Add(8, "Total Salidas S/" + IVApais.ToString + " " + Mone.ToString)
                .Columns.Add(9, "Total Costo " + Mone.ToString)
                .Columns.Add(10, "Tipo Producto")
                .Columns.Add(11, "Existencia Actual")
                .Columns.Add(12, "Id Line")
                .Columns.Add(13, "Linea")
                .Columns.Add(14, "Id Marca")
                .Columns.Add(15, "Marca")
                .Columns.Add(16, "Referencia")
                .Columns.Add(17, "Comisión %")
                .Columns.Add(18, "Total Comision " + Mone.ToString)
                .Columns.Add(19, "Total " + IVApais.ToString + " " + Mone.ToString)
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            Dim param1() As String
            ' If the file does not exist, FileOpen throws and the Catch returns False.
            FileOpen(1, yanofile, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

            Dim wttipo As Boolean
            Dim demo As String

            While Not EOF(1)

                ReDim param1(22)
                line.Length = 0
                line.Append(LineInput(1))
                ' Eleven tabs are appended before splitting, so even a short line yields at least
                ' twelve fields and indexes 0 through 11 exist. For example, "A1<tab>X" splits
                ' into 13 fields. The array from ReDim above is replaced by the one Split returns.
                param1 = Split(line.ToString + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab, Chr(9))

                ' Field 10 holds the product type code and is replaced by a label whose first
                ' character is still that code. For compounds and unknown codes, the stock field
                ' (11) and the cost field (9) are forced to "0".
                Select Case param1(10)
                    Case "1"
                        param1(10) = "1 - Compuesto"
                        param1(11) = "0"
                        param1(9) = "0"
                    Case "0"
                        param1(10) = "0 - Producto"
                    Case "2"
                        param1(10) = "2 - Materia Prima"
                    Case Else
                        param1(10) = "No definido"
                        param1(11) = "0"
                        param1(9) = "0"
                End Select

                ' opciontipo 1, 2 or 3 keeps only type codes 0, 1 or 2 respectively. Any other
                ' value keeps every line.
                If opciontipo = 1 Then
                    wttipo = True
                    demo = "0"
                ElseIf opciontipo = 2 Then
                    wttipo = True
                    demo = "1"
                ElseIf opciontipo = 3 Then
                    wttipo = True
                    demo = "2"
                Else
                    wttipo = False
                    demo = ""
                End If

                ' The filter compares against the first character of the new label. "No definido"
                ' starts with "N", so lines of unknown type are dropped whenever a filter is
                ' active.
                If wttipo = False Or (wttipo = True And demo = Left(param1(10), 1)) Then

                    If Reiniciano0 Then
                        Dim impuestos As Double = 0.0
                        If YesIva Then
                            impuestos = DevTaxNowValorDbl(param1(6))
                            ' Strips tax from the gross amount. The rate is formatted as "00.00",
                            ' its decimal dot or comma removed and appended after "1.", so 16
                            ' becomes "1.1600", read as 1.16, and 116.00 turns into 100.00.
                            param1(8) = My_Formati(CDbl(param1(8)) / Val("1." + Replace(Replace(Format(impuestos, "00.00"), ",", ""), ".", "")), DecTot, 0)
                            ' Computes tax on the net amount. Continuing the example, 100.00 *
                            ' 16.00 / 100 gives 16.00, which is stored in field 18 and shown in
                            ' the last column.
                            param1(18) = My_Formati(CDbl(param1(8)) * CDbl(Format(impuestos, "00.00")) / 100, DecTot, 0)
                        End If
                    End If

                    'calculando el total de cada reg
                    Dim Total_Total As Double = 0.0
                    ' Commission is computed only when both fields parse as numbers and both are
                    ' positive; otherwise it stays 0. For example, 5 percent of a net 200.00 gives
                    ' 10.00. It fills the "Total Comision" column (18), while field 18 fills
                    ' column 19.
                    If IsNumeric(param1(17)) And IsNumeric(param1(8)) Then
                        If CDbl(param1(17)) > 0 And CDbl(param1(8)) > 0 Then Total_Total = My_Formati(CDbl(param1(17)) * CDbl(param1(8)) / 100, DecTot, 0)
                    End If

                    ' The amount, cost and tax fields go through My_Formati with a last argument
                    ' of 1 for display, whereas the calculations above pass 0. CDbl throws on a
                    ' non-numeric field, and that ends the whole load through the Catch.
                    Lreports.Dbh.Rows.Add(param1(0), param1(1), param1(2), param1(3), param1(4), param1(5), param1(6), _
                                          param1(7), My_Formati(CDbl(param1(8)), DecTot, 1), My_Formati(CDbl(param1(9)), DecTot, 1), param1(10), param1(11), param1(12), _
                    param1(13), param1(14), param1(15), param1(16), param1(17), Total_Total, My_Formati(CDbl(param1(18)), DecTot, 1))
                End If

            End While
            ' Called once after the loop, so it sees the complete, filtered grid.
            SumaProductosvendidos()


            If Lreports.Dbh.RowCount > 0 Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' The file is closed here and again in Finally, so the handle is released on both
            ' paths.
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function


    ''' <summary>
    ''' Reads only the "fP-EN" file, with no fallback and no type filter. It returns True whenever
    ''' the file was read to the end, even if no rows were added, and False on any exception.
    ''' </summary>
    Friend Function Inf_ProdDevueltosporDia(ByVal nfile As String) As Boolean
        Dim yanofile As String = RutaMain.ToString + EmpFolder + "Data\" + "fP-EN" + nfile + ".Res"
        Dim Reiniciano0 As Boolean
        Dim line As New System.Text.StringBuilder

        Try
            'limpia el datagridview
            With Lreports.Dbh
                .Columns.Clear()
                .Rows.Clear()
                .Columns.Add(0, "Codigo")
                .Columns.Add(1, "Producto")
                .Columns.Add(2, "ID Depart")
                .Columns.Add(3, "Departamento")
                .Columns.Add(4, "ID Provee")
                .Columns.Add(5, "Proveedor")
                .Columns.Add(6, IVApais.ToString)
                .Columns.Add(7, "Entrada")
                .Columns.Add(8, "Total Entrada S/" + IVApais.ToString + " " + Mone.ToString)
                .Columns.Add(9, "Total Costo " + Mone.ToString)
                .Columns.Add(10, "Tipo Producto")
                .Columns.Add(11, "Existencia Actual")
                .Columns.Add(12, "Id Line")
                .Columns.Add(13, "Linea")
                .Columns.Add(14, "Id Marca")
                .Columns.Add(15, "Marca")
                .Columns.Add(16, "Referencia")
                .Columns.Add(17, "Comisión %")
                .Columns.Add(18, "Total Comision " + Mone.ToString)
                .Columns.Add(19, "Total " + IVApais.ToString + " " + Mone.ToString)
                .Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End With


            Dim param1() As String
            ' Uses the same fixed file number 1 as the routine above.
            FileOpen(1, yanofile, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)

            While Not EOF(1)
                ReDim param1(22)
                line.Length = 0
                line.Append(LineInput(1))
                ' The same eleven-tab padding applies, so indexes 0 through 11 exist for any line.
                param1 = Split(line.ToString + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab, Chr(9))

                Select Case param1(10)
                    Case "1"
                        param1(10) = "1 - Compuesto"
                        param1(11) = "0"
                        param1(9) = "0"
                    Case "0"
                        param1(10) = "0 - Producto"
                    Case "2"
                        param1(10) = "2 - Materia Prima"
                    Case Else
                        param1(10) = "No definido"
                        param1(11) = "0"
                        param1(9) = "0"
                End Select


                If Reiniciano0 Then
                    If YesIva Then
                        Dim impuestos As Double
                        ' The rate is chosen by matching field 6 against tax names 1 to 3, which
                        ' map to Iva1, Iva2 and Iva3. Name 4, or any other value, gives rate 0.
                        ' That divides by "1.0000", leaving the amount unchanged, with a tax of 0.
                        If param1(6) = DevTaxNameSTR(1) Then
                            impuestos = Iva1
                        ElseIf param1(6) = DevTaxNameSTR(2) Then
                            impuestos = Iva2
                        ElseIf param1(6) = DevTaxNameSTR(3) Then
                            impuestos = Iva3
                        ElseIf param1(6) = DevTaxNameSTR(4) Then
                            impuestos = 0.0
                        Else
                            impuestos = 0.0
                        End If

                        ' This is the same tax stripping as in the routine above. For example, a
                        ' rate of 8 formats as "08.00" and becomes "1.0800", so 108.00 turns into
                        ' 100.00 and the next line yields a tax of 8.00.
                        param1(8) = My_Formati(CDbl(param1(8)) / Val("1." + Replace(Replace(Format(impuestos, "00.00"), ",", ""), ".", "")), DecTot, 0)
                        param1(18) = My_Formati(CDbl(param1(8)) * CDbl(Format(impuestos, "00.00")) / 100, DecTot, 0)
                    End If
                End If

                Dim calctotal As Double = 0.0
                ' Uses the same commission rule as the routine above. It requires a numeric,
                ' positive percentage and amount; otherwise the result is 0.
                If IsNumeric(param1(17)) And IsNumeric(param1(8)) Then
                    If CDbl(param1(17)) > 0 And CDbl(param1(8)) > 0 Then calctotal = My_Formati(CDbl(param1(17)) * CDbl(param1(8)) / 100, DecTot, 0)
                End If

                ' Every line is added, whatever its product type.
                Lreports.Dbh.Rows.Add(param1(0), param1(1), param1(2), param1(3), param1(4), param1(5), param1(6), _
                                      param1(7), My_Formati(CDbl(param1(8)), DecTot, 1), My_Formati(CDbl(param1(9)), DecTot, 1), param1(10), param1(11), param1(12), _
                    param1(13), param1(14), param1(15), param1(16), param1(17), calctotal, My_Formati(CDbl(param1(18)), DecTot, 1))

            End While
            ' Runs only after the whole file has been loaded into the grid.
            SumaProductosvendidos()

            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        Finally
            FileClose(1)
        End Try

    End Function


End Class
