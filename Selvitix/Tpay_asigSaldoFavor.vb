''' <summary>
''' A form that turns an amount into a pending credit balance for a customer or a supplier.
''' PrepararDatos is the entry point: it stores the mode in ndondeEstoy, fills the amount and order
''' labels, looks up the party with BuscarCliente or BuscarProveedor, and calls Achangue to show the
''' amount in the chosen currency. Button1 validates the converted amount and asks for confirmation.
''' In customer mode it also calls Seguro and checks HrespA. It then writes a pipe-separated line
''' into LblLineaSaldoaFavor on PagoProveedores or PagoNew and closes. The currency combo, filled on
''' load, holds Mone plus Monex1 and Monex2 when they are not empty.
''' </summary>
Public Class Tpay_asigSaldoFavor
    ''' <summary>
    ''' Mode flag: 0 is customer and 1 is supplier. Button1 treats any value other than 1 as
    ''' customer.
    ''' </summary>
    Dim ndondeEstoy As Byte = 0
    Friend Sub PrepararDatos(ByVal nlugar As Byte, ByVal nmonto As Double, ByVal npedido As Integer, ByVal nrifcliente As String)
        ' The lookup below first clears this label, so after a failed search it ends up empty
        ' rather than keeping nrifcliente.
        LblRifCliente.Text = nrifcliente

        ndondeEstoy = nlugar
        '0 Para Cliente
        '1 para Proveedor
        LblTotalMonto.Text = My_Formati(nmonto, DecTot, 1)
        lblpedidoX.Text = npedido
        If ndondeEstoy = 0 Then
            Me.BuscarCliente(nrifcliente, 1)
        ElseIf ndondeEstoy = 1 Then
            Me.BuscarProveedor(nrifcliente, 1)
            Me.Text = "Asignar Saldo a Favor a Proveedor"
        End If
        Achangue()
    End Sub

    Sub LimpiarClienteDatos()
        Me.LblIDCliente.Text = 0
        Me.LblRifCliente.Text = ""
        Me.LblNombreCliente.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the labels first, so an empty key or no match leaves ID 0 and blank texts. A match is
    ''' expected as "id|name|rif", and fields 0, 2 and 1 fill the ID, RIF and name labels in that
    ''' order. A record with fewer than three fields raises an exception, which is caught and clears
    ''' the labels again.
    ''' </summary>
    Private Function BuscarCliente(ByVal Bfind As String, ByVal Op As Short) As Boolean
        Call LimpiarClienteDatos()
        If Bfind = "" Then Return False
        Try
            Dim gg As Boolean = False
            Dim FF As String = ObtenerDatosdeClientes(Bfind, Op)
            If FF <> "" Then
                Dim C() As String = Split(FF, "|")
                Me.LblIDCliente.Text = Val(C(0))
                Me.LblRifCliente.Text = C(2)
                Me.LblNombreCliente.Text = C(1)
                gg = True
            End If

            Return gg
        Catch ex As Exception
            Call LimpiarClienteDatos()
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Works the same way as BuscarCliente but reads the record from ObtenerDatosdeProveedores into
    ''' the same labels.
    ''' </summary>
    Private Function BuscarProveedor(ByVal Bfind As String, ByVal Op As Short) As Boolean
        Call LimpiarClienteDatos()
        If Bfind = "" Then Return False
        Try
            Dim gg As Boolean = False
            Dim FF As String = ObtenerDatosdeProveedores(Bfind, Op)
            If FF <> "" Then
                Dim C() As String = Split(FF, "|")
                Me.LblIDCliente.Text = Val(C(0))
                Me.LblRifCliente.Text = C(2)
                Me.LblNombreCliente.Text = C(1)
                gg = True
            End If

            Return gg
        Catch ex As Exception
            Call LimpiarClienteDatos()
            Return False
        End Try
    End Function

    Private Sub mnuisok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuisok.Click
        Me.Close()
    End Sub

    Private Sub Tpay_asigSaldoFavor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.ToolHead.BackColor = MyColorDordaBex
        Me.CmbInstrumento.Items.Clear()
        Me.CmbInstrumento.Items.Add(Mone.ToString)
        If Monex1.ToString <> "" Then Me.CmbInstrumento.Items.Add(Monex1.ToString)
        If Monex2.ToString <> "" Then Me.CmbInstrumento.Items.Add(Monex2.ToString)
        Me.CmbInstrumento.Text = Mone.ToString
        Me.LblMoneda.Text = Mone.ToString
        Me.LblMonedaFinal.Text = Mone.ToString
        Me.Label12.Text = IDpais.ToString
    End Sub

    Private Sub Tpay_asigSaldoFavor_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Me.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim bnmonto As Double = 0
        Dim monedaX As Double = 0
        ' Only the converted amount is validated. If LblCambiado is not numeric, monedaX stays 0
        ' and the warning stops the operation.
        If IsNumeric(Me.LblTotalMonto.Text) Then bnmonto = CDbl(Me.LblTotalMonto.Text)
        If IsNumeric(Me.LblCambiado.Text) Then monedaX = CDbl(Me.LblCambiado.Text)
        If monedaX <= 0 Then
            Call MsgBox("¡El monto es incorrecto!", MsgBoxStyle.Exclamation, "Monto incorrecto")
            Exit Sub
        End If
        Dim Codigoalcliente As Byte
        Dim PorcentajederecargoProveniente As Double
        Dim LineadeInclusiondeSaldoaFavor As String
        If ndondeEstoy = 1 Then
            Dim X = MsgBox("¿Desea Incluir (" & Me.LblMoneda.Text & " " & Me.LblCambiado.Text & ") Como Saldo a Favor para el Partner:" & vbCrLf & Microsoft.VisualBasic.Left(Me.LblNombreCliente.Text.ToUpper, 20) & "?", vbYesNo + MsgBoxStyle.Question, "Incluir Saldo a Favor por Nota de Crédito")
            If X = MsgBoxResult.No Then Exit Sub
        Else
            Dim lX = MsgBox("¿Desea Incluir (" & Me.LblMoneda.Text & " " & Me.LblCambiado.Text & ") proveniente de un cambio, en Saldo a Favor para el Cliente:" & vbCrLf & Microsoft.VisualBasic.Left(Me.LblNombreCliente.Text.ToUpper, 20) & "?", vbYesNo + MsgBoxStyle.Question, "Incluir Saldo a Favor como cambio")
            If lX = MsgBoxResult.No Then Exit Sub
            ' Seguro receives code 21 and a description, and its outcome is read from HrespA.
            ' False aborts the operation before anything is written.
            Call Seguro(21, "Inclusión de Saldo a favor como cambio a cliente: " & Me.LblRifCliente.Text & " " & Me.LblNombreCliente.Text)
            If HrespA = False Then Exit Sub
        End If
        Call MsgBox("Se incluirá el saldo a favor por " & Me.LblCambiado.Text & " " & Me.LblMoneda.Text & ", y se hará efectivo luego de procesar el documento!", MsgBoxStyle.Information, "Incluir saldo a favor")
        Codigoalcliente = DevMonedaID(Me.LblMoneda.Text)

        PorcentajederecargoProveniente = DevMonedaValorcambioDeCobroDBL(Me.LblMoneda.Text)
        ' When the rate for the shown currency comes back 0, the rate of Monex1 is used instead.
        If PorcentajederecargoProveniente = 0 Then PorcentajederecargoProveniente = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        ' The line has the layout rif|currency id|original amount|converted amount|rate. For
        ' example, RIF J1, id 2, 100, 2.5 and 40 give "J1|2|100|2.5|40".
        LineadeInclusiondeSaldoaFavor = Me.LblRifCliente.Text & "|" & Codigoalcliente & "|" & bnmonto & "|" & monedaX & "|" & PorcentajederecargoProveniente
        If ndondeEstoy = 1 Then
            PagoProveedores.LblLineaSaldoaFavor.Text = LineadeInclusiondeSaldoaFavor
        Else
            PagoNew.LblLineaSaldoaFavor.Text = LineadeInclusiondeSaldoaFavor
        End If
        Me.Close()
    End Sub

    Private Sub CmbInstrumento_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbInstrumento.SelectedIndexChanged
        ' Only a change made while the combo has focus recomputes the amount, so setting its Text
        ' in the load handler does not trigger a conversion.
        If Not Me.CmbInstrumento.Focused Then Exit Sub
        Me.Achangue()
    End Sub
    Public Sub Achangue()
        ' The amount starts unconverted, because an amount in the base currency Mone needs no
        ' rate. For any other currency, PriceInDifMoneyDownS applies that currency's collection
        ' rate, and the result is formatted with DecTot decimals.
        Me.LblCambiado.Text = Me.LblTotalMonto.Text
        Me.LblMoneda.Text = Me.CmbInstrumento.Text
        If Me.CmbInstrumento.Text <> Mone.ToString Then
            Dim mm As Double = DevMonedaValorcambioDeCobroDBL(Me.LblMoneda.Text)
            Me.LblCambiado.Text = My_Formati(PriceInDifMoneyDownS(Me.LblTotalMonto.Text, mm), DecTot, 1)
        End If
    End Sub
End Class
