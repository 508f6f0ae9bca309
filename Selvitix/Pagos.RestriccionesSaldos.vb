' Handles checkout rules and helpers for the Pagos payment form: a time-based sale block that
' depends on product flags read from MySQL, two totals of customer credit balances converted from
' up to three currencies, the discount and surcharge dialogs, Enter-key focus chaining through the
' customer fields, and an automated sale run when the form is shown. NoVenderhastaxdias calls
' VerificarRestriccionCompleja, which walks the sales grid and calls ConsultarXProductos for each
' row. The block therefore applies only when some row's product carries the flag. The discount and
' surcharge handlers clear and recompute payments before opening the shared FrmDesc dialog, which
' they configure through its controls before ShowDialog. Many members read and write controls on
' the ventas and Main forms directly.
Imports System.Web.Script.Serialization
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports DPFPShared
Imports DPFPEnrollment
Imports DPFPVerification
Imports SePractico.ComandosVE

Partial Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the dispatch-address dialog only when a client id is set and a dispatch value exists.
    ''' lblidcl.Text is compared numerically, so "0" and "0.0" both stop here.
    ''' </summary>
    Private Sub linksucur_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles linksucur.LinkClicked
        If lblidcl.Text = 0 Then
            Return
        End If
        If lbldespacho.Text = "" Then
            Return
        End If
        DirDespachos.LblDespacho.Text = lbldespacho.Text
        DirDespachos.Text = "Direcciones de despacho"
        DirDespachos.ShowDialog()
    End Sub

    ''' <summary>
    ''' Casts the argument to a DataGridView and scans its rows in order. It returns True at the
    ''' first row whose column 13 is not numerically 1 and whose product code in column 1 has the
    ''' database flag set. Rows marked 1 in column 13 are skipped. An empty grid, or one with no
    ''' flagged product, returns False.
    ''' </summary>
    Public Function VerificarRestriccionCompleja(obji As Object) As Boolean
        Dim dgv As DataGridView = obji
        Dim rows As Short
        VerificarRestriccionCompleja = False
        For rows = 0 To dgv.Rows.Count - 1
            If Val(dgv(13, rows).Value) = 1 Then
            Else
                If ConsultarXProductos(dgv(1, rows).Value) Then
                    VerificarRestriccionCompleja = True
                    Exit For
                End If
            End If
        Next rows

    End Function

    ''' <summary>
    ''' Reads prestinge for one product code and returns True only when the first matching row holds
    ''' a value that Val turns into 1. A failed connection, no row, any other value, or any
    ''' exception during the query returns False. Once the connection is open, every return path
    ''' closes it first.
    ''' </summary>
    Function ConsultarXProductos(bfind As String) As Boolean
        If Not ConectaLe(Ser_localHost, UserDordaBexRoot, PassDordaBexRoot, DBGlobal) Then
            Return False
        End If
        ' MyData is replaced on each call, so rows from an earlier query never affect this result.
        ' MyCommand, MyAdapter and CoN are shared objects that are reused across calls.
        MyData = New DataTable
        MyCommand.Connection = CoN
        'NO LLEVA: (esta_produc="nuevos" OR  "sgi") Porque quiero que sean todos los que tengan conexion con lo que se consulta en el modulo de ventas
        MyCommand.CommandText = "select prestinge FROM productos where pcode=@pcodeprestinge;"
        ' Parameters are cleared before adding, so a parameter left over from an earlier use of
        ' the shared command cannot clash with @pcodeprestinge.
        MyCommand.Parameters.Clear()
        MyCommand.Parameters.AddWithValue("@pcodeprestinge", bfind)
        Try
            MyAdapter.SelectCommand = MyCommand
            MyAdapter.Fill(MyData)
            MyCommand.Parameters.Clear()
            If MyData.Rows.Count > 0 Then
                ''se obtienen los datos desde la bd 
                If Val(MyData.Rows(0).Item("prestinge").ToString) = 1 Then
                    CN_Close(CoN)
                    Return True
                Else
                    CN_Close(CoN)
                    Return False
                End If
            Else
                CN_Close(CoN)
                Return False

            End If
        Catch error2 As Exception
            CN_Close(CoN)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True, which blocks the sale, only when a day limit is configured, the grid holds a
    ''' flagged product, the date text has at least 5 characters, and the register date is not after
    ''' that date plus maximodia_afact days.
    ''' </summary>
    Friend Function NoVenderhastaxdias(ByVal cfecha1 As String) As Boolean
        If maximodia_afact = 0 Then Return False
        If Not VerificarRestriccionCompleja(ventas.db1) Then    'No aplica el chequeo
            Return False
        End If
        ' NotificarVenta is set as soon as the product restriction applies, even if the date check
        ' below then lets the sale through.
        NotificarVenta = True
        If cfecha1.Length < 5 Then Return False
        Try
            Dim fechanow As Date = EformatTime(Main.LblFecaja.Text)
            Dim fechaf As Date = EformatTime(cfecha1)
            ' Example: with maximodia_afact = 30 and both dates at the same time of day, a sale on
            ' day D+30 is still blocked because the comparison is strictly greater, and the first
            ' allowed day is D+31.
            Dim otraF2 As Date = DateAdd(DateInterval.Day, maximodia_afact, fechaf)
            If fechanow > otraF2 Then
            Else
                ' Style 48 is the exclamation icon. The title shows the first date after which
                ' billing is allowed.
                MsgBox("¡No se Puede Facturar a este Cliente hasta no haber cumplido el Plazo de Facturación!", CType(48 + 0, MsgBoxStyle), "Permitido facturar despues del " & CStr(otraF2))
                Return True
            End If
            Return False
        Catch ev As Exception
            'ok se deja continuar por si hay error con lo antes descrito
            Return False
        End Try


    End Function

    Private Sub Txtrifcaja_LostFocus(sender As Object, e As EventArgs) Handles txtrifcaja.LostFocus
        FuncionesEspecialesByCountry()
        localizaA1()
    End Sub

    ''' <summary>
    ''' Builds two totals: the available credit from lblafavorA/B/C and the credit used from
    ''' lblafav1/2/3. The A and 1 values are added as they are; B and 2 are converted with the
    ''' Monex1 collection rate, and C and 3 with the Monex2 rate. Any non-numeric label counts as 0.
    ''' </summary>
    Sub SumaSaldosafav()
        Dim saldo1 As Double = 0.0#
        Dim saldo2 As Double = 0.0#
        Dim saldo3 As Double = 0.0#
        If IsNumeric(lblafavorA.Text) Then
            saldo1 = CDbl(lblafavorA.Text)
        End If
        If IsNumeric(lblafavorB.Text) Then
            saldo2 = PriceInDifMoneyUPS(CDbl(lblafavorB.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
        End If
        If IsNumeric(lblafavorC.Text) Then
            saldo3 = PriceInDifMoneyUPS(CDbl(lblafavorC.Text), DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
        End If
        lbltotalafavor.Text = My_Formati(saldo1 + saldo2 + saldo3, DecTot, 1)

        ' The running values are reset so an amount from the first group cannot carry into the
        ' second when a label there is non-numeric.
        saldo1 = 0.0#
        saldo2 = 0.0#
        saldo3 = 0.0#
        If IsNumeric(lblafav1.Text) Then
            saldo1 = CDbl(lblafav1.Text)
        End If
        If IsNumeric(lblafav2.Text) Then
            saldo2 = PriceInDifMoneyUPS(CDbl(lblafav2.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
        End If
        If IsNumeric(lblafav3.Text) Then
            saldo3 = PriceInDifMoneyUPS(CDbl(lblafav3.Text), DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
        End If
        lblutilizado.Text = My_Formati(saldo1 + saldo2 + saldo3, DecTot, 1)
    End Sub

    Private Sub IncluirGuiaDeDespachoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles IncluirGuiaDeDespachoToolStripMenuItem.Click
        ' Checked state and visibility change together, so the dispatch-guide box is visible only
        ' while it is included.
        If chkguia.CheckState = CheckState.Checked Then
            chkguia.CheckState = CheckState.Unchecked
            chkguia.Visible = False
        Else
            chkguia.CheckState = CheckState.Checked
            chkguia.Visible = True
        End If
    End Sub


    Private Sub Tladjuntar_Click(sender As Object, e As EventArgs) Handles tladjuntar.Click
        Dim dlg As OpenFileDialog = New OpenFileDialog
        dlg.Title = "Adjuntar Archivo para Enviar"
        dlg.Filter = "Todos los archivos (*.*) |*.*"
        Try
            ' The path is cleared first, so cancelling the dialog or an exception leaves no file
            ' attached.
            lbladjuntar.Text = ""
            If dlg.ShowDialog = DialogResult.OK Then
                lbladjuntar.Text = dlg.FileName
            End If
        Catch ex As Exception
            lbladjuntar.Text = ""
        End Try
    End Sub

    Private Sub Txttelcaja_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txttelcaja.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' cmbcontribuye is skipped when it is disabled, for example after
            ' LockClientesAqui(True).
            If cmbcontribuye.Enabled Then
                cmbcontribuye.Focus()
            Else
                txtemail.Focus()
            End If
        End If
    End Sub

    Private Sub cmbidentifica_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbidentifica.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtrifcaja.Focus()
        End If
    End Sub

    Private Sub cmbcontribuye_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cmbcontribuye.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtemail.Focus()
        End If
    End Sub

    Private Sub Txtemail_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtemail.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtotrosmsg.Focus()
        End If
    End Sub

    Private Sub Txtotrosmsg_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtotrosmsg.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If cmbvende.Enabled Then
                cmbvende.Focus()
            Else
                cmbtramsporte.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the surcharge dialog, which requires the Max_ReC permission. When a surcharge
    ''' percentage already exists, the dialog is preloaded with that percentage, its amount and the
    ''' base. Example: subtotal 100, discount 10 and surcharge 5 give a base of 85.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        If Not Max_ReC Then Exit Sub
        ''1ero quitar Pagos actuales
        FrmDesc.Text = "Recargos"
        If CDbl(lblrper.Text) > 0 Then
            FrmDesc.TxtValor.Text = Format(CDbl(lblrper.Text), "0.00")
            FrmDesc.LblMontoFinal.Text = lblrecar.Text
            If IsNumeric(ventas.LBLSUBtotal.Text) Then
                FrmDesc.lblbasecalculo.Text = My_Formati(CDbl(ventas.LBLSUBtotal.Text) - CDbl(ventas.lbldesc.Text) - CDbl(ventas.lblrecarga.Text), DecTot, 0)
            End If

        End If
        ' Payments already entered are cleared and totals recomputed before the dialog opens, so
        ' no payment remains tied to the old amount.
        ClearPagos()
        ClearParametros()
        SumaPagos()
        FrmDesc.ShowDialog()
    End Sub

    ''' <summary>
    ''' Enforces the order and permissions for a global discount. It is refused when a surcharge
    ''' exists, or when per-product discounts exist and SiDctoGlobalSobreDcTOUni is set. The user
    ''' may switch to a coupon instead. MdescU requires authorization, and a Max_des of 0 disables
    ''' discounts entirely.
    ''' </summary>
    Private Sub BtnDescuento_Click(sender As Object, e As EventArgs) Handles BtnDescuento.Click
        If CDbl(lblrecar.Text) > 0 Then
            MsgBox("¡El descuento debe ir antes del recargo!", CType(48 + 0, MsgBoxStyle), "Descuento antes del recargo")
            Return
        End If
        If SiDctoGlobalSobreDcTOUni Then
            If CDbl(ventas.lbldesproTot.Text) > 0 Then
                MsgBox("¡No esta permitido aplicar un descuento Global sobre una venta con descuento por productos ya aplicado!", CType(48 + 0, MsgBoxStyle), "Ya existe un descuento por productos en la venta")
                Exit Sub
            End If
        End If
        If YesCupon Then
            If CType(MsgBox("¿Desea Aplicar un Cupón de Descuento?", CType(vbYesNo + vbQuestion, MsgBoxStyle), "Cupones de Descuentos"), MsgBoxResult) = vbYes Then
                ClearPagos()
                ClearParametros()
                SumaPagos()
                CuponOferAction.ShowDialog()
                Exit Sub
            End If


        End If
        If MdescU Then
            ' HrespA is reset before Seguro, so only an approval produced by this call lets the
            ' discount continue.
            HrespA = False
            Seguro(41, "")
            If Not HrespA Then Exit Sub
        End If
        If Max_des > 0 Then
            ClearPagos()
            ClearParametros()
            SumaPagos()
            FrmDesc.Text = "Descuentos"
            FrmDesc.lblbasecalculo.Text = ventas.LBLSUBtotal.Text
            If CDbl(lblprd.Text) > 0 Then
                FrmDesc.TxtValor.Text = Format(CDbl(lblprd.Text), "0.00")
                FrmDesc.LblMontoFinal.Text = lbldesc1.Text
            End If
            FrmDesc.ShowDialog()
        Else
            MsgBox("¡Los descuentos han sido deshabilitados!", CType(48 + 0, MsgBoxStyle), "Porcentaje de descuento = 0")
        End If
    End Sub

    Private Sub btnretiroefectivo_Click(sender As Object, e As EventArgs) Handles btnretiroefectivo.Click
        If lbltipodevenTa.Text <> "Venta de Contado" Then
            MsgBox("¡Función Disponible solo en pagos de Contado", CType(48 + 0, MsgBoxStyle), "No Disponible")
            Exit Sub
        End If
        ' Only cash sales reach this point. The current cash-advance amount from lblavanceef is
        ' passed to the payment dialog before it is shown.
        checkpaid.GetInfoPaid(5, 0, False, "", CDbl(lblavanceef.Text), "Retiro de Efectivo", 0)
        checkpaid.ShowDialog()
    End Sub

    Private Sub btnmoredata_Click(sender As Object, e As EventArgs) Handles btnmoredata.Click
        If MyCodeCountry <> 170 Then
            Exit Sub
        End If
        completardatos.Text = "Definir Datos extras"
        completardatos.lblaq.Text = lblextradatos.Text
        completardatos.ShowDialog()
    End Sub

    ''' <summary>
    ''' The three labels are blanked first, so they stay empty when PvpEnOtraMOneda is off. When it
    ''' is on, they show the final, paid and change amounts converted into Monex1.
    ''' </summary>
    Private Sub InformaCambioOtrasMonedas()
        Label1.Text = ""
        Label43.Text = ""
        Label50.Text = ""

        If PvpEnOtraMOneda Then

            Label1.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lblfinal.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
            Label43.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lblpagado.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
            Label50.Text = Monex1.ToString & " " & My_Formati(PriceInDifMoneyDownS(CDbl(lblcambio.Text), DevMonedaValorcambioDeCobroDBL(Monex1.ToString)), DecTot, 1)
        End If
    End Sub

    Private Sub NotaDeEntregaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuntesi.Click
        ' Style 32 + 4 is a question icon with Yes/No buttons. Only No cancels; any other result
        ' calls FacturarLegal(2).
        Select Case CType(MsgBox("¿Desea Emitir una nota de Entrega y postergar la facturación?", CType(32 + 4, MsgBoxStyle), "Facturación Postergada"), MsgBoxResult)
            Case MsgBoxResult.No
            Case Else
                FacturarLegal(2)
        End Select
    End Sub

    Private Sub Txtrifcaja_TextChanged(sender As Object, e As EventArgs) Handles txtrifcaja.TextChanged
        ' Only typing, while the box has focus, marks the client as edited. Programmatic fills of
        ' txtrifcaja do not set Sieditar.
        If Not txtrifcaja.Focused Then Exit Sub
        Sieditar = True
    End Sub

    ''' <summary>
    ''' Passing True makes the text boxes read-only and disables the three combos; passing False
    ''' does the reverse. The combos' Enabled value is always the inverse of the argument.
    ''' </summary>
    Public Sub LockClientesAqui(ByVal falsep As Boolean)
        txtnombrecaja.ReadOnly = falsep
        txtdircaja.ReadOnly = falsep
        txtemail.ReadOnly = falsep
        txttelcaja.ReadOnly = falsep
        If falsep Then
            falsep = False
        Else
            falsep = True 'agregado
        End If
        cmbcontribuye.Enabled = falsep
        cmbidentifica.Enabled = falsep
        cmbjuridica.Enabled = falsep
    End Sub

    Private Sub chkcalcularigt_CheckedChanged(sender As Object, e As EventArgs) Handles chkcalcularigt.CheckedChanged
        ' The focus check means only a user click recomputes IGTF, not code that sets Checked.
        If Not chkcalcularigt.Focused Then Exit Sub
        CheckIGTF()
    End Sub

    ''' <summary>
    ''' Sets each listed label to "0" when its text is not numeric, so later CDbl calls on these
    ''' labels cannot fail on bad text.
    ''' </summary>
    Sub RepararValoresNumericos()
        If Not IsNumeric(lblsub.Text) Then
            lblsub.Text = 0
        End If
        If Not IsNumeric(lblfinal.Text) Then
            lblfinal.Text = 0
        End If
        If Not IsNumeric(ventas.lbldpor.Text) Then
            ventas.lbldpor.Text = 0
        End If
        If Not IsNumeric(ventas.lbldesc.Text) Then
            ventas.lbldesc.Text = 0
        End If
        If Not IsNumeric(ventas.lblprr.Text) Then
            ventas.lblprr.Text = 0
        End If
        If Not IsNumeric(ventas.lblrecarga.Text) Then
            ventas.lblrecarga.Text = 0
        End If
        If Not IsNumeric(ventas.lblb1.Text) Then
            ventas.lblb1.Text = 0
        End If
        If Not IsNumeric(ventas.lblb2.Text) Then
            ventas.lblb2.Text = 0
        End If
        If Not IsNumeric(ventas.lblb3.Text) Then
            ventas.lblb3.Text = 0
        End If
        If Not IsNumeric(ventas.lblb4.Text) Then
            ventas.lblb4.Text = 0
        End If
        If Not IsNumeric(ventas.lblex.Text) Then
            ventas.lblex.Text = 0
        End If
        If Not IsNumeric(ventas.lbli1.Text) Then
            ventas.lbli1.Text = 0
        End If
        If Not IsNumeric(ventas.lbli2.Text) Then
            ventas.lbli2.Text = 0
        End If
        If Not IsNumeric(ventas.lbli3.Text) Then
            ventas.lbli3.Text = 0
        End If
    End Sub

    Private Sub Pagos_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' When ModoRobot is 1, runs a full sale without input: it selects cash, loads client "1",
        ' fills a test name if none was found, repaints, and then triggers invoicing.
        If ModoRobot = 1 Then
            btncash.PerformClick()
            PagosClienteAqui("1", 1)
            If txtnombrecaja.Text = "" Then
                txtrifcaja.Text = "1"
                txtnombrecaja.Text = "Prueba de DordaBex Robot"
                Me.Refresh()
            End If

            FacturarToolStripMenuItem.PerformClick()
        End If
    End Sub


End Class
