' Computes and shows the totals of a credit note or annulment held in the Db2 grid, and runs the
' form's load, close and apply steps. AutosumaNotaCredito walks the Db2 rows into per-tax bases,
' split in two sets by the column-27 flag. It then applies the global discount and surcharge read
' from labels, derives taxes, IGTF and totals, and writes them all to labels. Emisiones_Load makes
' the form editable or read-only based on document type, digital-invoice state and returned
' quantities. btnAplicar_Click checks the day, the operators and the control number, asks for a
' reason through TextoGeneral, then passes to NCREDITOLegal or AnulacionesLocales, which empties
' DbPagos so that Emisiones_FormClosing lets the close go ahead.
Imports MySql.Data.MySqlClient

Partial Public Class Emisiones
    Inherits System.Windows.Forms.Form

    'Notas de Credito Devoluciones
    Friend Sub AutosumaNotaCredito()
        ' There are two parallel sets of accumulators: the names without T collect rows whose
        ' column 27 is not 1, and the names ending in T (base1t, Base2t and so on) collect rows
        ' where it is 1. Both sets are discounted, surcharged and taxed the same way and are added
        ' into one final total.
        Dim i As Short
        Dim NroProD As Integer
        Dim Base1, Base2, Base3, BaseIX, BaseIVBGobern, baseexet As Double
        Dim base1t, Base2t, Base3t, baseIXt, baseexetT As Double
        Dim imp1, imp2, imp3 As Double
        Dim imp1t, imp2t, imp3t As Double
        Dim DesproG1, DesproG2, DesproG3, DesproG4, DesproG5, DesproG6 As Double
        Dim DesproG1T, DesproG2T, DesproG3T, DesproG4T, DesproG5T As Double
        Dim DesproM1, DesproM2, DesproM3, DesproM4, DesproM5, DesproM6 As Double
        Dim DesproM1T, DesproM2T, DesproM3T, DesproM4T, DesproM5T As Double
        Dim CFlex, TotalCantidadArticulos As Double
        Dim DesproTot, ComporMonePagP2 As Double

        ' Both flags are reset on every run so values from an earlier recalculation do not carry
        ' over; only PREPARAsERIAL can be set again inside the loop.
        PREPARAsERIAL = False
        MultiplesVendedores = False

        NroProD = 0
        ' Per row, column 3 is multiplied by column 0, which is also summed as the article count.
        ' Column 16 is a line discount percent, column 5 names the tax, column 27 picks the T set,
        ' and columns 11 and 30 feed CFlex and row colouring. Non-numeric cells in these columns
        ' count as 0.
        For i = 0 To Db2.Rows.Count - 1
            Dim cant, cantfrac, Dpro As Double
            Dim vv As Boolean
            Dim subtotaldet, pvpMulti As Double
            cant = 0
            cantfrac = 0
            Dpro = 0
            vv = False
            pvpMulti = 0
            If IsNumeric(Db2.Item(3, i).Value) Then
                cant = Db2.Item(3, i).Value
            End If
            If IsNumeric(Db2.Item(0, i).Value) Then
                cantfrac = Db2.Item(0, i).Value
            End If
            If IsNumeric(Db2.Item(30, i).Value) Then
                pvpMulti = Db2.Item(30, i).Value
            End If
            If IsNumeric(Db2.Item(16, i).Value) Then
                Dpro = Db2.Item(16, i).Value
                ' Only a positive discount counts toward NroProD, which is later shown in
                ' lbldespro1 as the number of discounted lines.
                If Dpro > 0 Then
                    NroProD = NroProD + 1

                End If
            End If


            ' Example: column 3 = 100, Dpro = 10 and column 0 = 2 give DpreDet 10, cant 90 and
            ' subtotaldet 180. If column 4 holds 200, DesproTot grows by 20. Every step goes
            ' through My_Formati with DecTot, so the sums are built from those values.
            Dim DpreDet As Double = My_Formati((cant * Dpro / 100), DecTot, 0)
            cant = My_Formati((cant - DpreDet), DecTot, 0)
            subtotaldet = My_Formati((cant * cantfrac), DecTot, 0)
            ' Unlike the other cells, column 4 is not checked with IsNumeric; CDbl raises an error
            ' if it is empty or non-numeric.
            DesproTot = DesproTot + My_Formati(CDbl(Db2.Item(4, i).Value) - subtotaldet, DecTot, 0)

            If Val(Db2.Item(27, i).Value) = 1 Then
                vv = True
            End If

            ' Column 5 is matched against tax names 1 to 4 and 10; anything else, including an
            ' empty cell, goes to the exempt base. Case 10 ignores vv and has no T counterpart.
            Select Case Db2.Item(5, i).Value
                Case DevTaxNameSTR(1)
                    If vv Then
                        base1t = base1t + subtotaldet
                    Else
                        Base1 = Base1 + subtotaldet
                    End If
                Case DevTaxNameSTR(2)
                    If vv Then
                        Base2t = Base2t + subtotaldet
                    Else
                        Base2 = Base2 + subtotaldet
                    End If
                Case DevTaxNameSTR(3)
                    If vv Then
                        Base3t = Base3t + subtotaldet
                    Else
                        Base3 = Base3 + subtotaldet
                    End If
                Case DevTaxNameSTR(4)
                    If vv Then
                        baseIXt = baseIXt + subtotaldet
                    Else
                        BaseIX = BaseIX + subtotaldet
                    End If
                Case DevTaxNameSTR(10)
                    BaseIVBGobern = BaseIVBGobern + subtotaldet
                Case Else
                    If vv Then
                        baseexetT = baseexetT + subtotaldet
                    Else
                        baseexet = baseexet + subtotaldet
                    End If
            End Select

            Dim CantNoFrac As Double = 0
            If IsNumeric(Db2.Item(0, i).Value) Then
                CantNoFrac = Db2.Item(0, i).Value
            End If
            TotalCantidadArticulos = TotalCantidadArticulos + CantNoFrac

            Dim CantFlexible As Double = 0
            If IsNumeric(Db2.Item(11, i).Value) Then
                CantFlexible = Db2.Item(11, i).Value
            End If

            ' CFlex adds column 11 times column 0 for each row; for example, 1.5 and 4 add 6. The
            ' result is shown in Label76.
            CFlex = CFlex + (CantFlexible * CantNoFrac)
            ComporMonePagP2 = ComporMonePagP2 + pvpMulti


            ' PREPARAsERIAL turns on when a row's column 0 is above 1 and its column 10 is not
            ' blank; in VB, comparing a string with Nothing treats Nothing as an empty string.
            If Val(Db2.Item(0, i).Value) > 1 And Trim(Db2.Item(10, i).Value) <> Nothing Then
                PREPARAsERIAL = True
            End If
            ' Rows where column 0 equals column 30 are painted light gray, and rows where column
            ' 30 is positive but different are painted light coral; all other rows keep their
            ' colour.
            If Db2.Item(0, i).Value = Db2.Item(30, i).Value Then
                ColorearUnaLinea(Db2, i, Color.LightGray)
            Else
                If Db2.Item(30, i).Value > 0 Then
                    ColorearUnaLinea(Db2, i, Color.LightCoral)
                End If
            End If


        Next


        Dim Dsg, d2 As Double
        Dsg = 0
        d2 = 0
        ' lblotramone is cleared here so it stays empty when PvpEnOtraMOneda is false at the end.
        lblotramone.Text = ""
        If IsNumeric(lblPorcenDescGlogalNCD.Text) Then
            Dsg = lblPorcenDescGlogalNCD.Text
        End If
        If IsNumeric(lbld2.Text) Then
            d2 = lbld2.Text
        End If


        ' The global discount Dsg is taken off each base first, and the surcharge d2 is then
        ' applied to the already-discounted base. Example: Base1 1000 with Dsg 10 and d2 5 gives
        ' DesproG1 100, Base1 900, DesproM1 45 and finally Base1 945.
        DesproG1 = Base1 * Dsg / 100
        DesproG2 = Base2 * Dsg / 100
        DesproG3 = Base3 * Dsg / 100
        DesproG4 = BaseIX * Dsg / 100
        DesproG5 = baseexet * Dsg / 100
        DesproG6 = BaseIVBGobern * Dsg / 100

        DesproG1T = base1t * Dsg / 100
        DesproG2T = Base2t * Dsg / 100
        DesproG3T = Base3t * Dsg / 100
        DesproG4T = baseIXt * Dsg / 100
        DesproG5T = baseexetT * Dsg / 100


        Base1 = My_Formati(Base1 - DesproG1, DecTot, 0)
        Base2 = My_Formati(Base2 - DesproG2, DecTot, 0)
        Base3 = My_Formati(Base3 - DesproG3, DecTot, 0)
        BaseIX = My_Formati(BaseIX - DesproG4, DecTot, 0)
        baseexet = My_Formati(baseexet - DesproG5, DecTot, 0)
        BaseIVBGobern = My_Formati(BaseIVBGobern - DesproG6, DecTot, 0)

        base1t = My_Formati(base1t - DesproG1T, DecTot, 0)
        Base2t = My_Formati(Base2t - DesproG2T, DecTot, 0)
        Base3t = My_Formati(Base3t - DesproG3T, DecTot, 0)
        baseIXt = My_Formati(baseIXt - DesproG4T, DecTot, 0)
        baseexetT = My_Formati(baseexetT - DesproG5T, DecTot, 0)

        DesproM1 = Base1 * d2 / 100
        DesproM2 = Base2 * d2 / 100
        DesproM3 = Base3 * d2 / 100
        DesproM4 = BaseIX * d2 / 100
        DesproM5 = baseexet * d2 / 100
        DesproM6 = BaseIVBGobern * d2 / 100

        DesproM1T = base1t * d2 / 100
        DesproM2T = Base2t * d2 / 100
        DesproM3T = Base3t * d2 / 100
        DesproM4T = baseIXt * d2 / 100
        DesproM5T = baseexetT * d2 / 100

        Base1 = My_Formati(Base1 + DesproM1, DecTot, 0)
        Base2 = My_Formati(Base2 + DesproM2, DecTot, 0)
        Base3 = My_Formati(Base3 + DesproM3, DecTot, 0)
        BaseIX = My_Formati(BaseIX + DesproM4, DecTot, 0)
        baseexet = My_Formati(baseexet + DesproM5, DecTot, 0)
        BaseIVBGobern = My_Formati(BaseIVBGobern + DesproM6, DecTot, 0)

        base1t = My_Formati(base1t + DesproM1T, DecTot, 0)
        Base2t = My_Formati(Base2t + DesproM2T, DecTot, 0)
        Base3t = My_Formati(Base3t + DesproM3T, DecTot, 0)
        baseIXt = My_Formati(baseIXt + DesproM4T, DecTot, 0)
        baseexetT = My_Formati(baseexetT + DesproM5T, DecTot, 0)


        Dim IVADesp, IVADespT, IVADescBs, IVADescBsT As Double
        ' IVADesp includes the discount on BaseIVBGobern, but the T set has no such base, so the T
        ' sums have five terms instead of six.
        IVADesp = DesproG1 + DesproG2 + DesproG3 + DesproG4 + DesproG5 + DesproG6
        IVADespT = DesproG1T + DesproG2T + DesproG3T + DesproG4T + DesproG5T
        IVADescBs = DesproM1 + DesproM2 + DesproM3 + DesproM4 + DesproM5 + DesproM6
        IVADescBsT = DesproM1T + DesproM2T + DesproM3T + DesproM4T + DesproM5T

        ' The rate is turned into a fraction through text so it works whichever decimal separator
        ' Format uses. With Iva1 = 16, "16,00" or "16.00" loses its separator → "0.1600" → 0.16.
        ' A rate of 8 gives "08.00" → 0.08.
        imp1 = My_Formati(Base1 * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), DecTot, 0)
        ' Only the first three bases carry tax; BaseIX, exempt and BaseIVBGobern amounts enter the
        ' totals with no tax computed here.
        imp2 = My_Formati(Base2 * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), DecTot, 0)
        imp3 = My_Formati(Base3 * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), DecTot, 0)

        imp1t = My_Formati(base1t * Val("0." & Replace(Replace(Format(Iva1, "00.00"), ",", ""), ".", "")), DecTot, 0)
        imp2t = My_Formati(Base2t * Val("0." & Replace(Replace(Format(Iva2, "00.00"), ",", ""), ".", "")), DecTot, 0)
        imp3t = My_Formati(Base3t * Val("0." & Replace(Replace(Format(Iva3, "00.00"), ",", ""), ".", "")), DecTot, 0)


        'Totales en Divisa
        Dim sumaBaseImpoDivisa, BaseImpoDivisila, Impuest, ImpuestBs As Double
        sumaBaseImpoDivisa = Base1 + Base2 + Base3 + BaseIX + baseexet + BaseIVBGobern
        BaseImpoDivisila = base1t + Base2t + Base3t + baseIXt + baseexetT
        Impuest = imp1 + imp2 + imp3
        ImpuestBs = imp1t + imp2t + imp3t

        ' Non-contributors always get "Exento". Contributors get an empty text when there is no
        ' tax, and the single rate when exactly one of imp1 to imp3 is positive and the rest are
        ' zero (Iva1 = 16 gives "16 %"). Any other mix, such as imp1 and imp2 both positive, gives
        ' "Var. %".
        Dim TasaIva As String
        TasaIva = "Exento"
        If IsContribuyente Then
            If imp1 = 0 And imp2 = 0 And imp3 = 0 Then
                TasaIva = ""
            Else
                If imp1 > 0 And imp2 = 0 And imp3 = 0 Then
                    TasaIva = Format(Iva1, "00") & " " & "%"
                Else
                    If imp2 > 0 And imp1 = 0 And imp3 = 0 Then
                        TasaIva = Format(Iva2, "00") & " " & "%"
                    Else
                        If imp3 > 0 And imp1 = 0 And imp2 = 0 Then
                            TasaIva = Format(Iva3, "00") & " " & "%"
                        Else
                            TasaIva = "Var. %"
                        End If
                    End If
                End If
            End If
        End If

        ' lbldesc1 shows the global discount summed over both sets, taken from the bases before
        ' discount; lblserv1 shows the surcharge, taken from the bases after discount.
        lbldesc1.Text = My_Formati(IVADesp + IVADespT, DecTot, 1)

        lblserv1.Text = My_Formati(IVADescBs + IVADescBsT, DecTot, 1)


        lbldespro1.Text = NroProD
        lbldesprotot1.Text = My_Formati(DesproTot, DecTot, 1)

        lbla1.Text = My_Formati(Base1, DecTot, 1)
        lbla2.Text = My_Formati(Base2, DecTot, 1)
        lbla3.Text = My_Formati(Base3, DecTot, 1)
        lbla4.Text = My_Formati(BaseIX, DecTot, 1)
        lblaex.Text = My_Formati(baseexet, DecTot, 1)
        lblGastosReembA.Text = My_Formati(BaseIVBGobern, DecTot, 1)


        lble1.Text = My_Formati(imp1, DecTot, 1)
        lble2.Text = My_Formati(imp2, DecTot, 1)
        lble3.Text = My_Formati(imp3, DecTot, 1)


        lbla1T.Text = My_Formati(base1t, DecTot, 1)
        lbla2T.Text = My_Formati(Base2t, DecTot, 1)
        lbla3T.Text = My_Formati(Base3t, DecTot, 1)
        lbla4T.Text = My_Formati(baseIXt, DecTot, 1)
        lblaexT.Text = My_Formati(baseexetT, DecTot, 1)


        lblE1T.Text = My_Formati(imp1t, DecTot, 1)
        lblE2T.Text = My_Formati(imp2t, DecTot, 1)
        lblE3T.Text = My_Formati(imp3t, DecTot, 1)

        Llabel81.Text = TasaIva

        Label76.Text = My_Formati(CFlex, DecTot, 1)


        ' The subtotal adds back the global discount amounts, so beside the bases it holds only
        ' the invoice's surcharge (lbld2), added as AutosumaEmisiones adds it.
        LblSubTotalNCD.Text = My_Formati(sumaBaseImpoDivisa + BaseImpoDivisila + IVADesp + IVADespT, DecTot, 1)

        Label86.Text = My_Formati(Impuest + ImpuestBs, DecTot, 1)
        ' lblTotalNotaThirds holds only the T set (rows with column 27 = 1) plus its tax.
        lblTotalNotaThirds.Text = My_Formati(BaseImpoDivisila + ImpuestBs, DecTot, 1)
        Dim ItgfM1 As Double = 0
        ' IGTF is added only when lbligtfpromedio is numeric; otherwise the total leaves it out.
        If IsNumeric(lbligtfpromedio.Text) Then
            ItgfM1 = DevCalculoTotalIGTF(lbligtfpromedio.Text)
        End If
        ' The note total adds both sets' bases and taxes plus IGTF. For example, bases 945 and
        ' 100, taxes 151.20 and 16, and IGTF 0 give 1212.20. Discounts and surcharges already sit
        ' inside the bases, so they are not added again here.
        Dim TotalPrimeraMoned As Double = sumaBaseImpoDivisa + Impuest + BaseImpoDivisila + ImpuestBs + ItgfM1


        LblTotalNota.Text = My_Formati(TotalPrimeraMoned, DecTot, 1)
        LblTotalNotaDiv.Text = Mone.ToString & " " & LblTotalNota.Text

        lbltotalarticulos.Text = FormatearTotalesenCantidades(My_Formati(TotalCantidadArticulos, 3, 0))

        If PvpEnOtraMOneda Then
            ' LTmonedaCH receives the exchange-rate label, the just-written LblTotalNota text and
            ' lblmoneda, so this call must stay after LblTotalNota is set.
            lblotramone.Text = My_Formati(LTmonedaCH(lblvtasaCambioX.Text, LblTotalNota.Text, lblmoneda.Text), DecTot, 0)
        End If
    End Sub
    ''' <summary>
    ''' Closing is refused while DbPagos has rows. AnulacionesLocales empties DbPagos before calling
    ''' Close, which lets that close pass. An allowed close calls MyBase.Dispose.
    ''' </summary>
    Private Sub Emisiones_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DbPagos.RowCount > 0 Then
            MsgBox("¡No puede cerrar mientras tenga pagos en proceso!", vbExclamation, "Salir del Programa")
            e.Cancel = True
        Else
            e.Cancel = False
            MyBase.Dispose()
        End If
    End Sub

    Private Sub Emisiones_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both grids are prepared by ELocal_inicia before any label logic runs, and LblPedidoE
        ' starts at 0 on every load.
        ELocal_inicia(db1)
        ELocal_inicia(Db2)
        LblPedidoE.Text = 0
        lblfilla.Text = "Documento " & ltipo.Text & " " & ldoc.Text
        Label12.Text = IDpais.ToString
        Label8.Text = "Total " & IVApais.ToString
        If lblmoneda.Text = "" Then
            lblmoneda.Text = Mone.ToString
        End If
        If exigecontrolN And Not (Pfiscal) Then
            cmbcontrol.Enabled = True
        End If
        '************************************Validacion Adicional***************************
        Dim EsNoContibuyente As Short
        ' rifP starts as the numeric client id in text form. An id of 0 marks a non-contributor:
        ' the RIF label is used instead, and EsNoContibuyente = 1 is passed to PagosClienteAqui.
        ' When PagosClienteAqui returns False, the three client labels fall back to entry 0 from
        ' Esther.
        Dim rifP As String = Val(lblidcliente.Text)
        If Val(lblidcliente.Text) = 0 Then
            EsNoContibuyente = 1
            rifP = lblrif.Text
        End If

        Dim NomCliente As String = lblcliente.Text.ToUpper

        If Not PagosClienteAqui(rifP, EsNoContibuyente) Then
            lbljuridica.Text = Esther.DevJuridicoSTR(0)
            lblidentifica.Text = Esther.DevIdentificaSTR(0)
            lblcontribuye.Text = Esther.DevContribuyeSTR(0)
        End If
        If NomCliente = "ANULADO" Then
            lblcliente.Text = "ANULADO"
        End If

        Dim AnularOcultar As Boolean = False
        AnularDocumentoToolStripMenuItem.Enabled = False
        If UsingDigInvoice Then
            tlstatus.Visible = True

            ' A digitally invoiced FCT whose lbleuuid reads "contingencia1" cannot be adjusted:
            ' both note tools and db1 are disabled.
            If ltipo.Text = "FCT" And lbleuuid.Text = "contingencia1" Then
                tlallncd.Enabled = False
                tlncadjust.Enabled = False
                db1.Enabled = False
            End If
        End If

        'Verificamos las dos columnas standar en Cantidades
        If CDbl(lbltotalarticulos1.Text) = CDbl(lblqtydevuelto.Text) Then
            If Val(lblcheckpos.Text) = 0 Then
                lblcheckpos.Text = 1
            End If
        End If

        If Val(lblcheckpos.Text) = 1 Then
            tlallncd.Enabled = False
            tlncadjust.Enabled = False
            db1.Enabled = False
            lblfilla.Text = "Documento No Editable"
            cmbcontrol.Enabled = False
            Text = "Documento Solo Lectura - Con Nota de Crédito o Anulación Aplicada"
        End If
        ' Annulment is allowed for an NTE that is not annulled and whose lbltel.Tag does not start
        ' with "DOCUMENTO PROCESADO". Every other case, including an annulled NTE, uses the Else
        ' rule: annulment is allowed unless both UsingDigInvoice and Pfiscal are true.
        If ltipo.Text = "NTE" And lblcliente.Text.ToUpper <> "ANULADO" Then
            If Strings.Left(lbltel.Tag, 19) = "DOCUMENTO PROCESADO" Then
                Text &= " " & lbltel.Tag
            Else
                tlfacturar.Visible = True
                tlsepara1.Visible = True
                AnularOcultar = True
            End If
        Else
            If Not UsingDigInvoice Or Not Pfiscal Then
                AnularOcultar = True
            End If
        End If
        Location = New Point(3, 5)
        AnularDocumentoToolStripMenuItem.Enabled = AnularOcultar
        ' The IGTF labels stay visible only for country code 862.
        If MyCodeCountry <> 862 Then
            LblShowIGTF.Visible = False
            Label43.Visible = False
        End If

        If lcondicion.Text <> "CONTADO" Then
            TlSeePayWay.Enabled = False
        End If
        TblTop.BackColor = MyColorDordaBex

        ' These two calls run last, after every enabling and read-only decision has been made.
        TodoFctToThrid()
        ConfiguraGridPagos()

    End Sub
    Private Sub btnAplicar_Click(sender As Object, e As EventArgs) Handles btnAplicar.Click
        ' The gates run in order: day finalized, empty Db2, then Main.UpdateHeres, operators on
        ' shift and Legaliza. Any failure exits before a reason is asked or anything is processed.
        If Main.lblestado.Text = "Finalizado" Then
            MsgBox("Día Finalizado, Inicie el día", vbInformation, "Denegado el Acceso")
            Exit Sub
        End If

        If Db2.Rows.Count = 0 Then
            MsgBox("¡No hay nada que devolver!", vbInformation, "Devoluciónes (Notas de Credito)")
            Exit Sub
        Else
            Main.UpdateHeres()

            If Not VerificarOperadoresEnTurno() Then Exit Sub
            If Not Legaliza() Then Exit Sub

            ' The button caption picks the path. "Procesar Anulación" runs AnulacionesLocales
            ' after the reason dialog; otherwise only an FCT continues, and any other type ends
            ' with no action.
            If btnAplicar.Text = "Procesar Anulación" Then  'La Anulación se identifica mediante "btnAplicar.Text = "Procesar Anulación"""
                TextoGeneral.IniciaParametros("Mensaje en Documento", "Motivo de la Anulación", "Escriba un concepto breve sobre la anulación", 0)
                TextoGeneral.ShowDialog()
                AnulacionesLocales()
            Else
                If ltipo.Text = "FCT" Then
                    If exigecontrolN And Not (Pfiscal) Then
                        If cmbcontrol.Text = "" Then
                            MsgBox("¡Debe especificar el Numero de Control de la Forma Libre!" & vbCrLf & "Ejemplo: (00-000123)", vbExclamation, "Numero de control Preimpreso")
                            cmbcontrol.Focus()
                            Exit Sub
                        Else
                            ' NControlft is assigned before the duplicate check, so a rejected
                            ' number remains in NControlft. Going by its message,
                            ' CheckNroControlNoRepeat returning True means the number has already
                            ' been used.
                            NControlft = Trim(cmbcontrol.Text)
                            If CheckNroControlNoRepeat(NControlft.Trim) Then
                                MsgBox("¡El Numero de Control " & NControlft & " ya fue utilizado, determine un numero de control correcto!", vbExclamation, "Validación delNumero de control Preimpreso")
                                cmbcontrol.Focus()
                                Exit Sub
                            End If

                        End If
                    End If

                    TextoGeneral.IniciaParametros("Mensaje en Documento", "Motivo de la Devolución o Nota de Crédito", "Escriba un concepto sobre la Nota de Crédito", 0)
                    TextoGeneral.ShowDialog()
                    NCREDITOLegal()
                End If
            End If
        End If


    End Sub
    Private Sub AnulacionesLocales()
        ' Annulment needs refund payments totaling at least the note total. A short payment
        ' switches to the tab at index 1 and stops.
        If CDbl(LblPagadoDev.Text) < CDbl(LblTotalNota.Text) Then
            MsgBox("¡No se ha recibido el monto de devolución para este documento!", vbCritical, "Faltan los medios de devolución")
            TabControl2.SelectTab(1)
            Exit Sub
        Else
            If Not AnularDocLocal(Val(lblpedido.Text), ltipo.Text, ldoc.Text) Then
                MsgBox("¡Imposible  Anular este documento!", vbExclamation, "Cambios no realizados")
                Exit Sub
            Else
                ' AnularDocLocal has already succeeded at this point, so a failure in
                ' BorrarProdEnPedido leaves the document annulled with its products unchanged. On
                ' success, GuardaVenta_New saves db1 again using the FCT global discount and
                ' exchange-rate labels.
                Dim resultBase As Boolean = BorrarProdEnPedido(Val(lblpedido.Text), ltipo.Text, lfecha.Text)

                If resultBase Then
                    GuardaVenta_New(db1, Val(lblpedido.Text), ltipo.Text, lfecha.Text, lblPorcenDescGlogalFCT.Text, lbltasacambio1.Text)
                Else
                    MsgBox("¡Imposible modificar los productos de este documento!", vbExclamation, "Cambios no realizados")
                End If

                If ltipo.Text = "NTE" Then
                    ' For an NTE, the listadopedidos row whose jid equals the order number is
                    ' deleted; Val turns the label into a number before it is placed in the SQL
                    ' text.
                    CrearVarios("delete from listadopedidos where jid=" & Val(lblpedido.Text) & ";", 0)
                End If
                ' DbPagos is emptied before Close so Emisiones_FormClosing does not cancel. Linked
                ' payments are then removed using LblPedidoE and the type byte from
                ' DevTipoDocumentoSoloPagosByte.
                DbPagos.Rows.Clear()
                If resultBase Then MsgBox("¡Anulado y Modificado Satisfactoriamente!", vbInformation, "Datos actualizados")

                Inst_Borrar_TodoslosPagosVinculadosPedido(Val(LblPedidoE.Text), DevTipoDocumentoSoloPagosByte(ltipo.Text))
                Close()
            End If
        End If
    End Sub
End Class
