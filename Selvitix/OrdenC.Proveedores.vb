' Builds the HTML printout of a purchase order and handles the supplier lookup, item entry,
' currency switching and keyboard navigation for the OrdenC form. The item grid db1 ties these
' together. PrepararColumnas fixes 14 columns by index. Yesadd appends rows in that layout.
' AlgodeChange rewrites the cost and subtotal columns when the currency changes, and
' MyPagina_webPr reads the same indexes to print. The currency conversion relies on
' cmbtipomenda.Tag holding the previous currency, and DeterminaElCambio only updates the Tag after
' converting. The supplier lookup shares the form-level MyCommand, MyAdapter, MyData and CoN
' objects with other queries, so it resets them before use.
Imports System.Text

Partial Public Class OrdenC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the order to the file at Ruta_WEB through one HTM_print object. StarHTM creates the
    ''' file, a series of PrintHTM calls append blocks, and EndtHTM finishes it. The result is True
    ''' only when both StarHTM and EndtHTM succeed. An empty path or a failed StarHTM falls through
    ''' to the Boolean default, False.
    ''' </summary>
    Private Function MyPagina_webPr(ByVal Ruta_WEB As String) As Boolean

        ' Exit Function here returns False, the default for a Boolean function.
        If Ruta_WEB = "" Then Exit Function

        Dim Crea_html As New HTM_print


        Dim StarHT As Boolean = Crea_html.StarHTM(Ruta_WEB) 'crear el documento en el disco

        If StarHT = True Then

            'Si se creo el archivo existosamente, escribir el texto dentro de el

            Dim cabezera As New StringBuilder
            ' The StringBuilder is reused as a scratch buffer for each block, so its Length is
            ' reset to zero before each new block is built.
            cabezera.Length = 0
            cabezera.Append("<p><strong>" + NombreEmpresa.ToString + "</strong><br />")
            cabezera.Append(IDpais.ToString + ": <strong>" + RifEmpresa.ToString + "</strong><br />")
            cabezera.Append("Dirección: <strong>" + DirEmpresa.ToString + "</strong><br />")
            cabezera.Append("Teléfono: <strong>" + TelEmpresa.ToString + "</strong></p>")

            ' The company header goes in as ready-made markup with an empty second argument, while
            ' the order number and date below are passed with "span".
            Crea_html.PrintHTM(cabezera.ToString, "", 0, False, "")

            Crea_html.PrintHTM("Orden de Compra " + Me.lblordennro.Text, "span", 1, True, "<br />")

            Crea_html.PrintHTM("Fecha de Orden " + Me.lbldate.Text, "span", 2, False, "<br />")


            ' Clears the company header text so the items table starts from an empty buffer.
            cabezera.Length = 0

            cabezera.Append("<table width=100% border='1'>")
            ' Builds nine header cells that line up with the nine cells written per row below.
            ' Grid column 3 is not printed, and column 10 appears under the IVApais heading.
            cabezera.Append("<tr><th bgcolor='#FCCBC6'  scope='col'>" + "#" + "</th><th bgcolor='#FCCBC6' align='right' scope='col'>" + "Cantidad" + "</th><th bgcolor='#FCCBC6'  scope='col'>" + "Código" + "</th><th bgcolor='#FCCBC6'  scope='col'>" + "Descripción" + "</th><th bgcolor='#FCCBC6'  scope='col'>" + "Presentación" + "</th><th bgcolor='#FCCBC6' align='right' scope='col'>" + "Costo " & Me.lblmonelo.Text & "</th><th bgcolor='#FCCBC6' align='right' scope='col'>" + "Sub Total " & Me.lblmonelo.Text + "</th><th bgcolor='#FCCBC6' align='right' scope='col'>" + IVApais.ToString + "</th><th bgcolor='#FCCBC6'scope='col'>" + "Tipo" + "</th></tr>")


            Dim c As Integer = 0
            ' One table row per grid row, numbered from 1 by c + 1. An empty grid prints only the
            ' header and the subtotal row.
            For c = 0 To Me.db1.Rows.Count - 1
                cabezera.Append("<tr>")
                cabezera.Append("<td>" & c + 1 & "</td><td align='right'>" & db1.Item(0, c).Value & "</td>")
                cabezera.Append("<td>" & db1.Item(1, c).Value & "</td>")
                ' The description is HTML-encoded after Convert.ToString, so a Nothing value
                ' becomes an empty cell and markup characters in the text display literally.
                cabezera.Append("<td>" & System.Web.HttpUtility.HtmlEncode(Convert.ToString(db1.Item(2, c).Value)) & "</td>")
                cabezera.Append("<td>" & db1.Item(4, c).Value & "</td>")
                cabezera.Append("<td align='right'>" & db1.Item(5, c).Value & "</td>")
                cabezera.Append("<td align='right'>" & db1.Item(6, c).Value & "</td>")
                ' Column 10 holds the tax percentage that Yesadd stores from DevTaxNowValorDbl.
                cabezera.Append("<td align='right'>" & db1.Item(10, c).Value & "</td>")
                ' Column 7 holds the unit name Yesadd takes from CmbUni; Mone is appended after
                ' it.
                cabezera.Append("<td>" & db1.Item(7, c).Value & " " & Mone.ToString & "</td>")
                cabezera.Append("</tr>")

            Next
            ' The totals row keeps the nine-cell layout: the label sits in the fourth cell and
            ' LBLSUBtotal in the seventh, under the Sub Total heading.
            cabezera.Append("<tr><td>&nbsp;</td><td>&nbsp;</td><td>&nbsp;</td><td align='right'><strong>" & "Sub Total " & Me.lblmonelo.Text & "</strong></td><td>&nbsp;</td><td>&nbsp;</td><td align='right'><strong>" & Me.LBLSUBtotal.Text & "</strong></td><td>&nbsp;</td><td>&nbsp;</td></tr>")
            cabezera.Append("</table>")
            Crea_html.PrintHTM(cabezera.ToString, "", 0, False, "<br />")

            ' The item count comes from the grid's RowCount. The total quantity is read from the
            ' form label rather than recomputed here.
            Crea_html.PrintHTM(CStr(Me.db1.RowCount) & " Items en Orden de Compra!", "span", 2, True, "<br />")

            Crea_html.PrintHTM(Me.lbltotalarticulos.Text & " Cantidades totales en Orden de Compra!", "span", 2, True, "<br />")


            ' Summary table of label and value pairs taken straight from the form: currency,
            ' subtotal, the two withholdings, tax and total, with the total highlighted.
            cabezera.Length = 0
            cabezera.Append("<table table width=100% border='1'>")
            cabezera.Append("<tr><td align='right'>" + "Moneda" + "</td><td align='right'>" + Me.lblmonelo.Text + "</td></tr>")
            cabezera.Append("<tr><td align='right'>" + Me.Label1.Text + "</td><td align='right'>" + Me.LBLSUBtotal.Text & "</td></tr>")
            cabezera.Append("<tr><td align='right'>" + Me.Label18.Text + "</td><td align='right'>" + Me.lblivaretbs.Text + "</td></tr>")
            cabezera.Append("<tr><td align='right'>" + Me.Label26.Text + "</td><td align='right'>" + Me.lblislrbs.Text + "</td></tr>")
            cabezera.Append("<tr><td align='right'>" + Me.Label8.Text & " " & Me.lbliva.Text + "</td><td align='right'>" + Me.lblimpuestos.Text + "</td></tr>")
            cabezera.Append("<tr><td bgcolor='#FCCBC6' align='right'><strong>" + Me.Label5.Text + "</strong></td><td bgcolor='#FCCBC6' align='right'><strong>" + Me.lbltotalventa.Text + "</strong></td></tr>")
            cabezera.Append("</table>")

            Crea_html.PrintHTM(cabezera.ToString, "", 0, False, "")
            Crea_html.PrintHTM("Forma de Pago ", "span", 2, True, "<br />")
            Crea_html.PrintHTM(Me.cmbmedio.Text + " Referencia: " + Me.txtref.Text + ", Detalles: " + Me.txtdetails.Text, "span", 3, True, "<br />")

            'finalizar impresión
            If Crea_html.EndtHTM Then

                Return True

            Else

                Return False

            End If

        End If
    End Function


    ''' <summary>
    ''' Fills the supplier fields from the first row in proveedores whose srif equals bfind,
    ''' hyphens removed from both, so an ID typed with or without hyphens matches. An empty bfind,
    ''' a failed connection or an error returns False.
    ''' </summary>
    Friend Function LocalProveedores(ByVal bfind As String) As Boolean

        If bfind = "" Then

            ' Returns the Boolean default, False, without touching the database.
            Exit Function

        End If

        ' A connection is opened for every lookup, and both the success and the error path below
        ' close it.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then

            Return False

        End If

        MyData = New DataTable

        MyCommand.Connection = CoN
        ' Hyphens are stripped on both sides, so "J-1234-5" and "J12345" match. The value is
        ' passed as a parameter, not spliced into the SQL text.
        MyCommand.CommandText = "select sproid, snombre, srif, stelefono, sdireccion, scorreo from proveedores where replace(srif,'-','') = @bfind;"
        ' MyCommand is shared with other queries, so its old parameters are cleared first;
        ' otherwise a second @bfind would be added.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", Replace(bfind, "-", ""))

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)

            Dim c As Boolean = False

            ' If several suppliers share the same ID once hyphens are removed, only the first row
            ' returned is used.
            If MyData.Rows.Count > 0 Then

                Me.txtprov.Text = MyData.Rows(0)("snombre").ToString
                Me.txtrifprov.Text = MyData.Rows(0)("srif").ToString
                Me.txttelef.Text = MyData.Rows(0)("stelefono").ToString
                ' Val followed by CStr turns sproid into plain number text; a non-numeric value
                ' becomes "0".
                Me.txtidprov.Text = CStr(Val(MyData.Rows(0)("sproid").ToString))
                Me.txtdir.Text = MyData.Rows(0)("sdireccion").ToString
                Me.txtmail.Text = MyData.Rows(0)("scorreo").ToString
                c = True

            End If

            ' Closes the connection before returning whether or not a row was found. The Catch
            ' block also closes it and turns any exception into False.
            CN_Close(CoN)
            Return c
        Catch mye As Exception

            CN_Close(CoN)
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Pressing Enter in the ID box runs the lookup. An empty box does nothing. A match moves focus
    ''' to the currency combo; no match shows a message naming the IDpais label and keeps focus in
    ''' the ID box.
    ''' </summary>
    Private Sub Txtrifprov_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrifprov.KeyPress
        If e.KeyChar = Chr(13) Then
            If Me.txtrifprov.Text = "" Then

                Exit Sub

            Else
                If LocalProveedores(txtrifprov.Text) = True Then


                    Me.cmbtipomenda.Focus()

                Else

                    MsgBox("¡No existe el proveedor solicitado con el " + IDpais.ToString + " " + txtrifprov.Text, MsgBoxStyle.Exclamation, "Proveedor no encontrado")
                    Me.txtrifprov.Focus()

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Enter key steps through the supplier fields in the order name, address, e-mail, phone.
    ''' </summary>
    Private Sub Txtprov_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtprov.KeyPress
        If e.KeyChar = Chr(13) Then

            Me.txtdir.Focus()

        End If


    End Sub

    Private Sub Txtdir_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar = Chr(13) Then

            Me.txtmail.Focus()

        End If


    End Sub

    Private Sub Txtmail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmail.KeyPress
        If e.KeyChar = Chr(13) Then

            Me.txttelef.Focus()

        End If


    End Sub

    Private Sub Txttelef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttelef.KeyPress
        If e.KeyChar = Chr(13) Then

            If Me.cmbtipomenda.Enabled = True Then
                Me.Cmbtipoproducto.Focus()
            Else

                Me.cmbtipomenda.Focus()

            End If

        End If


    End Sub

    ''' <summary>
    ''' Each GotFocus and LostFocus pair below paints the control light green while it has focus and
    ''' restores the standard window color when focus leaves.
    ''' </summary>
    Private Sub cmbmedio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmedio.GotFocus

        Me.cmbmedio.BackColor = Color.LightGreen

    End Sub

    Private Sub cmbmedio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbmedio.LostFocus

        Me.cmbmedio.BackColor = System.Drawing.SystemColors.Window

    End Sub

    Private Sub Txtref_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtref.GotFocus

        Me.txtref.BackColor = Color.LightGreen

    End Sub

    Private Sub Txtref_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtref.LostFocus

        Me.txtref.BackColor = System.Drawing.SystemColors.Window

    End Sub

    Private Sub Txtdetails_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdetails.GotFocus

        Me.txtdetails.BackColor = Color.LightGreen

    End Sub

    Private Sub Txtdetails_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdetails.LostFocus

        Me.txtdetails.BackColor = System.Drawing.SystemColors.Window

    End Sub

    Private Sub Txtconcepto_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtconcepto.GotFocus

        Me.txtconcepto.BackColor = Color.LightGreen

    End Sub

    Private Sub Txtconcepto_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtconcepto.LostFocus

        Me.txtconcepto.BackColor = System.Drawing.SystemColors.Window

    End Sub

    Private Sub pxiva_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pxiva.GotFocus

        Me.pxiva.BackColor = Color.LightGreen

    End Sub

    Private Sub pxiva_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles pxiva.LostFocus

        Me.pxiva.BackColor = System.Drawing.SystemColors.Window

    End Sub

    ''' <summary>
    ''' Despite the Txtprecio names, these two handlers are wired to txtcosto by their Handles
    ''' clauses.
    ''' </summary>
    Private Sub Txtprecio_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcosto.GotFocus

        Me.txtcosto.BackColor = Color.LightGreen


    End Sub

    Private Sub Txtprecio_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcosto.LostFocus

        Me.txtcosto.BackColor = System.Drawing.SystemColors.Window

    End Sub

    ''' <summary>
    ''' Selects any existing quantity so that typing replaces it. An empty box skips the selection
    ''' and is only highlighted.
    ''' </summary>
    Private Sub Txtcant_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.GotFocus
        If Me.txtcant.Text = "" Then

        Else
            Me.txtcant.SelectionStart = 0
            Me.txtcant.SelectionLength = Len(txtcant.Text)

        End If
        Me.txtcant.BackColor = Color.LightGreen

    End Sub

    Private Sub Txtcant_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcant.LostFocus

        Me.txtcant.BackColor = System.Drawing.SystemColors.Window

    End Sub

    ''' <summary>
    ''' The Enter key steps through the payment fields: payment method, reference, details, then the
    ''' currency combo.
    ''' </summary>
    Private Sub cmbmedio_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbmedio.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.txtref.Focus()

        End If


    End Sub

    Private Sub Txtref_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtref.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.txtdetails.Focus()

        End If
    End Sub

    Private Sub Txtdetails_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdetails.KeyPress
        If e.KeyChar = Chr(13) Then
            Me.cmbtipomenda.Focus()

        End If
    End Sub

    ''' <summary>
    ''' A period or comma is first passed through Cambiadecimales. After that, only digits,
    ''' Backspace, Enter, comma and period are kept; any other key has its KeyChar replaced with
    ''' Nothing instead of the typed character.
    ''' </summary>
    Private Sub Txtivaret_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtivaret.KeyPress
        If e.KeyChar = Chr(46) Or e.KeyChar = Chr(44) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        End If

        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, vbCr, Chr(44), Chr(46)

            Case Else
                e.KeyChar = Nothing

        End Select
        ' Enter moves on to the second withholding box.
        If e.KeyChar = Chr(13) Then
            Me.txtislr.Focus()

        End If
    End Sub


    ''' <summary>
    ''' Same key filter as txtivaret; here Enter moves focus to the toolbar.
    ''' </summary>
    Private Sub Txtislr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtislr.KeyPress
        If e.KeyChar = Chr(46) Or e.KeyChar = Chr(44) Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

        End If

        Select Case e.KeyChar
            Case "0" To "9", ControlChars.Back, vbCr, Chr(44), Chr(46)

            Case Else
                e.KeyChar = Nothing

        End Select
        If e.KeyChar = Chr(13) Then
            Me.ToolStrip1.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Relabels the "existing item" checkbox for products or services and then sends focus to the
    ''' search box.
    ''' </summary>
    Private Sub ShowOpcion()

        If Me.Cmbtipoproducto.Text = "Productos" Then

            chkexiste.Text = "Producto Existente"

        Else
            chkexiste.Text = "Servicio Existente"

        End If

        Me.txtsearch.Focus()

    End Sub
    ''' <summary>
    ''' Once the form is first displayed, focus starts in the supplier ID box.
    ''' </summary>
    Private Sub orden_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Me.txtrifprov.Focus()

    End Sub


    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click

        Me.Close()
        Me.Dispose()

    End Sub

    ''' <summary>
    ''' The toolbar exit button reuses the menu item's Click handler, which closes and disposes the
    ''' form.
    ''' </summary>
    Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
        Me.SalirToolStripMenuItem.PerformClick()

    End Sub

    ''' <summary>
    ''' Enter on the currency combo moves to the product-type combo.
    ''' </summary>
    Private Sub cmbtipomenda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipomenda.KeyPress
        If e.KeyChar = Chr(13) Then

            Me.Cmbtipoproducto.Focus()

        End If
    End Sub
    ''' <summary>
    ''' Runs only when the user changes the selection while the combo has focus, so selections set
    ''' from code do not convert the grid.
    ''' </summary>
    Private Sub cmbtipomenda_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtipomenda.SelectedIndexChanged

        If cmbtipomenda.Focused Then
            DeterminaElCambio()

        End If

    End Sub
    ''' <summary>
    ''' The order of steps matters. AlgodeChange reads Tag as the old currency, so Tag is set to the
    ''' new currency only afterwards. Setting it first would make AlgodeChange exit without
    ''' converting.
    ''' </summary>
    Private Sub DeterminaElCambio()

        lblmonelo.Text = cmbtipomenda.Text
        Label2.Text = cmbtipomenda.Text
        AlgodeChange()
        cmbtipomenda.Tag = cmbtipomenda.Text

    End Sub
    ''' <summary>
    ''' Always retitles the cost and subtotal columns. If the old currency in Tag equals the new
    ''' selection, it converts nothing. Otherwise each row's cost (column 5) and subtotal (column 6)
    ''' are converted and written back, and the totals are recomputed.
    ''' </summary>
    Private Sub AlgodeChange()

        db1.Columns(5).HeaderText = "Costo " + cmbtipomenda.Text
        db1.Columns(6).HeaderText = "Sub Total " + cmbtipomenda.Text

        If cmbtipomenda.Tag = cmbtipomenda.Text Then

            Exit Sub

        End If

        Dim c As Integer = 0
        Dim cosn As Double
        Dim To1n As Double
        For c = 0 To Me.db1.RowCount - 1

            If IsNumeric(db1.Item(5, c).Value) Then
                cosn = db1.Item(5, c).Value
            End If

            If IsNumeric(db1.Item(6, c).Value) Then
                To1n = db1.Item(6, c).Value
            End If


            ' Maps the old currency to 1 for Monex1, 2 for Monex2 and 0 for anything else.
            ' DevMonedaSTR turns this number back into a currency name for the rate lookup.
            Dim monedaactual As Integer = 0

            If cmbtipomenda.Tag = Monex1.ToString Then

                monedaactual = 1

            Else

                If cmbtipomenda.Tag = Monex2.ToString Then

                    monedaactual = 2

                Else

                    monedaactual = 0

                End If

            End If
            ' When the old currency is Mone, values go only through PriceInDifMoneyDownS with the
            ' rate of the new currency. If the new currency is neither Monex1 nor Monex2, the
            ' values are left unchanged.
            If cmbtipomenda.Tag = Mone.ToString Then
                '$

                If cmbtipomenda.Text = Monex1.ToString Then

                    cosn = PriceInDifMoneyDownS(cosn, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    To1n = PriceInDifMoneyDownS(To1n, DevMonedaValorcambioInternaDBL(Monex1.ToString))


                Else

                    If cmbtipomenda.Text = Monex2.ToString Then
                        cosn = PriceInDifMoneyDownS(cosn, DevMonedaValorcambioInternaDBL(Monex2.ToString))
                        To1n = PriceInDifMoneyDownS(To1n, DevMonedaValorcambioInternaDBL(Monex2.ToString))

                    End If

                End If
            Else
                'bs o moneda 1 o moneda 2

                cosn = PriceInDifMoneyUPS(cosn, DevMonedaValorcambioInternaDBL(DevMonedaSTR(monedaactual)))
                ' When the old currency is not Mone, values first go through PriceInDifMoneyUPS
                ' with the old currency's rate. They then go through PriceInDifMoneyDownS only if
                ' the new currency is Monex1 or Monex2.
                To1n = PriceInDifMoneyUPS(To1n, DevMonedaValorcambioInternaDBL(DevMonedaSTR(monedaactual)))

                If cmbtipomenda.Text = Monex1.ToString Then

                    cosn = PriceInDifMoneyDownS(cosn, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                    To1n = PriceInDifMoneyDownS(To1n, DevMonedaValorcambioInternaDBL(Monex1.ToString))


                Else

                    If cmbtipomenda.Text = Monex2.ToString Then
                        cosn = PriceInDifMoneyDownS(cosn, DevMonedaValorcambioInternaDBL(Monex2.ToString))
                        To1n = PriceInDifMoneyDownS(To1n, DevMonedaValorcambioInternaDBL(Monex2.ToString))

                    End If

                End If


            End If

            ' Converted values are stored as text formatted by My_Formati with DecTot decimals,
            ' the same format Yesadd uses.
            db1.Item(5, c).Value = My_Formati(cosn, DecTot, 1)
            db1.Item(6, c).Value = My_Formati(To1n, DecTot, 1)

        Next


        ' Recomputes the order totals from the rewritten columns.
        SumaOrden()

    End Sub

    ''' <summary>
    ''' Reuses the search menu item's Click handler.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.BuscarToolStripMenuItem.PerformClick()

    End Sub
    ''' <summary>
    ''' Defines the 14 grid columns, keyed "0" to "13". Yesadd, AlgodeChange and MyPagina_webPr
    ''' address them by position, so inserting or reordering a column would shift every one of those
    ''' reads and writes. Columns 8, 9, 11, 12 and 13 carry data but are hidden.
    ''' </summary>
    Private Sub PrepararColumnas()
        'preparar columnas de la grilla
        Me.db1.Columns.Clear()

        '0
        Me.db1.Columns.Add("0", "Cantidad")
        '1
        Me.db1.Columns.Add("1", "Código")
        '2 
        Me.db1.Columns.Add("2", "Descripción")
        '3 
        Me.db1.Columns.Add("3", IVApais.ToString)

        '4
        Me.db1.Columns.Add("4", "Presentación")


        '5
        Me.db1.Columns.Add("5", "Costo " + Mone.ToString)

        '6
        Me.db1.Columns.Add("6", "Sub Total " + Mone.ToString)
        '7
        Me.db1.Columns.Add("7", "Tipo")
        '8
        Me.db1.Columns.Add("8", "CCE")
        '9
        Me.db1.Columns.Add("9", "Qty")
        '10
        Me.db1.Columns.Add("10", "VTax")

        '11
        Me.db1.Columns.Add("11", "Empty")
        '12
        Me.db1.Columns.Add("12", "PR")

        '13
        Me.db1.Columns.Add("13", "check")

        ' Right-aligns the quantity, cost, subtotal and per-package quantity columns.
        Me.db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.db1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Me.db1.Columns(8).Width = 80

        Me.db1.Columns(2).Width = 200
        Me.db1.Columns(2).Width = 200

        Me.db1.Columns(8).Visible = False

        Me.db1.Columns(9).Visible = False

        Me.db1.Columns(11).Visible = False


        Me.db1.Columns(12).Visible = False

        Me.db1.Columns(13).Visible = False

        ' Removes all rows and then recomputes the totals, so the labels match the empty grid.
        Me.db1.Rows.Clear()
        SumaOrden()

    End Sub

    ''' <summary>
    ''' As with the currency combo, only a change made while the combo has focus relabels the
    ''' checkbox and moves focus.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmbtipoproducto.SelectedIndexChanged

        If Me.Cmbtipoproducto.Focused = True Then

            ShowOpcion()

        Else


        End If

    End Sub


    ''' <summary>
    ''' Checks the inputs in this order: concept present, quantity numeric, cost numeric, cost not
    ''' zero, quantity not zero. At the first failure it focuses that field and exits. Only then
    ''' does it check for a duplicate code and add the row.
    ''' </summary>
    Private Function Yesadd() As Boolean


        If Me.txtconcepto.Text = "" Then

            Me.txtconcepto.Focus()

            Exit Function

        End If


        If Not IsNumeric(txtcant.Text) Then


            Me.txtcant.Focus()

            Exit Function

        Else

        End If

        If Not IsNumeric(Me.txtcosto.Text) Then


            Me.txtcosto.Focus()

            Exit Function

        End If

        If CDbl(Me.txtcosto.Text) = 0 Then

            MsgBox("¿Olvidaste definir el Costo en " + Me.cmbtipomenda.Text + "?", MsgBoxStyle.Exclamation, "Costo no establecido")
            Me.txtcosto.Focus()

            Exit Function

        End If

        If CDbl(Me.txtcant.Text) = 0 Then

            MsgBox("¿Olvidaste definir la cantidad en " + CmbUni.Text + "?", MsgBoxStyle.Exclamation, "Cantidad Inválida")
            Me.txtcant.Focus()

            Exit Function

        End If

        Dim ArtReep As Boolean

        Dim chet As Short

        chet = 0

        ' chet is 1 for services and 0 otherwise. It is passed to ComprobarCodigO and stored in
        ' hidden column 8.
        If Me.Cmbtipoproducto.Text = "Servicios" Then

            chet = 1

        Else

            chet = 0

        End If

        ArtReep = ComprobarCodigO(Me.lblsearch.Text, chet)

        ' ComprobarCodigO returning False means this code is already in the order, so no row is
        ' added.
        If ArtReep = False Then

            MsgBox("¡Ya existe este " + Cmbtipoproducto.Text + " (" + Me.lblsearch.Text + ") en la Orden de Compras!", MsgBoxStyle.Exclamation, "Producto Repetido")


        Else

            Dim porcentajeiva As Double = DevTaxNowValorDbl(Me.pxiva.Text)

            ' The subtotal is quantity times cost: for example, 3 × 12.50 gives 37.50 before
            ' formatting.
            Dim subtot As Double = CDbl(Me.txtcant.Text) * CDbl(Me.txtcosto.Text)

            ' The per-package quantity is 1 when the chosen unit equals the packaging. Otherwise
            ' it is read from lblqtyempaque, and a zero reading is forced back to 1. For example,
            ' a label showing 12 with a different unit stores 12 in column 9.
            Dim qtyempaque As Double = 1
            If CmbUni.Text = Cmbempaque.Text Then

            Else
                qtyempaque = CDbl(lblqtyempaque.Text)
            End If

            If qtyempaque = 0 Then

                qtyempaque = 1

            End If

            ' Fills the columns in order: quantity, code, concept, tax code, packaging, formatted
            ' cost, formatted subtotal, unit, chet, per-package quantity, tax percentage, an empty
            ' value, then "0" and "0" for the last two hidden columns.
            db1.Rows.Add(Me.txtcant.Text, Me.lblsearch.Text, Me.txtconcepto.Text, Me.pxiva.Text, Me.Cmbempaque.Text, My_Formati(CDbl(Me.txtcosto.Text), DecTot, 1), My_Formati(subtot, DecTot, 1), Me.CmbUni.Text, chet, qtyempaque, porcentajeiva, "", "0", "0")

            ' Updates the totals, clears the entry fields and returns focus to the search box for
            ' the next item.
            SumaOrden()

            clear1()

            Me.txtsearch.Clear()
            Me.txtsearch.Focus()

        End If

    End Function

    ''' <summary>
    ''' Enter strips apostrophes from the search text, then branches on products or services. With
    ''' "existing" checked, it looks the item up and moves to the cost box on success. Unchecked, it
    ''' clears the item fields and moves to the concept box so a new item can be typed in.
    ''' </summary>
    Private Sub Txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        If e.KeyChar = Chr(13) Then


            Me.txtsearch.Text = Replace(txtsearch.Text, "'", "")


            If Me.Cmbtipoproducto.Text = "Productos" Then

                If Me.chkexiste.CheckState = CheckState.Checked Then

                    If BuscarPorProductosOC(Me.txtsearch.Text) Then

                        Me.txtcosto.Focus()

                    End If

                Else

                    LimpiarCamposProd()

                    Me.txtconcepto.Focus()

                End If

            Else


                If Me.chkexiste.CheckState = CheckState.Checked Then

                    If BuscarPorServiciosOC(Me.txtsearch.Text) Then

                        Me.txtcosto.Focus()

                    End If

                Else

                    LimpiarCamposProd()

                    Me.txtconcepto.Focus()

                End If
            End If
        End If
    End Sub

End Class
