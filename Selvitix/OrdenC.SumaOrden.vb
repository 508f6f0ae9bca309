' Runs a purchase-order form: loading fills the lists, currencies and tax settings, clears the
' order and shows one chosen by a stored sequence number, and key filters steer data entry from
' concept to unit, tax, cost and quantity. The grid db1 holds the order lines, and the code reads
' quantity from column 0, code from 1, tax name from 3, amount from 6, type from 8 and a highlight
' flag from 12. SumaOrden turns those rows into per-tax bases, tax, withholdings, total and item
' count on the labels. tlsave.Enabled works as the edit-mode switch that other handlers check
' before enabling row actions. Starting a new order can first save an unsaved one.
Imports MySql.Data.MySqlClient


Partial Public Class OrdenC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the supplier dialog modally with lblaccion set to 6, and only when FormIsOpenYet
    ''' reports it is not already open; otherwise it warns.
    ''' </summary>
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        If Not FormIsOpenYet("proveedor") Then
            proveedor.lblaccion.Text = 6
            proveedor.ShowDialog()
        Else
            MsgBox("¡Ya esta abierto el módulo de proveedores!", MsgBoxStyle.Exclamation, "Proveedores")
        End If
    End Sub

    ''' <summary>
    ''' Resets the supplier, payment and withholding fields and empties the grid, but leaves the
    ''' total labels as they are; callers such as the New button run SumaOrden afterwards to zero
    ''' them.
    ''' </summary>
    Private Sub LimpiarTodo()
        Label23.Text = LoStatusOrdenCompraSTR(0)
        txtprov.Text = ""
        txtrifprov.Text = ""
        txttelef.Text = ""
        txtidprov.Text = ""
        txtdir.Text = ""
        txtmail.Text = ""
        cmbmedio.Text = ""
        txtref.Text = ""
        txtdetails.Text = ""
        txtivaret.Text = ""
        txtislr.Text = ""
        pxiva.Text = ""
        cmbdefine.Text = "Medio de pago No definido"
        nudays.Value = 0
        mostrardetallito()
        db1.Rows.Clear()
    End Sub
    ''' <summary>
    ''' The order of steps matters: the lists and tax names are filled before LimpiarTodo resets the
    ''' selections, and the currency and exchange setup runs before the grid columns and
    ''' DeterminaElCambio.
    ''' </summary>
    Private Sub Orden_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label23.BackColor = MyColorDordaBex
        Label4.BackColor = MyColorDordaBex
        Label19.Text = IDpais.ToString
        Label2.Text = Mone.ToString
        Label1.Text = "Sub Total"
        Label8.Text = "Total " + IVApais.ToString
        Label5.Text = "Total"

        ' An order number of 0 marks an unsaved order; the New button checks Val(lblordennro.Text)
        ' = 0 before offering to save.
        lblordennro.Text = 0
        Txtordensita.Text = 0
        lbldate.Text = Main.LblFecaja.Text
        Text = "Nueva Orden de Compra"
        Cmbtipoproducto.Items.Clear()
        Cmbtipoproducto.Items.Add("Productos")
        Cmbtipoproducto.Items.Add("Servicios")
        Cmbtipoproducto.Text = "Productos"
        cmbdefine.Items.Clear()
        cmbdefine.Items.Add("Medio de pago No definido")
        cmbdefine.Items.Add("Contado")
        cmbdefine.Items.Add("Crédito")
        cmbdefine.Text = "Medio de pago No definido"
        ListarCosas()
        ReCargarTasasdeCambio()
        Conf_Local_OPEN()
        cmbtipomenda.Items.Clear()
        cmbtipomenda.Items.Add(Mone.ToString)
        ' The second and third currencies are listed only when their configured names are not
        ' empty, so the combo holds one to three entries.
        If Monex1.ToString <> "" Then
            cmbtipomenda.Items.Add(Monex1.ToString)
        End If
        If Monex2.ToString <> "" Then
            cmbtipomenda.Items.Add(Monex2.ToString)
        End If
        cmbtipomenda.Text = Mone.ToString
        cmbtipomenda.Tag = Mone.ToString
        PrepararColumnas()
        DeterminaElCambio()
        Me.Location = New Point(4, 6)
        lbldate.Text = Main.LblFecaja.Text
        Label22.Text = IVApais.ToString + " %"
        Label18.Text = " - T. Ret. " + IVApais.ToString
        lblsearch.Text = ""
        cmbmedio.Text = ""
        cmbmedio.Items.Clear()
        cmbmedio.Items.Add("Deposito")
        cmbmedio.Items.Add("Efectivo")
        cmbmedio.Items.Add("Transferencia")
        cmbmedio.Items.Add("Definir luego")
        txtivaret.Enabled = False
        ' The IVA withholding box is editable only for a withholding agent; SumaOrden also resets
        ' it to 0 for everyone else.
        If IsAgenteRetIva Then
            txtivaret.Enabled = True
        End If
        If Not IsContribuyente Then
            pxiva.Text = DevTaxNameSTR(0)
        End If
        LimpiarTodo()


        ' The stored sequential number for "n" becomes imaxlejos and is the order shown at start.
        imaxlejos = Val(LoadSecuencial_Numbers("n"c))
        MostrarOrdensitas(imaxlejos)
        ToolStrip1.Focus()
    End Sub
    ''' <summary>
    ''' truep = True makes the text boxes read-only, and the flip below disables the buttons and
    ''' combos. lockFunciones(False) therefore gives editable text and enabled controls, so ReadOnly
    ''' and Enabled always end up opposite.
    ''' </summary>
    Sub lockFunciones(ByVal truep As Boolean)
        txtrifprov.ReadOnly = truep
        txtsearch.ReadOnly = truep
        txtref.ReadOnly = truep
        txtdetails.ReadOnly = truep
        txtislr.ReadOnly = truep
        txtivaret.ReadOnly = truep
        txtconcepto.ReadOnly = truep
        txtcosto.ReadOnly = truep
        txtcant.ReadOnly = truep
        txtobservaciones.ReadOnly = truep
        If truep = False Then
            truep = True
        Else
            truep = False
        End If
        Button10.Enabled = truep
        Cmbtipoproducto.Enabled = truep
        Button2.Enabled = truep
        cmbtipomenda.Enabled = truep
        chkexiste.Enabled = truep
        CmbUni.Enabled = truep
        pxiva.Enabled = truep
        Cmbempaque.Enabled = truep
        cmbdefine.Enabled = truep
        pnlcash.Enabled = truep
        pnlcredit.Enabled = truep

    End Sub
    ''' <summary>
    ''' Fills the unit and packaging lists and the tax list, then selects the tax name at index 1,
    ''' which SumaOrden treats as the first taxed base.
    ''' </summary>
    Sub ListarCosas()
        Dev_Medidad_ListAdd(CmbUni)
        Cmbempaque.Items.Clear()
        Cmbempaque.Items.Add("N/A")
        Cmbempaque.Items.Add("CAJA")
        Cmbempaque.Items.Add("BULTO")
        Cmbempaque.Items.Add("SACO")
        Cmbempaque.Items.Add("EMPAQ")
        Cmbempaque.Items.Add("CESTA")
        Cmbempaque.Items.Add("GAVER")
        Cmbempaque.Items.Add("POTE")
        Cmbempaque.Items.Add("BLIST")
        Cmbempaque.Items.Add("BOLSA")

        Dev_Tax_ListAdd(pxiva)
        pxiva.Text = DevTaxNameSTR(1)
    End Sub
    ''' <summary>
    ''' The empty-grid exit comes first because CurrentRow has no row then. The return and
    ''' edit-product buttons are enabled only while the order is being edited (tlsave on).
    ''' </summary>
    Private Sub Hacer()
        If db1.Rows.Count = 0 Then Exit Sub
        slrow = db1.CurrentRow.Index
        If tlsave.Enabled = True Then
            tldevol1.Enabled = True
            TlEditProd.Enabled = True
        End If
    End Sub
    Private Sub db1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles db1.Click
        Hacer()
    End Sub
    Private Sub db1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles db1.KeyUp
        Hacer()
    End Sub
    ''' <summary>
    ''' Sorts each row's amount (column 6) into a base by matching its tax name (column 3) against
    ''' DevTaxNameSTR(1) to (4), with any other name going to the exempt sum. Non-numeric amounts
    ''' count as 0. Rows flagged 1 in column 12 are painted green and counted. Example: one row of
    ''' 100 in base 1 with Iva1 = 12 gives tax 12; 75 % IVA withholding gives 9 and 2 % ISLR gives
    ''' 2, so the total is 100 + 12 − 9 − 2 = 101.
    ''' </summary>
    Friend Sub SumaOrden()
        Dim Sum1, sum2, sum3, sum4, sumex, ivatotal1, ivatotal2, ivatotal3, cuan As Double
        Dim ei As Short
        Dim cantpro As Double
        Dim ivaretn, islrret As Double

        ivaretn = 0
        islrret = 0
        Sum1 = 0
        sum2 = 0
        sum3 = 0
        sum4 = 0
        sumex = 0
        ' Withholding percentages above 100 are rewritten as 100 in the box itself, so the user
        ' sees the clamped value.
        If IsNumeric(txtivaret.Text) Then
            If txtivaret.Text > 100 Then txtivaret.Text = 100
            ivaretn = txtivaret.Text
        End If
        If IsNumeric(txtislr.Text) Then
            If txtislr.Text > 100 Then txtislr.Text = 100
            islrret = txtislr.Text
        End If
        Dim cantlinew As Integer = 0

        For ei = 0 To (db1.Rows.Count - 1)

            cuan = 0
            If db1.Item(3, ei).Value = DevTaxNameSTR(1) Then
                If IsNumeric(db1.Item(6, ei).Value) Then cuan = db1.Item(6, ei).Value
                Sum1 += cuan
            ElseIf db1.Item(3, ei).Value = DevTaxNameSTR(2) Then
                If IsNumeric(db1.Item(6, ei).Value) Then cuan = db1.Item(6, ei).Value
                sum2 += cuan
            ElseIf db1.Item(3, ei).Value = DevTaxNameSTR(3) Then
                If IsNumeric(db1.Item(6, ei).Value) Then cuan = db1.Item(6, ei).Value
                sum3 += cuan
            ElseIf db1.Item(3, ei).Value = DevTaxNameSTR(4) Then
                If IsNumeric(db1.Item(6, ei).Value) Then cuan = db1.Item(6, ei).Value
                sum4 += cuan
            Else
                If IsNumeric(db1.Item(6, ei).Value) Then cuan = db1.Item(6, ei).Value
                sumex += cuan
            End If
            If Val(db1.Item(12, ei).Value) = 1 Then
                ColorearUnaLinea(db1, ei, Color.LightGreen)
                cantlinew += 1
            End If
            '****ACUMULAR LA CANTIDAD DE PRODUCTOS
            cantpro += db1.Item(0, ei).Value
        Next
        LBLSUBtotal.Text = My_Formati((Sum1 + sum2 + sum3 + sum4 + sumex), DecTot, 1)

        lblb1.Text = My_Formati(Sum1, DecTot, 1)
        lblb2.Text = My_Formati(sum2, DecTot, 1)
        lblb3.Text = My_Formati(sum3, DecTot, 1)
        lblb4.Text = My_Formati(sum4, DecTot, 1)
        lblex.Text = My_Formati(sumex, DecTot, 1)


        '***5 SACAR EL IVA A PAGAR DE CADA BASE IMPONIBLE
        ivatotal1 = Sum1 * Format(Iva1, "00.00") / 100
        ivatotal2 = sum2 * Format(Iva2, "00.00") / 100
        ivatotal3 = sum3 * Format(Iva3, "00.00") / 100

        ' Each tax is base × rate / 100, with the rate first formatted to two decimals. Only the
        ' first three bases carry tax, so sum4 and the exempt sum add nothing here.
        lbli1.Text = My_Formati(ivatotal1, DecTot, 1)
        lbli2.Text = My_Formati(ivatotal2, DecTot, 1)
        lbli3.Text = My_Formati(ivatotal3, DecTot, 1)

        lblimpuestos.Text = My_Formati((ivatotal1 + ivatotal2 + ivatotal3), DecTot, 1)

        ' Shows the single rate when exactly one of the three taxes is positive, "EX" when none
        ' is, and "MAS %" when several are.
        If ivatotal1 = 0 And ivatotal2 = 0 And ivatotal3 = 0 Then
            lbliva.Text = "EX"
        ElseIf ivatotal1 > 0 And ivatotal2 = 0 And ivatotal3 = 0 Then
            lbliva.Text = Format(Iva1, "00.00") + " %"
        ElseIf ivatotal2 > 0 And ivatotal1 = 0 And ivatotal3 = 0 Then
            lbliva.Text = Format(Iva2, "00.00") + " %"
        ElseIf ivatotal3 > 0 And ivatotal1 = 0 And ivatotal2 = 0 Then
            lbliva.Text = Format(Iva3, "00.00") + " %"
        Else
            lbliva.Text = "MAS %"
        End If

        ' ivaretn was read above, so this reset for non-agents takes effect on the next
        ' recalculation.
        If Not IsAgenteRetIva Then txtivaret.Text = 0
        Dim temporal1iva, temporal1islr As Double


        temporal1iva = 0
        temporal1islr = 0
        If ivaretn > 0 Then
            Dim eltotaliva As Double
            eltotaliva = (ivatotal1 + ivatotal2 + ivatotal3)
            ' IVA withholding is a percentage of the total tax, not of the base.
            temporal1iva = eltotaliva * Format(ivaretn, "00.00") / 100
        End If
        If islrret > 0 Then
            Dim sola As Double
            ' ISLR withholding applies to the four taxed bases only; the exempt sum is left out.
            sola = Sum1 + sum2 + sum3 + sum4
            temporal1islr = sola * Format(islrret, "00.00") / 100
        End If

        lblivaretbs.Text = My_Formati(temporal1iva, DecTot, 1)
        lblislrbs.Text = My_Formati(temporal1islr, DecTot, 1)
        ' The total parses the already formatted subtotal and tax labels, so it is built from
        ' values rounded to DecTot decimals, while the withholdings use the unrounded figures.
        lbltotalventa.Text = My_Formati((CDbl(LBLSUBtotal.Text) + CDbl(lblimpuestos.Text)) - (temporal1iva + temporal1islr), DecTot, 1)
        Label28.Text = cantlinew
        lbltotalarticulos.Text = My_Formati(cantpro, 3, 0)
        tlquitartodo.Enabled = False
        ' Remove-all is offered only when the order holds some quantity and is in edit mode.
        If cantpro > 0 And tlsave.Enabled Then
            tlquitartodo.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Returns True when the code may be added. An empty code always passes, and a code already in
    ''' column 1 with the same type in column 8 returns False.
    ''' </summary>
    Function ComprobarCodigO(ByVal ecod As String, ByVal etipol As Short) As Boolean
        Dim banderin As Boolean = False
        If ecod = "" Then Return True
        For i = 0 To db1.Rows.Count - 1
            If db1.Item(1, i).Value = ecod And Val(db1.Item(8, i).Value) = etipol Then
                banderin = True
            End If
        Next
        If banderin Then Return False
        Return True
    End Function
    ''' <summary>
    ''' Clears every row's column-12 flag, so the next SumaOrden highlights no rows and counts zero.
    ''' </summary>
    Friend Sub RedefinirItems()
        Dim metal As Short
        For metal = 0 To db1.Rows.Count - 1
            db1.Item(12, metal).Value = 0
        Next
    End Sub

    ''' <summary>
    ''' Searching works only while Button2 is enabled and chkexiste is checked. Products open
    ''' Busqueda with Tag "28", and anything else opens the services list; both open as MDI children
    ''' of Main and receive "OrdenC" in lblllamada.
    ''' </summary>
    Private Sub BuscarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarToolStripMenuItem.Click
        If Button2.Enabled = False Then Exit Sub
        If chkexiste.CheckState = CheckState.Unchecked Then
            Exit Sub
        End If
        If Cmbtipoproducto.Text = "Productos" Then
            Busqueda.Tag = "28"
            Busqueda.lblllamada.Text = "OrdenC"
            Busqueda.tLadd.Enabled = True
            Busqueda.MdiParent = Main
            Busqueda.TextBox1.Focus()
            Busqueda.Show()
        Else
            ListadoServicios.lblllamada.Text = "OrdenC"
            ListadoServicios.Text = "Lista de Servicios"
            ListadoServicios.btnadd.Enabled = True
            ListadoServicios.MdiParent = Main
            ListadoServicios.Show()
        End If
    End Sub

    ''' <summary>
    ''' When the unit equals DevUniMedidaStr(0), only whole digits, Backspace and Enter pass.
    ''' Otherwise "." and "," go through Cambiadecimales first, and only a resulting "," survives
    ''' the filter. Enter adds the line through Yesadd.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        If CmbUni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0" To "9", ChrW(Keys.Back), ChrW(Keys.Return)
                Case Else
                    e.KeyChar = ""
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If
            Select Case e.KeyChar
                Case "0" To "9", ChrW(Keys.Delete), ChrW(Keys.Back), ChrW(Keys.Return), ","
                Case Else
                    e.KeyChar = ""
            End Select
        End If
        If e.KeyChar = Chr(13) Then Yesadd()
    End Sub

    Private Sub Txtconcepto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtconcepto.KeyPress
        If e.KeyChar = Chr(13) Then CmbUni.Focus()
    End Sub

    ''' <summary>
    ''' All typing in the tax box is blocked, so it changes only through list selection; Enter moves
    ''' on to cost.
    ''' </summary>
    Private Sub pxiva_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles pxiva.KeyPress
        Select Case e.KeyChar
            Case ChrW(Keys.Return)
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then txtcosto.Focus()
    End Sub

    ''' <summary>
    ''' Uses the same decimal handling as the quantity box. Enter moves to quantity, where a second
    ''' Enter adds the line.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtcosto.KeyPress
        If e.KeyChar = "." Or e.KeyChar = "," Then
            e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
        End If
        Select Case e.KeyChar
            Case "0" To "9", ChrW(Keys.Delete), ChrW(Keys.Back), ChrW(Keys.Return), ","
            Case Else
                e.KeyChar = ""
        End Select
        If e.KeyChar = Chr(13) Then txtcant.Focus()
    End Sub

    ''' <summary>
    ''' Clears only the line-entry fields and leaves the cursor on quantity for the next line.
    ''' </summary>
    Private Sub clear1()
        txtconcepto.Text = ""
        txtcant.Text = ""
        txtcosto.Text = ""
        pxiva.Text = ""
        txtcant.Focus()
    End Sub

    ''' <summary>
    ''' The save prompt appears only for a new order (EsMuyNuevo = 1) that has rows and no number
    ''' yet. Saving needs both a supplier id and a supplier name, and non-numeric withholdings are
    ''' stored as 0.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlnew.Click
        If EsMuyNuevo = 1 And db1.RowCount > 0 And Val(lblordennro.Text) = 0 Then
            Dim sinoo As Short
            sinoo = MsgBox("¿Desea guardar los cambios en la Orden Actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Orden en proceso")
            If sinoo = MsgBoxResult.Yes Then
                ' A failed check or a failed save leaves the current order untouched. Answering No
                ' goes on to start a new order.
                If Val(txtidprov.Text) = 0 Then
                    MsgBox("No puede almacenar una Orden sin definir un proveedor existente", MsgBoxStyle.Exclamation, "El proveedor no existe")
                    txtprov.Focus()
                    Exit Sub
                End If
                If txtprov.Text = "" Then
                    MsgBox("No puede almacenar una Orden sin datos del proveedor", MsgBoxStyle.Exclamation, "Datos incompletos")
                    txtrifprov.Focus()
                    Exit Sub
                End If
                If Not IsNumeric(txtivaret.Text) Then txtivaret.Text = 0
                If Not IsNumeric(txtislr.Text) Then txtislr.Text = 0
                If GuardaOrdenCompraAqui() Then
                    MsgBox("¡Orden Guardada Satisfactoriamente!", MsgBoxStyle.Information, "Orden en Proceso almacenada")
                Else
                    Exit Sub
                End If
            End If
        End If

        ' Switches the form into edit mode: the fields are unlocked, Save and Cancel are enabled,
        ' and New and Edit are disabled. The concept box stays read-only with chkexiste checked,
        ' so lines come from the search forms.
        EsMuyNuevo = 1
        lblordennro.Text = 0
        lbldate.Text = Main.LblFecaja.Text
        Txtordensita.Text = 0
        Text = "Nueva Orden de Compra en Proceso"
        lockFunciones(False)

        Lockpanel(False)
        txtconcepto.ReadOnly = True
        chkexiste.CheckState = CheckState.Checked
        tlsave.Enabled = True
        tlcancel.Enabled = True
        tledit.Enabled = False
        tlnew.Enabled = False
        LimpiarTodo()
        SumaOrden()
        txtrifprov.Focus()
    End Sub
    ''' <summary>
    ''' Passes the header fields, the formatted total labels and the grid to PDFOrdenCompra, with
    ''' the date label used for both date arguments, and returns whatever that call reports.
    ''' </summary>
    Private Function MyPagina_PDF(ByVal donde As String) As Boolean
        Dim myDoc As New dPdf
        If myDoc.PDFOrdenCompra(donde, lblordennro.Text, db1, LBLSUBtotal.Text, lbltotalventa.Text, 0, 0, 0, 0, False, txtprov.Text.ToUpper(), txtrifprov.Text, txtdir.Text, txttelef.Text _
            , txtmail.Text, lbldate.Text, lbldate.Text, "", cmbmedio.Text, txtref.Text, txtdetails.Text, lbltotalventa.Text, lbltotalarticulos.Text, 0 _
            , lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text, lbli1.Text, lbli2.Text, lbli3.Text, lblmonelo.Text, lblivaretbs.Text, lblislrbs.Text) Then Return True
        Return False
    End Function

End Class
