' Prints non-fiscal copies on the fiscal printer through DTPDfiscal: a full copy of an invoice,
' credit note or debit note built from a DataGridView of items plus totals passed in, and a raffle
' coupon built from a pipe-delimited string. Both methods follow the same order: QUO_Iniciopts,
' cancel any open transaction if QUO_GetReadStatus reports one, take the width from Quo_AnchoCarro
' when it is positive, open the document, print the header, write lines, close the document, then
' close the port. Each returns True only when CerrarDNF returns zero or less. Any exception shows
' a message box, calls QUO_CancelTR and returns False.
Partial Public Class FiscalPrinters_IICorpEcrs
    Friend Function QUO_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, ByVal Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short, ByVal itipo As Int16, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String) As Boolean

        QUO_Iniciopts()
        Dim Dat As DataGridView, N, clf, IvaSimb As String, pre, MontoGiro, poriva As Double
        Dat = CType(Obji, DataGridView)
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Try

            ' A positive carriage width overrides the caller's isizes, so every width computed
            ' below follows the printer's setting rather than the argument.
            Dim Spcs As Integer = Quo_AnchoCarro()
            If Spcs > 0 Then isizes = CShort(Spcs)

            Dim i1z As Integer = DTPDfiscal.AbrirDNF()
            ' Execution continues even when opening reports an error; the document is closed only
            ' if QUO_StatusErroRCMD confirms the error.
            If i1z > 0 Then If QUO_StatusErroRCMD(i1z) = True Then DTPDfiscal.CerrarDNF()

            HeaderDocsPrint(isizes)

            ' This is the only line whose result is checked; if it fails, the document and port are
            ' closed and the method returns False.
            i1z = DTPDfiscal.LineaDNF("COPIA", 0, 0, 0) : If i1z > 0 Then DTPDfiscal.CerrarDNF() : QUO_CerrarPuerto() : Return False
            If clinti <> Nothing Then DTPDfiscal.LineaDNF("CLIENTE: " & Left(clinti, isizes - 9), 0, 0, 0)
            ' Continues the client name after the characters the first line held. With isizes 40,
            ' "CLIENTE: " takes 9, the first line shows 31 characters, and this line shows the
            ' uppercased name from character 32 onward, up to 40 characters.
            If clinti <> Nothing AndAlso clinti.Length > (isizes - 9) Then DTPDfiscal.LineaDNF(Mid(UCase(clinti), (isizes - 9) + 1, isizes), 0, 0, 0)

            If cii <> Nothing Then DTPDfiscal.LineaDNF(Left(IDpais.ToString + ": " + cii, isizes), 0, 0, 0)
            If diri <> Nothing Then DTPDfiscal.LineaDNF(Left(diri, isizes), 0, 0, 0)
            If diri <> Nothing AndAlso diri.Length > isizes Then DTPDfiscal.LineaDNF(Mid(diri, isizes + 1, isizes), 0, 0, 0)
            If tili <> Nothing Then DTPDfiscal.LineaDNF(Left("Tlf: " + tili, isizes), 0, 0, 0)
            Dim ordencomp As String = ""
            ' The order part is cut to 19 characters and padded with two spaces, so 21 columns are
            ' used and the seller text gets the remaining isizes - 21.
            ordencomp = Left("Pedido: " & CStr(PedNum), 19) & "  "
            If vendedor.Length > 2 Then ordencomp += Left("Vend: " & vendedor, isizes - 21)
            DTPDfiscal.LineaDNF(ordencomp, 0, 0, 0)
            ordencomp = ""
            ' Bundles take 15 + 2 = 17 columns, which leaves isizes - 17 for the carrier; the line
            ' is printed only if either part added text.
            If CajasBul <> Nothing Then ordencomp = Left("Bultos: " + CajasBul, 15) & "  "
            If Transporte <> "" Then ordencomp += Left("Transp: " + Transporte, isizes - 17)
            If ordencomp.Length > 1 Then DTPDfiscal.LineaDNF(ordencomp, 0, 0, 0)

            If Cond_pago Then
                DTPDfiscal.LineaDNF(Left("VENTA A CREDITO, Vence: " + FechaVence, isizes), 0, 0, 0)
            Else
                DTPDfiscal.LineaDNF("VENTA DE CONTADO", 0, 0, 0)
            End If
            If itipo = 0 Then
                ' "FACTURA: " is 9 characters and the 8-digit number makes 17, so the padding
                ' pushes the number to the right edge: with isizes 40 that is 9 + 23 + 8 = 40.
                DTPDfiscal.LineaDNF("FACTURA: " & Space(isizes - 17) & Format(nrft, "00000000"), 0, 0, 0)
                DTPDfiscal.LineaDNF("FECHA: " & FechaEmite, 0, 0, 0)
            ElseIf itipo = 1 Then
                ' The 16-character label plus 8 digits is 24, so Space(isizes - 24) right-aligns
                ' the number.
                DTPDfiscal.LineaDNF("NOTA DE CREDITO " & Space(isizes - 24) & Format(nrft, "00000000"), 0, 0, 0)
                DTPDfiscal.LineaDNF("FECHA: " & FechaEmite, 0, 0, 0)
                ' Paper wider than 77 columns fits the affected invoice, its date and the printer
                ' serial on one line; narrower paper gets three lines.
                If isizes > 77 Then
                    DTPDfiscal.LineaDNF(Left("FACT. AFECT: " + nota1 + " DE FECHA: " + nota2 + " SERIAL IMPR: " + serialprt1, isizes), 0, 0, 0)
                Else
                    DTPDfiscal.LineaDNF(Left("FACTURA AFECTADA: " + nota1, isizes), 0, 0, 0)
                    DTPDfiscal.LineaDNF(Left("DE FECHA: " + nota2, isizes), 0, 0, 0)
                    DTPDfiscal.LineaDNF(Left("SERIAL IMPRESORA: " + serialprt1, isizes), 0, 0, 0)
                End If
            Else
                DTPDfiscal.LineaDNF("NOTA DE DEBITO: " & Space(isizes - 24) & Format(nrft, "00000000"), 0, 0, 0)
                DTPDfiscal.LineaDNF("FECHA: " & FechaEmite, 0, 0, 0)
                If isizes > 77 Then
                    DTPDfiscal.LineaDNF(Left("FACT. AFECT: " + nota1 + " DE FECHA: " + nota2 + " SERIAL IMPR: " + serialprt1, isizes), 0, 0, 0)
                Else
                    DTPDfiscal.LineaDNF(Left("FACTURA AFECTADA: " + nota1, isizes), 0, 0, 0)
                    DTPDfiscal.LineaDNF(Left("DE FECHA: " + nota2, isizes), 0, 0, 0)
                    DTPDfiscal.LineaDNF(Left("SERIAL IMPRESORA: " + serialprt1, isizes), 0, 0, 0)
                End If
            End If

            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            ' Columns are read by position: 0 is used as quantity, 2 as description (prefixed by
            ' column 1 when Fis1), 3 as unit price, 5 as tax name, 16 as a line discount
            ' percentage, 7, 10, 18 and 19 as optional extras.
            For fila As Integer = 0 To Dat.Rows.Count - 1
                If Dat.Item(5, fila).Value = DevTaxNameSTR(DeviceTaxNames.TaxExempt) Then
                    IvaSimb = "(E)"
                ElseIf Dat.Item(5, fila).Value = DevTaxNameSTR(DeviceTaxNames.Tax1) Then
                    IvaSimb = CStr(Iva1) & "%"
                ElseIf Dat.Item(5, fila).Value = DevTaxNameSTR(DeviceTaxNames.Tax2) Then
                    IvaSimb = CStr(Iva2) & "%"
                ElseIf Dat.Item(5, fila).Value = DevTaxNameSTR(DeviceTaxNames.Tax3) Then
                    IvaSimb = CStr(Iva3) & "%"
                ElseIf Dat.Item(5, fila).Value = DevTaxNameSTR(DeviceTaxNames.Tax4) Then
                    IvaSimb = CStr(0) & "%"
                ElseIf Dat.Item(5, fila).Value = DevTaxNameSTR(DeviceTaxNames.Tax5) Then
                    IvaSimb = "P"
                Else
                    ' Unrecognized tax names fall back to the exempt symbol.
                    IvaSimb = "(E)"
                End If
                If IsNumeric(Dat.Item(16, fila).Value) Then poriva = CDbl(Dat.Item(16, fila).Value) Else poriva = 0

                ' The unit price is reduced by the line percentage: price 100 with 10 in column 16
                ' gives 90, and with quantity 3 the line amount below is 270.
                pre = CDbl(Dat.Item(3, fila).Value) - (CDbl(Dat.Item(3, fila).Value) * poriva / 100)
                MontoGiro = CDbl(pre * CDbl(Dat.Item(0, fila).Value))
                clf = CStr(Dat.Item(2, fila).Value)
                If Fis1 Then clf = CStr(Dat.Item(1, fila).Value.ToString + "-") & Dat.Item(2, fila).Value
                ' Only the exempt case is marked "(E)"; every taxed rate, including Tax4 and Tax5,
                ' prints as "(G)".
                Dim Impu As String = "(G)"
                If IvaSimb = "(E)" Then Impu = "(E)"
                ' A row with zero or negative quantity is printed only as its description text,
                ' with no price or amount.
                If CDbl(Dat.Item(0, fila).Value) <= 0 Then
                    DTPDfiscal.LineaDNF(Left(clf, isizes), 0, 0, 0)
                Else
                    If isizes > 77 Then
                        ' Wide layout: 9 + 1 + (isizes - 44) + 1 + 3 + 1 + 14 + 1 + 14 adds up to
                        ' exactly isizes.
                        DTPDfiscal.LineaDNF(Right(Space(9) + My_Formati(CDbl(Dat.Item(0, fila).Value), 3, 0), 9) & " " & Left(clf.ToUpper + Space(isizes - 44), isizes - 44) & " " & Impu & " " & Right(Space(14) + Format(pre, "#,##0.00"), 14) & " " & Right(Space(14) + Format(MontoGiro, "#,##0.00"), 14), 0, 0, 0)
                    Else
                        If CDbl(Dat.Item(0, fila).Value) = 1 Then
                            ' Narrow layout for a single unit: description (isizes - 22) + space +
                            ' 3-character tax mark + space + 17-character amount equals isizes.
                            DTPDfiscal.LineaDNF(Left(clf & Space(isizes), isizes - 22) & " " & Impu & " " & Right(Space(17) + Mone.ToString + Format(pre, "#,##0.00"), 17), 0, 0, 0)
                        Else
                            ' Other quantities take two lines: "quantity x unit price", then the
                            ' description with the line amount.
                            DTPDfiscal.LineaDNF(My_Formati(CDbl(Dat.Item(0, fila).Value), 3, 0) & " x " & Mone.ToString + Format(pre, "#,##0.00"), 0, 0, 0)
                            DTPDfiscal.LineaDNF(Left(clf & Space(isizes), isizes - 22) & " " & Impu & " " & Right(Space(17) + Mone.ToString + Format(MontoGiro, "#,##0.00"), 17), 0, 0, 0)
                        End If

                    End If
                End If
                ' A lot line needs Fis7 and both column 18 and column 19 to be non-empty.
                If Fis7 = True And CStr(Dat.Item(18, fila).Value) <> "" And CStr(Dat.Item(19, fila).Value) <> "" Then
                    N = "Lote # " & Dat.Item(18, fila).Value & "-" & Dat.Item(19, fila).Value
                    DTPDfiscal.LineaDNF(Left(N, isizes), 0, 0, 0)
                End If
                If (Fis2 And Dat.Item(7, fila).Value <> Nothing) Then DTPDfiscal.LineaDNF("Garantia: " & Left(CStr(Dat.Item(7, fila).Value), isizes - 10), 0, 0, 0)
                ' The discount note repeats the percentage already taken off the price above.
                If poriva > 0 Then DTPDfiscal.LineaDNF("Descuento en Producto " & CStr(poriva) & "% ", 0, 0, 0)
                If Trim(CStr(Dat.Item(10, fila).Value)) <> "" And Not PREPARAsERIAL Then
                    Dim ss() As String,
                    sTemp1 As Integer
                    ' Several serial numbers in column 10 are separated by "#" and each one gets
                    ' its own line; this is skipped while PREPARAsERIAL is set.
                    ss = Split(CStr(Dat.Item(10, fila).Value), "#")
                    For sTemp1 = LBound(ss) To UBound(ss)
                        DTPDfiscal.LineaDNF(Left("S/N: " & ss(sTemp1), isizes), 0, 0, 0)
                    Next sTemp1
                End If
            Next
            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            ' Summary rows use a label cut to isizes - 18, a space and a 17-character
            ' right-aligned amount, so they fill exactly isizes.
            DTPDfiscal.LineaDNF(Left("SUBTTL " & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(SubTotal, "#,##0.00"), 17), 0, 0, 0)
            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            If prdes > 0 Then
                ' The "00.00" format pads the percentage, so 5 prints as "05.00".
                Dim ps As String = Format(prdes, "00.00")
                DTPDfiscal.LineaDNF(Left("DESCUENTO " & ps & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(Tot_Desc, "#,##0.00"), 17), 0, 0, 0)
            End If

            If prRec > 0 Then
                Dim ps As String = Format(prRec, "00.00")
                DTPDfiscal.LineaDNF(Left("RECARGO " & ps & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(Tot_Recargo, "#,##0.00"), 17), 0, 0, 0)
            End If
            ' Each tax base and its tax amount print only when the base is positive; b1/i1 pair
            ' with Iva1, b2/i2 with Iva2, b3/i3 with Iva3.
            If (be > 0) Then DTPDfiscal.LineaDNF(Left("TOTAL EXENTO " & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(be, "#,##0.00"), 17), 0, 0, 0)
            If (b1 > 0) Then
                DTPDfiscal.LineaDNF(Left("BI G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(b1, "#,##0.00"), 17), 0, 0, 0)
                DTPDfiscal.LineaDNF(Left("IVA G (" & Format(Iva1, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(i1, "#,##0.00"), 17), 0, 0, 0)
            End If
            If (b2 > 0) Then
                DTPDfiscal.LineaDNF(Left("BI G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(b2, "#,##0.00"), 17), 0, 0, 0)
                DTPDfiscal.LineaDNF(Left("IVA G (" & Format(Iva2, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(i2, "#,##0.00"), 17), 0, 0, 0)
            End If
            If (b3 > 0) Then
                DTPDfiscal.LineaDNF(Left("BI G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(b3, "#,##0.00"), 17), 0, 0, 0)
                DTPDfiscal.LineaDNF(Left("IVA G (" & Format(Iva3, "00.00") & "%)" & Space(isizes), isizes - 18) & " " & Right(Space(17) + Mone.ToString + Format(i3, "#,##0.00"), 17), 0, 0, 0)
            End If
            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            ' The total uses isizes - 19 plus two spaces, which still comes to exactly isizes.
            DTPDfiscal.LineaDNF(Left("TOTAL " & Space(isizes), isizes - 19) & "  " & Right(Space(17) + Mone.ToString + Format(MontoApagar, "#,##0.00"), 17), 0, 0, 0)
            DTPDfiscal.LineaDNF(StrDup(isizes, "-"), 0, 0, 0)
            ' A credit sale prints a fixed text; otherwise the caller's payment detail is printed
            ' in uppercase.
            If Cond_pago Then
                DTPDfiscal.LineaDNF("VENTA CREDITO", 0, 0, 0)
            Else
                DTPDfiscal.LineaDNF(det_Pago.ToUpper, 0, 0, 0)
            End If
            DTPDfiscal.LineaDNF(mensajeNuevo, 0, 0, 0)
            ' Only the close result decides the return value; on failure the status is read again
            ' before the port is closed.
            i1z = DTPDfiscal.CerrarDNF()
            Dim s0 As Boolean = False
            If i1z > 0 Then
                QUO_GetReadStatus()
                s0 = False
            Else
                s0 = True
            End If
            QUO_CerrarPuerto()
            Return s0
        Catch ex As Exception
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try


    End Function
    ''' <summary>
    ''' Detmon is split on "|" and read by position: 0 invoice, 1 amount, 2 client, 3 ID, 4 address,
    ''' 5 phone, 6 date, 7 printer serial, so it must hold at least eight fields.
    ''' </summary>
    Friend Function QUO_CuponSorteoPRT(ByVal Detmon As String, ByVal isizes As Short) As Boolean
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then QUO_CancelTR()
        Dim s0 As Boolean = False
        ' A Nothing input returns False, but only after initialization and any transaction cancel
        ' have already run.
        If Detmon = Nothing Then Exit Function
        Try
            Dim Spcs As Integer = Quo_AnchoCarro()
            If Spcs > 0 Then isizes = CShort(Spcs)

            Dim i1z As Integer = DTPDfiscal.AbrirDNF()
            If i1z > 0 Then If QUO_StatusErroRCMD(i1z) = True Then DTPDfiscal.CerrarDNF()

            HeaderDocsPrint(isizes)
            Dim ss() As String = Split(Detmon, "|")
            ' The opening blank line is the one write whose result is checked; a failure closes
            ' the document and port and returns False.
            i1z = DTPDfiscal.LineaDNF("   ", 0, 0, 0) : If i1z > 0 Then DTPDfiscal.CerrarDNF() : QUO_CerrarPuerto() : Return False
            DTPDfiscal.LineaDNF("CUPON", 0, 0, 0)
            DTPDfiscal.LineaDNF(Left("CLIENTE: " + ss(2), isizes), 0, 0, 0)
            DTPDfiscal.LineaDNF(Left(IDpais.ToString + ": " + ss(3), isizes), 0, 0, 0)
            DTPDfiscal.LineaDNF(Left("Dirección: " + ss(4), isizes), 0, 0, 0)
            DTPDfiscal.LineaDNF(Left("Teléfono: " + ss(5), isizes), 0, 0, 0)
            DTPDfiscal.LineaDNF(Left("FACTURA: " + ss(0) + " de Fecha: " + ss(6), isizes), 0, 0, 0)
            ' The serial line is left out when field 7 is empty.
            If ss(7) <> "" Then DTPDfiscal.LineaDNF(Left("SERIAL IMPRESORA FISCAL: " + ss(7), isizes), 0, 0, 0)
            ' The amount field goes through CDbl and is formatted with DecTot decimals, so a
            ' non-numeric field 1 ends in the catch block.
            DTPDfiscal.LineaDNF(Left("Monto de la Compra: " + Mone.ToString + " " + My_Formati(CDbl(ss(1)), DecTot, 1), isizes), 0, 0, 0)
            DTPDfiscal.LineaDNF("     ", 0, 0, 0)
            ' As in the full copy, True is returned only when closing the document reports no
            ' error.
            i1z = DTPDfiscal.CerrarDNF()
            If i1z > 0 Then
                QUO_GetReadStatus()
                s0 = False
            Else
                s0 = True
            End If
            QUO_CerrarPuerto()
            Return s0
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function

End Class
