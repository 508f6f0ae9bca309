' Lets the user pick, create or delete account cards stored in the MySQL cards table, where each
' card's code15 maps to a linked order id in cid (0 meaning no order). The form is configured by
' SerieAccionesLocales, which records the mode in DondeEstoy and fills List1 through
' ListarTarjetasd. Picking a card from the list copies its code into TextBox1, and Butok_Click
' then acts on that code according to the mode. In mode 3 the card is only assigned to the sales
' form. In the other modes the card's order is loaded into the sales form. Creation and deletion
' run through the shared helper CrearVarios, and reads open and close the shared CoN connection.
Imports MySql.Data.MySqlClient

Public Class tarcnt
    ''' <summary>
    ''' Mode passed to SerieAccionesLocales (0 create/edit, 1 or 2 open, 3 select); Butok_Click
    ''' branches on it.
    ''' </summary>
    Private DondeEstoy As Int16 = 0
    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Rebuilds List1 from the cards table; on any query error the list keeps whatever it already
    ''' held and only the connection is closed.
    ''' </summary>
    Private Sub ListarTarjetasd(lmen As Boolean)
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' With lmen True only cards whose cid is 0 are listed, so mode 3 shows just the cards
        ' without an order.
        Dim añad = "" : If lmen = True Then añad = " where cid=0"
        MyCommand.CommandText = "select code15,cid,cfechas FROM cards" & añad & ";"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            List1.Items.Clear()
            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    List1.Items.Add(MyData.Rows(i).Item("code15").ToString)
                Next
            End If
            ' The connection is closed on both the success and error paths so the shared CoN is
            ' not left open.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Must be called before showing the form, since it sets the mode and loads the list; Resultado
    ''' is never assigned, so the function returns False.
    ''' </summary>
    Friend Function SerieAccionesLocales(etipo1 As Int16) As Boolean
        DondeEstoy = etipo1
        Butok.Enabled = True
        Dim Resultado As Boolean
        Dim Imenu As Boolean = False
        ' Create/edit mode disables Butok, and TextBox1_KeyPress uses that disabled state to turn
        ' Enter into card creation.
        If etipo1 = 0 Then
            Me.Text = "Crear o Editar Tarjetas de Cuenta"
            AvanzadoToolStripMenuItem.Visible = True
            Butok.Enabled = False
        ElseIf etipo1 = 1 Then
            Me.Text = "Abrir Tarjeta de Cuenta"
        ElseIf etipo1 = 2 Then
            Me.Text = "Abrir Tarjeta de Cuenta"
        ElseIf etipo1 = 3 Then
            Me.Text = "Seleccionar Tarjeta de Cuenta"
            Imenu = True
        End If
        ListarTarjetasd(Imenu)
        Return Resultado
    End Function

    Private Sub Butok_Click(sender As System.Object, e As System.EventArgs) Handles Butok.Click
        If TextBox1.Text = "" Then
            MsgBox("¿Debe escoger una Tarjeta?", MsgBoxStyle.Exclamation, "Tarjeta de Cuenta")
            Exit Sub
        End If
        ' Order id stored on the chosen card, or 0 if it has none or the lookup fails.
        Dim lnumero As Int32 = MostrarPedidoInCard(TextBox1.Text)
        ' Select mode refuses cards that already hold an order and only writes the card code to
        ' the sales form.
        If DondeEstoy = 3 Then
            If lnumero > 0 Then
                MsgBox("¡Esta tarjeta ya tiene un pedido vinculado, escoja una tarjeta vacía!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "¡Tarjeta ocupada!")
                Exit Sub
            End If
            Ventas.lblcard.Text = TextBox1.Text
        Else
            ' Opening a card is refused while the sales form still shows a nonzero order.
            If Val(ventas.lblpedido.Text) <> 0 Then
                MsgBox("¡No puede abrir este cuenta mientras exista un pedido en Uso!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "¡Existe un Pedido Abierto!")
                Exit Sub
            End If
            ' Clears the customer, seller and message fields on the sales form before another
            ' order is loaded into it.
            ventas.lbldpor.Text = 0 : ventas.lblprr.Text = 0 : ventas.lblidcl.Text = 0
            ventas.lblvendId.Text = 0 : ventas.LblNcliente.Text = "" : ventas.TxtRif.Text = ""
            ventas.TxtDirv.Text = "" : ventas.TxtTelV.Text = "" : ventas.lblmensaje.Text = ""
            ventas.lbltr.Text = "" : ventas.Text = "Ventas"
            ventas.ProcesarVentaFacturarToolStripMenuItem.Text = "Procesar venta (Facturar)"
            If lnumero > 0 Then
                ' Result 1 aborts because the order is open elsewhere, and result 3 resets the
                ' order number to 0, so CargarSuPedido is called with 0.
                Dim neworden As Byte = CheckAvailablePedido(lnumero)
                If neworden = 1 Then
                    MsgBox("¡Ya esta abierto este pedido en otro equipo!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "¡Existe un Pedido Abierto!")
                    Exit Sub
                Else
                    If neworden = 3 Then lnumero = 0
                End If
                ventas.lblcard.Text = TextBox1.Text : ventas.lblpedido.Text = lnumero
                ' Only a successful load marks the order as in use, so a failed load leaves the
                ' order free.
                If CargarSuPedido(lnumero, ventas.db1) = True Then ventas.AutosumaFac() : MarcarPedidoEnUso(lnumero)
            End If
            ' Runs even when the card has no order, so the sales form totals reflect the cleared
            ' state.
            ventas.AutosumaFac()
            ventas.MdiParent = Main
            ventas.Show()
        End If

        Me.Close()
        Me.Dispose()


    End Sub

    ''' <summary>
    ''' Inserts the card with cid 0, meaning it starts without an order. The result is simply what
    ''' CrearVarios reports for the insert.
    ''' </summary>
    Public Function GuardarCuenta(codigo15 As String) As Boolean
        If CrearVarios("INSERT INTO cards(code15, cid, cfechas) VALUES('" & MySqlHelper.EscapeString(If(codigo15, "")) & "',0,'');", 0) = True Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter creates a card only in create mode (Butok disabled and the advanced menu
            ' visible); otherwise it behaves like pressing OK.
            If Butok.Enabled = False And AvanzadoToolStripMenuItem.Visible = True Then
                If TextBox1.Text = "" Then
                    MsgBox("¿Debe Escribir una Tarjeta valida?", MsgBoxStyle.Exclamation, "Tarjeta de Cuenta") : Exit Sub
                End If
                If GuardarCuenta(TextBox1.Text) = True Then
                    MsgBox("¡Tarjeta Nro. " & TextBox1.Text & " Creada Satisfactoriamente!", MsgBoxStyle.Information, "Nueva Tarjeta Creada")
                    ListarTarjetasd(False)
                    TextBox1.Clear()
                    TextBox1.Focus()
                Else
                    ' Any insert failure is reported to the user as a duplicate card.
                    MsgBox("¡Ya existe esta tarjeta!", MsgBoxStyle.Exclamation, "Tarjeta de Cuenta")
                End If
            Else
                Butok.PerformClick()
            End If
        Else

        End If
    End Sub

    Private Sub CrearCuentasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CrearCuentasToolStripMenuItem.Click
        TextBox1.Focus()
        MsgBox("Escriba el Código de la tarjeta a Crear y luego pulse Enter", MsgBoxStyle.Information, "Crear tarjetas")
        ' Disabling Butok switches Enter in TextBox1 to creation mode.
        Butok.Enabled = False
    End Sub

    Private Sub List1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles List1.KeyPress
        If e.KeyChar = Chr(13) Then
            If List1.Items.Count = 0 Then Exit Sub
            ' SelectedItem is Nothing when no row is highlighted, so the empty-text check stops
            ' the click from firing.
            TextBox1.Text = List1.SelectedItem
            If TextBox1.Text = "" Then Exit Sub
            Butok.PerformClick()
        End If
    End Sub

    Private Sub List1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles List1.SelectedIndexChanged
        If List1.Items.Count = 0 Then Exit Sub
        TextBox1.Text = List1.SelectedItem
    End Sub

    Private Sub Tarcnt_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        TextBox1.Focus()
    End Sub

    Private Sub EiminarTarjetaDeCuentasToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EiminarTarjetaDeCuentasToolStripMenuItem.Click
        If TextBox1.Text = "" Then Exit Sub
        ' Reset before the Seguro(51, "") prompt, so the deletion continues only if that call sets
        ' HrespA to True.
        HrespA = False
        Seguro(51, "")
        If HrespA = False Then Exit Sub
        Dim lnumero As Integer = MostrarPedidoInCard(TextBox1.Text)
        ' Deletion is allowed only when CheckAvailablePedido returns 3, the same value Butok_Click
        ' treats as no usable order.
        Dim resincard As Byte = CheckAvailablePedido(lnumero)
        If resincard <> 3 Then
            MsgBox("¡No puede eliminar esta tarjeta porque está asociada a un pedido!", MsgBoxStyle.Exclamation, "Eliminar tarjeta") : Exit Sub
        End If

        If CrearVarios("delete from cards where code15='" & MySqlHelper.EscapeString(TextBox1.Text) & "'", 0) = True Then
            MsgBox("¡La tarjeta " & TextBox1.Text & " se eliminó Satisfactoriamente!", MsgBoxStyle.Information, "Eliminada satisfactoriamente")
            TextBox1.Clear()
            ListarTarjetasd(False)
        Else
            MsgBox("¡Imposible eliminar la tarjeta " & TextBox1.Text & "!", MsgBoxStyle.Exclamation, "Imposible procesar")
        End If
    End Sub

    Private Sub List1_DoubleClick(sender As Object, e As System.EventArgs) Handles List1.DoubleClick
        If List1.Items.Count = 0 Then Exit Sub
        TextBox1.Text = List1.SelectedItem
        If TextBox1.Text = "" Then Exit Sub
        Butok.PerformClick()
    End Sub
    ''' <summary>
    ''' The order linked to a card (cards.cid); 0 when the card is empty or not found.
    ''' </summary>
    Private Function MostrarPedidoInCard(ByVal ncard As String) As Integer
        ' Any connection or query failure yields 0, which callers treat the same as a card with no
        ' order.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Try
            Dim Comando As New MySqlCommand("select cid from cards where code15=@code15", CoN)
            Comando.Parameters.AddWithValue("@code15", ncard)
            Dim npedido As Integer = Val(Convert.ToString(Comando.ExecuteScalar()))
            CN_Close(CoN)
            Return npedido
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function
End Class
