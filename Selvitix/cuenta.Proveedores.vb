' Lists a supplier's open payable documents in the grid Db1, totals them and opens, pays or prints
' the selected ones. CuentasxPagar_Proveedores rebuilds the 18 grid columns and builds a SQL
' filter from CmbMoving and lblcriterio. It then converts each fetched amount, tags each document
' overdue or on time, and adds the rows. SumarProveedoresCtasporPagar_new reads those rows back by
' column index to fill the total labels. The click and key handlers store the current row in
' Slrow, which Laccion1 reads. The print routines send the grid and those total labels to
' OpcionPrint or a PrintPage handler.
Imports Selvitix.ModMain
Imports System.Drawing.Printing
Imports System.Linq
Imports Selvitix.Module1

Partial Public Class Cuenta
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds up columns 6, 7 and 8 and counts rows whose column 11 is "Vencida", colouring those
    ''' rows pink. It then shows the document and paid totals again, converted to the other
    ''' currency.
    ''' </summary>
    Private Sub SumarProveedoresCtasporPagar_new()
        Dim Subtotal, tCobrados, totalfull As Double
        Dim j, secc2 As Integer
        Dim docunumbers As Integer

        docunumbers = Db1.Rows.Count - 1
        For j = 0 To docunumbers
            ' Column 11 holds the status text set in CuentasxPagar_Proveedores, so the overdue
            ' count depends on that exact spelling.
            If Db1.Item(11, j).Value = "Vencida" Then
                secc2 = secc2 + 1
                ColorearUnaLinea(Db1, j, Color.LightPink)
            End If
            ' The amount cells hold formatted text, so only cells that IsNumeric accepts are
            ' added; any other cell is skipped without error.
            If IsNumeric(Db1.Item(6, j).Value) = True Then Subtotal = Subtotal + CDbl(Db1.Item(6, j).Value)
            If IsNumeric(Db1.Item(7, j).Value) = True Then tCobrados = tCobrados + CDbl(Db1.Item(7, j).Value)
            If IsNumeric(Db1.Item(8, j).Value) = True Then totalfull = totalfull + CDbl(Db1.Item(8, j).Value)
        Next

        Label2.Text = "Total Pagado " & Lblmoneda.Text
        LblMainTot.Text = "Total Deuda Actual " & Lblmoneda.Text
        LblNroDocs.Text = "Documentos Totales " & Db1.RowCount
        LblNroDocsVenc.Text = "Documentos Vencidos " & secc2
        lbltsubtotal.Text = My_Formati(Subtotal, DecTot, 1)
        lbltpagado.Text = My_Formati(tCobrados, DecTot, 1)
        lbltotalfull.Text = My_Formati(totalfull, DecTot, 1)

        '' Begin Clon 
        Try 'Preparamos el Clon de Cuentas por pagar.
            Dim Tot1, Tot2 As Double
            Dim ML1 As String
            Dim mtasaDispo As Double
            Tot1 = Subtotal
            Tot2 = tCobrados
            ML1 = Mone.ToString
            mtasaDispo = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)

            ' When the grid shows Monex1 amounts, the totals are converted up with Monex1's rate
            ' and labelled with Mone; otherwise they are converted down and labelled Monex1.
            If Lblmoneda.Text = Monex1.ToString Then
                Tot1 = PriceInDifMoneyUPS(Tot1, mtasaDispo)
                Tot2 = PriceInDifMoneyUPS(Tot2, mtasaDispo)
                ML1 = Mone.ToString
            Else
                Tot1 = PriceInDifMoneyDownS(Tot1, mtasaDispo)
                Tot2 = PriceInDifMoneyDownS(Tot2, mtasaDispo)
                ML1 = Monex1.ToString
            End If

            lbldocstotalClon.Text = ML1 & " " & My_Formati(Tot1, DecTot, 1)
            lblpagadoinfClon.Text = ML1 & " " & My_Formati(Tot2, DecTot, 1)
            ' The balance is the converted difference: converted totals of 500 and 200 show a
            ' balance of 300.
            lblsaldoinfClon.Text = ML1 & " " & My_Formati(Tot1 - Tot2, DecTot, 1)

        Catch ex As Exception
        End Try
        '' End Clon 
    End Sub

    ''' <summary>
    ''' Nmoneda is the currency shown in the amount headers and used to convert the amounts; fecha1
    ''' and fecha2 must parse with CDate.
    ''' </summary>
    Private Sub CuentasxPagar_Proveedores(fecha1 As String, fecha2 As String, Nmoneda As String)
        Dim lFechaFormat, sWhere As String
        ' Filter code 3 is tested in the row loop, but no criterion below ever sets it.
        Dim lrespuestaTipoFiltro As Short   '1=Documentos Vencidos,2=Documentos Vigentes

        ' Column positions are fixed: the totals routine, Laccion1 and the print layouts all read
        ' cells by these indexes.
        Db1.Columns.Clear()
        Db1.Columns.Add(0, "Fecha") '0
        Db1.Columns.Add(1, "Proveedor") '1
        Db1.Columns.Add(2, IDpais.ToString) '2
        Db1.Columns.Add(3, "Tipo Documento") '3
        Db1.Columns.Add(4, "Nro. Documento") '4
        Db1.Columns.Add(5, "Fecha Vence") '5
        Db1.Columns.Add(6, "Total Documento " & Nmoneda) '6
        Db1.Columns.Add(7, "Total Pagado " & Nmoneda) '7
        Db1.Columns.Add(8, "Total Saldo Actual " & Nmoneda) '8
        Db1.Columns.Add(9, "Pedido Interno") '9 after payed
        Db1.Columns.Add(10, "Referencia Doc") '10
        Db1.Columns.Add(11, "Caducidad") '11
        Db1.Columns.Add(12, "Identifica") '12
        Db1.Columns.Add(13, "Detalles") '13
        Db1.Columns.Add(14, "ID") '14
        Db1.Columns.Add(15, "Tasa Cambio " & Mone.ToString) '15
        Db1.Columns.Add(16, "Moneda Doc") '16
        Db1.Columns.Add(17, "Origen Doc") '17

        Db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Db1.Columns(1).Width = 250
        ' The EF_fechas result on a day-first sample date decides whether the date column shows
        ' month-first or day-first.
        If EF_fechas("28/01/2013") = True Then
            Db1.Columns(0).DefaultCellStyle.Format = "MM/dd/yyyy"
        Else
            Db1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        End If
        ' Runs over the grid as it stands after the column rebuild, before any rows are fetched.
        SumarProveedoresCtasporPagar_new()
        lFechaFormat = "t1.lfecha"
        lrespuestaTipoFiltro = 0
        sWhere = ""
        ' "No filtrar" keeps the defaults: filter by document date, no status filter and no
        ' supplier condition.
        If lblcriterio.Text = "No filtrar" = False Then
            Select Case lblcriterio.Text
                Case "Documentos Vencidos"
                    lrespuestaTipoFiltro = 1
                Case "Documentos Vigentes"
                    lrespuestaTipoFiltro = 2
                Case "Fecha Vencimiento"
                    lFechaFormat = "t1.lfechavence"
                Case "Por proveedor"
                    ' "Por proveedor" restricts the query to the supplier id held in
                    ' nidProveeOrCustomer.
                    sWhere = "t1.lidcliente=" & nidProveeOrCustomer
            End Select
        End If

        ' If the connection fails the method leaves quietly, and the grid keeps its new columns
        ' and its old rows.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim lWhere1, MyFecha1, MyFecha2, lMoving As String
        Dim lDate1, lDate2 As Date
        lWhere1 = ""
        lDate1 = CDate(fecha1)
        lDate2 = CDate(fecha2)

        lMoving = CmbMoving.Text
        ' Month modes run from day 1 of fecha1's month to the end of fecha2's month, whatever days
        ' were passed in.
        If lMoving = "MES ACTUAL" Or lMoving = "MES ANTERIOR" Or lMoving = "MES" Then
            MyFecha1 = "01/" & Format(lDate1.Month, "00") & "/" & lDate1.Year
            MyFecha2 = CStr(Fin_del_Mes(Format(lDate2.Day, "00") & "/" & Format(lDate2.Month, "00") & "/" & lDate2.Year))
            lWhere1 = " where " & lFechaFormat & " BETWEEN '" & FechaFormatedYMD(MyFecha1) & "' and '" & FechaFormatedYMD(MyFecha2) & "'"
        ElseIf ((lMoving = "AÑO ACTUAL") Or (lMoving = "AÑO ANTERIOR")) Then
            MyFecha1 = "01/01/" & lDate1.Year
            ' Year modes run from 1 January of fecha1's year to the month end of December in
            ' fecha2's year.
            MyFecha2 = CStr(Fin_del_Mes("01/12/" & lDate2.Year))
            lWhere1 = " where " & lFechaFormat & " BETWEEN '" & FechaFormatedYMD(MyFecha1) & "' and '" & FechaFormatedYMD(MyFecha2) & "'"
        ElseIf (lMoving = "POR RANGO") Then
            lWhere1 = " where " & lFechaFormat & " BETWEEN '" & FechaFormatedYMD(fecha1) & "' and '" & FechaFormatedYMD(fecha2) & "'"
        ElseIf (lMoving = "HOY") Then
            ' "HOY" matches only rows whose date equals fecha1. Any CmbMoving text not handled
            ' here adds no date condition at all.
            lWhere1 = " where " & lFechaFormat & "='" & FechaFormatedYMD(fecha1) & "'"
        End If

        ' The supplier condition is added when nidProveeOrCustomer is positive and sWhere is set. Its text comes
        ' from sWhere, which only the "Por proveedor" criterion fills.
        If nidProveeOrCustomer > 0 AndAlso sWhere <> "" Then
            If lWhere1 = "" Then
                lWhere1 = " where " & sWhere
            Else
                lWhere1 = lWhere1 & " And " & sWhere
            End If
        End If

        ' The open-balance condition is always added, and it is added last because it carries the
        ' ORDER BY. Rounding to two decimals drops near-paid documents: a payment of 99.996
        ' against a debt of 100.00 compares 100.00 < 100.00 and the row is excluded.
        sWhere = "ROUND(t1.ltotalpagado, 2) < ROUND(t1.ltotaldeuda, 2) order by t1.lfecha Desc"

        If lWhere1 = "" Then
            lWhere1 = " where " & sWhere
        Else
            lWhere1 = lWhere1 & " And " & sWhere
        End If

        Dim SqlFiltradoUltimaConsulta As String
        ' Supplier name and tax id come from the join on lidcliente = sproid, so a document
        ' without a matching supplier row is not returned.
        SqlFiltradoUltimaConsulta = "select t1.*,t2.snombre,t2.srif from deudasupplierlist t1 join proveedores t2 ON t1.lidcliente = t2.sproid" & lWhere1
        Try
            MyCommand.CommandText = SqlFiltradoUltimaConsulta
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            ' Old rows are cleared only after Fill succeeds, so a failed query leaves the previous
            ' rows on screen.
            Db1.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim j As Integer
                Dim txtstatus1 As String
                Dim lastdate, fechavencedoc As String
                Dim ltotalcobro, Total, tsaldoTotal, TasaReal, TasaEsta As Double
                Dim pedi As Integer
                Dim monedad As Byte
                Dim Orden2 As Byte
                Dim sPunt As String
                Dim OkForm As Boolean
                Dim adate, bdate As Date
                Dim lidtipodeuda As Integer

                For j = 0 To MyData.Rows.Count - 1
                    'Status 
                    txtstatus1 = "A Tiempo"
                    lastdate = FechaFormatedCustomFromYMD(MyData.Rows(j).Item("lfecha").ToString)
                    fechavencedoc = FechaFormatedCustomFromYMD(MyData.Rows(j).Item("lfechavence").ToString)
                    ' A missing or invalid due date falls back to the document date, so the
                    ' document counts as due on the day it was issued.
                    If IsDate(fechavencedoc) = False Then
                        fechavencedoc = lastdate
                    End If
                    adate = FechaFormatedFixStrToDate(EformatTime(lastdate))
                    bdate = FechaFormatedFixStrToDate(EformatTime(fechavencedoc))
                    ' Overdue means the cash-box date in Main.LblFecaja is strictly later than the
                    ' due date; a document due that same day stays "A Tiempo".
                    If CDate(EformatTime(Main.LblFecaja.Text)) > bdate Then
                        txtstatus1 = "Vencida"
                    End If
                    ' Val returns 0 for non-numeric text, so a blank order number shows as 0.
                    pedi = Val(MyData.Rows(j).Item("lpedidodoc").ToString)
                    If IsNumeric(pedi) = False Then pedi = 0

                    'Totales 
                    OkForm = True
                    ' CDbl throws on an empty or non-numeric total. The catch then shows the
                    ' message, and the grid keeps only the rows added before that point.
                    Total = CDbl(MyData.Rows(j).Item("ltotaldeuda").ToString)
                    ltotalcobro = CDbl(MyData.Rows(j).Item("ltotalpagado").ToString)
                    ' A negative paid amount is treated as zero before conversion.
                    If ltotalcobro < 0 Then ltotalcobro = 0
                    monedad = Val(MyData.Rows(j).Item("lmonedeuda").ToString)
                    TasaReal = CDbl(MyData.Rows(j).Item("ltasacambio").ToString)
                    TasaEsta = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(monedad))
                    ' Both amounts are first converted up with the current rate of the document's
                    ' own currency.
                    Total = PriceInDifMoneyUPS(Total, TasaEsta)
                    ltotalcobro = PriceInDifMoneyUPS(ltotalcobro, TasaEsta)

                    'mostrado
                    If Nmoneda <> Mone.ToString Then
                        If monedad = 0 Then
                            TasaEsta = TasaReal
                        Else
                            TasaEsta = DevMonedaValorcambioDeCobroDBL(Nmoneda)
                        End If
                        Total = PriceInDifMoneyDownS(Total, TasaEsta)
                        ltotalcobro = PriceInDifMoneyDownS(ltotalcobro, TasaEsta)
                    End If
                    ' The balance comes from the converted values, so it always matches the two
                    ' amounts shown beside it.
                    tsaldoTotal = Total - ltotalcobro

                    Orden2 = Val(MyData.Rows(j).Item("ltipodoc").ToString)
                    sPunt = ""
                    ' For document type 1 the three amount strings get a leading "-". The numbers
                    ' themselves keep their sign, so only the displayed text changes.
                    If Orden2 = 1 Then
                        sPunt = "-"
                    End If

                    ' Status filters drop rows on the client side after the query, so documents
                    ' filtered out here were still fetched.
                    If lrespuestaTipoFiltro > 0 Then
                        If lrespuestaTipoFiltro = 1 Then 'solo vencidos
                            OkForm = False
                            If txtstatus1 = "Vencida" Then OkForm = True
                        ElseIf lrespuestaTipoFiltro = 2 Then 'solo vigentes
                            If txtstatus1 = "Vencida" Then OkForm = False
                        ElseIf lrespuestaTipoFiltro = 3 Then 'por categoria
                            If BuscarClienteEnGrupoAqui(Val(MyData.Rows(j).Item("lidcliente").ToString)) = False Then OkForm = False
                        End If
                    End If

                    lidtipodeuda = Val(MyData.Rows(j).Item("lidtipodeuda").ToString)
                    If OkForm = True Then
                        ' The order of these values must match the column list: column 14 receives
                        ' lidcliente and column 17 receives lidtipodeuda, both of which Laccion1
                        ' reads.
                        Db1.Rows.Add(CDate(FechaFormatedCustomFromYMD(adate)), MyData.Rows(j).Item("snombre").ToString, MyData.Rows(j).Item("srif").ToString, DevTipoDocsOficialSTR(Orden2), MyData.Rows(j).Item("ldocnumber").ToString,
                            FechaFormatedCustomFromYMD(MyData.Rows(j).Item("lfechavence").ToString), sPunt & My_Formati(Total, DecTot, 1), sPunt & My_Formati(ltotalcobro, DecTot, 1), sPunt & My_Formati(tsaldoTotal, DecTot, 1), pedi, Val(MyData.Rows(j).Item("lidreferencia").ToString),
                            txtstatus1, Val(MyData.Rows(j).Item("lyo").ToString), MyData.Rows(j).Item("lobservaciones").ToString, Val(MyData.Rows(j).Item("lidcliente").ToString), My_Formati(TasaReal, DecTot, 1), DevMonedaSTR(monedad), lidtipodeuda)
                    End If
                Next
            End If
            ' Totals are recomputed from the rows just added, so they reflect the client-side
            ' status filter too.
            CN_Close(CoN)
            SumarProveedoresCtasporPagar_new()
        Catch ex As Exception
            CN_Close(CoN)
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub Db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Db1.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        ' Slrow is what Laccion1 acts on, so a double-click or Enter uses the row stored by the
        ' last click or key-up.
        Slrow = Db1.CurrentRow.Index
    End Sub

    Private Sub Db1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Db1.DoubleClick
        If Db1.Rows.Count = 0 Then Exit Sub
        Call Laccion1()
    End Sub

    Private Sub Db1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Db1.KeyPress
        If Db1.Rows.Count = 0 Then Exit Sub
        ' Character 13 is the Enter key.
        If e.KeyChar = Chr(13) Then
            Call Laccion1()
        End If
    End Sub

    Private Sub Db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Db1.KeyUp
        If Db1.Rows.Count = 0 Then Exit Sub
        Slrow = Db1.CurrentRow.Index
    End Sub

    Private Sub Laccion1()
        Dim rowi As Integer
        ' Column 14 holds the supplier id (lidcliente), which is what the detail form gets as its
        ' Tag.
        rowi = Val(Db1.Item(14, Slrow).Value)
        ' A positive nRespuestas puts the form in selection mode. Only value 1 sends the document
        ' to PagoProveedores, and any other positive value just exits.
        If nRespuestas > 0 Then
            'for payment
            Dim MoneyId As Byte
            Dim pid As Integer
            Dim YesFac As Boolean
            MoneyId = 0
            pid = 0
            ' Both captions read the same columns. Any other caption leaves pid and MoneyId at 0,
            ' and that pair is what ProcesarDoc receives.
            Select Case Me.Text
                Case "Cuentas por pagar a proveedores"
                    MoneyId = Val(Db1.Item(17, Slrow).Value) 'Origen del documento
                    pid = Val(Db1.Item(10, Slrow).Value)
                Case "Cuentas por cobrar a proveedores"
                    MoneyId = Val(Db1.Item(17, Slrow).Value)
                    pid = Val(Db1.Item(10, Slrow).Value)
            End Select
            If nRespuestas = 1 Then
                YesFac = PagoProveedores.ProcesarDoc(pid, MoneyId)
                If YesFac = True Then
                    MsgBox("Se incluyó el documento ID Nro. " & pid, MsgBoxStyle.Information, "Documento vinculado Satsifactoriamente")
                Else
                    MsgBox("No se pudo incluir el documento ID Nro. " & pid, MsgBoxStyle.Exclamation, "Documento No vinculado")
                End If
            End If
            Exit Sub
        End If
        If Me.Text = "Cuentas por pagar a proveedores" Then
            ' An open instance is closed and disposed first, so the Tag is set before Show runs on
            ' the fresh instance. The search button then refreshes this list.
            If FormIsOpenYet("proveedor") = True Then
                proveedor.Close()
                proveedor.Dispose()
            End If
            proveedor.Tag = rowi
            proveedor.MdiParent = Main
            proveedor.Show()
            BtnSearch.PerformClick()
        Else
            If FormIsOpenYet("Clientes") = True Then
                Clientes.Close()
                Clientes.Dispose()
            End If
            Clientes.Tag = rowi
            Clientes.MdiParent = Main
            Clientes.Show()
            BtnSearch.PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Looks up the supplier by RIFCHANGE and reads its id from the form's label. It then moves
    ''' expense or purchase records from oldid to that id. Returns True only when the update reports
    ''' success; a missing supplier, an id below 1 or a failed update all give False.
    ''' </summary>
    Public Function CorregirProveedor(ByVal eltipoi As String, ByVal RIFCHANGE As String, ByVal oldid As Integer)
        If proveedor.FindProvee(RIFCHANGE, 1) = True Then
            Dim id As Integer
            id = Val(proveedor.lblIdProveedor.Text)
            If id < 1 Then Return False
            If eltipoi = "Gastos" Then
                If CrearVarios("UPDATE lista_gastos SET gidprov = '" & id & "'  WHERE gidprov ='" & oldid & "';", 0) = True Then Return True
            Else
                If CrearVarios("UPDATE lista_compras SET buy_idprov = '" & id & "'  WHERE buy_idprov ='" & oldid & "';", 0) = True Then Return True
            End If
        Else
            Return False
        End If
        Return False
    End Function
    Private Sub Cuenta_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Focus()
    End Sub

