Imports MySql.Data.MySqlClient
Public Class Pedidos
    ''' <summary>
    ''' Index of the chosen row in db1. It is reset to 0 on each reload and updated by cell clicks
    ''' and by the current row when an order is opened.
    ''' </summary>
    Dim Slrow As Integer

    Private Sub Pedidos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListarPedidos()
    End Sub

    ''' <summary>
    ''' Lists the stored orders (listadopedidos), newest first.
    ''' </summary>
    Friend Function ListarPedidos() As Integer
        ' The grid is cleared and Slrow reset first, so a refresh replaces the rows and Slrow
        ' cannot point past the new row count.
        db1.Rows.Clear()
        Slrow = 0
        ' If the connection fails, the grid stays empty and 0 is returned.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return 0
        Try
            MyData = New DataTable
            MyCommand.Connection = CoN
            MyCommand.Parameters.Clear()
            MyCommand.CommandText = "select jid,jfecha,jtipo,jstatus,jidcliente,jncliente,jrif1,jdireccion,jtelefono,jmensaje,jvendeid,jtotal,jequipo from listadopedidos order by jid desc;"
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            For i As Integer = 0 To MyData.Rows.Count - 1
                With MyData.Rows(i)
                    ' btnabrir reads these cells by position: 0 id, 4 client name, 5 rif, 8 client
                    ' id, 9 address, 10 phone, 11 message, 12 seller id. Reordering the values
                    ' here breaks it.
                    db1.Rows.Add(.Item("jid").ToString, FechaFormatedCustomFromYMD(.Item("jfecha").ToString), DevTipoPedidoSTR(Val(.Item("jtipo").ToString)), DevStatusPedidoSTR(Val(.Item("jstatus").ToString)),
                                 .Item("jncliente").ToString, .Item("jrif1").ToString, My_Formati(Reemplazardecimales(.Item("jtotal").ToString), DecTot, 1), .Item("jequipo").ToString,
                                 Val(.Item("jidcliente").ToString), .Item("jdireccion").ToString, .Item("jtelefono").ToString, .Item("jmensaje").ToString, Val(.Item("jvendeid").ToString))
                End With
            Next
            CN_Close(CoN)
            Return db1.RowCount
        Catch ex As Exception
            CN_Close(CoN)
            ' Any failure returns 0, but rows added before the error stay in the grid.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Opens the chosen order in ventas, as an account card does: refused while ventas holds
    ''' another order or when the order is open on another station.
    ''' </summary>
    Private Sub btnabrir_Click(sender As Object, e As EventArgs) Handles btnabrir.Click
        If db1.RowCount = 0 Then Exit Sub
        ' The grid's current row takes precedence over the last clicked row.
        If Not IsNothing(db1.CurrentRow) Then Slrow = db1.CurrentRow.Index
        Dim lnumero As Integer = Val(db1.Item(0, Slrow).Value)
        ' A nonzero number in ventas.lblpedido means ventas already holds an order.
        If Val(ventas.lblpedido.Text) <> 0 Then
            MsgBox("¡No puede abrir este pedido mientras exista un pedido en Uso!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "¡Existe un Pedido Abierto!")
            Exit Sub
        End If
        If CheckAvailablePedido(lnumero) = 1 Then
            MsgBox("¡Ya esta abierto este pedido en otro equipo!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "¡Existe un Pedido Abierto!")
            Exit Sub
        End If
        ventas.lbldpor.Text = 0 : ventas.lblprr.Text = 0
        ventas.lblidcl.Text = db1.Item(8, Slrow).Value : ventas.lblvendId.Text = db1.Item(12, Slrow).Value
        ventas.LblNcliente.Text = db1.Item(4, Slrow).Value : ventas.TxtRif.Text = db1.Item(5, Slrow).Value
        ventas.TxtDirv.Text = db1.Item(9, Slrow).Value : ventas.TxtTelV.Text = db1.Item(10, Slrow).Value
        ventas.lblmensaje.Text = db1.Item(11, Slrow).Value
        ventas.lbltr.Text = "" : ventas.Text = "Ventas"
        ventas.ProcesarVentaFacturarToolStripMenuItem.Text = "Procesar venta (Facturar)"
        ' The number is set before loading, so a later open is refused by the check above until it
        ' is cleared.
        ventas.lblpedido.Text = lnumero
        ' The order is marked in use only when its lines load, but the totals are recalculated
        ' either way.
        If CargarSuPedido(lnumero, ventas.db1) = True Then MarcarPedidoEnUso(lnumero)
        ventas.AutosumaFac()
        ventas.MdiParent = Main
        ventas.Show()
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub db1_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles db1.CellClick
        ' Header clicks give a row index of -1 and are ignored.
        If e.RowIndex >= 0 Then Slrow = e.RowIndex
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        ' A double-click goes through the same checks as the open button.
        btnabrir.PerformClick()
    End Sub

    Private Sub btnrefresh_Click(sender As Object, e As EventArgs) Handles btnrefresh.Click
        ListarPedidos()
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub
End Class
