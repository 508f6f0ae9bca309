' Builds a daily notifications-and-alerts HTML page and opens it in an embedded browser window.
' RepNoticiasfind starts an HTML file through HTM_print and writes version and license notices, a
' program-date warning and a count of stored orders with committed items. It then writes one table
' for each ReportsAll list call that returns True, reading that section's rows from Lreports.Dbh,
' and closes and disposes Lreports before the next call. The page is displayed only if the file is
' finished successfully. PreparaVirtualGrid separately resets an in-memory DataGridView to a
' chosen number of numbered, empty columns.
Imports MySql.Data.MySqlClient

Partial Public Class Espreports
    Dim amores As New Prod_listados
    ''' <summary>
    ''' Report helper whose list methods decide which alert sections appear; each one is called
    ''' inside an If, and on True the section reads its count and rows from Lreports.Dbh.
    ''' </summary>
    Dim aloma As New ReportsAll

    ''' <summary>
    ''' Grid built in code rather than placed on the form, held per instance and reshaped by
    ''' PreparaVirtualGrid.
    ''' </summary>
    Dim VirtualGrid As New DataGridView
    ''' <summary>
    ''' Rebuilds the grid with ilo + 1 columns, because the loop runs from 0 to ilo inclusive; for
    ''' ilo = 3 it gets four columns with headers list0 to list3, and a negative ilo leaves no
    ''' columns at all.
    ''' </summary>
    Sub PreparaVirtualGrid(ilo As Integer)
        VirtualGrid.Columns.Clear()
        Dim i As Integer
        For i = 0 To ilo
            ' The Integer i is converted to the column name, so names run "0", "1", … while the
            ' header text carries the list prefix.
            VirtualGrid.Columns.Add(i, "list" & i)
        Next
        VirtualGrid.Rows.Clear()
        ' Setting AllowUserToAddRows to 0 (False) keeps the blank new-row placeholder out of the
        ' grid, so the row count matches only rows added in code.
        VirtualGrid.AllowUserToAddRows = 0
    End Sub

#Region "oficialcalss"

    ''' <summary>
    ''' Writes every section into one file in a fixed order, so the page always reads version,
    ''' license, date, orders, stock, expiry, lots, receivables and payables from top to bottom.
    ''' </summary>
    Friend Sub RepNoticiasfind()
        ' With Ltrue = 0 and LdemoX = 2 the free-demo variant builds the notices instead, and
        ' nothing below runs.
        If Ltrue = 0 And LdemoX = 2 Then
            RepNoticiasfindDemoFree()
            Exit Sub
        End If

        Dim i As Integer = 0
        Dim Vweb As New HTM_print
        ' The file name joins RifEmpresa, a space and the first two characters of LblFecaja, then
        ' removes every "/" and "-"; for RifEmpresa "J-123" and a date starting "05/" the file is
        ' RutaLocal & "Update\tdnwJ123 05.htm", with the space kept.
        Dim ArcHtm As String = RutaLocal.ToString & "Update\tdnw" & Replace(Replace(RifEmpresa.ToString & " " & Left(Main.LblFecaja.Text, 2), "/", ""), "-", "") & ".htm"
        ' StarHTM reports whether the file could be started; on False the method returns before
        ' writing or showing anything.
        Dim vartem As Boolean = Vweb.StarHTM(ArcHtm)

        If vartem = False Then
            Exit Sub
        End If

        Vweb.PrintHTM("Notificaciones y Alertas del día " & Main.LblFecaja.Text, "span", 1, True, "<br />")

        Vweb.PrintHTM("Versión del Programa Sistemas DordaBex - Selvitix ", "span", 3, True, "")
        Vweb.PrintHTM("1.1.35", "span", 1, True, "<br />")

        If Ltrue Then
            ' The three Val results are concatenated as text, "1" & "1" & "35" giving "1135",
            ' which is then converted to the Integer 1135; being positive, it selects the
            ' up-to-date messages.
            Dim versionN As Integer = (Val("1") & Val("1") & Val("35"))
            If versionN > 0 Then
                Vweb.PrintHTM("Versión Actualizada del Programa", "span", 5, False, "<br />")
                Vweb.PrintHTM("Para conocer los ultimos cambios de esta versión visite <a href=""http://www.dordabex.com"">www.dordabex.com</a>", "span", 5, False, "<br />")
            Else
                Vweb.PrintHTM("REQUIERE ACTUALIZACION!!!!!", "span", 2, False, "<br />")
                Vweb.PrintHTM("Es necesaria la Actualización el programa a la versión " & versionN, "span", 2, False, "<br />")
                Vweb.PrintHTM("Puede descargar la ultima versión desde <a href=""http://www.dordabex.com"">www.dordabex.com</a>", "span", 5, True, "<br />")
            End If

        Else
            ' Without Ltrue, LdemoX = 1 adds the 30-day demo sentence; any other value prints only
            ' the license-purchase notice, both under the same image taken from the Ayuda folder
            ' below RutaLocal.
            If LdemoX = 1 Then
                Vweb.PrintHTM("<img src=""" & RutaLocal.ToString & "/Ayuda/pi0.png"" align=""top"">", "span", 3, True, "<br />")

                Vweb.PrintHTM("Usted está disfrutando de Sistemas DordaBex - Selvitix  en versión DEMOSTRATIVA de 30 días.", "span", 3, False, "<br />")
                Vweb.PrintHTM("Adquiera su Licencia Original de Sistemas DordaBex - Selvitix  al mejor precio.", "span", 3, False, "<br />")

                Vweb.PrintHTM("Contacte a su distribuidor de confianza o consulte a traves de <a href=""http://www.dordabex.com"">www.dordabex.com</a>", "span", 5, True, "<br />")
            Else

                Vweb.PrintHTM("<img src=""" & RutaLocal.ToString & "/Ayuda/pi0.png"" align=""top"">", "span", 3, True, "<br />")
                Vweb.PrintHTM("Adquiera su Licencia Original de Sistemas DordaBex - Selvitix  al mejor precio.", "span", 3, False, "<br />")

                Vweb.PrintHTM("Contacte a su distribuidor de confianza o consulte a traves de <a href=""http://www.dordabex.com"">www.dordabex.com</a>", "span", 5, True, "<br />")
            End If
        End If

        ' The alert appears when the two date labels on Main differ; the advice depends on
        ' lblestado, asking to finish and restart the day only when it reads "Iniciado", otherwise
        ' just to start it.
        If Main.LblFecaja.Text <> Main.Lblfecat.Text Then

            Vweb.PrintHTM("<br />Alerta en fecha del Programa", "span", 3, True, "<br />")
            If Main.lblestado.Text = "Iniciado" Then
                Vweb.PrintHTM("La fecha de la computadora no coincide con la fecha del programa, debe finalizar e iniciar el día", "span", 2, True, "<br />")
            Else
                Vweb.PrintHTM("Debe iniciar el día", "span", 2, True, "<br />")
            End If
        End If

        ' Only a positive count of stored orders with committed products produces the warning;
        ' zero adds nothing to the page.
        Dim cantPedidos As Integer = BuscarPedidosConProductos()
        If cantPedidos > 0 Then
            Vweb.PrintHTM("<br />Pedidos Almacenados con productos comprometidos", "span", 3, True, "<br />")
            Vweb.PrintHTM("Existen " & cantPedidos & " Pedidos que contienen productos o servicios comprometidos del inventario, es necesario abrir esos pedidos y delvolverlos o facturarlos!", "span", 2, True, "<br />")
        End If

        ' Section written only when the list call with 0 returns True; the count and every row
        ' come from Lreports.Dbh as it stands right after that call.
        If aloma.Rep_Product_VenceAgota_list(0) Then
            Vweb.PrintHTM("<br />Existen productos agotados", "span", 3, True, "<br />")
            Vweb.PrintHTM("Existen " & Lreports.Dbh.RowCount & " Productos que alcanzaron la existencia agotada!", "span", 2, True, "<br />")

            Dim xi As Integer = 0
            Vweb.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            Dim xVarT As String = "<th class='ftit4' scope='col'>#</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Código</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Descripcón y Departamento</th>" &
                    "<th scope='col' align='right' class='ftit4'>Existencia Actual</th>" &
                    "<th scope='col' align='right' class='ftit4'>Existencia Minima</th>"
            Vweb.PrintHTM(xVarT, "tr", 0, False, "")
            xi = 0
            ' Columns 0 to 4 are read in order: code, description and department joined by " - ",
            ' current stock and minimum stock; xi + 1 gives a 1-based row number.
            For xi = 0 To Lreports.Dbh.Rows.Count - 1
                Dim xVar As String = "<td class='ftit5'>" & xi + 1 & "</td>" &
                    " <td class='ftit5'>" & Lreports.Dbh.Item(0, xi).Value & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(1, xi).Value & " - " & Lreports.Dbh.Item(2, xi).Value & "</td>" &
                    "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(3, xi).Value & "</td>" &
                    "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(4, xi).Value & "</td>"
                Vweb.PrintHTM(xVar, "tr", 0, False, "")
            Next
            Vweb.PrintHTM("</tr></table>", "", 0, False, "")
            ' Lreports is closed and disposed after each table, before the next report call in
            ' this method runs.
            Lreports.Close()
            Lreports.Dispose()
        End If
        ' Same pattern with argument 1, listing products whose expiry date has passed or falls
        ' within a month, per the section heading.
        If aloma.Rep_Product_VenceAgota_list(1) Then
            Vweb.PrintHTM("<br />Existen productos Vencidos o Proximos a Vencer", "span", 3, True, "<br />")
            Vweb.PrintHTM("Existen " & Lreports.Dbh.RowCount & " Productos cuya fecha de vencimiento es Inferior a la fecha de Hoy o su vencimiento esta dentro de un (1) Mes!", "span", 2, True, "<br />")

            Dim xi As Integer = 0
            Vweb.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            Dim xVarT As String = "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>#</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Código</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Descripcón y Departamento</th>" &
                    "<th scope='col' align='right' bgcolor='#CCCCCC' class='ftit4'>Existencia</th>" &
                    "<th scope='col' bgcolor='#CCCCCC' class='ftit4'>Fecha Vence</th>" &
                    "<th scope='col' bgcolor='#CCCCCC' class='ftit4'>Status Vence</th>"
            Vweb.PrintHTM(xVarT, "tr", 0, False, "")

            Dim xParam As String = ""
            xi = 0
            For xi = 0 To Lreports.Dbh.Rows.Count - 1
                ' Column 6 holds the expiry status: "Vencido" gets a red background and "Por
                ' Vencer" an orange one, applied to both the date cell (column 5) and the status
                ' cell.
                If Lreports.Dbh.Item(6, xi).Value = "Vencido" Then
                    xParam = "bgcolor='#F76759'"
                ElseIf Lreports.Dbh.Item(6, xi).Value = "Por Vencer" Then
                    xParam = "bgcolor='#F7A659'"
                End If

                Dim xVar As String = "<td class='ftit5'>" & xi + 1 & "</td>" &
                    " <td class='ftit5'>" & Lreports.Dbh.Item(0, xi).Value & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(1, xi).Value & " - " & Lreports.Dbh.Item(2, xi).Value & "</td>" &
                    "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(3, xi).Value & "</td>" &
                    "<td " & xParam & "class='ftit5'>" & Lreports.Dbh.Item(5, xi).Value & "</td>" &
                    "<td " & xParam & "class='ftit5'>" & Lreports.Dbh.Item(6, xi).Value & "</td>"

                Vweb.PrintHTM(xVar, "tr", 0, False, "")
            Next
            Vweb.PrintHTM("</tr></table>", "", 0, False, "")
            Lreports.Close()
            Lreports.Dispose()
        End If

        ' Lot-level expiry section, called with both flags True; each lot row is colored by its
        ' own status.
        If aloma.Rep_LotesAll_List(True, True) Then
            Vweb.PrintHTM("<br />Existen LOTES de productos Vencidos o Proximos a Vencer", "span", 3, True, "<br />")
            Vweb.PrintHTM("Existen " & Lreports.Dbh.RowCount & " Lotes de Productos cuya fecha de vencimiento es Inferior a la fecha de Hoy o su vencimiento esta dentro de un (1) Mes!", "span", 2, True, "<br />")

            Dim xi As Integer = 0
            Vweb.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            Dim xVarT As String = "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>#</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Código</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Producto</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Lote Nro.</th>" &
                    "<th align='right' scope='col' bgcolor='#CCCCCC' class='ftit4'>Precio *</th>" &
                    "<th scope='col' align='right' bgcolor='#CCCCCC' class='ftit4'>Total Existencias</th>" &
                    "<th scope='col' bgcolor='#CCCCCC' class='ftit4'>Fecha Vence</th>" &
                    "<th scope='col' bgcolor='#CCCCCC' class='ftit4'>Status Vence</th>"
            Vweb.PrintHTM(xVarT, "tr", 0, False, "")


            xi = 0
            For xi = 0 To Lreports.Dbh.Rows.Count - 1
                ' xParam is reset for every row here, so a lot whose status is neither value gets
                ' no background color.
                Dim xParam As String = ""
                If Lreports.Dbh.Item(4, xi).Value = "Vencido" Then
                    xParam = "bgcolor='#F76759'"
                ElseIf Lreports.Dbh.Item(4, xi).Value = "Por Vencer" Then
                    xParam = "bgcolor='#F7A659'"
                End If

                ' Cells are printed out of source order to match the header: code 0, product 1,
                ' lot 2, price 6, total stock 5, then expiry date 3 and status 4.
                Dim xVar As String = "<td class='ftit5'>" & xi + 1 & "</td>" &
                    " <td class='ftit5'>" & Lreports.Dbh.Item(0, xi).Value & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(1, xi).Value & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(2, xi).Value & "</td>" &
                    "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(6, xi).Value & "</td>" &
                    "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(5, xi).Value & "</td>" &
                    "<td " & xParam & "class='ftit5'>" & Lreports.Dbh.Item(3, xi).Value & "</td>" &
                    "<td " & xParam & "class='ftit5'>" & Lreports.Dbh.Item(4, xi).Value & "</td>"

                Vweb.PrintHTM(xVar, "tr", 0, False, "")
            Next
            Vweb.PrintHTM("</tr></table>", "", 0, False, "")
            Lreports.Close()
            Lreports.Dispose()
        End If

        ' Receivables section for clients, written only when the list call with 1 returns True;
        ' the headers include the currency names held in Mone and Monex1.
        If aloma.Rep_ClientesCtasPorCobrar_List(1) Then
            Vweb.PrintHTM("<br />Existen Documentos Vencidos por Cobrar a Clientes", "span", 3, True, "<br />")
            Vweb.PrintHTM("Existen " & Lreports.Dbh.RowCount & " Documentos con fecha vencimiento superior a la fecha de hoy!", "span", 2, True, "<br />")

            Dim xi As Integer = 0
            Vweb.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            Dim xVarT As String = "<tr><th class='ftit4' scope='col'>#</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Vencimiento</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Emisión</th>" &
                    "<th scope='col' class='ftit4'>Cliente</th>" &
                    "<th scope='col' align='right' class='ftit4'>Total " & Mone.ToString & "</th>" &
                    "<th scope='col' align='right' class='ftit4'>Total en " & Monex1.ToString & "</th>" &
                    "<th scope='col' align='right' class='ftit4'>Tasa de Cambio " & Mone.ToString & "</th>" &
                    "<th scope='col' class='ftit4'>Nro. Documento</th>" &
                    "<th scope='col' class='ftit4'>Status</th></tr>"
            Vweb.PrintHTM(xVarT, "tr", 0, False, "")
            xi = 0
            For xi = 0 To Lreports.Dbh.Rows.Count - 1
                Dim xParam As String
                ' Cells are written as 0, 1, 2, 3, 5, 6, 4, 7 so the two totals and the exchange
                ' rate (3, 5, 6) sit together and the document number (4) follows them, matching
                ' the header order.
                xParam = "<td class='ftit5'>" & xi + 1 & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(0, xi).Value & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(1, xi).Value & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(2, xi).Value & "</td>" &
                    "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(3, xi).Value & "</td>" &
                    "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(5, xi).Value & "</td>" &
                    "<td align='right' class='ftit5'>" & Lreports.Dbh.Item(6, xi).Value & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(4, xi).Value & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(7, xi).Value & "</td>"
                Vweb.PrintHTM(xParam, "tr", 0, False, "")
            Next
            Vweb.PrintHTM("</tr></table>", "", 0, False, "")
            Lreports.Close()
            Lreports.Dispose()
        End If

        ' Payables section for suppliers, built the same way with argument 1 and a shorter column
        ' set.
        If aloma.Rep_ProveedoresCtasPorPagar_list(1) Then
            Vweb.PrintHTM("<br />Existen Documentos Vencidos por Pagar a Proveedores", "span", 3, True, "<br />")
            Vweb.PrintHTM("Existen " & Lreports.Dbh.RowCount & " Documentos con fecha vencimiento superior a la fecha de hoy!", "span", 2, True, "<br />")

            Dim xi As Integer = 0
            Vweb.PrintHTM("<table width=auto border='1'>", "", 0, False, "")
            Dim xVarT As String = "<th class='ftit4' scope='col'>#</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Vencimiento</th>" &
                    "<th bgcolor='#CCCCCC' class='ftit4' scope='col'>Emisión</th>" &
                    "<th scope='col' class='ftit4'>Cliente</th>" &
                    "<th scope='col' align='right' class='ftit4'>Total " & Mone.ToString & "</th>" &
                    "<th scope='col' class='ftit4'>Nro. Documento</th>"
            Vweb.PrintHTM(xVarT, "tr", 0, False, "")
            xi = 0
            For xi = 0 To Lreports.Dbh.Rows.Count - 1
                Dim xParam As String
                ' Columns 0 to 4 are read in source order: due date, issue date, party, total in
                ' Mone and document number.
                xParam = "<td class='ftit5'>" & xi + 1 & "</td>" &
                    " <td class='ftit5'>" & Lreports.Dbh.Item(0, xi).Value & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(1, xi).Value & "</td>" &
                    "<td class='ftit5'>" & Lreports.Dbh.Item(2, xi).Value & "</td>" &
                    "</td><td align='right' class='ftit5'>" & Lreports.Dbh.Item(3, xi).Value & "</td>" &
                    "</td><td class='ftit5'>" & Lreports.Dbh.Item(4, xi).Value & "</td>"
                Vweb.PrintHTM(xParam, "tr", 0, False, "")
            Next
            Vweb.PrintHTM("</tr></table>", "", 0, False, "")
            Lreports.Close()
            Lreports.Dispose()
        End If

        ' EndtHTM finishes the file; only when it returns True is ArcHtm loaded into web1's
        ' browser, EsconderBarra called with False and the window opened as an MDI child of Main.
        If Vweb.EndtHTM Then

            web1.Text = "Notificaciones y Alertas"
            web1.EsconderBarra(False)
            web1.wbro1.Navigate(ArcHtm)
            web1.MdiParent = Main
            web1.Show()


        End If
    End Sub


#End Region
End Class
