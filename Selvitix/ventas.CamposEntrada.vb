' Handles keyboard entry of items on the sales form: a search box, price, quantity and packaging
' fields, and the form's close path. Enter in the search box sends the text to service lookup,
' scale-label or ticket handling, or product lookup. It then moves focus to the first enabled
' field among price, packaging and quantity. Enter in any of those fields calls ProMaked(False),
' so every entry route ends in the same commit. Closing either blocks, saves the pending order or
' updates it, then stores local settings and the grid and resets the customer display.
Imports Selvitix.ModMain
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Linq
Imports ZXing
Partial Public Class ventas
    Inherits System.Windows.Forms.Form

    Private Sub SalirToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Closing with rows in db1 is refused outright in any mode other than plain "Ventas". In that
    ''' mode, answering No to the save question cancels the close instead of discarding the rows.
    ''' </summary>
    Private Sub ventas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Main.UpdateHeres()
        If db1.Rows.Count > 0 Then
            If Text <> "Ventas" Then
                MsgBox("¡Actualmente se está realizando un(a) " & Text & ", Devuelva todos los productos si desea salir!", MsgBoxStyle.Exclamation, "Función deshabilitada")
                e.Cancel = True
                Return
            End If

            Dim i As String
            i = MsgBox("¿Desea guardar el pedido actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Pedidos")
            ' And binds tighter than Or, so this reads (required And no RIF) Or (required And no
            ' client name). The save question has already been asked by this point.
            If exigeClienteVentas And TxtRif.Text = "" Or exigeClienteVentas And LblNcliente.Text = "" Then
                MsgBox("¡Debe especificar un Cliente para continuar!", MsgBoxStyle.Exclamation, "Datos imcompletos")
                TxtRif.Focus()
                e.Cancel = True
                Return
            End If
            If i = vbNo Then
                e.Cancel = True
                Return
            End If
            ' HrespA is reset before the save click so that, if it is still False afterwards, the
            ' close is cancelled and the order stays open.
            If yessavepedid = True Then
                HrespA = False
            End If

            GuardarPedidoToolStripMenuItem.PerformClick()

            If yessavepedid = True And HrespA = False Then
                e.Cancel = True
                Return
            End If
            e.Cancel = False
        Else
            ' With an empty grid, an order number still on the label is passed to
            ' ActualizarPedidosTodos with zeros and empty strings, plus the cash date, upper-cased
            ' user and currency.
            If Val(lblpedido.Text) <> 0 Then
                ActualizarPedidosTodos(Val(lblpedido.Text), 0, Main.LblFecaja.Text, 0, YoSoy.ToUpper, 0, "", "", "", "", "", 0, 0, 0, "", "", lblmoneda.Text, "", "", "", "", "", 0)
            End If


            If Text = "Ventas por Apartados" Then
                Clientes.Show()
            End If

        End If
        LocalSaveConf()
        LocalSaveGrid()
        EscribeInVisorPublicity(False, "", "", "")


        ' Reached by every path that was not cancelled above, after local settings and grid are
        ' written.
        Me.Dispose()
    End Sub

    Private Sub Txtsearch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Only Enter starts a search. Text is trimmed and single quotes are stripped before any
        ' lookup sees it.
        If e.KeyChar <> Chr(13) Then
            Return
        End If
        txtsearch.Text = Replace(Trim(txtsearch.Text), "'", "")
        If txtsearch.Text = "" Then Return


        ' Services use their own lookup and skip the packaging field in the focus chain. With no
        ' editable field and a found item, quantity 1 is entered through EmularQuanty.
        If lbltipe1.Text = "Servicios" Then
            If BuscaPorinServicios(txtsearch.Text) = False Then
                Return
            Else


                If txtprecio.Enabled = True Then
                    txtprecio.Focus()
                Else
                    If txtcant.Enabled = True Then
                        txtcant.Focus()
                    Else
                        If lblfind.Text <> Nothing Then
                            txtcant.Text = 1
                            EmularQuanty()
                        End If
                    End If

                End If
            End If
        Else

            ' A forced mode of 1 treats any input as a scale label and 2 as a ticket. Both reject
            ' text shorter than 12 characters.
            If ComoBuscoAqui = 1 Then

                If Len(txtsearch.Text) < 12 Then
                    MsgBox("El Código de Etiqueta Especificada debe tener 13 digitos", MsgBoxStyle.Exclamation, "Lectura Inválida")
                    Return
                End If

                ActuaLaBalanza()
                Return
            ElseIf ComoBuscoAqui = 2 Then

                If Len(txtsearch.Text) < 12 Then
                    MsgBox("El Código de Ticket Especificado debe tener 13 digitos", MsgBoxStyle.Exclamation, "Lectura Inválida")
                    Return
                End If

                ticketinf.ShowDialog()
                Return
            End If

            ' Automatic scale-label detection: with a code longer than 12 characters, the numeric
            ' value of its first two characters is compared to the configured prefix. For example,
            ' if HValorcheckBalC is 20, then "2012345678901" gives Left "20", Val 20, and goes to
            ' ActuaLaBalanza.
            If hCodiBool And HcheckBalC = True Then
                If Len(txtsearch.Text) > 12 Then
                    Dim vañidno As String = Microsoft.VisualBasic.Left(txtsearch.Text, 2)
                    If IsNumeric(vañidno) Then
                        If Val(vañidno) = HValorcheckBalC Then
                            ActuaLaBalanza()
                            Return
                        End If
                    End If
                End If
            End If

            ' Same prefix test as above, but a match opens the ticket dialog using
            ' HValorcheckBalB.
            If Hbaldesglose And HcheckBalB = True Then
                If Len(txtsearch.Text) > 12 Then
                    Dim vañidno As String = Microsoft.VisualBasic.Left(txtsearch.Text, 2)
                    If IsNumeric(vañidno) Then
                        If Val(vañidno) = HValorcheckBalB Then
                            ticketinf.ShowDialog()
                            Return
                        End If
                    End If
                End If
            End If


            ' When the label shows "Ref...", mode 1 searches by reference as well as by product.
            If Label32.Text = "Ref..." Then
                If BuscaPorProductos(txtsearch.Text, 1) = False Then  ' Busca Por referencia  y Como un Producto 
                    Return
                End If
            Else
                If BuscaPorProductos(txtsearch.Text, 0) = False Then   'Busca como un producto 
                    Return
                End If
            End If

            ' Focus goes to the first enabled field. If none is enabled, the line is committed at
            ' once.
            If txtprecio.Enabled = True Then
                txtprecio.Focus()
            Else
                If cmbempaque.Enabled = True Then
                    cmbempaque.Focus()
                Else
                    If txtcant.Enabled = True Then
                        txtcant.Focus()
                    Else
                        Call ProMaked(False)
                    End If

                End If

            End If



        End If
    End Sub
    Private Sub Txtcant_GotFocus(sender As Object, e As System.EventArgs) Handles txtcant.GotFocus
        If txtcant.Text <> "" Then
            txtcant.SelectionStart = 0
            txtcant.SelectionLength = Len(txtcant.Text)
        End If
        If txtcant.Enabled = True Then txtcant.BackColor = Color.LightGreen
    End Sub
    Private Sub Txtcant_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtcant.KeyPress
        ' Base unit DevUniMedidaStr(0) accepts only backspace (8), Enter (13) and digits. Other
        ' units also allow comma and period after Cambiadecimales maps them to the decimal mark.
        If lbltipounidad.Text = DevUniMedidaStr(0) Then
            Select Case AscW(e.KeyChar)
                Case 8, 13, 48 To 57
                Case Else
                    e.KeyChar = ""

            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case AscW(e.KeyChar)
                Case 8, 13, 44, 46, 48 To 57
                Case Else
                    e.KeyChar = ""

            End Select
        End If
        ' Enter commits the line even though the filter above left it in place.
        If (e.KeyChar = Chr(13)) Then
            Call ProMaked(False)
        End If

    End Sub
    Private Sub Txtprecio_GotFocus(sender As Object, e As System.EventArgs) Handles txtprecio.GotFocus
        If txtprecio.Enabled = True Then
            txtprecio.BackColor = Color.LightGreen
            If IsNumeric(txtprecio.Text) Then
                ' Passing through CDbl turns displayed text into a plain number for editing.
                txtprecio.Text = CDbl(txtprecio.Text)
            End If
        End If

    End Sub
    Private Sub Txtprecio_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtprecio.KeyPress
        ' Without EditandoPrecioN only Enter passes, so the price cannot be typed but Enter still
        ' commits.
        If EditandoPrecioN Then
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case AscW(e.KeyChar)
                Case 8, 13, 44, 46, 48 To 57
                Case Else
                    e.KeyChar = ""

            End Select
        Else
            Select Case AscW(e.KeyChar)
                Case 13
                Case Else
                    e.KeyChar = ""

            End Select
        End If


        If (e.KeyChar = Chr(13)) Then
            Call ProMaked(False)
        End If
    End Sub
    Private Sub cmbempaque_GotFocus(sender As Object, e As System.EventArgs) Handles cmbempaque.GotFocus
        If cmbempaque.Enabled = True Then cmbempaque.BackColor = Color.LightGreen
    End Sub
    Private Sub cmbempaque_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles cmbempaque.KeyPress
        ' Typing is blocked, leaving selection to the list while Enter commits.
        Select Case AscW(e.KeyChar)
            Case 13
            Case Else
                e.KeyChar = ""

        End Select

        If (e.KeyChar = Chr(13)) Then
            Call ProMaked(False)
        End If
    End Sub
    Private Sub cmbempaque_LostFocus(sender As Object, e As System.EventArgs) Handles cmbempaque.LostFocus
        If cmbempaque.Enabled = True Then cmbempaque.BackColor = System.Drawing.SystemColors.Window

    End Sub
    Private Sub cmbempaque_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbempaque.SelectedIndexChanged
        ' Only user-driven changes reprice; changes made in code while unfocused are ignored. The
        ' base unit restores the price kept in txtprecio.Tag, and any other packaging shows
        ' IPrecio5.
        If Not cmbempaque.Focused Then
            Exit Sub
        End If

        If cmbempaque.Text = "N/A" Then Exit Sub

        If cmbempaque.Text = lbltipounidad.Text Then
            txtprecio.Text = My_Formati(CDbl(txtprecio.Tag), DecTot, 1)
        Else
            txtprecio.Text = My_Formati(IPrecio5, DecTot, 1)
        End If

    End Sub
End Class
