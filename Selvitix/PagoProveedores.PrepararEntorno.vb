' Runs the supplier-payment form: picking a supplier, showing its combined balance and payment
' history, starting a payment and attaching debt documents or withholdings to it. PrepararEntorno
' is the entry point for callers. It rebuilds the Dbh1 columns, resets labels and grids, then acts
' on a visualization mode. Form labels hold shared state: lblIdProvee is the supplier id, lblIdPay
' the payment id and lblmostrarEstaus the status text. ValidadorDatos reads these, the Dbh1 and
' DbPagos row counts and the flags BloqueoporDocDatos and NewpgoInProceso to decide which toolbar
' buttons end up enabled, so it runs after every state change.
Imports MySql.Data.MySqlClient
Partial Public Class PagoProveedores
    Inherits System.Windows.Forms.Form

    Private Sub TlAddProveed_Click(sender As Object, e As EventArgs) Handles TlAddProveed.Click
        ' The guard compares the status label text with "En Proceso" exactly, so rows under any
        ' other status text do not block a supplier change.
        If (Dbh1.RowCount > 0 And lblmostrarEstaus.Text = "En Proceso") Then
            MsgBox("¡No puede cambiar el Proveedor si existen documentos en procesos!", MsgBoxStyle.Exclamation, "Documentos en Proceso de Pago")
            Exit Sub
        End If
        Try
            ' Closing and disposing an open proveedor instance makes the next reference to the
            ' default form instance create a fresh one before lblaccion is set and the dialog is
            ' shown.
            If FormIsOpenYet("proveedor") Then
                proveedor.Close()
                proveedor.Dispose()
            End If
            ProveeClear()
            DataClear()
            proveedor.lblaccion.Text = 14
            proveedor.ShowDialog()
            ' ValidadorDatos below starts by disabling TlNewPay, so this button's final state is
            ' decided there.
            TlNewPay.Enabled = True
            ' Whatever supplier id sits in lblIdProvee after the modal dialog closes is loaded
            ' here; Val gives 0 for "0" or non-numeric text, which skips the lookup and makes
            ' ValidadorDatos leave every action button off.
            If Val(lblIdProvee.Text) > 0 Then BuscarProv(Val(lblIdProvee.Text))
            ValidadorDatos()
            CargarHisPagos(Val(lblIdProvee.Text), date1.Text, date2.Text, 0)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub PagoProveedores_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblrifdescribe.Text = IDpais.ToString
        RetencionesDeIVAToolStripMenuItem.Text = "Retenciones de " & IVApais.ToString
        RetencionesDeIVAToolStripMenuItem.Enabled = False
        TlCambirTasaDivisa.Enabled = False
        ' The rate-change button is re-enabled only when CuentasEnDivisasShort is nonzero.
        If CuentasEnDivisasShort <> 0 Then TlCambirTasaDivisa.Enabled = True
        If IsAgenteRetIva Then RetencionesDeIVAToolStripMenuItem.Enabled = True
        ' A nonzero supplier id already in lblIdProvee at load time skips this reset, so state
        ' prepared earlier, for example by PrepararEntorno, survives the form being shown.
        If Val(lblIdProvee.Text) = 0 Then
            LblTasaCambioDeuda.Text = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
            IniciarColumnas()
            DataClear()
            ProveeClear()
            InicioReporte()
            CargarHisPagos(Val(lblIdProvee.Text), date1.Text, date2.Text, 0)
        End If
        Me.Location = New Point(6, 8)
    End Sub

    ''' <summary>
    ''' Returns True only when ObtenerDatosdeProveedores gives a non-empty "|"-separated record.
    ''' Fields 0, 1 and 2 fill the id, name and LblRifProvee labels, and fields 6, 7 and 8 are
    ''' summed into the balance label.
    ''' </summary>
    Friend Function BuscarProv(Bfind As Integer) As Boolean
        If Bfind = 0 Then Return False
        Try
            Dim nretornar As Boolean = False
            Dim Ndatos As String = ObtenerDatosdeProveedores(Bfind, 0)
            ' Labels are cleared before parsing, so an empty result leaves the form showing
            ' supplier 0 with balance 0.
            lblProveedor.Text = ""
            LblRifProvee.Text = ""
            lblIdProvee.Text = "0"
            lblSaldoProveedor.Text = 0
            If Ndatos <> "" Then
                ' The record must have at least nine fields; a shorter one throws on
                ' DatosResult(6) and the Catch resets the balance to 0 and returns False.
                Dim DatosResult() As String = Split(Ndatos, "|")
                lblProveedor.Text = DatosResult(1)
                LblRifProvee.Text = DatosResult(2)
                lblIdProvee.Text = Val(DatosResult(0))
                lblSaldoProveedor.Text = 0

                Dim Ndeuda, NdeudaUsd1, NdeudaUsd2 As Double
                Ndeuda = 0 : NdeudaUsd1 = 0 : NdeudaUsd2 = 0
                ' A non-numeric amount field counts as 0 instead of failing the lookup.
                If IsNumeric(DatosResult(6)) Then Ndeuda = DatosResult(6)
                If IsNumeric(DatosResult(7)) Then NdeudaUsd1 = DatosResult(7)
                If IsNumeric(DatosResult(8)) Then NdeudaUsd2 = DatosResult(8)
                Dim ndeudaUsdInMone1, ndeudaUsdInMone2 As Double
                ndeudaUsdInMone1 = 0 : ndeudaUsdInMone2 = 0
                ' Only positive amounts are converted with the Monex1 and Monex2 internal rates; a
                ' zero or negative amount contributes nothing. For example, field 6 = 100 and
                ' field 7 = 5 give 100 + PriceInDifMoneyUPS(5, Monex1 rate).
                If NdeudaUsd1 > 0 Then ndeudaUsdInMone1 = PriceInDifMoneyUPS(NdeudaUsd1, DevMonedaValorcambioInternaDBL(Monex1.ToString))
                If NdeudaUsd2 > 0 Then ndeudaUsdInMone2 = PriceInDifMoneyUPS(NdeudaUsd2, DevMonedaValorcambioInternaDBL(Monex2.ToString))
                lblSaldoProveedor.Text = My_Formati(Ndeuda + ndeudaUsdInMone1 + ndeudaUsdInMone2, DecTot, 0)
                nretornar = True
            End If
            Return nretornar
        Catch ex As Exception
            lblSaldoProveedor.Text = 0
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The mode chooses the work. 1 attaches the single document iddocumento of origin
    ''' idllamadaOrigen. 2 shows history from Dateinidoc to the cash date, passing iddocumento as
    ''' the last CargarHisPagos argument. 3 reads Dateinidoc as a "origin~id|origin~id" list.
    ''' </summary>
    Friend Sub PrepararEntorno(tipoVisualization As Byte, idproveedor As Integer, iddocumento As Integer, idllamadaOrigen As Byte, nCodnicion As Byte, Dateinidoc As String)
        IniciarColumnas()
        ProveeClear()
        DataClear()
        nCondicionPay = nCodnicion
        InicioReporte()
        LblTasaCambioDeuda.Text = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        If idproveedor > 0 Then
            ' BuscarProv resets this label to "0" and rewrites it only when the supplier is found,
            ' but the history below still loads with the passed id either way.
            lblIdProvee.Text = idproveedor
            BuscarProv(idproveedor)
            CargarHisPagos(idproveedor, date1.Text, date2.Text, 0)
        End If

        If tipoVisualization = 1 Then
            If iddocumento > 0 Then
                ' BloqueoDatos must run before PUlsarNuevoPago so that the ValidadorDatos call
                ' inside it already sees the lock flag and keeps delete and add-document off.
                BloqueoDatos()
                PUlsarNuevoPago()
                ' Tab index 1 is selected only when the document was linked; otherwise the user is
                ' told which id failed.
                If ProcesarDoc(iddocumento, idllamadaOrigen) Then tbAll.SelectTab(1) Else MsgBox("No se pudo incluir el documento ID Nro. " & iddocumento, MsgBoxStyle.Exclamation, "Documento No vinculado")
            End If
        ElseIf tipoVisualization = 2 Then
            ' A non-date start falls back to the cash date, so the history range collapses to that
            ' single day.
            If Not IsDate(Dateinidoc) Then Dateinidoc = Main.LblFecaja.Text
            CargarHisPagos(idproveedor, Dateinidoc, Main.LblFecaja.Text, iddocumento)
        ElseIf tipoVisualization = 3 Then
            ' Modo 3: Pagar Documentos de Proveedores

            Dim nIncluidosDocPay As Integer = 0
            ' Split of an empty string returns one empty element, so the lock and new-payment
            ' steps run even with no ids; empty pieces are skipped inside the loop.
            Dim SpiltIds As String() = Split(Dateinidoc, "|")
            If SpiltIds.Length > 0 Then
                BloqueoDatos()
                PUlsarNuevoPago()
                Dim gg As Integer
                For gg = 0 To SpiltIds.Length - 1
                    If SpiltIds(gg) <> "" Then
                        Dim SpiltDOC As String() = Split(SpiltIds(gg), "~")
                        If SpiltDOC.Length > 0 Then
                            ' Element 1 is the document id and element 0 its origin. For example,
                            ' "1~250|2~31" calls ProcesarDoc(250, 1) and then ProcesarDoc(31, 2).
                            If ProcesarDoc(Val(SpiltDOC(1)), Val(SpiltDOC(0))) Then nIncluidosDocPay += 1
                        End If
                    End If
                Next
            End If
            ' Partial success only switches the tab; the warning appears only when not a single
            ' document was included.
            If nIncluidosDocPay > 0 Then tbAll.SelectTab(1) Else MsgBox("No se pudieron incluir los documentos determinados", MsgBoxStyle.Exclamation, "Documento No vinculado")

        End If
    End Sub

    ''' <summary>
    ''' Sets the flag that ValidadorDatos checks to keep delete and add-document disabled. It also
    ''' disables supplier change, the main toolbar, ToolStrip4 and the history grid.
    ''' </summary>
    Public Sub BloqueoDatos()
        BloqueoporDocDatos = True
        TlAddProveed.Enabled = False
        tlStrMain.Enabled = False
        ToolStrip4.Enabled = False
        DbHisPay.Enabled = False
    End Sub

    Public Sub ProveeClear()
        lblIdProvee.Text = "0"
        LblRifProvee.Text = ""
        lblProveedor.Text = ""
        ' Loading history for id 0 empties the history view to match the cleared supplier.
        CargarHisPagos(0, date1.Text, date2.Text, 0)
    End Sub
    ''' <summary>
    ''' The status label takes the text for status 0 from ChanStatusDicHist. Both grids are emptied
    ''' before SumarDocsAll, so the recomputed totals match empty grids.
    ''' </summary>
    Public Sub DataClear()
        lblIdPay.Text = "0"
        lblmostrarEstaus.Text = ChanStatusDicHist(0)
        lblDatePay.Text = Main.LblFecaja.Text
        LblLineaSaldoaFavor.Text = ""

        Dbh1.Rows.Clear()
        DbPagos.Rows.Clear()
        SumarDocsAll()
    End Sub
    Private Sub TlNewPay_Click(sender As Object, e As EventArgs) Handles TlNewPay.Click
        ' A positive count of open payments for this supplier blocks a new one, and the history is
        ' reloaded so that open payment is visible.
        Dim nPagoEnProceso As Short = CheckPagoOpen(Val(lblIdProvee.Text))
        If nPagoEnProceso > 0 Then
            MsgBox("¡Existe un Pago En Proceso sin finalizar, debe terminar o eliminar el mismo antes de iniciar un nuevo pago!", MsgBoxStyle.Exclamation, "Documento anterior incompleto")
            CargarHisPagos(Val(lblIdProvee.Text), date1.Text, date2.Text, 0)
            Exit Sub
        End If

        ' MsgBox returns a MsgBoxResult, stored as Short here and compared with No; any other
        ' answer continues.
        Dim Nresp As Short = MsgBox("¿Desea implementar un Nuevo pago a Proveedor?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Inicia el proceso de pago sobre documentos")
        If Nresp = MsgBoxResult.No Then Exit Sub

        PUlsarNuevoPago()
    End Sub

    ''' <summary>
    ''' Clears the payment data and marks a new payment as in progress. ValidadorDatos then settles
    ''' the buttons, so with a supplier set, an empty Dbh1 and no lock, TlAddDoc ends enabled.
    ''' </summary>
    Public Sub PUlsarNuevoPago()
        TlNewPay.Enabled = False
        DataClear()
        TlAddDoc.Enabled = True
        Tlcancel.Enabled = True
        TlAppReten.Enabled = False
        TlIncluirPagos.Enabled = False
        TlCambirTasaDivisa.Enabled = True
        NewpgoInProceso = True
        ValidadorDatos()
    End Sub


    Private Sub TlAddDoc_Click(sender As Object, e As EventArgs) Handles TlAddDoc.Click
        ' Cuenta receives the current supplier id and name together with the arguments 2, 1 and
        ' 99, and is shown modally only if it is not already open.
        Cuenta.PreparaEntornodeCuentas(2, Val(lblIdProvee.Text), lblProveedor.Text, 1, 99)
        If Not FormIsOpenYet("Cuenta") Then Cuenta.ShowDialog()
    End Sub

    ''' <summary>
    ''' Disables every action first and re-enables by rules. No supplier leaves everything off.
    ''' Status byte 1 allows delete, print and new payment, and ends the in-progress flag. Rows in
    ''' Dbh1 allow retentions, including and applying payments, and with a saved payment id, delete
    ''' and add-document unless locked. An empty Dbh1 allows add-document during a new payment,
    ''' otherwise a new payment.
    ''' </summary>
    Public Sub ValidadorDatos()
        btndeletePay.Enabled = False
        TlKill.Enabled = False
        TlPrint.Enabled = False
        TlAddDoc.Enabled = False
        TlAppReten.Enabled = False
        TlIncluirPagos.Enabled = False
        TlAplicarPagos.Enabled = False
        TlNewPay.Enabled = False

        If Val(lblIdProvee.Text) = 0 Then Exit Sub
        ' Supplier change is only ever disabled here once documents exist; re-enabling it is left
        ' to other code.
        If Dbh1.Rows.Count > 0 And TlAddProveed.Enabled Then
            TlAddProveed.Enabled = False
        End If
        If ChanStatusDicHistByte(lblmostrarEstaus.Text) = 1 Then
            TlKill.Enabled = True
            TlPrint.Enabled = True
            TlNewPay.Enabled = True
            NewpgoInProceso = False
            Exit Sub
        End If

        If Dbh1.Rows.Count > 0 Then
            TlAppReten.Enabled = True
            TlIncluirPagos.Enabled = True
            TlAplicarPagos.Enabled = True
            If Val(lblIdPay.Text) > 0 Then
                If Not BloqueoporDocDatos Then TlKill.Enabled = True
                ' Adding more documents is allowed only while the payment has no payment lines in
                ' DbPagos.
                If DbPagos.RowCount = 0 And Not BloqueoporDocDatos Then
                    TlAddDoc.Enabled = True
                End If
            End If
        Else
            If Val(lblIdProvee.Text) > 0 And DbPagos.RowCount = 0 Then
                If NewpgoInProceso Then
                    If Not BloqueoporDocDatos Then TlAddDoc.Enabled = True
                Else
                    TlNewPay.Enabled = True
                End If
            Else
                ' Reached when DbPagos has rows while Dbh1 is empty, given a positive supplier id;
                ' the in-progress flag is dropped.
                NewpgoInProceso = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rejects id 0 and documents already in the grid. It links the document to the current payment
    ''' only if storage has no such link yet, then always reloads the grid from the payment. An
    ''' already-linked document therefore refreshes the view yet returns False.
    ''' </summary>
    Friend Function ProcesarDoc(Niddoc As Integer, ntipodoc As Byte) As Boolean
        If Niddoc = 0 Then Return False

        Dim nprocesar As Boolean = False
        If YaExisteDocumento(Niddoc, ntipodoc) Then
            MsgBox("¡Ya existe este Documento en el Listado a Procesar!", MsgBoxStyle.Exclamation, "No puede incluir el mismo documento")
            Return False
        End If
        ' lblIdPay is read only after this call, so the payment id used for linking is whatever
        ' the label holds once it returns.
        VerificarIdUnicodePago()

        If Not VerificarSiexisteItemVinculado(Val(lblIdPay.Text), Niddoc) Then
            ' The debt exchange rate goes in as the label text, as set from the Monex1 collection
            ' rate during setup.
            If MakeLinePaysInvoiceVinc(0, Val(lblIdPay.Text), Niddoc, ntipodoc, 0, LblTasaCambioDeuda.Text, 0) Then
                nprocesar = True
            End If

        End If
        CargarTodoInclude(Val(lblIdPay.Text))
        ValidadorDatos()
        Return nprocesar
    End Function

    Public Function YaExisteDocumento(ecod As Integer, etipol As Byte) As Boolean
        If ecod = 0 Then Return False
        Dim i As Integer
        Dim NYaexiste As Boolean = False
        For i = 0 To Dbh1.Rows.Count - 1
            ' Reference and origin must both match; the same reference from another origin is not
            ' a duplicate, and the loop scans every row without stopping early.
            If Val(Dbh1.Item(21, i).Value) = ecod And Val(Dbh1.Item(22, i).Value) = etipol Then
                NYaexiste = True
            End If
        Next
        Return NYaexiste
    End Function
    Public Function YaExistRetencion(ecod As Integer, nretTipe As Byte) As Boolean
        If ecod = 0 Then Return False
        Dim i As Integer
        Dim NYaexiste As Boolean = False
        Dim cTypeRet As String = "RET-IVA"
        ' Type 1 maps to "RET-ISLR", 2 to "RET-MCPAL", and 0 or any other value to "RET-IVA"; the
        ' match uses column 21 together with the type text in column 1.
        If nretTipe = 1 Then
            cTypeRet = "RET-ISLR"
        ElseIf nretTipe = 2 Then
            cTypeRet = "RET-MCPAL"
        End If
        For i = 0 To Dbh1.Rows.Count - 1
            If Val(Dbh1.Item(21, i).Value) = ecod And Dbh1.Item(1, i).Value = cTypeRet Then
                NYaexiste = True : Exit For
            End If
        Next
        Return NYaexiste
    End Function

    Sub IniciarColumnas()
        ' Other methods read these columns by position (1 for type, 21 for reference, 22 for
        ' origin), so their order must not change. Headers embed the currency and tax labels
        ' current at build time.
        Dbh1.Columns.Clear()

        Dbh1.Columns.Add(0, "Fecha Emisión")
        Dbh1.Columns.Add(1, "Tipo Documento")
        Dbh1.Columns.Add(2, "Nro. Documento")
        Dbh1.Columns.Add(3, "Nro. Control")
        Dbh1.Columns.Add(4, "Fecha Vence")

        Dbh1.Columns.Add(5, "Total Deuda " & Mone.ToString)
        Dbh1.Columns.Add(6, "Total Deuda " & Monex1.ToString)
        Dbh1.Columns.Add(7, "Total Pagado " & Mone.ToString)
        Dbh1.Columns.Add(8, "Total Pagado " & Monex1.ToString)
        Dbh1.Columns.Add(9, "Tasa Cambio " & Mone.ToString)

        Dbh1.Columns.Add(10, "Moneda")
        Dbh1.Columns.Add(11, "Base Imp. General " & Mone.ToString)
        Dbh1.Columns.Add(12, "Impuesto " & IVApais.ToString & " " & Iva1 & "% " & Mone.ToString)
        Dbh1.Columns.Add(13, "Base Imp. Reducida " & Mone.ToString)
        Dbh1.Columns.Add(14, "Impuesto " & IVApais.ToString & " " & Iva2 & "% " & Mone.ToString)

        Dbh1.Columns.Add(15, "Base Imp. Gen+Adic " & Mone.ToString)
        Dbh1.Columns.Add(16, "Impuesto " & IVApais.ToString & " " & Iva3 & "% " & Mone.ToString)

        Dbh1.Columns.Add(17, "T. Percibido " & Mone.ToString)
        Dbh1.Columns.Add(18, "T. Exentas " & Mone.ToString)
        Dbh1.Columns.Add(19, "Total Documento " & Mone.ToString)

        Dbh1.Columns.Add(20, "DocAfected")
        Dbh1.Columns.Add(21, "Referencia Doc")
        Dbh1.Columns.Add(22, "OrigenDoc")
        Dbh1.Columns.Add(23, "Id Doc Pay Vinc")
        Dbh1.Columns.Add(24, "Total Pagado " & Mone.ToString)
        Dbh1.Columns.Add(25, "Tasa de Pago " & Mone.ToString)
        Dbh1.Columns.Add(26, "Id Doc Deuda")

        ' Only amount and rate columns are right-aligned; text and id columns keep the default.
        Dbh1.Columns(5).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(18).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(19).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(24).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Dbh1.Columns(25).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        IniciarGridPagos()
    End Sub

    ''' <summary>
    ''' Returns {debt, paid, balance}. Amounts are converted only when the currency byte names a
    ''' currency other than Mone: byte 0 uses the passed rate, others the collection rate. Example:
    ''' same currency, debt 150, paid 40 gives {150, 40, 110}. Any exception returns {0, 0, 0}.
    ''' </summary>
    Public Function ReestimarDeuda(nmonedaByt As Byte, nmontoTasa As Double, Ndeuda As Double, Npagado As Double) As Double()
        Dim Namount As Double = Ndeuda
        Dim namountPay As Double = Npagado
        Dim ndeudaCalculada() As Double = {0, 0, 0}
        Try
            Dim nTasaOfpay As Double = nmontoTasa
            Dim TasaDif As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(nmonedaByt))
            Dim MoneStrCoin As String = DevMonedaSTR(nmonedaByt)
            If MoneStrCoin <> Mone.ToString Then
                If nmonedaByt = 0 Then
                    TasaDif = nTasaOfpay
                Else
                    TasaDif = DevMonedaValorcambioDeCobroDBL(MoneStrCoin)
                End If
                Namount = PriceInDifMoneyDownS(Namount, TasaDif)
                namountPay = PriceInDifMoneyDownS(namountPay, TasaDif)
            End If
            Dim SaldoCalculo As Double = Namount - namountPay
            ndeudaCalculada = {Namount, namountPay, SaldoCalculo}
            Return ndeudaCalculada
        Catch ex As Exception
            Return ndeudaCalculada
        End Try
    End Function

    ''' <summary>
    ''' Reads non-'ANULADO' withholding rows from pivva, either by piempty when an id is given or by
    ''' the four supplier and document fields. Each row is added to Dbh1 as one "RET-IVA" line with
    ''' amounts converted at ntasacambio.
    ''' </summary>
    Private Function BringRetencionesIVA(iddocmento As Integer, Rifproveedor As String, nfechaEmite As String, NroDoc As String, NroControl As String, ntasacambio As Double) As Boolean
        Try
            Dim LoadRetencion As Boolean = False
            Dim Sistem As New MySqlConnectionStringBuilder With {
                .Server = Ser_localHost,
                .Database = DBGlobal,
                .UserID = UserDordaBexRoot,
                .Password = PassDordaBexRoot,
                .ConnectionTimeout = 240}
            Using MyConex As New MySqlConnection(Sistem.ToString)
                MyConex.Open()
                ' All four parameters are added even when the piempty filter replaces this clause;
                ' unused parameters do not affect the query.
                Dim strKeyvalue As String = "pirif=@pirif and pindoc=@pindoc and pifecha=@pifecha and pinctrl=@pinctrl"
                If iddocmento > 0 Then strKeyvalue = "piempty=" & iddocmento
                Dim SqlQuery As String = "select * from pivva where " & strKeyvalue & " and piname<>'ANULADO'"
                Dim Comand4 As New MySqlCommand(SqlQuery, MyConex)
                ' Hyphens are removed from the supplier identifier before it is matched against
                ' pirif.
                Comand4.Parameters.AddWithValue("@pirif", Rifproveedor.Replace("-", ""))
                Comand4.Parameters.AddWithValue("@pindoc", NroDoc)
                Comand4.Parameters.AddWithValue("@pifecha", nfechaEmite)
                Comand4.Parameters.AddWithValue("@pinctrl", NroControl)
                Using reader4 As MySqlDataReader = Comand4.ExecuteReader()
                    While reader4.Read
                        Dim Ndate As String = FechaFormatedCustomFromYMD(reader4.GetDateTime("pifecha"))
                        Dim vctoDate As String = Ndate
                        Dim strUnivoco As String = "No Aplica"
                        Dim nfechaINnull As Date = FechaFormatedFixStrToDate(EformatTime(Ndate))
                        Dim ntipodoc As String = "RET-IVA"
                        Dim Referencia As String = reader4.GetString("pirecibo")
                        Dim nMoneexter As String = ""
                        Dim nnrodoc As Integer = reader4.GetInt32("piempty")
                        Dim NMoneStr As String = Mone.ToString

                        Dim RetTotal As Double = reader4.GetDouble("pitotret")
                        ' The withholding total is converted at the passed rate for the second
                        ' debt column; paid columns start at zero.
                        Dim InPayTotal As Double = PriceInDifMoneyDownS(RetTotal, ntasacambio)
                        Dim BaseimpGr As Double = RetTotal
                        Dim BaseimpGr_1 As Double = PriceInDifMoneyDownS(BaseimpGr, ntasacambio)
                        Dim BaseImpred As Double = RetTotal - BaseImpred
                        Dim BaseIdReduc As Double = PriceInDifMoneyDownS(BaseImpred, ntasacambio)
                        Dim gv1 As Double = 0
                        Dim gv2 As Double = 0
                        Dim Exonerado As Double = 0
                        Dim ivaTotal As Double = 0
                        Dim IvaInGr As Double = 0
                        Dim IVAbaseRed As Double = 0
                        Dim Iva3 As Double = 0
                        Dim IvaBaseImpAdic As Double = 0
                        Dim Retpercibido As Double = 0
                        Dim TotalGeneral As String = Referencia
                        Dim tipoRelacion As Byte = 2
                        ' Column 21 gets the piempty value read from the row, which equals the
                        ' iddocmento argument when one is given. YaExistRetencion compares against
                        ' column 21, and column 1 holds "RET-IVA".
                        Dbh1.Rows.Add({Ndate, ntipodoc, Referencia, nMoneexter, vctoDate, My_Formati(RetTotal, DecTot, 1), My_Formati(InPayTotal, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1), My_Formati(ntasacambio, DecTot, 1), NMoneStr,
                                       My_Formati(gv1, DecTot, 1), My_Formati(IVAbaseRed, DecTot, 1), My_Formati(gv2, DecTot, 1), My_Formati(ivaTotal, DecTot, 1), My_Formati(IvaInGr, DecTot, 1),
                                       My_Formati(Iva3, DecTot, 1), My_Formati(IvaBaseImpAdic, DecTot, 1), My_Formati(Retpercibido, DecTot, 1), My_Formati(RetTotal, DecTot, 1), "", nnrodoc, 0, 0, My_Formati(0, DecTot, 1), My_Formati(0, DecTot, 1)})
                        RetTotal = 0
                    End While
                    ' True is returned once the reader finishes, even when no rows matched; only
                    ' an exception yields False.
                    LoadRetencion = True
                    MyConex.Close()
                End Using
            End Using
            Return LoadRetencion
        Catch ex As Exception
            Return False
        End Try
    End Function

End Class
