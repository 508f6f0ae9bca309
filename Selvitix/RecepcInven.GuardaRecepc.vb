' Runs the goods-receipt form: it builds the item grid, checks scanned codes, records counted
' quantities, saves and reloads receipts, and lists past receipts. A scan runs through
' Txtsearch_KeyPress, then ValidarCodigoOC. ValidarCodigoOC calls EncontrarEnOC, which stores the
' matching grid row in Slselect, and BuscarPorProductosOC, which fills the product labels from the
' productos table. Yesadd then writes the quantity into the row at Slselect. Saving goes through
' GuardaRecepcCompraAqui, which writes the ordencyr header and the items, and then
' AbrirRecepciones reloads the stored .Ddo file. lblrecepnro holding 0 means the receipt has never
' been saved.
Imports System.IO
Imports System.Text
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Drawing
Partial Public Class RecepcInven
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the sixteen-column receipt grid. Yesadd writes into columns 14 and 15. Hidden columns
    ''' 8 to 12 still hold values that AbrirRecepciones loads. The rows are cleared and the totals
    ''' recomputed so the summary matches the empty grid.
    ''' </summary>
    Private Sub PrepararColumnas()
        Me.db1.Columns.Clear()
        Me.db1.Columns.Add(0, "Cantidad")
        Me.db1.Columns.Add(1, "Código")
        Me.db1.Columns.Add(2, "Descripción")
        Me.db1.Columns.Add(3, IVApais.ToString)
        Me.db1.Columns.Add(4, "Presentación")
        Me.db1.Columns.Add(5, "Costo " & Me.LblMonedaOrden.Text)
        Me.db1.Columns.Add(6, "Sub Total " & Me.LblMonedaOrden.Text)
        Me.db1.Columns.Add(7, "Tipo")
        Me.db1.Columns.Add(8, "CCE")
        Me.db1.Columns.Add(9, "Qty")
        Me.db1.Columns.Add(10, "VTax")
        Me.db1.Columns.Add(11, "Empty")
        Me.db1.Columns.Add(12, "PR")
        Me.db1.Columns.Add(13, "check")
        Me.db1.Columns.Add(14, "Diferencia")
        Me.db1.Columns.Add(15, "Ubicación")

        Me.db1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.db1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.db1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.db1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.db1.Columns(8).Width = 80
        Me.db1.Columns(2).Width = 200
        Me.db1.Columns(2).Width = 200
        ' Hidden columns stay in the grid, so every row added by AbrirRecepciones must still
        ' supply a value for each of them.
        Me.db1.Columns(8).Visible = False
        Me.db1.Columns(9).Visible = False
        Me.db1.Columns(10).Visible = False
        Me.db1.Columns(11).Visible = False
        Me.db1.Columns(12).Visible = False
        Me.db1.Rows.Clear()
        SumaRecepción()
    End Sub
    ''' <summary>
    ''' Records the counted quantity for the product that was just validated. It needs a product
    ''' loaded, since an empty lblproductos exits, and a numeric, nonzero quantity. Every early exit
    ''' returns False.
    ''' </summary>
    Private Function Yesadd() As Boolean
        If lblproductos.Text = "" Then Exit Function
        If Not IsNumeric(Me.txtcant.Text) Then
            Me.txtcant.Focus()
            Exit Function
        End If
        If CDbl(Me.txtcant.Text) = 0 Then
            MsgBox("¿Olvidaste definir la cantidad en " & Me.cmbuni.Text & "?", MsgBoxStyle.Exclamation,
                   "Cantidad Inválida")
            Me.txtcant.Focus()
            Exit Function
        End If
        Dim i As Integer
        Dim fonic As Boolean = False
        For i = 0 To db1.RowCount - 1
            ' A row changes only if it matches the search code and its index equals Slselect, as
            ' set by EncontrarEnOC. A duplicate code elsewhere in the grid is left alone.
            If Trim(UCase(txtsearch.Text)) = UCase(db1.Item(1, i).Value) And Slselect = i Then
                ' Column 14 (Diferencia) takes the typed quantity and column 15 (Ubicación) takes
                ' the location chosen in Cmborigena.
                db1.Item(14, i).Value = CDbl(txtcant.Text)
                db1.Item(15, i).Value = Cmborigena.Text
            End If
        Next

        ' Clearing the fields and refocusing the search box readies the next scan. SumaRecepción
        ' then recomputes the totals with the new value.
        Clear1()
        txtsearch.Clear()
        txtsearch.Focus()
        SumaRecepción()
        Return fonic
    End Function
    Private Sub Txtsearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtsearch.KeyPress
        ' Chr(13) is the Enter key, so validation runs only when the user confirms the code.
        If e.KeyChar = Chr(13) Then
            txtsearch.Text = Replace(txtsearch.Text, "'", "")  '***** sanea el searco
            If txtsearch.Text = "" Then Exit Sub
            ValidarCodigoOC()
        End If
    End Sub
    Public Sub ValidarCodigoOC()
        Dim ecode As Short = 0
        ' The quantity box, weight menu and location combo stay disabled unless the code passes
        ' both checks below. Yesadd can therefore only follow a full validation.
        txtcant.Enabled = False
        mnuincluirpeso.Enabled = False
        Cmborigena.Enabled = False
        ' Cancel and save both disable tlsave, and Tledit_Click enables it, so scans are ignored
        ' unless a receipt is being edited.
        If tlsave.Enabled = False Then Exit Sub
        ' ecode works as two digits: the ones digit means the code was found in the grid and the
        ' tens digit means it was found in productos. For example, a code on the order that also
        ' exists in inventory gives 1 + 10 = 11.
        If EncontrarEnOC(txtsearch.Text) Then ecode += 1
        ' This runs after EncontrarEnOC, so Slselect is already set. BuscarPorProductosOC clears
        ' the product labels before refilling them, so a miss leaves them empty.
        If BuscarPorProductosOC(txtsearch.Text) Then ecode += 10

        If ecode = 11 Then
            txtcant.Enabled = True
            mnuincluirpeso.Enabled = True
            Cmborigena.Enabled = True
            txtcant.Focus()
            Exit Sub
        ElseIf ecode = 1 Then
            MsgBox("¡Código encontrado en la Orden de compra mas no en el Inventario!", MsgBoxStyle.Exclamation, "Debe existir el producto en el Inventario")
        ElseIf ecode = 10 Then
            MsgBox("¡Código encontrado en el Inventario mas no en la Orden de compra!", MsgBoxStyle.Exclamation, "Debe existir el producto en la Orden de compra")
        Else

            ' With neither match, the selection resets to row 0 and the product fields are
            ' emptied.
            LimpiarCamposProd()
            Slselect = 0
            txtsearch.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Scans grid column 1 in order, ignoring case, and the first match stores its row index in
    ''' Slselect. When no row matches, Slselect keeps its earlier value and the function returns
    ''' False.
    ''' </summary>
    Public Function EncontrarEnOC(ncode As String) As Boolean
        Dim i As Integer

        Dim encontrado As Boolean = False
        For i = 0 To db1.RowCount - 1
            If Trim(UCase(ncode)) = UCase(db1.Item(1, i).Value) Then
                encontrado = True
                Slselect = i
                Exit For
            End If
        Next

        Return encontrado
    End Function
    ''' <summary>
    ''' Looks up the exact pcode through a parameter on the shared MyCommand. It returns False if
    ''' the connection cannot be opened or the query throws.
    ''' </summary>
    Friend Function BuscarPorProductosOC(bfind As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable()
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pcode, pdescribe, pdepartamento, pcostoreal, pempaque, pmedida, pmedempaque, piva, pden,pmoneydif FROM productos where pcode=@bfind;"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            ' Fields are cleared before filling, so a miss leaves them empty. Only the first
            ' returned row is used.
            LimpiarCamposProd()
            Dim nfind As Boolean = False
            If MyData.Rows.Count > 0 Then
                Me.lblsearch.Text = MyData.Rows(0)("pcode").ToString.ToUpper
                Me.lblproductos.Text = MyData.Rows(0)("pdescribe").ToString.ToUpper
                Me.cmbuni.Text = MyData.Rows(0)("pmedida").ToString
                Me.lblqtyempaque.Text = Reemplazardecimales(MyData.Rows(0)("pempaque").ToString)
                nfind = True
                ' A pden value of 1 marks a composite product. It is rejected with a message, its
                ' fields are cleared and False is returned, which stops ValidarCodigoOC from
                ' reaching code 11.
                If Val(MyData.Rows(0)("pden").ToString) = 1 Then
                    MsgBox("¡No puede incluir un producto Compuesto a una Recepción de Mercancía!", MsgBoxStyle.Exclamation, "Producto Inválido")
                    nfind = False
                    LimpiarCamposProd()
                End If
            End If

            ' The connection is closed on both the success path and the Catch path.
            CN_Close(CoN)
            Return nfind
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' An empty lblproductos makes Yesadd exit, so clearing these fields also blocks adding until
    ''' the next validation.
    ''' </summary>
    Public Sub LimpiarCamposProd()
        Me.lblsearch.Text = ""

        Me.lblproductos.Text = ""
        Me.lblqtyempaque.Text = CStr(0)
        Me.cmbuni.Text = ""
        Me.lbltipoproducto.Text = ""
    End Sub
    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles tlcancel.Click
        ' Zeroing the receipt and order numbers makes the next save create a new receipt instead
        ' of updating the old one.
        lblrecepnro.Text = CStr(0)
        lblordencompra.Text = CStr(0)
        lockpanel(True)
        LockFunciones(True)
        locksearch(True)
        LimpiarTodo()
        tlfind.Enabled = False
        tlsave.Enabled = False
        tlcancel.Enabled = False
        tlnew.Enabled = True
        EsMuyNuevo = 0
        Nbuscar()
        SumaRecepción()
    End Sub
    ''' <summary>
    ''' Saves the header and items under the given status and returns what
    ''' GuardaOrdenCompraoRecepction returns. With no declared return type it returns Object, which
    ''' Tlsave_Click tests as a Boolean.
    ''' </summary>
    Public Function GuardaRecepcCompraAqui(nstatush As Short)
        lbldate.Text = Main.LblFecaja.Text

        ' AbrirRecepciones reads from this same folder under RutaMain and EmpFolder, so the two
        ' paths must stay identical.
        Dim Newfolder As String = RutaMain.ToString & EmpFolder & "RecpMer\"
        If Not My.Computer.FileSystem.DirectoryExists(Newfolder) Then My.Computer.FileSystem.CreateDirectory(Newfolder)

        ' A number of 0 means the receipt was never saved. A new number comes from AumentarNumbers
        ' and a type-1 header is inserted. Otherwise the existing ordencyr row with otipo=1 and
        ' this oidlist is updated.
        If Val(lblrecepnro.Text) = 0 Then

            lblrecepnro.Text = CStr(AumentarNumbers("s"c))
            Call CrearOrdenesOCandMore(1, Val(lblrecepnro.Text), lbldate.Text, Val(txtidprov.Text), txtrifprov.Text, txtprov.Text, 0, nstatush, TipoDocCompraGastosINT(cmbtipodoc.Text))

        Else

            ' The RIF and the name are concatenated into the SQL text, so their apostrophes are
            ' removed. The name is also cut to 70 characters.
            Call CrearVarios("update ordencyr Set odate='" & FechaFormatedYMD(lbldate.Text) & "',oidprov=" & Val(txtidprov.Text) & ",orifprov='" & Replace(txtrifprov.Text, "'", "") & "',onombreprov='" & Strings.Left(Replace(txtprov.Text, "'", ""), 70) & "',omoneda=" & DevMonedaID(LblMonedaOrden.Text) & ",ostatus=" & nstatush & ",oidea=" & TipoDocCompraGastosINT(cmbtipodoc.Text) & " where otipo=1 and oidlist=" & Val(lblrecepnro.Text) & ";", 0)

        End If
        ' The field order must match what AbrirRecepciones reads from a "*" line as B(0) to B(14):
        ' number, receive date, provider id, RIF, name, document note, document type, invoice,
        ' issue date, time, transport, notes, control number, status and order number.
        Dim edoc As String = CStr(Val(lblrecepnro.Text)) & "^" & txtdaterecibe.Value & "^" & txtidprov.Text & "^" & txtrifprov.Text & "^" & txtprov.Text & "^" & txtobservadoc.Text & "^" &
            cmbtipodoc.Text & "^" & txtnumfac.Text & "^" & txtemite.Value & "^" & txthora.Text & "^" & txttransporte.Text & "^" & txtobservaciones.Text & "^" & txtcontrolnro.Text & "^" & nstatush & "^" & Val(lblordencompra.Text)
        Dim eDocA As String = "^" & CStr(0) & "^" & "^" & "^" & "^"
        Dim vxcol As Short = 0
        ' Status 4 passes 4 to RedefinirItems, and every other status passes 0.
        If nstatush = 4 Then vxcol = 4
        RedefinirItems(vxcol)
        Return GuardaOrdenCompraoRecepction(1, db1, Val(lblrecepnro.Text), edoc, eDocA, Me.lblfeetanother.Text, Me.lblanotherheads.Text)
    End Function
    ''' <summary>
    ''' Before saving, there must be a provider, at least one grid row and, for a receipt with an
    ''' order, a nonzero order number. The label is compared against its text exactly as written.
    ''' </summary>
    Private Sub Tlsave_Click(sender As Object, e As EventArgs) Handles tlsave.Click
        If txtprov.Text = "" Then
            MsgBox("No puede almacenar una Recepción sin datos del proveedor", MsgBoxStyle.Exclamation, "Datos incompletos")
            txtrifprov.Focus()
            Exit Sub
        End If
        If db1.Rows.Count = 0 Then
            MsgBox("No puede almacenar una Recepción sin los datos de compra", MsgBoxStyle.Exclamation, "Datos incompletos")
            lbltipoproducto.Focus()
            Exit Sub
        End If

        If lbltiporecep.Text = "Rcepeción con OC #" And Val(lblordencompra.Text) = 0 Then
            MsgBox("No puede almacenar una Recepción con Orden de Compra sin definir la misma!", MsgBoxStyle.Exclamation, "Falta orden de Compra")
            txtprov.Focus()
            Exit Sub
        End If

        ' The receipt is saved with status 0, listed as "Por aplicar" in ListadodeRecepciones. It
        ' is then reloaded from its file so the form shows the stored values, and the toolbar
        ' returns to view mode.
        If GuardaRecepcCompraAqui(0) Then
            lbldate.Text = Main.LblFecaja.Text
            AbrirRecepciones(Val(lblrecepnro.Text), LblMonedaOrden.Text)
            lockpanel(True)
            LockFunciones(True)
            locksearch(True)
            tlfind.Enabled = False
            tlsave.Enabled = False
            tlcancel.Enabled = False
            tlnew.Enabled = True
            EsMuyNuevo = 0
            Nbuscar()

        End If
    End Sub
    ''' <summary>
    ''' Loads the file enfile.Ddo from the receipt folder. A missing file returns False with the
    ''' form untouched. A parse error returns False after the form has already been cleared. Fixed
    ''' file number 1 is used, so no other file may hold that number meanwhile.
    ''' </summary>
    Friend Function AbrirRecepciones(enfile As String, Nmomenda As String) As Boolean
        Dim Newfolder As String = RutaMain.ToString & EmpFolder & "RecpMer\"
        If Not My.Computer.FileSystem.DirectoryExists(Newfolder) Then My.Computer.FileSystem.CreateDirectory(Newfolder)
        If Not My.Computer.FileSystem.FileExists(Newfolder & enfile & ".Ddo") Then Return False
        Try
            LimpiarTodo()
            db1.Rows.Clear()
            Dim Newformat As String = ""
            Dim A As New StringBuilder
            FileOpen(1, Newfolder & enfile & ".Ddo", OpenMode.Input)
            Do While Not EOF(1)
                Dim B(20) As String
                A.Length = 0 : A.Append(LineInput(1))
                If Strings.Left(A.ToString, 1) = "*" Then
                    ' The appended "^^" adds two empty fields and Mid drops the leading marker;
                    ' for example "*12^…" gives B(0) = "12". A header with 13 real fields still
                    ' reaches B(14), which reads as empty and becomes order 0. B(1) and B(8) must
                    ' parse as dates, or the Catch returns False.
                    B = Split(Mid(A.ToString & "^^", 2), "^")
                    lblrecepnro.Text = CStr(Val(B(0)))
                    txtdaterecibe.Value = CDate(B(1))
                    txtidprov.Text = B(2)
                    txtrifprov.Text = B(3)
                    txtprov.Text = B(4)
                    txtobservadoc.Text = B(5)

                    cmbtipodoc.Text = B(6)
                    txtnumfac.Text = B(7)
                    txtemite.Value = CDate(B(8))
                    txthora.Text = B(9)
                    txttransporte.Text = B(10)
                    txtobservaciones.Text = B(11)
                    txtcontrolnro.Text = B(12)
                    lblstatusret.Text = LoStatusOrdenCompraSTR(CInt(Val(B(13))))
                    lblordencompra.Text = CStr(Val(B(14)))
                    ' The currency is not read from the file; it comes from the caller's argument.
                    LblMonedaOrden.Text = Nmomenda
                ElseIf Strings.Left(A.ToString, 1) = "~" Then
                    ' Lines starting with "~" are skipped, and lines with any other unknown prefix
                    ' are ignored as well.
                    Continue Do
                ElseIf Strings.Left(A.ToString, 1) = "{" Then
                    ' The eight padding tabs mean an item line needs at least 8 real fields to
                    ' reach B(15). Fewer fields throw, and the load returns False.
                    B = Split(Mid(A.ToString & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab, 2), vbTab)
                    ' When no numeric Diferencia is stored, it falls back to the quantity in B(0).
                    ' An item that was never counted therefore shows its ordered amount.
                    If Not IsNumeric(B(14)) Then B(14) = B(0)
                    ' Quantity and difference use the unit format chosen from the Tipo field B(7).
                    ' Cost and subtotal use DecTot decimals. B(9) and B(10) must be numeric.
                    db1.Rows.Add(New Object() {My_Formati(CDbl(B(0)), DevFormatoUnidadINT(B(7)), 1), B(1), B(2), B(3), B(4), My_Formati(CDbl(B(5)), DecTot, 1), My_Formati(CDbl(B(6)), DecTot, 1), B(7), B(8), CDbl(B(9)), CDbl(B(10)), B(11), Val(B(12)), B(13), My_Formati(CDbl(B(14)), DevFormatoUnidadINT(B(7)), 1), B(15)})
                End If
            Loop
            FileClose(1)
            Text = "Recepción de Merccancía Número # " & lblrecepnro.Text & Newformat

            SumaRecepción()
            Return True
        Catch ex As Exception
            ' The file is closed on error so that number 1 is freed for the next open.
            FileClose(1)
            Return False
        End Try
    End Function
    Public Sub lockpanel(fc As Boolean)
        Me.ToolStrip2.Enabled = fc
    End Sub
    Public Sub locksearch(fc As Boolean)
        ' Passing True makes the search box read-only, and Tlcancel_Click and Tlsave_Click both
        ' lock it that way.
        Me.txtsearch.ReadOnly = fc
    End Sub
    Private Sub Tledit_Click(sender As Object, e As EventArgs) Handles tledit.Click
        ' Receipts still marked new (EsMuyNuevo = 1) and receipts never saved (number 0) cannot
        ' enter edit mode.
        If EsMuyNuevo = 1 Then Exit Sub
        If Val(lblrecepnro.Text) = 0 Then Exit Sub
        If lblstatusret.Text = LoStatusOrdenCompraSTR(2) Then tledit.Enabled = False : Exit Sub

        ' An applied receipt (status 2) cannot be edited. A receipt with status 0 opens for
        ' editing directly. Any other status needs a confirmation and the Seguro check (HrespA) first.
        If lblstatusret.Text <> LoStatusOrdenCompraSTR(0) Then
            Dim respare As Short = MsgBox("¿Desea Modificar la información de esta Recepción de Compra?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Editar Recepción de Compra")
            If respare = MsgBoxResult.No Then Exit Sub
            Seguro(117, "Editando Recepción de Compra #" & Me.lblrecepnro.Text)
            If HrespA = False Then Exit Sub
        End If
        ' Once allowed, the title changes, the panels unlock, and only save and cancel remain
        ' available.
        Me.Text = "Editando Recepción de Compra #" & Me.lblrecepnro.Text
        LockFunciones(False)
        lockpanel(False)
        tlsave.Enabled = True
        tlcancel.Enabled = True
        tledit.Enabled = False
        tlnew.Enabled = False
        SumaRecepción()
        Me.txtrifprov.Focus()
    End Sub
    Public Sub Exportarlo(ilo As Integer)
        ' Exporting needs at least one row and a saved receipt number.
        If db1.Rows.Count = 0 Then Exit Sub
        If Val(lblrecepnro.Text) = 0 Then
            MsgBox("¡Debe guardar la Recepción de Mercancía antes de ejecutar esta Operación!", MsgBoxStyle.Exclamation, "Recepción no almacenada")
            Exit Sub
        End If
        Dim SaveFileDialog1 As New SaveFileDialog
        SaveFileDialog1.Title = "Exportar Recepción"
        SaveFileDialog1.Filter = "Archivo de Excell(*.xls) |*.xls"
        Try
            Dim efecto As Boolean = False
            If SaveFileDialog1.ShowDialog = DialogResult.OK Then
                ' The footer row holds the total-articles text followed by six tabs, and tab is
                ' the separator. A cancelled dialog shows no message.
                If ExportarReporteS(db1, "Recepción de Compra " & lblrecepnro.Text, SaveFileDialog1.FileName,
                                    Me.lbltotalarticulos.Text & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9) & Chr(9), Chr(9), False) Then
                    efecto = True
                Else
                    MsgBox("Imposible Exportar", MsgBoxStyle.Exclamation, "Error al Exportar")
                End If
            End If
            If efecto Then MsgBox("Archivo Exportado Satisfactoriamente", MsgBoxStyle.Information, "Proceso Satisfactorio")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error al Exportar")
        End Try
    End Sub
    Private Sub Txtcant_MouseHover(sender As Object, e As EventArgs) Handles txtcant.MouseHover
        Dim strHelp As String
        strHelp = "Indique la cantidad y presione Enter para agregar"
        tpl1.SetToolTip(txtcant, strHelp)
        tpl1.ToolTipTitle = "Cantidad de Items"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub
    Private Sub Txtsearch_MouseHover(sender As Object, e As EventArgs) Handles txtsearch.MouseHover
        Dim strHelp As String
        strHelp = "Escriba el Código y presione Enter para Buscar"
        tpl1.SetToolTip(txtsearch, strHelp)
        tpl1.ToolTipTitle = "Busqueda de productos"
        tpl1.ToolTipIcon = ToolTipIcon.Info
    End Sub
    ''' <summary>
    ''' Rebuilds dbhistoric and fills it with ordencyr headers of type nkey, filtered according to
    ''' the text of opcbuscas. It returns True only when rows are found; otherwise the grid keeps
    ''' only its column headers.
    ''' </summary>
    Public Function ListadodeRecepciones(bfind As String, opcbuscas As String, nkey As Short) As Boolean
        dbhistoric.Rows.Clear()
        dbhistoric.Columns.Clear()
        dbhistoric.Columns.Add(0, "Fecha Recepción")
        dbhistoric.Columns.Add(1, "Número Recepción")
        dbhistoric.Columns.Add(2, "Proveedor")
        dbhistoric.Columns.Add(3, IDpais.ToString)
        dbhistoric.Columns.Add(4, "ID Prov")
        dbhistoric.Columns.Add(5, "Status")
        dbhistoric.Columns.Add(6, "Moneda")
        dbhistoric.Columns.Add(7, "TipoDoc")
        dbhistoric.Columns(0).DefaultCellStyle.Format = "dd/MM/yyyy"
        dbhistoric.Columns(0).Width = 100
        dbhistoric.Columns(2).Width = 300
        dbhistoric.Columns(6).Visible = False
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Return False
        MyData = New DataTable()

        MyCommand.Connection = CoN
        Dim oquery As String = ""
        Dim ovalue As String = ""
        ' Dots and dashes are removed from both the input and the stored RIF, so "J-1234.5"
        ' becomes "J12345" and matches stored "J-12345". The trailing % makes it a prefix match.
        If opcbuscas = "Por " & IDpais.ToString & " proveedor" Then
            bfind = Replace(Trim(bfind), ".", "")
            bfind = Replace(bfind, "-", "")
            oquery = " and replace(replace(orifprov,'-',''),'.','') like @bfind ORDER BY orifprov asc"
            ovalue = bfind & "%"
        ElseIf opcbuscas = "Por fecha" Then
            oquery = " and odate=@bfind ORDER BY odate asc"
            ovalue = FechaFormatedYMD(bfind) & "%"
        ElseIf opcbuscas = "Por ID proveedor" Then
            oquery = " and oidprov like @bfind ORDER BY onombreprov asc"
            ovalue = bfind & "%"
        ElseIf opcbuscas = "Por proveedor" Then
            oquery = " and onombreprov like @bfind ORDER BY onombreprov asc"
            ovalue = bfind & "%"
        ElseIf opcbuscas = "Totalmente aplicada" Then
            oquery = " and ostatus=2 order by onombreprov asc"
        ElseIf opcbuscas = "Parcialmente aplicada" Then
            oquery = " and ostatus=3 order by onombreprov asc"
        ElseIf opcbuscas = "Por aplicar" Then
            oquery = " and ostatus=0 order by onombreprov asc"
        End If


        ' nkey is a Short, so concatenation adds only digits. The search value travels through
        ' @bfind.
        MyCommand.CommandText = "select otipo,oidlist,odate,oidprov,orifprov,onombreprov,omoneda,ostatus,oidea from ordencyr where otipo=" & CStr(nkey) & oquery & ";"
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", ovalue)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)

            Dim nfind As Boolean = False
            If MyData.Rows.Count > 0 Then
                dbhistoric.Rows.Clear()
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' The status column keeps the numeric code. Rows with status 2 are coloured
                    ' green, 3 yellow and 4 blue, and any other status keeps the default colour.
                    Dim nstat As Short = CShort(Val(MyData.Rows(i)("ostatus").ToString))
                    ' The RIF is shown without dashes, and odate is converted from its stored
                    ' year-month-day form.
                    dbhistoric.Rows.Add(FechaFormatedCustomFromYMD(MyData.Rows(i)("odate").ToString), MyData.Rows(i)("oidlist").ToString.ToUpper, MyData.Rows(i)("onombreprov").ToString.ToUpper, Replace(MyData.Rows(i)("orifprov").ToString, "-", ""), MyData.Rows(i)("oidprov").ToString, nstat, MyData.Rows(i)("omoneda").ToString, MyData.Rows(i)("oidea").ToString)
                    If nstat = 2 Then
                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightGreen)
                    ElseIf nstat = 3 Then
                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightYellow)
                    ElseIf nstat = 4 Then
                        ColorearUnaLinea(dbhistoric, dbhistoric.Rows.Count - 1, Color.LightBlue)
                    End If
                Next
                nfind = True
            End If
            CN_Close(CoN)
            Return nfind
        Catch ex As Exception
            CN_Close(CoN)
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The three new-receipt menu items call NuewRecepción with modes 1, 2 and 3: with order, from
    ''' the products file, and without order.
    ''' </summary>
    Private Sub ConOrdenDeCompraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConOrdenDeCompraToolStripMenuItem.Click
        NuewRecepción(1)
    End Sub

    Private Sub ConArchivoDeProductosToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ConArchivoDeProductosToolStripMenuItem.Click
        NuewRecepción(2)
    End Sub

    Private Sub SinOrdenDeCompraToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SinOrdenDeCompraToolStripMenuItem.Click
        NuewRecepción(3)
    End Sub

    ''' <summary>
    ''' This button reuses the exit menu item's handler instead of repeating its logic.
    ''' </summary>
    Private Sub ToolStripButton16_Click(sender As Object, e As EventArgs) Handles ToolStripButton16.Click
        Me.SalirToolStripMenuItem.PerformClick()
    End Sub
End Class
