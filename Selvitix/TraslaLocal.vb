Public Class TraslaLocal
    Dim CodiProd As String = ""
    Dim Nmedida As Byte = 0
    Dim StockAux As New Stock()
    Dim Pventa1Local As Double = 0
    Dim nMonedaLocal As Byte = 0
    Dim nTipoProductoX As Short = 0
    ''' <summary>
    ''' Must be called before the form loads, because Load queries stock for CodiProd. The unit text
    ''' goes through DevUniMedidaInt, and a result of 0 restricts the quantity box to whole numbers.
    ''' A product type of 1 sends the transfer through the combo methods.
    ''' </summary>
    Friend Sub PrepararTodo(ncode As String, nnombre As String, Nmedid As String, ntipoProducto As Short)
        CodiProd = ncode : LblTitulo.Text = nnombre : Nmedida = DevUniMedidaInt(Nmedid)
        nTipoProductoX = ntipoProducto
    End Sub
    Private Sub TraslaLocal_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing disposes the form, so each transfer needs a new instance followed by another
        ' PrepararTodo call.
        MyBase.Dispose()
    End Sub
    Private Sub TraslaLocal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Order matters: the lists must exist and hold their default texts before both stock
        ' labels are read. HiperCalculo runs last, so the check sees origin and destination
        ' together.
        ToolHead.BackColor = MyColorDordaBex : LlenarListaAjust() : ObtieneUbicaHere(cmborigenA.Text) : ObtieneUbicaDestino(cmbdestino.Text) : HiperCalculo()
    End Sub
    ''' <summary>
    ''' Both combos get the same eleven locations. The defaults differ (local stock as the source,
    ''' Deposito 1 as the destination), so the first check does not fail because origin equals
    ''' destination.
    ''' </summary>
    Sub LlenarListaAjust()
        cmborigenA.Items.Clear()
        cmborigenA.Items.Add("Existencia Local")
        cmborigenA.Items.Add("Deposito 1")
        cmborigenA.Items.Add("Deposito 2")
        cmborigenA.Items.Add("Deposito 3")
        cmborigenA.Items.Add("Deposito 4")
        cmborigenA.Items.Add("Deposito 5")
        cmborigenA.Items.Add("Deposito 6")
        cmborigenA.Items.Add("Deposito 7")
        cmborigenA.Items.Add("Deposito 8")
        cmborigenA.Items.Add("Deposito 9")
        cmborigenA.Items.Add("Deposito 10")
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
        cmborigenA.Text = "Existencia Local"
        cmbdestino.Text = "Deposito 1"
    End Sub
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
    End Sub
    Private Sub Txtexistencia_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCantidad.KeyPress
        ' Setting KeyChar to Chr(0) drops the keystroke. With Nmedida 0, only digits, Backspace
        ' and Enter pass. Otherwise a period or comma is first run through Cambiadecimales and
        ' then accepted as a decimal separator.
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(Keys.Back), vbCr
                Case Else : e.KeyChar = Chr(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            Select Case e.KeyChar
                Case "0"c To "9"c, vbBack, vbCr, ","c, "."c
                Case Else : e.KeyChar = Chr(0)
            End Select
        End If
        ' Enter ends the input chain (origin, destination, quantity) by moving focus to the
        ' toolbar.
        If e.KeyChar = vbCr Then ToolHead.Focus()
    End Sub
    Private Sub tlmodif_Click(sender As Object, e As EventArgs) Handles tlmodif.Click
        ' These guards repeat HiperCalculo's rules because the stock may have been re-read since
        ' the button was enabled. The quantity must be numeric, positive and no larger than the
        ' origin total.
        If CodiProd = "" Then MsgBox("¡Producto incorrecto!", MsgBoxStyle.Critical, "Producto no definido") : Exit Sub
        If Not IsNumeric(TxtCantidad.Text) Then Exit Sub
        If TxtCantidad.Text <= 0 Then Exit Sub
        If CDbl(TxtCantidad.Text) > CDbl(lbltotalOrigen.Text) Then Exit Sub
        If invent.HaveChagenProduct() Then MsgBox("¡No se puede contiuar porque las existencias del Producto han Cambiado antes de aplicar este cambio!", MsgBoxStyle.Exclamation, "Existencias Modificadas") : Exit Sub

        Dim A1 As New Stock
        Dim ABodeco As Integer = 1, ACentra As Integer = 1, SourceIndex As String = "EX"
        Dim NumberDepo As Short = 0
        ' The depot number is the last two characters, trimmed: "Deposito 10" gives 10 and
        ' "Deposito 3" gives " 3", then 3. "Existencia Local" keeps 0 and stays "EX", while depot
        ' 3 becomes "D3".
        If Microsoft.VisualBasic.Left(cmborigenA.Text, 8) = "Deposito" Then Dim M1 As String = Trim(Microsoft.VisualBasic.Right(cmborigenA.Text, 2)) : NumberDepo = Val(M1)
        If NumberDepo > 0 Then SourceIndex = "D" & NumberDepo
        Dim NumberDepoDest As Short = 0
        If Microsoft.VisualBasic.Left(cmbdestino.Text, 8) = "Deposito" Then Dim M1 As String = Trim(Microsoft.VisualBasic.Right(cmbdestino.Text, 2)) : NumberDepoDest = Val(M1)
        Dim DestIndex = "EX"
        If NumberDepoDest > 0 Then DestIndex = "D" & NumberDepoDest
        ' Each call runs only if the one before returned 1: the existence check, then the send
        ' from the source, then the receipt at the destination. ABodeco therefore records whether
        ' the source side succeeded.
        If nTipoProductoX = 1 Then 'COMBOS LOCALES
            ABodeco = A1.Get_ExisteCombos(CodiProd, TxtCantidad.Text, SourceIndex)
            If ABodeco = 1 Then
                ABodeco = A1.Set_TRasladosEnviados_CombosLocal(CodiProd, TxtCantidad.Text, SourceIndex) : If ABodeco = 1 Then ACentra = A1.Set_TRasladosRecibidos_Combos(CodiProd, TxtCantidad.Text, DestIndex)
            End If
        Else 'PRODUCTOS NORMALES
            ABodeco = A1.Get_ExisteProducts(CodiProd, TxtCantidad.Text, SourceIndex)
            If ABodeco = 1 Then
                ABodeco = A1.Set_TRasladosEnviadosLocal(CodiProd, TxtCantidad.Text, SourceIndex) : If ABodeco = 1 Then ACentra = A1.Set_TRasladosRecibidos(CodiProd, TxtCantidad.Text, DestIndex)
            End If
        End If
        If ABodeco = 1 Then
            ' When the destination was not credited, the stock already left the source, so the form
            ' closes all the same and the transfer is not repeated.
            If ACentra = 1 Then
                MsgBox("¡Actualizado satisfactoriamente", MsgBoxStyle.Information, "Aplicado")
            Else
                MsgBox("¡Las existencias salieron de " & cmborigenA.Text & " pero no se pudieron agregar a " & cmbdestino.Text & "!", MsgBoxStyle.Critical, "Traslado incompleto")
            End If
            invent.FindProduct(Trim(CodiProd)) : Me.Close()
        Else
            MsgBox("¡No se encuentra el producto!", MsgBoxStyle.Critical, "Existencia=0")
            invent.FindProduct(Trim(CodiProd))
        End If
    End Sub
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        ' The toolbar button reuses the menu item's close handler.
        SalirToolStripMenuItem.PerformClick()
    End Sub
    Private Sub TraslaLocal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        cmborigenA.Focus()
    End Sub
    Private Sub cmborigenA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmborigenA.KeyPress
        If e.KeyChar = vbCr Then cmbdestino.Focus()
    End Sub
    Sub ObtieneUbicaHere(ax1 As String)
        ' The label is zeroed first, so it shows 0 if the query fails before assigning. Local
        ' stock maps to depot number 0.
        lbltotalOrigen.Text = 0 : Dim A1 As New Stock, DepoNumber As Short = 0
        If Microsoft.VisualBasic.Left(ax1, 8) = "Deposito" Then Dim M1 As String = Trim(Microsoft.VisualBasic.Right(ax1, 2)) : DepoNumber = Val(M1)
        lbltotalOrigen.Text = A1.GET_ExistenceInUbicaTry(CodiProd, DepoNumber) : HiperCalculo()
    End Sub
    Sub ObtieneUbicaDestino(ax1 As String)
        lbltotaldestino.Text = 0 : Dim A1 As New Stock, DepoNumber As Short = 0
        If Microsoft.VisualBasic.Left(ax1, 8) = "Deposito" Then Dim M1 As String = Trim(Microsoft.VisualBasic.Right(ax1, 2)) : DepoNumber = Val(M1)
        lbltotaldestino.Text = A1.GET_ExistenceInUbicaTry(CodiProd, DepoNumber)
    End Sub
    Private Sub cmborigenA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmborigenA.SelectedIndexChanged
        ' The Focused check ignores selection changes fired in code, such as the default texts set
        ' during Load. Only choices the user makes trigger a new query.
        If cmborigenA.Focused = False Then Exit Sub
        ObtieneUbicaHere(cmborigenA.Text) : HiperCalculo()
    End Sub
    Private Sub cmbdestino_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbdestino.SelectedIndexChanged
        If cmbdestino.Focused = False Then Exit Sub
        ObtieneUbicaDestino(cmbdestino.Text) : HiperCalculo()
    End Sub
    ''' <summary>
    ''' Non-numeric text counts as 0. The projected destination total is shown before any check, so
    ''' it updates even when the transfer is invalid. Example: origin 10, destination 4, quantity 3
    ''' shows 7 and enables the button. A quantity of 12 shows 16 but stays disabled because it
    ''' exceeds 10.
    ''' </summary>
    Sub HiperCalculo()
        Dim Tvalor As Double = 0
        If IsNumeric(TxtCantidad.Text) Then Tvalor = TxtCantidad.Text 'Cantidad a Mover
        Dim Texistencia As Double = 0
        If IsNumeric(lbltotalOrigen.Text) Then Texistencia = lbltotalOrigen.Text 'Existencia actual
        Dim TExitBack As Double = 0
        If IsNumeric(lbltotaldestino.Text) Then TExitBack = lbltotaldestino.Text

        lblFinsumado.Text = My_Formati(TExitBack + Tvalor, DecTot, 0)
        ' The button starts disabled with the error icon on every pass, and is re-enabled only
        ' when all the checks below pass.
        tlmodif.Enabled = False : pirecargo.Image = My.Resources._error
        If cmbdestino.Text = cmborigenA.Text Then Exit Sub

        If Tvalor <= 0 Then Exit Sub
        If Tvalor > Texistencia Then Exit Sub
        tlmodif.Enabled = True : pirecargo.Image = My.Resources.accept
    End Sub

    Private Sub TxtCantidad_TextChanged(sender As Object, e As EventArgs) Handles TxtCantidad.TextChanged
        ' The Focused check skips text changes made in code and recalculates only while the user
        ' is typing.
        If TxtCantidad.Focused = False Then Exit Sub
        HiperCalculo()
    End Sub

    Private Sub cmbdestino_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbdestino.KeyPress
        If e.KeyChar = vbCr Then TxtCantidad.Focus()
    End Sub
End Class
