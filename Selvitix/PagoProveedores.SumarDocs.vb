' Loads ISLR and municipal withholding rows from MySQL into the document grid Dbh1, totals that
' grid and the payment grids into summary labels, defines the payment grid's columns, lets the
' user drag the border between rows of TB1, and builds SQL for payment headers and lines. Rows
' from the two Bring functions must keep the 26-cell order that SumarDocsAll reads by position:
' type in 1, amount in 5, prior payments in 7, taxes in 12, 14 and 16. SumarDocsAll calls
' SumarPagosH first because it then reads lblTotalPagos. The mouse handlers share lastY,
' isResizing and the row percents saved on MouseDown.
Imports MySql.Data.MySqlClient
Imports System.Math

Partial Public Class PagoProveedores
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one RET-ISLR row to Dbh1 for each matching, non-cancelled peislr record. It returns
    ''' True once the query has run, even when no record matches. Any exception returns False, but
    ''' rows already appended before the failure stay in the grid.
    ''' </summary>
    Private Function BringRetencionesISLR(iddocmento As Integer, Rifproveedor As String, nfechaEmite As String, NroDoc As String, NroControl As String, ntasacambio As Double) As Boolean
        Try
            ' The result is False until the reader loop finishes, so an early exception leaves it
            ' False.
            BringRetencionesISLR = False
            Dim MyFullConn As New MySqlConnectionStringBuilder With {.Server = Ser_localHost, .Database = DBGlobal, .UserID = UserDordaBexRoot, .Password = PassDordaBexRoot, .ConnectionTimeout = 240}
            Using MyConexionV As New MySqlConnection(MyFullConn.ToString)
                MyConexionV.Open()
                ' By default the lookup uses supplier RIF, document number, date and control
                ' number together. All four must match.
                Dim mmquery As String = "perif=@perif and pendoc=@pendoc and pefecha=@pefecha and penctrl=@penctrl"
                ' A positive document id replaces the whole filter with peempty. The four
                ' parameters are still added below, but the SQL no longer refers to them.
                If iddocmento > 0 Then
                    mmquery = "peempty=" & iddocmento
                End If
                ' Records whose pename is 'ANULADO' are left out in both filter modes.
                Dim CadenaSQL235 As String = "select * from peislr where " & mmquery & " and pename<>'ANULADO'"
                Dim comand235 As New MySqlCommand(CadenaSQL235, MyConexionV)
                ' Hyphens are removed from the RIF before comparing, so an input such as "A-1-2"
                ' is matched as "A12".
                comand235.Parameters.AddWithValue("@perif", Rifproveedor.Replace("-", ""))
                comand235.Parameters.AddWithValue("@pendoc", NroDoc)
                comand235.Parameters.AddWithValue("@pefecha", nfechaEmite)
                comand235.Parameters.AddWithValue("@penctrl", NroControl)
                Using READER235 As MySqlDataReader = comand235.ExecuteReader
                    While READER235.Read
                        ' The stored pefecha is turned into the display string that goes into
                        ' columns 0 and 4.
                        Dim rfecha As String = FechaFormatedCustomFromYMD(READER235.GetDateTime("pefecha"))
                        Dim Vemision As String = rfecha
                        Dim Vrecepcion As String = "No Aplica"
                        Dim framefechadoc As Date = FechaFormatedFixStrToDate(EformatTime(rfecha))
                        Dim rtipodoc As String = "RET-ISLR"
                        Dim rdocnro As String = READER235.GetString("perecibo")
                        Dim rctrlnro As String = ""
                        ' peempty becomes the row's hidden id in column 21.
                        Dim ridpedi As Integer = READER235.GetInt32("peempty")
                        Dim rmonext As String = Mone.ToString
                        ' petotret is the withheld amount. It is written to column 5, where
                        ' SumarDocsAll reads it, and again to column 19.
                        Dim ramount As Double = READER235.GetDouble("petotret")
                        ' The amount and the row's exchange rate are passed to
                        ' PriceInDifMoneyDownS, and the result fills column 6. The rate itself is
                        ' shown in column 9.
                        Dim rstatic As Double = PriceInDifMoneyDownS(ramount, ntasacambio)
                        Dim rbase As Double = ramount
                        Dim rbasesta As Double = PriceInDifMoneyDownS(rbase, ntasacambio)
                        Dim rextra As Double = ramount - rextra
                        Dim rextrasta As Double = PriceInDifMoneyDownS(rextra, ntasacambio)
                        Dim rbaseG As Double = 0
                        Dim rbaseR As Double = 0
                        Dim rbaseA As Double = 0
                        Dim rpercibido As Double = 0
                        Dim rpercibidoDiv As Double = 0
                        Dim rigtf As Double = 0
                        Dim rivaG As Double = 0
                        Dim rivaR As Double = 0
                        Dim rivaA As Double = 0
                        Dim rdocrelacion As String = rdocnro
                        Dim limitetres As Byte = 2
                        ' Cell order: 0 date, 1 type, 2 receipt, 3 control, 4 emission, 5 amount,
                        ' 6 converted amount, 7 and 8 zero, 9 rate, 10 currency, 11 to 16 bases
                        ' and taxes (all zero), 17 and 18 zero, 19 amount, 20 empty, 21 id, then
                        ' four zeros. Because columns 7, 12, 14 and 16 are zero, a withholding row
                        ' adds nothing to prior-payment or tax totals.
                        Dbh1.Rows.Add(
                            rfecha,
                            rtipodoc,
                            rdocnro,
                            rctrlnro,
                            Vemision,
                            My_Formati(ramount, DecTot, 1),
                            My_Formati(rstatic, DecTot, 1),
                            My_Formati(0, DecTot, 1),
                            My_Formati(0, DecTot, 1),
                            My_Formati(ntasacambio, DecTot, 1),
                            rmonext,
                            My_Formati(rbaseG, DecTot, 1),
                            My_Formati(rivaG, DecTot, 1),
                            My_Formati(rbaseR, DecTot, 1),
                            My_Formati(rivaR, DecTot, 1),
                            My_Formati(rbaseA, DecTot, 1),
                            My_Formati(rivaA, DecTot, 1),
                            My_Formati(rpercibido, DecTot, 1),
                            My_Formati(rpercibidoDiv, DecTot, 1),
                            My_Formati(ramount, DecTot, 1),
                            "",
                            ridpedi, 0, 0,
                            My_Formati(0, DecTot, 1),
                            My_Formati(0, DecTot, 1)
                        )
                        Dim LastBalance As Double = 0
                    End While
                    BringRetencionesISLR = True
                    MyConexionV.Close()
                End Using
            End Using
        Catch ex As Exception
            BringRetencionesISLR = False
        End Try
    End Function
    ''' <summary>
    ''' Works the same way as BringRetencionesISLR, but reads the retmcpal table and labels its rows
    ''' RET-MCPAL.
    ''' </summary>
    Private Function BringRetencionesMCPAL(iddocmento As Integer, Rifproveedor As String, nfechaEmite As String, NroDoc As String, NroControl As String, NtasaCambio As Double) As Boolean
        Try
            BringRetencionesMCPAL = False
            Dim MyFullConn As New MySqlConnectionStringBuilder With {.Server = Ser_localHost, .Database = DBGlobal, .UserID = UserDordaBexRoot, .Password = PassDordaBexRoot, .ConnectionTimeout = 240}
            Using MyConexionV As New MySqlConnection(MyFullConn.ToString)
                MyConexionV.Open()
                Dim mmquery As String = "perif=@perif and pendoc=@pendoc and pefecha=@pefecha and penctrl=@penctrl"
                If iddocmento > 0 Then
                    ' With a positive id, the filter uses pesite instead of peempty.
                    mmquery = "pesite=" & iddocmento
                End If
                Dim CadenaSQL235 As String = "select * from retmcpal where " & mmquery & " and pename<>'ANULADO'"
                Dim comand235 As New MySqlCommand(CadenaSQL235, MyConexionV)
                comand235.Parameters.AddWithValue("@perif", Rifproveedor.Replace("-", ""))
                comand235.Parameters.AddWithValue("@pendoc", NroDoc)
                comand235.Parameters.AddWithValue("@pefecha", nfechaEmite)
                comand235.Parameters.AddWithValue("@penctrl", NroControl)
                Using READER235 As MySqlDataReader = comand235.ExecuteReader
                    While READER235.Read
                        Dim rfecha As String = FechaFormatedCustomFromYMD(READER235.GetDateTime("pefecha"))
                        Dim Vemision As String = rfecha
                        Dim Vrecepcion As String = "No Aplica"
                        Dim framefechadoc As Date = FechaFormatedFixStrToDate(EformatTime(rfecha))
                        Dim rtipodoc As String = "RET-MCPAL"
                        Dim rdocnro As String = READER235.GetString("perecibo")
                        Dim rctrlnro As String = ""
                        Dim ridpedi As Integer = READER235.GetInt32("pvinculomcpalid")
                        Dim rmonext As String = Mone.ToString
                        Dim ramount As Double = READER235.GetDouble("petotret")
                        Dim rstatic As Double = PriceInDifMoneyDownS(ramount, NtasaCambio)
                        Dim rbase As Double = ramount
                        Dim rbasesta As Double = PriceInDifMoneyDownS(rbase, NtasaCambio)
                        Dim rextra As Double = ramount - rextra
                        Dim rextrasta As Double = PriceInDifMoneyDownS(rextra, NtasaCambio)
                        Dim rbaseG As Double = 0
                        Dim rbaseR As Double = 0
                        Dim rbaseA As Double = 0
                        Dim rpercibido As Double = 0
                        Dim rpercibidoDiv As Double = 0
                        Dim rigtf As Double = 0
                        Dim rivaG As Double = 0
                        Dim rivaR As Double = 0
                        Dim rivaA As Double = 0
                        Dim rdocrelacion As String = rdocnro
                        Dim limitetres As Byte = 2
                        ' Column 21 gets pesite, the same field that the id filter uses, rather
                        ' than ridpedi. The other cells follow the same layout as the ISLR rows.
                        Dbh1.Rows.Add(
                            rfecha,
                            rtipodoc,
                            rdocnro,
                            rctrlnro,
                            Vemision,
                            My_Formati(ramount, DecTot, 1),
                            My_Formati(rstatic, DecTot, 1),
                            My_Formati(0, DecTot, 1),
                            My_Formati(0, DecTot, 1),
                            My_Formati(NtasaCambio, DecTot, 1),
                            rmonext,
                            My_Formati(rbaseG, DecTot, 1),
                            My_Formati(rivaG, DecTot, 1),
                            My_Formati(rbaseR, DecTot, 1),
                            My_Formati(rivaR, DecTot, 1),
                            My_Formati(rbaseA, DecTot, 1),
                            My_Formati(rivaA, DecTot, 1),
                            My_Formati(rpercibido, DecTot, 1),
                            My_Formati(rpercibidoDiv, DecTot, 1),
                            My_Formati(ramount, DecTot, 1),
                            "",
                            READER235.GetInt32("pesite"), 0, 0,
                            My_Formati(0, DecTot, 1),
                            My_Formati(0, DecTot, 1)
                        )
                        Dim LastBalance As Double = 0
                    End While
                    BringRetencionesMCPAL = True
                    MyConexionV.Close()
                End Using
            End Using
        Catch ex As Exception
            BringRetencionesMCPAL = False
        End Try
    End Function
    ''' <summary>
    ''' Sorts every Dbh1 row into documents, credit notes or one of three withholding kinds, then
    ''' writes counts, totals and the pending balance to the labels. Every amount is read straight
    ''' from grid cells, so each row must hold numeric values in columns 5, 7, 12, 14 and 16.
    ''' </summary>
    Public Sub SumarDocsAll()
        Dim sumaDocTotal As Double = 0
        Dim sumaTAX As Double = 0
        Dim sumaRetIva As Double = 0
        Dim sumaRetISlr As Double = 0
        Dim sumaRetMcpal As Double = 0
        Dim sumaTotalPrePagos As Double = 0
        Dim sumaTotalNotaCredito As Double = 0
        Dim NroDocs As Integer = 0
        Dim NroRets As Integer = 0
        For i As Int16 = 0 To Dbh1.Rows.Count - 1 Step 1
            Dim MontoFact As Double = Dbh1.Item(5, i).Value
            Dim MontoAbonos As Double = Dbh1.Item(7, i).Value
            ' The byte test runs before the string tests. A withholding row reaches its RET branch
            ' only when DevTipoDocsOficialByte returns none of 0, 1, 2, 4, 5 or 6 for its label.
            Dim RealTipoDoc As Byte = DevTipoDocsOficialByte(Dbh1.Item(1, i).Value)
            If RealTipoDoc = 0 _
                Or RealTipoDoc = 2 _
                Or RealTipoDoc = 4 _
                Or RealTipoDoc = 5 _
                Or RealTipoDoc = 6 Then 'facturas, cargos, y cia
                NroDocs = NroDocs + 1

                sumaDocTotal = sumaDocTotal + MontoFact

                ' Tax is the sum of the three tax columns 12, 14 and 16. These are the same cells
                ' the Bring functions fill with zero.
                Dim MontoIva As Double = CDbl(Dbh1.Item(12, i).Value) + CDbl(Dbh1.Item(14, i).Value) + CDbl(Dbh1.Item(16, i).Value)
                sumaTAX = sumaTAX + MontoIva
                sumaTotalPrePagos = sumaTotalPrePagos + MontoAbonos
            ElseIf RealTipoDoc = 1 Then
                NroDocs = NroDocs + 1
                ' A credit note adds only its unpaid part. For example, an amount of 100 with 30
                ' already applied adds 70.
                sumaTotalNotaCredito = sumaTotalNotaCredito + (MontoFact - MontoAbonos)
            ElseIf Dbh1.Item(1, i).Value = "RET-IVA" Then
                NroRets = NroRets + 1
                sumaRetIva = sumaRetIva + MontoFact
            ElseIf Dbh1.Item(1, i).Value = "RET-ISLR" Then
                NroRets = NroRets + 1
                sumaRetISlr = sumaRetISlr + MontoFact
            ElseIf Dbh1.Item(1, i).Value = "RET-MCPAL" Then
                NroRets = NroRets + 1
                sumaRetMcpal = sumaRetMcpal + MontoFact
            Else
                ' Any type not matched above counts as an ordinary document. Its amount and prior
                ' payments are added, but its tax is not.
                NroDocs = NroDocs + 1
                sumaDocTotal = sumaDocTotal + MontoFact

                sumaTotalPrePagos = sumaTotalPrePagos + MontoAbonos
            End If
        Next
        ' SumarPagosH must run first, because it refreshes lblTotalPagos, which is read as the
        ' amount paid now.
        SumarPagosH()

        Dim saldo As Double = 0

        ' A non-numeric label leaves the paid amount at 0.
        If IsNumeric(lblTotalPagos.Text) Then
            saldo = CDbl(lblTotalPagos.Text)
        End If

        ' The three withholding sums are shown together as one total.
        Dim ttlretS As Double = sumaRetISlr + sumaRetIva + sumaRetMcpal

        '1ro
        lbl1.Text = "Documentos"
        lblNroDocs.Text = NroDocs
        '2do
        lbl2.Text = "Retenciones"
        lblNroRet.Text = NroRets
        '3ro
        lbl3.Text = "Total Documentos"
        lblTotalDocsMain.Text = My_Formati(sumaDocTotal, DecTot, 1)
        lblTotalDoc.Text = Mone.ToString & " " & My_Formati(sumaDocTotal, DecTot, 1)
        '4to
        lbl4.Text = "Total Retenciones"
        LblTotallRetMain.Text = My_Formati(ttlretS, DecTot, 1)
        lblTotalRet.Text = Mone.ToString & " " & My_Formati(ttlretS, DecTot, 1)
        '5to tercer columna
        lblTotalPagadoMain.Text = My_Formati(saldo, DecTot, 1)
        ' The local-currency paid figure is parsed back from the label that was just formatted,
        ' not taken from saldo.
        lblTotPagado.Text = Mone.ToString & " " & My_Formati(CDbl(lblTotalPagadoMain.Text), DecTot, 1)
        '6to
        lblTotalTax.Text = My_Formati(sumaTAX, DecTot, 1)

        '7to
        lblTpp.Text = "Pagos Anteriores"
        LblTotPagoPrevio.Text = Mone.ToString & " " & My_Formati(sumaTotalPrePagos, DecTot, 1)

        '8
        lbl7.Text = "Total N. Crédito"
        lblSaldoaFavorMain.Text = My_Formati(sumaTotalNotaCredito, DecTot, 1)
        lblSaldoafavor.Text = Mone.ToString & " " & My_Formati(CDbl(lblSaldoaFavorMain.Text), DecTot, 1)

        lbl5.Text = "Total Pagos"
        '9
        Dim Resto As Double = Abs(saldo)
        Dim nwttlDx As Double = Abs(sumaDocTotal)
        Dim nwttlPX As Double = Abs(sumaTotalPrePagos)

        ' Pending equals documents minus paid now minus paid before. Withholdings and credit notes
        ' are shown on screen but do not enter this figure. For example, 1000 − 300 − 200 = 500.
        Dim ttlrt As Double = nwttlDx - Resto - nwttlPX

        ' The foreign-currency labels are cleared first, so they stay blank unless the
        ' PvpEnOtraMOneda block below fills them.
        lblTotalDocDiv.Text = ""
        lblTotPagadoDiv.Text = ""
        lblTotalRetDiv.Text = ""
        lbltotalRemanenteDiv.Text = ""
        lblSaldoafavorDIV.Text = ""
        LblTotPagoPrevioDiv.Text = ""

        lbl6.Text = "Total Pendiente"
        lblTotalRemanenteMain.Text = My_Formati(ttlrt, DecTot, 1)
        lbltotalRemanente.Text = Mone.ToString & " " & My_Formati(ttlrt, DecTot, 1)


        ' For a processed payment, the pending figure is hidden and set to zero. That way the
        ' foreign-currency conversion below also shows zero.
        If lblmostrarEstaus.Text = "Procesado" Then
            ttlrt = 0
            lbl5.Text = "Total Pagado"
            lbl6.Text = ""
            lbltotalRemanente.Text = ""
            lbltotalRemanenteDiv.Text = ""
        End If

        ' Each foreign figure is converted with the rate held in LblTasaCambioDeuda's text. Some
        ' figures are re-read from the already formatted main labels.
        If PvpEnOtraMOneda Then
            lblTotalDocDiv.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lblTotalDocsMain.Text), LblTasaCambioDeuda.Text), DecTot, 1)
            lblTotalRetDiv.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(ttlretS, LblTasaCambioDeuda.Text), DecTot, 1)
            LblTotPagoPrevioDiv.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(sumaTotalPrePagos, LblTasaCambioDeuda.Text), DecTot, 1)
            lbltotalRemanenteDiv.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(ttlrt, LblTasaCambioDeuda.Text), DecTot, 1)
            lblTotPagadoDiv.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lblTotalPagadoMain.Text), LblTasaCambioDeuda.Text), DecTot, 1)
            lblSaldoafavorDIV.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lblSaldoaFavorMain.Text), LblTasaCambioDeuda.Text), DecTot, 1)
        End If


    End Sub
    ''' <summary>
    ''' Counts every row of DbHisPay and adds column 1 (local currency) and column 2 (Monex1) as
    ''' separate totals. Both cells must be numeric.
    ''' </summary>
    Public Sub SumarDocsHist()
        Dim sumaTotalPagos As Double = 0
        Dim sumaTotalPagosDIV As Double = 0

        Dim NroDocs As Integer = 0
        For i As Int16 = 0 To DbHisPay.Rows.Count - 1 Step 1
            NroDocs = NroDocs + 1

            Dim MontoAbonos As Double = DbHisPay.Item(1, i).Value
            Dim MontoAbonosDIV As Double = DbHisPay.Item(2, i).Value

            sumaTotalPagos = sumaTotalPagos + MontoAbonos
            sumaTotalPagosDIV = sumaTotalPagosDIV + MontoAbonosDIV
        Next
        '1ro
        Label28.Text = "Total Pagos"
        lblTotalPagosDoc.Text = NroDocs
        lblTotalPagados.Text = Mone.ToString & " " & My_Formati(sumaTotalPagos, DecTot, 1)
        lblTotalPagadosDIV.Text = Monex1.ToString & " " & My_Formati(sumaTotalPagosDIV, DecTot, 1)
    End Sub
    ''' <summary>
    ''' Rebuilds DbPagos from scratch. Clearing the columns first keeps repeated calls from adding
    ''' duplicates. Column 4 holds the local-currency amount that SumarPagosH adds up. Only columns
    ''' 0 to 5 and 9 stay visible; the others carry ids, dates and flags by position.
    ''' </summary>
    Function IniciarGridPagos() As Boolean
        Dim MiColum0 As New DataGridViewImageColumn
        MiColum0.Name = "0"
        MiColum0.HeaderText = ""
        ' Clearing comes before the adds, so the added indexes start at 0 with the image column.
        DbPagos.Columns.Clear()
        DbPagos.Columns.Add(MiColum0)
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
        DbPagos.Columns(0).Width = 65
        DbPagos.Columns(1).Width = 200
        DbPagos.Columns(2).Width = 70
        DbPagos.Columns(3).Width = 130
        DbPagos.Columns(4).Width = 130
        DbPagos.Columns(5).Width = 100

        DbPagos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        DbPagos.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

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

        ' Existing rows are dropped as well, so the grid starts empty under the new layout.
        DbPagos.Rows.Clear()
    End Function
    ''' <summary>
    ''' Este sumar ya no debe ser tan complejos
    ''' solo debe sumar lo que tenga el columnas 4
    ''' </summary>
    Friend Sub SumarPagosH()
        ' Adds up column 4 of every payment row and writes the total to lblTotalPagos, the label
        ' that SumarDocsAll reads as the amount paid.
        Dim i As Integer
        Dim totalsumado As Double

        For i = 0 To DbPagos.RowCount - 1
            Dim datorecuperado As Double = 0
            ' Empty or non-numeric cells count as 0.
            If IsNumeric(DbPagos.Item(4, i).Value) Then
                datorecuperado = DbPagos.Item(4, i).Value
            End If
            ' Negative amounts are added by their absolute value, so cells of −50 and 30 give a
            ' total of 80.
            If datorecuperado < 0 Then
                datorecuperado = Abs(datorecuperado)
            End If
            totalsumado += datorecuperado
        Next

        lbl5.Text = "Total Pagado"
        lblTotalPagos.Text = My_Formati(totalsumado, DecTot, 1)
    End Sub

    ''' <summary>
    ''' A left press within 5 pixels of the line between rows 1 and 2 starts a resize. The current
    ''' percent heights of those two rows are saved, because MouseMove scales by their sum.
    ''' </summary>
    Private Sub TB1_MouseDown(sender As Object, e As MouseEventArgs) Handles TB1.MouseDown
        If e.Button = MouseButtons.Left Then
            lastY = e.Y
            Dim rowHeights As Integer() = TB1.GetRowHeights()
            ' The top of row 2 is the sum of the heights of rows 0 and 1.
            Dim secondRowTop As Integer = rowHeights(0) + rowHeights(1)
            If e.Y >= secondRowTop - 5 AndAlso e.Y <= secondRowTop + 5 Then
                isResizing = True
                secondRowInitialPercent = TB1.RowStyles(1).Height
                thirdRowInitialPercent = TB1.RowStyles(2).Height
                ' Capturing the mouse keeps MouseMove and MouseUp arriving even when the pointer
                ' leaves TB1.
                TB1.Capture = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' When no resize is active, this only switches the cursor near the border. During a resize it
    ''' moves height from one of rows 1 and 2 to the other.
    ''' </summary>
    Private Sub TB1_MouseMove(sender As Object, e As MouseEventArgs) Handles TB1.MouseMove
        If Not isResizing Then
            Me.Cursor = Cursors.Default
            Dim rowHeights As Integer() = TB1.GetRowHeights()
            Dim secondRowTop As Integer = rowHeights(0) + rowHeights(1)
            If e.Y >= secondRowTop - 5 AndAlso e.Y <= secondRowTop + 5 Then
                Me.Cursor = Cursors.SizeNS
            End If
            Return
        End If

        Dim currentRowHeights As Integer() = TB1.GetRowHeights()
        Dim secondRowHeight As Single = currentRowHeights(1)
        Dim thirdRowHeight As Single = currentRowHeights(2)

        ' The change is measured from lastY, the last position that was applied.
        Dim heightChange As Integer = e.Y - lastY
        Dim newSecondRowHeight As Single = secondRowHeight + heightChange
        Dim newThirdRowHeight As Single = thirdRowHeight - heightChange

        ' A move that would make either row 10 pixels or shorter is ignored. Because lastY is not
        ' updated then, that movement carries into the next delta.
        If newSecondRowHeight > 10 AndAlso newThirdRowHeight > 10 Then
            ' The space for rows 1 and 2 is TB1's height minus rows 0 and 3, so this code assumes
            ' four rows.
            Dim totalHeight As Single = TB1.Height - currentRowHeights(0) - currentRowHeights(3)
            ' Pixel heights become percents that keep the saved sum. For example, with 40% and
            ' 60%, a space of 400 px, and heights of 160 and 240, dragging 20 px down gives 180
            ' and 220, which is 45% and 55%.
            Dim newSecondRowPercent As Single = (newSecondRowHeight / totalHeight) * (secondRowInitialPercent + thirdRowInitialPercent)
            Dim newThirdRowPercent As Single = (newThirdRowHeight / totalHeight) * (secondRowInitialPercent + thirdRowInitialPercent)

            TB1.RowStyles(1).Height = newSecondRowPercent
            TB1.RowStyles(2).Height = newThirdRowPercent
            lastY = e.Y
        End If
    End Sub


    ''' <summary>
    ''' This runs for any button and ends the resize in every case.
    ''' </summary>
    Private Sub TB1_MouseUp(sender As Object, e As MouseEventArgs) Handles TB1.MouseUp
        isResizing = False
        TB1.Capture = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns the form to the state for starting a new payment. It resets the payment id to 0,
    ''' clears the data, leaves only "new payment" enabled, and clears the converted-credit-note
    ''' flag.
    ''' </summary>
    Private Sub Tlcancel_Click(sender As Object, e As EventArgs) Handles Tlcancel.Click
        Me.lblIdPay.Text = "0"
        DataClear()
        TlNewPay.Enabled = True
        TlAddDoc.Enabled = False
        Tlcancel.Enabled = False
        TlCambirTasaDivisa.Enabled = False

        AquiHUboUnaNcdConvertida = False
    End Sub

    ''' <summary>
    ''' Builds an INSERT into paysmain, or an UPDATE of the row whose pay_idunique equals nidpay
    ''' when nidpay is positive. It returns whatever CrearVarios(consulta, 0) returns. The date goes
    ''' through FechaFormatedYMD and the amounts through PrepararMontosDBLparaDB.
    ''' </summary>
    Private Function MakePagoMainVinc(nidpay As Integer,
                                      pay_fecha As String,
                                      pay_idproveedor As Integer,
                                      pay_tipopay As Byte,
                                      pay_montopago As Double,
                                      pay_tasacambio As Double,
                                      pay_moneda As Byte,
                                      pay_moreinfo As Integer,
                                      pay_metodos As String) As Boolean
        MakePagoMainVinc = False
        ' A Nothing pay_metodos is stored as an empty string, after MySqlHelper.EscapeString
        ' escapes it.
        Dim consulta As String = "INSERT INTO paysmain(pay_fecha,pay_idproveedor,pay_tipopay,pay_montopago,pay_tasacambio,pay_moneda,pay_moreinfo,pay_metodos) " &
            "VALUES('" & FechaFormatedYMD(pay_fecha) & "'," & pay_idproveedor & "," & pay_tipopay & "," & PrepararMontosDBLparaDB(pay_montopago) & "," &
            "" & PrepararMontosDBLparaDB(pay_tasacambio) & "," & pay_moneda & "," & pay_moreinfo & ",'" & MySqlHelper.EscapeString(If(pay_metodos, "")) & "')"
        If nidpay > 0 Then
            consulta = "UPDATE paysmain SET pay_fecha='" & FechaFormatedYMD(pay_fecha) & "',pay_idproveedor=" & pay_idproveedor & "," &
                "pay_tipopay=" & pay_tipopay & ",pay_montopago=" & PrepararMontosDBLparaDB(pay_montopago) & "," &
                "pay_tasacambio=" & PrepararMontosDBLparaDB(pay_tasacambio) & ",pay_moneda=" & pay_moneda & "," &
                "pay_moreinfo=" & pay_moreinfo & ",pay_metodos='" & MySqlHelper.EscapeString(If(pay_metodos, "")) & "' where pay_idunique=" & nidpay
        End If
        MakePagoMainVinc = CrearVarios(consulta, 0)
    End Function
    ''' <summary>
    ''' The row is deleted only when both the payment id and the supplier id match. A wrong supplier
    ''' deletes nothing.
    ''' </summary>
    Private Function KillPagoMainVinc(nidpay As Integer, pay_idproveedor As Integer) As Boolean
        Dim consulta As String = "DELETE FROM paysmain WHERE pay_idunique=" & nidpay & " AND pay_idproveedor=" & pay_idproveedor
        KillPagoMainVinc = CrearVarios(consulta, 0)
    End Function

    ''' <summary>
    ''' Builds an INSERT into paysinvoice, or an UPDATE when pays_idunique is positive. Each line
    ''' links a payment, through pays_vinculoidpay, to a document, through pays_idpedidodoc. It
    ''' returns CrearVarios's result.
    ''' </summary>
    Private Function MakeLinePaysInvoiceVinc(pays_idunique As Integer,
                                             pays_vinculoidpay As Integer,
                                             pays_idpedidodoc As Integer,
                                             pays_tipopay As Byte,
                                             pays_montopago As Double,
                                             pays_tasacambio As Double,
                                             pays_moneda As Byte) As Boolean
        MakeLinePaysInvoiceVinc = False
        Dim consulta As String = "INSERT INTO paysinvoice(pays_vinculoidpay,pays_idpedidodoc,pays_tipopay,pays_montopago,pays_tasacambio,pays_moneda) " &
            "VALUES(" & pays_vinculoidpay & "," & pays_idpedidodoc & "," & pays_tipopay & "," & PrepararMontosDBLparaDB(pays_montopago) & "," &
            "" & PrepararMontosDBLparaDB(pays_tasacambio) & "," & pays_moneda & ")"
        ' In the UPDATE, every column, including the payment link, is overwritten with the given
        ' values.
        If pays_idunique > 0 Then
            consulta = "UPDATE paysinvoice SET pays_vinculoidpay=" & pays_vinculoidpay & ",pays_idpedidodoc=" & pays_idpedidodoc & "," &
                "pays_tipopay=" & pays_tipopay & ",pays_montopago=" & PrepararMontosDBLparaDB(pays_montopago) & "," &
                "pays_tasacambio=" & PrepararMontosDBLparaDB(pays_tasacambio) & ",pays_moneda=" & pays_moneda & " where pays_idunique=" & pays_idunique
        End If
        MakeLinePaysInvoiceVinc = CrearVarios(consulta, 0)
    End Function

End Class
