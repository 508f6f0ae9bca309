''' <summary>
''' A payment-method picker form that lists the available methods in the Db1 grid, opens the entry
''' dialog that matches the chosen method's category, checks the amount and records the payment.
''' Callers must call PrepararlosPagos before the form loads, because Load and
''' ListarMediosdePagosLocal read the filters, balances and labels it sets. A click or Enter on a
''' row runs Selecc, which either shows the name, passes the method id to Rfinanciero, or runs
''' InformarPago. InformarPago reads the per-method settings from hidden grid columns 4–17 by
''' position. After each modal entry dialog closes it reads back the form-level fields MontoPagado,
''' the currency, the rate and the reference, which are the same fields that GetRecibeValoresFrom
''' overwrites, and then saves them with Inst_AddEdit_PagosNew.
''' </summary>
Public Class MediosPagosAdd


    ''' <summary>
    ''' Amount entered for the payment. InformarPago seeds it with the outstanding total, and after
    ''' each entry dialog a value of zero or less ends the process without saving.
    ''' </summary>
    Private MontoPagado As Double = 0
    ''' <summary>
    ''' Upper limit used by ValidarMontodePagado. InformarPago sets it to the outstanding total in
    ''' lblFaltaTotal, and it is not changed by the entry dialogs.
    ''' </summary>
    Private MontoaPagar As Double = 0

    ''' <summary>
    ''' Index of the selected grid row. Every Db1.Item read in InformarPago uses it, so it must be
    ''' set by Selecc or the Shown handler before InformarPago runs.
    ''' </summary>
    Dim slrow As Int16 = 0
    ''' <summary>
    ''' Amount expressed in the base currency. It equals MontoPagado unless the payment currency
    ''' differs from Mone, in which case it is converted with TasaCambioPago. This converted value
    ''' is what goes to the bank ledger line.
    ''' </summary>
    Private MontoPagadoOtraMOneda As Double = 0
    Dim ReferenciaNumber As String = ""
    ''' <summary>
    ''' Exchange rate for the payment currency. A value of 0 is replaced by the Monex1 rate just
    ''' before saving.
    ''' </summary>
    Dim TasaCambioPago As Double = 0
    Private nMonedaOriginal As String = ""
    Private nMonedaOriginalID As Byte = 0
    ''' <summary>
    ''' IGTF flag. It is read from column 14 as 0 or 1, passed as a Byte to the cash dialogs and as
    ''' a Boolean (nonzero) to the bank, crypto and app dialogs.
    ''' </summary>
    Dim SicobraelIgtf As Byte = 0
    ''' <summary>
    ''' Direction filter for the listing. 1 excludes methods whose mpemiteorecibe is 2, 2 excludes
    ''' those with 1 and also adds the petty-cash row, and any other value lists all methods.
    ''' </summary>
    Dim TipoPagoaManejar As Byte = 0
    ''' <summary>
    ''' Passed both to the payment record and to the bank ledger line, so both entries are recorded
    ''' with the same side.
    ''' </summary>
    Dim DebeoHaber As Boolean = False
    Dim ndetallell2 As String = ""
    ''' <summary>
    ''' Reference date of the payment. It starts as the cash-day label from Main when the form is
    ''' created, and is replaced by GetRecibeValoresFrom or by the gateway response.
    ''' </summary>
    Dim fechaDelPagoRef As String = Main.LblFecaja.Text
    ''' <summary>
    ''' Own bank linked to the payment. InformarPago overwrites it from column 12, and a nonzero
    ''' value makes it also write a bank ledger line.
    ''' </summary>
    Dim idbankpropio As Integer = 0
    ReadOnly Esther As New Prod_listados
    Dim sTipoDocumento As Byte = 0
    ''' <summary>
    ''' When True, ValidarMontodePagado rejects amounts above MontoaPagar unless the overdraft rules
    ''' allow the excess.
    ''' </summary>
    Dim NoPermiteMontoSuperior As Boolean
    ''' <summary>
    ''' Method categories to hide from the list. 0 means no category is hidden.
    ''' </summary>
    Dim CategoriaPaysToNegar1 As Byte = 0
    Dim CategoriaPaysToNegar2 As Byte = 0
    ''' <summary>
    ''' Forwarded unchanged to the balance-in-favour dialog.
    ''' </summary>
    Dim ClienteoDistribuidorSaldoFavor As Byte = 0
    Dim IdRelacionalComplementarioMain As Integer = 0
    Dim DetallesPagoextras As String = ""
    Dim NusuarioToAfect As String = ""
    Dim NestationVincul As String = ""
    ''' <summary>
    ''' Together with LaMonedaCondicionada, hides every database method whose currency id differs
    ''' from the required one.
    ''' </summary>
    Dim CondicionarUnaMoneda As Boolean = False
    Dim LaMonedaCondicionada As Byte = 0
    ''' <summary>
    ''' Lets ValidarMontodePagado accept an excess over MontoaPagar of up to SobreGiroMax.
    ''' </summary>
    Dim PermitidoelSobreGiro As Boolean = False
    Dim NoInluirMOntoManualMenteOrden As Boolean = False 'NO incluye la cantidad de monto a pagar en la orden o documento sea por punto de venta o kardex
    ''' <summary>
    ''' When True, the listing query also requires mautopago=true.
    ''' </summary>
    Dim IsAutoPagoDone As Boolean = False
    ''' <summary>
    ''' recibe informacion de la moneda en la cual se realizara el pago para guardarla
    ''' </summary>
    ''' <param name="MontoPagadoG">Recibe el monto recibido mas el monto pagado si se requiere en Moneda de Origen</param>
    ''' <param name="MontoPagadoOtraMOnedaG">Recibe el Monto calculado respecto las tasas de cambio de la moneda si es pertinente</param>
    ''' <param name="NmonedaG">Recibe la clave de la moneda que se esta Utilizando en el Pago, vacio debe tomar Moneda Base</param>
    ''' <param name="NtasaCambioG">Recibe la tasa de cambio de la moneda en la cual se estaria pagando, vacio debe ser la Tasa Base</param>
    ''' <param name="NreferenciaG">Recibe la referencia Numerica que se guardara en el sistema</param>
    ''' <param name="NDetalle2G">Recibe una observacion, es vacio si no se requiere por el momento</param>
    ''' <param name="IdBancoG">Recibe el Id del Banco propio que se vinculara al pago si es que se emite por transferencia Bancaria, si es 0 tipo pago es efectivo en un cajón / sin banco</param>
    ''' <param name="sicobraIgtfG">Si se cobra el IGTF 0 1 | 2=no aplica, 3=no aplica para el punto aprovado en cuanto al impuesto por transacciones finacieras Banco Central de Venezuela</param>
    ''' <param name="NfechaPago">Indica la fecha de la Ultima modificacion del Pago Punto de ventas fecha de la jornada turno de ventas Ej 26-08-2020</param>
    Friend Sub GetRecibeValoresFrom(MontoPagadoG As Double, MontoPagadoOtraMOnedaG As Double, NmonedaG As String, NtasaCambioG As Double, NreferenciaG As String, NDetalle2G As String, IdBancoG As Integer, sicobraIgtfG As Byte, NfechaPago As String)
        MontoPagado = MontoPagadoG
        MontoPagadoOtraMOneda = MontoPagadoOtraMOnedaG
        ' An empty currency code falls back to the base currency Mone, and the ID lookup below
        ' runs after this, so it resolves to the base currency's ID.
        If NmonedaG = "" Then NmonedaG = Mone.ToString
        nMonedaOriginal = NmonedaG
        ' A zero rate is replaced with the rate of Monex1, not with the rate of the currency
        ' passed in.
        If NtasaCambioG = 0 Then NtasaCambioG = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        nMonedaOriginalID = DevMonedaID(nMonedaOriginal)
        TasaCambioPago = NtasaCambioG
        ReferenciaNumber = NreferenciaG
        SicobraelIgtf = sicobraIgtfG
        ' An empty detail or a bank id of 0 or less leaves the previous value in place instead of
        ' clearing it. The date is always overwritten.
        If Not NDetalle2G = "" Then ndetallell2 = NDetalle2G
        If IdBancoG > 0 Then idbankpropio = IdBancoG
        fechaDelPagoRef = NfechaPago
    End Sub

    Private Sub MediosPagosAdd_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Column positions 0–17 are fixed. Every Rows.Add call passes values in this order, and
        ' InformarPago reads them back by index, so inserting or reordering a column breaks both.
        Dim Column1 = New DataGridViewImageColumn With {.Name = "0", .HeaderText = ".", .ImageLayout = DataGridViewImageCellLayout.Zoom}
        Db1.Columns.Clear()
        Db1.Columns.Add(Column1)
        Db1.Columns.Add(1, "Medio de Pago")
        Db1.Columns.Add(2, "Moneda")
        Db1.Columns.Add(3, "Categoría")
        Db1.Columns.Add(4, "ID")
        Db1.Columns.Add(5, "Aplicacion")
        Db1.Columns.Add(6, "Ambito")
        Db1.Columns.Add(7, "EntraOSale")
        Db1.Columns.Add(8, "DocTipoRet")
        Db1.Columns.Add(9, "DocPorcent")
        Db1.Columns.Add(10, "Decimales")
        Db1.Columns.Add(11, "EsBancario")
        Db1.Columns.Add(12, "idbanco")
        Db1.Columns.Add(13, "mpidpasarela")
        Db1.Columns.Add(14, "IsIgtf")
        Db1.Columns.Add(15, "CodFiscal")
        Db1.Columns.Add(16, "Free")
        Db1.Columns.Add(17, "SubCategoria")

        ' Columns 4 to 17 only carry method settings for InformarPago, so they are hidden from the
        ' user.
        Db1.Columns(4).Visible = False
        Db1.Columns(5).Visible = False
        Db1.Columns(6).Visible = False
        Db1.Columns(7).Visible = False
        Db1.Columns(8).Visible = False
        Db1.Columns(9).Visible = False
        Db1.Columns(10).Visible = False
        Db1.Columns(11).Visible = False
        Db1.Columns(12).Visible = False
        Db1.Columns(13).Visible = False
        Db1.Columns(14).Visible = False
        Db1.Columns(15).Visible = False
        Db1.Columns(16).Visible = False
        Db1.Columns(17).Visible = False

        Db1.Columns(0).Width = 60
        Db1.Columns(1).Width = 300
        Db1.Columns(2).Width = 100

        ' TipoPagoaManejar must already be set by PrepararlosPagos at this point, because it
        ' decides which direction of methods is queried.
        ListarMediosdePagosLocal(TipoPagoaManejar)
        ' Db1 may still hold the balance-in-favour row even when no database method qualifies.
        ' This message only appears when the grid is completely empty.
        If Db1.Rows.Count = 0 Then MsgBox("Ingrese en Configuración - (Medios de Pago) para crear los Medios de Pago o Cobro requeridos", MsgBoxStyle.Information, "No existen Medios de Pago o Cobro")
        Refresh()

    End Sub

    Private Sub ListarMediosdePagosLocal(tiposPagoas As Byte)
        Db1.Rows.Clear()
        ' The label text is converted implicitly for the numeric comparison. The balance row is
        ' added before the query so it appears first in the grid.
        If LblSaldoFavor.Text > 0 Then
            MsgBox("El cliente o proveedor mantiene un Saldo a Favor de " + Mone.ToString + " " + My_Formati(LblSaldoFavor.Text, DecTot, 1), MsgBoxStyle.Information, "Saldo a favor disponible")
            LlenarSaldoaFavor(tiposPagoas)
        End If
        ' If the connection fails, the grid keeps only the balance row, if any, and the petty-cash
        ' row is not added.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Sub
        MyData = New DataTable
        MyCommand.Connection = CoN
        Dim xIsNegado As String = ""
        ' Builds the WHERE clause. For example, tiposPagoas=2 with IsAutoPagoDone gives " where
        ' mpemiteorecibe<>1 and mautopago=true", and tiposPagoas=0 without autopay gives no filter
        ' at all.
        If tiposPagoas = 1 Then
            xIsNegado = " where mpemiteorecibe<>2"
        ElseIf tiposPagoas = 2 Then
            xIsNegado = " where mpemiteorecibe<>1"
        End If
        If IsAutoPagoDone Then
            If xIsNegado = "" Then
                xIsNegado = " where mautopago=true"
            Else
                xIsNegado = xIsNegado + " and mautopago=true"
            End If
        End If
        MyCommand.CommandText = "select * from fmediospagos" + xIsNegado + " order by mpposicion asc"

        MyAdapter.SelectCommand = MyCommand
        Try
            MyAdapter.Fill(MyData)
            If MyData.Rows.Count > 0 Then
                Dim xx As Integer
                For xx = 0 To MyData.Rows.Count - 1
                    Dim mpid As Byte = Val(MyData.Rows(xx).Item("mpidcode").ToString)
                    Dim mpnombre As String = MyData.Rows(xx).Item("mpnombre").ToString
                    ' This is converted directly rather than through Val, so a non-numeric value
                    ' throws. The outer Catch then closes the connection and leaves the rows added
                    ' so far.
                    Dim mptipo As Byte = MyData.Rows(xx).Item("mptipo").ToString
                    Dim mppredefine As Byte = Val(MyData.Rows(xx).Item("mppredefine").ToString)
                    Dim mpmoneda As Byte = Val(MyData.Rows(xx).Item("mpmoneda").ToString)
                    Dim mpmonedaSTR As String = DevMonedaSTR(mpmoneda)
                    ' mpvisible works inverted here: the row is added only when it ends up False,
                    ' so each rule below that sets it True hides the method.
                    Dim mpvisible As Boolean = MyData.Rows(xx).Item("mpvisible").ToString
                    Dim mpigtf As Boolean = MyData.Rows(xx).Item("mpigtf").ToString
                    Dim mpdigitalfisico As Boolean = MyData.Rows(xx).Item("mpdigitalfisico").ToString
                    Dim mpigtfxx As Byte = 0
                    If mpigtf = True Then mpigtfxx = 1
                    ' With no balance in favour, category-5 methods from the table are hidden,
                    ' since that payment only makes sense through the row LlenarSaldoaFavor adds.
                    If LblSaldoFavor.Text = 0 And mptipo = 5 Then mpvisible = True
                    If Not CategoriaPaysToNegar1 = 0 Then
                        If mptipo = CategoriaPaysToNegar1 Then
                            mpvisible = True
                        End If
                    End If
                    If Not CategoriaPaysToNegar2 = 0 Then
                        If mptipo = CategoriaPaysToNegar2 Then
                            mpvisible = True
                        End If
                    End If
                    ' Hides every method whose currency id is not the required one.
                    If CondicionarUnaMoneda Then
                        If Not mpmoneda = LaMonedaCondicionada Then
                            mpvisible = True
                        End If
                    End If
                    If mpvisible = False Then
                        ' Order of values for columns 0–17: icon, name, currency text, category
                        ' text, id, mpdigitalfisico (read later as EmiteoRecibe), mpnacinternac,
                        ' mpemiteorecibe, retention type, retention percent, decimals, bank flag,
                        ' bank id, gateway id, IGTF 0/1, two empty columns, and mppredefine (read
                        ' later as the subcategory).
                        Db1.Rows.Add(Nothing, mpnombre, mpmonedaSTR, Esther.DevCategoriaMedioPagoSTR(mptipo), mpid, mpdigitalfisico, Val(MyData.Rows(xx).Item("mpnacinternac").ToString), Val(MyData.Rows(xx).Item("mpemiteorecibe").ToString), Val(MyData.Rows(xx).Item("mpsobreretntipo").ToString), CDbl(MyData.Rows(xx).Item("mpretencionporcent").ToString), Val(MyData.Rows(xx).Item("mpdecimales").ToString), Val(MyData.Rows(xx).Item("mpbancario").ToString), Val(MyData.Rows(xx).Item("mpidbanco").ToString), Val(MyData.Rows(xx).Item("mpidpasarela").ToString), mpigtfxx, "", "", mppredefine)
                        Db1.Rows(Db1.RowCount() - 1).Height = 60


                        ' Each method's icon is ppayp<id>.png under the company folder. A missing
                        ' file falls back to the shared default icon.
                        Dim archiv As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & mpid & ".png"
                        Dim archiDefa As String = RutaLocal.ToString & "Others\xidefault.png"
                        Try
                            If Not My.Computer.FileSystem.FileExists(archiv) Then
                                archiv = archiDefa
                            End If
                            ' The image is copied into a new Bitmap inside Using, so the file is
                            ' released when the loaded image is disposed and the grid keeps an
                            ' independent copy.
                            Using nimg As Image = Image.FromFile(archiv)
                                Db1.Rows(Db1.RowCount() - 1).Cells(0).Value = New Bitmap(nimg)
                            End Using
                        Catch ex As Exception
                            ' Any failure to load the image leaves the cell without an icon; the
                            ' row stays in the grid.
                            Db1.Rows(Db1.RowCount() - 1).Cells(0).Value = Nothing
                        End Try
                    End If
                Next

            End If
            CN_Close(CoN)

            ' The petty-cash row is appended after the database rows, and only for direction 2. It
            ' is skipped if the query threw.
            If tiposPagoas = 2 Then
                LlenarSaldoaCajaChica()
            End If

        Catch ex As Exception
            CN_Close(CoN)
        End Try

    End Sub

    Private Sub LlenarSaldoaFavor(tiposPagoas As Byte)
        Try
            ' Id 0 means the icon lookup uses ppayp0.png. The category text comes from
            ' DevCategoriaMedioPagoSTR(5), and InformarPago maps that text back to 5 to open the
            ' balance-in-favour dialog.
            Dim pid As Byte = 0
            Dim pnombre As String = Esther.DevCategoriaMedioPagoSTR(5)
            Dim ptipo As Byte = 5
            Dim pmoneda As Byte = 0
            Dim pmonedaSTR As String = Mone.ToString
            Dim pvisible As Boolean = True
            Dim ppredefinidax As Boolean = False
            Dim pigtf As Boolean = False
            Dim pigtf2 As Byte = 0
            If ppredefinidax = True Then pigtf2 = 1
            ' Column 5 gets False, so EmiteoRecibe is False for this row. Column 7 gets the
            ' requested direction, column 10 gets DecTot, and column 14 is always 0 because
            ' ppredefinidax is never True.
            Db1.Rows.Add(Nothing, pnombre, pmonedaSTR, Esther.DevCategoriaMedioPagoSTR(ptipo), pid, pigtf, 0, tiposPagoas, 0, 0, DecTot, 0, 0, 0, pigtf2, "", "", pmoneda)
            Db1.Rows(Db1.RowCount() - 1).Height = 60
            Dim archiv As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & pid & ".png"
            Dim archiDefa As String = RutaLocal.ToString & "Others\xidefault.png"
            Try
                If Not My.Computer.FileSystem.FileExists(archiv) Then
                    archiv = archiDefa
                End If
                Using nimg As Image = Image.FromFile(archiv)
                    Db1.Rows(Db1.RowCount() - 1).Cells(0).Value = New Bitmap(nimg)
                End Using
            Catch ex As Exception
                Db1.Rows(Db1.RowCount() - 1).Cells(0).Value = Nothing
            End Try

        Catch ex As Exception
        End Try

    End Sub

    Private Sub LlenarSaldoaCajaChica()
        Try
            ' Expects a pipe-separated string with at least three numeric balances. An empty
            ' string adds no row. Fewer fields or non-numeric text throw, and the outer Catch
            ' silently skips the row.
            Dim NCajasAvalaibles As String = TraerSaldoCajaChicaTodos()
            If NCajasAvalaibles = "" Then Exit Sub
            Dim VectorCajas() As String = Split(NCajasAvalaibles, "|")
            Dim BSSaldo As Double = VectorCajas(0)
            Dim USDsaldo As Double = VectorCajas(1)
            Dim COPSaldo As Double = VectorCajas(2)
            Dim pid As Byte = 0
            Dim pnombre As String = Esther.DevCategoriaMedioPagoSTR(12)
            Dim ptipo As Byte = 12
            Dim pmoneda As Byte = 0
            Dim pmonedaSTR As String = Mone.ToString
            Dim pvisible As Boolean = True
            Dim ppredefinidax As Boolean = False
            Dim pigtf As Boolean = False
            Dim pigtf2 As Byte = 0
            If ppredefinidax = True Then pigtf2 = 1
            ' Petty cash is stored with direction 2 in column 7, matching the only listing mode
            ' that adds it.
            Dim pCajaemiteorecibe As Byte = 2
            ' The row is added only if at least one balance is positive. For example, "0|15|0"
            ' adds it and "0|0|0" does not.
            If BSSaldo > 0 Or USDsaldo > 0 Or COPSaldo > 0 Then
                Db1.Rows.Add(Nothing, pnombre, pmonedaSTR, Esther.DevCategoriaMedioPagoSTR(ptipo), pid, pigtf, 0, pCajaemiteorecibe, 0, 0, DecTot, 0, 0, 0, pigtf2, "", "", pmoneda)
            Else
                Exit Sub
            End If
            Db1.Rows(Db1.RowCount() - 1).Height = 60
            Dim archiv As String = RutaMain.ToString & EmpFolder & "Servicios\ppayp" & pid & ".png"
            Dim archiDefa As String = RutaLocal.ToString & "Others\xidefault.png"
            Try
                If Not My.Computer.FileSystem.FileExists(archiv) Then
                    archiv = archiDefa
                End If
                Using nimg As Image = Image.FromFile(archiv)
                    Db1.Rows(Db1.RowCount() - 1).Cells(0).Value = New Bitmap(nimg)
                End Using
            Catch ex As Exception
                Db1.Rows(Db1.RowCount() - 1).Cells(0).Value = Nothing
            End Try

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Closes the dialog and disposes it, so any values entered so far are discarded.
    ''' </summary>
    Private Sub RegresarAVentasToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Btnexit.Click
        ' The exit button reuses the menu item's handler so both paths close the form the same
        ' way.
        RegresarAVentasToolStripMenuItem.PerformClick()
    End Sub
    Sub Selecc()

        If Db1.Rows.Count = 0 Then Exit Sub
        ' Uses CurrentRow rather than the clicked cell, so the row that has keyboard focus is the
        ' one processed.
        slrow = Db1.CurrentRow.Index
        ' lblparametro receives column 5 (EmiteoRecibe) of the chosen row.
        lblparametro.Text = Db1.Item(5, slrow).Value

        Dim CloseMe As Boolean = True

        ' lblaction comes from PrepararlosPagos. "0" only shows the method name, "6" passes the
        ' method id to Rfinanciero's filter label Tag, and any other value records a payment.
        If lblaction.Text = "0" Then
            MsgBox(Db1.Item(1, slrow).Value, MsgBoxStyle.Information, "Medio de Pago Seleccionado")
        ElseIf lblaction.Text = "6" Then
            'selecionando el medio de pago
            Rfinanciero.LblExplicaMedioFiltro.Tag = Val(Db1.Item(4, slrow).Value)
            CloseMe = True
        Else
            'se informa que paso: 
            InformarPago()
            CloseMe = True

        End If
        ' CloseMe is True in every branch, so the form closes after any selection, including when
        ' InformarPago returned early without saving.
        If CloseMe Then
            Close()
            Dispose()
        End If


    End Sub

    Friend Sub PrepararlosPagos(paction As Byte, PtipoDoc As String, psaldoAFavor As Double, ppedido As Integer, pfalta As Double, potro As Byte, nemail As String, ncedula As String, Tipodepago As Byte, IngresoEgreso As Boolean, NoPermitirMontoSup As Boolean, NoInlcuirCategoriadePagos1 As Byte, NoInlcuirCategoriadePagos2 As Byte, EsClienteoDistribuidorSaldoFavor As Byte, IdRelacionalComplementario As Integer, DetallesPagoextrax As String, NmonedaCondiconal As Byte, CondicionarMOneda As Boolean, NombreUsuarioAfectado As String, Nestation As String, sobregiroAutorizado As Boolean, NoInluirMOntoManualMente As Boolean, IsAutoPagoDoneHere As Boolean)

        ' Context setup, called before the form is shown. Amounts are stored as label text and
        ' converted back with CDbl or Val later, so they round-trip through the current culture's
        ' number format.
        LblSaldoFavor.Text = psaldoAFavor
        LblPedido.Text = ppedido
        lblFaltaTotal.Text = pfalta
        ' lblaction also serves as the source of the itoUbicaTax argument in PreparaCalculosDocs,
        ' for example "4" selects the purchase labels.
        lblaction.Text = paction
        LblCedulaCliente.Text = ncedula
        LblEmail.Text = nemail
        TipoPagoaManejar = Tipodepago
        DebeoHaber = IngresoEgreso
        NoPermiteMontoSuperior = NoPermitirMontoSup
        ' The document type string is reduced to a byte code that is sent with the payment record.
        sTipoDocumento = DevTipoDocumentoSoloPagosByte(PtipoDoc)
        CategoriaPaysToNegar1 = NoInlcuirCategoriadePagos1
        CategoriaPaysToNegar2 = NoInlcuirCategoriadePagos2
        ClienteoDistribuidorSaldoFavor = EsClienteoDistribuidorSaldoFavor
        IdRelacionalComplementarioMain = IdRelacionalComplementario
        DetallesPagoextras = DetallesPagoextrax
        NusuarioToAfect = NombreUsuarioAfectado
        NestationVincul = Nestation
        CondicionarUnaMoneda = CondicionarMOneda
        LaMonedaCondicionada = NmonedaCondiconal
        PermitidoelSobreGiro = sobregiroAutorizado
        NoInluirMOntoManualMenteOrden = NoInluirMOntoManualMente
        IsAutoPagoDone = IsAutoPagoDoneHere
    End Sub

    ''' <summary>
    ''' Only rejects when NoPermiteMontoSuperior is set. For example, with MontoaPagar 100,
    ''' MontoPagado 105 and overdraft allowed, an excess of 5 passes if SobreGiroMax is at least 5;
    ''' without overdraft, 105 is rejected.
    ''' </summary>
    Private Function ValidarMontodePagado() As Boolean
        Dim MontoisValido As Boolean = True
        If NoPermiteMontoSuperior Then ' es cuando se valida el monto total del pago como si no fuera permitido 
            If MontoPagado > MontoaPagar Then
                MontoisValido = False
                If PermitidoelSobreGiro Then 'el sobre giro admite un monto mayor al proyectado
                    Dim montoSobreGiro As Double = MontoPagado - MontoaPagar
                    If montoSobreGiro <= SobreGiroMax Then
                        MontoisValido = True
                    End If
                End If
            End If
        End If
        Return MontoisValido
    End Function
    Private Sub InformarPago()

        Dim IsTransferencia As Boolean = False
        Dim Idbancaos As Integer = 0

        ' The paid amount, the limit and the converted amount all start as the outstanding total.
        ' The entry dialogs are expected to change MontoPagado before the checks after ShowDialog.
        MontoPagado = CDbl(lblFaltaTotal.Text)
        MontoaPagar = CDbl(lblFaltaTotal.Text)
        MontoPagadoOtraMOneda = MontoPagado
        ' The category is recovered from the displayed category text in column 3, so it depends on
        ' DevCategoriaMedioPagoSTR and DevCategoriaMedioPagoBYTE mapping consistently.
        Dim mpTipoPago As Byte = Esther.DevCategoriaMedioPagoBYTE(Db1.Item(3, slrow).Value)
        Dim pmpId As Byte = Val(Db1.Item(4, slrow).Value)
        ' Currency and rate are taken from the selected row's currency text, replacing any values
        ' set earlier through GetRecibeValoresFrom.
        nMonedaOriginal = Db1.Item(2, slrow).Value
        nMonedaOriginalID = DevMonedaID(nMonedaOriginal)
        TasaCambioPago = DevMonedaValorcambioDeCobroDBL(nMonedaOriginal)

        ' Column 5 comes from mpdigitalfisico for database rows. It decides both the client check
        ' for credit apps and the xpredefinido flag sent to the record.
        Dim EmiteoRecibe As Boolean = Db1.Item(5, slrow).Value
        Dim EsnacOnInt As Boolean = Db1.Item(6, slrow).Value
        Dim Isbankx As Boolean = False
        ' Payment time is taken from Main's clock label, and only the gateway branch replaces it.
        Dim nFechadePago As String = PrepararFormatoTimeFree(Main.lblhora.Text)
        Dim NDetallesPay As String = ""
        idbankpropio = Val(Db1.Item(12, slrow).Value)
        Dim xnsiaOnOff As Integer = 0
        Dim nlistvalueId As String = Db1.Item(1, slrow).Value
        Dim sCategoriaMediodePago As Byte = 1
        Dim EsAppDeCredito As Boolean = False
        SicobraelIgtf = Val(Db1.Item(14, slrow).Value)
        Dim pDocTipoRet As Byte = Val(Db1.Item(8, slrow).Value)
        Dim pDocPorcent As Double = Db1.Item(9, slrow).Value
        Dim pDocDecimals As Byte = Val(Db1.Item(10, slrow).Value)
        Dim mpidpasarela As Integer = Val(Db1.Item(13, slrow).Value)
        Dim mSubcategoria As Integer = Val(Db1.Item(17, slrow).Value)
        Dim NoInluirMOntoManualMente As Boolean = NoInluirMOntoManualMenteOrden

        ' The picker is dimmed while the modal entry dialog is open on top of it.
        Me.Opacity = 0.4
        'Categoría de Medio de Pago Predeterminado
        'EN SERVICIOS
        'A = Pagos y Servicios
        'C = Cobros y Entradas
        'Pagos x Saldo a Favor = ASF
        'Pagos x Retencion o Anticipo = AXR
        'Pagos por Efectivos = EFE
        'Pagos x Debitos = DEB
        'Pagos con Cheques = CHE
        'Pagos x Transfe X Bancos = TXS
        'Pagos X Depo X Bancs Nacionl = CDX
        'Pago Por Documentos = DC
        'Pago Documentos Proveeddores = DPR
        'Pago x Avalance Kardex Cajas ='AK
        'Pago x caja Chaica = Cax
        Select Case mpTipoPago
            ' Category 1 is cash. Base-currency cash uses Tpay_Cash, while any other currency uses
            ' Tpay_CashOtra, which also receives the exchange rate.
            Case 1 'si es moneda bases
                If nMonedaOriginal = Mone.ToString Then
                    Tpay_Cash.SetInfoData(0, nlistvalueId, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, NoInluirMOntoManualMente, True, SicobraelIgtf)
                    Tpay_Cash.ShowDialog()
                Else
                    'montos en otras monedas
                    Tpay_CashOtra.SetInfoData(nlistvalueId, "Total Monto", nMonedaOriginal, MontoPagado, TasaCambioPago, NoInluirMOntoManualMente, False, SicobraelIgtf)
                    Tpay_CashOtra.ShowDialog()

                End If
                ndetallell2 = "EFECTIVO"
                ' A result of zero or less ends without saving. Otherwise the amount is checked
                ' against the limit, and the same pattern repeats in the cases below.
                If MontoPagado <= 0 Then
                    Exit Sub
                Else
                    'validar sub mont de pago
                    Dim IsValidMonto = ValidarMontodePagado()
                    If Not IsValidMonto Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", MsgBoxStyle.Exclamation, "Monto superior al permitido")
                        Exit Sub
                    End If

                End If

            Case 2
                Tpay_Cash.SetInfoData(0, nlistvalueId, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, NoInluirMOntoManualMente, False, SicobraelIgtf)
                Tpay_Cash.ShowDialog()
                ndetallell2 = "TDEBITO"
                If MontoPagado <= 0 Then
                    Exit Sub
                Else
                    'validar sub mont de pago
                    Dim IsValidMonto = ValidarMontodePagado()
                    If Not IsValidMonto Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", MsgBoxStyle.Exclamation, "Monto superior al permitido")
                        Exit Sub
                    End If

                End If
            Case 3
                Tpay_Cash.SetInfoData(0, nlistvalueId, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, NoInluirMOntoManualMente, False, SicobraelIgtf)
                Tpay_Cash.ShowDialog()
                ndetallell2 = "TCREDITO"
                If MontoPagado <= 0 Then
                    Exit Sub
                Else
                    'validar sub mont de pago
                    Dim IsValidMonto = ValidarMontodePagado()
                    If Not IsValidMonto Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", MsgBoxStyle.Exclamation, "Monto superior al permitido")
                        Exit Sub
                    End If

                End If
            ' Bank payments set no detail text, so ndetallell2 keeps whatever value it already
            ' held.
            Case 4 'PAGOS POR cheques o Tranferencias Bancarias
                Tpay_Bancos.SetInfoData(nlistvalueId, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, NoInluirMOntoManualMente, False, idbankpropio, SicobraelIgtf <> 0)
                Tpay_Bancos.ShowDialog()

                If MontoPagado <= 0 Then
                    Exit Sub
                Else
                    'validar sub mont de pago
                    Dim IsValidMonto = ValidarMontodePagado()
                    If Not IsValidMonto Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", MsgBoxStyle.Exclamation, "Monto superior al permitido")
                        Exit Sub
                    End If

                End If
            ' Balance-in-favour and petty-cash payments mark EsAppDeCredito, which is passed
            ' through to the record.
            Case 5 'PAGOS POR Saldos a Favor
                Tpay_SaldoaFavorNew.SetInfoData(ClienteoDistribuidorSaldoFavor, nlistvalueId, MontoPagado, LblCedulaCliente.Text, NoInluirMOntoManualMente, IdRelacionalComplementarioMain)
                Tpay_SaldoaFavorNew.ShowDialog()
                EsAppDeCredito = True
                If MontoPagado <= 0 Then
                    Exit Sub
                Else
                    'validar sub mont de pago
                    Dim IsValidMonto = ValidarMontodePagado()
                    If Not IsValidMonto Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", MsgBoxStyle.Exclamation, "Monto superior al permitido")
                        Exit Sub
                    End If

                End If
            Case 6 'PAGOS POR Cripto Moneda y traspasos
                Tpay_Crypto.SetInfoData(nlistvalueId, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, NoInluirMOntoManualMente, False, idbankpropio, pDocDecimals, SicobraelIgtf <> 0)
                Tpay_Crypto.ShowDialog()
                If MontoPagado <= 0 Then
                    Exit Sub
                Else
                    'validar sub mont de pago
                    Dim IsValidMonto = ValidarMontodePagado()
                    If Not IsValidMonto Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", MsgBoxStyle.Exclamation, "Monto superior al permitido")
                        Exit Sub
                    End If

                End If
            ' The document dialog receives MontoToAplicar, which is derived from the retention
            ' type and the calling screen. The checks below still read MontoPagado.
            Case 7 'pago de documentos
                Dim MontoToAplicar As Double = PreparaCalculosDocs(pDocTipoRet, Val(lblaction.Text))
                Dim Retenxion As String = Esther.DevTiporetenSTR(pDocTipoRet)
                Tpay_Docs.SetInfoData(nlistvalueId, nlistvalueId, Retenxion, nMonedaOriginal, MontoToAplicar, pDocPorcent, NoInluirMOntoManualMente)
                Tpay_Docs.ShowDialog()
                If MontoPagado <= 0 Then
                    Exit Sub
                Else
                    'validar sub mont de pago
                    Dim IsValidMonto = ValidarMontodePagado()
                    If Not IsValidMonto Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", MsgBoxStyle.Exclamation, "Monto superior al permitido")
                        Exit Sub
                    End If

                End If
            Case 8 'PAGOS POR Aplicacion Credito
                ' For methods flagged in column 5, a credit app cannot be linked without a client
                ' ID number.
                If EmiteoRecibe = True Then
                    If LblCedulaCliente.Text = "" Then
                        MsgBox("!No se puede vincular una App Intermediaria de Crédito sin un Cliente Definido!", MsgBoxStyle.Exclamation, "Necesita un Cliente para vincular Crédito")
                        Exit Sub
                    End If
                End If
                Tpay_Apps.SetInfoData(nlistvalueId, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, NoInluirMOntoManualMente, False, idbankpropio, SicobraelIgtf <> 0)
                Tpay_Apps.ShowDialog()

                If MontoPagado <= 0 Then
                    Exit Sub
                Else
                    'validar sub mont de pago
                    Dim IsValidMonto = ValidarMontodePagado()
                    If Not IsValidMonto Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", MsgBoxStyle.Exclamation, "Monto superior al permitido")
                        Exit Sub
                    End If

                End If
            Case 9 'pasarelas e integraciones con Terminales Punto de pago PIN
                ' When the order amount must not be entered manually, the amount prompt is skipped
                ' and the outstanding total goes to the gateway as is.
                If NoInluirMOntoManualMente = False Then
                    Tpay_Cash.SetInfoData(0, nlistvalueId, "Total Monto", "Referencia", nMonedaOriginal, MontoPagado, ReferenciaNumber, False, True, SicobraelIgtf)
                    Tpay_Cash.ShowDialog()
                End If

                If MontoPagado <= 0 Then
                    Exit Sub
                Else
                    'validar sub mont de pago
                    Dim IsValidMonto = ValidarMontodePagado()
                    If Not IsValidMonto Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", MsgBoxStyle.Exclamation, "Monto superior al permitido")
                        Exit Sub
                    End If

                End If

                Dim Mtodopagos As New MchSePotocols
                ' Sends the payment to the gateway selected by column 13 and subcategory column
                ' 17, then validates the raw reply into a pipe-separated result.
                Dim Procepayment As String = Mtodopagos.MultifuncionesPasarellas(mpidpasarela, mSubcategoria, nMonedaOriginal, MontoPagado, LblCedulaCliente.Text, LblReferencia.Text, LblPedido.Text, OperadorDiariodeTurno, nlistvalueId, "", "", "")
                Dim RecibeAprovacion As String = Mtodopagos.ValidarRespuestasPasarellas(mpidpasarela, mSubcategoria, Procepayment, True)
                ' The reply is read by position without a length check, so it must carry at least
                ' eight fields: status, approved amount, reference date, reference, numeric code,
                ' detail, payment details, payment time.
                Dim VectorRec() As String = Split(RecibeAprovacion, "|")
                ' Status 1 means approved. A numeric positive approved amount replaces the
                ' requested one, for example "1|95.5|…" records 95.5. A zero or non-numeric amount
                ' keeps the requested one.
                If Val(VectorRec(0)) = 1 Then 'pago Aprovado Correctamente
                    Dim NewMontoPagar2 = MontoPagado
                    If IsNumeric(VectorRec(1)) Then
                        NewMontoPagar2 = CDbl(VectorRec(1)) 'monto aprovado por la pasarela
                        If NewMontoPagar2 > 0 Then 'se aproba el pago
                            MontoPagado = NewMontoPagar2
                            MontoPagadoOtraMOneda = MontoPagado
                        End If
                    End If
                    ReferenciaNumber = VectorRec(3).Trim
                    ndetallell2 = VectorRec(5)
                    NDetallesPay = VectorRec(6)
                    xnsiaOnOff = Val(VectorRec(4))
                    ' Codes above 99 are stored as 0.
                    If xnsiaOnOff > 99 Then xnsiaOnOff = 0
                    fechaDelPagoRef = VectorRec(2)
                    nFechadePago = VectorRec(7).Trim
                    EsAppDeCredito = True
                    MsgBox("Pago Aprobado Satisfactoriamente, Monto: " + My_Formati(MontoPagado, DecTot, 1) + " -  Referencia: " + ReferenciaNumber, MsgBoxStyle.Information, "Pago Aprobado")
                Else
                    MsgBox("No se aprobó el Pago", MsgBoxStyle.Exclamation, "Pago Rechazado")
                    Exit Sub
                End If
                ' Checked again because the approved amount could not be verified against the
                ' limit after the gateway replied.
                If MontoPagado <= 0 Then
                    Exit Sub
                End If

            ' Categories without a Case here skip the entry dialog and are saved with the
            ' outstanding total unchanged.
            Case 12 'pago por caja chica
                Tpay_CajaChica.SetInfoData(nlistvalueId, MontoPagado, NoInluirMOntoManualMente, Val(LblPedido.Text))
                Tpay_CajaChica.ShowDialog()
                EsAppDeCredito = True
                If MontoPagado <= 0 Then
                    Exit Sub
                Else
                    'validar sub mont de pago
                    Dim IsValidMonto = ValidarMontodePagado()
                    If Not IsValidMonto Then
                        MsgBox("¡El valor del monto recibido es superior al monto total!", MsgBoxStyle.Exclamation, "Monto superior al permitido")
                        Exit Sub
                    End If

                End If
        End Select
        Visible = True
        Dim xpredefinido As Byte = 0
        ' Flag sent as xpredefinido: 1 when column 5 of the row was True.
        If EmiteoRecibe = True Then xpredefinido = 1 ' si es un abono inicial 

        ' Fallback to the Monex1 rate if no rate was found for the currency.
        If TasaCambioPago = 0 Then TasaCambioPago = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)

        ' The converted amount only differs when the payment currency is not the base currency.
        ' Otherwise it stays equal to MontoPagado.
        If Not Mone.ToString = nMonedaOriginal Then
            MontoPagadoOtraMOneda = PriceInDifMoneyDownS(MontoPagado, TasaCambioPago)
        End If
        ' Transfer flag, its bank id and Isbankx are sent as False/0, and the method category is
        ' always sent as 1. The bank link travels separately in idbankpropio.
        Dim logxr As Boolean = Inst_AddEdit_PagosNew(IsTransferencia, Idbancaos, Val(LblPedido.Text), sTipoDocumento, pmpId, mpTipoPago, DevMonedaID(nMonedaOriginal), MontoPagado, MontoPagadoOtraMOneda, TasaCambioPago, EsnacOnInt, Main.LblFecaja.Text, fechaDelPagoRef, Isbankx, DebeoHaber, SicobraelIgtf, ReferenciaNumber, nFechadePago, idbankpropio, xnsiaOnOff, nlistvalueId, ndetallell2, NDetallesPay, sCategoriaMediodePago, EsAppDeCredito, IdRelacionalComplementarioMain, xpredefinido, NusuarioToAfect, GetIdNombreCaja(NestationVincul))
        If logxr Then
            ' Only payments tied to an own bank add a ledger line. That line uses the converted
            ' amount and a description built from the extra details, the method name and the
            ' detail text.
            If Not idbankpropio = 0 Then
                Set_Bancos_FeedLine(idbankpropio, DebeoHaber, MontoPagadoOtraMOneda, fechaDelPagoRef, ReferenciaNumber, DetallesPagoextras + " " + nlistvalueId + " " + ndetallell2, True, Val(LblPedido.Text), "")
            End If
            Close()
            Dispose()
        Else
            ' On a failed insert the form stays open, and the error is logged with the current
            ' Err.Number and the order number.
            MsgBox("!Error al vincular pago!", MsgBoxStyle.Exclamation, "No se pudo registrar el pago")
            Errores_locales(Err.Number, "Error de vinculo de Pago, Pedido: " & Val(LblPedido.Text), "Error al vincular el Pago")
        End If

    End Sub
    ''' <summary>
    ''' ndato is the retention type from column 8 and itoUbicaTax the calling screen taken from
    ''' lblaction. The result sums the amount labels on that screen's form: 1 ventas, 2 emisiones, 3
    ''' egresos (always 0), 4 compras, 5 gastos.
    ''' </summary>
    Function PreparaCalculosDocs(ndato As Byte, itoUbicaTax As Byte) As Double
        'CALCULOS SOLO EN MONEDA BASE
        Dim MontoAPagarProveedores As Double = 0
        ' Type 1 adds the three tax labels of the calling form. Any screen code outside 1–5 leaves
        ' the total at 0.
        If ndato = 1 Then ' en sistemas extranjeros pagamos IVAS (legales) a proveedores e impuestos
            'no en Kardex 
            Select Case itoUbicaTax
                Case 1 'ventas
                    MontoAPagarProveedores = CDbl(ventas.lbli1.Text) + CDbl(ventas.lbli2.Text) + CDbl(ventas.lbli3.Text)
                Case 2 'emisiones
                    MontoAPagarProveedores = CDbl(Emisiones.lble1.Text) + CDbl(Emisiones.lble2.Text) + CDbl(Emisiones.lble3.Text)
                Case 3 'Egresos
                    MontoAPagarProveedores = 0
                Case 4 'Compras
                    MontoAPagarProveedores = CDbl(compraspro.lbli1.Text) + CDbl(compraspro.lbli2.Text) + CDbl(compraspro.lbli3.Text)
                Case 5 'Gastos
                    MontoAPagarProveedores = CDbl(Gastos.lbli1.Text) + CDbl(Gastos.lbli2.Text) + CDbl(Gastos.lbli3.Text)
            End Select
        ElseIf ndato = 2 Then 'a clientes 
            Select Case itoUbicaTax
                Case 1 'ventas
                    MontoAPagarProveedores = CDbl(ventas.lblb1.Text) + CDbl(ventas.lblb2.Text) + CDbl(ventas.lblb3.Text) + CDbl(ventas.lblb4.Text)
                Case 2 'emisiones
                    MontoAPagarProveedores = CDbl(Emisiones.lbla1.Text) + CDbl(Emisiones.lbla2.Text) + CDbl(Emisiones.lbla3.Text) + CDbl(Emisiones.lbla4.Text)
                Case 3 'Egresos
                    MontoAPagarProveedores = 0
                Case 4 'Compras
                    MontoAPagarProveedores = CDbl(compraspro.lbl1.Text) + CDbl(compraspro.lbl2.Text) + CDbl(compraspro.lbl3.Text) + CDbl(compraspro.lbl4.Text)
                Case 5 'Gastos
                    MontoAPagarProveedores = CDbl(Gastos.lblpcosto1.Text) + CDbl(Gastos.lblpcosto2.Text) + CDbl(Gastos.lblpcosto3.Text)
            End Select
        ElseIf ndato = 3 Then 'de cliente a proveedor o viceversa
            'en realidad esto no deberia de pagarse aqui 
            MontoAPagarProveedores = -1
        Else
            MontoAPagarProveedores = 0
        End If
        ' The total is passed through My_Formati with DecTot decimals, and its result is returned
        ' as Double.
        Return My_Formati(MontoAPagarProveedores, DecTot, 0)
    End Function
    Private Sub MediosPagosAdd_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' In ModoRobot 1 the form picks the first base-currency cash row by itself and runs
        ' Selecc, so it may record the payment and close without user input.
        If ModoRobot = 1 Then
            If Db1.RowCount > 0 Then
                'aplicar efectivo en moneda base
                Dim aa As Integer
                For aa = 0 To Db1.RowCount - 1
                    If Db1.Item(3, aa).Value = Esther.DevCategoriaMedioPagoSTR(1) Then 'efectivo moneda base
                        ' CurrentCell must be set here because Selecc reads the row index from
                        ' CurrentRow, not from slrow.
                        Db1.CurrentCell = Db1.Item(1, aa)
                        Db1.Rows(aa).Selected = True
                        slrow = aa
                        Refresh()
                        Selecc()
                        Exit For
                    End If
                Next
            End If
        End If
        Refresh()
    End Sub

    Private Sub db1_Click(sender As Object, e As EventArgs) Handles Db1.Click
        Selecc()
    End Sub

    Private Sub Db1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Db1.KeyPress
        ' Enter on the grid behaves like a click, so the keyboard-selected row is processed.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Selecc()
        End If
    End Sub

End Class
