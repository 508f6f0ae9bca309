' Prints documents on the printer handled by the AEG_* routines: payment receipts, order slips, a
' text test and raffle coupons as non-fiscal documents, plus a fiscal invoice built from a grid of
' sale lines. After AEG_Iniciopts, each method calls a header routine, opens the document, sends
' its lines, closes it and finally calls AEG_Closeport. The non-fiscal methods use
' AEG_HeaderDocNofiscal, AEG_OpenDocNofiscal, AEG_SendItemDocNofiscal and AEG_CloseDocNofiscal,
' while AEG_Legal goes through the Fis_* calls and the shared PFNerror flag. A failed close leads
' to AEG_GetReadStatus, and exceptions end in AEG_CancelTR with a False result. Line widths are
' bounded by isizes, or by Cam in the invoice.
Partial Public Class FiscalPrinters_Aeg

#Region "Funciones para imprimir en DnF"

    ''' <summary>
    ''' Prints a payment receipt as a non-fiscal document. Most lines join a field of a fresh
    ''' ReciboDatos with the matching field of alldata, the ReciboDatos part first, and cut the
    ''' result to isizes characters. Returns True only when the document closes; a failed header or
    ''' open closes the port and returns False.
    ''' </summary>
    Friend Function AEG_ReciboPago(NroRecibo As Integer, alldata As Object, isizes As Short) As Boolean
        Dim Exito As Boolean = False
        Dim BufferDatos As New ReciboDatos
        Dim Buffer_plus As ReciboDatosInlude
        ' alldata is converted implicitly to ReciboDatosInlude; an object of another type throws
        ' here, outside the Try, before AEG_Iniciopts runs.
        Buffer_plus = alldata
        Dim contdesc As Integer
        ' contdesc2 counts characters since the last wrapped chunk. It is shared by all payment
        ' lines and is back at 0 after each line, because the last character of a line always
        ' triggers a send.
        Dim contdesc2 As Integer
        '2- Envia los datos
        AEG_Iniciopts()

        Try
            Exito = AEG_HeaderDocNofiscal()
            If Exito = False Then
                AEG_Closeport()
                Return False
            End If
            ' The title is the receipt label followed by the number padded to six digits, so 42
            ' gives 000042, all cut to isizes.
            Exito = AEG_OpenDocNofiscal(Left(BufferDatos.reciboNro & Format(NroRecibo, "000000"), isizes))
            If Exito = False Then
                AEG_Closeport()
                Return False
            End If
            AEG_SendItemDocNofiscal("efeNegJuCeDNF", Left(BufferDatos.nombre, isizes))
            AEG_SendItemDocNofiscal("", Left(Buffer_plus.nombre, isizes))
            AEG_SendItemDocNofiscal("", Left(BufferDatos.rifCedula & " " & Buffer_plus.rifCedula, isizes))
            AEG_SendItemDocNofiscal("", Left(BufferDatos.concepto, isizes))
            AEG_SendItemDocNofiscal("", Left(Buffer_plus.concepto, isizes))
            AEG_SendItemDocNofiscal("", Left(BufferDatos.fechaEmite & " " & Buffer_plus.fechaEmite, isizes))
            AEG_SendItemDocNofiscal("", Left(BufferDatos.horaEmite & " " & Buffer_plus.horaEmite, isizes))
            AEG_SendItemDocNofiscal("", Left(BufferDatos.ambitoDocumento, isizes))
            AEG_SendItemDocNofiscal("", Left(Buffer_plus.ambitoDocumentos, isizes))
            AEG_SendItemDocNofiscal("", Left(BufferDatos.numeroDocumento, isizes))
            AEG_SendItemDocNofiscal("", Left(Buffer_plus.numeroDocumento, isizes))
            'Moneda para factura
            AEG_SendItemDocNofiscal("", Left(BufferDatos.monedaDoc & " " & Buffer_plus.monedaDoc, isizes))
            AEG_SendItemDocNofiscal("", Left(BufferDatos.tasaCambioMoneda & " " & Buffer_plus.tasaCambioMoneda, isizes))
            ' Each optional date or amount line below is printed only when its alldata value is
            ' non-empty.
            If Not Buffer_plus.fechaInicio = "" Then
                AEG_SendItemDocNofiscal("", Left(BufferDatos.fechaInicio & " " & Buffer_plus.fechaInicio, isizes))
            End If
            If Not Buffer_plus.totalDeudaInicial = "" Then
                AEG_SendItemDocNofiscal("", Left(BufferDatos.totalDeudaInicial & " " & Buffer_plus.totalDeudaInicial, isizes))
            End If
            If Not Buffer_plus.totalPagosPrevios = "" Then
                AEG_SendItemDocNofiscal("", Left(BufferDatos.totalPagosPrevios & " " & Buffer_plus.totalPagosPrevios, isizes))
            End If
            If Not Buffer_plus.totalRecibo = "" Then
                AEG_SendItemDocNofiscal("", Left(BufferDatos.totalRecibo & " " & Buffer_plus.totalRecibo, isizes))
            End If
            If Not Buffer_plus.totalDeuda = "" Then
                AEG_SendItemDocNofiscal("", Left(BufferDatos.totalDeuda & " " & Buffer_plus.totalDeuda, isizes))
            End If
            ' listadoPagosCodif holds payment entries separated by " -!>", and each entry holds
            ' fields separated by "|".
            If Not Buffer_plus.listadoPagosCodif = "" Then
                AEG_SendItemDocNofiscal("", Left(BufferDatos.titulodeMediosPagosCobros, isizes))
                Dim needfeed As Integer
                Dim N As Integer
                Dim bufferForms = Split(Buffer_plus.listadoPagosCodif, " -!>")

                For N = 0 To UBound(bufferForms)
                    Dim pagosLinea() As String
                    pagosLinea = Split(bufferForms(N), "|")
                    Dim J As Integer
                    Dim LineaCompleta As String = ""
                    For J = 0 To UBound(pagosLinea)
                        ' Every field is followed by a dash, so an entry "A|10" prints as "A-10-".
                        LineaCompleta = LineaCompleta & pagosLinea(J) & "-"
                    Next
                    If Not LineaCompleta = "" Then
                        AEG_SendItemDocNofiscal("", Left(LineaCompleta, isizes))
                        ' Text past isizes is printed in further chunks of isizes characters. With
                        ' isizes 10 and a 25-character line: the first 10 go above, at contdesc 20
                        ' the counter has reached 9 and Mid starts at 11 for 10 characters, and at
                        ' contdesc 25 (the end) Mid starts at 21 for the last 5.
                        If LineaCompleta.Length > isizes Then
                            For contdesc = isizes + 1 To LineaCompleta.Length
                                If contdesc2 = isizes - 1 Or contdesc = LineaCompleta.Length Then
                                    needfeed = 1
                                Else
                                    contdesc2 = contdesc2 + 1
                                End If
                                If needfeed = 1 Then
                                    AEG_SendItemDocNofiscal("", Mid(LineaCompleta, contdesc - contdesc2, isizes))
                                    needfeed = 0
                                    contdesc2 = 0
                                End If
                            Next
                        End If

                    End If
                Next
            End If
            ' The receipt total is printed again at the bottom, label and value on separate lines,
            ' whether or not it was printed above.
            AEG_SendItemDocNofiscal("", Left(BufferDatos.totalRecibo, isizes))
            AEG_SendItemDocNofiscal("", Left(Buffer_plus.totalRecibo, isizes))
            ' Last line names the issuing company and its tax ID, cut to isizes.
            AEG_SendItemDocNofiscal("", Left(NombreEmpresa.ToString & " - " & RifEmpresa.ToString, isizes))
            Exito = AEG_CloseDocNofiscal("   ")
            Dim Retorna As Boolean = False
            ' On a failed close the printer status is read before returning False; the port is
            ' closed either way.
            If Not Exito Then
                AEG_GetReadStatus()
                Retorna = False
            Else
                Retorna = True
            End If
            AEG_Closeport()
            Return Retorna
        Catch ex As Exception
            ' AEG_CancelTR replaces AEG_Closeport on this path.
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            AEG_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints an order slip as a non-fiscal document from the rows of the DataGridView passed in
    ''' Obji. Grid columns read: 0 quantity, 1 code, 2 description, 3 unit price, 5 tax name, 16
    ''' line discount percent. Layouts assume isizes of at least 22; a smaller width makes Left or
    ''' Space throw, which ends in the Catch.
    ''' </summary>
    Friend Function AEG_Pedidos(npedido As String, Obji As Object, n2 As String, n3 As String, n4 As String, n5 As String, n6 As String, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, SubTotal As Double, TotalDoc As Double, b1 As Double, b2 As Double, b3 As Double, be As Double, i1 As Double, i2 As Double, i3 As Double, isizes As Short) As Boolean
        'Para Factura
        Dim Exito As Boolean = False
        AEG_Iniciopts()
        Try
            '1- Envia los datos
            Exito = AEG_HeaderDocNofiscal()
            If Exito = False Then
                AEG_Closeport()
                Return False
            End If
            ' Obji must hold a DataGridView; any other type throws here and is caught below.
            Dim Cajita As System.Windows.Forms.DataGridView = Obji
            Exito = AEG_OpenDocNofiscal("PEDIDO #: " & npedido)
            If Exito = False Then
                AEG_Closeport()
                Return False
            Else

                AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
                AEG_SendItemDocNofiscal("", Left(IDpais.ToString & ": " & n2, isizes))
                AEG_SendItemDocNofiscal("", Left("CLIENTE: " & n3, isizes))
                AEG_SendItemDocNofiscal("", "EQUIPO: " & YoSoy)
                ' Comparing a String with Nothing in VB also matches "", so the operator line is
                ' skipped when no operator is set or it is empty.
                If Not OperadorDiariodeTurno = Nothing Then
                    AEG_SendItemDocNofiscal("", "OPERADOR DE CAJA: " & OperadorDiariodeTurno)
                End If
                AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
                ' "Descrip..." is exactly 10 characters and "Precio" is right-aligned in the
                ' remaining isizes-10, so the heading fills the whole width.
                AEG_SendItemDocNofiscal("", Left("Descrip...", 10) & (Right(Space(isizes - 10) & "Precio", isizes - 10)))
                Dim uniTT As Double
                Dim uniD As Double
                Dim Fila As Integer
                Dim TipoDatoExento As String
                For Fila = 0 To Cajita.Rows.Count - 1      'graba pedidos

                    ' Only whether the tag is "(E)" is used later: it picks the (E) or (G) marker
                    ' printed on the item line. Unknown tax names count as exempt.
                    If Cajita(5, Fila).Value = DevTaxNameSTR(0) Then
                        TipoDatoExento = "(E)"
                    ElseIf Cajita(5, Fila).Value = DevTaxNameSTR(1) Then
                        TipoDatoExento = Iva1 & "%"
                    ElseIf Cajita(5, Fila).Value = DevTaxNameSTR(2) Then
                        TipoDatoExento = Iva2 & "%"
                    ElseIf Cajita(5, Fila).Value = DevTaxNameSTR(3) Then
                        TipoDatoExento = Iva3 & "%"
                    ElseIf Cajita(5, Fila).Value = DevTaxNameSTR(4) Then
                        TipoDatoExento = 0 & "%"
                    Else
                        TipoDatoExento = "(E)"
                    End If
                    ' Locals declared with Dim inside a loop keep their value from the previous
                    ' iteration in VB, so this is set to zero explicitly for every row.
                    Dim tmpdsct As Double = 0
                    If IsNumeric(Cajita(16, Fila).Value) Then
                        tmpdsct = Cajita(16, Fila).Value
                    End If
                    ' Discount is a percentage of the unit price: price 100 with 10 gives uniD 90,
                    ' and quantity 3 gives uniTT 270.
                    uniD = CDbl(Cajita(3, Fila).Value) - (CDbl(Cajita(3, Fila).Value) * tmpdsct / 100)
                    uniTT = uniD * CDbl(Cajita(0, Fila).Value)
                    Dim tmps As String
                    tmps = Cajita(2, Fila).Value
                    ' With Fis1 set, the item code is put before the description.
                    If Fis1 = True Then
                        tmps = Cajita(1, Fila).Value.ToString & "-" & Cajita(2, Fila).Value
                    End If
                    Dim ivaImp As String = "(G)"
                    If TipoDatoExento = "(E)" Then
                        ivaImp = "(E)"
                    End If
                    ' Rows with zero or negative quantity print only their description, with no
                    ' price.
                    If CDbl(Cajita(0, Fila).Value) <= 0 Then
                        AEG_SendItemDocNofiscal("", Left(tmps, isizes))
                    Else
                        ' Wide layout: 9 for quantity, isizes-44 for description, 3 for the tax
                        ' marker, 14 each for unit price and line total, plus four spaces, adding
                        ' up to exactly isizes.
                        If isizes > 77 Then
                            AEG_SendItemDocNofiscal("", Right(Space(9) & My_Formati(Cajita(0, Fila).Value, 3, 0), 9) & " " & Left(tmps.ToUpper & Space(isizes - 44), isizes - 44) & " " & ivaImp & " " & Right(Space(14) & Format(uniD, "#,##0.00"), 14) & " " & Right(Space(14) & Format(uniTT, "#,##0.00"), 14))
                        Else
                            ' Narrow layout: a single unit prints description, marker and price on
                            ' one line of (isizes-22)+1+3+1+17 = isizes characters; other
                            ' quantities first print "qty x price" and then the line total.
                            If CDbl(Cajita(0, Fila).Value) = 1 Then
                                AEG_SendItemDocNofiscal("", Left(tmps & Space(isizes), isizes - 22) & " " & ivaImp & " " & Right(Space(17) & Mone.ToString & Format(uniD, "#,##0.00"), 17))
                            Else
                                AEG_SendItemDocNofiscal("", My_Formati(Cajita(0, Fila).Value, 3, 0) & " x " & Mone.ToString & Format(uniD, "#,##0.00"))
                                AEG_SendItemDocNofiscal("", Left(tmps & Space(isizes), isizes - 22) & " " & ivaImp & " " & Right(Space(17) & Mone.ToString & Format(uniTT, "#,##0.00"), 17))
                            End If
                        End If

                    End If
                    ' The discount percentage is noted under the item, since the printed prices
                    ' already include it.
                    If tmpdsct > 0 Then
                        AEG_SendItemDocNofiscal("", "Descuento en Producto " & tmpdsct & "% ")
                    End If
                Next
                AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
                Dim fgu As String = ""
                ' TotalDoc is printed as given, not summed from the rows; the line is
                ' (isizes-19)+2+17 = isizes wide.
                AEG_SendItemDocNofiscal("", fgu & Left("TOT** " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & Mone.ToString & Format(TotalDoc, "#,##0.00"), 17))
                AEG_SendItemDocNofiscal("", StrDup(isizes, "-"))
                Exito = AEG_CloseDocNofiscal("   ")
                Dim Retorna As Boolean = False
                If Not Exito Then
                    AEG_GetReadStatus()
                    Retorna = False
                Else
                    Retorna = True
                End If
                AEG_Closeport()
                Return Retorna
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            AEG_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints textTest eight times in one non-fiscal document, each with an effect code passed to
    ''' AEG_SendItemDocNofiscal. The result depends only on the close; exceptions cancel without a
    ''' message.
    ''' </summary>
    Friend Function AEG_PrintText(textTest As String) As Boolean
        Dim Exito As Boolean = False
        AEG_Iniciopts()
        Try
            Exito = AEG_HeaderDocNofiscal()
            If Exito = False Then
                AEG_Closeport()
                Return False
            End If
            Exito = AEG_OpenDocNofiscal("")
            If Exito = False Then
                AEG_Closeport()
                Return False
            End If
            Exito = AEG_SendItemDocNofiscal("efeNegJuCeDNF", textTest)

            AEG_SendItemDocNofiscal("efeNorJuIzDNF", textTest)

            AEG_SendItemDocNofiscal("efeNorJuIzDNF", textTest)

            AEG_SendItemDocNofiscal("efeNegJuCeDNF", textTest)

            AEG_SendItemDocNofiscal("efeNoDAnJuIzDNF", textTest)

            AEG_SendItemDocNofiscal("efeNoDAlJuIzDNF", textTest)

            AEG_SendItemDocNofiscal("efeNorJuIzDNF", textTest)

            AEG_SendItemDocNofiscal("efeNorJuIzDNF", textTest)

            Exito = AEG_CloseDocNofiscal("   ")
            Dim Retorna As Boolean = False
            If Not Exito Then
                AEG_GetReadStatus()
                Retorna = False
            Else
                Retorna = True
            End If
            AEG_Closeport()
            Return Retorna
        Catch ex As Exception
            AEG_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Detmon must carry at least eight "|"-separated fields: 0 invoice number, 1 amount, 2
    ''' customer, 3 ID, 4 address, 5 phone, 6 invoice date, 7 printer serial. Fewer fields raise an
    ''' index error that the Catch handles. A Nothing or empty Detmon returns False without touching
    ''' the printer.
    ''' </summary>
    Friend Function AEG_CuponSorteoPRT(Detmon As String, isizes As Short) As Boolean
        If Detmon = Nothing Then Exit Function
        Dim Otros() As String = Split(Detmon, "|")
        Dim Exito As Boolean = False
        AEG_Iniciopts()
        Try
            '1- Envia los datos
            Exito = AEG_HeaderDocNofiscal()
            If Exito = False Then
                AEG_Closeport()
                Return False
            End If
            Exito = AEG_OpenDocNofiscal("")
            If Exito = False Then
                AEG_Closeport()
                Return False
            Else
                AEG_SendItemDocNofiscal("", "CUPON")
                AEG_SendItemDocNofiscal("", Left("CLIENTE: " & Otros(2), isizes))
                AEG_SendItemDocNofiscal("", Left(IDpais.ToString & ": " & Otros(3), isizes))
                AEG_SendItemDocNofiscal("", Left("Dirección: " & Otros(4), isizes))
                AEG_SendItemDocNofiscal("", Left("Teléfono: " & Otros(5), isizes))
                AEG_SendItemDocNofiscal("", Left("FACTURA: " & Otros(0) & " de Fecha: " & Otros(6), isizes))
                ' The printer serial line is printed only when field 7 is non-empty.
                If Not Otros(7) = "" Then
                    AEG_SendItemDocNofiscal("", Left("SERIAL IMPRESORA FISCAL: " & Otros(7), isizes))
                End If

                AEG_SendItemDocNofiscal("", Left("Monto de la Compra: " & Mone.ToString & " " & My_Formati(Otros(1), DecTot, 1), isizes))

                AEG_SendItemDocNofiscal("", "     ")

                Exito = AEG_CloseDocNofiscal("   ")
                Dim Retorna As Boolean = False
                If Not Exito Then
                    AEG_GetReadStatus()
                    Retorna = False
                Else
                    Retorna = True
                End If
                ' Short pause after the close, before the port is released.
                Threading.Thread.Sleep(30)
                AEG_Closeport()
                Return Retorna
            End If
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            AEG_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints the fiscal invoice. After the header and opening with customer data, each grid row is
    ''' sent as an item with its tax code, optional line discount and an extra line for lot,
    ''' warranty and serials. Then come the coupon note, the global discount or surcharge, payments,
    ''' optional footer and barcode, and the close. Each failing step cancels through AEG_CancelTR
    ''' and returns False, and PFNerror is left True when opening, closing or an exception fails.
    ''' </summary>
    Friend Function AEG_Legal(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados As Double(), MontosPagadosDet As String(), Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, Optional nota1 As String = "", Optional nota2 As String = "", Optional CuponDesc As String = "", Optional NmontoIGTF As Double = 0) As Boolean
        'Para Factura
        Dim Cajita As System.Windows.Forms.DataGridView = Obji
        Dim uniT As Double
        Dim PRUNI As Double
        Dim Exito As Boolean
        ' Cam is the text width, in characters, used to cut the invoice's free-text lines.
        Dim Cam As Integer = 48
        AEG_Iniciopts()
        Try
            ' PFNerror is shared state, reset here so an earlier failure does not abort this
            ' invoice.
            PFNerror = False
            Exito = Fis_Fct_Header()
            If Exito = False Then
                ' A failed fiscal header cancels the transaction instead of only closing the port.
                AEG_CancelTR()
                Return False
            End If
            Dim trozo As String
            trozo = Left("Pedido: " & PedNum, 19)
            Dim t2 As String = ""
            ' t2 packs both items into one line: up to 15 characters for packages plus a space,
            ' then up to Cam-16 = 32 for transport, at most 48.
            If Not CajasBul = Nothing Then
                t2 = Left("Bultos " & CajasBul, 15) & " "
            End If
            If Not Transporte = "" Then
                t2 = t2 & Left("Transp " & Transporte, Cam - 16)
            End If
            Dim Cond_pago_txt As String = "CONTADO"
            If Cond_pago = True Then
                Cond_pago_txt = Left("CREDITO, Vence " & FechaVence, Cam)
            End If
            Exito = Fis_Fct_OpenDoc(cii, clinti, diri, tili, vendedor, OperadorDiariodeTurno, trozo, Cond_pago_txt, t2)
            ' Short pause after opening the document, before any check or item is sent.
            System.Threading.Thread.Sleep(50)
            If Not Exito Then
                PFNerror = True
            End If
            If PFNerror = True Then
                AEG_CancelTR()
                Return False
            End If

            Dim X As Integer
            For X = 0 To Cajita.Rows.Count - 1      'graba pedidos
                ' Tax codes sent to the printer: 2, 3 and 4 for DevTaxNameSTR(1) to (3), 5 for
                ' DevTaxNameSTR(5), and 1 for any other name.
                Dim TipoDatoExento As Byte = 1
                If Cajita(5, X).Value = DevTaxNameSTR(1) Then
                    TipoDatoExento = 2
                ElseIf Cajita(5, X).Value = DevTaxNameSTR(2) Then
                    TipoDatoExento = 3
                ElseIf Cajita(5, X).Value = DevTaxNameSTR(3) Then
                    TipoDatoExento = 4
                ElseIf Cajita(5, X).Value = DevTaxNameSTR(5) Then
                    TipoDatoExento = 5
                End If
                Dim QtyItem As Double = Cajita(0, X).Value
                Dim tmpdsct As Double = 0
                If IsNumeric(Cajita(16, X).Value) Then tmpdsct = Cajita(16, X).Value
                PRUNI = Cajita(3, X).Value
                uniT = PRUNI * QtyItem
                Dim tmps As String
                tmps = Cajita(2, X).Value
                If Fis1 = True Then
                    tmps = Cajita(1, X).Value.ToString & " " & Cajita(2, X).Value
                End If
                ' "FACTURA" and "TOTAL" inside descriptions are masked with asterisks before being
                ' sent as item text.
                Exito = Fis_Fct_SendItem(tmps.Replace("FACTURA", "F*CTUR*").Replace("TOTAL", "T*TAL"), TipoDatoExento, PRUNI, QtyItem)
                If Not Exito Then
                    AEG_GetReadStatus()
                    AEG_CancelTR()
                    Return False
                End If
                If tmpdsct > 0 Then
                    ' The column 16 percentage is applied right after the item it belongs to, so
                    ' the order of these two calls matters.
                    Exito = Fis_Fct_DescRecByItem(0, False, tmpdsct)
                    If Not Exito Then
                        AEG_CancelTR()
                        Return False
                    End If
                End If


                Dim Serialitos As String = ""
                ' Lot (columns 18 and 19, with Fis7), warranty (column 7, with Fis2) and serials
                ' (column 10) are joined into a single extra line under the item.
                If Fis7 And Not CStr(Cajita(18, X).Value) = "" And Not CStr(Cajita(19, X).Value) = "" Then
                    Dim lotenumero As String = "Lote Nro. " & Cajita(18, X).Value & "-" & Cajita(19, X).Value
                    Serialitos = Serialitos & Left(lotenumero, Cam)
                End If
                If Fis2 And Cajita(7, X).Value <> "" Then
                    Serialitos = Serialitos & "Garantia: " & Left(Cajita(7, X).Value, Cam)
                End If
                ' Serials in column 10 are split on "#" and the last piece is dropped, so "A1#B2#"
                ' prints "S/N: A1 B2 ".
                If Not Trim(Cajita(10, X).Value) = "" And Not PREPARAsERIAL Then
                    Dim partesSerie() As String
                    Dim New_X As Integer
                    Dim letrax As Object = "S/N: "
                    partesSerie = Split(Cajita(10, X).Value, "#")
                    For New_X = LBound(partesSerie) To UBound(partesSerie) - 1
                        letrax = letrax & partesSerie(New_X) & " "
                    Next
                    Serialitos = Serialitos & letrax
                End If
                If Not Serialitos.Equals("") Then
                    Fis_Fct_SendExtraItem(Serialitos)
                End If
            Next
            ' CuponDesc is "|"-separated; fields 1 and 2 go into the discount note, so it needs at
            ' least three fields.
            If Not CuponDesc = "" Then
                Dim newgdat() As String
                newgdat = Split(CuponDesc, "|")
                Fis_Fct_SendExtraItem("*** DCTO " & newgdat(1) & " - " & newgdat(2) & " ***")
            End If
            Dim Cual_Descuentoy_r As Byte = 0
            Dim Cuanto As Double = 0
            ' Code 0 means no adjustment, 1 a discount of prdes and 2 a surcharge of prRec. If
            ' both are positive the surcharge wins, being assigned last: prdes 5 and prRec 3 send
            ' code 2 with 3.
            If prdes > 0 Then Cual_Descuentoy_r = 1 : Cuanto = prdes
            If prRec > 0 Then Cual_Descuentoy_r = 2 : Cuanto = prRec
            Exito = Fis_Fct_SubTotalDctoRec(Cual_Descuentoy_r, Cuanto)
            If Not Exito Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            ' Payments are sent after the subtotal adjustment, with the credit flag, the amount
            ' due, the list of paid amounts and the IGTF amount.
            Exito = Fis_MediosdePagos(0, Cond_pago, MontoApagar, MontosPagados, NmontoIGTF)
            If Not Exito Then
                AEG_GetReadStatus()
                AEG_CancelTR()
                Return False
            End If
            Dim ColetillaMixTasaCambio As String = ""
            Dim ColetillaMixTasaCambio2 As String = ""
            Dim trozo5 As String = ""
            ' mensajeNuevo must not be Nothing; .Length would throw and the invoice would be
            ' cancelled in the Catch.
            If mensajeNuevo.Length > 2 Then
                ColetillaMixTasaCambio = mensajeNuevo.ToString
            End If
            If Fis8 = True Then
                ColetillaMixTasaCambio2 = ColetillaTasaCambioFiscal(MontoApagar, 0)
            End If
            If FisMsgDynamic.Length > 2 Then
                trozo5 = Left(FisMsgDynamic.ToString, 40)
            End If
            ' The footer is sent only when one of the three texts is non-empty; the dynamic
            ' message is cut to 40 characters.
            If ColetillaMixTasaCambio <> "" Or ColetillaMixTasaCambio2 <> "" Or trozo5 <> "" Then
                Exito = Fis_Fct_SendFooterInvoice(ColetillaMixTasaCambio, ColetillaMixTasaCambio2, trozo5)
            End If
            ' A barcode of the order number is printed only when both Fis5 and SIcodigobarra are
            ' set.
            If Fis5 Then
                If SIcodigobarra Then
                    Fis_CodeBarras(3, PedNum, 3)
                End If
            End If
            ' A failed close marks PFNerror and cancels; the port is closed after either outcome.
            Exito = Fis_Fct_CloseDoc()
            If Not Exito Then
                PFNerror = True
            End If
            Dim Retorna As Boolean = True
            If PFNerror = True Then
                AEG_CancelTR()
                Retorna = False
            End If
            AEG_Closeport()
            Return Retorna
        Catch ex As Exception
            ' Any exception shows the message, cancels the transaction and leaves PFNerror True
            ' for the caller.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            AEG_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

#End Region

End Class
