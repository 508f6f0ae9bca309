' Lists orders held in a remote MySQL store database and turns a chosen one into a local sales
' order opened in the ventas form. On load, two settings files are read: one gives the connection
' values, which go into the lbx labels, and the other gives the remote table and column names,
' which go into MisPedidos and MisItemsPedidos. Every remote query depends on both files having
' been read. Choosing an order in Db1 loads its lines into Db2, where SumarPedidos looks up each
' product locally, colours it by stock and fills the totals and counters that Tlprocesar_Click
' checks. Processing creates or reuses a local order header, adds each line through Convertir and
' Add_productos with stock reservation, deletes the remote order, and hands the result to ventas.
Imports MySql.Data.MySqlClient

Public Class PedidosRemotos

    ''' <summary>
    ''' Slrow is the Db1 row index recorded on each click or key release; SeleccionarPedido reads
    ''' every cell from that stored index rather than from CurrentRow.
    ''' </summary>
    Dim Slrow, Slrow1 As Integer
    ''' <summary>
    ''' File read by OpenConfgWebAqui, holding the remote connection values one per line; the path
    ''' is the main folder, then the company folder, then the Servicios subfolder.
    ''' </summary>
    Dim Rutaprofilemain As String = RutaMain.ToString() + EmpFolder + "Servicios\" & "vtsmainweb.inf"
    ''' <summary>
    ''' File read by LocalOpenConfgB, whose lines give the remote table and column names at fixed
    ''' positions.
    ''' </summary>
    Dim RutaprofilemainSet As String = RutaMain.ToString() + EmpFolder + "Servicios\" & "vtsmainwebSet.inf"
    ''' <summary>
    ''' Filled from indexes 0 to 20 of the second settings file.
    ''' </summary>
    Dim MisParametros(20) As String
    ''' <summary>
    ''' Index 0 is the remote orders table, index 1 the order number column used for display and
    ''' deletion, and index 3 the sort column. Indexes 1 to 7 are the seven columns copied into Db1.
    ''' All are filled from file indexes 42 to 50.
    ''' </summary>
    Dim MisPedidos(8) As String
    ''' <summary>
    ''' Index 0 is the remote items table and index 4 the column matching the order number. Indexes
    ''' 1, 2 and 3 are the product code, quantity and price columns. All are filled from file
    ''' indexes 50 to 55.
    ''' </summary>
    Dim MisItemsPedidos(5) As String
    ''' <summary>
    ''' Stock helper used to read local existence for each line and to reserve stock when lines are
    ''' converted.
    ''' </summary>
    Dim Nsto As New Stock

    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub


    ''' <summary>
    ''' Returns False when the file is missing or reading fails, and the lbx labels then keep their
    ''' previous text. Each line loses its first character through Mid(..., 2). The first five lines
    ''' go to lbx1 to lbx5, and the calls below use them in turn as server, password, user, database
    ''' and port. A twelfth line overflows SavedAs and ends in the catch.
    ''' </summary>
    Function OpenConfgWebAqui() As Boolean
        If My.Computer.FileSystem.FileExists(Rutaprofilemain) = False Then
            Return False
        End If
        Dim SavedAs(10) As String
        Dim MyNfile As Short
        ' FreeFile gives an unused file number, so this FileOpen does not collide with other files
        ' opened the same way.
        MyNfile = FreeFile()
        Try
            Dim n1 As Integer = 0
            FileOpen(MyNfile, Rutaprofilemain, OpenMode.Input)
            Do Until EOF(MyNfile)
                SavedAs(n1) = Mid(LineInput(MyNfile), 2)
                n1 = n1 + 1
            Loop
            lbx1.Text = SavedAs(0)
            lbx2.Text = SavedAs(1)
            lbx3.Text = SavedAs(2)
            lbx4.Text = SavedAs(3)
            lbx5.Text = SavedAs(4)
            FileClose(MyNfile)
            Return True
        Catch ex As Exception
            FileClose(MyNfile)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Rebuilds the seven Db1 columns and fills them from the remote orders table, sorted by the
    ''' column named in MisPedidos(3).
    ''' </summary>
    Private Sub CargarpedidosSi()
        Db1.Columns.Clear()
        Db1.Columns.Add(0, "Pedido")
        ' Column 1 receives the value of the column named in MisPedidos(2); its header is the text
        ' of IDpais.
        Db1.Columns.Add(1, IDpais.ToString)
        Db1.Columns.Add(2, "Cliente")
        Db1.Columns.Add(3, "Dirección")
        Db1.Columns.Add(4, "Telefono")
        Db1.Columns.Add(5, "Email")
        Db1.Columns.Add(6, "Vendedor")
        Db1.Columns(0).Width = 100
        Db1.Columns(1).Width = 100
        Db1.Columns(2).Width = 250
        Db1.Columns(3).Width = 150

        ' The labels are passed in the order server, user, port, password, database, matching the
        ' parameter list of ObtenerListPedidosFromVirtualStore.
        ObtenerListPedidosFromVirtualStore(Db1, lbx1.Text, lbx3.Text, lbx5.Text, lbx2.Text, lbx4.Text, MisPedidos(0), MisPedidos(3))
        ' SumarPedidos works on Db2, not Db1, so this only recomputes the item counters and total
        ' for whatever lines are currently loaded.
        SumarPedidos()
    End Sub

    ''' <summary>
    ''' The connection file must be read before the names file and both before any grid load,
    ''' because every remote query takes its server values from the lbx labels and its table and
    ''' column names from the arrays.
    ''' </summary>
    Private Sub PedidosRemotos_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Label113.BackColor = MyColorDordaBex
        lblpedido.BackColor = MyColorDordaBex
        ToolStripLabel5.Text = "Total " & Mone.ToString
        LblRifCl.Text = ""
        LblNombreCl.Text = ""
        LblDirCL.Text = ""
        LblTelcl.Text = ""
        LblEmailCl.Text = ""
        Me.Location = New Point(20, 20)
        ' Without the first file the form stays open with empty grids and the refresh button
        ' disabled.
        If Not OpenConfgWebAqui() Then
            MsgBox("¡No existe configuración de tienda virtual activa, ingrese a tienda y virtual y defina los parametros de configuración!", MsgBoxStyle.Information, "Configuración de Tienda virtual invalida")
            tlrefresh.Enabled = False
            Exit Sub
        End If
        LocalOpenConfgB()
        CargarpedidosSi()
        CargarproductospoxPedido(0)
    End Sub

    ''' <summary>
    ''' Resets the selected order to 0 and disables processing before reloading, so the items grid
    ''' is queried for order 0 and an order must be chosen again.
    ''' </summary>
    Private Sub Tlrefresh_Click(sender As Object, e As EventArgs) Handles tlrefresh.Click
        lblpedido.Text = 0
        LockAll(False)
        CargarpedidosSi()
        CargarproductospoxPedido(0)
    End Sub

    ''' <summary>
    ''' Only the tlprocesar button is affected; passing False disables it.
    ''' </summary>
    Public Sub LockAll(ByVal falsep As Boolean)
        tlprocesar.Enabled = falsep
    End Sub
    ''' <summary>
    ''' Rebuilds the eight Db2 columns and fills them with the lines of the order whose number is
    ''' shown in lblpedido. SumarPedidos then completes the descriptions, availability and totals.
    ''' Column 7 is hidden and receives the numeric existence for each line.
    ''' </summary>
    Private Sub CargarproductospoxPedido(ByVal nusu As Integer)
        Db2.Columns.Clear()
        Db2.Columns.Add(0, "Código")
        Db2.Columns.Add(1, "Descripción")
        Db2.Columns.Add(2, "Departamento")
        Db2.Columns.Add(3, "Precio Unitario")
        Db2.Columns.Add(4, "Cantidad")
        Db2.Columns.Add(5, "Disponibilidad")
        Db2.Columns.Add(6, "Ejecutable")

        Db2.Columns.Add(7, "Disponibilidad")
        Db2.Columns(0).Width = 100
        Db2.Columns(1).Width = 250
        Db2.Columns(2).Width = 100
        Db2.Columns(3).Width = 150
        Db2.Columns(7).Visible = False
        Db2.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db2.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Db2.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        Db2.Rows.Clear()
        ObtenerItemsdePedidosFromVirtualStore(Db2, lbx1.Text, lbx3.Text, lbx5.Text, lbx2.Text, lbx4.Text, MisItemsPedidos(0), MisItemsPedidos(4), CInt(Val(lblpedido.Text)))
        SumarPedidos()
    End Sub

    Private Sub Db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        If Db1.Rows.Count = 0 Then Exit Sub
        Slrow = Db1.CurrentRow.Index
    End Sub

    Private Sub Db1_KeyUp(sender As Object, e As KeyEventArgs) Handles Db1.KeyUp
        If Db1.Rows.Count = 0 Then Exit Sub
        Slrow = Db1.CurrentRow.Index
    End Sub

    ''' <summary>
    ''' Character 13 is Enter; it selects the order at the last recorded Slrow.
    ''' </summary>
    Private Sub Db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Db1.KeyPress
        If e.KeyChar = Chr(13) Then
            If Db1.RowCount = 0 Then Exit Sub
            SeleccionarPedido()
        End If
    End Sub

    Private Sub Db1_DoubleClick(sender As Object, e As EventArgs) Handles Db1.DoubleClick
        If Db1.Rows.Count = 0 Then Exit Sub
        SeleccionarPedido()
    End Sub

    ''' <summary>
    ''' Copies the chosen Db1 row into the customer labels and loads its lines. Processing is
    ''' disabled first and re-enabled, with a switch to the second tab, only when at least one line
    ''' came back, so an order without lines cannot be processed.
    ''' </summary>
    Private Sub SeleccionarPedido()
        If Db1.Rows.Count = 0 Then Exit Sub
        tlprocesar.Enabled = False
        Label113.Text = "Pedido Web Seleccionado"
        ' Val keeps only the leading number of cell 0, so non-numeric text gives 0, which
        ' Tlprocesar_Click then refuses.
        lblpedido.Text = Val(Db1.Item(0, Slrow).Value)
        LblRifCl.Text = Db1.Item(1, Slrow).Value
        LblNombreCl.Text = Db1.Item(2, Slrow).Value
        LblDirCL.Text = Db1.Item(3, Slrow).Value
        LblTelcl.Text = Db1.Item(4, Slrow).Value
        LblEmailCl.Text = Db1.Item(5, Slrow).Value
        ' This seller name is turned into a seller id when the order is processed.
        lblSealer.Text = Db1.Item(6, Slrow).Value
        CargarproductospoxPedido(CInt(Val(lblpedido.Text)))
        If Db2.Rows.Count = 0 Then Exit Sub
        TabControl1.SelectTab(1)
        tlprocesar.Enabled = True
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order before anything is written: lines loaded, an order chosen,
    ''' SumarPedidos completed, operators on shift, and the day still open.
    ''' </summary>
    Private Sub Tlprocesar_Click(sender As Object, e As EventArgs) Handles tlprocesar.Click
        If Db2.Rows.Count = 0 Then Exit Sub
        If Val(lblpedido.Text) = 0 Then Exit Sub
        ' Tl2 equals the row count only when the SumarPedidos loop finished; after an exception
        ' Tl2 stays 0. For example, 4 rows with Tl2 showing 4 passes, while Tl2 showing 0 stops
        ' here.
        If Val(Tl2.Text) <> Db2.Rows.Count Then Exit Sub
        If VerificarOperadoresEnTurno() = False Then Exit Sub
        Main.UpdateHeres()
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("¡Debe iniciar el dia!", MsgBoxStyle.Information, "Dia Finalizado")
            Exit Sub
        End If
        ' Tl1 counts fully covered lines and Tl2 counts all lines, so any partial, missing or
        ' unknown product triggers this prompt. Answering No leaves everything untouched.
        If Tl1.Text <> Tl2.Text Then
            MsgBox("¡No todos los productos tienen la existencia suficiente para cubrir la totalidad del pedido!", MsgBoxStyle.Exclamation, "¡Pedido con existencias incompletas!")
            Dim Mborr As Short
            Mborr = MsgBox("¿Desea procesar este pedido por la existencia disponible?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "Procesar pedido de todas formas")
            If Mborr = vbNo Then Exit Sub
        End If

        Dim qutip As Integer
        Dim cId As String
        Dim N_CLIENTE, N_RIF, N_Dir, N_Tel, N_Email, Nmensaje As String
        Dim idClx As Integer
        Dim idvendedor As Integer
        idvendedor = ObtenerCodigoVendedorporNombreINT(lblSealer.Text)
        qutip = 0
        ' When ventas is open with an order number, that number is reused, but only if the ventas
        ' grid is empty. Its header is then updated through ActualizarPedidosTodos with the day
        ' date, user, seller id and the ventas currency, and mostly zeros and blanks elsewhere.
        If FormIsOpenYet("Ventas") And Val(ventas.lblpedido.Text) > 0 Then
            qutip = CInt(Val(ventas.lblpedido.Text))
            If ventas.db1.RowCount > 0 Then
                MsgBox("¡Existe un pedido en Proceso en este momento!", MsgBoxStyle.Exclamation, "¡Pedido en Proceso por Otro Equipo!")
                Exit Sub
            End If
            ActualizarPedidosTodos(qutip,
                                  0, Main.LblFecaja.Text, 0.0, YoSoy.ToUpper, 0, "", "", "", "", "", idvendedor, 0, 0, "", "", ventas.lblmoneda.Text, "", "", "", "", "", 0)
        End If

        If qutip = 0 Then
            ' Otherwise a new number comes from AumentarNumbers; a result of 0 is treated as a
            ' database failure just below.
            qutip = AumentarNumbers("i"c)
        End If

        If qutip = 0 Then
            MsgBox("¡No se puede Acceder a la base de Datos!", MsgBoxStyle.Exclamation, "¡Error en la conexión de la Base de Datos!")
            Exit Sub
        End If
        ' The customer is looked up by the RIF label. An empty answer keeps the web data with id
        ' 0. A match returns pipe-separated fields in the order id, name, RIF, address, phone,
        ' email, so "7|N|R|D|T|E" gives idClx 7.
        cId = ObtenerDatosdeClientes(LblRifCl.Text, 1)
        idClx = 0
        If cId = "" Then
            N_CLIENTE = LblNombreCl.Text
            N_RIF = LblRifCl.Text
            N_Dir = LblDirCL.Text
            N_Tel = LblTelcl.Text
            N_Email = LblEmailCl.Text
        Else
            Dim dDatoI() As String
            dDatoI = Split(cId, "|")
            idClx = Val(dDatoI(0))
            N_CLIENTE = dDatoI(1)
            N_RIF = dDatoI(2)
            N_Dir = dDatoI(3)
            N_Tel = dDatoI(4)
            N_Email = dDatoI(5)
        End If
        Nmensaje = "Pedido " & lblpedido.Text & " desde Tienda Virtual"
        ' The header takes the total text computed by SumarPedidos and a note that names the web
        ' order number.
        If CrearelIndicedePedidos(Val(qutip), Trim(Main.LblFecaja.Text), lbltotalpedido.Text, YoSoy, 0, idClx, N_CLIENTE.ToUpper, N_RIF, N_Dir, N_Tel, Nmensaje, idvendedor, 0, 0, "", "", "", "", "", "", "", "", 0) = False Then
            MsgBox("¡Error grave al crear Pedido (" & qutip & ")! ", MsgBoxStyle.Exclamation, "Error desconocido")
            Exit Sub
        End If
        ' ELocal_inicia prepares the ventas grid, Convertir writes the lines to local order qutip,
        ' and CargarSuPedido reads them back into that grid.
        ELocal_inicia(ventas.db1)
        Convertir(qutip, idClx)
        ' Only when the lines load into ventas is that form filled, made an MDI child of Main and
        ' shown, and this form closed. Focus goes to the RIF box when a customer is required and
        ' none is set, and to the search box otherwise.
        If CargarSuPedido(qutip, ventas.db1) Then
            ventas.AutosumaFac()
            ventas.lblpedido.Text = qutip
            ventas.lbldpor.Text = 0
            ventas.lblprr.Text = 0
            ventas.lblidcl.Text = idClx
            ventas.lblvendId.Text = idvendedor
            ventas.LblNcliente.Text = N_CLIENTE
            ventas.TxtRif.Text = N_RIF
            ventas.TxtDirv.Text = N_Dir
            ventas.TxtTelV.Text = N_Tel
            ventas.lblmensaje.Text = Nmensaje
            ventas.lbltr.Text = ""
            ventas.Text = "Ventas"
            ventas.ProcesarVentaFacturarToolStripMenuItem.Text = "Procesar venta (Facturar)"
            ventas.MdiParent = Main
            If exigeClienteVentas = True Then
                If ventas.TxtRif.Text = "" Then
                    ventas.TxtRif.Focus()
                Else
                    ventas.txtsearch.Focus()
                End If
            Else
                ventas.txtsearch.Focus()
            End If
            ventas.Show()
            ventas.AutosumaFac()
            Me.Close()
            Me.Dispose()
            MarcarPedidoEnUso(CInt(Val(lblpedido.Text)))
        End If
    End Sub
    ''' <summary>
    ''' Reads up to 73 lines, each without its first character, and copies fixed ranges: indexes 0
    ''' to 20 into MisParametros, 42 to 50 into MisPedidos and 50 to 55 into MisItemsPedidos. Index
    ''' 50 therefore feeds both MisPedidos(8) and MisItemsPedidos(0). A short file leaves Nothing in
    ''' the later slots. A missing file returns False without touching the arrays.
    ''' </summary>
    Function LocalOpenConfgB() As Boolean
        If My.Computer.FileSystem.FileExists(RutaprofilemainSet) = False Then
            Return False
        End If
        Dim SavedAs(72) As String
        Dim MyNfile As Short
        MyNfile = FreeFile()
        Try
            Dim n1 As Integer = 0
            FileOpen(MyNfile, RutaprofilemainSet, OpenMode.Input)
            Do Until EOF(MyNfile)
                SavedAs(n1) = Mid(LineInput(MyNfile), 2)
                n1 = n1 + 1
            Loop
            FileClose(MyNfile)
            Dim n0, cnt0 As Integer
            For n0 = 0 To UBound(MisParametros)
                MisParametros(n0) = SavedAs(n0)
            Next
            cnt0 = 42
            For n0 = 0 To UBound(MisPedidos)
                MisPedidos(n0) = SavedAs(cnt0 + n0)
            Next

            cnt0 = 50
            For n0 = 0 To UBound(MisItemsPedidos)
                MisItemsPedidos(n0) = SavedAs(n0 + cnt0)
            Next
            Return True
        Catch ex As Exception
            FileClose(MyNfile)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Walks every Db2 line. Non-numeric price and quantity become 0. The code is looked up through
    ''' RellenarDatosProducto, whose pipe-separated answer has the name first and the department
    ''' second. Local existence at location 0 is then compared with the quantity to set the
    ''' availability text, flag and colour. Price times quantity is summed into tot, so a price of
    ''' 2.50 with quantity 4 adds 10.
    ''' </summary>
    Public Sub SumarPedidos()
        Dim i, n As Integer
        Dim tot As Double = 0
        Dim MonyTot As Double
        Dim exis As Double
        Dim MyCansec As Integer
        Tl1.Text = 0
        Tl2.Text = 0
        pb1.Maximum = Db2.Rows.Count
        pb1.Value = 0
        ' Any exception ends the loop with a message. Tl1 and Tl2 then stay 0, while the item count and
        ' total keep their previous text.
        Try
            For i = 0 To Db2.Rows.Count - 1
                If Not IsNumeric(Db2.Item(3, i).Value) Then Db2.Item(3, i).Value = 0
                If Not IsNumeric(Db2.Item(4, i).Value) Then Db2.Item(4, i).Value = 0
                Dim DatoI() As String
                DatoI = Split(RellenarDatosProducto(Db2.Item(0, i).Value), "|")
                ' An empty first field means the code is not in the local products; the line is
                ' still counted and priced, but gets flag 0.
                If DatoI(0) <> "" Then
                    Db2.Item(1, i).Value = DatoI(0) 'nombre del producto
                    Db2.Item(2, i).Value = DatoI(1) 'departamento
                    exis = Nsto.GET_ExistenceInUbicaTry(Db2.Item(0, i).Value, 0)
                    Db2.Item(7, i).Value = exis
                    ' A line is complete when existence covers the quantity exactly or more:
                    ' existence 5 for quantity 5 is complete, 4 for 5 is partial, and 0 or less is
                    ' none.
                    If exis >= CDbl(Db2.Item(4, i).Value) Then
                        Db2.Item(5, i).Value = "Completo (" & exis & ")" 'disponibilidad
                        Db2.Item(6, i).Value = "1"
                        ColorearUnaLinea(Db2, i, Color.LightGreen)
                    Else
                        If exis > 0 Then
                            Db2.Item(6, i).Value = "2"
                            ColorearUnaLinea(Db2, i, Color.LightYellow)
                            Db2.Item(5, i).Value = "Parcial (" & exis & ")" 'disponibilidad
                        Else
                            Db2.Item(6, i).Value = "0"
                            ColorearUnaLinea(Db2, i, Color.LightCoral)
                            Db2.Item(5, i).Value = "NO Hay (" & exis & ")" 'disponibilidad
                        End If
                    End If
                Else
                    Db2.Item(1, i).Value = "Producto INEXISTENTE EN BASE DE DATOS"
                    Db2.Item(5, i).Value = "No Existe"
                    Db2.Item(6, i).Value = "0"
                    ColorearUnaLinea(Db2, i, Color.LightGray)
                End If
                If Not IsNumeric(Db2.Item(3, i).Value) Then Db2.Item(3, i).Value = 0
                If Not IsNumeric(Db2.Item(4, i).Value) Then Db2.Item(4, i).Value = 0
                MonyTot = CDbl(Db2.Item(3, i).Value) * CDbl(Db2.Item(4, i).Value)
                tot += MonyTot
                MyCansec += 1
                If Not IsNumeric(Db2.Item(7, i).Value) Then Db2.Item(7, i).Value = 0
                ' Column 6 holds "1" for full, "2" for partial, and "0" for none or an unknown
                ' product. Only full lines count as covered. For example, quantities 3, 4, 1 against
                ' stock 5, 2, 0 give flags 1, 2, 0, so Tl1 shows 1 and Tl2 shows 3.
                If Val(Db2.Item(6, i).Value) = 1 Then n += 1

                pb1.Value = i
            Next
            lblitems.Text = Db2.Rows.Count
            ' The total is formatted to DecTot decimals and passed as text to the new order header
            ' when processing.
            lbltotalpedido.Text = My_Formati(tot, DecTot, 1)
            Tl1.Text = n
            Tl2.Text = MyCansec
        Catch ex As Exception
            MsgBox("¡Error al calcular existencias y totales del pedido! " & ex.Message, MsgBoxStyle.Exclamation, "Error en el pedido")
        End Try

    End Sub



    ''' <summary>
    ''' Each location menu item passes its number to Locldepositos, where 0 stands for local
    ''' existence.
    ''' </summary>
    Private Sub ExistenciaLocalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExistenciaLocalToolStripMenuItem.Click
        Locldepositos(0)
    End Sub

    Private Sub Deposito1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnudep1.Click
        Locldepositos(1)
    End Sub

    Private Sub Deposito2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnudep2.Click
        Locldepositos(2)
    End Sub

    Private Sub Deposito3ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnudep3.Click
        Locldepositos(3)
    End Sub

    Private Sub mnudep4_Click(sender As Object, e As EventArgs) Handles mnudep4.Click
        Locldepositos(4)
    End Sub

    Private Sub mnudep5_Click(sender As Object, e As EventArgs) Handles mnudep5.Click
        Locldepositos(5)
    End Sub

    Private Sub mnudep6_Click(sender As Object, e As EventArgs) Handles mnudep6.Click
        Locldepositos(6)
    End Sub

    Private Sub mnudep7_Click(sender As Object, e As EventArgs) Handles mnudep7.Click
        Locldepositos(7)
    End Sub

    Private Sub mnudep8_Click(sender As Object, e As EventArgs) Handles mnudep8.Click
        Locldepositos(8)
    End Sub

    Private Sub mnudep9_Click(sender As Object, e As EventArgs) Handles mnudep9.Click
        Locldepositos(9)
    End Sub
    Private Sub mnudep10_Click(sender As Object, e As EventArgs) Handles mnudep10.Click
        Locldepositos(10)
    End Sub

    ''' <summary>
    ''' Unchecks every location item, then checks the one for Cualno and sets the caption and
    ''' LblUbica. Any value outside 1 to 10 selects local existence with LblUbica 0. LblUbica is the
    ''' location Convertir passes to Add_productos for stock reservation. The items are reloaded
    ''' only when an order with lines is loaded.
    ''' </summary>
    Sub Locldepositos(ByVal Cualno As Short, Optional ByVal NvalorKey As Boolean = False)
        ExistenciaLocalToolStripMenuItem.Checked = False
        mnudep1.Checked = False
        mnudep2.Checked = False
        mnudep3.Checked = False
        mnudep4.Checked = False
        mnudep5.Checked = False
        mnudep6.Checked = False
        mnudep7.Checked = False
        mnudep8.Checked = False
        mnudep9.Checked = False
        mnudep10.Checked = False
        If Cualno = 1 Then
            mnudep1.Checked = True
            Me.Label16.Text = "Dep. 1"
            LblUbica.Text = 1
        ElseIf Cualno = 2 Then
            mnudep2.Checked = True
            Me.Label16.Text = "Dep. 2"
            LblUbica.Text = 2
        ElseIf Cualno = 3 Then
            mnudep3.Checked = True
            Me.Label16.Text = "Dep. 3"
            LblUbica.Text = 3
        ElseIf Cualno = 4 Then
            mnudep4.Checked = True
            Me.Label16.Text = "Dep. 4"
            LblUbica.Text = 4
        ElseIf Cualno = 5 Then
            mnudep5.Checked = True
            Me.Label16.Text = "Dep. 5"
            LblUbica.Text = 5
        ElseIf Cualno = 6 Then
            mnudep6.Checked = True
            Me.Label16.Text = "Dep. 6"
            LblUbica.Text = 6
        ElseIf Cualno = 7 Then
            mnudep7.Checked = True
            Me.Label16.Text = "Dep. 7"
            LblUbica.Text = 7
        ElseIf Cualno = 8 Then
            mnudep8.Checked = True
            Me.Label16.Text = "Dep. 8"
            LblUbica.Text = 8
        ElseIf Cualno = 9 Then
            mnudep9.Checked = True
            Me.Label16.Text = "Dep. 9"
            LblUbica.Text = 9
        ElseIf Cualno = 10 Then
            mnudep10.Checked = True
            Me.Label16.Text = "Dep. 10"
            LblUbica.Text = 10
        Else
            ExistenciaLocalToolStripMenuItem.Checked = True
            Me.Label16.Text = "Existencia"
            LblUbica.Text = 0
        End If
        If Db2.RowCount > 0 And Val(lblpedido.Text) > 0 Then CargarproductospoxPedido(CInt(Val(lblpedido.Text)))
    End Sub

    ''' <summary>
    ''' Adds each Db2 line to local order Npedido through Add_productos and counts failures in
    ''' neTot. When every line fails, nothing else happens. Otherwise the remote items and then the
    ''' remote header are deleted, and both grids are reloaded only if both deletes succeed. For
    ''' example, 5 lines with 2 failures report "Productos sin Convertir 2" and still delete the
    ''' remote order.
    ''' </summary>
    Private Sub Convertir(ByVal Npedido As Integer, ByVal NidCliente As Integer)
        Dim i As Integer
        Dim neTot As Integer
        pb1.Maximum = Db2.Rows.Count
        pb1.Value = 0
        For i = 0 To Db2.RowCount - 1
            ' The web price from column 3 and the quantity from column 4 are passed in;
            ' Add_productos may bill a list price instead.
            If Add_productos(Npedido, Db2.Item(0, i).Value, Db2.Item(3, i).Value, Db2.Item(4, i).Value, CInt(Val(LblUbica.Text)), NidCliente, "", 1) Then
            Else
                neTot += 1
            End If
            pb1.Value = i
            Me.Refresh()
        Next
        If neTot = Db2.RowCount Then
            MsgBox("¡No se pudieron convertir ninguno de los productos a pedido de Venta!", MsgBoxStyle.Exclamation, "Error al Convertir a ventas")
        Else
            Dim cMens As String
            ' cMens stays Nothing when every line converted, so the message ends after the line
            ' break.
            cMens = Nothing
            If neTot > 0 Then cMens = "Productos sin Convertir " & neTot
            MsgBox("Convertido Satisfactoriamente en Pedido # " & Npedido & vbCrLf & cMens, MsgBoxStyle.Information, "Convertir a ventas")
            Dim msg As Boolean = False
            ' The items delete runs first, and the header delete runs only if it succeeded.
            Dim msg1 As String = "delete from " & MisItemsPedidos(0) & " where " & MisItemsPedidos(4) & "=" & Val(lblpedido.Text)
            If CrearVariosVirtualStore(lbx1.Text, lbx3.Text, lbx5.Text, lbx2.Text, lbx4.Text, msg1) Then
                msg1 = "delete from " & MisPedidos(0) & " where " & MisPedidos(1) & "=" & Val(lblpedido.Text)
                If CrearVariosVirtualStore(lbx1.Text, lbx3.Text, lbx5.Text, lbx2.Text, lbx4.Text, msg1) Then msg = True
            End If
            If msg Then
                CargarpedidosSi()
                CargarproductospoxPedido(0)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Looks the code up in the local productos table and works out tax, billed price, cost and
    ''' stock column. It may ask for a lot, or for a size and colour, through dialogs, then reserves
    ''' stock and appends the line with AddItemInPedido. Returns False for an empty code, a failed
    ''' connection, an unknown product, a reservation result other than 1, a failed insert, or any
    ''' exception.
    ''' </summary>
    Private Function Add_productos(ByVal localpedido As Integer,
                                ByVal PPcodigoR As String,
                                 ByVal elprecioactual As Double,
                                 ByVal cuantos As Double,
                                 ByVal Nubica As Integer,
                                 ByVal NidCliente As Integer,
                                 ByVal EmpaqueStr As String,
                                 ByVal EmpQtyCuantos As Double) As Boolean
        If PPcodigoR = "" Then Return False
        ' The query uses the shared CoN, MyCommand, MyAdapter and MyData. The connection is closed
        ' as soon as the product row has been read, before the dialogs and the reservation.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        MyData = New DataTable
        Dim NC5 As Double
        MyCommand.Connection = CoN
        MyCommand.Parameters.Clear()
        MyCommand.CommandText = "select * FROM productos where pcode=@pcode"
        MyCommand.Parameters.AddWithValue("@pcode", PPcodigoR)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count = 0 Then
                CN_Close(CoN)
                Return False
            Else
                Dim Nname As String = MyData.Rows(0).Item("pdescribe").ToString 'nombre del producto
                Dim nIva As String
                Dim nDepart As String = MyData.Rows(0).Item("pdepartamento").ToString 'ID PADRE DE DEPARTAMENTO
                Dim NlineDepart As String = MyData.Rows(0).Item("psublinea").ToString 'ID PADRE DE LINEA SUPERMERCADO
                Dim NProvID As String = MyData.Rows(0).Item("preferencia").ToString 'proveedor asociado al producto id de tabla proveedores
                Dim Nmedida As String = MyData.Rows(0).Item("pmedida").ToString
                Dim Ngarant As String = MyData.Rows(0).Item("pgarantia").ToString
                Dim laventa1 As Double
                Dim laventa2 As Double
                Dim laventa3 As Double
                Dim laventa4 As Double
                Dim laventa5 As Double
                Dim elcosto As Double
                Dim tipodeprecios As Integer
                Dim Nlotes As Integer
                Dim MypLotes As Integer
                Dim MyPmodal As Integer
                Dim MyPtallas, MyPcolores As Integer
                Dim npidinter, cId, cpadre As String
                Dim laventa2exite As Double
                Dim Ndescuenta As Double
                Dim Ncomision As Double
                Dim Litro As Double = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("plitros").ToString, 2))
                Dim Grados As Integer = Val(MyData.Rows(0).Item("pgrados").ToString)
                Dim Especie As String = MyData.Rows(0).Item("pespecie").ToString

                ' A taxpayer selling with tax takes the product's piva tax name; every other case
                ' uses tax name 0.
                If IsContribuyente Then
                    If SinImp Then
                        nIva = DevTaxNameSTR(0)
                    Else
                        nIva = DevTaxNameSTR(Val(MyData.Rows(0).Item("piva").ToString))
                    End If
                Else
                    nIva = DevTaxNameSTR(0)
                End If
                Dim Ncampo As String
                Ncampo = "pexiste"
                ' The stock column is pexiste by default and pdeposito1 to pdeposito10 for
                ' locations 1 to 10, so location 3 reads pdeposito3.
                If Nubica > 0 And Nubica < 11 Then Ncampo = "pdeposito" & Nubica
                laventa2exite = Reemplazardecimales(My_Formati(MyData.Rows(0).Item(Ncampo).ToString, 3)) 'saldo existente
                npidinter = MyData.Rows(0).Item("pextras").ToString
                tipodeprecios = Val(MyData.Rows(0).Item("pmoneydif").ToString)

                elcosto = 0
                If IsNumeric(MyData.Rows(0).Item("pcosto").ToString) Then elcosto = Reemplazardecimales(MyData.Rows(0).Item("pcosto").ToString)
                ' Cost and the five price tiers are converted from the product's currency,
                ' selected by pmoneydif, into the current default currency. A cost of 0 or less
                ' leaves NC5 at 0.
                elcosto = PriceInDifMoneyUPS(elcosto, DevMonedaValorcambioInternaDBL(DevMonedaSTR(tipodeprecios)))
                If elcosto > 0 Then
                    NC5 = elcosto
                End If

                laventa2 = Val(MyData.Rows(0).Item("pmaxp2").ToString)
                laventa3 = Val(MyData.Rows(0).Item("pmaxp3").ToString)
                Nlotes = CInt(MyData.Rows(0).Item("pserialchk").ToString)
                MyPmodal = Val(MyData.Rows(0).Item("pden").ToString)
                laventa1 = Reemplazardecimales(MyData.Rows(0).Item("pventa1").ToString) 'precio con iva
                laventa2 = Reemplazardecimales(MyData.Rows(0).Item("pventa2").ToString) 'precio con iva
                laventa3 = Reemplazardecimales(MyData.Rows(0).Item("pventa3").ToString) 'precio con iva
                laventa4 = Reemplazardecimales(MyData.Rows(0).Item("pventa4").ToString) 'precio con iva
                laventa5 = Reemplazardecimales(MyData.Rows(0).Item("pventa5").ToString) 'precio con iva
                laventa1 = PriceInDifMoneyUPS(laventa1, DevMonedaValorcambioInternaDBL(DevMonedaSTR(tipodeprecios)))           'en precio x defecto actual
                laventa2 = PriceInDifMoneyUPS(laventa2, DevMonedaValorcambioInternaDBL(DevMonedaSTR(tipodeprecios)))
                laventa3 = PriceInDifMoneyUPS(laventa3, DevMonedaValorcambioInternaDBL(DevMonedaSTR(tipodeprecios)))
                laventa4 = PriceInDifMoneyUPS(laventa4, DevMonedaValorcambioInternaDBL(DevMonedaSTR(tipodeprecios)))
                laventa5 = PriceInDifMoneyUPS(laventa5, DevMonedaValorcambioInternaDBL(DevMonedaSTR(tipodeprecios)))

                Dim lporcent As Double
                ' Tax names 1 to 3 map to the rates iva1, Iva2 and Iva3; any other name gives rate
                ' 0.
                If nIva = DevTaxNameSTR(1) Then lporcent = iva1 Else If nIva = DevTaxNameSTR(2) Then lporcent = Iva2 Else If nIva = DevTaxNameSTR(3) Then lporcent = Iva3 Else If nIva = DevTaxNameSTR(4) Then lporcent = 0 Else lporcent = 0

                ' The web price is kept when it equals any nonzero tier, compared after tax is
                ' removed when YesIva is set. When no tier matches, the larger of the web price
                ' and tier 1 is billed: a web price of 90 against a tier 1 of 100 bills 100, and a
                ' web price of 120 bills 120.
                Dim DoExiste As Boolean = False
                Dim DoSprice As Double = elprecioactual
                If laventa1 > 0 Then 'se comparan los precios multiples
                    If YesIva = True Then
                        ' With YesIva set the list prices include tax, so each tier is made net
                        ' before comparing. The divisor is built as text: lporcent 16 formats as
                        ' "16.00" (or "16,00", with the dot or comma removed), Val reads "1.1600" as
                        ' 1.16, and a tier of 116 becomes 100 before rounding to DecTot.
                        laventa1 = My_Formati(laventa1 / Val("1." & Replace(Replace(Format(lporcent, "00.00"), ",", ""), ".", "")), DecTot)
                    End If
                    If elprecioactual = laventa1 Then DoSprice = laventa1 : DoExiste = True
                End If
                If laventa2 > 0 Then 'se comparan los precios multiples
                    If YesIva = True Then
                        laventa2 = My_Formati(laventa2 / Val("1." & Replace(Replace(Format(lporcent, "00.00"), ",", ""), ".", "")), DecTot)
                    End If
                    If elprecioactual = laventa2 Then DoSprice = laventa2 : DoExiste = True
                End If
                If laventa3 > 0 Then 'se comparan los precios multiples
                    If YesIva = True Then
                        laventa3 = My_Formati(laventa3 / Val("1." & Replace(Replace(Format(lporcent, "00.00"), ",", ""), ".", "")), DecTot)
                    End If
                    If elprecioactual = laventa3 Then DoSprice = laventa3 : DoExiste = True
                End If

                If laventa4 > 0 Then 'se comparan los precios multiples
                    If YesIva = True Then
                        laventa4 = My_Formati(laventa4 / Val("1." & Replace(Replace(Format(lporcent, "00.00"), ",", ""), ".", "")), DecTot)
                    End If
                    If elprecioactual = laventa4 Then DoSprice = laventa4 : DoExiste = True
                End If
                If laventa5 > 0 Then 'se comparan los precios multiples
                    If YesIva = True Then
                        laventa5 = My_Formati(laventa5 / Val("1." & Replace(Replace(Format(lporcent, "00.00"), ",", ""), ".", "")), DecTot)
                    End If
                    If elprecioactual = laventa5 Then DoSprice = laventa5 : DoExiste = True
                End If
                If DoExiste = False Then
                    If elprecioactual > laventa1 Then
                        DoSprice = elprecioactual
                    Else
                        DoSprice = laventa1
                    End If
                End If

                If IsNumeric(MyData.Rows(0).Item("pdescuenta").ToString) Then
                    Ndescuenta = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pdescuenta").ToString, 2))
                Else
                    Ndescuenta = 0
                End If
                If IsNumeric(MyData.Rows(0).Item("pcomision").ToString) Then
                    Ncomision = Reemplazardecimales(My_Formati(MyData.Rows(0).Item("pcomision").ToString, 2))
                Else
                    Ncomision = 0
                End If
                MypLotes = Val(MyData.Rows(0).Item("ploteis").ToString)
                MyPtallas = Val(MyData.Rows(0).Item("ptallais").ToString)
                MyPcolores = Val(MyData.Rows(0).Item("pcoloris").ToString)

                cId = MyData.Rows(0).Item("pintercode").ToString
                cpadre = ""
                Dim IsDetallado As Boolean = False
                ' A nonzero size or colour count marks the product as detailed, which opens the
                ' size and colour dialog.
                If MyPtallas > 0 Or MyPcolores > 0 Then IsDetallado = True
                CN_Close(CoN)

                ' LblCant carries the quantity into the dialogs and cuantos is read back from it
                ' afterwards, so any change to that label while a dialog is open sets the quantity
                ' reserved and billed.
                LblCant.Text = cuantos
                lblelcolor.Text = ""
                lbllatalla.Text = ""
                lblnlote.Text = ""
                lblfechalote.Text = ""
                ' The lot labels were cleared just above, so a product without lots, or a dialog
                ' closed without a choice, leaves them empty and no lot stock is removed.
                If MypLotes > 0 Then DeloteLocal(PPcodigoR, Nname, tipodeprecios, Nubica)
                If IsDetallado Then DetallasyColores(MyPtallas, MyPcolores, PPcodigoR, Nname, laventa2exite, Nubica)
                cuantos = LblCant.Text
                Dim nCanTipo As Integer
                ' pden picks the reservation: 1 reserves through Set_Combos_Compromete, 2 yields 3
                ' so the line is rejected, and any other value uses Set_ComprometeProducts. Only a
                ' result of 1 continues.
                If Val(MyPmodal) = 1 Then 'solo se compromete el primer item
                    nCanTipo = Nsto.Set_Combos_Compromete(PPcodigoR, cuantos, Nubica, False)
                ElseIf Val(MyPmodal) = 2 Then
                    nCanTipo = 3
                Else : nCanTipo = Nsto.Set_ComprometeProducts(PPcodigoR, cuantos, Nubica, False)
                End If
                If nCanTipo <> 1 Then Return False
                ' Lot stock is removed only when both the lot number and the lot date are set.
                If lblnlote.Text <> "" And lblfechalote.Text <> "" Then Nsto.SET_Remover_lote(PPcodigoR, lblnlote.Text, cuantos, CInt(Val(LblUbica.Text)))
                If IsDetallado Then Nsto.SET_Remove_TallaColor(PPcodigoR, MyPtallas, MyPcolores, cuantos, CShort(Val(LblUbica.Text)))

                Dim MontoPago, NpCosot As Double
                ' The line amount is price times quantity rounded to DecTot, so 12.5 times 3 gives
                ' 37.5.
                MontoPago = My_Formati(DoSprice * cuantos, DecTot)
                NpCosot = My_Formati(NC5, DecTot)
                ' The name is cut to 200 characters, and the warranty and department to 70 each,
                ' before insertion.
                If AddItemInPedido(Val(localpedido), Trim(Main.LblFecaja.Text), cuantos, PPcodigoR,
                       Microsoft.VisualBasic.Left(Nname, 200), DoSprice, MontoPago, nIva, Nmedida, Microsoft.VisualBasic.Left(Ngarant, 70), Microsoft.VisualBasic.Left(nDepart, 70), NlineDepart, NProvID, npidinter, "", NpCosot, Ndescuenta, Ncomision,
                     NidCliente, 0, YoSoy, 0, CInt(Nlotes), MyPmodal, lblnlote.Text, lblfechalote.Text, Nubica, MyPtallas, MyPcolores, EmpaqueStr, EmpQtyCuantos, cId, cpadre, Litro, Grados, Especie, 0, 0, ItemCodeSignatureUnique, 0) Then Return True Else Return False
            End If
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Clears the lot labels and opens LotesAdd when PrepararEntornosLoad, called with 5, succeeds.
    ''' Returns True only when both lot number and date are set after the dialog closes. Without
    ''' lots it warns and returns False, and Add_productos continues without a lot.
    ''' </summary>
    Private Function DeloteLocal(ByVal Ncode As String, ByVal Nproducto As String, ByVal Nmonedacambia As Short, ByVal nubica As Integer) As Boolean
        lblnlote.Text = ""
        lblfechalote.Text = ""
        lblnlote.Tag = ""

        If LotesAdd.PrepararEntornosLoad(5, Ncode, Nproducto, 0, Nmonedacambia, nubica) Then
            LotesAdd.ShowDialog()
            If lblnlote.Text <> "" And lblfechalote.Text <> "" Then Return True Else Return False
        Else
            MsgBox("¡No hay Lotes asignados para este producto!", MsgBoxStyle.Exclamation, "Lotes de Productos")
            Return False
        End If
    End Function
    ''' <summary>
    ''' Type 1 means sizes and colours, 2 sizes only, and 3 colours only; with neither it returns
    ''' False at once. For example, 4 sizes and 0 colours give type 2. Both labels are set to "0"
    ''' before the dialog, and True comes back only when either is positive afterwards.
    ''' </summary>
    Private Function DetallasyColores(ByVal ntallas As Integer, ByVal ncolores As Integer, ByVal Ncode As String, ByVal Nproducto As String, ByVal nexiste As Double, ByVal nubica As Integer) As Boolean
        Dim npeditipo As Integer = 0
        If ntallas > 0 And ncolores > 0 Then
            npeditipo = 1
        Else
            If ntallas > 0 And ncolores = 0 Then
                npeditipo = 2
            End If
            If ntallas = 0 And ncolores > 0 Then
                npeditipo = 3
            End If
            If ntallas = 0 And ncolores = 0 Then
                npeditipo = 0
            End If
        End If
        If npeditipo = 0 Then Return False
        lbllatalla.Text = "0"
        lblelcolor.Text = "0"
        If Tallysell.PrepararAmbiente(5, npeditipo, Ncode, Nproducto, nexiste, nubica) Then
            Tallysell.ShowDialog()
            If Val(lbllatalla.Text) > 0 Or Val(lblelcolor.Text) > 0 Then Return True Else Return False
        Else
            If npeditipo = 3 Then
                MsgBox("¡No hay Colores Asignados para este producto!", MsgBoxStyle.Exclamation, "Colores")
            ElseIf npeditipo = 1 Then
                MsgBox("¡No hay Tallas y Colores Asignados para este producto!", MsgBoxStyle.Exclamation, "Tallas y Colores")
            Else
                MsgBox("¡No hay Tallas Asignados para este producto!", MsgBoxStyle.Exclamation, "Tallas")
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Opens the shared CoNsus connection with the given values and reads the whole orders table
    ''' sorted ascending by EN_CAMPO. Each record becomes a Db1 row: the order number through Val,
    ''' so text becomes 0, followed by the six columns named in MisPedidos(2) to MisPedidos(7) as
    ''' text. A failed connection returns at once and leaves the grid untouched.
    ''' </summary>
    Friend Function ObtenerListPedidosFromVirtualStore(ByVal obji As Object, ByVal cServer As String, ByVal cuser As String, ByVal cport As String, ByVal cpassword As String, ByVal cDataBase As String, ByVal EN_TABLA As String, ByVal EN_CAMPO As String) As Short
        If ConectaLeVirtualStore(cServer, cuser, cport, cpassword, cDataBase) = False Then Exit Function
        Dim Dbb1 As DataGridView = obji
        Dim Mycommand1 As New MySqlCommand
        Dim MyData1 As New DataTable
        Dim MyAdapter1 As New MySqlDataAdapter
        Mycommand1 = CoNsus.CreateCommand()
        Try
            ' Any error, such as a configured column missing from the result, closes the
            ' connection and returns 0. Rows are appended to the grid, not replaced.
            Mycommand1.CommandText = "select * FROM " & EN_TABLA & " order by " & EN_CAMPO & " asc;"
            MyAdapter1.SelectCommand = Mycommand1
            MyAdapter1.Fill(MyData1)
            If MyData1.Rows.Count > 0 Then
                Dim i1 As Integer
                Dim nomProv As String = ""
                Dim idProv As Integer = 0

                Dim nN1 As String = MisPedidos(1)
                Dim nN2 As String = MisPedidos(2)
                Dim nN3 As String = MisPedidos(3)
                Dim nN4 As String = MisPedidos(4)
                Dim nN5 As String = MisPedidos(5)
                Dim nN6 As String = MisPedidos(6)
                Dim nN7 As String = MisPedidos(7)

                For i1 = 0 To MyData1.Rows.Count - 1
                    Dbb1.Rows.Add(Val(MyData1.Rows(i1).Item(nN1).ToString), MyData1.Rows(i1).Item(nN2).ToString, MyData1.Rows(i1).Item(nN3).ToString, MyData1.Rows(i1).Item(nN4).ToString, MyData1.Rows(i1).Item(nN5).ToString, MyData1.Rows(i1).Item(nN6).ToString, MyData1.Rows(i1).Item(nN7).ToString)  'cargo los campos en el array
                Next
            End If
            CN_Close(CoNsus)
            Return Nothing
        Catch ex As Exception
            CN_Close(CoNsus)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reads the items whose EN_CAMPO column equals Npedido and appends one Db2 row for each. A row
    ''' holds the product code, two blank cells for SumarPedidos to fill, then price and quantity
    ''' formatted to DecTot. A failed connection returns 0 and leaves the grid untouched.
    ''' </summary>
    Friend Function ObtenerItemsdePedidosFromVirtualStore(ByVal obji As Object, ByVal cServer As String, ByVal cuser As String, ByVal cport As String, ByVal cpassword As String, ByVal cDataBase As String, ByVal EN_TABLA As String, ByVal EN_CAMPO As String, ByVal Npedido As Integer) As Short
        If ConectaLeVirtualStore(cServer, cuser, cport, cpassword, cDataBase) = False Then Return 0
        Dim Dbb2 As DataGridView = obji
        Dim Mycommand1 As New MySqlCommand
        Dim MyData1 As New DataTable
        Dim MyAdapter1 As New MySqlDataAdapter
        Mycommand1 = CoNsus.CreateCommand()
        Try
            ' Npedido is an integer, so the filter is a numeric comparison; after a refresh it
            ' selects rows whose order column is 0.
            Mycommand1.CommandText = "select * FROM " & EN_TABLA & " where " & EN_CAMPO & "=" & Npedido
            MyAdapter1.SelectCommand = Mycommand1
            MyAdapter1.Fill(MyData1)
            If MyData1.Rows.Count > 0 Then
                Dim i1 As Integer
                Dim nomProv As String = ""
                Dim idProv As Integer = 0

                Dim nN1 As String = MisItemsPedidos(1)
                Dim nN2 As String = MisItemsPedidos(2)
                Dim nN3 As String = MisItemsPedidos(3)

                For i1 = 0 To MyData1.Rows.Count - 1
                    ' Price and quantity text convert to Double under the current culture. A value
                    ' that does not convert throws, and the catch below closes the connection.
                    Dim Monyprecio As Double = MyData1.Rows(i1).Item(nN3).ToString
                    Dim Monycant As Double = MyData1.Rows(i1).Item(nN2).ToString
                    Dbb2.Rows.Add(MyData1.Rows(i1).Item(nN1).ToString, "", "", My_Formati(Monyprecio, DecTot, 1), My_Formati(Monycant, DecTot, 1))  'cargo los campos en el array
                Next
            End If
            CN_Close(CoNsus)
            Return Nothing
        Catch ex As Exception
            CN_Close(CoNsus)
            Return False
        End Try
    End Function
End Class