#Region "PrintAll"
    ''' <summary>
    ''' il picks one of three layouts; the column, width, flag and button arrays are parallel per
    ''' layout. ColsWidthFormed repeats the widths shifted one place behind a leading 0. The footer
    ''' cells take the three total labels, so totals should be computed before printing.
    ''' </summary>
    Public Sub Imprimirtodos(ByVal il As Short, ByVal iNorma As Boolean)
        Dim Columnas() As Integer
        Dim ColsWidth() As Integer
        Dim ColsWidthFormed() As Integer
        Dim ColsOcultar() As Integer
        Dim IsPrintLandScape As Boolean = False
        Dim ColsFoot() As String
        Dim BtnSize() As Integer

        Dim ReportPrinted As New OpcionPrint

        Select Case il
            Case 0
                Columnas = {0, 1, 2, 3, 4, 5, 11, 6, 7, 8, 9}
                ColsWidth = {70, 200, 100, 50, 80, 70, 60, 100, 100, 100, 60}
                ColsWidthFormed = {0, 70, 200, 100, 50, 80, 70, 60, 100, 100, 100}
                ColsOcultar = {0, 0, 0, 0, 0, 0, 0, 1, 1, 1, 0}
                ColsFoot = {"", "", "Totales", "", "", "", "", lbltsubtotal.Text, lbltpagado.Text, lbltotalfull.Text}
                BtnSize = {70, 200, 100, 50, 80, 70, 60, 100, 100, 100, 60}
                ' Cases 0 and 2 pass True as the last argument and case 1 passes False; any other
                ' il prints nothing.
                ReportPrinted.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, LblOpcione.Text, "", 6, 7, IsPrintLandScape, Columnas, ColsWidth, ColsWidthFormed, ColsOcultar, ColsFoot, BtnSize, 0, True)
            Case 1
                Columnas = {1, 2, 3, 4, 5}
                ColsWidth = {300, 100, 100, 100, 100}
                ColsWidthFormed = {0, 300, 100, 100, 100}
                ColsOcultar = {0, 0, 1, 1, 1}
                ColsFoot = {"Totales", "", lbltsubtotal.Text, lbltpagado.Text, lbltotalfull.Text}
                BtnSize = {300, 100, 100, 100, 100}
                ReportPrinted.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, LblOpcione.Text, "", 6, 7, IsPrintLandScape, Columnas, ColsWidth, ColsWidthFormed, ColsOcultar, ColsFoot, BtnSize, 0, False)
            Case 2
                Columnas = {0, 1, 2, 3, 4, 6, 7, 11, 8, 9, 10}
                ColsWidth = {70, 150, 100, 80, 80, 70, 70, 100, 100, 100, 100}
                ColsWidthFormed = {0, 70, 150, 100, 80, 80, 70, 70, 100, 100, 100}
                ColsOcultar = {0, 0, 0, 0, 0, 0, 0, 0, 1, 1, 1}
                ColsFoot = {"", "", "Totales", "", "", "", "", "", lbltsubtotal.Text, lbltpagado.Text, lbltotalfull.Text}
                BtnSize = {70, 150, 100, 80, 80, 70, 70, 100, 100, 100, 100}
                ReportPrinted.MadeReportPrinted(iNorma, Db1, Db1.RowCount - 1, LblOpcione.Text, "", 6, 7, IsPrintLandScape, Columnas, ColsWidth, ColsWidthFormed, ColsOcultar, ColsFoot, BtnSize, 0, True)
        End Select
    End Sub
#End Region

#Region "PrintAqui"
    ''' <summary>
    ''' Page1 is reset to 1 before each job. Both modes print portrait through the same page
    ''' handler. iNorma True prints to the printer picked in the dialog, and False opens a preview
    ''' instead. Values of i other than 0 and 1 do nothing.
    ''' </summary>
    Public Sub ImprimirAqui(ByVal i As Short, ByVal iNorma As Boolean)
        Dim PrintDoc As New PrintDocument
        Dim PrintDialog As New PrintDialog
        Dim PagePreview As New PrintPreviewDialog
        Dim PageSettings As New PageSettings
        PrintDialog.UseEXDialog = True

        Dim exito As DialogResult
        Try
            Page1 = 1
            PrintDoc.DefaultPageSettings = PageSettings
            PrintDialog.Document = PrintDoc

            If i = 0 Then 'normal
                PrintDoc.DefaultPageSettings.Landscape = False
                If iNorma = True Then
                    exito = PrintDialog.ShowDialog()
                    If exito = DialogResult.OK Then
                        AddHandler PrintDoc.PrintPage, AddressOf Print_RepCxCClienteCategorizado
                        ' StandardPrintController prints without the default page-progress window.
                        PrintDoc.PrintController = New StandardPrintController
                        PrintDoc.Print()
                    End If
                Else
                    AddHandler PrintDoc.PrintPage, AddressOf Print_RepCxCClienteCategorizado
                    PagePreview.Document = PrintDoc
                    PagePreview.ShowDialog()
                End If
            ElseIf i = 1 Then 'resumido
                PrintDoc.DefaultPageSettings.Landscape = False
                If iNorma = True Then
                    exito = PrintDialog.ShowDialog()
                    If exito = DialogResult.OK Then
                        AddHandler PrintDoc.PrintPage, AddressOf Print_RepCxCClienteCategorizado
                        PrintDoc.PrintController = New StandardPrintController
                        PrintDoc.Print()
                    End If
                Else
                    AddHandler PrintDoc.PrintPage, AddressOf Print_RepCxCClienteCategorizado
                    PagePreview.Document = PrintDoc
                    PagePreview.ShowDialog()
                End If
            End If
        Catch ex As Exception
            ' Errors while setting up or running the print job are only shown to the user.
            MessageBox.Show(ex.Message)
        End Try

    End Sub
#End Region

End Class
