' Builds byte frames for a fiscal printer, writes them to PuertoFiscalPrinter and prints a
' complete invoice through higher-level helpers. The barcode method and the four report methods
' follow the same sequence: a command byte and separator-delimited fields are placed between STX
' and ETX, four check bytes come from GettheBcc, the frame is written, one reply is read with
' RecibirComando, and the reply's fourth field is normalised by ValidarRespuestas into "OK||" or
' "ER|code|text". PNPLegal drives a whole sale in a fixed order: it checks the printer, opens the
' document, prints the items row by row, makes a partial close, prints the footer lines and makes
' a total close. It cancels the open document on failure. It shares the PFNerror flag and the
' SerialesAdd buffer with the helpers it calls.
Imports System.Text
Partial Public Class FiscalPrinters_Pnp
    ''' <summary>
    ''' Sends one barcode frame and returns "OK||" or "ER|code|text". Any exception inside the Try
    ''' becomes the fixed "ER|Error del lado de desarrollo|" string instead of propagating,
    ''' including one caused by a short reply or an empty argument.
    ''' </summary>
    Private Function BarraCodePrint(ByVal NnombreItem As String, ByVal NombreTipo As String, ByVal UBIcacionEtiqeta As String) As String
        Dim Formato, s As Byte()
        Dim orden As String
        Dim Largo As Integer
        Dim data, rp1, RTA As String
        ' This runs before the Try, so an exception from DevolverTextoFormateado reaches the
        ' caller rather than becoming an "ER|" result.
        Formato = DevolverTextoFormateado(NnombreItem)
        Try
            ' orden is a String, so this yields "70". Storing it in the Byte frame below converts
            ' it back to the value 70, which relies on implicit conversions being allowed.
            orden = CType(70, Decimal)
            ' Largo is the upper bound, one less than the array length. The frame is 4 header
            ' bytes, Largo payload bytes, a separator, a type byte, a separator, a location byte,
            ' ETX and 4 check bytes, for 13 + Largo bytes in all, exactly what New Byte(12 +
            ' Largo) allocates. For example, Largo 5 gives 18 bytes, with ETX at index 13 and
            ' check bytes at 14-17.
            Largo = UBound(Formato)
            Dim cabeceraTrama As Byte() = New Byte(12 + Largo) {}
            cabeceraTrama(0) = STX
            cabeceraTrama(1) = SEC
            cabeceraTrama(2) = orden
            cabeceraTrama(3) = SEP
            Dim i1 As Integer = 4  'comienza desde el 5to lugar
            Dim i As Integer
            ' This copies elements 0 through Largo - 1, so the last element of the formatted array
            ' is not sent.
            For i = 0 To Largo - 1
                cabeceraTrama(i1) = Formato(i)
                i1 = i1 + 1
            Next

            cabeceraTrama(i1) = SEP
            i1 = i1 + 1

            ' Asc takes only the first character, so a longer string contributes one byte. An
            ' empty string throws and ends in the catch-all result.
            cabeceraTrama(i1) = Asc(NombreTipo)
            i1 = i1 + 1

            cabeceraTrama(i1) = SEP
            i1 = i1 + 1

            cabeceraTrama(i1) = Asc(UBIcacionEtiqeta)
            i1 = i1 + 1

            cabeceraTrama(i1) = ETX
            ' The check bytes are computed once ETX is in place, while the last four slots still
            ' hold zero, so GettheBcc sees the finished header and fields.
            s = GettheBcc(cabeceraTrama)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(0)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(1)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(2)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(3)
            PuertoFiscalPrinter.Write(cabeceraTrama, 0, cabeceraTrama.Length)
            data = RecibirComando()
            ' Appending Chr(28) lets a reply with only two separators yield an empty fourth field
            ' instead of an index error. With fewer separators the index still fails and the catch
            ' returns the generic error.
            rp1 = ValidarRespuestas(split(data & Chr(28), Chr(28))(3))
            RTA = split(rp1, "|")(0)
            ' Only the first "|" field decides success. The error branch reads fields 1 and 2, so
            ' an error reply with fewer than three fields throws into the catch.
            If (split(rp1, "|")(0)) = "OK" Then
                BarraCodePrint = "OK||"
            Else
                BarraCodePrint = "ER|" & split(rp1, "|")(1) & "|" & split(rp1, "|")(2)
            End If
        Catch ex As Exception
            BarraCodePrint = "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Uses the same frame-and-reply sequence as BarraCodePrint with command byte 59: two
    ''' variable-length formatted fields, then one single-character field.
    ''' </summary>
    Private Function RepMemoriaFiscalxNumero(ByVal Nnum1 As String, ByVal Nnum2 As String, ByVal Ncle As String) As String
        Dim Formato, Format1, s As Byte()
        Dim rp1() As String
        Dim orden, RTA As String
        Dim Largo1, largo2 As Integer
        Dim data As String
        Formato = DevolverTextoFormateado(Nnum1)
        Format1 = DevolverTextoFormateado(Nnum2)
        Try
            orden = CType(59, Decimal)
            Largo1 = UBound(Formato)
            largo2 = UBound(Format1)
            ' The frame is 4 header bytes + Largo1 + a separator + largo2 + a separator + a key
            ' byte + ETX + 4 check bytes, for 12 + Largo1 + largo2 bytes. For example, two
            ' 8-element arrays (upper bounds 7) give 26 bytes.
            Dim cabeceraTrama As Byte() = New Byte(11 + Largo1 + largo2) {}
            cabeceraTrama(0) = STX
            cabeceraTrama(1) = SEC
            cabeceraTrama(2) = orden
            cabeceraTrama(3) = SEP
            Dim i1 As Integer = 4  'comienza desde el 5to lugar
            Dim i As Integer
            ' As in the barcode frame, each array's last element is left out of the copy.
            For i = 0 To Largo1 - 1
                cabeceraTrama(i1) = Formato(i)
                i1 = i1 + 1
            Next

            cabeceraTrama(i1) = SEP
            i1 = i1 + 1

            For i = 0 To largo2 - 1
                cabeceraTrama(i1) = Format1(i)
                i1 = i1 + 1
            Next

            cabeceraTrama(i1) = SEP
            i1 = i1 + 1

            ' Only the first character of Ncle is sent. An empty Ncle throws into the catch.
            cabeceraTrama(i1) = Asc(Ncle)
            i1 = i1 + 1

            cabeceraTrama(i1) = ETX
            s = GettheBcc(cabeceraTrama)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(0)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(1)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(2)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(3)
            PuertoFiscalPrinter.Write(cabeceraTrama, 0, cabeceraTrama.Length)
            data = RecibirComando()

            'Validando el ACK de nueva Orden del servidor 
            rp1 = Split(data & Chr(28), Chr(28)) 'Almacena en el arreglo las respuestas de ACK + Data si la hubiere
            rp1(3) = ValidarRespuestas(rp1(3)) 'Valida la respuesta del servidor y lo convierte en el estándar de esta API

            RTA = Split(rp1(3), "|")(0)
            If (Split(rp1(3), "|")(0)) = "OK" Then
                RepMemoriaFiscalxNumero = "OK||"
            Else
                ' This needs at least three "|" fields in the normalised reply; fewer throw into
                ' the generic error result.
                RepMemoriaFiscalxNumero = "ER|" & Split(rp1(3), "|")(1) & "|" & Split(rp1(3), "|")(2)
            End If
        Catch ex As Exception
            RepMemoriaFiscalxNumero = "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Identical to RepMemoriaFiscalxNumero except for command byte 58. The two arguments are sent
    ''' exactly as DevolverTextoFormateado renders them, so their format is set by the caller.
    ''' </summary>
    Private Function RepMemoriaFiscalxFecha(ByVal Nfecha1 As String, ByVal Nfecha2 As String, ByVal Ncle As String) As String
        Dim Formato, Format1, s As Byte()
        Dim rp1() As String
        Dim orden, RTA As String
        Dim Largo1, largo2 As Integer
        Dim data As String
        Formato = DevolverTextoFormateado(Nfecha1)
        Format1 = DevolverTextoFormateado(Nfecha2)
        Try
            orden = CType(58, Decimal)
            Largo1 = UBound(Formato)
            largo2 = UBound(Format1)
            ' Uses the same sizing as the number variant: 12 + Largo1 + largo2 bytes with no spare
            ' slot.
            Dim cabeceraTrama As Byte() = New Byte(11 + Largo1 + largo2) {}
            cabeceraTrama(0) = STX
            cabeceraTrama(1) = SEC
            cabeceraTrama(2) = orden
            cabeceraTrama(3) = SEP
            Dim i1 As Integer = 4  'comienza desde el 5to lugar
            Dim i As Integer
            For i = 0 To Largo1 - 1
                cabeceraTrama(i1) = Formato(i)
                i1 = i1 + 1
            Next

            cabeceraTrama(i1) = SEP
            i1 = i1 + 1

            For i = 0 To largo2 - 1
                cabeceraTrama(i1) = Format1(i)
                i1 = i1 + 1
            Next

            cabeceraTrama(i1) = SEP
            i1 = i1 + 1

            ' As above, Asc sends one character and throws on an empty string.
            cabeceraTrama(i1) = Asc(Ncle)
            i1 = i1 + 1

            cabeceraTrama(i1) = ETX
            s = GettheBcc(cabeceraTrama)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(0)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(1)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(2)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(3)
            PuertoFiscalPrinter.Write(cabeceraTrama, 0, cabeceraTrama.Length)
            data = RecibirComando()

            'Validando el ACK de nueva Orden del servidor 
            rp1 = Split(data & Chr(28), Chr(28)) 'Almacena en el arreglo las respuestas de ACK + Data si la hubiere
            rp1(3) = ValidarRespuestas(rp1(3)) 'Valida la respuesta del servidor y lo convierte en el estándar de esta API

            RTA = Split(rp1(3), "|")(0)
            If (Split(rp1(3), "|")(0)) = "OK" Then
                RepMemoriaFiscalxFecha = "OK||"
            Else
                RepMemoriaFiscalxFecha = "ER|" & Split(rp1(3), "|")(1) & "|" & Split(rp1(3), "|")(2)
            End If
        Catch ex As Exception
            RepMemoriaFiscalxFecha = "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Uses the two-field layout of the other reports, with command byte 61.
    ''' </summary>
    Private Function RepMemoriaAuditoriaxNumero(ByVal Nnum1 As String, ByVal Nnum2 As String, ByVal Ncle As String) As String
        Dim Formato, Format1, s As Byte()
        Dim rp1() As String
        Dim orden, RTA As String
        Dim Largo1, largo2 As Integer
        Dim data As String
        Formato = DevolverTextoFormateado(Nnum1)
        Format1 = DevolverTextoFormateado(Nnum2)
        Try
            orden = CType(61, Decimal)
            Largo1 = UBound(Formato)
            largo2 = UBound(Format1)
            Dim cabeceraTrama As Byte() = New Byte(11 + Largo1 + largo2) {}
            cabeceraTrama(0) = STX
            cabeceraTrama(1) = SEC
            cabeceraTrama(2) = orden
            cabeceraTrama(3) = SEP
            Dim i1 As Integer = 4  'comienza desde el 5to lugar
            Dim i As Integer
            For i = 0 To Largo1 - 1
                cabeceraTrama(i1) = Formato(i)
                i1 = i1 + 1
            Next

            cabeceraTrama(i1) = SEP
            i1 = i1 + 1

            For i = 0 To largo2 - 1
                cabeceraTrama(i1) = Format1(i)
                i1 = i1 + 1
            Next

            cabeceraTrama(i1) = SEP
            i1 = i1 + 1

            ' This single byte follows the second separator and sits immediately before ETX.
            cabeceraTrama(i1) = Asc(Ncle)
            i1 = i1 + 1

            cabeceraTrama(i1) = ETX
            s = GettheBcc(cabeceraTrama)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(0)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(1)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(2)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(3)
            PuertoFiscalPrinter.Write(cabeceraTrama, 0, cabeceraTrama.Length)
            data = RecibirComando()

            'Validando el ACK de nueva Orden del servidor 
            rp1 = Split(data & Chr(28), Chr(28)) 'Almacena en el arreglo las respuestas de ACK + Data si la hubiere
            rp1(3) = ValidarRespuestas(rp1(3)) 'Valida la respuesta del servidor y lo convierte en el estándar de esta API

            RTA = Split(rp1(3), "|")(0)
            If (Split(rp1(3), "|")(0)) = "OK" Then
                RepMemoriaAuditoriaxNumero = "OK||"
            Else
                RepMemoriaAuditoriaxNumero = "ER|" & Split(rp1(3), "|")(1) & "|" & Split(rp1(3), "|")(2)
            End If
        Catch ex As Exception
            RepMemoriaAuditoriaxNumero = "ER|Error del lado de desarrollo|"
        End Try
    End Function
    ''' <summary>
    ''' Uses the two-field layout of the other reports, with command byte 60 and arguments formatted
    ''' by the caller.
    ''' </summary>
    Private Function RepMemoriaAuditoriaxFecha(ByVal Nfecha1 As String, ByVal Nfecha2 As String, ByVal Ncle As String) As String
        Dim Formato, Format1, s As Byte()
        Dim rp1() As String
        Dim orden, RTA As String
        Dim Largo1, largo2 As Integer
        Dim data As String
        Formato = DevolverTextoFormateado(Nfecha1)
        Format1 = DevolverTextoFormateado(Nfecha2)
        Try
            orden = CType(60, Decimal)
            Largo1 = UBound(Formato)
            largo2 = UBound(Format1)
            Dim cabeceraTrama As Byte() = New Byte(11 + Largo1 + largo2) {}
            cabeceraTrama(0) = STX
            cabeceraTrama(1) = SEC
            cabeceraTrama(2) = orden
            cabeceraTrama(3) = SEP
            Dim i1 As Integer = 4  'comienza desde el 5to lugar
            Dim i As Integer
            For i = 0 To Largo1 - 1
                cabeceraTrama(i1) = Formato(i)
                i1 = i1 + 1
            Next

            cabeceraTrama(i1) = SEP
            i1 = i1 + 1

            For i = 0 To largo2 - 1
                cabeceraTrama(i1) = Format1(i)
                i1 = i1 + 1
            Next

            cabeceraTrama(i1) = SEP
            i1 = i1 + 1

            cabeceraTrama(i1) = Asc(Ncle)
            i1 = i1 + 1

            cabeceraTrama(i1) = ETX
            ' The check bytes are computed before the four trailing slots are filled.
            s = GettheBcc(cabeceraTrama)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(0)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(1)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(2)
            i1 = i1 + 1
            cabeceraTrama(i1) = s(3)
            PuertoFiscalPrinter.Write(cabeceraTrama, 0, cabeceraTrama.Length)
            data = RecibirComando()

            'Validando el ACK de nueva Orden del servidor 
            rp1 = Split(data & Chr(28), Chr(28)) 'Almacena en el arreglo las respuestas de ACK + Data si la hubiere
            rp1(3) = ValidarRespuestas(rp1(3)) 'Valida la respuesta del servidor y lo convierte en el estándar de esta API

            RTA = Split(rp1(3), "|")(0)
            If (Split(rp1(3), "|")(0)) = "OK" Then
                RepMemoriaAuditoriaxFecha = "OK||"
            Else
                RepMemoriaAuditoriaxFecha = "ER|" & Split(rp1(3), "|")(1) & "|" & Split(rp1(3), "|")(2)
            End If
        Catch ex As Exception
            RepMemoriaAuditoriaxFecha = "ER|Error del lado de desarrollo|"
        End Try
    End Function
