' Prints a credit note and an invoice on a PNP fiscal printer, one document per call, from the
' rows of a DataGridView. Each method checks the printer and then opens the document with the
' customer name and id. It sends one item per row with a positive quantity and a plain text line
' for every other row. It then issues a partial close, prints footer text lines and finishes with
' a total close; a positive IGTF amount selects the IGTF variant of both closes. A failed open,
' item or close step calls PNPCancelDocFiscal, sets the shared PFNerror flag and returns False,
' and the steps must run in this order: open, items, partial close, footer, total close.
Partial Public Class FiscalPrinters_Pnp

    Friend Function PNPLegalNotaCr(ByVal det_Pago As String, ByVal Obji As Object,
      ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
      ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
      ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
      ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double,
      ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialMaquina As String, ByVal NmontoIGTF As Double) As Boolean

        Dim fila As DataGridView = CType(Obji, DataGridView)
        Dim J As Integer, Ivai As String, MontoAp As Double
        ' Caps the customer name sent to the open call at 38 characters, while most other text
        ' lines here are cut to 40.
        Dim LonGui As Integer = 38 'Diferencia con la longitud del Modelo Analogica que dice 40 la PNP

        ' Clears the shared serial buffer so serials left over from an earlier document cannot
        ' trigger a serial sheet for this one.
        SerialesAdd.Length = 0
        PFNerror = False

        If Not PNPCheckPrinter() Then Return False
        ' Cleared again after the printer check so that the flag reflects only failures from this
        ' document.
        PFNerror = False

        ' Rebuilds nota2 from characters 1–2, 4–5 and the last two, so an input shaped
        ' "ab/cd/efgh" becomes "ab/cd/gh" before it is passed to the open call.
        nota2 = Left(nota2, 2) & "/" & Mid(nota2, 4, 2) & "/" & Right(nota2, 2)

        ' A blank name or a blank id replaces both, so the printer never receives an empty
        ' customer.
        If clinti = "" Or cii = "" Then
            clinti = "NO CONTRIBUYENTE"
            cii = "0"
        End If
        cii = ToFixRiCustomer(cii)
        ' Opens the credit note with the truncated name, the adjusted id, nota1, the machine
        ' serial, the rebuilt nota2 and a fixed "1200"; a failed open cancels so that no half-open
        ' document is left on the printer.
        If Not AbrirNotadeCredito(ReemP(Left(clinti, LonGui)), ReemP(cii), nota1, serialMaquina, nota2, "1200") Then
            PNPCancelDocFiscal()
            PFNerror = True
            Return False
        End If

        Try
            ' Columns used per row: 0 quantity, 1 code, 2 description, 3 amount, 5 tax name, 16
            ' row discount percent. The tax string comes from matching column 5 against
            ' DevTaxNameSTR entries 0, 1, 2, 3 and 5, and any name that does not match is sent as
            ' "0000".
            For J = 0 To fila.Rows.Count - 1
                'Cod + desc
                If fila.Item(5, J).Value = DevTaxNameSTR(0) Then
                    Ivai = "0000"
                ElseIf fila.Item(5, J).Value = DevTaxNameSTR(1) Then
                    Ivai = Format(CDbl(Iva1), "00.00")
                ElseIf fila.Item(5, J).Value = DevTaxNameSTR(2) Then
                    Ivai = Format(CDbl(Iva2), "00.00")
                ElseIf fila.Item(5, J).Value = DevTaxNameSTR(3) Then
                    Ivai = Format(CDbl(Iva3), "00.00")
                ElseIf fila.Item(5, J).Value = DevTaxNameSTR(5) Then
                    Ivai = Format("0001", "00.00")
                Else
                    Ivai = "0000"
                End If
                Dim prdesP As Double = 0
                ' A non-numeric or empty column 16 leaves the row discount at 0.
                If IsNumeric(fila.Item(16, J).Value) Then prdesP = fila.Item(16, J).Value
                MontoAp = fila.Item(3, J).Value
                'Calculando Descuento por porcentaje
                Dim DesMonto As Double = MontoAp * prdesP / 100
                MontoAp = MontoAp - DesMonto
                'Calculando Descuento Global por porcentaje
                Dim TotalDesG As Double = MontoAp * prdes / 100
                MontoAp = MontoAp - TotalDesG
                'Calculando Recargos
                Dim TotalRecA As Double = MontoAp * prRec / 100
                ' The adjustments chain on the running amount: 100 with a 10% row discount gives
                ' 90, a 5% global discount gives 85.5, and a 2% surcharge gives 87.21, which is
                ' the amount sent for the item.
                MontoAp = MontoAp + TotalRecA
                Dim BraviPart As String = fila.Item(2, J).Value
                If Fis1 Then
                    ' When Fis1 is set, the printed description carries the code in front, for
                    ' example "A12-Widget".
                    BraviPart = fila.Item(1, J).Value.ToString & "-" & fila.Item(2, J).Value
                End If
                ' Credit note item descriptions are cut to 20 characters; the invoice allows 40.
                Dim Nlipro As Integer = 20
                'Reportar descuento por porcentaje
                If prdesP > 0 Then PNP_LineaEXFiscal(ReemP("Descuento en Producto (" & prdesP & "%) Por " & DesMonto))
                ' A row with zero or negative quantity is printed only as a text line and adds no
                ' amount to the document.
                If fila.Item(0, J).Value <= 0 Then
                    PNP_LineaEXFiscal(Left(ReemP(BraviPart), Nlipro))
                Else
                    ' Quantity is padded to five integer and three decimal digits, and commas are
                    ' stripped, so a culture that writes 3.5 as "00003,500" sends "00003500".
                    Dim cant As String = Replace(Format(CDbl(fila.Item(0, J).Value), "00000.000"), ",", "")
                    Dim Tot As String = Replace(My_Formati(MontoAp, 2, 0), ",", "")
                    ' A rejected item cancels the whole document, because the printer cannot keep
                    ' a partial note.
                    If Not PNP_ItemProd(Left(ReemP(BraviPart), Nlipro), cant, Tot, Ivai) Then
                        PNPCancelDocFiscal()
                        PFNerror = True
                        Return False
                    End If
                End If

                If SIcodigobarra Then
                    ' The barcode line needs SIcodigobarra, Fis6 and a positive CodPartfis; its
                    ' result is not checked, so it never aborts the document.
                    If Fis6 And CodPartfis > 0 Then PNPCodigoBarra(PrepareCodeClic(fila.Item(1, J).Value, fila.Item(0, J).Value, PedNum, J))
                End If

            Next
            PFNerror = False
            ' The IGTF amount is passed to the partial close only when it is positive; otherwise
            ' the plain partial close is used.
            If NmontoIGTF > 0 Then
                If Not PNP_CierreParcialIGTF(NmontoIGTF) Then 'Base imponible para Igtf , Si hubiera igtf
                    PNPCancelDocFiscal()
                    PFNerror = True
                    Return False
                End If
            Else
                If Not PNP_CierreParcial() Then
                    PNPCancelDocFiscal()
                    PFNerror = True
                    Return False
                End If
            End If
            ' The address is printed only when it is longer than one character, on up to two
            ' 40-character lines, followed by the phone when one is given.
            If diri.Length > 1 Then
                PNP_LineaEXFiscal("Direccion Fiscal:")
                PNP_LineaEXFiscal(ReemP(Left(diri, 40)))
                If diri.Length > 28 Then PNP_LineaEXFiscal(Mid(ReemP(diri), 41, 40))
                If tili.Length > 1 Then PNP_LineaEXFiscal(Left("Telefono: " & tili, 40))
            End If
            If prdes > 0 Then
                PNP_LineaEXFiscal(ReemP("Descuento Global por  " & prdes & "% "))
            End If
            Dim PagoFisc As String = "DEVOLUCION: " & ReemP(det_Pago)
            ' The order number and the payment detail share one line headed "DEVOLUCION", cut to
            ' 40 characters.
            PNP_LineaEXFiscal(Left("Pedido: " & PedNum & " " & PagoFisc, 40))
            If vendedor.Length > 2 Then
                PNP_LineaEXFiscal(Left("Vendedor: " & ReemP(vendedor), 40))
            End If
            ' Comparing a String with Nothing treats Nothing and "" as equal, so an empty
            ' transport value prints nothing.
            If Transporte <> Nothing Then
                PNP_LineaEXFiscal(Left("Transporte: " & ReemP(Transporte.ToUpper), 40))
            End If
            If mensajeNuevo <> Nothing Then
                PNP_LineaEXFiscal(Left(mensajeNuevo, 40))
            End If
            'OJO LEGAL NO COLOCA FORMA DE PAGO EN LA  DEVOLUCION
            If MensajeEnFacturayNotas.ToString <> Nothing Then PNP_LineaEXFiscal(Left(MensajeEnFacturayNotas.ToString, 40))
            If Not IsContribuyente Then
                ' Non-taxpayer customers get an extra line built from the configured taxpayer type
                ' and country code.
                PNP_LineaEXFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
            End If
            If NmontoIGTF > 0 Then 'Cierre -  TOTAL -----Si hubiera igtf
                ' The total close with IGTF receives the value DevCalculoTotalIGTF derives from
                ' the IGTF amount, not the raw amount.
                If Not PNP_CierreTotalIGTF(DevCalculoTotalIGTF(NmontoIGTF)) Then
                    PNPCancelDocFiscal()
                    PFNerror = True
                    Return False
                End If
            Else
                If Not PNP_CierreTotal() Then
                    PNPCancelDocFiscal()
                    PFNerror = True
                    Return False
                End If
            End If

            If Not PFNerror Then
                ' An empty or "0" note number makes the operator type one in. The input is cut to
                ' 20 characters and copied to NControlft; an empty answer leaves the number
                ' unchanged and the method still returns True.
                If NCreditoGeneral = "0" Or NCreditoGeneral = "" Then
                    MsgBox("¡No se pudo obtener el numero de la Nota de Credito!", MsgBoxStyle.Exclamation, "Error de comunicación")
                    Dim NF As String = InputBox("¡Por favor escriba el numero de la Nota de Credito!", "No se pudo obtener el Numero de documento")
                    If NF <> "" Then
                        NCreditoGeneral = Left(NF, 20)
                        NControlft = NCreditoGeneral
                    Else
                        MsgBox("¡No asignó ningun numero valor para la Nota de Credito!" & vbNewLine & "Se le colocará el Numero (1)", MsgBoxStyle.Exclamation, "Numero de Nota de credito")
                    End If
                End If
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception cancels the open document and returns False without setting PFNerror.
            PNPCancelDocFiscal()
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints an invoice in the same sequence as the credit note but opens it with AbrirFactura. It
    ''' applies only the row discount and the surcharge per item, allows 40-character descriptions,
    ''' adds warranty, serial and wrap lines per row, and prints payment, discount and surcharge
    ''' lines in the footer.
    ''' </summary>
    Friend Function PNPLegal300(ByVal det_Pago As String, ByVal Obji As Object,
    ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double,
    ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String,
      ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String,
      ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double,
      ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal NmontoIGTF As Double = 0) As Boolean
        Dim fila As DataGridView = CType(Obji, DataGridView)
        Dim J As Integer, Ivai As String, MontoAp As Double
        Dim LonGui As Integer = 38 'Diferencia con la longitud del Modelo Analogica que dice 40 la PNP

        SerialesAdd.Length = 0
        PFNerror = False

        If Not PNPCheckPrinter() Then Return False
        PFNerror = False


        If clinti = "" Or cii = "" Then
            clinti = "NO CONTRIBUYENTE"
            cii = "0"
        End If
        cii = ToFixRiCustomer(cii)
        If Not AbrirFactura(ReemP(Left(clinti, LonGui)), ReemP(cii)) Then
            PNPCancelDocFiscal()
            PFNerror = True
            Return False
        End If

        Try
            For J = 0 To fila.Rows.Count - 1
                'Cod + desc
                If fila.Item(5, J).Value = DevTaxNameSTR(0) Then
                    Ivai = "0000"
                ElseIf fila.Item(5, J).Value = DevTaxNameSTR(1) Then
                    Ivai = Format(CDbl(Iva1), "00.00")
                ElseIf fila.Item(5, J).Value = DevTaxNameSTR(2) Then
                    Ivai = Format(CDbl(Iva2), "00.00")
                ElseIf fila.Item(5, J).Value = DevTaxNameSTR(3) Then
                    Ivai = Format(CDbl(Iva3), "00.00")
                ElseIf fila.Item(5, J).Value = DevTaxNameSTR(5) Then
                    Ivai = Format("0001", "00.00")
                Else
                    Ivai = "0000"
                End If
                Dim prdesP As Double = 0
                If IsNumeric(fila.Item(16, J).Value) Then prdesP = fila.Item(16, J).Value
                MontoAp = fila.Item(3, J).Value
                'Calculando Descuento por porcentaje
                Dim DesMonto As Double = MontoAp * prdesP / 100
                MontoAp = MontoAp - DesMonto
                'Calculando Recargos
                Dim TotalRecA As Double = MontoAp * prRec / 100
                ' Example: 100 with a 10% row discount gives 90, and a 2% surcharge gives 91.8.
                ' The global discount prdes is not applied per item here; it appears only as a
                ' footer line.
                MontoAp = MontoAp + TotalRecA
                Dim BraviPart As String = fila.Item(2, J).Value

                If Fis1 Then
                    BraviPart = fila.Item(1, J).Value.ToString & "-" & fila.Item(2, J).Value
                End If


                Dim Nlipro As Integer = 40
                If prdesP > 0 Then PNP_LineaEXFiscal(ReemP("Descuento en Producto (" & prdesP & "%) Por " & DesMonto))
                'Garantia
                If Fis2 And fila.Item(7, J).Value <> Nothing Then
                    PNP_LineaEXFiscal(ReemP("Gtia: " & Left(fila.Item(7, J).Value, 40)))
                End If

                'SERIALES
                If Trim(fila.Item(10, J).Value) <> "" And Not PREPARAsERIAL Then
                    Dim I As Integer
                    Dim impSeriales() As String = Split(fila.Item(10, J).Value, "#")
                    Dim S As Single
                    For I = LBound(impSeriales) To UBound(impSeriales) - 1
                        If S > 2 Then
                            SerialesAdd.Append("nueva lienea")
                        Else
                            PNP_LineaEXFiscal(ReemP(Left(("**S/N:" & impSeriales(I)), 40)))
                        End If
                        S = S + 1
                    Next
                End If
                ' With Fis3 set, a description longer than 42 characters is split: the first 40 go
                ' out as a text line and characters 41–80 become the item description, so a
                ' 60-character text sends characters 41–60 with the item.
                If Fis3 And BraviPart.Length > (Nlipro + 2) Then
                    If BraviPart.Length > 41 Then
                        PNP_LineaEXFiscal(Left(ReemP(BraviPart), 40))
                        BraviPart = Mid(BraviPart, 41, Nlipro)
                    Else
                        PNP_LineaEXFiscal(Left(ReemP(BraviPart), Nlipro))
                        BraviPart = Mid(BraviPart, Nlipro + 1, Nlipro)
                    End If
                End If

                If fila.Item(0, J).Value <= 0 Then
                    PNP_LineaEXFiscal(Left(ReemP(BraviPart), Nlipro))
                Else
                    Dim cant As String = Replace(Format(CDbl(fila.Item(0, J).Value), "00000.000"), ",", "")
                    Dim Tot As String = Replace(My_Formati(MontoAp, 2, 0), ",", "")
                    If Not PNP_ItemProd(Left(ReemP(BraviPart), Nlipro), cant, Tot, Ivai) Then
                        PNPCancelDocFiscal()
                        PFNerror = True
                        Return False
                    End If
                End If

                If SIcodigobarra Then
                    If Fis6 And CodPartfis > 0 Then PNPCodigoBarra(PrepareCodeClic(fila.Item(1, J).Value, fila.Item(0, J).Value, PedNum, J))
                End If

            Next
            PFNerror = False
            If NmontoIGTF > 0 Then
                If Not PNP_CierreParcialIGTF(NmontoIGTF) Then
                    PNPCancelDocFiscal()
                    PFNerror = True
                    Return False
                End If
            Else
                If Not PNP_CierreParcial() Then
                    PNPCancelDocFiscal()
                    PFNerror = True
                    Return False
                End If
            End If
            If diri.Length > 1 Then
                PNP_LineaEXFiscal("Direccion Fiscal:")
                PNP_LineaEXFiscal(ReemP(Left(diri, 40)))
                If diri.Length > 28 Then PNP_LineaEXFiscal(Mid(ReemP(diri), 41, 40))
                If tili.Length > 1 Then PNP_LineaEXFiscal(Left("Telefono: " & tili, 40))
            End If

            ' A cash sale prints the payment detail and the amount paid, while a credit sale
            ' prints only the due date.
            If Cond_pago = False Then
                PNP_LineaEXFiscal("Forma de Pago: " & ReemP(det_Pago))
                PNP_LineaEXFiscal("Pagado: " & Mone.ToString & " " & Mipago1)
            Else
                PNP_LineaEXFiscal("Credito, Vence el: " & ReemP(FechaVence))
            End If

            If prdes > 0 Then
                PNP_LineaEXFiscal(Left("** Descuento " & prdes & " % " & Tot_Desc, 40))
            End If
            If prRec > 0 Then
                PNP_LineaEXFiscal(Left("** Recargo   " & prRec & " % " & Tot_Recargo, 40))
            End If
            ' For an Integer, comparing with Nothing means comparing with 0, so order number 0
            ' prints no line.
            If PedNum <> Nothing Then
                PNP_LineaEXFiscal(Left("Pedido: " & PedNum, 40))
            End If
            If vendedor.Length > 2 Then
                PNP_LineaEXFiscal(Left("Vendedor: " & ReemP(vendedor), 40))
            End If
            If Transporte <> Nothing Then
                PNP_LineaEXFiscal(Left("Transporte: " & ReemP(Transporte.ToUpper), 40))
            End If
            If CajasBul <> Nothing Then
                PNP_LineaEXFiscal(Left("Cajas: " & CajasBul, 40))
            End If
            If mensajeNuevo <> Nothing Then
                PNP_LineaEXFiscal(Left(mensajeNuevo, 40))
            End If
            If MensajeEnFacturayNotas.ToString <> Nothing Then PNP_LineaEXFiscal(Left(MensajeEnFacturayNotas.ToString, 40))
            If Not IsContribuyente Then
                PNP_LineaEXFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
            End If
            ' The dynamic message is printed on up to two 40-character lines when it is longer
            ' than two characters.
            If FisMsgDynamic.Length > 2 Then
                PNP_LineaEXFiscal(Left(FisMsgDynamic.ToString, 40))
                If FisMsgDynamic.Length > 40 Then PNP_LineaEXFiscal(Mid(FisMsgDynamic.ToString, 41, 40))
            End If

            ' With Fis8 set, an exchange-rate line built from the amount due is printed before the
            ' total close.
            If Fis8 Then PNP_LineaEXFiscal(Left(ColetillaTasaCambioFiscal(MontoApagar, 0), 40))
            If NmontoIGTF > 0 Then 'Cierre -  TOTAL -----Si hubiera igtf
                If Not PNP_CierreTotalIGTF(DevCalculoTotalIGTF(NmontoIGTF)) Then
                    PNPCancelDocFiscal()
                    PFNerror = True
                    Return False
                End If
            Else
                If Not PNP_CierreTotal() Then
                    PNPCancelDocFiscal()
                    PFNerror = True
                    Return False
                End If
            End If

            If Not PFNerror Then
                ' The serial sheet prints only after a successful close and only when more than
                ' three serials were buffered, because SerialesAdd stays empty until the fourth
                ' serial.
                If SerialesAdd.Length > 1 Then PNP_hojaseriales(fila, clinti, cii, 40)
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            PNPCancelDocFiscal()
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Return False
        End Try
    End Function

End Class
