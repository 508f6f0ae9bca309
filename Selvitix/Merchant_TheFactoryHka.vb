' Drives card payments through an external payment gateway and turns each gateway reply into the
' pipe-delimited answer strings the rest of the program reads. Merchant data is loaded from a
' local .dat file into NmerchanRif, PhoneNumberVinculed and BancosReciben, either directly or
' through the shared Ndatamerchant builder. Sale, void, batch close, summary report and
' last-voucher operations each build a JSON command and send it through the shared Am object. Each
' then deserializes the reply, saves any printed ticket as a numbered text file under the temp
' folder and returns "201|path|fields" on success or "199|message|" on failure. Voucher files
' saved this way can later be printed or shown again by number.
Imports System.Web.Script.Serialization

Public Class Merchant_TheFactoryHka
    Friend LocalAnswer As String = "" 'Variable de uso interno para las respuesta de cada transaccion con el punto de venta
    Const linkApi = "https://api.sitefdevenezuela.com/prod/s4/"
    Dim PhoneNumberVinculed As String = ""

    Dim BancosReciben As String = ""
    Dim NmerchanRif As String = ""
    ''' <summary>
    ''' Appended to "clmalm11" to form the config file name, so this class reads and writes
    ''' "clmalm116.dat" under RutaLocal.
    ''' </summary>
    Const NrumeroPasarellaInterna As Byte = 6
    ''' <summary>
    ''' Holds the last line of the config file with its first character removed, as pipe-separated
    ''' fields starting with the merchant RIF at index 0.
    ''' </summary>
    Dim PrincipalDataConf As String = ""

    ''' <summary>
    ''' One shared printer object carries every gateway command sent by the card operations below.
    ''' </summary>
    Dim Am As New FiscalPrinters_TheFactory
    Friend Function IniciarConf() As Boolean

        ' Clearing Ndatamerchant first means a later ValidarDatosInfParam cannot reuse stale data,
        ' and the builder is refilled from the file on success.
        Ndatamerchant.Length = 0 'siempre cargara la data original
        If AbreConfInicial() Then
            ReAsignarVariablePrincipal()
            Return True
        Else
            Return False
        End If
    End Function
    Friend Function AbreConfInicial() As Boolean

        ' Built the same way in CierraConfVpos, so the two methods always read and write the same
        ' file.
        Dim ruta = RutaLocal.ToString & "clmalm11" & NrumeroPasarellaInterna & ".dat"

        If Not My.Computer.FileSystem.FileExists(ruta) Then Return False

        Try

            ' File number 1 is used by every file routine in this class, so each must close it
            ' before another opens it; every exit path here closes it.
            FileOpen(1, ruta, OpenMode.Input)
            Dim datos As String

            ' Each line overwrites PrincipalDataConf, so only the last line in the file survives.
            ' Mid(…, 2) drops the first character, which matches the "x" prefix CierraConfVpos
            ' writes.
            Do Until EOF(1)
                datos = LineInput(1)
                PrincipalDataConf = Mid(datos, 2)
            Loop

            FileClose(1)
            ' Parsing happens only after a successful read; on a missing file the method returns
            ' False and the fields keep their previous values.
            PreparaVariablesDatos()
            Return True

        Catch ex As Exception
            FileClose(1)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Replaces the whole config file with a single line. AbreConfInicial strips the leading "x",
    ''' so a value saved here reads back unchanged.
    ''' </summary>
    Friend Function CierraConfVpos(ByVal nptovpos As String) As Boolean
        Dim ruta = RutaLocal.ToString & "clmalm11" & NrumeroPasarellaInterna & ".dat"

        Try

            FileOpen(1, ruta, OpenMode.Output)
            ' The "x" marker keeps the line's first character disposable, because the reader
            ' always discards it.
            PrintLine(1, "x" & nptovpos)

            FileClose(1)
            Return True

        Catch ex As Exception
            FileClose(1)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds Ndatamerchant as a fixed label, a "|", then the config fields. This extra leading
    ''' field shifts every config index up by one when AsignarVariables parses the builder.
    ''' </summary>
    Public Sub ReAsignarVariablePrincipal()
        Ndatamerchant.Length = 0
        Ndatamerchant.Append("Sistemas DordaBex - Selvitix |" & PrincipalDataConf)
    End Sub

    ''' <summary>
    ''' Fills the merchant fields lazily, so it is called before a command needs NmerchanRif. It
    ''' first tries the in-memory Ndatamerchant and falls back to re-reading the config file only if
    ''' the RIF is still empty.
    ''' </summary>
    Public Sub ValidarDatosInfParam()
        If NmerchanRif = "" And Ndatamerchant.ToString <> "" Then AsignarVariables()

        If NmerchanRif = "" Then AbreConfInicial()
    End Sub
    ''' <summary>
    ''' Parses Ndatamerchant, whose field 0 is the label added by ReAsignarVariablePrincipal. That
    ''' is why RIF, phone and banks sit at indexes 1, 6 and 7 here but at 0, 5 and 6 in
    ''' PreparaVariablesDatos.
    ''' </summary>
    Private Sub AsignarVariables()
        Dim vardata() As String = Split(Ndatamerchant.ToString, "|")

        ' UBound > 0 requires at least two fields; an empty RIF field leaves any earlier
        ' NmerchanRif in place.
        If UBound(vardata) > 0 Then

            If vardata(1) <> "" Then NmerchanRif = vardata(1)

            PhoneNumberVinculed = vardata(6)
            BancosReciben = vardata(7)
        End If
    End Sub
    ''' <summary>
    ''' Parses the raw config line without the label, so fields are read from index 0. For
    ''' "J123|a|b|c|d|555|XYZ", RIF becomes "J123", phone "555" and banks "XYZ".
    ''' </summary>
    Private Sub PreparaVariablesDatos()

        Dim varsplit() As String = Split(PrincipalDataConf, "|")

        If UBound(varsplit) > 0 Then
            If varsplit(0) <> "" Then NmerchanRif = varsplit(0)

            PhoneNumberVinculed = varsplit(5)
            BancosReciben = varsplit(6)
        End If
    End Sub
    ''' <summary>
    ''' Funcion que permite realizar un cobro con tarjeta en la forma de pago
    ''' </summary>
    ''' <param name="Nmonto">Monto a transar</param>
    ''' <param name="Ncedula">Cedula o Rif del cliente para la transaccion</param>
    Friend Function Compra_TarjetaS(TiPoCard As Short, Nmonto As Double, Ncedula As String, OrderNumber As String) As String

        ' A zero or negative amount never reaches the gateway; the user is warned and a 199 error
        ' in PreparaErrAnswer's layout is returned.
        If Nmonto <= 0 Then MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation,
                                   "Monto minimo = 1 " & Mone.ToString) : Return PreparaErrAnswer(199, "Monto Incorrecto")

        ' Strips both separators so the amount becomes an integer string of minor units. If
        ' My_Formati produced "1,234.50", this yields "123450".
        Dim Nmontotrans = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")

        ' Only dashes and dots are removed, so "12.345.678" becomes "12345678", while
        ' "V-12.345.678" becomes "V12345678".
        Dim CEDmont = Replace(Replace(Ncedula, "-", ""), ".", "")

        ' Non-numeric IDs such as "V12345678" are sent as an empty field rather than rejected.
        If Not IsNumeric(CEDmont) Then CEDmont = ""

        Dim Ncandef As String = "No se recibio respuesta del servidor"

        ' Default failure answer, returned when the gateway gives no reply or any step in the Try
        ' throws.
        Dim lardo As String = "199|" & Ncandef & "|"

        Try

            ' The command code is "K" plus a card letter plus "V" for a sale. An unmatched
            ' TiPoCard keeps the default "KLV", and two card types share "KBV".
            Dim VITRANSA As String = "KLV"
            If TiPoCard = cardservices.Tarjeta1000Pagos Then
                VITRANSA = "KMV"
            ElseIf TiPoCard = cardservices.Tarjetalatinpago Then
                VITRANSA = "KLV"
            ElseIf TiPoCard = cardservices.TarjetaBNC Then
                VITRANSA = "KBV"
            ElseIf TiPoCard = cardservices.TarjetaBDT Then
                VITRANSA = "KBV"
            ElseIf TiPoCard = cardservices.TarjetaRapiPago Then
                VITRANSA = "KRV"
            End If

            ' Left-pads to exactly 16 digits: "123450" becomes "0000000000123450". Amounts longer
            ' than 16 digits keep only their rightmost 16.
            Dim monto_ = Right(StrDup(16, "0") & Nmontotrans, 16)
            Dim data_sendTransaction As New Text.StringBuilder

            ' Ensures the RIF is loaded before it is embedded in the command, even if IniciarConf
            ' was never called.
            If NmerchanRif = "" Then ValidarDatosInfParam() 'SI no se inicializo se reasigna de nuevo se supone que este archivo con todos los datos necesarios
            data_sendTransaction.Clear()

            ' Produces {"cmd":"KBV0000000000123450|12345678|J123"}: the code and padded amount
            ' joined directly, then the ID and RIF separated by pipes.
            data_sendTransaction.Append("{""cmd"":" & """" & VITRANSA & monto_ & "|" &
                                        CEDmont & "|" & NmerchanRif & """}")

            ' A null or empty reply is treated as no answer from the server and yields lardo.
            Dim answerTransaction = Am.SendCmdPFPasarela(data_sendTransaction.ToString, 100)

            Dim result As String

            If Not String.IsNullOrEmpty(answerTransaction) Then
                Dim j_result As New JavaScriptSerializer()
                ' The reply is a JSON array of code/message pairs; only the last element's values
                ' are kept by the loop below.
                Dim response As List(Of ResponseMerchantTfHka) = j_result.Deserialize(Of List(Of ResponseMerchantTfHka))(answerTransaction)
                Dim code As String = "999"
                Dim message As String = "No se recibio respuesta del servidor"
                ' With an empty array, code stays "999" and message stays plain text. That text is
                ' not JSON, so the next deserialize fails into the catch.
                For Each res In response
                    code = res.code
                    message = res.message
                Next

                ' The message field itself holds a JSON object, so a second deserialize turns it
                ' into the transaction details.
                Dim result_transaction = j_result.Deserialize(Of TransactionResponse)(message)

                Dim answerMerchant As String = ""
                ' Only code "200" counts as approval; any other code returns the gateway's
                ' responseMessage as a 199 failure.
                If code = "200" Then

                    ' Fields are positional, with an empty field after reference and several
                    ' values repeated. Inserting, removing or reordering any of them shifts every
                    ' later index a consumer reads.
                    answerMerchant = "COMPRA|" &
                        result_transaction.responseMessage & "|" & result_transaction.merchantId & "|" & code & "|" & result_transaction.reference & "|" &
                        "|" & result_transaction.approvalNumber & "|" & result_transaction.terminalId & "|" & result_transaction.approvalNumber & "|" & result_transaction.commerceName & "|" &
                        result_transaction.responseCode & "|" & result_transaction.hour & "|" & result_transaction.date & "|" &
                        result_transaction.amount & "|" & result_transaction.terminalId & "|" & result_transaction.merchantId & "|" & result_transaction.terminalId & "|" & result_transaction.acquiringBank & "|" & result_transaction.type & "|" & result_transaction.trace & "|" & result_transaction.conditionCVM & "|" & result_transaction.trace & "|" &
                        result_transaction.transactionType & "|" & result_transaction.cardNumber & "|" & result_transaction.state & "|" & result_transaction.batch & "|" & result_transaction.acquiringBank & "|"

                    ' Writes the ticket text to a numbered voucher file. An empty path comes back
                    ' when there is no ticket or the save fails, and the sale is still reported as
                    ' approved.
                    Dim tiquete = Save_TiquetePos(result_transaction.printTicket)

                    ' The success layout is "201|ticket path|" followed by the operation fields;
                    ' an empty path still keeps its slot.
                    result = "201|" & tiquete & "|" & answerMerchant
                Else
                    ' The failure layout has only two fields, unlike the success layout.
                    result = "199|" & result_transaction.responseMessage & "|"

                End If
            Else
                result = lardo
            End If

            Return result

        Catch ex As Exception
            ' Any exception, including malformed JSON in either deserialize, collapses to the same
            ' generic no-answer failure.
            Return lardo
        End Try

    End Function
    ''' <summary>
    ''' Mirrors Compra_TarjetaS step for step, except for the command codes and the result label.
    ''' IDDEvol is not included in the command, so only the operation letter, amount, ID and RIF
    ''' reach the gateway.
    ''' </summary>
    Friend Function AnulaCompra_TarjetaS(TiPoCard As Short, Nmonto As Double, Ncedula As String, IDDEvol As String) As String
        If Nmonto <= 0 Then MsgBox("Monto Incorrecto", MsgBoxStyle.Exclamation,
                                   "Monto minimo = 1 " & Mone.ToString) : Return PreparaErrAnswer(199, "Monto Incorrecto")

        Dim Nmontotrans = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")

        Dim CEDmont = Replace(Replace(Ncedula, "-", ""), ".", "")

        If Not IsNumeric(CEDmont) Then CEDmont = ""

        Dim Ncandef As String = "No se recibio respuesta del servidor"

        Dim lardo As String = "199|" & Ncandef & "|"

        Try
            ' Void codes use "A" as the third letter, with the same card letters and the same
            ' "KLA" fallback as the sale.
            Dim VITRANSA As String = "KLA"
            If TiPoCard = cardservices.Tarjeta1000Pagos Then
                VITRANSA = "KMA"

            ElseIf TiPoCard = cardservices.Tarjetalatinpago Then
                VITRANSA = "KLA"
            ElseIf TiPoCard = cardservices.TarjetaBNC Then
                VITRANSA = "KBA"
            ElseIf TiPoCard = cardservices.TarjetaBDT Then
                VITRANSA = "KBA"
            ElseIf TiPoCard = cardservices.TarjetaRapiPago Then
                VITRANSA = "KRA"
            End If

            ' Same 16-digit zero padding as the sale, so the gateway receives identical amount
            ' formatting for both.
            Dim monto_ = Right(StrDup(16, "0") & Nmontotrans, 16)
            Dim data_sendTransaction As New Text.StringBuilder

            If NmerchanRif = "" Then ValidarDatosInfParam() 'SI no se inicializo se reasigna de nuevo se supone que este archivo con todos los datos necesarios
            data_sendTransaction.Clear()

            data_sendTransaction.Append("{""cmd"":" & """" & VITRANSA & monto_ & "|" &
                                        CEDmont & "|" & NmerchanRif & """}")

            Dim answerTransaction = Am.SendCmdPFPasarela(data_sendTransaction.ToString, 100)
            Dim result As String

            If Not String.IsNullOrEmpty(answerTransaction) Then
                Dim j_result As New JavaScriptSerializer()
                Dim response As List(Of ResponseMerchantTfHka) = j_result.Deserialize(Of List(Of ResponseMerchantTfHka))(answerTransaction)
                Dim code As String = "999"
                Dim message As String = "No se recibio respuesta del servidor"
                For Each res In response
                    code = res.code
                    message = res.message
                Next

                Dim result_transaction = j_result.Deserialize(Of TransactionResponse)(message)

                Dim answerMerchant As String = ""
                If code = "200" Then

                    ' Keeps the exact field order of the sale answer, so callers can parse both
                    ' with the same indexes.
                    answerMerchant = "ANULACION|" &
                        result_transaction.responseMessage & "|" & result_transaction.merchantId & "|" & code & "|" & result_transaction.reference & "|" &
                        "|" & result_transaction.approvalNumber & "|" & result_transaction.terminalId & "|" & result_transaction.approvalNumber & "|" & result_transaction.commerceName & "|" &
                        result_transaction.responseCode & "|" & result_transaction.hour & "|" & result_transaction.date & "|" &
                        result_transaction.amount & "|" & result_transaction.terminalId & "|" & result_transaction.merchantId & "|" & result_transaction.terminalId & "|" & result_transaction.acquiringBank & "|" & result_transaction.type & "|" & result_transaction.trace & "|" & result_transaction.conditionCVM & "|" & result_transaction.trace & "|" &
                        result_transaction.transactionType & "|" & result_transaction.cardNumber & "|" & result_transaction.state & "|" & result_transaction.batch & "|" & result_transaction.acquiringBank & "|"

                    Dim tiquete = Save_TiquetePos(result_transaction.printTicket)

                    result = "201|" & tiquete & "|" & answerMerchant
                Else
                    ' A non-200 code returns the gateway's message in the short two-field failure
                    ' layout.
                    result = "199|" & result_transaction.responseMessage & "|"

                End If
            Else
                result = lardo
            End If

            Return result
        Catch ex As Exception
            Return lardo
        End Try


    End Function

    ''' <summary>
    ''' Reprints a voucher saved earlier by Save_TiquetePos, looked up by the number that method
    ''' stamped on it.
    ''' </summary>
    Friend Function Imprime_Voucher(d3xdnro As Integer) As String

        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")

        ' Voucher N lives at "<temp>\vc_i6\N.txt", the same folder and naming Save_TiquetePos uses
        ' when it takes a number.
        Dim rutavoucher As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i6\" & d3xdnro & ".txt"
        If Not My.Computer.FileSystem.FileExists(rutavoucher) Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")

        ' Removing ":" turns "C:\Temp\vc_i6\7.txt" into "C\Temp\vc_i6\7.txt", the same drive form
        ' Save_TiquetePos returns. The "****" prefix and trailing "|" frame the path for
        ' ReciboAllPos.
        ReciboAllPos("****" & Replace(rutavoucher, ":", "") & "|")

        Return PreparaErrAnswer(201, "Resultado Satisfactorio - Voucher Impreso")

    End Function
    ''' <summary>
    ''' Returns the voucher text instead of printing it, placed in the message field of a 201
    ''' answer.
    ''' </summary>
    Friend Function Muestra_Voucher(d3xdnro As Integer) As String
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")

        Dim rutavoucher As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i6\" & d3xdnro & ".txt"
        If Not My.Computer.FileSystem.FileExists(rutavoucher) Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")

        Try

            Dim datos4 As String = ""

            Try
                FileOpen(1, rutavoucher.ToString, OpenMode.Input)

                ' Each line is re-terminated with CRLF, so the returned text ends with a line
                ' break even after the last line.
                Do While Not EOF(1)
                    datos4 &= LineInput(1) & vbCrLf
                Loop

                FileClose(1)
            Catch ex As Exception
                Return PreparaErrAnswer(199, "No se encontraron los Datos")
            Finally
                FileClose(1)
            End Try

            ' The whole file text goes into the fourth field of PreparaErrAnswer's layout, so any
            ' pipes in the ticket add extra fields for the reader.
            Return PreparaErrAnswer(201, datos4)

        Catch ex As Exception
            Return PreparaErrAnswer(199, "No se encontraron los Datos")

        End Try

    End Function


    ''' <summary>
    ''' Uses a fresh printer object rather than the shared Am and reports only what BIO_CheckPrinter
    ''' returns.
    ''' </summary>
    Friend Function ChecK_Status_Run() As Boolean

        Dim Newprint As New FiscalPrinters_TheFactory
        Return Newprint.BIO_CheckPrinter

    End Function
    ''' <summary>
    ''' Returns True for every input; rifinfo is not examined.
    ''' </summary>
    Friend Function ChecK_Status_legal(rifinfo As String) As Boolean

        Return True

    End Function

