''' <summary>
''' Lists the sales documents (types FCT, NCD and NDB) in a date range whose client has caplicaiva =
''' 1 and whose fnumret is empty. For each document it sums three tax fields and applies the
''' MeRetienenIVA percentage to get a retention amount. Results fill the grid Dbh1 and four total
''' labels. On load the form builds the columns, sets both date pickers from Main.LblFecaja and runs
''' the search through BtnBuscar. Printing reads those same grid rows and labels, so it reflects the
''' last search.
''' </summary>
Public Class RetencionesByGet

    ''' <summary>
    ''' Delegates to the menu item so both exit paths share one close routine.
    ''' </summary>
    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub RetencionesByGet_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        Me.Location = New Point(4, 6)

        ' Rebuilds the columns on every load. Indices 0 to 8 must stay in the order of the values
        ' passed to Rows.Add in EncontrarDocByRet and the per-column arrays in Imprimirtodos.
        Dbh1.Columns.Clear()
        Dbh1.Rows.Clear()

        Dbh1.Columns.Add(0, "Fecha")
        Dbh1.Columns.Add(1, IDpais.ToString)
        Dbh1.Columns.Add(2, "NOMBRE O RAZON SOCIAL")
        Dbh1.Columns.Add(3, "TIPO")
        Dbh1.Columns.Add(4, "Nº de Documento")
        Dbh1.Columns.Add(5, "Nº de Control")
        Dbh1.Columns.Add(6, "Total Documento " & Mone.ToString)
        Dbh1.Columns.Add(7, "Total Impuesto " & Mone.ToString)
        Dbh1.Columns.Add(8, "Monto de Retención " & Mone.ToString)

        Dbh1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The date format applies because column 0 receives Date values, not strings.
        Dbh1.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"

        lbl2.Text = "Total Documentos " & Mone.ToString
        lbl3.Text = "Total " & IVApais.ToString & " " & Mone.ToString
        lbl4.Text = "Total Retenido " & Mone.ToString

        ' Both pickers start on the same date taken from the label text, so the first search
        ' covers that single day.
        date1.Value = Main.LblFecaja.Text
        date2.Value = Main.LblFecaja.Text

        BtnBuscar.PerformClick()

    End Sub

    ''' <summary>
    ''' Returns False on connection failure or any exception, and True only when the query returned
    ''' at least one row. In every case the grid is cleared first.
    ''' </summary>
    Friend Function EncontrarDocByRet(fdesde As String, fhasta As String) As Boolean

        EncontrarDocByRet = False
        Dim SegundoAux As Boolean = False

        Dbh1.Rows.Clear()

        Dim ConectadoOpe As Boolean = ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal)


        ' On a failed connection the labels keep the totals from the previous search while the
        ' grid is already empty.
        If ConectadoOpe = False Then
            Exit Function
        End If


        Dim SumTotFact As Double = 0
        Dim SumtotIva As Double = 0
        Dim SumTotalRet As Double = 0
        MyData = New DataTable
        MyCommand.Connection = CoN


        MyCommand.CommandText = "SELECT v.fpedid,v.fdate,v.fclienteid,v.fclienterif,v.fclienten,v.ftipo,v.fnumero,v.fnfact2,v.fnafec,v.ftotal,v.fiva1,v.fiva2,v.fiva3,v.ffctcontrol
FROM
    ventas AS v
JOIN
    clientes AS c ON v.fclienteid = c.cid
WHERE
    c.caplicaiva = 1
    AND v.fdate BETWEEN @fdesde and @fhasta AND v.ftipo IN ('FCT', 'NCD', 'NDB') AND fnumret ='' ORDER BY v.fdate ASC,v.fclienten ASC"
        ' Parameters are cleared before and after use because MyCommand is shared outside this
        ' form.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fdesde", FechaFormatedYMD(fdesde))
        MyCommand.Parameters.AddWithValue("@fhasta", FechaFormatedYMD(fhasta))

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()

            If MyData.Rows.Count > 0 Then

                Dim I As Integer
                For I = 0 To MyData.Rows.Count - 1

                    Dim al_NOMBREPROD As String = UCase(MyData.Rows(I)("fclienten").ToString)
                    Dim al_CODPROD As String = UCase(Replace(MyData.Rows(I)("fclienterif").ToString, "-", ""))

                    Dim fact As String = ""
                    Dim ncd As String = ""
                    Dim Fecha = CDate(FechaFormatedCustomFromYMD(MyData.Rows(I)("fdate").ToString))

                    Dim date1val As Date = date1.Value
                    Dim date2val As Date = date2.Value

                    fact = MyData.Rows(I)("fnumero").ToString
                    If UCase(MyData.Rows(I)("ftipo").ToString) = "NCD" Or UCase(MyData.Rows(I)("ftipo").ToString) = "NDB" Then
                        ncd = MyData.Rows(I)("fnumero").ToString
                    End If


                    Dim SumtotalFact As Double = CDbl(Reemplazardecimales(MyData.Rows(I)("ftotal").ToString))
                    Dim SumtotalIva1 As Double = CDbl(Reemplazardecimales(MyData.Rows(I)("fiva1").ToString))
                    Dim SumtotalIva2 As Double = CDbl(Reemplazardecimales(MyData.Rows(I)("fiva2").ToString))
                    Dim SumtotalIva3 As Double = CDbl(Reemplazardecimales(MyData.Rows(I)("fiva3").ToString))
                    ' The three tax fields are summed, rounded to DecTot decimals and converted
                    ' back to Double. Each document's tax therefore enters the running total
                    ' already rounded.
                    Dim SumtotalIva As Double = CDbl(My_Formati(SumtotalIva1 + SumtotalIva2 + SumtotalIva3, DecTot, 0))

                    Dim NumControl As String = MyData.Rows(I)("fnfact2").ToString

                    ' A zero percentage is treated as 100, so the whole tax is retained. For
                    ' example, with tax 160 and PorRet 75 the retention is 120, and with PorRet 0
                    ' it is 160.
                    Dim PorRet As Double = MeRetienenIVA
                    If PorRet = 0 Then PorRet = 100

                    Dim SumtotalRetDoc As Double = SumtotalIva * PorRet / 100


                    ' Money columns receive strings formatted by My_Formati in mode 1, while the
                    ' running sums below use the unformatted Doubles.
                    Dbh1.Rows.Add(CDate(FechaFormatedCustomFromYMD(MyData.Rows(I)("fdate").ToString)), al_CODPROD, al_NOMBREPROD, UCase(MyData.Rows(I)("ftipo").ToString), fact, NumControl, My_Formati(SumtotalFact, DecTot, 1), My_Formati(SumtotalIva, DecTot, 1), My_Formati(SumtotalRetDoc, DecTot, 1))

                    SumTotFact = SumTotFact + SumtotalFact
                    SumtotIva = SumtotIva + SumtotalIva
                    SumTotalRet = SumTotalRet + SumtotalRetDoc

                Next


                SegundoAux = True

            End If
            ' The connection is closed on both the success path and the exception path.
            CN_Close(CoN)

            ' The labels are updated even when no rows matched, so they show zero totals.
            lblp1.Text = CStr(Dbh1.RowCount)
            lblp2.Text = My_Formati(SumTotFact, DecTot, 1)
            lblp3.Text = My_Formati(SumtotIva, DecTot, 1)
            lblp4.Text = My_Formati(SumTotalRet, DecTot, 1)

            Return SegundoAux

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try


    End Function

    Private Sub BtnBuscar_Click(sender As Object, e As EventArgs) Handles BtnBuscar.Click


        ' The picker Date values are passed to String parameters and converted implicitly before
        ' FechaFormatedYMD reformats them.
        EncontrarDocByRet(date1.Value, date2.Value)

    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' Nothing is printed when the grid is empty.
        If Me.Dbh1.Rows.Count = 0 Then
            Exit Sub
        End If


        Imprimirtodos(0, True)

    End Sub

    ''' <summary>
    ''' il selects the report layout. Only 0 is handled, so any other value prints nothing.
    ''' </summary>
    Public Sub Imprimirtodos(il As Short, iNorma As Boolean)
        Dim OP As New OpcionPrint
        Dim AuxEstados As Boolean = False

        Select Case il

            Case 0

                Dim camposD() As Integer = {0, 1, 2, 3, 4, 5, 6, 7, 8}
                Dim WidthD() As Integer = {80, 90, 250, 40, 80, 80, 80, 80, 80}
                ' Each entry holds the width of the preceding column in WidthD, with 0 for the
                ' first column.
                Dim ColCompraD() As Integer = {0, 80, 90, 250, 40, 80, 80, 80, 80}
                ' A value of 1 marks the three money columns, matching their right alignment in
                ' the grid.
                Dim AlinearD() As Integer = {0, 0, 0, 0, 0, 0, 1, 1, 1}

                ' This is the footer row: the label in column 0, the document count in column 1,
                ' and the three totals in columns 6 to 8.
                Dim TextoFinalesD() As String = {"Totales", Me.lblp1.Text, 2, 3, 4, 5, Me.lblp2.Text, lblp3.Text, lblp4.Text}
                Dim camposD2() As Integer = {80, 90, 250, 40, 80, 80, 80, 80, 80}


                OP.MadeReportPrinted(iNorma, Me.Dbh1, Me.Dbh1.RowCount - 1, "Documentos pendientes por Retención de " & IVApais.ToString, "", 6, 7, AuxEstados, camposD, WidthD, ColCompraD, AlinearD, TextoFinalesD, camposD2, 0, True)


        End Select

    End Sub

End Class
