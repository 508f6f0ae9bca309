' This form lists the payments recorded for one order and document type, lets the user add
' payments through the MediosPagosAdd dialog or delete one that is not locked, and passes the set
' on to income or expense processing. On load, ConfiguraGridPagos builds the grid columns,
' CargarPagos fills them from the ispagos table, and SumaPagos runs afterwards; adding or deleting
' a payment reloads and sums again in the same order. Cells are read and written by column
' position, so CargarPagos's argument order, the column layout and the indexes read in
' Btndeletepay_Click must change together. slrow is set when the grid is clicked or a key is
' released, and it carries the selected row to the delete handler.
Partial Public Class PagoCtrlNew
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Button6 reaches this handler through PerformClick, so both buttons end the form by closing
    ''' it.
    ''' </summary>
    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from nothing on every call, leaving it with no rows, and always returns
    ''' False, which the Load handler ignores. The headers of columns 4 and 10 include the text of
    ''' Mone at the moment of the call.
    ''' </summary>
    Function ConfiguraGridPagos() As Boolean
        Dim DJ As New DataGridViewImageColumn
        DJ.Name = "0"
        DJ.HeaderText = ""

        ' Clearing the columns first keeps a repeated call from adding duplicates. Each numeric
        ' first argument to Add is converted to the column name, so columns "1" to "26" are named
        ' after their positions.
        DbPagos.Columns.Clear()
        DbPagos.Columns.Add(DJ)
        DbPagos.Columns.Add(1, "Medio")
        DbPagos.Columns.Add(2, "Moneda")
        DbPagos.Columns.Add(3, "Monto ")
        DbPagos.Columns.Add(4, "Monto " & Mone.ToString)
        DbPagos.Columns.Add(5, "Referencia")
        DbPagos.Columns.Add(6, "ID Medio")
        DbPagos.Columns.Add(7, "Id Interno")
        DbPagos.Columns.Add(8, "ID Pedido")
        DbPagos.Columns.Add(9, "Categoría")
        DbPagos.Columns.Add(10, "Tasa de Cambio " & Mone.ToString)
        DbPagos.Columns.Add(11, "Fecha")
        DbPagos.Columns.Add(12, "Hora")
        DbPagos.Columns.Add(13, "ID Banco")
        DbPagos.Columns.Add(14, "DebeHaber")
        DbPagos.Columns.Add(15, "Status")
        DbPagos.Columns.Add(16, "Ambito")
        DbPagos.Columns.Add(17, "Fecha Operación")
        DbPagos.Columns.Add(18, "ID Bank Recip")
        DbPagos.Columns.Add(19, "Telef. from")
        DbPagos.Columns.Add(20, "Detalle")
        DbPagos.Columns.Add(21, "IGTF")
        DbPagos.Columns.Add(22, "Libre")
        DbPagos.Columns.Add(23, "Inborrable")
        DbPagos.Columns.Add(24, "TipoDoc")
        DbPagos.Columns.Add(25, "ID Complemnt")
        DbPagos.Columns.Add(26, "ID MetaValor")

        ' Only columns 0 to 5 get a set width; the visible column 9 keeps the default width.
        DbPagos.Columns(0).Width = 65
        DbPagos.Columns(1).Width = 200
        DbPagos.Columns(2).Width = 70
        DbPagos.Columns(3).Width = 130
        DbPagos.Columns(4).Width = 130
        DbPagos.Columns(5).Width = 100

        DbPagos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbPagos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' After these lines only columns 0 to 5 and 9 (Categoría) stay visible; the hidden ones
        ' hold ids and flags read back by position.
        DbPagos.Columns(6).Visible = False
        DbPagos.Columns(7).Visible = False
        DbPagos.Columns(8).Visible = False
        DbPagos.Columns(10).Visible = False
        DbPagos.Columns(11).Visible = False
        DbPagos.Columns(12).Visible = False
        DbPagos.Columns(13).Visible = False
        DbPagos.Columns(14).Visible = False
        DbPagos.Columns(15).Visible = False
        DbPagos.Columns(16).Visible = False
        DbPagos.Columns(17).Visible = False
        DbPagos.Columns(18).Visible = False
        DbPagos.Columns(19).Visible = False
        DbPagos.Columns(20).Visible = False
        DbPagos.Columns(21).Visible = False
        DbPagos.Columns(22).Visible = False
        DbPagos.Columns(23).Visible = False
        DbPagos.Columns(24).Visible = False
        DbPagos.Columns(25).Visible = False
        DbPagos.Columns(26).Visible = False

        DbPagos.Rows.Clear()
        Return False
    End Function

    ''' <summary>
    ''' Loads the payments with status 0 for the given order and document type into the grid, one
    ''' row each, with an icon per payment method.
    ''' </summary>
    Private Sub CargarPagos(idpedido As Integer, stipoDocumento As Byte)
        ' If there is no connection the method returns before touching the grid, so the rows
        ' already shown stay in place.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then
            Exit Sub
        End If

        MyData = New DataTable
        With MyCommand
            .Connection = CoN
        End With
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' The filter sstatuspayme=0 means the Status column (15) always gets CBool("0"), which is
        ' False, for every row loaded here.
        MyCommand.CommandText = "select * from ispagos WHERE sidped=" & idpedido & " and sstatuspayme=0 and stipodoc=" & stipoDocumento
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' The grid is passed to LiberarImagenesPagos before Rows.Clear, while the bitmaps in
            ' column 0 can still be reached through the cells.
            LiberarImagenesPagos(DbPagos)
            DbPagos.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                Dim i As Integer
                For i = 0 To MyData.Rows.Count - 1
                    ' Val returns a Double, and assigning it to a Byte fails outside 0–255. The
                    ' outer Catch then ends the load, reports the error and removes the rows added so far.
                    Dim IDpay As Byte = Val(MyData.Rows(i).Item("sidvinccpay").ToString)
                    Dim detalle As String = MyData.Rows(i).Item("sdeta").ToString
                    ' CInt, CDbl and CByte throw on text that is not a number, whereas Val reads a
                    ' leading number and gives 0 for anything else; a throw here goes to the outer
                    ' Catch.
                    Dim mondes As String = DevMonedaSTR(CInt(MyData.Rows(i).Item("smoneda").ToString))
                    Dim montoa As Double = CDbl(MyData.Rows(i).Item("smontoa").ToString)
                    Dim montob As Double = CDbl(MyData.Rows(i).Item("smontob").ToString)
                    Dim timeCambio As Double = CDbl(MyData.Rows(i).Item("stcambio").ToString)
                    Dim idrelation As Byte = Val(MyData.Rows(i).Item("sidrelation").ToString)
                    Dim idcomplemnt As Integer = Val(MyData.Rows(i).Item("sidcomplent").ToString)

                    Dim referinfo As String = MyData.Rows(i).Item("sref").ToString
                    ' CByte throws for values outside 0 to 255, so a stipopago of 300 ends the
                    ' whole load through the outer Catch.
                    Dim stipopago As Byte = CByte(MyData.Rows(i).Item("stipopago").ToString)
                    Dim dfecha As String = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("sdatepayme").ToString)
                    Dim dhora As String = MyData.Rows(i).Item("stime_reg").ToString
                    Dim dfechaoper As String = FechaFormatedCustomFromYMD(MyData.Rows(i).Item("sdatepay").ToString)
                    Dim icontar As Byte = Val(MyData.Rows(i).Item("scontar").ToString)
                    ' The text converts to Boolean from "True"/"False" or from a number ("0" gives
                    ' False, "1" gives True); any other text throws.
                    Dim debehaber As Boolean = MyData.Rows(i).Item("sdebehaber").ToString

                    ' Because montoDolar is empty, columns 3 and 4 hold only the formatted
                    ' amounts: column 3 gets smontob and column 4 gets smontoa.
                    Dim montoDolar As String = ""
                    ' Each value's position is its column: Nothing for the icon (0), then columns
                    ' 1 to 26 in order, ending with idcomplemnt (25) and idrelation (26).
                    DbPagos.Rows.Add(Nothing, detalle, mondes, montoDolar & My_Formati(montob, DecTot, 1), montoDolar & My_Formati(montoa, DecTot, 1), referinfo, IDpay, Val(MyData.Rows(i).Item("sidpayme").ToString), Val(MyData.Rows(i).Item("sidped").ToString), Esther.DevCategoriaMedioPagoSTR(stipopago), My_Formati(timeCambio, DecTot, 1), dfecha, dhora, Val(MyData.Rows(i).Item("sidbank").ToString), debehaber, CBool((MyData.Rows(i).Item("sstatuspayme").ToString)), CBool((MyData.Rows(i).Item("sambito").ToString)), dfechaoper, Val(MyData.Rows(i).Item("sidbankget").ToString), MyData.Rows(i).Item("sphone").ToString, MyData.Rows(i).Item("sdetb").ToString, icontar, Val(MyData.Rows(i).Item("sfree").ToString), CBool((MyData.Rows(i).Item("sinborrable").ToString)), Val(MyData.Rows(i).Item("stipodoc").ToString), idcomplemnt, idrelation)
                    ' RowCount - 1 points to the row just added; a height of 60 leaves room for
                    ' the icon.
                    DbPagos.Rows(DbPagos.RowCount - 1).Height = 60

                    ' Example: IDpay 3 gives RutaMain & EmpFolder & "Servicios\ppayp3.png".
                    Dim rutaImagen As String = RutaMain.ToString & EmpFolder & "Servicios\" & "ppayp" & IDpay & ".png"
                    Dim rutaImagenPredt As String = RutaLocal.ToString & "Others\" & "xidefault.png"
                    Try
                        If My.Computer.FileSystem.FileExists(rutaImagen) = False Then
                            rutaImagen = rutaImagenPredt
                        End If
                        ' Image.FromFile keeps the file open until the image is disposed, so a
                        ' Bitmap copy is stored and the original is released when Using ends.
                        Using nimg As Image = Image.FromFile(rutaImagen)
                            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = New Bitmap(nimg)
                        End Using
                    Catch ex As Exception
                        ' A failed icon load leaves only that cell empty; the row stays and the
                        ' loop continues.
                        DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
                    End Try
                Next
            End If
            ' The connection is closed on both success and failure. On failure the error is
            ' shown, and the rows already added are removed.
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
            LiberarImagenesPagos(DbPagos)
            DbPagos.Rows.Clear()
            MsgBox(ex.Message, MsgBoxStyle.Exclamation)

        End Try
    End Sub

    ''' <summary>
    ''' Columns must exist before CargarPagos adds rows by position, and SumaPagos runs on the
    ''' loaded rows. If both currency menu items are checked, B wins (LaTipoMone 2) because it is
    ''' tested last; if neither is checked, LaTipoMone keeps its earlier value.
    ''' </summary>
    Private Sub PagoCtrlNew_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tbltop.BackColor = MyColorDordaBex
        LblTipo.BackColor = MyColorDordaBex
        lblpgo.BackColor = MyColorDordaBex
        lblpgo.Text = ""
        LocalTasaCambio = LblTasaCambio.Text
        ConfiguraGridPagos()
        CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(LblTipoDoc.Text))
        SumaPagos()
        If My.Forms.ventas.EnMonedaAToolStripMenuItem.Checked = True Then
            LaTipoMone = 1
        End If

        If My.Forms.ventas.EnMonedaBToolStripMenuItem.Checked = True Then
            LaTipoMone = 2
        End If
        lblmonedaNTE.Text = DevMonedaSTR(LaTipoMone)
        lblfechae.Text = My.Forms.Main.LblFecaja.Text
        lblfechavence.Text = My.Forms.Main.LblFecaja.Text
    End Sub
    Private Sub PagoCtrlNew_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Focus is set on Shown, when the form's controls are visible and can take it.
        Button7.Focus()
    End Sub

    ''' <summary>
    ''' Agrega medios de pago al control interno LblPedidoE con MediosPagosAdd, como PagoNew.Button7:
    ''' ingreso (LblEntraoSale 0) o egreso (1), en la moneda condicionada si así se pidió.
    ''' </summary>
    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        ' Only the exact text "1" selects an expense; any other value is treated as income.
        Dim Egreso As Boolean = (LblEntraoSale.Text = "1")
        ' An order number of 0 (or text that is not a number) is replaced by a new one from
        ' AumentarNumbers("p") and written to the label, so the reload after the dialog uses that
        ' same number.
        If Val(LblPedidoE.Text) = 0 Then LblPedidoE.Text = AumentarNumbers("p")
        ' The ninth argument is 2 for an expense and 1 for income.
        MediosPagosAdd.PrepararlosPagos(1, LblTipoDoc.Text, 0, Val(LblPedidoE.Text), CDbl(LblFalta.Text), 0, "", LblCedulaNro.Text, If(Egreso, 2, 1), Egreso, False, 0, 0, 0, 0, Text, Val(LblRegistarenMOneda.Text), LblCondicionarMonedas.Text = "1", LblOperador.Text, LblEstation.Text, False, False, False)
        MediosPagosAdd.ShowDialog()
        ' The reload runs after the modal dialog closes, whether or not a payment was added.
        CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(LblTipoDoc.Text))
        SumaPagos()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        SumaPagos()
        ' The totals are summed before the empty check, so they are refreshed even when processing
        ' stops here.
        If DbPagos.RowCount = 0 Then MsgBox("¡No hay medios de pago!", MsgBoxStyle.Exclamation, "Pagos y Cobros") : Exit Sub
        If LblEntraoSale.Text = "1" Then
            ProcesarEgreso(Val(LblTipo.Tag), Val(LblPedidoE.Text))
        Else
            ProcesarIngresos(Val(LblTipo.Tag), Val(LblPedidoE.Text))
        End If
    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub

    Private Sub DbPagos_Click(sender As Object, e As EventArgs) Handles DbPagos.Click
        If DbPagos.Rows.Count = 0 Then Exit Sub
        ' slrow is held in a field because Btndeletepay_Click reads it later.
        slrow = DbPagos.CurrentRow.Index
        Btndeletepay.Enabled = True
    End Sub
    Private Sub DbPagos_KeyUp(sender As Object, e As KeyEventArgs) Handles DbPagos.KeyUp
        ' Calling the click handler on KeyUp keeps slrow in step when the selection is moved with
        ' the keyboard.
        DbPagos_Click(sender, e)
    End Sub

    Private Sub Btndeletepay_Click(sender As Object, e As EventArgs) Handles Btndeletepay.Click
        ' The button is disabled at once, so another grid selection is needed to enable it again,
        ' even after a cancel or a refusal.
        Btndeletepay.Enabled = False
        If DbPagos.Rows.Count = 0 Then Exit Sub
        ' Column 23 (Inborrable) True blocks deletion.
        If DbPagos.Item(23, slrow).Value = True Then
            MsgBox("¡No se puede eliminar un pago Certificado!", MsgBoxStyle.Exclamation, "Error al eliminar medio de pago certificado")
            Exit Sub
        End If
        If MsgBox("¿Desea eliminar el Pago " & DbPagos.Item(1, slrow).Value & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Eliminar pago seleccionado") = MsgBoxResult.No Then Exit Sub
        ' The delete uses the internal payment id (column 7) and the document type (column 24).
        If Inst_Borrar_Pago(Val(DbPagos.Item(7, slrow).Value), Val(DbPagos.Item(24, slrow).Value)) Then
            ' For a payment tied to a bank (column 13 above 0), a counter-entry is posted with the
            ' flag from column 14 flipped, the formatted amount from column 3, the operation date
            ' (17), the reference (5) and "Anulación " plus the detail (20).
            If Val(DbPagos.Item(13, slrow).Value) > 0 Then
                Set_Bancos_FeedLine(Val(DbPagos.Item(13, slrow).Value), Not DbPagos.Item(14, slrow).Value, DbPagos.Item(3, slrow).Value, DbPagos.Item(17, slrow).Value, DbPagos.Item(5, slrow).Value, "Anulación " & DbPagos.Item(20, slrow).Value, True, Val(DbPagos.Item(7, slrow).Value), "")
            End If
        Else
            MsgBox("¡No se pudo eliminar el medio de pago seleccionado!", MsgBoxStyle.Exclamation, "Error al eliminar el medio de pago")
        End If
        ' The grid is reloaded after a confirmed delete, whether it succeeded or failed.
        CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(LblTipoDoc.Text))
        SumaPagos()
    End Sub
End Class
