' Wraps the BemaFI32.dll fiscal-printer functions declared below, turning the DLL's return code of
' 1 into True or False for the rest of the program. Query methods pass space-filled buffers for
' the DLL to fill, then copy the result into shared fields such as NFacturaGeneral, NControlft,
' lAZz, Pfdate, pftime and SerialMaquinaN, which other code reads afterwards. BM_FechaPrinter
' needs a fresh Pfdate, so it calls BM_Fecha first. Report methods send text line by line through
' Bematech_FI_InformeGerencial and finish with Bematech_FI_CierraInformeGerencial, and they close
' the report again in their error handlers. Where a wrapper has a Try block, an exception ends it
' without rethrowing and leaves False or an empty string as the result.
Partial Public Class FiscalPrinters_Bematech
#Region "Bematech printer DLL"
    ' Every function returns 1 when done. String arguments are also buffers that the DLL fills.
    Public Declare Function Bematech_FI_NumeroComprobanteFiscal Lib "BemaFI32.dll" (ByVal numero As String) As Integer
    Public Declare Function Bematech_FI_NumeroCupon Lib "BemaFI32.dll" (ByVal numero As String) As Integer
    Public Declare Function Bematech_FI_NumeroReducciones Lib "BemaFI32.dll" (ByVal numero As String) As Integer
    Public Declare Function Bematech_FI_NumeroSerie Lib "BemaFI32.dll" (ByVal serial As String) As Integer
    Public Declare Function Bematech_FI_FechaHoraImpresora Lib "BemaFI32.dll" (ByVal fecha As String, ByVal hora As String) As Integer
    Public Declare Function Bematech_FI_VersionFirmwareMFD Lib "BemaFI32.dll" (ByVal version As String) As Integer
    ''' <summary>
    ''' Unlike the buffer functions, these two report the printer's ack, st1 and st2 through ByRef
    ''' integers.
    ''' </summary>
    Public Declare Function Bematech_FI_VerificaEstadoImpresora Lib "BemaFI32.dll" (ByRef ack As Integer, ByRef st1 As Integer, ByRef st2 As Integer) As Integer
    Public Declare Function Bematech_FI_RetornoImpresora Lib "BemaFI32.dll" (ByRef ack As Integer, ByRef st1 As Integer, ByRef st2 As Integer) As Integer
    Public Declare Function Bematech_FI_MonitoramentoPapel Lib "BemaFI32.dll" (ByVal lineas As String) As Integer
    Public Declare Function Bematech_FI_AccionaGaveta Lib "BemaFI32.dll" () As Integer
    Public Declare Function Bematech_FI_ImprimeConfiguracionesImpresora Lib "BemaFI32.dll" () As Integer
    Public Declare Function Bematech_FI_ImpresionCintaDetalle Lib "BemaFI32.dll" (ByVal tipo As String, ByVal desde As String, ByVal hasta As String, ByVal usuario As String) As Integer
    Public Declare Function Bematech_FI_LecturaMemoriaFiscalFecha Lib "BemaFI32.dll" (ByVal fecha1 As String, ByVal fecha2 As String) As Integer
    Public Declare Function Bematech_FI_LecturaMemoriaFiscalReduccion Lib "BemaFI32.dll" (ByVal reduccion1 As String, ByVal reduccion2 As String) As Integer
    Public Declare Function Bematech_FI_LecturaX Lib "BemaFI32.dll" () As Integer
    Public Declare Function Bematech_FI_ReduccionZ Lib "BemaFI32.dll" (ByVal fecha As String, ByVal hora As String) As Integer
    Public Declare Function Bematech_FI_InformeGerencial Lib "BemaFI32.dll" (ByVal texto As String) As Integer
    Public Declare Function Bematech_FI_CierraInformeGerencial Lib "BemaFI32.dll" () As Integer
    Public Declare Function Bematech_FI_AbreCupon Lib "BemaFI32.dll" (ByVal rif As String) As Integer
    Public Declare Function Bematech_FI_AbreComprobanteDeVentaEx Lib "BemaFI32.dll" (ByVal rif As String, ByVal nombre As String, ByVal direccion As String) As Integer
    Public Declare Function Bematech_FI_AbreNotaDeCredito Lib "BemaFI32.dll" (ByVal nombre As String, ByVal serial As String, ByVal rif As String, ByVal dia As String, ByVal mes As String, ByVal ano As String, ByVal hora As String, ByVal minuto As String, ByVal segundo As String, ByVal numero As String) As Integer
    ''' <summary>
    ''' decimales is the only numeric argument, so quantities, prices and discounts are passed as
    ''' text.
    ''' </summary>
    Public Declare Function Bematech_FI_VendeArticulo Lib "BemaFI32.dll" (ByVal codigo As String, ByVal descripcion As String, ByVal alicuota As String, ByVal tipoCantidad As String, ByVal cantidad As String, ByVal decimales As Integer, ByVal valorUnitario As String, ByVal tipoDescuento As String, ByVal descuento As String) As Integer
    Public Declare Function Bematech_FI_ExtenderDescripcionArticulo Lib "BemaFI32.dll" (ByVal descripcion As String) As Integer
    Public Declare Function Bematech_FI_IniciaCierreCupon Lib "BemaFI32.dll" (ByVal descuentoRecargo As String, ByVal tipo As String, ByVal valor As String) As Integer
    Public Declare Function Bematech_FI_IniciaCierreCuponIGTF Lib "BemaFI32.dll" (ByVal monto As String) As Integer
    Public Declare Function Bematech_FI_EfectuaFormaPagoDescripcionForma Lib "BemaFI32.dll" (ByVal forma As String, ByVal valor As String, ByVal descripcion As String) As Integer
    Public Declare Function Bematech_FI_FinalizarCierreCupon Lib "BemaFI32.dll" (ByVal mensaje As String) As Integer
    Public Declare Function Bematech_FI_AnulaCupon Lib "BemaFI32.dll" () As Integer
    Public Declare Function Bematech_FI_CodigoBarrasEAN13MFD Lib "BemaFI32.dll" (ByVal codigo As String) As Integer
    Public Declare Function Bematech_FI_CodigoBarrasCODE128MFD Lib "BemaFI32.dll" (ByVal codigo As String) As Integer
    Public Declare Function Bematech_FI_CodigoBarrasITFMFD Lib "BemaFI32.dll" (ByVal codigo As String) As Integer
