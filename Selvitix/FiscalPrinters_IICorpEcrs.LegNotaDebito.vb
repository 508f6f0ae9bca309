' Prints one fiscal document from a sales grid through DTPDfiscal: it opens the document with
' customer data and the reference number and date from nota1 and nota2, writes header comment
' lines, sends one item per grid row with optional discount, lot, warranty, serial and barcode
' lines, then applies global discount or surcharge, subtotal, trailing messages, payments and the
' close. Each device call checked here reports a positive code on trouble; QUO_StatusErroRCMD
' decides whether that code is fatal, and if so QUO_CancelTR runs and the function returns False.
' The shared PFNerror flag carries failure across the steps, and only a run that ends with it
' still False closes the port and returns True.
Imports Selvitix.clases

Partial Public Class FiscalPrinters_IICorpEcrs

#Region "NOTA DE CREDITO"
    ''' <summary>
    ''' Obji must be a DataGridView; columns used are 0 quantity, 1 product code, 2 description, 3
    ''' price, 5 tax name, 6 unit format, 7 warranty, 10 serials joined by "#", 16 discount
    ''' percentage and 18/19 lot parts.
    ''' </summary>
    Friend Function QUOLegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim dg1 As DataGridView = Obji
        Dim totalpro As Double, PrecioConIva As Double
        Dim TaxRate As UInt16
        Dim Iva As Double
        Dim r As Integer
        ' Length limit for item descriptions and item-detail lines, wider than the 42 characters
        ' used for header and footer lines.
        Dim apl_des_rec As Integer = 100
        'IMpresora Fiscal
        QUO_Iniciopts()
        ' PFNerror is not cleared here, so an error flag left by an earlier call also stops this
        ' print before the document is opened.
        If QUO_GetReadStatus() Then
            PFNerror = True
        End If

        Threading.Thread.Sleep(10)
        If PFNerror Then
            QUO_CancelTR()
            Return False
        End If
        'los Renglones
        Try
            Dim longitud As Integer = 42  'Longitud definida en el fiscal
            Dim respu As Integer
            ' Placeholders keep AbrirCF from receiving empty customer name, ID or serial.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            If serialprt1 = "" Then serialprt1 = "XX00000000"

            ' Name is cut to 42 characters and ID to 12; nota1 must convert to an integer or CInt
            ' throws into the Catch; nota2 loses slashes and dashes, so "12/34-56" is sent as
            ' "123456".
            respu = DTPDfiscal.AbrirCF(2, Microsoft.VisualBasic.Left(ReemP(clinti), longitud), Microsoft.VisualBasic.Left(ReemP(cii), 12), CInt(nota1), Replace(Replace(nota2, "/", ""), "-", ""), serialprt1, False, "")
            If respu > 0 Then
                If QUO_StatusErroRCMD(CStr(respu)) Then
                    QUO_CancelTR()
                    Return False
                End If
            End If
            Dim NumeroFactura As UInt32 = CUInt(DTPDfiscal.RetornoAbrirCF.iNumeroDocumento)
            ' Address takes at most two 42-character lines: a 100-character address prints
            ' characters 1–42 and 43–84, and the rest is dropped.
            If diri <> Nothing Then
                respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Left(diri, longitud), 0, 0, 0)
                If diri.Length > longitud Then
                    respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Mid(diri, longitud + 1, longitud), 0, 0, 0)
                End If
            End If

            Dim telef As String = ""
            If tili <> Nothing Then telef = telef & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then telef = telef & "Operador: " & OperadorDiariodeTurno
            If telef <> "" Then respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Left(telef, longitud), 0, 0, 0)
            Dim Ven As String = ""
            ' Order part is capped at 19 characters plus two spaces, leaving 23 for the vendor;
            ' the final Left keeps the line at 42.
            Ven = Microsoft.VisualBasic.Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then Ven = Ven & Microsoft.VisualBasic.Left("Vend: " & vendedor, longitud - 19)
            respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Left(Ven, longitud), 0, 0, 0)
            Ven = ""
            ' Packages take up to 16 characters with the space and transport up to 26, together
            ' exactly 42.
            If CajasBul <> Nothing Then Ven = Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 15) & " "
            If Transporte <> "" Then Ven = Ven & Microsoft.VisualBasic.Left("Transp: " & Transporte, longitud - 16)
            If Ven.Length > 1 Then respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Left(Ven, longitud), 0, 0, 0)
            If Cond_pago Then
                respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Left("VENTA A CREDITO, Vence: " & FechaVence, longitud), 0, 0, 0)
                'Imprimir mensaje a credito
            Else
                respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Left("VENTA DE CONTADO", longitud), 0, 0, 0)
            End If

            respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Left(StrDup(longitud, "="), longitud), 0, 0, 0)
            Threading.Thread.Sleep(1)


            If PFNerror Then
                QUO_CancelTR()
                Return False
            End If

            ' Each grid row becomes an item, or a plain comment when its quantity is not positive,
            ' followed by its optional detail lines.
            For r = 0 To dg1.Rows.Count - 1
                ' Tax names at DevTaxNameSTR indexes 0, 1, 2, 3 and 5 map to printer rates 0 to 4;
                ' any other value is sent as rate 5.
                If dg1.Item(5, r).Value = DevTaxNameSTR(0) Then  ' "E" Then
                    TaxRate = 0 ' EXE
                ElseIf dg1.Item(5, r).Value = DevTaxNameSTR(1) Then 'A" Then
                    TaxRate = 1     '  "AlicuotaG"
                ElseIf dg1.Item(5, r).Value = DevTaxNameSTR(2) Then  ' "G" Then
                    TaxRate = 2
                ElseIf dg1.Item(5, r).Value = DevTaxNameSTR(3) Then ' "R" Then
                    TaxRate = 3
                ElseIf dg1.Item(5, r).Value = DevTaxNameSTR(5) Then ' "S" Then
                    TaxRate = 4
                Else
                    TaxRate = 5
                End If
                ' A non-numeric discount cell counts as 0, which skips the discount line below.
                If IsNumeric(dg1.Item(16, r).Value) Then
                    Iva = dg1.Item(16, r).Value
                Else
                    Iva = 0
                End If
                PrecioConIva = CDbl(dg1.Item(3, r).Value) 'Precio1
                totalpro = (PrecioConIva * CDbl(dg1.Item(0, r).Value)) 'CANTIDAD
                Dim descrip As String = dg1.Item(2, r).Value
                Dim CodigoProd As String = ""
                ' Product code goes on the item only when Fis1 is set; the discount line below
                ' reads column 1 regardless.
                If Fis1 Then
                    CodigoProd = dg1.Item(1, r).Value
                End If
                Dim porDesc As Double = 0
                Dim Cantidad As Double = dg1.Item(0, r).Value
                Dim Decimales As Integer = DevFormatoUnidadINT(dg1.Item(6, r).Value)
                If Cantidad <= 0 Then
                    respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Left(ReemP(descrip), apl_des_rec), 0, 0, 0)
                Else
                    Dim PrecioSdesc As Double = CDbl(dg1.Item(3, r).Value)

                    ' Column 16 is the per-product discount percentage. The item is sent at its
                    ' grid price; the discount follows as its own line below.

                    descrip = ReemP(descrip)
                    ' Holds the quantity, not a price: formatted with the unit's decimals and
                    ' stripped of separators into an implied-decimal string, so if My_Formati
                    ' gives "2.500" the device receives "2500".
                    Dim Precio_Unitario As String = My_Formati(Cantidad, Decimales, 0)
                    Dim PrecioUnitLimpio As String = Replace(Replace(Precio_Unitario, ",", ""), ".", "")
                    Dim PrecioBasextot As String = Replace(Replace(My_Formati(PrecioSdesc, DecTot, 0), ",", ""), ".", "")
                    respu = DTPDfiscal.ItemCF(0, Microsoft.VisualBasic.Left(ReemP(descrip), apl_des_rec), CodigoProd, PrecioUnitLimpio, "", PrecioBasextot, TaxRate, DecTot, Decimales)
                    If respu > 0 Then
                        If QUO_StatusErroRCMD(CStr(respu)) Then
                            QUO_CancelTR()
                            Return False
                        End If
                    End If
                End If
                If Iva > 0 Then  'IVA
                    Dim desc As String = Format(Iva, "0.00")
                    ' Per-unit discount is price times percentage over 100, rounded to DecTot:
                    ' price 200 at 10 gives 20, and quantity 3 gives 60, sent without separators.
                    Dim monotal As Double = My_Formati((PrecioConIva * CDbl(desc) / 100), DecTot, 0)
                    Dim monodesp As String = Replace(Replace(My_Formati((monotal * Cantidad), DecTot, 0), ",", ""), ".", "")
                    ' Mode 2 item line whose quantity is 10^Decimales, i.e. one unit in implied
                    ' decimals (1000 when Decimales is 3), carrying the whole row discount as its
                    ' amount.
                    respu = DTPDfiscal.ItemCF(2, Microsoft.VisualBasic.Left(ReemP("***DESCUENTO X PRODUCTO***"), apl_des_rec), dg1.Item(1, r).Value, CLng(10 ^ Decimales), "", monodesp, TaxRate, DecTot, Decimales)
                    If respu > 0 Then
                        If QUO_StatusErroRCMD(CStr(respu)) Then
                            QUO_CancelTR()
                            Return False
                        End If
                    End If
                End If

                ' Lot line needs Fis7 and both lot columns filled; item-detail comments here carry
                ' a leading "@".
                If Fis7 And CStr(dg1.Item(18, r).Value) <> "" And CStr(dg1.Item(19, r).Value) <> "" Then
                    Dim WLote As String = "Lote # " & dg1.Item(18, r).Value & "-" & dg1.Item(19, r).Value
                    respu = DTPDfiscal.LineaComentarioCF("@" & Microsoft.VisualBasic.Left(WLote, apl_des_rec), 0, 0, 0)
                End If
                'COntrol de Garantia
                If Fis2 And dg1.Item(7, r).Value <> Nothing Then       'Garantia
                    respu = DTPDfiscal.LineaComentarioCF("@ Garantia: " & Microsoft.VisualBasic.Left(dg1.Item(7, r).Value, apl_des_rec), 0, 0, 0)
                End If

                ' Serials are split on "#" and the loop stops one short of the last piece, so
                ' "A1#B2#" prints A1 and B2 while "A1#B2" prints only A1; nothing prints when
                ' PREPARAsERIAL is True.
                If Trim(dg1.Item(10, r).Value) <> "" And PREPARAsERIAL = False Then
                    Dim SerSplit() As String = Split(dg1.Item(10, r).Value, "#")
                    For si = LBound(SerSplit) To UBound(SerSplit) - 1
                        respu = DTPDfiscal.LineaComentarioCF("@" & Microsoft.VisualBasic.Left("S/N: " & SerSplit(si), apl_des_rec), 0, 0, 0)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If
                ' Per-item barcode needs SIcodigobarra, Fis6 and a positive CodPartfis; an empty
                ' code from QUO_CodigoBarra prints nothing.
                If SIcodigobarra Then
                    If Fis6 And CodPartfis > 0 Then
                        Dim codbar As String = QUO_CodigoBarra(PrepareCodeClic(dg1.Item(1, r).Value, dg1.Item(0, r).Value, PedNum, r), "Y")
                        If codbar <> "" Then
                            respu = DTPDfiscal.LineaComentarioCF(codbar, 0, 0, 0)
                        End If
                    End If
                End If
            Next


            'Descuento Global 
            If prdes > 0 Then
                ' Commas and dots are removed before CInt, so the value does not depend on the
                ' decimal separator. 5.5 becomes "05,50" or "05.50" and then 550.
                Dim porCdes As String = Replace(Replace(Format(prdes, "00.00"), ",", ""), ".", "")

                ' Mode 0 applies the percentage as a discount; 12.5 arrives as 1250.
                respu = DTPDfiscal.ModificacionGlobalCF(0, "Descuento Gral", CInt(porCdes))
                If respu > 0 Then
                    If QUO_StatusErroRCMD(CStr(respu)) Then
                        QUO_CancelTR()
                        Return False
                    End If
                End If
            End If

            'Recargos Globales
            If prRec > 0 Then
                Dim porCrec As String = Replace(Replace(Format(prRec, "00.00"), ",", ""), ".", "")

                ' Same encoding as the discount, sent with mode 2 as a surcharge.
                respu = DTPDfiscal.ModificacionGlobalCF(2, "Recargo Gral", CInt(porCrec))

                If respu > 0 Then
                    If QUO_StatusErroRCMD(CStr(respu)) Then
                        QUO_CancelTR()
                        Return False
                    End If
                End If
            End If

            ' The IGTF amount is formatted to DecTot decimals and passed to SubtotalCF; without
            ' IGTF the subtotal is requested with 0.
            If NmontoIGTF > 0 Then
                Dim nn As String = Replace(My_Formati(NmontoIGTF, DecTot, 0), ",", "")
                respu = DTPDfiscal.SubtotalCF(1, CLng(nn))

            Else
                respu = DTPDfiscal.SubtotalCF(1, 0)
            End If

            If respu > 0 Then
                If QUO_StatusErroRCMD(CStr(respu)) Then
                    QUO_CancelTR()
                    Return False
                End If

            End If


            ' Document barcode is built from the order number only when both Fis5 and
            ' SIcodigobarra are set.
            If Fis5 Then   'Codigo de Barra de la Factura
                If SIcodigobarra Then
                    Dim codbar As String = QUO_CodigoBarra(PedNum, "y")
                    If codbar <> "" Then
                        respu = DTPDfiscal.LineaComentarioCF(codbar, 0, 0, 0)
                    End If
                End If
            End If

            If mensajeNuevo.Length > 2 Then
                respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Left(mensajeNuevo, longitud), 0, 0, 0)
            End If
            'MsgDyn
            If FisMsgDynamic.Length > 2 Then
                respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Left(FisMsgDynamic.ToString, longitud), 0, 0, 0)
                If FisMsgDynamic.Length > longitud Then
                    respu = DTPDfiscal.LineaComentarioCF(Microsoft.VisualBasic.Mid(FisMsgDynamic.ToString, longitud + 1, longitud), 0, 0, 0)
                End If
            End If

            ' QUO_MediosdePagos returns a status code that is checked the same way as direct
            ' device calls.
            respu = QUO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, Cond_pago)
            If respu > 0 Then
                If QUO_StatusErroRCMD(CStr(respu)) Then
                    QUO_CancelTR()
                    Return False
                End If
            End If

            ' A close failure only sets PFNerror instead of returning, so the path falls through
            ' to the final status check below.
            respu = DTPDfiscal.CerrarCF("")
            If respu > 0 Then
                If QUO_StatusErroRCMD(CStr(respu)) Then
                    QUO_CancelTR()
                    PFNerror = True
                End If
            End If
            If Not PFNerror Then

                QUO_CerrarPuerto()
                Return True
            End If

            ' On a failed run the status is read once more and the transaction cancelled again if
            ' an error is still reported; the port stays open on this path.
            If QUO_GetReadStatus() Then
                QUO_CancelTR()
            End If
            Return False

        Catch ex As Exception

            ' Any exception, including failed conversions of grid cells or nota1, shows this
            ' message, cancels the document and leaves PFNerror set for later calls.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")

            QUO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
#End Region


End Class
