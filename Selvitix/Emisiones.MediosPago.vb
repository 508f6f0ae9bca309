' Manages the refund-side payment grid DbPagos of the Emisiones form. Choosing a destination
' either adds payments captured through the MediosPagosAdd dialog and stored in the ispagos table,
' or adds one local credit-balance or debt-return line sized to the note total. CargarPagos
' rebuilds the grid from the database for the current order number and document type, and the add
' and delete handlers both call it and then SumaPagos so the totals follow the grid. Selecc stores
' the chosen row in Slrow3, which the delete handler reads, so a row must be selected again after
' each rebuild. The two Esquema methods fold grid rows into the shared ElValorMontosDBL and
' ElValorPagoDetallesSTR arrays by payment category, and differ only in how they treat negative
' amounts.
Imports MySql.Data
Imports MySql.Data.MySqlClient

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a refund destination chosen in CmbPayDestino. "Medios Registrados" opens the payment
    ''' capture dialog and reloads the stored payments, while the credit-balance and debt-return
    ''' options add one local line without touching the database.
    ''' </summary>
    Private Sub BtnAddMedios_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAddMedios.Click
        'evento combo
        If CDbl(LblPagadoDev.Text) >= CDbl(LblTotalNota.Text) Then
            MsgBox("¡Ya se ha completado la totalidad de medios para devolución!", MsgBoxStyle.Critical, "Medios completados para devolución")
            Exit Sub
        End If
        ' Slrow3 may point at a different row after the grid is rebuilt below, so deletion stays
        ' off until Selecc runs again.
        Btndeletepay.Enabled = False
        Dim Llamaingreso As Boolean = False
        ' LblPgoNC.Tag carries the line type (5 for credit balance, 0 for debt return) and
        ' lblMOnedaFavorSaldo carries the currency index 0, 1 or 2; both are read back after the
        ' Select.
        Select Case CmbPayDestino.Text
            Case "Medios Registrados"
                Llamaingreso = True
            ' Cases are tried in order, so if two currency names are equal, the earlier case wins
            ' and its index is used.
            Case "Crear Saldo a Favor en " & Mone.ToString
                LblPgoNC.Tag = 5
                lblMOnedaFavorSaldo.Text = 0
            Case "Crear Saldo a Favor en " & Monex1.ToString
                LblPgoNC.Tag = 5
                lblMOnedaFavorSaldo.Text = 1
            Case "Crear Saldo a Favor en " & Monex2.ToString
                LblPgoNC.Tag = 5
                lblMOnedaFavorSaldo.Text = 2
            Case "Devolución de Deuda"
                LblPgoNC.Tag = 0
                lblMOnedaFavorSaldo.Text = 0
            ' Any other text, such as an empty combo, leaves the grid and the totals untouched.
            Case Else
                Exit Sub
        End Select
        If Llamaingreso Then
            Dim MyTipoPay As Byte = 2
            Dim nMyModo As Boolean = True
            ' An order number is needed to link the captured payments, so one is generated if none
            ' exists; if the value is still 0, the handler aborts before the dialog opens.
            If Val(LblPedidoE.Text) = 0 Then PrepararNumeroPedidoHere()
            If Val(LblPedidoE.Text) = 0 Then
                MsgBox("Numero interno de vinculación incorrecto, falla en el proceso", MsgBoxStyle.Exclamation, "Error al preparar control interno")
                Exit Sub
            End If
            ' The motive decides which document type the payments are stored and reloaded under:
            ' "NCD" by default, or the ltipo text when the button is in annulment mode. The delete
            ' handler uses the same rule.
            Dim elmotivo As String = "NCD"
            If btnAplicar.Text = "Procesar Anulación" Then elmotivo = ltipo.Text
            Dim nOperacion As String = "Devolución/Anulación Cliente: " & lblrif.Text & " " & lblcliente.Text
            ' The dialog receives the outstanding amount from LblFalta, the order number, the
            ' client id and a description built from the client's id and name.
            MediosPagosAdd.PrepararlosPagos(2, elmotivo, 0, Val(LblPedidoE.Text), LblFalta.Text, 0, lblemail.Text, "", MyTipoPay, nMyModo, True, 0, 0, 0, Val(lblidcliente.Text), nOperacion, 0, False, OperadorDiariodeTurno, EstacionDiarioTurno, False, False, False)
            MediosPagosAdd.ShowDialog()
            ' After the modal dialog closes, the grid is rebuilt from the stored rows so it shows
            ' what was saved.
            CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(elmotivo))
        Else
            ' Only tags 5 and 0 are set by the cases that reach this path, so exactly one of these
            ' branches runs.
            If LblPgoNC.Tag = 5 Then
                AdjudicarMedio(5, Val(lblMOnedaFavorSaldo.Text))
            ElseIf LblPgoNC.Tag = 0 Then
                AdjudicarMedio(0, Val(lblMOnedaFavorSaldo.Text))
            End If
        End If
        ' Runs on both paths so the paid and pending figures reflect the new grid content.
        SumaPagos()
    End Sub
    ''' <summary>
    ''' Sizes the line at the full note total rather than the remaining amount, because the line it
    ''' adds replaces every row already in the grid.
    ''' </summary>
    Friend Sub AdjudicarMedio(ntipo As Byte, nmoneda As Byte)
        Dim xm As Double = LblTotalNota.Text
        ' The currency index is turned into its name, which CargarLineadeSaldoaFavor compares
        ' against Mone to decide on conversion.
        Dim xMonedaPer As String = DevMonedaSTR(nmoneda)
        Dim montoPay As Double = xm
        CargarLineadeSaldoaFavor(ntipo, montoPay, xMonedaPer)
    End Sub
    ''' <summary>
    ''' Replaces the grid with a single unsaved line of type ntipo for nMontoPayA in the given
    ''' currency. Its id in column 7 stays 0, which the delete handler treats as a local-only row.
    ''' </summary>
    Private Sub CargarLineadeSaldoaFavor(ntipo As Byte, nMontoPayA As Double, nMonedaStr As String)
        'este seria del lado de Devolucion
        DbPagos.Rows.Clear()
        ' Type 100 is handled as 0, the same type the debt-return option uses.
        If ntipo = 100 Then ntipo = 0
        ' The value 5 is both the link code stored in column 6 and the number in the icon file
        ' name ppayp5.png.
        Dim nslcontar As Byte = 5
        Dim smedio As String = Esther.DevCategoriaMedioPagoSTR(ntipo)
        Dim tcambiofinal As Double = DevMonedaValorcambioDeCobroDBL(nMonedaStr)
        Dim LossnMontoPayB As Double = nMontoPayA
        Dim nrefPayP As String = ""
        Dim sidcomplent As Byte = 0
        ' When the currency is not Mone, column 3 gets the amount converted with that currency's
        ' exchange rate; otherwise both amount columns hold the same figure, so 100 in Mone shows
        ' as 100 twice.
        If nMonedaStr <> Mone.ToString Then
            LossnMontoPayB = PriceInDifMoneyDownS(nMontoPayA, tcambiofinal)
        End If

        ' The date and time are taken from labels on the main form, not from the system clock.
        Dim FechaPiola As String = Main.LblFecaja.Text
        Dim HoraPiola As String = PrepararFormatoTimeFree(Main.lblhora.Text)
        Dim fechaposteal As String = Main.LblFecaja.Text
        Dim binguno As Boolean = True
        Dim nadd As String = ""

        ' The column order must match the layout that CargarPagos fills: 1 medium, 2 currency
        ' name, 3 and 4 amounts, 7 id, 8 order, 9 category and 14 debit flag (set True). Column
        ' 23, the non-deletable flag, is False so the user can remove the line.
        DbPagos.Rows.Add(Nothing, smedio, nMonedaStr, nadd & My_Formati(LossnMontoPayB, DecTot, 1),
        nadd & My_Formati(nMontoPayA, DecTot, 1), nrefPayP, nslcontar, 0, Val(LblPedidoE.Tag), smedio,
                         My_Formati(tcambiofinal, DecTot, 1), FechaPiola, HoraPiola,
                         0, binguno, False, False, fechaposteal, 0, "", "", 0, 0, False, 0)
        ' The tall row leaves room for the payment icon in column 0.
        DbPagos.Rows(DbPagos.RowCount - 1).Height = 60
        ' The icon lookup falls back to a default image when the file is missing.
        Dim nimagen As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & nslcontar & ".png"
        Dim xdefault As String = RutaLocal.ToString & "Others\xidefault.png"
        Try
            If My.Computer.FileSystem.FileExists(nimagen) = False Then
                nimagen = xdefault
            End If
            ' The image is copied into a new Bitmap inside Using, so the file is released once
            ' loaded rather than held while shown.
            Using nimg As Image = Image.FromFile(nimagen)
                DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = New Bitmap(nimg)
            End Using
        Catch ex As Exception
            ' Any load failure leaves the row without an icon instead of aborting.
            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
        End Try
        SumaPagos()
    End Sub
    ''' <summary>
    ''' Assigns a new order number from AumentarNumbers only when the label holds none. Val yields 0
    ''' for empty or non-numeric text, so such text also gets a new number.
    ''' </summary>
    Public Sub PrepararNumeroPedidoHere()
        If Val(LblPedidoE.Text) > 0 Then Exit Sub 'no es nuevo
        LblPedidoE.Text = AumentarNumbers("p")
    End Sub
    ''' <summary>
    ''' Rebuilds DbPagos from the ispagos rows of this order and document type. Nothing changes when
    ''' the id is 0 or the connection fails, so local rows survive in those cases.
    ''' </summary>
    Private Sub CargarPagos(idpedido As Integer, stipoDocumento As Byte)
        If idpedido = 0 Then Exit Sub
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Only rows with status 0 are loaded, so column 15 (sstatuspayme) is always False for rows
        ' this method adds.
        MyCommand.CommandText = "select * from ispagos WHERE sidped=" & idpedido & " and stipodoc=" & stipoDocumento & " And sstatuspayme=0"
        MyAdapter.SelectCommand = MyCommand
        Dim nfila As Integer
        Try
            MyAdapter.Fill(MyData)
            ' Grid images are released before the rows are cleared, since each row holds its own
            ' Bitmap.
            LiberarImagenesPagos(DbPagos)
            DbPagos.Rows.Clear()
            If MyData.Rows.Count > 0 Then
                For nfila = 0 To MyData.Rows.Count - 1
                    Dim nsidvinccpay As Byte = Val(MyData.Rows(nfila).Item("sidvinccpay").ToString)
                    Dim nSdeta As String = MyData.Rows(nfila).Item("sdeta").ToString 'HC=1, ET=2, MO=3, TR=4, DP=5, OT=6
                    Dim NameMoneda As String = DevMonedaSTR(MyData.Rows(nfila).Item("smoneda").ToString) 'nro1 en sistema se convierte en bolivares
                    ' These conversions from text throw on non-numeric values. The outer Catch
                    ' then closes the connection, and the grid keeps only the rows added so far.
                    Dim monto1 As Double = MyData.Rows(nfila).Item("smontoa").ToString
                    Dim monto2 As Double = MyData.Rows(nfila).Item("smontob").ToString
                    Dim tcambio As Double = MyData.Rows(nfila).Item("stcambio").ToString
                    Dim srefPay As String = MyData.Rows(nfila).Item("sref").ToString
                    Dim sidrelation As Byte = Val(MyData.Rows(nfila).Item("sidrelation").ToString)
                    Dim sidcomplent As Integer = Val(MyData.Rows(nfila).Item("sidcomplent").ToString)
                    Dim stipopago As Byte = MyData.Rows(nfila).Item("stipopago").ToString
                    Dim sdatepay As String = FechaFormatedCustomFromYMD(MyData.Rows(nfila).Item("sdatepayme").ToString)
                    Dim stime_reg As String = MyData.Rows(nfila).Item("stime_reg").ToString
                    Dim fechapago As String = FechaFormatedCustomFromYMD(MyData.Rows(nfila).Item("sdatepay").ToString)
                    Dim scontar As Byte = Val(MyData.Rows(nfila).Item("scontar").ToString)
                    Dim sdebehaber As Boolean = MyData.Rows(nfila).Item("sdebehaber").ToString
                    Dim nsigno As String = ""
                    ' Rows flagged sdebehaber show a leading minus on both amounts, which the
                    ' Esquema methods later read as negative values.
                    If sdebehaber = True Then nsigno = "-"
                    ' smontob goes to column 3 and smontoa to column 4, matching the converted and
                    ' original amount columns used by CargarLineadeSaldoaFavor.
                    DbPagos.Rows.Add(Nothing, nSdeta,
                                   NameMoneda, nsigno & My_Formati(monto2, DecTot, 1),
                                   nsigno & My_Formati(monto1, DecTot, 1), srefPay, nsidvinccpay, Val(MyData.Rows(nfila).Item("sidpayme").ToString), Val(MyData.Rows(nfila).Item("sidped").ToString),
                                     Esther.DevCategoriaMedioPagoSTR(stipopago), My_Formati(tcambio, DecTot, 1), sdatepay, stime_reg, Val(MyData.Rows(nfila).Item("sidbank").ToString), sdebehaber,
                                    CBool(MyData.Rows(nfila).Item("sstatuspayme").ToString), CBool(MyData.Rows(nfila).Item("sambito").ToString), fechapago, Val(MyData.Rows(nfila).Item("sidbankget").ToString), MyData.Rows(nfila).Item("sphone").ToString, MyData.Rows(nfila).Item("sdetb").ToString, scontar,
                                    Val(MyData.Rows(nfila).Item("sfree").ToString), CBool(MyData.Rows(nfila).Item("sinborrable").ToString), Val(MyData.Rows(nfila).Item("stipodoc").ToString), sidcomplent, sidrelation)
                    DbPagos.Rows(DbPagos.RowCount - 1).Height = 60
                    ' The icon is chosen by the link code sidvinccpay.
                    Dim nimagen As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & nsidvinccpay & ".png"
                    Dim xdefault As String = RutaLocal.ToString & "Others\xidefault.png"
                    Try
                        If My.Computer.FileSystem.FileExists(nimagen) = False Then
                            nimagen = xdefault
                        End If
                        Using nimg As Image = Image.FromFile(nimagen)
                            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = New Bitmap(nimg)
                        End Using
                    Catch ex As Exception
                        DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
                    End Try
                Next
            End If
            CN_Close(CoN)
        Catch ex As Exception
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Requires rows in both DbPagos and Db2, then records the current payment row in Slrow3 for
    ''' Btndeletepay_Click and enables deletion.
    ''' </summary>
    Public Sub Selecc()
        If DbPagos.Rows.Count = 0 Then Exit Sub
        If Db2.Rows.Count = 0 Then Exit Sub
        Slrow3 = DbPagos.CurrentRow.Index
        Btndeletepay.Enabled = True
    End Sub
    ''' <summary>
    ''' Keyboard navigation updates the selection the same way a click does.
    ''' </summary>
    Private Sub DbPagos_KeyUp(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DbPagos.KeyUp
        Selecc()
    End Sub
    Private Sub DbPagos_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles DbPagos.Click
        Selecc()
    End Sub
    ''' <summary>
    ''' Deletes the row at Slrow3. An unsaved row (id 0) is only removed from the grid; a stored row
    ''' is deleted through Inst_Borrar_Pago and, when tied to a bank, followed by an "Anulación"
    ''' bank entry.
    ''' </summary>
    Private Sub Btndeletepay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btndeletepay.Click
        ' Disabled at once, so a further deletion needs a fresh selection.
        Btndeletepay.Enabled = False
        If DbPagos.Rows.Count = 0 Then Exit Sub
        ' Column 23 holds the non-deletable flag (sinborrable).
        If DbPagos.Item(23, Slrow3).Value Then
            MsgBox("¡No se puede eliminar un pago Certificado!", MsgBoxStyle.Exclamation, "Error al eliminar medio de pago certificado")
            Exit Sub
        End If
        ' MsgBox result codes fit in a Byte, so the comparison with vbNo works.
        Dim ans As Byte = MsgBox("¿Desea eliminar el Pago " & DbPagos.Item(1, Slrow3).Value & "?", MsgBoxStyle.Question + vbYesNo, "Eliminar pago seleccionado")
        If ans = vbNo Then Exit Sub
        Dim removiosatisfactorio As Boolean = False
        If Val(DbPagos.Item(7, Slrow3).Value) = 0 Then
            DbPagos.Rows.RemoveAt(Slrow3)
            removiosatisfactorio = True
        Else
            ' Column 24 supplies the stored document type alongside the payment id.
            removiosatisfactorio = Inst_Borrar_Pago(Val(DbPagos.Item(7, Slrow3).Value), Val(DbPagos.Item(24, Slrow3).Value))
            ' The bank entry is posted only after a successful delete and only when column 13
            ' holds a bank id above 0.
            If removiosatisfactorio AndAlso Val(DbPagos.Item(13, Slrow3).Value) > 0 Then
                Dim cargo As Boolean = True
                ' cargo is True unless column 14 marks the row as debit. The entry reuses the
                ' amounts in columns 3 and 4, the date in column 17 and the column 20 text in its
                ' description.
                If DbPagos.Item(14, Slrow3).Value Then cargo = False
                Set_Bancos_FeedLine(Val(DbPagos.Item(13, Slrow3).Value), cargo, DbPagos.Item(3, Slrow3).Value, DbPagos.Item(17, Slrow3).Value, DbPagos.Item(4, Slrow3).Value, "Anulación " & DbPagos.Item(20, Slrow3).Value, True, Val(DbPagos.Item(7, Slrow3).Value), "")
            End If
        End If
        If removiosatisfactorio = False Then
            MsgBox("¡No se pudo eliminar el medio de pago seleccionado!", MsgBoxStyle.Exclamation, "Error al eliminar el medio de pago")
        End If
        'Recargar metodos de pagos
        CargarPagos(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(If(btnAplicar.Text = "Procesar Anulación", ltipo.Text, "NCD")))
        ' The reload just above uses the same document-type rule as the add handler. With a valid
        ' order number, it replaces the whole grid, including any local rows, before the totals
        ' are recomputed here.
        SumaPagos()
    End Sub

    ''' <summary>
    ''' Totals the grid by payment category into ElValorMontosDBL, with a description per category
    ''' in ElValorPagoDetallesSTR, for invoicing; negative amounts are skipped.
    ''' </summary>
    Friend Sub EsquemadePagoFacturar() 'Does not save local, only save when pay items are processed in DB
        Dim nr2 As Integer
        ' Both arrays are cleared first; the loop indexes ElValorPagoDetallesSTR over the length
        ' of ElValorMontosDBL.
        For nr2 = 0 To ElValorMontosDBL.Length - 1
            ElValorMontosDBL(nr2) = 0
            ElValorPagoDetallesSTR(nr2) = ""
        Next
        Dim nr As Integer

        For nr = 0 To DbPagos.RowCount - 1
            ' The category comes from the column 9 text and the amount from column 4. The currency
            ' name in column 2 decides between the Mone and foreign buckets.
            Dim nTipoPm As Byte = Esther.DevCategoriaMedioPagoBYTE(DbPagos.Item(9, nr).Value)
            Dim nValorPagoDBL As Double = 0
            Dim nMedioPM As String = DbPagos.Item(1, nr).Value
            Dim nmonedacobro As String = DbPagos.Item(5, nr).Value
            Dim nrefpagoAdd As String = DbPagos.Item(20, nr).Value
            Dim nmoneday As String = DbPagos.Item(2, nr).Value
            ' Non-numeric amount text leaves the value at 0, so that row adds nothing.
            If IsNumeric(DbPagos.Item(4, nr).Value) = True Then nValorPagoDBL = DbPagos.Item(4, nr).Value
            ' The medium name is removed from the column 20 text, and what remains is appended
            ' after a space.
            If nrefpagoAdd <> "" Then
                nrefpagoAdd = " " & nrefpagoAdd.Replace(nMedioPM, "")
            End If
            Dim finaladd As Boolean = True
            ' Rows shown with a minus sign, such as debit rows, are left out here.
            If nValorPagoDBL < 0 Then
                finaladd = False
            End If
            If finaladd Then
                ' Buckets: 0 cash in Mone, 4 foreign cash, 1 transfer, 2 deposit, 3 TD in Mone, 10
                ' foreign TD or other, 5 other in Mone, 6 points, 11 cesta, 7 credit note, 9 debit
                ' note. Amounts accumulate, but each detail string is overwritten, so it describes
                ' the last row of its bucket; for example, transfers of 100 and 30 give 130 with
                ' the second row's text.
                Select Case nTipoPm
                    Case 1 'Efectivo MO
                        ' Cash in Mone adds to bucket 0 without writing a detail string.
                        If nmoneday = Mone.ToString Then
                            ElValorMontosDBL(0) += nValorPagoDBL
                        Else
                            ElValorMontosDBL(4) += nValorPagoDBL
                            ElValorPagoDetallesSTR(4) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                        End If
                    Case 2 'Transferencia TR
                        ElValorMontosDBL(1) += nValorPagoDBL
                        ElValorPagoDetallesSTR(1) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    Case 3 'banco DP
                        ElValorMontosDBL(2) += nValorPagoDBL
                        ElValorPagoDetallesSTR(2) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    Case 4 'TD
                        If nmoneday = Mone.ToString Then
                            ElValorMontosDBL(3) += nValorPagoDBL
                            ElValorPagoDetallesSTR(3) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                        Else
                            ElValorMontosDBL(10) += nValorPagoDBL
                            ElValorPagoDetallesSTR(10) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                        End If
                    Case 5 'PG=Puntos
                        ElValorMontosDBL(6) += nValorPagoDBL
                        ElValorPagoDetallesSTR(6) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    Case 6 'IC=CestaT
                        ElValorMontosDBL(11) += nValorPagoDBL
                        ElValorPagoDetallesSTR(11) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    Case 7 'NC
                        ElValorMontosDBL(7) += nValorPagoDBL
                        ElValorPagoDetallesSTR(7) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    Case 8 'ND
                        ElValorMontosDBL(9) += nValorPagoDBL
                        ElValorPagoDetallesSTR(9) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    Case 9 'OT
                        If nmoneday = Mone.ToString Then
                            ElValorMontosDBL(5) += nValorPagoDBL
                            ElValorPagoDetallesSTR(5) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                        Else
                            ElValorMontosDBL(10) += nValorPagoDBL
                            ElValorPagoDetallesSTR(10) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                        End If
                    ' Categories not listed above are treated like cash.
                    Case Else 'anticipo PG  de cliente NC Nota de credito
                        If nmoneday = Mone.ToString Then
                            ElValorMontosDBL(0) += nValorPagoDBL
                        Else
                            ElValorMontosDBL(4) += nValorPagoDBL
                            ElValorPagoDetallesSTR(4) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                        End If
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the same bucketing as EsquemadePagoFacturar for refunds and annulments, except that
    ''' negative amounts are counted by their absolute value instead of being skipped.
    ''' </summary>
    Friend Sub EsquemadePagoDevolAnul() 'Does not save local, only save when pay items are processed in DB
        Dim nr, nr2 As Integer
        For nr2 = 0 To ElValorMontosDBL.Length - 1
            ElValorMontosDBL(nr2) = 0
            ElValorPagoDetallesSTR(nr2) = ""
        Next

        For nr = 0 To DbPagos.RowCount - 1
            Dim nTipoPm As Byte = Esther.DevCategoriaMedioPagoBYTE(DbPagos.Item(9, nr).Value)
            Dim nValorPagoDBL As Double = 0
            Dim nMedioPM As String = DbPagos.Item(1, nr).Value
            Dim nmonedacobro As String = DbPagos.Item(5, nr).Value
            Dim nrefpagoAdd As String = DbPagos.Item(20, nr).Value
            Dim nmoneday As String = DbPagos.Item(2, nr).Value
            If IsNumeric(DbPagos.Item(4, nr).Value) = True Then nValorPagoDBL = DbPagos.Item(4, nr).Value
            If nrefpagoAdd <> "" Then
                nrefpagoAdd = " " & nrefpagoAdd.Replace(nMedioPM, "")
            End If
            ' Example: a debit row showing -50 adds 50 to its bucket, where the invoicing version
            ' would ignore it.
            If nValorPagoDBL < 0 Then
                nValorPagoDBL = Math.Abs(nValorPagoDBL)
            End If
            ' Uses the same bucket indexes as EsquemadePagoFacturar, since both fill the same
            ' arrays.
            Select Case nTipoPm
                Case 1 'Efectivo MO
                    If nmoneday = Mone.ToString Then
                        ElValorMontosDBL(0) += nValorPagoDBL
                    Else
                        ElValorMontosDBL(4) += nValorPagoDBL
                        ElValorPagoDetallesSTR(4) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    End If
                Case 2 'Transferencia TR
                    ElValorMontosDBL(1) += nValorPagoDBL
                    ElValorPagoDetallesSTR(1) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                Case 3 'banco DP
                    ElValorMontosDBL(2) += nValorPagoDBL
                    ElValorPagoDetallesSTR(2) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                Case 4 'TD
                    If nmoneday = Mone.ToString Then
                        ElValorMontosDBL(3) += nValorPagoDBL
                        ElValorPagoDetallesSTR(3) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    Else
                        ElValorMontosDBL(10) += nValorPagoDBL
                        ElValorPagoDetallesSTR(10) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    End If
                Case 5 'PG=Puntos
                    ElValorMontosDBL(6) += nValorPagoDBL
                    ElValorPagoDetallesSTR(6) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                Case 6 'IC=CestaT
                    ElValorMontosDBL(11) += nValorPagoDBL
                    ElValorPagoDetallesSTR(11) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                Case 7 'NC
                    ElValorMontosDBL(7) += nValorPagoDBL
                    ElValorPagoDetallesSTR(7) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                Case 8 'ND
                    ElValorMontosDBL(9) += nValorPagoDBL
                    ElValorPagoDetallesSTR(9) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                Case 9 'OT
                    If nmoneday = Mone.ToString Then
                        ElValorMontosDBL(5) += nValorPagoDBL
                        ElValorPagoDetallesSTR(5) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    Else
                        ElValorMontosDBL(10) += nValorPagoDBL
                        ElValorPagoDetallesSTR(10) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    End If
                ' As in the invoicing version, categories not listed above go to the cash buckets.
                Case Else 'anticipo PG  de cliente NC Nota de credito
                    If nmoneday = Mone.ToString Then
                        ElValorMontosDBL(0) += nValorPagoDBL
                    Else
                        ElValorMontosDBL(4) += nValorPagoDBL
                        ElValorPagoDetallesSTR(4) = nMedioPM & " " & nmonedacobro & nrefpagoAdd
                    End If
            End Select
        Next
    End Sub
End Class
