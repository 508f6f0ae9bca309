' Loads one expense record from the MySQL table lista_gastos into the form, then keeps its totals
' and purchase-book status up to date as the user edits. RellenarGasto uses the shared MyCommand,
' MyAdapter, MyData and CoN to read the record and fill the controls. It then runs the preparation
' routines and Sumarcompra. Sumarcompra converts the bases by the exchange rate, adds VAT from
' LocalIva, writes the totals and ends in Verificar_legal, which decides whether the document
' enters the purchase book. Key handlers filter numeric input and move focus along a fixed Enter
' chain, and TextChanged handlers recalculate only while the edited box has focus.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class Gastos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True only when a row with this reference is found and every assignment below
    ''' succeeds. It returns False when the connection fails, when no row matches, or when any step
    ''' throws.
    ''' </summary>
    Private Function RellenarGasto(ByVal idreferencia As String) As Boolean
        '***********************************************************************************
        '* LISTADO DE COMPRAS POR COMPRAR
        '***********************************************************************************
        Dim mistatus As Boolean = False
        ' On connection failure it leaves before touching the form, so the controls keep their
        ' previous contents.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If
        '
        MyData = New DataTable
        MyCommand.Connection = CoN ' cnn
        '
        Dim sql As String
        sql = "select * from lista_gastos where gref=@gref;"
        '
        MyCommand.CommandText = sql
        ' MyCommand is shared, so earlier parameters must be cleared or a second @gref would be
        ' added on later calls.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@gref", idreferencia)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' The progress bar's maximum is set to the row count, which for a single reference is
            ' normally 0 or 1.
            pb1.Maximum = MyData.Rows.Count
            ' The form is cleared before the row count is checked, so an unknown reference leaves
            ' an empty form and the method returns False.
            Call LIMPIAR_tODOS()
            If MyData.Rows.Count > 0 Then
                ' Only the first row is read; any further rows with the same gref are ignored.
                LblCompran.Text = MyData.Rows(0).Item("gref").ToString
                txtdateemite.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("gfecha").ToString)
                txtdatevence.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("gfechavence").ToString)
                txtdateaplica.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("gfecha").ToString)
                txtnumfac.Text = MyData.Rows(0).Item("gnumerof").ToString
                txtcontrol.Text = MyData.Rows(0).Item("gncontrol").ToString
                ' Val turns a non-numeric provider id into 0 instead of throwing.
                txtidprov.Text = Val(MyData.Rows(0).Item("gidprov").ToString)
                txtna.Text = MyData.Rows(0).Item("gnafect").ToString
                txtnvinculotne.Text = MyData.Rows(0).Item("gnumerovinculo").ToString
                txtprov.Text = MyData.Rows(0).Item("gprovnombre").ToString.ToUpper
                txtrifprov.Text = MyData.Rows(0).Item("gprovrif").ToString
                txtdescribo.Text = MyData.Rows(0).Item("gdescribe").ToString
                ' The stored numeric codes for document type and currency are turned into their
                ' display strings through the mapping functions.
                cmbtipodoc.Text = TipoDocCompraGastosSTR(Val(MyData.Rows(0).Item("gnota").ToString))
                cmbtipomenda.Text = DevMonedaSTR(Val(MyData.Rows(0).Item("gmoneda").ToString))
                lblformat.Text = cmbtipomenda.Text
                txtigtf.Text = My_Formati(MyData.Rows(0).Item("gigtf").ToString, DecTot, 0)
                ' CDbl throws on an empty or non-numeric rate, which sends control to the Catch
                ' block and makes the method return False.
                txttasacambio.Text = CDbl(MyData.Rows(0).Item("gtasacambio").ToString)
                txtpercibido.Text = My_Formati(MyData.Rows(0).Item("gpercibido").ToString, DecTot, 1)
                txtbase1.Text = My_Formati(MyData.Rows(0).Item("gb1").ToString, DecTot, 1)
                lbli1.Text = My_Formati(MyData.Rows(0).Item("gbiva1").ToString, DecTot, 1)
                txtbase2.Text = My_Formati(MyData.Rows(0).Item("gb2").ToString, DecTot, 1)
                lbli2.Text = My_Formati(MyData.Rows(0).Item("gbiva2").ToString, DecTot, 1)
                txtbase3.Text = My_Formati(MyData.Rows(0).Item("gb3").ToString, DecTot, 1)
                My_Formati(MyData.Rows(0).Item("gbiva3").ToString, DecTot, 1)
                txtexento.Text = My_Formati(MyData.Rows(0).Item("gbex").ToString, DecTot, 1)
                Call RellenarIva(MyData.Rows(0).Item("gvaliv1").ToString, MyData.Rows(0).Item("gvaliv2").ToString, MyData.Rows(0).Item("gvaliv3").ToString, MyData.Rows(0).Item("gvaliv4").ToString)
                lbltotal1clon.Text = lbltotalGasto.Text
                lblpagadodeuda.Text = My_Formati(MyData.Rows(0).Item("gpagado").ToString, DecTot, 1)
                cmbcondicion.Text = LoDevConditionSTR(Val(MyData.Rows(0).Item("gtipo").ToString))
                cmbgastos.Text = MyData.Rows(0).Item("gstatus").ToString
                ' The numeric field maps directly onto CheckState: 0 is Unchecked, 1 is Checked, 2
                ' is Indeterminate.
                chknodeducible.CheckState = Val(MyData.Rows(0).Item("g_flete2").ToString)
                ' Any gintro value other than 0, 1 or 2 leaves the combo text as it was after
                ' clearing.
                Select Case Val(MyData.Rows(0).Item("gintro").ToString)
                    Case 0
                        cmbcaracteristicas.Text = "Forma Libre"
                    Case 1
                        cmbcaracteristicas.Text = "Maquina Fiscal"
                    Case 2
                        cmbcaracteristicas.Text = "Documento Manual"
                End Select
                LblPedidoE.Text = Val(MyData.Rows(0).Item("bpagoscode").ToString)
                TlSeePayWay.Enabled = False
                ' Editing and deleting are allowed only when there is a reference or a non-zero
                ' total.
                If LblCompran.Text = "" And lbltotalGasto.Text = 0 Then
                    tledit.Enabled = False
                    tlkill.Enabled = False
                Else
                    tledit.Enabled = True
                    tlkill.Enabled = True
                    TlSeePayWay.Enabled = True
                End If
                ' The stored fiscal flag is shown, but Verificar_legal, called further down and
                ' inside Sumarcompra, resets chkentra from the current fields.
                chkentra.CheckState = Val(MyData.Rows(0).Item("gfiscal").ToString)
                ' The order matters: currency and document type are prepared before the final
                ' Sumarcompra. PreparaTipoDoc also recalculates, so totals are computed more than
                ' once here.
                Call DeterminaElCambio()
                Call PreparaTipoDoc()
                Call PreparaCondicion()
                TabControl1.SelectTab(1)
                Call Sumarcompra()
                Call Verificar_legal()
                mistatus = True
            End If
            ' The connection is closed on both the success and the exception path.
            CN_Close(CoN)
            Return mistatus
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
   
    ''' <summary>
    ''' Enter on the provider name moves on to the document type.
    ''' </summary>
    Private Sub Txtprov_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprov.KeyPress
        If e.KeyChar = Chr(13) Then
            cmbtipodoc.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the tax id moves to the provider name, so the chain runs tax id, name, document
    ''' type.
    ''' </summary>
    Private Sub Txtrifprov_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrifprov.KeyPress
        If e.KeyChar = Chr(13) Then
            txtprov.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Every total shown on the form is rebuilt from the text boxes. The labels lblpcosto*, lbli*,
    ''' lbltotalGasto and the clone labels are outputs only.
    ''' </summary>
    Private Sub Sumarcompra()
        ' ****************************************************************************
        '   TODO LO QUE SE COLOQUE PARA SUMAR LA FACTURA DEBE IR AQUI
        ' ****************************************************************************
        Dim sumaiva As Double
        Dim sumaFactura As Double

        ' Non-numeric boxes are forced to 0 so the implicit string arithmetic and CDbl below
        ' cannot fail. If the user clears a focused base box, writing 0 here re-enters Sumarcompra
        ' once through TextChanged, then stops because 0 is numeric.
        If Not IsNumeric(txtbase1.Text) Then
            txtbase1.Text = 0
        End If
        If Not IsNumeric(txtbase2.Text) Then
            txtbase2.Text = 0
        End If
        If Not IsNumeric(txtbase3.Text) Then
            txtbase3.Text = 0
        End If
        If Not IsNumeric(txtexento.Text) Then
            txtexento.Text = 0
        End If
        If Not IsNumeric(txttasacambio.Text) Then
            txttasacambio.Text = 0
        End If
        If Not IsNumeric(txtpercibido.Text) Then
            txtpercibido.Text = 0
        End If
        If Not IsNumeric(txtigtf.Text) Then
            txtigtf.Text = 0
        End If
        Dim Deter As Double = 0
        ' aqui calculamos los campos base multiplicado por el valor cambiario
        If cmbtipomenda.Text = Mone.ToString Then
            lblpcosto1.Text = My_Formati(txtbase1.Text, DecTot, 1)
            lblpcosto2.Text = My_Formati(txtbase2.Text, DecTot, 1)
            lblpcosto3.Text = My_Formati(txtbase3.Text, DecTot, 1)
            lblpcostoexento.Text = My_Formati(txtexento.Text, DecTot, 1)
            lblpcostopercibido.Text = My_Formati(txtpercibido.Text, DecTot, 1)
        Else
            lblpcosto1.Text = My_Formati(txtbase1.Text * txttasacambio.Text, DecTot, 1)
            lblpcosto2.Text = My_Formati(txtbase2.Text * txttasacambio.Text, DecTot, 1)
            lblpcosto3.Text = My_Formati(txtbase3.Text * txttasacambio.Text, DecTot, 1)
            lblpcostoexento.Text = My_Formati(txtexento.Text * txttasacambio.Text, DecTot, 1)
            lblpcostopercibido.Text = My_Formati(txtpercibido.Text * txttasacambio.Text, DecTot, 1)
        End If
        ' The IGTF amount is never multiplied by the exchange rate, in either branch.
        lblpigtf.Text = My_Formati(txtigtf.Text, DecTot, 1)
        ' aqui debe calcular el iva segun el %
        lbli1.Text = My_Formati(lblpcosto1.Text * Format(LocalIva(0), "00.00") / 100, DecTot, 1)
        lbli2.Text = My_Formati(lblpcosto2.Text * Format(LocalIva(1), "00.00") / 100, DecTot, 1)
        lbli3.Text = My_Formati(lblpcosto3.Text * Format(LocalIva(2), "00.00") / 100, DecTot, 1)

        ' TOTAL DE MERCANCIA
        Deter = CDbl(lblpcosto1.Text) + CDbl(lblpcosto2.Text) + CDbl(lblpcosto3.Text) + CDbl(lblpcostoexento.Text) + CDbl(lblpcostopercibido.Text)
        ' TOTAL DE IVA
        sumaiva = CDbl(lbli1.Text) + CDbl(lbli2.Text) + CDbl(lbli3.Text) + CDbl(lblpigtf.Text)
        ' ahora sumamos todo para verlo en la base moneda 
        sumaFactura = (Deter + sumaiva)
        lbltotalGasto.Text = My_Formati(sumaFactura, DecTot, 1)
        lbltotal1clon.Text = lbltotalGasto.Text
        Call Verificar_legal()
        LblClonInformation.Text = Mone.ToString & " " & My_Formati(lbltotalGasto.Text, DecTot, 1)
        ' vereficamos
        If Not IsNumeric(txttasacambio.Text) Then
            txttasacambio.Text = 0
        End If
        ' A zero rate falls back to the collection rate of the Monex1 currency, so the
        ' other-currency label never divides by the entered zero.
        Dim factorDef As Double = txttasacambio.Text
        If factorDef = 0 Then
            factorDef = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        End If
        ' The second-currency price is shown only when PvpEnOtraMOneda is set; otherwise
        ' LblOtherMOney keeps its old text.
        If PvpEnOtraMOneda = True Then
            LblOtherMOney.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(lbltotalGasto.Text, factorDef), DecTot, 1)
        End If
    End Sub
    ''' <summary>
    ''' The status is reset to "not in purchase book" first, and any failed check exits and leaves
    ''' it that way. Only a complete document of type 0, 1 or 4 ends up checked.
    ''' </summary>
    Public Sub Verificar_legal()
        chkentra.CheckState = CheckState.Unchecked
        Label6.Text = "¡No Ingresa al Libro de Compras!"
        Label6.ForeColor = Drawing.Color.Blue
        ' It needs a provider name of at least 2 characters, a tax id of at least 5, a non-zero
        ' total and a chosen characteristic.
        If txtprov.Text.Length < 2 Then
            Exit Sub
        End If
        If txtrifprov.Text.Length < 5 Then
            Exit Sub
        End If
        If lbltotalGasto.Text = 0 Then
            Exit Sub
        End If
        If cmbcaracteristicas.Text = "" Then
            Exit Sub
        End If
        ' Type 0 needs an invoice number and a control number.
        If cmbtipodoc.Text = TipoDocCompraGastosSTR(0) Then
            If txtnumfac.Text = "" Then
                Exit Sub
            End If
            If txtcontrol.Text = "" Then
                Exit Sub
            End If
            Label6.Text = "¡Ingresa al Libro de Compras!"
            Label6.ForeColor = Drawing.Color.Red
            chkentra.CheckState = CheckState.Checked
        ElseIf cmbtipodoc.Text = TipoDocCompraGastosSTR(1) Then
            If txtnumfac.Text = "" Then
                Exit Sub
            End If
            If txtcontrol.Text = "" Then
                Exit Sub
            End If
            If txtna.Text = "" Then
                Exit Sub
            End If
            Label6.Text = "¡Ingresa al Libro de Compras!"
            Label6.ForeColor = Drawing.Color.Red
            chkentra.CheckState = CheckState.Checked
        ElseIf cmbtipodoc.Text = TipoDocCompraGastosSTR(4) Then
            If txtnumfac.Text = "" Then
                Exit Sub
            End If
            If txtcontrol.Text = "" Then
                Exit Sub
            End If
            If txtna.Text = "" Then
                Exit Sub
            End If

            Label6.Text = "¡Ingresa al Libro de Compras!"
            Label6.ForeColor = Drawing.Color.Red
            chkentra.CheckState = CheckState.Checked
        End If
    End Sub
    ''' <summary>
    ''' Recalculating only while the box has focus keeps programmatic writes, such as those in
    ''' RellenarGasto and Sumarcompra, from starting a recalculation.
    ''' </summary>
    Private Sub Txtbase1_TextChanged(sender As Object, e As EventArgs) Handles txtbase1.TextChanged
        If txtbase1.Focused = True Then
            Call Sumarcompra()
        End If
    End Sub
    Private Sub Txtbase2_TextChanged(sender As Object, e As EventArgs) Handles txtbase2.TextChanged
        If txtbase2.Focused = True Then
            Call Sumarcompra()
        End If
    End Sub
    Private Sub Txtbase3_TextChanged(sender As Object, e As EventArgs) Handles txtbase3.TextChanged
        If txtbase3.Focused = True Then
            Call Sumarcompra()
        End If
    End Sub
    Private Sub Txtexento_TextChanged(sender As Object, e As EventArgs) Handles txtexento.TextChanged
        If txtexento.Focused = True Then
            Call Sumarcompra()
        End If
    End Sub
    Private Sub Txtpercibido_TextChanged(sender As Object, e As EventArgs) Handles txtpercibido.TextChanged
        If txtpercibido.Focused = True Then
            Call Sumarcompra()
        End If
    End Sub

    Private Sub Txtigtf_TextChanged(sender As Object, e As EventArgs) Handles txtigtf.TextChanged
        If txtigtf.Focused = True Then
            Call Sumarcompra()
        End If
    End Sub
    ''' <summary>
    ''' The same key filter is used on all six amount boxes. A typed period or comma is first passed
    ''' through Cambiadecimales, then only digits, backspace, Enter, comma and period survive.
    ''' </summary>
    Private Sub Txtbase1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbase1.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                ' Any other key is replaced so that nothing is inserted into the box.
                e.KeyChar = ""
        End Select
        ' Enter advances the chain base1, base2, base3, exempt, perceived, IGTF.
        If e.KeyChar = Chr(13) Then
            txtbase2.Focus()
        End If
    End Sub
    Private Sub Txtbase2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbase2.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtbase3.Focus()
        End If
    End Sub
    Private Sub Txtbase3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbase3.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            txtexento.Focus()
        End If
    End Sub
    Private Sub Txtexento_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtexento.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            ' Focus moves only into boxes that LockControlsbyIva left editable; otherwise it stays
            ' on the exempt box.
            If txtpercibido.ReadOnly = False Then
                txtpercibido.Focus()
            End If
        End If
    End Sub
    Private Sub Txtpercibido_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtpercibido.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then
            If txtigtf.ReadOnly = False Then
                txtigtf.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' IGTF is the last box in the Enter chain, so Enter here only passes the filter and focus
    ''' stays put.
    ''' </summary>
    Private Sub Txtigtf_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtigtf.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", Chr(8), Chr(13), ",", "."
            Case Else
                e.KeyChar = ""
        End Select
    End Sub

    ''' <summary>
    ''' Builds a ten-column layout and hands it to OpcionPrint.MadeReportPrinted. Only i = 0 and i =
    ''' 1 print; any other value does nothing.
    ''' </summary>
    Public Sub Imprimirtodos(ByVal i As Int16, ByVal iNorma As Boolean)
        Dim Opcion As Boolean = False
        ' solo imprime 2 Tipos i= 0 para compras ; 1 para totales
        Dim aColX() As Int32, aWide() As Int32, aColPosX() As Int32, aClngcomma() As Int32, aTotales() As String, aWideTotales() As Int32, aQue As New OpcionPrint
        '
        If i = 0 Then
            ' aColX picks source columns of Dbcompra in print order, aWide gives their widths, and
            ' aClngcomma flags the last three columns.
            aColX = {1, 5, 6, 8, 2, 3, 0, 16, 40, 34}
            aWide = {80, 180, 75, 120, 70, 70, 80, 100, 100, 100}
            ' Each aColPosX entry after the first equals the preceding entry of aWide, e.g. 80,
            ' then 180, then 75.
            aColPosX = {0, 80, 180, 75, 120, 70, 70, 80, 100, 100}
            aClngcomma = {0, 0, 0, 0, 0, 0, 0, 1, 1, 1}
            ' The Tag defaults to 0 so the third total prints a number instead of an empty value.
            If Not IsNumeric(LblTotalMoneda2.Tag) Then
                LblTotalMoneda2.Tag = 0
            End If
            aTotales = {"", "Total General de Gastos ", "", "", "", "", "", LblTotalMoneda1.Text, LblTotalMoneda2.Text, CStr(LblTotalMoneda2.Tag)}
            aWideTotales = {80, 180, 80, 120, 70, 70, 85, 100, 100, 100}
            ' The last row index, Rows.Count - 1, is passed, so an empty table gives -1.
            aQue.MadeReportPrinted(iNorma, Dbcompra, Dbcompra.Rows.Count - 1, lblopcione.Text, "Discriminado por " & lblpordonde.Text & " " & cmbtiposall.Text, 6, 7, True, aColX, aWide, aColPosX, aClngcomma, aTotales, aWideTotales, 0, True)
        ElseIf i = 1 Then
            ' The totals report prints columns 0 to 9 of DBPrepara in their own order, under a
            ' fixed subtitle.
            aColX = {0, 1, 2, 3, 4, 5, 6, 7, 8, 9}
            aWide = {80, 180, 75, 120, 70, 70, 80, 100, 100, 100}
            aColPosX = {0, 80, 180, 75, 120, 70, 70, 80, 100, 100}
            aClngcomma = {0, 0, 0, 0, 0, 0, 0, 1, 1, 1}
            If Not IsNumeric(LblTotalMoneda2.Tag) Then
                LblTotalMoneda2.Tag = 0
            End If
            aTotales = {"", "Total General de Gastos ", "", "", "", "", "", LblTotalMoneda1.Text, LblTotalMoneda2.Text, CStr(LblTotalMoneda2.Tag)}
            aWideTotales = {80, 180, 75, 120, 70, 70, 80, 100, 100, 100}
            aQue.MadeReportPrinted(iNorma, DBPrepara, DBPrepara.Rows.Count - 1, lblopcione.Text, "Totalizado por tipo de gasto", 6, 7, False, aColX, aWide, aColPosX, aClngcomma, aTotales, aWideTotales, 0, True)
        End If
    End Sub

    ''' <summary>
    ''' Every dependent control is disabled first, and then only what the chosen document type needs
    ''' is enabled again.
    ''' </summary>
    Private Sub PreparaTipoDoc()
        txtna.Enabled = False
        txtnvinculotne.Enabled = False
        ChkSinNroDoc.Enabled = False
        ChkSinNroDoc.Checked = False
        ' Type 0 enables the linking number and types 1 and 4 enable txtna, but only while the
        ' invoice number box is enabled.
        If TipoDocCompraGastosINT(cmbtipodoc.Text) = 0 Then
            Label14.Text = TipoDocCompraGastosSTR(0)
            If txtnumfac.Enabled = True Then
                txtnvinculotne.Enabled = True
            End If
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 1 Then
            Label14.Text = TipoDocCompraGastosSTR(1)
            If txtnumfac.Enabled = True Then
                txtna.Enabled = True
            End If
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 2 Then
            Label14.Text = TipoDocCompraGastosSTR(2)
            ' Types 2 and 3, and any unrecognised text, allow the no-document-number checkbox
            ' through ajustarDocNroNoexisente.
            Call ajustarDocNroNoexisente()
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 4 Then
            Label14.Text = TipoDocCompraGastosSTR(4)
            If txtnumfac.Enabled = True Then
                txtna.Enabled = True
            End If
        ElseIf TipoDocCompraGastosINT(cmbtipodoc.Text) = 5 Then
            Label14.Text = TipoDocCompraGastosSTR(5)
        Else
            ' Any type not matched above, including 3, is labelled as type 3.
            Label14.Text = TipoDocCompraGastosSTR(3)
            Call ajustarDocNroNoexisente()
        End If
        '
        Call LockControlsbyIva()
        Call Sumarcompra()
    End Sub
    Public Sub ajustarDocNroNoexisente()
        ' The no-number option becomes available only while btnaplica is enabled.
        If btnaplica.Enabled = False Then
            Exit Sub
        End If
        ChkSinNroDoc.Enabled = True
    End Sub
    ''' <summary>
    ''' Every amount box is unlocked first, then locked again by document type and by the configured
    ''' VAT rates. The exempt box is never locked here.
    ''' </summary>
    Private Sub LockControlsbyIva()
        ' activa o desactivando iva
        txtbase1.ReadOnly = False
        txtbase2.ReadOnly = False
        txtbase3.ReadOnly = False
        txtpercibido.ReadOnly = False
        txtigtf.ReadOnly = False
        '
        Dim mistatus As Boolean = True
        ' Only types 0, 1 and 4 accept taxed bases, perceived VAT and IGTF.
        If TipoDocCompraGastosINT(cmbtipodoc.Text) = 0 Or TipoDocCompraGastosINT(cmbtipodoc.Text) = 1 Or TipoDocCompraGastosINT(cmbtipodoc.Text) = 4 Then
            mistatus = False
        End If
        ' A base stays editable only if its rate in LocalIva is positive. With type 0 and
        ' LocalIva(2)=0, only txtbase3 is locked.
        If LocalIva(0) <= 0 Or mistatus = True Then
            txtbase1.ReadOnly = True
        End If
        If LocalIva(1) <= 0 Or mistatus = True Then
            txtbase2.ReadOnly = True
        End If
        If LocalIva(2) <= 0 Or mistatus = True Then
            txtbase3.ReadOnly = True
        End If
        If mistatus = True Then
            txtpercibido.ReadOnly = True
        End If
        If mistatus = True Then
            txtigtf.ReadOnly = True
        End If
    End Sub
    ''' <summary>
    ''' The list is rebuilt in a fixed order of nine period choices, so code that reads the
    ''' selection by position depends on this order.
    ''' </summary>
    Friend Sub InicioInforme()
        cmbmoving.Items.Clear()
        cmbmoving.Items.Add("HOY")
        cmbmoving.Items.Add("AYER")
        cmbmoving.Items.Add("EL DIA")
        cmbmoving.Items.Add("MES ACTUAL")
        cmbmoving.Items.Add("MES ANTERIOR")
        cmbmoving.Items.Add("MES")
        cmbmoving.Items.Add("AÑO ACTUAL")
        cmbmoving.Items.Add("AÑO ANTERIOR")
        cmbmoving.Items.Add("POR RANGO")
        Call Seleccionar(False)
    End Sub

    ''' <summary>
    ''' Every key except Enter is suppressed, so the combo cannot be typed into. Enter moves on to
    ''' date1 only when it is enabled.
    ''' </summary>
    Private Sub cmbmoving_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmoving.KeyPress
        Select Case e.KeyChar
            Case Chr(13)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(Keys.Enter) Then
            If date1.Enabled = True Then
                date1.Focus()
            End If
        End If
    End Sub


End Class
