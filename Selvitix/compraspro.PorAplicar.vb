' Loads purchases whose Buy_conforma state is 2 or 3 into the Dbcompra grid, replays each one
' through MontarCompraVisual and APlicarTe, and marks the ones that succeed as state 1. The same
' form also reads a weight from a digital scale into whichever stock field has focus, and opens
' the supplier payment dialog for the current purchase. It looks up a supplier from a
' pipe-delimited record and totals that supplier's balances in favour into the main currency.
' Tooltip handlers and a collapsible layout row complete the file.
Imports System.Data
Imports System.Data.SqlClient

Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Web
Partial Public Class compraspro
    Inherits System.Windows.Forms.Form

#Region "except"
    ''' <summary>
    ''' Returns how many purchases were applied. It returns 0 when the connection fails, and also
    ''' when any exception occurs, even if some rows were already applied and marked.
    ''' </summary>
    Friend Function LeerComprasPorAplicarCompletas() As Integer

        Dbcompra.Columns.Clear()
        Dbcompra.Columns.Add(0, "Fecha") 'fecha
        Dbcompra.Columns.Add(1, "Proveedor") 'nombre
        ' The header of this column is the IDpais value, but it is filled with buy_provrif.
        Dbcompra.Columns.Add(2, IDpais.ToString)
        Dbcompra.Columns.Add(3, "Documento") 'Numero Factura
        Dbcompra.Columns.Add(4, "Control") 'Numero Control
        Dbcompra.Columns.Add(5, "Referencia") 'Codigo de compra
        Dbcompra.Columns.Add(6, "ID Pro") 'Código de proveedor
        Dbcompra.Columns.Add(7, "Vencimiento") 'Fecha de vencimiento
        Dbcompra.Columns.Add(8, "Moneda")
        Dbcompra.Columns.Add(9, "Estado")
        Dbcompra.Columns.Add(10, "Aplicada")
        Dbcompra.Columns.Add(11, "Total " + Mone.ToString)
        Dbcompra.Columns.Add(12, "Usuario")
        Dbcompra.Columns.Add(13, "Equipo")
        Dbcompra.Columns.Add(14, "Tipo Doc")
        Dbcompra.Columns.Add(15, "Ambito")
        Dbcompra.Columns.Add(16, "T. Pagado " + Mone.ToString)
        Dbcompra.Columns.Add(17, "Tasa Cambio " + Mone.ToString)
        Dbcompra.Columns.Add(18, "T. Otra Moneda")
        Dbcompra.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbcompra.Columns(0).Width = 80
        Dbcompra.Columns(1).Width = 200
        Dbcompra.Columns(2).Width = 100
        ' The grid columns are already rebuilt at this point, so a failed connection leaves an
        ' empty grid with fresh headers.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return 0
        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select buy_codigo,buy_fecha,buy_numerof,buy_ncontrol,buy_provnombre,buy_provrif,Buy_conforma from lista_compras where Buy_conforma=2 or Buy_conforma=3;"

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dbcompra.Rows.Clear()
            pb1.Maximum = MyData.Rows.Count

            If MyData.Rows.Count > 0 Then
                For i = 0 To MyData.Rows.Count - 1
                    ' Only columns 0 to 6 are filled: column 5 gets buy_codigo and column 6 gets
                    ' the numeric Buy_conforma state, despite its "ID Pro" header; for example a
                    ' row with Buy_conforma "3" stores 3 in column 6.
                    Dbcompra.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i).Item("buy_fecha").ToString), MyData.Rows(i).Item("buy_provnombre").ToString, MyData.Rows(i).Item("buy_provrif").ToString, MyData.Rows(i).Item("buy_numerof").ToString, MyData.Rows(i).Item("buy_ncontrol").ToString, MyData.Rows(i).Item("buy_codigo").ToString, Val(MyData.Rows(i).Item("Buy_conforma").ToString))
                Next
            End If
            ' The reader connection is closed once the rows are copied into the grid, before the
            ' per-row apply loop starts.
            CN_Close(CoN)

            Dim ltot As Integer = 0
            Dim MyCode As String
            Dim LeerConf As Short
            If Dbcompra.RowCount > 0 Then
                LlenarListados()
                ' The flag stays True for the whole loop and is cleared after it.
                inAnonimusMode = True
                For i = 0 To Dbcompra.RowCount - 1
                    'recorremos los productos cargador background
                    MyCode = Dbcompra.Item(5, i).Value
                    LeerConf = Val(Dbcompra.Item(6, i).Value)
                    ' Reset on every row so that a state-3 row does not leave PreAplicado set for
                    ' the next state-2 row.
                    PreAplicado = False
                    If LeerConf = 3 Then PreAplicado = True
                    If MontarCompraVisual(MyCode) = True Then
                        If APlicarTe() = True Then
                            ltot += 1
                            ' Only rows for which both steps succeed move to state 1, so failed
                            ' rows keep state 2 or 3 and are selected again on the next call.
                            CrearVarios("UPDATE lista_compras SET Buy_conforma=1 where buy_codigo='" & MySqlHelper.EscapeString(MyCode) & "';", 0)
                        End If
                    End If
                Next
            End If
            inAnonimusMode = False
            Return ltot
        Catch ex As Exception
            CN_Close(CoN)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Defaults the protocol to "Orden de Compra" and switches it to "Recepción previa" only when
    ''' the text has at least seven "|" fields and the first one is 1; for example "1|a|b|c|d|e|f"
    ''' gives UBound 6 and switches, while "1|a|b" keeps the default.
    ''' </summary>
    Private Sub ReacomodaOtras(ByVal ntext As String)
        cmbprotocolo.Text = "Orden de Compra"
        If ntext = "" Then Exit Sub
        Dim ltext() As String
        ltext = Split(ntext, "|")
        If UBound(ltext) > 5 Then
            If Val(ltext(0)) = 1 Then cmbprotocolo.Text = "Recepción previa"
        End If
    End Sub
#End Region

    Private Sub PictureBox6_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox6.MouseHover
        'mensaje de ingresar el peso

        Dim rev As String

        rev = "Para incluir las cantidades en unidades, solo escriba la cantidad." & vbCrLf &
              "Para Incluir las cantidades en peso desde Balanzas digitales Presione F6"

        tpl1.SetToolTip(PictureBox6, rev)
        tpl1.ToolTipTitle = "Incluir cantidades"
        tpl1.ToolTipIcon = ToolTipIcon.Info

    End Sub

    ''' <summary>
    ''' Reading a weight requires a loaded product and a unit of measure equal to
    ''' DevUniMedidaStr(3); otherwise it warns and stops before touching the scale.
    ''' </summary>
    Private Sub mnuincluirpeso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuincluirpeso.Click
        'inicia la carga del peso
        If lbloldcode.Text = "" Then
            MsgBox("¡No hay Ningun Producto especificado!", MsgBoxStyle.Exclamation, "Compras")
            txtsearch.Focus()
            Exit Sub
        End If

        If txtmide.Text <> DevUniMedidaStr(3) Then MsgBox("¡El producto no maneja la Medida " + DevUniMedidaStr(3) + "!", MsgBoxStyle.Exclamation, "Tipo de medida incorrecta") : Exit Sub

        GetPreparaBalanza()

    End Sub

    ''' <summary>
    ''' Picks the target field from focus: 11 for txtexistencia and 1 to 10 for the deposit boxes.
    ''' When none of these has focus, it exits before contacting the scale.
    ''' </summary>
    Public Sub GetPreparaBalanza()

        Dim WereI As Short = 0

        If txtexistencia.Focused Then WereI = 11
        If txtdeposito1.Focused Then WereI = 1
        If txtdeposito2.Focused Then WereI = 2
        If txtdeposito3.Focused Then WereI = 3
        If txtdeposito4.Focused Then WereI = 4
        If txtdeposito5.Focused Then WereI = 5
        If txtdeposito6.Focused Then WereI = 6
        If txtdeposito7.Focused Then WereI = 7
        If txtdeposito8.Focused Then WereI = 8
        If txtdeposito9.Focused Then WereI = 9
        If txtdeposito10.Focused Then WereI = 10

        If WereI = 0 Then
            Exit Sub
        End If

        Dim nc As New Balanzas_all

        ' The scale reply is interpreted as follows: "X" means a communication error, an empty
        ' string a timeout, "XI" an unlevel or negative reading, and any other numeric text a
        ' weight.
        Dim nbal As String = nc.PesoOnly_BalanzaNumber
        Dim Str_ItWeight As Double = 0

        If nbal = "X" Then
            MsgBox("¡Error en la comunicación con la Balanza!", MsgBoxStyle.Exclamation, "Error en Comunicación")
        ElseIf nbal = "" Then
            MsgBox("Tiempo de respuesta agotado para la solicitud." & vbCrLf &
                    "Verificar que la balanza este encendida." & vbCrLf &
                    "Verificar la conexión Balanza-PC.",
                   MsgBoxStyle.Critical, "Error")
        ElseIf nbal = "XI" Then
            MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Critical, "Error de Datos")
        Else
            If IsNumeric(nbal) Then
                Str_ItWeight = CDbl(nbal)

                If Str_ItWeight = 0 Then MsgBox("¡No hay Peso en la balanza!", MsgBoxStyle.Exclamation, "Peso en Cero")
            Else
                MsgBox("¡Balanza Desnivelada o con Peso Inferior a Cero!", MsgBoxStyle.Critical, "Error de Datos")
            End If
        End If


        ' Only a positive weight is written; zero, error replies and non-numeric text leave
        ' Str_ItWeight at 0, so no field changes. A reply of "2.5" would place 2.5, converted to
        ' text, into the focused box.
        If Str_ItWeight > 0 Then

            If WereI = 11 Then
                txtexistencia.Text = Str_ItWeight
            ElseIf WereI = 1 Then
                txtdeposito1.Text = Str_ItWeight
            ElseIf WereI = 2 Then
                txtdeposito2.Text = Str_ItWeight
            ElseIf WereI = 3 Then
                txtdeposito3.Text = Str_ItWeight
            ElseIf WereI = 4 Then
                txtdeposito4.Text = Str_ItWeight
            ElseIf WereI = 5 Then
                txtdeposito5.Text = Str_ItWeight
            ElseIf WereI = 6 Then
                txtdeposito6.Text = Str_ItWeight
            ElseIf WereI = 7 Then
                txtdeposito7.Text = Str_ItWeight
            ElseIf WereI = 8 Then
                txtdeposito8.Text = Str_ItWeight
            ElseIf WereI = 9 Then
                txtdeposito9.Text = Str_ItWeight
            ElseIf WereI = 10 Then
                txtdeposito10.Text = Str_ItWeight
            End If
        End If


    End Sub

    Private Sub PictureBox7_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox7.MouseHover
        'otros impuestos recargos
        Dim rev As String

        rev = "Son los Impuestos extraordinarios que afectan DIRECTAMENTE el costo full de los productos" & vbCrLf &
              "como resultado de otros impuestos no comunes incluidos en el documento de compra y a su " & vbCrLf &
              "vez genera un valor porcentual que afecta el costo full del producto."

        tpl1.SetToolTip(PictureBox7, rev)
        tpl1.ToolTipTitle = "Otros Impuestos - Recargos"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub

    ''' <summary>
    ''' Requires a non-zero purchase number and refuses to run while PagoProveedores is already
    ''' open. It passes module 2, flag 1, the supplier id, the purchase number, the numeric
    ''' condition and the emission date, then shows the dialog modally.
    ''' </summary>
    Private Sub TlSeePayWay_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TlSeePayWay.Click
        If Val(lblcompran.Text) = 0 Then Exit Sub
        If FormIsOpenYet("PagoProveedores") = True Then
            MsgBox("El Módulo de pago a proveedores se encuentra abierto desde otra función", MsgBoxStyle.Exclamation, "Módulo abierto desde otra función")
            Exit Sub
        End If
        Dim inPagoPreviapropio As Byte = 1
        Dim inmodulopagos As Byte = 2
        PagoProveedores.PrepararEntorno(inmodulopagos, Val(txtidprov.Text), Val(lblcompran.Text), inPagoPreviapropio, LoDevConditionINT(cmbcondicion.Text), txtdateemite.Text)
        PagoProveedores.ShowDialog()
    End Sub

    Private Sub ToolStripButton12_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        Me.Close()
    End Sub

    Private Sub linklabelbase_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles linklabelbase.LinkClicked
        ' Any height of 24 or less counts as collapsed, so this toggles row 4 between 24 and 105,
        ' and Ajustarpanel1 then re-lays out the panel.
        If TableLayoutPanel6.RowStyles(4).Height <= 24 Then
            TableLayoutPanel6.RowStyles(4).Height = 105
            Label49.Focus()
        Else
            TableLayoutPanel6.RowStyles(4).Height = 24
        End If
        Ajustarpanel1()
    End Sub

    ''' <summary>
    ''' Returns True only when ObtenerDatosdeProveedores yields a non-empty record. Its fields are
    ''' read as 0 id, 1 name, 2 tax id, 3 address, 4 phone, 5 mail, and 6 to 8 balances.
    ''' </summary>
    Friend Function BuscarProveedor(ByVal Bfind As String, ByVal Op As Short) As Boolean
        If Bfind = "" Then
            Return False
        End If

        Try
            Dim resultado As Boolean = False
            Dim ltResult As String
            ltResult = ObtenerDatosdeProveedores(Bfind, Op)

            ' The fields are cleared first so that an empty lookup result leaves no data from a
            ' previous supplier.
            txtprov.Text = ""
            txtrifprov.Text = ""
            txtidprov.Text = ""
            txtdir.Text = ""
            txttelef.Text = ""
            txtmail.Text = ""
            LblSaldoFavProveedor.Text = 0

            Dim otkdP() As String

            If ltResult <> "" Then
                otkdP = Split(ltResult, "|")
                txtprov.Text = otkdP(1)
                txtrifprov.Text = otkdP(2)
                txtidprov.Text = Val(otkdP(0))
                txtdir.Text = otkdP(3)
                txttelef.Text = otkdP(4)
                txtmail.Text = otkdP(5)

                'Calculadora de saldo a favor
                Dim nSfD As Double = 0
                Dim nSfB1 As Double = 0
                Dim nSfB2 As Double = 0

                Dim DConEqb1 As Double = 0
                Dim DConEqb2 As Double = 0

                ' A record with fewer than nine fields raises an index error here; the catch then
                ' resets the balance and returns False, but the text fields filled above keep
                ' their values.
                If IsNumeric(otkdP(6)) Then nSfD = otkdP(6)
                If IsNumeric(otkdP(7)) Then nSfB1 = otkdP(7)
                If IsNumeric(otkdP(8)) Then nSfB2 = otkdP(8)

                ' Only positive balances in Monex1 and Monex2 are converted, each at its own
                ' internal exchange rate. A balance of -5 in Monex1 leaves DConEqb1 at 0, so the
                ' total becomes nSfD + DConEqb2, formatted with DecTot decimals.
                If nSfB1 > 0 Then DConEqb1 = PriceInDifMoneyUPS(nSfB1, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                If nSfB2 > 0 Then DConEqb2 = PriceInDifMoneyUPS(nSfB2, DevMonedaValorcambioInternaDBL(Monex2.ToString))
                LblSaldoFavProveedor.Text = My_Formati(nSfD + DConEqb1 + DConEqb2, DecTot, 1)

                resultado = True
            End If

            Return resultado
        Catch ex As Exception
            LblSaldoFavProveedor.Text = 0
            Return False
        End Try
    End Function

End Class