#Region "ImpresoraFiscal PNP"

    ''' <summary>
    ''' Prints a full fiscal invoice from the grid rows and returns True only when both closes
    ''' succeed and PFNerror is still False afterwards. Every failure after the document is opened
    ''' calls PNPCancelDocFiscal before returning False.
    ''' </summary>
    Friend Function PNPLegal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal NmontoIGTF As Double = 0) As Boolean
        ' Obji is cast implicitly before the Try, so a non-grid argument throws to the caller.
        Dim Grilla As DataGridView = Obji
        Dim prneto As Double
        Dim codiva As String
        ' The customer name is cut to 38 characters when the document is opened.
        Dim larg As Integer = 38
        Dim sent As Boolean
        Dim cantSer As Single
        ' Clears the buffer that collects serials beyond the third, so a previous invoice's
        ' overflow cannot trigger a serial sheet here.
        Me.SerialesAdd.Length = 0
        PFNerror = False
        ' Exits with the Boolean default False, with no cancel because no document is open yet.
        If PNPCheckPrinter() = False Then Exit Function
        PFNerror = False
        ' Both assignments belong to the single-line If, so a missing name or a missing id
        ' replaces both values.
        If clinti = "" Or cii = "" Then clinti = "NO CONTRIBUYENTE" : cii = "0"
        cii = ToFixRiCustomer(cii)
        If AbrirFactura(ReemP(Microsoft.VisualBasic.Left(clinti, larg)), ReemP(cii)) = False Then
            PNPCancelDocFiscal() : PFNerror = True : Return False : Exit Function
        End If
        Try
            For i As Integer = 0 To Grilla.Rows.Count - 1
                ' Column 5 holds the tax name. It is matched in order against DevTaxNameSTR
                ' entries 0, 1, 2, 3 and 5; entry 4 and any unmatched name fall to "0000". A rate
                ' of 16 formats as "16.00".
                If Grilla.Item(5, i).Value = DevTaxNameSTR(0) Then
                    codiva = "0000"
                ElseIf Grilla.Item(5, i).Value = DevTaxNameSTR(1) Then
                    codiva = Format(CDbl(Iva1), "00.00")
                ElseIf Grilla.Item(5, i).Value = DevTaxNameSTR(2) Then
                    codiva = Format(CDbl(Iva2), "00.00")
                ElseIf Grilla.Item(5, i).Value = DevTaxNameSTR(3) Then
                    codiva = Format(CDbl(Iva3), "00.00")
                ElseIf Grilla.Item(5, i).Value = DevTaxNameSTR(5) Then
                    codiva = Format("0001", "00.00")
                Else
                    codiva = "0000"
                End If
                Dim ProdDescto As Double = 0
                ' Column 16 is an optional per-line discount percentage; a non-numeric value
                ' counts as 0.
                If IsNumeric(Grilla.Item(16, i).Value) Then ProdDescto = CType(Grilla.Item(16, i).Value, Double)
                ' Example: a price of 100 with a 10% line discount gives 90, a 5% footer discount
                ' gives 85.5, and a 2% surcharge gives 87.21. That adjusted unit price is what the
                ' item line carries.
                prneto = CType(Grilla.Item(3, i).Value, Double) 'Precios con ind
                Dim MontoDescProd As Double = (prneto * ProdDescto / 100)
                prneto = prneto - MontoDescProd
                Dim MontoDescPie As Double = (prneto * prdes) / 100
                prneto = prneto - MontoDescPie
                Dim MontoRecargoPie As Double = (prneto * prRec) / 100
                prneto = prneto + MontoRecargoPie
                Dim textl As String = Grilla.Item(2, i).Value 'desc
                ' When Fis1 is set, the code from column 1 prefixes the description, which
                ' lengthens it for the split below.
                If Fis1 Then textl = Grilla.Item(1, i).Value.ToString & "-" & Grilla.Item(2, i).Value
                Dim caract As Integer = 20
                If ProdDescto > 0 Then
                    PNP_LineaEXFiscal(ReemP("Descuento en Producto (" & ProdDescto & "%) Por " & MontoDescProd))
                End If
                If Fis2 And (Grilla.Item(7, i).Value <> Nothing) Then
                    PNP_LineaEXFiscal(ReemP("Gtia: " & Microsoft.VisualBasic.Left(Grilla.Item(7, i).Value, 40)))
                End If
                ' Serials in column 10 are "#"-separated, and the loop stops at UBound - 1, so
                ' "A#B#" prints A and B. cantSer counts across all rows, so only the invoice's
                ' first three serials print inline. Later ones just grow SerialesAdd, whose length
                ' then triggers PNP_hojaseriales.
                If Trim(Grilla.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim aserial() As String = Split(Grilla.Item(10, i).Value, "#")
                    For z As Integer = LBound(aserial) To UBound(aserial) - 1
                        If cantSer > 2 Then
                            Me.SerialesAdd.Append("nueva lienea")
                        Else
                            PNP_LineaEXFiscal(ReemP(Left("**S/N:" & aserial(z), 40)))
                        End If
                        cantSer += 1
                    Next
                End If
                ' Descriptions over 22 chars are split. Up to 40 chars, chars 1-20 go on a text
                ' line and 21-40 stay for the item. Longer ones print 40 chars first and keep
                ' 41-60.
                If Fis3 And (textl.Length > (caract + 2)) Then
                    ' Example: a 30-character text puts characters 1-20 on a text line and 21-30
                    ' on the item. A 55-character text puts 1-40 on the text line and 41-55 on the
                    ' item.
                    If textl.Length > 40 Then
                        PNP_LineaEXFiscal(Left(ReemP(textl), 40))
                        textl = Mid(textl, 41, caract)
                    Else
                        PNP_LineaEXFiscal(Left(ReemP(textl), caract))
                        textl = Mid(textl, caract + 1, caract)
                    End If
                End If
                ' A zero or negative quantity prints only a text line and no sale item, so that
                ' row adds nothing to the fiscal total.
                If CType(Grilla.Item(0, i).Value, Double) <= 0 Then
                    PNP_LineaEXFiscal(Microsoft.VisualBasic.Left(ReemP(textl), caract))
                Else
                    ' Any comma is stripped. Under a culture with a comma decimal separator, 2.5
                    ' becomes "00002,500" and then "00002500"; under a dot culture it stays
                    ' "00002.500".
                    Dim explod As String = Replace(Format(CType(Grilla.Item(0, i).Value, Double), "00000.000"), ",", "")
                    Dim plinea As String = Replace(My_Formati(prneto, 2, 0), ",", "")
                    ' The item text sent to the printer is at most 20 characters.
                    If PNP_ItemProd(Microsoft.VisualBasic.Left(ReemP(textl), caract), explod, plinea, codiva) = False Then
                        PNPCancelDocFiscal() : PFNerror = True : Return False : Exit Function
                    End If
                End If
                If SIcodigobarra Then
                    If Fis6 And CodPartfis > 0 Then
                        PNPCodigoBarra(PrepareCodeClic(Grilla.Item(1, i).Value, Grilla.Item(0, i).Value, PedNum, i))
                    End If
                End If
            Next
            PFNerror = False
            ' An IGTF amount above zero selects the IGTF variant of both the partial and the total
            ' close.
            If NmontoIGTF > 0 Then
                sent = PNP_CierreParcialIGTF(NmontoIGTF)
            Else
                sent = PNP_CierreParcial()
            End If
            If sent = False Then PNPCancelDocFiscal() : PFNerror = True : Return False : Exit Function
            ' The address needs at least two characters and prints in up to two 40-character
            ' lines, so text past 80 characters is dropped. The phone line prints only inside this
            ' branch.
            If diri.Length > 1 Then
                PNP_LineaEXFiscal("Direccion Fiscal:")
                PNP_LineaEXFiscal(ReemP(Left(diri, 40)))
                If diri.Length > 40 Then
                    PNP_LineaEXFiscal(Mid(ReemP(diri), 41, 40))
                End If
                If tili.Length > 1 Then
                    PNP_LineaEXFiscal(Left("Telefono: " & tili, 40))
                End If
            End If
            'Pago
            If Cond_pago = False Then
                ' A False Cond_pago is treated as an immediate payment; True prints the credit due
                ' date instead.
                PNP_LineaEXFiscal("Forma de Pago: " & ReemP(det_Pago))
                PNP_LineaEXFiscal("Pagado: " & Mone.ToString & " " & Mipago1)
            Else
                PNP_LineaEXFiscal("Credito, Vence el: " & ReemP(FechaVence))
            End If
            If prdes > 0 Then
                PNP_LineaEXFiscal(Microsoft.VisualBasic.Left("** Descuento " & prdes & " % " & Tot_Desc, 40))
            End If
            If prRec > 0 Then
                PNP_LineaEXFiscal(Microsoft.VisualBasic.Left("** Recargo   " & prRec & " % " & Tot_Recargo, 40))
            End If
            If PedNum <> 0 Then PNP_LineaEXFiscal(Microsoft.VisualBasic.Left("Pedido: " & PedNum, 40))
            If vendedor.Length > 2 Then PNP_LineaEXFiscal(Microsoft.VisualBasic.Left("Vendedor: " & ReemP(vendedor), 40))
            ' In VB, a String compared with Nothing behaves like a comparison with "", so these
            ' conditions test for non-empty text, and ToUpper never runs on a null value.
            If Transporte <> Nothing Then PNP_LineaEXFiscal(Microsoft.VisualBasic.Left("Transporte: " & ReemP(Transporte.ToUpper), 40))
            If CajasBul <> Nothing Then PNP_LineaEXFiscal(Microsoft.VisualBasic.Left("Cajas: " & CajasBul, 40))
            If mensajeNuevo <> Nothing Then PNP_LineaEXFiscal(Microsoft.VisualBasic.Left(mensajeNuevo, 40))
            If MensajeEnFacturayNotas.ToString <> Nothing Then PNP_LineaEXFiscal(Microsoft.VisualBasic.Left(MensajeEnFacturayNotas.ToString, 40))
            If IsContribuyente = False Then PNP_LineaEXFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
            ' The dynamic message also prints in at most two 40-character lines.
            If FisMsgDynamic.Length > 2 Then
                PNP_LineaEXFiscal(Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, 40))
                If FisMsgDynamic.Length > 40 Then
                    PNP_LineaEXFiscal(Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString, 41, 40))
                End If
            End If
            If Fis8 Then PNP_LineaEXFiscal(Microsoft.VisualBasic.Left(ColetillaTasaCambioFiscal(MontoApagar, 0), 40))
            Dim sent1 As Boolean
            If NmontoIGTF > 0 Then
                ' The total close with IGTF receives the value from DevCalculoTotalIGTF rather
                ' than the raw IGTF amount.
                sent1 = PNP_CierreTotalIGTF(DevCalculoTotalIGTF(NmontoIGTF))
            Else
                sent1 = PNP_CierreTotal()
            End If
            If sent1 = False Then PNPCancelDocFiscal() : PFNerror = True : Return False : Exit Function
            If PFNerror = False Then
                '---Imprimir Seriales------
                If Me.SerialesAdd.Length > 1 Then PNP_hojaseriales(Grilla, clinti, cii, 40)
                Return True : Exit Function
            Else
                Return False : Exit Function
            End If
        Catch ex As Exception
            ' Any exception shows a blocking message box, cancels the open document and returns
            ' False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            PNPCancelDocFiscal() : PFNerror = True
            Return False : Exit Function
        End Try
    End Function

#End Region
End Class
