Partial Public Class FiscalPrinters_NetSoft

    ' Copia no fiscal de factura o nota (itipo 0, 1 u otro) y hoja de pedido, como las de FiscalPrinters_Pnp, por el puerto de Rigazsa.
    Friend Function RIGCopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double,
                            ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
                            ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String,
                            ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
                            ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer,
                            ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal b5 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double,
                            ByVal isizes As Int16, ByVal itipo As Int16, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        ' Holds the result of opening and closing the non-fiscal document. A False from
        ' RIGAbrirDNF ends the method before anything is printed.
        Dim resp As Boolean = False
        ' The grid is taken from Obji before the document is opened and outside the Try. An object
        ' that cannot convert to DataGridView throws to the caller, and no document is opened.
        Dim Grilla As DataGridView = Obji

        resp = RIGAbrirDNF()
        If resp = False Then
            Return False
        End If

        Try
            ' Each header line is centered by padding with (isizes - length) / 2 spaces. For
            ' example, isizes 40 and a 6-character title give 17 spaces. The odd case 41 gives
            ' 17.5, which Space receives as 18 through banker's rounding. The first two lines are
            ' not cut with Left, so text longer than isizes makes Space throw, and the catch runs.
            RIGTextoNF(Space((isizes - "SENIAT".Length) / 2) & "SENIAT")
            RIGTextoNF(Space((isizes - RifEmpresa.ToString.Length) / 2) & RifEmpresa.ToString)
            RIGTextoNF(Space((isizes - Left(NombreEmpresa.ToString, isizes).Length) / 2) & Left(NombreEmpresa.ToString, isizes))
            RIGTextoNF(Space((isizes - Left(DirEmpresa.ToString, isizes).Length) / 2) + Left(DirEmpresa.ToString, isizes))
            RIGTextoNF(Space((isizes - Left(TelEmpresa.ToString, isizes).Length) / 2) + Left(TelEmpresa.ToString, isizes))
            RIGTextoNF(" ")

            ' itipo 0 prints an invoice header, 1 prints a credit note header, and any other value
            ' prints a debit note header. Space(isizes - 17) pads the 9-character label and the
            ' 8-digit number to exactly isizes. For example, 40 gives 23 spaces. The note labels
            ' are 16 characters, hence isizes - 24.
            If itipo = 0 Then
                RIGTextoNF("FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"))
                RIGTextoNF("FECHA: " + FechaEmite)
            ElseIf itipo = 1 Then
                RIGTextoNF("NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"))
                RIGTextoNF("FECHA: " + FechaEmite)
                ' Wide paper over 77 columns puts the affected document, its date and the printer
                ' serial on one truncated line. Narrower paper splits them into three lines.
                If isizes > 77 Then
                    RIGTextoNF(Left("FACT. AFECT: " + nota1 + " DE FECHA: " + nota2 + " SERIAL IMPR: " + serialprt1, isizes))
                Else
                    RIGTextoNF(Left("FACTURA AFECTADA: " + nota1, isizes))
                    RIGTextoNF(Left("DE FECHA: " + nota2, isizes))
                    RIGTextoNF(Left("SERIAL IMPRESORA: " + serialprt1, isizes))
                End If
            Else
                RIGTextoNF("NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"))
                RIGTextoNF("FECHA: " + FechaEmite)
                If isizes > 77 Then
                    RIGTextoNF(Left("FACT. AFECT: " + nota1 + " DE FECHA: " + nota2 + " SERIAL IMPR: " + serialprt1, isizes))
                Else
                    RIGTextoNF(Left("FACTURA AFECTADA: " + nota1, isizes))
                    RIGTextoNF(Left("DE FECHA: " + nota2, isizes))
                    RIGTextoNF(Left("SERIAL IMPRESORA: " + serialprt1, isizes))
                End If
            End If

            ' In VB, comparing a String with Nothing also treats "" as Nothing, so empty values
            ' skip their line. The client's first line holds isizes - 9 characters after the
            ' label. The next line continues from the following character in upper case, at most
            ' isizes characters. With isizes 40, characters 1 to 31 and 32 to 71 print, and
            ' anything beyond 71 is dropped.
            If clinti <> Nothing Then RIGTextoNF("CLIENTE: " & Left(clinti, isizes - 9))
            If clinti <> Nothing AndAlso clinti.Length > isizes - 9 Then RIGTextoNF(Mid(UCase(clinti), isizes - 9 + 1, isizes))
            If cii <> Nothing Then RIGTextoNF(Left(IVApais.ToString & ": " & cii, isizes))
            If diri <> Nothing Then RIGTextoNF(Left(diri, isizes))
            ' The address continues on a second line from character isizes + 1. Text past twice
            ' isizes is not printed.
            If diri <> Nothing AndAlso diri.Length > isizes Then RIGTextoNF(Mid(diri, isizes + 1, isizes))
            If tili <> Nothing Then RIGTextoNF(Left("Tlf: " & tili, isizes))

            Dim x As String = ""
            ' The order part is cut to 19 characters plus two spaces, and the seller part to
            ' isizes - 21, so the line fits isizes. vendedor must not be Nothing, or .Length
            ' throws into the catch.
            x = Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then x = x & Left("Vend: " & vendedor, isizes - 21)
            RIGTextoNF(x)
            x = ""
            ' The package part takes at most 17 characters (15 plus two spaces), so the transport
            ' part gets isizes - 17. The line prints only if x.Length > 1, that is, when at least
            ' one of the two parts is present.
            If CajasBul <> Nothing Then
                x = Left("Bultos: " & CajasBul, 15) & "  "
            End If

            If Transporte <> "" Then x = x & Left("Transp: " & Transporte, isizes - 17)
            If x.Length > 1 Then RIGTextoNF(x)

            If Cond_pago = True Then
                RIGTextoNF(Left("VENTA A CREDITO, Vence: " & FechaVence, isizes))
            Else
                RIGTextoNF("VENTA DE CONTADO")
            End If
            RIGTextoNF(StrDup(isizes, "-"))

            Dim i As Integer
            Dim fc As String
            Dim preCan As Double
            Dim preRec As Double
            Dim Dtoitm As Double
            Dim simb As String
            For i = 0 To Grilla.Rows.Count - 1
                ' Column 5 is matched against DevTaxNameSTR(0) to (3), and an unmatched name falls
                ' back to exempt. fc is only used to choose simb between (E) and (G), so the rate
                ' text itself never prints.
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
                ' Column 16 is a per-item discount percentage and is used only when numeric.
                ' Otherwise it stays 0.
                If IsNumeric(Grilla.Item(16, i).Value) Then Dtoitm = Grilla.Item(16, i).Value

                ' Worked example: a price of 100 in column 3 with a 10 % discount gives preRec 90.
                ' A quantity of 3 in column 0 then gives preCan 270.
                preRec = CDbl(Grilla.Item(3, i).Value) - CDbl(Grilla.Item(3, i).Value) * Dtoitm / 100
                preCan = preRec * CDbl(Grilla.Item(0, i).Value)

                Dim std As String = Grilla.Item(2, i).Value
                If Fis1 = True Then std = Grilla.Item(1, i).Value.ToString & "-" & Grilla.Item(2, i).Value
                simb = "(G)"
                If fc = "(E)" Then simb = "(E)"
                ' Rows with zero or negative quantity print only the description, without any
                ' amounts.
                If CDbl(Grilla.Item(0, i).Value) <= 0 Then
                    RIGTextoNF(Left(std, isizes))
                Else

                    ' The wide line uses fixed widths of 9 + 1 + 38 + 1 + 3 + 1 + 13 + 1 + 13,
                    ' which is 80 characters whatever isizes is.
                    If isizes > 77 Then
                        RIGTextoNF(
                            Right(Space(9) & My_Formati(Grilla.Item(0, i).Value, 3, 0), 9) & " " &
                                Left(std.ToUpper & Space(38), 38) & " " & simb & " " &
                                Right(Space(13) & Format(preRec, "#,##0.00"), 13) & " " &
                                Right(Space(13) & Format(preCan, "#,##0.00"), 13))
                    Else

                        ' For quantity 1, the description is padded to isizes - 22. Adding the
                        ' space, the symbol, a space and a 17-character amount gives exactly
                        ' isizes. The amount here is column 4, not the discounted preRec.
                        If CDbl(Grilla.Item(0, i).Value) = 1 Then
                            RIGTextoNF(Left(std & Space(isizes), isizes - 22) & " " & simb & " " &
                                       Right(Space(17) & Mone.ToString & Format(CDbl(Grilla.Item(4, i).Value), "#,##0.00"), 17))
                        Else
                            ' Other quantities take two lines: "qty x price", then the description
                            ' cut to isizes - 4 followed by the symbol.
                            RIGTextoNF(My_Formati(Grilla.Item(0, i).Value, 3, 0) & " x " & Mone.ToString & Format(preRec, "#,##0.00"))
                            RIGTextoNF(Left(std, isizes - 4) & " " & simb)
                        End If
                    End If
                End If

                If Dtoitm > 0 Then RIGTextoNF("Descuento en Producto " & Dtoitm & "% ")

                ' Column 10 holds serial numbers separated by "#", and each one prints on its own
                ' S/N line. The block is skipped when PREPARAsERIAL is True. And evaluates both
                ' operands, so Trim runs either way.
                If Trim(Grilla.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim SplitSerial() As String
                    Dim xxserial As Integer
                    SplitSerial = Split(Grilla.Item(10, i).Value, "#")
                    For xxserial = LBound(SplitSerial) To UBound(SplitSerial)
                        RIGTextoNF(Left("S/N: " & SplitSerial(xxserial), isizes))
                    Next
                End If
            Next

            RIGTextoNF(StrDup(isizes, "-"))

            ' Every total line pads its label to isizes - 18, then adds a space and a 17-character
            ' right-aligned amount, giving isizes. With 40, that is 22 + 1 + 17.
            RIGTextoNF(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(SubTotal, "#,##0.00"), 17))
            RIGTextoNF(StrDup(isizes, "-"))

            If prdes > 0 Then
                ' The percentage uses "00.00", so 5 prints as 05.00.
                Dim a11 As String = Format(prdes, "00.00")
                RIGTextoNF(Left("DESCUENTO " & a11 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Desc, "#,##0.00"), 17))
            End If

            If prRec > 0 Then
                Dim a11 As String = Format(prRec, "00.00")
                RIGTextoNF(Left("RECARGO " & a11 & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(Tot_Recargo, "#,##0.00"), 17))
            End If

            ' Each summary block prints only when its amount is above zero.
            If be > 0 Then
                RIGTextoNF(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(be, "#,##0.00"), 17))
            End If

            ' The tax amount i1 prints only together with its base b1. The same pairing holds for
            ' b2/i2 and b3/i3.
            If b1 > 0 Then
                RIGTextoNF(Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b1, "#,##0.00"), 17))
                RIGTextoNF(Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i1, "#,##0.00"), 17))
            End If

            If b2 > 0 Then
                RIGTextoNF(Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b2, "#,##0.00"), 17))
                RIGTextoNF(Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i2, "#,##0.00"), 17))
            End If

            If b3 > 0 Then
                RIGTextoNF(Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b3, "#,##0.00"), 17))
                RIGTextoNF(Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(i3, "#,##0.00"), 17))
            End If

            If b5 > 0 Then RIGTextoNF(Left("BI " & DevTaxNameSTR(5) & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(b5, "#,##0.00"), 17))
            ' The second IGTF line prints the amount that DevCalculoTotalIGTF returns for
            ' NmontoIGTF, not NmontoIGTF itself.
            If NmontoIGTF > 0 Then
                RIGTextoNF(Left("BI IGTF 3%" & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(NmontoIGTF, "#,##0.00"), 17))
                RIGTextoNF(Left("IGTF 3% " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(DevCalculoTotalIGTF(NmontoIGTF), "#,##0.00"), 17))
            End If
            RIGTextoNF(StrDup(isizes, "-"))

            RIGTextoNF(Left("TOTAL " & Space(isizes), isizes - 18) & " " & Right(Space(17) & Mone.ToString & Format(MontoApagar, "#,##0.00"), 17))
            RIGTextoNF(StrDup(isizes, "-"))
            ' Credit sales print a fixed notice, and cash sales print det_Pago. mensajeNuevo
            ' follows in both cases.
            If Cond_pago = True Then
                RIGTextoNF("VENTA CREDITO")
            Else
                RIGTextoNF(det_Pago)
            End If
            RIGTextoNF(mensajeNuevo)

            ' If closing fails, the document is cancelled so it is not left open, and False is
            ' returned.
            resp = RIGCerrarDNF()
            If resp = False Then
                RIGCancelDoc()
                Return False
            End If

            Return True
        Catch ex As Exception
            ' Any exception after the open shows a message box, cancels the document and returns
            ' False.
            MsgBox("Ocurrió un Error en Impresión de documento", vbCritical, "Error al imprimir")
            RIGCancelDoc()
            Return False
        End Try

    End Function

    Friend Function RIG_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String,
                           ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double,
                           ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double,
                           ByVal b2 As Double, ByVal b3 As Double,
                           ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Int16) As Boolean
        Dim resp As Boolean

        ' The document is opened first, and a failed open returns False with nothing printed.
        resp = RIGAbrirDNF()
        If resp = False Then
            Return False
        End If
        ' Unlike RIGCopiaFull, this cast comes after the open and outside the Try. A failed
        ' conversion leaves RIGCancelDoc uncalled and reaches the caller.
        Dim Grilla As DataGridView = Obji

        Try
            RIGTextoNF("PEDIDO #: " & npedido)
            RIGTextoNF(StrDup(isizes, "-"))
            ' The header shows the order number, n2 labelled with IDpais, n3 as the client and
            ' YoSoy.
            RIGTextoNF(Left(IDpais.ToString & ": " & n2, isizes))
            RIGTextoNF(Left("CLIENTE: " & n3, isizes))
            RIGTextoNF("EQUIPO: " & YoSoy)
            RIGTextoNF(StrDup(isizes, "-"))
            ' The 10-character heading plus "Precio" right-aligned in isizes - 10 fills exactly
            ' isizes.
            RIGTextoNF(Left("Descrip...", 10) & Right(Space(isizes - 10) & "Precio", isizes - 10))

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
                    RIGTextoNF(Left(std, isizes))
                Else

                    ' Here the description width follows isizes. 9 + 1 + (isizes - 44) + 1 + 3 + 1
                    ' + 14 + 1 + 14 equals isizes, so isizes 80 leaves 36 characters for the
                    ' description.
                    If isizes > 77 Then
                        RIGTextoNF(
                            Right(Space(9) & My_Formati(Grilla.Item(0, i).Value, 3, 0), 9) & " " &
                                Left(std.ToUpper & Space(isizes - 44), isizes - 44) & " " & simb & " " &
                                Right(Space(14) & Format(preRec, "#,##0.00"), 14) & " " &
                                Right(Space(14) & Format(preCan, "#,##0.00"), 14))
                    Else

                        ' The quantity-1 line here shows the discounted preRec, while RIGCopiaFull
                        ' shows column 4.
                        If CDbl(Grilla.Item(0, i).Value) = 1 Then
                            RIGTextoNF(Left(std & Space(isizes), isizes - 22) & " " & simb & " " &
                                       Right(Space(17) & Mone.ToString & Format(preRec, "#,##0.00"), 17))
                        Else
                            ' Other quantities print "qty x price" and then the description with
                            ' the line total preCan, both lines isizes wide.
                            RIGTextoNF(My_Formati(Grilla.Item(0, i).Value, 3, 0) & " x " & Mone.ToString & Format(preRec, "#,##0.00"))
                            RIGTextoNF(Left(std & Space(isizes), isizes - 22) & " " & simb & " " &
                                       Right(Space(17) & Mone.ToString & Format(preCan, "#,##0.00"), 17))
                        End If
                    End If
                End If

                If Dtoitm > 0 Then RIGTextoNF("Descuento en Producto " & Dtoitm & "% ")
            Next

            RIGTextoNF(StrDup(isizes, "-"))

            ' The label is padded to isizes - 19, then two spaces and the 17-character amount are
            ' added, again giving isizes. Only TotalDoc is printed as a total.
            RIGTextoNF(Left("TOT** " & Space(isizes), isizes - 19) & "  " & Right(Space(17) & Mone.ToString & Format(TotalDoc, "#,##0.00"), 17))
            RIGTextoNF(StrDup(isizes, "-"))
            ' A failed close cancels the document and returns False.
            resp = RIGCerrarDNF()
            If resp = False Then
                RIGCancelDoc()
                Return False
            End If
            Return True
        Catch ex As Exception
            ' Exceptions cancel the document and return False without showing any message, unlike
            ' RIGCopiaFull.
            RIGCancelDoc()
            Return False
        End Try

    End Function

End Class
