' Builds HTML fragments for four alert reports: expired or soon-to-expire products, lots of such
' products, overdue client documents, and the day's security log. Each public method first calls a
' method on aloma and returns an empty string if that call returns False. Otherwise it reads the
' grid Lreports.Dbh, indexed as (column, row), so the aloma call must come before any read of the
' grid. If the grid has no rows, the method returns an empty string; otherwise it returns a
' heading, a count line and a table. On both of those paths Lreports is closed and disposed before
' returning, and every data cell passes through EncodeCell.
Imports System.Net
Imports System.Text
Partial Public Class Espreports
    ''' <summary>
    ''' Nothing and DBNull become an empty cell instead of reaching CStr, which throws on DBNull.
    ''' Any other value is converted with CStr and then HTML-encoded, so text such as "A&amp;B" is
    ''' emitted as "A&amp;amp;B" and cannot break the table markup.
    ''' </summary>
    Private Shared Function EncodeCell(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then
            Return ""
        End If
        Return WebUtility.HtmlEncode(CStr(value))
    End Function
    ''' <summary>
    ''' Reads grid columns 0 (code), 1 and 2 (joined with " - " under the description header), 3
    ''' (stock), 5 (expiry date) and 6 (status); column 4 is not read.
    ''' </summary>
    Public Function RepWeb_ProdVencidos() As String
        ' A False result returns before Lreports is touched, so nothing is closed on this path.
        If aloma.Rep_Product_VenceAgota_list(1) = False Then
            Return ""
        End If
        ' An empty result still releases Lreports, and the empty string lets the caller tell that
        ' there is nothing to show.
        If Lreports.Dbh.RowCount = 0 Then
            Lreports.Close()
            Lreports.Dispose()
            Return ""
        End If
        Dim miImprime As StringBuilder = New StringBuilder()
        miImprime.Length = 0
        miImprime.Append("<h2 style=""color:#039"">Productos Vencidos o Proximos a Vencer</h2>")
        ' The count is an Integer, so it is concatenated without encoding.
        miImprime.Append("<h5 style=""color:#900"">" & "Existen " & Lreports.Dbh.RowCount & " Productos cuya fecha de vencimiento es Inferior a la fecha de Hoy o su vencimiento esta dentro de un (1) Mes!</h5>")
        Dim x As Integer = 0

        miImprime.Append("<table width=auto border='1'>" & _
                        "<tr>" & _
                        "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>#</th>" & _
                        "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Código</th>" & _
                        "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Descripcón y Departamento</th>" & _
                        "<th scope='col' align='right' bgcolor='#CCCCCC' class='ftit4'>Existencia</th>" & _
                        "<th scope='col' bgcolor='#CCCCCC' class='ftit4'>Fecha Vence</th>" & _
                        "<th scope='col' bgcolor='#CCCCCC' class='ftit4'>Status Vence</th>" & _
                        "</tr>")
        Dim miBg As String

        ' The zero-row case has already returned, so this loop runs at least once.
        For x = 0 To Lreports.Dbh.Rows.Count - 1
            miBg = ""
            ' The status text must match exactly. Any other value leaves miBg empty, which yields
            ' a plain "<td class=" with no background on the date and status cells.
            If Lreports.Dbh(6, x).Value = "Vencido" Then
                miBg = "bgcolor='#F76759'"
            ElseIf Lreports.Dbh(6, x).Value = "Por Vencer" Then
                miBg = "bgcolor='#F7A659'"
            End If

            ' The first cell is a 1-based row number; for example, the third row (x = 2) shows 3.
            miImprime.Append("<tr>" & _
                            "<td class='ftit5'>" & (x + 1) & "</td> " & _
                            "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(0, x).Value) & "</td>" & _
                             "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(1, x).Value) & " - " & EncodeCell(Lreports.Dbh(2, x).Value) & "</td>" & _
                             "<td align='right' class='ftit5'>" & EncodeCell(Lreports.Dbh(3, x).Value) & "</td>" & _
                              "<td " & miBg & "class='ftit5'>" & EncodeCell(Lreports.Dbh(5, x).Value) & "</td>" & _
                               "<td " & miBg & "class='ftit5'>" & EncodeCell(Lreports.Dbh(6, x).Value) & "</td>")
            miImprime.Append("</tr>")
        Next
        miImprime.Append("</table>")
        ' Every cell has been read by this point, so Lreports can be released before the string is
        ' returned.
        Lreports.Close()
        Lreports.Dispose()
        Return miImprime.ToString()
    End Function
    ''' <summary>
    ''' Same flow as the product report, but the grid is filled by Rep_LotesAll_List(True, True) and
    ''' its column layout differs: date in 3, status in 4, stock in 5, price in 6.
    ''' </summary>
    Public Function RepWeb_LotesProdVencidos() As String
        If aloma.Rep_LotesAll_List(True, True) = False Then
            Return ""
        End If
        If Lreports.Dbh.RowCount = 0 Then
            Lreports.Close()
            Lreports.Dispose()
            Return ""
        End If
        Dim miImprime As StringBuilder = New StringBuilder()
        miImprime.Length = 0
        miImprime.Append("<h2 style=""color:#039"">LOTES de productos Vencidos o Proximos a Vencer</h2>")
        miImprime.Append("<h5 style=""color:#900"">" & "Existen " & Lreports.Dbh.RowCount & " Lotes vinculados a Productos cuya fecha de vencimiento es Inferior a la fecha de Hoy o su vencimiento esta dentro de un (1) Mes!</h5>")
        Dim x As Integer = 0

        miImprime.Append("<table width=auto border='1'>" & _
                        "<tr>" & _
                        "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>#</th>" & _
                        "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Código</th>" & _
                        "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Producto</th>" & _
                        "<th align='right' scope='col' bgcolor='#CCCCCC' class='ftit4'>Total Existencias</th>" & _
                        "<th align='right' scope='col' bgcolor='#CCCCCC' class='ftit4'>Precio *</th>" & _
                        "<th scope='col' bgcolor='#CCCCCC' class='ftit4'>Fecha Vence</th>" & _
                        "<th scope='col' bgcolor='#CCCCCC' class='ftit4'>Status Vence</th>" & _
                        "</tr>")
        Dim miBg As String

        For x = 0 To Lreports.Dbh.Rows.Count - 1
            miBg = ""
            ' Status is read from column 4 here, not column 6 as in the product report.
            If Lreports.Dbh(4, x).Value = "Vencido" Then
                miBg = "bgcolor='#F76759'"
            ElseIf Lreports.Dbh(4, x).Value = "Por Vencer" Then
                miBg = "bgcolor='#F7A659'"
            End If

            ' Cells are written in the order 0, 1-2, 5, 6, 3, 4, which follows the header order
            ' rather than the grid's column order.
            miImprime.Append("<tr>" & _
                            "<td class='ftit5'>" & (x + 1) & "</td>" & _
                            "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(0, x).Value) & "</td>" & _
                            "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(1, x).Value) & " - " & EncodeCell(Lreports.Dbh(2, x).Value) & "</td>" & _
                              "<td align='right' class='ftit5'>" & EncodeCell(Lreports.Dbh(5, x).Value) & "</td>" & _
                               "<td align='right' class='ftit5'>" & EncodeCell(Lreports.Dbh(6, x).Value) & "</td>" & _
                             "<td " & miBg & "class='ftit5'>" & EncodeCell(Lreports.Dbh(3, x).Value) & "</td>" & _
                              "<td " & miBg & "class='ftit5'>" & EncodeCell(Lreports.Dbh(4, x).Value) & "</td></tr>")
        Next
        miImprime.Append("</table>")
        Lreports.Close()
        Lreports.Dispose()
        Return miImprime.ToString()
    End Function
    ''' <summary>
    ''' No row coloring is applied here; each row copies grid columns 0 to 7 into nine cells, with a
    ''' row number first.
    ''' </summary>
    Public Function RepWeb_ctasPorCobrar() As String
        If aloma.Rep_ClientesCtasPorCobrar_List(1) = False Then
            Return ""
        End If
        If Lreports.Dbh.RowCount = 0 Then
            Lreports.Close()
            Lreports.Dispose()
            Return ""
        End If
        Dim miImprime As StringBuilder = New StringBuilder()
        miImprime.Length = 0
        miImprime.Append("<h2 style=""color:#039"">Documentos Vencidos por Cobrar a Clientes</h2>")
        miImprime.Append("<h5 style=""color:#900"">" & "Existen " & Lreports.Dbh.RowCount & " Documentos con fecha vencimiento superior a la fecha de hoy</h5>")
        Dim x As Integer = 0

        ' Two headers take their currency captions from Mone and Monex1, encoded like data. The
        ' rate header also uses Mone.
        miImprime.Append("<table width=auto border='1'>" & _
                        "<tr>" & _
                        "<th class='ftit4' scope='col'>#</th>" & _
                        "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Vencimiento</th>" & _
                        "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Emisión</th>" & _
                        "<th scope='col' class='ftit4'>Cliente</th>" & _
                        "<th scope='col' align='right' class='ftit4'>Total " & EncodeCell(Mone.ToString) & "</th>" & _
                        "<th scope='col' align='right' class='ftit4'>Total en " & EncodeCell(Monex1.ToString) & "</th>" & _
                        "<th scope='col' align='right' class='ftit4'>Tasa de Cambio " & EncodeCell(Mone.ToString) & "</th>" & _
                        "<th scope='col' class='ftit4'>Nro. Documento</th>" & _
                        "<th scope='col' class='ftit4'>Status</th>" & _
                        "</tr>")
        Dim miBg As String = ""

        For x = 0 To Lreports.Dbh.Rows.Count - 1
            ' Column 4 (document number) is written after columns 5 and 6, so that it lands under
            ' the "Nro. Documento" header.
            miImprime.Append("<tr>" & _
                            "<td class='ftit5'>" & (x + 1) & "</td>" & _
                             "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(0, x).Value) & "</td>" & _
                              "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(1, x).Value) & "</td>" & _
                             "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(2, x).Value) & "</td>" & _
                              "<td align='right' class='ftit5'>" & EncodeCell(Lreports.Dbh(3, x).Value) & "</td>" & _
                               "<td align='right' class='ftit5'>" & EncodeCell(Lreports.Dbh(5, x).Value) & "</td>" & _
                                "<td align='right' class='ftit5'>" & EncodeCell(Lreports.Dbh(6, x).Value) & "</td>" & _
                             "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(4, x).Value) & "</td>" & _
                             "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(7, x).Value) & "</td>")
            miImprime.Append("</tr>")
        Next
        miImprime.Append("</table>")
        Lreports.Close()
        Lreports.Dispose()
        Return miImprime.ToString()
    End Function
    ''' <summary>
    ''' Queries the security log for today's date and lists each entry with its date, time, user,
    ''' machine and description.
    ''' </summary>
    Public Function RepWeb_security() As String
        Dim rDate As Date = Today.Date
        ' The first argument is the two-digit month followed by the four-digit year (July gives
        ' "07" then the year). The second is the full date as dd/MM/yyyy, and the third is an
        ' empty string.
        If aloma.Inf_Seguridad(Format(rDate.Month, "00") & CStr(rDate.Year), Format(rDate.Day, "00") & "/" & Format(rDate.Month, "00") & "/" & CStr(rDate.Year), "") = False Then
            Return ""
        End If
        If Lreports.Dbh.RowCount = 0 Then
            Lreports.Close()
            Lreports.Dispose()
            Return ""
        End If
        Dim miImprime As StringBuilder = New StringBuilder()
        miImprime.Length = 0
        ' The heading date comes from Main.LblFecaja.Text, not from rDate, so it shows whatever
        ' that label holds.
        miImprime.Append("<h2 style=""color:#039"">Informe de Seguridad del día " & EncodeCell(Main.LblFecaja.Text) & "</h2>")
        miImprime.Append("<h5 style=""color:#900"">" & "Notificaciones de seguridad del sistema</h5>")
        Dim x As Integer = 0

        miImprime.Append("<table width=auto border='1'>" & _
                        "<tr>" & _
                        "<th class='ftit4' scope='col'>#</th>" & _
                        "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Fecha</th>" & _
                        "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Hora</th>" & _
                        "<th scope='col' class='ftit4'>Usuario</th>" & _
                        "<th scope='col' class='ftit4'>Equipo</th>" & _
                        "<th scope='col' class='ftit4'>Descripci&oacute;n</th>" & _
                        "</tr>")
        Dim miBg As String = ""
        Dim vencidos As String
        For x = 0 To Lreports.Dbh.Rows.Count - 1
            vencidos = ""
            ' Val turns column 7 into a number; only a value of exactly 1 takes the first branch.
            If Val(Lreports.Dbh(7, x).Value) = 1 Then
                vencidos = "Vencido"
                miBg = "bgcolor='#F76759'"
            Else
                vencidos = "Por Vencer"
                miBg = "bgcolor='#F7A659'"
            End If
            ' Columns 0 to 4 fill the Fecha, Hora, Usuario, Equipo and Descripción cells in grid
            ' order.
            miImprime.Append("<tr>" & _
                            "<td class='ftit5'>" & (x + 1) & "</td> " & _
                             "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(0, x).Value) & "</td>" & _
                              "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(1, x).Value) & "</td>" & _
                             "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(2, x).Value) & "</td>" & _
                              "</td>" & "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(3, x).Value) & "</td>" & _
                             "</td>" & "<td class='ftit5'>" & EncodeCell(Lreports.Dbh(4, x).Value) & "</td>")
            miImprime.Append("</tr>")
        Next
        miImprime.Append("</table>")
        ' Lreports is released here just as in the other reports, after the last row has been
        ' read.
        Lreports.Close()
        Lreports.Dispose()
        Return miImprime.ToString()
    End Function
End Class