#Disable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso al código
    Private Function EnviarCMDFiscal(ByVal laadressStr As String, ByVal paramSTR As String) As String
#Enable Warning BC42105 ' La función no devuelve un valor en todas las rutas de acceso al código

        Dim newfprint As New FiscalPrinters_TheFactory
        Dim cmdarmado As String = ""

        Try

            ' The command string is empty when sent, so statEnvCMD reflects only whether
            ' BIO_Enviar accepted it.
            Dim statEnvCMD As Boolean = newfprint.BIO_Enviar(cmdarmado)

            Dim resultadoTransmision As String = ""

            If statEnvCMD Then
                resultadoTransmision = ""

            End If

            Return resultadoTransmision

        Catch ex As Exception
            ' Errors are reported in the JSON layout, using the legacy Err object's number and
            ' description.
            Return PreparaErrorJasonA(Err.Number, Err.Description)
        End Try

    End Function
    ''' <summary>
    ''' Builds a fixed JSON answer in which every transaction field is empty or a placeholder. Only
    ''' the response code and message vary, and they are inserted as-is without JSON escaping.
    ''' </summary>
    Friend Function PreparaErrorJasonA(ByVal ulo As Integer, ByVal nmensaje As String) As String

        Dim vcodRespuesta As String = "MNotCont"
        Dim vmensajeRespuesta As String = "nmensaje"
        ' Code 1 is reported as "ErrCom" with a "Error del Servicio " prefix on the message. Any
        ' other number becomes the code text itself, so 404 gives "404".
        If ulo = 1 Then

            vcodRespuesta = "ErrCom"
            'Si no hay conexion respuesta = "9001"
            vmensajeRespuesta = "Error del Servicio " & nmensaje

        Else
            vcodRespuesta = ulo
            vmensajeRespuesta = nmensaje

        End If

        ' Placeholders are fixed: numSeq 0, existeCopiaVoucher false, tipoTarjeta a single space,
        ' codigoAdquiriente "000", and every other field an empty string.
        Return "{""codRespuesta"":""" & vcodRespuesta & """,""mensajeRespuesta"":""" & vmensajeRespuesta & """" &
            ",""nombreVoucher"":""" & """" & ",""numSeq"":0" & ",""numeroTarjeta"":""" & """" & ",""cedula"":""" & """" &
            ",""montoTransaccion"":""" & """" & ",""montoAvance"":""" & """" & ",""montoServicios"":""" & """" & ",""montoServiciosAprobado"":""" & """" &
            ",""tipoCuenta"":""" & """" & ",""tipoTarjeta"":" & """ """ & ",""fechaExpiracion"":""" & """" & ",""existeCopiaVoucher"":" & "false" &
            ",""fechaTransaccion"":""" & """" & ",""horaTransaccion"":""" & """" & ",""terminalVirtual"":""" & """" & ",""tipoTransaccion"":""" & """" &
            ",""numeroAutorizacion"":""" & """" & ",""codigoAfiliacion"":""" & """" & ",""tid"":""" & """" & ",""numeroReferencia"":""" & """" &
            ",""nombreAutorizador"":""" & """" & ",""codigoAdquiriente"":" & """000""" & ",""numeroLote"":""" & """" & ",""tipoProducto"":""" & """" &
            ",""bancoEmisorCheque"":""" & """" & ",""numeroCuenta"":""" & """" & ",""numeroCheque"":""" & """" & ",""archivoCierre"":""" & """}"

    End Function

    ''' <summary>
    ''' Builds the pipe-delimited error answer used by the card and voucher methods. Despite the
    ''' name, it is also used for successes, as with code 201 in the voucher methods.
    ''' </summary>
    Friend Function PreparaErrAnswer(ByVal ulo As Integer, ByVal nmensaje As String) As String

        Dim vcodRespuesta As String = "MNotCont"
        Dim vmensajeRespuesta As String = "nmensaje"
        vcodRespuesta = ulo
        vmensajeRespuesta = nmensaje

        ' The layout is code, an empty field, the literal "TRANSACC", the message, two zeros, a
        ' run of empty fields, and a final "0". It ends with a trailing "|".
        Return vcodRespuesta & "|" & "" & "|TRANSACC|" & vmensajeRespuesta & "|" & "0" & "|" & "0" & "|" & "" & "|" & "" & "|" &
            "" & "|" & "" & "|" & "" & "|" & "" &
            "|" & "" & "|" & "" & "|" & "" & "|" &
            "" & "|" & "" & "|" & "" & "|" &
            "" & "|" & "" & "|" & "" & "|" &
            "" & "|" & "" & "|" & "" & "|" &
            "" & "|" & "" & "|" &
            "|" & "|" & 0 & "|"

    End Function

    ''' <summary>
    ''' Fills a caller's ComboBox with the menu of gateway operations. The layout is five blocks
    ''' (sale, void, batch close, summary, last approved), each holding the five card types in the
    ''' same order, then two voucher entries, for 27 items.
    ''' </summary>
    Friend Sub Funciones_listadas(ByVal oblo As Object)
        Dim coNee As New ComboBox
        ' oblo must be a ComboBox; the object created on the line above is discarded at once.
        coNee = oblo

        ' Clearing first keeps repeated calls from duplicating the list.
        coNee.Items.Clear()
        'Compra
        coNee.Items.Add("Compra con Tarjeta 1000 PAGOS")
        coNee.Items.Add("Compra con Tarjeta LATINPAGO")
        coNee.Items.Add("Compra con Tarjeta BNC")
        coNee.Items.Add("Compra con Tarjeta BDT")
        coNee.Items.Add("Compra con Tarjeta RAPIDPAGO")


        'Anulaciones
        coNee.Items.Add("Anulación Tarjeta 1000 PAGOS")
        coNee.Items.Add("Anulación Tarjeta LATINPAGO")
        coNee.Items.Add("Anulación Tarjeta BNC")
        coNee.Items.Add("Anulación Tarjeta BDT")
        coNee.Items.Add("Anulación Tarjeta RAPIDPAGO")

        'Cierre de Caja
        coNee.Items.Add("Cierre de Lote 1000 PAGOS")
        coNee.Items.Add("Cierre de Lote LATINPAGO")
        coNee.Items.Add("Cierre de Lote BNC")
        coNee.Items.Add("Cierre de Lote BDT")
        coNee.Items.Add("Cierre de Lote RAPIDPAGO")

        'Resumen transacciones
        coNee.Items.Add("Reporte Resumido de Operaciones 1000 PAGOS")
        coNee.Items.Add("Reporte Resumido de Operaciones LATINPAGO")
        coNee.Items.Add("Reporte Resumido de Operaciones BNC")
        coNee.Items.Add("Reporte Resumido de Operaciones BDT")
        coNee.Items.Add("Reporte Resumido de Operaciones RAPIDPAGO")

        'Imprimir el ultimo comprobante impreso
        coNee.Items.Add("Ultima Transacción Aprobada 1000 PAGOS")
        coNee.Items.Add("Ultima Transacción Aprobada LATINPAGO")
        coNee.Items.Add("Ultima Transacción Aprobada BNC")
        coNee.Items.Add("Ultima Transacción Aprobada BDT")
        coNee.Items.Add("Ultima Transacción Aprobada RAPIDPAGO")

        ' The final two entries correspond to Imprime_Voucher and Muestra_Voucher, which look
        ' vouchers up by the number stamped in Save_TiquetePos.
        coNee.Items.Add("Imprimir Voucher por Nro. DordaBex")
        coNee.Items.Add("Mostrar Voucher por Nro. DordaBex")

    End Sub
    ''' <summary>
    ''' Maps card numbers 1 to 5 to display names; any other number yields an empty string.
    ''' </summary>
    Friend Function MerchanServiciosPropiosStr(ByVal nlongi As Byte) As String
        Dim VDatatelcocel As String = ""
        If nlongi = 1 Then
            VDatatelcocel = "Tarjeta 1000 PAGOS"
        ElseIf nlongi = 2 Then
            VDatatelcocel = "Tarjeta LATINPAGO"
        ElseIf nlongi = 3 Then
            VDatatelcocel = "Tarjeta BNC"
        ElseIf nlongi = 4 Then
            VDatatelcocel = "Tarjeta BDT"
        ElseIf nlongi = 5 Then
            VDatatelcocel = "Tarjeta RAPIDPAGO"
        End If

        Return VDatatelcocel
    End Function
    ''' <summary>
    ''' Exact inverse of MerchanServiciosPropiosStr. Unmatched or differently-cased text yields 0,
    ''' which no card operation treats as a specific card.
    ''' </summary>
    Friend Function MerchanServiciosPropiosByte(ByVal nlongi As String) As Byte
        Dim VDatatelcocel As Byte = 0
        If nlongi = "Tarjeta 1000 PAGOS" Then
            VDatatelcocel = 1
        ElseIf nlongi = "Tarjeta LATINPAGO" Then
            VDatatelcocel = 2
        ElseIf nlongi = "Tarjeta BNC" Then
            VDatatelcocel = 3
        ElseIf nlongi = "Tarjeta BDT" Then
            VDatatelcocel = 4

        ElseIf nlongi = "Tarjeta RAPIDPAGO" Then
            VDatatelcocel = 5
        End If

        Return VDatatelcocel
    End Function
    ''' <summary>
    ''' Lists the five card names by passing each cardservices value through
    ''' MerchanServiciosPropiosStr. An item is non-empty only if its value falls in 1 to 5.
    ''' </summary>
    Friend Sub Funciones_listadasCobroPagos(ByVal oblo As Object)
        Dim coNee As New ComboBox
        coNee = oblo

        coNee.Items.Clear()

        ' Order matches the 1 to 5 numbering, so MerchanServiciosPropiosByte on the chosen text
        ' gives the TiPoCard the batch and report methods expect.
        coNee.Items.Add(MerchanServiciosPropiosStr(cardservices.Tarjeta1000Pagos))
        coNee.Items.Add(MerchanServiciosPropiosStr(cardservices.Tarjetalatinpago))
        coNee.Items.Add(MerchanServiciosPropiosStr(cardservices.TarjetaBNC))
        coNee.Items.Add(MerchanServiciosPropiosStr(cardservices.TarjetaBDT))
        coNee.Items.Add(MerchanServiciosPropiosStr(cardservices.TarjetaRapiPago))

    End Sub

    ''' <summary>
    ''' Saves ticket text to a voucher file and returns its path with the drive colon removed. With
    ''' Nnametemp = 0 the file gets the next "k" number; any other value overwrites "temp1.txt" with
    ''' no number taken.
    ''' </summary>
    Friend Function Save_TiquetePos(ByVal ento As String, Optional ByVal Nnametemp As Byte = 0) As String

        If ento = "" Then Return ""

        Dim Pos_URItiket As String = ""

        ' A ticket starting with these 16 characters is treated as empty and nothing is written.
        If Left(ento, 16) = "COMPRA|Sin Datos" Then Return ""

        Dim numeroTomado As Boolean = False
        Try

            Dim rutavoucher As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i6\"
            If Not My.Computer.FileSystem.DirectoryExists(rutavoucher) Then My.Computer.FileSystem.CreateDirectory(rutavoucher)

            ' Gateway tickets use bare LF; converting to CRLF keeps lines intact when the file is
            ' read back line by line.
            Dim Tiquetex As String = Replace(ento, vbLf, vbCrLf)

            Dim Numvoucher As String = "temp1"
            ' Only numbered saves advance the counter, and numeroTomado records it so the catch
            ' can give the number back.
            If Nnametemp = 0 Then
                ' The counter named "k" is shared with DisminuirNumbers below.
                Dim nrN6 = AumentarNumbers("k"c)
                numeroTomado = True
                Numvoucher = nrN6
                ' The footer is cut to 30 characters. The label with its leading spaces takes 19,
                ' leaving room for numbers up to 11 digits.
                Tiquetex &= Left("     NRO. DORDABEX:" & nrN6, 30) & vbCrLf
            End If

            ' Using the number as the file name lets Imprime_Voucher and Muestra_Voucher find it
            ' again from that number alone.
            Dim arcticket As String = rutavoucher & Numvoucher & ".txt"

            FileOpen(1, arcticket, OpenMode.Output)

            If Tiquetex <> "" Then PrintLine(1, Tiquetex)

            FileClose(1)
            ' Drops the second character, the drive colon: "C:\Temp\vc_i6\12.txt" becomes
            ' "C\Temp\vc_i6\12.txt".
            Pos_URItiket = Left(arcticket, 1) & Mid(arcticket, 3)

            Return Pos_URItiket

        Catch ex As Exception
            FileClose(1)
            ' Calls DisminuirNumbers on the same "k" counter AumentarNumbers advanced, only when a
            ' number was taken, so a failed save does not consume a number.
            If numeroTomado Then DisminuirNumbers("k"c)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' TiPoCard uses the 1 to 5 numbering of MerchanServiciosPropiosByte. The command carries only
    ''' the code, with no amount, ID or RIF, so merchant data need not be loaded.
    ''' </summary>
    Friend Function Cierre_Caja(ByVal TiPoCard As Byte) As String

        Dim Ncandef As String = "No se recibio respuesta del servidor"

        Dim lardo As String = "199|" & Ncandef & "|"

        Try
            ' Batch-close codes end in "C". Numbers 3 and 4 share "KBC", and any number outside 1
            ' to 5 falls back to "KLC".
            Dim VITRANSA As String = "KLC"
            If TiPoCard = 1 Then
                VITRANSA = "KMC"

            ElseIf TiPoCard = 2 Then
                VITRANSA = "KLC"
            ElseIf TiPoCard = 3 Then
                VITRANSA = "KBC"
            ElseIf TiPoCard = 4 Then
                VITRANSA = "KBC"
            ElseIf TiPoCard = 5 Then
                VITRANSA = "KRC"
            End If
            Dim data_sendTransaction As New Text.StringBuilder
            data_sendTransaction.Clear()

            ' Produces {"cmd":"KMC"} for card 1.
            data_sendTransaction.Append("{""cmd"":" & """" & VITRANSA & """}")
            Dim answerTransaction = Am.SendCmdPFPasarela(data_sendTransaction.ToString, 100)
            Dim result As String

            If Not String.IsNullOrEmpty(answerTransaction) Then
                Dim j_result As New JavaScriptSerializer()
                Dim response As List(Of ResponseMerchantTfHka) = j_result.Deserialize(Of List(Of ResponseMerchantTfHka))(answerTransaction)
                Dim code As String = "999"
                Dim message As String = "No se recibio respuesta del servidor"
                For Each res In response
                    code = res.code
                    message = res.message
                Next

                Dim result_transaction = j_result.Deserialize(Of TransactionResponse)(message)

                Dim answerMerchant As String = ""
                If code = "200" Then

                    ' Same positional field order as the sale answer under a different label, so
                    ' one parser serves every operation.
                    answerMerchant = "CIERRE DE LOTE|" &
                        result_transaction.responseMessage & "|" & result_transaction.merchantId & "|" & code & "|" & result_transaction.reference & "|" &
                        "|" & result_transaction.approvalNumber & "|" & result_transaction.terminalId & "|" & result_transaction.approvalNumber & "|" & result_transaction.commerceName & "|" &
                        result_transaction.responseCode & "|" & result_transaction.hour & "|" & result_transaction.date & "|" &
                        result_transaction.amount & "|" & result_transaction.terminalId & "|" & result_transaction.merchantId & "|" & result_transaction.terminalId & "|" & result_transaction.acquiringBank & "|" & result_transaction.type & "|" & result_transaction.trace & "|" & result_transaction.conditionCVM & "|" & result_transaction.trace & "|" &
                        result_transaction.transactionType & "|" & result_transaction.cardNumber & "|" & result_transaction.state & "|" & result_transaction.batch & "|" & result_transaction.acquiringBank & "|"

                    Dim tiquete = Save_TiquetePos(result_transaction.printTicket)

                    result = "201|" & tiquete & "|" & answerMerchant
                Else
                    result = "199|" & result_transaction.responseMessage & "|"

                End If
            Else
                result = lardo
            End If

            Return result
        Catch ex As Exception
            Return lardo
        End Try

    End Function

    ''' <summary>
    ''' Same flow as Cierre_Caja, with codes ending in "R" and the result labelled "RESUMEN".
    ''' </summary>
    Friend Function Imprime_ResumenTransacciones(ByVal TiPoCard As Byte) As String

        Dim Ncandef As String = "No se recibio respuesta del servidor"

        Dim lardo As String = "199|" & Ncandef & "|"

        Try
            ' Falls back to "KLR" for any TiPoCard outside 1 to 5; 3 and 4 both map to "KBR".
            Dim VITRANSA As String = "KLR"

            If TiPoCard = 1 Then
                VITRANSA = "KMR"

            ElseIf TiPoCard = 2 Then
                VITRANSA = "KLR"
            ElseIf TiPoCard = 3 Then
                VITRANSA = "KBR"
            ElseIf TiPoCard = 4 Then
                VITRANSA = "KBR"

            ElseIf TiPoCard = 5 Then
                VITRANSA = "KRR"
            End If
            Dim data_sendTransaction As New Text.StringBuilder
            data_sendTransaction.Clear()

            data_sendTransaction.Append("{""cmd"":" & """" & VITRANSA & """}")
            Dim answerTransaction = Am.SendCmdPFPasarela(data_sendTransaction.ToString, 100)
            Dim result As String

            If Not String.IsNullOrEmpty(answerTransaction) Then
                Dim j_result As New JavaScriptSerializer()
                Dim response As List(Of ResponseMerchantTfHka) = j_result.Deserialize(Of List(Of ResponseMerchantTfHka))(answerTransaction)
                Dim code As String = "999"
                Dim message As String = "No se recibio respuesta del servidor"
                For Each res In response
                    code = res.code
                    message = res.message
                Next

                Dim result_transaction = j_result.Deserialize(Of TransactionResponse)(message)

                Dim answerMerchant As String = ""
                If code = "200" Then

                    answerMerchant = "RESUMEN|" &
                        result_transaction.responseMessage & "|" & result_transaction.merchantId & "|" & code & "|" & result_transaction.reference & "|" &
                        "|" & result_transaction.approvalNumber & "|" & result_transaction.terminalId & "|" & result_transaction.approvalNumber & "|" & result_transaction.commerceName & "|" &
                        result_transaction.responseCode & "|" & result_transaction.hour & "|" & result_transaction.date & "|" &
                        result_transaction.amount & "|" & result_transaction.terminalId & "|" & result_transaction.merchantId & "|" & result_transaction.terminalId & "|" & result_transaction.acquiringBank & "|" & result_transaction.type & "|" & result_transaction.trace & "|" & result_transaction.conditionCVM & "|" & result_transaction.trace & "|" &
                        result_transaction.transactionType & "|" & result_transaction.cardNumber & "|" & result_transaction.state & "|" & result_transaction.batch & "|" & result_transaction.acquiringBank & "|"

                    Dim tiquete = Save_TiquetePos(result_transaction.printTicket)

                    result = "201|" & tiquete & "|" & answerMerchant
                Else
                    result = "199|" & result_transaction.responseMessage & "|"

                End If
            Else
                result = lardo
            End If

            Return result
        Catch ex As Exception
            Return lardo
        End Try

    End Function

    ''' <summary>
    ''' Same flow as Cierre_Caja, with codes ending in "L". The returned ticket is saved under a new
    ''' voucher number like any other ticket.
    ''' </summary>
    Friend Function Imprime_VoucherUltimo(ByVal TiPoCard As Byte) As String

        Dim Ncandef As String = "No se recibio respuesta del servidor"

        Dim lardo As String = "199|" & Ncandef & "|"

        Try
            ' Falls back to "KLL" for any TiPoCard outside 1 to 5; 3 and 4 both map to "KBL".
            Dim VITRANSA As String = "KLL"

            If TiPoCard = 1 Then
                VITRANSA = "KML"

            ElseIf TiPoCard = 2 Then
                VITRANSA = "KLL"

            ElseIf TiPoCard = 3 Then
                VITRANSA = "KBL"
            ElseIf TiPoCard = 4 Then
                VITRANSA = "KBL"

            ElseIf TiPoCard = 5 Then
                VITRANSA = "KRL"
            End If

            Dim data_sendTransaction As New Text.StringBuilder
            data_sendTransaction.Clear()

            data_sendTransaction.Append("{""cmd"":" & """" & VITRANSA & """}")
            Dim answerTransaction = Am.SendCmdPFPasarela(data_sendTransaction.ToString, 100)
            Dim result As String

            If Not String.IsNullOrEmpty(answerTransaction) Then
                Dim j_result As New JavaScriptSerializer()
                Dim response As List(Of ResponseMerchantTfHka) = j_result.Deserialize(Of List(Of ResponseMerchantTfHka))(answerTransaction)
                Dim code As String = "999"
                Dim message As String = "No se recibio respuesta del servidor"
                For Each res In response
                    code = res.code
                    message = res.message
                Next

                Dim result_transaction = j_result.Deserialize(Of TransactionResponse)(message)

                Dim answerMerchant As String = ""
                If code = "200" Then

                    ' Shares the field layout of the other operations, so only the leading label
                    ' tells a reprint apart from the original sale.
                    answerMerchant = "COPIA ULTIMO VOUCHER|" &
                        result_transaction.responseMessage & "|" & result_transaction.merchantId & "|" & code & "|" & result_transaction.reference & "|" &
                        "|" & result_transaction.approvalNumber & "|" & result_transaction.terminalId & "|" & result_transaction.approvalNumber & "|" & result_transaction.commerceName & "|" &
                        result_transaction.responseCode & "|" & result_transaction.hour & "|" & result_transaction.date & "|" &
                        result_transaction.amount & "|" & result_transaction.terminalId & "|" & result_transaction.merchantId & "|" & result_transaction.terminalId & "|" & result_transaction.acquiringBank & "|" & result_transaction.type & "|" & result_transaction.trace & "|" & result_transaction.conditionCVM & "|" & result_transaction.trace & "|" &
                        result_transaction.transactionType & "|" & result_transaction.cardNumber & "|" & result_transaction.state & "|" & result_transaction.batch & "|" & result_transaction.acquiringBank & "|"

                    Dim tiquete = Save_TiquetePos(result_transaction.printTicket)

                    result = "201|" & tiquete & "|" & answerMerchant
                Else
                    result = "199|" & result_transaction.responseMessage & "|"

                End If
            Else
                result = lardo
            End If

            Return result
        Catch ex As Exception
            Return lardo
        End Try

    End Function

End Class
