' Handles three actions on a budget (Presupuesto) form whose line items sit in the DBItems grid:
' taking a line back into the entry fields for editing, writing an HTML or PDF copy for e-mail,
' and turning the saved budget into a sales order. Every action reads the grid by fixed column
' positions: 0 quantity, 1 code, 2 description, 4 unit price, 5 line total, 6 tax and 8 line type.
' Sending and converting both stop on an empty grid or a budget with no saved number. Conversion
' runs in order: confirmation, DeterminaElCambio, the Seguro check, then Convertir, which creates
' the order header and adds each row by its type.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Text
Partial Public Class Presupuestos
    Inherits System.Windows.Forms.Form

#Region "Datos Generales"
#End Region

#Region "Crud"
    ''' <summary>
    ''' Takes the row at Slrow out of the grid and puts its data back where it can be edited. Column
    ''' 8 selects the path: 1 reloads a catalogued service, 0 reloads a catalogued product, and 5
    ''' fills the ServicioCtrlS dialog with a free-form line.
    ''' </summary>
    Private Sub ModificarProductoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModificarProductoToolStripMenuItem.Click
        If DBItems.Rows.Count = 0 Then
            Exit Sub
        End If
        ' Both controls are disabled before the row is touched, so neither can act on the row
        ' while it is being edited.
        Btndevol1.Enabled = False
        Tleditprod.Enabled = False
        Dim f5 As Boolean = False
        If Val(DBItems.Item(8, Slrow).Value) = 1 Then
            lbltipe1.Text = "Servicios"
            ' For catalogued lines the code in column 1 is the search key. The matching search
            ' then repopulates the entry fields, and the old quantity is restored afterwards so
            ' that the edit starts from it.
            txtsearch.Text = DBItems.Item(1, Slrow).Value
            BuscarPorServicios(txtsearch.Text)
            txtcant.Text = CDbl(DBItems.Item(0, Slrow).Value)
            txtcant.Focus()
        ElseIf Val(DBItems.Item(8, Slrow).Value) = 0 Then
            lbltipe1.Text = "Productos"
            txtsearch.Text = DBItems.Item(1, Slrow).Value
            BuscarPorProductos(txtsearch.Text, 0)
            txtcant.Text = CDbl(DBItems.Item(0, Slrow).Value)
            txtcant.Focus()
        ElseIf Val(DBItems.Item(8, Slrow).Value) = 5 Then

            ' Column 4 holds the stored unit price and column 6 the tax label. The label is turned
            ' into a numeric rate so the price can be shown to the user with tax included.
            Dim P As Double = CDbl(DBItems.Item(4, Slrow).Value)
            Dim x1 As Double = DevTaxNowValorDbl(DBItems.Item(6, Slrow).Value)
            ' The tax rate is turned into a multiplier by text: a rate of 16 formats as "16.00"
            ' or "16,00", which becomes "1.1600" once its separator is removed. Val reads it as
            ' 1.16, so a price of 100 becomes 116 before rounding to DecTot. The
            ' format has two integer digits, so the rate must stay below 100.
            If YesIva = True Then P = My_Formati(P * (Val("1." & Replace(Replace(Format(x1, "00.00"), ",", ""), ".", ""))), DecTot, 0)

            ' Every field of the free-form dialog comes from the grid row. The tax combo gets the
            ' raw label, and the price gets the value after any tax adjustment.
            ServicioCtrlS.CmbTax.Text = DBItems.Item(6, Slrow).Value
            ServicioCtrlS.TxtCant.Text = CDbl(DBItems.Item(0, Slrow).Value)
            ServicioCtrlS.TxtPrecio.Text = P
            ServicioCtrlS.TxtDescribe.Text = DBItems.Item(2, Slrow).Value
            ServicioCtrlS.TxtCant.Focus()
            f5 = True
            ' The shared search fields are cleared because a free-form line is edited in the
            ' dialog and not through the catalogue search.
            txtcant.Text = "" : txtsearch.Text = ""
        End If
        ' The row is removed whatever its type, and AutosumaFac then recomputes the budget totals
        ' so they no longer include it.
        DBItems.Rows.RemoveAt(Slrow)
        AutosumaFac()
        ' The dialog opens only after the removal and the new totals, so the form totals leave out
        ' the line while it is being edited.
        If f5 = True Then
            ServicioCtrlS.Tag = "p1"
            ServicioCtrlS.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Forwards to the conversion menu item, so the toolbar button goes through the same checks and
    ''' confirmations.
    ''' </summary>
    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        ConvertirEnPedidoDeVentaToolStripMenuItem.PerformClick()
    End Sub

#End Region

    ''' <summary>
    ''' Writes the budget as one HTML page to Ruta_WEB and returns True on success. An empty path
    ''' returns the default False without opening any file, and any exception closes the file and
    ''' returns False.
    ''' </summary>
    Private Function My_Pagina_webPr(Ruta_WEB As String, moned As String) As Boolean

        If Ruta_WEB = "" Then
            Exit Function
        End If

        Try
            Dim trecibo As New StringBuilder

            ' VB file number 1 is fixed and opened for Output, which creates the file or
            ' overwrites it. It has to be closed on every exit path, which is why the Catch closes
            ' it as well.
            FileOpen(1, Ruta_WEB, OpenMode.Output)

            trecibo.Append("<html>")
            trecibo.Append("<head>")
            trecibo.Append("<meta http-equiv=""Content-Type"" content=""text/html; charset=iso-8859-1"">")
            trecibo.Append("<title>Presupuesto " & lblpresupuestonro.Text & "</title>")
            trecibo.Append("</head>")

            trecibo.Append("<body>")

            trecibo.Append("<table border=""1"" cellspacing=""1"" width=""75%"" id=""AutoNumber1"" style=""border-width: 0"" height=""84"">")
            trecibo.Append("<tr>")
            trecibo.Append("<td width=""100%"" style=""border-style: none; border-width: medium"" height=""29"">")
            trecibo.Append("<b><font face=""Arial"" size=""4"">" & NombreEmpresa.ToString & "</font></b></td>")
            trecibo.Append("</tr>")
            trecibo.Append("<tr>")
            trecibo.Append("<td width=""100%"" style=""border-style: none; border-width: medium"" height=""17"">")
            trecibo.Append("<font face=""Arial"">" & RifEmpresa.ToString & "</font></td>")
            trecibo.Append("</tr>")
            trecibo.Append("<tr>")
            trecibo.Append("<td width=""100%"" style=""border-style: none; border-width: medium"" height=""17"">")
            trecibo.Append(DirEmpresa.ToString & "</td>")
            trecibo.Append("</tr>")
            trecibo.Append("<tr>")
            trecibo.Append("<td width=""100%"" style=""border-style: none; border-width: medium"" height=""23"">")
            trecibo.Append("Tele. " & TelEmpresa.ToString & "</td>")
            trecibo.Append("</tr>")
            trecibo.Append(" </tr>")
            trecibo.Append("</table>")
            trecibo.Append("<table border=""1"" cellspacing=""1"" width=""75%"" id=""AutoNumber2"" style=""border-right-width:0; border-top-width:0; border-bottom-width:0"" height=""85"">")
            trecibo.Append("<tr>")
            trecibo.Append(" <td width=""71%"" style=""border-left-style:solid; border-left-width:1; border-right-style:solid; border-right-width:1; border-top-style:solid; border-top-width:1; border-bottom-style:none; border-bottom-width:medium"" height=""33"" align=""left"">")
            ' Only the customer name, RIF, address and item descriptions go through HtmlTexto. The
            ' other values are inserted as they are read.
            trecibo.Append("<p><b><font face=""Arial"" size=""2"">" & HtmlTexto(UCase(TxtNombreCliente.Text)) & "</font></b></td>")
            trecibo.Append("<td width=""29%"" style=""border-right-style:none; border-right-width:medium; border-top-style:none; border-top-width:medium; border-bottom-style:none; border-bottom-width:medium"" height=""33"" align=""right"">")
            trecibo.Append(lbldate.Text & "</td>")
            trecibo.Append("</tr>")
            trecibo.Append("<tr>")
            trecibo.Append("<td width=""71%"" style=""border-left-style:solid; border-left-width:1; border-right-style:solid; border-right-width:1; border-top-style:none; border-top-width:medium; border-bottom-style:none; border-bottom-width:medium"" align=""left"" height=""17"">")
            trecibo.Append("<font face=""Arial"" size=""1"">" & HtmlTexto(UCase(TxtRif.Text)) & "</font></td>")
            trecibo.Append("<td width=""29%"" style=""border-right-style:none; border-right-width:medium; border-top-style:none; border-top-width:medium; border-bottom-style:none; border-bottom-width:medium"" align=""right"" height=""17"">")
            trecibo.Append(" Web Format DordaBex </td>")
            trecibo.Append("</tr>")
            trecibo.Append("<tr>")
            trecibo.Append(" <td width=""71%"" style=""border-left-style:solid; border-left-width:1; border-right-style:solid; border-right-width:1; border-top-style:none; border-top-width:medium; border-bottom-style:solid; border-bottom-width:1"" align=""left"" height=""20"">")
            ' The address is cut to its first 80 characters before escaping, so a long address
            ' cannot widen the header cell.
            trecibo.Append(" <b><font face=""Arial"" size=""1"">" & HtmlTexto(Microsoft.VisualBasic.Left(TxtDir.Text, 80)) & "</font></b></td>")
            trecibo.Append("<td width=""29%"" style=""border-right-style:none; border-right-width:medium; border-top-style:none; border-top-width:medium; border-bottom-style:none; border-bottom-width:medium"" align=""right"" height=""20"">")
            trecibo.Append("<b><font face=""Arial"" size=""4"">Presupuesto N " & lblpresupuestonro.Text & "</font></b></td>")
            trecibo.Append("</tr>")
            trecibo.Append("</table>")


            trecibo.Append("<p>&nbsp;</p>")

            trecibo.Append("<table border=""1"" cellspacing=""1"" width=""75%"" id=""AutoNumber3"" style=""border-width: 1"">")
            trecibo.Append("<tr>")
            trecibo.Append("<td width=""10%"" style=""border-style: none; border-width: medium""><b>")
            trecibo.Append("<font size=""2"" face=""Arial"">Cant</font></b></td>")
            trecibo.Append("<td width=""14%"" style=""border-style: none; border-width: medium""><b>")
            trecibo.Append("<font size=""2"" face=""Arial"">codigo</font></b></td>")
            trecibo.Append("<td width=""43%"" style=""border-style: none; border-width: medium""><b>")
            trecibo.Append("<font size=""2"" face=""Arial"">Descripcion</font></b></td>")
            trecibo.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")
            trecibo.Append("<b><font size=""2"" face=""Arial"">Precio " & Mone.ToString & "</font></b></td>")

            ' The two extra currency columns appear only when the requested currency equals Mone
            ' and that currency's name is not empty. The item rows test the same conditions, so
            ' the header and each row always have the same number of cells.
            If moned.ToString = Mone.ToString Then
                If Monex1.ToString <> "" Then
                    trecibo.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")
                    trecibo.Append("<b><font size=""2"" face=""Arial"">Precio " & Monex1.ToString & "</font></b></td>")
                End If
                If Monex2.ToString <> "" Then
                    trecibo.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")
                    trecibo.Append("<b><font size=""2"" face=""Arial"">Precio " & Monex2.ToString & "</font></b></td>")
                End If
            End If

            trecibo.Append("<td width=""18%"" style=""border-style: none; border-width: medium"" align=""right"">")
            trecibo.Append("<b><font size=""2"" face=""Arial"">Total" & Mone.ToString & "</font><font size=""2"" face=""Arial""> </font></b></td>")
            trecibo.Append("<td width=""4%"" style=""border-style: none; border-width: medium"" align=""right"">")
            trecibo.Append("<font face=""Arial"" size=""2"">IVA</font></td>")
            trecibo.Append("</tr>")
            Dim x As Integer
            With DBItems
                ' Writes one table row per grid row, in grid order. Quantity and code are written
                ' unformatted, while prices and totals pass through My_Formati with DecTot
                ' decimals.
                For x = 0 To .RowCount - 1
                    trecibo.Append("<tr>")
                    trecibo.Append("<td width=""10%"" style=""border-style: none; border-width: medium"">")
                    trecibo.Append("<font face=""Arial"" size=""2"">" & .Item(0, x).Value & "</font></td>")
                    trecibo.Append("<td width=""14%"" style=""border-style: none; border-width: medium"">")
                    trecibo.Append("<font face=""Arial"" size=""2"">" & .Item(1, x).Value & "</font></td>")
                    trecibo.Append("<td width=""43%"" style=""border-style: none; border-width: medium"">")
                    trecibo.Append("<font face=""Arial"" size=""2"">" & HtmlTexto(.Item(2, x).Value) & "</font></td>")
                    ' Column 4 is the unit price in the base currency. Any extra currency cells
                    ' are derived from it, not from the line total.
                    Dim Pra As Double = CDbl(.Item(4, x).Value)

                    trecibo.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")

                    trecibo.Append("<font face=""Arial"" size=""2"">" & My_Formati(Pra, DecTot, 1) & "</font></td>")

                    If moned.ToString = Mone.ToString Then
                        If Monex1.ToString <> "" Then
                            trecibo.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")
                            ' The equivalent price is computed by LTmonedaCH from the collection
                            ' exchange rate of Monex1, which DevMonedaValorcambioDeCobroDBL
                            ' returns, and then formatted like the base price.
                            trecibo.Append("<font face=""Arial"" size=""2"">" & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex1.ToString), Pra, Monex1.ToString), DecTot, 1) & "</font></td>")
                        End If
                        If Monex2.ToString <> "" Then
                            trecibo.Append("<td width=""15%"" style=""border-style: none; border-width: medium"" align=""right"">")
                            trecibo.Append("<font face=""Arial"" size=""2"">" & My_Formati(LTmonedaCH(DevMonedaValorcambioDeCobroDBL(Monex2.ToString), Pra, Monex2.ToString), DecTot, 1) & "</font></td>")
                        End If
                    End If

                    trecibo.Append("<td width=""18%"" style=""border-style: none; border-width: medium"" align=""right"">")
                    trecibo.Append("<font face=""Arial"" size=""2"">" & My_Formati(CDbl(.Item(5, x).Value), DecTot, 1) & "</font></td>")
                    trecibo.Append("<td width=""4%"" style=""border-style: none; border-width: medium"" align=""right"">")
                    trecibo.Append("<font face=""Arial"" size=""2"">" & .Item(6, x).Value & "</font></td>")
                    trecibo.Append("</tr>")
                Next
            End With

            trecibo.Append("</table>")
            trecibo.Append("<p>&nbsp;</p>")
            trecibo.Append("<table border=""1"" cellspacing=""1"" width=""75%"" id=""AutoNumber4"" style=""border-width: 1"">")
            trecibo.Append("<tr>")
            trecibo.Append("<td width=""70%"" style=""border-style: none; border-width: medium"" align=""right"">")
            ' The totals block takes its numbers from the form labels and not from the grid. It is
            ' therefore only as current as the last recomputation of those labels.
            trecibo.Append("<b><font face=""Arial"" size=""2"">Sub Total " & moned & "</font></b></td>")
            trecibo.Append("<td width=""30%"" style=""border-style: none; border-width: medium"" align=""right"">")
            trecibo.Append("<b><font size=""2"" face=""Arial"">" & My_Formati(LBLSUBtotal.Text, DecTot, 1) & "</font></b></td>")
            trecibo.Append("</tr>")
            trecibo.Append("<tr>")
            trecibo.Append("<td width=""70%"" style=""border-style: none; border-width: medium"" align=""right"">")
            ' The tax caption joins the country tax name, the rate shown in lbliva and the
            ' currency, for example a rate of 16 giving "16 %".
            trecibo.Append("<b><font face=""Arial"" size=""2"">" & IVApais.ToString & " " & Trim(lbliva.Text) & " % " & moned & "</font></b></td>")
            trecibo.Append("<td width=""30%"" style=""border-style: none; border-width: medium"" align=""right"">")
            trecibo.Append("<b><font size=""2"" face=""Arial"">" & My_Formati(lblimpuestos.Text, DecTot, 1) & "</font></b></td>")
            trecibo.Append("</tr>")
            trecibo.Append("<tr>")
            trecibo.Append("<td width=""100%"" style=""border-style: none; border-width: medium"" align=""right"">")
            ' The grand total is copied as shown in LbltotalventaClon, without going through
            ' My_Formati.
            trecibo.Append("<b><font face=""Arial"" size=""5"">" & LbltotalventaClon.Text & "</font></b></td>")
            trecibo.Append("</tr>")
            trecibo.Append("</table>")

            trecibo.Append("<p>&nbsp;</p>")
            trecibo.Append("<p>&nbsp;</p>")
            trecibo.Append("<p>&nbsp;</p>")
            trecibo.Append(" </body>")
            trecibo.Append(" </html>")

            ' The whole document goes out in a single PrintLine call as one line of text, followed
            ' by a line break.
            PrintLine(1, trecibo.ToString)

            FileClose(1)

            Return True
        Catch ex As Exception
            FileClose(1)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Escapes the four HTML-significant characters so that user text cannot change the page
    ''' markup. The ampersand is replaced first, otherwise the entities added afterwards would be
    ''' escaped a second time: "A&lt;B" becomes "A&amp;lt;B" and not "A&amp;amp;lt;B". A Nothing or
    ''' DBNull value is converted to an empty string.
    ''' </summary>
    Private Function HtmlTexto(ByVal valor As Object) As String
        Dim s As String = Convert.ToString(valor)
        Return s.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
    End Function

    ''' <summary>
    ''' Creates the budget PDF and opens the mail form with it attached. The budget must have lines
    ''' and a saved number, because the number is part of the file name.
    ''' </summary>
    Private Sub EnviarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnviarToolStripMenuItem.Click
        If DBItems.RowCount = 0 Then
            Exit Sub
        End If
        If Val(lblpresupuestonro.Text) = 0 Then
            MsgBox("¡Debe guardar el Presupuesto antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Pedido sin número")
            Exit Sub
        End If
        ' The same path, RutaLocal plus "Presupuesto <number>.pdf", is built for creating,
        ' checking and attaching the file. A change to the name must be made in all three places.
        If (MyPagina_PDF(RutaLocal.ToString & "Presupuesto " & lblpresupuestonro.Text & ".pdf")) = True Then

            ' Besides a True result from MyPagina_PDF, the file must exist on disk before the mail
            ' form is opened.
            If My.Computer.FileSystem.FileExists(RutaLocal.ToString & "Presupuesto " & lblpresupuestonro.Text & ".pdf") Then
                ' The recipient is filled in only when the customer has an e-mail address.
                ' Otherwise the field keeps whatever the mail form already held.
                If TxtEmail.Text <> "" Then
                    enviarcorreo.txtrecip.Text = TxtEmail.Text
                End If
                enviarcorreo.TextBox1.Text = "Presupuesto de " & NombreEmpresa.ToString
                enviarcorreo.TextBox2.Text = RutaLocal.ToString & "Presupuesto " & lblpresupuestonro.Text & ".pdf"
                ' The message body lists the budget number, the company name, RIF and phone, the
                ' budget message and the seller, one item per line.
                enviarcorreo.TextBox3.Text = "Envio de presupuesto " & lblpresupuestonro.Text & vbNewLine & NombreEmpresa.ToString & vbNewLine & _
                                                                      RifEmpresa.ToString & vbNewLine & _
                                                                      TelEmpresa.ToString & vbNewLine & _
                                                                      MensajePre.ToString & vbNewLine & _
                                                                      "Vendedor: " & LblSealsOne.Text
                enviarcorreo.txtrecip.Focus()
                enviarcorreo.ShowDialog()

            Else
                MsgBox("Imposible enviar este archivo", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Error de Datos")
            End If
        Else
            MsgBox("No se pudo preparar el archivo", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Error al preparar")
        End If
    End Sub

    ''' <summary>
    ''' Checks the same preconditions as sending, then shows the price-adjustment notice and asks
    ''' for a Yes/No confirmation. Only a Yes answer continues.
    ''' </summary>
    Private Sub ConvertirEnPedidoDeVentaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConvertirEnPedidoDeVentaToolStripMenuItem.Click
        If DBItems.Rows.Count = 0 Then
            Exit Sub
        End If
        If Val(lblpresupuestonro.Text) = 0 Then
            MsgBox("¡Debe guardar el Presupuesto antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Pedido sin número")
            Exit Sub
        End If
        MsgBox("¡Si el precio de algún ítem es inferior a los precios registrados en el inventario, el precio se ajustará al precio 1 del inventario!", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Advertencia de conversión a venta")
        Dim Rta As Int16 = MsgBox("¿Seguro que desea convertir en pedido de venta?", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.ApplicationModal, "Convertir a Ventas >")
        If Rta = MsgBoxResult.No Then
            Exit Sub
        End If
        ' DeterminaElCambio runs before the authorisation prompt, and its result is used later by
        ' Convertir.
        DeterminaElCambio()
        ' HrespA is cleared before Seguro so that a True value left over from an earlier check
        ' cannot let this conversion through. The conversion continues only if Seguro leaves
        ' HrespA set to True.
        HrespA = False
        Seguro(87, "Presupuesto " & lblpresupuestonro.Text & " por " & Mone.ToString & " " & Lbltotalventa.Text)
        If HrespA = False Then
            Exit Sub
        End If
        Convertir()
    End Sub

    ''' <summary>
    ''' Creates a sales order from the grid. It reserves a number, writes the order header with the
    ''' total, and then adds every row according to its type, counting the rows that fail.
    ''' </summary>
    Private Sub Convertir()
        Dim I As Integer
        ' A returned number of 0 means no order number could be reserved, so nothing is written.
        Dim NUMER As Integer = AumentarNumbers("i"c)
        If NUMER = 0 Then
            Exit Sub
        End If
        ' The header total is taken from Lbltotalventa. When the selected currency is not the base
        ' currency Mone, the total is converted with that currency's collection rate before it is
        ' stored.
        Dim EnTC As Double = CDbl(Lbltotalventa.Text)
        Dim ElValorCambio As Double = DevMonedaValorcambioDeCobroDBL(CmbTipoMoneda.Text)
        If CmbTipoMoneda.Text <> Mone.ToString Then
            EnTC = PriceInDifMoneyUPS(EnTC, ElValorCambio)
        End If
        ' The header is written before any line. If it fails, the method stops and no line is
        ' added. The empty strings and zeros fill header fields that a converted budget does not
        ' supply.
        If CrearelIndicedePedidos(Val(NUMER), Trim(Main.LblFecaja.Text), EnTC, YoSoy, 0, Val(lblidcl.Text), TxtNombreCliente.Text.ToUpper, TxtRif.Text, TxtDir.Text, TxtTel.Text, "", Val(lblvendId.Text), 0, 0, "", "", "", "", "", "", "", "", 0) = False Then
            MsgBox("¡Error grave al crear Pedido (" & NUMER & ")! ", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Error desconocido")
            Exit Sub
        End If
        Dim nocontrol As Integer
        With DBItems
            For I = 0 To .RowCount - 1
                ' Blank or non-numeric batch and price cells are normalised in the grid itself
                ' before the CDbl calls below read them. Without this, a blank cell would make
                ' CDbl throw in the middle of the loop, after the header and earlier lines had
                ' already been written.
                If Not IsNumeric(.Item(16, I).Value) Then .Item(16, I).Value = 0
                If Not IsNumeric(.Item(10, I).Value) Then
                    ' Column 10 without a number also sets column 9, the value read as VenceP, to
                    ' "N/A", so both cells are replaced together.
                    .Item(9, I).Value = "N/A"
                    .Item(10, I).Value = 0
                End If
                Dim TempPre As Double = CDbl(.Item(4, I).Value)

                Dim TempImp As Double = 0.0#
                Dim tme As Byte = Val(.Item(8, I).Value)
                Dim CantTemp As Double = CDbl(.Item(0, I).Value)
                Dim LoteP As Double = CDbl(.Item(16, I).Value)
                Dim CodeP As String = CStr(.Item(1, I).Value)
                Dim TipoP As Byte = Val(.Item(17, I).Value)
                Dim AlmaP As Integer = Val(.Item(12, I).Value)
                Dim SdepsP As Integer = Val(.Item(13, I).Value)
                Dim DeposP As String = CStr(.Item(14, I).Value)
                Dim LocalP As String = CStr(.Item(15, I).Value)
                Dim VenceP As String = CStr(.Item(9, I).Value)
                Dim TpresioP As Double = CDbl(.Item(10, I).Value)
                ' Type 1 lines are added as catalogued services, type 5 lines as free-form
                ' services with description, tax and the values in columns 7 and 11, and every
                ' other type as products with their storage details.
                If tme = 1 Then
                    If Not IncluirInServicios(NUMER, CodeP, TempPre, CantTemp, LoteP) Then nocontrol += 1
                ElseIf tme = 5 Then
                    If Not IncluirInServiciosF5(NUMER, CodeP, CStr(.Item(2, I).Value), TempPre, CStr(.Item(6, I).Value), CStr(.Item(7, I).Value), CStr(.Item(11, I).Value), CantTemp, LoteP) Then nocontrol += 1
                Else
                    If Not IncluirInProductos(NUMER, CodeP, TempPre, CantTemp, LoteP, VenceP, TpresioP, DeposP, LocalP, SdepsP, AlmaP, TipoP) Then nocontrol += 1
                End If
            Next
        End With
        ' The count of failed rows decides the message. If every row failed, an error is shown,
        ' although the order header already exists. Otherwise the order number is reported,
        ' together with the number of rows left unconverted when that number is above zero.
        If nocontrol = DBItems.RowCount Then
            MsgBox("¡No se pudieron convertir ninguno de los productos a pedido de Venta!", MsgBoxStyle.Exclamation + MsgBoxStyle.ApplicationModal, "Error al Convertir a ventas")
        Else
            Dim msgcont As String = Nothing
            If nocontrol > 0 Then msgcont = "Productos sin Convertir " & nocontrol
            MsgBox("Convertido Satisfactoriamente en Pedido # " & NUMER & vbNewLine & msgcont, MsgBoxStyle.Information + MsgBoxStyle.ApplicationModal, "Convertir a ventas")
        End If
    End Sub

#Region "DESIGNER"

#End Region

End Class
