' Wraps calls to the fiscal printer driver object DTPDfiscal. It covers printer error codes, the
' cash drawer, audit memory reprints by number, Wi-Fi status and setup, and a non-fiscal document
' printed from grid rows. Each public operation calls QUO_Iniciopts before its driver calls and
' QUO_CerrarPuerto after them, on success, error and exception paths alike. Driver calls return
' integer codes, and most callers treat a code greater than zero as an error. They pass that code
' as a string to QUO_StatusErroRCMD, which shows the message and reports whether it was an error.
Imports System.IO.Ports
Imports DTPDFiscalCOM
Partial Public Class FiscalPrinters_IICorpEcrs

    ''' <summary>
    ''' Matches the code as an exact string, so only "0" returns False. Every other input returns
    ''' True after showing a message box, including unlisted codes, "00", padded text or an empty
    ''' string. Callers that assign Not of this result therefore get False for any nonzero code.
    ''' </summary>
    Private Function QUO_StatusErroRCMD(ByVal nError As String) As Boolean
        Select Case nError
            Case "0"
                Return False
            Case "257"
                MsgBox("Error 257 - Comando inválido en el estado actual", vbExclamation, "Error de Comando")
                Return True
            Case "258"
                MsgBox("Error 258 - Comando inválido en el documento actual", vbExclamation, "Error de Comando")
                Return True
            Case "259"
                MsgBox("Error " & nError & "  Jumper de programación conectado", vbExclamation, "Error de Comando")
                Return True
            Case "261"
                MsgBox("Error " & nError & " Comando solo aceptado con el jumper de servicio", vbExclamation, "Error de Comando")
                Return True
            Case "263"
                MsgBox("Error " & nError & " Comando inválido", vbExclamation, "Error de Comando")
                Return True
            Case "265"
                MsgBox("Error " & nError & " Falta un campo obligatorio en el comando", vbExclamation, "Error de Comando")
                Return True
            Case "272"
                MsgBox("Error " & nError & " Longitud de un campo del comando inválida", vbExclamation, "Error de Comando")
                Return True
            Case "273"
                MsgBox("Error " & nError & " Valor de un campo del comando inválido o fuera de rango", vbExclamation, "Error de Comando")
                Return True
            Case "274"
                MsgBox("Error " & nError & " Tasa de impuesto inactiva", vbExclamation, "Error de Comando")
                Return True
            Case "275"
                MsgBox("Error " & nError & " Monto máximo por día excedido", vbExclamation, "Error de Comando")
                Return True
            Case "276"
                MsgBox("Error " & nError & " Monto máximo por documento excedido", vbExclamation, "Error de Comando")
                Return True
            Case "514"
                MsgBox("Error " & nError & " Mecanismo impresor fuera de línea", vbExclamation, "Error de Comando")
                Return True
            Case "516"
                MsgBox("Error " & nError & " Mecanismo impresor sin papel", vbExclamation, "Error de Comando")
                Return True
            Case "517"
                MsgBox("Error " & nError & " Interrupción por mecanismo impresor sin papel", vbExclamation, "Error de Comando")
                Return True
            Case "518"
                MsgBox("Error " & nError & " Mecanismo impresor sobrecalentado", vbExclamation, "Error de Comando")
                Return True
            Case "519"
                MsgBox("Error " & nError & " Interrupción por Mecanismo impresor sobrecalentado", vbExclamation, "Error de Comando")
                Return True
            Case "520"
                MsgBox("Error " & nError & " Memoria de mecanismo impresor desbordada", vbExclamation, "Error de Comando")
                Return True
            Case "521"
                MsgBox("Error " & nError & " Interrupción por Memoria de mecanismo impresor desbordada", vbExclamation, "Error de Comando")
                Return True
            Case "522"
                MsgBox("Error " & nError & " Tapa de impresor abierta", vbExclamation, "Error de Comando")
                Return True
            Case "523"
                MsgBox("Error " & nError & " Interrupción por Tapa de impresor abierta", vbExclamation, "Error de Comando")
                Return True
            Case "769"
                MsgBox("Error " & nError & " Error en la fiscalización", vbExclamation, "Error de Comando")
                Return True
            Case "770"
                MsgBox("Error " & nError & " Error en comando de cambio de fecha", vbExclamation, "Error de Comando")
                Return True
            Case "771"
                MsgBox("Error " & nError & " Fecha inválida", vbExclamation, "Error de Comando")
                Return True
            Case "1025"
                MsgBox("Error " & nError & " Número de línea de encabezado/cola inválido", vbExclamation, "Error de Comando")
                Return True
            Case "1026"
                MsgBox("Error " & nError & " RIF no puede ser modificado", vbExclamation, "Error de Comando")
                Return True
            Case "1281"
                MsgBox("Error " & nError & " Memoria de transacciones llena", vbExclamation, "Error de Comando")
                Return True
            Case "1283"
                MsgBox("Error " & nError & " Memoria de transacciones desconectada", vbExclamation, "Error de Comando")
                Return True
            Case "1285"
                MsgBox("Error " & nError & " Memoria de transacciones inválida", vbExclamation, "Error de Comando")
                Return True
            Case "1286"
                MsgBox("Error " & nError & " Memoria de transacciones nueva no activada", vbExclamation, "Error de Comando")
                Return True
            Case "1287"
                MsgBox("Error " & nError & " Error de escritura en memoria de transacciones", vbExclamation, "Error de Comando")
                Return True
            Case "1537"
                MsgBox("Error " & nError & " Comando inválido fuera de la jornada fiscal", vbExclamation, "Error de Comando")
                Return True
            Case "1538"
                MsgBox("Error " & nError & " No se ha iniciado la jornada fiscal", vbExclamation, "Error de Comando")
                Return True
            Case "1539"
                MsgBox("Error " & nError & " Memoria fiscal llena", vbExclamation, "Error de Comando")
                Return True
            Case "1540"
                MsgBox("Error " & nError & " Memoria fiscal desconectada", vbExclamation, "Error de Comando")
                Return True
            Case "1541"
                MsgBox("Error " & nError & " Memoria fiscal inválida", vbExclamation, "Error de Comando")
                Return True
            Case "1542"
                MsgBox("Error " & nError & " Se requiere emitir un reporte Z", vbExclamation, "Error de Comando")
                Return True
            Case "1543"
                MsgBox("Error " & nError & " No se encuentra el documento", vbExclamation, "Error de Comando")
                Return True
            Case "1544"
                MsgBox("Error " & nError & " Periodo fiscal sin datos", vbExclamation, "Error de Comando")
                Return True
            Case "1545"
                MsgBox("Error " & nError & " Periodo auditado sin datos", vbExclamation, "Error de Comando")
                Return True
            Case "1546"
                MsgBox("Error " & nError & " No hay más datos disponibles", vbExclamation, "Error de Comando")
                Return True
            Case "1793"
                MsgBox("Error " & nError & " Total debe ser mayor a cero", vbExclamation, "Error de Comando")
                Return True
            Case "2049"
                MsgBox("Error " & nError & " Límite de líneas de comentario en documento fiscal", vbExclamation, "Error de Comando")
                Return True
            Case "2305"
                MsgBox("Error " & nError & " Límite de líneas en documento no fiscal", vbExclamation, "Error de Comando")
                Return True
            ' Any code not listed above, including negative numbers, still counts as an error, but
            ' the message does not include the code itself.
            Case Else
                MsgBox("Error Desconocido o no tipificado del comando enviado", vbExclamation, "Error de Comando")
                Return True
        End Select
    End Function


    ''' <summary>
    ''' CInt rounds the Single to the nearest even integer on ties, so 1.5 and 2.5 both reach the
    ''' driver as 2. The port is closed on both branches, and the result is True only when the
    ''' driver returns 0 or less.
    ''' </summary>
    Public Function QUO_GavetaOpenIt(Optional ByVal elcmd As Single = 0) As Boolean
        Dim nRta As Boolean = False
        QUO_Iniciopts()
        Dim Resp As Integer = DTPDfiscal.AbrirCajonDinero(CInt(elcmd))
        ' The result of QUO_StatusErroRCMD is not used here because nRta is already False.
        If Resp > 0 Then
            QUO_StatusErroRCMD(CStr(Resp))
            QUO_CerrarPuerto()
        Else
            QUO_CerrarPuerto()
            ' A Resp of 0 or below opened the drawer.
            nRta = True
        End If
        QUO_GavetaOpenIt = nRta
    End Function

    ''' <summary>
    ''' Does not open or close the port itself. Both callers in this class call it between
    ''' QUO_Iniciopts and QUO_CerrarPuerto. PFNerror is reset only when CancelarCF returns -1, and
    ''' any other result leaves it unchanged.
    ''' </summary>
    Friend Sub QUO_CancelTR()
        Dim Resp As Integer = DTPDfiscal.CancelarCF()
        If Resp = -1 Then
            PFNerror = False
        End If
    End Sub

    ''' <summary>
    ''' Tipa is remapped before the search. 2 and 5 are rejected with False, 4 becomes 2, and any
    ''' other value passes through unchanged, so Tipa 1 searches with 1. The early exits return
    ''' before QUO_Iniciopts, so no port needs closing on those paths.
    ''' </summary>
    Friend Function QUO_RepMemAuditoriaNro(ByVal desde As String, ByVal hasta As String, ByVal Tipa As Byte) As Boolean
        ' The IsNumeric check guards the later CInt(desde). Input such as "abc" or an empty string
        ' returns False here.
        If Not IsNumeric(desde) Then
            QUO_RepMemAuditoriaNro = False
            Exit Function
        End If
        Dim varAud As Byte = 0
        If Tipa = 2 Then
            QUO_RepMemAuditoriaNro = False
            Exit Function
        ElseIf Tipa = 4 Then
            varAud = 2
        ElseIf Tipa = 5 Then
            QUO_RepMemAuditoriaNro = False
            Exit Function
        Else
            varAud = Tipa
        End If
        QUO_Iniciopts()
        ' When QUO_GetReadStatus reports True, the current transaction is cancelled through
        ' QUO_CancelTR before the reprint search is sent.
        If QUO_GetReadStatus() Then
            QUO_CancelTR()
        End If
        Try
            ' The port is closed right after the search and before the result is checked, so the
            ' error dialog below appears with the port already closed. A number in desde too large
            ' for Integer makes CInt throw, and the Catch handles it.
            Dim Resp As Integer = DTPDfiscal.BusquedaReimpresionMa(varAud, CInt(desde), True)
            QUO_CerrarPuerto()
            If Resp = 0 Then
                QUO_RepMemAuditoriaNro = True
            Else
                ' Because QUO_StatusErroRCMD returns True for every nonzero code, this branch
                ' always produces False after showing the message.
                QUO_RepMemAuditoriaNro = Not QUO_StatusErroRCMD(CStr(Resp))
            End If
        Catch ex As Exception
            ' On any exception, the status is read once more and the port closed, so the method
            ' never leaves the port open and returns False.
            MsgBox("Ocurrio un Error al realizar el cierre X ", MsgBoxStyle.Critical, "Impresora Fiscal")
            QUO_GetReadStatus()
            QUO_CerrarPuerto()
            QUO_RepMemAuditoriaNro = False
        End Try
    End Function

    ''' <summary>
    ''' Ignores all three arguments, so callers get False for any range or type.
    ''' </summary>
    Friend Function QUO_RepMemAuditoriaFecha(ByVal lfecha1 As String, ByVal lfecha2 As String, ByVal tipa As String) As Boolean
        'NO EXISTE EN LA FP
        QUO_RepMemAuditoriaFecha = False
    End Function

    ''' <summary>
    ''' Shows the printer's IP address and SSID in a message box and returns True only when
    ''' ObtenerEstadoWiFi returns 0 or less. Errors and exceptions return False after closing the
    ''' port.
    ''' </summary>
    Friend Function QUO_GetIpPrinterFP() As Boolean
        QUO_Iniciopts()

        Try
            Dim resu As Boolean = False

            Dim Rango As Integer = DTPDfiscal.ObtenerEstadoWiFi()

            If Rango > 0 Then
                QUO_StatusErroRCMD(CStr(Rango))

            Else


                ' These fields are read from RetornoObtenerEstadoWiFi, which the driver fills for
                ' the ObtenerEstadoWiFi call just made, so they are read only on the non-error
                ' branch.
                Dim strIP = "Ip: " & DTPDfiscal.RetornoObtenerEstadoWiFi.sDireccionIP & vbCrLf &
                            "SSID: " & DTPDfiscal.RetornoObtenerEstadoWiFi.sSSID
                MsgBox(strIP, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Dirección Ip de Equipo Fiscal")
                resu = True
            End If

            QUO_CerrarPuerto()

            QUO_GetIpPrinterFP = resu
        Catch ex As Exception
            QUO_CerrarPuerto()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns True as soon as the driver accepts the configuration, whatever the follow-up display
    ''' shows. That follow-up runs its own QUO_Iniciopts and QUO_CerrarPuerto pair, so the close
    ''' below runs a second time.
    ''' </summary>
    Friend Function QUO_ConfigurarWifi(ByVal t1 As String, ByVal t2Pass As String) As Boolean

        QUO_Iniciopts()

        Try
            Dim resu As Boolean = False

            Dim Rango As Integer = DTPDfiscal.ConfigurarConexionWiFi(t1, t2Pass)

            If Rango > 0 Then
                QUO_StatusErroRCMD(CStr(Rango))

            Else
                resu = True
                QUO_GetIpPrinterFP()
            End If

            QUO_CerrarPuerto()

            QUO_ConfigurarWifi = resu
        Catch
            QUO_CerrarPuerto()
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Returns the carriage width reported by ObtenerEstadoMecanismo, or 0 when that call returns
    ''' anything but 0. It does not open the port, so callers must have called QUO_Iniciopts first,
    ''' as QUO_PrintCosas does.
    ''' </summary>
    Private Function Quo_AnchoCarro() As Integer
        Quo_AnchoCarro = 0

        Dim Resp As Integer
        Dim vAncho As Integer = 0
        Resp = DTPDfiscal.ObtenerEstadoMecanismo()
        If Resp = 0 Then
            vAncho = DTPDfiscal.RetornoObtenerEstadoMecanismo.iAnchoCarro
        End If
        Quo_AnchoCarro = vAncho
    End Function




    ''' <summary>
    ''' Dblinea is cast to DataGridView before the Try, so a non-grid argument throws to the caller
    ''' before the port is touched. The output order is the open, the header, the title, the
    ''' non-empty parts of HeadersSTR, one line per grid row, a blank line, and the close.
    ''' </summary>
    Friend Function QUO_PrintCosas(ByVal isizes As Short, ByVal HeadersSTR As String, ByVal TituloSTR As String, ByVal MatricesDatos() As Integer, ByVal MsizesDatos() As Integer, ByVal Dblinea As Object) As Boolean
        Dim dtgDeta As System.Windows.Forms.DataGridView
        dtgDeta = CType(Dblinea, System.Windows.Forms.DataGridView)

        QUO_Iniciopts()
        Try
            Dim intAnchoCar As Integer = Quo_AnchoCarro()
            ' A positive printer width replaces the caller's width. For example, a reported 48
            ' overrides a requested 40. When the width is 0, isizes stays as given.
            If intAnchoCar > 0 Then isizes = CShort(intAnchoCar)
            Dim autorizacion As Integer
            autorizacion = DTPDfiscal.AbrirDNF()
            ' Since any positive code makes QUO_StatusErroRCMD return True, CerrarDNF is always
            ' attempted here before returning False.
            If autorizacion > 0 Then
                If QUO_StatusErroRCMD(CStr(autorizacion)) Then
                    DTPDfiscal.CerrarDNF()
                End If
                QUO_CerrarPuerto()
                Return False
            End If
            HeaderDocsPrint(isizes)

            Dim HeaderSplit() As String
            ' Empty segments are skipped in the loop below, so "A||B" yields three entries but
            ' prints two lines. Each line is cut to isizes characters.
            HeaderSplit = Split(HeadersSTR, "|")

            'Imprimo el titulo grande, para destacar
            DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(TituloSTR, isizes), 0, 0, 0)

            Dim i As Integer
            Dim intDato As Integer
            For i = 0 To UBound(HeaderSplit)
                If HeaderSplit(i) <> "" Then
                    DTPDfiscal.LineaDNF(Microsoft.VisualBasic.Left(HeaderSplit(i), isizes), 0, 0, 0)
                End If
            Next
            Dim strDato() As String
            Dim countKys As Integer = 0
            Dim laMuestra As String

            ' countKys is the last index of MatricesDatos. MsizesDatos must have at least as many
            ' entries, or the row loop throws, and the Catch then cancels and closes.
            countKys = UBound(MatricesDatos)
            ReDim strDato(countKys)

            For intDato = 0 To dtgDeta.Rows.Count - 1
                Dim PonerCol As Integer
                laMuestra = ""
                For PonerCol = 0 To countKys
                    Dim CharsCampo As Integer = MsizesDatos(PonerCol)
                    Dim CualCampo As Integer = MatricesDatos(PonerCol)

                    If CharsCampo = 0 Then CharsCampo = 1       'SI ES CERO, PARA EL TRUCO MATEMATICO DA PROBLEMA
                    ' MsizesDatos holds each column's share of the line as a percentage. With
                    ' isizes 40 and a share of 25, the factor is 0.4 and the column gets CInt(10)
                    ' = 10 characters. A share of 1 (or 0, raised to 1) gives CInt(0.4) = 0, so
                    ' that column prints only its trailing space.
                    Dim FactorPorce As Double = (isizes / 100)                                              'MARGEN DE IMPRESION EN CHARS, PARA CERRAR RENGLON
                    Dim CuantosCharCampo As Integer = CInt(CharsCampo * FactorPorce)                                           'DETERMINO MARGEN VS ANCHO DE CARACTERES

                    Dim WichAlin As Boolean = True                                            'SI FALSO > A LA DERECHA

                    ' Numeric cells are right-aligned by padding on the left and keeping the
                    ' rightmost N characters. With N = 6, 123 becomes "   123", but a longer value
                    ' loses its leading digits: 1234567 with N = 4 becomes "4567". Text is
                    ' left-aligned and cut from the right, so "Pan" with N = 6 becomes "Pan   ".
                    If IsNumeric(dtgDeta.Item(CualCampo, intDato).Value) Then
                        strDato(PonerCol) = Microsoft.VisualBasic.Right(CStr(Space(CuantosCharCampo) & dtgDeta.Item(CualCampo, intDato).Value), CuantosCharCampo) 'IMPRIME N CARACTERES, ALINEADOS DER, DESDE CampoA DE LA FILA Y
                    Else
                        strDato(PonerCol) = Microsoft.VisualBasic.Left(CStr(dtgDeta.Item(CualCampo, intDato).Value & Space(CuantosCharCampo)), CuantosCharCampo)  'IMPRIME N CARACTERES, ALINEADOS IZQ, DESDE CampoA DE LA FILA Y
                    End If
                    ' A single space follows every column, including the last, so a line's length
                    ' is the sum of the column widths plus the column count.
                    laMuestra = laMuestra & strDato(PonerCol) & Space(1)
                Next
                DTPDfiscal.LineaDNF(laMuestra, 0, 0, 0)
            Next

            DTPDfiscal.LineaDNF("   ", 0, 0, 0)

            autorizacion = DTPDfiscal.CerrarDNF()

            Dim dbRta As Boolean = False

            ' When the close fails, the status is read first, and the result is then False,
            ' because any positive code counts as an error.
            If autorizacion > 0 Then
                QUO_GetReadStatus()
                dbRta = Not QUO_StatusErroRCMD(CStr(autorizacion))
            Else
                dbRta = True
            End If

            QUO_CerrarPuerto()
            QUO_PrintCosas = dbRta

        Catch ex As Exception
            ' An exception anywhere after the port opens shows a message, sends CancelarCF through
            ' QUO_CancelTR, closes the port and returns False.
            MsgBox("Ocurrió un Error en Impresión de documento", MsgBoxStyle.Critical, "Error al imprimir")
            QUO_CancelTR()
            QUO_CerrarPuerto()
            QUO_PrintCosas = False
        End Try
    End Function

End Class
