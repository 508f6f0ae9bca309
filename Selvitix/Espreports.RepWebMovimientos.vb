' Builds HTML report fragments by having other forms load their data and then copying cells from
' those forms' grids and text from their labels into table markup. RepWeb_MovimientosDiarios uses
' Rfinanciero and RventasNew. RepWeb_Administrativo uses BalanceEmpresa. RepWeb_MovimientosDepart
' and RepWeb_ProdAgotados use Lreports, which is filled by calls on aloma. Each function must run
' its loading call before reading the grids and labels, and it returns an empty string when
' loading fails or the checked grid has no rows. Lreports and RventasNew are closed and disposed
' only after all of their values have been read. The value of Mone is written into header and
' total captions.
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports MySql.Data.MySqlClient
Imports System.Text

Partial Public Class Espreports

    ''' <summary>
    ''' Produces up to four sections for the date shown in Main.LblFecaja: all movements, totals per
    ''' medium, general totals and fiscal totals. The last two come from RventasNew and appear only
    ''' when its load succeeds and returns rows. Otherwise the first two sections are still
    ''' returned.
    ''' </summary>
    Public Function RepWeb_MovimientosDiarios() As String

        Dim concatena As New StringBuilder


        ' The same label text fills both the third and fourth arguments. This call is what
        ' populates the Dbcaja and DbTotalMedios grids read below, so it must come before the
        ' emptiness check.
        Rfinanciero.SetDatosIniciales("", "", Main.LblFecaja.Text, Main.LblFecaja.Text, "Reporte Financiero", 0, 0, 0, False, True)


        ' Only DbTotalMedios is checked. If it has rows but Dbcaja is empty, the movements loop
        ' writes no rows and the report still continues with a header-only table.
        If Rfinanciero.DbTotalMedios.RowCount = 0 Then Return ""

        concatena.Length = 0
        concatena.Append("<h2 style=""color:#039"">Reporte financiero Todos los movimientos</h2>")
        concatena.Append("<h5 style=""color:#900"">Todos los movimientos de dinero</h5>")
        concatena.Append("<table width=auto border='1'>")
        ' The header text includes Mone, so the converted-total column is labelled with whatever
        ' Mone holds at call time.
        concatena.Append("<tr>" _
                         & "<th bgcolor='#D0DFDF'  scope='col'>#</th>" _
                         & "<th bgcolor='#D0DFDF' align='left' scope='col'>Descripción de Medio</th>" _
                         & "<th bgcolor='#D0DFDF' align='left' scope='col'>Moneda</th>" _
                         & "<th bgcolor='#D0DFDF' align='right' scope='col'>Total Medio</th>" _
                         & "<th bgcolor='#D0DFDF' align='right' scope='col'>Total " & Mone.ToString & "</th>" _
                         & "<th bgcolor='#D0DFDF' align='left' scope='col'>Referencia</th>" _
                         & "<th bgcolor='#D0DFDF' align='left' scope='col'>Extras</th></tr>")
        ' With zero rows the upper bound is -1, so the loop body never runs and the table keeps
        ' only its header.
        For x As Integer = 0 To Rfinanciero.Dbcaja.Rows.Count - 1
            ' Cells are taken from Dbcaja columns 1, 2, 3, 9 and 20 in that order, after a 1-based
            ' row number (x + 1). This string literal spans several source lines, so its line
            ' breaks and indentation become whitespace inside the HTML row.
            concatena.Append("<tr><td>" & (x + 1) & "</td>
            <td align='left'>" & Rfinanciero.Dbcaja.Item(1, x).Value & "</td>
              <td align='left'>" & Rfinanciero.Dbcaja.Item(2, x).Value & "</td>
          <td align='right'>" & Rfinanciero.Dbcaja.Item(3, x).Value & "</td>
            <td align='right'>" & Rfinanciero.Dbcaja.Item(9, x).Value & "</td>
            <td align='left'>" & Rfinanciero.Dbcaja.Item(20, x).Value & "</td>
            </tr>")
        Next
        concatena.Append("</table>")

        ' The second table sums by payment or collection medium, using the DbTotalMedios grid that
        ' the guard above found non-empty.
        concatena.Append("<h2 style=""color:#039"">Reporte financiero - Total de Medios</h2>")
        concatena.Append("<h5 style=""color:#900"">Suma de todos los medios de Pago y Cobro</h5>")
        concatena.Append(vbCrLf)
        concatena.Append("<table width=auto border='1'>")
        concatena.Append("<tr>" _
                         & "<th bgcolor='#D0DFDF'  scope='col'>#</th>" _
                         & "<th bgcolor='#D0DFDF' align='left' scope='col'>Descripción de Medio</th>" _
                         & "<th bgcolor='#D0DFDF' align='right' scope='col'>Total Medio</th>" _
                         & "<th bgcolor='#D0DFDF' align='right' scope='col'>Total " & Mone.ToString & "</th></tr>")
        ' Columns 1, 2 and 3 of DbTotalMedios fill the description, medium total and converted
        ' total. The first cell is again a 1-based counter.
        For x As Integer = 0 To Rfinanciero.DbTotalMedios.Rows.Count - 1
            concatena.Append("<tr><td>" & (x + 1) & "</td>
            <td align='left'>" & Rfinanciero.DbTotalMedios.Item(1, x).Value & "</td>
          <td align='right'>" & Rfinanciero.DbTotalMedios.Item(2, x).Value & "</td>
            <td align='right'>" & Rfinanciero.DbTotalMedios.Item(3, x).Value & "</td>
            </tr>")
        Next
        concatena.Append("</table>")

        concatena.Append(vbCrLf)

        ' The RventasNew controls are prepared before loading: the date pickers are enabled,
        ' InicioReporte runs, and then the mode, criterion and both dates are set. Because these
        ' assignments follow InicioReporte, anything it sets on the same controls is overwritten.
        RventasNew.Date1.Enabled = True
        RventasNew.Date2.Enabled = True
        RventasNew.InicioReporte()
        RventasNew.CmbMoving.Enabled = False
        RventasNew.CmbMoving.Text = "POR RANGO"
        RventasNew.lblCriterio.Text = "Todos"
        ' Both ends of the range receive the same label text, so the sales query covers a single
        ' day. The text is converted implicitly on assignment, and a value that cannot be
        ' converted would fail here.
        RventasNew.Date1.Value = Main.LblFecaja.Text
        RventasNew.Date2.Value = Main.LblFecaja.Text
        ' The current texts of CmbMoving and lblCriterio are passed back in, so the values just
        ' set drive the query. A True result is expected to leave Db1 and the title and value
        ' labels filled for the tables below.
        If RventasNew.CargarRepDocs("Todos", "", Main.LblFecaja.Text, Main.LblFecaja.Text, RventasNew.CmbMoving.Text, RventasNew.lblCriterio.Text, True, False, Mone.ToString, 0) Then
            ' RventasNew is closed and disposed only inside this branch. When the load fails or
            ' returns no rows, the form is left open and neither summary table is written.
            If RventasNew.Db1.Rows.Count > 0 Then
                concatena.Append("<h2 style=""color:#039"">Totales Generales</h2>")
                concatena.Append("<h5 style=""color:#900"">Discriminación de sumas de forma general</h5>")
                concatena.Append("<table width=auto border='1'>")
                concatena.Append("<tr>" & vbCrLf _
                                 & "<th bgcolor='#D0DFDF' align='right' scope='col'>Conceptos</th>" & vbCrLf _
                                 & "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto Valor</th></tr>")
                ' Each of the 24 rows pairs LblTitN, followed by the currency label, with
                ' LblCampoN. All rows are emitted even when a label is blank.
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit1.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo1.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit2.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo2.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit3.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo3.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit4.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo4.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit5.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo5.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit6.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo6.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit7.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo7.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit8.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo8.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit9.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo9.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit10.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo10.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit11.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo11.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit12.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo12.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit13.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo13.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit14.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo14.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit15.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo15.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit16.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo16.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit17.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo17.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit18.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo18.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit19.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo19.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit20.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo20.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit21.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo21.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit22.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo22.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit23.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo23.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.LblTit24.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.LblCampo24.Text & "</td></tr>")
                concatena.Append("</table>")
                concatena.Append(vbCrLf)

                ' The fiscal table follows the same pattern with 16 pairs. The lt labels give the
                ' concepts and the lte labels give the amounts.
                concatena.Append("<h2 style=""color:#039"">Totales fiscales</h2>")
                concatena.Append("<h5 style=""color:#900"">Discriminación de totales fiscales afectados</h5>")
                concatena.Append("<table width=auto border='1'>")
                concatena.Append("<tr>" & vbCrLf _
                                 & "<th bgcolor='#D0DFDF' align='right' scope='col'>Conceptos</th>" & vbCrLf _
                                 & "<th bgcolor='#D0DFDF' align='right' scope='col'>Monto Valor</th></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt1.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte1.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt2.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte2.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt3.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte3.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt4.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte4.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt5.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte5.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt6.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte6.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt7.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte7.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt8.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte8.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt9.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte9.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt10.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte10.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt11.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte11.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt12.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte12.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt13.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte13.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt14.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte14.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt15.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte15.Text & "</td></tr>")
                concatena.Append("<tr><td align='right'>" & RventasNew.lt16.Text & " " & RventasNew.Lblmoneda.Text & "</td><td align='right'>" & RventasNew.lte16.Text & "</td></tr>")
                concatena.Append("</table>")
                ' Closing happens only after both tables have read every label. Moving this
                ' earlier would leave later reads pointing at a disposed form.
                RventasNew.Close()
                RventasNew.Dispose()
            End If
        End If


        ' The movements and totals-per-medium tables are always present here. The two summary
        ' tables depend on the branch above.
        Return concatena.ToString
    End Function

    ''' <summary>
    ''' Lists every row of BalanceEmpresa.db1 with two amount columns and adds a bold total row. It
    ''' returns an empty string when preparartodo leaves db1 empty.
    ''' </summary>
    Public Function RepWeb_Administrativo() As String

        Dim concatena As New StringBuilder

        ' preparartodo fills both db1 and the lbla and lblb total labels. Both are read below, so
        ' this call must come first.
        BalanceEmpresa.preparartodo()

        If BalanceEmpresa.db1.RowCount = 0 Then Return ""

        concatena.Length = 0

        concatena.Append("<h2 style=""color:#039"">Reporte Administrativo</h2>")
        concatena.Append("<h5 style=""color:#900"">Detalle de las transacciones relevantes.</h5>")
        concatena.Append("<table width=auto border='1'>")
        concatena.Append("<tr><th bgcolor='#D0D5FD'  scope='col'>#</th><th bgcolor='#D0D5FD' align='right' scope='col'>Descripci&oacute;n</th><th bgcolor='D0D5FD' align='right' scope='col'>Monto Valor A</th><th bgcolor='D0D5FD' align='right' scope='col'>Monto Valor B</th></tr>")
        Dim a As Integer = 0
        For a = 0 To BalanceEmpresa.db1.RowCount - 1
            ' Grid columns 0, 1 and 2 become the description, amount A and amount B. A 1-based
            ' counter precedes them.
            concatena.Append("<tr><td>" & (a + 1) & "</td> <td align='right'>" & BalanceEmpresa.db1.Item(0, a).Value & "</td><td align='right'>" & BalanceEmpresa.db1.Item(1, a).Value & "</td><td align='right'>" & BalanceEmpresa.db1.Item(2, a).Value & "</td></tr>")
        Next
        ' The totals are not computed here. They are the texts that preparartodo left in lbla and
        ' lblb, placed under the A and B columns.
        concatena.Append("<tr><td>&nbsp;</td> <td align='right'><strong>Total General " & Mone.ToString & "</strong></td><td align='right'><strong>" & BalanceEmpresa.lbla.Text & "</strong></td><td align='right'><strong>" & BalanceEmpresa.lblb.Text & "</strong></td></tr>")
        concatena.Append("</table>")

        ' A footnote in the output states that amounts in currencies other than Mone are added
        ' into the Mone total.
        concatena.Append("<h6>(**) En la suma aparecen las monedas distintas a (" & Mone.ToString & ") sumadas como parte del monto en " & Mone.ToString & "</h6>")

        Return concatena.ToString
    End Function


    ''' <summary>
    ''' Builds the per-department sales table from Lreports.Dbh. Two preparatory calls must both
    ''' return True before the grid is read.
    ''' </summary>
    Public Function RepWeb_MovimientosDepart() As String

        Dim concatena As New StringBuilder

        ' The same value is passed to both ReportePorDepartDiario and aloma.Inf_DepMarProv_diario.
        Dim pDepart As String = "Itempo"

        ' If either call returns False, the method exits with an empty string and does not close
        ' Lreports.
        If ReportePorDepartDiario(pDepart, 0) Then
            If Not aloma.Inf_DepMarProv_diario(pDepart, 0) Then
                Return ""
            End If
        Else
            Return ""
        End If

        ' An empty result closes and disposes Lreports before returning, so callers get an empty
        ' string and no form is left open.
        If Lreports.Dbh.RowCount = 0 Then
            Lreports.Close()
            Lreports.Dispose()
            Return ""
        End If


        concatena.Length = 0

        concatena.Append("<h2 style=""color:#039"">Reporte de Ventas por Departamentos</h2>")
        concatena.Append("<h5 style=""color:#900"">Listado resumido de Ventas por departamentos.</h5>")
        concatena.Append("<table width=auto border='1'>")
        ' The header for the gross total embeds IVApais and Mone. The table has six columns,
        ' including the leading counter.
        concatena.Append("<tr><th bgcolor='#D0D5FD'  scope='col'>#</th><th bgcolor='#D0D5FD' scope='col'>ID</th><th bgcolor='#D0D5FD' align='right' scope='col'>Descripci&oacute;n</th><th bgcolor='#D0D5FD' align='right' scope='col'>Cantidades</th><th bgcolor='#D0D5FD' align='right' scope='col'>Total Bruto (S/" & IVApais.ToString & ") " & Mone.ToString & "</th><th bgcolor='#D0D5FD' align='right' scope='col'>Costo Salidas " & Mone.ToString & "</th></tr>")
        Dim z As Integer = 0
        For z = 0 To Lreports.Dbh.RowCount - 1
            ' Columns 0 to 4 of Dbh map in order to ID, description, quantities, gross total and
            ' outgoing cost.
            concatena.Append("<tr><td>" & (z + 1) & "</td><td align='right'>" & Lreports.Dbh.Item(0, z).Value & "</td><td align='right'>" & Lreports.Dbh.Item(1, z).Value & "</td><td align='right'>" & Lreports.Dbh.Item(2, z).Value & "</td>" _
                 & "<td align='right'>" & Lreports.Dbh.Item(3, z).Value & "</td><td align='right'>" & Lreports.Dbh.Item(4, z).Value & "</td></tr>")
        Next
        ' The footer puts lblp1, lblp2 and lblp3 under the quantities, gross total and cost
        ' columns. These are label texts set by the loading calls, not sums taken here.
        concatena.Append("<tr><td>&nbsp;</td><td>&nbsp;</td><td align='right'><strong>Totales " & Mone.ToString & "</strong></td><td align='right'>" & Lreports.lblp1.Text & "</td><td align='right'>" & Lreports.lblp2.Text & "</td><td align='right'>" & Lreports.lblp3.Text & "</td></tr>")
        concatena.Append("</table>")

        concatena.Append("<h6>(**) Los totales de ventas por departamentos no incluyen los montos vendidos por servicios CTRL+S, ya que estos no pertenecen a ningún departamento</h6>")


        ' On this path, Lreports is closed only after the rows and footer labels have been read.
        Lreports.Close()
        Lreports.Dispose()

        Return concatena.ToString
    End Function


    ''' <summary>
    ''' Lists products returned by aloma.Rep_Product_VenceAgota_list(0) in Lreports.Dbh. A False
    ''' result returns an empty string without touching Lreports.
    ''' </summary>
    Public Function RepWeb_ProdAgotados() As String
        If Not aloma.Rep_Product_VenceAgota_list(0) Then
            Return ""
        Else

            ' When the query returns no rows, Lreports is closed and the method exits.
            If Lreports.Dbh.RowCount = 0 Then
                Lreports.Close()
                Lreports.Dispose()
                Return ""
            End If

            Dim concatena As New StringBuilder

            concatena.Length = 0
            concatena.Append("<h2 style=""color:#039"">Productos Agotados</h2>")
            ' The heading embeds the grid's RowCount as the number of products listed.
            concatena.Append("<h5 style=""color:#900"">Existen " & Lreports.Dbh.RowCount & " Productos que alcanzaron la existencia agotada!</h5>")
            Dim a As Integer = 0
            ' The header is written in the same Append call as the table opening. Two of its cells
            ' set a grey background and the others do not.
            concatena.Append("<table width=auto border='1'><tr><th class='ftit4' scope='col'>#</th><th bgcolor='#CCCCCC' class='ftit4' scope='col'>Código</th><th bgcolor='#CCCCCC' class='ftit4' scope='col'>Descripcón y Departamento</th><th scope='col' align='right' class='ftit4'>Existencia Actual</th><th scope='col' align='right' class='ftit4'>Existencia Minima</th></tr>")
            For a = 0 To Lreports.Dbh.Rows.Count - 1
                ' Dbh columns 1 and 2 are joined with " - " into one cell. Columns 3 and 4 give
                ' the current and minimum stock, aligned right.
                concatena.Append("<tr><td class='ftit5'>" & (a + 1) & "</td> <td class='ftit5'>" & Lreports.Dbh.Item(0, a).Value & "</td>" _
                                 & "<td class='ftit5'>" & Lreports.Dbh.Item(1, a).Value & " - " & Lreports.Dbh.Item(2, a).Value & "</td><td align='right' class='ftit5'>" & Lreports.Dbh.Item(3, a).Value & "</td><td align='right' class='ftit5'>" & Lreports.Dbh.Item(4, a).Value & "</td>")
                ' The row is closed in a separate Append, so extra cells added to the string above
                ' must come before this line.
                concatena.Append("</tr>")
            Next
            concatena.Append("</table>")
            ' Lreports is released only after the loop has read every cell. The built string is
            ' independent of the form once returned.
            Lreports.Close()
            Lreports.Dispose()
            Return concatena.ToString
        End If
    End Function

End Class
