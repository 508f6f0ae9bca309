' Drives a fiscal printer through wrapper calls that return either a short result code ("OK",
' "ER", "NP", "TO") or pipe-separated fields whose first field is that code. A single
' PuertoAbierto flag shared by the open, close and restart methods records whether the port is
' held, and KeepPortFPOpen decides whether a close really happens. RIGFunciones reads the printer
' status into shared buffers and counters (printer date and time, next invoice, credit note and Z
' numbers, serial and RIF), and EPfechaPrinter then compares that stored date with the program's
' date. Non-fiscal printouts (serial sheet, payment receipt, tabular report) each follow the same
' sequence: open a non-fiscal document, send one line per RIGTextoNF call, then close it.
Imports Selvitix.ModMain
Imports Selvitix.PrinterAPIWraper
Imports System.Net.WebRequestMethods

Partial Public Class FiscalPrinters_NetSoft

    Private Const STX As String = "002"
    Private Const ETX As String = "003"
    Private Const SEC As String = "032"
    Private Const SEP As String = "028"

    ''' <summary>
    ''' Cleared by RIG_hojaseriales once a serial sheet has printed; nothing in this class appends
    ''' to it.
    ''' </summary>
    Private SerialesAdd As New System.Text.StringBuilder
    ''' <summary>
    ''' Set True only after an "OK" open reply; open failures, exceptions and RIGCierraPuerto set it
    ''' back to False.
    ''' </summary>
    Private PuertoAbierto As Boolean = False


    ''' <summary>
    ''' Returns True when the port is already held or an open succeeds; any other outcome returns
    ''' False.
    ''' </summary>
    Function RIGOpenPort() As Boolean


        ' An "IP" setting sends the open to RIGOpenPortWifi, which takes its address from
        ' NdataPrintIPFollow rather than from PFpuerto.
        If PFpuerto.ToString = "IP" Then

            Return RIGOpenPortWifi()

        End If

        Dim hXR As String

        Try
            ' PuertoAbierto short-circuits repeated opens while the port is held open.
            If PuertoAbierto = True Then Return True


            ' The reply is a bare status code, not a pipe list, so it is compared directly.
            hXR = OpenPort(PFpuerto.ToString)

            If hXR = "OK" Then PuertoAbierto = True : Return True

            PuertoAbierto = False
            If hXR = "ER" Then

            ElseIf hXR = "NP" Then

                ' An "NP" reply gets exactly one retry; a second reply other than "OK" falls
                ' through to False.
                hXR = OpenPort(PFpuerto.ToString)
                If hXR = "OK" Then

                    PuertoAbierto = True
                    Return True

                End If

            ElseIf hXR = "TO" Then


                ' Exit Function returns the Boolean default, False, so a timeout ends the same way
                ' as the other failures.
                Exit Function
            End If

            Return False


        Catch ex As Exception
            ' Clearing the flag here means the next call tries OpenPort again instead of
            ' short-circuiting.
            PuertoAbierto = False
            Return False
        End Try

    End Function

    Function RIGOpenPortWifi() As Boolean

        Dim IPRigadaFollow As String = NdataPrintIPFollow.ToString

        Dim hXR As String

        Try
            ' A held connection is reused without contacting the printer.
            If PuertoAbierto = True Then Return True

            ' The network connection always uses port "5000".
            hXR = OpenPortWifi(IPRigadaFollow, "5000")

            If hXR = "OK" Then PuertoAbierto = True : Return True


            If hXR = "ER" Then

            ElseIf hXR = "NP" Then

                hXR = OpenPortWifi(IPRigadaFollow, "5000")

                If hXR = "OK" Then PuertoAbierto = True : Return True


            ElseIf hXR = "TO" Then

            End If
            ' Every reply other than "OK", including a failed "NP" retry, ends here.
            PuertoAbierto = False
            Return False


        Catch ex As Exception
            PuertoAbierto = False
            Return False
        End Try

    End Function

    Friend Function RIGCierraPuerto() As Boolean

        ' An exception thrown by ClosePort returns False before PuertoAbierto is cleared, so the
        ' flag keeps its earlier value.
        Try
            ' When KeepPortFPOpen is set, nothing is closed and PuertoAbierto stays True, so the port
            ' is reused across documents.
            If KeepPortFPOpen = True Then Return True

            Dim hXR As String
            hXR = ClosePort()
            ' The flag is cleared whatever ClosePort answers, so the next RIGOpenPort reaches the
            ' driver instead of assuming the port is open.
            PuertoAbierto = False

            If hXR = "OK" Then Return True

            If hXR = "ER" Then

            ElseIf hXR = "NP" Then

            ElseIf hXR = "TO" Then

            End If

            Return False
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Return values are ignored. With KeepPortFPOpen set, the close does nothing and the open
    ''' short-circuits on PuertoAbierto, so the existing connection stays in use.
    ''' </summary>
    Friend Sub RIGiniciaPuerto()

        RIGCierraPuerto()
        RIGOpenPort()

    End Sub


    Friend Sub RIGIniciarPuertosInForze()

        ' Saves the setting and clears it so RIGiniciaPuerto really closes and reopens, then
        ' restores it at 147.
        Dim kep As Boolean = KeepPortFPOpen

        KeepPortFPOpen = False

        RIGiniciaPuerto()

        KeepPortFPOpen = kep


    End Sub

