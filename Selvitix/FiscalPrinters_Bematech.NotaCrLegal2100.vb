' Prints two kinds of fiscal documents on a Bematech printer through the FI library calls: a
' credit note (Bm_LegNotaCrDepreciada) and a sale receipt or invoice (BM_Legal2100), both built
' from the rows of a DataGridView. Both follow the same fixed order of calls. First BM_Papel
' checks the printer and BM_AnularCupon cancels any open coupon. Then the document is opened and
' its number is read, each grid row is sent as an item, closing is started, payments are recorded,
' and FinalizarCierreCupon prints a trailer of lines at most 38 characters long. Any library
' return other than 1, or any exception, shows a message, cancels the coupon, sets the class-level
' PFNerror to True and returns False. A True result therefore means every step reported 1.
Partial Public Class FiscalPrinters_Bematech

#Region "    IMPRESORAS     BEMATECH CON DLL "
    ''' <summary>
    ''' Prints a credit note whose line prices already include the row discount, the global discount
    ''' and the global surcharge. For that reason it sends a zero item discount and a zero closing
    ''' discount to the printer. Grid columns read are 0 (quantity), 1 (code, used when Fis1 is
    ''' set), 2 (description), 3 (unit price), 5 (tax name), 6 (unit), 10 (serials separated by '#')
    ''' and 16 (row discount percent).
    ''' </summary>
    Friend Function Bm_LegNotaCrDepreciada(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double _
                                           , prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String,
                                           cii As String, diri As String, tili As String, FechaEmite As String,
                                           FechaVence As String, vendedor As String, Transporte As String,
                                            CajasBul As String, MontosPagados As Double(), MontosPagadosDet As String(),
                                    Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String,
                                           nota2 As String, serialprt1 As String, NmontoIGTF As Double) As Boolean
        ' Obji must be a DataGridView; any other object makes DirectCast throw before anything is
        ' printed.
        Dim Datagrid1 As DataGridView = DirectCast(Obji, DataGridView)
        Dim i As Double
        Dim coli1 As New System.Text.StringBuilder
        Dim nItemsDescount As Integer = 0 'para contar cuante veces dio descuento
        PFNerror = False
        ' BM_Papel returning True means the printer answered, so any coupon left open is cancelled
        ' first. False leaves PFNerror set and the method returns False before a document is
        ' opened.
        If BM_Papel() Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If
        If PFNerror Then
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            Return False
        End If
        Dim HuboError As Boolean = False
        Dim nRet As Int32 = 0
        Dim ctra, ctrb, ctrc, ctrd As String
        ' The client name is limited to 40 characters. The due date is split into its first two
        ' characters, characters 4–5 and the last two characters after trimming, so a dd/mm/yyyy
        ' string yields day, month and the year's last two digits.
        ctra = Strings.Left(clinti, 40)
        ctrb = Strings.Left(FechaVence.ToString, 2)
        ctrc = Strings.Mid(FechaVence.ToString, 4, 2)
        ctrd = Strings.Right(Trim(FechaVence.ToString), 2)

        Dim opcNC As String = "12"    '12	NOTA DE CREDITO 	Comprobante de venta	Detalle
        Dim opcAJUSTE01 As String = "00" '00	NINGUNO    Se utiliza también en algunas 'notas
        Dim opcAJUSTE02 As String = "00"    '00	NINGUNO     Se utiliza también en algunas'notas

        ' Opens the credit note. serialprt1 and nota1 are passed straight through, and the return
        ' must be exactly 1 to go on.
        nRet = Bematech_FI_AbreNotaDeCredito(ctra, serialprt1, cii, ctrb, ctrc, ctrd, opcNC, opcAJUSTE01, opcAJUSTE02, nota1)

        If nRet <> 1 Then
            PFNerror = True
            Return False
        End If
        ' Reads the credit note number right after opening and before any item is sent.
        BM_NumeroNC()

        Try
            'Imprime los Items
            Dim alic1 As String = ""
            Dim ItemUniMed As String = ""
            Dim renglon As Integer
            Dim art As String = ""
            Dim rif As String = ""
            Dim marcaDescuento As String
            For renglon = 0 To Datagrid1.Rows.Count - 1

                'CASO 3 MONEDAS
                If Datagrid1.Item(5, renglon).Value = DevTaxNameSTR(0) Then
                    alic1 = "II"
                ElseIf Datagrid1.Item(5, renglon).Value = DevTaxNameSTR(1) Then
                    alic1 = Format(Iva1, "00.00")
                ElseIf Datagrid1.Item(5, renglon).Value = DevTaxNameSTR(2) Then
                    alic1 = Format(Iva2, "00.00")
                ElseIf Datagrid1.Item(5, renglon).Value = DevTaxNameSTR(3) Then
                    alic1 = Format(Iva3, "00.00")
                ElseIf Datagrid1.Item(5, renglon).Value = DevTaxNameSTR(5) Then
                    alic1 = "PP"
                Else
                    alic1 = "II"
                End If

                ' en el caso de que la cantidad se fraccione.

                Dim dcto1 As Double = 0
                ' A non-numeric or empty discount cell counts as 0, so the row gets no discount
                ' and no " (-dcto) " mark.
                If IsNumeric(Datagrid1.Item(16, renglon).Value) Then
                    dcto1 = CDbl(Datagrid1.Item(16, renglon).Value)
                End If
                i = CDbl(Datagrid1.Item(3, renglon).Value)
                ' The price is reduced by the row discount, then the global discount is applied to
                ' what remains, then the surcharge to that result, each amount passing through
                ' My_Formati with DecTot. Example with price 100, row 10%, global 5% and surcharge
                ' 2%: 100−10 = 90, 90−4.5 = 85.5, 85.5+1.71 = 87.21.
                Dim rtib As Double = My_Formati(i * dcto1 / 100, DecTot, 0)
                i = i - rtib
                Dim rtiv As Double = My_Formati(i * prdes / 100, DecTot, 0)
                i = i - rtiv
                Dim rtvc As Double = My_Formati(i * prRec / 100, DecTot, 0)
                i = i + rtvc
                i = My_Formati(i, DecTot, 0)

                art = Datagrid1.Item(2, renglon).Value
                ' ctrd briefly holds "29" as the description width used in the Left call below. It
                ' is then reused for DecTot, so the order of these assignments matters.
                ctrd = "29"
                ItemUniMed = "I"

                ctrc = My_Formati(Datagrid1.Item(0, renglon).Value, 0, 0)
                rif = ""
                If Fis1 Then rif = Microsoft.VisualBasic.Left(Datagrid1.Item(1, renglon).Value, 13)
                ' A unit other than DevUniMedidaStr(0) marks the item as fractional ("F") and
                ' sends the quantity with 3 decimals instead of 0.
                If UCase(Datagrid1.Item(6, renglon).Value) <> DevUniMedidaStr(0) Then
                    ItemUniMed = "F"
                    ctrc = My_Formati(Datagrid1.Item(0, renglon).Value, 3, 0)
                End If
                marcaDescuento = ""
                If dcto1 > 0 Then
                    marcaDescuento = " (-dcto) "
                    nItemsDescount += 1
                End If
                nRet = 0

                ' The " (-dcto) " mark is appended before cutting to 29 characters, so long
                ' descriptions lose their end rather than the mark being dropped only when space
                ' is short.
                ctra = Microsoft.VisualBasic.Left((art + marcaDescuento), ctrd)
                ctrd = DecTot
                ' The price is formatted with 2 decimals and any period is turned into a comma,
                ' the decimal separator sent to the printer.
                ctrb = Replace(My_Formati(i, 2, 0), ".", ",")
                opcNC = "%"
                ' The item discount sent is always zero because the discounts were already taken
                ' out of the price above.
                opcAJUSTE01 = Replace(Format(0, "00.00"), ",", "")

                nRet = Bematech_FI_VendeArticulo(rif, ctra, alic1, ItemUniMed, ctrc, ctrd, ctrb, opcNC, opcAJUSTE01)

                ' Return 1 is success, and -2, -3 and -4 get specific messages. Every other value
                ' is treated as a generic item failure, and any failure cancels the whole
                ' document.
                If nRet = 1 Then
                    PFNerror = False
                ElseIf nRet = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True
                ElseIf nRet = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbNewLine &
                           "El Impuesto agregado a este producto no es valido",
                                 MsgBoxStyle.Critical, "Error en valor de IVA")
                    PFNerror = True
                ElseIf nRet = -4 Then
                    MsgBox("Archivo de inicialización (Bemafi32.ini) No encontrado", MsgBoxStyle.Critical, "No se encuentra el archivo")
                    PFNerror = True
                Else
                    MsgBox("Ha ocurrido un error al enviar el Item", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If

                If PFNerror Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If

                ' Each '#'-separated serial in column 10 is printed as an extra "S/N: "
                ' description line, but only when PREPARAsERIAL is False. The return of these
                ' calls is not checked.
                If Trim(Datagrid1.Item(10, renglon).Value) <> "" And PREPARAsERIAL = False Then
                    Dim vecprd() As String = Split(Datagrid1.Item(10, renglon).Value, "#")
                    nRet = 0
                    Dim xser As Integer
                    For xser = LBound(vecprd) To UBound(vecprd)
                        ctrb = "S/N: " & vecprd(xser)
                        nRet = Bematech_FI_ExtenderDescripcionArticulo(ctrb)  '<-- solo en serial, 45 caracteres de serial
                    Next
                End If
            Next

            Try 'cierre de cupon
                ' The firmware text is read with Val, so a non-numeric prefix yields 0 and takes
                ' the older branch. Below 10022 the closing starts with a zero percent discount;
                ' otherwise the IGTF closing call is used.
                Dim FW As Int32 = Val(BM_Firmware())
                If FW < 10022 Then
                    nRet = 0

                    ctrb = "D" ' d descuento %,2
                    opcAJUSTE01 = "%"
                    ctrc = "00.00"
                    nRet = Bematech_FI_IniciaCierreCupon(ctrb, opcAJUSTE01, ctrc)
                    If nRet <> 1 Then
                        PFNerror = True
                    End If
                Else
                    ' The IGTF amount is sent with 2 decimals when positive, and "0" otherwise.
                    ' The closing call is made in both cases on this firmware branch.
                    If NmontoIGTF > 0 Then
                        ctrc = Format(NmontoIGTF, "0.00")  '<-- esta funcion lo requiere desde la version 1.0022
                        nRet = Bematech_FI_IniciaCierreCuponIGTF(ctrc)
                    Else
                        'en un comprobante de solo exportaciones
                        ctrc = CStr(0)
                        nRet = Bematech_FI_IniciaCierreCuponIGTF(ctrc)
                    End If
                    If nRet <> 1 Then
                        PFNerror = True
                    End If
                End If

            Catch ex As Exception
                MsgBox("Ocurrió un Error el cerrar el documento, la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                BM_AnularCupon()
                PFNerror = True
                Return False
            End Try

            nRet = 0
            nRet = 0
            nRet = 0
            ' Credit with no IGTF is recorded as one "CREDITO" payment of Mipago1, described with
            ' the due date. Every other case goes to Bm_MediosdePagos, whose Boolean result is
            ' turned into 1 or 0 so that one check below covers both paths.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    Dim masReserve As Boolean = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    ' Each payment step is followed by a 50 ms pause before the next printer
                    ' command.
                    Threading.Thread.Sleep(50)
                    If masReserve Then nRet = 1
                Else
                    ctrc = "CREDITO" '"CREDITO" -A12'
                    ctrd = Format(Mipago1, "0.00")
                    ctrb = "Vence " & FechaVence
                    nRet = Bematech_FI_EfectuaFormaPagoDescripcionForma(ctrc, ctrd, ctrb)
                    Threading.Thread.Sleep(50)
                End If
            Else
                Dim masReserve As Boolean = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
                If masReserve Then nRet = 1
            End If
            If nRet <> 1 Then
                PFNerror = True
            End If

            If PFNerror Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error # " & nRet)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If
            'cerrar la operacion
            coli1.Length = 0
            If nItemsDescount > 0 Then
                'coletilla descuento
                coli1.Append(Strings.Left("Descuentos en " & nItemsDescount & " Productos", 38) & vbNewLine)
            End If
            If prdes > 0 Then
                'coletilla descuento
                Dim prdescuent As String = Format(prdes, "00.00")
                coli1.Append(Strings.Left("Descuento Global: % " & prdescuent & " - " & Tot_Desc, 38) & vbNewLine)
            End If
            If prRec > 0 Then
                'coletilla descuento
                Dim prrecargo As String = Format(prRec, "00.00")
                coli1.Append(Strings.Left("Recargo Global: % " & prrecargo & " - " & Tot_Recargo, 38) & vbNewLine)
            End If
            'coleetilla Tasa de Cambio
            If Fis8 Then coli1.Append(Strings.Left(ColetillaTasaCambioFiscal(MontoApagar, 0), 38) & vbNewLine)
            If PedNum <> 0 Then coli1.Append(Strings.Left("Pedido: " & PedNum, 38) & vbNewLine)
            ' In VB, comparing a String with Nothing treats an empty string as Nothing, so empty
            ' and null values both skip these lines.
            If Transporte <> Nothing Then coli1.Append(Strings.Left("Transporte: " & Transporte, 38) & vbNewLine)
            If CajasBul <> Nothing Then coli1.Append(Strings.Left("Bultos: " & CajasBul, 38) & vbNewLine)
            If mensajeNuevo <> Nothing Then coli1.Append(Strings.Left(mensajeNuevo, 38))
            nRet = 0

            ctra = coli1.ToString
            nRet = Bematech_FI_FinalizarCierreCupon(ctra)

            If nRet <> 1 Then
                PFNerror = True
            End If

            If PFNerror Then
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, "Error # " & nRet)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            ' PFNerror is already False at this point, so the True branch is the one that runs.
            If PFNerror = False Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        End Try

    End Function
    'Legales 2100
    Friend Function BM_Legal2100(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double _
                                           , prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean,
                                        clinti As String, cii As String, diri As String, tili As String, FechaEmite As String,
                                           FechaVence As String, vendedor As String, Transporte As String,
                                            CajasBul As String, MontosPagados As Double(), MontosPagadosDet As String(),
                                    Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, Optional nota1 As String = "",
                                           Optional nota2 As String = "", Optional CuponDesc As String = "", Optional NmontoIGTF As Double = 0) As Boolean
        ' Same grid layout as the credit note: columns 0, 1, 2, 3, 5, 6 and 16. Serials in column
        ' 10 are not printed here.
        Dim Datagrid1 As DataGridView = DirectCast(Obji, DataGridView)
        Dim i As Double
        Dim coli1 As New System.Text.StringBuilder
        Dim nItemsDescount As Integer = 0 'para contar cuante veces dio descuento
        PFNerror = False
        If BM_Papel() Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If
        If PFNerror Then
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            Return False
        End If
        Dim nRet As Int32 = 0
        Dim ctra, ctrb, ctrc, ctrd As String
        ' An empty client id counts as Nothing in a VB string comparison, so it also opens a plain
        ' coupon. The name and address are each cut to 40 characters, and the phone is appended
        ' after a space.
        If cii <> Nothing Then
            ctra = Strings.Left(clinti, 40)
            ctrb = Strings.Left(diri, 40) & " " & tili
            nRet = Bematech_FI_AbreComprobanteDeVentaEx(cii, ctra, ctrb)
        Else
            ctrb = ""
            nRet = Bematech_FI_AbreCupon(ctrb)
        End If

        If nRet <> 1 Then
            PFNerror = True
            Return False
        End If

        ' Reads the invoice number right after opening and before any item is sent.
        BM_NumeroFCT()

        Try
            'Imprime los Items
            Dim alic1 As String = ""
            Dim ItemUniMed As String = ""
            Dim rif As String
            Dim renglon As Integer
            Dim opcNC, opcAJUSTE01 As String

            For renglon = 0 To Datagrid1.Rows.Count - 1

                'CASO 3 MONEDAS
                If Datagrid1.Item(5, renglon).Value = DevTaxNameSTR(0) Then
                    alic1 = "II"
                ElseIf Datagrid1.Item(5, renglon).Value = DevTaxNameSTR(1) Then
                    alic1 = Format(Iva1, "00.00")
                ElseIf Datagrid1.Item(5, renglon).Value = DevTaxNameSTR(2) Then
                    alic1 = Format(Iva2, "00.00")
                ElseIf Datagrid1.Item(5, renglon).Value = DevTaxNameSTR(3) Then
                    alic1 = Format(Iva3, "00.00")
                ElseIf Datagrid1.Item(5, renglon).Value = DevTaxNameSTR(5) Then
                    alic1 = "PP"
                Else
                    alic1 = "II"
                End If

                ' en el caso de que la cantidad se fraccione.

                Dim dcto1 As Double = 0
                If IsNumeric(Datagrid1.Item(16, renglon).Value) Then
                    dcto1 = CDbl(Datagrid1.Item(16, renglon).Value)
                End If

                i = CDbl(Datagrid1.Item(3, renglon).Value)
                ' Only rows with a positive discount are counted. The count feeds the "Descuentos
                ' en N Productos" trailer line.
                If dcto1 > 0 Then nItemsDescount += 1

                ItemUniMed = "I"

                ctrc = My_Formati(Datagrid1.Item(0, renglon).Value, 0, 0)
                rif = ""
                If Fis1 Then rif = Microsoft.VisualBasic.Left(Datagrid1.Item(1, renglon).Value, 13)
                ' Unlike the credit note, the unit is compared with the literal "UNI". Any other
                ' unit, after upper-casing, is sent as fractional with a 3-decimal quantity.
                If UCase(Datagrid1.Item(6, renglon).Value) <> "UNI" Then
                    ItemUniMed = "F"
                    ctrc = My_Formati(Datagrid1.Item(0, renglon).Value, 3, 0)
                End If

                nRet = 0
                ctra = Strings.Left(Datagrid1.Item(2, renglon).Value, 29)
                ctrd = DecTot
                ctrb = Replace(My_Formati(i, 2, 0), ".", ",")
                opcNC = "%"

                ' The row discount percent is formatted as "00.00" and any comma removed. For
                ' example, 10 gives "10.00" with a period culture and "1000" with a comma culture.
                opcAJUSTE01 = Replace(Format(dcto1, "00.00"), ",", "")

                nRet = Bematech_FI_VendeArticulo(rif, ctra, alic1, ItemUniMed, ctrc, ctrd, ctrb, opcNC, opcAJUSTE01)

                If nRet = 1 Then
                    PFNerror = False
                ElseIf nRet = -2 Then
                    MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                    PFNerror = True
                ElseIf nRet = -3 Then
                    MsgBox("Error de valor en el campo IVA" & vbNewLine &
                           "El Impuesto agregado a este producto no es valido",
                                 MsgBoxStyle.Critical, "Error en valor de IVA")
                    PFNerror = True
                ElseIf nRet = -4 Then
                    MsgBox("Archivo de inicialización (Bemafi32.ini) No encontrado", MsgBoxStyle.Critical, "No se encuentra el archivo")
                    PFNerror = True
                Else
                    ' Item error messages here include the raw return code to help tell failures
                    ' apart.
                    MsgBox("Ha ocurrido un error al enviar el Item (" & nRet & ")", MsgBoxStyle.Critical, "Error de validación")
                    PFNerror = True
                End If

                If PFNerror Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items (" & nRet & "), la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If


            Next
            nRet = 0


            ' The global discount is always sent, even when prdes is 0, because this call starts
            ' the closing. For example, prdes 5 formats as "05.00", and any comma is removed.
            ctrb = Format(prdes, "00.00")
            ctra = "D" ' d descuento %,2
            ctrd = "%"
            ctrc = Replace(ctrb, ",", "")
            nRet = Bematech_FI_IniciaCierreCupon(ctra, ctrd, ctrc)
            If nRet <> 1 Then
                PFNerror = True
            End If

            ' The surcharge is sent only when positive, as a second closing call with "A" and "%".
            ' The variables are reused in a different order, but the arguments land in the same
            ' positions as the discount call.
            If prRec > 0 Then
                ctrb = Format(prRec, "00.00")
                ctrc = "A"
                ctrd = "%"
                ctra = Replace(ctrb, ",", "")
                nRet = Bematech_FI_IniciaCierreCupon(ctrc, ctrd, ctra)
                If nRet <> 1 Then
                    PFNerror = True
                End If
            End If
            ' One check covers both closing calls. The message shows the last return code, which
            ' comes from the surcharge call if one was made.
            If PFNerror Then
                MsgBox("Ocurrió un Error al cerrar el documento (" & nRet & ")", MsgBoxStyle.Critical, "Error en la impresión")
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            nRet = 0
            nRet = 0
            ' Payment handling is the same as in the credit note. A single credit payment is used
            ' only when Cond_pago is set and there is no IGTF; otherwise the split-payment
            ' routine's result decides success.
            If Cond_pago Then
                If NmontoIGTF > 0 Then
                    Dim masReserve As Boolean = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    Threading.Thread.Sleep(50)
                    If masReserve Then nRet = 1
                Else
                    ctra = "CREDITO" '"CREDITO" -A12'
                    ctrb = Format(Mipago1, "0.00")
                    ctrc = "Vence " & FechaVence
                    nRet = Bematech_FI_EfectuaFormaPagoDescripcionForma(ctra, ctrb, ctrc)
                    Threading.Thread.Sleep(50)
                End If
            Else
                Dim masReserve As Boolean = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                Threading.Thread.Sleep(50)
                If masReserve Then nRet = 1
            End If
            If nRet <> 1 Then
                PFNerror = True
            End If

            If PFNerror Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error # " & nRet)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            coli1.Length = 0
            If nItemsDescount > 0 Then
                'coletilla descuento
                coli1.Append(Strings.Left("Descuentos en " & nItemsDescount & " Productos", 38) & vbNewLine)
            End If
            'coleetilla Tasa de Cambio
            If Fis8 Then coli1.Append(Strings.Left(ColetillaTasaCambioFiscal(MontoApagar, 0), 38) & vbNewLine)
            If PedNum <> 0 Then coli1.Append(Strings.Left("Pedido: " & PedNum, 38) & vbNewLine)
            If Transporte <> Nothing Then coli1.Append(Strings.Left("Transporte: " & Transporte, 38) & vbNewLine)
            If CajasBul <> Nothing Then coli1.Append(Strings.Left("Bultos: " & CajasBul, 38) & vbNewLine)
            ' The shift operator line is added only when OperadorDiariodeTurno is not empty. This
            ' trailer has no global discount or surcharge lines, since those were printed at
            ' closing.
            If OperadorDiariodeTurno <> "" Then coli1.Append(Strings.Left("Operador: " & OperadorDiariodeTurno, 38) & vbNewLine)
            If mensajeNuevo <> Nothing Then coli1.Append(Strings.Left(mensajeNuevo, 38))
            ' Payment detail text from BM_ExtraDatosdePagos is appended uncut after the free
            ' message.
            ctrb = BM_ExtraDatosdePagos(MontosPagadosDet)
            If ctrb <> "" Then coli1.Append(ctrb) '<- datos del pago

            ' FisMsgDynamic is printed only when longer than 2 characters, as at most two
            ' 38-character pieces. For example, a 50-character message gives characters 1–38, then
            ' 39–50, and anything past 76 characters is dropped.
            If FisMsgDynamic.Length > 2 Then '(2 LINEAS EN UNA COLETILLA)
                coli1.Append(Strings.Left(FisMsgDynamic.ToString, 38))
                If FisMsgDynamic.Length > 38 Then coli1.Append(Strings.Mid(FisMsgDynamic.ToString, 39, 38))
            End If


            nRet = 0

            ctra = coli1.ToString
            nRet = Bematech_FI_FinalizarCierreCupon(ctra)

            If nRet <> 1 Then
                PFNerror = True
            End If

            If PFNerror Then
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, "Error # " & nRet)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If

            ' PFNerror is False whenever this point is reached, so the method returns True here.
            If PFNerror = False Then
                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        End Try

    End Function
#End Region

End Class
