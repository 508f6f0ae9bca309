' Prints a fiscal sale invoice and a credit note on a fiscal printer by turning the rows of a
' DataGridView into text commands, sent one at a time through SendCmdToLast. Both methods follow
' the same order. First they open the ports and read the printer status. Then they send the
' customer header lines, one item command per grid row with that row's extra text lines, and the
' "3" command. After that come the global discount and surcharge, the footer lines, the payment
' registration and the closing of the port. PFNerror is the shared flag that carries the printer
' error state between these steps and the BIO_ helpers. A checked send that fails calls
' BIO_CancelTR and makes the method return False.
Imports System.IO.Ports
Imports System.Threading
Imports DTPDFiscalCOM
Imports TfhkaNet.IF.VE

Partial Public Class FiscalPrinters_TheFactory


#Region "HasarFiscal"

#Region "HKA20.LNET"

    ' rutina para imprimir facturas en Hasar 441hka20 del ECF 0266
    Friend Function HKA20_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                      ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String,
                      ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String,
                      ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "",
                      Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal NmontoIGTF As Double = 0) As Boolean
        ' Obji must be a DataGridView. Rows are read by column index: 0 is used as the quantity, 1
        ' as the code, 2 as the description, 3 as the unit price, 5 as the tax name, 7 as the
        ' warranty, 10 as the serials, 16 as the per-item discount and 18 and 19 as the lot.
        Dim Grid1 As DataGridView = Obji
        Dim totfila As Double, montreca As Double, impuestow As Char, PrecioItem As Double
        Dim ImpInsc As Boolean, band As Boolean
        ' err caps every description or comment text at 120 characters. The "F+" prefix is placed
        ' right after "G" in each item command; the credit note uses "C+" in the same place.
        Dim err As Integer = 120, sstatus As String = "F+"
        Dim NumLin5 As Short
        ' PFNerror takes the status read right after the ports are opened. If it is set, the
        ' document is cancelled before any header line is sent.
        System.Threading.Thread.Sleep(200)
        BIO_Iniciopts()
        PFNerror = BIO_GetReadStatus()
        BIO_Checkflagf21()
        Thread.Sleep(20)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try
            '******************************************************************
            '   puertos abiertos y comunicacion OK EJECUTA CODIGO CORRESPONDIENTE
            '******************************************************************
            Dim Lon As Integer = 48
            Dim i As Integer, TextoEnviar As String
            '--- imprime pie de pagina codigos estaticos ---
            'Primera Linea 
            If clinti <> Nothing And cii <> Nothing Then
                ' The ID is cut to 30 characters and the name to 34. A failure of either of these
                ' two sends cancels the document.
                band = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
                If Not band Then
                    BIO_CancelTR()
                    Return False
                End If
                band = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, 34), 50)
                If Not band Then
                    BIO_CancelTR()
                    Return False
                End If
                ' A name longer than 34 characters continues on header line "i00", upper-cased,
                ' from character 35 to 82. The result of that send is not checked.
                If clinti.Length > 34 Then
                    band = SendCmdToLast("i00" & Mid(UCase(clinti), 35, Lon), 50)
                End If
                If diri <> Nothing Then
                    ' Extra header lines are numbered "i01", "i02" and so on from NumLin5; an
                    ' address over 48 characters takes a second line with characters 49 to 96.
                    NumLin5 = NumLin5 + 1
                    band = SendCmdToLast("i" & Format(NumLin5, "00") & Microsoft.VisualBasic.Left(diri, Lon), 50)
                    If diri.Length > Lon Then
                        NumLin5 = NumLin5 + 1
                        band = SendCmdToLast("i" & Format(NumLin5, "00") & Mid(diri, Lon + 1, Lon), 50)
                    End If
                End If
                ' Phone and operator share one header line cut to 48 characters. For example,
                ' "Tlf: 555 " followed by "Operador: ANA" becomes one 22-character line.
                Dim contp As String = ""
                If tili <> Nothing Then
                    contp = contp + "Tlf: " & tili & " "
                End If
                If OperadorDiariodeTurno <> "" Then ' Imprime Estatico Operador
                    contp = contp + "Operador: " & OperadorDiariodeTurno
                End If
                If contp <> "" Then
                    NumLin5 = NumLin5 + 1
                    band = SendCmdToLast("i" & Format(NumLin5, "00") & Microsoft.VisualBasic.Left(contp, Lon), 50)
                End If
            End If
            ' 3er Linea 
            'articulos facturados
            TextoEnviar = ""
            ' The order part is cut to 19 characters and followed by two spaces, which leaves 29
            ' for the seller. For example, PedNum 1234 gives "Pedido: 1234  ". The seller part is
            ' added only when the seller text is longer than 2 characters.
            TextoEnviar = Microsoft.VisualBasic.Left("Pedido: " & PedNum, 19) & "  "
            If vendedor.Length > 2 Then
                TextoEnviar = TextoEnviar & Microsoft.VisualBasic.Left("Vend: " & vendedor, Lon - 19)
            End If
            ' The order and seller line is always sent, even when no customer block was printed.
            ' In that case it becomes "i01".
            NumLin5 = NumLin5 + 1
            band = SendCmdToLast("i" & Format(NumLin5, "00") & Microsoft.VisualBasic.Left(TextoEnviar, Lon), 50)
            TextoEnviar = ""
            ' Packages are cut to 15 characters plus a space, and transport to 32 (Lon - 16), so
            ' the two together fit the 48-character line. The line is sent only when something was
            ' added.
            If CajasBul <> Nothing Then
                TextoEnviar = Microsoft.VisualBasic.Left("Bultos: " & CajasBul, 15) & " "
            End If
            If Transporte <> "" Then
                TextoEnviar = TextoEnviar & Microsoft.VisualBasic.Left("Transp: " & Transporte, Lon - 16)
            End If
            If TextoEnviar.Length > 1 Then
                NumLin5 = NumLin5 + 1
                band = SendCmdToLast("i" & Format(NumLin5, "00") & Microsoft.VisualBasic.Left(TextoEnviar, Lon), 50)
            End If

            ' The payment-condition line is added only while fewer than 9 header lines have been
            ' numbered. A credit sale shows the due date from FechaVence; any other sale shows
            ' "VENTA DE CONTADO".
            If NumLin5 < 9 Then
                NumLin5 = NumLin5 + 1
                band = SendCmdToLast("i" & Format(NumLin5, "00") & Microsoft.VisualBasic.Left(TextoEnviar, Lon), 50)
                If Cond_pago Then 'Venta a Credito
                    band = SendCmdToLast("i" & Format(NumLin5, "00") & Microsoft.VisualBasic.Left("VENTA A CREDITO, Vence: " & FechaVence, Lon), 50)
                Else
                    band = SendCmdToLast("i" & Format(NumLin5, "00") & Microsoft.VisualBasic.Left("VENTA DE CONTADO", Lon), 50)
                End If
            End If
            System.Threading.Thread.Sleep(100)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            ' Each row's tax name is matched against DevTaxNameSTR entries 0, 1, 2, 3 and 5, which
            ' give tax digits "0" to "4" in that order. A name that matches none of them falls
            ' back to "0".
            For i = 0 To Grid1.Rows.Count - 1
                If Grid1.Item(5, i).Value = DevTaxNameSTR(0) Then
                    impuestow = "0"
                ElseIf Grid1.Item(5, i).Value = DevTaxNameSTR(1) Then
                    impuestow = "1"
                ElseIf Grid1.Item(5, i).Value = DevTaxNameSTR(2) Then
                    impuestow = "2"
                ElseIf Grid1.Item(5, i).Value = DevTaxNameSTR(3) Then
                    impuestow = "3"
                ElseIf Grid1.Item(5, i).Value = DevTaxNameSTR(5) Then
                    impuestow = "4"
                Else
                    impuestow = "0"
                End If
                ' The per-item discount is taken from column 16 only when that value is numeric;
                ' anything else counts as 0.
                If IsNumeric(Grid1.Item(16, i).Value) Then montreca = Grid1.Item(16, i).Value Else montreca = 0
                'precio del item con descuento
                PrecioItem = Grid1.Item(3, i).Value
                totfila = PrecioItem * CDbl(Grid1.Item(0, i).Value)
                Dim textsl As String = Grid1.Item(2, i).Value
                ' With Fis1 on, the item code from column 1 goes between pipes in front of the
                ' description. For example, code "A7" and description "Tornillo" give
                ' "|A7|Tornillo".
                If Fis1 Then textsl = "|" & Grid1.Item(1, i).Value.ToString() & "|" & Grid1.Item(2, i).Value
                Dim cadha As String = ""
                ' A row with a quantity of zero or less is not registered as an item. Its
                ' description is sent as a "@" comment line instead.
                If CDbl(Grid1.Item(0, i).Value) <= 0 Then
                    cadha = "@" & Microsoft.VisualBasic.Left(ReemP(textsl), err)
                Else
                    ' InvariantCulture keeps a dot as the decimal separator whatever the regional
                    ' settings are. For example, price 12.5, quantity 2 and tax digit 1 give
                    ' "GF+112.50||2.000||" followed by the description.
                    Dim mntpar As String = PrecioItem.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim tsql As String = CDbl(Grid1.Item(0, i).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    cadha = "G" & sstatus & impuestow & mntpar & "||" & tsql & "||" & Microsoft.VisualBasic.Left(ReemP(textsl), err) 'Descripcion
                End If
                ' cant_env counts how many times the item was sent, and ind counts waits of 100
                ' ms.
                Dim ind As Integer = 0
                Dim cant_env As Byte = 0
25:             cant_env = cant_env + 1
                ' After a failed send, the loop at 23 only waits and does not resend, for up to 40
                ' rounds (about 4 seconds). It then reads the status and jumps back to 25 to send
                ' the item once more. A second failure cancels the document.
                ImpInsc = SendCmdToLast(cadha, 50) 'Impresion item
23:             Thread.Sleep(100)
                ind = ind + 1
                If Not (ImpInsc Or ind = 40) Then GoTo 23
                If ind >= 40 And ImpInsc = False Then
                    BIO_GetReadStatus()
                    If cant_env = 1 Then
                        ind = 0
                        GoTo 25
                    Else
                        BIO_CancelTR() : Return False
                    End If
                End If
                'esto es para darle descuento a un item
                If montreca > 0 And CDbl(Grid1.Item(0, i).Value) > 0 Then
                    Dim ValorRec As String = montreca.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    ImpInsc = SendCmdToLast("GP-*" & ValorRec, 50)
                    System.Threading.Thread.Sleep(50)
                    If (Not ImpInsc) Then
                        BIO_CancelTR() : Return False
                    End If
                End If
                ' With Fis3 on, a description longer than 120 characters sends characters 121 to
                ' 240 as an extra "@" line. Anything beyond 240 is not printed.
                If Fis3 And textsl.Length > err Then
                    ImpInsc = SendCmdToLast("@" & Mid(textsl, err + 1, err), 50)
                End If
                'Emite Informacion adicional impresion de Series
                If Fis7 And CStr(Grid1.Item(18, i).Value) <> "" And CStr(Grid1.Item(19, i).Value) <> "" Then   ' Mayo 2017
                    Dim ninfo As String = "Lote # " & Grid1.Item(18, i).Value & "-" & Grid1.Item(19, i).Value
                    ImpInsc = SendCmdToLast("@" & Microsoft.VisualBasic.Left(ninfo, err), 50)
                End If
                ' The warranty text is cut to err - 11, which is 109 characters, after the "@
                ' Garantia: " prefix.
                If Fis2 And Grid1.Item(7, i).Value <> Nothing Then  'Emite Informacion Garantia
                    ImpInsc = SendCmdToLast("@ Garantia: " & Microsoft.VisualBasic.Left(Grid1.Item(7, i).Value, err - 11), 50)
                End If
                ' Serials are split on "#", and the loop stops at UBound - 1, so the piece after
                ' the last "#" is not printed. For example, "A1#B2#" splits into "A1", "B2" and
                ' "", and prints two S/N lines. PREPARAsERIAL being True suppresses all of them.
                If Trim(Grid1.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then 'Emite Informacion Seriales
                    Dim seription As String() = Split(Grid1.Item(10, i).Value, "#")
                    Dim a As Integer
                    For a = LBound(seription) To UBound(seription) - 1
                        ImpInsc = SendCmdToLast("@" & Microsoft.VisualBasic.Left("S/N: " & seription(a), err), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If
                ' A per-item barcode needs SIcodigobarra, Fis6 and a CodPartfis value above 0. The
                ' command comes from PrepareCodeClic and BIO_CodigoBarra and is skipped when
                ' BIO_CodigoBarra returns an empty string.
                If SIcodigobarra Then
                    If Fis6 And CodPartfis > 0 Then 'codigo de barra

                        Dim itembar As String = PrepareCodeClic(Grid1.Item(1, i).Value, Grid1.Item(0, i).Value, PedNum, i)
                        Dim cbarra As String = BIO_CodigoBarra(itembar, "Y")
                        If cbarra <> "" Then
                            ImpInsc = SendCmdToLast(cbarra, 50)
                        End If
                    End If
                End If
            Next
            'IDENTIFICA CUPON DE PROMOCION PARA IMPRIMIR EN EL TIKECT
            If CuponDesc <> "" Then
                ' CuponDesc is split on "|" and fields 1 and 2 are printed. A value with fewer
                ' than three fields throws, which the Catch turns into a cancel and a False
                ' return.
                Dim arraynot As String() = Split(CuponDesc, "|")
                Dim neNota As String = "*** DCTO " & arraynot(1) & " - " & arraynot(2) & " ***"
                ImpInsc = SendCmdToLast("@" & Microsoft.VisualBasic.Left(neNota, err), 50)
            End If
            '2 linea Total Factura
            ImpInsc = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(400)
            ' 4 linea pie de pagina Totales generales, Cantidades y kilos
            If Not ImpInsc Then
                BIO_CancelTR()
                Return False
            End If
            ' 4 linea final de la impresion generales
            '6 linea 
            If Fis5 Then
                If SIcodigobarra Then
                    '0 MOD CODIGOBARRA
                    Dim cbarra As String = BIO_CodigoBarra(PedNum, "y")
                    If cbarra <> "" Then
                        ImpInsc = SendCmdToLast(cbarra, 50)
                    End If
                End If
            End If
            ' 5 linea Total Factura      
            If prdes > 0 Then
                Dim ValorDesc As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                ImpInsc = SendCmdToLast("GP-*" & ValorDesc, 50) 'Descuento
                System.Threading.Thread.Sleep(10)
                If Not ImpInsc Then
                    BIO_CancelTR()
                    Return False
                End If
            End If
            If prRec > 0 Then
                Dim ValorRec As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                ImpInsc = SendCmdToLast("GP+*" & ValorRec, 50) ' Recargo
                System.Threading.Thread.Sleep(10)
                If Not ImpInsc Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            ' Footer lines use their own counter, which starts again from 0, so the first footer
            ' line is "i01" whatever the header reached.
            Dim NumLin6 As Short
            If mensajeNuevo.Length > 2 Then
                NumLin6 = NumLin6 + 1
                ImpInsc = SendCmdToLast("i" & Format(NumLin6, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, Lon), 50)
            End If
            ' FisMsgDynamic can take up to two footer lines (96 characters). Characters 49 to 96
            ' go on the second line.
            If FisMsgDynamic.Length > 2 Then
                NumLin6 = NumLin6 + 1
                ImpInsc = SendCmdToLast("i" & Format(NumLin6, "00") & Microsoft.VisualBasic.Left(FisMsgDynamic.ToString(), Lon), 50)
                If FisMsgDynamic.Length > Lon Then
                    NumLin6 = NumLin6 + 1
                    ImpInsc = SendCmdToLast("i" & Format(NumLin6, "00") & Mid(FisMsgDynamic.ToString(), Lon + 1, Lon), 50)
                End If
            End If
            ' With Fis8 on, the footer line comes from ColetillaTasaCambioFiscal applied to
            ' MontoApagar, cut to 48 characters.
            If Fis8 Then  '  Imprime Tasa Cambio
                NumLin6 = NumLin6 + 1
                ImpInsc = SendCmdToLast("i" & Format(NumLin6, "00") & Microsoft.VisualBasic.Left(ColetillaTasaCambioFiscal(MontoApagar, 0), Lon), 50)
            End If
            ' The payment detail lines are handed to BIO_ExtraDatosdePagos together with the
            ' current footer counter.
            BIO_ExtraDatosdePagos(MontosPagadosDet, NumLin6)

            ' A credit sale with no IGTF amount registers its payment with the single "109"
            ' command. A credit sale with IGTF, and every cash sale, goes through
            ' BIO_MediosdePagos with the paid amounts.
            If Cond_pago Then 'Venta a Credito
                If NmontoIGTF > 0 Then
                    ImpInsc = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(100)
                Else
                    ImpInsc = SendCmdToLast("109", 50)    ' Registra Pago de Contado
                    System.Threading.Thread.Sleep(100)
                End If
            Else
                ImpInsc = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(100)
            End If
            System.Threading.Thread.Sleep(200)
            ' ImpInsc here holds only the payment result. Most earlier footer sends are
            ' overwritten and never checked.
            If Not ImpInsc Then
                BIO_CancelTR()
                Return False
            End If

            ' When VlFlag50 is 1, "199" is also sent. A failure then, or a still-false payment
            ' result otherwise, sets PFNerror and so leads to a False return below.
            If VlFlag50 = 1 Then ImpInsc = SendCmdToLast("199", 50)
            If Not ImpInsc Then PFNerror = True
            ' Success then depends on PFNerror; the port is closed and a 2 s pause follows before
            ' returning.
            If Not PFNerror Then
                BIO_Closeport()
                System.Threading.Thread.Sleep(2000)
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If 'Común para la mayor parte de las impresoras
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints a credit note with the same row layout as HKA20_Legal, using "C+" instead of "F+" in
    ''' the item commands. It also requires the reference data: nota1 for "iF*", the printer serial
    ''' for "iI*" and the affected invoice in nota2 for "iD*". All parameters are required here.
    ''' </summary>
    Friend Function HKA20_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double,
                                    ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String,
                                    ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String,
                                    ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String,
                                    ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String,
                                     ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        Dim Grid1 As DataGridView = Obji
        Dim totfila As Double, montreca As Double, impuestow As Char, PrecioItem As Double
        Dim ImpInsc As Boolean, band As Boolean
        Dim err As Integer = 120, sstatus As String = "C+"
        '                                   NOTAS DE PEDIDO
        BIO_Iniciopts()
        ' One retry: after a failed status read the ports are forced open again and PFNerror is
        ' taken from the second read alone. A clean first read clears PFNerror.
        If BIO_GetReadStatus() Then
            PFNerror = True
            System.Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()   'rester preuertos cuando da error de impresora apagadas
            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If
        Else
            PFNerror = False
        End If
        BIO_Checkflagf21()
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If
        Try
            '******************************************************************
            '   puertos abiertos y comunicacion OK EJECUTA CODIGO CORRESPONDIENTE
            '******************************************************************
            Dim Lon As Integer = 48
            Dim i As Integer, NumLin5 As Short
            ' Unlike the invoice, empty name and ID values are replaced with "No Aplica", so both
            ' header commands are always sent. A failure of either cancels the document at once.
            If clinti = "" Then clinti = "No Aplica"
            If cii = "" Then cii = "No Aplica"
            band = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, 34), 50)
            If Not band Then
                BIO_CancelTR()
                Return False
            End If
            band = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)
            If Not band Then
                BIO_CancelTR()
                Return False
            End If
            If serialprt1 = "" Then serialprt1 = "No Aplica"
            ' A failure of any of the three reference sends only sets PFNerror. The document is
            ' then cancelled at the PFNerror check after the address and contact lines, before any
            ' item.
            band = SendCmdToLast("iF*" & Left(nota1, 15), 50)
            If Not band Then PFNerror = True
            band = SendCmdToLast("iI*" & Left(serialprt1, 32), 50)   ' Serial de la Impresora Fiscal
            If Not band Then PFNerror = True
            ' The reference keeps the first 6 and the last 2 characters of nota2. For example,
            ' "ABCDEFGHIJ" is sent as "ABCDEFIJ", and an 8-character value passes unchanged.
            band = SendCmdToLast("iD*" & Left(nota2, 6) &
                                        Right(nota2, 2), 50) 'Numero de Factura Afectada a la que corresponde la N/C (Documento de Referencia)
            If Not band Then PFNerror = True
            ' 3er Linea 
            'articulos facturados
            If diri <> Nothing Then
                NumLin5 = NumLin5 + 1
                band = SendCmdToLast("i" & Format(NumLin5, "00") & Microsoft.VisualBasic.Left(diri, Lon), 50)
                If diri.Length > Lon Then
                    NumLin5 = NumLin5 + 1
                    band = SendCmdToLast("i" & Format(NumLin5, "00") & Microsoft.VisualBasic.Mid(diri, Lon + 1, Lon), 50)
                End If
            End If
            Dim contp As String = ""
            If tili <> Nothing Then
                contp = contp + "Tlf: " & tili & " "
            End If
            If OperadorDiariodeTurno <> "" Then ' Imprime Estatico Operador
                contp = contp + "Operador: " & OperadorDiariodeTurno
            End If
            If contp <> "" Then
                NumLin5 = NumLin5 + 1
                band = SendCmdToLast("i" & Format(NumLin5, "00") & Microsoft.VisualBasic.Left(contp, Lon), 50)
            End If

            System.Threading.Thread.Sleep(50)
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If
            ' Tax digits, the per-item discount from column 16 and the description prefix follow
            ' the same rules as in the invoice loop.
            For i = 0 To Grid1.Rows.Count - 1
                If Grid1.Item(5, i).Value = DevTaxNameSTR(0) Then
                    impuestow = "0"
                ElseIf Grid1.Item(5, i).Value = DevTaxNameSTR(1) Then
                    impuestow = "1"
                ElseIf Grid1.Item(5, i).Value = DevTaxNameSTR(2) Then
                    impuestow = "2"
                ElseIf Grid1.Item(5, i).Value = DevTaxNameSTR(3) Then
                    impuestow = "3"
                ElseIf Grid1.Item(5, i).Value = DevTaxNameSTR(5) Then
                    impuestow = "4"
                Else
                    impuestow = "0"
                End If
                If IsNumeric(Grid1.Item(16, i).Value) Then montreca = Grid1.Item(16, i).Value Else montreca = 0
                'precio del item con descuento
                PrecioItem = Grid1.Item(3, i).Value
                totfila = PrecioItem * CDbl(Grid1.Item(0, i).Value)
                Dim textsl As String = Grid1.Item(2, i).Value
                If Fis1 Then textsl = "|" & Grid1.Item(1, i).Value.ToString() & "|" & Grid1.Item(2, i).Value
                ' Rows with a quantity of zero or less send no item line or per-row discount here,
                ' yet the extra text, lot, warranty and serial lines below still run for them.
                If CDbl(Grid1.Item(0, i).Value) <= 0 Then
                Else
                    Dim mntpar As String = PrecioItem.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    Dim tsql As String = CDbl(Grid1.Item(0, i).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)
                    Dim cadha As String = "G" & sstatus & impuestow & mntpar & "||" & tsql & "||" & Microsoft.VisualBasic.Left(ReemP(textsl), err) 'Descripcion
                    ' Unlike the invoice, this loop resends the item on every round, waiting 20 ms
                    ' between tries, for up to 30 rounds. If all of them fail, the row total is
                    ' left in TotalWorkBs, the status is read and the document is cancelled.
                    Dim ind As Integer = 0
                    ImpInsc = SendCmdToLast(cadha, 50) 'Impresion item
30:                 System.Threading.Thread.Sleep(20)
                    ind = ind + 1
                    If Not ImpInsc Then ImpInsc = SendCmdToLast(cadha, 50)
                    If Not (ImpInsc Or ind = 30) Then GoTo 30
                    If ind >= 30 And ImpInsc = False Then ' verifica envio de lineas de productos
                        TotalWorkBs = totfila
                        BIO_GetReadStatus()
                        BIO_CancelTR() : Return False
                    End If
                End If
                'esto es para darle descuento a un item
                If montreca > 0 And CDbl(Grid1.Item(0, i).Value) > 0 Then
                    Dim ValorRec As String = montreca.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    ImpInsc = SendCmdToLast("GP-*" & ValorRec, 50)
                    System.Threading.Thread.Sleep(50)
                    If Not ImpInsc Then
                        BIO_CancelTR() : Return False
                    End If
                End If
                If Fis3 And textsl.Length > err Then
                    ImpInsc = SendCmdToLast("@" & Mid(textsl, err + 1, err), 50)
                End If
                'Emite Informacion adicional impresion de Series
                If Fis7 And CStr(Grid1.Item(18, i).Value) <> "" And CStr(Grid1.Item(19, i).Value) <> "" Then   ' Mayo 2017
                    Dim ninfo As String = "Lote # " & Grid1.Item(18, i).Value & "-" & Grid1.Item(19, i).Value
                    ImpInsc = SendCmdToLast("@" & Left(ninfo, err), 50)
                End If
                If Fis2 And Grid1.Item(7, i).Value <> Nothing Then  'Emite Informacion Garantia
                    ImpInsc = SendCmdToLast("@ Garantia: " & Microsoft.VisualBasic.Left(Grid1.Item(7, i).Value, err - 11), 50)
                End If
                If Trim(Grid1.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then  'Emite Informacion Seriales
                    Dim seription As String() = Split(Grid1.Item(10, i).Value, "#")
                    Dim a As Integer
                    For a = LBound(seription) To UBound(seription) - 1
                        ImpInsc = SendCmdToLast("@" & Microsoft.VisualBasic.Left("S/N: " & seription(a), err), 50)
                        Thread.Sleep(20)
                    Next
                End If
            Next

            '2 linea 
            ImpInsc = SendCmdToLast("3", 50)
            System.Threading.Thread.Sleep(50)
            ' 4 linea pie de 

            If Not ImpInsc Then
                BIO_CancelTR()
                Return False
            End If

            ' 4 linea final de la impresion generales
            '6 linea 
            If Fis5 Then
                If SIcodigobarra Then
                    '0 MOD CODIGOBARRA
                    Dim cbarra As String = BIO_CodigoBarra(PedNum, "y")
                    If cbarra <> "" Then
                        ImpInsc = SendCmdToLast(cbarra, 50)
                    End If
                End If
            End If
            ' 5 linea Total Factura       'GP-*2000
            If prdes > 0 Then
                Dim ValorDesc As String = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                ImpInsc = SendCmdToLast("GP-*" & ValorDesc, 50) 'Descuento
                System.Threading.Thread.Sleep(50)
                If Not ImpInsc Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            If prRec > 0 Then
                Dim ValorRec As String = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                ImpInsc = SendCmdToLast("GP+*" & ValorRec, 50) ' Recargo
                System.Threading.Thread.Sleep(50)
                If Not ImpInsc Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

            Dim NumLin6 As Short
            ' The credit note prints only mensajeNuevo in its footer, with no dynamic message,
            ' exchange-rate or payment-detail lines.
            If mensajeNuevo.Length > 2 Then
                NumLin6 = NumLin6 + 1
                ImpInsc = SendCmdToLast("i" & Format(NumLin6, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, Lon), 50)
            End If

            ' Payment registration chooses between "109" and BIO_MediosdePagos exactly as in the
            ' invoice, but with 50 ms pauses.
            If Cond_pago Then 'Venta a Credito
                If NmontoIGTF > 0 Then
                    ImpInsc = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    ImpInsc = SendCmdToLast("109", 50)    ' Registra Pago de Contado
                    System.Threading.Thread.Sleep(50)
                End If
            Else
                ImpInsc = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If
            If Not ImpInsc Then
                BIO_CancelTR()
                Return False
            End If
            If VlFlag50 = 1 Then ImpInsc = SendCmdToLast("199", 50)
            If Not ImpInsc Then PFNerror = True
            ' On success the port is closed and True is returned without the 2-second pause the
            ' invoice adds.
            If Not PFNerror Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then BIO_CancelTR()
                Return False
            End If 'Común para la mayor parte de las impresoras
        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False
        End Try
    End Function
#End Region 'hkalnet


#End Region 'Hasar

End Class
