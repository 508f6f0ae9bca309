' Fills the purchase-order item-entry fields from a product or service row, and saves and reopens
' whole orders. Both lookups convert the stored cost from its own currency into the currency
' chosen in cmbtipomenda. Saving writes the header row to ordencyr, then hands two caret-delimited
' header strings and the db1 item grid to GuardaOrdenCompraoRecepction. Reopening parses an OrBuy
' ".Ddo" file line by line back into the form. The methods share MyCommand, MyAdapter, MyData and
' CoN, plus imaxlejos (the upper bound for order navigation) and EsMuyNuevo, and the toolbar
' switches the form between a locked browsing state and an editing state.
Imports MySql.Data.MySqlClient
Partial Public Class OrdenC
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Opens a fresh connection on each call and closes it on both the success and the exception
    ''' path. Returns True only when the code matches a product whose pden is not 1. If the
    ''' connection fails it returns False before anything on the form is touched.
    ''' </summary>
    Friend Function BuscarPorProductosOC(ByVal bfind As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        ' MyData is replaced on each call, and the shared MyCommand has its parameters cleared
        ' first, so a parameter left from an earlier query cannot leak into this one.
        MyData = New DataTable : MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pdescribe, pdepartamento, pcostoreal, pempaque, pmedida, pmedempaque, piva, pden,pmoneydif FROM productos where pcode=@bfind;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            ' Clearing happens after the fill but before the row check, so a code with no match
            ' still leaves the entry fields blank.
            LimpiarCamposProd()
            Dim res As Boolean = False
            If MyData.Rows.Count > 0 Then
                lblsearch.Text = MyData.Rows(0).Item("pcode").ToString.ToUpper
                txtconcepto.Text = MyData.Rows(0).Item("pdescribe").ToString.ToUpper
                px2.Text = MyData.Rows(0).Item("pdepartamento").ToString.ToUpper
                CmbUni.Items.Clear()

                ' The unit combo is rebuilt with exactly one entry, the product's own unit, and
                ' that entry is selected.
                CmbUni.Items.Add(MyData.Rows(0).Item("pmedida").ToString)
                CmbUni.Text = MyData.Rows(0).Item("pmedida").ToString


                lblqtyempaque.Text = Reemplazardecimales(MyData.Rows(0).Item("pempaque").ToString)
                pxiva.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("piva").ToString))

                Cmbempaque.Items.Clear()
                ' The label text is converted implicitly for the numeric comparison. For example,
                ' pempaque "12" offers both the base unit and the package unit (base selected),
                ' while "1" offers only the base unit and resets the quantity label to 0.
                If lblqtyempaque.Text > 1 Then
                    Cmbempaque.Items.Add(CmbUni.Text)
                    Cmbempaque.Items.Add(MyData.Rows(0).Item("pmedempaque").ToString)
                    Cmbempaque.Text = CmbUni.Text
                Else
                    Cmbempaque.Items.Add(CmbUni.Text)
                    Cmbempaque.Text = CmbUni.Text
                    lblqtyempaque.Text = CStr(0)
                End If

                Dim costoReal As Double = 0
                ' pmoneydif is the code of the currency the stored cost is expressed in. It goes
                ' through DevMonedaSTR to get the rate used just below.
                Dim sscodterm As Short = Val(MyData.Rows(0).Item("pmoneydif").ToString)
                ' A non-numeric stored cost leaves costoReal at 0, so the item loads with a zero
                ' cost instead of failing.
                If IsNumeric(MyData.Rows(0).Item("pcostoreal").ToString) Then
                    costoReal = Reemplazardecimales(MyData.Rows(0).Item("pcostoreal").ToString)
                End If
                Dim costoEnMoneda As Double = 0
                ' The cost first passes through PriceInDifMoneyUPS with the stored currency's
                ' rate. It then passes through PriceInDifMoneyDownS only when cmbtipomenda names
                ' Monex1 or Monex2; for any other selection the first result is shown as is.
                costoEnMoneda = PriceInDifMoneyUPS(costoReal, DevMonedaValorcambioInternaDBL(DevMonedaSTR(sscodterm)))

                If cmbtipomenda.Text = Monex1.ToString Then
                    costoEnMoneda = PriceInDifMoneyDownS(costoEnMoneda, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                ElseIf cmbtipomenda.Text = Monex2.ToString Then
                    costoEnMoneda = PriceInDifMoneyDownS(costoEnMoneda, DevMonedaValorcambioInternaDBL(Monex2.ToString))
                End If
                txtcosto.Text = costoEnMoneda
                ' The Tags keep the loaded cost text and the search text as they were at load
                ' time.
                txtcosto.Tag = txtcosto.Text
                txtsearch.Tag = txtsearch.Text
                res = True

                ' Compound products (pden = 1) are rejected only after the fields have been
                ' filled. The user is warned, the fields are cleared again and False is returned.
                If Val(MyData.Rows(0).Item("pden").ToString) = 1 Then
                    MsgBox("¡No puede incluir un producto Compuesto a una Orden de compra!", MsgBoxStyle.Exclamation, "Producto Inválido")
                    res = False
                    LimpiarCamposProd()
                End If
            End If
            CN_Close(CoN)
            Return res
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Follows the same flow as BuscarPorProductosOC against servicios. Services carry no package
    ''' quantity and get no compound check, so any matching code returns True.
    ''' </summary>
    Friend Function BuscarPorServiciosOC(ByVal bfind As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable : MyCommand.Connection = CoN
        MyCommand.CommandText = "select scode, sdescribe, sdepartamento, scostoreal, smedida, siva,smoneydif FROM servicios where scode=@bfind;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            LimpiarCamposProd()
            Dim res As Boolean = False
            If MyData.Rows.Count > 0 Then
                lblsearch.Text = MyData.Rows(0).Item("scode").ToString.ToUpper
                txtconcepto.Text = MyData.Rows(0).Item("sdescribe").ToString.ToUpper
                px2.Text = MyData.Rows(0).Item("sdepartamento").ToString.ToUpper
                CmbUni.Items.Clear()

                CmbUni.Items.Add(MyData.Rows(0).Item("smedida").ToString)
                CmbUni.Text = MyData.Rows(0).Item("smedida").ToString

                pxiva.Text = DevTaxNameSTR(Val(MyData.Rows(0).Item("siva").ToString))
                ' The quantity is forced to 0, so the package combo ends up holding only the
                ' service's unit.
                lblqtyempaque.Text = CStr(0)
                Cmbempaque.Items.Clear()
                If lblqtyempaque.Text > 1 Then
                    Cmbempaque.Items.Add(CmbUni.Text)
                    Cmbempaque.Text = CmbUni.Text
                Else
                    Cmbempaque.Items.Add(CmbUni.Text)
                    Cmbempaque.Text = CmbUni.Text
                    lblqtyempaque.Text = CStr(0)
                End If

                Dim costoReal As Double = 0
                Dim sscodterm As Short = Val(MyData.Rows(0).Item("smoneydif").ToString)
                If IsNumeric(MyData.Rows(0).Item("scostoreal").ToString) Then
                    costoReal = Reemplazardecimales(MyData.Rows(0).Item("scostoreal").ToString)
                End If
                Dim costoEnMoneda As Double = 0
                costoEnMoneda = PriceInDifMoneyUPS(costoReal, DevMonedaValorcambioInternaDBL(DevMonedaSTR(sscodterm)))

                If cmbtipomenda.Text = Monex1.ToString Then
                    costoEnMoneda = PriceInDifMoneyDownS(costoEnMoneda, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                ElseIf cmbtipomenda.Text = Monex2.ToString Then
                    costoEnMoneda = PriceInDifMoneyDownS(costoEnMoneda, DevMonedaValorcambioInternaDBL(Monex2.ToString))
                End If
                txtcosto.Text = costoEnMoneda
                txtcosto.Tag = txtcosto.Text
                txtsearch.Tag = txtsearch.Text
                res = True
            End If
            CN_Close(CoN)
            Return res
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Resets the item-entry fields and refreshes through ListarCosas. The unit and package combos
    ''' keep their item lists, and the Tags are left alone.
    ''' </summary>
    Public Sub LimpiarCamposProd()
        lblsearch.Text = ""
        px2.Text = ""
        pxiva.Text = ""
        txtconcepto.Text = ""
        ListarCosas()
        lblqtyempaque.Text = CStr(0)
        txtcosto.Text = ""
        CmbUni.Text = ""
    End Sub

    Private Sub cmbuni_KeyPress(sender As Object, e As KeyPressEventArgs) Handles CmbUni.KeyPress
        ' Enter in the unit combo moves focus on to the tax field.
        If e.KeyChar = Chr(13) Then pxiva.Focus()
    End Sub

    Private Sub chkexiste_CheckedChanged(sender As Object, e As EventArgs) Handles chkexiste.CheckedChanged
        ' Because of the Focused check, only a change made by the user runs cambiarcositas.
        ' Setting the box from code, as Tledit_Click does, does not, which is why Tledit sets
        ' ReadOnly itself.
        If Not chkexiste.Focused Then Exit Sub
        cambiarcositas()
    End Sub

    ''' <summary>
    ''' A checked box makes the description read-only, an unchecked box makes it editable, and
    ''' ListarCosas refreshes in either case.
    ''' </summary>
    Public Sub cambiarcositas()
        If chkexiste.CheckState = CheckState.Checked Then
            txtconcepto.ReadOnly = True
        Else
            txtconcepto.ReadOnly = False
        End If
        ListarCosas()
    End Sub

    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        ' The current order number becomes imaxlejos before being zeroed, so it then caps the
        ' "next" navigation in SearchOrderByNumber.
        imaxlejos = Val(lblordennro.Text)
        lblordennro.Text = 0
        Txtordensita.Text = 0
        Lockpanel(True)
        lockFunciones(True)
        LimpiarTodo()
        tlsave.Enabled = False
        tlcancel.Enabled = False
        tledit.Enabled = True
        tlnew.Enabled = True
        tlquitartodo.Enabled = False
        tldevol1.Enabled = False
        TlEditProd.Enabled = False
        ' Resetting EsMuyNuevo to 0 allows Tledit_Click to run again.
        EsMuyNuevo = 0
    End Sub

    ''' <summary>
    ''' Order number 0 means a new order: AumentarNumbers("n") supplies the number and the header
    ''' goes to CrearOrdenesOCandMore. A non-zero number updates the existing ordencyr row instead.
    ''' No return type is declared, and callers use the result as a Boolean.
    ''' </summary>
    Public Function GuardaOrdenCompraAqui()
        ' The order date is always taken from Main.LblFecaja, for new orders and for edits alike.
        lbldate.Text = Main.LblFecaja.Text
        If Val(lblordennro.Text) = 0 Then
            lblordennro.Text = AumentarNumbers("n")

            CrearOrdenesOCandMore(0, Val(lblordennro.Text), lbldate.Text, Val(txtidprov.Text), txtrifprov.Text, txtprov.Text, DevMonedaID(cmbtipomenda.Text), 1, 0)

        Else
            If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
                Try
                    MyCommand.Connection = CoN
                    ' otipo=0 limits the update to purchase-order rows. Saving always resets
                    ' ostatus to 1 and oidea to 0. A failed connection or update returns False
                    ' and the order file is not written.
                    MyCommand.CommandText = "update ordencyr Set odate=@odate,oidprov=@oidprov,orifprov=@orifprov,onombreprov=@onombreprov,omoneda=@omoneda,ostatus=1,oidea=0 where otipo=0 and oidlist=@oidlist;"
                    MyCommand.Parameters.Clear()
                    MyCommand.Parameters.AddWithValue("@odate", FechaFormatedYMD(lbldate.Text))
                    MyCommand.Parameters.AddWithValue("@oidprov", Val(txtidprov.Text))
                    MyCommand.Parameters.AddWithValue("@orifprov", Replace(txtrifprov.Text, "'", ""))
                    ' The provider name is cut to its first 70 characters after the apostrophes
                    ' are removed.
                    MyCommand.Parameters.AddWithValue("@onombreprov", Strings.Left(Replace(txtprov.Text, "'", ""), 70))
                    MyCommand.Parameters.AddWithValue("@omoneda", DevMonedaID(cmbtipomenda.Text))
                    MyCommand.Parameters.AddWithValue("@oidlist", Val(lblordennro.Text))
                    MyCommand.ExecuteNonQuery()
                Catch ex As Exception
                    CN_Close(CoN)
                    Return False
                End Try
                CN_Close(CoN)
            Else
                Return False
            End If
        End If

        ' The field order here matches the indices AbrirOrdensitas reads from a "*" line. Status
        ' is written as 1, and the trailing "^^" leaves fields 10 and 11 empty.
        Dim strgen As String = Val(lblordennro.Text) & "^" & lbldate.Text & "^" & txtidprov.Text & "^" & txtrifprov.Text & "^" & txtprov.Text & "^" & txtdir.Text & "^" & txtmail.Text & "^" & txttelef.Text & "^" & DevMonedaID(cmbtipomenda.Text) & "^" & 1 & "^" & "^" & ""
        ' This string maps onto indices 0 to 7 of a "~" line. CDbl needs numeric text, which
        ' Tlsave_Click provides by replacing non-numeric tax fields with 0 before calling.
        Dim strgen2 As String = CDbl(txtivaret.Text) & "^" & CDbl(txtislr.Text) & "^" & cmbmedio.Text & "^" & txtref.Text & "^" & txtdetails.Text & "^" & cmbdefine.Text & "^" & Val(nudays.Value) & "^" & txtobservaciones.Text & "^" & "" & ""

        ' RedefinirItems runs on the items just before db1 is handed to the writer.
        RedefinirItems()

        Return GuardaOrdenCompraoRecepction(0, db1, Val(lblordennro.Text), strgen, strgen2, "", "")

    End Function

    ''' <summary>
    ''' The checks run in this order: provider id, then provider name, then at least one item line.
    ''' Only after a successful save is the order reloaded and the form returned to the locked
    ''' browsing state.
    ''' </summary>
    Private Sub Tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        If Val(txtidprov.Text) = 0 Then
            MsgBox("No puede almacenar una Orden sin definir un proveedor existente", MsgBoxStyle.Exclamation, "El proveedor no existe")
            txtprov.Focus()
        ElseIf txtprov.Text = "" Then
            MsgBox("No puede almacenar una Orden sin datos del proveedor", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrifprov.Focus()
        ElseIf db1.Rows.Count = 0 Then
            MsgBox("No puede almacenar una Orden sin los datos de compra", MsgBoxStyle.Exclamation, "Datos incompletos")
            Cmbtipoproducto.Focus()
        Else
            If Not IsNumeric(txtivaret.Text) Then txtivaret.Text = CStr(0)
            If Not IsNumeric(txtislr.Text) Then txtislr.Text = CStr(0)
            If GuardaOrdenCompraAqui() Then
                lbldate.Text = Main.LblFecaja.Text
                Txtordensita.Text = lblordennro.Text
                ' The saved number becomes the upper bound for "next" and "last" navigation.
                imaxlejos = Val(lblordennro.Text)

                MostrarOrdensitas(Val(lblordennro.Text))
                Lockpanel(True)
                lockFunciones(True)

                tlsave.Enabled = False
                tlcancel.Enabled = False
                tledit.Enabled = True
                tlnew.Enabled = True
                tlquitartodo.Enabled = False

                tldevol1.Enabled = False
                TlEditProd.Enabled = False
                EsMuyNuevo = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' An argument of 0 falls back to imaxlejos. The OrBuy folder is created if needed, and a
    ''' missing order file ends the call silently without changing the form.
    ''' </summary>
    Public Sub MostrarOrdensitas(ByVal inumerped As Integer)
        If inumerped = 0 Then
            Txtordensita.Text = imaxlejos
        Else
            Txtordensita.Text = inumerped
        End If

        Dim Lapat As String = RutaMain.ToString & EmpFolder & "OrBuy\"

        If Not My.Computer.FileSystem.DirectoryExists(Lapat) Then
            My.Computer.FileSystem.CreateDirectory(Lapat)
        End If
        If Not My.Computer.FileSystem.FileExists(Lapat & Txtordensita.Text & ".Ddo") Then Exit Sub
        AbrirOrdensitas(Val(Txtordensita.Text))
    End Sub

    ''' <summary>
    ''' Callers pass numbers, which become text here, so 7 opens "7.Ddo". A missing file returns
    ''' False before the form is cleared.
    ''' </summary>
    Friend Function AbrirOrdensitas(ByVal enfile As String) As Boolean
        Dim Lapat As String = RutaMain.ToString & EmpFolder & "OrBuy\"
        If Not My.Computer.FileSystem.DirectoryExists(Lapat) Then
            My.Computer.FileSystem.CreateDirectory(Lapat)
        End If
        If Not My.Computer.FileSystem.FileExists(Lapat & enfile & ".Ddo") Then Return False
        Try
            ' On an exception the file is closed, the error shown and False returned, but fields
            ' already loaded stay on the form.
            LimpiarTodo()
            db1.Rows.Clear()
            Dim numeraux As String = ""
            Dim TypeLineFile As String = ""
            Dim egt As New System.Text.StringBuilder
            ' File number 1 is fixed, and FileClose(1) runs on both the normal path and the
            ' exception path.
            FileOpen(1, Lapat & enfile & ".Ddo", OpenMode.Input)
            While Not EOF(1)
                Dim p1(20) As String
                egt.Length = 0
                egt.Append(LineInput(1))
                ' The first character picks the line kind: "*" is the header, "~" holds taxes and
                ' payment terms, "{" is one item row, and any other line is skipped.
                TypeLineFile = Strings.Left(egt.ToString, 1)
                If TypeLineFile = "*" Then
                    ' Split replaces the Dim'd p1 array, so the padding comes from the two
                    ' appended carets. They guarantee elements 10 and 11 exist even when the
                    ' header ends early.
                    p1 = Split(Mid(egt.ToString & "^^", 2), "^")

                    lblordennro.Text = Val(p1(0))
                    lbldate.Text = p1(1)
                    txtidprov.Text = p1(2)
                    txtrifprov.Text = p1(3)
                    txtprov.Text = p1(4)

                    txtdir.Text = p1(5)
                    txtmail.Text = p1(6)
                    txttelef.Text = p1(7)

                    ' A currency id above 100 is treated as 0 before the name lookup.
                    If Val(p1(8)) > 100 Then p1(8) = CStr(0)


                    cmbtipomenda.Text = DevMonedaSTR(Val(p1(8)))


                    Label23.Text = LoStatusOrdenCompraSTR(Val(p1(9)))
                    ' Status 2 or 3 appends the document number and date from fields 10 and 11 to
                    ' the window title set after the loop.
                    If Val(p1(9)) = 2 Or Val(p1(9)) = 3 Then
                        numeraux = " " & Label23.Text & " en Documento # " & p1(10) & " de fecha " & p1(11)
                    End If
                    ' Runs once the currency combo has been set from the file.
                    DeterminaElCambio()

                ElseIf TypeLineFile = "~" Then
                    p1 = Split(Mid(egt.ToString & "^", 2), "^")
                    txtivaret.Text = My_Formati(p1(0), DecTot, 1)
                    txtislr.Text = My_Formati(p1(1), DecTot, 1)
                    cmbmedio.Text = p1(2)
                    txtref.Text = p1(3)
                    txtdetails.Text = p1(4)
                    cmbdefine.Text = p1(5)
                    nudays.Value = Val(p1(6))
                    txtobservaciones.Text = p1(7)

                    mostrardetallito()
                ElseIf TypeLineFile = "{" Then
                    ' Item lines are tab-separated, and the eight appended tabs pad out short
                    ' lines. Columns 9 and 10 still go through CDbl, so empty or non-numeric text
                    ' there throws and ends the load in the Catch.
                    p1 = Split(Mid(egt.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, 2), vbTab)

                    ' The quantity's decimal count comes from DevFormatoUnidadINT applied to the
                    ' unit in column 7. The fourteen values fill the db1 columns in file order.
                    db1.Rows.Add(My_Formati(p1(0), DevFormatoUnidadINT(p1(7)), 1),
                                     p1(1),
                                     p1(2),
                                     p1(3),
                                     p1(4),
                                                 My_Formati(p1(5), DecTot, 1),
                                     My_Formati(p1(6), DecTot, 1),
                                                 p1(7), p1(8), CDbl(p1(9)), CDbl(p1(10)), p1(11), Val(p1(12)), Val(p1(13)))
                End If
            End While
            FileClose(1)

            tledit.Enabled = True
            tlquitartodo.Enabled = True
            Me.Text = "Orden de Compra Número # " & Txtordensita.Text & numeraux
            ' The totals are recomputed from the rows just loaded.
            SumaOrden()
            Return True
        Catch ex As Exception
            FileClose(1)
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True enables the navigation buttons, the order-number box and the find button, which is the
    ''' browsing state. False disables them during editing.
    ''' </summary>
    Public Sub Lockpanel(ByVal fc As Boolean)
        t1.Enabled = fc
        t2.Enabled = fc
        t3.Enabled = fc
        t4.Enabled = fc
        Txtordensita.Enabled = fc
        tlfind.Enabled = fc
    End Sub

    ''' <summary>
    ''' Editing is refused while EsMuyNuevo is 1 or when no order number is loaded. After the user
    ''' confirms, Seguro(117, ...) must leave HrespA True before the form unlocks.
    ''' </summary>
    Private Sub Tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        If EsMuyNuevo = 1 Then Exit Sub
        If Val(lblordennro.Text) = 0 Then Exit Sub
        Dim engresp As Short = MsgBox("¿Desea Modificar la información de esta Orden de Compra?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Editar Orden de Compra")
        If engresp = MsgBoxResult.No Then Exit Sub
        Seguro(117, "Editando Orden de Compra #" & lblordennro.Text)
        If Not HrespA Then Exit Sub
        Me.Text = "Editando Orden de Compra #" & lblordennro.Text
        lockFunciones(False)
        Lockpanel(False)
        tlsave.Enabled = True
        tlcancel.Enabled = True

        tledit.Enabled = False
        tlnew.Enabled = False
        ' Setting the box from code does not fire cambiarcositas, because the box has no focus, so
        ' ReadOnly is set directly on the next line.
        chkexiste.CheckState = CheckState.Checked
        txtconcepto.ReadOnly = True
        SumaOrden()
        txtrifprov.Focus()

    End Sub

    ''' <summary>
    ''' t1 goes to the first order, t2 to the previous, t3 to the next and t4 to the last.
    ''' </summary>
    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles t1.Click
        SearchOrderByNumber(0)
    End Sub

    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles t4.Click
        SearchOrderByNumber(3)
    End Sub

    Private Sub ToolStripButton10_Click(sender As Object, e As EventArgs) Handles t2.Click
        SearchOrderByNumber(1)
    End Sub

    Private Sub T3_Click(sender As Object, e As EventArgs) Handles t3.Click
        SearchOrderByNumber(2)
    End Sub

    Private Sub Tlfind_Click(sender As Object, e As EventArgs) Handles tlfind.Click
        ListOc.Preparic(0)
        ListOc.Tag = "12"
        ListOc.ShowDialog()
    End Sub

    ''' <summary>
    ''' elo 0 goes to order 1. elo 1 goes back one, but not below 1. elo 2 goes forward one, capped
    ''' at imaxlejos. elo 3 reloads imaxlejos from LoadSecuencial_Numbers("n") and goes there. For
    ''' example, with current 5 and imaxlejos 5, "next" gives 6, which is capped back to 5.
    ''' </summary>
    Private Function SearchOrderByNumber(ByVal elo As Short) As Integer
        Dim mintresp As Integer, numeropedido As Integer
        If elo = 0 Then
            numeropedido = 1
        ElseIf elo = 1 Then
            ' A current number below 1 makes "previous" do nothing.
            If Val(Txtordensita.Text) < 1 Then Exit Function
            numeropedido = Val(Txtordensita.Text) - 1
            If numeropedido < 1 Then numeropedido = 1
        ElseIf elo = 2 Then
            numeropedido = Val(Txtordensita.Text) + 1
            If numeropedido >= imaxlejos Then numeropedido = imaxlejos
        ElseIf elo = 3 Then
            imaxlejos = Val(LoadSecuencial_Numbers("n"))
            numeropedido = imaxlejos
        End If
        Txtordensita.Text = Val(numeropedido)

        ' If imaxlejos is 0, "next" and "last" land on 0 and stop here.
        If Val(Txtordensita.Text) = 0 Then Exit Function
        ' When the order file cannot be opened, the form is cleared, the title names the missing
        ' number and the currency is reset to Mone.
        If Not AbrirOrdensitas(Val(Txtordensita.Text)) Then
            lblordennro.Text = 0
            Me.Text = "No se encuentra la Orden de Compra # " & numeropedido
            LimpiarTodo()
            cmbtipomenda.Text = Mone.ToString
            DeterminaElCambio()
        End If
        Return mintresp
    End Function

    Private Sub Tldevol1_Click(sender As Object, e As EventArgs) Handles tldevol1.Click
        ' Rows can only be removed while saving is enabled, that is, during editing.
        If Not tlsave.Enabled Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub
        Try
            ' An invalid slrow raises an exception that is swallowed, and the totals are then left
            ' as they were.
            db1.Rows.RemoveAt(slrow)
            SumaOrden()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clears every item line, again only during editing, and then recomputes the totals.
    ''' </summary>
    Private Sub ToolStripButton11_Click(sender As Object, e As EventArgs) Handles tlquitartodo.Click
        If Not tlsave.Enabled Then Exit Sub
        If db1.Rows.Count = 0 Then Exit Sub
        db1.Rows.Clear()
        SumaOrden()
    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs) Handles ToolStripButton6.Click
        If db1.Rows.Count = 0 Then Exit Sub
        ' Printing needs item lines and a saved order number.
        If Val(lblordennro.Text) = 0 Then
            MsgBox("¡Debe guardar la Orden de Compra antes de Imprimir!", MsgBoxStyle.Exclamation, "Orden sin número")
            Exit Sub
        End If
        Dim OrBuy As New Facturacion

        Dim tmpcontrol As String = cmbmedio.Text
        Dim tmpcontrol2 As String = txtref.Text
        ' For "Contado", the two payment texts are the payment medium plus reference, then the
        ' details. For "Crédito" they are the day count and an empty string. Any other choice
        ' leaves both empty.
        If cmbdefine.Text = "Contado" Then
            tmpcontrol = cmbmedio.Text & " " & txtref.Text
            tmpcontrol2 = txtdetails.Text
        ElseIf cmbdefine.Text = "Crédito" Then
            tmpcontrol = nudays.Value & " Días"
            tmpcontrol2 = ""
        Else
            tmpcontrol = ""
            tmpcontrol2 = ""
        End If

        OrBuy.OrdendeCompra(lblordennro.Text, TipoOrdenCompra.ToString, "", db1, LBLSUBtotal.Text, lbltotalventa.Text, 0, 0, 0, 0, False, txtprov.Text.ToUpper, txtrifprov.Text, txtdir.Text, txttelef.Text, lbldate.Text, lbldate.Text, txtmail.Text, cmbdefine.Text, tmpcontrol, tmpcontrol2, lbltotalventa.Text, lbltotalarticulos.Text, 0, lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text, lbli1.Text, lbli2.Text, lbli3.Text, cmbtipomenda.Text, DevMonedaValorcambioInternaDBL(Mone.ToString), lblivaretbs.Text, lblislrbs.Text, txtobservaciones.Text, False)
    End Sub
End Class
