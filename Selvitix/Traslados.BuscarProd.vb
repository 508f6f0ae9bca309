' Handles the product-lookup side of a stock transfer form. Buscar_ProdTraslados reads one product
' by code through the shared MyCommand, MyAdapter and CoN objects and fills the product labels,
' after LimpiarTraslados has reset them. Header fields are filled in a fixed Enter-key order that
' ends on Btn2, and AutoprotecT with LockProdtr turns header and product entry on or off together.
' A stored transfer is reopened from the db1 grid by double-click or Enter, which keeps the row
' index in Slrow3 and passes it to Proceder. Proceder needs a matching Tr<number>.dat file and a
' successful AbrirTrasladoHistorico before it copies the row into the header, and LlenarListas
' rebuilds the origin, destination and reason lists whenever data is cleared or loaded.
Partial Public Class Traslados
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when any row of the grid passed in subji has the given code in column 0 and the
    ''' given size and color in two adjacent columns. The loop doesn't stop at the first match, and
    ''' And evaluates all three comparisons on every row. subji must be a DataGridView, or the
    ''' assignment on the next line fails.
    ''' </summary>
    Public Function ComprobarCodigOTyC(ByVal cod As String, ByVal ltalla As String, ByVal lcolor As String, ByVal subji As Object) As Boolean

        Dim a As DataGridView = subji
        Dim RowT As Boolean = False
        Dim i As Integer
        ' Size sits in column 13 only for the grid named "dbajuste", with color in 14; every other
        ' grid holds size in 14 and color in 15.
        Dim columnad As Integer = 13
        Dim Sname = a.Name.ToString
        If Sname <> "dbajuste" Then columnad = 14
        lbltotaltyc.Text = 0
        Dim total As Double
        For i = 0 To a.Rows.Count - 1
            If a.Item(0, i).Value = cod And a.Item(columnad, i).Value = ltalla And a.Item(columnad + 1, i).Value = lcolor Then RowT = True
        Next
        lbltotaltyc.Text = total
        Return RowT

    End Function


    ''' <summary>
    ''' True enables and False disables the transfer header fields, cmdpr, cmdcl and chkorden, and
    ''' through LockProdtr the product entry controls; cmbdestino and Btn2 are switched by
    ''' LockProdtr, not directly here.
    ''' </summary>
    Private Sub AutoprotecT(truep As Boolean)

        txtemisor.Enabled = truep
        cmbmotivotr.Enabled = truep
        txtextrastr.Enabled = truep
        txtreceptor.Enabled = truep
        txtdeparttr.Enabled = truep
        txttransporttr.Enabled = truep
        txtpesotr.Enabled = truep
        txtbultosttr.Enabled = truep
        LockProdtr(truep)
        cmdpr.Enabled = truep
        cmdcl.Enabled = truep
        chkorden.Enabled = truep

    End Sub
    ''' <summary>
    ''' Empties the header and both transfer grids. LlenarListas runs after cmbdestino.Text is
    ''' cleared, so destination and origin end up reset to "Existencia Local", not blank.
    ''' </summary>
    Private Sub LimpiarDatosTRaslado()
        txtemisor.Text = ""
        cmbmotivotr.Text = ""
        txtextrastr.Text = ""
        txtreceptor.Text = ""
        txtdeparttr.Text = ""
        cmbdestino.Text = ""
        txttransporttr.Text = ""
        txtpesotr.Text = ""
        txtbultosttr.Text = ""
        txtfecha.Text = ""
        txtfirmatraslados.Text = ""


        LblNroTrasladoOK.Text = ""
        LlenarListas()
        DbTrasl.Rows.Clear()
        DbResultadoTR.Rows.Clear()

    End Sub
    ''' <summary>
    ''' Enter moves focus through the header in the order emisor, reason, extras, receptor,
    ''' department, transport, weight, packages, then Btn2; the destination combo also jumps to
    ''' receptor.
    ''' </summary>
    Private Sub TXTE1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtemisor.KeyPress
        If e.KeyChar = ChrW(13) Then cmbmotivotr.Focus()
    End Sub
    Private Sub cmbe2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbmotivotr.KeyPress
        If e.KeyChar = ChrW(13) Then txtextrastr.Focus()
    End Sub
    Private Sub txtextrastr_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtextrastr.KeyPress
        If e.KeyChar = ChrW(13) Then txtreceptor.Focus()
    End Sub
    Private Sub TXTE5_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtreceptor.KeyPress
        If e.KeyChar = ChrW(13) Then txtdeparttr.Focus()
    End Sub
    Private Sub TXTE6_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtdeparttr.KeyPress
        If e.KeyChar = ChrW(13) Then txttransporttr.Focus()
    End Sub
    Private Sub cmbe7_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbdestino.KeyPress
        If e.KeyChar = ChrW(13) Then txtreceptor.Focus()
    End Sub
    Private Sub TXTE8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttransporttr.KeyPress
        If e.KeyChar = ChrW(13) Then txtpesotr.Focus()
    End Sub
    Private Sub TXTE9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtpesotr.KeyPress
        If e.KeyChar = ChrW(13) Then txtbultosttr.Focus()
    End Sub
    Private Sub TXTE10_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbultosttr.KeyPress
        If e.KeyChar = ChrW(13) Then
            Btn2.Focus()
        End If
    End Sub
    Private Sub cmbdestino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbdestino.SelectedIndexChanged
        ' The Focused check lets only a change made while the combo has focus run Checkfully;
        ' changes from code, such as LlenarListas setting Text while another control has focus,
        ' are skipped.
        If Not cmbdestino.Focused Then Return
        Checkfully()
    End Sub


    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        ' An empty grid returns before CurrentRow is read; Slrow3 keeps the chosen row index for
        ' use by other code.
        If db1.Rows.Count < 1 Then Return
        Slrow3 = db1.CurrentRow.Index
        Proceder(Slrow3)

    End Sub
    ''' <summary>
    ''' Slrow3 is updated on every key press, but only Enter (character 13) opens the transfer.
    ''' </summary>
    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress

        If db1.Rows.Count < 1 Then Return
        Slrow3 = db1.CurrentRow.Index
        If e.KeyChar = ChrW(13) Then

            Proceder(Slrow3)
        End If
    End Sub

    ''' <summary>
    ''' Loads the transfer in row lin of db1 into the header. Column 1 holds the transfer number:
    ''' for "25" the file checked is RutaMain &amp; EmpFolder &amp; "Cuentas\Tr25.dat". Nothing is
    ''' copied unless that file exists and AbrirTrasladoHistorico returns True.
    ''' </summary>
    Sub Proceder(ByVal lin As Integer)


        ' While NstatodTRaslado is 1, no history row can be opened.
        If NstatodTRaslado = 1 Then Return
        If My.Computer.FileSystem.FileExists(RutaMain.ToString & EmpFolder & "Cuentas\Tr" & db1.Item(1, lin).Value & ".dat") = False Then
            MsgBox("¡No se encuentra el Archivo de soporte del registro solicitado", MsgBoxStyle.Critical, "Archivo de soporte no encontrado")
            Return
        End If
        If AbrirTrasladoHistorico(db1.Item(1, lin).Value) = False Then Return
        ' Lists are rebuilt before the row's reason is written into cmbmotivotr.Text, so clearing
        ' their items doesn't wipe the loaded value.
        LlenarListas()

        LblNroTrasladoOK.Text = db1.Item(1, lin).Value
        txtfecha.Text = db1.Item(0, lin).Value
        cmbmotivotr.Text = db1.Item(2, lin).Value
        txtextrastr.Text = db1.Item(3, lin).Value
        txtemisor.Text = db1.Item(4, lin).Value
        ' Receptor text stored with "//" is shown with "-", so "A//B" becomes "A-B".
        txtreceptor.Text = Replace(db1.Item(7, lin).Value, "//", "-")
        txtdeparttr.Text = db1.Item(8, lin).Value
        txtfirmatraslados.Text = db1.Item(14, lin).Value
        txttransporttr.Text = db1.Item(15, lin).Value
        txtpesotr.Text = db1.Item(16, lin).Value
        txtbultosttr.Text = db1.Item(17, lin).Value

        ' LblMore uses whatever LblFinalDestino holds, for example "Traslado Local" after
        ' LimpiarDatosSucursal.
        LblMore.Text = LblFinalDestino.Text & " de fecha " & txtfecha.Text
        LblMore1.Text = "Motivo del traslado: " & cmbmotivotr.Text & ", Recibído por " & txtreceptor.Text
        ' Both tab controls move to their second page before the two totals are recomputed.
        TabControl1.SelectTab(1)
        TabControl2.SelectTab(1)
        Suma_trasladoPrepara()
        Suma_trasladoOK()
    End Sub

    ''' <summary>
    ''' Keeps Slrow3 on the row reached with the arrow keys, so it is already current when Enter is
    ''' pressed.
    ''' </summary>
    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        If db1.Rows.Count = 0 Then Return
        Slrow3 = db1.CurrentRow.Index

    End Sub
    ''' <summary>
    ''' Looks up the product whose pcode equals bfind and fills the product panel from the first
    ''' returned row only. Returns True only when a row was found and every field was read; a failed
    ''' connection, no match or any exception gives False.
    ''' </summary>
    Friend Function Buscar_ProdTraslados(ByVal bfind As String) As Boolean
        ' Setting the Boolean result to Nothing makes it False, which is what the connection
        ' failure branch returns.
        Buscar_ProdTraslados = Nothing
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return Buscar_ProdTraslados
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' bfind goes in as a parameter, so its text isn't spliced into the SQL. Parameters are
        ' cleared before and after the fill, so the shared MyCommand carries nothing into the next
        ' query.
        MyCommand.CommandText = "select * FROM productos where pcode = @pcode;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcode", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            ' The panel is cleared before checking for a match, so a code with no row leaves it
            ' empty with zeros.
            LimpiarTraslados()
            Dim Obook As Boolean = False
            If MyData.Rows.Count > 0 Then
                lblcodigo.Text = MyData.Rows(0)("pcode").ToString.ToUpper
                lbldescribe.Text = MyData.Rows(0)("pdescribe").ToString
                lbltipounidad.Text = MyData.Rows(0)("pmedida").ToString
                lblmonedal.Text = Val(MyData.Rows(0)("pmoneydif").ToString())

                ' CDbl throws on empty or non-numeric text, which lands in the Catch and returns
                ' False with the panel partly filled; the fields read with Val become 0 instead.
                lblcostofct.Text = CDbl(MyData.Rows(0)("pcostoreal").ToString)
                lblprc1.Text = CDbl(MyData.Rows(0)("pgastos").ToString)
                lblprc2.Text = CDbl(MyData.Rows(0)("pdesc1").ToString)

                lblcostofull.Text = My_Formati(MyData.Rows(0)("pcosto").ToString, DecTot, 1)

                lblpvp1.Text = CDbl(MyData.Rows(0)("pventa1").ToString)
                lblgan1.Text = CDbl(MyData.Rows(0)("pporc1").ToString)

                lblpvp2.Text = CDbl(MyData.Rows(0)("pventa2").ToString)
                lblgan2.Text = CDbl(MyData.Rows(0)("pporc2").ToString)

                lblpvp3.Text = CDbl(MyData.Rows(0)("pventa3").ToString)
                lblgan3.Text = CDbl(MyData.Rows(0)("pporc3").ToString)

                lblpvp4.Text = CDbl(MyData.Rows(0)("pventa4").ToString)
                lblgan4.Text = CDbl(MyData.Rows(0)("pporc4").ToString)

                lblpvp5.Text = CDbl(MyData.Rows(0)("pventa5").ToString)
                lblgan5.Text = CDbl(MyData.Rows(0)("pporc5").ToString)

                txttip.Text = Val(MyData.Rows(0)("pden").ToString())
                lbltipoproduct.Text = DevTipoProdSTR(Val(MyData.Rows(0)("pden").ToString))
                ' When pden is 1, the stock columns aren't read: lblpexiste shows "~" and the
                ' local and all ten deposit labels show 0.
                If Val(txttip.Text) = 1 Then
                    lblpexiste.Text = "~"
                    lblexlocal.Text = 0
                    lblex1.Text = 0
                    lblex2.Text = 0
                    lblex3.Text = 0
                    lblex4.Text = 0
                    lblex5.Text = 0
                    lblex6.Text = 0
                    lblex7.Text = 0
                    lblex8.Text = 0
                    lblex9.Text = 0
                    lblex10.Text = 0

                Else
                    ' Quantities use the format DevFormatoUnidadINT gives for the unit in
                    ' lbltipounidad, which is set earlier in this block.
                    lblexlocal.Text = My_Formati(MyData.Rows(0)("pexiste").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    lblpexiste.Text = lblexlocal.Text

                    lblex1.Text = My_Formati(MyData.Rows(0)("pdeposito1").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    lblex2.Text = My_Formati(MyData.Rows(0)("pdeposito2").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    lblex3.Text = My_Formati(MyData.Rows(0)("pdeposito3").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    lblex4.Text = My_Formati(MyData.Rows(0)("pdeposito4").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    lblex5.Text = My_Formati(MyData.Rows(0)("pdeposito5").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    lblex6.Text = My_Formati(MyData.Rows(0)("pdeposito6").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    lblex7.Text = My_Formati(MyData.Rows(0)("pdeposito7").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    lblex8.Text = My_Formati(MyData.Rows(0)("pdeposito8").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    lblex9.Text = My_Formati(MyData.Rows(0)("pdeposito9").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    lblex10.Text = My_Formati(MyData.Rows(0)("pdeposito10").ToString, DevFormatoUnidadINT(lbltipounidad.Text), 0)
                    ' Dedondeagarro runs only after all eleven stock labels have been filled from
                    ' the row.
                    Dedondeagarro()


                End If

                lblserial.Text = Val(MyData.Rows(0)("pserialchk").ToString)
                lbllote.Text = Val(MyData.Rows(0)("ploteis").ToString)
                lbltallas.Text = Val(MyData.Rows(0)("ptallais").ToString)
                lblcolores.Text = Val(MyData.Rows(0)("pcoloris").ToString)
                lbldeparta.Text = MyData.Rows(0)("pdepartamento").ToString
                lblsubdeparta.Text = MyData.Rows(0)("psublinea").ToString
                ' The currency label depends on lblmonedal, which is set at the top of this block.
                Label6.Text = DevMonedaSTR(Val(lblmonedal.Text))
                Obook = True
                Txtcant.Focus()
            End If
            ' The connection is closed before Checkfully runs, on both the found and not-found
            ' paths.
            CN_Close(CoN)
            Checkfully()
            Return Obook
        Catch ex As Exception
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Resets the product panel: text labels become empty, numeric ones 0 (shown as "0"), and the
    ''' currency becomes Mone. ActivarBotones(False) then disables the edit, delete and serial
    ''' tools, and Checkfully runs last.
    ''' </summary>
    Public Sub LimpiarTraslados()

        lblreferencia.Text = ""
        lblcodigo.Text = ""
        lbldescribe.Text = ""
        lblcostofull.Text = ""
        lbltipounidad.Text = ""
        Txtcant.Text = ""

        lblcostofct.Text = 0

        lblprc1.Text = 0


        lblprc2.Text = 0

        lblpvp1.Text = 0

        lblgan1.Text = 0

        lblpvp2.Text = 0

        lblgan2.Text = 0

        lblpvp3.Text = 0

        lblgan3.Text = 0

        lblpvp4.Text = 0

        lblgan4.Text = 0

        lblpvp5.Text = 0

        lblgan5.Text = 0


        lbldeparta.Text = ""
        lblsubdeparta.Text = ""
        lblpexiste.Text = 0
        lblexlocal.Text = 0
        lblex1.Text = 0
        lblex2.Text = 0
        lblex3.Text = 0
        lblex4.Text = 0
        lblex5.Text = 0
        lblex6.Text = 0
        lblex7.Text = 0
        lblex8.Text = 0
        lblex9.Text = 0
        lblex10.Text = 0

        txttip.Text = ""
        Label6.Text = Mone.ToString
        lblserial.Text = 0
        lbllote.Text = 0

        lblnlote.Text = ""
        lblfechalote.Text = ""
        lbltallas.Text = 0
        lblcolores.Text = 0
        lblmonedal.Text = 0


        ActivarBotones(False)
        Checkfully()
    End Sub
    ''' <summary>
    ''' Returns the branch fields to a local transfer. LblFinalDestino becomes "Traslado Local",
    ''' which Proceder later puts into LblMore, and the branch panel, toolstrip and Tladdsuc are
    ''' hidden or disabled.
    ''' </summary>
    Public Sub LimpiarDatosSucursal()
        n1.Text = 0
        LxtNombresucursal.Text = ""
        LblIpaddersuc.Text = ""
        LblDatabasenamesuc.Text = ""
        LxtObservaciones.Text = ""
        LblFinalDestino.Text = "Traslado Local"
        Panel8.Visible = False
        ToolStrip4.Visible = False
        TabPage4.Text = "Traslado Local"
        Tladdsuc.Enabled = False
    End Sub
    Private Sub BuscarPr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BuscarPr.Click
        ' Search works only on TabControl1's second page and only through Btn2, so when LockProdtr
        ' has disabled Btn2 the click does nothing.
        If TabControl1.SelectedIndex <> 1 Then
            Return
        End If
        If Btn2.Enabled Then Btn2.PerformClick()

    End Sub
    ''' <summary>
    ''' 1 gives "Ocupado"; any other value, including 0 and negatives, gives "Libre".
    ''' </summary>
    Private Function DevValorBusy(ilo As Integer) As String
        If ilo = 1 Then
            Return "Ocupado"
        Else
            Return "Libre"
        End If
    End Function

    ''' <summary>
    ''' Switches the search box, Btn2, quantity, the origin and destination combos, import and add
    ''' together; AutoprotecT calls it along with the header fields.
    ''' </summary>
    Public Sub LockProdtr(truep As Boolean)

        TxtBuscartraslado.Enabled = truep
        Btn2.Enabled = truep
        Txtcant.Enabled = truep


        cmborigena.Enabled = truep
        cmbdestino.Enabled = truep


        tlimportar.Enabled = truep
        btnagrega.Enabled = truep
        Btn2.Enabled = truep
    End Sub
    ''' <summary>
    ''' The edit, delete and serial tools are switched on and off together.
    ''' </summary>
    Sub ActivarBotones(ByVal truep As Boolean)
        Tledit1.Enabled = truep
        tlkill1.Enabled = truep
        tlseriales.Enabled = truep
    End Sub


    ''' <summary>
    ''' Returns True when at least one row is marked 1 in column 10 and has no serial text in column
    ''' 11, and always False while SerObl is False. For example, column 10 values 1, 0, 1 with
    ''' column 11 values "", "", "A12" give cali 1, so the result is True.
    ''' </summary>
    Private Function comprobar_serialesT(ByVal obji As Object) As Boolean

        If SerObl = False Then Return False
        Dim qq As DataGridView
        qq = obji
        Dim i, cali As Integer

        For i = 0 To qq.Rows.Count - 1
            ' A row counts when column 10 is 1 and column 11 is empty or only spaces; Trim of
            ' Nothing also gives an empty string, so it compares equal to Nothing.
            If Val(qq(10, i).Value) = 1 And Trim(qq(11, i).Value) = Nothing Then
                cali = cali + 1
            End If
        Next
        If cali > 0 Then

            Return True

        End If


        Return False

    End Function


    ''' <summary>
    ''' Rebuilds origin and destination with the same eleven entries: index 0 is "Existencia Local"
    ''' and 1 to 10 are "Deposito 1" to "Deposito 10". Both are set to local, while the reason list
    ''' gets three entries and its text is left unchanged.
    ''' </summary>
    Public Sub LlenarListas()
        cmborigena.Items.Clear()
        cmborigena.Items.Add("Existencia Local")
        cmborigena.Items.Add("Deposito 1")
        cmborigena.Items.Add("Deposito 2")
        cmborigena.Items.Add("Deposito 3")
        cmborigena.Items.Add("Deposito 4")
        cmborigena.Items.Add("Deposito 5")
        cmborigena.Items.Add("Deposito 6")
        cmborigena.Items.Add("Deposito 7")
        cmborigena.Items.Add("Deposito 8")
        cmborigena.Items.Add("Deposito 9")
        cmborigena.Items.Add("Deposito 10")
        cmborigena.Text = "Existencia Local"

        cmbdestino.Items.Clear()
        cmbdestino.Items.Add("Existencia Local")
        cmbdestino.Items.Add("Deposito 1")
        cmbdestino.Items.Add("Deposito 2")
        cmbdestino.Items.Add("Deposito 3")
        cmbdestino.Items.Add("Deposito 4")
        cmbdestino.Items.Add("Deposito 5")
        cmbdestino.Items.Add("Deposito 6")
        cmbdestino.Items.Add("Deposito 7")
        cmbdestino.Items.Add("Deposito 8")
        cmbdestino.Items.Add("Deposito 9")
        cmbdestino.Items.Add("Deposito 10")
        cmbdestino.Text = "Existencia Local"

        cmbmotivotr.Items.Clear()
        cmbmotivotr.Items.Add("Traslado entre depositos locales")
        cmbmotivotr.Items.Add("Traslado entre depositos sucursales")
        cmbmotivotr.Items.Add("Envio de productos")
    End Sub

End Class
