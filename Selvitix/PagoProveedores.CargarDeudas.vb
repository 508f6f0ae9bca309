' Loads the data of a supplier payment from MySQL into the form's grids, and reverses the payments
' that were recorded. CargarPagos fills DbPagos with the payment lines of one order.
' CargarDeudasPendientes fills Dbh1 with the supplier debts linked to a payment and calls
' LLenarDatosDocs for each debt's document amounts. ReCargarHisPagos writes the payment header
' into labels, and CargarDeudasPendientes later reads the exchange rate from one of those labels.
' Most loaders share CoN, MyCommand, MyAdapter and MyData, and each one replaces MyData and closes
' CoN, so they must run one after another. KilPagosDone and TotaldeDocsRetenSaldos read the grids
' by column index, so the column order set here must not change.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Partial Public Class PagoProveedores
    Inherits System.Windows.Forms.Form

    'Carga los pagos asignados para
    Private Sub CargarPagos(idpedido As Integer, stipoDocumento As Byte)
        ' Returns silently when the connection fails, and DbPagos keeps whatever rows it already
        ' had.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from ispagos WHERE sidped=" & idpedido & " and stipodoc=" & stipoDocumento
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' The old row images are released before the rows are cleared, because clearing the
            ' rows would lose the references to those bitmaps.
            LiberarImagenesPagos(DbPagos)
            DbPagos.Rows.Clear()
            If MyData.Rows.Count > 0 Then

                For i = 0 To MyData.Rows.Count - 1
                    Dim idpay As Byte = Val(MyData.Rows(i)("sidvinccpay").ToString)
                    Dim deta As String = MyData.Rows(i)("sdeta").ToString
                    Dim mon As String = DevMonedaSTR(MyData.Rows(i)("smoneda").ToString)
                    Dim montoa As Double = MyData.Rows(i)("smontoa").ToString
                    Dim montob As Double = MyData.Rows(i)("smontob").ToString

                    Dim tcambio As Double = MyData.Rows(i)("stcambio").ToString
                    Dim ref As String = MyData.Rows(i)("sref").ToString
                    Dim relation As Byte = Val(MyData.Rows(i)("sidrelation").ToString)
                    Dim idcomplent As Integer = Val(MyData.Rows(i)("sidcomplent").ToString)
                    Dim idtipopago As Byte = MyData.Rows(i)("stipopago").ToString
                    Dim dateN As String = FechaFormatedCustomFromYMD(MyData.Rows(i)("sdatepayme").ToString)
                    Dim dateR As String = MyData.Rows(i)("stime_reg").ToString
                    Dim datepayF As String = FechaFormatedCustomFromYMD(MyData.Rows(i)("sdatepay").ToString)

                    Dim contarM As Byte = Val(MyData.Rows(i)("scontar").ToString)
                    Dim debeb As Boolean = MyData.Rows(i)("sdebehaber").ToString
                    Dim signohaber As String = ""
                    If debeb Then signohaber = "-"

                    ' The column positions matter: KilPagosDone reads 2 (currency text), 3 and 4
                    ' (signed amounts), 7 (payment id), 9 (payment category text), 10 (rate), 13
                    ' (bank id), 14 (debit flag), 17 (pay date), 20 (detail) and 24 (document
                    ' type). Debit rows get a leading "-" on both amounts. For example, sdebehaber
                    ' true with smontob 50 shows "-" followed by the formatted 50.
                    DbPagos.Rows.Add(Nothing, deta, mon, signohaber & My_Formati(montob, DecTot, 1), signohaber & My_Formati(montoa, DecTot, 1), ref, idpay, Val(MyData.Rows(i)("sidpayme").ToString), Val(MyData.Rows(i)("sidped").ToString), Esther.DevCategoriaMedioPagoSTR(idtipopago), My_Formati(tcambio, DecTot, 1), dateN, dateR, Val(MyData.Rows(i)("sidbank").ToString), debeb, CBool(MyData.Rows(i)("sstatuspayme").ToString), CBool(MyData.Rows(i)("sambito").ToString), datepayF, Val(MyData.Rows(i)("sidbankget").ToString), MyData.Rows(i)("sphone").ToString, MyData.Rows(i)("sdetb").ToString, contarM, Val(MyData.Rows(i)("sfree").ToString), CBool(MyData.Rows(i)("sinborrable").ToString), Val(MyData.Rows(i)("stipodoc").ToString), idcomplent, relation)
                    DbPagos.Rows(DbPagos.RowCount - 1).Height = 60
                    ' The image is chosen by payment type id: ppayp<id>.png under the company's
                    ' Servicios folder, or the shared default image when that file does not exist.
                    Dim rutica As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & idpay & ".png"
                    Dim rutinidef As String = RutaLocal.ToString & "Others\xidefault.png"
                    Try
                        If Not My.Computer.FileSystem.FileExists(rutica) Then rutica = rutinidef
                        ' A new Bitmap is copied from the loaded image so the image can be
                        ' disposed at once. Image.FromFile keeps the file locked for as long as
                        ' that image is alive.
                        Using nimg As Image = Image.FromFile(rutica)
                            DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = New Bitmap(nimg)
                        End Using
                    Catch ex As Exception
                        ' An unreadable or missing image only leaves the cell empty, and the loop
                        ' continues with the next payment.
                        DbPagos.Rows(DbPagos.RowCount - 1).Cells(0).Value = Nothing
                    End Try
                Next

            End If
            CN_Close(CoN)
        Catch ex As Exception
            ' Any failure in the fill or the row building stops the load without a message, so
            ' DbPagos may be left partly filled.
            CN_Close(CoN)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the index of the current payment row in slrow3 and enables deletion. It does so only
    ''' when both grids have rows, a payment id is loaded and adding payments is enabled; otherwise
    ''' the earlier selection stays as it was.
    ''' </summary>
    Public Sub Selecc3()
        If DbPagos.Rows.Count = 0 Then Exit Sub
        If Dbh1.Rows.Count = 0 Then Exit Sub
        If Val(lblIdPay.Text) = 0 Then Exit Sub
        If TlIncluirPagos.Enabled = False Then Exit Sub
        slrow3 = DbPagos.CurrentRow.Index
        btndeletePay.Enabled = True
    End Sub
    ''' <summary>
    ''' The key handler lets arrow-key moves update the selection the same way a click does.
    ''' </summary>
    Private Sub DbPagos_KeyUp(sender As Object, e As KeyEventArgs) Handles DbPagos.KeyUp
        Selecc3()
    End Sub
    Private Sub DbPagos_Click(sender As Object, e As EventArgs) Handles DbPagos.Click
        Selecc3()
    End Sub
    'carga los pedidos del proveedor despues de haber asignado el proveedor
    Private Function CargarDeudasPendientes(idpays As Integer) As Boolean
        ' Dbh1 is cleared before connecting, so a failed connection leaves the grid empty and the
        ' function returns False.
        Dbh1.Rows.Clear()
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        ' Each debt row comes from paysinvoice matched to deudasupplierlist on the document
        ' reference, and is limited to the given payment link id.
        MyCommand.CommandText = "SELECT * FROM paysinvoice INNER JOIN deudasupplierlist ON paysinvoice.pays_idpedidodoc = deudasupplierlist.lidreferencia where pays_vinculoidpay=" & idpays
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim resultinal As Boolean = False
            If MyData.Rows.Count > 0 Then

                For i = 0 To MyData.Rows.Count - 1
                    Dim nopagadonone As Double = 0
                    Dim FechaDoc As String = FechaFormatedCustomFromYMD(MyData.Rows(i)("lfecha").ToString)
                    Dim FechaVence As String = FechaFormatedCustomFromYMD(MyData.Rows(i)("lfechavence").ToString)
                    Dim Lyo As Integer = Val(MyData.Rows(i)("lyo").ToString)
                    Dim Ltipodoc = Val(MyData.Rows(i)("ltipodoc").ToString)
                    Dim TDoc As String = DevTipoDocsOficialSTR(Ltipodoc)
                    Dim DocNumber As String = MyData.Rows(i)("ldocnumber").ToString

                    Dim refera As Integer = Val(MyData.Rows(i)("lidreferencia").ToString)
                    Dim tipocambio As Double = MyData.Rows(i)("ltasacambio").ToString

                    ' A stored rate of zero or less is replaced by the rate shown in
                    ' LblTasaCambioDeuda, which ReCargarHisPagos sets from the payment header.
                    If tipocambio <= 0 Then
                        tipocambio = LblTasaCambioDeuda.Text
                    End If
                    Dim monedaDeuda As Byte = Val(MyData.Rows(i)("lmonedeuda").ToString)

                    Dim strmondeuda As String = DevMonedaSTR(monedaDeuda)
                    Dim montodeuda As Double = MyData.Rows(i)("ltotaldeuda").ToString
                    Dim PagadonOnes As Double = MyData.Rows(i)("ltotalpagado").ToString
                    Dim LtipodeudaID As Byte = Val(MyData.Rows(i)("lidtipodeuda").ToString)

                    ' A negative paid total is treated as nothing paid.
                    If PagadonOnes < 0 Then
                        PagadonOnes = 0
                    End If
                    ' LLenarDatosDocs opens its own connection. That leaves CoN and the MyData
                    ' table that this loop is reading untouched.
                    Dim pasador() As String = LLenarDatosDocs(LtipodeudaID, refera)
                    Dim Bimponible1 As String = pasador(0)
                    Dim Numerito As String = pasador(1)
                    Dim Base1nativa As Double = pasador(2)
                    Dim Base2nativa As Double = pasador(3)
                    Dim Base3nativa As Double = pasador(4)
                    Dim Baseexenta As Double = pasador(5)
                    Dim Iva1nativa As Double = pasador(6)
                    Dim Iva2nativa As Double = pasador(7)
                    Dim Iva3nativa As Double = pasador(8)
                    Dim Iva4nativa As Double = pasador(9)
                    Dim sumaToltitle As Double = pasador(10)

                    Dim idunicoP As Integer = Val(MyData.Rows(i)("pays_idunique").ToString)

                    Dim montopagoPay As Double = MyData.Rows(i)("pays_montopago").ToString
                    Dim tcambprod As Double = MyData.Rows(i)("pays_tasacambio").ToString

                    'Convertir todat a una misma moneda,secundaria, primaria?
                    Dim ValidadSecundario As Double = 0
                    Dim ValidadSecundarionones As Double = 0

                    Dim TasaCambioActual As Double = LblTasaCambioDeuda.Text

                    ' With debt currency 0, the amounts stay as stored and only the secondary
                    ' values are converted down at the current rate. With any other currency, debt
                    ' and paid are first converted up and then down again, so columns 5 and 7
                    ' always hold the amounts after conversion.
                    If monedaDeuda = 0 Then
                        ValidadSecundario = PriceInDifMoneyDownS(montodeuda, TasaCambioActual)
                        ValidadSecundarionones = PriceInDifMoneyDownS(PagadonOnes, TasaCambioActual)

                    Else
                        'mitad nones
                        montodeuda = PriceInDifMoneyUPS(montodeuda, TasaCambioActual)
                        PagadonOnes = PriceInDifMoneyUPS(PagadonOnes, TasaCambioActual)
                        'total
                        ValidadSecundario = PriceInDifMoneyDownS(montodeuda, TasaCambioActual)
                        ValidadSecundarionones = PriceInDifMoneyDownS(PagadonOnes, TasaCambioActual)

                    End If
                    ' TotaldeDocsRetenSaldos reads column 1 (document type text), column 5 (debt),
                    ' column 7 (paid) and column 21 (reference) from these rows.
                    Dbh1.Rows.Add(FechaDoc, TDoc, DocNumber, Bimponible1, FechaVence, My_Formati(montodeuda, DecTot, 1), My_Formati(ValidadSecundario, DecTot, 1), My_Formati(PagadonOnes, DecTot, 1), My_Formati(ValidadSecundarionones, DecTot, 1), My_Formati(tipocambio, DecTot, 1), strmondeuda, My_Formati(Base1nativa, DecTot, 1), My_Formati(Iva2nativa, DecTot, 1), My_Formati(Base2nativa, DecTot, 1), My_Formati(Iva3nativa, DecTot, 1), My_Formati(Base3nativa, DecTot, 1), My_Formati(Iva4nativa, DecTot, 1), My_Formati(Baseexenta, DecTot, 1), My_Formati(Iva1nativa, DecTot, 1), My_Formati(sumaToltitle, DecTot, 1), Numerito, refera, LtipodeudaID, idunicoP, My_Formati(montopagoPay, DecTot, 1), My_Formati(tcambprod, DecTot, 1), Lyo)
                Next
            End If
            CN_Close(CoN)

            ' Returns True only when at least one debt row was added to the grid.
            If Dbh1.RowCount > 0 Then resultinal = True
            Return resultinal
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Returns 11 strings for a debt's source document: 0 is the control number, 1 is the affected
    ''' document number, 2 to 10 are amounts, and 10 is the total. Type 1 reads from lista_compras
    ''' and any other type reads from lista_gastos. When no row matches, the defaults remain:
    ''' "vacio" twice, then "0" for each amount.
    ''' </summary>
    Private Function LLenarDatosDocs(ntipo As Byte, nref As Integer) As String()
        Try
            Dim advertencia As Boolean = False
            Dim busco As String() = {"vacio", "vacio", 0, 0, 0, 0, 0, 0, 0, 0, 0}
            'realizamos la consulta
            Dim builder As New MySqlConnectionStringBuilder
            builder.Server = Ser_localHost
            builder.Database = DBGlobal
            builder.UserID = UserDordaBexRoot
            builder.Password = PassDordaBexRoot
            ' The timeout is in seconds, so opening a connection may wait up to four minutes
            ' before the catch returns the defaults.
            builder.ConnectionTimeout = 240
            ' A separate connection is built from the same server settings, so this can run while
            ' CoN is open inside CargarDeudasPendientes.
            Using conex As New MySqlConnection(builder.ToString)
                conex.Open()
                Dim scons As String = "select * from lista_compras where buy_codigo=" & nref
                If ntipo <> 1 Then
                    scons = "select * from lista_gastos where gref=" & nref
                End If
                Dim SQLencargo As New MySqlCommand(scons, conex)
                Using reader As MySqlDataReader = SQLencargo.ExecuteReader()
                    ' Every matching row overwrites the array, so with duplicate codes the last
                    ' row read wins.
                    While reader.Read()


                        If ntipo = 1 Then
                            Dim moneda As Byte = reader.GetInt32("buy_moneda")
                            Dim tasacambio As Double = reader.GetDouble("buy_tasacambio")
                            ' A NULL text column keeps its "vacio" default instead of failing in
                            ' GetString.
                            If Not reader.IsDBNull(reader.GetOrdinal("buy_ncontrol")) Then busco(0) = reader.GetString("buy_ncontrol")
                            If Not reader.IsDBNull(reader.GetOrdinal("buy_numeroafec")) Then busco(1) = reader.GetString("buy_numeroafec")

                            Dim bimponible1n As Double = reader.GetDouble("buyb1")
                            Dim bimponible2n As Double = reader.GetDouble("buyb2")
                            Dim bimponible3n As Double = reader.GetDouble("buyb3")
                            Dim bexentan As Double = reader.GetDouble("buyb4")
                            Dim bexenta As Double = reader.GetDouble("buybex")

                            Dim iva1 As Double = reader.GetDouble("buyiva1")
                            Dim iva2 As Double = reader.GetDouble("buyiva2")
                            Dim iva3 As Double = reader.GetDouble("buyiva3")

                            Dim totaln As Double = reader.GetDouble("buy_total")

                            busco(2) = Convert.ToString(bimponible1n)
                            busco(3) = Convert.ToString(bimponible2n)
                            busco(4) = Convert.ToString(bimponible3n)
                            busco(5) = Convert.ToString(bexentan)
                            busco(6) = Convert.ToString(bexenta)
                            busco(7) = Convert.ToString(iva1)
                            busco(8) = Convert.ToString(iva2)
                            busco(9) = Convert.ToString(iva3)
                            busco(10) = Convert.ToString(totaln)
                        Else
                            Dim moneda As Byte = reader.GetInt32("gmoneda")
                            Dim tasacambio As Double = reader.GetDouble("gtasacambio")
                            If Not reader.IsDBNull(reader.GetOrdinal("gncontrol")) Then busco(0) = reader.GetString("gncontrol")
                            If Not reader.IsDBNull(reader.GetOrdinal("gnafect")) Then busco(1) = reader.GetString("gnafect")

                            Dim bimponible1n As Double = reader.GetDouble("gb1")
                            Dim bimponible2n As Double = reader.GetDouble("gb2")
                            Dim bimponible3n As Double = reader.GetDouble("gb3")
                            Dim bexentan As Double = reader.GetDouble("gb4")
                            Dim bexenta As Double = reader.GetDouble("gbex")

                            Dim ivaG1 As Double = reader.GetDouble("gbiva1")
                            Dim ivaG2 As Double = reader.GetDouble("gbiva2")
                            Dim ivaG3 As Double = reader.GetDouble("gbiva3")

                            Dim totaln As Double = reader.GetDouble("gbtotal")
                            ' Expense amounts in a currency other than Mone are multiplied by the
                            ' document's rate. The three IVA amounts are then recomputed from the
                            ' converted bases and the Iva1 to Iva3 percentages, and the total is
                            ' rebuilt from those parts. For example, a base of 10 at rate 36
                            ' becomes 360, and with a 16 percent rate its IVA becomes 57.6.
                            If DevMonedaSTR(moneda) <> Mone.ToString Then
                                bimponible1n = My_Formati((bimponible1n * tasacambio), DecTot, 1)
                                bimponible2n = My_Formati((bimponible2n * tasacambio), DecTot, 1)
                                bimponible3n = My_Formati((bimponible3n * tasacambio), DecTot, 1)
                                bexentan = My_Formati((bexentan * tasacambio), DecTot, 1)
                                bexenta = My_Formati((bexenta * tasacambio), DecTot, 1)

                                ivaG1 = My_Formati(bimponible1n * Format(Iva1, "00.00") / 100, DecTot, 1)
                                ivaG2 = My_Formati(bimponible2n * Format(Iva2, "00.00") / 100, DecTot, 1)
                                ivaG3 = My_Formati(bimponible3n * Format(Iva3, "00.00") / 100, DecTot, 1)

                                totaln = My_Formati((bimponible1n + bimponible2n + bimponible3n + bexentan + bexenta + ivaG1 + ivaG2 + ivaG3), DecTot, 1)

                            End If

                            busco(2) = Convert.ToString(bimponible1n)
                            busco(3) = Convert.ToString(bimponible2n)
                            busco(4) = Convert.ToString(bimponible3n)
                            busco(5) = Convert.ToString(bexentan)
                            busco(6) = Convert.ToString(bexenta)
                            busco(7) = Convert.ToString(ivaG1)
                            busco(8) = Convert.ToString(ivaG2)
                            busco(9) = Convert.ToString(ivaG3)
                            busco(10) = Convert.ToString(totaln)


                        End If

                    End While

                    ' Closing here is also covered by the Using blocks, which dispose the reader
                    ' and the connection even when an exception occurs.
                    conex.Close()

                End Using

            End Using


            Return busco
        Catch ex As Exception

            ' Any failure returns the same defaults as "no
            ' match". The debt row is then still shown, with empty documents and zero amounts.
            Return {"vacio", "vacio", 0, 0, 0, 0, 0, 0, 0, 0, 0} ' nada
        End Try

    End Function

    ''' <summary>
    ''' Writes the payment header's status, date and exchange rate into the form's labels. It
    ''' returns True only when a header row with this supplier and payment id exists.
    ''' CargarDeudasPendientes converts amounts with the rate from LblTasaCambioDeuda, so it uses
    ''' this header's rate only when called after this function.
    ''' </summary>
    Private Function ReCargarHisPagos(idproveedor As Integer, idpayMain As Integer) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False

        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select * from paysmain where pay_idproveedor=" & idproveedor & " AND pay_idunique=" & idpayMain
        Try

            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim resulta As Boolean = False
            If MyData.Rows.Count > 0 Then

                For i = 0 To MyData.Rows.Count - 1
                    ' The date always comes from the first row. The other values and labels are
                    ' overwritten by each row, so the last row's values are the ones left on
                    ' screen.
                    Dim opendate As String = FechaFormatedCustomFromYMD(MyData.Rows(0)("pay_fecha").ToString)
                    Dim idproveedor0 As Integer = Val(MyData.Rows(i)("pay_idproveedor").ToString)
                    Dim idman As Integer = Val(MyData.Rows(i)("pay_idunique").ToString)

                    Dim TC As Double = MyData.Rows(i)("pay_tasacambio").ToString
                    Dim statusPay As Byte = Val(MyData.Rows(i)("pay_moreinfo").ToString)
                    ' The numeric status is turned into display text by ChanStatusDicHist.
                    lblmostrarEstaus.Text = ChanStatusDicHist(statusPay)
                    lblDatePay.Text = opendate
                    ' The rate label receives the Double through implicit conversion, so it shows
                    ' the rate in the current culture's number format.
                    LblTasaCambioDeuda.Text = TC
                    resulta = True
                Next
            End If
            CN_Close(CoN)
            Return resulta
        Catch ex As Exception
            CN_Close(CoN)
            Return False

        End Try

    End Function

    'Comprueba si hay algun pago pendiente por terminar para el proveedor
    Private Function CheckPagoOpen(idproveedor As Integer) As Short
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            ' A failed connection returns 0, which is the same result as finding no open payment.
            Return 0
        End If

        MyData = New DataTable
        MyCommand.Connection = CoN
        MyCommand.CommandText = "select pay_moreinfo from paysmain where pay_idproveedor=" & idproveedor & " AND pay_moreinfo=0"
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            Dim resultA As Short = 0
            If MyData.Rows.Count > 0 Then

                For i = 0 To MyData.Rows.Count - 1
                    resultA = resultA + 1
                Next
            End If

            CN_Close(CoN)
            Return resultA
        Catch ex As Exception
            CN_Close(CoN)
            ' Query errors also return 0, so callers cannot tell an error apart from having no
            ' open payments.
            Return 0
        End Try

    End Function
    'Calcular el total
    Private Function TotaldeDocsRetenSaldos(nambibo As Byte, nrecibo As Integer) As Double
        Dim i As Short
        Dim TotalARET As Double = 0
        Dim TotalFAV As Double = 0

        Dim Total As Double
        For i = 0 To Dbh1.Rows.Count - 1
            Dim oka As Byte = ModMain.DevTipoDocsOficialByte(Dbh1(1, i).Value)
            Dim mon As Double = Dbh1(5, i).Value

            Dim tascambio As Double = Dbh1(7, i).Value
            Dim sown As String = ""
            If oka = 1 Then sown = "-"
            ' A receipt number of zero or less takes every row. Any other number takes only rows
            ' whose reference in column 21 equals it.
            Dim condir As Boolean = nrecibo <= 0 OrElse nrecibo = Val(Dbh1(21, i).Value)
            If Dbh1(1, i).Value = "RET-IVA" Or Dbh1(1, i).Value = "RET-MCPAL" Or Dbh1(1, i).Value = "RET-ISLR" Then
                If condir Then
                    TotalARET += mon
                End If

            Else
                If condir Then
                    TotalFAV += (mon - tascambio)
                End If

            End If
        Next
        Total = TotalFAV
        ' An ambit of 1 returns the retention total, and any other value returns the remaining
        ' balance.
        If nambibo = 1 Then Total = TotalARET
        ' The formatted result is converted back to Double when it is returned.
        Return My_Formati(Total, DecTot, 0)
    End Function
    Private Sub TlBuscar_Click(sender As Object, e As EventArgs) Handles TlBuscar.Click
        ' The search is ignored while applying payments is enabled.
        If TlAplicarPagos.Enabled Then Exit Sub
        ' Passes the supplier, the date range and the reference typed in the search box to
        ' CargarHisPagos.
        CargarHisPagos(Val(lblIdProvee.Text), date1.Value, date2.Value, Val(TxtRefSearch.Text))
    End Sub

    'Anula los pagos activos de los documentos
    Private Sub KilPagosDone()
        Dim idp As Integer
        For idp = 0 To DbPagos.RowCount - 1
            'Anulando pagos para crear unos mejores
            If Val(DbPagos(7, idp).Value) > 0 Then
                ' The stored payment is deleted by its id in column 7 and its document type in
                ' column 24.
                Inst_Borrar_Pago(Val(DbPagos(7, idp).Value), Val(DbPagos(24, idp).Value))
                ' Only payments tied to a bank in column 13 get a bank entry. The entry reverses
                ' the original: a debit row in column 14 is posted with the transfer flag False,
                ' and any other row with True. It carries the two signed amounts, the pay date and
                ' "Anulación" plus the detail.
                If Val(DbPagos(13, idp).Value) > 0 Then
                    Dim Colocatrans = True
                    If DbPagos(14, idp).Value Then
                        Colocatrans = False
                    End If


                    Set_Bancos_FeedLine(Val(DbPagos(13, idp).Value), Colocatrans, DbPagos(3, idp).Value, DbPagos(17, idp).Value, DbPagos(4, idp).Value, "Anulación " & DbPagos(20, idp).Value, True, Val(DbPagos(7, idp).Value), "")
                End If
            End If
            Dim idop As Byte
            idop = Esther.DevCategoriaMedioPagoBYTE(DbPagos(9, idp).Value)
            ' Category 5 is marked as a payment made from balance. The amount in column 4 is
            ' returned to the supplier's balance with "+", in the currency from column 2. This
            ' check runs even for rows with no payment id.
            If idop = 5 Then 'Pagado con Saldo
                Dim moned1 As Byte = DevMonedaID(DbPagos(2, idp).Value)
                Dim montobs1 As Double = DbPagos(3, idp).Value
                Dim montosat1 As Double = DbPagos(4, idp).Value
                Dim tcambio1 As Double = DbPagos(10, idp).Value
                If Saldo_Proveedores(LblRifProvee.Text, montosat1, moned1, "+", 0) Then
                End If
            End If

        Next
    End Sub
End Class
