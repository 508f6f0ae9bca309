' Runs the payments step of billing for one order. On load it sets up the form from global
' settings and the sales screen, builds the payments grid, fills it from the ispagos table for the
' order in LblPedidoE.Tag, and totals it with SumaPagos. ConfiguraGridPagos must run before
' CargarPagosMaked, because rows are added by position into its 27 columns. Every exit goes
' through FormClosing. FormClosing blocks leaving once the paid amount reaches the total unless
' the exit is approved, clears the sales screen's IGTF when one was applied, saves local settings
' and disposes the form.
Partial Public Class PagoNew
    Inherits System.Windows.Forms.Form

    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        ' The log entry joins the order id from LblPedidoE.Tag and the final amount shown, using
        ' pipes as separators.
        TrazasLogs("Retrocediendo del proceso de Facturación|Pedido: " & LblPedidoE.Tag & "|Regresa a ventas desde proceso de Facturación x Monto Total " & LblfinalE.Text)
        ' Close raises FormClosing, so the fully-paid warning and the supervisor approval
        ' also apply when returning through this menu.
        Me.Close()
        ' FormClosing disposes the form only when it lets the close go through. If the form is
        ' still alive, the user or the approval check cancelled the close, and the sales screen
        ' must be left as it is.
        If Not Me.IsDisposed Then Exit Sub
        ' Clears the IGTF amount on the sales screen and recalculates its totals, so the sale goes
        ' back without the levy computed here.
        ventas.lbligtf.Text = 0
        ventas.AutosumaFac()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from scratch: image column 0 plus columns named "1" to "26". Their order
    ''' is the exact order of values that CargarPagosMaked passes to Rows.Add, so adding, removing
    ''' or moving a column here means changing that call too. Only the image, medium, currency, both
    ''' amounts, reference and category columns stay visible. Ids, dates and flags sit in hidden
    ''' columns.
    ''' </summary>
    Public Function ConfiguraGridPagos() As Boolean
        Dim ColImagen As New DataGridViewImageColumn()
        ColImagen.Name = "0"
        ColImagen.HeaderText = ""
        DbPagos.Columns.Clear()
        DbPagos.Columns.Add(ColImagen)
        DbPagos.Columns.Add(CStr(1), "Medio")
        DbPagos.Columns.Add(CStr(2), "Moneda")
        DbPagos.Columns.Add(CStr(3), "Monto ")
        ' The header uses the value Mone has when the grid is configured; later changes to Mone do
        ' not update it.
        DbPagos.Columns.Add(CStr(4), "Monto " & Mone.ToString())
        DbPagos.Columns.Add(CStr(5), "Referencia")
        DbPagos.Columns.Add(CStr(6), "ID Medio")
        DbPagos.Columns.Add(CStr(7), "Id Interno")
        DbPagos.Columns.Add(CStr(8), "ID Pedido")
        DbPagos.Columns.Add(CStr(9), "Categoría")
        DbPagos.Columns.Add(CStr(10), "Tasa de Cambio " & Mone.ToString())
        DbPagos.Columns.Add(CStr(11), "Fecha")
        DbPagos.Columns.Add(CStr(12), "Hora")
        DbPagos.Columns.Add(CStr(13), "ID Banco")
        DbPagos.Columns.Add(CStr(14), "DebeHaber")
        DbPagos.Columns.Add(CStr(15), "Status")
        DbPagos.Columns.Add(CStr(16), "Ambito")
        DbPagos.Columns.Add(CStr(17), "Fecha Operación")
        DbPagos.Columns.Add(CStr(18), "ID Bank Recip")
        DbPagos.Columns.Add(CStr(19), "Telef. from")
        DbPagos.Columns.Add(CStr(20), "Detalle")
        DbPagos.Columns.Add(CStr(21), "IGTF")
        DbPagos.Columns.Add(CStr(22), "Libre")
        DbPagos.Columns.Add(CStr(23), "Inborrable")
        DbPagos.Columns.Add(CStr(24), "TipoDoc")
        DbPagos.Columns.Add(CStr(25), "ID Complemnt")
        DbPagos.Columns.Add(CStr(26), "ID MetaValor")
        DbPagos.Columns.Item(0).Width = 65
        DbPagos.Columns.Item(1).Width = 200
        DbPagos.Columns.Item(2).Width = 70
        DbPagos.Columns.Item(3).Width = 130
        DbPagos.Columns.Item(4).Width = 130
        DbPagos.Columns.Item(5).Width = 100
        DbPagos.Columns.Item(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbPagos.Columns.Item(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbPagos.Columns.Item(6).Visible = False
        DbPagos.Columns.Item(7).Visible = False
        DbPagos.Columns.Item(8).Visible = False
        DbPagos.Columns.Item(10).Visible = False
        DbPagos.Columns.Item(11).Visible = False
        DbPagos.Columns.Item(12).Visible = False
        DbPagos.Columns.Item(13).Visible = False
        DbPagos.Columns.Item(14).Visible = False
        DbPagos.Columns.Item(15).Visible = False
        DbPagos.Columns.Item(16).Visible = False
        DbPagos.Columns.Item(17).Visible = False
        DbPagos.Columns.Item(18).Visible = False
        DbPagos.Columns.Item(19).Visible = False
        DbPagos.Columns.Item(20).Visible = False
        DbPagos.Columns.Item(21).Visible = False
        DbPagos.Columns.Item(22).Visible = False
        DbPagos.Columns.Item(23).Visible = False
        DbPagos.Columns.Item(24).Visible = False
        DbPagos.Columns.Item(25).Visible = False
        DbPagos.Columns.Item(26).Visible = False
        DbPagos.Rows.Clear()
    End Function

    ''' <summary>
    ''' Loads the pending payments (sstatuspayme = 0) for one order and document type into DbPagos,
    ''' one row per record. If the connection cannot be opened, the method returns and the grid is
    ''' left as it was. Any exception during the load closes the connection, empties the grid and
    ''' shows the message, so a failure leaves no partly filled grid.
    ''' </summary>
    Private Sub CargarPagosMaked(ByVal idpedido As Integer, ByVal stipoDocumento As Byte)
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable()
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from ispagos WHERE sidped=" & idpedido & " and stipodoc=" & stipoDocumento & " and sstatuspayme=0"
        MyAdapter.SelectCommand = MyCommand

        Try
            MyAdapter.Fill(MyData)
            ' Images from the previous load are released before the rows that hold them are
            ' removed.
            LiberarImagenesPagos(DbPagos)
            DbPagos.Rows.Clear()
            Dim medio As String
            Dim moneda As String
            Dim referencia As String
            Dim montoLocal As Double

            Dim montoMoneda As Double
            Dim x0 As Integer
            Dim idpago2 As Byte
            Dim sdebehaber As Boolean
            Dim Signo As String
            Dim Tasacambio As Double
            Dim stipopago As Byte
            Dim idcomplemnt As Integer
            Dim DatePay As String
            Dim DateTime_reg As String
            Dim datecobro As String
            Dim NumIgtf As Byte
            Dim idrelation As Byte
            Dim sRutaImgur As String
            Dim sRutaImgDefault As String
            ' With no matching records the grid stays empty, and the connection is still closed
            ' below.
            If MyData.Rows.Count > 0 Then
                For x0 = 0 To MyData.Rows.Count - 1
                    ' idpago2, idrelation and NumIgtf are Byte. A value above 255 throws, the
                    ' outer Catch ends the load, clears the grid and reports the error.
                    idpago2 = Val(MyData.Rows(x0).Item("sidvinccpay").ToString())
                    medio = MyData.Rows(x0).Item("sdeta").ToString()
                    moneda = DevMonedaSTR(MyData.Rows(x0).Item("smoneda").ToString())
                    ' smontoa becomes montoMoneda and smontob becomes montoLocal. The grid shows
                    ' montoLocal in column 3 and montoMoneda in column 4, which is the column
                    ' whose header carries Mone.
                    montoMoneda = CDbl(MyData.Rows(x0).Item("smontoa").ToString())
                    montoLocal = CDbl(MyData.Rows(x0).Item("smontob").ToString())
                    Tasacambio = CDbl(MyData.Rows(x0).Item("stcambio").ToString())
                    idrelation = Val(MyData.Rows(x0).Item("sidrelation").ToString())
                    idcomplemnt = Val(MyData.Rows(x0).Item("sidcomplent").ToString())
                    referencia = MyData.Rows(x0).Item("sref").ToString()
                    stipopago = MyData.Rows(x0).Item("stipopago").ToString()
                    DatePay = FechaFormatedCustomFromYMD(MyData.Rows(x0).Item("sdatepayme").ToString)
                    DateTime_reg = MyData.Rows(x0).Item("stime_reg").ToString
                    datecobro = FechaFormatedCustomFromYMD(MyData.Rows(x0).Item("sdatepay").ToString)
                    NumIgtf = Val(MyData.Rows(x0).Item("scontar").ToString())
                    ' The text of sdebehaber is converted to Boolean. When it is True, both
                    ' visible amounts get a leading minus, but the exchange rate does not.
                    sdebehaber = MyData.Rows(x0).Item("sdebehaber").ToString()
                    Signo = ""
                    If sdebehaber = True Then
                        Signo = "-"
                    End If
                    ' Values follow the ConfiguraGridPagos column order, with sidvinccpay in
                    ' column 6 and sidrelation in column 26. Example: a record with sdebehaber
                    ' True and smontob 150 shows "-" followed by 150 formatted to DecTot decimals
                    ' in column 3, while hidden column 14 keeps True.
                    DbPagos.Rows.Add(Nothing, medio, moneda, Signo & My_Formati(montoLocal, DecTot, 1), Signo & My_Formati(montoMoneda, DecTot, 1),
                                         referencia, idpago2, Val(MyData.Rows(x0).Item("sidpayme").ToString()), Val(MyData.Rows(x0).Item("sidped").ToString()),
                                         DevCategoriaMedioPagoSTR(stipopago), My_Formati(Tasacambio, DecTot, 1), DatePay, DateTime_reg, Val(MyData.Rows(x0).Item("sidbank").ToString()),
                                         sdebehaber, CBool(MyData.Rows(x0).Item("sstatuspayme").ToString()), CBool(MyData.Rows(x0).Item("sambito").ToString()), datecobro,
                                         Val(MyData.Rows(x0).Item("sidbankget").ToString()), MyData.Rows(x0).Item("sphone").ToString(), MyData.Rows(x0).Item("sdetb").ToString(),
                                         NumIgtf, Val(MyData.Rows(x0).Item("sfree").ToString()), CBool(MyData.Rows(x0).Item("sinborrable").ToString()),
                                         Val(MyData.Rows(x0).Item("stipodoc").ToString()), idcomplemnt, idrelation)
                    ' The taller row leaves room for the payment medium image.
                    DbPagos.Rows(DbPagos.RowCount - 1).Height = 60
                    ' Each payment medium shows ppayp<id>.png when that file exists and the shared
                    ' default image otherwise. A copy is shown, so the file is not kept locked.
                    sRutaImgur = RutaMain.ToString() + EmpFolder + "Servicios\ppayp" + idpago2.ToString() + ".png"
                    sRutaImgDefault = RutaLocal.ToString() + "Others\xidefault.png"
                    Try
                        If My.Computer.FileSystem.FileExists(sRutaImgur) = False Then
                            sRutaImgur = sRutaImgDefault
                        End If
                        Using nimg As Image = Image.FromFile(sRutaImgur)
                            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = New Bitmap(nimg)
                        End Using
                    Catch ex As Exception
                        DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
                    End Try

                Next
            End If
            ' The connection is closed before the favour-balance line is added, and that line is
            ' added only when LblLineaSaldoaFavor has text.
            CN_Close(CoN)
            If LblLineaSaldoaFavor.Text <> "" Then
                CargarLineadeSaldoaFavor_PagoFalso()

            End If

        Catch ex As Exception
            CN_Close(CoN)
            LiberarImagenesPagos(DbPagos)
            DbPagos.Rows.Clear()
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Pagos")
        End Try
    End Sub

    ''' <summary>
    ''' The seller, client and multiple-seller steps run before the grid is built. Payments for the
    ''' order are loaded with document type 0, and only then does SumaPagos total them.
    ''' </summary>
    Private Sub Pagos_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Tbltop.BackColor = MyColorDordaBex
        tbltitle.BackColor = MyColorDordaBex
        lblpgo.BackColor = MyColorDordaBex
        LocalConfOpen()
        If PermiteNTE Then
            mnuntesi.Visible = True
            Button9.Visible = True
        End If
        lblpgo.Text = ""
        BtnDescuento.Text = "Descuento"
        If YesCupon Then BtnDescuento.Text = "Cupon/Dctos"
        ' If both currency options are checked, the second assignment wins and LaTipoMone is 2. If
        ' neither is checked, LaTipoMone keeps its previous value.
        If ventas.EnMonedaAToolStripMenuItem.Checked = True Then LaTipoMone = 1
        If ventas.EnMonedaBToolStripMenuItem.Checked = True Then LaTipoMone = 2
        lblmonedaNTE.Text = DevMonedaSTR(LaTipoMone)
        lblfechae.Text = Main.LblFecaja.Text
        lblfechavence.Text = Main.LblFecaja.Text
        ' Cleared before CargarPagosMaked runs, because that method adds the favour-balance line
        ' only when this label has text.
        LblLineaSaldoaFavor.Text = ""

        ' The control-number combo can be used only when control numbers are required and Pfiscal
        ' is False.
        If exigecontrolN = True And Pfiscal = False Then
            cmbcontrol.Enabled = True
        Else
            cmbcontrol.Enabled = False
        End If

        cmbbulto.Items.Clear()
        cmbbulto.Items.Add("1")
        cmbbulto.Items.Add("2")
        cmbbulto.Items.Add("3")
        cmbbulto.Items.Add("4")
        cmbbulto.Items.Add("5")

        If GuiaObli = True Then
            chkguia.Visible = True
            chkguia.Checked = True
        Else
            chkguia.Visible = False
        End If
        If lremotaBool = True Then
            chkremota.Visible = True
            chkremota.Checked = True
        Else
            chkremota.Visible = False
        End If
        IniciarTransporte()
        PnlIGTF.Visible = False
        ' The IGTF panel is shown only for this country code.
        If MyCodeCountry = 862 Then
            PnlIGTF.Visible = True
        End If
        ReevaluarCosasdeVendedores()
        If Val(lblidcl.Text) > 0 Then LocalCliente(lblidcl.Text, 0)

        MultiplesComisionistasInDoc()
        Call ConfiguraGridPagos()
        Call CargarPagosMaked(Val(LblPedidoE.Tag), 0)
        Call SumaPagos()
        MetodoPrincipalToolStripMenuItem.Checked = True
        MetodoSecundarioToolStripMenuItem.Checked = False
        MetodoSecundarioToolStripMenuItem.Enabled = False
        ' The secondary print method can be chosen only when ImpFactAlternative is not empty. The
        ' primary method is always the one checked on load.
        If ImpFactAlternative.ToString <> "" Then
            MetodoSecundarioToolStripMenuItem.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' A Tag of "x1" on lblidvende marks a document with several sellers, so the combo is locked
    ''' and shows the multiple-sellers entry. This runs last in ReevaluarCosasdeVendedores and again
    ''' during load, so it overrides whatever combo state those steps left.
    ''' </summary>
    Public Sub MultiplesComisionistasInDoc()
        If lblidvende.Tag = "x1" Then
            cmbvende.Enabled = False
            cmbvende.Text = "0-Multiples Vendedores"
        End If
    End Sub

    ''' <summary>
    ''' Does anything to the seller combo only when LovenDen is on. A seller id above 0 selects that
    ''' seller's text in the combo.
    ''' </summary>
    Public Sub ReevaluarCosasdeVendedores()
        If LovenDen Then 'si estan habilitados los comisionistas
            Call Llamarvende()
            cmbvende.Enabled = True
            If Val(lblidvende.Text) > 0 Then
                cmbvende.Text = RellenarVendedorSTR(Val(lblidvende.Text))
                'si ya hay un comisionistapre asignado, se deshabilita el combo
                If Val(lblvendId.Text) > 0 Then
                    cmbvende.Enabled = False
                End If
                ' If RellenarVendedorSTR returns no text for the id, the seller id is reset to 0
                ' and the combo is enabled again, even if it was just disabled above.
                If cmbvende.Text = "" Then
                    lblidvende.Text = 0
                    cmbvende.Enabled = True
                End If
            End If
        End If
        MultiplesComisionistasInDoc()
    End Sub

    ''' <summary>
    ''' Runs on every close, including the return-to-sales menu.
    ''' </summary>
    Private Sub Pagos_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Example: paid 500 against a final of 500 triggers the warning, while 499.99 does not.
        ' Once the exit is approved, PlugDoneExit stays True, so a later close does not ask again.
        If CDbl(LblPagado.Text) >= CDbl(LblFinal.Text) And PlugDoneExit = False Then
            MsgBox("Hey, No debería regresar a Ventas si ya recibió la totalidad del pago y esta listo para procesar,esto dejará el pago sin vinculación y se pudiese notar como un posible fraude!", MsgBoxStyle.Critical, "Salir luego de procesado el Pago")
            Dim op As Object = MsgBox("¿Desea de igual forma salir luego de haber realizado la totalidad del pago?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Salir de Pagos de todos modos")
            If op = vbNo Then
                e.Cancel = True
                Exit Sub
            Else
                ' Seguro gets code 42 and a reason. Its result is read from HrespA, and False
                ' keeps the form open.
                Seguro(42, "Salir de Pagos luego de haber pagado por " & LblPagado.Text)
                If HrespA = False Then e.Cancel = True : Exit Sub
                PlugDoneExit = True
                e.Cancel = False
            End If
        End If
        ' Only a non-zero IGTF total makes the sales screen drop its IGTF and recalculate.
        If CDbl(lbltotigtf.Text) <> 0 Then
            ventas.lbligtf.Text = 0
            ventas.AutosumaFac()
        End If
        TxtSearch.Text = ""
        LblNcliente.Text = ""
        TxtRif.Text = ""
        LocalConfSave()
        CerrarTeclado()
        ' Disposing here is how the return-to-sales menu tells, through IsDisposed, that the close
        ' went through.
        Me.Dispose()
    End Sub

End Class
