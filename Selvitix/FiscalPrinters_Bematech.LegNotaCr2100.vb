' Prints a credit note on a fiscal printer from the rows of the grid passed as Obji, then returns
' whether it completed. It checks the printer and cancels any open document, then opens the note
' with the customer data and due date. Each row is sent as an item, followed by an optional global
' discount or surcharge and the payment, and the note is closed with a footer of short text lines.
' Those calls must come in that order. The shared PFNerror flag records failure at each stage;
' once items have started, any failure cancels the document with BM_AnularCupon and returns False.
Partial Public Class FiscalPrinters_Bematech

    ''' <summary>
    ''' Returns True only when every printer call succeeds and the footer is finalized. Column 3 of
    ''' the grid is sent as the unit price even though it is read into cantart.
    ''' </summary>
    Friend Function Bm_LegNotaCr2100(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim fndesc As Integer 'UTILIZADO PARA GRABAR EL COMENTARIO DEL DESCUENTO
        Dim Nitem As Integer

        Dim dpp As Double

        Dim cantart As Double

        Dim MiTasaIva As String

        Dim X As Integer
        Dim GrdFactu As DataGridView
        GrdFactu = Obji
        Dim trFiscal As New System.Text.StringBuilder
        Dim bmTipDes As String
        Dim bmtipo As String
        Dim bmDescu As String
        PFNerror = False
        Dim resp As Boolean
        ' A False result from BM_Papel is treated as the printer not responding. On True, any
        ' pending document is cancelled first so the new note can open.
        resp = BM_Papel()
        If resp = True Then
            BM_AnularCupon()
            PFNerror = False
        Else
            PFNerror = True
        End If
        If PFNerror = True Then
            MsgBox("¡La impresora No responde!", MsgBoxStyle.Critical, "Error de Impresora")
            Return False
        End If
        resp = False
        X = 0
        ' The customer name is cut to 40 characters. The due date is split by position into its
        ' first two characters, characters 4–5 and the last two characters, so FechaVence must
        ' keep that fixed layout. The time is fixed at 12:00:00.
        Dim bmClie As String = Left(clinti, 40)
        Dim fecHe1 As String = Left(FechaVence.ToString, 2)
        Dim fecHe2 As String = Mid(FechaVence.ToString, 4, 2)
        Dim fecHe3 As String = Right(Trim(FechaVence.ToString), 2)
        Dim fecHt1 As String = "12"
        Dim fecHt2 As String = "00"
        Dim fecHt3 As String = "00"

        ' Only a result of 1 counts as success. A failure here returns without calling
        ' BM_AnularCupon, because nothing was opened.
        X = Bematech_FI_AbreNotaDeCredito(bmClie, serialprt1, cii, fecHe1, fecHe2, fecHe3, fecHt1, fecHt2, fecHt3, nota1)


        If X <> 1 Then
            PFNerror = True
            Return False
        End If

        BM_NumeroNC()

        Try

            For Nitem = 0 To GrdFactu.Rows.Count - 1
                ' Maps the row's tax name to a printer code. Index 0, index 4 and any unknown name
                ' all give "II", and index 5 gives "PP". Indexes 1–3 give the rate in "00.00"
                ' form, so a rate of 8 becomes "08.00" with a dot separator.
                If GrdFactu.Item(5, Nitem).Value = DevTaxNameSTR(0) Then
                    MiTasaIva = "II"
                ElseIf GrdFactu.Item(5, Nitem).Value = DevTaxNameSTR(1) Then
                    MiTasaIva = Format(Iva1, "00.00")
                ElseIf GrdFactu.Item(5, Nitem).Value = DevTaxNameSTR(2) Then
                    MiTasaIva = Format(Iva2, "00.00")
                ElseIf GrdFactu.Item(5, Nitem).Value = DevTaxNameSTR(3) Then
                    MiTasaIva = Format(Iva3, "00.00")
                ElseIf GrdFactu.Item(5, Nitem).Value = DevTaxNameSTR(5) Then
                    MiTasaIva = "PP"
                Else
                    MiTasaIva = "II"
                End If
                ' dpp is reset for each row, so a non-numeric cell gives a discount of 0.
                dpp = 0
                If IsNumeric(GrdFactu.Item(16, Nitem).Value) Then
                    dpp = GrdFactu.Item(16, Nitem).Value
                End If
                ' fndesc counts rows with a line discount, only for the footer text.
                If dpp > 0 Then
                    fndesc = fndesc + 1
                End If

                cantart = CDbl(GrdFactu.Item(3, Nitem).Value)

                Dim MyDescripcion As String = ""
                Dim fraccionado As String = "I"
                ' Whole units are sent with 0 decimals and the "I" flag. Any unit other than "UNI"
                ' (case-insensitive) is marked fractional "F" and sent with 3 decimals.
                Dim bmcant As String = My_Formati(CDbl(GrdFactu.Item(0, Nitem).Value), 0, 0)
                If Fis1 = True Then
                    MyDescripcion = Left(CStr(GrdFactu.Item(1, Nitem).Value), 13)
                End If
                If UCase(GrdFactu.Item(6, Nitem).Value) <> "UNI" Then
                    fraccionado = "F"
                    bmcant = My_Formati(CDbl(GrdFactu.Item(0, Nitem).Value), 3, 0)
                End If



                X = 0
                Dim _bmart As String = ""
                ' The item description is limited to 29 characters. The code in column 1 is sent
                ' only when Fis1 is set, cut to 13 characters.
                _bmart = Left(CStr(GrdFactu.Item(2, Nitem).Value), 29)



                Dim bmDecimales As Short
                bmDecimales = DecTot

                Dim bmPrecio As String

                ' Any dot in the formatted price is turned into a comma for the printer.
                bmPrecio = Replace(My_Formati(cantart, 2, 0), ".", ",")

                bmTipDes = "%"

                ' The percentage keeps two integer digits and drops any comma. Under a
                ' comma-decimal culture, 5 becomes "05,00" and then "0500".
                bmDescu = Replace(Format(dpp, "00.00"), ",", "")

                X = Bematech_FI_VendeArticulo(MyDescripcion, _bmart, MiTasaIva, fraccionado, bmcant, bmDecimales, bmPrecio, bmTipDes, bmDescu)
                ' Only 1 is success. Every other code shows its message and sets the flag, and the
                ' check below then cancels the whole note.
                Select Case X
                    Case 1
                        PFNerror = False
                    Case -2
                        MsgBox("Existe un parametro incorrecto en la factura", MsgBoxStyle.Critical, "Datos incorrectos")
                        PFNerror = True
                    Case -3
                        MsgBox("Error de valor en el campo IVA" & vbCrLf & "El Impuesto agregado a este producto no es valido", MsgBoxStyle.Critical, "Error en valor de IVA")
                        PFNerror = True
                    Case -4
                        MsgBox("Archivo de inicialización (Bemafi32.ini) No encontrado", MsgBoxStyle.Critical, "No se encuentra el archivo")
                        PFNerror = True
                    Case Else
                        MsgBox("Ha ocurrido un error al enviar el Item (" & X & ")", MsgBoxStyle.Critical, "Error de validación")
                        PFNerror = True
                End Select


                If PFNerror = True Then
                    MsgBox("Ocurrió un Error Imprimiendo los Items (" & X & "), la Impresión será cancelada", MsgBoxStyle.Critical, "Error en la impresión")
                    BM_AnularCupon()
                    PFNerror = True
                    Return False
                End If
            Next

            X = 0
            ' Starts closing with a percentage discount "D". A failure only sets the flag, and the
            ' payment step still runs before the flag is checked.
            If prdes > 0 Then


                Dim bmPorde As String = Format(prdes, "00.00")
                bmTipDes = "D"
                bmtipo = "%"
                bmDescu = Replace(bmPorde, ",", "")

                X = Bematech_FI_IniciaCierreCupon(bmTipDes, bmtipo, bmDescu)

                If X <> 1 Then
                    PFNerror = True
                End If

            End If
            ' Surcharge "A" uses the same argument order as the discount: type, "%" and value,
            ' with the variables swapped in role. If both percentages are positive, the closing
            ' call is made twice.
            If prRec > 0 Then

                Dim bmPorre As String = Format(prRec, "00.00")

                bmDescu = "A"
                bmtipo = "%"
                bmTipDes = Replace(bmPorre, ",", "")

                X = Bematech_FI_IniciaCierreCupon(bmDescu, bmtipo, bmTipDes)

                If X <> 1 Then
                    PFNerror = True
                End If
            End If

            X = 0

            X = 0
            ' A credit sale with no IGTF amount is registered as one "CREDITO" payment of Mipago1
            ' that shows the due date. Every other case goes through Bm_MediosdePagos, whose
            ' Boolean result is turned into X = 1.
            If Cond_pago = True Then
                If NmontoIGTF > 0 Then
                    resp = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                    If resp = True Then
                        X = 1
                    End If

                Else
                    bmTipDes = "CREDITO"
                    bmtipo = Format(Mipago1, "0.00")
                    bmDescu = "Vence " & FechaVence


                    X = Bematech_FI_EfectuaFormaPagoDescripcionForma(bmTipDes, bmtipo, bmDescu)
                    System.Threading.Thread.Sleep(50)

                End If
            Else
                resp = Bm_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
                If resp = True Then
                    X = 1
                End If
            End If

            ' X stays 0 when Bm_MediosdePagos returns False, so that case fails here too.
            If X <> 1 Then
                PFNerror = True
            End If
            If PFNerror = True Then
                MsgBox("Ocurrió un Error al cerrar el documento", MsgBoxStyle.Critical, "Error # " & X)
                BM_AnularCupon()
                PFNerror = True
                Return False

            End If

            ' Each footer line is cut to 38 characters and ends with CRLF. The last custom message
            ' line gets no line break.
            trFiscal.Length = 0
            ' Example: two discounted rows give the line "Descuentos en 2 Productos".
            If fndesc > 0 Then
                trFiscal.Append(Left("Descuentos en " & fndesc & " Productos", 38) & vbCrLf)


            End If


            If prdes > 0 Then
                Dim bmPorde As String = Format(prdes, "00.00")
                trFiscal.Append(Left("Descuento Global: % " & bmPorde & " - " & Tot_Desc, 38) & vbCrLf)
            End If
            If prRec > 0 Then
                Dim bmPorre As String = Format(prRec, "00.00")
                trFiscal.Append(Left("Recargo Global: % " & bmPorre & " - " & Tot_Recargo, 38) & vbCrLf)
            End If
            If Fis8 = True Then

                ' Adds the exchange-rate line for the amount due only when Fis8 is set.
                trFiscal.Append(Left(ColetillaTasaCambioFiscal(MontoApagar, 0), 38) & vbCrLf)

            End If
            If PedNum <> 0 Then
                trFiscal.Append(Left("Pedido: " & PedNum, 38) & vbCrLf)
            End If
            ' In VB, comparing a string with Nothing treats an empty string as equal to it, so
            ' both Nothing and "" skip these lines.
            If Transporte <> Nothing Then
                trFiscal.Append(Left("Transporte: " & Transporte, 38) & vbCrLf)
            End If
            If CajasBul <> Nothing Then
                trFiscal.Append(Left("Bultos: " & CajasBul, 38) & vbCrLf)
            End If
            If mensajeNuevo <> Nothing Then
                trFiscal.Append(Left(mensajeNuevo, 38))
            End If
            X = 0

            bmDescu = trFiscal.ToString
            ' The footer text is printed as the note is finalized, and only a result of 1 counts
            ' as success.
            X = Bematech_FI_FinalizarCierreCupon(bmDescu)

            If X <> 1 Then
                PFNerror = True
            End If
            If PFNerror = True Then
                MsgBox("Ocurrió un Error al Finalizar el documento", MsgBoxStyle.Critical, "Error # " & X)
                BM_AnularCupon()
                PFNerror = True
                Return False
            End If
            If PFNerror = False Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception, such as a non-numeric quantity or price passed to CDbl, shows its
            ' message and then cancels the open note.
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Impresora Fiscal")
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BM_AnularCupon()
            PFNerror = True
            Return False
        Finally
        End Try

    End Function

End Class
