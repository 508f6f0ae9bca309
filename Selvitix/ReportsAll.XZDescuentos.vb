' Builds two reports in the shared Lreports.Dbh grid, and each one clears the grid before
' building. Rep_XZ drives the RventasNew form: it sets that form's criterion and dates, asks it to
' load documents by range, then copies its non-zero fiscal and operations label pairs into a
' two-column summary. Inf_ReporteDescuentosGral skips the form and queries the ventas table
' through the shared CoN, MyCommand, MyAdapter and MyData objects. It builds a 14-column listing
' of documents that carry a discount or surcharge, then calls Suma_DctsGral for the totals.
' Whichever report runs last decides what the grid holds.
Imports System.Xml.XPath
Imports Selvitix.itexsharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class ReportsAll
    'REPORTES ESPECIALES .... TOTALES DE FACTURA DIST
    Friend Function Rep_XZ(fechaa As String, fechab As String, ByVal elcriterio As String, ByVal ladatacriterio As String, Nmoneda As String) As Boolean
        ' Both columns and rows are cleared so the 14-column layout of the discount listing cannot
        ' remain under this two-column summary.
        Lreports.Dbh.Columns.Clear()
        Lreports.Dbh.Rows.Clear()
        'ESTRUCTURA
        Lreports.Dbh.Columns.Add(0, "Descripción / Parametro")
        Lreports.Dbh.Columns.Add(1, "Monto Valor")
        Lreports.Dbh.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Column 0 is widened because it holds the label texts copied from RventasNew, while
        ' column 1 holds the amounts, right-aligned.
        Lreports.Dbh.Columns(0).Width = 400 'Descripc
        Lreports.BorrarAqui() 'ESTO ESTA AQUI PORQUE ES UNA SUBRUTINA COMUN DENTRO DE REPORTS DE USUARIOS 
        ' The title shows only the start date, even though the load below uses the whole range.
        RventasNew.Text = "Reporte de Ventas del Rango " & fechaa

        If elcriterio = "" And ladatacriterio = "" Then 'si estan vacios llamar todos 
            elcriterio = "Todos"
            ladatacriterio = ""
        End If
        If elcriterio = "No Aplica" Or elcriterio = "" Then elcriterio = "Todos"
        RventasNew.CmbMoving.Enabled = False
        ' The combo is locked to "POR RANGO" to match the mode passed to CargarRepDocs, so the
        ' form cannot be switched to another mode while it backs this report.
        RventasNew.CmbMoving.Text = "POR RANGO"
        RventasNew.lblCriterio.Text = elcriterio
        RventasNew.TxtCriterio.Text = ladatacriterio
        'FECHAS
        RventasNew.Date1.Value = fechaa
        RventasNew.Date2.Value = fechab

        If RventasNew.CargarRepDocs("Todos", "", fechaa, fechab, "POR RANGO", elcriterio, False, False, Nmoneda, 0) = True Then
            Dim ttotasc As Double = 0
            Dim ttotdc As Double = 0
            'DATOS FISCALES
            Lreports.Dbh.Rows.Add("*** FISCAL", "")
            ' Commas are read as decimal points before Val, so a value shown as "0,75" counts as
            ' 0.75 and its row is kept. Zero, empty or non-numeric labels are skipped.
            If Val(Replace(RventasNew.lte1.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt1.Text, RventasNew.lte1.Text)
            If Val(Replace(RventasNew.lte2.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt2.Text, RventasNew.lte2.Text)
            If Val(Replace(RventasNew.lte3.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt3.Text, RventasNew.lte3.Text)
            If Val(Replace(RventasNew.lte4.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt4.Text, RventasNew.lte4.Text)
            If Val(Replace(RventasNew.lte5.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt5.Text, RventasNew.lte5.Text)
            If Val(Replace(RventasNew.lte6.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt6.Text, RventasNew.lte6.Text)
            If Val(Replace(RventasNew.lte7.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt7.Text, RventasNew.lte7.Text)
            If Val(Replace(RventasNew.lte8.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt8.Text, RventasNew.lte8.Text)
            If Val(Replace(RventasNew.lte9.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt9.Text, RventasNew.lte9.Text)
            If Val(Replace(RventasNew.lte10.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt10.Text, RventasNew.lte10.Text)
            If Val(Replace(RventasNew.lte11.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt11.Text, RventasNew.lte11.Text)
            If Val(Replace(RventasNew.lte12.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt12.Text, RventasNew.lte12.Text)
            If Val(Replace(RventasNew.lte13.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt13.Text, RventasNew.lte13.Text)
            If Val(Replace(RventasNew.lte14.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt14.Text, RventasNew.lte14.Text)
            If Val(Replace(RventasNew.lte15.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt15.Text, RventasNew.lte15.Text)
            If Val(Replace(RventasNew.lte16.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.lt16.Text, RventasNew.lte16.Text)
            'DATOS DE OPERACIONES
            Lreports.Dbh.Rows.Add("", "")
            ' A blank row and a heading row separate the operations section from the fiscal
            ' section above.
            Lreports.Dbh.Rows.Add("*** OPERACIONES", "")
            ' This row is always added, even when Db1 is empty, so the operations section never
            ' shows only a heading.
            Lreports.Dbh.Rows.Add("Total de Operaciones", RventasNew.Db1.RowCount)


            ' Val reads only the leading number. "-3,00" becomes -3 and the row is skipped, so
            ' negative amounts never appear. "1.234,56" becomes "1.234.56" and is read as 1.234,
            ' so the row is kept and shows the original text.
            If Val(Replace(RventasNew.LblCampo1.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit1.Text, RventasNew.LblCampo1.Text)
            If Val(Replace(RventasNew.LblCampo2.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit2.Text, RventasNew.LblCampo2.Text)
            If Val(Replace(RventasNew.LblCampo3.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit3.Text, RventasNew.LblCampo3.Text)
            If Val(Replace(RventasNew.LblCampo4.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit4.Text, RventasNew.LblCampo4.Text)
            If Val(Replace(RventasNew.LblCampo5.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit5.Text, RventasNew.LblCampo5.Text)
            If Val(Replace(RventasNew.LblCampo6.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit6.Text, RventasNew.LblCampo6.Text)
            If Val(Replace(RventasNew.LblCampo7.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit7.Text, RventasNew.LblCampo7.Text)
            If Val(Replace(RventasNew.LblCampo8.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit8.Text, RventasNew.LblCampo8.Text)
            If Val(Replace(RventasNew.LblCampo9.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit9.Text, RventasNew.LblCampo9.Text)
            If Val(Replace(RventasNew.LblCampo10.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit10.Text, RventasNew.LblCampo10.Text)
            If Val(Replace(RventasNew.LblCampo11.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit11.Text, RventasNew.LblCampo11.Text)
            If Val(Replace(RventasNew.LblCampo12.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit12.Text, RventasNew.LblCampo12.Text)
            If Val(Replace(RventasNew.LblCampo13.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit13.Text, RventasNew.LblCampo13.Text)
            If Val(Replace(RventasNew.LblCampo14.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit14.Text, RventasNew.LblCampo14.Text)
            If Val(Replace(RventasNew.LblCampo15.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit15.Text, RventasNew.LblCampo15.Text)
            If Val(Replace(RventasNew.LblCampo16.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit16.Text, RventasNew.LblCampo16.Text)
            If Val(Replace(RventasNew.LblCampo17.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit17.Text, RventasNew.LblCampo17.Text)
            If Val(Replace(RventasNew.LblCampo18.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit18.Text, RventasNew.LblCampo18.Text)
            If Val(Replace(RventasNew.LblCampo19.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit19.Text, RventasNew.LblCampo19.Text)
            If Val(Replace(RventasNew.LblCampo20.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit20.Text, RventasNew.LblCampo20.Text)
            If Val(Replace(RventasNew.LblCampo21.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit21.Text, RventasNew.LblCampo21.Text)
            If Val(Replace(RventasNew.LblCampo22.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit22.Text, RventasNew.LblCampo22.Text)
            If Val(Replace(RventasNew.LblCampo23.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit23.Text, RventasNew.LblCampo23.Text)
            If Val(Replace(RventasNew.LblCampo24.Text, ",", ".")) > 0 Then Lreports.Dbh.Rows.Add(RventasNew.LblTit24.Text, RventasNew.LblCampo24.Text)
            ' A final blank row closes the summary.
            Lreports.Dbh.Rows.Add("", "")
        End If

        ' The result only says whether the grid holds any rows. When CargarRepDocs fails, nothing
        ' is added here, so the result rests on rows already present.
        If Lreports.Dbh.Rows.Count > 0 Then Return True Else Return False
    End Function

    ''' <summary>
    ''' Lists the sales documents in a date range that carry a discount percentage or a surcharge
    ''' percentage. Returns True when the query finds rows and the grid is filled. Returns False
    ''' when the connection fails, when nothing matches, or when an exception is raised.
    ''' </summary>
    Friend Function Inf_ReporteDescuentosGral(ByVal fecha1 As String, ByVal fecha2 As String, RecargooDescuento As Int16) As Boolean
        ' Dashes are turned into slashes, so dates written with either separator reach
        ' FechaFormatedYMD in slash form.
        fecha1 = Replace(fecha1, "-", "/")
        fecha2 = Replace(fecha2, "-", "/")

        ' Nothing assigned to a Boolean is False, so the function returns False unless rows are
        ' found.
        Dim Resultado As Boolean = Nothing

        ' The range text is placed into both halves of the WHERE clause below, so each half is
        ' bounded by the dates on its own.
        Dim Rango As String = "fdate BETWEEN @fecha1 and @fecha2"
        ' Return Nothing from a Boolean function gives False, so a failed connection looks the
        ' same as an empty result.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = True Then Return Nothing

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The command object is shared, so any parameters left from an earlier query are cleared
        ' before the two date parameters are bound.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@fecha1", FechaFormatedYMD(fecha1))
        MyCommand.Parameters.AddWithValue("@fecha2", FechaFormatedYMD(fecha2))
        ' AND binds tighter than OR, so this reads (in range AND fpdesc>0) OR (in range AND
        ' fprec>0). A row in range with fpdesc 0 and fprec 5 comes back through the second half. A
        ' row outside the range with fpdesc 10 is excluded. Newest dates come first.
        MyCommand.CommandText = "select fpedid,fnumero,fdate,ftipo,fpdesc,fprec,fclienten,fclienterif,fcondicion,ftotal,fdescuento,frecargo,fmoneda,fncd from ventas" & " where " & Rango & " and fpdesc>0 or " & Rango & " and fprec>0" & " Order By fdate Desc;"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' With no rows, the grid is left as it was and Resultado stays False.
            If MyData.Rows.Count > 0 Then
                'Formatear con Formato Moneda

                Lreports.Dbh.Columns.Clear()
                Lreports.Dbh.Rows.Clear()
                'ESTRUCTURA DE COLUMNAS
                Lreports.Dbh.Columns.Add(0, "Fecha") 'fdate
                Lreports.Dbh.Columns.Add(1, "Pedido") 'fpedid
                Lreports.Dbh.Columns.Add(2, "Documento") 'ftipo
                Lreports.Dbh.Columns.Add(3, "Nro. Doc.") 'fnumero
                Lreports.Dbh.Columns.Add(4, "Cliente") 'fclienten
                ' The header of the tax-ID column comes from IDpais, not from a fixed text.
                Lreports.Dbh.Columns.Add(5, IDpais.ToString) 'fclienterif
                Lreports.Dbh.Columns.Add(6, "Condición") 'fcondicion
                Lreports.Dbh.Columns.Add(7, "Total Doc. " & Mone.ToString) 'ftotal
                Lreports.Dbh.Columns.Add(8, "% Desc.") 'fpdesc
                Lreports.Dbh.Columns.Add(9, "Total Descuento. " & Mone.ToString) 'fdescuento
                Lreports.Dbh.Columns.Add(10, "% Recargo.") 'fprec
                Lreports.Dbh.Columns.Add(11, "Total Recargo. " & Mone.ToString) 'frecargo
                Lreports.Dbh.Columns.Add(12, "Moneda") 'fmoneda
                ' Every row fills this column with the constant 0.
                Lreports.Dbh.Columns.Add(13, "Tasa de Cambio")

                'Alinearlas a la derecha
                Lreports.Dbh.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Lreports.Dbh.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                'ENUMERAMOS LOS DATOS DEL TEMPORAL
                Dim i As Int32
                For i = 0 To MyData.Rows.Count - 1 'por cada registro
                    Dim filatienee As Boolean = True
                    ' Only an exact, case-sensitive match on the client name "Anulado" is skipped.
                    ' Other rows pass through unchanged.
                    If MyData.Rows(i)("fclienten").ToString = "Anulado" Then filatienee = False
                    If filatienee = True Then
                        ' There are fourteen values for fourteen columns. The total, both
                        ' percentages and both amounts go through Reemplazardecimales and then
                        ' My_Formati with DecTot, so the percentages get the same number of
                        ' decimals as the money columns.
                        Lreports.Dbh.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i)("fdate").ToString), MyData.Rows(i)("fpedid").ToString,
                                              MyData.Rows(i)("ftipo").ToString, MyData.Rows(i)("fnumero").ToString, MyData.Rows(i)("fclienten").ToString, MyData.Rows(i)("fclienterif").ToString,
                                              MyData.Rows(i)("fcondicion").ToString, My_Formati(Reemplazardecimales(MyData.Rows(i)("ftotal").ToString), DecTot, 1),
                                              My_Formati(Reemplazardecimales(MyData.Rows(i)("fpdesc").ToString), DecTot, 1), My_Formati(Reemplazardecimales(MyData.Rows(i)("fdescuento").ToString), DecTot, 1), My_Formati(Reemplazardecimales(MyData.Rows(i)("fprec").ToString), DecTot, 1), My_Formati(Reemplazardecimales(MyData.Rows(i)("frecargo").ToString), DecTot, 1), MyData.Rows(i)("fmoneda").ToString, 0)
                    End If
                Next
                ' The totals routine runs only after every row is in the grid. It still runs, and
                ' the function still returns True, when every fetched row was skipped as
                ' "Anulado".
                Suma_DctsGral() 'COLOCAR LOS TOTALES
                Resultado = True
            End If
            ' The connection is closed on the success path and the failure path before returning.
            CN_Close(CoN)
            Return Resultado
        Catch ex As Exception
            CN_Close(CoN)
            ' Any failure while filling or formatting returns False, even if some rows were
            ' already added to the grid.
            Return False
        End Try
    End Function


End Class
