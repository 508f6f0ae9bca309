''' <summary>
''' Builds an on-screen company balance by reading petty cash, till floats, bank, customer and
''' supplier balances from the database and listing them as rows of the grid db1, with one column
''' per currency plus an adjusted total. preparartodo resets the grid and labels, then calls each
''' LLenar method in turn, which sets the row order, and finally SumaTodo adds up each numeric
''' column into the four total labels. Every LLenar method opens its own connection and reuses the
''' shared MyData, MyCommand, MyAdapter and CoN objects, so they must run one after another.
''' Printing and export read the grid and those total labels, so they depend on SumaTodo having run.
''' </summary>
Public Class BalanceEmpresa
    Private slrow As Integer
    Private previusvalue As Double = 0
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        ' The form is closed and then disposed, so it has to be created again before it can be
        ' reopened.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        ' The toolbar exit button reuses the menu handler, so both exits behave the same way.
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub BalanceEmpresa_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The date is copied from the main form and later used in the print and export titles.
        LFECHA.Text = Main.LblFecaja.Text

        ' The grid is filled before the form is moved into place.
        preparartodo()

        Me.Location = New Point(4, 8)
    End Sub
    Sub preparartodo()
        ' The columns are rebuilt on each call, so the refresh button can call this again without
        ' duplicating columns. The currency names in Mone, Monex1 and Monex2 become the headers of
        ' columns 1 to 3.
        db1.Columns.Clear()
        db1.Columns.Add(0, "Descripción")
        db1.Columns.Add(1, "Total en " & Mone.ToString)
        db1.Columns.Add(2, "Total en " & Monex1.ToString)
        db1.Columns.Add(3, "Total en " & Monex2.ToString)
        db1.Columns.Add(4, "Total Ajustado " & Mone.ToString)

        db1.Rows.Clear()
        db1.Columns(0).Width = 340
        db1.Columns(1).Width = 120
        db1.Columns(2).Width = 120
        db1.Columns(3).Width = 120
        db1.Columns(4).Width = 120
        db1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        db1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Label1.Text = "Total en " & Mone.ToString
        Label2.Text = "Total en " & Monex1.ToString
        Label3.Text = "Total en " & Monex2.ToString
        Label4.Text = "Total General en " & Mone.ToString
        ' The totals are reset here and also again in SumaTodo, so they show zero while the rows
        ' are being loaded.
        lbla.Text = 0
        lblb.Text = 0
        lblc.Text = 0
        lbld.Text = 0
        ' The call order is the row order of the balance. SumaTodo must come last because it reads
        ' whatever rows are already in the grid.
        LLenarEfectivo()
        LLenarCajasTurno()
        LLenarBancos()
        LLenarCuentasClientes()
        LLenarCuentasProveedores()

        SumaTodo()
    End Sub
    Sub LLenarEfectivo()
        ' If the connection fails, no petty cash row is added and the next section still runs.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Sub
        End If
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.CommandText = "select * from fondocajachican where vdecovi=10;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Only the first matching row is read. When no row matches, the section is left out of
            ' the grid entirely.
            If MyData.Rows.Count > 0 Then
                Dim eVal1 As Double = 0
                Dim eVal2 As Double = 0
                Dim eVal3 As Double = 0
                Dim eTotal As Double = PriceInDifMoneyUPS(eVal2, DevMonedaValorcambioInternaDBL(Monex1.ToString)) +
                    PriceInDifMoneyUPS(eVal3, DevMonedaValorcambioInternaDBL(Monex2.ToString)) +
                    eVal1
                eVal1 = Reemplazardecimales(MyData.Rows(0).Item("vbank1").ToString)
                eVal2 = Reemplazardecimales(MyData.Rows(0).Item("vbank2").ToString)
                eVal3 = Reemplazardecimales(MyData.Rows(0).Item("vbank3").ToString)
                ' The adjusted total is vbank1 as it stands, plus vbank2 and vbank3, each passed
                ' through PriceInDifMoneyUPS with the stored rate of its currency.
                eTotal = PriceInDifMoneyUPS(eVal2, DevMonedaValorcambioInternaDBL(Monex1.ToString)) +
                    PriceInDifMoneyUPS(eVal3, DevMonedaValorcambioInternaDBL(Monex2.ToString)) +
                    eVal1
                db1.Rows.Add("Efectivo en Caja Chica ", My_Formati(eVal1, DecTot, 1), My_Formati(eVal2, DecTot, 1), My_Formati(eVal3, DecTot, 1), My_Formati(eTotal, DecTot, 1))

            End If
            ' The connection is closed on both the normal path and the error path, so the next
            ' LLenar method can open it again.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try

    End Sub
    Sub LLenarCajasTurno()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Sub
        End If
        ' Only slots 0 to 2 of these arrays are used, one for each currency column.
        Dim eGlobal(12) As Double
        Dim eFondoACajas(12) As Double
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from sesions"
        MyAdapter.SelectCommand = MyCommand
        ' Fill runs before the Try block, so a query error here is not handled by this method's
        ' Catch and goes on to the caller.
        MyAdapter.Fill(MyData)
        Try
            Dim eiint As Integer
            If MyData.Rows.Count > 0 Then
                ' Each session row adds its three fund values to running totals. The result is one
                ' row that sums the floats of all sessions.
                For eiint = 0 To MyData.Rows.Count - 1
                    eFondoACajas(0) = Reemplazardecimales(MyData.Rows(eiint).Item("sfondo1").ToString)
                    eGlobal(0) += eFondoACajas(0)
                    eFondoACajas(1) = Reemplazardecimales(MyData.Rows(eiint).Item("sfondo2").ToString)
                    eGlobal(1) += eFondoACajas(1)
                    eFondoACajas(2) = Reemplazardecimales(MyData.Rows(eiint).Item("sfondo3").ToString)
                    eGlobal(2) += eFondoACajas(2)
                Next
            End If
            CN_Close(CoN)
            Dim eTotUnif As Double = PriceInDifMoneyUPS(eGlobal(1), DevMonedaValorcambioInternaDBL(Monex1.ToString)) +
        PriceInDifMoneyUPS(eGlobal(2), DevMonedaValorcambioInternaDBL(Monex2.ToString)) +
        eGlobal(0)
            ' A zero-valued row is still added when the sessions table is empty.
            db1.Rows.Add("Fondo de Cajas Efectivo ", My_Formati(eGlobal(0), DecTot, 1), My_Formati(eGlobal(1), DecTot, 1), My_Formati(eGlobal(2), DecTot, 1), My_Formati(eTotUnif, DecTot, 1))

        Catch ex As Exception
            CN_Close(CoN)
        End Try

    End Sub
    Sub LLenarBancos()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Sub
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select bid,bmoneid,btotal from banco;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim eTotalgral As Double = 0
            Dim eTotal1 As Double = 0
            Dim eTotal2 As Double = 0
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    ' Val of a blank or non-numeric bmoneid gives 0, so such accounts count toward
                    ' the base currency. For example, rows (0, 1000), (1, 200), (0, 300) and (5,
                    ' 50) give 1300 in column 1 and 200 in column 2. The label says 4 accounts,
                    ' but the 50 is left out of every total.
                    If Val(MyData.Rows(i).Item("bmoneid").ToString) = 0 Then
                        eTotalgral += Reemplazardecimales(MyData.Rows(i).Item("btotal").ToString)
                    End If
                    If Val(MyData.Rows(i).Item("bmoneid").ToString) = 1 Then
                        eTotal1 += Reemplazardecimales(MyData.Rows(i).Item("btotal").ToString)
                    End If
                    If Val(MyData.Rows(i).Item("bmoneid").ToString) = 2 Then
                        eTotal2 += Reemplazardecimales(MyData.Rows(i).Item("btotal").ToString)
                    End If

                Next
            End If
            CN_Close(CoN)
            ' Banks are first summed in their own currency and only then converted, so the rate is
            ' applied once per currency rather than once per account.
            Dim eTotUnif As Double = PriceInDifMoneyUPS(eTotal1, DevMonedaValorcambioInternaDBL(Monex1.ToString)) +
            PriceInDifMoneyUPS(eTotal2, DevMonedaValorcambioInternaDBL(Monex2.ToString)) +
            eTotalgral
            ' The count in the description is every bank row read, whatever its currency id.
            db1.Rows.Add("Bancos - (" & MyData.Rows.Count & " Cuentas Vinculadas) ", My_Formati(eTotalgral, DecTot, 1), My_Formati(eTotal1, DecTot, 1), My_Formati(eTotal2, DecTot, 1), My_Formati(eTotUnif, DecTot, 1))

        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    Sub LLenarCuentasClientes()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Sub
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select cdeuda,ciafavor,catotaldeuda,ctotconsigna from clientes;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim eTotalgral As Double = 0
            Dim eTotalApart As Double = 0
            Dim eTotalConsigna As Double = 0
            Dim eTotalsaldoafavor As Double = 0
            Dim eNCreditos As Integer
            Dim eNApartados As Integer
            Dim eNConsignaciones As Integer
            Dim eNSaldoaFavor As Integer
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    ' Each of the four balances is tested on its own, so one customer can add to
                    ' several rows. Zero or negative amounts are skipped and not counted.
                    If Reemplazardecimales(MyData.Rows(i).Item("cdeuda").ToString) > 0 Then
                        eTotalgral += Reemplazardecimales(MyData.Rows(i).Item("cdeuda").ToString)
                        eNCreditos += 1
                    End If
                    If Reemplazardecimales(MyData.Rows(i).Item("catotaldeuda").ToString) > 0 Then
                        eTotalApart += Reemplazardecimales(MyData.Rows(i).Item("catotaldeuda").ToString)
                        eNApartados += 1
                    End If
                    If Reemplazardecimales(MyData.Rows(i).Item("ctotconsigna").ToString) > 0 Then
                        eTotalConsigna += Reemplazardecimales(MyData.Rows(i).Item("ctotconsigna").ToString)
                        eNConsignaciones += 1
                    End If
                    If Reemplazardecimales(MyData.Rows(i).Item("ciafavor").ToString) > 0 Then
                        eTotalsaldoafavor += Reemplazardecimales(MyData.Rows(i).Item("ciafavor").ToString)
                        eNSaldoaFavor += 1
                    End If

                Next
            End If
            CN_Close(CoN)
            ' Customer rows fill only the base currency column. Columns 2 to 4 get zero, so these
            ' amounts do not enter the adjusted total in lbld.
            db1.Rows.Add("Cuentas por Cobrar a Clientes por Creditos de (" & eNCreditos & " Cuentas) ", My_Formati(eTotalgral, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1))

            db1.Rows.Add("Cuentas por Cobrar a Clientes por Apartados de (" & eNApartados & " Cuentas) ", My_Formati(eTotalApart, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1))
            db1.Rows.Add("Cuentas por Cobrar a Clientes por Consignación de (" & eNConsignaciones & " Cuentas) ", My_Formati(eTotalConsigna, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1))

            ' The amount is negated so that SumaTodo subtracts what is owed to customers from the
            ' base currency total.
            db1.Rows.Add("Cuentas por Pagar a Clientes por Saldo a Favor de (" & eNSaldoaFavor & " Cuentas) ", -My_Formati(eTotalsaldoafavor, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1))

        Catch ex As Exception
            CN_Close(CoN)

        End Try

    End Sub
    Sub LLenarCuentasProveedores()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Exit Sub
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The query already drops suppliers with nothing pending. Each field is still tested on
        ' its own because a supplier may have only one of the two balances above zero.
        MyCommand.CommandText = "select ssaldo,ssaldoa from proveedores where ssaldo > 0 or ssaldoa > 0;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim eTotalgral As Double = 0
            Dim eTotalSaldoAf As Double = 0
            Dim eNproveedornormal As Integer
            Dim eNproveedoraFavor As Integer
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    If Reemplazardecimales(MyData.Rows(i).Item("ssaldo").ToString) > 0 Then
                        eTotalgral += Reemplazardecimales(MyData.Rows(i).Item("ssaldo").ToString)
                        eNproveedornormal += 1
                    End If
                    If Reemplazardecimales(MyData.Rows(i).Item("ssaldoa").ToString) > 0 Then
                        eTotalSaldoAf += Reemplazardecimales(MyData.Rows(i).Item("ssaldoa").ToString)
                        eNproveedoraFavor += 1
                    End If
                Next
            End If
            CN_Close(CoN)
            ' The supplier credit balance is entered as negative so that it lowers the column 1
            ' total. The advance payments on the next row stay positive.
            db1.Rows.Add("Cuentas por Pagar a Proveedores por Creditos de (" & eNproveedornormal & " Cuentas) " + Mone.ToString, -My_Formati(eTotalgral, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1))

            db1.Rows.Add("Pagos adelantados a Favor de Proveedores de (" & eNproveedoraFavor & " Cuentas) " + Mone.ToString, My_Formati(eTotalSaldoAf, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1))
        Catch ex As Exception
            CN_Close(CoN)

        End Try

    End Sub
    Friend Sub SumaTodo()
        lbla.Text = 0
        lblb.Text = 0
        lblc.Text = 0
        lbld.Text = 0
        Dim eTotal1 As Double = 0
        Dim eTotal2 As Double = 0
        Dim eTotal3 As Double = 0
        Dim eTotalunificado As Double = 0
        ' Columns 1 to 4 are summed for each row. A cell that IsNumeric rejects, such as an empty
        ' one, is skipped and does not cause an error. For example, column 1 values 500, 200 and
        ' -50 give 650 in lbla.
        For i As Int16 = 0 To db1.Rows.Count - 1

            If IsNumeric(db1.Item(1, i).Value) Then
                eTotal1 += db1.Item(1, i).Value
            End If
            If IsNumeric(db1.Item(2, i).Value) Then
                eTotal2 += db1.Item(2, i).Value
            End If
            If IsNumeric(db1.Item(3, i).Value) Then
                eTotal3 += db1.Item(3, i).Value
            End If
            If IsNumeric(db1.Item(4, i).Value) Then
                eTotalunificado += db1.Item(4, i).Value
            End If
        Next
        ' These labels feed the totals line of both the print and the export, so this method must
        ' run after any change to the grid.
        lbla.Text = My_Formati(eTotal1, DecTot, 1)
        lblb.Text = My_Formati(eTotal2, DecTot, 1)
        lblc.Text = My_Formati(eTotal3, DecTot, 1)
        lbld.Text = My_Formati(eTotalunificado, DecTot, 1)
    End Sub


    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        ' With an empty grid, nothing is printed.
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        imprimirtodos(0, True)

    End Sub
    Public Sub imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)
        Dim CamposAlineacion() As Int32
        Dim CamposWidths() As Int32
        Dim CamposPositions() As Int32
        Dim CamposlabelMode() As Int32
        Dim isGroup As Boolean = False
        Dim svalesfields() As String
        Dim tfields() As Int32
        Dim OpcPrint As New OpcionPrint
        ' Only layout 0 is defined, so any other value of i prints nothing.
        If i = 0 Then
            CamposAlineacion = {0, 1, 2, 3, 4}
            CamposWidths = {300, 130, 120, 120, 130}
            CamposPositions = {0, 300, 130, 120, 120}
            CamposlabelMode = {0, 1, 1, 1, 1}
            ' The totals row is taken from the labels, not summed again from the grid.
            svalesfields = {"Totales " + Mone.ToString, lbla.Text, lblb.Text, lblc.Text, lbld.Text}
            tfields = {300, 130, 120, 120, 130}
            ' The last index of the grid is passed along with the title, which carries the date
            ' shown on the form.
            OpcPrint.MadeReportPrinted(iNorma, db1, db1.Rows.Count - 1, "BALANCE ADMINISTRATIVO AL " & LFECHA.Text, "", 6, 7, False, CamposAlineacion, CamposWidths, CamposPositions, CamposlabelMode, svalesfields, tfields, 0, False)
        End If
    End Sub

    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        If db1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim Export As New SaveFileDialog
        Export.Title = "Exportar Balance Administrativo "
        ' The chosen file type only sets the extension; the separator passed below is always a
        ' tab.
        Export.Filter = "Archivo de Excel (*.csv) |*.csv| " + "Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If Export.ShowDialog = DialogResult.OK Then
                Dim Exportado As Boolean
                ' A CRLF and a tab-separated totals line built from the four labels are added
                ' after the grid rows.
                Exportado = ExportarReporteS(db1, "BALANCE ADMINISTRATIVO AL " & LFECHA.Text, Export.FileName, vbCrLf & "Totales " + Mone.ToString + vbTab + lbla.Text + vbTab + lblb.Text + vbTab + lblc.Text + vbTab + lbld.Text, vbTab, False)
                If Exportado = True Then
                    MsgBox("¡Exportado satisfactoriamente!", vbInformation, "Exportar")
                Else
                    MsgBox("Imposible Exportar archivo", vbExclamation, "No Encontrado")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    Function NOT_GetSaldoEfectivoReal(ByVal ecod As String) As Double
        ' Returns 0 both when the connection fails and when an exception occurs, so a zero result
        ' does not tell those cases apart from a real zero balance.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return 0
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = ""
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim ieft As Double = 0
            Dim ieft2 As Double = 0
            Dim ieft3 As Double = 0
            If MyData.Rows.Count > 0 Then
                ieft = Reemplazardecimales(MyData.Rows(0).Item("cashvalue").ToString)
                ieft2 = Reemplazardecimales(MyData.Rows(0).Item("othervalueone").ToString)
                ieft3 = Reemplazardecimales(MyData.Rows(0).Item("othervaluetwo").ToString)
            End If
            CN_Close(CoN)
            ' "E2" picks the second value and "E3" the third. Any other code, including an empty
            ' or unknown one, returns the cash value.
            If ecod = "E2" Then
                Return ieft2
            ElseIf ecod = "E3" Then
                Return ieft3
            Else
                Return ieft
            End If

        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try

    End Function

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        ' The refresh button rebuilds the whole grid and the totals from the database.
        preparartodo()
    End Sub
End Class
