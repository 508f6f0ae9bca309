' Runs a self-checkout order on one form: the customer is identified from an on-screen keypad,
' products are scanned or picked from a live search list into an order, the order is paid, and
' then it is invoiced. The order number in lblPedido is the shared state; zero means no order is
' open. VerificaryCreaPedidos keeps the saved order header in step with the customer and total,
' and ComprobarEnuso recovers an unpaid order left on this station. Item lines live in db1 (stock
' data) and DbItems (the visible grid). DevolverArticulo gives stock back when a line is edited
' away or the whole order is discarded.
Imports MySql.Data.MySqlClient

Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Three paths: with no number it first reuses an idle order from BuscarEnPedidosOciosos;
    ''' failing that it takes a new number from AumentarNumbers("i") and creates the header; with a
    ''' number already set it only updates that header. It returns True only when that update or
    ''' creation succeeds, and it returns False at once when the counter gives zero.
    ''' </summary>
    Public Function VerificaryCreaPedidos() As Boolean
        VerificaryCreaPedidos = False
        If Val(lblPedido.Text) = 0 Then
            lblPedido.Text = BuscarEnPedidosOciosos()
            ' BuscarEnPedidosOciosos returns the order number as text, so any value above zero
            ' means an idle order was found and is claimed by rewriting its header with status 1.
            If Val(lblPedido.Text) > 0 Then ' encontro uno abierto y libre
                If ActualizarPedidosTodos(Val(lblPedido.Text), 1, Main.LblFecaja.Text, lblTotalVenta.Text, YoSoy.ToUpper, Val(LblIdCl.Text), LblRifCL.Text, lblCliente.Text, LblDirCL.Text, LblTelCL.Text, "", 0, 0, 0, "", "", Mone.ToString, "", LblEmailCL.Text, "", "", "", 0) Then VerificaryCreaPedidos = True
            Else ' No hay Pedidos Libres
                lblPedido.Text = AumentarNumbers("i")
                If Val(lblPedido.Text) = 0 Then Return False
                Refresh()
                ' A number already in use is retried only once; if the second number is also
                ' taken, a warning is shown and creation still goes ahead with that number.
                If CheckIndicePedido(Val(lblPedido.Text)) Then
                    lblPedido.Text = AumentarNumbers("i")
                    If Val(lblPedido.Text) = 0 Then Return False
                    If CheckIndicePedido(Val(lblPedido.Text)) Then MsgBox("¡Error grave al crear Pedido (" & lblPedido.Text & ")! ", MsgBoxStyle.Exclamation, "Aparecen como ya Creados los pedidos")
                End If
                ' CrearelIndicedePedidos takes the customer name before the RIF, the opposite of
                ' ActualizarPedidosTodos, and gets YoSoy as it stands rather than uppercased, so
                ' check each signature when changing either call.
                If CrearelIndicedePedidos(Val(lblPedido.Text), Trim(Main.LblFecaja.Text), lblTotalVenta.Text, YoSoy, 1, Val(LblIdCl.Text), lblCliente.Text, LblRifCL.Text, LblDirCL.Text, LblTelCL.Text, "", 0, 0, 0, "", "", Mone.ToString, "", LblEmailCL.Text, "", "", "", 0) Then
                    VerificaryCreaPedidos = True
                Else
                    MsgBox("¡Error grave al crear Pedido (" & lblPedido.Text & ")! ", MsgBoxStyle.Exclamation, "Error desconocido") : VerificaryCreaPedidos = False
                End If
            End If
            ' The log line is written on both new-order paths, whether or not the header was
            ' created.
            TrazasLogs("Inicio de Nuevo pedido de Ventas|Pedido: " & lblPedido.Text & "|AutoPago")
        Else
            If ActualizarPedidosTodos(Val(lblPedido.Text), 1, Main.LblFecaja.Text, lblTotalVenta.Text, YoSoy.ToUpper, Val(LblIdCl.Text), LblRifCL.Text, lblCliente.Text, LblDirCL.Text, LblTelCL.Text, "", 0, 0, 0, "", "", Mone.ToString, "", LblEmailCL.Text, "", "", "", 0) Then VerificaryCreaPedidos = True
        End If
        If Not VerificaryCreaPedidos Then Return False
        Return True
    End Function

    ''' <summary>
    ''' The quantity released is the line quantity times the package quantity: Canti 2 with
    ''' Lqtyempaque 12 releases 24, while a package quantity of 1 or less keeps the multiplier at 1.
    ''' Types 1, 4 and 5 return True without touching stock. Type 2 goes through
    ''' Des_Combos_Compromete and every other type through Des_ComprometeProducts. Only a return of
    ''' 1 restores the lots, size/color and serials at the same location and gives True; any other
    ''' value gives False.
    ''' </summary>
    Private Function DevolverArticulo(Eltipo As Integer, Codi As String, Canti As Double, leubica As Integer, nlote As String, nlotefecha As String, ntalla As Integer, ncolor As Integer, lseriales As String, Lqtyempaque As Double) As Boolean
        Dim mulT As Double = 1
        If Lqtyempaque > 1 Then mulT = Lqtyempaque
        TrazasLogs("Devolución AUTOPAGO de Item|Pedido: " & lblPedido.Text & "|" & Canti & " x " & Codi & " No disponible x " & My_Formati(0, DecTot, 1))
        If Eltipo = 1 Or Eltipo = 4 Then
            Return True
        ElseIf Eltipo = 5 Then
            Return True
        ElseIf Eltipo = 2 Then
            If Pro.Des_Combos_Compromete(Codi, Canti * mulT, leubica) = 1 Then
                ' Lots are added back only when the line carried a lot code, size/color only when
                ' either one is above zero, and serials only when SerIn is on and the list is not
                ' empty.
                If nlote <> "" Then Pro.SET_Add_lotes(Codi, nlote, nlotefecha, (Canti * mulT), False, 0, leubica)
                If ntalla > 0 Or ncolor > 0 Then Pro.SET_Add_TallaColor(Codi, ntalla, ncolor, (Canti * mulT), 0, 0, leubica)
                If SerIn And lseriales <> "" Then DevolverSeriales(lseriales, Codi)
                Return True
            Else
                Return False
            End If
        Else
            If Pro.Des_ComprometeProducts(Codi, Canti * mulT, leubica) = 1 Then
                If nlote <> "" Then Pro.SET_Add_lotes(Codi, nlote, nlotefecha, (Canti * mulT), False, 0, leubica)
                If ntalla > 0 Or ncolor > 0 Then Pro.SET_Add_TallaColor(Codi, ntalla, ncolor, (Canti * mulT), 0, 0, leubica)
                If SerIn And lseriales <> "" Then DevolverSeriales(lseriales, Codi)
                Return True
            Else
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Both grids must have rows. The current row index is stored in slrowPed, which EditItemList
    ''' and SumaroRestar read; the clicked column then picks the action: column 8 edits the line and
    ''' column 9 removes it.
    ''' </summary>
    Private Sub Hacer()
        If DbItems.Rows.Count = 0 Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub
        slrowPed = DbItems.CurrentRow.Index
        Select Case DbItems.CurrentCell.ColumnIndex
            Case 8 : EditItemList()
            Case 9 : QuitarItemList()
        End Select
    End Sub

    Private Sub EditItemList()
        ' Once any payment is recorded the line is locked; the same guard protects removal.
        If DbPagos.RowCount > 0 Then MsgBox("No Puede editar este Item la Cuenta ya fue procesada", MsgBoxStyle.Exclamation, "Cuenta Totalmente Pagada") : Exit Sub
        isEdit = True
        ' This turns on the quantity buttons and locks the search box, the item grid and the back
        ' button until Incluir calls BloqAddQty(False).
        BloqAddQty(True)
        LimpiarCtrls()
        If RemoverItemOne() Then
            ' The row at slrowPed is still readable after RemoverItemOne because the grid is
            ' rebuilt only by RecargarItems below. Column 5 gives the code to search again, and
            ' column 4 gives the quantity to restore in txtcant.
            TxtSearch.Text = DbItems.Item(5, slrowPed).Value
            EjecutarTxtSearckProcess(False)
            txtcant.Text = CDbl(DbItems.Item(4, slrowPed).Value)
            RecargarItems(Val(lblPedido.Text))
        End If
    End Sub
    Private Sub QuitarItemList()
        ' Removal is refused once any payment exists. On success the scan box is emptied and the
        ' grid is rebuilt from the saved order.
        If DbPagos.RowCount > 0 Then MsgBox("No Puede Eliminar este Item la Cuenta ya fue procesada", MsgBoxStyle.Exclamation, "Cuenta Totalmente Pagada") : Exit Sub
        If RemoverItemOne() Then
            TxtSearch.Text = ""
            RecargarItems(Val(lblPedido.Text))
            TxtSearch.Focus()
        End If
    End Sub
    Public Sub BloqAddQty(truep As Boolean)
        TlMenos.Enabled = truep
        tlMas.Enabled = truep
        TlAdd.Enabled = truep
        ' The flag is inverted here, so the quantity buttons and the search controls are always in
        ' opposite states: True turns the buttons on and the search box, grid and btnBanc2 off.
        If Not truep Then truep = True Else truep = False
        TxtSearch.Enabled = truep
        DbItems.Enabled = truep
        btnBanc2.Enabled = truep
    End Sub
    ''' <summary>
    ''' nlongo 1 adds one and any other value subtracts one, except when the quantity is already
    ''' zero or less. txtcant must hold a number, because its text is converted to Double directly.
    ''' </summary>
    Private Sub SumaroRestar(nlongo As Byte)
        Dim Elnum As Double = txtcant.Text
        If nlongo = 1 Then
            Elnum = Elnum + 1
        Else
            If Elnum <= 0 Then Exit Sub
            Elnum = Elnum - 1
        End If
        txtcant.Text = Elnum
        ' The grid is written only while the quantity is above zero. Pressing minus at 1 shows 0
        ' in txtcant but leaves column 4 at 1.
        If Elnum > 0 Then DbItems.Item(4, slrowPed).Value = Elnum
        AutosumaFac()
        ' Stopping and restarting Timer1 resets its interval on every press, so its Tick fires
        ' only after the presses stop.
        Timer1.Stop() : Timer1.Enabled = False : Timer1.Start()
    End Sub
    Private Sub DbItems_Click(sender As System.Object, e As System.EventArgs) Handles DbItems.Click
        ' Clicks and key releases share one handler, so arrowing onto column 8 or 9 also triggers
        ' edit or remove.
        Hacer()
    End Sub

    Private Sub DbItems_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles DbItems.KeyUp
        Hacer()
    End Sub
    ''' <summary>
    ''' Quita todo
    ''' </summary>
    Private Function QuitoTodos() As Boolean
        ' Each db1 row is passed to DevolverArticulo with column 13 as type, 1 as code, 0 as
        ' quantity, 15 as location, 18/19 as lot and lot date, 20/21 as size/color, 10 as serials
        ' and 23 as package quantity. The order header is then deleted by jid, and True comes back
        ' only when that delete succeeds.
        Dim contD As Integer = 0
        Dim quitade As Boolean = False
        For contD = 0 To db1.Rows.Count - 1
            Dim lseriales$ = db1.Item(37, contD).Value
            If DevolverArticulo(Val(db1.Item(13, contD).Value), db1.Item(1, contD).Value, db1.Item(0, contD).Value, Val(db1.Item(15, contD).Value), db1.Item(18, contD).Value, db1.Item(19, contD).Value, Val(db1.Item(20, contD).Value), Val(db1.Item(21, contD).Value), Trim(db1.Item(10, contD).Value), db1.Item(23, contD).Value) Then
            End If
        Next
        If CrearVarios("delete from pedidos where jid=" & Val(lblPedido.Text), 0) Then
            ' After the For loop, contD equals db1.Rows.Count: three rows leave it at 3, and an
            ' empty table leaves it at 0. This is the row count reported with the returns.
            InforMarDevolucionesFromVentas(db1, CShort(contD), Val(lblPedido.Text), Val(LblIdCl.Text), 0)
            quitade = True
        End If
        Return quitade
    End Function

    ''' <summary>
    ''' Runs only when UsuarioWin is empty and the connection opens. It looks for a status-1, type-0
    ''' order saved for this station and loads the first match into the labels, items and payments.
    ''' Any exception just closes the connection.
    ''' </summary>
    Public Sub ComprobarEnuso()
        If UsuarioWin <> "" Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from listadopedidos where jtipo=0 and upper(jequipo)=@equipo and jstatus=1"
        MyCommand.Parameters.Clear()
        ' The station name is uppercased and cut to 70 characters to match upper(jequipo) in the
        ' query.
        MyCommand.Parameters.AddWithValue("@equipo", Strings.Left(YoSoy.ToUpper, 70))
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            Dim nada As Boolean = False
            If MyData.Rows.Count > 0 Then ' YA ESTA GUARDADO!! Y SIN PAGAR
                lblPedido.Text = Val(MyData.Rows(0)("jid").ToString)
                LblIdCl.Text = Val(MyData.Rows(0)("jidcliente").ToString)
                LblRifCL.Text = MyData.Rows(0)("jrif1").ToString.ToUpper
                lblCliente.Text = MyData.Rows(0)("jncliente").ToString.ToUpper
                LblDirCL.Text = MyData.Rows(0)("jdireccion").ToString.ToUpper
                LblTelCL.Text = MyData.Rows(0)("jtelefono").ToString.ToUpper
                LblEmailCL.Text = MyData.Rows(0)("jmail").ToString.ToUpper
                nada = True
            End If
            CN_Close(CoN)
            If nada Then
                RecargarItems(Val(lblPedido.Text))
                CargarPagos(Val(lblPedido.Text), DevTipoDocumentoSoloPagosByte(TipoDoci))
                SumaPagos()
                ' A recovered order that already has payments opens on the pay tab (3); otherwise
                ' it opens on the account tab (1).
                If DbPagos.RowCount > 0 Then TabMain.SelectTab(3) Else TabMain.SelectTab(1)
            End If
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    Public Sub IniciarFichaClientes()
        NuevoCliente()
    End Sub

    Private Sub TabPage2_Enter(sender As Object, e As System.EventArgs) Handles TabPage2.Enter
        ' Entering TabPage2 with no customer id (LblIdCl "0") resets the customer fields and shows
        ' the ID prompt again.
        If Val(LblIdCl.Text) = 0 Then IniciarFichaClientes()
    End Sub

    ''' <summary>
    ''' Each keypad button sends its digit, and the letter buttons send their own caption, to
    ''' PeticionLocal.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles nbtn7.Click
        PeticionLocal("7")
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles btn8.Click
        PeticionLocal("8")
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles btn9.Click
        PeticionLocal("9")
    End Sub

    Private Sub Button14_Click(sender As System.Object, e As System.EventArgs) Handles btn0.Click
        PeticionLocal("0")
    End Sub

    Private Sub Button16_Click(sender As System.Object, e As System.EventArgs) Handles BtnJ.Click
        PeticionLocal(BtnJ.Text)
    End Sub

    Private Sub Button13_Click(sender As System.Object, e As System.EventArgs) Handles btn3.Click
        PeticionLocal("3")
    End Sub

    Private Sub Button12_Click(sender As System.Object, e As System.EventArgs) Handles btn2.Click
        PeticionLocal("2")
    End Sub

    Private Sub Button11_Click(sender As System.Object, e As System.EventArgs) Handles btn1.Click
        PeticionLocal("1")
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles btn4.Click
        PeticionLocal("4")
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles btn5.Click
        PeticionLocal("5")
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As System.EventArgs) Handles btn6.Click
        PeticionLocal("6")
    End Sub
    ''' <summary>
    ''' Keypad input goes through lbladd. The prompt text is cleared before any key is handled. "!"
    ''' looks the customer up with option 1, and "&lt;" deletes the last character. Any other key is
    ''' appended, so "V123" followed by "4" gives "V1234".
    ''' </summary>
    Public Sub PeticionLocal(ByVal char1 As String)
        If lbladd.Text = "Digite su Número de Identificación" Then lbladd.Text = ""
        Select Case char1
            Case "!"
                If LocalCliente(lbladd.Text, 1) Then
                    TabMain.SelectTab(1)
                    TxtSearch.Focus()
                Else
                    lblComantario.Text = "Para Crear Clientes, Pulse --> Crear "
                    BtnCrearNUevo.Focus()
                End If
            ' Backspace on an empty field calls NuevoCliente, so "<" pressed on the prompt clears
            ' it first and then puts it back.
            Case "<" : If lbladd.Text <> "" Then lbladd.Text = lbladd.Text.Remove(lbladd.Text.Length - 1, 1) Else NuevoCliente()
            Case Else : lbladd.Text += char1
        End Select
    End Sub

    Private Sub Button17_Click(sender As System.Object, e As System.EventArgs) Handles BtnDelete.Click
        PeticionLocal("<")
    End Sub
    ''' <summary>
    ''' Puts the form in its no-customer state. The "0" in LblIdCl is what TabPage2_Enter tests, and
    ''' the Crear button is enabled again.
    ''' </summary>
    Public Sub NuevoCliente()
        lbladd.Text = "Digite su Número de Identificación"
        lblCliente.Text = ""
        LblRifCL.Text = ""
        LblDirCL.Text = ""
        LblIdCl.Text = "0"
        LblTelCL.Text = ""
        LblEmailCL.Text = ""
        lblComantario.Text = "Luego, Pulse Buscar"
        lblLimitarPrecio.Text = 0
        Label3.Text = "Debe Determinar un Cliente"
        LblIdentifica.Text = 0
        LblJuridico.Text = 0
        LblContribuyente.Text = 0
        BtnCrearNUevo.Enabled = True
    End Sub
    ''' <summary>
    ''' Aquí hace la búsqueda del cliente en la BD Local
    ''' </summary>
    Friend Function LocalCliente(ByVal Bfind As String, ByVal Op As Short) As Boolean
        ' An empty ID or "0" returns False without clearing anything. Otherwise NuevoCliente also
        ' puts the prompt back into lbladd, so the typed ID survives only in lbladd.Tag, which
        ' BtnCrearNUevo passes to ClienteSet. ObtenerDatosdeClientes returns one pipe-separated
        ' record with at least 29 fields, because index 28 is read. A shorter record throws, and
        ' the Catch returns False.
        LocalCliente = False
        If Bfind = "" Then Exit Function
        If Bfind = "0" Then Exit Function
        Dim Encontro As Boolean = False
        Try
            NuevoCliente()
            lbladd.Tag = Bfind
            Dim Datosx = ObtenerDatosdeClientes(Bfind, Op)
            If Datosx <> "" Then
                Dim Datos$() = Split(Datosx, "|")
                LblIdCl.Text = Val(Datos(0))
                lblCliente.Text = Datos(1)
                LblRifCL.Text = Datos(2)
                LblDirCL.Text = Datos(3)
                LblTelCL.Text = Datos(4)
                LblEmailCL.Text = Datos(5)
                Label3.Text = lblCliente.Text
                '--- Datos de Precios ---
                Dim Limite As Double = 0, PorcLimitC As Double = 0, PorcLimiteD As Double = 0, PorcNumPrecio As Double = 0
                If IsNumeric(Datos(6)) Then Limite = Datos(6) 'limite de credito
                If IsNumeric(Datos(7)) Then PorcLimitC = Datos(7)
                If IsNumeric(Datos(8)) Then PorcNumPrecio = Datos(8)
                If IsNumeric(Datos(15)) Then PorcLimiteD = Datos(15) ' Descuento Por Lote
                Dim PorcMargen As Double = 0
                If IsNumeric(Datos(16)) Then PorcMargen = Datos(16)  ' Porcentaje de margen
                LblIdentifica.Text = Val(Datos(10)) ' tipo de identificacion
                LblJuridico.Text = Val(Datos(9)) ' Empresa o persona
                LblContribuyente.Text = Val(Datos(11)) ' Es o no contribuyente
                lblLimitarPrecio.Text = Val(Datos(28)) ' Limitado
                Dim verificado As Integer = Val(Datos(12))
                ' The customer counts as found only when field 12 is 1. A record with any other
                ' value still fills the labels and disables Crear, but the method returns False,
                ' so PeticionLocal shows the create hint.
                If verificado = 1 Then Encontro = True
                BtnCrearNUevo.Enabled = False
            End If
            Return Encontro
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles BtnV.Click
        PeticionLocal(BtnV.Text)
    End Sub

    Private Sub BtnE_Click(sender As System.Object, e As System.EventArgs) Handles BtnE.Click
        PeticionLocal(BtnE.Text)
    End Sub

    Private Sub BtnP_Click(sender As System.Object, e As System.EventArgs) Handles BtnP.Click
        PeticionLocal(BtnP.Text)
    End Sub

    Private Sub BtnG_Click(sender As System.Object, e As System.EventArgs) Handles BtnG.Click
        PeticionLocal(BtnG.Text)
    End Sub

    Private Sub BtnBuscar_Click(sender As System.Object, e As System.EventArgs) Handles BtnBUscar.Click
        ' IDs shorter than 7 characters are rejected, so "123456" stops here. If the prompt is
        ' still shown, its length passes; PeticionLocal then clears it and LocalCliente gets an
        ' empty string, which shows the create hint.
        If lbladd.Text = "" Then
            lblComantario.Text = "!Debe escribir el número de Identificación!--->"
            Exit Sub
        Else
            If lbladd.Text.Length < 7 Then
                lblComantario.Text = "!La Identificación es Incorrecta! ---:)"
                Exit Sub
            Else
                PeticionLocal("!")
            End If
        End If
    End Sub

    Private Sub AutoPagoCustomer_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' On closing, the header is saved with the current customer and total only for an order
        ' that has a number and lines; the grid is saved and the form disposed in every case.
        If Val(lblPedido.Text) > 0 And db1.RowCount > 0 Then
            ActualizarPedidosTodos(Val(lblPedido.Text), 1, Main.LblFecaja.Text, lblTotalVenta.Text, YoSoy.ToUpper, Val(LblIdCl.Text), LblRifCL.Text, lblCliente.Text, LblDirCL.Text, LblTelCL.Text, "", 0, 0, 0, "", "", Mone.ToString, "", LblEmailCL.Text, "", "", "", 0)
        End If
        LocalSaveAutoGrid()
        Dispose()
    End Sub

    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick
        ' ficha1 cycles through ListBox1 entries and wraps before use, so with fichaMaxItems 3 it
        ' shows 0, 1, 2, 0. fichaMaxItems must not exceed ListBox1.Items.Count, because ficha1
        ' indexes the list directly. "Script" mode shows inventory, and any other mode shows an
        ' image path.
        If fichaMaxItems <= 0 Then Exit Sub
        If ficha1 = fichaMaxItems Then ficha1 = 0
        If lblOopciones.Text = "Script" Then
            MostrarInvent(ListBox1.Items(ficha1).ToString)
        Else
            MostrarImagenRuta(ListBox1.Items(ficha1).ToString)
        End If
        ficha1 += 1
    End Sub

    Private Sub PbStar_Click(sender As System.Object, e As System.EventArgs) Handles PbStar.Click
        MontarPanelMain(False)
    End Sub

    Private Sub BtnFacturar_Click(sender As System.Object, e As System.EventArgs) Handles BtnFacturar.Click
        ' The checks run in order: paid amount at least the total, at least one line, Main
        ' refreshed, operators on shift, then a fiscal device or digital invoicing. A sale of 100
        ' with 90 paid stops at the first check. Both labels must hold numbers for CDbl.
        If CDbl(LblPagadoDev.Text) < CDbl(lblTotalVenta.Text) Then MsgBox("¡No está pagada la Totalidad de la Venta!", MsgBoxStyle.Exclamation, "Totalidad de la Venta NO Pagada") : Exit Sub
        If db1.Rows.Count = 0 Then MsgBox("¡No hay Items para Facturar!", MsgBoxStyle.Information, "Facturación desde AutoPago") : Exit Sub
        Main.UpdateHeres()
        If Not VerificarOperadoresEnTurno() Then Exit Sub
        If Pfiscal = False And UsingDigInvoice = False Then MsgBox("¡No puede procesar la facturación sino posee Equipo Fiscal o Facturación Digital!", MsgBoxStyle.Exclamation, "Metodo de Facturación No Permitido") : Exit Sub
        FacturacionLegal()
    End Sub
    ' The headings over the tabs open them: customer, account, search by list, and pay.
    Private Sub LblCustomer_Click(sender As Object, e As EventArgs) Handles lblCustomer.Click
        TabMain.SelectTab(0)
    End Sub

    Private Sub LblCountIn_Click(sender As Object, e As EventArgs) Handles lblCountIn.Click
        TabMain.SelectTab(1)
    End Sub

    Private Sub LblBusqueda_Click(sender As Object, e As EventArgs) Handles lblBusqueda.Click
        TabMain.SelectTab(2)
    End Sub

    Private Sub LblPagar_Click(sender As Object, e As EventArgs) Handles lblPagar.Click
        TabMain.SelectTab(3)
    End Sub

    ''' <summary>
    ''' Adds a payment for what is still due, offering only the methods marked for self-checkout,
    ''' then reloads the payments of the order.
    ''' </summary>
    Private Sub BtnAddMedios_Click(sender As Object, e As EventArgs) Handles BtnAddMedios.Click
        If Val(lblPedido.Text) = 0 Then Exit Sub
        ' The amount still due is taken from LblFalta, and the order number ties the payment to
        ' this order.
        MediosPagosAdd.PrepararlosPagos(1, TipoDoci, 0, Val(lblPedido.Text), CDbl(LblFalta.Text), 0, LblEmailCL.Text, LblRifCL.Text, 1, False, False, 0, 0, 0, 0, "Autopago pedido " & Val(lblPedido.Text) & " Cliente: " & LblRifCL.Text & " " & lblCliente.Text, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, True)
        MediosPagosAdd.ShowDialog()
        ' The payments are reloaded after the modal dialog closes, whatever it added or cancelled.
        CargarPagos(Val(lblPedido.Text), DevTipoDocumentoSoloPagosByte(TipoDoci))
        SumaPagos()
    End Sub

    ' Paying and invoicing open up on the payment tab once the order has items.
    Private Sub TabPage4_Enter(sender As Object, e As EventArgs) Handles TabPage4.Enter
        BtnAddMedios.Enabled = db1.Rows.Count > 0
        BtnFacturar.Enabled = db1.Rows.Count > 0
    End Sub

    ' Descartar: every line goes back to stock and the order is dropped (QuitoTodos), then the welcome panel returns.
    Private Sub LblDescartar_Click(sender As Object, e As EventArgs) Handles lblDescartar.Click
        If Val(lblPedido.Text) = 0 Then Exit Sub
        ' If the delete fails, the grids and order number stay as they were.
        If QuitoTodos() = False Then Exit Sub
        db1.Rows.Clear() : DbItems.Rows.Clear() : DbPagos.Rows.Clear()
        ' Resetting the order number to 0 makes the next VerificaryCreaPedidos look for an idle
        ' order or allocate a new one.
        lblPedido.Text = 0
        AutosumaFac()
        MontarPanelMain(True)
    End Sub

    ' The quantity buttons: one more, one less, and Incluir adds the item found with that quantity.
    Private Sub TlMas_Click(sender As Object, e As EventArgs) Handles tlMas.Click
        SumaroRestar(1)
    End Sub

    Private Sub TlMenos_Click(sender As Object, e As EventArgs) Handles TlMenos.Click
        SumaroRestar(0)
    End Sub

    Private Sub TlAdd_Click(sender As Object, e As EventArgs) Handles TlAdd.Click
        ' Re-enabling the search controls and locking the quantity buttons comes before ProMaked
        ' adds the line.
        BloqAddQty(False)
        ProMaked()
    End Sub

    ' Regresar (search and payment tabs) goes back to the order's items.
    Private Sub BtnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click, btnBanc2.Click
        TabMain.SelectTab(1)
    End Sub

    Private Sub BtnActivateKeyboard_Click(sender As Object, e As EventArgs) Handles BtnActivateKeyboard.Click
        KeyboardNew.PrepararKeyBoard(True, Me.Text)
        KeyboardNew.Show()
    End Sub

    Private Sub AutoPagoPedido_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ChangeSizeApariencia()
    End Sub

    ' Crear: a customer whose ID was not found is registered in ClienteSet, which loads it here.
    Private Sub BtnCrearNUevo_Click(sender As Object, e As EventArgs) Handles BtnCrearNUevo.Click
        ' Option 3 opens ClienteSet for the ID saved in lbladd.Tag by the last lookup.
        ClienteSet.PreparoEntorno(3, lbladd.Tag, 0, "", "", "", "", 0, 0, 0, "")
        ClienteSet.ShowDialog()
    End Sub

    Private Sub LblBuscaFacil_Click(sender As Object, e As EventArgs) Handles lblBuscaFacil.Click
        BuscaFacil.PreparaEspacio(1)
        BuscaFacil.ShowDialog()
    End Sub

    Private Sub AutoPagoPedido_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        TxtSearch.Focus()
    End Sub

    ' Search by list: the products whose code or description hold the text typed.
    Private Sub TabPage3_Enter(sender As Object, e As EventArgs) Handles TabPage3.Enter
        txtSearchProducts.Clear()
        txtSearchProducts.Focus()
    End Sub

    Private Sub TxtSearchProducts_TextChanged(sender As Object, e As EventArgs) Handles txtSearchProducts.TextChanged
        ' The list is rebuilt on every keystroke and stays empty for blank text. The typed text is
        ' wrapped as "%text%" and matched against either the code or the description, with results
        ' ordered by description.
        DbBuscar.Rows.Clear()
        If Trim(txtSearchProducts.Text) = "" Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Dim LaData As New DataTable
        Dim Cmd As New MySqlCommand("select pcode, pdescribe, pventa1 from productos where pcode like @text or pdescribe like @text order by pdescribe", CoN)
        Cmd.Parameters.AddWithValue("@text", "%" & Trim(txtSearchProducts.Text) & "%")
        Try
            Dim Adp As New MySqlDataAdapter(Cmd)
            Adp.Fill(LaData)
            CN_Close(CoN)
            For Each Fila As DataRow In LaData.Rows
                ' Each row holds the product image from the company Data folder, the code, the
                ' description, the first price formatted to DecTot decimals, and the source tag
                ' "Productos".
                DbBuscar.Rows.Add(ReturnImage(Fila("pcode").ToString, RutaMain.ToString & EmpFolder & "Data\", ".jpg"), Fila("pcode").ToString, Fila("pdescribe").ToString, My_Formati(Reemplazardecimales(Fila("pventa1").ToString), DecTot, 1), "Productos")
                DbBuscar.Rows(DbBuscar.RowCount - 1).Height = sizeItemsGrid
            Next
        Catch ex As Exception
            ' A failed query only closes the connection, leaving the list empty.
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub TxtSearchProducts_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSearchProducts.KeyPress
        ' Enter with results selects the first row's code cell and handles it as a click.
        If e.KeyChar = Chr(13) And DbBuscar.RowCount > 0 Then DbBuscar.CurrentCell = DbBuscar.Item(1, 0) : DbBuscar_Click(DbBuscar, EventArgs.Empty)
    End Sub

    ' The product picked in the list goes through the scan path, as if its code were read.
    Private Sub DbBuscar_Click(sender As Object, e As EventArgs) Handles DbBuscar.Click
        If DbBuscar.CurrentRow Is Nothing Then Exit Sub
        ' Column 1 holds the product code.
        Dim ncode As String = DbBuscar.Item(1, DbBuscar.CurrentRow.Index).Value
        ' The account tab empties the scan box when entered, so the code goes in after it.
        TabMain.SelectTab(1)
        TxtSearch.Text = ncode
        EjecutarTxtSearckProcess(True)
    End Sub

    Private Sub DbBuscar_KeyUp(sender As Object, e As KeyEventArgs) Handles DbBuscar.KeyUp
        ' Enter on the list acts like a click on the current row.
        If e.KeyCode = Keys.Enter Then DbBuscar_Click(sender, e)
    End Sub

End Class
