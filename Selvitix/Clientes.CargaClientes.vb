' Loads and shows one customer record on the customer form, together with the customer's layaway
' items and totals. On load, the form sets colors, currency-based labels and menu texts, fills the
' combo boxes according to the country code, loads history, and looks up a customer when a
' positive id is in the form's Tag. FindCliente queries the clientes table into the shared MyData.
' Mi_cargaClientes then copies the first row into the controls, or clears them. After a match,
' debts and the layaway are loaded: BuscarApartados prepares Db2, CargarItemsApartados reads the
' layaway lines with currency conversion, and the totals decide which layaway actions are enabled.
' Clientes_block switches the customer fields between editable and locked.
Imports MySql.Data.MySqlClient
Imports zXing
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets up the form before any record is shown: currency texts and combo lists first, then
    ''' history, then an optional lookup from Tag. A successful lookup switches tab2 to its second
    ''' page.
    ''' </summary>
    Private Sub Cliente_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Label113.BackColor = MyColorDordaBex
        Panel2.BackColor = MyColorDordaBex
        InicioKitMonedas()

        ' The delivery-note menu item stays hidden unless PermiteNTE is True.
        NotaDeEntregaToolStripMenuItem.Visible = False
        If PermiteNTE = True Then
            NotaDeEntregaToolStripMenuItem.Visible = True
        End If

        ' The combos are emptied before the country branch refills them, so running the load again
        ' does not duplicate their items.
        cmbidentifica.Items.Clear()
        cmbjuridica.Items.Clear()
        cmbcontribuye.Items.Clear()
        RifToolStripMenuItem.Text = IDpais.ToString


        tlincluirSaldoEnmoneda.Text = "Incluir Saldo en " & Mone.ToString
        tlincluirSaldoEnmoneda1.Text = "Incluir Saldo en " & Monex1.ToString
        tlincluirSaldoEnmoneda2.Text = "Incluir Saldo en " & Monex2.ToString

        tldisminuirSaldoEnmoneda.Text = "Disminuir Saldo en " & Mone.ToString
        tldisminuirSaldoEnmoneda1.Text = "Disminuir Saldo en " & Monex1.ToString
        tldisminuirSaldoEnmoneda2.Text = "Disminuir Saldo en " & Monex2.ToString

        ' An exchange rate of 0 for a secondary currency disables both its include and its reduce
        ' balance items. For example, if Monex1 has rate 0, tlincluirSaldoEnmoneda1 and
        ' tldisminuirSaldoEnmoneda1 are both disabled.
        If DevMonedaValorcambioInternaDBL(Monex1.ToString) = 0 Then
            tlincluirSaldoEnmoneda1.Enabled = False
            tldisminuirSaldoEnmoneda1.Enabled = False
        End If
        If DevMonedaValorcambioInternaDBL(Monex2.ToString) = 0 Then
            tlincluirSaldoEnmoneda2.Enabled = False
            tldisminuirSaldoEnmoneda2.Enabled = False
        End If

        ' Codes 170 and 218 take identification types from Datas_COL.Listar_Identificacion and get
        ' the same two contributor options. Code 32 gets eight lettered contributor categories and
        ' only IDpais as an identification type. Any other code gets "No Aplica", three
        ' identification types, and is the only branch that enables the receivables-adjust menu
        ' item.
        If MyCodeCountry = 170 Then
            Dim DaSiv As New Datas_COL
            DaSiv.Listar_Identificacion(cmbidentifica)
            cmbcontribuye.Items.Add("Simplificado")
            cmbcontribuye.Items.Add("Común")
            cmbjuridica.Items.Add("Persona Natural")
            cmbjuridica.Items.Add("Persona Jurídica")
        ElseIf MyCodeCountry = 32 Then
            cmbcontribuye.Items.Add("I = Responsable Inscripto")
            cmbcontribuye.Items.Add("N = No Responsable")
            cmbcontribuye.Items.Add("M = Monotributista")
            cmbcontribuye.Items.Add("E = Exento")
            cmbcontribuye.Items.Add("F = Consumidor Final")
            cmbcontribuye.Items.Add("T = Monotributista Social")
            cmbcontribuye.Items.Add("P = Monotributo Trabajador Independiente Promovido")
            cmbcontribuye.Items.Add("U = No Categorizado")
            cmbidentifica.Items.Add(IDpais.ToString)

            cmbjuridica.Items.Add("Persona Natural")
            cmbjuridica.Items.Add("Persona Jurídica")
        ElseIf MyCodeCountry = 218 Then
            Dim DaSiv As New Datas_COL
            DaSiv.Listar_Identificacion(cmbidentifica)
            cmbcontribuye.Items.Add("Simplificado")
            cmbcontribuye.Items.Add("Común")
            cmbjuridica.Items.Add("Persona Natural")
            cmbjuridica.Items.Add("Persona Jurídica")
        Else
            cmbcontribuye.Items.Add("No Aplica")
            cmbidentifica.Items.Add(IDpais.ToString)
            cmbidentifica.Items.Add("Cédula")
            cmbidentifica.Items.Add("Pasaporte")
            cmbjuridica.Items.Add("Persona Natural")
            cmbjuridica.Items.Add("Persona Jurídica")
            AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem.Enabled = True
        End If

        ' The credit-limit currency index is IlimiteCredit minus one when IlimiteCredit is above
        ' 1, otherwise 0. For example, 3 gives 2 and 1 gives 0, and the result is passed to
        ' DevMonedaSTR.
        Dim xLimiteCredito As Short = 0
        If IlimiteCredit > 1 Then xLimiteCredito = IlimiteCredit - 1
        Label7.Text = "Limite de Crédito en " & DevMonedaSTR(xLimiteCredito)
        ' Credit, document and consignment labels are named after CuentasEnDivisasShort's
        ' currency. The layaway labels below use ApartadosEnDivisasShort.
        Label8.Text = "Deuda Creditos " & DevMonedaSTR(CuentasEnDivisasShort)
        Label48.Text = "Total Documentos " & DevMonedaSTR(CuentasEnDivisasShort)
        Label51.Text = "Total Pagado " & DevMonedaSTR(CuentasEnDivisasShort)
        Label53.Text = "Total por Cobrar " & DevMonedaSTR(CuentasEnDivisasShort)
        Label57.Text = "Deuda Consignaciones " & DevMonedaSTR(CuentasEnDivisasShort)
        Label50.Text = "Total Apartados " & DevMonedaSTR(ApartadosEnDivisasShort)
        Label62.Text = "Total Pagado " & DevMonedaSTR(ApartadosEnDivisasShort)
        Label55.Text = "Total Pendiente " & DevMonedaSTR(ApartadosEnDivisasShort)
        Label23.Text = "Deuda Apartados " & DevMonedaSTR(ApartadosEnDivisasShort)


        Label13.Text = "Ultima Compra por " & Mone.ToString
        Label14.Text = "Total Comprado " & Mone.ToString
        Label25.Text = "Ultimo Abono por Apartado " & Mone.ToString
        Label15.Text = "Saldo a Favor " & Mone.ToString
        Label63.Text = "Saldo a Favor " & Monex1.ToString
        Label65.Text = "Saldo a Favor " & Monex2.ToString
        Label1.Text = IDpais.ToString
        lblinforma.Text = ""
        Label3.Text = "Por " & IDpais.ToString

        cmbmoving.Items.Clear()
        cmbmoving.Items.Add("HOY")
        cmbmoving.Items.Add("AYER")
        cmbmoving.Items.Add("MES ACTUAL")
        cmbmoving.Items.Add("MES ANTERIOR")
        ' Both dates start at the date shown in Main.LblFecaja, so the default range covers a
        ' single day.
        date1.Text = Main.LblFecaja.Text
        date2.Text = Main.LblFecaja.Text


        ' History is loaded with id 0 and empty filters. The fields are cleared only when lblidcl
        ' still reads "0".
        Historico_Clientes(0, "", "", LblMoneda.Text)
        SumarHistoricos()
        If lblidcl.Text = "0" Then
            Mi_cargaClientes(0)
        End If
        LblTasaCambioDeuda.Visible = False
        TlCambirTasaDivisa.Visible = False
        ' Any nonzero CuentasEnDivisasShort counts as True here and shows the rate label and the
        ' change-rate item.
        If CuentasEnDivisasShort Then
            LblTasaCambioDeuda.Visible = True
            TlCambirTasaDivisa.Visible = True
        End If
        ' The rate text is filled even when the label stays hidden.
        LblTasaCambioDeuda.Text = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        Me.Location = New Point(4, 5)
        ' The form's Tag is read as a customer id through Val. Only a positive id triggers a
        ' lookup by cid.
        If Val(Me.Tag) > 0 Then
            If FindCliente(Val(Me.Tag), 0) Then
                tab2.SelectTab(1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Looks up a customer and fills the form. BuscaBy 0 matches cid against Val of the text.
    ''' BuscaBy 1 strips dots and dashes and compares with crif minus dashes, so "J-12.345-6"
    ''' becomes "J123456". BuscaBy 2 matches civacio1 exactly. Any other BuscaBy adds no filter and
    ''' selects every row. Returns True only when at least one row was found.
    ''' </summary>
    Friend Function FindCliente(Bfind As String, Optional BuscaBy As Int16 = 0) As Boolean
        If ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) = False Then Return Nothing
        MyData = New DataTable()
        MyCommand.Connection = CoN
        Dim xWhere As String = ""
        If BuscaBy = 0 Then
            xWhere = " where cid=" & Val(Bfind)
        ElseIf BuscaBy = 1 Then '0 x cid, 1 x crif, 2 x civacio1
            Bfind = Replace(Trim(Bfind), ".", "")
            Bfind = Replace(Bfind, "-", "")
            xWhere = " Where replace(crif,'-','') =@bfind"
        ElseIf BuscaBy = 2 Then
            xWhere = " where civacio1=@bfind"
        End If
        MyCommand.CommandText = "select * FROM clientes" & xWhere & ";"
        ' MyCommand is shared, so old parameters are cleared first. @bfind is added even for
        ' BuscaBy 0, whose query does not use it.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@bfind", Bfind)
        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            ' The form and grids are cleared before the result is checked, so a miss leaves an
            ' empty form rather than the previous customer.
            Mi_cargaClientes(0)
            dbg1.Rows.Clear()
            Db2.Rows.Clear()
            SumarApartado()
            DbFact.Rows.Clear()
            Dim elerror As Boolean = False
            ' When several rows match, only the first is loaded. The search text is cut to 10
            ' characters in the status message.
            If MyData.Rows.Count > 0 Then
                lblinforma.Text = "¡Encontrado (" & Microsoft.VisualBasic.Left(Bfind, 10) & ") ...!"
                Mi_cargaClientes(1)
                elerror = True
            End If
            ' CoN is closed before the debt and layaway loads run.
            CN_Close(CoN)
            If elerror = False Then
                lblinforma.Text = "¡No Existe " & Microsoft.VisualBasic.Left(Bfind, 10) & " ...!"
                Return 0
            End If

            ' These calls read lblidcl and lblrefaparta, which Mi_cargaClientes(1) has just
            ' filled. dbg1 is cleared again afterwards.
            Buscar_deudas(Val(lblidcl.Text), 0)
            BuscarApartados(Val(lblrefaparta.Text))
            dbg1.Rows.Clear()
            Return elerror

        Catch myerror As Exception
            CN_Close(CoN)
            MsgBox(myerror.Message, MsgBoxStyle.Exclamation)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Names the price and subtotal headers after the layaway currency. It then hides every column
    ''' and shows only the first five, widening the description column. Db2 must already have at
    ''' least five columns.
    ''' </summary>
    Sub ReformularGrid()
        Db2.Columns(3).HeaderText = "Precio " & DevMonedaSTR(ApartadosEnDivisasShort)
        Db2.Columns(4).HeaderText = "Sub Total " & DevMonedaSTR(ApartadosEnDivisasShort)
        Dim index As Integer
        For index = 0 To Db2.ColumnCount - 1
            Db2.Columns(index).Visible = False
        Next
        Db2.Columns(0).Visible = True
        Db2.Columns(1).Visible = True
        Db2.Columns(2).Visible = True
        Db2.Columns(3).Visible = True
        Db2.Columns(4).Visible = True
        Db2.Columns(2).Width = 300
    End Sub

    ''' <summary>
    ''' Opens its own connection from the same global settings with a 240-second timeout. It reads
    ''' every pedidos row whose jid equals the layaway number and adds one Db2 row per record. The
    ''' return value is based on DbFact's row count.
    ''' </summary>
    Private Function CargarItemsApartados(ByVal eNumeroP As Integer, ByVal enquelugar As Object) As Boolean
        ReformularGrid()
        Dim ConexG As New MySqlConnectionStringBuilder
        ConexG.Server = Ser_localHost
        ConexG.Database = DBGlobal
        ConexG.UserID = UserDordaBexRoot
        ConexG.Password = PassDordaBexRoot
        ConexG.ConnectionTimeout = 240

        With ConexG
            Dim reading As Boolean = False
            Try

                Using ConexLoc As New MySqlConnection(ConexG.ToString)
                    ConexLoc.Open()
                    Db2.Rows.Clear()
                    Dim sqlConsulta As String
                    sqlConsulta = "select * from pedidos where jid=" & eNumeroP
                    Dim comando As New MySqlCommand(sqlConsulta, ConexLoc)
                    Using lector As MySqlDataReader = comando.ExecuteReader
                        Do While lector.Read
                            Dim SubTotal As Double
                            Dim jcode As String
                            Dim jqty As Double = lector.GetDouble("jcant")
                            Dim jmedida As String = lector.GetString("jmedida")
                            Dim jprecio As Double = lector.GetDouble("jprecio")
                            Dim jcosto As Double = lector.GetDouble("jcosto")
                            Dim moneda As Byte = lector.GetByte("jmonedaapart")
                            ' The rate is read from Monex1 for every row.
                            Dim valorcambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                            ' A nonzero jmonedaapart means the stored price is converted up with
                            ' the rate. If layaways are shown in a foreign currency, price and
                            ' cost are then converted down. A row can therefore go up and back
                            ' down, while cost is only ever converted down.
                            If moneda > 0 Then
                                jprecio = PriceInDifMoneyUPS(jprecio, valorcambio)
                            End If
                            If ApartadosEnDivisasShort > 0 Then
                                jprecio = PriceInDifMoneyDownS(jprecio, valorcambio)
                                jcosto = PriceInDifMoneyDownS(jcosto, valorcambio)
                            End If
                            ' The subtotal uses the converted price times quantity, formatted with
                            ' mode 0. The displayed values use mode 1. The quantity's decimals
                            ' come from DevFormatoUnidadINT for the unit.
                            SubTotal = My_Formati(jprecio * jqty, DecTot, 0)
                            Dim jiva As String = DevTaxNameSTR(Val(lector.GetInt32("jiva")))
                            jcode = lector.GetString("jcode")


                            ' Values are positional and must match Db2's column order, 37 in all
                            ' with moneda last. Indices 34 and 35 receive zeros, and these are the
                            ' columns BuscarApartados hides when PvpEnOtraMOneda is True.
                            Db2.Rows.Add(My_Formati(jqty, DevFormatoUnidadINT(jmedida), 0), jcode,
                                        lector.GetString("jdescribe"),
                                        My_Formati(jprecio, DecTot, 1), My_Formati(SubTotal, DecTot, 1), jiva, jmedida,
                                        lector.GetString("jgarantia"), lector.GetString("jdepartamento"), lector.GetString("jextras"), lector.GetString("jseriales"),
                                        jcosto, lector.GetBoolean("joblig"), lector.GetInt32("jidtipo"), "", lector.GetInt32("jubica"),
                                        lector.GetDouble("jdesc1"), lector.GetDouble("jcomision"),
                                        lector.GetString("jlote"), lector.GetString("jvacio2"),
                                        lector.GetInt32("jtalla"), lector.GetInt32("jcolor"), lector.GetString("jmedempaque"),
                                        lector.GetDouble("jempaque"), lector.GetString("jcodeut"), "", lector.GetInt32("jmsellers"),
                                        0, lector.GetString("jref"), lector.GetString("jsubdepart"), 0, lector.GetDouble("jlitros"),
                                        lector.GetInt32("jgrados"), lector.GetString("jespecie"), 0, 0, moneda)
                        Loop
                        ConexLoc.Close()
                    End Using
                End Using
                If DbFact.RowCount > 0 Then reading = True
                Return reading
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
                Return False
            End Try
        End With
    End Function

    ''' <summary>
    ''' Takes the layaway number from lblrefaparta. Db2 is initialised through ELocal_inicia when it
    ''' has fewer than two columns. Every action except TlNuevoApartado starts disabled.
    ''' </summary>
    Private Sub BuscarApartados(ByVal idPedido As Integer)
        Dim Elcolum As Integer = Db2.ColumnCount
        If Elcolum < 2 Then
            ELocal_inicia(Db2)
        End If
        TlNuevoApartado.Enabled = True
        tlabonarAparte.Enabled = False
        TlFiniquitar.Enabled = False
        TlDesabonar.Enabled = False
        tlremoverItem.Enabled = False
        TlRedefineApartado.Enabled = False
        If PvpEnOtraMOneda = True Then
            Db2.Columns(34).Visible = False
            Db2.Columns(35).Visible = False
        End If
        CargarItemsApartados(Val(lblrefaparta.Text), Db2)
        SumarApartado()
        Dim TotalDeud As Double
        Dim TotalPagO As Double
        Dim ToSalDo As Double

        ' The totals are read back from labels after SumarApartado runs, so both labels must hold
        ' numeric text. For example, 150 owed and 40 paid gives a balance of 110.
        TotalDeud = lbltotalCtaApartados.Text
        TotalPagO = lblpagadoaparta.Text
        ToSalDo = TotalDeud - TotalPagO
        LblTotalDeudaApartN.Text = My_Formati(TotalDeud, DecTot, 1)
        LblPagadoApartN.Text = My_Formati(TotalPagO, DecTot, 1)
        LblTsaldoApartadoN.Text = My_Formati(ToSalDo, DecTot, 1)

        LblDeudaTotalApartados.Text = My_Formati(ToSalDo, DecTot, 1)
        ' The clone labels show the opposite currency. Foreign layaways are converted up and
        ' labelled Mone; the others are converted down and labelled Monex1. Errors are ignored, so
        ' the clones keep their earlier text.
        Try
            Dim Total1 As Double = TotalDeud
            Dim Total2 As Double = TotalPagO
            Dim elmonex1 As String = Mone.ToString
            Dim valorcambio As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            If ApartadosEnDivisasShort > 0 Then ' Ultima moneda que esta afectando 
                Total1 = PriceInDifMoneyUPS(Total1, valorcambio)
                Total2 = PriceInDifMoneyUPS(Total2, valorcambio)
                elmonex1 = Mone.ToString
            Else
                Total1 = PriceInDifMoneyDownS(Total1, valorcambio)
                Total2 = PriceInDifMoneyDownS(Total2, valorcambio)
                elmonex1 = Monex1.ToString
            End If

            LblTotalDeudaApartNClon.Text = elmonex1 & " " & My_Formati(Total1, DecTot, 1)
            LblPagadoApartNClon.Text = elmonex1 & " " & My_Formati(Total2, DecTot, 1)
            LblTsaldoApartadoNClon.Text = elmonex1 & " " & My_Formati(Total1 - Total2, DecTot, 1)
        Catch ex As Exception

        End Try
        ' With items present, paid >= owed enables only TlFiniquitar. Otherwise abonar is enabled,
        ' plus desabonar when something is paid: 150 owed and 40 paid enables both, and 0 paid
        ' enables only abonar. tlprintaqui is enabled here but never disabled.
        tlabonarAparte.Enabled = False
        TlFiniquitar.Enabled = False
        TlDesabonar.Enabled = False
        tlremoverItem.Enabled = False
        TlRedefineApartado.Enabled = False
        If Db2.Rows.Count > 0 Then
            If TotalPagO >= TotalDeud Then
                TlFiniquitar.Enabled = True
            Else
                tlabonarAparte.Enabled = True
                If TotalPagO > 0 Then
                    TlDesabonar.Enabled = True
                End If
            End If
            tlprintaqui.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' With True, copies row 0 of MyData into the controls, so MyData must hold at least one row.
    ''' With False, resets every field to empty or default values.
    ''' </summary>
    Private Sub Mi_cargaClientes(okfind As Boolean)
        If okfind = True Then
            lblidcl.Text = MyData.Rows(0).Item("cid").ToString
            txtrif.Text = Replace(MyData.Rows(0).Item("crif").ToString, "-", "")

            txtnombre.Text = MyData.Rows(0).Item("cnombre").ToString.ToUpper
            lblClonCliente.Text = txtnombre.Text
            txtdir.Text = MyData.Rows(0).Item("cdireccion").ToString
            txtcity.Text = MyData.Rows(0).Item("ccity").ToString
            txtestado.Text = MyData.Rows(0).Item("cprovince").ToString
            txtddn.Text = MyData.Rows(0).Item("cddncode").ToString
            txttel.Text = MyData.Rows(0).Item("ctelefono").ToString
            txtemail.Text = MyData.Rows(0).Item("ccorreo").ToString
            txtobserva.Text = MyData.Rows(0).Item("cobservaciones").ToString
            ' A cestado outside 0 to 1 is forced to 1 (Checked). For example, 5 becomes 1.
            Dim total As Integer = Val(MyData.Rows(0).Item("cestado").ToString)
            If total < 0 Or total > 1 Then
                total = 1
            End If
            chkstatus.CheckState = total
            Dim xyz As Integer = Val(MyData.Rows(0).Item("cfechamaxlim").ToString)
            chkvencidas.CheckState = xyz

            txtidvende.Text = Val(MyData.Rows(0).Item("cidvende").ToString)
            txtvenden.Text = MyData.Rows(0).Item("cvende1").ToString
            chkvendei.CheckState = Val(MyData.Rows(0).Item("civendefijo").ToString)
            chkagente.CheckState = Val(MyData.Rows(0).Item("caplicaiva").ToString)
            ' The limit text box is filled from the cpagado column.
            txtlimite.Text = My_Formati(CDbl(MyData.Rows(0).Item("cpagado").ToString), DecTot, 0)
            ' Tag keeps the numeric price level and Tipeprice turns it into display text.
            cmbpriceaplica.Tag = Val(MyData.Rows(0).Item("climitar").ToString)
            cmbpriceaplica.Text = Tipeprice(Val(cmbpriceaplica.Tag))
            txtidgrupo.Text = Val(MyData.Rows(0).Item("cigrupo").ToString)
            txtdesdef.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("cfechainicio").ToString)
            txtcompraf.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("cfechaulcompra").ToString)
            txtfcredito.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("cfechapago").ToString)
            txtrecordbs.Text = My_Formati(CDbl(MyData.Rows(0).Item("ccompras").ToString), DecTot, 1)
            txtultimabs.Text = My_Formati(CDbl(MyData.Rows(0).Item("cultimacompra").ToString), DecTot, 1)
            LblTotalDeuda.Text = My_Formati(CDbl(MyData.Rows(0).Item("cdeuda").ToString), DecTot, 1)
            lblafavor.Text = My_Formati(CDbl(MyData.Rows(0).Item("ciafavor").ToString), DecTot, 1)
            lblafavor1.Text = My_Formati(CDbl(MyData.Rows(0).Item("ciafavor1").ToString), DecTot, 1)
            lblafavor2.Text = My_Formati(CDbl(MyData.Rows(0).Item("ciafavor2").ToString), DecTot, 1)

            txtgrupo.Text = ""
            Cmbclass.Text = MyData.Rows(0).Item("cclassfif").ToString
            cmbjuridica.Text = DevJuridicoSTR(Val(MyData.Rows(0).Item("cjuridic").ToString))
            cmbidentifica.Text = DevIdentificaSTR(Val(MyData.Rows(0).Item("cidentifica").ToString))
            cmbcontribuye.Text = DevContribuyeSTR(Val(MyData.Rows(0).Item("ccontribuy").ToString))

            ' The layaway number stored here is what BuscarApartados and FindCliente later read.
            lblrefaparta.Text = Val(MyData.Rows(0).Item("caaparte").ToString)
            lblfechaaparta.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("cadefecha").ToString)

            lblabonoaparta.Text = My_Formati(CDbl(MyData.Rows(0).Item("caultimopago").ToString), DecTot, 1)
            lblpagadoaparta.Text = My_Formati(CDbl(MyData.Rows(0).Item("catotalpago").ToString), DecTot, 1)
            LblDeudaTotalApartados.Text = My_Formati(CDbl(MyData.Rows(0).Item("catotaldeuda").ToString), DecTot, 1)
            lblMOnedaApartado.Text = DevMonedaSTR(Val(MyData.Rows(0).Item("camonedaapart").ToString))

            lblfechaconsigna.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("clastconsigna").ToString)
            TxtConsignaciones.Text = My_Formati(CDbl(MyData.Rows(0).Item("ctotconsigna").ToString), DecTot, 1)


            lblfechaparatainicial.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("cafecha").ToString)
            lblcomprabloq.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("cfechabloquea").ToString)
            lbldespachos.Text = MyData.Rows(0).Item("cdespacho").ToString

            lbldateinactive.Text = FechaFormatedCustomFromYMD(MyData.Rows(0).Item("cdateinactive").ToString)
            TxtMenbresia.Text = MyData.Rows(0).Item("civacio1").ToString

            ' Pipe characters are shown as asterisks.
            lblextradatos.Text = MyData.Rows(0).Item("cinterndtas").ToString.Replace("|", "*")
            lblidvende.Text = txtidvende.Text
            lblvende1.Text = txtvenden.Text

            lbladonde.Text = "No definido"
        Else
            txtnombre.Text = ""
            lblClonCliente.Text = ""
            ' After clearing, lblidcl is empty, not the "0" that Cliente_Load tests for.
            lblidcl.Text = ""
            txtrif.Clear()
            txtdir.Clear()
            txtcity.Clear()
            txtestado.Clear()
            txtddn.Clear()
            txttel.Clear()
            txtemail.Clear()
            txtobserva.Clear()
            chkstatus.CheckState = CheckState.Checked
            txtidvende.Clear()
            txtvenden.Clear()
            chkvendei.CheckState = CheckState.Unchecked
            chkagente.CheckState = CheckState.Unchecked
            chkvencidas.CheckState = CheckState.Unchecked

            ' Numeric fields are reset to 0 and status to Checked. Cmbclass also loses its items.
            txtlimite.Text = 0
            cmbpriceaplica.Tag = 0
            cmbpriceaplica.Text = ""
            txtidgrupo.Clear()
            txtgrupo.Clear()

            Cmbclass.Text = ""
            Cmbclass.Items.Clear()

            txtdesdef.Text = ""
            txtcompraf.Text = ""
            txtfcredito.Text = ""
            txtrecordbs.Text = 0
            txtultimabs.Text = 0

            txtgrupo.Text = ""
            Cmbclass.Text = ""
            LblTotalDeuda.Text = 0
            lblafavor.Text = My_Formati(0, DecTot, 1)
            lblafavor1.Text = My_Formati(0, DecTot, 1)
            lblafavor2.Text = My_Formati(0, DecTot, 1)

            cmbjuridica.Text = DevJuridicoSTR(0)
            cmbidentifica.Text = DevIdentificaSTR(0)
            cmbcontribuye.Text = DevContribuyeSTR(0)
            lblMOnedaApartado.Text = DevMonedaSTR(0)

            lblrefaparta.Text = 0
            lblfechaaparta.Text = ""
            lblabonoaparta.Text = 0
            lblpagadoaparta.Text = 0
            LblDeudaTotalApartados.Text = 0
            lblfechaparatainicial.Text = ""
            lbldateinactive.Text = ""
            lblfechaconsigna.Text = ""
            TxtConsignaciones.Text = 0
            TxtMenbresia.Text = 0
            lblextradatos.Text = ""
            ' These copy text boxes that were just cleared, so both labels end up empty.
            lblidvende.Text = txtidvende.Text
            lblvende1.Text = txtvenden.Text
            lblcomprabloq.Text = ""
            lbldespachos.Text = ""
            lbladonde.Text = "No definido"
            DbFact.Rows.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Maps price levels 1 to 4 to their names. Any other value, such as 0 or 5, gives "No Aplica".
    ''' </summary>
    Private Function Tipeprice(elo As Short) As String
        If elo = 1 Then
            Return "Precio 1 (PVP)"
        ElseIf elo = 2 Then
            Return "Precio 2 (Mayor)"
        ElseIf elo = 3 Then
            Return "Precio 3 (Oferta)"
        ElseIf elo = 4 Then
            Return "Precio 4 (Alterno)"
        End If
        Return "No Aplica"
    End Function

    ''' <summary>
    ''' True makes the text boxes read-only. The flag is then inverted, so combos, checks and
    ''' buttons are disabled. Clientes_block(False) reverses both, leaving text editable and the
    ''' other controls enabled.
    ''' </summary>
    Private Sub Clientes_block(truep As Boolean)
        txtnombre.ReadOnly = truep
        txtrif.ReadOnly = truep
        txtdir.ReadOnly = truep
        txtcity.ReadOnly = truep
        txtestado.ReadOnly = truep
        txtddn.ReadOnly = truep
        txttel.ReadOnly = truep
        txtemail.ReadOnly = truep
        txtobserva.ReadOnly = truep
        txtdir.ReadOnly = truep
        txtlimite.ReadOnly = truep
        TxtMenbresia.ReadOnly = truep

        ' The same parameter is reused for the opposite state: after this block it holds the
        ' Enabled value.
        If truep = True Then
            truep = False
        Else
            truep = True
        End If

        cmbjuridica.Enabled = truep
        cmbidentifica.Enabled = truep
        cmbcontribuye.Enabled = truep
        chkstatus.Enabled = truep
        chkagente.Enabled = truep
        chkvencidas.Enabled = truep
        txtvenden.Enabled = truep
        chkstatus.Enabled = truep
        btngrupo.Enabled = truep
        Cmbclass.Enabled = truep

        cmbpriceaplica.Enabled = truep
        chkvendei.Enabled = truep
        btnvende.Enabled = truep
        btnmoredata.Enabled = truep
    End Sub

End Class
