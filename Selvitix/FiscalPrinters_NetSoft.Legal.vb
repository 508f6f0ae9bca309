' Builds command frames for a fiscal printer on the serial port PuertoFiscalPrinter, and prints an
' invoice and a credit note from a DataGridView of items. The two audit-memory report methods
' build a raw STX/ETX frame with a four-byte checksum and write it. They then parse the reply
' through RecibirComando and ValidarRespuestas into "OK||" or "ER|…|…". RIGLegal and
' RIGLegalNotaCr follow one order: check the printer, open the document, send each row as an item,
' apply global discounts and IGTF, partially close, print extra text lines, then close totally.
' The shared PFNerror flag and SerialesAdd buffer carry error and overflow state between these
' steps and the helper routines.
Imports System.IO.Ports
Imports System.Text
Imports System.Web

Partial Public Class FiscalPrinters_NetSoft

    ''' <summary>
    ''' Sends a number-range audit report request and returns three pipe-separated fields, "OK||" on
    ''' success or "ER|code|text" otherwise. Any exception gives the generic developer-side error.
    ''' </summary>
    Private Function RepMemoriaAuditoriaxNumero(ByVal Nnum1 As String, ByVal Nnum2 As String, ByVal Ncle As String) As String
        Dim Cbs1() As Byte = DevolverTextoFormateado(Nnum1)
        Dim Cbs2() As Byte = DevolverTextoFormateado(Nnum2)
        Dim jk As Integer, ButferSalida() As Byte, Nparam1 As String, CantCmp1 As Integer
        Dim CantCmp2 As Integer, Posi As Integer, StxBytes() As Byte
        Dim Respuesta As String, spl3() As String, spl2() As String
        Try
            ' Nparam1 is a string holding "61". Assigning it to a Byte element converts it back to
            ' 61 (0x3D), the command code. CantCmp1 and CantCmp2 are upper bounds, not lengths.
            Nparam1 = Convert.ToDecimal(&H3D) : CantCmp1 = UBound(Cbs1) : CantCmp2 = UBound(Cbs2)
            ' Length is 12 + CantCmp1 + CantCmp2: four header bytes, both fields, two separators,
            ' the key byte, ETX and four checksum bytes, so every slot is filled exactly. For
            ' example, upper bounds of 6 and 6 give 24 bytes.
            ReDim ButferSalida(11 + CantCmp1 + CantCmp2) : ButferSalida(0) = STX : ButferSalida(1) = SEC : ButferSalida(2) = Nparam1
            ButferSalida(3) = SEP : Posi = 4
            ' Copies indexes 0 to UBound-1, so the last element of each formatted array is not
            ' sent. Posi always points at the next free slot.
            For jk = 0 To CantCmp1 - 1 : ButferSalida(Posi) = Cbs1(jk) : Posi = Posi + 1 : Next
            ButferSalida(Posi) = SEP : Posi = Posi + 1
            For jk = 0 To CantCmp2 - 1 : ButferSalida(Posi) = Cbs2(jk) : Posi = Posi + 1 : Next
            ' Asc takes only the first character of Ncle. An empty Ncle throws and ends in the
            ' generic error return.
            ButferSalida(Posi) = SEP : Posi = Posi + 1 : ButferSalida(Posi) = Asc(Ncle) : Posi = Posi + 1
            ' The checksum is computed over the whole buffer once ETX is in place, while the four
            ' trailing slots still hold zero. Those slots are then filled from the first four
            ' bytes GettheBcc returns.
            ButferSalida(Posi) = ETX : StxBytes = GettheBcc(ButferSalida) : Posi = Posi + 1 : ButferSalida(Posi) = StxBytes(0)
            Posi = Posi + 1 : ButferSalida(Posi) = StxBytes(1) : Posi = Posi + 1 : ButferSalida(Posi) = StxBytes(2)
            Posi = Posi + 1 : ButferSalida(Posi) = StxBytes(3) ': Aqui se mandan por el puerto :'

            PuertoFiscalPrinter.Write(ButferSalida, 0, ButferSalida.Length)

            Respuesta = RecibirComando()
            ' Appending one separator guarantees two fields, not four. A reply with fewer than
            ' four FS-separated fields makes spl2(3) throw, which the Catch turns into the generic
            ' error. The fourth field goes through ValidarRespuestas, and its result is split on
            ' '|'.
            spl2 = Split(Respuesta + Chr(28), Chr(28)) : spl3 = Split(ValidarRespuestas(spl2(3)), "|")
            ' A non-OK validation result with fewer than three fields throws here and also falls
            ' to the Catch.
            If (spl3(0) = "OK") Then Return "OK||" Else Return "ER|" + spl3(1) + "|" + spl3(2)
        Catch ex As Exception : Return "ER|Error del lado de desarrollo|" : End Try
    End Function

    ''' <summary>
    ''' Same frame layout and reply handling as the number-range report, with the two date strings
    ''' as fields.
    ''' </summary>
    Private Function RepMemoriaAuditoriaxFecha(ByVal Nfecha1 As String, ByVal Nfecha2 As String, ByVal Ncle As String) As String
        Dim Cbs1() As Byte = DevolverTextoFormateado(Nfecha1)
        Dim Cbs2() As Byte = DevolverTextoFormateado(Nfecha2)
        Dim jk As Integer, ButferSalida() As Byte, Nparam1 As String, CantCmp1 As Integer
        Dim CantCmp2 As Integer, Posi As Integer, StxBytes() As Byte
        Dim Respuesta As String, spl3() As String, spl2() As String
        Try
            ' 0x3C is the command byte for the date-range report.
            Nparam1 = Convert.ToDecimal(&H3C) : CantCmp1 = UBound(Cbs1) : CantCmp2 = UBound(Cbs2)
            ReDim ButferSalida(11 + CantCmp1 + CantCmp2) : ButferSalida(0) = STX : ButferSalida(1) = SEC : ButferSalida(2) = Nparam1
            ButferSalida(3) = SEP : Posi = 4
            For jk = 0 To CantCmp1 - 1 : ButferSalida(Posi) = Cbs1(jk) : Posi = Posi + 1 : Next
            ButferSalida(Posi) = SEP : Posi = Posi + 1
            For jk = 0 To CantCmp2 - 1 : ButferSalida(Posi) = Cbs2(jk) : Posi = Posi + 1 : Next
            ButferSalida(Posi) = SEP : Posi = Posi + 1 : ButferSalida(Posi) = Asc(Ncle) : Posi = Posi + 1
            ButferSalida(Posi) = ETX : StxBytes = GettheBcc(ButferSalida) : Posi = Posi + 1 : ButferSalida(Posi) = StxBytes(0)
            Posi = Posi + 1 : ButferSalida(Posi) = StxBytes(1) : Posi = Posi + 1 : ButferSalida(Posi) = StxBytes(2)
            Posi = Posi + 1 : ButferSalida(Posi) = StxBytes(3) ': Aqui se mandan por el puerto :'

            PuertoFiscalPrinter.Write(ButferSalida, 0, ButferSalida.Length)

            Respuesta = RecibirComando()
            spl2 = Split(Respuesta + Chr(28), Chr(28)) : spl3 = Split(ValidarRespuestas(spl2(3)), "|")
            If (spl3(0) = "OK") Then Return "OK||" Else Return "ER|" + spl3(1) + "|" + spl3(2)
        Catch ex As Exception : Return "ER|Error del lado de desarrollo|" : End Try
    End Function

    ''' <summary>
    ''' Prints a fiscal invoice from the rows of Obji, which must be a DataGridView. Returns True
    ''' only when the document reaches the total close with PFNerror still False.
    ''' </summary>
    Friend Function RIGLegal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal NmontoIGTF As Double = 0) As Boolean
        Dim i As Integer, CodImp As Double, MontoxItem As Double, Taxss As String, ImpF As Double, contserialesfis As Single
        ' SerialesAdd is emptied so serial numbers held over from an earlier document do not reach
        ' this one's serial sheet.
        Dim dgvD As DataGridView = Obji : Dim NserialesPF As String, TamDesc As Integer = 50 : SerialesAdd.Length = 0
        PFNerror = False
        ' If the check fails, the function exits with the default False without cancelling
        ' anything or setting PFNerror.
        If (RIGCheckPrinter() = False) Then Exit Function Else PFNerror = False
        ' Both colon statements belong to the Then part, so if either the name or the ID is empty,
        ' both are replaced by a generic non-taxpayer customer with ID "0".
        If (clinti = "") Or (cii = "") Then clinti = "NO CONTRIBUYENTE" : cii = "0"
        cii = ToFixRiCustomer(cii)
        ' The name is cut to 50 characters (TamDesc) before ReemP. If the invoice cannot be
        ' opened, the document is cancelled and PFNerror is set.
        If Not (AbrirFactura(ReemP(Left(clinti, TamDesc)), ReemP(cii))) Then
            Call RIGCancelDocFiscal() : PFNerror = True : Return False
        Else
            Try
                '***************************FACTURACION POR ITEM*************************
                For i = 0 To dgvD.Rows.Count - 1
                    ' Column 5 holds the tax name. It is matched against DevTaxNameSTR entries 0,
                    ' 1, 2, 3 and 5 to pick the printer's tax letter; any other value, including
                    ' entry 4, is sent as E.
                    If (dgvD.Item(5, i).Value = DevTaxNameSTR(0)) Then
                        Taxss = "E"
                    ElseIf (dgvD.Item(5, i).Value = DevTaxNameSTR(1)) Then
                        Taxss = "G"
                    ElseIf (dgvD.Item(5, i).Value = DevTaxNameSTR(2)) Then
                        Taxss = "R"
                    ElseIf (dgvD.Item(5, i).Value = DevTaxNameSTR(3)) Then
                        Taxss = "A"
                    ElseIf (dgvD.Item(5, i).Value = DevTaxNameSTR(5)) Then
                        Taxss = "P"
                    Else
                        Taxss = "E"
                    End If
                    Dim PDesc As Double = 0 : Dim Descuen As Double = 0 : Dim Descu As Double = 0
                    ' Column 16 is the per-item discount percentage. Empty or non-numeric cells
                    ' leave it at zero.
                    If IsNumeric(dgvD.Item(16, i).Value) Then
                        PDesc = dgvD.Item(16, i).Value
                    End If
                    ' Column 3 is the price, and both percentages come off in sequence. For
                    ' example, price 200 with a 10% item discount gives 180, then prRec 5% removes
                    ' 9 more, leaving 171 as the amount sent.
                    MontoxItem = dgvD.Item(3, i).Value : Descuen = ((MontoxItem * PDesc) / 100) : MontoxItem = MontoxItem - Descuen
                    Descu = ((MontoxItem * prRec) / 100) : MontoxItem = MontoxItem - Descu
                    Dim DscItem As String = dgvD.Item(2, i).Value
                    ' With Fis1, the description is prefixed by the column 1 code and a hyphen.
                    If (Fis1) Then DscItem = dgvD.Item(1, i).Value.ToString + "-" & dgvD.Item(2, i).Value
                    Dim AnchoCarac As Integer = 31

                    If (PDesc > 0) Then RIG_LineaEXFiscal(ReemP("Descuento en Producto (" & PDesc & "%) Por " & Descuen))
                    ' With Fis2, a non-empty column 7 adds a warranty text line of up to 40
                    ' characters.
                    If (Fis2 And dgvD.Item(7, i).Value <> Nothing) Then RIG_LineaEXFiscal(ReemP("Gtia: " & Left(dgvD.Item(7, i).Value, 40)))
                    ' Column 10 holds serial numbers separated by '#'. The loop stops at UBound-1,
                    ' so text after the last '#' is skipped: "S1#S2#" prints S1 and S2.
                    If Trim(dgvD.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then
                        Dim b() = Split(dgvD.Item(10, i).Value, "#") : Dim String_ As String
                        For uio = LBound(b) To UBound(b) - 1
                            ' contserialesfis counts across all rows of the document, so only the
                            ' first three serials are printed inline. Later ones only add text to
                            ' SerialesAdd, which triggers the separate serial sheet after closing.
                            If contserialesfis > 2 Then
                                SerialesAdd.Append("nueva lienea")
                            Else
                                String_ = "**S/N:" & b(uio) : String_ = ReemP(Left(String_, 40)) : RIG_LineaEXFiscal(String_)
                            End If : contserialesfis += 1
                        Next
                    End If
                    ' With Fis3, descriptions over 33 characters are split. The head goes out as a
                    ' text line, and DscItem keeps the next slice of up to 31 characters for the
                    ' item line. For example, 50 characters print characters 1-40 as text and
                    ' 41-50 on the item.
                    If (Fis3 And DscItem.Length > (AnchoCarac + 2)) Then
                        If (DscItem.Length > 41) Then
                            RIG_LineaEXFiscal(Left(ReemP(DscItem), 40)) : DscItem = Mid(DscItem, 41, AnchoCarac)
                        Else : RIG_LineaEXFiscal(Left(ReemP(DscItem), AnchoCarac)) : DscItem = Mid(DscItem, AnchoCarac + 1, AnchoCarac)
                        End If : End If
                    ' Rows with zero or negative quantity in column 0 are printed as text only and
                    ' never registered as sales.
                    If (CDbl(dgvD.Item(0, i).Value) <= 0) Then
                        RIG_LineaEXFiscal(Left(ReemP(DscItem), AnchoCarac))
                    Else
                        ' The format uses the current culture's decimal separator, and RIG_ItemProd
                        ' strips both separators, so 2.5 is sent as 00002500 on any culture.
                        Dim Mpro As String = Replace(Format(CDbl(dgvD.Item(0, i).Value), "00000.000"), ",", "")
                        ' The amount after both discounts goes through My_Formati with two
                        ' decimals, and commas are removed before it is sent.
                        Dim NCos As String = Replace(My_Formati(MontoxItem, 2, 0), ",", "")
                        ' A rejected item cancels the whole document.
                        If Not (RIG_ItemProd(Left(ReemP(DscItem), AnchoCarac), Mpro, NCos, Taxss)) Then
                            Call RIGCancelDocFiscal() : PFNerror = True : Return False
                        End If
                    End If
                    ' A barcode is printed only when SIcodigobarra and Fis6 are both set and
                    ' CodPartfis is positive.
                    If (SIcodigobarra) Then If (Fis6 And CodPartfis > 0) Then RIGCodigoBarra(PrepareCodeClic(dgvD.Item(1, i).Value, dgvD.Item(0, i).Value, PedNum, i))
                Next
                If (prdes > 0) Then
                    ' The seven padding pipes keep spl(1) to spl(5) addressable when SubTotal
                    ' returns a short or empty reply. Missing fields then read as 0 through Val.
                    Dim Subte As String = SubTotal() : Dim spl() As String = Split(Subte + "|||||||", "|") : Dim netbx As String
                    ' Fields 1 to 5 are read as the E, P, R, G and A subtotals, in that order. The
                    ' global percentage prdes is applied only to tax groups with a positive
                    ' subtotal.
                    netbx = spl(1) : If (Val(netbx) > 0) Then DescuentoX("E", prdes)
                    netbx = spl(2) : If (Val(netbx) > 0) Then DescuentoX("P", prdes)
                    netbx = spl(3) : If (Val(netbx) > 0) Then DescuentoX("R", prdes)
                    netbx = spl(4) : If (Val(netbx) > 0) Then DescuentoX("G", prdes)
                    netbx = spl(5) : If (Val(netbx) > 0) Then DescuentoX("A", prdes)
                End If
                ' IGTF is added before the partial close, and only when positive.
                If (NmontoIGTF > 0) Then ImpuestoIGTF(NmontoIGTF)
                '********************************CIERRE*********************************
                PFNerror = False
                ' PFNerror was reset just before this, so it reflects only the closing phase. A
                ' failed partial close cancels the document.
                If Not (RIG_CierreParcial()) Then Call RIGCancelDocFiscal() : PFNerror = True : Return False
                If (diri.Length > 1) Then
                    ' The address is printed in 40-character lines. A second line, from character
                    ' 41, is sent when the address exceeds 28 characters (TamDesc - 22).
                    RIG_LineaEXFiscal("Direccion Fiscal:") : RIG_LineaEXFiscal(ReemP(Left(diri, 40))) : If (diri.Length > TamDesc - 22) Then RIG_LineaEXFiscal(Mid(ReemP(diri), 41, 40))
                    If tili.Length > 1 Then RIG_LineaEXFiscal(Left("Telefono: " & tili, 40))
                End If
                ' In this single-line If, the payment method and the paid amount with the currency
                ' Mone both belong to the cash branch. Credit sales print only the due date.
                If (Cond_pago = False) Then RIG_LineaEXFiscal("Forma de Pago: " + ReemP(det_Pago)) : RIG_LineaEXFiscal("Pagado: " & Mone.ToString + " " & Mipago1) Else RIG_LineaEXFiscal("Credito, Vence el: " + ReemP(FechaVence))
                If (prdes > 0) Then RIG_LineaEXFiscal(Left("** Descuento " & prdes & " % " & Tot_Desc, 40))
                If (prRec > 0) Then RIG_LineaEXFiscal(Left("** Recargo   " & prRec & " % " & Tot_Recargo, 40))
                If PedNum <> 0 Then RIG_LineaEXFiscal(Left("Pedido: " & PedNum, 40))
                If vendedor.Length > 2 Then RIG_LineaEXFiscal(Left("Vendedor: " & ReemP(vendedor), 40))
                If Transporte <> Nothing Then RIG_LineaEXFiscal(Left("Transporte: " & ReemP(Transporte.ToUpper), 40))
                If CajasBul <> Nothing Then RIG_LineaEXFiscal(Left("Cajas: " & CajasBul, 40))
                If mensajeNuevo <> Nothing Then RIG_LineaEXFiscal(Left(mensajeNuevo, 40))
                If MensajeEnFacturayNotas.ToString <> Nothing Then RIG_LineaEXFiscal(Left(MensajeEnFacturayNotas.ToString, 40))
                ' When IsContribuyente is False, a line from ElTipo_Contribuyente is added.
                If Not IsContribuyente Then RIG_LineaEXFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
                ' FisMsgDynamic is printed in at most two 40-character lines, so text beyond 80
                ' characters is not printed.
                If (FisMsgDynamic.Length > 2) Then
                    RIG_LineaEXFiscal(Left(FisMsgDynamic.ToString, 40))
                    If (FisMsgDynamic.Length > 40) Then RIG_LineaEXFiscal(Mid(FisMsgDynamic.ToString, 41, 40))
                End If
                ' With Fis8, an exchange-rate line built from MontoApagar is added.
                If (Fis8) Then RIG_LineaEXFiscal(Left(ColetillaTasaCambioFiscal(MontoApagar, 0), 40))
                ' Its return value is not checked. The outcome is read from PFNerror, which only
                ' the called helpers can have set since the reset.
                RIG_CierreTotal()
                If Not (PFNerror) Then
                    ' Serials that overflowed the inline limit go on a separate sheet with the
                    ' customer name and ID.
                    If (SerialesAdd.Length > 1) Then RIG_hojaseriales(dgvD, clinti, cii, 40)
                    Return True
                Else : Return False
                End If
            Catch ex As Exception
                ' Any exception after opening cancels the document and shows a message before
                ' returning False.
                Call RIGCancelDocFiscal() : PFNerror = True
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar") : Return False
            End Try
        End If
    End Function

    ''' <summary>
    ''' Prints a credit note with the same item flow as RIGLegal, but without warranty, serial or
    ''' long-description lines. It references the earlier document through nota1, nota2 and
    ''' serialMaquina.
    ''' </summary>
    Friend Function RIGLegalNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialMaquina As String, ByVal NmontoIGTF As Double) As Boolean
        Dim i As Integer, CodImp As Double, MontoxItem As Double, Taxss As String, ImpF As Double
        Dim dgvD As DataGridView = Obji : Dim NserialesPF As String, TamDesc As Integer = 50 : SerialesAdd.Length = 0
        PFNerror = False
        If (RIGCheckPrinter() = False) Then Exit Function Else PFNerror = False
        ' nota2 is rebuilt from characters 1-2, 4-5 and the last two, joined with '/'. For
        ' example, "AA-BB-CCDD" becomes "AA/BB/DD".
        nota2 = Left(nota2, 2) & "/" & Mid(nota2, 4, 2) & "/" & Right(nota2, 2)
        If (clinti = "") Or (cii = "") Then clinti = "NO CONTRIBUYENTE" : cii = "0"
        cii = ToFixRiCustomer(cii)
        ' Opens the credit note with the truncated customer data and the reference values. On
        ' failure the document is cancelled and PFNerror is set.
        If Not (AbrirNotadeCredito(ReemP(Left(clinti, TamDesc)), ReemP(cii), nota1, serialMaquina, nota2, "1200")) Then
            Call RIGCancelDocFiscal() : PFNerror = True : Return False
        Else
            Try
                '***************************FACTURACION POR ITEM*************************
                For i = 0 To dgvD.Rows.Count - 1
                    If (dgvD.Item(5, i).Value = DevTaxNameSTR(0)) Then
                        Taxss = "E"
                    ElseIf (dgvD.Item(5, i).Value = DevTaxNameSTR(1)) Then
                        Taxss = "G"
                    ElseIf (dgvD.Item(5, i).Value = DevTaxNameSTR(2)) Then
                        Taxss = "R"
                    ElseIf (dgvD.Item(5, i).Value = DevTaxNameSTR(3)) Then
                        Taxss = "A"
                    ElseIf (dgvD.Item(5, i).Value = DevTaxNameSTR(5)) Then
                        Taxss = "P"
                    Else
                        Taxss = "E"
                    End If
                    Dim PDesc As Double = 0 : Dim Descuen As Double = 0 : Dim Descu As Double = 0
                    If IsNumeric(dgvD.Item(16, i).Value) Then
                        PDesc = dgvD.Item(16, i).Value
                    End If
                    MontoxItem = dgvD.Item(3, i).Value : Descuen = ((MontoxItem * PDesc) / 100) : MontoxItem = MontoxItem - Descuen
                    Descu = ((MontoxItem * prRec) / 100) : MontoxItem = MontoxItem - Descu
                    Dim DscItem As String = dgvD.Item(2, i).Value : If (Fis1) Then DscItem = dgvD.Item(1, i).Value.ToString + "-" & dgvD.Item(2, i).Value
                    ' Item-level discounts are printed as a text line before the item, as in the
                    ' invoice.
                    Dim AnchoCarac As Integer = 31 : If (PDesc > 0) Then RIG_LineaEXFiscal(ReemP("Descuento en Producto (" & PDesc & "%) Por " & Descuen))
                    If (CDbl(dgvD.Item(0, i).Value) <= 0) Then
                        RIG_LineaEXFiscal(Left(ReemP(DscItem), AnchoCarac))
                    Else
                        Dim Mpro As String = Replace(Format(CDbl(dgvD.Item(0, i).Value), "00000.000"), ",", "")
                        Dim NCos As String = Replace(My_Formati(MontoxItem, 2, 0), ",", "")
                        If Not (RIG_ItemProd(Left(ReemP(DscItem), AnchoCarac), Mpro, NCos, Taxss)) Then
                            Call RIGCancelDocFiscal() : PFNerror = True : Return False
                        End If
                    End If
                    If (SIcodigobarra) Then If (Fis6 And CodPartfis > 0) Then RIGCodigoBarra(PrepareCodeClic(dgvD.Item(1, i).Value, dgvD.Item(0, i).Value, PedNum, i))
                Next
                If (prdes > 0) Then
                    Dim Subte As String = SubTotal() : Dim spl() As String = Split(Subte + "|||||||", "|") : Dim netbx As String
                    netbx = spl(1) : If (Val(netbx) > 0) Then DescuentoX("E", prdes)
                    netbx = spl(2) : If (Val(netbx) > 0) Then DescuentoX("P", prdes)
                    netbx = spl(3) : If (Val(netbx) > 0) Then DescuentoX("R", prdes)
                    netbx = spl(4) : If (Val(netbx) > 0) Then DescuentoX("G", prdes)
                    netbx = spl(5) : If (Val(netbx) > 0) Then DescuentoX("A", prdes)
                End If
                If (NmontoIGTF > 0) Then ImpuestoIGTF(NmontoIGTF)
                '********************************CIERRE*********************************
                PFNerror = False
                ' As in the invoice, PFNerror is reset first and a failed partial close cancels
                ' the note.
                If Not (RIG_CierreParcial()) Then Call RIGCancelDocFiscal() : PFNerror = True : Return False
                If (diri.Length > 1) Then
                    RIG_LineaEXFiscal("Direccion Fiscal:") : RIG_LineaEXFiscal(ReemP(Left(diri, 40))) : If (diri.Length > TamDesc - 22) Then RIG_LineaEXFiscal(Mid(ReemP(diri), 41, 40))
                    If tili.Length > 1 Then RIG_LineaEXFiscal(Left("Telefono: " & tili, 40))
                End If
                ' Only the global discount percentage is printed here; no amount and no surcharge
                ' line.
                If (prdes > 0) Then RIG_LineaEXFiscal(ReemP("Descuento Global por  " & prdes & "% "))
                Dim basura As String = "DEVOLUCION: " + ReemP(det_Pago)
                ' The order number and the return reason from det_Pago share one line cut to 40
                ' characters, so a long reason is truncated.
                RIG_LineaEXFiscal(Left("Pedido: " & PedNum & " " & basura, 40))
                If vendedor.Length > 2 Then RIG_LineaEXFiscal(Left("Vendedor: " & ReemP(vendedor), 40))
                If Transporte <> Nothing Then RIG_LineaEXFiscal(Left("Transporte: " & ReemP(Transporte.ToUpper), 40))
                If mensajeNuevo <> Nothing Then RIG_LineaEXFiscal(Left(mensajeNuevo, 40))
                If MensajeEnFacturayNotas.ToString <> Nothing Then RIG_LineaEXFiscal(Left(MensajeEnFacturayNotas.ToString, 40))
                If Not IsContribuyente Then RIG_LineaEXFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
                ' The return value is ignored, and the outcome is taken from PFNerror as in the
                ' invoice.
                RIG_CierreTotal()
                If Not (PFNerror) Then
                    ' NCreditoGeneral is expected to be filled by the helpers during printing. If
                    ' it is still "0" or empty, the user is asked for the number, which is kept to
                    ' 20 characters and copied to NControlft.
                    If (NCreditoGeneral = "0" Or NCreditoGeneral = "") Then
                        MsgBox("¡No se pudo obtener el numero de la Nota de Credito!", vbExclamation, "Error de comunicación")
                        Dim Ncontrixx As String = InputBox("¡Por favor escriba el numero de la Nota de Credito!", "No se pudo obtener el Numero de documento")
                        If (Ncontrixx <> "") Then
                            NCreditoGeneral = Left(Ncontrixx, 20) : NControlft = NCreditoGeneral
                        Else : MsgBox("¡No asignó ningun numero valor para la Nota de Credito!" + vbNewLine + "Se le colocará el Numero (1)", vbExclamation, "Numero de Nota de credito")
                        End If
                    End If
                    ' True is returned whether or not a credit note number was obtained or
                    ' entered.
                    Return True
                Else : Return False
                End If
            Catch ex As Exception
                ' Any exception after opening cancels the note and shows a message before
                ' returning False.
                Call RIGCancelDocFiscal() : PFNerror = True
                MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar") : Return False
            End Try
        End If
    End Function

End Class
