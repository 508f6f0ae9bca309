' Prints one document on the fiscal printer through the DTPDfiscal object, from client data,
' notes, payment details and a DataGridView of item rows passed in by the caller. The single
' function runs a fixed sequence: check printer status, open the document, print header comment
' lines, send each grid row as an item with its optional discount and annotation lines, apply
' global discount and surcharge, subtotal, print closing messages, register payments and close.
' Each checked step before the close handles errors the same way: a positive code that
' QUO_StatusErroRCMD confirms calls QUO_CancelTR and returns False. The shared PFNerror flag is
' both read and set here, so it carries failure state between this method and the rest of the
' class.
Imports System.IO.Ports
Imports System.Threading
Imports MySql.Data.MySqlClient

Partial Public Class FiscalPrinters_IICorpEcrs

#Region "Quotation Printing"

    'Imprimir Quotation
    Friend Function QUOLegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados As Double(), ByVal MontosPagadosDet As String(), ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean

        ' The grid is read by column index, as the printed labels and arithmetic show: 0 quantity,
        ' 1 product code, 2 name, 3 unit price, 5 tax name, 6 unit format, 7 guarantee, 10
        ' serials, 16 discount percent, 18 and 19 lot parts.
        Dim GridK As DataGridView = CType(Obji, DataGridView)
        Dim precioU, descuento As Double
        Dim TipoImpto As UInt16, GranT As Double
        Dim rcm As Integer  'Codigo Error Retornado por las Funciones de Impresion
        ' Letras caps item names and per-item annotation text at 100 characters, separately from
        ' Cdev, which caps header and footer lines.
        Dim Letras As Integer = 100

        QUO_Iniciopts()

        ' PFNerror is only ever set True here, never cleared, so a True left by an earlier call
        ' also stops printing at the check below.
        If QUO_GetReadStatus() Then
            PFNerror = True
        End If


        Thread.Sleep(10)

        If PFNerror = True Then
            QUO_CancelTR()
            Return False
        End If

        Try
            Dim Cdev As Integer = 100
            ' Empty client name or ID is replaced so the opening call receives text; after ReemP
            ' the name is cut to 100 characters and the ID to 12.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"


            If serialprt1 = "" Then serialprt1 = "XX00000000"


            ' nota1 must be numeric because CInt throws on other text, which lands in the Catch
            ' block and cancels the print; nota2 loses slashes and dashes, so "12-345/6" is sent
            ' as "123456".
            rcm = DTPDfiscal.AbrirCF(1, Left(ReemP(clinti), Cdev), Left(ReemP(cii), 12), CInt(nota1), Replace(Replace(nota2, "/", ""), "-", ""), serialprt1, False, "")

            If rcm > 0 Then   'si Hubo error Regresarlo, Ya la Funcion RCMD lo reporto
                If QUO_StatusErroRCMD(rcm) = True Then
                    QUO_CancelTR()
                    Return False
                End If
            End If

            Dim Facnum As UInteger = CType(DTPDfiscal.RetornoAbrirCF.iNumeroDocumento, UInteger)
            ' In Visual Basic a string compared with Nothing matches an empty string, so an empty
            ' address prints no line.
            If diri <> Nothing Then
                rcm = DTPDfiscal.LineaComentarioCF(Left(diri, Cdev), 0, 0, 0)
                ' A second line appears only past 100 characters and covers characters 101 to 200.
                ' Anything beyond that is not printed.
                If diri.Length > Cdev Then rcm = DTPDfiscal.LineaComentarioCF(Mid(diri, Cdev + 1, Cdev), 0, 0, 0)
            End If
            Dim Ptlf As String = ""
            ' Phone and operator share one comment line, cut to 100 characters when sent.
            If tili <> Nothing Then Ptlf = Ptlf & "Tlf: " & tili & " "
            If OperadorDiariodeTurno <> "" Then Ptlf = Ptlf & "Operador: " & OperadorDiariodeTurno

            If Ptlf <> "" Then rcm = DTPDfiscal.LineaComentarioCF(Left(Ptlf, Cdev), 0, 0, 0)

            Dim LineaArm As String = ""


            ' "Pedido: " plus the number is cut to 19 characters and followed by two spaces, e.g.
            ' order 4521 gives "Pedido: 4521  ". The seller is added only for names longer than
            ' two characters, cut to 81, and the whole line is cut to 100 when sent.
            LineaArm = Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then LineaArm = LineaArm & Left("Vend: " & vendedor, Cdev - 19)
            rcm = DTPDfiscal.LineaComentarioCF(Left(LineaArm, Cdev), 0, 0, 0)

            LineaArm = ""
            ' Bultos is cut to 15 characters plus a space and Transp to 84; when neither is
            ' present LineaArm stays empty and the length test below skips the line.
            If CajasBul <> Nothing Then LineaArm = Left("Bultos: " & CajasBul, 15) & " "
            If Transporte <> "" Then
                LineaArm = LineaArm & Left("Transp: " & Transporte, Cdev - 16)
            End If
            If LineaArm.Length > 1 Then
                rcm = DTPDfiscal.LineaComentarioCF(Left(LineaArm, Cdev), 0, 0, 0)

            End If


            If Cond_pago = True Then
                rcm = DTPDfiscal.LineaComentarioCF(Left("VENTA A CREDITO, Vence: " & FechaVence, Cdev), 0, 0, 0)
            Else
                rcm = DTPDfiscal.LineaComentarioCF(Left("VENTA DE CONTADO", Cdev), 0, 0, 0)
            End If
            ' A row of 100 "=" characters separates the header from the items.
            rcm = DTPDfiscal.LineaComentarioCF(Left(StrDup(Cdev, "="), Cdev), 0, 0, 0)


            Thread.Sleep(1)

            If PFNerror = True Then
                QUO_CancelTR()
                Return False
            End If

            Dim i As Integer
            For i = 0 To GridK.Rows.Count - 1

                ' Tax names at indexes 0 to 3 map to codes 0 to 3, the name at index 5 maps to
                ' code 4, and any other text, including an empty cell, falls to code 5.
                If GridK.Item(5, i).Value = DevTaxNameSTR(0) Then
                    TipoImpto = 0
                ElseIf GridK.Item(5, i).Value = DevTaxNameSTR(1) Then
                    TipoImpto = 1
                ElseIf GridK.Item(5, i).Value = DevTaxNameSTR(2) Then
                    TipoImpto = 2
                ElseIf GridK.Item(5, i).Value = DevTaxNameSTR(3) Then
                    TipoImpto = 3 'Nota: el 3 e 2 es Exento Anteriormente
                ElseIf GridK.Item(5, i).Value = DevTaxNameSTR(5) Then
                    TipoImpto = 4 'Nota: el 2 es Exento Anteriormente
                Else
                    TipoImpto = 5
                End If
                Dim TaxPro As Double = 0
                ' A non-numeric or empty discount cell leaves TaxPro at 0, which skips the
                ' per-product discount line.
                If IsNumeric(GridK.Item(16, i).Value) Then TaxPro = GridK.Item(16, i).Value
                precioU = GridK.Item(3, i).Value
                GranT = precioU * CDbl(GridK.Item(0, i).Value)
                Dim nombreP As String = GridK.Item(2, i).Value
                Dim CodigoPro As String = ""
                If Fis1 Then CodigoPro = GridK.Item(1, i).Value
                descuento = 0
                Dim Cti As Double = GridK.Item(0, i).Value
                Dim Ldc As Integer = DevFormatoUnidadINT(GridK.Item(6, i).Value)
                ' Rows with zero or negative quantity print only their name as a comment, not as a
                ' sale item; the discount, lot, guarantee, serial and barcode steps for the row
                ' still run.
                If Cti <= 0 Then
                    rcm = DTPDfiscal.LineaComentarioCF(Left(ReemP(nombreP), Letras), 0, 0, 0)
                Else
                    Dim PrecioUI As Double = GridK.Item(3, i).Value
                    ' The item is sent at its grid price; the per-product discount follows as its
                    ' own line below.

                    nombreP = ReemP(nombreP)
                    ' Quantity and price are formatted with Ldc and DecTot decimals and then
                    ' stripped of commas and dots, so the printer gets bare digits whose decimal
                    ' count is passed as the last two arguments; formatted text "2.500" is sent as
                    ' "2500".
                    Dim NCti As String = Replace(Replace(My_Formati(Cti, Ldc, 0), ",", ""), ".", "")
                    Dim NPrecioU As String = Replace(Replace(My_Formati(PrecioUI, DecTot, 0), ",", ""), ".", "")


                    rcm = DTPDfiscal.ItemCF(0, Left(ReemP(nombreP), Letras), CodigoPro, NCti, "", NPrecioU, TipoImpto, DecTot, Ldc)

                    If rcm > 0 Then   'si Hubo error Regresarlo, Ya la Funcion RCMD lo reporto
                        If QUO_StatusErroRCMD(rcm) = True Then
                            QUO_CancelTR()
                            Return False
                        End If
                    End If
                End If


                'Descuento X producto
                If TaxPro > 0 Then
                    Dim TaxProd1 As String = Format(TaxPro, "0.00") 'si nombra con punto "."
                    ' Worked case: price 200 at 10% gives 20 per unit, and quantity 3 gives 60,
                    ' sent without separators. The quantity argument is 10^Ldc, e.g. 1000 for Ldc
                    ' 3, which with Ldc implied decimals stands for one unit, so the row's whole
                    ' discount goes on a single line.
                    Dim MontoDesc As Double = My_Formati((precioU * CDbl(TaxProd1)) / 100, DecTot, 0)
                    Dim MontoDscto As String = Replace(Replace(My_Formati(MontoDesc * Cti, DecTot, 0), ",", ""), ".", "")

                    rcm = DTPDfiscal.ItemCF(2, Left(ReemP("***DESCUENTO X PRODUCTO***"), Letras), GridK.Item(1, i).Value, CLng(10 ^ Ldc), "", MontoDscto, TipoImpto, DecTot, Ldc)

                    If rcm > 0 Then   'si Hubo error Regresarlo, Ya la Funcion RCMD lo reporto
                        If QUO_StatusErroRCMD(rcm) = True Then
                            QUO_CancelTR()
                            Return False
                        End If
                    End If
                End If

                ' Lot lines need Fis7 and both lot cells non-empty, e.g. parts "A12" and "7" print
                ' "@Lote # A12-7".
                If Fis7 And CStr(GridK.Item(18, i).Value) <> "" And CStr(GridK.Item(19, i).Value) <> "" Then
                    Dim NnLote As String = "Lote # " & GridK.Item(18, i).Value & "-" & GridK.Item(19, i).Value
                    rcm = DTPDfiscal.LineaComentarioCF("@" & Left(NnLote, Letras), 0, 0, 0)
                End If

                If Fis2 And GridK.Item(7, i).Value <> Nothing Then
                    rcm = DTPDfiscal.LineaComentarioCF("@ Garantia: " & Left(GridK.Item(7, i).Value, Letras), 0, 0, 0)
                End If


                ' Serials are "#"-separated and the loop stops one short of the last piece, so
                ' "A1#B2#" prints A1 and B2 and ignores the empty tail; nothing prints while
                ' PREPARAsERIAL is True.
                If Trim(GridK.Item(10, i).Value) <> "" And Not PREPARAsERIAL Then
                    Dim Listaserial() As String, l As Integer
                    Listaserial = Split(GridK.Item(10, i).Value, "#")
                    For l = LBound(Listaserial) To UBound(Listaserial) - 1
                        rcm = DTPDfiscal.LineaComentarioCF("@" & Left("S/N: " & Listaserial(l), Letras), 0, 0, 0)
                        Thread.Sleep(20)
                    Next
                End If
                '*************************
                If SIcodigobarra Then
                    ' A per-item barcode needs SIcodigobarra, Fis6 and a positive CodPartfis, and
                    ' an empty result from QUO_CodigoBarra prints nothing.
                    If Fis6 And CodPartfis > 0 Then
                        Dim CodBara As String = QUO_CodigoBarra(PrepareCodeClic(GridK.Item(1, i).Value, GridK.Item(0, i).Value, PedNum, i), "Y")
                        If CodBara <> "" Then
                            rcm = DTPDfiscal.LineaComentarioCF(CodBara, 0, 0, 0)
                        End If
                    End If
                End If
                '*************************

            Next


            'DESCUENTO GLOBAL

            If prdes > 0 Then
                ' The percentage uses the "00.00" format with commas and dots removed, so 5 becomes
                ' "0500" with either decimal separator.
                Dim MontoDesc As String = Replace(Replace(Format(prdes, "00.00"), ",", ""), ".", "")
                rcm = DTPDfiscal.ModificacionGlobalCF(0, "Descuento Gral", MontoDesc)
                If rcm > 0 Then   'si Hubo error Regresarlo, Ya la Funcion RCMD lo reporto
                    If QUO_StatusErroRCMD(rcm) = True Then
                        QUO_CancelTR()
                        Return False
                    End If

                End If
            End If


            'Recargo GLOBAL
            If prRec > 0 Then
                ' Same encoding as the global discount, e.g. 12.5 becomes "1250"; a rate of 100 or
                ' more yields five digits such as "10000".
                Dim MontoReco As String = Replace(Replace(Format(prRec, "00.00"), ",", ""), ".", "")
                rcm = DTPDfiscal.ModificacionGlobalCF(2, "Recargo Gral", MontoReco)
                If rcm > 0 Then   'si Hubo error Regresarlo, Ya la Funcion RCMD lo reporto
                    If QUO_StatusErroRCMD(rcm) = True Then
                        QUO_CancelTR()
                        Return False
                    End If

                End If
            End If


            If NmontoIGTF > 0 Then
                ' Only commas are removed here, so a dot produced by My_Formati reaches
                ' SubtotalCF; with no IGTF amount the subtotal is sent with 0.
                Dim NMontoFicIGTF As String = Replace(My_Formati(NmontoIGTF, DecTot, 0), ",", "")
                rcm = DTPDfiscal.SubtotalCF(1, NMontoFicIGTF)
            Else
                rcm = DTPDfiscal.SubtotalCF(1, 0)
            End If

            If rcm > 0 Then   'si Hubo error Regresarlo, Ya la Funcion RCMD lo reporto
                If QUO_StatusErroRCMD(rcm) = True Then
                    QUO_CancelTR()
                    Return False
                End If

            End If


            '*************************
            If Fis5 Then
                If SIcodigobarra Then
                    Dim CodBara As String = QUO_CodigoBarra(PedNum, "y")
                    If CodBara <> "" Then
                        rcm = DTPDfiscal.LineaComentarioCF(CodBara, 0, 0, 0)
                    End If
                End If
            End If
            '*************************

            'MENSAJES FINALES DE FACTURA*************************
            If mensajeNuevo.Length > 2 Then
                rcm = DTPDfiscal.LineaComentarioCF(Left(mensajeNuevo, Cdev), 0, 0, 0)

            End If
            ' The dynamic message gets up to two 100-character lines; text past 200 characters is
            ' not printed.
            If FisMsgDynamic.Length > 2 Then
                rcm = DTPDfiscal.LineaComentarioCF(Left(FisMsgDynamic.ToString(), Cdev), 0, 0, 0)
                If FisMsgDynamic.Length > Cdev Then
                    rcm = DTPDfiscal.LineaComentarioCF(Mid(FisMsgDynamic.ToString(), Cdev + 1, Cdev), 0, 0, 0)
                End If

            End If


            If Fis8 Then
                ' With Fis8 set, a line built from the amount to pay by ColetillaTasaCambioFiscal
                ' is printed before payments.
                rcm = DTPDfiscal.LineaComentarioCF(ColetillaTasaCambioFiscal(MontoApagar, 0), 0, 0, 0)
            End If
            '*************************

            'MEDIOS DE PAGOS
            rcm = QUO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, Cond_pago)
            ' Payments are registered after every comment line, because the document is closed
            ' right after this check.
            If rcm > 0 Then   'si Hubo error Regresarlo, Ya la Funcion RCMD lo reporto
                If QUO_StatusErroRCMD(rcm) = True Then
                    QUO_CancelTR()
                    Return False
                End If

            End If

            rcm = DTPDfiscal.CerrarCF("")

            ' A close failure does not return at once; it cancels and sets PFNerror so the shared
            ' final branch below decides the result.
            If rcm > 0 Then   'si Hubo error Regresarlo, Ya la Funcion RCMD lo reporto
                If QUO_StatusErroRCMD(rcm) = True Then
                    QUO_CancelTR()
                    PFNerror = True
                End If
            End If


            ' QUO_CerrarPuerto runs only on success; the failure path calls QUO_CancelTR again
            ' only if QUO_GetReadStatus reports True.
            If PFNerror = False Then
                QUO_CerrarPuerto()
                Return True
            Else
                If QUO_GetReadStatus() = True Then
                    QUO_CancelTR()
                End If

                Return False
            End If

        Catch ex As Exception
            ' Any exception, such as a failed conversion of nota1 or a grid cell, shows a message
            ' box, cancels the document and sets PFNerror before returning False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            QUO_CancelTR()
            PFNerror = True
            Return False
        End Try

    End Function


#End Region

#Region "Funciones Menores"

#End Region


End Class
