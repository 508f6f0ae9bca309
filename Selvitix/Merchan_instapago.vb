' Drives card, mobile-payment and transfer operations against a merchant payment web API and a
' pinpad, and turns the replies into pipe-delimited answer strings for the rest of the program.
' Credentials and device settings come from one local .dat file: IniciarConf, or a lazy
' ValidarDatosInfParam call, parses it into the key fields, and every operation calls
' ValidarDatosInfParam before using them. Card and mobile operations clear the shared
' NMerchantParam buffer, configure one of two dialog forms and show it modally, then return
' whatever the form left in that buffer. Direct HTTP calls go through GetCommVpos, PostCommVpos
' and DeleteCommVpos, which turn exceptions into a JSON error that AdministraResultados parses
' into LocalAnswer. Save_TiquetePos writes answers as numbered voucher text files that
' Imprime_Voucher and Muestra_Voucher read back.
Imports System.Web
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Security
Imports System.Net
Imports System.Text
''' <summary>
''' Holds per-instance state: the parsed credentials, a cached pinpad check and the last parsed
''' answer. AbreConfInicial, CierraConfVpos, Muestra_Voucher and Save_TiquetePos all use file number
''' 1, so their file work must not overlap.
''' </summary>
Public Class Merchan_instapago

    ''' <summary>
    ''' Base address for GET and POST calls. Set_GetStaff and Set_PaymentPost append a path and
    ''' query to it, and both dialogs receive it through PrepararEspacio(s).
    ''' </summary>
    Private Const DirWebLonmin As String = "https://merchant.instapago.com/services/api/"
    ''' <summary>
    ''' Key pair sent with every API call; both empty means not loaded yet, which is what
    ''' ValidarDatosInfParam tests. PinpadRead caches a successful ProbarPinpad, so the pinpad is
    ''' tested at most once per instance.
    ''' </summary>
    Dim LuKeyID As String = "", LuPublicKeyID As String = "", PinpadRead As Boolean = False
    ''' <summary>
    ''' Forms part of the config file name and is passed to both dialogs: with 1 the file is
    ''' clmalm111.dat under RutaLocal.
    ''' </summary>
    Private Const NrumeroPasarellaInterna As Byte = 1
    '*****************************************************
    Dim PhoneNumberVinculed As String = "", BancosReciben As String = "", DataIpDeviceWireless As String = ""
    ''' <summary>
    ''' Last parsed answer, rebuilt by AdministraResultados and AdministraResultadosW. Each of them
    ''' clears it first, so after a failed parse it is empty.
    ''' </summary>
    Friend LocalAnswer As String = ""
    ''' <summary>
    ''' Last line of the config file minus its first character; source for PreparaVariablesDatos and
    ''' for the header-prefixed copy in NDatamerchant.
    ''' </summary>
    Private PrincipalDataConf As String = ""

    ''' <summary>
    ''' Clears NDatamerchant first, so on a missing or unreadable file it stays empty and
    ''' ValidarDatosInfParam later falls back to the file again. On success AbreConfInicial has
    ''' already set the keys, and NDatamerchant gets the header-prefixed copy.
    ''' </summary>
    Friend Function IniciarConf() As Boolean
        NDatamerchant.Length = 0
        '****************
        If AbreConfInicial() = True Then
            ReAsignarVariablePrincipal()
            Return True
        Else
            Return False
        End If
        '******************************
    End Function

    ''' <summary>
    ''' Reads every line but keeps only the last, dropping its first character, which is the marker
    ''' CierraConfVpos writes. Example: a stored line xA|B|C|D|E|F|G gives PrincipalDataConf =
    ''' A|B|C|D|E|F|G. Any exception, including one thrown by PreparaVariablesDatos inside the Try,
    ''' closes file 1 and returns False.
    ''' </summary>
    Friend Function AbreConfInicial() As Boolean
        Dim L_File As String, nLine As String
        L_File = RutaLocal.ToString + "clmalm11" + NrumeroPasarellaInterna.ToString + ".dat"
        If Not My.Computer.FileSystem.FileExists(L_File) Then
            Return False
        End If
        '******
        Try
            FileOpen(1, L_File, OpenMode.Input, OpenAccess.Default)
            ' With an empty file the loop never runs, so PrincipalDataConf keeps its earlier value
            ' and the method still returns True. With the initial empty value, Split gives one
            ' element and no key is assigned.
            Do While Not EOF(1)
                nLine = LineInput(1)
                PrincipalDataConf = Mid(nLine, 2)
            Loop 'Keep reading until the End Of File.
            FileClose(1)
            PreparaVariablesDatos()
            Return True
        Catch ex As System.Exception
            FileClose(1)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Overwrites the whole config file with one line: "x" plus nptovpos. AbreConfInicial drops
    ''' that leading x, so the value read back is nptovpos unchanged. The key fields are not
    ''' refreshed here; they change only on the next AbreConfInicial.
    ''' </summary>
    Friend Function CierraConfVpos(ByVal nptovpos As String) As Boolean
        Dim L_File As String
        L_File = RutaLocal.ToString + "clmalm11" + NrumeroPasarellaInterna.ToString + ".dat"
        '*******************
        Try
            FileOpen(1, L_File, OpenMode.Output, OpenAccess.Default)
            PrintLine(1, "x" + nptovpos)
            FileClose(1)
            Return True
        Catch ex As System.Exception
            FileClose(1)
            Return False
        End Try
    End Function

    Sub ReAsignarVariablePrincipal()
        NDatamerchant.Length = 0
        ' The header ends in |, so in NDatamerchant every config field sits one index later than
        ' in PrincipalDataConf. AsignarVariables reads it with that shift.
        NDatamerchant.Append("Sistemas DordaBex - Selvitix |" & PrincipalDataConf)
    End Sub

    ''' <summary>
    ''' Lazy load used before API calls. If both keys are empty and NDatamerchant holds data, the
    ''' keys are taken from it. If the key id is still empty after that, the file is read again.
    ''' With no file and no NDatamerchant the keys stay empty; ChecK_Status_Run reports that case as
    ''' False.
    ''' </summary>
    Sub ValidarDatosInfParam()
        If LuKeyID = "" And LuPublicKeyID = "" And NDatamerchant.ToString <> "" Then AsignarVariables()
        If LuKeyID = "" Then AbreConfInicial()
    End Sub

    Private Sub AsignarVariables()
        Dim arTrab As String()
        arTrab = Split(NDatamerchant.ToString, "|")
        ' Indices 1, 2, 3, 6 and 7 here equal 0, 1, 2, 5 and 6 in PreparaVariablesDatos because of
        ' the header field. Example: header|K|P|D|a|b|T|B gives LuKeyID K and BancosReciben B.
        ' This needs at least eight elements.
        If UBound(arTrab) > 0 Then
            LuKeyID = arTrab(1)
            LuPublicKeyID = arTrab(2)
            DataIpDeviceWireless = arTrab(3)
            PhoneNumberVinculed = arTrab(6)
            BancosReciben = arTrab(7)
        End If
    End Sub


    Private Sub PreparaVariablesDatos()
        Dim arr2S() As String
        arr2S = Split(PrincipalDataConf, "|")
        ' Same layout without the header: indices 0, 1, 2, 5 and 6; indices 3 and 4 are not read
        ' here. A line with no | leaves every field as it was.
        If UBound(arr2S) > 0 Then
            LuKeyID = arr2S(0)
            LuPublicKeyID = arr2S(1)
            DataIpDeviceWireless = arr2S(2)
            PhoneNumberVinculed = arr2S(5)
            BancosReciben = arr2S(6)
        End If
    End Sub

    ''' <summary>
    ''' Card purchase through the pinpad dialog. A zero or negative amount gets a message box and a
    ''' 199 answer. The pinpad is tested once per instance; then NMerchantParam is cleared and
    ''' Tpay_GetDatosCard is shown modally. The answer is whatever the dialog left in
    ''' NMerchantParam, so it is empty text if the dialog appended nothing. OrderNumber goes in the
    ''' same argument slot that the cancellation methods use for the transaction to cancel.
    ''' </summary>
    Friend Function Compra_TarjetaS(ByVal TiPoCard As Short, ByVal Nmonto As Double, ByVal Ncedula As String,
                                   ByVal OrderNumber As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If Not IsNumeric(Nmerchantid) Then Nmerchantid = ""
        '********
        ValidarDatosInfParam()
        '*************************************
        If Not PinpadRead Then
            ' ProbarPinpad creates a client and calls TestConexion. A failed test returns the 199
            ' answer before NMerchantParam is touched, so that buffer keeps its previous content.
            If ProbarPinpad() Then
                PinpadRead = True
            Else
                MsgBox("¡No hay respuesta del PinPad!", vbExclamation + vbOKOnly, "No se reconoce el PinPad")
                Return PreparaErrAnswer(199, "Sin respuesta del Pinpad")
            End If
        End If
        ' Cleared before the dialog so the returned text comes only from this dialog run.
        NMerchantParam.Length = 0
        Tpay_GetDatosCard.PrepararEspacios(TiPoCard, Ncedula, Nmonto, 0, DirWebLonmin, LuKeyID, LuPublicKeyID, "", "",
                                           OrderNumber, NrumeroPasarellaInterna, 0)
        Tpay_GetDatosCard.ShowDialog()
        Return NMerchantParam.ToString
    End Function

    ''' <summary>
    ''' Same flow as Compra_TarjetaS, except that it skips the pinpad test and passes 1 instead of 0
    ''' as the last PrepararEspacios argument.
    ''' </summary>
    Friend Function Compra_TarjetaSW(ByVal TiPoCard As Short, ByVal Nmonto As Double, ByVal Ncedula As String,
                                   ByVal OrderNumber As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If Not IsNumeric(Nmerchantid) Then Nmerchantid = ""
        '********
        ValidarDatosInfParam()
        NMerchantParam.Length = 0
        Tpay_GetDatosCard.PrepararEspacios(TiPoCard, Ncedula, Nmonto, 0, DirWebLonmin, LuKeyID, LuPublicKeyID, "", "",
                                           OrderNumber, NrumeroPasarellaInterna, 1)
        Tpay_GetDatosCard.ShowDialog()
        Return NMerchantParam.ToString
    End Function

    ''' <summary>
    ''' Opens the mobile-payment dialog in mode 0 after adding a letter prefix to a purely numeric
    ''' id.
    ''' </summary>
    Friend Function Consulta_PagoMovil(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String,
                                       ByVal MontoDonativo As String, ByVal Ndescribe As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        '*****
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        ValidarDatosInfParam()
        ' The length is taken from the id as passed, dashes and dots included, so 12.345.678
        ' counts 10 characters.
        Dim Nytypo As Short = Ncedula.Length()
        Dim aqValid As String = ""
        If Ncedula.Length() > 0 Then aqValid = Ncedula.Substring(0, 1)
        Dim LAletrasOK As Boolean = False
        ' A leading digit means the id has no letter prefix yet. Ids shorter than 9 characters get
        ' V and longer ones get J: 12345678 becomes V12345678, and 123456789 becomes J123456789.
        ' An id starting with a letter, or an empty id, is sent as is, because IsNumeric is False
        ' for a letter and for empty text.
        If IsNumeric(aqValid) Then LAletrasOK = True
        If LAletrasOK Then
            Dim NtipoOper As String = "V"
            If Not Nytypo < 9 Then
                NtipoOper = "J"
            End If
            Ncedula = NtipoOper & Ncedula
        End If
        NMerchantParam.Length = 0
        ' Passes the prefixed id, mode 0, the linked phone number and the receiving banks. The
        ' empty argument is the order-number slot that RealizarCobro and the sending methods fill.
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 0, DirWebLonmin, LuKeyID, LuPublicKeyID,
                                            PhoneNumberVinculed, "", BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        Return NMerchantParam.ToString
    End Function

    ''' <summary>
    ''' Requests a QR payment code with a GET and returns qrCode|rif|bank|phonenumber. A failed
    ''' deserialization leaves all four empty, which gives |||. Properties missing from the reply
    ''' come back as Nothing and join as empty text.
    ''' </summary>
    Friend Function ObtenerQR(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal Ntelefono As String, ByVal nbanco As String) As String
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        ValidarDatosInfParam()
        ' My_Formati's text is parsed in the current culture, and the Decimal is turned back into
        ' text the same way on the amount line. Replacing the comma sends a dot separator: in a
        ' comma-decimal culture 12,50 goes out as amount=12.50.
        Dim MontoString2 As Decimal = Decimal.Parse(My_Formati(Nmonto, DecTot, 0))
        '**************************
        Dim Addreess As New StringBuilder
        Addreess.Clear()
        ' The base address ends in /, so this path is appended without a separator.
        Addreess.Append("v2/Payments/GetPaymentAffiliateQR?")
        Addreess.Append("KeyId=" & LuKeyID & "&")
        Addreess.Append("PublicKeyId=" & LuPublicKeyID & "&")
        ' Only the first four characters of nbanco are sent, so a selection text like ABCD-rest
        ' becomes ABCD.
        Addreess.Append("bank=" & Microsoft.VisualBasic.Left(nbanco, 4) & "&")
        Addreess.Append("amount=" & Replace(MontoString2, ",", "."))
        '********
        Dim datoJason As String = Set_GetStaff(Addreess.ToString)
        Dim MyMessage As String
        Dim nQr As String = "", rif As String = "", banco As String = "", phoneaffli As String = ""
        Dim estatuspago As Boolean = False
        '****
        Try
            Dim InstapagoReceiptData As MyInstapagoQrData = New MyInstapagoQrData
            Dim objSerial As New Script.Serialization.JavaScriptSerializer()
            ' The serializer matches property names to JSON keys. Text that is not JSON throws
            ' here and lands in the outer Catch.
            InstapagoReceiptData = objSerial.Deserialize(Of MyInstapagoQrData)(datoJason)
            MyMessage = InstapagoReceiptData.message
            estatuspago = True
            If estatuspago Then
                Try
                    nQr = InstapagoReceiptData.qrCode
                Catch ex As Exception
                End Try
                Try
                    rif = InstapagoReceiptData.rif
                Catch ex As Exception
                End Try
                Try
                    banco = InstapagoReceiptData.bank
                Catch ex As Exception
                End Try
                Try
                    phoneaffli = InstapagoReceiptData.phonenumber
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
        End Try
        '***********
        Return nQr & "|" & rif & "|" & banco & "|" & phoneaffli
    End Function

    ''' <summary>
    ''' Same id prefixing as Consulta_PagoMovil; only the dialog mode differs, 1 instead of 0.
    ''' </summary>
    Friend Function Validar_PagoMovil(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String,
                                      ByVal MontoDonativo As String, ByVal Ndescribe As String) As String
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        '*****
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        ValidarDatosInfParam()
        Dim Nytypo As Short = Ncedula.Length()
        Dim aqValid As String = ""
        If Ncedula.Length() > 0 Then aqValid = Ncedula.Substring(0, 1)
        Dim LAletrasOK As Boolean = False
        If IsNumeric(aqValid) Then LAletrasOK = True
        If LAletrasOK Then
            Dim NtipoOper As String = "V"
            If Not Nytypo < 9 Then
                NtipoOper = "J"
            End If
            Ncedula = NtipoOper & Ncedula
        End If
        NMerchantParam.Length = 0
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 1, DirWebLonmin, LuKeyID, LuPublicKeyID,
                                            PhoneNumberVinculed, "", BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        Return NMerchantParam.ToString
    End Function


    '********
    Friend Function Consulta_TransferenciaRecibida(ByVal Nmonto As Double, ByVal Ncedula As String,
                                                   ByVal VoperadorCaja As String, ByVal MontoDonativo As String,
                                                   ByVal Ndescribe As String) As String
        ' Same id prefixing as Consulta_PagoMovil, with dialog mode 4.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        '*****
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        ValidarDatosInfParam()
        Dim Nytypo As Short = Ncedula.Length()
        Dim aqValid As String = ""
        If Ncedula.Length() > 0 Then aqValid = Ncedula.Substring(0, 1)
        Dim LAletrasOK As Boolean = False
        If IsNumeric(aqValid) Then LAletrasOK = True
        If LAletrasOK Then
            Dim NtipoOper As String = "V"
            If Not Nytypo < 9 Then
                NtipoOper = "J"
            End If
            Ncedula = NtipoOper & Ncedula
        End If
        NMerchantParam.Length = 0
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 4, DirWebLonmin, LuKeyID, LuPublicKeyID,
                                            PhoneNumberVinculed, "", BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        Return NMerchantParam.ToString
    End Function

    Friend Function Validar_TransferenciaRecibida(ByVal Nmonto As Double, ByVal Ncedula As String,
                                                  ByVal VoperadorCaja As String, ByVal MontoDonativo As String,
                                                  ByVal Ndescribe As String) As String

        ' Same id prefixing again, with dialog mode 4.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        '*****
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        ValidarDatosInfParam()
        Dim Nytypo As Short = Ncedula.Length()
        Dim aqValid As String = ""
        If Ncedula.Length() > 0 Then aqValid = Ncedula.Substring(0, 1)
        Dim LAletrasOK As Boolean = False
        If IsNumeric(aqValid) Then LAletrasOK = True
        If LAletrasOK Then
            Dim NtipoOper As String = "V"
            If Not Nytypo < 9 Then
                NtipoOper = "J"
            End If
            Ncedula = NtipoOper & Ncedula
        End If
        NMerchantParam.Length = 0
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 4, DirWebLonmin, LuKeyID, LuPublicKeyID,
                                            PhoneNumberVinculed, "", BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        Return NMerchantParam.ToString
    End Function


    ''' <summary>
    ''' Lists mobile payments between two dates with a GET and returns 201| or 199| followed by the
    ''' answer. Both dates are parsed with CDate in the current culture, so text that does not parse
    ''' throws out of this method.
    ''' </summary>
    Friend Function Consulta_PagoMovilByFecha(ByVal Nfecha1 As String, NFecha2 As String) As String
        ValidarDatosInfParam()
        Dim lafechades As Date = CDate(Nfecha1)
        Dim lafechahas As Date = CDate(NFecha2)
        '*********
        '********************
        Dim Addreess As New StringBuilder
        Addreess.Clear()
        Addreess.Append("Payments/p2p/GetPaymentList?")
        Addreess.Append("KeyId=" & LuKeyID & "&")
        Addreess.Append("PublicKeyId=" & LuPublicKeyID & "&")
        ' Dates go out as year-MM-dd with month and day zero-padded: month 3 and day 5 become 03
        ' and 05.
        Addreess.Append("startdate=" & lafechades.Year & "-" & Format(lafechades.Month, "00") & "-" &
                        Format(lafechades.Day, "00") & "&")
        Addreess.Append("endate=" & lafechahas.Year & "-" & Format(lafechahas.Month, "00") & "-" &
                        Format(lafechahas.Day, "00"))
        Dim datoJason As String = Set_GetStaff(Addreess.ToString)
        Dim TextUlo As String = "199|"
        Dim ResultTraORes As Boolean = False

        ' AdministraResultados fills LocalAnswer and shows any message box. A body that is not
        ' JSON makes its Deserialize throw, and nothing here catches that.
        If AdministraResultados(datoJason) Then
            TextUlo = "201|"
            ResultTraORes = True
        Else
            TextUlo = "199|"
            ResultTraORes = False
        End If
        Dim arT1() As String = Split(LocalAnswer, "|")
        Dim LimitR As Integer = 0
        If UBound(arT1) >= 7 Then LimitR = CInt(Val(arT1(7)))
        ' On success the answer gets a title and is saved as a voucher, and LocalAnswer becomes
        ' path|title|answer. If the save fails the path is empty, so the text starts with |.
        ' Save_TiquetePos has no branch for this title, so the voucher holds only its header
        ' lines.
        If ResultTraORes Then
            Dim Mytikera As String = "PAGO MOVIL Check" & "|" & LocalAnswer
            Dim ndela As String = Save_TiquetePos(Mytikera)
            LocalAnswer = ndela & "|" & Mytikera
        End If
        '************
        Return TextUlo & LocalAnswer
    End Function

    '******************************
    Friend Function RealizarCobro(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal VoperadorCaja As String, ByVal nropedidofactura As String) As String
        ' Collection request through the mobile dialog in mode 3. Unlike the transfer methods, the
        ' id gets no letter prefix and nropedidofactura is passed on unchanged.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        '*****
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If Not IsNumeric(Nmerchantid) Then Nmerchantid = ""
        Dim Tipoobje As String = "VES"
        '*****
        ValidarDatosInfParam()
        NMerchantParam.Length = 0

        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 3, DirWebLonmin, LuKeyID, LuPublicKeyID,
                                            PhoneNumberVinculed, nropedidofactura, BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        Return NMerchantParam.ToString
    End Function

    Friend Function EnviarCambio(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal TipoMoneda As String, ByVal Nropedidofactura As String) As String
        ' Sends change through the mobile dialog in mode 2. TipoMoneda is compared with Monex1 and
        ' Monex2 to pick USD or EUR, with VES otherwise.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        '*****
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If Not IsNumeric(Nmerchantid) Then Nmerchantid = ""
        Dim Tipoobje As String = "VES"
        If TipoMoneda = Monex1.ToString Then
            Tipoobje = "USD"
        ElseIf TipoMoneda = Monex2.ToString Then
            Tipoobje = "EUR"
        End If
        '*****
        ValidarDatosInfParam()
        ' The time formatted as HH:mm:ss and stripped of colons gives six digits, e.g. 14:05:09
        ' becomes 140509.
        Dim HoraLocal As String = Replace(Replace(Format(TimeOfDay, "HH:mm:ss"), ":", ""), "/", "")
        ' Day and month are not zero-padded, so the length varies: day 5 and month 3 give "53"
        ' before the four-digit year. The time uses HH, a 24-hour clock. The whole stays under 20
        ' characters.
        Dim IDFechaOK As String = Left(Today.Date.Day & Today.Date.Month & Today.Date.Year & HoraLocal, 20)
        ' The literal "empty" asks for a generated number. Rnd is below 1, so 10000 times it stays
        ' below 10000, and the 00000 format pads it to five digits: 0.1234 gives 01234.
        If Nropedidofactura = "empty" Then
            Randomize()
            Nropedidofactura = Format(Val(10000! * Rnd()), "00000")
        End If
        ' The number is followed by the date-time text and cut to 12 characters. A five-digit
        ' number keeps the first seven date-time characters, while a caller number of 12 or more
        ' characters keeps none of them.
        Nropedidofactura = Left(Nropedidofactura & IDFechaOK, 12)
        NMerchantParam.Length = 0
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 2, DirWebLonmin, LuKeyID, LuPublicKeyID,
                                            PhoneNumberVinculed, Nropedidofactura, BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        Return NMerchantParam.ToString
    End Function

    Friend Function EnviarTransferencia(ByVal Nmonto As Double, ByVal Ncedula As String, ByVal TipoMoneda As String, ByVal Nropedidofactura As String) As String
        ' Sends a transfer through the mobile dialog in mode 5; the currency is chosen the same
        ' way as in EnviarCambio.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        '*****
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If Not IsNumeric(Nmerchantid) Then Nmerchantid = ""
        Dim Tipoobje As String = "VES"
        If TipoMoneda = Monex1.ToString Then
            Tipoobje = "USD"
        ElseIf TipoMoneda = Monex2.ToString Then
            Tipoobje = "EUR"
        End If
        '*****
        ValidarDatosInfParam()
        Dim HoraLocal As String = Replace(Replace(Format(TimeOfDay, "HH:mm:ss"), ":", ""), "/", "")
        ' Same order-number scheme as EnviarCambio: unpadded date, 24-hour time, random five
        ' digits for "empty", then cut to 12.
        Dim IDFechaOK As String = Left(Today.Date.Day & Today.Date.Month & Today.Date.Year & HoraLocal, 20)
        If Nropedidofactura = "empty" Then
            Randomize()
            Nropedidofactura = Format(Val(10000! * Rnd()), "00000")
        End If
        Nropedidofactura = Left(Nropedidofactura & IDFechaOK, 12)
        NMerchantParam.Length = 0
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 5, DirWebLonmin, LuKeyID, LuPublicKeyID,
                                            PhoneNumberVinculed, Nropedidofactura, BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        Return NMerchantParam.ToString
    End Function

    Friend Function Validar_TransferenciaEmitida(ByVal Nmonto As Double, ByVal Ncedula As String,
                                                 ByVal VoperadorCaja As String, ByVal MontoDonativo As String,
                                                 ByVal Ndescribe As String) As String
        ' Same id prefixing as Consulta_PagoMovil, with dialog mode 6.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        '*****
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        ValidarDatosInfParam()
        Dim Nytypo As Short = Ncedula.Length()
        Dim aqValid As String = ""
        If Ncedula.Length() > 0 Then aqValid = Ncedula.Substring(0, 1)
        Dim LAletrasOK As Boolean = False
        If IsNumeric(aqValid) Then LAletrasOK = True
        If LAletrasOK Then
            Dim NtipoOper As String = "V"
            If Not Nytypo < 9 Then
                NtipoOper = "J"
            End If
            Ncedula = NtipoOper & Ncedula
        End If
        NMerchantParam.Length = 0
        Tpay_GetdatosPmovil.PrepararEspacio(Ncedula, Nmonto, 6, DirWebLonmin, LuKeyID, LuPublicKeyID,
                                            PhoneNumberVinculed, "", BancosReciben, NrumeroPasarellaInterna)
        Tpay_GetdatosPmovil.ShowDialog()
        Return NMerchantParam.ToString
    End Function


    Friend Function AnulaCompra_TarjetaS(ByVal TiPoCard As Short, ByVal Nmonto As Double, ByVal Ncedula As String,
                                         ByVal IDDEvol As String) As String
        ' Card cancellation with the same amount check and pinpad test as Compra_TarjetaS. It
        ' passes 1 as the fourth PrepararEspacios argument where the purchase passes 0, and
        ' IDDEvol in the slot where the purchase passes its order number.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        '*****
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If Not IsNumeric(Nmerchantid) Then Nmerchantid = ""
        '*******************
        ValidarDatosInfParam()
        '*************************
        If Not PinpadRead Then
            If ProbarPinpad() Then
                PinpadRead = True
            Else
                MsgBox("¡No hay respuesta del PinPad!", vbExclamation + vbOKOnly, "No se reconoce el PinPad")
                Return PreparaErrAnswer(199, "Sin respuesta del Pinpad")
            End If
        End If
        NMerchantParam.Length = 0
        Tpay_GetDatosCard.PrepararEspacios(TiPoCard, Ncedula, Nmonto, 1, DirWebLonmin, LuKeyID, LuPublicKeyID, "", "",
                                           IDDEvol, NrumeroPasarellaInterna, 0)
        Tpay_GetDatosCard.ShowDialog()
        Return NMerchantParam.ToString
    End Function

    Friend Function AnulaCompra_TarjetaSW(ByVal TiPoCard As Short, ByVal Nmonto As Double, ByVal Ncedula As String,
                                         ByVal IDDEvol As String) As String
        ' Same cancellation without the pinpad test, passing 1 as the last PrepararEspacios
        ' argument.
        If Nmonto <= 0 Then
            MsgBox("Monto Incorrecto", vbExclamation, "Monto minimo = 1 " & Mone.ToString)
            Return PreparaErrAnswer(199, "Monto Incorrecto")
        End If
        '*****
        Dim MontoString As String = Replace(Replace(My_Formati(Nmonto, DecTot, 0), ",", ""), ".", "")
        Dim Nmerchantid As String = Replace(Replace(Ncedula, "-", ""), ".", "")
        If Not IsNumeric(Nmerchantid) Then Nmerchantid = ""
        '*******************
        ValidarDatosInfParam()
        '*************************
        NMerchantParam.Length = 0
        Tpay_GetDatosCard.PrepararEspacios(TiPoCard, Ncedula, Nmonto, 1, DirWebLonmin, LuKeyID, LuPublicKeyID, "", "",
                                           IDDEvol, NrumeroPasarellaInterna, 1)
        Tpay_GetDatosCard.ShowDialog()
        Return NMerchantParam.ToString
    End Function

    ''' <summary>
    ''' POSTs aldata as a form body to DirWebLonmin plus Complementar, after loading the keys.
    ''' Nothing here adds the keys to the body.
    ''' </summary>
    Friend Function Set_PaymentPost(ByVal Complementar As String, ByVal aldata As String) As String
        ValidarDatosInfParam()

        '************
        Return PostCommVpos(DirWebLonmin & Complementar, aldata)
    End Function

    ''' <summary>
    ''' aldata is appended directly after DirWebLonmin, so it carries both the path and the query
    ''' string, as ObtenerQR and Consulta_PagoMovilByFecha build them.
    ''' </summary>
    Friend Function Set_GetStaff(ByVal aldata As String) As String
        ValidarDatosInfParam()

        '************
        Return GetCommVpos(DirWebLonmin, aldata)
    End Function

    ''' <summary>
    ''' Sends a DELETE with aldata as its body to a fixed pos endpoint under the same base address,
    ''' rather than building the address from DirWebLonmin.
    ''' </summary>
    Friend Function Set_Delette(ByVal aldata As String) As String
        ValidarDatosInfParam()
        '************
        Return DeleteCommVpos("https://merchant.instapago.com/services/api/pos", aldata)
    End Function

    Friend Function Imprime_Voucher(ByVal d3xdnro As Integer) As String
        ' Number 0 is rejected before any file check. Otherwise the voucher file written by
        ' Save_TiquetePos must exist in the temp vc_i1 folder.
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")
        '*******************
        Dim DirAlmacen As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i1\" & d3xdnro & ".txt"
        If Not My.Computer.FileSystem.FileExists(DirAlmacen) Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")
        ' The path goes behind a **** marker with every colon removed and a trailing |, e.g.
        ' C:\T\vc_i1\7.txt becomes ****C\T\vc_i1\7.txt|. The 201 answer follows once ReciboAllPos
        ' returns.
        ReciboAllPos("****" & Replace(DirAlmacen, ":", "") & "|")
        Return PreparaErrAnswer(201, "Resultado Satisfactorio - Voucher Impreso")
    End Function

    Friend Function Muestra_Voucher(ByVal d3xdnro As Integer) As String
        ' Returns the voucher text itself inside a 201 answer, with the lines joined by newlines
        ' in the message field. A | inside the text would add fields to that answer. Read errors
        ' give 199.
        If d3xdnro = 0 Then Return PreparaErrAnswer(199, "Número de Voucher Incorrecto")
        '*******************
        Dim DirAlmacen As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i1\" & d3xdnro & ".txt"
        If Not My.Computer.FileSystem.FileExists(DirAlmacen) Then Return PreparaErrAnswer(199, "No Existe el Número de Voucher")
        '********************
        Try
            Dim TextoEntero As String = ""
            Try
                FileOpen(1, DirAlmacen.ToString, OpenMode.Input, OpenAccess.Default)
                Dim complementi(6) As String
                Do While Not EOF(1)
                    TextoEntero += LineInput(1).ToString + vbNewLine
                Loop 'Keep reading until the End Of File.
                FileClose(1)
            Catch ef As Exception
                Return PreparaErrAnswer(199, "No se encontraron los Datos")
            Finally
                FileClose(1)
            End Try
            Return PreparaErrAnswer(201, TextoEntero)
        Catch ex As Exception
            Return PreparaErrAnswer(199, "No se encontraron los Datos")
        End Try
    End Function

    Friend Function ChecK_Status_Run() As Boolean
        ' Ready means the key id could be loaded, from NDatamerchant or from the config file; the
        ' public key is not looked at.
        ValidarDatosInfParam()
        If LuKeyID = "" Then
            Return False
        End If
        Return True
    End Function

    Friend Function ChecK_Status_legal(ByVal rifinfo As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' The result is read late-bound through Object, so Exito is resolved at run time, which
    ''' compiles only with Option Strict Off. Exceptions from the client are not caught here and
    ''' reach the purchase and cancellation methods.
    ''' </summary>
    Friend Function ProbarPinpad() As Boolean
        Dim myCliente As Object = New MerchantPOS.POS.Cliente
        Dim myRes As Object = myCliente.TestConexion()
        If myRes.Exito Then Return True
        Return False
    End Function

    Friend Function LeerSerialPinpad() As String
        ' When Exito is true, the serial comes back in the result's Mensaje.
        Dim myCliente As New MerchantPOS.POS.Cliente
        Dim myRes As Object = myCliente.ObtenerSerial()
        If myRes.Exito Then Return myRes.Mensaje
        ' A failed read returns "", which the caller takes as failure.
        Return ""
    End Function

    ''' <summary>
    ''' Plain GET of the address plus parameters, returning the whole body as text. Any exception
    ''' becomes PreparaErrorJasonA code 1, an ErrCom JSON that AdministraResultados reports as a
    ''' communication error. This includes the WebException HttpWebRequest raises for an error
    ''' status.
    ''' </summary>
    Public Function GetCommVpos(ByVal laadressStr As String, ByVal paramSTR As String) As String
        Try
            Dim fullurlGet As String = laadressStr & paramSTR
            Dim objRequestPost As System.Net.WebRequest = System.Net.WebRequest.Create(fullurlGet)
            objRequestPost.ContentType = "application/x-www-form-urlencoded"
            Using objResponsePost As System.Net.WebResponse = objRequestPost.GetResponse()
                Dim objStNew As System.IO.Stream = objResponsePost.GetResponseStream()
                Using objReadStream As New System.IO.StreamReader(objStNew)
                    Return objReadStream.ReadToEnd()
                End Using
            End Using
        Catch ex As Exception
            Return PreparaErrorJasonA(1, " // Get PR-" & Err.Number.ToString & " " & ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' POSTs paramSTR as UTF-8 form data. A 200 returns the body, and any other status that reaches
    ''' the Using returns the text Ninguna.
    ''' </summary>
    Private Function PostCommVpos(ByVal laadressStr As String, ByVal paramSTR As String) As String
        Dim objRequestPost As System.Net.WebRequest = System.Net.WebRequest.Create(laadressStr)
        objRequestPost.Method = "POST"
        objRequestPost.ContentType = "application/x-www-form-urlencoded"
        Dim stringData As New String(paramSTR)
        Dim bytes As Byte()
        Dim byteTextStr As System.Text.UTF8Encoding = New System.Text.UTF8Encoding
        bytes = byteTextStr.GetBytes(stringData)
        '********************************************
        Try
            Using datastream As Stream = objRequestPost.GetRequestStream()
                datastream.Write(bytes, 0, bytes.Length)
            End Using
            Using objResponsePost As System.Net.WebResponse = objRequestPost.GetResponse
                Dim EndProsTrans As String = "Ninguna"
                Dim estatus As Integer = CType(objResponsePost, System.Net.HttpWebResponse).StatusCode
                If estatus = 200 Then
                    Using objStNew As New System.IO.StreamReader(objResponsePost.GetResponseStream())
                        EndProsTrans = objStNew.ReadToEnd()
                    End Using
                ElseIf estatus = 102 Then
                    PreparaErrorJasonA(1, " // Post " & estatus.ToString & " ERR_CONNECTION_REFUSED")
                ElseIf estatus = 403 Then
                    PreparaErrorJasonA(1, " // Post " & estatus.ToString & " Datos Invalidos")
                End If
                Return EndProsTrans
            End Using
        Catch ex As Exception
            ' The error JSON here carries Err.Number as its code rather than 1.
            ' AdministraResultados then sees a numeric codRespuesta instead of ErrCom, unless that
            ' number is 1. It ends in its success-is-false message box.
            Return PreparaErrorJasonA(Err.Number, Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' POSTs a JSON body to the device address from the config (third field) followed by / and
    ''' npoint. The config is reloaded only while that address is empty. If it stays empty the
    ''' address is just /npoint, WebRequest.Create throws, and the Catch returns error JSON.
    ''' </summary>
    Friend Function PostComEnviarByIP(ByVal npoint As String, ByVal paramSTR As String) As String
        If DataIpDeviceWireless = "" Then
            ValidarDatosInfParam()

        End If
        Dim laadressStr As String = DataIpDeviceWireless & "/" & npoint
        Try
            Dim request As System.Net.HttpWebRequest = System.Net.WebRequest.Create(laadressStr)
            request.Method = "POST"
            request.ContentType = "application/json"

            Dim requestBody As Byte() = Encoding.UTF8.GetBytes(paramSTR)
            ' ContentLength comes from the UTF-8 byte count, not the string length, so multibyte
            ' characters are counted correctly.
            request.ContentLength = requestBody.Length()

            Using requestStream As Stream = request.GetRequestStream()

                requestStream.Write(requestBody, 0, requestBody.Length)
            End Using
            Dim response As System.Net.HttpWebResponse = CType(request.GetResponse(), System.Net.HttpWebResponse)

            Dim responseValue As String
            Using streamReader As StreamReader = New StreamReader(response.GetResponseStream())
                responseValue = streamReader.ReadToEnd()
            End Using

            Return responseValue
        Catch ex As Exception
            Return PreparaErrorJasonA(Err.Number, Err.Description)
        End Try
    End Function


    ''' <summary>
    ''' Mirror of PostCommVpos using the DELETE verb, with the same status handling and error JSON.
    ''' </summary>
    Private Function DeleteCommVpos(ByVal laadressStr As String, ByVal paramSTR As String) As String
        Dim objRequestPost As System.Net.WebRequest = System.Net.WebRequest.Create(laadressStr)
        objRequestPost.Method = "DELETE"
        objRequestPost.ContentType = "application/x-www-form-urlencoded"
        Dim stringData As New String(paramSTR)
        Dim bytes As Byte()
        Dim byteTextStr As System.Text.UTF8Encoding = New System.Text.UTF8Encoding
        bytes = byteTextStr.GetBytes(stringData)
        Try
            Using datastream As Stream = objRequestPost.GetRequestStream()
                datastream.Write(bytes, 0, bytes.Length)
            End Using
            Using objResponsePost As System.Net.WebResponse = objRequestPost.GetResponse
                Dim EndProsTrans As String = "Ninguna"
                Dim estatus As Integer = CType(objResponsePost, System.Net.HttpWebResponse).StatusCode
                If estatus = 200 Then
                    Using objStNew As New System.IO.StreamReader(objResponsePost.GetResponseStream())
                        EndProsTrans = objStNew.ReadToEnd()
                    End Using
                ElseIf estatus = 102 Then
                    PreparaErrorJasonA(1, " // Delete " & estatus.ToString & " ERR_CONNECTION_REFUSED")
                ElseIf estatus = 403 Then
                    PreparaErrorJasonA(1, " // Post " & estatus.ToString & " Datos Invalidos")
                End If
                Return EndProsTrans
            End Using
        Catch ex As Exception
            Return PreparaErrorJasonA(Err.Number, Err.Description)
        End Try
    End Function

    ''' <summary>
    ''' Builds a JSON object that MyInstapagoJson reads through codRespuesta and mensajeRespuesta,
    ''' with the other fields empty or zero. Code 1 becomes ErrCom with Error del Servicio before
    ''' the message, which stops AdministraResultados; any other code is written as its number.
    ''' There is no code property, so the parser reads code as Nothing. The message is inserted
    ''' without escaping, so a double quote in it would make the text invalid JSON.
    ''' </summary>
    Friend Function PreparaErrorJasonA(ByVal ulo As Integer, ByVal nmensaje As String) As String
        Dim Lacod As String = "MNotCont"
        Dim Nmessge As String = "nmensaje"
        If ulo = 1 Then
            Lacod = "ErrCom"
            Nmessge = "Error del Servicio " & nmensaje
        Else
            Lacod = ulo
            Nmessge = nmensaje
        End If
        ' tipoTarjeta is a single space and codigoAdquiriente is 000. numSeq and
        ' existeCopiaVoucher are written as a number and a Boolean, not as strings.
        Return "{""codRespuesta"":""" & Lacod & """," & """mensajeRespuesta"":""" & Nmessge & """," & """nombreVoucher"":""" &
                "" & """,""numSeq"":0,""numeroTarjeta"":""" &
                "" & """,""cedula"":""" &
                "" & """,""montoTransaccion"":""" &
                "" & """,""montoAvance"":""" &
                "" & """,""montoServicios"":""" &
                "" & """,""montoServiciosAprobado"":""" &
                "" & """,""tipoCuenta"":""" &
                "" & """,""tipoTarjeta"":"" "",""fechaExpiracion"":""" &
                "" & """,""existeCopiaVoucher"":false,""fechaTransaccion"":""" &
                "" & """,""horaTransaccion"":""" &
                "" & """,""terminalVirtual"":""" &
                "" & """,""tipoTransaccion"":""" &
                "" & """,""numeroAutorizacion"":""" &
                "" & """,""codigoAfiliacion"":""" &
                "" & """,""tid"":""" &
                "" & """,""numeroReferencia"":""" &
                "" & """,""nombreAutorizador"":""" &
                "" & """,""codigoAdquiriente"":""" & "000" & """,""numeroLote"":""" &
                "" & """,""tipoProducto"":""" &
                "" & """,""bancoEmisorCheque"":""" &
                "" & """,""numeroCuenta"":""" &
                "" & """,""numeroCheque"":""" &
                "" & """,""archivoCierre"":""" &
                "" & """}"
    End Function

    ''' <summary>
    ''' Pipe-delimited answer: the code, an empty field, TRANSACC, the message, 0, 0, then empty
    ''' fields and a final 0. Example: 199 with Monto Incorrecto gives 199||TRANSACC|Monto
    ''' Incorrecto|0|0| followed by the empty fields. It is used for both 199 failures and 201
    ''' successes.
    ''' </summary>
    Friend Function PreparaErrAnswer(ByVal ulo As Integer, ByVal nmensaje As String) As String
        Dim Lacod As String = "MNotCont"
        Dim Nmessge As String = "nmensaje"
        Lacod = ulo
        Nmessge = nmensaje
        Return Lacod & "|" & "|TRANSACC|" & Nmessge & "|0|0|" &
               "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" &
               "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" & "|" &
               "|" & "|" & 0 & "|"
    End Function

    ''' <summary>
    ''' Parses a reply in either shape: the API's code and message, or PreparaErrorJasonA's
    ''' codRespuesta and mensajeRespuesta. An empty body returns False at once, and text that is not
    ''' JSON throws from Deserialize.
    ''' </summary>
    Friend Function AdministraResultados(ByVal errltexto As String) As Boolean
        LocalAnswer = ""
        If errltexto = "" Then
            Return False
        End If
        Dim InstapagoReceiptData As MyInstapagoJson = New MyInstapagoJson
        Dim objSerial As New Script.Serialization.JavaScriptSerializer()

        InstapagoReceiptData = objSerial.Deserialize(Of MyInstapagoJson)(errltexto)

        Dim Lacod As String = InstapagoReceiptData.code
        Dim Nmessge As String = InstapagoReceiptData.message

        Dim EsErrorCom As Boolean = False
        ' A missing or empty code means the error shape. In VB, Nothing compares equal to "", so
        ' an absent property lands here too.
        If Lacod = "" Then
            EsErrorCom = True
            Nmessge = InstapagoReceiptData.mensajeRespuesta
        End If

        If EsErrorCom Then
            Lacod = InstapagoReceiptData.codRespuesta
            If Lacod = "ErrCom" Then
                MsgBox("¡Error de comunicación con la plataforma!", vbExclamation + vbOKOnly, "Error de comunicación")
                Return False
            End If
        End If

        ' Fields by index: 0 success as True or False, 1 code, 2 message, 3 phone, 4 rif, 5
        ' reference, 6 referencedest, 7 bank, 8 client phone, 9 amount, 10 the Main.LblFecaja
        ' text, 11 text_type, 12 trx_status, then sixteen empty fields. Save_TiquetePos reads this
        ' layout one index later once a title is put in front.
        If Lacod <> "" Then
            LocalAnswer = InstapagoReceiptData.success & "|" & Lacod & "|" & Nmessge & "|" & InstapagoReceiptData.phonenumber & "|" &
                          InstapagoReceiptData.rif & "|" & InstapagoReceiptData.reference & "|" &
                          InstapagoReceiptData.referencedest & "|" &
                          InstapagoReceiptData.bank & "|" & InstapagoReceiptData.phonenumberclient &
                          "|" & InstapagoReceiptData.amount & "|" & Main.LblFecaja.Text & "|" &
                          InstapagoReceiptData.text_type & "|" & InstapagoReceiptData.trx_status & "||||" & "||||" & "||||" & "||||"
            Dim LaTransaccionOk As Boolean = False
            ' Approved only when success is true and the code is 200 or 201. Success true with any
            ' other code returns False without a message box. Example: success false with code 400
            ' shows Error del tipo: 400 and gives False.
            If InstapagoReceiptData.success Then
                If Lacod = "201" Or Lacod = "200" Then
                    LaTransaccionOk = True
                Else
                    LaTransaccionOk = False
                End If
            Else
                MsgBox("¡Error del tipo: " & Lacod & "-" & Nmessge & "!", vbExclamation + vbOKOnly,
                       "Error: " & InstapagoReceiptData.codRespuesta)
                LaTransaccionOk = False
            End If
            Return LaTransaccionOk
        Else
            ' Reached only when both code and codRespuesta are empty; the box then shows
            ' mensajeRespuesta, which can itself be empty.
            MsgBox(Nmessge, vbOKOnly + vbExclamation, "Sin Resultados")
            Return False
        End If
    End Function

    ''' <summary>
    ''' Parses a card reply into a loose dictionary. The success and message keys must be present,
    ''' because a missing key there throws KeyNotFoundException. Every other key is read in its own
    ''' Try, so a missing one keeps its default: empty text, or 0 for amount. Only the message
    ''' APROBADO counts as approved.
    ''' </summary>
    Friend Function AdministraResultadosW(ByVal errltexto As String) As Boolean
        LocalAnswer = ""
        If errltexto = "" Then
            Return False
        End If
        Dim objSerial As New Script.Serialization.JavaScriptSerializer()
        Dim dcitoRe As Dictionary(Of String, Object)
        dcitoRe = objSerial.Deserialize(Of Dictionary(Of String, Object))(errltexto)

        Dim success As Boolean = CBool(dcitoRe("success").ToString)
        Dim message As String = dcitoRe("message").ToString
        Dim cod As Boolean = False

        Dim cardholderid As String = "", approval As String = "", reference As String = "",
            bank As String = "", ANTERIOR As String = "", amount As String = "0", datetime As String = "", cardtype As String = "",
            sequence As String = "", lote As String = "", commerce As String = "", ordernumber As String = "",
            cardNumber As String = "", idmerchant As String = "", terminal As String = "", tvr As String = "",
            arqc As String = "", tsi As String = "", aid As String = ""

        If success Then
            ' Success true with any other message still builds LocalAnswer, with code 199 and only
            ' the message filled in, then shows the error box and returns False.
            Dim Lacod As String = "199"
            If message = "APROBADO" Then
                Lacod = "201"
                cod = True
                Try
                    cardholderid = dcitoRe("cardholderid").ToString
                Catch ex As Exception
                End Try
                Try
                    approval = dcitoRe("approval").ToString
                Catch ex As Exception
                End Try
                Try
                    reference = dcitoRe("reference").ToString
                Catch ex As Exception
                End Try
                Try
                    bank = dcitoRe("bank").ToString
                Catch ex As Exception
                End Try
                Try
                    amount = dcitoRe("amount").ToString
                Catch ex As Exception
                End Try

                Try
                    datetime = dcitoRe("datetime").ToString
                Catch ex As Exception
                End Try
                Try
                    cardtype = dcitoRe("cardtype").ToString
                Catch ex As Exception
                End Try
                Try
                    sequence = dcitoRe("sequence").ToString
                Catch ex As Exception
                End Try
                Try
                    lote = dcitoRe("lote").ToString
                Catch ex As Exception
                End Try
                Try
                    commerce = dcitoRe("commerce").ToString
                Catch ex As Exception
                End Try
                Try
                    ordernumber = dcitoRe("ordernumber").ToString
                Catch ex As Exception
                End Try
                Try
                    cardNumber = dcitoRe("cardNumber").ToString
                Catch ex As Exception
                End Try
                Try
                    idmerchant = dcitoRe("idmerchant").ToString
                Catch ex As Exception
                End Try
                Try
                    terminal = dcitoRe("terminal").ToString
                Catch ex As Exception
                End Try
                Try
                    tvr = dcitoRe("tvr").ToString
                Catch ex As Exception
                End Try
                Try
                    arqc = dcitoRe("arqc").ToString
                Catch ex As Exception
                End Try
                Try
                    tsi = dcitoRe("tsi").ToString
                Catch ex As Exception
                End Try
                Try
                    aid = dcitoRe("aid").ToString
                Catch ex As Exception
                End Try
            End If
            ' Card type 3 maps to T.CREDITO. Anything else, including the empty value of a
            ' non-approved reply, maps to T.DEBITO.
            If cardtype = "3" Then cardtype = "T.CREDITO" Else cardtype = "T.DEBITO"

            ' Fields: 0 success, 1 code, 2 message, 3 order number, 4 card holder id, 5 approval,
            ' 6 reference, 7 bank, 8 always empty, 9 amount, 10 datetime, 11 card type, 12
            ' sequence, 13 commerce, 14 lote, 15 card number, 16 merchant id, 17 terminal, 18 tvr,
            ' 19 arqc, 20 tsi, 21 aid, then seven empty fields.
            LocalAnswer = success & "|" & Lacod & "|" & message & "|" & ordernumber & "|" &
                          cardholderid & "|" & approval & "|" & reference & "|" &
                          bank & "|" & ANTERIOR & "|" & amount & "|" & datetime & "|" &
                          cardtype & "|" & sequence & "|" & commerce & "|" & lote & "|" &
                          cardNumber & "|" & idmerchant & "|" & terminal & "|" & tvr & "|" & arqc & "|" & tsi & "|" & aid & "|||||||"


            '******************************
            If Not cod Then
                MsgBox("¡Error del tipo: " & message & "!", vbExclamation + vbOKOnly, "Error: " & message)
            End If
            Return cod
        Else
            ' With success false, the message goes in a box and LocalAnswer stays empty.
            MsgBox(message, vbOKOnly + vbExclamation, "Sin Resultados")
            Return False
        End If
    End Function

    ''' <summary>
    ''' oblo must be a ComboBox, or the assignment throws InvalidCastException. The list is rebuilt
    ''' from scratch on each call in a fixed order, so item positions are the same every time.
    ''' </summary>
    Friend Sub Funciones_listadas(ByVal oblo As Object)
        Dim cambiodat As New ComboBox
        cambiodat = oblo
        cambiodat.Items.Clear()
        cambiodat.Items.Add("Compra con Tarjeta Débito")
        cambiodat.Items.Add("Compra con Tarjeta Crédito")
        cambiodat.Items.Add("Compra con Tarjeta Débito Wifi")
        cambiodat.Items.Add("Compra con Tarjeta Crédito Wifi")
        '***
        cambiodat.Items.Add("Consultar Pago Movil")
        cambiodat.Items.Add("Consultar Transferencia Recibida")
        cambiodat.Items.Add("Validar Pago Movil")
        cambiodat.Items.Add("Validar Transferencia Recibida")
        cambiodat.Items.Add("Enviar Cambio")
        cambiodat.Items.Add("Enviar Transferencia")
        cambiodat.Items.Add("Validar Transferencia emitida")
        cambiodat.Items.Add("Realizar Cobro")
        '*******
        cambiodat.Items.Add("Anulación Tarjeta Débito")
        cambiodat.Items.Add("Anulación Tarjeta Crédito")
        cambiodat.Items.Add("Anulación Tarjeta Débito Wifi")
        cambiodat.Items.Add("Anulación Tarjeta Crédito Wifi")
        '********
        cambiodat.Items.Add("Verificar PinPad")
        cambiodat.Items.Add("Obtener Serial del PinPad")
        cambiodat.Items.Add("Imprimir Ultimo Voucher")
        cambiodat.Items.Add("Imprimir Voucher por Nro. DordaBex")
        cambiodat.Items.Add("Mostrar Voucher por Nro. DordaBex")
    End Sub

    ''' <summary>
    ''' Code-to-label table, the inverse of MerchanServiciosPropiosByte; codes outside 1 to 10 give
    ''' empty text. Code 2 is T. Credito without an accent while code 10 is T. Crédito Wifi with
    ''' one. The reverse lookup uses the same spellings, so each label maps back to its code.
    ''' </summary>
    Friend Function MerchanServiciosPropiosStr(ByVal nlongi As Byte) As String
        Dim NtextQo As String = ""
        If nlongi = 1 Then
            NtextQo = "T. Debito"
        ElseIf nlongi = 2 Then
            NtextQo = "T. Credito"
        ElseIf nlongi = 3 Then
            NtextQo = "Validar Pago Movil"
        ElseIf nlongi = 4 Then
            NtextQo = "Validar Transferencia"
        ElseIf nlongi = 5 Then
            NtextQo = "Validar Zelle"
        ElseIf nlongi = 6 Then
            NtextQo = "Realizar Cobro"
        ElseIf nlongi = 7 Then
            NtextQo = "Emitir Pago Movil"
        ElseIf nlongi = 8 Then
            NtextQo = "Emitir Transferencia"
        ElseIf nlongi = 9 Then
            NtextQo = "T. Debito Wifi"
        ElseIf nlongi = 10 Then
            NtextQo = "T. Crédito Wifi"
        End If
        Return NtextQo
    End Function

    ''' <summary>
    ''' Exact match against the same labels. Anything else gives 0, including the unaccented T.
    ''' Credito Wifi.
    ''' </summary>
    Friend Function MerchanServiciosPropiosByte(ByVal nlongi As String) As Byte
        Dim NtextQo As Byte = 0
        If nlongi = "T. Debito" Then
            NtextQo = 1
        ElseIf nlongi = "T. Credito" Then
            NtextQo = 2
        ElseIf nlongi = "Validar Pago Movil" Then
            NtextQo = 3
        ElseIf nlongi = "Validar Transferencia" Then
            NtextQo = 4
        ElseIf nlongi = "Validar Zelle" Then
            NtextQo = 5
        ElseIf nlongi = "Realizar Cobro" Then
            NtextQo = 6
        ElseIf nlongi = "Emitir Pago Movil" Then
            NtextQo = 7
        ElseIf nlongi = "Emitir Transferencia" Then
            NtextQo = 8
        ElseIf nlongi = "T. Debito Wifi" Then
            NtextQo = 9
        ElseIf nlongi = "T. Crédito Wifi" Then
            NtextQo = 10
        End If
        Return NtextQo
    End Function


    ''' <summary>
    ''' Adds codes 1 to 10 in order, so the item at index i holds the label for code i plus 1; index
    ''' 0 is T. Debito, code 1.
    ''' </summary>
    Friend Sub Funciones_listadasCobroPagos(ByVal oblo As Object)
        Dim cambiodat As New ComboBox
        cambiodat = oblo
        cambiodat.Items.Clear()
        cambiodat.Items.Add(MerchanServiciosPropiosStr(1))
        cambiodat.Items.Add(MerchanServiciosPropiosStr(2))
        cambiodat.Items.Add(MerchanServiciosPropiosStr(3))
        cambiodat.Items.Add(MerchanServiciosPropiosStr(4))
        cambiodat.Items.Add(MerchanServiciosPropiosStr(5))
        cambiodat.Items.Add(MerchanServiciosPropiosStr(6))
        cambiodat.Items.Add(MerchanServiciosPropiosStr(7))
        cambiodat.Items.Add(MerchanServiciosPropiosStr(8))
        cambiodat.Items.Add(MerchanServiciosPropiosStr(9))
        cambiodat.Items.Add(MerchanServiciosPropiosStr(10))
    End Sub

    ''' <summary>
    ''' Formats a pipe-delimited answer as a 40-column voucher, writes it to a numbered file in the
    ''' temp vc_i1 folder and returns its path with the second character removed. Double quotes are
    ''' stripped before splitting. Empty input returns "" without taking a number.
    ''' </summary>
    Friend Function Save_TiquetePos(ByVal ento As String) As String
        Dim DirAlmacen As String
        Dim NuevoPath As String = ""
        Dim NumeroTomado As Boolean = False
        If ento = "" Then Return ""
        '*****
        Try
            DirAlmacen = My.Computer.FileSystem.SpecialDirectories.Temp & "\vc_i1\"
            If Not My.Computer.FileSystem.DirectoryExists(DirAlmacen) Then My.Computer.FileSystem.CreateDirectory(DirAlmacen)
            Dim arr_1() As String = Split(Replace(ento, """", ""), "|")

            ' Each line is cut to 40 characters with Left. Only the company name gets a second
            ' line, holding characters 41 to 80, when it is longer than 40.
            Dim nAncho As Integer = 40
            Dim prods_listados As New Prod_listados
            Dim Nistoxero As String = ""
            Nistoxero += Left(" " & arr_1(0), nAncho) & vbNewLine
            Nistoxero += Left(NombreEmpresa.ToString, nAncho) & vbNewLine
            If NombreEmpresa.ToString.Length > 40 Then Nistoxero += Mid(NombreEmpresa.ToString, nAncho + 1, nAncho) & vbNewLine
            ' Index 15 is read before the number is taken. An answer with fewer than 16 fields
            ' fails here and returns "" with nothing to undo.
            Nistoxero += Left(IDpais.ToString & " " & RifEmpresa.ToString & " AFIL: " & arr_1(15), nAncho) & vbNewLine
            ' From here on a failure must be undone. NumeroTomado lets the Catch call
            ' DisminuirNumbers only after AumentarNumbers has run.
            Dim NumeroDelayacion As Integer = AumentarNumbers("k"c)
            NumeroTomado = True
            ' Field 0 selects the layout. Only COMPRA and CAMBIO EN PAGO MOVIL add body lines; any
            ' other title gives a voucher with just the header.
            If arr_1(0) = "COMPRA" Then
                Nistoxero += Left("TER:" & arr_1(16) & " LOTE:" & arr_1(9) & " REF:" & arr_1(4), nAncho) & vbNewLine
                Nistoxero += Left("NRO.CTA:" & arr_1(23), nAncho) & vbNewLine
                Nistoxero += Left("FECHA:" & arr_1(12) & " APROB:" & arr_1(8), nAncho) & vbNewLine
                Nistoxero += Left("TVR:" & arr_1(19) & " ARQ:" & arr_1(17), nAncho) & vbNewLine
                Nistoxero += Left("TC:" & arr_1(18) & " TSI:" & arr_1(22) & " NA:" & arr_1(21), nAncho) & vbNewLine
                Nistoxero += Left("AID:" & arr_1(20) & " " & arr_1(25) & " " & arr_1(24), nAncho) & vbNewLine
                Nistoxero += Left("SEC:" & arr_1(7) & " NRO. DORDABEX:" & NumeroDelayacion, nAncho) & vbNewLine
                Dim NuevaTipeo As String = ""
                If arr_1(0) = "COMPRA" Then
                    If arr_1(1) = "APROBADO" Then
                        ' The last two digits of field 13 become decimals after a comma: 150000
                        ' becomes 1500,00. A value shorter than two characters makes Left throw,
                        ' and the Catch then returns "" and undoes the number.
                        NuevaTipeo = "MONTO " & Mone.ToString &
                                     Left(arr_1(13), Len(arr_1(13)) - 2) & "," & Right(arr_1(13), 2)
                    Else
                        NuevaTipeo = "RECHAZADO " & arr_1(1)
                    End If
                End If
                Nistoxero += Left(NuevaTipeo, nAncho) & vbNewLine
                Nistoxero += Left(arr_1(2), nAncho) & vbNewLine
                ' A signature line is added only when field 25 is exactly CREDITO.
                If arr_1(25) = "CREDITO" Then
                    Nistoxero += Left("Firma:___________________ CI ___________", nAncho) & vbNewLine
                End If
            ElseIf arr_1(0) = "CAMBIO EN PAGO MOVIL" Then
                ' These indices match AdministraResultados' LocalAnswer shifted by one for the
                ' title: 12 is text_type as the method, 11 the Main.LblFecaja text as the date, 6
                ' reference, 10 amount and 1 success.
                Nistoxero += Left("METODO:" & arr_1(12), nAncho) & vbNewLine
                Nistoxero += Left("FECHA:" & arr_1(11), nAncho) & vbNewLine
                Nistoxero += Left("REFERENCIA:" & arr_1(6), nAncho) & vbNewLine
                Nistoxero += Left("NRO. DORDABEX:" & NumeroDelayacion, nAncho) & vbNewLine
                Nistoxero += Left("MONTO:" & arr_1(10), nAncho) & vbNewLine
                Dim NKOKON As String = "RECHAZADO"
                ' Approval here is the success text True in any letter case, not a code.
                If arr_1(1).ToUpper = "TRUE" Then NKOKON = "APROBADO"
                Nistoxero += Left(NKOKON, nAncho) & vbNewLine
            End If
            Dim DirAlmacen2 As String = DirAlmacen & NumeroDelayacion & ".txt"
            FileOpen(1, DirAlmacen2, OpenMode.Output, OpenAccess.Default)
            PrintLine(1, Nistoxero)
            FileClose(1)
            '*******************
            NuevoPath = Left(DirAlmacen2, 1) & Mid(DirAlmacen2, 3)
            Return NuevoPath
        Catch ex As Exception
            FileClose(1)
            If NumeroTomado Then DisminuirNumbers("k"c)
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Target type for the serializer in AdministraResultados. It carries both the API keys (code,
    ''' message) and PreparaErrorJasonA's keys (codRespuesta, mensajeRespuesta), so either body
    ''' deserializes. Properties absent from a body stay Nothing, or False for success.
    ''' </summary>
    Public Class MyInstapagoJson
        Public Property code As String
        Public Property success As Boolean
        Public Property message As String
        Public Property mensajeRespuesta As String
        Public Property codRespuesta As String
        Public Property phonenumber As String
        Public Property rif As String
        Public Property reference As String
        Public Property referencedest As String
        Public Property bank As String
        Public Property phonenumberclient As String
        Public Property amount As String
        Public Property text_type As String
        Public Property trx_status As String
    End Class

    ''' <summary>
    ''' Reply shape for ObtenerQR. Four of its text properties become that method's return fields in
    ''' the order qrCode, rif, bank, phonenumber.
    ''' </summary>
    Public Class MyInstapagoQrData
        Public Property qrCode As String
        Public Property message As String
        Public Property rif As String
        Public Property bank As String
        Public Property phonenumber As String
    End Class
End Class
