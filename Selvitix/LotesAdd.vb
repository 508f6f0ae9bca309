''' <summary>
''' Picks a batch of one product and hands the chosen quantity to the sales, adjustment, transfer,
''' quote or web order screen, depending on the window title.
''' </summary>
Public Class LotesAdd
    Dim Loedita As Short
    ''' <summary>
    ''' Grid index of the batch picked in LaAccion; Btnadd_Click removes this row after adding it to
    ''' an adjustment or transfer.
    ''' </summary>
    Dim Slrow As Integer
    ''' <summary>
    ''' Currency code whose internal exchange rate is applied first when converting each batch price
    ''' in SeachLotes.
    ''' </summary>
    Dim Nmonedalocal As Short
    ''' <summary>
    ''' Target currency for batch prices; when above zero, SeachLotes converts the price down with
    ''' this currency's rate and labels the price column with it.
    ''' </summary>
    Dim MonedadeOrigen As Short = 0
    ''' <summary>
    ''' When True, batches with zero or negative stock are left out of the grid. It is set for every
    ''' mode except adjustments.
    ''' </summary>
    Dim Soloexist As Boolean = False
    Private Sub LotesAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblnombreproducto.BackColor = MyColorDordaBex
    End Sub
    ''' <summary>
    ''' The form disposes itself on closing, so each use needs a new instance before
    ''' PrepararEntornosLoad is called.
    ''' </summary>
    Private Sub LotesAdd_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dispose()
    End Sub
    ''' <summary>
    ''' Resets the selection labels and quantity box after a picked row is removed, so no stale
    ''' batch can be added again.
    ''' </summary>
    Private Sub LocalClear()
        lbllote.Text = ""
        lbldate.Text = ""
        lblpreciolote.Text = 0
        lblexitencialote.Text = 0
        txtexist.Text = ""
    End Sub
    ''' <summary>
    ''' Sets up the form for one product and returns whether its batch query found rows. The ci
    ''' value (1 sales, 2 adjustments, 3 transfers, 4 quotes, 5 remote orders) sets the window
    ''' title, and Btnadd_Click later compares that exact title to pick the target screen. So the
    ''' titles here and the strings there must stay identical. The value lubica selects which
    ''' per-location stock column is read.
    ''' </summary>
    Friend Function PrepararEntornosLoad(ci As Short, idlote As String, Nproducto As String, NmonedaOrigen As Short, nmoneda As Integer, lubica As Short) As Boolean
        lblncode.Text = idlote
        lblnombreproducto.Text = Nproducto
        Nmonedalocal = nmoneda
        lblubica.Text = lubica
        MonedadeOrigen = NmonedaOrigen
        ' Only the adjustments branch leaves Soloexist untouched, so adjustments also list batches
        ' with no stock.
        If ci = 1 Then
            Text = "Inventario por Lotes - Ventas"
            Soloexist = True
            dblote.Focus()
        ElseIf ci = 2 Then
            Text = "Inventario por Lotes - Ajustes"
            dblote.Focus()
        ElseIf ci = 3 Then
            Text = "Inventario por Lotes - Traslados"
            Soloexist = True
            dblote.Focus()
        ElseIf ci = 4 Then
            Text = "Inventario por Lotes - Presupuestos"
            Soloexist = True
            dblote.Focus()
        ElseIf ci = 5 Then
            Text = "Pedidos Remotos por Lotes - Pedidos"
            Soloexist = True
            dblote.Focus()
        End If
        If SeachLotes(idlote) Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Opens the connection, rebuilds the four grid columns and loads every batch row for the
    ''' product code. It fills the grid, then totals it. It returns False on a connection failure or
    ''' an exception. It returns True whenever the query returned rows, even if all of them were
    ''' filtered out.
    ''' </summary>
    Private Function SeachLotes(bfind As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        Dim Smoneda As String = DevMonedaSTR(MonedadeOrigen)
        dblote.Columns.Clear()
        dblote.Columns.Add(0, "N. Lote")
        dblote.Columns.Add(1, "Fecha")
        dblote.Columns.Add(2, "Existencia")
        dblote.Columns.Add(3, "Precio " + Smoneda)
        dblote.Columns(0).Width = 220
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The query reads the general stock column lexiste plus per-location columns lexiste1 to
        ' lexiste10, so the location number can pick a column by name.
        Dim Squerycat As String = "Select lpcombo,lpvence,lexiste,lexiste1,lexiste2,lexiste3,lexiste4,lexiste5,lexiste6,lexiste7,lexiste8,lexiste9,lexiste10,lpprecio from Lotes where lpcode =@lpcode;"
        MyCommand.CommandText = Squerycat
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@lpcode", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            dblote.Rows.Clear()
            lbllotes.Text = 0
            lbltodos.Text = 0
            Dim SHaylotes As Boolean = False
            If MyData.Rows.Count > 0 Then
                Dim x As Integer
                For x = 0 To MyData.Rows.Count - 1
                    Dim Incluirfila As Boolean = True : Dim Lexist As Double
                    Lexist = MyData.Rows(x).Item("lexiste").ToString
                    ' A location above zero replaces the general stock; for example, lblubica 3
                    ' reads column lexiste3, while 0 keeps lexiste.
                    If Val(lblubica.Text) > 0 Then
                        Lexist = MyData.Rows(x).Item("lexiste" + Val(lblubica.Text).ToString).ToString
                    End If
                    Dim dprecio As Double = 0
                    ' A missing or non-numeric price is treated as 0 rather than failing the
                    ' conversion.
                    If IsNumeric(MyData.Rows(x).Item("lpprecio").ToString) Then dprecio = MyData.Rows(x).Item("lpprecio").ToString
                    ' The price is passed through PriceInDifMoneyUPS with the rate looked up for
                    ' Nmonedalocal, then, if an origin currency is set, through
                    ' PriceInDifMoneyDownS with that currency's rate.
                    Dim dprecioOUT As Double = PriceInDifMoneyUPS(dprecio, DevMonedaValorcambioInternaDBL(DevMonedaSTR(Nmonedalocal)))
                    If MonedadeOrigen > 0 Then dprecioOUT = PriceInDifMoneyDownS(dprecioOUT, DevMonedaValorcambioInternaDBL(DevMonedaSTR(MonedadeOrigen)))
                    ' For example, a batch with stock 0 is hidden in sales mode but shown in
                    ' adjustments mode.
                    If Lexist <= 0 And Soloexist = True Then Incluirfila = False
                    If Incluirfila Then dblote.Rows.Add(MyData.Rows(x).Item("lpcombo").ToString, FechaFormatedCustomFromYMD(MyData.Rows(x).Item("lpvence").ToString), Lexist, My_Formati(dprecioOUT, DecTot, 1))
                Next
                ' This counts the rows shown after filtering, not the rows the query returned.
                lbllotes.Text = dblote.RowCount
                SHaylotes = True
            End If
            CN_Close(CoN)
            ' Totals run after the connection closes because they read only the grid.
            SumarLotes()
            Return SHaylotes
        Catch ex As Exception
            ' Parameters are cleared and the connection closed here too, so the shared command and
            ' connection are reusable after a failure.
            MyCommand.Parameters.Clear()
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Adds the stock column of the visible rows; for example, batches holding 5 and 2.5 show a
    ''' total of 7.5.
    ''' </summary>
    Private Sub SumarLotes()
        Dim dt As Double = 0
        For x = 0 To dblote.Rows.Count - 1
            dt += dblote.Item(2, x).Value
        Next
        lbltodos.Text = dt
    End Sub
    ''' <summary>
    ''' Both mouse clicks and key releases refresh the selection, so moving with the arrow keys also
    ''' updates the detail labels.
    ''' </summary>
    Private Sub Dblote_Click(sender As Object, e As EventArgs) Handles dblote.Click
        LaAccion()
    End Sub

    Private Sub Dblote_KeyUp(sender As Object, e As KeyEventArgs) Handles dblote.KeyUp
        LaAccion()
    End Sub
    ''' <summary>
    ''' Copies the current row into the detail labels, then enables the quantity box and add button.
    ''' Btnadd_Click reads these labels, not the grid.
    ''' </summary>
    Private Sub LaAccion()
        If dblote.RowCount = 0 Then Exit Sub
        Slrow = dblote.CurrentRow.Index
        lbllote.Text = dblote.Item(0, Slrow).Value
        lbldate.Text = dblote.Item(1, Slrow).Value
        lblexitencialote.Text = CDbl(dblote.Item(2, Slrow).Value)
        lblpreciolote.Text = My_Formati(dblote.Item(3, Slrow).Value, DecTot, 1)
        btnadd.Enabled = True
        txtexist.Enabled = True
        txtexist.Focus()
    End Sub

    Private Sub btnexit_Click(sender As Object, e As EventArgs) Handles btnexit.Click
        Close()
    End Sub
    ''' <summary>
    ''' Validates the quantity against the picked batch and sends it to the screen matching the
    ''' window title. Sales, quotes and remote orders close the form after one batch. Adjustments
    ''' and transfers stay open while batches remain.
    ''' </summary>
    Private Sub Btnadd_Click(sender As Object, e As EventArgs) Handles btnadd.Click

        ' Text that is not numeric becomes 0, so the missing-quantity message appears instead of a
        ' conversion error.
        If Not IsNumeric(txtexist.Text) Then txtexist.Text = 0
        If CDbl(txtexist.Text) <= 0 Then
            MsgBox("¡No has definido la cantidad!", vbExclamation, "Falta la cantidad")
        ElseIf Text = "Inventario por Lotes - Ventas" Then
            ' For example, with batch stock 10, a quantity of 12 is refused and focus returns to
            ' the box.
            If CDbl(txtexist.Text) > CDbl(lblexitencialote.Text) Then
                MsgBox("¡La Cantidad es Superior al Lote seleccionado!", vbExclamation, "Existencia Inferior")
                txtexist.Focus()
            Else
                ventas.lblnlote.Text = lbllote.Text
                ventas.lblfechalote.Text = lbldate.Text
                ventas.txtcant.Text = txtexist.Text
                ' The sales price is overwritten only for a positive batch price, so a zero-priced
                ' batch keeps the price already on the sales screen.
                If CDbl(lblpreciolote.Text) > 0 Then
                    Dim dprecio As Double = CDbl(lblpreciolote.Text)
                    ventas.txtprecio.Text = My_Formati(dprecio, DecTot, 1)
                End If
                Close()
                Dispose()
            End If

        ElseIf Text = "Inventario por Lotes - Ajustes" Then

            ' Exits ("Salida") get type 0 and must fit within the batch stock; any other
            ' adjustment type gets 1 and is not capped by stock.
            Dim tipoAjuste As Short = 1
            If AjustesAll.cmbtipoajuste.Text = "Salida" Then
                If CDbl(txtexist.Text) > CDbl(lblexitencialote.Text) Then
                    MsgBox("¡La Cantidad es Superior al Lote seleccionado!", vbExclamation, "Existencia Inferior")
                    txtexist.Focus()
                    Exit Sub
                End If
                tipoAjuste = 0
            End If
            ' When the batch is already in the adjustment list, the user may add it again. The new
            ' quantity must then also fit within what the list leaves available.
            If AjustesAll.ComprobarElCodigoYloteinList(lblncode.Text, lbllote.Text, AjustesAll.cmbtipoajuste.Text, AjustesAll.dbajuste) Then
                MsgBox("¡Ya está agregado este Número de Lote en el Listado de Ajustes!", vbExclamation, "Ajustes")
                txtexist.Focus()
                Dim mb8 As Short
                mb8 = MsgBox("¿Desea incluir el producto nuevamente a pesar de que ya existe?", vbQuestion + vbYesNo, "Lote existente")
                If mb8 = vbNo Then
                    Exit Sub
                Else

                    If CDbl(txtexist.Text) > CDbl(AjustesAll.lbltotallote.Text) Then
                        MsgBox("¡La Cantidad es Superior al Lote seleccionado!", vbExclamation, "Existencia Inferior")
                        txtexist.Focus()
                        Exit Sub
                    End If

                    ' Available quantity is the batch stock minus the quantity already listed; for
                    ' example, stock 10 with 6 listed allows at most 4 more.
                    Dim DDisp As Double = CDbl(lblexitencialote.Text) - CDbl(AjustesAll.lbltotallote.Text)
                    If CDbl(txtexist.Text) > DDisp Then
                        MsgBox("¡Hey, ya hay " + AjustesAll.lbltotallote.Text + " Productos registrados para ajustar de este Lote, no puedes agregar esta cantidad!", vbExclamation, "Cantidad de Ajuste supera la existencia")
                        Exit Sub
                    End If
                End If
            End If

            AjustesAll.lblnlote.Text = lbllote.Text
            AjustesAll.lblfechalote.Text = lbldate.Text
            AjustesAll.ADDFilaAjuste(txtexist.Text, lblexitencialote.Text, tipoAjuste)
            ' Removing the added row stops the same batch being picked twice in this session. When
            ' it was the last row, the form closes instead.
            If dblote.RowCount > 1 Then
                dblote.Rows.RemoveAt(Slrow)
                LocalClear()
                dblote.Focus()
            Else
                Close()
                Dispose()
            End If
        ElseIf Text = "Inventario por Lotes - Traslados" Then
            If CDbl(txtexist.Text) > CDbl(lblexitencialote.Text) Then
                MsgBox("¡La Cantidad es Superior al Lote seleccionado!", vbExclamation, "Existencia Inferior")
                txtexist.Focus()
            Else
                ' Duplicate batches in the transfer list follow the same confirm-then-limit rule
                ' as adjustments.
                If Traslados.ComprobarCodigOylote(lblncode.Text, lbllote.Text, Traslados.DbTrasl) Then
                    MsgBox("¡Ya está agregado este Número de Lote en el Listado de Traslados!", vbExclamation, "Traslados")
                    txtexist.Focus()
                    Dim mb8 As Short
                    mb8 = MsgBox("¿Desea incluir el producto nuevamente a pesar de que ya existe?", vbQuestion + vbYesNo, "Lote existente")
                    If mb8 = vbNo Then
                        Exit Sub
                    Else

                        If CDbl(txtexist.Text) > CDbl(Traslados.lbltotallote.Text) Then
                            MsgBox("¡La Cantidad es Superior al Lote seleccionado!", vbExclamation, "Existencia Inferior")
                            txtexist.Focus()
                            Exit Sub
                        End If

                        ' For example, stock 8 with 5 already listed for transfer leaves 3
                        ' available.
                        Dim DDisp As Double = CDbl(lblexitencialote.Text) - CDbl(Traslados.lbltotallote.Text)
                        If CDbl(txtexist.Text) > DDisp Then
                            MsgBox("¡Hey, ya hay " + Traslados.lbltotallote.Text + " Productos registrados para trasladar de este Lote, no puedes agregar esta cantidad!", vbExclamation, "Cantidad a trasladar supera la existencia")
                            Exit Sub
                        End If

                    End If
                End If

                Traslados.lblnlote.Text = lbllote.Text
                Traslados.lblfechalote.Text = lbldate.Text
                Traslados.ADDFilaTraslado(txtexist.Text, lblexitencialote.Text)
                If dblote.RowCount > 1 Then
                    dblote.Rows.RemoveAt(Slrow)
                    LocalClear()
                    dblote.Focus()
                Else
                    Close()
                    Dispose()
                End If
            End If
        ElseIf Text = "Inventario por Lotes - Presupuestos" Then
            ' Quotes follow the same rules as sales, including keeping the existing price when the
            ' batch price is not positive.
            If CDbl(txtexist.Text) > CDbl(lblexitencialote.Text) Then
                MsgBox("¡La Cantidad es Superior al Lote seleccionado!", vbExclamation, "Existencia Inferior")
                txtexist.Focus()
            Else
                Presupuestos.lblnlote.Text = lbllote.Text
                Presupuestos.lblfechalote.Text = lbldate.Text
                Presupuestos.txtcant.Text = txtexist.Text
                If CDbl(lblpreciolote.Text) > 0 Then
                    Dim dprecio As Double = CDbl(lblpreciolote.Text)
                    Presupuestos.txtprecio.Text = My_Formati(dprecio, DecTot, 1)
                End If
                Close()
                Dispose()
            End If
        ElseIf Text = "Pedidos Remotos por Lotes - Pedidos" Then
            ' Remote orders receive only the batch, date and quantity; no price is passed on.
            If CDbl(txtexist.Text) > CDbl(lblexitencialote.Text) Then
                MsgBox("¡La Cantidad es Superior al Lote seleccionado!", vbExclamation, "Existencia Inferior")
                txtexist.Focus()
            Else
                PedidosRemotos.lblnlote.Text = lbllote.Text
                PedidosRemotos.lblfechalote.Text = lbldate.Text
                PedidosRemotos.LblCant.Text = txtexist.Text
                Close()
                Dispose()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only digits, Backspace and Enter are kept; every other key, including a decimal separator,
    ''' is discarded, so typed quantities are whole numbers.
    ''' </summary>
    Private Sub Txtexist_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtexist.KeyPress
        Dim tecla As Char = e.KeyChar
        If Not (Not (tecla >= "0"c AndAlso tecla <= "9"c) AndAlso tecla <> ControlChars.Back) OrElse tecla = ControlChars.Cr Then
        Else
            e.KeyChar = ""
        End If
        ' Enter submits the quantity as if the add button were clicked.
        If e.KeyChar = Chr(13) Then btnadd.PerformClick()
    End Sub

    ''' <summary>
    ''' Focus is set again once the form is visible, since the focus call in PrepararEntornosLoad
    ''' may run before the form is shown.
    ''' </summary>
    Private Sub LotesAdd_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        dblote.Focus()
    End Sub
End Class
