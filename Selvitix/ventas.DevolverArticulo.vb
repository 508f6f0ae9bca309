Partial Public Class ventas

    ''' <summary>
    ''' Lee el peso de la balanza en txtcant; False si no hay lectura válida o el peso es cero.
    ''' </summary>
    Private Function DeBalanza() As Boolean
        Dim Bal As New Balanzas_all
        Dim peso As String = Bal.PesoOnly_BalanzaNumber
        If peso = "X" Then
            MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Balanza")
            Return False
        ElseIf peso = "" Then
            MsgBox("Tiempo de respuesta agotado para la solicitud." & vbNewLine & "Verificar que la balanza este encendida." & vbNewLine & "Verificar la conexión Balanza-PC.", MsgBoxStyle.Exclamation, "Balanza")
            Return False
        ElseIf IsNumeric(peso) Then
            txtcant.Text = Reemplazardecimales(peso)
            If CDbl(txtcant.Text) = 0 Then MsgBox("¡No hay Peso en la balanza!", MsgBoxStyle.Exclamation, "Balanza") : Return False
            Return True
        Else
            MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Exclamation, "Balanza")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Pide el lote del producto (LotesAdd en modo Ventas); True si se eligió uno.
    ''' </summary>
    Private Function Delote() As Boolean
        If Val(lbllote.Text) <> 1 Then Return False
        lblnlote.Text = ""
        lblfechalote.Text = ""
        If LotesAdd.PrepararEntornosLoad(1, LBLCODE.Text, lblfind.Text, DevMonedaID(Mone.ToString), Val(lblotracambia.Text), Val(lblubica.Text)) = True Then
            LotesAdd.ShowDialog()
            If lblnlote.Text = Nothing Or lblfechalote.Text = Nothing Then Return False
            Return True
        Else
            MsgBox("¡No hay Lotes asignados para este producto!", MsgBoxStyle.Exclamation, "Lotes de Productos")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Pide talla y/o color (Tallysell en modo Ventas); True si se eligió alguno.
    ''' </summary>
    Private Function DetallasyColores() As Boolean
        Dim nBoleano As Integer = 0
        If Val(lbltallas.Text) > 0 And Val(lblcolores.Text) > 0 Then
            nBoleano = 1
        ElseIf Val(lbltallas.Text) > 0 Then
            nBoleano = 2
        ElseIf Val(lblcolores.Text) > 0 Then
            nBoleano = 3
        End If
        If nBoleano = 0 Then Return False
        lbllatalla.Text = ""
        lblelcolor.Text = ""
        If Tallysell.PrepararAmbiente(1, nBoleano, LBLCODE.Text, lblfind.Text, lblexiste.Text, Val(lblubica.Text)) = True Then
            Tallysell.ShowDialog()
            If Val(lbllatalla.Text) > 0 Or Val(lblelcolor.Text) > 0 Then Return True
            Return False
        Else
            MsgBox("¡No hay Tallas ni Colores asignados para este producto!", MsgBoxStyle.Exclamation, "Tallas y Colores")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Elige el vendedor de la comisión del producto (Listasimple, lista 18).
    ''' </summary>
    Private Function DevMultiSellers() As Boolean
        If Val(lblmsellerint.Text) = 0 Or Val(lblcom_prod.Text) = 0 Then Return False
        lblmultiseller.Text = ""
        If Listasimple.PrepararListados(18) = True Then
            Listasimple.ShowDialog()
            Return lblmultiseller.Text <> ""
        Else
            Listasimple.Dispose()
            MsgBox("¡No existen Vendedores disponibles!", MsgBoxStyle.Exclamation, "Error de Datos")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Devuelve al inventario lo comprometido por una línea del pedido (con su lote, talla, color
    ''' y seriales). Servicios y líneas libres (tipos 1, 4 y 5) no mueven existencias.
    ''' </summary>
    Private Function DevolverArticulo(Eltipo As Integer, Codi As String, Canti As Double, leubica As Integer, nlote As String, nlotefecha As String, ntalla As Integer, ncolor As Integer, lseriales As String, Lqtyempaque As Double) As Boolean
        Dim mulT As Double = 1
        If Lqtyempaque > 1 Then mulT = Lqtyempaque
        TrazasLogs("Devolución de Item|Pedido: " & lblpedido.Text & "|" & Canti & " x " & Codi)
        If Eltipo = 1 Or Eltipo = 4 Or Eltipo = 5 Then Return True
        Dim Resultado As Integer
        If Eltipo = 2 Then
            Resultado = Pro.Des_Combos_Compromete(Codi, Canti * mulT, leubica)
        Else
            Resultado = Pro.Des_ComprometeProducts(Codi, Canti * mulT, leubica)
        End If
        If Resultado <> 1 Then Return False
        If nlote <> "" Then Pro.SET_Add_lotes(Codi, nlote, nlotefecha, (Canti * mulT), False, 0, leubica)
        If ntalla > 0 Or ncolor > 0 Then Pro.SET_Add_TallaColor(Codi, ntalla, ncolor, (Canti * mulT), 0, 0, leubica)
        If SerIn And lseriales <> "" Then DevolverSeriales(lseriales, Codi)
        Return True
    End Function

    ''' <summary>
    ''' Vuelve a guardar en pedidos todas las líneas de db1 del pedido Npedido, en lugar de las
    ''' guardadas (tras editar una línea o sus seriales). Con Reemplazar False las agrega a las
    ''' que ya tiene.
    ''' </summary>
    Friend Function GuardarAqui(ByVal Npedido As Integer, Optional ByVal Reemplazar As Boolean = True) As Boolean
        If Reemplazar AndAlso Not CrearVarios("delete from pedidos where jid=" & Npedido, 0) Then Return False
        Dim sel As Integer = 0
        For i As Integer = 0 To db1.Rows.Count - 1
            With db1.Rows(i)
                If AddItemInPedido(Npedido, Trim(Main.LblFecaja.Text), CDbl(.Cells(0).Value), .Cells(1).Value, Strings.Left(.Cells(2).Value, 200), CDbl(.Cells(3).Value), CDbl(.Cells(4).Value), .Cells(5).Value, .Cells(6).Value, .Cells(7).Value, .Cells(8).Value, .Cells(29).Value, .Cells(28).Value,
                                   .Cells(9).Value, .Cells(10).Value, CDbl(.Cells(11).Value), CDbl(.Cells(16).Value), CDbl(.Cells(17).Value), CStr(Val(lblidcl.Text)), CStr(Val(lblvendId.Text)), YoSoy, 0, Val(.Cells(12).Value), Val(.Cells(13).Value),
                                   .Cells(18).Value, .Cells(19).Value, Val(.Cells(15).Value), Val(.Cells(20).Value), Val(.Cells(21).Value), .Cells(22).Value, Val(.Cells(23).Value), .Cells(24).Value, .Cells(26).Value, Val(.Cells(31).Value), Val(.Cells(32).Value),
                                   .Cells(33).Value, CByte(Val(.Cells(36).Value)), Val(.Cells(27).Value), .Cells(37).Value, Val(.Cells(38).Value)) Then sel += 1
            End With
        Next
        Return sel = db1.Rows.Count
    End Function
End Class
