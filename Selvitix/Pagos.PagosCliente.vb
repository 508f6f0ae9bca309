' Looks up a customer for a sales checkout, copies the record into the payment form, and works out
' a 3% IGTF surcharge on the sale. PagosClienteAqui gets a pipe-delimited record from
' ObtenerDatosdeClientes, spreads its fields into controls, computes the remaining credit and
' enables or disables the form by customer status. When the lookup fails, LimpiarClientes resets
' those same controls. Pagos_Load sets up the country-specific combos first and only then reloads
' any customer already set in lblidcl. CheckIGTF writes surcharge totals, and both close paths can
' zero the IGTF value on the sales form and re-run its totals.
Imports MySql.Data.MySqlClient
Imports System.Data.Odbc
Partial Friend Class Pagos
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zeroes the IGTF value on the sales form and re-runs its totals before closing, so the sale
    ''' total is recalculated without a surcharge from this form.
    ''' </summary>
    Private Sub RegresarAVentasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegresarAVentasToolStripMenuItem.Click
        ventas.lbligtf.Text = 0
        ventas.AutosumaFac()
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' bfind is the lookup key, and op is passed unchanged to ObtenerDatosdeClientes; an empty key
    ''' returns without touching the form. An empty result clears and unlocks the customer fields,
    ''' and a found record fills and locks them. Any exception clears and unlocks the fields and
    ''' shows its message in lblinforma.
    ''' </summary>
    Friend Sub PagosClienteAqui(ByVal bfind As String, ByVal op As Integer)
        If bfind = "" Then Exit Sub
        Try
            Dim Result As String = ObtenerDatosdeClientes(bfind, op)
            If Result = "" Then
                LimpiarClientes()
                LockClientesAqui(False)
            Else
                ' The message uses the RIF text as it stands before the record overwrites it, cut
                ' to its first 10 characters.
                lblinforma.Text = "¡Encontrado (" & Strings.Left(txtrifcaja.Text, 10) & " ...!)"
                ' Fields are read by position up to index 25, so a record with fewer than 26 parts
                ' throws when a missing index is read and ends in the Catch branch.
                Dim datas = Split(Result, "|")
                lblidcl.Text = Val(datas(0))
                txtnombrecaja.Text = datas(1)
                txtrifcaja.Text = datas(2)
                txtdircaja.Text = datas(3)
                txttelcaja.Text = datas(4)
                txtemail.Text = datas(5)

                ' A non-numeric amount field stays 0 instead of throwing; for example, an empty
                ' field 6 leaves the debt at 0.
                Dim mdeu, mtenemos, mtengoplus, mconsigna, mventas, mextradat1 As Double
                mdeu = 0 : mtenemos = 0 : mtengoplus = 0 : mconsigna = 0 : mventas = 0 : mextradat1 = 0
                If IsNumeric(datas(6)) Then mdeu = datas(6)
                If IsNumeric(datas(7)) Then mtenemos = datas(7)
                If IsNumeric(datas(8)) Then mventas = datas(8)
                If IsNumeric(datas(16)) Then mconsigna = datas(16)
                If IsNumeric(datas(24)) Then mtengoplus = datas(24)
                If IsNumeric(datas(25)) Then mextradat1 = datas(25)

                lbldeuda1.Text = mdeu
                lblafavorA.Text = mtenemos
                lblafavorB.Text = mtengoplus
                lblafavorC.Text = mextradat1
                lblconsigna.Text = mconsigna

                ' The numeric codes in fields 9 to 11 become display text; Val turns a non-numeric
                ' code into 0.
                cmbjuridica.Text = DevJuridicoSTR(Val(datas(9)))
                cmbidentifica.Text = DevIdentificaSTR(Val(datas(10)))
                cmbcontribuye.Text = DevContribuyeSTR(Val(datas(11)))

                SumaSaldosafav()
                ' The label text is compared as a number, so the credit button is enabled only
                ' when the total credit from SumaSaldosafav is above zero.
                If lbltotalafavor.Text > 0 Then
                    btnsaldo.Enabled = True
                Else
                    btnsaldo.Enabled = False
                End If
                lblultimafecha.Text = datas(17)
                lblagente.Text = Val(datas(18))
                lblsiniva.Text = Val(datas(13))
                lblfechabloq.Text = datas(14)
                ' The marker text "Vacio Total" in field 14 is shown as no block date.
                If lblfechabloq.Text = "Vacio Total" Then lblfechabloq.Text = ""
                lbldespacho.Text = datas(15)
                ' A dispatch value longer than four characters enables the dispatch link; shorter
                ' values, including empty, leave it disabled and labelled "Otros".
                If lbldespacho.Text.Length > 4 Then
                    linksucur.Enabled = True
                    linksucur.Text = "Despachar"
                Else
                    linksucur.Enabled = False
                    linksucur.Text = "Otros"
                End If
                ' The seller from fields 19 and 20 is locked in only when field 21 is 1, field 19
                ' is positive and LovenDen is set; field 19 "7" with field 20 " North " shows
                ' "7-North".
                If Val(datas(21)) = 1 And Val(datas(19)) > 0 Then
                    'verifica si esta activo cobro e identifica al vendedor
                    If LovenDen Then
                        lblidvende.Text = Val(datas(19))
                        cmbvende.Text = Val(datas(19)) & "-" & Trim(datas(20))
                        cmbvende.Enabled = False
                    End If
                End If
                'limite
                Dim mlimite As Double = mventas
                If mlimite > 0 Then
                    If IlimiteCredit = 2 Then
                        mlimite = PriceInDifMoneyUPS(mlimite, DevMonedaValorcambioDeCobroDBL(Monex1.ToString))
                    ElseIf IlimiteCredit = 3 Then
                        mlimite = PriceInDifMoneyUPS(mlimite, DevMonedaValorcambioDeCobroDBL(Monex2.ToString))
                    End If
                End If
                ' Shows the limit minus the debt: a limit of 500 with a debt of 120 shows 380, and
                ' a debt above the limit gives a negative figure.
                lbllimite.Text = My_Formati(mlimite - mdeu, DecTot, 0)
                ' Status 0 disables the menu, Button1 and the discount button and starts Timer1.
                ' Any other status re-enables them and stops the timer, and a positive field 22
                ' then shows the overdue-documents warning.
                Dim status As Integer = Val(datas(12))
                If status = 0 Then
                    lblstatus.Text = "¡Cliente Inactivo!"
                    MenuStrip1.Enabled = False
                    Button1.Enabled = False
                    BtnDescuento.Enabled = False
                    Timer1.Enabled = True
                Else
                    lblstatus.Text = ""
                    MenuStrip1.Enabled = True
                    Button1.Enabled = True
                    BtnDescuento.Enabled = True
                    Timer1.Enabled = False
                    lblstatus.ForeColor = Color.Red
                    If Val(datas(22)) > 0 Then
                        lblstatus.Text = "¡Cliente con DOC Vencidos!"
                        lblstatus.ForeColor = Color.Red
                    End If
                End If
                lblextradatos.Text = datas(23)
                ' Runs after txtrifcaja is filled, because it sets the legal-person combo from the
                ' length of the RIF.
                FuncionesEspecialesByCountry()
                LockClientesAqui(True)
            End If
        Catch ex As Exception
            LimpiarClientes()
            LockClientesAqui(False)
            lblinforma.Text = ex.Message
        End Try
    End Sub
    ''' <summary>
    ''' Resets the customer area to blanks and zeros. The RIF box is left as it is, so the searched
    ''' key stays visible. The legal, identification and taxpayer combos get the code-0 default only
    ''' when they are empty. SumaPagos runs last so the payment totals reflect the cleared credit
    ''' labels.
    ''' </summary>
    Private Sub LimpiarClientes()
        lblinforma.Text = ""
        lblidcl.Text = 0
        txtnombrecaja.Clear()
        txtdircaja.Clear()
        txttelcaja.Clear()
        txtemail.Clear()
        lbldeuda1.Text = 0
        lblconsigna.Text = 0
        lblafavorA.Text = 0
        lblafavorB.Text = 0
        lblafavorC.Text = 0
        SumaSaldosafav()
        btnsaldo.Enabled = False
        lbllimite.Text = 0
        lblultimafecha.Text = ""
        If cmbjuridica.Text = "" Then cmbjuridica.Text = DevJuridicoSTR(0)
        If cmbidentifica.Text = "" Then cmbidentifica.Text = DevIdentificaSTR(0)
        If cmbcontribuye.Text = "" Then cmbcontribuye.Text = DevContribuyeSTR(0)
        lblagente.Text = 0
        lblsiniva.Text = 0
        lblfechabloq.Text = ""
        lbldespacho.Text = "" : linksucur.Enabled = False : linksucur.Text = "Otros"
        lblstatus.Text = ""
        ' The seller combo can be edited only when LovenDen is set.
        If LovenDen Then cmbvende.Enabled = True Else cmbvende.Enabled = False
        lblextradatos.Text = ""
        lblafav1.Text = 0 : lblafav2.Text = 0 : lblafav3.Text = 0
        lblutilizado.Text = 0
        SumaPagos()
    End Sub
    ''' <summary>
    ''' Acts only when IsAgenteRetIva is set and MyCodeCountry is 862. It first zeroes the base and
    ''' tax and resets lblfinal to the sale total. For a cash sale, the paid amount is lblespecial
    ''' plus lblinternacional. For any other sale, it continues only if chkcalcularigt is checked,
    ''' and it uses the whole total.
    ''' </summary>
    Friend Sub CheckIGTF()
        If IsAgenteRetIva And MyCodeCountry = 862 Then
            lblcaligtf.Text = My_Formati(0, DecTot, 1)
            lbltotigtf.Text = My_Formati(0, DecTot, 1)
            lblfinal.Text = ventas.Lbltotalventa.Text
            'buscamos el total de pagos
            Dim xTotPagos As Double = 0
            Dim xtipo As Short = 0
            xTotPagos = CDbl(lblespecial.Text) + CDbl(lblinternacional.Text)
            If lbltipodevenTa.Text = "Venta de Contado" Then
                ' xtipo 1 marks a cash sale paid by multiple means, where only the paid part is
                ' taxed.
                If rbmultiple.Checked And lbltipodevenTa.Text = "Venta de Contado" Then
                    xtipo = 1
                End If
            Else
                If chkcalcularigt.CheckState = CheckState.Unchecked Then Exit Sub
                xTotPagos = lblfinal.Text
            End If

            ' With nothing paid, the zeroed values stay and InformaCambioOtrasMonedas is not
            ' called.
            If xTotPagos = 0 Then Exit Sub
            lblcaligtf.Text = My_Formati(lblfinal.Text, DecTot, 1)
            lbltotigtf.Text = My_Formati(0, DecTot, 1)

            Dim mTotBase As Double = lblcaligtf.Text
            Dim mporcent As Double = 3
            ' Taxes the smaller of the paid amount and the total. With a total of 1000 and 400
            ' paid, the base is 400, the tax 12 and the final amount 1012. A payment of 1500 is
            ' capped at 1000, giving a tax of 30.
            If xtipo = 1 Then
                Dim xTotal As Double = xTotPagos
                If xTotPagos > mTotBase Then xTotal = mTotBase
                Dim mTotBaseb As Double = xTotal
                If mTotBaseb < 0 Then mTotBaseb = 0
                lblcaligtf.Text = My_Formati(mTotBaseb, DecTot, 1)
                lbltotigtf.Text = My_Formati(mTotBaseb * mporcent / 100, DecTot, 1)
                lblfinal.Text = My_Formati(CDbl(ventas.Lbltotalventa.Text) + CDbl(lbltotigtf.Text), DecTot, 1)
            Else
                lblcaligtf.Text = My_Formati(ventas.Lbltotalventa.Text, DecTot, 1)
                lbltotigtf.Text = My_Formati(mTotBase * mporcent / 100, DecTot, 1)
                lblfinal.Text = My_Formati(CDbl(ventas.Lbltotalventa.Text) + CDbl(lbltotigtf.Text), DecTot, 1)
            End If
            InformaCambioOtrasMonedas()
        End If
    End Sub
    ''' <summary>
    ''' Steps run in order: payments and parameters are cleared, the currency mode is read from the
    ''' sales menu, and the country combos are filled. Only then is a preselected customer (lblidcl
    ''' above 0) reloaded, so its record texts replace the defaults.
    ''' </summary>
    Private Sub Pagos_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Panel6.BackColor = MyColorDordaBex
        Label20.BackColor = MyColorDordaBex
        lblinforma.BackColor = MyColorDordaBex

        If PermiteNTE Then mnuntesi.Visible = True

        ClearPagos()
        ClearParametros()

        BtnDescuento.Text = "Descuentos"
        If YesCupon Then
            BtnDescuento.Text = "Cupon/Dctos"
        End If

        Label40.Text = "Total Pagado " & Mone.ToString
        lbldetcambio.Text = "Total Cambio " & Mone.ToString
        Label6.Text = Mone.ToString
        If ventas.EnMonedaAToolStripMenuItem.Checked = True Then
            LaTipoMone = 1
        End If
        ' This test runs after the A test, so B wins when both are checked; when neither is
        ' checked, LaTipoMone keeps its previous value.
        If ventas.EnMonedaBToolStripMenuItem.Checked = True Then
            LaTipoMone = 2
        End If
        lblmonedaNTE.Text = DevMonedaSTR(LaTipoMone)
        lblfechae.Text = Main.LblFecaja.Text
        lblfechavence.Text = Main.LblFecaja.Text

        lblinforma.Text = ""
        lblstatus.Text = ""
        ' The control-number combo is enabled only when exigecontrolN is set and Pfiscal is not.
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

        If GuiaObli Then
            chkguia.Visible = True
            chkguia.Checked = True
        Else
            chkguia.Visible = False
        End If
        If lremotaBool = True Then
            chkremota.Visible = True 'habilitar retirar mercancia
            chkremota.Checked = True
        Else
            chkremota.Visible = False 'deshabilitar
        End If
        Call IniciarTransporte()

        Me.Location = New Point(15, 15)
        cmbjuridica.Enabled = True
        cmbjuridica.Items.Clear()
        cmbjuridica.Items.Add("Persona Natural")
        cmbjuridica.Items.Add("Persona Jurídica")
        cmbjuridica.Text = "Persona Natural"
        cmbidentifica.Enabled = False
        cmbidentifica.Items.Clear()
        cmbidentifica.Text = ""
        cmbcontribuye.Enabled = False
        cmbcontribuye.Items.Clear()
        cmbcontribuye.Text = ""
        btnmoredata.Enabled = False

        ' Codes 170, 32, 218 and 862 each get their own identification and taxpayer setup; any
        ' other code fixes identification to IDpais.
        If MyCodeCountry = 170 Then
            btnmoredata.Enabled = True
            cmbidentifica.Enabled = True
            Dim recargaCol As New Datas_COL
            recargaCol.Listar_Identificacion(cmbidentifica)

            cmbcontribuye.Enabled = True
            cmbcontribuye.Items.Add("Simplificado")
            cmbcontribuye.Items.Add("Común")
            cmbcontribuye.Text = "Simplificado"
            If UsingDigInvoice = True Then
                tladjuntar.Enabled = True
            End If
        ElseIf MyCodeCountry = 32 Then
            cmbcontribuye.Enabled = True
            cmbcontribuye.Items.Add("I = Responsable Inscripto")
            cmbcontribuye.Items.Add("N = No Responsable")
            cmbcontribuye.Items.Add("M = Monotributista")
            cmbcontribuye.Items.Add("E = Exento")
            cmbcontribuye.Items.Add("F = Consumidor Final")
            cmbcontribuye.Items.Add("T = Monotributista Social")
            cmbcontribuye.Items.Add("P = Monotributo Trabajador Independiente Promovido")
            cmbcontribuye.Items.Add("U = No Categorizado")
            cmbidentifica.Items.Add(IDpais.ToString)
            cmbidentifica.Text = IDpais.ToString
        ElseIf MyCodeCountry = 218 Then
            btnmoredata.Enabled = True
            cmbidentifica.Enabled = True
            Dim recargaCol As New Datas_ECU
            recargaCol.Listar_Identificacion(cmbidentifica)

            cmbcontribuye.Enabled = True
            cmbcontribuye.Items.Add("Simplificado")
            cmbcontribuye.Items.Add("Común")
            cmbcontribuye.Text = "Simplificado"
            If UsingDigInvoice = True Then
                tladjuntar.Enabled = True
            End If
        ElseIf MyCodeCountry = 862 Then
            cmbidentifica.Enabled = True
            cmbidentifica.Items.Add(IDpais.ToString)
            cmbidentifica.Items.Add("Cédula")
            cmbidentifica.Items.Add("Pasaporte")
            cmbidentifica.Text = IDpais.ToString
            PnlIGTF.Visible = True
            chkcalcularigt.Visible = True
        Else
            cmbidentifica.Enabled = False
            cmbidentifica.Items.Add(IDpais.ToString)
            cmbidentifica.Text = IDpais.ToString
        End If

        ' A preset seller id locks the combo to that seller's text. If RellenarVendedorSTR returns
        ' empty, every statement after Then on that line runs: the id resets to 0, the list
        ' reloads and the combo is enabled.
        If LovenDen = True Then
            If Val(lblidvende.Text) > 0 Then
                cmbvende.Enabled = False
                cmbvende.Text = RellenarVendedorSTR(Val(lblidvende.Text))
                If cmbvende.Text = "" Then lblidvende.Text = 0 : Call Llamarvende() : cmbvende.Enabled = True
            Else
                cmbvende.Enabled = True
                Call Llamarvende()
            End If
        End If

        If Val(lblidcl.Text) > 0 Then PagosClienteAqui(lblidcl.Text, 0)
        ' Tag "x1" overrides the seller set above with the multiple-sellers text and locks the
        ' combo.
        If lblidvende.Tag = "x1" Then
            cmbvende.Enabled = False : cmbvende.Text = "0-Multiples Vendedores"
        End If

        Call RellenarBotonesText()
        CargarProfilePagos(LosMediosCobros.ToString)

        ' SienlaceVpos is set to 1 only when YesVpos is positive; otherwise it keeps its value.
        If YesVpos > 0 Then SienlaceVpos = 1

    End Sub
    Private Sub Pagos_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Only a nonzero IGTF total triggers the reset on the sales form; the customer text boxes
        ' are blanked in either case.
        If lbltotigtf.Text <> 0 Then
            ventas.lbligtf.Text = 0
            ventas.AutosumaFac()
        End If
        txtrifcaja.Text = Nothing
        txtnombrecaja.Text = Nothing
        txtdircaja.Text = Nothing
        txttelcaja.Text = Nothing
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' For code 862, strips dashes and dots from the RIF. More than 9 characters means a legal
    ''' person: "J-12345678-9" becomes 10 characters, Jurídica, while "12.345.678" becomes 8,
    ''' Natural.
    ''' </summary>
    Public Sub FuncionesEspecialesByCountry()
        'correcion de persona juridica
        If MyCodeCountry = 862 Then
            Dim rifaux As String = Replace(Replace(txtrifcaja.Text, "-", ""), ".", "")
            If Len(rifaux) > 9 Then
                cmbjuridica.Text = "Persona Jurídica"
            Else
                cmbjuridica.Text = "Persona Natural"
            End If
        End If
    End Sub
End Class
