' Lists production runs from the produce_list table in two grids: active runs (plstatus below 4)
' in db1 and finished runs (plstatus 4) in dbhistoric, filtered by a month or year period. On
' load, ListarProduccionesActivas fills db1 and then calls ListarProduccionesHistoricas for the
' current month of Main.LblFecaja. ListarProduccionesHistoricas in turn calls
' ListarAllProductOnProcess. The period menu items write their caption into lblwhere and call
' escoger, which turns that caption into a filter mode and a date and reloads the finished list.
' Both listings reuse the shared MyData, MyCommand, MyAdapter and CoN objects, so the calls run
' one after the other and never overlap.
Imports System.Data
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System
Imports DPFP
Partial Public Class Produce
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exit handler; ToolStripButton8 and ToolStripButton9 also reach it through PerformClick, so
    ''' every close path runs the same Close and Dispose sequence.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Sets up labels and location selectors, puts the cash date into date1 and loads both grids;
    ''' the finished list is loaded inside ListarProduccionesActivas, not here.
    ''' </summary>
    Private Sub Produce_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Label14.BackColor = MyColorDordaBex
        Label113.BackColor = MyColorDordaBex
        Label6.BackColor = MyColorDordaBex
        lblidproduce.BackColor = MyColorDordaBex

        ' The currency text from Mone is appended to each total caption, so the totals read like
        ' "Total Costos " followed by the currency.
        Label11.Text = "Total Costos " & Mone.ToString
        Label8.Text = "Total Costos " & Mone.ToString
        Label1.BackColor = MyColorDordaBex
        lblwhere.Text = "Del Mes actual"

        Label4.Text = "Total Costo " & Mone.ToString

        ' Both location selectors get the same 11 entries, so index 0 is the local stock and
        ' indexes 1 to 10 match Deposito 1 to 10 in either list.
        cmbubicaini.Items.Clear()
        cmbubicaini.Items.Add("Existencia Local")
        cmbubicaini.Items.Add("Deposito 1")
        cmbubicaini.Items.Add("Deposito 2")
        cmbubicaini.Items.Add("Deposito 3")
        cmbubicaini.Items.Add("Deposito 4")
        cmbubicaini.Items.Add("Deposito 5")
        cmbubicaini.Items.Add("Deposito 6")
        cmbubicaini.Items.Add("Deposito 7")
        cmbubicaini.Items.Add("Deposito 8")
        cmbubicaini.Items.Add("Deposito 9")
        cmbubicaini.Items.Add("Deposito 10")

        cmbubicafin.Items.Clear()
        cmbubicafin.Items.Add("Existencia Local")
        cmbubicafin.Items.Add("Deposito 1")
        cmbubicafin.Items.Add("Deposito 2")
        cmbubicafin.Items.Add("Deposito 3")
        cmbubicafin.Items.Add("Deposito 4")
        cmbubicafin.Items.Add("Deposito 5")
        cmbubicafin.Items.Add("Deposito 6")
        cmbubicafin.Items.Add("Deposito 7")
        cmbubicafin.Items.Add("Deposito 8")
        cmbubicafin.Items.Add("Deposito 9")
        cmbubicafin.Items.Add("Deposito 10")

        Me.Location = New Point(2, 2)

        ' The cash date from the main form seeds date1 before listing, so the default "Del Mes
        ' actual" filter works from that date and not from the system clock.
        date1.Value = Main.LblFecaja.Text
        ListarProduccionesActivas()
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click

        ' Printing an empty grid is skipped; the passed last-row index would otherwise be -1.
        If db1.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(0, True)

    End Sub
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click

        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Imprimirtodos(1, True)

    End Sub
    ''' <summary>
    ''' Prints one grid chosen by i: 0 for active runs, 1 for finished runs with the period text as
    ''' subtitle, 2 for the components in dbcomproduce, 3 for dbfinalpr, and 4 for the finished run
    ''' selected in dbhistoric. The arrays in each branch run in parallel, one entry per printed
    ''' column. Any other value of i prints nothing.
    ''' </summary>
    Public Sub Imprimirtodos(ByVal i As Short, ByVal iNorma As Boolean)

        Dim Myreport As New OpcionPrint

        If i = 0 Then

            ' Eight printed columns (0 to 7) of db1; columns 8 and 9 (components and status) are
            ' left out.
            Dim Ncol As Integer() = {0, 1, 2, 3, 4, 5, 6, 7}
            Dim ancho1 As Integer() = {70, 150, 100, 100, 70, 70, 100, 100}
            Dim margenD As Integer() = {0, 75, 155, 105, 105, 75, 75, 105}
            Dim alineaD As Integer() = {0, 0, 1, 0, 0, 0, 0, 0}
            ' The grand total goes in slot 3 under "Cant. Preparaciones", with its caption in slot
            ' 1.
            Dim totales As String() = {"", "Total " & Mone.ToString, "", lbltotprodlist.Text, "", "", "", ""}
            Dim MyWidth As Integer() = {250, 350, 100, 10, 70, 70, 100, 100}

            ' The row count argument is the index of the last row, RowCount - 1; for example, 5
            ' rows pass 4.
            Myreport.MadeReportPrinted(If(iNorma = True, True, False), db1, db1.RowCount() - 1, Label14.Text, "", 8, 8, False, Ncol, ancho1, margenD, alineaD, totales, MyWidth, 0, False)

        ElseIf i = 1 Then

            Dim Ncol As Integer() = {0, 1, 2, 3, 4, 5, 6, 7}
            Dim ancho1 As Integer() = {70, 150, 100, 100, 70, 70, 100, 100}
            Dim margenD As Integer() = {0, 75, 155, 105, 105, 75, 75, 105}
            Dim alineaD As Integer() = {0, 0, 1, 0, 0, 0, 0, 0}
            ' Same layout as mode 0, but the total comes from Label9, which
            ' ListarProduccionesHistoricas fills with the summed cost.
            Dim totales As String() = {"", "Total " & Mone.ToString, "", Label9.Text, "", "", "", ""}
            Dim MyWidth As Integer() = {250, 350, 100, 10, 70, 70, 100, 100}

            Myreport.MadeReportPrinted(If(iNorma = True, True, False), dbhistoric, dbhistoric.RowCount() - 1, Label1.Text, lblwhere.Text, 8, 8, False, Ncol, ancho1, margenD, alineaD, totales, MyWidth, 0, False)

        ElseIf i = 2 Then

            Dim Ncol As Integer() = {0, 1, 2, 3, 4, 5, 6, 7}
            Dim ancho1 As Integer() = {70, 190, 100, 50, 100, 100, 60, 60}
            Dim margenD As Integer() = {0, 75, 190, 105, 55, 105, 110, 65}
            Dim alineaD As Integer() = {0, 0, 1, 1, 1, 1, 0, 0}
            ' Slot 2 carries the measure total and slot 5 the cost with its currency prefix,
            ' matching the right-aligned columns set in alineaD.
            Dim totales As String() = {"Totales", "", lblmedidas.Text, "", "", Mone.ToString & " " & lblcostosactuales.Text, "", ""}
            Dim MyWidth As Integer() = {75, 190, 105, 55, 105, 100, 65, 65}

            Myreport.MadeReportPrinted(If(iNorma = True, True, False), dbcomproduce, dbcomproduce.RowCount() - 1, "Producción " & lblnamereceta.Text & ", ID (" & lblidreceta.Text & ")", "Resultado (" & lblproduceqtyfinal.Text & " " & lbltipounidad.Text & ") DE " & lblcodprodfinal.Text & "-" & lbldescribefinal.Text, 7, 8, False, Ncol, ancho1, margenD, alineaD, totales, MyWidth, 0, False)

        ElseIf i = 3 Then

            ' This is the only layout with nine columns, so every array here has nine entries; all
            ' totals are blank.
            Dim Ncol As Integer() = {0, 1, 2, 3, 4, 5, 6, 7, 8}
            Dim ancho1 As Integer() = {60, 150, 100, 50, 100, 100, 60, 60, 60}
            Dim margenD As Integer() = {0, 65, 155, 105, 55, 105, 110, 65, 65}
            Dim alineaD As Integer() = {0, 0, 1, 1, 1, 1, 0, 0, 0}
            Dim totales As String() = {"", "", "", "", "", "", "", "", ""}
            Dim MyWidth As Integer() = {75, 190, 105, 55, 105, 100, 65, 65, 65}

            Myreport.MadeReportPrinted(If(iNorma = True, True, False), dbfinalpr, dbfinalpr.RowCount() - 1, Label24.Text, lblprodprocc.Text, 8, 8, False, Ncol, ancho1, margenD, alineaD, totales, MyWidth, 0, False)

        ElseIf i = 4 Then


            ' Uses the production id in column 6 of the historic row at slrow1; if
            ' Open_Rep_ProducFinaliza returns False, the method exits before anything is printed.
            If Open_Rep_ProducFinaliza(dbhistoric(6, slrow1).Value) = False Then Exit Sub


            Dim Ncol As Integer() = {0, 1, 2, 3, 4, 5, 6, 7}
            Dim ancho1 As Integer() = {70, 190, 100, 50, 100, 100, 60, 60}
            Dim margenD As Integer() = {0, 75, 190, 105, 55, 105, 110, 65}
            Dim alineaD As Integer() = {0, 0, 1, 1, 1, 1, 0, 0}
            ' Totals come from the selected historic row itself: column 8 (components) and column
            ' 7 (cost), not from form labels.
            Dim totales As String() = {"Totales", "", dbhistoric(8, slrow1).Value, "", "", Mone.ToString & " " & dbhistoric(7, slrow1).Value, "", ""}
            Dim MyWidth As Integer() = {75, 190, 105, 55, 105, 100, 65, 65}

            Dim NomRep As String = "Producción # " & dbhistoric(6, slrow1).Value & " de fecha " & dbhistoric(0, slrow1).Value
            ' The final product description is cut to its first 30 characters by Left so the
            ' subtitle stays on one line.
            Dim NomRep2 As String = "Resultado (" & dbhistoric(3, slrow1).Value & " " & dbhistoric(4, slrow1).Value & ") de " & dbhistoric(2, slrow1).Value & "-" & Microsoft.VisualBasic.Left(dbhistoric(1, slrow1).Value, 30)
            Myreport.MadeReportPrinted(If(iNorma = True, True, False), dbfinalpr, dbfinalpr.RowCount() - 1, NomRep, NomRep2, 7, 8, False, Ncol, ancho1, margenD, alineaD, totales, MyWidth, 0, False)
            ' Reloaded after printing because Open_Rep_ProducFinaliza used dbfinalpr for the
            ' selected run; this restores the list shown before the report.
            ListarAllProductOnProcess()

        End If

    End Sub
    ''' <summary>
    ''' Exports the finished-runs grid. Its title combines the list caption with the period text,
    ''' and the footer pairs the total caption with the total, separated by a tab.
    ''' </summary>
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click

        If dbhistoric.Rows.Count = 0 Then Exit Sub


        Dim SaveFile As New SaveFileDialog
        SaveFile.Title = "Exportar Informe "
        SaveFile.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        ' Any exception during the dialog or the export ends the handler with its message shown.
        Try

            If SaveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                ' The tab separator is passed whichever filter the user picks in the dialog.
                If ExportarReporteS(dbhistoric, Label1.Text & " " & lblwhere.Text, SaveFile.FileName, Label4.Text & vbTab & Label9.Text, vbTab, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If

        Catch ex As Exception
            MsgBox("Imposible Exportar: " & ex.Message, MsgBoxStyle.Exclamation, "Exportar")

        End Try

    End Sub

    ''' <summary>
    ''' Exports the active grid the same way; the footer uses Label11 and the summed cost in
    ''' lbltotprodlist.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click

        If db1.Rows.Count = 0 Then Exit Sub


        Dim SaveFile As New SaveFileDialog
        SaveFile.Title = "Exportar Informe "
        SaveFile.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try

            If SaveFile.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                If ExportarReporteS(db1, Label14.Text, SaveFile.FileName, Label11.Text & vbTab & lbltotprodlist.Text, vbTab, False) = True Then
                    MsgBox("¡Exportado satisfactoriamente!", MsgBoxStyle.Information, "Exportar")
                Else
                    MsgBox("Imposible Exportar", MsgBoxStyle.Exclamation, "No Encontrado")
                End If
            End If

        Catch ex As Exception
            MsgBox("Imposible Exportar: " & ex.Message, MsgBoxStyle.Exclamation, "Exportar")

        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the columns of the active grid, then fills it. Runs with plstatus below 4 count as
    ''' active. The finished list is loaded next, always by current month.
    ''' </summary>
    Private Sub ListarProduccionesActivas()

        ' Columns are rebuilt on every call, so any column added or resized elsewhere is reset
        ' here.
        db1.Columns.Clear()
        db1.Columns.Add(0, "Fecha Inicio")
        db1.Columns.Add(1, "Descripción de Proceso")
        db1.Columns.Add(2, "Producto final")
        db1.Columns.Add(3, "Cant. Preparaciones")
        db1.Columns.Add(4, "Tipo/unidad")
        db1.Columns.Add(5, "ID Formula")
        db1.Columns.Add(6, "ID Producción")
        db1.Columns.Add(7, "Costo " & Mone.ToString)
        db1.Columns.Add(8, "Componentes")
        db1.Columns.Add(9, "Status")
        ' Only the cost column is right-aligned; the other numeric columns keep the default
        ' alignment.
        db1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        db1.Columns(0).Width = 100
        db1.Columns(1).Width = 200
        db1.Columns(2).Width = 100

        ' These defaults remain if the connection fails or no rows come back; in the first case
        ' the finished list is not reloaded either.
        lblcuentas.Text = "Sin Producciones activas"
        lbltotprodlist.Text = 0

        ' If ConectaLe returns False, the method returns with the grid empty but its columns in
        ' place.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Dim LoTot As Double
        Try

            MyData = New DataTable
            MyCommand.Connection = CoN
            ' The query has no parameters, so it does not depend on the parameter clearing done in
            ' ListarProduccionesHistoricas.
            MyCommand.CommandText = "select * from produce_list where plstatus < 4 order by pldateini desc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            If MyData.Rows.Count = 0 Then


                db1.Rows.Clear()

            Else
                Dim i As Integer
                db1.Rows.Clear()
                For i = 0 To MyData.Rows.Count - 1
                    ' The running total adds the plcostoinicia of each row after
                    ' Reemplazardecimales; for example, rows costing 10.5 and 4.5 give 15.
                    LoTot = LoTot + Reemplazardecimales(MyData.Rows.Item(i)("plcostoinicia").ToString.ToUpper)

                    ' Ten values fill the ten columns in order. The production id passes through
                    ' Val, so it is stored as a number, while the finished grid stores it as text.
                    db1.Rows.Add(MyData.Rows.Item(i)("pldateini").ToString, _
                                 MyData.Rows.Item(i)("plnombre").ToString.ToUpper & " (" & MyData.Rows.Item(i)("plinforma").ToString.ToUpper & ")", _
                                 MyData.Rows.Item(i)("plfinalprod").ToString.ToUpper, _
                                 Reemplazardecimales(MyData.Rows.Item(i)("plfinalqty").ToString.ToUpper), _
                                 DevUniMedidaStr(Val(MyData.Rows.Item(i)("plcostofinal").ToString)), _
                                 MyData.Rows.Item(i)("plformula").ToString, _
                                 Val(MyData.Rows.Item(i)("plid").ToString), _
                                 My_Formati(Reemplazardecimales(MyData.Rows.Item(i)("plcostoinicia").ToString.ToUpper), DecTot, 1), _
                                 Reemplazardecimales(MyData.Rows.Item(i)("pltotqtyused").ToString.ToUpper), DevStatus(Val(MyData.Rows.Item(i)("plstatus").ToString)))

                Next
                ' Only reached with at least one row, so the caption reads, for example,
                ' "Producciones Activas (3)".
                lblcuentas.Text = "Producciones Activas (" & db1.RowCount & ")"
            End If

            lbltotprodlist.Text = My_Formati(LoTot, DecTot, 1)

            ' Mode 0 filters finished runs by the month of the cash date.
            ListarProduccionesHistoricas(Main.LblFecaja.Text, 0)

            ' Closed after the finished list has loaded; that listing opens its own connection
            ' through ConectaLe and closes CoN as well.
            CN_Close(CoN)
        Catch ex As Exception

            ' Any error here, including one raised while loading the finished list, shows on the
            ' active count label only.
            lblcuentas.Text = "Error!!!"

            CN_Close(CoN)
        End Try

    End Sub
    ''' <summary>
    ''' Loads finished runs (plstatus 4) whose pldatefin falls in the period named by fecha1. ilos
    ''' 3, 4 or 5 match only the year; every other mode matches month and year. Sums their cost into
    ''' Label9 and then calls ListarAllProductOnProcess.
    ''' </summary>
    Private Sub ListarProduccionesHistoricas(ByVal fecha1 As String, ByVal ilos As Short)

        dbhistoric.Columns.Clear()
        dbhistoric.Columns.Add(0, "Fecha Final")
        dbhistoric.Columns.Add(1, "Descripción de Proceso")
        dbhistoric.Columns.Add(2, "Producto final")
        dbhistoric.Columns.Add(3, "Cant. Final")
        dbhistoric.Columns.Add(4, "Tipo/unidad")
        dbhistoric.Columns.Add(5, "ID Formula")
        dbhistoric.Columns.Add(6, "ID Producción")
        dbhistoric.Columns.Add(7, "Costo " & Mone.ToString)
        dbhistoric.Columns.Add(8, "Componentes")
        dbhistoric.Columns.Add(9, "Nro. Produc.")
        dbhistoric.Columns.Add(10, "Vencimiento")
        dbhistoric.Columns.Add(11, "Fecha Inicio")
        dbhistoric.Columns.Add(12, "Status")

        dbhistoric.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dbhistoric.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        dbhistoric.Columns(0).Width = 100
        dbhistoric.Columns(1).Width = 200
        dbhistoric.Columns(2).Width = 100
        ' The total is reset before any early exit, so an empty date or a failed connection leaves
        ' 0 on screen.
        Label9.Text = 0

        tlinforme.Enabled = False

        ' With an empty date, the grid keeps its new headers and stays without rows, and no query
        ' runs.
        If fecha1 = "" Then Exit Sub

        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Dim LoTot As Double
        Try

            MyData = New DataTable
            MyCommand.Connection = CoN
            ' Parameters are cleared first because MyCommand is shared and may still hold values
            ' from an earlier query.
            MyCommand.Parameters.Clear()
            Dim fecha As String

            If ilos = 1 Or ilos = 0 Or ilos = 2 Then

                ' When EF_fechas accepts fecha1, its first two characters and the four starting at
                ' position 7 are matched separately; for "03/15/2024" that gives "03" and "2024".
                If EF_fechas(fecha1) Then

                    fecha = " where substring(pldatefin,1,2)=@fp1 " & _
                        " and substring(pldatefin,7,4)=@fp2"
                    MyCommand.Parameters.AddWithValue("@fp1", Microsoft.VisualBasic.Left(fecha1, 2))
                    MyCommand.Parameters.AddWithValue("@fp2", Mid(fecha1, 7, 4))
                Else

                    ' Otherwise, seven characters from position 4 hold month and year together;
                    ' for "15/03/2024" that is "03/2024", which matches a stored "28/03/2024".
                    fecha = " where substring(pldatefin,4,7)=@fp1"
                    MyCommand.Parameters.AddWithValue("@fp1", Mid(fecha1, 4, 7))
                End If

            ElseIf ilos = 3 Or ilos = 4 Or ilos = 5 Then

                ' Year mode compares the year part of pldatefin, taken from position 7, with four
                ' characters of fecha1; for "15/03/2024" both sides are "2024" when the stored
                ' date is ten characters long.
                fecha = " where substring(pldatefin,7,11)=@fp1"
                MyCommand.Parameters.AddWithValue("@fp1", Mid(fecha1, 7, 4))

            Else
                ' Any mode outside 0 to 5 falls back to the same month filter as modes 0 to 2.
                If EF_fechas(fecha1) Then

                    fecha = " where substring(pldatefin,1,2)=@fp1 " & _
                        " and substring(pldatefin,7,4)=@fp2"
                    MyCommand.Parameters.AddWithValue("@fp1", Microsoft.VisualBasic.Left(fecha1, 2))
                    MyCommand.Parameters.AddWithValue("@fp2", Mid(fecha1, 7, 4))
                Else

                    fecha = " where substring(pldatefin,4,7)=@fp1"
                    MyCommand.Parameters.AddWithValue("@fp1", Mid(fecha1, 4, 7))

                End If
            End If


            ' Every branch starts fecha with " where", so the appended " and plstatus=4" always
            ' makes a valid condition.
            MyCommand.CommandText = "select * from produce_list" & fecha & " and plstatus=4 order by pldatefin desc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Cleared again after the fill so @fp1 and @fp2 don't remain on the shared command for
            ' later queries.
            MyCommand.Parameters.Clear()

            If MyData.Rows.Count = 0 Then

                dbhistoric.Rows.Clear()
                Label2.Text = "Sin Resultados"
            Else
                Dim i As Integer

                dbhistoric.Rows.Clear()
                For i = 0 To MyData.Rows.Count - 1
                    ' Sums plcostoinicia, the same field the active list sums, so both totals
                    ' measure the same cost.
                    LoTot = LoTot + Reemplazardecimales(MyData.Rows.Item(i)("plcostoinicia").ToString.ToUpper)
                    ' Thirteen values fill the thirteen columns in order; lot number, expiry and
                    ' start date occupy columns 9 to 11.
                    dbhistoric.Rows.Add(MyData.Rows.Item(i)("pldatefin").ToString, _
                                 MyData.Rows.Item(i)("plnombre").ToString.ToUpper & " (" & MyData.Rows.Item(i)("plinforma").ToString.ToUpper & ")", _
                                 MyData.Rows.Item(i)("plfinalprod").ToString.ToUpper, _
                                 Reemplazardecimales(MyData.Rows.Item(i)("plfinalqty").ToString.ToUpper), _
                                 DevUniMedidaStr(Val(MyData.Rows.Item(i)("plcostofinal").ToString)), _
                                 MyData.Rows.Item(i)("plformula").ToString, _
                                 MyData.Rows.Item(i)("plid").ToString, _
                                 My_Formati(Reemplazardecimales(MyData.Rows.Item(i)("plcostoinicia").ToString.ToUpper), DecTot, 1), _
                                 Reemplazardecimales(MyData.Rows.Item(i)("pltotqtyused").ToString.ToUpper), MyData.Rows.Item(i)("plnrolote").ToString, _
                                  MyData.Rows.Item(i)("pldatevence").ToString, MyData.Rows.Item(i)("pldateini").ToString, DevStatus(Val(MyData.Rows.Item(i)("plstatus").ToString)))

                Next

                Label2.Text = "Encontradas (" & dbhistoric.RowCount & ")"
            End If
            Label9.Text = My_Formati(LoTot, DecTot, 1)

            ' Runs after every successful listing, including the empty one, because the other
            ' process grid is refreshed together with this list.
            ListarAllProductOnProcess()

            CN_Close(CoN)


        Catch ex As Exception

            ' Errors are reported on the active count label, not on Label2, which keeps its
            ' previous text.
            lblcuentas.Text = "Error!!!"

            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Each period menu item stores its caption in lblwhere, which escoger reads as the filter mode
    ''' and the print and export routines reuse as a subtitle.
    ''' </summary>
    Private Sub DelMesActualToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelMesActualToolStripMenuItem.Click
        lblwhere.Text = "Del Mes actual"
        escoger(lblwhere.Text)
    End Sub

    Private Sub DelMesAnteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelMesAnteriorToolStripMenuItem.Click
        lblwhere.Text = "Del Mes anterior"
        escoger(lblwhere.Text)
    End Sub

    Private Sub DelMesEspecíficoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelMesEspecíficoToolStripMenuItem.Click
        lblwhere.Text = "Del Mes específico"
        escoger(lblwhere.Text)

    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        lblwhere.Text = "Del Año actual"
        escoger(lblwhere.Text)
    End Sub
    Private Sub DelAñoAnteriorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelAñoAnteriorToolStripMenuItem.Click
        lblwhere.Text = "Del Año anterior"
        escoger(lblwhere.Text)
    End Sub
    Private Sub DelAñoEspecíficoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelAñoEspecíficoToolStripMenuItem.Click
        lblwhere.Text = "Del Año específico"
        escoger(lblwhere.Text)
    End Sub
    ''' <summary>
    ''' Turns the period caption into a filter mode (0 to 5) and a date, then reloads the finished
    ''' list. Captions that match no branch fall back to mode 0 with the cash date.
    ''' </summary>
    Public Sub escoger(ByVal donde As String)
        ' date1 is disabled first so the values set below, while it is not focused, do not trigger
        ' date1_ValueChanged again.
        date1.Enabled = False
        Dim f1 As Short
        If donde = "Del Mes anterior" Then

            ' The previous month is counted from the cash date; DateAdd moves to the last valid
            ' day, so 31/03 becomes 28 or 29 February.
            date1.Value = DateAdd(DateInterval.Month, -1, CDate(Main.LblFecaja.Text)).ToString
            f1 = 1
        ElseIf donde = "Del Mes específico" Then
            ' In the specific-month and specific-year modes the date stays as it is, and the
            ' picker is enabled and focused so the user's next change reloads the list through
            ' date1_ValueChanged.
            date1.Enabled = True
            date1.Focus()
            f1 = 2
        ElseIf donde = "Del Año actual" Then

            date1.Value = Main.LblFecaja.Text
            f1 = 3
        ElseIf donde = "Del Año anterior" Then

            date1.Value = DateAdd(DateInterval.Year, -1, CDate(Main.LblFecaja.Text)).ToString
            f1 = 4
        ElseIf donde = "Del Año específico" Then
            f1 = 5
            date1.Enabled = True
            date1.Focus()
        Else
            f1 = 0
            date1.Value = Main.LblFecaja.Text
        End If
        ' date1.Value is converted to text here, and ListarProduccionesHistoricas then slices that
        ' text by character position.
        ListarProduccionesHistoricas(date1.Value, f1)
    End Sub

    Private Sub date1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles date1.ValueChanged
        ' Only changes made while the picker has focus reload the list; values set in code are
        ' ignored, which keeps escoger from calling itself.
        If date1.Focused = False Then Exit Sub
        escoger(lblwhere.Text)
    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click

        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click

        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub Tlformulas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlformulas.Click
        ' Does nothing while cmdsalvar is enabled. Otherwise it sets lblaccion before Show, so
        ' Produceformula opens in its "Inicio" state.
        If cmdsalvar.Enabled = True Then Exit Sub
        Produceformula.lblaccion.Text = "Inicio"
        Produceformula.Show()
    End Sub

End Class
