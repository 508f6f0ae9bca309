' Computes and shows the sale prices of the service being edited on the iServicios form, and
' handles the form's small input, search, print and export actions. CalculoPreciosVenta keeps four
' markup percentages and four prices in step, in either direction, from the cost in
' lblCostoOtrMoney and the tax rate. CalcularVmonedas converts that cost and the four prices into
' the service's currency with an exchange rate. Lomuestraaqui shows the tax-inclusive or
' tax-exclusive value as a tooltip when the pointer rests on a price label. Every value lives as
' text in the form's controls, so each method checks it with IsNumeric or resets it to 0 before
' reading it with CDbl. While cmdsalvar is enabled (editing), the search, export, print and
' currency-replication actions do nothing, and price calculation runs only then.
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports System.ComponentModel
Partial Public Class iServicios
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only while editing, with a service code and a positive cost. Otherwise it leaves every
    ''' field as it is. The branch depends on which boxes are read-only: either the percentages
    ''' drive the prices, or the typed prices drive the percentages.
    ''' </summary>
    Private Sub CalculoPreciosVenta()
        If cmdsalvar.Enabled = False Then
            Exit Sub
        End If
        If txtcode.Text = "" Then
            Exit Sub
        End If
        ' IsNumeric is checked before CDbl, so an empty or non-numeric cost exits quietly instead
        ' of throwing.
        If Not IsNumeric(lblCostoOtrMoney.Text) Then Exit Sub
        If CDbl(lblCostoOtrMoney.Text) <= 0 Then Exit Sub

        Dim valiva As Double = 0
        ' With YesIva off, valiva stays 0. The factor text becomes "1.0000", which reads as 1, so
        ' prices and percentages are computed without tax.
        If YesIva Then
            valiva = CDbl(txteiva1.Text)
        End If
        llenarceldasIva()

        ' Forward mode: the prices are locked and the percentages are editable, so each price is
        ' the cost marked up by DevPrecioVal and then multiplied by the tax factor.
        If txtprecio1.ReadOnly = True And txtpr1.ReadOnly = False Then
            ' The percentage is normalised by Reemplazardecimales first. If it still isn't
            ' numeric, the percentage, price and converted label are all reset to 0, so the CDbl
            ' below can't throw.
            txtpr1.Text = Reemplazardecimales(txtpr1.Text)
            If Not IsNumeric(txtpr1.Text) Then
                txtpr1.Text = 0
                txtprecio1.Text = 0
                lblpreciop1.Text = 0
            End If
            If CDbl(txtpr1.Text) > 0.0 Then
                ' The tax factor is built as text so Val can read it: Format gives "16.00" or
                ' "16,00" depending on culture, the dot or comma is dropped, and "1." is put in
                ' front. For example, 16 gives "1.1600", which reads as 1.16. A rate of 5 gives
                ' "05.00", which reads as 1.05. The
                ' result is only right for rates from 0 to 99.99, and any third decimal is rounded
                ' away.
                txtprecio1.Text = My_Formati(DevPrecioVal(CDbl(lblCostoOtrMoney.Text), CDbl(txtpr1.Text), "+") * Val("1." + Replace(Replace(Format(valiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                ' The converted label uses the exchange rate of the currency chosen in
                ' cmbmonedappal, applied to the price just written in txtprecio1.
                lblpreciop1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio1.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(cmbmonedappal.Text)))), DecTot, 0)
            Else
                ' A zero or negative percentage gives a zero price instead of a marked-down one.
                txtprecio1.Text = 0
            End If

                ' Levels 2 to 4 repeat level 1 step for step, each using its own trio of controls.
                ' A change to one level's formula must be made in all four.
                txtpr2.Text = Reemplazardecimales(txtpr2.Text)
                If Not IsNumeric(txtpr2.Text) Then
                    txtpr2.Text = 0
                    txtprecio2.Text = 0
                    lblpreciop2.Text = 0
                End If
                If CDbl(txtpr2.Text) > 0.0 Then
                txtprecio2.Text = My_Formati(DevPrecioVal(CDbl(lblCostoOtrMoney.Text), CDbl(txtpr2.Text), "+") * Val("1." + Replace(Replace(Format(valiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                lblpreciop2.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio2.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(cmbmonedappal.Text)))), DecTot, 0)
                Else
                    txtprecio2.Text = 0
                End If

            txtpr3.Text = Reemplazardecimales(txtpr3.Text)
            If Not IsNumeric(txtpr3.Text) Then
                txtpr3.Text = 0
                txtprecio3.Text = 0
                lblpreciop3.Text = 0
            End If
            If CDbl(txtpr3.Text) > 0.0 Then
                txtprecio3.Text = My_Formati(DevPrecioVal(CDbl(lblCostoOtrMoney.Text), CDbl(txtpr3.Text), "+") * Val("1." + Replace(Replace(Format(valiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                lblpreciop3.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio3.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(cmbmonedappal.Text)))), DecTot, 0)
            Else
                txtprecio3.Text = 0
            End If

            txtpr4.Text = Reemplazardecimales(txtpr4.Text)
            If Not IsNumeric(txtpr4.Text) Then
                txtpr4.Text = 0
                txtprecio4.Text = 0
                lblpreciop4.Text = 0
            End If
            If CDbl(txtpr4.Text) > 0.0 Then
                txtprecio4.Text = My_Formati(DevPrecioVal(CDbl(lblCostoOtrMoney.Text), CDbl(txtpr4.Text), "+") * Val("1." + Replace(Replace(Format(valiva, "00.00"), ",", ""), ".", "")), DecTot, 0)
                lblpreciop4.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio4.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(cmbmonedappal.Text)))), DecTot, 0)
            Else
                txtprecio4.Text = 0
            End If
        Else ' Si el porcentaje de ganancia esta en ReadOnly
            ' Reverse mode: the price is the input. The converted label is refreshed before the
            ' zero check, so a zero price also shows as a converted zero.
            txtprecio1.Text = Reemplazardecimales(txtprecio1.Text)
            If Not IsNumeric(txtprecio1.Text) Then
                txtprecio1.Text = 0
                txtpr1.Text = 0
                lblpreciop1.Text = 0
            End If
            lblpreciop1.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio1.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(cmbmonedappal.Text)))), DecTot, 1)
            If CDbl(txtprecio1.Text) > 0.0 Then
                ' Dividing by the tax factor strips tax from the price before the markup is found.
                ' For example, 116 at a rate of 16 gives 116 / 1.16 = 100, and DevPorcent compares
                ' that 100 with the cost.
                Dim preconiva As Double = CDbl(txtprecio1.Text) / Val("1." + Replace(Replace(Format(valiva, "00.00"), ",", ""), ".", ""))
                txtpr1.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text), preconiva)
            Else
                ' A zero or negative price sets the percentage to 0 without calling DevPorcent.
                txtpr1.Text = 0
            End If


            txtprecio2.Text = Reemplazardecimales(txtprecio2.Text)
            If Not IsNumeric(txtprecio2.Text) Then
                txtprecio2.Text = 0
                txtpr2.Text = 0
                lblpreciop2.Text = 0
            End If
            lblpreciop2.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio2.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(cmbmonedappal.Text)))), DecTot, 1)
            If CDbl(txtprecio2.Text) > 0.0 Then
                Dim preconiva As Double = CDbl(txtprecio2.Text) / Val("1." + Replace(Replace(Format(valiva, "00.00"), ",", ""), ".", ""))
                txtpr2.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text), preconiva)
            Else
                txtpr2.Text = 0
            End If


            txtprecio3.Text = Reemplazardecimales(txtprecio3.Text)
            If Not IsNumeric(txtprecio3.Text) Then
                txtprecio3.Text = 0
                txtpr3.Text = 0
                lblpreciop3.Text = 0
            End If
            lblpreciop3.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio3.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(cmbmonedappal.Text)))), DecTot, 1)
            If CDbl(txtprecio3.Text) > 0.0 Then
                Dim preconiva As Double = CDbl(txtprecio3.Text) / Val("1." + Replace(Replace(Format(valiva, "00.00"), ",", ""), ".", ""))
                txtpr3.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text), preconiva)
            Else
                txtpr3.Text = 0
            End If

            txtprecio4.Text = Reemplazardecimales(txtprecio4.Text)
            If Not IsNumeric(txtprecio4.Text) Then
                txtprecio4.Text = 0
                txtpr4.Text = 0
                lblpreciop4.Text = 0
            End If
            lblpreciop4.Text = My_Formati(PriceInDifMoneyUPS(CDbl(txtprecio4.Text), DevMonedaValorcambioInternaDBL(DevMonedaSTR(DevMonedaID(cmbmonedappal.Text)))), DecTot, 1)
            If CDbl(txtprecio4.Text) > 0.0 Then
                Dim preconiva As Double = CDbl(txtprecio4.Text) / Val("1." + Replace(Replace(Format(valiva, "00.00"), ",", ""), ".", ""))
                txtpr4.Text = DevPorcent(CDbl(lblCostoOtrMoney.Text), preconiva)
            Else
                txtpr4.Text = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Searching is blocked while editing, so a loaded record can't be replaced mid-edit. Only the
    ''' Enter key starts a search.
    ''' </summary>
    Private Sub Txtsearch_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If e.KeyChar = Chr(13) Then
            ' Quotes, slashes and backslashes are removed and dots become commas before the text
            ' reaches FindServicio. For example, "12.5/A'" becomes "12,5A".
            txtsearch.Text = Replace(Replace(Replace(Replace(txtsearch.Text, "'", ""), "/", ""), "\", ""), ".", ",")
            FindServicio(Trim(txtsearch.Text))
        End If
    End Sub

    ''' <summary>
    ''' These toolbar buttons reuse the menu items' handlers through PerformClick, so each action's
    ''' logic exists in one place.
    ''' </summary>
    Private Sub btnrevisar_Click(sender As System.Object, e As System.EventArgs) Handles btnrevisar.Click
        ModificarYAgregarToolStripMenuItem.PerformClick()
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Showhelp1("inv_servicios", "")
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Prepares the two cost-percentage amounts. A non-numeric invoice cost is replaced by the full
    ''' cost, and non-numeric percentages are reset to 0 along with their amounts.
    ''' </summary>
    Public Sub PreparaCostos()

        If Not IsNumeric(lblCostoOtrMoney.Text) Then Exit Sub

        If Not IsNumeric(txtcostfact.Text) Then txtcostfact.Text = lblCostoOtrMoney.Text

        If Not IsNumeric(txtprcosto1.Text) Then
            txtprcosto1.Text = 0
            lblprcosto1.Text = 0
        End If
        If Not IsNumeric(txtprcosto2.Text) Then
            txtprcosto2.Text = 0
            lblprcosto2.Text = 0
        End If


        ' Amounts are computed only when the invoice cost is below the full cost. A copied cost
        ' from the line above makes the two equal, so the labels keep their current values.
        If CDbl(txtcostfact.Text) < CDbl(lblCostoOtrMoney.Text) Then
            ' Format "00.00" then CDbl rounds the percentage to two decimals in the current
            ' culture, and the text round-trips. For example, invoice cost 200 at 7.5 gives 200 ×
            ' 7.5 / 100 = 15.
            lblprcosto1.Text = My_Formati(CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto1.Text), "00.00")) / 100.0, DecTot, 0)
            lblprcosto2.Text = My_Formati(CDbl(txtcostfact.Text) * CDbl(Format(CDbl(txtprcosto2.Text), "00.00")) / 100.0, DecTot, 0)
        End If

    End Sub

    Private Sub Txtdepartamento_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdepartamento.KeyPress
        If e.KeyChar = Chr(13) Then
            txtgarantia.Focus()
        End If
    End Sub

    ''' <summary>
    ''' A dot or comma is passed through Cambiadecimales, and its result is used as the character
    ''' code. Afterwards, only digits, Backspace, Enter and the separators get through. Any other
    ''' key becomes Chr(0), which the text box ignores.
    ''' </summary>
    Private Sub Txtmaxdesc_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtmaxdesc.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Back), Chr(Keys.Enter), Chr(Keys.Back), ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
        ' Enter survives the filter because it is in the allowed list, so it can move focus on to
        ' txtmaxcomis.
        If e.KeyChar = Chr(13) Then
            txtmaxcomis.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Selecting all of the text on focus means the first keystroke replaces the old value instead
    ''' of adding to it.
    ''' </summary>
    Private Sub Txtmaxdesc_GotFocus(sender As Object, e As System.EventArgs) Handles txtmaxdesc.GotFocus
        If txtmaxdesc.Text <> "" Then
            txtmaxdesc.SelectionStart = 0
            txtmaxdesc.SelectionLength = txtmaxdesc.Text.Length
        End If
    End Sub

    ''' <summary>
    ''' Applies the same key filter as txtmaxdesc, but Enter doesn't move focus from this box.
    ''' </summary>
    Private Sub Txtmaxcomis_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtmaxcomis.KeyPress
        If (e.KeyChar = "." Or e.KeyChar = ",") Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(Keys.Back), Chr(Keys.Enter), Chr(Keys.Back), ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub
    Private Sub Txtmaxcomis_GotFocus(sender As Object, e As System.EventArgs) Handles txtmaxcomis.GotFocus
        If txtmaxcomis.Text <> "" Then
            txtmaxcomis.SelectionStart = 0
            txtmaxcomis.SelectionLength = txtmaxcomis.Text.Length
        End If
    End Sub
    Private Sub ToolStripButton9_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton9.Click
        EliminarProductoToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Every key except Enter is suppressed, so the tax choice can't be changed by typing. Enter
    ''' moves on to txtmaxdesc.
    ''' </summary>
    Private Sub cmbiva_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbiva.KeyPress
        Select Case e.KeyChar
            Case Chr(Keys.Enter)

            Case Else
                e.KeyChar = Chr(0)
        End Select
        If e.KeyChar = Chr(13) Then
            txtmaxdesc.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Builds the tooltip for price level ilo (1 to 4). Any other value leaves precioMain at 0, so
    ''' no tooltip is set.
    ''' </summary>
    Public Sub Lomuestraaqui(ilo As Integer)
        Dim preciotal As String = ""
        Dim DeVenta As Double = 0
        Dim precioMain As Double = 0
        Dim msgprecioIVA As String = ""
        Dim labelcurrent As New System.Windows.Forms.Label

        If ilo = 1 Then
            If IsNumeric(lblpreciop1.Text) Then
                precioMain = CDbl(lblpreciop1.Text)
            End If
            labelcurrent = lblpreciop1
        ElseIf ilo = 2 Then
            If IsNumeric(lblpreciop2.Text) Then
                precioMain = CDbl(lblpreciop2.Text)
            End If
            labelcurrent = lblpreciop2
        ElseIf ilo = 3 Then
            If IsNumeric(lblpreciop3.Text) Then
                precioMain = CDbl(lblpreciop3.Text)
            End If
            labelcurrent = lblpreciop3
        ElseIf ilo = 4 Then
            If IsNumeric(lblpreciop4.Text) Then
                precioMain = CDbl(lblpreciop4.Text)
            End If
            labelcurrent = lblpreciop4
        End If

        ' With YesIva on, the stored price already includes tax, so the tooltip shows it divided
        ' by the factor ("sin"). Otherwise it shows it multiplied ("con"). For example, 116 at 16
        ' shows 100 in the first case. txteiva1 is read with CDbl unchecked, so it must hold a
        ' number.
        If YesIva Then
            msgprecioIVA = " Precio de Venta sin " & IVApais.ToString
            DeVenta = My_Formati(precioMain / Val("1." + Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", "")), DecTot, 0)
            preciotal = Mone.ToString & " " & DeVenta
        Else
            msgprecioIVA = " Precio de Venta con " & IVApais.ToString
            DeVenta = My_Formati(precioMain * Val("1." + Replace(Replace(Format(CDbl(txteiva1.Text), "00.00"), ",", ""), ".", "")), DecTot, 0)
            preciotal = Mone.ToString & " " & DeVenta
        End If
        ' The title and icon are properties of the shared tpl1 component, so they apply to every
        ' tooltip it shows, not just this label's.
        If precioMain > 0.0 Then
            tpl1.SetToolTip(labelcurrent, preciotal)
            tpl1.ToolTipTitle = msgprecioIVA
            tpl1.ToolTipIcon = ToolTipIcon.Info
        End If



    End Sub

    ''' <summary>
    ''' Labels the fields with the service currency (nommoneF) or the main currency (Mone). It then
    ''' converts the cost, the invoice cost and the four prices by one exchange rate and writes them
    ''' to the display labels.
    ''' </summary>
    Public Sub CalcularVmonedas()
        ' Con el Id de la moneda de la factura sacamos el nombre
        Dim idMoney As Integer = DevMonedaID(cmbmonedappal.Text)

        Dim nommoneF = Mone.ToString

        Dim nommone As String = Mone.ToString

        nommoneF = DevMonedaSTR(idMoney)

        lblenfact.Text = nommoneF
        Label57.Text = nommoneF
        lblcfor.Text = Mone.ToString

        Label112.Text = Mone.ToString()
        Label73.Text = nommoneF
        Label75.Text = nommoneF
        Label76.Text = nommoneF
        Label83.Text = nommoneF
        Label118.Text = nommoneF

        Label100.Text = Mone.ToString()
        Label99.Text = Mone.ToString()
        Label97.Text = Mone.ToString()

        Dim precio1f As Double
        Dim precio2f As Double
        Dim precio3f As Double
        Dim precio4f As Double
        Dim costofactf As Double
        Dim costofullf As Double

        ' Label73 receives the service currency name here. mnucequivale_Click compares against
        ' that label, so it sees the current service only after this method has run.
        Dim valor_cambio As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(idMoney))


        Dim ivafac_invitem As Double = CDbl(lblvtasalocal.Text)
        ' When per-product rates are enabled and lblvtasalocal holds a positive rate, that rate
        ' replaces the currency's own. Zero or less keeps the currency rate. lblvtasalocal is read
        ' with CDbl unchecked.
        If SiTasaCambioxprod Then
            If ivafac_invitem > 0 Then
                valor_cambio = ivafac_invitem
            End If
        End If

        ' A non-numeric source leaves its Double at 0, so the matching label shows a formatted
        ' zero instead of throwing.
        If IsNumeric(txtcostfact.Text) Then
            costofactf = PriceInDifMoneyUPS(CDbl(txtcostfact.Text), valor_cambio)
        End If
        If IsNumeric(lblCostoOtrMoney.Text) Then  ' en dolares
            costofullf = PriceInDifMoneyUPS(CDbl(lblCostoOtrMoney.Text), (valor_cambio))
        End If
        If IsNumeric(txtprecio1.Text) Then ' en dolares
            precio1f = PriceInDifMoneyUPS(CDbl(txtprecio1.Text), valor_cambio)

        End If

        If IsNumeric(txtprecio2.Text) Then '  en dolares
            precio2f = PriceInDifMoneyUPS(CDbl(txtprecio2.Text), valor_cambio)

        End If

        If IsNumeric(txtprecio3.Text) Then ' dol
            precio3f = PriceInDifMoneyUPS(CDbl(txtprecio3.Text), valor_cambio)

        End If

        If IsNumeric(txtprecio4.Text) Then ' dol
            precio4f = PriceInDifMoneyUPS(CDbl(txtprecio4.Text), valor_cambio)

        End If


        lblpcosto1.Text = My_Formati(costofactf, DecTot, 1)
        lblcostofullMain.Text = My_Formati(costofullf, DecTot, 1)
        lblpreciop1.Text = My_Formati(precio1f, DecTot, 1)
        lblpreciop2.Text = My_Formati(precio2f, DecTot, 1)
        lblpreciop3.Text = My_Formati(precio3f, DecTot, 1)
        lblpreciop4.Text = My_Formati(precio4f, DecTot, 1)
        lblbcambio.Text = My_Formati(valor_cambio, DecTot, 1)
    End Sub

    ''' <summary>
    ''' Each price label's hover passes its level number, which Lomuestraaqui uses to pick the label
    ''' and its value.
    ''' </summary>
    Private Sub lblpreciop1_MouseHover(sender As Object, e As System.EventArgs) Handles lblpreciop1.MouseHover
        Lomuestraaqui(1)
    End Sub

    Private Sub lblpreciop2_MouseHover(sender As Object, e As System.EventArgs) Handles lblpreciop2.MouseHover
        Lomuestraaqui(2)
    End Sub

    Private Sub lblpreciop3_MouseHover(sender As Object, e As System.EventArgs) Handles lblpreciop3.MouseHover
        Lomuestraaqui(3)
    End Sub

    Private Sub lblpreciop4_MouseHover(sender As Object, e As System.EventArgs) Handles lblpreciop4.MouseHover
        Lomuestraaqui(4)
    End Sub

    ''' <summary>
    ''' Export is unavailable while editing. The dialog offers CSV or tab-delimited text, and the
    ''' chosen path goes to ExportarReporteSS.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem3.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        Dim sfdg As New SaveFileDialog
        sfdg.Title = "Exportar Listado de Servicios "

        sfdg.Filter = "Archivo de Excel (*.csv) |*.csv| Archivo de texto delimitado por tabulaciones (*.txt) |*.txt"
        Try
            If sfdg.ShowDialog() = DialogResult.OK Then
                ' Errors from the dialog are caught and not reported; the export reports its own.
                ExportarReporteSS(sfdg.FileName)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Printing is unavailable while editing. The shared print counters are reset before ListadosS,
    ''' so each print run starts from zero.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        maxItems = 45
        ItemsImpresos = 0
        itemsActuales = 0
        ListadosS()
    End Sub

    ''' <summary>
    ''' Checks three conditions in order: a service must be loaded, the form must not be editing,
    ''' and the service currency must differ from the main one. It then explains the operation and
    ''' asks for confirmation. Only a Yes answer reaches AfectarPreciosEquivalentesSer, which
    ''' changes the currency equivalence and prices of every service.
    ''' </summary>
    Private Sub mnucequivale_Click(sender As System.Object, e As System.EventArgs)
        If txtcode.Text = "" Then
            MsgBox("¡No hay ningún Servicio para replicar!", MsgBoxStyle.Exclamation, "No hay servicio de ejemplo")
            Exit Sub
        End If
        If cmdsalvar.Enabled = True Then
            Exit Sub
        End If
        If Mone.ToString() = Label73.Text Then
            MsgBox("¡Es la misma Moneda Principal!", MsgBoxStyle.Exclamation, "Moneda identica a la principal")
            Exit Sub
        End If
        MsgBox("Esta Opción hace que todos los servicios cambien las equivalencias de Moneda Principal a la moneda del Servicio actual, cambiando los precios al valor correspondiente por el cambio monetario aplicado", MsgBoxStyle.Information, "Cambiar Precios y Equivalencia de Moneda")

        Dim resulta As Int16 = MsgBox("¿Desea cambiar todos los servicios de moneda principal (" & Mone.ToString() & ") a la Moneda de este Servicio (" & Label73.Text & ") y ajustar los precios de venta?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Confirme para aplicar los cambios")
        If resulta = vbNo Then
            Exit Sub
        End If
        AfectarPreciosEquivalentesSer()
    End Sub

End Class
