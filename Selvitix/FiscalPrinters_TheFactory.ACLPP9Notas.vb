' Prints credit and debit notes on a serial fiscal printer by sending one command string at a time
' through SendCmdToLast, always with 50 as the second argument. Both functions follow the same
' order: a printer status check, then header commands for client, id and note fields, then free
' lines for address and phone, then one item command per grid row with its optional extra lines.
' After that come the subtotal command "3", then barcode, discount, surcharge, offer message,
' payment and an optional "199". Failures collect in the shared PFNerror field, which the status
' check and later steps both write and which alone decides the returned result. The two functions
' differ in the flag placed in each item command, "C+" or "D+".
Imports System.IO.Ports

Imports System.Threading
Imports System.Data.Sql
Imports MySql.Data.MySqlClient

Imports PrtFiscal_DevPrSeInst

Partial Public Class FiscalPrinters_TheFactory


#Region "Impresora de serial K - Thefactoryhka"



#Region "ACLAS-PP9"


    ''' <summary>
    ''' Returns True only when PFNerror is still False after payment and the optional "199" command.
    ''' Most send failures end the note at once through BIO_CancelTR and return False, but the iF,
    ''' iI and iD header commands, the payment and "199" only set PFNerror.
    ''' </summary>
    Friend Function ACLPP9_LegNotaCr(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean

        ' This cast runs before the Try block, so an Obji that is not a DataGridView throws to the
        ' caller instead of reaching the Catch message box.
        Dim Dg As DataGridView = DirectCast(Obji, DataGridView)

        Dim IDtipotax As Char
        Dim sendOK As Boolean
        Dim PorcIGTFarticulo As Double
        ' Cut length for item descriptions and for every "@" extra line. The warranty text is cut
        ' to 109 characters after its "@ Garantia: " prefix.
        Dim LenDesArt As Integer = 120

        ' Placed right after "G" in each item command. The debit note function uses "D+" here.
        Dim TipoFlagNC As String = "C+"

        '++++++++++++ Si el equipo fiscal esta ocupado no se realizara otra factura----
        BIO_Iniciopts()
        ' A busy status gets one more chance: wait 100 ms, force the ports open again, and read
        ' again. Only the second reading decides PFNerror; a clean first reading clears it.
        If BIO_GetReadStatus() Then
            PFNerror = True

            System.Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()

            If BIO_GetReadStatus() Then
                PFNerror = True
            Else
                PFNerror = False
            End If

        Else
            PFNerror = False
        End If

        ' Runs after the status readings and before PFNerror is tested. Any change it makes to
        ' PFNerror therefore decides whether the note starts.
        BIO_Checkflagf21()

        ' Leaves before any note command is sent.
        If PFNerror Then
            BIO_CancelTR()
            Return False
        End If

        Try
            Dim LenNomCl As Integer
            ' Width of each numbered "i" free line used for address, phone/operator and offer
            ' message.
            LenNomCl = 48

            ' In VB a Nothing string compares equal to "", so a null name is also replaced and the
            ' iS* command never carries an empty value.
            If clinti = "" Then
                clinti = "No Aplica"
            Else

            End If

            If cii = "" Then
                cii = "No Aplica"
            Else

            End If

            ' Client name is cut to 34 characters. Unlike the iF, iI and iD commands below, a
            ' failure here cancels and returns at once.
            sendOK = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, 34), 50)

            If sendOK = False Then
                BIO_CancelTR()
                Return False
            Else

            End If

            ' Id is cut to 30 characters, with the same immediate cancel on failure as the name.
            sendOK = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)

            If sendOK = False Then
                BIO_CancelTR()
                Return False
            Else

            End If

            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            Else

            End If

            ' Failures of this and the next two commands only set PFNerror, so all three are still
            ' sent. The check after the free lines then cancels if any of them failed.
            sendOK = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)

            If sendOK = False Then
                PFNerror = True
            Else

            End If

            sendOK = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)

            If sendOK = False Then
                PFNerror = True
            Else

            End If

            ' Sends the first 6 and the last 2 characters of nota2. "ABCDEFGHIJ" gives "ABCDEFIJ",
            ' while a 4-character "ABCD" overlaps and gives "ABCDCD".
            sendOK = SendCmdToLast("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), 50)

            If sendOK = False Then
                PFNerror = True
            Else

            End If

            '=============================================================================

            Dim nreng As Short
            ' Separate from nreng and starting at zero, so the offer message always lands on line
            ' "01" whatever number of address and phone lines used nreng.
            Dim nrengMsg As Short


            ' An address up to 48 characters takes line "01". A longer one also takes "02" with
            ' characters 49 to 96, and anything past 96 is not sent. A 60-character address gives
            ' 48 on "01" and 12 on "02". The sendOK of these lines is overwritten before it is
            ' ever checked.
            If diri <> Nothing Then
                nreng = nreng + 1
                sendOK = SendCmdToLast("i" & Format(nreng, "00") & Microsoft.VisualBasic.Left(diri, LenNomCl), 50)
                If diri.Length > LenNomCl Then
                    nreng = nreng + 1
                    sendOK = SendCmdToLast("i" & Format(nreng, "00") & Microsoft.VisualBasic.Mid(diri, LenNomCl + 1, LenNomCl), 50)
                End If
            End If

            ' Phone and operator share one line cut at 48 characters, e.g. "Tlf: 123 Operador: X".
            ' Either part is left out when its value is empty.
            Dim StrTelOp As String = ""
            If tili <> Nothing Then
                StrTelOp = StrTelOp + "Tlf: " + tili + " "
            End If

            If OperadorDiariodeTurno <> "" Then
                StrTelOp = StrTelOp + "Operador: " + OperadorDiariodeTurno
            End If

            If StrTelOp <> "" Then
                nreng = nreng + 1
                sendOK = SendCmdToLast("i" & Format(nreng, "00") & Microsoft.VisualBasic.Left(StrTelOp, LenNomCl), 50)
            End If


            System.Threading.Thread.Sleep(50)

            ' PFNerror here reflects only the iF, iI and iD results. The address and phone lines
            ' do not affect it.
            If PFNerror Then
                BIO_CancelTR()
                Return False
            Else

            End If

            For i = 0 To Dg.Rows.Count - 1

                ' Column 5 is matched against DevTaxNameSTR entries 0, 1, 2, 3 and 5, giving codes
                ' "0" to "4". Entry 4 is never compared, and a value matching none of them is sent
                ' as code "0".
                If Dg.Item(5, i).Value = DevTaxNameSTR(0) Then
                    IDtipotax = "0"

                ElseIf Dg.Item(5, i).Value = DevTaxNameSTR(1) Then
                    IDtipotax = "1"

                ElseIf Dg.Item(5, i).Value = DevTaxNameSTR(2) Then
                    IDtipotax = "2"

                ElseIf Dg.Item(5, i).Value = DevTaxNameSTR(3) Then
                    IDtipotax = "3"

                ElseIf Dg.Item(5, i).Value = DevTaxNameSTR(5) Then
                    IDtipotax = "4"
                Else

                    IDtipotax = "0"

                End If

                ' Column 16 is the per-item percentage. A non-numeric cell means no percentage
                ' for this item.
                Dim valDG As Boolean = IsNumeric(Dg.Item(16, i).Value)

                If valDG = True Then
                    PorcIGTFarticulo = CDbl(Dg.Item(16, i).Value)
                Else
                    PorcIGTFarticulo = 0
                End If

                ' Column 3 is sent with two decimals, column 0 with three, always with a dot as
                ' decimal separator, e.g. "12.50".
                Dim CantidadEmp As Double = CDbl(Dg.Item(3, i).Value)

                ' Product of columns 3 and 0, e.g. 12.5 × 2 = 25. It is used only to set
                ' TotalWorkBs when the item command cannot be sent.
                Dim Cantidad As Double = CantidadEmp * CDbl(Dg.Item(0, i).Value)
                Dim DesArt2 As String = Dg.Item(2, i).Value

                ' With Fis1 the description becomes "|" + column 1 + "|" + column 2, and that
                ' whole string is what the 120-character cut and the Fis3 continuation see.
                If Fis1 = True Then
                    DesArt2 = "|" & Dg.Item(1, i).Value.ToString & "|" & Dg.Item(2, i).Value
                Else
                End If

                ' Rows whose column 0 is zero or negative send no item command or percentage. Their
                ' lot, warranty and serial lines are still sent.
                If CDbl(Dg.Item(0, i).Value) <= 0 Then
                Else
                    Dim mistrPr As String
                    Dim mistrCantUni As String
                    mistrPr = CantidadEmp.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    mistrCantUni = CDbl(Dg.Item(0, i).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)

                    ' With tax code "1", column 3 of 12.5 and column 0 of 2, this builds
                    ' "GC+112.50||2.000||" followed by the description passed through ReemP and
                    ' then cut to 120 characters.
                    Dim sCmd As String = "G" & TipoFlagNC & IDtipotax & mistrPr & "||" & mistrCantUni & "||" & Microsoft.VisualBasic.Left(ReemP(DesArt2), LenDesArt)
                    Dim tries As Integer = 0
                    sendOK = SendCmdToLast(sCmd, 50)
                    ' The loop body runs at least once, so even a first-try success waits 20 ms. A
                    ' failing command is resent on each pass, giving at most 31 sends in total
                    ' before tries reaches 30.
                    Do

                        System.Threading.Thread.Sleep(20)
                        If sendOK = False Then sendOK = SendCmdToLast(sCmd, 50)
                        tries += 1
                    Loop Until sendOK = True Or tries = 30

                    ' After 30 failed passes the row's product goes to TotalWorkBs and a status
                    ' reading is taken, with its result discarded, before cancelling.
                    If tries >= 30 And sendOK = False Then
                        TotalWorkBs = Cantidad
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                ' The per-item percentage follows its item as "GP-*", e.g. 3 becomes "GP-*3.00".
                ' It is skipped for rows whose item command was not sent, and its failure cancels
                ' the note.
                If PorcIGTFarticulo > 0 And CDbl(Dg.Item(0, i).Value) > 0 Then
                    Dim STRporcIGTFarticulo As String
                    STRporcIGTFarticulo = PorcIGTFarticulo.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    sendOK = SendCmdToLast("GP-*" & STRporcIGTFarticulo, 50)
                    System.Threading.Thread.Sleep(50)

                    If sendOK = False Then
                        BIO_CancelTR()
                        Return False
                    Else

                    End If
                Else
                End If

                ' With Fis3, description characters 121 to 240 go on one "@" line. This part is
                ' not passed through ReemP, and characters past 240 are not sent.
                If Fis3 = True And DesArt2.Length > LenDesArt Then
                    sendOK = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(DesArt2, LenDesArt + 1, LenDesArt), 50)
                End If

                ' With Fis7, a lot line "Lote # " + column 18 + "-" + column 19 is sent only when
                ' both columns are non-empty.
                If Fis7 = True And CStr(Dg.Item(18, i).Value) <> "" And CStr(Dg.Item(19, i).Value) <> "" Then
                    Dim Lotear As String = "Lote # " & Dg.Item(18, i).Value & "-" & Dg.Item(19, i).Value
                    sendOK = SendCmdToLast("@" & Microsoft.VisualBasic.Left(Lotear, LenDesArt), 50)
                End If

                ' With Fis2, a non-empty column 7 is printed as a warranty line.
                If Fis2 = True And Dg.Item(7, i).Value <> Nothing Then
                    sendOK = SendCmdToLast("@ " & "Garantia: " & Microsoft.VisualBasic.Left(Dg.Item(7, i).Value, LenDesArt - 11), 50)
                End If

                ' Column 10 is split on "#", and the loop stops one piece short of the end. "A#B#"
                ' prints lines for A and B, while "A#B" prints only A. Nothing is printed while
                ' PREPARAsERIAL is True, and the results of these "@" sends do not affect the
                ' outcome.
                If Trim(Dg.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim Arr_seriales As String()
                    Arr_seriales = Split(Dg.Item(10, i).Value, "#")
                    For j = LBound(Arr_seriales) To UBound(Arr_seriales) - 1
                        sendOK = SendCmdToLast("@" & Microsoft.VisualBasic.Left("S/N: " & Arr_seriales(j), LenDesArt), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If

            Next

            ' Item and percentage commands must all come before this. The discount, surcharge and
            ' payment commands are sent only after it succeeds.
            sendOK = SendCmdToLast("3", 50) 'CLOSE SUBTOTAL
            System.Threading.Thread.Sleep(50)

            If sendOK = False Then
                BIO_CancelTR()
                Return False
            Else

            End If

            ' A barcode is sent only when both Fis5 and SIcodigobarra are set and BIO_CodigoBarra
            ' returns a non-empty string for PedNum. A failed barcode send is not checked.
            If Fis5 = True Then
                If SIcodigobarra Then
                    Dim Cod_barTxt As String = BIO_CodigoBarra(PedNum, "y")

                    If Cod_barTxt <> "" Then
                        sendOK = SendCmdToLast(Cod_barTxt, 50)
                    End If
                End If

            End If

            ' The whole-note discount is sent after the subtotal, e.g. 10 becomes "GP-*10.00". A
            ' zero or negative value sends nothing.
            If prdes > 0 Then
                Dim STRprdes As String

                STRprdes = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                sendOK = SendCmdToLast("GP-*" & STRprdes, 50)
                System.Threading.Thread.Sleep(50)

                If sendOK = False Then
                    BIO_CancelTR()
                    Return False
                Else

                End If

            End If

            ' The surcharge uses the same format with "GP+*", e.g. 5 becomes "GP+*5.00".
            If prRec > 0 Then
                Dim STRprRec As String
                STRprRec = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                sendOK = SendCmdToLast("GP+*" & STRprRec, 50)
                System.Threading.Thread.Sleep(50)

                If sendOK = False Then
                    BIO_CancelTR()
                    Return False
                Else

                End If
            End If

            ' Messages of two characters or fewer are skipped. A Nothing message throws on Length
            ' and ends in the Catch block.
            If mensajeNuevo.Length > 2 Then
                'means que tiene mensajes de oferta
                '======================================================
                nrengMsg = nrengMsg + 1
                sendOK = SendCmdToLast("i" & Format(nrengMsg, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, LenNomCl), 50)
            End If


            ' When Cond_pago is True and there is no IGTF amount, the fixed command "109" replaces
            ' the payment breakdown. Every other case passes the amounts to BIO_MediosdePagos.
            If Cond_pago Then

                If NmontoIGTF > 0 Then
                    sendOK = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    sendOK = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(50)
                End If

            Else
                sendOK = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)

            End If

            ' A payment failure does not cancel at this point, so the "199" command is still
            ' attempted before the result is decided.
            If sendOK = False Then
                PFNerror = True
            End If

            '-------------------------------------------------------
            If VlFlag50 = 1 Then
                sendOK = SendCmdToLast("199", 50)
                If sendOK = False Then
                    PFNerror = True
                End If
            End If

            ' Success depends only on PFNerror. A failed payment or closing step sets PFNerror.
            If PFNerror = False Then
                ' BIO_Closeport is called on this success path. None of the False returns in this
                ' function call it.
                BIO_Closeport()
                Return True
            Else
            End If

            ' On failure, BIO_CancelTR is called only when a new status reading returns True.
            If BIO_GetReadStatus() Then
                BIO_CancelTR()
            Else
            End If

            Return False

        Catch ex As Exception
            ' Any exception inside the Try block shows a modal message, which blocks until the
            ' user closes it, before cancelling and setting PFNerror.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")

            BIO_CancelTR()
            PFNerror = True

            Return False

        End Try

    End Function


    ''' <summary>
    ''' Runs the same command sequence as ACLPP9_LegNotaCr, with the same parameters and the same
    ''' rules for success and cancel.
    ''' </summary>
    Friend Function ACLPP9_LegNotaDebito(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean

        Dim Dg As DataGridView = DirectCast(Obji, DataGridView)

        Dim IDtipotax As Char
        Dim sendOK As Boolean
        Dim PorcIGTFarticulo As Double
        Dim LenDesArt As Integer = 120

        ' This flag is the one value that makes each item command a debit line, as in "GD+1...".
        Dim TipoFlagNC As String = "D+"

        '++++++++++++ Si el equipo fiscal esta ocupado no se realizara otra factura----
        BIO_Iniciopts()
        ' A first busy reading leads to a 100 ms wait, a forced reopen of the ports and a second
        ' reading, and only that second reading sets PFNerror.
        If BIO_GetReadStatus() Then
            PFNerror = True

            System.Threading.Thread.Sleep(100)
            BIO_IniciarPuertosInForze()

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
            Dim LenNomCl As Integer
            LenNomCl = 48

            If clinti = "" Then
                clinti = "No Aplica"
            Else

            End If

            If cii = "" Then
                cii = "No Aplica"
            Else

            End If

            ' As in the credit note, the name and id commands cancel at once on failure.
            sendOK = SendCmdToLast("iS*" & Microsoft.VisualBasic.Left(clinti, 34), 50)

            If sendOK = False Then
                BIO_CancelTR()
                Return False
            Else

            End If

            sendOK = SendCmdToLast("iR*" & Microsoft.VisualBasic.Left(cii, 30), 50)

            If sendOK = False Then
                BIO_CancelTR()
                Return False
            Else

            End If

            If serialprt1 = "" Then
                serialprt1 = "No Aplica"
            Else

            End If

            ' These three header results are gathered in PFNerror and tested together after the
            ' free lines.
            sendOK = SendCmdToLast("iF*" & Microsoft.VisualBasic.Left(nota1, 15), 50)

            If sendOK = False Then
                PFNerror = True
            Else

            End If

            sendOK = SendCmdToLast("iI*" & Microsoft.VisualBasic.Left(serialprt1, 32), 50)

            If sendOK = False Then
                PFNerror = True
            Else

            End If

            ' Sends the first 6 characters of nota2 followed by its last 2, which overlap when
            ' nota2 is shorter than 8 characters.
            sendOK = SendCmdToLast("iD*" & Microsoft.VisualBasic.Left(nota2, 6) & Microsoft.VisualBasic.Right(nota2, 2), 50)

            If sendOK = False Then
                PFNerror = True
            Else

            End If

            '=============================================================================

            Dim nreng As Short
            Dim nrengMsg As Short


            ' An address over 48 characters spills onto a second numbered line, and text past 96
            ' characters is dropped.
            If diri <> Nothing Then
                nreng = nreng + 1
                sendOK = SendCmdToLast("i" & Format(nreng, "00") & Microsoft.VisualBasic.Left(diri, LenNomCl), 50)
                If diri.Length > LenNomCl Then
                    nreng = nreng + 1
                    sendOK = SendCmdToLast("i" & Format(nreng, "00") & Microsoft.VisualBasic.Mid(diri, LenNomCl + 1, LenNomCl), 50)
                End If
            End If

            Dim StrTelOp As String = ""
            If tili <> Nothing Then
                StrTelOp = StrTelOp + "Tlf: " + tili + " "
            End If

            If OperadorDiariodeTurno <> "" Then
                StrTelOp = StrTelOp + "Operador: " + OperadorDiariodeTurno
            End If

            If StrTelOp <> "" Then
                nreng = nreng + 1
                sendOK = SendCmdToLast("i" & Format(nreng, "00") & Microsoft.VisualBasic.Left(StrTelOp, LenNomCl), 50)
            End If


            System.Threading.Thread.Sleep(50)

            If PFNerror Then
                BIO_CancelTR()
                Return False
            Else

            End If

            ' The tax code for each row comes from column 5, using the same table and the same "0"
            ' fallback as the credit note.
            For i = 0 To Dg.Rows.Count - 1

                If Dg.Item(5, i).Value = DevTaxNameSTR(0) Then
                    IDtipotax = "0"

                ElseIf Dg.Item(5, i).Value = DevTaxNameSTR(1) Then
                    IDtipotax = "1"

                ElseIf Dg.Item(5, i).Value = DevTaxNameSTR(2) Then
                    IDtipotax = "2"

                ElseIf Dg.Item(5, i).Value = DevTaxNameSTR(3) Then
                    IDtipotax = "3"

                ElseIf Dg.Item(5, i).Value = DevTaxNameSTR(5) Then
                    IDtipotax = "4"
                Else

                    IDtipotax = "0"

                End If

                ' A non-numeric column 16 counts as no per-item percentage.
                Dim valDG As Boolean = IsNumeric(Dg.Item(16, i).Value)

                If valDG = True Then
                    PorcIGTFarticulo = CDbl(Dg.Item(16, i).Value)
                Else
                    PorcIGTFarticulo = 0
                End If

                ' Column 3 is formatted with two decimals and column 0 with three, both using the
                ' invariant culture so the separator is always a dot.
                Dim CantidadEmp As Double = CDbl(Dg.Item(3, i).Value)

                Dim Cantidad As Double = CantidadEmp * CDbl(Dg.Item(0, i).Value)
                Dim DesArt2 As String = Dg.Item(2, i).Value

                If Fis1 = True Then
                    DesArt2 = "|" & Dg.Item(1, i).Value.ToString & "|" & Dg.Item(2, i).Value
                Else
                End If

                ' Rows whose column 0 is zero or negative skip the item and percentage commands
                ' but still send their extra lines.
                If CDbl(Dg.Item(0, i).Value) <= 0 Then
                Else
                    Dim mistrPr As String
                    Dim mistrCantUni As String
                    mistrPr = CantidadEmp.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    mistrCantUni = CDbl(Dg.Item(0, i).Value).ToString("0.000", System.Globalization.CultureInfo.InvariantCulture)

                    ' For example, "GD+012.50||1.000||" followed by the description, for tax code
                    ' "0", column 3 of 12.5 and column 0 of 1.
                    Dim sCmd As String = "G" & TipoFlagNC & IDtipotax & mistrPr & "||" & mistrCantUni & "||" & Microsoft.VisualBasic.Left(ReemP(DesArt2), LenDesArt)
                    Dim tries As Integer = 0
                    sendOK = SendCmdToLast(sCmd, 50)
                    Do

                        System.Threading.Thread.Sleep(20)
                        If sendOK = False Then sendOK = SendCmdToLast(sCmd, 50)
                        tries += 1
                    Loop Until sendOK = True Or tries = 30

                    ' The failure path is reached only after the bounded retry loop above gives
                    ' up, with tries at 30 and sendOK still False.
                    If tries >= 30 And sendOK = False Then
                        TotalWorkBs = Cantidad
                        BIO_GetReadStatus()
                        BIO_CancelTR()
                        Return False
                    End If

                End If

                ' The "GP-*" percentage is tied to the item just sent, so it must come before that
                ' row's "@" lines and before the next item.
                If PorcIGTFarticulo > 0 And CDbl(Dg.Item(0, i).Value) > 0 Then
                    Dim STRporcIGTFarticulo As String
                    STRporcIGTFarticulo = PorcIGTFarticulo.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                    sendOK = SendCmdToLast("GP-*" & STRporcIGTFarticulo, 50)
                    System.Threading.Thread.Sleep(50)

                    If sendOK = False Then
                        BIO_CancelTR()
                        Return False
                    Else

                    End If
                Else
                End If

                If Fis3 = True And DesArt2.Length > LenDesArt Then
                    sendOK = SendCmdToLast("@" & Microsoft.VisualBasic.Mid(DesArt2, LenDesArt + 1, LenDesArt), 50)
                End If

                If Fis7 = True And CStr(Dg.Item(18, i).Value) <> "" And CStr(Dg.Item(19, i).Value) <> "" Then
                    Dim Lotear As String = "Lote # " & Dg.Item(18, i).Value & "-" & Dg.Item(19, i).Value
                    sendOK = SendCmdToLast("@" & Microsoft.VisualBasic.Left(Lotear, LenDesArt), 50)
                End If

                If Fis2 = True And Dg.Item(7, i).Value <> Nothing Then
                    sendOK = SendCmdToLast("@ " & "Garantia: " & Microsoft.VisualBasic.Left(Dg.Item(7, i).Value, LenDesArt - 11), 50)
                End If

                ' Only the pieces before the last "#" become "S/N: " lines, each followed by a 20
                ' ms pause.
                If Trim(Dg.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim Arr_seriales As String()
                    Arr_seriales = Split(Dg.Item(10, i).Value, "#")
                    For j = LBound(Arr_seriales) To UBound(Arr_seriales) - 1
                        sendOK = SendCmdToLast("@" & Microsoft.VisualBasic.Left("S/N: " & Arr_seriales(j), LenDesArt), 50)
                        System.Threading.Thread.Sleep(20)
                    Next
                End If

            Next

            ' Closes the item list. A failure here cancels before any discount, surcharge or
            ' payment is sent.
            sendOK = SendCmdToLast("3", 50) 'CLOSE SUBTOTAL
            System.Threading.Thread.Sleep(50)

            If sendOK = False Then
                BIO_CancelTR()
                Return False
            Else

            End If

            If Fis5 = True Then
                If SIcodigobarra Then
                    Dim Cod_barTxt As String = BIO_CodigoBarra(PedNum, "y")

                    If Cod_barTxt <> "" Then
                        sendOK = SendCmdToLast(Cod_barTxt, 50)
                    End If
                End If

            End If

            ' The discount "GP-*" and the surcharge "GP+*" are sent only for positive values, each
            ' followed by a 50 ms pause.
            If prdes > 0 Then
                Dim STRprdes As String

                STRprdes = prdes.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                sendOK = SendCmdToLast("GP-*" & STRprdes, 50)
                System.Threading.Thread.Sleep(50)

                If sendOK = False Then
                    BIO_CancelTR()
                    Return False
                Else

                End If

            End If

            If prRec > 0 Then
                Dim STRprRec As String
                STRprRec = prRec.ToString("0.00", System.Globalization.CultureInfo.InvariantCulture)
                sendOK = SendCmdToLast("GP+*" & STRprRec, 50)
                System.Threading.Thread.Sleep(50)

                If sendOK = False Then
                    BIO_CancelTR()
                    Return False
                Else

                End If
            End If

            ' The offer message is cut to 48 characters and always uses line number "01".
            If mensajeNuevo.Length > 2 Then
                'means que tiene mensajes de oferta
                '======================================================
                nrengMsg = nrengMsg + 1
                sendOK = SendCmdToLast("i" & Format(nrengMsg, "00") & Microsoft.VisualBasic.Left(mensajeNuevo, LenNomCl), 50)
            End If


            ' "109" is sent only for a Cond_pago note without IGTF. Otherwise BIO_MediosdePagos
            ' receives all the payment amounts.
            If Cond_pago Then

                If NmontoIGTF > 0 Then
                    sendOK = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                    System.Threading.Thread.Sleep(50)
                Else
                    sendOK = SendCmdToLast("109", 50)
                    System.Threading.Thread.Sleep(50)
                End If

            Else
                sendOK = BIO_MediosdePagos(det_Pago, MontosPagados, MontosPagadosDet, Mipago1, MontoApagar, NmontoIGTF)
                System.Threading.Thread.Sleep(50)
            End If

            ' From here on, failures only mark PFNerror, and the final test decides the outcome.
            If sendOK = False Then
                PFNerror = True
            End If

            '-------------------------------------------------------
            If VlFlag50 = 1 Then
                sendOK = SendCmdToLast("199", 50)
                If sendOK = False Then
                    PFNerror = True
                End If
            End If

            ' A True return requires that no earlier step set PFNerror, and includes the header
            ' commands that did not cancel at once.
            If PFNerror = False Then
                BIO_Closeport()
                Return True
            Else
            End If

            If BIO_GetReadStatus() Then
                BIO_CancelTR()
            Else
            End If

            Return False

        Catch ex As Exception
            ' The Catch path always cancels and returns False, whatever step threw.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", vbCritical, "Error al facturar")

            BIO_CancelTR()
            PFNerror = True

            Return False

        End Try

    End Function


#End Region



#End Region

End Class
