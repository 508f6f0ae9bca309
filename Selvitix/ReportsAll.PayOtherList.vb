' Builds and totals report views on the shared Lreports form's Dbh grid. One function reads a
' per-user text file of payment records and filters them by record type, and optionally by an
' exact first field. It fills a 13-column grid and then calls SumaRepPayListUser for the totals.
' Two private subs read a grid that is already filled and write column totals into the form's
' lbl/lblp label pairs: one for document and tax-base sums, one for monthly inventory quantities
' and costs. Both subs exit early on an empty grid and clear the label area with BorrarAqui before
' writing.
Imports System.Text
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient


Partial Public Class ReportsAll

    ''' <summary>
    ''' Returns False when the file is missing, when reading or parsing throws, or when no line
    ''' passes the filters, and True otherwise. An empty nexacta turns off matching on field 0. An
    ''' ilop of 0, 1 or 2 keeps only records of type 12, 13 or 14 in field 2, and any other ilop
    ''' keeps every type.
    ''' </summary>
    Friend Function Inf_RepPayOtherListUser(ByVal nfile As String, ByVal nuserm As String, ByVal nexacta As String, ByVal ilop As Short) As Boolean
        Dim lineas As String
        Dim nch As Integer
        Dim ndr As Integer

        Dim rutaArch As String
        Dim nmes As String
        Dim DatosX() As String

        Dim cd As String
        Dim ch As String

        ' The folder is created on demand, but the file inside it is not, so a first run for a new
        ' folder still returns False.
        rutaArch = RutaMain.ToString & EmpFolder & "Cuentas\VitUs\"
        If Not My.Computer.FileSystem.DirectoryExists(rutaArch) Then
            My.Computer.FileSystem.CreateDirectory(rutaArch)
        End If

        ' The file name is nfile with "/" and "-" removed, then nuserm, then the fixed suffix; for
        ' example, nfile "ab/cd-ef" with nuserm "7" gives "abcdef7pvitus.pvt".
        nmes = rutaArch & Replace(Replace(nfile, "/", ""), "-", "") & nuserm & "pvitus.pvt"

        If My.Computer.FileSystem.FileExists(nmes) = False Then
            Inf_RepPayOtherListUser = False
            Exit Function
        End If

        Dim csb As New StringBuilder
        With Lreports
            .lblmor.Text = ""

            Try
                ' Both columns and rows are cleared because the same Dbh grid also holds other
                ' layouts, such as the one with at least 30 columns that Suma_Inf_InvMensual sums.
                .Dbh.Columns.Clear()
                .Dbh.Rows.Clear()

                .Dbh.Columns.Add(0, "Fecha")
                .Dbh.Columns.Add(1, "Hora")
                .Dbh.Columns.Add(2, "Ingreso/Egreso")
                .Dbh.Columns.Add(3, "Fecha trans.")
                .Dbh.Columns.Add(4, "Transacción")
                .Dbh.Columns.Add(5, "Banco")
                .Dbh.Columns.Add(6, "Referencia")
                .Dbh.Columns.Add(7, "Moneda")
                .Dbh.Columns.Add(8, "Monto")
                ' The two exchange-rate headers carry the currency name from Mone.
                .Dbh.Columns.Add(9, "T. Cambio " & Mone.ToString)
                .Dbh.Columns.Add(10, "T. al Cambio " & Mone.ToString)
                .Dbh.Columns.Add(11, "Pedido")
                .Dbh.Columns.Add(12, "Descripción")

                .Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                .Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                ' File number 1 is a fixed handle, and it is closed on both the normal path and in
                ' the Catch so the next call can open it again.
                FileOpen(1, nmes, OpenMode.Input, OpenAccess.Default, OpenShare.Default)

                Do While Not EOF(1)
                    ReDim DatosX(15)

                    csb.Length = 0
                    lineas = LineInput(1)

                    csb.Append(lineas)
                    ' The first character of each line is dropped before splitting on "|i¢|".
                    ' Every record needs at least 15 fields (indices 0 to 14); a shorter line
                    ' throws an index error, and the Catch turns that into a False result for the
                    ' whole report.
                    DatosX = Split(Mid(csb.ToString, 2), "|i¢|")

                    Dim lbOK As Boolean = True

                    If nexacta <> "" Then
                        If nexacta <> DatosX(0) Then
                            lbOK = False
                        End If
                    End If

                    If ilop = 0 Then
                        ' Val reads the leading number of the field, so "12abc" still counts as
                        ' type 12, while text with no leading digits gives 0 and is rejected.
                        If Val(DatosX(2)) <> 12 Then
                            lbOK = False
                        End If
                    ElseIf ilop = 1 Then
                        If Val(DatosX(2)) <> 13 Then
                            lbOK = False
                        End If
                    ElseIf ilop = 2 Then
                        If Val(DatosX(2)) <> 14 Then
                            lbOK = False
                        End If
                    End If

                    If lbOK = True Then
                        cd = "Ingreso"
                        ch = ""
                        ' A "-" in field 3 marks an outflow: the row is labelled Egreso and the
                        ' formatted amount gets a leading minus. Any other value is shown as
                        ' Ingreso with no sign.
                        If DatosX(3) = "-" Then
                            ch = "-"
                            cd = "Egreso"
                        End If

                        ' The grid order differs from the file order: field 9 goes to Transacción,
                        ' 7 to Banco, 5 to Referencia, 10 to Moneda, 8 to Monto, 11 and 12 to the
                        ' exchange columns, and 13 and 14 to Pedido and Descripción. The three
                        ' amounts are formatted with DecTot decimals.
                        .Dbh.Rows.Add(DatosX(0), DatosX(1), cd, DatosX(4), DatosX(9), DatosX(7), DatosX(5), DatosX(10), ch + My_Formati(DatosX(8), DecTot, 1), My_Formati(DatosX(11), DecTot, 1), My_Formati(DatosX(12), DecTot, 1), DatosX(13), DatosX(14))
                    End If
                Loop
                FileClose(1)

                ' The totals are computed from the grid just filled, so this call must come after
                ' the read loop.
                SumaRepPayListUser()

                If .Dbh.RowCount > 0 Then
                    Inf_RepPayOtherListUser = True
                Else
                    Inf_RepPayOtherListUser = False
                End If

            Catch ex As Exception
                FileClose(1)
                Inf_RepPayOtherListUser = False
            End Try

        End With
    End Function

    ''' <summary>
    ''' Sums grid columns 7 and 8 over all rows, counting rows whose column 5 reads "NCD" as
    ''' negative. It then shows the row count, both totals, and 3% of the column 8 total, under
    ''' labels ending in Nmoneda.
    ''' </summary>
    Private Sub Suma_DIGTF(ByVal Nmoneda As String)
        Dim i As Integer

        Dim t(3) As Double
        Dim ncant1 As Double
        Dim price1, tlinea As Double

        If Lreports.Dbh.RowCount = 0 Then Exit Sub

        'limpiando el area
        Lreports.BorrarAqui()
        For i = 0 To Lreports.Dbh.Rows.Count - 1
            price1 = 0
            tlinea = 0
            If IsNumeric(Lreports.Dbh.Item(7, i).Value) Then price1 = Lreports.Dbh.Item(7, i).Value
            If IsNumeric(Lreports.Dbh.Item(8, i).Value) Then tlinea = Lreports.Dbh.Item(8, i).Value
            ' Only positive values are flipped, so an NCD value that is already negative stays
            ' negative instead of turning positive.
            If Lreports.Dbh.Item(5, i).Value = "NCD" Then
                If price1 > 0 Then price1 = -price1
                If tlinea > 0 Then tlinea = -tlinea
            End If

            t(0) += price1
            t(1) += tlinea

        Next

        Lreports.lbl1.Text = "Nro. Operaciones"
        Lreports.lbl3.Text = "Total Documentos " + Nmoneda
        Lreports.lbl4.Text = "Total Base Imp. IGTF " + Nmoneda
        Lreports.lbl5.Text = "Total IGTF " & Nmoneda

        ' After the For loop, i equals Rows.Count, so a grid with three rows displays 3.
        Lreports.lblp1.Text = i
        Lreports.lblp3.Text = My_Formati(t(0), DecTot, 1)
        Lreports.lblp4.Text = My_Formati(t(1), DecTot, 1)
        ' For example, a column 8 total of 200 shows 6 here.
        Lreports.lblp5.Text = My_Formati(t(1) * 0.03, DecTot, 1)

    End Sub

    ''' <summary>
    ''' Adds the numeric cells of columns 7 to 18 in every row into t(0) to t(11). Columns 19 and 20
    ''' are added only when SucurYes is positive, and columns 28 and 29 only when the grid has at
    ''' least 30 columns. Non-numeric cells are skipped instead of failing the sum.
    ''' </summary>
    Private Sub Suma_Inf_InvMensual()
        Dim i As Integer

        Dim t(18) As Double
        Dim ncant1, tlinea As Double
        Dim price1 As Double

        'limpiando el area
        If Lreports.Dbh.RowCount = 0 Then Exit Sub
        Lreports.BorrarAqui()

        For i = 0 To Lreports.Dbh.Rows.Count - 1
            If IsNumeric(Lreports.Dbh.Item(7, i).Value) Then t(0) += Lreports.Dbh.Item(7, i).Value
            If IsNumeric(Lreports.Dbh.Item(8, i).Value) Then t(1) += Lreports.Dbh.Item(8, i).Value
            If IsNumeric(Lreports.Dbh.Item(9, i).Value) Then t(2) += Lreports.Dbh.Item(9, i).Value
            If IsNumeric(Lreports.Dbh.Item(10, i).Value) Then t(3) += Lreports.Dbh.Item(10, i).Value
            If IsNumeric(Lreports.Dbh.Item(11, i).Value) Then t(4) += Lreports.Dbh.Item(11, i).Value
            If IsNumeric(Lreports.Dbh.Item(12, i).Value) Then t(5) += Lreports.Dbh.Item(12, i).Value

            If IsNumeric(Lreports.Dbh.Item(13, i).Value) Then t(6) += Lreports.Dbh.Item(13, i).Value
            If IsNumeric(Lreports.Dbh.Item(14, i).Value) Then t(7) += Lreports.Dbh.Item(14, i).Value
            If IsNumeric(Lreports.Dbh.Item(15, i).Value) Then t(8) += Lreports.Dbh.Item(15, i).Value
            If IsNumeric(Lreports.Dbh.Item(16, i).Value) Then t(9) += Lreports.Dbh.Item(16, i).Value
            If IsNumeric(Lreports.Dbh.Item(17, i).Value) Then t(10) += Lreports.Dbh.Item(17, i).Value
            If IsNumeric(Lreports.Dbh.Item(18, i).Value) Then t(11) += Lreports.Dbh.Item(18, i).Value

            ' When SucurYes is 0, t(12) and t(13) stay 0, so lblp15 and lblp16 show zero.
            If SucurYes > 0 Then
                If IsNumeric(Lreports.Dbh.Item(19, i).Value) Then t(12) += Lreports.Dbh.Item(19, i).Value
                If IsNumeric(Lreports.Dbh.Item(20, i).Value) Then t(13) += Lreports.Dbh.Item(20, i).Value
            End If


            ' A ColumnCount above 29 guarantees that index 29 exists before it is read.
            If Lreports.Dbh.ColumnCount > 29 Then
                If IsNumeric(Lreports.Dbh.Item(28, i).Value) Then t(14) += Lreports.Dbh.Item(28, i).Value 'TOTAL COMISION DIVISA
                If IsNumeric(Lreports.Dbh.Item(29, i).Value) Then t(15) += Lreports.Dbh.Item(29, i).Value
            End If

        Next

        Lreports.lbl1.Text = "Inv. Inicial Uni"
        Lreports.lbl2.Text = "Costo Inicial " & Mone.ToString
        Lreports.lbl4.Text = "Entradas Uni"
        Lreports.lbl5.Text = "Salidas Uni"
        Lreports.lbl6.Text = "Ajustado Uni"
        Lreports.lbl7.Text = "Exis. Actual Uni"
        Lreports.lbl8.Text = "Costo Entradas " & Mone.ToString
        Lreports.lbl9.Text = "Total Salidas " & Mone.ToString
        Lreports.lbl10.Text = "Costo Salidas " + Mone.ToString
        Lreports.lbl11.Text = "Costo Autocons " + Mone.ToString
        Lreports.lbl12.Text = "Costo Actual " + Mone.ToString
        Lreports.lbl13.Text = "Total " & IVApais.ToString & " " + Mone.ToString
        Lreports.lbl14.Text = "Total Salidas + " & IVApais.ToString & " " + Mone.ToString

        Lreports.lbl15.Text = "Enviado a Suc. "
        Lreports.lbl16.Text = "Recibido desde Sede"

        Lreports.lbl17.Text = "Total Comisión " & Mone.ToString

        ' Unit totals use three decimals passed through FormatearTotalesenCantidades, and money
        ' totals use DecTot. lblp1 takes the column 7 total, lblp2 column 8, and lblp4 to lblp7
        ' columns 10 to 13.
        Lreports.lblp1.Text = FormatearTotalesenCantidades(My_Formati(t(0), 3, 1))
        Lreports.lblp2.Text = My_Formati(t(1), DecTot, 1)
        Lreports.lblp4.Text = FormatearTotalesenCantidades(My_Formati(t(3), 3, 1))
        Lreports.lblp5.Text = FormatearTotalesenCantidades(My_Formati(t(4), 3, 1))
        Lreports.lblp6.Text = FormatearTotalesenCantidades(My_Formati(t(5), 3, 1))
        Lreports.lblp7.Text = FormatearTotalesenCantidades(My_Formati(t(6), 3, 1))
        ' lblp8 to lblp12 show the money totals of columns 14 to 18.
        Lreports.lblp8.Text = My_Formati(t(7), DecTot, 1)
        Lreports.lblp9.Text = My_Formati(t(8), DecTot, 1)
        Lreports.lblp10.Text = My_Formati(t(9), DecTot, 1)
        Lreports.lblp11.Text = My_Formati(t(10), DecTot, 1)
        Lreports.lblp12.Text = My_Formati(t(11), DecTot, 1)

        ' The tax label shows column 29's total, and the next label adds it to the column 15
        ' total.
        Lreports.lblp13.Text = My_Formati(t(15), DecTot, 1)
        Lreports.lblp14.Text = My_Formati(t(8) + t(15), DecTot, 1)

        ' lblp15 to lblp17 show the totals of columns 19, 20 and 28, which are zero whenever their
        ' guarding conditions skipped those columns.
        Lreports.lblp15.Text = FormatearTotalesenCantidades(My_Formati(t(12), 3, 1))
        Lreports.lblp16.Text = My_Formati(t(13), DecTot, 1)
        Lreports.lblp17.Text = My_Formati(t(14), DecTot, 1)


    End Sub

End Class