#Region "Ejecución de Reportes fiscales   F"

    Friend Function EPfechaPrinter() As Boolean

        Hoyes.Length = 0
        ' Hoyes is built as ddMMyy from the program date label, the same digit order RIGFunciones
        ' stores in Pfdate, so the two can be compared as strings.
        Hoyes.Append(Format(CDate(EformatTime(My.Forms.Main.LblFecaja.Text)), "dd") & Format(CDate(EformatTime(My.Forms.Main.LblFecaja.Text)), "MM") & Format(CDate(EformatTime(My.Forms.Main.LblFecaja.Text)), "yy")) ' FECHA DE HOY
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))

        Dim checkfuture As Boolean
        ' Pfstr reformats Pfdate as dd/MM/20yy for the message. When Pfdate is empty, Left and Mid
        ' return empty strings and Pfstr becomes "//20".
        Dim Pfstr As String = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/20" & Mid(Pfdate.ToString, 5, 2)

        If Pfdate.ToString = Hoyes.ToString Then

            checkfuture = True
        Else

            ' A "//" prefix therefore means no printer date was read, usually because RIGFunciones
            ' got a non-OK status, so a communication error is shown instead of a date mismatch.
            If Left(Pfstr, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y correctamente conectada!",
                            MsgBoxStyle.Critical, "Error de Comunicación")

            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf &
                   "Impresora fiscal: " & (Pfstr) & vbCrLf &
                   "Fecha de Programa: " & (My.Forms.Main.LblFecaja.Text) & vbCrLf &
                   "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha")
            End If

        End If

        ' Stays False after either message box; only an exact match returns True.
        Return checkfuture

    End Function

#End Region

