' Prints one fiscal sales ticket on a fiscal printer through the DTPDfiscal COM object, taking the
' items from the rows of a DataGridView passed in as an Object. The document is built in a fixed
' order: open the ticket, customer and order comment lines, one sale item per row with its extra
' lines, global discount and surcharge, subtotal, closing messages, payments, and close. The
' shared PFNerror flag is checked before and after the header, is set when closing fails or an
' exception occurs, and decides the final result. A failed printer command leads to QUO_CancelTR
' and a False return.
Imports DTPDFiscalCOM
Partial Public Class FiscalPrinters_IICorpEcrs


    ''' <summary>
    ''' A printer return code above zero is passed to QUO_StatusErroRCMD, and the ticket is aborted
    ''' only when that returns True. Amounts and quantities go to the printer as integers made by
    ''' formatting a number and then removing every comma and dot. True is returned only when the
    ''' document closes and PFNerror is still False.
    ''' </summary>
    Friend Function QUOLegal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal NmontoIGTF As Double = 0) As Boolean
        Dim rec As Double
        Dim Cantidad As Double
        Dim Descripcion As String
        Dim CodTax As UInt16
        Dim Precio As Double
        Dim Moneda As Double
        Dim Codigo As String
        Dim auxDet As String

        ' The grid columns read below are 0 quantity, 1 code, 2 description, 3 price, 5 tax name,
        ' 6 unit, 7 warranty, 10 serials, 16 per-item percentage and 18/19 lot data.
        Dim dataGridView1 As DataGridView = CType(Obji, System.Windows.Forms.DataGridView)

        Dim n_lin As Integer ' numero de linea
        ' 100 is the maximum width of each comment line and the point where longer texts are
        ' split. nn holds the same limit for item descriptions.
        n_lin = 100 ' longitud de los mensajes
        Dim nn As Integer = n_lin


        QUO_Iniciopts()

        ' When QUO_GetReadStatus reports True, QUO_CancelTR runs first so the new ticket does not
        ' start on top of it.
        If QUO_GetReadStatus() = True Then
            QUO_CancelTR()
        End If
        System.Threading.Thread.Sleep(1)
        ' If PFNerror is already set, the function returns before any document is opened on the
        ' printer.
        If PFNerror = True Then
            QUO_CancelTR()
            Return False
            Exit Function
        End If
        Try

            Dim i As Integer

            Dim int2 As Integer

            Dim longl As Integer = 100 ' longitud de los mensajes
            clinti = ReemP(clinti)


            ' The customer name is cut to 100 characters and the ID to 12 before the fiscal ticket
            ' is opened.
            int2 = DTPDfiscal.AbrirCF(IiTYPE_AbrirCF.IiFiscalTicket, Left(ReemP(clinti), longl), Left(ReemP(cii), 12), 0, "", "", False, "")
            If int2 > 0 Then
                If QUO_StatusErroRCMD(int2) = True Then
                    QUO_CancelTR()
                    Return False
                    Exit Function
                End If
            End If

            Dim NDOC As UInt32 = DTPDfiscal.RetornoAbrirCF.iNumeroDocumento

            'INICIO
            ' IMPRIMIR LOS DATOS DEL CLIENTE
            If diri <> Nothing Then
                ' Long addresses take two comment lines. For example, a 150-character address
                ' prints characters 1 to 100 and then 101 to 150, and anything beyond 200 is not
                ' printed.
                int2 = DTPDfiscal.LineaComentarioCF(Left(diri, n_lin))
                If diri.Length > n_lin Then int2 = DTPDfiscal.LineaComentarioCF(Mid(diri, n_lin + 1, longl))
            End If
            Dim lindos As String = ""
            If tili <> Nothing Then 'telefono
                lindos += "Tlf: " & tili & " "
            End If
            If OperadorDiariodeTurno <> "" Then
                lindos += "Operador: " & OperadorDiariodeTurno
            End If
            If Not lindos = "" Then int2 = DTPDfiscal.LineaComentarioCF(Left(lindos, n_lin))
            Dim LineaInfo As String = ""

            ' The order part is cut to 19 characters and followed by two spaces. The seller is
            ' added only when the name is longer than 2 characters, limited to the remaining 81
            ' characters.
            LineaInfo = Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then LineaInfo &= Left("Vend: " & vendedor, n_lin - 19)

            int2 = DTPDfiscal.LineaComentarioCF(Left(LineaInfo, n_lin))

            LineaInfo = ""
            If CajasBul <> Nothing Then
                ' The package count part takes at most 15 characters plus a space, so the carrier
                ' text is limited to 84 characters to stay within 100.
                LineaInfo = Left("Bultos: " & CajasBul, 15) & " "
            End If


            If Transporte <> "" Then
                LineaInfo &= Left("Transp: " & Transporte, n_lin - 16)
            End If


            ' Length above 1 skips the line when neither packages nor carrier was given.
            If LineaInfo.Length > 1 Then int2 = DTPDfiscal.LineaComentarioCF(Left(LineaInfo, n_lin))

            ' CONDICION DE PAGO Y SEPARADOR

            If Cond_pago = True Then
                int2 = DTPDfiscal.LineaComentarioCF(Left("VENTA A CREDITO, Vence: " & FechaVence, n_lin))
            Else
                int2 = DTPDfiscal.LineaComentarioCF(Left("VENTA DE CONTADO", n_lin))
            End If

            int2 = DTPDfiscal.LineaComentarioCF(Left(StrDup(n_lin, "="), n_lin))
            System.Threading.Thread.Sleep(1)
            ' This check happens after the ticket is open, so QUO_CancelTR is needed before
            ' returning.
            If PFNerror = True Then
                QUO_CancelTR()
                Return False
                Exit Function
            End If

            For i = 0 To dataGridView1.Rows.Count - 1
                ' The tax names at positions 0 to 3 map to codes 0 to 3, the name at position 5
                ' maps to code 4, and any other value gets code 5.
                If dataGridView1(5, i).Value = DevTaxNameSTR(0) Then
                    CodTax = 0
                ElseIf dataGridView1(5, i).Value = DevTaxNameSTR(1) Then
                    CodTax = 1
                ElseIf dataGridView1(5, i).Value = DevTaxNameSTR(2) Then
                    CodTax = 2
                ElseIf dataGridView1(5, i).Value = DevTaxNameSTR(3) Then
                    CodTax = 3
                ElseIf dataGridView1(5, i).Value = DevTaxNameSTR(5) Then
                    CodTax = 4
                Else
                    CodTax = 5
                End If

                rec = 0
                ' A non-numeric or empty percentage leaves rec at 0, so no discount line is
                ' printed for that row.
                If IsNumeric(dataGridView1(16, i).Value) Then
                    rec = dataGridView1(16, i).Value
                End If

                Precio = dataGridView1(3, i).Value
                Descripcion = dataGridView1(2, i).Value
                Codigo = ""
                ' The item code is sent only when Fis1 is set. Otherwise it stays empty.
                If Fis1 = True Then Codigo = dataGridView1(1, i).Value
                Moneda = 0
                Cantidad = dataGridView1(0, i).Value

                ' deci, taken from the unit column, is the number of decimals for the quantity. It
                ' is also passed to ItemCF so the printer can read the integer quantity back.
                Dim deci As Integer = DevFormatoUnidadINT(dataGridView1(6, i).Value)

                ' Rows with zero or negative quantity print only their description as a comment
                ' line.
                If Cantidad <= 0 Then
                    int2 = DTPDfiscal.LineaComentarioCF(Left(ReemP(Descripcion), nn))
                Else
                    Descripcion = ReemP(Descripcion)
                    ' If My_Formati returns "2.500" for a quantity of 2.5 with deci 3, stripping
                    ' the separators gives "2500", which is sent as 2500.
                    Dim CantidadS As String = Replace(Replace(My_Formati(Cantidad, deci, 0), ",", ""), ".", "")
                    Dim TotItemS As String = Replace(Replace(My_Formati(Precio, DecTot, 0), ",", ""), ".", "")
                    int2 = DTPDfiscal.ItemCF(IiTYPE_Itemcf.IiVenta, Left(ReemP(Descripcion), nn), Codigo, CLng(CantidadS), Left(dataGridView1(6, i).Value, 3), CLng(TotItemS), CodTax, DecTot, deci)
                    If int2 > 0 Then
                        If QUO_StatusErroRCMD(int2) = True Then
                            QUO_CancelTR()
                            Return False
                            Exit Function
                        End If
                    End If
                End If

                If rec > 0 Then
                    Dim auxt As String = Format(rec, "0.00")
                    ' The per-unit discount is rounded to DecTot decimals before it is multiplied
                    ' by the quantity. For example, price 200 at 10% gives 20, three units give
                    ' 60, and with DecTot 2 that becomes "60.00" and then 6000.
                    Dim X2 As Double = My_Formati(Precio * CDbl(auxt) / 100, DecTot, 0)
                    auxDet = Replace(Replace(My_Formati(X2 * Cantidad, DecTot, 0), ",", ""), ".", "")

                    ' The discount goes in as a return/void item with a quantity of 10^deci, which
                    ' is one unit once scaled. With deci 3 that value is 1000.
                    int2 = DTPDfiscal.ItemCF(IiTYPE_Itemcf.IiDevolucionAnulacion, Left(ReemP("***DESCUENTO X PRODUCTO***"), nn), dataGridView1(1, i).Value, CLng(10 ^ deci),
                                "", CLng(auxDet), CodTax, DecTot, deci)
                    If int2 > 0 Then
                        If QUO_StatusErroRCMD(int2) = True Then
                            QUO_CancelTR()
                            Return False
                            Exit Function
                        End If
                    End If
                End If

                ' '' entra aqui si hay lote y fecha y opcion de imprimir lote seleccionada
                If Fis7 = True And CStr(dataGridView1(18, i).Value) <> "" And CStr(dataGridView1(19, i).Value) <> "" Then
                    ' The lot line needs Fis7 and both lot columns filled.
                    Dim cad As String = "Lote # " & dataGridView1(18, i).Value & "-" & dataGridView1(19, i).Value
                    int2 = DTPDfiscal.LineaComentarioCF("@" & Left(cad, nn))
                End If

                ' '' coloca la garantia en caso que tenga
                If Fis2 = True And dataGridView1(7, i).Value <> Nothing Then
                    ' The warranty line is printed only when Fis2 is set and the column has a
                    ' value.
                    int2 = DTPDfiscal.LineaComentarioCF("@ Garantia: " & Left(dataGridView1(7, i).Value, nn))
                End If
                ' ''coloca el Serial del eProducto
                If Trim(dataGridView1(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim nserial() As String
                    ' The serials are separated by "#". The loop stops one piece short of the end,
                    ' so "A#B#" prints A and B, and the empty piece after the last "#" is not
                    ' printed. There is a 20 ms pause between lines.
                    nserial = Split(dataGridView1(10, i).Value, "#")
                    For n As Integer = LBound(nserial) To UBound(nserial) - 1
                        int2 = DTPDfiscal.LineaComentarioCF("@" & Left("S/N: " & nserial(n), nn))
                        Threading.Thread.Sleep(20)
                    Next
                End If

                ' '' coloca el codigo de barra de los Item 
                If SIcodigobarra = True Then
                    If Fis6 = True And CodPartfis > 0 Then

                        Dim codBarras3 As String

                        ' The item barcode is built from the code, quantity, order number and row
                        ' index. An empty result prints nothing.
                        codBarras3 = QUO_CodigoBarra(PrepareCodeClic(dataGridView1(1, i).Value, dataGridView1(0, i).Value, PedNum, i), "Y")
                        If codBarras3 <> "" Then int2 = DTPDfiscal.LineaComentarioCF(codBarras3)

                    End If
                End If

            Next

            If CuponDesc <> "" Then
                Dim vec() As String
                ' The coupon text is split on "|" and fields 1 and 2 are printed, so it needs at
                ' least three fields.
                vec = Split(CuponDesc, "|")
                int2 = DTPDfiscal.LineaComentarioCF("@" & Left("*** DCTO " & vec(1) & " - " & vec(2) & " ***", nn))
            End If

            If prdes > 0 Then
                ' The percentage becomes hundredths with either decimal separator:
                ' 5.5 becomes "05,50" or "05.50", then "0550", then 550.
                Dim Dxgensr As String = Replace(Replace(Format(prdes, "00.00"), ",", ""), ".", "")
                int2 = DTPDfiscal.ModificacionGlobalCF(IiTYPE_ModificacionGlobalcf.IiModificacionDescuentoGeneral, "Descuento Gral", CInt(Dxgensr))
                If int2 > 0 Then
                    If QUO_StatusErroRCMD(int2) = True Then
                        QUO_CancelTR()
                        Return False
                        Exit Function
                    End If
                End If
            End If

            '   IMPRESION DEL SUB TOTAL y RECARGO Global
            If prRec > 0 Then
                ' The surcharge percentage becomes hundredths in the same way as the discount
                ' above, so 3 becomes 300.
                Dim recargoFac As String = Replace(Replace(Format(prRec, "00.00"), ",", ""), ".", "")
                int2 = DTPDfiscal.ModificacionGlobalCF(IiTYPE_ModificacionGlobalcf.IiModificacionRecargoGeneral, "Recargo Gral", CInt(recargoFac))
                If int2 > 0 Then
                    If QUO_StatusErroRCMD(int2) = True Then
                        QUO_CancelTR()
                        Return False
                        Exit Function
                    End If
                End If
            End If

            '   Se calcula el IGTF para validar si se imprime o no la Linea del Subtotal
            If NmontoIGTF > 0 Then
                ' The IGTF amount is scaled to DecTot decimals like item totals. Without IGTF the
                ' subtotal is sent with 0.
                Dim auxigtf As String = Replace(Replace(My_Formati(NmontoIGTF, DecTot, 0), ",", ""), ".", "")
                int2 = DTPDfiscal.SubtotalCF(SubtotalcfEntidad.IiMuestraSubtotal, CLng(auxigtf))
            Else
                int2 = DTPDfiscal.SubtotalCF(SubtotalcfEntidad.IiMuestraSubtotal, 0)
            End If

            ' This check covers only the subtotal command. The comment lines before it are not
            ' checked.
            If int2 > 0 Then
                If QUO_StatusErroRCMD(int2) = True Then
                    QUO_CancelTR()
                    Return False
                    Exit Function
                End If
            End If

            If Fis5 = True Then
                If SIcodigobarra = True Then
                    Dim codBarras2 As String
                    ' The order-level barcode needs both Fis5 and SIcodigobarra.
                    codBarras2 = QUO_CodigoBarra(PedNum, "y")
                    If codBarras2 <> "" Then int2 = DTPDfiscal.LineaComentarioCF(codBarras2)

                End If
            End If

            '    ' MENSAJES PROMOMCIONALES
            If mensajeNuevo.Length > 2 Then
                int2 = DTPDfiscal.LineaComentarioCF(Left(mensajeNuevo, n_lin))
            End If
            '   LINEAS DINAMICAS
            If FisMsgDynamic.Length > 2 Then
                int2 = DTPDfiscal.LineaComentarioCF(Left(FisMsgDynamic.ToString, n_lin))
                ' The dynamic message is split over two lines like the address, 100 characters
                ' each.
                If FisMsgDynamic.Length > n_lin Then int2 = DTPDfiscal.LineaComentarioCF(Mid(FisMsgDynamic.ToString, n_lin + 1, longl))
            End If

            If Fis8 = True Then
                ' When Fis8 is set, an exchange-rate line built from the amount to pay is printed
                ' before the payments.
                int2 = DTPDfiscal.LineaComentarioCF(ColetillaTasaCambioFiscal(MontoApagar, 0))
            End If

            ' QUO_MediosdePagos registers the payments and returns a printer code that is checked
            ' the same way.
            int2 = QUO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, Cond_pago)
            If int2 > 0 Then
                If QUO_StatusErroRCMD(int2) = True Then
                    QUO_CancelTR()
                    Return False
                    Exit Function
                End If
            End If

            ' A failed close does not return at once. It sets PFNerror so the final branch below
            ' reports the failure.
            int2 = DTPDfiscal.CerrarCF()
            If int2 > 0 Then
                If QUO_StatusErroRCMD(int2) = True Then
                    QUO_CancelTR()
                    PFNerror = True
                End If
            End If

            ' Only the success path closes the port. On failure the transaction is cancelled again
            ' if QUO_GetReadStatus still reports True.
            If PFNerror = False Then
                QUO_CerrarPuerto()
                Return True
                Exit Function
            Else
                If QUO_GetReadStatus() = True Then QUO_CancelTR()
                Return False
            End If
        Catch ex As Exception
            ' An exception at any step shows the message, cancels the open transaction and sets
            ' PFNerror before returning False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            QUO_CancelTR()
            PFNerror = True
            Return False
            Exit Function
        End Try


    End Function
End Class
