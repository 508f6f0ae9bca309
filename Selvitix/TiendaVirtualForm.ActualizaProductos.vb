' Keeps a remote virtual-store database in step with the local product catalog and currency
' settings, and runs the form that holds that store's connection and column settings. Load and the
' toolbar handlers fill the controls, lock or unlock the editable fields, and set the online
' indicator through DevuelveStatusOnline after each connection test. ActualizarX dispatches one
' sync routine by number, appends its result to a log file and refreshes the statistics. The sync
' routines take remote table and column names from the form's text boxes, build SQL text from them
' and send it through CrearVariosVirtualStore, one statement per call.
Imports System.Security.Cryptography
Partial Public Class TiendaVirtualForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the currency labels and combos, loads the saved settings and statistics, and then sets
    ''' the online state. The form starts in the offline look, and it shows online only after a live
    ''' connection test succeeds.
    ''' </summary>
    Private Sub TiendaVirtualForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblp1.Text = Mone.ToString
        lblp2.Text = Monex1.ToString
        lblp3.Text = Monex2.ToString
        ' These two labels show the collection exchange rate of each foreign currency, next to the
        ' currency names above.
        lblp4.Text = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        lblp5.Text = DevMonedaValorcambioDeCobroDBL(Monex2.ToString)
        Label39.Text = IDpais.ToString & " Cliente"

        cmbtipodeprecio.Items.Clear()
        cmbtipodeprecio.Items.Add("Precio 1")
        cmbtipodeprecio.Items.Add("Precio 2")
        cmbtipodeprecio.Items.Add("Precio 3")
        cmbtipodeprecio.Items.Add("Precio 4")
        ' The price type defaults to the first price. ActualizaProductos compares this text
        ' literally, so the item strings must match the ones it tests.
        cmbtipodeprecio.Text = "Precio 1"
        cmbmonedainweb.Items.Clear()
        cmbmonedainweb.Items.Add(Mone.ToString)
        cmbmonedainweb.Items.Add(Monex1.ToString)
        cmbmonedainweb.Items.Add(Monex2.ToString)
        OpenConfgAqui()
        Openestadisctis()
        OpenConfgB()
        pbmain.Image = My.Resources._error
        pict1.Image = My.Resources._error
        pict2.Image = My.Resources._error
        pict3.Image = My.Resources._error
        pict4.Image = My.Resources._error
        PictCustomers.Image = My.Resources._error
        tlexample.Enabled = False
        DevuelveStatusOnline(0)
        ' txtweb1 is checked only after the configuration loaders above have run, so an empty
        ' value means no store has been set up. No connection is tried in that case.
        If txtweb1.Text = "" Then
            lblstatusweb.Text = "Por configurar"
            Label87.Text = "Sin definir los datos de la tienda"
        Else
            If TestDataBaseVirtualStore() = True Then
                DevuelveStatusOnline(1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs one sync routine chosen by ncual. Values 1, 2 and 4 to 8 are handled, with 8 re-sending
    ''' all products after emptying the remote table. Any other value runs nothing but still writes
    ''' a log line with a count of 0.
    ''' </summary>
    Sub ActualizarX(ByVal ncual As Integer)
        Dim contaact As String = "0/5"
        Dim conta As Integer = 0

        If ncual = 1 Then
            conta = conta + ActualizaA()
        ElseIf ncual = 2 Then
            conta = conta + ActualizaProductos("", False)
        ElseIf ncual = 4 Then
            conta = conta + ActualizaD()
        ElseIf ncual = 5 Then
            conta = conta + ActualizaProductosExisteyPrice()
        ElseIf ncual = 6 Then
            conta = conta + ActualizaProductosFromListados()
        ElseIf ncual = 7 Then
            conta = conta + ActualizaClientesFromListados()
        ElseIf ncual = 8 Then
            conta = conta + ActualizaProductos("", True)
        End If
        ' The count is the routine's return value followed by a fixed "/5". For example, 3
        ' products sent by ActualizaProductos give "3/5", and a successful ActualizaA gives "1/5".
        contaact = conta.ToString & "/5"
        ' The log file name drops the first three characters of the cash-date label and strips its
        ' slashes. A label like "aa/bb/cccc" gives UpdaVirstorLogbbcccc.log, so there is one file
        ' per value of that remainder. Each call appends one tab-separated line.
        GuardarCualquierDato_Append(RutaMain.ToString & EmpFolder & "Cuentas\" & "UpdaVirstorLog" & Replace(Mid(Main.LblFecaja.Text, 4), "/", "") & ".log", Main.LblFecaja.Text & vbTab & TimeOfDay & vbTab & "Actualización " & contaact & vbTab & UsuarioEnMemoriaTemporal & vbTab & YoSoy & vbTab)
        Openestadisctis()
    End Sub
    Private Sub Tlexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Enters edit mode. Save and cancel are enabled, the fields are unlocked, and the connection
    ''' test is disabled until Tlsave_Click completes.
    ''' </summary>
    Private Sub Tlmodif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlmodif.Click
        tlmodif.Enabled = False
        tlsave.Enabled = True
        tlcancel.Enabled = True
        DesbloquearaQUI(False)
        tlconect.Enabled = False
    End Sub
    ''' <summary>
    ''' A truep of True locks every settings and mapping field. A truep of False unlocks them.
    ''' </summary>
    Sub DesbloquearaQUI(ByVal truep As Boolean)

        txtweb1.ReadOnly = truep
        txtpass1.ReadOnly = truep
        txtuser1.ReadOnly = truep
        txtdatabase1.ReadOnly = truep
        txtport1.ReadOnly = truep
        txtp0.ReadOnly = truep
        txtp1.ReadOnly = truep
        txtp2.ReadOnly = truep
        txtp3.ReadOnly = truep
        txtp4.ReadOnly = truep
        txtp5.ReadOnly = truep
        txti0.ReadOnly = truep
        txtcode.ReadOnly = truep
        txtdescribe.ReadOnly = truep
        txtdepartamento.ReadOnly = truep
        txtsubdepart.ReadOnly = truep
        txtclasifica.ReadOnly = truep
        txtmarca.ReadOnly = truep
        txtextras.ReadOnly = truep
        Txtprecio1.ReadOnly = truep
        Txtprecio2.ReadOnly = truep
        Txtprecio3.ReadOnly = truep
        Txtprecio4.ReadOnly = truep
        txtexistencia.ReadOnly = truep
        txttax.ReadOnly = truep
        txtobserva.ReadOnly = truep
        txtum.ReadOnly = truep
        txtref.ReadOnly = truep
        txtgarantia.ReadOnly = truep
        TxtTablaPedidos.ReadOnly = truep
        Txtidepedido.ReadOnly = truep
        TxtidentificaclientePedido.ReadOnly = truep
        TxtclientePedido.ReadOnly = truep
        TxtDirePedido.ReadOnly = truep
        TxtPhonePedido.ReadOnly = truep
        TxtEmailPedido.ReadOnly = truep
        TxtVendedorPedido.ReadOnly = truep
        txte0.ReadOnly = truep
        txtecode.ReadOnly = truep
        txtecantidad.ReadOnly = truep
        txteprecio.ReadOnly = truep
        txtepedido.ReadOnly = truep
        txtd0.ReadOnly = truep
        txtd1.ReadOnly = truep
        txtd2.ReadOnly = truep
        TxtCustomer.ReadOnly = truep
        TxtIdCustomer.ReadOnly = truep
        TxtRifCustomer.ReadOnly = truep
        TxtNombreCustomer.ReadOnly = truep
        TxtDireccCustomer.ReadOnly = truep
        TxtPhoneCustomer.ReadOnly = truep
        TxtEmalCustomer.ReadOnly = truep

        ' The two combos follow the opposite rule, so they are enabled exactly when the text
        ' fields are editable.
        If truep = True Then truep = False Else truep = True
        cmbtipodeprecio.Enabled = truep
        cmbmonedainweb.Enabled = truep
    End Sub
    ''' <summary>
    ''' Saves only when the web address and password are filled in and a live connection test
    ''' passes. On failure the form stays in edit mode with the offline status shown.
    ''' </summary>
    Private Sub Tlsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlsave.Click
        If txtweb1.Text = "" Then Exit Sub
        If txtpass1.Text = "" Then Exit Sub
        DevuelveStatusOnline(0)
        If TestDataBaseVirtualStore() = False Then
            MsgBox("¡No se pudo conectar con la tienda virtual!", MsgBoxStyle.Exclamation, "Imposible conectar")
        Else
            If GuardaConfigAqui() = True Then
                MsgBox("Configuración almacenada satisfactoriamente", MsgBoxStyle.Information, "Configuración OK")
            End If
            ' GuardaConfigB runs whether or not GuardaConfigAqui reported success, and only the
            ' latter shows a confirmation message.
            GuardaConfigB()
            DesbloquearaQUI(True)
            tlsave.Enabled = False
            tlcancel.Enabled = False
            tlmodif.Enabled = True
            tlconect.Enabled = True
            DevuelveStatusOnline(1)
        End If
    End Sub
    ''' <summary>
    ''' A value of 0 shows the offline state and disables tlexample. Any other value shows the
    ''' online state.
    ''' </summary>
    Sub DevuelveStatusOnline(ByVal Nyesono As Short)
        If Nyesono = 0 Then
            pbmain.Image = My.Resources._error
            tlexample.Enabled = False
            lblstatusweb.Text = "¡No se pudo conectar con la tienda virtual!"
            Label87.Text = "Sin acceso a la tienda virtual"
        Else
            pbmain.Image = My.Resources.accept
            tlexample.Enabled = True
            lblstatusweb.Text = "En Linea"
            Label87.Text = "Pulse en cada Link para actualizar"
        End If
    End Sub
    ''' <summary>
    ''' Tries a connection with the current field values. On success it closes CoNsus before
    ''' returning True. A failed attempt returns False.
    ''' </summary>
    Friend Function TestDataBaseVirtualStore() As Boolean
        If ConectaLeVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text) = True Then
            CN_Close(CoNsus)
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub Tlconect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tlconect.Click
        If TestDataBaseVirtualStore() = True Then
            MsgBox("¡Conexión exitosa con tienda Virtual!", MsgBoxStyle.Information, "Conexión satisfactoria")
            DevuelveStatusOnline(1)
        Else
            MsgBox("¡Conexión fallida con tienda Virtual!", MsgBoxStyle.Exclamation, "Imposible conectar")
            DevuelveStatusOnline(0)
        End If
    End Sub
    ''' <summary>
    ''' Pushes the three currency IDs and the two rates Vmonexa1 and Vmonexa2 to the remote table
    ''' named in txtp0. The statement has no WHERE clause, so it sets these columns on every row of
    ''' that table. Returns 1 on success and 0 otherwise.
    ''' </summary>
    Friend Function ActualizaA() As Integer
        ActualizaA = 0
        pict1.Image = My.Resources._error
        Dim pri4 As String = "Update " & txtp0.Text.Trim & " SET " & txtp1.Text.Trim & "=" & DevMonedaID(Mone.ToString) & "," & txtp2.Text.Trim & "=" & DevMonedaID(Monex1.ToString) & "," & txtp3.Text.Trim & "=" & DevMonedaID(Monex2.ToString) & "," & txtp4.Text.Trim & "=" & PrepararMontosDBLparaDB(Vmonexa1) & "," & txtp5.Text.Trim & "=" & PrepararMontosDBLparaDB(Vmonexa2) & ";"

        ' There is only one statement, so the bar just jumps from 0 to 100.
        pb1.Maximum = 100 : pb1.Value = 0
        If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, pri4) = True Then
            ActualizaA = ActualizaA + 1
        End If
        pb1.Value = 100

        If ActualizaA > 0 Then pict1.Image = My.Resources.accept
    End Function
    ''' <summary>
    ''' Doubles backslashes and single quotes so a value can sit inside a quoted SQL literal. For
    ''' example, a'b\c becomes a''b\\c. Nothing becomes an empty string.
    ''' </summary>
    Private Function EscaparTextoSql(ByVal texto As String) As String
        If texto Is Nothing Then Return ""
        Return texto.Replace("\", "\\").Replace("'", "''")
    End Function
    ''' <summary>
    ''' Sends local products to the remote table txti0 and returns how many statements succeeded.
    ''' Bfind limits the run to one pcode, and an empty Bfind sends them all. With Denuevo set, the
    ''' remote table is emptied first and every row is inserted.
    ''' </summary>
    Friend Function ActualizaProductos(ByVal Bfind As String, ByVal Denuevo As Boolean) As Integer
        ActualizaProductos = 0
        pict2.Image = My.Resources._error
        lblstatusprod.Text = "Preparando"
        Dim h3 As Boolean = True
        If Denuevo = True Then
            'borrar todos los productos..
            Dim prid As String = "Delete from " & txti0.Text.Trim
            ' The delete runs before the local connection is tried. If the local connection then
            ' fails, the call returns 0 with the remote table already emptied.
            h3 = CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, prid)
        End If
        ' Return Nothing from an Integer function yields 0, so a failed delete also returns 0.
        If h3 = False Then Return Nothing
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return 0
        End If
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim p1 As String = "select pcode,preferencia,pdescribe,pdepartamento,psublinea,psublineaa,pmarca,pextras,pventa1,pventa2,pventa3,pventa4,piva,pmedida,pgarantia,pexiste,pdeposito1,pdeposito2,pdeposito3,pdeposito4,pdeposito5,pdeposito6,pdeposito7,pdeposito8,pdeposito9,pdeposito10,pden,pmoneydif,ptasac,pobservacion from productos"
        Dim p2 As String = ""

        If Bfind <> "" Then p2 = " and pcode='" & EscaparTextoSql(Bfind) & "'"

        ' Products with pden equal to 3 and locked products are never sent. Rows are processed in
        ' description order.
        MyCommand.CommandText = p1 & " where pden<>3" & p2 & " and plock=0 order by pdescribe asc;"


        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim NoActualizados As Integer = 0
            pb1.Maximum = MyData.Rows.Count
            For fila As Integer = 0 To MyData.Rows.Count - 1
                Dim dstaw As String = ""
                Dim ren2 As Double = Reemplazardecimales(MyData.Rows(fila).Item("pventa1").ToString)
                Dim ren3 As Double = Reemplazardecimales(MyData.Rows(fila).Item("pventa2").ToString)
                Dim ren4 As Double = Reemplazardecimales(MyData.Rows(fila).Item("pventa3").ToString)
                Dim ren5 As Double = Reemplazardecimales(MyData.Rows(fila).Item("pventa4").ToString)
                ' Only the first web price follows the chosen price type. Prices 2 to 4 are always
                ' pventa2 to pventa4. For example, with "Precio 3" the four prices are pventa3,
                ' pventa2, pventa3 and pventa4.
                Dim Prix1 As Double = ren2
                Dim Prix2 As Double = ren3
                Dim Prix3 As Double = ren4
                Dim Prix4 As Double = ren5
                If cmbtipodeprecio.Text = "Precio 2" Then Prix1 = ren3
                If cmbtipodeprecio.Text = "Precio 3" Then Prix1 = ren4
                If cmbtipodeprecio.Text = "Precio 4" Then Prix1 = ren5

                ' Stock is pexiste plus the ten deposit columns, e.g. 5 + 3 + 0 × 9 = 8. A
                ' non-numeric value in any of them throws, and the Catch below then reports the
                ' error and returns the rows already sent.
                Dim cantTotal1 As Double = CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pexiste").ToString))) + CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pdeposito1").ToString))) + CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pdeposito2").ToString))) + CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pdeposito3").ToString))) + CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pdeposito4").ToString))) + CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pdeposito5").ToString))) + CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pdeposito6").ToString))) + CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pdeposito7").ToString))) + CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pdeposito8").ToString))) + CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pdeposito9").ToString))) + CDbl(Reemplazardecimales(CDbl(MyData.Rows(fila).Item("pdeposito10").ToString)))
                Dim codep As String = MyData.Rows(fila).Item("pcode").ToString
                Dim strq2 As String = ""
                Dim dtco As Integer = Val(MyData.Rows(fila).Item("pmoneydif").ToString)
                ' pmoneydif selects the product's own currency. Its internal rate is used to bring
                ' all four prices into the base currency first.
                Dim ValorCambio As Double = DevMonedaValorcambioInternaDBL(DevMonedaSTR(dtco))
                Prix1 = PriceInDifMoneyUPS(Prix1, ValorCambio)
                Prix2 = PriceInDifMoneyUPS(ren3, ValorCambio)
                Prix3 = PriceInDifMoneyUPS(ren4, ValorCambio)
                Prix4 = PriceInDifMoneyUPS(ren5, ValorCambio)
                ' When the web currency is a foreign one, the prices are then converted down with
                ' that currency's collection rate. A combo text that matches neither foreign name
                ' leaves IDMonexs at 0.
                If cmbmonedainweb.Text <> Mone.ToString Then
                    Dim IDMonexs As Integer = 0
                    If cmbmonedainweb.Text = Monex1.ToString Then IDMonexs = 1
                    If cmbmonedainweb.Text = Monex2.ToString Then IDMonexs = 2
                    ValorCambio = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(IDMonexs))
                    Prix1 = PriceInDifMoneyDownS(Prix1, ValorCambio)
                    Prix2 = PriceInDifMoneyDownS(Prix2, ValorCambio)
                    Prix3 = PriceInDifMoneyDownS(Prix3, ValorCambio)
                    Prix4 = PriceInDifMoneyDownS(Prix4, ValorCambio)
                End If
                Dim der As Integer = 0
                'revisar primero si el producto existe , viendo si esta borrado se actualiza caso contrario se inserta
                If Denuevo = True Then
                    der = 2
                Else
                    der = VerificarALGO_en_VirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, txti0.Text.Trim, txtcode.Text.Trim, codep)
                End If
                ' Only a lookup result of 2 inserts. Any other result updates the row that matches
                ' the product code.
                If der = 2 Then 'se inserta por q no existe
                    ' Description, observation, reference and warranty are cut to 200, 250, 15 and
                    ' 50 characters. Tax and unit are sent unquoted through Val, which gives 0 for
                    ' non-numeric text.
                    strq2 = "Insert Into " & txti0.Text.Trim & "(" & txtcode.Text.Trim & "," & txtdescribe.Text.Trim & "," & txtdepartamento.Text.Trim & "," & txtsubdepart.Text.Trim & "," & txtclasifica.Text.Trim & "," & txtmarca.Text.Trim & "," & txtextras.Text.Trim & "," & Txtprecio1.Text.Trim & "," & Txtprecio2.Text.Trim & "," & Txtprecio3.Text.Trim & "," & Txtprecio4.Text.Trim & "," & txtexistencia.Text.Trim & "," & txttax.Text.Trim & "," & txtobserva.Text.Trim & "," & txtum.Text.Trim & "," & txtref.Text.Trim & "," & txtgarantia.Text.Trim & ") VALUES('" & EscaparTextoSql(MyData.Rows(fila).Item("pcode").ToString) & "','" & EscaparTextoSql(Strings.Left(MyData.Rows(fila).Item("pdescribe").ToString, 200)) & "','" & EscaparTextoSql(MyData.Rows(fila).Item("pdepartamento").ToString) & "','" & EscaparTextoSql(MyData.Rows(fila).Item("psublinea").ToString) & "','" & EscaparTextoSql(MyData.Rows(fila).Item("psublineaa").ToString) & "','" & EscaparTextoSql(MyData.Rows(fila).Item("pmarca").ToString) & "','" & EscaparTextoSql(MyData.Rows(fila).Item("pextras").ToString) & "'," & PrepararMontosDBLparaDB(Prix1) & "," & PrepararMontosDBLparaDB(Prix2) & "," & PrepararMontosDBLparaDB(Prix3) & "," & PrepararMontosDBLparaDB(Prix4) & "," & PrepararMontosDBLparaDB(cantTotal1) & "," & Val(MyData.Rows(fila).Item("piva").ToString) & ",'" & EscaparTextoSql(Strings.Left(MyData.Rows(fila).Item("pobservacion").ToString, 250)) & "'," & Val(MyData.Rows(fila).Item("pmedida").ToString) & ",'" & EscaparTextoSql(Strings.Left(MyData.Rows(fila).Item("preferencia").ToString, 15)) & "','" & EscaparTextoSql(Strings.Left(MyData.Rows(fila).Item("pgarantia").ToString, 50)) & "');"
                Else
                    strq2 = "Update " & txti0.Text.Trim & " SET " & txtdescribe.Text.Trim & "='" & EscaparTextoSql(Strings.Left(MyData.Rows(fila).Item("pdescribe").ToString, 200)) & "'," & txtdepartamento.Text.Trim & "='" & EscaparTextoSql(MyData.Rows(fila).Item("pdepartamento").ToString) & "'," & txtsubdepart.Text.Trim & "='" & EscaparTextoSql(MyData.Rows(fila).Item("psublinea").ToString) & "'," & txtclasifica.Text.Trim & "='" & EscaparTextoSql(MyData.Rows(fila).Item("psublineaa").ToString) & "'," & txtmarca.Text.Trim & "='" & EscaparTextoSql(MyData.Rows(fila).Item("pmarca").ToString) & "'," & txtextras.Text.Trim & "='" & EscaparTextoSql(MyData.Rows(fila).Item("pextras").ToString) & "'," & Txtprecio1.Text.Trim & "=" & PrepararMontosDBLparaDB(Prix1) & "," & Txtprecio2.Text.Trim & "=" & PrepararMontosDBLparaDB(Prix2) & "," & Txtprecio3.Text.Trim & "=" & PrepararMontosDBLparaDB(Prix3) & "," & Txtprecio4.Text.Trim & "=" & PrepararMontosDBLparaDB(Prix4) & "," & txtexistencia.Text.Trim & "=" & PrepararMontosDBLparaDB(cantTotal1) & "," & txttax.Text.Trim & "=" & Val(MyData.Rows(fila).Item("piva").ToString) & "," & txtobserva.Text.Trim & "='" & EscaparTextoSql(Strings.Left(MyData.Rows(fila).Item("pobservacion").ToString, 250)) & "'," & txtum.Text.Trim & "=" & Val(MyData.Rows(fila).Item("pmedida").ToString) & "," & txtref.Text.Trim & "='" & EscaparTextoSql(Strings.Left(MyData.Rows(fila).Item("preferencia").ToString, 15)) & "'," & txtgarantia.Text.Trim & "='" & EscaparTextoSql(Strings.Left(MyData.Rows(fila).Item("pgarantia").ToString, 50)) & "' where " & txtcode.Text.Trim & "='" & EscaparTextoSql(codep) & "';"
                End If
                ' Each product is sent on its own. A failed row is counted in NoActualizados and does not
                ' stop the loop. The return value counts only rows that succeeded.
                If CrearVariosVirtualStore(txtweb1.Text, txtuser1.Text, txtport1.Text, txtpass1.Text, txtdatabase1.Text, strq2) = True Then
                    ActualizaProductos = ActualizaProductos + 1
                Else
                    NoActualizados = NoActualizados + 1 'producto no actualizado
                End If
                ' Maximum equals the row count and fila stops at one less, so the bar never quite
                ' fills. With no rows the loop is skipped, and the function returns 0 with the
                ' error icon and "Preparando" left in place.
                pb1.Value = fila
            Next
            ' The local connection is closed on both the normal path and the error path.
            CN_Close(CoN)
            If ActualizaProductos > 0 Then
                pict2.Image = My.Resources.accept
                lblstatusprod.Text = "Actualizado"
            End If
            Return ActualizaProductos
        Catch ex As Exception
            CN_Close(CoN)
            lblstatusprod.Text = "Actualización incompleta"
            MsgBox("Actualización de productos incompleta: " & ex.Message, MsgBoxStyle.Exclamation, "Error al actualizar")
            Return ActualizaProductos
        End Try
    End Function
End Class
