' Handles the goods-receipt form's purchase-order loading, printing, history listing and
' completion of a reception. PrepararOrdenNro fills the db1 grid and header labels from a saved
' order file, and SumaRecepción then recomputes the totals. The finishing handlers first validate
' the header and the quantity labels. They then call Preparar, which saves the reception, reopens
' it, optionally posts stock through AplicarExistenciasenINventario, and refreshes the history
' list. tlsave.Enabled acts as the edit-mode flag: while it is True, searching and reopening from
' dbhistoric do nothing, and Slrow1 carries the selected history row between events.
Imports System.Data.OleDb
Imports System.Math
Imports Selvitix.ModMain
Imports System.IO
Imports System.Text
Imports System.Text.ASCIIEncoding

Partial Public Class RecepcInven
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Printing needs grid rows and a saved reception number; Val gives 0 for empty or non-numeric
    ''' text, so an unsaved reception stops here with a warning.
    ''' </summary>
    Private Sub ToolStripButton15_Click(sender As Object, e As EventArgs) Handles ToolStripButton15.Click
        If db1.Rows.Count = 0 Then Exit Sub
        If Val(lblrecepnro.Text) = 0 Then
            MsgBox("¡Debe guardar la Recepción de Compra antes de Imprimir!", MsgBoxStyle.Exclamation, "Recepción sin número")
            Exit Sub
        End If
        Dim Fcr As New Facturacion
        Fcr.RecepciiondeMercancia(lblrecepnro.Text, "", db1, 0, 0, 0, 0, 0, 0, False, txtprov.Text.ToUpper, txtrifprov.Text, cmbtipodoc.Text, txtnumfac.Text, txtdaterecibe.Text, lbldate.Text, txtobservadoc.Text, txthora.Text, txttransporte.Text, "", 0, lbltotalarticulos.Text, 0, 0, 0, 0, 0, 0, 0, 0, 0, LblMonedaOrden.Text, DevMonedaValorcambioInternaDBL(Mone.ToString), 0, 0, txtobservaciones.Text, False)
    End Sub

    ''' <summary>
    ''' When a supplier ID is present, the order picker opens pre-filtered by that ID with filtering
    ''' locked; otherwise it opens unfiltered and the user may filter. Preparic and Tag are set
    ''' before the modal ShowDialog so they are in place while it runs.
    ''' </summary>
    Private Sub Tlfind_Click(sender As Object, e As EventArgs) Handles tlfind.Click
        ListOc.txtbuscar.Enabled = False
        If Val(txtidprov.Text) > 0 Then
            ListOc.txtbuscar.Text = Val(txtidprov.Text)
            ListOc.lblque.Text = "Por ID proveedor"
            ListOc.tlfiltrar.Enabled = False
        Else
            ListOc.txtbuscar.Text = ""
            ListOc.lblque.Text = "No filtrar"
            ListOc.tlfiltrar.Enabled = True
        End If
        ListOc.Preparic(0)
        ListOc.Tag = "13"
        ListOc.ShowDialog()
        ' If the dialog left rows in the grid, focus moves to the document type so header entry
        ' can continue.
        If db1.RowCount > 0 Then cmbtipodoc.Focus()
    End Sub

    ''' <summary>
    ''' Returns False when the order file is missing, when it cannot be parsed, or when any step
    ''' throws. The folder is created first, so a missing folder simply yields False. The form and
    ''' grid are cleared before reading, so a failed load leaves an empty form.
    ''' </summary>
    Friend Function PrepararOrdenNro(ByVal enfile As String) As Boolean
        Dim Destino = RutaMain.ToString + EmpFolder + "OrBuy\"
        If My.Computer.FileSystem.DirectoryExists(Destino) = False Then
            My.Computer.FileSystem.CreateDirectory(Destino)
        End If
        If My.Computer.FileSystem.FileExists(Destino + enfile + ".Ddo") = False Then
            Return False
        End If

        Try
            LimpiarTodo()
            db1.Rows.Clear()
            Dim lblStatusText As String = ""

            Dim sb As New StringBuilder
            'Preparar data a restaurar
            FileOpen(1, Destino + enfile + ".Ddo", OpenMode.Input)
            Do While Not EOF(1)
                Dim dat(20) As String
                sb.Length = 0 : sb.Append(LineInput(1))
                If Strings.Left(sb.ToString, 1) = "*" Then
                    ' Two "^" are appended so that a header ending early still yields empty
                    ' trailing fields. For example, "*12^x" becomes "12^x^^" and splits into four
                    ' elements.
                    dat = Split(Mid(sb.ToString + "^^", 2), "^")
                    lblordencompra.Text = Val(dat(0))
                    lbldate.Text = dat(1)
                    txtidprov.Text = dat(2)
                    txtrifprov.Text = dat(3)
                    txtprov.Text = dat(4)
                    ' A currency code above 100 falls back to code 0 before being turned into the
                    ' currency label.
                    If Val(dat(8)) > 100 Then dat(8) = 0
                    LblMonedaOrden.Text = DevMonedaSTR(Val(dat(8)))
                    ' The grid columns are rebuilt only when the order currency differs from the
                    ' local one (Mone).
                    If LblMonedaOrden.Text <> Mone.ToString Then PrepararColumnas()

                    If Val(dat(9)) = 2 Then
                        lblStatusText = " " + lblstatusret.Text + " en Documento # " + dat(10) + " de fecha " + dat(11)
                    End If
                    ' The whole header text after the marker is kept in a label.
                    lblfeetanother.Text = Mid(sb.ToString + "^^", 2)

                ElseIf Strings.Left(sb.ToString, 1) = "~" Then
                    lblanotherheads.Text = Mid(sb.ToString + "^^", 2)
                ElseIf Strings.Left(sb.ToString, 1) = "{" Then
                    ' Eight tabs are appended so that missing trailing columns split into empty
                    ' strings.
                    dat = Split(Mid(sb.ToString + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab + vbTab, 2), vbTab)
                    Dim mm1 As Boolean = True
                    ' Item lines whose field 12 equals 2 are not loaded into the grid.
                    If Val(dat(12)) = 2 Then mm1 = False
                    ' Quantity is formatted with the decimal count of the unit in field 7, and
                    ' both prices use DecTot. Fields 9 and 10 go through CDbl, so non-numeric text
                    ' there throws and the load returns False. The last column starts at 0.
                    If mm1 = True Then db1.Rows.Add(My_Formati(dat(0), DevFormatoUnidadINT(dat(7)), 1), dat(1), dat(2), dat(3), dat(4), _
                            My_Formati(dat(5), DecTot, 1), My_Formati(dat(6), DecTot, 1), _
                            dat(7), dat(8), CDbl(dat(9)), CDbl(dat(10)), dat(11), Val(dat(12)), Val(dat(13)), 0)
                End If
            Loop
            ' The file is closed before the totals are recomputed from the filled grid.
            FileClose(1)
            tledit.Enabled = True
            SumaRecepción()
            Return True
        Catch ex As Exception
            ' Closing file number 1 on failure keeps a later FileOpen(1) from failing because the
            ' number is still in use.
            FileClose(1)
            Return False
        End Try
    End Function


    Private Sub ToolStripDropDownButton2_Click(sender As Object, e As EventArgs) Handles ToolStripDropDownButton2.Click
        Exportarlo(0)
    End Sub


    ''' <summary>
    ''' Enter moves through the header fields in a fixed chain: type, invoice number, control
    ''' number, issuer, observation, receive date, time, transport, then the product search.
    ''' </summary>
    Private Sub Txtcontrolnro_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcontrolnro.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtemite.Focus()
    End Sub

    Private Sub Txtnumfac_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtnumfac.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtcontrolnro.Focus()
    End Sub

    Private Sub cmbtipodoc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtipodoc.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtnumfac.Focus()
    End Sub

    Private Sub Txttransporte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttransporte.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtsearch.Focus()
    End Sub

    Private Sub Txtemite_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtemite.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtobservadoc.Focus()
    End Sub

    Private Sub Txtdaterecibe_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdaterecibe.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txthora.Focus()
    End Sub

    Private Sub Txthora_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txthora.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txttransporte.Focus()
    End Sub

    Private Sub Txtobservadoc_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtobservadoc.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then txtdaterecibe.Focus()
    End Sub

    ''' <summary>
    ''' A history row is reopened only outside edit mode. Column 1 holds the reception number and
    ''' column 6 the currency code, which is converted to the currency label. The first tab is shown
    ''' only when the reopen succeeds.
    ''' </summary>
    Private Sub Hacerlo()
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        If tlsave.Enabled = True Then Exit Sub
        If AbrirRecepciones(Val(dbhistoric.Item(1, Slrow1).Value), DevMonedaSTR(Val(dbhistoric.Item(6, Slrow1).Value))) Then TabControl1.SelectTab(0)
    End Sub

    ''' <summary>
    ''' Slrow1 is updated on click and on key release, so arrow-key movement is already recorded
    ''' before Enter triggers Hacerlo.
    ''' </summary>
    Private Sub Dbhistoric_Click(sender As Object, e As EventArgs) Handles dbhistoric.Click
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Slrow1 = dbhistoric.CurrentRow.Index
    End Sub

    Private Sub Dbhistoric_DoubleClick(sender As Object, e As EventArgs) Handles dbhistoric.DoubleClick
        Hacerlo()
    End Sub

    Private Sub Dbhistoric_KeyPress(sender As Object, e As KeyPressEventArgs) Handles dbhistoric.KeyPress
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        If e.KeyChar = ChrW(Keys.Enter) Then Hacerlo()
    End Sub

    Private Sub Dbhistoric_KeyUp(sender As Object, e As KeyEventArgs) Handles dbhistoric.KeyUp
        If dbhistoric.Rows.Count = 0 Then Exit Sub
        Slrow1 = dbhistoric.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Maps the status text to its code by exact text match; any unrecognised text gives 0.
    ''' </summary>
    Public Function LoStatusOrdenCompraINT(ByVal alu1 As String) As Integer
        If alu1 = "Sin Aplicar" Then
            Return 1
        ElseIf alu1 = "Ya Aplicada" Then
            Return 2
        ElseIf alu1 = "Aplicada parcialmente" Then
            Return 3
        ElseIf alu1 = "Incluida Existencia, Documento sin Aplicar" Then
            Return 4
        Else
            Return 0
        End If
    End Function
    ''' <summary>
    ''' Inverse of the mapping above; codes outside 1–4 give "En Proceso", so "En Proceso" maps to 0
    ''' and back to "En Proceso".
    ''' </summary>
    Public Function LoStatusOrdenCompraSTR(ByVal alu1 As Integer) As String
        If alu1 = 1 Then
            Return "Sin Aplicar"
        ElseIf alu1 = 2 Then
            Return "Ya Aplicada"
        ElseIf alu1 = 3 Then
            Return "Aplicada parcialmente"
        ElseIf alu1 = 4 Then
            Return "Incluida Existencia, Documento sin Aplicar"
        Else
            Return "En Proceso"
        End If
    End Function
    ''' <summary>
    ''' Each search menu item sets lblque, which Nbuscar passes to ListadodeRecepciones as the
    ''' filter mode. Modes needing a value enable txtbuscar and wait for Enter, while the others
    ''' search at once.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        txtbuscar.Enabled = False : lblque.Text = "No filtrar" : txtbuscar.Text = ""
        Nbuscar()
    End Sub

    Private Sub ToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem5.Click
        txtbuscar.Enabled = True : txtbuscar.Text = "" : lblque.Text = "Por fecha" : txtbuscar.Focus()
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        txtbuscar.Enabled = True : txtbuscar.Text = "" : lblque.Text = "Por proveedor" : txtbuscar.Focus()
    End Sub

    Private Sub PorVendedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuporidprovee.Click
        txtbuscar.Enabled = True : txtbuscar.Text = "" : lblque.Text = "Por " & IDpais.ToString & " proveedor" : txtbuscar.Focus()
    End Sub

    Private Sub Txtbuscar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtbuscar.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then Nbuscar()
    End Sub

    ''' <summary>
    ''' The listing is not refreshed while a reception is being edited.
    ''' </summary>
    Public Sub Nbuscar()
        If tlsave.Enabled = True Then Exit Sub
        ListadodeRecepciones(txtbuscar.Text, lblque.Text, 1)
    End Sub

    Private Sub PorIdProveedorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorIdProveedorToolStripMenuItem.Click
        txtbuscar.Enabled = True : txtbuscar.Text = "" : lblque.Text = "Por ID proveedor" : txtbuscar.Focus()
    End Sub

    Private Sub MostrarTodoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MostrarTodoToolStripMenuItem.Click
        txtbuscar.Enabled = False : lblque.Text = "Mostrar Todo" : txtbuscar.Text = ""
        Nbuscar()
    End Sub

    Private Sub PorAplicarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PorAplicarToolStripMenuItem.Click
        txtbuscar.Enabled = False : lblque.Text = "Por aplicar" : txtbuscar.Text = ""
        Nbuscar()
    End Sub

    Private Sub ParcialmenteAplicadaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParcialmenteAplicadaToolStripMenuItem.Click
        txtbuscar.Enabled = False : lblque.Text = "Parcialmente aplicada" : txtbuscar.Text = ""
        Nbuscar()
    End Sub

    Private Sub TotalmenteAplicadaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TotalmenteAplicadaToolStripMenuItem.Click
        txtbuscar.Enabled = False : lblque.Text = "Totalmente aplicada" : txtbuscar.Text = ""
        Nbuscar()
    End Sub
    ''' <summary>
    ''' Completion without posting stock. The checks run in this order: supplier, grid rows, then an
    ''' order number when the reception type label matches the order-based text exactly.
    ''' </summary>
    Private Sub YPrepararParaCargaPorComprasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YPrepararParaCargaPorComprasToolStripMenuItem.Click
        If txtprov.Text = "" Then
            MsgBox("No puede almacenar una Recepción sin datos del proveedor", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrifprov.Focus() : Exit Sub
        ElseIf db1.Rows.Count = 0 Then
            MsgBox("No puede almacenar una Recepción sin los datos de compra", MsgBoxStyle.Exclamation, "Datos incompletos")
            lbltipoproducto.Focus() : Exit Sub
        ElseIf lbltiporecep.Text = "Rcepeción con OC #" And Val(lblordencompra.Text) = 0 Then
            MsgBox("No puede almacenar una Recepción con Orden de Compra sin definir la misma!", MsgBoxStyle.Exclamation, "Falta orden de Compra")
            txtprov.Focus()
            Exit Sub
        End If

        ' Equal declared and accepted quantities only need a yes/no confirmation.
        If CDbl(lblquanty1.Text) = CDbl(lblqtyOK.Text) Then
            Dim Manito As Short = MsgBox("¿Desea dar por terminada la Recepción de Mercancia y prepararla para la compras?", MsgBoxStyle.Question + vbYesNo, "Terminar proceso Sin aplicar al inventario")
            If Manito = vbNo Then Exit Sub
        Else
            ' Cuantos counts the problems found: accepted quantity above declared, and any failed
            ' quantity. Any problem needs a second confirmation and passing Seguro(117), checked
            ' through HrespA. With declared 10, accepted 8 and failed 0, Cuantos stays 0 and the
            ' code goes to Preparar(1) with no prompt.
            Dim Cuantos As Integer = 0
            If CDbl(lblqtyOK.Text) > CDbl(lblquanty1.Text) Then MsgBox("¡No coinciden las existencias declaradas con las existencias recibidas!", MsgBoxStyle.Exclamation, "Proceso incompleto") : Cuantos += 1
            If lblqtyfail.Text > 0 Then MsgBox("¡El proceso no esta culminado aun, hay " & lblqtyfail.Text & " existencias fallidas" & vbCrLf & "Contacte a un supervisor con permisos para modificar la Orden de compra o solicite la edición de la misma!", MsgBoxStyle.Exclamation, "Proceso incompleto") : Cuantos += 1
            If Cuantos > 0 Then
                Dim Manito2 As Short = MsgBox("¿Desea dar por terminada la Recepción de Mercancia (Sin aplicar al inventario) de igual manera aunque las cantidades no estan exactas?", MsgBoxStyle.Question + vbYesNo, "Terminar proceso sin aplicar de todos modos")
                If Manito2 = vbNo Then Exit Sub
                Seguro(117, "Terminar Recepción de Mercancia de manera incompleta en Orden " & lblordencompra.Text)
                If HrespA = False Then Exit Sub
            End If
        End If
        Preparar(1)
    End Sub
    ''' <summary>
    ''' nye is passed to the save routine; only value 4, sent by the apply-to-inventory handler,
    ''' also posts stock. The reception is reopened after saving, so posting reads the saved grid.
    ''' It is then cleared, reopened again, locked read-only, and the history list is refreshed.
    ''' </summary>
    Public Sub Preparar(ByVal nye As Short)
        If GuardaRecepcCompraAqui(nye) Then
            AbrirRecepciones(Val(lblrecepnro.Text), LblMonedaOrden.Text)
            MsgBox("Recepción terminada satisfactoriamente bajo el numero " & lblrecepnro.Text, MsgBoxStyle.Information, "Proceso Terminado")
            tlterminar.Enabled = False
            If nye = 4 Then
                If AplicarExistenciasenINventario() = True Then
                    MsgBox("¡Aplicadas las existencias al inventario satisfactoriamente!", MsgBoxStyle.Information, "Aplicación de existencias")
                Else
                    MsgBox("¡Ocurrió un error al aplicar las exitencias al inventario!", MsgBoxStyle.Exclamation, "Aplicación de existencias fallida")
                End If
            End If
            Clear1()
            AbrirRecepciones(Val(lblrecepnro.Text), LblMonedaOrden.Text)
            lockpanel(True) : LockFunciones(True) : locksearch(True) : tlfind.Enabled = False
            tlsave.Enabled = False : tlcancel.Enabled = False
            tlnew.Enabled = True
            EsMuyNuevo = 0
            Nbuscar()
        End If
    End Sub

    ''' <summary>
    ''' Posts each grid row to stock and logs the movement. It returns True when at least one row
    ''' posts; failed rows are skipped silently, and any exception returns False.
    ''' </summary>
    Public Function AplicarExistenciasenINventario() As Boolean
        Try
            Dim Cuenxapliz As Integer = 0
            Dim SiOk As Integer = 0
            For Cuenxapliz = 0 To db1.Rows.Count - 1

                Dim st1 As New Stock
                Dim alprecio As Double = db1.Item(5, Cuenxapliz).Value
                Dim alprecio2 As Double = db1.Item(6, Cuenxapliz).Value
                Dim Taza As Double = DevMonedaValorcambioInternaDBL(LblMonedaOrden.Text)
                ' Prices are converted with the order currency's rate only when it differs from
                ' the local currency.
                If LblMonedaOrden.Text <> Mone.ToString Then
                    alprecio = PriceInDifMoneyUPS(alprecio, Taza)
                    alprecio2 = PriceInDifMoneyUPS(alprecio2, Taza)
                End If
                ' The line total is the converted unit price times the quantity in column 0.
                Dim totlin1 As Double = alprecio * CDbl(db1.Item(0, Cuenxapliz).Value)
                Dim Enquedepo As String = db1.Item(15, Cuenxapliz).Value
                Dim Estacion(11) As Double
                Dim Cantidad As Double = db1.Item(14, Cuenxapliz).Value
                Dim Cantidad2 As Double = db1.Item(9, Cuenxapliz).Value
                ' A location in column 15 such as "Deposito3" is matched case-insensitively;
                ' stripping the word leaves "3", so the column 14 quantity goes into slot 3. Any
                ' other location puts it in slot 0. Only slots 0–10 are passed on.
                If Strings.Left(Enquedepo, 8).ToUpper = "Deposito".ToUpper Then
                    Dim EnQueD As Integer = Val(Replace(Enquedepo.ToUpper, "Deposito".ToUpper, ""))
                    Estacion(EnQueD) = Cantidad
                Else
                    Estacion(0) = Cantidad
                End If
                If st1.Set_IncluirExcluirExistProducts(db1.Item(1, Cuenxapliz).Value, Cantidad, Cantidad2, alprecio, Estacion(0), Estacion(1), Estacion(2), Estacion(3), Estacion(4), Estacion(5), Estacion(6), Estacion(7), Estacion(8), Estacion(9), Estacion(10), "Recepción a: " & Strings.Left(txtprov.Text, 40), txtnumfac.Text, 0, CInt(Val(lblrecepnro.Text))) = True Then
                    SiOk += 1
                    ' The movement is logged only for rows that posted, with column 0 times column
                    ' 9 as the quantity.
                    InformaAlModificarInventario(Main.LblFecaja.Text, 0, db1.Item(1, Cuenxapliz).Value, db1.Item(2, Cuenxapliz).Value, CDbl(db1.Item(0, Cuenxapliz).Value) * CDbl(db1.Item(9, Cuenxapliz).Value), totlin1, totlin1, Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Recepción de Factura " + txtnumfac.Text + " " + Strings.Left(txtprov.Text, 20), UsuarioEnMemoriaTemporal, YoSoy, False, 0)
                End If
            Next
            If SiOk > 0 Then Return True Else Return False
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same header checks as the finish-only path, but any failed quantity blocks this mode
    ''' outright. An over-receipt only adds a warning and extra text to the confirmation. Passing
    ''' Seguro(117) is always required here.
    ''' </summary>
    Private Sub AplicarExistenciasAlInventarioToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AplicarExistenciasAlInventarioToolStripMenuItem.Click
        If txtprov.Text = "" Then
            MsgBox("No puede almacenar una Recepción sin datos del proveedor", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrifprov.Focus() : Exit Sub
        ElseIf db1.Rows.Count = 0 Then
            MsgBox("No puede almacenar una Recepción sin los datos de compra", MsgBoxStyle.Exclamation, "Datos incompletos")
            lbltipoproducto.Focus() : Exit Sub
        ElseIf lbltiporecep.Text = "Rcepeción con OC #" And Val(lblordencompra.Text) = 0 Then
            MsgBox("No puede almacenar una Recepción con Orden de Compra sin definir la misma!", MsgBoxStyle.Exclamation, "Falta orden de Compra")
            txtprov.Focus()
            Exit Sub
        End If
        If lblqtyfail.Text > 0 Then
            MsgBox("¡El proceso no esta culminado aun, hay " & lblqtyfail.Text & " existencias fallidas, No puede continuar en este modo mientras existan existencias fallidas!", MsgBoxStyle.Exclamation, "Proceso incompleto")
            Exit Sub
        End If
        Dim Cuantos As Int16 = 0
        If CDbl(lblqtyOK.Text) > CDbl(lblquanty1.Text) Then MsgBox("¡No coinciden las existencias declaradas con las existencias recibidas!", MsgBoxStyle.Exclamation, "Proceso incompleto") : Cuantos += 1
        Dim tol As String = ""
        If Cuantos > 0 Then tol = " aunque las cantidades recibidas son superiores a las esperadas"
        Dim Manito As Short = MsgBox("¿Desea dar por terminada la Recepción de Mercancia y aplicar cantidades en Existencia local del inventario" + tol + "?", MsgBoxStyle.Question + vbYesNo, "Terminar proceso y aplicar existencias al inventario")
        If Manito = vbNo Then Exit Sub
        Seguro(117, "Terminar Recepción Y aplicar las existencias al inventario en Orden " & lblordencompra.Text)
        If HrespA = False Then Exit Sub
        Preparar(4)
    End Sub

    ''' <summary>
    ''' Reading the scale is allowed only with a product chosen and the unit equal to measure type
    ''' 3.
    ''' </summary>
    Private Sub Mnuincluirpeso_Click(sender As Object, e As EventArgs) Handles mnuincluirpeso.Click
        If lblproductos.Text = "" Then
            MsgBox("¡No hay Ningun Producto especificado!", MsgBoxStyle.Exclamation, "Falta el producto")
            Exit Sub
        End If
        If cmbuni.Text <> DevUniMedidaStr(3) Then
            MsgBox("¡El producto no maneja la Medida " + DevUniMedidaStr(3) + "!", MsgBoxStyle.Exclamation, "Tipo de medida incorrecta")
            Exit Sub
        End If
        GetPreparaBalanza()
    End Sub

    Private Sub MnuFileFromFilial_Click(sender As Object, e As EventArgs) Handles MnuFileFromFilial.Click
        NuewRecepción(3)
    End Sub
    ''' <summary>
    ''' Acts only while txtcant has focus; Txtvar 11 marks that target, and any other focus exits at
    ''' once. The scale reply "X" means a communication error, an empty reply means a timeout, and
    ''' "XI" means unlevel or negative weight. Non-numeric text is treated like "XI", and only a
    ''' positive numeric weight is written into txtcant.
    ''' </summary>
    Public Sub GetPreparaBalanza()
        Dim Txtvar As Short = 0
        If txtcant.Focused = True Then Txtvar = 11
        If Txtvar = 0 Then Exit Sub

        Dim Bz As New Balanzas_all
        Dim Out1 As String = Bz.PesoOnly_BalanzaNumber()
        Dim PesoFinal As Double = 0
        If Out1 = "X" Then
            MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Error en Comunicación")
        ElseIf Out1 = "" Then
            MsgBox("Tiempo de respuesta agotado para la solicitud." + vbNewLine + "Verificar que la balanza este encendida." + vbNewLine + "Verificar la conexión Balanza-PC.", MsgBoxStyle.Critical, "Error")
        ElseIf Out1 = "XI" Then
            MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Critical, "Error de Datos")
        Else
            If IsNumeric(Out1) Then
                PesoFinal = Out1
                If PesoFinal = 0 Then MsgBox("¡No hay Peso en la balanza!", MsgBoxStyle.Exclamation, "Peso en Cero")
            Else
                MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Critical, "Error de Datos")
            End If
        End If
        If PesoFinal > 0 Then
            If Txtvar = 11 Then
                txtcant.Text = PesoFinal
            End If
        End If
    End Sub
End Class
