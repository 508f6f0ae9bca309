Public Class Tallysell
    ''' <summary>
    ''' Holds the mode that PrepararAmbiente copies from caccion when it is 1, 2 or 3; any other
    ''' caccion leaves the previous value, which is 0 on a new instance. Tallysell_Load reads it to
    ''' choose the layout and PreparaTallas reads it to decide whether colors are skipped, so
    ''' PrepararAmbiente has to run before the form is shown.
    ''' </summary>
    Dim dondeestoyaqui As Integer

    '(lugar, accion, codigo del producto, nombre del producto)
    Friend Function PrepararAmbiente(ci As Short, caccion As Short, codigo As String, describe As String, quanty As Double, lauubica As Integer) As Boolean

        If caccion = 1 Then
            dondeestoyaqui = 1
        ElseIf caccion = 2 Then
            dondeestoyaqui = 2
        ElseIf caccion = 3 Then
            dondeestoyaqui = 3
        End If

        ' The arguments are kept as label text and read back later: lblci picks the branch in
        ' btnok_Click, lblquanty is the upper limit for the quantity, and lblubica is the location
        ' passed to the stock queries.
        lblci.Text = ci
        lblcodigoprod.Text = codigo
        lblnameprod.Text = describe
        lblquanty.Text = quanty

        lblubica.Text = lauubica

        ' The result is the one from ListarTallas: False when the connection or the query fails,
        ' or when no size has stock above zero at the location. A caller can use it to avoid
        ' showing the form with an empty size list.
        If ListarTallas(lblcodigoprod.Text, lauubica) = True Then

            Return True
        Else

            Return False
        End If


    End Function


    Private Function ListarTallas(bfind As String, nubica As Integer) As Boolean
        Dim retMisDatos As Boolean
        ' The connection, command, adapter and table are shared module-level objects (CoN,
        ' MyCommand, MyAdapter, MyData). Each exit below closes CoN through CN_Close.
        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Return False
        End If


        MyData = New DataTable

        MyCommand.Connection = CoN

        ' The stock column depends on the location: nubica 0 or less uses tfexiste, and nubica 3
        ' uses tfexiste3. The column name is joined into the SQL text, while the product code goes
        ' in as a parameter.
        Dim CampoExistencia As String = "tfexiste"
        If nubica > 0 Then
            CampoExistencia = "tfexiste" & nubica
        End If

        Dim stTock1 As String = "Select tcftalla from tycolorfull where " _
        & "tcfcod =@tcfcod and " & CampoExistencia & "> 0 order by tcftalla ASC;"

        MyCommand.CommandText = stTock1
        ' MyCommand is shared, so parameters left by an earlier query are cleared before @tcfcod
        ' is added.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@tcfcod", bfind)

        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' The combo is emptied before the row count is checked. On an empty result it stays
            ' empty, and PreparaTallas then shows the no-sizes message.
            cmbtalla.Items.Clear()
            cmbtalla.Text = ""

            retMisDatos = False

            If MyData.Rows.Count > 0 Then
                Dim fila, ncant As Integer
                ncant = MyData.Rows.Count
                Dim aTallas(ncant) As Integer

                Dim anTEx As Integer
                anTEx = 0
                For fila = 0 To ncant - 1 Step 1
                    ' The field text is converted implicitly to Integer. A non-numeric value
                    ' throws, which lands in the Catch and returns False.
                    aTallas(fila) = MyData.Rows(fila).Item("tcftalla").ToString
                Next
                ' The connection is closed before the names are looked up with DevTallaName. The
                ' close after the If covers the path with no rows.
                CN_Close(CoN)


                ' Rows come ordered by tcftalla, so equal IDs are adjacent, and comparing each one
                ' with the previous ID drops repeats. For IDs 3, 3, 5 only the names for 3 and 5
                ' are added. anTEx starts at 0, so an ID of 0 is never added.
                For fila = 0 To ncant - 1 Step 1
                    If anTEx <> aTallas(fila) Then
                        cmbtalla.Items.Add(DevTallaName(aTallas(fila)))
                    End If
                    anTEx = aTallas(fila)
                Next

                retMisDatos = True

            End If

            CN_Close(CoN)


            Return retMisDatos

        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function


    Private Sub cmbcolor1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcolor1.KeyPress
        ' Enter in the color combo moves on to the quantity box.
        If e.KeyChar = Chr(13) Then
            txtcant.Focus()
        End If

    End Sub

    Private Sub cmbcolor1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbcolor1.SelectedIndexChanged

        ' The handler only reacts while the color combo has focus, so changes made from code, such
        ' as ListaColores refilling the items, do not trigger a stock lookup.
        If cmbcolor1.Focused = True Then

        Else
            Exit Sub
        End If

        If cmbcolor1.Text = "" Then
            Exit Sub
        End If

        Dim lidcolor As Integer
        ' The chosen name is mapped back to a color ID for lblidcolor, and lblcolor is painted
        ' with the Win32 color value that eReturnCodeColores returns for that name.
        lidcolor = DevColorID(cmbcolor1.Text)
        lblidcolor.Text = lidcolor

        lblcolor.BackColor = ColorTranslator.FromWin32(eReturnCodeColores(cmbcolor1.Text))


        Dim iinf As New Stock
        lblexiste.Text = iinf.GET_TotalExisteTallaColor(lblcodigoprod.Text, Val(lblidtalla.Text), Val(lblidcolor.Text), False, Val(lblubica.Text))

        ' The label text is compared with 0 through implicit numeric conversion. Quantity entry is
        ' only enabled when the stock is positive.
        If lblexiste.Text > 0 Then
            txtcant.Enabled = True
            txtcant.Focus()
        Else
            txtcant.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Fills cmbcolor1 with the color names of one product and size, in tfccolor order. Unlike
    ''' ListarTallas it neither filters by stock nor removes repeats. It returns True only when at
    ''' least one row came back, but every caller in this class ignores the result.
    ''' </summary>
    Private Function ListaColores(bfind As String, idtalla As Integer) As Boolean

        If Module1.ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            ' Exit Function here returns the default False.
            Exit Function
        End If

        MyData = New DataTable

        MyCommand.Connection = CoN
        ' The size ID is an Integer, so it is joined into the SQL as a number.
        Dim stTock1 As String = "Select tfccolor, tfexiste, tcftalla from tycolorfull where " _
            & "tcfcod =@tcfcod and tcftalla =" & idtalla & " order by tfccolor ASC;"

        MyCommand.CommandText = stTock1
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@tcfcod", bfind)

        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            cmbcolor1.Items.Clear()
            Dim stringCompara As String
            stringCompara = ""

            If MyData.Rows.Count > 0 Then
                Dim auColores(MyData.Rows.Count - 1) As Integer
                Dim fila, alColor As Integer
                For fila = 0 To MyData.Rows.Count - 1 Step 1
                    alColor = MyData.Rows(fila).Item("tfccolor").ToString

                    auColores(fila) = alColor


                Next

                CN_Close(CoN)

                For fila = 0 To UBound(auColores)
                    Dim otColor As Integer
                    otColor = Val(auColores(fila))
                    cmbcolor1.Items.Add(DevColorName(otColor))
                Next

                Return True

            End If
            CN_Close(CoN)
            Return False
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function

    Private Sub cmbtalla_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbtalla.KeyPress
        ' Only digits, backspace, Enter and ASCII letters are let through. Any other key is
        ' replaced with an empty character so it is not typed.
        Select Case Asc(e.KeyChar)
            Case 48 To 57
            Case 8
            Case 13
            Case 65 To 90
            Case 97 To 122

            Case Else
                e.KeyChar = ""

        End Select


        ' Enter runs the same size preparation as picking an item from the list.
        If e.KeyChar = Chr(13) Then
            PreparaTallas()
        End If
    End Sub

    Private Sub cmbtalla_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbtalla.SelectedIndexChanged
        PreparaTallas()
    End Sub


    ''' <summary>
    ''' Runs on every size change and resets everything downstream. It clears the color ID and stock
    ''' and disables quantity and OK, so a quantity left from a previous size cannot be confirmed
    ''' for the new one.
    ''' </summary>
    Private Sub PreparaTallas()

        If cmbtalla.Text = "" Then
            ' Reached when the list is empty or the text has been cleared; the color combo stays
            ' disabled.
            MsgBox("¡No hay tallas disponibles para este producto!", MsgBoxStyle.Exclamation, "Sin Tallas disponibles")
            cmbcolor1.Enabled = False
            Exit Sub
        End If

        Dim alaTalla As Integer
        ' The size key is the first five characters of the uppercased display text, e.g. "mediano"
        ' becomes "MEDIA". That key is then resolved to an ID with DevTallaID.
        lbltalla.Text = Microsoft.VisualBasic.Left(cmbtalla.Text.ToUpper, 5)
        alaTalla = DevTallaID(lbltalla.Text)
        lblidtalla.Text = alaTalla
        lblidcolor.Text = 0
        txtcant.Enabled = False
        txtcant.Text = ""
        btnok.Enabled = False
        lblexiste.Text = 0

        lblcolor.BackColor = SystemColors.Control
        cmbcolor1.Enabled = False
        'al traslado solo llega con la talla, aquí obviamos el color
        If dondeestoyaqui = 2 Then
            ' In mode 2 the color controls are hidden by Load. Colors are still listed, but the
            ' color ID is forced to 0, so the stock shown is for the size with color 0.
            ListaColores(lblcodigoprod.Text, Val(lblidtalla.Text))

            lblidcolor.Text = 0

            Dim iinf As New Stock
            lblexiste.Text = iinf.GET_TotalExisteTallaColor(lblcodigoprod.Text, Val(lblidtalla.Text), Val(lblidcolor.Text), False, Val(lblubica.Text))

            If lblexiste.Text > 0 Then
                txtcant.Enabled = True
                txtcant.Focus()
            Else
                txtcant.Enabled = False
            End If
            ' Focus is requested either way; a disabled box does not take it.
            txtcant.Focus()
        Else
            ' A size key that resolves to ID 0 keeps the color combo disabled.
            If Val(lblidtalla.Text) > 0 Then
                cmbcolor1.Enabled = True
                ListaColores(lblcodigoprod.Text, Val(lblidtalla.Text))
                cmbcolor1.Focus()
                cmbcolor1.Focus()
            Else
                cmbcolor1.Enabled = False
            End If
        End If

    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Txtcant_GotFocus(sender As Object, e As EventArgs) Handles txtcant.GotFocus
        ' Selecting the whole text on entry lets the next keystroke replace the old quantity.
        If txtcant.Text <> "" Then
            txtcant.SelectionStart = 0
            txtcant.SelectionLength = Len(txtcant.Text)
        End If
    End Sub

    Private Sub Txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        ' Only digits, backspace and Enter are allowed, so no decimal point can be typed.
        Select Case Asc(e.KeyChar)
            Case 48 To 57
            Case 8
            Case 13
            Case Else
                e.KeyChar = ""

        End Select

        If e.KeyChar = Chr(13) Then
            ' PerformClick does nothing while btnok is disabled, so Enter only confirms once
            ' Txtcant_TextChanged has enabled it.
            btnok.PerformClick()
        End If


    End Sub

    Private Sub Txtcant_TextChanged(sender As Object, e As EventArgs) Handles txtcant.TextChanged
        ' OK is enabled only for a numeric value greater than zero.
        If IsNumeric(txtcant.Text) Then
            If txtcant.Text > 0 Then
                btnok.Enabled = True
            Else
                btnok.Enabled = False
            End If
        Else
            btnok.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Branches on lblci (the ci given to PrepararAmbiente) from 1 to 5; any other value does
    ''' nothing and leaves the form open. Each branch validates the quantity, writes the size ID,
    ''' color ID and quantity to another form's default instance, and closes this one.
    ''' </summary>
    Private Sub btnok_Click(sender As Object, e As EventArgs) Handles btnok.Click
        If Not IsNumeric(txtcant.Text) Then
            txtcant.Text = 0
        End If
        ' The text is compared with 0 through implicit conversion; a non-numeric entry was turned
        ' into 0 just above.
        If txtcant.Text <= 0 Then
            Exit Sub
        End If

        ' For ci 1 the quantity may exceed neither the stock of the chosen size and color
        ' (lblexiste) nor the caller's total (lblquanty). With lblexiste 4 and lblquanty 10, a
        ' quantity of 6 fails the first check.
        If lblci.Text = 1 Then
            '   VENTA
            If CDbl(txtcant.Text) > CDbl(lblexiste.Text) Then
                MsgBox("¡Cantidad Superior la existente para Color(" & lblexiste.Text & ")!", MsgBoxStyle.Exclamation, "Existencia Inferior")
                txtcant.Focus()
                Exit Sub
            End If
            If CDbl(txtcant.Text) > CDbl(lblquanty.Text) Then
                MsgBox("¡Cantidad Superior a la disponible total de tallas (" & lblquanty.Text & ")!", MsgBoxStyle.Exclamation, "Existencia de Ubicación")
                txtcant.Focus()
                Exit Sub
            End If

            ventas.lbllatalla.Text = lblidtalla.Text
            ventas.lblelcolor.Text = lblidcolor.Text
            ventas.txtcant.Text = txtcant.Text

            Me.Close()
            Me.Dispose()

        ElseIf lblci.Text = 2 Then
            '   AJUSTE
            Dim saco As Short
            ' saco starts at 1 and becomes 0 only for "Salida" once both stock checks pass. It is
            ' passed to ADDFilaAjuste as the third argument.
            saco = 1

            ' Only the "Salida" type is checked against stock here; other adjustment types skip
            ' both checks.
            If AjustesAll.cmbtipoajuste.Text = "Salida" Then
                If CDbl(txtcant.Text) > CDbl(lblexiste.Text) Then
                    MsgBox("¡Cantidad Superior la existente para Color(" & lblexiste.Text & ")!", MsgBoxStyle.Exclamation, "Existencia Inferior")
                    txtcant.Focus()
                    Exit Sub
                End If
                If CDbl(txtcant.Text) > CDbl(lblquanty.Text) Then
                    MsgBox("¡Cantidad Superior a la disponible total de tallas (" & lblquanty.Text & ")!", MsgBoxStyle.Exclamation, "Existencia de Ubicación")
                    txtcant.Focus()
                    Exit Sub
                End If
                saco = 0


            End If


            ' When the size and color are already in the adjustment list, the user is warned and
            ' asked to confirm. Two more limits then apply, based on AjustesAll.lbltotaltyc.
            If AjustesAll.ComprobarElCodigOTyC(lblcodigoprod.Text, lblidtalla.Text, lblidcolor.Text, AjustesAll.cmbtipoajuste.Text, AjustesAll.dbajuste) = True Then
                MsgBox("¡Ya está agregada esta Talla y Color en el Listado de Ajustes!", MsgBoxStyle.Exclamation, "Ajustes")
                txtcant.Focus()
                Dim spreg As Short

                'pregunta para ver si ok
                spreg = MsgBox("¿Desea incluir esta talla o color nuevamente a pesar de que ya existe en el listado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Talla o Color ya existente")
                If spreg = vbNo Then
                    Exit Sub
                End If

                If CDbl(txtcant.Text) > CDbl(AjustesAll.lbltotaltyc.Text) Then
                    MsgBox("¡La Cantidad es Superior a las existencias registradas!", MsgBoxStyle.Exclamation, "Existencia Inferior")
                    txtcant.Focus()
                    Exit Sub
                End If


                Dim saldo1 As Double
                ' saldo1 is what is left after what is already listed. With lblquanty 10 and
                ' lbltotaltyc 7, saldo1 is 3, so a quantity of 4 is rejected and 3 is accepted.
                saldo1 = CDbl(lblquanty.Text) - CDbl(AjustesAll.lbltotaltyc.Text)
                If txtcant.Text > saldo1 Then
                    MsgBox("¡Hey, ya hay " & AjustesAll.lbltotallote.Text & " Productos registrados para ajustar de este Lote, no puedes agregar esta cantidad!", MsgBoxStyle.Exclamation, "Cantidad de Ajuste supera la existencia")
                    Exit Sub
                End If

            End If

            ' Val turns the label text into numbers before it is written to AjustesAll. Both
            ' labels are set before ADDFilaAjuste is called.
            AjustesAll.lbllATALLA.Text = Val(lblidtalla.Text)
            AjustesAll.lblelcolor.Text = Val(lblidcolor.Text)
            AjustesAll.ADDFilaAjuste(txtcant.Text, lblquanty.Text, saco)

            Me.Close()
            Me.Dispose()


        ElseIf lblci.Text = 3 Then
            '   TRaslado
            If CDbl(txtcant.Text) > CDbl(lblexiste.Text) Then
                ' ci 3 uses the same two stock limits as a sale, then the same duplicate check and
                ' remaining-balance rule as adjustments, against Traslados.DbTrasl.
                MsgBox("¡Cantidad Superior la existente para Color(" & lblexiste.Text & ")!", MsgBoxStyle.Exclamation, "Existencia Inferior")
                txtcant.Focus()
                Exit Sub
            End If
            If CDbl(txtcant.Text) > CDbl(lblquanty.Text) Then
                MsgBox("¡Cantidad Superior a la disponible total de tallas (" & lblquanty.Text & ")!", MsgBoxStyle.Exclamation, "Existencia de Ubicación")
                txtcant.Focus()
                Exit Sub
            End If

            If Traslados.ComprobarCodigOTyC(lblcodigoprod.Text, lblidtalla.Text, lblidcolor.Text, Traslados.DbTrasl) = True Then
                MsgBox("¡Ya está agregada esta Talla y Color en el Listado de Traslados!", MsgBoxStyle.Exclamation, "Traslados")
                txtcant.Focus()
                Dim spreg As Short

                'pregunta para ver si ok
                spreg = MsgBox("¿Desea incluir esta talla o color nuevamente a pesar de que ya existe en el listado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Talla o Color ya existente")
                If spreg = vbNo Then
                    Exit Sub
                End If

                If CDbl(txtcant.Text) > CDbl(Traslados.lbltotaltyc.Text) Then
                    MsgBox("¡La Cantidad es Superior a las existencias registradas!", MsgBoxStyle.Exclamation, "Existencia Inferior")
                    txtcant.Focus()
                    Exit Sub
                End If


                Dim saldo1 As Double
                saldo1 = CDbl(lblquanty.Text) - CDbl(Traslados.lbltotaltyc.Text)
                If txtcant.Text > saldo1 Then
                    MsgBox("¡Hey, ya hay " & Traslados.lbltotaltyc.Text & " Productos registrados en el traslado, no puedes agregar esta cantidad!", MsgBoxStyle.Exclamation, "Cantidad de Ajuste supera la existencia")
                    Exit Sub
                End If

            End If

            Traslados.lbllATALLA.Text = Val(lblidtalla.Text)
            Traslados.lblelcolor.Text = Val(lblidcolor.Text)
            ' ADDFilaTraslado receives only the quantity and lblquanty; no saco flag is passed.
            Traslados.ADDFilaTraslado(txtcant.Text, lblquanty.Text)

            Me.Close()
            Me.Dispose()

        ElseIf lblci.Text = 4 Then
            '   Presupuestos
            If CDbl(txtcant.Text) > CDbl(lblexiste.Text) Then
                MsgBox("¡Cantidad Superior la existente para Color(" & lblexiste.Text & ")!", MsgBoxStyle.Exclamation, "Existencia Inferior")
                txtcant.Focus()
                Exit Sub
            End If
            If CDbl(txtcant.Text) > CDbl(lblquanty.Text) Then
                MsgBox("¡Cantidad Superior a la disponible total de tallas (" & lblquanty.Text & ")!", MsgBoxStyle.Exclamation, "Existencia de Ubicación")
                txtcant.Focus()
                Exit Sub
            End If

            ' ci 4 applies the sale limits and then fills the quantity text box of Presupuestos.
            Presupuestos.lbllatalla.Text = lblidtalla.Text
            Presupuestos.lblelcolor.Text = lblidcolor.Text
            Presupuestos.txtcant.Text = txtcant.Text

            Me.Close()
            Me.Dispose()

        ElseIf lblci.Text = 5 Then

            '   Pedidos Remotos
            If CDbl(txtcant.Text) > CDbl(lblexiste.Text) Then
                MsgBox("¡Cantidad Superior la existente para Color(" & lblexiste.Text & ")!", MsgBoxStyle.Exclamation, "Existencia Inferior")
                txtcant.Focus()
                Exit Sub
            End If
            If CDbl(txtcant.Text) > CDbl(lblquanty.Text) Then
                MsgBox("¡Cantidad Superior a la disponible total de tallas (" & lblquanty.Text & ")!", MsgBoxStyle.Exclamation, "Existencia de Ubicación")
                txtcant.Focus()
                Exit Sub
            End If


            ' ci 5 applies the same limits but writes the quantity to the LblCant label of
            ' PedidosRemotos.
            PedidosRemotos.lbllatalla.Text = lblidtalla.Text
            PedidosRemotos.lblelcolor.Text = lblidcolor.Text
            PedidosRemotos.LblCant.Text = txtcant.Text

            Me.Close()
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Mode 1 keeps the default layout. Mode 2 hides the color controls and widens the size combo
    ''' to 252. Mode 3 hides the size controls, moves the color controls into their place and loads
    ''' the colors at once.
    ''' </summary>
    Private Sub Tallysell_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblcodigoprod.ForeColor = MyColorDordaBex
        lblcodigoprod.BackColor = Color.White
        lblnameprod.BackColor = MyColorDordaBex

        If dondeestoyaqui = 1 Then


        ElseIf dondeestoyaqui = 2 Then
            Label6.Visible = False
            cmbcolor1.Enabled = False
            cmbcolor1.Visible = False
            cmbtalla.Width = 252

            lblcolor.Visible = False
            Label4.Visible = False

        ElseIf dondeestoyaqui = 3 Then
            Label3.Visible = False
            cmbtalla.Enabled = False
            cmbtalla.Visible = False
            Label1.Visible = False
            lbltalla.Visible = False

            'acomocar
            Label4.Left = Label1.Left
            lblcolor.Left = lbltalla.Left

            Label6.Left = Label3.Left
            cmbcolor1.Left = cmbtalla.Left
            cmbcolor1.Width = 252

            ' The size combo is hidden in mode 3, so PreparaTallas is not reached from it, and the
            ' size ID used here is Val of lblidtalla's text at load time.
            ListaColores(lblcodigoprod.Text, Val(lblidtalla.Text))

            ' With no colors there is nothing to pick, so focus goes to the exit button.
            If cmbcolor1.Items.Count > 0 Then
                cmbcolor1.Enabled = True
                cmbcolor1.Focus()
            Else
                btnexit.Focus()
            End If

        End If


    End Sub
End Class
