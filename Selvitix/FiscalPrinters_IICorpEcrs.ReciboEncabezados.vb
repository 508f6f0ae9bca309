' Drives a fiscal printer through the DTPDfiscal object. It prints non-fiscal documents (a payment
' receipt and a free-text test page), sets the printer's date and time, the lines set through
' ConfigurarLineasEncabezado and ConfigurarLineasCola, and its payment-method slots, and sends the
' payments of a fiscal receipt. The printing methods follow one sequence: QUO_Iniciopts, a
' QUO_GetReadStatus check that calls QUO_CancelTR when it returns True, AbrirDNF, one LineaDNF per
' line, CerrarDNF, then QUO_CerrarPuerto. Because every line call overwrites response, only the
' answer of CerrarDNF decides their result. QUO_AsignarMediosDePago fills the numbered slots that
' QUO_MediosdePagos later pays into, and the barcode and item-code helpers shape strings from the
' class settings SItipCodBar and CodPartfis.
Imports System.Threading

Partial Public Class FiscalPrinters_IICorpEcrs


    ''' <summary>
    ''' Prints a payment receipt as a non-fiscal document. Each label from a new ReciboDatos is
    ''' followed by the matching value from alldata, either on the same line or on the next, and
    ''' every line is cut to isizes characters with Left. Returns True when CerrarDNF answers zero
    ''' or below; on a positive answer the status is read and the result is QUO_StatusErroRCMD
    ''' negated. An exception shows a message box, calls QUO_CancelTR instead of closing the port,
    ''' and returns False.
    ''' </summary>
    Friend Function QUO_ReciboPago(ByVal NroRecibo As Integer, ByVal alldata As Object, ByVal isizes As Short) As Boolean
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then
            QUO_CancelTR()
        End If
        ' A positive carriage width reported by the printer overrides the isizes passed in, so all
        ' truncation below uses the printer's own width.
        Dim iLenT = Quo_AnchoCarro()
        If iLenT > 0 Then
            isizes = iLenT
        End If
        Dim response As Integer
        Try
            response = DTPDfiscal.AbrirDNF()
            Dim gg As ReciboDatos = New ReciboDatos
            ' alldata must hold a ReciboDatosInlude; a value of another type throws
            ' InvalidCastException here, which ends in the Catch block.
            Dim rdata As ReciboDatosInlude = alldata

            ' The receipt number is zero-padded to six digits after its label, so 42 prints as
            ' 000042; a number above 999999 keeps all its digits before Left cuts the line.
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.reciboNro & Format(NroRecibo, "000000"), isizes), 0, 0, 0)

            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.nombre, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(rdata.nombre, isizes), 0, 0, 0)

            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.rifCedula & " " & rdata.rifCedula, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.concepto, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(rdata.concepto, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.fechaEmite & " " & rdata.fechaEmite, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.horaEmite & " " & rdata.horaEmite, isizes), 0, 0, 0)
            '-----------------Documentos
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.ambitoDocumento, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(rdata.ambitoDocumentos, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.numeroDocumento, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(rdata.numeroDocumento, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.monedaDoc & " " & rdata.monedaDoc, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.tasaCambioMoneda & " " & rdata.tasaCambioMoneda, isizes), 0, 0, 0)
            ' These five totals are optional: a line is printed only when its value is neither
            ' empty nor Nothing, so a missing value drops its label too.
            If rdata.fechaInicio <> "" Then
                response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.fechaInicio & " " & rdata.fechaInicio, isizes), 0, 0, 0)
            End If
            If rdata.totalDeudaInicial <> "" Then
                response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.totalDeudaInicial & " " & rdata.totalDeudaInicial, isizes), 0, 0, 0)
            End If
            If rdata.totalPagosPrevios <> "" Then
                response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.totalPagosPrevios & " " & rdata.totalPagosPrevios, isizes), 0, 0, 0)
            End If
            If rdata.totalRecibo <> "" Then
                response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.totalRecibo & " " & rdata.totalRecibo, isizes), 0, 0, 0)
            End If
            If rdata.totalDeuda <> "" Then
                response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.totalDeuda & " " & rdata.totalDeuda, isizes), 0, 0, 0)
            End If
            '----------------------------------------
            Dim i As Integer
            ' listadoPagosCodif holds payment entries separated by " -!>", each with fields
            ' separated by "|". Every field is followed by "-", so an entry "CASH|100" prints as
            ' "CASH-100-". An entry longer than isizes continues on further lines.
            If rdata.listadoPagosCodif <> "" Then
                response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.titulodeMediosPagosCobros, isizes), 0, 0, 0)
                Dim splir_linea As String() = Split(rdata.listadoPagosCodif, " -!>")
                Dim qlin As Integer = UBound(splir_linea)
                For i = 0 To qlin
                    Dim DetalleP As String() = Split(splir_linea(i), "|")
                    Dim f As Integer
                    Dim lcod As String = ""
                    For f = 0 To UBound(DetalleP)
                        lcod = lcod & DetalleP(f) & "-"
                    Next
                    If lcod <> "" Then
                        response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(lcod, isizes), 0, 0, 0)
                        If lcod.Length > isizes Then
                            Dim crecont As Integer
                            Dim creco As Integer
                            Dim posIni As Integer = isizes + 1
                            Dim xx As Integer
                            ' Continuation chunks of isizes characters follow the first printed
                            ' line. Example with isizes 40 and a 100-character lcod: Left prints
                            ' characters 1-40, at xx = 80 Mid prints 41-80, and at xx = 100, the
                            ' last character, Mid prints 81-100.
                            For xx = isizes + 1 To lcod.Length
                                ' crecont counts the characters since the last emitted chunk. A
                                ' chunk is sent after isizes characters or at the final character,
                                ' and posIni advances by isizes each time, so chunks neither
                                ' overlap nor skip text.
                                If crecont = isizes - 1 Or xx = lcod.Length Then
                                    creco = 1
                                    crecont = 0
                                Else
                                    crecont = crecont + 1
                                End If
                                If creco = 1 Then
                                    response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Mid(lcod, posIni, isizes), 0, 0, 0)
                                    posIni = posIni + isizes
                                    creco = 0
                                End If
                            Next
                        End If
                    End If
                Next
            End If


            ' The receipt total is printed again here, with label and value on separate lines and
            ' even when the value is empty, followed by NombreEmpresa and RifEmpresa.
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(gg.totalRecibo, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(rdata.totalRecibo, isizes), 0, 0, 0)
            response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(NombreEmpresa.ToString & " - " & RifEmpresa.ToString, isizes), 0, 0, 0)
            '----
            response = DTPDfiscal.CerrarDNF()
            Dim wError As Boolean = False
            If response > 0 Then
                QUO_GetReadStatus()
                wError = Not QUO_StatusErroRCMD(response)
            Else
                wError = True
            End If
            ' The port is closed on every path that reaches this point, whichever result is
            ' returned.
            QUO_CerrarPuerto()
            Return wError
        Catch ex As Exception
            MsgBox("Ocurrió un Error en documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Prints a test page: the centered company header, a blank line, textTest, and another blank
    ''' line. If AbrirDNF answers with a positive code for which QUO_StatusErroRCMD returns True,
    ''' CerrarDNF is sent at once, but printing continues afterwards. The result follows the same
    ''' rule as in QUO_ReciboPago.
    ''' </summary>
    Friend Function QUO_PrintText(ByVal textTest As String) As Boolean
        QUO_Iniciopts()
        If QUO_GetReadStatus() Then
            QUO_CancelTR()
        End If
        Try
            Dim response As Integer = DTPDfiscal.AbrirDNF()
            If response > 0 Then
                If QUO_StatusErroRCMD(response) Then
                    response = DTPDfiscal.CerrarDNF()
                End If
            End If
            ' The header is centered for 42 columns, not for the width reported by Quo_AnchoCarro.
            Call HeaderDocsPrint(42)
            response = DTPDfiscal.LineaDNF("   ", 0, 0, 0)
            ' A failed first line closes the document and the port, then returns False.
            If response > 0 Then
                response = DTPDfiscal.CerrarDNF()
                QUO_CerrarPuerto()
                Return False
            End If
            ' textTest goes out without Left truncation, unlike the receipt lines.
            response = DTPDfiscal.LineaDNF(textTest, 0, 0, 0)
            response = DTPDfiscal.LineaDNF("     ", 0, 0, 0)
            response = DTPDfiscal.CerrarDNF()
            Dim wError As Boolean = False
            If response > 0 Then
                QUO_GetReadStatus()
                wError = Not QUO_StatusErroRCMD(response)
            Else
                wError = True
            End If
            QUO_CerrarPuerto()
            Return wError
        Catch ex As Exception
            QUO_CancelTR()
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Sets the printer clock from a date and a time string. Unlike the printing methods, it
    ''' neither opens nor closes the port itself. Returns True on a zero answer, otherwise
    ''' QUO_StatusErroRCMD negated.
    ''' </summary>
    Friend Function QUO_CambiarFechaHora(ByVal Cfecha As String, ByVal Chora As String) As Boolean
        ' Only "/" and "-" are stripped from the date; any other separator reaches the printer
        ' unchanged.
        Cfecha = Replace(Cfecha, "/", "")
        Cfecha = Replace(Cfecha, "-", "")
        ' Appending "00" supplies seconds when they are missing: "14:30" becomes "14:3000" and
        ' then "143000". For "14:30:15" the result is "14301500", and Left keeps "143015".
        Chora = Replace(Chora.Trim & "00", ":", "")
        Chora = Microsoft.VisualBasic.Left(Chora, 6)
        Dim response As Integer = DTPDfiscal.ConfigurarFechaHora(Cfecha, Chora)
        If response = 0 Then
            Return True
        Else
            Return Not QUO_StatusErroRCMD(response)
        End If
    End Function


    Friend Function QUO_CambiarEncabezados(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Dim h As Integer = 0
        Dim response As Integer
        response = DTPDfiscal.ConfigurarLineasEncabezado(1, t1, 0, 0, 0)
        h = h + 1
        If response = 0 Then
            response = DTPDfiscal.ConfigurarLineasEncabezado(2, t2, 0, 0, 0)
            h = h + 1
        End If
        If response = 0 Then
            response = DTPDfiscal.ConfigurarLineasEncabezado(3, t3, 0, 0, 0)
            h = h + 1
        End If
        If response = 0 Then
            response = DTPDfiscal.ConfigurarLineasEncabezado(4, t4, 0, 0, 0)
            h = h + 1
        End If
        If response = 0 Then
            response = DTPDfiscal.ConfigurarLineasEncabezado(5, t5, 0, 0, 0)
            h = h + 1
        End If
        If response = 0 Then
            response = DTPDfiscal.ConfigurarLineasEncabezado(6, t6, 0, 0, 0)
            h = h + 1
        End If
        ' h is at least 1 once the first line is sent. The result therefore always comes from
        ' the last response: True when it is zero, False after showing its error.
        If h > 0 Then
            Return Not QUO_StatusErroRCMD(response)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Uses the same stop-at-first-failure chain as QUO_CambiarEncabezados, but through
    ''' ConfigurarLineasCola. The result is again QUO_StatusErroRCMD of the last response, negated.
    ''' </summary>
    Friend Function QUO_CambiarPiedePagina(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String) As Boolean
        Dim h As Integer = 0
        Dim response As Integer
        response = DTPDfiscal.ConfigurarLineasCola(1, t1, 0, 0, 0)
        h = h + 1

        If response = 0 Then
            response = DTPDfiscal.ConfigurarLineasCola(2, t2, 0, 0, 0)
            h = h + 1
        End If
        If response = 0 Then
            response = DTPDfiscal.ConfigurarLineasCola(3, t3, 0, 0, 0)
            h = h + 1
        End If
        If response = 0 Then
            response = DTPDfiscal.ConfigurarLineasCola(4, t4, 0, 0, 0)
            h = h + 1
        End If
        If response = 0 Then
            response = DTPDfiscal.ConfigurarLineasCola(5, t5, 0, 0, 0)
            h = h + 1
        End If
        If response = 0 Then
            response = DTPDfiscal.ConfigurarLineasCola(6, t6, 0, 0, 0)
            h = h + 1
        End If
        If h > 0 Then
            Return Not QUO_StatusErroRCMD(response)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds barcode data as cmd followed by inuma, shaped by SItipCodBar. Type 0 needs a numeric
    ''' inuma zero-padded to 12 digits, so "1234" gives "000000001234". A longer number keeps its
    ''' first 12 digits, and a non-numeric input yields an empty string without cmd. Types 1 to 3
    ''' keep 20 characters and types 4 and 5 keep 120. Any other type returns an empty string.
    ''' </summary>
    Public Function QUO_CodigoBarra(ByVal inuma As String, ByVal cmd As String) As String
        Dim codBar As String = ""
        If SItipCodBar = 0 Then
            If IsNumeric(inuma) Then
                codBar = cmd & Microsoft.VisualBasic.Left(Format(Val(inuma), "000000000000"), 12)
            Else
                codBar = ""
            End If
        ElseIf SItipCodBar = 1 Then
            codBar = cmd & Microsoft.VisualBasic.Left(inuma, 20)
        ElseIf SItipCodBar = 2 Then
            codBar = cmd & Microsoft.VisualBasic.Left(inuma, 20)
        ElseIf SItipCodBar = 3 Then
            codBar = cmd & Microsoft.VisualBasic.Left(inuma, 20)
        ElseIf SItipCodBar = 4 Then
            codBar = cmd & Microsoft.VisualBasic.Left(inuma, 120)
        ElseIf SItipCodBar = 5 Then
            codBar = cmd & Microsoft.VisualBasic.Left(inuma, 120)
        End If

        Return codBar
    End Function

    ''' <summary>
    ''' Builds an item code from ecode according to CodPartfis. Type 2 appends lacant without ","
    ''' and ".", so "1.250,00" adds "125000". Type 3 appends elpedid and elitem. Type 4 adds a
    ''' random number zero-padded to five digits after those, and type 5 appends elitem and a random
    ''' number padded to six digits. Other values return an empty string.
    ''' </summary>
    Private Function PrepareCodeClic(ByVal ecode As String, ByVal lacant As String, ByVal elpedid As String, ByVal elitem As Integer) As String
        Dim instcode As String = ""
        ' Randomize reseeds Rnd from the system timer on each call; the seed feeds the random
        ' suffixes of types 4 and 5.
        Randomize()
        If CodPartfis = 1 Then
            instcode = ecode
        ElseIf CodPartfis = 2 Then
            instcode = ecode & Replace(Replace(lacant, ",", ""), ".", "")
        ElseIf CodPartfis = 3 Then
            instcode = ecode & elpedid & elitem
        ElseIf CodPartfis = 4 Then
            Dim letram1 As String = Format(Val(10000 * Rnd()), "00000")
            instcode = ecode & elpedid & elitem & letram1
        ElseIf CodPartfis = 5 Then
            Dim letram1 As String = Format(Val(100000 * Rnd()), "000000")
            instcode = ecode & elitem & letram1
        End If
        Return instcode
    End Function

    ''' <summary>
    ''' Centers each header text in Isizes columns with (Isizes - length) / 2 leading spaces. With
    ''' Isizes 42, "SENIAT" (6 characters) gets 18 spaces. An odd gap such as 35 gives 17.5, which
    ''' the conversion to Integer rounds to the even 18. The name, address and phone are cut to
    ''' Isizes before they are measured.
    ''' </summary>
    Private Sub HeaderDocsPrint(ByVal Isizes As Integer)
        Dim response As Integer
        response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Space((Isizes - "SENIAT".Length) / 2) & "SENIAT", 0, 0, 0)
        response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Space((Isizes - RifEmpresa.ToString.Length) / 2) & RifEmpresa.ToString, 0, 0, 0)
        response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Space((Isizes - Microsoft.VisualBasic.Left(NombreEmpresa.ToString, Isizes).Length) / 2) & Microsoft.VisualBasic.Left(NombreEmpresa.ToString, Isizes), 0, 0, 0)
        response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Space((Isizes - Microsoft.VisualBasic.Left(DirEmpresa.ToString, Isizes).Length) / 2) & Microsoft.VisualBasic.Left(DirEmpresa.ToString, Isizes), 0, 0, 0)
        response = DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Space((Isizes - Microsoft.VisualBasic.Left(TelEmpresa.ToString, Isizes).Length) / 2) & Microsoft.VisualBasic.Left(TelEmpresa.ToString, Isizes), 0, 0, 0)
        response = DTPDfiscal.LineaDNF(" ", 0, 0, 0)
    End Sub

    ''' <summary>
    ''' Loads payment-method slots 2 to 12 with category texts from Prod_listados. Only the first
    ''' call is checked: a positive answer closes the port and returns False. Later answers do not
    ''' affect the result, which is True. QUO_MediosdePagos pays by these slot numbers; for example,
    ''' credit goes on slot 12, which is labelled here with category 0.
    ''' </summary>
    Public Function QUO_AsignarMediosDePago() As Boolean
        Dim devCategorias As New Prod_listados()
        QUO_Iniciopts()
        Dim response As Integer = DTPDfiscal.ConfigurarFormaPago(2, devCategorias.DevCategoriaMedioPagoSTR(2))
        If response > 0 Then
            QUO_CerrarPuerto()
            Return False
        End If
        response = DTPDfiscal.ConfigurarFormaPago(3, devCategorias.DevCategoriaMedioPagoSTR(3))
        Thread.Sleep(50)
        response = DTPDfiscal.ConfigurarFormaPago(4, devCategorias.DevCategoriaMedioPagoSTR(4))
        Thread.Sleep(50)
        response = DTPDfiscal.ConfigurarFormaPago(5, devCategorias.DevCategoriaMedioPagoSTR(10))
        Thread.Sleep(50)
        response = DTPDfiscal.ConfigurarFormaPago(6, devCategorias.DevCategoriaMedioPagoSTR(6))
        Thread.Sleep(50)
        response = DTPDfiscal.ConfigurarFormaPago(7, devCategorias.DevCategoriaMedioPagoSTR(5))
        Thread.Sleep(50)
        response = DTPDfiscal.ConfigurarFormaPago(8, devCategorias.DevCategoriaMedioPagoSTR(7))
        Thread.Sleep(50)
        response = DTPDfiscal.ConfigurarFormaPago(9, devCategorias.DevCategoriaMedioPagoSTR(4))
        Thread.Sleep(50)
        response = DTPDfiscal.ConfigurarFormaPago(10, devCategorias.DevCategoriaMedioPagoSTR(10))
        Thread.Sleep(50)
        response = DTPDfiscal.ConfigurarFormaPago(11, devCategorias.DevCategoriaMedioPagoSTR(10))
        Thread.Sleep(50)
        response = DTPDfiscal.ConfigurarFormaPago(12, devCategorias.DevCategoriaMedioPagoSTR(0))
        Thread.Sleep(50)
        QUO_CerrarPuerto()
        Return True
    End Function

    ''' <summary>
    ''' Sends the payments of a fiscal receipt and returns 0 or a printer response code. A credit
    ''' sale sends one payment of Mipago on slot 12. Otherwise each positive MontosPagados entry is
    ''' paid on its own slot, and entries 4 and 10 go through PagoDivisaCF as foreign-currency
    ''' payments. In that path both arrays need indexes 0 to 10.
    ''' </summary>
    Private Function QUO_MediosdePagos(ByVal MedioP As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal MontoPagado As Double, ByVal Iscredito As Boolean) As Short
        Dim response As Integer
        Dim lnumcode As Integer
        Dim Foar As New Prod_listados()
        ' Amounts are formatted with at most two decimals, whatever DecTot holds.
        Dim Idecim As Integer = DecTot
        If Idecim > 2 Then
            Idecim = 2
        End If
        If Iscredito Then
            ' Separators are stripped so the amount goes out as digits only; a formatted
            ' "1.234,50" becomes "123450".
            Dim nmontopago2 As String = Replace(Replace(My_Formati(Mipago, Idecim, 0), ",", ""), ".", "")
            lnumcode = 12
            response = DTPDfiscal.PagoCF(0, lnumcode, Foar.DevCategoriaMedioPagoSTR(0), nmontopago2)
        Else
            Dim nmontopago2 As String
            If MontosPagados(0) > 0 Then
                nmontopago2 = Replace(Replace(My_Formati(MontosPagados(0), Idecim, 0), ",", ""), ".", "")
                lnumcode = 0
                response = DTPDfiscal.PagoCF(0, lnumcode, Foar.DevCategoriaMedioPagoSTR(1) & " " & Mone.ToString, nmontopago2)
            End If
            If MontosPagados(1) > 0 Then
                nmontopago2 = Replace(Replace(My_Formati(MontosPagados(1), Idecim, 0), ",", ""), ".", "")
                lnumcode = 2
                response = DTPDfiscal.PagoCF(0, lnumcode, MontosPagadosDet(1), nmontopago2)
            End If
            If MontosPagados(2) > 0 Then
                nmontopago2 = Replace(Replace(My_Formati(MontosPagados(2), Idecim, 0), ",", ""), ".", "")
                lnumcode = 3
                response = DTPDfiscal.PagoCF(0, lnumcode, MontosPagadosDet(2), nmontopago2)
            End If
            If MontosPagados(3) > 0 Then
                nmontopago2 = Replace(Replace(My_Formati(MontosPagados(3), Idecim, 0), ",", ""), ".", "")
                lnumcode = 4
                response = DTPDfiscal.PagoCF(0, lnumcode, Foar.DevCategoriaMedioPagoSTR(4), nmontopago2)
            End If
            If MontosPagados(4) > 0 Then
                lnumcode = 5
                ' The exchange rate for Monex1 is formatted with six decimals and stripped the
                ' same way. PagoDivisaCF then receives the amount, that rate and Monex1.
                Dim valortas As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                Dim nmontopagoo As String = Replace(Replace(My_Formati(MontosPagados(4), Idecim, 0), ",", ""), ".", "")
                Dim nmontopago2d As String = Replace(Replace(My_Formati(valortas, 6, 0), ",", ""), ".", "")
                response = DTPDfiscal.PagoDivisaCF(0, Foar.DevCategoriaMedioPagoSTR(10), nmontopagoo, nmontopago2d, Monex1.ToString, False)
            End If
            If MontosPagados(5) > 0 Then
                nmontopago2 = Replace(Replace(My_Formati(MontosPagados(5), Idecim, 0), ",", ""), ".", "")
                lnumcode = 6
                response = DTPDfiscal.PagoCF(0, lnumcode, MontosPagadosDet(5), nmontopago2)
            End If
            If MontosPagados(6) > 0 Then
                nmontopago2 = Replace(Replace(My_Formati(MontosPagados(6), Idecim, 0), ",", ""), ".", "")
                lnumcode = 7
                response = DTPDfiscal.PagoCF(0, lnumcode, MontosPagadosDet(6), nmontopago2)
            End If
            If MontosPagados(7) > 0 Then
                nmontopago2 = Replace(Replace(My_Formati(MontosPagados(7), Idecim, 0), ",", ""), ".", "")
                lnumcode = 8
                response = DTPDfiscal.PagoCF(0, lnumcode, Foar.DevCategoriaMedioPagoSTR(7) & " " & MontosPagadosDet(7), nmontopago2)
            End If
            If MontosPagados(9) > 0 Then
                nmontopago2 = Replace(Replace(My_Formati(MontosPagados(9), Idecim, 0), ",", ""), ".", "")
                lnumcode = 9
                response = DTPDfiscal.PagoCF(0, lnumcode, MontosPagadosDet(9), nmontopago2)
            End If
            If MontosPagados(10) > 0 Then
                lnumcode = 11
                Dim valortas As Double = DevMonedaValorcambioDeCobroDBL(Monex1.ToString)
                Dim nmontopagoo As String = Replace(Replace(My_Formati(MontosPagados(10), Idecim, 0), ",", ""), ".", "")
                Dim nmontopago2d As String = Replace(Replace(My_Formati(valortas, 6, 0), ",", ""), ".", "")
                response = DTPDfiscal.PagoDivisaCF(0, MontosPagadosDet(10), nmontopagoo, nmontopago2d, Monex1.ToString, False)
            End If
        End If
        Thread.Sleep(50)
        Dim wError As Short = 0
        ' The amount still owed is read from RetornoPagoCF after a 50 ms pause following the last
        ' payment. It is converted with CDbl only when that payment answered 0.
        Dim nmontf As String = DTPDfiscal.RetornoPagoCF.lMontoPorPagar
        ' response holds only the last payment call, so an earlier failure is hidden by a later
        ' success. When no payment was sent, response is still 0.
        If response = 0 Then
            Dim nmontf2 As Double = CDbl(nmontf)
            ' A remaining balance is paid on slot 0 with category 0. The Double is turned back
            ' into a string in the current culture's format, without the separator stripping used
            ' for the other amounts.
            If nmontf2 > 0 Then
                Dim MontoX00 As String = nmontf2
                lnumcode = 0
                response = DTPDfiscal.PagoCF(0, lnumcode, Foar.DevCategoriaMedioPagoSTR(0), MontoX00)
                wError = response
            Else
                wError = 0
                ' When nothing is left to pay, a zero Mipago with a positive MontoPagado triggers
                ' one more payment of MontoPagado on slot 7 under the MedioP label. The response
                ' of that payment becomes the result.
                If Mipago = 0 And MontoPagado > 0 Then
                    Dim nmontopago2 As String = Replace(Replace(My_Formati(MontoPagado, Idecim, 0), ",", ""), ".", "")
                    lnumcode = 7
                    wError = DTPDfiscal.PagoCF(0, lnumcode, MedioP, nmontopago2)
                End If
            End If
        Else
            wError = response
        End If
        ' The result is the response of that closing payment, or 0. When the last payment call
        ' fails, its response is returned and the caller reports it.
        Return wError
    End Function


End Class
