' Builds two kinds of fiscal documents on a fiscal printer by sending one text command at a time
' through SendCmdToLast, each with 50 as the second argument, and checking its Boolean result.
' Both functions follow the same order: a start and status check, numbered header lines, one item
' command per grid row with optional extra lines, the command "3" that ends the product list, the
' global discount and surcharge, trailer lines, payment, and then BIO_Closeport on success. A
' failed checked step calls BIO_CancelTR and returns False. The shared PFNerror flag holds the
' printer error state between the status reads, these functions and their callers. Rows come from
' a DataGridView passed as Object and are read by fixed column indexes.
Imports System.IO.Ports
Imports System.Threading
Imports System.Drawing.Printing

Partial Public Class FiscalPrinters_TheFactory

    ' SItamPapel as integer  -> 0= FACTURA, 1 = PEDIDO ''

    Friend Function Oki_LegNotaCr(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, nota1 As String, nota2 As String, serialprt1 As String) As Boolean

        ' The grid arrives as Object and is cast here. In this function, header lines use the "i"
        ' prefix with a two-digit number and item lines use the "d" prefix. Both header branches
        ' end with a line that names the affected invoice and the machine serial.
        Dim e As DataGridView
        e = Obji


        ' The start sequence is BIO_Iniciopts, then a status read stored in PFNerror, then
        ' BIO_Checkflagf21. A True status cancels the document before anything is sent.
        BIO_Iniciopts()
        '   **** CONSULTAR  ESTASTUS DE IMPRESORA  ****
        PFNerror = BIO_GetReadStatus()
        '   **** VERIFICAR SI FISCAL ESTA COMO FACTOR DE IVA ****
        BIO_Checkflagf21()
        ' A clean status read clears a flag left from an earlier call.
        System.Threading.Thread.Sleep(10)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Dim R As Boolean

        Dim puniti As Double, Mtot As Double

        ' UltiId numbers header lines and UltiIdMsg numbers trailer lines. Both are Int16 values
        ' that start at zero, so the first line of each group goes out as i01, and Format pads to
        ' two digits, so 3 becomes i03.
        Dim UltiId As Int16
        Dim UltiIdMsg As Int16

        Dim C40 As Integer
        ' C40 is the header line width. C40 - 9 leaves room for the nine characters of "CLIENTE:
        ' ".
        C40 = 40

        Dim Strflag As String
        Strflag = "CONTADO"
        ' Strflag is kept under 40 characters and is read only in the order trailer that is built
        ' when SItamPapel is 1.
        If Cond_pago Then Strflag = Left("CREDITO, Vence: " & FechaVence, 39)

        Dim IdStr1 As String
        IdStr1 = ""

        Try

            ''''''''''''''''' ENVIO DE DATOS DEL CLIENTE A LA FISCAL'''''''''''''''''''''''
            If SItamPapel = 0 Then
                ' Encabezado: 2 lineas   max 40
                If clinti <> Nothing And cii <> Nothing Then

                    ' VB treats a string compared with Nothing as an empty string, so this block
                    ' runs only when both name and ID are non-empty. The ID line joins IDpais and
                    ' cii and is cut to 30 characters. Only the ID line and the first name line
                    ' cancel the document on failure; later header sends keep R without checking
                    ' it.
                    UltiId += 1
                    R = SendCmdToLast("i" & Format(UltiId, "00") & Left(IDpais.ToString & " " & cii, 30), 50)
                    If Not R Then
                        BIO_CancelTR()
                        Return False
                    End If
                    UltiId += 1
                    ' For example, a 45-character name puts its first 31 characters after
                    ' "CLIENTE: " for 40 in all, and the next line carries characters 32 to 45.
                    R = SendCmdToLast("i" & Format(UltiId, "00") & Left("CLIENTE: " & Left(UCase(clinti), C40 - 9), C40), 50)
                    If Not R Then
                        BIO_CancelTR()
                        Return False
                    End If
                    If clinti.Length > C40 - 9 Then
                        UltiId += 1
                        R = SendCmdToLast("i" & Format(UltiId, "00") & Mid(UCase(clinti), C40 - 9 + 1, C40), 50)
                    End If
                    If diri <> Nothing Then
                        Dim d2 As String
                        d2 = diri & " " & tili
                        UltiId += 1
                        R = SendCmdToLast("i" & Format(UltiId, "00") & Left(d2, C40), 50)
                        ' The address and phone are joined. A second line with characters 41 to 80
                        ' goes out only when the text is longer than 40.
                        If d2.Length > C40 And SItamPapel = 0 Then
                            UltiId += 1
                            R = SendCmdToLast("i" & Format(UltiId, "00") & Mid(d2, C40 + 1, C40), 50)
                        End If
                    End If
                End If

                ' These two lines are sent even when client data is missing, in which case they
                ' are numbered i01 and i02. Each is cut to 40 characters.
                UltiId += 1
                R = SendCmdToLast("i" & Format(UltiId, "00") & Left("Fact. Afectada: " & nota1 & " del " & nota2, C40), 50)

                UltiId += 1
                R = SendCmdToLast("i" & Format(UltiId, "00") & Left("Serial Maquina: " & serialprt1, C40), 50)

                'SItamPapel=0 <FACTURA>
            Else

                ' Encabezado: 2 lineas   max 40
                If clinti <> Nothing And cii <> Nothing Then

                    ' When SItamPapel is not 0, the header is shorter. The name never continues on
                    ' a second line, and the joined address and phone are cut to 40 characters
                    ' with no overflow line.
                    UltiId += 1
                    R = SendCmdToLast("i" & Format(UltiId, "00") & Left(IDpais.ToString & " " & cii, 30), 50)
                    If Not R Then
                        BIO_CancelTR()
                        Return False
                    End If
                    UltiId += 1
                    R = SendCmdToLast("i" & Format(UltiId, "00") & Left("CLIENTE: " & Left(UCase(clinti), C40 - 9), C40), 50)
                    If Not R Then
                        BIO_CancelTR()
                        Return False

                    End If
                    If diri <> Nothing Then
                        Dim d2 As String
                        d2 = diri & " " & tili
                        UltiId += 1
                        R = SendCmdToLast("i" & Format(UltiId, "00") & Left(d2, C40), 50)
                    End If

                End If

                ' For example, nota1 "123", nota2 "45" and serial "Z1" give "Fact 123 45 #Z1". The
                ' text is cut to 39 characters.
                IdStr1 = (Left("Fact " & nota1 & " " & nota2 & " #" & serialprt1, 39))

                UltiId += 1
                R = SendCmdToLast("i" & Format(UltiId, "00") & Left(IdStr1, C40), 50)

            End If

            System.Threading.Thread.Sleep(50)

            ' A True PFNerror at this point cancels the document before any item is sent.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            '''''''''''''''''''''' ENVIO LOS PRODUCTOS A LA FISCAL '''''''''''''''''''''''''
            Dim maxdiz As Integer
            ' maxdiz limits each description chunk to 39 characters in both the item line and the
            ' "@" lines.
            maxdiz = 39
            Dim i1 = 0
            Dim Txiva As Char
            Dim descri As String
            Dim frecargo As Double
            For i1 = 0 To e.Rows.Count - 1 Step 1

                ' Column 5 holds the tax name. It is compared with DevTaxNameSTR entries 0 to 5 to
                ' pick the one-character tax code for the "d" command. Entries 1, 2 and 3 give
                ' "1", "2" and "3"; entries 0, 4 and 5, and any unmatched name, give "0".
                If e.Item(5, i1).Value = DevTaxNameSTR(0) Then
                    Txiva = "0"
                ElseIf e.Item(5, i1).Value = DevTaxNameSTR(1) Then
                    Txiva = "1"
                ElseIf e.Item(5, i1).Value = DevTaxNameSTR(2) Then
                    Txiva = "2"
                ElseIf e.Item(5, i1).Value = DevTaxNameSTR(3) Then
                    Txiva = "3"
                ElseIf e.Item(5, i1).Value = DevTaxNameSTR(4) Then
                    Txiva = "0"
                ElseIf e.Item(5, i1).Value = DevTaxNameSTR(5) Then
                    Txiva = "0"
                Else
                    Txiva = "0"
                End If

                ' PRECIO DE RECARGO '''
                frecargo = 0
                ' Column 16 is used only if it is numeric, so empty or text cells leave the
                ' per-line surcharge at zero.
                If IsNumeric(e.Item(16, i1).Value) Then
                    frecargo = e.Item(16, i1).Value
                End If


                ' The unit price comes from column 3 and the quantity from column 0. Mtot is only
                ' stored in TotalWorkBs when the line fails; for example, 12.5 times 2 gives 25.
                puniti = e.Item(3, i1).Value
                Mtot = puniti * CDbl(e.Item(0, i1).Value)


                descri = e.Item(2, i1).Value
                ' With Fis1 set, the description becomes column 1's value, a hyphen, then column
                ' 2, for example "A7-Bolt".
                If Fis1 Then
                    descri = e.Item(1, i1).Value.ToString & "-" & e.Item(2, i1).Value
                End If

                ' Rows with zero or negative quantity send no item line or discount, but their
                ' continuation and lot lines are still sent.
                If CDbl(e.Item(0, i1).Value) > 0 Then
                    Dim Strpu As String
                    ' The price is formatted with IdBsFormat and stripped of both comma and
                    ' period, so the printer receives digits only, whatever the decimal separator
                    ' of the current culture.
                    Strpu = Replace(Replace(Format(puniti, IdBsFormat), ",", "", 1, -1, vbBinaryCompare), ".", "", 1, -1, vbBinaryCompare)
                    Dim Strcant As String
                    ' For example, a quantity of 2.5 formats as "00002.500" and is sent as
                    ' "00002500". This gives eight digits for any quantity under 100000.
                    Strcant = Replace(Replace(Format(CDbl(e.Item(0, i1).Value), "00000.000"), ",", "", 1, -1, vbBinaryCompare), ".", "", 1, -1, vbBinaryCompare)
                    Dim STRX As String
                    ' The item command is "d", the tax code, the price digits, the quantity
                    ' digits, and then the description passed through ReemP and cut to 39
                    ' characters.
                    STRX = "d" & Txiva & Strpu & Strcant & Left(ReemP(descri), maxdiz)

                    Dim ct As Integer = 0
                    R = SendCmdToLast(STRX, 50)
                    ' A failed send is sent again after each 20 ms pause, up to 30 times, before
                    ' the check below cancels the document.
                    Do
                        System.Threading.Thread.Sleep(20)
                        ct += 1
                        If R = False Then R = SendCmdToLast(STRX, 50)
                    Loop Until R = True Or ct = 30

                    ' After 30 tries, the failing line's total is stored in TotalWorkBs and the
                    ' status is read again with its result discarded. Then the document is
                    ' cancelled.
                    If ct >= 30 And R = False Then
                        TotalWorkBs = Mtot
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False


                    End If

                End If
                ' Proceso de PRECIO DE RECARGO
                If frecargo > 0 And CDbl(e.Item(0, i1).Value) > 0 Then
                    Dim Strpu As String
                    ' Both separators are removed. For example, 5 formats as "05.00" or "05,00"
                    ' and is sent as "0500". Values of 100 or more give three integer digits.
                    Strpu = Format(frecargo, "00.00")
                    ' The per-line surcharge goes right after its item with the "p-" prefix, the
                    ' same prefix the global discount uses below. It is sent only for rows with a
                    ' positive quantity.
                    R = SendCmdToLast("p-" & Replace(Replace(Strpu, ",", "", 1, -1, vbBinaryCompare), ".", "", 1, -1, vbBinaryCompare), 50)

                    System.Threading.Thread.Sleep(50)

                    If R = False Then
                        BIO_CancelTR()
                        Return False
                    End If

                End If


                ' Fin de PRECIO DE RECARGO

                If Fis3 And descri.Length > maxdiz Then
                    ' With Fis3 set, characters 40 to 78 of a long description follow as a "@"
                    ' line. Anything past character 78 is not sent.
                    R = SendCmdToLast("@" & Mid(descri, maxdiz + 1, maxdiz), 50)
                End If
                'Colocado Lote y serial
                If Fis7 And CStr(e.Item(18, i1).Value) <> "" And CStr(e.Item(19, i1).Value) <> "" Then

                    Dim POScad As String

                    ' The lot line needs both column 18 and column 19 to be non-empty; for
                    ' example, "L5" and "S9" print "Lote # L5-S9".
                    POScad = "Lote # " & e.Item(18, i1).Value & "-" & e.Item(19, i1).Value
                    R = SendCmdToLast("@" & Left(POScad, maxdiz), 50)

                End If
            Next i1

            ''Fin  de  envío  de  productos''
            R = SendCmdToLast("3", 50)

            ' Only the result of the closing "3" is checked here. The R values from the "@" lines
            ' of earlier rows have already been overwritten.
            System.Threading.Thread.Sleep(50)
            If R = False Then
                BIO_CancelTR()
                Return False
            End If

            'Descuento   
            If prdes > 0 Then
                Dim Strpu As String
                Strpu = Format(prdes, "00.00")
                ' The global discount and surcharge come after the items are closed. Each uses the
                ' same two-digit format and separator stripping as the per-line surcharge, with
                ' "p-" for prdes and "p+" for prRec, and a failure cancels the document.
                R = SendCmdToLast("p-" & Replace(Replace(Strpu, ",", "", 1, -1, vbBinaryCompare), ".", "", 1, -1, vbBinaryCompare), 50)

                System.Threading.Thread.Sleep(50)

                If R = False Then
                    BIO_CancelTR()
                    Return False
                End If

            End If

            'aumento    
            If prRec > 0 Then
                Dim Strpu As String
                Strpu = Format(prRec, "00.00")
                R = SendCmdToLast("p+" & Replace(Replace(Strpu, ",", "", 1, -1, vbBinaryCompare), ".", "", 1, -1, vbBinaryCompare), 50)

                System.Threading.Thread.Sleep(50)

                If R = False Then
                    BIO_CancelTR()
                    Return False
                End If

            End If


            If SItamPapel = 1 Then
                ' For example, PedNum 77, cash payment and vendor "V01" give "Ped: 77 CONTADO Ven:
                ' V01". A vendor of two characters or fewer is left out.
                IdStr1 = "Ped: " & PedNum & " " & Strflag & " "

                If vendedor.Length > 2 Then
                    IdStr1 += "Ven: " & vendedor
                End If

                UltiIdMsg += 1
                ' Trailer numbering uses UltiIdMsg, so this order line is i01 whatever the header
                ' used.
                R = SendCmdToLast("i" & Format(UltiIdMsg, "00") & Left(IdStr1, C40), 50)
            End If


            'Imprimir mensaje del pedido
            If mensajeNuevo.Length > 2 Then
                ' Ingreso de linea de Encabezado''
                UltiIdMsg += 1
                ' The message line is numbered after the order line when SItamPapel is 1, and is
                ' i01 otherwise. It is cut to 40 characters, and messages of two characters or
                ' fewer are skipped.
                R = SendCmdToLast("i" & Format(UltiIdMsg, "00") & Left(mensajeNuevo, C40), 50)

            End If

            'MEDIOS DE PAGOS
            If Cond_pago = True Then
                'se anula que es igual a credito
                R = SendCmdToLast("109", 50)
                ' On credit, the fixed command "109" is sent instead of payment details, and a
                ' failure cancels the document.
                System.Threading.Thread.Sleep(50)
                If R = False Then
                    BIO_CancelTR()
                    Return False
                End If
            Else
                ' On cash, the amounts go to BIO_MediosdePagos with 0 as its last argument, and a
                ' False result cancels the document.
                If Not BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0) Then
                    BIO_CancelTR()
                    Return False
                End If

            End If

            ' When PFNerror is clear, the port is closed and True is returned. Otherwise a fresh
            ' status read decides whether to cancel, and False is returned either way.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                End If
                Return False
            End If

        Catch ex As Exception
            ' Any exception inside the Try shows a message box, cancels the document and sets
            ' PFNerror so that later calls see the failure.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False

        End Try

    End Function

    ''' <summary>
    ''' Prints an order-based fiscal document from the same grid layout. Compared with
    ''' Oki_LegNotaCr, the client ID and name use the "iR*" and "iS*" commands, and items start with
    ''' a symbol tax code instead of "d". Rows may also add warranty and serial lines, and the
    ''' document may add coupon, barcode, dynamic message and exchange-rate trailer lines.
    ''' </summary>
    Friend Function BIO_280_Legal(det_Pago As String, Obji As Object, MontoApagar As Double, prdes As Double, Tot_Desc As Double, prRec As Double, Tot_Recargo As Double, Cond_pago As Boolean, clinti As String, cii As String, diri As String, tili As String, FechaEmite As String, FechaVence As String, vendedor As String, Transporte As String, CajasBul As String, MontosPagados() As Double, MontosPagadosDet() As String, Mipago1 As Double, mensajeNuevo As String, PedNum As Integer, Optional nota1 As String = "", Optional nota2 As String = "", Optional CuponDesc As String = "") As Boolean

        Dim e As DataGridView
        e = Obji

        Dim puniti As Double, Mtot As Double

        Dim R As Boolean

        Dim UltiId As Int16
        Dim UltiIdMsg As Int16

        Dim C40 As Integer
        C40 = 40

        ' This uses the same start sequence as Oki_LegNotaCr: a True status read cancels the
        ' document before anything is sent.
        BIO_Iniciopts()
        '   **** CONSULTAR  ESTASTUS DE IMPRESORA  ****
        PFNerror = BIO_GetReadStatus()
        '   **** VERIFICAR SI FISCAL ESTA COMO FACTOR DE IVA ****
        BIO_Checkflagf21()
        System.Threading.Thread.Sleep(10)
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try

            Dim C40Enc As Integer
            ' C40Enc is the header width. The name line keeps 27 characters, which is C40Enc - 13.
            C40Enc = 40

            ''''''''''''''''' ENVIO DE DATOS DEL CLIENTE A LA FISCAL'''''''''''''''''''''''
            If clinti <> Nothing And cii <> Nothing Then

                ' Encabezado: 2 lineas   max 40
                R = SendCmdToLast("iR" & "*" & Left(cii, 30), 50)
                If R = False Then
                    BIO_CancelTR()
                    Return False
                End If

                ' For example, a 35-character name sends its first 27 characters on the "iS*"
                ' line, and characters 28 to 35, upper-cased, on an "i00" line. That continuation
                ' always uses number 00 and does not advance UltiId.
                R = SendCmdToLast("iS" & "*" & Left(clinti, C40Enc - 13), 50)
                If R = False Then
                    BIO_CancelTR()
                    Return False
                End If
                If clinti.Length > C40Enc - 13 Then
                    R = SendCmdToLast("i00" & Mid(UCase(clinti), C40Enc - 13 + 1, C40Enc), 50)
                End If

                If diri <> Nothing Then

                    UltiId += 1
                    ' The address takes up to two numbered lines, 80 characters in all, and the
                    ' phone follows with a "Tlf: " prefix. None of these sends cancels the
                    ' document on failure.
                    R = SendCmdToLast("i" & Format(UltiId, "00") & Left(diri, C40Enc), 50)

                    If diri.Length > C40Enc Then
                        UltiId += 1
                        R = SendCmdToLast("i" & Format(UltiId, "00") & Mid(diri, C40Enc + 1, C40Enc), 50)
                    End If
                End If

                If tili <> Nothing Then
                    UltiId += 1
                    R = SendCmdToLast("i" & Format(UltiId, "00") & Left("Tlf: " & tili, C40Enc), 50)


                End If


            End If

            ''''''''''''''''''''''''''''''''''''''''''''''' ENCABEZADO'''''''''''''''''''''''''''''''''
            Dim Det2 As String

            Det2 = ""

            ' For example, PedNum 1234 and vendor "V01" give "Pedido: 1234  Vend: V01". The order
            ' part is at most 19 characters plus two spaces, and the vendor part is at most 21.
            Det2 = (Left("Pedido: " & PedNum, 19) & "  ")

            If vendedor.Length > 2 Then
                Det2 += Left("Vend: " & vendedor, C40Enc - 19)
            End If
            UltiId += 1
            R = SendCmdToLast("i" & Format(UltiId, "00") & Left(Det2, C40Enc), 50)

            Det2 = ""
            If CajasBul <> Nothing Then
                ' The Bultos part is at most 15 characters plus a space and the transport part at
                ' most 24, so together they fit in 40. The Length > 1 test sends the line only
                ' when at least one part was added.
                Det2 = Left("Bultos: " & CajasBul, 15) & " "

            End If
            If Transporte <> "" Then
                Det2 += Left("Transp: " & Transporte, C40Enc - 16)
            End If
            If Det2.Length > 1 Then
                UltiId += 1
                R = SendCmdToLast("i" & Format(UltiId, "00") & Left(Det2, C40Enc), 50)
            End If

            ' While fewer than 9 header lines are numbered, the next number is used to send Det2
            ' again and then for the credit or cash line, both under that same number.
            If UltiId < 9 Then
                UltiId += 1
                R = SendCmdToLast("i" & Format(UltiId, "00") & Left(Det2, C40Enc), 50)
                If Cond_pago = True Then
                    R = SendCmdToLast("i" & Format(UltiId, "00") & Left("VENTA A CREDITO, Vence: " & FechaVence, C40Enc), 50)
                Else

                    R = SendCmdToLast("i" & Format(UltiId, "00") & Left("VENTA DE CONTADO", C40Enc), 50)

                End If
            End If


            System.Threading.Thread.Sleep(50)


            If PFNerror Then
                BIO_CancelTR()
                Return False
            End If

            '''''''''''''''''''''' ENVIO LOS PRODUCTOS A LA FISCAL '''''''''''''''''''''''''
            Dim i1 = 0
            Dim Txiva As Char
            Dim descri As String
            Dim frecargo As Double
            For i1 = 0 To e.Rows.Count - 1 Step 1

                ' Here the tax code is the first character of the item line. Entries 0 and 5, and
                ' any unmatched name, give a space; entry 1 gives "!", entry 2 a double quote, and
                ' entries 3 and 4 give "#".
                If e.Item(5, i1).Value = DevTaxNameSTR(0) Then
                    Txiva = " "
                ElseIf e.Item(5, i1).Value = DevTaxNameSTR(1) Then
                    Txiva = "!"
                ElseIf e.Item(5, i1).Value = DevTaxNameSTR(2) Then
                    Txiva = """"
                ElseIf e.Item(5, i1).Value = DevTaxNameSTR(3) Then
                    Txiva = "#"
                ElseIf e.Item(5, i1).Value = DevTaxNameSTR(4) Then
                    Txiva = "#"
                ElseIf e.Item(5, i1).Value = DevTaxNameSTR(5) Then
                    Txiva = " "
                Else
                    Txiva = " "
                End If

                ' PRECIO DE RECARGO '''
                frecargo = 0
                If IsNumeric(e.Item(16, i1).Value) Then
                    frecargo = e.Item(16, i1).Value
                End If


                puniti = e.Item(3, i1).Value
                Mtot = puniti * CDbl(e.Item(0, i1).Value)


                descri = e.Item(2, i1).Value
                If Fis1 Then
                    descri = e.Item(1, i1).Value.ToString & "-" & e.Item(2, i1).Value
                End If

                ' A row with zero or negative quantity prints only its description as a "@" line
                ' cut to 40 characters. No item or surcharge is sent for it.
                If CDbl(e.Item(0, i1).Value) <= 0 Then
                    R = SendCmdToLast("@" & Left(descri, C40), 50)
                Else
                    Dim Strpu As String
                    Strpu = Replace(Replace(Format(puniti, IdBsFormat), ",", "", 1, -1, vbBinaryCompare), ".", "", 1, -1, vbBinaryCompare)
                    Dim Strcant As String
                    Strcant = Replace(Replace(Format(CDbl(e.Item(0, i1).Value), "00000.000"), ",", "", 1, -1, vbBinaryCompare), ".", "", 1, -1, vbBinaryCompare)
                    Dim STRX As String
                    ' This item command has no "d" prefix and lets the description reach 40
                    ' characters, one more than in Oki_LegNotaCr.
                    STRX = Txiva & Strpu & Strcant & Left(ReemP(descri), C40)

                    Dim ct As Integer = 0
                    R = SendCmdToLast(STRX, 50)
                    ' This uses the same retry rule as Oki_LegNotaCr: up to 30 rounds of 20 ms,
                    ' resending only while R is False. Even a success on the first try waits one
                    ' 20 ms pause.
                    Do
                        System.Threading.Thread.Sleep(20)
                        ct += 1
                        If R = False Then R = SendCmdToLast(STRX, 50)
                    Loop Until R = True Or ct = 30

                    If ct >= 30 And R = False Then
                        TotalWorkBs = Mtot
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False


                    End If

                End If



                ' Proceso de PRECIO DE RECARGO
                If frecargo > 0 And CDbl(e.Item(0, i1).Value) > 0 Then
                    Dim Strpu As String
                    Strpu = Format(frecargo, "00.00")
                    R = SendCmdToLast("p-" & Replace(Replace(Strpu, ",", "", 1, -1, vbBinaryCompare), ".", "", 1, -1, vbBinaryCompare), 50)

                    System.Threading.Thread.Sleep(50)

                    If R = False Then
                        BIO_CancelTR()
                        Return False
                    End If

                End If
                ' Fin de PRECIO DE RECARGO

                If Fis3 And descri.Length > C40 Then
                    R = SendCmdToLast("@" & Mid(descri, C40 + 1, C40), 50)
                End If
                'Colocado Lote y serial
                If Fis7 And CStr(e.Item(18, i1).Value) <> "" And CStr(e.Item(19, i1).Value) <> "" Then

                    Dim POScad As String

                    POScad = "Lote # " & e.Item(18, i1).Value & "-" & e.Item(19, i1).Value
                    R = SendCmdToLast("@" & Left(POScad, C40), 50)


                End If

                ' With Fis2 set and a non-empty column 7, a warranty line adds " Garantia: " and
                ' at most 29 characters of the cell.
                If (Fis2 And e.Item(7, i1).Value <> Nothing) Then
                    R = SendCmdToLast("@" & " Garantia: " & Left(e.Item(7, i1).Value, C40 - 11), 50)
                End If

                'Imprimir Serial
                If Trim(e.Item(10, i1).Value) <> "" And Not PREPARAsERIAL Then


                    Dim ArrSepX() As String
                    ' Serials in column 10 are split on "#", and the loop stops before the last
                    ' piece: "A1#B2#" prints A1 and B2, while "A1#B2" prints only A1. Each serial
                    ' line is followed by a 20 ms pause.
                    ArrSepX = Split(e.Item(10, i1).Value, "#")
                    Dim CuentaArr As Integer
                    For CuentaArr = LBound(ArrSepX) To UBound(ArrSepX) - 1 Step 1


                        R = SendCmdToLast("@" & Left("S/N: " & ArrSepX(CuentaArr), C40), 50)
                        System.Threading.Thread.Sleep(20)

                    Next CuentaArr

                End If


            Next i1

            'CUPON DE DESCUENTO

            If CuponDesc <> "" Then

                Dim CuponArr() As String
                ' The coupon text is split on "|" and pieces 1 and 2 are printed; for example,
                ' "X|10|ABC" gives "*** DCTO 10 - ABC ***". Fewer than three pieces raise an index
                ' exception, which the Catch handles.
                CuponArr = Split(CuponDesc, "|")

                R = SendCmdToLast("@" & Left("*** DCTO " & CuponArr(1) & " - " & CuponArr(2) & " ***", C40), 50)
            End If

            ''Fin  de  envío  de  productos''
            R = SendCmdToLast("3", 50)

            System.Threading.Thread.Sleep(50)
            If R = False Then
                BIO_CancelTR()
                Return False
            End If

            'Codigo de barra del Nro
            If Fis5 Then
                If SIcodigobarra Then
                    Dim SecCodbar As String
                    ' The barcode is sent after the items are closed and before the discounts. It
                    ' goes out only when Fis5 and SIcodigobarra are both set and BIO_CodigoBarra
                    ' returns non-empty text.
                    SecCodbar = BIO_CodigoBarra(PedNum, "y")
                    If SecCodbar <> "" Then
                        R = SendCmdToLast(SecCodbar, 50)
                    End If

                End If

            End If

            'Descuento   
            If prdes > 0 Then
                Dim Strpu As String
                Strpu = Format(prdes, "00.00")
                R = SendCmdToLast("p-" & Replace(Replace(Strpu, ",", "", 1, -1, vbBinaryCompare), ".", "", 1, -1, vbBinaryCompare), 50)

                System.Threading.Thread.Sleep(50)

                If R = False Then
                    BIO_CancelTR()
                    Return False
                End If

            End If

            'aumento    

            If prRec > 0 Then
                Dim Strpu As String
                Strpu = Format(prRec, "00.00")
                R = SendCmdToLast("p+" & Replace(Replace(Strpu, ",", "", 1, -1, vbBinaryCompare), ".", "", 1, -1, vbBinaryCompare), 50)

                System.Threading.Thread.Sleep(50)

                If R = False Then
                    BIO_CancelTR()
                    Return False
                End If

            End If

            'Imprimir mensaje del pedido
            If mensajeNuevo.Length > 2 Then

                ' Ingreso de linea de Encabezado''
                UltiIdMsg += 1
                R = SendCmdToLast("i" & Format(UltiIdMsg, "00") & Left(mensajeNuevo, C40Enc), 50)

            End If

            ' FisMsgDynamic fills up to two trailer lines, with characters 1 to 40 and then 41 to
            ' 80. These are numbered after the order message.
            If FisMsgDynamic.Length > 2 Then
                UltiIdMsg += 1
                R = SendCmdToLast("i" & Format(UltiIdMsg, "00") & Left(FisMsgDynamic.ToString, C40Enc), 50)
                If FisMsgDynamic.Length > C40Enc Then
                    UltiIdMsg += 1
                    R = SendCmdToLast("i" & Format(UltiIdMsg, "00") & Mid(FisMsgDynamic.ToString, C40Enc + 1, C40Enc), 50)
                End If
            End If

            'COLETILLA  DE LA EMPRESA


            If Fis8 Then
                UltiIdMsg += 1
                ' With Fis8 set, the text from ColetillaTasaCambioFiscal for the amount due is cut
                ' to 40 characters. It is the last trailer line before payment.
                R = SendCmdToLast("i" & Format(UltiIdMsg, "00") & Left(ColetillaTasaCambioFiscal(MontoApagar, 0), C40Enc), 50)
            End If


            'MEDIOS DE PAGOS
            If Cond_pago = True Then
                'se anula que es igual a credito
                R = SendCmdToLast("109", 50)
                System.Threading.Thread.Sleep(50)
            Else
                ' As in Oki_LegNotaCr, a failed payment send cancels the document.
                R = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, 0)
                System.Threading.Thread.Sleep(50)
            End If
            If R = False Then
                BIO_CancelTR()
                Return False
            End If

            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
                ' If this status read returns False, no Return runs. The function then ends with
                ' the Boolean default, False, and calls neither BIO_CancelTR nor BIO_Closeport.
                If BIO_GetReadStatus() Then
                    BIO_CancelTR()
                    Return False
                End If
            End If

        Catch ex As Exception
            ' As in Oki_LegNotaCr, any exception shows the message, cancels the document and sets
            ' PFNerror before returning False.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            BIO_CancelTR()
            PFNerror = True
            Return False

        End Try

    End Function

End Class
