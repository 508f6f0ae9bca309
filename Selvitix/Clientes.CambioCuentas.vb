' Event handlers for the Clientes form. They cover Enter-key focus chaining, price-tier selection,
' raising or returning a client's balance in three currencies, debit notes, printing and list
' reports, search-mode selection, advanced editing, a bulk rewrite of receivables into the
' configured account currency, repricing a layaway item and setting the collection exchange rate.
' Most actions first exit while cmdsalvar is enabled (the form is mid-edit) or while lblidcl holds
' no client. Guarded steps call Seguro and continue only if the shared flag HrespA is True
' afterwards. Printing handlers share the page1, ItemsImpresos and maximoTotal counters with
' ImprimirOrdenes.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports Selvitix.ZXing
Imports System.Drawing.Imaging
Partial Public Class Clientes
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the exact display text to a tier number 1–4 in Tag, and any other text to 0. The
    ''' Focused check limits this to the user's own picks, so a SelectedIndex change made in code
    ''' while the combo is unfocused leaves Tag as it was.
    ''' </summary>
    Private Sub cmbpriceaplica_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbpriceaplica.SelectedIndexChanged
        If Not cmbpriceaplica.Focused Then Exit Sub
        Select Case cmbpriceaplica.Text
            Case "Precio 1 (PVP)" : cmbpriceaplica.Tag = 1
            Case "Precio 2 (Mayor)" : cmbpriceaplica.Tag = 2
            Case "Precio 3 (Oferta)" : cmbpriceaplica.Tag = 3
            Case "Precio 4 (Alterno)" : cmbpriceaplica.Tag = 4
            Case Else
                cmbpriceaplica.Tag = 0
        End Select
    End Sub
    ''' <summary>
    ''' Runs the same logic as the exit menu item by firing its Click handler.
    ''' </summary>
    Private Sub ToolStripButton12_Click(sender As Object, e As EventArgs) Handles ToolStripButton12.Click
        SalirToolStripMenuItem.PerformClick()
    End Sub
    ''' <summary>
    ''' Enter moves focus to Cmbclass, the start of a chain of Enter-driven focus moves across the
    ''' form's fields.
    ''' </summary>
    Private Sub Txtgrupo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtgrupo.KeyPress
        If e.KeyChar = ChrW(13) Then
            Cmbclass.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Every key except Enter is replaced with ChrW(0), so nothing typed reaches the combo; Enter
    ''' then moves focus on to cmbpriceaplica. The next three handlers follow the same pattern.
    ''' </summary>
    Private Sub cmbclass_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Cmbclass.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            cmbpriceaplica.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Suppresses typed keys; Enter moves focus to txtrif.
    ''' </summary>
    Private Sub cmbidentifica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbidentifica.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtrif.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Suppresses typed keys; Enter moves focus to txtnombre.
    ''' </summary>
    Private Sub cmbjuridica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbjuridica.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtnombre.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Suppresses typed keys; Enter moves focus to txtlimite.
    ''' </summary>
    Private Sub cmbcontribuye_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcontribuye.KeyPress
        Select Case e.KeyChar
            Case ChrW(13)
            Case Else
                e.KeyChar = ChrW(0)
        End Select
        If e.KeyChar = ChrW(13) Then
            txtlimite.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Only when MyCodeCountry is 170 does this open the modal dialog, passing lblextradatos text
    ''' into it; for any other country the button does nothing.
    ''' </summary>
    Private Sub btnmoredata_Click(sender As Object, e As EventArgs) Handles btnmoredata.Click
        If MyCodeCountry = 170 Then
            completardatos.Text = "Definir Datos adicionales"
            completardatos.lblaq.Text = lblextradatos.Text
            completardatos.ShowDialog() : Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The argument picks the currency: 0 for Mone, 1 for Monex1, 2 for Monex2.
    ''' </summary>
    Private Sub TlincluirSaldoEnmoneda_Click(sender As Object, e As EventArgs) Handles tlincluirSaldoEnmoneda.Click
        GeneraraIngresoSaldo(0)
    End Sub
    Private Sub TlincluirSaldoEnmoneda1_Click(sender As Object, e As EventArgs) Handles tlincluirSaldoEnmoneda1.Click
        GeneraraIngresoSaldo(1)
    End Sub
    Private Sub TlincluirSaldoEnmoneda2_Click(sender As Object, e As EventArgs) Handles tlincluirSaldoEnmoneda2.Click
        GeneraraIngresoSaldo(2)
    End Sub
    ''' <summary>
    ''' Records an income document for the client's balance in credit. It requires no edit in
    ''' progress, a loaded client, a numeric lblafavor, a passing VerificarOperadoresEnTurno check
    ''' and a Yes answer. The numeric check looks only at lblafavor, even when nop selects the
    ''' second or third currency.
    ''' </summary>
    Public Sub GeneraraIngresoSaldo(ByVal nop As Integer)

        If cmdsalvar.Enabled Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If Not IsNumeric(lblafavor.Text) Then Exit Sub
        If Not VerificarOperadoresEnTurno() Then Exit Sub

        Dim datoReturn3 As String
        datoReturn3 = MsgBox("¿Confirme que desea Aumentar Saldo a Favor del Cliente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Aumentar Saldo a Favor")
        If datoReturn3 = vbNo Then Exit Sub 'No
        Dim Moneanext As String
        Dim MontoAumentar As Double

        ' For currencies 1 and 2 the label amount is passed through PriceInDifMoneyUPS with that
        ' currency's collection rate. For currency 0 the lblafavor text is used as is.
        If nop = 1 Then
            Moneanext = Monex1.ToString
            MontoAumentar = PriceInDifMoneyUPS(lblafavor1.Text, DevMonedaValorcambioDeCobroDBL(Moneanext))
        ElseIf nop = 2 Then
            Moneanext = Monex2.ToString
            MontoAumentar = PriceInDifMoneyUPS(lblafavor2.Text, DevMonedaValorcambioDeCobroDBL(Moneanext))
        Else
            Moneanext = Mone.ToString
            MontoAumentar = lblafavor.Text
        End If

        ' The currency ID follows the chosen currency, while the rate argument is always the
        ' collection rate of currency 1, whatever nop is.
        PrepararDocsIngresosNew(2, 1, 0.0, "Ingreso de Saldo a Favor - Clientes en " & Moneanext, "", 0, Main.LblFecaja.Text, 0.0, MontoAumentar, 0.0, 0.0, 0.0, False, Val(lblidcl.Text), txtrif.Text, DevMonedaID(Moneanext), UsuarioEnMemoriaTemporal, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)

    End Sub
    ''' <summary>
    ''' Records an outgoing document that returns balance in credit. It uses the same guards as the
    ''' income path, but the confirmation comes from Seguro(13) leaving HrespA True instead of a
    ''' Yes/No box.
    ''' </summary>
    Public Sub GeneraraEgresoSaldo(ByVal nop As Integer)

        If cmdsalvar.Enabled Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        If Not IsNumeric(lblafavor.Text) Then Exit Sub
        If Not VerificarOperadoresEnTurno() Then Exit Sub

        Seguro(13, "Devolver saldo a favor de: " & txtnombre.Text & "," & txtrif.Text)
        If Not HrespA Then Exit Sub

        Dim Moneanext As String
        Dim MontoAumentar As Double

        ' A zero balance in the selected currency shows a warning and stops before any document is
        ' built. The amount is then derived in the same way as in GeneraraIngresoSaldo.
        If nop = 1 Then
            If lblafavor1.Text = 0 Then MsgBox("¡No hay Saldo a Favor en esta Moneda " & Monex1.ToString & "!", MsgBoxStyle.Exclamation, "No hay Saldo a favor") : Exit Sub
            Moneanext = Monex1.ToString
            MontoAumentar = PriceInDifMoneyUPS(lblafavor1.Text, DevMonedaValorcambioDeCobroDBL(Moneanext))
        ElseIf nop = 2 Then
            If lblafavor2.Text = 0 Then MsgBox("¡No hay Saldo a Favor en esta Moneda " & Monex2.ToString & "!", MsgBoxStyle.Exclamation, "No hay Saldo a favor") : Exit Sub
            Moneanext = Monex2.ToString
            MontoAumentar = PriceInDifMoneyUPS(lblafavor2.Text, DevMonedaValorcambioDeCobroDBL(Moneanext))
        Else
            If lblafavor.Text = 0 Then MsgBox("¡No hay Saldo a Favor en esta Moneda " & Mone.ToString & "!", MsgBoxStyle.Exclamation, "No hay Saldo a favor") : Exit Sub
            Moneanext = Mone.ToString
            MontoAumentar = lblafavor.Text
        End If

        ' MontoAumentar is passed in two argument positions. The currency ID follows the selected
        ' currency, while the rate is that of currency 1.
        PrepararDocsEgresosNew(0, 0, 1, MontoAumentar, "Egreso de Saldo a Favor - Clientes en " & Moneanext, "", "", Main.LblFecaja.Text, 0.0, MontoAumentar, 0.0, 0.0, 0.0, False, Val(lblidcl.Text), txtrif.Text,
                          DevMonedaID(Moneanext), OperadorDiariodeTurno, EstacionDiarioTurno, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)), False)

    End Sub
    Private Sub TldisminuirSaldoEnmoneda_Click(sender As Object, e As EventArgs) Handles tldisminuirSaldoEnmoneda.Click
        GeneraraEgresoSaldo(0)
    End Sub
    Private Sub TldisminuirSaldoEnmoneda1_Click(sender As Object, e As EventArgs) Handles tldisminuirSaldoEnmoneda1.Click
        GeneraraEgresoSaldo(1)
    End Sub
    Private Sub TldisminuirSaldoEnmoneda2_Click(sender As Object, e As EventArgs) Handles tldisminuirSaldoEnmoneda2.Click
        GeneraraEgresoSaldo(2)
    End Sub

    ''' <summary>
    ''' HrespA is cleared before Seguro(68), so only a fresh approval opens Ndebito. The client's
    ''' id, name and RIF are copied into that form before it is shown modally.
    ''' </summary>
    Private Sub Tlndb_Click(sender As Object, e As EventArgs) Handles tlndb.Click
        If cmdsalvar.Enabled Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub

        Dim datoReturn3 As Integer
        datoReturn3 = MsgBox("¿Desea Agregar una Nota de Debito a este Cliente?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Nueva Deuda")
        If datoReturn3 = vbNo Then Exit Sub 'No
        HrespA = False
        Seguro(68, "Crear Nota de Débito a Cliente " & txtnombre.Text & " - " & txtrif.Text)
        If Not HrespA Then Exit Sub

        Ndebito.lblidcl.Text = lblidcl.Text
        Ndebito.txtnombre.Text = txtnombre.Text
        Ndebito.txtrif.Text = txtrif.Text
        Ndebito.ShowDialog()


    End Sub

    ''' <summary>
    ''' Resets the page and item counters, then runs Integral_pag_deuda. maximoTotal becomes the
    ''' last row index of dbcontrolintegral, for example 4 when it has 5 rows. Mode 0 is then
    ''' printed.
    ''' </summary>
    Private Sub DatosDelClienteActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatosDelClienteActualToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        page1 = 1 : ItemsImpresos = 0 : Integral_pag_deuda()
        maximoTotal = dbcontrolintegral.Rows.Count - 1
        ImprimirOrdenes(0)
    End Sub
    ''' <summary>
    ''' Print mode 1. It resets ItemsImpresos and recomputes maximoTotal from dbcontrolintegral in
    ''' the same way as mode 0.
    ''' </summary>
    Private Sub AvisoDeCobroParaClienteActualToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AvisoDeCobroParaClienteActualToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        ItemsImpresos = 0 : Integral_pag_deuda()
        maximoTotal = dbcontrolintegral.Rows.Count - 1
        ImprimirOrdenes(1)
    End Sub
    ''' <summary>
    ''' Modes 3 and 4 reset only the counters and do not run Integral_pag_deuda or set maximoTotal.
    ''' </summary>
    Private Sub ImprimirDatosParaEnvioYoDespachoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImprimirDatosParaEnvioYoDespachoToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        page1 = 1 : ItemsImpresos = 0
        ImprimirOrdenes(3)
    End Sub
    Private Sub ReferenciaComercialToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ReferenciaComercialToolStripMenuItem1.Click
        If cmdsalvar.Enabled Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        page1 = 1 : ItemsImpresos = 0
        ImprimirOrdenes(4)
    End Sub
    ''' <summary>
    ''' These four list reports differ only in the Rep_ClientesAll_List argument (0 all, 1 with
    ''' debt, 2 with balance in credit, 3 with both) and the title. On True, Lreports opens as an
    ''' MDI child of Main with Label1 set to "36".
    ''' </summary>
    Private Sub mnucusall_Click(sender As Object, e As EventArgs) Handles mnucusall.Click
        If cmdsalvar.Enabled Then Exit Sub

        Dim mreport As New ReportsAll
        If mreport.Rep_ClientesAll_List(0) Then
            Lreports.lbltitulor.Text = "Listado de todos los Clientes"
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "36"
            Lreports.Show()
        Else
            MsgBox("Reporte No Encontrado o no existen los datos solicitados para prepararlo", MsgBoxStyle.Exclamation, "No se pudo preparar el Reporte Solicitado")
        End If
    End Sub
    Private Sub mnucuscondeudas_Click(sender As Object, e As EventArgs) Handles mnucuscondeudas.Click
        If cmdsalvar.Enabled Then Exit Sub


        Dim mreport As New ReportsAll
        If mreport.Rep_ClientesAll_List(1) Then
            Lreports.lbltitulor.Text = "Clientes con Deuda"
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "36"
            Lreports.Show()
        Else
            MsgBox("Reporte No Encontrado o no existen los datos solicitados para prepararlo", MsgBoxStyle.Exclamation, "No se pudo preparar el Reporte Solicitado")
        End If
    End Sub
    Private Sub mnucusconsaldoa_Click(sender As Object, e As EventArgs) Handles mnucusconsaldoa.Click
        If cmdsalvar.Enabled Then Exit Sub


        Dim mreport As New ReportsAll
        If mreport.Rep_ClientesAll_List(2) Then
            Lreports.lbltitulor.Text = "Clientes con Saldo a Favor"
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "36"
            Lreports.Show()
        Else
            MsgBox("Reporte No Encontrado o no existen los datos solicitados para prepararlo", MsgBoxStyle.Exclamation, "No se pudo preparar el Reporte Solicitado")
        End If
    End Sub
    Private Sub mnucusdeudaysaldoa_Click(sender As Object, e As EventArgs) Handles mnucusdeudaysaldoa.Click
        If cmdsalvar.Enabled Then Exit Sub


        Dim mreport As New ReportsAll
        If mreport.Rep_ClientesAll_List(3) Then
            Lreports.lbltitulor.Text = "Clientes con Deuda y Saldo a Favor"
            Lreports.MdiParent = Main
            Lreports.Label1.Text = "36"
            Lreports.Show()
        Else
            MsgBox("Reporte No Encontrado o no existen los datos solicitados para prepararlo", MsgBoxStyle.Exclamation, "No se pudo preparar el Reporte Solicitado")
        End If
    End Sub

    ''' <summary>
    ''' The three search-mode items work as a radio group: each handler checks its own item and
    ''' unchecks the other two. Label3 shows the active mode.
    ''' </summary>
    Private Sub RifToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RifToolStripMenuItem.Click
        Label3.Text = "Por " & IDpais.ToString  'EN 0 POR DEFECTO SE APLICA POR RIF  
        RifToolStripMenuItem.Checked = True
        IDToolStripMenuItem.Checked = False
        MembresiaToolStripMenuItem.Checked = False
    End Sub
    Private Sub IDToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IDToolStripMenuItem.Click
        Label3.Text = "Por ID"
        RifToolStripMenuItem.Checked = False
        IDToolStripMenuItem.Checked = True
        MembresiaToolStripMenuItem.Checked = False
    End Sub
    Private Sub MembresiaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MembresiaToolStripMenuItem.Click
        Label3.Text = "Por Membresía"
        RifToolStripMenuItem.Checked = False
        IDToolStripMenuItem.Checked = False
        MembresiaToolStripMenuItem.Checked = True
    End Sub

    ''' <summary>
    ''' Copies the chosen currency name into LblMoneda and sets ContenidofueCambiado so the record
    ''' counts as modified.
    ''' </summary>
    Private Sub Tlmonea_Click(sender As Object, e As EventArgs) Handles tlmonea.Click
        LblMoneda.Text = tlmonea.Text
        ContenidofueCambiado = True
    End Sub
    Private Sub Tlmoneb_Click(sender As Object, e As EventArgs) Handles tlmoneb.Click
        LblMoneda.Text = tlmoneb.Text
        ContenidofueCambiado = True
    End Sub
    ''' <summary>
    ''' Puts the form into advanced edit mode after a Yes answer and a fresh Seguro(5) approval.
    ''' Enabling cmdsalvar then blocks every other handler here that checks it, until the edit is
    ''' saved or cancelled.
    ''' </summary>
    Private Sub PermitirEditarDeudasManualmenteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PermitirEditarDeudasManualmenteToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        If Val(lblidcl.Text) = 0 Then Exit Sub
        Dim datoReturn3 As Integer
        datoReturn3 = MsgBox("¿Desea Realizar una modificación avanzada de la Deuda Total?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Clientes")
        If datoReturn3 = vbNo Then Exit Sub 'No
        HrespA = False
        Seguro(5, "Modificación avanzada al Cliente: " & txtnombre.Text & "," & txtrif.Text)
        If Not HrespA Then Exit Sub
        ' A negative balance in credit is clamped to 0 before the fields are unlocked.
        If lblafavor.Text < 0 Then lblafavor.Text = 0

        Clientes_block(False)
        cmdsalvar.Enabled = True
        cmdcancel.Enabled = True
        Txtsearch.Enabled = False
        ' modiavanced together with Toacc = 1 marks this as a modify operation, as opposed to an
        ' ordinary edit.
        modiavanced = True
        Toacc = 1   'MODIFICAR CLIENTE
        lblinforma.Text = "¡Modificar Cliente!"

        tab2.SelectTab(0)
        txtrif.Focus()
    End Sub

    ''' <summary>
    ''' Rewrites every invoice-type receivable (lidtipodeuda = 0) into the currency
    ''' CuentasEnDivisasShort. It works in two passes: first read all rows and compute the new
    ''' values into Matriz, then send one UPDATE per row. It returns False on a failed connection,
    ''' when there are no rows, or on an exception. It returns True when at least one UPDATE
    ''' succeeds.
    ''' </summary>
    Function EjecutarCambioCuentasDeterminadas() As Boolean

        ' Exit Function here returns the Boolean default, False.
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then Exit Function

        Mydata = New DataTable
        MyCommand.Connection = CoN

        'get tipo 0=Factura
        MyCommand.CommandText = "select * from deudacustomerlist where lidtipodeuda=0"

        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(Mydata)
            Dim kontar As Integer
            Dim ContanItem As Integer
            Dim Total As Integer = Mydata.Rows.Count

            ' With no rows, nothing is updated and the caller shows no success message.
            If Total = 0 Then  'cliente sin movimientos
                CN_Close(CoN)
                Return False
            End If

            ToolStripProgressBar1.Maximum = Total
            ' VB array bounds are inclusive, so this holds Total+1 rows and 7 columns; only rows
            ' 0..Total-1 and columns 0..5 are filled. The columns are: 0 key lyo, 1 debt, 2 paid,
            ' 3 rate, 4 document type, 5 order number. Values are stored as strings and read back
            ' with CDbl, CByte and Val.
            Dim Matriz(Total, 6) As String
            kontar = 0

            For kontar = 0 To Total - 1 'control de Items

                Matriz(kontar, 0) = Val(Mydata.Rows(kontar).Item("lyo").ToString)

                Dim mmoneda As Byte = Val(Mydata.Rows(kontar).Item("lmonedeuda").ToString)
                Dim mtipodoc As Byte = Val(Mydata.Rows(kontar).Item("ltipodoc").ToString)
                Dim mdescrip As String = Mydata.Rows(kontar).Item("lobservaciones").ToString
                Dim mtotaldeuda As Double = Mydata.Rows(kontar).Item("ltotaldeuda").ToString
                Dim mtotalpagado As Double = Mydata.Rows(kontar).Item("ltotalpagado").ToString
                Dim mfecha As String = Mydata.Rows(kontar).Item("lfecha").ToString
                Dim mdocnumber As String = Mydata.Rows(kontar).Item("ldocnumber").ToString
                Dim mpedidodoc As Integer = Val(Mydata.Rows(kontar).Item("lpedidodoc").ToString)
                ' A stored order number of 0 is recovered from the document number, document type
                ' text and date.
                If mpedidodoc = 0 Then 'Recuperar el Número de Factura a partir del documento
                    mpedidodoc = ObtieneNumerodePedido(mdocnumber, DevTipoDocsOficialSTR(mtipodoc), mfecha)
                End If

                'MONEDA BOOLEANA MOVIMIENTO DE FACTURA DE ACUERDO A LA CUENTA-DIVISA
                Dim CambiarNota As Boolean
                CambiarNota = False
                ' Rows in currency 0 keep their amounts and are marked for rate lookup below. Rows
                ' in any other currency are converted with PriceInDifMoneyUPS at currency 1's
                ' collection rate.
                If mmoneda > 0 Then '0=BS
                    'NO PRESENTA CALCULO NECESARIO
                    mtotaldeuda = PriceInDifMoneyUPS(mtotaldeuda, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)))
                    mtotalpagado = PriceInDifMoneyUPS(mtotalpagado, DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1)))
                Else 'Modificar Nota de Credito
                    CambiarNota = True
                End If
                ' The Length > 2 check keeps Substring(0, 3) from throwing. For example, "NT" is
                ' skipped, while "NTE-12" with type 0 gets its type from
                ' DevTipoDocsOficialByte("NTE").
                If mdescrip <> "" Then
                    If mdescrip.Length > 2 Then
                        Dim mNota As String = mdescrip.Substring(0, 3)
                        If mNota = "NTE" And mtipodoc = 0 Then
                            mtipodoc = DevTipoDocsOficialByte(mNota)
                        End If
                    End If
                End If
                'Luego de esta asignación el monto se lleva o trae a la moneda definida, Convirtiendo su Tasa de cambio en 1.0 si es que posee alguna diferente 
                Dim XFac As Double = Mydata.Rows(kontar).Item("ltasacambio").ToString
                ' Defaults to currency 1's collection rate. This is the value stored as the row's
                ' rate unless the lookup below replaces it.
                Dim XFactorDisplay As Double = DevMonedaValorcambioDeCobroDBL(DevMonedaSTR(1))
                ' Amounts are converted down only when the account currency is above 0. With 0,
                ' the amounts from the first step are stored unchanged.
                If CuentasEnDivisasShort > 0 Then
                    'NO EXISTE LA NOTA DE CREDITO QUE DEFINE O CREA EL FACTOR 
                    If CambiarNota Then
                        ' For a currency-0 row with a stored rate of 0, the rate is taken from
                        ' index 1 of the original document's lookup. If that is also 0, the row
                        ' falls back to currency 1's rate. A row with a stored rate of 36.5 skips
                        ' the lookup, is converted with 36.5 and keeps 36.5 as its rate.
                        If XFac = 0 Then 'Buscar la factura Original
                            'Direcciona y devuelve el Factor
                            Dim mreturSetF() As Double = ObtieneTasaCambioDocumentoOriginal(mpedidodoc, mdocnumber, DevTipoDocsOficialSTR(mtipodoc), mfecha)
                            XFac = mreturSetF(1)
                            If XFac = 0 Then
                                XFac = XFactorDisplay
                            End If
                        End If
                        XFactorDisplay = XFac
                    End If
                    mtotaldeuda = PriceInDifMoneyDownS(mtotaldeuda, XFactorDisplay)
                    mtotalpagado = PriceInDifMoneyDownS(mtotalpagado, XFactorDisplay)
                End If

                Matriz(kontar, 1) = mtotaldeuda
                Matriz(kontar, 2) = mtotalpagado
                Matriz(kontar, 3) = XFactorDisplay
                Matriz(kontar, 4) = mtipodoc
                Matriz(kontar, 5) = mpedidodoc


                ToolStripProgressBar1.Value = kontar
            Next

            ' The read connection is closed before the update loop, and all writes go through
            ' CrearVarios.
            CN_Close(CoN)
            kontar = 0
            ContanItem = 0

            Dim Ifclose2 As Boolean = False

            ToolStripProgressBar1.Value = 0
            ToolStripProgressBar1.Maximum = Total
            For kontar = 0 To Total - 1 'control de Items

                Dim NuevoTotal As Double = CDbl(Matriz(kontar, 1))
                Dim NuevoPagado As Double = CDbl(Matriz(kontar, 2))
                Dim NuevoFactor As Double = CDbl(Matriz(kontar, 3))
                Dim NuevoTipoDoc As Byte = CByte(Matriz(kontar, 4))
                ' Each UPDATE sets lmonedeuda to CuentasEnDivisasShort for that row, keyed by lyo.
                ' Amounts and the rate are formatted with PrepararMontosDBLparaDB before
                ' concatenation.
                Dim mCommand As String = "UPDATE deudacustomerlist Set lmonedeuda=" & CuentasEnDivisasShort & ",ltipodoc=" & NuevoTipoDoc & ",ltotaldeuda=" & PrepararMontosDBLparaDB(NuevoTotal) & ",lpedidodoc=" & Val(Matriz(kontar, 5)) & ",ltotalpagado=" & PrepararMontosDBLparaDB(NuevoPagado) & ",ltasacambio=" & PrepararMontosDBLparaDB(NuevoFactor) & " WHERE lyo=" & Val(Matriz(kontar, 0))

                ' A failed update is skipped without a message. The function still returns True if
                ' any other row succeeded, so some rows can end up converted and others not.
                If CrearVarios(mCommand, 1) Then
                    ContanItem = ContanItem + 1 'Conteo de registros
                End If

                ToolStripProgressBar1.Value = kontar
                ' Repaints during the loop so the progress bar moves while the updates run.
                Me.Refresh()
            Next
            ToolStripProgressBar1.Value = 0

            If ContanItem > 0 Then Ifclose2 = True
            Return Ifclose2
        Catch ex As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Shows a warning, then asks for a Yes answer and a Seguro(5) approval before the bulk
    ''' rewrite. The success message appears only when EjecutarCambioCuentasDeterminadas returns
    ''' True; otherwise nothing is shown.
    ''' </summary>
    Private Sub AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AjustarCuentasPorCobrarSegúnMonedaDefinidaToolStripMenuItem.Click
        If cmdsalvar.Enabled Then Exit Sub
        MsgBox("¡Al continuar con esta función se actualizarán todas las cuentas por cobrar a la moneda definida " & DevMonedaSTR(CuentasEnDivisasShort) & "!", MsgBoxStyle.Exclamation, "Cambio de moneda para cuentas por cobrar")

        Dim mdatoReturn As Short
        mdatoReturn = MsgBox("¿Desea implementar estos cambios sobre todas las cuentas por cobrar de los clientes registrados?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Actualización de cuentas por cobrar en todos los clientes")
        If mdatoReturn = vbNo Then Exit Sub

        Seguro(5, "Actualización de Monedas en todas las cuentas por cobrar")
        If Not HrespA Then Exit Sub

        If EjecutarCambioCuentasDeterminadas() Then
            MsgBox("!Cambios realizados Satisfactoriamente¡", MsgBoxStyle.Information, "Cuentas por cobrar en Moneda " & DevMonedaSTR(CuentasEnDivisasShort))
        End If

    End Sub

    ''' <summary>
    ''' Invoice settlement calls FiniquitarApartado with 0; the delivery-note item uses 2.
    ''' </summary>
    Private Sub FacturarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FacturarToolStripMenuItem.Click
        FiniquitarApartado(0)

    End Sub

    Private Sub NotaDeEntregaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NotaDeEntregaToolStripMenuItem.Click
        FiniquitarApartado(2)
    End Sub

    ''' <summary>
    ''' Repricing a layaway item needs at least one Db2 row, a Yes answer and a fresh Seguro(44)
    ''' approval. The selected row slrow2 supplies the price (column 3). TdeudaAjuste opens in mode
    ''' 3 with that price as both the original and the starting value, in the layaway currency
    ''' ApartadosEnDivisasShort.
    ''' </summary>
    Private Sub TlRedefineApartado_Click(sender As Object, e As EventArgs) Handles TlRedefineApartado.Click
        If cmdsalvar.Enabled Then Exit Sub
        If Db2.Rows.Count = 0 Then Exit Sub

        MsgBox("¡Esta opción Redefine el Precio del Item apartado (sin " & IVApais.ToString & ")!", MsgBoxStyle.Information, "Redefinir precio de Item")

        Dim mdatoReturn As Short
        mdatoReturn = MsgBox("¿Desea cambiar el precio del Item seleccionado?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "cambia precio de Item")

        If mdatoReturn = vbNo Then Exit Sub
        HrespA = False
        Seguro(44, "Redefinir Precio de Item apartado")
        If Not HrespA Then Exit Sub

        ' Both buttons stay disabled here; the client is reloaded by FindCliente once the dialog
        ' closes.
        tlremoverItem.Enabled = False
        TlRedefineApartado.Enabled = False

        Dim IidProducto As Integer = Val(Db2.Item(36, slrow2).Value) 'Recuperar ID del producto
        ' The document number sent to the dialog comes from lblrefaparta; non-numeric text gives 0
        ' through Val.
        Dim NumDoc As Integer = Val(lblrefaparta.Text)
        ''abrir form con valores asignados OPCION 5 
        Dim PrecioProd As Double = Db2.Item(3, slrow2).Value
        TdeudaAjuste.SetInfoData(3, NumDoc, "Editar Precio de Item", "Precio original", "Precio a corregir", DevMonedaSTR(ApartadosEnDivisasShort), PrecioProd, PrecioProd, True, False, slrow2)
        TdeudaAjuste.ShowDialog()

        FindCliente(Val(lblidcl.Text), False)
    End Sub

    ''' <summary>
    ''' Opens TdeudaAjuste in mode 4, seeded with the current LblTasaCambioDeuda value, so the
    ''' collection rate applies to all of this client's documents.
    ''' </summary>
    Private Sub TlCambirTasaDivisa_Click(sender As Object, e As EventArgs) Handles TlCambirTasaDivisa.Click 'Cambiar la Conversión a la Tasa de Cobros
        ' Cleared first so an approval left from an earlier action cannot carry over; only
        ' Seguro(105) below setting it True lets it proceed.
        HrespA = False
        If cmdsalvar.Enabled Then Exit Sub
        If DbFact.RowCount = 0 Then Exit Sub
        MsgBox("¡Esta opción ajusta la moneda de calculo de todos los documentos en el modulo, no es un cambio particular ni permanente, solo a efectos de cobros o pagos, no afecta el documento en su moneda original!", MsgBoxStyle.Information, "Cambiar tasa de cobros o pagos")

        Seguro(105, "Ajustar Tasa de Cambio pagos y cobros en documentos del cliente " & txtnombre.Text & "," & txtrif.Text)
        If Not HrespA Then Exit Sub

        TdeudaAjuste.SetInfoData(4, 0, "Establecer tasa cambio Cobro", "Monto Tasa", "Monto Limite", DevMonedaSTR(0), CDbl(LblTasaCambioDeuda.Text), 0.0, False, True, 0)
        TdeudaAjuste.ShowDialog()
        ' If the dialog leaves a non-numeric label, it is reset to the collection rate of Monex1.
        ' The client is then reloaded so its documents are recalculated.
        If Not IsNumeric(LblTasaCambioDeuda.Text) Then LblTasaCambioDeuda.Text = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
        'verificar su tasa sera cero sino es la asignada DbFact refrescar la busqueda

        FindCliente(Val(lblidcl.Text), False)
    End Sub

End Class
