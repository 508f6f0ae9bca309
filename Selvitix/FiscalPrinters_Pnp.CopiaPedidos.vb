' Prints three kinds of text documents on a printer: a full copy of an invoice, credit note or
' debit note, a shorter order ticket, and a coupon. Each function opens a document with
' PNPAbrirDNF and returns False at once if that fails. It then writes one line per PNPTextoNF call
' and closes with PNPCerrarDNF. An exception cancels the document with PNPCancelDoc, and so does a
' failed close in the first two functions. Every layout pads or truncates text to isizes, the
' printer's line width in characters. The item lists read DataGridView rows by column index, and
' shared class state supplies company data, tax rates, the currency symbol and flags.
Partial Public Class FiscalPrinters_Pnp
    ''' <summary>
    ''' Returns True only when the document opens, every line is sent and the close succeeds. Obji
    ''' must be a DataGridView whose columns are read by index: 0 quantity, 1 code, 2 description, 3
    ''' unit price, 4 a line amount, 5 tax name, 10 serials and 16 item discount percent. The header
    ''' layout depends on itipo: 0 gives an invoice, 1 a credit note, and any other value a debit
    ''' note.
    ''' </summary>
    Friend Function PNPCopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double,
                            ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                            ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                            ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                            ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer,
                            ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal b5 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double,
                            ByVal isizes As Int16, ByVal itipo As Int16, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        'VERSION 03-09-2010
        Dim resp As Boolean = False
        ' The implicit cast throws if Obji is not a DataGridView, and this happens before the Try
        ' block.
        Dim Grilla As DataGridView = Obji

        Dim si As New System.Text.StringBuilder

        'isizes*** ancho de la impresora  al


        resp = PNPAbrirDNF()
        ' If the open fails, nothing has started on the printer, so the function returns without
        ' cancelling anything.
        If resp = False Then
            Return False
        End If

        ' Any exception from here on shows a message box and cancels the open document, so the
        ' printer is not left with a half-written document.
        Try
            '*********************PLANILLA CODIGO DE CONTROL
            PNPTextoNF(Space((isizes - "SENIAT".Length) / 2) & "SENIAT")
            ' Centres text by prefixing (isizes - length) / 2 spaces. For example, with isizes 40
            ' and a 6-character text, 17 spaces are added. A half result such as 16.5 is rounded
            ' when converted for Space. The name, address and phone are truncated to isizes first,
            ' so the space count never goes negative.
            PNPTextoNF(Space((isizes - RifEmpresa.ToString.Length) / 2) & RifEmpresa.ToString)
            PNPTextoNF(Space((isizes - Left(NombreEmpresa.ToString, isizes).Length) / 2) & Left(NombreEmpresa.ToString, isizes))
            PNPTextoNF(Space((isizes - Left(DirEmpresa.ToString, isizes).Length) / 2) + Left(DirEmpresa.ToString, isizes))
            PNPTextoNF(Space((isizes - Left(TelEmpresa.ToString, isizes).Length) / 2) + Left(TelEmpresa.ToString, isizes))
            PNPTextoNF(" ")

            If itipo = 0 Then
                ' The label is 9 characters, the padding is isizes - 17 and the number is 8
                ' zero-padded digits, so the number ends exactly at column isizes.
                PNPTextoNF("FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                PNPTextoNF("FECHA: " + FechaEmite)
            ElseIf itipo = 1 Then
                ' The 16-character label plus isizes - 24 spaces plus 8 digits again totals
                ' isizes, which right-aligns the note number.
                PNPTextoNF("NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                PNPTextoNF("FECHA: " + FechaEmite)
                ' On printers wider than 77 columns, the referenced invoice, its date and the
                ' printer serial fit on one truncated line. Narrower printers use three lines.
                If isizes > 77 Then
                    PNPTextoNF(Left("FACT. AFECT: " + nota1 + " DE FECHA: " + nota2 + " SERIAL IMPR: " + serialprt1, isizes))
                Else
                    PNPTextoNF(Left("FACTURA AFECTADA: " + nota1, isizes))
                    PNPTextoNF(Left("DE FECHA: " + nota2, isizes))
                    PNPTextoNF(Left("SERIAL IMPRESORA: " + serialprt1, isizes))
                End If
            Else
                PNPTextoNF("NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"))
                PNPTextoNF("FECHA: " + FechaEmite)
                If isizes > 77 Then
                    PNPTextoNF(Left("FACT. AFECT: " + nota1 + " DE FECHA: " + nota2 + " SERIAL IMPR: " + serialprt1, isizes))
                Else
                    PNPTextoNF(Left("FACTURA AFECTADA: " + nota1, isizes))
                    PNPTextoNF(Left("DE FECHA: " + nota2, isizes))
                    PNPTextoNF(Left("SERIAL IMPRESORA: " + serialprt1, isizes))
                End If
            End If

            ' The client name uses the first isizes - 9 characters after the 9-character "CLIENTE:
            ' " label. If the name is longer, the next line prints the upper-cased rest, starting
            ' at character isizes - 8.
            If clinti <> Nothing Then PNPTextoNF("CLIENTE: " & Left(clinti, isizes - 9))
            If clinti <> Nothing AndAlso clinti.Length > isizes - 9 Then PNPTextoNF(Mid(UCase(clinti), isizes - 9 + 1, isizes))
            If cii <> Nothing Then PNPTextoNF(Left(IVApais.ToString & ": " & cii, isizes))
            If diri <> Nothing Then PNPTextoNF(Left(diri, isizes))
            ' The address gets a second line only for the characters past isizes. Anything beyond
            ' twice that width is dropped.
            If diri <> Nothing AndAlso diri.Length > isizes Then PNPTextoNF(Mid(diri, isizes + 1, isizes))
            If tili <> Nothing Then PNPTextoNF(Left("Tlf: " & tili, isizes))

            Dim x As String = ""
            ' The order number takes at most 19 characters plus 2 spaces, which leaves isizes - 21
            ' columns for the seller. A seller of 2 characters or fewer is left out.
            x = Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then x = x & Left("Vend: " & vendedor, isizes - 21)
            PNPTextoNF(x)
            x = ""
            If CajasBul <> Nothing Then
                ' The packages part takes at most 17 columns, and the transport text fills the
                ' remaining isizes - 17. The line is printed only if either part added text.
                x = Left("Bultos: " & CajasBul, 15) & "  "
            End If

            If Transporte <> "" Then x = x & Left("Transp: " & Transporte, isizes - 17)
            If x.Length > 1 Then PNPTextoNF(x)

            If Cond_pago = True Then
                PNPTextoNF(Left("VENTA A CREDITO, Vence: " & FechaVence, isizes))
            Else
                PNPTextoNF("VENTA DE CONTADO")
            End If
            ' A dash rule the full width of the printer separates the header from the items.
            PNPTextoNF(StrDup(isizes, "-"))

            Dim i As Integer
            Dim fc As String
            Dim preCan As Double
            Dim preRec As Double
            Dim Dtoitm As Double
            Dim simb As String
            For i = 0 To Grilla.Rows.Count - 1
                ' Maps the row's tax name in column 5 to a rate label. Names 1 to 3 use Iva1 to
                ' Iva3, and name 0 or any unmatched value counts as exempt. The label only decides
                ' whether the symbol printed is (E) or (G).
                If Grilla.Item(5, i).Value = DevTaxNameSTR(0) Then
                    fc = "(E)"
                ElseIf Grilla.Item(5, i).Value = DevTaxNameSTR(1) Then
                    fc = Iva1 & "%"
                ElseIf Grilla.Item(5, i).Value = DevTaxNameSTR(2) Then
                    fc = Iva2 & "%"
                ElseIf Grilla.Item(5, i).Value = DevTaxNameSTR(3) Then
                    fc = Iva3 & "%"
                Else
                    fc = "(E)"
                End If

                Dtoitm = 0
                ' A non-numeric or empty discount cell leaves the item discount at 0.
                If IsNumeric(Grilla.Item(16, i).Value) Then Dtoitm = Grilla.Item(16, i).Value

                ' Applies the item discount to the unit price. For example, a price of 100 with a
                ' 10% discount gives 90, and a quantity of 3 then gives a line total of 270.
                preRec = CDbl(Grilla.Item(3, i).Value) - CDbl(Grilla.Item(3, i).Value) * Dtoitm / 100
                preCan = preRec * CDbl(Grilla.Item(0, i).Value)


                Dim std As String = Grilla.Item(2, i).Value
                If Fis1 = True Then std = Grilla.Item(1, i).Value.ToString & "-" & Grilla.Item(2, i).Value
                simb = "(G)"
                If fc = "(E)" Then simb = "(E)"
                ' Rows with a quantity of zero or less print only their description, truncated to
                ' the width, with no prices.
                If CDbl(Grilla.Item(0, i).Value) <= 0 Then
                    PNPTextoNF(Left(std, isizes))
                Else

                    ' The wide layout is 9 + 1 + 38 + 1 + 3 + 1 + 13 + 1 + 13 = 80 characters,
                    ' with right-aligned quantity, unit price and total.
                    If isizes > 77 Then
                        PNPTextoNF(
                            Right(Space(9) & My_Formati(Grilla.Item(0, i).Value, 3, 0), 9) & " " &
                                Left(std.ToUpper & Space(38), 38) & " " & simb & " " &
                                Right(Space(13) & Format(preRec, "#,##0.00"), 13) & " " &
                                Right(Space(13) & Format(preCan, "#,##0.00"), 13))
                    Else

                        ' On narrow printers a single unit fits on one line: isizes - 22
                        ' description columns + 5 for the symbol + 17 for the amount = isizes.
                        ' This line prints the column 4 value rather than the computed total.
                        If CDbl(Grilla.Item(0, i).Value) = 1 Then
                            PNPTextoNF(Left(std & Space(isizes), isizes - 22) & " " & simb & " " &
                                       Right(Space(17) & Mone.ToString & Format(CDbl(Grilla.Item(4, i).Value), "#,##0.00"), 17))
                        Else
                            ' For more than one unit, a "quantity x price" line comes first,
                            ' followed by the description truncated to isizes - 4 with its tax
                            ' symbol.
                            PNPTextoNF(My_Formati(Grilla.Item(0, i).Value, 3, 0) & " x " & Mone.ToString & Format(preRec, "#,##0.00"))
                            PNPTextoNF(Left(std, isizes - 4) & " " & simb)
                        End If
                    End If
                End If

                If Dtoitm > 0 Then PNPTextoNF("Descuento en Producto " & Dtoitm & "% ")

                ' Serials in column 10 are separated by "#", and each one prints on its own "S/N:"
                ' line. This is skipped when PREPARAsERIAL is True.
                If Trim(Grilla.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim SplitSerial() As String
                    Dim xxserial As Integer
                    SplitSerial = Split(Grilla.Item(10, i).Value, "#")
                    For xxserial = LBound(SplitSerial) To UBound(SplitSerial)
                        PNPTextoNF(Left("S/N: " & SplitSerial(xxserial), isizes))
                    Next
                End If
            Next

            PNPTextoNF(StrDup(isizes, "-"))

            ' Every totals line is a label padded and truncated to isizes - 18 columns, then a
            ' space, then a right-aligned 17-character amount with the currency symbol, for a
            ' total of isizes.
            PNPTextoNF(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            PNPTextoNF(StrDup(isizes, "-"))

            ' Discount and surcharge lines appear only when their percentage is positive. The
            ' percentage is shown with two integer and two decimal digits, and the amount comes
            ' from the matching total parameter.
            If prdes > 0 Then
                Dim a11 As String = Format(prdes, "00.00")
                PNPTextoNF(Left("DESCUENTO " & a11 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If

            If prRec > 0 Then
                Dim a11 As String = Format(prRec, "00.00")
                PNPTextoNF(Left("RECARGO " & a11 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If

            If be > 0 Then
                PNPTextoNF(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17))
            End If

            ' Each taxed base with a positive amount prints its base and its tax on two lines,
            ' labelled with the matching Iva rate. Exempt amounts print as a single line.
            If b1 > 0 Then
                PNPTextoNF(Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                PNPTextoNF(Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1, "#,##0.00"), 17))
            End If

            If b2 > 0 Then
                PNPTextoNF(Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17))
                PNPTextoNF(Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i2, "#,##0.00"), 17))
            End If

            If b3 > 0 Then
                PNPTextoNF(Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17))
                PNPTextoNF(Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i3, "#,##0.00"), 17))
            End If


            If b5 > 0 Then PNPTextoNF(Left("BI " & DevTaxNameSTR(5) & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b5, "#,##0.00"), 17))
            ' When NmontoIGTF is positive, it is shown as the base, and the tax amount shown is
            ' computed from it by DevCalculoTotalIGTF.
            If NmontoIGTF > 0 Then
                PNPTextoNF(Left("BI IGTF 3%" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(NmontoIGTF, "#,##0.00"), 17))
                PNPTextoNF(Left("IGTF 3% " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(DevCalculoTotalIGTF(NmontoIGTF), "#,##0.00"), 17))
            End If
            PNPTextoNF(StrDup(isizes, "-"))

            PNPTextoNF(Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(MontoApagar, "#,##0.00"), 17))
            PNPTextoNF(StrDup(isizes, "-"))
            ' Credit sales print a fixed text in place of the payment detail in det_Pago.
            If Cond_pago = True Then
                PNPTextoNF("VENTA CREDITO")
            Else
                PNPTextoNF(det_Pago)
            End If
            PNPTextoNF(mensajeNuevo)


            ' If the close fails, the document is cancelled and the function reports failure.
            resp = PNPCerrarDNF()
            If resp = False Then
                PNPCancelDoc()
                Return False
            End If

            Return True
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", vbCritical, "Error al imprimir")
            PNPCancelDoc()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints an order ticket with the order number, the identifier in n2, the client in n3, the
    ''' workstation name from YoSoy, the grid items and a single total. It reads the same grid
    ''' columns as PNPCopiaFull, except that serials are not printed.
    ''' </summary>
    Friend Function PNP_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String,
                           ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                           ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double,
                           ByVal b2 As Double, ByVal b3 As Double,
                           ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Int16) As Boolean
        Dim resp As Boolean

        resp = PNPAbrirDNF()
        If resp = False Then
            Return False
        End If
        Dim Grilla As DataGridView = Obji

        Try
            ' The order header has no centred company block. It starts straight away with the
            ' order number and a dash rule.
            PNPTextoNF("PEDIDO #: " & npedido)
            PNPTextoNF(StrDup(isizes, "-"))
            PNPTextoNF(Left(IDpais.ToString & ": " & n2, isizes))
            PNPTextoNF(Left("CLIENTE: " & n3, isizes))
            PNPTextoNF("EQUIPO: " & YoSoy)
            PNPTextoNF(StrDup(isizes, "-"))
            ' Column headings: "Descrip..." takes 10 characters and "Precio" is right-aligned in
            ' the remaining isizes - 10.
            PNPTextoNF(Left("Descrip...", 10) & Right(Space(isizes - 10) & "Precio", isizes - 10))


            Dim i As Integer
            Dim fc As String
            Dim preCan As Double
            Dim preRec As Double
            Dim Dtoitm As Double
            Dim simb As String
            For i = 0 To Grilla.Rows.Count - 1
                If Grilla.Item(5, i).Value = DevTaxNameSTR(0) Then
                    fc = "(E)"
                ElseIf Grilla.Item(5, i).Value = DevTaxNameSTR(1) Then
                    fc = Iva1 & "%"
                ElseIf Grilla.Item(5, i).Value = DevTaxNameSTR(2) Then
                    fc = Iva2 & "%"
                ElseIf Grilla.Item(5, i).Value = DevTaxNameSTR(3) Then
                    fc = Iva3 & "%"
                Else
                    fc = "(E)"
                End If

                Dtoitm = 0
                If IsNumeric(Grilla.Item(16, i).Value) Then Dtoitm = Grilla.Item(16, i).Value

                preRec = CDbl(Grilla.Item(3, i).Value) - CDbl(Grilla.Item(3, i).Value) * Dtoitm / 100
                preCan = preRec * CDbl(Grilla.Item(0, i).Value)


                Dim std As String = Grilla.Item(2, i).Value
                If Fis1 = True Then std = Grilla.Item(1, i).Value.ToString & "-" & Grilla.Item(2, i).Value
                simb = "(G)"
                If fc = "(E)" Then simb = "(E)"
                If CDbl(Grilla.Item(0, i).Value) <= 0 Then
                    PNPTextoNF(Left(std, isizes))
                Else

                    If isizes > 77 Then
                        ' This wide row is sized from isizes instead of a fixed 38 columns. The
                        ' description gets isizes - 44, which with the fixed 44 columns of
                        ' quantity, symbol and two 14-character amounts gives exactly isizes.
                        PNPTextoNF(
                            Right(Space(9) & My_Formati(Grilla.Item(0, i).Value, 3, 0), 9) & " " &
                                Left(std.ToUpper & Space(isizes - 44), isizes - 44) & " " & simb & " " &
                                Right(Space(14) & Format(preRec, "#,##0.00"), 14) & " " &
                                Right(Space(14) & Format(preCan, "#,##0.00"), 14))
                    Else

                        ' A single unit prints the discounted unit price. Larger quantities print
                        ' a "quantity x price" line and then the description with the discounted
                        ' line total.
                        If CDbl(Grilla.Item(0, i).Value) = 1 Then
                            PNPTextoNF(Left(std & Space(isizes), isizes - 22) & " " & simb & " " &
                                       Right(Space(17) & Mone.ToString & Format(preRec, "#,##0.00"), 17))
                        Else
                            PNPTextoNF(My_Formati(Grilla.Item(0, i).Value, 3, 0) & " x " & Mone.ToString & Format(preRec, "#,##0.00"))
                            PNPTextoNF(Left(std & Space(isizes), isizes - 22) & " " & simb & " " &
                                       Right(Space(17) & Mone.ToString & Format(preCan, "#,##0.00"), 17))
                        End If
                    End If
                End If

                If Dtoitm > 0 Then PNPTextoNF("Descuento en Producto " & Dtoitm & "% ")
            Next

            PNPTextoNF(StrDup(isizes, "-"))

            ' The label takes isizes - 19 columns, then 2 spaces and a 17-character amount, for a
            ' total of isizes.
            PNPTextoNF(Left("TOT** " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & Mone.ToString & Format(TotalDoc, "#,##0.00"), 17))
            PNPTextoNF(StrDup(isizes, "-"))
            ' A failed close cancels the document so the printer is left idle.
            resp = PNPCerrarDNF()
            If resp = False Then
                PNPCancelDoc()
                Return False
            End If
            Return True
        Catch ex As Exception
            PNPCancelDoc()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Prints a coupon from a "|"-separated string with at least eight fields: 0 invoice number, 1
    ''' purchase amount, 2 client, 3 identifier, 4 address, 5 phone, 6 invoice date and 7 printer
    ''' serial. If there are fewer fields, the index error is caught, the document is cancelled and
    ''' the function returns False.
    ''' </summary>
    Friend Function PNP_CuponSorteoPRT(ByVal Detmon As String, isizes As Short) As Boolean

        ' A null or empty Detmon returns Nothing, which converts to False, before the printer is
        ' opened.
        If Detmon = Nothing Then Return Nothing
        Dim Corte_v() As String = Split(Detmon, "|")
        Dim resp As Boolean = PNPAbrirDNF()
        If resp = False Then
            Return False
        End If

        Try
            PNPTextoNF("CUPON")
            PNPTextoNF(Left("CLIENTE: " & Corte_v(2), isizes))
            PNPTextoNF(Left(IDpais.ToString & ": " & Corte_v(3), isizes))
            PNPTextoNF(Left("Dirección: " & Corte_v(4), isizes))
            PNPTextoNF(Left("Teléfono: " & Corte_v(5), isizes))
            PNPTextoNF(Left("FACTURA: " & Corte_v(0) & " de Fecha: " & Corte_v(6), isizes))
            ' The serial line appears only when field 7 is not empty.
            If Corte_v(7) <> "" Then
                PNPTextoNF(Left("SERIAL IMPRESORA FISCAL: " & Corte_v(7), isizes))
            End If
            ' The amount in field 1 is formatted by My_Formati with DecTot decimals. A non-numeric
            ' value there lands in the Catch block.
            PNPTextoNF(Left("Monto de la Compra: " & Mone.ToString & " " & My_Formati(Corte_v(1), DecTot, 1), isizes))

            ' Unlike the other two functions, a failed close here returns False without calling
            ' PNPCancelDoc.
            resp = PNPCerrarDNF()
            If resp = False Then
                Return False
            End If

            Return True
        Catch ex As Exception
            PNPCancelDoc()
            Return False
        End Try

    End Function

End Class
