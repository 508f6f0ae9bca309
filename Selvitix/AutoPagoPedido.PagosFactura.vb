Imports MySql.Data.MySqlClient

Partial Public Class AutoPagoPedido
    Inherits System.Windows.Forms.Form

    Private enn As New efectVisuales

    ''' <summary>
    ''' Lee PubX1.DAT (el archivo de Publicidad y PriceConsulter): línea 1 el modo ("Publicidad" o
    ''' "Script"), línea 3 el tiempo en pasos de 2 segundos y línea 4 la carpeta. En modo Script
    ''' la carpeta guarda un Script.txt con un código de producto por línea.
    ''' </summary>
    Private Sub IiniciaConfigPublicity()
        ' Defaults used when PubX1.DAT is missing or a line is empty: "Publicidad" mode, a time of
        ' 5 (10 seconds) and the Pub\ folder under RutaMain.
        Dim myconfigpub() As String = {"Publicidad", "1", "5", RutaMain.ToString & "Pub\"}
        Try
            If My.Computer.FileSystem.FileExists(RutaMain.ToString & "PubX1.DAT") Then
                Dim Lineas() As String = IO.File.ReadAllLines(RutaMain.ToString & "PubX1.DAT")
                For i As Integer = 0 To Math.Min(Lineas.Length, 4) - 1
                    If Lineas(i) <> "" Then myconfigpub(i) = Lineas(i)
                Next
            End If
            lblOopciones.Text = myconfigpub(0)
            lblruta.Text = myconfigpub(3)
            ' Val turns a non-numeric time into 0, and Math.Max raises it to 1, so the shortest
            ' interval is 2000 ms. A time of 5 gives 5 * 2000 = 10000 ms.
            Timer3.Interval = Math.Max(1, CInt(Val(myconfigpub(2)))) * 2000
            ListBox1.Items.Clear()
            ' In Script mode the list holds product codes from Script.txt. In any other mode it
            ' holds the file names of the pictures found in the folder.
            If lblOopciones.Text = "Script" Then
                If My.Computer.FileSystem.FileExists(lblruta.Text & "Script.txt") Then
                    For Each ncode As String In IO.File.ReadAllLines(lblruta.Text & "Script.txt")
                        If Trim(ncode) <> "" Then ListBox1.Items.Add(Trim(ncode))
                    Next
                End If
            ElseIf My.Computer.FileSystem.DirectoryExists(lblruta.Text) Then
                ' Only the top level of the folder is searched, and only these four picture
                ' extensions are listed.
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(lblruta.Text, FileIO.SearchOption.SearchTopLevelOnly, "*.jpeg", "*.jpg", "*.png", "*.gif")
                    ListBox1.Items.Add(IO.Path.GetFileName(foundFile))
                Next
            End If
        Catch ex As Exception
            ' Any read or parse error leaves an empty list rather than a partial one.
            ListBox1.Items.Clear()
        End Try
        ' The item count and the position are set after the Try, so an error still leaves a count
        ' of 0 and a position of 0.
        fichaMaxItems = ListBox1.Items.Count
        ficha1 = 0
    End Sub

    Private Sub MostrarImagenRuta(ByVal nfile1 As String)
        ' The picture is loaded by enn from the folder held in lblruta, the one read from
        ' PubX1.DAT.
        enn.MostrarImagenRuta(Pb1, lblruta.Text, nfile1)
    End Sub

    ''' <summary>
    ''' Muestra en la bienvenida la imagen, el nombre y el precio del producto del Script.
    ''' </summary>
    Private Sub MostrarInvent(ByVal ncode As String)
        ' If the connection cannot be opened, the previous picture and text stay on screen without
        ' any message.
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Dim LaData As New DataTable
        ' The code is sent as a parameter, so any text read from Script.txt is matched literally
        ' against pcode.
        Dim Cmd As New MySqlCommand("select pdescribe, pventa1 from productos where pcode=@code", CoN)
        Cmd.Parameters.AddWithValue("@code", ncode)
        Try
            Dim Adp As New MySqlDataAdapter(Cmd)
            Adp.Fill(LaData)
            ' The connection is closed right after the fill and before the screen is updated, so a
            ' picture or format error cannot leave it open.
            CN_Close(CoN)
            ' A code with no product row leaves the previous picture and text in place.
            If LaData.Rows.Count = 0 Then Exit Sub
            Pb1.Image = ReturnImage(ncode, RutaMain.ToString & EmpFolder & "Data\", ".jpg")
            ' The stored price goes through Reemplazardecimales before My_Formati formats it with
            ' DecTot decimals and the local currency prefix.
            lblDesign.Text = LaData.Rows(0)("pdescribe").ToString & vbCrLf & Mone.ToString & " " & My_Formati(Reemplazardecimales(LaData.Rows(0)("pventa1").ToString), DecTot, 1)
        Catch ex As Exception
            ' Any error in the query, picture or formatting ends the update, and the connection is
            ' closed here as well.
            CN_Close(CoN)
        End Try
    End Sub

    Private Sub IniciarGridBusqueda()
        Dim ColImagen As New DataGridViewImageColumn
        ' The columns are added in the order 0 to 4 (picture, code, description, price, type), and
        ' other code reads cells by these positions.
        ColImagen.Name = "0"
        ColImagen.HeaderText = ""
        ColImagen.ImageLayout = DataGridViewImageCellLayout.Zoom
        DbBuscar.Columns.Clear()
        DbBuscar.Columns.Add(ColImagen)
        DbBuscar.Columns.Add(1, "Código")
        DbBuscar.Columns.Add(2, "Descripción")
        DbBuscar.Columns.Add(3, "Precio " & Mone.ToString)
        DbBuscar.Columns.Add(4, "Tipo")
        ' The description gets five ninths of the grid width. A grid 900 wide gives a description
        ' 500 wide.
        DbBuscar.Columns(2).Width = (DbBuscar.Width / 9) * 5
        DbBuscar.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        ' The type column is kept only for the code that reads the row and is never shown.
        DbBuscar.Columns(4).Visible = False
        DbBuscar.Rows.Clear()
    End Sub

    ''' <summary>
    ''' The 27 payment columns at the positions that PagoNew and Emisiones use.
    ''' </summary>
    Private Sub ConfiguraGridPagos()
        Dim ColImagen As New DataGridViewImageColumn
        ColImagen.Name = "0"
        ColImagen.HeaderText = ""
        ColImagen.ImageLayout = DataGridViewImageCellLayout.Zoom
        DbPagos.Columns.Clear()
        DbPagos.Columns.Add(ColImagen)
        ' The 26 names plus the picture column give 27 columns. Their order must match the values
        ' added in CargarPagos, where column 4 is the local amount and column 9 the category.
        Dim Nombres() As String = {"Medio", "Moneda", "Monto ", "Monto " & Mone.ToString, "Referencia", "ID Medio", "Id Interno", "ID Pedido", "Categoría", "Tasa de Cambio " & Mone.ToString,
            "Fecha", "Hora", "ID Banco", "DebeHaber", "Status", "Ambito", "Fecha Operación", "ID Bank Recip", "Telef. from", "Detalle", "IGTF", "Libre", "Inborrable", "TipoDoc", "ID Complemnt", "ID MetaValor"}
        For i As Integer = 0 To Nombres.Length - 1
            DbPagos.Columns.Add(i + 1, Nombres(i))
            ' Only the picture, the method, the currency, both amounts, the reference and the
            ' category are shown.
            DbPagos.Columns(i + 1).Visible = (i + 1 <= 5 Or i + 1 = 9)
        Next
        ' Both amount columns are right aligned so the figures line up.
        DbPagos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbPagos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbPagos.Rows.Clear()
    End Sub

    ''' <summary>
    ''' Loads the active payments (sstatuspayme = 0) of the order into DbPagos, as Emisiones does.
    ''' </summary>
    Private Sub CargarPagos(idpedido As Integer, stipoDocumento As Byte)
        ' An order number of 0 means no order exists yet, so the grid is left as it is.
        If idpedido = 0 Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        Dim LaData As New DataTable
        ' Only payments of this order and document type with a status of 0 are loaded.
        Dim Cmd As New MySqlCommand("select * from ispagos WHERE sidped=@ped and stipodoc=@tipo And sstatuspayme=0", CoN)
        Cmd.Parameters.AddWithValue("@ped", idpedido)
        Cmd.Parameters.AddWithValue("@tipo", stipoDocumento)
        Try
            Dim Adp As New MySqlDataAdapter(Cmd)
            Adp.Fill(LaData)
            CN_Close(CoN)
            ' LiberarImagenesPagos runs on the current rows before they are cleared and replaced.
            LiberarImagenesPagos(DbPagos)
            DbPagos.Rows.Clear()
            For Each Fila As DataRow In LaData.Rows
                Dim nsidvinccpay As Integer = Val(Fila("sidvinccpay").ToString)
                Dim nsigno As String = ""
                ' Any non-zero sdebehaber marks the payment as a debit. Both amounts are then
                ' shown with a leading "-", so SumaPagos subtracts them, and column 14 is True.
                If Val(Fila("sdebehaber").ToString) <> 0 Then nsigno = "-"
                DbPagos.Rows.Add(Nothing, Fila("sdeta").ToString, DevMonedaSTR(Fila("smoneda").ToString), nsigno & My_Formati(CDbl(Fila("smontob").ToString), DecTot, 1),
                                 nsigno & My_Formati(CDbl(Fila("smontoa").ToString), DecTot, 1), Fila("sref").ToString, nsidvinccpay, Val(Fila("sidpayme").ToString), Val(Fila("sidped").ToString),
                                 Esther.DevCategoriaMedioPagoSTR(Val(Fila("stipopago").ToString)), My_Formati(CDbl(Fila("stcambio").ToString), DecTot, 1), FechaFormatedCustomFromYMD(Fila("sdatepayme").ToString),
                                 Fila("stime_reg").ToString, Val(Fila("sidbank").ToString), nsigno = "-", Val(Fila("sstatuspayme").ToString) <> 0, Val(Fila("sambito").ToString) <> 0,
                                 FechaFormatedCustomFromYMD(Fila("sdatepay").ToString), Val(Fila("sidbankget").ToString), Fila("sphone").ToString, Fila("sdetb").ToString, Val(Fila("scontar").ToString),
                                 Val(Fila("sfree").ToString), Val(Fila("sinborrable").ToString) <> 0, Val(Fila("stipodoc").ToString), Val(Fila("sidcomplent").ToString), Val(Fila("sidrelation").ToString))
                ' Each row gets the same height as the item grid.
                DbPagos.Rows(DbPagos.RowCount - 1).Height = sizeItemsGrid
                ' Each payment method has a picture named after its id, for example ppayp3.png for
                ' id 3. When that file is missing, the default picture from RutaLocal\Others is
                ' used.
                Dim nimagen As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & nsidvinccpay & ".png"
                If Not My.Computer.FileSystem.FileExists(nimagen) Then nimagen = RutaLocal.ToString & "Others\xidefault.png"
                Try
                    ' The picture is copied into a new Bitmap so the Using block can dispose the
                    ' loaded image and free the file.
                    Using nimg As Image = Image.FromFile(nimagen)
                        DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = New Bitmap(nimg)
                    End Using
                Catch ex As Exception
                    ' A picture that cannot be loaded leaves the cell empty and does not stop the
                    ' rest of the load.
                    DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
                End Try
            Next
        Catch ex As Exception
            ' A failure before the rows are cleared leaves the earlier payment rows on screen.
            CN_Close(CoN)
        End Try
    End Sub

    ''' <summary>
    ''' Totals DbPagos against lblTotalVenta, as Emisiones.SumaPagos does against its note.
    ''' </summary>
    Friend Sub SumaPagos()
        ' Only column 4, the amount in the local currency, is summed. Cells that are not numeric
        ' are skipped.
        Dim npay As Double = 0
        lblpgo.Text = ""
        For i As Integer = 0 To DbPagos.RowCount - 1
            If IsNumeric(DbPagos(4, i).Value) Then npay += CDbl(DbPagos(4, i).Value)
            ' With a single payment, lblpgo shows that payment's category. Category 11 replaces it
            ' when there is more than one payment.
            lblpgo.Text = DbPagos(9, i).Value
        Next
        If DbPagos.RowCount > 1 Then lblpgo.Text = Esther.DevCategoriaMedioPagoSTR(11)
        Dim nfalta As Double = 0
        ' The amount still owed is the total minus what was paid, and it never goes below zero. A
        ' total of 100 with 120 paid shows 0 owed.
        If IsNumeric(lblTotalVenta.Text) Then nfalta = CDbl(lblTotalVenta.Text) - npay
        If nfalta < 0 Then nfalta = 0
        LblPagadoDev.Text = My_Formati(npay, DecTot, 1)
        LblFalta.Text = My_Formati(nfalta, DecTot, 1)
        LblPagadoE.Text = Mone.ToString & " " & LblPagadoDev.Text
        LblFaltaE.Text = Mone.ToString & " " & LblFalta.Text
        LblPagadoEDIV.Text = ""
        LblFaltaEDIV.Text = ""
        ' The figures in the second currency are shown only when Monex1 is set, converted at its
        ' collection rate.
        If Monex1.ToString <> "" Then
            LblPagadoEDIV.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(npay, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot)
            LblFaltaEDIV.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(nfalta, DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot)
        End If
    End Sub

    ''' <summary>
    ''' Returns the selected line (slrowPed) to stock and deletes it from the stored order by its
    ''' item signature (db1 column 37, pedidos.jiditem).
    ''' </summary>
    Private Function RemoverItemOne() As Boolean
        ' An out-of-range selection, including -1 for none, fails before any stock or data is
        ' touched.
        If slrowPed < 0 Or slrowPed >= db1.Rows.Count Then Return False
        Dim n As Integer = slrowPed
        ' The item goes back to stock first. If that fails, the order row is not deleted.
        If Not DevolverArticulo(Val(db1.Item(13, n).Value), db1.Item(1, n).Value, db1.Item(0, n).Value, Val(db1.Item(15, n).Value), db1.Item(18, n).Value, db1.Item(19, n).Value, Val(db1.Item(20, n).Value), Val(db1.Item(21, n).Value), Trim(db1.Item(10, n).Value), db1.Item(23, n).Value) Then
            MsgBox("¡No se pudo devolver el Item al inventario!", MsgBoxStyle.Exclamation, "AutoPago")
            Return False
        End If
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return False
        ' Matching on both the order number and the item signature deletes only the selected line.
        Dim Cmd As New MySqlCommand("delete from pedidos where jid=@jid and jiditem=@item", CoN)
        Cmd.Parameters.AddWithValue("@jid", Val(lblPedido.Text))
        Cmd.Parameters.AddWithValue("@item", db1.Item(37, n).Value.ToString)
        Try
            Cmd.ExecuteNonQuery()
            CN_Close(CoN)
            Return True
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Column widths of DbItems, one per line in column order, as ventas keeps db1's in B2S1LI.DAT.
    ''' </summary>
    Private Sub LocaliniciaAutoGrid()
        ' The widths are stored per machine under RutaLocal.
        Dim Nfile As String = RutaLocal.ToString & "B2SAUTOLI.DAT"
        If Not My.Computer.FileSystem.FileExists(Nfile) Then Exit Sub
        Try
            Dim Anchos() As String = IO.File.ReadAllLines(Nfile)
            ' Only as many widths as both the file and the grid have are applied. A zero or
            ' non-numeric line keeps that column's current width.
            For i As Integer = 0 To Math.Min(Anchos.Length, DbItems.ColumnCount) - 1
                If Val(Anchos(i)) > 0 Then DbItems.Columns(i).Width = Val(Anchos(i))
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LocalSaveAutoGrid()
        Try
            ' File number 1 is used to write one width per line, in column order, the layout that
            ' LocaliniciaAutoGrid reads back.
            FileOpen(1, RutaLocal.ToString & "B2SAUTOLI.DAT", OpenMode.Output)
            For i As Integer = 0 To DbItems.Columns.Count - 1
                PrintLine(1, DbItems.Columns(i).Width)
            Next
        Catch ex As Exception
        Finally
            ' The file is closed in Finally, so a failed write does not keep file number 1 open.
            FileClose(1)
        End Try
    End Sub

    ''' <summary>
    ''' Issues the kiosk's invoice on the fiscal printer or as a digital invoice, as PagoNew's
    ''' FacturarLegal does for ventas, then closes the order as ventas.ListoII does.
    ''' </summary>
    Private Sub FacturacionLegal()
        ' Invoicing stops unless SoyFacturadorPOSCaja is non-zero. It also stops at the next check
        ' when prohibirfact is False.
        If SoyFacturadorPOSCaja = 0 Then MsgBox("¡Equipo No autorizado como CAJA - POS según el plan adquirido de Renovación!", vbCritical, "Función no permitida para este Equipos") : Exit Sub
        If prohibirfact = False Then MsgBox("¡La Facturación desde este equipo esta Deshabilitada!", vbExclamation, "Revise la Configuración del Programa (Este Equipo)") : Exit Sub
        ' Without a licence, and when LdemoX is not 2, two messages are shown 15 seconds apart,
        ' and then invoicing continues.
        If Ltrue = False And LdemoX <> 2 Then
            MsgBox("¡Esta es una Versión DEMOSTRATIVA No Licenciada!", vbExclamation, "Versión Demostrativa")
            System.Threading.Thread.Sleep(15000)
            MsgBox("¡Hey, Esta es una Versión DEMOSTRATIVA No Licenciada!", vbExclamation, "Estamos en Versión de Pruebas")
        End If
        If CargarSetupValues() = False Then MsgBox("¡No se puede conectar al servidor de Datos de MySql Server, verifique el servicio en el Servidor o las conexiones de Red al mismo!", vbExclamation, "Imposible conectar con Base de datos") : Exit Sub
        ' The payment amounts per slot, as PagoNew.EsquemadePagoFacturar fills them.
        For Hardy As Integer = 0 To ElValorMontosDBL.Length - 1
            ' Every payment slot is cleared first so that amounts from an earlier sale are not
            ' added again.
            ElValorMontosDBL(Hardy) = 0 : ElValorPagoDetallesSTR(Hardy) = ""
        Next
        ' A payment's category is used as an index into this table to pick its slot. Category 2
        ' goes to slot 1, and a category past the end of the table goes to slot 0.
        Dim Ranura() As Integer = {0, 0, 1, 2, 3, 6, 11, 7, 9, 5}
        For i As Integer = 0 To DbPagos.RowCount - 1
            Dim Categ As Byte = DevCategoriaMedioPagoBYTE(DbPagos.Item(9, i).Value)
            Dim MontoM4 As Double = 0
            If IsNumeric(DbPagos.Item(4, i).Value) Then MontoM4 = DbPagos.Item(4, i).Value
            ' Debit rows, which have negative amounts, are left out of the slots.
            If MontoM4 < 0 Then Continue For
            Dim nslot As Integer = 0
            If Categ < Ranura.Length Then nslot = Ranura(Categ)
            ' For a payment in another currency, slot 0 moves to 4 and slots 3 and 5 move to 10.
            If DbPagos.Item(2, i).Value <> Mone.ToString Then
                If nslot = 0 Then nslot = 4
                If nslot = 3 Or nslot = 5 Then nslot = 10
            End If
            ElValorMontosDBL(nslot) += MontoM4
            ' Slot 0 adds up its amount but gets no detail text. The other slots keep the method
            ' and reference of the last payment placed in them.
            If nslot > 0 Then ElValorPagoDetallesSTR(nslot) = DbPagos.Item(1, i).Value & " " & DbPagos.Item(5, i).Value
        Next
        ' The bases and taxes are read back from the labels that AutosumaFac filled, so those
        ' labels must reflect the current db1.
        Dim bases() As Double = {lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text, 0}
        Dim impuestos() As Double = {lbli1.Text, lbli2.Text, lbli3.Text}
        Dim basesT() As Double = {lblb1.Text, lblb2.Text, lblb3.Text, lblb4.Text, lblex.Text}
        Dim TasadeCambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        ' The amount paid comes from LblPagadoDev, which SumaPagos sets.
        Dim elpagado As Double = LblPagadoDev.Text
        Dim npedido As Integer = Val(lblPedido.Text)
        If StarInvoiceService(0, False, ImpFact.ToString, 0, tipoFact.ToString, lblpgo.Text, SerieNroUniqueA, db1, lblSubTotal.Text, lblTotalVenta.Text, 0, 0, 0, 0, 0, False,
                              lblCliente.Text.ToUpper, LblRifCL.Text.ToUpper, LblDirCL.Text.ToUpper, LblTelCL.Text.ToUpper, LblEmailCL.Text.ToLower, Val(LblIdCl.Text), "", "",
                              DevContribuyeSTR(Val(LblContribuyente.Text)), DevJuridicoSTR(Val(LblJuridico.Text)), DevIdentificaSTR(Val(LblIdentifica.Text)), "", Main.LblFecaja.Text, Main.LblFecaja.Text,
                              PrepararFormatoTimeFree(Main.lblhora.Text), "", "", "", "", ElValorMontosDBL, ElValorPagoDetallesSTR, elpagado, "", npedido, bases, impuestos, basesT, impuestos,
                              Mone.ToString, TasadeCambio, 0, 0, "", "", "", "", "", "", "", 0, Val(lblIgtf.Text), 0, False) = False Then
            ' If the invoice fails, the method stops before the drawer, the stock and the stored
            ' order are touched, so the order can be paid again.
            MsgBox("¡No se pudo realizar la factura!", vbExclamation, "Error al facturar")
            Exit Sub
        End If
        ' The cash drawer opens only after the invoice has been issued.
        GavetaOpenIt(0)
        ' The lines leave stock and the sale is stored, as ventas.ListoII does.
        Dim errores As Integer = 0
        For n As Integer = 0 To db1.Rows.Count - 1
            ' The line total has its discount percent removed. A total of 50 with a 10 % discount
            ' gives 45.
            Dim valor2 As Double = db1.Item(4, n).Value - ((db1.Item(4, n).Value * Val(db1.Item(16, n).Value)) / 100)
            Dim revisar As Integer
            ' Types 1 and 4 are sold as services, type 2 as a combo, and every other type as a
            ' product.
            Select Case CInt(Val(db1.Item(13, n).Value))
                Case 1, 4 : revisar = Pro.Set_VenderIServicios(db1.Item(1, n).Value, db1.Item(0, n).Value, NFacturaGeneral, My_Formati(valor2, DecTot, 0), npedido)
                Case 2 : revisar = Pro.Set_Combo_Vender(db1.Item(1, n).Value, db1.Item(0, n).Value, My_Formati(valor2, DecTot, 0), NFacturaGeneral, Val(db1.Item(23, n).Value), npedido)
                Case Else : revisar = Pro.Set_Vender(db1.Item(1, n).Value, db1.Item(0, n).Value, My_Formati(valor2, DecTot, 0), NFacturaGeneral, Val(db1.Item(23, n).Value), npedido)
            End Select
            ' Any result other than 1 counts as a failed line, but the sale is still stored.
            If revisar <> 1 Then errores += 1
        Next
        If errores > 0 Then MsgBox("Surgieron errores al procesar " & errores & " renglones", vbExclamation + vbOKOnly, "Errores de Proceso de datos")
        ' The sale is saved from db1 before the order rows are deleted below.
        If GuardaVenta_New(db1, npedido, "FCT", Main.LblFecaja.Text, 0, TasadeCambio) = False Then MsgBox("¡Ha ocurrido un error grave al guardar el documento!", MsgBoxStyle.Critical, "Error de archivo")
        ' The order is removed from both tables so it cannot be loaded again.
        CrearVarios("delete from listadopedidos where jid=" & npedido, 0)
        CrearVarios("delete from pedidos where jid=" & npedido, 0)
        ' b and t point to the same arrays as bases and impuestos, which keeps the long call
        ' short.
        Dim b() As Double = bases, t() As Double = impuestos
        If Inst_int_Ventas(npedido, NFacturaGeneral, NControlft, "", Main.LblFecaja.Text, "FCT", PrepararFormatoTimeFree(Main.lblhora.Text), Val(LblIdCl.Text), lblCliente.Text, LblRifCL.Text,
                           LblDirCL.Text, LblTelCL.Text, "", 0, CDbl(lblTotalVenta.Text), 0, 0, b(0), b(1), b(2), b(3), b(4), 0, t(0), t(1), t(2), Iva1, Iva2, Iva3, b(0), b(1), b(2), b(3), b(4), 0,
                           0, 0, 0, TasadeCambio, "CONTADO", Main.LblFecaja.Text, "", 0, "", "", "", SerialMaquinaN.ToString, 0, 1, 0,
                           DFactureAnswerSTR.ToString, 0, Mone.ToString, Main.LblFecaja.Text, Val(lblIgtf.Text), 0, 0, EstacionDiarioTurno, OperadorDiariodeTurno, 0) = False Then
            MsgBox("¡No se pudo registrar la venta " & NFacturaGeneral & "!", MsgBoxStyle.Critical, "Error de archivo")
        End If
        TrazasLogs("Venta Procesada|Pedido: " & npedido & "|FCT " & NFacturaGeneral & "|AutoPago|Total " & lblTotalVenta.Text)
        ' All three grids are emptied and the order number is set to 0.
        db1.Rows.Clear()
        DbItems.Rows.Clear()
        DbPagos.Rows.Clear()
        lblPedido.Text = 0
        ' On the now empty db1, AutosumaFac sets every total to zero and disables TbPay.
        AutosumaFac()
        MontarPanelMain(True)
    End Sub
End Class
