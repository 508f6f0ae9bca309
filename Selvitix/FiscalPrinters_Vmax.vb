' Drives a fiscal printer through the VmaxComVe COM component. It issues fiscal invoices and
' credit notes, X and Z reports and fiscal-memory reports, sets the header, footer and clock,
' opens the cash drawer, and prints non-fiscal documents such as order tickets, cash-register
' closing sheets, payment receipts, coupons and invoice copies. Most operations follow the same
' sequence: Vx_Inicia closes and reopens the port, the component call or the open/print/close
' document sequence runs, and Vx_Closeport releases the port. Component calls return unsigned
' codes, and 0 is treated as success. Module-level values such as PFNerror, Pfdate, pftime and the
' document counters carry status and printer data between these methods and the rest of the
' program.
Imports System.Threading
Imports System.Drawing.Printing
Imports System.Text
Imports System.Text.Encoding
Imports System.Runtime.InteropServices.Marshal
Imports System.Threading.Thread

''' <summary>
''' Holds one component instance for the life of the object. Each method reopens the port through
''' Vx_Inicia, which first closes it, so calls must run one at a time and never interleave; a second
''' call would close the port under the first.
''' </summary>
Public Class FiscalPrinters_Vmax
    ''' <summary>
    ''' Single component object shared by every method. Its RetornoMI, RetornoMF, RetornoContadores
    ''' and RetornoAbrirFactura properties are read right after the matching query calls.
    ''' </summary>
    Public VmaxHere As New VmaxComVe.VmaxComClass
    ''----------------------------------------------------------------------------------
    ''----------------------------------------------------------------------------------
    ''----------------------------------------------------------------------------------
    '' Abrir puerto
    ''----------------------------------------------------------------------------------
    ''----------------------------------------------------------------------------------
    ''----------------------------------------------------------------------------------
    Friend Sub Vx_Inicia()
        ' Closing first gives each operation a fresh port, even when an earlier call returned
        ' without closing it.
        Vx_Closeport()
        Vx_OpenPort()
    End Sub
    ''----------------------------------------------------------------------------------
    Friend Function Vx_OpenPort() As Boolean
        ' PFpuerto is read as a three-character prefix followed by the number, so "COM3" gives
        ' "3". A remainder that is not numeric falls back to port 1, and so does a name shorter
        ' than four characters, because Mid then returns an empty string.
        Dim nport2 As String = Mid(ModMain.PFpuerto.ToString, 4)
        If Not IsNumeric(nport2) Then
            nport2 = 1
        End If

        ' AbrirPuerto returns 0 on success. Any other code, or an exception from the component,
        ' yields False. Vx_Inicia ignores this result, so a failed open shows up as a failure code
        ' in the calls that follow.
        Try
            Dim Resout As UInteger
            Resout = VmaxHere.AbrirPuerto(nport2)
            If Resout = 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''----------------------------------------------------------------------------------
    Friend Sub Vx_Closeport()
        ' Errors from closing, such as closing a port that is not open, are swallowed so Vx_Inicia
        ' can call this unconditionally before opening.
        Try
            Dim Resout As UInteger
            Resout = VmaxHere.CerrarPuerto()
        Catch ex As Exception
        End Try
    End Sub
    ''----------------------------------------------------------------------------------
    Friend Function Vx_Funciones(ByVal hp22 As Short) As Boolean
        ' Reads the informative report and refreshes the shared buffers: the printer date and time
        ' (later compared by Vx_fechaPrinter), the serial, and the tax id trimmed and without
        ' dashes. It then derives the next Z number and the next document number from the last one
        ' stored. hp22 picks the counter: 0 for invoices, 1 for credit notes, and any other value
        ' sets the debit-note number to 1. Example: a last open invoice of 41 with hp22 = 0 gives
        ' NFacturaGeneral = 42 and NControlft = 42.
        Try
            Vx_Inicia()
            Dim Resout As UInteger
            Resout = VmaxHere.ObtenerReporteInformativo()
            If Resout = 0 Then
                ' Each StringBuilder is emptied by setting Length to 0 and then appended to, so
                ' other code that holds the same builder sees the new value.
                Pfdate.Length = 0
                Pfdate.Append(VmaxHere.RetornoMI.sFecha) ''-> pfdate
                pftime.Length = 0
                pftime.Append(VmaxHere.RetornoMI.sHora)
                SerialMaquinaN.Length = 0
                SerialMaquinaN.Append(VmaxHere.RetornoMI.sSerial)
                FraudeRif.Length = 0
                FraudeRif.Append(Replace(Trim(VmaxHere.RetornoMI.sRif), "-", ""))
                Resout = VmaxHere.ObtenerReporteMf("")
                ' Val turns the stored counter text into a number before adding one, so a
                ' uiUltNumZ of 15 gives lAZz = 16. Text that does not start with digits counts as
                ' 0 and gives 1.
                lAZz = Val(VmaxHere.RetornoMF.uiUltNumZ) + 1
                Resout = VmaxHere.ObtenerContadores()
                If hp22 = 0 Then
                    NFacturaGeneral = Val(VmaxHere.RetornoContadores.uiUltFacturaAbierta) + 1
                    NControlft = NFacturaGeneral
                ElseIf hp22 = 1 Then
                    NCreditoGeneral = Val(VmaxHere.RetornoContadores.uiUltNCAbierta) + 1
                    NControlft = NCreditoGeneral
                Else
                    NDebitogeneral = 1
                    NControlft = NDebitogeneral
                End If
                Vx_Closeport()
                Return True
            Else
                ' On failure the date and time buffers are cleared. Vx_fechaPrinter then sees an
                ' empty printer date and shows its no-communication message.
                Pfdate.Length = 0
                pftime.Length = 0
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''----------------------------------------------------------------------------------
    Friend Function Vx_fechaPrinter() As Boolean
        ' Builds the program date as ddMMyyyy from the cash-register date label. That is the
        ' layout in which Pfdate is sliced below, so the two can be compared as plain strings.
        Hoyes.Length = 0
        Hoyes.Append(Format(CDate(EformatTime(Main.LblFecaja.Text)), "dd") + Format(CDate(EformatTime(Main.LblFecaja.Text)), "MM") + Format(CDate(EformatTime(Main.LblFecaja.Text)), "yyyy"))
        AhoraEs.Length = 0
        ' Current time of day as text, stored for other code that reads AhoraEs.
        AhoraEs.Append(CStr(TimeOfDay))
        Dim FiTSAL As Boolean
        ' Puts the slashes back into the printer date for display: two characters, then two more,
        ' then four. An empty Pfdate yields "//", which is how the next branch tells that no
        ' printer data was read.
        Dim PrinterOrig As String = Left(Pfdate.ToString, 2) & "/" & Mid(Pfdate.ToString, 3, 2) & "/" & Mid(Pfdate.ToString, 5, 4)
        ' Returns True only on an exact string match. Any mismatch shows one of the two messages
        ' and returns False.
        If Pfdate.ToString = Hoyes.ToString Then
            FiTSAL = True
        Else
            If Left(PrinterOrig, 2) = "//" Then
                MsgBox("¡No Existe comunicación Activa con la Impresora Fiscal!" + vbCrLf + "¡Verifique que este encendida y correctamente conectada!", MsgBoxStyle.Critical, "Error de Comunicación")
            Else
                MsgBox("La Fecha de la Impresora fiscal no coincide con la fecha del programa" + vbCrLf + "Impresora fiscal: " + PrinterOrig + vbCrLf + "Fecha de Programa: " + Main.LblFecaja.Text + vbCrLf + "Deben coincidir las fechas para facturar", MsgBoxStyle.Critical, "Error de Fecha")
            End If
        End If

        Return FiTSAL
    End Function
    ''' <summary>
    ''' Prints one non-fiscal line for each payment slot with a positive amount; both invoice
    ''' methods call it after PagoCF and before closing. The label comes from
    ''' DevCategoriaMedioPagoSTR, but the amount printed is the detail text in montosPagadosDet, not
    ''' the Double. Slots and categories do not pair one-to-one: slots 2 and 3 both use category 3,
    ''' and slots 4 and 9 both use category 4. Slots 10 and 11 are never read. A shorter array
    ''' throws, the empty catch ends the method, and any later lines are lost.
    ''' </summary>
    Private Sub VX_MediosPagos(montosPagados As Double(), montosPagadosDet() As String, ByVal NmontoIgtf As Double)
        Dim midv As New Prod_listados
        Dim arrpagos As Double() = montosPagados
        Try
            ' When IGTF applies, a leading line shows the IGTF amount under category 10 before the
            ' individual payments.
            If NmontoIgtf > 0 Then
                Dim ChineTitle As String = " "
                VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(10) + ChineTitle + Mone.ToString() + " " + CStr(NmontoIgtf))
            End If

            If arrpagos(0) > 0 Then
                ' midx starts as the detail text itself and becomes " (text)" when that text is
                ' longer than one character. The detail is then appended again after the currency
                ' symbol, so a detail of "500" prints as label + " (500)" + currency + " 500".
                Dim midx As String = montosPagadosDet(0)
                If montosPagadosDet(0).Length > 1 Then
                    midx = " (" & montosPagadosDet(0) & ")"
                End If

                VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(1) + midx + Mone.ToString() + " " + montosPagadosDet(0))
            End If

            If arrpagos(1) > 0 Then
                Dim midx As String = montosPagadosDet(1)
                If montosPagadosDet(1).Length > 1 Then
                    midx = " (" & montosPagadosDet(1) & ")"
                End If

                VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(2) + midx + Mone.ToString() + " " + montosPagadosDet(1))
            End If

            If arrpagos(2) > 0 Then
                Dim midx As String = montosPagadosDet(2)
                If montosPagadosDet(2).Length > 1 Then
                    midx = " (" & montosPagadosDet(2) & ")"
                End If

                VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(3) + midx + Mone.ToString() + " " + montosPagadosDet(2))
            End If

            If arrpagos(3) > 0 Then
                Dim midx As String = montosPagadosDet(3)
                If montosPagadosDet(3).Length > 1 Then
                    midx = " (" & montosPagadosDet(3) & ")"
                End If

                VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(3) + midx + Mone.ToString() + " " + montosPagadosDet(3))
            End If

            If arrpagos(4) > 0 Then
                Dim midx As String = montosPagadosDet(4)
                If montosPagadosDet(4).Length > 1 Then
                    midx = " (" & montosPagadosDet(4) & ")"
                End If

                VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(4) + midx + Mone.ToString() + " " + montosPagadosDet(4))
            End If

            ' Slot 5 starts with the title " Otras Monedas ", which a detail longer than one
            ' character replaces. With IGTF the title is not used: the line shows the amount minus
            ' the whole IGTF, so 100 with IGTF 3 prints 97, and a remainder of 0 or less prints
            ' nothing. Without IGTF the detail text is printed.
            If arrpagos(5) > 0 Then
                Dim chineTitle As String = " Otras Monedas "
                If montosPagadosDet(5).Length > 1 Then
                    chineTitle = " (" & montosPagadosDet(5) & ")"
                End If

                If NmontoIgtf > 0 Then
                    Dim neovalor As Double = arrpagos(5) - NmontoIgtf
                    If neovalor > 0 Then
                        VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(10) + " " + Mone.ToString() + " " + CStr(neovalor))
                    End If
                Else
                    VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(10) + chineTitle + Mone.ToString() + " " + montosPagadosDet(5))
                End If
            End If

            If arrpagos(6) > 0 Then
                Dim midx As String = montosPagadosDet(6)
                If montosPagadosDet(6).Length > 1 Then
                    midx = " (" & montosPagadosDet(6) & ")"
                End If

                VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(6) + midx + Mone.ToString() + " " + montosPagadosDet(6))
            End If

            If arrpagos(7) > 0 Then
                Dim midx As String = montosPagadosDet(7)
                If montosPagadosDet(7).Length > 1 Then
                    midx = " (" & montosPagadosDet(7) & ")"
                End If

                VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(5) + midx + Mone.ToString() + " " + montosPagadosDet(7))
            End If

            If arrpagos(8) > 0 Then
                Dim midx As String = montosPagadosDet(8)
                If montosPagadosDet(8).Length > 1 Then
                    midx = " (" & montosPagadosDet(8) & ")"
                End If

                VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(7) + midx + Mone.ToString() + " " + montosPagadosDet(8))
            End If

            If arrpagos(9) > 0 Then
                Dim midx As String = montosPagadosDet(9)
                If montosPagadosDet(9).Length > 1 Then
                    midx = " (" & montosPagadosDet(9) & ")"
                End If

                VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(4) + midx + Mone.ToString() + " " + montosPagadosDet(9))
            End If

            ' Same rule as slot 5, with its own default title. With IGTF, slots 5 and 12 each
            ' subtract the full IGTF amount on their own.
            If arrpagos(12) > 0 Then
                Dim chineTitle As String = " Internacional "
                If montosPagadosDet(12).Length > 1 Then
                    chineTitle = " (" & montosPagadosDet(12) & ")"
                End If
                If NmontoIgtf > 0 Then
                    Dim neovalor As Double = arrpagos(12) - NmontoIgtf
                    If neovalor > 0 Then
                        VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(10) + " " + Mone.ToString() + " " + CStr(neovalor))
                    End If
                Else
                    VmaxHere.TextoNoFiscal(midv.DevCategoriaMedioPagoSTR(10) + chineTitle + Mone.ToString() + " " + montosPagadosDet(12))
                End If

            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Cancels the open document and then closes the port, so callers that return right after it
    ''' leave the port released. It uses the port the caller already opened and does not reopen it.
    ''' </summary>
    Friend Function Vx_CancelDF() As Boolean
        Dim Resout As UInteger
        Resout = VmaxHere.Cancelar()
        Vx_Closeport()
        If Resout = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Runs the Z report on a freshly opened port. On failure it shows a message, queries the
    ''' status (which may show a message of its own) and sets PFNerror for callers. The port is
    ''' closed on both paths.
    ''' </summary>
    Friend Function Vx_CierreZ() As Boolean
        Vx_Inicia()
        Dim Resout As UInteger
        Resout = VmaxHere.ReporteZ()

        Dim FiTSAL As Boolean = False
        If Resout = 0 Then
            PFNerror = False
            FiTSAL = True
        Else
            MsgBox("Ocurrio un Error al intentar realizar el cierre Z", MsgBoxStyle.Critical, "Impresora Fiscal")
            Vx_StatusEstado()
            PFNerror = True
        End If
        Vx_Closeport()
        Return FiTSAL
    End Function
    ''' <summary>
    ''' Same flow as Vx_CierreZ, but it calls ReporteX; the return value and PFNerror mean the same.
    ''' </summary>
    Friend Function Vx_CierreX() As Boolean
        Vx_Inicia()
        Dim Resout As UInteger
        Resout = VmaxHere.ReporteX()
        Dim FiTSAL As Boolean = False
        If Resout = 0 Then
            PFNerror = False
            FiTSAL = True
        Else
            MsgBox("Ocurrio un Error al intentar realizar el Reporte X", MsgBoxStyle.Critical, "Impresora Fiscal")
            Vx_StatusEstado()
            PFNerror = True
        End If
        Vx_Closeport()
        Return FiTSAL
    End Function
    ''----------------------------------------------------------------------------------
    ''----------------------------------------------------------------------------------
    Friend Function Vx_CheckPrinter() As Boolean
        ' Status 0 clears PFNerror and returns True. Any other code calls Vx_StatusEstado, which
        ' queries a second time and maps that new code through Vx_Errores.
        Try
            Vx_Inicia()
            Dim resout As UInteger
            resout = VmaxHere.ObtenerEstado()
            Dim edo As Boolean = False
            If resout = 0 Then
                PFNerror = False
                edo = True
            Else
                Vx_StatusEstado()
                PFNerror = True
            End If
            Vx_Closeport()
            Return edo
        Catch ex As Exception
            Return False
        End Try
    End Function
    ''------------------------------------------------------------------------
    Public Function Vx_StatusEstado() As String
        ' Queries the status on the port the caller already opened and returns the code as a
        ' String by implicit conversion. Callers compare it with 0, which converts it back to a
        ' number. Non-zero codes go to Vx_Errores, which sets PFNerror and may show a message.
        Dim Resout As UInteger
        Resout = VmaxHere.ObtenerEstado()
        If Resout > 0 Then
            Vx_Errores(Resout)
        End If
        Return Resout
    End Function
    ''-------------------------------------------------------------------------
    Private Function Vx_Errores(ByVal nerrori As String) As Boolean
        ' Receives the numeric code as text and sets PFNerror to True before checking it; only "0"
        ' clears it. Code "6" shows the not-connected message. Every other non-zero code returns
        ' True without a message.
        Dim Parada As Integer = 0
        PFNerror = True
        If nerrori = "0" Then
            PFNerror = False
            Vx_Errores = False
            Exit Function
        End If
        If nerrori = "6" Then ''Impresora Apagada
            MsgBox("Impresora No conectada", MsgBoxStyle.Exclamation, "Error " & nerrori)
            Vx_Errores = True
            Exit Function
        End If
        Vx_Errores = True
    End Function
    ''-----------------------------------------------------------------
    Public Function Vx_RJ11() As Boolean
        ' Opens the port directly rather than through Vx_Inicia, so no close happens first. Drawer
        ' outputs 0 and 1 are both pulsed, but the first code is overwritten, so the result
        ' reflects output 1 only.
        Vx_OpenPort()

        Dim RESOUT As UInteger = VmaxHere.AbrirCajonDinero(0)
        RESOUT = VmaxHere.AbrirCajonDinero(1)
        Vx_Closeport()
        Return RESOUT = 0
    End Function
    ''-----------------------------------------------------------------
    ''-----------------------------------------------------------------
    Public Function Vx_Report_NuZeta(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        ' Prints a fiscal-memory report between two Z numbers. Each bound becomes four digits
        ' through Val and Format: "7" gives "0007", "12abc" gives "0012", and text without leading
        ' digits gives "0000".
        Vx_Inicia()
        Dim MODO As Short
        MODO = 2
        zeta1 = Format(Val(zeta1), "0000")
        zeta2 = Format(Val(zeta2), "0000")
        Dim RESout As UInteger
        RESout = VmaxHere.ReporteMfNumZ(zeta1, zeta2)
        Vx_Closeport()

        If RESout = 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Friend Function Vx_Report_fECHas(zeta1 As String, zeta2 As String, cmdoRDEN As String) As Boolean
        Vx_Inicia()
        Dim MODO As Short
        MODO = 2
        ' Removes the slashes, then rebuilds each bound from its first two, next two and last four
        ' characters. "dd/MM/yyyy" input becomes "ddMMyyyy", and input already in that form passes
        ' through unchanged.
        zeta1 = Replace(zeta1, "/", "")
        zeta2 = Replace(zeta2, "/", "")
        zeta1 = Left(zeta1, 2) + Mid(zeta1, 3, 2) + Right(zeta1, 4)
        zeta2 = Left(zeta2, 2) + Mid(zeta2, 3, 2) + Right(zeta2, 4)
        Dim RESout As UInteger
        RESout = VmaxHere.ReporteMfFecha(zeta1, zeta2)
        Vx_Closeport()

        If RESout = 0 Then
            Return True
        Else
            Return False
        End If
    End Function
    ''----------------------------------------------------------------------------------
    ''----------------------------------------------------------------------------------
    ''----------------------------------------------------------------------------------
    ''----------------------------------------------------------------------------------
    Friend Function VX_PrintCosas(isizes As Short, HeadersSTR As String, TituloSTR As String, MatricesDatos() As Integer, MsizesDatos() As Integer, ByVal Dblinea As Object) As Boolean
        ' Prints a DataGridView as a non-fiscal listing: the title cut to isizes characters, each
        ' non-empty piece of the "|"-separated HeadersSTR on its own line, then one line per grid
        ' row. MatricesDatos gives the grid column index of each printed column, and MsizesDatos
        ' gives its width as a percentage of isizes. MsizesDatos needs at least as many entries as
        ' MatricesDatos; otherwise the row loop throws, and the catch closes the document and
        ' returns False.
        Dim jp As DataGridView
        ' The implicit cast throws for any object that is not a DataGridView, and because it runs
        ' before the Try, the exception reaches the caller.
        jp = Dblinea
        Dim Xitems As String()
        Dim Yitems As String()
        Vx_Inicia()
        ' A non-zero code from opening the non-fiscal document returns False before anything is
        ' printed.
        Dim iq1 As Integer = VmaxHere.AbrirDNF()
        If iq1 > 0 Then
            Return False
        End If
        Try
            Xitems = Split(HeadersSTR, "|")
            VmaxHere.TextoNoFiscal(Left(TituloSTR, isizes))
            Dim xu, yu, nu, mu As Integer
            Dim todox As String
            nu = UBound(Xitems)
            For xu = 0 To nu
                If Xitems(xu) <> "" Then
                    VmaxHere.TextoNoFiscal(Left(Xitems(xu), isizes))
                End If
            Next

            mu = UBound(MatricesDatos)
            ReDim Yitems(mu)

            For yu = 0 To jp.Rows.Count - 1
                todox = ""
                For xu = 0 To mu
                    Dim xwitdh As Integer = MsizesDatos(xu)
                    Dim xcell As Integer = MatricesDatos(xu)
                    Dim tomar As Boolean = True
                    ' A width of 0 is raised to 1 percentage point before scaling.
                    If xwitdh = 0 Then
                        xwitdh = 1
                    End If
                    ' Assigning the Double to an Integer rounds to the nearest whole number, with
                    ' halves going to even. Example: isizes 40 with width 25 gives 0.4 × 25 = 10
                    ' characters. Width 1 gives 0.4, which rounds to 0, so that column prints as
                    ' an empty field followed by its separator space.
                    Dim factor As Double = isizes / 100
                    Dim amento As Integer = xwitdh * factor
                    ' Numeric cells are right-aligned by padding on the left and keeping the last
                    ' amento characters, so a value wider than its column loses its leading
                    ' digits. Text cells are left-aligned and cut on the right.
                    If IsNumeric(jp.Item(xcell, yu).Value) Then
                        Yitems(xu) = Right(Space(amento) & jp.Item(xcell, yu).Value, amento)
                    Else
                        Yitems(xu) = Left(jp.Item(xcell, yu).Value & Space(amento), amento)
                    End If
                    todox += Yitems(xu) + Strings.Space(1)
                Next
                VmaxHere.TextoNoFiscal(todox)
            Next

            ' A blank line separates the listing from the end of the document before CerrarDNF.
            VmaxHere.TextoNoFiscal("   ")
            iq1 = VmaxHere.CerrarDNF()
            Vx_Closeport()
            If iq1 > 0 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            VmaxHere.CerrarDNF()
            Vx_Closeport()
            Return False
        End Try

    End Function

    ''-----------------------------------------------------------------------------------
    ''-----------------------------------------------------------------------------------
    Friend Function Vx_OPERADOR(isizes As Short, parametros As String, ByVal objtt1 As DataGridView, ByVal objtt2 As DataGridView) As Boolean
        ' Prints an operator cash-closing summary from parametros, a "|"-separated string read by
        ' position. Field 1 is the operator, 2 the start and 3 the close; 4–6 are the opening
        ' fund, 7–9 the cash balance, 13–18 the income and outflow totals, 19–34 the payment
        ' breakdown, and 10–12 and 36 the final totals. At least 37 fields are needed. With fewer,
        ' indexing throws, and the catch closes the document and returns False.
        Dim MMi() As String
        Dim qw As Integer
        Vx_Inicia()
        qw = VmaxHere.AbrirDNF()
        If qw > 0 Then
            Return False
        End If
        Try
            MMi = Split(parametros, "|")
            ' The report date comes from the cash-register date label, not from the printer.
            VmaxHere.TextoNoFiscal("Fecha de Reporte: " + Main.LblFecaja.Text)
            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            VmaxHere.TextoNoFiscal("Operador: " + MMi(1))
            VmaxHere.TextoNoFiscal("Inicio: " + MMi(2))
            VmaxHere.TextoNoFiscal("Cierre: " + MMi(3))
            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ''numeros
            If DevMonedaValorcambioInternaDBL(Monex1.ToString()) > 0 Then
                ' Every amount line uses one layout: the label padded and cut to isizes − 18, a
                ' space, then the value right-aligned in 17 characters. With isizes 40 that is 22
                ' + 1 + 17 = 40. An isizes under 18 makes Left throw, which ends in the catch.
                VmaxHere.TextoNoFiscal(Left("TASA DE CAMBIO " + Monex1.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + My_Formati(DevMonedaValorcambioInternaDBL(Monex1.ToString()), DecTot, 1), 17))
            End If
            If DevMonedaValorcambioInternaDBL(Monex2.ToString()) > 0 Then
                VmaxHere.TextoNoFiscal(Left("TASA DE CAMBIO " + Monex2.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + My_Formati(DevMonedaValorcambioInternaDBL(Monex2.ToString()), DecTot, 1), 17))
            End If
            ' The separator follows only when at least one exchange-rate line was printed.
            If DevMonedaValorcambioInternaDBL(Monex1.ToString()) > 0 Or DevMonedaValorcambioInternaDBL(Monex2.ToString()) > 0 Then
                VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            End If

            ' Comparing the text with 0 converts it to a number. Text that is not numeric throws,
            ' and the catch closes the document and the port and returns False.
            If MMi(4) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Fondo de Caja en " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(4), 17))
            End If
            If MMi(5) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Fondo de Caja en " + Monex1.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(5), 17))
            End If
            If MMi(6) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Fondo de Caja en " + Monex2.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(6), 17))
            End If


            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            If MMi(7) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Saldo Efectivo en " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(7), 17))
            End If
            If MMi(8) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Saldo Efectivo en " + Monex1.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(8), 17))
            End If
            If MMi(9) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Saldo Efectivo en " + Monex2.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(9), 17))
            End If
            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            VmaxHere.TextoNoFiscal("- TOTAL DE TRANSACIONES -")
            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

            ' Income in the main currency prints even when zero; the other two currencies print
            ' only when their field is positive. Outflows follow the same rule.
            VmaxHere.TextoNoFiscal(Left("Total Ingresos " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(13), 17))
            If MMi(14) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Total Ingresos " + Monex1.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(14), 17))
            End If
            If MMi(15) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Total Ingresos " + Monex2.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(15), 17))
            End If
            VmaxHere.TextoNoFiscal(Left("Total Salidas " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(16), 17))
            If MMi(17) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Total Salidas " + Monex1.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(17), 17))
            End If
            If MMi(18) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Total Salidas " + Monex2.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(18), 17))
            End If

            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' Each payment-method block has up to three lines, one per currency, and each prints
            ' only when its field is positive.
            VmaxHere.TextoNoFiscal("- CUADRE DE CAJA -")
            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            If MMi(19) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Efectivo " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(19), 17))
            End If
            If MMi(20) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Efectivo " + Monex1.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(20), 17))
            End If
            If MMi(21) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Efectivo " + Monex2.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(21), 17))
            End If

            If MMi(22) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Tarjetas Débito " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(22), 17))
            End If
            If MMi(23) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Tarjetas Débito " + Monex1.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(23), 17))
            End If
            If MMi(24) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Tarjetas Débito " + Monex2.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(24), 17))
            End If

            If MMi(25) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Tarjetas Crédito " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(25), 17))
            End If
            If MMi(26) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Tarjetas Crédito " + Monex1.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(26), 17))
            End If
            If MMi(27) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Tarjetas Crédito " + Monex2.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(27), 17))
            End If

            If MMi(28) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Transferencias " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(28), 17))
            End If
            If MMi(29) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Transferencias " + Monex1.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(29), 17))
            End If
            If MMi(30) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Transferencias " + Monex2.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(30), 17))
            End If

            ' Receivables, credit notes, cheques and withholdings exist only in the main currency.
            If MMi(31) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Por Cobrar" + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(31), 17))
            End If
            If MMi(32) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Notas de Crédito " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(32), 17))
            End If
            If MMi(33) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Cheques " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(33), 17))
            End If
            If MMi(34) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Retenciones " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(34), 17))
            End If

            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' The main-currency cuadre total (field 36) and the overall total (field 12) always
            ' print; the other currencies' cuadre totals (fields 10 and 11) print only when
            ' positive.
            VmaxHere.TextoNoFiscal(Left("Total cuadre " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(36), 17))

            If MMi(10) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Total cuadre " + Monex1.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(10), 17))
            End If

            If MMi(11) > 0 Then
                VmaxHere.TextoNoFiscal(Left("Total cuadre " + Monex2.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(11), 17))
            End If

            VmaxHere.TextoNoFiscal(Left("Totalizado todo en " + Mone.ToString() + Strings.Space(isizes), isizes - 18) + " " + Right(Space(17) + " " + MMi(12), 17))

            ' The document is closed before the port. A non-zero close code makes the result False
            ' even though every line was sent.
            qw = VmaxHere.CerrarDNF()
            Vx_Closeport()
            If qw > 0 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            VmaxHere.CerrarDNF()
            Vx_Closeport()
            Return False
        End Try
    End Function

    ''-----------------------------------------------------------------------------------
    Friend Function Vx_ReciboPago(NroRecibo As Integer, ByVal alldata As Object, isizes As Short) As Boolean
        ' Prints a payment receipt as non-fiscal text. Labels come from a new ReciboDatos and
        ' values from alldata; each pair takes one or two lines, each cut to isizes. The receipt
        ' number is zero-padded to six digits, so 42 prints as 000042.
        Vx_Inicia()
        Dim intern As Integer = VmaxHere.AbrirDNF()
        If intern > 0 Then
            Return False
        End If

        Try
            Dim nombres As New ReciboDatos
            Dim data As ReciboDatosInlude
            ' The cast is inside the Try, so a value of another type ends in the catch, which
            ' closes the document and the port and returns False.
            data = alldata
            VmaxHere.TextoNoFiscal(Left(nombres.reciboNro + Format(NroRecibo, "000000"), isizes))
            VmaxHere.TextoNoFiscal(Left(nombres.nombre, isizes))
            VmaxHere.TextoNoFiscal(Left(data.nombre, isizes))
            VmaxHere.TextoNoFiscal(Left(nombres.rifCedula + " " + data.rifCedula, isizes))
            VmaxHere.TextoNoFiscal(Left(nombres.concepto, isizes))
            VmaxHere.TextoNoFiscal(Left(data.concepto, isizes))
            VmaxHere.TextoNoFiscal(Left(nombres.fechaEmite + " " + data.fechaEmite, isizes))
            VmaxHere.TextoNoFiscal(Left(nombres.horaEmite + " " + data.horaEmite, isizes))

            VmaxHere.TextoNoFiscal(Left(nombres.ambitoDocumento, isizes))
            VmaxHere.TextoNoFiscal(Left(data.ambitoDocumentos, isizes))
            VmaxHere.TextoNoFiscal(Left(nombres.numeroDocumento, isizes))
            VmaxHere.TextoNoFiscal(Left(data.numeroDocumento, isizes))
            VmaxHere.TextoNoFiscal(Left(nombres.monedaDoc + " " + data.monedaDoc, isizes))
            VmaxHere.TextoNoFiscal(Left(nombres.tasaCambioMoneda + " " + data.tasaCambioMoneda, isizes))
            ' These five values are optional, and an empty string skips the line. A Nothing value
            ' also compares equal to "" in Visual Basic, so it is skipped too.
            If data.fechaInicio <> "" Then
                VmaxHere.TextoNoFiscal(Left(nombres.fechaInicio + " " + data.fechaInicio, isizes))
            End If
            If data.totalDeudaInicial <> "" Then
                VmaxHere.TextoNoFiscal(Left(nombres.totalDeudaInicial + " " + data.totalDeudaInicial, isizes))
            End If
            If data.totalPagosPrevios <> "" Then
                VmaxHere.TextoNoFiscal(Left(nombres.totalPagosPrevios + " " + data.totalPagosPrevios, isizes))
            End If

            If data.totalRecibo <> "" Then
                VmaxHere.TextoNoFiscal(Left(nombres.totalRecibo + " " + data.totalRecibo, isizes))
            End If
            If data.totalDeuda <> "" Then
                VmaxHere.TextoNoFiscal(Left(nombres.totalDeuda + " " + data.totalDeuda, isizes))
            End If

            If data.listadoPagosCodif <> "" Then
                VmaxHere.TextoNoFiscal(Left(nombres.titulodeMediosPagosCobros, isizes))
                ' listadoPagosCodif holds payment entries separated by " -!>", each with fields
                ' separated by "|". Each entry prints with its fields joined by "-" and a trailing
                ' dash, so "A|B|10" becomes "A-B-10-".
                Dim todospagos As String() = Split(data.listadoPagosCodif, " -!>")
                Dim ubico As Integer
                For ubico = 0 To UBound(todospagos)
                    Dim tripagos As String() = Split(todospagos(ubico), "|")
                    Dim ubico2 As Integer
                    Dim LineFi As String = ""
                    For ubico2 = 0 To UBound(tripagos)
                        LineFi += tripagos(ubico2) + "-"
                    Next
                    If LineFi <> "" Then
                        VmaxHere.TextoNoFiscal(Left(LineFi, isizes))
                        ' Text beyond isizes prints in further chunks of isizes. Example with
                        ' isizes 10 and a 25-character line: the first 10 characters go out above.
                        ' z then runs from 11 to 25. SaltoLine reaches 10 at z = 20, which prints
                        ' characters 11–20, and the last value z = 25 prints characters 21–25 with
                        ' SaltoLine at 5.
                        If LineFi.Length > isizes Then
                            Dim z, SaltoLine, Imprimir As Integer
                            For z = isizes + 1 To LineFi.Length
                                SaltoLine = SaltoLine + 1
                                If SaltoLine = isizes Or z = LineFi.Length Then
                                    Imprimir = 1
                                End If
                                If Imprimir = 1 Then
                                    VmaxHere.TextoNoFiscal(Mid(LineFi, z - SaltoLine + 1, isizes))
                                    Imprimir = 0
                                    SaltoLine = 0
                                End If
                            Next
                        End If
                    End If
                Next
            End If
            ' The receipt total is printed again at the foot, label and value on separate lines,
            ' whether or not the value is empty. The company name and tax id follow.
            VmaxHere.TextoNoFiscal(Left(nombres.totalRecibo, isizes))
            VmaxHere.TextoNoFiscal(Left(data.totalRecibo, isizes))
            VmaxHere.TextoNoFiscal(Left(NombreEmpresa.ToString + " - " + RifEmpresa.ToString, isizes))
            intern = VmaxHere.CerrarDNF()
            Vx_Closeport()

            If intern > 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            VmaxHere.CerrarDNF()
            Vx_Closeport()
            Return False
        End Try
    End Function
    ''----------------------------------------------------------------------------------------------------------------------
    ''
    ''--------------------------------------------------------------------------------------
    ''
    ''
    Friend Function Vx_ReciboPos(detmon As String, isizes As Short) As Boolean
        ' Prints the text file whose path is detmon as a non-fiscal document, one file line per
        ' printed line, each cut to isizes characters.
        Dim pagoStr As String
        Dim Dx As Integer
        Dim Lx As Integer
        Dim LineChk As String

        Dim tripagos() As String

        Vx_Inicia()
        Dim intern As Integer = VmaxHere.AbrirDNF()
        If intern > 0 Then
            Return False
        End If

        Try
            ' An empty path, a missing file or an empty file jumps to Ultimo, which closes the
            ' document and the port and returns False, the default Boolean.
            If detmon = vbNullString Then
                GoTo Ultimo
            End If

            Dim ArchFis As String = detmon
            If My.Computer.FileSystem.FileExists(ArchFis) = False Then
                GoTo Ultimo
            End If

            LineChk = ""
            Try
                ' File number 1 is fixed. An error while opening or reading is swallowed by the
                ' inner catch: an empty LineChk then leads to Ultimo, while lines read before a
                ' later error are still printed.
                FileOpen(1, ArchFis, OpenMode.Input)
                ReDim tripagos(6)
                While EOF(1) = False
                    pagoStr = LineInput(1)
                    ' A "|" is appended after every line. A file line that itself contains "|" is
                    ' therefore split into separate printed lines by the Split below.
                    LineChk = LineChk + pagoStr + "|"
                End While
                FileClose(1)

            Catch ex As Exception
            Finally
                FileClose(1)
            End Try

            If LineChk = vbNullString Then
                GoTo Ultimo
            End If

            ' Example: file lines "A" and "B" give LineChk "A|B|". Appending "|" makes "A|B||",
            ' which splits into A, B, "", "". The loop stops one element before the end, so it
            ' prints A, B and one empty line.
            tripagos = Split(LineChk + "|", "|")

            ' A short blank line comes before the text. Dx counts the calls that return 0.
            If VmaxHere.TextoNoFiscal(Left("   ", isizes)) = 0 Then
                Dx += 1
            End If
            For Lx = 0 To UBound(tripagos) - 1
                If VmaxHere.TextoNoFiscal(Left(tripagos(Lx), isizes)) = 0 Then
                    Dx += 1
                End If
            Next

            VmaxHere.TextoNoFiscal("     ")
            intern = VmaxHere.CerrarDNF()

            Vx_Closeport()
            If intern > 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            VmaxHere.CerrarDNF()
            Vx_Closeport()
            Return False
        End Try

' Reached only through the GoTo statements; every path that finishes inside the Try returns before
' it.
Ultimo:
        VmaxHere.CerrarDNF()
        Vx_Closeport()
    End Function
    ''-----------------------------------------------------------------------------------
    ''-----------------------------------------------------------------------------------
    ''---------------------------------------------------------------------
    ''-------------------------------------------------------------------------------------
    ''---------------------------------------------------------------------
    Friend Function Vx_Pedidos(ByVal npedido As String, ByVal Obji As Object, ByVal n2 As String, ByVal n3 As String, ByVal n4 As String, ByVal n5 As String, ByVal n6 As String, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal SubTotal As Double, ByVal TotalDoc As Double, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short) As Boolean
        ' Prints an order ticket as non-fiscal text. The header holds the order number, the id
        ' labelled with IDpais, the client and the station name in YoSoy. One entry per grid row
        ' follows, then the total passed in TotalDoc.
        Vx_Inicia()
        Dim intern As Integer = VmaxHere.AbrirDNF()
        If intern > 0 Then
            Return False
        End If
        Dim Dseek As DataGridView
        ' A value that is not a DataGridView makes this cast throw outside the Try, so the
        ' exception reaches the caller.
        Dseek = Obji
        Try
            VmaxHere.TextoNoFiscal("PEDIDO #: " + npedido)
            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            VmaxHere.TextoNoFiscal(Left(IDpais.ToString + ": " + n2, isizes))
            VmaxHere.TextoNoFiscal(Left("CLIENTE: " + n3, isizes))
            VmaxHere.TextoNoFiscal("EQUIPO: " + YoSoy)

            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' Column header: "Descrip..." followed by "Precio" right-aligned in the remaining
            ' isizes − 10 characters.
            VmaxHere.TextoNoFiscal(Left("Descrip...", 10) & Right(Space(isizes - 10) + "Precio", isizes - 10))
            Dim i As Integer
            Dim Subt As Double
            Dim Costot As Double
            Dim rate As String
            Dim discprod As Double
            For i = 0 To Dseek.Rows.Count - 1
                ' Maps the tax name in column 5 to the printed rate. Exempt and unmatched names
                ' give "(E)". The three rate names give Iva1–Iva3 followed by "%", the fourth
                ' gives "0%" and the fifth "P". Only "(E)" produces the exempt marker below; every
                ' other rate prints "(G)".
                If Dseek.Item(5, i).Value = DevTaxNameSTR(0) Then
                    rate = "(E)"
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(1) Then
                    rate = Iva1 & "%"
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(2) Then
                    rate = Iva2 & "%"
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(3) Then
                    rate = Iva3 & "%"
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(4) Then
                    rate = 0 & "%"
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(5) Then
                    rate = "P"
                Else
                    rate = "(E)"
                End If

                discprod = 0
                ' Column 16 holds a line discount percentage. An empty or non-numeric cell counts
                ' as 0.
                If IsNumeric(Dseek.Item(16, i).Value) Then
                    discprod = Dseek.Item(16, i).Value
                End If

                ' The discount is taken off the unit price before multiplying by column 0.
                ' Example: price 50, discount 10 and quantity 3 give Costot 45 and Subt 135.
                Costot = Dseek.Item(3, i).Value - ((Dseek.Item(3, i).Value * discprod) / 100)
                Subt = Costot * Dseek.Item(0, i).Value

                Dim detmm2 As String = Dseek.Item(2, i).Value
                If Fis1 = True Then
                    ' With Fis1 set, the text in column 1 and a dash go before the description.
                    detmm2 = Dseek.Item(1, i).Value.ToString + "-" & Dseek.Item(2, i).Value
                End If
                Dim libreexenta As String = "(G)"
                If rate = "(E)" Then
                    libreexenta = "(E)"
                End If
                If Dseek.Item(0, i).Value <= 0 Then
                    VmaxHere.TextoNoFiscal(Left(detmm2, isizes))
                Else
                    ' Paper wider than 77 columns uses one line: quantity 9, space, description
                    ' isizes − 44, space, marker 3, space, unit price 14, space, line total 14,
                    ' which adds up to isizes; at 80 columns the description gets 36. Narrower
                    ' paper prints quantity 1 on one line and any other quantity on two.
                    If isizes > 77 Then
                        VmaxHere.TextoNoFiscal(Right(Space(9) + My_Formati(Dseek.Item(0, i).Value, 3, 0), 9) + " " + Left(detmm2.ToUpper + Space(isizes - 44), isizes - 44) + " " + libreexenta + " " + Right(Space(14) + Format(Costot, "#,##0.00"), 14) + " " + Right(Space(14) + Format(Subt, "#,##0.00"), 14))
                    Else
                        If Dseek.Item(0, i).Value = 1 Then
                            VmaxHere.TextoNoFiscal(Left(detmm2 + Space(isizes), isizes - 22) + " " + libreexenta + " " + Right(Space(17) + Mone.ToString() + Format(Costot, "#,##0.00"), 17))
                        Else
                            VmaxHere.TextoNoFiscal(My_Formati(Dseek.Item(0, i).Value, 3, 0) & " x " + Mone.ToString() + Format(Costot, "#,##0.00"))
                            VmaxHere.TextoNoFiscal(Left(detmm2 + Space(isizes), isizes - 22) + " " + libreexenta + " " + Right(Space(17) + Mone.ToString() + Format(Subt, "#,##0.00"), 17))
                        End If
                    End If
                End If
                If discprod > 0 Then
                    VmaxHere.TextoNoFiscal("Descuento en Producto " & discprod & "% ")
                End If
            Next
            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' The total line prints the TotalDoc argument; the row amounts above are not added
            ' into it. Its layout is isizes − 19, two spaces and 17 characters.
            VmaxHere.TextoNoFiscal(Left("TOT** " + Space(isizes), isizes - 19) & "  " + Right(Space(17) + Mone.ToString() + Format(TotalDoc, "#,##0.00"), 17)) ''Subtotal
            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            intern = VmaxHere.CerrarDNF()
            Vx_Closeport()
            If intern > 0 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            VmaxHere.CerrarDNF()
            Vx_Closeport()
            Return False
        End Try
    End Function
    ''----------------------------------------------------------------
    Friend Function Vx_Visor(ByVal linea1str As String, ByVal Linea2str As String, Optional ByVal opt As Integer = 4) As Boolean
        ' Returns False without contacting the printer.
        Return False
    End Function
    ''----------------------------------------------------------------
    Friend Function Vx_Auditoria(ByVal desde As String, ByVal eltipo As Short) As Boolean
        ' Reprints a stored document through ReimprimirDocumento. An empty desde returns False
        ' without opening the port. eltipo values 1 to 4 are passed unchanged, and any other value
        ' becomes 0.
        Dim Resout As UInteger
        Dim Tipodoc As Short
        If desde = "" Then
            Return False
        Else
            Vx_Inicia()
            If eltipo = 1 Then
                Tipodoc = 1
            ElseIf eltipo = 2 Then
                Tipodoc = 2
            ElseIf eltipo = 3 Then
                Tipodoc = 3
            ElseIf eltipo = 4 Then
                Tipodoc = 4
            Else
                Tipodoc = 0
            End If
            Resout = VmaxHere.ReimprimirDocumento(CInt(Tipodoc), desde)
            Vx_Closeport()
            If Resout = 0 Then
                Return True
            Else
                Return False
            End If
        End If
    End Function
    ''----------------------------------------------------------------
    Friend Function Vx_CambiarFecha(ByVal cfecha As String, ByVal chora As String) As Boolean
        ' Sets the printer clock. The date loses its slashes and keeps its first four and last
        ' four characters, so "dd/MM/yyyy" becomes "ddMMyyyy". The time loses its colons and keeps
        ' the first four digits, so "HH:mm:ss" becomes "HHmm". The port is closed after a 700 ms
        ' pause.
        Try
            cfecha = Replace(cfecha, "/", "")
            cfecha = Left(cfecha, 4) + Right(cfecha, 4)
            chora = Replace(chora, ":", "")
            chora = Left(chora, 4)
            Vx_Inicia()
            Dim Resout As UInteger
            Resout = VmaxHere.ConfigurarFechaHora(cfecha, chora)
            Thread.Sleep(700)
            Vx_Closeport()
            If Resout = 0 Then
                Return True
            End If
            Return False
        Catch ex As Exception
            MsgBox("Ha ocurrido un error", MsgBoxStyle.Information, "Respuesta de Impresora")
            Return False
        End Try
    End Function
    ''----------------------------------------------------------------
    Friend Function Vx_CambiarEncabezados(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String, ByVal isizes As Short) As Boolean
        Vx_Inicia()
        Dim Resout As Integer = VmaxHere.ConfigurarLineasEncabezado(1, Left(t1, isizes))
        If Resout = 0 Then
            Resout = Resout Or VmaxHere.ConfigurarLineasEncabezado(2, Left(t2, isizes))
            Resout = Resout Or VmaxHere.ConfigurarLineasEncabezado(3, Left(t3, isizes))
            Resout = Resout Or VmaxHere.ConfigurarLineasEncabezado(4, Left(t4, isizes))
            Resout = Resout Or VmaxHere.ConfigurarLineasEncabezado(5, Left(t5, isizes))
            Resout = Resout Or VmaxHere.ConfigurarLineasEncabezado(6, Left(t6, isizes))
        End If
        Vx_Closeport()
        Return Resout = 0
    End Function
    ''----------------------------------------------------------------
    Friend Function Vx_CambiarPiedePagina(ByVal t1 As String, ByVal t2 As String, ByVal t3 As String, ByVal t4 As String, ByVal t5 As String, ByVal t6 As String, ByVal t7 As String, ByVal t8 As String, ByVal isizes As Short) As Boolean
        ' Same pattern for four footer lines through ConfigurarLineasCola.
        Vx_Inicia()
        Dim Resout As Integer = VmaxHere.ConfigurarLineasCola(1, Left(t1, isizes))
        If Resout = 0 Then
            Resout = Resout Or VmaxHere.ConfigurarLineasCola(2, Left(t2, isizes))
            Resout = Resout Or VmaxHere.ConfigurarLineasCola(3, Left(t3, isizes))
            Resout = Resout Or VmaxHere.ConfigurarLineasCola(4, Left(t4, isizes))
        End If
        Vx_Closeport()
        Return Resout = 0
    End Function
    ''----------------------------------------------------------------
    Friend Function Vx_PrintText(ByVal textTest As String) As Boolean
        ' Prints one text as a complete non-fiscal document. Only the close code decides the
        ' result; the code from TextoNoFiscal is not checked.
        Vx_Inicia()
        Dim intern As Integer = VmaxHere.AbrirDNF()
        If intern > 0 Then
            Return False
        End If
        Try
            VmaxHere.TextoNoFiscal(textTest)
            intern = VmaxHere.CerrarDNF()
            Vx_Closeport()
            If intern > 0 Then
                Return False
            End If
            Return True
        Catch ex As Exception
            VmaxHere.CerrarDNF()
            Vx_Closeport()
            Return False
        End Try
    End Function
    ''-----------------------------------------------------------------------------------
    ''Factura Legal
    ''---------------------------------------------------------------------------------
    Friend Function Vx_Legal(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, Optional ByVal nota1 As String = "", Optional ByVal nota2 As String = "", Optional ByVal CuponDesc As String = "", Optional ByVal isizes As Integer = 0, Optional ByVal NmontoIGTF As Double = 0) As Boolean
        ' Prints a fiscal invoice. The port is reopened and status 0 is required. The document is
        ' opened with the client data, header lines are added, and each grid row is sent as an
        ' item with its optional line discount. An optional global discount and surcharge follow,
        ' applied per tax bucket, then the subtotal (with IGTF when given), one payment, the
        ' payment-detail and message lines, and the close. A failing step cancels through
        ' Vx_CancelDF, which also closes the port, and returns False. bi1, bi2, bi3, biE and bi6
        ' add up the discounted base of each tax bucket.
        Dim iva As String
        Dim Subt As Double
        Dim Costot As Double
        Dim bi1 As Double
        Dim bi2 As Double
        Dim bi3 As Double
        Dim biE As Double
        Dim bi5 As Double
        Dim bi6 As Double
        Dim discprod As Double

        Dim Dseek As DataGridView
        Dseek = Obji
        Vx_Inicia()

        PFNerror = False
        ' Vx_StatusEstado returns the code as text, and "0" compares equal to 0. Any other status
        ' cancels whatever document may be open and returns False before AbrirCF.
        If Vx_StatusEstado() = 0 Then
        Else
            Vx_CancelDF()
            Return False
        End If

        If PFNerror = True Then
            GoTo ultimo
        End If

        Dim samet As UInteger

        ' Without an id, the client name is replaced as well, so both fields print as "N/A".
        If cii = vbNullString Then
            clinti = "N/A"
            cii = "N/A"
        End If

        ' Opens document type "1" with the name cut to 120 characters and the id cut to 12. The
        ' assigned number is read into NFacturaGeneral before the code is checked, so it is
        ' overwritten even when opening fails.
        samet = VmaxHere.AbrirCF(Left(clinti, 120), Left(cii, 12), "1", "", "", "", "", isizes)
        NFacturaGeneral = VmaxHere.RetornoAbrirFactura.uiNumeroFactura
        If samet > 0 Then
            Vx_CancelDF()
            PFNerror = True
            Return False
        End If
        samet = -0

        ' The address prints upper-cased up to isizes characters, and a second line carries the
        ' next isizes characters in their original case. Anything beyond 2 × isizes is not
        ' printed.
        If diri <> vbNullString Then
            samet = VmaxHere.TextoNoFiscal(Left(diri.ToUpper(), isizes))
            If diri.Length > isizes Then
                VmaxHere.TextoNoFiscal(Mid(diri, isizes + 1, isizes))
            End If
        End If

        If tili <> vbNullString Then
            samet = VmaxHere.TextoNoFiscal("Telf." & Left(tili.ToUpper(), isizes))
        End If

        If PedNum <> 0 Then
            VmaxHere.TextoNoFiscal(Left("Pedido: " & PedNum, isizes))
        End If

        If vendedor.Length > 2 Then
            VmaxHere.TextoNoFiscal(Left("Vendedor: " & vendedor, isizes))
        End If

        If Transporte <> vbNullString Then
            VmaxHere.TextoNoFiscal(Left("Transporte: " + Transporte.ToUpper(), isizes))
        End If
        If CajasBul <> vbNullString Then
            VmaxHere.TextoNoFiscal(Left("Cajas: " + CajasBul, isizes))
        End If
        ' When IsContribuyente is False, the text returned by ElTipo_Contribuyente is added as a
        ' header line.
        If IsContribuyente = False Then
            VmaxHere.TextoNoFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
        End If
        If Cond_pago = True Then
            VmaxHere.TextoNoFiscal(Left("CREDITO, Vence: " + FechaVence, isizes))
        Else
            VmaxHere.TextoNoFiscal("VENTA DE CONTADO")
        End If

        VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
        Try
            Dim i As Integer
            For i = 0 To Dseek.Rows.Count - 1
                discprod = 0
                If IsNumeric(Dseek.Item(16, i).Value) Then
                    discprod = Dseek.Item(16, i).Value
                End If

                ' The full unit price goes to the printer, and the line discount is sent
                ' separately as an ItemDesc. Example: price 10, quantity 3 and discount 5 give
                ' Subt 30 and DescuesProd 1.5, and 28.5 is added to the tax bucket.
                Costot = Dseek.Item(3, i).Value
                Subt = Costot * Dseek.Item(0, i).Value
                Dim DescuesProd As Double = Subt * discprod / 100

                ' Tax names map to printer codes "0" to "4". Index 0 and any unmatched name go to
                ' "0" and biE. Indexes 1–3 go to "1"–"3" with bi1–bi3, and index 5 goes to "4"
                ' with bi6. Index 4 is not tested here, so those rows also land in the exempt
                ' bucket.
                If Dseek.Item(5, i).Value = DevTaxNameSTR(0) Then
                    iva = "0"
                    biE += Subt - DescuesProd
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(1) Then
                    iva = "1"
                    bi1 += Subt - DescuesProd
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(2) Then
                    iva = "2"
                    bi2 += Subt - DescuesProd
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(3) Then
                    iva = "3"
                    bi3 += Subt - DescuesProd
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(5) Then
                    iva = "4"
                    bi6 += Subt - DescuesProd
                Else
                    iva = "0"
                    biE += Subt - DescuesProd
                End If

                samet = 0
                'Por simetria desctoitem--> lateral   descrip... (0.000) (Precio Unidad)  ((T))   Precio total...(14 PArTes)
                If Dseek.Item(0, i).Value <= 0 Then
                    ' Rows with quantity 0 or less print only as text, up to 48 characters. The
                    ' bucket above still received their Subt, which is 0 for quantity 0 and
                    ' negative for a negative quantity.
                    VmaxHere.TextoNoFiscal(Left(Dseek.Item(2, i).Value, 48))
                Else
                    Dim larg1 As Integer = 20
                    Dim zitem As String = Dseek.Item(2, i).Value
                    Dim po11 As String
                    ' Quantity is sent with three decimals and the price with two, with any comma
                    ' turned into a dot, so quantity 2 becomes "2.000" and price 12.5 becomes
                    ' "12.50". The description is padded or cut to exactly 20 characters.
                    po11 = Format(CDbl(Dseek.Item(0, i).Value), "0.000")
                    samet = VmaxHere.Item(Left(zitem + Strings.Space(larg1), larg1), Replace(po11, ",", "."), Replace(Format(Costot, "0.00"), ",", "."), iva, 1, isizes)

                    ' An item error only sets PFNerror. The loop keeps sending the remaining rows,
                    ' and the document is cancelled after the loop.
                    If samet > 0 Then
                        PFNerror = True
                    End If

                    ' With Fis3 set, a description longer than 22 characters gets a follow-up text
                    ' line from character 21. Descriptions of 21 or 22 characters show only their
                    ' first 20 on the item.
                    If Fis3 = True Then
                        If zitem.Length > larg1 + 2 Then
                            VmaxHere.TextoNoFiscal(Mid(zitem, larg1 + 1, isizes))
                        End If
                    End If
                    ' The line discount is sent right after its item, labelled "Descuento <pct> %"
                    ' and cut to 20 characters, with the amount using a dot decimal.
                    If discprod > 0 Then
                        ''Descuento 35.00 %      xxxxxxxxx.yy
                        samet = VmaxHere.ItemDesc(Left("Descuento " & discprod & " %" + Space(20), 20), "1000", Replace(Format(DescuesProd, "0.00"), ",", "."), iva, "0", 40)
                        If samet > 0 Then
                            PFNerror = True
                        End If
                    End If
                End If
                ' Column 10 holds serial numbers separated by "#", printed only when PREPARAsERIAL
                ' is False. The loop stops before the last piece, so "A#B#" prints A and B, while
                ' "A#B" prints only A. Each line also shows the warranty from column 7.
                If Trim(Dseek.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim seriales() As String = Split(Dseek.Item(10, i).Value, "#")
                    Dim recs As Integer
                    For recs = LBound(seriales) To UBound(seriales) - 1
                        VmaxHere.TextoNoFiscal(Left("S/N: " + seriales(recs) + " Gtia: " & Dseek.Item(7, i).Value, isizes))
                    Next

                End If
            Next

            ' An item or line-discount error cancels the document, which closes the port, and
            ' jumps to the label that ends with False.
            If PFNerror Then
                Vx_CancelDF()
                GoTo Ultimo
            End If
            samet = 0
            ' The global discount percentage is applied to each tax bucket separately, so prdes 10
            ' on bi1 200 gives 20. Format follows the current culture's decimal separator, and
            ' Replace removes only a comma. DescuentoCF receives the amounts in the order exempt,
            ' bucket 1, 2, 3, then bucket 6.
            If prdes > 0 Then
                ' The percentage label has at least two integer digits, so 5 becomes "05.00" in a
                ' dot-decimal culture.
                Dim cutdescu As String = Format(prdes, "00.00")

                Dim montos(6) As String
                montos(0) = Replace(Format((bi1 * prdes) / 100, "0.00"), ",", "")
                montos(1) = Replace(Format((bi2 * prdes) / 100, "0.00"), ",", "")
                montos(2) = Replace(Format((bi3 * prdes) / 100, "0.00"), ",", "")
                montos(3) = Replace(Format((biE * prdes) / 100, "0.00"), ",", "")
                montos(4) = Replace(Format((bi5 * prdes) / 100, "0.00"), ",", "")
                montos(5) = Replace(Format((bi6 * prdes) / 100, "0.00"), ",", "")

                samet = VmaxHere.DescuentoCF("Descuento " + cutdescu + " %", montos(3), montos(0), montos(1), montos(2), montos(5))
                If samet > 0 Then
                    samet = -Vx_CancelDF()
                    PFNerror = True
                    Return False
                End If
            End If


            ' The surcharge uses the same per-bucket calculation as the discount and is applied
            ' after it, on the same undiscounted bucket totals.
            If prRec > 0 Then
                Dim cutrecargo As String = Format(prRec, "00.00")

                Dim montos(6) As String
                montos(0) = Replace(Format((bi1 * prRec) / 100, "0.00"), ",", "")
                montos(1) = Replace(Format((bi2 * prRec) / 100, "0.00"), ",", "")
                montos(2) = Replace(Format((bi3 * prRec) / 100, "0.00"), ",", "")
                montos(3) = Replace(Format((biE * prRec) / 100, "0.00"), ",", "")
                montos(4) = Replace(Format((bi5 * prRec) / 100, "0.00"), ",", "")
                montos(5) = Replace(Format((bi6 * prRec) / 100, "0.00"), ",", "")

                samet = VmaxHere.RecargoCF("Recargo " + cutrecargo + " %", montos(3), montos(0), montos(1), montos(2), montos(5))
                If samet > 0 Then
                    samet = -Vx_CancelDF()
                    PFNerror = True
                    Return False
                End If
            End If

            ' With IGTF, the subtotal call carries the IGTF amount as twelve integer digits and
            ' two decimals, so 30 becomes "000000000030.00" in a dot-decimal culture. If SubtotalT
            ' fails, SubtotalT_sinRetorno is tried with the same value, and only its code is
            ' checked.
            If NmontoIGTF > 0 Then
                Dim grancon As String = Replace(Format(NmontoIGTF, "000000000000.00"), ",", "")
                samet = VmaxHere.SubtotalT(grancon)
                If samet > 0 Then
                    samet = VmaxHere.SubtotalT_sinRetorno(grancon)
                End If
            Else
                samet = VmaxHere.Subtotal()
            End If

            If samet > 0 Then
                samet = -Vx_CancelDF()
                PFNerror = True
                Return False
            End If

            If PFNerror Then
                Vx_CancelDF()
                GoTo Ultimo
            End If

            samet = 0
            ' Registers one payment for Mipago1, with det_Pago cut to 20 characters; the
            ' per-method breakdown follows as text from VX_MediosPagos. A failure here cancels
            ' without setting PFNerror.
            samet = VmaxHere.PagoCF(Replace(Format(Mipago1, "0.00"), ",", ""), Left(det_Pago, 20), 1)
            If samet > 0 Then
                Vx_CancelDF()
                Return False
            End If

            VX_MediosPagos(MontosPagados, MontosPagadosDet, NmontoIGTF)

            ' FisMsgDynamic prints only when longer than two characters, on at most two lines of
            ' isizes characters.
            If FisMsgDynamic.Length > 2 Then
                VmaxHere.TextoNoFiscal(Left(FisMsgDynamic.ToString, isizes))

                If FisMsgDynamic.Length > isizes Then
                    VmaxHere.TextoNoFiscal(Mid(FisMsgDynamic.ToString, isizes + 1, isizes))
                End If
            End If

            If mensajeNuevo.Length > 1 Then
                VmaxHere.TextoNoFiscal(Left(mensajeNuevo, isizes))
            End If

            ' With Fis8, the exchange-rate note built by ColetillaTasaCambioFiscal for MontoApagar
            ' is added before closing.
            If Fis8 Then
                VmaxHere.TextoNoFiscal(Left(ColetillaTasaCambioFiscal(MontoApagar, 0), isizes))
            End If
            samet = 0
            ' Cerrar closes the fiscal document. On failure, Vx_CancelDF closes the port; on
            ' success, the explicit Vx_Closeport below does.
            samet = VmaxHere.Cerrar()
            If samet > 0 Then
                Vx_CancelDF()
                Return False
            End If

            Vx_Closeport()

            If PFNerror = True Then
                Return False
            End If

            Return True

        Catch ex As Exception
            ' An exception inside the Try cancels the document, sets PFNerror, closes the port and
            ' returns False. Exceptions raised while the header is built, before the Try, reach
            ' the caller.
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            Vx_CancelDF()
            PFNerror = True
            Vx_Closeport()
            Return False
        End Try
' Target of the GoTo statements (labels ignore case in Visual Basic); reaching it ends the
' function with the default False.
ultimo:
    End Function

    ''-------------------------------------------------------------------
    ''----------------------------------------------------------------------------
    '' Nota de Crédito
    Friend Function Vx_LegNotaCR(ByVal det_Pago As String, ByVal Obji As Object, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago1 As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal isizes As Integer, ByVal NmontoIGTF As Double) As Boolean
        ' Prints a fiscal credit note using the same sequence as Vx_Legal. AbrirCF gets document
        ' type "2", the affected invoice nota1, the printer serial serialprt1, nota2 without
        ' slashes and a fixed time "12:00". Items are sent with ItemDev. Every parameter is
        ' required here, unlike the optional trailing ones of Vx_Legal.
        Dim iva As String
        Dim Subt As Double
        Dim Costot As Double
        Dim bi1 As Double
        Dim bi2 As Double
        Dim bi3 As Double
        Dim biE As Double
        Dim bi5 As Double
        Dim bi6 As Double
        Dim discprod As Double
        Dim Dseek As DataGridView
        Dseek = Obji
        Vx_Inicia()
        PFNerror = False
        If Vx_StatusEstado() = 0 Then
        Else
            Vx_CancelDF()
            Return False
        End If

        If PFNerror = True Then
            GoTo ultimo
        End If

        Dim samet As UInteger

        If cii = vbNullString Then
            clinti = "N/A"
            cii = "N/A"
        End If

        ''Abrir Factura Fiscal -- Datos del Cliente
        samet = VmaxHere.AbrirCF(Left(clinti, 120), Left(cii, 12), "2", nota1, serialprt1, Replace(nota2, "/", ""), "12:00", isizes)
        ' The number read back is stored as the credit-note number before the open code is
        ' checked.
        NCreditoGeneral = VmaxHere.RetornoAbrirFactura.uiNumeroFactura
        If samet > 0 Then
            Vx_CancelDF()
            PFNerror = True
            Return False
        End If
        samet = -0

        ''Segunda Linea (Dir)
        If diri <> vbNullString Then
            samet = VmaxHere.TextoNoFiscal(Left(diri.ToUpper(), isizes))
            If diri.Length > isizes Then
                VmaxHere.TextoNoFiscal(Mid(diri, isizes + 1, isizes))
            End If
        End If

        ''Tercera Linea (Tlf)
        If tili <> vbNullString Then
            samet = VmaxHere.TextoNoFiscal("Telf." & Left(tili.ToUpper(), isizes))
        End If

        ''Cuarta Linea (Pedido y/o Vendedor)
        If PedNum <> 0 Then
            VmaxHere.TextoNoFiscal(Left("Pedido: " & PedNum, isizes))
        End If

        If vendedor.Length > 2 Then
            VmaxHere.TextoNoFiscal(Left("Vendedor: " & vendedor, isizes))
        End If

        If Transporte <> vbNullString Then
            VmaxHere.TextoNoFiscal(Left("Transporte: " + Transporte.ToUpper(), isizes))
        End If
        If CajasBul <> vbNullString Then
            VmaxHere.TextoNoFiscal(Left("Cajas: " + CajasBul, isizes))
        End If

        If IsContribuyente = False Then
            VmaxHere.TextoNoFiscal(ElTipo_Contribuyente(MyContribuyentE, MyCodeCountry))
        End If
        If Cond_pago = True Then
            VmaxHere.TextoNoFiscal(Left("CREDITO, Vence: " + FechaVence, isizes))
        Else
            VmaxHere.TextoNoFiscal("VENTA DE CONTADO")
        End If

        VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))

        Try
            Dim i As Integer
            For i = 0 To Dseek.Rows.Count - 1
                discprod = 0
                If IsNumeric(Dseek.Item(16, i).Value) Then
                    discprod = Dseek.Item(16, i).Value
                End If

                Costot = Dseek.Item(3, i).Value
                Subt = Costot * Dseek.Item(0, i).Value
                Dim DescuesProd As Double = Subt * discprod / 100

                If Dseek.Item(5, i).Value = DevTaxNameSTR(0) Then
                    iva = "0"
                    biE += Subt - DescuesProd
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(1) Then
                    iva = "1"
                    bi1 += Subt - DescuesProd
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(2) Then
                    iva = "2"
                    bi2 += Subt - DescuesProd
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(3) Then
                    iva = "3"
                    bi3 += Subt - DescuesProd
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(5) Then
                    iva = "4"
                    bi6 += Subt - DescuesProd
                Else
                    iva = "0"
                    biE += Subt - DescuesProd
                End If

                samet = 0
                'Por simetria desctoitem--> lateral   descrip... (0.000) (Precio Unidad)  ((T))   Precio total...(14 PArTes)
                If Dseek.Item(0, i).Value <= 0 Then
                    VmaxHere.TextoNoFiscal(Left(Dseek.Item(2, i).Value, 48))
                Else
                    Dim larg1 As Integer = 20
                    Dim zitem As String = Dseek.Item(2, i).Value
                    Dim po11 As String
                    po11 = Format(CDbl(Dseek.Item(0, i).Value), "0.000")

                    ' Returned items go through ItemDev, with the same argument layout and
                    ' formatting as Item in Vx_Legal.
                    samet = VmaxHere.ItemDev(Left(zitem + Strings.Space(larg1), larg1), Replace(po11, ",", "."), Replace(Format(Costot, "0.00"), ",", "."), iva, 1, isizes)
                    If Fis3 = True Then
                        If zitem.Length > larg1 + 2 Then
                            VmaxHere.TextoNoFiscal(Mid(zitem, larg1 + 1, isizes))
                        End If
                    End If
                    If samet > 0 Then
                        PFNerror = True
                    End If
                    If discprod > 0 Then
                        ''Descuento 35.00 %      xxxxxxxxx.yy
                        samet = VmaxHere.ItemDesc(Left("Descuento " & discprod & " %" + Space(20), 20), "1000", Replace(Format(DescuesProd, "0.00"), ",", "."), iva, "0", 40)
                        If samet > 0 Then
                            PFNerror = True
                        End If
                    End If
                End If
                If Trim(Dseek.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim seriales() As String = Split(Dseek.Item(10, i).Value, "#")
                    Dim recs As Integer
                    For recs = LBound(seriales) To UBound(seriales) - 1
                        VmaxHere.TextoNoFiscal(Left("S/N: " + seriales(recs) + " Gtia: " & Dseek.Item(7, i).Value, isizes))
                    Next

                End If
            Next

            If PFNerror Then
                Vx_CancelDF()
                GoTo Ultimo
            End If
            samet = 0
            ' Discount, surcharge and subtotal follow the same per-bucket rules and argument order
            ' as in Vx_Legal.
            If prdes > 0 Then
                Dim cutdescu As String = Format(prdes, "00.00")

                Dim montos(6) As String
                montos(0) = Replace(Format((bi1 * prdes) / 100, "0.00"), ",", "")
                montos(1) = Replace(Format((bi2 * prdes) / 100, "0.00"), ",", "")
                montos(2) = Replace(Format((bi3 * prdes) / 100, "0.00"), ",", "")
                montos(3) = Replace(Format((biE * prdes) / 100, "0.00"), ",", "")
                montos(4) = Replace(Format((bi5 * prdes) / 100, "0.00"), ",", "")
                montos(5) = Replace(Format((bi6 * prdes) / 100, "0.00"), ",", "")

                samet = VmaxHere.DescuentoCF("Descuento " + cutdescu + " %", montos(3), montos(0), montos(1), montos(2), montos(5))
                If samet > 0 Then
                    samet = -Vx_CancelDF()
                    PFNerror = True
                    Return False
                End If
            End If


            If prRec > 0 Then
                Dim cutrecargo As String = Format(prRec, "00.00")

                Dim montos(6) As String
                montos(0) = Replace(Format((bi1 * prRec) / 100, "0.00"), ",", "")
                montos(1) = Replace(Format((bi2 * prRec) / 100, "0.00"), ",", "")
                montos(2) = Replace(Format((bi3 * prRec) / 100, "0.00"), ",", "")
                montos(3) = Replace(Format((biE * prRec) / 100, "0.00"), ",", "")
                montos(4) = Replace(Format((bi5 * prRec) / 100, "0.00"), ",", "")
                montos(5) = Replace(Format((bi6 * prRec) / 100, "0.00"), ",", "")

                samet = VmaxHere.RecargoCF("Recargo " + cutrecargo + " %", montos(3), montos(0), montos(1), montos(2), montos(5))
                If samet > 0 Then
                    samet = -Vx_CancelDF()
                    PFNerror = True
                    Return False
                End If
            End If
            If NmontoIGTF > 0 Then
                Dim grancon As String = Replace(Format(NmontoIGTF, "000000000000.00"), ",", "")
                samet = VmaxHere.SubtotalT(grancon)
                If samet > 0 Then
                    samet = VmaxHere.SubtotalT_sinRetorno(grancon)
                End If
            Else
                samet = VmaxHere.Subtotal()
            End If

            If samet > 0 Then
                samet = -Vx_CancelDF()
                PFNerror = True
                Return False
            End If

            If PFNerror Then
                Vx_CancelDF()
                GoTo Ultimo
            End If
            samet = 0
            ' One payment is registered, and VX_MediosPagos and the message lines follow, as in
            ' Vx_Legal.
            samet = VmaxHere.PagoCF(Replace(Format(Mipago1, "0.00"), ",", ""), Left(det_Pago, 20), 1)
            If samet > 0 Then
                Vx_CancelDF()
                Return False
            End If

            VX_MediosPagos(MontosPagados, MontosPagadosDet, NmontoIGTF)

            If FisMsgDynamic.Length > 2 Then
                VmaxHere.TextoNoFiscal(Left(FisMsgDynamic.ToString, isizes))

                If FisMsgDynamic.Length > isizes Then
                    VmaxHere.TextoNoFiscal(Mid(FisMsgDynamic.ToString, isizes + 1, isizes))
                End If
            End If

            If mensajeNuevo.Length > 1 Then
                VmaxHere.TextoNoFiscal(Left(mensajeNuevo, isizes))
            End If

            If Fis8 Then
                VmaxHere.TextoNoFiscal(Left(ColetillaTasaCambioFiscal(MontoApagar, 0), isizes))
            End If
            samet = 0
            samet = VmaxHere.Cerrar()
            If samet > 0 Then
                Vx_CancelDF()
                Return False
            End If

            Vx_Closeport()

            If PFNerror = True Then
                Return False
            End If

            Return True

        Catch ex As Exception
            MsgBox("Ocurrió un Error durante la facturación, ¡Se cancelará la Impresión!", MsgBoxStyle.Critical, "Error al facturar")
            ' No explicit Vx_Closeport is needed here, because Vx_CancelDF closes the port.
            Vx_CancelDF()
            PFNerror = True
            Return False
        End Try
' Target of the GoTo statements; reaching it ends the function with the default False.
ultimo:
    End Function


    ''---------------------------------------------------
    Friend Function Vx_CopiaFull(ByVal nrft As Integer, ByVal det_Pago As String, Obji As Object, ByVal SubTotal As Double, ByVal MontoApagar As Double, ByVal prdes As Double, ByVal Tot_Desc As Double, ByVal prRec As Double, ByVal Tot_Recargo As Double, ByVal Cond_pago As Boolean, ByVal clinti As String, ByVal cii As String, ByVal diri As String, ByVal tili As String, ByVal FechaEmite As String, ByVal FechaVence As String, ByVal vendedor As String, ByVal Transporte As String, ByVal CajasBul As String, ByVal MontosPagados() As Double, ByVal MontosPagadosDet() As String, ByVal Mipago As Double, ByVal mensajeNuevo As String, ByVal PedNum As Integer, ByVal b1 As Double, ByVal b2 As Double, ByVal b3 As Double, ByVal b5 As Double, ByVal be As Double, ByVal i1 As Double, ByVal i2 As Double, ByVal i3 As Double, ByVal isizes As Short, ByVal itipo As Short, ByVal nota1 As String, ByVal nota2 As String, ByVal serialprt1 As String, ByVal NmontoIGTF As Double) As Boolean
        ' Prints a non-fiscal copy of an invoice (itipo 0), a credit note (1) or a debit note (any
        ' other value). The company header is centered, followed by the number and date, the
        ' client block and the items. The totals come entirely from the arguments (SubTotal,
        ' discount, surcharge, bases b1–b3, b5 and be, taxes i1–i3, IGTF). Only each row's line
        ' values are computed from the grid.
        Dim rate As String
        Dim Dseek As DataGridView
        Dim Costot As Double
        Dim Subt As Double
        Dseek = Obji
        Dim discprod As Double
        Dim sevx As New System.Text.StringBuilder
        Vx_Inicia()
        Dim intern As Integer = VmaxHere.AbrirDNF()
        If intern > 0 Then
            Return False
        End If
        Try
            ' Centering pads with half the free width, and CInt rounds halves to even. Example:
            ' isizes 40 and "SENIAT" leave 34, giving 17 spaces, while a 7-character text leaves
            ' 33 and 16.5 rounds to 16. A tax id longer than isizes gives a negative count, and
            ' Space then throws into the catch.
            VmaxHere.TextoNoFiscal(Space(CInt((isizes - "SENIAT".Length) / 2)) & "SENIAT")
            VmaxHere.TextoNoFiscal(Space(CInt((isizes - RifEmpresa.ToString.Length) / 2)) & RifEmpresa.ToString)
            VmaxHere.TextoNoFiscal(Space(CInt((isizes - Left(NombreEmpresa.ToString, isizes).Length) / 2)) & Left(NombreEmpresa.ToString, isizes))
            VmaxHere.TextoNoFiscal(Space(CInt((isizes - Left(DirEmpresa.ToString, isizes).Length) / 2)) & Left(DirEmpresa.ToString, isizes))
            VmaxHere.TextoNoFiscal(Space(CInt((isizes - Left(TelEmpresa.ToString, isizes).Length) / 2)) & Left(TelEmpresa.ToString, isizes))
            VmaxHere.TextoNoFiscal(" ")

            If itipo = 0 Then
                ' The number is zero-padded to eight digits and pushed to the right edge:
                ' "FACTURA: " (9 characters) + isizes − 17 spaces + 8 digits = isizes. The credit
                ' and debit labels use isizes − 24 spaces for their 16-character prefixes.
                VmaxHere.TextoNoFiscal("FACTURA: " + Strings.Space(isizes - 17) + Format(nrft, "00000000"))
                VmaxHere.TextoNoFiscal("FECHA: " + FechaEmite)

            ElseIf itipo = 1 Then
                VmaxHere.TextoNoFiscal("NOTA DE CREDITO " + Strings.Space(isizes - 24) + Format(nrft, "00000000"))
                VmaxHere.TextoNoFiscal("FECHA: " + FechaEmite)
                ' Paper wider than 77 columns puts the affected-invoice data on one line; narrower
                ' paper splits it over three.
                If isizes > 77 Then
                    VmaxHere.TextoNoFiscal(Left("FACT. AFECT: " + nota1 + " DE FECHA: " + nota2 + " SERIAL IMPR: " + serialprt1, isizes))
                Else
                    VmaxHere.TextoNoFiscal(Left("FACTURA AFECTADA: " + nota1, isizes))
                    VmaxHere.TextoNoFiscal(Left("DE FECHA: " + nota2, isizes))
                    VmaxHere.TextoNoFiscal(Left("SERIAL IMPRESORA: " + serialprt1, isizes))
                End If
            Else
                VmaxHere.TextoNoFiscal("NOTA DE DEBITO: " + Strings.Space(isizes - 24) + Format(nrft, "00000000"))
                VmaxHere.TextoNoFiscal("FECHA: " + FechaEmite)
                If isizes > 77 Then
                    VmaxHere.TextoNoFiscal(Left("FACT. AFECT: " + nota1 + " DE FECHA: " + nota2 + " SERIAL IMPR: " + serialprt1, isizes))
                Else
                    VmaxHere.TextoNoFiscal(Left("FACTURA AFECTADA: " + nota1, isizes))
                    VmaxHere.TextoNoFiscal(Left("DE FECHA: " + nota2, isizes))
                    VmaxHere.TextoNoFiscal(Left("SERIAL IMPRESORA: " + serialprt1, isizes))
                End If
            End If
            If clinti <> vbNullString Then
                ' The client takes isizes − 9 characters after "CLIENTE: ", and the rest continues
                ' upper-cased on a second line of up to isizes characters.
                VmaxHere.TextoNoFiscal("CLIENTE: " + Left(clinti, isizes - 9))
            End If
            If clinti <> vbNullString AndAlso clinti.Length > isizes - 9 Then
                VmaxHere.TextoNoFiscal(Mid(UCase(clinti), isizes - 9 + 1, isizes))
            End If

            If cii <> vbNullString Then
                VmaxHere.TextoNoFiscal(Left(IDpais.ToString + ": " + cii, isizes))
            End If
            If diri <> vbNullString Then
                VmaxHere.TextoNoFiscal(Left(diri, isizes))
            End If
            If diri <> vbNullString AndAlso diri.Length > isizes Then
                VmaxHere.TextoNoFiscal(Mid(diri, isizes + 1, isizes))
            End If
            If tili <> vbNullString Then
                VmaxHere.TextoNoFiscal(Left("Tlf: " + tili, isizes))
            End If

            Dim cncatMn As String = ""

            ' The order number always prints, even when 0, cut to 19 characters plus two spaces.
            ' The seller fills at most isizes − 21 characters, so the line stays within isizes.
            cncatMn = Left("Pedido: " & PedNum, 19) + "  "
            If vendedor.Length > 2 Then
                cncatMn += Left("Vend: " + vendedor, isizes - 21)
            End If
            VmaxHere.TextoNoFiscal(cncatMn)

            cncatMn = ""
            ' Packages take up to 15 characters plus two spaces and transport up to isizes − 17.
            ' The line prints only when something was added.
            If CajasBul <> vbNullString Then
                cncatMn = Left("Bultos: " + CajasBul, 15) + "  "
            End If
            If Transporte <> "" Then
                cncatMn += Left("Transp: " + Transporte, isizes - 17)
            End If
            If cncatMn.Length > 1 Then
                VmaxHere.TextoNoFiscal(cncatMn)
            End If

            If Cond_pago = True Then
                VmaxHere.TextoNoFiscal(Left("VENTA A CREDITO, Vence: " + FechaVence, isizes))
            Else
                VmaxHere.TextoNoFiscal("VENTA DE CONTADO")
            End If

            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            Dim i As Integer

            For i = 0 To Dseek.Rows.Count - 1
                If Dseek.Item(5, i).Value = DevTaxNameSTR(0) Then
                    rate = "(E)"
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(1) Then
                    rate = Iva1 & "%"
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(2) Then
                    rate = Iva2 & "%"
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(3) Then
                    rate = Iva3 & "%"
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(4) Then
                    rate = 0 & "%"
                ElseIf Dseek.Item(5, i).Value = DevTaxNameSTR(5) Then
                    rate = "P"
                Else
                    rate = "(E)"
                End If

                discprod = 0
                If IsNumeric(Dseek.Item(16, i).Value) Then
                    discprod = Dseek.Item(16, i).Value
                End If

                ' The line discount is taken off the unit price first, as in Vx_Pedidos, so price
                ' 50 with 10 percent and quantity 3 gives 45 and 135.
                Costot = Dseek.Item(3, i).Value - ((Dseek.Item(3, i).Value * discprod) / 100)
                Subt = Costot * Dseek.Item(0, i).Value
                Dim detmm2 As String = Dseek.Item(2, i).Value
                If Fis1 = True Then
                    detmm2 = Dseek.Item(1, i).Value.ToString + "-" & Dseek.Item(2, i).Value
                End If
                Dim libreexenta As String = "(G)"
                If rate = "(E)" Then
                    libreexenta = "(E)"
                End If
                If Dseek.Item(0, i).Value <= 0 Then
                    VmaxHere.TextoNoFiscal(Left(detmm2, isizes))
                Else
                    ' The wide layout uses fixed widths of 9, 38, 3, 13 and 13 with single spaces,
                    ' 80 characters in all. On narrower paper, quantity 1 shows grid column 4 as
                    ' its amount, and any other quantity prints "qty x price" followed by the
                    ' description and marker, with no amount.
                    If isizes > 77 Then
                        VmaxHere.TextoNoFiscal(Right(Space(9) + My_Formati(Dseek.Item(0, i).Value, 3, 0), 9) + " " + Left(detmm2.ToUpper + Space(38), 38) + " " + libreexenta + " " + Right(Space(13) + Format(Costot, "#,##0.00"), 13) + " " + Right(Space(13) + Format(Subt, "#,##0.00"), 13))
                    Else
                        If Dseek.Item(0, i).Value = 1 Then
                            VmaxHere.TextoNoFiscal(Left(detmm2 + Space(isizes), isizes - 22) + " " + libreexenta + " " + Right(Space(17) + Mone.ToString() + Format(CDbl(Dseek.Item(4, i).Value), "#,##0.00"), 17))
                        Else
                            VmaxHere.TextoNoFiscal(My_Formati(Dseek.Item(0, i).Value, 3, 0) & " x " + Mone.ToString() + Format(Costot, "#,##0.00"))
                            VmaxHere.TextoNoFiscal(Left(detmm2, isizes - 4) + " " + libreexenta)
                        End If
                    End If
                End If
                If discprod > 0 Then
                    VmaxHere.TextoNoFiscal("Descuento en Producto " & discprod & "% ")
                End If

                ' Here every piece after splitting on "#" is printed, including an empty last one,
                ' so "A#B#" prints S/N lines for A, B and an empty value.
                If Trim(Dseek.Item(10, i).Value) <> "" And PREPARAsERIAL = False Then
                    Dim seriales() As String = Split(Dseek.Item(10, i).Value, "#")
                    Dim recs As Integer
                    For recs = LBound(seriales) To UBound(seriales)
                        VmaxHere.TextoNoFiscal(Left("S/N: " + seriales(recs), isizes))
                    Next
                End If
            Next

            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' Subtotal, discount, surcharge and tax lines use the layout of isizes − 18, a space
            ' and 17 characters, with the currency symbol before each amount.
            VmaxHere.TextoNoFiscal(Left("SUBTTL " + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(SubTotal, "#,##0.00"), 17)) ''Subtotal                        

            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            If prdes > 0 Then
                Dim txstr As String = Format(prdes, "00.00")
                VmaxHere.TextoNoFiscal(Left("DESCUENTO " + txstr + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(Tot_Desc, "#,##0.00"), 17))
            End If
            If prRec > 0 Then
                Dim txstr As String = Format(prRec, "00.00")
                VmaxHere.TextoNoFiscal(Left("RECARGO " + txstr + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(Tot_Recargo, "#,##0.00"), 17))
            End If

            If be > 0 Then
                VmaxHere.TextoNoFiscal(Left("TOTAL EXENTO " + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(be, "#,##0.00"), 17))
            End If
            ' Each positive tax base prints with its rate from Iva1–Iva3 formatted as "00.00", and
            ' the matching tax amount i1–i3 prints on the next line.
            If b1 > 0 Then
                VmaxHere.TextoNoFiscal(Left("BI G (" + Format(Iva1, "00.00") & "%)" + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(b1, "#,##0.00"), 17))
                VmaxHere.TextoNoFiscal(Left("IVA G (" + Format(Iva1, "00.00") & "%)" + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(i1, "#,##0.00"), 17))
            End If

            If b2 > 0 Then
                VmaxHere.TextoNoFiscal(Left("BI G (" + Format(Iva2, "00.00") & "%)" + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(b2, "#,##0.00"), 17))
                VmaxHere.TextoNoFiscal(Left("IVA G (" + Format(Iva2, "00.00") & "%)" + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(i2, "#,##0.00"), 17))
            End If

            If b3 > 0 Then
                VmaxHere.TextoNoFiscal(Left("BI G (" + Format(Iva3, "00.00") & "%)" + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(b3, "#,##0.00"), 17))
                VmaxHere.TextoNoFiscal(Left("IVA G (" + Format(Iva3, "00.00") & "%)" + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(i3, "#,##0.00"), 17))
            End If

            If b5 > 0 Then
                VmaxHere.TextoNoFiscal(Left("BI " + DevTallaName(5) + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(b5, "#,##0.00"), 17))
            End If
            ' The IGTF block shows NmontoIGTF as the base and the tax amount returned by
            ' DevCalculoTotalIGTF.
            If NmontoIGTF > 0 Then
                VmaxHere.TextoNoFiscal(Left("BI IGTF 3%" + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(NmontoIGTF, "#,##0.00"), 17))
                VmaxHere.TextoNoFiscal(Left("IGTF 3% " + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(DevCalculoTotalIGTF(NmontoIGTF), "#,##0.00"), 17))
            End If
            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            VmaxHere.TextoNoFiscal(Left("TOTAL " + Space(isizes), isizes - 18) & " " + Right(Space(17) + Mone.ToString() + Format(MontoApagar, "#,##0.00"), 17))
            VmaxHere.TextoNoFiscal(StrDup(isizes, "-"))
            ' A cash sale prints the payment description upper-cased, and a credit sale prints
            ' only "VENTA CREDITO". mensajeNuevo prints whole, without being cut to isizes.
            If Cond_pago = True Then
                VmaxHere.TextoNoFiscal("VENTA CREDITO")
            Else
                VmaxHere.TextoNoFiscal(det_Pago.ToUpper())
            End If
            VmaxHere.TextoNoFiscal(mensajeNuevo)

            intern = VmaxHere.CerrarDNF()

            Vx_Closeport()
            If intern > 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            VmaxHere.CerrarDNF()
            Vx_Closeport()
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Opens the port and a non-fiscal document, then closes the port; no text is printed.
    ''' </summary>
    Friend Sub Vx_Hojaseriales(nameC As String, cirif As String, factNu As String, fecholo As Date, dcmto As String, ByVal Obji As Object)
        Vx_Inicia()
        Dim intern As Integer = VmaxHere.AbrirDNF()
        Vx_Closeport()
    End Sub
    ''----------------------------------------------------------------------------------
    ''----------------------------------------------------------------------------------
    ''------Interpretar
    Friend Function VX_CuponSorteoPRT(Detmon As String, isizes As Short) As Boolean
        ' An empty Detmon leaves through Exit Function with the default False, before the port is
        ' opened.
        If Detmon = vbNullString Then
            Exit Function
        End If
        Vx_Inicia()
        Dim z1 As Integer = VmaxHere.AbrirDNF()
        If z1 > 0 Then
            Return False
        End If
        Try
            ' Fields by position: 0 invoice, 1 amount, 2 client, 3 id, 4 address, 5 phone, 6 date,
            ' 7 printer serial. At least 8 are needed, and field 1 must convert with CDbl.
            ' Otherwise the catch closes the document and returns False.
            Dim detmm3() As String = Split(Detmon, "|")

            VmaxHere.TextoNoFiscal("CUPON")
            VmaxHere.TextoNoFiscal(Left("CLIENTE: " + detmm3(2), isizes))
            VmaxHere.TextoNoFiscal(Left(IDpais.ToString + ": " + detmm3(3), isizes))
            VmaxHere.TextoNoFiscal(Left("Dirección: " + detmm3(4), isizes))
            VmaxHere.TextoNoFiscal(Left("Teléfono: " + detmm3(5), isizes))
            VmaxHere.TextoNoFiscal(Left("FACTURA: " + detmm3(0) + " de Fecha: " + detmm3(6), isizes))
            If detmm3(7) <> "" Then
                VmaxHere.TextoNoFiscal(Left("SERIAL IMPRESORA FISCAL: " + detmm3(7), isizes))
            End If
            ' The amount is converted with CDbl, which follows the current culture, and formatted
            ' through My_Formati with DecTot decimals.
            VmaxHere.TextoNoFiscal(Left("Monto de la Compra: " + Mone.ToString() + " " + My_Formati(CDbl(detmm3(1)), DecTot, 1), isizes))

            z1 = VmaxHere.CerrarDNF()

            Vx_Closeport()

            If z1 > 0 Then
                Return False
            End If

            Return True
        Catch ex As Exception
            VmaxHere.CerrarDNF()
            Vx_Closeport()
            Return False
        End Try
    End Function
End Class
