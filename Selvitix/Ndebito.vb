''' <summary>
''' Issues a customer debit note made of a single service line. Load fills the tax combo and clears
''' the inputs, and TxtMonto's key filter accepts only digits and separators. btnaceptar then checks
''' that the day is open, billing is allowed, and the concept and amount are valid. It computes
''' base, tax and total, and puts one row in Db1. It then takes an order number and issues the note
''' through StarInvoiceService, which stops the process if it fails. After that the note is saved,
''' recorded in ventas and added to the customer's debt. Customer data is read from the Clientes
''' form and the date and time from Main, so Clientes must already hold the customer.
''' </summary>
Public Class Ndebito

    ''' <summary>
    ''' Nota de Débito a un cliente: one service line, taxed as cmbiva names, is issued through
    ''' StarInvoiceService (type 2), stored in ventas as NDB on credit and owed by the customer.
    ''' Clientes fills lblidcl, txtnombre and txtrif before ShowDialog.
    ''' </summary>
    Private Sub Ndebito_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ELocal_inicia(Db1)
        Dev_Tax_ListAdd(cmbiva)
        ' Non-contributors are always exempt.
        If IsContribuyente Then cmbiva.Text = DevTaxNameSTR(1) Else cmbiva.Text = DevTaxNameSTR(0)
        ' Only contributors can change the rate, so a non-contributor's note always keeps the rate
        ' set on the line above.
        cmbiva.Enabled = IsContribuyente
        Label6.Text = Mone.ToString
        TxtConcepto.Text = ""
        TxtMonto.Text = ""
        TxtAfecta.Text = ""
        dateafecta.Value = Today
    End Sub

    Private Sub TxtMonto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TxtMonto.KeyPress
        ' Both separator keys go through Cambiadecimales before the filter below checks the
        ' resulting character.
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        ' Only digits, backspace (8), Enter and the two separators get through. Any other key
        ' becomes Chr(0), which the TextBox ignores. Pasted text is not filtered, which is why the
        ' amount is checked again before use.
        Select Case e.KeyChar
            Case "0"c To "9"c, Chr(8), Chr(Keys.Enter), ",", "."
            Case Else
                e.KeyChar = Chr(0)
        End Select
    End Sub

    Private Sub btnaceptar_Click(sender As Object, e As EventArgs) Handles btnaceptar.Click
        ' Notes are refused while Main's day status reads "Finalizado", until the day is started
        ' again.
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", MsgBoxStyle.Information, "Denegado el Acceso")
            Exit Sub
        End If
        If prohibirfact = False Then
            MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", MsgBoxStyle.Exclamation, "Configuración de Seguridad al facturar")
            Exit Sub
        End If
        If Trim(TxtConcepto.Text) = "" Then
            MsgBox("¡Escriba el concepto de la Nota de Débito!", MsgBoxStyle.Exclamation, "Nota de Débito")
            TxtConcepto.Focus()
            Exit Sub
        End If
        ' OrElse stops at IsNumeric, so CDbl never sees text it cannot convert, such as "abc".
        If Not IsNumeric(TxtMonto.Text) OrElse CDbl(TxtMonto.Text) <= 0 Then
            MsgBox("¡Especifique un monto mayor a cero!", MsgBoxStyle.Exclamation, "Nota de Débito")
            TxtMonto.Focus()
            Exit Sub
        End If

        Dim TipoNF As String = tipoFact.ToString, NOF As String = ImpFact.ToString, ControlNF As String = SerieNroUniqueA
        ' If no printer name is found, the local configuration is reloaded once and both the
        ' printer and the type are read again. If it is still empty, the note is not issued.
        If NOF = "" Then Conf_Local_OPEN() : NOF = ImpFact.ToString : TipoNF = tipoFact.ToString
        If NOF = "" Then
            MsgBox("¡No se ha detectado impresora para facturar!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "Facturación")
            Exit Sub
        End If

        ' As in the generic service of ventas, with YesIva the amount typed includes the tax.
        Dim Tasa As Double = DevTaxNowValorDbl(cmbiva.Text)
        Dim Precio As Double = CDbl(TxtMonto.Text)
        ' The divisor is built from the rate's digits. For a rate of 16, Format gives "16.00" (or
        ' "16,00"), removing both separators gives "1600", and Val("1.1600") is 1.16. An amount of
        ' 116 then gives a Precio of 100.
        If YesIva Then Precio = My_Formati(Precio / Val("1." & Replace(Replace(Format(Tasa, "00.00"), ",", ""), ".", "")), DecTot, 0)
        ' With Precio 100 and Tasa 16, Impuesto is 16 and Total is 116, each passed through
        ' My_Formati with DecTot.
        Dim Impuesto As Double = My_Formati(Precio * Tasa / 100, DecTot, 0)
        Dim Total As Double = My_Formati(Precio + Impuesto, DecTot, 0)

        ' Bases: three rates, exonerated, exempt, reimbursable; taxes: the three rates.
        Dim Bases(5) As Double, Taxes(2) As Double
        ' Only codes 1 to 3 put the tax into Taxes. Exonerated (4), reimbursable (10) and every
        ' other code fill only a base.
        Select Case DevTaxNameINT(cmbiva.Text)
            Case 1 : Bases(0) = Precio : Taxes(0) = Impuesto
            Case 2 : Bases(1) = Precio : Taxes(1) = Impuesto
            Case 3 : Bases(2) = Precio : Taxes(2) = Impuesto
            Case 4 : Bases(3) = Precio
            Case 10 : Bases(5) = Precio
            Case Else : Bases(4) = Precio
        End Select
        Dim BasesT(4) As Double, TaxesT(2) As Double
        Dim Montos(11) As Double, Detalles(11) As String
        ' Strings in a new array start as Nothing, so Detalles is set to "" before being passed.
        ' BasesT, TaxesT and Montos are left at zero.
        For n As Integer = 0 To 11
            Detalles(n) = ""
        Next

        Dim Concepto As String = Trim(TxtConcepto.Text).ToUpper
        ' Db1 is cleared so the note carries exactly one line, and its price columns hold the net
        ' Precio, not Total.
        Db1.Rows.Clear()
        Db1.Rows.Add(1, "SERVICIO", Concepto, My_Formati(Precio, DecTot, 1), My_Formati(Precio, DecTot, 1), cmbiva.Text, DevUniMedidaStr(0), "", "SERVICIO",
                     "", "", 0.0, 0, 5, "", 0, 0.0, 0.0, "", "0", 0, 0, "", 1.0, "",
                     Tasa, 0, 0, "", "", 0, 0.0, 0, "", My_Formati(Precio, DecTot, 1), My_Formati(Precio, DecTot, 1), 0, ItemCodeSignatureUnique(), 0.0)

        ' The order number is taken before issuing, so a value of 0 or less stops the process
        ' before anything is sent.
        Dim Pedido As Integer = AumentarNumbers("p")
        If Pedido <= 0 Then
            MsgBox("¡Error tratando de obtener el numero de pedido!", MsgBoxStyle.Information, "Imposible obtener numero de pedido")
            Exit Sub
        End If
        Dim Fecha As String = Main.LblFecaja.Text
        Dim Hora As String = PrepararFormatoTimeFree(Main.lblhora.Text)
        Dim FechaAfecta As String = Fecha
        ' The picker date is used only when an affected document is typed; otherwise the affected
        ' date stays as the cash date in LblFecaja.
        If Trim(TxtAfecta.Text) <> "" Then FechaAfecta = FechaFormatedCustomFromYMD(dateafecta.Value.ToString("yyyy-MM-dd"))
        Dim ValorMoneCambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        Dim idcl As Integer = CInt(Val(lblidcl.Text))

        ' Disabling the button blocks a second click while the note is being issued. It is enabled
        ' again on failure and at the end.
        btnaceptar.Enabled = False
        ' If issuing fails, nothing is stored and the form stays open so the user can try again.
        If StarInvoiceService(2, False, NOF, 0, TipoNF, "", ControlNF, Db1, Precio, Total, 0, 0, 0, 0, 0, True, txtnombre.Text.ToUpper, txtrif.Text.ToUpper,
                              Clientes.txtdir.Text.ToUpper, Clientes.txttel.Text.ToUpper, Clientes.txtemail.Text.ToLower, idcl, "", "", Clientes.cmbcontribuye.Text, Clientes.cmbjuridica.Text,
                              Clientes.cmbidentifica.Text, Clientes.lblextradatos.Text, Fecha, Fecha, Hora, "", "", "", "", Montos, Detalles, 0, Concepto, Pedido, Bases, Taxes, BasesT, TaxesT,
                              Mone.ToString, ValorMoneCambio, 0, 0, "", "", "", Trim(TxtAfecta.Text), FechaAfecta, "", Concepto, 0, 0, 0, False) = False Then
            MsgBox("¡No se pudo realizar la Nota de Débito!", MsgBoxStyle.Exclamation, "Error al facturar")
            btnaceptar.Enabled = True
            Exit Sub
        End If

        ' The note has already been issued at this point, so a failed save only warns and the
        ' steps below still run.
        If GuardaVenta_New(Db1, Pedido, "NDB", Fecha, 0, ValorMoneCambio) = False Then
            MsgBox("¡Ha ocurrido un error grave al guardar el documento!", MsgBoxStyle.Critical, "Error de archivo")
        End If
        Dim srespueser As String = ""
        If DFactureAnswerSTR.ToString <> "" Then srespueser = DFactureAnswerSTR.ToString
        ' Stored on credit like the customer's invoices, with the affected document and its date.
        If Inst_int_Ventas(Pedido, NDebitogeneral, NControlft, Trim(TxtAfecta.Text), Fecha, "NDB", Hora, idcl, txtnombre.Text, txtrif.Text, Clientes.txtdir.Text, Clientes.txttel.Text, Concepto,
                           0, Total, 0, 0, Bases(0), Bases(1), Bases(2), Bases(3), Bases(4), Bases(5), Taxes(0), Taxes(1), Taxes(2), Iva1, Iva2, Iva3, 0, 0, 0, 0, 0, 0,
                           0, 0, Total, ValorMoneCambio, "CREDITO", FechaAfecta, "", 0, "", "", "", SerialMaquinaN.ToString, 0, 1, 0,
                           srespueser, 0, Mone.ToString, Fecha, 0, 0, 0, EstacionDiarioTurno, OperadorDiariodeTurno, 0) = False Then
            MsgBox("¡No se pudo registrar la Nota de Débito " & NDebitogeneral & "!", MsgBoxStyle.Critical, "Error de archivo")
        End If

        ' The note is owed by the customer, in the accounts' currency when it is kept in another one.
        Dim Ntotal As Double = Total
        ' When the accounts are kept in a foreign currency, the debt is converted from Total with
        ' the collection exchange rate before being recorded.
        If CuentasEnDivisasShort > 0 Then Ntotal = PriceInDifMoneyDownS(Total, ValorMoneCambio)
        ' The debt is created with nothing paid, and its result is not checked.
        Inst_CrearEditarDeudaClientexDocs(0, 0, idcl, Pedido, DevTipoDocsOficialByte("NDB"), NDebitogeneral, Fecha, Fecha, CuentasEnDivisasShort, Ntotal, 0, ValorMoneCambio, 0, 0, Fecha,
                                          GetIdNombreCaja(EstacionDiarioTurno), UsuarioEnMemoriaTemporal, 0, Concepto)
        TrazasLogs("Nota de Débito|Pedido: " & Pedido & "|NDB " & NDebitogeneral & "|Total " & My_Formati(Total, DecTot, 1))
        MsgBox("¡Nota de Débito " & NDebitogeneral & " registrada Satisfactoriamente!", MsgBoxStyle.Information, "Nota de Débito")
        btnaceptar.Enabled = True
        ' The customer is reloaded on the Clientes form that supplied the data, before this form
        ' closes.
        Clientes.FindCliente(idcl, 0)
        Me.Close()
        ' Dispose after Close releases the form. Load resets the inputs whenever the form is shown
        ' again.
        Me.Dispose()
    End Sub

    Private Sub btncancelar_Click(sender As Object, e As EventArgs) Handles btncancelar.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
