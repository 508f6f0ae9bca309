' Runs a consignment screen in which db1 holds the lines of the customer's pending consignment
' order and db2 collects the lines moved out of it, with totals recalculated into shared labels
' after each change. AgregaraPedido moves rows from db1 into db2, whole or split, and then calls
' AutosumaFac. Entering the second tab runs AutosumaNewPedido over db2. Label text serves as
' shared state: lblcambiar ("En Edición" or "Sin Cambios") gates editing, lblapreparar holds db2's
' row count, and slrow1 keeps the db1 row last selected. Creating or extending an order copies the
' customer and order ids into the ventas form, closes this form and shows ventas.
Imports MySql
Imports System.Drawing.Printing
Imports System.Math
Imports MySql.Data.MySqlClient
Partial Public Class Consignac
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Looks up a customer and, unless a consignment is found for it, fills the customer labels and
    ''' enables tlnewprod. The lookup returns pipe-delimited text whose fields 0, 1 and 2 go to
    ''' lblidcliente, lblcliente and lblrifcliente.
    ''' </summary>
    Friend Sub ClienteAqui(ByVal bfind As String)
        ' An empty key returns at once, so the labels already on screen stay as they are.
        If bfind = "" Then Exit Sub
        ' Strips spaces, dots and hyphens so formatted keys match, e.g. " J-12.345 " becomes
        ' "J12345".
        bfind = Replace(Trim(bfind), ".", "")
        bfind = Replace(bfind, "-", "")

        ' Clearing first means an empty lookup result leaves the customer area blank, not showing
        ' the previous customer.
        LimpiarClienteAqui()
        Dim udatos As String = ObtenerDatosdeClientes(bfind, 0)
        Try
            If udatos <> "" Then
                Dim datosp() As String = Split(udatos, "|", -1)
                lblidcliente.Text = Val(datosp(0))
                ' When a consignment exists for this id, only lblidcliente has been set by this
                ' method, and tlnewprod is not enabled here.
                If FindConsignacPorIDcliente(Val(lblidcliente.Text)) = True Then
                    Exit Sub
                Else
                    lblidcliente.Text = Val(datosp(0))
                    Me.lblcliente.Text = datosp(1)
                    Me.lblrifcliente.Text = datosp(2)
                    Me.tlnewprod.Enabled = True

                End If
            End If
        Catch ex As Exception
            ' Any exception, such as a result with fewer than three fields, clears the customer
            ' area again.
            LimpiarClienteAqui()
        End Try
    End Sub


    ''' <summary>
    ''' Refuses while a consignment is being edited, locks the edit, update, new and delete buttons,
    ''' clears the form and then runs tlcustomer's Click handler as if it had been clicked.
    ''' </summary>
    Private Sub Tlnew_Click(sender As Object, e As EventArgs) Handles tlnew.Click
        If lblcambiar.Text = "En Edición" Then
            MsgBox("¡Se está editando una consignación!", MsgBoxStyle.Exclamation, "Este Proceso no puede efectuarse")
            Exit Sub
        End If
        tledit.Enabled = False

        tlupdate.Enabled = False
        tlnew.Enabled = False
        tlcustomer.Enabled = True
        TlKillConsigna.Enabled = False
        LimpiarClienteAqui()
        local_clear()
        tlcustomer.PerformClick()
    End Sub

    ''' <summary>
    ''' Shared by click and key-up so that moving the selection with the arrow keys also records the
    ''' row that Tladd_Click will use.
    ''' </summary>
    Private Sub hacer()
        If Me.lblcambiar.Text = "Sin Cambios" Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub

        slrow1 = Me.db1.CurrentRow.Index
        ' Removing one line is allowed only while lblapreparar is 0, i.e. no rows have been moved
        ' to db2 yet.
        If Val(Me.lblapreparar.Text) = 0 Then tlquita1.Enabled = True

        tladd.Enabled = True
    End Sub
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        hacer()
    End Sub
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles Db1.KeyUp
        hacer()
    End Sub
    ''' <summary>
    ''' Checks run in order: a customer must be set, ventas must not already be open, the user must
    ''' confirm, and Seguro must leave HrespA True.
    ''' </summary>
    Private Sub Tlnewprod_Click(sender As Object, e As EventArgs) Handles tlnewprod.Click
        If Val(Me.lblidcliente.Text) = 0 Then
            MsgBox("¡Debe definir el Cliente antes de preparar un pedido de Consignación!", MsgBoxStyle.Exclamation, "Falta el Cliente a consignar")
            Exit Sub
        End If
        If FormIsOpenYet("ventas") = True Then
            MsgBox("Ya esta abierto el Módulo de ventas con otro proceso", MsgBoxStyle.Exclamation, "Módulo de ventas en proceso")
            Exit Sub
        End If

        Dim tmsg As String = "¿Desea crear un pedido de Consignación?"
        ' With lblpedidoid "45" the prompt asks about adding products to consignment order 45 and
        ' not about creating a new one.
        If Val(Me.lblpedidoid.Text) > 0 Then tmsg = "¿Desea incluir mas productos al pedido de Consignación Número " & Me.lblpedidoid.Text & "?"
        Dim resp As Int16 = MsgBox(tmsg, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Consignaciones")
        If resp = vbNo Then Exit Sub

        Seguro(99, "")
        If HrespA = False Then Exit Sub

        MessageBox.Show("Pasos para generar un pedido de Consignación" & vbCrLf & "1. Agregue los productos en el módulo de ventas." & vbCrLf & "2. Pulse Procesar para vincular el pedido con la consignación", "Pedidos en Consignación", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ' ventas is filled in from this form's labels before Close and Dispose run, because those
        ' labels are read here for the last time.
        ventas.Text = "Nuevo pedido de Consignación"
        ventas.lblidcl.Text = Val(Me.lblidcliente.Text)
        ventas.LocalCliente(Val(Me.lblidcliente.Text), 0)
        ventas.lblpedidoconsignaid.Text = Val(Me.lblpedidoid.Text)
        ventas.lblconsinanro.Text = Val(Me.lblidcuenta.Text)
        ventas.ProcesarVentaFacturarToolStripMenuItem.Text = "Procesar Consignación"
        ventas.cmdfacturar.Text = "Procesar "
        Me.Close()
        Me.Dispose()
        ventas.MdiParent = Main
        ventas.Show()
    End Sub

    ''' <summary>
    ''' Entering the first tab resets the conversion buttons, allows clearing and updating only
    ''' under the same conditions as single removal, refreshes db1 totals, and marks N1 as 0
    ''' (TabPage2_Enter sets 1).
    ''' </summary>
    Private Sub TabPage1_Enter(sender As Object, e As EventArgs) Handles TabPage1.Enter
        tlconvertir.Enabled = False
        tlcancelcovert.Enabled = False
        tlupdate.Enabled = False

        If db1.Rows.Count > 0 And Me.lblcambiar.Text = "En Edición" And Val(Me.lblapreparar.Text) = 0 Then

            tlquitatodo.Enabled = True
            tlupdate.Enabled = True
        End If


        AutosumaFac()
        N1 = 0
    End Sub



    ''' <summary>
    ''' Entering the second tab disables the db1 actions, recalculates totals over db2, and allows
    ''' conversion, cancel and update only while db2 has rows and the form is in edit mode.
    ''' </summary>
    Private Sub TabPage2_Enter(sender As Object, e As EventArgs) Handles TabPage2.Enter
        tladd.Enabled = False
        tlconvertir.Enabled = False
        tlcancelcovert.Enabled = False
        tlupdate.Enabled = False
        tlquita1.Enabled = False
        tlquitatodo.Enabled = False

        AutosumaNewPedido()
        If db2.Rows.Count > 0 And Me.lblcambiar.Text = "En Edición" Then
            tlconvertir.Enabled = True
            tlcancelcovert.Enabled = True
            tlupdate.Enabled = True
        End If

        N1 = 1
    End Sub

    ''' <summary>
    ''' Discards every move by emptying both grids, returning to the first tab and reloading the
    ''' saved order into Db1 when lblpedidoid holds an id.
    ''' </summary>
    Private Sub Tlcancelcovert_Click(sender As Object, e As EventArgs) Handles tlcancelcovert.Click
        db1.Rows.Clear()
        db2.Rows.Clear()

        tabctas.SelectTab(0)
        If Val(Me.lblpedidoid.Text) > 0 Then CargarSuPedido(Val(Me.lblpedidoid.Text), Db1)
        AutosumaFac()
    End Sub
    ''' <summary>
    ''' Totals db1 into the summary labels. Per row: price from column 3, quantity from column 0,
    ''' discount percent from column 16, tax name from column 5, unit cost from column 11. Worked
    ''' example: price 100, discount 10, quantity 3 gives pret 10, unit 90 and line amount 270; if
    ''' column 4 holds 300, tdesc grows by 30.
    ''' </summary>
    Friend Sub AutosumaFac()
        Dim a As Int16
        Dim tc As Integer
        Dim tG1, tg2, tg3, tg4, tg5, tgexcent, tcosto, cantoter, tdesc As Double
        Dim gos(5) As Double
        Dim tos(5) As Double
        tG1 = 0
        tg2 = 0
        tg3 = 0
        tg4 = 0
        tg5 = 0
        tgexcent = 0
        tdesc = 0
        If IsContribuyente = True Then Me.lbliva.Text = Iva1 & " %"
        PREPARAsERIAL = False
        ' Non-numeric price, quantity, discount or cost cells count as 0 rather than raising an
        ' error.
        For a = 0 To db1.Rows.Count - 1
            Dim mult As Double = 0.0
            Dim pdesc As Double = 0.0
            Dim campito As Double = 0.0
            If IsNumeric(db1.Item(3, a).Value) = True Then mult = db1.Item(3, a).Value  'precio
            If IsNumeric(db1.Item(0, a).Value) = True Then campito = db1.Item(0, a).Value  'cantidad

            If IsNumeric(db1.Item(16, a).Value) Then
                pdesc = db1.Item(16, a).Value
                ' tc counts the rows with a positive discount and is shown in lbldespro.
                If pdesc > 0 Then tc = tc + 1
            End If

            Dim pret As Double = My_Formati(mult * pdesc / 100, DecTot, 0)
            mult = My_Formati(mult - pret, DecTot, 0)
            mult = My_Formati(mult * campito, DecTot, 0)

            tdesc += My_Formati(CDbl(db1.Item(4, a).Value) - mult, DecTot, 0)
            ' Each line amount goes into one bucket by matching its tax name against
            ' DevTaxNameSTR(1) to (5) in order. A name matching none of them lands in tgexcent,
            ' shown in lblex.
            If db1.Item(5, a).Value = DevTaxNameSTR(1) Then 'gravasP1
                tG1 = tG1 + mult
            ElseIf db1.Item(5, a).Value = DevTaxNameSTR(2) Then 'gravas p2
                tg2 = tg2 + mult
            ElseIf db1.Item(5, a).Value = DevTaxNameSTR(3) Then 'gravas p3
                tg3 = tg3 + mult
            ElseIf db1.Item(5, a).Value = DevTaxNameSTR(4) Then 'exentos de impuestos
                tg4 = tg4 + mult
            ElseIf db1.Item(5, a).Value = DevTaxNameSTR(5) Then 'gravas p5
                tg5 = tg5 + mult
            Else
                tgexcent = tgexcent + mult
            End If
            Dim canto As Double = 0
            If IsNumeric(Me.db1.Item(0, a).Value) Then
                canto = Me.db1.Item(0, a).Value
            End If
            cantoter += canto
            Dim prec As Double = 0
            If IsNumeric(Me.db1.Item(11, a).Value) Then
                prec = db1.Item(11, a).Value
            End If
            tcosto += prec * canto
        Next
        lbldespro.Text = tc
        lbldesproTot.Text = My_Formati(tdesc, DecTot, 1)

        Dim ii1, ii2, ii3, ii4 As Double 'declaracion impuesto 1

        ' The rate is a percentage: 16 gives 0.16 and 12.5 gives 0.125.
        ii1 = My_Formati(tG1 * Iva1 / 100, DecTot, 0)
        ' Buckets 2 and 3 follow the same percentage rule with their own rates. tg5 and tgexcent
        ' add to the subtotal but carry no tax amount here.
        ii2 = My_Formati(tg2 * Iva2 / 100, DecTot, 0)
        ii3 = My_Formati(tg3 * Iva3 / 100, DecTot, 0)
        ii4 = My_Formati(tg4 * Val("0." & Replace(Format(0, "00.00"), ",", "")), DecTot, 0)


        Me.lblb1.Text = tG1
        Me.lblb2.Text = tg2
        Me.lblb3.Text = tg3
        Me.lblbs4.Text = tg4
        Me.lblb5.Text = tg5
        Me.lblex.Text = tgexcent
        Me.lbli1.Text = ii1
        Me.lbli2.Text = ii2
        Me.lbli3.Text = ii3
        Me.lbli4.Text = ii4
        Me.lbliva.Text = ""
        ' A single rate is shown only when exactly one tax amount is positive, e.g. ii1 and ii2
        ' both positive gives "Var. %". For non-contributors the label stays blank.
        If IsContribuyente = True Then
            If ii1 = 0.0 And ii2 = 0.0 And ii3 = 0.0 And ii4 = 0.0 Then
                Me.lbliva.Text = ""
            ElseIf ii1 > 0.0 And ii2 = 0.0 And ii3 = 0.0 And ii4 = 0.0 Then
                Me.lbliva.Text = Format(Iva1, "00") & " %"
            ElseIf ii2 > 0.0 And ii1 = 0.0 And ii3 = 0.0 And ii4 = 0.0 Then
                Me.lbliva.Text = Format(Iva2, "00") & " %"
            ElseIf ii3 > 0.0 And ii1 = 0.0 And ii2 = 0.0 And ii4 = 0.0 Then
                Me.lbliva.Text = Format(Iva3, "00") & " %"
            ElseIf ii4 > 0.0 And ii1 = 0.0 And ii2 = 0.0 And ii3 = 0.0 Then
                Me.lbliva.Text = Format(0, "00") & " %"

            Else
                Me.lbliva.Text = "Var. %"
            End If
        End If
        lbltotcosto.Text = My_Formati(tcosto, DecTot, 0)
        LBLSUBtotal.Text = My_Formati(tG1 + tg2 + tg3 + tg4 + tg5 + tgexcent, DecTot, 1)
        lblimpuestos.Text = My_Formati(ii1 + ii2 + ii3 + ii4, DecTot, 1)
        ' The total adds back the tax text just written to lblimpuestos, so it uses the formatted
        ' tax rather than the raw sum.
        lbltotalventa.Text = My_Formati(tG1 + tg2 + tg3 + tg4 + tg5 + tgexcent + lblimpuestos.Text, DecTot, 1)
        lbltotalarticulos.Text = FormatearTotalesenCantidades(My_Formati(cantoter, 3, 0))
        ' lblrenglon shows how many lines remain in db1.
        Me.lblrenglon.Text = Me.db1.Rows.Count
    End Sub
    ''' <summary>
    ''' Same calculation as AutosumaFac but over db2, writing into the same summary labels, so the
    ''' totals on screen belong to whichever grid was summed last. It ends by storing db2's row
    ''' count in lblapreparar, which hacer and TabPage1_Enter read to lock removals.
    ''' </summary>
    Friend Sub AutosumaNewPedido()
        Dim a As Int16
        Dim tc As Integer
        Dim tG1, tg2, tg3, tg4, tg5, tgexcent, tcosto, cantoter, tdesc As Double
        Dim gos(5) As Double
        Dim tos(5) As Double
        tG1 = 0
        tg2 = 0
        tg3 = 0
        tg4 = 0
        tg5 = 0
        tgexcent = 0
        tdesc = 0
        If IsContribuyente = True Then Me.lbliva.Text = Iva1 & " %"
        PREPARAsERIAL = False
        For a = 0 To db2.Rows.Count - 1

            Dim mult As Double = 0.0
            Dim pdesc As Double = 0.0
            Dim campito As Double = 0.0
            If IsNumeric(db2.Item(3, a).Value) = True Then mult = db2.Item(3, a).Value  'precio
            If IsNumeric(db2.Item(0, a).Value) = True Then campito = db2.Item(0, a).Value  'cantidad

            If IsNumeric(db2.Item(16, a).Value) Then
                pdesc = db2.Item(16, a).Value
                If pdesc > 0 Then tc = tc + 1
            End If
            Dim pret As Double = My_Formati(mult * pdesc / 100, DecTot, 0)
            mult = My_Formati(mult - pret, DecTot, 0)
            mult = My_Formati(mult * campito, DecTot, 0)
            tdesc += My_Formati(CDbl(db2.Item(4, a).Value) - mult, DecTot, 0)
            If db2.Item(5, a).Value = DevTaxNameSTR(1) Then    'gravasP1
                tG1 = tG1 + mult
            ElseIf db2.Item(5, a).Value = DevTaxNameSTR(2) Then   'gravas p2
                tg2 = tg2 + mult
            ElseIf db2.Item(5, a).Value = DevTaxNameSTR(3) Then  'gravas p3
                tg3 = tg3 + mult
            ElseIf db2.Item(5, a).Value = DevTaxNameSTR(4) Then 'exentos de impuestos
                tg4 = tg4 + mult
            ElseIf db2.Item(5, a).Value = DevTaxNameSTR(5) Then  'gravas p5
                tg5 = tg5 + mult
            Else
                tgexcent = tgexcent + mult
            End If
            Dim canto As Double = 0
            If IsNumeric(Me.db2.Item(0, a).Value) Then
                canto = Me.db2.Item(0, a).Value
            End If
            cantoter += canto

            Dim prec As Double = 0
            If IsNumeric(Me.db2.Item(11, a).Value) Then
                prec = db2.Item(11, a).Value
            End If
            tcosto += prec * canto
        Next
        lbldespro.Text = tc
        lbldesproTot.Text = My_Formati(tdesc, DecTot, 1)
        Dim ii1, ii2, ii3, ii4 As Double 'declaracion impuesto 1

        ii1 = My_Formati(tG1 * Iva1 / 100, DecTot, 0)
        ii2 = My_Formati(tg2 * Iva2 / 100, DecTot, 0)
        ii3 = My_Formati(tg3 * Iva3 / 100, DecTot, 0)
        ii4 = My_Formati(tg4 * Val("0." & Replace(Format(0, "00.00"), ",", "")), DecTot, 0)


        Me.lblb1.Text = tG1
        Me.lblb2.Text = tg2
        Me.lblb3.Text = tg3
        Me.lblbs4.Text = tg4
        Me.lblb5.Text = tg5
        Me.lblex.Text = tgexcent
        Me.lbli1.Text = ii1
        Me.lbli2.Text = ii2
        Me.lbli3.Text = ii3
        Me.lbli4.Text = ii4
        Me.lbliva.Text = ""
        If IsContribuyente = True Then
            If ii1 = 0.0 And ii2 = 0.0 And ii3 = 0.0 And ii4 = 0.0 Then
                Me.lbliva.Text = ""
            ElseIf ii1 > 0.0 And ii2 = 0.0 And ii3 = 0.0 And ii4 = 0.0 Then
                Me.lbliva.Text = Format(Iva1, "00") & " %"
            ElseIf ii2 > 0.0 And ii1 = 0.0 And ii3 = 0.0 And ii4 = 0.0 Then
                Me.lbliva.Text = Format(Iva2, "00") & " %"
            ElseIf ii3 > 0.0 And ii1 = 0.0 And ii2 = 0.0 And ii4 = 0.0 Then
                Me.lbliva.Text = Format(Iva3, "00") & " %"
            ElseIf ii4 > 0.0 And ii1 = 0.0 And ii2 = 0.0 And ii3 = 0.0 Then
                Me.lbliva.Text = Format(0, "00") & " %"
            Else
                Me.lbliva.Text = "Var. %"
            End If
        End If

        lbltotcosto.Text = My_Formati(tcosto, DecTot, 0)
        LBLSUBtotal.Text = My_Formati(tG1 + tg2 + tg3 + tg4 + tg5 + tgexcent, DecTot, 1)
        lblimpuestos.Text = My_Formati(ii1 + ii2 + ii3 + ii4, DecTot, 1)
        lbltotalventa.Text = My_Formati(tG1 + tg2 + tg3 + tg4 + tg5 + tgexcent + lblimpuestos.Text, DecTot, 1)
        lbltotalarticulos.Text = FormatearTotalesenCantidades(My_Formati(cantoter, 3, 0))
        Me.lblapreparar.Text = db2.Rows.Count
    End Sub

    ''' <summary>
    ''' Both buttons are disabled first so a second click cannot move the same selection twice. The
    ''' row comes from slrow1 as set by hacer.
    ''' </summary>
    Private Sub Tladd_Click(sender As Object, e As EventArgs) Handles tladd.Click
        tladd.Enabled = False

        tlquita1.Enabled = False
        If IsNumeric(db1.Item(0, slrow1).Value) = False Then Exit Sub
        Dim mulded As Double = db1.Item(0, slrow1).Value
        If mulded = 0 Then Exit Sub

        ' A quantity of exactly 1 moves directly. Any other non-zero quantity opens the empaque
        ' dialog, which gets a default of 1 and the row index in txtexistencia.Tag.
        If mulded = 1 Then
            Dim cant As Double = 1

            AgregaraPedido(slrow1, cant, False)
        Else
            empaque.myWay(2)
            empaque.txtexistencia.Text = 1
            empaque.txtexistencia.Tag = slrow1
            empaque.Text = "Consignaciones"
            empaque.ShowDialog()


        End If
    End Sub
    ''' <summary>
    ''' Moves lines from db1 to db2. With opcionalTodos every row is copied cell by cell as strings
    ''' and db1 is emptied. Otherwise row fila moves whole when cnatid equals its quantity, or is
    ''' split when it does not. Only db1 totals are refreshed; db2 is summed again when its tab is
    ''' entered.
    ''' </summary>
    Friend Sub AgregaraPedido(ByVal fila As Integer, ByVal cnatid As Double, ByVal opcionalTodos As Boolean)


        If opcionalTodos = True Then 'Agrega todos !
            Dim a As Integer
            Dim npos(db1.Columns.Count) As String
            For a = 0 To Me.db1.Rows.Count - 1
                Dim b As Integer
                For b = 0 To db1.Columns.Count - 1
                    npos(b) = db1.Item(b, a).Value
                Next
                db2.Rows.Add(npos)
            Next
            db1.Rows.Clear()
            Call AutosumaFac()

        Else 'uno por uno
            ' Moving the full quantity takes the row unchanged, including its serial column 10,
            ' then deletes it from db1.
            If db1.Item(0, fila).Value = cnatid Then     'Cantidades iguales
                Dim a As Integer
                Dim npos(db1.Columns.Count) As String
                For a = 0 To db1.Columns.Count - 1
                    npos(a) = db1.Item(a, fila).Value
                Next
                db2.Rows.Add(npos)
                db1.Rows.RemoveAt(fila)
            Else
                Dim vfact As Double

                ' Column 11 holds the unit cost, so it stays as it is and the moved row takes the
                ' same value.
                If IsNumeric(Me.db1.Item(11, fila).Value) Then 'costo
                    vfact = CDbl(db1.Item(11, fila).Value)
                Else
                    vfact = 0
                End If
                ' Split example: quantity 5, price 20, total 100, cnatid 2 leaves db1 with 3 and
                ' 60, and the new db2 row gets 2 and 40. The total is reduced by undiscounted
                ' price times quantity.
                db1.Item(0, fila).Value = CDbl(db1.Item(0, fila).Value) - cnatid  'cantidades fact
                Dim mulded As Double = db1.Item(3, fila).Value * cnatid  'precio total
                db1.Item(4, fila).Value = CDbl(db1.Item(4, fila).Value) - mulded   'precio total
                ' Both serial fields are cleared so that, when no serial dialog runs, the new db2
                ' row and db1 column 10 both end up empty.
                Me.lblbucleserial.Text = ""
                Me.lblbucleserial.Tag = ""
                ' The serial dialog opens only for rows with serials in column 10. lblwho gets
                ' db2's last index before the new row is added.
                If Trim(db1.Item(10, fila).Value) <> Nothing Then

                    If db1.Rows.Count = 0 Then Exit Sub
                    Seriales.Text = "Escoger Seriales Especificos"
                    Seriales.lblcuantoss.Text = cnatid
                    Seriales.lblcode.Text = db1.Item(1, fila).Value
                    Seriales.textbox1.Tag = db1.Item(10, fila).Value
                    Seriales.lblwho.Text = db2.Rows.Count - 1
                    Seriales.ShowDialog()
                End If
                ' The split row copies columns 1 to 26 from the source row except column 4 (moved
                ' amount), column 10 (serials chosen, from lblbucleserial.Tag) and column 11 (unit
                ' cost).
                db2.Rows.Add(cnatid, db1.Item(1, fila).Value, db1.Item(2, fila).Value, db1.Item(3, fila).Value, mulded, db1.Item(5, fila).Value, db1.Item(6, fila).Value, db1.Item(7, fila).Value, db1.Item(8, fila).Value, db1.Item(9, fila).Value, Me.lblbucleserial.Tag, vfact, db1.Item(12, fila).Value, db1.Item(13, fila).Value, db1.Item(14, fila).Value, db1.Item(15, fila).Value, db1.Item(16, fila).Value, db1.Item(17, fila).Value, db1.Item(18, fila).Value, db1.Item(19, fila).Value, db1.Item(20, fila).Value, db1.Item(21, fila).Value, db1.Item(22, fila).Value, db1.Item(23, fila).Value, db1.Item(24, fila).Value, db1.Item(25, fila).Value, db1.Item(26, fila).Value)
                ' db1 keeps the serial text the dialog left in lblbucleserial.Text, or none when
                ' no dialog ran.
                db1.Item(10, fila).Value = Me.lblbucleserial.Text
            End If

            Call AutosumaFac()
        End If
    End Sub


End Class
