' Loads a customer's debt documents from the deudacustomerlist table into the DbFact grid,
' converts their amounts between currencies, totals them and turns the toolbar actions on or off
' from the checked rows. It also moves focus between the data fields on Enter and starts customer
' searches. Form-level state ties the handlers together: slrow and slrow2 are set by the grid
' mouse and key events and read by the toolbar handlers, lblsele holds the count of checked
' documents, and an enabled cmdsalvar marks edit mode, which blocks most debt actions.
' Buscar_deudas must rebuild the fixed column layout before filling rows, then calls Sumadeudas,
' which resets the selection. Integral_pag_deuda merges documents and payments into one grid, and
' EsquemadeAnulado reads a per-number text file from the company folder.
Imports MySql.Data.MySqlClient
Imports System.Net.Mail
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clear runs first so repeated calls do not duplicate entries; the five items keep the order
    ''' they are added in, so item indexes 0 to 4 follow that order.
    ''' </summary>
    Private Sub ListarModosPrice()
        cmbpriceaplica.Items.Clear()
        cmbpriceaplica.Items.Add("Precio 1 (PVP)")
        cmbpriceaplica.Items.Add("Precio 2 (Mayor)")
        cmbpriceaplica.Items.Add("Precio 3 (Oferta)")
        cmbpriceaplica.Items.Add("Precio 4 (Alterno)")
        cmbpriceaplica.Items.Add("No Aplica")
    End Sub
    ''' <summary>
    ''' Same pattern as the price list: the combo is cleared, then refilled with three fixed classes
    ''' at indexes 0 to 2.
    ''' </summary>
    Private Sub ListarClaseCustomer()
        Cmbclass.Items.Clear()
        Cmbclass.Items.Add("Tipo A")
        Cmbclass.Items.Add("Tipo B")
        Cmbclass.Items.Add("Tipo C")
    End Sub
    ''' <summary>
    ''' Picks the search mode passed to FindCliente: 1 by default, 0 when searching by ID and 2 when
    ''' searching by membership. The membership check runs second, so if both menu items are checked
    ''' the mode ends as 2.
    ''' </summary>
    Private Sub Txtsearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txtsearch.KeyPress
        ' Empty search text or edit mode ignores the key completely.
        If Txtsearch.Text = "" Then Exit Sub
        If cmdsalvar.Enabled Then Exit Sub
        Dim buscarID As Int16 = 1
        If IDToolStripMenuItem.CheckState = CheckState.Checked Then
            ' Val reads leading digits only, so "abc" gives 0 and is rejected while "12a" gives 12
            ' and is accepted.
            If Val(Txtsearch.Text) = 0 Then
                MsgBox("Debe especificar un número de ID válido", 48 + 0, "Error en Número de ID")
                Exit Sub
            Else
                buscarID = 0
            End If
        End If
        'En caso de búsqueda por membresía...
        If MembresiaToolStripMenuItem.CheckState = CheckState.Checked Then
            If Val(Txtsearch.Text) = 0 Then
                MsgBox("Debe especificar un número de membresía válido", 48 + 0, "Error en Número de Membresía")
                Exit Sub
            Else
                buscarID = 2
            End If
        End If
        ' The validation above runs on every key press, but the search itself runs only when the
        ' key is Enter (Chr 13).
        If e.KeyChar <> Chr(13) Then Exit Sub
        FindCliente(Txtsearch.Text, buscarID)
    End Sub

    Private Sub chkvendei_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkvendei.CheckedChanged
        ' Only a change made while the checkbox has focus touches btnvende, so setting Checked
        ' from code while focus is elsewhere leaves the button as it is.
        If Not chkvendei.Focused Then Exit Sub
        btnvende.Enabled = chkvendei.Checked
    End Sub

    Private Sub Txtlimite_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlimite.KeyPress
        ' Dot and comma both pass through Cambiadecimales first. Only backspace, Enter, digits and
        ' a comma get through the filter, so the decimal separator survives only when
        ' Cambiadecimales returns a comma; any other key is blanked out.
        If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        Select Case e.KeyChar
            Case Is = Chr(8), Chr(13), "0" To "9", ","

            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar <> Chr(13) Then Exit Sub
        TxtMenbresia.Focus()
    End Sub
    ''' <summary>
    ''' Enter moves focus along a fixed chain: name, address, city, state, area code, phone, email,
    ''' notes, then the class combo.
    ''' </summary>
    Private Sub Txtnombre_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtnombre.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        txtdir.Focus()
    End Sub

    ''' <summary>
    ''' The tax-ID field jumps to the legal-type combo on Enter.
    ''' </summary>
    Private Sub Txtrif_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtrif.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        cmbjuridica.Focus()
    End Sub
    Private Sub Txtdir_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtdir.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        txtcity.Focus()
    End Sub
    Private Sub Txtcity_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcity.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        txtestado.Focus()
    End Sub
    Private Sub Txtestado_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtestado.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        txtddn.Focus()
    End Sub
    Private Sub Txtddn_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtddn.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        txttel.Focus()
    End Sub
    Private Sub Txttel_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttel.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        txtemail.Focus()
    End Sub
    Private Sub Txtemail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtemail.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        txtobserva.Focus()
    End Sub
    Private Sub Txtobserva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtobserva.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        Cmbclass.Focus()
    End Sub
    ''' <summary>
    ''' Focus is set on Shown, when the form is already visible, so the caret lands in the search
    ''' box.
    ''' </summary>
    Private Sub Cliente_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Txtsearch.Focus()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngrupo.Click
        ' Guards against opening the groups dialog a second time while it is already open.
        If FormIsOpenYet("grupos") Then MsgBox("Ya esta abierto el grupo de Clientes", vbExclamation, "Grupo de Clientes abierto") : Exit Sub
        grupos.Text = "Seleccionar grupo de clientes"
        grupos.ShowDialog()
    End Sub
    Private Sub PorCobrarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PorCobrarToolStripMenuItem.Click
        ' Val of an empty label gives 0, so Buscar_deudas only rebuilds the empty columns and
        ' loads no rows.
        Buscar_deudas(Val(lblidcl.Text), 0)
    End Sub

    Private Sub CobradosToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CobradosToolStripMenuItem.Click
        Buscar_deudas(Val(lblidcl.Text), 1)
    End Sub

    ''' <summary>
    ''' Fixed column indexes matter elsewhere: 0 is the Aplicar checkbox, 6 the total, 8 the paid
    ''' amount, 9 the balance, 13 the overdue text, 15 the record key and 17 the document currency.
    ''' SeleccionarDocs, Sumadeudas and the toolbar handlers read these by number, so reordering the
    ''' columns breaks them.
    ''' </summary>
    Private Sub Buscar_deudas(ByVal IdCliente As Integer, ByVal CobradosNoCobrados As Byte)
        DbFact.Columns.Clear()
        Dim Cc As New DataGridViewCheckBoxColumn
        Cc.Name = "0"
        Cc.HeaderText = "Aplicar"
        DbFact.Columns.Add(Cc)
        ' Amount headers name the currency selected by CuentasEnDivisasShort.
        Dim myMone As String = DevMonedaSTR(CuentasEnDivisasShort)
        DbFact.Columns.Add(1, "ID Cliente")
        DbFact.Columns.Add(2, "N. Doc.")
        DbFact.Columns.Add(3, "F.Emite")
        DbFact.Columns.Add(4, "F.Vence")
        DbFact.Columns.Add(5, "Tipo")
        DbFact.Columns.Add(6, "Total " & myMone)
        DbFact.Columns.Add(7, "A favor " & myMone)
        DbFact.Columns.Add(8, "Pagado " & myMone)
        DbFact.Columns.Add(9, "Actual " & myMone)
        DbFact.Columns.Add(10, "ID Caja")
        DbFact.Columns.Add(11, "Pedido Nro.")
        DbFact.Columns.Add(12, "ID Vendedor")
        DbFact.Columns.Add(13, "Caducidad")
        DbFact.Columns.Add(14, "Detalle")
        DbFact.Columns.Add(15, "key")
        DbFact.Columns.Add(16, "Tasa Cambio A " & Mone.ToString)
        DbFact.Columns.Add(17, "Moneda Doc")
        DbFact.Columns.Item(3).DefaultCellStyle.Format = "dd/MM/yyyy"
        DbFact.Columns.Item(4).DefaultCellStyle.Format = "dd/MM/yyyy"
        'mod 3 de enero 2013
        If EF_fechas("28/01/2013") Then
            DbFact.Columns.Item(3).DefaultCellStyle.Format = "MM/dd/yyyy"
            DbFact.Columns.Item(4).DefaultCellStyle.Format = "MM/dd/yyyy"
        End If
        DbFact.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbFact.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbFact.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbFact.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbFact.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' Hidden columns still hold data; the adjust handler reads the key from 15 and the
        ' currency from 17.
        DbFact.Columns(7).Visible = False
        DbFact.Columns(1).Visible = False
        DbFact.Columns(15).Visible = False
        DbFact.Columns(16).Visible = False
        DbFact.Columns(17).Visible = False

        DbFact.Columns(0).Width = 70
        DbFact.Columns(1).Width = 70

        ' The column layout is rebuilt even for an invalid customer, so the grid shows headers
        ' with no rows.
        If IdCliente < 1 Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Both sides are rounded to two decimals so tiny floating differences do not misclassify a
        ' document: paid 99.999 against a debt of 100.00 rounds to 100.00 on both sides and counts
        ' as collected, not pending.
        Dim OpFiltre As Object = "ROUND(ltotalpagado,2) < ROUND(ltotaldeuda,2) " 'faltaba el <
        lblTitulDoc.Text = "Documentos por Cobrar"
        If CobradosNoCobrados = 1 Then
            OpFiltre = "ROUND(ltotalpagado,2) >= ROUND(ltotaldeuda,2) "
            lblTitulDoc.Text = "Documentos Cobrados"
        End If
        ' Besides the paid filter, only rows with lidtipodeuda 0 and lstatus 0 for this customer
        ' are returned.
        MyCommand.CommandText = "select * from deudacustomerlist where " & OpFiltre & "and lidtipodeuda = 0 and lidcliente=" & IdCliente & " and lstatus=0"
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            DbFact.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    Dim Vencido As String = "A Tiempo"
                    Dim fecvenceToFind As String = MyData.Rows(i).Item("lfechavence").ToString 'Fecha de Vencimiento
                    ' A document is marked overdue when the date shown in Main.LblFecaja is later
                    ' than its due date; this text lands in column 13 and drives the pink rows in
                    ' Sumadeudas.
                    If Main.LblFecaja.Text > CDate(fecvenceToFind) Then Vencido = "Vencida"
                    Dim totalDeuda As Double = MyData.Rows(i).Item("ltotaldeuda").ToString
                    Dim totalPagado As Double = MyData.Rows(i).Item("ltotalpagado").ToString
                    Dim moneDeuda As Byte = Val(MyData.Rows(i).Item("lmonedeuda").ToString)
                    Dim TasaCambio As Double = MyData.Rows(i).Item("ltasacambio").ToString

                    'Mod 1
                    Dim myCambioActual As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(moneDeuda))
                    totalDeuda = PriceInDifMoneyUPS(totalDeuda, myCambioActual)
                    totalPagado = PriceInDifMoneyUPS(totalPagado, myCambioActual)
                    'Mod 2 for money a pagar in
                    If myMone <> Mone.ToString Then
                        'Ahora acá buscaremos el cambio que tenga el documento
                        If moneDeuda = 0 Then
                            myCambioActual = TasaCambio
                        Else
                            myCambioActual = DevMonedaValorcambioDeCobroDBL(myMone)
                        End If
                        'Fin buscar cambio del documento
                        totalDeuda = PriceInDifMoneyDownS(totalDeuda, myCambioActual)
                        totalPagado = PriceInDifMoneyDownS(totalPagado, myCambioActual)
                    End If
                    'SI EL DOCUMENTO ESTA EN UNA MONEDA DIFERENTE A LA ELEGIDA, HAY QUE MODIFICAR EL TDEUDA
                    Dim dife As Double = totalDeuda - totalPagado
                    ' Array order must match the column order built above; column 7 is always
                    ' filled with 0.
                    DbFact.Rows.Add(New Object() _
                    {False, Val(MyData.Rows(i).Item("lidcliente").ToString), MyData.Rows(i).Item("ldocnumber").ToString, _
                    FechaFormatedCustomFromYMD(MyData.Rows(i).Item("lfecha").ToString), _
                    FechaFormatedCustomFromYMD(MyData.Rows(i).Item("lfechavence").ToString), _
                    DevTipoDocsOficialSTR(Val(MyData.Rows(i).Item("ltipodoc").ToString)), _
                    My_Formati(totalDeuda, DecTot, 1), 0, My_Formati(totalPagado, DecTot, 1), _
                    My_Formati(dife, DecTot, 1), _
                    MyData.Rows(i).Item("lidcaja").ToString, Val(MyData.Rows(i).Item("lpedidodoc").ToString), MyData.Rows(i).Item("lidvendedor").ToString, _
                    Vencido, MyData.Rows(i).Item("lobservaciones").ToString, _
                    MyData.Rows(i).Item("lyo").ToString, My_Formati(TasaCambio, DecTot, 1), DevMonedaSTR(moneDeuda)})
                Next i
                ' The connection is closed on both branches and again in the Catch, so no path
                ' leaves it open after a load attempt.
                CN_Close(CoN)
            Else
                CN_Close(CoN)
            End If
            ' Totals are recomputed and the payment history grid emptied, so it shows nothing
            ' until it is filled again.
            Sumadeudas()
            Dbpagohis.Rows.Clear()
            DbFact.ClearSelection()
        Catch ex As Exception
            Sumadeudas()
            Dbpagohis.Rows.Clear()
            CN_Close(CoN)
            MsgBox("Error al cargar los documentos del cliente: " & ex.Message, vbCritical, "Error de datos")
        End Try
    End Sub
    ''' <summary>
    ''' Counts checked rows in column 0 and sets the toolbar from the count. None checked: pay, view
    ''' and adjust off, rate change on. One or more: pay on, rate change and adjust off. Exactly
    ''' one: adjust and view also on. For example, two checked rows leave only pay enabled.
    ''' </summary>
    Private Function SeleccionarDocs() As Integer
        Dim Selected As Integer = 0
        lblsele.Text = 0
        TlCambirTasaDivisa.Enabled = True
        For i = 0 To DbFact.Rows.Count - 1
            If DbFact.Item(0, i).Value Then Selected += 1
        Next
        lblsele.Text = Selected
        TlSeeDocumentos.Enabled = False
        Tlpagar.Enabled = False
        If Val(lblsele.Text) > 0 Then
            Tlpagar.Enabled = True
            TlCambirTasaDivisa.Enabled = False
            TlAjustDeuda.Enabled = False
            If Selected = 1 Then
                TlAjustDeuda.Enabled = True
                TlSeeDocumentos.Enabled = True
            End If
        End If
        Return Selected
    End Function
    ''' <summary>
    ''' Totals column 6 and column 8 into the visible labels, with the balance as their difference:
    ''' total 300 and paid 120 give 180. Rows whose column 13 reads "Vencida" are painted pink.
    ''' </summary>
    Sub Sumadeudas()
        lbldocstotal.Text = 0 : lblpagadoinf.Text = 0 : lblsaldoinf.Text = 0
        Dim sumas(2) As Double
        Dim SaldoRestante As Double
        For i As Integer = 0 To DbFact.RowCount - 1
            If IsNumeric(DbFact.Item(6, i).Value) Then sumas(0) += CDbl(DbFact.Item(6, i).Value)
            If IsNumeric(DbFact.Item(8, i).Value) Then sumas(1) += CDbl(DbFact.Item(8, i).Value)
            If IsNumeric(DbFact.Item(17, i).Value) Then sumas(2) += CDbl(DbFact.Item(17, i).Value)
            If DbFact.Item(13, i).Value = "Vencida" Then
                ColorearUnaLinea(DbFact, i, Color.LightPink)
            End If
        Next
        lbldocstotal.Text = My_Formati(sumas(0), DecTot, 1) : lblpagadoinf.Text = My_Formati(sumas(1), DecTot, 1)
        SaldoRestante = (sumas(0) - sumas(1))
        lblsaldoinf.Text = My_Formati(SaldoRestante, DecTot, 1)
        'Pasa la deuda total a dólar, vista como referencia.
        Try
            Dim TDeuda As Double = sumas(0)

            Dim TPagado As Double = sumas(1)
            Dim myMone As String = Mone.ToString
            Dim cambioDeudaTotalDocs As Double = CDbl(LblTasaCambioDeuda.Text)
            ' Accounts kept in a foreign currency scale up and are labelled with Mone; otherwise
            ' they scale down and are labelled with Monex1.
            If CuentasEnDivisasShort > 0 Then
                TDeuda = PriceInDifMoneyUPS(TDeuda, cambioDeudaTotalDocs)
                TPagado = PriceInDifMoneyUPS(TPagado, cambioDeudaTotalDocs)
                myMone = Mone.ToString()
            Else
                TDeuda = PriceInDifMoneyDownS(TDeuda, cambioDeudaTotalDocs)
                TPagado = PriceInDifMoneyDownS(TPagado, cambioDeudaTotalDocs)
                myMone = Monex1.ToString
            End If

            lbldocstotalClon.Text = myMone & " " & My_Formati(TDeuda, DecTot, 1)
            lblpagadoinfClon.Text = myMone & " " & My_Formati(TPagado, DecTot, 1)
            lblsaldoinfClon.Text = myMone & " " & My_Formati(TDeuda - TPagado, DecTot, 1)

        Catch ex As Exception
        End Try
        ' Rate change is allowed only when there are rows and the form is not in edit mode.
        TlCambirTasaDivisa.Enabled = False
        If DbFact.RowCount > 0 And cmdsalvar.Enabled = False Then
            TlCambirTasaDivisa.Enabled = True
        End If
        ' Ends with no selection and pay and adjust off, so SeleccionarDocs must run again after
        ' rows are checked.
        LblTotalDeuda.Text = lblsaldoinf.Text
        lblsele.Text = 0
        Tlpagar.Enabled = False
        TlAjustDeuda.Enabled = False
    End Sub
    ''' <summary>
    ''' Requires exactly one checked document, and slrow must point to that checked row; otherwise
    ''' it exits.
    ''' </summary>
    Private Sub TlAjustDeuda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlAjustDeuda.Click
        If cmdsalvar.Enabled Then Exit Sub
        If DbFact.RowCount = 0 Then Exit Sub
        If Val(lblsele.Text) = 0 Then
            MsgBox("¡No se ha seleccionado ningun Registro!", vbExclamation, "Sin selección activa") : Exit Sub
        End If
        If Val(lblsele.Text) > 1 Then
            MsgBox("¡Debe seleccionar solo un documento para modificar!", vbExclamation, "Multiple selección") : Exit Sub
        End If
        ' slrow comes from the last grid click or key. If the checked row differs from the current
        ' row, nothing happens.
        If CBool(DbFact.Item(0, slrow).Value) = False Then Exit Sub
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        MsgBox("¡Esta opción ajusta el saldo del documento seleccionado!", vbInformation, "Redefinir saldo de documentos")
        Dim rresp As Int16 = MsgBox("¿Desea Ajustar el Saldo del Documento seleccionado?", vbQuestion + vbYesNo, "Ajusta el saldo de un Registro")
        If rresp = vbNo Then Exit Sub
        ' HrespA is reset before Seguro so only an approval given during this call lets the
        ' adjustment go on.
        HrespA = False
        Seguro(105, "Ajustar saldos en DOCUMENTO de Cliente " & txtnombre.Text & "," & txtrif.Text)
        If HrespA = False Then Exit Sub
        Dim Monedoctorowdeuda As Byte = Val(DbFact.Item(17, slrow).Value)
        TlAjustDeuda.Enabled = False
        ' The hidden key in column 15 identifies the debt record handed to TdeudaAjuste.
        Dim Iddocrow As Integer = Val(DbFact.Item(15, slrow).Value)
        ' Converted from the formatted cell text, so the amounts are in the display currency built
        ' by Buscar_deudas.
        Dim TotalDeudaDoc As Double = DbFact.Item(6, slrow).Value
        Dim totalpagadoDoc As Double = DbFact.Item(8, slrow).Value
        TdeudaAjuste.SetInfoData(0, Iddocrow, "Ajuste Deuda Cliente", "Total Deuda", "Total Pagado", DevMonedaSTR(CuentasEnDivisasShort), TotalDeudaDoc, totalpagadoDoc, False, False, 0)
        TdeudaAjuste.ShowDialog()
        ' Reloads the customer by ID (mode 0) so the grid reflects the adjustment.
        FindCliente(Val(lblidcl.Text), 0)
    End Sub

    ''' <summary>
    ''' Only FCT, NCD, NDB and NTE documents can be viewed. An order number of 0 in column 11 sets
    ''' myFiscalOP to False.
    ''' </summary>
    Private Sub TlSeeDocumentos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TlSeeDocumentos.Click
        If cmdsalvar.Enabled Then Exit Sub
        If DbFact.RowCount = 0 Then Exit Sub
        If Val(lblsele.Text) = 0 Then
            MsgBox("¡No se ha seleccionado ningun Registro!", vbExclamation, "Sin selección activa") : Exit Sub
        End If
        If Val(lblsele.Text) > 1 Then Exit Sub
        If CBool(DbFact.Item(0, slrow).Value) = False Then Exit Sub
        Dim tipodoc As String = DbFact.Item(5, slrow).Value.ToString
        Dim okey As Boolean = False
        If tipodoc = "FCT" Or tipodoc = "NCD" Or tipodoc = "NDB" Or tipodoc = "NTE" Then okey = True
        Dim NroDoc As Integer = Val(DbFact.Item(11, slrow).Value)
        Dim myFiscalOP As Boolean = True
        If NroDoc = 0 Then myFiscalOP = False
        If okey = False Then Exit Sub
        okey = MostrarMyDocumento(NroDoc, DbFact.Item(2, slrow).Value, tipodoc, DbFact.Item(3, slrow).Value, myFiscalOP, 1)
        ' If the first lookup fails and the type is FCT, it retries as NTE; other types simply
        ' retry with the same arguments.
        If okey = False Then
            If tipodoc = "FCT" Then tipodoc = "NTE"
            okey = MostrarMyDocumento(NroDoc, DbFact.Item(2, slrow).Value, tipodoc, DbFact.Item(3, slrow).Value, myFiscalOP, 1)
        End If
        If okey Then
            Emisiones.ShowDialog()
        Else
            MsgBox("¡Imposible mostrar el Documento seleccionado!", vbExclamation, "Datos no encontrados")
        End If
        ' Refresh runs whether or not the document could be shown.
        ActualizarToolStripMenuItem.PerformClick()
    End Sub

    ''' <summary>
    ''' Records the current row in slrow on every key release, but passes it to Accione only when
    ''' the current cell is the checkbox column.
    ''' </summary>
    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbFact.KeyUp
        If DbFact.Rows.Count = 0 Then Exit Sub
        slrow = DbFact.CurrentRow.Index
        If DbFact.CurrentCell.ColumnIndex <> 0 Then Exit Sub
        Accione(slrow)
    End Sub

    ''' <summary>
    ''' Mouse counterpart of the key handler, with the same slrow update and checkbox-column rule.
    ''' </summary>
    Private Sub db1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DbFact.MouseUp
        If DbFact.Rows.Count = 0 Then Exit Sub
        slrow = DbFact.CurrentRow.Index

        If DbFact.CurrentCell.ColumnIndex <> 0 Then Exit Sub
        Accione(slrow)
    End Sub
    ''' <summary>
    ''' Builds a nine-column merged grid: document rows copy DbFact columns 1 to 8, then payment
    ''' rows follow. The ninth column is never filled.
    ''' </summary>
    Sub Integral_pag_deuda()
        dbcontrolintegral.Rows.Clear()
        dbcontrolintegral.Columns.Clear()
        dbcontrolintegral.Columns.Add(0, "add")
        dbcontrolintegral.Columns.Add(1, "add")
        dbcontrolintegral.Columns.Add(2, "add")
        dbcontrolintegral.Columns.Add(3, "add")
        dbcontrolintegral.Columns.Add(4, "add")
        dbcontrolintegral.Columns.Add(5, "add")
        dbcontrolintegral.Columns.Add(6, "add")
        dbcontrolintegral.Columns.Add(7, "add")
        dbcontrolintegral.Columns.Add(8, "add")

        For i As Integer = 0 To DbFact.Rows.Count - 1
            dbcontrolintegral.Rows.Add(DbFact.Item(1, i).Value, DbFact.Item(2, i).Value, DbFact.Item(3, i).Value, DbFact.Item(4, i).Value, DbFact.Item(5, i).Value, _
                                       DbFact.Item(6, i).Value, DbFact.Item(7, i).Value, DbFact.Item(8, i).Value)
        Next
        ' Payment rows put 0 in the customer slot, the "** Pago" marker where documents carry
        ' their due date, and zeros in the total and credit slots.
        For i As Integer = 0 To Dbpagohis.Rows.Count - 1
            dbcontrolintegral.Rows.Add(0, Dbpagohis.Item(3, i).Value, Dbpagohis.Item(0, i).Value, "** Pago", Dbpagohis.Item(1, i).Value, _
                                       0, 0, Dbpagohis.Item(2, i).Value)
        Next
        ' Only the sort arrow is set; the rows keep the order in which they were added.
        dbcontrolintegral.Columns.Item(1).HeaderCell.SortGlyphDirection = SortOrder.Ascending
    End Sub

    Private Sub dbpagohis_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Dbpagohis.KeyUp
        MiniHacer()
    End Sub

    Private Sub dbpagohis_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Dbpagohis.MouseUp
        MiniHacer()
    End Sub
    ''' <summary>
    ''' Annul and view-payment tools stay disabled when the payment grid is empty; otherwise the
    ''' current row goes into slrow2 for later use.
    ''' </summary>
    Sub MiniHacer()
        tlanularpago.Enabled = False : tlseepayway.Enabled = False
        If Dbpagohis.Rows.Count < 1 Then Exit Sub
        slrow2 = Dbpagohis.CurrentRow.Index
        tlanularpago.Enabled = True : tlseepayway.Enabled = True
        tlanularpago.Tag = "2"
    End Sub

    ''' <summary>
    ''' Reads cx&lt;number&gt;.tmp from the company's Cuentas folder and joins all lines with no
    ''' separator. A missing file or any read error returns an empty string.
    ''' </summary>
    Private Function EsquemadeAnulado(ByVal nroToFind As Integer) As String
        Dim CCuenta As String = RutaMain.ToString & EmpFolder & "Cuentas\cx" & nroToFind & ".tmp"
        If My.Computer.FileSystem.FileExists(CCuenta) = False Then
            Return ""
        End If
        Dim files As System.IO.StreamReader = Nothing
        Try
            files = New System.IO.StreamReader(CCuenta)
            Dim cont_Lines As String = ""
            Dim line As String = ""
            Do
                line = files.ReadLine
                ' The last ReadLine returns Nothing, which adds no text when concatenated, so the
                ' loop ends without a stray value.
                cont_Lines += line
            Loop Until line Is Nothing
            Return cont_Lines
        Catch ex As Exception
            Return ""
        Finally
            ' The reader is closed on every path, including the early Return inside Try.
            If files IsNot Nothing Then files.Close()
        End Try
    End Function

End Class
