Imports MySql.Data.MySqlClient

Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pasa el pedido en pantalla a la consignación del cliente. Con nconsigna (c_id) las líneas se
    ''' agregan al pedido de esa consignación (lblpedidoconsignaid) y suben su total; con 0 se abre
    ''' una consignación nueva con el número del contador de consignaciones, sobre el mismo pedido.
    ''' El encabezado del pedido de venta se borra, como en los apartados, para que no se retome ni
    ''' se reuse; los productos quedan comprometidos. Cada línea se anota en Cuentas\ccpe&lt;pedido&gt;.dat
    ''' con la dirección de despacho.
    ''' </summary>
    Friend Function DaleConsigna(ByVal nconsigna As Integer, ByVal ndespacho As String) As Boolean
        If db1.Rows.Count = 0 Then Return False
        If VerificaryCreaPedidos() = False Then Return False
        AutosumaFac()
        Dim Total As Double = CDbl(Lbltotalventa.Text)
        Dim IDPedido As Integer = Val(lblpedido.Text)
        Dim IDConsigna As Integer = IDPedido
        Dim Nueva As Boolean = (nconsigna = 0)
        If Not Nueva Then
            IDConsigna = Val(lblpedidoconsignaid.Text)
            If IDConsigna = 0 Then
                MsgBox("¡La consignación " & nconsigna & " no tiene pedido!", MsgBoxStyle.Exclamation, "Consignaciones")
                Return False
            End If
            If GuardarAqui(IDConsigna, False) = False Then
                MsgBox("¡No se pudieron agregar los productos a la consignación " & nconsigna & "!", MsgBoxStyle.Exclamation, "Consignaciones")
                Return False
            End If
        Else
            If GuardarAqui(IDPedido) = False Then
                MsgBox("¡No se pudieron guardar los productos del pedido " & IDPedido & "!", MsgBoxStyle.Exclamation, "Consignaciones")
                Return False
            End If
            nconsigna = AumentarNumbers("r"c)
            If nconsigna = 0 Then
                MsgBox("¡Imposible obtener el número de consignación!", MsgBoxStyle.Exclamation, "Consignaciones")
                Return False
            End If
        End If

        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        Try
            Dim Comando As MySqlCommand
            If Nueva Then
                Comando = New MySqlCommand("insert into listaconsignaciones(c_idpedido, c_custum, c_rifcustum, c_id, c_total, c_fechasince, c_idcustum, c_status) values(@c_idpedido, @c_custum, @c_rifcustum, @c_id, @c_total, @c_fechasince, @c_idcustum, 0);", CoN)
                Comando.Parameters.AddWithValue("@c_idpedido", IDConsigna)
                Comando.Parameters.AddWithValue("@c_custum", LblNcliente.Text.ToUpper)
                Comando.Parameters.AddWithValue("@c_rifcustum", TxtRif.Text)
                Comando.Parameters.AddWithValue("@c_fechasince", FechaFormatedYMD(Main.LblFecaja.Text))
                Comando.Parameters.AddWithValue("@c_idcustum", Val(lblidcl.Text))
            Else
                ' Las líneas ya están en el pedido de la consignación: se quitan del pedido de venta.
                Comando = New MySqlCommand("delete from pedidos where jid=@jid;", CoN)
                Comando.Parameters.AddWithValue("@jid", IDPedido)
                Comando.ExecuteNonQuery()
                Comando = New MySqlCommand("update listaconsignaciones set c_total=c_total+@c_total where c_id=@c_id;", CoN)
            End If
            Comando.Parameters.AddWithValue("@c_id", nconsigna)
            Comando.Parameters.AddWithValue("@c_total", Total)
            Comando.ExecuteNonQuery()
            Comando = New MySqlCommand("delete from listadopedidos where jid=@jid;", CoN)
            Comando.Parameters.AddWithValue("@jid", IDPedido)
            Comando.ExecuteNonQuery()
            Comando = New MySqlCommand("update clientes set ctotconsigna=ctotconsigna+@total, clastconsigna=@fecha where cid=@cid;", CoN)
            Comando.Parameters.AddWithValue("@total", Total)
            Comando.Parameters.AddWithValue("@fecha", Main.LblFecaja.Text)
            Comando.Parameters.AddWithValue("@cid", Val(lblidcl.Text))
            Comando.ExecuteNonQuery()
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox("¡No se pudo registrar la consignación!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Consignaciones")
            Return False
        End Try

        For i As Integer = 0 To db1.Rows.Count - 1
            GuardarCualquierDato_Append(RutaMain.ToString() & EmpFolder & "Cuentas\" & "ccpe" & IDConsigna & ".dat", Main.LblFecaja.Text & vbTab & db1.Item(1, i).Value & vbTab & db1.Item(2, i).Value & vbTab & db1.Item(0, i).Value & vbTab & db1.Item(3, i).Value & vbTab & db1.Item(4, i).Value & vbTab & "Consignado" & vbTab & ndespacho & vbTab & db1.Item(5, i).Value & "")
        Next
        TrazasLogs("Finaliza proceso de Consignación" & "|Pedido: " & IDConsigna & "|Consignación " & nconsigna & " x Monto Total " & Lbltotalventa.Text)
        MsgBox("¡Consignación procesada satisfactoriamente!", MsgBoxStyle.Information, "Consignación Número " & nconsigna)
        Return True
    End Function
End Class