#End Region

    ''' <summary>
    ''' Refreshes the printer date and time, the serial number and lAZz, in that order. BM_Fecha and
    ''' BM_SerialPrinter leave their fields untouched when the DLL call fails, while BM_Zeta sets
    ''' lAZz to 0.
    ''' </summary>
    Public Function BM_Funciones() As Boolean

        BM_Fecha()
        BM_SerialPrinter()
        BM_Zeta()

    End Function

    ''' <summary>
    ''' Reads the fiscal receipt counter into a six-character buffer and stores it in both
    ''' NFacturaGeneral and NControlft. For example, a buffer of "000153" gives 153 through Val. On
    ''' failure only NFacturaGeneral is set to 0 and NControlft keeps its old value. An exception
    ''' leaves both untouched and returns the default False.
    ''' </summary>
    Public Function BM_NumeroFCT() As Boolean
        Dim iRetorno As Integer
        Dim icupon As String = Space(6)

        Try
            iRetorno = Bematech_FI_NumeroComprobanteFiscal(icupon)
            If iRetorno = 1 Then
                NFacturaGeneral = Val(icupon)
                NControlft = NFacturaGeneral
                BM_NumeroFCT = True
            Else
                NFacturaGeneral = 0
                BM_NumeroFCT = False
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' The DLL's ack, st1 and st2 come back in valor3, valor1 and valor2, matching the declaration
    ''' order. The result is True only when the call returns 1.
    ''' </summary>
    Public Function BM_VerificaPrinterStatus() As Boolean
        Try
            Dim valor1 As Integer = 0
            Dim valor2 As Integer = 0
            Dim valor3 As Integer = 0
            Dim iRetorno As Integer

            iRetorno = Bematech_FI_VerificaEstadoImpresora(valor3, valor1, valor2)
            If iRetorno = 1 Then
                BM_VerificaPrinterStatus = True
            Else
                valor3 = 0
                ' On failure the ack is reset to 0 and RetornoImpresora is queried with the same
                ' variables, but the result stays False whatever that call returns.
                iRetorno = Bematech_FI_RetornoImpresora(valor3, valor1, valor2)

                BM_VerificaPrinterStatus = False
            End If

        Catch ex As Exception
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Reads the same fiscal receipt counter as BM_NumeroFCT but stores it in NCreditoGeneral and
    ''' NControlft. On failure only NCreditoGeneral is zeroed.
    ''' </summary>
    Public Function BM_NumeroNC() As Boolean
        Dim iRetorno As Integer
        Dim icupon As String = Space(6)
        Try
            iRetorno = Bematech_FI_NumeroComprobanteFiscal(icupon)
            If iRetorno = 1 Then
                NCreditoGeneral = Val(icupon)
                NControlft = NCreditoGeneral
                BM_NumeroNC = True
            Else
                NCreditoGeneral = 0
                BM_NumeroNC = False
            End If
        Catch ex As Exception
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Sets lAZz to the reduction count reported by the DLL plus one, so "000041" gives 42. A
    ''' failed call sets it to 0. An exception shows a message box and returns the default False.
    ''' </summary>
    Public Function BM_Zeta() As Boolean
        Dim iRetorno As Integer
        Dim iCupon As String = Space(6)
        Try
            iRetorno = Bematech_FI_NumeroReducciones(iCupon)
            If iRetorno = 1 Then
                lAZz = Val(iCupon) + 1
                BM_Zeta = True
            Else
                lAZz = 0
                BM_Zeta = False
            End If
        Catch ex As Exception
            MsgBox("Error al localizar el reporte Zeta", MsgBoxStyle.Critical, Title:="Imposible find Z")
        End Try
    End Function

    ''' <summary>
    ''' Reads two counters through the same reused buffer, but only the fiscal receipt number plus
    ''' one goes into the text. For example, "000120" yields "Ultimo Documento Fiscal 121". If
    ''' NumeroCupon fails, the second query is skipped and the text ends right after the label. An
    ''' exception returns "".
    ''' </summary>
    Public Function BM_Secnumbers() As String
        Dim iRetorno As Integer
        Dim icupon As String = Space(6)

        Try
            Dim documentofiscal As String = ""
            Dim ultimodocumentofiscal As String = ""
            iRetorno = Bematech_FI_NumeroCupon(icupon)
            If iRetorno = 1 Then
                ' Val returns a Double, so the sum is converted to text when it is assigned to
                ' these String variables.
                documentofiscal = Val(icupon) + 1
                iRetorno = Bematech_FI_NumeroComprobanteFiscal(icupon)
                If iRetorno = 1 Then
                    ultimodocumentofiscal = Val(icupon) + 1
                End If
            End If
            Dim tmp As String = "Ultimo Documento Fiscal " & ultimodocumentofiscal
            BM_Secnumbers = tmp
        Catch ex As Exception
            BM_Secnumbers = ""

        End Try
    End Function

    ''' <summary>
    ''' Fills six-character date and time buffers. Only on success does it replace the contents of
    ''' the Pfdate and pftime builders. Setting Length to 0 first stops the new value from being
    ''' appended after the old one. BM_FechaPrinter reads Pfdate as six digits, day first.
    ''' </summary>
    Public Sub BM_Fecha()
        Dim Fecha As String = Space(6)
        Dim Hora As String = Space(6)

        Dim iRetorno As Integer = Bematech_FI_FechaHoraImpresora(Fecha, Hora)
        If iRetorno = 1 Then
            Pfdate.Length = 0
            Pfdate.Append(Fecha)
            pftime.Length = 0
            pftime.Append(Hora)
        End If
    End Sub
    ''' <summary>
    ''' Returns the firmware buffer exactly as the DLL filled it, without trimming, or "" when the
    ''' call fails.
    ''' </summary>
    Friend Function BM_Firmware() As String
        Dim version As String = Space(6)
        Dim iRetorno As Integer = Bematech_FI_VersionFirmwareMFD(version)
        If iRetorno <> 1 Then
            version = ""
        End If
        Return version
    End Function

    ''' <summary>
    ''' Compares the printer date held in Pfdate with the date in Main.LblFecaja. It returns True
    ''' only when they match. Otherwise it shows one of two messages and returns the default False.
    ''' </summary>
    Public Function BM_FechaPrinter() As Boolean
        BM_Fecha()
        Hoyes.Length = 0
        ' Hoyes is built as ddMMyy from the label date, so 5 March 2024 becomes "050324", the same
        ' layout that Pfdate is compared in.
        Hoyes.Append(Format(CDate(EformatTime(Main.LblFecaja.Text)), "dd") & Format(CDate(EformatTime(Main.LblFecaja.Text)), "MM") & Format(CDate(EformatTime(Main.LblFecaja.Text)), "yy"))
        AhoraEs.Length = 0
        AhoraEs.Append(CStr(TimeOfDay))
        ' lafecha reformats Pfdate for display, turning "050324" into "05/03/24". When Pfdate is
        ' empty every piece is empty and lafecha is just "//", which the branch below reports as
        ' no communication with the printer.
        Dim lafecha As String = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 2)
        If Pfdate.ToString <> Hoyes.ToString Then
            If Left(lafecha, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" & vbCrLf & "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" & vbCrLf & "Impresora fiscal: " & lafecha & vbCrLf & "Fecha de Programa: " & Main.LblFecaja.Text & vbCrLf & "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha")
            End If
        Else
            BM_FechaPrinter = True
        End If
    End Function

    ''' <summary>
    ''' Reads the serial number into a 15-character buffer and copies it into SerialMaquinaN only on
    ''' success. Failures and exceptions leave the previous value in place.
    ''' </summary>
    Public Sub BM_SerialPrinter()

        Dim iRetorno As Short
        Dim serialnumb As String = Space(15)

        Try
            iRetorno = Bematech_FI_NumeroSerie(serialnumb)
            If iRetorno = 1 Then
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(serialnumb)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Prints a detail tape between two numbers. Every branch sets xtipo to "2", so eltipo does not
    ''' change the call, and usuario is always "1".
    ''' </summary>
    Friend Function BM_Auditoria(desde As String, hasta As String, eltipo As Short) As Boolean
        Dim xtipo As Char
        If eltipo = 1 Then
            xtipo = "2"
        ElseIf eltipo = 2 Then
            xtipo = "2"
        Else
            xtipo = "2"
        End If
        ' Both bounds are normalized to six digits, so "45" becomes "000045". Text that does not
        ' start with a number becomes "000000", because Val returns 0.
        desde = Format(Val(desde), "000000")
        hasta = Format(Val(hasta), "000000")
        Dim iRetorno As Integer = Bematech_FI_ImpresionCintaDetalle(CStr(xtipo), desde, hasta, "1")
        If iRetorno = 1 Then
            BM_Auditoria = True
        Else
            BM_Auditoria = False
        End If
    End Function

    ''' <summary>
    ''' Returns True only when the DLL's AccionaGaveta call returns 1. There is no Try block, so a
    ''' DLL load error reaches the caller.
    ''' </summary>
    Friend Function BM_RJ11() As Boolean
        Dim iRetorno As Integer = Bematech_FI_AccionaGaveta()
        If iRetorno = 1 Then
            BM_RJ11 = True
        Else
            BM_RJ11 = False
        End If
    End Function

    ''' <summary>
    ''' Follows the same pattern for the configuration printout: True only on a return of 1.
    ''' </summary>
    Friend Function BM_ProgramaImprime() As Boolean
        Dim iRetorno As Integer = Bematech_FI_ImprimeConfiguracionesImpresora
        If iRetorno = 1 Then
            BM_ProgramaImprime = True
        Else
            BM_ProgramaImprime = False
        End If
    End Function
    ''' <summary>
    ''' Prints one text block as a complete gerencial report: the text plus CRLF is sent, then the
    ''' report is closed. Only the return of the closing call decides the result.
    ''' </summary>
    Friend Function BM_PrintText(ByVal textTest As String) As Boolean
        Try
            Dim cierre As Short
            Dim X As String

            X = textTest & vbCrLf
            Bematech_FI_InformeGerencial(X)
            cierre = Bematech_FI_CierraInformeGerencial()
            If cierre <> 1 Then
                BM_PrintText = False
                Exit Function
            End If

            BM_PrintText = True

        Catch ex As Exception
            BM_PrintText = False
        Finally

        End Try
    End Function

    ''' <summary>
    ''' Has no As clause, so it returns an Object holding a Boolean. The two dates are passed on
    ''' unchanged, in whatever format the caller supplies.
    ''' </summary>
    Public Function BM_ReportFechas(fecha1 As String, fecha2 As String)
        Dim iRetorno As Integer = Bematech_FI_LecturaMemoriaFiscalFecha(fecha1, fecha2)
        If iRetorno = 1 Then
            BM_ReportFechas = True
        Else
            BM_ReportFechas = False
        End If
    End Function

    ''' <summary>
    ''' Works like BM_ReportFechas but calls the reduction-range reading. The two arguments go to it
    ''' as the first and last reduction, despite their names.
    ''' </summary>
    Public Function BM_Report_NuZeta(fecha1 As String, fecha2 As String)
        Dim iRetorno As Integer = Bematech_FI_LecturaMemoriaFiscalReduccion(fecha1, fecha2)
        If iRetorno = 1 Then
            BM_Report_NuZeta = True
        Else
            BM_Report_NuZeta = False
        End If
    End Function

    '----------------------------- X Reporte
    Public Function BM_CierreX() As Boolean
        ' Runs the DLL's X reading. Any return other than 1, or an exception, gives False.
        Try
            Dim iRetorno As Integer
            iRetorno = Bematech_FI_LecturaX
            If iRetorno = 1 Then
                BM_CierreX = True
            Else
                BM_CierreX = False
            End If
        Catch ex As Exception
            BM_CierreX = False
        End Try
    End Function

    '----------------------------- Z Reporte
    Public Function BM_CierreZ() As Boolean
        ' Runs the Z reduction, passing two empty strings as the date and time arguments. An
        ' exception leaves the default False.
        Try
            Dim iRetorno As Integer
            Dim indice As String = ""
            Dim valor As String = ""

            iRetorno = Bematech_FI_ReduccionZ(indice, valor)
            If iRetorno = 1 Then
                BM_CierreZ = True
            Else
                BM_CierreZ = False
            End If
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Reads the paper monitor into a ten-character buffer. A failed call gives False and a blank
    ''' reply gives True. A numeric reply of 300 or more shows a warning and gives False, while
    ''' lower values give True, so "350" blocks and "120" passes.
    ''' </summary>
    Private Function BM_Papel() As Boolean
        Dim status As String
        Dim iRetorno As Integer
        Dim nivel As Integer

        status = Space(10)
        iRetorno = Bematech_FI_MonitoramentoPapel(status)

        If iRetorno = 1 Then
            ' Comparing a string with Nothing treats Nothing as "", so this tests for a non-blank
            ' reply.
            If Trim(status) <> Nothing Then
                ' A non-numeric reply leaves nivel at 0, which passes the threshold check below.
                If IsNumeric(Trim(status)) Then
                    nivel = Trim(status)
                End If
                If nivel >= 300 Then
                    MsgBox("No hay suficiente papel, por favor reemplaze el papel para continuar")
                    BM_Papel = False
                    Exit Function
                Else
                    BM_Papel = True
                    Exit Function
                End If
            Else
                BM_Papel = True
                Exit Function
            End If
        Else
            BM_Papel = False
            Exit Function
        End If
    End Function

    ''' <summary>
    ''' Cancels the current receipt through the DLL. It returns True only on 1, and an exception
    ''' returns the default False.
    ''' </summary>
    Friend Function BM_AnularCupon() As Boolean
        Try
            Dim iRetorno As Integer
            iRetorno = Bematech_FI_AnulaCupon
            If iRetorno = 1 Then
                BM_AnularCupon = True
            Else
                BM_AnularCupon = False
            End If
        Catch ex As Exception

        End Try
    End Function


    ''' <summary>
    ''' Prints the operator report as one gerencial report. parametros is a "|"-separated list read
    ''' by position: 0 equipment, 1 operator, 2 start, 3 close, 7-9 opening cash, 10-12 cash
    ''' balance, 13-15 reconciliation totals and 19-24 extra income and outflow totals. Each group
    ''' of three is in Mone, Monex1 and Monex2 order. A missing field raises an index error when it
    ''' is reached, which the Catch handles.
    ''' </summary>
    Friend Function BM_Operador(ByVal isizes As Integer, ByVal parametros As String, ByVal objtt1 As DataGridView, ByVal objtt2 As DataGridView) As Boolean

        Dim result As Boolean = False
        Dim sLine As String
        Dim Total1 As Long = 0
        Dim Total1c As Long = 0
        Dim Total1d As Long = 0

        Try
            Dim x() As String
            x = Split(parametros, "|")

            sLine = "INFORME OPERADOR " & x(1) & vbCrLf
            Bematech_FI_InformeGerencial(sLine)
            sLine = "Fecha de Reporte: " & Main.LblFecaja.Text
            Bematech_FI_InformeGerencial(sLine)

            sLine = StrDup(isizes, "-") & vbCrLf
            Bematech_FI_InformeGerencial(sLine)

            sLine = "Equipo: " & x(0) & vbCrLf
            Bematech_FI_InformeGerencial(sLine)
            sLine = "Operador: " & x(1) & vbCrLf
            Bematech_FI_InformeGerencial(sLine)
            sLine = "Inicio: " & x(2) & vbCrLf
            Bematech_FI_InformeGerencial(sLine)
            sLine = "Cierre: " & x(3) & vbCrLf
            Bematech_FI_InformeGerencial(sLine)

            sLine = StrDup(isizes, "-") & vbCrLf
            Bematech_FI_InformeGerencial(sLine)

            sLine = "Fondo de Caja en " & Mone.ToString & " " & x(7) & vbCrLf
            Bematech_FI_InformeGerencial(sLine)
            ' Comparing the text field with 0 converts it to a number, so an empty or non-numeric
            ' field throws and ends in the Catch. Lines for the second and third currencies print
            ' only when their amount is positive.
            If x(8) > 0 Then
                sLine = "Fondo de Caja en " & Monex1.ToString & " " & x(8) & vbCrLf
                Bematech_FI_InformeGerencial(sLine)
            End If
            If x(9) > 0 Then
                sLine = "Fondo de Caja en " & Monex2.ToString & x(9) & vbCrLf
                Bematech_FI_InformeGerencial(sLine)
            End If
            sLine = StrDup(isizes, "-") & vbCrLf
            Bematech_FI_InformeGerencial(sLine)


            sLine = "Saldo Efectivo en " & Mone.ToString & x(10) & vbCrLf
            Bematech_FI_InformeGerencial(sLine)
            If x(11) > 0 Then
                sLine = "Saldo Efectivo en " & Monex1.ToString & " " & x(11) & vbCrLf
                Bematech_FI_InformeGerencial(sLine)
            End If
            If x(12) > 0 Then
                sLine = "Saldo Efectivo en " & Monex2.ToString & x(12) & vbCrLf
                Bematech_FI_InformeGerencial(sLine)
            End If

            ' Column layout: the description is left-justified in isizes-18 characters, then a
            ' space, then the amount right-justified in 17. With isizes 40 that makes 22 + 1 + 17
            ' = 40 characters.
            sLine = Left("Descripción" & Space(isizes), isizes - 18) & " " & Right(Space(17) + "Monto", 17) & vbCrLf
            Bematech_FI_InformeGerencial(sLine)
            sLine = StrDup(isizes, "-") & vbCrLf
            Bematech_FI_InformeGerencial(sLine)

            '-- Ingresos extra
            Dim nf As Integer
            Dim aa As Integer
            ' For each extra-movement row, column 0 is the description and column 1 is printed
            ' before the amount. A positive column 2 prints "(-)" with that amount; otherwise it
            ' prints "(+)" with column 3. Non-numeric cells count as 0.
            nf = objtt1.Rows.Count
            If nf > 0 Then
                For aa = 0 To objtt1.RowCount - 1
                    Dim type1 As Double = 0
                    Dim type2 As Double = 0
                    If IsNumeric(objtt1.Item(2, aa).Value) Then
                        type1 = CDbl(objtt1.Item(2, aa).Value)
                    End If
                    If IsNumeric(objtt1.Item(3, aa).Value) Then
                        type2 = CDbl(objtt1.Item(3, aa).Value)
                    End If
                    Dim operador As String = "(+)"
                    Dim mimonto As String = type1
                    If type1 > 0 Then
                        operador = "(-)"
                        mimonto = type1
                    Else
                        mimonto = type2
                    End If
                    sLine = Left(operador & "" & objtt1.Item(0, aa).Value & Space(isizes), isizes - 18) & " " & Right(Space(17) & objtt1.Item(1, aa).Value & " " & mimonto, 17) & vbCrLf
                    Bematech_FI_InformeGerencial(sLine)
                Next
                ' These totals, and the fields 19-24 they read, are printed only when the first
                ' grid has rows.
                sLine = "Total Ingresos extra en " & Mone.ToString & x(19)
                Bematech_FI_InformeGerencial(sLine)
                If x(20) > 0 Then
                    sLine = "Total Ingresos extra en " & Monex1.ToString & " " & x(20) & vbCrLf
                    Bematech_FI_InformeGerencial(sLine)
                End If
                If x(21) > 0 Then
                    sLine = "Total Ingresos extra en " & Monex2.ToString & x(21) & vbCrLf
                    Bematech_FI_InformeGerencial(sLine)
                End If

                sLine = "Total Salidas extra en " & Mone.ToString & x(22)
                Bematech_FI_InformeGerencial(sLine)
                If x(23) > 0 Then
                    sLine = "Total Salidas extra en " & Monex1.ToString & " " & x(23) & vbCrLf
                    Bematech_FI_InformeGerencial(sLine)
                End If
                If x(24) > 0 Then
                    sLine = "Total Salidas extra en " & Monex2.ToString & x(24) & vbCrLf
                    Bematech_FI_InformeGerencial(sLine)
                End If
            End If

            '-- cuadre de cajas
            Dim nf2 As Integer
            ' Reconciliation rows put column 1 as the description in isizes-15 characters and the
            ' amount right-justified in 14. A positive column 2 prints "(>)" with the value from
            ' column 3; otherwise it prints "(<)" with the value from column 2.
            nf2 = objtt2.Rows.Count
            If nf2 > 0 Then
                For aa = 0 To objtt2.RowCount - 1
                    Dim type1 As Double = 0
                    Dim type2 As Double = 0
                    If IsNumeric(objtt2.Item(2, aa).Value) Then
                        type1 = CDbl(objtt2.Item(2, aa).Value)
                    End If
                    If IsNumeric(objtt2.Item(3, aa).Value) Then
                        type2 = CDbl(objtt2.Item(3, aa).Value)
                    End If
                    Dim operador As String = "(<)"
                    Dim mimonto As String = type1
                    If type1 > 0 Then
                        operador = "(>)"
                        mimonto = type2
                    Else
                        mimonto = type1
                    End If
                    ' Right keeps only the last 14 characters, so a longer amount loses its
                    ' leading characters.
                    sLine = Left(operador & "" & objtt2.Item(1, aa).Value & Space(isizes), isizes - 15) & " " & Right(Space(14) + mimonto, 14) & vbCrLf
                    Bematech_FI_InformeGerencial(sLine)
                Next
                sLine = "Total cuadre Operador " & Mone.ToString & " " & x(13)
                Bematech_FI_InformeGerencial(sLine)
                If x(14) > 0 Then
                    sLine = "Total cuadre Operador " & Monex1.ToString & " " & x(14) & vbCrLf
                    Bematech_FI_InformeGerencial(sLine)
                End If
                If x(15) > 0 Then
                    sLine = "Total cuadre Operador " & Monex2.ToString & " " & x(15) & vbCrLf
                    Bematech_FI_InformeGerencial(sLine)
                End If
            End If

            Dim cierre As Short

            ' Only the return of the closing call decides the result; the calls for individual
            ' lines are not checked.
            cierre = Bematech_FI_CierraInformeGerencial()
            If cierre <> 1 Then
                BM_Operador = False
                Exit Function
            End If

            BM_Operador = True

        Catch ex As Exception
            ' Closing the report in the Catch means a report already opened by earlier lines is
            ' also closed after a failure.
            Bematech_FI_CierraInformeGerencial()
            BM_Operador = False
        Finally

        End Try
    End Function


    ''' <summary>
    ''' Prints a grid as a gerencial report: the title and the non-empty header fields, each cut to
    ''' isizes characters, then one line per row, a blank line and the close call. MatricesDatos
    ''' lists the grid column for each printed field and MsizesDatos gives its width as a percentage
    ''' of isizes, so MsizesDatos needs at least as many entries as MatricesDatos. Dblinea is
    ''' converted before the Try, so an object of the wrong type reaches the caller as an exception.
    ''' </summary>
    Friend Function BM_PrintCosas(ByVal isizes As Short, HeadersSTR As String, TituloSTR As String, MatricesDatos As Integer(), MsizesDatos As Integer(), Dblinea As Object) As Boolean

        Dim xDblinea As DataGridView
        xDblinea = Dblinea
        Dim result As Boolean = False
        Dim sLine As String
        Try
            Dim Headers() As String
            Headers = Split(HeadersSTR, "|")
            Dim i As Integer
            Dim z As Integer
            Dim mb As Integer


            sLine = (Left(TituloSTR, isizes)) & vbCrLf
            Bematech_FI_InformeGerencial(sLine)

            For i = 0 To UBound(Headers) Step 1
                If Headers(i) <> "" Then
                    sLine = (Left(Headers(i), isizes)) & vbCrLf
                    Bematech_FI_InformeGerencial(sLine)
                End If
            Next

            'aki se inicia la impresion de la cosa
            mb = UBound(MatricesDatos)
            ' rsla holds one formatted cell for each entry of MatricesDatos and is reused for
            ' every row.
            Dim rsla(mb) As String

            For z = 0 To xDblinea.Rows.Count - 1 Step +1

                Dim antc As Integer
                Dim cadena1 As String = ""

                For antc = 0 To mb Step +1
                    Dim mSizing As Integer = MsizesDatos(antc)
                    Dim mCasta As Integer = MatricesDatos(antc)
                    ' A width of 0 is raised to 1 percent before it is scaled.
                    If mSizing = 0 Then mSizing = 1

                    Dim multie As Double = isizes / 100
                    ' The width in characters is the percentage times isizes/100, converted to
                    ' Integer: 25 with isizes 48 gives 12, and 10 with isizes 40 gives 4.
                    Dim originS As Integer = (mSizing * multie)
                    Dim bandera As Boolean = True

                    ' Numeric cells are right-justified and other cells left-justified within the
                    ' width. Right and Left cut longer values, and each field is followed by one
                    ' space.
                    If IsNumeric(xDblinea.Item(mCasta, z).Value) Then
                        rsla(antc) = Right(Space(originS) & xDblinea.Item(mCasta, z).Value, originS)
                    Else
                        rsla(antc) = Left(xDblinea.Item(mCasta, z).Value & Space(originS), originS)
                    End If
                    cadena1 = cadena1 & rsla(antc) & Space(1)
                Next
                sLine = cadena1 & vbCrLf
                Bematech_FI_InformeGerencial(sLine)
            Next
            ' A blank line ends the listing before the report is closed.
            sLine = "  " & vbCrLf
            Bematech_FI_InformeGerencial(sLine)
            Dim cierre As Short

            cierre = Bematech_FI_CierraInformeGerencial()
            If cierre <> 1 Then
                BM_PrintCosas = False
                Exit Function
            End If

            BM_PrintCosas = True

        Catch ex As Exception
            Bematech_FI_CierraInformeGerencial()
            BM_PrintCosas = False
        Finally

        End Try
    End Function

End Class