#Region "Ejecución de Reportes fiscales   F"

    'No manda nada a imprimir y devuelve consolidado de reportes
    'en impresoras fiscales
    Friend Function RIGFunciones(ByVal hp22 As Short) As Boolean

        'hp22 0=Venta 1=>NotasCredito 2=>NotasDebito
        RIGiniciaPuerto()
        Dim hXR As String

        Dim hXR2 As String

        Dim hCantDev As Short = 0

        Dim hval As Short


        ' A reply with fewer fields than the indexes used below raises an exception, which is
        ' shown in a message box and returns False.
        Try
            hXR = GetTheStatus("N")
            Dim SplitVarPFC() As String = Split(hXR, "|")
            If SplitVarPFC(0) = "OK" Then
                Pfdate.Length = 0
                ' Reverses the three digit pairs of field 4. For example "AABBCC" becomes
                ' "CCBBAA", turning the printer's year-month-day order into the ddMMyy order
                ' EPfechaPrinter expects.
                Pfdate.Append((Right(SplitVarPFC(4), 2) & Mid(SplitVarPFC(4), 3, 2) & Left(SplitVarPFC(4), 2)))
                pftime.Length = 0
                pftime.Append(SplitVarPFC(5))


                ' Val yields 0 for empty or non-numeric text, so field 10 "0041" gives 42 and an
                ' empty field gives 1.
                lAZz = Val(SplitVarPFC(10)) + 1

                ' hp22 0 takes the next invoice number from field 8. hp22 1 needs a second status
                ' query ("T") and uses its field 6. Any other value sets the debit number to 1.
                ' NControlft mirrors whichever number was chosen.
                If hp22 = 0 Then
                    NFacturaGeneral = (Val(SplitVarPFC(8)) + 1)
                    NControlft = NFacturaGeneral
                ElseIf hp22 = 1 Then

                    hXR = GetTheStatus("T")
                    Dim SplitDelTicket() As String = Split(hXR, "|")

                    If SplitDelTicket(0) = "OK" Then
                        NCreditoGeneral = (Val(SplitDelTicket(6)) + 1)
                        NControlft = NCreditoGeneral
                    Else
                        Return False

                    End If
                Else
                    NDebitogeneral = 1
                    NControlft = NDebitogeneral
                End If


                ' Serial and RIF are requested only while either buffer is empty, so the extra
                ' query runs once per session.
                If SerialMaquinaN.ToString = "" Or FraudeRif.ToString = "" Then
                    RIGserialPrinter()
                End If

                Return True
            Else

                MsgBox("Mensaje de Error desde la Maquina fiscal (" & SplitVarPFC(0) & ")", MsgBoxStyle.Exclamation, "Mensaje de Maquina " & SplitVarPFC(0))

                ' Emptying the date buffer makes a later EPfechaPrinter call report lost
                ' communication.
                Pfdate.Length = 0
                pftime.Length = 0


                Return False

            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try

    End Function

    Private Function RIGserialPrinter() As Boolean

        Try


            Dim hXR As String
            Dim psi As Boolean = False

            ' Field 1 holds the machine serial and field 2 the RIF, which is trimmed and stripped
            ' of dashes, so " X-1-2 " is stored as "X12".
            hXR = ObtenerSerialyRif()
            Dim SplitVarPFC() As String = Split(hXR, "|")
            If SplitVarPFC(0) = "OK" Then

                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(SplitVarPFC(1))
                FraudeRif.Length = 0
                FraudeRif.Append(Replace(SplitVarPFC(2).Trim, "-", ""))

                psi = True
            End If

            Return psi

        Catch ex As Exception
            Return False
        End Try

    End Function

    'No manda nada a imprimir y devuelve consolidado de reportes
    'en impresoras fiscales
    Friend Function RIGProgramaPrint() As Boolean

        ' Cycles the port first, then only checks that the configuration query ("S") answers "OK";
        ' the returned fields are discarded.
        RIGiniciaPuerto()

        Dim hXR As String

        Try
            hXR = ConsultarConfiguraciones("S")

            Dim SplitVarPFC() As String = Split(hXR, "|")

            If SplitVarPFC(0) = "OK" Then

                Return True

            Else

                Return False

            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    'No manda nada a imprimir y devuelve consolidado de reportes
    'en impresoras fiscales
    Private Function RIGCancelDocFiscal() As Boolean

        Try

            Dim hXR As String
            ' Unlike most callers here, the whole reply is compared with "OK" rather than its
            ' first pipe field.
            hXR = CancelarDoc()

            If hXR = "OK" Then

                Return True
            End If


            Return False

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function RIGCancelDoc() As Boolean

        Try

            Dim hXR As String

            ' Ends the open non-fiscal document with the same call RIGCerrarDNF uses;
            ' RIG_ReciboPago calls it when an exception interrupts printing.
            hXR = CerrarDNFl()

            If hXR = "OK" Then

                Return True

            End If

            Return False

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function RIGAbrirDNF() As Boolean

        ' Every non-fiscal printout starts by cycling the port, so a real reopen happens unless
        ' KeepPortFPOpen is set.
        RIGiniciaPuerto()

        Dim hXR As String

        Try
            hXR = AbrirDNFl()

            Dim SplitVarPFC() As String = Split(hXR, "|")

            If SplitVarPFC(0) = "OK" Then

                Return True
            Else

                Return False
            End If


        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function RIGCerrarDNF() As Boolean

        Try

            Dim hXR As String

            hXR = CerrarDNFl()

            Dim SplitVarPFC() As String = Split(hXR, "|")

            If SplitVarPFC(0) = "OK" Then

                Return True

            Else

                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function RIGTextoNF(ByVal edlinea As String) As Boolean


        Try
            Dim hXR As String

            ' Prints one line. Callers ignore the result, so a rejected line does not stop the
            ' rest of the document.
            hXR = TextoDNFl(edlinea)

            Dim SplitVarPFC() As String = Split(hXR, "|")

            If SplitVarPFC(0) = "OK" Then

                Return True

            Else

                Return False
            End If


        Catch ex As Exception
            Return False
        End Try

    End Function




    Private Function RIG_hojaseriales(Obji As Object, clinti As String, cii As String, isizes As Integer) As Boolean

        ' The grid columns used are 0 (quantity), 2 (description), 7 (warranty) and 10 (serials
        ' separated by "#").
        Dim ODobj As DataGridView
        ODobj = Obji

        If isizes > 70 Then

        Else

        End If


        ' A close is still sent when the open fails, before returning False.
        If (RIGAbrirDNF()) = False Then RIGCerrarDNF() : Return False

        Try

            RIGTextoNF("HOJA DE SERIALES SEGUN FACTURA N. " & NFacturaGeneral)
            RIGTextoNF(" ")
            RIGTextoNF(Left(NombreEmpresa.ToString, 40))
            RIGTextoNF(RifEmpresa.ToString)
            RIGTextoNF(Left(DirEmpresa.ToString, 40))
            RIGTextoNF(" ")

            ' "CLIENTE: " is 9 characters, so 31 name characters fill a 40-character line; the
            ' next line carries characters 32 onward in upper case.
            If clinti <> Nothing Then RIGTextoNF(Left(("CLIENTE: " & Left(clinti, 31)), 40)) 'Cliente
            If clinti <> Nothing AndAlso clinti.Length > 31 Then RIGTextoNF(Mid(UCase(clinti), 32, 40)) 'Cliente
            If cii <> Nothing Then RIGTextoNF(Left(IVApais.ToString & " " & cii, 30) & "") 'RIF del cliente


            RIGTextoNF("----------------------------------------")

            Dim i As Integer
            For i = 0 To ODobj.Rows.Count - 1

                ' Rows with no serial text are skipped entirely, including their item line.
                If Trim(ODobj.Item(10, i).Value) <> "" Then

                    ' CDbl on column 0 throws for non-numeric text, which jumps to the handler
                    ' that closes the document.
                    RIGTextoNF(CDbl(ODobj.Item(0, i).Value) & "  " & ReemP(Left(ODobj.Item(2, i).Value, 30))) 'VENTA

                    Dim SeriData As String = ODobj.Item(10, i).Value
                    Dim GridSer() As String = Split(SeriData, "#")

                    Dim j As Integer
                    ' The loop stops one short of the last element, so text after the final "#" is
                    ' never printed: "A#B#" prints A and B, while "A#B" prints only A.
                    For j = LBound(GridSer) To UBound(GridSer) - 1

                        RIGTextoNF(ReemP(Left((" S/N: " & GridSer(j) & " Gtia: " & ODobj.Item(7, i).Value), 40)))

                    Next

                End If

            Next

            RIGTextoNF("----------------------------------------")

            RIGTextoNF("  Fin de Hoja de Seriales ")

            RIGCerrarDNF()

            SerialesAdd.Length = 0

            Return True

        Catch ex As Exception
            MsgBox("Ocurrió un Error al copiar la factura", MsgBoxStyle.Critical, "Error al imprimir")
            RIGCerrarDNF()
            Return False

        End Try

    End Function


    Friend Function RIG_ReciboPago(detmon As String, alldata As Object, isizes As Short) As Boolean


        If isizes > 70 Then

        Else

        End If

        If (RIGAbrirDNF()) = False Then
            Return False
        End If

        Try

            ' def1 supplies the printed labels and def2 the receipt values. Most lines join label
            ' and value and cut them to isizes characters.
            Dim def1 = New ReciboDatos
            Dim def2 = CType(alldata, ReciboDatosInlude)


            Dim salto = 0
            Dim anular = 0

            ' NreciboX is padded to six digits, so 42 prints as 000042 after the label.
            RIGTextoNF(Left(def1.reciboNro & Format(Val(NreciboX), "000000"), isizes)) 'Numero  de recibo
            RIGTextoNF(Left(def1.nombre, isizes)) 'Nombre
            RIGTextoNF(Left(def2.nombre, isizes)) 'Nombre
            RIGTextoNF(Left(def1.rifCedula & " " & def2.rifCedula, isizes)) 'cedula o rif

            RIGTextoNF(Left(def1.concepto, isizes)) 'concepto
            RIGTextoNF(Left(def2.concepto, isizes)) 'concepto

            RIGTextoNF(Left(def1.fechaEmite & " " & def2.fechaEmite, isizes)) 'Fecha del recibo
            RIGTextoNF(Left(def1.horaEmite & " " & def2.horaEmite, isizes)) 'Hora del recibo

            RIGTextoNF(Left(def1.ambitoDocumento, isizes)) 'Ambito del documento
            RIGTextoNF(Left(def2.ambitoDocumentos, isizes)) 'Ambito de los documentos 

            RIGTextoNF(Left(def1.numeroDocumento, isizes)) 'Numero del Documento (Si procede)
            RIGTextoNF(Left(def2.numeroDocumento, isizes)) 'Lista De Numeros de documentos(Si procede)

            RIGTextoNF(Left(def1.monedaDoc & " " & def2.monedaDoc, isizes)) 'Documentos+moneda
            RIGTextoNF(Left(def1.tasaCambioMoneda & " " & def2.tasaCambioMoneda, isizes)) 'Tasa de Cambio

            ' Optional sections print only when the matching def2 value is non-empty.
            If def2.fechaInicio <> "" Then
                RIGTextoNF(Left(def1.fechaInicio & " " & def2.fechaInicio, isizes)) 'Fecha  inicial
            End If
            If def2.totalDeudaInicial <> "" Then
                RIGTextoNF(Left(def1.totalDeudaInicial & " " & def2.totalDeudaInicial, isizes)) 'Deuda Inicial
            End If

            If def2.totalPagosPrevios <> "" Then
                RIGTextoNF(Left(def1.totalPagosPrevios & " " & def2.totalPagosPrevios, isizes)) 'Total PagosPrevios
            End If


            If def2.totalRecibo <> "" Then
                RIGTextoNF(Left(def1.totalRecibo & " " & def2.totalRecibo, isizes)) 'Total de recibo de pago
            End If

            If def2.totalDeuda <> "" Then
                RIGTextoNF(Left(def1.totalDeuda & " " & def2.totalDeuda, isizes)) 'Deuda se genera si no se pago todo 
            End If

            If def2.listadoPagosCodif <> "" Then

                RIGTextoNF(Left(def1.titulodeMediosPagosCobros, isizes)) 'Titulo 

                ' Payments are separated by " -!>" and their fields by "|". Each field gets a
                ' trailing "-", so "A|B -!>C" prints "A-B-" and "C-".
                Dim UL = Split(def2.listadoPagosCodif, " -!>")

                Dim u As Integer

                For u = 0 To UBound(UL)

                    Dim AD = Split(UL(u), "|")
                    Dim GL As Integer

                    Dim CADY As String = ""

                    For GL = 0 To UBound(AD)

                        CADY = CADY & AD(GL) & "-"

                    Next

                    If CADY <> "" Then
                        RIGTextoNF(Left(CADY, isizes))
                        ' Lines longer than isizes are continued in isizes-wide chunks. With
                        ' isizes 10 and 25 characters, Left prints 1–10, GL=20 prints 11–20 and
                        ' GL=25 prints 21–25. When the length is an exact multiple, both
                        ' conditions hold on the same GL, so the last chunk prints once.
                        If CADY.Length > isizes Then

                            For GL = (isizes + 1) To CADY.Length

                                If GL Mod isizes = 0 Or GL = CADY.Length Then

                                    anular = 1
                                End If

                                If anular = 1 Then

                                    RIGTextoNF(Mid(CADY, ((GL - 1) \ isizes) * isizes + 1, isizes))
                                    anular = 0

                                End If

                            Next

                        End If
                    End If

                Next

            End If


            ' The totals are repeated at the end regardless of whether def2.totalRecibo was empty
            ' earlier.
            RIGTextoNF(Left(def1.totalRecibo, isizes)) 'Monto total de cobros 
            RIGTextoNF(Left(def2.totalRecibo, isizes))

            RIGTextoNF(Left(NombreEmpresa.ToString & " - " & RifEmpresa.ToString, isizes)) 'Razon social de la empresa

            If RIGCerrarDNF() = False Then
                Return False
            End If

            Return True

        Catch ex As Exception
            ' Any exception closes the open document through RIGCancelDoc before returning False.
            RIGCancelDoc()
            Return False
        End Try


    End Function


    Friend Function RIG_PrintCosas(isizes As Short,
                                                HeadersSTR As String, TituloSTR As String,
                                                MatricesDatos() As Integer, MsizesDatos() As Integer, Dblinea As Object) As Boolean


        ' Dblinea must be a DataGridView, or CType throws before any document is opened.
        Dim OdTObj As DataGridView = CType(Dblinea, DataGridView)
        If (RIGAbrirDNF()) = False Then

            Return False

        End If

        Try

            Dim HeadersSPLIT() As String = Split(HeadersSTR, "|")

            RIGTextoNF(Left(TituloSTR, isizes))

            Dim i As Integer

            ' Empty header entries, such as the one produced by a trailing "|", are skipped.
            For i = 0 To UBound(HeadersSPLIT)

                If HeadersSPLIT(i) <> "" Then
                    RIGTextoNF(Left(HeadersSPLIT(i), isizes))
                End If
            Next

            ' MsizesDatos must have at least as many entries as MatricesDatos, or indexing throws
            ' and the handler closes the document.
            Dim tid = UBound(MatricesDatos)
            Dim celdas(tid) As String
            Dim j1 As Integer

            For j1 = 0 To OdTObj.Rows.Count - 1
                Dim k2 As Integer
                Dim lineaTexto As String = ""
                For k2 = 0 To tid
                    ' A width is a percentage of isizes. With isizes 40, width 25 gives 10
                    ' characters, and width 5 gives 2. A width of 0 is raised to 1, but 0.4
                    ' converts to 0, so the cell prints empty.
                    Dim targetL As Integer = MsizesDatos(k2)
                    Dim sc As Integer = MatricesDatos(k2)

                    If targetL = 0 Then
                        targetL = 1
                    End If
                    Dim perc = isizes / 100
                    Dim nt As Integer = targetL * perc

                    Dim esAVMo = True

                    ' Numeric cells are right-aligned by padding on the left, text is left-aligned
                    ' by padding on the right, and each cell is followed by one space.
                    If IsNumeric(OdTObj.Item(sc, j1).Value) Then

                        celdas(k2) = (Right(Space(nt) & OdTObj.Item(sc, j1).Value, nt))

                    Else
                        celdas(k2) = (Left(OdTObj.Item(sc, j1).Value & Space(nt), nt))

                    End If

                    lineaTexto = lineaTexto & celdas(k2) & Space(1)

                Next
                RIGTextoNF(lineaTexto)

            Next

            ' A blank line is printed after the rows, before the document is closed.
            RIGTextoNF("   ")

            If (RIGCerrarDNF()) = False Then

                Return False

            End If


            Return True

        Catch ex As Exception
            ' The document is closed on any exception so the printer is not left with a non-fiscal
            ' document open.
            RIGCerrarDNF()
            Return False

        End Try

    End Function

#End Region

End Class
