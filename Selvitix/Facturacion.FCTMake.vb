Imports MySql.Data.MySqlClient
Imports Selvitix.ModMain
Imports PrtFiscal_DevPrSeInst
Imports System.IO.Ports
Imports DPFP
Imports System.Web
Imports System.Math

Partial Public Class Facturacion

    ''' <summary>
    ''' Copies every argument into shared fields that the PrintPage handlers read, picks a handler
    ''' by layout name and country code, then prints or shows a preview. nrft = "0" means a new
    ''' invoice, which takes the next number here. Any other value reprints under that number.
    ''' Returns True only after every copy prints. It returns False for an unknown layout, a failed
    ''' number allocation, a failed custom-form load, a print error, or after any preview.
    ''' </summary>
    Public Function FCTMake(nrft As String, ModelodeImpresionDoc As String, ImpresoraAsignada As String, det_Pago As String, Nserie As String, Obji As Object, SubTotal As Double, MontoTotalPropio As Double, MontoTotalThirds As Double, prdes As Double, Tot_Desc As Double,
                 prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String,
                 tili As String, icorreo As String, CodigoCliente As Integer, clintiTerceros As String, ciiTerceros As String, itipocon As String, iTipoPer As String,
                 iIdentifica As String, FechaEmite As String, FechaVence As String, Vendedor As String, Transporte As String, CajasBul As String, DataImport As String, MontosPagados As Double(), MontosPagadosDet As String(),
                 Mipago As Double, mensajeNuevo As String, PedNum As Integer, BasesImpo As Double(), TaxAmount As Double(), BasesImpoThrids As Double(), TaxAmountThirds As Double(), MoneD As String, MoneTCambio As Double,
                 retencionIva As Double, retencionislr As Double, CuponDesc As String, NroCtrlDev As String, Lahora As String, NmontoIGTF As Double, CUFE As String, nqtyTotaliezas As Double, VeroImprimir As Boolean) As Boolean

        ' EtipoDoc is cleared to 0 at the start of every call, before the configuration load, so
        ' no value from an earlier document reaches the handlers attached below.
        EtipoDoc = 0

        ' The configuration key is "LE" followed by the layout name, so it must match the Select
        ' Case strings below character for character.
        CargarConfDoc("LE" + ModelodeImpresionDoc)

        ' Val turns non-numeric text into 0, so a blank option leaves MaxItems at 0. The custom
        ' layout overrides this value later.
        MaxItems = Val(Plt_Opciones(20))
        ' The item counters restart at zero on every call, so one invoice's pagination never
        ' carries into the next.
        ItemsImpresos = 0
        ' The quotation ticket handler adds one to this counter for each item that prints a lot
        ' line, so clearing it here keeps that count per invoice. With ItemsImpresos also at 0, an
        ' empty item table (MaximoTotal -1) makes a handler that tests ItemsImpresos > MaximoTotal
        ' print no rows and finish on its first page.
        ItemsActuales = 0

        ' The drawing position restarts at (0, 20) on every call, before any handler runs.
        CorX = 0
        ' The quotation ticket handler replaces Cory with option 17 times 20 as soon as it starts
        ' a page, so for that handler this 20 is overwritten before anything is drawn. CorX and
        ' Cory are fields, so whatever a handler left in them after a job is replaced here on the
        ' next call.
        Cory = 20


        ' The header flag is set to True on every call, before the handlers first read it.
        Encabeza1 = True
        ' Objtt is late-bound, so Obji must expose Rows.Count or the count below fails at run
        ' time.
        Objtt = Obji
        ' The customer code is kept unchanged in a field for the page handlers. It is a plain
        ' value, so it needs no clearing like the text buffers below.
        CodigoClienteNro = CodigoCliente
        ' These StringBuilders are shared fields. Each one is emptied before its append so text
        ' from the previous invoice cannot remain.
        Det_pago1.Length = 0
        ' StringBuilder.Append does nothing for a Nothing string, so a missing payment detail
        ' leaves this buffer empty instead of failing.
        Det_pago1.Append(det_Pago)

        ' The buffer is emptied first because the name is then built from two parts, the optional
        ' prefix and the upper-cased name.
        Clinti1.Length = 0
        Dim newtexl As String = ""
        ' "DEMO " goes in front of the client name unless Ltrue is set or LdemoX equals 2.
        If Not Ltrue And Not LdemoX = 2 Then
            ' The prefix becomes part of the name the handlers print, so it uses up their
            ' character budget. The quotation ticket cuts the name to 40 characters, which leaves
            ' 35 for the real name. The buffer is then never empty, so that ticket's customer
            ' block, skipped only for an empty name, prints even when clinti is "".
            newtexl = "DEMO "
        End If
        ' clinti must not be Nothing, because ToUpper is called on it directly.
        Clinti1.Append(newtexl & clinti.ToUpper)
        Cii1.Length = 0
        ' The quotation ticket prints this ID after IDpais, upper-cased and cut to the ticket's
        ' character budget, on the line below the customer name.
        Cii1.Append(cii)
        Diri1.Length = 0
        ' An empty address makes the quotation ticket skip both address lines. A long one is split
        ' across two lines there, and text past the second line is not printed.
        Diri1.Append(diri)
        Tili1.Length = 0
        ' An empty phone makes the quotation ticket skip the "Teléfono:" line completely.
        Tili1.Append(tili)

        FechaEmite1.Length = 0
        ' The date text is printed after "Fecha: " exactly as received, so its format is whatever
        ' the caller supplies. Nothing here parses or reformats it.
        FechaEmite1.Append(FechaEmite)

        FechaVence1.Length = 0
        ' The due date is kept the same way as the issue date, as text with no parsing.
        FechaVence1.Append(FechaVence)

        vendedor1.Length = 0
        ' The quotation ticket prints the seller only when this buffer is not empty and option 5
        ' is 1. An empty seller prints no line, whatever option 5 holds.
        vendedor1.Append(Vendedor)

        ' The transport, package-count, e-mail and contributor-type buffers below use the same
        ' clear-then-append steps, so an empty or Nothing argument leaves each of them empty for
        ' the handlers.
        Transportes1.Length = 0
        Transportes1.Append(Transporte)

        CajasBulticos1.Length = 0
        CajasBulticos1.Append(CajasBul)

        Icorreo1.Length = 0
        Icorreo1.Append(icorreo)

        Itipocon1.Length = 0
        Itipocon1.Append(itipocon)

        mensajeNuevo1.Length = 0
        ' The quotation ticket treats a message of one character or less as absent, so a single
        ' character passed here prints nothing there.
        mensajeNuevo1.Append(mensajeNuevo)


        MonedaSe.Length = 0
        ' MonedaSe labels every amount on the quotation ticket. There, comparing it with Mone
        ' picks the path. When they are equal, the optional unit prices in Monex1 and Monex2 are
        ' shown. When they differ, the exchange-rate note converts each amount with LocalVmoneda1.
        MonedaSe.Append(MoneD)


        ' This buffer is emptied whether or not a coupon is present, so a coupon line from an
        ' earlier invoice never reappears.
        CuponDesco.Length = 0

        Lahora1.Length = 0
        ' The time is stored as received, like the dates, with no formatting applied.
        Lahora1.Append(Lahora)

        ' Clear empties the builder in the same way as setting Length to 0 does for the buffers
        ' above.
        DatosImportacion.Clear()
        DatosImportacion.Append(DataImport)

        NserieLocal.Clear()
        ' The series text is replaced on every call, so a call with an empty series does not
        ' inherit the previous invoice's series.
        NserieLocal.Append(Nserie)

        ' CuponDesc must hold at least three "|"-separated fields. Fields 1 and 2 are printed and
        ' field 0 is ignored. For example, "X|10%|ABC" gives "*** CUPON DESCUENTO - 10% - ABC
        ' ***". With fewer fields the indexing throws before anything prints.
        If CuponDesc <> "" Then
            ' Split keeps empty fields, so "X||ABC" still gives three parts and prints "*** CUPON
            ' DESCUENTO -  - ABC ***". Only the number of separators decides whether the indexing
            ' below succeeds.
            Dim matrizAux() As String = Split(CuponDesc, "|")
            CuponDesco.Append("*** CUPON DESCUENTO - " & matrizAux(1) & " - " & matrizAux(2) & " ***")
        End If

        ' Assigning an array copies only the reference, so the handlers see the caller's arrays,
        ' including any later changes to them.
        IValorPagoMontos = MontosPagados

        ' This is also a shared reference to the caller's array. A detail entry is read only when
        ' the amount at the same index is positive, as the blocks below check.
        IValorPagoDetalles = MontosPagadosDet

        ' The quotation ticket passes this amount to ColetillaTasaCambio with the other totals. It
        ' first converts it with LocalVmoneda1 when the invoice currency differs from Mone.
        LocalTaxIGTF = NmontoIGTF

        Cuufe1 = CUFE
        ' The total piece count is kept in a field for the handlers, with no check against the
        ' item table.
        nqtyTotaReallPiezas = nqtyTotaliezas

        ' Each positive amount adds "<label> <Mone> <amount>/ " to the payment text. An amount of
        ' 15 becomes "... 15/ ", with the number formatted in the current culture.
        MontosPagos1.Length = 0

        ' MontosPagados needs at least 11 entries, because indexes up to 10 are read. A detail
        ' entry is read only when its amount is positive, and then it must not be Nothing.
        If IValorPagoMontos(0) > 0 Then 'efec
            ' Payment lines always carry Mone as their currency label, whatever MonedaSe holds,
            ' and the blocks append in index order. For example, 10 at index 0 and 5 at index 7
            ' give "<label 1> <Mone> 10/ <label 7> <Mone> 5/ ".
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(1) & " " & Mone.ToString & " " & IValorPagoMontos(0) & "/ ")
        End If

        If IValorPagoMontos(1) > 0 Then 'otro
            ' From here on, each block also reads the detail entry at the same index. The label
            ' category is not the array index: index 1 uses category 2, and the mapping is fixed
            ' block by block.
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(2) & " " & Mone.ToString & " " & IValorPagoMontos(1) & "/ ")
            Dim lNum As String = " "
            If IValorPagoDetalles(1).Length > 1 Then
                lNum = " (" & IValorPagoDetalles(1) & ")"
            End If
        End If

        If IValorPagoMontos(2) > 0 Then 'DEBITO
            ' Index 2 takes label category 3.
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(3) & " " & Mone.ToString & " " & IValorPagoMontos(2) & "/ ")
            Dim lNum As String = " "
            If IValorPagoDetalles(2).Length > 1 Then
                lNum = " (" & IValorPagoDetalles(2) & ")"
            End If
        End If

        If IValorPagoMontos(3) > 0 Then ' Credito
            ' Index 3 takes label category 4, the same category that index 9 uses further down.
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & IValorPagoMontos(3) & "/ ")
            Dim lNum As String = " "
            If IValorPagoDetalles(3).Length > 1 Then
                lNum = " (" & IValorPagoDetalles(3) & ")"
            End If
        End If

        If IValorPagoMontos(4) > 0 Then 'Cheque
            ' Index 4 takes label category 10, not 5. A change to the category table must follow
            ' this mapping, not the array position.
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & IValorPagoMontos(4) & "/ ")
            Dim lNum As String = " "
            If IValorPagoDetalles(4).Length > 1 Then
                lNum = " (" & IValorPagoDetalles(4) & ")"
            End If
        End If

        If IValorPagoMontos(5) > 0 Then 'Biopago
            ' Indexes 5 and 6 swap categories: index 5 takes category 6 here, and index 6 below
            ' takes category 5.
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(6) & " " & Mone.ToString & " " & IValorPagoMontos(5) & "/ ")
            Dim lNum As String = " "
            If IValorPagoDetalles(5).Length > 1 Then
                lNum = " (" & IValorPagoDetalles(5) & ")"
            End If
        End If

        If IValorPagoMontos(6) > 0 Then 'efec
            ' Index 6 takes category 5, the other half of the swap with index 5.
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(5) & " " & Mone.ToString & " " & IValorPagoMontos(6) & "/ ")
            Dim lNum As String = " "
            If IValorPagoDetalles(6).Length > 1 Then
                lNum = " (" & IValorPagoDetalles(6) & ")"
            End If
        End If

        If IValorPagoMontos(7) > 0 Then 'transferencia
            ' Index 7 takes label category 7, matching its index.
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(7) & " " & Mone.ToString & " " & IValorPagoMontos(7) & "/ ")
            Dim lNum As String = " "
            If IValorPagoDetalles(7).Length > 1 Then
                lNum = " (" & IValorPagoDetalles(7) & ")"
            End If

        End If

        ' Index 9 uses the same label category (4) as index 3, so both amounts can appear under
        ' the same label.
        If IValorPagoMontos(9) > 0 Then 'DEBITO parkpayrfic
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(4) & " " & Mone.ToString & " " & IValorPagoMontos(9) & "/ ")
            Dim lNum As String = " "
            If IValorPagoDetalles(9).Length > 1 Then
                lNum = " (" & IValorPagoDetalles(9) & ")"
            End If
        End If

        ' Index 10 uses the same label category (10) as index 4, the cheque entry.
        If IValorPagoMontos(10) > 0 Then ' Credito
            MontosPagos1.Append(DevCategoriaMedioPagoSTR(10) & " " & Mone.ToString & " " & IValorPagoMontos(10) & "/ ")
            Dim lNum As String = " "
            If IValorPagoDetalles(10).Length > 1 Then
                lNum = " (" & IValorPagoDetalles(10) & ")"
            End If
        End If

        ' The quotation ticket prints this as "Sub Total" only when option 55 is 1. Like every
        ' other total there, it appears only after the last item has been drawn.
        montoSub = SubTotal
        ' This feeds the quotation ticket's TOTAL line. It is also the amount spelled out by
        ' Num2Text when option 2 is on, and the first amount the exchange-rate note converts.
        MontoApagar1 = MontoTotalPropio
        ' The third-party total is kept apart from the invoice's own total above. The two are not
        ' summed here.
        MontoApagaraTerceros = MontoTotalThirds


        ' The quotation ticket prints the discount percentage only when Tot_Desc1 is positive, so
        ' a percentage with a zero amount prints nothing.
        prdes1 = prdes
        Tot_Desc1 = Tot_Desc
        prRec1 = prRec
        ' The surcharge works the same way: the "Recargos" line, with prRec1 as its percentage, is
        ' shown only when this amount is positive.
        Tot_Recargo1 = Tot_Recargo
        Mipago1 = Mipago


        ' BasesImpo must have at least 6 entries. Entry 5 goes to GastReemb, not to a tax base.
        B1 = BasesImpo(0)
        ' B2 and B3 pair with I2 and I3. The quotation ticket prints each base only when its tax
        ' amount is positive.
        B2 = BasesImpo(1)
        B3 = BasesImpo(2)
        ' B4 has no tax amount of its own. The quotation ticket prints it when it is positive,
        ' labelled with DevTaxNameSTR(4) and not with a percentage.
        B4 = BasesImpo(3)
        ' This is the exempt total. The quotation ticket prints it only when it is positive, and
        ' the exchange-rate note converts it with the other amounts.
        Be = BasesImpo(4)
        GastReemb = BasesImpo(5)

        ' TaxAmount needs at least 3 entries.
        I1 = TaxAmount(0)
        I2 = TaxAmount(1)
        ' I3 pairs with B3 and the Iva3 percentage on the quotation ticket's tax lines.
        I3 = TaxAmount(2)
        clintiTercerosSTR.Clear()
        ' The third-party name and ID live in separate buffers from the customer's, and are
        ' cleared and refilled the same way.
        clintiTercerosSTR.Append(clintiTerceros)

        ciiTercerosStr.Clear()
        ciiTercerosStr.Append(ciiTerceros)
        ' BasesImpoThrids needs at least 5 entries and TaxAmountThirds at least 3.
        B1t = BasesImpoThrids(0)
        B2t = BasesImpoThrids(1)
        B3t = BasesImpoThrids(2)
        B4t = BasesImpoThrids(3)
        ' The third-party bases keep the same order as BasesImpo, with the exempt amount in
        ' position 4, but nothing is taken from a sixth entry.
        Bet = BasesImpoThrids(4)

        I1t = TaxAmountThirds(0)
        I2t = TaxAmountThirds(1)
        I3t = TaxAmountThirds(2)

        RetIva = retencionIva
        ' The quotation ticket prints each withholding line only when its amount is positive, so
        ' passing 0 hides it.
        RetIslr = retencionislr

        Cond_pago1 = Cond_pago
        ' PedNum1 is the number the quotation ticket prints after "Presupuesto ". It is also the
        ' value that ticket encodes in its barcode.
        PedNum1 = PedNum
        ' This is the index of the last item row. An empty table gives -1.
        MaximoTotal = Objtt.Rows.Count - 1
        ' Passing 0 here makes the quotation ticket fetch a rate with
        ' DevMonedaValorcambioDeCobroDBL the first time it needs one, and then keep it. Any
        ' nonzero value is used unchanged for every conversion in that note.
        LocalVmoneda1 = MoneTCambio
        ' A new PrintDocument is created on each call, so handlers attached below never pile up
        ' across invoices. Within one call, each branch attaches exactly one handler.
        Dim PrintFact As New System.Drawing.Printing.PrintDocument()
        ' This counts the copies that finished Print. The Catch blocks read it to decide whether a
        ' newly taken number is given back.
        Dim copiasImpresas As Integer = 0
        ' Portrait is the starting orientation for every layout. Only the horizontal double layout
        ' switches to landscape, and the preview arms set it again on their new page settings.
        PrintFact.DefaultPageSettings.Landscape = False



        ' Names are compared exactly. A name with no matching case drops through to the final
        ' Return False, with nothing printed and no number taken.
        Select Case ModelodeImpresionDoc
            ' Every case repeats the same structure: attach the handler, then either take or reuse
            ' a number and print the copies, or preview without taking a number.
            Case "Forma Libre Ticket A" ' 58 mm
                TipoTicket = 0
                ' VeroImprimir True selects the preview arm, which never takes a new number and
                ' always leaves the Select to reach the final Return False.
                If Not VeroImprimir Then
                    Try

                        ' Only country code 170 gets the _CO handler. Codes 32 and 862, and every
                        ' other code, use the _VE handler.
                        If MyCodeCountry = 32 Then
                            ' The handler is attached before any number is taken. If
                            ' AumentarNumbers then fails, the method returns with the handler
                            ' attached but Print never called.
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE

                        End If

                        ' The number is taken only for a new invoice. The handler is already
                        ' attached but has not run yet, and it reads NFacturaGeneral when Print is
                        ' called.
                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            ' "0" from AumentarNumbers means no number was taken, so the method
                            ' returns without printing and without a rollback.
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            ' New invoices use Ncopias1 and reprints use NcopiasRemote.
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If


                        ' The loop runs Localcopias + 1 times, so a value of 2 prints three
                        ' copies.
                        For copias As Integer = 0 To Localcopias


                            ' If ValPrinter rejects the name, PrinterName is left as it was and
                            ' the document's current printer, initially the default, receives the
                            ' job.
                            If ValPrinter(ImpresoraAsignada) = True Then
                                ' ValPrinter runs once per copy, and each pass sets the same name,
                                ' so every copy of one call goes to the same printer.
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            ' This repeats the orientation set before the Select. The loop never
                            ' changes it between copies.
                            PrintFact.DefaultPageSettings.Landscape = False
                            ' StandardPrintController sends the job without the progress dialog
                            ' that the default controller displays.
                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            ' Print runs synchronously, so an exception thrown inside the
                            ' PrintPage handler reaches the Catch below.
                            PrintFact.Print()
                            ' The count rises only after Print returns. An error during the first
                            ' copy leaves 0, so the new number is given back. An error during the
                            ' second copy leaves 1, so the number is kept.
                            copiasImpresas += 1

                        Next
                        ' True is returned only after every copy has been sent.
                        Return True
                    Catch ex As Exception
                        ' Only a new invoice took a number, and it is given back only when no copy
                        ' bearing it was printed. A reprint's number stays as it is.
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            ' DisminuirNumbers gets the same "a" argument that AumentarNumbers
                            ' received, so the give-back applies to the sequence that was
                            ' advanced.
                            DisminuirNumbers("a")
                        End If

                        ' ex.ToString puts the full exception text, stack trace included, into the
                        ' dialog.
                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        ' The caller gets False both for a failed print and for a finished
                        ' preview, so False alone does not tell the two apart.
                        Return False
                    End Try
                Else
                    Try
                        ' The preview shows whatever number was passed in. For a new invoice that
                        ' is "0", and no number is consumed.
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        ' A new preview dialog is created on each call and disposed once
                        ' ShowDialog returns, so no dialog carries over between invoices.
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        ' Replacing DefaultPageSettings discards any printer name or orientation
                        ' set earlier. The preview uses the default printer's settings.
                        PrintFact.DefaultPageSettings = pagdg


                        ' The dispatch repeats the print arm's choice, because only one arm runs.
                        ' In either arm exactly one handler ends up attached to this document.
                        If MyCodeCountry = 32 Then
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE

                        End If


                        ' PrintPreviewDialog draws its pages by raising PrintPage on this
                        ' document. The handler's shared counters and positions therefore behave
                        ' the same in the preview as in a print.
                        printPreviewDialog1.Document = PrintFact
                        ' The orientation is set on the fresh page settings that replaced the
                        ' earlier ones.
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        ' ShowDialog blocks until the preview is closed. Execution then leaves the
                        ' Select and reaches the final Return False.
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        ' Preview errors show only ex.Message, while the print arms show the full
                        ' exception text.
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ' This case matches Ticket A except that TipoTicket is 1.
            Case "Forma Libre Ticket B" ' Forma Libre Ticket B= 80 mm
                ' In the quotation ticket, TipoTicket 1 gives a 190-unit width and a 30-character
                ' budget. The handlers attached here read the same field.
                TipoTicket = 1

                If Not VeroImprimir Then
                    Try


                        If MyCodeCountry = 32 Then
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE

                        End If

                        If nrft = "0" Then
                            ' The number is stored once, before the copy loop, so every copy of
                            ' this call prints the same number.
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        ' Each Print call raises PrintPage from the first page again. For a copy
                        ' to start at the first item, the handler must reset its shared counters
                        ' at the end of a job, as the quotation ticket handler does.
                        For copias As Integer = 0 To Localcopias

                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            ' Unlike Ticket A, this loop does not set Landscape, so the False set
                            ' before the Select stays in force for every copy.
                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            ' The give-back rule is the same as in Ticket A: only a new number,
                            ' and only when no copy finished.
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")


                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        ' The preview again starts from fresh page settings, so ImpresoraAsignada
                        ' plays no part in what is previewed.
                        PrintFact.DefaultPageSettings = pagdg


                        If MyCodeCountry = 32 Then
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_VE

                        End If

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' This 40-character layout shares its handlers with the 30-character one. Only
            ' TipoTicket, 0 here, differs between them.
            Case "Ticket Extendido SF 40 Car"

                ' This case and the 30-character one attach the SF handlers. Within this case, the
                ' only difference from Ticket A is which handlers are attached.
                TipoTicket = 0
                If Not VeroImprimir Then
                    Try


                        If MyCodeCountry = 32 Then
                            ' The SF handlers take the place of the free-form ticket handlers. The
                            ' country test is unchanged, with 170 alone going to _CO.
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE

                        End If

                        If nrft = "0" Then
                            ' Every layout in this Select takes its number from the same "a"
                            ' sequence, so switching layouts does not change which counter
                            ' advances.
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias

                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            ' This copy loop runs the same steps as the ticket layouts above:
                            ' printer check, controller, print, count.
                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")


                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg


                        If MyCodeCountry = 32 Then
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE

                        End If

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ' The handlers are the same as for the 40-character layout, with TipoTicket set to 1.
            Case "Ticket Extendido SF 30 Car"


                ' TipoTicket 1 is the only change from the 40-character case. The country dispatch
                ' and numbering steps are identical.
                TipoTicket = 1
                If Not VeroImprimir Then
                    Try


                        If MyCodeCountry = 32 Then
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE

                        End If

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            ' A reprint prints NcopiasRemote + 1 copies under the given number,
                            ' and never calls AumentarNumbers or DisminuirNumbers.
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias

                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")


                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg


                        If MyCodeCountry = 32 Then
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicket_SF_VE

                        End If

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If


            ' This double ticket follows the same country dispatch as the single SF ticket, with
            ' TipoTicket 0.
            Case "Ticket Doble SF 40 Car"
                ' The double ticket sets TipoTicket 0 like the 40-character single ticket, but
                ' attaches its own pair of handlers.
                TipoTicket = 0
                If Not VeroImprimir Then

                    Try


                        If MyCodeCountry = 32 Then
                            ' The double ticket has its own _VE and _CO handlers. Code 170 is
                            ' again the only code routed to _CO.
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE

                        End If

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias



                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg


                        If MyCodeCountry = 32 Then
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE

                        End If

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try


                End If

            ' The handlers are the same as for the 40-character double ticket, with TipoTicket set
            ' to 1.
            Case "Ticket Doble SF 30 Car"


                ' TipoTicket 1 here matches the 30-character single ticket. Nothing else in the
                ' case differs from the 40-character double ticket.
                TipoTicket = 1
                If Not VeroImprimir Then
                    Try


                        If MyCodeCountry = 32 Then
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE

                        End If

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias

                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")


                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg


                        If MyCodeCountry = 32 Then
                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE

                        ElseIf MyCodeCountry = 170 Then ' Colomnbia Facturación

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_CO

                        ElseIf MyCodeCountry = 862 Then 'Colombia POs Gas

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE
                        Else

                            AddHandler PrintFact.PrintPage, AddressOf FlegalTicketDoble_SF_VE

                        End If

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ' The letter form has one handler for every country code and does not set TipoTicket.
            Case "Forma Libre Carta"

                If Not VeroImprimir Then
                    Try

                        ' Flegal is attached whatever MyCodeCountry holds. TipoTicket keeps
                        ' whatever value the last ticket call left in the field, because this case
                        ' never assigns it.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias

                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg

                        AddHandler PrintFact.PrintPage, AddressOf Flegal
                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try


                End If
            ' The reduced form has one handler for every country code and does not set TipoTicket.
            Case "Forma Libre Reducida"

                If Not VeroImprimir Then
                    Try
                        ' Flegal2 is also attached without any country test, and the numbering and
                        ' copy steps follow the other cases.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal2

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias

                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf Flegal2

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' This layout uses the FlegalHorizontalDoble handler like the horizontal layout below.
            ' It differs only by staying in portrait.
            Case "Forma Libre Reducida Vertical Doble"

                If Not VeroImprimir Then
                    Try
                        ' This vertical variant never sets Landscape itself. It relies on the
                        ' False set before the Select and again in the preview arm.
                        AddHandler PrintFact.PrintPage, AddressOf FlegalHorizontalDoble

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias


                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else

                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf FlegalHorizontalDoble

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' The handler is shared with the vertical double layout. Here the page is switched to
            ' landscape.
            Case "Forma Libre Horizontal Doble"

                If Not VeroImprimir Then
                    Try
                        AddHandler PrintFact.PrintPage, AddressOf FlegalHorizontalDoble
                        ' Landscape is set once, before the copy loop, and stays set for every
                        ' copy.
                        PrintFact.DefaultPageSettings.Landscape = True

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias

                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        ' New page settings would reset the orientation, so landscape is applied
                        ' again on the preview document below.
                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf FlegalHorizontalDoble
                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = True
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If

            ' The "Sencilla" and "Estilo" cases each attach their own handler, and otherwise
            ' follow the same print and preview flow.
            Case "Forma Libre Sencilla"

                If Not VeroImprimir Then
                    Try
                        ' Each "Sencilla" layout attaches its own handler. The print and preview
                        ' steps around it are the same as in the other cases.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias

                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' Names are compared whole, so "Forma Libre Sencilla 1" never matches the plain "Forma
            ' Libre Sencilla" case above.
            Case "Forma Libre Sencilla 1"

                If Not VeroImprimir Then
                    Try
                        ' Only the attached handler changes from the plain Sencilla case. The
                        ' numbering, copy count and give-back rule are the same.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla1

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If
                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla1

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Forma Libre Sencilla 2"

                If Not VeroImprimir Then
                    Try
                        ' Flegal_Sencilla2 is attached once, before numbering, like the other
                        ' free-form handlers.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla2

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla2

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Forma Libre Sencilla 3"

                If Not VeroImprimir Then
                    Try
                        ' Flegal_Sencilla3 is attached here and again in the preview arm, one
                        ' handler per document.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla3


                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If
                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla3

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Forma Libre Sencilla 4"

                If Not VeroImprimir Then
                    Try
                        ' Flegal_Sencilla4 follows the same print and preview steps as the other
                        ' numbered Sencilla layouts.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla4

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If

                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla4

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            Case "Forma Libre Sencilla 5"

                If Not VeroImprimir Then
                    Try
                        ' Flegal_Sencilla5 is the last of the numbered Sencilla handlers, and is
                        ' attached the same way as the others.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla5

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If
                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Sencilla5

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If


            ' The two "Estilo" layouts differ from each other only in the handler they attach.
            Case "Forma Libre Estilo 1"

                If Not VeroImprimir Then
                    Try
                        ' Flegal_Estilo1 is attached before numbering. A failed allocation
                        ' therefore returns with it attached but never run.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Estilo1

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If
                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Estilo1

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If


            Case "Forma Libre Estilo 2"


                If Not VeroImprimir Then
                    Try
                        ' Flegal_Estilo2 is attached in the same place as Flegal_Estilo1.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Estilo2

                        If nrft = "0" Then
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If
                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_Estilo2

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
            ' The custom form needs its own configuration in addition to the one loaded at the
            ' top.
            Case "Forma Libre Custom"

                ' If the custom configuration fails to load, the method returns before a number is
                ' taken, so there is nothing to roll back.
                If Not AbrirLocalConfCustom("LE" + ModelodeImpresionDoc) Then
                    Return False
                End If

                ' This replaces the value read from Plt_Opciones(20) for the custom layout only.
                MaxItems = 0

                If Not VeroImprimir Then
                    Try
                        ' MaxItems is 0 by the time this handler runs, set above for the custom
                        ' layout in place of the option value.
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_EstiloCustom

                        If nrft = "0" Then
                            ' The custom layout draws from the same "a" sequence as every other
                            ' layout. A successful AbrirLocalConfCustom is the only extra step
                            ' before numbering.
                            NFacturaGeneral = AumentarNumbers("a")
                            If NFacturaGeneral = "0" Then
                                Return False
                            End If
                            Localcopias = Ncopias1
                        Else
                            NFacturaGeneral = nrft
                            Localcopias = NcopiasRemote
                        End If
                        For copias As Integer = 0 To Localcopias
                            If ValPrinter(ImpresoraAsignada) = True Then
                                PrintFact.DefaultPageSettings.PrinterSettings.PrinterName = ImpresoraAsignada

                            End If
                            PrintFact.PrintController = New System.Drawing.Printing.StandardPrintController()


                            PrintFact.Print()
                            copiasImpresas += 1
                        Next
                        Return True
                    Catch ex As Exception
                        If nrft = "0" AndAlso copiasImpresas = 0 Then
                            DisminuirNumbers("a")
                        End If

                        MsgBox("No se puede imprimir, Error: " & ex.ToString, MsgBoxStyle.Critical, "Error de impresora")
                        Return False
                    End Try
                Else
                    Try
                        ' The preview also runs with MaxItems at 0 and the custom configuration
                        ' loaded, so it matches what the print arm would send.
                        NFacturaGeneral = nrft
                        Dim pagdg As New Printing.PageSettings()
                        Dim printPreviewDialog1 As New PrintPreviewDialog()

                        PrintFact.DefaultPageSettings = pagdg
                        AddHandler PrintFact.PrintPage, AddressOf Flegal_EstiloCustom

                        printPreviewDialog1.Document = PrintFact
                        printPreviewDialog1.Document.DefaultPageSettings.Landscape = False
                        printPreviewDialog1.ShowDialog()
                        printPreviewDialog1.Dispose()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message)
                    End Try
                End If
        End Select


        ' This is reached after any preview and after an unmatched layout name. In both cases
        ' nothing was printed and no number was taken.
        PrintFact.Dispose()
        ' False here covers both a finished preview and an unknown layout name. In both cases no
        ' number was taken and nothing was printed.
        Return False

    End Function


End Class
