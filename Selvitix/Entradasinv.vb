' Records a manual stock entry for one product, split between a main quantity box and ten deposit
' boxes. PrepararTodo must run before the form is used, because it stores the product code, unit
' flag, cost, price and currency that the save step needs. The KeyPress handlers filter what can
' be typed and pass focus down the column on Enter, and the TextChanged handlers keep the total
' label current through SumarQty. tlmodif_Click reads the eleven quantities again, sends them to
' Stock.Set_IncluirExcluirExistProducts, reloads the product on the invent form, logs the
' movement, and flags on invent whether lots or sizes/colors still need updating. The form reads
' boxes and check boxes on the invent form, so that form must already show the same product.
Imports Selvitix.ModMain
Imports MySql.Data.MySqlClient

Public Class Entradasinv
    ''' <summary>
    ''' An empty CodiProd makes tlmodif_Click refuse to save. Nmedida 0 limits every quantity box to
    ''' whole numbers; any other value also allows a decimal separator.
    ''' </summary>
    Dim CodiProd As String = "", Nmedida As Byte = 0
    ''' <summary>
    ''' Stock instance that performs the actual save in tlmodif_Click.
    ''' </summary>
    Dim StockProd As New Stock
    ''' <summary>
    ''' Kept only to be passed to InformaAlModificarInventario when the entry is logged.
    ''' </summary>
    Dim Pventa1Local As Double = 0R
    ''' <summary>
    ''' Currency id derived from the currency name in PrepararTodo, also passed only to the log
    ''' call.
    ''' </summary>
    Dim nMonedaLocal As Byte = 0
    ''' <summary>
    ''' Loads the product context into fields and labels. Call it before the user types, since
    ''' Nmedida decides how the KeyPress handlers behave.
    ''' </summary>
    Friend Sub PrepararTodo(ncode As String, Nmedid As String, CostoProd As Double, Pventa1N As Double, Nmoneda As String, Ntitulo As String)

        CodiProd = ncode
        LblTitulo.Text = Ntitulo
        nMonedaLocal = DevMonedaID(Nmoneda)
        Label11.Text = "Costo Full " & Nmoneda
        ' The Double is converted implicitly to text. tlmodif_Click later reads this label back as
        ' the cost argument and formats it with My_Formati for the log.
        lblcostofullMain.Text = CostoProd
        Pventa1Local = Pventa1N
        ' DevUniMedidaInt maps the unit name to a number, and a result of 0 selects integer-only
        ' entry.
        Nmedida = DevUniMedidaInt(Nmedid)
        Me.Text = "Entrada de existencias"
    End Sub

    Private Sub SalirToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Exit Sub
    End Sub

    Private Sub Txtexistencia_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtexistencia.KeyPress
        ' A whole-number unit lets through only digits, Backspace and Enter. Setting KeyChar to
        ' ChrW(0) cancels the keystroke. ChrW(Keys.D0) to ChrW(Keys.D9) is the range '0' to '9',
        ' because those key codes equal the digit character codes.
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            ' A period or comma is first passed through Cambiadecimales, and its result is turned
            ' back into a character with Chr before the filter below runs.
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                ' Keys listed here are kept unchanged; digits, Backspace, Enter and both
                ' separators are accepted.
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c

                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        ' Enter moves on to the first deposit box so the user can fill the column top to bottom.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito1.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filtering rules as the main box; Enter moves on to deposit 2.
    ''' </summary>
    Private Sub Txtdeposito1_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito1.KeyPress
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito2.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filtering rules; Enter moves on to deposit 3.
    ''' </summary>
    Private Sub Txtdeposito2_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito2.KeyPress
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito3.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filtering rules; Enter moves on to deposit 4.
    ''' </summary>
    Private Sub Txtdeposito3_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito3.KeyPress
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito4.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filtering rules; Enter moves on to deposit 5.
    ''' </summary>
    Private Sub Txtdeposito4_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito4.KeyPress
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito5.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filtering rules; Enter moves on to deposit 6.
    ''' </summary>
    Private Sub Txtdeposito5_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito5.KeyPress
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito6.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filtering rules; Enter moves on to deposit 7.
    ''' </summary>
    Private Sub Txtdeposito6_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito6.KeyPress
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito7.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filtering rules; Enter moves on to deposit 8.
    ''' </summary>
    Private Sub Txtdeposito7_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito7.KeyPress
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito8.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filtering rules; Enter moves on to deposit 9.
    ''' </summary>
    Private Sub Txtdeposito8_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito8.KeyPress
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito9.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filtering rules; Enter moves on to deposit 10.
    ''' </summary>
    Private Sub Txtdeposito9_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito9.KeyPress
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        If e.KeyChar = ChrW(Keys.Enter) Then
            txtdeposito10.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Same filtering rules for the last box in the chain.
    ''' </summary>
    Private Sub Txtdeposito10_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtdeposito10.KeyPress
        If Nmedida = 0 Then
            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back)
                Case ChrW(Keys.Enter)
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        Else
            If e.KeyChar = "."c Or e.KeyChar = ","c Then
                e.KeyChar = Chr(Cambiadecimales(e.KeyChar))
            End If

            Select Case e.KeyChar
                Case ChrW(Keys.D0) To ChrW(Keys.D9), ChrW(Keys.Back), ChrW(Keys.Enter), ","c, "."c
                Case Else
                    e.KeyChar = ChrW(0)
            End Select
        End If

        ' The last box sends focus to the ToolHead toolbar rather than to another box.
        If e.KeyChar = ChrW(Keys.Enter) Then
            ToolHead.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Adds the eleven boxes and writes the sum to LblTotalQty. A box that is empty or fails
    ''' IsNumeric counts as 0, so a partly filled form still gives a total.
    ''' </summary>
    Private Sub SumarQty()
        Dim varr(11) As Double

        If IsNumeric(txtexistencia.Text) Then varr(0) = CDbl(txtexistencia.Text)
        If IsNumeric(txtdeposito1.Text) Then varr(1) = CDbl(txtdeposito1.Text)
        If IsNumeric(txtdeposito2.Text) Then varr(2) = CDbl(txtdeposito2.Text)
        If IsNumeric(txtdeposito3.Text) Then varr(3) = CDbl(txtdeposito3.Text)
        If IsNumeric(txtdeposito4.Text) Then varr(4) = CDbl(txtdeposito4.Text)
        If IsNumeric(txtdeposito5.Text) Then varr(5) = CDbl(txtdeposito5.Text)
        If IsNumeric(txtdeposito6.Text) Then varr(6) = CDbl(txtdeposito6.Text)
        If IsNumeric(txtdeposito7.Text) Then varr(7) = CDbl(txtdeposito7.Text)
        If IsNumeric(txtdeposito8.Text) Then varr(8) = CDbl(txtdeposito8.Text)
        If IsNumeric(txtdeposito9.Text) Then varr(9) = CDbl(txtdeposito9.Text)
        If IsNumeric(txtdeposito10.Text) Then varr(10) = CDbl(txtdeposito10.Text)
        ' Example: main box "5", deposit 1 "2.5", the rest empty gives 7.5. The Double is
        ' converted implicitly to the label's text.
        LblTotalQty.Text = varr(0) + varr(1) + varr(2) + varr(3) + varr(4) + varr(5) + varr(6) + varr(7) + varr(8) + varr(9) + varr(10)
    End Sub

    Private Sub Entradasinv_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The form is disposed while it closes, so the same instance cannot be shown again.
        MyBase.Dispose()
    End Sub

    Private Sub Entradasinv_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Toolbar colour comes from the shared MyColorDordaBex value.
        ToolHead.BackColor = MyColorDordaBex
    End Sub


    ''' <summary>
    ''' Saves the entry: check the product, total and split the quantities, read invent's current
    ''' stock, call the stock update, then log, warn and close.
    ''' </summary>
    Private Sub tlmodif_Click(sender As System.Object, e As System.EventArgs) Handles tlmodif.Click
        ' No product was prepared through PrepararTodo, so nothing is saved.
        If CodiProd = "" Then
            MsgBox("¡Producto incorrecto!", vbCritical, "Producto no definido")
        Else
            ' The TextChanged handlers sum only while their box has focus, so the total is
            ' recalculated here before it is checked and saved.
            SumarQty()
            ''''''''''''''''''''''''''''''''''''''''''''''''''DESGLOSADO''''''''''''''''''''''''''''''''''''''''''''''''''
            Dim varr(11) As Double

            ' The same eleven values are read again so they can be passed one per location to the
            ' stock call; a non-numeric box becomes 0.
            If IsNumeric(txtexistencia.Text) Then varr(0) = CDbl(txtexistencia.Text)
            If IsNumeric(txtdeposito1.Text) Then varr(1) = CDbl(txtdeposito1.Text)
            If IsNumeric(txtdeposito2.Text) Then varr(2) = CDbl(txtdeposito2.Text)
            If IsNumeric(txtdeposito3.Text) Then varr(3) = CDbl(txtdeposito3.Text)
            If IsNumeric(txtdeposito4.Text) Then varr(4) = CDbl(txtdeposito4.Text)
            If IsNumeric(txtdeposito5.Text) Then varr(5) = CDbl(txtdeposito5.Text)
            If IsNumeric(txtdeposito6.Text) Then varr(6) = CDbl(txtdeposito6.Text)
            If IsNumeric(txtdeposito7.Text) Then varr(7) = CDbl(txtdeposito7.Text)
            If IsNumeric(txtdeposito8.Text) Then varr(8) = CDbl(txtdeposito8.Text)
            If IsNumeric(txtdeposito9.Text) Then varr(9) = CDbl(txtdeposito9.Text)
            If IsNumeric(txtdeposito10.Text) Then varr(10) = CDbl(txtdeposito10.Text)


            invent.HaveChagenProduct()
            Dim ActExis As Double
            ' Existing stock as shown on invent, taken before the save and used later in the lot
            ' check. CDbl raises an exception on empty or non-numeric text, so each of invent's
            ' boxes must hold a number.
            ActExis = CDbl(invent.txtexistencia.Text) + CDbl(invent.txtdeposito1.Text) + CDbl(invent.txtdeposito2.Text) + CDbl(invent.txtdeposito3.Text) + CDbl(invent.txtdeposito4.Text) + CDbl(invent.txtdeposito5.Text) + CDbl(invent.txtdeposito6.Text) + CDbl(invent.txtdeposito7.Text) + CDbl(invent.txtdeposito8.Text) + CDbl(invent.txtdeposito9.Text) + CDbl(invent.txtdeposito10.Text)
            ' The label text is compared with 0 by implicit conversion; a total of zero or less
            ' stops the save with a message.
            If LblTotalQty.Text <= 0 Then
                MsgBox("¡No hay existencias a registrar!", vbCritical, "Existencias sin valores correctos")
                Exit Sub
            End If


            ' Arguments are the code, the total, 1R, the cost text, the eleven quantities, a fixed
            ' description, an empty string and two zeros. A False result takes the "not found"
            ' branch.
            If StockProd.Set_IncluirExcluirExistProducts(CodiProd, LblTotalQty.Text, 1R, lblcostofullMain.Text, varr(0), varr(1), varr(2), varr(3), varr(4), varr(5), varr(6), varr(7), varr(8), varr(9), varr(10), "Entrada Manual de existencias", "", 0, 0) Then
                ' Reloads the product on invent so its boxes show the stock after the entry.
                invent.FindProduct(Trim(CodiProd))
                Dim StockLotes As New Stock
                ' Logs the entry using the date from Main.LblFecaja for both date arguments, the
                ' time from Main.lblhora, the price and currency stored by PrepararTodo, and the
                ' formatted cost.
                InformaAlModificarInventario(Main.LblFecaja.Text, 0, CodiProd, LblTitulo.Text, LblTotalQty.Text, Pventa1Local, My_Formati(lblcostofullMain.Text, DecTot, 0), Main.LblFecaja.Text, PrepararFormatoTimeFree(Main.lblhora.Text), "Entrada de Existencia Manual ", UsuarioEnMemoriaTemporal, YoSoy, False, nMonedaLocal)

                MsgBox("¡Actualizado satisfactoriamente", vbInformation, "Aplicado")
                ' With lots enabled on invent, lot stock is added up over location indices 0
                ' through 11, twelve calls in all.
                If invent.chklotes.CheckState = CheckState.Checked Then
                    Dim ExisL As Double = 0R
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 0)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 1)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 2)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 3)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 4)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 5)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 6)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 7)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 8)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 9)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 10)
                    ExisL += StockLotes.GET_TotalExisteLotes(CodiProd, "", 11)
                    ' Compares lot stock with the old stock plus this entry. Example: ActExis 10,
                    ' entry 5, lots 12 gives 12 < 15, so the warning shows and invent's
                    ' tlentradas.Tag becomes "1".
                    If ExisL < (LblTotalQty.Text + ActExis) Then
                        MsgBox("¡Debe actualizar la existencia en los Lotes!", vbExclamation, "Debe verificar los lotes")
                        invent.tlentradas.Tag = "1"
                    End If
                End If
                ' nporpropiedad is 1 for sizes and colours, 2 for sizes only, 3 for colours only
                ' and 0 for neither. An Indeterminate check state matches no branch and leaves 0.
                Dim nporpropiedad As Integer = 0
                If invent.chktallas.CheckState = CheckState.Checked And invent.Chkcolores.CheckState = CheckState.Checked Then
                    nporpropiedad = 1
                ElseIf invent.chktallas.CheckState = CheckState.Checked And invent.Chkcolores.CheckState = CheckState.Unchecked Then
                    nporpropiedad = 2
                ElseIf invent.chktallas.CheckState = CheckState.Unchecked And invent.Chkcolores.CheckState = CheckState.Checked Then
                    nporpropiedad = 3
                ElseIf invent.chktallas.CheckState = CheckState.Unchecked And invent.Chkcolores.CheckState = CheckState.Unchecked Then
                    nporpropiedad = 0
                End If

                ' Any size or colour tracking sets the tag to "2", which replaces a "1" set by the
                ' lot check.
                If nporpropiedad > 0 Then
                    MsgBox("¡Debe actualizar la existencia en Tallas y/o Colores!", vbExclamation, "Debe verificar Tallas y colores")
                    invent.tlentradas.Tag = "2"
                End If

                ' The form closes only after a successful save; the failure branch leaves it open.
                Me.Close()
            Else
                ' On failure invent is still reloaded with the product, so it shows the current
                ' stock.
                MsgBox("¡No se encuentra el producto!", vbCritical, "Existencia=0")
                invent.FindProduct(Trim(CodiProd))

            End If
        End If


    End Sub

    ''' <summary>
    ''' The focus guard means text set by code does not recalculate the total; only typing in the
    ''' box does.
    ''' </summary>
    Private Sub txtexistencia_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtexistencia.TextChanged
        If Not txtexistencia.Focused Then Exit Sub
        SumarQty()
    End Sub

    ''' <summary>
    ''' Same guard and recalculation for deposit 1.
    ''' </summary>
    Private Sub txtdeposito1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito1.TextChanged
        If Not txtdeposito1.Focused Then Exit Sub
        SumarQty()
    End Sub

    ''' <summary>
    ''' Same guard and recalculation for deposit 2.
    ''' </summary>
    Private Sub txtdeposito2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito2.TextChanged
        If Not txtdeposito2.Focused Then Exit Sub
        SumarQty()
    End Sub

    ''' <summary>
    ''' Same guard and recalculation for deposit 3.
    ''' </summary>
    Private Sub txtdeposito3_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito3.TextChanged
        If Not txtdeposito3.Focused Then Exit Sub
        SumarQty()
    End Sub

    ''' <summary>
    ''' Same guard and recalculation for deposit 4.
    ''' </summary>
    Private Sub txtdeposito4_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito4.TextChanged
        If Not txtdeposito4.Focused Then Exit Sub
        SumarQty()
    End Sub

    ''' <summary>
    ''' Same guard and recalculation for deposit 5.
    ''' </summary>
    Private Sub txtdeposito5_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito5.TextChanged
        If Not txtdeposito5.Focused Then Exit Sub
        SumarQty()
    End Sub

    ''' <summary>
    ''' Same guard and recalculation for deposit 6.
    ''' </summary>
    Private Sub txtdeposito6_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito6.TextChanged
        If Not txtdeposito6.Focused Then Exit Sub
        SumarQty()
    End Sub

    ''' <summary>
    ''' Same guard and recalculation for deposit 7.
    ''' </summary>
    Private Sub txtdeposito7_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito7.TextChanged
        If Not txtdeposito7.Focused Then Exit Sub
        SumarQty()
    End Sub

    ''' <summary>
    ''' Same guard and recalculation for deposit 8.
    ''' </summary>
    Private Sub txtdeposito8_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito8.TextChanged
        If Not txtdeposito8.Focused Then Exit Sub
        SumarQty()
    End Sub

    ''' <summary>
    ''' Same guard and recalculation for deposit 9.
    ''' </summary>
    Private Sub txtdeposito9_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito9.TextChanged
        If Not txtdeposito9.Focused Then Exit Sub
        SumarQty()
    End Sub

    ''' <summary>
    ''' Same guard and recalculation for deposit 10.
    ''' </summary>
    Private Sub txtdeposito10_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtdeposito10.TextChanged
        If Not txtdeposito10.Focused Then Exit Sub
        SumarQty()
    End Sub

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        ' Runs the menu's exit handler so both controls close the form the same way.
        SalirToolStripMenuItem.PerformClick()
    End Sub
End Class
