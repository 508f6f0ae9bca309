' Runs a merchandise-receipt form. It looks up suppliers in the local database, fills a grid of
' expected and received quantities, imports a receipt from an encrypted branch file, and keeps the
' totals and toolbar buttons in step with the grid. On load the form fills its combos and calls
' LimpiarTodo, which empties the grid and runs SumaRecepción. NuewRecepción offers to save an
' unsaved receipt, then resets and unlocks the form and branches to search, manual entry or file
' import. A grid click or key-up stores the current row in the shared Slrow, which a double-click
' or Enter later reads to reload that product.
Imports System.Drawing.Printing
Imports System.Text

Partial Public Class RecepcInven
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the supplier module as a modal dialog, with 10 written to its lblaccion, unless
    ''' FormIsOpenYet reports that it is already open; in that case only a warning is shown.
    ''' </summary>
    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        If FormIsOpenYet("proveedor") = False Then
            proveedor.lblaccion.Text = 10
            proveedor.ShowDialog()
        Else
            MsgBox("¡Ya esta abierto el módulo de proveedores!", MsgBoxStyle.Exclamation, "Proveedores")
        End If
    End Sub
    ''' <summary>
    ''' Resets the header fields and empties the grid. The dates come from Main's cash-date label,
    ''' not the system clock.
    ''' </summary>
    Private Sub LimpiarTodo()
        lblstatusret.Text = LoStatusOrdenCompraSTR(0)

        txtrifprov.Text = ""
        txtprov.Text = ""
        txtidprov.Text = ""
        cmbtipodoc.Text = TipoDocCompraGastosSTR(0)
        txtnumfac.Text = ""
        ' txtemite takes a date Value, so the label text is converted implicitly and must parse as
        ' a date.
        txtemite.Value = Main.LblFecaja.Text


        txtdaterecibe.Text = Main.LblFecaja.Text
        txthora.Text = Main.lblhora.Text
        txttransporte.Text = ""

        lbltipoproducto.Text = ""
        txtsearch.Text = ""
        lblproductos.Text = ""
        txtcant.Text = ""
        txtobservaciones.Text = ""
        lblanotherheads.Text = ""
        lblfeetanother.Text = ""

        lblquanty1.Text = 0
        lblqtyOK.Text = 0
        lbltotalarfail.Text = 0

        ' With no rows, SumaRecepción's loop does nothing, so every total becomes 0 and tlterminar
        ' stays disabled.
        db1.Rows.Clear()
        SumaRecepción()

    End Sub
    Private Sub Recepción_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblstatusret.BackColor = MyColorDordaBex
        Label4.BackColor = MyColorDordaBex
        Label19.Text = IDpais.ToString
        Label1.Text = "Sub Total"
        lbltotalarfail.Text = "Total " + IVApais.ToString
        lblqtyOK.Text = "Total"

        lblrecepnro.Text = 0

        lbldate.Text = Main.LblFecaja.Text

        LblMonedaOrden.Text = Mone.ToString

        ' Entries 0, 5, 2 and 3 of TipoDocCompraGastosSTR are added in that order. The file import
        ' maps its document codes onto entries 0, 5 and 3 of the same array.
        cmbtipodoc.Items.Clear()
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(0))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(5))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(2))
        cmbtipodoc.Items.Add(TipoDocCompraGastosSTR(3))

        PrepararColumnas()

        Me.Location = New Point(4, 6)
        lbldate.Text = Main.LblFecaja.Text

        lblsearch.Text = ""

        LimpiarTodo()

        Nbuscar()

        ToolStrip1.Focus()


        ' Origin choices are a fixed list: local stock plus ten numbered deposits, with local
        ' stock as the default.
        Cmborigena.Items.Clear()
        Cmborigena.Text = ""
        Cmborigena.Items.Add("Existencia Local")
        Cmborigena.Items.Add("Deposito 1")
        Cmborigena.Items.Add("Deposito 2")
        Cmborigena.Items.Add("Deposito 3")
        Cmborigena.Items.Add("Deposito 4")
        Cmborigena.Items.Add("Deposito 5")
        Cmborigena.Items.Add("Deposito 6")
        Cmborigena.Items.Add("Deposito 7")
        Cmborigena.Items.Add("Deposito 8")
        Cmborigena.Items.Add("Deposito 9")
        Cmborigena.Items.Add("Deposito 10")
        Cmborigena.Text = "Existencia Local"

        ' The import-from-branch menu is shown only when FilialEYes is positive.
        MnuFileFromFilial.Visible = False

        If FilialEYes > 0 Then
            MnuFileFromFilial.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Locks or unlocks the receipt header. True makes the text boxes read-only and disables the
    ''' buttons, combo and date pickers; False does the opposite.
    ''' </summary>
    Public Sub LockFunciones(truep As Boolean)
        txtrifprov.ReadOnly = truep
        txtprov.ReadOnly = truep
        txtsearch.ReadOnly = truep
        txtnumfac.ReadOnly = truep
        txtcontrolnro.ReadOnly = truep
        txtobservadoc.ReadOnly = truep
        txthora.ReadOnly = truep

        txttransporte.ReadOnly = truep

        txtcant.ReadOnly = truep
        txtobservaciones.ReadOnly = truep

        ' Flips the by-value parameter so that Enabled gets the opposite of ReadOnly. For example,
        ' LockFunciones(False) leaves the text boxes editable and the buttons enabled.
        If truep = False Then
            truep = True
        Else
            truep = False
        End If

        Button10.Enabled = truep
        lbltipoproducto.Enabled = truep
        Button2.Enabled = truep
        cmbtipodoc.Enabled = truep
        txtemite.Enabled = truep
        txtdaterecibe.Enabled = truep
    End Sub

    ''' <summary>
    ''' Stores the selected row index in Slrow. Subhacer reads that shared value later, on a
    ''' double-click or Enter.
    ''' </summary>
    Private Sub Hacer()
        If db1.Rows.Count = 0 Then Exit Sub
        Slrow = db1.CurrentRow.Index
    End Sub
    ''' <summary>
    ''' Loads the product code from column 1 of the stored row into the search box and runs ValidarCodigoOC.
    ''' </summary>
    Private Sub Subhacer()
        If db1.Rows.Count = 0 Then Exit Sub
        txtsearch.Text = db1.Item(1, Slrow).Value
        ValidarCodigoOC()
    End Sub
    Private Sub db1_Click(sender As Object, e As EventArgs) Handles db1.Click
        Hacer()
    End Sub

    Private Sub db1_KeyUp(sender As Object, e As KeyEventArgs) Handles db1.KeyUp
        Hacer()
    End Sub

    Private Sub db1_DoubleClick(sender As Object, e As EventArgs) Handles db1.DoubleClick
        Subhacer()
    End Sub
    ''' <summary>
    ''' Enter on the grid does the same thing as a double-click.
    ''' </summary>
    Private Sub db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles db1.KeyPress
        If db1.Rows.Count = 0 Then Exit Sub
        If e.KeyChar = Chr(13) Then Subhacer()
    End Sub
    ''' <summary>
    ''' Column 14 holds the received quantity and column 0 the expected one. Example: rows (expected
    ''' 10, received 7) and (5, 5) give pink and green, lblquanty1 = 15, lbltotalarfail = 1 short
    ''' row, lblqtyfail = 3 missing units, and lblqtyOK = 5 received units from fully received rows.
    ''' </summary>
    Friend Sub SumaRecepción()
        Dim jj As Integer, cuantas As Integer, cuantasfaltan As Integer, cuantasokey As Integer
        Dim cantidadRecibidaOk As Double, olasfalt As Double
        Dim esquefalta As Double

        tlterminar.Enabled = False

        cuantas = 0 : cuantasfaltan = 0 : cuantasokey = 0 : cantidadRecibidaOk = 0 : olasfalt = 0 : esquefalta = 0

        For jj = 0 To db1.Rows.Count - 1
            ' A blank or non-numeric received value is set to 0 before CDbl, so that row counts as
            ' short by its whole expected quantity.
            If IsNumeric(db1.Item(14, jj).Value) = False Then db1.Item(14, jj).Value = 0

            If CDbl(db1.Item(14, jj).Value) >= CDbl(db1.Item(0, jj).Value) Then
                ColorearUnaLinea(db1, jj, Color.LightGreen)
                cuantasokey += 1
                cantidadRecibidaOk += CDbl(db1.Item(14, jj).Value)
            Else
                ColorearUnaLinea(db1, jj, Color.LightPink)
                cuantasfaltan += 1
                olasfalt += CDbl(db1.Item(0, jj).Value) - CDbl(db1.Item(14, jj).Value)
            End If
            esquefalta += CDbl(db1.Item(0, jj).Value)
            ' A status of 1 in column 12 (written by RedefinirItems) repaints the row yellow after
            ' green or pink. The row still counts in the ok or short totals above.
            If Val(db1.Item(12, jj).Value) = 1 Then
                ColorearUnaLinea(db1, jj, Color.LightYellow)
                cuantas += 1
            End If
        Next

        lblquanty1.Text = esquefalta
        lblqtyOK.Text = cuantasokey
        lbltotalarfail.Text = cuantasfaltan
        lblqtyfail.Text = olasfalt

        ' This overwrites the count assigned two lines up. The label ends up holding the summed
        ' received quantity of rows that are fully received.
        lblqtyOK.Text = cantidadRecibidaOk

        ' Finish is enabled only if at least one row is fully received and the status is entry 0
        ' of LoStatusOrdenCompraSTR.
        If cuantasokey > 0 And lblstatusret.Text = LoStatusOrdenCompraSTR(0) Then
            tlterminar.Enabled = True
        End If

        tledit.Enabled = False
        ' Edit needs a saved receipt number above 0. Statuses 2 and 4 then turn it off again, and
        ' status 4 also turns off finish.
        If Val(lblrecepnro.Text) > 0 Then
            tledit.Enabled = True
        End If

        If lblstatusret.Text = LoStatusOrdenCompraSTR(2) Then
            tledit.Enabled = False
        End If
        If lblstatusret.Text = LoStatusOrdenCompraSTR(4) Then
            tledit.Enabled = False
            tlterminar.Enabled = False
        End If

        lbltotalarticulos.Text = db1.RowCount
    End Sub
    ''' <summary>
    ''' Returns True when a product may be added. An empty code returns True; any row whose code
    ''' (column 1) equals ecod and whose type (column 8) equals etipol returns False. Example: "A1"
    ''' already present with type 2 gives False for type 2 and True for type 1.
    ''' </summary>
    Public Function comprobarCodigO(ecod As String, etipol As Int16) As Boolean
        Dim saly As Boolean
        saly = False

        If ecod = "" Then
            Return True
        End If

        Dim elem As Integer

        For elem = 0 To db1.Rows.Count - 1
            If db1.Item(1, elem).Value = ecod And Val(db1.Item(8, elem).Value) = etipol Then saly = True
        Next

        If saly = True Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Writes the same status into column 12 of every row. A value of 1 makes SumaRecepción paint
    ''' the rows yellow.
    ''' </summary>
    Friend Sub RedefinirItems(nstatus As Short) '1 listo , revision, problema, regresado
        Dim jjx As Int16
        For jjx = 0 To db1.Rows.Count - 1
            db1.Item(12, jjx).Value = nstatus

        Next
    End Sub

    ''' <summary>
    ''' Search works only while the header is unlocked (Button2 enabled) and the product type reads
    ''' "Producto Existente". It opens Busqueda as an MDI child of Main, tagged "28", with
    ''' "Recepcion" as the caller.
    ''' </summary>
    Private Sub BuscarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuscarToolStripMenuItem.Click
        If Button2.Enabled = False Then Exit Sub

        If lbltipoproducto.Text = "Producto Existente" Then
            Busqueda.Tag = "28"
            Busqueda.lblllamada.Text = "Recepcion"
            Busqueda.tLadd.Enabled = True
            Busqueda.MdiParent = Main
            Busqueda.TextBox1.Focus()
            Busqueda.Show()
        End If
    End Sub

    ''' <summary>
    ''' When the unit is DevUniMedidaStr(0), only digits, backspace and Enter are kept. Other units
    ''' also accept a separator, which is first passed through Cambiadecimales. Enter is kept in
    ''' both branches, so it reaches Yesadd.
    ''' </summary>
    Private Sub Txtcant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtcant.KeyPress
        If cmbuni.Text = DevUniMedidaStr(0) Then
            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8&), Chr(13&)
                Case Else
                    e.KeyChar = ""
            End Select
        Else
            If e.KeyChar = "." Or e.KeyChar = "," Then e.KeyChar = Chr(Cambiadecimales(e.KeyChar))

            Select Case e.KeyChar
                Case "0"c To "9"c, Chr(8&), Chr(13&), ","c, "."c
                Case Else
                    e.KeyChar = ""
            End Select
        End If
        If e.KeyChar = Chr(13) Then Yesadd()
    End Sub

    ''' <summary>
    ''' Clears the current product entry, resets the unit to its default, and returns focus to the
    ''' quantity box for the next item.
    ''' </summary>
    Private Sub Clear1()
        lblproductos.Text = ""
        txtcant.Text = ""
        cmbuni.Text = DevUniMedidaStr(0)
        txtcant.Focus()
    End Sub
    ''' <summary>
    ''' auno picks the start mode: 1 opens the find tool with the supplier locked, 2 starts manual
    ''' entry at the supplier ID, and 3 imports a branch file. An unsaved receipt (EsMuyNuevo = 1,
    ''' rows present, number 0) is offered for saving first.
    ''' </summary>
    Private Sub NuewRecepción(auno As Int16)
        If EsMuyNuevo = 1 And db1.RowCount > 0 And Val(lblrecepnro.Text) = 0 Then
            Dim Result As Int16 = MsgBox("¿Desea guardar los cambios en la Recepción de Mercancía Actual?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Recepción en proceso")
            If Result = vbYes Then
                If txtprov.Text = "" Then
                    MsgBox("No puede almacenar una Recepción sin datos del proveedor", MsgBoxStyle.Exclamation, "Datos incompletos")
                    txtrifprov.Focus()

                    ' Leaving here skips the reset below, so the current receipt stays intact and
                    ' the supplier can be entered before trying again.
                    Exit Sub
                End If

                ' Answering No skips saving and falls through, so LimpiarTodo below discards the
                ' current grid.
                If GuardaRecepcCompraAqui(0) Then MsgBox("¡Recepción Guardada Satisfactoriamente!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Recepción en Proceso almacenada")
            End If
        End If


        lbltiporecep.Text = "Rcepeción #"
        EsMuyNuevo = 1

        lblrecepnro.Text = 0
        lblordencompra.Text = 0

        lbldate.Text = Main.LblFecaja.Text

        lblstatusret.Text = LoStatusOrdenCompraSTR(0)

        LockFunciones(False)
        lockpanel(False)
        locksearch(False)

        tlsave.Enabled = True
        tlcancel.Enabled = True

        tledit.Enabled = False
        tlnew.Enabled = False

        LimpiarTodo()

        SumaRecepción()

        If auno = 1 Then
            tlfind.Enabled = True


            ' LockFunciones(False) has just opened everything, so mode 1 locks the supplier fields
            ' and button again before raising the find button's click.
            txtrifprov.ReadOnly = True
            txtprov.ReadOnly = True
            Button10.Enabled = False

            tlfind.PerformClick()
        ElseIf auno = 2 Then
            tlfind.Enabled = False


            txtrifprov.Focus()
        ElseIf auno = 3 Then
            tlfind.Enabled = False


            txtrifprov.Focus()
            ' On an import failure the form is cleared again, so no header fields or rows from a
            ' partly read file remain.
            If ProcesarFilefromFilial() = False Then
                MsgBox("¡No se pudo encontrar la información del archivo de filiales!", MsgBoxStyle.Exclamation, "Recepción fallida mediante archivo")

                LimpiarTodo()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns False if the dialog is cancelled, the file is missing, or any exception occurs. Each
    ''' line is decrypted by Correo.DesEncriptarCadena. Lines starting with "*" are a ^-separated
    ''' header, lines starting with "{" are item rows, and any other line is ignored.
    ''' </summary>
    Public Function ProcesarFilefromFilial() As Boolean

        Dim ofil0 As New OpenFileDialog()
        Dim factivo As String

        With ofil0
            .Title = "Abrir Archivo de datos a Importar"
            .Filter = "Imp (Archivo Imp) |*.imp" & "|" & "Archivos de filiales .IMP |*.imp"
        End With

        Dim erespuestas As DialogResult = ofil0.ShowDialog()

        If erespuestas <> Windows.Forms.DialogResult.OK Then Return False

        factivo = ofil0.FileName

        Try
            If My.Computer.FileSystem.FileExists(factivo) = False Then
                Return False
            End If

            LimpiarTodo()

            db1.Rows.Clear()

            Dim ssd As New StringBuilder

            ' Uses the fixed file number 1. The Catch closes it as well, so a failure in the
            ' middle of the file does not leave it open.
            FileOpen(1, factivo, OpenMode.Input)

            Dim sym2 As New Selvitix.Correo

            While Not EOF(1)
                Dim lol As String
                lol = sym2.DesEncriptarCadena(LineInput(1))

                ssd.Clear()
                ssd.Append(lol)
                If Microsoft.VisualBasic.Left(ssd.ToString, 1) = "*" Then
                    ' Mid from position 2 drops the "*" marker. The two appended carets add empty
                    ' trailing fields, so a header with exactly nine fields still yields empty
                    ' strings for data(9) and data(10).
                    Dim data() As String = Split(Mid(ssd.ToString & "^^", 2), "^")


                    lbldate.Text = data(0)
                    txtidprov.Text = 0
                    txtrifprov.Text = data(2)
                    txtprov.Text = data(3)

                    ' If the supplier ID exists locally, the database values replace the file's
                    ' name and the id of 0; otherwise the file values remain.
                    LocalProveedores(data(2))


                    ' Header field 8 maps "FCT" to document type 0, "NTE" to type 5, and any other
                    ' code to type 3.
                    If data(8) = "FCT" Then
                        cmbtipodoc.Text = TipoDocCompraGastosSTR(0)
                    ElseIf data(8) = "NTE" Then
                        cmbtipodoc.Text = TipoDocCompraGastosSTR(5)
                    Else
                        cmbtipodoc.Text = TipoDocCompraGastosSTR(3)
                    End If


                    txtnumfac.Text = data(9)
                    txtcontrolnro.Text = data(10)

                    txtemite.Text = data(0)
                    txtobservadoc.Text = "Importado desde filial pedido Nro. " + data(6)

                    ' Field 7 is a numeric currency code. The grid columns are rebuilt only when
                    ' that currency differs from the local Mone.
                    LblMonedaOrden.Text = DevMonedaSTR(Val(data(7)))

                    If LblMonedaOrden.Text <> Mone.ToString Then PrepararColumnas()

                    ' Keeps the whole header, minus its marker and with the added carets, in
                    ' lblfeetanother.
                    lblfeetanother.Text = Mid(ssd.ToString & "^^", 2)

                ElseIf Microsoft.VisualBasic.Left(ssd.ToString, 1) = "{" Then

                    ' Fields are split on "|!|", and index 25 is read, so at least 26 fields are
                    ' needed. bv(0), formatted with the decimals of unit bv(6), becomes the
                    ' expected quantity in column 0. bv(13) becomes the type in column 8, column
                    ' 12 starts at "0", and column 14 (received) starts blank, which SumaRecepción
                    ' turns into 0.
                    Dim bv() As String = Split(Mid(ssd.ToString, 2), "|!|")
                    Dim bt0 As Boolean = True
                    If bt0 = True Then
                        db1.Rows.Add(My_Formati(CDbl(bv(0)), DevFormatoUnidadINT(bv(6)), 1), bv(1), bv(2), bv(5), bv(22), My_Formati(CDbl(bv(3)), DecTot, 1), My_Formati(CDbl(bv(4)), DecTot, 1), bv(6), bv(13), CDbl(bv(23)), CDbl(bv(25)), "", "0", "0", "", "")
                    End If
                End If
            End While
            FileClose(1)
            ' SumaRecepción then decides tledit again from the receipt number and the status.
            tledit.Enabled = True
            SumaRecepción()

            ProcesarFilefromFilial = True
            Exit Function

        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An empty argument returns the default False without querying. The first matching supplier
    ''' fills the id, name and ID boxes, and the result is True only when a row was found. The
    ''' connection is closed on both the success path and the error path.
    ''' </summary>
    Friend Function LocalProveedores(bfind As String) As Boolean
        If bfind = "" Then Exit Function
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            LocalProveedores = False
            Exit Function
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Dashes are stripped from both the stored value and the argument, so an ID typed with or
        ' without dashes matches.
        MyCommand.CommandText = "select sproid, snombre, srif from proveedores where replace(srif,'-','') = @rif;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@rif", Replace(bfind, "-", ""))

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)

            Dim sirve2 As Boolean = False

            If MyData.Rows.Count > 0 Then
                txtidprov.Text = Val(MyData.Rows(0).Item("sproid").ToString)
                txtprov.Text = MyData.Rows(0).Item("snombre").ToString
                txtrifprov.Text = MyData.Rows(0).Item("srif").ToString
                sirve2 = True
            End If

            CN_Close(CoN)
            LocalProveedores = sirve2


        Catch ex As Exception
            CN_Close(CoN)
            LocalProveedores = False
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Enter looks up the typed supplier ID. A match moves focus to the document type; a miss shows
    ''' a warning and keeps focus on the ID box.
    ''' </summary>
    Private Sub Txtrifprov_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtrifprov.KeyPress
        If e.KeyChar = Chr(13) Then
            If txtrifprov.Text = "" Then
                Exit Sub
            Else
                If LocalProveedores(txtrifprov.Text) = True Then
                    cmbtipodoc.Focus()
                Else
                    MsgBox("¡No existe el proveedor solicitado con el " + IDpais.ToString + " " + txtrifprov.Text, MsgBoxStyle.Exclamation, "Proveedor no encontrado")
                    txtrifprov.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub Txtprov_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtprov.KeyPress
        If e.KeyChar = Chr(13) Then cmbtipodoc.Focus()
    End Sub

    ''' <summary>
    ''' Selecting all the text lets typing replace the old quantity; the green highlight lasts until
    ''' LostFocus restores the window colour. A read-only box gets neither.
    ''' </summary>
    Private Sub Txtcant_GotFocus(sender As Object, e As EventArgs) Handles txtcant.GotFocus
        If txtcant.ReadOnly = True Then Exit Sub
        If txtcant.Text <> "" Then
            txtcant.SelectionStart = 0
            txtcant.SelectionLength = Len(txtcant.Text)
        End If

        txtcant.BackColor = Color.LightGreen
    End Sub

    Private Sub Txtcant_LostFocus(sender As Object, e As EventArgs) Handles txtcant.LostFocus
        txtcant.BackColor = SystemColors.Window
    End Sub

    Private Sub Recepción_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ToolStrip1.Focus()
    End Sub

    ''' <summary>
    ''' The form is disposed right after closing.
    ''' </summary>
    Private Sub SalirToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SalirToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' Delegates to the search menu item, whose handler checks Button2.Enabled itself.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        BuscarToolStripMenuItem.PerformClick()
    End Sub

End Class
