' Loads a customer into the payment form from one pipe-separated record, checks whether payment
' methods may still be added, and opens the dialogs for credit, cash, change and balance in
' favour. It also removes payments from the DbPagos grid and groups the grid's payments into fixed
' slots for invoicing. The form's labels hold the shared state: lblidcl is the loaded customer,
' LblFinal, LblPagado and LblFalta are the totals, and deContadoOaCRedito flags a credit sale.
' Almost every payment handler ends by reloading the grid with CargarPagosMaked and then calling
' SumaPagos. EsquemadePagoFacturar has to run before an invoice call, because it fills the arrays
' that call receives.
#Region "Imports"
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Web.UI
Imports System.Drawing.Printing
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
#End Region
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

#Region "Funciones y Procedimientos"
    ''' <summary>
    ''' Fetches the record with ObtenerDatosdeClientes and fills the labels from its fields. An
    ''' empty Bfind returns False at once and clears nothing. An empty record returns False after
    ''' the form is cleared. A record with fewer than 29 fields makes Tokens(28) throw, so the catch
    ''' clears the form and returns False.
    ''' </summary>
    Friend Function LocalCliente(Bfind As String, Op As Short) As Boolean
        Dim EstadoCliente As Boolean
        If Bfind = "" Then Return False
        Try
            EstadoCliente = False
            Dim Clie As String = ObtenerDatosdeClientes(Bfind, Op)
            ' The form is cleared before the record is read, so a lookup that finds nothing leaves
            ' no earlier customer on screen.
            LImpiarCliente()
            If Clie <> "" Then
                Dim Tokens() As String = Split(Clie, "|")
                ' Val reads only the leading number: "12abc" gives 12, and text with no leading
                ' digits gives 0.
                lblidcl.Text = Val(Tokens(0))
                LblNcliente.Text = Tokens(1)
                TxtRif.Text = Tokens(2)
                TxtDirv.Text = Tokens(3)
                TxtTelV.Text = Tokens(4)
                LblEmail.Text = Tokens(5)
                LblIdMembresia.Text = Tokens(26)
                Dim Dd1 As Double = 0
                Dim Af1 As Double = 0
                Dim Af2 As Double = 0
                Dim Af3 As Double = 0
                Dim limiteActual As Double = 0
                Dim LimiteUSD As Double = 0
                ' IsNumeric guards each CDbl, so a blank or text field leaves its amount at 0
                ' instead of raising a conversion error.
                If IsNumeric(Tokens(6)) Then Dd1 = CDbl(Tokens(6))
                If IsNumeric(Tokens(7)) Then Af1 = CDbl(Tokens(7))
                If IsNumeric(Tokens(8)) Then limiteActual = CDbl(Tokens(8))
                If IsNumeric(Tokens(16)) Then LimiteUSD = CDbl(Tokens(16))
                If IsNumeric(Tokens(24)) Then Af2 = CDbl(Tokens(24))
                If IsNumeric(Tokens(25)) Then Af3 = CDbl(Tokens(25))
                lbldeuda1.Text = CStr(Dd1)
                lblafavorA.Text = CStr(Af1)
                lblafavorB.Text = CStr(Af2)
                lblafavorC.Text = CStr(Af3)
                lblconsigna.Text = CStr(LimiteUSD)
                ' SumaSaldosafav is called only after all the balance labels hold this customer's
                ' values.
                SumaSaldosafav()
                lblultimafecha.Text = Tokens(17)
                lblagente.Text = Val(Tokens(18))
                lblsiniva.Text = Val(Tokens(13))
                lblfechabloq.Text = Tokens(14)
                ' "Vacio Total" in the block-date field is shown as an empty date.
                If lblfechabloq.Text = "Vacio Total" Then lblfechabloq.Text = ""
                lbldespacho.Text = Tokens(15)
                ' A dispatch field longer than four characters enables the Despachar link; "Av 1",
                ' at four characters, leaves the link disabled and labelled "Otros".
                If lbldespacho.Text.Length > 4 Then
                    linksucur.Enabled = True
                    linksucur.Text = "Despachar"
                Else
                    linksucur.Enabled = False
                    linksucur.Text = "Otros"
                End If
                ' When IlimiteCredit is 2 or 3, a positive limit is converted with the exchange
                ' rate of Monex1 or Monex2. Any other mode, or a limit of zero or less, keeps the
                ' stored figure.
                If IlimiteCredit = 2 And limiteActual > 0 Then
                    limiteActual = PriceInDifMoneyUPS(limiteActual, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                ElseIf IlimiteCredit = 3 And limiteActual > 0 Then
                    limiteActual = PriceInDifMoneyUPS(limiteActual, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
                End If
                ' Available credit is the limit minus the debt: a limit of 500 with a debt of 120
                ' shows 380. A debt larger than the limit gives a negative value, which Button4
                ' compares against the total.
                lbllimite.Text = My_Formati((limiteActual - Dd1), DecTot, 0)
                ' A status of 0 marks the customer inactive, and so does a non-numeric field,
                ' since Val returns 0. The menu, Button1 and the discount button are then disabled
                ' and Timer1 starts blinking the label.
                Dim cState As Integer = Val(Tokens(12))
                If cState = 0 Then
                    LblStatus.Text = "¡Cliente Inactivo!"
                    MenuStrip1.Enabled = False
                    Button1.Enabled = False
                    BtnDescuento.Enabled = False
                    Timer1.Enabled = True
                    LblStatus.ForeColor = Color.Red
                Else
                    LblStatus.Text = "Cliente OK"
                    MenuStrip1.Enabled = True
                    Button1.Enabled = True
                    BtnDescuento.Enabled = True
                    Timer1.Enabled = False
                    LblStatus.ForeColor = Color.YellowGreen
                    ' A positive overdue-document count replaces the status text and colour, but
                    ' the buttons stay enabled.
                    If Val(Tokens(22)) > 0 Then
                        LblStatus.Text = "¡Cliente con DOC Vencidos!"
                        LblStatus.ForeColor = Color.Red
                    End If
                End If
                lblextradatos.Text = Tokens(23)
                LblJuridico.Text = Val(Tokens(9))
                LblIdentifica.Text = Val(Tokens(10))
                LblContribuyente.Text = Val(Tokens(11))
                ' The seller id is taken from field 19 only when field 21 equals 1. Otherwise it
                ' stays 0 and ReevaluarCosasdeVendedores is not called.
                lblvendId.Text = 0
                If Val(Tokens(21)) = 1 Then lblvendId.Text = Val(Tokens(19))
                If Val(lblvendId.Text) > 0 Then ReevaluarCosasdeVendedores()
                lbllimitarprecio.Text = Val(Tokens(28))
                LblIdMembresia.Text = Tokens(26)
                EstadoCliente = True
            End If
            ' SumaPagos runs whether or not a record was found, so the totals always reflect the
            ' current grid.
            Call SumaPagos()
            Return EstadoCliente
        Catch ex As Exception
            LImpiarCliente()
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Resets every customer field to 0 or blank, so any later Val or CDbl on these labels reads 0.
    ''' It does not change the status colour, Timer1, the menu, the buttons or linksucur, so those
    ''' keep whatever LocalCliente last set.
    ''' </summary>
    Sub LImpiarCliente()
        lblidcl.Text = 0
        LblNcliente.Text = ""
        TxtDirv.Text = ""
        TxtTelV.Text = ""
        LblEmail.Text = ""
        LblIdentifica.Text = 0
        LblJuridico.Text = 0
        LblContribuyente.Text = 0
        TxtRif.Text = ""
        TxtRif.Tag = ""
        lblultimafecha.Text = ""
        lblagente.Text = 0
        lbllimitarprecio.Text = 0
        lblsiniva.Text = 0
        lblextradatos.Text = ""
        LblStatus.Text = "Ningún Cliente"
        LblIdMembresia.Text = 0
        lbldeuda1.Text = 0
        lblafavorA.Text = 0
        lblafavorB.Text = 0
        lblafavorC.Text = 0
        lblconsigna.Text = 0
        SumaSaldosafav()
        lblfechabloq.Text = ""
        lbldespacho.Text = ""
        lblvendId.Text = 0
        lbllimite.Text = 0
        lbllimitarprecio.Text = 0
    End Sub
    ''' <summary>
    ''' Checks that another payment method may be added. It refuses once a credit payment is
    ''' registered or once the amount paid already reaches the final total; for example, 400 paid
    ''' against a total of 400 is refused.
    ''' </summary>
    Function ValidarMetodos() As Boolean
        If deContadoOaCRedito = True Then
            MsgBox("¡Ya hay un pago registrado a Crédito, no se puede incluir ningun otro medio de pago!", MsgBoxStyle.Exclamation, "Pago registrado a crédito")
            Return False
        End If
        If CDbl(LblPagado.Text) >= CDbl(LblFinal.Text) Then
            MsgBox("¡Ya esta pagado en su totalidad!", MsgBoxStyle.Exclamation, "Ya se completó el pago")
            Return False
        End If
        Return True
    End Function
#End Region

#Region "Botones"

    ''' <summary>
    ''' Credit needs an empty payment grid and a loaded customer. When credit limits apply
    ''' (IlimiteCredit &gt; 0), the available credit in lbllimite must also cover the total: 380
    ''' available against a total of 400 is rejected.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        If ValidarMetodos() = False Then Exit Sub
        If DbPagos.RowCount > 0 Then
            MsgBox("¡Ya está registrado un pago distinto a Crédito!", MsgBoxStyle.Exclamation, "No aplicia el medio de pago")
        Else
            CerrarTeclado()
            If Val(lblidcl.Text) = 0 Then
                MsgBox("¡Debe existir un cliente con un limite de credito asignado!", MsgBoxStyle.Exclamation, "Clientes")
            Else
                If IlimiteCredit > 0 Then
                    Dim JkL2 As Double = 0
                    ' A non-numeric lbllimite counts as 0 available credit, so any positive total
                    ' is rejected.
                    If IsNumeric(lbllimite.Text) Then JkL2 = lbllimite.Text
                    If JkL2 < CDbl(LblFinal.Text) Then
                        MsgBox("¡El total supera el limite de credito!", MsgBoxStyle.Exclamation, "Clientes")
                        Exit Sub
                    End If
                End If
                TrazasLogs("Implementando Pago a Crédito|Pedido: " & LblPedidoE.Tag & "|Inicia proceso de Generación de Credito sobre documento x " & LblfinalEDIV.Text)
                ' The credit dialog opens with the customer's day count taken from LblDaysCredit.
                SellToCredit.Nu1.Value = Val(LblDaysCredit.Text)
                SellToCredit.ShowDialog()
            End If
        End If
    End Sub
    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        mnuntesi.PerformClick()
    End Sub
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        If ValidarMetodos() = False Then Exit Sub
        ' Compl is the description passed to the payment dialog: the order number, then the
        ' customer's RIF and name.
        Dim Compl As String = "Venta pedido " & Val(LblPedidoE.Tag) & " Cliente: " & TxtRif.Text & " " & LblNcliente.Text
        ' The payment dialog receives the customer's available balance, the order number and the
        ' amount still missing.
        MediosPagosAdd.PrepararlosPagos(1, "FCT", CDbl(lblSaldoDispo.Text), Val(LblPedidoE.Tag), CDbl(LblFalta.Text), 0, LblEmail.Text, TxtRif.Text, 1, False, False, 0, 0, 0, 0, Compl, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, False)
        MediosPagosAdd.ShowDialog()
        ' After the dialog, the grid is reloaded only when no credit payment was made.
        If deContadoOaCRedito = False Then Call CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        ' When the customer has a positive balance, the customer is reloaded by id, so the balance
        ' labels show what the new payments consumed.
        If CDbl(lblSaldoDispo.Text) > 0 And Val(lblidcl.Text) > 0 Then
            Call LocalCliente(Val(lblidcl.Text), 0)
        End If
        TrazasLogs("Implementando Pago de Contado|Pedido: " & LblPedidoE.Tag & "|Inicia Inclusión de Medios de Pago contado sobre Total Documento " & LblfinalEDIV.Text)
        Call SumaPagos()
    End Sub
    ''' <summary>
    ''' Stores the current grid row in slrow for Btndeletepay and enables that button. With an empty
    ''' grid it does nothing.
    ''' </summary>
    Sub Selecc()
        If DbPagos.Rows.Count = 0 Then Exit Sub
        slrow = DbPagos.CurrentRow.Index
        Btndeletepay.Enabled = True
    End Sub

    Private Sub DbPagos_KeyUp(sender As Object, e As KeyEventArgs) Handles DbPagos.KeyUp
        Selecc()
    End Sub
    Private Sub DbPagos_Click(sender As Object, e As EventArgs) Handles DbPagos.Click
        Selecc()
    End Sub
    ''' <summary>
    ''' The button is disabled first, so each deletion needs a new row selection through Selecc. The
    ''' row at slrow is the one deleted, and column 23 marks a certified payment, which cannot be
    ''' removed.
    ''' </summary>
    Private Sub Btndeletepay_Click(sender As Object, e As EventArgs) Handles Btndeletepay.Click
        Btndeletepay.Enabled = False
        If DbPagos.Rows.Count = 0 Then Exit Sub
        If DbPagos.Item(23, slrow).Value = True Then
            MsgBox("¡No se puede eliminar un pago Certificado!", MsgBoxStyle.Exclamation, "Error al eliminar medio de pago certificado")
            Exit Sub
        End If
        CerrarTeclado()
        Select Case MsgBox("¿Desea eliminar el Pago " & DbPagos.Item(1, slrow).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar pago seleccionado")
            Case MsgBoxResult.No : Exit Sub
        End Select
        Dim Categ As Byte = DevCategoriaMedioPagoBYTE(DbPagos.Item(9, slrow).Value)
        ' A category-5 row with a stored id of 0 and code "1083" is taken out of the grid only,
        ' without calling Inst_Borrar_Pago.
        If Categ = 5 And Val(DbPagos.Item(7, slrow).Value) = 0 And DbPagos.Item(5, slrow).Value = "1083" Then
            LblLineaSaldoaFavor.Text = ""
            DbPagos.Rows.RemoveAt(slrow)
        Else
            ' Other rows are deleted through Inst_Borrar_Pago using columns 7 and 24. When that
            ' succeeds and column 13 holds a bank id above 0, a reversal line is posted through
            ' Set_Bancos_FeedLine, with Igual set to the opposite of column 14.
            If Inst_Borrar_Pago(Val(DbPagos.Item(7, slrow).Value), Val(DbPagos.Item(24, slrow).Value)) Then 'Borrar del sistema
                If Val(DbPagos.Item(13, slrow).Value) > 0 Then
                    Dim Igual As Boolean = True
                    If DbPagos.Item(14, slrow).Value = True Then Igual = False
                    Set_Bancos_FeedLine(Val(DbPagos.Item(13, slrow).Value), Igual, DbPagos.Item(3, slrow).Value, DbPagos.Item(17, slrow).Value, DbPagos.Item(5, slrow).Value, "Anulación " & DbPagos.Item(20, slrow).Value, True, Val(DbPagos.Item(7, slrow).Value), "")
                End If
            Else
                MsgBox("¡No se pudo eliminar el medio de pago seleccionado!", MsgBoxStyle.Exclamation, "Error al eliminar el medio de pago")
            End If
        End If
        ' The grid is reloaded and the totals are recomputed after every path that reaches this
        ' point, including a failed deletion.
        Call CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        Call SumaPagos()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Call SumaPagos()
    End Sub
    ''' <summary>
    ''' Change is handled only when the amount paid exceeds the total and the sale is not on credit.
    ''' If KeyVueltoCambio is set, Seguro must leave HrespA True for the handler to continue.
    ''' </summary>
    Private Sub BtnVuelto_Click(sender As Object, e As EventArgs) Handles BtnVuelto.Click
        Call SumaPagos()
        If CDbl(LblPagado.Text) <= CDbl(LblFinal.Text) Then Exit Sub
        If deContadoOaCRedito = True Then Exit Sub
        If KeyVueltoCambio = True Then
            HrespA = False
            Seguro(120, "Vuelto o Cambio Cliente")
            If HrespA = False Then Exit Sub
        End If
        TrazasLogs("Implementando Cambio o vuelto|Pedido: " & LblPedidoE.Tag & "|Inicia proceso de Cambio o vuelto x " & LblCambioEDIV.Text)
        Dim Compl As String = "Cambio Vuelto " & Val(LblPedidoE.Tag) & " Cliente: " & TxtRif.Text & " " & LblNcliente.Text
        Dim HayL As Boolean = False
        ' HayL tells the payment dialog that an overdraft ceiling exists, which is the case
        ' whenever SobreGiroMax is above 0.
        If SobreGiroMax > 0 Then HayL = True
        MediosPagosAdd.PrepararlosPagos(1, "FCT", 0, Val(LblPedidoE.Tag), CDbl(LblFalta.Text), 0, LblEmail.Text, TxtRif.Text, 2, True, True, 0, 0, 0, 0, Compl, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, HayL, False, False)
        MediosPagosAdd.ShowDialog()
        Call CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        Call SumaPagos()
    End Sub
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        SeleccionarClienteToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Zeroes every slot, then adds each non-negative grid amount to the slot for its category.
    ''' Categories 1 and unknown go to slot 0 in the base currency Mone or to slot 4 otherwise.
    ''' Categories 2, 3, 5, 6, 7 and 8 go to slots 1, 2, 6, 11, 7 and 9. Category 4 goes to slot 3
    ''' and category 9 to slot 5 in Mone, and both go to slot 10 otherwise. Amounts add up within a
    ''' slot, but the detail text keeps only the last row's: rows of 100 and 50 in category 2 give
    ''' slot 1 a total of 150 and the second row's detail. Both arrays need at least 12 entries.
    ''' </summary>
    Friend Sub EsquemadePagoFacturar()
        Dim Hardy As Integer
        For Hardy = 0 To ElValorMontosDBL.Length - 1
            ElValorMontosDBL(Hardy) = 0
            ElValorPagoDetallesSTR(Hardy) = ""
        Next
        For Hardy2 = 0 To DbPagos.RowCount - 1
            Dim Categ As Byte = DevCategoriaMedioPagoBYTE(DbPagos.Item(9, Hardy2).Value)
            Dim MontoM4 As Double = 0
            Dim Laury2 As String = DbPagos.Item(1, Hardy2).Value
            Dim LauryCod As String = DbPagos.Item(5, Hardy2).Value
            Dim MonedGet As String = DbPagos.Item(20, Hardy2).Value
            Dim LMnd As String = DbPagos.Item(2, Hardy2).Value
            If IsNumeric(DbPagos.Item(4, Hardy2).Value) Then MontoM4 = DbPagos.Item(4, Hardy2).Value
            ' The payment name is removed from the currency text, which is kept with a leading
            ' space: a name of "Card" and a currency text of "Card EUR" give " EUR".
            If MonedGet <> "" Then MonedGet = " " & MonedGet.Replace(Laury2, "")
            Dim ALSI As Boolean = True
            ' Negative amounts are skipped, so they never reduce a slot.
            If MontoM4 < 0 Then ALSI = False
            If ALSI = True Then
                Select Case Categ
                    Case 1 'MMB = 0
                        If LMnd = Mone.ToString Then
                            ElValorMontosDBL(0) += MontoM4
                        Else 'MMx = 4
                            ElValorMontosDBL(4) += MontoM4
                            ElValorPagoDetallesSTR(4) = Laury2 & " " & LauryCod & MonedGet
                        End If
                    Case 2 'MP1 = 1
                        ElValorMontosDBL(1) += MontoM4
                        ElValorPagoDetallesSTR(1) = Laury2 & " " & LauryCod & MonedGet
                    Case 3
                        ElValorMontosDBL(2) += MontoM4
                        ElValorPagoDetallesSTR(2) = Laury2 & " " & LauryCod & MonedGet
                    Case 4
                        If LMnd = Mone.ToString Then
                            ElValorMontosDBL(3) += MontoM4
                            ElValorPagoDetallesSTR(3) = Laury2 & " " & LauryCod & MonedGet
                        Else
                            ElValorMontosDBL(10) += MontoM4
                            ElValorPagoDetallesSTR(10) = Laury2 & " " & LauryCod & MonedGet
                        End If
                    Case 5
                        ElValorMontosDBL(6) += MontoM4
                        ElValorPagoDetallesSTR(6) = Laury2 & " " & LauryCod & MonedGet
                    Case 6
                        ElValorMontosDBL(11) += MontoM4
                        ElValorPagoDetallesSTR(11) = Laury2 & " " & LauryCod & MonedGet
                    Case 7
                        ElValorMontosDBL(7) += MontoM4
                        ElValorPagoDetallesSTR(7) = Laury2 & " " & LauryCod & MonedGet
                    Case 8
                        ElValorMontosDBL(9) += MontoM4
                        ElValorPagoDetallesSTR(9) = Laury2 & " " & LauryCod & MonedGet
                    Case 9
                        If LMnd = Mone.ToString Then
                            ElValorMontosDBL(5) += MontoM4
                            ElValorPagoDetallesSTR(5) = Laury2 & " " & LauryCod & MonedGet
                        Else
                            ElValorMontosDBL(10) += MontoM4
                            ElValorPagoDetallesSTR(10) = Laury2 & " " & LauryCod & MonedGet
                        End If
                    Case Else
                        If LMnd = Mone.ToString Then
                            ElValorMontosDBL(0) += MontoM4
                        Else 'MMx = 4
                            ElValorMontosDBL(4) += MontoM4
                            ElValorPagoDetallesSTR(4) = Laury2 & " " & LauryCod & MonedGet
                        End If
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' In robot mode, the shown event selects a customer and puts placeholder data in place if none
    ''' was found. It then runs the cash payment, reloads the payments and totals, and clicks
    ''' Button1. The Refresh calls repaint the form between these steps.
    ''' </summary>
    Private Sub PagoNew_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtSearch.Focus()
        If ModoRobot = 1 Then
            SeleccionarClienteToolStripMenuItem.PerformClick()
            If TxtRif.Text = "" Then
                TxtRif.Text = "1"
                LblNcliente.Text = "Cliente de Prueba ROBOT"
                TxtDirv.Text = "Dirección de Prueba"
                TxtTelV.Text = "0"
            End If
            Button7.PerformClick()
            Call CargarPagosMaked(Val(LblPedidoE.Tag), 0)
            SumaPagos()

            Me.Refresh()
            Button1.PerformClick()
            Me.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Locking makes the search box read-only and copies the customer to the ventas form. Unlocking
    ''' only releases the flag and the search box; the copied data stays on ventas.
    ''' </summary>
    Friend Sub BloquearAlCambiarClienteAqui(nlock As Boolean)
        If nlock = True Then
            BloqueoClienteCambiar = True
            TxtSearch.ReadOnly = True
            ClonarCliente()
        Else
            BloqueoClienteCambiar = False
            TxtSearch.ReadOnly = False
        End If
    End Sub
    Sub ClonarCliente()
        ' The copy is made only when the RIF differs, so a matching RIF leaves ventas unchanged
        ' even if its other fields differ.
        If ventas.TxtRif.Text <> TxtRif.Text Then
            ventas.TxtRif.Text = TxtRif.Text
            ventas.LblNcliente.Text = LblNcliente.Text
            ventas.lblidcl.Text = Val(lblidcl.Text)
            ventas.TxtDirv.Text = TxtDirv.Text
            ventas.TxtTelV.Text = TxtTelV.Text
        End If
    End Sub
    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        ' The on-screen keyboard opens modelessly, with this form's title passed to it.
        KeyboardNew.PrepararKeyBoard(False, Me.Text)
        KeyboardNew.Show()
    End Sub


    ''' <summary>
    ''' Balance in favour requires a loaded customer, an amount paid above the total and a sale not
    ''' on credit. The button's Tag is cleared before the dialog opens, which receives the missing
    ''' amount, the order and the RIF.
    ''' </summary>
    Private Sub BtnAfavorCliente_Click(sender As Object, e As EventArgs) Handles BtnAfavorCliente.Click
        Call SumaPagos()
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If CDbl(LblPagado.Text) <= CDbl(LblFinal.Text) Then Exit Sub
        If deContadoOaCRedito = True Then Exit Sub
        TrazasLogs("Implementando Saldo a Favor|Pedido: " & LblPedidoE.Tag & "|Inicia proceso de Saldo a Favor sobre documento x Monto Total " & LblfinalE.Text)
        BtnAfavorCliente.Tag = ""
        Tpay_asigSaldoFavor.PrepararDatos(0, CDbl(LblFalta.Text), Val(LblPedidoE.Tag), TxtRif.Text)
        Tpay_asigSaldoFavor.ShowDialog()
        Call CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        Call SumaPagos()
    End Sub

    Private Sub PorRIFToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorRIFToolStripMenuItem.Click
        AjustarPOrdondeBusco(0)
    End Sub

    Private Sub PorMembresíaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorMembresíaToolStripMenuItem.Click
        AjustarPOrdondeBusco(1)
    End Sub
#End Region

    Private Sub SeleccionarClienteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeleccionarClienteToolStripMenuItem.Click
        TxtSEarchKeyPressRemote()
    End Sub

    Private Sub GuardarPedidoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GuardarPedidoToolStripMenuItem.Click
        ' The order is stored from the sales screen; its payments stay on it for when it is reopened.
        ventas.GuardarPedidoToolStripMenuItem.PerformClick()
        ' HrespA is the same flag BtnVuelto reads after Seguro. The form closes only when it is
        ' True once the save has run.
        If HrespA Then Me.Close()
    End Sub

    ' Facturado Manualmente: the sale closes as an invoice written by hand (FacturarLegal mode 1, fmanual).
    Private Sub FacturadoManualmenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturadoManualmenteToolStripMenuItem.Click
        FacturarLegal(1)
    End Sub

    ''' <summary>
    ''' Shows the invoice as FacturarLegal would issue it, with number 0 and VeroImprimir set, so no
    ''' number is taken and nothing is stored. Fiscal printers and digital invoicing issue the
    ''' document itself, so they have no preview.
    ''' </summary>
    Private Sub VistaPreviaDeFacturaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VistaPreviaDeFacturaToolStripMenuItem.Click
        If Strings.Left(ImpFact.ToString, 16) = "Impresora Fiscal" Or Strings.Left(ImpFact.ToString, 15) = "Factura Digital" Or UsingDigInvoice Then
            MsgBox("¡No hay Vista Previa para este medio de Facturación!", vbExclamation, "Vista Previa de Factura")
            Exit Sub
        End If
        ' The payment slots are filled before the invoice call, which receives them through
        ' ElValorMontosDBL and ElValorPagoDetallesSTR.
        RepararValoresNumericos()
        EsquemadePagoFacturar()
        ' The tax bases and taxes are read from the ventas labels and converted to Double, so each
        ' of those labels must hold a number.
        Dim backup_bases() As Double = {ventas.lblb1.Text, ventas.lblb2.Text, ventas.lblb3.Text, ventas.lblb4.Text, ventas.lblex.Text, ventas.lblGastosReemb.Text}
        Dim backup_impuestos() As Double = {ventas.lbli1.Text, ventas.lbli2.Text, ventas.lbli3.Text}
        Dim backup_basesT() As Double = {ventas.lblB1T.Text, ventas.lblb2T.Text, ventas.lblb3T.Text, ventas.lblb4T.Text, ventas.lblexT.Text}
        Dim backup_impuestosT() As Double = {ventas.lbli1T.Text, ventas.lbli2T.Text, ventas.lbli3T.Text}
        StarInvoiceService(0, False, ImpFact.ToString, 0, tipoFact.ToString, lblpgo.Text, SerieNroUniqueA, ventas.db1, lblsub.Text, LblFinal.Text, ventas.lblTotalTerceros.Text,
               ventas.lbldpor.Text, ventas.lbldesc.Text, ventas.lblprr.Text, ventas.lblrecarga.Text, deContadoOaCRedito, LblNcliente.Text.ToUpper, TxtRif.Text.ToUpper, TxtDirv.Text.ToUpper, TxtTelV.Text.ToUpper, LblEmail.Text.ToLower, Val(lblidcl.Text), LblNombreTerceros.Text, LblRifTerceros.Text, DevContribuyeSTR(Val(LblContribuyente.Text)), DevJuridicoSTR(Val(LblJuridico.Text)), DevIdentificaSTR(Val(LblIdentifica.Text)), lblextradatos.Text, lblfechae.Text, lblfechavence.Text, PrepararFormatoTimeFree(Main.lblhora.Text), cmbvende.Text.ToUpper, cmbtramsporte.Text.ToUpper, cmbbulto.Text, ventas.lblExpedienteIMport.Text, ElValorMontosDBL, ElValorPagoDetallesSTR, LblPagado.Text, txtotrosmsg.Text, Val(ventas.lblpedido.Text), backup_bases, backup_impuestos, backup_basesT, backup_impuestosT, ventas.lblmoneda.Text, DevMonedaValorcambioDeCobroDBL(ventas.lblmoneda.Text), 0, 0, "", lbladjuntar.Text, "", "", "", "", "", 0, lblcaligtf.Text, ventas.lblQtyPiezas.Text, True)
    End Sub

    ' An inactive customer's status blinks while Timer1 runs; LocalCliente starts it and, for an active one, stops it and sets the colour.
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        LblStatus.ForeColor = If(LblStatus.ForeColor = Color.Red, Color.White, Color.Red)
    End Sub

    ' Enter moves on, as in txtotrosmsg: control number to the message, seller to transport, packages to Facturar.
    Private Sub Cmbcontrol_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcontrol.KeyPress
        If e.KeyChar = Chr(13) Then txtotrosmsg.Focus()
    End Sub

    Private Sub Cmbvende_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbvende.KeyPress
        If e.KeyChar = Chr(13) Then cmbtramsporte.Focus()
    End Sub

    Private Sub Cmbbulto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbbulto.KeyPress
        ' Only Backspace (8) and the digits 0 to 9 (48 to 57) get through; every other key except
        ' Enter is blanked before it reaches the box.
        Select Case AscW(e.KeyChar)
            Case 8, 48 To 57
            Case 13 : Button1.Focus()
            Case Else : e.KeyChar = ""
        End Select
    End Sub

    ' Despachar: the customer's dispatch addresses; DirDespachos writes the chosen one into txtotrosmsg.
    Private Sub Linksucur_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linksucur.LinkClicked
        ' The dialog receives the raw dispatch field taken from the customer record.
        DirDespachos.LblDespacho.Text = lbldespacho.Text
        DirDespachos.Text = "Direcciones de despacho"
        DirDespachos.ShowDialog()
    End Sub

End Class
